Imports System.Math
Imports System.Diagnostics

Public Class frm_Main
    ''' <summary>
    ''' Each value is also the index of its button in WorkButton and the value stored in that
    ''' button's Tag. The order must match the array built in Load. MAX_BUTTON is the count (5), not
    ''' a button.
    ''' </summary>
    Private Enum BUTTON_TYPE
        BUTTON_INFORMATION
        BUTTON_SETTING
        BUTTON_MEMORY
        BUTTON_UPDATE
        BUTTON_END
        MAX_BUTTON
    End Enum

    ''' <summary>
    ''' While WORK_ON, IntervalTimer_Tick skips the device poll, so no status or model command is
    ''' mixed into a running button sequence or wizard.
    ''' </summary>
    Private Enum WORK_STATUS
        WORK_OFF
        WORK_ON
    End Enum

    ''' <summary>
    ''' Built by USB_ConnectCheck from the device status byte. IDLE and WARNING enable the work
    ''' buttons; NONE_CONNECT, BUSY and ERROR disable them.
    ''' </summary>
    Public Enum USBCONNECT_TYPE
        USB_NONE_CONNECT
        USB_CONNECT_IDLE
        USB_CONNECT_BUSY
        USB_CONNECT_ERROR
        USB_CONNECT_WARNING
    End Enum

    ''' <summary>
    ''' Filled in Load in BUTTON_TYPE order, so WorkButton(i).Tag = i.
    ''' </summary>
    Private WorkButton() As Button

    Private WorkStatus As WORK_STATUS = WORK_STATUS.WORK_OFF
    ''' <summary>
    ''' Last state shown in the UI. Ticks compare against it, so the first poll that also finds no
    ''' device changes nothing and leaves the buttons in their designer state.
    ''' </summary>
    Private USBConnectStatus As USBCONNECT_TYPE = USBCONNECT_TYPE.USB_NONE_CONNECT

    ''' <summary>
    ''' The culture is set before InitializeComponent so that localized form resources load in the
    ''' chosen language. Index starts at 1 because element 0 of GetCommandLineArgs is the program
    ''' path. Each test is a substring match, and a later matching argument overrides an earlier
    ''' one. With no match, the system culture stays.
    ''' </summary>
    Public Sub New()
        Dim Param() As String
        Dim Index As Integer

        Param = System.Environment.GetCommandLineArgs()
        For Index = 1 To Param.Length - 1
            If InStr(Param(Index), "/Language=en") <> 0 Then
                System.Threading.Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.CreateSpecificCulture("en")
                System.Threading.Thread.CurrentThread.CurrentUICulture = System.Threading.Thread.CurrentThread.CurrentCulture
            ElseIf InStr(Param(Index), "/Language=ja") <> 0 Then
                System.Threading.Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.CreateSpecificCulture("ja")
                System.Threading.Thread.CurrentThread.CurrentUICulture = System.Threading.Thread.CurrentThread.CurrentCulture
            ElseIf InStr(Param(Index), "/Language=zh") <> 0 Then
                System.Threading.Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.CreateSpecificCulture("zh")
                System.Threading.Thread.CurrentThread.CurrentUICulture = System.Threading.Thread.CurrentThread.CurrentCulture
            ElseIf InStr(Param(Index), "/Language=de") <> 0 Then
                System.Threading.Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.CreateSpecificCulture("de")
                System.Threading.Thread.CurrentThread.CurrentUICulture = System.Threading.Thread.CurrentThread.CurrentCulture
            ElseIf InStr(Param(Index), "/Language=es") <> 0 Then
                System.Threading.Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.CreateSpecificCulture("es")
                System.Threading.Thread.CurrentThread.CurrentUICulture = System.Threading.Thread.CurrentThread.CurrentCulture
            ElseIf InStr(Param(Index), "/Language=fr") <> 0 Then
                System.Threading.Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.CreateSpecificCulture("fr")
                System.Threading.Thread.CurrentThread.CurrentUICulture = System.Threading.Thread.CurrentThread.CurrentCulture
            ElseIf InStr(Param(Index), "/Language=it") <> 0 Then
                System.Threading.Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.CreateSpecificCulture("it")
                System.Threading.Thread.CurrentThread.CurrentUICulture = System.Threading.Thread.CurrentThread.CurrentCulture
            End If
        Next

        InitializeComponent()
    End Sub

    Private Sub frm_Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim MyAppInfor As FileVersionInfo = FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly().Location)
        Dim Param() As String
        Dim Index As Integer

        ' Both folders sit under the user's temp directory. ImageTempPath receives the
        ' chromaticity images written by Get_CIEImageResource.
        ImageTempPath = System.IO.Path.GetTempPath() & "SYVOZA JALNEVO\CL-70F\Work"
        UpdateTempPath = System.IO.Path.GetTempPath() & "SYVOZA JALNEVO\CL-70F\Update"

        UpdateSaver = "http://www.update-server.example"
        UpdateFolder = "SoftwareUpdate/CL-70F"
        AppTitle = My.Resources.MyResources.ReString_CL70FTitle
        PictureImage.Image = My.Resources.CL70F_CommOff
        Me.Text = AppTitle
        ' The version is padded to two digits after the major part. For example, product parts 1,
        ' 2 and 3 give "1.02.03".
        AppVersion = MyAppInfor.ProductMajorPart & "." & MyAppInfor.ProductMinorPart.ToString("D2") & "." & MyAppInfor.ProductBuildPart.ToString("D2")
        AppPath = System.Windows.Forms.Application.StartupPath
        AppFileName = MyAppInfor.OriginalFilename()
        ' Clears images left by an earlier run before any poll can rewrite them.
        Del_CIEImageResource()
        Get_RegistryValue()
        ' Loads the proxy settings into AppSettingInfor. The matching write happens in
        ' frm_Main_Disposed.
        Ctr_AppSettingInfor(FILE_CTR_FLAG.FILE_READ)
        ' (1/3).ToString gives "0.333…" or "0,333…" in the current culture, so the character at
        ' index 1 is the culture's decimal separator. The table loaders replace "." in the
        ' resource text with it before CSng, so they depend on this line running before
        ' Get_CMFValue.
        DecimalPoint = (1 / 3).ToString.Substring(1, 1)
        Separator = ","

        ' For /UpInfo and /UpFolder, InStr returns the 1-based position of "=", which equals the
        ' 0-based index of the next character. For example, "/UpFolder=abc" has "=" at position
        ' 10, and Substring(10) gives "abc". Without "=", InStr is 0 and the whole argument is
        ' taken.
        Param = System.Environment.GetCommandLineArgs()
        For Index = 1 To Param.Length - 1
            If InStr(Param(Index), "/TORVONEX") <> 0 Then
                DebugMode = True
            ElseIf InStr(Param(Index), "/UPDATE") <> 0 Then
                UpdateCompletion = True
            ElseIf InStr(Param(Index), "/UpInfo") <> 0 Then
                UpdateSaver = Param(Index).Substring(InStr(Param(Index), "="))
            ElseIf InStr(Param(Index), "/UpFolder") <> 0 Then
                UpdateFolder = Param(Index).Substring(InStr(Param(Index), "="))
            End If
        Next

        ' If another process with the same name is running, End stops this one at once, without
        ' the normal close and Disposed handling.
        If Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName).Length > 1 Then
            End
        End If

        WorkButton = New Button() {Button_Infor, Button_Setting, Button_Memory, Button_Update, Button_End}

        ' Tag holds the index that WorkButton_Click casts back to BUTTON_TYPE, and all five
        ' buttons share that one handler.
        For Index = 0 To BUTTON_TYPE.MAX_BUTTON - 1
            AddHandler WorkButton(Index).Click, AddressOf WorkButton_Click
            WorkButton(Index).Tag = Index
        Next

        Get_CMFValue()
        Get_BlackBodyRadiationValue()
        ' ReDim takes an upper bound, so each buffer holds MAX_*_SIZE + 1 bytes. This must happen
        ' before the first poll below, which writes into Response.
        ReDim Command.Data(Class_USBCtr.MAX_CMDBUF_SIZE)
        ReDim Response.Data(Class_USBCtr.MAX_RESBUF_SIZE)

        ' Polls once right away, so the status bar, image and buttons reflect the device before
        ' the form appears, rather than after the first timer interval.
        IntervalTimer_Tick(Nothing, Nothing)
        ModelList.Visible = False
        Me.Show()

        ' Set by the /UPDATE switch. The completion dialog can't be cancelled, and a connected
        ' device is sent RT0 afterwards, as after a normal button sequence.
        If UpdateCompletion Then
            Dim UpdateCompDlg As New frm_Update4
            UpdateCompDlg.UpdateCompReq = UPDATE_COMP_REQ.UPDATE_COMP_REQ_ON
            UpdateCompDlg.Button_Cancel.Enabled = False
            UpdateCompDlg.ShowDialog()
            UpdateCompDlg.Dispose()
            If Me.USBConnectStatus <> USBCONNECT_TYPE.USB_NONE_CONNECT Then
                USBCtr.CommandCtr_String("RT0", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                WorkStatus = WORK_STATUS.WORK_OFF
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves the proxy settings, which re-encodes the password in memory, and removes the temp
    ''' image folder.
    ''' </summary>
    Private Sub frm_Main_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Ctr_AppSettingInfor(FILE_CTR_FLAG.FILE_WRITE)
        Del_CIEImageResource()
        USBCtr = Nothing
    End Sub

    Private Sub Menu_Manual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Manual.Click
        ' The file name carries the installed language from the registry. For example, "en" gives
        ' "…Guide_en.pdf", and an empty value gives "…Guide_.pdf". A missing file is ignored
        ' silently.
        Dim ManualFileName As String = AppPath & "\CL-70F Utility Software Guide_" & UpdateInfor(UPDATE_ITEM.ITEM_UTILITY).InstLanguage & ".pdf"

        If System.IO.File.Exists(ManualFileName) Then
            System.Diagnostics.Process.Start(ManualFileName)
        End If
    End Sub

    Private Sub Menu_VerInfor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_VerInfor.Click
        Dim VerDlg As New frm_VersionInfor()

        VerDlg.ShowDialog()
        VerDlg.Dispose()
    End Sub

    Private Sub WorkButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim WorkStep As Integer = 0
        Dim Status As Long = 0
        Dim ButtonType As BUTTON_TYPE

        ' Polling is paused for the whole sequence and dialog, and re-enabled at the end of this
        ' handler.
        IntervalTimer.Enabled = False
        ButtonType = CType(CType(sender, Button).Tag, BUTTON_TYPE)

        If BUTTON_TYPE.BUTTON_END = ButtonType Then
            Me.Close()
        Else
            WorkStatus = WORK_STATUS.WORK_ON
            ' Defaults that stay in force if the model name is not recognised or a command in the
            ' sequence fails.
            ModelType = MODEL_CODE.MODEL_C700
            DestinationCountry = DESTINATION_COUNTRY.COUNTRY_USA
            With USBCtr
                ' A step machine where each even step sends a command and the next step parses
                ' Response. Parsing steps don't touch Status, so it still holds the previous
                ' command's 0 and the step advances. Any nonzero Status jumps to 7 and ends the
                ' loop. For BUTTON_UPDATE, step 3 adds 3 (giving 6), then the +1 below gives 7, so
                ' SAr and FTr are skipped. The dialog below still opens when the loop ends early.
                Do
                    Select Case WorkStep
                        Case 0
                            Status = .CommandCtr_String("RT1", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                        Case 1
                            Status = .CommandCtr_String("MN", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                        Case 2
                            ' NUL padding is removed so the text can be compared with the model
                            ' names.
                            Dim wStr As String = USBCtr.Binary2String(Response).Replace(Chr(0), "")
                            If wStr = "C-700" Then
                                ModelType = MODEL_CODE.MODEL_C700
                            ElseIf wStr = "C-700R" Then
                                ModelType = MODEL_CODE.MODEL_C700R
                            ElseIf wStr = "C-7000" Then
                                ModelType = MODEL_CODE.MODEL_C7000
                            ElseIf wStr = "CL-70F" Then
                                ModelType = MODEL_CODE.MODEL_C7000
                            End If
                            ' The CCT limits depend only on ModelType. An unrecognised name keeps
                            ' the C700 default, and so the C700 limits.
                            If (ModelType = MODEL_CODE.MODEL_C700) Or (ModelType = MODEL_CODE.MODEL_C700R) Then
                                LimitoLowCCT_Ambient = LIMITO_LOW_CCT_AMBIENT_C700
                                LimitoHighCCT_Ambient = LIMITO_HIGH_CCT_AMBIENT_C700
                                LimitoLowCCT_Flash = LIMITO_LOW_CCT_FLASH_C700
                                LimitoHighCCT_Flash = LIMITO_HIGH_CCT_FLASH_C700
                            Else
                                LimitoLowCCT_Ambient = LIMITO_LOW_CCT_AMBIENT_C7000
                                LimitoHighCCT_Ambient = LIMITO_HIGH_CCT_AMBIENT_C7000
                                LimitoLowCCT_Flash = LIMITO_LOW_CCT_FLASH_C7000
                                LimitoHighCCT_Flash = LIMITO_HIGH_CCT_FLASH_C7000
                            End If
                        Case 3
                            If ButtonType <> BUTTON_TYPE.BUTTON_UPDATE Then
                                Status = .CommandCtr_String("SAr", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                            Else
                                WorkStep += 3
                            End If
                        ' The response text is converted straight to the enum's numeric value, so
                        ' it must hold a number for this CType to succeed.
                        Case 4
                            ResString = .Binary2String(Response)
                            DestinationCountry = CType(ResString, DESTINATION_COUNTRY)
                        Case 5
                            Status = .CommandCtr_String("FTr", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                        Case 6
                            ResString = .Binary2String(Response)
                            ftcdMonitor = CType(ResString, FT_CD_CTR)
                    End Select

                    If Status = 0 Then
                        WorkStep += 1
                    Else
                        WorkStep = 7
                    End If
                Loop While WorkStep < 7
            End With

            ' The sequence result is not checked here; the dialog opens whichever step the loop
            ' stopped at.
            Select Case ButtonType
                Case BUTTON_TYPE.BUTTON_INFORMATION
                    Dim ModelDlg As New frm_ModelInformation()

                    ModelDlg.ShowDialog()
                    ModelDlg.Dispose()
                Case BUTTON_TYPE.BUTTON_SETTING
                    Dim SettingDlg As New frm_Setting()

                    SettingDlg.ShowDialog()
                    SettingDlg.Dispose()
                Case BUTTON_TYPE.BUTTON_MEMORY
                    Dim MemoryDlg As New frm_Memory()

                    MemoryDlg.ShowDialog()
                    MemoryDlg.Dispose()
                Case BUTTON_TYPE.BUTTON_UPDATE
                    Ctr_Update()
            End Select

            ' Sends RT0, the counterpart of the RT1 sent at step 0, after any dialog closes. Its
            ' status is not checked. WorkStatus returns to WORK_OFF so ticks poll again.
            Status = USBCtr.CommandCtr_String("RT0", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
            WorkStatus = WORK_STATUS.WORK_OFF
        End If

        IntervalTimer.Enabled = True
    End Sub

    Private Sub IntervalTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IntervalTimer.Tick
        Dim wNewConnect As USBCONNECT_TYPE

        ' The "t" format is short time, so the labels are rewritten only when the shown minute
        ' changes.
        If Status_Time.Text <> Date.Now.ToString("t") Then
            Status_Date.Text = Date.Now.ToString("d")
            Status_Time.Text = Date.Now.ToString("t")
        End If

        ' The timer is off during the check. Turning it back on at the end starts a fresh
        ' interval, so the next poll comes a full interval after this one finishes.
        IntervalTimer.Enabled = False
        If WORK_STATUS.WORK_OFF = WorkStatus Then
            wNewConnect = USB_ConnectCheck(True)
            ' The UI is touched only on a state change, so an unchanged state causes no redraw.
            ' WARNING keeps the buttons usable like IDLE, while BUSY and ERROR disable them.
            If wNewConnect <> USBConnectStatus Then
                USBConnectStatus = wNewConnect
                Select Case USBConnectStatus
                    Case USBCONNECT_TYPE.USB_NONE_CONNECT
                        Button_Infor.Enabled = False
                        Button_Setting.Enabled = False
                        Button_Memory.Enabled = False
                        Button_Update.Enabled = False
                        Status_USB.Text = My.Resources.MyResources.ReString_NoneConnect
                        PictureImage.Image = My.Resources.CL70F_CommOff
                    Case USBCONNECT_TYPE.USB_CONNECT_IDLE
                        Button_Infor.Enabled = True
                        Button_Setting.Enabled = True
                        Button_Memory.Enabled = True
                        Button_Update.Enabled = True
                        Status_USB.Text = My.Resources.MyResources.ReString_ConnectIdle
                        PictureImage.Image = My.Resources.CL70F_CommOn
                    Case USBCONNECT_TYPE.USB_CONNECT_BUSY
                        Button_Infor.Enabled = False
                        Button_Setting.Enabled = False
                        Button_Memory.Enabled = False
                        Button_Update.Enabled = False
                        Status_USB.Text = My.Resources.MyResources.ReString_ConnectBusy
                        PictureImage.Image = My.Resources.CL70F_CommOn
                    Case USBCONNECT_TYPE.USB_CONNECT_ERROR
                        Button_Infor.Enabled = False
                        Button_Setting.Enabled = False
                        Button_Memory.Enabled = False
                        Button_Update.Enabled = False
                        Status_USB.Text = My.Resources.MyResources.ReString_ConnectError
                        PictureImage.Image = My.Resources.CL70F_Error
                    Case USBCONNECT_TYPE.USB_CONNECT_WARNING
                        Button_Infor.Enabled = True
                        Button_Setting.Enabled = True
                        Button_Memory.Enabled = True
                        Button_Update.Enabled = True
                        Status_USB.Text = My.Resources.MyResources.ReString_ConnectWarning
                        PictureImage.Image = My.Resources.CL70F_Warning
                End Select
            End If
        End If
        IntervalTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' Opens the device, reads the status with ST and classifies byte 2 of the reply. The bits are
    ''' tested in priority order: BUSY, then REMODE, ERROR, WARNING, and IDLE when none is set. A
    ''' byte with both the error and warning bits set gives ERROR. Any failed open or ST gives
    ''' NONE_CONNECT. Every command overwrites the shared Response.
    ''' </summary>
    Public Function USB_ConnectCheck(ModelCheck As Boolean) As USBCONNECT_TYPE
        Dim wStatus As Long
        Dim wNewConnectStatus As USBCONNECT_TYPE

        wNewConnectStatus = USBCONNECT_TYPE.USB_NONE_CONNECT
        wStatus = USBCtr.USB_ConnectControl(Class_USBCtr.DEVICECTR_TYPE.DEVICE_OPEN)
        If wStatus = 0 Then
            wStatus = USBCtr.CommandCtr_String("ST", Response, Class_USBCtr.ERROR_TYPE.ERR_NONE_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)

            If wStatus = 0 Then
                If (Response.Data(2) And STATUS_1.STA1_BUSY) = STATUS_1.STA1_BUSY Then
                    wNewConnectStatus = USBCONNECT_TYPE.USB_CONNECT_BUSY
                ElseIf (Response.Data(2) And STATUS_1.STA1_REMODE) = STATUS_1.STA1_REMODE Then
                    USBCtr.CommandCtr_String("RT0", Response, Class_USBCtr.ERROR_TYPE.ERR_NONE_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                    wNewConnectStatus = USBCONNECT_TYPE.USB_CONNECT_BUSY
                ElseIf (Response.Data(2) And STATUS_1.STA1_ERROR) = STATUS_1.STA1_ERROR Then
                    wNewConnectStatus = USBCONNECT_TYPE.USB_CONNECT_ERROR
                ElseIf (Response.Data(2) And STATUS_1.STA1_WARNING) = STATUS_1.STA1_WARNING Then
                    wNewConnectStatus = USBCONNECT_TYPE.USB_CONNECT_WARNING
                Else
                    wNewConnectStatus = USBCONNECT_TYPE.USB_CONNECT_IDLE
                End If
                ' With ModelCheck, an IDLE or WARNING device must answer RT0 with a 6-byte reply,
                ' and every device must report model "CL-70F" through MN. Otherwise it counts as
                ' not connected. A failed RT0 or MN leaves the state as classified.
                If ModelCheck Then
                    If (USBCONNECT_TYPE.USB_CONNECT_IDLE = wNewConnectStatus) Or (USBCONNECT_TYPE.USB_CONNECT_WARNING = wNewConnectStatus) Then
                        wStatus = USBCtr.CommandCtr_String("RT0", Response, Class_USBCtr.ERROR_TYPE.ERR_NONE_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                        If (wStatus = 0) AndAlso (Response.Length <> 6) Then
                            wNewConnectStatus = USBCONNECT_TYPE.USB_NONE_CONNECT
                        End If
                    End If

                    wStatus = USBCtr.CommandCtr_String("MN", Response, Class_USBCtr.ERROR_TYPE.ERR_NONE_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                    If wStatus = 0 Then
                        If USBCtr.Binary2String(Response).Replace(Chr(0), "") <> "CL-70F" Then
                            wNewConnectStatus = USBCONNECT_TYPE.USB_NONE_CONNECT
                        End If
                    End If
                End If
                ' Runs after every successful ST, even when the model check changed the result to
                ' NONE_CONNECT. It only writes image files that are missing.
                Get_CIEImageResource()
            End If
        End If
        USB_ConnectCheck = wNewConnectStatus
    End Function

    ''' <summary>
    ''' Each resource line holds "wavelength,x,y,z", with lines split by CRLF. Row 0 of CMF holds
    ''' the 2-degree table and row 1 the 10-degree table. The 10-degree loop reuses the 2-degree
    ''' line count, so both resources must have the same number of lines.
    ''' </summary>
    Private Sub Get_CMFValue()
        Dim wStringList As String
        Dim strCollect() As String
        Dim codeCollect() As String
        Dim ValueCount As Integer

        wStringList = My.Resources.ColorMatchingFunction_2deg
        strCollect = Split(wStringList, vbCrLf)
        CMFCount = strCollect.Length
        ReDim CMF(1, CMFCount - 1)
        ReDim CMFFormula(1, CMFCount - 1)
        ReDim PurePurples(1)
        ' From here on, CMFCount is the last index, not the count. For example, 3 lines give 3,
        ' then 2.
        CMFCount = CMFCount - 1
        For ValueCount = 0 To CMFCount
            codeCollect = strCollect(ValueCount).Split(",")
            CMF(0, ValueCount).WaveLength = CInt(codeCollect(0))
            CMF(0, ValueCount).x = CSng(codeCollect(1).Replace(".", DecimalPoint))
            CMF(0, ValueCount).y = CSng(codeCollect(2).Replace(".", DecimalPoint))
            CMF(0, ValueCount).z = CSng(codeCollect(3).Replace(".", DecimalPoint))
        Next

        wStringList = My.Resources.ColorMatchingFunction_10deg
        strCollect = Split(wStringList, vbCrLf)
        For ValueCount = 0 To CMFCount
            codeCollect = strCollect(ValueCount).Split(",")
            CMF(1, ValueCount).WaveLength = CInt(codeCollect(0))
            CMF(1, ValueCount).x = CSng(codeCollect(1).Replace(".", DecimalPoint))
            CMF(1, ValueCount).y = CSng(codeCollect(2).Replace(".", DecimalPoint))
            CMF(1, ValueCount).z = CSng(codeCollect(3).Replace(".", DecimalPoint))
        Next

        Dim PrevCMF As CIE_CMF
        Dim CurrentCMF As CIE_CMF
        Dim XValue As Single
        ' CMFFormula(d, i) is the line y = a·x + b through points i and i+1. For example, (0.1,
        ' 0.2) and (0.3, 0.6) give a = 0.4/0.2 = 2 and b = (0.3·0.2 − 0.1·0.6)/0.2 = 0. The entry
        ' at the last index is left at its default.
        For ValueCount = 0 To CMFCount - 1
            PrevCMF = CMF(0, ValueCount + 0)
            CurrentCMF = CMF(0, ValueCount + 1)
            XValue = CurrentCMF.x - PrevCMF.x
            If 0 <> XValue Then
                CMFFormula(0, ValueCount).a = (CurrentCMF.y - PrevCMF.y) / XValue
                CMFFormula(0, ValueCount).b = (CurrentCMF.x * PrevCMF.y - PrevCMF.x * CurrentCMF.y) / XValue
            Else
                CMFFormula(0, ValueCount).a = CurrentCMF.y - PrevCMF.y
                CMFFormula(0, ValueCount).b = CurrentCMF.x * PrevCMF.y - PrevCMF.x * CurrentCMF.y
            End If

            PrevCMF = CMF(1, ValueCount + 0)
            CurrentCMF = CMF(1, ValueCount + 1)
            XValue = CurrentCMF.x - PrevCMF.x
            If 0 <> XValue Then
                CMFFormula(1, ValueCount).a = (CurrentCMF.y - PrevCMF.y) / XValue
                CMFFormula(1, ValueCount).b = (CurrentCMF.x * PrevCMF.y - PrevCMF.x * CurrentCMF.y) / XValue
            Else
                CMFFormula(1, ValueCount).a = CurrentCMF.y - PrevCMF.y
                CMFFormula(1, ValueCount).b = CurrentCMF.x * PrevCMF.y - PrevCMF.x * CurrentCMF.y
            End If
        Next

        ' PurePurples(d) is the line through the first and last points of each table, built with
        ' the same formula and the same case for equal x.
        For DegIndex As Integer = 0 To 1
            PrevCMF = CMF(DegIndex, 0)
            CurrentCMF = CMF(DegIndex, CMFCount)
            XValue = CurrentCMF.x - PrevCMF.x
            If 0 <> XValue Then
                PurePurples(DegIndex).a = (CurrentCMF.y - PrevCMF.y) / XValue
                PurePurples(DegIndex).b = (CurrentCMF.x * PrevCMF.y - PrevCMF.x * CurrentCMF.y) / XValue
            Else
                PurePurples(DegIndex).a = CurrentCMF.y - PrevCMF.y
                PurePurples(DegIndex).b = CurrentCMF.x * PrevCMF.y - PrevCMF.x * CurrentCMF.y
            End If
        Next
    End Sub

    ''' <summary>
    ''' Each resource line holds "Tcp,u,v,t". Tcp is parsed without replacing the decimal point,
    ''' unlike the other three fields. The array is sized from the 2-degree line count, so the
    ''' 10-degree resource must have no more lines than that. BlackBodyCount ends as the 10-degree
    ''' count.
    ''' </summary>
    Public Sub Get_BlackBodyRadiationValue()
        Dim wStringList As String
        Dim strCollect() As String
        Dim codeCollect() As String
        Dim ValueCount As Integer

        wStringList = My.Resources.BlackBodyRadiation_2deg
        strCollect = Split(wStringList, vbCrLf)
        BlackBodyCount = strCollect.Length
        ReDim BlackBody(1, BlackBodyCount - 1)
        For ValueCount = 0 To BlackBodyCount - 1
            codeCollect = strCollect(ValueCount).Split(",")
            BlackBody(0, ValueCount).Tcp = CSng(codeCollect(0))
            BlackBody(0, ValueCount).u = CSng(codeCollect(1).Replace(".", DecimalPoint))
            BlackBody(0, ValueCount).v = CSng(codeCollect(2).Replace(".", DecimalPoint))
            BlackBody(0, ValueCount).t = CSng(codeCollect(3).Replace(".", DecimalPoint))
        Next

        wStringList = My.Resources.BlackBodyRadiation_10deg
        strCollect = Split(wStringList, vbCrLf)
        BlackBodyCount = strCollect.Length
        For ValueCount = 0 To BlackBodyCount - 1
            codeCollect = strCollect(ValueCount).Split(",")
            BlackBody(1, ValueCount).Tcp = CSng(codeCollect(0))
            BlackBody(1, ValueCount).u = CSng(codeCollect(1).Replace(".", DecimalPoint))
            BlackBody(1, ValueCount).v = CSng(codeCollect(2).Replace(".", DecimalPoint))
            BlackBody(1, ValueCount).t = CSng(codeCollect(3).Replace(".", DecimalPoint))
        Next
    End Sub

    ''' <summary>
    ''' Writes each embedded diagram image as PNG data into a .ski file, but only if the file is
    ''' missing. This keeps repeated calls from each poll cheap, and files removed by
    ''' Del_CIEImageResource get recreated. In "CdiXY", X picks the diagram (0 for 1931/1964, 1 for
    ''' 1960, 2 for 1976, 3 for the background) and Y picks 2-degree (0) or 10-degree (1).
    ''' </summary>
    Private Sub Get_CIEImageResource()
        If Not System.IO.Directory.Exists(ImageTempPath) Then
            System.IO.Directory.CreateDirectory(ImageTempPath)
        End If

        Dim wImage As Image

        If Not (System.IO.File.Exists(ImageTempPath & "\Cdi00.ski")) Then
            wImage = My.Resources.CIE1931_2deg
            wImage.Save(ImageTempPath & "\Cdi00.ski", System.Drawing.Imaging.ImageFormat.Png)
        End If

        If Not (System.IO.File.Exists(ImageTempPath & "\Cdi01.ski")) Then
            wImage = My.Resources.CIE1964_10deg
            wImage.Save(ImageTempPath & "\Cdi01.ski", System.Drawing.Imaging.ImageFormat.Png)
        End If

        If Not (System.IO.File.Exists(ImageTempPath & "\Cdi10.ski")) Then
            wImage = My.Resources.CIE1960_2deg
            wImage.Save(ImageTempPath & "\Cdi10.ski", System.Drawing.Imaging.ImageFormat.Png)
        End If

        If Not (System.IO.File.Exists(ImageTempPath & "\Cdi11.ski")) Then
            wImage = My.Resources.CIE1960_10deg
            wImage.Save(ImageTempPath & "\Cdi11.ski", System.Drawing.Imaging.ImageFormat.Png)
        End If

        If Not (System.IO.File.Exists(ImageTempPath & "\Cdi20.ski")) Then
            wImage = My.Resources.CIE1976_2deg
            wImage.Save(ImageTempPath & "\Cdi20.ski", System.Drawing.Imaging.ImageFormat.Png)
        End If

        If Not (System.IO.File.Exists(ImageTempPath & "\Cdi21.ski")) Then
            wImage = My.Resources.CIE1976_10deg
            wImage.Save(ImageTempPath & "\Cdi21.ski", System.Drawing.Imaging.ImageFormat.Png)
        End If

        If Not (System.IO.File.Exists(ImageTempPath & "\Cdi30.ski")) Then
            wImage = My.Resources.BackGrandImage
            wImage.Save(ImageTempPath & "\Cdi30.ski", System.Drawing.Imaging.ImageFormat.Png)
        End If
    End Sub

    ''' <summary>
    ''' Any exception is swallowed. For example, GetFiles throws when the folder doesn't exist, as
    ''' on a first run, and the method then just returns.
    ''' </summary>
    Private Sub Del_CIEImageResource()
        Dim wFile As String

        Try
            For Each wFile In System.IO.Directory.GetFiles(ImageTempPath)
                System.IO.File.Delete(wFile)
            Next

            If System.IO.Directory.Exists(ImageTempPath) Then
                System.IO.Directory.Delete(ImageTempPath, True)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reads Version, Path and Language for each item from HKLM into UpdateInfor. On a 64-bit OS,
    ''' the WOW6432Node path is opened explicitly. A missing key gives three empty strings. Both
    ''' manual items read the same Manual key. Four of the six array slots are used.
    ''' </summary>
    Private Sub Get_RegistryValue()
        Dim RegUtility(5) As Microsoft.Win32.RegistryKey

        If System.Environment.Is64BitOperatingSystem Then
            RegUtility(UPDATE_ITEM.ITEM_UTILITY) = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\WOW6432Node\SYVOZA JALNEVO, INC.\CL-70F\Utility")
            RegUtility(UPDATE_ITEM.ITEM_C700MANUAL) = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\WOW6432Node\SYVOZA JALNEVO, INC.\CL-70F\Manual")
            RegUtility(UPDATE_ITEM.ITEM_C7000MANUAL) = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\WOW6432Node\SYVOZA JALNEVO, INC.\CL-70F\Manual")
            RegUtility(UPDATE_ITEM.ITEM_C7000TOOL) = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\WOW6432Node\SYVOZA JALNEVO, INC.\CL-70F\CL-70F Tool")
        Else
            RegUtility(UPDATE_ITEM.ITEM_UTILITY) = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\SYVOZA JALNEVO, INC.\CL-70F\Utility")
            RegUtility(UPDATE_ITEM.ITEM_C700MANUAL) = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\SYVOZA JALNEVO, INC.\CL-70F\Manual")
            RegUtility(UPDATE_ITEM.ITEM_C7000MANUAL) = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\SYVOZA JALNEVO, INC.\CL-70F\Manual")
            RegUtility(UPDATE_ITEM.ITEM_C7000TOOL) = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\SYVOZA JALNEVO, INC.\CL-70F\CL-70F Tool")
        End If

        If RegUtility(UPDATE_ITEM.ITEM_UTILITY) Is Nothing Then
            UpdateInfor(UPDATE_ITEM.ITEM_UTILITY).BeforeVersion = ""
            UpdateInfor(UPDATE_ITEM.ITEM_UTILITY).InstPath = ""
            UpdateInfor(UPDATE_ITEM.ITEM_UTILITY).InstLanguage = ""
        Else
            Try
                UpdateInfor(UPDATE_ITEM.ITEM_UTILITY).BeforeVersion = CStr(RegUtility(UPDATE_ITEM.ITEM_UTILITY).GetValue("Version"))
                UpdateInfor(UPDATE_ITEM.ITEM_UTILITY).InstPath = CStr(RegUtility(UPDATE_ITEM.ITEM_UTILITY).GetValue("Path"))
                UpdateInfor(UPDATE_ITEM.ITEM_UTILITY).InstLanguage = CStr(RegUtility(UPDATE_ITEM.ITEM_UTILITY).GetValue("Language"))
            Catch ex As System.NullReferenceException
                UpdateInfor(UPDATE_ITEM.ITEM_UTILITY).BeforeVersion = ""
                UpdateInfor(UPDATE_ITEM.ITEM_UTILITY).InstPath = ""
                UpdateInfor(UPDATE_ITEM.ITEM_UTILITY).InstLanguage = ""
            End Try
            RegUtility(UPDATE_ITEM.ITEM_UTILITY).Close()
        End If

        If RegUtility(UPDATE_ITEM.ITEM_C700MANUAL) Is Nothing Then
            UpdateInfor(UPDATE_ITEM.ITEM_C700MANUAL).BeforeVersion = ""
            UpdateInfor(UPDATE_ITEM.ITEM_C700MANUAL).InstPath = ""
            UpdateInfor(UPDATE_ITEM.ITEM_C700MANUAL).InstLanguage = ""
        Else
            Try
                UpdateInfor(UPDATE_ITEM.ITEM_C700MANUAL).BeforeVersion = CStr(RegUtility(UPDATE_ITEM.ITEM_C700MANUAL).GetValue("Version"))
                UpdateInfor(UPDATE_ITEM.ITEM_C700MANUAL).InstPath = CStr(RegUtility(UPDATE_ITEM.ITEM_C700MANUAL).GetValue("Path"))
                UpdateInfor(UPDATE_ITEM.ITEM_C700MANUAL).InstLanguage = CStr(RegUtility(UPDATE_ITEM.ITEM_C700MANUAL).GetValue("Language"))
            Catch ex As System.NullReferenceException
                UpdateInfor(UPDATE_ITEM.ITEM_C700MANUAL).BeforeVersion = ""
                UpdateInfor(UPDATE_ITEM.ITEM_C700MANUAL).InstPath = ""
                UpdateInfor(UPDATE_ITEM.ITEM_C700MANUAL).InstLanguage = ""
            End Try

        End If

        If RegUtility(UPDATE_ITEM.ITEM_C7000MANUAL) Is Nothing Then
            UpdateInfor(UPDATE_ITEM.ITEM_C7000MANUAL).BeforeVersion = ""
            UpdateInfor(UPDATE_ITEM.ITEM_C7000MANUAL).InstPath = ""
            UpdateInfor(UPDATE_ITEM.ITEM_C7000MANUAL).InstLanguage = ""
        Else
            Try
                UpdateInfor(UPDATE_ITEM.ITEM_C7000MANUAL).BeforeVersion = CStr(RegUtility(UPDATE_ITEM.ITEM_C7000MANUAL).GetValue("Version"))
                UpdateInfor(UPDATE_ITEM.ITEM_C7000MANUAL).InstPath = CStr(RegUtility(UPDATE_ITEM.ITEM_C7000MANUAL).GetValue("Path"))
                UpdateInfor(UPDATE_ITEM.ITEM_C7000MANUAL).InstLanguage = CStr(RegUtility(UPDATE_ITEM.ITEM_C7000MANUAL).GetValue("Language"))
            Catch ex As System.NullReferenceException
                UpdateInfor(UPDATE_ITEM.ITEM_C7000MANUAL).BeforeVersion = ""
                UpdateInfor(UPDATE_ITEM.ITEM_C7000MANUAL).InstPath = ""
                UpdateInfor(UPDATE_ITEM.ITEM_C7000MANUAL).InstLanguage = ""
            End Try
            RegUtility(UPDATE_ITEM.ITEM_C7000MANUAL).Close()
        End If

        If RegUtility(UPDATE_ITEM.ITEM_C7000TOOL) Is Nothing Then
            UpdateInfor(UPDATE_ITEM.ITEM_C7000TOOL).BeforeVersion = ""
            UpdateInfor(UPDATE_ITEM.ITEM_C7000TOOL).InstPath = ""
            UpdateInfor(UPDATE_ITEM.ITEM_C7000TOOL).InstLanguage = ""
        Else
            Try
                UpdateInfor(UPDATE_ITEM.ITEM_C7000TOOL).BeforeVersion = CStr(RegUtility(UPDATE_ITEM.ITEM_C7000TOOL).GetValue("Version"))
                UpdateInfor(UPDATE_ITEM.ITEM_C7000TOOL).InstPath = CStr(RegUtility(UPDATE_ITEM.ITEM_C7000TOOL).GetValue("Path"))
                UpdateInfor(UPDATE_ITEM.ITEM_C7000TOOL).InstLanguage = CStr(RegUtility(UPDATE_ITEM.ITEM_C7000TOOL).GetValue("Language"))
            Catch ex As System.NullReferenceException
                UpdateInfor(UPDATE_ITEM.ITEM_C7000TOOL).BeforeVersion = ""
                UpdateInfor(UPDATE_ITEM.ITEM_C7000TOOL).InstPath = ""
                UpdateInfor(UPDATE_ITEM.ITEM_C7000TOOL).InstLanguage = ""
            End Try
            RegUtility(UPDATE_ITEM.ITEM_C7000TOOL).Close()
        End If
    End Sub

    ''' <summary>
    ''' Reads or writes the proxy settings under HKCU. On read, a missing key or a
    ''' NullReferenceException during reading resets every field to its default. The password is
    ''' stored as the UTF-8 bytes of the PasswordCryptogram-encoded text. Reading reverses this by
    ''' decoding the bytes and applying PasswordCryptogram again.
    ''' </summary>
    Private Sub Ctr_AppSettingInfor(CtrFlag As FILE_CTR_FLAG)
        Dim RegSetting As Microsoft.Win32.RegistryKey
        Dim wData As Byte()

        ReDim wData(0)
        wData(0) = 0
        Select Case CtrFlag
            Case FILE_CTR_FLAG.FILE_READ
                If System.Environment.Is64BitOperatingSystem Then
                    RegSetting = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\WOW6432Node\SYVOZA JALNEVO, INC.\CL-70F\Setting")
                Else
                    RegSetting = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\SYVOZA JALNEVO, INC.\CL-70F\Setting")
                End If

                If RegSetting Is Nothing Then
                    AppSettingInfor.ProxyCtr.Type = PROXY_TYPE.PROXY_DEFAULT
                    AppSettingInfor.ProxyCtr.Address = ""
                    AppSettingInfor.ProxyCtr.Port = ""
                    AppSettingInfor.ProxyCtr.Name = ""
                    AppSettingInfor.ProxyCtr.Password = ""
                Else
                    Try
                        AppSettingInfor.ProxyCtr.Type = CType(RegSetting.GetValue("Type"), PROXY_TYPE)
                        AppSettingInfor.ProxyCtr.Address = CStr(RegSetting.GetValue("Address"))
                        AppSettingInfor.ProxyCtr.Port = CStr(RegSetting.GetValue("Port"))
                        AppSettingInfor.ProxyCtr.Name = CStr(RegSetting.GetValue("Name"))
                        wData = CType(RegSetting.GetValue("Password"), Byte())
                        If wData Is Nothing Then
                            AppSettingInfor.ProxyCtr.Password = ""
                        Else
                            AppSettingInfor.ProxyCtr.Password = System.Text.Encoding.UTF8.GetString(wData)
                            AppSettingInfor.ProxyCtr.Password = PasswordCryptogram(AppSettingInfor.ProxyCtr.Password)
                        End If
                    Catch ex As System.NullReferenceException
                        AppSettingInfor.ProxyCtr.Type = PROXY_TYPE.PROXY_DEFAULT
                        AppSettingInfor.ProxyCtr.Address = ""
                        AppSettingInfor.ProxyCtr.Port = ""
                        AppSettingInfor.ProxyCtr.Name = ""
                        AppSettingInfor.ProxyCtr.Password = ""
                    End Try
                    RegSetting.Close()
                End If
            Case FILE_CTR_FLAG.FILE_WRITE
                If System.Environment.Is64BitOperatingSystem Then
                    ' CreateSubKey opens the key or creates it, so the write doesn't depend on an
                    ' earlier read having found the key.
                    RegSetting = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\WOW6432Node\SYVOZA JALNEVO, INC.\CL-70F\Setting")
                Else
                    RegSetting = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\SYVOZA JALNEVO, INC.\CL-70F\Setting")
                End If

                If Not RegSetting Is Nothing Then
                    Try
                        RegSetting.SetValue("Type", AppSettingInfor.ProxyCtr.Type, Microsoft.Win32.RegistryValueKind.DWord)
                        RegSetting.SetValue("Address", AppSettingInfor.ProxyCtr.Address, Microsoft.Win32.RegistryValueKind.String)
                        RegSetting.SetValue("Port", AppSettingInfor.ProxyCtr.Port, Microsoft.Win32.RegistryValueKind.String)
                        RegSetting.SetValue("Name", AppSettingInfor.ProxyCtr.Name, Microsoft.Win32.RegistryValueKind.String)
                        ' The password is encoded in place, so after a write AppSettingInfor holds
                        ' the encoded text, not the plain one.
                        AppSettingInfor.ProxyCtr.Password = PasswordCryptogram(AppSettingInfor.ProxyCtr.Password)
                        wData = System.Text.Encoding.UTF8.GetBytes(AppSettingInfor.ProxyCtr.Password)
                        RegSetting.SetValue("Password", wData, Microsoft.Win32.RegistryValueKind.Binary)
                    Catch ex As System.NullReferenceException
                    End Try
                    RegSetting.Close()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' XORs each character with the next key character, cycling through the key with a 1-based
    ''' index that wraps past the key length. XOR applied twice gives back the input, so this one
    ''' function both encodes and decodes. For example, with the 20-character key, input character
    ''' 21 reuses key character 1. Empty input returns "". ASCII input XOR an ASCII key stays below
    ''' 128, so the UTF-8 round trip in Ctr_AppSettingInfor keeps such passwords unchanged.
    ''' </summary>
    Public Function PasswordCryptogram(CryptData As String) As String
        Dim CryptResult As String
        Dim Index As Integer
        Dim Keyindex As Integer

        CryptResult = ""
        Keyindex = 1

        For Index = 1 To CryptData.Length
            CryptResult &= Chr(Asc(CryptData.Substring(Index - 1, 1)) Xor Asc("TORVONEX CORPORATION".Substring(Keyindex - 1, 1)))
            Keyindex += 1
            If Keyindex > "TORVONEX CORPORATION".Length Then
                Keyindex = 1
            End If
        Next

        PasswordCryptogram = CryptResult
    End Function

    ''' <summary>
    ''' A wizard over four dialogs indexed by UpdateWork. Yes moves forward, No moves back and
    ''' Cancel leaves. No on the first dialog gives −1, which reaches Case Else and exits. Any other
    ''' result reopens the same dialog. The last dialog always advances to 4, which ends the loop.
    ''' Without a network, only an error message is shown.
    ''' </summary>
    Private Sub Ctr_Update()
        Dim UpdateWork As Integer = 0

        If System.Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable() Then
            While True
                Select Case UpdateWork
                    Case 0
                        Dim Update1Dlg As New frm_Update1

                        ' Installed versions are reread each time the first dialog opens,
                        ' including after stepping back to it.
                        Get_RegistryValue()
                        Select Case Update1Dlg.ShowDialog()
                            Case System.Windows.Forms.DialogResult.Yes
                                UpdateWork += 1
                            Case System.Windows.Forms.DialogResult.No
                                UpdateWork -= 1
                            Case System.Windows.Forms.DialogResult.Cancel
                                Update1Dlg.Dispose()
                                Exit While
                        End Select
                        Update1Dlg.Dispose()
                    Case 1
                        Dim Update2Dlg As New frm_Update2

                        Select Case Update2Dlg.ShowDialog()
                            Case System.Windows.Forms.DialogResult.Yes
                                UpdateWork += 1
                            Case System.Windows.Forms.DialogResult.No
                                UpdateWork -= 1
                            Case System.Windows.Forms.DialogResult.Cancel
                                Update2Dlg.Dispose()
                                Exit While
                        End Select
                        Update2Dlg.Dispose()
                    Case 2
                        Dim Update3Dlg As New frm_Update3

                        Select Case Update3Dlg.ShowDialog()
                            Case System.Windows.Forms.DialogResult.Yes
                                UpdateWork += 1
                            Case System.Windows.Forms.DialogResult.No
                                UpdateWork -= 1
                            Case System.Windows.Forms.DialogResult.Cancel
                                Update3Dlg.Dispose()
                                Exit While
                        End Select
                        Update3Dlg.Dispose()
                    Case 3
                        Dim Update4Dlg As New frm_Update4

                        Update4Dlg.UpdateCompReq = UPDATE_COMP_REQ.UPDATE_COMP_REQ_OFF
                        Update4Dlg.ShowDialog()
                        UpdateWork += 1
                        Update4Dlg.Dispose()
                    Case Else
                        Exit While
                End Select
            End While
        Else
            System.Windows.Forms.MessageBox.Show(My.Resources.MyResources.ReString_UpdateMsg12, My.Resources.MyResources.ReString_UpdateLabel2, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Closes the device and waits, pumping messages so that timer ticks keep polling, until a poll
    ''' stores USB_CONNECT_IDLE. WARNING does not end the wait, and there is no timeout. If the
    ''' stored state is already IDLE and the first tick finds no change, it returns at once.
    ''' Afterwards, WORK_ON and the stopped timer keep polling from interfering with whatever runs
    ''' next.
    ''' </summary>
    Public Sub Wait_Restart()
        USBCtr.USB_ConnectControl(Class_USBCtr.DEVICECTR_TYPE.DEVICE_CLOSE)
        WorkStatus = WORK_STATUS.WORK_OFF

        IntervalTimer_Tick(Nothing, Nothing)
        Do
            Application.DoEvents()
        Loop While USBConnectStatus <> USBCONNECT_TYPE.USB_CONNECT_IDLE
        WorkStatus = WORK_STATUS.WORK_ON
        IntervalTimer.Enabled = False
    End Sub
End Class
