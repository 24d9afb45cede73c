' Displays a picture, runs a slide show over a file list and edits rich text, all in one form
' whose controls and handlers are declared here. Init sets the screen size, the registry key, the
' file paths and the hot spots in start-picture pixels. RegsToWin then fits BOri into the client
' area and derives the scale factors and margins that every mapping between client and picture
' coordinates uses. The slide show moves a 1-based CurSlide through the rows of SlideGrid, and
' Timer1 steps it in automatic mode. The brush routines map mouse points through the same scale
' and margins, then blend or copy raw ARGB bytes into BNeu.
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Threading
Imports FastImageViewer.My
Imports System.IO.Path
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports AxWMPLib
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Rahmen
    Inherits System.Windows.Forms.Form

#Region "Deklarationen"
    Public Const FRQ As Integer = 1000
    Public Const DUR As Integer = 100
    ''' <summary>
    ''' Each entry, separated by ';', reads extension|category|flag|flag, and the categories used
    ''' are Pixel, Vektor and Text.
    ''' </summary>
    Public Const DEFTYP As String = ".bmp|Pixel|1|0;.gif|Pixel|1|0;.jpg|Pixel|1|0;.jpeg|Pixel|0|0;.png|Pixel|1|0;.tif|Pixel|1|0;.tiff|Pixel|0|0;.pdf|Vektor|1|0;.rtf|Text|1|0;.txt|Text|1|0;.html|Text|1|0;.xml|Text|1|0"

    Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As String) As Long
    Declare Function SendMessage Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal msg As Int32, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr

    ''' <summary>
    ''' Element 0 is the program path and any later elements are the command-line arguments.
    ''' </summary>
    Private ProgPar() As String = System.Environment.GetCommandLineArgs()

    Private iwidth As Double
    Private iheight As Double
    Private bezugh As Integer = 0
    Private bezugw As Integer = 0
    Private BtoH_F As Double = 0.0
    Private BtoH_C As Double = 0.0
    Private OrientierungN As String
    Private ColsA() As String = New String(1) {}
    ''' <summary>
    ''' Holds 11 rectangles, indices 0 to 10, but Init fills only 0 to 8; the rest stay empty and
    ''' RegsToWin scales them to zero-size rectangles at the margin.
    ''' </summary>
    Private HSRectO() As Rectangle = New Rectangle(10) {}
    Private HSRect() As Rectangle = New Rectangle(10) {}
    Private ZoomRect As Rectangle
    Private ZoomPath As GraphicsPath
    Private ZoomReg As Region

    Private RCli As Rectangle
    Private RandXZ As Integer
    Private RandYZ As Integer
    Private CliW As Integer
    Private CliH As Integer
    Private WidthZ As Integer
    Private HeightZ As Integer
    Private hwnd As IntPtr

    'Globale Variablen für übergreifende Funktionen

    Private GPBX As Graphics

    Private Markieren As Boolean
    'global Mausklick im Bild (Rahmen)
    Private G As Graphics 'Hilfsvariable zum Markieren

    Private OP, QP As Point             'Orientierungspunkt
    Private ZP As Point                 'Zwischenspeicher zum Ausschneiden und Speichern
    Private PStart As Point             'Zeichenstart für Scrollmovw
    Private PConti As Point             'Zeichenentwicklung für ScrollMove   
    Private QZX, QZY As Integer
    Private DistX, DistY As Integer     'zur Positionsbestimmung bei der Maussteuerung
    '---
    Private BCK As Bitmap               'Hintergrundbild der Dateiauswahl
    Private GCK As Graphics             'Graphikpfad dazu
    Private Alpha As Byte               'Alpha-Kanal
    Private ZA As Point                 'Zeichenanfang
    '---
    Private BLeer As Bitmap             'transparentes Bild zum Überzeichnen des Hintergrundbildes
    Private LeerC As Color
    Private LockBits As Boolean = False
    '----
    Private XQO, YQO As Integer         'zur Vorbereitung des Pixel-Moves
    Private XZO, YZO As Integer         'zur Vorbereitung des Pixel-Moves
    Private XO, YO As Integer           'zur Vorbereitung des Pixel-Moves
    Private XZ, YZ As Integer           'für die Zählung des Move
    Private RO As Rectangle             'Rechteck für die Übertragung des Bildausschnittes
    Private COri, CNeu As Color         'Farbvariable für die Pixelübertragung
    Private DistXY As Integer
    Private BTmp As Bitmap
    Private Richtung As String
    Private Pos, PosO, PosZ As Integer
    Private BTO, BTZ, BTN As Bitmap
    Private GTO, GTN As Graphics
    Private RectO As Rectangle
    Private DataO As BitmapData
    Private PtrO As IntPtr
    Private BytesO As Integer
    Private FBAO() As Byte
    Private RectZ As Rectangle
    Private DataZ As BitmapData
    Private PtrZ As IntPtr
    Private BytesZ As Integer
    Private FBAZ() As Byte
    Private RectN As Rectangle
    Private DataN As BitmapData
    Private PtrN As IntPtr
    Private BytesN As Integer
    Private FBAN() As Byte
    Private BildOk As Boolean = False
    Private Auto As Boolean = False
    ''' <summary>
    ''' Holds seconds as text; Mode_Click and Intervall_KeyUp multiply it by 1000 for
    ''' Timer1.Interval, so "3" gives 3000 ms.
    ''' </summary>
    Private haltezeit As String = "3"
    Private FStyle As FontStyle
#End Region

    ''' <summary>
    ''' InitializeComponent creates the controls, so it must run before any handler or Init touches
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base class dispose even when disposing the components
        ' throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets the Handles clauses below attach to these controls; assigning a new control
    ''' to one of these fields moves its handlers to the new control.
    ''' </summary>
    Friend WithEvents M_Slideshow As System.Windows.Forms.Panel
    Friend WithEvents Intervall As System.Windows.Forms.TextBox
    Friend WithEvents Status As System.Windows.Forms.Label
    Friend WithEvents Mode As System.Windows.Forms.PictureBox
    Friend WithEvents Zurück As System.Windows.Forms.PictureBox
    Friend WithEvents Vorwärts As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents SlideGrid As System.Windows.Forms.DataGridView
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Nr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents myName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents TestToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WinSize As PictureBox
    Friend WithEvents WBC As WebBrowser
    Friend WithEvents RTB As RichTextBox
    Friend WithEvents M_RTF As Panel
    Friend WithEvents M_TXT As Panel
    Friend WithEvents Speichern As PictureBox
    Friend WithEvents Ersetzen As PictureBox
    Friend WithEvents Undo As PictureBox
    Friend WithEvents ReDo As PictureBox
    Friend WithEvents Ausschneiden As PictureBox
    Friend WithEvents Kopieren As PictureBox
    Friend WithEvents Einfügen As PictureBox
    Friend WithEvents P_Highlight As PictureBox
    Friend WithEvents P_FontColor As PictureBox
    Friend WithEvents P_Minus As PictureBox
    Friend WithEvents P_Plus As PictureBox
    Friend WithEvents P_Italic As PictureBox
    Friend WithEvents P_Bold As PictureBox
    Friend WithEvents P_Fonts As PictureBox
    Friend WithEvents P_Right As PictureBox
    Friend WithEvents P_Center As PictureBox
    Friend WithEvents P_Left As PictureBox
    Friend WithEvents P_Underline As PictureBox
    Friend WithEvents Schriften As ListBox
    Friend WithEvents SpeichernP As PictureBox
    Friend WithEvents Verbessern As PictureBox
    Friend WithEvents Zuschneiden As PictureBox
    Friend WithEvents M_PIX As Panel
    Friend WithEvents Ori As PictureBox
    Friend WithEvents Neu As PictureBox
    Friend WithEvents LöschenP As PictureBox
    Friend WithEvents Löschen As PictureBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents WMP As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents PageSetup As PageSetupDialog
    Friend WithEvents M_DEL As Panel
    Friend WithEvents LöschenX As PictureBox
    Friend WithEvents Grauwerte As PictureBox
    Friend WithEvents Invertieren As PictureBox
    Friend WithEvents Resolution As PictureBox
    Friend WithEvents Rotation As PictureBox
    Friend WithEvents Retusche As PictureBox
    Friend WithEvents PBX As PictureBox
    Friend WithEvents Anzeige As PictureBox
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Pinsel As PictureBox
    Friend WithEvents Label8a As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents MausKo As TextBox

#Region "Anzeige"
    ''' <summary>
    ''' The values 1 to 8 are the EXIF orientation tag values; 0 stands for an unknown orientation.
    ''' </summary>
    Public Enum ExifOrientations As Byte
        Unknown = 0
        TopLeft = 1
        TopRight = 2
        BottomRight = 3
        BottomLeft = 4
        LeftTop = 5
        RightTop = 6
        RightBottom = 7
        LeftBottom = 8
    End Enum

    ''' <summary>
    ''' Screen size, the registry key (created on first start), file paths and the hot spots on
    ''' the 1440 x 1080 start picture: help, help, types, explorer, log, language, info,
    ''' clipboard in, clipboard out.
    ''' </summary>
    Private Sub Init()
        SCREENWIDTH = Screen.PrimaryScreen.Bounds.Width
        SCREENHEIGHT = Screen.PrimaryScreen.Bounds.Height
        rkey = Microsoft.Win32.Registry.CurrentUser
        ' CreateSubKey opens the key or creates it, and Close releases that handle at once, while
        ' rkey itself stays at HKEY_CURRENT_USER.
        rkey.CreateSubKey("Software\FastImageViewer").Close()
        ExeDataFIVTypen = IO.Path.Combine(ProgPfad, "FIVTypen.txt")
        Dim UD As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), PROGNAME)
        ' CreateDirectory does nothing when the per-user folder already exists.
        IO.Directory.CreateDirectory(UD)
        UserAppDataFIVTypen = IO.Path.Combine(UD, "FIVTypen.txt")
        DateiNameTemp = IO.Path.Combine(IO.Path.GetTempPath, "FIVTemp.pdf")
        MenuBackColor = M_PIX.BackColor
        ' Example: i = 0 gives x = 45, i = 8 gives x = 1285 ending at 1395, and every box spans y
        ' 930 to 1040, all inside 1440 x 1080.
        For i As Integer = 0 To 8
            HSRectO(i) = New Rectangle(45 + i * 155, 930, 110, 110)
        Next
    End Sub

    ''' <summary>
    ''' Fits BOri into the client area: scales, margins, the zoom rectangle and region, and the
    ''' hot spots in client coordinates.
    ''' </summary>
    Private Sub RegsToWin()
        If BOri Is Nothing Then Exit Sub
        RCli = ClientRectangle
        ' Max(1) keeps the scale above zero while the window is minimized and the client size is
        ' 0, so SkalZtoO stays finite.
        CliW = Math.Max(1, ClientSize.Width)
        CliH = Math.Max(1, ClientSize.Height)
        BOriW = BOri.Width
        BOriH = BOri.Height
        ' The smaller ratio makes the picture fit both ways. Example: 1440 x 1080 in 800 x 500
        ' gives min(0.556, 0.463) = 0.463, so WidthZ 667, HeightZ 500, RandXZ (800 - 667) \ 2 = 66
        ' and RandYZ 0.
        SkalOtoZ = CSng(Math.Min(CliW / BOriW, CliH / BOriH))
        SkalZtoO = 1 / SkalOtoZ
        WidthZ = Math.Max(1, CInt(BOriW * SkalOtoZ))
        HeightZ = Math.Max(1, CInt(BOriH * SkalOtoZ))
        RandXZ = (CliW - WidthZ) \ 2
        RandYZ = (CliH - HeightZ) \ 2
        ' ZoomRect is the fitted picture in client coordinates, and ZoomPath and ZoomReg cover the
        ' same area as a path and a region.
        ZoomRect = New Rectangle(RandXZ, RandYZ, WidthZ, HeightZ)
        ZoomPath = New GraphicsPath
        ZoomPath.AddRectangle(ZoomRect)
        ZoomReg = New Region(ZoomPath)
        ' RO is the whole picture in original pixels; the brush routines clip against it.
        RO = New Rectangle(0, 0, BOriW, BOriH)
        For i As Integer = 0 To HSRectO.Length - 1
            ' Client position = margin + original position × scale. Example: hot spot 0 (45, 930,
            ' 110, 110) at scale 0.463 with margins 66 and 0 becomes (87, 431, 51, 51).
            HSRect(i) = New Rectangle(RandXZ + CInt(HSRectO(i).X * SkalOtoZ), RandYZ + CInt(HSRectO(i).Y * SkalOtoZ),
                                      CInt(HSRectO(i).Width * SkalOtoZ), CInt(HSRectO(i).Height * SkalOtoZ))
        Next
    End Sub

    ''' <summary>Shows BOri fitted into the picture box.</summary>
    Private Sub BOriToPBX()
        ' RegsToWin runs first so that the scale and margins already match the new picture when it
        ' is shown.
        RegsToWin()
        If BOri Is Nothing Then Exit Sub
        PBX.Visible = True
        PassOriToPBX_Back()
        Try
            ' Graphics.FromImage throws for indexed pixel formats, which leaves GOri Nothing for
            ' such pictures.
            GOri = Graphics.FromImage(BOri)
        Catch ex As Exception
            GOri = Nothing                      ' indizierte Bilder
        End Try
        PBX.Invalidate()
    End Sub

    ''' <summary>Turns the picture as its EXIF orientation (tag 0x0112) says and returns a copy.</summary>
    Private Function FotoAusrichten(ByVal B As Bitmap) As Bitmap
        ' Stays TopLeft when the picture carries no orientation tag.
        OrientierungN = ExifOrientations.TopLeft.ToString
        ' Some GDI+ versions read EXIF only from files, not from streams.
        Dim Q As Image = B
        If B.PropertyIdList.Length = 0 AndAlso IO.File.Exists(DateiName) Then Q = Image.FromFile(DateiName)
        Dim V() As Byte = Nothing
        ' V stays Nothing when tag &H112 is absent, and then no turn is made.
        If Array.IndexOf(Q.PropertyIdList, &H112) >= 0 Then V = Q.GetPropertyItem(&H112).Value
        ' Only the image reread from disk is disposed here, never the caller's bitmap.
        If Q IsNot B Then Q.Dispose()
        If V IsNot Nothing Then
            ' The value is a 16-bit number of 1 to 8, so one of its two bytes is 0 in either byte order.
            Dim O As ExifOrientations = CType(V(0) Or V(1), ExifOrientations)
            OrientierungN = O.ToString
            ' RotateFlip turns B in place, so the caller's bitmap changes too. Example: RightTop
            ' (6) turns 90° clockwise. TopLeft and Unknown leave it as it is.
            Select Case O
                Case ExifOrientations.TopRight : B.RotateFlip(RotateFlipType.RotateNoneFlipX)
                Case ExifOrientations.BottomRight : B.RotateFlip(RotateFlipType.Rotate180FlipNone)
                Case ExifOrientations.BottomLeft : B.RotateFlip(RotateFlipType.RotateNoneFlipY)
                Case ExifOrientations.LeftTop : B.RotateFlip(RotateFlipType.Rotate90FlipX)
                Case ExifOrientations.RightTop : B.RotateFlip(RotateFlipType.Rotate90FlipNone)
                Case ExifOrientations.RightBottom : B.RotateFlip(RotateFlipType.Rotate270FlipX)
                Case ExifOrientations.LeftBottom : B.RotateFlip(RotateFlipType.Rotate270FlipNone)
            End Select
        End If
        ' The returned bitmap is a new copy; it keeps B's resolution, or gets 96 dpi when either
        ' resolution is 0.
        Dim N As New Bitmap(B)
        If B.HorizontalResolution > 0 And B.VerticalResolution > 0 Then N.SetResolution(B.HorizontalResolution, B.VerticalResolution) Else N.SetResolution(96, 96)
        Return N
    End Function

    ''' <summary>Sets the EXIF orientation tag where the picture has one.</summary>
    Public Shared Sub SetImageOrientation(ByVal B As Image, ByVal O As ExifOrientations)
        ' Pictures without the tag are left unchanged; no tag is added.
        If Array.IndexOf(B.PropertyIdList, &H112) < 0 Then Exit Sub
        Dim P As PropertyItem = B.GetPropertyItem(&H112)
        ' The first byte takes the value and the second is cleared, which the OR of both bytes in
        ' FotoAusrichten reads back as the same number.
        P.Value(0) = O
        P.Value(1) = 0
        ' Changes to P reach the image only through SetPropertyItem.
        B.SetPropertyItem(P)
    End Sub
