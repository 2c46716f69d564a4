Partial Class VertragMain
    Inherits PlugInLib.AbstractPlugInUC

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VertragMain))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim CheckBoxProperties8 As TORTERIO.CheckBoxComboBox.CheckBoxProperties = New TORTERIO.CheckBoxComboBox.CheckBoxProperties()
        Dim CheckBoxProperties9 As TORTERIO.CheckBoxComboBox.CheckBoxProperties = New TORTERIO.CheckBoxComboBox.CheckBoxProperties()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.panTop = New System.Windows.Forms.Panel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.panMain = New System.Windows.Forms.Panel()
        Me.panVertrag = New System.Windows.Forms.SplitContainer()
        Me.btUnloadFilter = New System.Windows.Forms.Button()
        Me.btLoadFilter = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.DataGridFilterBox1 = New TORTERIO.DataGridFilterBox()
        Me.dgVertrag = New TORTERIO.ADGV.AdvancedDataGridView()
        Me.cmnuSelect = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.HinfzufügenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HinfzufuegenAIToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.AlleAuswählenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeineWählenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AuswahlUmkehrenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnuExportDokumente = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnuVertrgspruefungkennzeichen = New System.Windows.Forms.ToolStripComboBox()
        Me.cmnuVertragKennzeichenUebernehmen = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnuPersonInFachabteilung = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblFilter = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cmsVerwaltung = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuIndexverwaltung = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnuSelectYear = New System.Windows.Forms.ToolStripComboBox()
        Me.cmnuImportExcelLIG = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuImportExcelLAND = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnuMangeFilter = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdFilterSave = New System.Windows.Forms.Button()
        Me.cmdSaveEinstellungen = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmbCheck = New TORTERIO.CheckBoxComboBox.CheckBoxComboBox()
        Me.cbTyp = New System.Windows.Forms.ComboBox()
        Me.cmbCheckBearbeiter = New TORTERIO.CheckBoxComboBox.CheckBoxComboBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.lbAuftragswert = New System.Windows.Forms.Label()
        Me.lnkDetails = New System.Windows.Forms.LinkLabel()
        Me.mnuSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeselectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.AuswahlInvertierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.hlp = New TORTERIO.BLL.TORTERIOHelpProvider()
        Me.panTop.SuspendLayout()
        Me.panMain.SuspendLayout()
        CType(Me.panVertrag, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panVertrag.Panel1.SuspendLayout()
        Me.panVertrag.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        CType(Me.dgVertrag, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmnuSelect.SuspendLayout()
        Me.cmsVerwaltung.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'panTop
        '
        Me.panTop.BackColor = System.Drawing.SystemColors.Window
        Me.panTop.Controls.Add(Me.Button2)
        Me.panTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.panTop.Location = New System.Drawing.Point(0, 0)
        Me.panTop.Name = "panTop"
        Me.panTop.Size = New System.Drawing.Size(1089, 60)
        Me.panTop.TabIndex = 0
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(1011, 3)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 37
        Me.Button2.Text = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'panMain
        '
        Me.panMain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.panMain.Controls.Add(Me.panVertrag)
        Me.panMain.Location = New System.Drawing.Point(3, 66)
        Me.panMain.Name = "panMain"
        Me.panMain.Size = New System.Drawing.Size(1083, 513)
        Me.panMain.TabIndex = 7
        '
        'panVertrag
        '
        Me.panVertrag.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.panVertrag.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.panVertrag.IsSplitterFixed = True
        Me.panVertrag.Location = New System.Drawing.Point(0, 0)
        Me.panVertrag.Name = "panVertrag"
        Me.panVertrag.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'panVertrag.Panel1
        '
        Me.panVertrag.Panel1.Controls.Add(Me.btUnloadFilter)
        Me.panVertrag.Panel1.Controls.Add(Me.btLoadFilter)
        Me.panVertrag.Panel1.Controls.Add(Me.FlowLayoutPanel2)
        Me.panVertrag.Panel1.Controls.Add(Me.cmdFilterSave)
        Me.panVertrag.Panel1.Controls.Add(Me.cmdSaveEinstellungen)
        Me.panVertrag.Panel1.Controls.Add(Me.FlowLayoutPanel1)
        Me.panVertrag.Panel1.Controls.Add(Me.lbAuftragswert)
        Me.panVertrag.Panel1.Controls.Add(Me.lnkDetails)
        Me.panVertrag.Panel1.Controls.Add(Me.dgVertrag)
        Me.panVertrag.Panel2.AutoScroll = True
        Me.panVertrag.Size = New System.Drawing.Size(1083, 510)
        Me.panVertrag.SplitterDistance = 157
        Me.panVertrag.TabIndex = 3
        '
        'btUnloadFilter
        '
        Me.btUnloadFilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btUnloadFilter.Image = CType(resources.GetObject("btUnloadFilter.Image"), System.Drawing.Image)
        Me.btUnloadFilter.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btUnloadFilter.Location = New System.Drawing.Point(637, 131)
        Me.btUnloadFilter.Name = "btUnloadFilter"
        Me.btUnloadFilter.Size = New System.Drawing.Size(102, 23)
        Me.btUnloadFilter.TabIndex = 36
        Me.btUnloadFilter.Text = "Filter entfernen"
        Me.btUnloadFilter.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btUnloadFilter, "Gesetzten Filter entfernen")
        Me.btUnloadFilter.UseVisualStyleBackColor = True
        '
        'btLoadFilter
        '
        Me.btLoadFilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btLoadFilter.Image = My.Resources.Resources.Download
        Me.btLoadFilter.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btLoadFilter.Location = New System.Drawing.Point(745, 131)
        Me.btLoadFilter.Name = "btLoadFilter"
        Me.btLoadFilter.Size = New System.Drawing.Size(92, 23)
        Me.btLoadFilter.TabIndex = 35
        Me.btLoadFilter.Text = "Filter Laden"
        Me.btLoadFilter.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btLoadFilter, "Filtereinstellungen laden")
        Me.btLoadFilter.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel2.Controls.Add(Me.DataGridFilterBox1)
        Me.FlowLayoutPanel2.Controls.Add(Me.lblFilter)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button1)
        Me.FlowLayoutPanel2.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(669, 3)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(411, 28)
        Me.FlowLayoutPanel2.TabIndex = 34
        '
        'DataGridFilterBox1
        '
        Me.DataGridFilterBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridFilterBox1.Datagrid = Me.dgVertrag
        Me.DataGridFilterBox1.ExcludeColumns = New String(-1) {}
        Me.DataGridFilterBox1.FilterDelay = 250
        Me.DataGridFilterBox1.FilterLabel = Me.lblFilter
        Me.DataGridFilterBox1.FilterPrefix = Nothing
        Me.DataGridFilterBox1.FilterPrefixOr = False
        Me.DataGridFilterBox1.Location = New System.Drawing.Point(225, 3)
        Me.DataGridFilterBox1.ManualFilter = Nothing
        Me.DataGridFilterBox1.ManualFilterOr = False
        Me.DataGridFilterBox1.MinimumSize = New System.Drawing.Size(0, 22)
        Me.DataGridFilterBox1.Name = "DataGridFilterBox1"
        Me.DataGridFilterBox1.SetFiltertext = ""
        Me.DataGridFilterBox1.Size = New System.Drawing.Size(183, 22)
        Me.DataGridFilterBox1.TabIndex = 33
        '
        'dgVertrag
        '
        Me.dgVertrag.AllowUserToAddRows = False
        Me.dgVertrag.AllowUserToDeleteRows = False
        Me.dgVertrag.AllowUserToOrderColumns = True
        Me.dgVertrag.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgVertrag.BackgroundColor = System.Drawing.Color.White
        Me.dgVertrag.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgVertrag.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgVertrag.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgVertrag.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgVertrag.ContextMenuStrip = Me.cmnuSelect
        Me.dgVertrag.DefaultCellBehavior = TORTERIO.ADGV.ADGVColumnHeaderCellBehavior.DropDownMenu
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.0!)
        DataGridViewCellStyle2.ForeColor = TORTERIO.TORTERIO_Theming.Theming.CurrentTheme.TextColor
        DataGridViewCellStyle2.SelectionBackColor = TORTERIO.TORTERIO_Theming.Theming.CurrentTheme.AccentColor
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgVertrag.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgVertrag.DefaultDateTimeGrouping = TORTERIO.ADGV.ADGVFilterMenuDateTimeGrouping.Advanced
        Me.dgVertrag.EnableHeadersVisualStyles = False
        Me.dgVertrag.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.dgVertrag.GridColor = System.Drawing.Color.White
        Me.dgVertrag.Location = New System.Drawing.Point(0, 31)
        Me.dgVertrag.MultiSelect = False
        Me.dgVertrag.Name = "dgVertrag"
        Me.dgVertrag.RowHeadersVisible = False
        Me.dgVertrag.RowHeadersWidth = 25
        Me.dgVertrag.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgVertrag.Size = New System.Drawing.Size(1083, 81)
        Me.dgVertrag.SortDescription = Nothing
        Me.dgVertrag.TabIndex = 0
        '
        'cmnuSelect
        '
        Me.cmnuSelect.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HinfzufügenToolStripMenuItem, Me.HinfzufuegenAIToolStripMenuItem, Me.ToolStripSeparator1, Me.AlleAuswählenToolStripMenuItem, Me.KeineWählenToolStripMenuItem, Me.AuswahlUmkehrenToolStripMenuItem, Me.ToolStripSeparator2, Me.cmnuExportDokumente, Me.ToolStripSeparator4, Me.cmnuVertrgspruefungkennzeichen, Me.cmnuVertragKennzeichenUebernehmen, Me.ToolStripSeparator5, Me.cmnuPersonInFachabteilung})
        Me.cmnuSelect.Name = "cmnuAreaSel"
        Me.cmnuSelect.Size = New System.Drawing.Size(340, 209)
        '
        'HinfzufügenToolStripMenuItem
        '
        Me.HinfzufügenToolStripMenuItem.Name = "HinfzufügenToolStripMenuItem"
        Me.HinfzufügenToolStripMenuItem.Size = New System.Drawing.Size(339, 22)
        Me.HinfzufügenToolStripMenuItem.Text = "Hinzufügen"
        '
        'HinfzufuegenAIToolStripMenuItem
        '
        Me.HinfzufuegenAIToolStripMenuItem.Image = CType(resources.GetObject("HinfzufuegenAIToolStripMenuItem.Image"), System.Drawing.Image)
        Me.HinfzufuegenAIToolStripMenuItem.Name = "HinfzufuegenAIToolStripMenuItem"
        Me.HinfzufuegenAIToolStripMenuItem.Size = New System.Drawing.Size(339, 22)
        Me.HinfzufuegenAIToolStripMenuItem.Text = "Smartes Hinzufügen"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(336, 6)
        '
        'AlleAuswählenToolStripMenuItem
        '
        Me.AlleAuswählenToolStripMenuItem.Name = "AlleAuswählenToolStripMenuItem"
        Me.AlleAuswählenToolStripMenuItem.Size = New System.Drawing.Size(339, 22)
        Me.AlleAuswählenToolStripMenuItem.Text = "Alle wählen"
        '
        'KeineWählenToolStripMenuItem
        '
        Me.KeineWählenToolStripMenuItem.Name = "KeineWählenToolStripMenuItem"
        Me.KeineWählenToolStripMenuItem.Size = New System.Drawing.Size(339, 22)
        Me.KeineWählenToolStripMenuItem.Text = "Keine wählen"
        '
        'AuswahlUmkehrenToolStripMenuItem
        '
        Me.AuswahlUmkehrenToolStripMenuItem.Name = "AuswahlUmkehrenToolStripMenuItem"
        Me.AuswahlUmkehrenToolStripMenuItem.Size = New System.Drawing.Size(339, 22)
        Me.AuswahlUmkehrenToolStripMenuItem.Text = "Auswahl umkehren"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(336, 6)
        '
        'cmnuExportDokumente
        '
        Me.cmnuExportDokumente.Image = CType(resources.GetObject("cmnuExportDokumente.Image"), System.Drawing.Image)
        Me.cmnuExportDokumente.Name = "cmnuExportDokumente"
        Me.cmnuExportDokumente.Size = New System.Drawing.Size(339, 22)
        Me.cmnuExportDokumente.Text = "Dokumente exportieren"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(336, 6)
        '
        'cmnuVertrgspruefungkennzeichen
        '
        Me.cmnuVertrgspruefungkennzeichen.Enabled = False
        Me.cmnuVertrgspruefungkennzeichen.Name = "cmnuVertrgspruefungkennzeichen"
        Me.cmnuVertrgspruefungkennzeichen.Size = New System.Drawing.Size(250, 23)
        '
        'cmnuVertragKennzeichenUebernehmen
        '
        Me.cmnuVertragKennzeichenUebernehmen.Enabled = False
        Me.cmnuVertragKennzeichenUebernehmen.Name = "cmnuVertragKennzeichenUebernehmen"
        Me.cmnuVertragKennzeichenUebernehmen.Size = New System.Drawing.Size(339, 22)
        Me.cmnuVertragKennzeichenUebernehmen.Text = "Vertragsprüfungskennzeichen Übernehmen"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(336, 6)
        '
        'cmnuPersonInFachabteilung
        '
        Me.cmnuPersonInFachabteilung.Enabled = False
        Me.cmnuPersonInFachabteilung.Name = "cmnuPersonInFachabteilung"
        Me.cmnuPersonInFachabteilung.Size = New System.Drawing.Size(339, 22)
        Me.cmnuPersonInFachabteilung.Text = "Mehrfachzuweisung - Person in der Fachabteilung"
        '
        'lblFilter
        '
        Me.lblFilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFilter.AutoSize = True
        Me.lblFilter.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFilter.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblFilter.Location = New System.Drawing.Point(84, 7)
        Me.lblFilter.Margin = New System.Windows.Forms.Padding(3, 7, 3, 0)
        Me.lblFilter.Name = "lblFilter"
        Me.lblFilter.Size = New System.Drawing.Size(135, 15)
        Me.lblFilter.TabIndex = 17
        Me.lblFilter.Text = "keine Daten gefunden!"
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.ContextMenuStrip = Me.cmsVerwaltung
        Me.Button1.Location = New System.Drawing.Point(3, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 32
        Me.Button1.Text = "Verwaltung"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cmsVerwaltung
        '
        Me.cmsVerwaltung.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuIndexverwaltung, Me.ToolStripSeparator3, Me.cmnuSelectYear, Me.cmnuImportExcelLIG, Me.cmnuImportExcelLAND, Me.ToolStripSeparator6, Me.cmnuMangeFilter})
        Me.cmsVerwaltung.Name = "cmsVerwaltung"
        Me.cmsVerwaltung.Size = New System.Drawing.Size(209, 131)
        '
        'cmnuIndexverwaltung
        '
        Me.cmnuIndexverwaltung.Image = My.Resources.Resources.i_edit
        Me.cmnuIndexverwaltung.Name = "cmnuIndexverwaltung"
        Me.cmnuIndexverwaltung.Size = New System.Drawing.Size(208, 22)
        Me.cmnuIndexverwaltung.Text = "Indexverwaltung"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(205, 6)
        '
        'cmnuSelectYear
        '
        Me.cmnuSelectYear.Name = "cmnuSelectYear"
        Me.cmnuSelectYear.Size = New System.Drawing.Size(121, 23)
        Me.cmnuSelectYear.Visible = False
        '
        'cmnuImportExcelLIG
        '
        Me.cmnuImportExcelLIG.Image = My.Resources.Resources.search
        Me.cmnuImportExcelLIG.Name = "cmnuImportExcelLIG"
        Me.cmnuImportExcelLIG.Size = New System.Drawing.Size(208, 22)
        Me.cmnuImportExcelLIG.Text = "Excel Importieren (LIG)"
        '
        'cmnuImportExcelLAND
        '
        Me.cmnuImportExcelLAND.Name = "cmnuImportExcelLAND"
        Me.cmnuImportExcelLAND.Size = New System.Drawing.Size(208, 22)
        Me.cmnuImportExcelLAND.Text = "Excel Importieren (LAND)"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(205, 6)
        '
        'cmnuMangeFilter
        '
        Me.cmnuMangeFilter.Name = "cmnuMangeFilter"
        Me.cmnuMangeFilter.Size = New System.Drawing.Size(208, 22)
        Me.cmnuMangeFilter.Text = "Filter Verwalten"
        '
        'cmdFilterSave
        '
        Me.cmdFilterSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdFilterSave.Image = My.Resources.Resources.icon_save
        Me.cmdFilterSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdFilterSave.Location = New System.Drawing.Point(843, 131)
        Me.cmdFilterSave.Name = "cmdFilterSave"
        Me.cmdFilterSave.Size = New System.Drawing.Size(108, 23)
        Me.cmdFilterSave.TabIndex = 31
        Me.cmdFilterSave.Text = "Filter speichern"
        Me.cmdFilterSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.cmdFilterSave, "Filtereinstellungen speichern")
        Me.cmdFilterSave.UseVisualStyleBackColor = True
        '
        'cmdSaveEinstellungen
        '
        Me.cmdSaveEinstellungen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSaveEinstellungen.Image = My.Resources.Resources.icon_save
        Me.cmdSaveEinstellungen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSaveEinstellungen.Location = New System.Drawing.Point(957, 131)
        Me.cmdSaveEinstellungen.Name = "cmdSaveEinstellungen"
        Me.cmdSaveEinstellungen.Size = New System.Drawing.Size(123, 23)
        Me.cmdSaveEinstellungen.TabIndex = 31
        Me.cmdSaveEinstellungen.Text = "Ansicht speichern"
        Me.cmdSaveEinstellungen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.cmdSaveEinstellungen, "Ansicht speichern")
        Me.cmdSaveEinstellungen.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel1.Controls.Add(Me.PictureBox1)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmbCheck)
        Me.FlowLayoutPanel1.Controls.Add(Me.cbTyp)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmbCheckBearbeiter)
        Me.FlowLayoutPanel1.Controls.Add(Me.PictureBox2)
        Me.FlowLayoutPanel1.Controls.Add(Me.PictureBox3)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(691, 25)
        Me.FlowLayoutPanel1.TabIndex = 30
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.reload
        Me.PictureBox1.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox1.TabIndex = 28
        Me.PictureBox1.TabStop = False
        '
        'cmbCheck
        '
        CheckBoxProperties8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbCheck.CheckBoxProperties = CheckBoxProperties8
        Me.cmbCheck.DisplayMemberSingleItem = ""
        Me.cmbCheck.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCheck.FormattingEnabled = True
        Me.cmbCheck.Location = New System.Drawing.Point(31, 0)
        Me.cmbCheck.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.cmbCheck.Name = "cmbCheck"
        Me.cmbCheck.Size = New System.Drawing.Size(230, 21)
        Me.cmbCheck.TabIndex = 35
        Me.ToolTip1.SetToolTip(Me.cmbCheck, "Dieser ToolTip ist dynamisch")
        '
        'cbTyp
        '
        Me.cbTyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTyp.FormattingEnabled = True
        Me.cbTyp.Location = New System.Drawing.Point(266, 0)
        Me.cbTyp.Margin = New System.Windows.Forms.Padding(0, 0, 5, 0)
        Me.cbTyp.Name = "cbTyp"
        Me.cbTyp.Size = New System.Drawing.Size(125, 21)
        Me.cbTyp.TabIndex = 21
        '
        'cmbCheckBearbeiter
        '
        CheckBoxProperties9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbCheckBearbeiter.CheckBoxProperties = CheckBoxProperties9
        Me.cmbCheckBearbeiter.DisplayMemberSingleItem = ""
        Me.cmbCheckBearbeiter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCheckBearbeiter.FormattingEnabled = True
        Me.cmbCheckBearbeiter.Location = New System.Drawing.Point(401, 0)
        Me.cmbCheckBearbeiter.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.cmbCheckBearbeiter.Name = "cmbCheckBearbeiter"
        Me.cmbCheckBearbeiter.Size = New System.Drawing.Size(170, 21)
        Me.cmbCheckBearbeiter.TabIndex = 36
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.BackgroundImage = CType(resources.GetObject("PictureBox2.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox2.Location = New System.Drawing.Point(581, 3)
        Me.PictureBox2.Margin = New System.Windows.Forms.Padding(5, 3, 0, 0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(20, 19)
        Me.PictureBox2.TabIndex = 32
        Me.PictureBox2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox2, "Datumsfilter")
        '
        'PictureBox3
        '
        Me.PictureBox3.BackgroundImage = CType(resources.GetObject("PictureBox3.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox3.Location = New System.Drawing.Point(604, 3)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(20, 19)
        Me.PictureBox3.TabIndex = 33
        Me.PictureBox3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox3, "Filter Auftragswert")
        '
        'lbAuftragswert
        '
        Me.lbAuftragswert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbAuftragswert.AutoSize = True
        Me.lbAuftragswert.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAuftragswert.Location = New System.Drawing.Point(117, 115)
        Me.lbAuftragswert.Name = "lbAuftragswert"
        Me.lbAuftragswert.Size = New System.Drawing.Size(93, 13)
        Me.lbAuftragswert.TabIndex = 27
        Me.lbAuftragswert.Text = "Auftragswert = "
        '
        'lnkDetails
        '
        Me.lnkDetails.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnkDetails.AutoSize = True
        Me.lnkDetails.Location = New System.Drawing.Point(3, 115)
        Me.lnkDetails.Name = "lnkDetails"
        Me.lnkDetails.Size = New System.Drawing.Size(103, 13)
        Me.lnkDetails.TabIndex = 20
        Me.lnkDetails.TabStop = True
        Me.lnkDetails.Text = "Details einblenden..."
        '
        'mnuSelectAll
        '
        Me.mnuSelectAll.Name = "mnuSelectAll"
        Me.mnuSelectAll.Size = New System.Drawing.Size(178, 22)
        Me.mnuSelectAll.Text = "Alle auswählen"
        '
        'mnuDeselectAll
        '
        Me.mnuDeselectAll.Name = "mnuDeselectAll"
        Me.mnuDeselectAll.Size = New System.Drawing.Size(178, 22)
        Me.mnuDeselectAll.Text = "Keine auswählen"
        '
        'AuswahlInvertierenToolStripMenuItem
        '
        Me.AuswahlInvertierenToolStripMenuItem.Name = "AuswahlInvertierenToolStripMenuItem"
        Me.AuswahlInvertierenToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.AuswahlInvertierenToolStripMenuItem.Text = "Auswahl invertieren"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "ObjektTYP"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Objekttyp"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 150
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "Wirtschaftskoerper"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Wirtschaftseinheit"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn2.Width = 290
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "Objekt_ID"
        DataGridViewCellStyle5.NullValue = "**ND**"
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn3.HeaderText = "Objekt-ID"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn3.Width = 70
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "OBJBEZ"
        DataGridViewCellStyle6.NullValue = "**ND**"
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn4.HeaderText = "Obj. Bezeichnung"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 140
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "ADR"
        Me.DataGridViewTextBoxColumn5.HeaderText = "Adresse"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn5.Width = 180
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn6.HeaderText = ""
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "auto_ID"
        Me.DataGridViewTextBoxColumn7.HeaderText = ""
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.Visible = False
        '
        'VertragMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.Controls.Add(Me.panMain)
        Me.Controls.Add(Me.panTop)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "VertragMain"
        Me.Size = New System.Drawing.Size(1089, 582)
        Me.panTop.ResumeLayout(False)
        Me.panMain.ResumeLayout(False)
        Me.panVertrag.Panel1.ResumeLayout(False)
        Me.panVertrag.Panel1.PerformLayout()
        CType(Me.panVertrag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panVertrag.ResumeLayout(False)
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        CType(Me.dgVertrag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmnuSelect.ResumeLayout(False)
        Me.cmsVerwaltung.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
