''' <summary>Text and RTF toolbars, search and replace.</summary>
Public Class TextTests

    ''' <summary>
    ''' Writes the content to a file in a new folder and opens it in Rahmen. The caller receives
    ''' Rahmen's RTB, which later steps use again after reopening other files.
    ''' </summary>
    Private Shared Function Text(ByVal name As String, ByVal inhalt As String) As RichTextBox
        Dim datei As String = Path.Combine(Ordner(), name)
        File.WriteAllText(datei, inhalt)
        Öffnen(datei)
        Return F.Rahmen.RTB
    End Function

    <Fact>
    Public Sub Textleiste_AusschneidenEinfügenRückgängig()
        UI(Sub()
               Dim rtb As RichTextBox = Text("t.txt", "Hallo Welt")
               ' Selecting six characters cuts "Hallo " with its space and leaves "Welt".
               rtb.Select(0, 6)
               Klick(F.Rahmen.Ausschneiden)
               Assert.Equal("Welt", rtb.Text.TrimEnd)
               Assert.True(geändert)
               rtb.Select(4, 0)
               Klick(F.Rahmen.Einfügen)
               ' Only the line feed is trimmed, so the trailing space of the pasted "Hallo " is
               ' still checked.
               Assert.Equal("WeltHallo ", rtb.Text.TrimEnd(vbLf(0)))
               Klick(F.Rahmen.Ersetzen)
               Assert.True(F.SuchenErsetzen.Visible)
               F.SuchenErsetzen.Close()
           End Sub)
    End Sub

    <Fact>
    Public Sub RtfLeiste_FormatBleibtNachSpeichern()
        UI(Sub()
               Dim rtb As RichTextBox = Text("r.rtf", "{\rtf1\ansi abc def}")
               Dim r As Rahmen = F.Rahmen
               ' Only "abc" is formatted. "def" stays regular, which is checked after reloading.
               rtb.Select(0, 3)
               Dim größe As Single = rtb.SelectionFont.Size
               Klick(r.P_Bold)
               ' Underline is clicked twice so it is switched back off; only bold remains in the
               ' style.
               Klick(r.P_Underline)
               Klick(r.P_Underline)
               ' P_Plus grows the selected font by 2 points, checked against größe after
               ' reloading.
               Klick(r.P_Plus)
               Klick(r.P_Center)
               Assert.Equal(HorizontalAlignment.Center, rtb.SelectionAlignment)
               ' The color dialog is modal, so its handling is queued before P_FontColor opens it.
               Beim(Of Farbauswahl)(Sub(fa)
                                        fa.Farbe_Setzen(Color.Red)
                                        Klick(fa.OK)
                                    End Sub)
               Klick(r.P_FontColor)
               Klick(r.P_Fonts)
               Assert.True(r.Schriften.Items.Count > 0)
               Dim datei As String = DateiName
               Dim angebot As New List(Of String)
               Beim(Of Ausgeben)(Sub(a)
                                     a.O_PfadGleich.Checked = True
                                     ' Each option is read through the name it offers. The
                                     ' clipboard leaves it empty, and the user path offers
                                     ' "r.rtf", as the expected list shows.
                                     a.O_Nutzerpfad.Checked = True
                                     a.O_Clipboard.Checked = True
                                     angebot.Add(a.FileName.Text)
                                     a.O_Nutzerpfad.Checked = True
                                     angebot.Add(a.FileName.Text)
                                     ' The final save goes beside the source as r_V.rtf, which is
                                     ' then reopened to read the formatting back.
                                     a.O_PfadGleich.Checked = True
                                     Klick(a.Speichern)
                                 End Sub)
               Klick(r.Speichern)
               Assert.Equal({"", "r.rtf"}, angebot)
               Öffnen(datei.Replace("r.rtf", "r_V.rtf"))
               rtb.Select(0, 3)
               Assert.Equal(FontStyle.Bold, rtb.SelectionFont.Style)
               Assert.Equal(größe + 2, rtb.SelectionFont.Size)
               Assert.Equal(Color.Red.ToArgb, rtb.SelectionColor.ToArgb)
               rtb.Select(4, 3)
               Assert.Equal(FontStyle.Regular, rtb.SelectionFont.Style)
           End Sub)
    End Sub

    <Fact>
    Public Sub SuchenErsetzen_VorRückGanzeWorteAlle()
        UI(Sub()
               ' The words start at 0, 6, 11 and 20. Without case or whole-word matching, "alpha"
               ' first hits 0, then 11 inside "alphabet".
               Dim rtb As RichTextBox = Text("s.txt", "Alpha beta alphabet Alpha")
               Klick(F.Rahmen.Ersetzen)
               Dim se As SuchenErsetzen = F.SuchenErsetzen
               Klick(se.B_Suchen)
               Assert.EndsWith("Es ist kein Suchtest angegeben!", Log().TrimEnd)
               se.Suchtext.Text = "alpha"
               Klick(se.B_Suchen)
               Assert.Equal(0, rtb.SelectionStart)
               Klick(se.B_Suchen)
               Assert.Equal(11, rtb.SelectionStart)
               se.C_GanzeWorte.Checked = True
               ' Whole words skip "alphabet", so the next hit is the second "Alpha" at 20; going
               ' backwards from there returns to 0.
               Klick(se.B_Suchen)
               Assert.Equal(20, rtb.SelectionStart)
               se.O_Rückwärts.Checked = True
               Klick(se.B_Suchen)
               Assert.Equal(0, rtb.SelectionStart)
               se.Ersatztext.Text = "Omega"
               se.C_GroßKlein.Checked = True
               se.Suchtext.Text = "Alpha"
               se.O_Vorwärts.Checked = True
               ' Case-sensitive replace-all changes only the two "Alpha" words. Replacing once
               ' more after a restart finds nothing, so the text stays unchanged.
               Klick(se.B_AlleErsetzen)
               Assert.Equal("Omega beta alphabet Omega", rtb.Text.TrimEnd)
               Klick(se.B_NeuStarten)
               Klick(se.B_Ersetzen)
               Assert.Equal("Omega beta alphabet Omega", rtb.Text.TrimEnd)
               se.C_GanzeWorte.Checked = False
               se.Suchtext.Text = "Omega"
               Klick(se.B_Suchen)
               Assert.Equal(0, rtb.SelectionStart)
               se.C_GroßKlein.Checked = False
               se.Suchtext.Text = "omega"
               se.Ersatztext.Text = "Z"
               ' Without case matching, "omega" replaces both "Omega" words.
               Klick(se.B_AlleErsetzen)
               Assert.Equal("Z beta alphabet Z", rtb.Text.TrimEnd)
               se.Close()
               Klick(F.Rahmen.Ersetzen)
               se = F.SuchenErsetzen
               se.O_Rückwärts.Checked = True
               se.Suchtext.Text = "b"
               Klick(se.B_Suchen)
               ' In "Z beta alphabet Z" the last "b" is the one in "alphabet", at 12, so a new
               ' backward search finds it first.
               Assert.Equal(12, rtb.SelectionStart)
               se.Close()
           End Sub)
    End Sub

End Class
