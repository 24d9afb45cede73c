<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Entscheiden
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
        Me.Kommentar = New System.Windows.Forms.Label
        Me.Nein = New System.Windows.Forms.Button
        Me.Ja = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Kommentar
        '
        Me.Kommentar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Kommentar.Location = New System.Drawing.Point(61, 14)
        Me.Kommentar.Name = "Kommentar"
        Me.Kommentar.Size = New System.Drawing.Size(267, 54)
        Me.Kommentar.TabIndex = 296
        Me.Kommentar.Text = "Label1"
        Me.Kommentar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Nein
        '
        Me.Nein.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Nein.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Nein.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Nein.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Nein.Image = My.Resources.Resources.ButtonCyan
        Me.Nein.Location = New System.Drawing.Point(246, 92)
        Me.Nein.Name = "Nein"
        Me.Nein.Size = New System.Drawing.Size(79, 22)
        Me.Nein.TabIndex = 2
        Me.Nein.Text = "Nein"
        Me.Nein.UseVisualStyleBackColor = False
        '
        'Ja
        '
        Me.Ja.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Ja.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Ja.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Ja.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Ja.Image = My.Resources.Resources.ButtonCyan
        Me.Ja.Location = New System.Drawing.Point(161, 92)
        Me.Ja.Name = "Ja"
        Me.Ja.Size = New System.Drawing.Size(79, 22)
        Me.Ja.TabIndex = 1
        Me.Ja.Text = "Ja"
        Me.Ja.UseVisualStyleBackColor = False
        '
        'Entscheiden
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.BackgroundImage = My.Resources.Resources.EntscheidenBack
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(342, 125)
        Me.ControlBox = False
        Me.Controls.Add(Me.Kommentar)
        Me.Controls.Add(Me.Nein)
        Me.Controls.Add(Me.Ja)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Entscheiden"
        Me.Text = "Entscheidung"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Nein As System.Windows.Forms.Button
    Friend WithEvents Ja As System.Windows.Forms.Button
    Friend WithEvents Kommentar As System.Windows.Forms.Label
End Class
