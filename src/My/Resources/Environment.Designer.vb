Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Class Environment

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
            MyBase.New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("RhinoGoldRenderStudioBrazil.Environment", GetType(Environment).Assembly)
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
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property Environment_Default() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("Environment_Default", resourceCulture)
                Return CType(obj, Byte())
            End Get
        End Property

        Friend Shared ReadOnly Property Environment_Meeting_Room() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("Environment_Meeting_Room", resourceCulture)
                Return CType(obj, Byte())
            End Get
        End Property

        Friend Shared ReadOnly Property Environment_Pool() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("Environment_Pool", resourceCulture)
                Return CType(obj, Byte())
            End Get
        End Property

        Friend Shared ReadOnly Property Environment_Sankeien_Garden() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("Environment_Sankeien_Garden", resourceCulture)
                Return CType(obj, Byte())
            End Get
        End Property

        Friend Shared ReadOnly Property Environment_Sankeien_Pagoda() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("Environment_Sankeien_Pagoda", resourceCulture)
                Return CType(obj, Byte())
            End Get
        End Property

        Friend Shared ReadOnly Property Environment_Seoul() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("Environment_Seoul", resourceCulture)
                Return CType(obj, Byte())
            End Get
        End Property

        Friend Shared ReadOnly Property Environment_StudioA() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("Environment_StudioA", resourceCulture)
                Return CType(obj, Byte())
            End Get
        End Property

        Friend Shared ReadOnly Property Environment_StudioB() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("Environment_StudioB", resourceCulture)
                Return CType(obj, Byte())
            End Get
        End Property

        Friend Shared ReadOnly Property Environment_StudioC() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("Environment_StudioC", resourceCulture)
                Return CType(obj, Byte())
            End Get
        End Property

        Friend Shared ReadOnly Property Environment_StudioD() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("Environment_StudioD", resourceCulture)
                Return CType(obj, Byte())
            End Get
        End Property

        Friend Shared ReadOnly Property Environment_StudioE() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("Environment_StudioE", resourceCulture)
                Return CType(obj, Byte())
            End Get
        End Property

        Friend Shared ReadOnly Property Environment_StudioF() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("Environment_StudioF", resourceCulture)
                Return CType(obj, Byte())
            End Get
        End Property

        Friend Shared ReadOnly Property Environment_StudioG() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("Environment_StudioG", resourceCulture)
                Return CType(obj, Byte())
            End Get
        End Property

        Friend Shared ReadOnly Property Environment_StudioH() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("Environment_StudioH", resourceCulture)
                Return CType(obj, Byte())
            End Get
        End Property

        Friend Shared ReadOnly Property Environment_Sunrise() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("Environment_Sunrise", resourceCulture)
                Return CType(obj, Byte())
            End Get
        End Property
    End Class
End Namespace
