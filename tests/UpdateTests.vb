' The update wizard (Update button → frm_Update1-4, frm_ProxySetting) run through the program's own
' code with the meter stand-in, the update server stand-in (Python's http.server over a copy of
' stubs/UpdateServer/site) and the installer stand-in (stubs/Installer), which is also the served setups.
Imports System.Diagnostics
Imports System.Net.Sockets
Imports System.Text.RegularExpressions
Imports Texts = C700_Utility.My.Resources.MyResources

''' <summary>
''' xUnit creates a new instance for each test, so every test gets its own copied site, its own HTTP
''' server process and a fresh installer run from the constructor, and Dispose removes them again;
''' the main window and the program's update globals are shared across tests.
''' </summary>
Public Class UpdateTests
    Implements IDisposable

    ''' <summary>
    ''' Four directories above the test assembly's folder; the stubs folder is looked up under this
    ''' root.
    ''' </summary>
    Private Shared ReadOnly Root As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", ".."))
    ''' <summary>
    ''' The built installer executable; the constructor runs it and copies it as every served setup,
    ''' so it must exist before any test starts.
    ''' </summary>
    Private Shared ReadOnly Installer As String = Path.Combine(Root, "stubs", "Installer", "bin", "Debug", "net48", "Installer.exe")
    ''' <summary>
    ''' Its StatePath file supplies the firmware version read by the wizard, and StatePath &amp;
    ''' ".firmware" collects the records that the wizard writes to the meter.
    ''' </summary>
    Private ReadOnly Meter As New MeterStandIn()
    ''' <summary>
    ''' A unique temporary folder per instance, so runs never share served files; Dispose deletes it
    ''' recursively.
    ''' </summary>
    Private ReadOnly Site As String = Path.Combine(Path.GetTempPath(), "UpdateTests-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' The product folder inside Site; tests edit its UpdateInformation.txt before running the
    ''' wizard, and http.server reads files from disk on each request, so those edits are what the
    ''' program receives.
    ''' </summary>
    Private ReadOnly Folder As String
    Private ReadOnly Server As Process
    ''' <summary>
    ''' AppSettingInfor.ProxyCtr is global and is replaced here and by the proxy test, so the value
    ''' loaded by the main window is kept for Dispose to put back.
    ''' </summary>
    Private ReadOnly SavedProxy As ProxyCtrInfor

    Public Sub New()
        ' The main window's Load sets the defaults (server, folder, AppPath, proxy) that this replaces.
        TestProgram.MainForm()
        SavedProxy = AppSettingInfor.ProxyCtr
        ' ReadToEnd comes before WaitForExit so that a full stdout pipe cannot stall the child
        ' while this thread waits for it.
        Using Install = Process.Start(New ProcessStartInfo("mono", """" & Installer & """ /Path=""" & AppPath & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Install.StandardOutput.ReadToEnd()
            Install.WaitForExit()
        End Using
        For Each F In Directory.GetFiles(Path.Combine(Root, "stubs", "UpdateServer", "site"), "*", SearchOption.AllDirectories)
            ' The substring keeps the leading separator of the relative part, e.g.
            ' …/site/SoftwareUpdate/CL-70F/UpdateInformation.txt becomes
            ' Site/SoftwareUpdate/CL-70F/UpdateInformation.txt; File.Copy without overwrite is
            ' fine because Site is new.
            Dim Target = Site & F.Substring(Path.Combine(Root, "stubs", "UpdateServer", "site").Length)
            Directory.CreateDirectory(Path.GetDirectoryName(Target))
            File.Copy(F, Target)
        Next
        Folder = Path.Combine(Site, "SoftwareUpdate", "CL-70F")
        ' As the start command serves it: the installer stand-in under each listed setup's name, and its size.
        Dim List = Path.Combine(Folder, "UpdateInformation.txt")
        ' Only rows with more than seven comma fields whose seventh field (index 6) ends in .exe
        ' are setups; fields 5, 3 and 1 give the nested folders and field 6 the file name.
        For Each Item In File.ReadAllLines(List).Select(Function(L) L.Split(","c)).Where(Function(F) F.Length > 7 AndAlso F(6).EndsWith(".exe"))
            Dim Target = Path.Combine(Folder, Item(5), Item(3), Item(1), Item(6))
            Directory.CreateDirectory(Path.GetDirectoryName(Target))
            File.Copy(Installer, Target)
        Next
        ' Every ".exe,<digits>" becomes ".exe," followed by the installer's byte length, so each
        ' listed setup size matches the copied file; page 2 drops an item whose size does not
        ' match, as Step2_ReadsListAndChecksSizes shows.
        File.WriteAllText(List, Regex.Replace(File.ReadAllText(List), "\.exe,\d+", ".exe," & New FileInfo(Installer).Length))
        ' Binding to port 0 makes the system pick a free loopback port; the listener is stopped at
        ' once so that python can bind the same number.
        Dim Listener As New TcpListener(Net.IPAddress.Loopback, 0)
        Listener.Start()
        Dim Port = CType(Listener.LocalEndpoint, Net.IPEndPoint).Port
        Listener.Stop()
        Server = Process.Start(New ProcessStartInfo("python3", "-m http.server --bind 127.0.0.1 " & Port & " --directory """ & Site & """") With {.UseShellExecute = False, .RedirectStandardError = True, .RedirectStandardOutput = True})
        ' Both redirected streams are drained asynchronously so the server's request log cannot
        ' fill a pipe and block it.
        Server.BeginErrorReadLine()
        Server.BeginOutputReadLine()
        Dim Deadline = Now.AddSeconds(10)
        Do
            Try
                ' Connecting succeeds only once the server listens; the exception filter retries
                ' every 100 ms for ten seconds, after which the SocketException escapes and the
                ' test fails in its constructor.
                Using C As New TcpClient("127.0.0.1", Port)
                End Using
                Exit Do
            Catch ex As SocketException When Now < Deadline
                Threading.Thread.Sleep(100)
            End Try
        Loop
        ' The program's update globals now point at the local server, with a folder path that
        ' matches Folder's layout, and the proxy is off so requests go direct.
        UpdateSaver = "http://127.0.0.1:" & Port
        UpdateFolder = "SoftwareUpdate/CL-70F"
        AppSettingInfor.ProxyCtr = New ProxyCtrInfor With {.Type = PROXY_TYPE.PROXY_OFF, .Address = "", .Port = "", .Name = "", .Password = ""}
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        AppSettingInfor.ProxyCtr = SavedProxy
        ' The server is killed before Site is deleted, so no served file is still in use by it.
        If Not Server.HasExited Then Server.Kill()
        Server.Dispose()
        Meter.Dispose()
        Directory.Delete(Site, True)
    End Sub

    ''' <summary>Clicks Update in the main window, as a user does once the meter shows as connected, and
    ''' hands the wizard's topmost dialog to Act every 100 ms until the wizard has ended. A message box is
    ''' answered OK and its text added to Boxes, if given; any other dialog, or a wizard still open after two
    ''' minutes, fails the test, and each dialog left open is then cancelled, so that the wizard ends.</summary>
    Private Sub RunWizard(Act As Action(Of Form), Optional Boxes As List(Of String) = Nothing)
        Dim Main = TestProgram.MainForm()
        Dim Failure As Exception = Nothing
        ' The wizard is started only from an idle meter; anything else fails before the button is
        ' pressed.
        Assert.Equal(frm_Main.USBCONNECT_TYPE.USB_CONNECT_IDLE, Main.USB_ConnectCheck(True))
        ' The main window's timer runs only until Update is enabled (up to ten seconds of
        ' DoEvents) and is stopped again, so its connection checks are not interleaved with the
        ' wizard's meter commands.
        Main.IntervalTimer.Enabled = True
        Dim Deadline = Now.AddSeconds(10)
        Do While Not Main.Button_Update.Enabled AndAlso Now < Deadline
            Application.DoEvents()
        Loop
        Main.IntervalTimer.Enabled = False
        ' A WinForms timer ticks on the UI thread, so its ticks are handled by the message loops
        ' that the wizard's dialogs run while PerformClick below is under way.
        Using Ticker As New Timer With {.Interval = 100}
            AddHandler Ticker.Tick, Sub()
                                        ' The last visible open form other than the main window is
                                        ' taken as the dialog on top.
                                        Dim Top = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(F) F.Visible AndAlso F IsNot Main)
                                        If Top Is Nothing Then Return
                                        Try
                                            ' Once Failure is set, every later tick skips straight
                                            ' to cancelling, so each dialog left open is dismissed
                                            ' in turn and the wizard unwinds.
                                            If Failure Is Nothing Then
                                                ' Without a Boxes list, a message box is not among
                                                ' the allowed types below and so fails the test.
                                                If Boxes IsNot Nothing AndAlso Top.GetType().Name = "MessageBoxForm" Then
                                                    Boxes.Add(BoxText(Top))
                                                    Top.DialogResult = DialogResult.OK
                                                    Return
                                                End If
                                                If Not {GetType(frm_Update1), GetType(frm_Update2), GetType(frm_Update3), GetType(frm_Update4), GetType(frm_ProxySetting)}.Contains(Top.GetType()) Then
                                                    ' BoxText gives Nothing for anything but a message
                                                    ' box, and the control texts are added to show what
                                                    ' appeared.
                                                    Throw New Exception("unexpected dialog """ & Top.Text & """: " & BoxText(Top) & " " & String.Join(" | ", Top.Controls.Cast(Of Control).Select(Function(C) C.Text)))
                                                End If
                                                If Now > Deadline Then Throw New TimeoutException("the wizard is still open on " & Top.Name)
                                                ' Act runs at every tick while a dialog is shown, so
                                                ' callers guard with flags such as Seen, Phase or
                                                ' Done to act only once per state.
                                                Act(Top)
                                                Return
                                            End If
                                        Catch ex As Exception
                                            Failure = ex
                                        End Try
                                        ' Reached only when a failure has been recorded, now or at
                                        ' an earlier tick.
                                        Top.DialogResult = DialogResult.Cancel
                                    End Sub
            ' Deadline is reused: from here on it bounds the whole wizard to two minutes.
            Deadline = Now.AddMinutes(2)
            Ticker.Start()
            Main.Button_Update.PerformClick()
        End Using
        Main.IntervalTimer.Enabled = False
        If Failure IsNot Nothing Then Throw New Exception("in the wizard", Failure)
    End Sub

    Private Shared Sub Click(Button As Button)
        ' BeginInvoke queues the click, so Act and the current tick return before the button's
        ' handler runs, rather than that handler's dialogs running nested inside the tick.
        Button.FindForm().BeginInvoke(New Action(AddressOf Button.PerformClick))
    End Sub

    <Fact>
    Public Sub Wizard_ListsInstalledVersions()
        Dim Seen As String() = Nothing
        RunWizard(Sub(F)
                      Dim Page = TryCast(F, frm_Update1)
                      ' Only the first display of page 1 is recorded; the TurnBack click then ends
                      ' the wizard.
                      If Page Is Nothing OrElse Seen IsNot Nothing Then Return
                      Seen = {Page.Label_VerFW.Text, Page.Label_VerManual.Text, Page.Label_VerUtility.Text, Page.Label_ItemManual.Enabled.ToString(), Page.TablePanel.RowCount.ToString()}
                      Click(Page.Button_TurnBack)
                  End Sub)
        ' The value after '=' on the meter state's firmware line; e.g. a value whose characters
        ' 0–1, 8–9 and 16–17 are 01, 03 and 00 is expected on the label as 01-03-00.
        Dim Fv = File.ReadAllLines(Meter.StatePath).First(Function(L) L.StartsWith("firmware")).Split("="c)(1).Trim()
        Assert.Equal({Fv.Substring(0, 2) & "-" & Fv.Substring(8, 2) & "-" & Fv.Substring(16, 2), "1.00", "1.00", "True", "4"}, Seen)
    End Sub

    <Fact>
    Public Sub ProxyDialog_KeepsValues_AndBadAddressStopsStep2()
        ' Phase steps through the wizard: 0, page 1 opens the proxy dialog; 1, the dialog is
        ' filled; 2, page 1 checks the saved setting and goes on; 3, page 2 is read once it has
        ' finished; 4, page 1 turns back and ends the wizard.
        Dim Phase = 0
        Dim OkStates As New List(Of Boolean)
        Dim Step2 As String = Nothing
        RunWizard(Sub(F)
                      Dim Proxy = TryCast(F, frm_ProxySetting)
                      If Proxy IsNot Nothing AndAlso Phase = 1 Then
                          Phase = 2
                          Proxy.Combo_ProxyType.SelectedIndex = PROXY_TYPE.PROXY_SETTING
                          Proxy.Text_Address.Text = "proxy.example"
                          Proxy.Text_Port.Text = "8080"
                          ' OK is expected to be enabled for a valid address and port, disabled
                          ' while the address has a space (even after the port changes), disabled
                          ' for port 70000, and the password is expected to be masked.
                          OkStates.Add(Proxy.Button_OK.Enabled)
                          Proxy.Text_Address.Text = "proxy example"
                          OkStates.Add(Proxy.Button_OK.Enabled)
                          Proxy.Text_Port.Text = "8081"
                          OkStates.Add(Proxy.Button_OK.Enabled)
                          Proxy.Text_Address.Text = "proxy.example"
                          Proxy.Text_Port.Text = "70000"
                          OkStates.Add(Proxy.Button_OK.Enabled)
                          Proxy.Text_Port.Text = "8080"
                          Proxy.Text_UserName.Text = "user"
                          Proxy.Text_Password.Text = "secret"
                          OkStates.Add(Proxy.Text_Password.PasswordChar <> ControlChars.NullChar)
                          Click(Proxy.Button_OK)
                      End If
                      Dim Page1 = TryCast(F, frm_Update1)
                      If Page1 IsNot Nothing AndAlso Phase = 0 Then
                          Phase = 1
                          Click(Page1.Button_Proxy)
                      ElseIf Page1 IsNot Nothing AndAlso Phase = 2 Then
                          Phase = 3
                          ' Clicking OK stored the dialog's values in the global setting, which
                          ' page 2 then uses.
                          Assert.Equal(New ProxyCtrInfor With {.Type = PROXY_TYPE.PROXY_SETTING, .Address = "proxy.example", .Port = "8080", .Name = "user", .Password = "secret"}, AppSettingInfor.ProxyCtr)
                          ' A saved setting can hold what the dialog would not accept.
                          AppSettingInfor.ProxyCtr.Address = "proxy example"
                          Click(Page1.Button_Next)
                      ElseIf Page1 IsNot Nothing AndAlso Phase = 4 Then
                          Click(Page1.Button_TurnBack)
                      End If
                      Dim Page2 = TryCast(F, frm_Update2)
                      ' TurnBack becoming enabled is taken as the sign that page 2 has finished
                      ' its step.
                      If Page2 IsNot Nothing AndAlso Phase = 3 AndAlso Page2.Button_TurnBack.Enabled Then
                          Phase = 4
                          Step2 = Page2.Label1.Text & "|" & Page2.Button_Next.Enabled
                          Click(Page2.Button_TurnBack)
                      End If
                  End Sub)
        Assert.Equal({True, False, False, False, True}, OkStates)
        ' With the unusable proxy address, page 2 is expected to show UpdateMsg13 and keep Next
        ' disabled.
        Assert.Equal(Texts.ReString_UpdateMsg13 & "|False", Step2)
    End Sub

    <Fact>
    Public Sub Step2_ReadsListAndChecksSizes()
        Dim List = Path.Combine(Folder, "UpdateInformation.txt")
        ' Every manual setup's listed size becomes 1, e.g. "…_Manual_x.exe,<n>" becomes
        ' "…_Manual_x.exe,1", so it no longer matches the served file.
        File.WriteAllText(List, Regex.Replace(File.ReadAllText(List), "(_Manual_[^,]*\.exe),\d+", "$1,1"))
        Dim Step2 As String = Nothing
        RunWizard(Sub(F)
                      If TypeOf F Is frm_Update1 Then Click(CType(F, frm_Update1).Button_Next)
                      Dim Page2 = TryCast(F, frm_Update2)
                      ' An enabled Next shows that page 2 has finished reading the list.
                      If Page2 IsNot Nothing AndAlso Page2.Button_Next.Enabled Then
                          Step2 = Page2.Label1.Text
                          Click(Page2.Button_Cancel)
                      End If
                  End Sub)
        Assert.Equal(Texts.ReString_UpdateMsg3, Step2)
        With UpdateInfor(UPDATE_ITEM.ITEM_FIRMWARE)
            Assert.Equal("01-03-00", .AfterVersion)
            ' The firmware's address is the server URL followed by the list's folder path, and its
            ' size must equal the served file's length.
            Assert.Equal(UpdateSaver & "/SoftwareUpdate/CL-70F/Firmware/01-03-00/CL-70F_Firmware.txt", .UpdateFileName)
            Assert.Equal(CInt(New FileInfo(Path.Combine(Folder, "Firmware", "01-03-00", "CL-70F_Firmware.txt")).Length), .FileSize)
        End With
        ' The manual's listed size no longer matches what the server sends, so it is dropped.
        Assert.Equal("1.00", UpdateInfor(UPDATE_ITEM.ITEM_C7000MANUAL).AfterVersion)
        Assert.Equal("1.01", UpdateInfor(UPDATE_ITEM.ITEM_UTILITY).AfterVersion)
    End Sub

    ''' <summary>Goes through pages 1 and 2 and gives what page 3 shows: the offered firmware, then each box's
    ''' Enabled and Checked after the versions of its row, and whether Next is enabled.</summary>
    Private Function ShownOnPage3() As String()
        Dim Seen As String() = Nothing
        RunWizard(Sub(F)
                      If TypeOf F Is frm_Update1 Then Click(CType(F, frm_Update1).Button_Next)
                      If TypeOf F Is frm_Update2 AndAlso CType(F, frm_Update2).Button_Next.Enabled Then Click(CType(F, frm_Update2).Button_Next)
                      Dim Page3 = TryCast(F, frm_Update3)
                      If Page3 IsNot Nothing AndAlso Seen Is Nothing Then
                          Seen = {Page3.Label_FWNeoVer.Text, Page3.Check_FW.Enabled & "," & Page3.Check_FW.Checked,
                                  Page3.Label_ManualNowVer.Text & ">" & Page3.Label_ManualNeoVer.Text, Page3.Check_Manual.Enabled & "," & Page3.Check_Manual.Checked,
                                  Page3.Label_UtilityNowVer.Text & ">" & Page3.Label_UtilityNeoVer.Text, Page3.Check_Utility.Enabled & "," & Page3.Check_Utility.Checked,
                                  Page3.Button_Next.Enabled.ToString()}
                          ' Cancelling on page 3 ends the wizard once the labels are read, before
                          ' anything is downloaded.
                          Click(Page3.Button_Cancel)
                      End If
                  End Sub)
        Return Seen
    End Function

    <Fact>
    Public Sub Step3_OffersOnlyNewerVersions()
        ' All three items are newer than installed, so each box is expected enabled and ticked.
        Assert.Equal({"**-03-00", "True,True", "1.00>1.01", "True,True", "1.00>1.01", "True,True", "True"}, ShownOnPage3())
        ' No firmware listed, and none read before, as at the program's start.
        Dim List = Path.Combine(Folder, "UpdateInformation.txt")
        ' Each line from "Firmware," to its CRLF is removed; the pattern depends on the list using
        ' CRLF line ends.
        File.WriteAllText(List, Regex.Replace(File.ReadAllText(List), "Firmware,[^\r\n]*\r\n", ""))
        ' UpdateInfor is global and keeps the firmware version read by the previous run, so it is
        ' reset by hand.
        UpdateInfor(UPDATE_ITEM.ITEM_FIRMWARE).AfterVersion = Nothing
        ' With no firmware offered, its label is expected to show "**" and its box to be disabled
        ' and unticked.
        Assert.Equal({"**", "False,False", "1.00>1.01", "True,True", "1.00>1.01", "True,True", "True"}, ShownOnPage3())
    End Sub

    ''' <summary>Goes through pages 1 to 3, unticking on page 3 the boxes that Untick names, and returns the
    ''' message that page 4 shows once OK is enabled. OnPage4, if given, runs at every poll of page 4.</summary>
    Private Function RunUpdate(Untick As Func(Of frm_Update3, CheckBox()), Optional OnPage4 As Action = Nothing, Optional Boxes As List(Of String) = Nothing) As String
        Dim Unticked = False
        Dim Done As String = Nothing
        RunWizard(Sub(F)
                      If TypeOf F Is frm_Update1 Then Click(CType(F, frm_Update1).Button_Next)
                      If TypeOf F Is frm_Update2 AndAlso CType(F, frm_Update2).Button_Next.Enabled Then Click(CType(F, frm_Update2).Button_Next)
                      Dim Page3 = TryCast(F, frm_Update3)
                      ' Untick runs once, before Next on page 3, so a side effect placed in it
                      ' happens after page 2 has checked the list.
                      If Page3 IsNot Nothing AndAlso Not Unticked Then
                          Unticked = True
                          For Each Box In Untick(Page3)
                              Box.Checked = False
                          Next
                          Click(Page3.Button_Next)
                      End If
                      Dim Page4 = TryCast(F, frm_Update4)
                      If Page4 IsNot Nothing Then
                          ' Called at every poll of page 4, including polls made before OK is
                          ' enabled.
                          If OnPage4 IsNot Nothing Then OnPage4()
                          If Page4.Button_OK.Enabled AndAlso Done Is Nothing Then
                              Done = Page4.Label_UpdateMsg.Text
                              Click(Page4.Button_OK)
                          End If
                      End If
                  End Sub, Boxes)
        Return Done
    End Function

    <Fact>
    Public Sub Step4_WritesFirmwareToMeter()
        Dim Downloaded = False
        ' OrElse keeps Downloaded true once any poll has seen the firmware copied under
        ' UpdateTempPath.
        Dim Done = RunUpdate(Function(P) {P.Check_Manual, P.Check_Utility},
                             Sub() Downloaded = Downloaded OrElse (UpdateInfor(UPDATE_ITEM.ITEM_FIRMWARE).CopyFileName.StartsWith(UpdateTempPath) AndAlso File.Exists(UpdateInfor(UPDATE_ITEM.ITEM_FIRMWARE).CopyFileName)))
        Assert.True(Downloaded)
        Assert.Equal(Texts.ReString_UpdateComp, Done)
        Dim Served = File.ReadAllLines(Path.Combine(Folder, "Firmware", "01-03-00", "CL-70F_Firmware.txt")).Where(Function(L) L <> "" AndAlso "UFI".Contains(L(0)))
        Dim Received = File.ReadAllLines(Meter.StatePath & ".firmware").Where(Function(L) L <> "")
        ' Each is expected at the meter with its first character replaced by D, compared without
        ' case, e.g. "U0a1b" against "D0A1B".
        Assert.Equal(Served.Select(Function(L) "D" & L.Substring(1).ToUpperInvariant()), Received.Select(Function(L) L.ToUpperInvariant()))
        ' For lines whose second character is P, the hex byte pairs after the first two characters
        ' are added up, e.g. "UP0102" has (6 − 2) \ 2 = 2 pairs, giving 1 + 2 = 3.
        Dim Sum = Served.Where(Function(L) L(1) = "P"c).Sum(Function(L) Enumerable.Range(0, (L.Length - 2) \ 2).Sum(Function(I) Convert.ToInt32(L.Substring(2 + 2 * I, 2), 16)))
        Assert.Equal(0, USBCtr.CommandCtr_String("FV", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL))
        ' The low 16 bits of that sum as four hex digits, e.g. &H12345 gives "2345", must appear
        ' at characters 11–14 of the meter's FV answer once nulls are removed.
        Assert.Equal((Sum And &HFFFF).ToString("X4"), USBCtr.Binary2String(Response).Replace(ControlChars.NullChar, "").Substring(11, 4))
        Assert.Contains("," & (Sum And &HFFFF).ToString("X4") & ",", File.ReadAllText(Path.Combine(Folder, "UpdateInformation.txt")))
    End Sub

    <Fact>
    Public Sub Step4_StopsWhenTheDownloadOrARecordFails()
        Dim Served = Path.Combine(Folder, "Firmware", "01-03-00", "CL-70F_Firmware.txt")
        Dim Records = File.ReadAllLines(Served).ToList()
        Dim Boxes As New List(Of String)
        ' The firmware is gone from the server by the time page 4 downloads it.
        Assert.Equal(Texts.ReString_UpdateMsg19, RunUpdate(Function(P)
                                                              File.Delete(Served)
                                                              Return {P.Check_Manual, P.Check_Utility}
                                                          End Function, Boxes:=Boxes))
        Assert.Contains("404", Boxes.Single())
        ' A record that is not hex, after one that the meter took.
        Records.Insert(4, "UPZZ")
        File.WriteAllText(Served, String.Join(vbCrLf, Records) & vbCrLf)
        Dim List = Path.Combine(Folder, "UpdateInformation.txt")
        ' The listed size is updated so that page 2 still accepts the altered file.
        File.WriteAllText(List, Regex.Replace(File.ReadAllText(List), "(CL-70F_Firmware\.txt),\d+", "$1," & New FileInfo(Served).Length))
        Boxes.Clear()
        Assert.Equal(Texts.ReString_UpdateMsg19, RunUpdate(Function(P) {P.Check_Manual, P.Check_Utility}, Boxes:=Boxes))
        Assert.Single(Boxes)
        ' Exactly two non-empty records are expected at the meter when the bad one stops the
        ' update.
        Assert.Equal(2, File.ReadAllLines(Meter.StatePath & ".firmware").Count(Function(L) L <> ""))
    End Sub

    <Fact>
    Public Sub Step4_RunsManualSetup()
        ' The utility's setup is left out: the wizard ends the program after starting it.
        Assert.Equal(Texts.ReString_UpdateComp, RunUpdate(Function(P) {P.Check_FW, P.Check_Utility}))
        ' Reads the manual entry written by the setup, under WOW6432Node on a 64-bit system, and
        ' expects version 1.01 with Path equal to AppPath.
        Using Key = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(If(Environment.Is64BitOperatingSystem, "SOFTWARE\WOW6432Node\", "SOFTWARE\") & "SYVOZA JALNEVO, INC.\CL-70F\Manual")
            Assert.Equal({"1.01", AppPath}, {Key.GetValue("Version"), Key.GetValue("Path")})
        End Using
    End Sub

    <Fact>
    Public Sub UpdateSwitch_ShowsCompletionScreen()
        ' What frm_Main_Load does for /UPDATE.
        Using Dialog As New frm_Update4
            ' With the completion request on, showing page 4 is expected to give the completion
            ' text, full progress on both bars and an enabled OK, without any download.
            Dialog.UpdateCompReq = UPDATE_COMP_REQ.UPDATE_COMP_REQ_ON
            Dialog.Button_Cancel.Enabled = False
            Dialog.Show()
            Assert.Equal(Texts.ReString_UpdateComp, Dialog.Label_UpdateMsg.Text)
            Assert.Equal({"100%", "100%"}, {Dialog.Label_GetCount.Text, Dialog.Label_SetCount.Text})
            Assert.Equal({100, 100}, {Dialog.Progress_FileGet.Value, Dialog.Progress_Update.Value})
            Assert.True(Dialog.Button_OK.Enabled)
        End Using
    End Sub
End Class
