' The form's tabs and charts can be copied or saved as images. The clipboard handler renders
' whichever tab is selected into a bitmap and places it on the clipboard. Save_Chart builds one
' image from a chosen chart or CIE table layout, with its status strips stacked underneath and a
' grey border. It then writes that image as JPEG, BMP or PNG and reports failure through its
' return value. The resize handler keeps the middle column of both CIE table layouts as wide as
' the layout is tall, so later saves capture those diagrams at that proportion.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Imaging

Partial Public Class frm_Monitor
    Inherits System.Windows.Forms.Form

#Region "Enums"

    ' Areas of the Charts on Tabs of Chart_1931 and Chart_1976
    Private Enum AREA_NUMBER As Integer
        ''' <summary>
        ''' Zero-based indexes for six chart areas; MAX_NUMBER equals the count of areas (six), so
        ''' it can serve as an exclusive upper bound when looping over them.
        ''' </summary>
        NUMBER1 = 0
        NUMBER2 = 1
        NUMBER3 = 2
        NUMBER4 = 3
        NUMBER5 = 4
        NUMBER6 = 5
        MAX_NUMBER = 6
    End Enum

    ' Kinds of Charts
    Public Enum CHART_TYPE As Integer
        ''' <summary>
        ''' Save_Chart branches on these values; CHART_CIE1960 has no branch there, so passing it
        ''' writes no file and the function still returns True.
        ''' </summary>
        CHART_SPECTRAL = 0
        CHART_COLORRENDERING = 1
        CHART_WHITEBALANCE = 2
        CHART_CIE1931 = 3
        CHART_CIE1960 = 4
        CHART_CIE1976 = 5
    End Enum

#End Region

#Region "Private Methods for Copy to Clipboard"

    ' Copy to Clipboard
    Private Sub Menu_ClipboardCopy_Click(ByVal sender As Object, e As System.EventArgs) Handles Menu_ClipboardCopy.Click

        ' Each tab has its own bitmap variable, but every one is created, used and disposed inside
        ' a single Case branch, so none outlives the click.
        Dim sBMP_SD As Bitmap, sBMP_CR As Bitmap, sBMP_WB As Bitmap, sBMP_xy As Bitmap, sBMP_uv As Bitmap, sBMP_Txt_C700 As Bitmap, sBMP_Txt_C7000 As Bitmap
        Dim oTab As TabPage

        ' The match is on the tab's Name string, so renaming a tab in the designer silently stops
        ' its branch from running; a selected tab matching no Case copies nothing.
        Select Case TabControl1.SelectedTab.Name

            Case "Tab_SpectralDistribution"
                With Tab_SpectralDistribution
                    oTab = Tab_SpectralDistribution
                    sBMP_SD = New Bitmap(.Width, .Height)

                    ' The tab is rendered at its full current size into a bitmap of exactly that
                    ' size, starting at the origin, so the clipboard image shows the whole tab as
                    ' it appears on screen.
                    oTab.DrawToBitmap(sBMP_SD, New Rectangle(0, 0, .Width, .Height))
                    Clipboard.SetImage(sBMP_SD)
                    ' The bitmap is disposed right after it is handed to the clipboard, and oTab
                    ' is cleared so that the branch leaves no references behind.
                    sBMP_SD.Dispose()
                    oTab = Nothing
                End With

            Case "Tab_ColourRendering"
                With Tab_ColourRendering
                    oTab = Tab_ColourRendering
                    sBMP_CR = New Bitmap(.Width, .Height)
                    oTab.DrawToBitmap(sBMP_CR, New Rectangle(0, 0, .Width, .Height))
                    Clipboard.SetImage(sBMP_CR)
                    sBMP_CR.Dispose()
                    oTab = Nothing
                End With

            Case "Tab_WhiteBalance"
                With Tab_WhiteBalance
                    oTab = Tab_WhiteBalance
                    sBMP_WB = New Bitmap(.Width, .Height)
                    oTab.DrawToBitmap(sBMP_WB, New Rectangle(0, 0, .Width, .Height))
                    Clipboard.SetImage(sBMP_WB)
                    sBMP_WB.Dispose()
                    oTab = Nothing
                End With

            Case "Tab_xyColorDiagram"
                With Tab_xyColorDiagram
                    oTab = Tab_xyColorDiagram
                    sBMP_xy = New Bitmap(.Width, .Height)
                    oTab.DrawToBitmap(sBMP_xy, New Rectangle(0, 0, .Width, .Height))
                    Clipboard.SetImage(sBMP_xy)
                    sBMP_xy.Dispose()
                    oTab = Nothing
                End With

            Case "Tab_uvdColorDiagram"
                With Tab_uvdColorDiagram
                    oTab = Tab_uvdColorDiagram
                    sBMP_uv = New Bitmap(.Width, .Height)
                    oTab.DrawToBitmap(sBMP_uv, New Rectangle(0, 0, .Width, .Height))
                    Clipboard.SetImage(sBMP_uv)
                    sBMP_uv.Dispose()
                    oTab = Nothing
                End With

            Case "Tab_Text_C700"
                With Tab_Text_C700
                    oTab = Tab_Text_C700
                    sBMP_Txt_C700 = New Bitmap(.Width, .Height)
                    oTab.DrawToBitmap(sBMP_Txt_C700, New Rectangle(0, 0, .Width, .Height))
                    Clipboard.SetImage(sBMP_Txt_C700)
                    sBMP_Txt_C700.Dispose()
                    oTab = Nothing
                End With

            Case "Tab_Text_C7000"
                With Tab_Text_C7000
                    oTab = Tab_Text_C7000
                    sBMP_Txt_C7000 = New Bitmap(.Width, .Height)
                    oTab.DrawToBitmap(sBMP_Txt_C7000, New Rectangle(0, 0, .Width, .Height))
                    Clipboard.SetImage(sBMP_Txt_C7000)
                    sBMP_Txt_C7000.Dispose()
                    oTab = Nothing
                End With

        End Select

    End Sub

