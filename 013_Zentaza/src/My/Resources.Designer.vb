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

        Private Function Image(ByVal Name As String) As System.Drawing.Bitmap
            Return CType(ResourceManager.GetObject(Name, resourceCulture), System.Drawing.Bitmap)
        End Function

        Friend ReadOnly Property info() As System.Drawing.Bitmap
            Get
                Return Image("info")
            End Get
        End Property

        Friend ReadOnly Property _01_Sep__11_11_25() As System.Drawing.Bitmap
            Get
                Return Image("_01_Sep__11_11_25")
            End Get
        End Property

        Friend ReadOnly Property checklist() As System.Drawing.Bitmap
            Get
                Return Image("checklist")
            End Get
        End Property

        Friend ReadOnly Property no_image() As System.Drawing.Bitmap
            Get
                Return Image("no_image")
            End Get
        End Property
    End Module
End Namespace
