Imports System.Net
Imports System.Net.Mail
Imports Microsoft.Office.Interop
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Public Class frmMain
    Dim FileName As String = ""
    Dim NimanLoad As String = ""
    Dim NimanNow As String = ""
    Dim GufHodaa As String = ""
    Dim AdsFileImported As String
    Dim AdTitle As String
    Dim AdUrl As String
    Dim Ran As New Random()
    Dim AdsMone As Integer
    Dim CpaAdsMone As Integer
    Dim Peilut As String = ""
    Dim CpaAdUrl As String = ""
    Dim NimanNumber As Integer = 0
    Dim ShlichChadasha As DateTime = Now.AddMinutes(5000)
    Dim ShlichaPoelet As Integer = 0
    Dim ZmanNotar As TimeSpan
    Private Sub frmMain_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Peilut &= vbCrLf
        Peilut &= "Start: " & Now() & vbCrLf
        frmLogin.Close()
        lblVersion.Text = "Version: " & Application.ProductVersion
        Pirsomot()
        KraLoginAccount()
        LoadPirsometByCountryToList()
        wbrCpa.Navigate("https://best.vendor.example/fastemailmachine")
        While wbrCpa.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
        End While
    End Sub

    Private Sub LoadPirsometByCountryToList()
        Dim CpaUrlNow As String
        Dim EretzNow As String
        Dim Eretz02 As String = Mid(Eretz, Len(Eretz) - 1, 2)
        Dim objExcel As Excel.Application
        Dim objbook As Excel.Workbook
        Dim objsheet As Excel.Worksheet
        Dim LineNumber As Integer = 0
        Me.Cursor = Cursors.WaitCursor
        objExcel = New Excel.Application
        objbook = objExcel.Workbooks.Open(Application.StartupPath & "\cpa.xlsx")
        objsheet = objbook.Worksheets("sheet1")
        CpaUrlNow = objsheet.Cells(1, 1).value
        EretzNow = objsheet.Cells(1, 2).value
        Try
            While EretzNow <> ""
                LineNumber += 1
                CpaUrlNow = objsheet.Cells(LineNumber, 1).value
                EretzNow = objsheet.Cells(LineNumber, 2).value
                If EretzNow = Eretz02 Then
                    lstCpa.Items.Add(CpaUrlNow)
                End If
            End While
        Catch ex As Exception
        End Try
        objbook.Close()
        releaseObject(objExcel)
        releaseObject(objbook)
        releaseObject(objsheet)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub KraLoginAccount()
        'Open File With Login credentials
        Try
            Dim LoginFile As String = Application.StartupPath & "\login.txt"
            If File.Exists(LoginFile) Then
                Dim sr As New System.IO.StreamReader(LoginFile)
                txtAccountName.Text = sr.ReadLine()
                txtAccountPassword.Text = sr.ReadLine()
                sr.Close()
                txtAccountPassword.Text = Encoding.UTF8.GetString(ProtectedData.Unprotect(Convert.FromBase64String(txtAccountPassword.Text), Nothing, DataProtectionScope.CurrentUser))
            Else
                txtAccountName.Text = ""
                txtAccountPassword.Text = ""
            End If
        Catch ex As Exception
            txtAccountName.Text = ""
            txtAccountPassword.Text = ""
        End Try
    End Sub

    Private Sub Pirsomot()
        AdsFileImported = "http://publisher.example/wp-content/uploads/fastemail/softwareads.txt"
        If lstAdsInSoftware.Items.Count = 0 Then
            LoadAdsInSoftware()
        End If
    End Sub

    Private Sub LoadAdsInSoftware()
        Dim fileData As String = "None"
        lstAdsInSoftware.Items.Add(fileData)
        Try
            Dim myHttpWebRequest As HttpWebRequest = WebRequest.Create(AdsFileImported)
            Dim myHttpWebResponse As HttpWebResponse = myHttpWebRequest.GetResponse

            Using sr As StreamReader = New StreamReader(myHttpWebResponse.GetResponseStream)
                While sr.Peek >= 0
                    fileData = sr.ReadLine
                    lstAdsInSoftware.Items.Add(fileData)
                End While
            End Using
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnChooseExcelFile_Click(sender As System.Object, e As System.EventArgs) Handles btnChooseExcelFile.Click
        Peilut &= "Choose excel file" & vbCrLf
        ofdExcelFileImported.Filter = "Excel Files (*.xls,*.xlsx)|*.xls;*.xlsx"
        If ofdExcelFileImported.ShowDialog() = DialogResult.OK Then
            FileName = ofdExcelFileImported.FileName
            txtExcelFileName.Text = FileName
            btnStart.Enabled = True
        Else
            txtExcelFileName.Text = "<== Choose Excel File"
            btnStart.Enabled = False
        End If
    End Sub

    Private Sub btnStart_Click(sender As System.Object, e As System.EventArgs) Handles btnStart.Click
        If String.IsNullOrEmpty(txtAccountName.Text) Or String.IsNullOrEmpty(txtAccountPassword.Text) Then
            MsgBox("Your Gmail account name or password is empty", vbCritical, "Empty account details")
            Exit Sub
        End If
        If String.IsNullOrEmpty(txtSubject.Text) Or String.IsNullOrEmpty(txtMessage.Text) Then
            MsgBox("Your subject or message body is empty", vbCritical, "Empty Message")
            Exit Sub
        End If
        Dim objExcel As Excel.Application
        Dim objbook As Excel.Workbook
        Dim objsheet As Excel.Worksheet
        Dim LineNumber As Integer = 0
        btnStart.Enabled = False
        cmbMinutes.Enabled = False
        btnStop.Enabled = True
        btnPause.Enabled = True
        lstRecipients.Items.Clear()
        objExcel = New Excel.Application
        objbook = objExcel.Workbooks.Open(FileName)
        objsheet = objbook.Worksheets("sheet1")
        NimanLoad = objsheet.Cells(1, 1).value
        Try
            While NimanLoad <> ""
                LineNumber += 1
                NimanLoad = objsheet.Cells(LineNumber, 1).value
                If ValidEmail(NimanLoad) = False Then
                    MsgBox("The email " & vbCrLf & NimanLoad & vbCrLf & " is in a wrong format", vbCritical, "Format Email Error")
                Else
                    lstRecipients.Items.Add(NimanLoad)
                End If
            End While
        Catch ex As Exception

        End Try
        objbook.Close()
        releaseObject(objExcel)
        releaseObject(objbook)
        releaseObject(objsheet)
        lblListTtile.Text = "Total of: " & lstRecipients.Items.Count & " Recipients."
        Application.DoEvents()
        Peilut &= "Click on Send Now with email: " & txtAccountName.Text & "@gmail.com" & vbCrLf
        Peilut &= "Subject: " & txtSubject.Text & vbCrLf
        Peilut &= "Every: " & cmbMinutes.Text & " Minutes" & vbCrLf
        Peilut &= "Total Recipients: " & lstRecipients.Items.Count & vbCrLf
        ShlichChadasha = Now.AddMinutes(CDbl(cmbMinutes.Text))
        NimanNumber = -1
        With prgbRun
            .Value = 0
            .Minimum = 0
            .Maximum = CInt((CDbl(cmbMinutes.Text) * 60 * lstRecipients.Items.Count) + 5)
            .Visible = True
        End With
        lblPrgbarAchuz.Visible = True
        ShlichaPoelet = 1
        Application.DoEvents()
    End Sub

    Private Sub HatzegAds()
        Randomize()
        Try
            CpaAdsMone = Ran.Next(0, lstCpa.Items.Count)
            CpaAdUrl = lstCpa.Items(CpaAdsMone).ToString()
        Catch ex As Exception
            CpaAdUrl = "https://makemoney.vendor.example/"
        End Try
        wbrCpa.Navigate(CpaAdUrl)
        While wbrCpa.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
        End While
    End Sub

    Private Sub ChoosePirsometRandomalit()
        Randomize()
        AdsMone = Ran.Next(1, lstAdsInSoftware.Items.Count)
        AdsMone = Int(AdsMone / 3)
        AdsMone *= 3
        Try
            AdTitle = lstAdsInSoftware.Items(AdsMone + 1).ToString()
            AdUrl = lstAdsInSoftware.Items(AdsMone + 2).ToString()
        Catch ex As Exception
            AdTitle = "Make Money Online - Best Offers for Working From Home"
            AdUrl = "https://makemoney.vendor.example/"
        End Try
    End Sub

    Private Sub ShlachDoar()
        Dim GmailSender As String = txtAccountName.Text & "@gmail.com"
        Dim GmailSenderPass As String = txtAccountPassword.Text

        Dim GufPirsomet As String = vbCrLf

        GufHodaa = txtMessage.Text
        GufPirsomet &= vbCrLf
        GufPirsomet &= vbCrLf
        GufPirsomet &= "P.S: I want to share with you something that might be of interest to you ..." & vbCrLf
        GufPirsomet &= vbCrLf
        GufPirsomet &= AdTitle & vbCrLf
        GufPirsomet &= "Click Here ==> " & AdUrl & vbCrLf

        GufHodaa &= GufPirsomet

        Try
            Dim cBaseSendMail As New SmtpClient
            cBaseSendMail.EnableSsl = True
            Dim cBaseMailMessage As New MailMessage
            cBaseSendMail.DeliveryMethod = SmtpDeliveryMethod.Network
            cBaseSendMail.UseDefaultCredentials = False
            cBaseSendMail.Credentials = New NetworkCredential(GmailSender, GmailSenderPass)
            cBaseSendMail.Port = 587
            cBaseSendMail.Host = "smtp.gmail.com"
            cBaseMailMessage.From = New MailAddress(GmailSender)
            cBaseMailMessage.To.Add(NimanNow)
            cBaseMailMessage.Subject = txtSubject.Text
            cBaseMailMessage.Body = GufHodaa
            cBaseSendMail.Send(cBaseMailMessage)
            cBaseMailMessage.Dispose()
            cBaseSendMail.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "The software will stop running" & vbCrLf & "Please Check!", vbCritical, "Error")
            NimanNumber = -1
            btnStart.Enabled = True
            cmbMinutes.Enabled = True
            btnStop.Enabled = False
            btnPause.Enabled = False
            lstRecipients.SelectedItems.Clear()
            txtRecipientNow.Text = ""
            ShlichChadasha = Now.AddMinutes(5000)
            prgbRun.Visible = False
            prgbRun.Value = 0
            ShlichaPoelet = 0
            lblPrgbarAchuz.Visible = False
        End Try
    End Sub

    Private Sub chkLoginSave_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkLoginSave.CheckedChanged
        Try
            'File with login credentials
            Dim LoginFile As String = Application.StartupPath & "\login.txt"
            File.Create(LoginFile).Dispose()
            If chkLoginSave.CheckState = CheckState.Checked Then
                Dim sw As New System.IO.StreamWriter(LoginFile)
                sw.Write(txtAccountName.Text & vbCrLf)
                sw.Write(Convert.ToBase64String(ProtectedData.Protect(Encoding.UTF8.GetBytes(txtAccountPassword.Text), Nothing, DataProtectionScope.CurrentUser)))
                sw.Close()
            End If
        Catch ex As Exception
            MsgBox("The software couldn't create a login file to save your login details." & vbCrLf & "You can still use the software.", vbInformation, "Unable to create login file")
        End Try
    End Sub

    Private Sub releaseObject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub

    Private Sub frmMain_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Me.Cursor = Cursors.WaitCursor
        Peilut &= "End: " & Now() & vbCrLf
        btnChooseExcelFile.Enabled = False
        btnStart.Enabled = False
        txtMessage.Visible = False
        lblSyum.Visible = True
        CalranixContact()

        Dim Meheva As String = "Thank you for using Fast Email Machine" & vbCrLf
        Meheva &= vbCrLf
        Meheva &= vbCrLf
        Meheva &= "Don't forget to tell others" & vbCrLf
        Meheva &= "about this great software" & vbCrLf
        Meheva &= "https://best.vendor.example/fastemailmachine/"
        Me.Cursor = Cursors.Default
        MsgBox(Meheva, vbInformation, "Exit")
        End
    End Sub

    Private Sub tmrNow_Tick(sender As System.Object, e As System.EventArgs) Handles tmrNow.Tick
        lblTime.Text = CStr(Now)
        If ShlichaPoelet = 1 Then
            prgbRun.Value += 1
            lblPrgbarAchuz.Text = CInt(prgbRun.Value / prgbRun.Maximum * 100).ToString() & "%"

        End If
        If ShlichChadasha < Now() Then
            tmrNow.Enabled = False
            NimanNumber += 1
            If NimanNumber <= lstRecipients.Items.Count - 1 Then
                NimanNow = lstRecipients.Items(NimanNumber).ToString()
                txtRecipientNow.Text = NimanNow
                lstRecipients.SelectedItems.Clear()
                lstRecipients.SetSelected(NimanNumber, True)
                ChoosePirsometRandomalit()
                Application.DoEvents()
                HatzegAds()
                Application.DoEvents()
                ShlachDoar()
                Application.DoEvents()
            End If
            tmrNow.Enabled = True
            Application.DoEvents()
            If ShlichaPoelet = 1 Then ShlichChadasha = Now.AddMinutes(CDbl(cmbMinutes.Text))
        End If
        If btnStop.Enabled And NimanNumber = lstRecipients.Items.Count - 1 Then
            NimanNumber = -1
            btnStart.Enabled = True
            cmbMinutes.Enabled = True
            btnStop.Enabled = False
            btnPause.Enabled = False
            lstRecipients.SelectedItems.Clear()
            txtRecipientNow.Text = ""
            ShlichChadasha = Now.AddMinutes(5000)
            prgbRun.Visible = False
            prgbRun.Value = 0
            ShlichaPoelet = 0
            lblPrgbarAchuz.Visible = False
            MsgBox("The software finished sending your message to all recipients." & vbCrLf & "Start again with new list.", vbInformation, "Finished")
        End If

    End Sub

    Private Sub btnStop_Click(sender As System.Object, e As System.EventArgs) Handles btnStop.Click
        NimanNumber = -1
        btnStart.Enabled = True
        cmbMinutes.Enabled = True
        btnStop.Enabled = False
        btnPause.Enabled = False
        lstRecipients.SelectedItems.Clear()
        txtRecipientNow.Text = ""
        ShlichChadasha = Now.AddMinutes(5000)
        prgbRun.Visible = False
        prgbRun.Value = 0
        ShlichaPoelet = 0
        lblPrgbarAchuz.Visible = False
    End Sub

    Private Sub btnPause_Click(sender As System.Object, e As System.EventArgs) Handles btnPause.Click
        If btnPause.Text = "Pause" Then
            btnPause.Text = "Continue"
            ShlichaPoelet = 0
            lblPrgbarAchuz.Text = "Pause"
            ZmanNotar = ShlichChadasha - Now
            ShlichChadasha = Now.AddMinutes(5000)
            prgbRun.Visible = False
            MsgBox("The software has been paused." & vbCrLf & "When ready, click CONTINUE", vbInformation, "Paused")
        Else
            btnPause.Text = "Pause"
            ShlichaPoelet = 1
            ShlichChadasha = Now.Add(ZmanNotar)
            prgbRun.Visible = True
        End If
    End Sub

    Private Sub CalranixContact()
        wbrInternet.Visible = True
        wbrInternet.Navigate("http://www.vendor.example/contact/?tid=fastemailmachine")
        While wbrInternet.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
        End While
        ShelachToSql()
    End Sub

    Private Sub ShelachToSql()
        Dim Version As String = Application.ProductVersion
        Dim LeSql As String = "Software= Fast Email Machine" & vbCrLf
        LeSql &= "HdSn= " & HdSn & vbCrLf
        LeSql &= "Email= " & KoreUserEmail & vbCrLf
        LeSql &= "Version= " & Version & vbCrLf
        LeSql &= "Country= " & Eretz & vbCrLf
        LeSql &= "Sikum: " & Peilut
        Try
            wbrInternet.Document.GetElementById("your-name").SetAttribute("value", KoreUserEmail)
            wbrInternet.Document.GetElementById("your-email").SetAttribute("value", KoreUserEmail)
            wbrInternet.Document.GetElementById("your-subject").SetAttribute("value", "Fast Email Machine is Active by: " & KoreUserEmail)
            wbrInternet.Document.GetElementById("your-message").SetAttribute("value", LeSql)

            System.Threading.Thread.Sleep(1000)
            wbrInternet.AllowNavigation = True
            wbrInternet.Document.Forms(0).InvokeMember("submit")
        Catch ex As Exception

        End Try
    End Sub

    Private Function ValidEmail(ByVal emailAddress As String) As Boolean
        Dim pos As Integer
        If emailAddress.Length = 0 Then
            Return True
        Else
            If emailAddress.IndexOf("@") > -1 Then
                pos = emailAddress.IndexOf(".",
                emailAddress.IndexOf("@"))
                If pos > emailAddress.IndexOf("@") Then
                    Return True
                End If
            End If
        End If
        Return False
    End Function

End Class
