<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Ausgeben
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Ausgeben))
        Me.FileName = New System.Windows.Forms.TextBox()
        Me.O_PfadGleich = New System.Windows.Forms.RadioButton()
        Me.O_Überschreiben = New System.Windows.Forms.RadioButton()
        Me.O_AllesFestlegen = New System.Windows.Forms.RadioButton()
        Me.Speichern = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Abbruch = New System.Windows.Forms.Button()
        Me.O_AufDesktop = New System.Windows.Forms.RadioButton()
        Me.O_Nutzerpfad = New System.Windows.Forms.RadioButton()
        Me.O_Clipboard = New System.Windows.Forms.RadioButton()
        Me.VB = New FastImageViewer.Verzeichnisbaum()
        Me.SuspendLayout()
        '
        'FileName
        '
        Me.FileName.Location = New System.Drawing.Point(91, 316)
        Me.FileName.Name = "FileName"
        Me.FileName.Size = New System.Drawing.Size(210, 20)
        Me.FileName.TabIndex = 301
        Me.FileName.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'O_PfadGleich
        '
        Me.O_PfadGleich.AutoSize = True
        Me.O_PfadGleich.Checked = True
        Me.O_PfadGleich.Location = New System.Drawing.Point(28, 21)
        Me.O_PfadGleich.Name = "O_PfadGleich"
        Me.O_PfadGleich.Size = New System.Drawing.Size(160, 17)
        Me.O_PfadGleich.TabIndex = 297
        Me.O_PfadGleich.TabStop = True
        Me.O_PfadGleich.Text = "Ausgabepfad = Eingabepfad"
        Me.O_PfadGleich.UseVisualStyleBackColor = True
        '
        'O_Überschreiben
        '
        Me.O_Überschreiben.AutoSize = True
        Me.O_Überschreiben.Location = New System.Drawing.Point(28, 43)
        Me.O_Überschreiben.Name = "O_Überschreiben"
        Me.O_Überschreiben.Size = New System.Drawing.Size(153, 17)
        Me.O_Überschreiben.TabIndex = 298
        Me.O_Überschreiben.Text = "Originaldatei überschreiben"
        Me.O_Überschreiben.UseVisualStyleBackColor = True
        '
        'O_AllesFestlegen
        '
        Me.O_AllesFestlegen.AutoSize = True
        Me.O_AllesFestlegen.Location = New System.Drawing.Point(28, 65)
        Me.O_AllesFestlegen.Name = "O_AllesFestlegen"
        Me.O_AllesFestlegen.Size = New System.Drawing.Size(168, 17)
        Me.O_AllesFestlegen.TabIndex = 296
        Me.O_AllesFestlegen.Text = "Pfad und Dateiname festlegen"
        Me.O_AllesFestlegen.UseVisualStyleBackColor = True
        '
        'Speichern
        '
        Me.Speichern.Image = CType(resources.GetObject("Speichern.Image"), System.Drawing.Image)
        Me.Speichern.Location = New System.Drawing.Point(315, 313)
        Me.Speichern.Name = "Speichern"
        Me.Speichern.Size = New System.Drawing.Size(90, 25)
        Me.Speichern.TabIndex = 300
        Me.Speichern.Text = "Speichern"
        Me.Speichern.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(27, 306)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(104, 28)
        Me.Label3.TabIndex = 299
        Me.Label3.Text = "Dateiname"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Abbruch
        '
        Me.Abbruch.Image = CType(resources.GetObject("Abbruch.Image"), System.Drawing.Image)
        Me.Abbruch.Location = New System.Drawing.Point(315, 283)
        Me.Abbruch.Name = "Abbruch"
        Me.Abbruch.Size = New System.Drawing.Size(90, 25)
        Me.Abbruch.TabIndex = 303
        Me.Abbruch.Text = "Abbruch"
        Me.Abbruch.UseVisualStyleBackColor = True
        '
        'O_AufDesktop
        '
        Me.O_AufDesktop.AutoSize = True
        Me.O_AufDesktop.Location = New System.Drawing.Point(218, 44)
        Me.O_AufDesktop.Name = "O_AufDesktop"
        Me.O_AufDesktop.Size = New System.Drawing.Size(152, 17)
        Me.O_AufDesktop.TabIndex = 304
        Me.O_AufDesktop.Text = "Datei auf Desktop ablegen"
        Me.O_AufDesktop.UseVisualStyleBackColor = True
        '
        'O_Nutzerpfad
        '
        Me.O_Nutzerpfad.AutoSize = True
        Me.O_Nutzerpfad.Location = New System.Drawing.Point(218, 21)
        Me.O_Nutzerpfad.Name = "O_Nutzerpfad"
        Me.O_Nutzerpfad.Size = New System.Drawing.Size(140, 17)
        Me.O_Nutzerpfad.TabIndex = 305
        Me.O_Nutzerpfad.Text = "Ausgabe auf Nutzerpfad"
        Me.O_Nutzerpfad.UseVisualStyleBackColor = True
        '
        'O_Clipboard
        '
        Me.O_Clipboard.AutoSize = True
        Me.O_Clipboard.Location = New System.Drawing.Point(218, 65)
        Me.O_Clipboard.Name = "O_Clipboard"
        Me.O_Clipboard.Size = New System.Drawing.Size(191, 17)
        Me.O_Clipboard.TabIndex = 306
        Me.O_Clipboard.Text = "In den Windows-Zwischenspeicher"
        Me.O_Clipboard.UseVisualStyleBackColor = True
        '
        'VB
        '
        Me.VB.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.VB.deutsch = True
        Me.VB.gefunden = True
        Me.VB.Location = New System.Drawing.Point(26, 105)
        Me.VB.Name = "VB"
        Me.VB.pathOk = True
        Me.VB.Size = New System.Drawing.Size(402, 206)
        Me.VB.TabIndex = 302
        Me.VB.treefehler = ""
        Me.VB.treepath = "C:\"
        Me.VB.treeuser = False
        '
        'Ausgeben
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(435, 357)
        Me.ControlBox = False
        Me.Controls.Add(Me.O_Clipboard)
        Me.Controls.Add(Me.O_Nutzerpfad)
        Me.Controls.Add(Me.O_AufDesktop)
        Me.Controls.Add(Me.Abbruch)
        Me.Controls.Add(Me.FileName)
        Me.Controls.Add(Me.O_PfadGleich)
        Me.Controls.Add(Me.O_Überschreiben)
        Me.Controls.Add(Me.O_AllesFestlegen)
        Me.Controls.Add(Me.Speichern)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.VB)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "Ausgeben"
        Me.Text = "Ausgeben"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FileName As System.Windows.Forms.TextBox
    Friend WithEvents O_PfadGleich As System.Windows.Forms.RadioButton
    Friend WithEvents O_Überschreiben As System.Windows.Forms.RadioButton
    Friend WithEvents O_AllesFestlegen As System.Windows.Forms.RadioButton
    Friend WithEvents Speichern As System.Windows.Forms.Button
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents VB As Verzeichnisbaum
    Friend WithEvents Abbruch As System.Windows.Forms.Button
    Friend WithEvents O_AufDesktop As System.Windows.Forms.RadioButton
    Friend WithEvents O_Nutzerpfad As System.Windows.Forms.RadioButton
    Friend WithEvents O_Clipboard As System.Windows.Forms.RadioButton
End Class
