''' <summary>
''' Collects proxy settings in a dialog and writes them into AppSettingInfor.ProxyCtr when OK is
''' clicked. The proxy type combo decides whether the address, port, user name and password fields
''' are editable, and it recolours them to match. The same OK-button rule is re-evaluated when the
''' form is shown, when the type changes and when address or port text changes. Under that rule, any
''' type other than PROXY_SETTING allows OK, while PROXY_SETTING needs an address accepted by
''' Check_ProxyAddress and a port for which Check_ProxyPort does not return PROXY_PORT_ERR_CODE. Key
''' filters restrict which characters can be typed into the address and port boxes.
''' </summary>
Public Class frm_ProxySetting

    ''' <summary>
    ''' Sets the initial OK state from whatever type and text the form holds when it first appears.
    ''' </summary>
    Private Sub frm_ProxySetting_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim Enable As Boolean
        If Me.Combo_ProxyType.SelectedIndex <> PROXY_TYPE.PROXY_SETTING Then
            Enable = True
        Else
            ' VB's And does not short-circuit, so both checks always run; the comparison binds
            ' tighter than And.
            Enable = Check_ProxyAddress(Me.Text_Address.Text) And Check_ProxyPort(Me.Text_Port.Text) <> PROXY_PORT_ERR_CODE
        End If

        Me.Button_OK.Enabled = Enable
    End Sub

    ''' <summary>
    ''' Copies every field even when the type is not PROXY_SETTING, so the disabled boxes' text is
    ''' saved too.
    ''' </summary>
    Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click
        ' The combo index itself is stored as the type, so the item order must match the
        ' PROXY_TYPE values.
        AppSettingInfor.ProxyCtr.Type = Me.Combo_ProxyType.SelectedIndex
        AppSettingInfor.ProxyCtr.Address = Me.Text_Address.Text
        AppSettingInfor.ProxyCtr.Port = Me.Text_Port.Text
        AppSettingInfor.ProxyCtr.Name = Me.Text_UserName.Text
        AppSettingInfor.ProxyCtr.Password = Me.Text_Password.Text
    End Sub

    Private Sub Combo_ProxyType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo_ProxyType.SelectedIndexChanged

        Me.Label1.Enabled = IIf(Me.Combo_ProxyType.SelectedIndex = PROXY_TYPE.PROXY_SETTING, True, False)
        Me.Label2.Enabled = IIf(Me.Combo_ProxyType.SelectedIndex = PROXY_TYPE.PROXY_SETTING, True, False)
        Me.Label3.Enabled = IIf(Me.Combo_ProxyType.SelectedIndex = PROXY_TYPE.PROXY_SETTING, True, False)
        Me.Label4.Enabled = IIf(Me.Combo_ProxyType.SelectedIndex = PROXY_TYPE.PROXY_SETTING, True, False)

        Me.Text_Address.Enabled = IIf(Me.Combo_ProxyType.SelectedIndex = PROXY_TYPE.PROXY_SETTING, True, False)
        ' Editable fields get a light yellow background, and disabled ones get the system control
        ' colour.
        Me.Text_Address.BackColor = IIf(Me.Combo_ProxyType.SelectedIndex = PROXY_TYPE.PROXY_SETTING, Color.FromArgb(255, 255, 192), System.Drawing.SystemColors.Control)
        Me.Text_Port.Enabled = IIf(Me.Combo_ProxyType.SelectedIndex = PROXY_TYPE.PROXY_SETTING, True, False)
        Me.Text_Port.BackColor = IIf(Me.Combo_ProxyType.SelectedIndex = PROXY_TYPE.PROXY_SETTING, Color.FromArgb(255, 255, 192), System.Drawing.SystemColors.Control)

        Me.Text_UserName.Enabled = IIf(Me.Combo_ProxyType.SelectedIndex = PROXY_TYPE.PROXY_SETTING, True, False)
        Me.Text_UserName.BackColor = IIf(Me.Combo_ProxyType.SelectedIndex = PROXY_TYPE.PROXY_SETTING, Color.FromArgb(255, 255, 192), System.Drawing.SystemColors.Control)
        Me.Text_Password.Enabled = IIf(Me.Combo_ProxyType.SelectedIndex = PROXY_TYPE.PROXY_SETTING, True, False)
        Me.Text_Password.BackColor = IIf(Me.Combo_ProxyType.SelectedIndex = PROXY_TYPE.PROXY_SETTING, Color.FromArgb(255, 255, 192), System.Drawing.SystemColors.Control)


        ' Re-checks OK here because switching to PROXY_SETTING with a blank address must disable
        ' it.
        If Me.Combo_ProxyType.SelectedIndex <> PROXY_TYPE.PROXY_SETTING Then
            Me.Button_OK.Enabled = True
        Else
            Me.Button_OK.Enabled = Check_ProxyAddress(Me.Text_Address.Text) And Check_ProxyPort(Me.Text_Port.Text) <> PROXY_PORT_ERR_CODE
        End If
    End Sub

    ''' <summary>
    ''' Filters typed characters, and setting KeyChar to Chr(0) discards the keystroke.
    ''' </summary>
    Private Sub Text_Address_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text_Address.KeyPress
        Select Case Asc(e.KeyChar)
            ' These listed codes pass through untouched and skip the length limit.
            Case 3, 8, 22, 24, 26
            ' ASCII digits, letters, '.' and '-' are allowed. When the box already holds 254
            ' characters, the keystroke is dropped, so typing stops at 254.
            Case 48 To 57, 65 To 90, 97 To 122, 46, 45
                '東西被打滿了
                If Me.Text_Address.TextLength >= 254 Then
                    '從後面塞不進去
                    e.KeyChar = Chr(0)
                End If
            Case Else
                '阻止東西被打進去
                e.KeyChar = Chr(0)
        End Select
    End Sub

    Private Sub Text_Address_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Address.TextChanged
        If Me.Combo_ProxyType.SelectedIndex <> PROXY_TYPE.PROXY_SETTING Then
            Me.Button_OK.Enabled = True
        Else
            Me.Button_OK.Enabled = Check_ProxyAddress(Me.Text_Address.Text) And Check_ProxyPort(Me.Text_Port.Text) <> PROXY_PORT_ERR_CODE
        End If
    End Sub

    Private Sub Text_Port_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text_Port.KeyPress
        Select Case Asc(e.KeyChar)
            Case 3, 8, 22, 24, 26
            ' Only ASCII digits are accepted. Once six are present, another digit is refused.
            Case 48 To 57
                '東西被打滿了
                If Me.Text_Port.TextLength >= 6 Then
                    '從後面塞不進去
                    e.KeyChar = Chr(0)
                End If
            Case Else
                '阻止東西被打進去
                e.KeyChar = Chr(0)
        End Select
    End Sub

    Private Sub Text_Port_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_Port.TextChanged
        Dim Enable As Boolean = True
        If Me.Combo_ProxyType.SelectedIndex = PROXY_TYPE.PROXY_SETTING Then
            ' This is the same rule written with Or and negated checks: either failure disables
            ' OK.
            If Check_ProxyAddress(Me.Text_Address.Text) = False Or Check_ProxyPort(Me.Text_Port.Text) = PROXY_PORT_ERR_CODE Then
                Enable = False
            End If
        End If
        Me.Button_OK.Enabled = Enable
    End Sub
End Class
