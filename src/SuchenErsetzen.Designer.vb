<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class SuchenErsetzen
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
    Friend WithEvents B_Suchen As System.Windows.Forms.Button
    Friend WithEvents B_Schließen As System.Windows.Forms.Button
    Friend WithEvents Suchtext As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Ersatztext As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents B_NeuStarten As System.Windows.Forms.Button
    Friend WithEvents C_GroßKlein As System.Windows.Forms.CheckBox
    Friend WithEvents C_GanzeWorte As System.Windows.Forms.CheckBox
    Friend WithEvents B_Ersetzen As System.Windows.Forms.Button
    Friend WithEvents B_AlleErsetzen As System.Windows.Forms.Button
    Friend WithEvents B_Tauschen As System.Windows.Forms.Button
    Friend WithEvents O_Vorwärts As System.Windows.Forms.RadioButton
    Friend WithEvents O_Rückwärts As System.Windows.Forms.RadioButton

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SuchenErsetzen))
        Me.B_Suchen = New System.Windows.Forms.Button()
        Me.B_Schließen = New System.Windows.Forms.Button()
        Me.Suchtext = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Ersatztext = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.B_NeuStarten = New System.Windows.Forms.Button()
        Me.C_GroßKlein = New System.Windows.Forms.CheckBox()
        Me.C_GanzeWorte = New System.Windows.Forms.CheckBox()
        Me.B_Ersetzen = New System.Windows.Forms.Button()
        Me.B_AlleErsetzen = New System.Windows.Forms.Button()
        Me.B_Tauschen = New System.Windows.Forms.Button()
        Me.O_Vorwärts = New System.Windows.Forms.RadioButton()
        Me.O_Rückwärts = New System.Windows.Forms.RadioButton()
        Me.SuspendLayout()
        '
        'B_Suchen
        '
        Me.B_Suchen.Image = CType(resources.GetObject("B_Suchen.Image"), System.Drawing.Image)
        Me.B_Suchen.Location = New System.Drawing.Point(34, 122)
        Me.B_Suchen.Name = "B_Suchen"
        Me.B_Suchen.Size = New System.Drawing.Size(90, 25)
        Me.B_Suchen.TabIndex = 6
        Me.B_Suchen.Text = "Suchen"
        Me.B_Suchen.UseVisualStyleBackColor = True
        '
        'B_Schließen
        '
        Me.B_Schließen.Image = My.Resources.ButtonCyan
        Me.B_Schließen.Location = New System.Drawing.Point(307, 212)
        Me.B_Schließen.Name = "B_Schließen"
        Me.B_Schließen.Size = New System.Drawing.Size(90, 25)
        Me.B_Schließen.TabIndex = 12
        Me.B_Schließen.Text = "Schließen"
        Me.B_Schließen.UseVisualStyleBackColor = True
        '
        'Suchtext
        '
        Me.Suchtext.Location = New System.Drawing.Point(115, 29)
        Me.Suchtext.Name = "Suchtext"
        Me.Suchtext.Size = New System.Drawing.Size(282, 20)
        Me.Suchtext.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(31, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(69, 28)
        Me.Label1.TabIndex = 306
        Me.Label1.Text = "Suchen"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Ersatztext
        '
        Me.Ersatztext.Location = New System.Drawing.Point(115, 171)
        Me.Ersatztext.Name = "Ersatztext"
        Me.Ersatztext.Size = New System.Drawing.Size(282, 20)
        Me.Ersatztext.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(31, 166)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(69, 28)
        Me.Label2.TabIndex = 308
        Me.Label2.Text = "Ersetzen"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'B_NeuStarten
        '
        Me.B_NeuStarten.Image = CType(resources.GetObject("B_NeuStarten.Image"), System.Drawing.Image)
        Me.B_NeuStarten.Location = New System.Drawing.Point(125, 122)
        Me.B_NeuStarten.Name = "B_NeuStarten"
        Me.B_NeuStarten.Size = New System.Drawing.Size(90, 25)
        Me.B_NeuStarten.TabIndex = 7
        Me.B_NeuStarten.Text = "Neu starten"
        Me.B_NeuStarten.UseVisualStyleBackColor = True
        '
        'C_GroßKlein
        '
        Me.C_GroßKlein.AutoSize = True
        Me.C_GroßKlein.Location = New System.Drawing.Point(34, 64)
        Me.C_GroßKlein.Name = "C_GroßKlein"
        Me.C_GroßKlein.Size = New System.Drawing.Size(153, 17)
        Me.C_GroßKlein.TabIndex = 2
        Me.C_GroßKlein.Text = "Groß / Klein unterscheiden"
        Me.C_GroßKlein.UseVisualStyleBackColor = True
        '
        'C_GanzeWorte
        '
        Me.C_GanzeWorte.AutoSize = True
        Me.C_GanzeWorte.Location = New System.Drawing.Point(34, 87)
        Me.C_GanzeWorte.Name = "C_GanzeWorte"
        Me.C_GanzeWorte.Size = New System.Drawing.Size(145, 17)
        Me.C_GanzeWorte.TabIndex = 3
        Me.C_GanzeWorte.Text = "Nur ganze Worte suchen"
        Me.C_GanzeWorte.UseVisualStyleBackColor = True
        '
        'B_Ersetzen
        '
        Me.B_Ersetzen.Image = CType(resources.GetObject("B_Ersetzen.Image"), System.Drawing.Image)
        Me.B_Ersetzen.Location = New System.Drawing.Point(34, 212)
        Me.B_Ersetzen.Name = "B_Ersetzen"
        Me.B_Ersetzen.Size = New System.Drawing.Size(90, 25)
        Me.B_Ersetzen.TabIndex = 9
        Me.B_Ersetzen.Text = "Ersetzen"
        Me.B_Ersetzen.UseVisualStyleBackColor = True
        '
        'B_AlleErsetzen
        '
        Me.B_AlleErsetzen.Image = CType(resources.GetObject("B_AlleErsetzen.Image"), System.Drawing.Image)
        Me.B_AlleErsetzen.Location = New System.Drawing.Point(125, 212)
        Me.B_AlleErsetzen.Name = "B_AlleErsetzen"
        Me.B_AlleErsetzen.Size = New System.Drawing.Size(90, 25)
        Me.B_AlleErsetzen.TabIndex = 10
        Me.B_AlleErsetzen.Text = "Alle ersetzen"
        Me.B_AlleErsetzen.UseVisualStyleBackColor = True
        '
        'B_Tauschen
        '
        Me.B_Tauschen.Image = My.Resources.ButtonOcker
        Me.B_Tauschen.Location = New System.Drawing.Point(266, 119)
        Me.B_Tauschen.Name = "B_Tauschen"
        Me.B_Tauschen.Size = New System.Drawing.Size(131, 28)
        Me.B_Tauschen.TabIndex = 11
        Me.B_Tauschen.Text = "Suchen <=> Ersetzen"
        Me.B_Tauschen.UseVisualStyleBackColor = True
        '
        'O_Vorwärts
        '
        Me.O_Vorwärts.AutoSize = True
        Me.O_Vorwärts.Checked = True
        Me.O_Vorwärts.Location = New System.Drawing.Point(266, 64)
        Me.O_Vorwärts.Name = "O_Vorwärts"
        Me.O_Vorwärts.Size = New System.Drawing.Size(104, 17)
        Me.O_Vorwärts.TabIndex = 4
        Me.O_Vorwärts.TabStop = True
        Me.O_Vorwärts.Text = "Vorwärts suchen"
        Me.O_Vorwärts.UseVisualStyleBackColor = True
        '
        'O_Rückwärts
        '
        Me.O_Rückwärts.AutoSize = True
        Me.O_Rückwärts.Location = New System.Drawing.Point(266, 86)
        Me.O_Rückwärts.Name = "O_Rückwärts"
        Me.O_Rückwärts.Size = New System.Drawing.Size(114, 17)
        Me.O_Rückwärts.TabIndex = 5
        Me.O_Rückwärts.Text = "Rückwärts suchen"
        Me.O_Rückwärts.UseVisualStyleBackColor = True
        '
        'SuchenErsetzen
        '
        Me.AcceptButton = Me.B_Suchen
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(435, 265)
        Me.ControlBox = False
        Me.Controls.Add(Me.O_Rückwärts)
        Me.Controls.Add(Me.O_Vorwärts)
        Me.Controls.Add(Me.B_Tauschen)
        Me.Controls.Add(Me.B_AlleErsetzen)
        Me.Controls.Add(Me.B_Ersetzen)
        Me.Controls.Add(Me.C_GanzeWorte)
        Me.Controls.Add(Me.C_GroßKlein)
        Me.Controls.Add(Me.B_NeuStarten)
        Me.Controls.Add(Me.Ersatztext)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Suchtext)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.B_Suchen)
        Me.Controls.Add(Me.B_Schließen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "SuchenErsetzen"
        Me.Text = "Suchen / Ersetzen"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
