' Reads and writes device settings and preset tables over USB and keeps the form's combo boxes and
' labels in step with them, with one path for MODEL_C7000 and another for every other model. The
' Init_ functions send read commands, parse Response into the Preset_C700 or Preset_C7000 arrays
' and controls, or remove the tabs that do not apply to the connected model. The Set_ functions
' send control values or array contents back with write commands. The Edit button handlers open a
' modal editor prefilled from the current selection, store the result in the array and rebuild
' both the edit list and the preset-selection list. The SelectedIndexChanged handlers redraw the
' detail labels from those arrays, and each function returns True only when the last Error_Code is
' zero.
Option Strict On

Partial Public Class frm_Setting
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Writes the five general settings, and on C700R the radio option, to a non-C7000 device; i is
    ''' a step counter run through the Select Case, so each command is one step, and a nonzero error
    ''' jumps i to 6 to end the loop, leaving that code to make the result False. On C7000 nothing
    ''' is sent and True is returned.
    ''' </summary>
    Private Function Set_CustumSetting2_700() As Boolean

        Dim i As Integer = 0
        Dim Error_Code As Long = 0

        If ModelType <> MODEL_CODE.MODEL_C7000 Then

            Dim SendtoRadio As String

            With USBCtr
                Do
                    Select Case i

                        'Y축
                        Case 0
                            ' The Y-axis index is sent as two digits, so index 5 gives "GSw,05";
                            ' Init_CustomSetting_7000 likewise reads two characters for this
                            ' setting.
                            Error_Code = .CommandCtr_String("GSw," & (Combo_YAxis_C700.SelectedIndex).ToString("D2"), Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)

                            '자동 전원 off
                        Case 1
                            Error_Code = .CommandCtr_String("POw," & (Combo_AutoPowerOff_C700.SelectedIndex).ToString("D1"), Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)

                            'LCD back light 밝기.
                        Case 2
                            Error_Code = .CommandCtr_String("BLw," & (Combo_BacklightBrightness_C700.SelectedIndex).ToString("D1"), Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)

                            '조명 자동 OFF
                        Case 3
                            ' The value sent is the combo index plus 2, so index 0 sends "BDw,2"
                            ' and index 3 sends "BDw,5"; Set_CustumSetting_7000 sends the plain
                            ' index for the same command.
                            Error_Code = .CommandCtr_String("BDw," & (Combo_BacklightOffTime_C700.SelectedIndex + 2).ToString("D1"), Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)

                            '언어선택 
                        Case 4
                            Error_Code = .CommandCtr_String("LGw," & (Combo_Language_C700.SelectedIndex).ToString("D1"), Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)

                            'Radio 옵션 설정
                        Case 5
                            ' Only C700R gets the radio command; on other models step 5 sends
                            ' nothing and Error_Code keeps the result of step 4.
                            If ModelType = MODEL_CODE.MODEL_C700R Then
                                ' Default for any index outside 0 to 3, including -1 when nothing
                                ' is selected.
                                SendtoRadio = "0,0"
                                ' Each choice maps to a pair of 0/1 flags: index 0 sends
                                ' "RPw,1,0", index 1 "RPw,0,1", index 2 both on and index 3 both
                                ' off.
                                Select Case Combo_RadioTrigger.SelectedIndex
                                    Case 0
                                        SendtoRadio = "1,0"
                                    Case 1
                                        SendtoRadio = "0,1"
                                    Case 2
                                        SendtoRadio = "1,1"
                                    Case 3
                                        SendtoRadio = "0,0"
                                End Select

                                Error_Code = .CommandCtr_String("RPw," & SendtoRadio, Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                            End If

                    End Select

                    If Error_Code = 0 Then
                        i += 1
                    Else
                        ' Setting i past the last step ends the loop without sending the remaining
                        ' commands.
                        i = 6
                    End If
                Loop Until i >= 6
            End With
        End If

        Return Error_Code = 0

    End Function


    ''' <summary>
    ''' Reads the same settings from a C7000 into its combo boxes in paired steps: an even step
    ''' sends the read command, and the following odd step converts Response to text and parses its
    ''' leading digit or digits into SelectedIndex. On other models it removes the C7000 custom tab
    ''' and returns True.
    ''' </summary>
    Private Function Init_CustomSetting_7000() As Boolean

        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim Error_Code As Long = 0

        If ModelType = MODEL_CODE.MODEL_C7000 Then
            With USBCtr
                Do
                    Select Case i

                        'Y축
                        Case 0
                            ' Response, filled by this read, is parsed in the next step, so the
                            ' two steps must stay adjacent with no other command between them.
                            Error_Code = .CommandCtr_String("GSr", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                        Case 1
                            ResString = .Binary2String(Response)
                            ' The first two characters are the index, matching the "D2" format
                            ' written by the Set_ functions; Integer.Parse throws if they are not
                            ' digits.
                            Combo_YAxis_C7000.SelectedIndex = Integer.Parse(ResString.Substring(0, 2))

                            '자동 전원 off
                        Case 2
                            Error_Code = .CommandCtr_String("POr", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                        Case 3
                            ResString = .Binary2String(Response)
                            Combo_AutoPowerOff_C7000.SelectedIndex = Integer.Parse(ResString.Substring(0, 1))

                            'LCD back light 밝기.
                        Case 4
                            Error_Code = .CommandCtr_String("BLr", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                        Case 5
                            ResString = .Binary2String(Response)
                            Combo_BacklightBrightness_C7000.SelectedIndex = Integer.Parse(ResString.Substring(0, 1))

                            '조명 자동 OFF
                        Case 6
                            Error_Code = .CommandCtr_String("BDr", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                        Case 7
                            ResString = .Binary2String(Response)
                            Combo_BacklightOffTime_C7000.SelectedIndex = Integer.Parse(ResString.Substring(0, 1))

                            '언어선택
                        Case 8
                            Error_Code = .CommandCtr_String("LGr", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                        Case 9
                            ResString = .Binary2String(Response)
                            Combo_Language_C7000.SelectedIndex = Integer.Parse(ResString.Substring(0, 1))

                            '광량단위
                        Case 10
                            'Formular 값 입력
                            ftcdMonitor = FT_CD_CTR.FT_CD_DISABLE
                            ' Setting i to 12 makes the increment below produce 13, which meets
                            ' the loop's exit test right after this step.
                            i = 12

                        Case 11
                            Error_Code = .CommandCtr_String("IUr", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)

                        Case 12
                            ResString = .Binary2String(Response)
                            Combo_LightUnit_C7000.SelectedIndex = Integer.Parse(ResString.Substring(0, 1))

                    End Select

                    If Error_Code = 0 Then
                        i += 1
                    Else
                        ' An error ends the loop early and Error_Code stays nonzero, so the
                        ' function returns False.
                        i = 13
                    End If
                Loop Until i >= 13

            End With
            ' Runs after the loop whether or not every read succeeded.
            change_decimal_onComboBox(Combo_YAxis_C7000)
        Else

            ' For other models the C7000 tab is removed; no command is sent and True is returned.
            TabControl1.TabPages.Remove(Tab_Custom_C7000)

        End If

        Return Error_Code = 0

    End Function


    ''' <summary>
    ''' The C7000 counterpart of Set_CustumSetting2_700: steps 0 to 4 write the five combo indexes,
    ''' step 5 sends nothing, and the first error ends the loop. Other models send nothing and get
    ''' True.
    ''' </summary>
    Private Function Set_CustumSetting_7000() As Boolean

        Dim i As Integer = 0
        Dim Error_Code As Long = 0

        If ModelType = MODEL_CODE.MODEL_C7000 Then

            With USBCtr
                Do
                    Select Case i

                        'Y축
                        Case 0
                            Error_Code = .CommandCtr_String("GSw," & (Combo_YAxis_C7000.SelectedIndex).ToString("D2"), Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)

                            '자동 전원 off
                        Case 1
                            Error_Code = .CommandCtr_String("POw," & (Combo_AutoPowerOff_C7000.SelectedIndex).ToString("D1"), Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)

                            'LCD back light 밝기.
                        Case 2
                            Error_Code = .CommandCtr_String("BLw," & (Combo_BacklightBrightness_C7000.SelectedIndex).ToString("D1"), Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)

                            '조명 자동 OFF
                        Case 3
                            ' Unlike the non-C7000 writer, the backlight-off index is sent without
                            ' an offset.
                            Error_Code = .CommandCtr_String("BDw," & (Combo_BacklightOffTime_C7000.SelectedIndex).ToString("D1"), Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)

                            '언어선택 
                        Case 4
                            Error_Code = .CommandCtr_String("LGw," & (Combo_Language_C7000.SelectedIndex).ToString("D1"), Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)

                        Case 5

                    End Select

                    If Error_Code = 0 Then
                        i += 1
                    Else
                        i = 6
                    End If
                Loop Until i >= 6
            End With
        End If

        Return Error_Code = 0

    End Function

    ''' <summary>
    ''' For each of the two preset groups (j = 0 and 1, the same numbers the edit handlers take from
    ''' a control's Tag), it reads PRESET_COUNT_C700 presets with "EPr,j,NN,0". Each preset is
    ''' stored in Preset_C700(j, NN-1) and added to the edit combo as "NN Title". The combo is then
    ''' set to PresetNumber so the detail labels refresh.
    ''' </summary>
    Private Function Init_PresetEdit_700(ByVal PresetNumber As Integer) As Boolean

        Dim i As Integer = 0
        Dim j As Integer
        Dim Error_Code As Long = 0


        If ModelType <> MODEL_CODE.MODEL_C7000 Then

            With USBCtr
                For j = 0 To 1
                    Combo_PresetEditSelect_C700(j).Items.Clear()
                    For i = 1 To PRESET_COUNT_C700
                        Error_Code = .CommandCtr_String("EPr," & (j).ToString("D1") & "," & (i).ToString("D2") & ",0", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                        ' A failed read leaves the inner loop for this group only; the selection
                        ' below and the next group still run.
                        If Error_Code <> 0 Then
                            Exit For
                        End If

                        ResString = .Binary2String(Response)

                        With Preset_C700(j, i - 1)
                            ' The response is positional: character 5 is the selection flag,
                            ' characters 7 to 22 hold the 16-character title padded with Chr(0),
                            ' which is stripped here, and characters 24 to 27 hold the target CCT
                            ' in tens.
                            .Title = ResString.Substring(7, 16).Replace(Chr(0), "")
                            .SelectList = Integer.Parse(ResString.Substring(5, 1))
                            ' The CCT is stored in units of 10, so "0550" becomes 5500;
                            ' Set_PresetEdit_700 divides by 10 again when writing.
                            .TargetCCT = Integer.Parse(ResString.Substring(24, 4)) * 10
                            ' LB and CC are read through Change_Binary2Single at offsets 34 and 39
                            ' of the same response.
                            .LB_Value = Change_Binary2Single(34)
                            .CC_Value = Change_Binary2Single(39)

                            '프리셋 선택화면 Combobox 설정.
                            Combo_PresetEditSelect_C700(j).Items.Add(i.ToString("D2") & " " & Preset_C700(j, i - 1).Title)
                        End With
                    Next

                    ' Setting SelectedIndex raises SelectedIndexChanged, which fills the detail
                    ' labels from Preset_C700; PresetNumber must be a valid index into the list
                    ' just built, or the assignment throws.
                    Combo_PresetEditSelect_C700(j).SelectedIndex = PresetNumber
                Next

                ' Group 0 uses the target-Tcp text and group 1 the target-PCT text, the same
                ' choice Button_Edit_C700_Click makes for its dialog label.
                Label33.Text = My.Resources.MyResources.ReString_TargetTcp
                Label59.Text = My.Resources.MyResources.ReString_TargetPCT

            End With
        Else

            TabControl1.TabPages.Remove(Tab_PresetDigital_C700)
            TabControl1.TabPages.Remove(Tab_PresetFilm_C700)

        End If

        Return Error_Code = 0

    End Function

    ''' <summary>
    ''' Opens the C700 preset editor for the group given by the button's Tag (0 or 1), prefilled
    ''' from the detail labels. On OK it stores the result in Preset_C700 and rebuilds both lists
    ''' for that group. The dialog is disposed in either case.
    ''' </summary>
    Private Sub Button_Edit_C700_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim FormEdit As frm_PresetEdit_C700 = New frm_PresetEdit_C700
        Dim i As Integer = 0
        Dim MenuNumber As Integer

        MenuNumber = CInt(CType(sender, System.Windows.Forms.Button).Tag)

        With FormEdit
            If MenuNumber = 0 Then
                .Label3.Text = My.Resources.MyResources.ReString_TargetTcp
            Else
                .Label3.Text = My.Resources.MyResources.ReString_TargetPCT
            End If
            .Label_PresetNumber.Text = (Combo_PresetEditSelect_C700(MenuNumber).SelectedIndex + 1).ToString("D2")
            ' Drops the "NN " prefix that list items carry, leaving the title.
            .TextBox_Title.Text = CStr(Combo_PresetEditSelect_C700(MenuNumber).SelectedItem).Substring(3)
            ' Dialog index 0 means enabled and 1 means disabled, the reverse of the SelectList
            ' flag.
            .ComboBox_PresetActive.SelectedIndex = CInt(IIf(Label_PresetList_C700(MenuNumber).Text = My.Resources.MyResources.ReString_Disable, 1, 0))
            .Numeric_Tcp.Value = Integer.Parse(Label_PresetTcp_C700(MenuNumber).Text)
            .Numeric_CCFilter.Value = Decimal.Parse(Label_Preset_CC(MenuNumber).Text)
            .Numeric_LBFilter.Value = Decimal.Parse(Label_Preset_LB(MenuNumber).Text)
            ' The label shows CC unsigned, with "M" for a positive value and "G" for a negative
            ' one; both "G" and the empty zero case map to index 1. For example, -2.5 shows as
            ' "2.5 G" and prefills 2.5 with index 1.
            If Label_CC_Unit(MenuNumber).Text = "M" Then
                .ComboBox_CC_Unit.SelectedIndex = 0
            Else
                .ComboBox_CC_Unit.SelectedIndex = 1
            End If

            ' PresetSelected_C700 holds the 1-based number of the preset in use, or 0 for none;
            ' for that preset the active setting is locked in the dialog.
            If PresetSelected_C700(MenuNumber) = Integer.Parse(.Label_PresetNumber.Text) Then
                .ComboBox_PresetActive.Enabled = False
                .Label2.Enabled = False
            End If

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                '변경사항 적용.
                With Preset_C700(MenuNumber, Combo_PresetEditSelect_C700(MenuNumber).SelectedIndex)
                    .Title = FormEdit.TextBox_Title.Text
                    ' Maps the dialog back to the flag: index 0 gives SelectList 1.
                    .SelectList = CInt(IIf(FormEdit.ComboBox_PresetActive.SelectedIndex = 0, 1, 0))
                    .TargetCCT = CInt(FormEdit.Numeric_Tcp.Value)
                    .LB_Value = CSng(FormEdit.Numeric_LBFilter.Value)
                    .CC_Value = CSng(FormEdit.Numeric_CCFilter.Value)
                    ' Restores the sign from the unit, so 2.5 with index 1 is stored as -2.5 and
                    ' shows again as "2.5 G".
                    If FormEdit.ComboBox_CC_Unit.SelectedIndex = 1 Then
                        .CC_Value = -.CC_Value
                    End If
                End With

                ' Both lists are rebuilt from Preset_C700 so new titles and active flags appear.
                ' The selection list always starts with the "none" entry, followed only by presets
                ' whose SelectList is 1.
                Combo_PresetEditSelect_C700(MenuNumber).Items.Clear()
                Combo_PresetSelect_C700(MenuNumber).Items.Clear()

                Combo_PresetSelect_C700(MenuNumber).Items.Add(My.Resources.MyResources.ReString_PresetNoneSelect)

                For i = 1 To PRESET_COUNT_C700

                    Combo_PresetEditSelect_C700(MenuNumber).Items.Add(i.ToString("D2") & " " & Preset_C700(MenuNumber, i - 1).Title)

                    If Preset_C700(MenuNumber, i - 1).SelectList = 1 Then
                        Combo_PresetSelect_C700(MenuNumber).Items.Add(i.ToString("D2") & " " & Preset_C700(MenuNumber, i - 1).Title)
                    End If
                Next

                '프리셋 선택화면 Combobox 설정.
                If PresetSelected_C700(MenuNumber) = 0 Then
                    ' Index 0 is the "none" entry, used when no preset is selected.
                    Combo_PresetSelect_C700(MenuNumber).SelectedIndex = 0
                Else
                    ' Starts at 1 to skip the "none" entry and compares the two-digit prefix of
                    ' each item with the selected preset number, because item positions differ
                    ' from preset numbers once inactive presets are left out.
                    For i = 1 To Combo_PresetSelect_C700(MenuNumber).Items.Count
                        If PresetSelected_C700(MenuNumber) = Integer.Parse(Combo_PresetSelect_C700(MenuNumber).Items(i).ToString.Substring(0, 2)) Then
                            Combo_PresetSelect_C700(MenuNumber).SelectedIndex = i
                            Exit For
                        End If
                    Next
                End If

                ' Reselects the edited preset by its 1-based number, so the detail labels are
                ' redrawn from the updated array entry.
                Combo_PresetEditSelect_C700(MenuNumber).SelectedIndex = Integer.Parse(.Label_PresetNumber.Text) - 1

            End If

            .Dispose()
        End With

    End Sub

    ''' <summary>
    ''' Shared by both C700 edit combos, with the Tag giving the group. It copies the chosen
    ''' preset's fields into the labels that Button_Edit_C700_Click later reads back.
    ''' </summary>
    Private Sub Combo_PresetEditSelect_C700_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim MenuNumber As Integer
        Dim Error_Code As Long = 0

        MenuNumber = CInt(CType(sender, System.Windows.Forms.ComboBox).Tag)

        Group_PresetInforC700(MenuNumber).Text = CStr(Combo_PresetEditSelect_C700(MenuNumber).SelectedItem)

        With Preset_C700(MenuNumber, Combo_PresetEditSelect_C700(MenuNumber).SelectedIndex)

            Label_PresetList_C700(MenuNumber).Text = CStr(IIf(.SelectList = 0, My.Resources.MyResources.ReString_Disable, My.Resources.MyResources.ReString_Enable))
            Label_PresetTcp_C700(MenuNumber).Text = .TargetCCT.ToString
            Label_Preset_LB(MenuNumber).Text = .LB_Value.ToString("F0")
            ' CC is shown unsigned with one decimal; its sign becomes the unit letter below, and 0
            ' gets no unit.
            Label_Preset_CC(MenuNumber).Text = (Math.Abs(.CC_Value)).ToString("F1")
            If .CC_Value = 0.0 Then
                Label_CC_Unit(MenuNumber).Text = ""
            ElseIf .CC_Value < 0.0 Then
                Label_CC_Unit(MenuNumber).Text = "G"
            Else
                Label_CC_Unit(MenuNumber).Text = "M"
            End If

        End With

    End Sub

    ''' <summary>
    ''' Writes every preset of both groups back to a non-C7000 device. Each frame is
    ''' "EPw,type,NN,0,flag,title,CCT/10," followed by LB and CC as binary singles split by
    ''' CommSet_Separator. The frame is assembled in Command and sent with CommandCtr_Binary.
    ''' </summary>
    Private Function Set_PresetEdit_700() As Boolean

        Dim dNum As Integer
        Dim Error_Code As Long = 0
        Dim Title As String
        Dim TempCommand As String

        If ModelType <> MODEL_CODE.MODEL_C7000 Then

            For type As Integer = 0 To 1
                For dNum = 1 To PRESET_COUNT_C700

                    With Preset_C700(type, dNum - 1)
                        '보낼 타이틀 설정
                        Command.Length = 0
                        Title = .Title
                        ' Pads with Chr(0) to the fixed 16-character field that
                        ' Init_PresetEdit_700 reads from characters 7 to 22.
                        While (Title.Length <> 16)
                            Title = Title & Chr(0)
                        End While

                        '보낼 
                        Command.Length = 0
                        ' CCT is sent in tens with four digits, so 5500 becomes "0550"; CInt
                        ' rounds, so 5504 goes out as 550 and reads back as 5500.
                        TempCommand = "EPw," & type.ToString("D1") & "," & dNum.ToString("D2") & ",0," & .SelectList.ToString("D1") & "," & Title & "," & CInt(.TargetCCT / 10.0).ToString("D4") & ","
                        ' Command was emptied above, so these CommSet_ calls build this frame from
                        ' scratch.
                        CommSet_String(TempCommand)
                        CommSet_Single2Binary(.LB_Value)
                        CommSet_Separator()
                        CommSet_Single2Binary(.CC_Value)

                        Error_Code = USBCtr.CommandCtr_Binary(Command, Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                        If Error_Code = 0 Then
                            'OK
                        Else
                            ' An error leaves the inner loop only; the other group is still
                            ' written, and the return value reflects the last command sent.
                            Exit For
                        End If

                    End With
                Next
            Next
        End If

        Return Error_Code = 0

    End Function

    ''' <summary>
    ''' For each type (0 and 1), reads PRESET_COUNT_C7000 presets into Preset_C7000(type, NN-1).
    ''' Type 0 backs the _2D edit combo and type 1 the _10D combo. After the reads, both combos are
    ''' rebuilt and set to PresetNumber, and their info labels are filled; other models lose both
    ''' C7000 preset tabs.
    ''' </summary>
    Private Function Init_PresetEdit_7000(ByVal PresetNumber As Integer) As Boolean

        Dim dNum As Integer
        Dim j As Integer
        Dim type As Integer = 0
        Dim Error_Code As Long = 0

        If ModelType = MODEL_CODE.MODEL_C7000 Then

            With USBCtr

                For type = 0 To 1
                    For dNum = 1 To PRESET_COUNT_C7000

                        Error_Code = .CommandCtr_String("EPr," & (type).ToString("D1") & "," & dNum.ToString("D2") & ",0", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                        If Error_Code <> 0 Then
                            Exit For
                        End If

                        ResString = .Binary2String(Response)

                        With Preset_C7000(type, dNum - 1)

                            ' The loop index doubles as the preset's DEG_TYPE.
                            .DegType = CType(type, DEG_TYPE)
                            .Title = ResString.Substring(7, 16).Replace(Chr(0), "")
                            .SelectList = Integer.Parse(ResString.Substring(5, 1))
                            ' Measured values sit at fixed positions spaced 5 apart for singles
                            ' and 9 after the double: Tcp at 29, Delta_uv at 34, Y at 39, PeakWL
                            ' at 48, Ra at 53 and Ri from 58.
                            .Tcp.Tcp = Change_Binary2Single(29)
                            .Tcp.Delta_uv = Change_Binary2Single(34)
                            .TristimulusValue.Y_Value = Change_Binary2Double(39)
                            .PeakWL = Change_Binary2Single(48)
                            .CRI.Ra = Change_Binary2Single(53)
                            For j = 0 To CRI_COUNT - 1
                                ' Ri(j) is read at 58 + 5j, so Ri(0) is at 58 and Ri(1) at 63;
                                ' CRI_COUNT sets how far this runs.
                                .CRI.Ri(j) = Change_Binary2Single(58 + (j * 5))
                            Next
                            ' PPFD is read only when the response extends past 132. PPFD_Enable is
                            ' form state overwritten for each preset, so after the loop it holds
                            ' the last response's result.
                            PPFD_Enable = Response.Length > 132
                            If PPFD_Enable = True Then
                                .PPFD = Change_Binary2Single(133)
                            End If

                            Combo_PresetEditSelect_C7000_2D.Items.Add(dNum.ToString("D2") & " " & Preset_C7000(type, dNum - 1).Title)
                        End With
                    Next
                Next

                ' The lists are cleared and rebuilt from Preset_C7000 after all reads, so each
                ' holds exactly PRESET_COUNT_C7000 "NN Title" items.
                Combo_PresetEditSelect_C7000_2D.Items.Clear()
                Combo_PresetEditSelect_C7000_10D.Items.Clear()
                For dNum = 1 To PRESET_COUNT_C7000
                    '프리셋 선택화면 Combobox 설정.
                    Combo_PresetEditSelect_C7000_2D.Items.Add(dNum.ToString("D2") & " " & Preset_C7000(0, dNum - 1).Title)
                    Combo_PresetEditSelect_C7000_10D.Items.Add(dNum.ToString("D2") & " " & Preset_C7000(1, dNum - 1).Title)
                Next

                Combo_PresetEditSelect_C7000_2D.SelectedIndex = PresetNumber
                Combo_PresetEditSelect_C7000_10D.SelectedIndex = PresetNumber

                ' PresetNumber must be a valid 0-based index for both lists and for the array's
                ' second dimension.
                Label_PresetInfor(0).Text = Monitor_PresetValue(Preset_C7000(0, PresetNumber), True)
                Label_PresetInfor(1).Text = Monitor_PresetValue(Preset_C7000(1, PresetNumber), True)

            End With
        Else
            TabControl1.TabPages.Remove(Tab_Preset2deg_C7000)
            TabControl1.TabPages.Remove(Tab_Preset10deg_C7000)
        End If

        Return Error_Code = 0

    End Function

    ''' <summary>
    ''' Opens the C7000 preset editor with a whole preset: the button Tag picks the group and the
    ''' DEG_TYPE, and the dialog gets PresetValue and the 1-based number. On OK the edited value
    ''' replaces the array entry, the title is taken from the dialog's text box, and both lists are
    ''' rebuilt as in the C700 handler.
    ''' </summary>
    Private Sub Button_Edit_C7000_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim FormEdit As frm_PresetEdit_C7000 = New frm_PresetEdit_C7000
        Dim MenuNumber As Integer

        MenuNumber = CInt(CType(sender, System.Windows.Forms.Button).Tag)

        With FormEdit
            .PresetValue.CRI.Ri = New Single(CRI_COUNT - 1) {}
            .Label_PresetNumber.Text = (Combo_PresetEditSelect_C7000(MenuNumber).SelectedIndex + 1).ToString("D2")
            .PresetValue = Preset_C7000(MenuNumber, Combo_PresetEditSelect_C7000(MenuNumber).SelectedIndex)
            .DegType = CType(MenuNumber, DEG_TYPE)

            ' The preset currently in use keeps its active setting locked, as in the C700 editor.
            If PresetSelected_C7000(MenuNumber) = Integer.Parse(.Label_PresetNumber.Text) Then
                .ComboBox_PresetActive.Enabled = False
                .Label2.Enabled = False
            End If

            If .ShowDialog = Windows.Forms.DialogResult.OK Then

                Preset_C7000(MenuNumber, Combo_PresetEditSelect_C7000(MenuNumber).SelectedIndex) = .PresetValue
                Label_PresetInfor(MenuNumber).Text = Monitor_PresetValue(.PresetValue, True)
                ' The title is set after the whole value is stored, so the text box overrides any
                ' title inside PresetValue.
                Preset_C7000(MenuNumber, Combo_PresetEditSelect_C7000(MenuNumber).SelectedIndex).Title = FormEdit.TextBox_Title.Text

                Combo_PresetEditSelect_C7000(MenuNumber).Items.Clear()
                Combo_PresetSelect_C7000(MenuNumber).Items.Clear()

                Combo_PresetSelect_C7000(MenuNumber).Items.Add(My.Resources.MyResources.ReString_PresetNoneSelect)

                Dim i As Integer
                For i = 1 To PRESET_COUNT_C7000

                    Combo_PresetEditSelect_C7000(MenuNumber).Items.Add(i.ToString("D2") & " " & Preset_C7000(MenuNumber, i - 1).Title)

                    '프리셋 선택화면에서 표시할지 유무.
                    If Preset_C7000(MenuNumber, i - 1).SelectList = 1 Then

                        '표시할 경우 프리셋 선택화면 Combobox 설정.
                        Combo_PresetSelect_C7000(MenuNumber).Items.Add(i.ToString("D2") & " " & Preset_C7000(MenuNumber, i - 1).Title)

                    End If
                Next


                If PresetSelected_C7000(MenuNumber) = 0 Then
                    Combo_PresetSelect_C7000(MenuNumber).SelectedIndex = 0
                Else
                    Dim j As Integer
                    ' Skips the "none" entry at index 0 and matches presets by the two-digit item
                    ' prefix.
                    For j = 1 To Combo_PresetSelect_C7000(MenuNumber).Items.Count
                        If PresetSelected_C7000(MenuNumber) = Integer.Parse(Combo_PresetSelect_C7000(MenuNumber).Items(j).ToString.Substring(0, 2)) Then
                            Combo_PresetSelect_C7000(MenuNumber).SelectedIndex = j
                            Exit For
                        End If
                    Next
                End If

                ' Reselecting raises SelectedIndexChanged, which redraws the info label from the
                ' updated entry.
                Combo_PresetEditSelect_C7000(MenuNumber).SelectedIndex = Integer.Parse(.Label_PresetNumber.Text) - 1

            End If

            .Dispose()

        End With

    End Sub

    ''' <summary>
    ''' Refreshes a group's info display: CalculBack_PresetValue receives the group's DEG_TYPE and
    ''' the selected preset, and then Monitor_PresetValue turns that preset into the label text.
    ''' </summary>
    Private Sub Combo_PresetEditSelect_C7000_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim MenuNumber As Integer
        Dim Error_Code As Long = 0

        MenuNumber = CInt(CType(sender, System.Windows.Forms.ComboBox).Tag)

        Group_PresetInforC7000(MenuNumber).Text = CStr(Combo_PresetEditSelect_C7000(MenuNumber).SelectedItem)

        CalculBack_PresetValue(CType(MenuNumber, DEG_TYPE), Preset_C7000(MenuNumber, Combo_PresetEditSelect_C7000(MenuNumber).SelectedIndex))
        Label_PresetInfor(MenuNumber).Text = Monitor_PresetValue(Preset_C7000(MenuNumber, Combo_PresetEditSelect_C7000(MenuNumber).SelectedIndex), True)

    End Sub

End Class
