Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' The toolbar images of UIChecks, read from BMG.Resources.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("BMG.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property file() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("file"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Registry() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Registry"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property RegistryFile() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("RegistryFile"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property setup() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("setup"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property External() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("External"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property assemblyicon() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("assemblyicon"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
