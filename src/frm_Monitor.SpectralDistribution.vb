' Sets up the monitor form's chart tabs and the spectral distribution chart from the shared
' MonitorValue data. Initilize_Form builds the spectrum chart and colour rendition first, then
' keeps or removes tabs depending on whether ModelType is the C7000 model.
' Make_SpectralDistribution fills the status labels (measurement mode, digital/film, colour
' temperature, peak wavelength) and splits the spectrum points into six gradient-filled area
' series by wavelength band. It then picks the Y unit, scale and label format from
' MonitorValue.YAxis. A relative YAxis of 1 is overwritten here with a scale chosen from the peak
' intensity, so anything reading MonitorValue afterwards sees the chosen scale, not 1.
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class frm_Monitor
    Inherits System.Windows.Forms.Form

  '------------------------------------------------------------------------------------------------------
  '================================================================================
  '【機能】グラフエリアの初期化
  Public Sub Initilize_Form()

    '分光分布グラフの作成
    Make_SpectralDistribution()

    'RaColorRenditionを計算
    Make_ColorRendition()

    'モデル名によってTabを消す
    If ModelType <> MODEL_CODE.MODEL_C7000 Then
      ' The white balance tab is the reverse of the two colour diagram tabs below: it is kept on
      ' every model except C7000, while the CIE1931 and CIE1976 tabs are kept only on C7000.
      Make_WhiteBalanceMaker()    'ホワイトバランスの作成
    Else
      TabControl1.TabPages.Remove(Tab_WhiteBalance)
    End If

    If ModelType = MODEL_CODE.MODEL_C7000 Then
      Make_CIE1931Maker()         'CIE1931の作成
    Else
      TabControl1.TabPages.Remove(Tab_xyColorDiagram)
    End If

    If ModelType = MODEL_CODE.MODEL_C7000 Then
      Make_CIE1976Maker()         'CIE1976の作成
    Else
      TabControl1.TabPages.Remove(Tab_uvdColorDiagram)
    End If

    ' Both text tabs start on the control; this branch fills the one matching the model and
    ' removes the other, so exactly one text tab remains.
    If ModelType <> MODEL_CODE.MODEL_C7000 Then
      Make_TextC700()             'テキストC700の作成
      TabControl1.TabPages.Remove(Tab_Text_C7000)
    Else
      Make_TextC7000()            'テキストC7000の作成
      TabControl1.TabPages.Remove(Tab_Text_C700)
    End If

  End Sub

  '================================================================================
  '【機能】分光分布グラフの作成
  '【備考】MONITOR値データの分光分布グラフを書く
  '================================================================================
  Public Sub Make_SpectralDistribution()

    Dim i As Integer

    Dim wlx As Double                 '波長
    Dim unit_name As String = ""
    ' Starting at 1 leaves intensities unscaled if YAxis matches none of the unit cases below.
    Dim unit_val As Integer = 1

    'サブタイトルの表示
    Chart_SpectralDistribution.Titles(0).Text = MonitorValue.Title

    ' If MeasMode matches none of the four cases, the label ends at " = " with no mode text after
    ' it.
    StatusLabel_SD_MeasMode.Text = My.Resources.MyResources.ReString_MeasMode & " = "        'モードタイトルの作成

    Select Case (MonitorValue.MeasMode)                                 'モードの中身の作成
      Case MEAS_MODE.MODE_AMBIENT
        StatusLabel_SD_MeasMode.Text += My.Resources.MyResources.ReString_MeasMode_Ambient
      Case MEAS_MODE.MODE_CORDLESS
        StatusLabel_SD_MeasMode.Text += My.Resources.MyResources.ReString_MeasMode_Cordless
      Case MEAS_MODE.MODE_CORDIN
        StatusLabel_SD_MeasMode.Text += My.Resources.MyResources.ReString_MeasMode_Cord
      Case MEAS_MODE.MODE_RADIO
        StatusLabel_SD_MeasMode.Text += My.Resources.MyResources.ReString_MeasMode_Radio
    End Select

    'C700なら・・・・
    If ModelType <> MODEL_CODE.MODEL_C7000 Then

      'モードフィルムタイトルの作成
      StatusLabel_SD_DegialFile.Text = My.Resources.MyResources.ReString_DegitalFilm & " = "

      ' StatusLabel_SD_TCP is assigned only in these two cases; the lines below append " = value"
      ' to whatever text it already holds.
      Select Case (MonitorValue.DegitalFilm)    'モードフィルムの中身の作成
        Case DIGITAL_FILM.DIGITAL
          StatusLabel_SD_DegialFile.Text += My.Resources.MyResources.ReString_Degital
          StatusLabel_SD_TCP.Text = My.Resources.MyResources.ReString_CCT 'Tcpを表示するラベル
        Case DIGITAL_FILM.FILM
          StatusLabel_SD_DegialFile.Text += My.Resources.MyResources.ReString_Film
          StatusLabel_SD_TCP.Text = My.Resources.MyResources.ReString_PCT  'Tpcを表示するラベル
      End Select

      ' Ambient and flash measurements pass different low/high limit pairs to StringConvert,
      ' always with 0 decimals and the unit "K".
      If IsAmbient_MonitorValue() Then  'アンビエント時
        StatusLabel_SD_TCP.Text += " = " & StringConvert(MonitorValue.ColorTemperature.Tcp, LimitoLowCCT_Ambient, LimitoHighCCT_Ambient, 0, "K")
      Else                              'アンビエント以外の時
        StatusLabel_SD_TCP.Text += " = " & StringConvert(MonitorValue.ColorTemperature.Tcp, LimitoLowCCT_Flash, LimitoHighCCT_Flash, 0, "K")
      End If

    Else 'C7000なら・・・・

      'モードフィルム情報は不要
      StatusLabel_SD_DegialFile.Visible = False

      'Tcpが範囲外なら---Kを表示する
      If (CALCUL_NG_CHK_VALUE < MonitorValue.ColorTemperature.Tcp) Then
        ' This test comes before the ambient check, so the "---K" placeholder is shown for both
        ' ambient and flash measurements.
        StatusLabel_SD_TCP.Text = My.Resources.MyResources.ReString_Tcp & " = ---K"
      ElseIf IsAmbient_MonitorValue() Then  'アンビエント時
        StatusLabel_SD_TCP.Text = My.Resources.MyResources.ReString_Tcp & " = " & StringConvert(MonitorValue.ColorTemperature.Tcp, LimitoLowCCT_Ambient, LimitoHighCCT_Ambient, 0, "K")
      Else                              'アンビエント以外の時
        StatusLabel_SD_TCP.Text = My.Resources.MyResources.ReString_Tcp & " = " & StringConvert(MonitorValue.ColorTemperature.Tcp, LimitoLowCCT_Flash, LimitoHighCCT_Flash, 0, "K")
      End If

    End If

    If ModelType = MODEL_CODE.MODEL_C7000 Then
      StatusLabel_SD_PeakWL.Text = My.Resources.MyResources.ReString_PeakWaveLength & " = " & StringConvert(MonitorValue.PeakWaveLength.Wavelength, LIMITO_LOW_PEAKWL, LIMITO_HIGH_PEAKWL, 0, "nm")
    Else
      ' Without a peak wavelength label, the Tcp label is widened by 100 pixels.
      StatusLabel_SD_PeakWL.Visible = False
      StatusLabel_SD_TCP.Width += 100
    End If

    '色別にレイヤー６つを生成
    ReDim SpectralGraphValue(5)

    ' Series i fades from Gradation(i) to Gradation(i + 1), so Gradation must hold at least seven
    ' entries (indexes 0 to 6). Each call adds six more series to the chart without removing
    ' earlier ones.
    For i = 0 To 5
      SpectralGraphValue(i) = New Series
      With SpectralGraphValue(i)
        .Points.Clear()
        .ChartType = DataVisualization.Charting.SeriesChartType.SplineArea
        .BackGradientStyle = DataVisualization.Charting.GradientStyle.LeftRight
        .Color = Gradation(0 + i)
        .BackSecondaryColor = Gradation(1 + i)
        Chart_SpectralDistribution.Series.Add(SpectralGraphValue(i))
      End With
    Next i

    'Yが相対値の場合は単位自動で設定(C700)2014/03/26
    If (1 = MonitorValue.YAxis) Then    '相対値だったら・・・・

      ' Cases are tested in order, so the first threshold the peak is not above wins. For example,
      ' a peak of 0.003 fails <= 0.002 and matches <= 0.005, giving YAxis 7. That means milli
      ' units with factor 1000, giving a plotted peak of 3 under an axis maximum of 5. Any peak
      ' above 100 also gets 17, the largest scale.
      Select Case (MonitorValue.PeakWaveLength.Intensity)
        Case Is <= 1.0E-6F
          MonitorValue.YAxis = 2        'μW/Sr/m2/nm
        Case Is <= 1.0E-5F
          MonitorValue.YAxis = 3
        Case Is <= 1.0E-4F
          MonitorValue.YAxis = 4
        Case Is <= 0.001F
          MonitorValue.YAxis = 5
        Case Is <= 0.002F
          MonitorValue.YAxis = 6
        Case Is <= 0.005F
          MonitorValue.YAxis = 7
        Case Is <= 0.01F
          MonitorValue.YAxis = 8
        Case Is <= 0.02F
          MonitorValue.YAxis = 9
        Case Is <= 0.05F
          MonitorValue.YAxis = 10
        Case Is <= 0.1F
          MonitorValue.YAxis = 11
        Case Is <= 0.2F
          MonitorValue.YAxis = 12
        Case Is <= 0.5
          MonitorValue.YAxis = 13
        Case Is <= 1
          MonitorValue.YAxis = 14
        Case Is <= 5
          MonitorValue.YAxis = 15
        Case Is <= 10
          MonitorValue.YAxis = 16
        Case Is <= 100
          MonitorValue.YAxis = 17
        Case Else
          MonitorValue.YAxis = 17
      End Select

    End If

    'Y単位名と単位値
    Select Case (MonitorValue.YAxis)
      ' A YAxis of 1 can no longer arrive here, because the block above has replaced it with 2 to
      ' 17.
      Case 0, 1
        unit_name = My.Resources.MyResources.ReString_AbsolutelyIntensity
        unit_val = 1
      Case 2, 3
        unit_name = My.Resources.MyResources.ReString_AbsolutelyIntensity_u
        ' unit_val multiplies each absolute intensity in the plotting loop, so the plotted numbers
        ' match the unit name. For example, 4E-7 under YAxis 2 is drawn as 0.4 against a maximum
        ' of 1.
        unit_val = 1000000
      Case 4, 5, 6, 7, 8, 9, 10
        unit_name = My.Resources.MyResources.ReString_AbsolutelyIntensity_m
        unit_val = 1000
      Case 11, 12, 13, 14, 15, 16, 17
        unit_name = My.Resources.MyResources.ReString_AbsolutelyIntensity
        unit_val = 1
    End Select

    'Y軸の設定
    If (0 = MonitorValue.YAxis) Then        '相対値エネルギーなら・・・
      ' Only YAxis 0 plots RelativeIntensity, unscaled. Every other value plots Spectrum_1nmStep
      ' multiplied by unit_val.
      Chart_SpectralDistribution.ChartAreas(0).AxisY.Title = My.Resources.MyResources.ReString_ReletiveIntensity

      '相対値グラフの表示
      For i = 0 To MonitorValue.RelativeIntensity.ValueCount - 1
        wlx = MonitorValue.RelativeIntensity.Value(i).Wavelength
        ' CInt rounds to the nearest integer, with halves going to the even number. Whole
        ' wavelengths then compare exactly against the band limits.
        wlx = CInt(wlx)     '少数点以下の誤差を無くす為に、int値に丸め
        '基本色の表示
        If (wlx <= SPECTRAL_AREA1_MAX) Then                                                           '
          ' The first band has no lower limit and the last (below) has no upper limit, so
          ' wavelengths outside the named ranges still land in an end series. Limits are
          ' inclusive, so a wavelength equal to one band's maximum and the next band's minimum is
          ' added to both series.
          SpectralGraphValue(0).Points.AddXY(wlx, MonitorValue.RelativeIntensity.Value(i).Intensity)  ' > 380-450nm 範囲 
        End If                                                                                        '
        '基本色の補完色の表示
        If ((wlx >= SPECTRAL_AREA2_MIN) And (wlx <= SPECTRAL_AREA2_MAX)) Then                         '
          SpectralGraphValue(1).Points.AddXY(wlx, MonitorValue.RelativeIntensity.Value(i).Intensity)  ' > 450-480nm 範囲 
        End If                                                                                        '
        If ((wlx >= SPECTRAL_AREA3_MIN) And (wlx <= SPECTRAL_AREA3_MAX)) Then                         '
          SpectralGraphValue(2).Points.AddXY(wlx, MonitorValue.RelativeIntensity.Value(i).Intensity)  ' > 480-535nm 範囲 
        End If                                                                                        '
        If ((wlx >= SPECTRAL_AREA4_MIN) And (wlx <= SPECTRAL_AREA4_MAX)) Then                         '
          SpectralGraphValue(3).Points.AddXY(wlx, MonitorValue.RelativeIntensity.Value(i).Intensity)  ' > 535-580nm 範囲 
        End If                                                                                        '
        If ((wlx >= SPECTRAL_AREA5_MIN) And (wlx <= SPECTRAL_AREA5_MAX)) Then                         '
          SpectralGraphValue(4).Points.AddXY(wlx, MonitorValue.RelativeIntensity.Value(i).Intensity)  ' > 580-600nm 範囲 
        End If                                                                                        '
        If ((wlx >= SPECTRAL_AREA6_MIN)) Then                                                         '
          SpectralGraphValue(5).Points.AddXY(wlx, MonitorValue.RelativeIntensity.Value(i).Intensity)  ' > 600-780nm 範囲 
        End If                                                                                        '
      Next i
    Else
            '相対値以外のエネルギー（１ｎｍ分解能のグラフ）
      Chart_SpectralDistribution.ChartAreas(0).AxisY.Title = unit_name           'Y軸封度名の表示

      '絶対値グラフの表示
      For i = 0 To MonitorValue.Spectrum_1nmStep.ValueCount - 1
        ' Same banding as the relative loop. Only the data source and the unit_val scaling differ.
        wlx = MonitorValue.Spectrum_1nmStep.Value(i).Wavelength
        wlx = CInt(wlx)     '少数点以下の誤差を無くす為に、int値に丸め
        '基本色の表示
        If (wlx <= SPECTRAL_AREA1_MAX) Then                                                           '
          SpectralGraphValue(0).Points.AddXY(wlx, MonitorValue.Spectrum_1nmStep.Value(i).Intensity * unit_val)  ' > 380-450nm 範囲 
        End If                                                                                        '
        '基本色の補完色の表示
        If ((wlx >= SPECTRAL_AREA2_MIN) And (wlx <= SPECTRAL_AREA2_MAX)) Then                         '
          SpectralGraphValue(1).Points.AddXY(wlx, MonitorValue.Spectrum_1nmStep.Value(i).Intensity * unit_val)  ' > 450-480nm 範囲 
        End If                                                                                        '
        If ((wlx >= SPECTRAL_AREA3_MIN) And (wlx <= SPECTRAL_AREA3_MAX)) Then                         '
          SpectralGraphValue(2).Points.AddXY(wlx, MonitorValue.Spectrum_1nmStep.Value(i).Intensity * unit_val)  ' > 480-535nm 範囲 
        End If                                                                                        '
        If ((wlx >= SPECTRAL_AREA4_MIN) And (wlx <= SPECTRAL_AREA4_MAX)) Then                         '
          SpectralGraphValue(3).Points.AddXY(wlx, MonitorValue.Spectrum_1nmStep.Value(i).Intensity * unit_val)  ' > 535-580nm 範囲 
        End If                                                                                        '
        If ((wlx >= SPECTRAL_AREA5_MIN) And (wlx <= SPECTRAL_AREA5_MAX)) Then                         '
          SpectralGraphValue(4).Points.AddXY(wlx, MonitorValue.Spectrum_1nmStep.Value(i).Intensity * unit_val)  ' > 580-600nm 範囲 
        End If                                                                                        '
        If ((wlx >= SPECTRAL_AREA6_MIN)) Then                                                         '
          SpectralGraphValue(5).Points.AddXY(wlx, MonitorValue.Spectrum_1nmStep.Value(i).Intensity * unit_val)  ' > 600-780nm 範囲 
        End If                                                                                        '
      Next i
    End If


    'スペクトルの単位設定
    Chart_SpectralDistribution.ChartAreas(0).AxisX.Title = My.Resources.MyResources.ReString_WaveLength

    ' The axis always starts at 0, whatever scale YAxis selects.
    Chart_SpectralDistribution.ChartAreas(0).AxisY.Minimum = 0     ' 値は0固定	2014/03/28 Y範囲が変わるも　

    ' Choose is 1-based, hence YAxis + 1; its 18 values map YAxis 0 to 17 in order. For example,
    ' YAxis 13 picks the 14th value, 0.5, matching the <= 0.5 threshold that selected it. YAxis 3
    ' picks 10, in micro units, matching a peak of at most 1E-5.
    Chart_SpectralDistribution.ChartAreas(0).AxisY.Maximum = _
     CDbl(Choose(MonitorValue.YAxis + 1, _
            1, 1, 1, 10, 0.1, 1, 2, 5, 10, 20, 50, _
            0.1, 0.2, 0.5, 1, 5, 10, _
            100))

    ' Decimals follow the axis maximum. Scales of 0.1 or 0.2 (4, 11, 12) get two decimals, scales
    ' of 0.5 to 2 and the relative scale get one, and larger scales get none.
    Select Case (MonitorValue.YAxis)
      Case 4, 11, 12
        Chart_SpectralDistribution.ChartAreas(0).AxisY.LabelStyle.Format = "#0.00"
      Case 0, 1, 2, 5, 6, 13, 14
        Chart_SpectralDistribution.ChartAreas(0).AxisY.LabelStyle.Format = "#0.0"
      Case Else
        Chart_SpectralDistribution.ChartAreas(0).AxisY.LabelStyle.Format = "#0"
    End Select

  End Sub

End Class
