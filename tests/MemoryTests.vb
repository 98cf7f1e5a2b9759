Imports System.Globalization
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports Texts = C700_Utility.My.Resources.MyResources

''' <summary>
''' Memory (frm_Memory) and the monitor (frm_Monitor) with the meter stand-in, opened the way the main
''' window's Memory button opens them, on a stored memory of three titles given here.
''' </summary>
Public Class MemoryTests
    ''' <summary>
    ''' Numbers are written and parsed with the invariant culture, so a value such as 0.5 keeps its
    ''' decimal point on any machine.
    ''' </summary>
    Private Shared ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture

    ''' <summary>A reading for the state file; its spectrum rises and falls around 560 nm up to Peak.</summary>
    Private Shared Function Reading(Address As String, Angle As Integer, Mode As Integer, Tcp As String, YAxis As String, Peak As Double) As String
        ' Gives 401 values, one per nm from 380 to 780. Each value is Peak times 0.2 plus a bell
        ' of height 0.8 centred on 560 with width 90. At 560 this is exactly Peak. At 380 it is
        ' Peak·(0.2 + 0.8·e^-4), about 0.2147·Peak. The values are formatted to at most seven
        ' decimals, which is the precision the CSV check compares at.
        Dim Spectrum = Enumerable.Range(380, 401).Select(Function(nm) (Peak * (0.2 + 0.8 * Math.Exp(-((nm - 560) / 90.0) ^ 2))).ToString("0.#######", Inv))
        ' Every key is on its own LF-ended line, and each section starts with "[reading]" and no
        ' blank line. Only the address, angle, mode, Tcp, Y-axis code and spectrum differ between
        ' readings; all other values are the same in each.
        Return "[reading]" & vbLf & "address = " & Address & vbLf & "angle = " & Angle & vbLf & "mode = " & Mode & vbLf &
            "digital_film = 0" & vbLf & "monitor_mode = 0" & vbLf & "y_axis = " & YAxis & vbLf & "wb_lb_step = 0" & vbLf & "wb_lb_max = 0" & vbLf &
            "wb_cc_step = 0" & vbLf & "wb_cc_max = 0" & vbLf & "lb_step = 0" & vbLf & "tcp = " & Tcp & vbLf & "duv = 0.0031" & vbLf &
            "target_cct = 0560" & vbLf & "lb = 12.5" & vbLf & "lb_camera_filter = LB 80A" & vbLf & "lb_light_filter =" & vbLf & "cc = -2.3" & vbLf &
            "cc_camera_filter = CC 05M" & vbLf & "cc_light_filter =" & vbLf & "lx = 523.4" & vbLf & "fc = 48.63" & vbLf &
            "xyz = 498.2 523.4 497.1" & vbLf & "xy = 0.3301 0.3412" & vbLf & "uv = 0.2071 0.3211" & vbLf &
            "uv_prime = 0.2071 0.4817" & vbLf & "dominant_wl = 566.2" & vbLf & "purity = 6.1" & vbLf & "ra = 95.5" & vbLf &
            "r = 96 97 95 94 96 93 92 88 -12.5 90 95 96 98 94 91" & vbLf & "ppfd = 8.2" & vbLf &
            "spectrum = " & String.Join(" ", Spectrum) & vbLf
    End Function

    ''' <summary>LIVING (5600 K ambient 2°, 3200 K cordless 10°, one with no temperature), DESK (one
    ''' reading) and STAGE (two), after the stand-in's own [meter] and preset sections.</summary>
    Private Shared Sub GiveMemory(Meter As MeterStandIn)
        ' Keeps the shipped text up to and including the newline before the first "[title]"
        ' section. If no "[title]" line existed, IndexOf would give -1 and Substring(0, 0) would
        ' keep nothing.
        Dim Shipped = File.ReadAllText(Meter.StatePath)
        ' Three titles: LIVING with three readings, DESK with one and STAGE with two. The first
        ' LIVING reading has Y-axis code 07 and peak 0.004, which the Preview test relies on. The
        ' Tcp of 2400000 is the one the list shows as "---K".
        File.WriteAllText(Meter.StatePath, Shipped.Substring(0, Shipped.IndexOf(vbLf & "[title]") + 1) &
            "[title]" & vbLf & "name = LIVING" & vbLf &
            Reading("0011", 0, 0, "5600.2", "07", 0.004) & Reading("0012", 1, 1, "3200.4", "00", 0.5) & Reading("0013", 0, 2, "2400000", "00", 0.5) &
            "[title]" & vbLf & "name = DESK" & vbLf & Reading("0021", 0, 0, "4000", "00", 0.5) &
            "[title]" & vbLf & "name = STAGE" & vbLf & Reading("0031", 0, 1, "6500", "00", 0.5) & Reading("0032", 1, 1, "6600", "00", 0.5))
    End Sub

    ''' <summary>Clicks Memory in the main window (WorkButton_Click: RT1, MN, SAr, FTr, then the dialog).</summary>
    Private Shared Sub InMemory(Meter As MeterStandIn, Inspect As Action(Of frm_Memory))
        ' The memory is written before the main form is created and clicked, so the program reads
        ' these titles from the meter rather than the shipped ones.
        GiveMemory(Meter)
        FromMainWindow(TestProgram.MainForm().Button_Memory, Inspect)
    End Sub

    Private Shared Function Items(List As ListBox) As String()
        ' The text of each list item, in list order.
        Return List.Items.Cast(Of Object).Select(Function(i) i.ToString()).ToArray()
    End Function

    <Fact>
    Public Sub ListsTitlesAndTheirReadings()
        Using Meter As New MeterStandIn()
            InMemory(Meter,
                Sub(Memory)
                    Assert.Equal({"LIVING", "DESK", "STAGE"}, Items(Memory.ListBox_Title))
                    ' The title group shows the number of titles in brackets, here three.
                    Assert.Equal(Texts.ReString_MemoryTitle & " [ 3 ]", Memory.GroupBox_Title.Text)
                    Assert.False(Memory.Button_TitleDelete.Enabled)
                    Assert.False(Memory.Save_Option.Enabled)
                    Assert.False(Memory.Check_WhiteBalance.Visible)
                    Assert.Equal({"JPEG", "BMP", "PNG"}, Memory.Combo_SaveImageType.Items.Cast(Of String))
                    ' Selecting a title fills the reading list with names made of title, index,
                    ' angle and rounded Tcp: 5600.2 with angle 0 gives "LIVING_001_02°_5600K", and
                    ' angle 1 gives 10°.
                    Memory.ListBox_Title.SelectedIndex = 0
                    Assert.Equal({"LIVING_001_02°_5600K", "LIVING_002_10°_3200K", "LIVING_003_02°_---K"}, Items(Memory.ListBox_LinkValue))
                    Assert.True(Memory.Button_TitleDelete.Enabled)
                    Assert.False(Memory.Button_Preview.Enabled)
                    ' Preview is enabled only with a single reading selected; after Select All
                    ' picks all three, Preview turns off while Save stays on.
                    Memory.ListBox_LinkValue.SelectedIndex = 1
                    Assert.True(Memory.Button_Preview.Enabled)
                    Assert.Equal(Texts.ReString_MemoryData & " [ 1/3 ]", Memory.GroupBox_Index.Text)
                    Memory.Button_SelectAll.PerformClick()
                    Assert.Equal(3, Memory.ListBox_LinkValue.SelectedItems.Count)
                    Assert.False(Memory.Button_Preview.Enabled)
                    Assert.True(Memory.Button_Save.Enabled)
                    ' Choosing another title replaces the readings with that title's two.
                    Memory.ListBox_Title.SelectedIndex = 2
                    Assert.Equal({"STAGE_001_02°_6500K", "STAGE_002_10°_6600K"}, Items(Memory.ListBox_LinkValue))
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub DeleteTitle_RemovesItFromMeterAndList()
        Using Meter As New MeterStandIn()
            InMemory(Meter,
                Sub(Memory)
                    ' Index 1 is DESK.
                    Memory.ListBox_Title.SelectedIndex = 1
                    ClickAnswering(Memory.Button_TitleDelete, DialogResult.Yes)
                    Assert.Equal({"LIVING", "STAGE"}, Items(Memory.ListBox_Title))
                    ' The title must also be gone from the MeterStandIn's state file, so the
                    ' delete has to reach the meter and not only the list.
                    Assert.DoesNotContain("name = DESK", File.ReadAllText(Meter.StatePath))
                    ' After the delete STAGE has moved up to index 1.
                    Memory.ListBox_Title.SelectedIndex = 1
                    Assert.Equal({"STAGE_001_02°_6500K", "STAGE_002_10°_6600K"}, Items(Memory.ListBox_LinkValue))
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub DeleteReading_RemovesOne_OrTheTitleOfTheLast()
        Using Meter As New MeterStandIn()
            InMemory(Meter,
                Sub(Memory)
                    Memory.ListBox_Title.SelectedIndex = 0
                    ' Deletes LIVING's second reading (address 0012); the remaining third reading
                    ' is renumbered to _002_.
                    Memory.ListBox_LinkValue.SelectedIndex = 1
                    ClickAnswering(Memory.Button_ValueDelete, DialogResult.Yes)
                    Assert.Equal({"LIVING_001_02°_5600K", "LIVING_002_02°_---K"}, Items(Memory.ListBox_LinkValue))
                    Assert.DoesNotContain("address = 0012", File.ReadAllText(Meter.StatePath))
                    ' DESK's only reading; deleting it removes the DESK title as well and leaves
                    ' the reading list empty.
                    Memory.ListBox_Title.SelectedIndex = 1
                    Memory.ListBox_LinkValue.SelectedIndex = 0
                    ClickAnswering(Memory.Button_ValueDelete, DialogResult.Yes)
                    Assert.Equal({"LIVING", "STAGE"}, Items(Memory.ListBox_Title))
                    Assert.Empty(Memory.ListBox_LinkValue.Items)
                    Assert.DoesNotContain("name = DESK", File.ReadAllText(Meter.StatePath))
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub Preview_ShowsTheReading()
        Using Meter As New MeterStandIn()
            InMemory(Meter,
                Sub(Memory)
                    Memory.ListBox_Title.SelectedIndex = 0
                    Memory.ListBox_LinkValue.SelectedIndex = 0
                    WhileShown(Of frm_Monitor)(AddressOf Memory.Button_Preview.PerformClick,
                        Sub(Monitor)
                            Assert.Equal({"Tab_SpectralDistribution", "Tab_ColourRendering", "Tab_xyColorDiagram", "Tab_uvdColorDiagram", "Tab_Text_C7000"},
                                         Monitor.TabControl1.TabPages.Cast(Of TabPage).Select(Function(p) p.Name))
                            ' Y-axis code 07: mW (x1000) up to 5; six colour bands that meet at 450, 480, 535, 580, 600.
                            Dim Spectral = Monitor.Chart_SpectralDistribution
                            ' The first LIVING reading has Y-axis code 07 and peak 0.004, so the
                            ' chart is scaled by 1000: the axis tops out at 5 and the value at 560
                            ' nm is 0.004 × 1000 = 4.
                            Assert.Equal(5.0, Spectral.ChartAreas(0).AxisY.Maximum)
                            Assert.Equal(Texts.ReString_AbsolutelyIntensity_m, Spectral.ChartAreas(0).AxisY.Title)
                            ' Series 0 is skipped; each remaining series is one colour band,
                            ' described by the X values of its first and last point.
                            Dim Bands = Spectral.Series.Skip(1).Select(Function(s) s.Points(0).XValue & "-" & s.Points(s.Points.Count - 1).XValue)
                            Assert.Equal({"380-450", "450-480", "480-535", "535-580", "580-600", "600-780"}, Bands)
                            ' Series 4 is the 535–580 band, the one that holds 560 nm.
                            Dim At560 = Spectral.Series(4).Points.First(Function(p) p.XValue = 560)
                            Assert.Equal(4.0, At560.YValues(0), 3)
                            ' Ra on point 15, R1 on 14 … R15 on 0; R9 = -12.5 keeps its label but an empty bar.
                            Dim Bars = Monitor.Chart_ColourRendering.Series(0).Points
                            ' The bars run backwards: Ra is on point 15 and Rk is on point 15 − k,
                            ' so R9 is on point 6 and R15 is on point 0.
                            Assert.Equal(95.5, Bars(15).YValues(0), 3)
                            Assert.Equal(96.0, Bars(14).YValues(0), 3)
                            Assert.Equal("-12.5", Bars(6).Label)
                            Assert.Equal(0.0, Bars(6).YValues(0))
                            Assert.Equal(91.0, Bars(0).YValues(0), 3)
                            Assert.Equal(Texts.ReString_GraphCIE1931, Monitor.Tab_xyColorDiagram.Text)
                            ' The CIE 1931 point comes from the xy pair, and the CIE 1976 point
                            ' comes from uv_prime (0.2071 0.4817), not from uv.
                            Assert.Equal(0.3301, Monitor.Chart_CIE1931.Series(0).Points(0).XValue, 4)
                            Assert.Equal(0.3412, Monitor.Chart_CIE1931.Series(0).Points(0).YValues(0), 4)
                            Assert.Equal(0.2071, Monitor.Chart_CIE1976.Series(0).Points(0).XValue, 4)
                            Assert.Equal(0.4817, Monitor.Chart_CIE1976.Series(0).Points(0).YValues(0), 4)
                            Assert.Equal("LIVING_001_02°_5600K", Monitor.Label_C7000Title.Text)
                            ' The stored Tcp of 5600.2 is shown rounded to 5600K.
                            Assert.Equal(Texts.ReString_Tcp & " = 5600K", Monitor.Label_C7000Tcp.Text)
                            Assert.Equal("Ra = 95.5", Monitor.Label_C7000Ra.Text)
                            ' R15 = 91 is shown with one decimal.
                            Assert.Equal("R15 = 91.0", Monitor.Label_C7000R15.Text)
                            Assert.Equal(Texts.ReString_CIE1976uu & " = 0.2071", Monitor.Label_C7000ud.Text)
                        End Sub)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub Preview_OfAReadingTheMeterNoLongerHolds_ShowsTheErrorAndNoMonitor()
        Using Meter As New MeterStandIn()
            InMemory(Meter,
                Sub(Memory)
                    Memory.ListBox_Title.SelectedIndex = 0
                    Memory.ListBox_LinkValue.SelectedIndex = 2
                    ' The meter loses LIVING's third reading after the list was read, so GA fails for it.
                    File.WriteAllText(Meter.StatePath, Regex.Replace(File.ReadAllText(Meter.StatePath), "\[reading\]\naddress = 0013\n[^\[]*", ""))
                    ' Counts any monitor that becomes visible.
                    Dim Monitors = 0
                    ' While the message from the click is open, this timer checks every 50 ms and
                    ' closes any visible monitor, so a monitor that appears is counted and cannot
                    ' keep the test waiting.
                    Using Poll As New Timer With {.Interval = 50}
                        AddHandler Poll.Tick,
                            Sub()
                                For Each Monitor In Application.OpenForms.OfType(Of frm_Monitor)().Where(Function(F) F.Visible).ToList()
                                    Monitors += 1
                                    Monitor.Close()
                                Next
                            End Sub
                        Poll.Start()
                        ' ClickAnswering's result must contain the command text the program
                        ' reported when the fetch failed.
                        Assert.Contains("Command=GA0001,0003", ClickAnswering(Memory.Button_Preview, DialogResult.OK))
                    End Using
                    ' No monitor may have appeared at any point.
                    Assert.Equal(0, Monitors)
                End Sub)
        End Using
    End Sub

    ''' <summary>The value written after Label in the CSV (lines "label,value").</summary>
    Private Shared Function Csv(Lines As String(), Label As String) As Double
        ' Exactly one line may start with Label plus a comma, otherwise Single throws. The rest of
        ' that line is parsed with the invariant culture, e.g. "X,12.5" with Label "X" gives 12.5.
        Return Double.Parse(Lines.Single(Function(l) l.StartsWith(Label & ",")).Substring(Label.Length + 1), Inv)
    End Function

    <Fact>
    Public Sub Save_WritesCsvAndCheckedCharts()
        ' A fresh random temp folder takes the output; the Finally block deletes it with
        ' everything in it.
        Dim Folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Folder)
        Try
            Using Meter As New MeterStandIn()
                InMemory(Meter,
                    Sub(Memory)
                        Memory.ListBox_Title.SelectedIndex = 0
                        Memory.ListBox_LinkValue.SetSelected(0, True)
                        Memory.ListBox_LinkValue.SetSelected(1, True)
                        For Each Check In {Memory.Check_SpectralDistribution, Memory.Check_ColourRendering, Memory.Check_xyColorDiagram, Memory.Check_udvdColorDiagram}
                            Check.Checked = True
                        Next
                        ' Index 2 is PNG in the JPEG, BMP, PNG list.
                        Memory.Combo_SaveImageType.SelectedIndex = 2
                        ' What Button_Save_Click does once the folder dialog returns Folder.
                        Dim Private_ = Function(Name As String) GetType(frm_Memory).GetMethod(Name, BindingFlags.Instance Or BindingFlags.NonPublic)
                        ' For each selected reading: set MonitorValue.Title, load that reading,
                        ' then save it into Folder with its angle type.
                        For i = 0 To Memory.ListBox_LinkValue.SelectedIndices.Count - 1
                            MonitorValue.Title = Memory.ListBox_LinkValue.SelectedItems(i).ToString()
                            ' Title and reading numbers are passed 1-based, hence the + 1 on each
                            ' list index.
                            Private_("Get_MemoryValue").Invoke(Memory, {Memory.ListBox_Title.SelectedIndex + 1, Memory.ListBox_LinkValue.SelectedIndices(i) + 1})
                            Assert.True(CBool(Private_("Save_MemoryValue").Invoke(Memory, {Folder, MonitorValue.Title, MonitorValue.DegType})))
                        Next
                    End Sub)
                ' Ordinal sorting keeps the order the same under every culture, so the fixed list
                ' below can be compared directly.
                Dim Written = Directory.GetFiles(Folder).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f, StringComparer.Ordinal)
                ' The xy chart file follows the angle: the 2° reading writes a CIE1931 image and
                ' the 10° reading a CIE1964 one, and both also write CIE1976, colour rendering and
                ' spectral images.
                Assert.Equal({"LIVING_001_02°_5600K.csv", "LIVING_001_02°_5600K_CIE1931.png", "LIVING_001_02°_5600K_CIE1976.png",
                              "LIVING_001_02°_5600K_ColorRendering.png", "LIVING_001_02°_5600K_SpectralDistribution.png",
                              "LIVING_002_10°_3200K.csv", "LIVING_002_10°_3200K_CIE1964.png", "LIVING_002_10°_3200K_CIE1976.png",
                              "LIVING_002_10°_3200K_ColorRendering.png", "LIVING_002_10°_3200K_SpectralDistribution.png"}, Written)
                Using Image = System.Drawing.Image.FromFile(Path.Combine(Folder, "LIVING_001_02°_5600K_SpectralDistribution.png"))
                    Assert.True(Image.Width > 100 AndAlso Image.Height > 100)
                End Using

                ' The 2° reading's CSV against the reading in the state file.
                Dim Bytes = File.ReadAllBytes(Path.Combine(Folder, "LIVING_001_02°_5600K.csv"))
                ' The CSV must begin with the UTF-8 byte order mark.
                Assert.Equal(New Byte() {&HEF, &HBB, &HBF}, Bytes.Take(3).ToArray())
                ' The text after the three mark bytes is split on CRLF line ends.
                Dim Lines = System.Text.Encoding.UTF8.GetString(Bytes, 3, Bytes.Length - 3).Split({vbCrLf}, StringSplitOptions.None)
                Dim State = File.ReadAllText(Meter.StatePath)
                ' Takes the text after the "address = 0011" line up to the first blank line, next
                ' section or end of text. Singleline lets . cross newlines, and the lazy .*? stops
                ' at the first of these.
                Dim Section = Regex.Match(State, "address = 0011\n(.*?)(\n\n|\n\[|$)", RegexOptions.Singleline).Groups(1).Value
                ' Parses a key's space-separated values, e.g. "xy = 0.3301 0.3412" gives {0.3301,
                ' 0.3412}.
                Dim Stored = Function(Key As String) Regex.Match(Section, "(?m)^" & Key & " = (.*)$").Groups(1).Value.Split(" "c).Select(Function(v) Double.Parse(v, Inv)).ToArray()
                Assert.Equal(Stored("tcp")(0), Csv(Lines, Texts.ReString_Tcp & " [K]"), 0)
                Assert.Equal(Stored("duv")(0), Csv(Lines, Texts.ReString_Deltauv), 4)
                Assert.Equal(Stored("lx")(0), Csv(Lines, Texts.ReString_Illuminance & " [" & Texts.ReString_Unitlx & "]"), 0)
                Assert.Equal(Stored("xyz")(1), Csv(Lines, Texts.ReString_Tristimulus_Value & " Y"), 3)
                Assert.Equal(Stored("xy")(0), Csv(Lines, Texts.ReString_CIE1931x), 4)
                ' z is derived as 1 − x − y, here 1 − 0.3301 − 0.3412 = 0.3287.
                Assert.Equal(1 - Stored("xy")(0) - Stored("xy")(1), Csv(Lines, Texts.ReString_CIE1931z), 4)
                Assert.Equal(Stored("uv_prime")(1), Csv(Lines, Texts.ReString_CIE1976v), 4)
                Assert.Equal(Stored("dominant_wl")(0), Csv(Lines, Texts.ReString_DWL & " [nm]"), 0)
                Assert.Equal(Stored("purity")(0), Csv(Lines, Texts.ReString_pe & " [%]"), 2)
                Assert.Equal(Stored("ppfd")(0), Csv(Lines, Texts.ReString_PPFD & " [" & Texts.ReString_PPFD_Unit & "]"), 1)
                Assert.Equal(Stored("ra")(0), Csv(Lines, Texts.ReString_CRI & " Ra"), 1)
                For i = 1 To 15
                    ' R1 to R15 are compared in the order of the stored r list.
                    Assert.Equal(Stored("r")(i - 1), Csv(Lines, Texts.ReString_CRI & " R" & i), 1)
                Next
                ' 81 rows at 5 nm, then 401 at 1 nm, all from the stored spectrum.
                Dim Spectral = Lines.Where(Function(l) l.StartsWith(Texts.ReString_SpectralData & " ")).ToArray()
                ' 380 to 780 nm in 5 nm steps gives 81 rows, and in 1 nm steps 401 rows, 482 in
                ' total.
                Assert.Equal(482, Spectral.Length)
                Dim Spectrum = Stored("spectrum")
                For i = 0 To 481
                    ' i = 80 gives 780 nm, i = 81 starts again at 380, and i = 481 gives 780.
                    Dim nm = If(i < 81, 380 + 5 * i, 380 + i - 81)
                    Assert.StartsWith(Texts.ReString_SpectralData & " " & nm & Texts.ReString_nm & ",", Spectral(i))
                    ' nm − 380 indexes the stored spectrum; seven decimals matches the "0.#######"
                    ' format the values were written with.
                    Assert.Equal(Spectrum(nm - 380), Double.Parse(Spectral(i).Split(","c)(1), Inv), 7)
                Next
            End Using
        Finally
            Directory.Delete(Folder, True)
        End Try
    End Sub
End Class
