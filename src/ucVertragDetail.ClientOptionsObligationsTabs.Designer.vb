Partial Class ucVertragDetail
    Inherits System.Windows.Forms.UserControl

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeClientOptionsObligationsTabs()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucVertragDetail))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.FlowLayoutPanel22.Size = New System.Drawing.Size(240, 25)
        Me.FlowLayoutPanel22.TabIndex = 21
        '
        'cmdIpaSelect
        '
        Me.cmdIpaSelect.AutoSize = True
        Me.cmdIpaSelect.BackgroundImage = CType(resources.GetObject("cmdIpaSelect.BackgroundImage"), System.Drawing.Image)
        Me.cmdIpaSelect.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdIpaSelect.FlatAppearance.BorderSize = 0
        Me.cmdIpaSelect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdIpaSelect.ImageKey = "(Keine)"
        Me.cmdIpaSelect.Location = New System.Drawing.Point(3, 5)
        Me.cmdIpaSelect.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.cmdIpaSelect.MinimumSize = New System.Drawing.Size(21, 17)
        Me.cmdIpaSelect.Name = "cmdIpaSelect"
        Me.cmdIpaSelect.Size = New System.Drawing.Size(21, 17)
        Me.cmdIpaSelect.TabIndex = 15
        Me.cmdIpaSelect.UseVisualStyleBackColor = True
        '
        'cbFachabteilungPersonenauswahl
        '
        Me.cbFachabteilungPersonenauswahl.AutoSize = True
        Me.cbFachabteilungPersonenauswahl.Location = New System.Drawing.Point(30, 5)
        Me.cbFachabteilungPersonenauswahl.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.cbFachabteilungPersonenauswahl.Name = "cbFachabteilungPersonenauswahl"
        Me.cbFachabteilungPersonenauswahl.Size = New System.Drawing.Size(110, 17)
        Me.cbFachabteilungPersonenauswahl.TabIndex = 0
        Me.cbFachabteilungPersonenauswahl.Text = "Personenauswahl"
        Me.cbFachabteilungPersonenauswahl.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.TableLayoutPanel4.SetColumnSpan(Me.GroupBox3, 2)
        Me.GroupBox3.Controls.Add(Me.TableLayoutPanel20)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Location = New System.Drawing.Point(864, 128)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(667, 168)
        Me.GroupBox3.TabIndex = 22
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Bankgarantie"
        '
        'TableLayoutPanel20
        '
        Me.TableLayoutPanel20.ColumnCount = 2
        Me.TableLayoutPanel20.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 113.0!))
        Me.TableLayoutPanel20.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 548.0!))
        Me.TableLayoutPanel20.Controls.Add(Me.dtpBankgarantieBis, 1, 1)
        Me.TableLayoutPanel20.Controls.Add(Me.dtpBankgarantieVon, 1, 0)
        Me.TableLayoutPanel20.Controls.Add(Me.Label172, 0, 0)
        Me.TableLayoutPanel20.Controls.Add(Me.Label173, 0, 1)
        Me.TableLayoutPanel20.Controls.Add(Me.Label174, 0, 2)
        Me.TableLayoutPanel20.Controls.Add(Me.Label175, 0, 3)
        Me.TableLayoutPanel20.Controls.Add(Me.nudBankgarantieHoehe, 1, 2)
        Me.TableLayoutPanel20.Controls.Add(Me.tbBankgarantieAnmerkung, 1, 3)
        Me.TableLayoutPanel20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel20.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanel20.Name = "TableLayoutPanel20"
        Me.TableLayoutPanel20.RowCount = 4
        Me.TableLayoutPanel20.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel20.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel20.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel20.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel20.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel20.Size = New System.Drawing.Size(661, 149)
        Me.TableLayoutPanel20.TabIndex = 0
        '
        'dtpBankgarantieBis
        '
        Me.dtpBankgarantieBis.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpBankgarantieBis.Location = New System.Drawing.Point(116, 28)
        Me.dtpBankgarantieBis.Name = "dtpBankgarantieBis"
        Me.dtpBankgarantieBis.ShowCheckBox = True
        Me.dtpBankgarantieBis.Size = New System.Drawing.Size(121, 20)
        Me.dtpBankgarantieBis.TabIndex = 10
        '
        'dtpBankgarantieVon
        '
        Me.dtpBankgarantieVon.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpBankgarantieVon.Location = New System.Drawing.Point(116, 3)
        Me.dtpBankgarantieVon.Name = "dtpBankgarantieVon"
        Me.dtpBankgarantieVon.ShowCheckBox = True
        Me.dtpBankgarantieVon.Size = New System.Drawing.Size(121, 20)
        Me.dtpBankgarantieVon.TabIndex = 9
        '
        'Label172
        '
        Me.Label172.AutoSize = True
        Me.Label172.Location = New System.Drawing.Point(3, 5)
        Me.Label172.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label172.Name = "Label172"
        Me.Label172.Size = New System.Drawing.Size(26, 13)
        Me.Label172.TabIndex = 0
        Me.Label172.Text = "Von"
        '
        'Label173
        '
        Me.Label173.AutoSize = True
        Me.Label173.Location = New System.Drawing.Point(3, 30)
        Me.Label173.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label173.Name = "Label173"
        Me.Label173.Size = New System.Drawing.Size(21, 13)
        Me.Label173.TabIndex = 1
        Me.Label173.Text = "Bis"
        '
        'Label174
        '
        Me.Label174.AutoSize = True
        Me.Label174.Location = New System.Drawing.Point(3, 55)
        Me.Label174.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label174.Name = "Label174"
        Me.Label174.Size = New System.Drawing.Size(33, 13)
        Me.Label174.TabIndex = 2
        Me.Label174.Text = "Höhe"
        '
        'Label175
        '
        Me.Label175.AutoSize = True
        Me.Label175.Location = New System.Drawing.Point(3, 80)
        Me.Label175.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label175.Name = "Label175"
        Me.Label175.Size = New System.Drawing.Size(61, 13)
        Me.Label175.TabIndex = 3
        Me.Label175.Text = "Anmerkung"
        '
        'nudBankgarantieHoehe
        '
        Me.nudBankgarantieHoehe.DecimalPlaces = 2
        Me.nudBankgarantieHoehe.Location = New System.Drawing.Point(116, 53)
        Me.nudBankgarantieHoehe.Maximum = New Decimal(New Integer() {1215752192, 23, 0, 0})
        Me.nudBankgarantieHoehe.Name = "nudBankgarantieHoehe"
        Me.nudBankgarantieHoehe.Size = New System.Drawing.Size(120, 20)
        Me.nudBankgarantieHoehe.TabIndex = 11
        Me.nudBankgarantieHoehe.ThousandsSeparator = True
        '
        'tbBankgarantieAnmerkung
        '
        Me.tbBankgarantieAnmerkung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbBankgarantieAnmerkung.Location = New System.Drawing.Point(116, 78)
        Me.tbBankgarantieAnmerkung.Multiline = True
        Me.tbBankgarantieAnmerkung.Name = "tbBankgarantieAnmerkung"
        Me.tbBankgarantieAnmerkung.Size = New System.Drawing.Size(542, 68)
        Me.tbBankgarantieAnmerkung.TabIndex = 12
        '
        'TabAuftraggeber
        '
        Me.TabAuftraggeber.BackColor = System.Drawing.Color.White
        Me.TabAuftraggeber.Controls.Add(Me.TableLayoutPanel17)
        Me.TabAuftraggeber.Location = New System.Drawing.Point(4, 22)
        Me.TabAuftraggeber.Name = "TabAuftraggeber"
        Me.TabAuftraggeber.Padding = New System.Windows.Forms.Padding(3)
        Me.TabAuftraggeber.Size = New System.Drawing.Size(1546, 308)
        Me.TabAuftraggeber.TabIndex = 17
        Me.TabAuftraggeber.Text = "Auftraggeber"
        '
        'TableLayoutPanel17
        '
        Me.TableLayoutPanel17.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel17.ColumnCount = 6
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 280.0!))
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 163.0!))
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel17.Controls.Add(Me.dgAnsprechpartnerGeber, 0, 8)
        Me.TableLayoutPanel17.Controls.Add(Me.Label79, 0, 1)
        Me.TableLayoutPanel17.Controls.Add(Me.tbFirmaGeber, 1, 1)
        Me.TableLayoutPanel17.Controls.Add(Me.Label128, 0, 0)
        Me.TableLayoutPanel17.Controls.Add(Me.cbAuftraggeber, 1, 0)
        Me.TableLayoutPanel17.Controls.Add(Me.tbAranrGeber, 1, 7)
        Me.TableLayoutPanel17.Controls.Add(Me.Label129, 0, 7)
        Me.TableLayoutPanel17.Controls.Add(Me.tbUidnrGeber, 1, 6)
        Me.TableLayoutPanel17.Controls.Add(Me.Label131, 0, 6)
        Me.TableLayoutPanel17.Controls.Add(Me.Label132, 0, 5)
        Me.TableLayoutPanel17.Controls.Add(Me.tbEmailGeber, 1, 5)
        Me.TableLayoutPanel17.Controls.Add(Me.Label133, 2, 6)
        Me.TableLayoutPanel17.Controls.Add(Me.Label134, 2, 5)
        Me.TableLayoutPanel17.Controls.Add(Me.Label135, 2, 4)
        Me.TableLayoutPanel17.Controls.Add(Me.Label136, 0, 3)
        Me.TableLayoutPanel17.Controls.Add(Me.tbStrasseGeber, 1, 3)
        Me.TableLayoutPanel17.Controls.Add(Me.Label137, 0, 2)
        Me.TableLayoutPanel17.Controls.Add(Me.Label138, 2, 2)
        Me.TableLayoutPanel17.Controls.Add(Me.tbOrtGeber, 1, 2)
        Me.TableLayoutPanel17.Controls.Add(Me.tbPLZGeber, 3, 2)
        Me.TableLayoutPanel17.Controls.Add(Me.tbFaxnrGeber, 3, 4)
        Me.TableLayoutPanel17.Controls.Add(Me.tbFirmenbuchnrGeber, 3, 5)
        Me.TableLayoutPanel17.Controls.Add(Me.tbReferenznrGeber, 3, 6)
        Me.TableLayoutPanel17.Controls.Add(Me.cmdAuswahlGeber, 3, 0)
        Me.TableLayoutPanel17.Controls.Add(Me.Label139, 2, 7)
        Me.TableLayoutPanel17.Controls.Add(Me.tbZahlunsmodalitaetGeber, 3, 7)
        Me.TableLayoutPanel17.Controls.Add(Me.tbTelefonnrGeber, 3, 3)
        Me.TableLayoutPanel17.Controls.Add(Me.Label140, 2, 3)
        Me.TableLayoutPanel17.Controls.Add(Me.Label141, 0, 4)
        Me.TableLayoutPanel17.Controls.Add(Me.tbMobilGeber, 1, 4)
        Me.TableLayoutPanel17.Controls.Add(Me.cmdEditFirmaGeber, 5, 1)
        Me.TableLayoutPanel17.Controls.Add(Me.cmdReloadAuftraggeber, 4, 0)
        Me.TableLayoutPanel17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel17.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel17.Name = "TableLayoutPanel17"
        Me.TableLayoutPanel17.RowCount = 9
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel17.Size = New System.Drawing.Size(1540, 302)
        Me.TableLayoutPanel17.TabIndex = 5
        '
        'dgAnsprechpartnerGeber
        '
        Me.dgAnsprechpartnerGeber.AllowUserToAddRows = False
        Me.dgAnsprechpartnerGeber.AllowUserToDeleteRows = False
        Me.dgAnsprechpartnerGeber.AllowUserToResizeRows = False
        Me.dgAnsprechpartnerGeber.BackgroundColor = System.Drawing.Color.White
        Me.dgAnsprechpartnerGeber.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgAnsprechpartnerGeber.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgAnsprechpartnerGeber.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgAnsprechpartnerGeber.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TableLayoutPanel17.SetColumnSpan(Me.dgAnsprechpartnerGeber, 6)
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(35, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(32, Byte), Integer))
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgAnsprechpartnerGeber.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgAnsprechpartnerGeber.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgAnsprechpartnerGeber.Enabled = False
        Me.dgAnsprechpartnerGeber.EnableHeadersVisualStyles = False
        Me.dgAnsprechpartnerGeber.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.dgAnsprechpartnerGeber.GridColor = System.Drawing.Color.White
        Me.dgAnsprechpartnerGeber.Location = New System.Drawing.Point(0, 220)
        Me.dgAnsprechpartnerGeber.Margin = New System.Windows.Forms.Padding(0)
        Me.dgAnsprechpartnerGeber.MultiSelect = False
        Me.dgAnsprechpartnerGeber.Name = "dgAnsprechpartnerGeber"
        Me.dgAnsprechpartnerGeber.RowHeadersVisible = False
        Me.dgAnsprechpartnerGeber.RowHeadersWidth = 25
        Me.dgAnsprechpartnerGeber.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgAnsprechpartnerGeber.ShowEditingIcon = False
        Me.dgAnsprechpartnerGeber.Size = New System.Drawing.Size(1540, 82)
        Me.dgAnsprechpartnerGeber.TabIndex = 37
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(3, 35)
        Me.Label79.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(64, 13)
        Me.Label79.TabIndex = 0
        Me.Label79.Text = "Firmenname"
        '
        'tbFirmaGeber
        '
        Me.TableLayoutPanel17.SetColumnSpan(Me.tbFirmaGeber, 2)
        Me.tbFirmaGeber.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbFirmaGeber.Enabled = False
        Me.tbFirmaGeber.Location = New System.Drawing.Point(123, 33)
        Me.tbFirmaGeber.MaxLength = 150
        Me.tbFirmaGeber.Name = "tbFirmaGeber"
        Me.tbFirmaGeber.Size = New System.Drawing.Size(437, 20)
        Me.tbFirmaGeber.TabIndex = 1
        '
        'Label128
        '
        Me.Label128.AutoSize = True
        Me.Label128.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label128.Location = New System.Drawing.Point(3, 5)
        Me.Label128.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(80, 13)
        Me.Label128.TabIndex = 32
        Me.Label128.Text = "Auftraggeber"
        '
        'cbAuftraggeber
        '
        Me.TableLayoutPanel17.SetColumnSpan(Me.cbAuftraggeber, 2)
        Me.cbAuftraggeber.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAuftraggeber.FormattingEnabled = True
        Me.cbAuftraggeber.Location = New System.Drawing.Point(123, 3)
        Me.cbAuftraggeber.Name = "cbAuftraggeber"
        Me.cbAuftraggeber.Size = New System.Drawing.Size(437, 21)
        Me.cbAuftraggeber.TabIndex = 0
        '
        'tbAranrGeber
        '
        Me.tbAranrGeber.Enabled = False
        Me.tbAranrGeber.Location = New System.Drawing.Point(123, 188)
        Me.tbAranrGeber.MaxLength = 50
        Me.tbAranrGeber.Name = "tbAranrGeber"
        Me.tbAranrGeber.Size = New System.Drawing.Size(142, 20)
        Me.tbAranrGeber.TabIndex = 9
        '
        'Label129
        '
        Me.Label129.AutoSize = True
        Me.Label129.Location = New System.Drawing.Point(3, 190)
        Me.Label129.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(71, 13)
        Me.Label129.TabIndex = 0
        Me.Label129.Text = "ARA-Nummer"
        '
        'tbUidnrGeber
        '
        Me.tbUidnrGeber.Enabled = False
        Me.tbUidnrGeber.Location = New System.Drawing.Point(123, 163)
        Me.tbUidnrGeber.MaxLength = 50
        Me.tbUidnrGeber.Name = "tbUidnrGeber"
        Me.tbUidnrGeber.Size = New System.Drawing.Size(142, 20)
        Me.tbUidnrGeber.TabIndex = 7
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.Location = New System.Drawing.Point(3, 165)
        Me.Label131.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(68, 13)
        Me.Label131.TabIndex = 0
        Me.Label131.Text = "UID-Nummer"
        '
        'Label132
        '
        Me.Label132.AutoSize = True
        Me.Label132.Location = New System.Drawing.Point(3, 140)
        Me.Label132.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(77, 13)
        Me.Label132.TabIndex = 0
        Me.Label132.Text = "E-Mail Adresse"
        '
        'tbEmailGeber
        '
        Me.tbEmailGeber.Enabled = False
        Me.tbEmailGeber.Location = New System.Drawing.Point(123, 138)
        Me.tbEmailGeber.MaxLength = 50
        Me.tbEmailGeber.Name = "tbEmailGeber"
        Me.tbEmailGeber.Size = New System.Drawing.Size(142, 20)
        Me.tbEmailGeber.TabIndex = 5
        '
        'Label133
        '
        Me.Label133.AutoSize = True
        Me.Label133.Location = New System.Drawing.Point(403, 165)
        Me.Label133.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(120, 13)
        Me.Label133.TabIndex = 0
        Me.Label133.Text = "ANKÖ-Referenznummer"
        '
        'Label134
        '
        Me.Label134.AutoSize = True
        Me.Label134.Location = New System.Drawing.Point(403, 140)
        Me.Label134.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(99, 13)
        Me.Label134.TabIndex = 0
        Me.Label134.Text = "Firmenbuchnummer"
        '
        'Label135
        '
        Me.Label135.AutoSize = True
        Me.Label135.Location = New System.Drawing.Point(403, 115)
        Me.Label135.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(61, 13)
        Me.Label135.TabIndex = 0
        Me.Label135.Text = "Faxnummer"
        '
        'Label136
        '
        Me.Label136.AutoSize = True
        Me.Label136.Location = New System.Drawing.Point(3, 90)
        Me.Label136.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(38, 13)
        Me.Label136.TabIndex = 0
        Me.Label136.Text = "Straße"
        '
        'tbStrasseGeber
        '
        Me.tbStrasseGeber.Enabled = False
        Me.tbStrasseGeber.Location = New System.Drawing.Point(123, 88)
        Me.tbStrasseGeber.MaxLength = 250
        Me.tbStrasseGeber.Name = "tbStrasseGeber"
        Me.tbStrasseGeber.Size = New System.Drawing.Size(274, 20)
        Me.tbStrasseGeber.TabIndex = 2
        '
        'Label137
        '
        Me.Label137.AutoSize = True
        Me.Label137.Location = New System.Drawing.Point(3, 65)
        Me.Label137.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(21, 13)
        Me.Label137.TabIndex = 0
        Me.Label137.Text = "Ort"
        '
        'Label138
        '
        Me.Label138.AutoSize = True
        Me.Label138.Location = New System.Drawing.Point(403, 65)
        Me.Label138.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(27, 13)
        Me.Label138.TabIndex = 0
        Me.Label138.Text = "PLZ"
        '
        'tbOrtGeber
        '
        Me.tbOrtGeber.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbOrtGeber.Enabled = False
        Me.tbOrtGeber.Location = New System.Drawing.Point(123, 63)
        Me.tbOrtGeber.MaxLength = 250
        Me.tbOrtGeber.Name = "tbOrtGeber"
        Me.tbOrtGeber.Size = New System.Drawing.Size(274, 20)
        Me.tbOrtGeber.TabIndex = 35
        '
        'tbPLZGeber
        '
        Me.TableLayoutPanel17.SetColumnSpan(Me.tbPLZGeber, 3)
        Me.tbPLZGeber.Enabled = False
        Me.tbPLZGeber.Location = New System.Drawing.Point(566, 63)
        Me.tbPLZGeber.MaxLength = 250
        Me.tbPLZGeber.Name = "tbPLZGeber"
        Me.tbPLZGeber.Size = New System.Drawing.Size(135, 20)
        Me.tbPLZGeber.TabIndex = 36
        '
        'tbFaxnrGeber
        '
        Me.TableLayoutPanel17.SetColumnSpan(Me.tbFaxnrGeber, 3)
        Me.tbFaxnrGeber.Enabled = False
        Me.tbFaxnrGeber.Location = New System.Drawing.Point(566, 113)
        Me.tbFaxnrGeber.MaxLength = 50
        Me.tbFaxnrGeber.Name = "tbFaxnrGeber"
        Me.tbFaxnrGeber.Size = New System.Drawing.Size(135, 20)
        Me.tbFaxnrGeber.TabIndex = 4
        '
        'tbFirmenbuchnrGeber
        '
        Me.TableLayoutPanel17.SetColumnSpan(Me.tbFirmenbuchnrGeber, 3)
        Me.tbFirmenbuchnrGeber.Enabled = False
        Me.tbFirmenbuchnrGeber.Location = New System.Drawing.Point(566, 138)
        Me.tbFirmenbuchnrGeber.MaxLength = 50
        Me.tbFirmenbuchnrGeber.Name = "tbFirmenbuchnrGeber"
        Me.tbFirmenbuchnrGeber.Size = New System.Drawing.Size(135, 20)
        Me.tbFirmenbuchnrGeber.TabIndex = 6
        '
        'tbReferenznrGeber
        '
        Me.TableLayoutPanel17.SetColumnSpan(Me.tbReferenznrGeber, 3)
        Me.tbReferenznrGeber.Enabled = False
        Me.tbReferenznrGeber.Location = New System.Drawing.Point(566, 163)
        Me.tbReferenznrGeber.MaxLength = 50
        Me.tbReferenznrGeber.Name = "tbReferenznrGeber"
        Me.tbReferenznrGeber.Size = New System.Drawing.Size(135, 20)
        Me.tbReferenznrGeber.TabIndex = 8
        '
        'cmdAuswahlGeber
        '
        Me.cmdAuswahlGeber.Image = My.Resources.Resources.search
        Me.cmdAuswahlGeber.Location = New System.Drawing.Point(566, 3)
        Me.cmdAuswahlGeber.Name = "cmdAuswahlGeber"
        Me.cmdAuswahlGeber.Size = New System.Drawing.Size(31, 23)
        Me.cmdAuswahlGeber.TabIndex = 39
        Me.cmdAuswahlGeber.UseVisualStyleBackColor = True
        '
        'Label139
        '
        Me.Label139.AutoSize = True
        Me.Label139.Location = New System.Drawing.Point(403, 190)
        Me.Label139.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(93, 13)
        Me.Label139.TabIndex = 0
        Me.Label139.Text = "Zahlungsmodalität"
        '
        'tbZahlunsmodalitaetGeber
        '
        Me.tbZahlunsmodalitaetGeber.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel17.SetColumnSpan(Me.tbZahlunsmodalitaetGeber, 3)
        Me.tbZahlunsmodalitaetGeber.Location = New System.Drawing.Point(566, 188)
        Me.tbZahlunsmodalitaetGeber.Name = "tbZahlunsmodalitaetGeber"
        Me.tbZahlunsmodalitaetGeber.Size = New System.Drawing.Size(971, 20)
        Me.tbZahlunsmodalitaetGeber.TabIndex = 40
        '
        'tbTelefonnrGeber
        '
        Me.TableLayoutPanel17.SetColumnSpan(Me.tbTelefonnrGeber, 3)
        Me.tbTelefonnrGeber.Enabled = False
        Me.tbTelefonnrGeber.Location = New System.Drawing.Point(566, 88)
        Me.tbTelefonnrGeber.MaxLength = 50
        Me.tbTelefonnrGeber.Name = "tbTelefonnrGeber"
        Me.tbTelefonnrGeber.Size = New System.Drawing.Size(135, 20)
        Me.tbTelefonnrGeber.TabIndex = 3
        '
        'Label140
        '
        Me.Label140.AutoSize = True
        Me.Label140.Location = New System.Drawing.Point(403, 90)
        Me.Label140.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(80, 13)
        Me.Label140.TabIndex = 0
        Me.Label140.Text = "Telefonnummer"
        '
        'Label141
        '
        Me.Label141.AutoSize = True
        Me.Label141.Location = New System.Drawing.Point(3, 115)
        Me.Label141.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(69, 13)
        Me.Label141.TabIndex = 41
        Me.Label141.Text = "Mobilnummer"
        '
        'tbMobilGeber
        '
        Me.tbMobilGeber.Location = New System.Drawing.Point(123, 113)
        Me.tbMobilGeber.MaxLength = 250
        Me.tbMobilGeber.Name = "tbMobilGeber"
        Me.tbMobilGeber.Size = New System.Drawing.Size(142, 20)
        Me.tbMobilGeber.TabIndex = 42
        '
        'cmdEditFirmaGeber
        '
        Me.cmdEditFirmaGeber.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEditFirmaGeber.Image = My.Resources.Resources.i_edit
        Me.cmdEditFirmaGeber.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdEditFirmaGeber.Location = New System.Drawing.Point(1420, 33)
        Me.cmdEditFirmaGeber.Name = "cmdEditFirmaGeber"
        Me.cmdEditFirmaGeber.Size = New System.Drawing.Size(117, 23)
        Me.cmdEditFirmaGeber.TabIndex = 43
        Me.cmdEditFirmaGeber.Text = "Firma bearbeiten"
        Me.cmdEditFirmaGeber.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdEditFirmaGeber.UseVisualStyleBackColor = True
        '
        'cmdReloadAuftraggeber
        '
        Me.cmdReloadAuftraggeber.Image = My.Resources.Resources.reload
        Me.cmdReloadAuftraggeber.Location = New System.Drawing.Point(603, 3)
        Me.cmdReloadAuftraggeber.Name = "cmdReloadAuftraggeber"
        Me.cmdReloadAuftraggeber.Size = New System.Drawing.Size(31, 23)
        Me.cmdReloadAuftraggeber.TabIndex = 44
        Me.cmdReloadAuftraggeber.UseVisualStyleBackColor = True
        '
        'TabOptionZiehen
        '
        Me.TabOptionZiehen.BackColor = System.Drawing.Color.White
        Me.TabOptionZiehen.Controls.Add(Me.TableLayoutPanel2)
        Me.TabOptionZiehen.Location = New System.Drawing.Point(4, 22)
        Me.TabOptionZiehen.Name = "TabOptionZiehen"
        Me.TabOptionZiehen.Padding = New System.Windows.Forms.Padding(3)
        Me.TabOptionZiehen.Size = New System.Drawing.Size(1546, 308)
        Me.TabOptionZiehen.TabIndex = 7
        Me.TabOptionZiehen.Text = "Option ziehen"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 510.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 1033.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.dgOption, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.cmdAddOption, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.FlowLayoutPanel2, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 4
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(1540, 302)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'dgOption
        '
        Me.dgOption.AllowUserToAddRows = False
        Me.dgOption.AllowUserToDeleteRows = False
        Me.dgOption.AllowUserToOrderColumns = True
        Me.dgOption.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgOption.BackgroundColor = System.Drawing.Color.White
        Me.dgOption.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgOption.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgOption.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgOption.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TableLayoutPanel2.SetColumnSpan(Me.dgOption, 2)
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(35, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(32, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgOption.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgOption.EnableHeadersVisualStyles = False
        Me.dgOption.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.dgOption.GridColor = System.Drawing.Color.White
        Me.dgOption.Location = New System.Drawing.Point(3, 48)
        Me.dgOption.MultiSelect = False
        Me.dgOption.Name = "dgOption"
        Me.dgOption.ReadOnly = True
        Me.dgOption.RowHeadersVisible = False
        Me.dgOption.RowHeadersWidth = 25
        Me.dgOption.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgOption.Size = New System.Drawing.Size(1014, 221)
        Me.dgOption.TabIndex = 1
        '
        'cmdAddOption
        '
        Me.cmdAddOption.Location = New System.Drawing.Point(513, 3)
        Me.cmdAddOption.Name = "cmdAddOption"
        Me.cmdAddOption.Size = New System.Drawing.Size(75, 23)
        Me.cmdAddOption.TabIndex = 0
        Me.cmdAddOption.Text = "Hinzufügen"
        Me.cmdAddOption.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel2.Controls.Add(Me.Label12)
        Me.FlowLayoutPanel2.Controls.Add(Me.dtpOptionVon)
        Me.FlowLayoutPanel2.Controls.Add(Me.Label13)
        Me.FlowLayoutPanel2.Controls.Add(Me.dtpOptionBis)
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(504, 29)
        Me.FlowLayoutPanel2.TabIndex = 0
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(3, 5)
        Me.Label12.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(59, 13)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Option von"
        '
        'dtpOptionVon
        '
        Me.dtpOptionVon.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpOptionVon.Location = New System.Drawing.Point(68, 3)
        Me.dtpOptionVon.MaxDate = New Date(2078, 12, 31, 0, 0, 0, 0)
        Me.dtpOptionVon.Name = "dtpOptionVon"
        Me.dtpOptionVon.Size = New System.Drawing.Size(100, 20)
        Me.dtpOptionVon.TabIndex = 0
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(174, 5)
        Me.Label13.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(55, 13)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "Option Bis"
        '
        'dtpOptionBis
        '
        Me.dtpOptionBis.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpOptionBis.Location = New System.Drawing.Point(235, 3)
        Me.dtpOptionBis.MaxDate = New Date(2999, 12, 31, 0, 0, 0, 0)
        Me.dtpOptionBis.Name = "dtpOptionBis"
        Me.dtpOptionBis.Size = New System.Drawing.Size(100, 20)
        Me.dtpOptionBis.TabIndex = 2
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TableLayoutPanel2.SetColumnSpan(Me.Panel1, 4)
        Me.Panel1.Location = New System.Drawing.Point(3, 38)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1537, 3)
        Me.Panel1.TabIndex = 23
        '
        'TabVertraege
        '
        Me.TabVertraege.BackColor = System.Drawing.Color.White
        Me.TabVertraege.Controls.Add(Me.TableLayoutPanel7)
        Me.TabVertraege.Location = New System.Drawing.Point(4, 22)
        Me.TabVertraege.Name = "TabVertraege"
        Me.TabVertraege.Size = New System.Drawing.Size(1546, 308)
        Me.TabVertraege.TabIndex = 8
        Me.TabVertraege.Text = "Verträge"
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 2
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 612.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.FlowLayoutPanel7, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.SplitContainer2, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.FlowLayoutPanel9, 1, 0)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 2
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(1546, 308)
        Me.TableLayoutPanel7.TabIndex = 4
        '
        'FlowLayoutPanel7
        '
        Me.FlowLayoutPanel7.Controls.Add(Me.radListenansichtVertrag)
        Me.FlowLayoutPanel7.Controls.Add(Me.radGrpSchlagwoerterVertrag)
        Me.FlowLayoutPanel7.Controls.Add(Me.radGrpSchlagwoerter2Vertrag)
        Me.FlowLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel7.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanel7.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel7.Name = "FlowLayoutPanel7"
        Me.FlowLayoutPanel7.Size = New System.Drawing.Size(934, 30)
        Me.FlowLayoutPanel7.TabIndex = 4
        '
        'radListenansichtVertrag
        '
        Me.radListenansichtVertrag.AutoSize = True
        Me.radListenansichtVertrag.Checked = True
        Me.radListenansichtVertrag.Location = New System.Drawing.Point(3, 3)
        Me.radListenansichtVertrag.Name = "radListenansichtVertrag"
        Me.radListenansichtVertrag.Size = New System.Drawing.Size(87, 17)
        Me.radListenansichtVertrag.TabIndex = 0
        Me.radListenansichtVertrag.TabStop = True
        Me.radListenansichtVertrag.Text = "Listenansicht"
        Me.radListenansichtVertrag.UseVisualStyleBackColor = True
        '
        'radGrpSchlagwoerterVertrag
        '
        Me.radGrpSchlagwoerterVertrag.AutoSize = True
        Me.radGrpSchlagwoerterVertrag.Location = New System.Drawing.Point(96, 3)
        Me.radGrpSchlagwoerterVertrag.Name = "radGrpSchlagwoerterVertrag"
        Me.radGrpSchlagwoerterVertrag.Size = New System.Drawing.Size(166, 17)
        Me.radGrpSchlagwoerterVertrag.TabIndex = 1
        Me.radGrpSchlagwoerterVertrag.Text = "Gruppiert nach Schlagwörtern"
        Me.radGrpSchlagwoerterVertrag.UseVisualStyleBackColor = True
        '
        'radGrpSchlagwoerter2Vertrag
        '
        Me.radGrpSchlagwoerter2Vertrag.AutoSize = True
        Me.radGrpSchlagwoerter2Vertrag.Location = New System.Drawing.Point(268, 3)
        Me.radGrpSchlagwoerter2Vertrag.Name = "radGrpSchlagwoerter2Vertrag"
        Me.radGrpSchlagwoerter2Vertrag.Size = New System.Drawing.Size(171, 17)
        Me.radGrpSchlagwoerter2Vertrag.TabIndex = 2
        Me.radGrpSchlagwoerter2Vertrag.Text = "Gruppiert nach Dokumentenart"
        Me.radGrpSchlagwoerter2Vertrag.UseVisualStyleBackColor = True
        '
        'SplitContainer2
        '
        Me.TableLayoutPanel7.SetColumnSpan(Me.SplitContainer2, 2)
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(3, 33)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.dgVertrag)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.trvVertrag)
        Me.SplitContainer2.Size = New System.Drawing.Size(1540, 272)
        Me.SplitContainer2.SplitterDistance = 133
        Me.SplitContainer2.TabIndex = 3
        '
        'dgVertrag
        '
        Me.dgVertrag.AllowUserToAddRows = False
        Me.dgVertrag.AllowUserToDeleteRows = False
        Me.dgVertrag.AllowUserToOrderColumns = True
        Me.dgVertrag.BackgroundColor = System.Drawing.Color.White
        Me.dgVertrag.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgVertrag.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgVertrag.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgVertrag.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 9.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(35, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(32, Byte), Integer))
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgVertrag.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgVertrag.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgVertrag.EnableHeadersVisualStyles = False
        Me.dgVertrag.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.dgVertrag.GridColor = System.Drawing.Color.White
        Me.dgVertrag.Location = New System.Drawing.Point(0, 0)
        Me.dgVertrag.MultiSelect = False
        Me.dgVertrag.Name = "dgVertrag"
        Me.dgVertrag.ReadOnly = True
        Me.dgVertrag.RowHeadersVisible = False
        Me.dgVertrag.RowHeadersWidth = 25
        Me.dgVertrag.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgVertrag.Size = New System.Drawing.Size(1540, 133)
        Me.dgVertrag.TabIndex = 3
        '
        'trvVertrag
        '
        Me.trvVertrag.BackColor = System.Drawing.Color.White
        Me.trvVertrag.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.trvVertrag.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trvVertrag.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.trvVertrag.ForeColor = System.Drawing.Color.FromArgb(CType(CType(35, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.trvVertrag.FullRowSelect = True
        Me.trvVertrag.HotTracking = True
        Me.trvVertrag.ImageIndex = 28
        Me.trvVertrag.ImageList = Me.imgDataTree16
        Me.trvVertrag.Location = New System.Drawing.Point(0, 0)
        Me.trvVertrag.Name = "trvVertrag"
        Me.trvVertrag.SelectedImageIndex = 27
        Me.trvVertrag.ShowLines = False
        Me.trvVertrag.Size = New System.Drawing.Size(1540, 135)
        Me.trvVertrag.TabIndex = 5
        '
        'FlowLayoutPanel9
        '
        Me.FlowLayoutPanel9.Controls.Add(Me.DataGridFilterBox2)
        Me.FlowLayoutPanel9.Controls.Add(Me.lbAnzahlVertrag)
        Me.FlowLayoutPanel9.Controls.Add(Me.cmdDokuFenster)
        Me.FlowLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel9.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel9.Location = New System.Drawing.Point(934, 0)
        Me.FlowLayoutPanel9.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel9.Name = "FlowLayoutPanel9"
        Me.FlowLayoutPanel9.Size = New System.Drawing.Size(612, 30)
        Me.FlowLayoutPanel9.TabIndex = 5
        '
        'DataGridFilterBox2
        '
        Me.DataGridFilterBox2.Datagrid = Me.dgVertrag
        Me.DataGridFilterBox2.ExcludeColumns = New String(-1) {}
        Me.DataGridFilterBox2.FilterDelay = 250
        Me.DataGridFilterBox2.FilterLabel = Me.lbAnzahlVertrag
        Me.DataGridFilterBox2.FilterPrefix = CType(Nothing, String)
        Me.DataGridFilterBox2.FilterPrefixOr = False
        Me.DataGridFilterBox2.Location = New System.Drawing.Point(411, 5)
        Me.DataGridFilterBox2.ManualFilter = CType(Nothing, String)
        Me.DataGridFilterBox2.ManualFilterOr = False
        Me.DataGridFilterBox2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.DataGridFilterBox2.MinimumSize = New System.Drawing.Size(0, 22)
        Me.DataGridFilterBox2.Name = "DataGridFilterBox2"
        Me.DataGridFilterBox2.SetFiltertext = ""
        Me.DataGridFilterBox2.Size = New System.Drawing.Size(197, 22)
        Me.DataGridFilterBox2.TabIndex = 1
        '
        'lbAnzahlVertrag
        '
        Me.lbAnzahlVertrag.AutoSize = True
        Me.lbAnzahlVertrag.Location = New System.Drawing.Point(288, 7)
        Me.lbAnzahlVertrag.Margin = New System.Windows.Forms.Padding(3, 7, 3, 0)
        Me.lbAnzahlVertrag.Name = "lbAnzahlVertrag"
        Me.lbAnzahlVertrag.Size = New System.Drawing.Size(116, 13)
        Me.lbAnzahlVertrag.TabIndex = 0
        Me.lbAnzahlVertrag.Text = "keine Daten gefunden!"
        '
        'cmdDokuFenster
        '
        Me.cmdDokuFenster.Image = CType(resources.GetObject("cmdDokuFenster.Image"), System.Drawing.Image)
        Me.cmdDokuFenster.Location = New System.Drawing.Point(249, 3)
        Me.cmdDokuFenster.Name = "cmdDokuFenster"
        Me.cmdDokuFenster.Size = New System.Drawing.Size(33, 23)
        Me.cmdDokuFenster.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.cmdDokuFenster, "Dokumenten Zuweisungsfenster öffnen")
        Me.cmdDokuFenster.UseVisualStyleBackColor = True
        '
        'TabAuflagen
        '
        Me.TabAuflagen.BackColor = System.Drawing.Color.White
        Me.TabAuflagen.Controls.Add(Me.TableLayoutPanel5)
        Me.TabAuflagen.Location = New System.Drawing.Point(4, 22)
        Me.TabAuflagen.Name = "TabAuflagen"
        Me.TabAuflagen.Size = New System.Drawing.Size(1546, 308)
        Me.TabAuflagen.TabIndex = 10
        Me.TabAuflagen.Text = "Auflagen"
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 3
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 220.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 220.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.Label35, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.tbAddAuflage, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Panel4, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.FlowLayoutPanel11, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.dgAuftraege, 0, 2)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 3
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(1546, 308)
        Me.TableLayoutPanel5.TabIndex = 39
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(3, 8)
        Me.Label35.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(49, 13)
        Me.Label35.TabIndex = 2
        Me.Label35.Text = "Auflagen"
        '
        'tbAddAuflage
        '
        Me.tbAddAuflage.Location = New System.Drawing.Point(223, 3)
        Me.tbAddAuflage.MaxLength = 250
        Me.tbAddAuflage.Name = "tbAddAuflage"
        Me.tbAddAuflage.Size = New System.Drawing.Size(214, 20)
        Me.tbAddAuflage.TabIndex = 1
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TableLayoutPanel5.SetColumnSpan(Me.Panel4, 3)
        Me.Panel4.Location = New System.Drawing.Point(3, 38)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1540, 3)
        Me.Panel4.TabIndex = 39
        '
        'FlowLayoutPanel11
        '
        Me.FlowLayoutPanel11.Controls.Add(Me.cbAuflagenTyp)
        Me.FlowLayoutPanel11.Controls.Add(Me.cmdAddAuflage)
        Me.FlowLayoutPanel11.Controls.Add(Me.lbAusgabe)
        Me.FlowLayoutPanel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel11.Location = New System.Drawing.Point(440, 0)
        Me.FlowLayoutPanel11.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel11.Name = "FlowLayoutPanel11"
        Me.FlowLayoutPanel11.Size = New System.Drawing.Size(1106, 35)
        Me.FlowLayoutPanel11.TabIndex = 40
        '
        'cbAuflagenTyp
        '
        Me.cbAuflagenTyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAuflagenTyp.FormattingEnabled = True
        Me.cbAuflagenTyp.Location = New System.Drawing.Point(3, 3)
        Me.cbAuflagenTyp.Name = "cbAuflagenTyp"
        Me.cbAuflagenTyp.Size = New System.Drawing.Size(245, 21)
        Me.cbAuflagenTyp.TabIndex = 1
        '
        'cmdAddAuflage
        '
        Me.cmdAddAuflage.Image = CType(resources.GetObject("cmdAddAuflage.Image"), System.Drawing.Image)
        Me.cmdAddAuflage.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAddAuflage.Location = New System.Drawing.Point(261, 3)
        Me.cmdAddAuflage.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.cmdAddAuflage.Name = "cmdAddAuflage"
        Me.cmdAddAuflage.Size = New System.Drawing.Size(85, 23)
        Me.cmdAddAuflage.TabIndex = 0
        Me.cmdAddAuflage.Text = "hinzufügen"
        Me.cmdAddAuflage.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAddAuflage.UseVisualStyleBackColor = True
        '
        'lbAusgabe
        '
        Me.lbAusgabe.AutoSize = True
        Me.lbAusgabe.Location = New System.Drawing.Point(352, 7)
        Me.lbAusgabe.Margin = New System.Windows.Forms.Padding(3, 7, 3, 0)
        Me.lbAusgabe.Name = "lbAusgabe"
        Me.lbAusgabe.Size = New System.Drawing.Size(57, 13)
        Me.lbAusgabe.TabIndex = 2
        Me.lbAusgabe.Text = "lbAusgabe"
        '
        'dgAuftraege
        '
        Me.dgAuftraege.AllowUserToAddRows = False
        Me.dgAuftraege.AllowUserToDeleteRows = False
        Me.dgAuftraege.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgAuftraege.BackgroundColor = System.Drawing.Color.White
        Me.dgAuftraege.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgAuftraege.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgAuftraege.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgAuftraege.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TableLayoutPanel5.SetColumnSpan(Me.dgAuftraege, 3)
        Me.dgAuftraege.DefaultCellBehavior = TORTERIO.ADGV.ADGVColumnHeaderCellBehavior.[Default]
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial", 9.0!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(35, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(32, Byte), Integer))
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgAuftraege.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgAuftraege.DefaultDateTimeGrouping = TORTERIO.ADGV.ADGVFilterMenuDateTimeGrouping.Month
        Me.dgAuftraege.EnableHeadersVisualStyles = False
        Me.dgAuftraege.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.dgAuftraege.GridColor = System.Drawing.Color.White
        Me.dgAuftraege.Location = New System.Drawing.Point(3, 48)
        Me.dgAuftraege.MultiSelect = False
        Me.dgAuftraege.Name = "dgAuftraege"
        Me.dgAuftraege.RowHeadersVisible = False
        Me.dgAuftraege.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgAuftraege.ShowEditingIcon = False
        Me.dgAuftraege.Size = New System.Drawing.Size(1540, 257)
        Me.dgAuftraege.SortDescription = CType(resources.GetObject("dgAuftraege.SortDescription"), System.Collections.Generic.Dictionary(Of String, String))
        Me.dgAuftraege.TabIndex = 41
        '
        'TabMiete
        '
        Me.TabMiete.BackColor = System.Drawing.Color.White
        Me.TabMiete.Controls.Add(Me.TableLayoutPanel8)
        Me.TabMiete.Location = New System.Drawing.Point(4, 22)
        Me.TabMiete.Name = "TabMiete"
        Me.TabMiete.Padding = New System.Windows.Forms.Padding(3)
        Me.TabMiete.Size = New System.Drawing.Size(1546, 308)
        Me.TabMiete.TabIndex = 11
        Me.TabMiete.Text = "Mietvertragsmanagement"
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 9
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 214.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 166.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 71.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 224.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 214.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 129.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 515.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.tbIndexregelung, 0, 12)
        Me.TableLayoutPanel8.Controls.Add(Me.Label44, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.tbMieteltMV, 1, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.Label58, 3, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.tbZusaetzlicheM2, 4, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.Label57, 0, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.tbParkplaetze, 1, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.tbKaution, 4, 3)
        Me.TableLayoutPanel8.Controls.Add(Me.Label59, 3, 3)
        Me.TableLayoutPanel8.Controls.Add(Me.Label60, 0, 4)
        Me.TableLayoutPanel8.Controls.Add(Me.tbBaukostenzuschuss, 1, 4)
        Me.TableLayoutPanel8.Controls.Add(Me.Label46, 0, 7)
        Me.TableLayoutPanel8.Controls.Add(Me.tbKuendigungFuer, 1, 7)
        Me.TableLayoutPanel8.Controls.Add(Me.Label47, 0, 8)
        Me.TableLayoutPanel8.Controls.Add(Me.tbKuendigungsVerzichtVM, 1, 8)
        Me.TableLayoutPanel8.Controls.Add(Me.Label52, 0, 9)
        Me.TableLayoutPanel8.Controls.Add(Me.tbKuendigungsVerzichtMieter, 1, 9)
    End Sub

End Class
