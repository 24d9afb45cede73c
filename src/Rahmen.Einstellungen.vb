' Sets up and tears down the main viewer window: loading restores settings from the program's
' registry subkey and reads the file-type table, and closing writes both back. The flag deutsch is
' set from the stored language first, because every later log line, message and tooltip is chosen
' from it. TypenEinlesen fills RAR and the parallel arrays TYP, PTP, AKT and VER from a text file
' in the user's app-data folder. TypenAusgeben writes RAR back to that file, with header lines
' that TypenEinlesen skips on the next start. PassMenuPanels, SpracheAnpassen and
' FenstergrößeÄndern re-lay out the menu panels, texts and window when the size or state changes.
Option Strict On
Option Explicit On

Imports System.Drawing.Imaging.ColorMatrix
Imports System.Drawing.Imaging
Imports System.IO
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D

Partial Public Class Rahmen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any exception in the steps below stops the remaining setup, shows a message box and falls
    ''' through to reset the cursor, so the form still opens with whatever was set up so far.
    ''' </summary>
    Private Sub MyBase_Load() Handles Me.Load
        Cursor = Cursors.WaitCursor
        Try
            Init()
            Left = RANDABSTAND
            Top = RANDABSTAND
            ' The subkey is opened writable but stays open only until the reads below are done.
            ' The language comes first: "0" means German, any other value English.
            subkey = rkey.OpenSubKey("Software\FastImageViewer", True)      ' Read permissible register values
            Sprache = CStr(subkey.GetValue("Sprache", "0"))
            deutsch = (Sprache = "0")

            If deutsch Then
                Kom = "Logprotokoll "
            Else
                Kom = "Log protocol "
            End If
            ' The first two log lines are a header: program name with version, then the current
            ' date and time.
            WriteProt(Kom & PROGNAME & " " & PROGVERSION, 0, "")
            WriteProt(CStr(Now), 0, "")

            If deutsch Then
                Kom = "Einlesen der letzten Einstellungen"
            Else
                Kom = "Reading of last Settings"
            End If
            WriteProt(Kom, 1, "B")

            RectProt = CStr(subkey.GetValue("RectProt", ""))
            RectAnp = CStr(subkey.GetValue("RectAnp", ""))
            RectAnpX = CStr(subkey.GetValue("RectKorr", ""))
            RectTypen = CStr(subkey.GetValue("RectTypen", ""))
            ' Registry defaults are strings, so CInt converts them; a non-numeric stored value
            ' throws and jumps to the Catch. The same value is copied into ImportBildExp.VB so
            ' both places use one size.
            SubNodeSize = CInt(subkey.GetValue("SubNodeSize", "100"))
            ImportBildExp.VB.SubNodeSize = SubNodeSize
            ThumbSize = CStr(subkey.GetValue("ThumbSize", "2"))
            SpeedVar = CStr(subkey.GetValue("Speedvar", "S"))
            ExpAlle = CStr(subkey.GetValue("ExpFilter", "N"))
            NoCDRom = CStr(subkey.GetValue("NoCDRom", "J"))
            Zeilensprung = CInt(subkey.GetValue("Zeilensprung", "1"))
            TreePath_Ein = CStr(subkey.GetValue("WorkDir", "C:\"))
            ' A leading "*" marks the work folder as user-specific, as for ClipOutDir below.
            TreeUser_Ein = TreePath_Ein.StartsWith("*")
            If TreeUser_Ein Then TreePath_Ein = TreePath_Ein.Substring(1)
            ' The frame colour is stored as text "r, g, b"; Token picks the n-th comma-separated
            ' field. The default "240, 240, 240" gives red 240, green 240, blue 240.
            RahmenColor = CStr(subkey.GetValue("RahmenColor", "240, 240, 240"))
            Dim rot As Int16 = CShort(Token(RahmenColor, 1, ","))
            Dim grün As Int16 = CShort(Token(RahmenColor, 2, ","))
            Dim blau As Int16 = CShort(Token(RahmenColor, 3, ","))
            BackColor = Color.FromArgb(rot, grün, blau)

            ' The user profile path is passed through BSlash when it has no trailing backslash; it
            ' serves as the default clipboard output folder.
            Dim UP As String = Environment.GetEnvironmentVariable("USERPROFILE")
            If Not UP.EndsWith("\") Then UP = BSlash(UP)
            ClipOutDir = CStr(subkey.GetValue("ClipOutDir", UP))
            ' An empty stored value also falls back to the profile folder, so the first-character
            ' check below always has a character to look at.
            If ClipOutDir = "" Then ClipOutDir = UP
            ClipOutUser = False                                         ' by default, no user-specific order
            ' Same "*" convention as the work folder, reversed in Me_FormClosing: "*D:\Clips\"
            ' gives ClipOutDir "D:\Clips\" with ClipOutUser True.
            If ClipOutDir.Substring(0, 1) = "*" Then
                ClipOutDir = ClipOutDir.Substring(1)
                ClipOutUser = True                                      ' read value user-specific
            End If

            ' Closed here because TypenEinlesen and the rest of the load no longer need the
            ' registry; Me_FormClosing reopens it to write.
            subkey.Close()

            TypenEinlesen()

            ' Outside the IDE, a second running process with the same name makes this instance
            ' show a hint and stop with End. This runs after the settings and types are read, so
            ' the message already uses the stored language.
            If Not RunningInIDE() Then
                Dim proc = System.Diagnostics.Process.GetProcessesByName(System.Diagnostics.Process.GetCurrentProcess.ProcessName)
                If proc.Length > 1 Then
                    If deutsch Then
                        Kom = "Nach Start über eine verknüpfte Datei weiter mit Diaschau oder Drag und Drop. " &
                        "Noch bessere Möglichkeiten bietet der programminterne Explorer (F3)."
                    Else
                        Kom = "After starting via an associated file continue with slide show or drag and drop. " &
                        "Even better possibilities offers the program-internal Explorer (F3)."
                    End If
                    MessageBox.Show(Kom, "Hinweis", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    GC.Collect()
                    End
                End If
            End If

            ' Switching TopMost on and off again brings the window to the front without leaving it
            ' always on top.
            TopMost = True              ' Erzwingen des Vordergrundes
            TopMost = False
            FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
            WindowState = FormWindowState.Normal

            Retuschieren = False
            ScalB = 1.0F
            RTB.Dock = DockStyle.Fill   ' RichTextBox an Form anpassen
            WBC.Dock = DockStyle.Fill   ' WebBrowser an Form anpassen
            ' The media player is sized by Bounds rather than Dock, one pixel smaller than the
            ' client area; FenstergrößeÄndern resizes it the same way.
            WMP.Bounds = New Rectangle(0, 0, ClientSize.Width - 1, ClientSize.Height - 1)
            PBX.Dock = DockStyle.Fill   ' PictureBox an Form anpassen
            RTB.Visible = False
            WBC.Visible = False
            WMP.Visible = False
            PBX.Visible = True
            ' The slide grid fills the client height minus the margin RANDABSTAND at the top and
            ' bottom.
            SlideGrid.Height = ClientSize.Height - (2 * RANDABSTAND)
            SlideGrid.Top = RANDABSTAND
            SlideGrid.Left = RANDABSTAND

            Intervall.Text = "3"        ' start interval for slideshow
            DateiNameParts("")

            Status.BackColor = M_Slideshow.BackColor
            Intervall.BackColor = M_Slideshow.BackColor

            AusgabeOption = 3           ' Standard format for cliboard-out
            Anzeige.Left = 0
            Anzeige.Top = 0

            ' With more than one entry in ProgPar, Verknüpfung handles the file given at start and
            ' the slide-show panel is shown. Otherwise SpracheAnpassen sets the texts and the
            ' start picture, and the panel stays hidden.
            If ProgPar.Length > 1 Then  ' Start mit direktem Laden eines Diaschau-Bildes oder einer anderen Datei
                Verknüpfung()
                M_Slideshow.Visible = True
            Else
                SpracheAnpassen()
                M_Slideshow.Visible = False
            End If

            OptionenPinsel.Auswahlpan = "P03"

            Farbe = Color.FromArgb(255, 0, 0)
            MausKo.Left = 0                                             ' TextBox 'Pointerkoordinaten' Darstellung
            MausKo.Top = ClientSize.Height - MausKo.Height

            If deutsch Then
                Kom = "Programm geladen. "
            Else
                Kom = "Program loaded. "
            End If
            WriteProt(Kom, 0, "G")
            WriteProt("", 0, "")

            SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
            SetStyle(ControlStyles.AllPaintingInWmPaint, True)
            SetStyle(ControlStyles.UserPaint, True)

        Catch ex As Exception
            If deutsch Then
                Kom = "Fehler beim Laden der Form" & vbNewLine & ex.Message
            Else
                Kom = "Error by load form" & vbNewLine & ex.Message
            End If
            MessageBox.Show(Kom, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Reads the file-type table into RAR and splits each line into four parallel arrays. Errors
    ''' are reported in a message box and leave the arrays as far as they got.
    ''' </summary>
    Private Sub TypenEinlesen()
        Try
            ' The default table beside the program is copied to the user's folder only when no
            ' user copy exists yet. The overwrite flag only matters if the file appears in
            ' between.
            If Not File.Exists(UserAppDataFIVTypen) Then                        ' FIVTypen.txt kopieren, falls es noch nicht existiert
                My.Computer.FileSystem.CopyFile(ExeDataFIVTypen, UserAppDataFIVTypen, True)
                If deutsch Then
                    Kom = "FIVTypen.txt wurde bereitgestellt"
                Else
                    Kom = "FIVTypen.txt has been provided"
                End If
                WriteProt(Kom, 1, "B")
                WriteProt(ExeDataFIVTypen, 0, "")
                WriteProt(" => " & UserAppDataFIVTypen, 0, "")
            End If
            Cursor = Cursors.WaitCursor
            If deutsch Then
                Kom = "Dateitypen einlesen"
            Else
                Kom = "Read file types"
            End If
            WriteProt(Kom, 0, "B")

            Dim aStream As System.IO.FileStream = New System.IO.FileStream(UserAppDataFIVTypen, System.IO.FileMode.Open)
            Dim aReader As System.IO.StreamReader = New System.IO.StreamReader(aStream)
            Dim zeile As String = ""
            ' Starting at -1 puts the first kept line at index 0. Each kept line grows RAR by one
            ' with ReDim Preserve, so ietyp ends as the last index.
            ietyp = -1
            Do
                zeile = aReader.ReadLine
                If zeile Is Nothing Then Exit Do
                ' Lines shorter than four characters, such as the blank line after the header, are
                ' dropped. Lines starting "Pro" or "Zei" are the "Programm=" and "Zeitstempel="
                ' headers that TypenAusgeben writes.
                If zeile.Length >= 4 Then
                    If zeile.Substring(0, 3) = "Pro" Then Continue Do   ' skip 'Programm'
                    If zeile.Substring(0, 3) = "Zei" Then Continue Do   ' skip 'Zeitstempel'
                    ietyp = ietyp + 1
                    ReDim Preserve RAR(ietyp)
                    RAR(ietyp) = zeile
                End If
            Loop
            aReader.Close()
            ' The four arrays share RAR's length and index, so entry ix of each describes the same
            ' type.
            ReDim TYP(RAR.Length - 1)           ' Extension / Suffix
            ReDim PTP(RAR.Length - 1)           ' Typebeschreibung
            ReDim AKT(RAR.Length - 1)           ' active or not
            ReDim VER(RAR.Length - 1)           ' Versatz byte für Fingerprint

            For ix As Integer = 0 To RAR.Length - 1
                ' Fields are separated by "|": extension, description, active flag, offset. A line
                ' "Jpg|Picture|1|0" gives TYP "jpg", PTP "Picture", AKT 1 and VER 0. The extension
                ' is lowercased. A non-numeric third or fourth field throws and ends the loop in
                ' the Catch.
                TYP(ix) = Token(RAR(ix), 1, "|").ToLower
                PTP(ix) = Token(RAR(ix), 2, "|")
                AKT(ix) = CInt(Token(RAR(ix), 3, "|"))
                VER(ix) = CInt(Token(RAR(ix), 4, "|"))
            Next ix
        Catch ex As Exception
            If deutsch Then
                Kom = "Fehler bei Einlesen Typen" & vbNewLine & ex.Message
            Else
                Kom = "Error by Einlesen Typen" & vbNewLine & ex.Message
            End If
            MessageBox.Show(Kom, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Rewrites the user's type file from RAR. The lines are written exactly as they stand in RAR;
    ''' TYP, PTP, AKT and VER are not written back.
    ''' </summary>
    Private Sub TypenAusgeben()
        Dim i As Integer = 0
        Dim bWriter As System.IO.StreamWriter = Nothing
        Try
            Cursor = Cursors.WaitCursor
            bWriter = New System.IO.StreamWriter(UserAppDataFIVTypen)
            ' These two header lines plus the blank line are exactly what TypenEinlesen skips when
            ' reading.
            bWriter.WriteLine("Programm=" & PROGNAME & " " & PROGVERSION)
            bWriter.WriteLine("Zeitstempel=" & CStr(Now))
            bWriter.WriteLine("")
            For i = 0 To RAR.Length - 1
                bWriter.WriteLine(RAR(i))
            Next
        Catch ex As Exception
            If deutsch Then
                Kom = "Fehler bei ParameterToFile" & vbNewLine & ex.Message
            Else
                Kom = "Error by ParameterToFile" & vbNewLine & ex.Message
            End If
            MessageBox.Show(Kom, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Stop)
        Finally
            ' Closing in Finally releases the file even when writing fails partway.
            If bWriter IsNot Nothing Then bWriter.Close()
        End Try
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Panels are anchored to the bottom edge and chained right to left. With a client width of
    ''' 1000, an M_Slideshow width of 200 and an M_TXT width of 150, M_Slideshow starts at 800,
    ''' M_TXT at 650, and M_RTF ends at 650.
    ''' </summary>
    Private Sub PassMenuPanels()                    ' Menüpanels zur Größe des Rahmens

        M_Slideshow.Top = ClientSize.Height - M_Slideshow.Height
        M_Slideshow.Left = ClientSize.Width - M_Slideshow.Width
        M_TXT.Top = ClientSize.Height - M_TXT.Height
        M_TXT.Left = M_Slideshow.Left - M_TXT.Width
        M_RTF.Top = ClientSize.Height - M_RTF.Height
        M_RTF.Left = M_TXT.Left - M_RTF.Width
        M_PIX.Top = ClientSize.Height - M_PIX.Height
        M_DEL.Top = ClientSize.Height - M_DEL.Height

        ' M_PIX and M_DEL share one slot: left of the slide-show panel while it is visible,
        ' otherwise flush with the right edge.
        If M_Slideshow.Visible Then                                             ' Das Panel M_Slideshow ist sichtbar
            M_PIX.Left = M_Slideshow.Left - M_PIX.Width
            M_DEL.Left = M_Slideshow.Left - M_DEL.Width
        Else
            M_PIX.Left = ClientSize.Width - M_PIX.Width
            M_DEL.Left = ClientSize.Width - M_DEL.Width
        End If

        ' The font panel sits directly above M_RTF, left-aligned with it, and gets a fixed size.
        Schriften.Top = M_RTF.Top - Schriften.Height
        Schriften.Left = M_RTF.Left
        Schriften.Width = 169
        Schriften.Height = 210

    End Sub
    ''' <summary>
    ''' Sets the title, tooltips and grid headers in the chosen language. The start picture BOri is
    ''' only replaced while no file is loaded (DateiName empty), so a shown image is kept. BOriToPBX
    ''' then puts BOri into the picture box.
    ''' </summary>
    Public Sub SpracheAnpassen()
        If deutsch Then
            Text = "FastImageViewer      " &
            "Mit Rechtsklick zum Vollbild und zurück      " &
            "Mit 'Esc' zurück zum Startbild"
            ToolTip1.SetToolTip(Rotation, "Um 90 Grad nach rechts drehen")
            ToolTip1.SetToolTip(Resolution, "Auflösung, Größe")
            ToolTip1.SetToolTip(Zuschneiden, "Bild zuschneiden")
            ToolTip1.SetToolTip(Grauwerte, "Farbe => Grauwerte")
            ToolTip1.SetToolTip(Invertieren, "Foto invertieren")
            ToolTip1.SetToolTip(Verbessern, "Bild verbessern")
            ToolTip1.SetToolTip(Retusche, "Bild retuschieren")
            ToolTip1.SetToolTip(Pinsel, "Auf das Bild malen")
            ToolTip1.SetToolTip(Ori, "Rückgängig machen")
            ToolTip1.SetToolTip(Neu, "Wieder herstellen")
            ToolTip1.SetToolTip(LöschenP, "Papierkorb")
            ToolTip1.SetToolTip(SpeichernP, "Datei ausgeben")
            ToolTip1.SetToolTip(P_Fonts, "Schriftart")
            ToolTip1.SetToolTip(P_Bold, "Schrifttyp Fett")
            ToolTip1.SetToolTip(P_Italic, "Schrifttyp Schrägschrift")
            ToolTip1.SetToolTip(P_Underline, "Schrifttyp Unterstrichen")
            ToolTip1.SetToolTip(P_Plus, "Schrift vergrößern")
            ToolTip1.SetToolTip(P_Minus, "Schrift verkleinern")
            ToolTip1.SetToolTip(P_FontColor, "Schriftfarbe")
            ToolTip1.SetToolTip(P_Highlight, "Schrift hervorheben")
            ToolTip1.SetToolTip(P_Left, "Absatz linksbündig")
            ToolTip1.SetToolTip(P_Center, "Absatz zentriert")
            ToolTip1.SetToolTip(P_Right, "Absatz rechtsbündig")
            ToolTip1.SetToolTip(Ausschneiden, "Text heraus schneiden")
            ToolTip1.SetToolTip(Kopieren, "Text kopieren")
            ToolTip1.SetToolTip(Einfügen, "Text einfügen")
            ToolTip1.SetToolTip(Undo, "Rückgängig machen")
            ToolTip1.SetToolTip(ReDo, "Wieder herstellen")
            ToolTip1.SetToolTip(Ersetzen, "Suchen / Ersetzen")
            ToolTip1.SetToolTip(Löschen, "Datei löschen")
            ToolTip1.SetToolTip(Speichern, "Datei ausgeben")
            ToolTip1.SetToolTip(Zurück, "Vorhergehendes Bild")
            ToolTip1.SetToolTip(Vorwärts, "Folgendes Bild")
            ToolTip1.SetToolTip(Intervall, "Sekunden für automatisches Weiterschalten")
            ToolTip1.SetToolTip(Mode, "Automatisch / Individuell")
            ToolTip1.SetToolTip(WinSize, "Vollbild / Fenster")

            SlideGrid.Columns(0).HeaderText = "Lfd. Nr"
            SlideGrid.Columns(1).HeaderText = "Vollständiger Dateiname"

            If DateiName = "" Then BOri = My.Resources.BGD_B
            TitelEntsch = "Entscheidung"
        Else
            Text = "FastImageViewer      " &
            "Use right-click to full screen and back      " &
            "With 'Esc' back to start screen"
            ToolTip1.SetToolTip(Rotation, "Turn 90 degrees to the right")
            ToolTip1.SetToolTip(Resolution, "Resolution, size")
            ToolTip1.SetToolTip(Zuschneiden, "Image cut")
            ToolTip1.SetToolTip(Grauwerte, "Colors to grayscale")
            ToolTip1.SetToolTip(Invertieren, "Invert image")
            ToolTip1.SetToolTip(Retusche, "Image retuch")
            ToolTip1.SetToolTip(Pinsel, "Painting on Image")
            ToolTip1.SetToolTip(Verbessern, "Image improve")
            ToolTip1.SetToolTip(Ori, "UnDo")
            ToolTip1.SetToolTip(Neu, "ReDo")
            ToolTip1.SetToolTip(LöschenP, "Trash")
            ToolTip1.SetToolTip(SpeichernP, "Save file")
            ToolTip1.SetToolTip(P_Fonts, "Select Font")
            ToolTip1.SetToolTip(P_Bold, "Fonttype bold")
            ToolTip1.SetToolTip(P_Italic, "Fonttype italic")
            ToolTip1.SetToolTip(P_Underline, "Fonttype underline")
            ToolTip1.SetToolTip(P_Plus, "Increase font size")
            ToolTip1.SetToolTip(P_Minus, "Decrease font size")
            ToolTip1.SetToolTip(P_FontColor, "Font color")
            ToolTip1.SetToolTip(P_Highlight, "Highlight text")
            ToolTip1.SetToolTip(P_Left, "Paragraph left-aligned")
            ToolTip1.SetToolTip(P_Center, "Paragraph centered")
            ToolTip1.SetToolTip(P_Right, "Paragraph right-aligned")
            ToolTip1.SetToolTip(Ausschneiden, "Cut text")
            ToolTip1.SetToolTip(Kopieren, "Copy text")
            ToolTip1.SetToolTip(Einfügen, "Insert text")
            ToolTip1.SetToolTip(Undo, "UnDo")
            ToolTip1.SetToolTip(ReDo, "ReDo")
            ToolTip1.SetToolTip(Ersetzen, "Search / Replace")
            ToolTip1.SetToolTip(Löschen, "Delete file")
            ToolTip1.SetToolTip(Speichern, "Save file")
            ToolTip1.SetToolTip(Zurück, "Previous image")
            ToolTip1.SetToolTip(Vorwärts, "Next image")
            ToolTip1.SetToolTip(Intervall, "Seconds for automatic switching")
            ToolTip1.SetToolTip(Mode, "Automatic / Individual")
            ToolTip1.SetToolTip(WinSize, "Full screen / Window")

            SlideGrid.Columns(0).HeaderText = "Nr."
            SlideGrid.Columns(1).HeaderText = "Full filename"

            If DateiName = "" Then BOri = My.Resources.BGE_B
            TitelEntsch = "Decision"
        End If
        BOriToPBX()
        Refresh()

    End Sub

    ''' <summary>
    ''' On close, a possibly changed file triggers the save question. The flag is cleared first, and
    ''' Kom holds the question text when Entscheiden is shown. Only a yes answer opens the Ausgeben
    ''' dialog. After that, the type table and the settings are saved.
    ''' </summary>
    Private Sub Me_FormClosing(ByVal sender As Object,
    ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If geändert Then
            geändert = False
            If deutsch Then
                Kom = "Die aktuelle Datei könnte geändert worden sein." & vbNewLine & vbNewLine &
                "Wollen Sie speichern?"
            Else
                Kom = "The current file could have been changed." & vbNewLine & vbNewLine &
                "Do you want to save?"
            End If
            Entscheiden.ShowDialog()                ' Abfrage, ob die letzte Änderung gespeichert werden soll
            If AntwortJa Then
                Ausgeben.ShowDialog()
            End If
        End If
        TypenAusgeben()

        ' Writes the settings back to the same subkey that MyBase_Load reads from.
        subkey = rkey.OpenSubKey("Software\FastImageViewer", True)
        subkey.SetValue("Sprache", Sprache)
        subkey.SetValue("RectProt", RectProt)
        subkey.SetValue("RectTypen", RectTypen)
        subkey.SetValue("SubNodeSize", CStr(SubNodeSize))
        subkey.SetValue("ThumbSize", ThumbSize)
        subkey.SetValue("Speedvar", SpeedVar)
        subkey.SetValue("ExpFilter", ExpAlle)
        subkey.SetValue("NoCDRom", NoCDRom)
        ' Zeilensprung is passed as an Integer and so is stored as a registry DWORD. MyBase_Load
        ' reads it with CInt, which accepts that as well as the string default.
        subkey.SetValue("Zeilensprung", Zeilensprung)
        ' IIf puts the "*" back in front of a user-specific folder, so MyBase_Load can strip it
        ' again and restore the user flag.
        subkey.SetValue("WorkDir", IIf(TreeUser_Ein, "*" & TreePath_Ein, TreePath_Ein))
        subkey.SetValue("ClipOutDir", IIf(ClipOutUser, "*" & ClipOutDir, ClipOutDir))
        subkey.Close()

    End Sub

    ''' <summary>
    ''' Returns to the start view: the start picture in the current language, no clipboard output,
    ''' no file name, and all other viewers and menu panels hidden. The picture box is not redrawn
    ''' here.
    ''' </summary>
    Public Sub Startansicht()               ' Anzeige Picturebox vor den anderen Controls
        If deutsch Then
            BOri = My.Resources.BGD_B
        Else
            BOri = My.Resources.BGE_B
        End If
        ClipAusgabe = False
        DateiNameParts("")
        RTB.Visible = False
        WBC.Visible = False
        WMP.Visible = False
        M_Slideshow.Visible = False
        M_PIX.Visible = False
        M_RTF.Visible = False
        M_TXT.Visible = False
    End Sub

    ''' <summary>
    ''' Toggles between the bordered normal window and a borderless maximized window. In full screen
    ''' the log window Protokoll is minimized; it is restored on the way back. The WinSize button
    ''' icon shows the state it switches to next.
    ''' </summary>
    Private Sub FenstergrößeÄndern()            ' Änderung zwischen Startfenstergröße und Vollbildgröße
        ' The font panel is hidden first because PassMenuPanels moves M_RTF, which it is
        ' positioned against.
        Schriften.Visible = False
        If WindowState = FormWindowState.Maximized Then
            FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
            WindowState = FormWindowState.Normal
            WinSize.Image = My.Resources.Ful
            WMP.Bounds = New Rectangle(0, 0, ClientSize.Width - 1, ClientSize.Height - 1)
            If deutsch Then
                Kom = "Ansicht umschalten auf Normalbild"
            Else
                Kom = "Switch view to windows state normal"
            End If
            WriteProt(Kom, 0, "G")
            Protokoll.WindowState = System.Windows.Forms.FormWindowState.Normal
        Else
            Protokoll.WindowState = System.Windows.Forms.FormWindowState.Minimized
            FormBorderStyle = Windows.Forms.FormBorderStyle.None
            WindowState = FormWindowState.Maximized
            WinSize.Image = My.Resources.Win
            ' In full screen the player is sized from SCREENWIDTH and SCREENHEIGHT rather than
            ' from the client area.
            WMP.Bounds = New Rectangle(0, 0, SCREENWIDTH - 1, SCREENHEIGHT - 1)

            If deutsch Then
                Kom = "Ansicht umschalten auf Vollbild"
            Else
                Kom = "Switch view to full screen"
            End If
            WriteProt(Kom, 0, "G")
        End If
        ' After either switch, the picture is redrawn for the new size, RegsToWin runs, and the
        ' menu panels are re-anchored to the new client edges.
        BOriToPBX()
        RegsToWin()
        PassMenuPanels()

    End Sub


End Class
