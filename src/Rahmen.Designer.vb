Partial Class Rahmen
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Rahmen))
        Me.M_Slideshow = New System.Windows.Forms.Panel()
        Me.WinSize = New System.Windows.Forms.PictureBox()
        Me.Zurück = New System.Windows.Forms.PictureBox()
        Me.Intervall = New System.Windows.Forms.TextBox()
        Me.Status = New System.Windows.Forms.Label()
        Me.Mode = New System.Windows.Forms.PictureBox()
        Me.Vorwärts = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SlideGrid = New System.Windows.Forms.DataGridView()
        Me.Nr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.myName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TestToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WBC = New System.Windows.Forms.WebBrowser()
        Me.RTB = New System.Windows.Forms.RichTextBox()
        Me.M_RTF = New System.Windows.Forms.Panel()
        Me.P_Underline = New System.Windows.Forms.PictureBox()
        Me.P_Right = New System.Windows.Forms.PictureBox()
        Me.P_Center = New System.Windows.Forms.PictureBox()
        Me.P_Left = New System.Windows.Forms.PictureBox()
        Me.P_Highlight = New System.Windows.Forms.PictureBox()
        Me.P_FontColor = New System.Windows.Forms.PictureBox()
        Me.P_Minus = New System.Windows.Forms.PictureBox()
        Me.P_Plus = New System.Windows.Forms.PictureBox()
        Me.P_Italic = New System.Windows.Forms.PictureBox()
        Me.P_Bold = New System.Windows.Forms.PictureBox()
        Me.P_Fonts = New System.Windows.Forms.PictureBox()
        Me.M_TXT = New System.Windows.Forms.Panel()
        Me.Löschen = New System.Windows.Forms.PictureBox()
        Me.Ausschneiden = New System.Windows.Forms.PictureBox()
        Me.Kopieren = New System.Windows.Forms.PictureBox()
        Me.Einfügen = New System.Windows.Forms.PictureBox()
        Me.Undo = New System.Windows.Forms.PictureBox()
        Me.ReDo = New System.Windows.Forms.PictureBox()
        Me.Ersetzen = New System.Windows.Forms.PictureBox()
        Me.Speichern = New System.Windows.Forms.PictureBox()
        Me.Schriften = New System.Windows.Forms.ListBox()
        Me.M_PIX = New System.Windows.Forms.Panel()
        Me.Pinsel = New System.Windows.Forms.PictureBox()
        Me.Retusche = New System.Windows.Forms.PictureBox()
        Me.Rotation = New System.Windows.Forms.PictureBox()
        Me.Resolution = New System.Windows.Forms.PictureBox()
        Me.Grauwerte = New System.Windows.Forms.PictureBox()
        Me.Invertieren = New System.Windows.Forms.PictureBox()
        Me.LöschenP = New System.Windows.Forms.PictureBox()
        Me.Ori = New System.Windows.Forms.PictureBox()
        Me.Neu = New System.Windows.Forms.PictureBox()
        Me.Zuschneiden = New System.Windows.Forms.PictureBox()
        Me.Verbessern = New System.Windows.Forms.PictureBox()
        Me.SpeichernP = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.WMP = New AxWMPLib.AxWindowsMediaPlayer()
        Me.PageSetup = New System.Windows.Forms.PageSetupDialog()
        Me.M_DEL = New System.Windows.Forms.Panel()
        Me.LöschenX = New System.Windows.Forms.PictureBox()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Label8a = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Anzeige = New System.Windows.Forms.PictureBox()
        Me.PBX = New System.Windows.Forms.PictureBox()
        Me.MausKo = New System.Windows.Forms.TextBox()
        Me.M_Slideshow.SuspendLayout()
        CType(Me.WinSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Zurück, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Mode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Vorwärts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SlideGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.M_RTF.SuspendLayout()
        CType(Me.P_Underline, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.P_Right, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.P_Center, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.P_Left, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.P_Highlight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.P_FontColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.P_Minus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.P_Plus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.P_Italic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.P_Bold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.P_Fonts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.M_TXT.SuspendLayout()
        CType(Me.Löschen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ausschneiden, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Kopieren, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Einfügen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Undo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReDo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ersetzen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Speichern, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.M_PIX.SuspendLayout()
        CType(Me.Pinsel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Retusche, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Rotation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Resolution, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grauwerte, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Invertieren, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LöschenP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ori, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Neu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Zuschneiden, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Verbessern, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpeichernP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WMP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.M_DEL.SuspendLayout()
        CType(Me.LöschenX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Anzeige, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'M_Slideshow
        '
        Me.M_Slideshow.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.M_Slideshow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.M_Slideshow.Controls.Add(Me.WinSize)
        Me.M_Slideshow.Controls.Add(Me.Zurück)
        Me.M_Slideshow.Controls.Add(Me.Intervall)
        Me.M_Slideshow.Controls.Add(Me.Status)
        Me.M_Slideshow.Controls.Add(Me.Mode)
        Me.M_Slideshow.Controls.Add(Me.Vorwärts)
        Me.M_Slideshow.Location = New System.Drawing.Point(4, 569)
        Me.M_Slideshow.Name = "M_Slideshow"
        Me.M_Slideshow.Size = New System.Drawing.Size(220, 30)
        Me.M_Slideshow.TabIndex = 12
        '
        'WinSize
        '
        Me.WinSize.Image = My.Resources.Resources.Ful
        Me.WinSize.Location = New System.Drawing.Point(192, 0)
        Me.WinSize.Name = "WinSize"
        Me.WinSize.Size = New System.Drawing.Size(28, 28)
        Me.WinSize.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.WinSize.TabIndex = 172
        Me.WinSize.TabStop = False
        '
        'Zurück
        '
        Me.Zurück.ErrorImage = My.Resources.Resources.Zur
        Me.Zurück.Image = My.Resources.Resources.Zur
        Me.Zurück.Location = New System.Drawing.Point(0, 0)
        Me.Zurück.Name = "Zurück"
        Me.Zurück.Size = New System.Drawing.Size(28, 28)
        Me.Zurück.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Zurück.TabIndex = 5
        Me.Zurück.TabStop = False
        '
        'Intervall
        '
        Me.Intervall.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Intervall.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Intervall.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Intervall.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Intervall.Location = New System.Drawing.Point(130, 4)
        Me.Intervall.Name = "Intervall"
        Me.Intervall.Size = New System.Drawing.Size(30, 19)
        Me.Intervall.TabIndex = 9
        Me.Intervall.Text = "85"
        Me.Intervall.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Status
        '
        Me.Status.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Status.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Status.Location = New System.Drawing.Point(29, 4)
        Me.Status.Name = "Status"
        Me.Status.Size = New System.Drawing.Size(68, 20)
        Me.Status.TabIndex = 8
        Me.Status.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Mode
        '
        Me.Mode.Image = My.Resources.Resources.Aut
        Me.Mode.Location = New System.Drawing.Point(164, 0)
        Me.Mode.Name = "Mode"
        Me.Mode.Size = New System.Drawing.Size(28, 28)
        Me.Mode.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Mode.TabIndex = 6
        Me.Mode.TabStop = False
        '
        'Vorwärts
        '
        Me.Vorwärts.Image = My.Resources.Resources.Vor
        Me.Vorwärts.Location = New System.Drawing.Point(98, 0)
        Me.Vorwärts.Name = "Vorwärts"
        Me.Vorwärts.Size = New System.Drawing.Size(28, 28)
        Me.Vorwärts.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Vorwärts.TabIndex = 4
        Me.Vorwärts.TabStop = False
        '
        'SlideGrid
        '
        Me.SlideGrid.AllowUserToAddRows = False
        Me.SlideGrid.AllowUserToDeleteRows = False
        Me.SlideGrid.AllowUserToResizeColumns = False
        Me.SlideGrid.AllowUserToResizeRows = False
        Me.SlideGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.SlideGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Nr, Me.myName})
        Me.SlideGrid.Location = New System.Drawing.Point(26, 25)
        Me.SlideGrid.Name = "SlideGrid"
        Me.SlideGrid.RowHeadersVisible = False
        Me.SlideGrid.Size = New System.Drawing.Size(338, 67)
        Me.SlideGrid.TabIndex = 169
        Me.SlideGrid.Visible = False
        '
        'Nr
        '
        Me.Nr.HeaderText = "Lfd. Nr"
        Me.Nr.Name = "Nr"
        Me.Nr.Width = 70
        '
        'myName
        '
        Me.myName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.myName.HeaderText = "Vollständiger Dateiname"
        Me.myName.Name = "myName"
        '
        'Timer1
        '
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TestToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(96, 26)
        '
        'TestToolStripMenuItem
        '
        Me.TestToolStripMenuItem.Name = "TestToolStripMenuItem"
        Me.TestToolStripMenuItem.Size = New System.Drawing.Size(95, 22)
        Me.TestToolStripMenuItem.Text = "Test"
        '
        'WBC
        '
        Me.WBC.IsWebBrowserContextMenuEnabled = False
        Me.WBC.Location = New System.Drawing.Point(564, 224)
        Me.WBC.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WBC.Name = "WBC"
        Me.WBC.Size = New System.Drawing.Size(200, 150)
        Me.WBC.TabIndex = 170
        '
        'RTB
        '
        Me.RTB.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RTB.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RTB.Location = New System.Drawing.Point(563, 35)
        Me.RTB.Name = "RTB"
        Me.RTB.Size = New System.Drawing.Size(200, 150)
        Me.RTB.TabIndex = 173
        Me.RTB.Text = ""
        '
        'M_RTF
        '
        Me.M_RTF.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.M_RTF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.M_RTF.Controls.Add(Me.P_Underline)
        Me.M_RTF.Controls.Add(Me.P_Right)
        Me.M_RTF.Controls.Add(Me.P_Center)
        Me.M_RTF.Controls.Add(Me.P_Left)
        Me.M_RTF.Controls.Add(Me.P_Highlight)
        Me.M_RTF.Controls.Add(Me.P_FontColor)
        Me.M_RTF.Controls.Add(Me.P_Minus)
        Me.M_RTF.Controls.Add(Me.P_Plus)
        Me.M_RTF.Controls.Add(Me.P_Italic)
        Me.M_RTF.Controls.Add(Me.P_Bold)
        Me.M_RTF.Controls.Add(Me.P_Fonts)
        Me.M_RTF.Location = New System.Drawing.Point(3, 498)
        Me.M_RTF.Name = "M_RTF"
        Me.M_RTF.Size = New System.Drawing.Size(305, 30)
        Me.M_RTF.TabIndex = 175
        Me.M_RTF.Visible = False
        '
        'P_Underline
        '
        Me.P_Underline.Image = My.Resources.Resources.I_Underline
        Me.P_Underline.Location = New System.Drawing.Point(86, 0)
        Me.P_Underline.Name = "P_Underline"
        Me.P_Underline.Size = New System.Drawing.Size(28, 28)
        Me.P_Underline.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.P_Underline.TabIndex = 12
        Me.P_Underline.TabStop = False
        '
        'P_Right
        '
        Me.P_Right.Image = My.Resources.Resources.I_Right
        Me.P_Right.Location = New System.Drawing.Point(276, 0)
        Me.P_Right.Name = "P_Right"
        Me.P_Right.Size = New System.Drawing.Size(28, 28)
        Me.P_Right.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.P_Right.TabIndex = 11
        Me.P_Right.TabStop = False
        '
        'P_Center
        '
        Me.P_Center.Image = My.Resources.Resources.I_Center
        Me.P_Center.Location = New System.Drawing.Point(249, 0)
        Me.P_Center.Name = "P_Center"
        Me.P_Center.Size = New System.Drawing.Size(28, 28)
        Me.P_Center.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.P_Center.TabIndex = 10
        Me.P_Center.TabStop = False
        '
        'P_Left
        '
        Me.P_Left.Image = My.Resources.Resources.I_Left
        Me.P_Left.Location = New System.Drawing.Point(223, 0)
        Me.P_Left.Name = "P_Left"
        Me.P_Left.Size = New System.Drawing.Size(28, 28)
        Me.P_Left.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.P_Left.TabIndex = 9
        Me.P_Left.TabStop = False
        '
        'P_Highlight
        '
        Me.P_Highlight.Image = My.Resources.Resources.I_Highlight
        Me.P_Highlight.Location = New System.Drawing.Point(196, 0)
        Me.P_Highlight.Name = "P_Highlight"
        Me.P_Highlight.Size = New System.Drawing.Size(28, 28)
        Me.P_Highlight.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.P_Highlight.TabIndex = 8
        Me.P_Highlight.TabStop = False
        '
        'P_FontColor
        '
        Me.P_FontColor.Image = My.Resources.Resources.I_FontColor
        Me.P_FontColor.Location = New System.Drawing.Point(169, 0)
        Me.P_FontColor.Name = "P_FontColor"
        Me.P_FontColor.Size = New System.Drawing.Size(28, 28)
        Me.P_FontColor.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.P_FontColor.TabIndex = 7
        Me.P_FontColor.TabStop = False
        '
        'P_Minus
        '
        Me.P_Minus.Image = My.Resources.Resources.I_Minus
        Me.P_Minus.Location = New System.Drawing.Point(141, 0)
        Me.P_Minus.Name = "P_Minus"
        Me.P_Minus.Size = New System.Drawing.Size(28, 28)
        Me.P_Minus.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.P_Minus.TabIndex = 6
        Me.P_Minus.TabStop = False
        '
        'P_Plus
        '
        Me.P_Plus.Image = My.Resources.Resources.I_Plus
        Me.P_Plus.Location = New System.Drawing.Point(114, 0)
        Me.P_Plus.Name = "P_Plus"
        Me.P_Plus.Size = New System.Drawing.Size(28, 28)
        Me.P_Plus.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.P_Plus.TabIndex = 5
        Me.P_Plus.TabStop = False
        '
        'P_Italic
        '
        Me.P_Italic.Image = My.Resources.Resources.I_Italic
        Me.P_Italic.Location = New System.Drawing.Point(57, 0)
        Me.P_Italic.Name = "P_Italic"
        Me.P_Italic.Size = New System.Drawing.Size(28, 28)
        Me.P_Italic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.P_Italic.TabIndex = 4
        Me.P_Italic.TabStop = False
        '
        'P_Bold
        '
        Me.P_Bold.Image = My.Resources.Resources.I_Bold1
        Me.P_Bold.Location = New System.Drawing.Point(30, 0)
        Me.P_Bold.Name = "P_Bold"
        Me.P_Bold.Size = New System.Drawing.Size(28, 28)
        Me.P_Bold.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.P_Bold.TabIndex = 3
        Me.P_Bold.TabStop = False
        '
        'P_Fonts
        '
        Me.P_Fonts.Image = My.Resources.Resources.I_Fonts
        Me.P_Fonts.Location = New System.Drawing.Point(1, 0)
        Me.P_Fonts.Name = "P_Fonts"
        Me.P_Fonts.Size = New System.Drawing.Size(28, 28)
        Me.P_Fonts.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.P_Fonts.TabIndex = 2
        Me.P_Fonts.TabStop = False
        '
        'M_TXT
        '
        Me.M_TXT.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.M_TXT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.M_TXT.Controls.Add(Me.Löschen)
        Me.M_TXT.Controls.Add(Me.Ausschneiden)
        Me.M_TXT.Controls.Add(Me.Kopieren)
        Me.M_TXT.Controls.Add(Me.Einfügen)
        Me.M_TXT.Controls.Add(Me.Undo)
        Me.M_TXT.Controls.Add(Me.ReDo)
        Me.M_TXT.Controls.Add(Me.Ersetzen)
        Me.M_TXT.Controls.Add(Me.Speichern)
        Me.M_TXT.Location = New System.Drawing.Point(3, 533)
        Me.M_TXT.Name = "M_TXT"
        Me.M_TXT.Size = New System.Drawing.Size(222, 30)
        Me.M_TXT.TabIndex = 176
        Me.M_TXT.Visible = False
        '
        'Löschen
        '
        Me.Löschen.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Löschen.Image = My.Resources.Resources.Trash
        Me.Löschen.Location = New System.Drawing.Point(164, 0)
        Me.Löschen.Name = "Löschen"
        Me.Löschen.Size = New System.Drawing.Size(28, 28)
        Me.Löschen.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Löschen.TabIndex = 7
        Me.Löschen.TabStop = False
        '
        'Ausschneiden
        '
        Me.Ausschneiden.Image = My.Resources.Resources.Ausschneiden
        Me.Ausschneiden.Location = New System.Drawing.Point(0, 0)
        Me.Ausschneiden.Name = "Ausschneiden"
        Me.Ausschneiden.Size = New System.Drawing.Size(28, 28)
        Me.Ausschneiden.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Ausschneiden.TabIndex = 6
        Me.Ausschneiden.TabStop = False
        '
        'Kopieren
        '
        Me.Kopieren.Image = My.Resources.Resources.Kopieren
        Me.Kopieren.Location = New System.Drawing.Point(27, 0)
        Me.Kopieren.Name = "Kopieren"
        Me.Kopieren.Size = New System.Drawing.Size(28, 28)
        Me.Kopieren.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Kopieren.TabIndex = 5
        Me.Kopieren.TabStop = False
        '
        'Einfügen
        '
        Me.Einfügen.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Einfügen.Image = My.Resources.Resources.Einfügen
        Me.Einfügen.Location = New System.Drawing.Point(54, 0)
        Me.Einfügen.Name = "Einfügen"
        Me.Einfügen.Size = New System.Drawing.Size(28, 28)
        Me.Einfügen.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Einfügen.TabIndex = 4
        Me.Einfügen.TabStop = False
        '
        'Undo
        '
        Me.Undo.Image = My.Resources.Resources.undo_icon
        Me.Undo.Location = New System.Drawing.Point(81, 0)
        Me.Undo.Name = "Undo"
        Me.Undo.Size = New System.Drawing.Size(28, 28)
        Me.Undo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Undo.TabIndex = 3
        Me.Undo.TabStop = False
        '
        'ReDo
        '
        Me.ReDo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ReDo.Image = My.Resources.Resources.redo_icon
        Me.ReDo.Location = New System.Drawing.Point(109, 0)
        Me.ReDo.Name = "ReDo"
        Me.ReDo.Size = New System.Drawing.Size(28, 28)
        Me.ReDo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ReDo.TabIndex = 2
        Me.ReDo.TabStop = False
        '
        'Ersetzen
        '
        Me.Ersetzen.Image = My.Resources.Resources.Ersetzen
        Me.Ersetzen.Location = New System.Drawing.Point(136, 0)
        Me.Ersetzen.Name = "Ersetzen"
        Me.Ersetzen.Size = New System.Drawing.Size(28, 28)
        Me.Ersetzen.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Ersetzen.TabIndex = 1
        Me.Ersetzen.TabStop = False
        '
        'Speichern
        '
        Me.Speichern.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Speichern.Image = My.Resources.Resources.Save
        Me.Speichern.Location = New System.Drawing.Point(191, 0)
        Me.Speichern.Name = "Speichern"
        Me.Speichern.Size = New System.Drawing.Size(28, 28)
        Me.Speichern.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Speichern.TabIndex = 0
        Me.Speichern.TabStop = False
        '
        'Schriften
        '
        Me.Schriften.AllowDrop = True
        Me.Schriften.BackColor = System.Drawing.SystemColors.Window
        Me.Schriften.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Schriften.FormattingEnabled = True
        Me.Schriften.Location = New System.Drawing.Point(26, 231)
        Me.Schriften.Name = "Schriften"
        Me.Schriften.Size = New System.Drawing.Size(170, 106)
        Me.Schriften.Sorted = True
        Me.Schriften.TabIndex = 179
        Me.Schriften.Visible = False
        '
        'M_PIX
        '
        Me.M_PIX.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.M_PIX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.M_PIX.Controls.Add(Me.Pinsel)
        Me.M_PIX.Controls.Add(Me.Retusche)
        Me.M_PIX.Controls.Add(Me.Rotation)
        Me.M_PIX.Controls.Add(Me.Resolution)
        Me.M_PIX.Controls.Add(Me.Grauwerte)
        Me.M_PIX.Controls.Add(Me.Invertieren)
        Me.M_PIX.Controls.Add(Me.LöschenP)
        Me.M_PIX.Controls.Add(Me.Ori)
        Me.M_PIX.Controls.Add(Me.Neu)
        Me.M_PIX.Controls.Add(Me.Zuschneiden)
        Me.M_PIX.Controls.Add(Me.Verbessern)
        Me.M_PIX.Controls.Add(Me.SpeichernP)
        Me.M_PIX.Location = New System.Drawing.Point(3, 464)
        Me.M_PIX.Name = "M_PIX"
        Me.M_PIX.Size = New System.Drawing.Size(334, 30)
        Me.M_PIX.TabIndex = 177
        Me.M_PIX.Visible = False
        '
        'Pinsel
        '
        Me.Pinsel.Image = My.Resources.Resources.Pinsel
        Me.Pinsel.Location = New System.Drawing.Point(165, 0)
        Me.Pinsel.Name = "Pinsel"
        Me.Pinsel.Size = New System.Drawing.Size(28, 28)
        Me.Pinsel.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pinsel.TabIndex = 188
        Me.Pinsel.TabStop = False
        '
        'Retusche
        '
        Me.Retusche.Image = My.Resources.Resources.Retusche
        Me.Retusche.Location = New System.Drawing.Point(136, 0)
        Me.Retusche.Name = "Retusche"
        Me.Retusche.Size = New System.Drawing.Size(28, 28)
        Me.Retusche.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Retusche.TabIndex = 187
        Me.Retusche.TabStop = False
        '
        'Rotation
        '
        Me.Rotation.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Rotation.Image = My.Resources.Resources.Drehen
        Me.Rotation.Location = New System.Drawing.Point(0, 0)
        Me.Rotation.Name = "Rotation"
        Me.Rotation.Size = New System.Drawing.Size(28, 28)
        Me.Rotation.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Rotation.TabIndex = 186
        Me.Rotation.TabStop = False
        '
        'Resolution
        '
        Me.Resolution.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Resolution.Image = My.Resources.Resources.Auflösung
        Me.Resolution.Location = New System.Drawing.Point(27, 0)
        Me.Resolution.Name = "Resolution"
        Me.Resolution.Size = New System.Drawing.Size(28, 28)
        Me.Resolution.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Resolution.TabIndex = 185
        Me.Resolution.TabStop = False
        '
        'Grauwerte
        '
        Me.Grauwerte.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Grauwerte.Image = My.Resources.Resources.Graustufen
        Me.Grauwerte.Location = New System.Drawing.Point(81, 0)
        Me.Grauwerte.Name = "Grauwerte"
        Me.Grauwerte.Size = New System.Drawing.Size(28, 28)
        Me.Grauwerte.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Grauwerte.TabIndex = 184
        Me.Grauwerte.TabStop = False
        '
        'Invertieren
        '
        Me.Invertieren.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Invertieren.Image = My.Resources.Resources.Invertieren
        Me.Invertieren.Location = New System.Drawing.Point(109, 0)
        Me.Invertieren.Name = "Invertieren"
        Me.Invertieren.Size = New System.Drawing.Size(28, 28)
        Me.Invertieren.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Invertieren.TabIndex = 7
        Me.Invertieren.TabStop = False
        '
        'LöschenP
        '
        Me.LöschenP.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LöschenP.Image = My.Resources.Resources.Trash
        Me.LöschenP.Location = New System.Drawing.Point(276, 0)
        Me.LöschenP.Name = "LöschenP"
        Me.LöschenP.Size = New System.Drawing.Size(28, 28)
        Me.LöschenP.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LöschenP.TabIndex = 6
        Me.LöschenP.TabStop = False
        '
        'Ori
        '
        Me.Ori.Enabled = False
        Me.Ori.Image = My.Resources.Resources.OriDis
        Me.Ori.Location = New System.Drawing.Point(220, 0)
        Me.Ori.Name = "Ori"
        Me.Ori.Size = New System.Drawing.Size(28, 28)
        Me.Ori.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Ori.TabIndex = 5
        Me.Ori.TabStop = False
        '
        'Neu
        '
        Me.Neu.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Neu.Enabled = False
        Me.Neu.Image = My.Resources.Resources.NeuDis
        Me.Neu.Location = New System.Drawing.Point(248, 0)
        Me.Neu.Name = "Neu"
        Me.Neu.Size = New System.Drawing.Size(28, 28)
        Me.Neu.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Neu.TabIndex = 4
        Me.Neu.TabStop = False
        '
        'Zuschneiden
        '
        Me.Zuschneiden.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Zuschneiden.Image = My.Resources.Resources.Zuschneiden
        Me.Zuschneiden.Location = New System.Drawing.Point(54, 0)
        Me.Zuschneiden.Name = "Zuschneiden"
        Me.Zuschneiden.Size = New System.Drawing.Size(28, 28)
        Me.Zuschneiden.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Zuschneiden.TabIndex = 2
        Me.Zuschneiden.TabStop = False
        '
        'Verbessern
        '
        Me.Verbessern.Image = My.Resources.Resources.Anpassen
        Me.Verbessern.Location = New System.Drawing.Point(192, 0)
        Me.Verbessern.Name = "Verbessern"
        Me.Verbessern.Size = New System.Drawing.Size(28, 28)
        Me.Verbessern.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Verbessern.TabIndex = 1
        Me.Verbessern.TabStop = False
        '
        'SpeichernP
        '
        Me.SpeichernP.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SpeichernP.Image = My.Resources.Resources.Save
        Me.SpeichernP.Location = New System.Drawing.Point(304, 0)
        Me.SpeichernP.Name = "SpeichernP"
        Me.SpeichernP.Size = New System.Drawing.Size(28, 28)
        Me.SpeichernP.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.SpeichernP.TabIndex = 0
        Me.SpeichernP.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Window
        Me.Label1.Location = New System.Drawing.Point(592, 252)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 13)
        Me.Label1.TabIndex = 180
        Me.Label1.Text = "WebBrowser"
        Me.Label1.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Window
        Me.Label2.Location = New System.Drawing.Point(592, 59)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 13)
        Me.Label2.TabIndex = 181
        Me.Label2.Text = "Richtextbox"
        Me.Label2.Visible = False
        '
        'WMP
        '
        Me.WMP.Enabled = True
        Me.WMP.Location = New System.Drawing.Point(563, 412)
        Me.WMP.Name = "WMP"
        Me.WMP.OcxState = CType(resources.GetObject("WMP.OcxState"), System.Windows.Forms.AxHost.State)
        Me.WMP.Size = New System.Drawing.Size(200, 150)
        Me.WMP.TabIndex = 183
        '
        'M_DEL
        '
        Me.M_DEL.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.M_DEL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.M_DEL.Controls.Add(Me.LöschenX)
        Me.M_DEL.Location = New System.Drawing.Point(253, 532)
        Me.M_DEL.Name = "M_DEL"
        Me.M_DEL.Size = New System.Drawing.Size(30, 30)
        Me.M_DEL.TabIndex = 178
        Me.M_DEL.Visible = False
        '
        'LöschenX
        '
        Me.LöschenX.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LöschenX.Image = My.Resources.Resources.Trash
        Me.LöschenX.Location = New System.Drawing.Point(0, 0)
        Me.LöschenX.Name = "LöschenX"
        Me.LöschenX.Size = New System.Drawing.Size(28, 28)
        Me.LöschenX.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LöschenX.TabIndex = 6
        Me.LöschenX.TabStop = False
        '
        'Timer2
        '
        '
        'Label8a
        '
        Me.Label8a.AutoSize = True
        Me.Label8a.Location = New System.Drawing.Point(31, 361)
        Me.Label8a.Name = "Label8a"
        Me.Label8a.Size = New System.Drawing.Size(65, 13)
        Me.Label8a.TabIndex = 187
        Me.Label8a.Text = "Testanzeige"
        Me.Label8a.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(35, 118)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(28, 13)
        Me.Label9.TabIndex = 188
        Me.Label9.Text = "PBX"
        Me.Label9.Visible = False
        '
        'Anzeige
        '
        Me.Anzeige.BackColor = System.Drawing.Color.LavenderBlush
        Me.Anzeige.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Anzeige.Location = New System.Drawing.Point(26, 347)
        Me.Anzeige.Name = "Anzeige"
        Me.Anzeige.Size = New System.Drawing.Size(170, 96)
        Me.Anzeige.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Anzeige.TabIndex = 185
        Me.Anzeige.TabStop = False
        Me.Anzeige.Visible = False
        '
        'PBX
        '
        Me.PBX.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.PBX.Location = New System.Drawing.Point(26, 107)
        Me.PBX.Name = "PBX"
        Me.PBX.Size = New System.Drawing.Size(170, 117)
        Me.PBX.TabIndex = 184
        Me.PBX.TabStop = False
        '
        'MausKo
        '
        Me.MausKo.Location = New System.Drawing.Point(315, 567)
        Me.MausKo.Name = "MausKo"
        Me.MausKo.Size = New System.Drawing.Size(127, 20)
        Me.MausKo.TabIndex = 189
        Me.MausKo.Visible = False
        '
        'Rahmen
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.MausKo)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8a)
        Me.Controls.Add(Me.Anzeige)
        Me.Controls.Add(Me.M_DEL)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.M_PIX)
        Me.Controls.Add(Me.Schriften)
        Me.Controls.Add(Me.M_TXT)
        Me.Controls.Add(Me.M_RTF)
        Me.Controls.Add(Me.M_Slideshow)
        Me.Controls.Add(Me.SlideGrid)
        Me.Controls.Add(Me.RTB)
        Me.Controls.Add(Me.WBC)
        Me.Controls.Add(Me.WMP)
        Me.Controls.Add(Me.PBX)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Rahmen"
        Me.Text = "FastImageViewer"
        Me.M_Slideshow.ResumeLayout(False)
        Me.M_Slideshow.PerformLayout()
        CType(Me.WinSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Zurück, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Mode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Vorwärts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SlideGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.M_RTF.ResumeLayout(False)
        CType(Me.P_Underline, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.P_Right, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.P_Center, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.P_Left, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.P_Highlight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.P_FontColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.P_Minus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.P_Plus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.P_Italic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.P_Bold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.P_Fonts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.M_TXT.ResumeLayout(False)
        CType(Me.Löschen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ausschneiden, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Kopieren, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Einfügen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Undo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReDo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ersetzen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Speichern, System.ComponentModel.ISupportInitialize).EndInit()
        Me.M_PIX.ResumeLayout(False)
        CType(Me.Pinsel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Retusche, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Rotation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Resolution, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grauwerte, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Invertieren, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LöschenP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ori, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Neu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Zuschneiden, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Verbessern, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpeichernP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WMP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.M_DEL.ResumeLayout(False)
        CType(Me.LöschenX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Anzeige, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
