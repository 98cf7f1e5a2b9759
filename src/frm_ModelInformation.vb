' Fills a device information dialog when it loads. The model name comes from the global ModelType,
' and four USBCtr queries supply the serial number, firmware version, user information and memory
' usage. Each reply is decoded to text with NUL characters removed. The queries run in a fixed
' order, and the first nonzero status skips all later ones.
Option Explicit On

Option Strict On

Imports C700_Utility.mdl_Global
Public Class frm_ModelInformation
    Private Sub frm_ModelInformation_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '----- < Acquisition information > -----
        Dim Status As Long
        Dim UsedMem As Integer
        Dim TotalMem As Integer

        Cursor.Current = Cursors.WaitCursor
        ' A ModelType outside these three cases leaves the model name label as it was.
        Select Case ModelType
            Case MODEL_CODE.MODEL_C700
                Infor_ModelName.Text = "C-700"
            Case MODEL_CODE.MODEL_C700R
                Infor_ModelName.Text = "C-700R"
            Case MODEL_CODE.MODEL_C7000
                Infor_ModelName.Text = "CL-70F"
        End Select
        With USBCtr
            ' Runs once; each Exit Do skips the remaining queries and goes straight to the cursor
            ' reset.
            Do
                Status = .CommandCtr_String("SNr", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                If Status <> 0 Then Exit Do
                Infor_SerialNumber.Text = (.Binary2String(Response)).Replace(Chr(0), "")

                Status = .CommandCtr_String("FV", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                If Status <> 0 Then Exit Do
                ResString = (.Binary2String(Response)).Replace(Chr(0), "")
                ' Built from fixed positions: characters 0-1, 8-9 and 16-17 joined by dashes, then
                ' 11-14 in brackets.
                Infor_FWVersion.Text = ResString.Substring(0, 2) & "-" & ResString.Substring(8, 2) & "-" & ResString.Substring(16, 2) & " [" & ResString.Substring(11, 4) & "]"

                Status = .CommandCtr_String("UIr", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                If Status <> 0 Then Exit Do
                Infor_UserInfor.Text = (.Binary2String(Response)).Replace(Chr(0), "")

                Status = .CommandCtr_String("MI", Response, Class_USBCtr.ERROR_TYPE.ERR_CHECK, Class_USBCtr.CMD_TYPE.CMD_NORMAL)
                If Status <> 0 Then Exit Do
                ResString = (.Binary2String(Response)).Replace(Chr(0), "")
                ' Total sits in characters 0-3 and used in 5-8, shown as used/total; e.g. total
                ' 0512 and used 0128 display as 128/512.
                UsedMem = Integer.Parse(ResString.Substring(5, 4))
                TotalMem = Integer.Parse(ResString.Substring(0, 4))
                Infor_UsedMemory.Text = UsedMem.ToString & "/" & TotalMem.ToString
            Loop While False
        End With

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        Close()
    End Sub
End Class
