''' <summary>Program information: name, version and the language in use.</summary>
Public Class ProgInfo
    Inherits System.Windows.Forms.Form

    Friend WithEvents Info As New Label
    Friend WithEvents OK As New Button

    Public Sub New()
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(300, 140)
        Info.SetBounds(10, 10, 280, 80)
        Info.Font = New Font("Microsoft Sans Serif", 10)
        OK.SetBounds(110, 100, 80, 28)
        OK.Text = "OK"
        ' With this DialogResult, and as AcceptButton, OK closes the dialog by click or Enter
        ' without a handler.
        OK.DialogResult = DialogResult.OK
        AcceptButton = OK
        Controls.Add(Info)
        Controls.Add(OK)
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If deutsch Then
            Text = "Programminformation"
            ' The vbLf breaks put name, version and language on three lines, which fill the 80 px
            ' tall label.
            Info.Text = PROGNAME & vbLf & "Version " & PROGVERSION & vbLf & "Sprache: Deutsch (F5)"
        Else
            Text = "Program information"
            Info.Text = PROGNAME & vbLf & "Version " & PROGVERSION & vbLf & "Language: English (F5)"
        End If
    End Sub

End Class
