Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' The meter for a test: the stand-in (stubs/MeterStandIn) on a free port with a copy of its shipped state,
''' plugged in until disposed. SKCOMMIO_PORT in this process points the SkCommIo shim at it.
''' </summary>
Public NotInheritable Class MeterStandIn
    Implements IDisposable
    Private ReadOnly Port As Integer
    Private Meter As Process

    Public ReadOnly Property StatePath As String

    Public Sub New()
        Dim Folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Folder)
        StatePath = Path.Combine(Folder, "state.txt")
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "state.txt"), StatePath)
        Dim Probe As New TcpListener(IPAddress.Loopback, 0)
        Probe.Start()
        Port = CType(Probe.LocalEndpoint, IPEndPoint).Port
        Probe.Stop()
        Environment.SetEnvironmentVariable("SKCOMMIO_PORT", Port.ToString())
        PlugIn()
    End Sub

    ''' <summary>Starts the stand-in; it prints its first line once it listens.</summary>
    Public Sub PlugIn()
        Dim Exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "MeterStandIn.exe")
        Meter = Process.Start(New ProcessStartInfo("mono", $"""{Exe}"" ""{StatePath}"" {Port}") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Meter.StandardOutput.ReadLine()
    End Sub

    Public Sub Unplug()
        If Meter Is Nothing Then Return
        Meter.Kill()
        Meter.WaitForExit()
        Meter = Nothing
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Unplug()
        Directory.Delete(Path.GetDirectoryName(StatePath), True)
    End Sub
End Class
