' Runs the update check dialog. On load it first checks any manually configured proxy, then
' downloads the update information text from the update server and parses it. Each recognised line
' fills one slot of the shared UpdateInfor array with the target version, the download URL, the
' temporary copy path and the expected size. For every slot it fills, Check_UpdateModule probes
' the URL and resets AfterVersion to BeforeVersion if the file cannot be fetched or its size
' differs. The form then waits until at least five seconds have passed, letting the Cancel button
' act, and enables Next only when the information file was valid.
Imports System.IO
Imports System.IO.Directory
Imports System.IO.File
Imports System.IO.Compression
Imports System.Net
Imports System.Net.Sockets


''' <summary>
''' CancelFlag is set only by the Cancel button and read only in the Load wait loop. The download
''' and parsing run on the UI thread, so a Cancel click is handled only by Application.DoEvents in
''' that loop and cannot interrupt them.
''' </summary>
Public Class frm_Update2
    ''' <summary>中止フラグ</summary>
    Private CancelFlag As Boolean = False


    ''' <summary>
    ''' ロード時処理
    ''' </summary>
    Private Sub frm_Update2_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Load blocks the UI thread for the whole check, because the download and every probe in
        ' Check_UpdateModule are synchronous. Only the closing wait loop lets other events run.
        Dim ProxyCheckResult As Boolean
        Dim ProxyPort As Integer
        Dim UpdateInformationString As String
        Dim UpdateStartTime As DateTime
        Dim UpdateList As Boolean
        Dim VersionCheckSpanTime As TimeSpan

        ''Progressbarを初期化
        With ProgressBar1
            ' Marquee style shows activity when the amount of work is unknown. Value, Minimum and
            ' Maximum only matter once the style is switched to Continuous on each exit path.
            .Style = ProgressBarStyle.Marquee
            .MarqueeAnimationSpeed = 20
            .Value = 0
            .Minimum = 0
            .Maximum = 100
        End With

        ''自身を再描画
        Me.Show()
        ' Show, Activate and Update make the form paint now, before the blocking network calls
        ' below stop the message loop from repainting it.
        Me.Activate()
        Me.Update()

        ''開始時刻を記録する
        UpdateStartTime = Now

        ''アプリケーション設定でプロキシの設定があった場合
        If AppSettingInfor.ProxyCtr.Type = PROXY_TYPE.PROXY_SETTING Then

            ''設定されているプロキシアドレスが正しいかチェックする
            ProxyCheckResult = Check_ProxyAddress(AppSettingInfor.ProxyCtr.Address)

            ''設定されているプロキシポートが正しいかチェックする
            ProxyPort = Check_ProxyPort(AppSettingInfor.ProxyCtr.Port)

            ''上記項目に問題が有ったら終了させる
            If (ProxyCheckResult = False) Or (ProxyPort = PROXY_PORT_ERR_CODE) Then
                ' A bad proxy address, or a port check that returns PROXY_PORT_ERR_CODE, ends the
                ' check before any request is sent, because every request below would use the same
                ' proxy settings.
                Me.Label1.Text = My.Resources.MyResources.ReString_UpdateMsg13
                ''Progressbar初期化と有効化
                Me.ProgressBar1.Style = ProgressBarStyle.Continuous
                Me.ProgressBar1.Value = 0
                Me.Button_TurnBack.Enabled = True
                ' Next is not touched on this path, so only Back becomes usable.
                Return
            End If

        End If

        ''アップロードされているファイルリストをチェック
        UpdateInformationString = Get_SaverFileString(UpdateSaver & "/" & UpdateFolder & "/" & "UpdateInformation.txt")

        ''文字列からアップロードされている最新モジュールのバージョンを調査

        UpdateList = Check_CL70F_UpdateInfor(UpdateInformationString)

        ' Waits until at least five seconds have passed since UpdateStartTime, and the time
        ' already spent downloading counts toward them. Do ... Loop Until runs the body at least
        ' once, so even a slow download gets one DoEvents pass and one cancel check. Example: if
        ' download and parsing took 2 s, the loop spins for about 3 s more.
        Do
            ''他の処理の割り込みを許す
            Application.DoEvents()

            ''キャンセル処理
            If CancelFlag = True Then
                ' Cancel is reported as the form's DialogResult before the form closes, and Exit
                ' Sub skips the result handling below.
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
                Exit Sub
            End If

            ''現在時刻を取得
            VersionCheckSpanTime = Now - UpdateStartTime

        Loop Until VersionCheckSpanTime.TotalSeconds > 5

        ''すべてのアップデートデータが取得できていればアップグレード可能
        If UpdateList = True Then
            ' UpdateList is True whenever the first line was the expected header, even if no line
            ' matched an installed module or every probe reset AfterVersion.
            Me.Label1.Text = My.Resources.MyResources.ReString_UpdateMsg3
            ''Progressbar初期化と有効化

            Me.ProgressBar1.Style = ProgressBarStyle.Continuous
            Me.ProgressBar1.Value = 0
            Me.Button_TurnBack.Enabled = True
            Me.Button_Next.Enabled = True
        Else  ''すべてのアップデートデータが取得できていなければその時点で終了
            ' Reached when the download failed, because the empty string from Get_SaverFileString
            ' never matches the header, or when the file started with anything else. The same
            ' message as the proxy error is shown.
            Me.Label1.Text = My.Resources.MyResources.ReString_UpdateMsg13
            ''Progressbar初期化と有効化
            Me.ProgressBar1.Style = ProgressBarStyle.Continuous
            Me.ProgressBar1.Value = 0
            Me.Button_TurnBack.Enabled = True

        End If

    End Sub


    ''' <summary>
    ''' キャンセル処理
    ''' </summary>
    Private Sub Button_Cancel_Click(sender As System.Object, e As System.EventArgs) Handles Button_Cancel.Click
        ' Only records the request. The Load wait loop polls this flag and closes the form.
        CancelFlag = True
    End Sub

    ''' <summary>
    ''' Ver情報保管サーバーから各種ファイル名を取得
    ''' </summary>
    ''' <param name="FileName">取得ファイル名称</param>
    ''' <returns>ファイル文字列</returns>
    Public Function Get_SaverFileString(ByVal FileName As String) As String
        ' Returns the whole response body as one string. On a connection or read failure it shows
        ' an error box and returns an empty string, so callers see failure only as empty text. The
        ' StreamReader is created without an encoding, so it decodes UTF-8 and detects a byte
        ' order mark.
        Dim SaverFileString As String   ''取得文字列
        Dim Request As HttpWebRequest 'HttpWebRequest
        Dim WebProxy As WebProxy
        Dim Response As HttpWebResponse 'HttpWebResponse

        ''接続先とのやり取りに必要な要素を設定

        Request = DirectCast(WebRequest.Create(FileName), HttpWebRequest)

        ''PROXYはサーバー個別に設定できるのでサーバーの設定状態にあわせる
        Select Case AppSettingInfor.ProxyCtr.Type
            ' PROXY_OFF clears the proxy so the request goes direct, and PROXY_DEFAULT uses the
            ' system proxy settings. Any other type leaves the request's own default proxy in
            ' place.
            Case PROXY_TYPE.PROXY_OFF
                Request.Proxy = Nothing
            Case PROXY_TYPE.PROXY_DEFAULT
                Request.Proxy = System.Net.WebRequest.GetSystemWebProxy
            Case PROXY_TYPE.PROXY_SETTING
                ' Address and port are joined with a colon, so a host with port 8080 becomes
                ' host:8080.
                WebProxy = New WebProxy(AppSettingInfor.ProxyCtr.Address & ":" & AppSettingInfor.ProxyCtr.Port)

                ''認証が必要なら認証データも設定
                If AppSettingInfor.ProxyCtr.Name <> "" And AppSettingInfor.ProxyCtr.Password <> "" Then
                    ' Credentials are attached only when both name and password are non-empty;
                    ' with either one empty the proxy is used without credentials.
                    WebProxy.Credentials = New System.Net.NetworkCredential(AppSettingInfor.ProxyCtr.Name, AppSettingInfor.ProxyCtr.Password)
                End If

                ''WebRequestにプロキシを設定
                Request.Proxy = WebProxy

        End Select

        ' Both are initialised before Try, so the Return below yields "" on any failure path and
        ' the Finally can test Response for Nothing.
        SaverFileString = ""
        Response = Nothing

        Try
            ''サーバーに接続し応答データをResponseに格納
            Response = DirectCast(Request.GetResponse, HttpWebResponse)
            Dim resStream As Stream = Response.GetResponseStream()
            Dim sr As New StreamReader(resStream)
            Try
                ''情報を読み込む
                SaverFileString = sr.ReadToEnd()
            Catch ex As Exception
                ' Err.Description holds the message of the caught read exception. SaverFileString
                ' keeps its earlier value, which is "".
                System.Windows.Forms.MessageBox.Show(Err.Description, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                ''後処理
                sr.Close()
                ' Closing the StreamReader already closes the underlying stream, so the later
                ' Close and Dispose on resStream have no further effect.
                sr.Dispose()
                resStream.Close()
                resStream.Dispose()
            End Try
        Catch ex As Exception
            ' Covers failures of GetResponse itself, such as an unreachable server, an HTTP error
            ' status or a proxy refusal, which WebRequest raises as a WebException.
            System.Windows.Forms.MessageBox.Show(Err.Description, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Response stays Nothing if GetResponse threw, hence the check.
            If (Response IsNot Nothing) Then
                ''後処理
                Response.Close()
            End If
        End Try

        Return SaverFileString

    End Function


    ''' <summary>
    ''' 更新情報ファイルからアップデートモジュール情報を抽出
    ''' </summary>
    ''' <param name="UpdateInforString">更新情報ファイル文字列</param>
    ''' <returns>ファイルチェック結果</returns>
    Private Function Check_C700_UpdateInfor(ByVal UpdateInforString As String) As Boolean

        ' Parses the update information layout for one set of item names. Field 0 is the item
        ' type, 1 the language, 3 the target version, 4 the AfterSUM value, 5 a path segment, 6
        ' the file name and 7 the size in bytes; field 2 is not read. It returns False only when
        ' the first line is not the exact header. Otherwise it returns True, whatever the
        ' remaining lines contain.
        Dim UpdateInforLines() As String
        Dim UpdateItem() As String

        ''読み込み文字列を改行毎に分割
        UpdateInforLines = Split(UpdateInforString, vbNewLine)

        ''1行目は決まった文字でないと異常
        If UpdateInforLines(0) = "[Update Information]" Then

            ''2行目以降はバイナリデータ情報が格納されている
            For i As Integer = 1 To UpdateInforLines.Length - 1
                ''情報区切りは","なので分割
                UpdateItem = UpdateInforLines(i).Split(",")

                ''ファイル名が一時フォルダ直下の名前でなければ対象外
                If UpdateItem.Length > 6 AndAlso Not Is_LocalFileName(UpdateItem(6)) Then Continue For

                ''ItemTypeによってアップデート対象を振り分ける
                Select Case UpdateItem(0)

                    ' Unlike the firmware cases of the other two parsers, this one does not
                    ' require a non-empty BeforeVersion, so the slot is filled even when no
                    ' firmware version is recorded.
                    Case "Firmware_C700"

                        ' Each matching line overwrites the whole slot and probes again, so with
                        ' duplicate lines for one item the last one wins.
                        With UpdateInfor(UPDATE_ITEM.ITEM_FIRMWARE)

                            ''読み込んだアップデート側情報を構造体に格納する
                            .AfterVersion = UpdateItem(3)
                            .AfterSUM = UpdateItem(4)
                            ' Example: path segment "FW", version "1.20" and file "fw.bin" give
                            ' UpdateSaver/UpdateFolder/FW/1.20/fw.bin. CopyFileName keeps only the
                            ' bare file name under UpdateTempPath.
                            .UpdateFileName = UpdateSaver & "/" & UpdateFolder & "/" & UpdateItem(5) & "/" & .AfterVersion & "/" & UpdateItem(6)
                            .CopyFileName = UpdateTempPath & "\" & UpdateItem(6)
                            ' A matched line needs at least eight fields with an integer in field
                            ' 7. Otherwise the indexing or Integer.Parse throws out of this method
                            ' and out of Load.
                            .FileSize = Integer.Parse(UpdateItem(7))

                            ''アップデート対象モジュールをチェック
                            Call Check_UpdateModule(UPDATE_ITEM.ITEM_FIRMWARE)
                        End With

                    Case "Win_Manual_C700"

                        ' Manual and utility lines are taken only when field 1 equals the slot's
                        ' InstLanguage and BeforeVersion is not empty, so lines for other
                        ' languages are ignored.
                        With UpdateInfor(UPDATE_ITEM.ITEM_C700MANUAL)

                            ''言語部分が日本語（JPN）の場合
                            If .InstLanguage = UpdateItem(1) Then

                                ''現在インストールされているバージョンがEmptyじゃない場合のみ情報を作成
                                If .BeforeVersion <> "" Then

                                    ''読み込んだアップデート側情報を構造体に格納する
                                    .AfterVersion = UpdateItem(3)
                                    ' AfterSUM is cleared for manual and utility entries; only
                                    ' firmware lines copy field 4 into the slot.
                                    .AfterSUM = ""
                                    ' Manual and utility URLs add the installed language as an
                                    ' extra segment, giving .../segment/version/language/file.
                                    .UpdateFileName = UpdateSaver & "/" & UpdateFolder & "/" & UpdateItem(5) & "/" & .AfterVersion & "/" & .InstLanguage & "/" & UpdateItem(6)
                                    .CopyFileName = UpdateTempPath & "\" & UpdateItem(6)
                                    .FileSize = Integer.Parse(UpdateItem(7))

                                    ''アップデート対象モジュールをチェック
                                    Call Check_UpdateModule(UPDATE_ITEM.ITEM_C700MANUAL)

                                End If
                            End If
                        End With

                    Case "Win_Utility"

                        With UpdateInfor(UPDATE_ITEM.ITEM_UTILITY)

                            ''言語部分が日本語（JPN）の場合
                            If (.InstLanguage = UpdateItem(1)) Then

                                ''現在インストールされているバージョンがEmptyじゃない場合のみ情報を作成
                                If .BeforeVersion <> "" Then

                                    ''読み込んだアップデート側情報を構造体に格納する
                                    .AfterVersion = UpdateItem(3)
                                    .AfterSUM = ""
                                    .UpdateFileName = UpdateSaver & "/" & UpdateFolder & "/" & UpdateItem(5) & "/" & .AfterVersion & "/" & .InstLanguage & "/" & UpdateItem(6)
                                    .CopyFileName = UpdateTempPath & "\" & UpdateItem(6)
                                    .FileSize = Integer.Parse(UpdateItem(7))

                                    ''アップデート対象モジュールをチェック
                                    Call Check_UpdateModule(UPDATE_ITEM.ITEM_UTILITY)

                                End If

                            End If

                        End With

                    ' Blank lines, such as the one after a trailing CRLF, split into a single
                    ' empty field and land here, as do unknown item types.
                    Case Else

                End Select

            Next
            ' True only means the header matched; it says nothing about how many lines matched or
            ' passed the probe.
            Return True
        End If

        ' Also reached for an empty input, because Split of "" yields one empty line.
        Return False

    End Function

    ''' <summary>
    ''' 更新情報ファイルからアップデートモジュール情報を抽出
    ''' </summary>
    ''' <param name="UpdateInforString">更新情報ファイル文字列</param>
    ''' <returns>ファイルチェック結果</returns>
    Private Function Check_C7000_UpdateInfor(ByVal UpdateInforString As String) As Boolean

        ' Same layout and rules as Check_C700_UpdateInfor, with C7000 item names. Here firmware
        ' also needs a recorded BeforeVersion, and C7000Tool lines are recognised but change
        ' nothing.
        Dim UpdateInforLines() As String
        Dim UpdateItem() As String

        ''読み込み文字列を改行毎に分割
        UpdateInforLines = Split(UpdateInforString, vbNewLine)

        ''1行目は決まった文字でないと異常
        If UpdateInforLines(0) = "[Update Information]" Then

            ''2行目以降はバイナリデータ情報が格納されている
            For i As Integer = 1 To UpdateInforLines.Length - 1
                ''情報区切りは","なので分割
                UpdateItem = UpdateInforLines(i).Split(",")

                ''ファイル名が一時フォルダ直下の名前でなければ対象外
                If UpdateItem.Length > 6 AndAlso Not Is_LocalFileName(UpdateItem(6)) Then Continue For

                ''ItemTypeによってアップデート対象を振り分ける
                Select Case UpdateItem(0)

                    Case "Firmware_C7000"

                        ' With an empty BeforeVersion this slot keeps whatever AfterVersion and
                        ' URLs it held before the parse.
                        With UpdateInfor(UPDATE_ITEM.ITEM_FIRMWARE)

                            ''現在インストールされているバージョンがEmptyじゃない場合のみ情報を作成
                            If .BeforeVersion <> "" Then

                                ''読み込んだアップデート側情報を構造体に格納する
                                .AfterVersion = UpdateItem(3)
                                .AfterSUM = UpdateItem(4)
                                .UpdateFileName = UpdateSaver & "/" & UpdateFolder & "/" & UpdateItem(5) & "/" & .AfterVersion & "/" & UpdateItem(6)
                                .CopyFileName = UpdateTempPath & "\" & UpdateItem(6)
                                .FileSize = Integer.Parse(UpdateItem(7))

                                ''アップデート対象モジュールをチェック
                                Call Check_UpdateModule(UPDATE_ITEM.ITEM_FIRMWARE)

                            End If

                        End With

                    Case "Win_Manual_C7000"

                        ' Win_Manual_C7000 lines fill the ITEM_C7000MANUAL slot.
                        With UpdateInfor(UPDATE_ITEM.ITEM_C7000MANUAL)

                            ''言語部分が日本語（JPN）の場合
                            If .InstLanguage = UpdateItem(1) Then

                                ''現在インストールされているバージョンがEmptyじゃない場合のみ情報を作成
                                If .BeforeVersion <> "" Then

                                    ''読み込んだアップデート側情報を構造体に格納する
                                    .AfterVersion = UpdateItem(3)
                                    .AfterSUM = ""
                                    .UpdateFileName = UpdateSaver & "/" & UpdateFolder & "/" & UpdateItem(5) & "/" & .AfterVersion & "/" & .InstLanguage & "/" & UpdateItem(6)
                                    .CopyFileName = UpdateTempPath & "\" & UpdateItem(6)
                                    .FileSize = Integer.Parse(UpdateItem(7))

                                    ''アップデート対象モジュールをチェック
                                    Call Check_UpdateModule(UPDATE_ITEM.ITEM_C7000MANUAL)

                                End If

                            End If

                        End With

                    Case "Win_Utility"

                        With UpdateInfor(UPDATE_ITEM.ITEM_UTILITY)

                            ''言語部分が日本語（JPN）の場合
                            If (.InstLanguage = UpdateItem(1)) Then

                                ''現在インストールされているバージョンがEmptyじゃない場合のみ情報を作成
                                If .BeforeVersion <> "" Then
                                    ''読み込んだアップデート側情報を構造体に格納する
                                    .AfterVersion = UpdateItem(3)
                                    .AfterSUM = ""
                                    .UpdateFileName = UpdateSaver & "/" & UpdateFolder & "/" & UpdateItem(5) & "/" & .AfterVersion & "/" & .InstLanguage & "/" & UpdateItem(6)
                                    .CopyFileName = UpdateTempPath & "\" & UpdateItem(6)
                                    .FileSize = Integer.Parse(UpdateItem(7))

                                    ''アップデート対象モジュールをチェック
                                    Call Check_UpdateModule(UPDATE_ITEM.ITEM_UTILITY)
                                End If
                            End If
                        End With

                    ' An empty case, so C7000Tool lines have the same effect as Case Else.
                    Case "C7000Tool"


                    Case Else

                End Select

            Next
            Return True
        End If

        Return False

    End Function


    ''' <summary>
    ''' 更新情報ファイルからアップデートモジュール情報を抽出
    ''' </summary>
    ''' <param name="UpdateInforString">更新情報ファイル文字列</param>
    ''' <returns>ファイルチェック結果</returns>
    Private Function Check_CL70F_UpdateInfor(ByVal UpdateInforString As String) As Boolean

        ' The parser Load uses, taking item names without a model suffix. Splitting uses vbNewLine
        ' (CR+LF), so a file with bare LF endings arrives as one long first line and fails the
        ' header test. A line whose field 6 exists but is not a bare file name is skipped before
        ' dispatch, so neither the URL nor CopyFileName can gain folder parts.
        Dim UpdateInforLines() As String
        Dim UpdateItem() As String

        ''読み込み文字列を改行毎に分割
        UpdateInforLines = Split(UpdateInforString, vbNewLine)

        ''1行目は決まった文字でないと異常
        If UpdateInforLines(0) = "[Update Information]" Then

            ''2行目以降はバイナリデータ情報が格納されている
            For i As Integer = 1 To UpdateInforLines.Length - 1
                ''情報区切りは","なので分割
                UpdateItem = UpdateInforLines(i).Split(",")

                ''ファイル名が一時フォルダ直下の名前でなければ対象外
                If UpdateItem.Length > 6 AndAlso Not Is_LocalFileName(UpdateItem(6)) Then Continue For

                ''ItemTypeによってアップデート対象を振り分ける
                Select Case UpdateItem(0)

                    Case "Firmware"

                        With UpdateInfor(UPDATE_ITEM.ITEM_FIRMWARE)

                            ''現在インストールされているバージョンがEmptyじゃない場合のみ情報を作成
                            If .BeforeVersion <> "" Then

                                ''読み込んだアップデート側情報を構造体に格納する
                                .AfterVersion = UpdateItem(3)
                                .AfterSUM = UpdateItem(4)
                                .UpdateFileName = UpdateSaver & "/" & UpdateFolder & "/" & UpdateItem(5) & "/" & .AfterVersion & "/" & UpdateItem(6)
                                .CopyFileName = UpdateTempPath & "\" & UpdateItem(6)
                                .FileSize = Integer.Parse(UpdateItem(7))

                                ''アップデート対象モジュールをチェック
                                Call Check_UpdateModule(UPDATE_ITEM.ITEM_FIRMWARE)

                            End If

                        End With

                    Case "Manual"

                        ' Manual lines fill the ITEM_C7000MANUAL slot; no separate slot is used
                        ' for this item set.
                        With UpdateInfor(UPDATE_ITEM.ITEM_C7000MANUAL)

                            ''言語部分が日本語（JPN）の場合
                            If .InstLanguage = UpdateItem(1) Then

                                ''現在インストールされているバージョンがEmptyじゃない場合のみ情報を作成
                                If .BeforeVersion <> "" Then

                                    ''読み込んだアップデート側情報を構造体に格納する
                                    .AfterVersion = UpdateItem(3)
                                    .AfterSUM = ""
                                    .UpdateFileName = UpdateSaver & "/" & UpdateFolder & "/" & UpdateItem(5) & "/" & .AfterVersion & "/" & .InstLanguage & "/" & UpdateItem(6)
                                    .CopyFileName = UpdateTempPath & "\" & UpdateItem(6)
                                    .FileSize = Integer.Parse(UpdateItem(7))

                                    ''アップデート対象モジュールをチェック
                                    Call Check_UpdateModule(UPDATE_ITEM.ITEM_C7000MANUAL)

                                End If

                            End If

                        End With

                    Case "Utility"

                        With UpdateInfor(UPDATE_ITEM.ITEM_UTILITY)

                            ''言語部分が日本語（JPN）の場合
                            If (.InstLanguage = UpdateItem(1)) Then

                                ''現在インストールされているバージョンがEmptyじゃない場合のみ情報を作成
                                If .BeforeVersion <> "" Then
                                    ''読み込んだアップデート側情報を構造体に格納する
                                    .AfterVersion = UpdateItem(3)
                                    .AfterSUM = ""
                                    .UpdateFileName = UpdateSaver & "/" & UpdateFolder & "/" & UpdateItem(5) & "/" & .AfterVersion & "/" & .InstLanguage & "/" & UpdateItem(6)
                                    .CopyFileName = UpdateTempPath & "\" & UpdateItem(6)
                                    .FileSize = Integer.Parse(UpdateItem(7))

                                    ''アップデート対象モジュールをチェック
                                    Call Check_UpdateModule(UPDATE_ITEM.ITEM_UTILITY)

                                End If
                            End If
                        End With

                    ' An empty case, so CL70FTool lines have the same effect as Case Else.
                    Case "CL70FTool"


                    Case Else

                End Select

            Next
            ' True whenever the header matched, which is all Load needs to enable Next.
            Return True
        End If

        Return False

    End Function



    ''' <summary>
    ''' アップグレード対象モジュールの最終バージョンを取得
    ''' 取得出来なかったら現在のバージョンを突っ込む
    ''' </summary>
    ''' <param name="ItemType">チェックしたいモジュール種別</param>
    Private Sub Check_UpdateModule(ByVal ItemType As UPDATE_ITEM)

        ' Probes one slot's UpdateFileName with a GET request and reads only the response headers.
        ' The slot stays a target only when the server answers and reports exactly FileSize bytes.
        ' Otherwise AfterVersion is reset to BeforeVersion, which the code's own comments treat as
        ' excluding it from the update. UpdateFileName and FileSize must already be filled by a
        ' parser.
        Dim Request As HttpWebRequest  ''HttpWebRequest
        Dim Response As HttpWebResponse  ''HttpWebResponse
        Dim WebProxy As WebProxy

        ''構造体データやり取りを簡単にする
        With UpdateInfor(ItemType)

            ''接続先とのやり取りに必要な要素を設定
            Request = DirectCast(WebRequest.Create(.UpdateFileName), HttpWebRequest)

            ''PROXYはサーバー個別に設定できるのでサーバーの設定状態にあわせる
            Select Case AppSettingInfor.ProxyCtr.Type
                Case PROXY_TYPE.PROXY_OFF
                    Request.Proxy = Nothing
                Case PROXY_TYPE.PROXY_DEFAULT
                    Request.Proxy = System.Net.WebRequest.GetSystemWebProxy
                Case PROXY_TYPE.PROXY_SETTING
                    ' Proxy selection repeats the rules in Get_SaverFileString, so a change to one
                    ' must be mirrored in the other to keep all requests on the same route.
                    WebProxy = New WebProxy(AppSettingInfor.ProxyCtr.Address & ":" & AppSettingInfor.ProxyCtr.Port)

                    ''認証が必要なら認証データも設定
                    If AppSettingInfor.ProxyCtr.Name <> "" And AppSettingInfor.ProxyCtr.Password <> "" Then
                        WebProxy.Credentials = New System.Net.NetworkCredential(AppSettingInfor.ProxyCtr.Name, AppSettingInfor.ProxyCtr.Password)
                    End If

                    ''WebRequestにプロキシを設定
                    Request.Proxy = WebProxy

            End Select

            ' Cleared before Try so the Finally can tell whether a response exists.
            Response = Nothing

            ' Example: FileSize 1048576 with a Content-Length of 1048576 keeps AfterVersion. A
            ' server that omits Content-Length reports -1, which differs from any non-negative
            ' size and so excludes the module.
            Try
                ''サーバーに接続し応答データをResponseに格納
                Response = Request.GetResponse()

                ''ファイルサイズが異なる場合は何かがおかしい
                If .FileSize <> Response.ContentLength Then

                    ''情報を消すことでアップデート対象外にする
                    .AfterVersion = .BeforeVersion
                End If

            Catch ex As Exception
                ''情報ファイル内にあってもファイルが取得できない場合は、更新対象から外す
                .AfterVersion = .BeforeVersion
            Finally

                ''後処理
                If Response IsNot Nothing Then
                    ' Closing without reading the body releases the connection; the file itself is
                    ' not downloaded here.
                    Response.Close()
                End If
            End Try

        End With

    End Sub

    ''' <summary>
    ''' フォルダ部分を含まない単一のファイル名かどうかを判定
    ''' </summary>
    ''' <param name="FileName">ファイル名</param>
    ''' <returns>単一のファイル名ならTrue</returns>
    Private Function Is_LocalFileName(ByVal FileName As String) As Boolean
        ' Rejects null, empty and any name containing a character from
        ' Path.GetInvalidFileNameChars. On Windows that list includes both slash kinds, so
        ' "sub\fw.bin" and "../fw.bin" fail.
        If String.IsNullOrEmpty(FileName) OrElse FileName.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0 Then
            Return False
        End If
        ' Names made only of dots and spaces, such as "." or "..", trim to nothing and return
        ' False; "fw.bin" stays non-empty and returns True.
        Return FileName.Trim("."c, " "c).Length > 0
    End Function


End Class
