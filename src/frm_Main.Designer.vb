<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Main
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Main))
        Me.IntervalTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Button_Setting = New System.Windows.Forms.Button()
        Me.Button_Memory = New System.Windows.Forms.Button()
        Me.Button_Update = New System.Windows.Forms.Button()
        Me.Button_End = New System.Windows.Forms.Button()
        Me.PictureImage = New System.Windows.Forms.PictureBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.Status_USB = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Status_Date = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Status_Time = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Button_Infor = New System.Windows.Forms.Button()
        Me.ModelList = New System.Windows.Forms.ComboBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.Menu_Help = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Manual = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_VerInfor = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.PictureImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout
        '
        'IntervalTimer
        '
        Me.IntervalTimer.Interval = 200
        '
        'Button_Setting
        '
        resources.ApplyResources(Me.Button_Setting, "Button_Setting")
        Me.Button_Setting.Name = "Button_Setting"
        Me.Button_Setting.UseVisualStyleBackColor = true
        '
        'Button_Memory
        '
        resources.ApplyResources(Me.Button_Memory, "Button_Memory")
        Me.Button_Memory.Name = "Button_Memory"
        Me.Button_Memory.UseVisualStyleBackColor = true
        '
        'Button_Update
        '
        resources.ApplyResources(Me.Button_Update, "Button_Update")
        Me.Button_Update.Name = "Button_Update"
        Me.Button_Update.UseVisualStyleBackColor = true
        '
        'Button_End
        '
        resources.ApplyResources(Me.Button_End, "Button_End")
        Me.Button_End.Name = "Button_End"
        Me.Button_End.UseVisualStyleBackColor = true
        '
        'PictureImage
        '
        resources.ApplyResources(Me.PictureImage, "PictureImage")
        Me.PictureImage.Name = "PictureImage"
        Me.PictureImage.TabStop = false
        '
        'StatusStrip1
        '
        resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Status_USB, Me.Status_Date, Me.Status_Time})
        Me.StatusStrip1.Name = "StatusStrip1"
        '
        'Status_USB
        '
        resources.ApplyResources(Me.Status_USB, "Status_USB")
        Me.Status_USB.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom),System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.Status_USB.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.Status_USB.Name = "Status_USB"
        Me.Status_USB.Spring = true
        '
        'Status_Date
        '
        resources.ApplyResources(Me.Status_Date, "Status_Date")
        Me.Status_Date.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom),System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.Status_Date.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.Status_Date.Name = "Status_Date"
        '
        'Status_Time
        '
        resources.ApplyResources(Me.Status_Time, "Status_Time")
        Me.Status_Time.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom),System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.Status_Time.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.Status_Time.Name = "Status_Time"
        '
        'Button_Infor
        '
        resources.ApplyResources(Me.Button_Infor, "Button_Infor")
        Me.Button_Infor.Name = "Button_Infor"
        Me.Button_Infor.UseVisualStyleBackColor = true
        '
        'ModelList
        '
        resources.ApplyResources(Me.ModelList, "ModelList")
        Me.ModelList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ModelList.FormattingEnabled = true
        Me.ModelList.Items.AddRange(New Object() {resources.GetString("ModelList.Items"), resources.GetString("ModelList.Items1"), resources.GetString("ModelList.Items2")})
        Me.ModelList.Name = "ModelList"
        '
        'MenuStrip1
        '
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_Help})
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'Menu_Help
        '
        resources.ApplyResources(Me.Menu_Help, "Menu_Help")
        Me.Menu_Help.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_Manual, Me.Menu_Sep1, Me.Menu_VerInfor})
        Me.Menu_Help.Name = "Menu_Help"
        '
        'Menu_Manual
        '
        resources.ApplyResources(Me.Menu_Manual, "Menu_Manual")
        Me.Menu_Manual.Name = "Menu_Manual"
        '
        'Menu_Sep1
        '
        resources.ApplyResources(Me.Menu_Sep1, "Menu_Sep1")
        Me.Menu_Sep1.Name = "Menu_Sep1"
        '
        'Menu_VerInfor
        '
        resources.ApplyResources(Me.Menu_VerInfor, "Menu_VerInfor")
        Me.Menu_VerInfor.Name = "Menu_VerInfor"
        '
        'frm_Main
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ModelList)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.PictureImage)
        Me.Controls.Add(Me.Button_Infor)
        Me.Controls.Add(Me.Button_End)
        Me.Controls.Add(Me.Button_Update)
        Me.Controls.Add(Me.Button_Memory)
        Me.Controls.Add(Me.Button_Setting)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "frm_Main"
        CType(Me.PictureImage, System.ComponentModel.ISupportInitialize).EndInit
        Me.StatusStrip1.ResumeLayout(false)
        Me.StatusStrip1.PerformLayout
        Me.MenuStrip1.ResumeLayout(false)
        Me.MenuStrip1.PerformLayout
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents IntervalTimer As System.Windows.Forms.Timer
    Friend WithEvents Button_Setting As System.Windows.Forms.Button
    Friend WithEvents Button_Memory As System.Windows.Forms.Button
    Friend WithEvents Button_Update As System.Windows.Forms.Button
    Friend WithEvents Button_End As System.Windows.Forms.Button
    Friend WithEvents PictureImage As System.Windows.Forms.PictureBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents Status_USB As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Status_Date As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Status_Time As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Button_Infor As System.Windows.Forms.Button
    Friend WithEvents ModelList As System.Windows.Forms.ComboBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents Menu_Help As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Manual As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Menu_VerInfor As System.Windows.Forms.ToolStripMenuItem

End Class
