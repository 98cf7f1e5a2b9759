''' <summary>
''' Edits one preset held in PresetValue through a form with one text box per quantity, plus a title
''' box, an active/inactive combo and a CRI selector. Load copies the preset into the controls. Each
''' numeric box filters keystrokes as they are typed. It enables or disables Button_OK as the text
''' changes. When the box loses focus it range-checks the text, writes an accepted value into
''' PresetValue, and calls CalculBack_PresetValue with DegType before refreshing Label_PresetInfor
''' from Monitor_PresetValue. The Memory button can replace the whole preset with one picked in
''' frm_MemorySelect, after which every box is refilled.
''' </summary>
Public Class frm_PresetEdit_C7000

    ''' <summary>
    ''' Preset being edited. Accepted field values are written straight into it, and
    ''' Button_Memory_Click can replace it entirely.
    ''' </summary>
    Public PresetValue As StrucPreset_C7000
    ''' <summary>
    ''' Never changed by this form; it is only passed through to every CalculBack_PresetValue call.
    ''' </summary>
    Public DegType As DEG_TYPE

    Private Sub frm_PresetEdit_C7000_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        TextBox_Title.Text = PresetValue.Title
        ' The combo order is the inverse of SelectList: SelectList 0 selects index 1, and any
        ' other value selects index 0. ComboBox_PresetActive_SelectedIndexChanged applies the same
        ' inversion in reverse.
        ComboBox_PresetActive.SelectedIndex = IIf(PresetValue.SelectList = 0, 1, 0)

        ' A Tcp at or above CALCUL_NG_CHK_VALUE is treated as not calculated. In that case Tcp,
        ' Duv and Y all show "---" instead of numbers.
        If (PresetValue.Tcp.Tcp < CALCUL_NG_CHK_VALUE) Then
            TextBox_Tcp.Text = StringConvert(PresetValue.Tcp.Tcp, LimitoLowCCT_Ambient, LimitoHighCCT_Ambient, 0, "")
            TextBox_Duv.Text = StringConvert(PresetValue.Tcp.Delta_uv, LIMITO_LOW_DUV, LIMITO_HIGH_DUV, 4, "")
            ' Y uses a fixed 0 to 200000 range with four decimals; the same bounds are checked
            ' again in TextBox_Y_LostFocus and TextBox_Y_TextChanged.
            TextBox_Y.Text = StringConvert(PresetValue.TristimulusValue.Y_Value, 0, 200000, 4, "")
        Else
            TextBox_Tcp.Text = "---"
            TextBox_Duv.Text = "---"
            TextBox_Y.Text = "---"
        End If

        TextBox_Peak.Text = StringConvert(PresetValue.PeakWL, LIMITO_LOW_PEAKWL, LIMITO_HIGH_PEAKWL, 0, "")
        ' Setting SelectedIndex raises Combo_CRI_SelectedIndexChanged when the index actually
        ' changes, and that handler fills TextBox_CRI with Ra.
        Combo_CRI.SelectedIndex = 0

        ' PPFD_Enable decides whether the PPFD row is shown at all. The PPFD text box is only
        ' filled here when the row is visible.
        If PPFD_Enable = True Then

            Label10.Visible = True
            Label11.Visible = True
            TextBox_PPFD.Visible = True

            TextBox_PPFD.Text = StringConvert(PresetValue.PPFD, LIMITO_LOW_PPFD, LIMITO_HIGH_PPFD, 1, "")

        Else
            'Rearrange form
            Label10.Visible = False
            Label11.Visible = False
            TextBox_PPFD.Visible = False

            ' Shrinking the group box by 23 pixels closes the gap left by the hidden row.
            ' Everything below it is moved up by the same 23 pixels, and the form is shortened to
            ' match, so the layout stays contiguous.
            GroupBox1.Height -= 23
            Group_PresetInforC7000.Top -= 23
            Button_Memory.Top -= 23
            Button_Cancel.Top -= 23
            Button_OK.Top -= 23
            Me.Height -= 23

        End If
        ' Builds the summary label from the preset as loaded, before any edits are made.
        Label_PresetInfor.Text = Monitor_PresetValue(PresetValue, False)

    End Sub

    Private Sub ComboBox_PresetActive_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_PresetActive.SelectedIndexChanged
        ' Index 0 stores SelectList 1 and index 1 stores SelectList 0. For example, picking the
        ' first entry writes 1.
        PresetValue.SelectList = IIf(ComboBox_PresetActive.SelectedIndex = 0, 1, 0)
    End Sub

    'Title Preset
    Private Sub TextBox_Title_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_Title.KeyPress
        Select Case Asc(e.KeyChar)
            Case 3, 22, 24, 8, 26
                ' allow copy, Paste, Cut, Backspace and Ctl-Z
                Exit Sub
            ' Accepted characters are space, hyphen, period, 0-9, A-Z and a-z. Once 16 characters
            ' are present, further accepted characters are blocked as well.
            Case 32, 45, 46, 48 To 57, 65 To 90, 97 To 122
                '  allow letters, digits, space, - and .
                If TextBox_Title.TextLength >= 16 Then e.KeyChar = Chr(0)

            Case Else
                'Disable any otheir key
                e.KeyChar = Chr(0)
        End Select
    End Sub

    Private Sub TextBox_Title_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Title.TextChanged
        ' Pasted text bypasses the KeyPress filter, so the title is cut back here to its first 16
        ' characters.
        If TextBox_Title.TextLength > 16 Then TextBox_Title.Text = TextBox_Title.Text.Substring(0, 16)
    End Sub

    'Temperature color
    Private Sub TextBox_Tcp_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_Tcp.KeyPress
        Select Case Asc(e.KeyChar)
            Case 3, 22, 24, 8, 26
                ' allow copy, Paste, Cut, Backspace and Ctl-Z
                Exit Sub
            Case 48 To 57
                ' allow 0-9 only
            Case Else
                'Disable any otheir key
                e.KeyChar = Chr(0)
        End Select
    End Sub

    ''' <summary>
    ''' Shares one pattern with the other LostFocus handlers. An in-range number turns the box light
    ''' yellow, is stored in PresetValue, and triggers the back-calculation and label refresh. An
    ''' out-of-range number turns it pink and pulls focus back with the text selected. Non-numeric,
    ''' non-empty text such as "---" leaves both the box and the preset untouched. Empty text is
    ''' marked pink and refocused.
    ''' </summary>
    Private Sub TextBox_Tcp_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Tcp.LostFocus
        With TextBox_Tcp
            If IsNumeric(.Text) Then
                ' Both ends are inclusive. For example, a value equal to LimitoHighCCT_Ambient is
                ' accepted.
                If (LimitoLowCCT_Ambient <= CSng(.Text) And LimitoHighCCT_Ambient >= CSng(.Text)) Then
                    .BackColor = Color.FromArgb(255, 255, 192)
                    PresetValue.Tcp.Tcp = CSng(.Text)
                    CalculBack_PresetValue(DegType, PresetValue)
                    ' Only the summary label is refreshed. The other text boxes keep the text they
                    ' already had even if CalculBack_PresetValue changed the preset.
                    Label_PresetInfor.Text = Monitor_PresetValue(PresetValue, False)
                Else
                    .BackColor = Color.FromArgb(255, 192, 255)
                    .SelectAll()
                    .Focus()
                End If
            Else
                If .Text = "" Then
                    .BackColor = Color.FromArgb(255, 192, 255)
                    .SelectAll()
                    .Focus()
                End If
            End If
        End With
    End Sub

    Private Sub TextBox_Tcp_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Tcp.TextChanged
        With TextBox_Tcp
            If IsNumeric(.Text) Then
                ' Button_OK reflects only the box edited most recently. Typing an out-of-range Tcp
                ' disables it, even if other boxes hold valid values.
                Button_OK.Enabled = (LimitoLowCCT_Ambient <= CSng(.Text) And LimitoHighCCT_Ambient >= CSng(.Text))
            Else
                ' Non-numeric text that is not empty, such as the "---" placeholder or a lone "-",
                ' leaves OK enabled. Clearing the box disables it.
                Button_OK.Enabled = (.Text <> "")
            End If
        End With
    End Sub

    'Delta uv 
    Private Sub TextBox_Duv_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_Duv.KeyPress
        Select Case Asc(e.KeyChar)
            Case 3, 22, 24, 8, 26
                ' allow copy, Paste, Cut, Backspace and Ctl-Z
                Exit Sub
            ' Digits, the decimal point (46) and the minus sign (45) are let through, so a
            ' negative value like -0.0050 can be typed.
            Case 48 To 57, 46, 45
                '  allow digit , and -
            Case Else
                'Disable any otheir key
                e.KeyChar = Chr(0)
        End Select
    End Sub

    Private Sub TextBox_Duv_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Duv.LostFocus
        With TextBox_Duv
            If IsNumeric(.Text) Then
                If (LIMITO_LOW_DUV <= CSng(.Text) And LIMITO_HIGH_DUV >= CSng(.Text)) Then
                    .BackColor = Color.FromArgb(255, 255, 192)
                    ' The text is converted with CSng, so Delta_uv is stored with single
                    ' precision.
                    PresetValue.Tcp.Delta_uv = CSng(.Text)
                    CalculBack_PresetValue(DegType, PresetValue)
                    Label_PresetInfor.Text = Monitor_PresetValue(PresetValue, False)
                Else
                    .BackColor = Color.FromArgb(255, 192, 255)
                    .SelectAll()
                    .Focus()
                End If
            Else
                If .Text = "" Then
                    .BackColor = Color.FromArgb(255, 192, 255)
                    .SelectAll()
                    .Focus()
                End If
            End If
        End With
    End Sub

    Private Sub TextBox_Duv_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Duv.TextChanged
        With TextBox_Duv
            If IsNumeric(.Text) Then
                Button_OK.Enabled = (LIMITO_LOW_DUV <= CSng(.Text) And LIMITO_HIGH_DUV >= CSng(.Text))
            Else
                Button_OK.Enabled = (.Text <> "")
            End If
        End With
    End Sub

    'Lumen
    Private Sub TextBox_Y_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_Y.KeyPress
        Select Case Asc(e.KeyChar)
            Case 3, 22, 24, 8, 26
                ' allow copy, Paste, Cut, Backspace and Ctl-Z
                Exit Sub
            ' No minus sign is allowed here, which matches the lower bound of 0 checked on focus
            ' loss.
            Case 48 To 57, 46
                '  allow digit and .
            Case Else
                'Disable any otheir key
                e.KeyChar = Chr(0)
        End Select
    End Sub

    Private Sub TextBox_Y_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Y.LostFocus
        With TextBox_Y
            If IsNumeric(.Text) Then
                ' The range test converts with CSng, but the stored value on the next lines is
                ' converted with CDbl. The value is checked against the inclusive 0 to 200000
                ' range.
                If (0 <= CSng(.Text) And 200000 >= CSng(.Text)) Then
                    .BackColor = Color.FromArgb(255, 255, 192)
                    PresetValue.TristimulusValue.Y_Value = CDbl(.Text)
                    CalculBack_PresetValue(DegType, PresetValue)
                    Label_PresetInfor.Text = Monitor_PresetValue(PresetValue, False)
                Else
                    .BackColor = Color.FromArgb(255, 192, 255)
                    .SelectAll()
                    .Focus()
                End If
            Else
                If .Text = "" Then
                    .BackColor = Color.FromArgb(255, 192, 255)
                    .SelectAll()
                    .Focus()
                End If
            End If
        End With
    End Sub

    Private Sub TextBox_Y_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Y.TextChanged
        With TextBox_Y
            If IsNumeric(.Text) Then
                ' Uses the same 0 to 200000 bounds as TextBox_Y_LostFocus, but here the text is
                ' converted with CDbl.
                Button_OK.Enabled = (0 <= CDbl(.Text) And 200000 >= CDbl(.Text))
            Else
                Button_OK.Enabled = (.Text <> "")
            End If
        End With
    End Sub

    'Peak WL
    Private Sub TextBox_Peak_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_Peak.KeyPress
        Select Case Asc(e.KeyChar)
            Case 3, 22, 24, 8, 26
                ' allow copy, Paste, Cut, Backspace and Ctl-Z
                Exit Sub
            ' Only whole numbers can be typed, since the peak wavelength is shown with zero
            ' decimals.
            Case 48 To 57
                '  allow digit
            Case Else
                'Disable any otheir key
                e.KeyChar = Chr(0)
        End Select
    End Sub

    Private Sub TextBox_Peak_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Peak.LostFocus
        With TextBox_Peak
            If IsNumeric(.Text) Then
                If (LIMITO_LOW_PEAKWL <= CSng(.Text) And LIMITO_HIGH_PEAKWL >= CSng(.Text)) Then
                    .BackColor = Color.FromArgb(255, 255, 192)
                    PresetValue.PeakWL = CSng(.Text)
                    CalculBack_PresetValue(DegType, PresetValue)
                    Label_PresetInfor.Text = Monitor_PresetValue(PresetValue, False)
                Else
                    .BackColor = Color.FromArgb(255, 192, 255)
                    .SelectAll()
                    .Focus()
                End If
            Else
                If .Text = "" Then
                    .BackColor = Color.FromArgb(255, 192, 255)
                    .SelectAll()
                    .Focus()
                End If
            End If
        End With
    End Sub

    Private Sub TextBox_Peak_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Peak.TextChanged
        With TextBox_Peak
            If IsNumeric(.Text) Then
                Button_OK.Enabled = (LIMITO_LOW_PEAKWL <= CSng(.Text) And LIMITO_HIGH_PEAKWL >= CSng(.Text))
            Else
                Button_OK.Enabled = (.Text <> "")
            End If
        End With
    End Sub

    'CRI
    Private Sub Combo_CRI_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo_CRI.SelectedIndexChanged
        ' Index 0 of Combo_CRI stands for Ra. Any later index n refers to Ri(n - 1); for example,
        ' index 3 shows Ri(2).
        If Combo_CRI.SelectedIndex = 0 Then
            If (PresetValue.CRI.Ra < CALCUL_NG_CHK_VALUE) Then
                TextBox_CRI.Text = StringConvert(PresetValue.CRI.Ra, LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1, "")
            Else
                TextBox_CRI.Text = "---"
            End If
        Else
            ' Each Ri entry is tested separately against CALCUL_NG_CHK_VALUE, so some entries can
            ' show "---" while others show numbers.
            If (PresetValue.CRI.Ri(Combo_CRI.SelectedIndex - 1) < CALCUL_NG_CHK_VALUE) Then
                TextBox_CRI.Text = StringConvert(PresetValue.CRI.Ri(Combo_CRI.SelectedIndex - 1), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1, "")
            Else
                TextBox_CRI.Text = "---"
            End If
        End If
    End Sub

    Private Sub TextBox_CRI_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_CRI.KeyPress
        Select Case Asc(e.KeyChar)
            Case 3, 22, 24, 8, 26
                ' allow copy, Paste, Cut, Backspace and Ctl-Z
                Exit Sub
            Case 48 To 57, 46, 45
                '  allow digit , and -
            Case Else
                'Disable any otheir key
                e.KeyChar = Chr(0)
        End Select
    End Sub

    Private Sub TextBox_CRI_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_CRI.LostFocus
        With TextBox_CRI
            If IsNumeric(.Text) Then
                If (LIMITO_LOW_CRI <= CSng(.Text) And LIMITO_HIGH_CRI >= CSng(.Text)) Then
                    .BackColor = Color.FromArgb(255, 255, 192)
                    ' The value is written back to whichever CRI entry Combo_CRI currently
                    ' selects, using the same Ra/Ri(index - 1) mapping as the display.
                    If Combo_CRI.SelectedIndex = 0 Then
                        PresetValue.CRI.Ra = CSng(.Text)
                    Else
                        PresetValue.CRI.Ri(Combo_CRI.SelectedIndex - 1) = CSng(.Text)
                    End If
                    CalculBack_PresetValue(DegType, PresetValue)
                    Label_PresetInfor.Text = Monitor_PresetValue(PresetValue, False)
                Else
                    .BackColor = Color.FromArgb(255, 192, 255)
                    .SelectAll()
                    .Focus()
                End If
            Else
                If .Text = "" Then
                    .BackColor = Color.FromArgb(255, 192, 255)
                    .SelectAll()
                    .Focus()
                End If
            End If
        End With
    End Sub

    Private Sub TextBox_CRI_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_CRI.TextChanged
        With TextBox_CRI
            If IsNumeric(.Text) Then
                Button_OK.Enabled = (LIMITO_LOW_CRI <= CSng(.Text) And LIMITO_HIGH_CRI >= CSng(.Text))
            Else
                Button_OK.Enabled = (.Text <> "")
            End If
        End With
    End Sub

    'PPFD
    Private Sub TextBox_PPFD_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_PPFD.KeyPress
        Select Case Asc(e.KeyChar)
            Case 3, 22, 24, 8, 26
                ' allow copy, Paste, Cut, Backspace and Ctl-Z
                Exit Sub
            ' PPFD allows digits and a decimal point but no sign, and it is shown with one
            ' decimal.
            Case 48 To 57, 46
                '  allow digit and .
            Case Else
                'Disable any otheir key
                e.KeyChar = Chr(0)
        End Select
    End Sub

    ''' <summary>
    ''' This handler only runs when the box can receive focus, which is when PPFD_Enable kept the
    ''' row visible at load.
    ''' </summary>
    Private Sub TextBox_PPFD_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_PPFD.LostFocus
        With TextBox_PPFD
            If IsNumeric(.Text) Then
                If (LIMITO_LOW_PPFD <= CSng(.Text) And LIMITO_HIGH_PPFD >= CSng(.Text)) Then
                    .BackColor = Color.FromArgb(255, 255, 192)
                    PresetValue.PPFD = CSng(.Text)
                    CalculBack_PresetValue(DegType, PresetValue)
                    Label_PresetInfor.Text = Monitor_PresetValue(PresetValue, False)
                Else
                    .BackColor = Color.FromArgb(255, 192, 255)
                    .SelectAll()
                    .Focus()
                End If
            Else
                If .Text = "" Then
                    .BackColor = Color.FromArgb(255, 192, 255)
                    .SelectAll()
                    .Focus()
                End If
            End If
        End With
    End Sub

    Private Sub TextBox_PPFD_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_PPFD.TextChanged
        With TextBox_PPFD
            If IsNumeric(.Text) Then
                Button_OK.Enabled = (LIMITO_LOW_PPFD <= CSng(.Text) And LIMITO_HIGH_PPFD >= CSng(.Text))
            Else
                Button_OK.Enabled = (.Text <> "")
            End If
        End With
    End Sub

    Private Sub Button_Memory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Memory.Click
        Dim frmMemory As New frm_MemorySelect
        ' Ri is sized to CRI_COUNT entries on the memory form's preset before the current preset
        ' is assigned over it.
        ReDim frmMemory.PresetValue.CRI.Ri(CRI_COUNT - 1)
        ' The memory form starts from the preset as currently edited here, including any field
        ' changes already accepted.
        frmMemory.PresetValue = PresetValue
        If frmMemory.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' On OK, the chosen preset replaces the edited one wholesale. Cancel leaves
            ' PresetValue unchanged.
            PresetValue = frmMemory.PresetValue
            ' Refills the controls in the same way as the Load handler. The title box is not
            ' refilled, and PPFD is written even when its row is hidden.
            ComboBox_PresetActive.SelectedIndex = IIf(PresetValue.SelectList = 0, 1, 0)
            If (PresetValue.Tcp.Tcp < CALCUL_NG_CHK_VALUE) Then
                TextBox_Tcp.Text = StringConvert(PresetValue.Tcp.Tcp, LimitoLowCCT_Ambient, LimitoHighCCT_Ambient, 0, "")
                TextBox_Duv.Text = StringConvert(PresetValue.Tcp.Delta_uv, LIMITO_LOW_DUV, LIMITO_HIGH_DUV, 4, "")
                TextBox_Y.Text = StringConvert(PresetValue.TristimulusValue.Y_Value, 0, 200000, 4, "")
            Else
                TextBox_Tcp.Text = "---"
                TextBox_Duv.Text = "---"
                TextBox_Y.Text = "---"
            End If
            TextBox_Peak.Text = StringConvert(PresetValue.PeakWL, LIMITO_LOW_PEAKWL, LIMITO_HIGH_PEAKWL, 0, "")
            TextBox_PPFD.Text = StringConvert(PresetValue.PPFD, LIMITO_LOW_PPFD, LIMITO_HIGH_PPFD, 1, "")

            ' The CRI handler is called directly so TextBox_CRI shows the new preset's value for
            ' whichever CRI entry is currently selected.
            Combo_CRI_SelectedIndexChanged(Nothing, Nothing)
            Label_PresetInfor.Text = Monitor_PresetValue(PresetValue, False)
        End If
        ' The memory form is disposed whatever the dialog result was, because it was shown modally
        ' and is not reused.
        frmMemory.Dispose()
    End Sub
End Class
