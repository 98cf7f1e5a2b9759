Partial Class frm_Monitor
    Inherits System.Windows.Forms.Form

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents Tab_SpectralDistribution As System.Windows.Forms.TabPage
    Friend WithEvents Tab_xyColorDiagram As System.Windows.Forms.TabPage
    Friend WithEvents Tab_ColourRendering As System.Windows.Forms.TabPage
    Friend WithEvents Tab_Text_C700 As System.Windows.Forms.TabPage
    Friend WithEvents Tab_WhiteBalance As System.Windows.Forms.TabPage
    Friend WithEvents Tab_uvdColorDiagram As System.Windows.Forms.TabPage
    Friend WithEvents Tab_Text_C7000 As System.Windows.Forms.TabPage
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip


    Friend WithEvents Menu_File As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_SaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Separator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Menu_ClipboardCopy As System.Windows.Forms.ToolStripMenuItem

    '------------------------------------------------------------
#Region " White Balance Panel "
    '------------------------------------------------------------
    Friend WithEvents Status_WB1 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusLabel_WB_Tcp As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusLabel_WB_TergetTcp As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusLabel_WB_LB As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusLabel_WB_CC As System.Windows.Forms.ToolStripStatusLabel
#End Region
    '------------------------------------------------------------


    '------------------------------------------------------------
#Region " Spectral Distribution Panel "
    '------------------------------------------------------------
    Friend WithEvents Chart_SpectralDistribution As System.Windows.Forms.DataVisualization.Charting.Chart

    Friend WithEvents Status_SD As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusLabel_SD_TCP As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusLabel_SD_PeakWL As System.Windows.Forms.ToolStripStatusLabel
#End Region
    '------------------------------------------------------------

    '------------------------------------------------------------
#Region "CIE1931 - uv diagram Panel"
    '------------------------------------------------------------

    Friend WithEvents Status_1931 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusLabel_1931_x As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusLabel_1931_y As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Status_1976 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusLabel_1976_u As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusLabel_1976_v As System.Windows.Forms.ToolStripStatusLabel
#End Region
    '------------------------------------------------------------

    '------------------------------------------------------------
#Region "Text_Values of C700 Panel"
    '------------------------------------------------------------
    Friend WithEvents TableLayoutPanel_C700 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label_LIGHTLBFilter As System.Windows.Forms.Label
    Friend WithEvents Label_LIGHTCCFilter As System.Windows.Forms.Label
    Friend WithEvents Label_TargetTcp As System.Windows.Forms.Label

    Friend WithEvents Label_C700Title As System.Windows.Forms.Label
    Friend WithEvents Label_C700R12 As System.Windows.Forms.Label
    Friend WithEvents Label_C700R11 As System.Windows.Forms.Label
    Friend WithEvents Label_C700R14 As System.Windows.Forms.Label
    Friend WithEvents Label_C700R13 As System.Windows.Forms.Label
    Friend WithEvents Label_C700R15 As System.Windows.Forms.Label
    Friend WithEvents Label_C700R7 As System.Windows.Forms.Label
    Friend WithEvents Label_C700R6 As System.Windows.Forms.Label
    Friend WithEvents Label_C700R9 As System.Windows.Forms.Label
    Friend WithEvents Label_C700R8 As System.Windows.Forms.Label
    Friend WithEvents Label_C700R10 As System.Windows.Forms.Label
    Friend WithEvents Label_C700R2 As System.Windows.Forms.Label
    Friend WithEvents Label_C700R1 As System.Windows.Forms.Label
    Friend WithEvents Label_C700R3 As System.Windows.Forms.Label
    Friend WithEvents Label_C700R4 As System.Windows.Forms.Label
    Friend WithEvents Label_C700R5 As System.Windows.Forms.Label
    Friend WithEvents Label_C700Tcp As System.Windows.Forms.Label
    Friend WithEvents Label_C700Fc As System.Windows.Forms.Label
    Friend WithEvents Label_C700Ra As System.Windows.Forms.Label
    Friend WithEvents Label_CAMETALBFilter As System.Windows.Forms.Label
    Friend WithEvents Label_C700LB As System.Windows.Forms.Label
    Friend WithEvents Label_CAMERACCFilter As System.Windows.Forms.Label
    Friend WithEvents Label_C700CC As System.Windows.Forms.Label
    Friend WithEvents Label_C700Lx As System.Windows.Forms.Label
    Friend WithEvents Label_C700Duv As System.Windows.Forms.Label
    Friend WithEvents Status_C700Text As System.Windows.Forms.StatusStrip
