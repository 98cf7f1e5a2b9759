''' <summary>
''' Lets the user pick a measurement stored in the meter's memory over USB and copies it into
''' PresetValue. On load the form asks for the number of titles ("MI") and lists each one ("GT" plus
''' a four-digit number). Picking a title lists that title's records with their colour temperature.
''' OK fetches the chosen record with "GA" and then "MR" and decodes the binary reply. Every device
''' routine steps through its commands in a Do loop and moves on only while ReturnCode is 0, so the
''' first failing command skips the rest. Response and ResString are reused by every routine, so
''' each step reads the reply to the command sent just before it.
''' </summary>
Public Class frm_MemorySelect

    ''' <summary>
    ''' Handed back to the caller. Only Get_MemoryValue writes it, and only in its last step, so
    ''' fields it does not decode keep their earlier values.
    ''' </summary>
    Public PresetValue As StrucPreset_C7000

    Private Sub frm_MemorySelect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The title list is filled only here, once per showing of the form.
        Call Get_MemoryTitle()
    End Sub

    ''' <summary>
    ''' Step 0 sends "MI". Step 1 strips NULs from the reply and reads the title count from
    ''' characters 10 to 13, so a reply of "0003" there gives 3 and sends GT0001, GT0002 and GT0003.
    ''' </summary>
    Private Sub Get_MemoryTitle()
        Dim Index As Integer
        Dim TitleCount As Integer
        Dim TitleIndex As Integer
        Dim Str As String
        Dim ReturnCode As Long

        Call ListBox_Title.Items.Clear()                                               'List清空
        Call ListBox_LinkValue.Items.Clear()                                           'List清空

        ' No title is selected yet, so the record header starts at 0/0.
        Group_MemoryData.Text = My.Resources.MyResources.ReString_MemoryData & " [ " & "0/0" & " ]"

        Index = 0

        Do
            Select Case Index
                Case 0
                    'Title個數
                    ReturnCode = USBCtr.CommandCtr_String("MI", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                Case 1
                    'Title個數
                    ResString = USBCtr.Binary2String(Response).Replace(Chr(0), "")
                    ' Integer.Parse throws if those four characters are not digits or the stripped
                    ' reply is shorter than 14 characters.
                    TitleCount = Integer.Parse(ResString.Substring(10, 4))
                    Group_MemoryTitle.Text = My.Resources.MyResources.ReString_MemoryTitle & " [ " & TitleCount.ToString & " ]"

                    If TitleCount > 0 Then
                        For TitleIndex = 1 To TitleCount
                            'Title取得
                            ReturnCode = USBCtr.CommandCtr_String("GT" & TitleIndex.ToString("D4"), Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                            ' A nonzero Long counts as True here. Exit For leaves ReturnCode
                            ' nonzero, so the outer loop also exits, and titles added before the
                            ' failure stay listed.
                            If ReturnCode Then
                                Exit For
                            End If
                            ' Unlike the count, the title is cut from the raw reply: the first 16
                            ' characters, with NULs removed only after cutting.
                            Str = USBCtr.Binary2String(Response)
                            'Title存檔
                            Call ListBox_Title.Items.Add(Str.Substring(0, 16).Replace(Chr(0), ""))
                        Next TitleIndex
                    End If

            End Select
            '-----------------------------------------------------------------------------------------------
            If ReturnCode = 0 Then
                Index = Index + 1
            Else
                Exit Do
            End If
        Loop Until Index >= 2

    End Sub

    ''' <summary>
    ''' TitleNumber is 1-based. Step 0 sends GT for that title. Step 1 takes the key from the first
    ''' 16 characters and the record count from characters 17 to 20 of the raw reply, then builds
    ''' one list line per record.
    ''' </summary>
    Private Sub Get_MemoryTitleLinkData(ByVal TitleNumber As Integer)
        Dim Index As Integer
        Dim MeasResult As StrucMemoryValue
        Dim Key As String
        Dim Str As String
        Dim SelectCount As Integer
        Dim LoadCount As Integer
        Dim ReturnCode As Long

        Cursor.Current = Cursors.WaitCursor

        Call ListBox_LinkValue.Items.Clear()                                            'List清空

        Index = 0

        Do
            Select Case Index
                Case 0
                    'Title取得
                    ReturnCode = USBCtr.CommandCtr_String("GT" & TitleNumber.ToString("D4"), Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                Case 1
                    'Title取得
                    ResString = USBCtr.Binary2String(Response)

                    'Title
                    Key = ResString.Substring(0, 16).Replace(Chr(0), "")

                    'Value個數取得
                    SelectCount = Integer.Parse(ResString.Substring(17, 4))

                    ' The list was just cleared, so SelectedIndex is -1 and a count of 5 shows "[
                    ' 0/5 ]".
                    Group_MemoryData.Text = My.Resources.MyResources.ReString_MemoryData & " [ " & IIf(ListBox_LinkValue.SelectedIndex = -1, "0", "1").ToString & "/" & SelectCount.ToString & " ]"

                    If SelectCount > 0 Then
                        ProgressBar.Minimum = 0
                        ProgressBar.Maximum = SelectCount
                        ProgressBar.Value = ProgressBar.Minimum

                        ' Each line reads key, three-digit record number, angle and value. Key
                        ' "LAMP", record 3 at DEG_2 gives "LAMP_003_02" plus the unit text; any
                        ' other angle gives "10".
                        For LoadCount = 1 To SelectCount

                            'Value取得
                            Call Get_TcpValue(TitleNumber, LoadCount, MeasResult)

                            'Key取得
                            Str = Key & "_" & LoadCount.ToString("D3") & "_" & CStr(IIf(MeasResult.Angle = DEG_TYPE.DEG_2, "02", "10")) & My.Resources.MyResources.ReString_ViewAngle_Unit

                            ' A Tcp above CALCUL_NG_CHK_VALUE is shown as "---K" instead of a
                            ' number.
                            If MeasResult.Tcp > CALCUL_NG_CHK_VALUE Then
                                Str = Str & "_---K"
                            Else
                                ' Ambient mode uses the ambient CCT limits. Every other mode uses
                                ' the flash limits.
                                If MeasResult.MeasMode = MEAS_MODE.MODE_AMBIENT Then
                                    Str = Str & "_" & StringConvert(MeasResult.Tcp, LimitoLowCCT_Ambient, LimitoHighCCT_Ambient, 0, "K")
                                Else
                                    Str = Str & "_" & StringConvert(MeasResult.Tcp, LimitoLowCCT_Flash, LimitoHighCCT_Flash, 0, "K")
                                End If
                            End If

                            'Value存檔
                            Call ListBox_LinkValue.Items.Add(Str)
                            ProgressBar.Value = LoadCount
                        Next

                    End If
            End Select
            '-----------------------------------------------------------------------------------------------
            If ReturnCode = 0 Then
                Index = Index + 1
            Else
                Exit Do
            End If
        Loop Until Index >= 2

        ' Clearing the list dropped any selection, so OK waits until a record is picked again.
        Button_OK.Enabled = False

        Cursor.Current = Cursors.Default

    End Sub

    Private Sub ListBox_Title_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox_Title.SelectedIndexChanged
        If ListBox_Title.SelectedIndex >= 0 Then
            ' The meter numbers titles from 1, so list position 0 is title 1.
            Call Get_MemoryTitleLinkData(ListBox_Title.SelectedIndex + 1)
        End If
    End Sub

    Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click
        ' The values are read before the form closes, so PresetValue is filled by the time
        ' ShowDialog returns. A failed read returns Cancel, so the caller keeps its preset.
        If Get_MemoryValue((ListBox_Title.SelectedIndex + 1), (ListBox_LinkValue.SelectedIndex + 1)) = False Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
        Call Me.Close()
    End Sub

    Private Sub ListBox_LinkValue_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox_LinkValue.SelectedIndexChanged
        If ListBox_LinkValue.SelectedIndex >= 0 Then
            ' OK is enabled only once a record is selected.
            Button_OK.Enabled = True

            ' This runs only when SelectedIndex is 0 or more, so the IIf always yields "1", e.g.
            ' "[ 1/5 ]".
            Group_MemoryData.Text = My.Resources.MyResources.ReString_MemoryData & " [ " & IIf(ListBox_LinkValue.SelectedIndex = -1, "0", "1").ToString & "/" & ListBox_LinkValue.Items.Count.ToString & " ]"
        End If
    End Sub

    Private Sub Button_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Cancel.Click

        ' Closes without reading anything, so PresetValue is left as it was.
        Call Me.Close()

    End Sub

    ''' <summary>
    ''' Title 2, record 5 sends "GA0002,0005". The reply text is appended to "MR" as the next
    ''' command, and the binary answer to that is decoded. Returns True only when all three steps
    ''' returned 0.
    ''' </summary>
    Private Function Get_MemoryValue(ByVal TitleID As Integer, ByVal LinkID As Integer) As Boolean
        Dim Index As Integer
        Dim SpectralCount As Integer
        Dim PeakValue As Single
        Dim WaveValue As Single
        Dim ReturnCode As Long

        Index = 0
        Do
            Select Case Index
                Case 0
                    'Vlaue取得(Data:Ascii)
                    ReturnCode = USBCtr.CommandCtr_String("GA" & TitleID.ToString("D4") & "," & LinkID.ToString("D4"), Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                Case 1
                    ResString = USBCtr.Binary2String(Response)
                    'Value取得(Data:Binary)
                    ReturnCode = USBCtr.CommandCtr_String("MR" & ResString, Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                Case 2
                    ResString = USBCtr.Binary2String(Response)
                    'Value取得
                    PresetValue.Tcp.Tcp = Change_Binary2Single(50)
                    PresetValue.Tcp.Delta_uv = Change_Binary2Single(55)
                    PresetValue.Lux = Change_Binary2Single(271)
                    PresetValue.Fc_Cd = Change_Binary2Single(276)
                    PresetValue.TristimulusValue.X_Value = Change_Binary2Double(281)
                    PresetValue.TristimulusValue.Y_Value = Change_Binary2Double(290)
                    PresetValue.TristimulusValue.Z_Value = Change_Binary2Double(299)
                    PresetValue.CIE1931.x_Value = Change_Binary2Single(308)
                    PresetValue.CIE1931.y_Value = Change_Binary2Single(313)
                    ' z is not read but derived: x 0.3127 and y 0.3290 give z 0.3583.
                    PresetValue.CIE1931.z_Value = 1 - PresetValue.CIE1931.x_Value - PresetValue.CIE1931.y_Value
                    PresetValue.CIE1960.u_Value = Change_Binary2Single(318)
                    PresetValue.CIE1960.v_Value = Change_Binary2Single(323)
                    PresetValue.CIE1976.ud_Value = Change_Binary2Single(328)
                    PresetValue.CIE1976.vd_Value = Change_Binary2Single(333)
                    PresetValue.DominantWL.DWL = Change_Binary2Single(338)
                    PresetValue.DominantWL.ExcitationPurity = Change_Binary2Single(343)
                    PresetValue.CRI.Ra = Change_Binary2Single(348)
                    ' Ri(0) to Ri(14) follow each other 5 positions apart, from 353 to 423.
                    PresetValue.CRI.Ri(0) = Change_Binary2Single(353)
                    PresetValue.CRI.Ri(1) = Change_Binary2Single(358)
                    PresetValue.CRI.Ri(2) = Change_Binary2Single(363)
                    PresetValue.CRI.Ri(3) = Change_Binary2Single(368)
                    PresetValue.CRI.Ri(4) = Change_Binary2Single(373)
                    PresetValue.CRI.Ri(5) = Change_Binary2Single(378)
                    PresetValue.CRI.Ri(6) = Change_Binary2Single(383)
                    PresetValue.CRI.Ri(7) = Change_Binary2Single(388)
                    PresetValue.CRI.Ri(8) = Change_Binary2Single(393)
                    PresetValue.CRI.Ri(9) = Change_Binary2Single(398)
                    PresetValue.CRI.Ri(10) = Change_Binary2Single(403)
                    PresetValue.CRI.Ri(11) = Change_Binary2Single(408)
                    PresetValue.CRI.Ri(12) = Change_Binary2Single(413)
                    PresetValue.CRI.Ri(13) = Change_Binary2Single(418)
                    PresetValue.CRI.Ri(14) = Change_Binary2Single(423)

                    '------------------------------------------------------------------------------------------------------------------
                    'PeakWL
                    WaveValue = 0
                    PeakValue = 0
                    ' The spectrum holds WAVELENGTH_1NM_COUNT values 4 positions apart, starting
                    ' at 753. The strict < keeps the first of equal maxima, and a maximum at index
                    ' 100 gives WAVELENGTH_MIN + 100. If no value is above 0, PeakWL keeps its
                    ' previous value.
                    For SpectralCount = 0 To WAVELENGTH_1NM_COUNT - 1
                        WaveValue = Change_Binary2Single(753 + (SpectralCount * 4))
                        If PeakValue < WaveValue Then
                            PeakValue = WaveValue
                            PresetValue.PeakWL = WAVELENGTH_MIN + SpectralCount
                        End If
                    Next SpectralCount

                    ' PPFD lies past the end of the spectrum block.
                    PresetValue.PPFD = Change_Binary2Single(2376)
            End Select
            '-----------------------------------------------------------------------------------------------
            If ReturnCode = 0 Then
                Index = Index + 1
            Else
                Exit Do
            End If
        Loop Until Index >= 3

        ' If any command fails, step 2 never runs, so PresetValue is left unchanged.
        Return (ReturnCode = 0)
    End Function


End Class
