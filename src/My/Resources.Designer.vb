Option Strict On
Option Explicit On


Namespace My.Resources

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("RalvaFen.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property hopper_blu_discriminatore_midi() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("hopper_blu_discriminatore_midi"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property hopper_verde_evolution_midi() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("hopper_verde_evolution_midi"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
