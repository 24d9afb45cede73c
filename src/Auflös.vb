''' <summary>
''' Resolution and size of BOri: a new width or height (the other follows the aspect ratio) and a
''' resolution in DPI. Apply replaces BOri and enables undo.
''' </summary>
Public Class Auflös
    Inherits System.Windows.Forms.Form

    Friend WithEvents Info As New Label
    Friend WithEvents Breite As New NumericUpDown
    Friend WithEvents Höhe As New NumericUpDown
    Friend WithEvents DPI As New NumericUpDown
    Friend WithEvents LBreite As New Label
    Friend WithEvents LHöhe As New Label
    Friend WithEvents LDPI As New Label
    Friend WithEvents Anwenden As New Button
    Friend WithEvents Abbruch As New Button
    ''' <summary>
    ''' Guard flag for the two size handlers: while it is False, a change to Breite or Höhe does not
    ''' recompute the other side. This stops the handlers from calling each other and keeps Me_Load
    ''' from rescaling the values it fills in.
    ''' </summary>
    Private Koppeln As Boolean

    Public Sub New()
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(300, 175)
        Info.SetBounds(10, 10, 280, 20)
        Dim y As Integer = 40
        ' Each of the three spinners accepts 1 to 20000 and sits 30 px below the one before, at
        ' 40, 70 and 100. The labels at 42, 72 and 102 line up with them.
        For Each n As NumericUpDown In New NumericUpDown() {Breite, Höhe, DPI}
            n.SetBounds(150, y, 100, 20)
            n.Minimum = 1
            n.Maximum = 20000
            y += 30
        Next
        LBreite.SetBounds(10, 42, 135, 20)
        LHöhe.SetBounds(10, 72, 135, 20)
        LDPI.SetBounds(10, 102, 135, 20)
        Anwenden.SetBounds(110, 137, 85, 28)
        Abbruch.SetBounds(205, 137, 85, 28)
        AcceptButton = Anwenden
        CancelButton = Abbruch
        Controls.AddRange(New Control() {Info, Breite, Höhe, DPI, LBreite, LHöhe, LDPI, Anwenden, Abbruch})
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Koppeln = False
        Breite.Value = BOri.Width
        Höhe.Value = BOri.Height
        ' A resolution below 1, such as 0 from a bitmap without one, is shown as 96. Any other
        ' value is rounded by CInt, so 71.99 becomes 72.
        DPI.Value = If(BOri.HorizontalResolution >= 1, CInt(BOri.HorizontalResolution), 96)
        Koppeln = True
        If deutsch Then
            Text = "Auflösung, Größe"
            Info.Text = "Bild: " & BOri.Width & " x " & BOri.Height & " Pixel, " & DPI.Value & " DPI"
            LBreite.Text = "Breite in Pixel" : LHöhe.Text = "Höhe in Pixel" : LDPI.Text = "Auflösung in DPI"
            Anwenden.Text = "Anwenden" : Abbruch.Text = "Abbruch"
        Else
            Text = "Resolution, size"
            Info.Text = "Image: " & BOri.Width & " x " & BOri.Height & " pixel, " & DPI.Value & " DPI"
            LBreite.Text = "Width in pixel" : LHöhe.Text = "Height in pixel" : LDPI.Text = "Resolution in DPI"
            Anwenden.Text = "Apply" : Abbruch.Text = "Cancel"
        End If
    End Sub

    ''' <summary>The other side follows the picture's aspect ratio.</summary>
    Private Sub Größe_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Breite.ValueChanged, Höhe.ValueChanged
        ' Setting the other spinner fires this handler again; Koppeln is False at that point, so
        ' the inner call ends here and no rounding bounces back.
        If Not Koppeln Then Exit Sub
        Koppeln = False
        If sender Is Breite Then
            ' Example: with BOri at 400 x 300, width 200 gives 200 * 300 / 400 = 150. Math.Max
            ' keeps at least one pixel, so width 1 on a 1000 x 2 image gives 1, not 0.
            Höhe.Value = Math.Max(1, CInt(Breite.Value * BOri.Height / BOri.Width))
        Else
            Breite.Value = Math.Max(1, CInt(Höhe.Value * BOri.Width / BOri.Height))
        End If
        Koppeln = True
    End Sub

    Private Sub Anwenden_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Anwenden.Click
        ' The whole of BOri is scaled to the new pixel size. DPI does not change the pixel count;
        ' it only goes into the bitmap's resolution below.
        Dim B As New Bitmap(BOri, CInt(Breite.Value), CInt(Höhe.Value))
        B.SetResolution(DPI.Value, DPI.Value)
        ' Resolution_Click has already copied the old BOri into BSave1, so enabling Ori lets undo
        ' bring that copy back.
        BOri = B
        Rahmen.Ori.Image = My.Resources.OriEn
        Rahmen.Ori.Enabled = True
        If deutsch Then
            Kom = "Bildgröße geändert: " & B.Width & " x " & B.Height & " Pixel, " & DPI.Value & " DPI"
        Else
            Kom = "Image size changed: " & B.Width & " x " & B.Height & " pixel, " & DPI.Value & " DPI"
        End If
        WriteProt(Kom, 0, "B")
        ' Marks the picture as changed, so a later file drop first asks whether to save.
        geändert = True
        Close()
    End Sub

    Private Sub Abbruch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Abbruch.Click
        ' Cancel leaves BOri as it was and Ori stays disabled, as Resolution_Click set it, so no
        ' undo is offered.
        Close()
    End Sub

End Class
