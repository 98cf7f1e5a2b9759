Imports System.IO
Imports System.Text
Imports System.Net
Imports System.Threading

''' <summary>
''' Form that runs the update sequence when it loads and reports progress on two bars. Each step
''' downloads a file over HTTP into a temporary folder and then uses it: the firmware file is sent
''' to the device over USB, and the other files are started as programs or documents.
''' </summary>
Public Class frm_Update4

    ''' <summary>
    ''' Status codes that DLStatusChk reads from the device's response; busy means poll again and
    ''' idle means the last download command finished.
    ''' </summary>
    Private Enum DLPRO_STATUS As Byte
        DLSTA_IDLE = &H40                          '****アイドル
        DLSTA_BUSY = &H41                          '****ビジー
        DLSTA_FAILURE = &H42                       '****ダウンロード異常
    End Enum

    Private Enum DL_MODULE As Integer
        DL_BOOT
        DL_USER
        DL_IMAGE
        DL_FONT
        DL_MAX
    End Enum

    Private Enum DL_SEL_BIT As Byte
        BIT_BOOT = &H1
        BIT_USER = &H2
        BIT_IMAGE = &H4
        BIT_FONT = &H8
    End Enum

    Private Enum DL_TYPE As Integer
        DLTYPE_B
        DLTYPE_MS
        DLTYPE_MSF
        DLTYPE_MSI
        DLTYPE_MSIF
    End Enum

    ''' <summary>
    ''' Each line of the firmware file starts with one of these characters, which Read_DownloadFile
    ''' uses to choose how to handle the line.
    ''' </summary>
    Private Const HEADER_BOOT As String = "B"
    Private Const HEADER_USER As String = "U"
    Private Const HEADER_FONT As String = "F"
    Private Const HEADER_IMAGE As String = "I"

    ''' <summary>
    ''' The second character of a firmware line picks the command: "A" builds a "DA" command and "P"
    ''' builds a "DP" command in Set_DownloadData.
    ''' </summary>
    Private Const CTRCODE_ADRESS As String = "A"
    Private Const CTRCODE_PROGRAM As String = "P"

    Private Const DL_RECODE_LENG As Integer = 4386
    Private Const DL_ADDLES_LENG As Integer = 8

    ''' <summary>
    ''' Wait in milliseconds between status polls, and the pause after each step in ProcessWait.
    ''' </summary>
    Private Const WAIT_TIME As Integer = 500

    ''' <summary>
    ''' Used as the upper bound in ReDim, so each read buffer holds 32768 bytes, not 32767.
    ''' </summary>
    Const GET_PACKET_SIZE As Integer = 32767


    ''' <summary>
    ''' Starts OFF so the update runs only on the first load; it is ON while the steps succeed and
    ''' OFF after a failure or after the utility step.
    ''' </summary>
    Public UpdateCompReq As UPDATE_COMP_REQ
    ''' <summary>
    ''' Set by the Cancel button and checked by Copy_SaverFile's read loop between reads; each step
    ''' clears it before its download.
    ''' </summary>
    Dim CancelFlag As Boolean = False

    ''' <summary>
    ''' Runs the four update steps in a fixed order: firmware, manual, tool and utility. Any step
    ''' that returns False ends the sequence, and the form then shows an error message instead of
    ''' the completion state.
    ''' </summary>
    Private Sub frm_Update4_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load


        If UpdateCompReq = UPDATE_COMP_REQ.UPDATE_COMP_REQ_OFF Then
            UpdateCompReq = UPDATE_COMP_REQ.UPDATE_COMP_REQ_ON

            If Directory.Exists(UpdateTempPath) = False Then
                Directory.CreateDirectory(UpdateTempPath)
            End If

            Label_Title1.Text = My.Resources.MyResources.ReString_UpdateLabel1
            Label_Title2.Text = My.Resources.MyResources.ReString_UpdateLabel2

            ' The form is shown and repainted before the long-running steps start, so the labels
            ' are visible while the steps run on the UI thread.
            Me.Show()
            Me.Activate()
            Me.Update()

            'Module Update
            Dim Ret As Boolean
            For i = 0 To 3 Step 1
                Select Case i
                    Case 0 : Ret = Ctr_UpdateModuleFW()
                    Case 1 : Ret = Ctr_UpdateModuleManual()
                    Case 2 : Ret = Ctr_UpdateModuleC7000Tool()
                    Case 3 : Ret = Ctr_UpdateModuleUtility()
                End Select

                If Ret = False Then
                    ' Setting i to 4 makes Next step it to 5, which is past the upper bound of 3,
                    ' so the loop ends after the failing step.
                    i = 4
                    UpdateCompReq = UPDATE_COMP_REQ.UPDATE_COMP_REQ_OFF
                End If
            Next
        End If

        ' Stays ON only if every step returned True without changing the flag;
        ' Ctr_UpdateModuleUtility sets it OFF when it succeeds.
        If UpdateCompReq = UPDATE_COMP_REQ.UPDATE_COMP_REQ_ON Then

            'UpDate完了
            UpDate_Comp()


            ' Errors while deleting the temporary folder are ignored because the update has
            ' already finished.
            Try
                For Each deleteFile As String In IO.Directory.GetFiles(UpdateTempPath)
                    IO.File.Delete(deleteFile)
                Next

                If System.IO.Directory.Exists(UpdateTempPath) = True Then
                    System.IO.Directory.Delete(UpdateTempPath, True)
                End If
            Catch ex As Exception

            End Try

        Else
            Me.Label_UpdateMsg.Text = My.Resources.MyResources.ReString_UpdateMsg19
        End If

        ' OK is enabled on both paths so the user can close the form.
        Button_OK.Enabled = True
    End Sub


    ''' <summary>
    ''' Downloads the firmware file, then runs six USB steps in order: start download mode, erase,
    ''' send the file's lines, end, restart and wait for reconnect. It returns True when the item
    ''' was not requested, and otherwise the result of the last step that ran.
    ''' </summary>
    Private Function Ctr_UpdateModuleFW() As Boolean
        Dim ret As Boolean = True

        '**ＦＷダウンロード要求
        With UpdateInfor(UPDATE_ITEM.ITEM_FIRMWARE)

            If .UpdateReq = UPDATE_INF.UPDATE_TRUE Then

                Progress_FileGet.Value = 0
                Progress_Update.Value = 0

                CancelFlag = False
                Button_Cancel.Enabled = True
                Label_GetCount.Text = Progress_FileGet.Value.ToString & "%"
                Label_SetCount.Text = Progress_Update.Value.ToString & "%"
                Label_UpdateMsg.Text = My.Resources.MyResources.ReString_UpdateMsg4
                Label_Title1.Text = My.Resources.MyResources.ReString_UpdateLabel1

                If Copy_SaverFile(.UpdateFileName, .CopyFileName, .FileSize) = True Then

                    Label_UpdateMsg.Text = My.Resources.MyResources.ReString_UpdateMsg8
                    Label_Title2.Text = My.Resources.MyResources.ReString_UpdateLabel2
                    Progress_Update.Value = 0

                    ' Cancel only affects the HTTP download; once the USB steps begin, the button
                    ' stays disabled.
                    Button_Cancel.Enabled = False

                    '**自動ダウンロード開始
                    Dim FunctionRet As Boolean
                    For i = 0 To 5 Step 1
                        Select Case i
                            Case 0 '2)ダウンロード開始　(PCは"DV"を送信)
                                FunctionRet = Download_Start()
                            Case 1 '3)エリアイレース要求　(PCは"DEN"を送信)
                                FunctionRet = Req_AreaErace()
                            Case 2  '4)ダウンロードファイル読み込み
                                FunctionRet = Read_DownloadFile(.CopyFileName)
                            Case 3  '5)ダウンロード終了
                                FunctionRet = End_Download()
                            Case 4  '6)機種再ログオン(再起動)　(PCは"DN"を送信　USBケーブルは抜かずデバイスが再起動するのを待つ)
                                FunctionRet = Shutdown_System()

                            Case 5  '7)機種の再起動・再接続を待つ
                                FunctionRet = Wait_ReConnect()
                        End Select

                        If FunctionRet = True Then
                        Else
                            ' Setting i to 6 ends the loop after the failing step, so the later
                            ' device steps are skipped; ret then holds that step's False.
                            i = 6
                        End If
                    Next

                    ret = FunctionRet
                Else
                    Label_UpdateMsg.Text = My.Resources.MyResources.ReString_UpdateMsg14
                    ret = False
                End If

            End If
        End With

        Return ret
    End Function

    ''' <summary>
    ''' Downloads and runs the manual installer. The model type chooses which UpdateInfor entry is
    ''' used, and both branches are otherwise identical.
    ''' </summary>
    Private Function Ctr_UpdateModuleManual() As Boolean
        Dim ret As Boolean = True

        If ModelType <> MODEL_CODE.MODEL_C7000 Then
            '******************************
            '**VERSIONマニュアルダウンロード要求
            '******************************
            With UpdateInfor(UPDATE_ITEM.ITEM_C700MANUAL)
                If .UpdateReq = UPDATE_INF.UPDATE_TRUE Then

                    Progress_FileGet.Value = 0
                    Progress_Update.Value = 0

                    CancelFlag = False
                    Button_Cancel.Enabled = True
                    Label_GetCount.Text = Progress_FileGet.Value.ToString & "%"
                    Label_SetCount.Text = Progress_Update.Value.ToString & "%"
                    Label_UpdateMsg.Text = My.Resources.MyResources.ReString_UpdateMsg5
                    Label_Title1.Text = My.Resources.MyResources.ReString_UpdateLabel1

                    If Copy_SaverFile(.UpdateFileName, .CopyFileName, .FileSize) = True Then
                        '8)USBアップデートファイルのコピー
                        '9)USBアップデートファイルの書き込み実行(PCは何もせず終了するのを待つ)

                        Label_UpdateMsg.Text = My.Resources.MyResources.ReString_UpdateMsg9
                        Label_Title2.Text = My.Resources.MyResources.ReString_UpdateLabel2
                        Button_Cancel.Enabled = False

                        Dim procCom As Process = Nothing
                        ' Waits for the started program to exit before the bar is set to 100 and
                        ' the sequence goes on.
                        procCom = Process.Start(.CopyFileName)
                        procCom.WaitForExit()
                        procCom.Close()
                        procCom.Dispose()

                        Progress_Update.Value = 100
                        Label_SetCount.Text = Progress_Update.Value.ToString & "%"

                        ProcessWait(WAIT_TIME)
                    Else
                        Label_UpdateMsg.Text = My.Resources.MyResources.ReString_UpdateMsg15
                        ret = False
                    End If
                End If
            End With

        Else

            '******************************
            '**VERSIONマニュアルダウンロード要求
            '******************************
            With UpdateInfor(UPDATE_ITEM.ITEM_C7000MANUAL)
                If .UpdateReq = UPDATE_INF.UPDATE_TRUE Then

                    Progress_FileGet.Value = 0
                    Progress_Update.Value = 0

                    CancelFlag = False
                    Button_Cancel.Enabled = True
                    Label_GetCount.Text = Progress_FileGet.Value.ToString & "%"
                    Label_SetCount.Text = Progress_Update.Value.ToString & "%"
                    Label_UpdateMsg.Text = My.Resources.MyResources.ReString_UpdateMsg5
                    Label_Title1.Text = My.Resources.MyResources.ReString_UpdateLabel1

                    If Copy_SaverFile(.UpdateFileName, .CopyFileName, .FileSize) = True Then
                        '8)USBアップデートファイルのコピー
                        '9)USBアップデートファイルの書き込み実行(PCは何もせず終了するのを待つ)

                        Label_UpdateMsg.Text = My.Resources.MyResources.ReString_UpdateMsg9
                        Label_Title2.Text = My.Resources.MyResources.ReString_UpdateLabel2
                        Button_Cancel.Enabled = False

                        Dim procCom As Process = Nothing
                        procCom = Process.Start(.CopyFileName)
                        procCom.WaitForExit()
                        procCom.Close()
                        procCom.Dispose()

                        Progress_Update.Value = 100
                        Label_SetCount.Text = Progress_Update.Value.ToString & "%"

                        ProcessWait(WAIT_TIME)
                    Else
                        Label_UpdateMsg.Text = My.Resources.MyResources.ReString_UpdateMsg15
                        ret = False
                    End If
                End If
            End With

        End If
        Return ret
    End Function

    ''' <summary>
    ''' Downloads a guide document from a fixed address and opens it, waiting until the viewer
    ''' closes when a process handle is returned.
    ''' </summary>
    Private Function Ctr_UpdateModuleC7000Tool() As Boolean
        Dim ret As Boolean = True
        '******************************
        '**C7000関係ツール ダウンロード要求
        '******************************
        With UpdateInfor(UPDATE_ITEM.ITEM_C7000TOOL)
            If .UpdateReq = UPDATE_INF.UPDATE_TRUE Then
                Progress_FileGet.Value = 0
                Progress_Update.Value = 0

                CancelFlag = False
                Button_Cancel.Enabled = True
                Label_GetCount.Text = Progress_FileGet.Value.ToString & "%"
                Label_SetCount.Text = Progress_Update.Value.ToString & "%"
                Label_UpdateMsg.Text = My.Resources.MyResources.ReString_UpdateMsg20
                Label_Title1.Text = My.Resources.MyResources.ReString_UpdateLabel1

                ' The item's source address and target file are replaced here, so the values
                ' stored in UpdateInfor for this item are not used for the download; FileSize is
                ' still taken from the item for the progress bar.
                .UpdateFileName = "http://www.update-server.example/media/Data_Transfer_Software3/APL/3.08/DataTransferSoftware_Guide_JPN.pdf"
                .CopyFileName = UpdateTempPath & "\DataTransferSoftware_Guide_JPN.pdf"

                If Copy_SaverFile(.UpdateFileName, .CopyFileName, .FileSize) = True Then
                    Label_UpdateMsg.Text = My.Resources.MyResources.ReString_UpdateMsg21
                    Label_Title2.Text = My.Resources.MyResources.ReString_UpdateLabel2
                    Button_Cancel.Enabled = False

                    ' Marquee style shows an animated bar while the document is open, because no
                    ' real progress can be measured.
                    Progress_Update.Style = ProgressBarStyle.Marquee
                    Progress_Update.Value = 100

                    Dim procCom As Process = Nothing
                    procCom = Process.Start(.CopyFileName)
                    ' A viewer that is already running takes the document in its own process and
                    ' no process is returned.
                    If procCom IsNot Nothing Then
                        procCom.WaitForExit()
                        procCom.Close()
                        procCom.Dispose()
                    End If

                    Progress_Update.Value = 100
                    Label_SetCount.Text = Progress_Update.Value.ToString & "%"

                    ProcessWait(WAIT_TIME)

                Else
                    Label_UpdateMsg.Text = My.Resources.MyResources.ReString_UpdateMsg22
                    ret = False
                End If
            End If
        End With
        Return ret
    End Function

    ''' <summary>
    ''' Downloads the utility and starts it without waiting. On success it sets UpdateCompReq OFF,
    ''' closes the form and asks the application to exit, so the utility keeps running after this
    ''' program.
    ''' </summary>
    Private Function Ctr_UpdateModuleUtility() As Boolean
        Dim ret As Boolean = True
        '******************************
        '**ユーティリティバージョンファイルダウンロード要求
        '******************************
        With UpdateInfor(UPDATE_ITEM.ITEM_UTILITY)
            If .UpdateReq = UPDATE_INF.UPDATE_TRUE Then
                Progress_FileGet.Value = 0
                Progress_Update.Value = 0
                Label_GetCount.Text = Progress_FileGet.Value.ToString & "%"
                Label_SetCount.Text = Progress_Update.Value.ToString & "%"
                Label_UpdateMsg.Text = My.Resources.MyResources.ReString_UpdateMsg6
                Label_Title1.Text = My.Resources.MyResources.ReString_UpdateLabel1

                If Copy_SaverFile(.UpdateFileName, .CopyFileName, .FileSize) = True Then

                    Label_UpdateMsg.Text = My.Resources.MyResources.ReString_UpdateMsg10
                    Label_Title2.Text = My.Resources.MyResources.ReString_UpdateLabel2
                    Dim procCom As Process = Nothing
                    procCom = Process.Start(.CopyFileName)

                    '10)USBアップデートファイルの書き込み実行(PCは何もせず終了するのを待つ)
                    ProcessWait(1000)

                    procCom.Close()
                    procCom.Dispose()

                    UpdateCompReq = UPDATE_COMP_REQ.UPDATE_COMP_REQ_OFF

                    Me.Close()
                    System.Windows.Forms.Application.Exit()
                Else
                    Label_UpdateMsg.Text = My.Resources.MyResources.ReString_UpdateMsg16
                    ret = False
                End If
            End If
        End With

        Return ret
    End Function

    ''' <summary>
    ''' Downloads MasterFileName into memory in 32768-byte reads, updating the progress bar against
    ''' FileSize, then writes every received byte to CopyFileName and waits one second. It returns
    ''' False on a connection error, a read error, a cancel or a write error.
    ''' </summary>
    Public Function Copy_SaverFile(ByVal MasterFileName As String, ByVal CopyFileName As String, ByVal FileSize As Integer) As Boolean
        Dim request As HttpWebRequest = HttpWebRequest.Create(MasterFileName)
        Copy_SaverFile = True

        Dim wProxy As WebProxy

        ' OFF connects with no proxy, DEFAULT uses the system proxy, and SETTING builds
        ' "address:port" from the settings; credentials are added only when both name and password
        ' are non-empty.
        With AppSettingInfor.ProxyCtr
            Select Case .Type
                Case PROXY_TYPE.PROXY_OFF
                    request.Proxy = Nothing

                Case PROXY_TYPE.PROXY_DEFAULT
                    request.Proxy = WebRequest.GetSystemWebProxy

                Case PROXY_TYPE.PROXY_SETTING
                    wProxy = New WebProxy(.Address & ":" & .Port)
                    If (.Name <> "" And .Password <> "") Then
                        wProxy.Credentials = New NetworkCredential(.Name, .Password)
                    End If
                    request.Proxy = wProxy
            End Select
        End With

        Dim webResponse As HttpWebResponse
        Try
            ' A failed connection, such as an HTTP error status or a bad address, shows the error
            ' text and returns before anything is written.
            webResponse = request.GetResponse()
        Catch ex As Exception
            MessageBox.Show(Err.Description, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
        Dim resStream As Stream = webResponse.GetResponseStream()
        Dim GetLen As Integer = 0
        Dim ReadLen As Integer
        Dim data() As Byte = New Byte() {}
        Dim GetData() As Byte
        Dim fileStrm As System.IO.FileStream

        Progress_FileGet.Value = 0
        Progress_Update.Value = 0
        Label_GetCount.Text = Progress_FileGet.Value.ToString & "%"
        Label_SetCount.Text = Progress_Update.Value.ToString & "%"

        Try

            Do
                ReDim GetData(GET_PACKET_SIZE)
                ReadLen = resStream.Read(GetData, 0, GetData.Length)

                If ReadLen > 0 Then
                    ' data grows to hold all bytes so far; for example, reads of 32768 and then
                    ' 1000 bytes resize it to 33768 elements.
                    ReDim Preserve data(GetLen + ReadLen - 1)
                    If (ReadLen <> GetData.Length) Then
                        ' CopyTo copies the whole source array, so the buffer is trimmed to the
                        ' bytes actually read before it is appended at offset GetLen.
                        ReDim Preserve GetData(0 To ReadLen - 1)
                    End If

                    GetData.CopyTo(data, GetLen)
                    GetLen += ReadLen
                End If

                ' Percent of FileSize received, capped at 100; for example, 16384 of 65536 bytes
                ' gives 25. IIf evaluates both branches, but "/" is floating-point division, so a
                ' FileSize of 0 does not raise an error and the result is 100.
                Progress_FileGet.Value = IIf(GetLen < FileSize, (GetLen / FileSize) * 100, 100)
                Label_GetCount.Text = Progress_FileGet.Value.ToString & "%"

                If CancelFlag = True Then
                    Copy_SaverFile = False
                    ' Leaving the Try by GoTo still runs the Finally block, so the stream and
                    ' response are closed before the jump.
                    GoTo SkipEnd
                End If

                ' Message pumping here lets the Cancel click be handled and the bar repaint during
                ' the download.
                Application.DoEvents()
            Loop Until ReadLen <= 0

        Catch ex As Exception
            MessageBox.Show(Err.Description, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Copy_SaverFile = False
        Finally
            resStream.Close()
            resStream.Dispose()
            webResponse.Close()
        End Try
SkipEnd:

        ' FileMode.Create overwrites an existing file; this runs after a cancel or read error too,
        ' writing only the bytes received so far while the result stays False.
        fileStrm = New System.IO.FileStream(CopyFileName, System.IO.FileMode.Create, System.IO.FileAccess.Write)
        Try
            fileStrm.Write(data, 0, data.Length)
        Catch ex As Exception
            MessageBox.Show(Err.Description, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Copy_SaverFile = False
        Finally
            fileStrm.Dispose()
        End Try
        ProcessWait(1000)
    End Function

    ''' <summary>
    ''' Shows the completed state with both counters at 100% and both bars full.
    ''' </summary>
    Public Sub UpDate_Comp()
        '****System
        Label_UpdateMsg.Text = My.Resources.MyResources.ReString_UpdateComp
        Label_Title1.Text = My.Resources.MyResources.ReString_UpdateLabel1
        Label_Title2.Text = My.Resources.MyResources.ReString_UpdateLabel2
        Label_GetCount.Text = "100%"
        Label_SetCount.Text = "100%"


        '****ProgressBar
        With Me.Progress_FileGet
            If .Value <> .Maximum Then
                .Style = ProgressBarStyle.Continuous
                .Value = .Maximum
            End If
        End With

        With Me.Progress_Update
            ' Earlier steps may leave this bar in marquee style, so the style and its 0 to 100
            ' range are reset before it is filled.
            If .Value <> .Maximum Then
                .Style = ProgressBarStyle.Continuous
                .Minimum = 0
                .Maximum = 100
                .Value = .Maximum
            End If
        End With
    End Sub

    ''' <summary>
    ''' Waits WaitTime milliseconds by wall clock while pumping messages, so the form stays
    ''' responsive, unlike the Thread.Sleep calls used in the USB steps.
    ''' </summary>
    Private Sub ProcessWait(ByVal WaitTime As Integer)
        Dim dt1 As DateTime = Now()    '待機開始時刻

        Dim ts As TimeSpan

        Do
            Application.DoEvents()

            ts = Now - dt1  '待機開始時刻からの経過時間
        Loop While ts.TotalMilliseconds <= WaitTime
    End Sub

    ''' <summary>
    ''' The flag is only read inside Copy_SaverFile, so a click has effect only during a download.
    ''' </summary>
    Private Sub Button_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Cancel.Click
        CancelFlag = True
        Button_Cancel.Enabled = False
    End Sub


    ''' <summary>
    ''' Sends "DV". If the command succeeds, it waits three seconds and then polls every 500 ms
    ''' until USB_ConnectCheck reports a connection. It returns only after a connection is seen, and
    ''' returns False right away if the command fails.
    ''' </summary>
    Private Function Download_Start() As Boolean
        Dim bRet As Boolean = False
        Dim USBCon As frm_Main.USBCONNECT_TYPE
        Dim CommRc As Long

        CommRc = USBCtr.CommandCtr_String("DV", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_DOWNLOAD)
        If CommRc = 0 Then
            Thread.Sleep(3000)

            Do
                Thread.Sleep(WAIT_TIME)
                Application.DoEvents()

                USBCon = frm_Main.USB_ConnectCheck(False)
            Loop While USBCon = frm_Main.USBCONNECT_TYPE.USB_NONE_CONNECT

            bRet = True
        End If


        Download_Start = bRet
    End Function

    ''' <summary>
    ''' Sends "DEN", then sends "DR" every 500 ms while the status byte reports busy. It succeeds
    ''' only when the last command returned 0 and the final status is idle.
    ''' </summary>
    Private Function Req_AreaErace() As Boolean
        Dim CommRc As Long
        Dim DLSTAT As DLPRO_STATUS = DLPRO_STATUS.DLSTA_IDLE
        Dim bRet As Boolean
        With USBCtr
            CommRc = .CommandCtr_String("DEN", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_DOWNLOAD)
            If CommRc = 0 Then
                ' DLStatusChk reads the shared Response buffer that was passed to the command just
                ' sent, so it must be called right after each command.
                DLSTAT = DLStatusChk()
                While (DLSTAT = DLPRO_STATUS.DLSTA_BUSY)
                    System.Threading.Thread.Sleep(WAIT_TIME)
                    System.Windows.Forms.Application.DoEvents()

                    CommRc = .CommandCtr_String("DR", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_DOWNLOAD)
                    If CommRc <> 0 Then Exit While

                    DLSTAT = DLStatusChk()
                End While
            End If

            '**正常にダウンロードされ、エリアエラーも発生していないか？
            bRet = IIf(CommRc = 0 And DLSTAT = DLPRO_STATUS.DLSTA_IDLE, True, False)

        End With

        Return bRet
    End Function

    ''' <summary>
    ''' Reads the firmware file as Shift_JIS and splits it on CR LF. Each non-empty line is handled
    ''' by its first character, and the method stops at the first line that fails. The update bar
    ''' shows the share of lines processed.
    ''' </summary>
    Private Function Read_DownloadFile(ByVal DownloadFIle As String) As Boolean
        Dim bRet As Boolean
        Dim lp As Integer

        Dim sr As System.IO.StreamReader = New System.IO.StreamReader(DownloadFIle, System.Text.Encoding.GetEncoding("Shift_JIS"))
        Dim sTemp As String = sr.ReadToEnd()
        sr.Close()

        Dim sArray() As String
        sArray = Split(sTemp, vbNewLine)


        With USBCtr
            Try
                Progress_Update.Minimum = 0
                Progress_Update.Maximum = 100
                For lp = 0 To (sArray.Length - 1) Step 1
                    Progress_Update.Value = (((lp) / (sArray.Length) * 100))
                    Label_SetCount.Text = Progress_Update.Value.ToString("D") & "%"

                    Application.DoEvents()

                    If sArray(lp) <> "" Then

                        ' Boot lines are skipped but count as success, and user, font and image
                        ' lines are sent to the device; an empty line leaves bRet as set by the
                        ' previous line.
                        Select Case sArray(lp).Substring(0, 1)
                            Case HEADER_BOOT
                                bRet = True
                            Case HEADER_USER, HEADER_FONT, HEADER_IMAGE
                                bRet = Set_DownloadData(sArray(lp))
                        End Select


                    End If

                    If bRet = False Then
                        Exit For
                    End If
                Next
            Catch ex As Exception
                ' Exceptions from parsing, such as a line with an odd number of hex digits, are
                ' shown here and end the transfer with False.
                MessageBox.Show(Err.Description, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                bRet = False
            Finally
            End Try

        End With

        Return bRet
    End Function

    ''' <summary>
    ''' Sends "DD" to end the download and then polls with "DR" while busy, as Req_AreaErace does,
    ''' but without pumping messages between polls.
    ''' </summary>
    Private Function End_Download() As Boolean
        Dim bRet As Boolean
        Dim CommRc As Long
        Dim DLSTAT As DLPRO_STATUS = DLPRO_STATUS.DLSTA_IDLE


        With USBCtr
            CommRc = .CommandCtr_String("DD", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_DOWNLOAD)
            If CommRc = 0 Then
                DLSTAT = DLStatusChk()
                While DLSTAT = DLPRO_STATUS.DLSTA_BUSY
                    Thread.Sleep(WAIT_TIME)
                    CommRc = .CommandCtr_String("DR", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_DOWNLOAD)
                    If CommRc <> 0 Then
                        Exit While
                    End If

                    DLSTAT = DLStatusChk()
                End While
            End If

            bRet = IIf(CommRc = 0 And DLSTAT = DLPRO_STATUS.DLSTA_IDLE, True, False)
        End With
        Return bRet
    End Function

    ''' <summary>
    ''' Waits 500 ms and then sends "DN". It is sent as a normal command type instead of a download
    ''' command, and only the command's return code decides the result.
    ''' </summary>
    Private Function Shutdown_System() As Boolean
        Dim bRet As Boolean
        Dim CommRc As Long

        Thread.Sleep(WAIT_TIME)

        CommRc = USBCtr.CommandCtr_String("DN", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
        bRet = IIf(CommRc = 0, True, False)

        Shutdown_System = bRet
    End Function

    ''' <summary>
    ''' Shows the reconnect message with a marquee bar, waits three seconds and then blocks in
    ''' frm_Main.Wait_Restart. It returns True whatever happens while waiting.
    ''' </summary>
    Private Function Wait_ReConnect() As Boolean
        Dim ret As Boolean = True

        Label_UpdateMsg.Text = My.Resources.MyResources.ReString_UpdateMsg18
        Progress_Update.Style = ProgressBarStyle.Marquee
        Progress_Update.Value = 100

        Thread.Sleep(3000)
        frm_Main.Wait_Restart()
        Progress_Update.Style = ProgressBarStyle.Continuous

        Return ret
    End Function


    ''' <summary>
    ''' Builds a binary command from one firmware line. Two command bytes chosen by the second
    ''' character are followed by one byte per hex pair from index 2; for example, "UA0012AB" gives
    ''' D, A, 00, 12, AB with Length 5. The command is sent and then polled with "DR" until the
    ''' device is no longer busy.
    ''' </summary>
    Private Function Set_DownloadData(ByVal DLData As String) As Boolean
        Dim CommRc As Long = 0
        Dim bRet As Boolean
        Dim DLSTAT As DLPRO_STATUS
        Dim i As Integer

        ' Command is a shared buffer, so Length is reset before each line's bytes are written from
        ' index 0.
        Command.Length = 0

        Select Case DLData.Substring(1, 1)
            Case CTRCODE_ADRESS
                Command.Data(0) = &H44  'D
                Command.Data(1) = &H41  'A
            Case CTRCODE_PROGRAM
                Command.Data(0) = &H44  'D
                Command.Data(1) = &H50  'P
        End Select
        Command.Length = 2

        For i = 2 To DLData.Length - 1 Step 2
            ' Each two-character pair is parsed as a hexadecimal byte; for example, "AB" becomes
            ' &HAB.
            Command.Data(Command.Length) = CByte("&H" & DLData.Substring(i, 2))
            Command.Length += 1
        Next

        If Command.Length <> 0 Then
            With USBCtr
                CommRc = .CommandCtr_Binary(Command, Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_DOWNLOAD)
                If CommRc = 0 Then
                    DLSTAT = DLStatusChk()
                    While DLSTAT = DLPRO_STATUS.DLSTA_BUSY
                        Thread.Sleep(WAIT_TIME)
                        CommRc = .CommandCtr_String("DR", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_DOWNLOAD)
                        If CommRc <> 0 Then
                            Exit While
                        End If
                        DLSTAT = DLStatusChk()
                    End While
                End If
            End With
        End If

        bRet = IIf(CommRc = 0 And DLSTAT = DLPRO_STATUS.DLSTA_IDLE, True, False)
        Return bRet
    End Function

    ''' <summary>
    ''' Maps the byte at index 5 of the last response to a status. Any value other than the three
    ''' known codes counts as failure, which stops the busy loops and makes the caller return False.
    ''' </summary>
    Private Function DLStatusChk() As DLPRO_STATUS
        Dim Status As DLPRO_STATUS
        Select Case Response.Data(5)
            Case DLPRO_STATUS.DLSTA_IDLE
                Status = DLPRO_STATUS.DLSTA_IDLE
            Case DLPRO_STATUS.DLSTA_BUSY
                Status = DLPRO_STATUS.DLSTA_BUSY
            Case DLPRO_STATUS.DLSTA_FAILURE
                Status = DLPRO_STATUS.DLSTA_FAILURE
            Case Else
                Status = DLPRO_STATUS.DLSTA_FAILURE
        End Select
        Return Status
    End Function

End Class
