'Blank placeholders for the program's images and icons (src/Resources).
Namespace My.Resources
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("easyback.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property check() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("check"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property uncheck() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("uncheck"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property usb() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("usb"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property hd() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("hd"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property loading() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("loading"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property folder_ico() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("folder_ico"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property esci_ico() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("esci_ico"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property lock_ico() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("lock_ico"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property hd_ico() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("hd_ico"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property hdrete_ico() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("hdrete_ico"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property chiavi_ico() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("chiavi_ico"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property refresh_ico() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("refresh_ico"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property opzioni_ico() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("opzioni_ico"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cerca_ico() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cerca_ico"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property proprieta_ico() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("proprieta_ico"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property salva_ico() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("salva_ico"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property play() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("play"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property chiudi() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("chiudi"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property add() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("add"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property impostazioni() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("impostazioni"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property refresh() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("refresh"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property vuoto_ico() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("vuoto_ico"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property play_ico() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("play_ico"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cestino_ico() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cestino_ico"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property urlmon_100() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("urlmon_100"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tray_verde() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("tray_verde"), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property tray_rosso() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("tray_rosso"), System.Drawing.Icon)
            End Get
        End Property
    End Module
End Namespace
