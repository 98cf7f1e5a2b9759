Imports System.Reflection
Imports System.Text.RegularExpressions
Imports Microsoft.Win32
Imports Texts = C700_Utility.My.Resources.MyResources

''' <summary>
''' The main window with the meter stand-in: connection states and buttons, Information, Version,
''' and the proxy settings kept in the registry.
''' </summary>
Public Class MainFormTests
    ''' <summary>
    ''' Runs the form's private timer handler once through reflection, with a null sender and null
    ''' event args, so each check sees exactly one poll of the meter at a known moment instead of
    ''' waiting for the timer to fire.
    ''' </summary>
    Private Shared Sub Tick(Main As frm_Main)
        GetType(frm_Main).GetMethod("IntervalTimer_Tick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Main, {Nothing, Nothing})
        ' Switching the timer off afterwards keeps it from polling again by itself while the test
        ' reads the controls or changes the meter's state.
        Main.IntervalTimer.Enabled = False
    End Sub

    Private Shared Sub SetStatus(Meter As MeterStandIn, Status As String)
        ' Rewrites only the status line of the MeterStandIn's state file; (?m) lets ^ match at
        ' every line start, so whatever word follows "status = " is replaced, e.g.
        ' SetStatus(Meter, "busy") leaves a line reading "status = busy".
        File.WriteAllText(Meter.StatePath, Regex.Replace(File.ReadAllText(Meter.StatePath), "(?m)^status = \w+", "status = " & Status))
    End Sub

    <Fact>
    Public Sub ConnectionStatesSetTextPictureAndButtons()
        Using Meter As New MeterStandIn()
            Dim Main = TestProgram.MainForm()
            Dim Buttons = {Main.Button_Infor, Main.Button_Setting, Main.Button_Memory, Main.Button_Update}
            ' Each call polls once, then checks the status text, requires all four work buttons to
            ' share one enabled state, and requires a picture to be set whatever the state.
            Dim Expect =
                Sub(Text As String, Enabled As Boolean)
                    Tick(Main)
                    Assert.Equal(Text, Main.Status_USB.Text)
                    Assert.All(Buttons, Sub(b) Assert.Equal(Enabled, b.Enabled))
                    Assert.NotNull(Main.PictureImage.Image)
                End Sub

            ' The sequence walks every state the test knows: unplugged gives no connection with
            ' the buttons off, plugged gives idle with them on, busy and error turn them off, and
            ' warning turns them back on.
            Meter.Unplug()
            Expect(Texts.ReString_NoneConnect, False)
            Assert.Equal(Date.Now.ToString("d"), Main.Status_Date.Text)
            Meter.PlugIn()
            Expect(Texts.ReString_ConnectIdle, True)
            SetStatus(Meter, "busy")
            Expect(Texts.ReString_ConnectBusy, False)
            SetStatus(Meter, "error")
            Expect(Texts.ReString_ConnectError, False)
            SetStatus(Meter, "warning")
            Expect(Texts.ReString_ConnectWarning, True)
            ' The end button stays usable after all of these states.
            Assert.True(Main.Button_End.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub InformationShowsTheMeterValues()
        Using Meter As New MeterStandIn()
            Dim Main = TestProgram.MainForm()
            ' One poll first, so the form has seen the meter connected before the Information
            ' button is clicked; the first test shows the buttons are disabled until a poll finds
            ' the meter.
            Tick(Main)
            Dim Values As String() = Nothing
            ' The second action reads the five Information labels while the dialog is open and
            ' copies them into Values for the assertion below.
            WhileShown(Of frm_ModelInformation)(
                Sub() Main.Button_Infor.PerformClick(),
                Sub(f) Values = {f.Infor_ModelName.Text, f.Infor_SerialNumber.Text, f.Infor_FWVersion.Text, f.Infor_UserInfor.Text, f.Infor_UsedMemory.Text})
            ' Turns the timer off again so that it does not poll while the values are checked.
            Main.IntervalTimer.Enabled = False

            ' These values come from the state file the MeterStandIn copied from its shipped
            ' state.
            Assert.Equal({"CL-70F", "00012345", "01-02-03 [1A2B]", "STUDIO A", "3/1000"}, Values)
        End Using
    End Sub

    <Fact>
    Public Sub VersionShowsTitleAndVersion()
        Dim Main = TestProgram.MainForm()
        Dim Title As String = Nothing, Version As String = Nothing, Copyright As Boolean = True
        WhileShown(Of frm_VersionInfor)(
            Sub() Main.Menu_VerInfor.PerformClick(),
            Sub(f)
                Title = f.Label_Title.Text
                Version = f.Label_Version.Text
                Copyright = f.Label_Copyright.Visible
            End Sub)

        Assert.Equal(Texts.ReString_CL70FTitle, Title)
        ' The version must read like "Ver1.02.03": any number of leading digits, then two groups
        ' of exactly two digits.
        Assert.Matches("^Ver\d+\.\d\d\.\d\d$", Version)
        Assert.False(Copyright)
    End Sub

    <Fact>
    Public Sub ProxySettingsAreWrittenAndReadBackWithThePasswordHidden()
        Dim Main = TestProgram.MainForm()
        ' Private method that either writes or reads the settings, chosen by the FILE_CTR_FLAG it
        ' gets.
        Dim Store = GetType(frm_Main).GetMethod("Ctr_AppSettingInfor", BindingFlags.Instance Or BindingFlags.NonPublic)
        ' The expected key sits under WOW6432Node on a 64-bit system and directly under SOFTWARE
        ' otherwise, both below the current user's hive.
        Dim KeyPath = If(Environment.Is64BitOperatingSystem, "SOFTWARE\WOW6432Node\", "SOFTWARE\") & "SYVOZA JALNEVO, INC.\CL-70F\Setting"
        ' Whether the key existed and the settings held before the test are kept so that the
        ' Finally block can put both back.
        Dim Existed = Registry.CurrentUser.OpenSubKey(KeyPath) IsNot Nothing, Before = AppSettingInfor
        Try
            AppSettingInfor.ProxyCtr.Type = PROXY_TYPE.PROXY_SETTING
            AppSettingInfor.ProxyCtr.Address = "proxy.example"
            AppSettingInfor.ProxyCtr.Port = "8080"
            AppSettingInfor.ProxyCtr.Name = "user"
            AppSettingInfor.ProxyCtr.Password = "secret pass"
            Store.Invoke(Main, {FILE_CTR_FLAG.FILE_WRITE})

            Using Key = Registry.CurrentUser.OpenSubKey(KeyPath)
                ' The password is stored as a binary value; it must differ from the plain UTF-8
                ' bytes, and PasswordCryptogram applied to the stored text must give back "secret
                ' pass".
                Dim Stored = CType(Key.GetValue("Password"), Byte())
                Assert.NotEqual(Text.Encoding.UTF8.GetBytes("secret pass"), Stored)
                Assert.Equal("secret pass", Main.PasswordCryptogram(Text.Encoding.UTF8.GetString(Stored)))
            End Using

            ' Clearing the settings means the read below can only pass if every field is rebuilt
            ' from the registry.
            AppSettingInfor = Nothing
            Store.Invoke(Main, {FILE_CTR_FLAG.FILE_READ})
            Assert.Equal({"PROXY_SETTING", "proxy.example", "8080", "user", "secret pass"},
                         {AppSettingInfor.ProxyCtr.Type.ToString(), AppSettingInfor.ProxyCtr.Address, AppSettingInfor.ProxyCtr.Port, AppSettingInfor.ProxyCtr.Name, AppSettingInfor.ProxyCtr.Password})
        Finally
            AppSettingInfor = Before
            ' If the key existed before, the earlier settings are written back; if not, the whole
            ' key tree is removed, and the False argument stops an error if it is already gone.
            If Existed Then Store.Invoke(Main, {FILE_CTR_FLAG.FILE_WRITE}) Else Registry.CurrentUser.DeleteSubKeyTree(KeyPath, False)
            AppSettingInfor = Before
        End Try
    End Sub
End Class
