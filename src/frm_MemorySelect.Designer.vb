<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_MemorySelect
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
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

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意:  以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_MemorySelect))
        Me.Group_MemoryData = New System.Windows.Forms.GroupBox()
        Me.ListBox_LinkValue = New System.Windows.Forms.ListBox()
        Me.Group_MemoryTitle = New System.Windows.Forms.GroupBox()
        Me.ListBox_Title = New System.Windows.Forms.ListBox()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.Button_Cancel = New System.Windows.Forms.Button()
        Me.ProgressBar = New System.Windows.Forms.ProgressBar()
        Me.Group_MemoryData.SuspendLayout()
        Me.Group_MemoryTitle.SuspendLayout()
        Me.SuspendLayout()
        '
        'Group_MemoryData
        '
        Me.Group_MemoryData.Controls.Add(Me.ListBox_LinkValue)
        resources.ApplyResources(Me.Group_MemoryData, "Group_MemoryData")
        Me.Group_MemoryData.Name = "Group_MemoryData"
        Me.Group_MemoryData.TabStop = False
        '
        'ListBox_LinkValue
        '
        Me.ListBox_LinkValue.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ListBox_LinkValue.FormattingEnabled = True
        resources.ApplyResources(Me.ListBox_LinkValue, "ListBox_LinkValue")
        Me.ListBox_LinkValue.Name = "ListBox_LinkValue"
        '
        'Group_MemoryTitle
        '
        Me.Group_MemoryTitle.Controls.Add(Me.ListBox_Title)
        resources.ApplyResources(Me.Group_MemoryTitle, "Group_MemoryTitle")
        Me.Group_MemoryTitle.Name = "Group_MemoryTitle"
        Me.Group_MemoryTitle.TabStop = False
        '
        'ListBox_Title
        '
        Me.ListBox_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ListBox_Title.FormattingEnabled = True
        resources.ApplyResources(Me.ListBox_Title, "ListBox_Title")
        Me.ListBox_Title.Name = "ListBox_Title"
        '
        'Button_OK
        '
        Me.Button_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        resources.ApplyResources(Me.Button_OK, "Button_OK")
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'Button_Cancel
        '
        Me.Button_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.Button_Cancel, "Button_Cancel")
        Me.Button_Cancel.Name = "Button_Cancel"
        Me.Button_Cancel.UseVisualStyleBackColor = True
        '
        'ProgressBar
        '
        resources.ApplyResources(Me.ProgressBar, "ProgressBar")
        Me.ProgressBar.Name = "ProgressBar"
        '
        'frm_MemorySelect
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.ProgressBar)
        Me.Controls.Add(Me.Group_MemoryData)
        Me.Controls.Add(Me.Group_MemoryTitle)
        Me.Controls.Add(Me.Button_Cancel)
        Me.Controls.Add(Me.Button_OK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frm_MemorySelect"
        Me.Group_MemoryData.ResumeLayout(False)
        Me.Group_MemoryTitle.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Group_MemoryData As System.Windows.Forms.GroupBox
    Friend WithEvents Group_MemoryTitle As System.Windows.Forms.GroupBox
    Friend WithEvents Button_OK As System.Windows.Forms.Button
    Friend WithEvents Button_Cancel As System.Windows.Forms.Button
    Friend WithEvents ListBox_LinkValue As System.Windows.Forms.ListBox
    Friend WithEvents ListBox_Title As System.Windows.Forms.ListBox
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
End Class
