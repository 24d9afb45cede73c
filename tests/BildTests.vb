Imports System.Reflection

''' <summary>Picture edits: rotate, grey, invert with undo and redo, size, crop, improve, brush, colour.</summary>
Public Class BildTests

    ''' <summary>
    ''' Opens a fresh 400×300 picture for a test and returns the window that shows it.
    ''' </summary>
    Private Shared Function Neu400x300() As Rahmen
        Öffnen(Bild(Path.Combine(Ordner(), "a.jpg"), 400, 300))
        Return F.Rahmen
    End Function

    <Fact>
    Public Sub Drehen_Grau_Invertieren_MitUndoRedo()
        UI(Sub()
               Dim r As Rahmen = Neu400x300()
               Klick(r.Rotation)
               ' A quarter turn swaps the sides, so the 400×300 picture becomes 300 wide.
               Assert.Equal(300, BOri.Width)
               Assert.True(geändert, "geändert")
               ' Ori steps back to the 400 wide state and enables Neu, which redoes the turn.
               Klick(r.Ori)
               Assert.Equal(400, BOri.Width)
               Assert.True(r.Neu.Enabled, "Neu")
               Klick(r.Neu)
               Assert.Equal(300, BOri.Width)
               Klick(r.Grauwerte)
               Dim p As Color = BOri.GetPixel(5, 5)
               Assert.True(p.R = p.G And p.G = p.B, p.ToString)
               Klick(r.Invertieren)
               ' After grey, R, G and B are equal, so inverting is expected to turn the red value
               ' p.R into 255 − p.R.
               Assert.Equal(255 - p.R, CInt(BOri.GetPixel(5, 5).R))
               Klick(r.Ori)
               ' One step back is expected to restore the grey value from before the inversion.
               Assert.Equal(p.R, BOri.GetPixel(5, 5).R)
           End Sub)
    End Sub

    <Fact>
    Public Sub Auflösung_BreiteZiehtHöheMit_UndUndo()
        UI(Sub()
               Dim r As Rahmen = Neu400x300()
               Beim(Of Auflös)(Sub(a)
                                   ' Only the width is set; the height is expected to follow the
                                   ' aspect ratio, 300 × 200 / 400 = 150.
                                   a.Breite.Value = 200
                                   a.DPI.Value = 150
                                   Klick(a.Anwenden)
                               End Sub)
               Klick(r.Resolution)
               Assert.Equal(New Size(200, 150), BOri.Size)
               Assert.Equal(150, CInt(BOri.HorizontalResolution))
               Klick(r.Ori)
               Assert.Equal(New Size(400, 300), BOri.Size)
           End Sub)
    End Sub

    ''' <summary>
    ''' A frame typed in by hand is applied, stored with B_Merken, saved in RectClipR and offered
    ''' again, with O3 chosen, the next time the dialog opens.
    ''' </summary>
    <Fact>
    Public Sub Zuschneiden_MitMerklisteUndGespeichertemRahmen()
        UI(Sub()
               Dim r As Rahmen = Neu400x300()
               Beim(Of Beschneiden)(Sub(b)
                                        b.O2.Checked = True
                                        b.x2.Text = "10" : b.y2.Text = "20" : b.w2.Text = "100" : b.h2.Text = "500"
                                        Klick(b.B_Übernehmen)
                                        ' A height of 500 does not fit below y = 20 in a picture
                                        ' 300 high, so Übernehmen cuts it to 300 − 20 = 280.
                                        Assert.Equal(280D, b.PixH.Value)
                                        b.O3.Checked = True
                                        ' Answers yes to the question that B_Merken asks before
                                        ' storing the frame.
                                        Antwort(True)
                                        Klick(b.B_Merken)
                                        Assert.Equal("10;20;100;280", b.x3.Text & ";" & b.y3.Text & ";" & b.w3.Text & ";" & b.h3.Text)
                                        b.PB1.Refresh()
                                        Klick(b.B_Anwenden)
                                    End Sub)
               Klick(r.Zuschneiden)
               Assert.Equal(New Size(100, 280), BOri.Size)
               Assert.Equal("10;20;100;280", RectClipR)
               ' A new picture of the same size is opened; the dialog must still show the stored
               ' frame.
               Neu400x300()
               Dim merk As String = ""
               Beim(Of Beschneiden)(Sub(b)
                                        merk = b.x3.Text & ";" & b.O3.Checked & ";" & b.PixW.Value
                                        b.Close()
                                    End Sub)
               Klick(r.Zuschneiden)
               Assert.Equal("10;True;100", merk)
           End Sub)
    End Sub

    <Fact>
    Public Sub Zuschneiden_EckeZiehtRahmenImSeitenverhältnis()
        UI(Sub()
               Dim b As New Beschneiden
               GetType(Beschneiden).GetField("R", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(b, New Rectangle(100, 100, 200, 100))
               PVar = "OL"
               ' With R set to 200 × 100 at (100,100) and "OL", the corner (300,200) stays, and
               ' the pointer lies 150 by 50 from it; the expected 140 × 70 is that offset
               ' projected onto the 2:1 diagonal, (150·2 + 50) / 5 = 70, which puts the corner at
               ' (160,130).
               Assert.Equal(New Rectangle(160, 130, 140, 70), Rufe(b, "PropRect", 150, 150))
               PVar = "UR"
               ' With "UR" the corner (100,100) stays; the pointer offset of 220 by 110 already
               ' lies on the diagonal, so the frame becomes 220 × 110.
               Assert.Equal(New Rectangle(100, 100, 220, 110), Rufe(b, "PropRect", 320, 210))
               GetType(Beschneiden).GetField("R", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(b, New Rectangle(0, 0, 0, 100))
               ' A frame of width 0 must leave the preview empty, and applying it must still keep
               ' a picture.
               Rufe(b, "Schnittbild")
               Assert.Null(b.PB2.Image)
               Klick(b.B_Anwenden)
               Assert.NotNull(BOri)
           End Sub)
    End Sub

    <Fact>
    Public Sub Verbessern_HelligkeitWirdAngewandt()
        UI(Sub()
               Dim r As Rahmen = Neu400x300()
               Dim vorher As Integer = BOri.GetPixel(5, 5).G
               Beim(Of Anpassen)(Sub(a)
                                     ' HS1 at 25 is expected to brighten the picture, which the
                                     ' green value at (5,5) shows.
                                     a.HS1.Value = 25
                                     Klick(a.B_Anwenden)
                                 End Sub)
               Klick(r.Verbessern)
               Assert.True(BOri.GetPixel(5, 5).G > vorher)
               ' The change goes onto the undo list, so Ori becomes available.
               Assert.True(r.Ori.Enabled)
           End Sub)
    End Sub

    <Fact>
    Public Sub Pinsel_MaltFarbeInsBildBisRechtsklick()
        UI(Sub()
               Dim r As Rahmen = Neu400x300()
               Farbe = Color.Lime
               Beim(Of OptionenPinsel)(Sub(o)
                                           o.Grundbreite.Value = 100
                                           Klick(o.Beginnen)
                                       End Sub)
               Klick(r.Pinsel)
               Assert.True(Malen)
               Dim mitte As New Point(r.ClientSize.Width \ 2, r.ClientSize.Height \ 2)
               ' The pointer is put on the same spot as the event, so both positions agree
               ' whichever one the brush reads; the centre of the window is expected to fall on
               ' pixel (200,150), the middle of 400×300.
               Cursor.Position = r.PointToScreen(mitte)
               Rufe(r, "PBX_MouseDown", r.PBX, New MouseEventArgs(MouseButtons.Left, 1, mitte.X, mitte.Y, 0))
               r.PBX.Refresh()
               ' A right click ends painting; the brush of width 100 is expected to have coloured
               ' the centre pixel Lime.
               Rufe(r, "PBX_MouseDown", r.PBX, New MouseEventArgs(MouseButtons.Right, 1, mitte.X, mitte.Y, 0))
               Assert.False(Malen)
               Assert.Equal(Color.Lime.ToArgb, BOri.GetPixel(200, 150).ToArgb)
               ' Cursor.Show makes the pointer visible again in case the brush mode hid it.
               Cursor.Show()
           End Sub)
    End Sub

    <Fact>
    Public Sub Farbauswahl_HintergrundNebenDemBild()
        UI(Sub()
               Öffnen(Bild(Path.Combine(Ordner(), "hoch.jpg"), 300, 400))
               Dim r As Rahmen = F.Rahmen
               Beim(Of Farbauswahl)(Sub(fa)
                                        fa.Farbe_Setzen(Color.Teal)
                                        Klick(fa.OK)
                                    End Sub)
               ' The upright picture leaves room at the sides, so a click at (1,1) lands beside it
               ' and opens the colour choice for the background.
               Rufe(r, "PBX_MouseDown", r.PBX, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
               Assert.Equal(Color.Teal.ToArgb, r.PBX.BackColor.ToArgb)
               Beim(Of Farbauswahl)(Sub(fa)
                                        fa.Farbe_Setzen(Color.Red)
                                        Klick(fa.Abbruch)
                                    End Sub)
               ' After Abbruch the red choice must not be taken, and the window background is
               ' expected to equal CommonColor.
               Rufe(r, "PBX_MouseDown", r.PBX, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
               Assert.Equal(r.BackColor.ToArgb, CommonColor.ToArgb)
           End Sub)
    End Sub

    <Fact>
    Public Sub Retusche_KopiertVonQuelleZuZiel()
        UI(Sub()
               Dim datei As String = Path.Combine(Ordner(), "zwei.png")
               Using b As New Bitmap(400, 300)
                   Using g As Graphics = Graphics.FromImage(b)
                       g.Clear(Color.Blue)
                       ' The left half, x from 0 to 199, is red and the right half blue, so a
                       ' copied colour shows clearly.
                       g.FillRectangle(Brushes.Red, 0, 0, 200, 300)
                   End Using
                   b.Save(datei, Drawing.Imaging.ImageFormat.Png)
               End Using
               Öffnen(datei)
               Dim r As Rahmen = F.Rahmen
               Beim(Of OptionenPinsel)(Sub(o) Klick(o.Beginnen))
               Klick(r.Retusche)
               Dim z As Rectangle = CType(GetType(Rahmen).GetField("ZoomRect", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(r), Rectangle)
               ' Maps a picture pixel to window coordinates through ZoomRect; if ZoomRect were
               ' (0,0,800,600), pixel (300,150) would map to (600,300).
               Dim Bildpunkt = Function(x As Integer, y As Integer) New Point(z.X + x * z.Width \ 400, z.Y + y * z.Height \ 300)
               Dim quelle As Point = Bildpunkt(100, 150), ziel As Point = Bildpunkt(300, 150)
               Dim Schritt = Sub(p As Point, klick As Boolean)
                                 Cursor.Position = r.PointToScreen(p)
                                 If klick Then Rufe(r, "PBX_MouseDown", r.PBX, New MouseEventArgs(MouseButtons.Left, 1, p.X, p.Y, 0))
                                 r.PBX.Refresh()
                             End Sub
               ' The pointer rests on the source first without a click, then the target is clicked
               ' twice, with a repaint after each step.
               Schritt(quelle, False)
               Schritt(ziel, True)
               Schritt(ziel, True)
               Rufe(r, "PBX_MouseDown", r.PBX, New MouseEventArgs(MouseButtons.Right, 1, ziel.X, ziel.Y, 0))
               Assert.False(Retuschieren)
               Assert.Equal(Color.Red.ToArgb, BOri.GetPixel(300, 150).ToArgb)
               ' Pixel 390 lies outside the copied patch, so it is expected to stay blue.
               Assert.Equal(Color.Blue.ToArgb, BOri.GetPixel(390, 150).ToArgb)
               Beim(Of OptionenPinsel)(Sub(o) Klick(o.Beginnen))
               Klick(r.Retusche)
               ' The second round copies the other way, blue from x 390 onto the red side at x 2.
               Schritt(Bildpunkt(390, 150), False)
               Schritt(Bildpunkt(2, 150), True)
               Schritt(Bildpunkt(2, 150), True)
               Rufe(r, "PBX_MouseDown", r.PBX, New MouseEventArgs(MouseButtons.Right, 1, ziel.X, ziel.Y, 0))
               Assert.Equal(Color.Blue.ToArgb, BOri.GetPixel(2, 150).ToArgb)
               Cursor.Show()
           End Sub)
    End Sub

End Class
