Imports Fast_Email_Machine

' Sending on schedule through the SMTP stand-in, read back from the mailbox where it saves each message.
Public Class SendingTests
    ''' <summary>
    ''' A new subject per test. xUnit builds a fresh class instance for each test, so Doar finds
    ''' only this test's mail in the shared mailbox folder.
    ''' </summary>
    Private ReadOnly Subject As String = "Test " & Guid.NewGuid().ToString("N")

    ''' <summary>
    ''' Walks up from the test binaries to the first folder that holds stubs; if there is none,
    ''' Parent becomes Nothing at the root and the loop throws.
    ''' </summary>
    Private Shared Function Stubs(Name As String) As String
        Dim Folder As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not Directory.Exists(Path.Combine(Folder.FullName, "stubs"))
            Folder = Folder.Parent
        End While
        Return Path.Combine(Folder.FullName, "stubs", Name)
    End Function

    ' The messages of this test that reached the stand-in for this address.
    Private Function Doar(Address As String) As String()
        Return Directory.GetFiles(Stubs("mailbox")).Select(Function(Kovetz) File.ReadAllText(Kovetz)).
            Where(Function(Mail) Mail.Contains("Subject: " & Subject) AndAlso Mail.Contains("To: " & Address & vbCrLf)).ToArray()
    End Function

    ''' <summary>
    ''' Ui records each box as "title: text", so this looks for a box titled Finished.
    ''' </summary>
    Private Shared Function Finished() As Boolean
        Return Ui.Messages.Any(Function(Message) Message.StartsWith("Finished:"))
    End Function

    <Fact>
    Public Sub EachRecipientGetsTheMessageWithAnAdFromTheList()
        Ui.Run(Sub()
                   ' A minutes value of 0.02, about 1.2 seconds, keeps the run short enough to
                   ' finish within the 30-second wait.
                   Dim Main As frmMain = MainFormTests.Hatchel(MainFormTests.PatachMain(), "send.xlsx", "0.02", Subject)
                   Assert.True(Ui.Wait(AddressOf Finished, 30), String.Join(" | ", Ui.Messages))
                   Dim Ads As String() = File.ReadAllLines(Stubs("publisher.example/wp-content/uploads/fastemail/softwareads.txt"))
                   For Each Address As String In {"first@mail.example", "second@mail.example"}
                       Dim Mail As String = Assert.Single(Doar(Address))
                       Assert.Contains("X-Login: sender@gmail.com" & vbCrLf, Mail)
                       Assert.Contains("From: sender@gmail.com" & vbCrLf, Mail)
                       Assert.Contains("Hello from the test" & vbCrLf, Mail)
                       Assert.Contains("P.S: I want to share with you something that might be of interest to you ...", Mail)
                       Assert.Contains(Enumerable.Range(0, 3).Select(Function(i) Ads(3 * i) & vbCrLf & "Click Here ==> " & Ads(3 * i + 1)), Function(Ad) Mail.Contains(Ad))
                   Next
                   Assert.True(Main.btnStart.Enabled)
                   Assert.False(Main.prgbRun.Visible)
                   ' A finished run leaves the current-recipient box empty.
                   Assert.Equal("", Main.txtRecipientNow.Text)
                   Main.Hide()
               End Sub)
    End Sub

    <Fact>
    Public Sub ASheetWithNoGoodAddressFinishesOnce()
        Ui.Run(Sub()
                   Dim Main As frmMain = MainFormTests.Hatchel(MainFormTests.PatachMain(), "invalid.xlsx", "0.02", Subject)
                   ' invalid.xlsx has no good address. Waiting the full 4 s and counting exactly
                   ' one Finished box catches a run that reports finishing again on later ticks.
                   Ui.Wait(Function() False, 4)
                   Assert.Equal(1, Ui.Messages.Where(Function(Message) Message.StartsWith("Finished:")).Count())
                   Assert.True(Main.btnStart.Enabled)
                   Main.Hide()
               End Sub)
    End Sub

    <Fact>
    Public Sub WithoutTheAdsFileTheFixedAdIsSent()
        Ui.Run(Sub()
                   Dim Main As frmMain = MainFormTests.PatachMain()
                   ' Leaves "None" as the only ad, the case the test's name ties to a missing ads
                   ' file, so the fixed ad below must be sent.
                   Main.lstAdsInSoftware.Items.Clear()
                   Main.lstAdsInSoftware.Items.Add("None")
                   MainFormTests.Hatchel(Main, "fallback.xlsx", "0.02", Subject)
                   Assert.True(Ui.Wait(AddressOf Finished, 30), String.Join(" | ", Ui.Messages))
                   Assert.Contains("Make Money Online - Best Offers for Working From Home" & vbCrLf & "Click Here ==> https://makemoney.vendor.example/", Assert.Single(Doar("fallback@mail.example")))
                   Main.Hide()
               End Sub)
    End Sub

    <Fact>
    Public Sub ASendErrorShowsItsMessageAndStopsTheRun()
        Ui.Run(Sub()
                   Dim Main As frmMain = MainFormTests.Hatchel(MainFormTests.PatachMain(), "error.xlsx", "0.02", Subject)
                   ' Waits for the first box, then checks for 4 s that no second box appears and
                   ' no mail reaches the address listed after the failing one.
                   Assert.True(Ui.Wait(Function() Ui.Messages.Any(), 30))
                   Assert.False(Ui.Wait(Function() Ui.Messages.Count > 1 OrElse Doar("after-error@mail.example").Any(), 4), String.Join(" | ", Ui.Messages))
                   Assert.StartsWith("Error: ", Ui.Messages(0))
                   Assert.Contains("The software will stop running", Ui.Messages(0))
                   Assert.True(Main.btnStart.Enabled)
                   Assert.False(Main.prgbRun.Visible)
                   Main.Hide()
               End Sub)
    End Sub

    <Fact>
    Public Sub AfterPauseAndContinueTheRunEndsWithoutErrors()
        Ui.Run(Sub()
                   ' Errors piles up across tests, so it is emptied first.
                   Ui.Errors.Clear()
                   Dim Main As frmMain = MainFormTests.Hatchel(MainFormTests.PatachMain(), "pause.xlsx", "0.15", Subject)
                   ' With 0.15 minutes, about 9 s, between sends, Pause and Continue land mid-run
                   ' once the bar reaches 7.
                   Assert.True(Ui.Wait(Function() Main.prgbRun.Value >= 7, 15))
                   Main.btnPause.PerformClick()
                   Main.btnPause.PerformClick()
                   ' On failure, the message lists the UI-thread exceptions caught so far.
                   Assert.True(Ui.Wait(AddressOf Finished, 20), String.Join(" | ", Ui.Errors.Select(Function(ex) ex.Message)))
                   Assert.Empty(Ui.Errors)
                   Assert.Single(Doar("pause@mail.example"))
                   Main.Hide()
               End Sub)
    End Sub
End Class
