<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_ModelInformation
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_ModelInformation))
        Me.Label_SerialNumber = New System.Windows.Forms.Label()
        Me.Label_FWVersion = New System.Windows.Forms.Label()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.Label_ModelName = New System.Windows.Forms.Label()
        Me.Label_UserInfor = New System.Windows.Forms.Label()
        Me.Label_UsedMemory = New System.Windows.Forms.Label()
        Me.Infor_UsedMemory = New System.Windows.Forms.Label()
        Me.Infor_UserInfor = New System.Windows.Forms.Label()
        Me.Infor_FWVersion = New System.Windows.Forms.Label()
        Me.Infor_SerialNumber = New System.Windows.Forms.Label()
        Me.Infor_ModelName = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label_SerialNumber
        '
        resources.ApplyResources(Me.Label_SerialNumber, "Label_SerialNumber")
        Me.Label_SerialNumber.Name = "Label_SerialNumber"
        '
        'Label_FWVersion
        '
        resources.ApplyResources(Me.Label_FWVersion, "Label_FWVersion")
        Me.Label_FWVersion.Name = "Label_FWVersion"
        '
        'Button_OK
        '
        resources.ApplyResources(Me.Button_OK, "Button_OK")
        Me.Button_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'Label_ModelName
        '
        resources.ApplyResources(Me.Label_ModelName, "Label_ModelName")
        Me.Label_ModelName.Name = "Label_ModelName"
        '
        'Label_UserInfor
        '
        resources.ApplyResources(Me.Label_UserInfor, "Label_UserInfor")
        Me.Label_UserInfor.Name = "Label_UserInfor"
        '
        'Label_UsedMemory
        '
        resources.ApplyResources(Me.Label_UsedMemory, "Label_UsedMemory")
        Me.Label_UsedMemory.Name = "Label_UsedMemory"
        '
        'Infor_UsedMemory
        '
        resources.ApplyResources(Me.Infor_UsedMemory, "Infor_UsedMemory")
        Me.Infor_UsedMemory.Name = "Infor_UsedMemory"
        '
        'Infor_UserInfor
        '
        resources.ApplyResources(Me.Infor_UserInfor, "Infor_UserInfor")
        Me.Infor_UserInfor.Name = "Infor_UserInfor"
        '
        'Infor_FWVersion
        '
        resources.ApplyResources(Me.Infor_FWVersion, "Infor_FWVersion")
        Me.Infor_FWVersion.Name = "Infor_FWVersion"
        '
        'Infor_SerialNumber
        '
        resources.ApplyResources(Me.Infor_SerialNumber, "Infor_SerialNumber")
        Me.Infor_SerialNumber.Name = "Infor_SerialNumber"
        '
        'Infor_ModelName
        '
        resources.ApplyResources(Me.Infor_ModelName, "Infor_ModelName")
        Me.Infor_ModelName.Name = "Infor_ModelName"
        '
        'frm_ModelInformation
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.Infor_UsedMemory)
        Me.Controls.Add(Me.Infor_UserInfor)
        Me.Controls.Add(Me.Infor_FWVersion)
        Me.Controls.Add(Me.Infor_SerialNumber)
        Me.Controls.Add(Me.Infor_ModelName)
        Me.Controls.Add(Me.Label_UsedMemory)
        Me.Controls.Add(Me.Label_UserInfor)
        Me.Controls.Add(Me.Label_SerialNumber)
        Me.Controls.Add(Me.Label_FWVersion)
        Me.Controls.Add(Me.Label_ModelName)
        Me.Controls.Add(Me.Button_OK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_ModelInformation"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label_SerialNumber As System.Windows.Forms.Label
    Friend WithEvents Label_FWVersion As System.Windows.Forms.Label
    Friend WithEvents Button_OK As System.Windows.Forms.Button
    Friend WithEvents Label_ModelName As System.Windows.Forms.Label
    Friend WithEvents Label_UserInfor As System.Windows.Forms.Label
    Friend WithEvents Label_UsedMemory As System.Windows.Forms.Label
    Friend WithEvents Infor_UsedMemory As System.Windows.Forms.Label
    Friend WithEvents Infor_UserInfor As System.Windows.Forms.Label
    Friend WithEvents Infor_FWVersion As System.Windows.Forms.Label
    Friend WithEvents Infor_SerialNumber As System.Windows.Forms.Label
    Friend WithEvents Infor_ModelName As System.Windows.Forms.Label
End Class
