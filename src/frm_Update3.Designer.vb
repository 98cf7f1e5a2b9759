<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Update3
    Inherits System.Windows.Forms.Form

    'Form は Dispose をオーバーライドしてコンポーネントの一覧をクリーンアップします。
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Update3))
        Me.Button_TurnBack = New System.Windows.Forms.Button()
        Me.Button_Next = New System.Windows.Forms.Button()
        Me.Label_Message = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Check_FW = New System.Windows.Forms.CheckBox()
        Me.Check_Manual = New System.Windows.Forms.CheckBox()
        Me.Check_Utility = New System.Windows.Forms.CheckBox()
        Me.Check_C7000Tool = New System.Windows.Forms.CheckBox()
        Me.Label_C7000ToolNowVer = New System.Windows.Forms.Label()
        Me.Label_UtilityNowVer = New System.Windows.Forms.Label()
        Me.Label_ManualNowVer = New System.Windows.Forms.Label()
        Me.Label_FWNowVer = New System.Windows.Forms.Label()
        Me.Label_NowVer = New System.Windows.Forms.Label()
        Me.Label_NeoVer = New System.Windows.Forms.Label()
        Me.Label_FWNeoVer = New System.Windows.Forms.Label()
        Me.Label_ManualNeoVer = New System.Windows.Forms.Label()
        Me.Label_UtilityNeoVer = New System.Windows.Forms.Label()
        Me.Label_C7000ToolNeoVer = New System.Windows.Forms.Label()
        Me.Label_Item = New System.Windows.Forms.Label()
        Me.Button_Cancel = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button_TurnBack
        '
        resources.ApplyResources(Me.Button_TurnBack, "Button_TurnBack")
        Me.Button_TurnBack.DialogResult = System.Windows.Forms.DialogResult.No
        Me.Button_TurnBack.Name = "Button_TurnBack"
        Me.Button_TurnBack.UseVisualStyleBackColor = True
        '
        'Button_Next
        '
        resources.ApplyResources(Me.Button_Next, "Button_Next")
        Me.Button_Next.DialogResult = System.Windows.Forms.DialogResult.Yes
        Me.Button_Next.Name = "Button_Next"
        Me.Button_Next.UseVisualStyleBackColor = True
        '
        'Label_Message
        '
        resources.ApplyResources(Me.Label_Message, "Label_Message")
        Me.Label_Message.Name = "Label_Message"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Check_FW, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Check_Manual, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Check_Utility, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Check_C7000Tool, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label_C7000ToolNowVer, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label_UtilityNowVer, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label_ManualNowVer, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label_FWNowVer, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label_NowVer, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label_NeoVer, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label_FWNeoVer, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label_ManualNeoVer, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label_UtilityNeoVer, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label_C7000ToolNeoVer, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label_Item, 0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Check_FW
        '
        resources.ApplyResources(Me.Check_FW, "Check_FW")
        Me.Check_FW.BackColor = System.Drawing.SystemColors.Control
        Me.Check_FW.Name = "Check_FW"
        Me.Check_FW.UseVisualStyleBackColor = False
        '
        'Check_Manual
        '
        resources.ApplyResources(Me.Check_Manual, "Check_Manual")
        Me.Check_Manual.Name = "Check_Manual"
        Me.Check_Manual.UseVisualStyleBackColor = True
        '
        'Check_Utility
        '
        resources.ApplyResources(Me.Check_Utility, "Check_Utility")
        Me.Check_Utility.Name = "Check_Utility"
        Me.Check_Utility.UseVisualStyleBackColor = True
        '
        'Check_C7000Tool
        '
        resources.ApplyResources(Me.Check_C7000Tool, "Check_C7000Tool")
        Me.Check_C7000Tool.Name = "Check_C7000Tool"
        Me.Check_C7000Tool.UseVisualStyleBackColor = True
        '
        'Label_C7000ToolNowVer
        '
        resources.ApplyResources(Me.Label_C7000ToolNowVer, "Label_C7000ToolNowVer")
        Me.Label_C7000ToolNowVer.Name = "Label_C7000ToolNowVer"
        '
        'Label_UtilityNowVer
        '
        resources.ApplyResources(Me.Label_UtilityNowVer, "Label_UtilityNowVer")
        Me.Label_UtilityNowVer.Name = "Label_UtilityNowVer"
        '
        'Label_ManualNowVer
        '
        resources.ApplyResources(Me.Label_ManualNowVer, "Label_ManualNowVer")
        Me.Label_ManualNowVer.Name = "Label_ManualNowVer"
        '
        'Label_FWNowVer
        '
        resources.ApplyResources(Me.Label_FWNowVer, "Label_FWNowVer")
        Me.Label_FWNowVer.BackColor = System.Drawing.SystemColors.Control
        Me.Label_FWNowVer.Name = "Label_FWNowVer"
        '
        'Label_NowVer
        '
        resources.ApplyResources(Me.Label_NowVer, "Label_NowVer")
        Me.Label_NowVer.Name = "Label_NowVer"
        '
        'Label_NeoVer
        '
        resources.ApplyResources(Me.Label_NeoVer, "Label_NeoVer")
        Me.Label_NeoVer.Name = "Label_NeoVer"
        '
        'Label_FWNeoVer
        '
        resources.ApplyResources(Me.Label_FWNeoVer, "Label_FWNeoVer")
        Me.Label_FWNeoVer.BackColor = System.Drawing.SystemColors.Control
        Me.Label_FWNeoVer.Name = "Label_FWNeoVer"
        '
        'Label_ManualNeoVer
        '
        resources.ApplyResources(Me.Label_ManualNeoVer, "Label_ManualNeoVer")
        Me.Label_ManualNeoVer.Name = "Label_ManualNeoVer"
        '
        'Label_UtilityNeoVer
        '
        resources.ApplyResources(Me.Label_UtilityNeoVer, "Label_UtilityNeoVer")
        Me.Label_UtilityNeoVer.Name = "Label_UtilityNeoVer"
        '
        'Label_C7000ToolNeoVer
        '
        resources.ApplyResources(Me.Label_C7000ToolNeoVer, "Label_C7000ToolNeoVer")
        Me.Label_C7000ToolNeoVer.Name = "Label_C7000ToolNeoVer"
        '
        'Label_Item
        '
        resources.ApplyResources(Me.Label_Item, "Label_Item")
        Me.Label_Item.Name = "Label_Item"
        '
        'Button_Cancel
        '
        resources.ApplyResources(Me.Button_Cancel, "Button_Cancel")
        Me.Button_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Cancel.Name = "Button_Cancel"
        Me.Button_Cancel.UseVisualStyleBackColor = True
        '
        'frm_Update3
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.Button_Cancel)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.Label_Message)
        Me.Controls.Add(Me.Button_TurnBack)
        Me.Controls.Add(Me.Button_Next)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Update3"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button_TurnBack As System.Windows.Forms.Button
    Friend WithEvents Button_Next As System.Windows.Forms.Button
    Friend WithEvents Label_Message As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Check_FW As System.Windows.Forms.CheckBox
    Friend WithEvents Check_Manual As System.Windows.Forms.CheckBox
    Friend WithEvents Check_Utility As System.Windows.Forms.CheckBox
    Friend WithEvents Check_C7000Tool As System.Windows.Forms.CheckBox
    Friend WithEvents Label_C7000ToolNowVer As System.Windows.Forms.Label
    Friend WithEvents Label_UtilityNowVer As System.Windows.Forms.Label
    Friend WithEvents Label_ManualNowVer As System.Windows.Forms.Label
    Friend WithEvents Label_FWNowVer As System.Windows.Forms.Label
    Friend WithEvents Label_NowVer As System.Windows.Forms.Label
    Friend WithEvents Label_NeoVer As System.Windows.Forms.Label
    Friend WithEvents Label_FWNeoVer As System.Windows.Forms.Label
    Friend WithEvents Label_ManualNeoVer As System.Windows.Forms.Label
    Friend WithEvents Label_UtilityNeoVer As System.Windows.Forms.Label
    Friend WithEvents Label_C7000ToolNeoVer As System.Windows.Forms.Label
    Friend WithEvents Label_Item As System.Windows.Forms.Label
    Friend WithEvents Button_Cancel As System.Windows.Forms.Button
End Class
