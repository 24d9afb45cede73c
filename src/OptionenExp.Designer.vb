<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OptionenExp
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OptionenExp))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SubNodeSize_UD = New System.Windows.Forms.NumericUpDown()
        Me.Hinweis = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ThumbSize_CB = New System.Windows.Forms.ComboBox()
        Me.OptionLangsam = New System.Windows.Forms.RadioButton()
        Me.OptionSchnell = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.HS1 = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Zeilensprung_UD = New System.Windows.Forms.NumericUpDown()
        Me.OptionAlle = New System.Windows.Forms.RadioButton()
        Me.OptionBearbeitbar = New System.Windows.Forms.RadioButton()
        Me.OptionNoCDRom = New System.Windows.Forms.RadioButton()
        Me.OptionWithCDRom = New System.Windows.Forms.RadioButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        CType(Me.SubNodeSize_UD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.HS1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Zeilensprung_UD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(55, 254)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(215, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Anzahl Fotos für virtuelle Unterverzeichnisse"
        '
        'SubNodeSize_UD
        '
        Me.SubNodeSize_UD.Increment = New Decimal(New Integer() {50, 0, 0, 0})
        Me.SubNodeSize_UD.Location = New System.Drawing.Point(308, 252)
        Me.SubNodeSize_UD.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.SubNodeSize_UD.Name = "SubNodeSize_UD"
        Me.SubNodeSize_UD.Size = New System.Drawing.Size(49, 20)
        Me.SubNodeSize_UD.TabIndex = 2
        Me.SubNodeSize_UD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.SubNodeSize_UD.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Hinweis
        '
        Me.Hinweis.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Hinweis.ForeColor = System.Drawing.Color.Blue
        Me.Hinweis.Location = New System.Drawing.Point(20, 176)
        Me.Hinweis.Name = "Hinweis"
        Me.Hinweis.Size = New System.Drawing.Size(390, 68)
        Me.Hinweis.TabIndex = 1
        Me.Hinweis.Text = "Um die Bildauswahl im Explorer  effektiver ..."
        Me.Hinweis.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(55, 308)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Größe der Mini-Bilder"
        '
        'ThumbSize_CB
        '
        Me.ThumbSize_CB.FormattingEnabled = True
        Me.ThumbSize_CB.Location = New System.Drawing.Point(267, 305)
        Me.ThumbSize_CB.Name = "ThumbSize_CB"
        Me.ThumbSize_CB.Size = New System.Drawing.Size(90, 21)
        Me.ThumbSize_CB.TabIndex = 3
        '
        'OptionLangsam
        '
        Me.OptionLangsam.AutoSize = True
        Me.OptionLangsam.Location = New System.Drawing.Point(17, 30)
        Me.OptionLangsam.Name = "OptionLangsam"
        Me.OptionLangsam.Size = New System.Drawing.Size(160, 17)
        Me.OptionLangsam.TabIndex = 1
        Me.OptionLangsam.TabStop = True
        Me.OptionLangsam.Text = "Icon-Qualität hoch (langsam)"
        Me.OptionLangsam.UseVisualStyleBackColor = True
        '
        'OptionSchnell
        '
        Me.OptionSchnell.AutoSize = True
        Me.OptionSchnell.Checked = True
        Me.OptionSchnell.Location = New System.Drawing.Point(17, 9)
        Me.OptionSchnell.Name = "OptionSchnell"
        Me.OptionSchnell.Size = New System.Drawing.Size(161, 17)
        Me.OptionSchnell.TabIndex = 0
        Me.OptionSchnell.TabStop = True
        Me.OptionSchnell.Text = "Icon-Qualität niedrig (schnell)"
        Me.OptionSchnell.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.OptionSchnell)
        Me.Panel1.Controls.Add(Me.OptionLangsam)
        Me.Panel1.Location = New System.Drawing.Point(161, 24)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(200, 58)
        Me.Panel1.TabIndex = 0
        Me.Panel1.TabStop = True
        '
        'HS1
        '
        Me.HS1.Cursor = System.Windows.Forms.Cursors.Default
        Me.HS1.Image = CType(resources.GetObject("HS1.Image"), System.Drawing.Image)
        Me.HS1.Location = New System.Drawing.Point(68, 42)
        Me.HS1.Name = "HS1"
        Me.HS1.Size = New System.Drawing.Size(54, 31)
        Me.HS1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.HS1.TabIndex = 320
        Me.HS1.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(55, 339)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(201, 13)
        Me.Label3.TabIndex = 321
        Me.Label3.Text = "EinfacherZeilensprung beim Positionieren"
        '
        'Zeilensprung_UD
        '
        Me.Zeilensprung_UD.Location = New System.Drawing.Point(308, 337)
        Me.Zeilensprung_UD.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.Zeilensprung_UD.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Zeilensprung_UD.Name = "Zeilensprung_UD"
        Me.Zeilensprung_UD.Size = New System.Drawing.Size(49, 20)
        Me.Zeilensprung_UD.TabIndex = 322
        Me.Zeilensprung_UD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Zeilensprung_UD.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'OptionAlle
        '
        Me.OptionAlle.AutoSize = True
        Me.OptionAlle.Location = New System.Drawing.Point(22, 30)
        Me.OptionAlle.Name = "OptionAlle"
        Me.OptionAlle.Size = New System.Drawing.Size(142, 17)
        Me.OptionAlle.TabIndex = 324
        Me.OptionAlle.Text = "Alle Dateitypen anzeigen"
        Me.OptionAlle.UseVisualStyleBackColor = True
        '
        'OptionBearbeitbar
        '
        Me.OptionBearbeitbar.AutoSize = True
        Me.OptionBearbeitbar.Checked = True
        Me.OptionBearbeitbar.Location = New System.Drawing.Point(22, 7)
        Me.OptionBearbeitbar.Name = "OptionBearbeitbar"
        Me.OptionBearbeitbar.Size = New System.Drawing.Size(146, 17)
        Me.OptionBearbeitbar.TabIndex = 325
        Me.OptionBearbeitbar.TabStop = True
        Me.OptionBearbeitbar.Text = "Bearbeitbare Typen filtern"
        Me.OptionBearbeitbar.UseVisualStyleBackColor = True
        '
        'OptionNoCDRom
        '
        Me.OptionNoCDRom.AutoSize = True
        Me.OptionNoCDRom.Checked = True
        Me.OptionNoCDRom.Location = New System.Drawing.Point(20, 6)
        Me.OptionNoCDRom.Name = "OptionNoCDRom"
        Me.OptionNoCDRom.Size = New System.Drawing.Size(136, 17)
        Me.OptionNoCDRom.TabIndex = 327
        Me.OptionNoCDRom.TabStop = True
        Me.OptionNoCDRom.Text = "Ohne CDRom  (schnell)"
        Me.OptionNoCDRom.UseVisualStyleBackColor = True
        '
        'OptionWithCDRom
        '
        Me.OptionWithCDRom.AutoSize = True
        Me.OptionWithCDRom.Location = New System.Drawing.Point(20, 29)
        Me.OptionWithCDRom.Name = "OptionWithCDRom"
        Me.OptionWithCDRom.Size = New System.Drawing.Size(130, 17)
        Me.OptionWithCDRom.TabIndex = 326
        Me.OptionWithCDRom.Text = "Mit CDRom  (langsam)"
        Me.OptionWithCDRom.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.OptionWithCDRom)
        Me.Panel2.Controls.Add(Me.OptionNoCDRom)
        Me.Panel2.Location = New System.Drawing.Point(222, 97)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(188, 58)
        Me.Panel2.TabIndex = 328
        '
        'Panel3
        '
        Me.Panel3.Location = New System.Drawing.Point(308, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(8, 8)
        Me.Panel3.TabIndex = 329
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.OptionBearbeitbar)
        Me.Panel4.Controls.Add(Me.OptionAlle)
        Me.Panel4.Location = New System.Drawing.Point(17, 97)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(189, 58)
        Me.Panel4.TabIndex = 330
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Location = New System.Drawing.Point(17, 172)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(396, 114)
        Me.Panel5.TabIndex = 331
        '
        'OptionenExp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(430, 377)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Zeilensprung_UD)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.HS1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ThumbSize_CB)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Hinweis)
        Me.Controls.Add(Me.SubNodeSize_UD)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "OptionenExp"
        Me.ShowInTaskbar = False
        Me.Text = "Optionen Explorer"
        CType(Me.SubNodeSize_UD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.HS1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Zeilensprung_UD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents SubNodeSize_UD As System.Windows.Forms.NumericUpDown
    Friend WithEvents Hinweis As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ThumbSize_CB As System.Windows.Forms.ComboBox
    Friend WithEvents OptionLangsam As System.Windows.Forms.RadioButton
    Friend WithEvents OptionSchnell As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents HS1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Zeilensprung_UD As System.Windows.Forms.NumericUpDown
    Friend WithEvents OptionAlle As System.Windows.Forms.RadioButton
    Friend WithEvents OptionBearbeitbar As System.Windows.Forms.RadioButton
    Friend WithEvents OptionNoCDRom As System.Windows.Forms.RadioButton
    Friend WithEvents OptionWithCDRom As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
End Class
