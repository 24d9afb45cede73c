' Handles the editing side of an image viewer form. A clone brush copies soft-edged patches from
' the original bitmap BOri into BNeu, and mouse events drive retouching and painting with a Ctrl
' axis lock. Toolbar handlers rotate, gray or invert BOri, or hand it to dialogs, keeping one undo
' snapshot in BSave1 and one redo snapshot in BSave2. Deleting a file, dropping one and refreshing
' the explorer refill the folder list through SlideGridFüllen and then call Einlesen. Messages go
' into Kom in German or English according to deutsch, and Entscheiden is shown with a question in
' Kom, its answer read from AntwortJa.
Imports System.IO
Imports System.Resources
Imports System.Runtime.InteropServices

Imports Microsoft.Win32
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.FileIO.FileSystem

Imports System.Security
Imports System.Drawing.Imaging


Partial Public Class Rahmen
    Inherits System.Windows.Forms.Form

#Region "Declarations"

#Region "Main interface"


#End Region

#End Region

#Region "Bild"


#End Region

#Region "Pinsel Aufruf und Berechnung"

    ''' <summary>
    ''' Paints one brush stamp: a DiamO by DiamO square of original pixels is read around the source
    ''' point QP and written around the target point ZP. The stamp is round when Kreis is set and
    ''' square when Quad is set; both flags are checked separately, so both passes run if both are
    ''' true.
    ''' </summary>
    Private Sub Kopierpinsel_N(ByVal G As Graphics)

        ' Turns view coordinates into original-image coordinates for the top-left corner of the
        ' stamp: step back by the brush radius and the view margin, then scale. Example: QP.X =
        ' 120, RadZ = 20, RandXZ = 10 and SkalZtoO = 2 give XQO = 2 * 90 = 180.
        XQO = CInt(SkalZtoO * (QP.X - RadZ - RandXZ))
        YQO = CInt(SkalZtoO * (QP.Y - RadZ - RandYZ))
        XZO = CInt(SkalZtoO * (ZP.X - RadZ - RandXZ))
        YZO = CInt(SkalZtoO * (ZP.Y - RadZ - RandYZ))

        ' Round brush: only pixels within RadO of the stamp centre are touched. Inside Grenze they
        ' get the full Deckkraft; in the ring beyond it the alpha falls linearly across Ringdicke.
        If Kreis Then
            For b As Integer = 0 To DiamO - 1
                For e As Integer = 0 To DiamO - 1
                    DistXY = Dist(e, b)
                    If DistXY <= RadO Then
                        If DistXY < Grenze Then
                            Alpha = Deckkraft
                        Else
                            ' Example: Deckkraft 200, Grenze 10, Ringdicke 5 and DistXY 12 give
                            ' 200 - 200 * 2 / 5 = 120.
                            Alpha = CByte(Deckkraft - Deckkraft * (DistXY - Grenze) / Ringdicke)
                        End If
                        XO = e + XQO
                        YO = b + YQO
                        XZ = e + XZO
                        YZ = b + YZO
                        ' A point outside the image is skipped; the rest of the row is still tried.
                        If Not RO.Contains(XO, YO) Then Continue For
                        ' Both the source and the target point are tested against RO, so both
                        ' bitmaps are treated as sharing its bounds.
                        If Not RO.Contains(XZ, YZ) Then Continue For
                        ' Colour comes from the untouched original at the source offset and is
                        ' written into the working bitmap at the target offset, which copies a
                        ' patch from QP to ZP.
                        COri = BOri.GetPixel(XO, YO)
                        CNeu = BNeu.GetPixel(XZ, YZ)
                        ' Taking the larger of the new alpha and the alpha already at the target
                        ' means overlapping stamps only build up opacity and never lower it.
                        ' FromArgb keeps the source RGB and replaces only its alpha.
                        Alpha = Math.Max(Alpha, CNeu.A)
                        BNeu.SetPixel(XZ, YZ, Color.FromArgb(Alpha, COri))
                    End If
                Next
            Next
        End If

        ' Square brush: qx and qy are the offsets from the centre on each axis. The larger of the
        ' two drives the fade, so the edges of equal opacity are squares.
        If Quad Then
            For b As Integer = 0 To DiamO - 1
                For e As Integer = 0 To DiamO - 1
                    Dim qx As Integer = Math.Abs(e - RadO)
                    Dim qy As Integer = Math.Abs(b - RadO)
                    If qx < Grenze And qy < Grenze Then
                        Alpha = Deckkraft
                    ElseIf qx < qy Then
                        Alpha = CByte(Deckkraft - Deckkraft * (qy - Grenze) / Ringdicke)
                    Else
                        Alpha = CByte(Deckkraft - Deckkraft * (qx - Grenze) / Ringdicke)
                    End If
                    XO = e + XQO
                    YO = b + YQO
                    XZ = e + XZO
                    YZ = b + YZO
                    If Not RO.Contains(XO, YO) Then Continue For
                    If Not RO.Contains(XZ, YZ) Then Continue For
                    COri = BOri.GetPixel(XO, YO)
                    CNeu = BNeu.GetPixel(XZ, YZ)
                    Alpha = Math.Max(Alpha, CNeu.A)
                    BNeu.SetPixel(XZ, YZ, Color.FromArgb(Alpha, COri))
                Next
            Next

        End If

    End Sub

    ''' <summary>
    ''' Returns the Euclidean distance of (x, y) from the stamp centre (RadO, RadO), rounded to an
    ''' integer. Example: RadO 10 and (13, 14) give offsets 3 and 4, so the distance is 5.
    ''' </summary>
    Private Function Dist(ByVal x As Integer, ByVal y As Integer) As Integer
        Dim xx As Integer = x - RadO
        Dim yy As Integer = y - RadO
        Dist = CInt(Math.Sqrt(xx * xx + yy * yy))
    End Function

