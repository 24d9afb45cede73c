''' <summary>
''' Help window: the section of Hilfe.txt (beside the program) for hilfecode in the current
''' language. A section starts with a line "[code de]" or "[code en]".
''' </summary>
Public Class Hilfe
    Inherits System.Windows.Forms.Form

    Friend WithEvents Inhalt As New RichTextBox

    Public Sub New()
        StartPosition = FormStartPosition.Manual
        Size = New Size(520, 560)
        Inhalt.Dock = DockStyle.Fill
        Inhalt.ReadOnly = True
        Inhalt.BackColor = Color.White
        Controls.Add(Inhalt)
        KeyPreview = True
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Left = Rahmen.Left + RANDABSTAND
        Top = Rahmen.Top + RANDABSTAND
        If deutsch Then Text = "Hilfe" Else Text = "Help"
        Inhalt.Text = HilfeText(hilfecode, IIf(deutsch, "de", "en"))
    End Sub

    ''' <summary>The lines of the section "[code sprache]" of Hilfe.txt.</summary>
    Public Shared Function HilfeText(ByVal code As String, ByVal sprache As String) As String
        Dim datei As String = IO.Path.Combine(ProgPfad, "Hilfe.txt")
        If Not IO.File.Exists(datei) Then Return datei
        Dim sb As New System.Text.StringBuilder
        Dim drin As Boolean = False
        For Each zeile As String In IO.File.ReadAllLines(datei)
            If zeile.StartsWith("[") Then
                drin = (zeile = "[" & code & " " & sprache & "]")
            ElseIf drin Then
                sb.AppendLine(zeile)
            End If
        Next
        Return sb.ToString.Trim
    End Function

    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Or e.KeyCode = Keys.Escape Then Close()
    End Sub

End Class
