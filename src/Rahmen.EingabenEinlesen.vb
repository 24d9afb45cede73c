' Handles the main window's input and file loading: function keys, and hotspot clicks on the start
' screen, toggle the help, type, import, log and info windows, switch the language, and move
' images to and from the clipboard. Files reach Einlesen either through DateiGewählt or through
' Verknüpfung, which rebuilds a path from the program arguments. Both first offer to save when
' geändert is set. Einlesen accepts a file only if its extension is an active entry in TYP and
' AKT, then hides every viewer and shows the one that matches DateiProtoTyp. Kom is the shared
' message buffer read by Entscheiden and WriteProt, and deutsch selects the language of every
' message.
Partial Public Class Rahmen
    Inherits Form

#Region "Deklarationen"

#End Region

#Region "Rahmen abstecken"
    ''' <summary>
    ''' Resizes Anzeige to a 200 by 150 client area scaled to this form's height, then paints a
    ''' black band at the top and bottom edges of a fresh bitmap and uses it as Anzeige's
    ''' background.
    ''' </summary>
    Private Sub TestAnzeige()
        Dim SW, SH, L, T, Bw, Bh As Integer
        Dim KBMP As Bitmap
        Dim KG As Graphics
        Dim KR As Rectangle
        Dim rf As Single
        Anzeige.Visible = True
        ' L is the width of one side border, taken as half the difference between the outer and
        ' client widths. For example, 216 minus 200 gives 8. Assigning a Double to an Integer
        ' rounds, so an odd difference rounds to an even value.
        L = 0.5 * (Anzeige.Width - Anzeige.ClientSize.Width)
        ' T is the top border, meaning the vertical non-client height minus the bottom border L.
        ' For example, 189 minus 150 minus 8 gives 31.
        T = Anzeige.Height - Anzeige.ClientSize.Height - L
        ' rf scales the 200 by 150 base size to the form's client height relative to 600. For
        ' example, a client height of 900 gives rf = 1.5 and an Anzeige width of 300 + 2·L.
        rf = CSng(ClientSize.Height / 600)
        Anzeige.Width = rf * 200 + L + L
        Anzeige.Height = rf * 150 + L + T
        ' Kopie des Originalbildes: KBMP, KG -> Graphik-Objekt des Kopie
        KBMP = New Bitmap(Anzeige.ClientSize.Width, Anzeige.ClientSize.Height)
        KG = Graphics.FromImage(KBMP)
        ' The old background bitmap is disposed before it is replaced, so each call releases the
        ' previous one.
        If Anzeige.BackgroundImage IsNot Nothing Then Anzeige.BackgroundImage.Dispose()
        ' The bands are a quarter of RandXZ and RandYZ. For example, RandXZ = 40 gives Bw = 10, so
        ' each band is inset 10 pixels from both sides.
        Bw = 0.25 * RandXZ
        Bh = 0.25 * RandYZ
        SW = Anzeige.ClientSize.Width
        SH = Anzeige.ClientSize.Height
        ' oben
        KR = New Rectangle(Bw, 0, SW - (2 * Bw), Bh)
        KG.FillRectangle(Brushes.Black, KR)
        Anzeige.BackgroundImage = KBMP
        ' unten
        KR = New Rectangle(Bw, SH - Bh, SW - (2 * Bw), Bh)
        KG.FillRectangle(Brushes.Black, KR)
        Anzeige.BackgroundImage = KBMP
        ' weg mit dem Bild
        Anzeige.Image = Nothing
        KG.Dispose()
    End Sub
#End Region

#Region "Eingaben"

    Private Sub WinSize_Click(ByVal sender As Object, ByVal e As EventArgs) Handles WinSize.Click

        FenstergrößeÄndern()

    End Sub

    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown

        KeyAction(e)

    End Sub

    Private Sub RTB_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles RTB.KeyDown

        ' Every key, including navigation and function keys, marks the text as changed. That is
        ' why the prompt says it could have been changed. The form previews every key and runs
        ' KeyAction itself.
        If RTB.Visible Then geändert = True

    End Sub


    ''' <summary>
    ''' Shared key handler for the form. The key checks are independent Ifs, and a single KeyCode
    ''' matches at most one of them.
    ''' </summary>
    Public Sub KeyAction(ByVal e As KeyEventArgs)

        ' No key is handled while Retuschieren or Malen is set.
        If Retuschieren Then Exit Sub
        If Malen Then Exit Sub

        If e.KeyCode = Keys.Escape Then                 ' Escape, Rechteck löschen
            ' Escape acts only when a pixel image, a text file or clipboard output is showing.
            ' Other file kinds ignore it.
            If (DateiProtoTyp = "Pixel") Or (DateiProtoTyp = "Text") Or (ClipAusgabe) Then
                If geändert Then
                    ' The flag is cleared before the question, so a second Escape does not ask
                    ' again, whatever the answer.
                    geändert = False
                    If deutsch Then
                        Kom = "Die aktuelle Datei könnte geändert worden sein." & vbCrLf & vbCrLf & "Wollen Sie speichern?"
                    Else
                        Kom = "The current file could have been changed." & vbCrLf & vbCrLf & "Do you want to save?"
                    End If
                    Entscheiden.ShowDialog()
                    If AntwortJa Then
                        Ausgeben.ShowDialog()
                    End If
                End If
                ' The order matters: return to the start view, redraw BOri, apply the window
                ' settings, then clear the file name parts so that Hotspots reacts again.
                Startansicht()
                BOriToPBX()
                RegsToWin()
                DateiNameParts("")
            End If
        End If
        If e.KeyCode = Keys.F1 Then  ' Hilfe wird geöffnet, F1(gedrückt)
            If Hilfe.Visible = False Then
                hilfecode = "0."
                Hilfe.Show()
            Else
                Hilfe.Close()
            End If
        End If
        If e.KeyCode = Keys.F2 Then  ' Typen wird geöffnet, F2(gedrückt)
            If Typen.Visible = False Then
                Typen.ShowDialog()
                ' After the type dialog closes, the slide list is refilled only if a file name has
                ' been set, because the active types may have changed.
                If Not DateiName Is Nothing Then SlideGridFüllen()
            Else
                Typen.Close()
            End If
        End If
        If e.KeyCode = Keys.F3 Then  ' Import wird geöffnet, F3(gedrückt)
            If ImportBildExp.Visible = False Then
                ImportBildExp.Show()
            Else
                ImportBildExp.Close()
            End If
        End If
        If e.KeyCode = Keys.F4 Then  ' Prot wird geöffnet, F4(gedrückt)
            ' F4 toggles the log between minimized and normal. When it is restored it is also kept
            ' on top.
            If Protokoll.WindowState = FormWindowState.Minimized Then
                Protokoll.WindowState = FormWindowState.Normal
                Protokoll.TopMost = True
            Else
                Protokoll.WindowState = FormWindowState.Minimized
            End If
        End If
        If e.KeyCode = Keys.F5 Then    ' Sprache wechseln, F5 (gedrückt)
            ' Sprache "0" means German and "1" means English. deutsch is derived from Sprache
            ' afterwards, so the two stay consistent.
            If deutsch Then
                Sprache = "1"
            Else
                Sprache = "0"
            End If
            deutsch = (Sprache = "0")
            SpracheAnpassen()
            If deutsch Then
                Kom = "Die Sprache wurde auf Deutsch umgeschaltet"
            Else
                Kom = "The language switched to English"
            End If
            WriteProt(Kom, 1, "G")
            Protokoll.WindowState = FormWindowState.Normal
            Console.Beep(FRQ, DUR)
        End If
        If e.KeyCode = Keys.F6 Then    ' Programm Info, F6 (gedrückt)
            If ProgInfo.Visible = False Then
                ProgInfo.ShowDialog()
            Else
                ProgInfo.Close()
            End If
        End If
        If e.KeyCode = Keys.F7 Then   ' Einlesen des Clipboard-Bildes, F7 (gedrückt)
            DateiNameParts("")
            GetClipboardImage()
        End If
        If e.KeyCode = Keys.F8 Then   ' Kopieren Bild in Windows Clipboard
            ' F8 does nothing when no bitmap is loaded.
            If Not BOri Is Nothing Then  ' ausgabe bei bitmap ungleich nothing
                Clipboard.SetDataObject(BOri)
                If deutsch Then
                    Kom = "Bild wurde in Windows-Zwischenablage ausgegeben"
                Else
                    Kom = "Image was send to Windows clipboard"
                End If
                WriteProt(Kom, 0, "B")
            End If
        End If
        ' F9 works only together with Shift. After confirmation it deletes the user copy of the
        ' type table and rebuilds it with TypenEinlesen. Declining leaves the table untouched.
        If (e.KeyCode = Keys.F9) And (e.Shift) Then
            If deutsch Then
                Kom = "Die Beschreibung der Dateitypen (F2) wird aktualisiert." & vbCrLf &
                          "Dabei gehen individuelle Anpassungen verloren." & vbCrLf & vbCrLf &
                          "Ausführen?"
            Else
                Kom = "The description of file types (F2) is updated." & vbCrLf &
                          "Individual adjustments are lost." & vbCrLf & vbCrLf &
                          "Do you want to execute?"
            End If
            Entscheiden.ShowDialog()
            If Not AntwortJa Then Exit Sub
            My.Computer.FileSystem.DeleteFile(UserAppDataFIVTypen)
            TypenEinlesen()
        End If
    End Sub

    ''' <summary>
    ''' Mouse counterpart of KeyAction for the start screen. Each of the nine HSRect areas maps to
    ''' one function, and the areas are tested independently.
    ''' </summary>
    Private Sub Hotspots(ByVal location As Point)

        ' Hotspots work only while no file is loaded. In VB a Nothing string compares equal to "",
        ' so an unset DateiName also passes.
        If DateiName <> "" Then Exit Sub
        If HSRect(0).Contains(location) Then                 ' help
            If Hilfe.Visible = False Then
                hilfecode = "0."
                Hilfe.Show()
            Else
                Hilfe.Close()
            End If
        End If
        ' Areas 0 and 1 both toggle the help window.
        If HSRect(1).Contains(location) Then                 ' Hilfe1
            If Hilfe.Visible = False Then
                hilfecode = "0."
                Hilfe.Show()
            Else
                Hilfe.Close()
            End If
        End If
        If HSRect(2).Contains(location) Then                 ' Typen
            ' Unlike F2, this hotspot only opens the type dialog and never closes it.
            If Not Typen.Visible Then
                Typen.ShowDialog()
                If Not DateiName Is Nothing Then SlideGridFüllen()
            End If
        End If
        If HSRect(3).Contains(location) Then                 ' Import
            If ImportBildExp.Visible = False Then
                ImportBildExp.Show()
            Else
                ImportBildExp.Close()
            End If
        End If
        If HSRect(4).Contains(location) Then                 ' Protokoll
            If Protokoll.WindowState = FormWindowState.Minimized Then
                Protokoll.WindowState = FormWindowState.Normal
                ' Setting TopMost and then clearing it brings the log to the front without leaving
                ' it above other windows.
                Protokoll.TopMost = True
                Protokoll.TopMost = False
            Else
                Protokoll.WindowState = FormWindowState.Minimized
            End If
        End If
        If HSRect(5).Contains(location) Then                 ' Sprache
            If deutsch Then
                Sprache = "1"
            Else
                Sprache = "0"
            End If
            deutsch = (Sprache = "0")
            SpracheAnpassen()
            If deutsch Then
                Kom = "Die Sprache wurde auf Deutsch umgeschaltet"
            Else
                Kom = "The language has been switched to English"
            End If
            WriteProt(Kom, 1, "G")
            Protokoll.WindowState = FormWindowState.Normal
            Console.Beep(FRQ, DUR)
        End If
        ' Unlike F6, this hotspot only opens the info dialog.
        If HSRect(6).Contains(location) Then                 ' Info
            If ProgInfo.Visible = False Then
                ProgInfo.ShowDialog()
            End If
        End If
        If HSRect(7).Contains(location) Then                 ' Import2
            DateiNameParts("")
            GetClipboardImage()
        End If
        If HSRect(8).Contains(location) Then                 ' Export
            If Not BOri Is Nothing Then  ' ausgabe bei bitmap ungleich nothing
                Clipboard.SetDataObject(BOri)
                If deutsch Then
                    Kom = "Bild wurde in Windows-Zwischenablage ausgegeben"
                Else
                    Kom = "Image was output to Windows clipboard"
                End If
                WriteProt(Kom, 0, "B")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads a file chosen in the slide list. With an empty Gewählt the current DateiName is
    ''' reloaded.
    ''' </summary>
    Public Sub DateiGewählt(Optional ByVal Gewählt As String = "")

        If geändert Then
            geändert = False
            If deutsch Then
                Kom = "Die aktuelle Datei könnte geändert worden sein." & vbCrLf & vbCrLf & "Wollen Sie speichern?"
            Else
                Kom = "The current file could have been changed." & vbCrLf & vbCrLf & "Do you want to save?"
            End If
            Entscheiden.ShowDialog()
            ' Choosing to save abandons loading the selected file. It must be selected again
            ' afterwards; the slide list stays on the shown file.
            If AntwortJa Then
                Ausgeben.ShowDialog()
                SlideGridFüllen()
                Exit Sub
            End If
        End If
        ' DateiNameParts sets DateiName and the type fields that Einlesen reads. It must run
        ' before Einlesen.
        If Gewählt <> "" Then DateiNameParts(Gewählt)
        M_Slideshow.Visible = True
        Einlesen(DateiName)
        SlideGridFüllen()
        Focus()

    End Sub

    ''' <summary>
    ''' A right click in the text box toggles the window size, matching the right-click hint in the
    ''' title bar.
    ''' </summary>
    Private Sub RTB_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles RTB.MouseDown

        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            FenstergrößeÄndern()
        End If

    End Sub

    ''' <summary>
    ''' Opens the file passed on the command line. Like DateiGewählt, choosing to save stops the
    ''' load.
    ''' </summary>
    Private Sub Verknüpfung()

        If geändert Then
            geändert = False
            If deutsch Then
                Kom = "Die aktuelle Datei könnte geändert worden sein." & vbCrLf & vbCrLf & "Wollen Sie speichern?"
            Else
                Kom = "The current file could have been changed." & vbCrLf & vbCrLf & "Do you want to save?"
            End If
            Entscheiden.ShowDialog()
            If AntwortJa Then
                Ausgeben.ShowDialog()
                Exit Sub
            End If
        End If

        Try
            Dim PN As String
            ' ProgPar(0) is skipped, and the remaining elements are joined with single spaces to
            ' rebuild a path that was split at its spaces. For example, {exe, "My", "Pics.jpg"}
            ' gives "My Pics.jpg". With fewer than two elements, ProgPar(1) throws and the Catch
            ' shows a message box.
            PN = ProgPar(1)
            For I As Integer = 2 To ProgPar.Length - 1
                PN = PN & " " & ProgPar(I)
            Next
            DateiNameParts(PN)
            If deutsch Then
                Kom = "Per Verknüpfung übergeben " & DateiName
            Else
                Kom = "Passed by Association " & DateiName
            End If
            WriteProt(Kom, 1, "B")
            M_Slideshow.Visible = True
            Einlesen(DateiName)
            SlideGridFüllen()
            Focus()
        Catch Fehler As Exception
            If deutsch Then Kom = "Fehler beim Laden der Form" & vbCrLf & Fehler.Message Else Kom = "Error by load form" & vbCrLf & Fehler.Message
            MessageBox.Show(Kom, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try

    End Sub

    ''' <summary>
    ''' Ends every process with the given name. Failures, such as a process that has already exited
    ''' or access being denied, are ignored, so the loop always continues.
    ''' </summary>
    Private Sub KillReader(ByVal name As String)

        For Each P As Process In Process.GetProcessesByName(name)
            Try
                P.Kill()
            Catch
            End Try
        Next

    End Sub

    ''' <summary>
    ''' Central loader: checks the type, resets every viewer, then shows the file in the viewer that
    ''' matches DateiProtoTyp.
    ''' </summary>
    Private Sub Einlesen(ByVal file As String)

        ' Aufräumen
        FlushMemory()

        ' Bild einlesen
        Dim OKtyp As Boolean = False
        ' A type is accepted only if DateiFTyp equals an entry of TYP whose AKT entry is 1. A
        ' matching but inactive entry does not stop the search.
        For I As Integer = 0 To TYP.Length - 1
            If DateiFTyp = TYP(I) Then  ' Typ erkennen
                If AKT(I) = 1 Then      ' Typ ist aktiv
                    OKtyp = True
                    Exit For
                End If
            End If
        Next
        If Not OKtyp Then
            NichtDarstellbar("D")
            Exit Sub
        End If
        Try
            Cursor = Cursors.WaitCursor
            ' BildOk starts as true. The file is logged and startphase cleared only if it is still
            ' true at the end.
            BildOk = True
            BOri = Nothing
            ' Media playback, clipboard output, the web view and external reader processes are
            ' reset before any new content is shown.
            WMP.Ctlcontrols.stop()              ' WMP Stoppen
            ClipAusgabe = False
            WBC.Navigate("about:blank")         ' WBC leeren
            KillReader("AcroRd32")              ' Reader schliessen

            If deutsch Then
                Me.Text = "FastImageViewer      Mit Rechtsklick zum Vollbild und zurück      Mit 'Esc' zurück zum Startbild"
            Else
                Me.Text = "FastImageViewer      Use right-click to full screen and back      With 'Esc' back to start screen"
            End If

            ' Formularaktivierung
            WBC.Visible = False
            RTB.Visible = False
            WMP.Visible = False
            PBX.Visible = False
            M_RTF.Visible = False
            M_TXT.Visible = False
            M_PIX.Visible = False
            M_DEL.Visible = False
            M_Slideshow.Visible = True
            Select Case DateiProtoTyp
                Case "Pixel"
                    geändert = False
                    PBX.Visible = True                  ' PBX ON
                    M_PIX.Visible = True                ' Men Pixel ON
                    Dim BIS As IO.FileStream = Nothing
                    Try
                        ' The stream is opened read-only and closed on both the success and the
                        ' failure path, so the file handle is released either way.
                        BIS = New IO.FileStream(file, IO.FileMode.Open, IO.FileAccess.Read)
                        BOri = FotoAusrichten(CType(Image.FromStream(BIS), Bitmap))
                        BIS.Close()
                        BOriToPBX()
                    Catch Fehler As Exception
                        If BIS IsNot Nothing Then BIS.Close()
                        BOri = Nothing
                        NichtDarstellbar("E")
                        Refresh()
                    End Try
                    RegsToWin()
                Case "Text"
                    geändert = False
                    ' Only .rtf is loaded as rich text. Every other text type is loaded as plain
                    ' text, so its content is not interpreted as RTF.
                    If DateiFTyp = ".rtf" Then
                        RTB.Visible = True                  ' RTB ON
                        M_RTF.Visible = True                ' Men Rtf ON
                        M_TXT.Visible = True                ' Menu Text ON
                        RTB.LoadFile(DateiName)
                    Else
                        RTB.Visible = True                  ' RTB ON
                        M_TXT.Visible = True                ' Menu Text ON
                        RTB.LoadFile(DateiName, RichTextBoxStreamType.PlainText)
                    End If
                    RTB.Select()                            ' Textbox
                    RTB.SelectionLength = 0
                    RTB.SelectionStart = 0                  ' Set cursor at start of text
                Case "WebV"
                    Me.Text = "FastImageViewer"
                    M_DEL.Visible = True
                    Select Case DateiFTyp
                        Case ".pdf", ".html", ".htm"
                            WBC.Visible = True                  ' WBC ON
                            WBC.Navigate(DateiName)
                        Case ".docx", ".doc"
                            WBC.Visible = True                  ' WBC ON
                            ' Word files are shown from a converted copy at DateiNameTemp. If the
                            ' conversion fails, loading stops here: the cursor is reset, and
                            ' neither PassMenuPanels nor the log entry runs.
                            If ConvertWordToPDF() Then
                                WBC.Navigate(DateiNameTemp)
                            Else
                                Cursor = Cursors.Default
                                Exit Sub
                            End If
                        Case ".xlsm", ".xls"
                            WBC.Visible = True                  ' WBC ON
                            If ConvertExcelToPDF() Then
                                WBC.Navigate(DateiNameTemp)
                            Else
                                Cursor = Cursors.Default
                                Exit Sub
                            End If
                    End Select

                ' Media and sound files are handled the same way, and both play through WMP.
                Case "Media"
                    Me.Text = "FastImageViewer"
                    M_DEL.Visible = True
                    WMP.Visible = True
                    WMP.URL = DateiName

                Case "Sound"
                    Me.Text = "FastImageViewer"
                    M_DEL.Visible = True
                    WMP.Visible = True
                    WMP.URL = DateiName

                Case Else
                    NichtDarstellbar("D")
            End Select
            PassMenuPanels()
            If BildOk Then
                Kom = DateiFName
                WriteProt(Kom, 0, "B")
                startphase = False
            End If
        Catch ARGEX As ArgumentException
            NichtDarstellbar("D")
        Catch IOEX As IO.IOException
            NichtDarstellbar("E")
        End Try
        Cursor = Cursors.Default
    End Sub

#End Region

    ''' <summary>
    ''' Returns True only if Excel can be started, the workbook opens and the PDF export succeeds.
    ''' The result is written to DateiNameTemp.
    ''' </summary>
    Private Function ConvertExcelToPDF() As Boolean

        ConvertExcelToPDF = True

        ' Excel (xls,xlsx,xlsm,xlst) öffnen, in pdf wandeln

        Dim EXC As Microsoft.Office.Interop.Excel.Application
        Dim ExcelWordBook As Microsoft.Office.Interop.Excel.Workbook

        ' check if application is installed
        Try
            Dim exapp As Microsoft.Office.Interop.Excel.Application
            ' Probe: an Excel instance is created and closed at once. If it cannot be created, the
            ' user is told to disable this type under F2, and the function returns False.
            exapp = DirectCast(CreateObject("Excel.Application"), Microsoft.Office.Interop.Excel.Application)
            exapp.Quit()
        Catch
            If deutsch Then
                Kom = DateiFName & " kann nicht angezeigt werden! MS-Excel ist nicht verfügbar!"
            Else
                Kom = DateiFName & " can not be displayed! MS-Excel ist not available"
            End If
            WriteProt(Kom, 0, "R")
            Protokoll.WindowState = FormWindowState.Normal
            Console.Beep(FRQ, DUR)
            If deutsch Then
                Kom = DateiFName & " kann nicht angezeigt werden!" & vbCrLf &
                      "MS-Excel ist nicht verfügbar." & vbCrLf &
                      "Deaktivieren sie diesen Dateityp in der Tabelle unter F2."
            Else
                Kom = DateiFName & " can not be displayed!" & vbCrLf &
                      "MS-Excel is not available." & vbCrLf &
                      "Disable this file type in the table under F2."
            End If
            MessageBox.Show(Kom, "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            ConvertExcelToPDF = False
            Exit Function
        End Try

        EXC = DirectCast(CreateObject("Excel.Application"), Microsoft.Office.Interop.Excel.Application)
        ExcelWordBook = Nothing

        '-------------------------------------------
        PW = "Nonsens"
        ' First try open with no password
        Try
            ' A failed first Open triggers the password dialog, which sets PW for the next
            ' attempt.
            ExcelWordBook = EXC.Workbooks.Open(DateiName)
        Catch
            ' assuming an error here that stops further execution
            PasswortEingabe.ShowDialog()
        End Try

        Try
            ' If PW is provided - set values returned from password entry dialog
            ExcelWordBook = EXC.Workbooks.Open(DateiName, [Type].Missing, [Type].Missing, [Type].Missing, PW)
        Catch
            If deutsch Then
                Kom = DateiFName & " kann mit falschem Passwort nicht angezeigt werden!"
            Else
                Kom = DateiFName & " an not be displayed with wrong password!"
            End If
            WriteProt(Kom, 0, "R")
            Protokoll.WindowState = FormWindowState.Normal
            Console.Beep(FRQ, DUR)
            ' Excel is closed here explicitly, because this Try ends the function before the final
            ' cleanup block is reached.
            EXC.Quit()
            ConvertExcelToPDF = False
            Exit Function
        End Try
        '-------------------------------------------

        Try
            If Not ExcelWordBook Is Nothing Then
                ' The workbook is exported to DateiNameTemp as a PDF at standard quality, and
                ' Einlesen then navigates to that file.
                ExcelWordBook.ExportAsFixedFormat _
                    (Microsoft.Office.Interop.Excel.XlFixedFormatType.xlTypePDF, DateiNameTemp,
                     Microsoft.Office.Interop.Excel.XlFixedFormatQuality.xlQualityStandard)
            End If
        Catch
            WriteProt(DateiFName & " " & Err.Description, 0, "R")
            Protokoll.WindowState = FormWindowState.Normal
            Console.Beep(FRQ, DUR)
            ConvertExcelToPDF = False
            Exit Function
        Finally
            ' Finally also runs after the Exit Function in the Catch, so the workbook is closed
            ' without saving and Excel quits on every path that reaches this block.
            If Not (ExcelWordBook Is Nothing) Then
                ExcelWordBook.Close(False)
                ExcelWordBook = Nothing
            End If
            If Not (EXC Is Nothing) Then
                EXC.Quit()
                EXC = Nothing
            End If
            ' Collecting twice, with a wait for finalizers after each pass, releases the COM
            ' wrappers so that the Excel process can end.
            GC.Collect()
            GC.WaitForPendingFinalizers()
            GC.Collect()
            GC.WaitForPendingFinalizers()
        End Try

    End Function

End Class
