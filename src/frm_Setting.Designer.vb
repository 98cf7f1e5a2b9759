Partial Class frm_Setting
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Setting))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.Tab_ToolBox1_C700 = New System.Windows.Forms.TabPage()
        Me.TextBox_MemoryTitle_C700 = New System.Windows.Forms.TextBox()
        Me.Combo_PresetSelectFilm_C700 = New System.Windows.Forms.ComboBox()
        Me.Combo_PresetSelectDigi_C700 = New System.Windows.Forms.ComboBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Combo_DegitalFile = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Tab_ToolBox_C7000 = New System.Windows.Forms.TabPage()
        Me.TextBox_MemoryTitle_C7000 = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Combo_ShutterSpeed = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Combo_ExposureTime = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Combo_PresetSelect10deg_C7000 = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Combo_PresetSelect2deg_C7000 = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Tab_ToolBox2_C700 = New System.Windows.Forms.TabPage()
        Me.Combo_StdZoneD = New System.Windows.Forms.ComboBox()
        Me.Label_ZoneD = New System.Windows.Forms.Label()
        Me.Combo_StdZoneC = New System.Windows.Forms.ComboBox()
        Me.Combo_CtrZoneC = New System.Windows.Forms.ComboBox()
        Me.Label_ZoneC = New System.Windows.Forms.Label()
        Me.Combo_StdZoneB = New System.Windows.Forms.ComboBox()
        Me.Combo_CtrZoneB = New System.Windows.Forms.ComboBox()
        Me.Label_ZoneB = New System.Windows.Forms.Label()
        Me.Combo_StdZoneA = New System.Windows.Forms.ComboBox()
        Me.Combo_CtrZoneA = New System.Windows.Forms.ComboBox()
        Me.Label_ZoneA = New System.Windows.Forms.Label()
        Me.Combo_StdChannel = New System.Windows.Forms.ComboBox()
        Me.Combo_CtrChannel = New System.Windows.Forms.ComboBox()
        Me.Label_Ctr = New System.Windows.Forms.Label()
        Me.Label_Std = New System.Windows.Forms.Label()
        Me.Label_Channel = New System.Windows.Forms.Label()
        Me.Tab_Custom1_C700 = New System.Windows.Forms.TabPage()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Combo_WB_CC = New System.Windows.Forms.ComboBox()
        Me.Combo_WB_LB = New System.Windows.Forms.ComboBox()
        Me.Combo_LightUnit_C700 = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Combo_LightFilter = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Combo_LensFilter = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Combo_LBStep_C700 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Combo_ShutterSpeedStep_C700 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Tab_Custom2_C700 = New System.Windows.Forms.TabPage()
        Me.Combo_RadioTrigger = New System.Windows.Forms.ComboBox()
        Me.Label_RadioTrigger = New System.Windows.Forms.Label()
        Me.Combo_Language_C700 = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Combo_BacklightOffTime_C700 = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Combo_BacklightBrightness_C700 = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Combo_YAxis_C700 = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Combo_AutoPowerOff_C700 = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Tab_Custom_C7000 = New System.Windows.Forms.TabPage()
        Me.Combo_LightUnit_C7000 = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Combo_YAxis_C7000 = New System.Windows.Forms.ComboBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Combo_Language_C7000 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Combo_BacklightOffTime_C7000 = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Combo_BacklightBrightness_C7000 = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Combo_AutoPowerOff_C7000 = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Tab_PresetDigital_C700 = New System.Windows.Forms.TabPage()
        Me.Button_Edit_C700_D = New System.Windows.Forms.Button()
        Me.Combo_PresetEditSelect_C700_D = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Group_PresetInforC700_D = New System.Windows.Forms.GroupBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label_Preset_CC_D = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label_PresetTcp_C700_D = New System.Windows.Forms.Label()
        Me.Label_Preset_LB_D = New System.Windows.Forms.Label()
        Me.Label_CC_Unit_D = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label_PresetList_C700_D = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Tab_PresetFilm_C700 = New System.Windows.Forms.TabPage()
        Me.Button_Edit_C700_F = New System.Windows.Forms.Button()
        Me.Combo_PresetEditSelect_C700_F = New System.Windows.Forms.ComboBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Group_PresetInforC700_F = New System.Windows.Forms.GroupBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label_Preset_CC_F = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label_PresetTcp_C700_F = New System.Windows.Forms.Label()
        Me.Label_Preset_LB_F = New System.Windows.Forms.Label()
        Me.Label_CC_Unit_F = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label_PresetList_C700_F = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Tab_Preset2deg_C7000 = New System.Windows.Forms.TabPage()
        Me.Combo_PresetEditSelect_C7000_2D = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Button_Edit_C7000_2D = New System.Windows.Forms.Button()
        Me.Group_PresetInforC7000_2D = New System.Windows.Forms.GroupBox()
        Me.Label_PresetInfor_2D = New System.Windows.Forms.Label()
        Me.Tab_Preset10deg_C7000 = New System.Windows.Forms.TabPage()
        Me.Combo_PresetEditSelect_C7000_10D = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Button_Edit_C7000_10D = New System.Windows.Forms.Button()
        Me.Group_PresetInforC7000_10D = New System.Windows.Forms.GroupBox()
        Me.Label_PresetInfor_10D = New System.Windows.Forms.Label()
        Me.Tab_HW = New System.Windows.Forms.TabPage()
        Me.Combo_ViewAngle = New System.Windows.Forms.ComboBox()
        Me.Label_ViewAngle = New System.Windows.Forms.Label()
        Me.Text_UserInfor = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Tab_Init = New System.Windows.Forms.TabPage()
        Me.Button_CustomDefault = New System.Windows.Forms.Button()
        Me.Button_AllDefault = New System.Windows.Forms.Button()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.Button_Cancel = New System.Windows.Forms.Button()
        Me.Check_InputValue_Timer = New System.Windows.Forms.Timer(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.Tab_ToolBox1_C700.SuspendLayout()
        Me.Tab_ToolBox_C7000.SuspendLayout()
        Me.Tab_ToolBox2_C700.SuspendLayout()
        Me.Tab_Custom1_C700.SuspendLayout()
        Me.Tab_Custom2_C700.SuspendLayout()
        Me.Tab_Custom_C7000.SuspendLayout()
        Me.Tab_PresetDigital_C700.SuspendLayout()
        Me.Group_PresetInforC700_D.SuspendLayout()
        Me.Tab_PresetFilm_C700.SuspendLayout()
        Me.Group_PresetInforC700_F.SuspendLayout()
        Me.Tab_Preset2deg_C7000.SuspendLayout()
        Me.Group_PresetInforC7000_2D.SuspendLayout()
        Me.Tab_Preset10deg_C7000.SuspendLayout()
        Me.Group_PresetInforC7000_10D.SuspendLayout()
        Me.Tab_HW.SuspendLayout()
        Me.Tab_Init.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.Tab_ToolBox1_C700)
        Me.TabControl1.Controls.Add(Me.Tab_ToolBox_C7000)
        Me.TabControl1.Controls.Add(Me.Tab_ToolBox2_C700)
        Me.TabControl1.Controls.Add(Me.Tab_Custom1_C700)
        Me.TabControl1.Controls.Add(Me.Tab_Custom2_C700)
        Me.TabControl1.Controls.Add(Me.Tab_Custom_C7000)
        Me.TabControl1.Controls.Add(Me.Tab_PresetDigital_C700)
        Me.TabControl1.Controls.Add(Me.Tab_PresetFilm_C700)
        Me.TabControl1.Controls.Add(Me.Tab_Preset2deg_C7000)
        Me.TabControl1.Controls.Add(Me.Tab_Preset10deg_C7000)
        Me.TabControl1.Controls.Add(Me.Tab_HW)
        Me.TabControl1.Controls.Add(Me.Tab_Init)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'Tab_ToolBox1_C700
        '
        Me.Tab_ToolBox1_C700.BackColor = System.Drawing.SystemColors.Control
        Me.Tab_ToolBox1_C700.Controls.Add(Me.TextBox_MemoryTitle_C700)
        Me.Tab_ToolBox1_C700.Controls.Add(Me.Combo_PresetSelectFilm_C700)
        Me.Tab_ToolBox1_C700.Controls.Add(Me.Combo_PresetSelectDigi_C700)
        Me.Tab_ToolBox1_C700.Controls.Add(Me.Label44)
        Me.Tab_ToolBox1_C700.Controls.Add(Me.Label34)
        Me.Tab_ToolBox1_C700.Controls.Add(Me.Label17)
        Me.Tab_ToolBox1_C700.Controls.Add(Me.Combo_DegitalFile)
        Me.Tab_ToolBox1_C700.Controls.Add(Me.Label18)
        resources.ApplyResources(Me.Tab_ToolBox1_C700, "Tab_ToolBox1_C700")
        Me.Tab_ToolBox1_C700.Name = "Tab_ToolBox1_C700"
        '
        'TextBox_MemoryTitle_C700
        '
        Me.TextBox_MemoryTitle_C700.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        resources.ApplyResources(Me.TextBox_MemoryTitle_C700, "TextBox_MemoryTitle_C700")
        Me.TextBox_MemoryTitle_C700.Name = "TextBox_MemoryTitle_C700"
        '
        'Combo_PresetSelectFilm_C700
        '
        Me.Combo_PresetSelectFilm_C700.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.Combo_PresetSelectFilm_C700.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_PresetSelectFilm_C700.FormattingEnabled = True
        Me.Combo_PresetSelectFilm_C700.Items.AddRange(New Object() {resources.GetString("Combo_PresetSelectFilm_C700.Items"), resources.GetString("Combo_PresetSelectFilm_C700.Items1"), resources.GetString("Combo_PresetSelectFilm_C700.Items2"), resources.GetString("Combo_PresetSelectFilm_C700.Items3"), resources.GetString("Combo_PresetSelectFilm_C700.Items4"), resources.GetString("Combo_PresetSelectFilm_C700.Items5"), resources.GetString("Combo_PresetSelectFilm_C700.Items6"), resources.GetString("Combo_PresetSelectFilm_C700.Items7"), resources.GetString("Combo_PresetSelectFilm_C700.Items8"), resources.GetString("Combo_PresetSelectFilm_C700.Items9"), resources.GetString("Combo_PresetSelectFilm_C700.Items10"), resources.GetString("Combo_PresetSelectFilm_C700.Items11")})
        resources.ApplyResources(Me.Combo_PresetSelectFilm_C700, "Combo_PresetSelectFilm_C700")
        Me.Combo_PresetSelectFilm_C700.Name = "Combo_PresetSelectFilm_C700"
        '
        'Combo_PresetSelectDigi_C700
        '
        Me.Combo_PresetSelectDigi_C700.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.Combo_PresetSelectDigi_C700.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_PresetSelectDigi_C700.FormattingEnabled = True
        Me.Combo_PresetSelectDigi_C700.Items.AddRange(New Object() {resources.GetString("Combo_PresetSelectDigi_C700.Items"), resources.GetString("Combo_PresetSelectDigi_C700.Items1"), resources.GetString("Combo_PresetSelectDigi_C700.Items2"), resources.GetString("Combo_PresetSelectDigi_C700.Items3"), resources.GetString("Combo_PresetSelectDigi_C700.Items4"), resources.GetString("Combo_PresetSelectDigi_C700.Items5"), resources.GetString("Combo_PresetSelectDigi_C700.Items6"), resources.GetString("Combo_PresetSelectDigi_C700.Items7"), resources.GetString("Combo_PresetSelectDigi_C700.Items8"), resources.GetString("Combo_PresetSelectDigi_C700.Items9"), resources.GetString("Combo_PresetSelectDigi_C700.Items10"), resources.GetString("Combo_PresetSelectDigi_C700.Items11")})
        resources.ApplyResources(Me.Combo_PresetSelectDigi_C700, "Combo_PresetSelectDigi_C700")
        Me.Combo_PresetSelectDigi_C700.Name = "Combo_PresetSelectDigi_C700"
        '
        'Label44
        '
        resources.ApplyResources(Me.Label44, "Label44")
        Me.Label44.Name = "Label44"
        '
        'Label34
        '
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.Name = "Label34"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'Combo_DegitalFile
        '
        Me.Combo_DegitalFile.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.Combo_DegitalFile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_DegitalFile.FormattingEnabled = True
        Me.Combo_DegitalFile.Items.AddRange(New Object() {resources.GetString("Combo_DegitalFile.Items"), resources.GetString("Combo_DegitalFile.Items1")})
        resources.ApplyResources(Me.Combo_DegitalFile, "Combo_DegitalFile")
        Me.Combo_DegitalFile.Name = "Combo_DegitalFile"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'Tab_ToolBox_C7000
        '
        Me.Tab_ToolBox_C7000.BackColor = System.Drawing.SystemColors.Control
        Me.Tab_ToolBox_C7000.Controls.Add(Me.TextBox_MemoryTitle_C7000)
        Me.Tab_ToolBox_C7000.Controls.Add(Me.Label36)
        Me.Tab_ToolBox_C7000.Controls.Add(Me.Combo_ShutterSpeed)
        Me.Tab_ToolBox_C7000.Controls.Add(Me.Label16)
        Me.Tab_ToolBox_C7000.Controls.Add(Me.Combo_ExposureTime)
        Me.Tab_ToolBox_C7000.Controls.Add(Me.Label15)
        Me.Tab_ToolBox_C7000.Controls.Add(Me.Combo_PresetSelect10deg_C7000)
        Me.Tab_ToolBox_C7000.Controls.Add(Me.Label12)
        Me.Tab_ToolBox_C7000.Controls.Add(Me.Combo_PresetSelect2deg_C7000)
        Me.Tab_ToolBox_C7000.Controls.Add(Me.Label21)
        resources.ApplyResources(Me.Tab_ToolBox_C7000, "Tab_ToolBox_C7000")
        Me.Tab_ToolBox_C7000.Name = "Tab_ToolBox_C7000"
        '
        'TextBox_MemoryTitle_C7000
        '
        Me.TextBox_MemoryTitle_C7000.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        resources.ApplyResources(Me.TextBox_MemoryTitle_C7000, "TextBox_MemoryTitle_C7000")
        Me.TextBox_MemoryTitle_C7000.Name = "TextBox_MemoryTitle_C7000"
        '
        'Label36
        '
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.Name = "Label36"
        '
        'Combo_ShutterSpeed
        '
        Me.Combo_ShutterSpeed.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.Combo_ShutterSpeed.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_ShutterSpeed.FormattingEnabled = True
        Me.Combo_ShutterSpeed.Items.AddRange(New Object() {resources.GetString("Combo_ShutterSpeed.Items"), resources.GetString("Combo_ShutterSpeed.Items1"), resources.GetString("Combo_ShutterSpeed.Items2"), resources.GetString("Combo_ShutterSpeed.Items3"), resources.GetString("Combo_ShutterSpeed.Items4"), resources.GetString("Combo_ShutterSpeed.Items5"), resources.GetString("Combo_ShutterSpeed.Items6"), resources.GetString("Combo_ShutterSpeed.Items7"), resources.GetString("Combo_ShutterSpeed.Items8"), resources.GetString("Combo_ShutterSpeed.Items9")})
        resources.ApplyResources(Me.Combo_ShutterSpeed, "Combo_ShutterSpeed")
        Me.Combo_ShutterSpeed.Name = "Combo_ShutterSpeed"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'Combo_ExposureTime
        '
        Me.Combo_ExposureTime.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.Combo_ExposureTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_ExposureTime.FormattingEnabled = True
        Me.Combo_ExposureTime.Items.AddRange(New Object() {resources.GetString("Combo_ExposureTime.Items"), resources.GetString("Combo_ExposureTime.Items1"), resources.GetString("Combo_ExposureTime.Items2")})
        resources.ApplyResources(Me.Combo_ExposureTime, "Combo_ExposureTime")
        Me.Combo_ExposureTime.Name = "Combo_ExposureTime"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'Combo_PresetSelect10deg_C7000
        '
        Me.Combo_PresetSelect10deg_C7000.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.Combo_PresetSelect10deg_C7000.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_PresetSelect10deg_C7000.FormattingEnabled = True
        Me.Combo_PresetSelect10deg_C7000.Items.AddRange(New Object() {resources.GetString("Combo_PresetSelect10deg_C7000.Items"), resources.GetString("Combo_PresetSelect10deg_C7000.Items1"), resources.GetString("Combo_PresetSelect10deg_C7000.Items2"), resources.GetString("Combo_PresetSelect10deg_C7000.Items3"), resources.GetString("Combo_PresetSelect10deg_C7000.Items4"), resources.GetString("Combo_PresetSelect10deg_C7000.Items5"), resources.GetString("Combo_PresetSelect10deg_C7000.Items6"), resources.GetString("Combo_PresetSelect10deg_C7000.Items7"), resources.GetString("Combo_PresetSelect10deg_C7000.Items8"), resources.GetString("Combo_PresetSelect10deg_C7000.Items9"), resources.GetString("Combo_PresetSelect10deg_C7000.Items10"), resources.GetString("Combo_PresetSelect10deg_C7000.Items11")})
        resources.ApplyResources(Me.Combo_PresetSelect10deg_C7000, "Combo_PresetSelect10deg_C7000")
        Me.Combo_PresetSelect10deg_C7000.Name = "Combo_PresetSelect10deg_C7000"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Combo_PresetSelect2deg_C7000
        '
        Me.Combo_PresetSelect2deg_C7000.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.Combo_PresetSelect2deg_C7000.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_PresetSelect2deg_C7000.FormattingEnabled = True
        Me.Combo_PresetSelect2deg_C7000.Items.AddRange(New Object() {resources.GetString("Combo_PresetSelect2deg_C7000.Items"), resources.GetString("Combo_PresetSelect2deg_C7000.Items1"), resources.GetString("Combo_PresetSelect2deg_C7000.Items2"), resources.GetString("Combo_PresetSelect2deg_C7000.Items3"), resources.GetString("Combo_PresetSelect2deg_C7000.Items4"), resources.GetString("Combo_PresetSelect2deg_C7000.Items5"), resources.GetString("Combo_PresetSelect2deg_C7000.Items6"), resources.GetString("Combo_PresetSelect2deg_C7000.Items7"), resources.GetString("Combo_PresetSelect2deg_C7000.Items8"), resources.GetString("Combo_PresetSelect2deg_C7000.Items9"), resources.GetString("Combo_PresetSelect2deg_C7000.Items10"), resources.GetString("Combo_PresetSelect2deg_C7000.Items11")})
        resources.ApplyResources(Me.Combo_PresetSelect2deg_C7000, "Combo_PresetSelect2deg_C7000")
        Me.Combo_PresetSelect2deg_C7000.Name = "Combo_PresetSelect2deg_C7000"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'Tab_ToolBox2_C700
        '
        Me.Tab_ToolBox2_C700.BackColor = System.Drawing.SystemColors.Control
        Me.Tab_ToolBox2_C700.Controls.Add(Me.Combo_StdZoneD)
        Me.Tab_ToolBox2_C700.Controls.Add(Me.Label_ZoneD)
        Me.Tab_ToolBox2_C700.Controls.Add(Me.Combo_StdZoneC)
        Me.Tab_ToolBox2_C700.Controls.Add(Me.Combo_CtrZoneC)
        Me.Tab_ToolBox2_C700.Controls.Add(Me.Label_ZoneC)
        Me.Tab_ToolBox2_C700.Controls.Add(Me.Combo_StdZoneB)
        Me.Tab_ToolBox2_C700.Controls.Add(Me.Combo_CtrZoneB)
        Me.Tab_ToolBox2_C700.Controls.Add(Me.Label_ZoneB)
        Me.Tab_ToolBox2_C700.Controls.Add(Me.Combo_StdZoneA)
        Me.Tab_ToolBox2_C700.Controls.Add(Me.Combo_CtrZoneA)
        Me.Tab_ToolBox2_C700.Controls.Add(Me.Label_ZoneA)
        Me.Tab_ToolBox2_C700.Controls.Add(Me.Combo_StdChannel)
        Me.Tab_ToolBox2_C700.Controls.Add(Me.Combo_CtrChannel)
        Me.Tab_ToolBox2_C700.Controls.Add(Me.Label_Ctr)
        Me.Tab_ToolBox2_C700.Controls.Add(Me.Label_Std)
        Me.Tab_ToolBox2_C700.Controls.Add(Me.Label_Channel)
        resources.ApplyResources(Me.Tab_ToolBox2_C700, "Tab_ToolBox2_C700")
        Me.Tab_ToolBox2_C700.Name = "Tab_ToolBox2_C700"
        '
        'Combo_StdZoneD
        '
        Me.Combo_StdZoneD.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.Combo_StdZoneD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_StdZoneD.FormattingEnabled = True
        Me.Combo_StdZoneD.Items.AddRange(New Object() {resources.GetString("Combo_StdZoneD.Items"), resources.GetString("Combo_StdZoneD.Items1")})
        resources.ApplyResources(Me.Combo_StdZoneD, "Combo_StdZoneD")
        Me.Combo_StdZoneD.Name = "Combo_StdZoneD"
        '
        'Label_ZoneD
        '
        resources.ApplyResources(Me.Label_ZoneD, "Label_ZoneD")
        Me.Label_ZoneD.Name = "Label_ZoneD"
        '
        'Combo_StdZoneC
        '
        Me.Combo_StdZoneC.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.Combo_StdZoneC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_StdZoneC.FormattingEnabled = True
        Me.Combo_StdZoneC.Items.AddRange(New Object() {resources.GetString("Combo_StdZoneC.Items"), resources.GetString("Combo_StdZoneC.Items1")})
        resources.ApplyResources(Me.Combo_StdZoneC, "Combo_StdZoneC")
        Me.Combo_StdZoneC.Name = "Combo_StdZoneC"
        '
        'Combo_CtrZoneC
        '
        Me.Combo_CtrZoneC.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.Combo_CtrZoneC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_CtrZoneC.FormattingEnabled = True
        Me.Combo_CtrZoneC.Items.AddRange(New Object() {resources.GetString("Combo_CtrZoneC.Items"), resources.GetString("Combo_CtrZoneC.Items1")})
        resources.ApplyResources(Me.Combo_CtrZoneC, "Combo_CtrZoneC")
        Me.Combo_CtrZoneC.Name = "Combo_CtrZoneC"
        '
        'Label_ZoneC
        '
        resources.ApplyResources(Me.Label_ZoneC, "Label_ZoneC")
        Me.Label_ZoneC.Name = "Label_ZoneC"
        '
        'Combo_StdZoneB
        '
        Me.Combo_StdZoneB.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.Combo_StdZoneB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_StdZoneB.FormattingEnabled = True
        Me.Combo_StdZoneB.Items.AddRange(New Object() {resources.GetString("Combo_StdZoneB.Items"), resources.GetString("Combo_StdZoneB.Items1")})
        resources.ApplyResources(Me.Combo_StdZoneB, "Combo_StdZoneB")
        Me.Combo_StdZoneB.Name = "Combo_StdZoneB"
        '
        'Combo_CtrZoneB
        '
        Me.Combo_CtrZoneB.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.Combo_CtrZoneB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_CtrZoneB.FormattingEnabled = True
        Me.Combo_CtrZoneB.Items.AddRange(New Object() {resources.GetString("Combo_CtrZoneB.Items"), resources.GetString("Combo_CtrZoneB.Items1")})
        resources.ApplyResources(Me.Combo_CtrZoneB, "Combo_CtrZoneB")
        Me.Combo_CtrZoneB.Name = "Combo_CtrZoneB"
        '
        'Label_ZoneB
        '
        resources.ApplyResources(Me.Label_ZoneB, "Label_ZoneB")
        Me.Label_ZoneB.Name = "Label_ZoneB"
        '
        'Combo_StdZoneA
        '
        Me.Combo_StdZoneA.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.Combo_StdZoneA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_StdZoneA.FormattingEnabled = True
        Me.Combo_StdZoneA.Items.AddRange(New Object() {resources.GetString("Combo_StdZoneA.Items"), resources.GetString("Combo_StdZoneA.Items1")})
        resources.ApplyResources(Me.Combo_StdZoneA, "Combo_StdZoneA")
        Me.Combo_StdZoneA.Name = "Combo_StdZoneA"
        '
        'Combo_CtrZoneA
        '
        Me.Combo_CtrZoneA.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.Combo_CtrZoneA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_CtrZoneA.FormattingEnabled = True
        Me.Combo_CtrZoneA.Items.AddRange(New Object() {resources.GetString("Combo_CtrZoneA.Items"), resources.GetString("Combo_CtrZoneA.Items1")})
        resources.ApplyResources(Me.Combo_CtrZoneA, "Combo_CtrZoneA")
        Me.Combo_CtrZoneA.Name = "Combo_CtrZoneA"
        '
        'Label_ZoneA
        '
        resources.ApplyResources(Me.Label_ZoneA, "Label_ZoneA")
        Me.Label_ZoneA.Name = "Label_ZoneA"
        '
        'Combo_StdChannel
        '
        Me.Combo_StdChannel.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.Combo_StdChannel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_StdChannel.FormattingEnabled = True
        resources.ApplyResources(Me.Combo_StdChannel, "Combo_StdChannel")
        Me.Combo_StdChannel.Items.AddRange(New Object() {resources.GetString("Combo_StdChannel.Items"), resources.GetString("Combo_StdChannel.Items1"), resources.GetString("Combo_StdChannel.Items2"), resources.GetString("Combo_StdChannel.Items3"), resources.GetString("Combo_StdChannel.Items4"), resources.GetString("Combo_StdChannel.Items5"), resources.GetString("Combo_StdChannel.Items6"), resources.GetString("Combo_StdChannel.Items7"), resources.GetString("Combo_StdChannel.Items8"), resources.GetString("Combo_StdChannel.Items9"), resources.GetString("Combo_StdChannel.Items10"), resources.GetString("Combo_StdChannel.Items11"), resources.GetString("Combo_StdChannel.Items12"), resources.GetString("Combo_StdChannel.Items13"), resources.GetString("Combo_StdChannel.Items14"), resources.GetString("Combo_StdChannel.Items15"), resources.GetString("Combo_StdChannel.Items16"), resources.GetString("Combo_StdChannel.Items17"), resources.GetString("Combo_StdChannel.Items18"), resources.GetString("Combo_StdChannel.Items19"), resources.GetString("Combo_StdChannel.Items20"), resources.GetString("Combo_StdChannel.Items21"), resources.GetString("Combo_StdChannel.Items22"), resources.GetString("Combo_StdChannel.Items23"), resources.GetString("Combo_StdChannel.Items24"), resources.GetString("Combo_StdChannel.Items25"), resources.GetString("Combo_StdChannel.Items26"), resources.GetString("Combo_StdChannel.Items27"), resources.GetString("Combo_StdChannel.Items28"), resources.GetString("Combo_StdChannel.Items29"), resources.GetString("Combo_StdChannel.Items30"), resources.GetString("Combo_StdChannel.Items31")})
        Me.Combo_StdChannel.Name = "Combo_StdChannel"
        '
        'Combo_CtrChannel
        '
        Me.Combo_CtrChannel.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.Combo_CtrChannel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_CtrChannel.FormattingEnabled = True
        resources.ApplyResources(Me.Combo_CtrChannel, "Combo_CtrChannel")
        Me.Combo_CtrChannel.Items.AddRange(New Object() {resources.GetString("Combo_CtrChannel.Items"), resources.GetString("Combo_CtrChannel.Items1"), resources.GetString("Combo_CtrChannel.Items2"), resources.GetString("Combo_CtrChannel.Items3"), resources.GetString("Combo_CtrChannel.Items4"), resources.GetString("Combo_CtrChannel.Items5"), resources.GetString("Combo_CtrChannel.Items6"), resources.GetString("Combo_CtrChannel.Items7"), resources.GetString("Combo_CtrChannel.Items8"), resources.GetString("Combo_CtrChannel.Items9"), resources.GetString("Combo_CtrChannel.Items10"), resources.GetString("Combo_CtrChannel.Items11"), resources.GetString("Combo_CtrChannel.Items12"), resources.GetString("Combo_CtrChannel.Items13"), resources.GetString("Combo_CtrChannel.Items14"), resources.GetString("Combo_CtrChannel.Items15"), resources.GetString("Combo_CtrChannel.Items16"), resources.GetString("Combo_CtrChannel.Items17"), resources.GetString("Combo_CtrChannel.Items18"), resources.GetString("Combo_CtrChannel.Items19")})
        Me.Combo_CtrChannel.Name = "Combo_CtrChannel"
        '
        'Label_Ctr
        '
        resources.ApplyResources(Me.Label_Ctr, "Label_Ctr")
        Me.Label_Ctr.Name = "Label_Ctr"
        '
        'Label_Std
        '
        resources.ApplyResources(Me.Label_Std, "Label_Std")
        Me.Label_Std.Name = "Label_Std"
        '
        'Label_Channel
        '
        resources.ApplyResources(Me.Label_Channel, "Label_Channel")
        Me.Label_Channel.Name = "Label_Channel"
        '
        'Tab_Custom1_C700
        '
        Me.Tab_Custom1_C700.BackColor = System.Drawing.SystemColors.Control
        Me.Tab_Custom1_C700.Controls.Add(Me.Label38)
        Me.Tab_Custom1_C700.Controls.Add(Me.Label5)
        Me.Tab_Custom1_C700.Controls.Add(Me.Combo_WB_CC)
        Me.Tab_Custom1_C700.Controls.Add(Me.Combo_WB_LB)
        Me.Tab_Custom1_C700.Controls.Add(Me.Combo_LightUnit_C700)
        Me.Tab_Custom1_C700.Controls.Add(Me.Label6)
        Me.Tab_Custom1_C700.Controls.Add(Me.Combo_LightFilter)
        Me.Tab_Custom1_C700.Controls.Add(Me.Label4)
        Me.Tab_Custom1_C700.Controls.Add(Me.Combo_LensFilter)
        Me.Tab_Custom1_C700.Controls.Add(Me.Label3)
        Me.Tab_Custom1_C700.Controls.Add(Me.Combo_LBStep_C700)
        Me.Tab_Custom1_C700.Controls.Add(Me.Label2)
        Me.Tab_Custom1_C700.Controls.Add(Me.Combo_ShutterSpeedStep_C700)
        Me.Tab_Custom1_C700.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.Tab_Custom1_C700, "Tab_Custom1_C700")
        Me.Tab_Custom1_C700.Name = "Tab_Custom1_C700"
        '
        'Label38
        '
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.Name = "Label38"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Combo_WB_CC
        '
        Me.Combo_WB_CC.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.Combo_WB_CC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_WB_CC.FormattingEnabled = True
        Me.Combo_WB_CC.Items.AddRange(New Object() {resources.GetString("Combo_WB_CC.Items"), resources.GetString("Combo_WB_CC.Items1"), resources.GetString("Combo_WB_CC.Items2"), resources.GetString("Combo_WB_CC.Items3"), resources.GetString("Combo_WB_CC.Items4"), resources.GetString("Combo_WB_CC.Items5"), resources.GetString("Combo_WB_CC.Items6"), resources.GetString("Combo_WB_CC.Items7")})
        resources.ApplyResources(Me.Combo_WB_CC, "Combo_WB_CC")
        Me.Combo_WB_CC.Name = "Combo_WB_CC"
        '
        'Combo_WB_LB
        '
        Me.Combo_WB_LB.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.Combo_WB_LB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_WB_LB.FormattingEnabled = True
        Me.Combo_WB_LB.Items.AddRange(New Object() {resources.GetString("Combo_WB_LB.Items"), resources.GetString("Combo_WB_LB.Items1"), resources.GetString("Combo_WB_LB.Items2"), resources.GetString("Combo_WB_LB.Items3"), resources.GetString("Combo_WB_LB.Items4"), resources.GetString("Combo_WB_LB.Items5"), resources.GetString("Combo_WB_LB.Items6"), resources.GetString("Combo_WB_LB.Items7"), resources.GetString("Combo_WB_LB.Items8")})
        resources.ApplyResources(Me.Combo_WB_LB, "Combo_WB_LB")
        Me.Combo_WB_LB.Name = "Combo_WB_LB"
        '
        'Combo_LightUnit_C700
        '
        Me.Combo_LightUnit_C700.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.Combo_LightUnit_C700.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_LightUnit_C700.FormattingEnabled = True
        Me.Combo_LightUnit_C700.Items.AddRange(New Object() {resources.GetString("Combo_LightUnit_C700.Items"), resources.GetString("Combo_LightUnit_C700.Items1"), resources.GetString("Combo_LightUnit_C700.Items2")})
        resources.ApplyResources(Me.Combo_LightUnit_C700, "Combo_LightUnit_C700")
        Me.Combo_LightUnit_C700.Name = "Combo_LightUnit_C700"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Combo_LightFilter
        '
        Me.Combo_LightFilter.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.Combo_LightFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_LightFilter.FormattingEnabled = True
        Me.Combo_LightFilter.Items.AddRange(New Object() {resources.GetString("Combo_LightFilter.Items"), resources.GetString("Combo_LightFilter.Items1"), resources.GetString("Combo_LightFilter.Items2")})
        resources.ApplyResources(Me.Combo_LightFilter, "Combo_LightFilter")
        Me.Combo_LightFilter.Name = "Combo_LightFilter"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Combo_LensFilter
        '
        Me.Combo_LensFilter.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.Combo_LensFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_LensFilter.FormattingEnabled = True
        Me.Combo_LensFilter.Items.AddRange(New Object() {resources.GetString("Combo_LensFilter.Items"), resources.GetString("Combo_LensFilter.Items1"), resources.GetString("Combo_LensFilter.Items2")})
        resources.ApplyResources(Me.Combo_LensFilter, "Combo_LensFilter")
        Me.Combo_LensFilter.Name = "Combo_LensFilter"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Combo_LBStep_C700
        '
        Me.Combo_LBStep_C700.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.Combo_LBStep_C700.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_LBStep_C700.FormattingEnabled = True
        Me.Combo_LBStep_C700.Items.AddRange(New Object() {resources.GetString("Combo_LBStep_C700.Items"), resources.GetString("Combo_LBStep_C700.Items1"), resources.GetString("Combo_LBStep_C700.Items2")})
        resources.ApplyResources(Me.Combo_LBStep_C700, "Combo_LBStep_C700")
        Me.Combo_LBStep_C700.Name = "Combo_LBStep_C700"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Combo_ShutterSpeedStep_C700
        '
        Me.Combo_ShutterSpeedStep_C700.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.Combo_ShutterSpeedStep_C700.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_ShutterSpeedStep_C700.FormattingEnabled = True
        Me.Combo_ShutterSpeedStep_C700.Items.AddRange(New Object() {resources.GetString("Combo_ShutterSpeedStep_C700.Items"), resources.GetString("Combo_ShutterSpeedStep_C700.Items1"), resources.GetString("Combo_ShutterSpeedStep_C700.Items2")})
        resources.ApplyResources(Me.Combo_ShutterSpeedStep_C700, "Combo_ShutterSpeedStep_C700")
        Me.Combo_ShutterSpeedStep_C700.Name = "Combo_ShutterSpeedStep_C700"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Tab_Custom2_C700
        '
        Me.Tab_Custom2_C700.BackColor = System.Drawing.SystemColors.Control
        Me.Tab_Custom2_C700.Controls.Add(Me.Combo_RadioTrigger)
        Me.Tab_Custom2_C700.Controls.Add(Me.Label_RadioTrigger)
        Me.Tab_Custom2_C700.Controls.Add(Me.Combo_Language_C700)
        Me.Tab_Custom2_C700.Controls.Add(Me.Label26)
        Me.Tab_Custom2_C700.Controls.Add(Me.Combo_BacklightOffTime_C700)
        Me.Tab_Custom2_C700.Controls.Add(Me.Label27)
        Me.Tab_Custom2_C700.Controls.Add(Me.Combo_BacklightBrightness_C700)
        Me.Tab_Custom2_C700.Controls.Add(Me.Label28)
        Me.Tab_Custom2_C700.Controls.Add(Me.Combo_YAxis_C700)
        Me.Tab_Custom2_C700.Controls.Add(Me.Label13)
        Me.Tab_Custom2_C700.Controls.Add(Me.Combo_AutoPowerOff_C700)
        Me.Tab_Custom2_C700.Controls.Add(Me.Label29)
        resources.ApplyResources(Me.Tab_Custom2_C700, "Tab_Custom2_C700")
        Me.Tab_Custom2_C700.Name = "Tab_Custom2_C700"
        '
        'Combo_RadioTrigger
        '
        Me.Combo_RadioTrigger.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.Combo_RadioTrigger.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_RadioTrigger.FormattingEnabled = True
        Me.Combo_RadioTrigger.Items.AddRange(New Object() {resources.GetString("Combo_RadioTrigger.Items"), resources.GetString("Combo_RadioTrigger.Items1"), resources.GetString("Combo_RadioTrigger.Items2"), resources.GetString("Combo_RadioTrigger.Items3")})
        resources.ApplyResources(Me.Combo_RadioTrigger, "Combo_RadioTrigger")
        Me.Combo_RadioTrigger.Name = "Combo_RadioTrigger"
        '
        'Label_RadioTrigger
        '
        resources.ApplyResources(Me.Label_RadioTrigger, "Label_RadioTrigger")
        Me.Label_RadioTrigger.Name = "Label_RadioTrigger"
        '
        'Combo_Language_C700
        '
        Me.Combo_Language_C700.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.Combo_Language_C700.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_Language_C700.FormattingEnabled = True
        Me.Combo_Language_C700.Items.AddRange(New Object() {resources.GetString("Combo_Language_C700.Items"), resources.GetString("Combo_Language_C700.Items1"), resources.GetString("Combo_Language_C700.Items2")})
        resources.ApplyResources(Me.Combo_Language_C700, "Combo_Language_C700")
        Me.Combo_Language_C700.Name = "Combo_Language_C700"
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'Combo_BacklightOffTime_C700
        '
        Me.Combo_BacklightOffTime_C700.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.Combo_BacklightOffTime_C700.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_BacklightOffTime_C700.FormattingEnabled = True
        Me.Combo_BacklightOffTime_C700.Items.AddRange(New Object() {resources.GetString("Combo_BacklightOffTime_C700.Items"), resources.GetString("Combo_BacklightOffTime_C700.Items1"), resources.GetString("Combo_BacklightOffTime_C700.Items2"), resources.GetString("Combo_BacklightOffTime_C700.Items3")})
        resources.ApplyResources(Me.Combo_BacklightOffTime_C700, "Combo_BacklightOffTime_C700")
        Me.Combo_BacklightOffTime_C700.Name = "Combo_BacklightOffTime_C700"
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        '
        'Combo_BacklightBrightness_C700
        '
        Me.Combo_BacklightBrightness_C700.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.Combo_BacklightBrightness_C700.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_BacklightBrightness_C700.FormattingEnabled = True
        Me.Combo_BacklightBrightness_C700.Items.AddRange(New Object() {resources.GetString("Combo_BacklightBrightness_C700.Items"), resources.GetString("Combo_BacklightBrightness_C700.Items1"), resources.GetString("Combo_BacklightBrightness_C700.Items2")})
        resources.ApplyResources(Me.Combo_BacklightBrightness_C700, "Combo_BacklightBrightness_C700")
        Me.Combo_BacklightBrightness_C700.Name = "Combo_BacklightBrightness_C700"
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.Name = "Label28"
        '
        'Combo_YAxis_C700
        '
        Me.Combo_YAxis_C700.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.Combo_YAxis_C700.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_YAxis_C700.FormattingEnabled = True
        Me.Combo_YAxis_C700.Items.AddRange(New Object() {resources.GetString("Combo_YAxis_C700.Items"), resources.GetString("Combo_YAxis_C700.Items1"), resources.GetString("Combo_YAxis_C700.Items2"), resources.GetString("Combo_YAxis_C700.Items3"), resources.GetString("Combo_YAxis_C700.Items4"), resources.GetString("Combo_YAxis_C700.Items5"), resources.GetString("Combo_YAxis_C700.Items6"), resources.GetString("Combo_YAxis_C700.Items7"), resources.GetString("Combo_YAxis_C700.Items8"), resources.GetString("Combo_YAxis_C700.Items9"), resources.GetString("Combo_YAxis_C700.Items10"), resources.GetString("Combo_YAxis_C700.Items11"), resources.GetString("Combo_YAxis_C700.Items12"), resources.GetString("Combo_YAxis_C700.Items13"), resources.GetString("Combo_YAxis_C700.Items14"), resources.GetString("Combo_YAxis_C700.Items15"), resources.GetString("Combo_YAxis_C700.Items16"), resources.GetString("Combo_YAxis_C700.Items17")})
        resources.ApplyResources(Me.Combo_YAxis_C700, "Combo_YAxis_C700")
        Me.Combo_YAxis_C700.Name = "Combo_YAxis_C700"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'Combo_AutoPowerOff_C700
        '
        Me.Combo_AutoPowerOff_C700.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.Combo_AutoPowerOff_C700.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_AutoPowerOff_C700.FormattingEnabled = True
        Me.Combo_AutoPowerOff_C700.Items.AddRange(New Object() {resources.GetString("Combo_AutoPowerOff_C700.Items"), resources.GetString("Combo_AutoPowerOff_C700.Items1"), resources.GetString("Combo_AutoPowerOff_C700.Items2"), resources.GetString("Combo_AutoPowerOff_C700.Items3")})
        resources.ApplyResources(Me.Combo_AutoPowerOff_C700, "Combo_AutoPowerOff_C700")
        Me.Combo_AutoPowerOff_C700.Name = "Combo_AutoPowerOff_C700"
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        '
        'Tab_Custom_C7000
        '
        Me.Tab_Custom_C7000.BackColor = System.Drawing.SystemColors.Control
        Me.Tab_Custom_C7000.Controls.Add(Me.Combo_LightUnit_C7000)
        Me.Tab_Custom_C7000.Controls.Add(Me.Label11)
        Me.Tab_Custom_C7000.Controls.Add(Me.Combo_YAxis_C7000)
        Me.Tab_Custom_C7000.Controls.Add(Me.Label40)
        Me.Tab_Custom_C7000.Controls.Add(Me.Combo_Language_C7000)
        Me.Tab_Custom_C7000.Controls.Add(Me.Label7)
        Me.Tab_Custom_C7000.Controls.Add(Me.Combo_BacklightOffTime_C7000)
        Me.Tab_Custom_C7000.Controls.Add(Me.Label8)
        Me.Tab_Custom_C7000.Controls.Add(Me.Combo_BacklightBrightness_C7000)
        Me.Tab_Custom_C7000.Controls.Add(Me.Label9)
        Me.Tab_Custom_C7000.Controls.Add(Me.Combo_AutoPowerOff_C7000)
        Me.Tab_Custom_C7000.Controls.Add(Me.Label10)
        resources.ApplyResources(Me.Tab_Custom_C7000, "Tab_Custom_C7000")
        Me.Tab_Custom_C7000.Name = "Tab_Custom_C7000"
        '
        'Combo_LightUnit_C7000
        '
        Me.Combo_LightUnit_C7000.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.Combo_LightUnit_C7000.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_LightUnit_C7000.FormattingEnabled = True
        Me.Combo_LightUnit_C7000.Items.AddRange(New Object() {resources.GetString("Combo_LightUnit_C7000.Items"), resources.GetString("Combo_LightUnit_C7000.Items1"), resources.GetString("Combo_LightUnit_C7000.Items2")})
        resources.ApplyResources(Me.Combo_LightUnit_C7000, "Combo_LightUnit_C7000")
        Me.Combo_LightUnit_C7000.Name = "Combo_LightUnit_C7000"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Combo_YAxis_C7000
        '
        Me.Combo_YAxis_C7000.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.Combo_YAxis_C7000.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_YAxis_C7000.FormattingEnabled = True
        Me.Combo_YAxis_C7000.Items.AddRange(New Object() {resources.GetString("Combo_YAxis_C7000.Items"), resources.GetString("Combo_YAxis_C7000.Items1"), resources.GetString("Combo_YAxis_C7000.Items2"), resources.GetString("Combo_YAxis_C7000.Items3"), resources.GetString("Combo_YAxis_C7000.Items4"), resources.GetString("Combo_YAxis_C7000.Items5"), resources.GetString("Combo_YAxis_C7000.Items6"), resources.GetString("Combo_YAxis_C7000.Items7"), resources.GetString("Combo_YAxis_C7000.Items8"), resources.GetString("Combo_YAxis_C7000.Items9"), resources.GetString("Combo_YAxis_C7000.Items10"), resources.GetString("Combo_YAxis_C7000.Items11"), resources.GetString("Combo_YAxis_C7000.Items12"), resources.GetString("Combo_YAxis_C7000.Items13"), resources.GetString("Combo_YAxis_C7000.Items14"), resources.GetString("Combo_YAxis_C7000.Items15"), resources.GetString("Combo_YAxis_C7000.Items16"), resources.GetString("Combo_YAxis_C7000.Items17")})
        resources.ApplyResources(Me.Combo_YAxis_C7000, "Combo_YAxis_C7000")
        Me.Combo_YAxis_C7000.Name = "Combo_YAxis_C7000"
        '
        'Label40
        '
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.Name = "Label40"
        '
        'Combo_Language_C7000
        '
        Me.Combo_Language_C7000.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.Combo_Language_C7000.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_Language_C7000.FormattingEnabled = True
        Me.Combo_Language_C7000.Items.AddRange(New Object() {resources.GetString("Combo_Language_C7000.Items"), resources.GetString("Combo_Language_C7000.Items1"), resources.GetString("Combo_Language_C7000.Items2")})
        resources.ApplyResources(Me.Combo_Language_C7000, "Combo_Language_C7000")
        Me.Combo_Language_C7000.Name = "Combo_Language_C7000"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Combo_BacklightOffTime_C7000
        '
        Me.Combo_BacklightOffTime_C7000.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.Combo_BacklightOffTime_C7000.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_BacklightOffTime_C7000.FormattingEnabled = True
        Me.Combo_BacklightOffTime_C7000.Items.AddRange(New Object() {resources.GetString("Combo_BacklightOffTime_C7000.Items"), resources.GetString("Combo_BacklightOffTime_C7000.Items1"), resources.GetString("Combo_BacklightOffTime_C7000.Items2"), resources.GetString("Combo_BacklightOffTime_C7000.Items3"), resources.GetString("Combo_BacklightOffTime_C7000.Items4"), resources.GetString("Combo_BacklightOffTime_C7000.Items5")})
        resources.ApplyResources(Me.Combo_BacklightOffTime_C7000, "Combo_BacklightOffTime_C7000")
        Me.Combo_BacklightOffTime_C7000.Name = "Combo_BacklightOffTime_C7000"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Combo_BacklightBrightness_C7000
        '
        Me.Combo_BacklightBrightness_C7000.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.Combo_BacklightBrightness_C7000.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_BacklightBrightness_C7000.FormattingEnabled = True
        Me.Combo_BacklightBrightness_C7000.Items.AddRange(New Object() {resources.GetString("Combo_BacklightBrightness_C7000.Items"), resources.GetString("Combo_BacklightBrightness_C7000.Items1"), resources.GetString("Combo_BacklightBrightness_C7000.Items2")})
        resources.ApplyResources(Me.Combo_BacklightBrightness_C7000, "Combo_BacklightBrightness_C7000")
        Me.Combo_BacklightBrightness_C7000.Name = "Combo_BacklightBrightness_C7000"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Combo_AutoPowerOff_C7000
        '
        Me.Combo_AutoPowerOff_C7000.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.Combo_AutoPowerOff_C7000.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_AutoPowerOff_C7000.FormattingEnabled = True
        Me.Combo_AutoPowerOff_C7000.Items.AddRange(New Object() {resources.GetString("Combo_AutoPowerOff_C7000.Items"), resources.GetString("Combo_AutoPowerOff_C7000.Items1"), resources.GetString("Combo_AutoPowerOff_C7000.Items2"), resources.GetString("Combo_AutoPowerOff_C7000.Items3")})
        resources.ApplyResources(Me.Combo_AutoPowerOff_C7000, "Combo_AutoPowerOff_C7000")
        Me.Combo_AutoPowerOff_C7000.Name = "Combo_AutoPowerOff_C7000"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Tab_PresetDigital_C700
        '
        Me.Tab_PresetDigital_C700.BackColor = System.Drawing.SystemColors.Control
        Me.Tab_PresetDigital_C700.Controls.Add(Me.Button_Edit_C700_D)
        Me.Tab_PresetDigital_C700.Controls.Add(Me.Combo_PresetEditSelect_C700_D)
        Me.Tab_PresetDigital_C700.Controls.Add(Me.Label30)
        Me.Tab_PresetDigital_C700.Controls.Add(Me.Group_PresetInforC700_D)
        resources.ApplyResources(Me.Tab_PresetDigital_C700, "Tab_PresetDigital_C700")
        Me.Tab_PresetDigital_C700.Name = "Tab_PresetDigital_C700"
        '
        'Button_Edit_C700_D
        '
        resources.ApplyResources(Me.Button_Edit_C700_D, "Button_Edit_C700_D")
        Me.Button_Edit_C700_D.Name = "Button_Edit_C700_D"
        Me.Button_Edit_C700_D.UseVisualStyleBackColor = True
        '
        'Combo_PresetEditSelect_C700_D
        '
        Me.Combo_PresetEditSelect_C700_D.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.Combo_PresetEditSelect_C700_D.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_PresetEditSelect_C700_D.FormattingEnabled = True
        Me.Combo_PresetEditSelect_C700_D.Items.AddRange(New Object() {resources.GetString("Combo_PresetEditSelect_C700_D.Items"), resources.GetString("Combo_PresetEditSelect_C700_D.Items1"), resources.GetString("Combo_PresetEditSelect_C700_D.Items2"), resources.GetString("Combo_PresetEditSelect_C700_D.Items3"), resources.GetString("Combo_PresetEditSelect_C700_D.Items4"), resources.GetString("Combo_PresetEditSelect_C700_D.Items5"), resources.GetString("Combo_PresetEditSelect_C700_D.Items6"), resources.GetString("Combo_PresetEditSelect_C700_D.Items7"), resources.GetString("Combo_PresetEditSelect_C700_D.Items8"), resources.GetString("Combo_PresetEditSelect_C700_D.Items9"), resources.GetString("Combo_PresetEditSelect_C700_D.Items10"), resources.GetString("Combo_PresetEditSelect_C700_D.Items11"), resources.GetString("Combo_PresetEditSelect_C700_D.Items12"), resources.GetString("Combo_PresetEditSelect_C700_D.Items13"), resources.GetString("Combo_PresetEditSelect_C700_D.Items14"), resources.GetString("Combo_PresetEditSelect_C700_D.Items15"), resources.GetString("Combo_PresetEditSelect_C700_D.Items16"), resources.GetString("Combo_PresetEditSelect_C700_D.Items17"), resources.GetString("Combo_PresetEditSelect_C700_D.Items18")})
        resources.ApplyResources(Me.Combo_PresetEditSelect_C700_D, "Combo_PresetEditSelect_C700_D")
        Me.Combo_PresetEditSelect_C700_D.Name = "Combo_PresetEditSelect_C700_D"
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.Name = "Label30"
        '
        'Group_PresetInforC700_D
        '
        Me.Group_PresetInforC700_D.Controls.Add(Me.Label37)
        Me.Group_PresetInforC700_D.Controls.Add(Me.Label_Preset_CC_D)
        Me.Group_PresetInforC700_D.Controls.Add(Me.Label35)
        Me.Group_PresetInforC700_D.Controls.Add(Me.Label_PresetTcp_C700_D)
        Me.Group_PresetInforC700_D.Controls.Add(Me.Label_Preset_LB_D)
        Me.Group_PresetInforC700_D.Controls.Add(Me.Label_CC_Unit_D)
        Me.Group_PresetInforC700_D.Controls.Add(Me.Label42)
        Me.Group_PresetInforC700_D.Controls.Add(Me.Label41)
        Me.Group_PresetInforC700_D.Controls.Add(Me.Label33)
        Me.Group_PresetInforC700_D.Controls.Add(Me.Label_PresetList_C700_D)
        Me.Group_PresetInforC700_D.Controls.Add(Me.Label31)
        resources.ApplyResources(Me.Group_PresetInforC700_D, "Group_PresetInforC700_D")
        Me.Group_PresetInforC700_D.Name = "Group_PresetInforC700_D"
        Me.Group_PresetInforC700_D.TabStop = False
        '
        'Label37
        '
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.Name = "Label37"
        '
        'Label_Preset_CC_D
        '
        Me.Label_Preset_CC_D.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label_Preset_CC_D, "Label_Preset_CC_D")
        Me.Label_Preset_CC_D.Name = "Label_Preset_CC_D"
        '
        'Label35
        '
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.Name = "Label35"
        '
        'Label_PresetTcp_C700_D
        '
        Me.Label_PresetTcp_C700_D.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label_PresetTcp_C700_D, "Label_PresetTcp_C700_D")
        Me.Label_PresetTcp_C700_D.Name = "Label_PresetTcp_C700_D"
        '
        'Label_Preset_LB_D
        '
        Me.Label_Preset_LB_D.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label_Preset_LB_D, "Label_Preset_LB_D")
        Me.Label_Preset_LB_D.Name = "Label_Preset_LB_D"
        '
        'Label_CC_Unit_D
        '
        resources.ApplyResources(Me.Label_CC_Unit_D, "Label_CC_Unit_D")
        Me.Label_CC_Unit_D.Name = "Label_CC_Unit_D"
        '
        'Label42
        '
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.Name = "Label42"
        '
        'Label41
        '
        resources.ApplyResources(Me.Label41, "Label41")
        Me.Label41.Name = "Label41"
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.Name = "Label33"
        '
        'Label_PresetList_C700_D
        '
        Me.Label_PresetList_C700_D.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label_PresetList_C700_D, "Label_PresetList_C700_D")
        Me.Label_PresetList_C700_D.Name = "Label_PresetList_C700_D"
        '
        'Label31
        '
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.Name = "Label31"
        '
        'Tab_PresetFilm_C700
        '
        Me.Tab_PresetFilm_C700.BackColor = System.Drawing.SystemColors.Control
        Me.Tab_PresetFilm_C700.Controls.Add(Me.Button_Edit_C700_F)
        Me.Tab_PresetFilm_C700.Controls.Add(Me.Combo_PresetEditSelect_C700_F)
        Me.Tab_PresetFilm_C700.Controls.Add(Me.Label46)
        Me.Tab_PresetFilm_C700.Controls.Add(Me.Group_PresetInforC700_F)
        resources.ApplyResources(Me.Tab_PresetFilm_C700, "Tab_PresetFilm_C700")
        Me.Tab_PresetFilm_C700.Name = "Tab_PresetFilm_C700"
        '
        'Button_Edit_C700_F
        '
        resources.ApplyResources(Me.Button_Edit_C700_F, "Button_Edit_C700_F")
        Me.Button_Edit_C700_F.Name = "Button_Edit_C700_F"
        Me.Button_Edit_C700_F.UseVisualStyleBackColor = True
        '
        'Combo_PresetEditSelect_C700_F
        '
        Me.Combo_PresetEditSelect_C700_F.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.Combo_PresetEditSelect_C700_F.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_PresetEditSelect_C700_F.FormattingEnabled = True
        Me.Combo_PresetEditSelect_C700_F.Items.AddRange(New Object() {resources.GetString("Combo_PresetEditSelect_C700_F.Items"), resources.GetString("Combo_PresetEditSelect_C700_F.Items1"), resources.GetString("Combo_PresetEditSelect_C700_F.Items2"), resources.GetString("Combo_PresetEditSelect_C700_F.Items3"), resources.GetString("Combo_PresetEditSelect_C700_F.Items4"), resources.GetString("Combo_PresetEditSelect_C700_F.Items5"), resources.GetString("Combo_PresetEditSelect_C700_F.Items6"), resources.GetString("Combo_PresetEditSelect_C700_F.Items7"), resources.GetString("Combo_PresetEditSelect_C700_F.Items8"), resources.GetString("Combo_PresetEditSelect_C700_F.Items9"), resources.GetString("Combo_PresetEditSelect_C700_F.Items10"), resources.GetString("Combo_PresetEditSelect_C700_F.Items11"), resources.GetString("Combo_PresetEditSelect_C700_F.Items12"), resources.GetString("Combo_PresetEditSelect_C700_F.Items13"), resources.GetString("Combo_PresetEditSelect_C700_F.Items14"), resources.GetString("Combo_PresetEditSelect_C700_F.Items15"), resources.GetString("Combo_PresetEditSelect_C700_F.Items16"), resources.GetString("Combo_PresetEditSelect_C700_F.Items17"), resources.GetString("Combo_PresetEditSelect_C700_F.Items18")})
        resources.ApplyResources(Me.Combo_PresetEditSelect_C700_F, "Combo_PresetEditSelect_C700_F")
        Me.Combo_PresetEditSelect_C700_F.Name = "Combo_PresetEditSelect_C700_F"
        '
        'Label46
        '
        resources.ApplyResources(Me.Label46, "Label46")
        Me.Label46.Name = "Label46"
        '
        'Group_PresetInforC700_F
        '
        Me.Group_PresetInforC700_F.Controls.Add(Me.Label47)
        Me.Group_PresetInforC700_F.Controls.Add(Me.Label_Preset_CC_F)
        Me.Group_PresetInforC700_F.Controls.Add(Me.Label51)
        Me.Group_PresetInforC700_F.Controls.Add(Me.Label_PresetTcp_C700_F)
        Me.Group_PresetInforC700_F.Controls.Add(Me.Label_Preset_LB_F)
        Me.Group_PresetInforC700_F.Controls.Add(Me.Label_CC_Unit_F)
        Me.Group_PresetInforC700_F.Controls.Add(Me.Label57)
        Me.Group_PresetInforC700_F.Controls.Add(Me.Label58)
        Me.Group_PresetInforC700_F.Controls.Add(Me.Label59)
        Me.Group_PresetInforC700_F.Controls.Add(Me.Label_PresetList_C700_F)
        Me.Group_PresetInforC700_F.Controls.Add(Me.Label61)
        resources.ApplyResources(Me.Group_PresetInforC700_F, "Group_PresetInforC700_F")
        Me.Group_PresetInforC700_F.Name = "Group_PresetInforC700_F"
        Me.Group_PresetInforC700_F.TabStop = False
        '
        'Label47
        '
        resources.ApplyResources(Me.Label47, "Label47")
        Me.Label47.Name = "Label47"
        '
        'Label_Preset_CC_F
        '
        Me.Label_Preset_CC_F.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label_Preset_CC_F, "Label_Preset_CC_F")
        Me.Label_Preset_CC_F.Name = "Label_Preset_CC_F"
        '
        'Label51
        '
        resources.ApplyResources(Me.Label51, "Label51")
        Me.Label51.Name = "Label51"
        '
        'Label_PresetTcp_C700_F
        '
        Me.Label_PresetTcp_C700_F.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label_PresetTcp_C700_F, "Label_PresetTcp_C700_F")
        Me.Label_PresetTcp_C700_F.Name = "Label_PresetTcp_C700_F"
        '
        'Label_Preset_LB_F
        '
        Me.Label_Preset_LB_F.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label_Preset_LB_F, "Label_Preset_LB_F")
        Me.Label_Preset_LB_F.Name = "Label_Preset_LB_F"
        '
        'Label_CC_Unit_F
        '
        resources.ApplyResources(Me.Label_CC_Unit_F, "Label_CC_Unit_F")
        Me.Label_CC_Unit_F.Name = "Label_CC_Unit_F"
        '
        'Label57
        '
        resources.ApplyResources(Me.Label57, "Label57")
        Me.Label57.Name = "Label57"
        '
        'Label58
        '
        resources.ApplyResources(Me.Label58, "Label58")
        Me.Label58.Name = "Label58"
        '
        'Label59
        '
        resources.ApplyResources(Me.Label59, "Label59")
        Me.Label59.Name = "Label59"
        '
        'Label_PresetList_C700_F
        '
        Me.Label_PresetList_C700_F.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label_PresetList_C700_F, "Label_PresetList_C700_F")
        Me.Label_PresetList_C700_F.Name = "Label_PresetList_C700_F"
        '
        'Label61
        '
        resources.ApplyResources(Me.Label61, "Label61")
        Me.Label61.Name = "Label61"
        '
        'Tab_Preset2deg_C7000
        '
        Me.Tab_Preset2deg_C7000.BackColor = System.Drawing.SystemColors.Control
        Me.Tab_Preset2deg_C7000.Controls.Add(Me.Combo_PresetEditSelect_C7000_2D)
        Me.Tab_Preset2deg_C7000.Controls.Add(Me.Label32)
        Me.Tab_Preset2deg_C7000.Controls.Add(Me.Button_Edit_C7000_2D)
        Me.Tab_Preset2deg_C7000.Controls.Add(Me.Group_PresetInforC7000_2D)
        resources.ApplyResources(Me.Tab_Preset2deg_C7000, "Tab_Preset2deg_C7000")
        Me.Tab_Preset2deg_C7000.Name = "Tab_Preset2deg_C7000"
        '
        'Combo_PresetEditSelect_C7000_2D
        '
        Me.Combo_PresetEditSelect_C7000_2D.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.Combo_PresetEditSelect_C7000_2D.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_PresetEditSelect_C7000_2D.FormattingEnabled = True
        Me.Combo_PresetEditSelect_C7000_2D.Items.AddRange(New Object() {resources.GetString("Combo_PresetEditSelect_C7000_2D.Items"), resources.GetString("Combo_PresetEditSelect_C7000_2D.Items1"), resources.GetString("Combo_PresetEditSelect_C7000_2D.Items2"), resources.GetString("Combo_PresetEditSelect_C7000_2D.Items3"), resources.GetString("Combo_PresetEditSelect_C7000_2D.Items4"), resources.GetString("Combo_PresetEditSelect_C7000_2D.Items5"), resources.GetString("Combo_PresetEditSelect_C7000_2D.Items6"), resources.GetString("Combo_PresetEditSelect_C7000_2D.Items7"), resources.GetString("Combo_PresetEditSelect_C7000_2D.Items8"), resources.GetString("Combo_PresetEditSelect_C7000_2D.Items9"), resources.GetString("Combo_PresetEditSelect_C7000_2D.Items10"), resources.GetString("Combo_PresetEditSelect_C7000_2D.Items11"), resources.GetString("Combo_PresetEditSelect_C7000_2D.Items12"), resources.GetString("Combo_PresetEditSelect_C7000_2D.Items13"), resources.GetString("Combo_PresetEditSelect_C7000_2D.Items14"), resources.GetString("Combo_PresetEditSelect_C7000_2D.Items15"), resources.GetString("Combo_PresetEditSelect_C7000_2D.Items16"), resources.GetString("Combo_PresetEditSelect_C7000_2D.Items17"), resources.GetString("Combo_PresetEditSelect_C7000_2D.Items18")})
        resources.ApplyResources(Me.Combo_PresetEditSelect_C7000_2D, "Combo_PresetEditSelect_C7000_2D")
        Me.Combo_PresetEditSelect_C7000_2D.Name = "Combo_PresetEditSelect_C7000_2D"
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.Name = "Label32"
        '
        'Button_Edit_C7000_2D
        '
        resources.ApplyResources(Me.Button_Edit_C7000_2D, "Button_Edit_C7000_2D")
        Me.Button_Edit_C7000_2D.Name = "Button_Edit_C7000_2D"
        Me.Button_Edit_C7000_2D.UseVisualStyleBackColor = True
        '
        'Group_PresetInforC7000_2D
        '
        Me.Group_PresetInforC7000_2D.Controls.Add(Me.Label_PresetInfor_2D)
        resources.ApplyResources(Me.Group_PresetInforC7000_2D, "Group_PresetInforC7000_2D")
        Me.Group_PresetInforC7000_2D.Name = "Group_PresetInforC7000_2D"
        Me.Group_PresetInforC7000_2D.TabStop = False
        '
        'Label_PresetInfor_2D
        '
        resources.ApplyResources(Me.Label_PresetInfor_2D, "Label_PresetInfor_2D")
        Me.Label_PresetInfor_2D.Name = "Label_PresetInfor_2D"
        '
        'Tab_Preset10deg_C7000
        '
        Me.Tab_Preset10deg_C7000.BackColor = System.Drawing.SystemColors.Control
        Me.Tab_Preset10deg_C7000.Controls.Add(Me.Combo_PresetEditSelect_C7000_10D)
        Me.Tab_Preset10deg_C7000.Controls.Add(Me.Label19)
        Me.Tab_Preset10deg_C7000.Controls.Add(Me.Button_Edit_C7000_10D)
        Me.Tab_Preset10deg_C7000.Controls.Add(Me.Group_PresetInforC7000_10D)
        resources.ApplyResources(Me.Tab_Preset10deg_C7000, "Tab_Preset10deg_C7000")
        Me.Tab_Preset10deg_C7000.Name = "Tab_Preset10deg_C7000"
        '
        'Combo_PresetEditSelect_C7000_10D
        '
        Me.Combo_PresetEditSelect_C7000_10D.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.Combo_PresetEditSelect_C7000_10D.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_PresetEditSelect_C7000_10D.FormattingEnabled = True
        Me.Combo_PresetEditSelect_C7000_10D.Items.AddRange(New Object() {resources.GetString("Combo_PresetEditSelect_C7000_10D.Items"), resources.GetString("Combo_PresetEditSelect_C7000_10D.Items1"), resources.GetString("Combo_PresetEditSelect_C7000_10D.Items2"), resources.GetString("Combo_PresetEditSelect_C7000_10D.Items3"), resources.GetString("Combo_PresetEditSelect_C7000_10D.Items4"), resources.GetString("Combo_PresetEditSelect_C7000_10D.Items5"), resources.GetString("Combo_PresetEditSelect_C7000_10D.Items6"), resources.GetString("Combo_PresetEditSelect_C7000_10D.Items7"), resources.GetString("Combo_PresetEditSelect_C7000_10D.Items8"), resources.GetString("Combo_PresetEditSelect_C7000_10D.Items9"), resources.GetString("Combo_PresetEditSelect_C7000_10D.Items10"), resources.GetString("Combo_PresetEditSelect_C7000_10D.Items11"), resources.GetString("Combo_PresetEditSelect_C7000_10D.Items12"), resources.GetString("Combo_PresetEditSelect_C7000_10D.Items13"), resources.GetString("Combo_PresetEditSelect_C7000_10D.Items14"), resources.GetString("Combo_PresetEditSelect_C7000_10D.Items15"), resources.GetString("Combo_PresetEditSelect_C7000_10D.Items16"), resources.GetString("Combo_PresetEditSelect_C7000_10D.Items17"), resources.GetString("Combo_PresetEditSelect_C7000_10D.Items18")})
        resources.ApplyResources(Me.Combo_PresetEditSelect_C7000_10D, "Combo_PresetEditSelect_C7000_10D")
        Me.Combo_PresetEditSelect_C7000_10D.Name = "Combo_PresetEditSelect_C7000_10D"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'Button_Edit_C7000_10D
        '
        resources.ApplyResources(Me.Button_Edit_C7000_10D, "Button_Edit_C7000_10D")
        Me.Button_Edit_C7000_10D.Name = "Button_Edit_C7000_10D"
        Me.Button_Edit_C7000_10D.UseVisualStyleBackColor = True
        '
        'Group_PresetInforC7000_10D
        '
        Me.Group_PresetInforC7000_10D.Controls.Add(Me.Label_PresetInfor_10D)
        resources.ApplyResources(Me.Group_PresetInforC7000_10D, "Group_PresetInforC7000_10D")
        Me.Group_PresetInforC7000_10D.Name = "Group_PresetInforC7000_10D"
        Me.Group_PresetInforC7000_10D.TabStop = False
        '
        'Label_PresetInfor_10D
        '
        resources.ApplyResources(Me.Label_PresetInfor_10D, "Label_PresetInfor_10D")
        Me.Label_PresetInfor_10D.Name = "Label_PresetInfor_10D"
        '
        'Tab_HW
        '
        Me.Tab_HW.BackColor = System.Drawing.SystemColors.Control
        Me.Tab_HW.Controls.Add(Me.Combo_ViewAngle)
        Me.Tab_HW.Controls.Add(Me.Label_ViewAngle)
        Me.Tab_HW.Controls.Add(Me.Text_UserInfor)
        Me.Tab_HW.Controls.Add(Me.Label14)
        resources.ApplyResources(Me.Tab_HW, "Tab_HW")
        Me.Tab_HW.Name = "Tab_HW"
        '
        'Combo_ViewAngle
        '
        Me.Combo_ViewAngle.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.Combo_ViewAngle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_ViewAngle.FormattingEnabled = True
        Me.Combo_ViewAngle.Items.AddRange(New Object() {resources.GetString("Combo_ViewAngle.Items"), resources.GetString("Combo_ViewAngle.Items1")})
        resources.ApplyResources(Me.Combo_ViewAngle, "Combo_ViewAngle")
        Me.Combo_ViewAngle.Name = "Combo_ViewAngle"
        '
        'Label_ViewAngle
        '
        resources.ApplyResources(Me.Label_ViewAngle, "Label_ViewAngle")
        Me.Label_ViewAngle.Name = "Label_ViewAngle"
        '
        'Text_UserInfor
        '
        Me.Text_UserInfor.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        resources.ApplyResources(Me.Text_UserInfor, "Text_UserInfor")
        Me.Text_UserInfor.Name = "Text_UserInfor"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'Tab_Init
        '
        Me.Tab_Init.BackColor = System.Drawing.SystemColors.Control
        Me.Tab_Init.Controls.Add(Me.Button_CustomDefault)
        Me.Tab_Init.Controls.Add(Me.Button_AllDefault)
        resources.ApplyResources(Me.Tab_Init, "Tab_Init")
        Me.Tab_Init.Name = "Tab_Init"
        '
        'Button_CustomDefault
        '
        resources.ApplyResources(Me.Button_CustomDefault, "Button_CustomDefault")
        Me.Button_CustomDefault.Name = "Button_CustomDefault"
        Me.Button_CustomDefault.UseVisualStyleBackColor = True
        '
        'Button_AllDefault
        '
        resources.ApplyResources(Me.Button_AllDefault, "Button_AllDefault")
        Me.Button_AllDefault.Name = "Button_AllDefault"
        Me.Button_AllDefault.UseVisualStyleBackColor = True
        '
        'Button_OK
        '
        resources.ApplyResources(Me.Button_OK, "Button_OK")
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'Button_Cancel
        '
        Me.Button_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.Button_Cancel, "Button_Cancel")
        Me.Button_Cancel.Name = "Button_Cancel"
        Me.Button_Cancel.UseVisualStyleBackColor = True
        '
        'Check_InputValue_Timer
        '
        Me.Check_InputValue_Timer.Interval = 200
        '
        'frm_Setting
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Button_Cancel)
        Me.Controls.Add(Me.Button_OK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Setting"
        Me.TabControl1.ResumeLayout(False)
        Me.Tab_ToolBox1_C700.ResumeLayout(False)
        Me.Tab_ToolBox1_C700.PerformLayout()
        Me.Tab_ToolBox_C7000.ResumeLayout(False)
        Me.Tab_ToolBox_C7000.PerformLayout()
        Me.Tab_ToolBox2_C700.ResumeLayout(False)
        Me.Tab_Custom1_C700.ResumeLayout(False)
        Me.Tab_Custom2_C700.ResumeLayout(False)
        Me.Tab_Custom_C7000.ResumeLayout(False)
        Me.Tab_PresetDigital_C700.ResumeLayout(False)
        Me.Group_PresetInforC700_D.ResumeLayout(False)
        Me.Tab_PresetFilm_C700.ResumeLayout(False)
        Me.Group_PresetInforC700_F.ResumeLayout(False)
        Me.Tab_Preset2deg_C7000.ResumeLayout(False)
        Me.Group_PresetInforC7000_2D.ResumeLayout(False)
        Me.Tab_Preset10deg_C7000.ResumeLayout(False)
        Me.Group_PresetInforC7000_10D.ResumeLayout(False)
        Me.Tab_HW.ResumeLayout(False)
        Me.Tab_HW.PerformLayout()
        Me.Tab_Init.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents Tab_ToolBox1_C700 As System.Windows.Forms.TabPage
    Friend WithEvents Tab_ToolBox2_C700 As System.Windows.Forms.TabPage
    Friend WithEvents Tab_Init As System.Windows.Forms.TabPage
    Friend WithEvents Button_OK As System.Windows.Forms.Button

    Friend WithEvents Button_Cancel As System.Windows.Forms.Button
    Friend WithEvents Tab_Custom1_C700 As System.Windows.Forms.TabPage

    Friend WithEvents Tab_HW As System.Windows.Forms.TabPage
    Friend WithEvents Combo_StdZoneD As System.Windows.Forms.ComboBox
    Friend WithEvents Label_ZoneD As System.Windows.Forms.Label
    Friend WithEvents Combo_StdZoneC As System.Windows.Forms.ComboBox
    Friend WithEvents Combo_CtrZoneC As System.Windows.Forms.ComboBox
    Friend WithEvents Label_ZoneC As System.Windows.Forms.Label
    Friend WithEvents Combo_StdZoneB As System.Windows.Forms.ComboBox
    Friend WithEvents Combo_CtrZoneB As System.Windows.Forms.ComboBox
    Friend WithEvents Label_ZoneB As System.Windows.Forms.Label
    Friend WithEvents Combo_StdZoneA As System.Windows.Forms.ComboBox
    Friend WithEvents Combo_CtrZoneA As System.Windows.Forms.ComboBox
    Friend WithEvents Label_ZoneA As System.Windows.Forms.Label
    Friend WithEvents Combo_StdChannel As System.Windows.Forms.ComboBox
    Friend WithEvents Combo_CtrChannel As System.Windows.Forms.ComboBox
    Friend WithEvents Label_Ctr As System.Windows.Forms.Label
    Friend WithEvents Label_Std As System.Windows.Forms.Label
    Friend WithEvents Label_Channel As System.Windows.Forms.Label
    Friend WithEvents Combo_YAxis_C700 As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Button_AllDefault As System.Windows.Forms.Button
    Friend WithEvents Combo_LightUnit_C700 As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Combo_LightFilter As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Combo_LensFilter As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Combo_LBStep_C700 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Combo_ShutterSpeedStep_C700 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Tab_Custom2_C700 As System.Windows.Forms.TabPage
    Friend WithEvents Label_RadioTrigger As System.Windows.Forms.Label
    Friend WithEvents Combo_Language_C700 As System.Windows.Forms.ComboBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Combo_BacklightOffTime_C700 As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Combo_BacklightBrightness_C700 As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Combo_AutoPowerOff_C700 As System.Windows.Forms.ComboBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Combo_RadioTrigger As System.Windows.Forms.ComboBox
    Friend WithEvents Tab_Custom_C7000 As System.Windows.Forms.TabPage
    Friend WithEvents Combo_LightUnit_C7000 As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Combo_YAxis_C7000 As System.Windows.Forms.ComboBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Combo_Language_C7000 As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Combo_BacklightOffTime_C7000 As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Combo_BacklightBrightness_C7000 As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Combo_AutoPowerOff_C7000 As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Tab_PresetDigital_C700 As System.Windows.Forms.TabPage
    Friend WithEvents Combo_PresetEditSelect_C700_D As System.Windows.Forms.ComboBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Group_PresetInforC700_D As System.Windows.Forms.GroupBox
    Friend WithEvents Label_Preset_CC_D As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label_PresetTcp_C700_D As System.Windows.Forms.Label
    Friend WithEvents Label_Preset_LB_D As System.Windows.Forms.Label
    Friend WithEvents Label_CC_Unit_D As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label_PresetList_C700_D As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Tab_PresetFilm_C700 As System.Windows.Forms.TabPage
    Friend WithEvents Combo_PresetEditSelect_C700_F As System.Windows.Forms.ComboBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Group_PresetInforC700_F As System.Windows.Forms.GroupBox
    Friend WithEvents Label_Preset_CC_F As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label_PresetTcp_C700_F As System.Windows.Forms.Label
    Friend WithEvents Label_Preset_LB_F As System.Windows.Forms.Label
    Friend WithEvents Label_CC_Unit_F As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label_PresetList_C700_F As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Tab_Preset10deg_C7000 As System.Windows.Forms.TabPage
    Friend WithEvents Tab_Preset2deg_C7000 As System.Windows.Forms.TabPage
    Friend WithEvents Combo_PresetEditSelect_C7000_2D As System.Windows.Forms.ComboBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Button_Edit_C7000_2D As System.Windows.Forms.Button
    Friend WithEvents Group_PresetInforC7000_2D As System.Windows.Forms.GroupBox
    Friend WithEvents Combo_PresetEditSelect_C7000_10D As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Button_Edit_C7000_10D As System.Windows.Forms.Button
    Friend WithEvents Group_PresetInforC7000_10D As System.Windows.Forms.GroupBox
    Friend WithEvents Combo_ViewAngle As System.Windows.Forms.ComboBox
    Friend WithEvents Label_ViewAngle As System.Windows.Forms.Label
    Friend WithEvents Text_UserInfor As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Combo_PresetSelect2deg_C7000 As System.Windows.Forms.ComboBox
    Friend WithEvents Combo_PresetSelect10deg_C7000 As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label_PresetInfor_2D As System.Windows.Forms.Label
    Friend WithEvents Label_PresetInfor_10D As System.Windows.Forms.Label
    Friend WithEvents Combo_PresetSelectFilm_C700 As System.Windows.Forms.ComboBox
    Friend WithEvents Combo_PresetSelectDigi_C700 As System.Windows.Forms.ComboBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Combo_DegitalFile As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Combo_WB_CC As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Combo_WB_LB As System.Windows.Forms.ComboBox
    Friend WithEvents Tab_ToolBox_C7000 As System.Windows.Forms.TabPage
    Friend WithEvents Combo_ExposureTime As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Combo_ShutterSpeed As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Button_Edit_C700_F As System.Windows.Forms.Button
    Friend WithEvents Button_Edit_C700_D As System.Windows.Forms.Button
    Friend WithEvents Button_CustomDefault As System.Windows.Forms.Button
    Friend WithEvents TextBox_MemoryTitle_C700 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_MemoryTitle_C7000 As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Check_InputValue_Timer As System.Windows.Forms.Timer
End Class
