' Wraps the native SkCommIo library to drive a USB device. USB_ConnectControl opens or closes a
' handle held in DeviceID, and it must succeed with DEVICE_OPEN before any command call, because
' every transfer uses that handle. Each command runs three steps in order: send the command bytes,
' read a two-byte ack/nak reply into the shared ReceiveBuffer, then read the real response into
' the caller's buffer. A failing step stops the sequence, and when ErrCheck is set a message box
' is shown. Either way the status code is returned.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices

Public Class Class_USBCtr

    ''' <summary>
    ''' Status codes returned by the native calls; any nonzero code other than these is shown with
    ''' its hex value in ErrorMessage.
    ''' </summary>
    Public Const SKIO_STS_SUCCESS As Long = 0
    Private Const SKIO_STS_EXECUTE_ERR As Long = &H20210001
    Private Const SKIO_STS_NONE_DEVICE As Long = &H20210002
    Private Const SKIO_STS_HANDLE_ERR As Long = &H20210003
    Private Const SKIO_STS_PARAM_ERR As Long = &H20210004
    Private Const SKIO_STS_MEM_ALLOC_ERR As Long = &H20210005
    Private Const SKIO_STS_CREATE_EVENT_ERR As Long = &H20210006
    Private Const SKIO_STS_WAIT_TIMEOUT As Long = &H2021000F
    Private Const SKIO_STS_ACKNAK As Long = &H80000000
    Private Const ACK_CODE As Byte = &H6
    Private Const NAK_CODE As Byte = &H15
    Private Const NONE_DEVICE As Integer = -1
    Private Const TERGET_DRIVER As Integer = 13
    ''' <summary>
    ''' The VB ReDim upper bound is inclusive, so buffers sized with these constants hold one byte
    ''' more than the value (65 and 4161 bytes).
    ''' </summary>
    Public Const MAX_CMDBUF_SIZE As Integer = 64
    Public Const MAX_RESBUF_SIZE As Integer = 4160

    Public Const TIME_OUT As Long = 5000
    ''' <summary>
    ''' Used in place of TIME_OUT for the response read when CMD_DOWNLOAD is requested.
    ''' </summary>
    Private Const DL_TIME_OUT As Long = 15000

    Public Enum DEVICECTR_TYPE As Integer
        DEVICE_OPEN     'Device open
        DEVICE_CLOSE    'Device close
    End Enum

    Public Enum ERROR_TYPE As Integer
        ERR_CHECK       'Error check
        ERR_NONE_CHECK  'Error nothing check
    End Enum

    Public Enum CMD_TYPE As Integer
        CMD_NORMAL      'For normal command
        CMD_DOWNLOAD    'For Download command(FD,FW,ID,IW)
    End Enum

    ''' <summary>
    ''' Length is the count of valid bytes, which may be smaller than Data's allocation; receives
    ''' set it to the capacity first and the native call writes back the count actually read.
    ''' </summary>
    Public Structure COMM_CODE
        Dim Data() As Byte
        Dim Length As Integer
    End Structure

    ''' <summary>
    ''' NONE_DEVICE means no handle is open.
    ''' </summary>
    Private DeviceID As Integer = NONE_DEVICE
    Private TergetDriver As Integer = TERGET_DRIVER

    Public CommandString As String              'For error message(Current command)
    Public NAKType As Byte
    ''' <summary>
    ''' Scratch area for the drain loop and ack/nak reads only; responses are written to the
    ''' caller's COMM_CODE instead.
    ''' </summary>
    Public ReceiveBuffer As COMM_CODE
    ''' <summary>
    ''' ResponseReceiveCtrl overwrites this each command, so after a download command the next
    ''' ack/nak wait also uses the longer timeout until a normal command resets it.
    ''' </summary>
    Public ReceiveTimeout As Integer = TIME_OUT
    Public SendTimeout As Integer = TIME_OUT                       'Time out of USB communication 

    'USB driver initialize
    Private Declare Function SkCommIo_OpenDevice Lib "SkCommIo" _
                                        (ByRef hSkDevice As Integer, _
                                        ByRef iTergetDriver As Integer) As Integer

    Private Declare Function SkCommIo_CloseDevice Lib "SkCommIo" _
                                        (ByVal hSkDevice As Integer) As Integer

    Private Declare Function SkCommIo_SendData Lib "SkCommIo" _
                                        (ByVal hSkDevice As Integer, _
                                        ByRef pBuffer As Byte, _
                                        ByRef pLen As Integer, _
                                        ByVal dwTimeout As Integer) As Integer

    Private Declare Function SkCommIo_RecvData Lib "SkCommIo" _
                                        (ByVal hSkDevice As Integer, _
                                        ByRef pBuffer As Byte, _
                                        ByRef pLen As Integer, _
                                        ByVal dwTimeout As Integer) As Integer

    Public Sub New()
        ReDim ReceiveBuffer.Data(MAX_RESBUF_SIZE)
    End Sub

    'For USB Connection and Disconnection
    Public Function USB_ConnectControl(ByVal USBCtrType As DEVICECTR_TYPE) As Long
        Dim RetStatus As Long = SKIO_STS_SUCCESS
        Dim RecvStatus As Long

        'When open device, If receive buffer had data,
        'Clear these datas. When close device, No need.
        '===================================================================
        'Close device
        '===================================================================
        If DeviceID <> NONE_DEVICE Then
            ' For DEVICE_CLOSE this status is what gets returned; if no handle was open, success
            ' is returned without calling the library.
            RetStatus = SkCommIo_CloseDevice(DeviceID)
            DeviceID = NONE_DEVICE
        End If
        If USBCtrType = DEVICECTR_TYPE.DEVICE_OPEN Then
            '===================================================================
            'Open device
            '===================================================================
            RetStatus = SkCommIo_OpenDevice(DeviceID, TergetDriver)
            If RetStatus = SKIO_STS_SUCCESS Then
                '===================================================================
                'Data clear
                '===================================================================
                Do
                    ReceiveBuffer.Length = MAX_RESBUF_SIZE           'Set maximum recive data count
                    RecvStatus = SkCommIo_RecvData(DeviceID, ReceiveBuffer.Data(0), ReceiveBuffer.Length, 10)
                    ' A timeout counts as an empty read, not an error; only other failures replace
                    ' RetStatus.
                    If RecvStatus = SKIO_STS_SUCCESS Or RecvStatus = SKIO_STS_WAIT_TIMEOUT Then
                        If ReceiveBuffer.Length = 0 Then GoTo RECEIVECLEAR_AFT
                    Else
                        RetStatus = RecvStatus
                        GoTo RECEIVECLEAR_AFT
                    End If
                Loop
