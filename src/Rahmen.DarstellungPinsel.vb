' Supports displaying files in the viewer form and lets the user paint or retouch the shown
' picture. A Word file is converted to a PDF through Word automation. Media player errors and
' files that cannot be shown are logged, with a beep, in the Protokoll window. An unshowable file
' also gets a placeholder picture stored in BOri. Editing starts in ShowParam, which sets the
' Malen or Retuschieren flag and builds the brush stamp BTmp. PBX_Paint then draws BNeu with the
' brush outline and stamps into it, and EditingEnde copies BNeu back into the original through
' GOri.
Imports System
Imports WMPLib

Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports System.IO

Partial Public Class Rahmen
    Inherits System.Windows.Forms.Form

    '--- Randabstände zu Bildrand

    '--- Fenstergröße

    Private Function ConvertWordToPDF() As Boolean
        ' The result starts as True, so only the paths that return False report failure.
        ConvertWordToPDF = True

        Dim Word As Microsoft.Office.Interop.Word.Application

        ' If Word cannot be started, the error is logged and shown in a message box, and the
        ' method returns before any document is opened.
        Try
            Word = New Microsoft.Office.Interop.Word.Application

        Catch
            If deutsch Then
                Kom = DateiFName & " kann nicht angezeigt werden! MS-Word ist nicht verfügbar!"
            Else
                Kom = DateiFName & " can not be displayed! MS-Word ist not available"
            End If
            WriteProt(Kom, 0, "R")
            Protokoll.WindowState = FormWindowState.Normal
            Console.Beep(Rahmen.FRQ, Rahmen.DUR)

            If deutsch Then
                Kom = DateiFName & " kann nicht angezeigt werden!" & vbCrLf & "MS-Word ist nicht verfügbar." & vbCrLf & "Deaktivieren sie diesen Dateityp in der Tabelle unter F2."
            Else
                Kom = DateiFName & " can not be displayed!" & vbCrLf & "MS-Word is not available." & vbCrLf & "Disable this file type in the table under F2."
            End If
            MessageBox.Show(Kom, "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

        Dim worddoc As Microsoft.Office.Interop.Word.Document = Nothing
        PW = "Nonsens"

        ' The first open is read-only and uses the current PW value. If it throws, the password
        ' dialog is shown, which can change PW for the retry below.
        Try
            worddoc = Word.Documents.Open(DateiName, , True, False, PW, , , , , , , False)
        Catch ex As Exception
            PasswortEingabe.ShowDialog()
        End Try

        ' This second open runs whether or not the first succeeded. A failure here is treated as a
        ' wrong password: Word is quit and False is returned.
        Try
            worddoc = Word.Documents.Open(DateiName, , True, False, PW, , , , , , , False)
        Catch ex As Exception
            If deutsch Then
                Kom = DateiFName & " kann mit falschem Passwort nicht angezeigt werden!"
            Else
                Kom = DateiFName & " an not be displayed with wrong password!"
            End If
            WriteProt(Kom, 0, "R")
            Protokoll.WindowState = FormWindowState.Normal
            Console.Beep(Rahmen.FRQ, Rahmen.DUR)
            Word.Quit()
            Return False
        End Try

        Try
            If Not worddoc Is Nothing Then
                ' Writes the document as a PDF to DateiNameTemp. That PDF is what gets displayed
                ' in place of the Word file.
                worddoc.ExportAsFixedFormat(DateiNameTemp, Microsoft.Office.Interop.Word.WdExportFormat.wdExportFormatPDF, False, 1, 0, 0, 0, 0, True, _
                                            True, 0, False, True, False)
            End If
        Catch ex As Exception
            WriteProt(DateiFName & " " & Err.Description, 0, "R")
            Protokoll.WindowState = FormWindowState.Normal
            Console.Beep(Rahmen.FRQ, Rahmen.DUR)
            Return False
        Finally
            If Not worddoc Is Nothing Then
                worddoc.Close(False)
                worddoc = Nothing
            End If

            If Not Word Is Nothing Then
                Word.Quit()
                Word = Nothing
            End If

            GC.Collect()
            GC.WaitForPendingFinalizers()
            GC.Collect()
            GC.WaitForPendingFinalizers()

        End Try

    End Function

    Private Sub WMP_MediaError(ByVal sender As Object, ByVal e As AxWMPLib._WMPOCXEvents_MediaErrorEvent) Handles WMP.MediaError
        Dim pErrorItem As IWMPErrorItem
        Dim myMedia As IWMPMedia2

        ' pMediaObject is cast to IWMPMedia2 to read its error item. If the object does not
        ' support that interface, the InvalidCastException branch logs a generic player error
        ' instead.
        Try
            myMedia = e.pMediaObject
            pErrorItem = myMedia.Error
            If deutsch Then
                ' The error code is written in hexadecimal, followed by the source URL of the
                ' failed media.
                Kom = "Media Fehler " & pErrorItem.errorCode.ToString("X") & " in " & myMedia.sourceURL
            Else
                Kom = "Media error " & pErrorItem.errorCode.ToString("X") & " in " & myMedia.sourceURL
            End If
            WriteProt(Kom, 0, "R")
            Protokoll.WindowState = FormWindowState.Normal
            Console.Beep(Rahmen.FRQ, Rahmen.DUR)
        Catch cE As InvalidCastException
            If deutsch Then
                Kom = "Player Fehler"
            Else
                Kom = "Player error"
            End If
            WriteProt(Kom, 0, "R")
            Protokoll.WindowState = FormWindowState.Normal
            Console.Beep(Rahmen.FRQ, Rahmen.DUR)
        End Try
    End Sub

    ''' <summary>
    ''' var "D" marks a file that cannot be shown or was deleted, and "E" marks a read error. The
    ''' placeholder is drawn at 1440x1080 on light gray, then scaled to the client size.
    ''' </summary>
    Private Sub NichtDarstellbar(ByVal var As String)
        RTB.Visible = False
        WBC.Visible = False
        WMP.Visible = False
        M_RTF.Visible = False
        M_TXT.Visible = False
        M_PIX.Visible = False

        Dim _W As Integer = 1440
        Dim _H As Integer = 1080

        Dim B As Bitmap = New Bitmap(_W, _H)
        Dim G As Graphics = Graphics.FromImage(B)
        G.FillRectangle(New SolidBrush(Color.FromArgb(255, 240, 240, 240)), New Rectangle(0, 0, _W, _H))
        Dim F As Font
        Dim DStrF As StringFormat
        Dim DStrX As Single
        Dim DStrY As Single
        Dim DStrB As Brush

        Kom = DateiFName
        F = New Font("Microsoft Sans Serif", 48)
        DStrF = New StringFormat()
        DStrF.LineAlignment = StringAlignment.Center
        DStrF.Alignment = StringAlignment.Center
        ' Centres the file name horizontally at 46% of the height. For example, 0.5*1440 = 720 and
        ' 0.46*1080 = 496.8.
        DStrX = 0.5 * _W
        DStrY = 0.46 * _H
        DStrB = New SolidBrush(Color.Black)
        G.DrawString(Kom, F, DStrB, DStrX, DStrY, DStrF)

        Dim C As Color
        ' For any var other than "D" or "E", C keeps its default Color and Kom still holds the
        ' file name.
        If var = "D" Then
            C = Color.Red
            If deutsch Then
                Kom = "ist nicht darstellbar oder wurde gelöscht"
            Else
                Kom = "can not be displayed or has been deleted"
            End If
        End If

        If var = "E" Then
            C = Color.FromArgb(227, 13, 227)
            If deutsch Then
                Kom = "Lesefehler bei Datei"
            Else
                Kom = "Read error by file"
            End If
        End If

        F.Dispose() : DStrB.Dispose()
        F = New Font("Microsoft Sans Serif", 24)
        DStrF = New StringFormat()
        DStrF.LineAlignment = StringAlignment.Center
        DStrF.Alignment = StringAlignment.Center
        DStrX = 0.5 * _W
        ' The reason line sits at 54% of the height (583.2), just below the file name.
        DStrY = 0.54 * _H
        DStrB = New SolidBrush(C)
        G.DrawString(Kom, F, DStrB, DStrX, DStrY, DStrF)

        ' BOri receives a copy scaled to the client area, so B can be disposed right after.
        BOri = New Bitmap(B, New Size(ClientSize.Width, ClientSize.Height))
        G.Dispose() : B.Dispose() : F.Dispose() : DStrB.Dispose()

        BOriToPBX()

        If var = "D" Then
            If deutsch Then
                Kom = DateiFName & " ist nicht darstellbar oder wurde gelöscht"
            Else
                Kom = DateiFName & " can not be displayed or has been deleted"
            End If
        End If

        If var = "E" Then
            If deutsch Then
                Kom = DateiFName & " bringt Lesefehler"
            Else
                Kom = DateiFName & " brings read error"
            End If
        End If

        WriteProt(Kom, 0, "R")

        Protokoll.WindowState = FormWindowState.Normal
        Console.Beep(Rahmen.FRQ, Rahmen.DUR)

    End Sub

    Private Sub PassOriToPBX_Back()
        ' Builds a client-sized canvas and draws BOri on it, scaled by SkalOtoZ, at the margins
        ' RandXZ/RandYZ. The copy given to PBX lets B be disposed.
        Dim B As Bitmap = New Bitmap(CliW, CliH)
        Dim GPBX As Graphics = Graphics.FromImage(B)
        BFotoWin = SkalBmp(BOri, SkalOtoZ, SkalOtoZ)
        GPBX.DrawImage(BFotoWin, New Point(RandXZ, RandYZ))
        PBX.BackgroundImage = New Bitmap(B)
        B.Dispose()
        GPBX.Dispose()
    End Sub

    Private Sub Edit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Retusche.Click, Pinsel.Click
        If sender Is Pinsel Then Var = "M"
        If sender Is Retusche Then Var = "R"
        ShowParam()
    End Sub

    Private Sub ShowParam()

        Ori.Image = My.Resources.OriEn
        Ori.Enabled = True
        Neu.Image = My.Resources.NeuDis
        Neu.Enabled = False

        ' BSave1 keeps a copy of the picture as it was before editing.
        BSave1 = New Bitmap(BOri)

        M_PIX.Visible = False
        M_Slideshow.Visible = False

        ' The options dialog is modal, so the brush settings it sets (DiamO, Kreis, Deckkraft,
        ' Farbe and so on) are read only after it closes.
        OptionenPinsel.ShowDialog()

        Richtung = "N"
        Retuschieren = False
        Malen = False
        AnzP = 0
        Limit = 0.1F
        ' Squared minimum spacing between brush stamps in original pixels, 10% of the diameter.
        ' With DiamO = 50 it is 5² = 25, checked in MalPinsel_N.
        LimitD2O = Limit * Limit * DiamO * DiamO

        If Var = "R" Then
            Retuschieren = True
            RetStatus = 1
        End If
        If Var = "M" Then
            Malen = True
            MalStatus = 1

            BTmp = New Bitmap(DiamO, DiamO)

            ' The round stamp is fully opaque (Deckkraft) inside Grenze and fades linearly over
            ' Ringdicke. For example, Deckkraft 200, Grenze 20, Ringdicke 5 and distance 22.5 give
            ' 200 - 200*2.5/5 = 100. Pixels beyond RadO stay untouched in the new bitmap.
            If Kreis Then
                For Y As Integer = 0 To DiamO - 1
                    For X As Integer = 0 To DiamO - 1

                        DistXY = Dist(X, Y)
                        If DistXY <= RadO Then
                            If DistXY < Grenze Then
                                Alpha = Deckkraft
                            Else
                                Alpha = CByte(Deckkraft - (Deckkraft * (DistXY - Grenze)) / Ringdicke)
                            End If
                            BTmp.SetPixel(X, Y, Color.FromArgb(Alpha, Farbe))
                        End If
                    Next
                Next
            End If

            ' The square stamp uses the larger of the two axis distances from the centre, giving
            ' square contours. Unlike the round stamp, it sets every pixel with no radius check.
            If Quad Then
                For Y As Integer = 0 To DiamO - 1
                    For X As Integer = 0 To DiamO - 1
                        Dim DistX As Integer = Math.Abs(X - RadO)
                        Dim DistY As Integer = Math.Abs(Y - RadO)

                        If DistX < Grenze And DistY < Grenze Then
                            Alpha = Deckkraft
                        ElseIf DistX < DistY Then
                            Alpha = CByte(Deckkraft - (Deckkraft * (DistY - Grenze)) / Ringdicke)
                        Else
                            Alpha = CByte(Deckkraft - (Deckkraft * (DistX - Grenze)) / Ringdicke)
                        End If
                        BTmp.SetPixel(X, Y, Color.FromArgb(Alpha, Farbe))

                    Next
                Next

            End If

        End If

        If deutsch Then
            Kom = "Bearbeiten aktiviert"
        Else
            Kom = "Editing activated"
        End If
        WriteProt(Kom, 0, "G")
    End Sub

    Private Sub EditingEnde()
        geändert = True
        Richtung = "N"
        Retuschieren = False
        Malen = False
        ' Commits the edited bitmap BNeu onto the original through GOri, then rebuilds the PBX
        ' background from it.
        GOri.DrawImage(BNeu, 0, 0)
        PassOriToPBX_Back()
        M_Slideshow.Visible = True
        M_PIX.Visible = True
        geändert = True
        Cursor.Show()
        If deutsch Then
            Kom = "Bearbeiten beendet"
        Else
            Kom = "Editing finished"
        End If
        WriteProt(Kom, 0, "G")

    End Sub

    Private Sub PBX_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles PBX.Paint

        ' Nothing is drawn until a picture exists in BOri.
        If BOri Is Nothing Then Exit Sub

        G = e.Graphics

        ' In paint mode each repaint shows BNeu scaled by the zoom, plus the brush outline at the
        ' cursor. It stamps only when the cursor is inside ZoomRect and FlagConti is set.
        If (Malen) Then
            G.DrawImage(SkalBmp(BNeu, SkalOtoZ, SkalOtoZ), RandXZ, RandYZ)
            '--- Pinselkreis
            ZP = PointToClient(Cursor.Position)
            If Kreis Then
                G.DrawEllipse(PenRet, ZP.X - RadZ, ZP.Y - RadZ, DiamZ, DiamZ)
            Else
                G.DrawRectangle(PenRet, ZP.X - RadZ, ZP.Y - RadZ, DiamZ, DiamZ)
            End If
            If ZoomRect.Contains(ZP) And FlagConti Then
                If LockBits = False Then MalPinsel_N(G) Else MalPinsel_L(G)
            End If
        End If

        If (Retuschieren) Then
            G.DrawImage(SkalBmp(BNeu, SkalOtoZ, SkalOtoZ), RandXZ, RandYZ)
            '--- Anfang 1.Kreis
            If RetStatus = 1 Then
                OP = PointToClient(Cursor.Position)
                If Kreis Then
                    G.DrawEllipse(PenRet, OP.X - RadZ, OP.Y - RadZ, DiamZ, DiamZ)
                Else
                    G.DrawRectangle(PenRet, OP.X - RadZ, OP.Y - RadZ, DiamZ, DiamZ)
                End If
            End If

            '--- Anfang 2.Kreis
            If RetStatus = 2 Then
                QP = OP
                If Kreis Then
                    G.DrawEllipse(PenRet, QP.X - RadZ, QP.Y - RadZ, DiamZ, DiamZ)
                Else
                    G.DrawRectangle(PenRet, OP.X - RadZ, OP.Y - RadZ, DiamZ, DiamZ)
                End If
                G.DrawLine(PenRet, New Point(QP.X - RadZH, QP.Y), New Point(QP.X + RadZH, QP.Y))
                G.DrawLine(PenRet, New Point(QP.X, QP.Y - RadZH), New Point(QP.X, QP.Y + RadZH))

                '--- 2.Kreis
                ZP = PointToClient(Cursor.Position)
                If Kreis Then
                    G.DrawEllipse(PenRet, ZP.X - RadZ, ZP.Y - RadZ, DiamZ, DiamZ)
                Else
                    G.DrawRectangle(PenRet, ZP.X - RadZ, ZP.Y - RadZ, DiamZ, DiamZ)
                End If
                DistX = ZP.X - OP.X
                DistY = ZP.Y - OP.Y
            End If

            '--- LaufKreos
            If RetStatus = 3 Then
                '--- 2.Kreis
                ZP = PointToClient(Cursor.Position)
                If Kreis Then
                    G.DrawEllipse(PenRet, ZP.X - RadZ, ZP.Y - RadZ, DiamZ, DiamZ)
                Else
                    G.DrawRectangle(PenRet, ZP.X - RadZ, ZP.Y - RadZ, DiamZ, DiamZ)
                End If

                '--- LaufKreos
                QP.X = ZP.X - DistX
                QP.Y = ZP.Y - DistY
                If Kreis Then
                    G.DrawEllipse(PenRet, QP.X - RadZ, QP.Y - RadZ, DiamZ, DiamZ)
                Else
                    G.DrawRectangle(PenRet, QP.X - RadZ, QP.Y - RadZ, DiamZ, DiamZ)
                End If


                G.DrawLine(PenRet, New Point(QP.X - RadZH, QP.Y), New Point(QP.X + RadZH, QP.Y))
                G.DrawLine(PenRet, New Point(QP.X, QP.Y - RadZH), New Point(QP.X, QP.Y + RadZH))

                If ZoomRect.Contains(QP) And FlagConti Then
                    If LockBits = False Then Kopierpinsel_N(G) Else Kopierpinsel_L(G)
                End If
            End If
        End If

    End Sub

    Private Sub MalPinsel_N(G As Graphics)
        ' Converts zoomed client coordinates to original-image coordinates: XZO/YZO is the stamp's
        ' top-left and XMNeu/YMNeu its centre. For example, SkalZtoO 2, ZP.X 150, RadZ 10 and
        ' RandXZ 40 give XZO 200 and XMNeu 220.
        XZO = SkalZtoO * (ZP.X - RadZ - RandXZ)
        YZO = SkalZtoO * (ZP.Y - RadZ - RandYZ)
        XMNeu = SkalZtoO * (ZP.X - RandXZ)
        YMNeu = SkalZtoO * (ZP.Y - RandYZ)
        XMD = XMNeu - XMAlt
        YMD = YMNeu - YMAlt
        ' Skips the stamp when its centre has moved less than the spacing in LimitD2O since the
        ' last drawn stamp. In that case XMAlt/YMAlt are left unchanged, so small moves add up.
        If XMD * XMD + YMD * YMD < LimitD2O Then Exit Sub
        GNeu.DrawImage(BTmp, XZO, YZO)
        XMAlt = XMNeu
        YMAlt = YMNeu
    End Sub

    ''' <summary>
    ''' Classifies stamp pixel (x,y), relative to XZO/YZO, against the previous and current brush
    ''' centres. With RadO 10, old centre (0,0) and new (6,0): pixel (2,0) is "Alt", (5,0) is "Neu",
    ''' (12,0) is "Ext", and anything 10 or more from the new centre is "Nul".
    ''' </summary>
    Private Function LageP(ByVal x As Integer, ByVal y As Integer) As String
        Dim Dis0 As Double
        Dim dis1 As Double
        Dim Dis0X As Integer
        Dim Dis0Y As Integer
        Dim Dis1X As Integer
        Dim Dis1Y As Integer
        Dim X1 As Integer
        Dim Y1 As Integer

        X1 = x + XZO
        Y1 = y + YZO

        Dis0X = X1 - XMAlt
        Dis0Y = Y1 - YMAlt
        Dis1X = X1 - XMNeu
        Dis1Y = Y1 - YMNeu
        Dis0 = Math.Sqrt(Dis0X * Dis0X + Dis0Y * Dis0Y)
        dis1 = Math.Sqrt(Dis1X * Dis1X + Dis1Y * Dis1Y)

        If dis1 < RadO Then
            ' Inside the new circle, a pixel closer to the old centre counts as "Alt". A pixel
            ' also inside the old circle but closer to the new centre counts as "Neu".
            If Dis0 < dis1 Then
                Return "Alt"
            ElseIf Dis0 < RadO Then
                Return "Neu"
            Else
                Return "Ext"
            End If
        Else
            Return "Nul"
        End If
    End Function

End Class
