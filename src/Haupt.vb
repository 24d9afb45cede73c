Imports System.Drawing.Imaging
Imports System.IO
Imports Microsoft.Win32

''' <summary>
''' Globals and helper routines shared by Rahmen and its dialogs.
''' </summary>
Public Module Haupt

#Region "Konstanten und Pfade"
    Public Const RANDABSTAND As Integer = 10
    Public Const PROGNAME As String = "FastImageViewer"
    Public Const PROGVERSION As String = "1.0"
    Public SCREENWIDTH As Integer
    Public SCREENHEIGHT As Integer
    ''' <summary>
    ''' The folder that holds the program's assembly; Hilfe looks for Hilfe.txt here.
    ''' </summary>
    Public ReadOnly ProgPfad As String = Path.GetDirectoryName(GetType(Haupt).Assembly.Location)
    Public ExeDataFIVTypen As String            ' Vorgabe der Dateitypen neben dem Programm
    Public UserAppDataFIVTypen As String        ' Dateitypen des Nutzers
#End Region

#Region "Allgemein"
    Public Kom As String
    ''' <summary>
    ''' Chooses between the German and English texts in every window and log message.
    ''' </summary>
    Public deutsch As Boolean = True
    Public Sprache As String = "0"
    Public rkey As RegistryKey = Registry.CurrentUser
    Public subkey As RegistryKey
    Public AntwortJa As Boolean
    Public geändert As Boolean
    Public exitOk As Boolean
    Public startphase As Boolean = True
    Public hilfecode As String = "0."
    Public TitelEntsch As String
    Public PW As String
    ''' <summary>
    ''' CommonColor carries a colour into and out of Farbauswahl: the caller sets it, the dialog
    ''' loads it when shown, and OK writes the choice back.
    ''' </summary>
    Public CommonColor, MenuBackColor, Farbe, SFColor, SBColor As Color
#End Region

#Region "Bild und Datei"
    ''' <summary>
    ''' BOri is the working picture. BSave1 and BSave2 hold the single undo and redo copies that
    ''' Ori_Click and Neu_Click swap.
    ''' </summary>
    Public BOri, BNeu, BSave1, BSave2, BFotoWin As Bitmap
    Public GOri, GNeu As Graphics
    Public BOriW, BOriH As Integer
    Public DateiName, DateiPfad, DateiFName, DateiFOTyp, DateiFTyp, DateiProtoTyp As String
    Public DateiNameTemp As String
    Public ClipAusgabe As Boolean
    Public ClipOutDir As String
    Public ClipOutUser As Boolean
    Public AusgabeOption As Integer
    Public OutFileName As String
    ''' <summary>
    ''' TYP, PTP and AKT are read with the same index: the extension, its prototype, and 1 when the
    ''' type is switched on.
    ''' </summary>
    Public RAR(), TYP(), PTP() As String
    Public AKT(), VER() As Integer
    Public ietyp As Integer
    Public ExtKlein As String
    ''' <summary>
    ''' CurSlide counts from 1 into the slide grid; lastslide is the number of listed files, and 0
    ''' means an empty folder.
    ''' </summary>
    Public CurSlide, lastslide As Integer
#End Region

#Region "Registry-Werte"
    Public RectProt, RectAnp, RectAnpX, RectTypen, RahmenColor As String
    Public RectClip, RectClipR, RectClipV1, RectClipV2, RectClipV3, RectClipV4, OptionV As String
    Public SubNodeSize As Integer = 100
    Public ThumbSize As String = "2"
    Public SpeedVar As String = "S"
    ''' <summary>
    ''' "J" lists every file of a folder; any other value lists only the types switched on in AKT.
    ''' </summary>
    Public ExpAlle As String = "N"
    Public NoCDRom As String = "J"
    ''' <summary>
    ''' Rows of thumbnails moved per small scroll step in the explorer.
    ''' </summary>
    Public Zeilensprung As Integer = 1
    Public TreePath_Ein As String
    Public TreeUser_Ein As Boolean
#End Region

#Region "Pinsel und Retusche"
    Public Var As String
    Public Kreis As Boolean = True
    Public Quad As Boolean
    Public Deckkraft As Byte
    Public DiamPixel As Integer = 48
    Public DiamZ, DiamO, RadZ, RadZH, RadO, RadO2, Grenze, Ringdicke As Integer
    Public Limit, LimitD2O, ScalB, SkalZtoO, SkalOtoZ As Single
    Public PenRet As Pen
    Public ColRet As Color
    Public Retuschieren, Malen, FlagConti, FlagOnce As Boolean
    Public RetStatus, MalStatus, AnzP As Integer
    Public XMAlt, YMAlt, XMNeu, YMNeu, XMD, YMD As Integer
    Public PVar As String
#End Region

    ''' <summary>
    ''' Writes a line into the log window: nLeer blank lines first, colour "B" blue, "G" green,
    ''' "R" red, "" default.
    ''' </summary>
    Public Sub WriteProt(ByVal text As String, ByVal nLeer As Integer, ByVal farbe As String)
        ' Any other code gives black, and the codes are case-sensitive, so "b" also gives black.
        Dim c As Color = Color.Black
        If farbe = "B" Then c = Color.Blue
        If farbe = "G" Then c = Color.Green
        If farbe = "R" Then c = Color.Red
        ' All entries go to the single default instance of Protokoll, whichever window writes
        ' them.
        My.Forms.Protokoll.Zeile(text, nLeer, c)
    End Sub

    ''' <summary>Field nr (from 1) of text split at trenner; "" past the last field.</summary>
    Public Function Token(ByVal text As String, ByVal nr As Integer, ByVal trenner As String) As String
        Dim teile() As String = text.Split(trenner)
        ' A number below 1 or past the last field gives "". Example: Token("a; b ;c", 2, ";")
        ' gives "b" once trimmed, and field 4 gives "".
        If nr < 1 Or nr > teile.Length Then Return ""
        Return teile(nr - 1).Trim
    End Function

    ''' <summary>Adds the closing folder separator.</summary>
    Public Function BSlash(ByVal pfad As String) As String
        ' Both separators are checked, so "C:\Bilder" becomes "C:\Bilder\" and a path already
        ' ending in a separator is returned unchanged.
        If pfad.EndsWith("\") Or pfad.EndsWith(Path.DirectorySeparatorChar) Then Return pfad
        Return pfad & Path.DirectorySeparatorChar
    End Function

    Public Function RunningInIDE() As Boolean
        Return Debugger.IsAttached
    End Function

    Public Sub FlushMemory()
        ' Forces a full collection and then waits until pending finalizers have run, such as those
        ' of discarded bitmaps.
        GC.Collect()
        GC.WaitForPendingFinalizers()
    End Sub

    ''' <summary>True when a file can be created in the folder.</summary>
    Public Function CanWrite(ByVal ordner As String) As Boolean
        Try
            ' A GUID in "N" form makes the probe name unique, so no existing file is overwritten.
            ' A missing folder, missing rights or any other exception gives False.
            Dim probe As String = Path.Combine(ordner.Replace("\", Path.DirectorySeparatorChar), "~FIV" & Guid.NewGuid.ToString("N") & ".tmp")
            File.WriteAllText(probe, "")
            File.Delete(probe)
            Return True
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Saves the bitmap in the format of the file's extension; JPEG with the given quality.
    ''' </summary>
    Public Sub SaveCompJPEG(ByVal datei As String, ByVal bild As Bitmap, ByVal qualität As Long)
        ' The extension is lowered first. Anything not listed, including .jpg, .jpeg or no
        ' extension at all, goes to the JPEG branch.
        Select Case Path.GetExtension(datei).ToLower
            Case ".bmp" : bild.Save(datei, ImageFormat.Bmp)
            Case ".gif" : bild.Save(datei, ImageFormat.Gif)
            Case ".png" : bild.Save(datei, ImageFormat.Png)
            Case ".tif", ".tiff" : bild.Save(datei, ImageFormat.Tiff)
            Case Else
                ' Finds the built-in JPEG encoder by its format GUID; only this overload of Save
                ' takes a quality parameter.
                Dim codec As ImageCodecInfo = ImageCodecInfo.GetImageEncoders.First(Function(c) c.FormatID = ImageFormat.Jpeg.Guid)
                Dim par As New EncoderParameters(1)
                par.Param(0) = New EncoderParameter(Encoder.Quality, qualität)
                bild.Save(datei, codec, par)
        End Select
    End Sub

    ''' <summary>The prototype (Pixel, Text, WebV, Media, Sound) of an extension in TYP/PTP, else "".</summary>
    Public Function BestimmePrototyp(ByVal endung As String) As String
        ' Before the type tables are loaded there is nothing to match, so the result is "".
        If TYP Is Nothing Then Return ""
        For i As Integer = 0 To TYP.Length - 1
            ' Only the argument is lowered, so entries in TYP must be lowercase and, like the
            ' results of Path.GetExtension, begin with the dot.
            If TYP(i) = endung.ToLower Then Return PTP(i)
        Next
        Return ""
    End Function

    Public Function SkalBmp(ByVal bild As Bitmap, ByVal sx As Single, ByVal sy As Single) As Bitmap
        ' CInt rounds, and Math.Max keeps each side at least 1. Example: 101 x 50 at 0.01 gives
        ' CInt(1.01) = 1 and CInt(0.5) = 0, raised to 1.
        Return New Bitmap(bild, Math.Max(1, CInt(bild.Width * sx)), Math.Max(1, CInt(bild.Height * sy)))
    End Function

    ''' <summary>
    ''' Splits a full file name into DateiName, DateiPfad, DateiFName, DateiFOTyp, DateiFTyp and
    ''' DateiProtoTyp; "" clears them.
    ''' </summary>
    Public Sub DateiNameParts(ByVal voll As String)
        If voll = "" Then
            DateiName = "" : DateiPfad = "" : DateiFName = "" : DateiFOTyp = "" : DateiFTyp = "" : DateiProtoTyp = ""
            Exit Sub
        End If
        ' Backslashes become the platform separator before the parts are taken.
        DateiName = voll.Replace("\", Path.DirectorySeparatorChar)
        ' Example: "C:\Bilder\Rose.JPG" gives DateiPfad "C:\Bilder\", DateiFName "Rose.JPG",
        ' DateiFOTyp "Rose" and DateiFTyp ".jpg".
        DateiPfad = BSlash(Path.GetDirectoryName(DateiName))
        DateiFName = Path.GetFileName(DateiName)
        DateiFOTyp = Path.GetFileNameWithoutExtension(DateiName)
        DateiFTyp = Path.GetExtension(DateiName).ToLower
        DateiProtoTyp = BestimmePrototyp(DateiFTyp)
    End Sub

End Module
