Imports Fast_Email_Machine

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' The jobs of the main window, driven through its controls as the program joins them.
Public Class MainFormTests
    ''' <summary>
    ''' Test workbooks sit beside the test assembly, e.g. Data("recipients.xlsx") is that file in
    ''' the AppDomain's base directory.
    ''' </summary>
    Friend Shared Function Data(Name As String) As String
        Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Name)
    End Function

    ''' <summary>
    ''' Makes a fresh window on each call rather than using the default My.Forms instance. Showing
    ''' it runs its Load handling, so anything read at start, such as Eretz or login.txt, must be
    ''' set before this call.
    ''' </summary>
    Friend Shared Function PatachMain() As frmMain
        Dim Main As New frmMain
        Main.Show()
        Return Main
    End Function

    Friend Shared Sub BacharExcel(Main As frmMain, Kovetz As String)
        ' The answer must be armed before the click. The click opens the dialog modally, and only
        ' Ui's timer, ticking inside that dialog's message loop, fills it in; a Nothing answer
        ' presses Cancel.
        Ui.FileDialog = Main.ofdExcelFileImported
        Ui.FileAnswer = Kovetz
        Main.btnChooseExcelFile.PerformClick()
    End Sub

    ' Fills the boxes, chooses the workbook and clicks Send Now!
    Friend Shared Function Hatchel(Main As frmMain, Workbook As String, Minutes As String, Subject As String) As frmMain
        Main.txtAccountName.Text = "sender"
        Main.txtAccountPassword.Text = "secret"
        Main.txtSubject.Text = Subject
        Main.txtMessage.Text = "Hello from the test"
        Main.cmbMinutes.Text = Minutes
        BacharExcel(Main, Data(Workbook))
        ' Cleared after the file is chosen, so Messages holds only the boxes that Send Now! itself
        ' raises.
        Ui.Messages.Clear()
        Main.btnStart.PerformClick()
        Return Main
    End Function

    Friend Shared Function CpaUrls(Main As frmMain) As String()
        ' Each lstCpa item as a string, in list order, for comparison with the expected URLs.
        Return Main.lstCpa.Items.Cast(Of Object).Select(Function(Item) CStr(Item)).ToArray()
    End Function

    <Fact>
    Public Sub Login_OpensMainWithVersionClockAndTheCountrysCpaAds()
        Ui.Run(Sub()
                   ' Cleared first, so the check below proves that the click set it; " IL" holds
                   ' only where the host's current region is Israel.
                   Eretz = ""
                   ' These are the default instances, the same objects that frmLogin's
                   ' frmMain.Show() reaches.
                   Dim Login As frmLogin = Global.Fast_Email_Machine.My.MyProject.Forms.frmLogin
                   Login.Show()
                   Login.txtUserEmail.Text = "user@mail.example"
                   Login.btnLogin.PerformClick()
                   Dim Main As frmMain = Global.Fast_Email_Machine.My.MyProject.Forms.frmMain
                   Assert.True(Main.Visible)
                   Assert.False(Login.Visible)
                   Assert.Equal("user@mail.example", KoreUserEmail)
                   Assert.EndsWith(" IL", Eretz)
                   Assert.StartsWith("Version: ", Main.lblVersion.Text)
                   Dim Shaa As String = Main.lblTime.Text
                   ' The clock label must change within three seconds; Wait pumps messages so the
                   ' form's timer can tick.
                   Assert.True(Ui.Wait(Function() Main.lblTime.Text <> Shaa, 3))
                   ' These URLs come from the cpa.xlsx that Ui copies beside the program.
                   Assert.Equal({"https://offers.example/il/travel", "https://offers.example/il/courses", "https://offers.example/il/mortgage"}, CpaUrls(Main))
                   Main.Hide()
               End Sub)
    End Sub

    <Fact>
    Public Sub CpaAds_AreThoseOfTheLastTwoLettersOfTheCountry()
        Ui.Run(Sub()
                   ' Set before each window is made, because the ads are read when it opens; "IV"
                   ' matches no rows and gives an empty list.
                   Eretz = "United States US"
                   Dim Main As frmMain = PatachMain()
                   Assert.Equal({"https://offers.example/us/insurance", "https://offers.example/us/loans"}, CpaUrls(Main))
                   Main.Hide()
                   Eretz = "Invariant Country IV"
                   Main = PatachMain()
                   Assert.Empty(CpaUrls(Main))
                   Main.Hide()
                   ' Restored to the default that Ui sets, because Eretz is shared by every later
                   ' test.
                   Eretz = "Israel IL"
               End Sub)
    End Sub

    <Fact>
    Public Sub ChooseExcelFile_ShowsThePathAndEnablesSend_CancelDisablesIt()
        Ui.Run(Sub()
                   Dim Main As frmMain = PatachMain()
                   BacharExcel(Main, Data("recipients.xlsx"))
                   Assert.Equal(Data("recipients.xlsx"), Main.txtExcelFileName.Text)
                   Assert.True(Main.btnStart.Enabled)
                   ' Nothing makes Ui press Cancel, which restores the placeholder text and
                   ' disables Send.
                   BacharExcel(Main, Nothing)
                   Assert.Equal("<== Choose Excel File", Main.txtExcelFileName.Text)
                   Assert.False(Main.btnStart.Enabled)
                   Main.Hide()
               End Sub)
    End Sub

    <Fact>
    Public Sub SaveLoginDetails_WritesTheFile_NextStartFillsTheBoxes_UntickEmptiesIt()
        Ui.Run(Sub()
                   Dim LoginFile As String = Path.Combine(Application.StartupPath, "login.txt")
                   Dim Main As frmMain = PatachMain()
                   Main.txtAccountName.Text = "saved.account"
                   Main.txtAccountPassword.Text = "saved-password"
                   ' Ticking the box writes the file at once, before any window closes.
                   Main.chkLoginSave.Checked = True
                   ' The file must not hold the password as plain text, yet the next window must
                   ' still get it back.
                   Assert.DoesNotContain("saved-password", File.ReadAllText(LoginFile))
                   Dim NextStart As frmMain = PatachMain()
                   Assert.Equal("saved.account", NextStart.txtAccountName.Text)
                   Assert.Equal("saved-password", NextStart.txtAccountPassword.Text)
                   ' Unticking empties the file, and the delete below keeps later windows from
                   ' starting with these boxes filled.
                   Main.chkLoginSave.Checked = False
                   Assert.Equal("", File.ReadAllText(LoginFile))
                   File.Delete(LoginFile)
                   Main.Hide()
                   NextStart.Hide()
               End Sub)
    End Sub

    <Fact>
    Public Sub SendNow_RefusesEmptyAccountOrMessage()
        Ui.Run(Sub()
                   ' An empty subject with a full account gives only the empty-message box.
                   Dim Main As frmMain = Hatchel(PatachMain(), "recipients.xlsx", "5", "")
                   Assert.Equal({"Empty Message: Your subject or message body is empty"}, Ui.Messages)
                   Main.txtSubject.Text = "Subject"
                   Main.txtAccountPassword.Text = ""
                   Ui.Messages.Clear()
                   Main.btnStart.PerformClick()
                   Assert.Equal({"Empty account details: Your Gmail account name or password is empty"}, Ui.Messages)
                   ' A refused run leaves the list empty, the progress bar hidden and Send
                   ' enabled.
                   Assert.Empty(Main.lstRecipients.Items)
                   Assert.False(Main.prgbRun.Visible)
                   Assert.True(Main.btnStart.Enabled)
                   Main.Hide()
               End Sub)
    End Sub

    <Fact>
    Public Sub SendNow_ListsTheGoodAddressesAndReportsEachWrongOne()
        Ui.Run(Sub()
                   Dim Main As frmMain = Hatchel(PatachMain(), "recipients.xlsx", "5", "Subject")
                   ' recipients.xlsx holds two malformed addresses, reported in sheet order, and
                   ' three good ones that fill the list.
                   Assert.Equal(2, Ui.Messages.Count)
                   Assert.All(Ui.Messages, Sub(Message) Assert.StartsWith("Format Email Error: The email", Message))
                   Assert.Contains("no-at-sign.example", Ui.Messages(0))
                   Assert.Contains("dot.only@before", Ui.Messages(1))
                   Assert.Equal({"anna@mail.example", "b.c@mail.example", "dan@mail.example"}, Main.lstRecipients.Items.Cast(Of Object).Select(Function(Item) CStr(Item)))
                   Assert.Equal("Total of: 3 Recipients.", Main.lblListTtile.Text)
                   Assert.True(Main.prgbRun.Visible)
                   Assert.False(Main.btnStart.Enabled)
                   ' Stopped so that the run does not go on sending during later tests.
                   Main.btnStop.PerformClick()
                   Main.Hide()
               End Sub)
    End Sub

    <Fact>
    Public Sub Pause_ShowsItsMessageAndTurnsIntoContinue()
        Ui.Run(Sub()
                   Dim Main As frmMain = Hatchel(PatachMain(), "send.xlsx", "5", "Subject")
                   ' Pause shows a box, renames itself Continue and hides the bar; the second
                   ' click below undoes each of these.
                   Main.btnPause.PerformClick()
                   Assert.Equal({"Paused: The software has been paused." & vbCrLf & "When ready, click CONTINUE"}, Ui.Messages)
                   Assert.Equal("Continue", Main.btnPause.Text)
                   Assert.Equal("Pause", Main.lblPrgbarAchuz.Text)
                   Assert.False(Main.prgbRun.Visible)
                   Main.btnPause.PerformClick()
                   Assert.Equal("Pause", Main.btnPause.Text)
                   Assert.True(Main.prgbRun.Visible)
                   Main.btnStop.PerformClick()
                   Main.Hide()
               End Sub)
    End Sub

    <Fact>
    Public Sub Stop_ResetsTheWindow()
        Ui.Run(Sub()
                   Dim Main As frmMain = Hatchel(PatachMain(), "send.xlsx", "5", "Subject")
                   Main.btnStop.PerformClick()
                   Assert.True(Main.btnStart.Enabled)
                   Assert.True(Main.cmbMinutes.Enabled)
                   Assert.False(Main.btnStop.Enabled)
                   Assert.False(Main.btnPause.Enabled)
                   Assert.False(Main.prgbRun.Visible)
                   Assert.False(Main.lblPrgbarAchuz.Visible)
                   ' Pumping for 1.5 s gives any timer left running a chance to move the bar; a
                   ' value of 0 shows that none did.
                   Ui.Wait(Function() False, 1.5) ' a few ticks pass
                   Assert.Equal(0, Main.prgbRun.Value)
                   Main.Hide()
               End Sub)
    End Sub
End Class
