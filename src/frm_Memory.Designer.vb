<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Memory
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Memory))
        Me.Button_ValueDelete = New System.Windows.Forms.Button
        Me.Button_End = New System.Windows.Forms.Button
        Me.Button_Save = New System.Windows.Forms.Button
        Me.GroupBox_Title = New System.Windows.Forms.GroupBox
        Me.ListBox_Title = New System.Windows.Forms.ListBox
        Me.Button_TitleDelete = New System.Windows.Forms.Button
        Me.Button_Preview = New System.Windows.Forms.Button
        Me.GroupBox_Index = New System.Windows.Forms.GroupBox
        Me.ListBox_LinkValue = New System.Windows.Forms.ListBox
        Me.Button_ClearAll = New System.Windows.Forms.Button
        Me.Button_SelectAll = New System.Windows.Forms.Button
        Me.Save_Option = New System.Windows.Forms.GroupBox
        Me.Combo_SaveImageType = New System.Windows.Forms.ComboBox
        Me.Check_ColourRendering = New System.Windows.Forms.CheckBox
        Me.Check_WhiteBalance = New System.Windows.Forms.CheckBox
        Me.Check_udvdColorDiagram = New System.Windows.Forms.CheckBox
        Me.Check_xyColorDiagram = New System.Windows.Forms.CheckBox
        Me.Check_SpectralDistribution = New System.Windows.Forms.CheckBox
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.SaveProgressBar = New System.Windows.Forms.ToolStripProgressBar
        Me.Label_SaveCount = New System.Windows.Forms.ToolStripStatusLabel
        Me.GroupBox_Title.SuspendLayout()
        Me.GroupBox_Index.SuspendLayout()
        Me.Save_Option.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button_ValueDelete
        '
        resources.ApplyResources(Me.Button_ValueDelete, "Button_ValueDelete")
        Me.Button_ValueDelete.Name = "Button_ValueDelete"
        Me.Button_ValueDelete.UseVisualStyleBackColor = True
        '
        'Button_End
        '
        resources.ApplyResources(Me.Button_End, "Button_End")
        Me.Button_End.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button_End.Name = "Button_End"
        Me.Button_End.UseVisualStyleBackColor = True
        '
        'Button_Save
        '
        resources.ApplyResources(Me.Button_Save, "Button_Save")
        Me.Button_Save.Name = "Button_Save"
        Me.Button_Save.UseVisualStyleBackColor = True
        '
        'GroupBox_Title
        '
        resources.ApplyResources(Me.GroupBox_Title, "GroupBox_Title")
        Me.GroupBox_Title.Controls.Add(Me.ListBox_Title)
        Me.GroupBox_Title.Controls.Add(Me.Button_TitleDelete)
        Me.GroupBox_Title.Name = "GroupBox_Title"
        Me.GroupBox_Title.TabStop = False
        '
        'ListBox_Title
        '
        resources.ApplyResources(Me.ListBox_Title, "ListBox_Title")
        Me.ListBox_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ListBox_Title.FormattingEnabled = True
        Me.ListBox_Title.Name = "ListBox_Title"
        '
        'Button_TitleDelete
        '
        resources.ApplyResources(Me.Button_TitleDelete, "Button_TitleDelete")
        Me.Button_TitleDelete.Name = "Button_TitleDelete"
        Me.Button_TitleDelete.UseVisualStyleBackColor = True
        '
        'Button_Preview
        '
        resources.ApplyResources(Me.Button_Preview, "Button_Preview")
        Me.Button_Preview.Name = "Button_Preview"
        Me.Button_Preview.UseVisualStyleBackColor = True
        '
        'GroupBox_Index
        '
        resources.ApplyResources(Me.GroupBox_Index, "GroupBox_Index")
        Me.GroupBox_Index.Controls.Add(Me.ListBox_LinkValue)
        Me.GroupBox_Index.Controls.Add(Me.Button_ClearAll)
        Me.GroupBox_Index.Controls.Add(Me.Button_SelectAll)
        Me.GroupBox_Index.Controls.Add(Me.Button_ValueDelete)
        Me.GroupBox_Index.Controls.Add(Me.Button_Preview)
        Me.GroupBox_Index.Name = "GroupBox_Index"
        Me.GroupBox_Index.TabStop = False
        '
        'ListBox_LinkValue
        '
        resources.ApplyResources(Me.ListBox_LinkValue, "ListBox_LinkValue")
        Me.ListBox_LinkValue.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ListBox_LinkValue.FormattingEnabled = True
        Me.ListBox_LinkValue.Name = "ListBox_LinkValue"
        Me.ListBox_LinkValue.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        '
        'Button_ClearAll
        '
        resources.ApplyResources(Me.Button_ClearAll, "Button_ClearAll")
        Me.Button_ClearAll.Name = "Button_ClearAll"
        Me.Button_ClearAll.UseVisualStyleBackColor = True
        '
        'Button_SelectAll
        '
        resources.ApplyResources(Me.Button_SelectAll, "Button_SelectAll")
        Me.Button_SelectAll.Name = "Button_SelectAll"
        Me.Button_SelectAll.UseVisualStyleBackColor = True
        '
        'Save_Option
        '
        resources.ApplyResources(Me.Save_Option, "Save_Option")
        Me.Save_Option.Controls.Add(Me.Combo_SaveImageType)
        Me.Save_Option.Controls.Add(Me.Check_ColourRendering)
        Me.Save_Option.Controls.Add(Me.Check_WhiteBalance)
        Me.Save_Option.Controls.Add(Me.Check_udvdColorDiagram)
        Me.Save_Option.Controls.Add(Me.Check_xyColorDiagram)
        Me.Save_Option.Controls.Add(Me.Check_SpectralDistribution)
        Me.Save_Option.Name = "Save_Option"
        Me.Save_Option.TabStop = False
        '
        'Combo_SaveImageType
        '
        resources.ApplyResources(Me.Combo_SaveImageType, "Combo_SaveImageType")
        Me.Combo_SaveImageType.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Combo_SaveImageType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_SaveImageType.FormattingEnabled = True
        Me.Combo_SaveImageType.Items.AddRange(New Object() {resources.GetString("Combo_SaveImageType.Items"), resources.GetString("Combo_SaveImageType.Items1"), resources.GetString("Combo_SaveImageType.Items2")})
        Me.Combo_SaveImageType.Name = "Combo_SaveImageType"
        '
        'Check_ColourRendering
        '
        resources.ApplyResources(Me.Check_ColourRendering, "Check_ColourRendering")
        Me.Check_ColourRendering.Name = "Check_ColourRendering"
        Me.Check_ColourRendering.UseVisualStyleBackColor = True
        '
        'Check_WhiteBalance
        '
        resources.ApplyResources(Me.Check_WhiteBalance, "Check_WhiteBalance")
        Me.Check_WhiteBalance.Name = "Check_WhiteBalance"
        Me.Check_WhiteBalance.UseVisualStyleBackColor = True
        '
        'Check_udvdColorDiagram
        '
        resources.ApplyResources(Me.Check_udvdColorDiagram, "Check_udvdColorDiagram")
        Me.Check_udvdColorDiagram.Name = "Check_udvdColorDiagram"
        Me.Check_udvdColorDiagram.UseVisualStyleBackColor = True
        '
        'Check_xyColorDiagram
        '
        resources.ApplyResources(Me.Check_xyColorDiagram, "Check_xyColorDiagram")
        Me.Check_xyColorDiagram.Name = "Check_xyColorDiagram"
        Me.Check_xyColorDiagram.UseVisualStyleBackColor = True
        '
        'Check_SpectralDistribution
        '
        resources.ApplyResources(Me.Check_SpectralDistribution, "Check_SpectralDistribution")
        Me.Check_SpectralDistribution.Name = "Check_SpectralDistribution"
        Me.Check_SpectralDistribution.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveProgressBar, Me.Label_SaveCount})
        Me.StatusStrip1.Name = "StatusStrip1"
        '
        'SaveProgressBar
        '
        resources.ApplyResources(Me.SaveProgressBar, "SaveProgressBar")
        Me.SaveProgressBar.Name = "SaveProgressBar"
        Me.SaveProgressBar.Step = 1
        Me.SaveProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        '
        'Label_SaveCount
        '
        resources.ApplyResources(Me.Label_SaveCount, "Label_SaveCount")
        Me.Label_SaveCount.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.Label_SaveCount.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.Label_SaveCount.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Label_SaveCount.Name = "Label_SaveCount"
        Me.Label_SaveCount.Spring = True
        '
        'frm_Memory
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Save_Option)
        Me.Controls.Add(Me.GroupBox_Index)
        Me.Controls.Add(Me.GroupBox_Title)
        Me.Controls.Add(Me.Button_End)
        Me.Controls.Add(Me.Button_Save)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Memory"
        Me.ShowInTaskbar = False
        Me.GroupBox_Title.ResumeLayout(False)
        Me.GroupBox_Index.ResumeLayout(False)
        Me.Save_Option.ResumeLayout(False)
        Me.Save_Option.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button_ValueDelete As System.Windows.Forms.Button
    Friend WithEvents Button_End As System.Windows.Forms.Button
    Friend WithEvents Button_Save As System.Windows.Forms.Button
    Friend WithEvents GroupBox_Title As System.Windows.Forms.GroupBox
    Friend WithEvents Button_Preview As System.Windows.Forms.Button
    Friend WithEvents GroupBox_Index As System.Windows.Forms.GroupBox
    Friend WithEvents Save_Option As System.Windows.Forms.GroupBox
    Friend WithEvents Check_ColourRendering As System.Windows.Forms.CheckBox
    Friend WithEvents Check_xyColorDiagram As System.Windows.Forms.CheckBox
    Friend WithEvents Check_SpectralDistribution As System.Windows.Forms.CheckBox
    Friend WithEvents Check_WhiteBalance As System.Windows.Forms.CheckBox
    Friend WithEvents Check_udvdColorDiagram As System.Windows.Forms.CheckBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents Label_SaveCount As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Combo_SaveImageType As System.Windows.Forms.ComboBox
    Friend WithEvents ListBox_Title As System.Windows.Forms.ListBox
    Friend WithEvents Button_TitleDelete As System.Windows.Forms.Button
    Private WithEvents SaveProgressBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents Button_ClearAll As System.Windows.Forms.Button
    Friend WithEvents Button_SelectAll As System.Windows.Forms.Button
    Friend WithEvents ListBox_LinkValue As System.Windows.Forms.ListBox
End Class
