''' <summary>
''' A yes/no dialog, centered over Rahmen and labeled in German or English according to deutsch,
''' that shows Kom and records the clicked choice in Haupt.AntwortJa before closing.
''' </summary>
Public Class Entscheiden
    Dim Rahmengrafik As System.Drawing.Graphics
    Dim Entscheidung As String

    Private Sub Entscheiden_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Half the size difference centers the dialog: Rahmen 800 wide at Left 100 and a dialog
        ' 200 wide give Left 100+300=400.
        Me.Left = Rahmen.Left + CInt(0.5 * (Rahmen.Width - Me.Width))
        Me.Top = Rahmen.Top + CInt(0.5 * (Rahmen.Height - Me.Height))

        '-----Texte festlegen je nach Programmsprache----------------------------
        If deutsch = True Then
            Me.Text = "Entscheidung"
            Ja.Text = "Ja"
            Nein.Text = "Nein"
        Else
            Me.Text = "Decision"
            Ja.Text = "Yes"
            Nein.Text = "No"
        End If
        Kommentar.Text = Kom

        Me.AcceptButton = Ja
        ' The cursor is shown while the dialog is open and hidden again on click.
        If Retuschieren = True Then Cursor.Show()
        If Malen = True Then Cursor.Show()
    End Sub

    Private Sub Entscheiden_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ja.Click, Nein.Click
        Dim Knopf As Button = CType(sender, Button)
        ' The answer is decided by the button's Name, so anything but Ja counts as no.
        If Knopf.Name = "Ja" Then Haupt.AntwortJa = True Else Haupt.AntwortJa = False
        If Retuschieren = True Then Cursor.Hide()
        If Malen = True Then Cursor.Hide()
        Me.Close()
    End Sub

End Class
