''' <summary>Slide show, full screen, Esc, hot keys and hot spots, log window.</summary>
Public Class BedienungTests

    ''' <summary>
    ''' Three pictures and a file of unknown type: the counter counts only the pictures, stepping by
    ''' hand stops at the last one, and the timed show wraps from the last back to the first.
    ''' </summary>
    <Fact>
    Public Sub Diaschau_SchrittweiseUndAutomatisch()
        UI(Sub()
               Dim o As String = Ordner()
               For Each n As String In {"1.jpg", "2.png", "3.bmp"}
                   Bild(Path.Combine(o, n), 30, 20)
               Next
               File.WriteAllText(Path.Combine(o, "liesmich.xyz"), "x")
               Öffnen(Path.Combine(o, "1.jpg"))
               Dim r As Rahmen = F.Rahmen
               Assert.Equal("1/3", r.Status.Text)
               Assert.False(r.Zurück.Enabled)
               Klick(r.Vorwärts)
               Assert.Equal("2/3", r.Status.Text)
               Klick(r.Vorwärts)
               ' The third click on Vorwärts leaves the show at 3/3, as there is no further
               ' picture.
               Klick(r.Vorwärts)
               Assert.Equal("3/3", r.Status.Text)
               Assert.Equal(Path.Combine(o, "3.bmp"), DateiName)
               Dim gefragt As Boolean = False
               Beim(Of Entscheiden)(Sub(d)
                                        gefragt = True
                                        Klick(d.Nein)
                                    End Sub)
               ' With geändert set, stepping asks through Entscheiden first; answering Nein moves
               ' on without saving.
               geändert = True
               Klick(r.Zurück)
               Assert.True(gefragt)
               Assert.Equal("2/3", r.Status.Text)
               geändert = True
               ' With the question answered yes, stepping forward opens the save dialog; it is
               ' expected to offer the current file 2.png, and cancelling keeps the show at 2/3.
               Antwort(True)
               Dim angebot As String = ""
               Beim(Of Ausgeben)(Sub(a)
                                     a.O_Überschreiben.Checked = True
                                     angebot = Path.Combine(a.VB.treepath, a.FileName.Text)
                                     Klick(a.Abbruch)
                                 End Sub)
               Klick(r.Vorwärts)
               Assert.Equal(Path.Combine(o, "2.png"), angebot)
               Assert.Equal("2/3", r.Status.Text)
               r.Intervall.Text = "1"
               ' KeyUp is fired by hand so the program takes the interval of 1 from the text box.
               Rufe(r, "Intervall_KeyUp", r.Intervall, New KeyEventArgs(Keys.D1))
               Klick(r.Mode)
               ' At one tick per second, 1300 ms covers the first step with some slack, and 1000
               ' ms more reach 2300 ms, past the second tick at 2000 ms, which wraps from 3/3 to
               ' 1/3.
               Warten(1300)
               Assert.Equal("3/3", r.Status.Text)
               Warten(1000)
               Assert.Equal("1/3", r.Status.Text)
               Klick(r.Mode)
               ' After Mode is clicked again the show has stopped, so the counter stays at 1/3.
               Warten(1300)
               Assert.Equal("1/3", r.Status.Text)
           End Sub)
    End Sub

    ''' <summary>Without a window manager the window state is not read back, so only the way there is checked.</summary>
    <Fact>
    Public Sub Vollbild_Rechtsklick()
        UI(Sub()
               Öffnen(Bild(Path.Combine(Ordner(), "a.jpg"), 30, 20))
               Dim r As Rahmen = F.Rahmen
               ' A right click in the picture switches to full screen, seen here as a window
               ' without a border and as the log line.
               Rufe(r, "PBX_MouseDown", r.PBX, New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
               Assert.Equal(FormBorderStyle.None, r.FormBorderStyle)
               Assert.Contains("Ansicht umschalten auf Vollbild", Log())
               ' Border and state are put back so the window is normal again afterwards.
               r.FormBorderStyle = FormBorderStyle.FixedSingle
               r.WindowState = FormWindowState.Normal
           End Sub)
    End Sub

    ''' <summary>Keys go to the text box as the window passes them: the form previews them first.</summary>
    <Fact>
    Public Sub Esc_AusDemTextFragtBeiÄnderungUndZeigtStartbild()
        UI(Sub()
               Dim datei As String = Path.Combine(Ordner(), "t.txt")
               File.WriteAllText(datei, "x")
               Öffnen(datei)
               Dim rtb As RichTextBox = F.Rahmen.RTB
               ' Taste builds a WM_KEYDOWN message (&H100) for the text box's handle and calls
               ' Control.ProcessKeyMessage through reflection, since that method is not public.
               Dim Taste = Sub(k As Keys) GetType(Control).GetMethod("ProcessKeyMessage", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(rtb, New Object() {Message.Create(rtb.Handle, &H100, New IntPtr(k), IntPtr.Zero)})
               Taste(Keys.F5)
               Assert.False(deutsch)
               ' The first F5 switches to English, and the test expects the text to count as
               ' changed afterwards.
               Assert.True(geändert)
               Taste(Keys.F5)
               Assert.True(deutsch)
               ' Esc asks about the change; answered no, it drops the change, clears the file name
               ' and shows the start picture, 1440 pixels wide.
               Antwort(False)
               Taste(Keys.Escape)
               Assert.False(geändert)
               Assert.Equal("", DateiName)
               Assert.Equal(1440, BOri.Width)
               Assert.True(F.Rahmen.PBX.Visible)
               ' With the text no longer open, a letter key must not mark anything as changed.
               Taste(Keys.A)
               Assert.False(geändert)
           End Sub)
    End Sub

    <Fact>
    Public Sub Funktionstasten_UndHotspots()
        UI(Sub()
               Dim r As Rahmen = F.Rahmen
               geändert = False
               ' geändert is cleared first, so this Esc has no change to ask about.
               r.KeyAction(New KeyEventArgs(Keys.Escape))
               r.KeyAction(New KeyEventArgs(Keys.F1))
               Assert.True(F.Hilfe.Visible)
               Assert.Contains("F3", F.Hilfe.Inhalt.Text)
               ' F1 toggles: a second press closes the help window instead of opening another one.
               r.KeyAction(New KeyEventArgs(Keys.F1))
               Assert.False(Application.OpenForms.OfType(Of Hilfe).Any)
               Dim info As String = ""
               Beim(Of ProgInfo)(Sub(p)
                                     info = p.Info.Text
                                     p.Close()
                                 End Sub)
               r.KeyAction(New KeyEventArgs(Keys.F6))
               Assert.Contains(PROGVERSION, info)
               r.KeyAction(New KeyEventArgs(Keys.F5))
               Assert.False(deutsch)
               ' The English wording may sit in the title or in the WinSize tooltip, so both are
               ' searched.
               Assert.Contains("Full screen", r.Text & r.ToolTip1.GetToolTip(r.WinSize))
               r.KeyAction(New KeyEventArgs(Keys.F5))
               Assert.True(deutsch)
               ' Hot spot 0 (help) on the start picture, clicked in the picture box.
               Dim hs As Rectangle = CType(GetType(Rahmen).GetField("HSRect", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(r), Rectangle())(0)
               ' A click 2 pixels inside the corner of the first hot spot is expected to open help
               ' just as F1 does.
               Rufe(r, "PBX_MouseDown", r.PBX, New MouseEventArgs(MouseButtons.Left, 1, hs.X + 2, hs.Y + 2, 0))
               Assert.True(F.Hilfe.Visible)
               F.Hilfe.Close()
           End Sub)
    End Sub

    <Fact>
    Public Sub Typentabelle_ZurücksetzenMitShiftF9()
        UI(Sub()
               ' The table file holds a single entry, so after reading it TYP contains .abc alone.
               File.WriteAllText(UserAppDataFIVTypen, ".abc|Pixel|1|0" & vbLf)
               Rufe(F.Rahmen, "TypenEinlesen")
               Assert.Equal({".abc"}, TYP)
               Antwort(False)
               F.Rahmen.KeyAction(New KeyEventArgs(Keys.F9 Or Keys.Shift))
               Assert.Equal({".abc"}, TYP)
               Antwort(True)
               F.Rahmen.KeyAction(New KeyEventArgs(Keys.F9 Or Keys.Shift))
               Assert.Contains(".jpg", TYP)
               ' Answered yes, Shift+F9 restores the built-in table, .jpg among it, and the log
               ' reports this.
               Assert.Contains("wurde bereitgestellt", Log())
           End Sub)
    End Sub

    <Fact>
    Public Sub Protokoll_LeerzeilenUndFarbe()
        UI(Sub()
               WriteProt("rote Zeile", 2, "R")
               Dim t As String = Log()
               ' The 2 asks for two blank lines ahead of the text, seen as the two line feeds
               ' before it.
               Assert.EndsWith(vbLf & vbLf & "rote Zeile" & vbLf, t)
               ' The text ends in "Zeile" and a line feed, so three characters starting five
               ' before the end are "eil", inside the red line.
               F.Protokoll.RTP.Select(t.Length - 5, 3)
               Assert.Equal(Color.Red.ToArgb, F.Protokoll.RTP.SelectionColor.ToArgb)
               F.Protokoll.Location = New Point(50, 60)
               ' Moving the log window is expected to update RectProt, whose text begins with x
               ' and y separated by semicolons.
               Assert.StartsWith("50;60;", RectProt)
           End Sub)
    End Sub

End Class
