Imports System.Reflection

''' <summary>
''' Setting with the meter stand-in: frm_Setting reads and writes the meter's settings and presets,
''' frm_PresetEdit_C7000 recomputes a preset, frm_MemorySelect fills one from a stored reading, and the
''' two defaults reset the meter.
''' </summary>
Public Class SettingTests
    Private Shared Sub Send(Cmd As String, Optional Kind As Class_USBCtr.CMD_TYPE = Class_USBCtr.CMD_TYPE.CMD_NORMAL)
        ' Sends a raw command through the program's USB control and requires a zero result; the
        ' reply goes into Response.
        Assert.Equal(0L, USBCtr.CommandCtr_String(Cmd, Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Kind))
    End Sub

    ''' <summary>Clicks Setting in the main window; Act gets frm_Setting while it is shown, after the
    ''' program has taken the meter for a CL-70F.</summary>
    Private Shared Sub InSetting(Act As Action(Of frm_Setting))
        ' The test fails unless the program has taken the meter for a CL-70F before Act runs.
        FromMainWindow(Of frm_Setting)(TestProgram.MainForm().Button_Setting,
            Sub(Dlg)
                Assert.Equal(MODEL_CODE.MODEL_C7000, ModelType)
                Act(Dlg)
            End Sub)
    End Sub

    ''' <summary>The values of Key in every [Section] of the state file, in order.</summary>
    Private Shared Function States(Meter As MeterStandIn, Section As String, Key As String) As String()
        ' Each "[...]" header switches Inside on only when it matches the section exactly, e.g.
        ' "[preset 0 01]". Keys must be followed by " =", so "y" does not match "y_axis = 17". The
        ' value is what follows "Key =", trimmed: "tcp = 5600.2" gives "5600.2".
        Dim Found As New List(Of String)
        Dim Inside = False
        For Each Line In File.ReadAllLines(Meter.StatePath)
            If Line.StartsWith("[") Then
                Inside = (Line.Trim() = "[" & Section & "]")
            ElseIf Inside AndAlso Line.StartsWith(Key & " =") Then
                Found.Add(Line.Substring(Key.Length + 2).Trim())
            End If
        Next
        Return Found.ToArray()
    End Function

    Private Shared Function State(Meter As MeterStandIn, Section As String, Key As String) As String
        ' The first value found; if none exists, indexing the empty array throws.
        Return States(Meter, Section, Key)(0)
    End Function

    Private Shared Sub Pump(Ms As Integer)
        ' Processes window messages for Ms milliseconds, so timer-driven checks on the form can
        ' run between assertions.
        Dim Until = Date.Now.AddMilliseconds(Ms)
        Do While Date.Now < Until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>Calls a handler or step the form keeps private (a focus loss, the code behind a confirmation).</summary>
    Private Shared Sub Run(Form As Form, Name As String, ParamArray Args() As Object)
        ' Args are passed as the private method's parameters, e.g. a null sender and
        ' EventArgs.Empty for a focus-loss handler.
        Form.GetType().GetMethod(Name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Form, Args)
    End Sub

    <Fact>
    Public Sub Opening_ShowsTheMetersSettingsAndPresets()
        Using Meter As New MeterStandIn()
            InSetting(Sub(Dlg)
                Assert.Equal({"Tab_ToolBox_C7000", "Tab_Custom_C7000", "Tab_Preset2deg_C7000", "Tab_Preset10deg_C7000", "Tab_HW", "Tab_Init"},
                             Dlg.TabControl1.TabPages.Cast(Of TabPage).Select(Function(p) p.Name))
                Dim M = Function(Key As String) State(Meter, "meter", Key)
                Assert.Equal(M("memory_title"), Dlg.TextBox_MemoryTitle_C7000.Text)
                Assert.Equal(CInt(M("exposure")), Dlg.Combo_ExposureTime.SelectedIndex)
                ' The meter stores the shutter as text like "0,10": Substring(2) gives "10", which
                ' is combo index 9, as the OK test confirms in the other direction.
                Assert.Equal(CInt(M("shutter").Substring(2)) - 1, Dlg.Combo_ShutterSpeed.SelectedIndex)
                Assert.Equal(CInt(M("y_axis")), Dlg.Combo_YAxis_C7000.SelectedIndex)
                Assert.Equal(CInt(M("power_off")), Dlg.Combo_AutoPowerOff_C7000.SelectedIndex)
                Assert.Equal(CInt(M("backlight")), Dlg.Combo_BacklightBrightness_C7000.SelectedIndex)
                Assert.Equal(CInt(M("backlight_off")), Dlg.Combo_BacklightOffTime_C7000.SelectedIndex)
                Assert.Equal(CInt(M("language")), Dlg.Combo_Language_C7000.SelectedIndex)
                Assert.Equal(M("user_info"), Dlg.Text_UserInfor.Text)
                Assert.Equal(CInt(M("view_angle")), Dlg.Combo_ViewAngle.SelectedIndex)
                ' The preset in use, and the summary of the first preset of each kind.
                Assert.Equal(M("preset_2deg") & " " & State(Meter, "preset 0 " & M("preset_2deg"), "title"), Dlg.Combo_PresetSelect2deg_C7000.Text)
                Assert.Equal(5, Dlg.Combo_PresetEditSelect_C7000_10D.Items.Count)
                Assert.Equal("01 " & State(Meter, "preset 0 01", "title"), Dlg.Group_PresetInforC7000_2D.Text)
                ' The summary shows the stored Tcp converted to a whole number with CInt.
                Assert.Contains("Tcp=" & CInt(State(Meter, "preset 0 01", "tcp")) & "K", Dlg.Label_PresetInfor_2D.Text)
                Assert.Contains("Tcp=" & CInt(State(Meter, "preset 1 01", "tcp")) & "K", Dlg.Label_PresetInfor_10D.Text)
                Assert.False(Dlg.Label11.Visible)
                Assert.Equal(Dlg.Combo_LightUnit_C7000.Top, Dlg.Combo_YAxis_C7000.Top)
            End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub Ok_WritesTheChangesAndTheNextOpeningShowsThem()
        Using Meter As New MeterStandIn()
            Dim Preset2 As String = Nothing, Preset10 As String = Nothing
            Dim Closed As frm_Setting = Nothing
            ' Normalises space-separated numbers by parsing each as Single and formatting it
            ' round-trip, so spacing and trailing zeros cannot make equal presets look different,
            ' e.g. "12.50  3" gives "12.5 3".
            Dim Numbers = Function(v As String) String.Join(" ", v.Split({" "c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(n) CSng(n).ToString("R")))
            Dim Preset = Function() {"title", "tcp", "duv", "y", "peak", "ra", "r", "ppfd"}.Select(Function(k) If(k = "title", State(Meter, "preset 1 01", k), Numbers(State(Meter, "preset 1 01", k)))).ToArray()
            ' The 10° preset 01 as it was before the dialog writes anything.
            Dim Kept = Preset()
            InSetting(Sub(Dlg)
                Closed = Dlg
                With Dlg
                    ' Picks the last preset of each kind; the first two characters of the combo
                    ' text are its number.
                    .Combo_PresetSelect2deg_C7000.SelectedIndex = .Combo_PresetSelect2deg_C7000.Items.Count - 1
                    .Combo_PresetSelect10deg_C7000.SelectedIndex = .Combo_PresetSelect10deg_C7000.Items.Count - 1
                    Preset2 = .Combo_PresetSelect2deg_C7000.Text.Substring(0, 2)
                    Preset10 = .Combo_PresetSelect10deg_C7000.Text.Substring(0, 2)
                    .TextBox_MemoryTitle_C7000.Text = "NEW TITLE"
                    .Combo_ExposureTime.SelectedIndex = 2
                    .Combo_ShutterSpeed.SelectedIndex = 9
                    .Combo_YAxis_C7000.SelectedIndex = 17
                    .Combo_AutoPowerOff_C7000.SelectedIndex = 3
                    .Combo_BacklightBrightness_C7000.SelectedIndex = 2
                    .Combo_BacklightOffTime_C7000.SelectedIndex = 5
                    .Combo_Language_C7000.SelectedIndex = 2
                    .Text_UserInfor.Text = "LAB 2"
                    .Combo_ViewAngle.SelectedIndex = 1
                    .Button_OK.PerformClick()
                End With
            End Sub)
            ' OK closes the dialog and disposes it.
            Assert.True(Closed.IsDisposed)
            ' Shutter index 9 must be written as "0,10"; every other value is the combo index or
            ' the text that was entered.
            Dim Expected = {Preset2, Preset10, "NEW TITLE", "2", "0,10", "17", "3", "2", "5", "2", "LAB 2", "1"}
            Assert.Equal(Expected, {"preset_2deg", "preset_10deg", "memory_title", "exposure", "shutter", "y_axis", "power_off", "backlight", "backlight_off", "language", "user_info", "view_angle"}.Select(Function(k) State(Meter, "meter", k)))
            ' The EPw blocks carry the presets back unchanged.
            Assert.Equal(Kept, Preset())

            ' Opening Setting again must read the new values back from the meter.
            InSetting(Sub(Again)
                Assert.Equal("NEW TITLE", Again.TextBox_MemoryTitle_C7000.Text)
                Assert.Equal(9, Again.Combo_ShutterSpeed.SelectedIndex)
                Assert.Equal(17, Again.Combo_YAxis_C7000.SelectedIndex)
                Assert.Equal(1, Again.Combo_ViewAngle.SelectedIndex)
                Assert.Equal(Preset2, Again.Combo_PresetSelect2deg_C7000.Text.Substring(0, 2))
            End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub Ok_IsDisabledWhileTitleOrUserInformationIsInvalid()
        Using Meter As New MeterStandIn()
            InSetting(Sub(Dlg)
                ' Waits first so the form's own validation has run before the initial state is
                ' checked.
                Pump(400)
                Assert.True(Dlg.Button_OK.Enabled)
                Dlg.TextBox_MemoryTitle_C7000.Text = ""
                Pump(400)
                Assert.False(Dlg.Button_OK.Enabled)
                ' "A-1. b" is an accepted title, but "LAB_2" is a rejected user text; OK only
                ' turns back on once the user text is "LAB 2".
                Dlg.TextBox_MemoryTitle_C7000.Text = "A-1. b"
                Dlg.Text_UserInfor.Text = "LAB_2"
                Pump(400)
                Assert.False(Dlg.Button_OK.Enabled)
                Dlg.Text_UserInfor.Text = "LAB 2"
                Pump(400)
                Assert.True(Dlg.Button_OK.Enabled)
            End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub EditingTcpDuvAndY_RecomputesTheSummaryAndOkWritesIt()
        Using Meter As New MeterStandIn()
            InSetting(Sub(Dlg)
                ' Works on the 2° tab, so the edit applies to preset 01 of section "preset 0 01".
                Dlg.TabControl1.SelectedTab = Dlg.Tab_Preset2deg_C7000
                WhileShown(Of frm_PresetEdit_C7000)(
                    Sub() Dlg.Button_Edit_C7000_2D.PerformClick(),
                    Sub(Edit)
                        Assert.Equal("01", Edit.Label_PresetNumber.Text)
                        Assert.Equal(State(Meter, "preset 0 01", "title"), Edit.TextBox_Title.Text)
                        Dim Before = Edit.Label_PresetInfor.Text
                        Edit.TextBox_Tcp.Text = "4000"
                        ' Each field's private focus-loss handler is invoked directly, with a null
                        ' sender, to do what a real focus change would; each one recomputes the
                        ' preset.
                        Run(Edit, "TextBox_Tcp_LostFocus", Nothing, EventArgs.Empty)
                        Edit.TextBox_Duv.Text = "0"
                        Run(Edit, "TextBox_Duv_LostFocus", Nothing, EventArgs.Empty)
                        Edit.TextBox_Y.Text = "2000"
                        Run(Edit, "TextBox_Y_LostFocus", Nothing, EventArgs.Empty)
                        ' 4000 K on the Planckian locus: x 0.3805, y 0.3768.
                        With Edit.PresetValue
                            Assert.InRange(.CIE1931.x_Value, 0.378F, 0.383F)
                            Assert.InRange(.CIE1931.y_Value, 0.374F, 0.38F)
                            Assert.Equal(2000.0F, .Lux)
                            ' X must equal Y·x/y, e.g. with x 0.3805 and y 0.3768, 2000 × 1.0098 ≈
                            ' 2019.6.
                            Assert.Equal(2000 * .CIE1931.x_Value / .CIE1931.y_Value, .TristimulusValue.X_Value, 3)
                        End With
                        Assert.NotEqual(Before, Edit.Label_PresetInfor.Text)
                        Assert.Contains("Tcp=4000K", Edit.Label_PresetInfor.Text)
                        Assert.Contains("lux=2000lx", Edit.Label_PresetInfor.Text)
                        ' The summary has exactly ten CRLF-separated lines.
                        Assert.Equal(10, Edit.Label_PresetInfor.Text.Split({vbCrLf}, StringSplitOptions.None).Length)
                        Edit.Button_OK.PerformClick()
                    End Sub)
                ' Setting's own summary must show the edited Tcp before its OK writes the preset
                ' to the meter.
                Assert.Contains("Tcp=4000K", Dlg.Label_PresetInfor_2D.Text)
                Dlg.Button_OK.PerformClick()
            End Sub)
            ' After OK, the meter's 2° preset 01 holds the edited Tcp, Δuv and Y.
            Assert.Equal(4000.0F, CSng(State(Meter, "preset 0 01", "tcp")))
            Assert.Equal(0.0F, CSng(State(Meter, "preset 0 01", "duv")))
            Assert.Equal(2000.0, CDbl(State(Meter, "preset 0 01", "y")))
        End Using
    End Sub

    <Fact>
    Public Sub Memory_ListsTitlesAndReadings_AndOkFillsThePreset()
        Using Meter As New MeterStandIn()
            InSetting(Sub(Dlg)
                Using Edit As New frm_PresetEdit_C7000()
                    ' Gives the preset 15 Ri values and a Tcp of 2500000, which the Tcp box shows
                    ' as "---" until the memory pick replaces it.
                    Edit.PresetValue.CRI.Ri = New Single(14) {}
                    Edit.PresetValue.Tcp.Tcp = 2500000
                    Edit.Show()
                    Assert.Equal("---", Edit.TextBox_Tcp.Text)
                    Dim Titles As String() = Nothing, Readings As String() = Nothing
                    WhileShown(Of frm_MemorySelect)(
                        Sub() Edit.Button_Memory.PerformClick(),
                        Sub(Pick)
                            Titles = Pick.ListBox_Title.Items.Cast(Of String).ToArray()
                            Pick.ListBox_Title.SelectedIndex = 0
                            Readings = Pick.ListBox_LinkValue.Items.Cast(Of String).ToArray()
                            ' OK stays disabled until a reading is selected.
                            Assert.False(Pick.Button_OK.Enabled)
                            Pick.ListBox_LinkValue.SelectedIndex = 0
                            Pick.Button_OK.PerformClick()
                    End Sub)
                ' The picker lists the name of every [title] section in the state file, in order.
                Assert.Equal(States(Meter, "title", "name"), Titles)
                ' The Tcp of the first [reading] in the state file, which belongs to the first
                ' title's first reading.
                Dim Tcp = CSng(State(Meter, "reading", "tcp"))
                Assert.StartsWith(Titles(0) & "_001_02", Readings(0))
                Assert.EndsWith("_" & Tcp.ToString("F0") & "K", Readings(0))
                Assert.Equal(Tcp.ToString("F0"), Edit.TextBox_Tcp.Text)
                Assert.Equal(CSng(State(Meter, "reading", "ra")), Edit.PresetValue.CRI.Ra)
                Assert.Equal(CSng(State(Meter, "reading", "ppfd")), Edit.PresetValue.PPFD)
                Assert.Contains("Tcp=" & Tcp.ToString("F0") & "K", Edit.Label_PresetInfor.Text)
            End Using
            End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub CustomDefault_ResetsCustomSettingsAndPresetsAndReloads()
        Using Meter As New MeterStandIn()
            ' A connect check first, so that the raw commands below reach a connected meter.
            Assert.Equal(frm_Main.USBCONNECT_TYPE.USB_CONNECT_IDLE, TestProgram.MainForm().USB_ConnectCheck(True))
            ' Set before the dialog opens, so the opening shows index 3 and the reset must change
            ' it.
            Send("POw,3")
            InSetting(Sub(Dlg)
                Assert.Equal(3, Dlg.Combo_AutoPowerOff_C7000.SelectedIndex)
                ' Button_CustomDefault_Click after its Yes (frm_Setting.HWSettingAndOK.vb:191-196).
                Send("SR0", Class_USBCtr.CMD_TYPE.CMD_DOWNLOAD)
                Run(Dlg, "SettingInitilize2")
                Assert.Equal(CInt(State(Meter, "meter", "power_off")), Dlg.Combo_AutoPowerOff_C7000.SelectedIndex)
                Assert.NotEqual(3, Dlg.Combo_AutoPowerOff_C7000.SelectedIndex)
                ' After the reset only one 2° preset is left, with an empty title ("01 ") and a
                ' Tcp that cannot be calculated.
                Assert.Equal(1, Dlg.Combo_PresetSelect2deg_C7000.Items.Count)
                Assert.Equal("01 ", Dlg.Combo_PresetEditSelect_C7000_2D.Items(0))
                Assert.Contains("Tcp=" & CALCUL_NG_MESSAGE & "K", Dlg.Label_PresetInfor_2D.Text)
                Assert.Equal(State(Meter, "meter", "memory_title"), Dlg.TextBox_MemoryTitle_C7000.Text)
            End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub AllDefault_AlsoResetsTitleUserAndViewAngleAndReloads()
        Using Meter As New MeterStandIn()
            Assert.Equal(frm_Main.USBCONNECT_TYPE.USB_CONNECT_IDLE, TestProgram.MainForm().USB_ConnectCheck(True))
            ' The title is sent as "OLD" padded with 13 NUL characters; the dialog shows just
            ' "OLD".
            Send("MTw,OLD" & New String(Chr(0), 13))
            Send("AGw,1")
            InSetting(Sub(Dlg)
                Assert.Equal("OLD", Dlg.TextBox_MemoryTitle_C7000.Text)
                ' Button_AllDefault_Click after its two Yes answers (frm_Setting.HWSettingAndOK.vb:221-226).
                Send("SR1", Class_USBCtr.CMD_TYPE.CMD_DOWNLOAD)
                Run(Dlg, "SettingInitilize1")
                Assert.NotEqual("OLD", Dlg.TextBox_MemoryTitle_C7000.Text)
                Assert.Equal(State(Meter, "meter", "memory_title"), Dlg.TextBox_MemoryTitle_C7000.Text)
                Assert.Equal(State(Meter, "meter", "user_info"), Dlg.Text_UserInfor.Text)
                ' After the full reset the view angle and the 2° preset choice are back at index
                ' 0, and all six tabs are still present.
                Assert.Equal(0, Dlg.Combo_ViewAngle.SelectedIndex)
                Assert.Equal(0, Dlg.Combo_PresetSelect2deg_C7000.SelectedIndex)
                Assert.Equal(6, Dlg.TabControl1.TabPages.Count)
            End Sub)
        End Using
    End Sub
End Class
