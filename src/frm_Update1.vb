' Fills the update screen when it loads: asks the device for its firmware version over USB, shows
' each item's stored version from the shared UpdateInfor table and clears that item's update
' flags. The manual row shows the C7000 or the C700 manual entry depending on ModelType, and a row
' with an empty version is greyed out. The C7000 tool row is then removed and the form shrinks by
' one row. The proxy button opens a modal dialog prefilled from AppSettingInfor.ProxyCtr.
Option Explicit On
Option Compare Binary
Public Class frm_Update1

    Private Sub frm_Update1_Load(sender As Object, e As EventArgs) _
    Handles MyBase.Load
        Dim CtrRow As Integer

        'Update_FW_Information
        With UpdateInfor(UPDATE_ITEM.ITEM_FIRMWARE)
            ' Only a zero return counts as success; otherwise BeforeVersion keeps its earlier
            ' value.
            If USBCtr.CommandCtr_String( _
            "FV", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, _
            Class_USBCtr.CMD_TYPE.CMD_NORMAL) = 0 Then
                ' Null characters are stripped first so the offsets count only text; the result
                ' needs at least 18 characters, since Substring(16, 2) reads indexes 16 and 17.
                ResString = _
                USBCtr.Binary2String(Response).Replace(ControlChars.NullChar, "")
                ' Joins the two-character fields at offsets 0, 8 and 16 with dashes.
                .BeforeVersion = _
                ResString.Substring(0, 2) + "-" + _
                ResString.Substring(8, 2) + "-" + _
                ResString.Substring(16, 2)
            End If
            ' The flags are reset on every load, so no item starts marked for update.
            .Update = UPDATE_INF.UPDATE_FALSE
            .UpdateReq = UPDATE_INF.UPDATE_FALSE
            Label_VerFW.Text = .BeforeVersion
        End With

        'Update_Manual_Information
        If ModelType <> MODEL_CODE.MODEL_C7000 Then
            With UpdateInfor(UPDATE_ITEM.ITEM_C700MANUAL)
                .Update = UPDATE_INF.UPDATE_FALSE
                .UpdateReq = UPDATE_INF.UPDATE_FALSE
                Label_ItemManual.Text = My.Resources.MyResources.ReString_C700Manual
                Label_VerManual.Text = .BeforeVersion
                ' An empty version disables both labels of the row but keeps them in the table.
                If .BeforeVersion = "" Then
                    Label_ItemManual.Enabled = False
                    Label_VerManual.Enabled = False
                End If
            End With
        Else
            With UpdateInfor(UPDATE_ITEM.ITEM_C7000MANUAL)
                .Update = UPDATE_INF.UPDATE_FALSE
                .UpdateReq = UPDATE_INF.UPDATE_FALSE
                Label_ItemManual.Text = My.Resources.MyResources.ReString_CL70FManual
                Label_VerManual.Text = .BeforeVersion
                If .BeforeVersion = "" Then
                    Label_ItemManual.Enabled = False
                    Label_VerManual.Enabled = False
                End If
            End With
        End If

        'Update_Utility_Information
        With UpdateInfor(UPDATE_ITEM.ITEM_UTILITY)
            .Update = UPDATE_INF.UPDATE_FALSE
            .UpdateReq = UPDATE_INF.UPDATE_FALSE
            Label_ItemUtility.Text = My.Resources.MyResources.ReString_CL70FTitle
            Label_VerUtility.Text = .BeforeVersion
            If .BeforeVersion = "" Then
                Label_ItemUtility.Enabled = False
                Label_VerUtility.Enabled = False
            End If
        End With

        'Update_C7000Tool_Information
        With UpdateInfor(UPDATE_ITEM.ITEM_C7000TOOL)
            .Update = UPDATE_INF.UPDATE_FALSE
            .UpdateReq = UPDATE_INF.UPDATE_FALSE
            Label_VerC7000Tool.Text = .BeforeVersion
        End With

        '空のテーブルのサイズを調整する
        CtrRow = CInt(TablePanel.Height / TablePanel.RowCount)
        ' The C7000 tool labels go after their text is set, so that version is never shown.
        TablePanel.Controls.Remove(Label_ItemC7000Tool)
        TablePanel.Controls.Remove(Label_VerC7000Tool)

        ' Table, form and buttons all shift by the same CtrRow, so the layout below the table
        ' keeps its spacing.
        TablePanel.Height -= CtrRow
        TablePanel.RowCount -= 1
        Me.Height -= CtrRow
        Button_TurnBack.Top -= CtrRow
        Button_Next.Top -= CtrRow
        Button_Proxy.Top -= CtrRow
    End Sub

    Private Sub Button_Proxy_Click(sender As System.Object, e As System.EventArgs) Handles Button_Proxy.Click
        Dim DialogProxy As New frm_ProxySetting

        With DialogProxy
            .Combo_ProxyType.SelectedIndex = AppSettingInfor.ProxyCtr.Type
            .Text_Address.Text = AppSettingInfor.ProxyCtr.Address
            .Text_Port.Text = AppSettingInfor.ProxyCtr.Port
            .Text_UserName.Text = AppSettingInfor.ProxyCtr.Name
            .Text_Password.Text = AppSettingInfor.ProxyCtr.Password

            .ShowDialog()
            ' Nothing is read back from the dialog before it is disposed.
            .Dispose()

        End With
    End Sub
End Class
