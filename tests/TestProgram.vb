''' <summary>
''' The program as the tests join it: one main window per test run, created and loaded as at start-up
''' (frm_Main_Load reads the registry, the colour tables and checks the meter). Its 200 ms timer is stopped,
''' so that a test's own commands are not interleaved with the connection check.
''' </summary>
Public Module TestProgram
    Private Main As frm_Main

    Public Function MainForm() As frm_Main
        If Main Is Nothing Then
            Main = New frm_Main()
            Main.Show()
            Main.IntervalTimer.Enabled = False
        End If
        Return Main
    End Function

    ''' <summary>Runs Open, which shows a T modally; once it is shown, Act drives it, and it is closed if Act
    ''' left it open. A failure inside the modal loop is thrown here.</summary>
    Public Sub WhileShown(Of T As Form)(Open As Action, Act As Action(Of T))
        Dim Failure As Exception = Nothing, Shown = False
        Using Poll As New Timer With {.Interval = 50}
            AddHandler Poll.Tick,
                Sub()
                    Dim Dialog = Application.OpenForms.OfType(Of T)().LastOrDefault(Function(F) F.Visible)
                    If Dialog Is Nothing Then Return
                    Poll.Stop()
                    Shown = True
                    Try
                        Act(Dialog)
                    Catch ex As Exception
                        Failure = ex
                    End Try
                    If Not Dialog.IsDisposed AndAlso Dialog.Visible Then Dialog.Close()
                End Sub
            Poll.Start()
            Open()
        End Using
        If Failure IsNot Nothing Then Throw New Exception("while " & GetType(T).Name & " was shown", Failure)
        Assert.True(Shown, GetType(T).Name & " was never shown")
    End Sub

    ''' <summary>The text of a message box; Mono's keeps it in a field, not in a control. Nothing for another form.</summary>
    Public Function BoxText(Box As Form) As String
        Return CStr(Box.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)?.GetValue(Box))
    End Function

    ''' <summary>Clicks Button and answers the message box that it shows with Answer; gives the box's text.</summary>
    Public Function ClickAnswering(Button As Button, Answer As DialogResult) As String
        Dim Text As String = Nothing
        Using Poll As New Timer With {.Interval = 50}
            AddHandler Poll.Tick,
                Sub()
                    Dim Box = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(F) F.Visible AndAlso F.GetType().Name = "MessageBoxForm")
                    If Box Is Nothing Then Return
                    Poll.Stop()
                    Text = BoxText(Box)
                    Box.DialogResult = Answer
                End Sub
            Poll.Start()
            Button.PerformClick()
        End Using
        Return Text
    End Function

    ''' <summary>Clicks Button of the main window once the meter answers as idle, as a user does:
    ''' WorkButton_Click sends RT1, MN, SAr and FTr, then shows its dialog T, which Act gets while it is shown.</summary>
    Public Sub FromMainWindow(Of T As Form)(Button As Button, Act As Action(Of T))
        Dim Form = MainForm()
        Assert.Equal(frm_Main.USBCONNECT_TYPE.USB_CONNECT_IDLE, Form.USB_ConnectCheck(True))
        Dim Click = GetType(frm_Main).GetMethod("WorkButton_Click", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        Try
            WhileShown(Sub() Click.Invoke(Form, {Button, EventArgs.Empty}), Act)
        Finally
            Form.IntervalTimer.Enabled = False
        End Try
    End Sub
End Module
