Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>The add-in's images, read from Resources.resx. The art is missing: each is a blank placeholder.</summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager
        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("QuranElvitroSimple.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property quran() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("quran", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property search() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("search", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bracket1() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bracket1", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property download() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("download", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_tanya_jawab_msi() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_tanya_jawab_msi", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property icon_ta_rif_msi() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("icon_ta_rif_msi", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property pedoman() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("pedoman", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property panduan() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("panduan", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tanda_ayat() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tanda_ayat", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property switch2() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("switch2", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property location() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("location", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property wordbyword2() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("wordbyword2", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property rootword() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("rootword", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property write() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("write", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property font() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("font", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property setting() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("setting", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property elvitro_quran() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("elvitro_quran", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Stempel_Lajnah() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Stempel_Lajnah", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property list_tema() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("list_tema", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property TTQKIW() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("TTQKIW", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property keyboard() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("keyboard", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
