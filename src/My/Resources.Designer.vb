Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' The project's own resources, built from My\Resources.resx.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("CompactZALBEFEN.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        ''' <summary>
        ''' The loop topology picture that TopologyHelp shows.
        ''' </summary>
        Friend ReadOnly Property TopologyHelp() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("TopologyHelp"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
