''' <summary>
''' The log window: every WriteProt entry as a coloured line, newest in view. Its place and size
''' are kept in RectProt ("left;top;width;height").
''' </summary>
Public Class Protokoll
    Inherits System.Windows.Forms.Form

    Friend WithEvents RTP As New RichTextBox

    Public Sub New()
        Text = "Protokoll"
        ShowInTaskbar = True
        StartPosition = FormStartPosition.Manual
        Size = New Size(420, 600)
        RTP.Dock = DockStyle.Fill
        RTP.ReadOnly = True
        RTP.BackColor = Color.White
        RTP.Font = New Font("Microsoft Sans Serif", 9)
        Controls.Add(RTP)
    End Sub

    ''' <summary>Appends nLeer blank lines and then the text in colour c.</summary>
    Public Sub Zeile(ByVal text As String, ByVal nLeer As Integer, ByVal c As Color)
        ' Colours are kept only once the text box has its window.
        If Not RTP.IsHandleCreated Then RTP.Handle.ToInt64()
        For i As Integer = 1 To nLeer
            RTP.AppendText(vbLf)
        Next
        Dim start As Integer = RTP.TextLength
        RTP.AppendText(text & vbLf)
        RTP.Select(start, text.Length)
        RTP.SelectionColor = c
        RTP.SelectionStart = RTP.TextLength
        RTP.ScrollToCaret()
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If deutsch Then Text = "Protokoll" Else Text = "Log"
        ' Without a stored place the log stands right of the main window.
        If RectProt = "" Then RectProt = Rahmen.Right + RANDABSTAND & ";" & Rahmen.Top & ";" & Width & ";" & Height
        Dim r() As String = RectProt.Split(";"c)
        If r.Length = 4 Then Bounds = New Rectangle(CInt(r(0)), CInt(r(1)), CInt(r(2)), CInt(r(3)))
    End Sub

    Private Sub Me_Move(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Move, Me.Resize
        If Visible And WindowState = FormWindowState.Normal Then RectProt = Left & ";" & Top & ";" & Width & ";" & Height
    End Sub

    ''' <summary>Closing by the user only minimises the log; it ends with the main window.</summary>
    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            WindowState = FormWindowState.Minimized
        End If
    End Sub

End Class
