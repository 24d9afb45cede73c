Imports System.Reflection

''' <summary>Opening files: command line, drop, and the viewer chosen by the type's prototype.</summary>
Public Class AnzeigeTests

    ''' <summary>
    ''' Sets the non-public ProgPar array as a command line would, then expects Verknüpfung to
    ''' rebuild the whole path; the width of 40 shows that the picture itself was loaded, not only
    ''' its name taken.
    ''' </summary>
    <Fact>
    Public Sub Kommandozeile_SetztGeteiltenPfadWiederZusammen()
        UI(Sub()
               Dim o As String = Path.Combine(Ordner(), "mit blank")
               Directory.CreateDirectory(o)
               Dim datei As String = Bild(Path.Combine(o, "x y.jpg"), 40, 30)
               ' Splitting at every blank breaks "mit blank" and "x y.jpg" apart, so the path
               ' arrives in several pieces after "prog", as from an unquoted command line.
               GetType(Rahmen).GetField("ProgPar", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(F.Rahmen, ("prog " & datei).Split(" "c))
               Rufe(F.Rahmen, "Verknüpfung")
               Assert.Equal(datei, DateiName)
               Assert.Equal(40, BOri.Width)
           End Sub)
    End Sub

    ''' <summary>
    ''' DragEnter accepts a drop only for exactly one file of a listed, active type; an unknown type
    ''' is refused and also written to the log.
    ''' </summary>
    <Fact>
    Public Sub Ziehen_NimmtNurEineDateiEinesAktivenTyps()
        UI(Sub()
               Dim o As String = Ordner()
               Dim a As String = Bild(Path.Combine(o, "a.jpg"), 30, 20)
               Dim b As String = Bild(Path.Combine(o, "b.jpg"), 30, 20)
               File.WriteAllText(Path.Combine(o, "c.xyz"), "x")
               Dim Effekt = Function(namen() As String) As DragDropEffects
                                Dim d As New DataObject(DataFormats.FileDrop, namen)
                                ' The effect starts at None, so any other value seen afterwards
                                ' was set by Me_DragEnter.
                                Dim ev As New DragEventArgs(d, 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
                                Rufe(F.Rahmen, "Me_DragEnter", F.Rahmen, ev)
                                Return ev.Effect
                            End Function
               Assert.Equal(DragDropEffects.None, Effekt({a, b}))
               Assert.Equal(DragDropEffects.None, Effekt({Path.Combine(o, "c.xyz")}))
               Assert.Contains(".xyz", Log())
               Assert.Equal(DragDropEffects.All, Effekt({b}))
               Rufe(F.Rahmen, "Me_DragDrop", F.Rahmen, New DragEventArgs(New DataObject(DataFormats.FileDrop, {b}), 0, 0, 0, DragDropEffects.All, DragDropEffects.All))
               Assert.Equal(b, DateiName)
               ' b.jpg is the second of the two pictures in the folder; c.xyz is not counted.
               Assert.Equal("2/2", F.Rahmen.Status.Text)
           End Sub)
    End Sub

    ''' <summary>
    ''' An .xml file is shown as plain text, its braces kept literally and the RTF menu hidden; an
    ''' .rtf file is parsed, so the bold group loses its braces and its four characters come out
    ''' bold.
    ''' </summary>
    <Fact>
    Public Sub Text_PlainUndRtfMitFormat()
        UI(Sub()
               Dim o As String = Ordner()
               File.WriteAllText(Path.Combine(o, "t.xml"), "<a>{\b x}</a>")
               Öffnen(Path.Combine(o, "t.xml"))
               Assert.True(F.Rahmen.RTB.Visible)
               Assert.Equal("<a>{\b x}</a>", F.Rahmen.RTB.Text.TrimEnd)
               Assert.False(F.Rahmen.M_RTF.Visible)
               File.WriteAllText(Path.Combine(o, "t.rtf"), "{\rtf1\ansi {\b fett} normal}")
               Öffnen(Path.Combine(o, "t.rtf"))
               Assert.True(F.Rahmen.M_RTF.Visible)
               Assert.StartsWith("fett normal", F.Rahmen.RTB.Text)
               F.Rahmen.RTB.Select(0, 4)
               Assert.True(F.Rahmen.RTB.SelectionFont.Bold)
           End Sub)
    End Sub

    <Fact>
    Public Sub Office_WirdZuPdfOderMeldetFalschesPasswort()
        UI(Sub()
               Dim o As String = Ordner()
               ' These bytes pass the zip test in the stub's Lesen, so the file goes to Word and
               ' comes back as a PDF that names brief.docx.
               File.WriteAllBytes(Path.Combine(o, "brief.docx"), {&H50, &H4B, 3, 4, 0, 0})
               ' Deleting the temp PDF first keeps a file left from an earlier step from
               ' satisfying the checks below.
               File.Delete(DateiNameTemp)
               Öffnen(Path.Combine(o, "brief.docx"))
               Assert.True(F.Rahmen.WBC.Visible)
               Assert.StartsWith("%PDF", File.ReadAllText(DateiNameTemp))
               Assert.Contains("brief.docx", File.ReadAllText(DateiNameTemp))
               File.WriteAllText(Path.Combine(o, "tabelle.xls"), "kein Excel")
               ' Plain text fails the stub's Lesen; the test expects a password dialog for it,
               ' cancels that dialog and then expects the wrong-password line at the end of the
               ' log.
               Beim(Of PasswortEingabe)(Sub(p) Klick(p.Abbruch))
               Öffnen(Path.Combine(o, "tabelle.xls"))
               Assert.EndsWith("tabelle.xls kann mit falschem Passwort nicht angezeigt werden!", Log().TrimEnd)
               ' These bytes match the compound file test, so this .xls is exported like the Word
               ' file.
               File.WriteAllBytes(Path.Combine(o, "mappe.xls"), {&HD0, &HCF, &H11, &HE0, &HA1, &HB1, &H1A, &HE1})
               Öffnen(Path.Combine(o, "mappe.xls"))
               Assert.Contains("mappe.xls", File.ReadAllText(DateiNameTemp))
           End Sub)
    End Sub

    <Fact>
    Public Sub Medien_ImPlayerUndFehlerImProtokoll()
        UI(Sub()
               Dim o As String = Ordner()
               File.WriteAllBytes(Path.Combine(o, "lied.mp3"), {1, 2, 3})
               Öffnen(Path.Combine(o, "lied.mp3"))
               Assert.True(F.Rahmen.WMP.Visible)
               Assert.Equal(Path.Combine(o, "lied.mp3"), F.Rahmen.WMP.URL)
               Öffnen(Path.Combine(o, "fehlt.mp4"))
               Assert.Contains("Media Fehler", Log())
           End Sub)
    End Sub

    <Fact>
    Public Sub UnbekannterOderAbgeschalteterTyp_NichtDarstellbar()
        UI(Sub()
               Dim o As String = Ordner()
               File.WriteAllBytes(Path.Combine(o, "lied.mp3"), {1, 2, 3})
               Öffnen(Path.Combine(o, "lied.mp3"))
               File.WriteAllText(Path.Combine(o, "x.xyz"), "x")
               Öffnen(Path.Combine(o, "x.xyz"))
               ' The player shown for the .mp3 just before must be hidden again, with the picture
               ' box shown instead.
               Assert.EndsWith("x.xyz ist nicht darstellbar oder wurde gelöscht", Log().TrimEnd)
               Assert.False(F.Rahmen.WMP.Visible)
               Assert.True(F.Rahmen.PBX.Visible)
               File.WriteAllText(Path.Combine(o, "kaputt.png"), "kein Bild")
               Öffnen(Path.Combine(o, "kaputt.png"))
               Assert.Contains("kaputt.png bringt Lesefehler", Log())
               Öffnen(Path.Combine(o, "weg.txt"))
               Assert.EndsWith("weg.txt bringt Lesefehler", Log().TrimEnd)
               ' After a failed read the cursor must be back to the default, not left in a busy
               ' state.
               Assert.Equal(Cursors.Default, F.Rahmen.Cursor)
               ' The picture is held open here with read sharing, so the program has to manage
               ' with read access while another stream holds the file.
               Using leser As New FileStream(Bild(Path.Combine(o, "gelesen.jpg"), 20, 20), FileMode.Open, FileAccess.Read, FileShare.Read)
                   Öffnen(leser.Name)
               End Using
               Assert.Equal(20, BOri.Width)
               Dim i As Integer = Array.IndexOf(TYP, ".png")
               AKT(i) = 0
               Öffnen(Bild(Path.Combine(o, "b.png"), 20, 20))
               ' The type is switched back on before the assertion, so a failing check does not
               ' leave .png inactive for later tests.
               AKT(i) = 1
               Assert.EndsWith("b.png ist nicht darstellbar oder wurde gelöscht", Log().TrimEnd)
           End Sub)
    End Sub

End Class
