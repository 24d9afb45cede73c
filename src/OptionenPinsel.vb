''' <summary>
''' Brush options dialog: on load it centres itself under Rahmen.M_PIX against Rahmen's bottom edge,
''' applies the language and shows the colour swatch only when Var is "M". Clicking one of five size
''' panels stores its name in Auswahlpan and repaints them all, so the selected one is drawn light
''' green and the rest in menu colour, as ellipses or squares according to Kreis. Beginnen_Click
''' turns the chosen size, opacity and ground width into shared painting values, creates a fresh
''' bitmap and closes the form. If no panel is clicked, DiamPixel keeps whatever value it already
''' had.
''' </summary>
Public Class OptionenPinsel

    ''' <summary>
    ''' Name of the selected size panel; while it is Nothing, no panel is highlighted and
    ''' BerDiamPixel matches no case.
    ''' </summary>
    Public Auswahlpan As String

    Private Sub OptionenPinsel_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Horizontal centring: M_PIX.Left 100, width 600 and form width 300 give 100 + 300 - 150 =
        ' 250.
        Left = Rahmen.M_PIX.Left + Rahmen.M_PIX.Width \ 2 - Width \ 2
        Top = Rahmen.Bottom - Height
        BackColor = MenuBackColor
        ZeichnePanels()

        P01.BackColor = MenuBackColor
        P02.BackColor = MenuBackColor
        P03.BackColor = MenuBackColor
        P04.BackColor = MenuBackColor
        P05.BackColor = MenuBackColor

        SpracheAnpassen()

        ' For a Var other than "M" or "R", Label8 and Malfarbe keep their designer visibility.
        If Var = "M" Then
            Label8.Visible = True
            Malfarbe.BackColor = Farbe
            Malfarbe.Visible = True
        End If
        If Var = "R" Then
            Label8.Visible = False
            Malfarbe.Visible = False
        End If
    End Sub

    Private Sub SpracheAnpassen()
        If deutsch Then
            Text = "FastImageViewer      Mit Rechtsklick zum Vollbild und zurück" _
            & "      Mit 'Esc' zurück zum Startbild"
            Label3.Text = "Optionen Pinsel"
            Label4.Text = "Form"
            Label5.Text = "Größe"
            Label6.Text = "Deckkraft"
            Label7.Text = "Grundbreite"
            Label8.Text = "Farbe"
            O_Kreis.Text = "Kreis"
            O_Quad.Text = "Quadrat"
            Beginnen.Text = "Beginnen"
        Else
            Label3.Text = "Options brush"
            Label4.Text = "Shape"
            Label5.Text = "Size"
            Label6.Text = "Opacity"
            Label7.Text = "Ground width"
            Label8.Text = "Color"
            O_Kreis.Text = "Circle"
            O_Quad.Text = "Square"
            Beginnen.Text = "Start"
        End If
    End Sub

    Private Sub ZeichnePanels()
        P01.Invalidate()
        P02.Invalidate()
        P03.Invalidate()
        P04.Invalidate()
        P05.Invalidate()
    End Sub

    Private Sub Panel_Click(ByVal sender As Object, ByVal e As EventArgs) _
    Handles P05.Click, P04.Click, P03.Click, P02.Click, P01.Click
        Dim P As Panel = CType(sender, Panel)
        ' The Paint handler and BerDiamPixel both identify the selection by this name.
        Auswahlpan = P.Name
        ZeichnePanels()
        BerDiamPixel()
    End Sub

    Private Sub BerDiamPixel()
        ' P01 to P04 give twice the panel width, but P05 gives four times, so a P05 width of 20
        ' yields 80 pixels.
        Select Case Auswahlpan
            Case "P01"
                DiamPixel = 2 * P01.Width
            Case "P02"
                DiamPixel = 2 * P02.Width
            Case "P03"
                DiamPixel = 2 * P03.Width
            Case "P04"
                DiamPixel = 2 * P04.Width
            Case "P05"
                DiamPixel = 4 * P05.Width
        End Select
    End Sub

    Private Sub Farbe_Click(ByVal sender As Object, ByVal e As EventArgs) _
    Handles Malfarbe.Click
        Farbauswahl.ShowDialog()
        ' The swatch takes CommonColor after the dialog closes, however it was closed.
        Malfarbe.BackColor = CommonColor
    End Sub

    Private Sub O_KP_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) _
    Handles O_Quad.CheckedChanged, O_Kreis.CheckedChanged
        ' Only Kreis is read when painting; Quad is kept for other code.
        Kreis = O_Kreis.Checked
        Quad = O_Quad.Checked
        ZeichnePanels()
    End Sub

    Private Sub P1toP5_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) _
    Handles P05.Paint, P04.Paint, P03.Paint, P02.Paint, P01.Paint

        Dim BrushGewählt As Brush = New SolidBrush(Color.LightGreen)
        Dim BrushAnderer As Brush = New SolidBrush(SystemColors.Menu)
        Dim P As Panel
        Dim StiftLinie As Pen = New Pen(Color.Blue, 1.0F)
        Dim Rect As Rectangle
        Dim g As Graphics

        P = CType(sender, Panel)
        ' Inset by one pixel so the outline stays inside the client area.
        Rect = New Rectangle(1, 1, P.ClientSize.Width - 2, P.ClientSize.Height - 2)
        g = e.Graphics
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        If P.Name = Auswahlpan Then
            If Kreis = True Then g.FillEllipse(BrushGewählt, Rect)
            If Kreis = False Then g.FillRectangle(BrushGewählt, Rect)
        Else
            If Kreis = True Then g.FillEllipse(BrushAnderer, Rect)
            If Kreis = False Then g.FillRectangle(BrushAnderer, Rect)
        End If
        If Kreis = True Then g.DrawEllipse(StiftLinie, Rect)
        If Kreis = False Then g.DrawRectangle(Pens.Blue, Rect)
        ' Pens.Blue is a shared system pen and is not disposed here.
        BrushGewählt.Dispose() : BrushAnderer.Dispose() : StiftLinie.Dispose()
    End Sub

    Private Sub Beginnen_Click(ByVal sender As Object, ByVal e As EventArgs) _
    Handles Beginnen.Click
        Cursor.Hide()
        FlagOnce = False

        BerDiamPixel()

        ' Pixel diameter scaled in two steps: DiamPixel 40 with ScalB 1.5 gives DiamZ 60.
        DiamZ = CInt(ScalB * DiamPixel)
        DiamO = CInt(SkalZtoO * DiamZ)

        RadO = DiamO \ 2
        ' Squared radius by integer division: DiamO 60 gives 900.
        RadO2 = DiamO * DiamO \ 4

        Limit = 0.1F
        ' Equals 0.01 times DiamO squared, so DiamO 60 gives 36.
        LimitD2O = Limit * Limit * DiamO * DiamO

        ' Multiplies the control value by 2.55, so 100 gives 255 and 50 gives 128, because CByte
        ' rounds halves to even.
        Deckkraft = CByte(2.55 * Convert.ToDouble(DeckkraftV.Value))

        RadZ = CInt(0.5 * ScalB * DiamPixel)
        RadZH = CInt(0.25 * ScalB * DiamPixel)
        ' Ground width taken as a percentage of RadO: 40 with RadO 30 gives 12, leaving a ring of
        ' 18.
        Grenze = CInt(0.01 * Convert.ToDouble(Grundbreite.Value) * RadO)
        ' At least 1, since painting and retouching divide by it (ground width 100 gives Grenze = RadO).
        Ringdicke = Math.Max(1, RadO - Grenze)

        Deckkraft = CByte(2.55 * Convert.ToDouble(DeckkraftV.Value))
        Farbe = Malfarbe.BackColor

        ' Blank bitmap the size of the original image, with GNeu drawing into it.
        BNeu = New Bitmap(BOriW, BOriH)
        GNeu = Graphics.FromImage(BNeu)

        ColRet = Color.Black
        PenRet = New Pen(ColRet)
        PenRet.Width = 1.0F

        ' All computed values live in shared variables, so they remain after the form closes.
        Me.Close()
    End Sub
End Class
