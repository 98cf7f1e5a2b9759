' Declares the controls of a monitoring form: status strips and labels, and white-balance, CIE
' 1931 and CIE 1976 charts with their table layouts. It also holds constants that split a 380–780
' spectral range into six adjacent areas, an unallocated Series array, and a seven-colour
' gradation. Disposal releases the components container before the base form cleans up.
Imports System.Windows.Forms.DataVisualization.Charting

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_Monitor
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses on these controls receive their events, and
    ''' Friend exposes the controls to the rest of the assembly.
    ''' </summary>
    Friend WithEvents StatusLabel_C700Text_MeasMode As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusLabel_C700Text_DegitalFilm As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Status_WB2 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusLabel_WB_MeasMode As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusLabel_WB_DegitalFilm As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Chart_WhiteBalance As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Label_C7000_TristimulusVal As System.Windows.Forms.Label
    Friend WithEvents Label_C7000_CIE1931 As System.Windows.Forms.Label
    Friend WithEvents Label_C7000_CIE1976 As System.Windows.Forms.Label
    Friend WithEvents Label_C7000_CRI As System.Windows.Forms.Label
    Friend WithEvents Label_C7000Peak As System.Windows.Forms.Label
    Friend WithEvents Label_C7000Lx As System.Windows.Forms.Label
    Friend WithEvents Label_C700_CRI As System.Windows.Forms.Label
    Friend WithEvents Status_1931_2 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusLabel_1931_MeasMode As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusLabel_1931_Tcp As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Status_1976_2 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusLabel_1976_MeasMode As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusLabel_1976_Tcp As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TableLayout_CIE1931 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Chart_CIE1931 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents TableLayout_CIE1976 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Chart_CIE1976 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Label_C7000Fc As System.Windows.Forms.Label
    Friend WithEvents Label_C7000sz As System.Windows.Forms.Label
    Friend WithEvents Label_C7000PPFD As System.Windows.Forms.Label

    ''' <summary>
    ''' The six areas tile the range with no gaps: each MAX equals the next MIN (for example 450
    ''' ends area 1 and starts area 2), so a value on a boundary matches two areas unless the
    ''' comparison excludes one end.
    ''' </summary>
    Const SPECTRAL_AREA1_MIN As Integer = 380
    Const SPECTRAL_AREA1_MAX As Integer = 450
    Const SPECTRAL_AREA2_MIN As Integer = 450
    Const SPECTRAL_AREA2_MAX As Integer = 480
    Const SPECTRAL_AREA3_MIN As Integer = 480
    Const SPECTRAL_AREA3_MAX As Integer = 535
    Const SPECTRAL_AREA4_MIN As Integer = 535
    Const SPECTRAL_AREA4_MAX As Integer = 580
    Const SPECTRAL_AREA5_MIN As Integer = 580
    Const SPECTRAL_AREA5_MAX As Integer = 600
    Const SPECTRAL_AREA6_MIN As Integer = 600
    Const SPECTRAL_AREA6_MAX As Integer = 780

    ''' <summary>
    ''' These match AREA1_MIN and AREA6_MAX, so the overall span is 780 - 380 = 400.
    ''' </summary>
    Const SPECTRAL_MIN As Integer = 380
    Const SPECTRAL_MAX As Integer = 780

    ''' <summary>
    ''' Declared without a size, so it is Nothing until an array is assigned; indexing it before
    ''' then throws.
    ''' </summary>
    Dim SpectralGraphValue() As Series
    ''' <summary>
    ''' There are seven colours against six spectral areas, so code that maps an area index to a
    ''' colour must allow for the extra entry.
    ''' </summary>
    Dim Gradation() As System.Drawing.Color = {
                                Color.FromArgb(&H77, &H0, &HFF),
                                Color.FromArgb(&H0, &H0, &HFF),
                                Color.FromArgb(&H0, &H77, &H77),
                                Color.FromArgb(&H0, &HFF, &H0),
                                Color.FromArgb(&HFF, &HFF, &H0),
                                Color.FromArgb(&HE1, &H77, &H0),
                                Color.FromArgb(&HFF, &H0, &H0)}

    ''' <summary>
    ''' InitializeComponent creates and assigns the controls declared above; until it runs they are
    ''' Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block ensures the base form is disposed even if disposing the components
        ' throws.
        Try
            ' disposing is False on the finalizer path, where managed objects must not be touched.
            ' components stays Nothing when no container-owned components exist.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
