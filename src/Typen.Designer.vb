<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Typen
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
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Typen))
        DataGridViewCellStyle14 = New System.Windows.Forms.DataGridViewCellStyle
        Me.Grid = New System.Windows.Forms.DataGridView
        Me.B_Neu = New System.Windows.Forms.Button
        Me.B_Löschen = New System.Windows.Forms.Button
        Me.ButtonPanel = New System.Windows.Forms.Panel
        Me.Dateityp = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Prototyp = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.Aktiviert = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Verknüpft = New System.Windows.Forms.DataGridViewCheckBoxColumn
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ButtonPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'Grid
        '
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.AllowUserToResizeRows = False
        Me.Grid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Grid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Dateityp, Me.Prototyp, Me.Aktiviert, Me.Verknüpft})
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Grid.DefaultCellStyle = DataGridViewCellStyle15
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Top
        Me.Grid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.Grid.Location = New System.Drawing.Point(0, 0)
        Me.Grid.MultiSelect = False
        Me.Grid.Name = "Grid"
        Me.Grid.RowHeadersVisible = False
        Me.Grid.RowHeadersWidth = 25
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.Grid.RowsDefaultCellStyle = DataGridViewCellStyle16
        Me.Grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.Grid.Size = New System.Drawing.Size(296, 567)
        Me.Grid.TabIndex = 0
        '
        'B_Neu
        '
        Me.B_Neu.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.B_Neu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.B_Neu.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.B_Neu.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.B_Neu.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.B_Neu.Image = CType(resources.GetObject("B_Neu.Image"), System.Drawing.Image)
        Me.B_Neu.Location = New System.Drawing.Point(26, 4)
        Me.B_Neu.Margin = New System.Windows.Forms.Padding(2)
        Me.B_Neu.Name = "B_Neu"
        Me.B_Neu.Size = New System.Drawing.Size(110, 25)
        Me.B_Neu.TabIndex = 6
        Me.B_Neu.Text = "Neuer Dateityp"
        Me.B_Neu.UseVisualStyleBackColor = False
        '
        'B_Löschen
        '
        Me.B_Löschen.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.B_Löschen.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.B_Löschen.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.B_Löschen.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.B_Löschen.Image = CType(resources.GetObject("B_Löschen.Image"), System.Drawing.Image)
        Me.B_Löschen.Location = New System.Drawing.Point(156, 4)
        Me.B_Löschen.Margin = New System.Windows.Forms.Padding(2)
        Me.B_Löschen.Name = "B_Löschen"
        Me.B_Löschen.Size = New System.Drawing.Size(110, 25)
        Me.B_Löschen.TabIndex = 7
        Me.B_Löschen.Text = "Dateityp löschen"
        Me.B_Löschen.UseVisualStyleBackColor = False
        '
        'ButtonPanel
        '
        Me.ButtonPanel.Controls.Add(Me.B_Löschen)
        Me.ButtonPanel.Controls.Add(Me.B_Neu)
        Me.ButtonPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonPanel.Location = New System.Drawing.Point(0, 567)
        Me.ButtonPanel.Name = "ButtonPanel"
        Me.ButtonPanel.Size = New System.Drawing.Size(296, 33)
        Me.ButtonPanel.TabIndex = 8
        '
        'Dateityp
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dateityp.DefaultCellStyle = DataGridViewCellStyle14
        Me.Dateityp.HeaderText = "Dateityp"
        Me.Dateityp.Name = "Dateityp"
        Me.Dateityp.Width = 70
        '
        'Prototyp
        '
        Me.Prototyp.HeaderText = "Prototyp"
        Me.Prototyp.Items.AddRange(New Object() {"Pixel", "WebV", "Media", "Sound", "Text"})
        Me.Prototyp.Name = "Prototyp"
        Me.Prototyp.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Prototyp.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Prototyp.Width = 70
        '
        'Aktiviert
        '
        Me.Aktiviert.HeaderText = "Aktiviert"
        Me.Aktiviert.Name = "Aktiviert"
        Me.Aktiviert.ReadOnly = True
        Me.Aktiviert.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Aktiviert.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Aktiviert.Width = 68
        '
        'Verknüpft
        '
        Me.Verknüpft.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Verknüpft.HeaderText = "Verknüpft"
        Me.Verknüpft.Name = "Verknüpft"
        '
        'Typen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(296, 600)
        Me.Controls.Add(Me.ButtonPanel)
        Me.Controls.Add(Me.Grid)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(312, 1000)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(312, 100)
        Me.Name = "Typen"
        Me.ShowInTaskbar = False
        Me.Text = "Dateitypen"
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ButtonPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Grid As System.Windows.Forms.DataGridView
    Friend WithEvents B_Neu As System.Windows.Forms.Button
    Friend WithEvents B_Löschen As System.Windows.Forms.Button
    Friend WithEvents ButtonPanel As System.Windows.Forms.Panel
    Friend WithEvents Dateityp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Prototyp As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Aktiviert As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Verknüpft As System.Windows.Forms.DataGridViewCheckBoxColumn
End Class
