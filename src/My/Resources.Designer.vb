Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    '''   A strongly-typed resource class, for looking up localized strings, etc.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("HDLNet.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property form_top_banner() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("form_top_banner", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property form_top_banner1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("form_top_banner1", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property form2_top_banner_grey() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("form2_top_banner_grey", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property help_yellow3() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("help_yellow3", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property help4() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("help4", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property playback2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("playback2", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ok_icon() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ok_icon", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cancel4() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cancel4", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property light_grey_bgnd() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("light_grey_bgnd", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property splash_bgnd3() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("splash_bgnd3", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property green_splash_bgnd() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("green_splash_bgnd", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
