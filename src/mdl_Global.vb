' Holds the shared types, limits and global state for talking to a device through USBCtr and for
' turning colorimetric values into display text. Outgoing commands are built by the CommSet_*
' routines, each of which appends to the shared Command buffer and advances Command.Length.
' Replies land in the shared Response buffer, where the Change_Binary2* routines read big-endian
' fields at fixed offsets. CalculBack_PresetValue works backward from a preset's Tcp, Δuv and Y to
' every other color value, using the BlackBody, CMF, CMFFormula and PurePurples tables, which must
' already be filled for the chosen DEG_TYPE. Monitor_PresetValue then renders the preset through
' the StringConvert family, which prints "Under", "Over" or "---" for values that are out of range
' or flagged.
Imports System.Globalization

Public Module mdl_Global

    ''' <summary>
    ''' Wraps the proxy settings. The REGISTRY_SETTING_* value names below line up one-to-one with
    ''' the ProxyCtrInfor fields it holds.
    ''' </summary>
    Structure AppSettingInformation
        Dim ProxyCtr As ProxyCtrInfor '  プロキシサーバーの情報
    End Structure


    ''' <summary>
    ''' CIE 1931 control axis
    ''' </summary>
    Structure AxisPoint
        ''' <summary>
        ''' The code below uses this for any chromaticity point, whether the sample, the fixed white
        ''' point or an end of the spectrum locus.
        ''' </summary>
        Dim X As Single
        Dim Y As Single
    End Structure

    ''' <summary>
    ''' Result of Check_TriangleInOut. IN_SIDE is returned only for a point strictly inside the
    ''' triangle, so a point on an edge counts as OUT_SIDE.
    ''' </summary>
    Enum CHK_CODE
        IN_SIDE
        OUT_SIDE
    End Enum

    ''' <summary>
    ''' スペクトル分布
    ''' </summary>
    Structure CIE_CMF
        ''' <summary>
        ''' CMF(deg, i) rows give the spectrum-locus points. Calcul_DominantWaveLength reads x and y
        ''' as the locus chromaticity and interpolates WaveLength between neighbouring rows.
        ''' </summary>
        Dim WaveLength As Integer '波長[nm]
        Dim x As Single '色度図上のx
        Dim y As Single '色度図上のy
        Dim z As Single '色度図上のz
    End Structure

    ''' <summary>
    ''' For CrossPoint entries in Calcul_DominantWaveLength, WaveLength holds the CMF row index i
    ''' rather than nanometres, and that index is later used to fetch rows i and i+1.
    ''' </summary>
    Structure CalculResult
        Dim WaveLength As Integer
        Dim x As Single
        Dim y As Single
    End Structure

    ''' <summary>
    ''' The value is used as the first index of CMF, CMFFormula, PurePurples and BlackBody.
    ''' MAX_DEG_TYPE equals 2, the number of real entries before it.
    ''' </summary>
    Enum DEG_TYPE
        DEG_2
        DEG_10
        MAX_DEG_TYPE
    End Enum

    Enum DESTINATION_COUNTRY
        COUNTRY_USA
        COUNTRY_EUROPE
        COUNTRY_JAPAN
        COUNTRY_CHINA
        COUNTRY_C700_USA
        COUNTRY_C700_JAPAN
    End Enum

    Enum DIGITAL_FILM
        DIGITAL
        FILM
        MAX_DIGI_FILM
    End Enum

    Enum FILE_CTR_FLAG
        FILE_READ
        FILE_WRITE
    End Enum

    ''' <summary>
    ''' Monitor_PresetValue checks this together with PPFD_Enable. When it is disabled and PPFD is
    ''' on, only the lux line is printed, whatever IllumiUnit says.
    ''' </summary>
    Enum FT_CD_CTR
        FT_CD_DISABLE
        FT_CD_ENABLE
    End Enum

    ''' <summary>
    ''' Describes the line y = a·x + b. Each CMFFormula(deg, i) is intersected with the line through
    ''' the white point and its crossing is tested against the x span of CMF rows i and i+1, and
    ''' PurePurples(deg) is the purple line.
    ''' </summary>
    Structure Formula
        Dim a As Single
        Dim b As Single
    End Structure

    ''' <summary>
    ''' Chooses which of the lux and fc lines Monitor_PresetValue prints. StringConvert_LUX also
    ''' uses FT_ONLY to allow two decimals below 10.
    ''' </summary>
    Enum ILLUMI_UNIT_TYPE
        LX_FC
        LX_ONLY
        FT_ONLY
    End Enum

    ''' <summary>
    ''' Get_TcpValue assigns the parsed digit from the reply straight into this enum, so the
    ''' declaration order (0 to 3) must match the device's codes.
    ''' </summary>
    Enum MEAS_MODE
        MODE_AMBIENT
        MODE_CORDLESS
        MODE_CORDIN
        MODE_RADIO
    End Enum

    Enum MODEL_CODE
        MODEL_C700
        MODEL_C700R
        MODEL_C7000
        MODEL_CL70F
    End Enum

    Enum PROXY_TYPE
        PROXY_OFF
        PROXY_DEFAULT
        PROXY_SETTING
    End Enum

    ''' <summary>
    ''' プロキシサーバー設定情報
    ''' </summary>
    Structure ProxyCtrInfor
        ''' <summary>
        ''' Port is kept as text. Check_ProxyPort turns it into a number in 0..65535, or -1 when it
        ''' is invalid.
        ''' </summary>
        Dim Type As PROXY_TYPE  'プロキシの利用状態（Off/Default/Setting）
        Dim Address As String   'ProxyServer アドレス
        Dim Port As String      'ProxyServer ポート番号
        Dim Name As String      'ProxyServer ログインID
        Dim Password As String  'ProxyServer ログインパスワード
    End Structure

    ''' <summary>
    ''' These are bit flags packed in one byte, so they are tested with And masks. Bits &amp;H20 and
    ''' &amp;H80 have no name here.
    ''' </summary>
    Enum STATUS_1 As Byte
        STA1_BUSY = &H1
        STA1_REMODE = &H2
        STA1_ADJUST = &H4
        STA1_WARNING = &H8
        STA1_ERROR = &H10
        STA1_IDLE = &H40
    End Enum

    ''' <summary>
    ''' CalculBack_PresetValue compares this Tcp field with 1000000 / Tcp, so in the BlackBody table
    ''' it serves as a reciprocal-temperature key. The table must be in ascending key order, because
    ''' the search stops at the first entry not below the target. t is the isotemperature slope,
    ''' which is fed to Atan.
    ''' </summary>
    Structure StrucBlackBody
        Dim Tcp As Single      '色温度[K]
        Dim u As Single        'UCS Chart
        Dim v As Single        'UCS Chart
        Dim t As Single        'isotemperature lines
    End Structure

    ''' <summary>
    ''' CIE 1931 control axis
    ''' </summary>
    Structure StrucCIE1931Axis
        ''' <summary>
        ''' z_Value is not independent; CalculBack_PresetValue sets it to 1 − x − y.
        ''' </summary>
        Dim x_Value As Single
        Dim y_Value As Single
        Dim z_Value As Single
    End Structure

    ''' <summary>
    ''' CIE 1960 color specification value
    ''' </summary>
    Structure StrucCIE1960Axis
        ''' <summary>
        ''' Converted to 1931 xy by x = 3u/(2u − 8v + 4) and y = 2v/(2u − 8v + 4) in
        ''' CalculBack_PresetValue.
        ''' </summary>
        Dim u_Value As Single
        Dim v_Value As Single
    End Structure

    ''' <summary>
    ''' CIE 1976 color specification value
    ''' </summary>
    Structure StrucCIE1976Axis
        ''' <summary>
        ''' Derived from xy by u' = 4x/(−2x + 12y + 3) and v' = 9y/(−2x + 12y + 3), which makes v'
        ''' equal 1.5 times the 1960 v.
        ''' </summary>
        Dim ud_Value As Single
        Dim vd_Value As Single
    End Structure

    ''' <summary>
    ''' 演色性評価仮訳構造体
    ''' </summary>
    Structure StrucColorRenditionIndexes
        Dim Ra As Single
        ''' <summary>
        ''' Monitor_PresetValue reads Ri(0) through Ri(14) (CRI_COUNT = 15) and prints them as R1 to
        ''' R15, so the array must be allocated with at least 15 entries before formatting.
        ''' </summary>
        Dim Ri() As Single
    End Structure

    ''' <summary>
    ''' 色温度構造体
    ''' </summary>
    Structure StrucColorTemperature
        Dim Tcp As Single        'CCT（色度図上のxy点からに最も近い黒体の色温度を求めたもの） Correlated color temperature [K]
        Dim InverseTcp As Single '逆色温度[M-1](Mired)
        ''' <summary>
        ''' Signed distance from the black-body point in 1960 uv along the isotemperature direction.
        ''' The accepted range is LIMITO_LOW_DUV to LIMITO_HIGH_DUV (±0.1).
        ''' </summary>
        Dim Delta_uv As Single
    End Structure

    ''' <summary>
    ''' DWL is negative when it reports a complementary wavelength. The values ±800 and
    ''' CALCUL_NG_VALUE stand for below range, above range and failed calculation respectively.
    ''' </summary>
    Structure StrucDominantWaveLength
        Dim DWL As Single              'λd[nm]:(主波長) Dominant Wave Length
        Dim ExcitationPurity As Single    'Pe[%]:刺激純度 Excitation Purity
    End Structure

    Structure StrucFileter
        Dim Value As Single
        Dim CameraFilter As String
        Dim LightFilter As String
    End Structure

    Structure StrucIlluminance
        ''' <summary>
        ''' fc is lx divided by CONSTANT_FTCD, as computed in CalculBack_PresetValue.
        ''' </summary>
        Dim lx As Single
        Dim fc As Single
    End Structure

    ''' <summary>
    ''' Presetメモリー値
    ''' </summary>
    Structure StrucMemoryValue
        ''' <summary>
        ''' Get_TcpValue fills this from fixed offsets of the "MR" reply.
        ''' </summary>
        Dim Tcp As Single           '色温度
        Dim Angle As DEG_TYPE       '視野角
        Dim MeasMode As MEAS_MODE   '測定モード
    End Structure

    ''' <summary>
    ''' OSからのメッセージ情報
    ''' </summary>
    Structure StrucMessage
        Dim dwData As IntPtr
        Dim MessageLength As Integer
        Dim MessageString As String
    End Structure

    ''' <summary>
    ''' C-700プリセットリスト表示構造体
    ''' </summary>
    Structure StrucPreset_C700
        Dim Title As String     'タイトル
        Dim SelectList As Integer
        Dim TargetCCT As Integer        'クロマ色温度
        Dim LB_Value As Single
        Dim CC_Value As Single
    End Structure

    ''' <summary>
    ''' C-7000プリセットリスト表示構造体
    ''' </summary>
    Structure StrucPreset_C7000
        ''' <summary>
        ''' Monitor_PresetValue uses DegType to choose between the literal 2° labels and the
        ''' localized 10° labels.
        ''' </summary>
        Dim DegType As DEG_TYPE
        Dim Title As String     'タイトル
        ''' <summary>
        ''' Choose(SelectList + 1, …) maps 0 to the Disable text and 1 to the Enable text. Any other
        ''' value makes Choose return Nothing, which prints as empty text.
        ''' </summary>
        Dim SelectList As Integer
        ''' <summary>
        ''' Only Y_Value is an input to CalculBack_PresetValue; X and Z are derived from it and the
        ''' chromaticity.
        ''' </summary>
        Dim TristimulusValue As StrucTristimulus
        Dim CIE1931 As StrucCIE1931Axis
        Dim CIE1960 As StrucCIE1960Axis
        Dim CIE1976 As StrucCIE1976Axis
        ''' <summary>
        ''' Tcp.Tcp and Tcp.Delta_uv are the inputs that drive CalculBack_PresetValue. Either one
        ''' holding the failure flag makes every derived field flagged as well.
        ''' </summary>
        Dim Tcp As StrucColorTemperature            '色温度
        Dim DominantWL As StrucDominantWaveLength   'Dominant Wave Length／Excitation Purity
        Dim PeakWL As Single                        'ピーク波長[nm]
        ''' <summary>
        ''' Set equal to Y, and Fc_Cd is set to Y / CONSTANT_FTCD.
        ''' </summary>
        Dim Lux As Single
        Dim Fc_Cd As Single
        Dim CRI As StrucColorRenditionIndexes       '演色性評価数 Color Rendition Rendering
        Dim PPFD As Single                          'Photosynthetic Photon Flux Density
    End Structure

    ''' <summary>
    ''' 測定データ
    ''' </summary>
    Structure StrucResultValue

        ''' <summary>
        ''' The global MonitorValue holds one of these, and IsAmbient_MonitorValue reads its
        ''' MeasMode.
        ''' </summary>
        Dim DegType As DEG_TYPE
        Dim Title As String

        Dim LinkNumber As Integer
        Dim MonitorMode As Integer
        Dim YAxis As Integer
        Dim WBAxis As StrucWhiteBalance
        Dim ColorTemperature As StrucColorTemperature
        Dim TargetColorTemperature As Integer
        Dim LBStep As Integer

        Dim LB As StrucFileter
        Dim CC As StrucFileter
        Dim Illuminance As StrucIlluminance
        Dim Tristimulus As StrucTristimulus

        Dim CIE1931Axis As StrucCIE1931Axis           'CIE 1931 control axis
        Dim CIE1960Axis As StrucCIE1960Axis           'CIE 1960 control axis
        Dim CIE1976Axis As StrucCIE1976Axis           'CIE 1976 color specification value

        Dim DominantWaveLength As StrucDominantWaveLength
        Dim ColorRenditionIndexes As StrucColorRenditionIndexes
        Dim Spectrum_5nmStep As StrucSpectrumInfor      'スペクトル分布情報（5nm刻み）
        Dim Spectrum_1nmStep As StrucSpectrumInfor      'スペクトル分布情報（1nm刻み）
        Dim PeakWaveLength As StrucSpectrum             'ピーク波長(未使用)
        Dim RelativeIntensity As StrucSpectrumInfor     '472nm～609nmの相対強度
        Dim MeasMode As MEAS_MODE
        Dim DegitalFilm As DIGITAL_FILM
        Dim PPFD As Single
    End Structure

    ''' <summary>
    ''' Spectrum
    ''' </summary>
    Structure StrucSpectrum
        ''' <summary>
        ''' Stored as Double, unlike the Integer wavelengths kept in CIE_CMF.
        ''' </summary>
        Dim Wavelength As Double  'Spectral Wavelength 380Nm To 780Nm
        Dim Intensity As Double   '分光分布データ（絶対値）
    End Structure

    ''' <summary>
    ''' Spectrum
    ''' </summary>
    Structure StrucSpectrumInfor
        Dim MinWavelength As Integer    'データ開始波長
        Dim MaxWavelength As Integer    'データ終了波長
        Dim WaveLengthStep As Integer   'データ間隔
        ''' <summary>
        ''' Should equal (MaxWavelength − MinWavelength) / WaveLengthStep + 1. For example, (780 −
        ''' 380) / 5 + 1 = 81 and (780 − 380) / 1 + 1 = 401, which match the WAVELENGTH_*_COUNT
        ''' constants.
        ''' </summary>
        Dim ValueCount As Integer       'データ数
        Dim Value() As StrucSpectrum    'Spectral Wavelength 380Nm To 780Nm
    End Structure

    ''' <summary>
    ''' 色度構造体
    ''' </summary>
    Structure StrucTristimulus
        ''' <summary>
        ''' Double, unlike the Single chromaticity fields. In presets Y doubles as the illuminance
        ''' in lux.
        ''' </summary>
        Dim X_Value As Double    '色度図上のx
        Dim Y_Value As Double    '色度図上のy
        Dim Z_Value As Double    '色度図上のz
    End Structure

    ''' <summary>
    ''' ファームウエアアップデート情報
    ''' </summary>
    Structure StrucUpdateInfor
        Dim Update As UPDATE_INF '対象モジュールをアップデートするかのステータス
        Dim UpdateReq As UPDATE_INF '最新不要条件　UPDATE_FALSEの場合は何をしても（国選択を変えても）アップデートの必要はない

        Dim Language As String '====== Update Infor　対象ファイルの言語
        Dim BeforeVersion As String '========== Update Infor アップデート前のバージョン
        Dim BeforeSUM As String '============== Update Infor アップデート前のチェックサム
        Dim AfterVersion As String '========== Update Infor アップデート後のバージョン
        Dim AfterSUM As String '=============== Update Infor アップデート後のチェックサム
        Dim InstPath As String '=============== Update Infor 既存インストールパス
        Dim InstLanguage As String '=========== Update Infor 既存インストール言語
        Dim UpdateFileName As String '========= サーバーダウン時のファイル名
        Dim CopyFileName As String '=========== 既存ファイルのリネーム
        Dim FileSize As Integer '=============== ファイルサイズ
    End Structure

    ''' <summary>
    ''' ホワイトバランスオート調整値
    ''' </summary>
    Structure StrucWhiteBalance
        ''' <summary>
        ''' LB and CC limits are kept as a step count plus a maximum value.
        ''' </summary>
        Dim LB_Step As Integer
        Dim LB_Max As Single
        Dim CC_Step As Integer
        Dim CC_Max As Single
    End Structure

    Enum UPDATE_COMP_REQ
        UPDATE_COMP_REQ_OFF
        UPDATE_COMP_REQ_ON
    End Enum

    ''' <summary>
    ''' UPDATE_TRUE is 0, so a StrucUpdateInfor that was never assigned reads as UPDATE_TRUE.
    ''' </summary>
    Enum UPDATE_INF
        UPDATE_TRUE
        UPDATE_FALSE
    End Enum

    Enum UPDATE_INFOR_FIELD
        FIELD_MODULE
        FIELD_DATE
        FIELD_VERSION_1
        FIELD_CHKSUM_1
        FIELD_VERSION_2
        FIELD_CHKSUM_2
        FIELD_FILE
    End Enum

    Enum UPDATE_INFOR_TYPE
        UPDATE_MODULE
        UPDATE_COUNTRY
        UPDATE_DATE
        UPDATE_VERSION
        UPDATE_SUM
        UPDATE_FOLDER
        UPDATE_FILENAME
        UPDATE_FILESIZE
        UPDATE_OPTION
    End Enum

    ''' <summary>
    ''' MAX_ITEM is 5 and sizes UpdateInfor with upper bound MAX_ITEM − 1, giving one slot for each
    ''' of the five items above it.
    ''' </summary>
    Enum UPDATE_ITEM
        ITEM_FIRMWARE
        ITEM_UTILITY
        ITEM_C700MANUAL
        ITEM_C7000MANUAL
        ITEM_C7000TOOL
        MAX_ITEM
    End Enum

    ''' <summary>
    ''' Explicit values 0 to 2 fix the ordinals, so they can be stored or compared as plain
    ''' integers.
    ''' </summary>
    Enum WBAxis_LimitStep
        LIMIT_5mK = 0
        LIMIT_25mK = 1
        LIMIT_004Duv = 2
    End Enum


#Region "Constants"

    ''' <summary>
    ''' Visible range in nm. Counts follow as (780 − 380) / step + 1, giving 401 at 1 nm and 81 at 5
    ''' nm.
    ''' </summary>
    Public Const WAVELENGTH_MIN As Integer = 380
    Public Const WAVELENGTH_MAX As Integer = 780
    Public Const WAVELENGTH_1NM_STEP As Integer = 1
    Public Const WAVELENGTH_1NM_COUNT As Integer = 401
    Public Const WAVELENGTH_5NM_STEP As Integer = 5
    Public Const WAVELENGTH_5NM_COUNT As Integer = 81
    ''' <summary>
    ''' Matches the R1 to R15 entries printed by Monitor_PresetValue.
    ''' </summary>
    Public Const CRI_COUNT As Integer = 15
    Public Const INPUT_CHECK_INTERVAL As Integer = 200
    ''' <summary>
    ''' Check_ProxyPort accepts 0..65535 inclusive. Its error code of -1 lies outside that range, so
    ''' callers can tell the two apart.
    ''' </summary>
    Public Const PROXY_PORTNUMBER_MAX As Integer = 65535
    Public Const PROXY_PORTNUMBER_MIN As Integer = 0
    Public Const PROXY_PORT_ERR_CODE As Integer = -1
    Public Const PRESET_COUNT_C700 As Integer = 19
    Public Const PRESET_COUNT_C7000 As Integer = 5

    Public Const CMDLINE_DEBUG As String = "/TORVONEX"
    Public Const CMDLINE_UPDATE As String = "/UPDATE"
    Public Const CMDLINE_ENGLISH As String = "/Language=en"
    Public Const CMDLINE_JAPANESE As String = "/Language=ja"
    Public Const CMDLINE_GERMAN As String = "/Language=de"
    Public Const CMDLINE_FRENCH As String = "/Language=fr"
    Public Const CMDLINE_ITALIAN As String = "/Language=it"
    Public Const CMDLINE_SPANISH As String = "/Language=es"
    Public Const CMDLINE_CHINESE As String = "/Language=zh"
    Public Const CMDLINE_SAVER As String = "/UpInfo"
    Public Const CMDLINE_FOLDER As String = "/UpFolder"

    ''' <summary>
    ''' Registry subkeys, one per item. The 64KEY forms insert WOW6432Node, the branch where a
    ''' 32-bit program's keys appear on 64-bit Windows. The two Manual paths are identical in both
    ''' sets.
    ''' </summary>
    Public Const REGISTRY_32KEY_C700_UTILITY As String = "SOFTWARE\SYVOZA JALNEVO, INC.\CL-70F\Utility"
    Public Const REGISTRY_32KEY_C700_MANUAL As String = "SOFTWARE\SYVOZA JALNEVO, INC.\CL-70F\Manual"
    Public Const REGISTRY_32KEY_C7000_MANUAL As String = "SOFTWARE\SYVOZA JALNEVO, INC.\CL-70F\Manual"
    Public Const REGISTRY_32KEY_C7000_TOOL As String = "SOFTWARE\SYVOZA JALNEVO, INC.\CL-70F\CL-70F Tool"
    Public Const REGISTRY_32KEY_SETTING As String = "SOFTWARE\SYVOZA JALNEVO, INC.\CL-70F\Setting"
    Public Const REGISTRY_64KEY_C700_UTILITY As String = "SOFTWARE\WOW6432Node\SYVOZA JALNEVO, INC.\CL-70F\Utility"
    Public Const REGISTRY_64KEY_C700_MANUAL As String = "SOFTWARE\WOW6432Node\SYVOZA JALNEVO, INC.\CL-70F\Manual"
    Public Const REGISTRY_64KEY_C7000_MANUAL As String = "SOFTWARE\WOW6432Node\SYVOZA JALNEVO, INC.\CL-70F\Manual"
    Public Const REGISTRY_64KEY_C7000_TOOL As String = "SOFTWARE\WOW6432Node\SYVOZA JALNEVO, INC.\CL-70F\CL-70F Tool"
    Public Const REGISTRY_64KEY_SETTING As String = "SOFTWARE\WOW6432Node\SYVOZA JALNEVO, INC.\CL-70F\Setting"
    ''' <summary>
    ''' Value names read under those keys. The REGISTRY_SETTING_* group maps to the ProxyCtrInfor
    ''' fields.
    ''' </summary>
    Public Const REGISTRY_NAME_PATH As String = "Path"
    Public Const REGISTRY_NAME_VERSION As String = "Version"
    Public Const REGISTRY_NAME_LANGUAGE As String = "Language"
    Public Const REGISTRY_SETTING_TYPE As String = "Type"
    Public Const REGISTRY_SETTING_ADDRESS As String = "Address"
    Public Const REGISTRY_SETTING_PORT As String = "Port"
    Public Const REGISTRY_SETTING_NAME As String = "Name"
    Public Const REGISTRY_SETTING_PASSWORD As String = "Password"
    Public Const CRYPTOGRAM_PASSWORD As String = "CRYPTOGRAM_PASSWORD_PLACEHOLDER"

    Public Const UPDATE_SAVER As String = "http://www.torvonex.example"
    Public Const UPDATE_FOLDER As String = "SoftwareUpdate/CL-70F"
    Public Const UPDATE_INFOR_FILE As String = "UpdateInformation.txt"
    Public Const UPDATE_INFOR_HEADER As String = "[Update Information]"
    Public Const UPDATE_FIRMWARE_C700 As String = "Firmware_C700"
    Public Const UPDATE_FIRMWARE_C7000 As String = "Firmware_C7000"
    Public Const UPDATE_WIN_MANUAL_C700 As String = "Win_Manual_C700"
    Public Const UPDATE_WIN_MANUAL_C7000 As String = "Win_Manual_C7000"
    Public Const UPDATE_WIN_UTILITY As String = "Win_Utility"
    Public Const UPDATE_MAC_MANUAL_C700 As String = "Mac_Manual_C700"
    Public Const UPDATE_MAC_MANUAL_C7000 As String = "Mac_Manual_C7000"
    Public Const UPDATE_MAC_UTILITY As String = "Mac_Utility"
    Public Const UPDATE_C7000_TOOL As String = "C7000Tool"
    Public Const UPDATE_FIRMWARE_CL70F As String = "Firmware"
    Public Const UPDATE_WIN_MANUAL_CL70F As String = "Manual"
    Public Const UPDATE_WIN_CL70F_UTILITY As String = "Utility"
    Public Const UPDATE_CL70F_TOOL As String = "CL70FTool"

    ''' <summary>
    ''' SAVE_FOLDER starts with a backslash, so it is appended directly to a base path. The
    ''' temp-folder constants have no leading backslash and must be joined with a separator.
    ''' </summary>
    Public Const SAVE_FOLDER As String = "\SYVOZA JALNEVO\CL-70F"
    Public Const IMAGE_TEMP_FOLDER As String = "SYVOZA JALNEVO\CL-70F\Work"
    Public Const UPDATE_TEMP_FOLDER As String = "SYVOZA JALNEVO\CL-70F\Update"
    Public Const UPDATE_UTILITY_NAME As String = "UpdateCL70FUtility.msi"
    Public Const USERS_MANUAL_NAME As String = "CL-70F Utility Software Guide_"

    ''' <summary>
    ''' Each diagram has a 2° file and a 10° file. The leading backslash lets the name be
    ''' concatenated onto a folder path.
    ''' </summary>
    Public Const CIE1931_2DEG As String = "\Cdi00.ski"
    Public Const CIE1964_10DEG As String = "\Cdi01.ski"
    Public Const CIE1960_2DEG As String = "\Cdi10.ski"
    Public Const CIE1960_10DEG As String = "\Cdi11.ski"
    Public Const CIE1976_2DEG As String = "\Cdi20.ski"
    Public Const CIE1976_10DEG As String = "\Cdi21.ski"
    Public Const WB_BACKIMAGE As String = "\Cdi30.ski"

    ''' <summary>
    ''' Both values lie below every LIMITO_LOW_* bound (the lowest is −780), so StringConvert
    ''' renders them as "Under".
    ''' </summary>
    Public Const DUMMY_PARAMETER_LIMITO As Single = -100000.0F
    Public Const DUMMY_PARAMETER As Single = -200000.0F
    Public Const DUMMY_CHARACTER As String = "-"
    ''' <summary>
    ''' Lux per foot-candle. fc = lx / 10.76391, so for example 1000 lx gives about 92.90 fc.
    ''' </summary>
    Public Const CONSTANT_FTCD As Single = 10.76391F

    ''' <summary>
    ''' Per-model and per-mode CCT limits. CalculBack_PresetValue and Monitor_PresetValue read the
    ''' active pair from LimitoLowCCT_Ambient and LimitoHighCCT_Ambient, but STEP-2 compares
    ''' directly with LIMITO_LOW_CCT_AMBIENT_C700.
    ''' </summary>
    Public Const LIMITO_LOW_CCT_AMBIENT_C700 As Single = 1600.0F
    Public Const LIMITO_HIGH_CCT_AMBIENT_C700 As Single = 40000.0F
    Public Const LIMITO_LOW_CCT_FLASH_C700 As Single = 2500.0F
    Public Const LIMITO_HIGH_CCT_FLASH_C700 As Single = 40000.0F
    Public Const LIMITO_LOW_CCT_AMBIENT_C7000 As Single = 1563.0F
    Public Const LIMITO_HIGH_CCT_AMBIENT_C7000 As Single = 100000.0F
    Public Const LIMITO_LOW_CCT_FLASH_C7000 As Single = 2500.0F
    Public Const LIMITO_HIGH_CCT_FLASH_C7000 As Single = 100000.0F
    Public Const LIMITO_LOW_DUV As Single = -0.1F
    Public Const LIMITO_HIGH_DUV As Single = 0.1F
    Public Const LIMITO_LOW_LX As Single = 1.0F
    Public Const LIMITO_HIGH_LX As Single = 200000.0F
    ''' <summary>
    ''' The fc bounds are the lx bounds divided by CONSTANT_FTCD. For example, 200000 / 10.76391 ≈
    ''' 18580.607 and 1 / 10.76391 ≈ 0.093, and likewise 20480 gives 1902.654 and 20 gives 1.858.
    ''' </summary>
    Public Const LIMITO_LOW_FC As Single = 0.093F
    Public Const LIMITO_HIGH_FC As Single = 18580.607F
    Public Const LIMITO_LOW_LXS As Single = 20.0F
    Public Const LIMITO_HIGH_LXS As Single = 20480.0F
    Public Const LIMITO_LOW_FCS As Single = 1.858F
    Public Const LIMITO_HIGH_FCS As Single = 1902.654F
    Public Const LIMITO_LOW_LB As Single = -500.0F
    Public Const LIMITO_HIGH_LB As Single = 500.0F
    Public Const LIMITO_LOW_CC As Single = -100.0F
    Public Const LIMITO_HIGH_CC As Single = 100.0F
    Public Const LIMITO_LOW_CRI As Single = -100.0F
    Public Const LIMITO_HIGH_CRI As Single = 100.0F
    ''' <summary>
    ''' The low bound is negative so that a complementary wavelength, which is stored as a negative
    ''' λd, still prints as a number.
    ''' </summary>
    Public Const LIMITO_LOW_DWL As Single = -780.0F
    Public Const LIMITO_HIGH_DWL As Single = 780.0F
    Public Const LIMITO_LOW_PE As Single = 0.0F
    Public Const LIMITO_HIGH_PE As Single = 100.0F
    Public Const LIMITO_LOW_PEAKWL As Single = 380.0F
    Public Const LIMITO_HIGH_PEAKWL As Single = 780.0F
    Public Const LIMITO_LOW_CIE As Single = 0.0F
    Public Const LIMITO_HIGH_CIE As Single = 1.0F
    Public Const LIMITO_LOW_TRIST As Double = 0.0
    Public Const LIMITO_HIGH_TRIST As Double = 1000000.0
    Public Const LIMITO_LOW_PPFD As Double = 0.0
    ''' <summary>
    ''' This is the Single 9999.9F widened to Double, so a Single PPFD of 9999.9 compares as not
    ''' over.
    ''' </summary>
    Public Const LIMITO_HIGH_PPFD As Double = 9999.900390625
    Public Const LIMITO_LOW_MESSAGE As String = "Under"
    Public Const LIMITO_HIGH_MESSAGE As String = "Over"
    ''' <summary>
    ''' CALCUL_NG_VALUE marks a failed calculation. Every test uses "CALCUL_NG_CHK_VALUE &gt;
    ''' field", so any field at 2,300,000 or more is treated as failed. The STEP-3 tristimulus value
    ''' of 2,000,000 stays below that, so it prints "Over" rather than "---".
    ''' </summary>
    Public Const CALCUL_NG_VALUE As Single = 2500000.0F
    Public Const CALCUL_NG_CHK_VALUE As Single = 2300000.0F
    Public Const CALCUL_NG_MESSAGE As String = "---"

