'------------------------------------------------------------------------------
' Strongly typed access to My/Resources.resx.
'------------------------------------------------------------------------------
Option Strict On
Option Explicit On

Namespace My.Resources

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Zentaza.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property morning() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("morning", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Noon() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Noon", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Evening() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Evening", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BedTime() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BedTime", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property info() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("info", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property invalid() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("invalid", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property imagenotfound() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("imagenotfound", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property prnicon() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("prnicon", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Med_Photo() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Med_Photo", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _1464572() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_1464572", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Font1() As Byte()
            Get
                Return CType(ResourceManager.GetObject("Font1", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property Font2() As Byte()
            Get
                Return CType(ResourceManager.GetObject("Font2", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property Font3() As Byte()
            Get
                Return CType(ResourceManager.GetObject("Font3", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property Font4() As Byte()
            Get
                Return CType(ResourceManager.GetObject("Font4", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property Font5() As Byte()
            Get
                Return CType(ResourceManager.GetObject("Font5", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property code128() As Byte()
            Get
                Return CType(ResourceManager.GetObject("code128", resourceCulture), Byte())
            End Get
        End Property

        Friend ReadOnly Property FRE3OF9X() As Byte()
            Get
                Return CType(ResourceManager.GetObject("FRE3OF9X", resourceCulture), Byte())
            End Get
        End Property
    End Module
End Namespace