RECEIVECLEAR_AFT:
            End If
        End If

        USB_ConnectControl = RetStatus

        Exit Function
    End Function

    'Send command by string type argument and Receive response of command
    Public Function CommandCtr_String(ByVal Command As String, ByRef Response As COMM_CODE, _
                                      Optional ByVal ErrCheck As ERROR_TYPE = ERROR_TYPE.ERR_CHECK, _
                                      Optional ByVal CMDType As CMD_TYPE = CMD_TYPE.CMD_NORMAL) As Long
        Dim SendBuffer As COMM_CODE
        Dim ErrStatus As Long
        Dim SendStatus As Integer

        CommandString = Command
        ' Gives 65 bytes, so a command longer than 65 characters overruns the array in the loop
        ' below.
        ReDim SendBuffer.Data(MAX_CMDBUF_SIZE)
        SendBuffer.Length = Command.Length
        For Count As Integer = 0 To Command.Length - 1
            ' Asc maps each character to its byte, e.g. "DV" becomes 68, 86, sent without a
            ' terminator.
            SendBuffer.Data(Count) = Asc(Command.Substring(Count, 1))   'Command data set
        Next

        SendStatus = 0
        ' SendStatus steps through send (0), ack/nak (1) and response (2); any failure forces it
        ' to 3 so the loop ends with that status.
        Do
            Select Case SendStatus
                Case 0      'Command send
                    ErrStatus = CommandSendCtrl(SendBuffer)
                Case 1      'Ack/Nak receive
                    ErrStatus = AckNakReceiveCtrl()
                Case 2      'Response receive
                    ErrStatus = ResponseReceiveCtrl(Response, CMDType)
            End Select
            SendStatus = SendStatus + 1

            If ErrStatus <> SKIO_STS_SUCCESS Then      'if success, SendStatus=3
                If ErrCheck = ERROR_TYPE.ERR_CHECK Then
                    ' SendStatus is already incremented here, so 3 means the response read failed;
                    ' for "DV" an execute error at that step is treated as success, but only when
                    ' error checking is on.
                    If (Command = "DV") And (SendStatus = 3) And (ErrStatus = SKIO_STS_EXECUTE_ERR) Then
                        ErrStatus = SKIO_STS_SUCCESS
                    Else
                        ErrorMessage(ErrStatus)     'Error messege display
                    End If
                End If
                SendStatus = 3
            End If
        Loop While SendStatus < 3

        CommandCtr_String = ErrStatus
    End Function

    'Send command by binary(COMM_CODE) type argument and Receive response of command
    Public Function CommandCtr_Binary(ByVal Command As COMM_CODE, ByRef Response As COMM_CODE, _
                                      Optional ByVal ErrCheck As ERROR_TYPE = ERROR_TYPE.ERR_CHECK, _
                                      Optional ByVal CMDType As CMD_TYPE = CMD_TYPE.CMD_NORMAL) As Long
        Dim ErrStatus As Long
        Dim SendStatus As Integer

        CommandString = ""
        For Count As Integer = 0 To Command.Length - 1
            ' Rebuilt only so an ack/nak error message can show the command text.
            CommandString = CommandString & Chr(Command.Data(Count))
        Next

        SendStatus = 0
        Do
            Select Case SendStatus
                Case 0      'Command send
                    ErrStatus = CommandSendCtrl(Command)
                Case 1      'Ack/Nak receive
                    ErrStatus = AckNakReceiveCtrl()
                Case 2      'Response receive
                    ErrStatus = ResponseReceiveCtrl(Response, CMDType)
            End Select
            SendStatus = SendStatus + 1

            If ErrStatus <> SKIO_STS_SUCCESS Then      'if success, SendStatus=3
                SendStatus = 3
                If ErrCheck = ERROR_TYPE.ERR_CHECK Then
                    ErrorMessage(ErrStatus)     'Error messege display
                End If
            End If
        Loop While SendStatus <= 2

        CommandCtr_Binary = ErrStatus
    End Function

    'Convert binary to string
    Public Function Binary2String(ByVal Response As COMM_CODE) As String
        Binary2String = ""
        ' Skips the five leading header bytes; a response of Length 8 yields the characters from
        ' bytes 5, 6 and 7, and one of 5 bytes or fewer yields an empty string.
        For Count As Integer = 5 To Response.Length - 1     '5=”ステータス情報＋ 処理対象RAM ＋”OK”コード＋同期コードまでの文字数
            Binary2String = Binary2String & Chr(Response.Data(Count))
        Next
    End Function

    'Send command to device
    Private Function CommandSendCtrl(ByRef SendBuffer As COMM_CODE) As Long
        ' Length is passed ByRef, so the native call may update SendBuffer.Length.
        CommandSendCtrl = SkCommIo_SendData(DeviceID, SendBuffer.Data(0), SendBuffer.Length, SendTimeout)
    End Function

    'Receive ack/nak from device
    Private Function AckNakReceiveCtrl() As Long
        Dim RetStatus As Long

        ReceiveBuffer.Length = MAX_RESBUF_SIZE                      'Set maximum recive data count

        RetStatus = SkCommIo_RecvData(DeviceID, ReceiveBuffer.Data(0), ReceiveBuffer.Length, ReceiveTimeout)
        NAKType = 0
        If RetStatus = SKIO_STS_SUCCESS Then
            ' A valid reply is exactly two bytes starting with ACK_CODE; any other length is an
            ' ack/nak error with NAKType left at 0.
            If ReceiveBuffer.Length <> 2 Then       'if success, length=2
                RetStatus = SKIO_STS_ACKNAK
            ElseIf ReceiveBuffer.Data(0) <> ACK_CODE Then
                RetStatus = SKIO_STS_ACKNAK
                ' The second byte of a negative reply is kept so ErrorMessage can show it in hex,
                ' e.g. &H0A appears as "a".
                NAKType = ReceiveBuffer.Data(1)
            End If
        End If
        AckNakReceiveCtrl = RetStatus
    End Function

    'Receive response(except ack/nak) from device
    Private Function ResponseReceiveCtrl(ByRef ReceiveBuffer As COMM_CODE, _
                              Optional ByVal CMDType As CMD_TYPE = CMD_TYPE.CMD_NORMAL) As Long
        Dim RetStatus As Long

        ' Sets the public ReceiveTimeout rather than a local, so the chosen value persists into
        ' later ack/nak reads.
        If CMDType = CMD_TYPE.CMD_NORMAL Then
            ReceiveTimeout = TIME_OUT
        Else
            ReceiveTimeout = DL_TIME_OUT
        End If
        ReceiveBuffer.Length = MAX_RESBUF_SIZE

        RetStatus = SkCommIo_RecvData(DeviceID, ReceiveBuffer.Data(0), ReceiveBuffer.Length, ReceiveTimeout)
        ResponseReceiveCtrl = RetStatus
    End Function

    'Error messege display for USB communication error
    Private Sub ErrorMessage(ByVal ErrCode As Long)
        Dim ErrMessage As String

        If ErrCode <> SKIO_STS_SUCCESS Then
            ' SKIO_STS_EXECUTE_ERR and SKIO_STS_NONE_DEVICE deliberately share the no-device text.
            Select Case ErrCode
                Case SKIO_STS_EXECUTE_ERR
                    ErrMessage = My.Resources.MyResources.ReString_Comm_NoneDevice
                Case SKIO_STS_NONE_DEVICE
                    ErrMessage = My.Resources.MyResources.ReString_Comm_NoneDevice
                Case SKIO_STS_HANDLE_ERR
                    ErrMessage = My.Resources.MyResources.ReString_Comm_Handle
                Case SKIO_STS_PARAM_ERR
                    ErrMessage = My.Resources.MyResources.ReString_Comm_Paramr
                Case SKIO_STS_MEM_ALLOC_ERR
                    ErrMessage = My.Resources.MyResources.ReString_Comm_MemAlloc
                Case SKIO_STS_CREATE_EVENT_ERR
                    ErrMessage = My.Resources.MyResources.ReString_Comm_CreateEvent
                Case SKIO_STS_WAIT_TIMEOUT
                    ErrMessage = My.Resources.MyResources.ReString_Comm_Timeout
                Case SKIO_STS_ACKNAK
                    ErrMessage = My.Resources.MyResources.ReString_Comm_ACKNAK & ControlChars.CrLf & _
                                 "Command=" & CommandString & ControlChars.CrLf & _
                                 "Command Error Information=" & Convert.ToString(NAKType, 16)
                Case Else
                    ' Convert.ToString with base 16 prints the code without prefix, e.g.
                    ' &H20210007 shows as "20210007".
                    ErrMessage = My.Resources.MyResources.ReString_Comm_Else & " (Code=" & Convert.ToString(ErrCode, 16) & ")"
            End Select

            MessageBox.Show(ErrMessage, My.Resources.MyResources.ReString_Comm_Title, _
                                 MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

End Class
