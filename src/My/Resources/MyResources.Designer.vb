Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Class MyResources

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(MyResources.resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("C700_Utility.MyResources", GetType(MyResources).Assembly)
                    MyResources.resourceMan = temp
                End If
                Return MyResources.resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return MyResources.resourceCulture
            End Get
            Set
                MyResources.resourceCulture = value
            End Set
        End Property

        Public Shared ReadOnly Property ReString_AbsolutelyIntensity() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_AbsolutelyIntensity", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_AbsolutelyIntensity_m() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_AbsolutelyIntensity_m", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_AbsolutelyIntensity_u() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_AbsolutelyIntensity_u", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_C7000Manual() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_C7000Manual", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_C700Manual() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_C700Manual", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_C700Title() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_C700Title", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_CameraFilter() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_CameraFilter", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_CCIndex() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_CCIndex", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_CCT() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_CCT", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_Channel() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_Channel", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_CIE1931() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_CIE1931", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_CIE1931x() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_CIE1931x", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_CIE1931xx() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_CIE1931xx", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_CIE1931y() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_CIE1931y", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_CIE1931yy() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_CIE1931yy", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_CIE1931z() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_CIE1931z", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_CIE1931zz() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_CIE1931zz", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_CIE1964x10deg() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_CIE1964x10deg", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_CIE1964xx10deg() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_CIE1964xx10deg", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_CIE1964y10deg() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_CIE1964y10deg", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_CIE1964yy10deg() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_CIE1964yy10deg", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_CIE1964z10deg() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_CIE1964z10deg", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_CIE1964zz10deg() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_CIE1964zz10deg", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_CIE1976() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_CIE1976", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_CIE1976u() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_CIE1976u", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_CIE1976u10deg() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_CIE1976u10deg", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_CIE1976uu() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_CIE1976uu", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_CIE1976uu10deg() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_CIE1976uu10deg", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_CIE1976v() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_CIE1976v", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_CIE1976v10deg() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_CIE1976v10deg", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_CIE1976vv() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_CIE1976vv", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_CIE1976vv10deg() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_CIE1976vv10deg", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_CL70FManual() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_CL70FManual", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_CL70FTitle() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_CL70FTitle", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_Comm_ACKNAK() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_Comm_ACKNAK", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_Comm_CreateEvent() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_Comm_CreateEvent", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_Comm_Else() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_Comm_Else", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_Comm_Execute() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_Comm_Execute", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_Comm_Handle() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_Comm_Handle", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_Comm_MemAlloc() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_Comm_MemAlloc", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_Comm_NoneDevice() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_Comm_NoneDevice", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_Comm_Paramr() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_Comm_Paramr", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_Comm_Timeout() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_Comm_Timeout", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_Comm_Title() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_Comm_Title", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_ConnectBusy() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_ConnectBusy", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_ConnectError() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_ConnectError", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_ConnectIdle() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_ConnectIdle", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_ConnectWarning() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_ConnectWarning", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_CRI() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_CRI", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_CustomDefault_Msg1() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_CustomDefault_Msg1", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_CustomDefault_Title1() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_CustomDefault_Title1", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_Date() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_Date", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_Degital() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_Degital", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_DegitalFilm() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_DegitalFilm", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_Deltauv() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_Deltauv", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_Disable() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_Disable", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_DWL() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_DWL", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Restring_DWL10deg() As String
            Get
                Return MyResources.ResourceManager.GetString("Restring_DWL10deg", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Restring_DWL2deg() As String
            Get
                Return MyResources.ResourceManager.GetString("Restring_DWL2deg", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_Enable() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_Enable", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_Exposure() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_Exposure", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_ExposureTime() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_ExposureTime", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_FactorySetting_Msg1() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_FactorySetting_Msg1", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_FactorySetting_Msg2() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_FactorySetting_Msg2", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_FactorySetting_Title1() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_FactorySetting_Title1", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_FactorySetting_Title2() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_FactorySetting_Title2", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_Film() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_Film", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_FolderSelect() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_FolderSelect", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_G() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_G", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_GraphCIE1931() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_GraphCIE1931", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_GraphCIE1964() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_GraphCIE1964", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_GraphCIE1976() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_GraphCIE1976", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_Illuminance() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_Illuminance", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_LBIndex() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_LBIndex", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_LightFilter() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_LightFilter", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_M() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_M", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_MeasMode() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_MeasMode", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_MeasMode_Ambient() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_MeasMode_Ambient", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_MeasMode_Cord() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_MeasMode_Cord", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_MeasMode_Cordless() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_MeasMode_Cordless", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_MeasMode_Radio() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_MeasMode_Radio", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_MeasurementMsg1() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_MeasurementMsg1", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_MeasurementMsg2() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_MeasurementMsg2", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_MemManag() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_MemManag", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_MemoryData() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_MemoryData", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_MemoryDelete_1() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_MemoryDelete_1", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_MemoryDelete_2() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_MemoryDelete_2", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_MemoryNumber() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_MemoryNumber", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_MemoryTitle() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_MemoryTitle", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_MemoryTitleName() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_MemoryTitleName", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_nm() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_nm", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_NoneConnect() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_NoneConnect", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_OKCheck() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_OKCheck", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_PCT() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_PCT", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_pe() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_pe", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Restring_pe10deg() As String
            Get
                Return MyResources.ResourceManager.GetString("Restring_pe10deg", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Restring_pe2deg() As String
            Get
                Return MyResources.ResourceManager.GetString("Restring_pe2deg", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_PeakWaveLength() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_PeakWaveLength", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Restring_PeakWL() As String
            Get
                Return MyResources.ResourceManager.GetString("Restring_PeakWL", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_PPFD() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_PPFD", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_PPFD_Unit() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_PPFD_Unit", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Restring_PresetList() As String
            Get
                Return MyResources.ResourceManager.GetString("Restring_PresetList", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_PresetNoneSelect() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_PresetNoneSelect", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_RadioType_1() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_RadioType_1", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_RadioType_2() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_RadioType_2", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_ReletiveIntensity() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_ReletiveIntensity", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_SaveAs() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_SaveAs", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_SpectralData() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_SpectralData", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_SpecY_Absolutely() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_SpecY_Absolutely", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_SpecY_Reletive() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_SpecY_Reletive", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_TargetPCT() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_TargetPCT", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_TargetTcp() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_TargetTcp", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_Tcp() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_Tcp", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_Tristimulus_Value() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_Tristimulus_Value", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_TristimulusX10deg() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_TristimulusX10deg", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_TristimulusY10deg() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_TristimulusY10deg", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_TristimulusZ10deg() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_TristimulusZ10deg", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_UnitdaMK() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_UnitdaMK", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_Unitfc() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_Unitfc", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_Unitfcs() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_Unitfcs", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_Unitlx() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_Unitlx", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_Unitlxs() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_Unitlxs", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_UnitMK() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_UnitMK", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_UpdateComp() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_UpdateComp", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_UpdateLabel1() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_UpdateLabel1", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_UpdateLabel2() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_UpdateLabel2", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_UpdateMsg1() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_UpdateMsg1", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_UpdateMsg10() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_UpdateMsg10", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_UpdateMsg11() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_UpdateMsg11", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_UpdateMsg12() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_UpdateMsg12", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_UpdateMsg13() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_UpdateMsg13", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_UpdateMsg14() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_UpdateMsg14", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_UpdateMsg15() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_UpdateMsg15", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_UpdateMsg16() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_UpdateMsg16", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_UpdateMsg17() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_UpdateMsg17", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_UpdateMsg18() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_UpdateMsg18", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_UpdateMsg19() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_UpdateMsg19", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_UpdateMsg2() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_UpdateMsg2", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_UpdateMsg20() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_UpdateMsg20", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_UpdateMsg21() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_UpdateMsg21", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_UpdateMsg22() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_UpdateMsg22", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_UpdateMsg3() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_UpdateMsg3", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_UpdateMsg4() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_UpdateMsg4", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_UpdateMsg5() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_UpdateMsg5", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_UpdateMsg6() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_UpdateMsg6", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_UpdateMsg7() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_UpdateMsg7", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_UpdateMsg8() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_UpdateMsg8", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_UpdateMsg9() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_UpdateMsg9", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_ViewAngle() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_ViewAngle", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_ViewAngle_Unit() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_ViewAngle_Unit", MyResources.resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ReString_WaveLength() As String
            Get
                Return MyResources.ResourceManager.GetString("ReString_WaveLength", MyResources.resourceCulture)
            End Get
        End Property
    End Class
End Namespace
