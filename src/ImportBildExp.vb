Imports System.IO

''' <summary>
''' The program's own explorer (F3): the folder tree VB and thumbnails of the chosen folder's
''' files; clicking one shows that file in Rahmen.
''' </summary>
Public Class ImportBildExp
    Inherits System.Windows.Forms.Form

    Friend WithEvents VB As New Verzeichnisbaum
    Friend WithEvents Bilder As New FlowLayoutPanel
    Friend WithEvents Optionen As New Button
    ''' <summary>
    ''' The tick handler stops the timer and builds the thumbnails once, 200 ms after a start.
    ''' Selection, settings and ExplorerAuffrischen in Rahmen all start it to request a rebuild.
    ''' </summary>
    Friend WithEvents Timer1 As New Timer
    Friend WithEvents Teiler As New Splitter

    Public Sub New()
        StartPosition = FormStartPosition.Manual
        Size = New Size(900, 600)
        KeyPreview = True
        VB.Dock = DockStyle.Left
        VB.Width = 260
        Teiler.Dock = DockStyle.Left
        Bilder.Dock = DockStyle.Fill
        Bilder.AutoScroll = True
        Bilder.BackColor = Color.White
        Optionen.Dock = DockStyle.Bottom
        Optionen.Height = 28
        Timer1.Interval = 200
        ' Docking is laid out from the last added control back. Optionen takes the bottom strip
        ' first, VB the left edge, Teiler sits beside it, and Bilder, added first, fills what is
        ' left.
        Controls.Add(Bilder)
        Controls.Add(Teiler)
        Controls.Add(VB)
        Controls.Add(Optionen)
        ' TV is reached through VB and is not declared WithEvents here, so its event is wired by
        ' hand.
        AddHandler VB.TV.AfterSelect, AddressOf Ordner_Gewählt
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Left = Rahmen.Left + RANDABSTAND
        Top = Rahmen.Top + RANDABSTAND
        If deutsch Then
            Text = "Explorer" : Optionen.Text = "Optionen"
        Else
            Text = "Explorer" : Optionen.Text = "Options"
        End If
        Einstellen()
    End Sub

    ''' <summary>Takes the settings and opens the folder in use.</summary>
    Private Sub Einstellen()
        VB.deutsch = deutsch
        VB.SubNodeSize = SubNodeSize
        ' Old nodes are removed before the path is set, so the tree is rebuilt for the folder in
        ' use.
        VB.TV.Nodes.Clear()
        If TreePath_Ein Is Nothing Then TreePath_Ein = ""
        VB.treepath = TreePath_Ein
        VB.Splitten()
        ' When the stored path is not found, the error goes to the log in red and the tree falls
        ' back to the user's profile folder.
        If Not VB.gefunden Then
            WriteProt(VB.treefehler, 0, "R")
            VB.treepath = Environment.GetEnvironmentVariable("USERPROFILE")
            VB.Splitten()
        End If
        Timer1.Start()
    End Sub

    Private Sub Ordner_Gewählt(ByVal sender As Object, ByVal e As TreeViewEventArgs)
        ' Keeping the chosen path and user flag lets the next Einstellen open the same folder.
        TreePath_Ein = VB.treepath
        TreeUser_Ein = VB.treeuser
        Timer1.Start()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        Timer1.Stop()
        Vorschau()
    End Sub

    ''' <summary>The files of the folder in use, filtered by ExpAlle, and the virtual sub-folder's share.</summary>
    Public Function Dateien() As List(Of String)
        Dim liste As New List(Of String)
        ' A missing folder gives an empty list, so Vorschau shows no thumbnails.
        If Not Directory.Exists(VB.treepath) Then Return liste
        Dim alle() As String = Directory.GetFiles(VB.treepath)
        ' The sort is the same as in SlideGridFüllen, so thumbnails and slides come in one order.
        Array.Sort(alle)
        ' A virtual sub-folder holds its share of all the folder's files.
        If VB.BereichAnzahl > 0 Then alle = alle.Skip(VB.BereichVon).Take(VB.BereichAnzahl).ToArray
        ' Example: BereichVon 100 and BereichAnzahl 50 keep the sorted entries 100 to 149, counted
        ' from 0.
        For Each f As String In alle
            If ExpAlle = "J" Then
                liste.Add(f)
                Continue For
            End If
            Dim endung As String = Path.GetExtension(f).ToLower
            For i As Integer = 0 To TYP.Length - 1
                If TYP(i) = endung And AKT(i) = 1 Then
                    liste.Add(f)
                    ' Stopping at the first match adds a file only once, even if TYP lists its
                    ' extension twice.
                    Exit For
                End If
            Next
        Next
        Return liste
    End Function

    ''' <summary>Thumbnails sized by ThumbSize (1 small, 2 medium, 3 large), fast or fine by SpeedVar.</summary>
    Private Sub Vorschau()
        Cursor = Cursors.WaitCursor
        Bilder.SuspendLayout()
        ' The old boxes go with their images, so that no later repaint draws a disposed image.
        For Each c As Control In Bilder.Controls.Cast(Of Control).ToArray
            If TypeOf c Is PictureBox AndAlso CType(c, PictureBox).Image IsNot Nothing Then CType(c, PictureBox).Image.Dispose()
            c.Dispose()
        Next
        ' ThumbSize is clamped to 1 to 3 and picks the edge length: "2" gives 100, "7" gives 150,
        ' and "" gives Val 0, raised to 1, which is 64.
        Dim kante As Integer = {64, 100, 150}(Math.Min(3, Math.Max(1, Val(ThumbSize))) - 1)
        For Each f As String In Dateien()
            ' The box is 16 px taller than the square to hold the file name strip that Miniatur
            ' draws. Tag holds the full path for the click.
            Dim pb As New PictureBox With {.Size = New Size(kante, kante + 16), .Tag = f, .Cursor = Cursors.Hand}
            pb.Image = Miniatur(f, kante)
            Tipp.SetToolTip(pb, Path.GetFileName(f))
            AddHandler pb.Click, AddressOf Miniatur_Click
            Bilder.Controls.Add(pb)
        Next
        Bilder.ResumeLayout()
        ' Set after the layout, which resets it.
        Bilder.VerticalScroll.SmallChange = Zeilensprung * (kante + 22)
        Cursor = Cursors.Default
    End Sub

    Private ReadOnly Tipp As New ToolTip

    Private Function Miniatur(ByVal datei As String, ByVal kante As Integer) As Bitmap
        Dim B As New Bitmap(kante, kante + 16)
        Using g As Graphics = Graphics.FromImage(B)
            g.Clear(Color.White)
            Try
                ' Every type whose prototype is not "Pixel" takes the exception path on purpose
                ' and gets the grey placeholder with its extension.
                If BestimmePrototyp(Path.GetExtension(datei)) <> "Pixel" Then Throw New ArgumentException
                ' The file is opened read-only and closed with the image when the Using block
                ' ends, so it is not kept open after its thumbnail is drawn.
                Using s As New FileStream(datei, FileMode.Open, FileAccess.Read), bild As Image = Image.FromStream(s)
                    ' The longer side is scaled to the edge. Example: 400 x 200 with kante 100
                    ' gives f 0.25, so 100 x 50, drawn 25 px down.
                    Dim f As Double = Math.Min(kante / bild.Width, kante / bild.Height)
                    Dim w As Integer = Math.Max(1, CInt(bild.Width * f))
                    Dim h As Integer = Math.Max(1, CInt(bild.Height * f))
                    If SpeedVar = "L" Then
                        g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                        g.DrawImage(bild, (kante - w) \ 2, (kante - h) \ 2, w, h)
                    Else
                        ' The fast path asks the image for a thumbnail of the target size instead
                        ' of resampling with bicubic filtering.
                        g.DrawImage(bild.GetThumbnailImage(w, h, Nothing, IntPtr.Zero), (kante - w) \ 2, (kante - h) \ 2)
                    End If
                End Using
            Catch ex As Exception
                ' The frame is inset 4 px on each side of the square.
                g.DrawRectangle(Pens.Gray, 4, 4, kante - 9, kante - 9)
                TextRenderer.DrawText(g, Path.GetExtension(datei), Font, New Rectangle(0, 0, kante, kante), Color.Gray)
            End Try
            ' The name is centred in the bottom 16 px strip, with a long name cut off by an
            ' ellipsis.
            TextRenderer.DrawText(g, Path.GetFileName(datei), Font, New Rectangle(0, kante, kante, 16), Color.Black,
                                  TextFormatFlags.HorizontalCenter Or TextFormatFlags.EndEllipsis)
        End Using
        Return B
    End Function

    ''' <summary>Shows the chosen file in the main window.</summary>
    Private Sub Miniatur_Click(ByVal sender As Object, ByVal e As EventArgs)
        Rahmen.DateiGewählt(CStr(CType(sender, PictureBox).Tag))
    End Sub

    Private Sub Optionen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Optionen.Click
        ' The options dialog is modal, so the code below runs only after it closes.
        OptionenExp.ShowDialog()
        ' Where closing the explorer under the open dialog is refused, it takes the new settings here.
        If Not IsDisposed Then Einstellen()
    End Sub

    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        ' KeyPreview lets F3 close the window even when the tree or a thumbnail has the focus.
        If e.KeyCode = Keys.F3 Then Close()
    End Sub

End Class
