''' <summary>The colour tables of My.Resources, loaded by frm_Main_Load, as CalculBack_PresetValue uses them.</summary>
Public Class ResourcesTests
    Private Shared Function Preset(Deg As DEG_TYPE, Kelvin As Single, DeltaUv As Single) As StrucPreset_C7000
        Dim Value As New StrucPreset_C7000
        Value.DegType = Deg
        Value.Tcp.Tcp = Kelvin
        Value.Tcp.Delta_uv = DeltaUv
        Value.TristimulusValue.Y_Value = 100
        CalculBack_PresetValue(Deg, Value)
        Return Value
    End Function

    <Fact>
    Public Sub PresetsLieOnOrBesideTheLocusOfTheirObserver_OrUnderIt_OrTowardItsPurpleLine()
        TestProgram.MainForm()
        Dim Low = LimitoLowCCT_Ambient, High = LimitoHighCCT_Ambient
        Try
            ' The ambient limits frm_Main sets once a CL-70F answers.
            LimitoLowCCT_Ambient = 1563
            LimitoHighCCT_Ambient = 100000

            Dim OnLocus = Preset(DEG_TYPE.DEG_2, 5000, 0)
            Assert.Equal(0.3451, OnLocus.CIE1931.x_Value, 0.0002)
            Assert.Equal(0.3516, OnLocus.CIE1931.y_Value, 0.0002)

            ' +0.01 steps 0.01 along the locus normal, towards larger v.
            Dim Above = Preset(DEG_TYPE.DEG_2, 5000, 0.01)
            Dim du = Above.CIE1960.u_Value - OnLocus.CIE1960.u_Value
            Dim dv = Above.CIE1960.v_Value - OnLocus.CIE1960.v_Value
            Assert.Equal(0.01, Math.Sqrt(du * du + dv * dv), 0.00005)
            Assert.True(dv > 0)
            Dim Cooler = Preset(DEG_TYPE.DEG_2, 4950, 0), Warmer = Preset(DEG_TYPE.DEG_2, 5050, 0)
            Dim tu = Cooler.CIE1960.u_Value - Warmer.CIE1960.u_Value
            Dim tv = Cooler.CIE1960.v_Value - Warmer.CIE1960.v_Value
            Assert.Equal(0, (du * tu + dv * tv) / Math.Sqrt(tu * tu + tv * tv), 0.0001)

            Dim TenDeg = Preset(DEG_TYPE.DEG_10, 5000, 0)
            Assert.Equal(0.3464, TenDeg.CIE1931.x_Value, 0.0002)
            Assert.Equal(0.3516, TenDeg.CIE1931.y_Value, 0.0002)

            ' Δuv below -0.1 is under the range, as is a Tcp below it.
            Assert.Equal(-2.0F, Preset(DEG_TYPE.DEG_2, 5000, -0.2F).CIE1931.x_Value)
            Assert.Equal(-2.0F, Preset(DEG_TYPE.DEG_2, 1000, 0).CIE1931.x_Value)
            ' 2000 K at Δuv -0.1 lies between the white point and the line joining the locus ends: its wavelength
            ' is the complementary one (negative), and its purity the share of the way from white to that line.
            For Each Deg In {DEG_TYPE.DEG_2, DEG_TYPE.DEG_10}
                Dim Purple = Preset(Deg, 2000, -0.1F)
                Dim W = 0.33333, Blue = CMF(Deg, 0), Red = CMF(Deg, CMFCount)
                Dim Dx = Purple.CIE1931.x_Value - W, Dy = Purple.CIE1931.y_Value - W, Ex = Red.x - Blue.x, Ey = Red.y - Blue.y
                ' White + K * (sample - white) lies on the purple line.
                Dim K = ((Blue.x - W) * Ey - (Blue.y - W) * Ex) / (Dx * Ey - Dy * Ex)
                Assert.InRange(Purple.DominantWL.DWL, -570, -490)
                Assert.InRange(Purple.DominantWL.ExcitationPurity, 100 / K - 0.1, 100 / K + 0.1)
            Next
        Finally
            LimitoLowCCT_Ambient = Low
            LimitoHighCCT_Ambient = High
        End Try
    End Sub
End Class
