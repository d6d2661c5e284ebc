Partial Class Main
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.

    <System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
		Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
		Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton
		Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton
		Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
		Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
		Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton
		Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton
		Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
		Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton
		Me.ToolStripButton14 = New System.Windows.Forms.ToolStripButton
		Me.ToolStripButton13 = New System.Windows.Forms.ToolStripButton
		Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
		Me.ToolStripButton11 = New System.Windows.Forms.ToolStripButton
		Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton
		Me.Wersja = New System.Windows.Forms.ToolStripLabel
		Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
		Me.ToolStripButton15 = New System.Windows.Forms.ToolStripButton
		Me.ToolStripLabel5 = New System.Windows.Forms.ToolStripLabel
		Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton
		Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
		Me.Komunikat1 = New System.Windows.Forms.ToolStripStatusLabel
		Me.Komunikat = New System.Windows.Forms.ToolStripStatusLabel
		Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
		Me.ListBox1 = New System.Windows.Forms.ListBox
		Me.TreeView1 = New System.Windows.Forms.TreeView
		Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
		Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
		Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
		Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel
		Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel
		Me.ToolStripLabel7 = New System.Windows.Forms.ToolStripLabel
		Me.TreeView2 = New System.Windows.Forms.TreeView
		Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.ProjectDelete = New System.Windows.Forms.ToolStripMenuItem
		Me.GroupDelete = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
		Me.ShowPath = New System.Windows.Forms.ToolStripMenuItem
		Me.OpenPath = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStrip3 = New System.Windows.Forms.ToolStrip
		Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel
		Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton
		Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton
		Me.ToolStripLabel6 = New System.Windows.Forms.ToolStripLabel
		Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
		Me.ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.InstrukcjaProgramuQdocToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.OProgramieToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.QdocVer11ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.McAllTexasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.User = New System.Windows.Forms.ToolStripMenuItem
		Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
		Me.ToolStrip1.SuspendLayout()
		Me.StatusStrip1.SuspendLayout()
		Me.SplitContainer1.Panel1.SuspendLayout()
		Me.SplitContainer1.Panel2.SuspendLayout()
		Me.SplitContainer1.SuspendLayout()
		Me.ToolStrip2.SuspendLayout()
		Me.ContextMenuStrip1.SuspendLayout()
		Me.ToolStrip3.SuspendLayout()
		Me.MenuStrip1.SuspendLayout()
		Me.SuspendLayout()
		'
		'ToolStrip1
		'
		Me.ToolStrip1.BackColor = System.Drawing.Color.SteelBlue
		Me.ToolStrip1.BackgroundImage = CType(resources.GetObject("ToolStrip1.BackgroundImage"), System.Drawing.Image)
		Me.ToolStrip1.Enabled = False
		Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
		Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton8, Me.ToolStripButton7, Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripButton5, Me.ToolStripButton6, Me.ToolStripSeparator3, Me.ToolStripButton10, Me.ToolStripButton14, Me.ToolStripButton13, Me.ToolStripSeparator2, Me.ToolStripButton11, Me.ToolStripButton9, Me.Wersja, Me.ToolStripSeparator4, Me.ToolStripButton15, Me.ToolStripLabel5, Me.ToolStripButton12})
		Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
		Me.ToolStrip1.Location = New System.Drawing.Point(0, 25)
		Me.ToolStrip1.Name = "ToolStrip1"
		Me.ToolStrip1.Size = New System.Drawing.Size(1241, 25)
		Me.ToolStrip1.TabIndex = 1
		'
		'ToolStripButton8
		'
		Me.ToolStripButton8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.ToolStripButton8.Image = CType(resources.GetObject("ToolStripButton8.Image"), System.Drawing.Image)
		Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ToolStripButton8.Name = "ToolStripButton8"
		Me.ToolStripButton8.Size = New System.Drawing.Size(23, 22)
		Me.ToolStripButton8.Text = "ToolStripButton8"
		Me.ToolStripButton8.ToolTipText = "Ukryj/Pokaż eksplorator"
		'
		'ToolStripButton7
		'
		Me.ToolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.ToolStripButton7.Image = CType(resources.GetObject("ToolStripButton7.Image"), System.Drawing.Image)
		Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ToolStripButton7.Name = "ToolStripButton7"
		Me.ToolStripButton7.Size = New System.Drawing.Size(23, 22)
		Me.ToolStripButton7.ToolTipText = "Stwórz nowy Projekt"
		'
		'ToolStripButton1
		'
		Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
		Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ToolStripButton1.Name = "ToolStripButton1"
		Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
		Me.ToolStripButton1.ToolTipText = "Zapisz Projekt"
		'
		'ToolStripButton2
		'
		Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
		Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ToolStripButton2.Name = "ToolStripButton2"
		Me.ToolStripButton2.Size = New System.Drawing.Size(23, 22)
		Me.ToolStripButton2.ToolTipText = "Ustawienia programu"
		'
		'ToolStripButton5
		'
		Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.ToolStripButton5.Image = CType(resources.GetObject("ToolStripButton5.Image"), System.Drawing.Image)
		Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ToolStripButton5.Name = "ToolStripButton5"
		Me.ToolStripButton5.Size = New System.Drawing.Size(23, 22)
		Me.ToolStripButton5.ToolTipText = "WWW"
		'
		'ToolStripButton6
		'
		Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.ToolStripButton6.Image = CType(resources.GetObject("ToolStripButton6.Image"), System.Drawing.Image)
		Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ToolStripButton6.Name = "ToolStripButton6"
		Me.ToolStripButton6.Size = New System.Drawing.Size(23, 22)
		Me.ToolStripButton6.Text = "Excel"
		Me.ToolStripButton6.Visible = False
		'
		'ToolStripSeparator3
		'
		Me.ToolStripSeparator3.AutoSize = False
		Me.ToolStripSeparator3.ForeColor = System.Drawing.Color.Black
		Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
		Me.ToolStripSeparator3.Size = New System.Drawing.Size(10, 25)
		'
		'ToolStripButton10
		'
		Me.ToolStripButton10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.ToolStripButton10.Image = CType(resources.GetObject("ToolStripButton10.Image"), System.Drawing.Image)
		Me.ToolStripButton10.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ToolStripButton10.Name = "ToolStripButton10"
		Me.ToolStripButton10.Size = New System.Drawing.Size(23, 22)
		Me.ToolStripButton10.ToolTipText = "Top RPN"
		'
		'ToolStripButton14
		'
		Me.ToolStripButton14.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.ToolStripButton14.Image = CType(resources.GetObject("ToolStripButton14.Image"), System.Drawing.Image)
		Me.ToolStripButton14.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ToolStripButton14.Name = "ToolStripButton14"
		Me.ToolStripButton14.Size = New System.Drawing.Size(23, 22)
		Me.ToolStripButton14.ToolTipText = "Top Severity"
		'
		'ToolStripButton13
		'
		Me.ToolStripButton13.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.ToolStripButton13.Image = CType(resources.GetObject("ToolStripButton13.Image"), System.Drawing.Image)
		Me.ToolStripButton13.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ToolStripButton13.Name = "ToolStripButton13"
		Me.ToolStripButton13.Size = New System.Drawing.Size(23, 22)
		Me.ToolStripButton13.ToolTipText = "Lista akcji"
		'
		'ToolStripSeparator2
		'
		Me.ToolStripSeparator2.AutoSize = False
		Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
		Me.ToolStripSeparator2.Size = New System.Drawing.Size(10, 25)
		'
		'ToolStripButton11
		'
		Me.ToolStripButton11.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.ToolStripButton11.Image = CType(resources.GetObject("ToolStripButton11.Image"), System.Drawing.Image)
		Me.ToolStripButton11.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ToolStripButton11.Name = "ToolStripButton11"
		Me.ToolStripButton11.Size = New System.Drawing.Size(23, 22)
		Me.ToolStripButton11.ToolTipText = "Tabela Charakterystyk Specialnych"
		'
		'ToolStripButton9
		'
		Me.ToolStripButton9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.ToolStripButton9.Image = CType(resources.GetObject("ToolStripButton9.Image"), System.Drawing.Image)
		Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ToolStripButton9.Name = "ToolStripButton9"
		Me.ToolStripButton9.Size = New System.Drawing.Size(23, 22)
		Me.ToolStripButton9.ToolTipText = "Matryca Diagramu Procesu"
		'
		'Wersja
		'
		Me.Wersja.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
		Me.Wersja.ForeColor = System.Drawing.Color.Yellow
		Me.Wersja.Name = "Wersja"
		Me.Wersja.Size = New System.Drawing.Size(0, 22)
		'
		'ToolStripSeparator4
		'
		Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
		Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
		'
		'ToolStripButton15
		'
		Me.ToolStripButton15.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.ToolStripButton15.Image = CType(resources.GetObject("ToolStripButton15.Image"), System.Drawing.Image)
		Me.ToolStripButton15.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ToolStripButton15.Name = "ToolStripButton15"
		Me.ToolStripButton15.Size = New System.Drawing.Size(23, 22)
		Me.ToolStripButton15.Text = "Pokaż pasek zadań"
		Me.ToolStripButton15.ToolTipText = "Matryca wadliwości procesów"
		'
		'ToolStripLabel5
		'
		Me.ToolStripLabel5.ForeColor = System.Drawing.Color.MediumBlue
		Me.ToolStripLabel5.Name = "ToolStripLabel5"
		Me.ToolStripLabel5.Size = New System.Drawing.Size(13, 22)
		Me.ToolStripLabel5.Text = "  "
		'
		'ToolStripButton12
		'
		Me.ToolStripButton12.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
		Me.ToolStripButton12.ForeColor = System.Drawing.Color.White
		Me.ToolStripButton12.Image = CType(resources.GetObject("ToolStripButton12.Image"), System.Drawing.Image)
		Me.ToolStripButton12.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ToolStripButton12.Name = "ToolStripButton12"
		Me.ToolStripButton12.Size = New System.Drawing.Size(38, 22)
		Me.ToolStripButton12.Text = "Ukryj"
		Me.ToolStripButton12.ToolTipText = "Ukryj listę"
		Me.ToolStripButton12.Visible = False
		'
		'StatusStrip1
		'
		Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Komunikat1, Me.Komunikat})
		Me.StatusStrip1.Location = New System.Drawing.Point(0, 633)
		Me.StatusStrip1.Name = "StatusStrip1"
		Me.StatusStrip1.Size = New System.Drawing.Size(1241, 25)
		Me.StatusStrip1.SizingGrip = False
		Me.StatusStrip1.TabIndex = 2
		Me.StatusStrip1.Text = "StatusStrip1"
		'
		'Komunikat1
		'
		Me.Komunikat1.AutoSize = False
		Me.Komunikat1.BackColor = System.Drawing.Color.Yellow
		Me.Komunikat1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
						Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
						Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
		Me.Komunikat1.BorderStyle = System.Windows.Forms.Border3DStyle.Raised
		Me.Komunikat1.Enabled = False
		Me.Komunikat1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.Komunikat1.ForeColor = System.Drawing.Color.Red
		Me.Komunikat1.Image = CType(resources.GetObject("Komunikat1.Image"), System.Drawing.Image)
		Me.Komunikat1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Komunikat1.Name = "Komunikat1"
		Me.Komunikat1.Size = New System.Drawing.Size(170, 20)
		Me.Komunikat1.Text = "Komunikat programu"
		Me.Komunikat1.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
		'
		'Komunikat
		'
		Me.Komunikat.AutoSize = False
		Me.Komunikat.BackColor = System.Drawing.Color.RoyalBlue
		Me.Komunikat.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.Komunikat.ForeColor = System.Drawing.Color.White
		Me.Komunikat.Name = "Komunikat"
		Me.Komunikat.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
		Me.Komunikat.Size = New System.Drawing.Size(1056, 20)
		Me.Komunikat.Spring = True
		'
		'SplitContainer1
		'
		Me.SplitContainer1.BackColor = System.Drawing.Color.SteelBlue
		Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Left
		Me.SplitContainer1.Location = New System.Drawing.Point(0, 50)
		Me.SplitContainer1.Name = "SplitContainer1"
		Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
		'
		'SplitContainer1.Panel1
		'
		Me.SplitContainer1.Panel1.Controls.Add(Me.ListBox1)
		Me.SplitContainer1.Panel1.Controls.Add(Me.TreeView1)
		Me.SplitContainer1.Panel1.Controls.Add(Me.ToolStrip2)
		Me.SplitContainer1.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.No
		'
		'SplitContainer1.Panel2
		'
		Me.SplitContainer1.Panel2.Controls.Add(Me.TreeView2)
		Me.SplitContainer1.Panel2.Controls.Add(Me.ToolStrip3)
		Me.SplitContainer1.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SplitContainer1.Size = New System.Drawing.Size(170, 583)
		Me.SplitContainer1.SplitterDistance = 308
		Me.SplitContainer1.SplitterWidth = 1
		Me.SplitContainer1.TabIndex = 7
		'
		'ListBox1
		'
		Me.ListBox1.BackColor = System.Drawing.Color.Yellow
		Me.ListBox1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ListBox1.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.ListBox1.FormattingEnabled = True
		Me.ListBox1.HorizontalScrollbar = True
		Me.ListBox1.ItemHeight = 12
		Me.ListBox1.Location = New System.Drawing.Point(0, 54)
		Me.ListBox1.Name = "ListBox1"
		Me.ListBox1.Size = New System.Drawing.Size(166, 244)
		Me.ListBox1.TabIndex = 2
		Me.ListBox1.Visible = False
		'
		'TreeView1
		'
		Me.TreeView1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TreeView1.Enabled = False
		Me.TreeView1.ImageIndex = 10
		Me.TreeView1.ImageList = Me.ImageList1
		Me.TreeView1.Location = New System.Drawing.Point(0, 54)
		Me.TreeView1.Name = "TreeView1"
		Me.TreeView1.SelectedImageIndex = 10
		Me.TreeView1.Size = New System.Drawing.Size(166, 250)
		Me.TreeView1.TabIndex = 1
		'
		'ImageList1
		'
		Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
		Me.ImageList1.Images.SetKeyName(0, "Shield 16x16.bmp")
		Me.ImageList1.Images.SetKeyName(1, "Text.bmp")
		Me.ImageList1.Images.SetKeyName(2, "Table.bmp")
		Me.ImageList1.Images.SetKeyName(3, "Wallet.bmp")
		Me.ImageList1.Images.SetKeyName(4, "Script.bmp")
		Me.ImageList1.Images.SetKeyName(5, "Pie chart.bmp")
		Me.ImageList1.Images.SetKeyName(6, "Table.bmp")
		Me.ImageList1.Images.SetKeyName(7, "Process.jpg")
		Me.ImageList1.Images.SetKeyName(8, "VI.jpg")
		Me.ImageList1.Images.SetKeyName(9, "transport.jpg")
		Me.ImageList1.Images.SetKeyName(10, "Zaznaczony3.jpg")
		Me.ImageList1.Images.SetKeyName(11, "a12.bmp")
		Me.ImageList1.Images.SetKeyName(12, "a11.bmp")
		Me.ImageList1.Images.SetKeyName(13, "a00000.bmp")
		Me.ImageList1.Images.SetKeyName(14, "a000000.bmp")
		Me.ImageList1.Images.SetKeyName(15, "padlock1.bmp")
		Me.ImageList1.Images.SetKeyName(16, "52.bmp")
		Me.ImageList1.Images.SetKeyName(17, "Globe.bmp")
		Me.ImageList1.Images.SetKeyName(18, "Computer 16x16.bmp")
		Me.ImageList1.Images.SetKeyName(19, "padlock3.bmp")
		Me.ImageList1.Images.SetKeyName(20, "padlock4.bmp")
		Me.ImageList1.Images.SetKeyName(21, "padlock5.bmp")
		'
		'ToolStrip2
		'
		Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
		Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripLabel3, Me.ToolStripLabel4, Me.ToolStripLabel7})
		Me.ToolStrip2.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
		Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
		Me.ToolStrip2.Name = "ToolStrip2"
		Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
		Me.ToolStrip2.Size = New System.Drawing.Size(166, 54)
		Me.ToolStrip2.TabIndex = 0
		Me.ToolStrip2.Text = "ToolStrip2"
		'
		'ToolStripLabel1
		'
		Me.ToolStripLabel1.AutoSize = False
		Me.ToolStripLabel1.BackColor = System.Drawing.Color.Blue
		Me.ToolStripLabel1.BackgroundImage = CType(resources.GetObject("ToolStripLabel1.BackgroundImage"), System.Drawing.Image)
		Me.ToolStripLabel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.ToolStripLabel1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
		Me.ToolStripLabel1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.ToolStripLabel1.ForeColor = System.Drawing.Color.Black
		Me.ToolStripLabel1.Name = "ToolStripLabel1"
		Me.ToolStripLabel1.Size = New System.Drawing.Size(165, 15)
		Me.ToolStripLabel1.Text = "Edytowany Projekt"
		'
		'ToolStripLabel3
		'
		Me.ToolStripLabel3.Name = "ToolStripLabel3"
		Me.ToolStripLabel3.Size = New System.Drawing.Size(0, 0)
		'
		'ToolStripLabel4
		'
		Me.ToolStripLabel4.AutoSize = False
		Me.ToolStripLabel4.BackColor = System.Drawing.Color.DodgerBlue
		Me.ToolStripLabel4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.ToolStripLabel4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
		Me.ToolStripLabel4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.ToolStripLabel4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.ToolStripLabel4.Name = "ToolStripLabel4"
		Me.ToolStripLabel4.Size = New System.Drawing.Size(165, 15)
		'
		'ToolStripLabel7
		'
		Me.ToolStripLabel7.AutoSize = False
		Me.ToolStripLabel7.BackColor = System.Drawing.Color.DodgerBlue
		Me.ToolStripLabel7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.ToolStripLabel7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.ToolStripLabel7.Name = "ToolStripLabel7"
		Me.ToolStripLabel7.Size = New System.Drawing.Size(165, 15)
		'
		'TreeView2
		'
		Me.TreeView2.ContextMenuStrip = Me.ContextMenuStrip1
		Me.TreeView2.Dock = System.Windows.Forms.DockStyle.Fill
		Me.TreeView2.Enabled = False
		Me.TreeView2.ImageIndex = 17
		Me.TreeView2.ImageList = Me.ImageList1
		Me.TreeView2.Location = New System.Drawing.Point(0, 40)
		Me.TreeView2.Name = "TreeView2"
		Me.TreeView2.SelectedImageIndex = 10
		Me.TreeView2.Size = New System.Drawing.Size(166, 230)
		Me.TreeView2.TabIndex = 1
		'
		'ContextMenuStrip1
		'
		Me.ContextMenuStrip1.BackColor = System.Drawing.Color.LightSteelBlue
		Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProjectDelete, Me.GroupDelete, Me.ToolStripSeparator1, Me.ShowPath, Me.OpenPath})
		Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
		Me.ContextMenuStrip1.Size = New System.Drawing.Size(205, 98)
		'
		'ProjectDelete
		'
		Me.ProjectDelete.Enabled = False
		Me.ProjectDelete.Image = CType(resources.GetObject("ProjectDelete.Image"), System.Drawing.Image)
		Me.ProjectDelete.Name = "ProjectDelete"
		Me.ProjectDelete.Size = New System.Drawing.Size(204, 22)
		Me.ProjectDelete.Text = "Usuń pojedynczy Projekt"
		'
		'GroupDelete
		'
		Me.GroupDelete.Enabled = False
		Me.GroupDelete.Image = CType(resources.GetObject("GroupDelete.Image"), System.Drawing.Image)
		Me.GroupDelete.Name = "GroupDelete"
		Me.GroupDelete.Size = New System.Drawing.Size(204, 22)
		Me.GroupDelete.Text = "Usuń grupę Projektów"
		'
		'ToolStripSeparator1
		'
		Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
		Me.ToolStripSeparator1.Size = New System.Drawing.Size(201, 6)
		'
		'ShowPath
		'
		Me.ShowPath.Enabled = False
		Me.ShowPath.Image = CType(resources.GetObject("ShowPath.Image"), System.Drawing.Image)
		Me.ShowPath.Name = "ShowPath"
		Me.ShowPath.Size = New System.Drawing.Size(204, 22)
		Me.ShowPath.Text = "Pokaż ścieżkę"
		'
		'OpenPath
		'
		Me.OpenPath.Enabled = False
		Me.OpenPath.Image = CType(resources.GetObject("OpenPath.Image"), System.Drawing.Image)
		Me.OpenPath.Name = "OpenPath"
		Me.OpenPath.Size = New System.Drawing.Size(204, 22)
		Me.OpenPath.Text = "Otwórz katalog"
		'
		'ToolStrip3
		'
		Me.ToolStrip3.Enabled = False
		Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
		Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.ToolStripButton3, Me.ToolStripButton4, Me.ToolStripLabel6})
		Me.ToolStrip3.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
		Me.ToolStrip3.Location = New System.Drawing.Point(0, 0)
		Me.ToolStrip3.Name = "ToolStrip3"
		Me.ToolStrip3.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
		Me.ToolStrip3.ShowItemToolTips = False
		Me.ToolStrip3.Size = New System.Drawing.Size(166, 40)
		Me.ToolStrip3.TabIndex = 0
		Me.ToolStrip3.Text = "ToolStrip3"
		'
		'ToolStripLabel2
		'
		Me.ToolStripLabel2.AutoSize = False
		Me.ToolStripLabel2.BackColor = System.Drawing.Color.SteelBlue
		Me.ToolStripLabel2.BackgroundImage = CType(resources.GetObject("ToolStripLabel2.BackgroundImage"), System.Drawing.Image)
		Me.ToolStripLabel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.ToolStripLabel2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
		Me.ToolStripLabel2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.ToolStripLabel2.ForeColor = System.Drawing.Color.Black
		Me.ToolStripLabel2.Name = "ToolStripLabel2"
		Me.ToolStripLabel2.Size = New System.Drawing.Size(165, 15)
		Me.ToolStripLabel2.Text = "Otwórz Projekt"
		'
		'ToolStripButton3
		'
		Me.ToolStripButton3.Checked = True
		Me.ToolStripButton3.CheckState = System.Windows.Forms.CheckState.Checked
		Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
		Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
		Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ToolStripButton3.Name = "ToolStripButton3"
		Me.ToolStripButton3.Size = New System.Drawing.Size(80, 19)
		Me.ToolStripButton3.Text = "Dysk Lokalny"
		Me.ToolStripButton3.ToolTipText = "Dysk Lokalny"
		'
		'ToolStripButton4
		'
		Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
		Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.ToolStripButton4.Name = "ToolStripButton4"
		Me.ToolStripButton4.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
		Me.ToolStripButton4.Size = New System.Drawing.Size(43, 19)
		Me.ToolStripButton4.Text = "Server"
		'
		'ToolStripLabel6
		'
		Me.ToolStripLabel6.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
		Me.ToolStripLabel6.AutoSize = False
		Me.ToolStripLabel6.BackColor = System.Drawing.Color.Transparent
		Me.ToolStripLabel6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.ToolStripLabel6.Name = "ToolStripLabel6"
		Me.ToolStripLabel6.Size = New System.Drawing.Size(22, 15)
		'
		'MenuStrip1
		'
		Me.MenuStrip1.AutoSize = False
		Me.MenuStrip1.BackColor = System.Drawing.Color.Transparent
		Me.MenuStrip1.BackgroundImage = CType(resources.GetObject("MenuStrip1.BackgroundImage"), System.Drawing.Image)
		Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem, Me.OProgramieToolStripMenuItem, Me.User})
		Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
		Me.MenuStrip1.Name = "MenuStrip1"
		Me.MenuStrip1.Size = New System.Drawing.Size(1241, 25)
		Me.MenuStrip1.TabIndex = 9
		'
		'ToolStripMenuItem
		'
		Me.ToolStripMenuItem.BackColor = System.Drawing.Color.Transparent
		Me.ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InstrukcjaProgramuQdocToolStripMenuItem})
		Me.ToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.ToolStripMenuItem.ForeColor = System.Drawing.Color.White
		Me.ToolStripMenuItem.Name = "ToolStripMenuItem"
		Me.ToolStripMenuItem.Padding = New System.Windows.Forms.Padding(0)
		Me.ToolStripMenuItem.Size = New System.Drawing.Size(54, 21)
		Me.ToolStripMenuItem.Text = "Pomoc"
		'
		'InstrukcjaProgramuQdocToolStripMenuItem
		'
		Me.InstrukcjaProgramuQdocToolStripMenuItem.BackColor = System.Drawing.Color.DodgerBlue
		Me.InstrukcjaProgramuQdocToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.InstrukcjaProgramuQdocToolStripMenuItem.Name = "InstrukcjaProgramuQdocToolStripMenuItem"
		Me.InstrukcjaProgramuQdocToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
		Me.InstrukcjaProgramuQdocToolStripMenuItem.Text = "Instrukcja Programu Qdoc"
		'
		'OProgramieToolStripMenuItem
		'
		Me.OProgramieToolStripMenuItem.BackColor = System.Drawing.Color.Transparent
		Me.OProgramieToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
		Me.OProgramieToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.QdocVer11ToolStripMenuItem, Me.McAllTexasToolStripMenuItem})
		Me.OProgramieToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.OProgramieToolStripMenuItem.ForeColor = System.Drawing.Color.White
		Me.OProgramieToolStripMenuItem.Name = "OProgramieToolStripMenuItem"
		Me.OProgramieToolStripMenuItem.Size = New System.Drawing.Size(100, 21)
		Me.OProgramieToolStripMenuItem.Text = "O Programie"
		'
		'QdocVer11ToolStripMenuItem
		'
		Me.QdocVer11ToolStripMenuItem.BackColor = System.Drawing.Color.DodgerBlue
		Me.QdocVer11ToolStripMenuItem.Enabled = False
		Me.QdocVer11ToolStripMenuItem.ForeColor = System.Drawing.Color.Maroon
		Me.QdocVer11ToolStripMenuItem.Name = "QdocVer11ToolStripMenuItem"
		Me.QdocVer11ToolStripMenuItem.Size = New System.Drawing.Size(351, 22)
		Me.QdocVer11ToolStripMenuItem.Text = "Qdoc ver.2.9"
		'
		'McAllTexasToolStripMenuItem
		'
		Me.McAllTexasToolStripMenuItem.BackColor = System.Drawing.Color.DodgerBlue
		Me.McAllTexasToolStripMenuItem.Enabled = False
		Me.McAllTexasToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.McAllTexasToolStripMenuItem.Name = "McAllTexasToolStripMenuItem"
		Me.McAllTexasToolStripMenuItem.Size = New System.Drawing.Size(351, 22)
		Me.McAllTexasToolStripMenuItem.Text = "Contoso Production Services (Plant 1)"
		'
		'User
		'
		Me.User.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
		Me.User.ForeColor = System.Drawing.Color.White
		Me.User.Name = "User"
		Me.User.Size = New System.Drawing.Size(12, 21)
		'
		'Timer1
		'
		Me.Timer1.Interval = 1200
		'
		'Main
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.RoyalBlue
		Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
		Me.ClientSize = New System.Drawing.Size(1241, 658)
		Me.Controls.Add(Me.SplitContainer1)
		Me.Controls.Add(Me.StatusStrip1)
		Me.Controls.Add(Me.ToolStrip1)
		Me.Controls.Add(Me.MenuStrip1)
		Me.DoubleBuffered = True
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.IsMdiContainer = True
		Me.MainMenuStrip = Me.MenuStrip1
		Me.MaximizeBox = False
		Me.Name = "Main"
		Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
		Me.Text = "Doc"
		Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
		Me.ToolStrip1.ResumeLayout(False)
		Me.ToolStrip1.PerformLayout()
		Me.StatusStrip1.ResumeLayout(False)
		Me.StatusStrip1.PerformLayout()
		Me.SplitContainer1.Panel1.ResumeLayout(False)
		Me.SplitContainer1.Panel1.PerformLayout()
		Me.SplitContainer1.Panel2.ResumeLayout(False)
		Me.SplitContainer1.Panel2.PerformLayout()
		Me.SplitContainer1.ResumeLayout(False)
		Me.ToolStrip2.ResumeLayout(False)
		Me.ToolStrip2.PerformLayout()
		Me.ContextMenuStrip1.ResumeLayout(False)
		Me.ToolStrip3.ResumeLayout(False)
		Me.ToolStrip3.PerformLayout()
		Me.MenuStrip1.ResumeLayout(False)
		Me.MenuStrip1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
End Class
