<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Update4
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Update4))
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.Label_UpdateMsg = New System.Windows.Forms.Label()
        Me.Label_Title1 = New System.Windows.Forms.Label()
        Me.Progress_FileGet = New System.Windows.Forms.ProgressBar()
        Me.Label_Title2 = New System.Windows.Forms.Label()
        Me.Progress_Update = New System.Windows.Forms.ProgressBar()
        Me.Label_GetCount = New System.Windows.Forms.Label()
        Me.Label_SetCount = New System.Windows.Forms.Label()
        Me.Button_Cancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Button_OK
        '
        resources.ApplyResources(Me.Button_OK, "Button_OK")
        Me.Button_OK.DialogResult = System.Windows.Forms.DialogResult.Yes
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'Label_UpdateMsg
        '
        resources.ApplyResources(Me.Label_UpdateMsg, "Label_UpdateMsg")
        Me.Label_UpdateMsg.Name = "Label_UpdateMsg"
        '
        'Label_Title1
        '
        resources.ApplyResources(Me.Label_Title1, "Label_Title1")
        Me.Label_Title1.Name = "Label_Title1"
        '
        'Progress_FileGet
        '
        resources.ApplyResources(Me.Progress_FileGet, "Progress_FileGet")
        Me.Progress_FileGet.BackColor = System.Drawing.SystemColors.Control
        Me.Progress_FileGet.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(74, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.Progress_FileGet.MarqueeAnimationSpeed = 20
        Me.Progress_FileGet.Name = "Progress_FileGet"
        Me.Progress_FileGet.Step = 1
        '
        'Label_Title2
        '
        resources.ApplyResources(Me.Label_Title2, "Label_Title2")
        Me.Label_Title2.Name = "Label_Title2"
        '
        'Progress_Update
        '
        resources.ApplyResources(Me.Progress_Update, "Progress_Update")
        Me.Progress_Update.BackColor = System.Drawing.SystemColors.Control
        Me.Progress_Update.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(74, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.Progress_Update.MarqueeAnimationSpeed = 20
        Me.Progress_Update.Name = "Progress_Update"
        Me.Progress_Update.Step = 30
        '
        'Label_GetCount
        '
        resources.ApplyResources(Me.Label_GetCount, "Label_GetCount")
        Me.Label_GetCount.Name = "Label_GetCount"
        '
        'Label_SetCount
        '
        resources.ApplyResources(Me.Label_SetCount, "Label_SetCount")
        Me.Label_SetCount.Name = "Label_SetCount"
        '
        'Button_Cancel
        '
        resources.ApplyResources(Me.Button_Cancel, "Button_Cancel")
        Me.Button_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Cancel.Name = "Button_Cancel"
        Me.Button_Cancel.UseVisualStyleBackColor = True
        '
        'frm_Update4
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.Button_Cancel)
        Me.Controls.Add(Me.Label_SetCount)
        Me.Controls.Add(Me.Label_GetCount)
        Me.Controls.Add(Me.Progress_Update)
        Me.Controls.Add(Me.Label_Title2)
        Me.Controls.Add(Me.Progress_FileGet)
        Me.Controls.Add(Me.Label_Title1)
        Me.Controls.Add(Me.Label_UpdateMsg)
        Me.Controls.Add(Me.Button_OK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frm_Update4"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button_OK As System.Windows.Forms.Button
    Friend WithEvents Label_UpdateMsg As System.Windows.Forms.Label
    Friend WithEvents Label_Title1 As System.Windows.Forms.Label
    Friend WithEvents Progress_FileGet As System.Windows.Forms.ProgressBar
    Friend WithEvents Label_Title2 As System.Windows.Forms.Label
    Friend WithEvents Progress_Update As System.Windows.Forms.ProgressBar
    Friend WithEvents Label_GetCount As System.Windows.Forms.Label
    Friend WithEvents Label_SetCount As System.Windows.Forms.Label
    Friend WithEvents Button_Cancel As System.Windows.Forms.Button
End Class
