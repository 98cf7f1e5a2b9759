' Settings form that holds per-preset data and selections for two model families, C700 and C7000,
' each with its own preset structures, selection indices and arrays of the controls that show
' them.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_Setting
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block lets the base form release its resources even if disposing the
        ' component list throws.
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

    ''' <summary>
    ''' VB upper bounds are inclusive, so this is 2 rows by PRESET_COUNT_C700 columns; if
    ''' PRESET_COUNT_C700 is 8, the indices run (0..1, 0..7).
    ''' </summary>
    Private Preset_C700(1, PRESET_COUNT_C700 - 1) As StrucPreset_C700                          '설정창에서 프리셋에 대한 구조체 선언
    Private Preset_C7000(1, PRESET_COUNT_C7000 - 1) As StrucPreset_C7000
    ''' <summary>
    ''' An upper bound of 2 gives three elements, indices 0 to 2.
    ''' </summary>
    Private PresetSelected_C700(2) As Integer
    Private PresetSelected_C7000(2) As Integer

    ''' <summary>
    ''' These arrays are declared without a size and stay Nothing until assigned, so indexing them
    ''' earlier throws.
    ''' </summary>
    Private Combo_PresetSelect_C700() As ComboBox
    Private Combo_PresetEditSelect_C700() As ComboBox
    Private Label_PresetList_C700() As Label
    Private Label_PresetTcp_C700() As Label
    Private Label_Preset_LB() As Label
    Private Label_Preset_CC() As Label
    Private Label_CC_Unit() As Label
    Private Button_Edit_C700() As Button
    Private Group_PresetInforC700() As GroupBox

    Private Combo_PresetSelect_C7000() As ComboBox
    Private Combo_PresetEditSelect_C7000() As ComboBox
    Private Label_PresetInfor() As Label
    Private Button_Edit_C7000() As Button
    Private Group_PresetInforC7000() As GroupBox

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
