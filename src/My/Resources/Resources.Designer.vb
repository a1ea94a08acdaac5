Option Strict On
Option Explicit On


Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("SchoolSong.Resources", GetType(Resources).Assembly)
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
        Friend ReadOnly Property school00() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("school00", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property school01() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("school01", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property school02() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("school02", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property school03() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("school03", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property school04() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("school04", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property school05() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("school05", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property school06() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("school06", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property school07() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("school07", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property school08() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("school08", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property school09() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("school09", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property school10() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("school10", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property school11() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("school11", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property school12() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("school12", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property school13() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("school13", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property school14() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("school14", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property school15() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("school15", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property school16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("school16", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property school17() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("school17", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property school18() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("school18", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property school19() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("school19", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property school20() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("school20", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property school21() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("school21", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Friend ReadOnly Property SchoolSong() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("SchoolSong", resourceCulture)
                Return CType(obj, Byte())
            End Get
        End Property

        Friend ReadOnly Property sub0() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sub0", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property sub1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sub1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property sub2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sub2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property words() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("words", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
