Option Strict On
Option Explicit On


Namespace Support
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module LayoutResources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("A.c033651710ce2e566693b97ab56a6ee6f", GetType(LayoutResources).Assembly)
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

        '''<summary>
        '''  Looks up a localized string similar to Field1.
        '''</summary>
        Friend ReadOnly Property Field1() As String
            Get
                Return ResourceManager.GetString("Field1", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Field2.
        '''</summary>
        Friend ReadOnly Property Field2() As String
            Get
                Return ResourceManager.GetString("Field2", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Field3.
        '''</summary>
        Friend ReadOnly Property Field3() As String
            Get
                Return ResourceManager.GetString("Field3", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Field4.
        '''</summary>
        Friend ReadOnly Property Field4() As String
            Get
                Return ResourceManager.GetString("Field4", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property OCADLOGO_FormA() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("OCADLOGO_FormA", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
