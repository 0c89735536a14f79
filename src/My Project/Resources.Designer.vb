Namespace My.Resources

    ''' <summary>
    ''' The images of My Project\Resources.resx; each is a blank placeholder in Resources\.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("SimpleCalendar.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property abbruch_20x16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("abbruch_20x16"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Button_neuefunktionen() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Button_neuefunktionen"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property fragezeichen() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("fragezeichen"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_drucker_weisserhintergrund() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_drucker_weisserhintergrund"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_mail_weisserhintergrund() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_mail_weisserhintergrund"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property kalenderlogo64() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("kalenderlogo64"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
