' Lets the user crop the main image Haupt.BOri to a rectangle and keeps that rectangle and four
' memo presets in the registry key Software\FastImageViewer between uses. Me_Load scales the
' picture into preview PB1, computes the factors between preview and image pixels, and sets the
' frame R in original-image pixels. R is the shared state: handle drags on PB1, the four numeric
' fields and the memo list all rewrite it. PB1_Paint draws R scaled back to preview pixels and,
' when no drag is running, rebuilds the cut preview PB2 through Schnittbild. Apply hands the last
' cut to Haupt.BOri, and closing writes position, frame and memo list back to the registry.
Partial Public Class Beschneiden

    ''' <summary>
    ''' BPic1 is the picture scaled to PB1's client size and drawn as the background on every paint;
    ''' BCut is the last cut built by BOriZuschneiden and is what Apply gives to Haupt.BOri.
    ''' </summary>
    Dim BPic1, BPic2, BCut As Bitmap

    ''' <summary>
    ''' True only between a MouseDown that hit a handle or the frame and the next MouseUp; while
    ''' true, MouseMove reshapes R and Paint does not rebuild the cut.
    ''' </summary>
    Dim mausdown As Boolean
    ''' <summary>
    ''' Offset in image pixels from the frame's top-left corner to the grab point, so a moved frame
    ''' stays under the cursor at the same spot.
    ''' </summary>
    Dim dx, dy As Integer
    Dim R, Q As Rectangle
    Dim MPx, MPy As Integer
    ''' <summary>
    ''' PB1C bounds the frame during drags; the eight handle squares are in preview pixels and are
    ''' rebuilt on every paint; RSave is the last accepted frame, restored when a drag would push R
    ''' out of the preview.
    ''' </summary>
    Dim PB1C, RML, RMR, RMO, RMU, ROL, ROR, RUL, RUR, RSave As Rectangle
    Dim BOriW, BOriH As Integer
    Dim ladenok As Boolean = False

    ''' <summary>
    ''' Scratch values for PropRect; rw and rh are left minus right and top minus bottom, so both
    ''' are negative for a normal frame.
    ''' </summary>
    Dim rl, rt, rr, rb, rw, rh As Integer
    Dim fx, fy, fw, fh As Integer
    ''' <summary>
    ''' PtoB factors give image pixels per preview pixel and BtoP the inverse; a 2000 px wide image
    ''' in a 400 px preview gives PtoBW = 5 and BtoPW = 0.2.
    ''' </summary>
    Dim PtoBW, PtoBH, BtoPW, BtoPH As Double
    Dim vra() As String
    ''' <summary>
    ''' Side length of the square box in which both previews are fitted.
    ''' </summary>
    Dim OriPbC As Integer
    Dim RStart As String

    ''' <summary>
    ''' HD is half and FD the full side of a handle square, so each handle is centred on its frame
    ''' point.
    ''' </summary>
    Private Const HD = 4
    Private Const FD = 8
    Private Const RandPB = 2

    Public Sub New()
        InitializeComponent()
        ' These three handlers have no Handles clause, so they are attached here after the
        ' controls exist.
        AddHandler Me.Load, AddressOf Me_Load
        AddHandler PB1.Paint, AddressOf PB1_Paint
        AddHandler B_Übernehmen.Click, AddressOf B_Übernehmen_Click
    End Sub

    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Each value is stored as a semicolon-joined string; the frame as "x;y;w;h" from the
        ' numeric fields, which Me_Load parses back with Split and Val.
        Haupt.RectClip = Me.Left & ";" & Me.Top
        Haupt.RectClipR = PixX.Value & ";" & PixY.Value & ";" & PixW.Value & ";" & PixH.Value
        Haupt.RectClipV1 = x1.Text & ";" & y1.Text & ";" & w1.Text & ";" & h1.Text
        Haupt.RectClipV2 = x2.Text & ";" & y2.Text & ";" & w2.Text & ";" & h2.Text
        Haupt.RectClipV3 = x3.Text & ";" & y3.Text & ";" & w3.Text & ";" & h3.Text
        Haupt.RectClipV4 = x4.Text & ";" & y4.Text & ";" & w4.Text & ";" & h4.Text

        ' If no option is checked, OptionV keeps the value it had.
        If O1.Checked = True Then Haupt.OptionV = "1"
        If O2.Checked = True Then Haupt.OptionV = "2"
        If O3.Checked = True Then Haupt.OptionV = "3"
        If O4.Checked = True Then Haupt.OptionV = "4"


        ' Opened writable because the values below are written.
        Haupt.subkey = Haupt.rkey.OpenSubKey("Software\FastImageViewer", True)
        Haupt.subkey.SetValue("RectClip", Haupt.RectClip)
        Haupt.subkey.SetValue("RectClipR", Haupt.RectClipR)
        Haupt.subkey.SetValue("RectClipV1", Haupt.RectClipV1)
        Haupt.subkey.SetValue("RectClipV2", Haupt.RectClipV2)
        Haupt.subkey.SetValue("RectClipV3", Haupt.RectClipV3)
        Haupt.subkey.SetValue("RectClipV4", Haupt.RectClipV4)
        Haupt.subkey.SetValue("OptionV", Haupt.OptionV)
        Haupt.subkey.Close()

    End Sub

 
    ''' <summary>
    ''' Sets captions and tooltips in German or English according to Haupt.deutsch.
    ''' </summary>
    Private Sub SpracheAnpassen()
        If Haupt.deutsch = True Then
            Me.Text = "Bild zuschneiden"
            GroupBox1.Text = "Zuschnitt"
            Label3.Text = "Breite"
            Label4.Text = "Höhe"
            Label5.Text = "Original in Pixel"
            Label7.Text = "Ausschnitt in Pixel"
            Label8.Text = "Ausschnitt in cm"
            Label9.Text = "Änderung 10 Pixel - mit gedrückter Shift-Taste 1 Pixel"
            B_Anwenden.Text = "Anwenden"
            Label12.Text = "Breite"
            Label13.Text = "Höhe"
            GroupBox2.Text = "Merkliste"

            ToolTip1.SetToolTip(B_Merken, "Ausschnit => Merkliste")
            ToolTip1.SetToolTip(B_Übernehmen, "Merkliste => Ausschnitt")

        Else
            Me.Text = "Clipping of image"
            GroupBox1.Text = "Clipping"
            Label3.Text = "Width"
            Label4.Text = "Height"
            Label5.Text = "Original in pixel"
            Label7.Text = "Clipping in Pixel"
            Label8.Text = "Clipping in cm"
            Label9.Text = "Change by"
            Label9.Text = "Increment 10 pixels - with pressed shift key 1 pixel"
            B_Anwenden.Text = "Apply"
            Label12.Text = "Width"
            Label13.Text = "Height"
            GroupBox2.Text = "Memo list"
            ToolTip1.SetToolTip(B_Merken, "Clipping => Memo list")
            ToolTip1.SetToolTip(B_Übernehmen, "Memo list => Clipping")
        End If
    End Sub


    ''' <summary>
    ''' Fits PB1 into the OriPbC square with the picture's aspect ratio and centres it on the short
    ''' side; a 1600x1200 picture with OriPbC 400 gives SOri 0.75, a 400x300 box and Top 50.
    ''' </summary>
    Private Sub PB1Schrumpfen()
        Dim SOri As Double
        SOri = BOriH / BOriW
        ' A square picture goes to the Else branch, which then gives a full OriPbC square.
        If SOri < 1 Then
            PB1.Height = SOri * OriPbC
            PB1.Width = OriPbC
            PB1.Left = 0
            PB1.Top = 0.5 * (OriPbC - PB1.ClientSize.Height)
        Else
            PB1.Height = OriPbC
            PB1.Width = OriPbC / SOri
            PB1.Left = 0.5 * (OriPbC - PB1.ClientSize.Width)
            PB1.Top = 0
        End If

    End Sub

    ''' <summary>
    ''' Same fitting as PB1Schrumpfen, for the cut; if BCut is Nothing, reading its Width throws and
    ''' the catch logs the error while PB2 keeps its old bounds.
    ''' </summary>
    Private Sub PB2Schrumpfen()
        Try
            Dim SCut As Double
            Dim W = BCut.Width
            Dim H = BCut.Height
            SCut = H / W
            If SCut < 1 Then
                PB2.Height = SCut * OriPbC
                PB2.Width = OriPbC
                PB2.Left = 0
                PB2.Top = 0.5 * (OriPbC - PB2.Height)
            Else
                PB2.Height = OriPbC
                PB2.Width = OriPbC / SCut
                PB2.Left = 0.5 * (OriPbC - PB2.Width)
                PB2.Top = 0
            End If
        Catch ex As Exception
            If Haupt.deutsch = True Then
                Haupt.Kom = "Fehler beim Schrumpfen"
            Else
                Haupt.Kom = "Error by shrinking"
            End If
            Haupt.WriteProt(Haupt.Kom, 0, "R")
            Protokoll.WindowState = FormWindowState.Normal
            Console.Beep(Rahmen.FRQ, Rahmen.DUR)
        End Try
    End Sub

    ''' <summary>
    ''' Copies R into the numeric fields, X and Y at least 0, W and H at most the picture size;
    ''' their ValueChanged handlers act only when the field has focus, so this update does not write
    ''' back into R.
    ''' </summary>
    Private Sub PixelUndZentimeter()

        PixX.Value = Math.Max(0, R.Left)
        PixY.Value = Math.Max(0, R.Top)
        PixW.Value = Math.Min(BOriW, R.Width)
        PixH.Value = Math.Min(BOriH, R.Height)

        CmW.Text = PixToCm(PixW.Value)
        CmH.Text = PixToCm(PixH.Value)
    End Sub


    ''' <summary>
    ''' The cut is built first because PB2Schrumpfen sizes PB2 from BCut's width and height.
    ''' </summary>
    Private Sub Schnittbild()
        BCut = BOriZuschneiden()
        PB2Schrumpfen()
        PB2.Image = BCut
    End Sub

    ''' <summary>
    ''' Copies the area R of Haupt.BOri 1:1 into a new bitmap of R's size; a zero or negative size
    ''' makes New Bitmap throw, the catch logs it, and the result stays Nothing.
    ''' </summary>
    Private Function BOriZuschneiden() As Bitmap
        Dim x, y, w, h As Integer
        BOriZuschneiden = Nothing
        Try

            x = R.Left
            y = R.Top
            w = R.Width
            h = R.Height
            Dim BLocal As New Bitmap(w, h)
            Dim Gl As Graphics = Graphics.FromImage(BLocal)
            Dim QLocal As New Rectangle(0, 0, w, h)
            Dim Rlocal As New Rectangle(x, y, w, h)
            Gl.DrawImage(Haupt.BOri, QLocal, Rlocal, GraphicsUnit.Pixel)
            ' The clone is returned so that the local bitmap and its Graphics can be disposed
            ' here.
            BOriZuschneiden = BLocal.Clone
            BLocal.Dispose()
            Gl.Dispose()

        Catch ex As Exception
            If Haupt.deutsch = True Then
                Haupt.Kom = "Fehler beim Zuschneiden"
            Else
                Haupt.Kom = "Error by cutting"
            End If
            Haupt.WriteProt(Haupt.Kom, 1, "R")
            Protokoll.WindowState = FormWindowState.Normal
            Console.Beep(Rahmen.FRQ, Rahmen.DUR)
        End Try
    End Function

    Private Sub PB1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB1.MouseDown
        ' Taking focus from the numeric fields keeps their ValueChanged handlers inactive while
        ' PixelUndZentimeter updates them.
        PB1.Focus()

        Dim x, y As Integer
        ' Handle hits are tested in preview pixels against the handle squares; only the frame body
        ' test below uses these image coordinates.
        x = PtoBW * e.X
        y = PtoBH * e.Y
        PVar = ""
        ' Later tests overwrite earlier ones, so on a small frame where handles overlap a corner
        ' wins over an edge midpoint.
        If RML.Contains(e.X, e.Y) Then PVar = "ML"
        If RMR.Contains(e.X, e.Y) Then PVar = "MR"
        If RMO.Contains(e.X, e.Y) Then PVar = "MO"
        If RMU.Contains(e.X, e.Y) Then PVar = "MU"
        If ROL.Contains(e.X, e.Y) Then PVar = "OL"
        If ROR.Contains(e.X, e.Y) Then PVar = "OR"
        If RUL.Contains(e.X, e.Y) Then PVar = "UL"
        If RUR.Contains(e.X, e.Y) Then PVar = "UR"
        ' The frame body counts only when no handle was hit; a click outside both starts no drag.
        If PVar = "" Then
            If R.Contains(x, y) = True Then
                PVar = "R"
            End If
        End If
        If PVar <> "" Then
            mausdown = True
            RSave = R
            dx = x - R.X
            dy = y - R.Y
            PB1.Image = Nothing
            PB1.Invalidate()
            PixelUndZentimeter()
        Else
            mausdown = False
        End If

    End Sub

    ''' <summary>
    ''' Edges move one side with the opposite side fixed, corners keep the aspect ratio through
    ''' PropRect, and the body moves the whole frame by the grab offset.
    ''' </summary>
    Private Sub PB1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB1.MouseMove
        If mausdown = False Then Exit Sub
        Dim x, y As Integer
        x = PtoBW * e.X
        y = PtoBH * e.Y
        ' The cursor is clamped to the picture in image pixels before any side is moved.
        If x < 0 Then x = 0
        If y < 0 Then y = 0
        If x > BOriW Then x = BOriW
        If y > BOriH Then y = BOriH

        If PVar = "ML" Then
            ' Width must be taken from the old Right before X changes; with R from 100 to 500 and
            ' x = 150, Width becomes 350 and Right stays 500.
            R.Width = R.Right - x
            R.X = x
        End If
        If PVar = "MR" Then
            R.Width = x - R.X
        End If
        If PVar = "MO" Then
            R.Height = R.Bottom - y
            R.Y = y
        End If
        If PVar = "MU" Then
            R.Height = y - R.Y
        End If

        If PVar = "OL" Then
            R = PropRect(x, y)
        End If
        If PVar = "OR" Then
            R = PropRect(x, y)
        End If
        If PVar = "UL" Then
            R = PropRect(x, y)
        End If
        If PVar = "UR" Then
            R = PropRect(x, y)
        End If
        If PVar = "R" Then
            R.X = x - dx
            R.Y = y - dy
        End If

        ' A frame that would leave the preview, with one pixel of rounding slack at the right and
        ' bottom, falls back to the last accepted frame.
        If BtoPH * R.Top < 0 Then R = RSave
        If BtoPW * R.Left < 0 Then R = RSave
        If BtoPH * R.Bottom > PB1C.Bottom + 1 Then R = RSave
        If BtoPW * R.Right > PB1C.Right + 1 Then R = RSave
        ' Keeps the frame at least 20 preview pixels wide and high; with PtoBW = 5 that is 100
        ' image pixels.
        If BtoPW * R.Width < 20 Then R.Width = PtoBW * 20
        If BtoPW * R.Height < 20 Then R.Height = PtoBH * 20

        ' The result becomes the new fallback for the next move.
        RSave = R
        PixelUndZentimeter()

    End Sub

    Private Sub PB1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB1.MouseUp
        ' Ending the drag and invalidating lets Paint, now with mausdown False, rebuild the cut
        ' for the final frame.
        mausdown = False
        RectClipR = R.Left & ";" & R.Top & ";" & R.Width & ";" & R.Height
        PB1.Invalidate()
    End Sub

    ''' <summary>
    ''' Projects the mouse point onto the diagonal through the fixed opposite corner, so the frame
    ''' keeps its aspect ratio; k is the new size as a fraction of the current one.
    ''' </summary>
    Private Function PropRect(ByVal ex As Integer, ByVal ey As Integer) As Rectangle
        rl = R.Left
        rt = R.Top
        rr = R.Right
        rb = R.Bottom
        rw = R.Left - R.Right
        rh = R.Top - R.Bottom

        Dim k As Double
        ' For any other PVar the frame is returned unchanged.
        Dim RTemp As Rectangle = R

        Select Case PVar
            Case "OL"
                ' Example with R = (0,0,400,300) and mouse at (100,50): rw = -400, rh = -300, k =
                ' 195000 / 250000 = 0.78, giving a 312x234 frame at (88,66) with the bottom-right
                ' corner kept.
                k = (rw * (ex - rr) + rh * (ey - rb)) / (rw * rw + rh * rh)
                fx = rr + rw * k
                fy = rb + rh * k
                fw = rr - fx
                fh = rb - fy
                RTemp = New Rectangle(fx, fy, fw, fh)
            ' Top-left corner fixed; dragging outward makes k greater than 1 and the frame grows.
            Case "UR"
                k = (rw * (ex - rl) + rh * (ey - rt)) / (rw * rw + rh * rh)
                fx = rl + rw * k
                fy = rt + rh * k
                fw = fx - rl
                fh = fy - rt
                RTemp = New Rectangle(rl, rt, fw, fh)


            ' Bottom-left corner fixed; the direction (-rw, rh) runs from there up and to the
            ' right, and width and height both scale by k.
            Case "OR"
                k = (-rw * (ex - rl) + rh * (ey - rb)) / (rw * rw + rh * rh)
                fx = (-rw) * k + rl
                fy = rb + rh * k
                fw = fx - rl
                fh = rb - fy
                RTemp = New Rectangle(rl, fy, fw, fh)

            ' Top-right corner fixed; width and height both scale by k along the direction (rw,
            ' -rh).
            Case "UL"
                k = (rw * (ex - rr) - rh * (ey - rt)) / (rw * rw + rh * rh)
                fx = rr + rw * k
                fy = -rh * k - rt
                fw = rr - fx
                fh = fy + rt
                RTemp = New Rectangle(fx, rt, fw, fh)
        End Select
        Return RTemp

    End Function

    ' --------------------keyDown Shift-----------------------
    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' With Shift held the arrow steps of the numeric fields become 1 pixel.
        If e.Shift Then
            PixX.Increment = 1
            PixY.Increment = 1
            PixW.Increment = 1
            PixH.Increment = 1
        End If
    End Sub

    Private Sub Me_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Any key release sets the steps back to 10 pixels.
        PixX.Increment = 10
        PixY.Increment = 10
        PixW.Increment = 10
        PixH.Increment = 10
    End Sub

    Private Sub PixX_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PixX.ValueChanged
        ' Focus separates user edits from the updates made by PixelUndZentimeter.
        If PixX.Focused = True Then
            ' Keeps the right edge inside the picture; with a 1000 px picture and width 300, an
            ' entry of 800 becomes 700, which raises this handler once more with an in-range
            ' value.
            If PixX.Value + PixW.Value > BOriW Then
                PixX.Value = BOriW - PixW.Value
                If Haupt.deutsch = True Then
                    Haupt.Kom = "Anschlag rechts"
                Else
                    Haupt.Kom = "Impact right"
                End If
                Haupt.WriteProt(Haupt.Kom, 0, "R")
                Protokoll.WindowState = FormWindowState.Normal
                Console.Beep(Rahmen.FRQ, Rahmen.DUR)
            End If

            If PixX.Value < 0 Then
                PixX.Value = 0
                If Haupt.deutsch = True Then
                    Haupt.Kom = "Anschlag links"
                Else
                    Haupt.Kom = "Impact left"
                End If
                Haupt.WriteProt(Haupt.Kom, 0, "R")
                Protokoll.WindowState = FormWindowState.Normal
                Console.Beep(Rahmen.FRQ, Rahmen.DUR)
            End If


            ' Only X changes; the frame string and repaint then rebuild the cut with the new
            ' position.
            R.X = PixX.Value
            RectClipR = R.Left & ";" & R.Top & ";" & R.Width & ";" & R.Height
            PB1.Invalidate()
        End If
    End Sub

    Private Sub PixY_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PixY.ValueChanged
        ' Same rules as PixX_ValueChanged, for the vertical position against the picture height.
        If PixY.Focused = True Then
            If PixY.Value + PixH.Value > BOriH Then
                PixY.Value = BOriH - PixH.Value
                If Haupt.deutsch = True Then
                    Haupt.Kom = "Anschlag unten"
                Else
                    Haupt.Kom = "Impact at the bottom"
                End If
                Haupt.WriteProt(Haupt.Kom, 0, "R")
                Protokoll.WindowState = FormWindowState.Normal
                Console.Beep(Rahmen.FRQ, Rahmen.DUR)
            End If
            If PixY.Value < 0 Then
                PixY.Value = 0
                If Haupt.deutsch = True Then
                    Haupt.Kom = "Anschlag oben"
                Else
                    Haupt.Kom = "Impact at the top"
                End If
                Haupt.WriteProt(Haupt.Kom, 0, "R")
                Protokoll.WindowState = FormWindowState.Normal
                Console.Beep(Rahmen.FRQ, Rahmen.DUR)
            End If

            R.Y = PixY.Value
            RectClipR = R.Left & ";" & R.Top & ";" & R.Width & ";" & R.Height
            PB1.Invalidate()
        End If
    End Sub

    Private Sub PixW_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PixW.ValueChanged
        ' Limits the width so that X plus width stays within the picture width.
        If PixW.Focused = True Then
            If PixX.Value + PixW.Value > BOriW Then
                PixW.Value = BOriW - PixX.Value
                If Haupt.deutsch = True Then
                    Haupt.Kom = "Anschlag rechts"
                Else
                    Haupt.Kom = "Impact right"
                End If
                Haupt.WriteProt(Haupt.Kom, 0, "R") : Protokoll.WindowState = FormWindowState.Normal : Console.Beep(Rahmen.FRQ, Rahmen.DUR)
            End If

            R.Width = PixW.Value
            RectClipR = R.Left & ";" & R.Top & ";" & R.Width & ";" & R.Height
            PB1.Invalidate()
        End If
    End Sub

    Private Sub PixH_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PixH.ValueChanged
        ' Limits the height so that Y plus height stays within the picture height.
        If PixH.Focused = True Then
            If PixY.Value + PixH.Value > BOriH Then
                PixH.Value = BOriH - PixY.Value
                If Haupt.deutsch = True Then
                    Haupt.Kom = "Anschlag unten"
                Else
                    Haupt.Kom = "Impact at the bottom"
                End If
                Haupt.WriteProt(Haupt.Kom, 0, "R")
                Protokoll.WindowState = FormWindowState.Normal
                Console.Beep(Rahmen.FRQ, Rahmen.DUR)
            End If

            R.Height = PixH.Value
            RectClipR = R.Left & ";" & R.Top & ";" & R.Width & ";" & R.Height
            PB1.Invalidate()
        End If
    End Sub


    ''' <summary>
    ''' Converts pixels to centimetres at the chosen DPI with one decimal; 1181 px at 300 DPI gives
    ''' 1181 / 118.11 = 10.0.
    ''' </summary>
    Private Function PixToCm(ByVal pix As Integer) As String
        Dim faktor As Double
        faktor = DPI.Value / 2.54
        PixToCm = Format(pix / faktor, "0.0")
    End Function

    Private Sub DPI_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DPI.ValueChanged
        ' Recomputes both centimetre values from the current pixel fields when the DPI changes.
        CmW.Text = PixToCm(PixW.Text)
        CmH.Text = PixToCm(PixH.Text)
    End Sub

    Private Sub B_Anwenden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_Anwenden.Click
        ' Takes BCut as last built by Schnittbild, and marks the image as changed. A failed cut
        ' keeps the dialog open.
        If BCut Is Nothing Then Exit Sub
        ' Haupt.BOri and PB2 now refer to the same Bitmap object.
        Haupt.BOri = BCut
        Rahmen.Ori.Image = My.Resources.OriEn
        Rahmen.Ori.Enabled = True
        Rahmen.Refresh()
        ' Stored so that the next opening starts with this frame; against the now smaller picture
        ' a frame such as 100;100;400;300 on a 400x300 cut no longer fits, and Me_Load then uses
        ' the whole picture.
        Haupt.RectClipR = R.Left & ";" & R.Top & ";" & R.Width & ";" & R.Height
        If Haupt.deutsch = True Then
            Haupt.Kom = "Bild wurde zugeschnitten: " & Haupt.RectClipR
        Else
            Haupt.Kom = "Clipping was carried out: " & Haupt.RectClipR
        End If
        Haupt.WriteProt(Haupt.Kom, 0, "B")
        Haupt.geändert = True
        Me.Close()
    End Sub

    Private Sub B_Merken_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles B_Merken.Click
        ' Pos only names the slot in the question; it stays 0 if no option is checked.
        Dim Pos As Integer
        If O1.Checked = True Then
            Pos = 1
        End If
        If O2.Checked = True Then
            Pos = 2
        End If
        If O3.Checked = True Then
            Pos = 3
        End If
        If O4.Checked = True Then
            Pos = 4
        End If

        If Haupt.deutsch = True Then
            Haupt.Kom = "Wollen Sie die Merkiste, Position " & Pos & " überschreiben?"
        Else
            Haupt.Kom = "Do you want, to override the memo list, position " & Pos & "?"
        End If
        ' The question text is left in Haupt.Kom before the modal dialog, and the answer is read
        ' from Haupt.AntwortJa afterwards.
        Entscheiden.ShowDialog()
        If Haupt.AntwortJa = True Then
            If O1.Checked = True Then
                ' The slot gets the numeric fields, which PixelUndZentimeter clamps, rather than R
                ' itself.
                x1.Text = CInt(PixX.Value)
                y1.Text = CInt(PixY.Value)
                w1.Text = CInt(PixW.Value)
                h1.Text = CInt(PixH.Value)
            End If
            If O2.Checked = True Then
                x2.Text = CInt(PixX.Value)
                y2.Text = CInt(PixY.Value)
                w2.Text = CInt(PixW.Value)
                h2.Text = CInt(PixH.Value)
            End If
            If O3.Checked = True Then
                x3.Text = CInt(PixX.Value)
                y3.Text = CInt(PixY.Value)
                w3.Text = CInt(PixW.Value)
                h3.Text = CInt(PixH.Value)
            End If
            If O4.Checked = True Then
                x4.Text = CInt(PixX.Value)
                y4.Text = CInt(PixY.Value)
                w4.Text = CInt(PixW.Value)
                h4.Text = CInt(PixH.Value)
            End If
        End If
    End Sub

    Private Sub O1bis4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles O1.CheckedChanged, O2.CheckedChanged, O3.CheckedChanged, O4.CheckedChanged
        ' Every row is reset first and only the checked row is painted green, so the result is the
        ' same whichever radio button raised the event.
        x1.BackColor = SystemColors.ControlLight
        y1.BackColor = SystemColors.ControlLight
        w1.BackColor = SystemColors.ControlLight
        h1.BackColor = SystemColors.ControlLight

        x2.BackColor = SystemColors.ControlLight
        y2.BackColor = SystemColors.ControlLight
        w2.BackColor = SystemColors.ControlLight
        h2.BackColor = SystemColors.ControlLight

        x3.BackColor = SystemColors.ControlLight
        y3.BackColor = SystemColors.ControlLight
        w3.BackColor = SystemColors.ControlLight
        h3.BackColor = SystemColors.ControlLight

        x4.BackColor = SystemColors.ControlLight
        y4.BackColor = SystemColors.ControlLight
        w4.BackColor = SystemColors.ControlLight
        h4.BackColor = SystemColors.ControlLight


        If O1.Checked = True Then
            x1.BackColor = Color.PaleGreen
            y1.BackColor = Color.PaleGreen
            w1.BackColor = Color.PaleGreen
            h1.BackColor = Color.PaleGreen
        End If
        If O2.Checked = True Then
            x2.BackColor = Color.PaleGreen
            y2.BackColor = Color.PaleGreen
            w2.BackColor = Color.PaleGreen
            h2.BackColor = Color.PaleGreen
        End If
        If O3.Checked = True Then
            x3.BackColor = Color.PaleGreen
            y3.BackColor = Color.PaleGreen
            w3.BackColor = Color.PaleGreen
            h3.BackColor = Color.PaleGreen
        End If
        If O4.Checked = True Then
            x4.BackColor = Color.PaleGreen
            y4.BackColor = Color.PaleGreen
            w4.BackColor = Color.PaleGreen
            h4.BackColor = Color.PaleGreen
        End If

    End Sub

    ''' <summary>
    ''' Places the dialog, reads the last frame and the memo list from the registry and fits the
    ''' preview to the picture; a stored frame that does not fit becomes the whole picture.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        ladenok = False
        ' Defaults when a value is missing: empty position and frame, 0;0;0;0 for each memo slot
        ' and option 1.
        Haupt.subkey = Haupt.rkey.OpenSubKey("Software\FastImageViewer", True)
        Haupt.RectClip = Haupt.subkey.GetValue("RectClip", "")
        Haupt.RectClipR = Haupt.subkey.GetValue("RectClipR", "")
        Haupt.RectClipV1 = Haupt.subkey.GetValue("RectClipV1", "0;0;0;0")
        Haupt.RectClipV2 = Haupt.subkey.GetValue("RectClipV2", "0;0;0;0")
        Haupt.RectClipV3 = Haupt.subkey.GetValue("RectClipV3", "0;0;0;0")
        Haupt.RectClipV4 = Haupt.subkey.GetValue("RectClipV4", "0;0;0;0")
        Haupt.OptionV = Haupt.subkey.GetValue("OptionV", "1")
        Haupt.subkey.Close()

        ' The window position is restored only when one was stored.
        If Haupt.RectClip <> "" Then
            vra = Haupt.RectClip.Split(";")
            Me.Left = vra(0)
            Me.Top = vra(1)
        End If
        ' Row i holds memo slot i+1 and column j its x, y, w and h; Val turns a missing or
        ' non-numeric field into 0.
        Dim memo()() As TextBox = {New TextBox() {x1, y1, w1, h1}, New TextBox() {x2, y2, w2, h2},
                                    New TextBox() {x3, y3, w3, h3}, New TextBox() {x4, y4, w4, h4}}
        Dim werte() As String = {Haupt.RectClipV1, Haupt.RectClipV2, Haupt.RectClipV3, Haupt.RectClipV4}
        For i As Integer = 0 To 3
            For j As Integer = 0 To 3
                memo(i)(j).Text = Val(Haupt.Token(werte(i), j + 1, ";"))
            Next
        Next
        ' Setting Checked raises O1bis4_CheckedChanged, which highlights the row; an OptionV
        ' outside 1 to 4 leaves all four unchecked.
        O1.Checked = (Haupt.OptionV = "1")
        O2.Checked = (Haupt.OptionV = "2")
        O3.Checked = (Haupt.OptionV = "3")
        O4.Checked = (Haupt.OptionV = "4")

        BOriW = Haupt.BOri.Width
        BOriH = Haupt.BOri.Height
        PixWO.Text = BOriW
        PixHO.Text = BOriH
        ' PB1Schrumpfen keeps one side at the box size, so the larger side is the box size.
        OriPbC = Math.Max(PB1.Width, PB1.Height)
        PB1Schrumpfen()
        ' Computed only after PB1Schrumpfen, because the factors depend on PB1's final client
        ' size.
        PtoBW = BOriW / PB1.ClientSize.Width
        PtoBH = BOriH / PB1.ClientSize.Height
        BtoPW = 1 / PtoBW
        BtoPH = 1 / PtoBH
        PB1C = PB1.ClientRectangle
        BPic1 = New Bitmap(Haupt.BOri, PB1.ClientSize)

        vra = Haupt.RectClipR.Split(";")
        ' Whole picture by default; an empty RectClipR splits into one element and is skipped
        ' below.
        R = New Rectangle(0, 0, BOriW, BOriH)
        If vra.Length = 4 Then
            Q = New Rectangle(Val(vra(0)), Val(vra(1)), Val(vra(2)), Val(vra(3)))
            ' The stored frame is used only with positive size and fully inside the picture.
            If Q.Width > 0 And Q.Height > 0 And New Rectangle(0, 0, BOriW, BOriH).Contains(Q) Then R = Q
        End If

        ' Field values come before the cut so that both show the same frame.
        SpracheAnpassen()
        PixelUndZentimeter()
        Schnittbild()
        ladenok = True
    End Sub

    ''' <summary>
    ''' Draws the picture, the frame R in PB1 pixels and its eight handles; the cut preview PB2
    ''' follows the frame.
    ''' </summary>
    Private Sub PB1_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
        If BPic1 Is Nothing Then Exit Sub
        Dim g As Graphics = e.Graphics
        g.DrawImage(BPic1, 0, 0)
        ' R in preview pixels; with BtoPW = 0.2, R.X = 500 becomes 100.
        Dim F As New Rectangle(CInt(R.X * BtoPW), CInt(R.Y * BtoPH), CInt(R.Width * BtoPW), CInt(R.Height * BtoPH))
        ' Everything outside the frame is darkened with a half-transparent black.
        Using Schatten As New SolidBrush(Color.FromArgb(120, Color.Black))
            Dim Aussen As New Region(PB1C)
            Aussen.Exclude(F)
            g.FillRegion(Schatten, Aussen)
        End Using
        g.DrawRectangle(Pens.Red, F)
        Dim xm As Integer = F.Left + F.Width \ 2
        Dim ym As Integer = F.Top + F.Height \ 2
        ' MouseDown hit tests use the handle positions from the last paint.
        RML = New Rectangle(F.Left - HD, ym - HD, FD, FD)
        RMR = New Rectangle(F.Right - HD, ym - HD, FD, FD)
        RMO = New Rectangle(xm - HD, F.Top - HD, FD, FD)
        RMU = New Rectangle(xm - HD, F.Bottom - HD, FD, FD)
        ROL = New Rectangle(F.Left - HD, F.Top - HD, FD, FD)
        ROR = New Rectangle(F.Right - HD, F.Top - HD, FD, FD)
        RUL = New Rectangle(F.Left - HD, F.Bottom - HD, FD, FD)
        RUR = New Rectangle(F.Right - HD, F.Bottom - HD, FD, FD)
        g.FillRectangles(Brushes.Yellow, New Rectangle() {RML, RMR, RMO, RMU, ROL, ROR, RUL, RUR})
        g.DrawRectangles(Pens.Black, New Rectangle() {RML, RMR, RMO, RMU, ROL, ROR, RUL, RUR})
        ' The cut is rebuilt only when no drag is in progress.
        If Not mausdown Then Schnittbild()
    End Sub

    ''' <summary>Takes the checked memo preset into the frame, kept inside the picture.</summary>
    Private Sub B_Übernehmen_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Slot 1 is the default when O2 to O4 are unchecked.
        Dim t() As TextBox = {x1, y1, w1, h1}
        If O2.Checked Then t = {x2, y2, w2, h2}
        If O3.Checked Then t = {x3, y3, w3, h3}
        If O4.Checked Then t = {x4, y4, w4, h4}
        ' X and Y stay inside the picture and width and height are at least 1 and end at the
        ' picture edge; with a 1000 px picture, x = 950 and w = 200 give w = 50.
        Dim x As Integer = Math.Min(Math.Max(0, CInt(Val(t(0).Text))), BOriW - 1)
        Dim y As Integer = Math.Min(Math.Max(0, CInt(Val(t(1).Text))), BOriH - 1)
        Dim w As Integer = Math.Min(Math.Max(1, CInt(Val(t(2).Text))), BOriW - x)
        Dim h As Integer = Math.Min(Math.Max(1, CInt(Val(t(3).Text))), BOriH - y)
        R = New Rectangle(x, y, w, h)
        ' Stored so that Apply and the next opening see the taken frame.
        Haupt.RectClipR = R.Left & ";" & R.Top & ";" & R.Width & ";" & R.Height
        PixelUndZentimeter()
        PB1.Invalidate()
    End Sub

End Class
