''' <summary>
''' Colour choice starting from CommonColor: a palette and red, green, blue values; OK sets
''' CommonColor, Cancel keeps it.
''' </summary>
Public Class Farbauswahl
    Inherits System.Windows.Forms.Form

    Friend WithEvents Muster As New Panel
    Friend WithEvents Rot As New NumericUpDown
    Friend WithEvents Grün As New NumericUpDown
    Friend WithEvents Blau As New NumericUpDown
    Friend WithEvents OK As New Button
    Friend WithEvents Abbruch As New Button
    ''' <summary>
    ''' Twenty colours, laid out as two rows of ten swatches by the loop in New.
    ''' </summary>
    Private ReadOnly Palette() As Color = {Color.White, Color.Silver, Color.Gray, Color.Black, Color.Red, Color.Maroon,
        Color.Yellow, Color.Olive, Color.Lime, Color.Green, Color.Aqua, Color.Teal, Color.Blue, Color.Navy,
        Color.Fuchsia, Color.Purple, Color.Orange, Color.Brown, Color.Pink, Color.FromArgb(240, 240, 240)}

    Public Sub New()
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(300, 200)
        For i As Integer = 0 To Palette.Length - 1
            Dim p As New Panel With {.BackColor = Palette(i), .BorderStyle = BorderStyle.FixedSingle}
            ' Column i Mod 10 and row i \ 10, with a 28 px pitch; swatch 13, for example, lands at
            ' x 10 + 3 * 28 = 94, y 38.
            p.SetBounds(10 + (i Mod 10) * 28, 10 + (i \ 10) * 28, 24, 24)
            ' The click handler reads the colour back from the clicked panel, so each swatch needs
            ' no handler of its own.
            AddHandler p.Click, Sub(s, ev) Farbe_Setzen(CType(s, Panel).BackColor)
            Controls.Add(p)
        Next
        Dim y As Integer = 75
        For Each n As NumericUpDown In New NumericUpDown() {Rot, Grün, Blau}
            ' Together with the default minimum of 0, this keeps each value within the 0 to 255
            ' that Color.FromArgb accepts.
            n.Maximum = 255
            n.SetBounds(60, y, 60, 20)
            Controls.Add(New Label With {.Text = IIf(n Is Rot, "R", IIf(n Is Grün, "G", "B")), .Left = 40, .Top = y + 2, .Width = 20})
            ' Each spinner repaints the sample from all three current values, so the colour is
            ' opaque whichever channel changed.
            AddHandler n.ValueChanged, Sub(s, ev) Muster.BackColor = Color.FromArgb(Rot.Value, Grün.Value, Blau.Value)
            Controls.Add(n)
            y += 28
        Next
        Muster.SetBounds(150, 75, 130, 76)
        Muster.BorderStyle = BorderStyle.FixedSingle
        OK.SetBounds(110, 162, 85, 28)
        Abbruch.SetBounds(205, 162, 85, 28)
        ' With a DialogResult on the button, a click closes the modal dialog without any Close
        ' call.
        OK.DialogResult = DialogResult.OK
        Abbruch.DialogResult = DialogResult.Cancel
        AcceptButton = OK
        CancelButton = Abbruch
        Controls.AddRange(New Control() {Muster, OK, Abbruch})
    End Sub

    ''' <summary>
    ''' Each assignment fires ValueChanged and repaints the sample with a part-mixed colour; the
    ''' last line sets the final one. Any alpha in c is dropped.
    ''' </summary>
    Public Sub Farbe_Setzen(ByVal c As Color)
        Rot.Value = c.R
        Grün.Value = c.G
        Blau.Value = c.B
        Muster.BackColor = Color.FromArgb(c.R, c.G, c.B)
    End Sub

    ''' <summary>The default instance is shown again and again, so each showing takes CommonColor anew.</summary>
    Private Sub Me_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.VisibleChanged
        ' VisibleChanged also fires when the dialog is hidden, and only a showing should reload
        ' the texts and colour.
        If Not Visible Then Exit Sub
        If deutsch Then
            Text = "Farbauswahl"
            Abbruch.Text = "Abbruch"
        Else
            Text = "Colour choice"
            Abbruch.Text = "Cancel"
        End If
        OK.Text = "OK"
        Farbe_Setzen(CommonColor)
    End Sub

    Private Sub OK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK.Click
        ' Cancel has no handler, so CommonColor keeps the value it had before the dialog.
        CommonColor = Muster.BackColor
    End Sub

End Class
