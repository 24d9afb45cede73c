Option Strict On
Option Explicit On

Namespace My.Resources

    ' Strongly typed access to the images in Resources.resx.
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager
        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("FastImageViewer.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Anpassen() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Anpassen", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Auflösung() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Auflösung", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Ausschneiden() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Ausschneiden", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Aut() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Aut", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BGD_B() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BGD_B", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property BGE_B() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("BGE_B", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ButtonCyan() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ButtonCyan", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ButtonGrau() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ButtonGrau", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ButtonOcker() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ButtonOcker", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Drehen() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Drehen", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Einfügen() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Einfügen", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property EntscheidenBack() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("EntscheidenBack", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Ersetzen() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Ersetzen", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Ful() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Ful", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Graustufen() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Graustufen", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property I_Bold1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("I_Bold1", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property I_Center() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("I_Center", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property I_FontColor() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("I_FontColor", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property I_Fonts() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("I_Fonts", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property I_Highlight() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("I_Highlight", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property I_Italic() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("I_Italic", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property I_Left() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("I_Left", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property I_Minus() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("I_Minus", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property I_Plus() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("I_Plus", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property I_Right() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("I_Right", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property I_Underline() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("I_Underline", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Invertieren() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Invertieren", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Kopieren() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Kopieren", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property NeuDis() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("NeuDis", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property NeuEn() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("NeuEn", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property OriDis() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("OriDis", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property OriEn() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("OriEn", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property PfeilL() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("PfeilL", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property PfeilR() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("PfeilR", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Pinsel() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Pinsel", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Retusche() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Retusche", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Save() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Save", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Trash() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Trash", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Vor() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Vor", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Win() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Win", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Zur() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Zur", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Zuschneiden() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Zuschneiden", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property redo_icon() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("redo_icon", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property undo_icon() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("undo_icon", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

    End Module
End Namespace
