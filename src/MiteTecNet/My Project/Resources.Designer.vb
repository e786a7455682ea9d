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
                    resourceMan = New Global.System.Resources.ResourceManager("MiteTec.Net.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property AviPlayr() As Byte()
            Get
                Return CType(ResourceManager.GetObject("AviPlayr"), Byte())
            End Get
        End Property

        Friend ReadOnly Property vloss32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("vloss32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property motion32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("motion32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Tampering32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Tampering32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Event32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Event32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property light_gray() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("light_gray"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property light_r() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("light_r"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property save24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("save24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cancel24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cancel24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property UP32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("UP32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Down32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Down32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bkColor2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bkColor2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property recycle24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("recycle24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property clear24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("clear24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property btn_1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("btn_1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property btn_2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("btn_2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property btn_3() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("btn_3"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property apply24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("apply24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property PF() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("PF"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property PBACK() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("PBACK"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property PFF() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("PFF"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property PFB() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("PFB"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property PAUSE() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("PAUSE"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _STOP() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_STOP"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property S_24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("S_24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Fan24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Fan24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Temper24() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Temper24"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property rec16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("rec16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property new16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("new16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property main() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("main"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property keyboard32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("keyboard32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property emblem_unreadable() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("emblem_unreadable"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property email32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("email32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bs16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bs16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SmPic16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SmPic16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BigPic16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BigPic16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Saturation16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Saturation16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Contrast16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Contrast16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Brightness16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Brightness16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Right32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Right32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Left32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Left32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Iris_Dec16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Iris_Dec16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Iris_Add16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Iris_Add16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MotionAdd() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("MotionAdd"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MotionDel() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("MotionDel"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Disconnect_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Disconnect_32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Connect_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Connect_32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property txLogo() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("txLogo"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property vsLogo() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("vsLogo"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CalneLia() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("CalneLia"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
