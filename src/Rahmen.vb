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
    ''' Each entry separated by ';' has four '|' fields: extension, kind (Pixel, Vektor or Text) and
    ''' two numeric flags. Keep exactly four fields per entry, since a missing separator shifts
    ''' every later field of that entry. The first flag is 0 for .jpeg and .tiff and 1 for every
    ''' other extension.
    ''' </summary>
    Public Const DEFTYP As String = ".bmp|Pixel|1|0;.gif|Pixel|1|0;.jpg|Pixel|1|0;.jpeg|Pixel|0|0;.png|Pixel|1|0;.tif|Pixel|1|0;.tiff|Pixel|0|0;.pdf|Vektor|1|0;.rtf|Text|1|0;.txt|Text|1|0;.html|Text|1|0;.xml|Text|1|0"

    ''' <summary>
    ''' Declare with Alias "FindWindowA" binds the ANSI entry point, so both strings are marshalled
    ''' as ANSI. Passing Nothing for either argument leaves that criterion unchecked.
    ''' </summary>
    Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As String) As Long
    ''' <summary>
    ''' SendMessage blocks until the target window's procedure has handled the message.
    ''' </summary>
    Declare Function SendMessage Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal msg As Int32, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr

    ''' <summary>
    ''' Field initializers run before the constructor body, so this is filled before
    ''' InitializeComponent. Element 0 is the program path, and real arguments start at index 1.
    ''' </summary>
    Private ProgPar() As String = System.Environment.GetCommandLineArgs()

    Private iwidth As Double
    Private iheight As Double
    Private bezugh As Integer = 0
    Private bezugw As Integer = 0
    Private BtoH_F As Double = 0.0
    Private BtoH_C As Double = 0.0
    Private OrientierungN As String
    ''' <summary>
    ''' A VB array bound is the highest index, so this holds two elements, 0 and 1.
    ''' </summary>
    Private ColsA() As String = New String(1) {}
    ''' <summary>
    ''' Bound 10 gives eleven rectangles, indices 0 to 10, and HSRect below matches that size.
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
    Private haltezeit As String = "3"
    Private FStyle As FontStyle
#End Region

    ''' <summary>
    ''' InitializeComponent must run first, because every WithEvents control field is Nothing until
    ''' it does.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base Dispose still runs if disposing the components throws.
        ' Components are released only when disposing is True, not on the finalizer path.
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
    ''' Because these are WithEvents fields, assigning a new control to one detaches its Handles
    ''' methods from the old instance and attaches them to the new one. Setting a field to Nothing
    ''' leaves its handlers unattached.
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
    ''' <summary>
    ''' As an ActiveX control, this requires Windows Media Player to be registered on the machine
    ''' and the form to run on an STA thread.
    ''' </summary>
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

End Class
