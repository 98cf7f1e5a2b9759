' Stands in for the installer of the utility and its manual: it writes only the registry entries
' the real one leaves behind, which frm_Main.Get_RegistryValue reads (HKLM, key ...\Utility and
' ...\Manual, values Version, Path and Language). A 32-bit installer on a 64-bit system lands under
' WOW6432Node, so that is where this one writes when the system is 64-bit, as the program reads.
' In Mono the keys live in Mono's own registry files. Usage:
'   mono Installer.exe [/Path=<folder>] [/Utility=<version>] [/Manual=<version>] [/Language=<lang>]
' Defaults: Path = the current folder, Utility 1.00, Manual 1.00, Language ENG.
' It is also the setup that the update wizard downloads and starts with no switches: the update server
' stand-in serves it as CL-70F_<item>_<version>_<language>.exe (item Manual or Utility). Under that name
' it writes the version and language under the item's key and keeps the registered Path; the utility's
' setup then waits until the running program has ended and starts C700Utility.exe from that Path
' with /UPDATE, which shows the wizard's completion page.
Imports Microsoft.Win32

Module Program
    Function Main(args As String()) As Integer
        ' Under Mono the setup's own path can arrive with a backslash before its name.
        Dim setupName As String() = IO.Path.GetFileNameWithoutExtension(Environment.GetCommandLineArgs()(0).Split("/"c, "\"c).Last()).Split("_"c)
        If args.Length = 0 AndAlso setupName.Length = 4 Then Return Setup(setupName(1), setupName(2), setupName(3))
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

        WriteKey(Root & "Utility", utilityVersion, installPath, language)
        WriteKey(Root & "Manual", manualVersion, installPath, language)
        Return 0
    End Function

    Private ReadOnly Property Root As String
        Get
            Return If(Environment.Is64BitOperatingSystem, "SOFTWARE\WOW6432Node\", "SOFTWARE\") & "SYVOZA JALNEVO, INC.\CL-70F\"
        End Get
    End Property

    Private Function Setup(item As String, version As String, language As String) As Integer
        Dim installPath As String
        Using key As RegistryKey = Registry.LocalMachine.CreateSubKey(Root & item)
            installPath = CStr(key.GetValue("Path"))
        End Using
        WriteKey(Root & item, version, installPath, language)
        If item = "Utility" Then
            ' The running program is the one that started this setup: under Mono another process's name is
            ' mono-sgen, not the program's, so it is this process's parent, which has ended once it changes.
            Dim programId As Integer = ParentId()
            Console.WriteLine("waiting for the program (process " & programId & ") to end")
            Do While ParentId() = programId
                Threading.Thread.Sleep(200)
            Loop
            Process.Start(IO.Path.Combine(installPath, "C700Utility.exe"), "/UPDATE")
        End If
        Return 0
    End Function

    Private Function ParentId() As Integer
        ' /proc/self/stat: pid (name) state ppid ...
        Dim stat As String = IO.File.ReadAllText("/proc/self/stat")
        Return Integer.Parse(stat.Substring(stat.LastIndexOf(")"c) + 2).Split(" "c)(1))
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
