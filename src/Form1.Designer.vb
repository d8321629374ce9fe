<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RandomizeColorsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RandomizeColorsByNameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyCSSToClipboardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickUpForeColorWithMouseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickupBackcolorWithMouseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.cmbFontit = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.cmbkoko = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.cmbFontStyles = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblBgArvo = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnPickBg = New System.Windows.Forms.Button()
        Me.cmbBackColor = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtBgB = New System.Windows.Forms.TextBox()
        Me.txtBgG = New System.Windows.Forms.TextBox()
        Me.txtBgR = New System.Windows.Forms.TextBox()
        Me.tkbBgB = New System.Windows.Forms.TrackBar()
        Me.tkbBgG = New System.Windows.Forms.TrackBar()
        Me.tkbBgR = New System.Windows.Forms.TrackBar()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblFgArvo = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnPickFg = New System.Windows.Forms.Button()
        Me.cmbForeColor = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtFgB = New System.Windows.Forms.TextBox()
        Me.txtFgG = New System.Windows.Forms.TextBox()
        Me.txtFgR = New System.Windows.Forms.TextBox()
        Me.tkbFgB = New System.Windows.Forms.TrackBar()
        Me.tkbFgG = New System.Windows.Forms.TrackBar()
        Me.tkbFgR = New System.Windows.Forms.TrackBar()
        Me.txtNaytto = New System.Windows.Forms.RichTextBox()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.tkbBgB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tkbBgG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tkbBgR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.tkbFgB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tkbFgG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tkbFgR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(845, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RandomizeColorsToolStripMenuItem, Me.RandomizeColorsByNameToolStripMenuItem, Me.CopyCSSToClipboardToolStripMenuItem, Me.PickUpForeColorWithMouseToolStripMenuItem, Me.PickupBackcolorWithMouseToolStripMenuItem, Me.ToolStripMenuItem1, Me.CloseToolStripMenuItem})
        Me.FileToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'RandomizeColorsToolStripMenuItem
        '
        Me.RandomizeColorsToolStripMenuItem.Name = "RandomizeColorsToolStripMenuItem"
        Me.RandomizeColorsToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.RandomizeColorsToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.RandomizeColorsToolStripMenuItem.Text = "Randomize Colors"
        '
        'RandomizeColorsByNameToolStripMenuItem
        '
        Me.RandomizeColorsByNameToolStripMenuItem.Name = "RandomizeColorsByNameToolStripMenuItem"
        Me.RandomizeColorsByNameToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.RandomizeColorsByNameToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.RandomizeColorsByNameToolStripMenuItem.Text = "Randomize Colors by Name"
        '
        'CopyCSSToClipboardToolStripMenuItem
        '
        Me.CopyCSSToClipboardToolStripMenuItem.Name = "CopyCSSToClipboardToolStripMenuItem"
        Me.CopyCSSToClipboardToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.CopyCSSToClipboardToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.CopyCSSToClipboardToolStripMenuItem.Text = "Copy CSS to Clipboard"
        '
        'PickUpForeColorWithMouseToolStripMenuItem
        '
        Me.PickUpForeColorWithMouseToolStripMenuItem.Name = "PickUpForeColorWithMouseToolStripMenuItem"
        Me.PickUpForeColorWithMouseToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.PickUpForeColorWithMouseToolStripMenuItem.Text = "Pick ForeColor from Screen"
        '
        'PickupBackcolorWithMouseToolStripMenuItem
        '
        Me.PickupBackcolorWithMouseToolStripMenuItem.Name = "PickupBackcolorWithMouseToolStripMenuItem"
        Me.PickupBackcolorWithMouseToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.PickupBackcolorWithMouseToolStripMenuItem.Text = "Pick BackColor from Screen"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(241, 6)
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.CloseToolStripMenuItem.Text = "Close"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 588)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(845, 22)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusLabel1.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(290, 17)
        Me.ToolStripStatusLabel1.Text = "   www.company.example / Example Company Ltd / Example Author"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripSeparator1, Me.ToolStripLabel1, Me.cmbFontit, Me.ToolStripSeparator2, Me.ToolStripLabel2, Me.cmbkoko, Me.ToolStripSeparator3, Me.ToolStripLabel3, Me.cmbFontStyles, Me.ToolStripSeparator4, Me.ToolStripButton2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(845, 25)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton1.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(86, 22)
        Me.ToolStripButton1.Text = "Initial Settings"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(65, 22)
        Me.ToolStripLabel1.Text = "Font name"
        '
        'cmbFontit
        '
        Me.cmbFontit.Name = "cmbFontit"
        Me.cmbFontit.Size = New System.Drawing.Size(200, 25)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(28, 22)
        Me.ToolStripLabel2.Text = "Size"
        '
        'cmbkoko
        '
        Me.cmbkoko.Name = "cmbkoko"
        Me.cmbkoko.Size = New System.Drawing.Size(75, 25)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(32, 22)
        Me.ToolStripLabel3.Text = "Style"
        '
        'cmbFontStyles
        '
        Me.cmbFontStyles.Name = "cmbFontStyles"
        Me.cmbFontStyles.Size = New System.Drawing.Size(221, 25)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton2.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(39, 22)
        Me.ToolStripButton2.Text = "Story"
        Me.ToolStripButton2.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(19, 61)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(47, 13)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Preview"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.lblBgArvo)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.btnPickBg)
        Me.GroupBox1.Controls.Add(Me.cmbBackColor)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtBgB)
        Me.GroupBox1.Controls.Add(Me.txtBgG)
        Me.GroupBox1.Controls.Add(Me.txtBgR)
        Me.GroupBox1.Controls.Add(Me.tkbBgB)
        Me.GroupBox1.Controls.Add(Me.tkbBgG)
        Me.GroupBox1.Controls.Add(Me.tkbBgR)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(22, 344)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(380, 232)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Back Color"
        '
        'lblBgArvo
        '
        Me.lblBgArvo.AutoSize = True
        Me.lblBgArvo.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.lblBgArvo.Location = New System.Drawing.Point(169, 156)
        Me.lblBgArvo.Name = "lblBgArvo"
        Me.lblBgArvo.Size = New System.Drawing.Size(44, 13)
        Me.lblBgArvo.TabIndex = 12
        Me.lblBgArvo.Text = "Label10"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 172)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(73, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Preset Colors"
        '
        'btnPickBg
        '
        Me.btnPickBg.Location = New System.Drawing.Point(256, 191)
        Me.btnPickBg.Name = "btnPickBg"
        Me.btnPickBg.Size = New System.Drawing.Size(109, 23)
        Me.btnPickBg.TabIndex = 10
        Me.btnPickBg.Text = "Color Dialog"
        Me.btnPickBg.UseVisualStyleBackColor = True
        '
        'cmbBackColor
        '
        Me.cmbBackColor.FormattingEnabled = True
        Me.cmbBackColor.Location = New System.Drawing.Point(19, 193)
        Me.cmbBackColor.Name = "cmbBackColor"
        Me.cmbBackColor.Size = New System.Drawing.Size(194, 21)
        Me.cmbBackColor.TabIndex = 9
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(310, 137)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(14, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "B"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(310, 86)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(15, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "G"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(311, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(14, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "R"
        '
        'txtBgB
        '
        Me.txtBgB.Location = New System.Drawing.Point(330, 128)
        Me.txtBgB.Name = "txtBgB"
        Me.txtBgB.Size = New System.Drawing.Size(35, 22)
        Me.txtBgB.TabIndex = 5
        '
        'txtBgG
        '
        Me.txtBgG.Location = New System.Drawing.Point(330, 77)
        Me.txtBgG.Name = "txtBgG"
        Me.txtBgG.Size = New System.Drawing.Size(35, 22)
        Me.txtBgG.TabIndex = 4
        '
        'txtBgR
        '
        Me.txtBgR.Location = New System.Drawing.Point(330, 26)
        Me.txtBgR.Name = "txtBgR"
        Me.txtBgR.Size = New System.Drawing.Size(35, 22)
        Me.txtBgR.TabIndex = 3
        '
        'tkbBgB
        '
        Me.tkbBgB.Location = New System.Drawing.Point(19, 124)
        Me.tkbBgB.Maximum = 255
        Me.tkbBgB.Name = "tkbBgB"
        Me.tkbBgB.Size = New System.Drawing.Size(279, 45)
        Me.tkbBgB.TabIndex = 2
        '
        'tkbBgG
        '
        Me.tkbBgG.Location = New System.Drawing.Point(19, 73)
        Me.tkbBgG.Maximum = 255
        Me.tkbBgG.Name = "tkbBgG"
        Me.tkbBgG.Size = New System.Drawing.Size(279, 45)
        Me.tkbBgG.TabIndex = 1
        '
        'tkbBgR
        '
        Me.tkbBgR.Location = New System.Drawing.Point(19, 22)
        Me.tkbBgR.Maximum = 255
        Me.tkbBgR.Name = "tkbBgR"
        Me.tkbBgR.Size = New System.Drawing.Size(279, 45)
        Me.tkbBgR.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.lblFgArvo)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.btnPickFg)
        Me.GroupBox2.Controls.Add(Me.cmbForeColor)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.txtFgB)
        Me.GroupBox2.Controls.Add(Me.txtFgG)
        Me.GroupBox2.Controls.Add(Me.txtFgR)
        Me.GroupBox2.Controls.Add(Me.tkbFgB)
        Me.GroupBox2.Controls.Add(Me.tkbFgG)
        Me.GroupBox2.Controls.Add(Me.tkbFgR)
        Me.GroupBox2.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(441, 344)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(380, 232)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Fore Color"
        '
        'lblFgArvo
        '
        Me.lblFgArvo.AutoSize = True
        Me.lblFgArvo.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.lblFgArvo.Location = New System.Drawing.Point(169, 156)
        Me.lblFgArvo.Name = "lblFgArvo"
        Me.lblFgArvo.Size = New System.Drawing.Size(44, 13)
        Me.lblFgArvo.TabIndex = 13
        Me.lblFgArvo.Text = "Label10"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(16, 175)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(73, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Preset Colors"
        '
        'btnPickFg
        '
        Me.btnPickFg.Location = New System.Drawing.Point(256, 191)
        Me.btnPickFg.Name = "btnPickFg"
        Me.btnPickFg.Size = New System.Drawing.Size(109, 23)
        Me.btnPickFg.TabIndex = 10
        Me.btnPickFg.Text = "Color Dialog"
        Me.btnPickFg.UseVisualStyleBackColor = True
        '
        'cmbForeColor
        '
        Me.cmbForeColor.FormattingEnabled = True
        Me.cmbForeColor.Location = New System.Drawing.Point(19, 193)
        Me.cmbForeColor.Name = "cmbForeColor"
        Me.cmbForeColor.Size = New System.Drawing.Size(194, 21)
        Me.cmbForeColor.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(311, 137)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(14, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "B"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(310, 86)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(15, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "G"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(310, 35)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(14, 13)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "R"
        '
        'txtFgB
        '
        Me.txtFgB.Location = New System.Drawing.Point(330, 128)
        Me.txtFgB.Name = "txtFgB"
        Me.txtFgB.Size = New System.Drawing.Size(35, 22)
        Me.txtFgB.TabIndex = 5
        '
        'txtFgG
        '
        Me.txtFgG.Location = New System.Drawing.Point(330, 77)
        Me.txtFgG.Name = "txtFgG"
        Me.txtFgG.Size = New System.Drawing.Size(35, 22)
        Me.txtFgG.TabIndex = 4
        '
        'txtFgR
        '
        Me.txtFgR.Location = New System.Drawing.Point(330, 26)
        Me.txtFgR.Name = "txtFgR"
        Me.txtFgR.Size = New System.Drawing.Size(35, 22)
        Me.txtFgR.TabIndex = 3
        '
        'tkbFgB
        '
        Me.tkbFgB.Location = New System.Drawing.Point(19, 124)
        Me.tkbFgB.Maximum = 255
        Me.tkbFgB.Name = "tkbFgB"
        Me.tkbFgB.Size = New System.Drawing.Size(279, 45)
        Me.tkbFgB.TabIndex = 2
        '
        'tkbFgG
        '
        Me.tkbFgG.Location = New System.Drawing.Point(19, 73)
        Me.tkbFgG.Maximum = 255
        Me.tkbFgG.Name = "tkbFgG"
        Me.tkbFgG.Size = New System.Drawing.Size(279, 45)
        Me.tkbFgG.TabIndex = 1
        '
        'tkbFgR
        '
        Me.tkbFgR.Location = New System.Drawing.Point(19, 22)
        Me.tkbFgR.Maximum = 255
        Me.tkbFgR.Name = "tkbFgR"
        Me.tkbFgR.Size = New System.Drawing.Size(279, 45)
        Me.tkbFgR.TabIndex = 0
        '
        'txtNaytto
        '
        Me.txtNaytto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtNaytto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNaytto.HideSelection = False
        Me.txtNaytto.Location = New System.Drawing.Point(22, 77)
        Me.txtNaytto.Name = "txtNaytto"
        Me.txtNaytto.Size = New System.Drawing.Size(799, 250)
        Me.txtNaytto.TabIndex = 101
        Me.txtNaytto.Text = ""
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(845, 610)
        Me.Controls.Add(Me.txtNaytto)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Color Design Tool"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.tkbBgB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tkbBgG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tkbBgR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.tkbFgB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tkbFgG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tkbFgR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents ToolStripButton1 As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As ToolStripLabel
    Friend WithEvents cmbFontit As ToolStripComboBox
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ToolStripLabel2 As ToolStripLabel
    Friend WithEvents cmbkoko As ToolStripComboBox
    Friend WithEvents FileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents ToolStripLabel3 As ToolStripLabel
    Friend WithEvents cmbFontStyles As ToolStripComboBox
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents ToolStripButton2 As ToolStripButton
    Friend WithEvents Label7 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents tkbBgB As TrackBar
    Friend WithEvents tkbBgG As TrackBar
    Friend WithEvents tkbBgR As TrackBar
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents txtBgB As TextBox
    Friend WithEvents txtBgG As TextBox
    Friend WithEvents txtBgR As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents btnPickBg As Button
    Friend WithEvents cmbBackColor As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Label5 As Label
    Friend WithEvents btnPickFg As Button
    Friend WithEvents cmbForeColor As ComboBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents txtFgB As TextBox
    Friend WithEvents txtFgG As TextBox
    Friend WithEvents txtFgR As TextBox
    Friend WithEvents tkbFgB As TrackBar
    Friend WithEvents tkbFgG As TrackBar
    Friend WithEvents tkbFgR As TrackBar
    Friend WithEvents CloseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents lblBgArvo As Label
    Friend WithEvents lblFgArvo As Label
    Friend WithEvents RandomizeColorsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents RandomizeColorsByNameToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CopyCSSToClipboardToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PickUpForeColorWithMouseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PickupBackcolorWithMouseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents txtNaytto As RichTextBox
End Class
