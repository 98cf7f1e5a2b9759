' Sets up the settings form. On load it groups paired controls into two-element arrays and wires
' their events, storing each control's array index in its Tag. It then hides unused layout, runs a
' chain of initialisers and starts the input-check timer, which FormClosed stops again. Each
' initialiser returns True on success, and the chains in SettingInitilize1 and SettingInitilize2
' stop at the first False. Init_ToolBox_700 reads the C700 tool-box values through USBCtr as
' command and reflect steps that share the Response and ResString fields, and Set_ToolBox_C700
' writes the edited values back the same way. PresetSelected_C700 holds the chosen preset number
' for each row and is kept current by the selection-change handler.
Partial Public Class frm_Setting
    Inherits System.Windows.Forms.Form

    Private Sub frm_Setting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The wait cursor covers the whole load, including the device reads in SettingInitilize1,
        ' and is put back only after initialisation finishes.
        Cursor.Current = Cursors.WaitCursor

        Dim lcnt As Integer


        '-------------------------------------------------------------------------
        ''CRI用の配列を初期化
        '-------------------------------------------------------------------------
        For lcnt = 0 To PRESET_COUNT_C7000 - 1
            ' Each preset in both rows of Preset_C7000 gets its own CRI.Ri array before any
            ' initialiser fills it; New Single(CRI_COUNT - 1) gives exactly CRI_COUNT elements.
            Preset_C7000(0, lcnt).CRI.Ri = New Single(CRI_COUNT - 1) {}
            Preset_C7000(1, lcnt).CRI.Ri = New Single(CRI_COUNT - 1) {}
        Next

        ' Index 0 and 1 of each of these arrays pair the _D/_F controls (C700) and the 2deg/10deg
        ' controls (C7000), so one shared handler can address either set by one index.
        Combo_PresetSelect_C700 = {Combo_PresetSelectDigi_C700, Combo_PresetSelectFilm_C700}
        Combo_PresetEditSelect_C700 = {Combo_PresetEditSelect_C700_D, Combo_PresetEditSelect_C700_F}
        Label_PresetList_C700 = {Label_PresetList_C700_D, Label_PresetList_C700_F}
        Label_PresetTcp_C700 = {Label_PresetTcp_C700_D, Label_PresetTcp_C700_F}
        Label_Preset_LB = {Label_Preset_LB_D, Label_Preset_LB_F}
        Label_Preset_CC = {Label_Preset_CC_D, Label_Preset_CC_F}
        Label_CC_Unit = {Label_CC_Unit_D, Label_CC_Unit_F}
        Button_Edit_C700 = {Button_Edit_C700_D, Button_Edit_C700_F}
        Group_PresetInforC700 = {Group_PresetInforC700_D, Group_PresetInforC700_F}

        Combo_PresetSelect_C7000 = {Combo_PresetSelect2deg_C7000, Combo_PresetSelect10deg_C7000}
        Combo_PresetEditSelect_C7000 = {Combo_PresetEditSelect_C7000_2D, Combo_PresetEditSelect_C7000_10D}
        Label_PresetInfor = {Label_PresetInfor_2D, Label_PresetInfor_10D}
        Button_Edit_C7000 = {Button_Edit_C7000_2D, Button_Edit_C7000_10D}
        Group_PresetInforC7000 = {Group_PresetInforC7000_2D, Group_PresetInforC7000_10D}


        ' Each control's Tag gets its array index; the shared handlers read it back from the
        ' sender to pick the matching element of these arrays and of PresetSelected_C700.
        For lcnt = 0 To 1
            ''プリセット選択コンボボックスSleec変更イベント設定
            AddHandler Combo_PresetSelect_C700(lcnt).SelectedIndexChanged, AddressOf Combo_PresetSelect_C700_SelectedIndexChanged
            Combo_PresetSelect_C700(lcnt).Tag = lcnt

            ''プリセット編集プリセット選択コンボボックスSleec変更イベント設定
            AddHandler Combo_PresetEditSelect_C700(lcnt).SelectedIndexChanged, AddressOf Combo_PresetEditSelect_C700_SelectedIndexChanged
            Combo_PresetEditSelect_C700(lcnt).Tag = lcnt

            ''プリセット編集ボタンクリックイベント設定
            AddHandler Button_Edit_C700(lcnt).Click, AddressOf Button_Edit_C700_Click
            Button_Edit_C700(lcnt).Tag = lcnt

            ''プリセット選択コンボボックスSleec変更イベント設定
            AddHandler Combo_PresetSelect_C7000(lcnt).SelectedIndexChanged, AddressOf Combo_PresetSelect_C7000_SelectedIndexChanged
            Combo_PresetSelect_C7000(lcnt).Tag = lcnt

            ''プリセット編集プリセット選択コンボボックスSleec変更イベント設定
            AddHandler Combo_PresetEditSelect_C7000(lcnt).SelectedIndexChanged, AddressOf Combo_PresetEditSelect_C7000_SelectedIndexChanged
            Combo_PresetEditSelect_C7000(lcnt).Tag = lcnt

            ''プリセット編集ボタンクリックイベント設定
            AddHandler Button_Edit_C7000(lcnt).Click, AddressOf Button_Edit_C7000_Click
            Button_Edit_C7000(lcnt).Tag = lcnt

        Next


        ''全て輝度単位になったため露光時間ラベル・コンボ、光源単位ラベル・コンボは非表示
        Label11.Visible = False
        ' With the light-unit label and combo hidden, each row below moves up 25 pixels to close
        ' the gap they leave.
        Combo_LightUnit_C7000.Visible = False
        Label40.Top -= 25
        Combo_YAxis_C7000.Top -= 25
        Label10.Top -= 25
        Combo_AutoPowerOff_C7000.Top -= 25
        Label9.Top -= 25
        Combo_BacklightBrightness_C7000.Top -= 25
        Label8.Top -= 25
        Combo_BacklightOffTime_C7000.Top -= 25
        Label7.Top -= 25
        Combo_Language_C7000.Top -= 25

        ''設定系の初期化処理
        SettingInitilize1()

        Cursor.Current = Cursors.Default

        ' The input-check timer is started last, after all initialisers have run.
        Check_InputValue_Timer.Interval = INPUT_CHECK_INTERVAL
        Check_InputValue_Timer.Enabled = True

    End Sub

    ''' <summary>
    ''' 設定系の初期化処理1
    ''' </summary>
    Private Sub SettingInitilize1()

        ' Steps run in a fixed order and the loop stops at the first initialiser that returns
        ' False, so any later ones, for example Init_HWSetting, are skipped.
        For i As Integer = 0 To 8
            Dim flg As Boolean

            Select Case i
                Case 0
                    flg = Init_ToolBox_700()
                Case 1
                    flg = Init_ToolBox_700R()
                Case 2
                    flg = Init_ToolBox_7000()
                Case 3
                    flg = Init_CustomSetting1_700()
                Case 4
                    flg = Init_CustomSetting2_700()
                Case 5
                    flg = Init_CustomSetting_7000()
                Case 6
                    flg = Init_PresetEdit_700(0)
                Case 7
                    flg = Init_PresetEdit_7000(0)
                Case 8
                    flg = Init_HWSetting()
            End Select

            If flg = True Then
                Continue For
            Else
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' 設定系の初期化処理2
    ''' </summary>
    Private Sub SettingInitilize2()

        ' Like SettingInitilize1, but without the 700 and 7000 tool-box reads at the start;
        ' Init_ToolBox_700R runs last, after the defaults of step 5.
        For i As Integer = 0 To 6
            Dim flg As Boolean


            Select Case i
                Case 0
                    flg = Init_CustomSetting1_700()
                Case 1
                    flg = Init_CustomSetting2_700()
                Case 2
                    flg = Init_CustomSetting_7000()
                Case 3
                    flg = Init_PresetEdit_700(0)
                Case 4
                    flg = Init_PresetEdit_7000(0)
                Case 5
                    ''非通信時のデフォルト

                    PresetSelected_C700(0) = 0
                    ' Step 5 resets both selections to 0 and leaves each combo with only the
                    ' none-select entry, so index 0 matches stored preset 0; on C7000 the 2deg
                    ' combo is filled instead of the Digi one.
                    If Not ModelType = MODEL_CODE.MODEL_C7000 Then
                        Combo_PresetSelectDigi_C700.Items.Clear()
                        Combo_PresetSelectDigi_C700.Items.Add(My.Resources.MyResources.ReString_PresetNoneSelect)
                        Combo_PresetSelectDigi_C700.SelectedIndex = PresetSelected_C700(0)
                    Else
                        Combo_PresetSelect2deg_C7000.Items.Clear()
                        Combo_PresetSelect2deg_C7000.Items.Add(My.Resources.MyResources.ReString_PresetNoneSelect)
                        Combo_PresetSelect2deg_C7000.SelectedIndex = PresetSelected_C700(0)
                    End If

                    PresetSelected_C700(1) = 0
                    Combo_PresetSelectFilm_C700.Items.Clear()
                    Combo_PresetSelectFilm_C700.Items.Add(My.Resources.MyResources.ReString_PresetNoneSelect)
                    Combo_PresetSelectFilm_C700.SelectedIndex = PresetSelected_C700(1)

                Case 6
                    flg = Init_ToolBox_700R()
            End Select

            ' Step 5 assigns no flg, but flg is declared without an initializer inside the loop,
            ' so it keeps the True from step 4 and the loop goes on to step 6.
            If flg = True Then
                Continue For
            Else
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' フォームクローズ時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frm_Setting_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Stops the input-check timer started at the end of Load so it does not tick after the
        ' form closes.
        Check_InputValue_Timer.Enabled = False

    End Sub

    Private Function Init_ToolBox_700() As Boolean

        Dim lcnt As Integer

        Dim lp As Integer
        Dim lres As Long = 0

        ' On C7000 the tab is removed and lres stays 0, so the function still returns True and the
        ' chain continues.
        If Not ModelType = MODEL_CODE.MODEL_C7000 Then

            With USBCtr

                ' Steps 0, 3, 6 and 8 send a read and the step after each reflects the reply left
                ' in the shared Response. Reflect steps leave lres untouched, and it is 0 there
                ' because any nonzero value has already ended the loop.
                For lp = 0 To 9
                    Select Case lp
                        Case 0
                            ''DegitalFilter情報取得
                            lres = .CommandCtr_String("DFr", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                        Case 1
                            ''DegitalFilter情報反映
                            Combo_DegitalFile.SelectedIndex = Integer.Parse(.Binary2String(Response))
                        Case 2
                            ''EEPROMプリセットメモリー情報取得(0, 1-19)
                            Combo_PresetSelectDigi_C700.Items.Clear()
                            Combo_PresetSelectDigi_C700.Items.Add(My.Resources.MyResources.ReString_PresetNoneSelect)
                            For lcnt = 1 To PRESET_COUNT_C700
                                ' Slot numbers go out as two digits; for example, slot 3 sends
                                ' "EPr,0,03,0". A failed read stops the listing and, through the
                                ' nonzero lres, the whole step loop.
                                lres = .CommandCtr_String("EPr,0," & lcnt.ToString("D2") & ",0", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                                If lres = 0 Then
                                    ' Only slots whose reply byte at index 10 is &H31 (ASCII '1')
                                    ' are listed, so item positions need not equal slot numbers.
                                    ' The label is the two-digit slot plus 16 characters from
                                    ' offset 7, with NULs removed.
                                    If Response.Data(10) = &H31 Then
                                        ResString = .Binary2String(Response)
                                        Combo_PresetSelect_C700(0).Items.Add(lcnt.ToString("D2") & " " & ResString.Substring(7, 16).Replace(ChrW(0), ""))
                                    End If
                                Else
                                    Exit For
                                End If
                            Next
                        Case 3
                            ''プリセット選択情報取得(0)
                            lres = .CommandCtr_String("SPr,0", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                        Case 4
                            ''プリセット選択情報反映
                            ResString = .Binary2String(Response)

                            PresetSelected_C700(0) = Integer.Parse(ResString)

                            If PresetSelected_C700(0) = 0 Then
                                ' Setting SelectedIndex here also fires the handler wired in Load,
                                ' which recomputes PresetSelected_C700(0) from the chosen item.
                                Combo_PresetSelect_C700(0).SelectedIndex = 0
                            Else
                                For lcnt = 1 To Combo_PresetSelect_C700(0).Items.Count - 1
                                    ' Matching uses the two-digit prefix, not the position: if
                                    ' only slots 2 and 7 are listed, reply "07" selects item 2. If
                                    ' nothing matches, the combo stays unselected, since Clear
                                    ' reset it.
                                    If ResString = Combo_PresetSelect_C700(0).Items.Item(lcnt).ToString.Substring(0, 2) Then
                                        Combo_PresetSelect_C700(0).SelectedIndex = lcnt
                                        Exit For
                                    End If
                                Next
                            End If
                        Case 5
                            ''EEPROMプリセットメモリー情報取得(1, 1-19)
                            Combo_PresetSelectFilm_C700.Items.Clear()
                            Combo_PresetSelectFilm_C700.Items.Add(My.Resources.MyResources.ReString_PresetNoneSelect)
                            For lcnt = 1 To PRESET_COUNT_C700
                                lres = .CommandCtr_String("EPr,1," & lcnt.ToString("D2") & ",0", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                                If lres = 0 Then
                                    If Response.Data(10) = &H31 Then
                                        ResString = .Binary2String(Response)
                                        Combo_PresetSelect_C700(1).Items.Add(lcnt.ToString("D2") & " " & ResString.Substring(7, 16).Replace(ChrW(0), ""))
                                    End If
                                Else
                                    Exit For
                                End If
                            Next
                        Case 6
                            ''プリセット選択情報取得(1)
                            lres = .CommandCtr_String("SPr,1", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                        Case 7
                            ''プリセット選択情報反映
                            ResString = .Binary2String(Response)

                            ' Same matching as for row 0, applied to the second combo of the pair.
                            PresetSelected_C700(1) = Integer.Parse(ResString)

                            If PresetSelected_C700(1) = 0 Then
                                Combo_PresetSelect_C700(1).SelectedIndex = 0
                            Else
                                For lcnt = 1 To Combo_PresetSelect_C700(1).Items.Count - 1
                                    If ResString = Combo_PresetSelect_C700(1).Items.Item(lcnt).ToString.Substring(0, 2) Then
                                        Combo_PresetSelect_C700(1).SelectedIndex = lcnt
                                        Exit For
                                    End If
                                Next
                            End If
                        Case 8
                            ''メモリータイトル情報取得(MTr)
                            lres = .CommandCtr_String("MTr", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                        Case 9
                            ''メモリータイトル情報反映
                            TextBox_MemoryTitle_C700.Text = .Binary2String(Response).Replace(ChrW(0), "")
                    End Select
                    If lres = 0 Then
                        Continue For
                    Else
                        Exit For
                    End If
                Next

            End With
        Else
            ''C7000では非表示とする
            TabControl1.TabPages.Remove(Tab_ToolBox1_C700)
        End If

        ' True when every step succeeded, or on C7000, where no command is sent.
        Init_ToolBox_700 = (lres = 0)

    End Function


    Private Sub Combo_PresetSelect_C700_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The Tag set in Load gives the row: 0 for the Digi combo, 1 for the Film combo.
        Dim lcont As Integer = CInt(CType(sender, ComboBox).Tag)

        If Combo_PresetSelect_C700(lcont).SelectedIndex = 0 Then
            PresetSelected_C700(lcont) = 0
        Else
            ' Item text begins with the two-digit slot, so "05 Name" stores 5; index 0 is the
            ' none-select entry and stores 0.
            PresetSelected_C700(lcont) = Integer.Parse(CStr(Combo_PresetSelect_C700(lcont).SelectedItem).Substring(0, 2))
        End If

    End Sub

    Private Function Set_ToolBox_C700() As Boolean

        Dim lp As Integer
        Dim lres As Long = 0
        Dim tmpname As String = ""

        ' On C7000 nothing is sent and lres stays 0, so the function returns True.
        If Not ModelType = MODEL_CODE.MODEL_C7000 Then

            With USBCtr

                For lp = 0 To 3
                    Select Case lp
                        Case 0
                            ' The selected filter index is sent as a plain number, the reverse of
                            ' the parse done on reading.
                            lres = .CommandCtr_String("DFw," & Combo_DegitalFile.SelectedIndex.ToString("D1"), Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                        Case 1
                            ' D2 formats the stored preset, so 5 becomes "SPw,0,05" and 0 sends
                            ' "00" for no preset.
                            lres = .CommandCtr_String("SPw,0," & PresetSelected_C700(0).ToString("D2"), Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                        Case 2
                            lres = .CommandCtr_String("SPw,1," & PresetSelected_C700(1).ToString("D2"), Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                        Case 3
                            tmpname = TextBox_MemoryTitle_C700.Text
                            ' The title is padded with NULs up to 16 characters; for example,
                            ' "ABC" gets 13 NULs, the same padding Init_ToolBox_700 strips on
                            ' reading.
                            Do Until tmpname.Length = 16
                                tmpname += ChrW(0)
                            Loop
                            lres = .CommandCtr_String("MTw," & tmpname, Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                    End Select
                    ' Writes stop at the first failing command, so later values are not sent and
                    ' the False result reports the failure to the caller.
                    If lres = 0 Then
                        Continue For
                    Else
                        Exit For
                    End If
                Next

            End With

        End If

        Set_ToolBox_C700 = (lres = 0)

    End Function

End Class
