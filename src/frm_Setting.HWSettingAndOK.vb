' Holds the settings form's code that writes edited values to a connected instrument over USB and
' reads some of them back when the form opens. SettingValue runs a fixed chain of per-model
' writers; the C7000 preset and hardware-setting writers are shown here. Every device call goes
' through USBCtr and fills the shared Response field, which later steps read. Each writer returns
' True on success, and the first failure stops the rest of the chain. The key-press, text-changed
' and timer handlers keep the three 16-character text fields within what those writers send, and
' enable OK only while Check_StringValue accepts the current model's memory title and the user
' info.
Partial Public Class frm_Setting
    Inherits System.Windows.Forms.Form

    ' @C7000 20190516 ============================================================================================>>>
    Private Function Set_PresetEdit_7000() As Boolean
        ' Starts at 0, so a non-C7000 model, or a run with no failed send, returns True and
        ' SettingValue moves on.
        Dim Result As Long = 0
        Dim Cmd As String

        If ModelType = MODEL_CODE.MODEL_C7000 Then
            ' The outer loop covers groups 0 and 1, and the inner loop covers presets 1 to
            ' PRESET_COUNT_C7000. The array index is j - 1, because the command numbers presets
            ' from 1.
            For i As Integer = 0 To 1
                For j As Integer = 1 To PRESET_COUNT_C7000
                    Command.Length = 0
                    Dim data As String = Preset_C7000(i, j - 1).Title

                    ' Pads the title with ChrW(0) to exactly 16 characters so the fixed-width
                    ' field lines up. It expects a title no longer than 16.
                    While data.Length <> 16
                        data = data & ChrW(0)
                    End While
                    '-------------------------------------------------
                    Command.Length = 0
                    ' First packet, part 0, for example "EPw,1,03,0,<SelectList>,<title>," for i=1
                    ' and j=3. D1/D2 force one- and two-digit fields. Binary Tcp, Delta_uv and,
                    ' only when PPFD_Enable is set, PPFD follow.
                    Cmd = "EPw," & i.ToString("D1") & "," & j.ToString("D2") & ",0," & Preset_C7000(i, j - 1).SelectList.ToString("D1") & "," & data & ","
                    Call CommSet_String(Cmd)
                    Call CommSet_Single2Binary(Preset_C7000(i, j - 1).Tcp.Tcp)
                    Call CommSet_Separator()
                    Call CommSet_Single2Binary(Preset_C7000(i, j - 1).Tcp.Delta_uv)
                    If PPFD_Enable Then
                        Call CommSet_Separator()
                        Call CommSet_Single2Binary(Preset_C7000(i, j - 1).PPFD)
                    End If
                    Result = USBCtr.CommandCtr_Binary(Command, Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                    ' Exit For leaves only the inner preset loop. The check after the inner loop
                    ' ends the group loop as well, so the nonzero Result reaches the return.
                    If Result <> 0 Then Exit For  '@C7000_01 20190523

                    Command.Length = 0
                    ' Part 1 carries Y as a double, then PeakWL, Ra and Ri(0) to Ri(2), all
                    ' separated by CommSet_Separator.
                    Cmd = "EPw," & i.ToString("D1") & "," & j.ToString("D2") & ",1,"
                    Call CommSet_String(Cmd)
                    Call CommSet_Double2Binary(Preset_C7000(i, j - 1).TristimulusValue.Y_Value)
                    Call CommSet_Separator()
                    Call CommSet_Single2Binary(Preset_C7000(i, j - 1).PeakWL)
                    Call CommSet_Separator()
                    Call CommSet_Single2Binary(Preset_C7000(i, j - 1).CRI.Ra)
                    Call CommSet_Separator()
                    Call CommSet_Single2Binary(Preset_C7000(i, j - 1).CRI.Ri(0))
                    Call CommSet_Separator()
                    Call CommSet_Single2Binary(Preset_C7000(i, j - 1).CRI.Ri(1))
                    Call CommSet_Separator()
                    Call CommSet_Single2Binary(Preset_C7000(i, j - 1).CRI.Ri(2))
                    Result = USBCtr.CommandCtr_Binary(Command, Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                    If Result <> 0 Then Exit For  '@C7000_01 20190523

                    Command.Length = 0
                    ' Part 2 carries Ri(3) to Ri(8). Part 3 below carries Ri(9) to Ri(14), so all
                    ' 15 Ri values are sent across three packets.
                    Cmd = "EPw," & i.ToString("D1") & "," & j.ToString("D2") & ",2,"
                    Call CommSet_String(Cmd)
                    Call CommSet_Single2Binary(Preset_C7000(i, j - 1).CRI.Ri(3))
                    Call CommSet_Separator()
                    Call CommSet_Single2Binary(Preset_C7000(i, j - 1).CRI.Ri(4))
                    Call CommSet_Separator()
                    Call CommSet_Single2Binary(Preset_C7000(i, j - 1).CRI.Ri(5))
                    Call CommSet_Separator()
                    Call CommSet_Single2Binary(Preset_C7000(i, j - 1).CRI.Ri(6))
                    Call CommSet_Separator()
                    Call CommSet_Single2Binary(Preset_C7000(i, j - 1).CRI.Ri(7))
                    Call CommSet_Separator()
                    Call CommSet_Single2Binary(Preset_C7000(i, j - 1).CRI.Ri(8))
                    Result = USBCtr.CommandCtr_Binary(Command, Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                    If Result <> 0 Then Exit For  '@C7000_01 20190523

                    Command.Length = 0
                    Cmd = "EPw," & i.ToString("D1") & "," & j.ToString("D2") & ",3,"
                    Call CommSet_String(Cmd)
                    Call CommSet_Single2Binary(Preset_C7000(i, j - 1).CRI.Ri(9))
                    Call CommSet_Separator()
                    Call CommSet_Single2Binary(Preset_C7000(i, j - 1).CRI.Ri(10))
                    Call CommSet_Separator()
                    Call CommSet_Single2Binary(Preset_C7000(i, j - 1).CRI.Ri(11))
                    Call CommSet_Separator()
                    Call CommSet_Single2Binary(Preset_C7000(i, j - 1).CRI.Ri(12))
                    Call CommSet_Separator()
                    Call CommSet_Single2Binary(Preset_C7000(i, j - 1).CRI.Ri(13))
                    Call CommSet_Separator()
                    Call CommSet_Single2Binary(Preset_C7000(i, j - 1).CRI.Ri(14))
                    Result = USBCtr.CommandCtr_Binary(Command, Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                    If Result <> 0 Then Exit For  '@C7000_01 20190523
                Next
                If Result <> 0 Then Exit For
            Next
        End If
        Return If(Result = 0, True, False)
    End Function
    ' @C7000 20190516 <<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<

    Private Function Init_HWSetting() As Boolean

        Dim Index As Integer = 0
        Dim Result As Long = 0

        ' Runs as a small state machine. Each step advances Index by one on success, and any
        ' failed command jumps Index to 4 to end the loop.
        While Index < 4
            With USBCtr
                Select Case Index
                    Case 0
                        Result = .CommandCtr_String("UIr", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                    Case 1
                        ' Step 1 decodes the Response that step 0's "UIr" filled and strips
                        ' ChrW(0) padding, the same padding Set_HWSetting adds when writing.
                        Text_UserInfor.Text = .Binary2String(Response).Replace(ChrW(0), "")
                    Case 2
                        If ModelType = MODEL_CODE.MODEL_C7000 Then
                            Result = .CommandCtr_String("AGr", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                        Else
                            Combo_ViewAngle.Visible = False
                            Label_ViewAngle.Visible = False
                            ' Skips the view-angle parse for other models. This increment plus the
                            ' normal one after the Select takes Index from 2 to 4, so step 3 never
                            ' runs.
                            Index += 1
                        End If
                    Case 3
                        ResString = .Binary2String(Response)
                        ' Only the first character of the "AGr" reply is used, as the combo index.
                        ' For example, a reply starting with "2" selects item 2.
                        Combo_ViewAngle.SelectedIndex = Integer.Parse(ResString.Substring(0, 1))
                End Select
                If Result = 0 Then
                    Index += 1
                Else
                    Index = 4
                End If
            End With
        End While

        Return If(Result = 0, True, False)
    End Function

    Private Function Set_HWSetting() As Boolean
        Dim Index As Integer = 0
        Dim Result As Long = 0
        Dim Data As String = ""

        While Index < 2
            With USBCtr
                Select Case Index
                    Case 0
                        Data = Text_UserInfor.Text
                        ' Fits the user info to the fixed 16-character field: longer text is cut,
                        ' and shorter text is padded. For example, "ABC" becomes "ABC" plus 13
                        ' ChrW(0).
                        If Data.Length > 16 Then Data = Data.Substring(0, 16)
                        While Data.Length <> 16
                            Data &= ChrW(0)
                        End While
                        Result = .CommandCtr_String("UIw," & Data, Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                    Case 1
                        If ModelType = MODEL_CODE.MODEL_C7000 Then
                            ' Sends the view angle as a single digit, for example SelectedIndex 1
                            ' gives "AGw,1". For other models Result stays 0, so this step counts
                            ' as success.
                            Result = .CommandCtr_String("AGw," & Combo_ViewAngle.SelectedIndex.ToString("D1"), Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                        End If
                End Select
                If Result = 0 Then
                    Index += 1
                Else
                    Index = 2
                End If
            End With
        End While
        Return If(Result = 0, True, False)
    End Function


    ''' <summary>離散スペクトル表示用の波形データ設定ボタン押下（カスタムデフォルト）</summary>
    Private Sub Button_CustomDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_CustomDefault.Click
        Dim Result As Windows.Forms.DialogResult
        ' Button2 makes No the default, so pressing Enter does not reset anything.
        Result = MessageBox.Show(My.Resources.MyResources.ReString_CustomDefault_Msg1, _
                               My.Resources.MyResources.ReString_CustomDefault_Title1, _
                               MessageBoxButtons.YesNo, _
                               MessageBoxIcon.Question, _
                               MessageBoxDefaultButton.Button2)
        Select Case Result
            Case Windows.Forms.DialogResult.Yes
                'Shift JIS の書込みカウンタクリア (SRL0, 1, 2) 
                Cursor.Current = Cursors.WaitCursor     '20230814>>>
                ' Sends "SR0" as a download-type command, then reloads the form's defaults through
                ' SettingInitilize2.
                USBCtr.CommandCtr_String("SR0", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_DOWNLOAD)
                'デフォルト値へ再設定
                Call SettingInitilize2()
                Cursor.Current = Cursors.Default        '20230814<<<
        End Select
    End Sub

    ''' <summary>離散スペクトル表示用の波形データとルーメンデータのキャリブレーション設定ボタン押下（オールデフォルト）</summary>
    Private Sub Button_AllDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_AllDefault.Click
        Dim Result1 As Windows.Forms.DialogResult
        Dim Result2 As Windows.Forms.DialogResult

        ' The full reset asks twice, both times defaulting to No, before sending "SR1" and
        ' reloading defaults through SettingInitilize1.
        Result1 = MessageBox.Show(My.Resources.MyResources.ReString_FactorySetting_Msg1, _
                        My.Resources.MyResources.ReString_FactorySetting_Title1, _
                        MessageBoxButtons.YesNo, _
                        MessageBoxIcon.Question, _
                        MessageBoxDefaultButton.Button2)
        Select Case Result1
            Case Windows.Forms.DialogResult.Yes
                Result2 = MessageBox.Show(My.Resources.MyResources.ReString_FactorySetting_Msg2, _
                                My.Resources.MyResources.ReString_FactorySetting_Title2, _
                                MessageBoxButtons.YesNo, _
                                MessageBoxIcon.Question, _
                                MessageBoxDefaultButton.Button2)
                Select Case Result2
                    Case Windows.Forms.DialogResult.Yes
                        'Shift JISとUnbjisの書込みカウンタクリア (SRL0, 1, 2) 
                        Cursor.Current = Cursors.WaitCursor     '20230814>>>
                        USBCtr.CommandCtr_String("SR1", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_DOWNLOAD)
                        'デフォルト値へ再設定
                        Call SettingInitilize1()
                        Cursor.Current = Cursors.Default        '20230814<<<
                End Select
        End Select
    End Sub

    Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click

        Cursor.Current = Cursors.WaitCursor     '20230814
        'Shift JIS の計測した分光スペクトル、色度座標、相対分光分布を装置に設定する
        Call SettingValue()

        '設定が終了したらミラースケルチ実施
        USBCtr.CommandCtr_String("MS", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_DOWNLOAD)

        Cursor.Current = Cursors.Default        '20230814
        Me.Close()

    End Sub

    Private Sub SettingValue()
        Dim Index As Integer = 0
        ' Nothing makes this False until the first step assigns it.
        Dim Result As Boolean = Nothing

        ' Writers run in this fixed order, and the first one returning False sets Index to 9,
        ' skipping all later writers. Set_PresetEdit_7000 and Set_HWSetting return True when their
        ' model-specific part doesn't apply, so they don't break the chain for other models.
        While Index < 9
            Select Case Index
                Case 0
                    Result = Set_ToolBox_C700()
                Case 1
                    Result = Set_ToolBox_700R()
                Case 2
                    Result = Set_ToolBox_7000()
                Case 3
                    Result = Set_CustumSetting1_700()
                Case 4
                    Result = Set_CustumSetting2_700()
                Case 5
                    Result = Set_CustumSetting_7000()
                Case 6
                    Result = Set_PresetEdit_700()
                Case 7
                    Result = Set_PresetEdit_7000()
                Case 8
                    Result = Set_HWSetting()
            End Select
            If Result = True Then
                Index += 1
            Else
                Index = 9
            End If
        End While
    End Sub

    ''' <summary>
    ''' 入力エリアではASCII７文字のみ入力可能にする
    ''' </summary>
    ''' <param name="sender">Object</param>
    ''' <param name="e">KeyPressEventArgs</param>
    Private Sub Text_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text_UserInfor.KeyPress, TextBox_MemoryTitle_C700.KeyPress, TextBox_MemoryTitle_C7000.KeyPress
        ' Backspace (8) and the Ctrl+C, Ctrl+V, Ctrl+X and Ctrl+Z codes (3, 22, 24, 26) pass
        ' through unchanged.
        Select Case Asc(e.KeyChar)

                '７ＢｉｔのためAscii値127までOK
            Case 8, 22
            Case 3, 24, 26
                'Nop

            Case 48 To 57, 65 To 90, 97 To 122, 45, 32, 46     ' 半角英数字, その他
                ' Allowed characters are digits, A-Z, a-z, hyphen, space and period. Once the
                ' sending box already holds 16 characters, the key is replaced with Chr(0) so
                ' nothing more is typed.
                Select Case True
                    Case sender Is TextBox_MemoryTitle_C700
                        If TextBox_MemoryTitle_C700.TextLength >= 16 Then e.KeyChar = Chr(0)

                    Case sender Is TextBox_MemoryTitle_C7000
                        If TextBox_MemoryTitle_C7000.TextLength >= 16 Then e.KeyChar = Chr(0)

                    Case sender Is Text_UserInfor
                        If Text_UserInfor.TextLength >= 16 Then e.KeyChar = Chr(0)
                End Select

            Case Else
                ' Any other character is replaced with Chr(0), keeping input to the 7-bit set
                ' above.
                e.KeyChar = Chr(0)
        End Select
    End Sub

    Private Sub TextBox_Change(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_UserInfor.TextChanged, TextBox_MemoryTitle_C700.TextChanged, TextBox_MemoryTitle_C7000.TextChanged
        ' Key filtering does not limit length for pasted text, so each box is truncated to 16
        ' characters here after any change. The truncation assigns Text, which fires this handler
        ' again, but the second pass finds 16 characters and stops.
        Select Case True
            Case sender Is TextBox_MemoryTitle_C700
                If TextBox_MemoryTitle_C700.TextLength > 16 Then
                    TextBox_MemoryTitle_C700.Text = TextBox_MemoryTitle_C700.Text.Substring(0, 16)
                End If
            Case sender Is TextBox_MemoryTitle_C7000
                If TextBox_MemoryTitle_C7000.TextLength > 16 Then
                    TextBox_MemoryTitle_C7000.Text = TextBox_MemoryTitle_C7000.Text.Substring(0, 16)
                End If
            Case sender Is Text_UserInfor
                If Text_UserInfor.TextLength > 16 Then
                    Text_UserInfor.Text = Text_UserInfor.Text.Substring(0, 16)
                End If
        End Select
    End Sub

    ' ロケール別に小数点表示を入れ替える
    Public Sub change_decimal_onComboBox(ByRef combo1 As System.Windows.Forms.ComboBox)
        For i As Integer = 0 To combo1.Items.Count - 1
            ' Replaces "." in each item's text with DecimalPoint. For example, "0.5" becomes "0,5"
            ' when DecimalPoint is ",".
            combo1.Items(i) = combo1.Items(i).ToString.Replace(".", DecimalPoint)
        Next

    End Sub
    Private Sub Check_InputValue_Timer_Tick(sender As Object, e As EventArgs) Handles Check_InputValue_Timer.Tick

        Dim Result As Boolean = True

        If ModelType <> MODEL_CODE.MODEL_C7000 Then
            ' And, not AndAlso, so both fields are checked. Only the memory-title box for the
            ' current model counts, together with the user info.
            Result = Check_StringValue(Me.TextBox_MemoryTitle_C700.Text) And Check_StringValue(Me.Text_UserInfor.Text)
        Else
            Result = Check_StringValue(Me.TextBox_MemoryTitle_C7000.Text) And Check_StringValue(Me.Text_UserInfor.Text)
        End If

        ' OK stays disabled until both checks pass, which re-run on every timer tick.
        Me.Button_OK.Enabled = Result

    End Sub

End Class
