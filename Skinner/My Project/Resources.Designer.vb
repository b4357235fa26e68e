Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up the skin's images.
    '''</summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Skinner.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all resource lookups.
        '''</summary>
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property bodyleft() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bodyleft", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bodyright() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bodyright", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property close() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("close", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property close_h() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("close_h", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property help() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("help", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property help0() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("help0", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property help1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("help1", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property help_h() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("help_h", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property home() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("home", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property home_h() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("home_h", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property minimize() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("minimize", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property minimize_h() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("minimize_h", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property options() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("options", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property options_h() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("options_h", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property parental_logo() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("parental_logo", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property reports() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("reports", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property reports_h() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("reports_h", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property support() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("support", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property support_h() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("support_h", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property top() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("top", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tsmi_close() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tsmi_close", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tsmi_home() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tsmi_home", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tsmi_minimize() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tsmi_minimize", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tsmi_options() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tsmi_options", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tsmi_reports() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tsmi_reports", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tsmi_support() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tsmi_support", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
