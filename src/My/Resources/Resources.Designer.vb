Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("C700_Utility.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property BackGrandImage() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BackGrandImage", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BlackBodyRadiation_10deg() As String
            Get
                Return ResourceManager.GetString("BlackBodyRadiation_10deg", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property BlackBodyRadiation_2deg() As String
            Get
                Return ResourceManager.GetString("BlackBodyRadiation_2deg", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property C700_Utility() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("C700_Utility", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property CIE1931_2deg() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CIE1931_2deg", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CIE1960_10deg() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CIE1960_10deg", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CIE1960_2deg() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CIE1960_2deg", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CIE1964_10deg() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CIE1964_10deg", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CIE1976_10deg() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CIE1976_10deg", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CIE1976_2deg() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CIE1976_2deg", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CL70F_CommOff() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CL70F_CommOff", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CL70F_CommOn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CL70F_CommOn", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CL70F_Error() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CL70F_Error", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CL70F_NetOn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CL70F_NetOn", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CL70F_Warning() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CL70F_Warning", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ClipBoard() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ClipBoard", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ColorMatchingFunction_10deg() As String
            Get
                Return ResourceManager.GetString("ColorMatchingFunction_10deg", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ColorMatchingFunction_2deg() As String
            Get
                Return ResourceManager.GetString("ColorMatchingFunction_2deg", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FD() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("FD", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property PDFFile() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("PDFFile", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property
    End Module
End Namespace
