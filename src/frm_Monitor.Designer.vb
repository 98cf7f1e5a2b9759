Partial Class frm_Monitor
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Monitor))
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title1 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataPoint1 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(1.0R, "0,0,0")
        Dim DataPoint2 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(2.0R, "0,0,0")
        Dim DataPoint3 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(3.0R, "0,0,0")
        Dim DataPoint4 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(4.0R, "0,0,0")
        Dim DataPoint5 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(5.0R, "0,0,0")
        Dim DataPoint6 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(6.0R, "0,0,0")
        Dim DataPoint7 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(7.0R, "0,0,0")
        Dim DataPoint8 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(8.0R, "0,0,0")
        Dim DataPoint9 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(9.0R, "0,0,0")
        Dim DataPoint10 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(10.0R, "0,0,0")
        Dim DataPoint11 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(11.0R, "0,0,0")
        Dim DataPoint12 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(12.0R, "0,0,0")
        Dim DataPoint13 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(13.0R, "0,0,0")
        Dim DataPoint14 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(14.0R, "0,0,0")
        Dim DataPoint15 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(15.0R, "0,0,0")
        Dim DataPoint16 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(16.0R, "0,0,0")
        Dim Title2 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataPoint17 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R)
        Dim DataPoint18 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(10.0R, 10.0R)
        Dim Title3 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea4 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataPoint19 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R)
        Dim Title4 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim Title5 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea5 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataPoint20 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, 0.0R)
        Dim Title6 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim Title7 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.Tab_SpectralDistribution = New System.Windows.Forms.TabPage()
        Me.Chart_SpectralDistribution = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Status_SD = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel_SD_MeasMode = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusLabel_SD_DegialFile = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusLabel_SD_TCP = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusLabel_SD_PeakWL = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Tab_ColourRendering = New System.Windows.Forms.TabPage()
        Me.Chart_ColourRendering = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Status_CR = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel_CR_MeasMode = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusLabel_CR_DegitalFilm = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusLabel_CR_Tcp = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Tab_WhiteBalance = New System.Windows.Forms.TabPage()
        Me.Chart_WhiteBalance = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Status_WB2 = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel_WB_MeasMode = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusLabel_WB_DegitalFilm = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Status_WB1 = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel_WB_Tcp = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusLabel_WB_TergetTcp = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusLabel_WB_LB = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusLabel_WB_CC = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Tab_xyColorDiagram = New System.Windows.Forms.TabPage()
        Me.TableLayout_CIE1931 = New System.Windows.Forms.TableLayoutPanel()
        Me.Chart_CIE1931 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Status_1931_2 = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel_1931_MeasMode = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusLabel_1931_Tcp = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Status_1931 = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel_1931_x = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusLabel_1931_y = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Tab_uvdColorDiagram = New System.Windows.Forms.TabPage()
        Me.TableLayout_CIE1976 = New System.Windows.Forms.TableLayoutPanel()
        Me.Chart_CIE1976 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Status_1976_2 = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel_1976_MeasMode = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusLabel_1976_Tcp = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Status_1976 = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel_1976_u = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusLabel_1976_v = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Tab_Text_C700 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel_C700 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label_C700_CRI = New System.Windows.Forms.Label()
        Me.Label_LIGHTLBFilter = New System.Windows.Forms.Label()
        Me.Label_LIGHTCCFilter = New System.Windows.Forms.Label()
        Me.Label_TargetTcp = New System.Windows.Forms.Label()
        Me.Label_C700Title = New System.Windows.Forms.Label()
        Me.Label_C700R12 = New System.Windows.Forms.Label()
        Me.Label_C700R11 = New System.Windows.Forms.Label()
        Me.Label_C700R14 = New System.Windows.Forms.Label()
        Me.Label_C700R13 = New System.Windows.Forms.Label()
        Me.Label_C700R15 = New System.Windows.Forms.Label()
        Me.Label_C700R7 = New System.Windows.Forms.Label()
        Me.Label_C700R6 = New System.Windows.Forms.Label()
        Me.Label_C700R9 = New System.Windows.Forms.Label()
        Me.Label_C700R8 = New System.Windows.Forms.Label()
        Me.Label_C700R10 = New System.Windows.Forms.Label()
        Me.Label_C700R2 = New System.Windows.Forms.Label()
        Me.Label_C700R1 = New System.Windows.Forms.Label()
        Me.Label_C700R3 = New System.Windows.Forms.Label()
        Me.Label_C700R4 = New System.Windows.Forms.Label()
        Me.Label_C700R5 = New System.Windows.Forms.Label()
        Me.Label_C700Tcp = New System.Windows.Forms.Label()
        Me.Label_C700Fc = New System.Windows.Forms.Label()
        Me.Label_C700Ra = New System.Windows.Forms.Label()
        Me.Label_CAMETALBFilter = New System.Windows.Forms.Label()
        Me.Label_C700LB = New System.Windows.Forms.Label()
        Me.Label_CAMERACCFilter = New System.Windows.Forms.Label()
        Me.Label_C700CC = New System.Windows.Forms.Label()
        Me.Label_C700Lx = New System.Windows.Forms.Label()
        Me.Label_C700Duv = New System.Windows.Forms.Label()
        Me.Status_C700Text = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel_C700Text_MeasMode = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusLabel_C700Text_DegitalFilm = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Tab_Text_C7000 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel_C7000 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label_C7000PPFD = New System.Windows.Forms.Label()
        Me.Label_C7000sz = New System.Windows.Forms.Label()
        Me.Label_C7000Fc = New System.Windows.Forms.Label()
        Me.Label_C7000Title = New System.Windows.Forms.Label()
        Me.Label_C7000Peak = New System.Windows.Forms.Label()
        Me.Label_C7000Angle = New System.Windows.Forms.Label()
        Me.Label_C7000R13 = New System.Windows.Forms.Label()
        Me.Label_C7000R12 = New System.Windows.Forms.Label()
        Me.Label_C7000R14 = New System.Windows.Forms.Label()
        Me.Label_C7000R15 = New System.Windows.Forms.Label()
        Me.Label_C7000R8 = New System.Windows.Forms.Label()
        Me.Label_C7000R7 = New System.Windows.Forms.Label()
        Me.Label_C7000R9 = New System.Windows.Forms.Label()
        Me.Label_C7000R11 = New System.Windows.Forms.Label()
        Me.Label_C7000R10 = New System.Windows.Forms.Label()
        Me.Label_C7000R5 = New System.Windows.Forms.Label()
        Me.Label_C7000R6 = New System.Windows.Forms.Label()
        Me.Label_C7000R4 = New System.Windows.Forms.Label()
        Me.Label_C7000R1 = New System.Windows.Forms.Label()
        Me.Label_C7000R3 = New System.Windows.Forms.Label()
        Me.Label_C7000R2 = New System.Windows.Forms.Label()
        Me.Label_C7000pe = New System.Windows.Forms.Label()
        Me.Label_C7000rd = New System.Windows.Forms.Label()
        Me.Label_C7000vd = New System.Windows.Forms.Label()
        Me.Label_C7000ud = New System.Windows.Forms.Label()
        Me.Label_C7000sy = New System.Windows.Forms.Label()
        Me.Label_C7000sx = New System.Windows.Forms.Label()
        Me.Label_C7000Z = New System.Windows.Forms.Label()
        Me.Label_C7000Y = New System.Windows.Forms.Label()
        Me.Label_C7000X = New System.Windows.Forms.Label()
        Me.Label_C7000Ra = New System.Windows.Forms.Label()
        Me.Label_C7000Lx = New System.Windows.Forms.Label()
        Me.Label_C7000Duv = New System.Windows.Forms.Label()
        Me.Label_C7000Tcp = New System.Windows.Forms.Label()
        Me.Label_C7000_TristimulusVal = New System.Windows.Forms.Label()
        Me.Label_C7000_CIE1931 = New System.Windows.Forms.Label()
        Me.Label_C7000_CIE1976 = New System.Windows.Forms.Label()
        Me.Label_C7000_CRI = New System.Windows.Forms.Label()
        Me.Status_C7000Text = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel_C7000Text_MeasMode = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.Menu_File = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_SaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Separator = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_ClipboardCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1.SuspendLayout()
        Me.Tab_SpectralDistribution.SuspendLayout()
        CType(Me.Chart_SpectralDistribution, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Status_SD.SuspendLayout()
        Me.Tab_ColourRendering.SuspendLayout()
        CType(Me.Chart_ColourRendering, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Status_CR.SuspendLayout()
        Me.Tab_WhiteBalance.SuspendLayout()
        CType(Me.Chart_WhiteBalance, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Status_WB2.SuspendLayout()
        Me.Status_WB1.SuspendLayout()
        Me.Tab_xyColorDiagram.SuspendLayout()
        Me.TableLayout_CIE1931.SuspendLayout()
        CType(Me.Chart_CIE1931, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Status_1931_2.SuspendLayout()
        Me.Status_1931.SuspendLayout()
        Me.Tab_uvdColorDiagram.SuspendLayout()
        Me.TableLayout_CIE1976.SuspendLayout()
        CType(Me.Chart_CIE1976, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Status_1976_2.SuspendLayout()
        Me.Status_1976.SuspendLayout()
        Me.Tab_Text_C700.SuspendLayout()
        Me.TableLayoutPanel_C700.SuspendLayout()
        Me.Status_C700Text.SuspendLayout()
        Me.Tab_Text_C7000.SuspendLayout()
        Me.TableLayoutPanel_C7000.SuspendLayout()
        Me.Status_C7000Text.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.Tab_SpectralDistribution)
        Me.TabControl1.Controls.Add(Me.Tab_ColourRendering)
        Me.TabControl1.Controls.Add(Me.Tab_WhiteBalance)
        Me.TabControl1.Controls.Add(Me.Tab_xyColorDiagram)
        Me.TabControl1.Controls.Add(Me.Tab_uvdColorDiagram)
        Me.TabControl1.Controls.Add(Me.Tab_Text_C700)
        Me.TabControl1.Controls.Add(Me.Tab_Text_C7000)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'Tab_SpectralDistribution
        '
        Me.Tab_SpectralDistribution.BackColor = System.Drawing.Color.White
        Me.Tab_SpectralDistribution.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Tab_SpectralDistribution.Controls.Add(Me.Chart_SpectralDistribution)
        Me.Tab_SpectralDistribution.Controls.Add(Me.Status_SD)
        resources.ApplyResources(Me.Tab_SpectralDistribution, "Tab_SpectralDistribution")
        Me.Tab_SpectralDistribution.Name = "Tab_SpectralDistribution"
        '
        'Chart_SpectralDistribution
        '
        Me.Chart_SpectralDistribution.BorderlineColor = System.Drawing.Color.Transparent
        ChartArea1.AxisX.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
        ChartArea1.AxisX.IsLabelAutoFit = False
        ChartArea1.AxisX.LabelStyle.Interval = 40.0R
        ChartArea1.AxisX.MajorGrid.Interval = 20.0R
        ChartArea1.AxisX.MajorGrid.LineColor = System.Drawing.Color.DarkGray
        ChartArea1.AxisX.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea1.AxisX.MajorTickMark.Interval = 40.0R
        ChartArea1.AxisX.Maximum = 780.0R
        ChartArea1.AxisX.Minimum = 380.0R
        ChartArea1.AxisX.MinorGrid.LineColor = System.Drawing.Color.DarkGray
        ChartArea1.AxisX.MinorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea1.AxisX.Title = "Wave Length (nm)"
        ChartArea1.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisX2.MinorTickMark.LineColor = System.Drawing.Color.White
        ChartArea1.AxisY.MajorGrid.LineColor = System.Drawing.Color.DarkGray
        ChartArea1.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea1.AxisY.Maximum = 100.0R
        ChartArea1.AxisY.Minimum = 0.0R
        ChartArea1.AxisY.Title = "Relative Intensity (W/m²)"
        ChartArea1.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.BackImageWrapMode = System.Windows.Forms.DataVisualization.Charting.ChartImageWrapMode.Scaled
        ChartArea1.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea1.Name = "ChartArea1"
        ChartArea1.Position.Auto = False
        ChartArea1.Position.Height = 97.0!
        ChartArea1.Position.Width = 99.0!
        ChartArea1.Position.Y = 3.0!
        Me.Chart_SpectralDistribution.ChartAreas.Add(ChartArea1)
        resources.ApplyResources(Me.Chart_SpectralDistribution, "Chart_SpectralDistribution")
        Me.Chart_SpectralDistribution.Name = "Chart_SpectralDistribution"
        Series1.ChartArea = "ChartArea1"
        Series1.Name = "Series1"
        Me.Chart_SpectralDistribution.Series.Add(Series1)
        Title1.Alignment = System.Drawing.ContentAlignment.TopCenter
        Title1.DockingOffset = -3
        Title1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title1.Name = "Title_Graph"
        Title1.Text = "*****"
        Me.Chart_SpectralDistribution.Titles.Add(Title1)
        '
        'Status_SD
        '
        Me.Status_SD.BackColor = System.Drawing.SystemColors.Control
        Me.Status_SD.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel_SD_MeasMode, Me.StatusLabel_SD_DegialFile, Me.StatusLabel_SD_TCP, Me.StatusLabel_SD_PeakWL})
        resources.ApplyResources(Me.Status_SD, "Status_SD")
        Me.Status_SD.Name = "Status_SD"
        Me.Status_SD.SizingGrip = False
        '
        'StatusLabel_SD_MeasMode
        '
        Me.StatusLabel_SD_MeasMode.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.StatusLabel_SD_MeasMode.Name = "StatusLabel_SD_MeasMode"
        resources.ApplyResources(Me.StatusLabel_SD_MeasMode, "StatusLabel_SD_MeasMode")
        Me.StatusLabel_SD_MeasMode.Spring = True
        '
        'StatusLabel_SD_DegialFile
        '
        Me.StatusLabel_SD_DegialFile.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.StatusLabel_SD_DegialFile.Name = "StatusLabel_SD_DegialFile"
        resources.ApplyResources(Me.StatusLabel_SD_DegialFile, "StatusLabel_SD_DegialFile")
        Me.StatusLabel_SD_DegialFile.Spring = True
        '
        'StatusLabel_SD_TCP
        '
        Me.StatusLabel_SD_TCP.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.StatusLabel_SD_TCP.Name = "StatusLabel_SD_TCP"
        resources.ApplyResources(Me.StatusLabel_SD_TCP, "StatusLabel_SD_TCP")
        Me.StatusLabel_SD_TCP.Spring = True
        '
        'StatusLabel_SD_PeakWL
        '
        Me.StatusLabel_SD_PeakWL.BackColor = System.Drawing.SystemColors.Control
        Me.StatusLabel_SD_PeakWL.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.StatusLabel_SD_PeakWL.Name = "StatusLabel_SD_PeakWL"
        resources.ApplyResources(Me.StatusLabel_SD_PeakWL, "StatusLabel_SD_PeakWL")
        Me.StatusLabel_SD_PeakWL.Spring = True
        '
        'Tab_ColourRendering
        '
        Me.Tab_ColourRendering.BackColor = System.Drawing.Color.White
        Me.Tab_ColourRendering.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Tab_ColourRendering.Controls.Add(Me.Chart_ColourRendering)
        Me.Tab_ColourRendering.Controls.Add(Me.Status_CR)
        resources.ApplyResources(Me.Tab_ColourRendering, "Tab_ColourRendering")
        Me.Tab_ColourRendering.Name = "Tab_ColourRendering"
        '
        'Chart_ColourRendering
        '
        Me.Chart_ColourRendering.BorderlineColor = System.Drawing.Color.Transparent
        ChartArea2.AxisX.LabelAutoFitMaxFontSize = 12
        ChartArea2.AxisX.MajorGrid.Enabled = False
        ChartArea2.AxisX.MajorTickMark.Enabled = False
        ChartArea2.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisX.TitleForeColor = System.Drawing.Color.White
        ChartArea2.AxisY.LabelAutoFitMaxFontSize = 12
        ChartArea2.AxisY.MajorGrid.LineColor = System.Drawing.Color.Gray
        ChartArea2.AxisY.MajorTickMark.Enabled = False
        ChartArea2.AxisY.Maximum = 100.0R
        ChartArea2.AxisY.Minimum = 0.0R
        ChartArea2.AxisY.MinorGrid.Enabled = True
        ChartArea2.AxisY.MinorGrid.Interval = 10.0R
        ChartArea2.AxisY.MinorGrid.LineColor = System.Drawing.Color.Gray
        ChartArea2.AxisY.MinorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea2.BackColor = System.Drawing.Color.White
        ChartArea2.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea2.Name = "ChartArea1"
        ChartArea2.Position.Auto = False
        ChartArea2.Position.Height = 97.0!
        ChartArea2.Position.Width = 97.0!
        ChartArea2.Position.X = 2.0!
        ChartArea2.Position.Y = 3.0!
        Me.Chart_ColourRendering.ChartAreas.Add(ChartArea2)
        resources.ApplyResources(Me.Chart_ColourRendering, "Chart_ColourRendering")
        Me.Chart_ColourRendering.Name = "Chart_ColourRendering"
        Me.Chart_ColourRendering.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.None
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Bar
        Series2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series2.Legend = "Legend1"
        Series2.Name = "Series1"
        DataPoint1.AxisLabel = "R15"
        DataPoint1.BorderColor = System.Drawing.Color.Black
        DataPoint1.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(153, Byte), Integer))
        DataPoint1.IsVisibleInLegend = True
        DataPoint1.LabelForeColor = System.Drawing.Color.Black
        DataPoint1.LegendText = "R15"
        DataPoint1.MarkerSize = 10
        DataPoint2.AxisLabel = "R14"
        DataPoint2.BorderColor = System.Drawing.Color.Black
        DataPoint2.BorderWidth = 1
        DataPoint2.Color = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(34, Byte), Integer))
        DataPoint2.LabelForeColor = System.Drawing.Color.Black
        DataPoint2.LegendText = "R14"
        DataPoint3.AxisLabel = "R13"
        DataPoint3.BorderColor = System.Drawing.Color.Black
        DataPoint3.BorderWidth = 1
        DataPoint3.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(253, Byte), Integer))
        DataPoint3.LabelForeColor = System.Drawing.Color.Black
        DataPoint3.LegendText = "R13"
        DataPoint4.AxisLabel = "R12"
        DataPoint4.BorderColor = System.Drawing.Color.Black
        DataPoint4.BorderWidth = 1
        DataPoint4.Color = System.Drawing.Color.Navy
        DataPoint4.LabelForeColor = System.Drawing.Color.Black
        DataPoint4.LegendText = "R12"
        DataPoint5.AxisLabel = "R11"
        DataPoint5.BorderColor = System.Drawing.Color.Black
        DataPoint5.BorderWidth = 1
        DataPoint5.Color = System.Drawing.Color.Green
        DataPoint5.LabelForeColor = System.Drawing.Color.Black
        DataPoint5.LegendText = "R11"
        DataPoint6.AxisLabel = "R10"
        DataPoint6.BorderColor = System.Drawing.Color.Black
        DataPoint6.BorderWidth = 1
        DataPoint6.Color = System.Drawing.Color.Yellow
        DataPoint6.LabelForeColor = System.Drawing.Color.Black
        DataPoint6.LegendText = "R10"
        DataPoint7.AxisLabel = "R9"
        DataPoint7.BorderColor = System.Drawing.Color.Black
        DataPoint7.BorderWidth = 1
        DataPoint7.Color = System.Drawing.Color.Red
        DataPoint7.LabelBorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        DataPoint7.LabelForeColor = System.Drawing.Color.Black
        DataPoint7.LegendText = "R9"
        DataPoint8.AxisLabel = "R8"
        DataPoint8.BorderColor = System.Drawing.Color.Black
        DataPoint8.BorderWidth = 1
        DataPoint8.Color = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(255, Byte), Integer))
        DataPoint8.LabelForeColor = System.Drawing.Color.Black
        DataPoint8.LegendText = "R8"
        DataPoint9.AxisLabel = "R7"
        DataPoint9.BorderColor = System.Drawing.Color.Black
        DataPoint9.BorderWidth = 1
        DataPoint9.Color = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(255, Byte), Integer))
        DataPoint9.LabelForeColor = System.Drawing.Color.Black
        DataPoint9.LegendText = "R7"
        DataPoint10.AxisLabel = "R6"
        DataPoint10.BorderColor = System.Drawing.Color.Black
        DataPoint10.BorderWidth = 1
        DataPoint10.Color = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(188, Byte), Integer))
        DataPoint10.LabelForeColor = System.Drawing.Color.Black
        DataPoint10.LegendText = "R6"
        DataPoint11.AxisLabel = "R5"
        DataPoint11.BorderColor = System.Drawing.Color.Black
        DataPoint11.BorderWidth = 1
        DataPoint11.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(204, Byte), Integer))
        DataPoint11.LabelForeColor = System.Drawing.Color.Black
        DataPoint11.LegendText = "R5"
        DataPoint12.AxisLabel = "R4"
        DataPoint12.BorderColor = System.Drawing.Color.Black
        DataPoint12.BorderWidth = 1
        DataPoint12.Color = System.Drawing.Color.Teal
        DataPoint12.LabelForeColor = System.Drawing.Color.Black
        DataPoint12.LegendText = "R4"
        DataPoint13.AxisLabel = "R3"
        DataPoint13.BorderColor = System.Drawing.Color.Black
        DataPoint13.BorderWidth = 1
        DataPoint13.Color = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(183, Byte), Integer), CType(CType(52, Byte), Integer))
        DataPoint13.LabelForeColor = System.Drawing.Color.Black
        DataPoint13.LegendText = "R3"
        DataPoint14.AxisLabel = "R2"
        DataPoint14.BorderColor = System.Drawing.Color.Black
        DataPoint14.BorderWidth = 1
        DataPoint14.Color = System.Drawing.Color.FromArgb(CType(CType(202, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(80, Byte), Integer))
        DataPoint14.LabelForeColor = System.Drawing.Color.Black
        DataPoint14.LegendText = "R2"
        DataPoint15.AxisLabel = "R1"
        DataPoint15.BorderColor = System.Drawing.Color.Black
        DataPoint15.BorderWidth = 1
        DataPoint15.Color = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(150, Byte), Integer))
        DataPoint15.IsValueShownAsLabel = False
        DataPoint15.LabelForeColor = System.Drawing.Color.Black
        DataPoint15.LegendText = "R1"
        DataPoint16.AxisLabel = "Ra"
        DataPoint16.BorderColor = System.Drawing.Color.Black
        DataPoint16.BorderWidth = 1
        DataPoint16.Color = System.Drawing.Color.White
        DataPoint16.LabelForeColor = System.Drawing.Color.Black
        DataPoint16.LegendText = "Ra"
        Series2.Points.Add(DataPoint1)
        Series2.Points.Add(DataPoint2)
        Series2.Points.Add(DataPoint3)
        Series2.Points.Add(DataPoint4)
        Series2.Points.Add(DataPoint5)
        Series2.Points.Add(DataPoint6)
        Series2.Points.Add(DataPoint7)
        Series2.Points.Add(DataPoint8)
        Series2.Points.Add(DataPoint9)
        Series2.Points.Add(DataPoint10)
        Series2.Points.Add(DataPoint11)
        Series2.Points.Add(DataPoint12)
        Series2.Points.Add(DataPoint13)
        Series2.Points.Add(DataPoint14)
        Series2.Points.Add(DataPoint15)
        Series2.Points.Add(DataPoint16)
        Series2.YValuesPerPoint = 3
        Me.Chart_ColourRendering.Series.Add(Series2)
        Title2.Alignment = System.Drawing.ContentAlignment.TopCenter
        Title2.DockingOffset = -3
        Title2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!)
        Title2.Name = "Title_Graph"
        Title2.Text = "*****"
        Me.Chart_ColourRendering.Titles.Add(Title2)
        '
        'Status_CR
        '
        Me.Status_CR.BackColor = System.Drawing.SystemColors.Control
        Me.Status_CR.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel_CR_MeasMode, Me.StatusLabel_CR_DegitalFilm, Me.StatusLabel_CR_Tcp})
        resources.ApplyResources(Me.Status_CR, "Status_CR")
        Me.Status_CR.Name = "Status_CR"
        Me.Status_CR.SizingGrip = False
        '
        'StatusLabel_CR_MeasMode
        '
        Me.StatusLabel_CR_MeasMode.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.StatusLabel_CR_MeasMode.Name = "StatusLabel_CR_MeasMode"
        resources.ApplyResources(Me.StatusLabel_CR_MeasMode, "StatusLabel_CR_MeasMode")
        Me.StatusLabel_CR_MeasMode.Spring = True
        '
        'StatusLabel_CR_DegitalFilm
        '
        Me.StatusLabel_CR_DegitalFilm.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.StatusLabel_CR_DegitalFilm.Name = "StatusLabel_CR_DegitalFilm"
        resources.ApplyResources(Me.StatusLabel_CR_DegitalFilm, "StatusLabel_CR_DegitalFilm")
        Me.StatusLabel_CR_DegitalFilm.Spring = True
        '
        'StatusLabel_CR_Tcp
        '
        Me.StatusLabel_CR_Tcp.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.StatusLabel_CR_Tcp.Name = "StatusLabel_CR_Tcp"
        resources.ApplyResources(Me.StatusLabel_CR_Tcp, "StatusLabel_CR_Tcp")
        Me.StatusLabel_CR_Tcp.Spring = True
        '
        'Tab_WhiteBalance
        '
        Me.Tab_WhiteBalance.BackColor = System.Drawing.Color.White
        Me.Tab_WhiteBalance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Tab_WhiteBalance.Controls.Add(Me.Chart_WhiteBalance)
        Me.Tab_WhiteBalance.Controls.Add(Me.Status_WB2)
        Me.Tab_WhiteBalance.Controls.Add(Me.Status_WB1)
        resources.ApplyResources(Me.Tab_WhiteBalance, "Tab_WhiteBalance")
        Me.Tab_WhiteBalance.Name = "Tab_WhiteBalance"
        '
        'Chart_WhiteBalance
        '
        Me.Chart_WhiteBalance.BackColor = System.Drawing.Color.Transparent
        Me.Chart_WhiteBalance.BackImageAlignment = System.Windows.Forms.DataVisualization.Charting.ChartImageAlignmentStyle.Center
        Me.Chart_WhiteBalance.BackImageWrapMode = System.Windows.Forms.DataVisualization.Charting.ChartImageWrapMode.Scaled
        Me.Chart_WhiteBalance.BorderlineColor = System.Drawing.Color.Transparent
        ChartArea3.AxisX.Interval = 100.0R
        ChartArea3.AxisX.MajorGrid.Enabled = False
        ChartArea3.AxisX.MajorTickMark.LineColor = System.Drawing.Color.DarkGray
        ChartArea3.AxisX.MajorTickMark.TickMarkStyle = System.Windows.Forms.DataVisualization.Charting.TickMarkStyle.None
        ChartArea3.AxisX.Maximum = 100.0R
        ChartArea3.AxisX.Minimum = -100.0R
        ChartArea3.AxisX.MinorGrid.Enabled = True
        ChartArea3.AxisX.MinorGrid.Interval = 100.0R
        ChartArea3.AxisX.MinorGrid.LineColor = System.Drawing.Color.DarkGray
        ChartArea3.AxisX.MinorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea3.AxisX.MinorTickMark.TickMarkStyle = System.Windows.Forms.DataVisualization.Charting.TickMarkStyle.None
        ChartArea3.AxisX.Title = "M"
        ChartArea3.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea3.AxisX2.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
        ChartArea3.AxisX2.Interval = 7.0R
        ChartArea3.AxisX2.LabelStyle.Enabled = False
        ChartArea3.AxisX2.MajorTickMark.TickMarkStyle = System.Windows.Forms.DataVisualization.Charting.TickMarkStyle.None
        ChartArea3.AxisX2.Maximum = 7.0R
        ChartArea3.AxisX2.Minimum = -7.0R
        ChartArea3.AxisX2.MinorGrid.Interval = 1.0R
        ChartArea3.AxisX2.MinorTickMark.TickMarkStyle = System.Windows.Forms.DataVisualization.Charting.TickMarkStyle.None
        ChartArea3.AxisX2.Title = "G"
        ChartArea3.AxisX2.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea3.AxisY.Interval = 7.0R
        ChartArea3.AxisY.IsMarginVisible = False
        ChartArea3.AxisY.MajorGrid.Enabled = False
        ChartArea3.AxisY.MajorTickMark.Enabled = False
        ChartArea3.AxisY.MajorTickMark.LineColor = System.Drawing.Color.Empty
        ChartArea3.AxisY.MajorTickMark.TickMarkStyle = System.Windows.Forms.DataVisualization.Charting.TickMarkStyle.None
        ChartArea3.AxisY.Maximum = 7.0R
        ChartArea3.AxisY.Minimum = -7.0R
        ChartArea3.AxisY.MinorGrid.Enabled = True
        ChartArea3.AxisY.MinorGrid.Interval = 1.0R
        ChartArea3.AxisY.MinorGrid.LineColor = System.Drawing.Color.DarkGray
        ChartArea3.AxisY.MinorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea3.AxisY.ScaleBreakStyle.Spacing = 1.0R
        ChartArea3.AxisY.TextOrientation = System.Windows.Forms.DataVisualization.Charting.TextOrientation.Rotated270
        ChartArea3.AxisY.Title = "B [MK⁻¹]"
        ChartArea3.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea3.AxisY2.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
        ChartArea3.AxisY2.Interval = 7.0R
        ChartArea3.AxisY2.LabelStyle.Enabled = False
        ChartArea3.AxisY2.MajorTickMark.TickMarkStyle = System.Windows.Forms.DataVisualization.Charting.TickMarkStyle.None
        ChartArea3.AxisY2.Maximum = 7.0R
        ChartArea3.AxisY2.Minimum = -7.0R
        ChartArea3.AxisY2.MinorGrid.Interval = 1.0R
        ChartArea3.AxisY2.MinorTickMark.TickMarkStyle = System.Windows.Forms.DataVisualization.Charting.TickMarkStyle.None
        ChartArea3.AxisY2.TextOrientation = System.Windows.Forms.DataVisualization.Charting.TextOrientation.Rotated90
        ChartArea3.AxisY2.Title = "A [MK⁻¹]"
        ChartArea3.AxisY2.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea3.BackColor = System.Drawing.Color.White
        ChartArea3.Name = "ChartArea1"
        ChartArea3.Position.Auto = False
        ChartArea3.Position.Height = 95.0!
        ChartArea3.Position.Width = 100.0!
        ChartArea3.Position.Y = 4.0!
        Me.Chart_WhiteBalance.ChartAreas.Add(ChartArea3)
        resources.ApplyResources(Me.Chart_WhiteBalance, "Chart_WhiteBalance")
        Me.Chart_WhiteBalance.Name = "Chart_WhiteBalance"
        Series3.ChartArea = "ChartArea1"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series3.Name = "Series1"
        DataPoint17.IsValueShownAsLabel = False
        DataPoint17.MarkerBorderColor = System.Drawing.Color.Black
        DataPoint17.MarkerColor = System.Drawing.Color.Red
        DataPoint17.MarkerSize = 20
        DataPoint17.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Cross
        DataPoint18.MarkerBorderColor = System.Drawing.Color.Red
        DataPoint18.MarkerColor = System.Drawing.Color.Black
        DataPoint18.MarkerSize = 0
        DataPoint18.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.None
        Series3.Points.Add(DataPoint17)
        Series3.Points.Add(DataPoint18)
        Me.Chart_WhiteBalance.Series.Add(Series3)
        Title3.Alignment = System.Drawing.ContentAlignment.TopCenter
        Title3.DockingOffset = -3
        Title3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!)
        Title3.Name = "Title_Graph"
        Title3.Text = "*****"
        Me.Chart_WhiteBalance.Titles.Add(Title3)
        '
        'Status_WB2
        '
        Me.Status_WB2.BackColor = System.Drawing.SystemColors.Control
        Me.Status_WB2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel_WB_MeasMode, Me.StatusLabel_WB_DegitalFilm})
        resources.ApplyResources(Me.Status_WB2, "Status_WB2")
        Me.Status_WB2.Name = "Status_WB2"
        Me.Status_WB2.SizingGrip = False
        '
        'StatusLabel_WB_MeasMode
        '
        Me.StatusLabel_WB_MeasMode.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.StatusLabel_WB_MeasMode.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.StatusLabel_WB_MeasMode.Name = "StatusLabel_WB_MeasMode"
        resources.ApplyResources(Me.StatusLabel_WB_MeasMode, "StatusLabel_WB_MeasMode")
        Me.StatusLabel_WB_MeasMode.Spring = True
        '
        'StatusLabel_WB_DegitalFilm
        '
        Me.StatusLabel_WB_DegitalFilm.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.StatusLabel_WB_DegitalFilm.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.StatusLabel_WB_DegitalFilm.Name = "StatusLabel_WB_DegitalFilm"
        resources.ApplyResources(Me.StatusLabel_WB_DegitalFilm, "StatusLabel_WB_DegitalFilm")
        Me.StatusLabel_WB_DegitalFilm.Spring = True
        '
        'Status_WB1
        '
        Me.Status_WB1.BackColor = System.Drawing.SystemColors.Control
        Me.Status_WB1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel_WB_Tcp, Me.StatusLabel_WB_TergetTcp, Me.StatusLabel_WB_LB, Me.StatusLabel_WB_CC})
        resources.ApplyResources(Me.Status_WB1, "Status_WB1")
        Me.Status_WB1.Name = "Status_WB1"
        Me.Status_WB1.SizingGrip = False
        '
        'StatusLabel_WB_Tcp
        '
        Me.StatusLabel_WB_Tcp.BackColor = System.Drawing.SystemColors.Control
        Me.StatusLabel_WB_Tcp.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.StatusLabel_WB_Tcp.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.StatusLabel_WB_Tcp.Name = "StatusLabel_WB_Tcp"
        resources.ApplyResources(Me.StatusLabel_WB_Tcp, "StatusLabel_WB_Tcp")
        Me.StatusLabel_WB_Tcp.Spring = True
        '
        'StatusLabel_WB_TergetTcp
        '
        Me.StatusLabel_WB_TergetTcp.BackColor = System.Drawing.SystemColors.Control
        Me.StatusLabel_WB_TergetTcp.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.StatusLabel_WB_TergetTcp.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.StatusLabel_WB_TergetTcp.Name = "StatusLabel_WB_TergetTcp"
        resources.ApplyResources(Me.StatusLabel_WB_TergetTcp, "StatusLabel_WB_TergetTcp")
        Me.StatusLabel_WB_TergetTcp.Spring = True
        '
        'StatusLabel_WB_LB
        '
        Me.StatusLabel_WB_LB.BackColor = System.Drawing.SystemColors.Control
        Me.StatusLabel_WB_LB.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.StatusLabel_WB_LB.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.StatusLabel_WB_LB.Name = "StatusLabel_WB_LB"
        resources.ApplyResources(Me.StatusLabel_WB_LB, "StatusLabel_WB_LB")
        Me.StatusLabel_WB_LB.Spring = True
        '
        'StatusLabel_WB_CC
        '
        Me.StatusLabel_WB_CC.BackColor = System.Drawing.SystemColors.Control
        Me.StatusLabel_WB_CC.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.StatusLabel_WB_CC.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.StatusLabel_WB_CC.Name = "StatusLabel_WB_CC"
        resources.ApplyResources(Me.StatusLabel_WB_CC, "StatusLabel_WB_CC")
        Me.StatusLabel_WB_CC.Spring = True
        '
        'Tab_xyColorDiagram
        '
        Me.Tab_xyColorDiagram.BackColor = System.Drawing.Color.White
        Me.Tab_xyColorDiagram.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Tab_xyColorDiagram.Controls.Add(Me.TableLayout_CIE1931)
        Me.Tab_xyColorDiagram.Controls.Add(Me.Status_1931_2)
        Me.Tab_xyColorDiagram.Controls.Add(Me.Status_1931)
        resources.ApplyResources(Me.Tab_xyColorDiagram, "Tab_xyColorDiagram")
        Me.Tab_xyColorDiagram.Name = "Tab_xyColorDiagram"
        '
        'TableLayout_CIE1931
        '
        resources.ApplyResources(Me.TableLayout_CIE1931, "TableLayout_CIE1931")
        Me.TableLayout_CIE1931.Controls.Add(Me.Chart_CIE1931, 1, 0)
        Me.TableLayout_CIE1931.Name = "TableLayout_CIE1931"
        '
        'Chart_CIE1931
        '
        Me.Chart_CIE1931.BorderlineColor = System.Drawing.Color.Transparent
        ChartArea4.AxisX.Interval = 0.1R
        ChartArea4.AxisX.MajorGrid.LineColor = System.Drawing.Color.DarkGray
        ChartArea4.AxisX.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea4.AxisX.Maximum = 0.75R
        ChartArea4.AxisX.Minimum = 0.0R
        ChartArea4.AxisX.MinorGrid.Enabled = True
        ChartArea4.AxisX.MinorGrid.Interval = 0.05R
        ChartArea4.AxisX.MinorGrid.LineColor = System.Drawing.Color.DarkGray
        ChartArea4.AxisX.MinorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea4.AxisX.Title = "x"
        ChartArea4.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea4.AxisY.Interval = 0.1R
        ChartArea4.AxisY.MajorGrid.Interval = 0.1R
        ChartArea4.AxisY.MajorGrid.LineColor = System.Drawing.Color.DarkGray
        ChartArea4.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea4.AxisY.Maximum = 0.85R
        ChartArea4.AxisY.Minimum = 0.0R
        ChartArea4.AxisY.MinorGrid.Enabled = True
        ChartArea4.AxisY.MinorGrid.Interval = 0.05R
        ChartArea4.AxisY.MinorGrid.LineColor = System.Drawing.Color.DarkGray
        ChartArea4.AxisY.MinorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea4.AxisY.Title = "y"
        ChartArea4.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea4.BackImageWrapMode = System.Windows.Forms.DataVisualization.Charting.ChartImageWrapMode.Scaled
        ChartArea4.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea4.Name = "ChartArea1"
        ChartArea4.Position.Auto = False
        ChartArea4.Position.Height = 95.0!
        ChartArea4.Position.Width = 98.0!
        ChartArea4.Position.Y = 5.0!
        Me.Chart_CIE1931.ChartAreas.Add(ChartArea4)
        resources.ApplyResources(Me.Chart_CIE1931, "Chart_CIE1931")
        Me.Chart_CIE1931.Name = "Chart_CIE1931"
        Series4.ChartArea = "ChartArea1"
        Series4.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series4.Name = "Series1"
        DataPoint19.MarkerBorderColor = System.Drawing.Color.Black
        DataPoint19.MarkerColor = System.Drawing.Color.Red
        DataPoint19.MarkerSize = 20
        DataPoint19.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Cross
        Series4.Points.Add(DataPoint19)
        Me.Chart_CIE1931.Series.Add(Series4)
        Title4.Alignment = System.Drawing.ContentAlignment.TopCenter
        Title4.DockingOffset = -3
        Title4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title4.Name = "Title_Graph"
        Title4.Text = "*****"
        Title5.Alignment = System.Drawing.ContentAlignment.BottomRight
        Title5.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom
        Title5.DockingOffset = 2
        Title5.Name = "Graph_Name"
        Title5.Text = "CIE1931"
        Me.Chart_CIE1931.Titles.Add(Title4)
        Me.Chart_CIE1931.Titles.Add(Title5)
        '
        'Status_1931_2
        '
        Me.Status_1931_2.BackColor = System.Drawing.SystemColors.Control
        Me.Status_1931_2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel_1931_MeasMode, Me.StatusLabel_1931_Tcp})
        resources.ApplyResources(Me.Status_1931_2, "Status_1931_2")
        Me.Status_1931_2.Name = "Status_1931_2"
        Me.Status_1931_2.SizingGrip = False
        '
        'StatusLabel_1931_MeasMode
        '
        Me.StatusLabel_1931_MeasMode.BackColor = System.Drawing.SystemColors.Control
        Me.StatusLabel_1931_MeasMode.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.StatusLabel_1931_MeasMode.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.StatusLabel_1931_MeasMode.Name = "StatusLabel_1931_MeasMode"
        resources.ApplyResources(Me.StatusLabel_1931_MeasMode, "StatusLabel_1931_MeasMode")
        Me.StatusLabel_1931_MeasMode.Spring = True
        '
        'StatusLabel_1931_Tcp
        '
        Me.StatusLabel_1931_Tcp.BackColor = System.Drawing.SystemColors.Control
        Me.StatusLabel_1931_Tcp.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.StatusLabel_1931_Tcp.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.StatusLabel_1931_Tcp.Name = "StatusLabel_1931_Tcp"
        resources.ApplyResources(Me.StatusLabel_1931_Tcp, "StatusLabel_1931_Tcp")
        Me.StatusLabel_1931_Tcp.Spring = True
        '
        'Status_1931
        '
        Me.Status_1931.BackColor = System.Drawing.SystemColors.Control
        Me.Status_1931.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel_1931_x, Me.StatusLabel_1931_y})
        resources.ApplyResources(Me.Status_1931, "Status_1931")
        Me.Status_1931.Name = "Status_1931"
        Me.Status_1931.SizingGrip = False
        '
        'StatusLabel_1931_x
        '
        Me.StatusLabel_1931_x.BackColor = System.Drawing.SystemColors.Control
        Me.StatusLabel_1931_x.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.StatusLabel_1931_x.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.StatusLabel_1931_x.Name = "StatusLabel_1931_x"
        resources.ApplyResources(Me.StatusLabel_1931_x, "StatusLabel_1931_x")
        Me.StatusLabel_1931_x.Spring = True
        '
        'StatusLabel_1931_y
        '
        resources.ApplyResources(Me.StatusLabel_1931_y, "StatusLabel_1931_y")
        Me.StatusLabel_1931_y.BackColor = System.Drawing.SystemColors.Control
        Me.StatusLabel_1931_y.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.StatusLabel_1931_y.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.StatusLabel_1931_y.Name = "StatusLabel_1931_y"
        Me.StatusLabel_1931_y.Spring = True
        '
        'Tab_uvdColorDiagram
        '
        Me.Tab_uvdColorDiagram.BackColor = System.Drawing.Color.White
        Me.Tab_uvdColorDiagram.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Tab_uvdColorDiagram.Controls.Add(Me.TableLayout_CIE1976)
        Me.Tab_uvdColorDiagram.Controls.Add(Me.Status_1976_2)
        Me.Tab_uvdColorDiagram.Controls.Add(Me.Status_1976)
        resources.ApplyResources(Me.Tab_uvdColorDiagram, "Tab_uvdColorDiagram")
        Me.Tab_uvdColorDiagram.Name = "Tab_uvdColorDiagram"
        '
        'TableLayout_CIE1976
        '
        Me.TableLayout_CIE1976.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayout_CIE1976, "TableLayout_CIE1976")
        Me.TableLayout_CIE1976.Controls.Add(Me.Chart_CIE1976, 1, 0)
        Me.TableLayout_CIE1976.Name = "TableLayout_CIE1976"
        '
        'Chart_CIE1976
        '
        Me.Chart_CIE1976.BorderlineColor = System.Drawing.Color.Transparent
        ChartArea5.AxisX.Interval = 0.1R
        ChartArea5.AxisX.MajorGrid.LineColor = System.Drawing.Color.DarkGray
        ChartArea5.AxisX.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea5.AxisX.Maximum = 0.65R
        ChartArea5.AxisX.Minimum = 0.0R
        ChartArea5.AxisX.MinorGrid.Enabled = True
        ChartArea5.AxisX.MinorGrid.Interval = 0.05R
        ChartArea5.AxisX.MinorGrid.LineColor = System.Drawing.Color.DarkGray
        ChartArea5.AxisX.MinorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea5.AxisX.Title = "u'"
        ChartArea5.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea5.AxisY.Interval = 0.1R
        ChartArea5.AxisY.MajorGrid.Interval = 0.1R
        ChartArea5.AxisY.MajorGrid.LineColor = System.Drawing.Color.DarkGray
        ChartArea5.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea5.AxisY.Maximum = 0.6R
        ChartArea5.AxisY.Minimum = 0.0R
        ChartArea5.AxisY.MinorGrid.Enabled = True
        ChartArea5.AxisY.MinorGrid.Interval = 0.05R
        ChartArea5.AxisY.MinorGrid.LineColor = System.Drawing.Color.DarkGray
        ChartArea5.AxisY.MinorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea5.AxisY.Title = "v'"
        ChartArea5.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea5.BackImageWrapMode = System.Windows.Forms.DataVisualization.Charting.ChartImageWrapMode.Scaled
        ChartArea5.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea5.Name = "ChartArea1"
        ChartArea5.Position.Auto = False
        ChartArea5.Position.Height = 97.0!
        ChartArea5.Position.Width = 98.0!
        ChartArea5.Position.Y = 3.0!
        Me.Chart_CIE1976.ChartAreas.Add(ChartArea5)
        resources.ApplyResources(Me.Chart_CIE1976, "Chart_CIE1976")
        Me.Chart_CIE1976.Name = "Chart_CIE1976"
        Series5.ChartArea = "ChartArea1"
        Series5.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series5.Name = "Series1"
        DataPoint20.MarkerBorderColor = System.Drawing.Color.Black
        DataPoint20.MarkerBorderWidth = 1
        DataPoint20.MarkerColor = System.Drawing.Color.Red
        DataPoint20.MarkerSize = 20
        DataPoint20.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Cross
        Series5.Points.Add(DataPoint20)
        Me.Chart_CIE1976.Series.Add(Series5)
        Title6.Alignment = System.Drawing.ContentAlignment.TopCenter
        Title6.DockingOffset = -3
        Title6.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title6.Name = "Title_Graph"
        Title6.Text = "*****"
        Title7.Alignment = System.Drawing.ContentAlignment.BottomRight
        Title7.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom
        Title7.DockingOffset = 2
        Title7.Name = "Graph_Name"
        Title7.Text = "CIE1976 UCS"
        Me.Chart_CIE1976.Titles.Add(Title6)
        Me.Chart_CIE1976.Titles.Add(Title7)
        '
        'Status_1976_2
        '
        Me.Status_1976_2.BackColor = System.Drawing.SystemColors.Control
        Me.Status_1976_2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel_1976_MeasMode, Me.StatusLabel_1976_Tcp})
        resources.ApplyResources(Me.Status_1976_2, "Status_1976_2")
        Me.Status_1976_2.Name = "Status_1976_2"
        Me.Status_1976_2.SizingGrip = False
        '
        'StatusLabel_1976_MeasMode
        '
        Me.StatusLabel_1976_MeasMode.BackColor = System.Drawing.SystemColors.Control
        Me.StatusLabel_1976_MeasMode.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.StatusLabel_1976_MeasMode.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.StatusLabel_1976_MeasMode.Name = "StatusLabel_1976_MeasMode"
        resources.ApplyResources(Me.StatusLabel_1976_MeasMode, "StatusLabel_1976_MeasMode")
        Me.StatusLabel_1976_MeasMode.Spring = True
        '
        'StatusLabel_1976_Tcp
        '
        Me.StatusLabel_1976_Tcp.BackColor = System.Drawing.SystemColors.Control
        Me.StatusLabel_1976_Tcp.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.StatusLabel_1976_Tcp.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.StatusLabel_1976_Tcp.Name = "StatusLabel_1976_Tcp"
        resources.ApplyResources(Me.StatusLabel_1976_Tcp, "StatusLabel_1976_Tcp")
        Me.StatusLabel_1976_Tcp.Spring = True
        '
        'Status_1976
        '
        Me.Status_1976.BackColor = System.Drawing.SystemColors.Control
        Me.Status_1976.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel_1976_u, Me.StatusLabel_1976_v})
        resources.ApplyResources(Me.Status_1976, "Status_1976")
        Me.Status_1976.Name = "Status_1976"
        Me.Status_1976.SizingGrip = False
        '
        'StatusLabel_1976_u
        '
        Me.StatusLabel_1976_u.BackColor = System.Drawing.SystemColors.Control
        Me.StatusLabel_1976_u.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.StatusLabel_1976_u.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.StatusLabel_1976_u.Name = "StatusLabel_1976_u"
        resources.ApplyResources(Me.StatusLabel_1976_u, "StatusLabel_1976_u")
        Me.StatusLabel_1976_u.Spring = True
        '
        'StatusLabel_1976_v
        '
        Me.StatusLabel_1976_v.BackColor = System.Drawing.SystemColors.Control
        Me.StatusLabel_1976_v.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.StatusLabel_1976_v.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.StatusLabel_1976_v.Name = "StatusLabel_1976_v"
        resources.ApplyResources(Me.StatusLabel_1976_v, "StatusLabel_1976_v")
        Me.StatusLabel_1976_v.Spring = True
        '
        'Tab_Text_C700
        '
        Me.Tab_Text_C700.BackColor = System.Drawing.Color.White
        Me.Tab_Text_C700.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Tab_Text_C700.Controls.Add(Me.TableLayoutPanel_C700)
        Me.Tab_Text_C700.Controls.Add(Me.Status_C700Text)
        resources.ApplyResources(Me.Tab_Text_C700, "Tab_Text_C700")
        Me.Tab_Text_C700.Name = "Tab_Text_C700"
        '
        'TableLayoutPanel_C700
        '
        Me.TableLayoutPanel_C700.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanel_C700, "TableLayoutPanel_C700")
        Me.TableLayoutPanel_C700.Controls.Add(Me.Label_C700_CRI, 1, 9)
        Me.TableLayoutPanel_C700.Controls.Add(Me.Label_LIGHTLBFilter, 1, 7)
        Me.TableLayoutPanel_C700.Controls.Add(Me.Label_LIGHTCCFilter, 1, 8)
        Me.TableLayoutPanel_C700.Controls.Add(Me.Label_TargetTcp, 1, 3)
        Me.TableLayoutPanel_C700.Controls.Add(Me.Label_C700Title, 0, 0)
        Me.TableLayoutPanel_C700.Controls.Add(Me.Label_C700R12, 4, 13)
        Me.TableLayoutPanel_C700.Controls.Add(Me.Label_C700R11, 3, 13)
        Me.TableLayoutPanel_C700.Controls.Add(Me.Label_C700R14, 3, 14)
        Me.TableLayoutPanel_C700.Controls.Add(Me.Label_C700R13, 2, 14)
        Me.TableLayoutPanel_C700.Controls.Add(Me.Label_C700R15, 4, 14)
        Me.TableLayoutPanel_C700.Controls.Add(Me.Label_C700R7, 2, 12)
        Me.TableLayoutPanel_C700.Controls.Add(Me.Label_C700R6, 4, 11)
        Me.TableLayoutPanel_C700.Controls.Add(Me.Label_C700R9, 4, 12)
        Me.TableLayoutPanel_C700.Controls.Add(Me.Label_C700R8, 3, 12)
        Me.TableLayoutPanel_C700.Controls.Add(Me.Label_C700R10, 2, 13)
        Me.TableLayoutPanel_C700.Controls.Add(Me.Label_C700R2, 3, 10)
        Me.TableLayoutPanel_C700.Controls.Add(Me.Label_C700R1, 2, 10)
        Me.TableLayoutPanel_C700.Controls.Add(Me.Label_C700R3, 4, 10)
        Me.TableLayoutPanel_C700.Controls.Add(Me.Label_C700R4, 2, 11)
        Me.TableLayoutPanel_C700.Controls.Add(Me.Label_C700R5, 3, 11)
        Me.TableLayoutPanel_C700.Controls.Add(Me.Label_C700Tcp, 1, 1)
        Me.TableLayoutPanel_C700.Controls.Add(Me.Label_C700Fc, 3, 2)
        Me.TableLayoutPanel_C700.Controls.Add(Me.Label_C700Ra, 2, 9)
        Me.TableLayoutPanel_C700.Controls.Add(Me.Label_CAMETALBFilter, 1, 5)
        Me.TableLayoutPanel_C700.Controls.Add(Me.Label_C700LB, 1, 4)
        Me.TableLayoutPanel_C700.Controls.Add(Me.Label_CAMERACCFilter, 1, 6)
        Me.TableLayoutPanel_C700.Controls.Add(Me.Label_C700CC, 3, 4)
        Me.TableLayoutPanel_C700.Controls.Add(Me.Label_C700Lx, 1, 2)
        Me.TableLayoutPanel_C700.Controls.Add(Me.Label_C700Duv, 3, 1)
        Me.TableLayoutPanel_C700.Name = "TableLayoutPanel_C700"
        '
        'Label_C700_CRI
        '
        resources.ApplyResources(Me.Label_C700_CRI, "Label_C700_CRI")
        Me.Label_C700_CRI.Name = "Label_C700_CRI"
        '
        'Label_LIGHTLBFilter
        '
        Me.TableLayoutPanel_C700.SetColumnSpan(Me.Label_LIGHTLBFilter, 4)
        resources.ApplyResources(Me.Label_LIGHTLBFilter, "Label_LIGHTLBFilter")
        Me.Label_LIGHTLBFilter.Name = "Label_LIGHTLBFilter"
        '
        'Label_LIGHTCCFilter
        '
        Me.TableLayoutPanel_C700.SetColumnSpan(Me.Label_LIGHTCCFilter, 4)
        resources.ApplyResources(Me.Label_LIGHTCCFilter, "Label_LIGHTCCFilter")
        Me.Label_LIGHTCCFilter.Name = "Label_LIGHTCCFilter"
        '
        'Label_TargetTcp
        '
        Me.TableLayoutPanel_C700.SetColumnSpan(Me.Label_TargetTcp, 2)
        resources.ApplyResources(Me.Label_TargetTcp, "Label_TargetTcp")
        Me.Label_TargetTcp.Name = "Label_TargetTcp"
        '
        'Label_C700Title
        '
        Me.TableLayoutPanel_C700.SetColumnSpan(Me.Label_C700Title, 6)
        resources.ApplyResources(Me.Label_C700Title, "Label_C700Title")
        Me.Label_C700Title.Name = "Label_C700Title"
        '
        'Label_C700R12
        '
        resources.ApplyResources(Me.Label_C700R12, "Label_C700R12")
        Me.Label_C700R12.Name = "Label_C700R12"
        '
        'Label_C700R11
        '
        resources.ApplyResources(Me.Label_C700R11, "Label_C700R11")
        Me.Label_C700R11.Name = "Label_C700R11"
        '
        'Label_C700R14
        '
        resources.ApplyResources(Me.Label_C700R14, "Label_C700R14")
        Me.Label_C700R14.Name = "Label_C700R14"
        '
        'Label_C700R13
        '
        resources.ApplyResources(Me.Label_C700R13, "Label_C700R13")
        Me.Label_C700R13.Name = "Label_C700R13"
        '
        'Label_C700R15
        '
        resources.ApplyResources(Me.Label_C700R15, "Label_C700R15")
        Me.Label_C700R15.Name = "Label_C700R15"
        '
        'Label_C700R7
        '
        resources.ApplyResources(Me.Label_C700R7, "Label_C700R7")
        Me.Label_C700R7.Name = "Label_C700R7"
        '
        'Label_C700R6
        '
        resources.ApplyResources(Me.Label_C700R6, "Label_C700R6")
        Me.Label_C700R6.Name = "Label_C700R6"
        '
        'Label_C700R9
        '
        resources.ApplyResources(Me.Label_C700R9, "Label_C700R9")
        Me.Label_C700R9.Name = "Label_C700R9"
        '
        'Label_C700R8
        '
        resources.ApplyResources(Me.Label_C700R8, "Label_C700R8")
        Me.Label_C700R8.Name = "Label_C700R8"
        '
        'Label_C700R10
        '
        resources.ApplyResources(Me.Label_C700R10, "Label_C700R10")
        Me.Label_C700R10.Name = "Label_C700R10"
        '
        'Label_C700R2
        '
        resources.ApplyResources(Me.Label_C700R2, "Label_C700R2")
        Me.Label_C700R2.Name = "Label_C700R2"
        '
        'Label_C700R1
        '
        resources.ApplyResources(Me.Label_C700R1, "Label_C700R1")
        Me.Label_C700R1.Name = "Label_C700R1"
        '
        'Label_C700R3
        '
        resources.ApplyResources(Me.Label_C700R3, "Label_C700R3")
        Me.Label_C700R3.Name = "Label_C700R3"
        '
        'Label_C700R4
        '
        resources.ApplyResources(Me.Label_C700R4, "Label_C700R4")
        Me.Label_C700R4.Name = "Label_C700R4"
        '
        'Label_C700R5
        '
        resources.ApplyResources(Me.Label_C700R5, "Label_C700R5")
        Me.Label_C700R5.Name = "Label_C700R5"
        '
        'Label_C700Tcp
        '
        Me.TableLayoutPanel_C700.SetColumnSpan(Me.Label_C700Tcp, 2)
        resources.ApplyResources(Me.Label_C700Tcp, "Label_C700Tcp")
        Me.Label_C700Tcp.Name = "Label_C700Tcp"
        '
        'Label_C700Fc
        '
        Me.TableLayoutPanel_C700.SetColumnSpan(Me.Label_C700Fc, 2)
        resources.ApplyResources(Me.Label_C700Fc, "Label_C700Fc")
        Me.Label_C700Fc.Name = "Label_C700Fc"
        '
        'Label_C700Ra
        '
        resources.ApplyResources(Me.Label_C700Ra, "Label_C700Ra")
        Me.Label_C700Ra.Name = "Label_C700Ra"
        '
        'Label_CAMETALBFilter
        '
        Me.TableLayoutPanel_C700.SetColumnSpan(Me.Label_CAMETALBFilter, 4)
        resources.ApplyResources(Me.Label_CAMETALBFilter, "Label_CAMETALBFilter")
        Me.Label_CAMETALBFilter.Name = "Label_CAMETALBFilter"
        '
        'Label_C700LB
        '
        Me.TableLayoutPanel_C700.SetColumnSpan(Me.Label_C700LB, 2)
        resources.ApplyResources(Me.Label_C700LB, "Label_C700LB")
        Me.Label_C700LB.Name = "Label_C700LB"
        '
        'Label_CAMERACCFilter
        '
        Me.TableLayoutPanel_C700.SetColumnSpan(Me.Label_CAMERACCFilter, 4)
        resources.ApplyResources(Me.Label_CAMERACCFilter, "Label_CAMERACCFilter")
        Me.Label_CAMERACCFilter.Name = "Label_CAMERACCFilter"
        '
        'Label_C700CC
        '
        Me.TableLayoutPanel_C700.SetColumnSpan(Me.Label_C700CC, 2)
        resources.ApplyResources(Me.Label_C700CC, "Label_C700CC")
        Me.Label_C700CC.Name = "Label_C700CC"
        '
        'Label_C700Lx
        '
        Me.TableLayoutPanel_C700.SetColumnSpan(Me.Label_C700Lx, 2)
        resources.ApplyResources(Me.Label_C700Lx, "Label_C700Lx")
        Me.Label_C700Lx.Name = "Label_C700Lx"
        '
        'Label_C700Duv
        '
        Me.TableLayoutPanel_C700.SetColumnSpan(Me.Label_C700Duv, 2)
        resources.ApplyResources(Me.Label_C700Duv, "Label_C700Duv")
        Me.Label_C700Duv.Name = "Label_C700Duv"
        '
        'Status_C700Text
        '
        Me.Status_C700Text.BackColor = System.Drawing.SystemColors.Control
        Me.Status_C700Text.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel_C700Text_MeasMode, Me.StatusLabel_C700Text_DegitalFilm})
        resources.ApplyResources(Me.Status_C700Text, "Status_C700Text")
        Me.Status_C700Text.Name = "Status_C700Text"
        Me.Status_C700Text.SizingGrip = False
        '
        'StatusLabel_C700Text_MeasMode
        '
        Me.StatusLabel_C700Text_MeasMode.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.StatusLabel_C700Text_MeasMode.Name = "StatusLabel_C700Text_MeasMode"
        resources.ApplyResources(Me.StatusLabel_C700Text_MeasMode, "StatusLabel_C700Text_MeasMode")
        Me.StatusLabel_C700Text_MeasMode.Spring = True
        '
        'StatusLabel_C700Text_DegitalFilm
        '
        Me.StatusLabel_C700Text_DegitalFilm.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.StatusLabel_C700Text_DegitalFilm.Name = "StatusLabel_C700Text_DegitalFilm"
        resources.ApplyResources(Me.StatusLabel_C700Text_DegitalFilm, "StatusLabel_C700Text_DegitalFilm")
        Me.StatusLabel_C700Text_DegitalFilm.Spring = True
        '
        'Tab_Text_C7000
        '
        Me.Tab_Text_C7000.BackColor = System.Drawing.Color.White
        Me.Tab_Text_C7000.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Tab_Text_C7000.Controls.Add(Me.TableLayoutPanel_C7000)
        Me.Tab_Text_C7000.Controls.Add(Me.Status_C7000Text)
        resources.ApplyResources(Me.Tab_Text_C7000, "Tab_Text_C7000")
        Me.Tab_Text_C7000.Name = "Tab_Text_C7000"
        '
        'TableLayoutPanel_C7000
        '
        Me.TableLayoutPanel_C7000.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableLayoutPanel_C7000, "TableLayoutPanel_C7000")
        Me.TableLayoutPanel_C7000.Controls.Add(Me.Label_C7000PPFD, 3, 3)
        Me.TableLayoutPanel_C7000.Controls.Add(Me.Label_C7000sz, 4, 5)
        Me.TableLayoutPanel_C7000.Controls.Add(Me.Label_C7000Fc, 3, 2)
        Me.TableLayoutPanel_C7000.Controls.Add(Me.Label_C7000Title, 0, 0)
        Me.TableLayoutPanel_C7000.Controls.Add(Me.Label_C7000Peak, 1, 3)
        Me.TableLayoutPanel_C7000.Controls.Add(Me.Label_C7000Angle, 1, 1)
        Me.TableLayoutPanel_C7000.Controls.Add(Me.Label_C7000R13, 2, 13)
        Me.TableLayoutPanel_C7000.Controls.Add(Me.Label_C7000R12, 4, 12)
        Me.TableLayoutPanel_C7000.Controls.Add(Me.Label_C7000R14, 3, 13)
        Me.TableLayoutPanel_C7000.Controls.Add(Me.Label_C7000R15, 4, 13)
        Me.TableLayoutPanel_C7000.Controls.Add(Me.Label_C7000R8, 3, 11)
        Me.TableLayoutPanel_C7000.Controls.Add(Me.Label_C7000R7, 2, 11)
        Me.TableLayoutPanel_C7000.Controls.Add(Me.Label_C7000R9, 4, 11)
        Me.TableLayoutPanel_C7000.Controls.Add(Me.Label_C7000R11, 3, 12)
        Me.TableLayoutPanel_C7000.Controls.Add(Me.Label_C7000R10, 2, 12)
        Me.TableLayoutPanel_C7000.Controls.Add(Me.Label_C7000R5, 3, 10)
        Me.TableLayoutPanel_C7000.Controls.Add(Me.Label_C7000R6, 4, 10)
        Me.TableLayoutPanel_C7000.Controls.Add(Me.Label_C7000R4, 2, 10)
        Me.TableLayoutPanel_C7000.Controls.Add(Me.Label_C7000R1, 2, 9)
        Me.TableLayoutPanel_C7000.Controls.Add(Me.Label_C7000R3, 4, 9)
        Me.TableLayoutPanel_C7000.Controls.Add(Me.Label_C7000R2, 3, 9)
        Me.TableLayoutPanel_C7000.Controls.Add(Me.Label_C7000pe, 3, 7)
        Me.TableLayoutPanel_C7000.Controls.Add(Me.Label_C7000rd, 1, 7)
        Me.TableLayoutPanel_C7000.Controls.Add(Me.Label_C7000vd, 3, 6)
        Me.TableLayoutPanel_C7000.Controls.Add(Me.Label_C7000ud, 2, 6)
        Me.TableLayoutPanel_C7000.Controls.Add(Me.Label_C7000sy, 3, 5)
        Me.TableLayoutPanel_C7000.Controls.Add(Me.Label_C7000sx, 2, 5)
        Me.TableLayoutPanel_C7000.Controls.Add(Me.Label_C7000Z, 4, 4)
        Me.TableLayoutPanel_C7000.Controls.Add(Me.Label_C7000Y, 3, 4)
        Me.TableLayoutPanel_C7000.Controls.Add(Me.Label_C7000X, 2, 4)
        Me.TableLayoutPanel_C7000.Controls.Add(Me.Label_C7000Ra, 2, 8)
        Me.TableLayoutPanel_C7000.Controls.Add(Me.Label_C7000Lx, 1, 2)
        Me.TableLayoutPanel_C7000.Controls.Add(Me.Label_C7000Duv, 4, 1)
        Me.TableLayoutPanel_C7000.Controls.Add(Me.Label_C7000Tcp, 2, 1)
        Me.TableLayoutPanel_C7000.Controls.Add(Me.Label_C7000_TristimulusVal, 1, 4)
        Me.TableLayoutPanel_C7000.Controls.Add(Me.Label_C7000_CIE1931, 1, 5)
        Me.TableLayoutPanel_C7000.Controls.Add(Me.Label_C7000_CIE1976, 1, 6)
        Me.TableLayoutPanel_C7000.Controls.Add(Me.Label_C7000_CRI, 1, 8)
        Me.TableLayoutPanel_C7000.Name = "TableLayoutPanel_C7000"
        '
        'Label_C7000PPFD
        '
        Me.TableLayoutPanel_C7000.SetColumnSpan(Me.Label_C7000PPFD, 2)
        resources.ApplyResources(Me.Label_C7000PPFD, "Label_C7000PPFD")
        Me.Label_C7000PPFD.Name = "Label_C7000PPFD"
        '
        'Label_C7000sz
        '
        resources.ApplyResources(Me.Label_C7000sz, "Label_C7000sz")
        Me.Label_C7000sz.Name = "Label_C7000sz"
        '
        'Label_C7000Fc
        '
        Me.TableLayoutPanel_C7000.SetColumnSpan(Me.Label_C7000Fc, 2)
        resources.ApplyResources(Me.Label_C7000Fc, "Label_C7000Fc")
        Me.Label_C7000Fc.Name = "Label_C7000Fc"
        '
        'Label_C7000Title
        '
        Me.TableLayoutPanel_C7000.SetColumnSpan(Me.Label_C7000Title, 6)
        resources.ApplyResources(Me.Label_C7000Title, "Label_C7000Title")
        Me.Label_C7000Title.Name = "Label_C7000Title"
        '
        'Label_C7000Peak
        '
        Me.TableLayoutPanel_C7000.SetColumnSpan(Me.Label_C7000Peak, 2)
        resources.ApplyResources(Me.Label_C7000Peak, "Label_C7000Peak")
        Me.Label_C7000Peak.Name = "Label_C7000Peak"
        '
        'Label_C7000Angle
        '
        resources.ApplyResources(Me.Label_C7000Angle, "Label_C7000Angle")
        Me.Label_C7000Angle.Name = "Label_C7000Angle"
        '
        'Label_C7000R13
        '
        resources.ApplyResources(Me.Label_C7000R13, "Label_C7000R13")
        Me.Label_C7000R13.Name = "Label_C7000R13"
        '
        'Label_C7000R12
        '
        resources.ApplyResources(Me.Label_C7000R12, "Label_C7000R12")
        Me.Label_C7000R12.Name = "Label_C7000R12"
        '
        'Label_C7000R14
        '
        resources.ApplyResources(Me.Label_C7000R14, "Label_C7000R14")
        Me.Label_C7000R14.Name = "Label_C7000R14"
        '
        'Label_C7000R15
        '
        resources.ApplyResources(Me.Label_C7000R15, "Label_C7000R15")
        Me.Label_C7000R15.Name = "Label_C7000R15"
        '
        'Label_C7000R8
        '
        resources.ApplyResources(Me.Label_C7000R8, "Label_C7000R8")
        Me.Label_C7000R8.Name = "Label_C7000R8"
        '
        'Label_C7000R7
        '
        resources.ApplyResources(Me.Label_C7000R7, "Label_C7000R7")
        Me.Label_C7000R7.Name = "Label_C7000R7"
        '
        'Label_C7000R9
        '
        resources.ApplyResources(Me.Label_C7000R9, "Label_C7000R9")
        Me.Label_C7000R9.Name = "Label_C7000R9"
        '
        'Label_C7000R11
        '
        resources.ApplyResources(Me.Label_C7000R11, "Label_C7000R11")
        Me.Label_C7000R11.Name = "Label_C7000R11"
        '
        'Label_C7000R10
        '
        resources.ApplyResources(Me.Label_C7000R10, "Label_C7000R10")
        Me.Label_C7000R10.Name = "Label_C7000R10"
        '
        'Label_C7000R5
        '
        resources.ApplyResources(Me.Label_C7000R5, "Label_C7000R5")
        Me.Label_C7000R5.Name = "Label_C7000R5"
        '
        'Label_C7000R6
        '
        resources.ApplyResources(Me.Label_C7000R6, "Label_C7000R6")
        Me.Label_C7000R6.Name = "Label_C7000R6"
        '
        'Label_C7000R4
        '
        resources.ApplyResources(Me.Label_C7000R4, "Label_C7000R4")
        Me.Label_C7000R4.Name = "Label_C7000R4"
        '
        'Label_C7000R1
        '
        resources.ApplyResources(Me.Label_C7000R1, "Label_C7000R1")
        Me.Label_C7000R1.Name = "Label_C7000R1"
        '
        'Label_C7000R3
        '
        resources.ApplyResources(Me.Label_C7000R3, "Label_C7000R3")
        Me.Label_C7000R3.Name = "Label_C7000R3"
        '
        'Label_C7000R2
        '
        resources.ApplyResources(Me.Label_C7000R2, "Label_C7000R2")
        Me.Label_C7000R2.Name = "Label_C7000R2"
        '
        'Label_C7000pe
        '
        Me.TableLayoutPanel_C7000.SetColumnSpan(Me.Label_C7000pe, 2)
        resources.ApplyResources(Me.Label_C7000pe, "Label_C7000pe")
        Me.Label_C7000pe.Name = "Label_C7000pe"
        '
        'Label_C7000rd
        '
        Me.TableLayoutPanel_C7000.SetColumnSpan(Me.Label_C7000rd, 2)
        resources.ApplyResources(Me.Label_C7000rd, "Label_C7000rd")
        Me.Label_C7000rd.Name = "Label_C7000rd"
        '
        'Label_C7000vd
        '
        resources.ApplyResources(Me.Label_C7000vd, "Label_C7000vd")
        Me.Label_C7000vd.Name = "Label_C7000vd"
        '
        'Label_C7000ud
        '
        resources.ApplyResources(Me.Label_C7000ud, "Label_C7000ud")
        Me.Label_C7000ud.Name = "Label_C7000ud"
        '
        'Label_C7000sy
        '
        resources.ApplyResources(Me.Label_C7000sy, "Label_C7000sy")
        Me.Label_C7000sy.Name = "Label_C7000sy"
        '
        'Label_C7000sx
        '
        resources.ApplyResources(Me.Label_C7000sx, "Label_C7000sx")
        Me.Label_C7000sx.Name = "Label_C7000sx"
        '
        'Label_C7000Z
        '
        resources.ApplyResources(Me.Label_C7000Z, "Label_C7000Z")
        Me.Label_C7000Z.Name = "Label_C7000Z"
        '
        'Label_C7000Y
        '
        resources.ApplyResources(Me.Label_C7000Y, "Label_C7000Y")
        Me.Label_C7000Y.Name = "Label_C7000Y"
        '
        'Label_C7000X
        '
        resources.ApplyResources(Me.Label_C7000X, "Label_C7000X")
        Me.Label_C7000X.Name = "Label_C7000X"
        '
        'Label_C7000Ra
        '
        resources.ApplyResources(Me.Label_C7000Ra, "Label_C7000Ra")
        Me.Label_C7000Ra.Name = "Label_C7000Ra"
        '
        'Label_C7000Lx
        '
        Me.TableLayoutPanel_C7000.SetColumnSpan(Me.Label_C7000Lx, 2)
        resources.ApplyResources(Me.Label_C7000Lx, "Label_C7000Lx")
        Me.Label_C7000Lx.Name = "Label_C7000Lx"
        '
        'Label_C7000Duv
        '
        resources.ApplyResources(Me.Label_C7000Duv, "Label_C7000Duv")
        Me.Label_C7000Duv.Name = "Label_C7000Duv"
        '
        'Label_C7000Tcp
        '
        Me.TableLayoutPanel_C7000.SetColumnSpan(Me.Label_C7000Tcp, 2)
        resources.ApplyResources(Me.Label_C7000Tcp, "Label_C7000Tcp")
        Me.Label_C7000Tcp.Name = "Label_C7000Tcp"
        '
        'Label_C7000_TristimulusVal
        '
        resources.ApplyResources(Me.Label_C7000_TristimulusVal, "Label_C7000_TristimulusVal")
        Me.Label_C7000_TristimulusVal.Name = "Label_C7000_TristimulusVal"
        '
        'Label_C7000_CIE1931
        '
        resources.ApplyResources(Me.Label_C7000_CIE1931, "Label_C7000_CIE1931")
        Me.Label_C7000_CIE1931.Name = "Label_C7000_CIE1931"
        '
        'Label_C7000_CIE1976
        '
        resources.ApplyResources(Me.Label_C7000_CIE1976, "Label_C7000_CIE1976")
        Me.Label_C7000_CIE1976.Name = "Label_C7000_CIE1976"
        '
        'Label_C7000_CRI
        '
        resources.ApplyResources(Me.Label_C7000_CRI, "Label_C7000_CRI")
        Me.Label_C7000_CRI.Name = "Label_C7000_CRI"
        '
        'Status_C7000Text
        '
        Me.Status_C7000Text.BackColor = System.Drawing.SystemColors.Control
        Me.Status_C7000Text.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel_C7000Text_MeasMode})
        resources.ApplyResources(Me.Status_C7000Text, "Status_C7000Text")
        Me.Status_C7000Text.Name = "Status_C7000Text"
        Me.Status_C7000Text.SizingGrip = False
        '
        'StatusLabel_C7000Text_MeasMode
        '
        Me.StatusLabel_C7000Text_MeasMode.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.StatusLabel_C7000Text_MeasMode.Name = "StatusLabel_C7000Text_MeasMode"
        resources.ApplyResources(Me.StatusLabel_C7000Text_MeasMode, "StatusLabel_C7000Text_MeasMode")
        Me.StatusLabel_C7000Text_MeasMode.Spring = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_File})
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'Menu_File
        '
        Me.Menu_File.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_SaveAs, Me.Menu_Separator, Me.Menu_ClipboardCopy})
        Me.Menu_File.Name = "Menu_File"
        resources.ApplyResources(Me.Menu_File, "Menu_File")
        '
        'Menu_SaveAs
        '
        Me.Menu_SaveAs.BackColor = System.Drawing.SystemColors.Control
        Me.Menu_SaveAs.Name = "Menu_SaveAs"
        resources.ApplyResources(Me.Menu_SaveAs, "Menu_SaveAs")
        '
        'Menu_Separator
        '
        Me.Menu_Separator.Name = "Menu_Separator"
        resources.ApplyResources(Me.Menu_Separator, "Menu_Separator")
        '
        'Menu_ClipboardCopy
        '
        Me.Menu_ClipboardCopy.Name = "Menu_ClipboardCopy"
        resources.ApplyResources(Me.Menu_ClipboardCopy, "Menu_ClipboardCopy")
        '
        'frm_Monitor
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frm_Monitor"
        Me.TabControl1.ResumeLayout(False)
        Me.Tab_SpectralDistribution.ResumeLayout(False)
        Me.Tab_SpectralDistribution.PerformLayout()
        CType(Me.Chart_SpectralDistribution, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Status_SD.ResumeLayout(False)
        Me.Status_SD.PerformLayout()
        Me.Tab_ColourRendering.ResumeLayout(False)
        Me.Tab_ColourRendering.PerformLayout()
        CType(Me.Chart_ColourRendering, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Status_CR.ResumeLayout(False)
        Me.Status_CR.PerformLayout()
        Me.Tab_WhiteBalance.ResumeLayout(False)
        Me.Tab_WhiteBalance.PerformLayout()
        CType(Me.Chart_WhiteBalance, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Status_WB2.ResumeLayout(False)
        Me.Status_WB2.PerformLayout()
        Me.Status_WB1.ResumeLayout(False)
        Me.Status_WB1.PerformLayout()
        Me.Tab_xyColorDiagram.ResumeLayout(False)
        Me.Tab_xyColorDiagram.PerformLayout()
        Me.TableLayout_CIE1931.ResumeLayout(False)
        CType(Me.Chart_CIE1931, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Status_1931_2.ResumeLayout(False)
        Me.Status_1931_2.PerformLayout()
        Me.Status_1931.ResumeLayout(False)
        Me.Status_1931.PerformLayout()
        Me.Tab_uvdColorDiagram.ResumeLayout(False)
        Me.Tab_uvdColorDiagram.PerformLayout()
        Me.TableLayout_CIE1976.ResumeLayout(False)
        CType(Me.Chart_CIE1976, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Status_1976_2.ResumeLayout(False)
        Me.Status_1976_2.PerformLayout()
        Me.Status_1976.ResumeLayout(False)
        Me.Status_1976.PerformLayout()
        Me.Tab_Text_C700.ResumeLayout(False)
        Me.Tab_Text_C700.PerformLayout()
        Me.TableLayoutPanel_C700.ResumeLayout(False)
        Me.Status_C700Text.ResumeLayout(False)
        Me.Status_C700Text.PerformLayout()
        Me.Tab_Text_C7000.ResumeLayout(False)
        Me.Tab_Text_C7000.PerformLayout()
        Me.TableLayoutPanel_C7000.ResumeLayout(False)
        Me.TableLayoutPanel_C7000.PerformLayout()
        Me.Status_C7000Text.ResumeLayout(False)
        Me.Status_C7000Text.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
