' Reads and writes the instrument's tool box and custom settings over USB, filling the form's
' combo boxes from device replies and sending their selections back. Each Init_ function checks
' ModelType and either runs a numbered step sequence or removes its tab page. Each Set_ function
' sends the matching write commands. A sending step calls USBCtr.CommandCtr_String, which fills
' the shared Response field, and the next step converts Response, often through the shared
' ResString, into a combo box index. Steps advance only while com_seq is zero, so the first
' failing command ends a sequence and makes its function return False.
Partial Public Class frm_Setting
    Inherits System.Windows.Forms.Form

    'プリセット変更記録

    'プリセットコンボボックス


    ';+---------------------------------------------------------------------------+
    '; ▽ 設定変更　ツールボックス　表示設定
    '; 
    '; 履歴 : 2012.07.05 005; 新規作成
    '; 
    ';+---------------------------------------------------------------------------+
    Private Function Init_ToolBox_700R() As Boolean
        ' step_no drives a For over four steps: steps 0 and 2 send commands, and steps 1 and 3
        ' read the reply just received. Read steps never touch com_seq, so the check after the
        ' Select can only stop the loop after a failed send.
        Dim step_no As Integer = 0
        Dim step_comb As Integer
        Dim com_seq As Long = 0
        Dim AutoGainMode As Boolean

        ' The two group labels get their resource text for every model, even when the tab is
        ' removed below.
        Label_Ctr.Text = My.Resources.MyResources.ReString_RadioType_1
        Label_Std.Text = My.Resources.MyResources.ReString_RadioType_2

        ' Only the C700R model uses this tab. For any other model the Else branch drops the tab
        ' page, and the function returns True because com_seq is still 0.
        If (ModelType = mdl_Global.MODEL_CODE.MODEL_C700R) Then


            'シーケンス実行
            With USBCtr
                For step_no = 0 To 4 - 1
                    Select Case step_no
                        Case 0
                            'ラジオメータタイプ取得 USBコマンド-RPr は eCommand=CMD_NORMAL
                            com_seq = .CommandCtr_String("RPr", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                        Case 1
                            'ラジオメータータイプ・トリガー設定　登録は未実装
                            AutoGainMode = CBool(IIf(Response.Data(5) = &H30, False, True))  'オート：IND
                            Dim bTrigger As Boolean = CBool(IIf(Response.Data(7) = &H30, False, True))  'トリガーレート
                            Check_RadioTrigger(AutoGainMode, bTrigger)

                        Case 2
                            ' ToolBox 
                            com_seq = .CommandCtr_String("RSr", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                        Case 3
                            ' The RSr reply is comma-separated text in the layout Set_ToolBox_700R
                            ' writes. It holds the two-digit Ctr channel at 0, Ctr zones A to C at
                            ' 3, 5 and 7, the two-digit Std channel at 9, and Std zones A to D at
                            ' 12, 14, 16 and 18. For example, "05,1,2,0,17,1,0,2,3" selects Ctr
                            ' channel index 4 and Std channel index 16.
                            ResString = .Binary2String(Response)

                            'チャンネルの数を取得して設定
                            Combo_CtrChannel.Items.Clear()
                            '日本仕様とUSA仕様は20、それ以外は3
                            If DestinationCountry = DESTINATION_COUNTRY.COUNTRY_USA Or _
                                    DestinationCountry = DESTINATION_COUNTRY.COUNTRY_JAPAN Then
                                ' The Ctr channel count depends on the destination: 20 entries for
                                ' USA or Japan and 3 elsewhere, each labelled with a two-digit
                                ' number such as 07.
                                For step_comb = 1 To 20
                                    Combo_CtrChannel.Items.Add(My.Resources.MyResources.ReString_Channel & " " & step_comb.ToString("D2"))
                                Next
                            Else
                                For step_comb = 1 To 3
                                    Combo_CtrChannel.Items.Add(My.Resources.MyResources.ReString_Channel & " " & step_comb.ToString("D2"))
                                Next
                            End If
                            'ゾーン設定
                            If ((Int32.Parse(ResString.Substring(0, 2)) - 1) >= Combo_CtrChannel.Items.Count) Then '(チャンネル-1)がアイテム数を超えていたら
                                Combo_CtrChannel.SelectedIndex = 0
                                Combo_CtrZoneA.SelectedIndex = 0
                                Combo_CtrZoneB.SelectedIndex = 0
                                Combo_CtrZoneC.SelectedIndex = 0
                            Else
                                Combo_CtrChannel.SelectedIndex = Int32.Parse(ResString.Substring(0, 2)) - 1 'チャンネル(1始まり。0はダミーとして存在の数値)
                                Combo_CtrZoneA.SelectedIndex = Int32.Parse(ResString.Substring(3, 1)) ' ゾーンA
                                Combo_CtrZoneB.SelectedIndex = Int32.Parse(ResString.Substring(5, 1)) ' ゾーンB 
                                Combo_CtrZoneC.SelectedIndex = Int32.Parse(ResString.Substring(7, 1)) ' ゾーンC 
                            End If
                            ' Called directly with Nothing arguments to refresh Std zone
                            ' visibility from the Std channel's current selection; the handler
                            ' does not use either argument.
                            Combo_Channel_SelectedIndexChanged(Nothing, Nothing)

                            'STD チャンネル数は32固定
                            Combo_StdChannel.Items.Clear()
                            For step_comb = 1 To 32
                                Combo_StdChannel.Items.Add(My.Resources.MyResources.ReString_Channel & " " & step_comb.ToString("D2"))
                            Next

                            ' The Std zones must be assigned after the channel. The change handler
                            ' fired here zeroes them for channels below 17, and the following
                            ' lines then replace those zeros with the values read from the device.
                            Combo_StdChannel.SelectedIndex = Int32.Parse(ResString.Substring(9, 2)) - 1 'チャンネル(1始まり。0はダミーとして存在の数値)
                            Combo_StdZoneA.SelectedIndex = Int32.Parse(ResString.Substring(12, 1)) ' ゾーンA
                            Combo_StdZoneB.SelectedIndex = Int32.Parse(ResString.Substring(14, 1)) ' ゾーンB 
                            Combo_StdZoneC.SelectedIndex = Int32.Parse(ResString.Substring(16, 1)) ' ゾーンC 
                            Combo_StdZoneD.SelectedIndex = Int32.Parse(ResString.Substring(18, 1)) ' ゾーンD 

                    End Select
                    ' Only a send step can make com_seq nonzero. When one does, the For ends early
                    ' and the remaining combo boxes keep their previous contents.
                    If (com_seq = 0) Then
                        'エラーなし
                    Else
                        'USBコマンドでエラー
                        Exit For 'for文を抜ける
                    End If
                Next
            End With
        Else
            TabControl1.TabPages.Remove(Tab_ToolBox2_C700)
        End If

        ' Returns True when the sequence ran to the end or was skipped for another model, and
        ' False when a USB command reported an error.
        Init_ToolBox_700R = CBool(IIf(com_seq = 0, True, False))

    End Function

    '
    '   トリガー設定
    '
    Private Sub Check_RadioTrigger(ControlTL As Boolean, Standard As Boolean)
        ' The first flag enables or disables the Ctr label with its channel and zone combos
        ' together, and the second flag does the same for the Std group. The controls stay visible
        ' either way; they are only disabled.
        Label_Ctr.Enabled = ControlTL
        Combo_CtrChannel.Enabled = ControlTL
        Combo_CtrZoneA.Enabled = ControlTL
        Combo_CtrZoneB.Enabled = ControlTL
        Combo_CtrZoneC.Enabled = ControlTL

        Label_Std.Enabled = Standard
        Combo_StdChannel.Enabled = Standard
        Combo_StdZoneA.Enabled = Standard
        Combo_StdZoneB.Enabled = Standard
        Combo_StdZoneC.Enabled = Standard
        Combo_StdZoneD.Enabled = Standard
    End Sub

    Private Sub Combo_Channel_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo_StdChannel.SelectedIndexChanged
        ' Std zones apply only to channels 17 to 32, which are indexes 16 to 31. At index 16
        ' ActFlag is True, and zones A to D plus the zone D label show. At index 15, or -1 when
        ' nothing is selected, they are hidden.
        Dim ActFlag As Boolean = CBool(IIf(16 > Combo_StdChannel.SelectedIndex, False, True))

        Combo_StdZoneA.Visible = ActFlag
        Combo_StdZoneB.Visible = ActFlag
        Combo_StdZoneC.Visible = ActFlag
        Combo_StdZoneD.Visible = ActFlag

        ' Below index 16 the hidden zones are forced to index 0, so Set_ToolBox_700R then sends 0
        ' for every Std zone of those channels.
        If (Combo_StdChannel.SelectedIndex < 16) Then
            Combo_StdZoneA.SelectedIndex = 0
            Combo_StdZoneB.SelectedIndex = 0
            Combo_StdZoneC.SelectedIndex = 0
            Combo_StdZoneD.SelectedIndex = 0
        End If
        Label_ZoneD.Visible = ActFlag
    End Sub

    '; 履歴 : 2012.09.07 007; C7000R追加
    Private Function Set_ToolBox_700R() As Boolean
        Dim com_seq As Long = 0

        ' For the C700R model only, one RSw command is built in the same field layout
        ' Init_ToolBox_700R parses from RSr. Channels are restored to 1-based two-digit numbers
        ' and zones go out as their raw index. For example, Ctr index 4 with zones 1, 2, 0 and Std
        ' index 16 with zones 1, 0, 2, 3 produce "RSw,05,1,2,0,17,1,0,2,3".
        If (ModelType = mdl_Global.MODEL_CODE.MODEL_C700R) Then


            'シーケンス実行
            With USBCtr
                'ゾーン設定　USBメモリにセット
                com_seq = .CommandCtr_String("RSw," _
                            & (Combo_CtrChannel.SelectedIndex + 1).ToString("D2") & "," _
                            & (Combo_CtrZoneA.SelectedIndex).ToString("D1") & "," _
                            & (Combo_CtrZoneB.SelectedIndex).ToString("D1") & "," _
                            & (Combo_CtrZoneC.SelectedIndex).ToString("D1") & "," _
                            & (Combo_StdChannel.SelectedIndex + 1).ToString("D2") & "," _
                            & (Combo_StdZoneA.SelectedIndex).ToString("D1") & "," _
                            & (Combo_StdZoneB.SelectedIndex).ToString("D1") & "," _
                            & (Combo_StdZoneC.SelectedIndex).ToString("D1") & "," _
                            & (Combo_StdZoneD.SelectedIndex).ToString("D1") _
                                                    , Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)

            End With

        End If

        ' True when the single write succeeded or when the model is not C700R and nothing was
        ' sent.
        Set_ToolBox_700R = CBool(IIf(com_seq = 0, True, False))

    End Function


    '; 機能      : フォーム初期化　C7000用
    '; 詳細説明  : フォーム初期化関数　初期化を行う
    '; 引数      : なし
    '; 戻り値    :           : True:正常終了
    '; 例外      : なし
    Private Function Init_ToolBox_7000() As Boolean
        ' step_no runs from 0 to 11 in a Do loop. Steps 0 and 3 fetch preset titles, steps 1 and 4
        ' fetch the current presets, and steps 6, 8 and 10 fetch the memory title, measuring time
        ' and shutter speed. Each of the remaining steps parses the reply fetched just before it.
        Dim step_no As Integer
        Dim step_comb As Integer
        Dim com_seq As Long = 0

        'C7000以外だったら終了

        If (ModelType = mdl_Global.MODEL_CODE.MODEL_C7000) Then

            'シーケンス実行
            step_no = 0
            With USBCtr
                Do
                    Select Case step_no
                        Case 0
                            'プリセットの読み込みは２種類ある

                            '読み込み項目クリア
                            Combo_PresetSelect2deg_C7000.Items.Clear()
                            ' Index 0 of each preset list is the none entry, so every later entry
                            ' begins with its two-digit slot number. Step 2 and
                            ' Combo_PresetSelect_C7000_SelectedIndexChanged both read that prefix
                            ' back.
                            Combo_PresetSelect2deg_C7000.Items.Add(My.Resources.MyResources.ReString_PresetNoneSelect)

                            '2°モードプリセットタイトル取得 USBコマンド-EPr,0,xx,0(0:1:,0)は eCommand=CMD_NORMAL
                            For step_comb = 1 To PRESET_COUNT_C7000
                                ' Queries each 2 degree preset slot from 1 to PRESET_COUNT_C7000.
                                ' A failing query leaves com_seq nonzero, and after this step the
                                ' check below that also ends the Do loop.
                                com_seq = .CommandCtr_String("EPr,0," & step_comb.ToString("D2") & ",0", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)

                                If (com_seq <> 0) Then
                                    'USBコマンドでエラー
                                    Exit For 'for文を抜ける
                                End If

                                ' Byte 10 equal to the ASCII digit 1 marks a stored preset, and
                                ' empty slots add nothing, so list positions do not follow slot
                                ' numbers. The title is the 16 characters from position 7 with
                                ' null padding removed, so slot 3 titled "Day" becomes "03 Day".
                                If (Response.Data(10) = Asc("1")) Then
                                    ResString = .Binary2String(Response)
                                    'プリセットがある場合
                                    Combo_PresetSelect2deg_C7000.Items.Add(step_comb.ToString("D2") & " " & ResString.Substring(7, 16).Replace(vbNullChar, ""))

                                End If

                            Next step_comb

                        Case 1

                            '２°モードプリセットの現在値読み込み
                            com_seq = .CommandCtr_String("SPr,0", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)

                        Case 2
                            ResString = .Binary2String(Response)
                            ' The whole SPr reply is parsed as an integer into
                            ' PresetSelected_C7000(0), and 0 selects the none entry. Otherwise the
                            ' raw reply text is compared with the two-character prefix of each
                            ' entry; if nothing matches, the selection stays unchanged.
                            PresetSelected_C7000(0) = Int32.Parse(ResString)
                            If (PresetSelected_C7000(0) = 0) Then
                                Combo_PresetSelect2deg_C7000.SelectedIndex = 0
                            Else
                                For step_comb = 1 To Combo_PresetSelect2deg_C7000.Items.Count - 1
                                    If (ResString = Combo_PresetSelect2deg_C7000.Items(step_comb).ToString().Substring(0, 2)) Then
                                        Combo_PresetSelect2deg_C7000.SelectedIndex = step_comb
                                        Exit For
                                    End If

                                Next
                            End If


                        ' Steps 3 to 5 repeat steps 0 to 2 for the 10 degree mode, using
                        ' Combo_PresetSelect10deg_C7000 and PresetSelected_C7000(1).
                        Case 3
                            '読み込み項目クリア
                            Combo_PresetSelect10deg_C7000.Items.Clear()
                            Combo_PresetSelect10deg_C7000.Items.Add(My.Resources.MyResources.ReString_PresetNoneSelect)

                            '10°モードプリセットタイトル取得 USBコマンド-EPr,1,xx,0(0:1:,0)は eCommand=CMD_NORMAL
                            For step_comb = 1 To PRESET_COUNT_C7000
                                com_seq = .CommandCtr_String("EPr,1," & step_comb.ToString("D2") & ",0", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)

                                If (com_seq <> 0) Then
                                    'USBコマンドでエラー
                                    Exit For 'for文を抜ける
                                End If

                                If (Response.Data(10) = Asc("1")) Then
                                    ResString = .Binary2String(Response)
                                    'プリセットがある場合
                                    Combo_PresetSelect10deg_C7000.Items.Add(step_comb.ToString("D2") & " " & ResString.Substring(7, 16).Replace(vbNullChar, ""))

                                End If

                            Next step_comb

                        Case 4
                            '10°モードプリセットの現在値読み込み
                            com_seq = .CommandCtr_String("SPr,1", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)

                        Case 5
                            ResString = .Binary2String(Response)
                            PresetSelected_C7000(1) = Int32.Parse(ResString)
                            If (PresetSelected_C7000(1) = 0) Then
                                Combo_PresetSelect10deg_C7000.SelectedIndex = 0
                            Else
                                For step_comb = 1 To Combo_PresetSelect10deg_C7000.Items.Count - 1
                                    If (ResString = Combo_PresetSelect10deg_C7000.Items(step_comb).ToString().Substring(0, 2)) Then
                                        Combo_PresetSelect10deg_C7000.SelectedIndex = step_comb
                                        Exit For
                                    End If

                                Next
                            End If

                        Case 6
                            'メモリタイトル取得 USBコマンド-MTr は eCommand=CMD_NORMAL
                            com_seq = .CommandCtr_String("MTr", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                        Case 7
                            ' The memory title is shown with its null padding stripped, the
                            ' reverse of the padding Set_ToolBox_7000 adds.
                            TextBox_MemoryTitle_C7000.Text = .Binary2String(Response).Replace(vbNullChar, "")
                        Case 8
                            '測定時間取得 USBコマンド-AMr は eCommand=CMD_NORMAL
                            com_seq = .CommandCtr_String("AMr", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                        Case 9
                            ResString = .Binary2String(Response)
                            ' The first character of the AMr reply is used directly as the
                            ' exposure time index, matching the single digit AMw writes.
                            Combo_ExposureTime.SelectedIndex = Int32.Parse(ResString.Substring(0, 1))
                        Case 10
                            'シャッタースピード取得 USBコマンド-SSr は eCommand=CMD_NORMAL
                            com_seq = .CommandCtr_String("SSr", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                        Case 11
                            ResString = .Binary2String(Response)
                            ' The shutter speed sits at characters 2 and 3 of the SSr reply as a
                            ' 1-based number, so a reply such as "0,05" selects index 4.
                            ' Set_ToolBox_7000 adds the 1 back when writing.
                            Combo_ShutterSpeed.SelectedIndex = Int32.Parse(ResString.Substring(2, 2)) - 1
                    End Select
                    ' Parse steps leave com_seq at 0 from the preceding send, so only a failed
                    ' command ends the loop early; otherwise it stops once step 11 is done.
                    If (com_seq = 0) Then
                        'エラーなし
                        step_no = step_no + 1
                    Else
                        'USBコマンドでエラー
                        Exit Do 'for文を抜ける
                    End If
                Loop Until (step_no >= 12)
            End With
        Else
            ' Models other than C7000 lose this tab, and the function returns True because com_seq
            ' was never set.
            TabControl1.TabPages.Remove(Tab_ToolBox_C7000)
        End If

        Init_ToolBox_7000 = CBool(IIf(com_seq = 0, True, False))

    End Function

    '; 機能      : 設定の初期化
    '; 詳細説明  : 設定の初期化を行う
    '; 引数      : なし
    '; 戻り値    :           : True:正常終了
    '; 例外      : なし
    '; 作成情報  : 2014/07
    '; 履歴      : 2014.07.17; F-700,C-700データフォーマット対応
    Private Function Set_ToolBox_7000() As Boolean
        ' Writes both preset numbers, then the memory title, exposure time and shutter speed in
        ' that order, stopping at the first failed command. For models other than C7000 nothing is
        ' sent and the function returns True.
        Dim step_no As Integer
        Dim com_seq As Long = 0
        Dim sName As String = ""

        If (ModelType = mdl_Global.MODEL_CODE.MODEL_C7000) Then


            'シーケンス実行
            step_no = 0
            With USBCtr
                Do

                    Select Case step_no
                        ' PresetSelected_C7000 holds slot numbers kept by Init_ToolBox_7000 and
                        ' the preset change handler, with 0 meaning none. Preset 3 is therefore
                        ' sent as "SPw,0,03" and none as "SPw,0,00".
                        Case 0
                            'プリセットの設定　USBコマンド-SPw,0,xx
                            com_seq = .CommandCtr_String("SPw,0," & PresetSelected_C7000(0).ToString("D2"), Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                        Case 1
                            'プリセットの設定　USBコマンド-SPw,1,xx
                            com_seq = .CommandCtr_String("SPw,1," & PresetSelected_C7000(1).ToString("D2"), Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                        Case 2
                            'メモリタイトルの設定　USBコマンド-MTw,xxxxxxxxxxxxxxxx (文字列)
                            sName = TextBox_MemoryTitle_C7000.Text
                            ' The title is padded with null characters to a length of 16, so
                            ' "Lab1" gets 12 nulls. Init_ToolBox_7000 strips them again when
                            ' reading.
                            While sName.Length <> 16
                                sName = sName & vbNullChar
                            End While
                            com_seq = .CommandCtr_String("MTw," & sName, Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)

                        Case 3
                            '測定時間の設定　USBコマンド-AMw,x
                            com_seq = .CommandCtr_String("AMw," & Combo_ExposureTime.SelectedIndex.ToString("D1"), Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL) '測定時間
                        ' Unlike Set_CustumSetting1_700, which puts the step in the first field
                        ' and 00 in the second, this model sends 0 first and the 1-based shutter
                        ' index second. Index 4 therefore goes out as "SSw,0,05".
                        Case 4
                            'シャッタースピードの設定　USBコマンドは SSw,x,xx x:0 fix (1字だけ） xx:(1始まり)インデックス
                            com_seq = .CommandCtr_String("SSw,0," & (Combo_ShutterSpeed.SelectedIndex + 1).ToString("D2"), Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                    End Select
                    If (com_seq = 0) Then
                        'エラーなし
                        step_no = step_no + 1
                    Else
                        'USBコマンドでエラー
                        Exit Do 'for文を抜ける
                    End If
                Loop Until (step_no >= 5)
            End With

        End If

        Set_ToolBox_7000 = CBool(IIf(com_seq = 0, True, False))

    End Function


    '; 機能 :   プリセットコンボボックス変更時処理
    '; 
    '; 2012.06.14 005; 新規作成
    Private Sub Combo_PresetSelect_C7000_SelectedIndexChanged(sender As Object, e As EventArgs)
        ' The sender's Tag indexes both the Combo_PresetSelect_C7000 array and
        ' PresetSelected_C7000, so each preset combo's Tag must match its position in that array.
        Dim ComponetID As Integer = CInt(CType(sender, ComboBox).Tag)

        If (Combo_PresetSelect_C7000(ComponetID).SelectedIndex = 0) Then
            'なし
            PresetSelected_C7000(ComponetID) = 0
        Else
            ' Index 0 is the none entry and stores 0. Any other entry stores the number in its
            ' first two characters, so "03 Day" stores 3, which Set_ToolBox_7000 later sends.
            PresetSelected_C7000(ComponetID) = Int32.Parse(CStr(Combo_PresetSelect_C7000(ComponetID).SelectedItem).Substring(0, 2))
        End If

    End Sub

    '; 機能      : フォーム初期化　C700用
    '; 詳細説明  : フォーム初期化関数　初期化を行う
    '; 引数      : なし
    '; 戻り値    :           : True:正常終了
    '; 例外      : なし
    '; 作成情報  : 2012/04
    '; 履歴      : 2012.07.05 005; Combo_CalibrateWL_700の表示処理をここに移動　C-700D機能　
    '            : 2012.09.07 007; C7000R追加
    Private Function Init_CustomSetting1_700() As Boolean
        ' Runs for every model except C7000, which loses the tab instead. Steps 0 to 9 read
        ' shutter step, L/B step, lens filter, light filter and WL calibration. Each is a send
        ' step followed by a parse step that takes single digits at fixed positions.
        Dim step_no As Integer
        Dim com_seq As Long = 0

        'C7000以外だったら
        If (ModelType <> mdl_Global.MODEL_CODE.MODEL_C7000) Then

            With USBCtr
                step_no = 0
                Do
                    Select Case step_no
                        Case 0
                            'シャッタースピード設定取得 USBコマンド-SSr は eCommand=CMD_NORMAL
                            com_seq = .CommandCtr_String("SSr", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                        Case 1
                            ResString = .Binary2String(Response)
                            'シャッタースピード
                            Combo_ShutterSpeedStep_C700.SelectedIndex = Int32.Parse(ResString.Substring(0, 1))

                        Case 2
                            'L/B刻み設定取得 USBコマンド-LSr は eCommand=CMD_NORMAL
                            com_seq = .CommandCtr_String("LSr", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                        Case 3
                            ResString = .Binary2String(Response)
                            'L/B刻み
                            Combo_LBStep_C700.SelectedIndex = Int32.Parse(ResString.Substring(0, 1))

                        Case 4
                            'レンズフィルタ取得 USBコマンド-CMr は eCommand=CMD_NORMAL
                            com_seq = .CommandCtr_String("CMr", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                        Case 5
                            ResString = .Binary2String(Response)
                            'レンズフィルタ
                            Combo_LensFilter.SelectedIndex = Int32.Parse(ResString.Substring(0, 1))

                        Case 6
                            'ライトフィルタ取得 USBコマンド-LMr は eCommand=CMD_NORMAL
                            com_seq = .CommandCtr_String("LMr", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                        Case 7
                            ResString = .Binary2String(Response)
                            'アンバー変換
                            Combo_LightFilter.SelectedIndex = Int32.Parse(ResString.Substring(0, 1))

                        Case 8
                            'WL校正設定取得 USBコマンド-WSr は eCommand=CMD_NORMAL
                            com_seq = .CommandCtr_String("WSr", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                        Case 9
                            ResString = .Binary2String(Response)
                            ' The WSr reply carries two single-digit fields, L/B at position 0 and
                            ' CC at position 2, which WSw writes back in the same order.
                            Combo_WB_LB.SelectedIndex = Int32.Parse(ResString.Substring(0, 1))
                            Combo_WB_CC.SelectedIndex = Int32.Parse(ResString.Substring(2, 1))

                        ' For Japan, step_no jumps to 12 and the increment after the Select makes
                        ' it 13. This skips the IUr query and its parse, so only the visibility
                        ' step runs.
                        Case 10
                            '単位は表示しない
                            If (DestinationCountry = mdl_Global.DESTINATION_COUNTRY.COUNTRY_JAPAN) Then step_no = 12

                        Case 11
                            'IU取得 USBコマンド-IUr は eCommand=CMD_NORMAL
                            com_seq = .CommandCtr_String("IUr", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                        Case 12
                            ResString = .Binary2String(Response)
                            Combo_LightUnit_C700.SelectedIndex = Int32.Parse(ResString.Substring(0, 1))

                        Case 13
                            ' Whether the light unit combo and its label are visible depends only
                            ' on ftcdMonitor, not on the destination.
                            If (ftcdMonitor = FT_CD_CTR.FT_CD_ENABLE) Then
                                Label6.Visible = True
                                Combo_LightUnit_C700.Visible = True
                            Else
                                Label6.Visible = False
                                Combo_LightUnit_C700.Visible = False
                            End If

                    End Select
                    ' A failed command leaves the later combos untouched. The three
                    ' change_decimal_onComboBox calls after the loop still run, and the function
                    ' returns False.
                    If (com_seq = 0) Then
                        'エラーなし
                        step_no = step_no + 1
                    Else
                        'USBコマンドでエラー
                        Exit Do 'for文を抜ける
                    End If
                Loop Until (step_no >= 14)
            End With

            '10進数表示に変換
            '小数点が入る
            change_decimal_onComboBox(Combo_LBStep_C700)

            '小数点が入る
            change_decimal_onComboBox(Combo_WB_LB)

            '小数点が入る
            change_decimal_onComboBox(Combo_WB_CC)
        Else
            ' C7000 has no use for this tab, so it is removed and the function returns True.
            TabControl1.TabPages.Remove(Tab_Custom1_C700)
        End If

        Init_CustomSetting1_700 = CBool(IIf(com_seq = 0, True, False))

    End Function
    ';+---------------------------------------------------------------------------+
    '; ▽ set_CustumSetting1_700()関数
    ';
    '; 機能・目的・戻り値等  : カスタム設定を行う。
    ';
    ';-----------------------------------------------------------------------------+
    '; 履歴 : 2012.04.05 001; 新規作成
    ';+---------------------------------------------------------------------------+
    Private Function Set_CustumSetting1_700() As Boolean
        ' Writes the same six settings Init_CustomSetting1_700 reads, each taken from its combo's
        ' index, and stops at the first failed command.
        Dim step_no As Integer
        Dim com_seq As Long = 0

        'C7000以外だったら
        If (ModelType <> mdl_Global.MODEL_CODE.MODEL_C7000) Then

            'シーケンス実行
            step_no = 0
            With USBCtr
                Do

                    Select Case step_no
                        ' The shutter step goes in the first field and the second field is fixed
                        ' at 00, so index 2 sends "SSw,2,00".
                        Case 0
                            'シャッタースピード設定　USBコマンドは SSw,x,00
                            com_seq = .CommandCtr_String("SSw," & Combo_ShutterSpeedStep_C700.SelectedIndex.ToString("D1") & ",00", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                        Case 1
                            'L/B刻み設定　メニュー変換 USBコマンドは “LSw,x x: (0=0.5, 1=0.25, 2=0.02, 3=0.1)
                            com_seq = .CommandCtr_String("LSw," & Combo_LBStep_C700.SelectedIndex.ToString("D1"), Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL) 'L/B刻み
                        Case 2
                            'レンズフィルタ設定　メニュー変換 USBコマンドは “CMw,x x: (0=None, 1=Yellow, 2=Orange, 3=Red，4=ND10)
                            com_seq = .CommandCtr_String("CMw," & Combo_LensFilter.SelectedIndex.ToString("D1"), Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL) 'レンズフィルタ
                        Case 3
                            'ライトフィルタ設定　 USBコマンドは “LMw,x x: (0=1, 1=2, 2=3, 3=4, 4=5)
                            com_seq = .CommandCtr_String("LMw," & Combo_LightFilter.SelectedIndex.ToString("D1"), Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL) 'ライトフィルタ
                        Case 4
                            'WL校正設定　USBコマンドは “WSw,x,x
                            com_seq = .CommandCtr_String("WSw," & Combo_WB_LB.SelectedIndex.ToString("D1") & "," & Combo_WB_CC.SelectedIndex.ToString("D1"), Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL) 'WL校正
                        ' For Japan this step sends nothing and com_seq keeps 0 from step 4, so
                        ' the loop still ends normally after step 5.
                        Case 5
                            '単位はUSA　日本仕様はIUを選択する。なので日本仕様は処理をスキップする
                            If (DestinationCountry <> DESTINATION_COUNTRY.COUNTRY_JAPAN) Then
                                '単位変換　メニュー変換 USBコマンドは “IUw,x x: (0=mW/cm2, 1=μW/cm2)
                                com_seq = .CommandCtr_String("IUw," & Combo_LightUnit_C700.SelectedIndex.ToString("D1"), Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                            Else
                                'スキップ
                            End If
                    End Select

                    If (com_seq = 0) Then
                        'エラーなし
                        step_no = step_no + 1
                    Else
                        'USBコマンドでエラー
                        Exit Do 'for文を抜ける
                    End If
                Loop Until (step_no >= 6)
            End With

        End If 'C7000でない場合

        Set_CustumSetting1_700 = CBool(IIf(com_seq = 0, True, False))

    End Function

    '; 履歴 : 2012.09.07 007; C7000R追加
    Private Function Init_CustomSetting2_700() As Boolean
        ' Reads Y axis, auto power off, backlight brightness, backlight time and language for
        ' every model except C7000, plus the radiometer trigger pair on C700R. C7000 loses the tab
        ' instead.
        Dim step_no As Integer
        Dim com_seq As Long = 0

        'C7000以外だったら
        If (ModelType <> mdl_Global.MODEL_CODE.MODEL_C7000) Then

            'シーケンス実行
            With USBCtr
                step_no = 0
                Do

                    Select Case step_no
                        Case 0
                            '測定条件取得 USBコマンド-GSr は eCommand=CMD_NORMAL
                            com_seq = .CommandCtr_String("GSr", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                        Case 1
                            ResString = .Binary2String(Response)
                            ' The Y axis setting is a two-digit field, so a reply beginning "03"
                            ' selects index 3.
                            Combo_YAxis_C700.SelectedIndex = Int32.Parse(ResString.Substring(0, 2))
                        Case 2
                            '電源OFFタイマー取得 USBコマンド-POr は eCommand=CMD_NORMAL
                            com_seq = .CommandCtr_String("POr", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                        Case 3
                            ResString = .Binary2String(Response)
                            Combo_AutoPowerOff_C700.SelectedIndex = Int32.Parse(ResString.Substring(0, 1))

                        Case 4
                            'バックライト輝度取得 USBコマンド-BLr は eCommand=CMD_NORMAL
                            com_seq = .CommandCtr_String("BLr", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                        Case 5
                            ResString = .Binary2String(Response)
                            Combo_BacklightBrightness_C700.SelectedIndex = Int32.Parse(ResString.Substring(0, 1))
                        Case 6
                            'バックライト有効時間取得 USBコマンド-BDr は eCommand=CMD_NORMAL
                            com_seq = .CommandCtr_String("BDr", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                        Case 7
                            ResString = .Binary2String(Response)
                            ' The backlight time combo starts at device value 2, so a reply digit
                            ' 3 selects index 1.
                            Combo_BacklightOffTime_C700.SelectedIndex = Int32.Parse(ResString.Substring(0, 1)) - 2

                        Case 8
                            '言語選択取得 USBコマンド-LGr は eCommand=CMD_NORMAL
                            com_seq = .CommandCtr_String("LGr", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                        Case 9
                            ResString = .Binary2String(Response)
                            Combo_Language_C700.SelectedIndex = Int32.Parse(ResString.Substring(0, 1))

                        ' Other models hide the trigger label and combo and advance step_no here.
                        ' With the increment after the Select, step_no reaches 12 and the loop
                        ' ends without running step 11.
                        Case 10
                            'ラジオメータタイプ取得 USBコマンド-RPr は eCommand=CMD_NORMAL
                            If (ModelType = mdl_Global.MODEL_CODE.MODEL_C700R) Then
                                com_seq = .CommandCtr_String("RPr", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                            Else
                                Label_RadioTrigger.Visible = False
                                Combo_RadioTrigger.Visible = False
                                step_no = step_no + 1
                            End If
                        Case 11
                            'ラジオメータータイプ・トリガー設定　登録は未実装
                            ResString = .Binary2String(Response)
                            ' The first three reply characters form a pair of 0 or 1 digits,
                            ' mapped in combo order to 1,0 then 0,1 then 1,1 then 0,0. An
                            ' unmatched reply leaves the selection unchanged. A change of index
                            ' runs Combo_RadioTrigger_SelectedIndexChanged, which enables the tool
                            ' box tab's Ctr and Std groups to match.
                            Select Case ResString.Substring(0, 3)
                                Case "0,0"     '0,0
                                    Combo_RadioTrigger.SelectedIndex = 3
                                Case "1,0"    '1,0
                                    Combo_RadioTrigger.SelectedIndex = 0
                                Case "0,1"   '0,1
                                    Combo_RadioTrigger.SelectedIndex = 1
                                Case "1,1"  '1,1
                                    Combo_RadioTrigger.SelectedIndex = 2
                            End Select

                    End Select
                    ' Parse steps keep com_seq at 0, so only a failed command ends the loop here.
                    ' Combo_YAxis_C700 is still passed to change_decimal_onComboBox afterwards.
                    If (com_seq = 0) Then
                        'エラーなし
                        step_no = step_no + 1
                    Else
                        'USBコマンドでエラー
                        Exit Do 'for文を抜ける
                    End If
                Loop Until (step_no >= 12)
            End With

            '10進数表示に変換
            '小数点が入る

            change_decimal_onComboBox(Combo_YAxis_C700)

        Else
            TabControl1.TabPages.Remove(Tab_Custom2_C700)
        End If

        Init_CustomSetting2_700 = CBool(IIf(com_seq = 0, True, False))

    End Function

    '
    '   トリガー項目選択
    '
    Private Sub Combo_RadioTrigger_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo_RadioTrigger.SelectedIndexChanged
        ' The index order matches the reply mapping in Init_CustomSetting2_700: the first digit of
        ' each pair enables the Ctr group and the second enables the Std group. Index -1 matches
        ' no case and changes nothing.
        Select Case Combo_RadioTrigger.SelectedIndex
            Case 0 '1，0
                Check_RadioTrigger(True, False)

            Case 1 '0，1
                Check_RadioTrigger(False, True)

            Case 2 '1,1
                Check_RadioTrigger(True, True)

            Case 3 '0,0
                Check_RadioTrigger(False, False)

        End Select
    End Sub

End Class
