''' <summary>The meter through the program's own code: connection check and a stored reading.</summary>
Public Class MeterTests
    <Fact>
    Public Sub ConnectCheckFollowsThePlug()
        Using Meter As New MeterStandIn()
            Dim Main = TestProgram.MainForm()
            ' With the MeterStandIn running the check reports an idle connection; after Unplug the
            ' same call reports none.
            Assert.Equal(frm_Main.USBCONNECT_TYPE.USB_CONNECT_IDLE, Main.USB_ConnectCheck(True))
            Meter.Unplug()
            Assert.Equal(frm_Main.USBCONNECT_TYPE.USB_NONE_CONNECT, Main.USB_ConnectCheck(True))
        End Using
    End Sub

    <Fact>
    Public Sub StoredReadingGivesTcpAngleAndMode()
        Using Meter As New MeterStandIn()
            ' A connect check runs first so that the program has found the meter before the stored
            ' reading is fetched.
            TestProgram.MainForm().USB_ConnectCheck(True)
            Dim Value As StrucMemoryValue
            ' The expected Tcp, angle and mode come from the shipped state file that the
            ' MeterStandIn copies.
            Get_TcpValue(2, 1, Value)
            Assert.Equal(5634.8F, Value.Tcp)
            Assert.Equal(DEG_TYPE.DEG_2, Value.Angle)
            Assert.Equal(MEAS_MODE.MODE_CORDLESS, Value.MeasMode)
        End Using
    End Sub
End Class