#End Region

#Region "Diaschau"
    Private Sub Vor()
        ' CurSlide is 1-based and Vor stops at lastslide without wrapping; only Timer1_Tick wraps.
        If CurSlide >= lastslide Then Exit Sub
        CurSlide += 1
        DiaZeigen()
    End Sub

    Private Sub Zurück_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Zurück.Click
        Schriften.Visible = False
        If CurSlide <= 1 Then Exit Sub
        CurSlide -= 1
        DiaZeigen()
    End Sub

    Private Sub DiaZeigen()
        ' Grid rows are 0-based, so slide n is row n - 1, and its second column holds the value
        ' passed to DateiGewählt.
        DateiGewählt(SlideGrid.Rows(CurSlide - 1).Cells(1).Value.ToString)
    End Sub

    Private Sub ButtonsVorZurück()
        ' Each end of the list hides its button, and a list of one file hides both.
        Zurück.Enabled = CurSlide > 1
        Vorwärts.Enabled = CurSlide < lastslide
        Zurück.Visible = Zurück.Enabled
        Vorwärts.Visible = Vorwärts.Enabled
    End Sub

    ''' <summary>Switches between automatic (every Intervall seconds) and individual stepping.</summary>
    Private Sub Mode_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Mode.Click
        Auto = Not Auto
        If Auto Then
            ' Example: the default "3" gives 3000 ms.
            Timer1.Interval = 1000 * CInt(haltezeit)
            Timer1.Start()
            If deutsch Then Kom = "Diaschau automatisch alle " & haltezeit & " s" Else Kom = "Slide show automatic every " & haltezeit & " s"
        Else
            Timer1.Stop()
            If deutsch Then Kom = "Diaschau individuell" Else Kom = "Slide show individual"
        End If
        WriteProt(Kom, 0, "G")
    End Sub

    ''' <summary>In automatic mode the show starts again at the first file after the last.</summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        ' Ticks do nothing in individual mode or when the list is empty.
        If Not Auto Or lastslide = 0 Then Exit Sub
        ' Example: with lastslide 5 and CurSlide 5, CurSlide becomes 0, and Vor then shows slide
        ' 1.
        If CurSlide >= lastslide Then CurSlide = 0
        Vor()
    End Sub

    Private Sub Intervall_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Intervall.Click
        Intervall.SelectAll()
    End Sub

    ''' <summary>Only digits and editing keys go into the box.</summary>
    Private Sub Intervall_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Intervall.KeyDown
        Dim Ziffer As Boolean = (e.KeyCode >= Keys.D0 And e.KeyCode <= Keys.D9) Or (e.KeyCode >= Keys.NumPad0 And e.KeyCode <= Keys.NumPad9)
        ' SuppressKeyPress drops the character for every other key, while digits, Backspace,
        ' Delete and the arrow keys reach the box.
        If Not (Ziffer Or e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right) Then e.SuppressKeyPress = True
        e.Handled = True
    End Sub

    Private Sub Intervall_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Intervall.KeyUp
        e.Handled = True
        ' An empty, non-numeric or zero value keeps the previous interval. A valid one changes
        ' Timer1 at once, even while it is stopped.
        If Not IsNumeric(Intervall.Text) OrElse CInt(Intervall.Text) < 1 Then Exit Sub
        ' Round-tripping through CInt turns "05" into "5" before it shows up in messages.
        haltezeit = CStr(CInt(Intervall.Text))
        Timer1.Interval = 1000 * CInt(haltezeit)
    End Sub
#End Region

#Region "Text und RTF"
    Private Sub Ausschneiden_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Ausschneiden.Click
        RTB.Cut()
        ' Each editing action sets geändert; Kopieren leaves it alone because copying does not
        ' change the text.
        geändert = True
    End Sub

    Private Sub Kopieren_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Kopieren.Click
        RTB.Copy()
    End Sub

    Private Sub Einfügen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Einfügen.Click
        RTB.Paste()
        geändert = True
    End Sub

    Private Sub Undo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Undo.Click
        RTB.Undo()
        geändert = True
    End Sub

    Private Sub ReDo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ReDo.Click
        RTB.Redo()
        geändert = True
    End Sub

    Private Sub Ersetzen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Ersetzen.Click
        SuchenErsetzen.Show()
        ' Activate brings the find-and-replace form to the front when it is already open.
        SuchenErsetzen.Activate()
    End Sub

    Private Sub P_Fonts_Click(ByVal sender As Object, ByVal e As EventArgs) Handles P_Fonts.Click
        ' The installed fonts are listed only on the first click.
        If Schriften.Items.Count = 0 Then
            For Each FF As FontFamily In New InstalledFontCollection().Families
                Schriften.Items.Add(FF.Name)
            Next
        End If
        PassMenuPanels()
        Schriften.Visible = Not Schriften.Visible
        Schriften.BringToFront()
    End Sub

    Private Sub Schriften_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Schriften.Click
        If Schriften.SelectedItem Is Nothing Then Exit Sub
        ' SelectionFont is Nothing when the selection mixes fonts, so the control's font serves as
        ' the base.
        Dim F As Font = If(RTB.SelectionFont, RTB.Font)
        RTB.SelectionFont = New Font(Schriften.SelectedItem.ToString, F.Size, F.Style)
        Schriften.Visible = False
        geändert = True
    End Sub

    ''' <summary>Toggles one style on the selection, keeping its other styles.</summary>
    Private Sub P_Stil_Click(ByVal sender As Object, ByVal e As EventArgs) Handles P_Bold.Click, P_Italic.Click, P_Underline.Click
        Dim F As Font = If(RTB.SelectionFont, RTB.Font)
        If sender Is P_Bold Then FStyle = FontStyle.Bold
        If sender Is P_Italic Then FStyle = FontStyle.Italic
        If sender Is P_Underline Then FStyle = FontStyle.Underline
        ' Xor flips only the chosen style. Example: Bold+Italic Xor Bold gives Italic.
        RTB.SelectionFont = New Font(F, F.Style Xor FStyle)
        geändert = True
    End Sub

    Private Sub P_Größe_Click(ByVal sender As Object, ByVal e As EventArgs) Handles P_Plus.Click, P_Minus.Click
        Dim F As Font = If(RTB.SelectionFont, RTB.Font)
        Dim S As Single = F.Size + CSng(IIf(sender Is P_Plus, 2, -2))
        ' Example: size 3 minus 2 gives 1 and is rejected, so the size never drops below 2.
        If S < 2 Then Exit Sub
        RTB.SelectionFont = New Font(F.FontFamily, S, F.Style)
        geändert = True
    End Sub

    Private Sub P_Farbe_Click(ByVal sender As Object, ByVal e As EventArgs) Handles P_FontColor.Click, P_Highlight.Click
        ' CommonColor is preloaded so the dialog starts from the current color; after OK the
        ' choice is read back from it.
        If sender Is P_FontColor Then CommonColor = RTB.SelectionColor Else CommonColor = RTB.SelectionBackColor
        If Farbauswahl.ShowDialog() <> DialogResult.OK Then Exit Sub
        If sender Is P_FontColor Then RTB.SelectionColor = CommonColor Else RTB.SelectionBackColor = CommonColor
        geändert = True
    End Sub

    Private Sub P_Ausrichten_Click(ByVal sender As Object, ByVal e As EventArgs) Handles P_Left.Click, P_Center.Click, P_Right.Click
        If sender Is P_Left Then RTB.SelectionAlignment = HorizontalAlignment.Left
        If sender Is P_Center Then RTB.SelectionAlignment = HorizontalAlignment.Center
        If sender Is P_Right Then RTB.SelectionAlignment = HorizontalAlignment.Right
        geändert = True
    End Sub
