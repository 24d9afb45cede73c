<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OptionenPinsel
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OptionenPinsel))
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Malfarbe = New System.Windows.Forms.PictureBox()
        Me.Beginnen = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.P1toP5 = New System.Windows.Forms.Panel()
        Me.O_Kreis = New System.Windows.Forms.RadioButton()
        Me.O_Quad = New System.Windows.Forms.RadioButton()
        Me.DeckkraftV = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Grundbreite = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.P01 = New System.Windows.Forms.Panel()
        Me.P05 = New System.Windows.Forms.Panel()
        Me.P04 = New System.Windows.Forms.Panel()
        Me.P03 = New System.Windows.Forms.Panel()
        Me.P02 = New System.Windows.Forms.Panel()
        CType(Me.Malfarbe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.DeckkraftV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grundbreite, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(203, 79)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(34, 13)
        Me.Label8.TabIndex = 30
        Me.Label8.Text = "Farbe"
        '
        'Malfarbe
        '
        Me.Malfarbe.BackColor = System.Drawing.Color.Red
        Me.Malfarbe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Malfarbe.Location = New System.Drawing.Point(205, 95)
        Me.Malfarbe.Name = "Malfarbe"
        Me.Malfarbe.Size = New System.Drawing.Size(45, 22)
        Me.Malfarbe.TabIndex = 29
        Me.Malfarbe.TabStop = False
        '
        'Beginnen
        '
        Me.Beginnen.Image = CType(resources.GetObject("Beginnen.Image"), System.Drawing.Image)
        Me.Beginnen.Location = New System.Drawing.Point(177, 15)
        Me.Beginnen.Name = "Beginnen"
        Me.Beginnen.Size = New System.Drawing.Size(75, 25)
        Me.Beginnen.TabIndex = 25
        Me.Beginnen.Text = "Beginnen"
        Me.Beginnen.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.P1toP5)
        Me.Panel1.Controls.Add(Me.O_Kreis)
        Me.Panel1.Controls.Add(Me.O_Quad)
        Me.Panel1.Location = New System.Drawing.Point(49, 50)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(161, 24)
        Me.Panel1.TabIndex = 24
        '
        'P1toP5
        '
        Me.P1toP5.Location = New System.Drawing.Point(7, 31)
        Me.P1toP5.Name = "P1toP5"
        Me.P1toP5.Size = New System.Drawing.Size(137, 38)
        Me.P1toP5.TabIndex = 31
        '
        'O_Kreis
        '
        Me.O_Kreis.AutoSize = True
        Me.O_Kreis.Checked = True
        Me.O_Kreis.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.O_Kreis.Location = New System.Drawing.Point(12, 3)
        Me.O_Kreis.Name = "O_Kreis"
        Me.O_Kreis.Size = New System.Drawing.Size(48, 17)
        Me.O_Kreis.TabIndex = 12
        Me.O_Kreis.TabStop = True
        Me.O_Kreis.Text = "Kreis"
        Me.O_Kreis.UseVisualStyleBackColor = True
        '
        'O_Quad
        '
        Me.O_Quad.AutoSize = True
        Me.O_Quad.Location = New System.Drawing.Point(81, 3)
        Me.O_Quad.Name = "O_Quad"
        Me.O_Quad.Size = New System.Drawing.Size(63, 17)
        Me.O_Quad.TabIndex = 11
        Me.O_Quad.Text = "Quadrat"
        Me.O_Quad.UseVisualStyleBackColor = True
        '
        'DeckkraftV
        '
        Me.DeckkraftV.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.DeckkraftV.Location = New System.Drawing.Point(73, 125)
        Me.DeckkraftV.Name = "DeckkraftV"
        Me.DeckkraftV.Size = New System.Drawing.Size(45, 20)
        Me.DeckkraftV.TabIndex = 17
        Me.DeckkraftV.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.DeckkraftV.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(13, 127)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(54, 13)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Deckkraft"
        '
        'Grundbreite
        '
        Me.Grundbreite.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.Grundbreite.Location = New System.Drawing.Point(206, 125)
        Me.Grundbreite.Name = "Grundbreite"
        Me.Grundbreite.Size = New System.Drawing.Size(45, 20)
        Me.Grundbreite.TabIndex = 15
        Me.Grundbreite.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Grundbreite.Value = New Decimal(New Integer() {25, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(140, 127)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(62, 13)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Grundbreite"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(13, 55)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(30, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Form"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Optionen Pinsel"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(13, 91)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(36, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Größe"
        '
        'P01
        '
        Me.P01.BackColor = System.Drawing.SystemColors.Menu
        Me.P01.Location = New System.Drawing.Point(63, 94)
        Me.P01.Name = "P01"
        Me.P01.Size = New System.Drawing.Size(8, 8)
        Me.P01.TabIndex = 4
        '
        'P05
        '
        Me.P05.BackColor = System.Drawing.SystemColors.Menu
        Me.P05.Location = New System.Drawing.Point(151, 81)
        Me.P05.Name = "P05"
        Me.P05.Size = New System.Drawing.Size(36, 36)
        Me.P05.TabIndex = 1
        '
        'P04
        '
        Me.P04.BackColor = System.Drawing.SystemColors.Menu
        Me.P04.Location = New System.Drawing.Point(120, 86)
        Me.P04.Name = "P04"
        Me.P04.Size = New System.Drawing.Size(24, 24)
        Me.P04.TabIndex = 1
        '
        'P03
        '
        Me.P03.BackColor = System.Drawing.SystemColors.Menu
        Me.P03.Location = New System.Drawing.Point(97, 90)
        Me.P03.Name = "P03"
        Me.P03.Size = New System.Drawing.Size(16, 16)
        Me.P03.TabIndex = 1
        '
        'P02
        '
        Me.P02.BackColor = System.Drawing.SystemColors.Menu
        Me.P02.Location = New System.Drawing.Point(78, 92)
        Me.P02.Name = "P02"
        Me.P02.Size = New System.Drawing.Size(12, 12)
        Me.P02.TabIndex = 3
        '
        'OptionenPinsel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(270, 163)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Malfarbe)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Beginnen)
        Me.Controls.Add(Me.P02)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.P03)
        Me.Controls.Add(Me.DeckkraftV)
        Me.Controls.Add(Me.P04)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.P05)
        Me.Controls.Add(Me.Grundbreite)
        Me.Controls.Add(Me.P01)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "OptionenPinsel"
        CType(Me.Malfarbe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.DeckkraftV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grundbreite, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Malfarbe As System.Windows.Forms.PictureBox
    Friend WithEvents Beginnen As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents P1toP5 As System.Windows.Forms.Panel
    Friend WithEvents O_Kreis As System.Windows.Forms.RadioButton
    Friend WithEvents O_Quad As System.Windows.Forms.RadioButton
    Friend WithEvents DeckkraftV As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Grundbreite As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents P01 As System.Windows.Forms.Panel
    Friend WithEvents P05 As System.Windows.Forms.Panel
    Friend WithEvents P04 As System.Windows.Forms.Panel
    Friend WithEvents P03 As System.Windows.Forms.Panel
    Friend WithEvents P02 As System.Windows.Forms.Panel
End Class
