Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Threading
Imports Fast_Email_Machine

' Runs the tests' steps on one UI thread, pumps its messages, answers the message boxes and the
' file dialog that the program opens, and keeps what they said.
Friend Module Ui
    ''' <summary>
    ''' Steps that Run queues for the UI thread, taken one at a time and in order.
    ''' </summary>
    Private ReadOnly Steps As New BlockingCollection(Of Action)
    Private UiThread As Thread
    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly Errors As New List(Of Exception)
    Public FileDialog As OpenFileDialog
    Public FileAnswer As String

    Public Sub Run(Kod As Action)
        ' One STA thread serves all tests and is started on first use; parallel test runs are
        ' turned off in MainFormTests, so only one test calls Run at a time.
        If UiThread Is Nothing Then
            UiThread = New Thread(AddressOf [Loop]) With {.IsBackground = True}
            UiThread.SetApartmentState(ApartmentState.STA)
            UiThread.Start()
        End If
        Dim Failure As Exception = Nothing
        Using Done As New ManualResetEventSlim
            ' The step's exception is kept and Done is set either way, so the test thread never
            ' waits forever and rethrows the failure below.
            Steps.Add(Sub()
                          Try
                              Kod()
                          Catch ex As Exception
                              Failure = ex
                          End Try
                          Done.Set()
                      End Sub)
            Done.Wait()
        End Using
        If Failure IsNot Nothing Then Throw New Exception(Failure.Message, Failure)
    End Sub

    Private Sub [Loop]()
        ' The program reads cpa.xlsx beside its exe: under the test runner, the test host's folder.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "cpa.xlsx"), Path.Combine(Application.StartupPath, "cpa.xlsx"), True)
        ' The default country for every test; tests that change it put it back.
        Eretz = "Israel IL"
        ' Exceptions thrown in UI event handlers are collected here for tests to check.
        AddHandler Application.ThreadException, Sub(s, e) Errors.Add(e.Exception)
        ' The timer ticks every 100 ms, also inside a modal box or dialog, whose own message loop
        ' runs on this thread, and so it can answer that dialog.
        Dim Closer As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler Closer.Tick, AddressOf AnswerDialogs
        Closer.Start()
        Do
            ' Take blocks while no step is queued, and then no messages are pumped, so dialogs are
            ' answered only while a step runs or waits.
            Steps.Take()()
        Loop
    End Sub

    ' Pumps messages until the condition holds or the seconds pass.
    Public Function Wait(Condition As Func(Of Boolean), Seconds As Double) As Boolean
        Dim Until As DateTime = Now.AddSeconds(Seconds)
        While Not Condition() AndAlso Now < Until
            Application.DoEvents()
            Thread.Sleep(10)
        End While
        ' Checked once more, so a condition met at the deadline still counts.
        Return Condition()
    End Function

    Private Sub AnswerDialogs(sender As Object, e As EventArgs)
        ' Copied first, since closing a form changes OpenForms during the loop.
        For Each Form As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Form.GetType().Name = "MessageBoxForm" Then
                ' Stored as "title: text", e.g. "Paused: The software has been paused...".
                Messages.Add(Form.Text & ": " & CStr(Field(Form, "msgbox_text")))
                Form.Close()
            ElseIf Form.GetType().Name = "DialogForm" AndAlso FileDialog IsNot Nothing Then
                If FileAnswer Is Nothing Then
                    CType(Field(FileDialog, "cancelButton"), Button).PerformClick()
                Else
                    CType(Field(FileDialog, "fileNameComboBox"), ComboBox).Text = FileAnswer
                    CType(Field(FileDialog, "openSaveButton"), Button).PerformClick()
                End If
                ' Cleared after one answer, so a later file dialog with no armed answer is left
                ' open.
                FileDialog = Nothing
            End If
        Next
    End Sub

    Private Function Field(Owner As Object, Name As String) As Object
        Dim Kind As Type = Owner.GetType()
        ' GetField with NonPublic does not see private fields of base classes, hence the walk up;
        ' a name that is never found reaches Nothing and throws.
        While Kind.GetField(Name, BindingFlags.NonPublic Or BindingFlags.Instance) Is Nothing
            Kind = Kind.BaseType
        End While
        Return Kind.GetField(Name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Owner)
    End Function
End Module
