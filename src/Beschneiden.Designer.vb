<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Beschneiden
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PixH = New System.Windows.Forms.NumericUpDown()
        Me.PixW = New System.Windows.Forms.NumericUpDown()
        Me.PixY = New System.Windows.Forms.NumericUpDown()
        Me.PixX = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PixWO = New System.Windows.Forms.Label()
        Me.PixHO = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DPI = New System.Windows.Forms.NumericUpDown()
        Me.CmH = New System.Windows.Forms.Label()
        Me.CmW = New System.Windows.Forms.Label()
        Me.FuPX = New System.Windows.Forms.Label()
        Me.FuPY = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PB1 = New System.Windows.Forms.PictureBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PB2 = New System.Windows.Forms.PictureBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.B_Anwenden = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.x4 = New System.Windows.Forms.TextBox()
        Me.y4 = New System.Windows.Forms.TextBox()
        Me.w4 = New System.Windows.Forms.TextBox()
        Me.h4 = New System.Windows.Forms.TextBox()
        Me.x3 = New System.Windows.Forms.TextBox()
        Me.y3 = New System.Windows.Forms.TextBox()
        Me.w3 = New System.Windows.Forms.TextBox()
        Me.h3 = New System.Windows.Forms.TextBox()
        Me.x2 = New System.Windows.Forms.TextBox()
        Me.y2 = New System.Windows.Forms.TextBox()
        Me.w2 = New System.Windows.Forms.TextBox()
        Me.h2 = New System.Windows.Forms.TextBox()
        Me.x1 = New System.Windows.Forms.TextBox()
        Me.y1 = New System.Windows.Forms.TextBox()
        Me.w1 = New System.Windows.Forms.TextBox()
        Me.h1 = New System.Windows.Forms.TextBox()
        Me.O4 = New System.Windows.Forms.RadioButton()
        Me.O3 = New System.Windows.Forms.RadioButton()
        Me.O2 = New System.Windows.Forms.RadioButton()
        Me.O1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.B_Merken = New System.Windows.Forms.PictureBox()
        Me.B_Übernehmen = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.PixH, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PixW, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PixY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PixX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DPI, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PB1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.PB2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.B_Merken, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.B_Übernehmen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(17, 104)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(84, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Ausschnitt in cm"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(182, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(14, 13)
        Me.Label1.TabIndex = 43
        Me.Label1.Text = "X"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(246, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(14, 13)
        Me.Label2.TabIndex = 44
        Me.Label2.Text = "Y"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(288, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(34, 13)
        Me.Label3.TabIndex = 45
        Me.Label3.Text = "Breite"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(355, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 13)
        Me.Label4.TabIndex = 46
        Me.Label4.Text = "Höhe"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PixH
        '
        Me.PixH.BackColor = System.Drawing.SystemColors.Window
        Me.PixH.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.PixH.Location = New System.Drawing.Point(338, 71)
        Me.PixH.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.PixH.Name = "PixH"
        Me.PixH.ReadOnly = True
        Me.PixH.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.PixH.Size = New System.Drawing.Size(50, 20)
        Me.PixH.TabIndex = 51
        '
        'PixW
        '
        Me.PixW.BackColor = System.Drawing.SystemColors.Window
        Me.PixW.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.PixW.Location = New System.Drawing.Point(273, 71)
        Me.PixW.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.PixW.Name = "PixW"
        Me.PixW.ReadOnly = True
        Me.PixW.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.PixW.Size = New System.Drawing.Size(50, 20)
        Me.PixW.TabIndex = 50
        '
        'PixY
        '
        Me.PixY.BackColor = System.Drawing.SystemColors.Window
        Me.PixY.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.PixY.Location = New System.Drawing.Point(210, 71)
        Me.PixY.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.PixY.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.PixY.Name = "PixY"
        Me.PixY.ReadOnly = True
        Me.PixY.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.PixY.Size = New System.Drawing.Size(50, 20)
        Me.PixY.TabIndex = 49
        '
        'PixX
        '
        Me.PixX.BackColor = System.Drawing.SystemColors.Window
        Me.PixX.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.PixX.Location = New System.Drawing.Point(147, 71)
        Me.PixX.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.PixX.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.PixX.Name = "PixX"
        Me.PixX.ReadOnly = True
        Me.PixX.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.PixX.Size = New System.Drawing.Size(50, 20)
        Me.PixX.TabIndex = 48
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(17, 75)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(92, 13)
        Me.Label7.TabIndex = 47
        Me.Label7.Text = "Ausschnitt in Pixel"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(17, 46)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(78, 13)
        Me.Label5.TabIndex = 52
        Me.Label5.Text = "Original in Pixel"
        '
        'PixWO
        '
        Me.PixWO.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.PixWO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PixWO.Location = New System.Drawing.Point(273, 42)
        Me.PixWO.Name = "PixWO"
        Me.PixWO.Size = New System.Drawing.Size(50, 20)
        Me.PixWO.TabIndex = 53
        Me.PixWO.Text = "4000"
        Me.PixWO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PixHO
        '
        Me.PixHO.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.PixHO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PixHO.Location = New System.Drawing.Point(338, 42)
        Me.PixHO.Name = "PixHO"
        Me.PixHO.Size = New System.Drawing.Size(50, 20)
        Me.PixHO.TabIndex = 54
        Me.PixHO.Text = "3000"
        Me.PixHO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(299, 131)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(25, 13)
        Me.Label6.TabIndex = 55
        Me.Label6.Text = "DPI"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DPI
        '
        Me.DPI.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.DPI.Location = New System.Drawing.Point(338, 129)
        Me.DPI.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.DPI.Minimum = New Decimal(New Integer() {72, 0, 0, 0})
        Me.DPI.Name = "DPI"
        Me.DPI.ReadOnly = True
        Me.DPI.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.DPI.Size = New System.Drawing.Size(50, 20)
        Me.DPI.TabIndex = 57
        Me.DPI.Value = New Decimal(New Integer() {300, 0, 0, 0})
        '
        'CmH
        '
        Me.CmH.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.CmH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CmH.Location = New System.Drawing.Point(338, 100)
        Me.CmH.Name = "CmH"
        Me.CmH.Size = New System.Drawing.Size(50, 20)
        Me.CmH.TabIndex = 59
        Me.CmH.Text = "10,5"
        Me.CmH.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmW
        '
        Me.CmW.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.CmW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CmW.Location = New System.Drawing.Point(272, 100)
        Me.CmW.Name = "CmW"
        Me.CmW.Size = New System.Drawing.Size(50, 20)
        Me.CmW.TabIndex = 58
        Me.CmW.Text = "13,5"
        Me.CmW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FuPX
        '
        Me.FuPX.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FuPX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FuPX.Location = New System.Drawing.Point(147, 42)
        Me.FuPX.Name = "FuPX"
        Me.FuPX.Size = New System.Drawing.Size(50, 20)
        Me.FuPX.TabIndex = 60
        Me.FuPX.Text = "0"
        Me.FuPX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.FuPX.Visible = False
        '
        'FuPY
        '
        Me.FuPY.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.FuPY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FuPY.Location = New System.Drawing.Point(210, 42)
        Me.FuPY.Name = "FuPY"
        Me.FuPY.Size = New System.Drawing.Size(50, 20)
        Me.FuPY.TabIndex = 61
        Me.FuPY.Text = "0"
        Me.FuPY.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.FuPY.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(17, 131)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(257, 13)
        Me.Label9.TabIndex = 64
        Me.Label9.Text = "Änderung 10 Pixel - mit gedrückter Shift-Taste 1 Pixel"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Azure
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.PB1)
        Me.Panel1.Location = New System.Drawing.Point(10, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(450, 450)
        Me.Panel1.TabIndex = 65
        '
        'PB1
        '
        Me.PB1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.PB1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB1.Location = New System.Drawing.Point(0, 0)
        Me.PB1.Name = "PB1"
        Me.PB1.Size = New System.Drawing.Size(450, 450)
        Me.PB1.TabIndex = 0
        Me.PB1.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Azure
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.PB2)
        Me.Panel2.Location = New System.Drawing.Point(467, 12)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(450, 450)
        Me.Panel2.TabIndex = 66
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
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.B_Anwenden)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.x4)
        Me.GroupBox2.Controls.Add(Me.y4)
        Me.GroupBox2.Controls.Add(Me.w4)
        Me.GroupBox2.Controls.Add(Me.h4)
        Me.GroupBox2.Controls.Add(Me.x3)
        Me.GroupBox2.Controls.Add(Me.y3)
        Me.GroupBox2.Controls.Add(Me.w3)
        Me.GroupBox2.Controls.Add(Me.h3)
        Me.GroupBox2.Controls.Add(Me.x2)
        Me.GroupBox2.Controls.Add(Me.y2)
        Me.GroupBox2.Controls.Add(Me.w2)
        Me.GroupBox2.Controls.Add(Me.h2)
        Me.GroupBox2.Controls.Add(Me.x1)
        Me.GroupBox2.Controls.Add(Me.y1)
        Me.GroupBox2.Controls.Add(Me.w1)
        Me.GroupBox2.Controls.Add(Me.h1)
        Me.GroupBox2.Controls.Add(Me.O4)
        Me.GroupBox2.Controls.Add(Me.O3)
        Me.GroupBox2.Controls.Add(Me.O2)
        Me.GroupBox2.Controls.Add(Me.O1)
        Me.GroupBox2.Location = New System.Drawing.Point(560, 475)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(357, 159)
        Me.GroupBox2.TabIndex = 68
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Merkliste"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(177, 17)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(33, 13)
        Me.Label13.TabIndex = 72
        Me.Label13.Text = "Höhe"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(135, 17)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(34, 13)
        Me.Label12.TabIndex = 71
        Me.Label12.Text = "Breite"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(114, 17)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(14, 13)
        Me.Label11.TabIndex = 70
        Me.Label11.Text = "Y"
        '
        'B_Anwenden
        '
        Me.B_Anwenden.Image = My.Resources.Resources.ButtonCyan
        Me.B_Anwenden.Location = New System.Drawing.Point(231, 122)
        Me.B_Anwenden.Name = "B_Anwenden"
        Me.B_Anwenden.Size = New System.Drawing.Size(104, 25)
        Me.B_Anwenden.TabIndex = 37
        Me.B_Anwenden.Text = "Anwenden"
        Me.B_Anwenden.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(73, 17)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(14, 13)
        Me.Label10.TabIndex = 69
        Me.Label10.Text = "X"
        '
        'x4
        '
        Me.x4.BackColor = System.Drawing.SystemColors.ControlLight
        Me.x4.Location = New System.Drawing.Point(52, 127)
        Me.x4.Name = "x4"
        Me.x4.ReadOnly = True
        Me.x4.Size = New System.Drawing.Size(35, 20)
        Me.x4.TabIndex = 23
        Me.x4.Text = "59"
        Me.x4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'y4
        '
        Me.y4.BackColor = System.Drawing.SystemColors.ControlLight
        Me.y4.Location = New System.Drawing.Point(93, 127)
        Me.y4.Name = "y4"
        Me.y4.ReadOnly = True
        Me.y4.Size = New System.Drawing.Size(35, 20)
        Me.y4.TabIndex = 22
        Me.y4.Tag = "25"
        Me.y4.Text = "50"
        Me.y4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'w4
        '
        Me.w4.BackColor = System.Drawing.SystemColors.ControlLight
        Me.w4.Location = New System.Drawing.Point(134, 127)
        Me.w4.Name = "w4"
        Me.w4.ReadOnly = True
        Me.w4.Size = New System.Drawing.Size(35, 20)
        Me.w4.TabIndex = 21
        Me.w4.Text = "1500"
        Me.w4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'h4
        '
        Me.h4.BackColor = System.Drawing.SystemColors.ControlLight
        Me.h4.Location = New System.Drawing.Point(175, 127)
        Me.h4.Name = "h4"
        Me.h4.ReadOnly = True
        Me.h4.Size = New System.Drawing.Size(35, 20)
        Me.h4.TabIndex = 20
        Me.h4.Text = "600"
        Me.h4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'x3
        '
        Me.x3.BackColor = System.Drawing.SystemColors.ControlLight
        Me.x3.Location = New System.Drawing.Point(52, 102)
        Me.x3.Name = "x3"
        Me.x3.ReadOnly = True
        Me.x3.Size = New System.Drawing.Size(35, 20)
        Me.x3.TabIndex = 19
        Me.x3.Text = "50"
        Me.x3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'y3
        '
        Me.y3.BackColor = System.Drawing.SystemColors.ControlLight
        Me.y3.Location = New System.Drawing.Point(93, 102)
        Me.y3.Name = "y3"
        Me.y3.ReadOnly = True
        Me.y3.Size = New System.Drawing.Size(35, 20)
        Me.y3.TabIndex = 18
        Me.y3.Tag = "25"
        Me.y3.Text = "50"
        Me.y3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'w3
        '
        Me.w3.BackColor = System.Drawing.SystemColors.ControlLight
        Me.w3.Location = New System.Drawing.Point(134, 102)
        Me.w3.Name = "w3"
        Me.w3.ReadOnly = True
        Me.w3.Size = New System.Drawing.Size(35, 20)
        Me.w3.TabIndex = 17
        Me.w3.Text = "1200"
        Me.w3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'h3
        '
        Me.h3.BackColor = System.Drawing.SystemColors.ControlLight
        Me.h3.Location = New System.Drawing.Point(175, 102)
        Me.h3.Name = "h3"
        Me.h3.ReadOnly = True
        Me.h3.Size = New System.Drawing.Size(35, 20)
        Me.h3.TabIndex = 16
        Me.h3.Text = "600"
        Me.h3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'x2
        '
        Me.x2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.x2.Location = New System.Drawing.Point(52, 73)
        Me.x2.Name = "x2"
        Me.x2.ReadOnly = True
        Me.x2.Size = New System.Drawing.Size(35, 20)
        Me.x2.TabIndex = 15
        Me.x2.Text = "50"
        Me.x2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'y2
        '
        Me.y2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.y2.Location = New System.Drawing.Point(93, 73)
        Me.y2.Name = "y2"
        Me.y2.ReadOnly = True
        Me.y2.Size = New System.Drawing.Size(35, 20)
        Me.y2.TabIndex = 14
        Me.y2.Tag = "25"
        Me.y2.Text = "50"
        Me.y2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'w2
        '
        Me.w2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.w2.Location = New System.Drawing.Point(134, 73)
        Me.w2.Name = "w2"
        Me.w2.ReadOnly = True
        Me.w2.Size = New System.Drawing.Size(35, 20)
        Me.w2.TabIndex = 13
        Me.w2.Text = "900"
        Me.w2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'h2
        '
        Me.h2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.h2.Location = New System.Drawing.Point(175, 73)
        Me.h2.Name = "h2"
        Me.h2.ReadOnly = True
        Me.h2.Size = New System.Drawing.Size(35, 20)
        Me.h2.TabIndex = 12
        Me.h2.Text = "600"
        Me.h2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'x1
        '
        Me.x1.BackColor = System.Drawing.Color.PaleGreen
        Me.x1.Location = New System.Drawing.Point(52, 44)
        Me.x1.Name = "x1"
        Me.x1.ReadOnly = True
        Me.x1.Size = New System.Drawing.Size(35, 20)
        Me.x1.TabIndex = 11
        Me.x1.Text = "50"
        Me.x1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'y1
        '
        Me.y1.BackColor = System.Drawing.Color.PaleGreen
        Me.y1.Location = New System.Drawing.Point(93, 44)
        Me.y1.Name = "y1"
        Me.y1.ReadOnly = True
        Me.y1.Size = New System.Drawing.Size(35, 20)
        Me.y1.TabIndex = 10
        Me.y1.Tag = "25"
        Me.y1.Text = "50"
        Me.y1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'w1
        '
        Me.w1.BackColor = System.Drawing.Color.PaleGreen
        Me.w1.Location = New System.Drawing.Point(134, 44)
        Me.w1.Name = "w1"
        Me.w1.ReadOnly = True
        Me.w1.Size = New System.Drawing.Size(35, 20)
        Me.w1.TabIndex = 9
        Me.w1.Text = "600"
        Me.w1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'h1
        '
        Me.h1.BackColor = System.Drawing.Color.PaleGreen
        Me.h1.Location = New System.Drawing.Point(175, 44)
        Me.h1.Name = "h1"
        Me.h1.ReadOnly = True
        Me.h1.Size = New System.Drawing.Size(35, 20)
        Me.h1.TabIndex = 8
        Me.h1.Text = "600"
        Me.h1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'O4
        '
        Me.O4.AutoSize = True
        Me.O4.Location = New System.Drawing.Point(22, 132)
        Me.O4.Name = "O4"
        Me.O4.Size = New System.Drawing.Size(14, 13)
        Me.O4.TabIndex = 7
        Me.O4.UseVisualStyleBackColor = True
        '
        'O3
        '
        Me.O3.AutoSize = True
        Me.O3.Location = New System.Drawing.Point(22, 104)
        Me.O3.Name = "O3"
        Me.O3.Size = New System.Drawing.Size(14, 13)
        Me.O3.TabIndex = 6
        Me.O3.UseVisualStyleBackColor = True
        '
        'O2
        '
        Me.O2.AutoSize = True
        Me.O2.Location = New System.Drawing.Point(22, 75)
        Me.O2.Name = "O2"
        Me.O2.Size = New System.Drawing.Size(14, 13)
        Me.O2.TabIndex = 5
        Me.O2.UseVisualStyleBackColor = True
        '
        'O1
        '
        Me.O1.AutoSize = True
        Me.O1.Checked = True
        Me.O1.Location = New System.Drawing.Point(22, 47)
        Me.O1.Name = "O1"
        Me.O1.Size = New System.Drawing.Size(14, 13)
        Me.O1.TabIndex = 4
        Me.O1.TabStop = True
        Me.O1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.FuPY)
        Me.GroupBox1.Controls.Add(Me.FuPX)
        Me.GroupBox1.Controls.Add(Me.CmH)
        Me.GroupBox1.Controls.Add(Me.CmW)
        Me.GroupBox1.Controls.Add(Me.DPI)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.PixHO)
        Me.GroupBox1.Controls.Add(Me.PixWO)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.PixH)
        Me.GroupBox1.Controls.Add(Me.PixW)
        Me.GroupBox1.Controls.Add(Me.PixY)
        Me.GroupBox1.Controls.Add(Me.PixX)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 474)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(405, 159)
        Me.GroupBox1.TabIndex = 69
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Beschnitt"
        '
        'B_Merken
        '
        Me.B_Merken.Image = My.Resources.Resources.PfeilR
        Me.B_Merken.Location = New System.Drawing.Point(437, 525)
        Me.B_Merken.Name = "B_Merken"
        Me.B_Merken.Size = New System.Drawing.Size(100, 25)
        Me.B_Merken.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.B_Merken.TabIndex = 74
        Me.B_Merken.TabStop = False
        '
        'B_Übernehmen
        '
        Me.B_Übernehmen.Image = My.Resources.Resources.PfeilL
        Me.B_Übernehmen.Location = New System.Drawing.Point(437, 584)
        Me.B_Übernehmen.Name = "B_Übernehmen"
        Me.B_Übernehmen.Size = New System.Drawing.Size(100, 25)
        Me.B_Übernehmen.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.B_Übernehmen.TabIndex = 75
        Me.B_Übernehmen.TabStop = False
        '
        'Beschneiden
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LemonChiffon
        Me.ClientSize = New System.Drawing.Size(929, 646)
        Me.Controls.Add(Me.B_Übernehmen)
        Me.Controls.Add(Me.B_Merken)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Beschneiden"
        Me.ShowInTaskbar = False
        Me.Text = "Bild zuschneiden"
        CType(Me.PixH, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PixW, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PixY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PixX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DPI, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.PB1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.PB2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.B_Merken, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.B_Übernehmen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PB1 As System.Windows.Forms.PictureBox
    Friend WithEvents PB2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents B_Anwenden As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PixH As System.Windows.Forms.NumericUpDown
    Friend WithEvents PixW As System.Windows.Forms.NumericUpDown
    Friend WithEvents PixY As System.Windows.Forms.NumericUpDown
    Friend WithEvents PixX As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PixWO As System.Windows.Forms.Label
    Friend WithEvents PixHO As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DPI As System.Windows.Forms.NumericUpDown
    Friend WithEvents CmH As System.Windows.Forms.Label
    Friend WithEvents CmW As System.Windows.Forms.Label
    Friend WithEvents FuPX As System.Windows.Forms.Label
    Friend WithEvents FuPY As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents x4 As System.Windows.Forms.TextBox
    Friend WithEvents y4 As System.Windows.Forms.TextBox
    Friend WithEvents w4 As System.Windows.Forms.TextBox
    Friend WithEvents h4 As System.Windows.Forms.TextBox
    Friend WithEvents x3 As System.Windows.Forms.TextBox
    Friend WithEvents y3 As System.Windows.Forms.TextBox
    Friend WithEvents w3 As System.Windows.Forms.TextBox
    Friend WithEvents h3 As System.Windows.Forms.TextBox
    Friend WithEvents x2 As System.Windows.Forms.TextBox
    Friend WithEvents y2 As System.Windows.Forms.TextBox
    Friend WithEvents w2 As System.Windows.Forms.TextBox
    Friend WithEvents h2 As System.Windows.Forms.TextBox
    Friend WithEvents x1 As System.Windows.Forms.TextBox
    Friend WithEvents y1 As System.Windows.Forms.TextBox
    Friend WithEvents w1 As System.Windows.Forms.TextBox
    Friend WithEvents h1 As System.Windows.Forms.TextBox
    Friend WithEvents O4 As System.Windows.Forms.RadioButton
    Friend WithEvents O3 As System.Windows.Forms.RadioButton
    Friend WithEvents O2 As System.Windows.Forms.RadioButton
    Friend WithEvents O1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents B_Merken As System.Windows.Forms.PictureBox
    Friend WithEvents B_Übernehmen As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