#End Region

#Region "Pinsel mit LockBits"
    ''' <summary>LockBits twin of MalPinsel_N: blends the brush stamp BTmp into BNeu.</summary>
    Private Sub MalPinsel_L(G As Graphics)
        ' Original position = (client position − margin) × SkalZtoO; taking RadZ off first gives
        ' the top-left corner of the stamp.
        XZO = SkalZtoO * (ZP.X - RadZ - RandXZ)
        YZO = SkalZtoO * (ZP.Y - RadZ - RandYZ)
        XMNeu = SkalZtoO * (ZP.X - RandXZ)
        YMNeu = SkalZtoO * (ZP.Y - RandYZ)
        XMD = XMNeu - XMAlt
        YMD = YMNeu - YMAlt
        ' Squared distances are compared, so no square root is needed. Example: a move of (3, 4)
        ' gives 25, which is skipped when LimitD2O is 36.
        If XMD * XMD + YMD * YMD < LimitD2O Then Exit Sub
        ' The stamp square is clipped to the picture, and RectO is the same area in stamp
        ' coordinates. Example: XZO = −5 and DiamO = 20 give RectZ.X = 0 with width 15, and
        ' RectO.X = 5.
        RectZ = Rectangle.Intersect(New Rectangle(XZO, YZO, DiamO, DiamO), RO)
        If RectZ.Width < 1 Or RectZ.Height < 1 Then Exit Sub
        RectO = New Rectangle(RectZ.X - XZO, RectZ.Y - YZO, RectZ.Width, RectZ.Height)
        ' Both are locked as 32bpp ARGB, so each pixel is 4 bytes stored blue, green, red, alpha,
        ' and rows are Stride bytes apart, padding included.
        DataO = BTmp.LockBits(RectO, ImageLockMode.ReadOnly, PixelFormat.Format32bppArgb)
        DataN = BNeu.LockBits(RectZ, ImageLockMode.ReadWrite, PixelFormat.Format32bppArgb)
        BytesO = DataO.Stride * RectO.Height
        BytesN = DataN.Stride * RectZ.Height
        ReDim FBAO(BytesO - 1)
        ReDim FBAN(BytesN - 1)
        Marshal.Copy(DataO.Scan0, FBAO, 0, BytesO)
        Marshal.Copy(DataN.Scan0, FBAN, 0, BytesN)
        For Y As Integer = 0 To RectZ.Height - 1
            For X As Integer = 0 To RectZ.Width - 1
                PosO = Y * DataO.Stride + 4 * X
                Pos = Y * DataN.Stride + 4 * X
                Dim A As Integer = FBAO(PosO + 3)
                ' Fully transparent stamp pixels leave the target untouched.
                If A = 0 Then Continue For
                Dim AN As Integer = FBAN(Pos + 3)
                ' Source-over alpha. Example: A = 128 over AN = 255 gives 128 + 255 × 127 \ 255 =
                ' 255.
                Dim AR As Integer = A + AN * (255 - A) \ 255
                For K As Integer = 0 To 2
                    ' Color = (Cs·A + Cd·AN·(255 − A)/255) / AR. Example: Cs = 200, Cd = 100, A =
                    ' 128, AN = 255 gives (25600 + 12700) \ 255 = 150.
                    FBAN(Pos + K) = CByte((FBAO(PosO + K) * A + FBAN(Pos + K) * AN * (255 - A) \ 255) \ Math.Max(1, AR))
                Next
                FBAN(Pos + 3) = CByte(AR)
            Next
        Next
        ' The bytes must be copied back before UnlockBits, because Scan0 is valid only while the
        ' bits are locked.
        Marshal.Copy(FBAN, 0, DataN.Scan0, BytesN)
        BTmp.UnlockBits(DataO)
        BNeu.UnlockBits(DataN)
        ' The last position moves only when a stamp was drawn, so slow moves add up until they
        ' pass the limit.
        XMAlt = XMNeu
        YMAlt = YMNeu
    End Sub

    ''' <summary>LockBits twin of Kopierpinsel_N: copies the brush area from BOri at QP into BNeu at ZP.</summary>
    Private Sub Kopierpinsel_L(ByVal G As Graphics)
        ' The source corner comes from QP and the target corner from ZP, both mapped into original
        ' pixels the same way.
        XQO = CInt(SkalZtoO * (QP.X - RadZ - RandXZ))
        YQO = CInt(SkalZtoO * (QP.Y - RadZ - RandYZ))
        XZO = CInt(SkalZtoO * (ZP.X - RadZ - RandXZ))
        YZO = CInt(SkalZtoO * (ZP.Y - RadZ - RandYZ))
        ' Both bitmaps are locked over RO and share one byte count, so BNeu must be
        ' 32bpp-compatible and at least as large as BOri.
        DataO = BOri.LockBits(RO, ImageLockMode.ReadOnly, PixelFormat.Format32bppArgb)
        DataN = BNeu.LockBits(RO, ImageLockMode.ReadWrite, PixelFormat.Format32bppArgb)
        BytesO = DataO.Stride * RO.Height
        ReDim FBAO(BytesO - 1)
        ReDim FBAN(BytesO - 1)
        Marshal.Copy(DataO.Scan0, FBAO, 0, BytesO)
        Marshal.Copy(DataN.Scan0, FBAN, 0, BytesO)
        For b As Integer = 0 To DiamO - 1
            For e As Integer = 0 To DiamO - 1
                ' With Kreis, pixels whose Dist value exceeds RadO are skipped; otherwise the
                ' distance is the larger axis offset from the center, giving a square brush.
                If Kreis Then
                    DistXY = Dist(e, b)
                    If DistXY > RadO Then Continue For
                Else
                    DistXY = Math.Max(Math.Abs(e - RadO), Math.Abs(b - RadO))
                End If
                ' Inside Grenze the full Deckkraft applies, and beyond it the value fades linearly
                ' over Ringdicke. Example: Deckkraft 200, Grenze 10, Ringdicke 5 and distance 12
                ' give 200 − 200 × 2 / 5 = 120, with Max clamping negatives to 0.
                If DistXY < Grenze Then
                    Alpha = Deckkraft
                Else
                    Alpha = CByte(Math.Max(0, Deckkraft - Deckkraft * (DistXY - Grenze) / Ringdicke))
                End If
                XO = e + XQO : YO = b + YQO : XZ = e + XZO : YZ = b + YZO
                ' Both the source and the target pixel must lie inside the picture, or the pixel
                ' is skipped.
                If Not RO.Contains(XO, YO) Then Continue For
                If Not RO.Contains(XZ, YZ) Then Continue For
                PosO = YO * DataO.Stride + 4 * XO
                PosZ = YZ * DataN.Stride + 4 * XZ
                ' Keeping the larger alpha means repeated strokes never lower coverage the target
                ' already has.
                Alpha = Math.Max(Alpha, FBAN(PosZ + 3))
                FBAN(PosZ) = FBAO(PosO) : FBAN(PosZ + 1) = FBAO(PosO + 1) : FBAN(PosZ + 2) = FBAO(PosO + 2)
                FBAN(PosZ + 3) = Alpha
            Next
        Next
        ' Copying back before unlocking writes the result into BNeu while Scan0 is still valid.
        Marshal.Copy(FBAN, 0, DataN.Scan0, BytesO)
        BOri.UnlockBits(DataO)
        BNeu.UnlockBits(DataN)
    End Sub
#End Region

End Class
