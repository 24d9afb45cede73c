<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Anpassen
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
        Me.PB1 = New System.Windows.Forms.PictureBox
        Me.HS1 = New System.Windows.Forms.HScrollBar
        Me.HS2 = New System.Windows.Forms.HScrollBar
        Me.HS3 = New System.Windows.Forms.HScrollBar
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.G = New System.Windows.Forms.Label
        Me.K = New System.Windows.Forms.Label
        Me.H = New System.Windows.Forms.Label
        Me.Bl = New System.Windows.Forms.Label
        Me.Gr = New System.Windows.Forms.Label
        Me.Rd = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.HS6 = New System.Windows.Forms.HScrollBar
        Me.HS5 = New System.Windows.Forms.HScrollBar
        Me.HS4 = New System.Windows.Forms.HScrollBar
        Me.B_Anwenden = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.PB2 = New System.Windows.Forms.PictureBox
        Me.B_Zurücksetzen = New System.Windows.Forms.Button
        CType(Me.PB1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PB2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PB1
        '
        Me.PB1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.PB1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB1.Location = New System.Drawing.Point(0, 0)
        Me.PB1.Name = "PB1"
        Me.PB1.Size = New System.Drawing.Size(450, 450)
        Me.PB1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB1.TabIndex = 0
        Me.PB1.TabStop = False
        '
        'HS1
        '
        Me.HS1.LargeChange = 1
        Me.HS1.Location = New System.Drawing.Point(87, 511)
        Me.HS1.Maximum = 25
        Me.HS1.Minimum = -25
        Me.HS1.Name = "HS1"
        Me.HS1.Size = New System.Drawing.Size(250, 20)
        Me.HS1.TabIndex = 1
        '
        'HS2
        '
        Me.HS2.LargeChange = 1
        Me.HS2.Location = New System.Drawing.Point(87, 546)
        Me.HS2.Maximum = 25
        Me.HS2.Minimum = -25
        Me.HS2.Name = "HS2"
        Me.HS2.Size = New System.Drawing.Size(250, 20)
        Me.HS2.TabIndex = 2
        '
        'HS3
        '
        Me.HS3.LargeChange = 1
        Me.HS3.Location = New System.Drawing.Point(87, 581)
        Me.HS3.Maximum = 25
        Me.HS3.Minimum = -25
        Me.HS3.Name = "HS3"
        Me.HS3.Size = New System.Drawing.Size(250, 20)
        Me.HS3.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 515)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Helligkeit"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 550)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Kontrast"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(24, 585)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Gamma"
        '
        'G
        '
        Me.G.AutoSize = True
        Me.G.Location = New System.Drawing.Point(357, 585)
        Me.G.Name = "G"
        Me.G.Size = New System.Drawing.Size(13, 13)
        Me.G.TabIndex = 40
        Me.G.Text = "0"
        '
        'K
        '
        Me.K.AutoSize = True
        Me.K.Location = New System.Drawing.Point(357, 550)
        Me.K.Name = "K"
        Me.K.Size = New System.Drawing.Size(13, 13)
        Me.K.TabIndex = 39
        Me.K.Text = "0"
        '
        'H
        '
        Me.H.AutoSize = True
        Me.H.Location = New System.Drawing.Point(357, 515)
        Me.H.Name = "H"
        Me.H.Size = New System.Drawing.Size(13, 13)
        Me.H.TabIndex = 38
        Me.H.Text = "0"
        '
        'Bl
        '
        Me.Bl.AutoSize = True
        Me.Bl.Location = New System.Drawing.Point(718, 585)
        Me.Bl.Name = "Bl"
        Me.Bl.Size = New System.Drawing.Size(13, 13)
        Me.Bl.TabIndex = 49
        Me.Bl.Text = "0"
        '
        'Gr
        '
        Me.Gr.AutoSize = True
        Me.Gr.Location = New System.Drawing.Point(718, 550)
        Me.Gr.Name = "Gr"
        Me.Gr.Size = New System.Drawing.Size(13, 13)
        Me.Gr.TabIndex = 48
        Me.Gr.Text = "0"
        '
        'Rd
        '
        Me.Rd.AutoSize = True
        Me.Rd.Location = New System.Drawing.Point(718, 515)
        Me.Rd.Name = "Rd"
        Me.Rd.Size = New System.Drawing.Size(13, 13)
        Me.Rd.TabIndex = 47
        Me.Rd.Text = "0"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(410, 585)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(28, 13)
        Me.Label6.TabIndex = 46
        Me.Label6.Text = "Blau"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(410, 550)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(30, 13)
        Me.Label5.TabIndex = 45
        Me.Label5.Text = "Grün"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(410, 515)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 13)
        Me.Label4.TabIndex = 44
        Me.Label4.Text = "Rot"
        '
        'HS6
        '
        Me.HS6.LargeChange = 1
        Me.HS6.Location = New System.Drawing.Point(448, 581)
        Me.HS6.Maximum = 25
        Me.HS6.Minimum = -25
        Me.HS6.Name = "HS6"
        Me.HS6.Size = New System.Drawing.Size(250, 20)
        Me.HS6.TabIndex = 43
        '
        'HS5
        '
        Me.HS5.LargeChange = 1
        Me.HS5.Location = New System.Drawing.Point(448, 546)
        Me.HS5.Maximum = 25
        Me.HS5.Minimum = -25
        Me.HS5.Name = "HS5"
        Me.HS5.Size = New System.Drawing.Size(250, 20)
        Me.HS5.TabIndex = 42
        '
        'HS4
        '
        Me.HS4.LargeChange = 1
        Me.HS4.Location = New System.Drawing.Point(448, 511)
        Me.HS4.Maximum = 25
        Me.HS4.Minimum = -25
        Me.HS4.Name = "HS4"
        Me.HS4.Size = New System.Drawing.Size(250, 20)
        Me.HS4.TabIndex = 41
        '
        'B_Anwenden
        '
        Me.B_Anwenden.Image = My.Resources.ButtonCyan
        Me.B_Anwenden.Location = New System.Drawing.Point(750, 563)
        Me.B_Anwenden.Name = "B_Anwenden"
        Me.B_Anwenden.Size = New System.Drawing.Size(145, 35)
        Me.B_Anwenden.TabIndex = 37
        Me.B_Anwenden.Text = "Anwenden"
        Me.B_Anwenden.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Azure
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.PB1)
        Me.Panel1.Location = New System.Drawing.Point(10, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(450, 450)
        Me.Panel1.TabIndex = 66
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Azure
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.PB2)
        Me.Panel2.Location = New System.Drawing.Point(467, 12)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(450, 450)
        Me.Panel2.TabIndex = 67
        '
        'PB2
        '
        Me.PB2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.PB2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB2.Location = New System.Drawing.Point(0, 0)
        Me.PB2.Name = "PB2"
        Me.PB2.Size = New System.Drawing.Size(450, 450)
        Me.PB2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PB2.TabIndex = 1
        Me.PB2.TabStop = False
        '
        'B_Zurücksetzen
        '
        Me.B_Zurücksetzen.Image = My.Resources.ButtonGrau
        Me.B_Zurücksetzen.Location = New System.Drawing.Point(750, 511)
        Me.B_Zurücksetzen.Name = "B_Zurücksetzen"
        Me.B_Zurücksetzen.Size = New System.Drawing.Size(145, 35)
        Me.B_Zurücksetzen.TabIndex = 68
        Me.B_Zurücksetzen.Text = "Zurücksetzen"
        Me.B_Zurücksetzen.UseVisualStyleBackColor = True
        '
        'Zurücksetzen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LemonChiffon
        Me.ClientSize = New System.Drawing.Size(929, 646)
        Me.Controls.Add(Me.B_Zurücksetzen)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Bl)
        Me.Controls.Add(Me.Gr)
        Me.Controls.Add(Me.Rd)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.HS6)
        Me.Controls.Add(Me.HS5)
        Me.Controls.Add(Me.HS4)
        Me.Controls.Add(Me.G)
        Me.Controls.Add(Me.K)
        Me.Controls.Add(Me.H)
        Me.Controls.Add(Me.B_Anwenden)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.HS3)
        Me.Controls.Add(Me.HS2)
        Me.Controls.Add(Me.HS1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Zurücksetzen"
        Me.ShowInTaskbar = False
        Me.Text = "Bild verbessern"
        CType(Me.PB1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.PB2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PB1 As System.Windows.Forms.PictureBox
    Friend WithEvents HS1 As System.Windows.Forms.HScrollBar
    Friend WithEvents HS2 As System.Windows.Forms.HScrollBar
    Friend WithEvents HS3 As System.Windows.Forms.HScrollBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents B_Anwenden As System.Windows.Forms.Button
    Friend WithEvents G As System.Windows.Forms.Label
    Friend WithEvents K As System.Windows.Forms.Label
    Friend WithEvents H As System.Windows.Forms.Label
    Friend WithEvents Bl As System.Windows.Forms.Label
    Friend WithEvents Gr As System.Windows.Forms.Label
    Friend WithEvents Rd As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents HS6 As System.Windows.Forms.HScrollBar
    Friend WithEvents HS5 As System.Windows.Forms.HScrollBar
    Friend WithEvents HS4 As System.Windows.Forms.HScrollBar
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents PB2 As System.Windows.Forms.PictureBox
    Friend WithEvents B_Zurücksetzen As System.Windows.Forms.Button
End Class
