''' <summary>
''' A save dialog offers six output targets as radio buttons, shows the chosen folder in the VB
''' control and a name in FileName, and then writes the current picture or text. Loading centres the
''' form inside Rahmen, restores the last choice from AusgabeOption and the folder from ClipOutDir
''' and ClipOutUser, and lets AusgabeVariante set up the controls, which it does again on every
''' option change. Speichern_Click runs a chain of checks, each of which logs a message, beeps,
''' clears exitOk and keeps the dialog open on failure, before it saves. Both cancelling and a
''' successful save store the folder and option back into the shared variables so the next opening
''' starts from them.
''' </summary>
Public Class Ausgeben
    Dim nameneu As String
    Dim ladenOk As Boolean
    Private Sub Me_Load() Handles MyBase.Load
        ladenOk = False
        ' Centres the dialog in Rahmen's client area; with a client height of 800 and a form
        ' height of 400, Top becomes 200.
        Me.Top = 0.5 * (Rahmen.ClientSize.Height - Me.Height)
        Me.Left = 0.5 * (Rahmen.ClientSize.Width - Me.Width)
        ' ladenOk is set before the saved option is checked, so the CheckedChanged event raised by
        ' the Select Case already reaches AusgabeVariante; any such events fired earlier are
        ' ignored.
        ladenOk = True

        Select Case AusgabeOption
            Case 1
                O_PfadGleich.Checked = True
            Case 2 : Me.O_Überschreiben.Checked = True
            Case 3 : Me.O_AllesFestlegen.Checked = True
            Case 4 : Me.O_Nutzerpfad.Checked = True
            Case 5 : Me.O_AufDesktop.Checked = True
            Case 6 : Me.O_Clipboard.Checked = True
        End Select

        VB.treepath = ClipOutDir
        VB.treeuser = ClipOutUser

        If Retuschieren Or Malen Then
            Cursor.Show()
        End If

        AusgabeVariante()

        SpracheAnpassen()
        ' exitOk starts as True on each opening and is cleared only when a check in
        ' Speichern_Click fails.
        exitOk = True
    End Sub
    Private Sub SpracheAnpassen()
        ' VB receives the language flag before the labels here are set.
        VB.deutsch = deutsch


        If deutsch Then
            Me.Text = "Datei ausgeben"
            O_PfadGleich.Text = "Ausgabepfad = Eingabepfad"
            O_Überschreiben.Text = "Originaldatei überschreiben"
            O_AllesFestlegen.Text = "Alles festlegen"
            O_Nutzerpfad.Text = "Ausgabe auf Nutzerpfad"
            O_AufDesktop.Text = "Datei auf Desktop ablegen"
            O_Clipboard.Text = "In den Windows-Zwischenspeicher"
            Abbruch.Text = "Abbruch"
            Label3.Text = "Dateiname"
            Abbruch.Text = "Abbruch"
            Speichern.Text = "Speichern"
        Else
            Me.Text = "Save file"
            O_PfadGleich.Text = "Output path = Input path"
            O_Überschreiben.Text = "Overwrite original file"
            O_AllesFestlegen.Text = "Set everything"
            O_Nutzerpfad.Text = "Output to user path"
            O_AufDesktop.Text = "Put file on desktop"
            O_Clipboard.Text = "To the Windows clipboard"
            Abbruch.Text = "Cancel"
            Label3.Text = "File name"
            Abbruch.Text = "Cancel"
            Speichern.Text = "Save"
        End If
    End Sub

    Private Sub Option_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles O_AufDesktop.CheckedChanged, O_AllesFestlegen.CheckedChanged, O_PfadGleich.CheckedChanged, O_Überschreiben.CheckedChanged, O_Nutzerpfad.CheckedChanged, O_Clipboard.CheckedChanged
        AusgabeVariante()
    End Sub
    Private Sub AusgabeVariante()
        ' Blocks the events that can fire before Load has run, when the form and VB are not yet
        ' set up.
        If Not ladenOk Then Exit Sub
        ' Every option is first re-enabled and then, for clipboard-sourced output, the two options
        ' tied to the input file's own path are switched off again.
        O_PfadGleich.Enabled = True
        O_Überschreiben.Enabled = True
        O_AllesFestlegen.Enabled = True
        O_Nutzerpfad.Enabled = True
        O_AufDesktop.Enabled = True
        O_Clipboard.Enabled = True
        If ClipAusgabe Then
            O_PfadGleich.Enabled = False
            O_Überschreiben.Enabled = False
        End If
        If O_PfadGleich.Checked Then
            VB.treepath = DateiPfad
            VB.treeuser = False
            VB.Splitten()
            VB.TV.Enabled = False
            FileName.Enabled = True
            FileName.BackColor = SystemColors.Window

            ' The proposed name is DateiFOTyp plus "_V" plus the extension, so "Bild" and ".jpg"
            ' give "Bild_V.jpg".
            FileName.Text = DateiFOTyp & "_V" & DateiFTyp
        End If

        If O_Überschreiben.Checked Then
            VB.treepath = DateiPfad
            VB.treeuser = False
            VB.Splitten()
            VB.TV.Enabled = False
            VB.Pfad.Enabled = False

            FileName.Enabled = False
            FileName.BackColor = SystemColors.Control
            FileName.Text = DateiFName
        End If

        If O_AllesFestlegen.Checked Then
            VB.treepath = DateiPfad
            VB.treeuser = False
            VB.TV.Enabled = True
            VB.Pfad.Enabled = True
            VB.Splitten()
            FileName.Enabled = True
            FileName.BackColor = SystemColors.Window

            If ClipAusgabe Then FileName.Text = "MyClip.jpg" Else FileName.Text = DateiFName
            FileName.ReadOnly = False
            FileName.BackColor = SystemColors.Window
        End If

        If O_Nutzerpfad.Checked Then
            Dim nutzer As String = Environment.GetEnvironmentVariable("USERPROFILE")
            ' The trailing backslash matters because the output path is built later by plain
            ' concatenation of treepath and the file name.
            If Not nutzer.EndsWith("\") Then
                nutzer = BSlash(nutzer)
            End If
            VB.treepath = nutzer
            VB.treeuser = False
            VB.TV.Enabled = True
            VB.Pfad.Enabled = True
            VB.Splitten()
            FileName.Enabled = True

            If ClipAusgabe Then FileName.Text = "MyClip.jpg" Else FileName.Text = DateiFName
        End If

        If O_AufDesktop.Checked Then
            VB.treepath = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            VB.treeuser = False
            VB.TV.Enabled = False
            VB.Pfad.Enabled = False
            VB.Splitten()
            FileName.Enabled = True
            If ClipAusgabe Then FileName.Text = "MyClip.jpg" Else FileName.Text = DateiFName
            FileName.ReadOnly = False
            FileName.BackColor = SystemColors.Window
        End If

        If O_Clipboard.Checked Then
            VB.TV.Enabled = False
            VB.Pfad.Text = ""
            VB.Pfad.Enabled = False
            FileName.Enabled = False
            FileName.BackColor = SystemColors.Control
            FileName.Text = ""
            ' For this option the image is copied to the clipboard as soon as the option is
            ' selected, not when Save is pressed.
            If Not BOri Is Nothing Then Clipboard.SetDataObject(BOri)
        End If
    End Sub

    Private Sub Abbruch_Click() Handles Abbruch.Click
        ' Cancelling still saves the current folder and option, so the next opening restores them.
        ClipOutDir = VB.treepath
        ClipOutUser = VB.treeuser
        If O_PfadGleich.Checked Then AusgabeOption = 1
        If O_Überschreiben.Checked Then AusgabeOption = 2
        If O_AllesFestlegen.Checked Then AusgabeOption = 3
        If O_Nutzerpfad.Checked Then AusgabeOption = 4
        If O_AufDesktop.Checked Then AusgabeOption = 5
        If O_Clipboard.Checked Then AusgabeOption = 6
        Me.Close()
    End Sub

    Private Sub Speichern_Click() Handles Speichern.Click
        ' GetExtension includes the dot, so "Bild.JPG" gives ".JPG", which is compared in lower
        ' case further down.
        Dim fTyp As String = System.IO.Path.GetExtension(FileName.Text)

        ' An empty name is rejected only when the output is not clipboard-sourced; in that case
        ' the name comes from "MyClip.jpg" or is empty.
        If Not ClipAusgabe AndAlso FileName.Text = "" Then
            If deutsch Then Kom = "Geben Sie den Name der Ausgabedatei ein oder brechen Sie ab!" Else _
                Kom = "Edit the name of the output file or cancel!"
            WriteProt(Kom, 0, "R")
            Protokoll.WindowState = FormWindowState.Normal
            Console.Beep(Rahmen.FRQ, Rahmen.DUR)
            exitOk = False : Exit Sub
        End If

        ' VB.pathOk holds the folder check made by the VB control; the save cannot go ahead
        ' without it.
        If Not VB.pathOk Then
            If deutsch Then Kom = "Wählen Sie einen geeigneten Pfad aus oder brechen Sie ab!" Else _
                Kom = "Select a usable path or cancel!"
            WriteProt(Kom, 0, "R")
            Protokoll.WindowState = FormWindowState.Normal
            Console.Beep(Rahmen.FRQ, Rahmen.DUR)
            exitOk = False : Exit Sub
        End If

        ' For ".JPG" the lower-cased ".jpg" matches a DateiFTyp of ".jpg" and passes, while ".png"
        ' is refused; clipboard-sourced output may change the type.
        If Not ClipAusgabe AndAlso fTyp.ToLower <> DateiFTyp Then
            If deutsch Then Kom = "Der Dateityp darf nicht verändert werden!" Else _
                Kom = "The file type can not be changed!"
            WriteProt(Kom, 0, "R")
            Protokoll.WindowState = FormWindowState.Normal
            Console.Beep(Rahmen.FRQ, Rahmen.DUR)
            exitOk = False : Exit Sub
        End If

        ' Write access is tested on the folder, not on the file, before any existing file is
        ' considered.
        If Not CanWrite(VB.treepath) Then
            If deutsch Then Kom = "Sie haben kein Schreibrecht für die Ausgabedatei auf " & VB.treepath & vbCrLf &
                                  "Brechen Sie ab oder wählen Sie einen anderen Pfad" Else _
                Kom = "You have no write access for the output file to the directory " & VB.treepath & vbCrLf & "Cancel or choose a different path!"
            WriteProt(Kom, 0, "R")
            Protokoll.WindowState = FormWindowState.Normal
            Console.Beep(Rahmen.FRQ, Rahmen.DUR)
            exitOk = False : Exit Sub
        End If

        ' The full output name is the folder and the name joined with no separator added here.
        OutFileName = VB.treepath & FileName.Text

        If System.IO.File.Exists(OutFileName) Then
            If deutsch Then Kom = "Datei existiert bereits. Wollen Sie überschreiben?" Else _
                Kom = "File already exists. Do you want to override?"
            ' Entscheiden shows the question left in Kom; if the answer is not yes, the dialog
            ' stays open with exitOk unchanged.
            Entscheiden.ShowDialog()
            If Not AntwortJa Then Exit Sub
        End If


        ' The kind of save is chosen from the extension: "Pixel" writes an image and "Text" writes
        ' the content of Rahmen.RTB.
        DateiProtoTyp = BestimmePrototyp(fTyp)

        Select Case DateiProtoTyp
            Case "Pixel"
                ' BOri is drawn into a new bitmap of the same size, and that copy is what gets
                ' saved as JPEG with 95 passed as the quality argument; the Graphics object and
                ' the copy are disposed afterwards.
                Dim NB As New Bitmap(BOri.Width, BOri.Height)
                Dim Grafik As Graphics = Graphics.FromImage(NB)
                Grafik.DrawImage(BOri, 0, 0, BOri.Width, BOri.Height)
                SaveCompJPEG(OutFileName, NB, 95)
                Grafik.Dispose() : NB.Dispose()
            Case "Text"
                ' An ".rtf" file keeps its formatting but leaves out OLE objects; every other text
                ' type is saved as plain text.
                If DateiFTyp = ".rtf" Then
                    Rahmen.RTB.SaveFile(OutFileName, RichTextBoxStreamType.RichNoOleObjs)
                Else
                    Rahmen.RTB.SaveFile(OutFileName, RichTextBoxStreamType.PlainText)
                End If
        End Select

        ' The document counts as unchanged once it has been written.
        geändert = False

        If deutsch Then Kom = "Datei " & OutFileName & " wurde ausgegeben" Else _
            Kom = "The file " & OutFileName & " was output"
        WriteProt(Kom, 0, "B")
        ' As with Cancel, the folder and option are saved back for the next opening of the dialog.
        ClipOutDir = VB.treepath
        ClipOutUser = VB.treeuser
        If O_PfadGleich.Checked Then AusgabeOption = 1
        If O_Überschreiben.Checked Then AusgabeOption = 2
        If O_AllesFestlegen.Checked Then AusgabeOption = 3
        If O_Nutzerpfad.Checked Then AusgabeOption = 4
        If O_AufDesktop.Checked Then AusgabeOption = 5
        If O_Clipboard.Checked Then AusgabeOption = 6

        Me.Close()
    End Sub
End Class
