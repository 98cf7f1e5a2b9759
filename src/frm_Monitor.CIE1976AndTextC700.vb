' Refreshes two views of the monitor form from the shared MonitorValue measurement:
' Make_CIE1976Maker fills the CIE 1976 u'v' chart and its status strip, and Make_TextC700 fills
' the text panel of colour temperature, illuminance, filter and colour-rendering values. Both
' procedures only read MonitorValue and the form-level settings ftcdMonitor and IllumiUnit, and
' write text and chart properties, so they can be called in either order after a new measurement
' arrives. Localised label text comes from the imported resource module, and numeric values are
' formatted through StringConvert or StringConvert_LUX with a low and high limit, a decimal count
' and a unit suffix.
Imports System.Math
Imports C700_Utility.My.Resources.MyResources

Partial Public Class frm_Monitor
    Inherits System.Windows.Forms.Form

#Region "データ更新"

    ''' <summary>
    ''' CIE-1976を作成する
    ''' </summary>
    Public Sub Make_CIE1976Maker()

        ' Everything in this block assumes the chart already has at least two titles, one chart
        ' area and one series holding at least one point, because items are indexed directly.
        With Chart_CIE1976

            '-----------------------------------------
            ' ステータスに表示する文字列を作成する
            '-----------------------------------------
            .Titles.Item(0).Text = MonitorValue.Title               '　グラフタイトル
            ' Title 1 always gets the fixed CIE 1976 caption, while title 0 follows the
            ' measurement title.
            .Titles.Item(1).Text = ReString_GraphCIE1976

            '　測定モードを表示する
            StatusLabel_1976_MeasMode.Text = ReString_MeasMode & " = "
            ' A mode outside the four listed cases leaves the label ending in "= " with no mode
            ' name.
            Select Case MonitorValue.MeasMode
                Case MEAS_MODE.MODE_AMBIENT         '　周囲
                    StatusLabel_1976_MeasMode.Text = StatusLabel_1976_MeasMode.Text & ReString_MeasMode_Ambient
                Case MEAS_MODE.MODE_CORDLESS        '　コードレス
                    StatusLabel_1976_MeasMode.Text = StatusLabel_1976_MeasMode.Text & ReString_MeasMode_Cordless
                Case MEAS_MODE.MODE_CORDIN          '　直結された
                    StatusLabel_1976_MeasMode.Text = StatusLabel_1976_MeasMode.Text & ReString_MeasMode_Cord
                Case MEAS_MODE.MODE_RADIO           '　ラジオモード
                    StatusLabel_1976_MeasMode.Text = StatusLabel_1976_MeasMode.Text & ReString_MeasMode_Radio
            End Select

            '　色温度
            If CALCUL_NG_CHK_VALUE < MonitorValue.ColorTemperature.Tcp Then
                ' A Tcp above CALCUL_NG_CHK_VALUE counts as a failed calculation, so dashes are
                ' shown and StringConvert is not called.
                StatusLabel_1976_Tcp.Text = ReString_Tcp & " = ---K"
            Else
                ' The valid CCT range depends on whether IsAmbient_MonitorValue reports an ambient
                ' measurement, which selects the Ambient or the Flash limit pair.
                If True = IsAmbient_MonitorValue() Then
                    StatusLabel_1976_Tcp.Text = ReString_Tcp & " = " & StringConvert(MonitorValue.ColorTemperature.Tcp, LimitoLowCCT_Ambient, LimitoHighCCT_Ambient, 0, "K")
                Else
                    StatusLabel_1976_Tcp.Text = ReString_Tcp & " = " & StringConvert(MonitorValue.ColorTemperature.Tcp, LimitoLowCCT_Flash, LimitoHighCCT_Flash, 0, "K")
                End If
            End If

            '　視野
            If MonitorValue.DegType = DEG_TYPE.DEG_2 Then       '　2度視野
                ' For the 2-degree observer the background diagram and the axis titles are
                ' switched together, so the plotted u'v' point lies on the matching diagram.
                .ChartAreas.Item(0).BackImage = ImageTempPath & "\Cdi20.ski"
                .ChartAreas.Item(0).AxisX.Title = ReString_CIE1976uu
                .ChartAreas.Item(0).AxisY.Title = ReString_CIE1976vv

                StatusLabel_1976_u.Text = ReString_CIE1976uu & " = "
                StatusLabel_1976_v.Text = ReString_CIE1976vv & " = "
            Else                                                '　10度視野
                ' Any DegType other than DEG_2 falls here and gets the 10-degree image and
                ' captions.
                .ChartAreas.Item(0).BackImage = ImageTempPath & "\Cdi21.ski"
                .ChartAreas.Item(0).AxisX.Title = ReString_CIE1976uu10deg
                .ChartAreas.Item(0).AxisY.Title = ReString_CIE1976vv10deg

                StatusLabel_1976_u.Text = ReString_CIE1976uu10deg & " = "
                StatusLabel_1976_v.Text = ReString_CIE1976vv10deg & " = "
            End If
            ' The value is appended to whichever prefix the branch above set, so that branch must
            ' run first; u' and v' are shown with 4 decimals.
            StatusLabel_1976_u.Text &= StringConvert(MonitorValue.CIE1976Axis.ud_Value, LIMITO_LOW_CIE, LIMITO_HIGH_CIE, 4, "")
            StatusLabel_1976_v.Text &= StringConvert(MonitorValue.CIE1976Axis.vd_Value, LIMITO_LOW_CIE, LIMITO_HIGH_CIE, 4, "")

            '　表示フォーマットを設定
            .ChartAreas.Item(0).AxisX.LabelStyle.Format = "#0.0"          '　x軸フォーマット
            .ChartAreas.Item(0).AxisY.LabelStyle.Format = "#0.0"          '　ｙ軸フォーマット

            '-----------------------------------------
            ' ポイントをプロットする
            '-----------------------------------------
            With .Series.Item(0)
                ' The existing point 0 is overwritten instead of a new point being added, so
                ' repeated refreshes move a single marker rather than accumulating points.
                .Points(0).XValue = MonitorValue.CIE1976Axis.ud_Value           '　ｘ座標
                .Points(0).YValues(0) = MonitorValue.CIE1976Axis.vd_Value       '　ｙ座標
            End With

        End With

    End Sub

    ''' <summary>
    ''' C700のパラメータを表示する
    ''' </summary>
    Private Sub Make_TextC700()

        ' Set only for MODE_AMBIENT below; it chooses the illuminance wording and the lx/fc limit
        ' pairs used further down.
        Dim blnAmbient As Boolean = False

        '　ラベルを作成
        Dim Param_StrLx As String = ReString_Exposure
        ' These defaults give exposure wording and units for every non-ambient mode; the ambient
        ' case replaces all three with illuminance wording.
        Dim Param_StrLxUnit As String = ReString_Unitlxs
        Dim Param_StrFcUnit As String = ReString_Unitfcs


        '　文字列を更新する
        Label_C700Title.Text = MonitorValue.Title

        '　測定モード
        StatusLabel_C700Text_MeasMode.Text = ReString_MeasMode & " = "
        Select Case MonitorValue.MeasMode
            Case MEAS_MODE.MODE_AMBIENT         '　周囲
                blnAmbient = True
                StatusLabel_C700Text_MeasMode.Text = StatusLabel_C700Text_MeasMode.Text & ReString_MeasMode_Ambient

                Param_StrLx = ReString_Illuminance
                Param_StrLxUnit = ReString_Unitlx
                Param_StrFcUnit = ReString_Unitfc

            Case MEAS_MODE.MODE_CORDLESS        '　コードレス
                StatusLabel_C700Text_MeasMode.Text = StatusLabel_C700Text_MeasMode.Text & ReString_MeasMode_Cordless
            Case MEAS_MODE.MODE_CORDIN          '　直結された
                StatusLabel_C700Text_MeasMode.Text = StatusLabel_C700Text_MeasMode.Text & ReString_MeasMode_Cord
            Case MEAS_MODE.MODE_RADIO           '　ラジオモード
                StatusLabel_C700Text_MeasMode.Text = StatusLabel_C700Text_MeasMode.Text & ReString_MeasMode_Radio
        End Select

        '　デジタルフィルムモード
        StatusLabel_C700Text_DegitalFilm.Text = ReString_DegitalFilm & " = "
        ' This Select writes only the CCT or PCT caption into Label_C700Tcp, and the
        ' colour-temperature step below appends the value to it, so the two steps must stay in
        ' this order.
        Select Case MonitorValue.DegitalFilm
            Case DIGITAL_FILM.DIGITAL           '　デジタル
                StatusLabel_C700Text_DegitalFilm.Text = StatusLabel_C700Text_DegitalFilm.Text & ReString_Degital
                Label_C700Tcp.Text = ReString_CCT
            Case DIGITAL_FILM.FILM              '　フィルム
                StatusLabel_C700Text_DegitalFilm.Text = StatusLabel_C700Text_DegitalFilm.Text & ReString_Film
                Label_C700Tcp.Text = ReString_PCT
        End Select

        '　色温度・色偏差
        If True = IsAmbient_MonitorValue() Then
            ' The limit pair here comes from IsAmbient_MonitorValue, not from blnAmbient, so the
            ' CCT range and the illuminance range are chosen by separate checks.
            Label_C700Tcp.Text = Label_C700Tcp.Text & " = " & StringConvert(MonitorValue.ColorTemperature.Tcp, LimitoLowCCT_Ambient, LimitoHighCCT_Ambient, 0, "K")
        Else
            Label_C700Tcp.Text = Label_C700Tcp.Text & " = " & StringConvert(MonitorValue.ColorTemperature.Tcp, LimitoLowCCT_Flash, LimitoHighCCT_Flash, 0, "K")
        End If
        ' Delta uv uses its own limits and 4 decimals regardless of mode.
        Label_C700Duv.Text = ReString_Deltauv & " = " & StringConvert(MonitorValue.ColorTemperature.Delta_uv, LIMITO_LOW_DUV, LIMITO_HIGH_DUV, 4, "")

        '　照度
        If ftcdMonitor = FT_CD_CTR.FT_CD_DISABLE Then
            ' With the foot-candle feature disabled, only lux is shown and IllumiUnit is ignored;
            ' the foot-candle label is cleared.
            If blnAmbient = True Then
                Label_C700Lx.Text = Param_StrLx & " = " & StringConvert_LUX(MonitorValue.Illuminance.lx, LIMITO_LOW_LX, LIMITO_HIGH_LX, ILLUMI_UNIT_TYPE.LX_ONLY, Param_StrLxUnit)
            Else
                ' Non-ambient modes use the LXS limit pair instead of LX.
                Label_C700Lx.Text = Param_StrLx & " = " & StringConvert_LUX(MonitorValue.Illuminance.lx, LIMITO_LOW_LXS, LIMITO_HIGH_LXS, ILLUMI_UNIT_TYPE.LX_ONLY, Param_StrLxUnit)
            End If
            Label_C700Fc.Text = ""
        Else
            Select Case IllumiUnit
                ' LX_FC is the only setting that fills both labels, and both carry the same
                ' Param_StrLx caption followed by their own unit.
                Case ILLUMI_UNIT_TYPE.LX_FC
                    If blnAmbient = True Then
                        Label_C700Lx.Text = Param_StrLx & " = " & StringConvert_LUX(MonitorValue.Illuminance.lx, LIMITO_LOW_LX, LIMITO_HIGH_LX, ILLUMI_UNIT_TYPE.LX_ONLY, Param_StrLxUnit)
                        Label_C700Fc.Text = Param_StrLx & " = " & StringConvert_LUX(MonitorValue.Illuminance.fc, LIMITO_LOW_FC, LIMITO_HIGH_FC, ILLUMI_UNIT_TYPE.FT_ONLY, Param_StrFcUnit)
                    Else
                        Label_C700Lx.Text = Param_StrLx & " = " & StringConvert_LUX(MonitorValue.Illuminance.lx, LIMITO_LOW_LXS, LIMITO_HIGH_LXS, ILLUMI_UNIT_TYPE.LX_ONLY, Param_StrLxUnit)
                        Label_C700Fc.Text = Param_StrLx & " = " & StringConvert_LUX(MonitorValue.Illuminance.fc, LIMITO_LOW_FCS, LIMITO_HIGH_FCS, ILLUMI_UNIT_TYPE.FT_ONLY, Param_StrFcUnit)
                    End If
                Case ILLUMI_UNIT_TYPE.LX_ONLY
                    If blnAmbient = True Then
                        Label_C700Lx.Text = Param_StrLx & " = " & StringConvert_LUX(MonitorValue.Illuminance.lx, LIMITO_LOW_LX, LIMITO_HIGH_LX, ILLUMI_UNIT_TYPE.LX_ONLY, Param_StrLxUnit)
                        Label_C700Fc.Text = ""
                    Else
                        Label_C700Lx.Text = Param_StrLx & " = " & StringConvert_LUX(MonitorValue.Illuminance.lx, LIMITO_LOW_LXS, LIMITO_HIGH_LXS, ILLUMI_UNIT_TYPE.LX_ONLY, Param_StrLxUnit)
                        Label_C700Fc.Text = ""
                    End If
                Case ILLUMI_UNIT_TYPE.FT_ONLY
                    If blnAmbient = True Then
                        ' In FT_ONLY the foot-candle value goes into the lux label, so
                        ' Label_C700Lx is the single visible illuminance line in every single-unit
                        ' case.
                        Label_C700Lx.Text = Param_StrLx & " = " & StringConvert_LUX(MonitorValue.Illuminance.fc, LIMITO_LOW_FC, LIMITO_HIGH_FC, ILLUMI_UNIT_TYPE.FT_ONLY, Param_StrFcUnit)
                        Label_C700Fc.Text = ""
                    Else
                        Label_C700Lx.Text = Param_StrLx & " = " & StringConvert_LUX(MonitorValue.Illuminance.fc, LIMITO_LOW_FCS, LIMITO_HIGH_FCS, ILLUMI_UNIT_TYPE.FT_ONLY, Param_StrFcUnit)
                        Label_C700Fc.Text = ""
                    End If
            End Select
        End If

        '　目標色温度
        Select Case MonitorValue.DegitalFilm
            Case DIGITAL_FILM.DIGITAL           '　デジタル
                Label_TargetTcp.Text = ReString_TargetTcp
            Case DIGITAL_FILM.FILM              '　フィルム
                Label_TargetTcp.Text = ReString_TargetPCT
        End Select
        ' The target value gets no limit check; "F0" rounds to a whole number, so 5600.4 is shown
        ' as "5600K".
        Label_TargetTcp.Text = Label_TargetTcp.Text & " = " & MonitorValue.TargetColorTemperature.ToString("F0") & "K"

        '　フィルタ値
        '　照明フィルタ(LB)
        Select Case MonitorValue.LBStep
            ' LB.Value is held in MK; step 0 shows it unchanged, and any LBStep other than 0, 1 or
            ' 2 leaves the label with its previous text.
            Case 0      '　MK単位
                Label_C700LB.Text = ReString_LBIndex & " = " & StringConvert(MonitorValue.LB.Value, LIMITO_LOW_LB, LIMITO_HIGH_LB, 0, ReString_UnitMK)
            Case 1      '　daMK単位 整数
                ' Dividing by 10 converts MK to daMK, for example 123 MK becomes 12.3 daMK, shown
                ' with 0 decimals here and as 12.3 under step 2, within a fixed range of -50 to
                ' 50.
                Label_C700LB.Text = ReString_LBIndex & " = " & StringConvert(MonitorValue.LB.Value / 10.0F, -50, 50, 0, ReString_UnitdaMK)
            Case 2      '　daMK単位 小数1桁
                Label_C700LB.Text = ReString_LBIndex & " = " & StringConvert(MonitorValue.LB.Value / 10.0F, -50, 50, 1, ReString_UnitdaMK)
        End Select

        '　照明フィルタ(CC)
        If 0.0 = MonitorValue.CC.Value Then
            ' CC is shown as a magnitude with a direction letter: zero has no suffix, negatives
            ' down to -100 get "G", anything below -100 shows "Under", and positives get "M"; for
            ' example -2.5 becomes 2.5 with suffix G.
            Label_C700CC.Text = ReString_CCIndex & " = " & StringConvert(Abs(MonitorValue.CC.Value), LIMITO_LOW_CC, LIMITO_HIGH_CC, 1, "")
        ElseIf 0.0 > MonitorValue.CC.Value Then
            If -100.0 <= MonitorValue.CC.Value Then
                Label_C700CC.Text = ReString_CCIndex & " = " & StringConvert(Abs(MonitorValue.CC.Value), LIMITO_LOW_CC, LIMITO_HIGH_CC, 1, "G")
            Else
                Label_C700CC.Text = ReString_CCIndex & " = Under"
            End If
        Else
            Label_C700CC.Text = ReString_CCIndex & " = " & StringConvert(Abs(MonitorValue.CC.Value), LIMITO_LOW_CC, LIMITO_HIGH_CC, 1, "M")
        End If

        '　カメラフィルタ・照明フィルタ
        If IsCurrentCulture("de") Then
            Label_CAMETALBFilter.Text = "LB-" & ReString_CameraFilter & " = " & MonitorValue.LB.CameraFilter.Replace(vbNullChar, "")
            Label_CAMERACCFilter.Text = "CC-" & ReString_CameraFilter & " = " & MonitorValue.CC.CameraFilter.Replace(vbNullChar, "")

            Label_LIGHTLBFilter.Text = "LB-" & ReString_LightFilter & " = " & MonitorValue.LB.LightFilter.Replace(vbNullChar, "")
            Label_LIGHTCCFilter.Text = "CC-" & ReString_LightFilter & " = " & MonitorValue.CC.LightFilter.Replace(vbNullChar, "")
        Else
            Label_CAMETALBFilter.Text = "LB " & ReString_CameraFilter & " = " & MonitorValue.LB.CameraFilter.Replace(vbNullChar, "")
            Label_CAMERACCFilter.Text = "CC " & ReString_CameraFilter & " = " & MonitorValue.CC.CameraFilter.Replace(vbNullChar, "")

            Label_LIGHTLBFilter.Text = "LB " & ReString_LightFilter & " = " & MonitorValue.LB.LightFilter.Replace(vbNullChar, "")
            Label_LIGHTCCFilter.Text = "CC " & ReString_LightFilter & " = " & MonitorValue.CC.LightFilter.Replace(vbNullChar, "")
        End If

        '　演色性指数
        Label_C700_CRI.Text = ReString_CRI
        ' Ra and the fifteen special indexes all share the CRI limits and 1 decimal.
        Label_C700Ra.Text = "Ra = " & StringConvert(MonitorValue.ColorRenditionIndexes.Ra, LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1, "")
        ' Ri is zero-based, so Ri(0) is shown as R1 and Ri(14) as R15; Ri needs at least 15
        ' elements.
        Label_C700R1.Text = "R1 = " & StringConvert(MonitorValue.ColorRenditionIndexes.Ri(0), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1, "")
        Label_C700R2.Text = "R2 = " & StringConvert(MonitorValue.ColorRenditionIndexes.Ri(1), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1, "")
        Label_C700R3.Text = "R3 = " & StringConvert(MonitorValue.ColorRenditionIndexes.Ri(2), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1, "")
        Label_C700R4.Text = "R4 = " & StringConvert(MonitorValue.ColorRenditionIndexes.Ri(3), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1, "")
        Label_C700R5.Text = "R5 = " & StringConvert(MonitorValue.ColorRenditionIndexes.Ri(4), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1, "")
        Label_C700R6.Text = "R6 = " & StringConvert(MonitorValue.ColorRenditionIndexes.Ri(5), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1, "")
        Label_C700R7.Text = "R7 = " & StringConvert(MonitorValue.ColorRenditionIndexes.Ri(6), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1, "")
        Label_C700R8.Text = "R8 = " & StringConvert(MonitorValue.ColorRenditionIndexes.Ri(7), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1, "")
        Label_C700R9.Text = "R9 = " & StringConvert(MonitorValue.ColorRenditionIndexes.Ri(8), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1, "")
        Label_C700R10.Text = "R10 = " & StringConvert(MonitorValue.ColorRenditionIndexes.Ri(9), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1, "")
        Label_C700R11.Text = "R11 = " & StringConvert(MonitorValue.ColorRenditionIndexes.Ri(10), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1, "")
        Label_C700R12.Text = "R12 = " & StringConvert(MonitorValue.ColorRenditionIndexes.Ri(11), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1, "")
        Label_C700R13.Text = "R13 = " & StringConvert(MonitorValue.ColorRenditionIndexes.Ri(12), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1, "")
        Label_C700R14.Text = "R14 = " & StringConvert(MonitorValue.ColorRenditionIndexes.Ri(13), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1, "")
        Label_C700R15.Text = "R15 = " & StringConvert(MonitorValue.ColorRenditionIndexes.Ri(14), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1, "")

    End Sub

#End Region

End Class
