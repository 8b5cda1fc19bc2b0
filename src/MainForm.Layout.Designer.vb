Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.StockGridView = New System.Windows.Forms.DataGridView()
        Me.GridContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MinOffCutTextBox = New System.Windows.Forms.TextBox()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.ProjectInfoPage = New System.Windows.Forms.TabPage()
        Me.ProjectInfoPanel = New System.Windows.Forms.Panel()
        Me.CutWidthTextBox = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.MaterialTextBox = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.OptimizationCombo = New System.Windows.Forms.ComboBox()
        Me.UnitsCombo = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.NotesTextBox = New System.Windows.Forms.TextBox()
        Me.ProjectNameTextBox = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.StockPage = New System.Windows.Forms.TabPage()
        Me.PartsPage = New System.Windows.Forms.TabPage()
        Me.PartsGridView = New System.Windows.Forms.DataGridView()
        Me.ResultsPage = New System.Windows.Forms.TabPage()
        Me.ShowAllSolutionsLink = New System.Windows.Forms.LinkLabel()
        Me.lblStockName = New System.Windows.Forms.Label()
        Me.StockPartsGridView = New System.Windows.Forms.DataGridView()
        Me.CollapseAllLink = New System.Windows.Forms.LinkLabel()
        Me.ExpandAllLink = New System.Windows.Forms.LinkLabel()
        Me.ProgressPanel = New System.Windows.Forms.Panel()
        Me.lblWasteLabel = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ProgressBar = New System.Windows.Forms.ProgressBar()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.WasteBar = New System.Windows.Forms.ProgressBar()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.OptionsButton = New System.Windows.Forms.Button()
        Me.NumCutsLabel = New System.Windows.Forms.Label()
        Me.lblNumParts = New System.Windows.Forms.Label()
        Me.NumPatternsLabel = New System.Windows.Forms.Label()
        Me.lblStockCount = New System.Windows.Forms.Label()
        Me.CalculateButton = New System.Windows.Forms.Button()
        Me.lblWaste = New System.Windows.Forms.Label()
        Me.lblPartLength = New System.Windows.Forms.Label()
        Me.lblStockLength = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IndexToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ActivateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.CheckForUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SendDiagnosticsReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.OpenToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.Calculate = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.StockGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GridContextMenu.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.ProjectInfoPage.SuspendLayout()
        Me.ProjectInfoPanel.SuspendLayout()
        Me.StockPage.SuspendLayout()
        Me.PartsPage.SuspendLayout()
        CType(Me.PartsGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ResultsPage.SuspendLayout()
        CType(Me.StockPartsGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ProgressPanel.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StockGridView
        '
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.WhiteSmoke
        Me.StockGridView.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle13
        Me.StockGridView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StockGridView.BackgroundColor = System.Drawing.SystemColors.Window
        Me.StockGridView.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.StockGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.StockGridView.Location = New System.Drawing.Point(3, 3)
        Me.StockGridView.Name = "StockGridView"
        Me.StockGridView.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.StockGridView.Size = New System.Drawing.Size(722, 419)
        Me.StockGridView.TabIndex = 7
        '
        'GridContextMenu
        '
        Me.GridContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteMenuItem})
        Me.GridContextMenu.Name = "GridContextMenu"
        Me.GridContextMenu.Size = New System.Drawing.Size(134, 26)
        '
        'DeleteMenuItem
        '
        Me.DeleteMenuItem.Name = "DeleteMenuItem"
        Me.DeleteMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.DeleteMenuItem.Text = "Delete Row"
        '
        'ToolTip1
        '
        '
        'MinOffCutTextBox
        '
        Me.MinOffCutTextBox.Location = New System.Drawing.Point(136, 256)
        Me.MinOffCutTextBox.Name = "MinOffCutTextBox"
        Me.MinOffCutTextBox.Size = New System.Drawing.Size(150, 20)
        Me.MinOffCutTextBox.TabIndex = 22
        Me.ToolTip1.SetToolTip(Me.MinOffCutTextBox, "Cut stock so that you have a minimum of this length left.  This is to allow for tr" & _
                "imming damged end from stock and providing a safety factor")
        '
        'TreeView1
        '
        Me.TreeView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TreeView1.ImageIndex = 1
        Me.TreeView1.ImageList = Me.ImageList
        Me.TreeView1.Location = New System.Drawing.Point(3, 3)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.SelectedImageIndex = 0
        Me.TreeView1.Size = New System.Drawing.Size(260, 395)
        Me.TreeView1.TabIndex = 7
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "ERROR")
        Me.ImageList.Images.SetKeyName(1, "FOLDER")
        Me.ImageList.Images.SetKeyName(2, "PART")
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.ProjectInfoPage)
        Me.TabControl1.Controls.Add(Me.StockPage)
        Me.TabControl1.Controls.Add(Me.PartsPage)
        Me.TabControl1.Controls.Add(Me.ResultsPage)
        Me.TabControl1.HotTrack = True
        Me.TabControl1.Location = New System.Drawing.Point(12, 52)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(736, 452)
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControl1.TabIndex = 8
        '
        'ProjectInfoPage
        '
        Me.ProjectInfoPage.Controls.Add(Me.ProjectInfoPanel)
        Me.ProjectInfoPage.Location = New System.Drawing.Point(4, 23)
        Me.ProjectInfoPage.Name = "ProjectInfoPage"
        Me.ProjectInfoPage.Size = New System.Drawing.Size(728, 425)
        Me.ProjectInfoPage.TabIndex = 3
        Me.ProjectInfoPage.Text = "Project Info"
        Me.ProjectInfoPage.UseVisualStyleBackColor = True
        '
        'ProjectInfoPanel
        '
        Me.ProjectInfoPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProjectInfoPanel.Controls.Add(Me.CutWidthTextBox)
        Me.ProjectInfoPanel.Controls.Add(Me.Label16)
        Me.ProjectInfoPanel.Controls.Add(Me.Label15)
        Me.ProjectInfoPanel.Controls.Add(Me.Label14)
        Me.ProjectInfoPanel.Controls.Add(Me.MinOffCutTextBox)
        Me.ProjectInfoPanel.Controls.Add(Me.Label17)
        Me.ProjectInfoPanel.Controls.Add(Me.Label12)
        Me.ProjectInfoPanel.Controls.Add(Me.MaterialTextBox)
        Me.ProjectInfoPanel.Controls.Add(Me.Label10)
        Me.ProjectInfoPanel.Controls.Add(Me.Label18)
        Me.ProjectInfoPanel.Controls.Add(Me.Label11)
        Me.ProjectInfoPanel.Controls.Add(Me.OptimizationCombo)
        Me.ProjectInfoPanel.Controls.Add(Me.UnitsCombo)
        Me.ProjectInfoPanel.Controls.Add(Me.Label19)
        Me.ProjectInfoPanel.Controls.Add(Me.Label9)
        Me.ProjectInfoPanel.Controls.Add(Me.NotesTextBox)
        Me.ProjectInfoPanel.Controls.Add(Me.ProjectNameTextBox)
        Me.ProjectInfoPanel.Controls.Add(Me.Label8)
        Me.ProjectInfoPanel.Controls.Add(Me.Label7)
        Me.ProjectInfoPanel.Location = New System.Drawing.Point(0, 0)
        Me.ProjectInfoPanel.Name = "ProjectInfoPanel"
        Me.ProjectInfoPanel.Size = New System.Drawing.Size(728, 425)
        Me.ProjectInfoPanel.TabIndex = 11
        '
        'CutWidthTextBox
        '
        Me.CutWidthTextBox.Location = New System.Drawing.Point(137, 289)
        Me.CutWidthTextBox.Name = "CutWidthTextBox"
        Me.CutWidthTextBox.Size = New System.Drawing.Size(149, 20)
        Me.CutWidthTextBox.TabIndex = 25
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(68, 292)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(63, 14)
        Me.Label16.TabIndex = 24
        Me.Label16.Text = "Cut Width:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(67, 295)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(63, 14)
        Me.Label15.TabIndex = 24
        Me.Label15.Text = "Cut Width:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(306, 259)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(92, 14)
        Me.Label14.TabIndex = 23
        Me.Label14.Text = "(per stock length)"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(11, 259)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(120, 14)
        Me.Label17.TabIndex = 21
        Me.Label17.Text = "Required Min Waste:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(10, 259)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(120, 14)
        Me.Label12.TabIndex = 21
        Me.Label12.Text = "Required Min Waste:"
        '
        'MaterialTextBox
        '
        Me.MaterialTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MaterialTextBox.Location = New System.Drawing.Point(136, 57)
        Me.MaterialTextBox.Name = "MaterialTextBox"
        Me.MaterialTextBox.Size = New System.Drawing.Size(544, 20)
        Me.MaterialTextBox.TabIndex = 14
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(76, 57)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(54, 14)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "Material:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(18, 223)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(112, 14)
        Me.Label18.TabIndex = 19
        Me.Label18.Text = "Optimization Level:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(18, 220)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(112, 14)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = "Optimization Level:"
        '
        'OptimizationCombo
        '
        Me.OptimizationCombo.DisplayMember = "Name"
        Me.OptimizationCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.OptimizationCombo.FormattingEnabled = True
        Me.OptimizationCombo.Location = New System.Drawing.Point(136, 220)
        Me.OptimizationCombo.Name = "OptimizationCombo"
        Me.OptimizationCombo.Size = New System.Drawing.Size(150, 22)
        Me.OptimizationCombo.TabIndex = 18
        '
        'UnitsCombo
        '
        Me.UnitsCombo.FormattingEnabled = True
        Me.UnitsCombo.Items.AddRange(New Object() {"mm", "cm", "m", "km", "in", "ft", "yards", "miles"})
        Me.UnitsCombo.Location = New System.Drawing.Point(136, 184)
        Me.UnitsCombo.Name = "UnitsCombo"
        Me.UnitsCombo.Size = New System.Drawing.Size(150, 22)
        Me.UnitsCombo.TabIndex = 17
        Me.UnitsCombo.Text = "in"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(93, 187)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(38, 14)
        Me.Label19.TabIndex = 16
        Me.Label19.Text = "Units:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(92, 184)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(38, 14)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Units:"
        '
        'NotesTextBox
        '
        Me.NotesTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NotesTextBox.Location = New System.Drawing.Point(136, 91)
        Me.NotesTextBox.Multiline = True
        Me.NotesTextBox.Name = "NotesTextBox"
        Me.NotesTextBox.Size = New System.Drawing.Size(544, 79)
        Me.NotesTextBox.TabIndex = 15
        '
        'ProjectNameTextBox
        '
        Me.ProjectNameTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProjectNameTextBox.Location = New System.Drawing.Point(136, 23)
        Me.ProjectNameTextBox.Name = "ProjectNameTextBox"
        Me.ProjectNameTextBox.Size = New System.Drawing.Size(544, 20)
        Me.ProjectNameTextBox.TabIndex = 13
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(88, 91)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(42, 14)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Notes:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(47, 23)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(83, 14)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Project Name:"
        '
        'StockPage
        '
        Me.StockPage.Controls.Add(Me.StockGridView)
        Me.StockPage.Location = New System.Drawing.Point(4, 23)
        Me.StockPage.Name = "StockPage"
        Me.StockPage.Padding = New System.Windows.Forms.Padding(3)
        Me.StockPage.Size = New System.Drawing.Size(728, 425)
        Me.StockPage.TabIndex = 0
        Me.StockPage.Text = "Stock Lengths"
        Me.StockPage.UseVisualStyleBackColor = True
        '
        'PartsPage
        '
        Me.PartsPage.Controls.Add(Me.PartsGridView)
        Me.PartsPage.Location = New System.Drawing.Point(4, 23)
        Me.PartsPage.Name = "PartsPage"
        Me.PartsPage.Padding = New System.Windows.Forms.Padding(3)
        Me.PartsPage.Size = New System.Drawing.Size(728, 425)
        Me.PartsPage.TabIndex = 1
        Me.PartsPage.Text = "Project Lengths"
        Me.PartsPage.UseVisualStyleBackColor = True
        '
        'PartsGridView
        '
        Me.PartsGridView.AllowUserToOrderColumns = True
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PartsGridView.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle14
        Me.PartsGridView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PartsGridView.BackgroundColor = System.Drawing.SystemColors.Window
        Me.PartsGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.PartsGridView.Location = New System.Drawing.Point(3, 3)
        Me.PartsGridView.Name = "PartsGridView"
        Me.PartsGridView.Size = New System.Drawing.Size(722, 419)
        Me.PartsGridView.TabIndex = 6
        '
        'ResultsPage
        '
        Me.ResultsPage.Controls.Add(Me.ShowAllSolutionsLink)
        Me.ResultsPage.Controls.Add(Me.lblStockName)
        Me.ResultsPage.Controls.Add(Me.StockPartsGridView)
        Me.ResultsPage.Controls.Add(Me.CollapseAllLink)
        Me.ResultsPage.Controls.Add(Me.ExpandAllLink)
        Me.ResultsPage.Controls.Add(Me.ProgressPanel)
        Me.ResultsPage.Controls.Add(Me.TreeView1)
        Me.ResultsPage.Controls.Add(Me.Panel1)
        Me.ResultsPage.Location = New System.Drawing.Point(4, 23)
        Me.ResultsPage.Name = "ResultsPage"
        Me.ResultsPage.Size = New System.Drawing.Size(728, 425)
        Me.ResultsPage.TabIndex = 2
        Me.ResultsPage.Text = "Results"
        Me.ResultsPage.UseVisualStyleBackColor = True
        '
        'ShowAllSolutionsLink
        '
        Me.ShowAllSolutionsLink.AutoSize = True
        Me.ShowAllSolutionsLink.Location = New System.Drawing.Point(605, 181)
        Me.ShowAllSolutionsLink.Name = "ShowAllSolutionsLink"
        Me.ShowAllSolutionsLink.Size = New System.Drawing.Size(97, 14)
        Me.ShowAllSolutionsLink.TabIndex = 19
        Me.ShowAllSolutionsLink.TabStop = True
        Me.ShowAllSolutionsLink.Text = "Show All Solutions"
        Me.ShowAllSolutionsLink.Visible = False
        '
        'lblStockName
        '
        Me.lblStockName.AutoSize = True
        Me.lblStockName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStockName.Location = New System.Drawing.Point(278, 181)
        Me.lblStockName.Name = "lblStockName"
        Me.lblStockName.Size = New System.Drawing.Size(58, 16)
        Me.lblStockName.TabIndex = 18
        Me.lblStockName.Text = "Label12"
        Me.lblStockName.Visible = False
        '
        'StockPartsGridView
        '
        Me.StockPartsGridView.AllowUserToAddRows = False
        Me.StockPartsGridView.AllowUserToDeleteRows = False
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.WhiteSmoke
        Me.StockPartsGridView.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle16
        Me.StockPartsGridView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StockPartsGridView.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.StockPartsGridView.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.StockPartsGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.StockPartsGridView.Location = New System.Drawing.Point(278, 205)
        Me.StockPartsGridView.Name = "StockPartsGridView"
        Me.StockPartsGridView.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.StockPartsGridView.RowHeadersVisible = False
        Me.StockPartsGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.StockPartsGridView.Size = New System.Drawing.Size(434, 193)
        Me.StockPartsGridView.TabIndex = 16
        Me.StockPartsGridView.Visible = False
        '
        'CollapseAllLink
        '
        Me.CollapseAllLink.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CollapseAllLink.AutoSize = True
        Me.CollapseAllLink.Location = New System.Drawing.Point(67, 401)
        Me.CollapseAllLink.Name = "CollapseAllLink"
        Me.CollapseAllLink.Size = New System.Drawing.Size(62, 14)
        Me.CollapseAllLink.TabIndex = 15
        Me.CollapseAllLink.TabStop = True
        Me.CollapseAllLink.Text = "Collapse All"
        '
        'ExpandAllLink
        '
        Me.ExpandAllLink.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ExpandAllLink.AutoSize = True
        Me.ExpandAllLink.Location = New System.Drawing.Point(3, 401)
        Me.ExpandAllLink.Name = "ExpandAllLink"
        Me.ExpandAllLink.Size = New System.Drawing.Size(57, 14)
        Me.ExpandAllLink.TabIndex = 14
        Me.ExpandAllLink.TabStop = True
        Me.ExpandAllLink.Text = "Expand All"
        '
        'ProgressPanel
        '
        Me.ProgressPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressPanel.Controls.Add(Me.lblWasteLabel)
        Me.ProgressPanel.Controls.Add(Me.Label1)
        Me.ProgressPanel.Controls.Add(Me.ProgressBar)
        Me.ProgressPanel.Controls.Add(Me.btnCancel)
        Me.ProgressPanel.Controls.Add(Me.WasteBar)
        Me.ProgressPanel.Location = New System.Drawing.Point(502, 3)
        Me.ProgressPanel.Name = "ProgressPanel"
        Me.ProgressPanel.Size = New System.Drawing.Size(210, 148)
        Me.ProgressPanel.TabIndex = 13
        '
        'lblWasteLabel
        '
        Me.lblWasteLabel.AutoSize = True
        Me.lblWasteLabel.Location = New System.Drawing.Point(10, 57)
        Me.lblWasteLabel.Name = "lblWasteLabel"
        Me.lblWasteLabel.Size = New System.Drawing.Size(38, 14)
        Me.lblWasteLabel.TabIndex = 17
        Me.lblWasteLabel.Text = "Waste"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 14)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Progress"
        '
        'ProgressBar
        '
        Me.ProgressBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar.Location = New System.Drawing.Point(13, 24)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(184, 16)
        Me.ProgressBar.TabIndex = 15
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(13, 107)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(109, 27)
        Me.btnCancel.TabIndex = 14
        Me.btnCancel.Text = "Stop"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'WasteBar
        '
        Me.WasteBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WasteBar.BackColor = System.Drawing.Color.White
        Me.WasteBar.ForeColor = System.Drawing.Color.Green
        Me.WasteBar.Location = New System.Drawing.Point(13, 74)
        Me.WasteBar.Name = "WasteBar"
        Me.WasteBar.Size = New System.Drawing.Size(184, 17)
        Me.WasteBar.TabIndex = 13
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.OptionsButton)
        Me.Panel1.Controls.Add(Me.NumCutsLabel)
        Me.Panel1.Controls.Add(Me.lblNumParts)
        Me.Panel1.Controls.Add(Me.NumPatternsLabel)
        Me.Panel1.Controls.Add(Me.lblStockCount)
        Me.Panel1.Controls.Add(Me.CalculateButton)
        Me.Panel1.Controls.Add(Me.lblWaste)
        Me.Panel1.Controls.Add(Me.lblPartLength)
        Me.Panel1.Controls.Add(Me.lblStockLength)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Location = New System.Drawing.Point(278, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(434, 170)
        Me.Panel1.TabIndex = 17
        '
        'OptionsButton
        '
        Me.OptionsButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OptionsButton.Image = CType(resources.GetObject("OptionsButton.Image"), System.Drawing.Image)
        Me.OptionsButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.OptionsButton.Location = New System.Drawing.Point(353, 36)
        Me.OptionsButton.Name = "OptionsButton"
        Me.OptionsButton.Size = New System.Drawing.Size(75, 23)
        Me.OptionsButton.TabIndex = 19
        Me.OptionsButton.Text = "Options"
        Me.OptionsButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.OptionsButton.UseVisualStyleBackColor = True
        '
        'NumCutsLabel
        '
        Me.NumCutsLabel.AutoSize = True
        Me.NumCutsLabel.Location = New System.Drawing.Point(129, 151)
        Me.NumCutsLabel.Name = "NumCutsLabel"
        Me.NumCutsLabel.Size = New System.Drawing.Size(0, 14)
        Me.NumCutsLabel.TabIndex = 9
        Me.NumCutsLabel.Text = "Label11"
        Me.NumCutsLabel.Visible = False
        '
        'lblNumParts
        '
        Me.lblNumParts.AutoSize = True
        Me.lblNumParts.Location = New System.Drawing.Point(129, 103)
        Me.lblNumParts.Name = "lblNumParts"
        Me.lblNumParts.Size = New System.Drawing.Size(44, 14)
        Me.lblNumParts.TabIndex = 9
        Me.lblNumParts.Text = "Label11"
        '
        'NumPatternsLabel
        '
        Me.NumPatternsLabel.AutoSize = True
        Me.NumPatternsLabel.Location = New System.Drawing.Point(129, 127)
        Me.NumPatternsLabel.Name = "NumPatternsLabel"
        Me.NumPatternsLabel.Size = New System.Drawing.Size(0, 14)
        Me.NumPatternsLabel.TabIndex = 8
        '
        'lblStockCount
        '
        Me.lblStockCount.AutoSize = True
        Me.lblStockCount.Location = New System.Drawing.Point(129, 79)
        Me.lblStockCount.Name = "lblStockCount"
        Me.lblStockCount.Size = New System.Drawing.Size(45, 14)
        Me.lblStockCount.TabIndex = 8
        Me.lblStockCount.Text = "Label10"
        '
        'CalculateButton
        '
        Me.CalculateButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CalculateButton.Image = CType(resources.GetObject("CalculateButton.Image"), System.Drawing.Image)
        Me.CalculateButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CalculateButton.Location = New System.Drawing.Point(353, 7)
        Me.CalculateButton.Name = "CalculateButton"
        Me.CalculateButton.Size = New System.Drawing.Size(75, 23)
        Me.CalculateButton.TabIndex = 18
        Me.CalculateButton.Text = "Calculate"
        Me.CalculateButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CalculateButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CalculateButton.UseVisualStyleBackColor = True
        '
        'lblWaste
        '
        Me.lblWaste.AutoSize = True
        Me.lblWaste.Location = New System.Drawing.Point(129, 55)
        Me.lblWaste.Name = "lblWaste"
        Me.lblWaste.Size = New System.Drawing.Size(39, 14)
        Me.lblWaste.TabIndex = 7
        Me.lblWaste.Text = "Label9"
        '
        'lblPartLength
        '
        Me.lblPartLength.AutoSize = True
        Me.lblPartLength.Location = New System.Drawing.Point(129, 31)
        Me.lblPartLength.Name = "lblPartLength"
        Me.lblPartLength.Size = New System.Drawing.Size(39, 14)
        Me.lblPartLength.TabIndex = 6
        Me.lblPartLength.Text = "Label8"
        '
        'lblStockLength
        '
        Me.lblStockLength.AutoSize = True
        Me.lblStockLength.Location = New System.Drawing.Point(129, 7)
        Me.lblStockLength.Name = "lblStockLength"
        Me.lblStockLength.Size = New System.Drawing.Size(39, 14)
        Me.lblStockLength.TabIndex = 5
        Me.lblStockLength.Text = "Label7"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(10, 151)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(97, 14)
        Me.Label20.TabIndex = 4
        Me.Label20.Text = "Number of Cuts:"
        Me.Label20.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(10, 103)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(117, 14)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Number of Lengths:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(10, 127)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(118, 14)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "Number of Patterns:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(10, 79)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(102, 14)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Number of Stock:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(10, 55)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(73, 14)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Total Waste:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(10, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 14)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Total Project Length:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(10, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 14)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Total Stock Length:"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(760, 24)
        Me.MenuStrip1.TabIndex = 9
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.OpenToolStripMenuItem, Me.toolStripSeparator, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.toolStripSeparator1, Me.PrintToolStripMenuItem, Me.PrintPreviewToolStripMenuItem, Me.toolStripSeparator2, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Image = CType(resources.GetObject("NewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NewToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.NewToolStripMenuItem.Text = "&New"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Image = CType(resources.GetObject("OpenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OpenToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.OpenToolStripMenuItem.Text = "&Open"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(143, 6)
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Image = CType(resources.GetObject("SaveToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SaveToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.SaveToolStripMenuItem.Text = "&Save"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.SaveAsToolStripMenuItem.Text = "Save &As"
        '
        'toolStripSeparator1
        '
        Me.toolStripSeparator1.Name = "toolStripSeparator1"
        Me.toolStripSeparator1.Size = New System.Drawing.Size(143, 6)
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Image = CType(resources.GetObject("PrintToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PrintToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.PrintToolStripMenuItem.Text = "&Print"
        '
        'PrintPreviewToolStripMenuItem
        '
        Me.PrintPreviewToolStripMenuItem.Image = CType(resources.GetObject("PrintPreviewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PrintPreviewToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintPreviewToolStripMenuItem.Name = "PrintPreviewToolStripMenuItem"
        Me.PrintPreviewToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.PrintPreviewToolStripMenuItem.Text = "Print Pre&view"
        '
        'toolStripSeparator2
        '
        Me.toolStripSeparator2.Name = "toolStripSeparator2"
        Me.toolStripSeparator2.Size = New System.Drawing.Size(143, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectAllToolStripMenuItem, Me.DeleteToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.EditToolStripMenuItem.Text = "&Edit"
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.SelectAllToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.SelectAllToolStripMenuItem.Text = "Select &All"
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OptionsToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.ToolsToolStripMenuItem.Text = "&Tools"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Image = CType(resources.GetObject("OptionsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OptionsToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(125, 22)
        Me.OptionsToolStripMenuItem.Text = "&Options..."
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContentsToolStripMenuItem, Me.IndexToolStripMenuItem, Me.ToolStripSeparator3, Me.ActivateToolStripMenuItem, Me.toolStripSeparator5, Me.CheckForUpdatesToolStripMenuItem, Me.SendDiagnosticsReportToolStripMenuItem, Me.ToolStripSeparator9, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'ContentsToolStripMenuItem
        '
        Me.ContentsToolStripMenuItem.Name = "ContentsToolStripMenuItem"
        Me.ContentsToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.ContentsToolStripMenuItem.Text = "&Contents"
        '
        'IndexToolStripMenuItem
        '
        Me.IndexToolStripMenuItem.Name = "IndexToolStripMenuItem"
        Me.IndexToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.IndexToolStripMenuItem.Text = "&Index"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(208, 6)
        '
        'ActivateToolStripMenuItem
        '
        Me.ActivateToolStripMenuItem.Name = "ActivateToolStripMenuItem"
        Me.ActivateToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.ActivateToolStripMenuItem.Text = "Activate..."
        '
        'toolStripSeparator5
        '
        Me.toolStripSeparator5.Name = "toolStripSeparator5"
        Me.toolStripSeparator5.Size = New System.Drawing.Size(208, 6)
        '
        'CheckForUpdatesToolStripMenuItem
        '
        Me.CheckForUpdatesToolStripMenuItem.Name = "CheckForUpdatesToolStripMenuItem"
        Me.CheckForUpdatesToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.CheckForUpdatesToolStripMenuItem.Text = "Check For Updates..."
        '
        'SendDiagnosticsReportToolStripMenuItem
        '
        Me.SendDiagnosticsReportToolStripMenuItem.Name = "SendDiagnosticsReportToolStripMenuItem"
        Me.SendDiagnosticsReportToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.SendDiagnosticsReportToolStripMenuItem.Text = "Send Diagnostics Report..."
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(208, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.AboutToolStripMenuItem.Text = "&About..."
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.OpenToolStripButton, Me.SaveToolStripButton, Me.PrintToolStripButton, Me.toolStripSeparator6, Me.Calculate, Me.ToolStripSeparator8, Me.HelpToolStripButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(760, 25)
        Me.ToolStrip1.TabIndex = 10
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'NewToolStripButton
        '
        Me.NewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NewToolStripButton.Image = CType(resources.GetObject("NewToolStripButton.Image"), System.Drawing.Image)
        Me.NewToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NewToolStripButton.Name = "NewToolStripButton"
        Me.NewToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.NewToolStripButton.Text = "&New"
        '
        'OpenToolStripButton
        '
        Me.OpenToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.OpenToolStripButton.Image = CType(resources.GetObject("OpenToolStripButton.Image"), System.Drawing.Image)
        Me.OpenToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OpenToolStripButton.Name = "OpenToolStripButton"
        Me.OpenToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.OpenToolStripButton.Text = "&Open"
        '
        'SaveToolStripButton
        '
        Me.SaveToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveToolStripButton.Image = CType(resources.GetObject("SaveToolStripButton.Image"), System.Drawing.Image)
        Me.SaveToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        Me.SaveToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.SaveToolStripButton.Text = "&Save"
        '
        'PrintToolStripButton
        '
        Me.PrintToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintToolStripButton.Image = CType(resources.GetObject("PrintToolStripButton.Image"), System.Drawing.Image)
        Me.PrintToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.PrintToolStripButton.Text = "&Print"
        '
        'toolStripSeparator6
        '
        Me.toolStripSeparator6.Name = "toolStripSeparator6"
        Me.toolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'Calculate
        '
        Me.Calculate.Image = CType(resources.GetObject("Calculate.Image"), System.Drawing.Image)
        Me.Calculate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Calculate.Name = "Calculate"
        Me.Calculate.Size = New System.Drawing.Size(76, 22)
        Me.Calculate.Text = "Calculate"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'HelpToolStripButton
        '
        Me.HelpToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HelpToolStripButton.Image = CType(resources.GetObject("HelpToolStripButton.Image"), System.Drawing.Image)
        Me.HelpToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HelpToolStripButton.Name = "HelpToolStripButton"
        Me.HelpToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.HelpToolStripButton.Text = "He&lp"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 507)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(760, 22)
        Me.StatusStrip1.TabIndex = 11
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(121, 17)
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(760, 529)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 30)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "MainForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "LengthWise 2014"
        CType(Me.StockGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GridContextMenu.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.ProjectInfoPage.ResumeLayout(False)
        Me.ProjectInfoPanel.ResumeLayout(False)
        Me.ProjectInfoPanel.PerformLayout()
        Me.StockPage.ResumeLayout(False)
        Me.PartsPage.ResumeLayout(False)
        CType(Me.PartsGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResultsPage.ResumeLayout(False)
        Me.ResultsPage.PerformLayout()
        CType(Me.StockPartsGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ProgressPanel.ResumeLayout(False)
        Me.ProgressPanel.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
