''' <summary>
''' Lets the user choose which items to update (firmware, a manual and a utility) by comparing each
''' item's installed and new version strings. On load, each item's entry in the shared UpdateInfor
''' table goes through UpdateCheck, which sets its Update flag. That flag decides whether the item's
''' checkbox is enabled and pre-checked. The checkbox handler then copies the box states into each
''' entry's UpdateReq and enables Next only while something is selected. The manual row is backed by
''' the C7000 or C700 manual entry depending on ModelType, and the C7000Tool row is taken out of the
''' layout on load.
''' </summary>
Public Class frm_Update3

    '******************************************************************************************
    'フォームロード
    '******************************************************************************************
    Private Sub frm_Update3_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        'C700

        'ファームウェア
        With UpdateInfor(UPDATE_ITEM.ITEM_FIRMWARE)
            ' UpdateCheck must run before .Update is read below, because it recomputes the flag
            ' from the two version strings.
            Call UpdateCheck(UPDATE_ITEM.ITEM_FIRMWARE)
            Me.Label_FWNowVer.Text = .BeforeVersion
            ' The first two characters are hidden; an empty or shorter AfterVersion shows "**" only.
            Me.Label_FWNeoVer.Text = "**" & Mid(.AfterVersion, 3)
            Me.Check_FW.Enabled = IIf(.Update = UPDATE_INF.UPDATE_FALSE, False, True)
            ' Setting Checked to True raises CheckedChanged, which writes UpdateReq and refreshes
            ' Next; a box left unchecked raises no event here.
            Me.Check_FW.Checked = IIf(.Update = UPDATE_INF.UPDATE_FALSE, False, True)
        End With

        ' Chooses which manual entry backs the shared Check_Manual row; the checkbox handler makes
        ' the same choice, so UpdateReq is written to the same entry.
        If ModelType <> MODEL_CODE.MODEL_C7000 Then
            'マニュアル
            With UpdateInfor(UPDATE_ITEM.ITEM_C700MANUAL)
                Me.Check_Manual.Text = My.Resources.MyResources.ReString_C700Manual
                Call UpdateCheck(UPDATE_ITEM.ITEM_C700MANUAL)
                Me.Label_ManualNowVer.Text = .BeforeVersion
                Me.Label_ManualNeoVer.Text = .AfterVersion
                Me.Check_Manual.Enabled = IIf(.Update = UPDATE_INF.UPDATE_FALSE, False, True)
                Me.Check_Manual.Checked = IIf(.Update = UPDATE_INF.UPDATE_FALSE, False, True)
            End With
        Else
            'マニュアル
            With UpdateInfor(UPDATE_ITEM.ITEM_C7000MANUAL)
                Me.Check_Manual.Text = My.Resources.MyResources.ReString_CL70FManual
                Call UpdateCheck(UPDATE_ITEM.ITEM_C7000MANUAL)
                Me.Label_ManualNowVer.Text = .BeforeVersion
                Me.Label_ManualNeoVer.Text = .AfterVersion
                Me.Check_Manual.Enabled = IIf(.Update = UPDATE_INF.UPDATE_FALSE, False, True)
                Me.Check_Manual.Checked = IIf(.Update = UPDATE_INF.UPDATE_FALSE, False, True)
            End With
        End If

        'ユーティリティ
        With UpdateInfor(UPDATE_ITEM.ITEM_UTILITY)
            Me.Check_Utility.Text = My.Resources.MyResources.ReString_CL70FTitle
            Call UpdateCheck(UPDATE_ITEM.ITEM_UTILITY)
            Me.Label_UtilityNowVer.Text = .BeforeVersion
            Me.Label_UtilityNeoVer.Text = .AfterVersion
            Me.Check_Utility.Enabled = IIf(.Update = UPDATE_INF.UPDATE_FALSE, False, True)
            Me.Check_Utility.Checked = IIf(.Update = UPDATE_INF.UPDATE_FALSE, False, True)
        End With

        'C7000Tool
        'C7000Tool項目の分、下にあるボタン群を上げる
        Dim h As Int32
        With Me.TableLayoutPanel1
            ' The row height is taken as an even share of the panel height, and assigning the
            ' Double quotient to Int32 rounds it; for example, 120 / 4 gives 30.
            h = .Height / .RowCount
            Me.Check_C7000Tool.Enabled = False
            .Controls.Remove(Me.Check_C7000Tool)
            .Controls.Remove(Me.Label_C7000ToolNowVer)
            .Controls.Remove(Me.Label_C7000ToolNeoVer)
            ' The panel, the form and the three buttons all shrink or move by the same h, so the
            ' buttons close the gap left by the removed row.
            .Height = .Height - h
            .RowCount = .RowCount - 1
            Me.Height = Me.Height - h
            Me.Button_TurnBack.Top = Me.Button_TurnBack.Top - h
            Me.Button_Next.Top = Me.Button_Next.Top - h
            Me.Button_Cancel.Top = Me.Button_Cancel.Top - h
        End With

        ' Check_C7000Tool was disabled above, so only the other three rows can select the first
        ' message.
        If Me.Check_FW.Enabled = True Or Me.Check_Manual.Enabled = True Or Me.Check_Utility.Enabled = True Or Me.Check_C7000Tool.Enabled = True Then

            Me.Label_Message.Text = My.Resources.MyResources.ReString_UpdateMsg1

        Else

            Me.Label_Message.Text = My.Resources.MyResources.ReString_UpdateMsg2
            ' With nothing to update, Cancel becomes the closing button and going back is blocked.
            Me.Button_Cancel.Text = "OK"
            Me.Button_TurnBack.Enabled = False
        End If

    End Sub

    '******************************************************************************************
    'チェックボックス項目の内容が変更された場合
    '******************************************************************************************
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check_C7000Tool.CheckedChanged, Check_FW.CheckedChanged, Check_Manual.CheckedChanged, Check_Utility.CheckedChanged

        ' Each call rewrites every entry from the current box states, so it does not matter which
        ' box raised the event.
        UpdateInfor(UPDATE_ITEM.ITEM_FIRMWARE).UpdateReq = IIf(Me.Check_FW.Checked = True, UPDATE_INF.UPDATE_TRUE, UPDATE_INF.UPDATE_FALSE)

        If ModelType <> MODEL_CODE.MODEL_C7000 Then
            UpdateInfor(UPDATE_ITEM.ITEM_C700MANUAL).UpdateReq = IIf(Me.Check_Manual.Checked = True, UPDATE_INF.UPDATE_TRUE, UPDATE_INF.UPDATE_FALSE)
        Else
            UpdateInfor(UPDATE_ITEM.ITEM_C7000MANUAL).UpdateReq = IIf(Me.Check_Manual.Checked = True, UPDATE_INF.UPDATE_TRUE, UPDATE_INF.UPDATE_FALSE)
        End If

        UpdateInfor(UPDATE_ITEM.ITEM_UTILITY).UpdateReq = IIf(Me.Check_Utility.Checked = True, UPDATE_INF.UPDATE_TRUE, UPDATE_INF.UPDATE_FALSE)

        ' Next stays enabled only while at least one box is checked.
        If Me.Check_FW.Checked = True Or Me.Check_Manual.Checked = True Or Me.Check_Utility.Checked = True Or Me.Check_C7000Tool.Checked = True Then
            Me.Button_Next.Enabled = True
        Else
            Me.Button_Next.Enabled = False
        End If

    End Sub

    '******************************************************************************************
    'C700アップデートアイテムの更新必要チェック
    '******************************************************************************************
    Private Sub UpdateCheck(ByVal UpdateModule As UPDATE_ITEM)

        Dim BeforeDecision As String
        Dim AfterDecision As String
        Dim pos1 As Int32

        ' Results are written into the shared UpdateInfor entry, which the caller reads right
        ' after this returns.
        With UpdateInfor(UpdateModule)

            '更新なし
            .Update = UPDATE_INF.UPDATE_FALSE

            Try

                ' If either version is empty, no comparison happens and the item stays marked as
                ' not needing an update.
                If .BeforeVersion <> "" And .AfterVersion <> "" Then

                    '事前チェック

                    BeforeDecision = .BeforeVersion '文字列から「.」を削除（1-00 -> 100）（1-0 -> 10）（1-11 -> 111）
                    BeforeDecision = BeforeDecision.Replace(".", "")
                    pos1 = BeforeDecision.IndexOf("-")

                    ' Everything before the first dash is dropped and the dash is kept; a dash at
                    ' index 0, or no dash, leaves the string whole. Example: "1-2.05" becomes
                    ' "1-205", then "-205", then "205".
                    If pos1 > 0 Then
                        BeforeDecision = BeforeDecision.Remove(0, pos1)
                    End If

                    BeforeDecision = BeforeDecision.Replace("-", "")
                    BeforeDecision = BeforeDecision.Replace(",", "")

                    AfterDecision = .AfterVersion '文字列から「.」を削除（1-00 -> 100）（1-0 -> 10）（1-11 -> 111）
                    AfterDecision = AfterDecision.Replace(".", "")
                    pos1 = AfterDecision.IndexOf("-")

                    If pos1 > 0 Then
                        AfterDecision = AfterDecision.Remove(0, pos1)
                    End If

                    AfterDecision = AfterDecision.Replace("-", "")
                    AfterDecision = AfterDecision.Replace(",", "")

                    ' The shorter digit string is padded with zeros on the right, so 2.0 against
                    ' 1.10 compares 200 with 110.
                    BeforeDecision = BeforeDecision.PadRight(AfterDecision.Length, "0"c)
                    AfterDecision = AfterDecision.PadRight(BeforeDecision.Length, "0"c)

                    ' Only a strictly larger new number marks the item; equal values leave it
                    ' unmarked.
                    If Integer.Parse(BeforeDecision) < Integer.Parse(AfterDecision) Then .Update = UPDATE_INF.UPDATE_TRUE

                End If

            Catch ex As Exception

                ' Any parse failure, such as letters left among the digits or a value beyond Int32
                ' range, marks the item as needing an update.
                .Update = UPDATE_INF.UPDATE_TRUE

            End Try

        End With

    End Sub

End Class