#End Region

#Region "Variables"

    Public DebugMode As Boolean = False 'デバッグモード　True:デバッグ有効
    Public UpdateCompletion As Boolean = False  'True:Setup終了時にApilicationをアップデート
    ''' <summary>
    ''' The one shared link object. Get_TcpValue sends through it and fills the global Response.
    ''' </summary>
    Public USBCtr As New Class_USBCtr
    ''' <summary>
    ''' Command is built up by the CommSet_* routines, which append at Command.Length. Nothing here
    ''' resets Length, so a new command starts only after Length is set back to 0. Response is read
    ''' by the Change_Binary2* routines at absolute offsets.
    ''' </summary>
    Public Command As Class_USBCtr.COMM_CODE
    Public Response As Class_USBCtr.COMM_CODE
    ''' <summary>
    ''' Get_TcpValue stores the "GA" reply text here and sends it back after "MR".
    ''' </summary>
    Public ResString As String
    Public UpdateInfor(UPDATE_ITEM.MAX_ITEM - 1) As StrucUpdateInfor
    Public AppTitle As String
    Public AppVersion As String
    Public AppPath As String
    Public AppFileName As String
    ''' <summary>
    ''' CMF must hold rows 0..CMFCount for each DEG_TYPE. Calcul_DominantWaveLength reads row
    ''' CMFCount as the end of the locus and pairs each row i &lt; CMFCount with row i+1.
    ''' </summary>
    Public CMF(,) As CIE_CMF
    Public CMFCount As Integer
    Public CMFFormula(,) As Formula
    Public PurePurples() As Formula
    ''' <summary>
    ''' The search in CalculBack_PresetValue takes its bound from the 2° black-body resource count,
    ''' not from BlackBodyCount, for both DEG_TYPEs.
    ''' </summary>
    Public BlackBody(,) As StrucBlackBody
    Public BlackBodyCount As Integer

    Public ImageTempPath As String
    Public UpdateTempPath As String

    ''' <summary>
    ''' When True, Monitor_PresetValue appends the PPFD value after the peak wavelength, and,
    ''' combined with FT_CD_DISABLE, reduces the illuminance line to lux only.
    ''' </summary>
    Public PPFD_Enable As Boolean = False   'PPFD計算機能 Enable/Disable
    Public Separator As String
    Public DecimalPoint As String
    Public MonitorValue As StrucResultValue
    Public ModelType As MODEL_CODE
    Public DestinationCountry As DESTINATION_COUNTRY
    Public ftcdMonitor As FT_CD_CTR
    Public UpdateSaver As String
    Public UpdateFolder As String
    Public AppSettingInfor As AppSettingInformation 'アプリケーション設定情報（Proxy設定）
    Public IllumiUnit As ILLUMI_UNIT_TYPE   '照度計測単位（lx/fc）
    ''' <summary>
    ''' The active CCT bounds. CalculBack_PresetValue and Monitor_PresetValue read only the Ambient
    ''' pair.
    ''' </summary>
    Public LimitoLowCCT_Ambient As Single
    Public LimitoHighCCT_Ambient As Single
    Public LimitoLowCCT_Flash As Single
    Public LimitoHighCCT_Flash As Single

#End Region

#Region "Function/Sub"

    ''' <summary>
    ''' Change_Binary2String / Binary to String Data
    ''' </summary>
    ''' <param name="Start">Buffer Start Position</param>
    ''' <param name="Length">Data Length</param>
    Public Function Change_Binary2String(ByVal Start As Integer, ByVal Length As Integer) As String
        Dim i As Integer
        Dim ReString As String = ""

        For i = 0 To Length - 1
            ReString = ReString & Chr(Response.Data(Start + i))
        Next

        Return ReString
    End Function

    ''' <summary>
    ''' Change_Binary2Interger / Binary to Interger Data
    ''' </summary>
    Public Function Change_Binary2Interger(ByVal Start As Integer) As Integer
        Dim ReValue As Integer
        Dim i As Integer

        ReValue = 0
        For i = 0 To 3
            ReValue = ReValue * 256
            ReValue = ReValue + Response.Data(Start + i)
        Next

        Return ReValue
    End Function

    ''' <summary>
    ''' Each declaration copies Length raw bytes between the referenced variable and the referenced
    ''' array element through kernel32's RtlMoveMemory. The byte buffer therefore needs at least
    ''' Length bytes from index 0.
    ''' </summary>
    Private Declare Sub Byte2Single Lib "kernel32" Alias "RtlMoveMemory" (ByRef Destination As Single, ByRef Source As Byte, ByVal Length As Int16)
    Private Declare Sub Single2Byte Lib "kernel32" Alias "RtlMoveMemory" (ByRef Destination As Byte, ByRef Source As Single, ByVal Length As Int16)
    Private Declare Sub Byte2Double Lib "kernel32" Alias "RtlMoveMemory" (ByRef Destination As Double, ByRef Source As Byte, ByVal Length As Int16)
    Private Declare Sub Double2Byte Lib "kernel32" Alias "RtlMoveMemory" (ByRef Destination As Byte, ByRef Source As Double, ByVal Length As Int16)

    ''' <summary>
    ''' Change_Binary2Single / Binary to Single Data
    ''' </summary>
    ''' <param name="Start">Buffer Start Position</param>
    Public Function Change_Binary2Single(ByVal Start As Integer) As Single
        Dim TempBuffer(4) As Byte
        Dim TempSingle As Single
        Dim i As Integer

        For i = 3 To 0 Step -1
            TempBuffer(i) = Response.Data(Start)
            Start = Start + 1
        Next
        TempSingle = 0
        Byte2Single(TempSingle, TempBuffer(0), 4)

        Return TempSingle
    End Function

    ''' <summary>
    ''' Change_Binary2Double / Binary to Double Data
    ''' </summary>
    ''' <param name="Start">Buffer Start Position</param>
    Public Function Change_Binary2Double(ByVal Start As Integer) As Double
        Dim TempBuffer(8) As Byte
        Dim TempDouble As Double
        Dim i As Integer

        For i = 7 To 0 Step -1
            TempBuffer(i) = Response.Data(Start)
            Start = Start + 1
        Next
        TempDouble = 0
        Byte2Double(TempDouble, TempBuffer(0), 8)

        Return TempDouble
    End Function

    ''' <summary>
    ''' CommSet_String / String Cumment to Binary(Command)
    ''' </summary>
    Public Sub CommSet_String(ByVal CommString As String)
        Dim i As Integer

        For i = 0 To (CommString.Length - 1)
            Command.Data(Command.Length) = Asc(CommString.Substring(i, 1))
            Command.Length = Command.Length + 1
        Next
    End Sub

    ''' <summary>
    ''' CommSet_Separator / Separator(",") Cumment to Binary(Command)
    ''' </summary>
    Public Sub CommSet_Separator()
        ' Asc(",") is 44.
        Command.Data(Command.Length) = Asc(",")
        Command.Length = Command.Length + 1
    End Sub

    ''' <summary>
    ''' CommSet_Single2Binary / Single to Binary
    ''' </summary>
    ''' <param name="CommValue">Cumment Value</param>
    Public Sub CommSet_Single2Binary(ByVal CommValue As Single)
        Dim TempBuffer(4) As Byte
        Dim i As Integer
        Dim TempSingle As Single

        TempSingle = CommValue
        Single2Byte(TempBuffer(0), TempSingle, 4)
        For i = 3 To 0 Step -1
            Command.Data(Command.Length) = TempBuffer(i)
            Command.Length = Command.Length + 1
        Next
    End Sub

    ''' <summary>
    ''' CommSet_Double2Binary / Double to Binary
    ''' </summary>
    ''' <param name="CommValue">Cumment Value</param>
    Public Sub CommSet_Double2Binary(ByVal CommValue As Double)
        Dim TempBuffer(8) As Byte
        Dim i As Integer
        Dim TempDouble As Double

        TempDouble = CommValue
        Double2Byte(TempBuffer(0), TempDouble, 8)
        For i = 7 To 0 Step -1
            Command.Data(Command.Length) = TempBuffer(i)
            Command.Length = Command.Length + 1
        Next
    End Sub

    ''' <summary>
    ''' Both bounds are inclusive. Below Low returns "Under" and above High returns "Over", without
    ''' the unit; otherwise the value is fixed-point with DigitLeng decimals in the current culture,
    ''' followed by Unit. For example, 5600.4 with 0 digits and "K" gives "5600K". NaN fails both
    ''' comparisons and is formatted.
    ''' </summary>
    Public Function StringConvert(ByVal Value As Double, ByVal LowLimito As Double, ByVal HighLimito As Double, ByVal DigitLeng As Integer, ByVal Unit As String) As String


        If Value < LowLimito Then
            Return LIMITO_LOW_MESSAGE
        ElseIf Value > HighLimito Then
            Return LIMITO_HIGH_MESSAGE
        Else
            Return Value.ToString("F" & DigitLeng.ToString) & Unit
        End If
    End Function

    Public Function StringConvert_forCSV(ByVal Value As Double, ByVal LowLimito As Double, ByVal HighLimito As Double, ByVal DigitLeng As Integer, Optional ByVal Unit As String = "") As String
        ' The fixed en-US culture always gives "." as the decimal mark. For example, 0.31234 with
        ' 4 digits becomes "0.3123" even under a culture that would print "0,3123", which keeps
        ' CSV fields from splitting on a comma.
        Dim ci As New CultureInfo("en-US")

        If Value < LowLimito Then
            Return LIMITO_LOW_MESSAGE
        ElseIf Value > HighLimito Then
            Return LIMITO_HIGH_MESSAGE
        Else
            Return Value.ToString("F" & DigitLeng.ToString, ci) & Unit
        End If
    End Function

    ''' <summary>
    ''' Rounds to about three significant figures by band before the limit check. For example,
    ''' 1234.5 falls in the &lt; 9995 band, Round(123.45) = 123, giving 1230. The first two
    ''' thresholds are Single literals widened to Double. Math.Round uses banker's rounding at exact
    ''' midpoints.
    ''' </summary>
    Public Function StringConvert_LUX(ByVal Value As Double, ByVal LowLimito As Double, ByVal HighLimito As Double, ByVal LxType As ILLUMI_UNIT_TYPE, ByVal Unit As String) As String
        If Value < 9.95F Then
            Value = Math.Round(Value, 2)
        ElseIf Value < 99.95F Then
            Value = Math.Round(Value, 1)
        ElseIf Value < 999.5 Then
            Value = Math.Round(Value, 0)
        ElseIf Value < 9995 Then
            Value = Math.Round(Value / 10, 0) * 10
        ElseIf Value < 99950 Then
            Value = Math.Round(Value / 100, 0) * 100
        Else
            Value = Math.Round(Value / 1000, 0) * 1000
        End If

        ' Limits are checked on the rounded value. For example, 0.996 lx rounds to 1.00, passes
        ' LIMITO_LOW_LX = 1 and prints "1.0lx".
        If Value < LowLimito Then
            Return LIMITO_LOW_MESSAGE
        ElseIf Value > HighLimito Then
            Return LIMITO_HIGH_MESSAGE
        Else
            ' Lux keeps one decimal below 100. fc also gets two decimals below 10, so 92.9 fc
            ' prints "92.9fc" and 5.123 fc prints "5.12fc".
            If LxType <> ILLUMI_UNIT_TYPE.FT_ONLY Then
                If Value < 100 Then
                    Return Value.ToString("F1") & Unit
                Else
                    Return Value.ToString("F0") & Unit
                End If
            Else
                If Value < 10 Then
                    Return Value.ToString("F2") & Unit
                ElseIf Value < 100 Then
                    Return Value.ToString("F1") & Unit
                Else
                    Return Value.ToString("F0") & Unit
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Identical banding and limits to StringConvert_LUX, but formatted with en-US so the decimal
    ''' mark is always ".".
    ''' </summary>
    Public Function StringConvert_forCSV_LUX(ByVal Value As Double, ByVal LowLimito As Double, ByVal HighLimito As Double, ByVal LxType As ILLUMI_UNIT_TYPE, Optional ByVal Unit As String = "") As String
        Dim ci As New CultureInfo("en-US")

        If Value < 9.95F Then
            Value = Math.Round(Value, 2)
        ElseIf Value < 99.95F Then
            Value = Math.Round(Value, 1)
        ElseIf Value < 999.5 Then
            Value = Math.Round(Value, 0)
        ElseIf Value < 9995 Then
            Value = Math.Round(Value / 10, 0) * 10
        ElseIf Value < 99950 Then
            Value = Math.Round(Value / 100, 0) * 100
        Else
            Value = Math.Round(Value / 1000, 0) * 1000
        End If

        If Value < LowLimito Then
            Return LIMITO_LOW_MESSAGE
        ElseIf Value > HighLimito Then
            Return LIMITO_HIGH_MESSAGE
        Else
            If LxType <> ILLUMI_UNIT_TYPE.FT_ONLY Then
                If Value < 100 Then
                    Return Value.ToString("F1", ci) & Unit
                Else
                    Return Value.ToString("F0", ci) & Unit
                End If
            Else
                If Value < 10 Then
                    Return Value.ToString("F2", ci) & Unit
                ElseIf Value < 100 Then
                    Return Value.ToString("F1", ci) & Unit
                Else
                    Return Value.ToString("F0", ci) & Unit
                End If
            End If

        End If
    End Function

    ''' <summary>
    ''' Accepts 1 to 16 characters drawn only from ASCII digits, letters, '-', space and '.'. Empty
    ''' text fails the length test, since the loop does not run for it. A Nothing argument throws at
    ''' the first Length access.
    ''' </summary>
    Public Function Check_StringValue(ByVal StringValue As String) As Boolean
        Dim reValue As Boolean
        Dim i As Integer
        Dim TempCode As Integer

        'Initialize
        reValue = True

        'Check
        If StringValue.Length = 0 Then
            reValue = False
        End If

        If StringValue.Length > 16 Then
            reValue = False
        End If

        For i = 0 To StringValue.Length - 1
            TempCode = Asc(StringValue.Substring(i, 1))
            ' The empty branches accept a character; only the final Else rejects one and stops
            ' scanning.
            If (TempCode >= 48) And (TempCode <= 57) Then
            ElseIf (TempCode >= 65) And (TempCode <= 90) Then
            ElseIf (TempCode >= 97) And (TempCode <= 122) Then
            ElseIf (TempCode = 45) Or (TempCode = 32) Or (TempCode = 46) Then
            Else
                reValue = False
                Exit For
            End If
        Next

        Return reValue
    End Function

    ''' <summary>
    ''' Host-name style check. The text must be 1 to 253 characters of ASCII letters, digits, '-'
    ''' and '.', with no leading or trailing '.' or '-', and no "..", "-." or ".-" sequence. For
    ''' example, "proxy.local" passes and "proxy..local" fails.
    ''' </summary>
    Public Function Check_ProxyAddress(ByVal ProxyAddress As String) As Boolean
        Dim reValue As Boolean
        Dim index As Integer
        Dim TempCode As Integer

        'Initialize
        reValue = True

        'Check
        If ProxyAddress.Length = 0 Then
            reValue = False
        End If

        If ProxyAddress.Length > 253 Then
            reValue = False
        End If

        For index = 0 To ProxyAddress.Length - 1
            TempCode = Asc(ProxyAddress.Substring(index, 1))
            If (TempCode >= 48) And (TempCode <= 57) Then
            ElseIf (TempCode >= 65) And (TempCode <= 90) Then
            ElseIf (TempCode >= 97) And (TempCode <= 122) Then
            ElseIf (TempCode = 45) Or (TempCode = 46) Then
            Else
                reValue = False
                Exit For
            End If
        Next

        ' A forbidden pair found at index 0 already begins with '.' or '-', so the StartsWith
        ' tests cover the cases that "IndexOf(...) > 0" leaves out.
        If (ProxyAddress.StartsWith(".")) _
        Or (ProxyAddress.EndsWith(".")) _
        Or (ProxyAddress.StartsWith("-")) _
        Or (ProxyAddress.EndsWith("-")) _
        Or (ProxyAddress.IndexOf("..") > 0) _
        Or (ProxyAddress.IndexOf("-.") > 0) _
        Or (ProxyAddress.IndexOf(".-") > 0) Then
            reValue = False
        End If

        Return reValue
    End Function

    ''' <summary>
    ''' Returns the port when Integer.TryParse succeeds and it lies in 0..65535, otherwise -1.
    ''' Surrounding whitespace and a sign are accepted, so " 8080 " gives 8080, while "65536" and
    ''' "abc" give -1.
    ''' </summary>
    Public Function Check_ProxyPort(ByVal ProxyPortString As String) As Integer
        Dim intPort As Integer
        If Integer.TryParse(ProxyPortString, intPort) Then
            If (intPort < PROXY_PORTNUMBER_MIN) Or (intPort > PROXY_PORTNUMBER_MAX) Then
                intPort = PROXY_PORT_ERR_CODE
            End If
            Return intPort
        End If

        Return PROXY_PORT_ERR_CODE
    End Function

    ''' <summary>
    ''' Only "de" is tested. It returns True when the loaded camera-filter resource is the German
    ''' text, meaning German resources are in effect; every other Lang returns True. Lang is not
    ''' modified.
    ''' </summary>
    Public Function IsCurrentCulture(ByRef Lang As String) As Boolean
        Dim reValue As Boolean

        If Lang = "de" Then
            If My.Resources.MyResources.ReString_CameraFilter = "Kamerafilter" Then
                Return True
            Else
                Return False
            End If
        Else
            reValue = True
        End If


        Return reValue
    End Function

    ''' <summary>
    ''' True only when the global MonitorValue is in MODE_AMBIENT.
    ''' </summary>
    Public Function IsAmbient_MonitorValue() As Boolean
        Dim reValue As Boolean

        If MonitorValue.MeasMode = MEAS_MODE.MODE_AMBIENT Then
            reValue = True
        Else
            reValue = False
        End If

        Return reValue
    End Function


#Region "CREATING PRESET LIST--------------------------------------------------------------------------------------------------"

    ''' <summary>
    ''' Fills a preset's chromaticity, tristimulus, illuminance and dominant-wavelength fields from
    ''' Tcp, Δuv and Y_Value. The result is either computed values, low placeholders (STEP-2), high
    ''' placeholders (STEP-3) or CALCUL_NG_VALUE. The tables are indexed by the DegType argument,
    ''' not by PresetValue.DegType.
    ''' </summary>
    Public Sub CalculBack_PresetValue(ByVal DegType As DEG_TYPE, ByRef PresetValue As StrucPreset_C7000)
        ' If either Tcp or Δuv is flagged, the else branch flags every derived field, including Y.
        ' Tcp and Δuv keep their values, which sends Monitor_PresetValue down its "---" path.
        If (CALCUL_NG_CHK_VALUE > PresetValue.Tcp.Tcp) And (CALCUL_NG_CHK_VALUE > PresetValue.Tcp.Delta_uv) Then
            If (PresetValue.Tcp.Tcp >= LimitoLowCCT_Ambient) And (PresetValue.Tcp.Tcp <= LimitoHighCCT_Ambient) _
                                And (PresetValue.Tcp.Delta_uv >= LIMITO_LOW_DUV) And (PresetValue.Tcp.Delta_uv <= LIMITO_HIGH_DUV) Then

                'STEP-1:
                'Tcp
                Dim TempTcp As Single
                Dim i As Integer
                ' Converts kelvin to the table's reciprocal scale. For example, 5000 K gives
                ' 1000000 / 5000 = 200.
                TempTcp = 1000000 / PresetValue.Tcp.Tcp

                'Black Body Radiation Search
                For i = 0 To My.Resources.BlackBodyRadiation_2deg.Count - 1
                    If TempTcp <= BlackBody(DegType, i).Tcp Then
                        Exit For
                    End If
                Next

                Dim TempBlackBody1 As StrucBlackBody
                Dim TempBlackBody2 As StrucBlackBody
                Dim TempU As Single
                Dim TempV As Single
                Dim TempT As Single
                If TempTcp = BlackBody(DegType, i).Tcp Then
                    TempU = BlackBody(DegType, i).u
                    TempV = BlackBody(DegType, i).v
                    TempT = BlackBody(DegType, i).t
                Else
                    TempBlackBody1 = BlackBody(DegType, i - 1)
                    TempBlackBody2 = BlackBody(DegType, i + 0)
                    ' Linear interpolation between entries i−1 and i, written as a division by (T2
                    ' − T1) / (TempTcp − T1). For example, T1 = 200, T2 = 210 and TempTcp = 204
                    ' give a fraction of 0.4, so u = u1 + 0.4·(u2 − u1). TempTcp is strictly above
                    ' T1 here, so that inner divisor is nonzero.
                    TempU = ((TempBlackBody2.u - TempBlackBody1.u) / ((TempBlackBody2.Tcp - TempBlackBody1.Tcp) / (TempTcp - TempBlackBody1.Tcp))) + TempBlackBody1.u
                    TempV = ((TempBlackBody2.v - TempBlackBody1.v) / ((TempBlackBody2.Tcp - TempBlackBody1.Tcp) / (TempTcp - TempBlackBody1.Tcp))) + TempBlackBody1.v
                    TempT = ((TempBlackBody2.t - TempBlackBody1.t) / ((TempBlackBody2.Tcp - TempBlackBody1.Tcp) / (TempTcp - TempBlackBody1.Tcp))) + TempBlackBody1.t
                End If

                ' Steps Δuv along a unit vector with du:dv = t:1 from the black-body point.
                ' cos(atan t) is always positive, so a positive Δuv always raises v. When t = 0, u
                ' is unchanged and v moves by Δuv.
                PresetValue.CIE1960.u_Value = CSng(Math.Sin(Math.Atan(TempT))) * PresetValue.Tcp.Delta_uv + TempU
                PresetValue.CIE1960.v_Value = CSng(Math.Cos(Math.Atan(TempT))) * PresetValue.Tcp.Delta_uv + TempV

                ' 1960 uv to 1931 xy. For example, u = 0.2 and v = 0.3 give a denominator of 0.4 −
                ' 2.4 + 4 = 2.0, so x = 0.3, y = 0.3 and z = 0.4.
                PresetValue.CIE1931.x_Value = (3 * PresetValue.CIE1960.u_Value) / (2 * PresetValue.CIE1960.u_Value - 8 * PresetValue.CIE1960.v_Value + 4)
                PresetValue.CIE1931.y_Value = (2 * PresetValue.CIE1960.v_Value) / (2 * PresetValue.CIE1960.u_Value - 8 * PresetValue.CIE1960.v_Value + 4)
                PresetValue.CIE1931.z_Value = 1 - PresetValue.CIE1931.x_Value - PresetValue.CIE1931.y_Value

                ' xy to 1976 u'v'. For x = y = 0.3 the denominator is 6, giving u' = 0.2 and v' =
                ' 0.45.
                PresetValue.CIE1976.ud_Value = (4 * PresetValue.CIE1931.x_Value) / (-2 * PresetValue.CIE1931.x_Value + 12 * PresetValue.CIE1931.y_Value + 3)
                PresetValue.CIE1976.vd_Value = (9 * PresetValue.CIE1931.y_Value) / (-2 * PresetValue.CIE1931.x_Value + 12 * PresetValue.CIE1931.y_Value + 3)

                ' Y is kept and X = x·Y/y, Z = z·Y/y. For example, Y = 1000 with x = y = 0.3 and z
                ' = 0.4 gives X = 1000 and Z ≈ 1333.3.
                PresetValue.TristimulusValue.X_Value = (PresetValue.CIE1931.x_Value * PresetValue.TristimulusValue.Y_Value) / PresetValue.CIE1931.y_Value
                PresetValue.TristimulusValue.Z_Value = (PresetValue.CIE1931.z_Value * PresetValue.TristimulusValue.Y_Value) / PresetValue.CIE1931.y_Value

                PresetValue.Lux = PresetValue.TristimulusValue.Y_Value
                ' For example, Y = 1000 gives about 92.90 fc.
                PresetValue.Fc_Cd = PresetValue.TristimulusValue.Y_Value / CONSTANT_FTCD

                ' This must run after CIE1931 is set, because the dominant wavelength is traced
                ' from the new x and y.
                Calcul_DominantWaveLength(DegType, PresetValue)

            ElseIf (PresetValue.Tcp.Tcp < LIMITO_LOW_CCT_AMBIENT_C700) _
                Or (PresetValue.Tcp.Delta_uv < LIMITO_LOW_DUV) Then  'STEP-2:
                PresetValue.Tcp.Tcp = 0
                PresetValue.Tcp.Delta_uv = -2
                PresetValue.CIE1960.u_Value = -2
                PresetValue.CIE1960.v_Value = -2
                PresetValue.CIE1976.ud_Value = -2
                PresetValue.CIE1976.vd_Value = -2
                PresetValue.CIE1931.x_Value = -2
                PresetValue.CIE1931.y_Value = -2
                PresetValue.CIE1931.z_Value = -2
                PresetValue.TristimulusValue.X_Value = -2
                PresetValue.TristimulusValue.Y_Value = -2
                PresetValue.TristimulusValue.Z_Value = -2
                PresetValue.Lux = -100
                PresetValue.Fc_Cd = -100
                PresetValue.DominantWL.DWL = -800
                PresetValue.DominantWL.ExcitationPurity = -200
            Else                                'STEP-3:
                PresetValue.Tcp.Tcp = 50000
                PresetValue.Tcp.Delta_uv = 2
                PresetValue.CIE1960.u_Value = 2
                PresetValue.CIE1960.v_Value = 2
                PresetValue.CIE1976.ud_Value = 2
                PresetValue.CIE1976.vd_Value = 2
                PresetValue.CIE1931.x_Value = 2
                PresetValue.CIE1931.y_Value = 2
                PresetValue.CIE1931.z_Value = 2
                PresetValue.TristimulusValue.X_Value = 2000000
                PresetValue.TristimulusValue.Y_Value = 2000000
                PresetValue.TristimulusValue.Z_Value = 2000000
                PresetValue.Lux = 300000
                PresetValue.Fc_Cd = 300000
                PresetValue.DominantWL.DWL = 800
                PresetValue.DominantWL.ExcitationPurity = 200
            End If
        Else
            PresetValue.CIE1960.u_Value = CALCUL_NG_VALUE
            PresetValue.CIE1960.v_Value = CALCUL_NG_VALUE
            PresetValue.CIE1976.ud_Value = CALCUL_NG_VALUE
            PresetValue.CIE1976.vd_Value = CALCUL_NG_VALUE
            PresetValue.CIE1931.x_Value = CALCUL_NG_VALUE
            PresetValue.CIE1931.y_Value = CALCUL_NG_VALUE
            PresetValue.CIE1931.z_Value = CALCUL_NG_VALUE
            PresetValue.TristimulusValue.X_Value = CALCUL_NG_VALUE
            PresetValue.TristimulusValue.Y_Value = CALCUL_NG_VALUE
            PresetValue.TristimulusValue.Z_Value = CALCUL_NG_VALUE
            PresetValue.Lux = CALCUL_NG_VALUE
            PresetValue.Fc_Cd = CALCUL_NG_VALUE
            PresetValue.DominantWL.DWL = CALCUL_NG_VALUE
            PresetValue.DominantWL.ExcitationPurity = CALCUL_NG_VALUE
        End If
    End Sub

    ''' <summary>
    ''' Casts a line from the fixed white point through the sample and intersects it with every
    ''' spectrum-locus segment. It then chooses a crossing by how many were found and writes DWL and
    ''' ExcitationPurity. When no crossing is found, both fields keep their previous values. Any
    ''' exception is shown in a message box.
    ''' </summary>
    Private Sub Calcul_DominantWaveLength(ByVal DegType As DEG_TYPE, ByRef PresetValue As StrucPreset_C7000)
        Dim TempStatus As CHK_CODE
        Dim i As Integer
        Dim ControlPoint As AxisPoint
        Dim SamplePoint As AxisPoint
        Dim LightPoint As AxisPoint
        Dim LightEndPoint As AxisPoint
        Dim LCount As Integer
        Dim CrossPoint(2) As CalculResult

        LCount = 0

        'Control Cyan Point
        ControlPoint.X = 0.33333F
        ControlPoint.Y = 0.33333F

        Dim ControlFormula As Formula
        Dim TempGab As Single
        Dim TempCalcul As CalculResult

        'Join Sample point & Control Point
        SamplePoint.X = PresetValue.CIE1931.x_Value
        SamplePoint.Y = PresetValue.CIE1931.y_Value

        ' The white point and the two ends of the locus form the triangle bounded by the purple
        ' line. A sample inside it lies toward purple, where only a complementary wavelength
        ' exists.
        LightPoint.X = CMF(DegType, 0).x
        LightPoint.Y = CMF(DegType, 0).y

        LightEndPoint.X = CMF(DegType, CMFCount).x
        LightEndPoint.Y = CMF(DegType, CMFCount).y

        ' Taken before the x nudge below, so the test uses the unmodified sample.
        TempStatus = Check_TriangleInOut(ControlPoint, LightPoint, LightEndPoint, SamplePoint)
        Try
            'Control Sample formula 
            If SamplePoint.X = ControlPoint.X Then
                SamplePoint.X = SamplePoint.X + 0.0000001F
            End If
            ' Slope and intercept of the line through the white point and the sample. For example,
            ' sample (0.5, 0.4) gives a = 0.06667 / 0.16667 = 0.4 and b = 0.2, and 0.4·0.5 + 0.2 =
            ' 0.4 checks out.
            ControlFormula.a = (SamplePoint.Y - ControlPoint.Y) / (SamplePoint.X - ControlPoint.X)
            ControlFormula.b = ((SamplePoint.X * ControlPoint.Y - ControlPoint.X * SamplePoint.Y) / (SamplePoint.X - ControlPoint.X))

            ' Each CMFFormula row is intersected with the full line. A tiny divisor stands in for
            ' parallel lines.
            For i = 0 To CMFCount - 1
                TempGab = ControlFormula.a - CMFFormula(DegType, i).a
                If TempGab = 0 Then
                    TempGab = 0.0000000001
                End If

                'Search Point(Control/Sample → StandardIlluminant)
                TempCalcul.WaveLength = CMF(DegType, i).WaveLength
                TempCalcul.x = (CMFFormula(DegType, i).b - ControlFormula.b) / TempGab
                TempCalcul.y = ControlFormula.a * TempCalcul.x + ControlFormula.b

                'Check CrossPoint
                If CMF(DegType, i).x >= TempCalcul.x And TempCalcul.x > CMF(DegType, i + 1).x _
                Or CMF(DegType, i).x <= TempCalcul.x And TempCalcul.x < CMF(DegType, i + 1).x Then
                    CrossPoint(LCount).WaveLength = i
                    CrossPoint(LCount).x = TempCalcul.x
                    CrossPoint(LCount).y = TempCalcul.y
                    LCount = LCount + 1
                End If
            Next

            ' Two crossings mean the line meets the locus on both sides of the white point. One
            ' crossing means the opposite side exits through the purple line, whose crossing is
            ' kept in CrossPoint(2).
            Select Case LCount
                Case 1 '1 Cross Point
                    'Cross Point Vardi
                    TempGab = ControlFormula.a - PurePurples(DegType).a
                    If TempGab = 0 Then
                        TempGab = 0.0000000001
                    End If

                    CrossPoint(2).x = (PurePurples(DegType).b - ControlFormula.b) / TempGab
                    CrossPoint(2).y = ControlFormula.a * CrossPoint(2).x + ControlFormula.b

                    'Dominant WaveLength
                    PresetValue.DominantWL.DWL = Calcul_DominantWaveLength(CMF(DegType, CrossPoint(0).WaveLength), CMF(DegType, CrossPoint(0).WaveLength + 1), CrossPoint(0))
                    PresetValue.DominantWL.ExcitationPurity = Calcul_ExcitationPurity(ControlPoint, SamplePoint, CrossPoint(0))
                    If TempStatus = CHK_CODE.IN_SIDE Then 'minus
                        ' A negative λd reports the complementary wavelength. LIMITO_LOW_DWL is
                        ' -780 so that it still displays. Purity is then measured toward the
                        ' purple line, which lies on the sample's side.
                        PresetValue.DominantWL.DWL = PresetValue.DominantWL.DWL * -1
                        PresetValue.DominantWL.ExcitationPurity = Calcul_ExcitationPurity(ControlPoint, SamplePoint, CrossPoint(2))
                    End If
                Case 2 '2 Cross Point
                    ' Takes the crossing on the sample's side; the code treats CrossPoint(1) as
                    ' the larger-x side.
                    If SamplePoint.X > ControlPoint.X Then
                        PresetValue.DominantWL.DWL = Calcul_DominantWaveLength(CMF(DegType, CrossPoint(1).WaveLength), CMF(DegType, CrossPoint(1).WaveLength + 1), CrossPoint(1))
                        PresetValue.DominantWL.ExcitationPurity = Calcul_ExcitationPurity(ControlPoint, SamplePoint, CrossPoint(1))
                    Else
                        PresetValue.DominantWL.DWL = Calcul_DominantWaveLength(CMF(DegType, CrossPoint(0).WaveLength), CMF(DegType, CrossPoint(0).WaveLength + 1), CrossPoint(0))
                        PresetValue.DominantWL.ExcitationPurity = Calcul_ExcitationPurity(ControlPoint, SamplePoint, CrossPoint(0))
                    End If
            End Select
        Catch ex As Exception
            ' Catches only exceptions; plain floating-point division returns infinity or NaN and
            ' does not raise one.
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The point is inside only when, for each edge, it lies on the same side as the opposite
    ''' vertex, which means each product is &gt; 0. A point on an edge gives 0 and is reported
    ''' OUT_SIDE.
    ''' </summary>
    Private Function Check_TriangleInOut(ByVal TPoint1 As AxisPoint, ByVal TPoint2 As AxisPoint, ByVal TPoint3 As AxisPoint, ByVal CheckPoint As AxisPoint) As CHK_CODE
        Dim ReValue As CHK_CODE = CHK_CODE.IN_SIDE
        Dim LValue1 As Double
        Dim LValue2 As Double
        Dim LValue3 As Double

        '辺が一直線上にあるかを調べる
        If (TPoint1.X - TPoint3.X) * (TPoint1.Y - TPoint2.Y) = (TPoint1.X - TPoint2.X) * (TPoint1.Y - TPoint3.Y) Then
            Return CHK_CODE.OUT_SIDE
        End If

        '辺12と点4の外積
        LValue1 = Check_IntersectionPoint(TPoint1, TPoint2, CheckPoint, TPoint3)
        If LValue1 <= 0 Then
            Return CHK_CODE.OUT_SIDE
        End If

        '辺13と点2の外積
        LValue2 = Check_IntersectionPoint(TPoint1, TPoint3, CheckPoint, TPoint2)
        If LValue2 <= 0 Then
            Return CHK_CODE.OUT_SIDE
        End If

        '辺23と点1の外積
        LValue3 = Check_IntersectionPoint(TPoint2, TPoint3, CheckPoint, TPoint1)
        If LValue3 <= 0 Then
            Return CHK_CODE.OUT_SIDE
        End If

        Return ReValue
    End Function

    ''' <summary>
    ''' Each TempValue is a 2-D cross-product sign of a point against the line Point1–Point2. The
    ''' product is positive for the same side, negative for opposite sides and zero when either
    ''' point is on the line. For example, line (0,0)–(1,0) with points (0.5,1) and (0.5,2) gives −1
    ''' · −2 = 2.
    ''' </summary>
    Private Function Check_IntersectionPoint(ByVal Point1 As AxisPoint, ByVal Point2 As AxisPoint, ByVal Point3 As AxisPoint, ByVal Point4 As AxisPoint) As Single
        Dim reValue As Single
        Dim TempValue1, TempValue2 As Single

        TempValue1 = (Point1.X - Point2.X) * (Point3.Y - Point1.Y) + (Point1.Y - Point2.Y) * (Point1.X - Point3.X)
        TempValue2 = (Point1.X - Point2.X) * (Point4.Y - Point1.Y) + (Point1.Y - Point2.Y) * (Point1.X - Point4.X)
        reValue = TempValue1 * TempValue2

        Return reValue
    End Function

    ''' <summary>
    ''' Interpolates along the segment using whichever axis changes more, which keeps the divisor
    ''' larger. The fraction is added as whole units, so neighbouring CMF rows are taken to be 1 nm
    ''' apart. For example, Δx = 0.04 and a crossing 0.01 past CMFLow give 520 + 0.25 = 520.25.
    ''' </summary>
    Private Function Calcul_DominantWaveLength(ByVal CMFLow As CIE_CMF, ByVal CMFHigh As CIE_CMF, ByVal CrossPoint As CalculResult) As Single
        Dim TempGAB_x As Single
        Dim TempGAB_y As Single
        Dim reValue As Single
        Try
            TempGAB_x = CMFHigh.x - CMFLow.x
            TempGAB_y = CMFHigh.y - CMFLow.y

            If Math.Abs(TempGAB_x) >= Math.Abs(TempGAB_y) Then
                Return ((CrossPoint.x - CMFLow.x) / TempGAB_x) + CMFLow.WaveLength
            Else
                Return ((CrossPoint.y - CMFLow.y) / TempGAB_y) + CMFLow.WaveLength
            End If

        Catch ex As Exception
            reValue = 0
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return reValue
        End Try
    End Function

    ''' <summary>
    ''' Purity is the ratio of the white-to-sample distance to the white-to-crossing distance, as a
    ''' percent. All three points are on one line, so either axis gives the same ratio; the larger
    ''' span is used as divisor. For example, crossing x 0.6 and sample x 0.46667 against 0.33333
    ''' gives 50 %.
    ''' </summary>
    Private Function Calcul_ExcitationPurity(ByVal BasePoint As AxisPoint, ByVal SamplePoint As AxisPoint, ByVal CrossPoint As CalculResult) As Single
        Dim reValue As Single
        Dim TempGAB_x As Single
        Dim TempGAB_y As Single
        Try
            TempGAB_x = CrossPoint.x - BasePoint.X
            TempGAB_y = CrossPoint.y - BasePoint.Y

            If Math.Abs(TempGAB_x) >= Math.Abs(TempGAB_y) Then
                Return ((SamplePoint.X - BasePoint.X) / TempGAB_x) * 100
            Else
                Return ((SamplePoint.Y - BasePoint.Y) / TempGAB_y) * 100
            End If

        Catch ex As Exception
            reValue = 0
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return reValue
        End Try
    End Function

    ''' <summary>
    ''' Builds the multi-line preset text in the current culture. The lines are Tcp/Δuv, X/Y/Z,
    ''' x/y/z, u'/v', λd/Pe, illuminance, peak wavelength with optional PPFD, then Ra and R1–R15 in
    ''' rows of five. Flagged values print "---" and out-of-range values print "Under" or "Over".
    ''' </summary>
    Public Function Monitor_PresetValue(ByVal PresetValue As StrucPreset_C7000, ByVal InforType As Boolean) As String
        Dim RetValue As String = ""

        If InforType = True Then
            RetValue = RetValue & My.Resources.MyResources.Restring_PresetList & "=" & _
            Choose((PresetValue.SelectList + 1), My.Resources.MyResources.ReString_Disable, My.Resources.MyResources.ReString_Enable) & vbCrLf
        End If

        ' Uses the same gate as CalculBack_PresetValue. When it fails, every colorimetric and
        ' illuminance value prints "---" whatever its content.
        If (CALCUL_NG_CHK_VALUE > PresetValue.Tcp.Tcp) And (CALCUL_NG_CHK_VALUE > PresetValue.Tcp.Delta_uv) Then
            'DegType 2/10°
            'Top Display Monitor
            RetValue = RetValue & "Tcp" & "=" & StringConvert(PresetValue.Tcp.Tcp, LimitoLowCCT_Ambient, LimitoHighCCT_Ambient, 0, "K") & ", "
            RetValue = RetValue & "⊿uv" & "=" & StringConvert(PresetValue.Tcp.Delta_uv, LIMITO_LOW_DUV, LIMITO_HIGH_DUV, 4, "") & vbCrLf

            If PresetValue.DegType = DEG_TYPE.DEG_2 Then
                ' The flag on Y decides for X, Y and Z together.
                If CALCUL_NG_CHK_VALUE > PresetValue.TristimulusValue.Y_Value Then
                    RetValue = RetValue & "X" & "=" & StringConvert(PresetValue.TristimulusValue.X_Value, LIMITO_LOW_TRIST, LIMITO_HIGH_TRIST, 4, "") & ", "
                    RetValue = RetValue & "Y" & "=" & StringConvert(PresetValue.TristimulusValue.Y_Value, LIMITO_LOW_TRIST, LIMITO_HIGH_TRIST, 4, "") & ", "
                    RetValue = RetValue & "Z" & "=" & StringConvert(PresetValue.TristimulusValue.Z_Value, LIMITO_LOW_TRIST, LIMITO_HIGH_TRIST, 4, "") & vbCrLf
                Else
                    RetValue = RetValue & "X" & "=" & CALCUL_NG_MESSAGE & ", "
                    RetValue = RetValue & "Y" & "=" & CALCUL_NG_MESSAGE & ", "
                    RetValue = RetValue & "Z" & "=" & CALCUL_NG_MESSAGE & vbCrLf
                End If
                RetValue = RetValue & "x" & "=" & StringConvert(PresetValue.CIE1931.x_Value, LIMITO_LOW_CIE, LIMITO_HIGH_CIE, 4, "") & ", "
                RetValue = RetValue & "y" & "=" & StringConvert(PresetValue.CIE1931.y_Value, LIMITO_LOW_CIE, LIMITO_HIGH_CIE, 4, "") & ", "
                RetValue = RetValue & "z" & "=" & StringConvert(PresetValue.CIE1931.z_Value, LIMITO_LOW_CIE, LIMITO_HIGH_CIE, 4, "") & vbCrLf
                RetValue = RetValue & "u'" & "=" & StringConvert(PresetValue.CIE1976.ud_Value, LIMITO_LOW_CIE, LIMITO_HIGH_CIE, 4, "") & ", "
                RetValue = RetValue & "v'" & "=" & StringConvert(PresetValue.CIE1976.vd_Value, LIMITO_LOW_CIE, LIMITO_HIGH_CIE, 4, "") & vbCrLf
                RetValue = RetValue & "λd" & "=" & StringConvert(PresetValue.DominantWL.DWL, LIMITO_LOW_DWL, LIMITO_HIGH_DWL, 0, "nm") & ", "
                RetValue = RetValue & "Pe" & "=" & StringConvert(PresetValue.DominantWL.ExcitationPurity, LIMITO_LOW_PE, LIMITO_HIGH_PE, 2, "%") & vbCrLf
            Else
                If CALCUL_NG_CHK_VALUE > PresetValue.TristimulusValue.Y_Value Then
                    RetValue = RetValue & My.Resources.MyResources.ReString_TristimulusX10deg & "=" & StringConvert(PresetValue.TristimulusValue.X_Value, LIMITO_LOW_TRIST, LIMITO_HIGH_TRIST, 4, "") & ", "
                    RetValue = RetValue & My.Resources.MyResources.ReString_TristimulusY10deg & "=" & StringConvert(PresetValue.TristimulusValue.Y_Value, LIMITO_LOW_TRIST, LIMITO_HIGH_TRIST, 4, "") & ", "
                    RetValue = RetValue & My.Resources.MyResources.ReString_TristimulusZ10deg & "=" & StringConvert(PresetValue.TristimulusValue.Z_Value, LIMITO_LOW_TRIST, LIMITO_HIGH_TRIST, 4, "") & vbCrLf
                Else
                    RetValue = RetValue & My.Resources.MyResources.ReString_TristimulusX10deg & "=" & CALCUL_NG_MESSAGE & ", "
                    RetValue = RetValue & My.Resources.MyResources.ReString_TristimulusY10deg & "=" & CALCUL_NG_MESSAGE & ", "
                    RetValue = RetValue & My.Resources.MyResources.ReString_TristimulusZ10deg & "=" & CALCUL_NG_MESSAGE & vbCrLf
                End If
                RetValue = RetValue & My.Resources.MyResources.ReString_CIE1964xx10deg & "=" & StringConvert(PresetValue.CIE1931.x_Value, LIMITO_LOW_CIE, LIMITO_HIGH_CIE, 4, "") & ", "
                RetValue = RetValue & My.Resources.MyResources.ReString_CIE1964yy10deg & "=" & StringConvert(PresetValue.CIE1931.y_Value, LIMITO_LOW_CIE, LIMITO_HIGH_CIE, 4, "") & ", "
                RetValue = RetValue & My.Resources.MyResources.ReString_CIE1964zz10deg & "=" & StringConvert(PresetValue.CIE1931.z_Value, LIMITO_LOW_CIE, LIMITO_HIGH_CIE, 4, "") & vbCrLf
                RetValue = RetValue & My.Resources.MyResources.ReString_CIE1976uu10deg & "=" & StringConvert(PresetValue.CIE1976.ud_Value, LIMITO_LOW_CIE, LIMITO_HIGH_CIE, 4, "") & ", "
                RetValue = RetValue & My.Resources.MyResources.ReString_CIE1976vv10deg & "=" & StringConvert(PresetValue.CIE1976.vd_Value, LIMITO_LOW_CIE, LIMITO_HIGH_CIE, 4, "") & vbCrLf
                RetValue = RetValue & My.Resources.MyResources.Restring_DWL10deg & "=" & StringConvert(PresetValue.DominantWL.DWL, LIMITO_LOW_DWL, LIMITO_HIGH_DWL, 0, "nm") & ", "
                RetValue = RetValue & My.Resources.MyResources.Restring_pe10deg & "=" & StringConvert(PresetValue.DominantWL.ExcitationPurity, LIMITO_LOW_PE, LIMITO_HIGH_PE, 2, "%") & vbCrLf
            End If

            If CALCUL_NG_CHK_VALUE > PresetValue.TristimulusValue.Y_Value Then
                ' With fc/cd display off and PPFD on, only lux is printed. Otherwise IllumiUnit
                ' selects lux, fc or both, with lux formatted as LX_ONLY and fc as FT_ONLY.
                If ftcdMonitor = FT_CD_CTR.FT_CD_DISABLE And PPFD_Enable = True Then
                    RetValue = RetValue & "lux" & "=" & StringConvert_LUX(PresetValue.Lux, LIMITO_LOW_LX, LIMITO_HIGH_LX, ILLUMI_UNIT_TYPE.LX_ONLY, "lx") + vbCrLf
                Else
                    Select Case IllumiUnit
                        Case ILLUMI_UNIT_TYPE.LX_FC
                            RetValue = RetValue & "lux" & "=" & StringConvert_LUX(PresetValue.Lux, LIMITO_LOW_LX, LIMITO_HIGH_LX, ILLUMI_UNIT_TYPE.LX_ONLY, "lx") & ", "
                            RetValue = RetValue & "fc" & "=" & StringConvert_LUX(PresetValue.Fc_Cd, LIMITO_LOW_FC, LIMITO_HIGH_FC, ILLUMI_UNIT_TYPE.FT_ONLY, "fc") & vbCrLf
                        Case ILLUMI_UNIT_TYPE.LX_ONLY
                            RetValue = RetValue & "lux" & "=" & StringConvert_LUX(PresetValue.Lux, LIMITO_LOW_LX, LIMITO_HIGH_LX, ILLUMI_UNIT_TYPE.LX_ONLY, "lx") & vbCrLf
                        Case ILLUMI_UNIT_TYPE.FT_ONLY
                            RetValue = RetValue & "fc" & "=" & StringConvert_LUX(PresetValue.Fc_Cd, LIMITO_LOW_FC, LIMITO_HIGH_FC, ILLUMI_UNIT_TYPE.FT_ONLY, "fc") & vbCrLf
                    End Select
                End If
            Else
                If ftcdMonitor = FT_CD_CTR.FT_CD_DISABLE And PPFD_Enable = True Then
                    RetValue = RetValue & "lux" & "=" & CALCUL_NG_MESSAGE & "lx" + vbCrLf
                Else
                    Select Case IllumiUnit
                        Case ILLUMI_UNIT_TYPE.LX_FC
                            RetValue = RetValue & "lux" & "=" & CALCUL_NG_MESSAGE & "lx, "
                            RetValue = RetValue & "fc" & "=" & CALCUL_NG_MESSAGE & "fc" & vbCrLf
                        Case ILLUMI_UNIT_TYPE.LX_ONLY
                            RetValue = RetValue & "lux" & "=" & CALCUL_NG_MESSAGE & "lx" & vbCrLf
                        Case ILLUMI_UNIT_TYPE.FT_ONLY
                            RetValue = RetValue & "fc" & "=" & CALCUL_NG_MESSAGE & "fc" & vbCrLf
                    End Select
                End If
            End If

        Else
            'Top Display Monitor
            RetValue = RetValue & "Tcp" & "=" & CALCUL_NG_MESSAGE & "K" & ", "
            RetValue = RetValue & "⊿uv" & "=" & CALCUL_NG_MESSAGE & vbCrLf

            If PresetValue.DegType = DEG_TYPE.DEG_2 Then
                RetValue = RetValue & "X" & "=" & CALCUL_NG_MESSAGE & ", "
                RetValue = RetValue & "Y" & "=" & CALCUL_NG_MESSAGE & ", "
                RetValue = RetValue & "Z" & "=" & CALCUL_NG_MESSAGE & vbCrLf
                RetValue = RetValue & "x" & "=" & CALCUL_NG_MESSAGE & ", "
                RetValue = RetValue & "y" & "=" & CALCUL_NG_MESSAGE & ", "
                RetValue = RetValue & "z" & "=" & CALCUL_NG_MESSAGE & vbCrLf
                RetValue = RetValue & "u'" & "=" & CALCUL_NG_MESSAGE & ", "
                RetValue = RetValue & "v'" & "=" & CALCUL_NG_MESSAGE & vbCrLf
                RetValue = RetValue & "λd" & "=" & CALCUL_NG_MESSAGE & ", "
                RetValue = RetValue & "Pe" & "=" & CALCUL_NG_MESSAGE & "%" & vbCrLf
            Else
                RetValue = RetValue & My.Resources.MyResources.ReString_TristimulusX10deg & "=" & CALCUL_NG_MESSAGE & ", "
                RetValue = RetValue & My.Resources.MyResources.ReString_TristimulusY10deg & "=" & CALCUL_NG_MESSAGE & ", "
                RetValue = RetValue & My.Resources.MyResources.ReString_TristimulusZ10deg & "=" & CALCUL_NG_MESSAGE & vbCrLf
                RetValue = RetValue & My.Resources.MyResources.ReString_CIE1964xx10deg & "=" & CALCUL_NG_MESSAGE & ", "
                RetValue = RetValue & My.Resources.MyResources.ReString_CIE1964yy10deg & "=" & CALCUL_NG_MESSAGE & ", "
                RetValue = RetValue & My.Resources.MyResources.ReString_CIE1964zz10deg & "=" & CALCUL_NG_MESSAGE & vbCrLf
                RetValue = RetValue & My.Resources.MyResources.ReString_CIE1976uu10deg & "=" & CALCUL_NG_MESSAGE & ", "
                RetValue = RetValue & My.Resources.MyResources.ReString_CIE1976vv10deg & "=" & CALCUL_NG_MESSAGE & vbCrLf
                RetValue = RetValue & My.Resources.MyResources.Restring_DWL10deg & "=" & CALCUL_NG_MESSAGE & "nm" & ", "
                RetValue = RetValue & My.Resources.MyResources.Restring_pe10deg & "=" & CALCUL_NG_MESSAGE & "%" & vbCrLf
            End If

            If ftcdMonitor = FT_CD_CTR.FT_CD_DISABLE And PPFD_Enable = True Then
                RetValue = RetValue & "lux" & "=" & CALCUL_NG_MESSAGE & "lx" & vbCrLf
            Else
                Select Case IllumiUnit
                    Case ILLUMI_UNIT_TYPE.LX_FC
                        RetValue = RetValue & "lux" & "=" & CALCUL_NG_MESSAGE & "lx, "
                        RetValue = RetValue & "fc" & "=" & CALCUL_NG_MESSAGE & "fc" & vbCrLf
                    Case ILLUMI_UNIT_TYPE.LX_ONLY
                        RetValue = RetValue & "lux" & "=" & CALCUL_NG_MESSAGE & "lx" & vbCrLf
                    Case ILLUMI_UNIT_TYPE.FT_ONLY
                        RetValue = RetValue & "fc" & "=" & CALCUL_NG_MESSAGE & "fc" & vbCrLf
                End Select
            End If
        End If

        ' Peak wavelength and the CRI values are printed on both branches; each CRI entry is
        ' checked against its own flag.
        RetValue = RetValue & My.Resources.MyResources.Restring_PeakWL & "=" & StringConvert(PresetValue.PeakWL, LIMITO_LOW_PEAKWL, LIMITO_HIGH_PEAKWL, 0, "nm")
        If PPFD_Enable = True Then
            RetValue = RetValue & ", " & My.Resources.MyResources.ReString_PPFD & "=" & StringConvert(PresetValue.PPFD, LIMITO_LOW_PPFD, LIMITO_HIGH_PPFD, 1, My.Resources.MyResources.ReString_PPFD_Unit)
        End If
        RetValue = RetValue & vbCrLf

        ' If Ri was never allocated, the first Ri access below throws.
        If CALCUL_NG_CHK_VALUE > PresetValue.CRI.Ra Then
            RetValue = RetValue & "Ra" & "=" & StringConvert(PresetValue.CRI.Ra, LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1, "") & ", "
        Else
            RetValue = RetValue & "Ra" & "=" & CALCUL_NG_MESSAGE & ", "
        End If

        If CALCUL_NG_CHK_VALUE > PresetValue.CRI.Ri(0) Then
            RetValue = RetValue & "R1" & "=" & StringConvert(PresetValue.CRI.Ri(0), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1, "") & ", "
        Else
            RetValue = RetValue & "R1" & "=" & CALCUL_NG_MESSAGE & ", "
        End If

        If CALCUL_NG_CHK_VALUE > PresetValue.CRI.Ri(1) Then
            RetValue = RetValue & "R2" & "=" & StringConvert(PresetValue.CRI.Ri(1), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1, "") & ", "
        Else
            RetValue = RetValue & "R2" & "=" & CALCUL_NG_MESSAGE & ", "
        End If

        If CALCUL_NG_CHK_VALUE > PresetValue.CRI.Ri(2) Then
            RetValue = RetValue & "R3" & "=" & StringConvert(PresetValue.CRI.Ri(2), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1, "") & ", "
        Else
            RetValue = RetValue & "R3" & "=" & CALCUL_NG_MESSAGE & ", "
        End If

        If CALCUL_NG_CHK_VALUE > PresetValue.CRI.Ri(3) Then
            RetValue = RetValue & "R4" & "=" & StringConvert(PresetValue.CRI.Ri(3), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1, "") & ", "
        Else
            RetValue = RetValue & "R4" & "=" & CALCUL_NG_MESSAGE & ", "
        End If

        If CALCUL_NG_CHK_VALUE > PresetValue.CRI.Ri(4) Then
            ' Line breaks after R5 and R10 give rows of five. R15 ends the text without a trailing
            ' line break.
            RetValue = RetValue & "R5" & "=" & StringConvert(PresetValue.CRI.Ri(4), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1, "") & vbCrLf
        Else
            RetValue = RetValue & "R5" & "=" & CALCUL_NG_MESSAGE & vbCrLf
        End If

        If CALCUL_NG_CHK_VALUE > PresetValue.CRI.Ri(5) Then
            RetValue = RetValue & "R6" & "=" & StringConvert(PresetValue.CRI.Ri(5), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1, "") & ", "
        Else
            RetValue = RetValue & "R6" & "=" & CALCUL_NG_MESSAGE & ", "
        End If

        If CALCUL_NG_CHK_VALUE > PresetValue.CRI.Ri(6) Then
            RetValue = RetValue & "R7" & "=" & StringConvert(PresetValue.CRI.Ri(6), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1, "") & ", "
        Else
            RetValue = RetValue & "R7" & "=" & CALCUL_NG_MESSAGE & ", "
        End If

        If CALCUL_NG_CHK_VALUE > PresetValue.CRI.Ri(7) Then
            RetValue = RetValue & "R8" & "=" & StringConvert(PresetValue.CRI.Ri(7), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1, "") & ", "
        Else
            RetValue = RetValue & "R8" & "=" & CALCUL_NG_MESSAGE & ", "
        End If

        If CALCUL_NG_CHK_VALUE > PresetValue.CRI.Ri(8) Then
            RetValue = RetValue & "R9" & "=" & StringConvert(PresetValue.CRI.Ri(8), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1, "") & ", "
        Else
            RetValue = RetValue & "R9" & "=" & CALCUL_NG_MESSAGE & ", "
        End If

        If CALCUL_NG_CHK_VALUE > PresetValue.CRI.Ri(9) Then
            RetValue = RetValue & "R10" & "=" & StringConvert(PresetValue.CRI.Ri(9), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1, "") & vbCrLf
        Else
            RetValue = RetValue & "R10" & "=" & CALCUL_NG_MESSAGE & vbCrLf
        End If

        If CALCUL_NG_CHK_VALUE > PresetValue.CRI.Ri(10) Then
            RetValue = RetValue & "R11" & "=" & StringConvert(PresetValue.CRI.Ri(10), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1, "") & ", "
        Else
            RetValue = RetValue & "R11" & "=" & CALCUL_NG_MESSAGE & ", "
        End If

        If CALCUL_NG_CHK_VALUE > PresetValue.CRI.Ri(11) Then
            RetValue = RetValue & "R12" & "=" & StringConvert(PresetValue.CRI.Ri(11), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1, "") & ", "
        Else
            RetValue = RetValue & "R12" & "=" & CALCUL_NG_MESSAGE & ", "
        End If

        If CALCUL_NG_CHK_VALUE > PresetValue.CRI.Ri(12) Then
            RetValue = RetValue & "R13" & "=" & StringConvert(PresetValue.CRI.Ri(12), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1, "") & ", "
        Else
            RetValue = RetValue & "R13" & "=" & CALCUL_NG_MESSAGE & ", "
        End If

        If CALCUL_NG_CHK_VALUE > PresetValue.CRI.Ri(13) Then
            RetValue = RetValue & "R14" & "=" & StringConvert(PresetValue.CRI.Ri(13), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1, "") & ", "
        Else
            RetValue = RetValue & "R14" & "=" & CALCUL_NG_MESSAGE & ", "
        End If

        If CALCUL_NG_CHK_VALUE > PresetValue.CRI.Ri(14) Then
            RetValue = RetValue & "R15" & "=" & StringConvert(PresetValue.CRI.Ri(14), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1, "")
        Else
            RetValue = RetValue & "R15" & "=" & CALCUL_NG_MESSAGE
        End If

        Return RetValue
    End Function


    ''' <summary>
    ''' Runs a fixed three-step exchange. It sends "GA" with TitleID and LinkID zero-padded to four
    ''' digits (for example 3 and 12 give "GA0003,0012"), echoes the reply text back after "MR",
    ''' then reads the angle, Tcp and mode from fixed offsets of the MR reply.
    ''' </summary>
    Public Sub Get_TcpValue(ByVal TitleID As Integer, ByVal LinkID As Integer, ByRef MemoryValue As StrucMemoryValue)
        Dim [Step] As Integer
        Dim LReturnError As Long
        For [Step] = 0 To 2
            Select Case [Step]
                Case 0
                    LReturnError = USBCtr.CommandCtr_String("GA" & TitleID.ToString("D4") & "," & LinkID.ToString("D4"), Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                Case 1
                    'Monitor Preset
                    ResString = USBCtr.Binary2String(Response)
                    LReturnError = USBCtr.CommandCtr_String("MR" & ResString, Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                Case 2
                    ' Single ASCII digits at offsets 5 and 2362. Int32.Parse throws
                    ' FormatException if either byte is not a digit.
                    MemoryValue.Angle = Int32.Parse(Change_Binary2String(5, 1))
                    ' The Decimal round trip keeps at most seven significant digits of the Single.
                    ' For example, a stored 5599.99951 becomes 5600.
                    MemoryValue.Tcp = CSng(CDec(Change_Binary2Single(50)))
                    MemoryValue.MeasMode = Int32.Parse(Change_Binary2String(2362, 1))
            End Select
            ' Step 2 does not call the device, so it leaves the code from step 1 unchanged.
            If LReturnError = 0 Then
                'Success MR
            Else
                ' Setting the counter to 3 makes Next advance it to 4, past the bound of 2. The
                ' loop ends, and after a failure at step 0 or 1 MemoryValue is left untouched.
                [Step] = 3
            End If
        Next
    End Sub

#End Region

#End Region

End Module
