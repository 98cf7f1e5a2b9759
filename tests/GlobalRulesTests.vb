Imports System.Globalization
Imports System.Threading

''' <summary>Rules of mdl_Global that the screens and the CSV rest on, checked without a meter.</summary>
Public Class GlobalRulesTests

    <Fact>
    Public Sub StringConvert_RoundsToItsDigitsAndMarksValuesOutsideTheLimits()
        Dim saved = Thread.CurrentThread.CurrentCulture
        Try
            Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
            Assert.Equal("0.3123", StringConvert(0.31234, 0, 1, 4, ""))
            Assert.Equal("5600K", StringConvert(5600.4, 1563, 100000, 0, "K"))
            Assert.Equal("1563K", StringConvert(1563, 1563, 100000, 0, "K"))
            Assert.Equal("Under", StringConvert(1562.9, 1563, 100000, 0, "K"))
            Assert.Equal("Over", StringConvert(100000.1, 1563, 100000, 0, "K"))
            Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE")
            Assert.Equal("0,3123", StringConvert(0.31234, 0, 1, 4, ""))
            Assert.Equal("0.3123", StringConvert_forCSV(0.31234, 0, 1, 4))
        Finally
            Thread.CurrentThread.CurrentCulture = saved
        End Try
    End Sub

    <Fact>
    Public Sub StringConvert_LUX_RoundsToThreeFiguresBeforeTheLimitCheck()
        Dim saved = Thread.CurrentThread.CurrentCulture
        Try
            Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
            Assert.Equal("5.7lx", StringConvert_LUX(5.678, 0, 200000, ILLUMI_UNIT_TYPE.LX_ONLY, "lx"))
            Assert.Equal("5.68fc", StringConvert_LUX(5.678, 0, 20000, ILLUMI_UNIT_TYPE.FT_ONLY, "fc"))
            Assert.Equal("56.8", StringConvert_LUX(56.78, 0, 200000, ILLUMI_UNIT_TYPE.LX_FC, ""))
            Assert.Equal("1230", StringConvert_LUX(1234, 0, 200000, ILLUMI_UNIT_TYPE.LX_ONLY, ""))
            Assert.Equal("56800", StringConvert_LUX(56789, 0, 200000, ILLUMI_UNIT_TYPE.LX_ONLY, ""))
            Assert.Equal("200000", StringConvert_LUX(200400, 0, 200000, ILLUMI_UNIT_TYPE.LX_ONLY, ""))
            Assert.Equal("Over", StringConvert_LUX(200600, 0, 200000, ILLUMI_UNIT_TYPE.LX_ONLY, ""))
            Assert.Equal("Under", StringConvert_LUX(0.004, 0.01, 200000, ILLUMI_UNIT_TYPE.LX_ONLY, ""))
            Assert.Equal("123000", StringConvert_forCSV_LUX(123456, 0, 200000, ILLUMI_UNIT_TYPE.LX_ONLY))
        Finally
            Thread.CurrentThread.CurrentCulture = saved
        End Try
    End Sub

    <Fact>
    Public Sub Check_StringValue_AcceptsOneToSixteenPlainCharacters()
        Assert.True(Check_StringValue("Studio A-1. 2"))
        Assert.True(Check_StringValue(New String("Z"c, 16)))
        Assert.False(Check_StringValue(""))
        Assert.False(Check_StringValue(New String("Z"c, 17)))
        Assert.False(Check_StringValue("Café"))
        Assert.False(Check_StringValue("A_B"))
    End Sub

    <Fact>
    Public Sub Check_ProxyAddress_AcceptsHostNamesAndAddressesOnly()
        Assert.True(Check_ProxyAddress("proxy.example-net.local"))
        Assert.True(Check_ProxyAddress("192.168.0.1"))
        Assert.False(Check_ProxyAddress(""))
        Assert.False(Check_ProxyAddress(".proxy"))
        Assert.False(Check_ProxyAddress("proxy-"))
        Assert.False(Check_ProxyAddress("proxy..local"))
        Assert.False(Check_ProxyAddress("proxy-.local"))
        Assert.False(Check_ProxyAddress("proxy:8080"))
        Assert.False(Check_ProxyAddress(New String("a"c, 254)))
    End Sub

    ''' <summary>A preset of Tcp and Δuv completed by CalculBack_PresetValue, with the colour tables that the main
    ''' window loads and a CL-70F's Tcp limits.</summary>
    Private Shared Function Preset(Deg As DEG_TYPE, Tcp As Single, Duv As Single) As StrucPreset_C7000
        TestProgram.MainForm()
        LimitoLowCCT_Ambient = 1563
        LimitoHighCCT_Ambient = 100000
        Dim Value As New StrucPreset_C7000()
        Value.Tcp.Tcp = Tcp
        Value.Tcp.Delta_uv = Duv
        Value.TristimulusValue.Y_Value = 100
        CalculBack_PresetValue(Deg, Value)
        Return Value
    End Function

    <Fact>
    Public Sub CalculBack_PresetValue_MarksLowDuvUnder_AndMeasuresPurplesTowardThePurpleLine()
        ' Δuv below -0.1 is under the range, as is a Tcp below it.
        Assert.Equal(-2.0F, Preset(DEG_TYPE.DEG_2, 5000, -0.2F).CIE1931.x_Value)
        Assert.Equal(-2.0F, Preset(DEG_TYPE.DEG_2, 1000, 0).CIE1931.x_Value)
        ' 2000 K at Δuv -0.1 lies between the white point and the line joining the locus ends: its wavelength
        ' is the complementary one (negative), and its purity the share of the way from white to that line.
        For Each Deg In {DEG_TYPE.DEG_2, DEG_TYPE.DEG_10}
            Dim Value = Preset(Deg, 2000, -0.1F)
            Dim W = 0.33333, Blue = CMF(Deg, 0), Red = CMF(Deg, CMFCount)
            Dim Dx = Value.CIE1931.x_Value - W, Dy = Value.CIE1931.y_Value - W, Ex = Red.x - Blue.x, Ey = Red.y - Blue.y
            ' White + K * (sample - white) lies on the purple line.
            Dim K = ((Blue.x - W) * Ey - (Blue.y - W) * Ex) / (Dx * Ey - Dy * Ex)
            Assert.InRange(Value.DominantWL.DWL, -570, -490)
            Assert.InRange(Value.DominantWL.ExcitationPurity, 100 / K - 0.1, 100 / K + 0.1)
        Next
    End Sub

    <Fact>
    Public Sub Check_ProxyPort_ReturnsThePortOrMinusOne()
        Assert.Equal(8080, Check_ProxyPort("8080"))
        Assert.Equal(0, Check_ProxyPort("0"))
        Assert.Equal(65535, Check_ProxyPort("65535"))
        Assert.Equal(-1, Check_ProxyPort("65536"))
        Assert.Equal(-1, Check_ProxyPort(""))
        Assert.Equal(-1, Check_ProxyPort("port"))
        ' Numbers that are not whole ports, as pasted text can give.
        Assert.Equal(-1, Check_ProxyPort("80.5"))
        Assert.Equal(-1, Check_ProxyPort("8E3"))
        Assert.Equal(-1, Check_ProxyPort("99999999999"))
    End Sub
End Class
