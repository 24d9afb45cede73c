Imports Microsoft.Win32

''' <summary>File-type table, explorer, saving, deleting and closing.</summary>
Public Class DateiTests

    ''' <summary>
    ''' Each invalid row must keep the type dialog open and leave its own message as the last log
    ''' line; only a valid table may close and be stored.
    ''' </summary>
    <Fact>
    Public Sub Typentabelle_PrüftZeilenBeimSchließen()
        UI(Sub()
               ' Reads the type table before the dialog opens, so vorher and the counts asserted
               ' later are measured against the same table.
               Rufe(F.Rahmen, "TypenEinlesen")
               Dim meldungen As New List(Of String)
               Dim zeilen As Integer, erste As Object = Nothing
               ' Beim only starts a timer; the body runs once the F2 key below has opened Typen.
               ' It is set up first because the dialog then blocks this step until it is closed.
               Beim(Of Typen)(Sub(t)
                                  Klick(t.B_Neu)
                                  Dim neu As DataGridViewRow = t.Grid.Rows(t.Grid.Rows.Count - 1)
                                  ' The four probes give, in order, a missing prototype, a type
                                  ' that is only a dot, a type without a leading dot, and a type
                                  ' the table already has. Each matches the message at the same
                                  ' position in the expected list below.
                                  For Each probe As String() In {New String() {".", ""}, New String() {".", "Pixel"}, New String() {"abc", "Pixel"}, New String() {".jpg", "Pixel"}}
                                      neu.Cells(0).Value = probe(0)
                                      neu.Cells(1).Value = probe(1)
                                      ' Close is only an attempt: the code after the loop still
                                      ' uses t, so each invalid row must have kept the dialog
                                      ' open.
                                      t.Close()
                                      ' The log is read as text; the last non-empty line after
                                      ' trimming is the message this close attempt produced.
                                      meldungen.Add(Log().TrimEnd.Split(vbLf).Last)
                                  Next
                                  neu.Cells(0).Value = ".ABC"
                                  ' Sends the grid's own content-click handler a click on column 2
                                  ' of the row now holding .ABC. That row still ends with 0 in AKT
                                  ' and "0|0" in RAR, as asserted below.
                                  Rufe(t, "Grid_CellContentClick", t.Grid, New DataGridViewCellEventArgs(2, neu.Index))
                                  Klick(t.B_Neu)
                                  ' A second .ABC row is refused as '.abc' existing twice, so
                                  ' types are compared in lower case.
                                  t.Grid.Rows(t.Grid.Rows.Count - 1).Cells(0).Value = ".ABC"
                                  t.Grid.Rows(t.Grid.Rows.Count - 1).Cells(1).Value = "Pixel"
                                  t.Close()
                                  meldungen.Add(Log().TrimEnd.Split(vbLf).Last)
                                  ' The current cell picks the row B_Löschen removes, and Antwort
                                  ' is queued before the click so the confirmation is answered.
                                  ' The duplicate goes and the first .ABC row stays.
                                  t.Grid.CurrentCell = t.Grid.Rows(t.Grid.Rows.Count - 1).Cells(0)
                                  Antwort(True)
                                  Klick(t.B_Löschen)
                                  zeilen = t.Grid.Rows.Count
                                  ' Swapping the first two rows' types shows that the saved order
                                  ' follows the grid. Grid row 0 lands in TYP(1), as asserted
                                  ' below.
                                  erste = t.Grid.Rows(0).Cells(0).Value
                                  t.Grid.Rows(0).Cells(0).Value = t.Grid.Rows(1).Cells(0).Value
                                  t.Grid.Rows(1).Cells(0).Value = erste
                                  ' This close must succeed; the asserts after the F2 call can
                                  ' only run once it has.
                                  t.Close()
                              End Sub)
               Dim vorher As Integer = TYP.Length
               F.Rahmen.KeyAction(New KeyEventArgs(Keys.F2))
               Assert.Equal({"In Zeile " & (vorher + 1) & " fehlt Prototyp", "Der Dateityp . hat nicht die erforderliche Länge",
                             "Der Dateityp 'abc' muss mit einem Punkt beginnen!", "Der Dateityp '.jpg' existiert mehrfach!",
                             "Der Dateityp '.abc' existiert mehrfach!"}, meldungen)
               ' The table grew by exactly one row: the new .ABC row, stored as ".abc" with
               ' prototype Pixel.
               Assert.Equal(vorher + 1, zeilen)
               Assert.Equal(erste, TYP(1))
               Assert.Equal(vorher + 1, TYP.Length)
               Assert.Equal(".abc", TYP.Last)
               Assert.Equal(0, AKT.Last)
               Assert.Equal(".abc|Pixel|0|0", RAR.Last)
               ' Writing the table and reading it back must keep the added entry and the length.
               Rufe(F.Rahmen, "TypenAusgeben")
               Rufe(F.Rahmen, "TypenEinlesen")
               Assert.Equal(".abc", TYP.Last)
               Assert.Equal(vorher + 1, TYP.Length)
               ' The written types file, which now holds .abc, is deleted and the table read again
               ' before later tests.
               File.Delete(UserAppDataFIVTypen)
               Rufe(F.Rahmen, "TypenEinlesen")
           End Sub)
    End Sub

    ''' <summary>
    ''' Only image files appear until the option for all files is on; thumbnail size and virtual
    ''' subfolders change after the options dialog.
    ''' </summary>
    <Fact>
    Public Sub Explorer_MiniaturenOptionenUndVirtuelleOrdner()
        UI(Sub()
               ' The folder holds two images and one file that is not an image. That gives 2
               ' thumbnails with ExpAlle "N" and 3 with all files shown.
               Dim o As String = Ordner()
               Bild(Path.Combine(o, "1.jpg"), 40, 30)
               Bild(Path.Combine(o, "2.png"), 40, 30)
               File.WriteAllText(Path.Combine(o, "3.xyz"), "x")
               ExpAlle = "N"
               ' With ThumbSize "2" the boxes are 100 pixels wide; index 0 in the options gives
               ' 64.
               ThumbSize = "2"
               TreePath_Ein = o
               ' The Finally restores the explorer settings and closes its form, even when an
               ' assert fails.
               Try
               F.Rahmen.KeyAction(New KeyEventArgs(Keys.F3))
               ' The explorer is not modal, so the message loop is pumped for a while to let it
               ' fill the thumbnail panel.
               Warten(400)
               Dim ex As ImportBildExp = F.ImportBildExp
               Assert.True(ex.VB.gefunden, ex.VB.treefehler)
               Assert.Equal(2, ex.Bilder.Controls.Count)
               Assert.Equal(100, ex.Bilder.Controls(0).Width)
               ' Clicking the second thumbnail opens 2.png. The status then reads "2/2", its
               ' position among the folder's two images.
               Klick(ex.Bilder.Controls(1))
               Assert.Equal(Path.Combine(o, "2.png"), DateiName)
               Assert.Equal("2/2", F.Rahmen.Status.Text)
               Beim(Of OptionenExp)(Sub(op)
                                        op.ThumbSize_CB.SelectedIndex = 0
                                        op.OptionAlle.Checked = True
                                        ' Groups of 2 over the three files give the nodes [1 - 2]
                                        ' and [3 - 3], so the last child is "[3 - 3]" with one
                                        ' file.
                                        op.SubNodeSize_UD.Value = 2
                                        Klick(op.HS1)
                                        Assert.Contains("virtuelle Unterverzeichnisse", F.Hilfe.Inhalt.Text)
                                        F.Hilfe.Close()
                                        op.Close()
                                    End Sub)
               Klick(ex.Optionen)
               Warten(400)
               ' The explorer is taken again from the default forms after the options were
               ' applied.
               ex = F.ImportBildExp
               Assert.True(ex.Visible)
               Assert.Equal(3, ex.Bilder.Controls.Count)
               Assert.Equal(64, ex.Bilder.Controls(0).Width)
               ex.VB.TV.SelectedNode.Expand()
               Dim virtuell As TreeNode = ex.VB.TV.SelectedNode.Nodes.Cast(Of TreeNode).Last
               Assert.Equal("[3 - 3]", virtuell.Text)
               ex.VB.TV.SelectedNode = virtuell
               Warten(400)
               Assert.Equal(1, ex.Bilder.Controls.Count)
               Beim(Of OptionenExp)(Sub(op)
                                        ' An empty size text is stored as ThumbSize "1" once the
                                        ' options close.
                                        op.ThumbSize_CB.Text = ""
                                        op.Close()
                                    End Sub)
               Klick(ex.Optionen)
               Assert.Equal("1", ThumbSize)
               Finally
                   ExpAlle = "N"
                   SubNodeSize = 100
                   F.ImportBildExp.Close()
               End Try
           End Sub)
    End Sub

    ''' <summary>Rebuilt thumbnails leave no box with a disposed image; the scroll arrow jumps Zeilensprung rows.</summary>
    <Fact>
    Public Sub Explorer_NeuAufbauUndZeilensprung()
        UI(Sub()
               Dim o As String = Ordner()
               ' Sixty files give sixty boxes, enough for the panel to scroll.
               For i As Integer = 1 To 60
                   File.WriteAllText(Path.Combine(o, i & ".txt"), "x")
               Next
               Zeilensprung = 2
               TreePath_Ein = o
               F.Rahmen.KeyAction(New KeyEventArgs(Keys.F3))
               Warten(400)
               Dim ex As ImportBildExp = F.ImportBildExp
               ' The old boxes are copied to an array before Vorschau rebuilds the panel, so they
               ' can be checked afterwards.
               Dim alte() As Control = ex.Bilder.Controls.Cast(Of Control).ToArray
               Rufe(ex, "Vorschau")
               Dim sprung As Integer = ex.Bilder.VerticalScroll.SmallChange
               Dim weg As Boolean = alte.All(Function(c) c.IsDisposed)
               ' Zeilensprung is reset and the explorer closed before any assert, so a failure
               ' leaves no changed state for later tests.
               Zeilensprung = 1
               ex.Close()
               Assert.Equal(60, alte.Length)
               Assert.True(weg)
               ' The scroll step is Zeilensprung rows of box width plus 22. For example, a
               ' 100-pixel box gives 2 × 122 = 244.
               Assert.Equal(2 * (alte(0).Width + 22), sprung)
           End Sub)
    End Sub

    <Fact>
    Public Sub Ausgeben_WeistFehlerAbUndSpeichertJedesPixelformat()
        UI(Sub()
               Dim quelle As String = Ordner(), ziel As String = Ordner()
               Öffnen(Bild(Path.Combine(quelle, "a.jpg"), 40, 30))
               Dim meldungen As New List(Of String)
               Beim(Of Ausgeben)(Sub(a)
                                     a.O_AllesFestlegen.Checked = True
                                     ' The probes give an empty name, a type change from .jpg to
                                     ' .png, a folder that does not exist, and "/proc". The
                                     ' messages are checked in that order below.
                                     For Each probe As String() In {New String() {ziel, ""}, New String() {ziel, "b.png"}, New String() {"/gibt/es/nicht", "b.jpg"}, New String() {"/proc", "b.jpg"}}
                                         a.VB.treepath = probe(0)
                                         ' Each probe sets the tree path and calls Splitten before
                                         ' the name is set and Speichern is clicked.
                                         a.VB.Splitten()
                                         a.FileName.Text = probe(1)
                                         Klick(a.Speichern)
                                         meldungen.Add(Log().TrimEnd.Split(vbLf).Last)
                                     Next
                                     a.VB.treepath = ziel
                                     a.VB.Splitten()
                                     ' A valid name and path finally let the dialog save, so
                                     ' SpeichernP returns.
                                     a.FileName.Text = "b.jpg"
                                     Klick(a.Speichern)
                                 End Sub)
               Klick(F.Rahmen.SpeichernP)
               Assert.StartsWith("Geben Sie den Name", meldungen(0))
               Assert.StartsWith("Der Dateityp darf nicht", meldungen(1))
               Assert.StartsWith("Wählen Sie einen geeigneten Pfad", meldungen(2))
               Assert.StartsWith("Brechen Sie ab oder wählen Sie einen anderen Pfad", meldungen(3))
               Assert.True(File.Exists(Path.Combine(ziel, "b.jpg")))
               Dim formate As New Dictionary(Of String, Drawing.Imaging.ImageFormat) From {{".bmp", Drawing.Imaging.ImageFormat.Bmp},
                   {".gif", Drawing.Imaging.ImageFormat.Gif}, {".png", Drawing.Imaging.ImageFormat.Png}, {".tif", Drawing.Imaging.ImageFormat.Tiff}, {".jpg", Drawing.Imaging.ImageFormat.Jpeg}}
               For Each endung As String In formate.Keys
                   Öffnen(Bild(Path.Combine(quelle, "c" & endung), 40, 30))
                   Beim(Of Ausgeben)(Sub(a)
                                         ' With the same path as the source, each copy is written
                                         ' beside it with "_V" added. For example, c.bmp gives
                                         ' c_V.bmp, whose real format is compared by GUID.
                                         a.O_PfadGleich.Checked = True
                                         Klick(a.Speichern)
                                     End Sub)
                   Klick(F.Rahmen.SpeichernP)
                   ' Using releases the file, so later steps in the folder are not blocked by an
                   ' open handle.
                   Using b As Image = Image.FromFile(Path.Combine(quelle, "c_V" & endung))
                       Assert.Equal(formate(endung).Guid, b.RawFormat.Guid)
                   End Using
               Next
               ' The answer is queued before overwriting, since writing over the opened c.jpg asks
               ' first.
               Antwort(True)
               Beim(Of Ausgeben)(Sub(a)
                                     a.O_Überschreiben.Checked = True
                                     Klick(a.Speichern)
                                 End Sub)
               Klick(F.Rahmen.SpeichernP)
               Assert.Contains(Path.Combine(quelle, "c.jpg") & " wurde ausgegeben", Log())
           End Sub)
    End Sub

    <Fact>
    Public Sub Löschen_NachRückfrageUndListeNeu()
        UI(Sub()
               Dim o As String = Ordner()
               Bild(Path.Combine(o, "1.jpg"), 20, 20)
               Öffnen(Bild(Path.Combine(o, "2.jpg"), 20, 20))
               Assert.Equal("2/2", F.Rahmen.Status.Text)
               ' Answering no must leave the file. Answering yes deletes it and rebuilds the list,
               ' so "2/2" becomes "1/1" and 1.jpg is shown.
               Antwort(False)
               Klick(F.Rahmen.LöschenP)
               Assert.True(File.Exists(Path.Combine(o, "2.jpg")))
               Antwort(True)
               Klick(F.Rahmen.LöschenP)
               Assert.False(File.Exists(Path.Combine(o, "2.jpg")))
               Assert.Equal("1/1", F.Rahmen.Status.Text)
               Assert.Equal(Path.Combine(o, "1.jpg"), DateiName)
           End Sub)
    End Sub

    <Fact>
    Public Sub Schließen_SchreibtEinstellungenUndTypen()
        UI(Sub()
               Öffnen(Bild(Path.Combine(Ordner(), "a.jpg"), 20, 20))
               Dim o As String = Ordner()
               Sprache = "1"
               TreePath_Ein = o
               TreeUser_Ein = True
               ' With unsaved changes, closing asks a question; Antwort says yes and the save
               ' dialog is then cancelled.
               geändert = True
               Antwort(True)
               Beim(Of Ausgeben)(Sub(a) Klick(a.Abbruch))
               ' The closing handler is called directly, so settings and types are written while
               ' the main form stays open for later tests.
               Rufe(F.Rahmen, "Me_FormClosing", F.Rahmen, New FormClosingEventArgs(CloseReason.UserClosing, False))
               Sprache = "0"
               Dim k As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\FastImageViewer", True)
               Assert.Equal("1", k.GetValue("Sprache"))
               ' The work folder is stored with a leading "*" while TreeUser_Ein is set. Loading
               ' again restores both the path and the flag, as the last two asserts show.
               Assert.Equal("*" & o, k.GetValue("WorkDir"))
               Assert.StartsWith("Programm=" & PROGNAME, File.ReadAllText(UserAppDataFIVTypen))
               ' The language is reset in the registry as well as in memory, so later tests and
               ' runs start in language 0.
               k.SetValue("Sprache", "0")
               TreeUser_Ein = False
               Rufe(F.Rahmen, "MyBase_Load")
               Assert.Equal(o, TreePath_Ein)
               Assert.True(TreeUser_Ein)
           End Sub)
    End Sub

End Class
