<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FVerwaltungIndex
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FVerwaltungIndex))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmbJahr = New System.Windows.Forms.ComboBox()
        Me.cmbBasisjahr = New System.Windows.Forms.ComboBox()
        Me.cmbIndexart = New System.Windows.Forms.ComboBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lbUeberschrift = New System.Windows.Forms.Label()
        Me.dgAusgabe = New TORTERIO.TORTERIO_DataGridView()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdImportIndex = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.cmsAdd = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuAddBasisJahr = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuAddJahr = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chkIndexRemind = New System.Windows.Forms.CheckBox()
        Me.dtpIndexRemind = New System.Windows.Forms.DateTimePicker()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.dgAusgabe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.cmsAdd.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 59.39086!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.60914!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 170.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.cmbJahr, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbBasisjahr, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbIndexart, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lbUeberschrift, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.dgAusgabe, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel2, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.cmdAdd, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 3, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 7
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(714, 604)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'cmbJahr
        '
        Me.cmbJahr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbJahr.FormattingEnabled = True
        Me.cmbJahr.Location = New System.Drawing.Point(153, 93)
        Me.cmbJahr.Name = "cmbJahr"
        Me.cmbJahr.Size = New System.Drawing.Size(120, 21)
        Me.cmbJahr.TabIndex = 28
        '
        'cmbBasisjahr
        '
        Me.cmbBasisjahr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBasisjahr.FormattingEnabled = True
        Me.cmbBasisjahr.Location = New System.Drawing.Point(153, 63)
        Me.cmbBasisjahr.Name = "cmbBasisjahr"
        Me.cmbBasisjahr.Size = New System.Drawing.Size(120, 21)
        Me.cmbBasisjahr.TabIndex = 26
        '
        'cmbIndexart
        '
        Me.cmbIndexart.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIndexart.FormattingEnabled = True
        Me.cmbIndexart.Location = New System.Drawing.Point(153, 33)
        Me.cmbIndexart.Name = "cmbIndexart"
        Me.cmbIndexart.Size = New System.Drawing.Size(228, 21)
        Me.cmbIndexart.TabIndex = 27
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = TORTERIO.TORTERIO_Theming.Theming.CurrentTheme.AccentColor
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel2, 4)
        Me.Panel2.Location = New System.Drawing.Point(3, 128)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(708, 3)
        Me.Panel2.TabIndex = 25
        '
        'lbUeberschrift
        '
        Me.lbUeberschrift.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.lbUeberschrift, 2)
        Me.lbUeberschrift.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbUeberschrift.Location = New System.Drawing.Point(3, 5)
        Me.lbUeberschrift.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.lbUeberschrift.Name = "lbUeberschrift"
        Me.lbUeberschrift.Size = New System.Drawing.Size(118, 16)
        Me.lbUeberschrift.TabIndex = 0
        Me.lbUeberschrift.Text = "Indexverwaltung"
        '
        'dgAusgabe
        '
        Me.dgAusgabe.AllowUserToAddRows = False
        Me.dgAusgabe.AllowUserToDeleteRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.Cornsilk
        Me.dgAusgabe.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgAusgabe.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgAusgabe.BackgroundColor = System.Drawing.Color.White
        Me.dgAusgabe.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(185, Byte), Integer), CType(CType(151, Byte), Integer))
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(185, Byte), Integer), CType(CType(151, Byte), Integer))
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgAusgabe.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgAusgabe.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TableLayoutPanel1.SetColumnSpan(Me.dgAusgabe, 4)
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.Khaki
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgAusgabe.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgAusgabe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgAusgabe.EnableHeadersVisualStyles = False
        Me.dgAusgabe.Location = New System.Drawing.Point(0, 140)
        Me.dgAusgabe.Margin = New System.Windows.Forms.Padding(0)
        Me.dgAusgabe.MultiSelect = False
        Me.dgAusgabe.Name = "dgAusgabe"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgAusgabe.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dgAusgabe.RowHeadersWidth = 25
        Me.dgAusgabe.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgAusgabe.ShowEditingIcon = False
        Me.dgAusgabe.Size = New System.Drawing.Size(714, 429)
        Me.dgAusgabe.TabIndex = 22
        '
        'FlowLayoutPanel2
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.FlowLayoutPanel2, 3)
        Me.FlowLayoutPanel2.Controls.Add(Me.cmdClose)
        Me.FlowLayoutPanel2.Controls.Add(Me.cmdSave)
        Me.FlowLayoutPanel2.Controls.Add(Me.cmdImportIndex)
        Me.FlowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel2.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(150, 569)
        Me.FlowLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(564, 35)
        Me.FlowLayoutPanel2.TabIndex = 29
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Image = CType(resources.GetObject("cmdClose.Image"), System.Drawing.Image)
        Me.cmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdClose.Location = New System.Drawing.Point(486, 3)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 23)
        Me.cmdClose.TabIndex = 2
        Me.cmdClose.Text = "Schließen"
        Me.cmdClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.Image = My.Resources.Resources.icon_save
        Me.cmdSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSave.Location = New System.Drawing.Point(396, 3)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(84, 23)
        Me.cmdSave.TabIndex = 0
        Me.cmdSave.Text = "Speichern"
        Me.cmdSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdImportIndex
        '
        Me.cmdImportIndex.Location = New System.Drawing.Point(282, 3)
        Me.cmdImportIndex.Name = "cmdImportIndex"
        Me.cmdImportIndex.Size = New System.Drawing.Size(108, 23)
        Me.cmdImportIndex.TabIndex = 3
        Me.cmdImportIndex.Text = "VPI-Index Import"
        Me.cmdImportIndex.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 38)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "Indexart"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 68)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 13)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "Basisjahr"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 98)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(27, 13)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "Jahr"
        '
        'cmdAdd
        '
        Me.cmdAdd.ContextMenuStrip = Me.cmsAdd
        Me.cmdAdd.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdAdd.Image = CType(resources.GetObject("cmdAdd.Image"), System.Drawing.Image)
        Me.cmdAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAdd.Location = New System.Drawing.Point(602, 3)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(109, 24)
        Me.cmdAdd.TabIndex = 1
        Me.cmdAdd.Text = "Neuer Index"
        Me.cmdAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdAdd.UseVisualStyleBackColor = True
        '
        'cmsAdd
        '
        Me.cmsAdd.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuAddBasisJahr, Me.cmnuAddJahr})
        Me.cmsAdd.Name = "cmsAdd"
        Me.cmsAdd.Size = New System.Drawing.Size(184, 48)
        '
        'cmnuAddBasisJahr
        '
        Me.cmnuAddBasisJahr.Name = "cmnuAddBasisJahr"
        Me.cmnuAddBasisJahr.Size = New System.Drawing.Size(183, 22)
        Me.cmnuAddBasisJahr.Text = "Basisjahr hinzufügen"
        '
        'cmnuAddJahr
        '
        Me.cmnuAddJahr.Name = "cmnuAddJahr"
        Me.cmnuAddJahr.Size = New System.Drawing.Size(183, 22)
        Me.cmnuAddJahr.Text = "Jahr hinzufügen"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(387, 38)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(114, 13)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "Nächste Indexeingabe"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.chkIndexRemind)
        Me.Panel1.Controls.Add(Me.dtpIndexRemind)
        Me.Panel1.Location = New System.Drawing.Point(547, 33)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(164, 24)
        Me.Panel1.TabIndex = 34
        '
        'chkIndexRemind
        '
        Me.chkIndexRemind.AutoSize = True
        Me.chkIndexRemind.Location = New System.Drawing.Point(7, 5)
        Me.chkIndexRemind.Name = "chkIndexRemind"
        Me.chkIndexRemind.Size = New System.Drawing.Size(15, 14)
        Me.chkIndexRemind.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.chkIndexRemind, "Erinnerung aktivieren")
        Me.chkIndexRemind.UseVisualStyleBackColor = True
        '
        'dtpIndexRemind
        '
        Me.dtpIndexRemind.Enabled = False
        Me.dtpIndexRemind.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpIndexRemind.Location = New System.Drawing.Point(28, 1)
        Me.dtpIndexRemind.Name = "dtpIndexRemind"
        Me.dtpIndexRemind.Size = New System.Drawing.Size(136, 20)
        Me.dtpIndexRemind.TabIndex = 0
        '
        'FVerwaltungIndex
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(714, 604)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "FVerwaltungIndex"
        Me.Text = "Verwaltung"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.dgAusgabe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.cmsAdd.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents lbUeberschrift As Label
    Friend WithEvents cmdClose As Button
    Friend WithEvents cmdSave As Button
    Friend WithEvents dgAusgabe As TORTERIO.TORTERIO_DataGridView
    Friend WithEvents cmdAdd As Button
    Friend WithEvents cmbIndexart As ComboBox
    Friend WithEvents cmbBasisjahr As ComboBox
    Friend WithEvents cmbJahr As ComboBox
    Friend WithEvents FlowLayoutPanel2 As FlowLayoutPanel
    Friend WithEvents cmdImportIndex As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents cmsAdd As ContextMenuStrip
    Friend WithEvents cmnuAddBasisJahr As ToolStripMenuItem
    Friend WithEvents cmnuAddJahr As ToolStripMenuItem
    Friend WithEvents Label4 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents chkIndexRemind As CheckBox
    Friend WithEvents dtpIndexRemind As DateTimePicker
    Friend WithEvents ToolTip1 As ToolTip
End Class
