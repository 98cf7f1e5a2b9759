' Stands in for the installer of the utility and its manual: it writes only the registry entries
' the real one leaves behind, which frm_Main.Get_RegistryValue reads (HKLM, key ...\Utility and
' ...\Manual, values Version, Path and Language). A 32-bit installer on a 64-bit system lands under
' WOW6432Node, so that is where this one writes when the system is 64-bit, as the program reads.
' In Mono the keys live in Mono's own registry files. Usage:
'   mono Installer.exe [/Path=<folder>] [/Utility=<version>] [/Manual=<version>] [/Language=<lang>]
' Defaults: Path = the current folder, Utility 1.00, Manual 1.00, Language ENG.
Imports Microsoft.Win32

Module Program
    Function Main(args As String()) As Integer
        Dim installPath As String = Environment.CurrentDirectory
        Dim utilityVersion As String = "1.00"
        Dim manualVersion As String = "1.00"
        Dim language As String = "ENG"
        For Each arg In args
            Dim eq As Integer = arg.IndexOf("="c)
            Dim value As String = If(eq < 0, "", arg.Substring(eq + 1))
            Select Case If(eq < 0, arg, arg.Substring(0, eq)).ToLowerInvariant()
                Case "/path" : installPath = IO.Path.GetFullPath(value)
                Case "/utility" : utilityVersion = value
                Case "/manual" : manualVersion = value
                Case "/language" : language = value
                Case Else
                    Console.Error.WriteLine("unknown argument: " & arg)
                    Return 2
            End Select
        Next

        Dim root As String = If(Environment.Is64BitOperatingSystem, "SOFTWARE\WOW6432Node\", "SOFTWARE\") & "SYVOZA JALNEVO, INC.\CL-70F\"
        WriteKey(root & "Utility", utilityVersion, installPath, language)
        WriteKey(root & "Manual", manualVersion, installPath, language)
        Return 0
    End Function

    Private Sub WriteKey(name As String, version As String, installPath As String, language As String)
        Using key As RegistryKey = Registry.LocalMachine.CreateSubKey(name)
            key.SetValue("Version", version, RegistryValueKind.String)
            key.SetValue("Path", installPath, RegistryValueKind.String)
            key.SetValue("Language", language, RegistryValueKind.String)
        End Using
        Console.WriteLine("HKLM\" & name & ": Version=" & version & " Path=" & installPath & " Language=" & language)
    End Sub
End Module
