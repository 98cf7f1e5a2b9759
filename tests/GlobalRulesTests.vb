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