#End Region

#Region "Save Chart and Image"

    ' Save the Chart Image
    Public Function Save_Chart(ByVal ChartType As CHART_TYPE, ByVal FileName As String, ByVal ImageType As Integer) As Boolean
        ' Bitmap.Save hands the name to the native image library, which Mono's MONO_IOMAP does not cover.
        FileName = FileName.Replace("\"c, IO.Path.DirectorySeparatorChar)

        ' Quality 100 is the top of the JPEG quality scale; this parameter only takes effect in
        ' the ImageType 0 branches, which pass encoderParams.
        Dim qualityEncoder As Encoder = Encoder.Quality
        Dim ratio As Long = 100
        Dim qualityParam As New EncoderParameter(qualityEncoder, ratio)
        Dim jpegCodecInfo As ImageCodecInfo = Nothing
        Dim encoderParams As New EncoderParameters(1)
        Dim myPen As New Pen(Color.FromArgb(100, 100, 100), 1)

        ' A linear search for the installed JPEG encoder; if none matches, jpegCodecInfo stays
        ' Nothing and a JPEG save fails into the Catch below.
        Dim imgCodecs() As ImageCodecInfo = ImageCodecInfo.GetImageEncoders()
        For Each ici As ImageCodecInfo In imgCodecs
            If ici.FormatID = ImageFormat.Jpeg.Guid Then
                jpegCodecInfo = ici
                Exit For
            End If
        Next

        encoderParams.Param(0) = qualityParam
        ' The result starts as True and only a caught exception sets it to False, so an ImageType
        ' outside 0 to 2 returns True even though nothing was written.
        Save_Chart = True

        Select Case ChartType
            ' Save SpectralDistribution chart
            Case CHART_TYPE.CHART_SPECTRAL
                With Chart_SpectralDistribution
                    ' The canvas is the chart's height plus the status strip's height, so the
                    ' strip can sit directly below the chart in one image.
                    Dim myBmp As New Bitmap(.Width, .Height + Status_SD.Height)
                    .DrawToBitmap(myBmp, New Rectangle(0, 0, .Width, .Height))
                    ' The strip starts at .Height - 1 and overlaps the chart's last row by one
                    ' pixel. For a chart 400 tall and a strip 22 tall, the bitmap is 422 rows, the
                    ' strip covers rows 399 to 420, and row 421 is left for the border.
                    Status_SD.DrawToBitmap(myBmp, New Rectangle(0, .Height - 1, Status_SD.Width, Status_SD.Height))

                    Dim g_Draw As Graphics = Graphics.FromImage(myBmp)
                    ' With a one-pixel pen, a rectangle of size width-1 by height-1 lands on the
                    ' outermost pixels; in the 422-row example its bottom edge is row 421.
                    g_Draw.DrawRectangle(myPen, 0, 0, .Width - 1, .Height + Status_SD.Height - 1)
                    g_Draw.Dispose()

                    Try
                        ' ImageType picks both the extension appended to FileName and the format:
                        ' 0 JPEG at quality 100, 1 BMP, 2 PNG.
                        Select Case ImageType
                            Case 0
                                myBmp.Save(FileName & ".jpg", jpegCodecInfo, encoderParams)
                            Case 1
                                myBmp.Save(FileName & ".bmp", ImageFormat.Bmp)
                            Case 2
                                myBmp.Save(FileName & ".png", ImageFormat.Png)
                        End Select

                    Catch ex As Exception
                        ' Inside the Catch the VB Err object carries the caught exception's
                        ' message, so the user sees that text with the form's title.
                        MessageBox.Show(Err.Description, Me.Text, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                        Save_Chart = False
                    Finally
                        ' Disposing in Finally releases the bitmap whether or not the save
                        ' succeeded.
                        myBmp.Dispose()
                    End Try
                End With

                ' Color Rendering
            Case CHART_TYPE.CHART_COLORRENDERING
                With Chart_ColourRendering
                    Dim myBmp As New Bitmap(.Width, .Height + Status_CR.Height)
                    .DrawToBitmap(myBmp, New Rectangle(0, 0, .Width, .Height))
                    Status_CR.DrawToBitmap(myBmp, New Rectangle(0, .Height - 1, Status_CR.Width, Status_CR.Height))

                    Dim g_Draw As Graphics = Graphics.FromImage(myBmp)
                    g_Draw.DrawRectangle(myPen, 0, 0, .Width - 1, .Height + Status_CR.Height - 1)
                    g_Draw.Dispose()

                    Try
                        Select Case ImageType
                            Case 0
                                myBmp.Save(FileName & ".jpg", jpegCodecInfo, encoderParams)
                            Case 1
                                myBmp.Save(FileName & ".bmp", ImageFormat.Bmp)
                            Case 2
                                myBmp.Save(FileName & ".png", ImageFormat.Png)
                        End Select

                    Catch ex As Exception
                        MessageBox.Show(Err.Description, Me.Text, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                        Save_Chart = False
                    Finally
                        myBmp.Dispose()
                    End Try
                End With

                ' White Balance
            Case CHART_TYPE.CHART_WHITEBALANCE
                With Chart_WhiteBalance
                    ' White balance stacks two strips: Status_WB2 directly under the chart, then
                    ' Status_WB1 under that, each overlapping the row above by one pixel.
                    Dim myBmp As New Bitmap(.Width, .Height + Status_WB1.Height + Status_WB2.Height)

                    .DrawToBitmap(myBmp, New Rectangle(0, 0, .Width, .Height))
                    Status_WB2.DrawToBitmap(myBmp, New Rectangle(0, .Height - 1, Status_WB2.Width, Status_WB2.Height))
                    Status_WB1.DrawToBitmap(myBmp, New Rectangle(0, .Height + Status_WB2.Height - 1, Status_WB1.Width, Status_WB1.Height))

                    Dim g_Draw As Graphics = Graphics.FromImage(myBmp)
                    g_Draw.DrawRectangle(myPen, 0, 0, .Width - 1, .Height + Status_WB2.Height + Status_WB1.Height - 1)
                    g_Draw.Dispose()

                    Try
                        Select Case ImageType
                            Case 0
                                myBmp.Save(FileName & ".jpg", jpegCodecInfo, encoderParams)
                            Case 1
                                myBmp.Save(FileName & ".bmp", ImageFormat.Bmp)
                            Case 2
                                myBmp.Save(FileName & ".png", ImageFormat.Png)
                        End Select

                    Catch ex As Exception
                        MessageBox.Show(Err.Description, Me.Text, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                        Save_Chart = False
                    Finally
                        myBmp.Dispose()
                    End Try

                End With

                ' C.I.E. 1931
            Case CHART_TYPE.CHART_CIE1931
                With TableLayout_CIE1931
                    ' Here the whole table layout is captured rather than the chart alone, with
                    ' both status strips added to its height.
                    Dim myBmp As New Bitmap(.Width, .Height + Status_1931.Height + Status_1931_2.Height)

                    .DrawToBitmap(myBmp, New Rectangle(0, 0, .Width, .Height))
                    ' The chart is drawn a second time over the layout's image, centred
                    ' horizontally. With a layout 800 wide and a chart 500 wide, x is 150. For an
                    ' odd difference such as 301, CInt rounds 150.5 to the even value 150.
                    Chart_CIE1931.DrawToBitmap(myBmp, New Rectangle(CInt((.Width - Chart_CIE1931.Width) / 2), 0, Chart_CIE1931.Width, Chart_CIE1931.Height))
                    Status_1931_2.DrawToBitmap(myBmp, New Rectangle(0, .Height - 1, Status_1931_2.Width, Status_1931_2.Height))
                    ' Status_1931 goes below Status_1931_2, mirroring the order used for white
                    ' balance.
                    Status_1931.DrawToBitmap(myBmp, New Rectangle(0, .Height + Status_1931_2.Height - 1, Status_1931.Width, Status_1931.Height))

                    Dim g_Draw As Graphics = Graphics.FromImage(myBmp)
                    g_Draw.DrawRectangle(myPen, 0, 0, .Width - 1, .Height + Status_1931.Height + Status_1931_2.Height - 1)
                    g_Draw.Dispose()

                    Try
                        Select Case ImageType
                            Case 0
                                myBmp.Save(FileName & ".jpg", jpegCodecInfo, encoderParams)
                            Case 1
                                myBmp.Save(FileName & ".bmp", ImageFormat.Bmp)
                            Case 2
                                myBmp.Save(FileName & ".png", ImageFormat.Png)
                        End Select

                    Catch ex As Exception
                        MessageBox.Show(Err.Description, Me.Text, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                        Save_Chart = False
                    Finally
                        myBmp.Dispose()
                    End Try

                End With

                ' C.I.E. 1976
            Case CHART_TYPE.CHART_CIE1976
                With TableLayout_CIE1976
                    Dim myBmp As New Bitmap(.Width, .Height + Status_1976.Height + Status_1976_2.Height)

                    .DrawToBitmap(myBmp, New Rectangle(0, 0, .Width, .Height))
                    ' Same centring as the 1931 case, applied to the 1976 chart inside its own
                    ' layout.
                    Chart_CIE1976.DrawToBitmap(myBmp, New Rectangle(CInt((.Width - Chart_CIE1976.Width) / 2), 0, Chart_CIE1976.Width, Chart_CIE1976.Height))
                    Status_1976_2.DrawToBitmap(myBmp, New Rectangle(0, .Height - 1, Status_1976_2.Width, Status_1976_2.Height))
                    Status_1976.DrawToBitmap(myBmp, New Rectangle(0, .Height + Status_1976_2.Height - 1, Status_1976.Width, Status_1976.Height))

                    Dim g_Draw As Graphics = Graphics.FromImage(myBmp)
                    g_Draw.DrawRectangle(myPen, 0, 0, .Width - 1, .Height + Status_1976.Height + Status_1976_2.Height - 1)
                    g_Draw.Dispose()

                    Try
                        Select Case ImageType
                            Case 0
                                myBmp.Save(FileName & ".jpg", jpegCodecInfo, encoderParams)
                            Case 1
                                myBmp.Save(FileName & ".bmp", ImageFormat.Bmp)
                            Case 2
                                myBmp.Save(FileName & ".png", ImageFormat.Png)
                        End Select

                    Catch ex As Exception
                        MessageBox.Show(Err.Description, Me.Text, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                        Save_Chart = False
                    Finally
                        myBmp.Dispose()
                    End Try

                End With
        End Select

        ' One pen serves every branch, so it is disposed only after the Select has finished.
        myPen.Dispose()

    End Function

#End Region

    ''' <summary>
    ''' Runs on every resize of the form and only adjusts the layouts for the C7000 model; other
    ''' models keep their designed column widths.
    ''' </summary>
    Private Sub frm_Monitor_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize

        ' It is assumed the width of the chart sizes in both Horizontal and Vertical are the same.  
        ' The Table layout from 1931 and 1976 are on the window that can be stretched.  So its proportion 
        ' needs to be kept.
        If ModelType = MODEL_CODE.MODEL_C7000 Then
            With TableLayout_CIE1931
                ' The middle column is made as wide as the layout is tall, giving the chart a
                ' square cell.
                .ColumnStyles(1).Width = .Height
                ' The remaining width is split evenly between the side columns. For a layout 900
                ' wide and 600 tall, the middle is 600 and each side 150. With / the split is not
                ' truncated, so a difference of 301 gives 150.5 each.
                If (.Width - .Height) > 0 Then
                    ' When the layout is no wider than it is tall, this block is skipped and the
                    ' side columns keep whatever widths they had before.
                    .ColumnStyles(0).Width = (.Width - .Height) / 2
                    .ColumnStyles(2).Width = (.Width - .Height) / 2
                End If
            End With

            With TableLayout_CIE1976
                .ColumnStyles(1).Width = .Height
                ' This test is equivalent to the (.Width - .Height) > 0 test used for the 1931
                ' layout, so both layouts resize identically.
                If .Width > .Height Then
                    .ColumnStyles(0).Width = (.Width - .Height) / 2
                    .ColumnStyles(2).Width = (.Width - .Height) / 2
                End If
            End With
        End If

    End Sub

End Class
