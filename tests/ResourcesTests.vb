''' <summary>The colour tables of My.Resources, loaded by frm_Main_Load, as CalculBack_PresetValue uses them.</summary>
Public Class ResourcesTests
    ''' <summary>
    ''' Builds a preset from the observer, Tcp and Δuv with Y fixed at 100. CalculBack_PresetValue
    ''' then fills in the rest of Value, and the tests read the resulting CIE 1931 and CIE 1960
    ''' chromaticities.
    ''' </summary>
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
    Public Sub PresetsLieOnOrBesideThePlanckianLocusOfTheirObserver()
        ' Only creating the main form matters here: it loads the colour tables.
        TestProgram.MainForm()
        ' The limits are shared values, so they are saved here and restored in the Finally block.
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
            ' A Δuv of 0.01 must move the point 0.01 in (u, v): √(du² + dv²) ≈ 0.01.
            Assert.Equal(0.01, Math.Sqrt(du * du + dv * dv), 0.00005)
            Assert.True(dv > 0)
            ' The locus direction at 5000 K is approximated from the points at 4950 K and 5050 K.
            ' The offset's projection on that direction must be about zero, so the step is
            ' perpendicular to the locus.
            Dim Cooler = Preset(DEG_TYPE.DEG_2, 4950, 0), Warmer = Preset(DEG_TYPE.DEG_2, 5050, 0)
            Dim tu = Cooler.CIE1960.u_Value - Warmer.CIE1960.u_Value
            Dim tv = Cooler.CIE1960.v_Value - Warmer.CIE1960.v_Value
            Assert.Equal(0, (du * tu + dv * tv) / Math.Sqrt(tu * tu + tv * tv), 0.0001)

            ' The same 5000 K with the 10° observer gives x about 0.3464 instead of 0.3451, with y
            ' unchanged at 0.3516.
            Dim TenDeg = Preset(DEG_TYPE.DEG_10, 5000, 0)
            Assert.Equal(0.3464, TenDeg.CIE1931.x_Value, 0.0002)
            Assert.Equal(0.3516, TenDeg.CIE1931.y_Value, 0.0002)
        Finally
            LimitoLowCCT_Ambient = Low
            LimitoHighCCT_Ambient = High
        End Try
    End Sub
End Class
