''' <summary>
''' Lets the user adjust brightness, contrast, gamma and separate red, green and blue contrast of
''' the shared image BOri, previewing the result on a scaled copy. On load, the window position and
''' six slider values come back from the registry, PB1 and PB2 are fitted to the image's aspect
''' ratio, and BPic is made once as a scaled bitmap. Each slider move or reset rebuilds PB2 from
''' BPic through one color matrix plus gamma, while PB1 keeps the unchanged copy for comparison.
''' Apply runs the same transform on the full-size BOri, logs it and closes the form, and closing
''' saves the position and slider values.
''' </summary>
Public Class Anpassen

    'für das neue Bild
    Dim BPic As Bitmap

    'für Schnackes -------
    Dim SCobj
    Dim SCname As String


    Dim ladenok As Boolean = False

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        subkey = rkey.OpenSubKey("Software\FastImageViewer", True)
        ' If the value is missing, the default places the form RANDABSTAND from the right screen
        ' edge and RANDABSTAND below Rahmen's top; only the first two fields are read below.
        RectAnp = subkey.GetValue("RectAnp", SCREENWIDTH - (Me.Width + RANDABSTAND) & ";" & Rahmen.Top + RANDABSTAND & ";0;0")

        Dim TMP() As String = RectAnp.Split(";")
        Me.Left = TMP(0)
        Me.Top = TMP(1)

        RectAnpX = subkey.GetValue("RectAnpX", "0;0;0;0;0;0")
        Dim TMP2() As String = RectAnpX.Split(";")
        ' The six stored fields are, in order, brightness, contrast, gamma, red, green and blue; a
        ' stored value outside a scrollbar's Minimum..Maximum makes the Value assignment throw.
        HS1.Value = TMP2(0) : HS2.Value = TMP2(1) : HS3.Value = TMP2(2) : HS4.Value = TMP2(3) : HS5.Value = TMP2(4) : HS6.Value = TMP2(5)

        subkey.Close()

        H.Text = HS1.Value
        K.Text = HS2.Value
        G.Text = HS3.Value
        ' The color labels show four times the slider value.
        Rd.Text = 4 * HS4.Value
        Gr.Text = 4 * HS5.Value
        Bl.Text = 4 * HS6.Value

        Dim wd As Integer = BOri.Width
        Dim hd As Integer = BOri.Height
        Dim wZp As Integer = PB1.Width
        Dim hZp As Integer = PB1.Height
        Dim LZp As Integer = PB1.Left
        Dim TZp As Integer = PB1.Top

        ' prop compares the image's height/width ratio with the box's. For example, an 800x600
        ' image in a 400x400 box gives 600*400/(800*400) = 0.75, so the height becomes 300 and the
        ' top moves down 50 to center it.
        Dim prop As Double = hd * wZp / (wd * hZp)

        If prop < 1 Then
            PB1.Height = hZp * prop
            PB1.Width = wZp
            PB1.Left = LZp
            PB1.Top = TZp + 0.5 * (hZp - PB1.Height)
        Else
            PB1.Height = hZp
            PB1.Width = wZp / prop
            PB1.Left = LZp + 0.5 * (wZp - PB1.Width)
            PB1.Top = TZp
        End If
        ' PB2 gets exactly PB1's bounds so the before and after views line up.
        PB2.Height = PB1.Height : PB2.Width = PB1.Width : PB2.Top = PB1.Top : PB2.Left = PB1.Left

        ' The copies of the last opening are released first.
        If BPic IsNot Nothing Then BPic.Dispose() : PB1.Image.Dispose() : PB2.Image.Dispose()
        ' Scaling once here means every slider change filters only the small preview bitmap, not
        ' the full original.
        BPic = New Bitmap(BOri, New Size(PB1.Width, PB1.Height)) 'Speichern des skalierten Originals
        ' Separate clones let ChangeParam dispose PB2's image without touching BPic or PB1.
        PB1.Image = BPic.Clone
        PB2.Image = BPic.Clone

        SpracheAnpassen()
        ChangeParam()

    End Sub

    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' Only Left and Top are saved, matching the two fields that Load reads.
        RectAnp = Me.Left & ";" & Me.Top
        subkey = rkey.OpenSubKey("Software\FastImageViewer", True)
        subkey.SetValue("RectAnp", RectAnp)
        RectAnpX = HS1.Value & ";" & HS2.Value & ";" & HS3.Value & ";" & HS4.Value & ";" & HS5.Value & ";" & HS6.Value
        subkey.SetValue("RectAnpX", RectAnpX)
        subkey.Close()

    End Sub

    Private Sub SpracheAnpassen()

        If deutsch Then
            Me.Text = "Bild verbessern"
            Label1.Text = "Helligkeit"
            Label2.Text = "Kontrast"
            Label3.Text = "Gamma"
            Label4.Text = "Rot"
            Label5.Text = "Grün"
            Label6.Text = "Blau"
            B_Zurücksetzen.Text = "Zurücksetzen"
            B_Anwenden.Text = "Anwenden"
        Else
            Me.Text = "Improve image"
            Label1.Text = "Brightness"
            Label2.Text = "Contrast"
            Label3.Text = "Gamma"
            Label4.Text = "Red"
            Label5.Text = "Green"
            Label6.Text = "Blue"
            B_Zurücksetzen.Text = "Reset"
            B_Anwenden.Text = "Apply"
        End If

    End Sub

    Private Sub HScrollBars_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HS1.Scroll, HS2.Scroll, HS3.Scroll, HS4.Scroll, HS5.Scroll, HS6.Scroll

        H.Text = HS1.Value
        K.Text = HS2.Value
        G.Text = HS3.Value
        Rd.Text = 4 * HS4.Value
        Gr.Text = 4 * HS5.Value
        Bl.Text = 4 * HS6.Value

        ChangeParam()

    End Sub

    Private Sub ChangeParam()

        If Not (PB2.Image Is Nothing) Then
            ' The previous preview is released before a new bitmap replaces it.
            PB2.Image.Dispose()
        End If
        ' Brightness is the slider/200, contrast the slider/50, gamma 1 + slider*0.02 (slider 10
        ' gives 1.2), and each color the slider/200; B_Anwenden_Click uses the identical mapping.
        PB2.Image = SetBrightnessContrastGamma(BPic, HS1.Value / 200, HS2.Value / 50, 0.001 * (1000 + HS3.Value * 20), HS4.Value / 200, HS5.Value / 200, HS6.Value / 200)

    End Sub

    Private Function SetBrightnessContrastGamma(ByVal BInp As Bitmap, ByVal Brightness As Single, ByVal Contrast As Single, ByVal Gamma As Single, ByVal ContrastR As Single, ByVal ContrastG As Single, ByVal ContrastB As Single) As Bitmap

        'Ausreißer abfangen
        If Brightness > 1 Then Brightness = 1
        ' Brightness and the three channel values are held to -1..1.
        If Brightness < -1 Then Brightness = -1
        If Contrast > 1 Then Contrast = 1
        If ContrastR > 1 Then ContrastR = 1
        If ContrastR < -1 Then ContrastR = -1
        If ContrastG > 1 Then ContrastG = 1
        If ContrastG < -1 Then ContrastG = -1
        If ContrastB > 1 Then ContrastB = 1
        If ContrastB < -1 Then ContrastB = -1

        ' Each channel's diagonal factor is 1 + overall contrast + that channel's own contrast.
        Dim con_r As Single = Contrast + ContrastR
        Dim con_g As Single = Contrast + ContrastG
        Dim con_b As Single = Contrast + ContrastB

        ' A zero gamma is replaced by a tiny positive value so SetGamma never gets zero.
        If Gamma = 0 Then Gamma += 1.0E-45
        'Zähler Kontrast
        Dim Zähler_Kontrast As Single = (Brightness / 2.0F) - (Contrast / 2.0F)

        ' The fifth row adds the same offset to R, G and B: Brightness + (Brightness -
        ' Contrast)/2. With brightness 0 and contrast 0.2, the scale is 1.2 and the offset is
        ' -0.1, so mid-gray 0.5 stays 0.5 and the stretch is centered there.
        Dim ColorMatrix As New Imaging.ColorMatrix(New Single()() _
            {New Single() {1 + con_r, 0, 0, 0, 0}, New Single() {0, 1 + con_g, 0, 0, 0}, _
             New Single() {0, 0, 1 + con_b, 0, 0}, New Single() {0, 0, 0, 1, 0}, _
             New Single() {Brightness + Zähler_Kontrast, Brightness + Zähler_Kontrast, _
            Brightness + Zähler_Kontrast, 0, 1}})

        ' The output is 24-bit RGB, so any alpha channel of the input is dropped.
        Dim BOutp As New Bitmap(BInp.Width, BInp.Height, Imaging.PixelFormat.Format24bppRgb)

        Using IATTemp As New Imaging.ImageAttributes, GOutp As Graphics = Graphics.FromImage(BOutp)

            IATTemp.SetColorMatrix(ColorMatrix)
            IATTemp.SetGamma(Gamma)
            GOutp.DrawImage(BInp, New Rectangle(0, 0, BInp.Width, BInp.Height), _
               0, 0, BInp.Width, BInp.Height, GraphicsUnit.Pixel, IATTemp)
        End Using

        Return BOutp

    End Function

    Private Sub B_Anwenden_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles B_Anwenden.Click

        ' The full-size image shared with the rest of the program is replaced by the filtered
        ' result.
        BOri = SetBrightnessContrastGamma(BOri, HS1.Value / 200, HS2.Value / 50, 0.001 * (1000 + HS3.Value * 20), HS4.Value / 200, HS5.Value / 200, HS6.Value / 200)

        ' The Ori button on the main frame is enabled and refreshed after a change.
        Rahmen.Ori.Image = My.Resources.OriEn
        Rahmen.Ori.Enabled = True
        Rahmen.Refresh()

        If deutsch Then
            Kom = "Bild wurde verbessert"
        Else
            Kom = "Improving was carried out"
        End If

        WriteProt(Kom, 0, "B")

        ' geändert marks the image as modified for the rest of the program.
        geändert = True
        Me.Close()

    End Sub


    Private Sub B_Zurücksetzen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles B_Zurücksetzen.Click

        ' All zeros give the identity transform: no offset, scale 1, gamma 1.0.
        HS1.Value = 0 : HS2.Value = 0 : HS3.Value = 0 : HS4.Value = 0 : HS5.Value = 0 : HS6.Value = 0

        H.Text = HS1.Value
        K.Text = HS2.Value
        G.Text = HS3.Value
        Rd.Text = 4 * HS4.Value
        Gr.Text = 4 * HS5.Value
        Bl.Text = 4 * HS6.Value

        ChangeParam()

    End Sub

End Class
