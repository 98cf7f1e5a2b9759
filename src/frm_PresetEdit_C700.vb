''' <summary>
''' Edits a preset's title and three numeric fields, filtering keystrokes as they are typed and
''' polling the fields to decide whether OK is clickable. Load starts Timer_ValueCheck and
''' FormClosed stops it. Between those, each tick recomputes Button_OK.Enabled from the current
''' field contents, so the KeyPress and TextChanged handlers only shape the input and never enable
''' OK themselves.
''' </summary>
Public Class frm_PresetEdit_C700

    Private Sub frm_PresetEdit_C700_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Timer_ValueCheck.Interval = INPUT_CHECK_INTERVAL
        Me.Timer_ValueCheck.Enabled = True
    End Sub

    Private Sub frm_PresetEdit_C700_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Timer_ValueCheck.Enabled = False
    End Sub

    Private Sub Numeric_Tcp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Numeric_Tcp.ValueChanged
        ' Snaps the value down to a multiple of 10, e.g. 47 becomes 47 - 7 = 40, and since VB Mod
        ' keeps the dividend's sign, -47 becomes -40; the reassignment raises ValueChanged again,
        ' which then finds a zero remainder and stops.
        If (Me.Numeric_Tcp.Value Mod 10) <> 0 Then
            Me.Numeric_Tcp.Value -= (Me.Numeric_Tcp.Value Mod 10)
        End If
    End Sub

    Private Sub Numeric_Tcp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Numeric_LBFilter.KeyPress, Numeric_Tcp.KeyPress
        Select Case Asc(e.KeyChar)
            ' Backspace and Ctrl+V, Ctrl+C, Ctrl+X and Ctrl+Z pass through untouched.
            Case 8, 22, 3, 24, 26
            Case Else
                ' Accepts digits and a minus sign anywhere in the text; any other key is replaced
                ' by Chr(0) and so discarded.
                If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Or e.KeyChar = "-"c Then
                Else
                    e.KeyChar = Chr(0)
                End If
        End Select
    End Sub

    Private Sub Numeric_CCFilter_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Numeric_CCFilter.KeyPress
        Select Case Asc(e.KeyChar)
            Case 8, 22, 3, 24, 26
            Case Else
                If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) _
                    OrElse Asc(e.KeyChar) = Asc(DecimalPoint) Then
                    ' A decimal point is rejected when the control shows no decimal places.
                    If Me.Numeric_CCFilter.DecimalPlaces = 0 And Asc(e.KeyChar) = Asc(DecimalPoint) Then
                        e.KeyChar = Chr(0)
                    End If
                Else
                    e.KeyChar = Chr(0)
                End If
        End Select
    End Sub

    Private Sub TextBox_Title_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_Title.KeyPress
        Select Case Asc(e.KeyChar)
            Case 8, 22, 3, 24, 26
            Case Else
                If Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57 _
                    Or Asc(e.KeyChar) >= 65 And Asc(e.KeyChar) <= 90 _
                    Or Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122 _
                    Or e.KeyChar = "-"c Or e.KeyChar = " "c Or e.KeyChar = "."c Then
                    ' Stops typing at 16 characters; pasted text bypasses this, which TextChanged
                    ' handles.
                    If Me.TextBox_Title.TextLength >= 16 Then
                        e.KeyChar = Chr(0)
                    End If
                Else
                    e.KeyChar = Chr(0)
                End If
        End Select
    End Sub

    Private Sub TextBox_Title_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Title.TextChanged
        If Me.TextBox_Title.TextLength > 16 Then
            ' Truncation re-raises TextChanged, which now sees 16 characters and does nothing.
            Me.TextBox_Title.Text = Me.TextBox_Title.Text.Substring(0, 16)
        End If
    End Sub

    Private Sub Timer_ValueCheck_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_ValueCheck.Tick
        ' Uses non-short-circuit And, so every condition is evaluated on every tick.
        Me.Button_OK.Enabled = Check_StringValue(Me.TextBox_Title.Text) And _
                               Me.Numeric_Tcp.Text <> "" And _
                               Me.Numeric_LBFilter.Text <> "" And _
                               Me.Numeric_CCFilter.Text <> ""
    End Sub


End Class
