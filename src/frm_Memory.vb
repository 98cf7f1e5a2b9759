' Lists the measurement records held in a connected instrument's memory, grouped under titles, and
' lets the user preview, delete or export them. On load the form sizes the spectrum arrays in the
' shared MonitorValue, reads the illuminance unit and light-source setting over USBCtr, and fills
' the title list. Picking a title fills the link list, and the selection there drives the enabled
' state of every button through ListBox_LinkValue_SelectedIndexChanged. Get_MemoryValue reads one
' record into MonitorValue, which Preview and Save use before opening frm_Monitor, and
' Save_MemoryValue writes a CSV plus the chosen chart images for each record. Device exchanges run
' as small Sequence state machines that step forward while the return code is zero and jump past
' the last step on any failure.
Imports System.IO
Imports C700_Utility.mdl_Global
Imports C700_Utility.Class_USBCtr

Public Class frm_Memory

#Region "Memory Manage Form Control"
    ''' <summary>
    ''' Must run before any record is read: Get_MemoryValue writes the spectrum, relative intensity
    ''' and Ri arrays by index, and they are only ReDimmed here. The device exchange is a five-step
    ''' Sequence walk: send IUr, parse the unit, send FTr, parse the light-source type, with a jump
    ''' that skips the unit steps for one destination.
    ''' </summary>
    Private Sub frm_Memory_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        Dim Sequence As Integer = 0                  '制御順序番号
        Dim Retry As Integer = 0                     'リトライカウンタ
        Dim CommRc As Long = 0&                      '復帰信号

        Me.Text = My.Resources.MyResources.ReString_MemManag

        '1nm Step Spectrum Items
        MonitorValue.Spectrum_1nmStep.MinWavelength = WAVELENGTH_MIN
        MonitorValue.Spectrum_1nmStep.MaxWavelength = WAVELENGTH_MAX
        MonitorValue.Spectrum_1nmStep.WaveLengthStep = WAVELENGTH_1NM_STEP
        ' Number of samples from Min to Max inclusive at the given step. For instance, a span of
        ' 100 at a step of 5 gives 100 / 5 + 1 = 21 entries. CInt rounds, so a span that is not a
        ' whole multiple of the step still yields a whole count.
        MonitorValue.Spectrum_1nmStep.ValueCount = CInt((MonitorValue.Spectrum_1nmStep.MaxWavelength - MonitorValue.Spectrum_1nmStep.MinWavelength) / MonitorValue.Spectrum_1nmStep.WaveLengthStep + 1)
        ' ReDim without Preserve gives ValueCount entries (upper bound ValueCount - 1) and
        ' discards any values from an earlier load.
        ReDim MonitorValue.Spectrum_1nmStep.Value(MonitorValue.Spectrum_1nmStep.ValueCount - 1)

        '5nm Step Spectrum Items
        MonitorValue.Spectrum_5nmStep.MinWavelength = WAVELENGTH_MIN
        MonitorValue.Spectrum_5nmStep.MaxWavelength = WAVELENGTH_MAX
        MonitorValue.Spectrum_5nmStep.WaveLengthStep = WAVELENGTH_5NM_STEP
        MonitorValue.Spectrum_5nmStep.ValueCount = CInt((MonitorValue.Spectrum_5nmStep.MaxWavelength - MonitorValue.Spectrum_5nmStep.MinWavelength) / MonitorValue.Spectrum_5nmStep.WaveLengthStep + 1)
        ReDim MonitorValue.Spectrum_5nmStep.Value(MonitorValue.Spectrum_5nmStep.ValueCount - 1)

        'Relative Relative Intensity
        MonitorValue.RelativeIntensity.MinWavelength = WAVELENGTH_MIN
        MonitorValue.RelativeIntensity.MaxWavelength = WAVELENGTH_MAX
        MonitorValue.RelativeIntensity.WaveLengthStep = WAVELENGTH_1NM_STEP
        MonitorValue.RelativeIntensity.ValueCount = CInt((MonitorValue.RelativeIntensity.MaxWavelength - MonitorValue.RelativeIntensity.MinWavelength) / MonitorValue.RelativeIntensity.WaveLengthStep + 1)
        ReDim MonitorValue.RelativeIntensity.Value(MonitorValue.RelativeIntensity.ValueCount - 1)

        ' Ri holds CRI_COUNT entries; Get_MemoryValue fills exactly that many from the record, and
        ' the CSV writer reads Ri(0) to Ri(14).
        ReDim MonitorValue.ColorRenditionIndexes.Ri(CRI_COUNT - 1)

        ' Default kept when the unit query is skipped for the Japan destination or when IUr fails,
        ' so later CSV output always has a defined unit choice.
        IllumiUnit = ILLUMI_UNIT_TYPE.LX_ONLY
        With USBCtr
            ' Steps 0 to 4 run in order; each pass advances by one while CommRc stays zero, and
            ' any nonzero return code sets Sequence to 5, which ends the loop and skips the
            ' remaining steps.
            Do While (Sequence <= 4)
                Select Case Sequence
                    Case 0
                        ' Setting 2 here and then adding 1 at the bottom lands on step 3, so the
                        ' Japan destination skips both the IUr command and its parse and goes
                        ' straight to the FTr query.
                        If (DestinationCountry = DESTINATION_COUNTRY.COUNTRY_JAPAN) Then
                            Sequence = 2
                        End If
                    Case 1
                        '照度単位のコマンド送信(L00とLI9確認)
                        CommRc = .CommandCtr_String("IUr", Response, ERROR_TYPE.ERR_CHECK, CMD_TYPE.CMD_NORMAL)
                    Case 2
                        '照度単位データ受信
                        ResString = .Binary2String(Response)
                        ' The reply text is converted as a number into the enum; the parse steps
                        ' do not change CommRc, so they advance on the zero left by the command
                        ' before them.
                        IllumiUnit = CType(ResString, ILLUMI_UNIT_TYPE)
                    Case 3
                        '光源の種別を取得
                        CommRc = .CommandCtr_String("FTr", Response, ERROR_TYPE.ERR_CHECK, CMD_TYPE.CMD_NORMAL)
                    Case 4
                        '光源の種別
                        ResString = .Binary2String(Response)
                        ' ftcdMonitor is later checked by Save_MemoryValueCSV to decide whether
                        ' the illuminance unit choice applies at all.
                        ftcdMonitor = CType(ResString, FT_CD_CTR)
                End Select
                ' A failed IUr leaves both IllumiUnit and ftcdMonitor at whatever they held
                ' before; a failed FTr leaves only ftcdMonitor unchanged.
                If (CommRc = 0) Then Sequence += 1 Else Sequence = 5
            Loop
        End With

        '-------------------------------------------------
        '表示機種によってボタンコントロール
        '-------------------------------------------------
        '軒並みCL-70Fと異なるため、切り分け
        If (ModelType <> MODEL_CODE.MODEL_C7000) Then
            Check_xyColorDiagram.Visible = False
            Check_udvdColorDiagram.Visible = False
        Else
            'C7000はホワイトバランスを表示しない
            Check_WhiteBalance.Visible = False
        End If

        'デフォルト選択
        Combo_SaveImageType.SelectedIndex = 0

        'メモリータイトル取得
        Get_MemoryTitle()

    End Sub

    ''' <summary>
    ''' Shows the links of the chosen title and then refreshes button states; the title number sent
    ''' to the device is the list index plus 1.
    ''' </summary>
    Private Sub ListBox_Title_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ListBox_Title.SelectedIndexChanged
        If ListBox_Title.SelectedIndex >= 0 Then
            'タイトルリンクデータを表示
            Get_MemoryTitleLinkData((ListBox_Title.SelectedIndex + 1))
            Button_TitleDelete.Enabled = True
        End If

        ' Called with Nothing arguments only to recompute the enabled buttons; the handler uses
        ' neither argument.
        ListBox_LinkValue_SelectedIndexChanged(Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' Central place for button states, in three cases: no title selected disables everything, a
    ''' title with no link selected allows only Select All, and a link selection enables buttons by
    ''' count. Every other handler calls this after changing either list.
    ''' </summary>
    Private Sub ListBox_LinkValue_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ListBox_LinkValue.SelectedIndexChanged
        If (ListBox_Title.SelectedIndex >= 0) Then
            If (ListBox_LinkValue.SelectedIndex >= 0) Then
                With ListBox_LinkValue
                    ' Heading shows selected over total, e.g. 2 of 5 links selected gives " [ 2/5
                    ' ]" after the resource text.
                    GroupBox_Index.Text = My.Resources.MyResources.ReString_MemoryData & " [ " & .SelectedItems.Count.ToString & "/" & .Items.Count.ToString & " ]"
                    ' Select All is offered until every link is selected, Clear All and Save as
                    ' soon as one is.
                    Button_SelectAll.Enabled = IIf(.SelectedItems.Count = .Items.Count, False, True)
                    Button_ClearAll.Enabled = IIf(.SelectedItems.Count = 0, False, True)
                    ' Preview and single-value delete act on SelectedIndices(0), so they are
                    ' enabled only when exactly one link is selected.
                    Button_Preview.Enabled = IIf(.SelectedItems.Count = 1, True, False)
                    Button_ValueDelete.Enabled = IIf(.SelectedItems.Count = 1, True, False)
                    Button_Save.Enabled = IIf(.SelectedItems.Count = 0, False, True)
                    Save_Option.Enabled = IIf(.SelectedItems.Count = 0, False, True)
                End With
            Else
                ' A title is chosen but no link: only Select All makes sense.
                Button_SelectAll.Enabled = True
                Button_ClearAll.Enabled = False
                Button_Preview.Enabled = False
                Button_ValueDelete.Enabled = False
                Button_Save.Enabled = False
                Save_Option.Enabled = False
            End If
        Else
            ' No title chosen, which is also the state right after Get_MemoryTitle rebuilds the
            ' list.
            Button_SelectAll.Enabled = False
            Button_ClearAll.Enabled = False
            Button_Preview.Enabled = False
            Button_ValueDelete.Enabled = False
            Button_Save.Enabled = False
            Save_Option.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected title and all its links on the device with one EM0 command, then
    ''' rebuilds the title list.
    ''' </summary>
    Private Sub Button_TitleDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_TitleDelete.Click
        Dim Sequence As Integer                     '制御順序番号
        Dim CommRc As Long = 0&                     '復帰信号

        ' Button2 makes No the default answer, so pressing Enter does not delete.
        If (MessageBox.Show(My.Resources.MyResources.ReString_MemoryDelete_1 & vbCrLf & My.Resources.MyResources.ReString_OKCheck, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes) Then
            Cursor.Current = Cursors.WaitCursor

            Sequence = 0
            Do While (Sequence <= 1)
                Select Case Sequence
                    Case 0
                        ' Title number is the list index plus 1, zero-padded to four digits: index
                        ' 2 sends "EM0,0003".
                        CommRc = USBCtr.CommandCtr_String("EM0," & (ListBox_Title.SelectedIndex + 1).ToString("D4"), Response, ERROR_TYPE.ERR_CHECK, CMD_TYPE.CMD_NORMAL)
                End Select
                ' One-step sequence: the loop ends after the command whether it succeeded or
                ' failed.
                If (CommRc = 0) Then Sequence += 1 Else Sequence = 2
            Loop

            'メモリータイトル取得
            Get_MemoryTitle()
            Button_TitleDelete.Enabled = False
            Cursor.Current = Cursors.Default
        End If

        ' With both lists just cleared, this disables every value button.
        ListBox_LinkValue_SelectedIndexChanged(Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' Loads the single selected record and shows it in a modal frm_Monitor.
    ''' </summary>
    Private Sub Button_Preview_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Preview.Click
        ' Title comes from the link list text, since Get_MemoryValue does not set it; it is
        ' assigned before the read.
        MonitorValue.Title = ListBox_LinkValue.SelectedItems.Item(0).ToString
        ' Both numbers are 1-based on the device. If the read fails no dialog is opened.
        If (Get_MemoryValue((ListBox_Title.SelectedIndex + 1), (ListBox_LinkValue.SelectedIndices(0) + 1)) = False) Then Exit Sub

        Dim Monitor As New frm_Monitor

        Cursor.Current = Cursors.WaitCursor
        ' Initilize_Form is called only after MonitorValue has been filled by the read above; the
        ' form is disposed once the modal dialog closes.
        Monitor.Initilize_Form()
        Cursor.Current = Cursors.Default
        Monitor.ShowDialog()
        Monitor.Dispose()
    End Sub

    ''' <summary>
    ''' Deletes one link. When it is the title's only link the whole title is removed instead,
    ''' otherwise its stored address is looked up and that one record is erased.
    ''' </summary>
    Private Sub Button_ValueDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_ValueDelete.Click
        Dim Sequence As Integer                     '制御順序番号
        Dim CommRc As Long = 0&                     '復帰信号

        If (MessageBox.Show(My.Resources.MyResources.ReString_MemoryDelete_2 & vbCrLf & My.Resources.MyResources.ReString_OKCheck, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes) Then
            Cursor.Current = Cursors.WaitCursor

            ' Deleting the last link uses the same EM0 title delete as Button_TitleDelete_Click
            ' and then rebuilds the title list.
            If (ListBox_LinkValue.Items.Count = 1) Then
                Sequence = 0
                Do While (Sequence <= 1)
                    Select Case Sequence
                        Case 0
                            CommRc = USBCtr.CommandCtr_String("EM0," & (ListBox_Title.SelectedIndex + 1).ToString("D4"), Response, ERROR_TYPE.ERR_CHECK, CMD_TYPE.CMD_NORMAL)
                    End Select
                    If (CommRc = 0) Then Sequence += 1 Else Sequence = 2
                Loop

                'メモリータイトル取得
                Get_MemoryTitle()

            Else
                Sequence = 0
                Do While (Sequence <= 1)
                    Select Case Sequence
                        Case 0
                            ' Step 0 asks GA for the stored address of title and link, e.g. title
                            ' index 0, link index 4 sends "GA0001,0005". Step 1 passes the first
                            ' four characters of that reply to EM1.
                            CommRc = USBCtr.CommandCtr_String("GA" & (ListBox_Title.SelectedIndex + 1).ToString("D4") & "," & (ListBox_LinkValue.SelectedIndices(0) + 1).ToString("D4"), Response, ERROR_TYPE.ERR_CHECK, CMD_TYPE.CMD_NORMAL)
                        Case 1
                            ResString = USBCtr.Binary2String(Response)
                            ' Runs only when GA succeeded, because a failed step 0 jumps Sequence
                            ' to 2.
                            CommRc = USBCtr.CommandCtr_String("EM1," & ResString.Substring(0, 4), Response, ERROR_TYPE.ERR_CHECK, CMD_TYPE.CMD_NORMAL)
                    End Select
                    If (CommRc = 0) Then Sequence += 1 Else Sequence = 2
                Loop
            End If

            ' After a whole-title delete the title list has been rebuilt with nothing selected, so
            ' this reload is skipped.
            If (ListBox_Title.SelectedIndex <> -1) Then
                'タイトルリンクデータを表示
                Get_MemoryTitleLinkData((ListBox_Title.SelectedIndex + 1))
            End If
            ' The link list has been reloaded or cleared, so no single-selection action can stay
            ' enabled.
            Button_Preview.Enabled = False
            Button_ValueDelete.Enabled = False
            Button_ClearAll.Enabled = False
            Cursor.Current = Cursors.Default
        End If

        ListBox_LinkValue_SelectedIndexChanged(Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' Asks for a folder and exports every selected record there, one CSV plus the ticked charts
    ''' each, with a progress bar and count label.
    ''' </summary>
    Private Sub Button_Save_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Save.Click
        Dim FolderDialog As New System.Windows.Forms.FolderBrowserDialog

        ' Default start folder under My Documents, used when no folder has been remembered yet.
        Dim SaveDir As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\DRADEVIO\CL-70F"
        If (My.Settings.SaveDir_1 <> "") Then SaveDir = My.Settings.SaveDir_1
        ' The first two characters are taken as the drive, e.g. "D:". A remembered folder on a
        ' drive that no longer exists falls back to the default.
        If (Directory.Exists(SaveDir.Substring(0, 2)) = False) Then
            ' 指定されたドライブが存在しない場合，「マイドキュメント」の指定に戻す
            SaveDir = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\DRADEVIO\CL-70F"
        Else
            If (Directory.Exists(SaveDir) = False) Then
                ' Only reached when the drive exists but the folder does not.
                Dim UsbDrive As New DriveInfo(SaveDir.Substring(0, 2))
                ' A missing folder on a removable or network drive falls back to the default
                ' instead of being recreated there; on other drive types the folder is created.
                If ((UsbDrive.DriveType = DriveType.Removable) Or (UsbDrive.DriveType = DriveType.Network)) Then
                    ' USBメモリやネットワークを含むドライブを指定している場合，「マイドキュメント」の指定に戻す
                    SaveDir = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\DRADEVIO\CL-70F"
                Else
                    ' 指定されたフォルダがない場合（たとえば新規ディスクの場合）は新規作成する
                    Directory.CreateDirectory(SaveDir)
                End If
            End If
        End If

        ' 移動先のフォルダがない場合は新規作成する
        If (Directory.Exists(SaveDir) = False) Then Directory.CreateDirectory(SaveDir)

        Dim ListCount As Integer
        With FolderDialog
            '上部に表示する説明テキストを指定する
            .Description = My.Resources.MyResources.ReString_FolderSelect
            'ルートフォルダを指定する
            ' デフォルトでDesktop
            .RootFolder = Environment.SpecialFolder.Desktop
            '最初に選択するフォルダを指定する
            ' RootFolder以下にあるフォルダである必要がある
            .SelectedPath = SaveDir
            ' ユーザーが新しいフォルダを作成できるようにする
            ' デフォルトでTrue
            .ShowNewFolderButton = True
            'ダイアログを表示する
            If .ShowDialog(Me) = DialogResult.OK Then
                Cursor.Current = Cursors.WaitCursor
                ' Disabling the form keeps the list selection fixed while the loop indexes it.
                Me.Enabled = False

                SaveProgressBar.Minimum = 0
                ' Maximum is the number of selected records, so the bar fills one step per saved
                ' record.
                SaveProgressBar.Maximum = ListBox_LinkValue.SelectedIndices.Count
                SaveProgressBar.Value = 0

                ' SelectedItems and SelectedIndices are read with the same ListCount, so the title
                ' used as the file name matches the record being read.
                For ListCount = 0 To ListBox_LinkValue.SelectedIndices.Count - 1

                    ' Shows progress such as "3/7"; the status strip is refreshed by hand because
                    ' the loop keeps the UI thread busy.
                    Label_SaveCount.Text = (ListCount + 1).ToString & "/" & SaveProgressBar.Maximum.ToString
                    StatusStrip1.Refresh()

                    ' The list text becomes both the record title in the CSV and the base file
                    ' name in Save_MemoryValue.
                    MonitorValue.Title = ListBox_LinkValue.SelectedItems.Item(ListCount).ToString
                    If (Get_MemoryValue((ListBox_Title.SelectedIndex + 1), (ListBox_LinkValue.SelectedIndices(ListCount) + 1)) = False) Then Exit For
                    ' The first failed read or file stops the export, and readings after it are not saved.
                    ' The bar stays at the count already done, and the chosen folder is still
                    ' remembered.
                    If (Save_MemoryValue(.SelectedPath, MonitorValue.Title, MonitorValue.DegType) = False) Then Exit For
                    ' Advanced only after both the read and the save succeeded.
                    SaveProgressBar.Value = (ListCount + 1)
                Next ListCount

                ' フォルダが指定されたときは値を記録
                My.Settings.SaveDir_1 = .SelectedPath
                ' Reached after a normal finish or an early Exit For alike, so the form is always
                ' re-enabled once the dialog returned OK.
                Me.Enabled = True
                Cursor.Current = Cursors.Default
            End If
            ' Disposed inside the With block whether or not the user chose a folder.
            .Dispose()
        End With

    End Sub

    ''' <summary>
    ''' Selects every link, updates the count heading, then refreshes the buttons.
    ''' </summary>
    Private Sub Button_SelectAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_SelectAll.Click
        Dim DataCount As Integer
        With ListBox_LinkValue
            For DataCount = 0 To (ListBox_LinkValue.Items.Count - 1)
                .SetSelected(DataCount, True)
            Next
            ' Same heading format as the selection handler, e.g. " [ 5/5 ]" after selecting all
            ' five.
            GroupBox_Index.Text = My.Resources.MyResources.ReString_MemoryData & " [ " & .SelectedItems.Count.ToString & "/" & .Items.Count.ToString & " ]"
        End With
        ListBox_LinkValue_SelectedIndexChanged(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Deselects every link; the refresh afterwards falls into the no-link-selected case.
    ''' </summary>
    Private Sub Button_ClearAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_ClearAll.Click
        Dim DataCount As Integer
        With ListBox_LinkValue
            For DataCount = 0 To (ListBox_LinkValue.Items.Count - 1)
                .SetSelected(DataCount, False)
            Next
            GroupBox_Index.Text = My.Resources.MyResources.ReString_MemoryData & " [ " & .SelectedItems.Count.ToString & "/" & .Items.Count.ToString & " ]"
        End With
        ListBox_LinkValue_SelectedIndexChanged(Nothing, Nothing)
    End Sub
#End Region

#Region "Memory Manage Functions"
    ''' <summary>
    ''' Rebuilds the title list from the device: MI returns the title count, then one GT command per
    ''' title returns its name. Both lists are cleared first, so every caller ends with nothing
    ''' selected.
    ''' </summary>
    Private Sub Get_MemoryTitle()
        Dim Sequence As Integer = 0             '制御順序番号
        Dim MemTitleCount As Integer = 0        'タイトル件数
        Dim CommRc As Long = 0&                 '復帰信号

        Dim OneHit As Integer

        Cursor.Current = Cursors.WaitCursor

        ' Clearing here also drops any selection, which is why callers refresh the buttons
        ' afterwards.
        ListBox_Title.Items.Clear()
        ListBox_LinkValue.Items.Clear()

        ' Reset before the device is asked, so a failed MI still leaves a consistent heading.
        GroupBox_Index.Text = My.Resources.MyResources.ReString_MemoryData & " [ 0/0 ]"

        Sequence = 0
        With USBCtr
            Do While (Sequence <= 1)
                Select Case Sequence
                        '-------------------------------
                        ' タイトル件数取得
                        '-------------------------------
                    Case 0
                        ' Step 0 asks for the memory summary; its reply is parsed in step 1.
                        CommRc = .CommandCtr_String("MI", Response, ERROR_TYPE.ERR_CHECK, CMD_TYPE.CMD_NORMAL)
                    Case 1
                        ' Null characters are removed before slicing. The title count is the four
                        ' characters starting at offset 10, e.g. "0012" gives 12; Integer.Parse
                        ' throws if those characters are not digits.
                        ResString = .Binary2String(Response).Replace(vbNullChar, "")
                        MemTitleCount = Integer.Parse(ResString.Substring(10, 4))
                        GroupBox_Title.Text = My.Resources.MyResources.ReString_MemoryTitle & " [ " & MemTitleCount.ToString & " ]"
                        '-------------------------------
                        ' タイトル取得処理
                        '-------------------------------
                        If (MemTitleCount > 0) Then
                            ' Titles are numbered from 1, so title n is at list index n - 1, the
                            ' mapping every handler relies on when adding 1 to SelectedIndex.
                            For OneHit = 1 To MemTitleCount
                                CommRc = .CommandCtr_String("GT" & OneHit.ToString("D4"), Response, ERROR_TYPE.ERR_CHECK, CMD_TYPE.CMD_NORMAL)
                                ' A failed GT stops the loop and leaves CommRc nonzero, so
                                ' Sequence jumps to 2; titles added before the failure stay in the
                                ' list.
                                If (CommRc <> 0) Then Exit For
                                ' The name is the first 16 characters of the reply, with padding
                                ' nulls removed.
                                ListBox_Title.Items.Add(.Binary2String(Response).Substring(0, 16).Replace(vbNullChar, ""))
                            Next OneHit
                        End If
                End Select
                If (CommRc = 0) Then Sequence += 1 Else Sequence = 2
            Loop
        End With

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Fills the link list for one 1-based title. GT returns the title name and link count, and
    ''' each link gets a label built from its colour temperature, read through Get_TcpValue.
    ''' </summary>
    Private Sub Get_MemoryTitleLinkData(ByVal TitleNumber As Integer)
        Dim Sequence As Integer = 0                             '制御順序番号
        Dim CommRc As Long = 0&                                 '復帰信号
        Dim LinkTitle As String                                 'メモリタイトル名（フルパス）
        Dim LinkCount, OneHit As Integer                        'メモリ件数
        Dim TcpValue As StrucMemoryValue

        Dim OneColor As String

        Cursor.Current = Cursors.WaitCursor

        ' Cleared before the device call, so a failed GT leaves an empty list.
        ListBox_LinkValue.Items.Clear()

        Sequence = 0
        With USBCtr
            Do While (Sequence <= 1)
                Select Case Sequence
                        '-------------------------------
                        ' リンク件数取得
                        '-------------------------------
                    Case 0
                        ' Step 0 sends GT with the four-digit title number, e.g. title 3 sends
                        ' "GT0003".
                        CommRc = .CommandCtr_String("GT" & TitleNumber.ToString("D4"), Response, ERROR_TYPE.ERR_CHECK, CMD_TYPE.CMD_NORMAL)
                    Case 1
                        ResString = .Binary2String(Response)

                        ' Name is characters 0 to 15 and the link count the four characters
                        ' starting at 17; character 16 is not read.
                        LinkTitle = ResString.Substring(0, 16).Replace(vbNullChar, "")
                        LinkCount = Integer.Parse(ResString.Substring(17, 4))

                        ' Heading starts at zero selected; the selection handler updates it later.
                        GroupBox_Index.Text = My.Resources.MyResources.ReString_MemoryData & " [ 0/" & LinkCount.ToString & " ]"

                        '-------------------------------
                        ' リンク取得処理
                        '-------------------------------
                        If (LinkCount > 0) Then
                            ' The save progress bar is reused to show loading progress over the
                            ' links.
                            SaveProgressBar.Minimum = 0
                            SaveProgressBar.Maximum = LinkCount
                            SaveProgressBar.Value = SaveProgressBar.Minimum

                            For OneHit = 1 To LinkCount
                                ' Called for every link in order; its return value is not checked,
                                ' so a link always gets a label from whatever TcpValue holds
                                ' afterwards.
                                Get_TcpValue(TitleNumber, OneHit, TcpValue)
                                OneColor = LinkTitle & "_"

                                ' Label for every model except MODEL_CODE.MODEL_C7000: title,
                                ' two-digit link number and the converted temperature with unit K,
                                ' e.g. "ROOM_03_" followed by StringConvert's text. Ambient mode
                                ' uses the ambient limits, every other mode the flash limits.
                                If (ModelType <> MODEL_CODE.MODEL_C7000) Then
                                    OneColor = LinkTitle & "_"
                                    If (TcpValue.MeasMode = MEAS_MODE.MODE_AMBIENT) Then
                                        OneColor &= OneHit.ToString("D2") & "_" & StringConvert(TcpValue.Tcp, LimitoLowCCT_Ambient, LimitoHighCCT_Ambient, 0, "K")
                                    Else
                                        OneColor &= OneHit.ToString("D2") & "_" & StringConvert(TcpValue.Tcp, LimitoLowCCT_Flash, LimitoHighCCT_Flash, 0, "K")
                                    End If
                                Else
                                    ' MODEL_CODE.MODEL_C7000 label: title, three-digit link number
                                    ' and "02" for 2-degree or "10" otherwise, followed by the
                                    ' view-angle unit text, e.g. "ROOM_003_10" plus that unit.
                                    OneColor = LinkTitle & "_" & OneHit.ToString("D3") & "_" & IIf(TcpValue.Angle = DEG_TYPE.DEG_2, "02", "10") & My.Resources.MyResources.ReString_ViewAngle_Unit
                                    ' A temperature above CALCUL_NG_CHK_VALUE is shown as "_---K"
                                    ' instead of a number.
                                    If (TcpValue.Tcp > CALCUL_NG_CHK_VALUE) Then
                                        OneColor &= "_---K"
                                    Else
                                        If (TcpValue.MeasMode = MEAS_MODE.MODE_AMBIENT) Then
                                            OneColor &= "_" & StringConvert(TcpValue.Tcp, LimitoLowCCT_Ambient, LimitoHighCCT_Ambient, 0, "K")
                                        Else
                                            OneColor &= "_" & StringConvert(TcpValue.Tcp, LimitoLowCCT_Flash, LimitoHighCCT_Flash, 0, "K")
                                        End If
                                    End If
                                End If

                                ' Links are added in device order, so list index plus 1 is the
                                ' link number used by GA.
                                ListBox_LinkValue.Items.Add(OneColor)
                                ' Value equals the number of links labelled so far.
                                SaveProgressBar.Value = OneHit
                            Next OneHit
                        End If
                End Select
                If (CommRc = 0) Then Sequence += 1 Else Sequence = 2
            Loop
        End With

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Reads one reading into MonitorValue. GA returns its stored address, MR with that address
    ''' returns the record, and the record is decoded by fixed character offsets. False when a
    ''' command failed.
    ''' </summary>
    Private Function Get_MemoryValue(ByVal TitleID As Integer, ByVal LinkID As Integer) As Boolean
        Dim Sequence As Integer = 0             '制御順序番号
        Dim CommRc As Long = 0&                 '復帰信号
        Dim DataCount As Integer

        Sequence = 0
        ' Three steps: GA finds the address, MR reads the record at that address, and step 2
        ' decodes it. Failure in step 0 or 1 skips decoding, so MonitorValue keeps the previous
        ' record's values.
        Do While (Sequence <= 2)
            Select Case Sequence
                Case 0
                    CommRc = USBCtr.CommandCtr_String("GA" & TitleID.ToString("D4") & "," & LinkID.ToString("D4"), Response, ERROR_TYPE.ERR_CHECK, CMD_TYPE.CMD_NORMAL)
                Case 1
                    ResString = USBCtr.Binary2String(Response)
                    ' The whole GA reply text is appended to MR as its argument.
                    CommRc = USBCtr.CommandCtr_String("MR" & ResString, Response, ERROR_TYPE.ERR_CHECK, CMD_TYPE.CMD_NORMAL)
                Case 2
                    ResString = USBCtr.Binary2String(Response)

                    ' Fields are read by fixed offset: each single-precision value starts 5
                    ' characters after the previous one (36, 41 and so on), each double 9
                    ' characters after it (281, 290, 299).
                    MonitorValue.DegType = CType(Integer.Parse(Change_Binary2String(5, 1)), DEG_TYPE)
                    MonitorValue.LinkNumber = Integer.Parse(Change_Binary2String(24, 4))
                    MonitorValue.MonitorMode = Integer.Parse(Change_Binary2String(29, 1))
                    MonitorValue.YAxis = Integer.Parse(Change_Binary2String(31, 2))
                    MonitorValue.WBAxis.LB_Step = Integer.Parse(Change_Binary2String(34, 1))
                    MonitorValue.WBAxis.LB_Max = Change_Binary2Single(36)
                    MonitorValue.WBAxis.CC_Step = Integer.Parse(Change_Binary2String(41, 1))
                    MonitorValue.WBAxis.CC_Max = Change_Binary2Single(43)
                    MonitorValue.LBStep = Integer.Parse(Change_Binary2String(48, 1))
                    MonitorValue.ColorTemperature.Tcp = Change_Binary2Single(50)
                    MonitorValue.ColorTemperature.Delta_uv = Change_Binary2Single(55)
                    ' Derived from the temperature just read: 5000 gives 1000000 / 5000 = 200. A
                    ' temperature of zero gives an infinite Single rather than an exception.
                    MonitorValue.ColorTemperature.InverseTcp = 1000000 / MonitorValue.ColorTemperature.Tcp
                    ' Stored in tens: a field of "0560" gives 5600.
                    MonitorValue.TargetColorTemperature = Integer.Parse(Change_Binary2String(60, 4)) * 10

                    MonitorValue.LB.Value = Change_Binary2Single(65)
                    MonitorValue.LB.CameraFilter = Change_Binary2String(70, 48).Replace(vbNullChar, "")
                    MonitorValue.LB.LightFilter = Change_Binary2String(119, 48).Replace(vbNullChar, "")
                    MonitorValue.CC.Value = Change_Binary2Single(168)
                    Dim RoundVal As Decimal
                    RoundVal = CType(MonitorValue.CC.Value, Decimal)
                    ' One decimal is kept by cutting, not rounding, and Math.Truncate cuts toward
                    ' zero: 1.27 becomes 12.7, then 12, then 1.2, and -1.27 becomes -1.2.
                    MonitorValue.CC.Value = CSng(Math.Truncate(RoundVal * CDec(10))) / 10    '四捨五入するとおかしい
                    MonitorValue.CC.CameraFilter = Change_Binary2String(173, 48).Replace(vbNullChar, "")
                    MonitorValue.CC.LightFilter = Change_Binary2String(222, 48).Replace(vbNullChar, "")

                    MonitorValue.Illuminance.lx = Change_Binary2Single(271)
                    MonitorValue.Illuminance.fc = Change_Binary2Single(276)
                    MonitorValue.Tristimulus.X_Value = Change_Binary2Double(281)
                    MonitorValue.Tristimulus.Y_Value = Change_Binary2Double(290)
                    MonitorValue.Tristimulus.Z_Value = Change_Binary2Double(299)
                    MonitorValue.CIE1931Axis.x_Value = Change_Binary2Single(308)
                    MonitorValue.CIE1931Axis.y_Value = Change_Binary2Single(313)
                    ' z is computed only when x and y are both strictly between 0 and 1; otherwise
                    ' it is set to -2 or 2, values outside that range. For x 0.3127 and y 0.3290,
                    ' z is 1 - 0.3127 - 0.3290 = 0.3583.
                    If ((MonitorValue.CIE1931Axis.x_Value <= 0) Or (MonitorValue.CIE1931Axis.y_Value <= 0)) Then
                        MonitorValue.CIE1931Axis.z_Value = -2
                    Else
                        If ((MonitorValue.CIE1931Axis.x_Value >= 1) Or (MonitorValue.CIE1931Axis.y_Value >= 1)) Then
                            MonitorValue.CIE1931Axis.z_Value = 2
                        Else
                            MonitorValue.CIE1931Axis.z_Value = 1 - MonitorValue.CIE1931Axis.x_Value - MonitorValue.CIE1931Axis.y_Value
                        End If
                    End If

                    MonitorValue.CIE1960Axis.u_Value = Change_Binary2Single(318)
                    MonitorValue.CIE1960Axis.v_Value = Change_Binary2Single(323)
                    MonitorValue.CIE1976Axis.ud_Value = Change_Binary2Single(328)
                    MonitorValue.CIE1976Axis.vd_Value = Change_Binary2Single(333)
                    MonitorValue.DominantWaveLength.DWL = Change_Binary2Single(338)
                    MonitorValue.DominantWaveLength.ExcitationPurity = Change_Binary2Single(343)

                    MonitorValue.ColorRenditionIndexes.Ra = Change_Binary2Single(348)
                    For DataCount = 0 To CRI_COUNT - 1
                        ' Each Ri value is 5 characters after the previous, so Ri(0) is at 353 and
                        ' Ri(2) at 363.
                        MonitorValue.ColorRenditionIndexes.Ri(DataCount) = Change_Binary2Single(353 + DataCount * 5)
                    Next DataCount

                    ' These loops use the COUNT constants while Load sized the arrays from
                    ' ValueCount, so the two must give the same number of entries. Wavelength is
                    ' computed, not read: entry 3 is WAVELENGTH_MIN plus three steps.
                    For DataCount = 0 To WAVELENGTH_5NM_COUNT - 1
                        MonitorValue.Spectrum_5nmStep.Value(DataCount).Wavelength = WAVELENGTH_MIN + WAVELENGTH_5NM_STEP * DataCount
                        ' Spectrum values are 4 characters apart, unlike the 5-character scalar
                        ' fields above.
                        MonitorValue.Spectrum_5nmStep.Value(DataCount).Intensity = Change_Binary2Single(428 + DataCount * 4)
                    Next DataCount

                    ' Reset so each record searches its own peak.
                    MonitorValue.PeakWaveLength.Intensity = 0
                    MonitorValue.PeakWaveLength.Wavelength = 0
                    For DataCount = 0 To WAVELENGTH_1NM_COUNT - 1
                        MonitorValue.Spectrum_1nmStep.Value(DataCount).Wavelength = WAVELENGTH_MIN + WAVELENGTH_1NM_STEP * DataCount
                        MonitorValue.Spectrum_1nmStep.Value(DataCount).Intensity = Change_Binary2Single(753 + DataCount * 4)
                        ' Strict comparison keeps the first wavelength when two samples share the
                        ' highest intensity. If no sample is above zero, the peak stays at
                        ' intensity 0 and wavelength 0.
                        If (MonitorValue.PeakWaveLength.Intensity < MonitorValue.Spectrum_1nmStep.Value(DataCount).Intensity) Then
                            MonitorValue.PeakWaveLength.Intensity = MonitorValue.Spectrum_1nmStep.Value(DataCount).Intensity
                            MonitorValue.PeakWaveLength.Wavelength = MonitorValue.Spectrum_1nmStep.Value(DataCount).Wavelength
                        End If
                    Next DataCount
                    For DataCount = 0 To WAVELENGTH_1NM_COUNT - 1
                        MonitorValue.RelativeIntensity.Value(DataCount).Wavelength = MonitorValue.Spectrum_1nmStep.Value(DataCount).Wavelength
                        ' Each sample divided by the peak, so the peak sample becomes 1. A peak of
                        ' 0 gives non-finite Single values here rather than an exception.
                        MonitorValue.RelativeIntensity.Value(DataCount).Intensity = MonitorValue.Spectrum_1nmStep.Value(DataCount).Intensity / MonitorValue.PeakWaveLength.Intensity
                    Next DataCount

                    MonitorValue.MeasMode = CType(Integer.Parse(Change_Binary2String(2362, 1)), MEAS_MODE)
                    MonitorValue.DegitalFilm = CType(Integer.Parse(Change_Binary2String(2364, 1)), DIGITAL_FILM)
                    ' PPFD is read only when the reply is long enough to hold its field;
                    ' PPFD_Enable is shared and later decides whether the CSV writes a PPFD row.
                    PPFD_Enable = (Response.Length > 2375)
                    If (PPFD_Enable = True) Then MonitorValue.PPFD = Change_Binary2Single(2376)

            End Select
            ' Step 2 leaves CommRc at the MR result, which is zero, so the loop ends with Sequence
            ' 3 and the function returns True.
            If (CommRc = 0) Then Sequence += 1 Else Sequence = 3
        Loop

        Return (CommRc = 0)
    End Function

    ''' <summary>
    ''' Writes one record's files in fixed order: the CSV, then the spectral, colour rendering,
    ''' white balance, CIE xy and CIE u'v' charts that are ticked. All file names are SavePath, a
    ''' backslash, the record title, and a suffix. The first failure stops the rest and is returned.
    ''' </summary>
    Private Function Save_MemoryValue(ByVal SavePath As String, ByVal SaveFile As String, ByVal DegType As DEG_TYPE) As Boolean
        Dim Sequence As Integer = 0
        ' A fresh, never-shown monitor form per record is used only to render charts and is
        ' disposed before returning.
        Dim MonitorForm As New frm_Monitor
        Dim SaveRc As Boolean = True
        Do While (Sequence <= 6)
            Select Case Sequence
                Case 0
                    '-------------------------------------
                    '色度図データアウトプット
                    '-------------------------------------
                    SaveRc = Save_MemoryValueCSV(SavePath & "\" & SaveFile & ".csv")
                Case 1
                    '-------------------------------------
                    'チャートデータ取得
                    '-------------------------------------
                    MonitorForm.Initilize_Form()
                Case 2
                    '-------------------------------------
                    '分光分布図描画
                    '-------------------------------------
                    If (Check_SpectralDistribution.Checked = True) Then
                        SaveRc = MonitorForm.Save_Chart(frm_Monitor.CHART_TYPE.CHART_SPECTRAL, SavePath & "\" & SaveFile & "_SpectralDistribution", Combo_SaveImageType.SelectedIndex)
                    End If
                Case 3
                    '-------------------------------------
                    '演色棒グラフ描画
                    '-------------------------------------
                    If (Check_ColourRendering.Checked = True) Then
                        SaveRc = MonitorForm.Save_Chart(frm_Monitor.CHART_TYPE.CHART_COLORRENDERING, SavePath & "\" & SaveFile & "_ColorRendering", Combo_SaveImageType.SelectedIndex)
                    End If
                Case 4
                    '-------------------------------------
                    'WBデータチャート描画
                    '-------------------------------------
                    If (Check_WhiteBalance.Checked = True) Then
                        SaveRc = MonitorForm.Save_Chart(frm_Monitor.CHART_TYPE.CHART_WHITEBALANCE, SavePath & "\" & SaveFile & "_WhiteBalance", Combo_SaveImageType.SelectedIndex)
                    End If
                Case 5
                    '-------------------------------------
                    'xy色度図描画
                    '-------------------------------------
                    If (Check_xyColorDiagram.Checked = True) Then
                        ' Both cases save the CIE1931 chart type; only the file suffix differs,
                        ' _CIE1931 for 2-degree records and _CIE1964 otherwise.
                        If (DegType = DEG_TYPE.DEG_2) Then
                            SaveRc = MonitorForm.Save_Chart(frm_Monitor.CHART_TYPE.CHART_CIE1931, SavePath & "\" & SaveFile & "_CIE1931", Combo_SaveImageType.SelectedIndex)
                        Else
                            SaveRc = MonitorForm.Save_Chart(frm_Monitor.CHART_TYPE.CHART_CIE1931, SavePath & "\" & SaveFile & "_CIE1964", Combo_SaveImageType.SelectedIndex)
                        End If
                    End If
                Case 6
                    '-------------------------------------
                    'u'v'色度図描画
                    '-------------------------------------
                    If (Check_udvdColorDiagram.Checked = True) Then
                        SaveRc = MonitorForm.Save_Chart(frm_Monitor.CHART_TYPE.CHART_CIE1976, SavePath & "\" & SaveFile & "_CIE1976", Combo_SaveImageType.SelectedIndex)
                    End If
            End Select
            ' Any false result jumps to 7 and ends the loop.
            If (SaveRc = True) Then Sequence += 1 Else Sequence = 7
        Loop
        MonitorForm.Dispose()
        Return (SaveRc)
    End Function

    ''' <summary>
    ''' Builds the whole CSV as one string of label, Separator and value rows, then writes it in one
    ''' call. Layout differs for MODEL_CODE.MODEL_C7000 and by measurement mode, unit setting and
    ''' view angle; errors are shown in a message box and give False.
    ''' </summary>
    Private Function Save_MemoryValueCSV(ByVal SaveFile As String) As Boolean
        Dim ReturnCode As Boolean = True
        Dim MeasureType As String
        Dim MeasLxs, MeasFCs As String
        Dim TextAll As String
        Dim MemStream As StreamWriter
        Dim ExposureCtr As Boolean
        Dim SpectralCount As Integer

        Try
            ' Append is False, so an existing file of the same name is overwritten.
            MemStream = New StreamWriter(SaveFile, False, System.Text.Encoding.GetEncoding("UTF-8"))
            TextAll = ""
            ExposureCtr = False

            ' Exposure labels and units are the defaults, used for every non-ambient mode.
            MeasureType = My.Resources.MyResources.ReString_Exposure
            MeasLxs = My.Resources.MyResources.ReString_Unitlxs
            MeasFCs = My.Resources.MyResources.ReString_Unitfcs

            '計測日付追加
            TextAll &= My.Resources.MyResources.ReString_Date & Separator & Now.ToString & vbCrLf
            TextAll &= My.Resources.MyResources.ReString_MemoryTitleName & Separator & MonitorValue.Title & vbCrLf & vbCrLf
            '計測モード追加
            TextAll &= My.Resources.MyResources.ReString_MeasMode & Separator
            ' Ambient mode switches the labels to illuminance and sets ExposureCtr, which later
            ' selects the ambient lux and fc limits; other modes only add their mode name.
            Select Case MonitorValue.MeasMode
                Case MEAS_MODE.MODE_AMBIENT
                    ExposureCtr = True
                    TextAll &= My.Resources.MyResources.ReString_MeasMode_Ambient & vbCrLf
                    MeasureType = My.Resources.MyResources.ReString_Illuminance
                    MeasLxs = My.Resources.MyResources.ReString_Unitlx
                    MeasFCs = My.Resources.MyResources.ReString_Unitfc
                Case MEAS_MODE.MODE_CORDLESS
                    TextAll &= My.Resources.MyResources.ReString_MeasMode_Cordless & vbCrLf
                Case MEAS_MODE.MODE_CORDIN
                    TextAll &= My.Resources.MyResources.ReString_MeasMode_Cord & vbCrLf
                Case MEAS_MODE.MODE_RADIO
                    TextAll &= My.Resources.MyResources.ReString_MeasMode_Radio & vbCrLf
            End Select

            ' Every model except MODEL_CODE.MODEL_C7000 writes the film/digital block with LB and
            ' CC filters; MODEL_CODE.MODEL_C7000 writes the view angle, tristimulus and
            ' chromaticity block instead.
            If (ModelType <> MODEL_CODE.MODEL_C7000) Then
                'デジタルフィルム追加
                TextAll &= My.Resources.MyResources.ReString_DegitalFilm & Separator
                Select Case MonitorValue.DegitalFilm
                    Case DIGITAL_FILM.DIGITAL
                        TextAll &= My.Resources.MyResources.ReString_Degital & vbCrLf
                        TextAll &= My.Resources.MyResources.ReString_CCT
                    Case DIGITAL_FILM.FILM
                        TextAll &= My.Resources.MyResources.ReString_Film & vbCrLf
                        TextAll &= My.Resources.MyResources.ReString_PCT
                End Select

                ' The limit pair for the temperature row follows IsAmbient_MonitorValue, not
                ' ExposureCtr.
                If (IsAmbient_MonitorValue() = True) Then
                    TextAll &= " [K]" & Separator & StringConvert_forCSV(MonitorValue.ColorTemperature.Tcp, LimitoLowCCT_Ambient, LimitoHighCCT_Ambient, 0) & vbCrLf
                Else
                    TextAll &= " [K]" & Separator & StringConvert_forCSV(MonitorValue.ColorTemperature.Tcp, LimitoLowCCT_Flash, LimitoHighCCT_Flash, 0) & vbCrLf
                End If
                TextAll &= My.Resources.MyResources.ReString_Deltauv & Separator & StringConvert_forCSV(MonitorValue.ColorTemperature.Delta_uv, LIMITO_LOW_DUV, LIMITO_HIGH_DUV, 4) & vbCrLf
                ' Each path of this unit block writes exactly two lines, either two values or one
                ' value and a blank line, so later rows keep their position whatever the unit.
                ' When ftcdMonitor is FT_CD_DISABLE only lux is written, whatever IllumiUnit
                ' holds.
                If (ftcdMonitor = FT_CD_CTR.FT_CD_DISABLE) Then
                    If (ExposureCtr = True) Then
                        TextAll &= MeasureType & " [" & MeasLxs & "]" & Separator & StringConvert_forCSV_LUX(MonitorValue.Illuminance.lx, LIMITO_LOW_LX, LIMITO_HIGH_LX, ILLUMI_UNIT_TYPE.LX_ONLY) & vbCrLf
                    Else
                        TextAll &= MeasureType & " [" & MeasLxs & "]" & Separator & StringConvert_forCSV_LUX(MonitorValue.Illuminance.lx, LIMITO_LOW_LXS, LIMITO_HIGH_LXS, ILLUMI_UNIT_TYPE.LX_ONLY) & vbCrLf
                    End If
                    TextAll &= vbCrLf
                Else
                    ' IllumiUnit comes from the IUr query in Load, or LX_ONLY when that query was
                    ' skipped or failed.
                    Select Case IllumiUnit
                        Case ILLUMI_UNIT_TYPE.LX_FC
                            If (ExposureCtr = True) Then
                                TextAll &= MeasureType & " [" & MeasLxs & "]" & Separator & StringConvert_forCSV_LUX(MonitorValue.Illuminance.lx, LIMITO_LOW_LX, LIMITO_HIGH_LX, ILLUMI_UNIT_TYPE.LX_ONLY) & vbCrLf
                                TextAll &= MeasureType & " [" & MeasFCs & "]" & Separator & StringConvert_forCSV_LUX(MonitorValue.Illuminance.fc, LIMITO_LOW_FC, LIMITO_HIGH_FC, ILLUMI_UNIT_TYPE.FT_ONLY) & vbCrLf
                            Else
                                TextAll &= MeasureType & " [" & MeasLxs & "]" & Separator & StringConvert_forCSV_LUX(MonitorValue.Illuminance.lx, LIMITO_LOW_LXS, LIMITO_HIGH_LXS, ILLUMI_UNIT_TYPE.LX_ONLY) & vbCrLf
                                TextAll &= MeasureType & " [" & MeasFCs & "]" & Separator & StringConvert_forCSV_LUX(MonitorValue.Illuminance.fc, LIMITO_LOW_FCS, LIMITO_HIGH_FCS, ILLUMI_UNIT_TYPE.FT_ONLY) & vbCrLf
                            End If
                        Case ILLUMI_UNIT_TYPE.LX_ONLY
                            If (ExposureCtr = True) Then
                                TextAll &= MeasureType & " [" & MeasLxs & "]" & Separator & StringConvert_forCSV_LUX(MonitorValue.Illuminance.lx, LIMITO_LOW_LX, LIMITO_HIGH_LX, ILLUMI_UNIT_TYPE.LX_ONLY) & vbCrLf
                                TextAll &= vbCrLf
                            Else
                                TextAll &= MeasureType & " [" & MeasLxs & "]" & Separator & StringConvert_forCSV_LUX(MonitorValue.Illuminance.lx, LIMITO_LOW_LXS, LIMITO_HIGH_LXS, ILLUMI_UNIT_TYPE.LX_ONLY) & vbCrLf
                                TextAll &= vbCrLf
                            End If
                        Case ILLUMI_UNIT_TYPE.FT_ONLY
                            If (ExposureCtr = True) Then
                                TextAll &= MeasureType & " [" & MeasFCs & "]" & Separator & StringConvert_forCSV_LUX(MonitorValue.Illuminance.fc, LIMITO_LOW_FC, LIMITO_HIGH_FC, ILLUMI_UNIT_TYPE.FT_ONLY) & vbCrLf
                                TextAll &= vbCrLf
                            Else
                                TextAll &= MeasureType & " [" & MeasFCs & "]" & Separator & StringConvert_forCSV_LUX(MonitorValue.Illuminance.fc, LIMITO_LOW_FCS, LIMITO_HIGH_FCS, ILLUMI_UNIT_TYPE.FT_ONLY) & vbCrLf
                                TextAll &= vbCrLf
                            End If
                    End Select
                End If
                Select Case MonitorValue.DegitalFilm
                    Case DIGITAL_FILM.DIGITAL
                        TextAll &= My.Resources.MyResources.ReString_TargetTcp
                    Case DIGITAL_FILM.FILM
                        TextAll &= My.Resources.MyResources.ReString_TargetPCT
                End Select
                ' TargetColorTemperature is already in kelvin, multiplied by ten when the record
                ' was decoded.
                TextAll &= " [K]" & Separator & MonitorValue.TargetColorTemperature.ToString & vbCrLf
                ' The LB row depends on the stored step: for LIMIT_5mK the value is written with
                ' its own limits, while the other two steps divide by ten within -50 to 50, e.g.
                ' 120 becomes 12. LIMIT_004Duv keeps one decimal.
                Select Case MonitorValue.LBStep
                    Case WBAxis_LimitStep.LIMIT_5mK
                        TextAll &= My.Resources.MyResources.ReString_LBIndex & " [" & My.Resources.MyResources.ReString_UnitMK & "]" & Separator & StringConvert_forCSV(MonitorValue.LB.Value, LIMITO_LOW_LB, LIMITO_HIGH_LB, 0) & vbCrLf
                    Case WBAxis_LimitStep.LIMIT_25mK
                        TextAll &= My.Resources.MyResources.ReString_LBIndex & " [" & My.Resources.MyResources.ReString_UnitdaMK & "]" & Separator & StringConvert_forCSV(MonitorValue.LB.Value / 10, -50, 50, 0) & vbCrLf
                    Case WBAxis_LimitStep.LIMIT_004Duv
                        TextAll &= My.Resources.MyResources.ReString_LBIndex & " [" & My.Resources.MyResources.ReString_UnitdaMK & "]" & Separator & StringConvert_forCSV(MonitorValue.LB.Value / 10, -50, 50, 1) & vbCrLf
                End Select
                ' A German culture uses a hyphen in "LB-" labels, all others a space.
                If (IsCurrentCulture("de") = True) Then
                    TextAll &= "LB-" & My.Resources.MyResources.ReString_CameraFilter & Separator & MonitorValue.LB.CameraFilter & vbCrLf
                    TextAll &= "LB-" & My.Resources.MyResources.ReString_LightFilter & Separator & MonitorValue.LB.LightFilter & vbCrLf
                Else
                    TextAll &= "LB " & My.Resources.MyResources.ReString_CameraFilter & Separator & MonitorValue.LB.CameraFilter & vbCrLf
                    TextAll &= "LB " & My.Resources.MyResources.ReString_LightFilter & Separator & MonitorValue.LB.LightFilter & vbCrLf
                End If
                ' CC is written as a magnitude with a letter for its sign: zero plain, negative
                ' with "G", positive with "M", e.g. -1.2 passes 1.2 and "G". A negative value
                ' below LIMITO_LOW_CC is written as "Under" instead.
                If (0 = MonitorValue.CC.Value) Then
                    TextAll &= My.Resources.MyResources.ReString_CCIndex & Separator & StringConvert_forCSV(Math.Abs(MonitorValue.CC.Value), LIMITO_LOW_CC, LIMITO_HIGH_CC, 1) & vbCrLf
                Else
                    If (0 > MonitorValue.CC.Value) Then
                        If (MonitorValue.CC.Value >= LIMITO_LOW_CC) Then
                            TextAll &= My.Resources.MyResources.ReString_CCIndex & Separator & StringConvert_forCSV(Math.Abs(MonitorValue.CC.Value), LIMITO_LOW_CC, LIMITO_HIGH_CC, 1, "G") & vbCrLf
                        Else
                            TextAll &= My.Resources.MyResources.ReString_CCIndex & Separator & "Under" & vbCrLf
                        End If
                    Else
                        TextAll &= My.Resources.MyResources.ReString_CCIndex & Separator & StringConvert_forCSV(Math.Abs(MonitorValue.CC.Value), LIMITO_LOW_CC, LIMITO_HIGH_CC, 1, "M") & vbCrLf
                    End If
                End If

                If (IsCurrentCulture("de") = True) Then
                    TextAll &= "CC-" & My.Resources.MyResources.ReString_CameraFilter & Separator & MonitorValue.CC.CameraFilter & vbCrLf
                    TextAll &= "CC-" & My.Resources.MyResources.ReString_LightFilter & Separator & MonitorValue.CC.LightFilter & vbCrLf
                Else
                    TextAll &= "CC " & My.Resources.MyResources.ReString_CameraFilter & Separator & MonitorValue.CC.CameraFilter & vbCrLf
                    TextAll &= "CC " & My.Resources.MyResources.ReString_LightFilter & Separator & MonitorValue.CC.LightFilter & vbCrLf
                End If

            Else
                ' MODEL_CODE.MODEL_C7000 block, starting with the view angle written as 2 or 10.
                TextAll &= My.Resources.MyResources.ReString_ViewAngle & " [" & My.Resources.MyResources.ReString_ViewAngle_Unit & "]" & Separator & IIf(MonitorValue.DegType = DEG_TYPE.DEG_2, "2", "10") & vbCrLf
                ' A temperature above CALCUL_NG_CHK_VALUE replaces both the temperature and Δuv
                ' values with "---".
                If (MonitorValue.ColorTemperature.Tcp > CALCUL_NG_CHK_VALUE) Then
                    TextAll &= My.Resources.MyResources.ReString_Tcp & " [K]" & Separator & "---" & vbCrLf
                Else
                    If (IsAmbient_MonitorValue() = True) Then
                        TextAll &= My.Resources.MyResources.ReString_Tcp & " [K]" & Separator & StringConvert_forCSV(MonitorValue.ColorTemperature.Tcp, LimitoLowCCT_Ambient, LimitoHighCCT_Ambient, 0) & vbCrLf
                    Else
                        TextAll &= My.Resources.MyResources.ReString_Tcp & " [K]" & Separator & StringConvert_forCSV(MonitorValue.ColorTemperature.Tcp, LimitoLowCCT_Flash, LimitoHighCCT_Flash, 0) & vbCrLf
                    End If
                End If
                If (MonitorValue.ColorTemperature.Tcp > CALCUL_NG_CHK_VALUE) Then
                    TextAll &= My.Resources.MyResources.ReString_Deltauv & Separator & "---" & vbCrLf
                Else
                    TextAll &= My.Resources.MyResources.ReString_Deltauv & Separator & StringConvert_forCSV(MonitorValue.ColorTemperature.Delta_uv, LIMITO_LOW_DUV, LIMITO_HIGH_DUV, 4) & vbCrLf
                End If
                ' Same two-line unit block as the other model, so the rows after it line up
                ' identically.
                If (ftcdMonitor = FT_CD_CTR.FT_CD_DISABLE) Then
                    If (ExposureCtr = True) Then
                        TextAll &= MeasureType & " [" & MeasLxs & "]" & Separator & StringConvert_forCSV_LUX(MonitorValue.Illuminance.lx, LIMITO_LOW_LX, LIMITO_HIGH_LX, ILLUMI_UNIT_TYPE.LX_ONLY) & vbCrLf
                    Else
                        TextAll &= MeasureType & " [" & MeasLxs & "]" & Separator & StringConvert_forCSV_LUX(MonitorValue.Illuminance.lx, LIMITO_LOW_LXS, LIMITO_HIGH_LXS, ILLUMI_UNIT_TYPE.LX_ONLY) & vbCrLf
                    End If
                    TextAll &= vbCrLf
                Else
                    Select Case IllumiUnit
                        Case ILLUMI_UNIT_TYPE.LX_FC
                            If (ExposureCtr = True) Then
                                TextAll &= MeasureType & " [" & MeasLxs & "]" & Separator & StringConvert_forCSV_LUX(MonitorValue.Illuminance.lx, LIMITO_LOW_LX, LIMITO_HIGH_LX, ILLUMI_UNIT_TYPE.LX_ONLY) & vbCrLf
                                TextAll &= MeasureType & " [" & MeasFCs & "]" & Separator & StringConvert_forCSV_LUX(MonitorValue.Illuminance.fc, LIMITO_LOW_FC, LIMITO_HIGH_FC, ILLUMI_UNIT_TYPE.FT_ONLY) & vbCrLf
                            Else
                                TextAll &= MeasureType & " [" & MeasLxs & "]" & Separator & StringConvert_forCSV_LUX(MonitorValue.Illuminance.lx, LIMITO_LOW_LXS, LIMITO_HIGH_LXS, ILLUMI_UNIT_TYPE.LX_ONLY) & vbCrLf
                                TextAll &= MeasureType & " [" & MeasFCs & "]" & Separator & StringConvert_forCSV_LUX(MonitorValue.Illuminance.fc, LIMITO_LOW_FCS, LIMITO_HIGH_FCS, ILLUMI_UNIT_TYPE.FT_ONLY) & vbCrLf
                            End If
                        Case ILLUMI_UNIT_TYPE.LX_ONLY
                            If (ExposureCtr = True) Then
                                TextAll &= MeasureType & " [" & MeasLxs & "]" & Separator & StringConvert_forCSV_LUX(MonitorValue.Illuminance.lx, LIMITO_LOW_LX, LIMITO_HIGH_LX, ILLUMI_UNIT_TYPE.LX_ONLY) & vbCrLf
                                TextAll &= vbCrLf
                            Else
                                TextAll &= MeasureType & " [" & MeasLxs & "]" & Separator & StringConvert_forCSV_LUX(MonitorValue.Illuminance.lx, LIMITO_LOW_LXS, LIMITO_HIGH_LXS, ILLUMI_UNIT_TYPE.LX_ONLY) & vbCrLf
                                TextAll &= vbCrLf
                            End If
                        Case ILLUMI_UNIT_TYPE.FT_ONLY
                            If (ExposureCtr = True) Then
                                TextAll &= MeasureType & " [" & MeasFCs & "]" & Separator & StringConvert_forCSV_LUX(MonitorValue.Illuminance.fc, LIMITO_LOW_FC, LIMITO_HIGH_FC, ILLUMI_UNIT_TYPE.FT_ONLY) & vbCrLf
                                TextAll &= vbCrLf
                            Else
                                TextAll &= MeasureType & " [" & MeasFCs & "]" & Separator & StringConvert_forCSV_LUX(MonitorValue.Illuminance.fc, LIMITO_LOW_FCS, LIMITO_HIGH_FCS, ILLUMI_UNIT_TYPE.FT_ONLY) & vbCrLf
                                TextAll &= vbCrLf
                            End If
                    End Select
                End If

                '測定波長追加
                TextAll &= My.Resources.MyResources.ReString_PeakWaveLength & " [nm]" & Separator & StringConvert_forCSV(MonitorValue.PeakWaveLength.Wavelength, LIMITO_LOW_PEAKWL, LIMITO_HIGH_PEAKWL, 0) & vbCrLf
                '各種色度値追加
                If (MonitorValue.DegType = DEG_TYPE.DEG_2) Then
                    ' 2-degree records use the plain X, Y, Z and CIE1931 labels; 10-degree records
                    ' use the 10-degree labels for the same fields, with the x and y rows labelled
                    ' CIE1964.
                    TextAll &= My.Resources.MyResources.ReString_Tristimulus_Value & " X" & Separator & StringConvert_forCSV(MonitorValue.Tristimulus.X_Value, LIMITO_LOW_TRIST, LIMITO_HIGH_TRIST, 4) & vbCrLf
                    TextAll &= My.Resources.MyResources.ReString_Tristimulus_Value & " Y" & Separator & StringConvert_forCSV(MonitorValue.Tristimulus.Y_Value, LIMITO_LOW_TRIST, LIMITO_HIGH_TRIST, 4) & vbCrLf
                    TextAll &= My.Resources.MyResources.ReString_Tristimulus_Value & " Z" & Separator & StringConvert_forCSV(MonitorValue.Tristimulus.Z_Value, LIMITO_LOW_TRIST, LIMITO_HIGH_TRIST, 4) & vbCrLf
                    TextAll &= My.Resources.MyResources.ReString_CIE1931x & Separator & StringConvert_forCSV(MonitorValue.CIE1931Axis.x_Value, LIMITO_LOW_CIE, LIMITO_HIGH_CIE, 4) & vbCrLf
                    TextAll &= My.Resources.MyResources.ReString_CIE1931y & Separator & StringConvert_forCSV(MonitorValue.CIE1931Axis.y_Value, LIMITO_LOW_CIE, LIMITO_HIGH_CIE, 4) & vbCrLf
                    TextAll &= My.Resources.MyResources.ReString_CIE1931z & Separator & StringConvert_forCSV(MonitorValue.CIE1931Axis.z_Value, LIMITO_LOW_CIE, LIMITO_HIGH_CIE, 4) & vbCrLf
                    TextAll &= My.Resources.MyResources.ReString_CIE1976u & Separator & StringConvert_forCSV(MonitorValue.CIE1976Axis.ud_Value, LIMITO_LOW_CIE, LIMITO_HIGH_CIE, 4) & vbCrLf
                    TextAll &= My.Resources.MyResources.ReString_CIE1976v & Separator & StringConvert_forCSV(MonitorValue.CIE1976Axis.vd_Value, LIMITO_LOW_CIE, LIMITO_HIGH_CIE, 4) & vbCrLf
                Else
                    TextAll &= My.Resources.MyResources.ReString_Tristimulus_Value & " " & My.Resources.MyResources.ReString_TristimulusX10deg & Separator & StringConvert_forCSV(MonitorValue.Tristimulus.X_Value, LIMITO_LOW_TRIST, LIMITO_HIGH_TRIST, 4) & vbCrLf
                    TextAll &= My.Resources.MyResources.ReString_Tristimulus_Value & " " & My.Resources.MyResources.ReString_TristimulusY10deg & Separator & StringConvert_forCSV(MonitorValue.Tristimulus.Y_Value, LIMITO_LOW_TRIST, LIMITO_HIGH_TRIST, 4) & vbCrLf
                    TextAll &= My.Resources.MyResources.ReString_Tristimulus_Value & " " & My.Resources.MyResources.ReString_TristimulusZ10deg & Separator & StringConvert_forCSV(MonitorValue.Tristimulus.Z_Value, LIMITO_LOW_TRIST, LIMITO_HIGH_TRIST, 4) & vbCrLf
                    TextAll &= My.Resources.MyResources.ReString_CIE1964x10deg & Separator & StringConvert_forCSV(MonitorValue.CIE1931Axis.x_Value, LIMITO_LOW_CIE, LIMITO_HIGH_CIE, 4) & vbCrLf
                    TextAll &= My.Resources.MyResources.ReString_CIE1964y10deg & Separator & StringConvert_forCSV(MonitorValue.CIE1931Axis.y_Value, LIMITO_LOW_CIE, LIMITO_HIGH_CIE, 4) & vbCrLf
                    TextAll &= My.Resources.MyResources.ReString_CIE1964z10deg & Separator & StringConvert_forCSV(MonitorValue.CIE1931Axis.z_Value, LIMITO_LOW_CIE, LIMITO_HIGH_CIE, 4) & vbCrLf
                    TextAll &= My.Resources.MyResources.ReString_CIE1976u10deg & Separator & StringConvert_forCSV(MonitorValue.CIE1976Axis.ud_Value, LIMITO_LOW_CIE, LIMITO_HIGH_CIE, 4) & vbCrLf
                    TextAll &= My.Resources.MyResources.ReString_CIE1976v10deg & Separator & StringConvert_forCSV(MonitorValue.CIE1976Axis.vd_Value, LIMITO_LOW_CIE, LIMITO_HIGH_CIE, 4) & vbCrLf
                End If

                ' Dominant wavelength is written with no decimals and purity with two.
                TextAll &= My.Resources.MyResources.ReString_DWL & " [nm]" & Separator & StringConvert_forCSV(MonitorValue.DominantWaveLength.DWL, LIMITO_LOW_DWL, LIMITO_HIGH_DWL, 0) & vbCrLf
                TextAll &= My.Resources.MyResources.ReString_pe & " [%]" & Separator & StringConvert_forCSV(MonitorValue.DominantWaveLength.ExcitationPurity, LIMITO_LOW_PE, LIMITO_HIGH_PE, 2) & vbCrLf
                ' Only for records whose reply was long enough to carry PPFD, as set by
                ' Get_MemoryValue.
                If (PPFD_Enable = True) Then
                    TextAll &= My.Resources.MyResources.ReString_PPFD & " [" & My.Resources.MyResources.ReString_PPFD_Unit & "]" & Separator & StringConvert_forCSV(MonitorValue.PPFD, LIMITO_LOW_PPFD, LIMITO_HIGH_PPFD, 1) & vbCrLf
                End If
            End If

            ' The same temperature check as above: above CALCUL_NG_CHK_VALUE, Ra and R1 to R15 are
            ' all written as "---", for every model, keeping sixteen rows either way.
            If (MonitorValue.ColorTemperature.Tcp > CALCUL_NG_CHK_VALUE) Then
                TextAll &= My.Resources.MyResources.ReString_CRI & " Ra" & Separator & "---" & vbCrLf
                TextAll &= My.Resources.MyResources.ReString_CRI & " R1" & Separator & "---" & vbCrLf
                TextAll &= My.Resources.MyResources.ReString_CRI & " R2" & Separator & "---" & vbCrLf
                TextAll &= My.Resources.MyResources.ReString_CRI & " R3" & Separator & "---" & vbCrLf
                TextAll &= My.Resources.MyResources.ReString_CRI & " R4" & Separator & "---" & vbCrLf
                TextAll &= My.Resources.MyResources.ReString_CRI & " R5" & Separator & "---" & vbCrLf
                TextAll &= My.Resources.MyResources.ReString_CRI & " R6" & Separator & "---" & vbCrLf
                TextAll &= My.Resources.MyResources.ReString_CRI & " R7" & Separator & "---" & vbCrLf
                TextAll &= My.Resources.MyResources.ReString_CRI & " R8" & Separator & "---" & vbCrLf
                TextAll &= My.Resources.MyResources.ReString_CRI & " R9" & Separator & "---" & vbCrLf
                TextAll &= My.Resources.MyResources.ReString_CRI & " R10" & Separator & "---" & vbCrLf
                TextAll &= My.Resources.MyResources.ReString_CRI & " R11" & Separator & "---" & vbCrLf
                TextAll &= My.Resources.MyResources.ReString_CRI & " R12" & Separator & "---" & vbCrLf
                TextAll &= My.Resources.MyResources.ReString_CRI & " R13" & Separator & "---" & vbCrLf
                TextAll &= My.Resources.MyResources.ReString_CRI & " R14" & Separator & "---" & vbCrLf
                TextAll &= My.Resources.MyResources.ReString_CRI & " R15" & Separator & "---" & vbCrLf
            Else
                TextAll &= My.Resources.MyResources.ReString_CRI & " Ra" & Separator & StringConvert_forCSV(MonitorValue.ColorRenditionIndexes.Ra, LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1) & vbCrLf
                ' R1 to R15 map to Ri(0) to Ri(14); all use one decimal and the same limits.
                TextAll &= My.Resources.MyResources.ReString_CRI & " R1" & Separator & StringConvert_forCSV(MonitorValue.ColorRenditionIndexes.Ri(0), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1) & vbCrLf
                TextAll &= My.Resources.MyResources.ReString_CRI & " R2" & Separator & StringConvert_forCSV(MonitorValue.ColorRenditionIndexes.Ri(1), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1) & vbCrLf
                TextAll &= My.Resources.MyResources.ReString_CRI & " R3" & Separator & StringConvert_forCSV(MonitorValue.ColorRenditionIndexes.Ri(2), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1) & vbCrLf
                TextAll &= My.Resources.MyResources.ReString_CRI & " R4" & Separator & StringConvert_forCSV(MonitorValue.ColorRenditionIndexes.Ri(3), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1) & vbCrLf
                TextAll &= My.Resources.MyResources.ReString_CRI & " R5" & Separator & StringConvert_forCSV(MonitorValue.ColorRenditionIndexes.Ri(4), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1) & vbCrLf
                TextAll &= My.Resources.MyResources.ReString_CRI & " R6" & Separator & StringConvert_forCSV(MonitorValue.ColorRenditionIndexes.Ri(5), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1) & vbCrLf
                TextAll &= My.Resources.MyResources.ReString_CRI & " R7" & Separator & StringConvert_forCSV(MonitorValue.ColorRenditionIndexes.Ri(6), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1) & vbCrLf
                TextAll &= My.Resources.MyResources.ReString_CRI & " R8" & Separator & StringConvert_forCSV(MonitorValue.ColorRenditionIndexes.Ri(7), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1) & vbCrLf
                TextAll &= My.Resources.MyResources.ReString_CRI & " R9" & Separator & StringConvert_forCSV(MonitorValue.ColorRenditionIndexes.Ri(8), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1) & vbCrLf
                TextAll &= My.Resources.MyResources.ReString_CRI & " R10" & Separator & StringConvert_forCSV(MonitorValue.ColorRenditionIndexes.Ri(9), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1) & vbCrLf
                TextAll &= My.Resources.MyResources.ReString_CRI & " R11" & Separator & StringConvert_forCSV(MonitorValue.ColorRenditionIndexes.Ri(10), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1) & vbCrLf
                TextAll &= My.Resources.MyResources.ReString_CRI & " R12" & Separator & StringConvert_forCSV(MonitorValue.ColorRenditionIndexes.Ri(11), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1) & vbCrLf
                TextAll &= My.Resources.MyResources.ReString_CRI & " R13" & Separator & StringConvert_forCSV(MonitorValue.ColorRenditionIndexes.Ri(12), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1) & vbCrLf
                TextAll &= My.Resources.MyResources.ReString_CRI & " R14" & Separator & StringConvert_forCSV(MonitorValue.ColorRenditionIndexes.Ri(13), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1) & vbCrLf
                TextAll &= My.Resources.MyResources.ReString_CRI & " R15" & Separator & StringConvert_forCSV(MonitorValue.ColorRenditionIndexes.Ri(14), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1) & vbCrLf
            End If

            ' A blank line separates the summary from the optional spectral rows.
            TextAll &= vbCrLf

            '分光データ５ｎｍ出力
            If ((DebugMode = True) Or (ModelType = MODEL_CODE.MODEL_C7000)) Then
                ' Spectral rows are written only in debug mode or for MODEL_CODE.MODEL_C7000:
                ' first the 5 nm table, a blank line, then the 1 nm table. The full Double range
                ' is passed as limits, and intensities use 12 decimals.
                For SpectralCount = 0 To WAVELENGTH_5NM_COUNT - 1
                    TextAll &= My.Resources.MyResources.ReString_SpectralData & " " & StringConvert_forCSV(MonitorValue.Spectrum_5nmStep.Value(SpectralCount).Wavelength, Double.MinValue, Double.MaxValue, 0) & My.Resources.MyResources.ReString_nm & Separator & StringConvert_forCSV(MonitorValue.Spectrum_5nmStep.Value(SpectralCount).Intensity, Double.MinValue, Double.MaxValue, 12) & vbCrLf
                Next SpectralCount
                TextAll &= vbCrLf
                For SpectralCount = 0 To WAVELENGTH_1NM_COUNT - 1
                    TextAll &= My.Resources.MyResources.ReString_SpectralData & " " & StringConvert_forCSV(MonitorValue.Spectrum_1nmStep.Value(SpectralCount).Wavelength, Double.MinValue, Double.MaxValue, 0) & My.Resources.MyResources.ReString_nm & Separator & StringConvert_forCSV(MonitorValue.Spectrum_1nmStep.Value(SpectralCount).Intensity, Double.MinValue, Double.MaxValue, 12) & vbCrLf
                Next SpectralCount
            End If

            '全体のデータを書き込む
            MemStream.Write(TextAll)
            ' The file is written only once the whole text is built; an exception before this
            ' point leaves TextAll unwritten.
            MemStream.Close()
            MemStream.Dispose()

        Catch ex As Exception  'エラーがあれば表示
            ' Any exception while building or writing shows Err.Description and turns the result
            ' into False, which stops Save_MemoryValue and the export loop.
            MessageBox.Show(Err.Description, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ReturnCode = False
        Finally
        End Try

        Return (ReturnCode)

    End Function

#End Region

End Class
