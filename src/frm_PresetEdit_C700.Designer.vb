<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_PresetEdit_C700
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_PresetEdit_C700))
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBox_Title = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.ComboBox_PresetActive = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Numeric_Tcp = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.Numeric_LBFilter = New System.Windows.Forms.NumericUpDown
        Me.Label5 = New System.Windows.Forms.Label
        Me.Numeric_CCFilter = New System.Windows.Forms.NumericUpDown
        Me.Button_Cancel = New System.Windows.Forms.Button
        Me.Button_OK = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label_PresetNumber = New System.Windows.Forms.Label
        Me.ComboBox_CC_Unit = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Timer_ValueCheck = New System.Windows.Forms.Timer(Me.components)
        CType(Me.Numeric_Tcp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Numeric_LBFilter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Numeric_CCFilter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'TextBox_Title
        '
        resources.ApplyResources(Me.TextBox_Title, "TextBox_Title")
        Me.TextBox_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextBox_Title.Name = "TextBox_Title"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'ComboBox_PresetActive
        '
        resources.ApplyResources(Me.ComboBox_PresetActive, "ComboBox_PresetActive")
        Me.ComboBox_PresetActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ComboBox_PresetActive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_PresetActive.FormattingEnabled = True
        Me.ComboBox_PresetActive.Items.AddRange(New Object() {resources.GetString("ComboBox_PresetActive.Items"), resources.GetString("ComboBox_PresetActive.Items1")})
        Me.ComboBox_PresetActive.Name = "ComboBox_PresetActive"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Numeric_Tcp
        '
        resources.ApplyResources(Me.Numeric_Tcp, "Numeric_Tcp")
        Me.Numeric_Tcp.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Numeric_Tcp.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.Numeric_Tcp.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.Numeric_Tcp.Minimum = New Decimal(New Integer() {2500, 0, 0, 0})
        Me.Numeric_Tcp.Name = "Numeric_Tcp"
        Me.Numeric_Tcp.Value = New Decimal(New Integer() {5000, 0, 0, 0})
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Numeric_LBFilter
        '
        resources.ApplyResources(Me.Numeric_LBFilter, "Numeric_LBFilter")
        Me.Numeric_LBFilter.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Numeric_LBFilter.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.Numeric_LBFilter.Name = "Numeric_LBFilter"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Numeric_CCFilter
        '
        resources.ApplyResources(Me.Numeric_CCFilter, "Numeric_CCFilter")
        Me.Numeric_CCFilter.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Numeric_CCFilter.DecimalPlaces = 1
        Me.Numeric_CCFilter.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.Numeric_CCFilter.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.Numeric_CCFilter.Name = "Numeric_CCFilter"
        '
        'Button_Cancel
        '
        resources.ApplyResources(Me.Button_Cancel, "Button_Cancel")
        Me.Button_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Cancel.Name = "Button_Cancel"
        Me.Button_Cancel.UseVisualStyleBackColor = True
        '
        'Button_OK
        '
        resources.ApplyResources(Me.Button_OK, "Button_OK")
        Me.Button_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label_PresetNumber
        '
        resources.ApplyResources(Me.Label_PresetNumber, "Label_PresetNumber")
        Me.Label_PresetNumber.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_PresetNumber.Name = "Label_PresetNumber"
        '
        'ComboBox_CC_Unit
        '
        resources.ApplyResources(Me.ComboBox_CC_Unit, "ComboBox_CC_Unit")
        Me.ComboBox_CC_Unit.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ComboBox_CC_Unit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_CC_Unit.FormattingEnabled = True
        Me.ComboBox_CC_Unit.Items.AddRange(New Object() {resources.GetString("ComboBox_CC_Unit.Items"), resources.GetString("ComboBox_CC_Unit.Items1")})
        Me.ComboBox_CC_Unit.Name = "ComboBox_CC_Unit"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Timer_ValueCheck
        '
        '
        'frm_PresetEdit_C700
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.Button_Cancel)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.Numeric_CCFilter)
        Me.Controls.Add(Me.Numeric_LBFilter)
        Me.Controls.Add(Me.Numeric_Tcp)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ComboBox_CC_Unit)
        Me.Controls.Add(Me.ComboBox_PresetActive)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextBox_Title)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label_PresetNumber)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frm_PresetEdit_C700"
        CType(Me.Numeric_Tcp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Numeric_LBFilter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Numeric_CCFilter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Title As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_PresetActive As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Numeric_Tcp As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Numeric_LBFilter As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Numeric_CCFilter As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button_Cancel As System.Windows.Forms.Button
    Friend WithEvents Button_OK As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label_PresetNumber As System.Windows.Forms.Label
    Friend WithEvents ComboBox_CC_Unit As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Timer_ValueCheck As System.Windows.Forms.Timer
End Class
