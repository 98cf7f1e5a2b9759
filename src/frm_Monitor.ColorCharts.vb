' Fills three chart tabs of the monitor form (a colour-rendering bar chart, a white-balance
' scatter and a chromaticity plot) from the shared MonitorValue record. Each Make_ routine sets
' the chart title, builds status-bar text from resource strings, then writes into chart points
' that already exist, picked by index. None of the routines adds or removes points, so the series
' must already hold the points they address. Numbers are formatted through StringConvert with
' per-quantity low/high limits and a decimal count. The routines only read MonitorValue, so they
' can run in any order once it is filled.
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class frm_Monitor
    Inherits System.Windows.Forms.Form

#Region " ◇ グラフ作成関連 "

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' カラーレンダリンググラフ作成関数
    ''' </summary>
    ''' --------------------------------------------------------------------------------
    Public Sub Make_ColorRendition()

        '■■■ タイトル設定 ■■■
        Chart_ColourRendering.Titles.Item(0).Text = MonitorValue.Title

        '■■■ ATプリント ■■■
        StatusLabel_CR_MeasMode.Text = My.Resources.MyResources.ReString_MeasMode + " = "
        ' Appends the mode name to the prefix; a MeasMode matching none of the four cases leaves
        ' only the prefix and " = ".
        Select Case MonitorValue.MeasMode
            Case MEAS_MODE.MODE_AMBIENT
                StatusLabel_CR_MeasMode.Text += My.Resources.MyResources.ReString_MeasMode_Ambient
            Case MEAS_MODE.MODE_CORDLESS
                StatusLabel_CR_MeasMode.Text += My.Resources.MyResources.ReString_MeasMode_Cordless
            Case MEAS_MODE.MODE_CORDIN
                StatusLabel_CR_MeasMode.Text += My.Resources.MyResources.ReString_MeasMode_Cord
            Case MEAS_MODE.MODE_RADIO
                StatusLabel_CR_MeasMode.Text += My.Resources.MyResources.ReString_MeasMode_Radio
        End Select

        ' Non-C7000 models label the temperature CCT or PCT according to digital/film and skip the
        ' failed-calculation check. MODEL_C7000 uses a plain Tcp label, shows "---K" when Tcp
        ' exceeds CALCUL_NG_CHK_VALUE, and hides the digital/film label.
        If ModelType <> MODEL_CODE.MODEL_C7000 Then
            StatusLabel_CR_DegitalFilm.Text = My.Resources.MyResources.ReString_DegitalFilm + " = "
            Select Case MonitorValue.DegitalFilm
                Case DIGITAL_FILM.DIGITAL
                    StatusLabel_CR_DegitalFilm.Text += My.Resources.MyResources.ReString_Degital
                    ' StatusLabel_CR_Tcp is reset only inside this Select; if DegitalFilm matches
                    ' neither case, the value is appended to whatever the label held before.
                    StatusLabel_CR_Tcp.Text = My.Resources.MyResources.ReString_CCT
                Case DIGITAL_FILM.FILM
                    StatusLabel_CR_DegitalFilm.Text += My.Resources.MyResources.ReString_Film
                    StatusLabel_CR_Tcp.Text = My.Resources.MyResources.ReString_PCT
            End Select
            ' Ambient measurements are formatted against the ambient CCT limits and all others
            ' against the flash limits, so the same Tcp can display differently depending on the
            ' mode.
            If IsAmbient_MonitorValue() Then
                StatusLabel_CR_Tcp.Text += " = " + StringConvert(MonitorValue.ColorTemperature.Tcp, LimitoLowCCT_Ambient, LimitoHighCCT_Ambient, 0, "K")
            Else
                StatusLabel_CR_Tcp.Text += " = " + StringConvert(MonitorValue.ColorTemperature.Tcp, LimitoLowCCT_Flash, LimitoHighCCT_Flash, 0, "K")
            End If
        Else
            If MonitorValue.ColorTemperature.Tcp > CALCUL_NG_CHK_VALUE Then
                StatusLabel_CR_Tcp.Text = My.Resources.MyResources.ReString_Tcp + " = " + "---K"
            ElseIf IsAmbient_MonitorValue() Then
                StatusLabel_CR_Tcp.Text = My.Resources.MyResources.ReString_Tcp + " = " + StringConvert(MonitorValue.ColorTemperature.Tcp, LimitoLowCCT_Ambient, LimitoHighCCT_Ambient, 0, "K")
            Else
                StatusLabel_CR_Tcp.Text = My.Resources.MyResources.ReString_Tcp + " = " + StringConvert(MonitorValue.ColorTemperature.Tcp, LimitoLowCCT_Flash, LimitoHighCCT_Flash, 0, "K")
            End If
            StatusLabel_CR_DegitalFilm.Visible = False
        End If

        '■■■ Ra ■■■
        If MonitorValue.ColorTemperature.Tcp > CALCUL_NG_CHK_VALUE Then
            ' Point 15 is the Ra bar; a failed calculation (Tcp above CALCUL_NG_CHK_VALUE) shows
            ' "---" with a zero-height bar.
            Chart_ColourRendering.Series(0).Points(15).Label = "---"
            Chart_ColourRendering.Series(0).Points(15).YValues(0) = 0
        Else
            ' The label comes from StringConvert with one decimal, while the bar height is clamped
            ' to 0..100 separately, e.g. Ra = 103.2 draws a bar of height 100 while the label is
            ' formatted independently.
            Chart_ColourRendering.Series(0).Points(15).Label = StringConvert(MonitorValue.ColorRenditionIndexes.Ra, LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1, "")
            If MonitorValue.ColorRenditionIndexes.Ra < 0 Then
                Chart_ColourRendering.Series(0).Points(15).YValues(0) = 0
            ElseIf MonitorValue.ColorRenditionIndexes.Ra > 100 Then
                Chart_ColourRendering.Series(0).Points(15).YValues(0) = 100
            Else
                Chart_ColourRendering.Series(0).Points(15).YValues(0) = MonitorValue.ColorRenditionIndexes.Ra
            End If
        End If

        '■■■ Ri ■■■
        For i As Integer = 1 To CRI_COUNT
            ' Ri(i - 1) goes to point 15 - i, so R1 lands on point 14 and the bars run in reverse
            ' order; CRI_COUNT must be at most 15 for the indices to stay in range. Any failed
            ' calculation blanks every Ri bar as well as Ra.
            If MonitorValue.ColorTemperature.Tcp > CALCUL_NG_CHK_VALUE Then
                Chart_ColourRendering.Series(0).Points(15 - i).Label = "---"
                Chart_ColourRendering.Series(0).Points(15 - i).YValues(0) = 0
            Else
                Chart_ColourRendering.Series(0).Points(15 - i).Label = StringConvert(MonitorValue.ColorRenditionIndexes.Ri(i - 1), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1, "")
                If MonitorValue.ColorRenditionIndexes.Ri(i - 1) < 0 Then
                    Chart_ColourRendering.Series(0).Points(15 - i).YValues(0) = 0
                ElseIf MonitorValue.ColorRenditionIndexes.Ri(i - 1) > 100 Then
                    Chart_ColourRendering.Series(0).Points(15 - i).YValues(0) = 100
                Else
                    Chart_ColourRendering.Series(0).Points(15 - i).YValues(0) = MonitorValue.ColorRenditionIndexes.Ri(i - 1)
                End If
            End If
        Next i
    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' ホワイトバランスグラフ作成関数
    ''' </summary>
    ''' --------------------------------------------------------------------------------
    Public Sub Make_WhiteBalanceMaker()

        ' Local alias so the axis and point settings below read against one chart reference.
        Dim WBchart As Chart = Chart_WhiteBalance


        '■■■ タイトル設定 ■■■
        WBchart.Titles.Item(0).Text = MonitorValue.Title


        '■■■ ステータスラベルの整形 ■■■
        If ModelType <> MODEL_CODE.MODEL_C7000 Then
            ' On non-C7000 models the mode, digital/film and temperature labels are rebuilt. On
            ' MODEL_C7000 the mode and digital/film labels are hidden, and StatusLabel_WB_Tcp is
            ' not updated at all.
            StatusLabel_WB_MeasMode.Text = My.Resources.MyResources.ReString_MeasMode + " = "
            Select Case MonitorValue.MeasMode
                Case MEAS_MODE.MODE_AMBIENT
                    StatusLabel_WB_MeasMode.Text += My.Resources.MyResources.ReString_MeasMode_Ambient
                Case MEAS_MODE.MODE_CORDLESS
                    StatusLabel_WB_MeasMode.Text += My.Resources.MyResources.ReString_MeasMode_Cordless
                Case MEAS_MODE.MODE_CORDIN
                    StatusLabel_WB_MeasMode.Text += My.Resources.MyResources.ReString_MeasMode_Cord
                Case MEAS_MODE.MODE_RADIO
                    StatusLabel_WB_MeasMode.Text += My.Resources.MyResources.ReString_MeasMode_Radio
            End Select
            StatusLabel_WB_DegitalFilm.Text = My.Resources.MyResources.ReString_DegitalFilm + " = "
            Select Case MonitorValue.DegitalFilm
                Case DIGITAL_FILM.DIGITAL
                    StatusLabel_WB_DegitalFilm.Text += My.Resources.MyResources.ReString_Degital
                    StatusLabel_WB_Tcp.Text = My.Resources.MyResources.ReString_CCT
                Case DIGITAL_FILM.FILM
                    StatusLabel_WB_DegitalFilm.Text += My.Resources.MyResources.ReString_Film
                    StatusLabel_WB_Tcp.Text = My.Resources.MyResources.ReString_PCT
            End Select
            ' Unlike the other two charts, this path has no "---K" check for a failed calculation;
            ' the raw Tcp goes straight to StringConvert.
            If IsAmbient_MonitorValue() Then
                StatusLabel_WB_Tcp.Text += " = " + StringConvert(MonitorValue.ColorTemperature.Tcp, LimitoLowCCT_Ambient, LimitoHighCCT_Ambient, 0, "K")
            Else
                StatusLabel_WB_Tcp.Text += " = " + StringConvert(MonitorValue.ColorTemperature.Tcp, LimitoLowCCT_Flash, LimitoHighCCT_Flash, 0, "K")
            End If
        Else
            StatusLabel_WB_MeasMode.Visible = False
            StatusLabel_WB_DegitalFilm.Visible = False
        End If

        '■■■ ホワイトバランス ステータスバーの整形 ■■■
        Select Case MonitorValue.DegitalFilm
            ' An unmatched DegitalFilm leaves the label's previous text, and the target value is
            ' then appended to it.
            Case DIGITAL_FILM.DIGITAL
                StatusLabel_WB_TergetTcp.Text = My.Resources.MyResources.ReString_TargetTcp
            Case DIGITAL_FILM.FILM
                StatusLabel_WB_TergetTcp.Text = My.Resources.MyResources.ReString_TargetPCT
        End Select
        ' Formatted with no decimals and no range limits, e.g. 5500.4 becomes "5500K".
        StatusLabel_WB_TergetTcp.Text += " = " + MonitorValue.TargetColorTemperature.ToString("F0") + "K"

        ' LBStep picks unit and precision. Step 0 shows LB.Value with the LIMITO_LOW_LB/HIGH_LB
        ' limits and the ReString_UnitMK unit. Steps 1 and 2 divide by 10 and use limits -50..50
        ' with the ReString_UnitdaMK unit; step 1 shows no decimals and step 2 shows one. For
        ' example, LB.Value = 123 becomes 12.3, shown with no decimals at step 1 and one decimal
        ' at step 2. Any other step leaves the label unchanged.
        Select Case MonitorValue.LBStep
            Case 0
                StatusLabel_WB_LB.Text = My.Resources.MyResources.ReString_LBIndex + " = " + StringConvert(MonitorValue.LB.Value, LIMITO_LOW_LB, LIMITO_HIGH_LB, 0, My.Resources.MyResources.ReString_UnitMK)
            Case 1
                StatusLabel_WB_LB.Text = My.Resources.MyResources.ReString_LBIndex + " = " + StringConvert(MonitorValue.LB.Value / 10, -50, 50, 0, My.Resources.MyResources.ReString_UnitdaMK)
            Case 2
                StatusLabel_WB_LB.Text = My.Resources.MyResources.ReString_LBIndex + " = " + StringConvert(MonitorValue.LB.Value / 10, -50, 50, 1, My.Resources.MyResources.ReString_UnitdaMK)
        End Select


        ' The sign of CC chooses the suffix, while Math.Abs passes only the magnitude: zero gets
        ' no suffix, negative gets "G" and positive gets "M" (e.g. -12.5 goes in as 12.5 with
        ' "G"). Values below -100 show "Under"; positive values have no such cutoff here and rely
        ' on StringConvert's limits.
        If MonitorValue.CC.Value = 0 Then
            StatusLabel_WB_CC.Text = My.Resources.MyResources.ReString_CCIndex + " = " + StringConvert(Math.Abs(MonitorValue.CC.Value), LIMITO_LOW_CC, LIMITO_HIGH_CC, 1, "")
        ElseIf MonitorValue.CC.Value < 0 Then
            If MonitorValue.CC.Value >= -100 Then
                StatusLabel_WB_CC.Text = My.Resources.MyResources.ReString_CCIndex + " = " + StringConvert(Math.Abs(MonitorValue.CC.Value), LIMITO_LOW_CC, LIMITO_HIGH_CC, 1, "G")
            Else
                StatusLabel_WB_CC.Text = My.Resources.MyResources.ReString_CCIndex + " = " + "Under"
            End If
        Else
            StatusLabel_WB_CC.Text = My.Resources.MyResources.ReString_CCIndex + " = " + StringConvert(Math.Abs(MonitorValue.CC.Value), LIMITO_LOW_CC, LIMITO_HIGH_CC, 1, "M")
        End If


        '■■■ ホワイトバランス背景の貼り込み ■■■
        WBchart.BackImage = ImageTempPath + "\Cdi30.ski"

        '■■■ 軸の設定 ■■■
        WBchart.ChartAreas(0).AxisX.Maximum = MonitorValue.WBAxis.LB_Max
        ' Both axes are symmetric about zero, spanning -max..+max.
        WBchart.ChartAreas(0).AxisX.Minimum = -MonitorValue.WBAxis.LB_Max
        ' Choose is 1-based, hence the +1: LB_Step 0 gives 0.5 and LB_Step 4 gives 5, over nine
        ' entries for steps 0..8. Major labels use the same interval as the minor grid.
        WBchart.ChartAreas(0).AxisX.MinorGrid.Interval = Choose(MonitorValue.WBAxis.LB_Step + 1, 0.5, 1, 2, 2.5, 5, 10, 20, 50, 100)
        WBchart.ChartAreas(0).AxisX.Interval = WBchart.ChartAreas(0).AxisX.MinorGrid.Interval
        WBchart.ChartAreas(0).AxisY.Maximum = MonitorValue.WBAxis.CC_Max
        WBchart.ChartAreas(0).AxisY.Minimum = -MonitorValue.WBAxis.CC_Max
        ' The CC list has eight entries for steps 0..7 and differs from the LB list after 2.5 (4,
        ' 5, 10, 20).
        WBchart.ChartAreas(0).AxisY.MinorGrid.Interval = Choose(MonitorValue.WBAxis.CC_Step + 1, 0.5, 1, 2, 2.5, 4, 5, 10, 20)
        WBchart.ChartAreas(0).AxisY.Interval = WBchart.ChartAreas(0).AxisY.MinorGrid.Interval

        '■■■ 軸ラベルの整形 ■■■
        Select Case MonitorValue.WBAxis.LB_Step
            ' Steps 0 and 3 are the fractional intervals (0.5 and 2.5) in both lists, so only they
            ' need one decimal in the labels.
            Case 0, 3
                WBchart.ChartAreas(0).AxisX.LabelStyle.Format = "#0.0;" + Chr(&H2D) + "#0.0"
            Case Else
                WBchart.ChartAreas(0).AxisX.LabelStyle.Format = "#0;" + Chr(&H2D) + "#0"
        End Select

        Select Case MonitorValue.WBAxis.CC_Step
            Case 0, 3
                ' The second format section has no minus sign, so negative Y labels show only the
                ' magnitude; -10 displays as "10", matching the G/M magnitude style of the CC
                ' label.
                WBchart.ChartAreas(0).AxisY.LabelStyle.Format = "#0.0;#0.0"
            Case Else
                WBchart.ChartAreas(0).AxisY.LabelStyle.Format = "#0;#0"
        End Select

        ' A reading outside ±500 LB or ±100 CC hides the marker by setting its size to zero;
        ' otherwise the point is clamped to the current axis range.
        If MonitorValue.LB.Value < -500 Or MonitorValue.LB.Value > 500 Or MonitorValue.CC.Value < -100 Or MonitorValue.CC.Value > 100 Then
            WBchart.Series(0).Points(0).MarkerSize = 0
        Else
            If MonitorValue.LB.Value > WBchart.ChartAreas(0).AxisX.Maximum Then
                WBchart.Series(0).Points(0).XValue = WBchart.ChartAreas(0).AxisX.Maximum
            ElseIf MonitorValue.LB.Value < WBchart.ChartAreas(0).AxisX.Minimum Then
                WBchart.Series(0).Points(0).XValue = WBchart.ChartAreas(0).AxisX.Minimum
            Else
                ' The X position is rounded to a whole number; Math.Round's default rounds halves
                ' to even, so 2.5 becomes 2.
                WBchart.Series(0).Points(0).XValue = Math.Round(MonitorValue.LB.Value)
            End If

            ' CC is negated for Y, so positive (M) values plot below zero and negative (G) values
            ' plot above. For example, CC = 8.4 gives Y = -8, clamped to ±CC_Max.
            If (-MonitorValue.CC.Value) > WBchart.ChartAreas(0).AxisY.Maximum Then
                WBchart.Series(0).Points(0).YValues(0) = WBchart.ChartAreas(0).AxisY.Maximum
            ElseIf (-MonitorValue.CC.Value) < WBchart.ChartAreas(0).AxisY.Minimum Then
                WBchart.Series(0).Points(0).YValues(0) = WBchart.ChartAreas(0).AxisY.Minimum
            Else
                WBchart.Series(0).Points(0).YValues(0) = Math.Round(-MonitorValue.CC.Value)
            End If
        End If
    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' CIE1931グラフ作成関数
    ''' </summary>
    ''' --------------------------------------------------------------------------------
    Public Sub Make_CIE1931Maker()

        ' Local alias for the chromaticity chart used throughout the routine.
        Dim CIE1931chart As Chart = Chart_CIE1931

        '■■■ タイトル設定 ■■■
        CIE1931chart.Titles.Item(0).Text = MonitorValue.Title


        '■■■ ステータスラベルの整形 ■■■
        StatusLabel_1931_MeasMode.Text = My.Resources.MyResources.ReString_MeasMode + " = "
        Select Case MonitorValue.MeasMode
            Case MEAS_MODE.MODE_AMBIENT
                StatusLabel_1931_MeasMode.Text += My.Resources.MyResources.ReString_MeasMode_Ambient
            Case MEAS_MODE.MODE_CORDLESS
                StatusLabel_1931_MeasMode.Text += My.Resources.MyResources.ReString_MeasMode_Cordless
            Case MEAS_MODE.MODE_CORDIN
                StatusLabel_1931_MeasMode.Text += My.Resources.MyResources.ReString_MeasMode_Cord
            Case MEAS_MODE.MODE_RADIO
                StatusLabel_1931_MeasMode.Text += My.Resources.MyResources.ReString_MeasMode_Radio
        End Select
        ' On this chart a failed calculation shows "---K" for every model.
        If MonitorValue.ColorTemperature.Tcp > CALCUL_NG_CHK_VALUE Then
            StatusLabel_1931_Tcp.Text = My.Resources.MyResources.ReString_Tcp + " = " + "---K"
        Else
            If IsAmbient_MonitorValue() Then
                StatusLabel_1931_Tcp.Text = My.Resources.MyResources.ReString_Tcp + " = " + StringConvert(MonitorValue.ColorTemperature.Tcp, LimitoLowCCT_Ambient, LimitoHighCCT_Ambient, 0, "K")
            Else
                StatusLabel_1931_Tcp.Text = My.Resources.MyResources.ReString_Tcp + " = " + StringConvert(MonitorValue.ColorTemperature.Tcp, LimitoLowCCT_Flash, LimitoHighCCT_Flash, 0, "K")
            End If
        End If

        ' DEG_2 selects the Cdi00 background and the CIE1931 titles, status prefixes and tab text;
        ' any other DegType gets the Cdi01 background and the 10-degree CIE1964 texts.
        If MonitorValue.DegType = DEG_TYPE.DEG_2 Then
            'x-y（CIE1931）
            CIE1931chart.ChartAreas(0).BackImage = ImageTempPath + "\Cdi00.ski"
            CIE1931chart.ChartAreas(0).AxisX.Title = My.Resources.MyResources.ReString_CIE1931xx
            CIE1931chart.ChartAreas(0).AxisY.Title = My.Resources.MyResources.ReString_CIE1931yy

            StatusLabel_1931_x.Text = My.Resources.MyResources.ReString_CIE1931xx + " = "
            StatusLabel_1931_y.Text = My.Resources.MyResources.ReString_CIE1931yy + " = "

            CIE1931chart.Titles.Item(1).Text = My.Resources.MyResources.ReString_GraphCIE1931
            ' Tab index 2 must hold this chart, because its caption is renamed to match the
            ' selected observer.
            Me.TabControl1.TabPages(2).Text = My.Resources.MyResources.ReString_GraphCIE1931
        Else
            'x-y（CIE1964）
            CIE1931chart.ChartAreas(0).BackImage = ImageTempPath + "\Cdi01.ski"
            CIE1931chart.ChartAreas(0).AxisX.Title = My.Resources.MyResources.ReString_CIE1964xx10deg
            CIE1931chart.ChartAreas(0).AxisY.Title = My.Resources.MyResources.ReString_CIE1964yy10deg

            StatusLabel_1931_x.Text = My.Resources.MyResources.ReString_CIE1964xx10deg + " = "
            StatusLabel_1931_y.Text = My.Resources.MyResources.ReString_CIE1964yy10deg + " = "

            CIE1931chart.Titles.Item(1).Text = My.Resources.MyResources.ReString_GraphCIE1964
            Me.TabControl1.TabPages(2).Text = My.Resources.MyResources.ReString_GraphCIE1964
        End If

        ' Coordinates are shown with four decimals within the LIMITO_LOW_CIE..LIMITO_HIGH_CIE
        ' limits.
        StatusLabel_1931_x.Text += StringConvert(MonitorValue.CIE1931Axis.x_Value, LIMITO_LOW_CIE, LIMITO_HIGH_CIE, 4, "")
        StatusLabel_1931_y.Text += StringConvert(MonitorValue.CIE1931Axis.y_Value, LIMITO_LOW_CIE, LIMITO_HIGH_CIE, 4, "")

        '■■■ 軸ラベルの整形 ■■■
        CIE1931chart.ChartAreas(0).AxisX.LabelStyle.Format = "#0.0"
        CIE1931chart.ChartAreas(0).AxisY.LabelStyle.Format = "#0.0"


        ' The point is placed at the raw x,y values, with no clamping and no failed-calculation
        ' check, unlike the other two charts.
        CIE1931chart.Series(0).Points(0).XValue = MonitorValue.CIE1931Axis.x_Value
        CIE1931chart.Series(0).Points(0).YValues(0) = MonitorValue.CIE1931Axis.y_Value

    End Sub

#End Region

End Class
