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
        Dim Failure As Exception = Nothing
        Using Poll As New Timer With {.Interval = 50}
            AddHandler Poll.Tick,
                Sub()
                    Dim Dialog = Application.OpenForms.OfType(Of T)().LastOrDefault(Function(F) F.Visible)
                    If Dialog Is Nothing Then Return
                    Poll.Stop()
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
    End Sub
End Module
