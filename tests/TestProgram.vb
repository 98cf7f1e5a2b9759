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
End Module
