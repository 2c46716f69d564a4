Partial Class ucVertragDetail
    Inherits System.Windows.Forms.UserControl

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeDataAndContractorTabs()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucVertragDetail))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.imgDataTree16.Images.SetKeyName(14, "pic")
        Me.imgDataTree16.Images.SetKeyName(15, "doc")
        Me.imgDataTree16.Images.SetKeyName(16, "dwg")
        Me.imgDataTree16.Images.SetKeyName(17, "pdf")
        Me.imgDataTree16.Images.SetKeyName(18, "txt")
        Me.imgDataTree16.Images.SetKeyName(19, "xls")
        Me.imgDataTree16.Images.SetKeyName(20, "GBMP")
        Me.imgDataTree16.Images.SetKeyName(21, "lieg")
        Me.imgDataTree16.Images.SetKeyName(22, "land")
        Me.imgDataTree16.Images.SetKeyName(23, "Refresh.bmp")
        Me.imgDataTree16.Images.SetKeyName(24, "lieg_ix")
        Me.imgDataTree16.Images.SetKeyName(25, "abort")
        Me.imgDataTree16.Images.SetKeyName(26, "View")
        Me.imgDataTree16.Images.SetKeyName(27, "dokument")
        Me.imgDataTree16.Images.SetKeyName(28, "Buch.png")
        Me.imgDataTree16.Images.SetKeyName(29, "i_edit.gif")
        '
        'FlowLayoutPanel6
        '
        Me.FlowLayoutPanel6.Controls.Add(Me.radListenansicht)
        Me.FlowLayoutPanel6.Controls.Add(Me.radGrpSchlagwort)
        Me.FlowLayoutPanel6.Controls.Add(Me.radGrpSchlagwort2)
        Me.FlowLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel6.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanel6.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel6.Name = "FlowLayoutPanel6"
        Me.FlowLayoutPanel6.Size = New System.Drawing.Size(1058, 30)
        Me.FlowLayoutPanel6.TabIndex = 4
        '
        'radListenansicht
        '
        Me.radListenansicht.AutoSize = True
        Me.radListenansicht.Checked = True
        Me.radListenansicht.Location = New System.Drawing.Point(3, 3)
        Me.radListenansicht.Name = "radListenansicht"
        Me.radListenansicht.Size = New System.Drawing.Size(87, 17)
        Me.radListenansicht.TabIndex = 0
        Me.radListenansicht.TabStop = True
        Me.radListenansicht.Text = "Listenansicht"
        Me.radListenansicht.UseVisualStyleBackColor = True
        '
        'radGrpSchlagwort
        '
        Me.radGrpSchlagwort.AutoSize = True
        Me.radGrpSchlagwort.Location = New System.Drawing.Point(96, 3)
        Me.radGrpSchlagwort.Name = "radGrpSchlagwort"
        Me.radGrpSchlagwort.Size = New System.Drawing.Size(166, 17)
        Me.radGrpSchlagwort.TabIndex = 1
        Me.radGrpSchlagwort.TabStop = True
        Me.radGrpSchlagwort.Text = "Gruppiert nach Schlagwörtern"
        Me.radGrpSchlagwort.UseVisualStyleBackColor = True
        '
        'radGrpSchlagwort2
        '
        Me.radGrpSchlagwort2.AutoSize = True
        Me.radGrpSchlagwort2.Location = New System.Drawing.Point(268, 3)
        Me.radGrpSchlagwort2.Name = "radGrpSchlagwort2"
        Me.radGrpSchlagwort2.Size = New System.Drawing.Size(189, 17)
        Me.radGrpSchlagwort2.TabIndex = 2
        Me.radGrpSchlagwort2.TabStop = True
        Me.radGrpSchlagwort2.Text = "Gruppiert nach der Dokumentenart"
        Me.radGrpSchlagwort2.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel8
        '
        Me.FlowLayoutPanel8.Controls.Add(Me.DataGridFilterBox1)
        Me.FlowLayoutPanel8.Controls.Add(Me.lbAnzahl)
        Me.FlowLayoutPanel8.Controls.Add(Me.cmdDokuFensterDokument)
        Me.FlowLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel8.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel8.Location = New System.Drawing.Point(1058, 0)
        Me.FlowLayoutPanel8.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel8.Name = "FlowLayoutPanel8"
        Me.FlowLayoutPanel8.Size = New System.Drawing.Size(488, 30)
        Me.FlowLayoutPanel8.TabIndex = 5
        '
        'DataGridFilterBox1
        '
        Me.DataGridFilterBox1.Datagrid = Me.dgDokumente
        Me.DataGridFilterBox1.ExcludeColumns = New String(-1) {}
        Me.DataGridFilterBox1.FilterDelay = 250
        Me.DataGridFilterBox1.FilterLabel = Me.lbAnzahl
        Me.DataGridFilterBox1.FilterPrefix = Nothing
        Me.DataGridFilterBox1.FilterPrefixOr = False
        Me.DataGridFilterBox1.Location = New System.Drawing.Point(287, 5)
        Me.DataGridFilterBox1.ManualFilter = Nothing
        Me.DataGridFilterBox1.ManualFilterOr = False
        Me.DataGridFilterBox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.DataGridFilterBox1.MinimumSize = New System.Drawing.Size(0, 22)
        Me.DataGridFilterBox1.Name = "DataGridFilterBox1"
        Me.DataGridFilterBox1.SetFiltertext = ""
        Me.DataGridFilterBox1.Size = New System.Drawing.Size(197, 22)
        Me.DataGridFilterBox1.TabIndex = 0
        '
        'lbAnzahl
        '
        Me.lbAnzahl.AutoSize = True
        Me.lbAnzahl.Location = New System.Drawing.Point(164, 7)
        Me.lbAnzahl.Margin = New System.Windows.Forms.Padding(3, 7, 3, 0)
        Me.lbAnzahl.Name = "lbAnzahl"
        Me.lbAnzahl.Size = New System.Drawing.Size(116, 13)
        Me.lbAnzahl.TabIndex = 1
        Me.lbAnzahl.Text = "keine Daten gefunden!"
        '
        'cmdDokuFensterDokument
        '
        Me.cmdDokuFensterDokument.Image = CType(resources.GetObject("cmdDokuFensterDokument.Image"), System.Drawing.Image)
        Me.cmdDokuFensterDokument.Location = New System.Drawing.Point(125, 3)
        Me.cmdDokuFensterDokument.Name = "cmdDokuFensterDokument"
        Me.cmdDokuFensterDokument.Size = New System.Drawing.Size(33, 23)
        Me.cmdDokuFensterDokument.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.cmdDokuFensterDokument, "Dokumenten Zuweisungsfenster öffnen")
        Me.cmdDokuFensterDokument.UseVisualStyleBackColor = True
        '
        'TabAuftragnehmer
        '
        Me.TabAuftragnehmer.BackColor = System.Drawing.Color.White
        Me.TabAuftragnehmer.Controls.Add(Me.TableLayoutPanel3)
        Me.TabAuftragnehmer.Location = New System.Drawing.Point(4, 22)
        Me.TabAuftragnehmer.Name = "TabAuftragnehmer"
        Me.TabAuftragnehmer.Padding = New System.Windows.Forms.Padding(3)
        Me.TabAuftragnehmer.Size = New System.Drawing.Size(1546, 308)
        Me.TabAuftragnehmer.TabIndex = 1
        Me.TabAuftragnehmer.Text = "Auftragnehmer"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel3.ColumnCount = 6
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 280.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 163.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.dgAnsprechpartner, 0, 8)
        Me.TableLayoutPanel3.Controls.Add(Me.Label7, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.cmdAddFirma, 5, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.tbFirma, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label29, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.cbAuftragnehmer, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.tbAranr, 1, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.Label20, 0, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.tbUIDNr, 1, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.Label18, 0, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.Label16, 0, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.tbEmail, 1, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.Label19, 2, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.Label17, 2, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.Label15, 2, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.Label8, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.tbStrasse, 1, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Label22, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label23, 2, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.tbOrt, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.cmdFirmaEdit, 5, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.tbPLZ, 3, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.tbFaxnr, 3, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.tbFirmenbuchnr, 3, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.tbReferenznr, 3, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.cmdAuswahl, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label43, 2, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.tbZahlunsmodalitaet, 3, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.tbTelefonnr, 3, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Label11, 2, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Label68, 0, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.tbMobil, 1, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.cmdReloadAuftragnehmer, 4, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 9
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(1540, 302)
        Me.TableLayoutPanel3.TabIndex = 4
        '
        'dgAnsprechpartner
        '
        Me.dgAnsprechpartner.AllowUserToAddRows = False
        Me.dgAnsprechpartner.AllowUserToDeleteRows = False
        Me.dgAnsprechpartner.AllowUserToResizeRows = False
        Me.dgAnsprechpartner.BackgroundColor = System.Drawing.Color.White
        Me.dgAnsprechpartner.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgAnsprechpartner.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgAnsprechpartner.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgAnsprechpartner.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TableLayoutPanel3.SetColumnSpan(Me.dgAnsprechpartner, 6)
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(35, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(32, Byte), Integer))
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgAnsprechpartner.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgAnsprechpartner.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgAnsprechpartner.Enabled = False
        Me.dgAnsprechpartner.EnableHeadersVisualStyles = False
        Me.dgAnsprechpartner.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.dgAnsprechpartner.GridColor = System.Drawing.Color.White
        Me.dgAnsprechpartner.Location = New System.Drawing.Point(0, 220)
        Me.dgAnsprechpartner.Margin = New System.Windows.Forms.Padding(0)
        Me.dgAnsprechpartner.MultiSelect = False
        Me.dgAnsprechpartner.Name = "dgAnsprechpartner"
        Me.dgAnsprechpartner.RowHeadersVisible = False
        Me.dgAnsprechpartner.RowHeadersWidth = 25
        Me.dgAnsprechpartner.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgAnsprechpartner.ShowEditingIcon = False
        Me.dgAnsprechpartner.Size = New System.Drawing.Size(1540, 82)
        Me.dgAnsprechpartner.TabIndex = 37
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 35)
        Me.Label7.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Firmenname"
        '
        'tbFirma
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.tbFirma, 2)
        Me.tbFirma.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbFirma.Enabled = False
        Me.tbFirma.Location = New System.Drawing.Point(123, 33)
        Me.tbFirma.MaxLength = 150
        Me.tbFirma.Name = "tbFirma"
        Me.tbFirma.Size = New System.Drawing.Size(437, 20)
        Me.tbFirma.TabIndex = 1
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(3, 5)
        Me.Label29.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(89, 13)
        Me.Label29.TabIndex = 32
        Me.Label29.Text = "Auftragnehmer"
        '
        'cbAuftragnehmer
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.cbAuftragnehmer, 2)
        Me.cbAuftragnehmer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAuftragnehmer.FormattingEnabled = True
        Me.cbAuftragnehmer.Location = New System.Drawing.Point(123, 3)
        Me.cbAuftragnehmer.Name = "cbAuftragnehmer"
        Me.cbAuftragnehmer.Size = New System.Drawing.Size(437, 21)
        Me.cbAuftragnehmer.TabIndex = 0
        '
        'tbAranr
        '
        Me.tbAranr.Enabled = False
        Me.tbAranr.Location = New System.Drawing.Point(123, 188)
        Me.tbAranr.MaxLength = 50
        Me.tbAranr.Name = "tbAranr"
        Me.tbAranr.Size = New System.Drawing.Size(142, 20)
        Me.tbAranr.TabIndex = 9
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(3, 190)
        Me.Label20.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(71, 13)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "ARA-Nummer"
        '
        'tbUIDNr
        '
        Me.tbUIDNr.Enabled = False
        Me.tbUIDNr.Location = New System.Drawing.Point(123, 163)
        Me.tbUIDNr.MaxLength = 50
        Me.tbUIDNr.Name = "tbUIDNr"
        Me.tbUIDNr.Size = New System.Drawing.Size(142, 20)
        Me.tbUIDNr.TabIndex = 7
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(3, 165)
        Me.Label18.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(68, 13)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "UID-Nummer"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(3, 140)
        Me.Label16.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(77, 13)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "E-Mail Adresse"
        '
        'tbEmail
        '
        Me.tbEmail.Enabled = False
        Me.tbEmail.Location = New System.Drawing.Point(123, 138)
        Me.tbEmail.MaxLength = 50
        Me.tbEmail.Name = "tbEmail"
        Me.tbEmail.Size = New System.Drawing.Size(142, 20)
        Me.tbEmail.TabIndex = 5
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(403, 165)
        Me.Label19.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(120, 13)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "ANKÖ-Referenznummer"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(403, 140)
        Me.Label17.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(99, 13)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "Firmenbuchnummer"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(403, 115)
        Me.Label15.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(61, 13)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Faxnummer"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 90)
        Me.Label8.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(38, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Straße"
        '
        'tbStrasse
        '
        Me.tbStrasse.Enabled = False
        Me.tbStrasse.Location = New System.Drawing.Point(123, 88)
        Me.tbStrasse.MaxLength = 250
        Me.tbStrasse.Name = "tbStrasse"
        Me.tbStrasse.Size = New System.Drawing.Size(274, 20)
        Me.tbStrasse.TabIndex = 2
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(3, 65)
        Me.Label22.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(21, 13)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "Ort"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(403, 65)
        Me.Label23.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(27, 13)
        Me.Label23.TabIndex = 0
        Me.Label23.Text = "PLZ"
        '
        'tbOrt
        '
        Me.tbOrt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbOrt.Enabled = False
        Me.tbOrt.Location = New System.Drawing.Point(123, 63)
        Me.tbOrt.MaxLength = 250
        Me.tbOrt.Name = "tbOrt"
        Me.tbOrt.Size = New System.Drawing.Size(274, 20)
        Me.tbOrt.TabIndex = 35
        '
        'cmdFirmaEdit
        '
        Me.cmdFirmaEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdFirmaEdit.Image = CType(resources.GetObject("cmdFirmaEdit.Image"), System.Drawing.Image)
        Me.cmdFirmaEdit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdFirmaEdit.Location = New System.Drawing.Point(1418, 33)
        Me.cmdFirmaEdit.Name = "cmdFirmaEdit"
        Me.cmdFirmaEdit.Size = New System.Drawing.Size(119, 23)
        Me.cmdFirmaEdit.TabIndex = 38
        Me.cmdFirmaEdit.Text = "Firma bearbeiten"
        Me.cmdFirmaEdit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdFirmaEdit.UseVisualStyleBackColor = True
        '
        'tbPLZ
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.tbPLZ, 3)
        Me.tbPLZ.Enabled = False
        Me.tbPLZ.Location = New System.Drawing.Point(566, 63)
        Me.tbPLZ.MaxLength = 250
        Me.tbPLZ.Name = "tbPLZ"
        Me.tbPLZ.Size = New System.Drawing.Size(135, 20)
        Me.tbPLZ.TabIndex = 36
        '
        'tbFaxnr
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.tbFaxnr, 3)
        Me.tbFaxnr.Enabled = False
        Me.tbFaxnr.Location = New System.Drawing.Point(566, 113)
        Me.tbFaxnr.MaxLength = 50
        Me.tbFaxnr.Name = "tbFaxnr"
        Me.tbFaxnr.Size = New System.Drawing.Size(135, 20)
        Me.tbFaxnr.TabIndex = 4
        '
        'tbFirmenbuchnr
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.tbFirmenbuchnr, 3)
        Me.tbFirmenbuchnr.Enabled = False
        Me.tbFirmenbuchnr.Location = New System.Drawing.Point(566, 138)
        Me.tbFirmenbuchnr.MaxLength = 50
        Me.tbFirmenbuchnr.Name = "tbFirmenbuchnr"
        Me.tbFirmenbuchnr.Size = New System.Drawing.Size(135, 20)
        Me.tbFirmenbuchnr.TabIndex = 6
        '
        'tbReferenznr
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.tbReferenznr, 3)
        Me.tbReferenznr.Enabled = False
        Me.tbReferenznr.Location = New System.Drawing.Point(566, 163)
        Me.tbReferenznr.MaxLength = 50
        Me.tbReferenznr.Name = "tbReferenznr"
        Me.tbReferenznr.Size = New System.Drawing.Size(135, 20)
        Me.tbReferenznr.TabIndex = 8
        '
        'cmdAuswahl
        '
        Me.cmdAuswahl.Image = My.Resources.Resources.search
        Me.cmdAuswahl.Location = New System.Drawing.Point(566, 3)
        Me.cmdAuswahl.Name = "cmdAuswahl"
        Me.cmdAuswahl.Size = New System.Drawing.Size(31, 23)
        Me.cmdAuswahl.TabIndex = 39
        Me.cmdAuswahl.UseVisualStyleBackColor = True
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(403, 190)
        Me.Label43.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(93, 13)
        Me.Label43.TabIndex = 0
        Me.Label43.Text = "Zahlungsmodalität"
        '
        'tbZahlunsmodalitaet
        '
        Me.tbZahlunsmodalitaet.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel3.SetColumnSpan(Me.tbZahlunsmodalitaet, 3)
        Me.tbZahlunsmodalitaet.Location = New System.Drawing.Point(566, 188)
        Me.tbZahlunsmodalitaet.Name = "tbZahlunsmodalitaet"
        Me.tbZahlunsmodalitaet.Size = New System.Drawing.Size(971, 20)
        Me.tbZahlunsmodalitaet.TabIndex = 40
        '
        'tbTelefonnr
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.tbTelefonnr, 3)
        Me.tbTelefonnr.Enabled = False
        Me.tbTelefonnr.Location = New System.Drawing.Point(566, 88)
        Me.tbTelefonnr.MaxLength = 50
        Me.tbTelefonnr.Name = "tbTelefonnr"
        Me.tbTelefonnr.Size = New System.Drawing.Size(135, 20)
        Me.tbTelefonnr.TabIndex = 3
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(403, 90)
        Me.Label11.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(80, 13)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Telefonnummer"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(3, 115)
        Me.Label68.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(69, 13)
        Me.Label68.TabIndex = 41
        Me.Label68.Text = "Mobilnummer"
        '
        'tbMobil
        '
        Me.tbMobil.Location = New System.Drawing.Point(123, 113)
        Me.tbMobil.MaxLength = 250
        Me.tbMobil.Name = "tbMobil"
        Me.tbMobil.Size = New System.Drawing.Size(142, 20)
        Me.tbMobil.TabIndex = 42
        '
        'cmdReloadAuftragnehmer
        '
        Me.cmdReloadAuftragnehmer.Image = My.Resources.Resources.reload
        Me.cmdReloadAuftragnehmer.Location = New System.Drawing.Point(603, 3)
        Me.cmdReloadAuftragnehmer.Name = "cmdReloadAuftragnehmer"
        Me.cmdReloadAuftragnehmer.Size = New System.Drawing.Size(31, 23)
        Me.cmdReloadAuftragnehmer.TabIndex = 43
        Me.ToolTip1.SetToolTip(Me.cmdReloadAuftragnehmer, "Aktualisierung der Auftragnehmer")
        Me.cmdReloadAuftragnehmer.UseVisualStyleBackColor = True
        '
        'TabDaten
        '
        Me.TabDaten.BackColor = System.Drawing.Color.White
        Me.TabDaten.Controls.Add(Me.TableLayoutPanel1)
        Me.TabDaten.Location = New System.Drawing.Point(4, 22)
        Me.TabDaten.Name = "TabDaten"
        Me.TabDaten.Padding = New System.Windows.Forms.Padding(3)
        Me.TabDaten.Size = New System.Drawing.Size(1546, 308)
        Me.TabDaten.TabIndex = 0
        Me.TabDaten.Text = "Daten"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoScroll = True
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel1.ColumnCount = 6
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 240.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 154.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 224.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 2, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.tbStatus, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.dtpLaufzeitVon, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label30, 2, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.dtpLaufzeitBis, 3, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label9, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.dtpNeuausschreibung, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.Label34, 0, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.Label31, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.Label32, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.dtpErinnerung, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 1, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel3, 1, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.lbLeistungsempfaenger, 0, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.cbLeistungsempfaenger, 1, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.chkInBearbeitung, 1, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.Label33, 0, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 2, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.dtpZuschlag, 3, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cbBezeichnung, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.tbAuftragswert, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label36, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label37, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.tbAuftragswertNetto, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel4, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel5, 3, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel10, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.cbWaehrung, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.dtpPreisanpassung, 3, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.Label21, 2, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.Label69, 2, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.tbUST, 3, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label48, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label70, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.tbbkAkonto, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label122, 4, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label123, 4, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.dtpMindestlaufzeit, 5, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel14, 5, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel12, 3, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel15, 5, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.Label152, 4, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel23, 5, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel24, 3, 10)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 12
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1540, 302)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.Controls.Add(Me.cmbLetzteBearbeiter)
        Me.Panel3.Controls.Add(Me.cmdBearbeiter)
        Me.Panel3.Controls.Add(Me.lbident)
        Me.Panel3.Location = New System.Drawing.Point(440, 205)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(154, 25)
        Me.Panel3.TabIndex = 40
        '
        'cmbLetzteBearbeiter
        '
        Me.cmbLetzteBearbeiter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLetzteBearbeiter.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLetzteBearbeiter.FormattingEnabled = True
        Me.cmbLetzteBearbeiter.Location = New System.Drawing.Point(33, 0)
        Me.cmbLetzteBearbeiter.Margin = New System.Windows.Forms.Padding(0)
        Me.cmbLetzteBearbeiter.Name = "cmbLetzteBearbeiter"
        Me.cmbLetzteBearbeiter.Size = New System.Drawing.Size(112, 20)
        Me.cmbLetzteBearbeiter.TabIndex = 1
        Me.cmbLetzteBearbeiter.Visible = False
        '
        'cmdBearbeiter
        '
        Me.cmdBearbeiter.AutoSize = True
        Me.cmdBearbeiter.BackgroundImage = CType(resources.GetObject("cmdBearbeiter.BackgroundImage"), System.Drawing.Image)
        Me.cmdBearbeiter.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdBearbeiter.FlatAppearance.BorderSize = 0
        Me.cmdBearbeiter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBearbeiter.Location = New System.Drawing.Point(0, 0)
        Me.cmdBearbeiter.Name = "cmdBearbeiter"
        Me.cmdBearbeiter.Size = New System.Drawing.Size(26, 23)
        Me.cmdBearbeiter.TabIndex = 0
        Me.cmdBearbeiter.UseVisualStyleBackColor = True
        '
        'lbident
        '
        Me.lbident.AutoSize = True
        Me.lbident.Location = New System.Drawing.Point(0, 0)
        Me.lbident.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.lbident.Name = "lbident"
        Me.lbident.Size = New System.Drawing.Size(0, 13)
        Me.lbident.TabIndex = 21
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 5)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Status"
        '
        'tbStatus
        '
        Me.tbStatus.BackColor = System.Drawing.SystemColors.Window
        Me.tbStatus.Location = New System.Drawing.Point(203, 3)
        Me.tbStatus.MaxLength = 50
        Me.tbStatus.Name = "tbStatus"
        Me.tbStatus.ReadOnly = True
        Me.tbStatus.Size = New System.Drawing.Size(100, 20)
        Me.tbStatus.TabIndex = 1
        Me.tbStatus.Tag = "status"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 135)
        Me.Label6.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 13)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "Laufzeit von"
        '
        'dtpLaufzeitVon
        '
        Me.dtpLaufzeitVon.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpLaufzeitVon.Location = New System.Drawing.Point(203, 133)
        Me.dtpLaufzeitVon.Name = "dtpLaufzeitVon"
        Me.dtpLaufzeitVon.ShowCheckBox = True
        Me.dtpLaufzeitVon.Size = New System.Drawing.Size(100, 20)
        Me.dtpLaufzeitVon.TabIndex = 23
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(443, 135)
        Me.Label30.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(60, 13)
        Me.Label30.TabIndex = 24
        Me.Label30.Text = "Laufzeit bis"
        '
        'dtpLaufzeitBis
        '
        Me.dtpLaufzeitBis.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpLaufzeitBis.Location = New System.Drawing.Point(597, 133)
        Me.dtpLaufzeitBis.Name = "dtpLaufzeitBis"
        Me.dtpLaufzeitBis.ShowCheckBox = True
        Me.dtpLaufzeitBis.Size = New System.Drawing.Size(100, 20)
        Me.dtpLaufzeitBis.TabIndex = 25
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 185)
        Me.Label9.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(183, 13)
        Me.Label9.TabIndex = 34
        Me.Label9.Text = "Letztmögliches Kundmachungsdatum"
        '
        'dtpNeuausschreibung
        '
        Me.dtpNeuausschreibung.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpNeuausschreibung.Location = New System.Drawing.Point(203, 183)
        Me.dtpNeuausschreibung.Name = "dtpNeuausschreibung"
        Me.dtpNeuausschreibung.ShowCheckBox = True
        Me.dtpNeuausschreibung.Size = New System.Drawing.Size(100, 20)
        Me.dtpNeuausschreibung.TabIndex = 35
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(3, 235)
        Me.Label34.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(95, 13)
        Me.Label34.TabIndex = 42
        Me.Label34.Text = "Lieferbedingungen"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(3, 210)
        Me.Label31.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(55, 13)
        Me.Label31.TabIndex = 38
        Me.Label31.Text = "Bearbeiter"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(3, 160)
        Me.Label32.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(92, 13)
        Me.Label32.TabIndex = 28
        Me.Label32.Text = "Erinnerungsdatum"
        '
        'dtpErinnerung
        '
        Me.dtpErinnerung.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpErinnerung.Location = New System.Drawing.Point(203, 158)
        Me.dtpErinnerung.Name = "dtpErinnerung"
        Me.dtpErinnerung.ShowCheckBox = True
        Me.dtpErinnerung.Size = New System.Drawing.Size(100, 20)
        Me.dtpErinnerung.TabIndex = 29
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.txtBearbeiter)
        Me.Panel2.Controls.Add(Me.cbBearbeiter)
        Me.Panel2.Location = New System.Drawing.Point(200, 205)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(240, 25)
        Me.Panel2.TabIndex = 39
        '
        'txtBearbeiter
        '
        Me.txtBearbeiter.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBearbeiter.Location = New System.Drawing.Point(0, 0)
        Me.txtBearbeiter.Name = "txtBearbeiter"
        Me.txtBearbeiter.Size = New System.Drawing.Size(240, 20)
        Me.txtBearbeiter.TabIndex = 1
        '
        'cbBearbeiter
        '
        Me.cbBearbeiter.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbBearbeiter.FormattingEnabled = True
        Me.cbBearbeiter.Location = New System.Drawing.Point(0, 0)
        Me.cbBearbeiter.Name = "cbBearbeiter"
        Me.cbBearbeiter.Size = New System.Drawing.Size(238, 21)
        Me.cbBearbeiter.TabIndex = 1
        '
        'FlowLayoutPanel3
        '
        Me.FlowLayoutPanel3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.SetColumnSpan(Me.FlowLayoutPanel3, 3)
        Me.FlowLayoutPanel3.Controls.Add(Me.dtpLiefertermin)
        Me.FlowLayoutPanel3.Controls.Add(Me.cbLiefertermin)
        Me.FlowLayoutPanel3.Location = New System.Drawing.Point(203, 233)
        Me.FlowLayoutPanel3.Margin = New System.Windows.Forms.Padding(3, 3, 0, 0)
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        Me.FlowLayoutPanel3.Size = New System.Drawing.Size(615, 24)
        Me.FlowLayoutPanel3.TabIndex = 43
        '
        'dtpLiefertermin
        '
        Me.dtpLiefertermin.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpLiefertermin.Location = New System.Drawing.Point(0, 0)
        Me.dtpLiefertermin.Margin = New System.Windows.Forms.Padding(0)
        Me.dtpLiefertermin.Name = "dtpLiefertermin"
        Me.dtpLiefertermin.ShowCheckBox = True
        Me.dtpLiefertermin.Size = New System.Drawing.Size(100, 20)
        Me.dtpLiefertermin.TabIndex = 0
        '
        'cbLiefertermin
        '
        Me.cbLiefertermin.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbLiefertermin.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbLiefertermin.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbLiefertermin.FormattingEnabled = True
        Me.cbLiefertermin.Location = New System.Drawing.Point(100, 0)
        Me.cbLiefertermin.Margin = New System.Windows.Forms.Padding(0)
        Me.cbLiefertermin.Name = "cbLiefertermin"
        Me.cbLiefertermin.Size = New System.Drawing.Size(336, 21)
        Me.cbLiefertermin.TabIndex = 1
        '
        'lbLeistungsempfaenger
        '
        Me.lbLeistungsempfaenger.AutoSize = True
        Me.lbLeistungsempfaenger.Location = New System.Drawing.Point(3, 262)
        Me.lbLeistungsempfaenger.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.lbLeistungsempfaenger.Name = "lbLeistungsempfaenger"
        Me.lbLeistungsempfaenger.Size = New System.Drawing.Size(102, 13)
        Me.lbLeistungsempfaenger.TabIndex = 44
        Me.lbLeistungsempfaenger.Text = "Leistungsempfänger"
        '
        'cbLeistungsempfaenger
        '
        Me.cbLeistungsempfaenger.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbLeistungsempfaenger.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbLeistungsempfaenger.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TableLayoutPanel1.SetColumnSpan(Me.cbLeistungsempfaenger, 2)
        Me.cbLeistungsempfaenger.FormattingEnabled = True
        Me.cbLeistungsempfaenger.Location = New System.Drawing.Point(203, 260)
        Me.cbLeistungsempfaenger.Name = "cbLeistungsempfaenger"
        Me.cbLeistungsempfaenger.Size = New System.Drawing.Size(388, 21)
        Me.cbLeistungsempfaenger.TabIndex = 45
        '
        'chkInBearbeitung
        '
        Me.chkInBearbeitung.AutoSize = True
        Me.chkInBearbeitung.Location = New System.Drawing.Point(203, 287)
        Me.chkInBearbeitung.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.chkInBearbeitung.Name = "chkInBearbeitung"
        Me.chkInBearbeitung.Size = New System.Drawing.Size(15, 14)
        Me.chkInBearbeitung.TabIndex = 47
        Me.chkInBearbeitung.UseVisualStyleBackColor = True
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(3, 287)
        Me.Label33.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(76, 13)
        Me.Label33.TabIndex = 46
        Me.Label33.Text = "In Bearbeitung"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(443, 160)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(51, 13)
        Me.Label5.TabIndex = 30
        Me.Label5.Text = "Zuschlag"
        '
        'dtpZuschlag
        '
        Me.dtpZuschlag.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpZuschlag.Location = New System.Drawing.Point(597, 158)
        Me.dtpZuschlag.Name = "dtpZuschlag"
        Me.dtpZuschlag.ShowCheckBox = True
        Me.dtpZuschlag.Size = New System.Drawing.Size(100, 20)
        Me.dtpZuschlag.TabIndex = 31
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(443, 5)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Verfahrensart"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 30)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Bezeichnung"
        '
        'cbBezeichnung
        '
        Me.cbBezeichnung.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbBezeichnung.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbBezeichnung.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TableLayoutPanel1.SetColumnSpan(Me.cbBezeichnung, 3)
        Me.cbBezeichnung.FormattingEnabled = True
        Me.cbBezeichnung.Location = New System.Drawing.Point(203, 28)
        Me.cbBezeichnung.Name = "cbBezeichnung"
        Me.cbBezeichnung.Size = New System.Drawing.Size(612, 21)
        Me.cbBezeichnung.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 55)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(103, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Auftragswert (Brutto)"
        '
        'tbAuftragswert
        '
        Me.tbAuftragswert.Location = New System.Drawing.Point(203, 53)
        Me.tbAuftragswert.MaxLength = 13
        Me.tbAuftragswert.Name = "tbAuftragswert"
        Me.tbAuftragswert.Size = New System.Drawing.Size(100, 20)
        Me.tbAuftragswert.TabIndex = 10
        Me.tbAuftragswert.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(3, 82)
        Me.Label36.Margin = New System.Windows.Forms.Padding(3, 7, 3, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(133, 13)
        Me.Label36.TabIndex = 13
        Me.Label36.Text = "aktueller Wert / Gültig Von"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(443, 55)
        Me.Label37.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(101, 13)
        Me.Label37.TabIndex = 11
        Me.Label37.Text = "Auftragswert (Netto)"
        '
        'tbAuftragswertNetto
        '
        Me.tbAuftragswertNetto.Location = New System.Drawing.Point(597, 53)
        Me.tbAuftragswertNetto.MaxLength = 13
        Me.tbAuftragswertNetto.Name = "tbAuftragswertNetto"
        Me.tbAuftragswertNetto.Size = New System.Drawing.Size(100, 20)
        Me.tbAuftragswertNetto.TabIndex = 12
        Me.tbAuftragswertNetto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'FlowLayoutPanel4
        '
        Me.FlowLayoutPanel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.SetColumnSpan(Me.FlowLayoutPanel4, 3)
        Me.FlowLayoutPanel4.Controls.Add(Me.cbVerfahrensart)
        Me.FlowLayoutPanel4.Controls.Add(Me.Label38)
        Me.FlowLayoutPanel4.Controls.Add(Me.cbTyp)
        Me.FlowLayoutPanel4.Location = New System.Drawing.Point(594, 0)
        Me.FlowLayoutPanel4.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel4.Name = "FlowLayoutPanel4"
        Me.FlowLayoutPanel4.Size = New System.Drawing.Size(946, 25)
        Me.FlowLayoutPanel4.TabIndex = 3
        '
        'cbVerfahrensart
        '
        Me.cbVerfahrensart.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbVerfahrensart.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbVerfahrensart.FormattingEnabled = True
        Me.cbVerfahrensart.Location = New System.Drawing.Point(3, 3)
        Me.cbVerfahrensart.Name = "cbVerfahrensart"
        Me.cbVerfahrensart.Size = New System.Drawing.Size(173, 21)
        Me.cbVerfahrensart.TabIndex = 2
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(189, 5)
        Me.Label38.Margin = New System.Windows.Forms.Padding(10, 5, 3, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(25, 13)
        Me.Label38.TabIndex = 0
        Me.Label38.Text = "Typ"
        '
        'cbTyp
        '
        Me.cbTyp.FormattingEnabled = True
        Me.cbTyp.Location = New System.Drawing.Point(220, 3)
        Me.cbTyp.Name = "cbTyp"
        Me.cbTyp.Size = New System.Drawing.Size(207, 21)
        Me.cbTyp.TabIndex = 1
        '
        'FlowLayoutPanel5
        '
        Me.FlowLayoutPanel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.SetColumnSpan(Me.FlowLayoutPanel5, 3)
        Me.FlowLayoutPanel5.Controls.Add(Me.Label39)
        Me.FlowLayoutPanel5.Controls.Add(Me.tbProjektleiter)
        Me.FlowLayoutPanel5.Controls.Add(Me.cmdProjektleiter)
        Me.FlowLayoutPanel5.Location = New System.Drawing.Point(594, 205)
        Me.FlowLayoutPanel5.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel5.Name = "FlowLayoutPanel5"
        Me.FlowLayoutPanel5.Size = New System.Drawing.Size(946, 25)
        Me.FlowLayoutPanel5.TabIndex = 41
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(3, 5)
        Me.Label39.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(62, 13)
        Me.Label39.TabIndex = 0
        Me.Label39.Text = "Projektleiter"
        '
        'tbProjektleiter
        '
        Me.tbProjektleiter.BackColor = System.Drawing.SystemColors.Window
        Me.tbProjektleiter.Location = New System.Drawing.Point(71, 3)
        Me.tbProjektleiter.Name = "tbProjektleiter"
        Me.tbProjektleiter.ReadOnly = True
        Me.tbProjektleiter.Size = New System.Drawing.Size(312, 20)
        Me.tbProjektleiter.TabIndex = 1
        '
        'cmdProjektleiter
        '
        Me.cmdProjektleiter.AutoSize = True
        Me.cmdProjektleiter.BackgroundImage = CType(resources.GetObject("cmdProjektleiter.BackgroundImage"), System.Drawing.Image)
        Me.cmdProjektleiter.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdProjektleiter.FlatAppearance.BorderSize = 0
        Me.cmdProjektleiter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdProjektleiter.Location = New System.Drawing.Point(389, 3)
        Me.cmdProjektleiter.Name = "cmdProjektleiter"
        Me.cmdProjektleiter.Size = New System.Drawing.Size(26, 23)
        Me.cmdProjektleiter.TabIndex = 2
        Me.cmdProjektleiter.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel10
        '
        Me.FlowLayoutPanel10.Controls.Add(Me.Label56)
        Me.FlowLayoutPanel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel10.Location = New System.Drawing.Point(440, 75)
        Me.FlowLayoutPanel10.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel10.Name = "FlowLayoutPanel10"
        Me.FlowLayoutPanel10.Size = New System.Drawing.Size(154, 30)
        Me.FlowLayoutPanel10.TabIndex = 16
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(3, 5)
        Me.Label56.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(51, 13)
        Me.Label56.TabIndex = 1
        Me.Label56.Text = "Währung"
        '
        'cbWaehrung
        '
        Me.cbWaehrung.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbWaehrung.FormattingEnabled = True
        Me.cbWaehrung.Location = New System.Drawing.Point(597, 78)
        Me.cbWaehrung.Name = "cbWaehrung"
        Me.cbWaehrung.Size = New System.Drawing.Size(100, 21)
        Me.cbWaehrung.TabIndex = 17
        '
        'dtpPreisanpassung
        '
        Me.dtpPreisanpassung.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpPreisanpassung.Location = New System.Drawing.Point(597, 183)
        Me.dtpPreisanpassung.Name = "dtpPreisanpassung"
        Me.dtpPreisanpassung.ShowCheckBox = True
        Me.dtpPreisanpassung.Size = New System.Drawing.Size(100, 20)
        Me.dtpPreisanpassung.TabIndex = 37
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(443, 185)
        Me.Label21.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(140, 13)
        Me.Label21.TabIndex = 36
        Me.Label21.Text = "nächste Preisanpassung am"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(443, 287)
        Me.Label69.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(111, 13)
        Me.Label69.TabIndex = 48
        Me.Label69.Text = "Laufzeitende bestätigt"
        '
        'tbUST
        '
        Me.tbUST.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbUST.Location = New System.Drawing.Point(597, 108)
        Me.tbUST.MaxLength = 255
        Me.tbUST.Name = "tbUST"
        Me.tbUST.Size = New System.Drawing.Size(100, 20)
        Me.tbUST.TabIndex = 21
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(443, 112)
        Me.Label48.Margin = New System.Windows.Forms.Padding(3, 7, 3, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(29, 13)
        Me.Label48.TabIndex = 20
        Me.Label48.Text = "UST"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(3, 110)
        Me.Label70.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(103, 13)
        Me.Label70.TabIndex = 18
        Me.Label70.Text = "aktuelles BK Akonto"
        '
        'tbbkAkonto
        '
        Me.tbbkAkonto.Location = New System.Drawing.Point(203, 108)
        Me.tbbkAkonto.Name = "tbbkAkonto"
        Me.tbbkAkonto.Size = New System.Drawing.Size(100, 20)
        Me.tbbkAkonto.TabIndex = 19
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.Location = New System.Drawing.Point(821, 135)
        Me.Label122.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(44, 13)
        Me.Label122.TabIndex = 26
        Me.Label122.Text = "Laufzeit"
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.Location = New System.Drawing.Point(821, 160)
        Me.Label123.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(77, 13)
        Me.Label123.TabIndex = 32
        Me.Label123.Text = "Mindestlaufzeit"
        '
        'dtpMindestlaufzeit
        '
        Me.dtpMindestlaufzeit.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpMindestlaufzeit.Location = New System.Drawing.Point(926, 158)
        Me.dtpMindestlaufzeit.Name = "dtpMindestlaufzeit"
        Me.dtpMindestlaufzeit.ShowCheckBox = True
        Me.dtpMindestlaufzeit.Size = New System.Drawing.Size(120, 20)
        Me.dtpMindestlaufzeit.TabIndex = 33
        '
        'FlowLayoutPanel14
        '
        Me.FlowLayoutPanel14.Controls.Add(Me.cbLaufzeitText)
        Me.FlowLayoutPanel14.Controls.Add(Me.NumUpDownLaufzeit)
        Me.FlowLayoutPanel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel14.Location = New System.Drawing.Point(923, 130)
        Me.FlowLayoutPanel14.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel14.Name = "FlowLayoutPanel14"
        Me.FlowLayoutPanel14.Size = New System.Drawing.Size(617, 25)
        Me.FlowLayoutPanel14.TabIndex = 27
        '
        'cbLaufzeitText
        '
        Me.cbLaufzeitText.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbLaufzeitText.FormattingEnabled = True
    End Sub
End Class
