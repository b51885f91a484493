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

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Zentaza.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property no_image() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("no_image"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