#End Region
    '------------------------------------------------------------

    '------------------------------------------------------------
#Region "Text_Values of C7000 Panel"
    '------------------------------------------------------------
    Friend WithEvents TableLayoutPanel_C7000 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label_C7000Title As System.Windows.Forms.Label
    Friend WithEvents Label_C7000Angle As System.Windows.Forms.Label
    Friend WithEvents Label_C7000R13 As System.Windows.Forms.Label
    Friend WithEvents Label_C7000R12 As System.Windows.Forms.Label
    Friend WithEvents Label_C7000R14 As System.Windows.Forms.Label
    Friend WithEvents Label_C7000R15 As System.Windows.Forms.Label
    Friend WithEvents Label_C7000R8 As System.Windows.Forms.Label
    Friend WithEvents Label_C7000R7 As System.Windows.Forms.Label
    Friend WithEvents Label_C7000R9 As System.Windows.Forms.Label
    Friend WithEvents Label_C7000R11 As System.Windows.Forms.Label
    Friend WithEvents Label_C7000R10 As System.Windows.Forms.Label
    Friend WithEvents Label_C7000R5 As System.Windows.Forms.Label
    Friend WithEvents Label_C7000R6 As System.Windows.Forms.Label
    Friend WithEvents Label_C7000R4 As System.Windows.Forms.Label
    Friend WithEvents Label_C7000R1 As System.Windows.Forms.Label
    Friend WithEvents Label_C7000R3 As System.Windows.Forms.Label
    Friend WithEvents Label_C7000R2 As System.Windows.Forms.Label
    Friend WithEvents Label_C7000pe As System.Windows.Forms.Label
    Friend WithEvents Label_C7000rd As System.Windows.Forms.Label
    Friend WithEvents Label_C7000vd As System.Windows.Forms.Label
    Friend WithEvents Label_C7000ud As System.Windows.Forms.Label
    Friend WithEvents Label_C7000sy As System.Windows.Forms.Label
    Friend WithEvents Label_C7000sx As System.Windows.Forms.Label
    Friend WithEvents Label_C7000Z As System.Windows.Forms.Label
    Friend WithEvents Label_C7000Y As System.Windows.Forms.Label
    Friend WithEvents Label_C7000X As System.Windows.Forms.Label
    Friend WithEvents Label_C7000Ra As System.Windows.Forms.Label
    Friend WithEvents Label_C7000Duv As System.Windows.Forms.Label
    Friend WithEvents Label_C7000Tcp As System.Windows.Forms.Label
    Friend WithEvents Status_C7000Text As System.Windows.Forms.StatusStrip
#End Region
    '------------------------------------------------------------

    '------------------------------------------------------------
#Region "Colour Rendering Diagram Panel"
    '------------------------------------------------------------
    Friend WithEvents Chart_ColourRendering As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Status_CR As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusLabel_CR_Tcp As System.Windows.Forms.ToolStripStatusLabel
#End Region
    '------------------------------------------------------------
#Region "MeasMode and film select panel"
    '------------------------------------------------------------
    Friend WithEvents StatusLabel_C7000Text_MeasMode As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusLabel_SD_MeasMode As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusLabel_SD_DegialFile As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusLabel_CR_MeasMode As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusLabel_CR_DegitalFilm As System.Windows.Forms.ToolStripStatusLabel

#End Region
    '------------------------------------------------------------
End Class
