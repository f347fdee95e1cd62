'------------------------------------------------------------------------------
' The project's images, read from Resources.resx (blank placeholders).
'------------------------------------------------------------------------------

Option Strict On
Option Explicit On

Namespace My.Resources

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("APE4TraktorPro.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property down_arrow() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("down_arrow"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property play_pause() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("play_pause"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
