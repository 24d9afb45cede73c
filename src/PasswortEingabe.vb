''' <summary>Masked password entry for a protected Word or Excel file; OK sets PW.</summary>
Public Class PasswortEingabe
    Inherits System.Windows.Forms.Form

    Friend WithEvents Hinweis As New Label
    Friend WithEvents Passwort As New TextBox
    Friend WithEvents OK As New Button
    Friend WithEvents Abbruch As New Button

    Public Sub New()
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(320, 110)
        Hinweis.SetBounds(10, 10, 300, 20)
        Passwort.SetBounds(10, 35, 300, 20)
        ' Typed characters show as asterisks; the text itself is kept as typed.
        Passwort.PasswordChar = "*"c
        OK.SetBounds(130, 70, 85, 28)
        Abbruch.SetBounds(225, 70, 85, 28)
        AcceptButton = OK
        CancelButton = Abbruch
        Controls.AddRange(New Control() {Hinweis, Passwort, OK, Abbruch})
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The box is emptied at each load, so an earlier entry is not offered again.
        Passwort.Text = ""
        If deutsch Then
            Text = "Passwort"
            ' Names the file being opened, as set in DateiFName by DateiNameParts.
            Hinweis.Text = "Passwort für " & DateiFName
            Abbruch.Text = "Abbruch"
        Else
            Text = "Password"
            Hinweis.Text = "Password for " & DateiFName
            Abbruch.Text = "Cancel"
        End If
        OK.Text = "OK"
    End Sub

    Private Sub OK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK.Click
        ' PW is written only here, so Cancel leaves it as it was before the dialog.
        PW = Passwort.Text
        ' Setting DialogResult closes the modal dialog and tells the caller how it ended.
        DialogResult = DialogResult.OK
    End Sub

    Private Sub Abbruch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Abbruch.Click
        DialogResult = DialogResult.Cancel
    End Sub

End Class
