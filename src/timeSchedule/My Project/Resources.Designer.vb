Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>
    '''  The project's images, read from Resources.resx.
    '''</summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("timeSchedule.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property BlueLine() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BlueLine"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