#End Region

#Region "Mausaktionen"

    ''' <summary>
    ''' The left button in retouch or paint mode records PStart and resets Richtung, so that
    ''' MouseMove can choose a fresh Ctrl axis for this stroke. Outside those modes, a click off
    ''' ZoomReg opens the colour dialog and a click on it goes to Hotspots. The right button ends
    ''' editing, or changes the window size when not editing.
    ''' </summary>
    Private Sub PBX_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PBX.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Left Then

            If Retuschieren = True Or Malen = True Then
                Richtung = "N"
                PStart = Cursor.Position
            End If

            If Retuschieren = True Then
                FlagConti = True
                ' Each press advances RetStatus from 1 to 2 and from 2 to 3; once at 3 it stays
                ' there, and the press only repaints.
                Select Case RetStatus
                    Case 1
                        RetStatus = 2
                        PBX.Invalidate()
                    Case 2
                        RetStatus = 3
                        PBX.Invalidate()
                    Case 3
                        PBX.Invalidate()
                End Select
            End If

            If Malen = True Then
                FlagConti = True
                PBX.Invalidate()
            End If

            If Retuschieren = False And Malen = False Then
                If ZoomReg.IsVisible(CSng(e.X), CSng(e.Y)) = False Then
                    ' CommonColor is seeded with the form's back colour before the dialog runs,
                    ' and its value afterwards becomes the picture box background.
                    CommonColor = BackColor
                    Farbauswahl.ShowDialog()
                    PBX.BackColor = CommonColor
                Else
                    Hotspots(e.Location)
                End If

            End If

        End If

        If e.Button = Windows.Forms.MouseButtons.Right Then
            If Retuschieren = True Or Malen = True Then
                EditingEnde()
            Else
                FenstergrößeÄndern()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Only in RetStatus 3 (retouching) or MalStatus 1 (painting) does releasing the button end the
    ''' running stroke by clearing FlagConti. The hint about right-click is logged only while
    ''' FlagOnce is still False, so it appears once.
    ''' </summary>
    Private Sub PBX_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PBX.MouseUp

        If Retuschieren = True Then
            If RetStatus = 3 Then
                If FlagOnce = False Then
                    FlagOnce = True
                    If deutsch = True Then
                        Kom = "Retuschieren mit Rechtsklick beenden"
                    Else
                        Kom = "Finish retouching with a right-click"
                    End If
                    WriteProt(Kom, 0, "")
                End If
                PBX.Invalidate()
                FlagConti = False
            End If
        End If

        If Malen = True Then
            If MalStatus = 1 Then
                If FlagOnce = False Then
                    FlagOnce = True
                    If deutsch = True Then
                        Kom = "Retuschieren mit Rechtsklick beenden"
                    Else
                        Kom = "Finish retouching with a right-click"
                    End If
                    WriteProt(Kom, 0, "")
                End If
                PBX.Invalidate()
                FlagConti = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' With Ctrl held, the cursor is pushed back onto the row or column of PStart, which keeps the
    ''' stroke on a straight line.
    ''' </summary>
    Private Sub PBX_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PBX.MouseMove
        If My.Computer.Keyboard.CtrlKeyDown Then
            PConti = Cursor.Position
            Dim xx As Integer = PConti.X - PStart.X
            Dim yy As Integer = PConti.Y - PStart.Y

            ' The axis is chosen on the first Ctrl-move after a press, by the larger offset.
            ' Example: left 5, down 1 gives 1 < 5, so horizontal.
            If Richtung = "N" Then
                If Math.Abs(yy) < Math.Abs(xx) Then
                    Richtung = "H"
                Else
                    Richtung = "V"
                End If
            End If

            ' H keeps PStart's Y, so only X follows the mouse; V keeps PStart's X.
            If Richtung = "H" Then
                Cursor.Position = New Point(PConti.X, PStart.Y)
            Else
                Cursor.Position = New Point(PStart.X, PConti.Y)
            End If

        End If
        ' Repainting on every move in the edit modes lets the brush follow the cursor.
        If Retuschieren = True Or Malen = True Then
            PBX.Invalidate()
        End If
    End Sub

#End Region

#Region "Explorer Button"

    ''' <summary>
    ''' Refuses with a logged, audible message when no file is shown. Otherwise it asks for
    ''' confirmation, stops WMP playback, sends the file to the recycle bin and rebuilds the file
    ''' list.
    ''' </summary>
    Private Sub DateiLöschen()
        If DateiName = "" Then
            If deutsch = True Then
                Kom = "Datei kann nicht gelöscht werden. Es wird keine Datei angezeigt."
            Else
                Kom = "Can not delete file. No file is displayed."
            End If
            WriteProt(Kom, 1, "R")
            Protokoll.WindowState = FormWindowState.Normal
            Console.Beep(FRQ, DUR)
            Exit Sub
        End If

        If deutsch = True Then
            Kom = "Möchten Sie " & DateiFName & " wirklich löschen J/N?"
        Else
            Kom = "Are you sure you want to delete " & DateiFName & " really?"
        End If

        ' Kom holds the question text when Entscheiden is shown; AntwortJa carries the answer
        ' back.
        Entscheiden.ShowDialog()
        If AntwortJa = True Then
            WMP.Ctlcontrols.stop()
            FileIO.FileSystem.DeleteFile(DateiName, UIOption.OnlyErrorDialogs, RecycleOption.SendToRecycleBin)
            If deutsch = True Then
                Kom = DateiFName & " wurde gelöscht"
            Else
                Kom = DateiFName & " deleted"
            End If
            WriteProt(Kom, 0, "")

            ExplorerAuffrischen()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the list of the current folder and shows the file at position CurSlide again.
    ''' CurSlide is clamped to the new count first, so deleting the last file moves to the one
    ''' before it.
    ''' </summary>
    Public Sub ExplorerAuffrischen()
        If deutsch = True Then
            Kom = "Nach Änderung im laufenden Verzeichnis wird der Explorer aufgefrischt"
        Else
            Kom = "After changing the current directory, the exlorer is refreshed"
        End If

        WriteProt(Kom, 0, "G")
        Protokoll.WindowState = FormWindowState.Normal
        Console.Beep(FRQ, DUR)
        If ImportBildExp.Visible = True Then
            ImportBildExp.Timer1.Start()
        End If

        SlideGridFüllen()

        If CurSlide > lastslide Then
            CurSlide = lastslide
        End If
        ' With no files left, the method stops here, and the status line is left as
        ' SlideGridFüllen set it.
        If lastslide = 0 Then
            Exit Sub
        Else
            Status.Text = CStr(CurSlide) & "/" & CStr(lastslide)
            ' CurSlide counts from 1 while grid rows count from 0. Example: three files left and
            ' CurSlide 4 becomes 3, which reads row 2.
            DateiNameParts(SlideGrid.Rows(CurSlide - 1).Cells(1).Value.ToString)
            Einlesen(DateiName)
            ButtonsVorZurück()
        End If
    End Sub

#End Region

#Region "Routine zum Einlesen Clipboard"

    ''' <summary>
    ''' Puts a clipboard image into BOri and switches the form to the picture view only, hiding the
    ''' text, browser and media panes. When the clipboard has no image, it only logs and beeps.
    ''' </summary>
    Private Sub GetClipboardImage()
        If My.Computer.Clipboard.ContainsImage() Then
            WMP.Ctlcontrols.stop()
            BOri = CType(My.Computer.Clipboard.GetImage(), Bitmap)
            BOriToPBX()
            If deutsch = True Then
                Kom = "Bild aus Windows-Zwischenablage eingelesen"
            Else
                Kom = "Image was imported from Windows clipboard"
            End If
            WriteProt(Kom, 0, "B")

            WBC.Visible = False
            RTB.Visible = False
            WMP.Visible = False
            PBX.Visible = True
            M_RTF.Visible = False
            M_TXT.Visible = False
            M_Slideshow.Visible = False
            M_PIX.Visible = True
            M_DEL.Visible = False

            ' The clipboard image gets the fixed name MeinClip.jpg in DateiName, and ClipAusgabe
            ' is set.
            ClipAusgabe = True
            DateiName = "MeinClip.jpg"
            PassMenuPanels()

            If deutsch = True Then
                Text = "FastImageViewer      Mit Rechtsklick zum Vollbild und zurück      Mit 'Esc' zurück zum Startbild"
            Else
                Text = "FastImageViewer      Use right-click to full screen and back      With 'Esc' back to start screen"
            End If


        Else
            If deutsch = True Then
                Kom = "In der Windows-Zwischenablage wurde kein Bild gefunden"
            Else
                Kom = "No image was found when accessing the Windows clipboard"
            End If
            WriteProt(Kom, 0, "R")
            Protokoll.WindowState = FormWindowState.Normal
            Console.Beep(FRQ, DUR)
        End If
    End Sub

#End Region

#Region "Bearbeiten Button"

    ''' <summary>
    ''' Every edit handler first copies BOri into BSave1, so Ori can later restore the state from
    ''' before the change. Enabling Ori and disabling Neu drops any older redo step.
    ''' </summary>
    Private Sub Rotation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Rotation.Click
        Ori.Image = My.Resources.OriEn
        Ori.Enabled = True
        Neu.Image = My.Resources.NeuDis
        Neu.Enabled = False
        BSave1 = New Bitmap(BOri)
        ' After the pixels are turned, the image orientation is set to TopLeft.
        BOri.RotateFlip(RotateFlipType.Rotate90FlipNone)
        SetImageOrientation(BOri, ExifOrientations.TopLeft)
        If deutsch = True Then
            Kom = "Bild wurde um 90 Grad nach rechts gedreht"
        Else
            Kom = "Image rotated 90 degrees to the right"
        End If
        WriteProt(Kom, 0, "B")
        BOriToPBX()
        geändert = True
    End Sub

    ''' <summary>
    ''' Handlers that open a dialog only take the BSave1 snapshot and leave Ori disabled and
    ''' geändert untouched. Afterwards they redisplay BOri, whatever the dialog did with it.
    ''' </summary>
    Private Sub Resolution_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Resolution.Click
        Ori.Image = My.Resources.OriDis
        Ori.Enabled = False
        Neu.Image = My.Resources.NeuDis
        Neu.Enabled = False
        BSave1 = New Bitmap(BOri)
        Auflös.ShowDialog()
        BOriToPBX()
    End Sub

    Private Sub Zuschneiden_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Zuschneiden.Click
        Ori.Image = My.Resources.OriDis
        Ori.Enabled = False
        Neu.Image = My.Resources.NeuDis
        Neu.Enabled = False
        BSave1 = New Bitmap(BOri)
        Beschneiden.ShowDialog()
        BOriToPBX()
    End Sub

    Private Sub Grauwerte_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grauwerte.Click
        Ori.Image = My.Resources.OriEn
        Ori.Enabled = True
        Neu.Image = My.Resources.NeuDis
        Neu.Enabled = False
        BSave1 = New Bitmap(BOri)
        BOri = CType(ConvertGrayScale(BOri), Bitmap)
        If deutsch = True Then
            Kom = "Bild wurde in Grauwerte konvertiert"
        Else
            Kom = "Image converted to gray scale"
        End If
        WriteProt(Kom, 0, "B")
        BOriToPBX()
        geändert = True
    End Sub

    Private Sub Invertieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Invertieren.Click
        Ori.Image = My.Resources.OriEn
        Ori.Enabled = True
        Neu.Image = My.Resources.NeuDis
        Neu.Enabled = False
        BSave1 = New Bitmap(BOri)
        BOri = CType(InvertColors(BOri), Bitmap)
        If deutsch = True Then
            Kom = "Bild wurde von Negativ in Positiv invertiert"
        Else
            Kom = "Image inverted from negative to positive"
        End If
        WriteProt(Kom, 0, "B")
        BOriToPBX()
        geändert = True
    End Sub

    ''' <summary>
    ''' Returns a new 32-bit ARGB bitmap of the same size with each RGB channel mapped to 1 minus
    ''' its value. The last matrix row adds the 1, and alpha passes through. Example: red 51 (0.2)
    ''' becomes 204 (0.8).
    ''' </summary>
    Function InvertColors(ByVal Image As System.Drawing.Image) As System.Drawing.Image

        Dim attributes As New ImageAttributes

        Dim aC As New ColorMatrix(New Single()() _
            {New Single() {-1, 0, 0, 0, 0},
             New Single() {0, -1, 0, 0, 0},
             New Single() {0, 0, -1, 0, 0},
             New Single() {0, 0, 0, 1, 0},
             New Single() {1, 1, 1, 0, 1}})

        attributes.SetColorMatrix(aC)

        Dim bmpOut As New Bitmap(Image.Width, Image.Height, PixelFormat.Format32bppArgb)

        ' The source resolution is copied only when it is positive.
        If Image.HorizontalResolution > 0 Then bmpOut.SetResolution(Image.HorizontalResolution, Image.VerticalResolution)

        Dim g As Graphics = Graphics.FromImage(bmpOut)

        g.DrawImage(Image, New Rectangle(0, 0, bmpOut.Width, bmpOut.Height), 0, 0, Image.Width, Image.Height, GraphicsUnit.Pixel, attributes)

        g.Dispose()

        attributes.Dispose()

        Return bmpOut

    End Function

    ''' <summary>
    ''' Gives every RGB channel the same luma sum 0.299 R + 0.587 G + 0.114 B; the weights add up to
    ''' 1, so white stays white. Example: pure red 255 becomes about 76 in all three channels. Alpha
    ''' is unchanged.
    ''' </summary>
    Function ConvertGrayScale(ByVal Image As System.Drawing.Image) As System.Drawing.Image

        Dim attributes As New ImageAttributes

        Dim aC As New ColorMatrix(New Single()() _
            {New Single() {0.299, 0.299, 0.299, 0, 0},
             New Single() {0.587, 0.587, 0.587, 0, 0},
             New Single() {0.114, 0.114, 0.114, 0, 0},
             New Single() {0, 0, 0, 1, 0},
             New Single() {0, 0, 0, 0, 1}})

        attributes.SetColorMatrix(aC)

        Dim bmpOut As New Bitmap(Image.Width, Image.Height, PixelFormat.Format32bppArgb)

        If Image.HorizontalResolution > 0 Then bmpOut.SetResolution(Image.HorizontalResolution, Image.VerticalResolution)

        Dim g As Graphics = Graphics.FromImage(bmpOut)

        g.DrawImage(Image, New Rectangle(0, 0, bmpOut.Width, bmpOut.Height), 0, 0, Image.Width, Image.Height, GraphicsUnit.Pixel, attributes)

        g.Dispose()

        attributes.Dispose()

        Return bmpOut

    End Function

    Private Sub Verbessern_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Verbessern.Click
        Ori.Image = My.Resources.OriDis
        Ori.Enabled = False
        Neu.Image = My.Resources.NeuDis
        Neu.Enabled = False
        BSave1 = New Bitmap(BOri)
        Anpassen.ShowDialog()
        BOriToPBX()
    End Sub

    ''' <summary>
    ''' Undo: the current image moves to BSave2 and BSave1 becomes current again. Only Neu (redo) is
    ''' then enabled, so there is a single undo level.
    ''' </summary>
    Private Sub Ori_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ori.Click
        If deutsch = True Then
            Kom = "Letzte Änderung wurde rückgängig gemacht"
        Else
            Kom = "UnDo"
        End If
        WriteProt(Kom, 0, "B")
        BSave2 = New Bitmap(BOri)
        BOri = New Bitmap(BSave1)
        Ori.Image = My.Resources.OriDis
        Ori.Enabled = False
        Neu.Image = My.Resources.NeuEn
        Neu.Enabled = True
        BOriToPBX()
    End Sub

    ''' <summary>
    ''' Redo mirrors Ori_Click: the current image goes back to BSave1 and BSave2 is restored, which
    ''' enables undo again.
    ''' </summary>
    Private Sub Neu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Neu.Click
        If deutsch = True Then
            Kom = "Letzte Änderung wurde wieder hergestellt"
        Else
            Kom = "ReDo"
        End If
        WriteProt(Kom, 0, "B")
        BSave1 = New Bitmap(BOri)
        BOri = New Bitmap(BSave2)
        Ori.Image = My.Resources.OriEn
        Ori.Enabled = True
        Neu.Image = My.Resources.NeuDis
        Neu.Enabled = False
        BOriToPBX()
    End Sub

    Private Sub Löschen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LöschenP.Click, Löschen.Click, LöschenX.Click
        DateiLöschen()
    End Sub

    Private Sub Speichern_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Speichern.Click, SpeichernP.Click
        Ausgeben.ShowDialog()
    End Sub

#End Region

#Region "Drop in the Form"

    ''' <summary>
    ''' Accepts a drag only when it carries exactly one file. If that file exists, its lowercase
    ''' extension must match an entry of TYP whose AKT flag is 1; a rejected file is logged with a
    ''' hint to F2.
    ''' </summary>
    Private Sub Me_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        Dim Fehler As Boolean = False

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim Dateien() As String = CType(e.Data.GetData("FileDrop", False), String())
            If Dateien.Length > 1 Then
                If deutsch = True Then
                    Kom = "Bitte beschränken Sie die Auswahl auf eine Datei!"
                Else
                    Kom = "Please limit the selection to one file!"
                End If
                WriteProt(Kom, 0, "R")
                Protokoll.WindowState = FormWindowState.Normal
                Console.Beep(FRQ, DUR)
                Fehler = True
            Else
                Dim AktFileName As String = Dateien(0)
                Dim AktFile As FileInfo = New FileInfo(AktFileName)

                Dim Zulässig As Boolean = False
                If AktFile.Exists = True Then

                    Dim ExtKlein As String = AktFile.Extension.ToLower

                    ' TYP and AKT are parallel arrays indexed together. FileInfo.Extension
                    ' includes the leading dot, so TYP entries are compared in the form ".jpg".
                    For i As Integer = 0 To TYP.Length - 1
                        If TYP(i) = ExtKlein And AKT(i) = 1 Then
                            Zulässig = True
                            Exit For
                        End If
                    Next

                    If Zulässig = False Then
                        If deutsch = True Then
                            WriteProt("Sie haben keine zulässige Bilddatei gewählt: " & System.IO.Path.GetFileName(AktFileName), 1, "R")
                            WriteProt("Der Typ " & ExtKlein & " wird nicht angezeigt. Passen Sie evtl. die Auswahl mit F2 an", 0, "")
                        Else
                            WriteProt("You haven't selected a valid image file: " & System.IO.Path.GetFileName(AktFileName), 1, "R")
                            WriteProt("The type " & ExtKlein & " is not displayed. If necessary, adjust the selection with F2", 0, "")
                        End If
                        Protokoll.WindowState = FormWindowState.Normal
                        Console.Beep(FRQ, DUR)
                        Fehler = True
                    End If
                End If

            End If
        End If

        If Fehler = False Then
            e.Effect = DragDropEffects.All
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' When geändert is set, it is cleared and the user is asked to save first. Answering yes opens
    ''' the save dialog and drops the file, so it has to be dropped again. Only the first dropped
    ''' file is used.
    ''' </summary>
    Private Sub Me_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        If geändert = True Then
            geändert = False
            If deutsch = True Then
                Kom = "Die aktuelle Datei könnte geändert worden sein." & vbNewLine & vbNewLine & "Wollen Sie speichern?"
            Else
                Kom = "The current file could have been changed." & vbNewLine & vbNewLine & "Do you want to save?"
            End If
            Entscheiden.ShowDialog()
            If AntwortJa = True Then
                Ausgeben.ShowDialog()
                Exit Sub
            End If
        End If


        Cursor = Cursors.WaitCursor

        Dim Dateien() As String
        Dateien = CType(e.Data.GetData("FileDrop", False), String())
        If Not Dateien Is Nothing Then
            Dim Datei As String = Dateien(0)
            Dim DF As FileInfo = New FileInfo(Datei)
            ' The log line and Einlesen below read DateiName after this call.
            DateiNameParts(DF.DirectoryName & "\" & System.IO.Path.GetFileName(Datei))
            If deutsch = True Then
                WriteProt("Per Drag and Drop aus MS-Explorer übergeben " & DateiName, 1, "B")
            Else
                WriteProt("Comitted by Drag and Drop from MS Explorer" & DateiName, 1, "B")
            End If
        Else
            If deutsch = True Then
                WriteProt("Per Drag and Drop aus Explorer übergeben " & DateiName, 1, "B")
            Else
                WriteProt("Comitted by Drag and Drop from Explorer" & DateiName, 1, "B")
            End If
        End If

        ' The slideshow menu is shown, the folder list is rebuilt around the dropped file, and
        ' that file is loaded.
        M_Slideshow.Visible = True
        SlideGridFüllen()
        Einlesen(DateiName)
        ButtonsVorZurück()

        Cursor = Cursors.Default
        Activate()
        Focus()

    End Sub

#End Region

#Region "Explorer"

    ''' <summary>
    ''' Lists the top-level files of DateiPfad, sorted with the default string comparison, into
    ''' SlideGrid with 1-based five-digit numbers. With ExpAlle "J" every file is listed; otherwise
    ''' only types active in AKT. Example: a.jpg, b.txt and c.png with .txt inactive and DateiName
    ''' c.png give rows 00001 and 00002, CurSlide 2 and lastslide 2.
    ''' </summary>
    Public Sub SlideGridFüllen()
        ' Grid, Statuszeile etc. auf Vorgabewerte setzen
        ' Ermitteln: Vorhandene Dateien mit zulässigem Format

        SlideGrid.Rows.Clear()

        ' With no current file, the grid stays empty and lastslide and the status line keep their
        ' old values.
        If DateiName = "" Or DateiName Is Nothing Then
            Exit Sub
        End If

        Dim Dateien() As String = Directory.GetFiles(DateiPfad, "*.*", System.IO.SearchOption.TopDirectoryOnly)
        Array.Sort(Dateien)

        Dim Dat As Integer = 0
        For Each File As String In Dateien
            If ExpAlle = "J" Then
                Dat += 1
                ColsA(0) = Format(Dat, "00000")
                ColsA(1) = File

                ' The match is on the full path, so CurSlide stays at its previous value when the
                ' current file is not among the listed ones.
                If File = DateiName Then
                    CurSlide = Dat
                    DateiNameParts(File)
                End If

                SlideGrid.Rows.Add(ColsA)
            Else
                ExtKlein = System.IO.Path.GetExtension(File).ToLower
                For i As Integer = 0 To TYP.Length - 1
                    If TYP(i) = ExtKlein And AKT(i) = 1 Then
                        Dat += 1
                        ColsA(0) = Format(Dat, "00000")
                        ColsA(1) = File
                        If File = DateiName Then
                            CurSlide = Dat
                            DateiNameParts(File)
                        End If
                        SlideGrid.Rows.Add(ColsA)
                        Exit For
                    End If
                Next
            End If
        Next

        ' lastslide is the count of listed rows and becomes the upper bound that
        ' ExplorerAuffrischen clamps CurSlide to.
        lastslide = Dat
        Status.Text = CStr(CurSlide) & "/" & CStr(lastslide)
        ButtonsVorZurück()
    End Sub

    ''' <summary>
    ''' Schriften is hidden before moving to the next file.
    ''' </summary>
    Private Sub Vorwärts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Vorwärts.Click
        Schriften.Visible = False
        Vor()
    End Sub

#End Region

End Class
