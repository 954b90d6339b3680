<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.btnChooseExcelFile = New System.Windows.Forms.Button()
        Me.ofdExcelFileImported = New System.Windows.Forms.OpenFileDialog()
        Me.txtExcelFileName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtAccountName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtAccountPassword = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtSubject = New System.Windows.Forms.TextBox()
        Me.txtMessage = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbMinutes = New System.Windows.Forms.ComboBox()
        Me.lstRecipients = New System.Windows.Forms.ListBox()
        Me.lblListTtile = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtRecipientNow = New System.Windows.Forms.TextBox()
        Me.lstAdsInSoftware = New System.Windows.Forms.ListBox()
        Me.chkLoginSave = New System.Windows.Forms.CheckBox()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.wbrInternet = New System.Windows.Forms.WebBrowser()
        Me.lblSyum = New System.Windows.Forms.Label()
        Me.wbrCpa = New System.Windows.Forms.WebBrowser()
        Me.lstCpa = New System.Windows.Forms.ListBox()
        Me.tmrNow = New System.Windows.Forms.Timer(Me.components)
        Me.lblTime = New System.Windows.Forms.Label()
        Me.prgbRun = New System.Windows.Forms.ProgressBar()
        Me.lblPrgbarAchuz = New System.Windows.Forms.Label()
        Me.btnPause = New System.Windows.Forms.Button()
        Me.btnStop = New System.Windows.Forms.Button()
        Me.picTitle = New System.Windows.Forms.PictureBox()
        Me.btnStart = New System.Windows.Forms.Button()
        CType(Me.picTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnChooseExcelFile
        '
        Me.btnChooseExcelFile.BackColor = System.Drawing.Color.Azure
        Me.btnChooseExcelFile.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnChooseExcelFile.Location = New System.Drawing.Point(9, 77)
        Me.btnChooseExcelFile.Name = "btnChooseExcelFile"
        Me.btnChooseExcelFile.Size = New System.Drawing.Size(72, 44)
        Me.btnChooseExcelFile.TabIndex = 0
        Me.btnChooseExcelFile.Text = "Choose Excel File"
        Me.btnChooseExcelFile.UseVisualStyleBackColor = False
        '
        'ofdExcelFileImported
        '
        Me.ofdExcelFileImported.FileName = "OpenFileDialog1"
        '
        'txtExcelFileName
        '
        Me.txtExcelFileName.Enabled = False
        Me.txtExcelFileName.Location = New System.Drawing.Point(87, 101)
        Me.txtExcelFileName.Name = "txtExcelFileName"
        Me.txtExcelFileName.Size = New System.Drawing.Size(387, 20)
        Me.txtExcelFileName.TabIndex = 1
        Me.txtExcelFileName.Text = "<== Choose Excel File"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 130)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(171, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Email Account Name (Gmail Only!):"
        '
        'txtAccountName
        '
        Me.txtAccountName.ForeColor = System.Drawing.Color.Blue
        Me.txtAccountName.Location = New System.Drawing.Point(9, 146)
        Me.txtAccountName.Name = "txtAccountName"
        Me.txtAccountName.Size = New System.Drawing.Size(132, 20)
        Me.txtAccountName.TabIndex = 3
        Me.txtAccountName.Text = "accountname"
        Me.txtAccountName.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(142, 149)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "@gmail.com"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(232, 130)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(127, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Email Account Password:"
        '
        'txtAccountPassword
        '
        Me.txtAccountPassword.Location = New System.Drawing.Point(235, 146)
        Me.txtAccountPassword.Name = "txtAccountPassword"
        Me.txtAccountPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtAccountPassword.Size = New System.Drawing.Size(132, 20)
        Me.txtAccountPassword.TabIndex = 6
        Me.txtAccountPassword.Text = "1234"
        Me.txtAccountPassword.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 176)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(46, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Subject:"
        '
        'txtSubject
        '
        Me.txtSubject.Location = New System.Drawing.Point(12, 192)
        Me.txtSubject.Name = "txtSubject"
        Me.txtSubject.Size = New System.Drawing.Size(462, 20)
        Me.txtSubject.TabIndex = 8
        '
        'txtMessage
        '
        Me.txtMessage.Location = New System.Drawing.Point(12, 242)
        Me.txtMessage.Multiline = True
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtMessage.Size = New System.Drawing.Size(462, 222)
        Me.txtMessage.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 226)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Body Message:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 500)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(106, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Send message every"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(163, 500)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(44, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Minutes"
        '
        'cmbMinutes
        '
        Me.cmbMinutes.FormattingEnabled = True
        Me.cmbMinutes.Items.AddRange(New Object() {"5", "10", "15", "30", "45"})
        Me.cmbMinutes.Location = New System.Drawing.Point(121, 497)
        Me.cmbMinutes.Name = "cmbMinutes"
        Me.cmbMinutes.Size = New System.Drawing.Size(36, 21)
        Me.cmbMinutes.TabIndex = 13
        Me.cmbMinutes.Text = "5"
        '
        'lstRecipients
        '
        Me.lstRecipients.ForeColor = System.Drawing.Color.Blue
        Me.lstRecipients.FormattingEnabled = True
        Me.lstRecipients.Location = New System.Drawing.Point(230, 493)
        Me.lstRecipients.Name = "lstRecipients"
        Me.lstRecipients.Size = New System.Drawing.Size(244, 290)
        Me.lstRecipients.TabIndex = 17
        '
        'lblListTtile
        '
        Me.lblListTtile.AutoSize = True
        Me.lblListTtile.Location = New System.Drawing.Point(227, 477)
        Me.lblListTtile.Name = "lblListTtile"
        Me.lblListTtile.Size = New System.Drawing.Size(60, 13)
        Me.lblListTtile.TabIndex = 18
        Me.lblListTtile.Text = "Recipients:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(227, 790)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(136, 13)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Sending Message Now To:"
        '
        'txtRecipientNow
        '
        Me.txtRecipientNow.Enabled = False
        Me.txtRecipientNow.Location = New System.Drawing.Point(230, 806)
        Me.txtRecipientNow.Name = "txtRecipientNow"
        Me.txtRecipientNow.Size = New System.Drawing.Size(244, 20)
        Me.txtRecipientNow.TabIndex = 20
        '
        'lstAdsInSoftware
        '
        Me.lstAdsInSoftware.FormattingEnabled = True
        Me.lstAdsInSoftware.Location = New System.Drawing.Point(388, 635)
        Me.lstAdsInSoftware.Name = "lstAdsInSoftware"
        Me.lstAdsInSoftware.Size = New System.Drawing.Size(87, 17)
        Me.lstAdsInSoftware.TabIndex = 374
        '
        'chkLoginSave
        '
        Me.chkLoginSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkLoginSave.Location = New System.Drawing.Point(392, 127)
        Me.chkLoginSave.Name = "chkLoginSave"
        Me.chkLoginSave.Size = New System.Drawing.Size(82, 43)
        Me.chkLoginSave.TabIndex = 377
        Me.chkLoginSave.Text = "Save Login Details"
        Me.chkLoginSave.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkLoginSave.UseVisualStyleBackColor = True
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.BackColor = System.Drawing.Color.Transparent
        Me.lblVersion.Location = New System.Drawing.Point(363, 66)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(40, 13)
        Me.lblVersion.TabIndex = 378
        Me.lblVersion.Text = "0.0.0.0"
        '
        'wbrInternet
        '
        Me.wbrInternet.Location = New System.Drawing.Point(126, 660)
        Me.wbrInternet.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbrInternet.Name = "wbrInternet"
        Me.wbrInternet.ScriptErrorsSuppressed = True
        Me.wbrInternet.Size = New System.Drawing.Size(29, 29)
        Me.wbrInternet.TabIndex = 386
        Me.wbrInternet.Visible = False
        '
        'lblSyum
        '
        Me.lblSyum.AutoSize = True
        Me.lblSyum.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(254, Byte))
        Me.lblSyum.ForeColor = System.Drawing.Color.Red
        Me.lblSyum.Location = New System.Drawing.Point(6, 330)
        Me.lblSyum.Name = "lblSyum"
        Me.lblSyum.Size = New System.Drawing.Size(472, 13)
        Me.lblSyum.TabIndex = 387
        Me.lblSyum.Text = "... Thank you for using Fast Email Machine ... Closing software ... Please wait!!" &
    "! ..."
        Me.lblSyum.Visible = False
        '
        'wbrCpa
        '
        Me.wbrCpa.Location = New System.Drawing.Point(486, 3)
        Me.wbrCpa.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbrCpa.Name = "wbrCpa"
        Me.wbrCpa.ScriptErrorsSuppressed = True
        Me.wbrCpa.Size = New System.Drawing.Size(744, 830)
        Me.wbrCpa.TabIndex = 388
        '
        'lstCpa
        '
        Me.lstCpa.FormattingEnabled = True
        Me.lstCpa.Location = New System.Drawing.Point(387, 660)
        Me.lstCpa.Name = "lstCpa"
        Me.lstCpa.Size = New System.Drawing.Size(88, 17)
        Me.lstCpa.TabIndex = 389
        '
        'tmrNow
        '
        Me.tmrNow.Enabled = True
        Me.tmrNow.Interval = 1000
        '
        'lblTime
        '
        Me.lblTime.AutoSize = True
        Me.lblTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(254, Byte))
        Me.lblTime.Location = New System.Drawing.Point(9, 477)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(57, 13)
        Me.lblTime.TabIndex = 390
        Me.lblTime.Text = "00:00:00"
        '
        'prgbRun
        '
        Me.prgbRun.ForeColor = System.Drawing.Color.SteelBlue
        Me.prgbRun.Location = New System.Drawing.Point(12, 527)
        Me.prgbRun.Name = "prgbRun"
        Me.prgbRun.Size = New System.Drawing.Size(165, 14)
        Me.prgbRun.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.prgbRun.TabIndex = 391
        Me.prgbRun.Visible = False
        '
        'lblPrgbarAchuz
        '
        Me.lblPrgbarAchuz.AutoSize = True
        Me.lblPrgbarAchuz.BackColor = System.Drawing.Color.Transparent
        Me.lblPrgbarAchuz.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(254, Byte))
        Me.lblPrgbarAchuz.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lblPrgbarAchuz.Location = New System.Drawing.Point(184, 528)
        Me.lblPrgbarAchuz.Name = "lblPrgbarAchuz"
        Me.lblPrgbarAchuz.Size = New System.Drawing.Size(23, 13)
        Me.lblPrgbarAchuz.TabIndex = 392
        Me.lblPrgbarAchuz.Text = "0%"
        Me.lblPrgbarAchuz.Visible = False
        '
        'btnPause
        '
        Me.btnPause.BackColor = System.Drawing.Color.Transparent
        Me.btnPause.BackgroundImage = My.Resources.Resources.box_blue
        Me.btnPause.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnPause.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPause.Enabled = False
        Me.btnPause.FlatAppearance.BorderSize = 0
        Me.btnPause.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPause.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(254, Byte))
        Me.btnPause.ForeColor = System.Drawing.Color.Lavender
        Me.btnPause.Image = My.Resources.Resources.Button_Pause_32
        Me.btnPause.Location = New System.Drawing.Point(9, 727)
        Me.btnPause.Name = "btnPause"
        Me.btnPause.Size = New System.Drawing.Size(116, 106)
        Me.btnPause.TabIndex = 394
        Me.btnPause.Text = "Pause"
        Me.btnPause.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnPause.UseVisualStyleBackColor = False
        '
        'btnStop
        '
        Me.btnStop.BackColor = System.Drawing.Color.Transparent
        Me.btnStop.BackgroundImage = My.Resources.Resources.Stop_64
        Me.btnStop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnStop.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStop.Enabled = False
        Me.btnStop.FlatAppearance.BorderSize = 0
        Me.btnStop.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStop.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(254, Byte))
        Me.btnStop.ForeColor = System.Drawing.Color.Blue
        Me.btnStop.Location = New System.Drawing.Point(118, 752)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(89, 74)
        Me.btnStop.TabIndex = 393
        Me.btnStop.Text = "Stop!"
        Me.btnStop.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnStop.UseVisualStyleBackColor = False
        '
        'picTitle
        '
        Me.picTitle.BackColor = System.Drawing.Color.Transparent
        Me.picTitle.Image = My.Resources.Resources.Title
        Me.picTitle.Location = New System.Drawing.Point(0, 1)
        Me.picTitle.Name = "picTitle"
        Me.picTitle.Size = New System.Drawing.Size(480, 62)
        Me.picTitle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picTitle.TabIndex = 375
        Me.picTitle.TabStop = False
        '
        'btnStart
        '
        Me.btnStart.BackColor = System.Drawing.Color.Transparent
        Me.btnStart.BackgroundImage = My.Resources.Resources.box_blue
        Me.btnStart.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnStart.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStart.Enabled = False
        Me.btnStart.FlatAppearance.BorderSize = 0
        Me.btnStart.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(254, Byte))
        Me.btnStart.ForeColor = System.Drawing.Color.Yellow
        Me.btnStart.Image = My.Resources.Resources.gmail_2
        Me.btnStart.Location = New System.Drawing.Point(12, 565)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(195, 166)
        Me.btnStart.TabIndex = 14
        Me.btnStart.Text = "Send Now!"
        Me.btnStart.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnStart.UseVisualStyleBackColor = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1234, 836)
        Me.Controls.Add(Me.btnPause)
        Me.Controls.Add(Me.btnStop)
        Me.Controls.Add(Me.lblPrgbarAchuz)
        Me.Controls.Add(Me.lblTime)
        Me.Controls.Add(Me.wbrCpa)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.chkLoginSave)
        Me.Controls.Add(Me.picTitle)
        Me.Controls.Add(Me.txtRecipientNow)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblListTtile)
        Me.Controls.Add(Me.lstRecipients)
        Me.Controls.Add(Me.btnStart)
        Me.Controls.Add(Me.cmbMinutes)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtMessage)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtSubject)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtAccountPassword)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtAccountName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtExcelFileName)
        Me.Controls.Add(Me.btnChooseExcelFile)
        Me.Controls.Add(Me.lstAdsInSoftware)
        Me.Controls.Add(Me.lblSyum)
        Me.Controls.Add(Me.wbrInternet)
        Me.Controls.Add(Me.lstCpa)
        Me.Controls.Add(Me.prgbRun)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fast Email Machine Software"
        CType(Me.picTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnChooseExcelFile As System.Windows.Forms.Button
    Friend WithEvents ofdExcelFileImported As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtExcelFileName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtAccountName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtAccountPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtSubject As System.Windows.Forms.TextBox
    Friend WithEvents txtMessage As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbMinutes As System.Windows.Forms.ComboBox
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents lstRecipients As System.Windows.Forms.ListBox
    Friend WithEvents lblListTtile As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtRecipientNow As System.Windows.Forms.TextBox
    Friend WithEvents lstAdsInSoftware As System.Windows.Forms.ListBox
    Friend WithEvents picTitle As System.Windows.Forms.PictureBox
    Friend WithEvents chkLoginSave As System.Windows.Forms.CheckBox
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents wbrInternet As System.Windows.Forms.WebBrowser
    Friend WithEvents lblSyum As System.Windows.Forms.Label
    Friend WithEvents wbrCpa As System.Windows.Forms.WebBrowser
    Friend WithEvents lstCpa As System.Windows.Forms.ListBox
    Friend WithEvents tmrNow As System.Windows.Forms.Timer
    Friend WithEvents lblTime As System.Windows.Forms.Label
    Friend WithEvents prgbRun As System.Windows.Forms.ProgressBar
    Friend WithEvents lblPrgbarAchuz As System.Windows.Forms.Label
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents btnPause As System.Windows.Forms.Button
End Class
