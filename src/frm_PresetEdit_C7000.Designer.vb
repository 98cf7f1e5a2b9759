<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_PresetEdit_C7000
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(frm_PresetEdit_C7000))
        Me.Button_Cancel = New System.Windows.Forms.Button
        Me.Button_OK = New System.Windows.Forms.Button
        Me.ComboBox_PresetActive = New System.Windows.Forms.ComboBox
        Me.TextBox_Title = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.TextBox_PPFD = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Combo_CRI = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.TextBox_Peak = New System.Windows.Forms.TextBox
        Me.TextBox_CRI = New System.Windows.Forms.TextBox
        Me.TextBox_Duv = New System.Windows.Forms.TextBox
        Me.TextBox_Y = New System.Windows.Forms.TextBox
        Me.TextBox_Tcp = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Item_Tcp = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Item_X = New System.Windows.Forms.Label
        Me.Button_Memory = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label_PresetNumber = New System.Windows.Forms.Label
        Me.Group_PresetInforC7000 = New System.Windows.Forms.GroupBox
        Me.Label_PresetInfor = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.Group_PresetInforC7000.SuspendLayout()
        Me.SuspendLayout()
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
        'ComboBox_PresetActive
        '
        resources.ApplyResources(Me.ComboBox_PresetActive, "ComboBox_PresetActive")
        Me.ComboBox_PresetActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ComboBox_PresetActive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_PresetActive.FormattingEnabled = True
        Me.ComboBox_PresetActive.Items.AddRange(New Object() {resources.GetString("ComboBox_PresetActive.Items"), resources.GetString("ComboBox_PresetActive.Items1")})
        Me.ComboBox_PresetActive.Name = "ComboBox_PresetActive"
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
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.TextBox_PPFD)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Combo_CRI)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.TextBox_Peak)
        Me.GroupBox1.Controls.Add(Me.TextBox_CRI)
        Me.GroupBox1.Controls.Add(Me.TextBox_Duv)
        Me.GroupBox1.Controls.Add(Me.TextBox_Y)
        Me.GroupBox1.Controls.Add(Me.TextBox_Tcp)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Item_Tcp)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Item_X)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'TextBox_PPFD
        '
        resources.ApplyResources(Me.TextBox_PPFD, "TextBox_PPFD")
        Me.TextBox_PPFD.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextBox_PPFD.Name = "TextBox_PPFD"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Combo_CRI
        '
        resources.ApplyResources(Me.Combo_CRI, "Combo_CRI")
        Me.Combo_CRI.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Combo_CRI.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_CRI.FormattingEnabled = True
        Me.Combo_CRI.Items.AddRange(New Object() {resources.GetString("Combo_CRI.Items"), resources.GetString("Combo_CRI.Items1"), resources.GetString("Combo_CRI.Items2"), resources.GetString("Combo_CRI.Items3"), resources.GetString("Combo_CRI.Items4"), resources.GetString("Combo_CRI.Items5"), resources.GetString("Combo_CRI.Items6"), resources.GetString("Combo_CRI.Items7"), resources.GetString("Combo_CRI.Items8"), resources.GetString("Combo_CRI.Items9"), resources.GetString("Combo_CRI.Items10"), resources.GetString("Combo_CRI.Items11"), resources.GetString("Combo_CRI.Items12"), resources.GetString("Combo_CRI.Items13"), resources.GetString("Combo_CRI.Items14"), resources.GetString("Combo_CRI.Items15")})
        Me.Combo_CRI.Name = "Combo_CRI"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'TextBox_Peak
        '
        resources.ApplyResources(Me.TextBox_Peak, "TextBox_Peak")
        Me.TextBox_Peak.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextBox_Peak.Name = "TextBox_Peak"
        '
        'TextBox_CRI
        '
        resources.ApplyResources(Me.TextBox_CRI, "TextBox_CRI")
        Me.TextBox_CRI.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextBox_CRI.Name = "TextBox_CRI"
        '
        'TextBox_Duv
        '
        resources.ApplyResources(Me.TextBox_Duv, "TextBox_Duv")
        Me.TextBox_Duv.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextBox_Duv.Name = "TextBox_Duv"
        '
        'TextBox_Y
        '
        resources.ApplyResources(Me.TextBox_Y, "TextBox_Y")
        Me.TextBox_Y.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextBox_Y.Name = "TextBox_Y"
        '
        'TextBox_Tcp
        '
        resources.ApplyResources(Me.TextBox_Tcp, "TextBox_Tcp")
        Me.TextBox_Tcp.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextBox_Tcp.Name = "TextBox_Tcp"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Item_Tcp
        '
        resources.ApplyResources(Me.Item_Tcp, "Item_Tcp")
        Me.Item_Tcp.Name = "Item_Tcp"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Item_X
        '
        resources.ApplyResources(Me.Item_X, "Item_X")
        Me.Item_X.Name = "Item_X"
        '
        'Button_Memory
        '
        resources.ApplyResources(Me.Button_Memory, "Button_Memory")
        Me.Button_Memory.Name = "Button_Memory"
        Me.Button_Memory.UseVisualStyleBackColor = True
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label_PresetNumber
        '
        resources.ApplyResources(Me.Label_PresetNumber, "Label_PresetNumber")
        Me.Label_PresetNumber.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_PresetNumber.Name = "Label_PresetNumber"
        '
        'Group_PresetInforC7000
        '
        resources.ApplyResources(Me.Group_PresetInforC7000, "Group_PresetInforC7000")
        Me.Group_PresetInforC7000.Controls.Add(Me.Label_PresetInfor)
        Me.Group_PresetInforC7000.Name = "Group_PresetInforC7000"
        Me.Group_PresetInforC7000.TabStop = False
        '
        'Label_PresetInfor
        '
        resources.ApplyResources(Me.Label_PresetInfor, "Label_PresetInfor")
        Me.Label_PresetInfor.Name = "Label_PresetInfor"
        '
        'frm_PresetEdit_C7000
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.Group_PresetInforC7000)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button_Cancel)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.ComboBox_PresetActive)
        Me.Controls.Add(Me.TextBox_Title)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label_PresetNumber)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button_Memory)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frm_PresetEdit_C7000"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Group_PresetInforC7000.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button_Cancel As System.Windows.Forms.Button
    Friend WithEvents Button_OK As System.Windows.Forms.Button
    Friend WithEvents ComboBox_PresetActive As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox_Title As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Item_X As System.Windows.Forms.Label
    Friend WithEvents Item_Tcp As System.Windows.Forms.Label
    Friend WithEvents Button_Memory As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label_PresetNumber As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Combo_CRI As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Group_PresetInforC7000 As System.Windows.Forms.GroupBox
    Friend WithEvents Label_PresetInfor As System.Windows.Forms.Label
    Friend WithEvents TextBox_Peak As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_CRI As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Duv As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Y As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Tcp As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextBox_PPFD As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
End Class
