' Fills the labels of the C7000 text tab from the current MonitorValue measurement, and saves
' whichever tab is selected as an image file. Make_TextC7000 picks captions, units and limit pairs
' from the measurement mode, the view angle, the ftcdMonitor flag and IllumiUnit. It passes each
' number to StringConvert or StringConvert_LUX together with a low limit, a high limit, a decimal
' count and a unit. Menu_SaveAs_Click chooses a start folder from My.Settings.SaveDir_2, falling
' back to a folder under the user's Documents, then renders the selected tab with DrawToBitmap and
' writes it as JPEG, BMP or PNG. After a confirmed dialog it stores the chosen folder back into
' SaveDir_2, so the next save opens there.
Option Explicit On
Option Infer Off
Option Strict On

Imports System.Math
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Printing ' 印刷
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class frm_Monitor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Create Text for C7000 tab.
    ''' </summary>
    Private Sub Make_TextC7000()

        ' Make_TextC7000 rewrites every label on the C7000 tab from MonitorValue. Range handling
        ' and number formatting are left to StringConvert and StringConvert_LUX; this method only
        ' chooses the caption, the limit pair, the decimal count and the unit for each value.
        ' blnAmbient is set only for the ambient mode. It later decides whether the exposure block
        ' uses the LX/FC limit pair or the LXS/FCS limit pair.
        Dim blnAmbient As Boolean = False
        ' The defaults suit the cordless and cord modes: the exposure caption and the unit strings
        ' from ReString_Unitlxs and ReString_Unitfcs. The ambient case below replaces all three,
        ' so these are the only mode-dependent texts the exposure block reads.
        Dim Param_StrLx As String = My.Resources.MyResources.ReString_Exposure
        Dim Param_StrLxUnit As String = My.Resources.MyResources.ReString_Unitlxs
        Dim Param_StrFcUnit As String = My.Resources.MyResources.ReString_Unitfcs

        ' Title
        Me.Label_C7000Title.Text = MonitorValue.Title


        ' The mode label is built in two steps, the caption plus " = " here and the mode name
        ' appended in the Select. A MeasMode outside the three cases leaves the caption and " = "
        ' with no name after it.
        Me.StatusLabel_C7000Text_MeasMode.Text = My.Resources.MyResources.ReString_MeasMode & " = "

        Select Case MonitorValue.MeasMode
            Case MEAS_MODE.MODE_AMBIENT
                blnAmbient = True
                Me.StatusLabel_C7000Text_MeasMode.Text = Me.StatusLabel_C7000Text_MeasMode.Text & My.Resources.MyResources.ReString_MeasMode_Ambient

                ' Ambient readings are shown as illuminance, so the caption and both unit strings
                ' switch to the illuminance resources for every exposure label written below.
                Param_StrLx = My.Resources.MyResources.ReString_Illuminance
                Param_StrLxUnit = My.Resources.MyResources.ReString_Unitlx
                Param_StrFcUnit = My.Resources.MyResources.ReString_Unitfc
            Case MEAS_MODE.MODE_CORDLESS
                Me.StatusLabel_C7000Text_MeasMode.Text = Me.StatusLabel_C7000Text_MeasMode.Text & My.Resources.MyResources.ReString_MeasMode_Cordless
            Case MEAS_MODE.MODE_CORDIN
                Me.StatusLabel_C7000Text_MeasMode.Text = Me.StatusLabel_C7000Text_MeasMode.Text & My.Resources.MyResources.ReString_MeasMode_Cord
        End Select

        'View Angle

        Me.Label_C7000Angle.Text = My.Resources.MyResources.ReString_ViewAngle & " = " & _
            If(MonitorValue.DegType = DEG_TYPE.DEG_2, "2", "10") & My.Resources.MyResources.ReString_ViewAngle_Unit

        ' Color Temperature
        If (CALCUL_NG_CHK_VALUE < MonitorValue.ColorTemperature.Tcp) Then
            ' A Tcp above CALCUL_NG_CHK_VALUE is treated as a failed calculation and shown as
            ' dashes. The same test gates Delta uv and the whole CRI block, so all three blank out
            ' together.
            Me.Label_C7000Tcp.Text = My.Resources.MyResources.ReString_Tcp & " = ---K"
        Else
            ' Ambient and flash Tcp use different limit pairs. This choice comes from
            ' IsAmbient_MonitorValue, not from the local blnAmbient flag set by the mode switch.
            If IsAmbient_MonitorValue() Then
                Me.Label_C7000Tcp.Text = My.Resources.MyResources.ReString_Tcp & " = " & _
                    StringConvert(MonitorValue.ColorTemperature.Tcp, LimitoLowCCT_Ambient, LimitoHighCCT_Ambient, 0, "K")
            Else
                Me.Label_C7000Tcp.Text = My.Resources.MyResources.ReString_Tcp & " = " & _
                    StringConvert(MonitorValue.ColorTemperature.Tcp, LimitoLowCCT_Flash, LimitoHighCCT_Flash, 0, "K")
            End If
        End If

        ' Delta uv
        If (CALCUL_NG_CHK_VALUE < MonitorValue.ColorTemperature.Tcp) Then
            ' Delta uv is gated on Tcp rather than on its own value, so a failed Tcp hides Duv
            ' even when Delta_uv holds a number.
            Me.Label_C7000Duv.Text = My.Resources.MyResources.ReString_Deltauv & " = ---"
        Else
            ' Delta uv is shown with four decimals and no unit.
            Me.Label_C7000Duv.Text = My.Resources.MyResources.ReString_Deltauv & " = " & _
                StringConvert(MonitorValue.ColorTemperature.Delta_uv, LIMITO_LOW_DUV, LIMITO_HIGH_DUV, 4, "")
        End If

        ' Exposure
        If ftcdMonitor = FT_CD_CTR.FT_CD_DISABLE Then
            ' When ftcdMonitor is FT_CD_DISABLE, only the lx value is shown, whatever IllumiUnit
            ' says, and the second label is cleared so no old foot-candle text remains.
            If blnAmbient Then
                Me.Label_C7000Lx.Text = Param_StrLx & " = " & _
                    StringConvert_LUX(MonitorValue.Illuminance.lx, LIMITO_LOW_LX, LIMITO_HIGH_LX, ILLUMI_UNIT_TYPE.LX_ONLY, Param_StrLxUnit)
            Else

                ' Non-ambient modes use the LXS limit pair together with the exposure caption and
                ' unit chosen at the top.
                Me.Label_C7000Lx.Text = Param_StrLx & " = " & _
                    StringConvert_LUX(MonitorValue.Illuminance.lx, LIMITO_LOW_LXS, LIMITO_HIGH_LXS, ILLUMI_UNIT_TYPE.LX_ONLY, Param_StrLxUnit)
            End If
            Me.Label_C7000Fc.Text = ""
        Else
            ' With foot-candles enabled, IllumiUnit selects the layout. LX_FC fills both labels,
            ' while LX_ONLY and FT_ONLY fill only the first label and clear the second. An
            ' IllumiUnit matching none of the cases leaves both labels with their earlier text.
            Select Case IllumiUnit
                Case ILLUMI_UNIT_TYPE.LX_FC
                    If blnAmbient Then
                        Me.Label_C7000Lx.Text = Param_StrLx & " = " & _
                            StringConvert_LUX(MonitorValue.Illuminance.lx, LIMITO_LOW_LX, LIMITO_HIGH_LX, ILLUMI_UNIT_TYPE.LX_ONLY, Param_StrLxUnit)

                        ' The foot-candle label reuses the same caption as the lx label; only the
                        ' value, the limit pair and the unit string differ.
                        Me.Label_C7000Fc.Text = Param_StrLx & " = " & _
                            StringConvert_LUX(MonitorValue.Illuminance.fc, LIMITO_LOW_FC, LIMITO_HIGH_FC, ILLUMI_UNIT_TYPE.FT_ONLY, Param_StrFcUnit)
                    Else

                        Me.Label_C7000Lx.Text = Param_StrLx & " = " & _
                            StringConvert_LUX(MonitorValue.Illuminance.lx, LIMITO_LOW_LXS, LIMITO_HIGH_LXS, ILLUMI_UNIT_TYPE.LX_ONLY, Param_StrLxUnit)

                        ' The non-ambient fc value uses the FCS limits, matching the LXS limits
                        ' used for lx just above.
                        Me.Label_C7000Fc.Text = Param_StrLx & " = " & _
                            StringConvert_LUX(MonitorValue.Illuminance.fc, LIMITO_LOW_FCS, LIMITO_HIGH_FCS, ILLUMI_UNIT_TYPE.FT_ONLY, Param_StrFcUnit)
                    End If

                Case ILLUMI_UNIT_TYPE.LX_ONLY
                    If blnAmbient Then
                        Me.Label_C7000Lx.Text = Param_StrLx & " = " & _
                            StringConvert_LUX(MonitorValue.Illuminance.lx, LIMITO_LOW_LX, LIMITO_HIGH_LX, ILLUMI_UNIT_TYPE.LX_ONLY, Param_StrLxUnit)
                        Me.Label_C7000Fc.Text = ""
                    Else
                        Me.Label_C7000Lx.Text = Param_StrLx & " = " & _
                            StringConvert_LUX(MonitorValue.Illuminance.lx, LIMITO_LOW_LXS, LIMITO_HIGH_LXS, ILLUMI_UNIT_TYPE.LX_ONLY, Param_StrLxUnit)
                        Me.Label_C7000Fc.Text = ""
                    End If

                ' In foot-candle-only mode the fc value goes into Label_C7000Lx, so that label's
                ' name does not tell which unit it currently shows.
                Case ILLUMI_UNIT_TYPE.FT_ONLY
                    If blnAmbient Then
                        Me.Label_C7000Lx.Text = Param_StrLx & " = " & _
                            StringConvert_LUX(MonitorValue.Illuminance.fc, LIMITO_LOW_FC, LIMITO_HIGH_FC, ILLUMI_UNIT_TYPE.FT_ONLY, Param_StrFcUnit)
                        Me.Label_C7000Fc.Text = ""
                    Else
                        Me.Label_C7000Lx.Text = Param_StrLx & " = " & _
                            StringConvert_LUX(MonitorValue.Illuminance.fc, LIMITO_LOW_FCS, LIMITO_HIGH_FCS, ILLUMI_UNIT_TYPE.FT_ONLY, Param_StrFcUnit)
                        Me.Label_C7000Fc.Text = ""
                    End If

            End Select

        End If

        'Wavelenght
        Me.Label_C7000Peak.Text = My.Resources.MyResources.ReString_PeakWaveLength & " = " & _
            StringConvert(MonitorValue.PeakWaveLength.Wavelength, LIMITO_LOW_PEAKWL, LIMITO_HIGH_PEAKWL, 0, "nm")


        ' Tristimulus Value
        Me.Label_C7000_TristimulusVal.Text = My.Resources.MyResources.ReString_Tristimulus_Value
        ' DEG_2 takes the plain X/Y/Z captions and the CIE1931 heading; any other DegType takes
        ' the 10-degree captions and the CIE1964 heading. Both branches read the same Tristimulus,
        ' CIE1931Axis and CIE1976Axis fields, so only the captions depend on the view angle.
        If MonitorValue.DegType = DEG_TYPE.DEG_2 Then
            Me.Label_C7000X.Text = "X = " & StringConvert(MonitorValue.Tristimulus.X_Value, LIMITO_LOW_TRIST, LIMITO_HIGH_TRIST, 4, "")
            Me.Label_C7000Y.Text = "Y = " & StringConvert(MonitorValue.Tristimulus.Y_Value, LIMITO_LOW_TRIST, LIMITO_HIGH_TRIST, 4, "")
            Me.Label_C7000Z.Text = "Z = " & StringConvert(MonitorValue.Tristimulus.Z_Value, LIMITO_LOW_TRIST, LIMITO_HIGH_TRIST, 4, "")

            Me.Label_C7000_CIE1931.Text = My.Resources.MyResources.ReString_GraphCIE1931
            Me.Label_C7000sx.Text = My.Resources.MyResources.ReString_CIE1931xx & " = " & StringConvert(MonitorValue.CIE1931Axis.x_Value, LIMITO_LOW_CIE, LIMITO_HIGH_CIE, 4, "")
            Me.Label_C7000sy.Text = My.Resources.MyResources.ReString_CIE1931yy & " = " & StringConvert(MonitorValue.CIE1931Axis.y_Value, LIMITO_LOW_CIE, LIMITO_HIGH_CIE, 4, "")
            Me.Label_C7000sz.Text = My.Resources.MyResources.ReString_CIE1931zz & " = " & StringConvert(MonitorValue.CIE1931Axis.z_Value, LIMITO_LOW_CIE, LIMITO_HIGH_CIE, 4, "")

            Me.Label_C7000_CIE1976.Text = My.Resources.MyResources.ReString_CIE1976
            Me.Label_C7000ud.Text = My.Resources.MyResources.ReString_CIE1976uu & " = " & StringConvert(MonitorValue.CIE1976Axis.ud_Value, LIMITO_LOW_CIE, LIMITO_HIGH_CIE, 4, "")
            Me.Label_C7000vd.Text = My.Resources.MyResources.ReString_CIE1976vv & " = " & StringConvert(MonitorValue.CIE1976Axis.vd_Value, LIMITO_LOW_CIE, LIMITO_HIGH_CIE, 4, "")
        Else

            Me.Label_C7000X.Text = My.Resources.MyResources.ReString_TristimulusX10deg & " = " & StringConvert(MonitorValue.Tristimulus.X_Value, LIMITO_LOW_TRIST, LIMITO_HIGH_TRIST, 4, "")
            Me.Label_C7000Y.Text = My.Resources.MyResources.ReString_TristimulusY10deg & " = " & StringConvert(MonitorValue.Tristimulus.Y_Value, LIMITO_LOW_TRIST, LIMITO_HIGH_TRIST, 4, "")
            Me.Label_C7000Z.Text = My.Resources.MyResources.ReString_TristimulusZ10deg & " = " & StringConvert(MonitorValue.Tristimulus.Z_Value, LIMITO_LOW_TRIST, LIMITO_HIGH_TRIST, 4, "")

            ' CIE1931 x&y&z
            Me.Label_C7000_CIE1931.Text = My.Resources.MyResources.ReString_GraphCIE1964
            Me.Label_C7000sx.Text = My.Resources.MyResources.ReString_CIE1964xx10deg & " = " & StringConvert(MonitorValue.CIE1931Axis.x_Value, LIMITO_LOW_CIE, LIMITO_HIGH_CIE, 4, "")
            Me.Label_C7000sy.Text = My.Resources.MyResources.ReString_CIE1964yy10deg & " = " & StringConvert(MonitorValue.CIE1931Axis.y_Value, LIMITO_LOW_CIE, LIMITO_HIGH_CIE, 4, "")
            Me.Label_C7000sz.Text = My.Resources.MyResources.ReString_CIE1964zz10deg & " = " & StringConvert(MonitorValue.CIE1931Axis.z_Value, LIMITO_LOW_CIE, LIMITO_HIGH_CIE, 4, "")

            ' CIE1976 us&vs
            Me.Label_C7000_CIE1976.Text = My.Resources.MyResources.ReString_CIE1976
            Me.Label_C7000ud.Text = My.Resources.MyResources.ReString_CIE1976uu10deg & " = " & StringConvert(MonitorValue.CIE1976Axis.ud_Value, LIMITO_LOW_CIE, LIMITO_HIGH_CIE, 4, "")
            Me.Label_C7000vd.Text = My.Resources.MyResources.ReString_CIE1976vv10deg & " = " & StringConvert(MonitorValue.CIE1976Axis.vd_Value, LIMITO_LOW_CIE, LIMITO_HIGH_CIE, 4, "")
        End If

        ' DWL
        Me.Label_C7000rd.Text = My.Resources.MyResources.ReString_DWL & " = " & _
            StringConvert(MonitorValue.DominantWaveLength.DWL, LIMITO_LOW_DWL, LIMITO_HIGH_DWL, 0, "nm")

        ' Excitation Purity
        Me.Label_C7000pe.Text = My.Resources.MyResources.ReString_pe & " = " & _
            StringConvert(MonitorValue.DominantWaveLength.ExcitationPurity, LIMITO_LOW_PE, LIMITO_HIGH_PE, 2, "%")

        ' CRI
        Me.Label_C7000_CRI.Text = My.Resources.MyResources.ReString_CRI

        ' All sixteen labels, Ra plus R1 to R15, are written in both branches, so none keeps a
        ' value from an earlier measurement.
        If (CALCUL_NG_CHK_VALUE < MonitorValue.ColorTemperature.Tcp) Then
            Me.Label_C7000Ra.Text = "Ra = ---"
            Me.Label_C7000R1.Text = "R1 = ---"
            Me.Label_C7000R2.Text = "R2 = ---"
            Me.Label_C7000R3.Text = "R3 = ---"
            Me.Label_C7000R4.Text = "R4 = ---"
            Me.Label_C7000R5.Text = "R5 = ---"
            Me.Label_C7000R6.Text = "R6 = ---"
            Me.Label_C7000R7.Text = "R7 = ---"
            Me.Label_C7000R8.Text = "R8 = ---"
            Me.Label_C7000R9.Text = "R9 = ---"
            Me.Label_C7000R10.Text = "R10 = ---"
            Me.Label_C7000R11.Text = "R11 = ---"
            Me.Label_C7000R12.Text = "R12 = ---"
            Me.Label_C7000R13.Text = "R13 = ---"
            Me.Label_C7000R14.Text = "R14 = ---"
            Me.Label_C7000R15.Text = "R15 = ---"
        Else
            ' Ra and each Ri are shown with one decimal and share the same CRI limit pair.
            Me.Label_C7000Ra.Text = "Ra = " & StringConvert(MonitorValue.ColorRenditionIndexes.Ra, LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1, "")
            ' Ri is read from zero: Ri(0) is shown as R1 and Ri(14) as R15, so the array must hold
            ' at least fifteen elements.
            Me.Label_C7000R1.Text = "R1 = " & StringConvert(MonitorValue.ColorRenditionIndexes.Ri(0), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1, "")
            Me.Label_C7000R2.Text = "R2 = " & StringConvert(MonitorValue.ColorRenditionIndexes.Ri(1), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1, "")
            Me.Label_C7000R3.Text = "R3 = " & StringConvert(MonitorValue.ColorRenditionIndexes.Ri(2), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1, "")
            Me.Label_C7000R4.Text = "R4 = " & StringConvert(MonitorValue.ColorRenditionIndexes.Ri(3), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1, "")
            Me.Label_C7000R5.Text = "R5 = " & StringConvert(MonitorValue.ColorRenditionIndexes.Ri(4), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1, "")
            Me.Label_C7000R6.Text = "R6 = " & StringConvert(MonitorValue.ColorRenditionIndexes.Ri(5), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1, "")
            Me.Label_C7000R7.Text = "R7 = " & StringConvert(MonitorValue.ColorRenditionIndexes.Ri(6), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1, "")
            Me.Label_C7000R8.Text = "R8 = " & StringConvert(MonitorValue.ColorRenditionIndexes.Ri(7), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1, "")
            Me.Label_C7000R9.Text = "R9 = " & StringConvert(MonitorValue.ColorRenditionIndexes.Ri(8), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1, "")
            Me.Label_C7000R10.Text = "R10 = " & StringConvert(MonitorValue.ColorRenditionIndexes.Ri(9), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1, "")
            Me.Label_C7000R11.Text = "R11 = " & StringConvert(MonitorValue.ColorRenditionIndexes.Ri(10), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1, "")
            Me.Label_C7000R12.Text = "R12 = " & StringConvert(MonitorValue.ColorRenditionIndexes.Ri(11), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1, "")
            Me.Label_C7000R13.Text = "R13 = " & StringConvert(MonitorValue.ColorRenditionIndexes.Ri(12), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1, "")
            Me.Label_C7000R14.Text = "R14 = " & StringConvert(MonitorValue.ColorRenditionIndexes.Ri(13), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1, "")
            Me.Label_C7000R15.Text = "R15 = " & StringConvert(MonitorValue.ColorRenditionIndexes.Ri(14), LIMITO_LOW_CRI, LIMITO_HIGH_CRI, 1, "")
        End If

        ' Pakuo Koyou Mitsudo 
        Me.Label_C7000PPFD.Visible = PPFD_Enable
        ' The PPFD text is refreshed even while PPFD_Enable hides the label, so it is already
        ' current when the flag shows it again.
        Me.Label_C7000PPFD.Text = My.Resources.MyResources.ReString_PPFD & " = " & _
            StringConvert(MonitorValue.PPFD, LIMITO_LOW_PPFD, LIMITO_HIGH_PPFD, 1, My.Resources.MyResources.ReString_PPFD_Unit)

    End Sub


    ''' <summary>
    ''' Menu_SaveAs_Click resolves a start folder, shows the save dialog, and on OK renders the
    ''' selected tab into a bitmap of the tab's own size. It then saves the bitmap in the format
    ''' matching the chosen filter and remembers the folder in SaveDir_2 for the next time.
    ''' </summary>
    Private Sub Menu_SaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_SaveAs.Click

        Dim CurrentTab As TabPage
        Dim dlg_SaveAs As New SaveFileDialog
        Dim SavePass As String
        ' The default start folder sits under the user's Documents folder
        ' (SpecialFolder.Personal). It is also the fallback in both failure branches below.
        SavePass = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\Example Optics\CL-70F"

        ' A non-empty SaveDir_2 overrides the default. It is written only after the user confirms
        ' a dialog, so it normally holds the folder of the last saved image.
        If My.Settings.SaveDir_2 <> "" Then
            SavePass = My.Settings.SaveDir_2
        End If

        ' The first two characters are taken as the drive, for example "D:" from "D:\Data\Images".
        ' A missing drive root sends the dialog back to the default folder. If the drive exists
        ' but the folder does not, a removable or network drive also falls back to the default,
        ' while any other drive type gets the saved folder recreated.
        If (System.IO.Directory.Exists(SavePass.Substring(0, 2)) = False) Then
            'Device not found
            ' Default path
            SavePass = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\Example Optics\CL-70F"

        ElseIf (System.IO.Directory.Exists(SavePass) = False) Then
            'Check Running drive
            Dim dinfo As System.IO.DriveInfo = New System.IO.DriveInfo(SavePass.Substring(0, 2))

            'Check type dirve
            If (dinfo.DriveType = System.IO.DriveType.Removable _
                Or dinfo.DriveType = System.IO.DriveType.Network) Then
                ' Save to default path

                SavePass = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\Example Optics\CL-70F"
            Else
                'Create folder
                System.IO.Directory.CreateDirectory(SavePass)
            End If

        End If

        ' Check running folder
        If (System.IO.Directory.Exists(SavePass) = False) Then
            ' This last check mainly covers the default folder, which is created here the first
            ' time it is needed. After it, the start folder exists whichever branch chose it.
            System.IO.Directory.CreateDirectory(SavePass)
        End If

        dlg_SaveAs.Title = My.Resources.MyResources.ReString_SaveAs
        ' Save Folder
        dlg_SaveAs.InitialDirectory = SavePass
        ' The suggested name ends in .jpg to match the first filter entry.
        dlg_SaveAs.FileName = "untitle" & ".jpg"
        'save file type
        dlg_SaveAs.Filter = ("JPEG(*.jpg)|*.jpg|BMP(*.bmp)|*.bmp|PNG(*.png)|*.png")
        ' The save switch below maps FilterIndex 1, 2 and 3 to the JPEG, BMP and PNG filter
        ' entries in that order. Reordering the filter string would change which format each case
        ' writes.
        dlg_SaveAs.FilterIndex = 0
        ' RestoreDirectory puts the process's current directory back after the dialog closes, so
        ' browsing in it does not move relative paths used elsewhere.
        dlg_SaveAs.RestoreDirectory = True
        ' OverwritePrompt asks before replacing an existing file, and CheckPathExists rejects a
        ' typed folder that does not exist.
        dlg_SaveAs.OverwritePrompt = True
        dlg_SaveAs.CheckPathExists = True
        ' Everything below, including the SaveDir_2 update, runs only on OK. Cancel goes straight
        ' to the disposal at the end.
        If (dlg_SaveAs.ShowDialog() = Windows.Forms.DialogResult.OK) Then

            Dim jpegEncoder As Imaging.ImageCodecInfo = Nothing
            Dim encoder As Imaging.Encoder
            Dim encoderParam As Imaging.EncoderParameter
            Dim encoderParams As Imaging.EncoderParameters

            ' Search encoder of JPEG
            For Each ie As Imaging.ImageCodecInfo In Imaging.ImageCodecInfo.GetImageEncoders()
                ' The JPEG codec is found by matching its format GUID among the installed image
                ' encoders. If nothing matches, jpegEncoder stays Nothing.
                If ie.FormatID = Imaging.ImageFormat.Jpeg.Guid Then
                    jpegEncoder = ie
                    Exit For
                End If
            Next

            ' A single parameter sets JPEG quality to 100, the top of its 0 to 100 scale. It is
            ' passed only in the JPEG case; BMP and PNG use the ImageFormat overloads.
            encoder = Imaging.Encoder.Quality
            encoderParam = New EncoderParameter(encoder, 100L)
            encoderParams = New EncoderParameters(1)
            encoderParams.Param(0) = encoderParam

            ' New image and determine a size
            ' Save image
            ' New Bitmap

            Select Case TabControl1.SelectedTab.Name
                ' Every case follows the same pattern: a bitmap as large as the tab, DrawToBitmap
                ' rendering the tab and its child controls into it, then a save in the chosen
                ' format. A selected tab whose Name is not listed saves nothing, but the folder is
                ' still stored afterwards.
                Case "Tab_SpectralDistribution"
                    CurrentTab = Tab_SpectralDistribution
                    Dim bmp1 As New System.Drawing.Bitmap(CurrentTab.Width, CurrentTab.Height)

                    ' The rectangle starts at 0,0 and matches the bitmap size, so the whole tab
                    ' fills the image with no margin.
                    Tab_SpectralDistribution.DrawToBitmap(bmp1, New Rectangle(0, 0, CurrentTab.Width, CurrentTab.Height))
                    ' Save errors are shown in a message box titled with the form's caption
                    ' instead of leaving the handler. Finally disposes the bitmap on both paths
                    ' and releases its GDI+ memory.
                    Try
                        ' Save Image
                        ' Save menu that user do appointment.

                        Select Case dlg_SaveAs.FilterIndex
                            ' Case 1 is the only path that uses the JPEG codec and the quality
                            ' parameter built above.
                            Case 1
                                bmp1.Save(dlg_SaveAs.FileName, jpegEncoder, encoderParams)
                            Case 2
                                bmp1.Save(dlg_SaveAs.FileName, ImageFormat.Bmp)
                            Case 3
                                bmp1.Save(dlg_SaveAs.FileName, ImageFormat.Png)
                        End Select
                    Catch ex As Exception
                        MessageBox.Show("" & Err.Description, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Finally
                        ' destroy GDI+
                        bmp1.Dispose()
                    End Try

                    ' CurrentTab only supplies the tab size inside each case, so it is cleared
                    ' once the bitmap is gone.
                    CurrentTab = Nothing

                Case "Tab_ColourRendering"
                    CurrentTab = Tab_ColourRendering
                    Dim bmp2 As New System.Drawing.Bitmap(CurrentTab.Width, CurrentTab.Height)

                    Tab_ColourRendering.DrawToBitmap(bmp2, New Rectangle(0, 0, CurrentTab.Width, CurrentTab.Height))

                    Try
                        Select Case dlg_SaveAs.FilterIndex
                            Case 1
                                bmp2.Save(dlg_SaveAs.FileName, jpegEncoder, encoderParams)
                            Case 2
                                bmp2.Save(dlg_SaveAs.FileName, ImageFormat.Bmp)
                            Case 3
                                bmp2.Save(dlg_SaveAs.FileName, ImageFormat.Png)
                        End Select
                    Catch ex As Exception
                        MessageBox.Show("" & Err.Description, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Finally
                        ' destroy GDI+
                        bmp2.Dispose()
                    End Try

                    CurrentTab = Nothing

                Case "Tab_WhiteBalance"
                    CurrentTab = Tab_WhiteBalance
                    Dim bmp3 As New System.Drawing.Bitmap(CurrentTab.Width, CurrentTab.Height)

                    Tab_WhiteBalance.DrawToBitmap(bmp3, New Rectangle(0, 0, CurrentTab.Width, CurrentTab.Height))

                    Try
                        Select Case dlg_SaveAs.FilterIndex
                            Case 1
                                bmp3.Save(dlg_SaveAs.FileName, jpegEncoder, encoderParams)
                            Case 2
                                bmp3.Save(dlg_SaveAs.FileName, ImageFormat.Bmp)
                            Case 3
                                bmp3.Save(dlg_SaveAs.FileName, ImageFormat.Png)
                        End Select
                    Catch ex As Exception
                        MessageBox.Show("" & Err.Description, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Finally
                        ' destroy GDI+
                        bmp3.Dispose()
                    End Try
                    CurrentTab = Nothing
                Case "Tab_xyColorDiagram"
                    CurrentTab = Tab_xyColorDiagram
                    Dim bmp4 As New System.Drawing.Bitmap(CurrentTab.Width, CurrentTab.Height)

                    Tab_xyColorDiagram.DrawToBitmap(bmp4, New Rectangle(0, 0, CurrentTab.Width, CurrentTab.Height))

                    Try
                        Select Case dlg_SaveAs.FilterIndex
                            Case 1
                                bmp4.Save(dlg_SaveAs.FileName, jpegEncoder, encoderParams)
                            Case 2
                                bmp4.Save(dlg_SaveAs.FileName, ImageFormat.Bmp)
                            Case 3
                                bmp4.Save(dlg_SaveAs.FileName, ImageFormat.Png)
                        End Select
                    Catch ex As Exception
                        MessageBox.Show("" & Err.Description, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Finally
                        ' destroy GDI+
                        bmp4.Dispose()
                    End Try
                    CurrentTab = Nothing

                Case "Tab_uvdColorDiagram"
                    CurrentTab = Tab_uvdColorDiagram
                    Dim bmp5 As New System.Drawing.Bitmap(CurrentTab.Width, CurrentTab.Height)

                    Tab_uvdColorDiagram.DrawToBitmap(bmp5, New Rectangle(0, 0, CurrentTab.Width, CurrentTab.Height))

                    Try
                        Select Case dlg_SaveAs.FilterIndex
                            Case 1
                                bmp5.Save(dlg_SaveAs.FileName, jpegEncoder, encoderParams)
                            Case 2
                                bmp5.Save(dlg_SaveAs.FileName, ImageFormat.Bmp)
                            Case 3
                                bmp5.Save(dlg_SaveAs.FileName, ImageFormat.Png)
                        End Select
                    Catch ex As Exception
                        MessageBox.Show("" & Err.Description, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Finally
                        ' destroy GDI+
                        bmp5.Dispose()
                    End Try

                    CurrentTab = Nothing

                ' "Tab_Text_C700" and "Tab_Text_C7000" are separate tab names with separate cases;
                ' the Name strings must match the designer names exactly.
                Case "Tab_Text_C700"
                    CurrentTab = Tab_Text_C700
                    Dim bmp6 As New System.Drawing.Bitmap(CurrentTab.Width, CurrentTab.Height)

                    Tab_Text_C700.DrawToBitmap(bmp6, New Rectangle(0, 0, CurrentTab.Width, CurrentTab.Height))
                    Try
                        Select Case dlg_SaveAs.FilterIndex
                            Case 1
                                bmp6.Save(dlg_SaveAs.FileName, jpegEncoder, encoderParams)
                            Case 2
                                bmp6.Save(dlg_SaveAs.FileName, ImageFormat.Bmp)
                            Case 3
                                bmp6.Save(dlg_SaveAs.FileName, ImageFormat.Png)
                        End Select
                    Catch ex As Exception
                        MessageBox.Show("" & Err.Description, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Finally
                        ' destroy GDI+
                        bmp6.Dispose()
                    End Try
                    CurrentTab = Nothing
                ' This captures the tab whose labels Make_TextC7000 fills, so the image shows
                ' whatever text that method last wrote.
                Case "Tab_Text_C7000"
                    CurrentTab = Tab_Text_C7000
                    Dim bmp7 As New System.Drawing.Bitmap(CurrentTab.Width, CurrentTab.Height)

                    Tab_Text_C7000.DrawToBitmap(bmp7, New Rectangle(0, 0, CurrentTab.Width, CurrentTab.Height))
                    Try
                        Select Case dlg_SaveAs.FilterIndex
                            Case 1
                                bmp7.Save(dlg_SaveAs.FileName, jpegEncoder, encoderParams)
                            Case 2
                                bmp7.Save(dlg_SaveAs.FileName, ImageFormat.Bmp)
                            Case 3
                                bmp7.Save(dlg_SaveAs.FileName, ImageFormat.Png)
                        End Select
                    Catch ex As Exception
                        MessageBox.Show("" & Err.Description, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Finally
                        ' destroy GDI+
                        bmp7.Dispose()
                    End Try
                    CurrentTab = Nothing
            End Select

            ' Only the folder of the chosen file is kept, for example "C:\Images" from
            ' "C:\Images\run1.png". This line runs after any of the cases above, including one
            ' whose save ended in the error message box.
            My.Settings.SaveDir_2 = System.IO.Path.GetDirectoryName(dlg_SaveAs.FileName)
        End If


        ' The dialog is disposed on both the OK and cancel paths, since both reach this point.
        dlg_SaveAs.Dispose()
        dlg_SaveAs = Nothing
    End Sub

End Class
