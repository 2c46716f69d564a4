Partial Class ucVertragDetail
    Inherits System.Windows.Forms.UserControl

    'HINWEIS: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeOverviewAndAdditionalTabs()

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucVertragDetail))
        Me.cbLaufzeitText.Items.AddRange(New Object() {Me.constKeineAuswahl, "Unbefristet", "Befristet", "Befristet mit Verlängerung", "Befristet ohne Verlängerung"})
        Me.cbLaufzeitText.Location = New System.Drawing.Point(3, 3)
        Me.cbLaufzeitText.Name = "cbLaufzeitText"
        Me.cbLaufzeitText.Size = New System.Drawing.Size(166, 21)
        Me.cbLaufzeitText.TabIndex = 1
        '
        'NumUpDownLaufzeit
        '
        Me.NumUpDownLaufzeit.Location = New System.Drawing.Point(175, 3)
        Me.NumUpDownLaufzeit.Maximum = New Decimal(New Integer() {365, 0, 0, 0})
        Me.NumUpDownLaufzeit.Name = "NumUpDownLaufzeit"
        Me.NumUpDownLaufzeit.Size = New System.Drawing.Size(49, 20)
        Me.NumUpDownLaufzeit.TabIndex = 0
        Me.NumUpDownLaufzeit.Visible = False
        '
        'FlowLayoutPanel12
        '
        Me.FlowLayoutPanel12.Controls.Add(Me.chkLaufzeitEnde)
        Me.FlowLayoutPanel12.Controls.Add(Me.Label14)
        Me.FlowLayoutPanel12.Controls.Add(Me.chkSichtbarFuerAlle)
        Me.FlowLayoutPanel12.Location = New System.Drawing.Point(594, 282)
        Me.FlowLayoutPanel12.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel12.Name = "FlowLayoutPanel12"
        Me.FlowLayoutPanel12.Size = New System.Drawing.Size(200, 24)
        Me.FlowLayoutPanel12.TabIndex = 19
        '
        'chkLaufzeitEnde
        '
        Me.chkLaufzeitEnde.AutoSize = True
        Me.chkLaufzeitEnde.Location = New System.Drawing.Point(3, 5)
        Me.chkLaufzeitEnde.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.chkLaufzeitEnde.Name = "chkLaufzeitEnde"
        Me.chkLaufzeitEnde.Size = New System.Drawing.Size(15, 14)
        Me.chkLaufzeitEnde.TabIndex = 49
        Me.chkLaufzeitEnde.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(51, 5)
        Me.Label14.Margin = New System.Windows.Forms.Padding(30, 5, 3, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(81, 13)
        Me.Label14.TabIndex = 50
        Me.Label14.Text = "Sichtbar für Alle"
        Me.Label14.Visible = False
        '
        'chkSichtbarFuerAlle
        '
        Me.chkSichtbarFuerAlle.AutoSize = True
        Me.chkSichtbarFuerAlle.Location = New System.Drawing.Point(138, 5)
        Me.chkSichtbarFuerAlle.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.chkSichtbarFuerAlle.Name = "chkSichtbarFuerAlle"
        Me.chkSichtbarFuerAlle.Size = New System.Drawing.Size(15, 14)
        Me.chkSichtbarFuerAlle.TabIndex = 51
        Me.chkSichtbarFuerAlle.UseVisualStyleBackColor = True
        Me.chkSichtbarFuerAlle.Visible = False
        '
        'FlowLayoutPanel15
        '
        Me.FlowLayoutPanel15.Controls.Add(Me.lbLetzteAenderung)
        Me.FlowLayoutPanel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel15.Location = New System.Drawing.Point(923, 282)
        Me.FlowLayoutPanel15.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel15.Name = "FlowLayoutPanel15"
        Me.FlowLayoutPanel15.Size = New System.Drawing.Size(617, 25)
        Me.FlowLayoutPanel15.TabIndex = 20
        '
        'lbLetzteAenderung
        '
        Me.lbLetzteAenderung.AutoSize = True
        Me.lbLetzteAenderung.Location = New System.Drawing.Point(3, 5)
        Me.lbLetzteAenderung.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.lbLetzteAenderung.Name = "lbLetzteAenderung"
        Me.lbLetzteAenderung.Size = New System.Drawing.Size(44, 13)
        Me.lbLetzteAenderung.TabIndex = 53
        Me.lbLetzteAenderung.Text = "Laufzeit"
        '
        'Label152
        '
        Me.Label152.AutoSize = True
        Me.Label152.Location = New System.Drawing.Point(821, 55)
        Me.Label152.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(64, 13)
        Me.Label152.TabIndex = 49
        Me.Label152.Text = "Kostenstelle"
        Me.Label152.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'FlowLayoutPanel23
        '
        Me.FlowLayoutPanel23.Controls.Add(Me.cbKostenstelle)
        Me.FlowLayoutPanel23.Controls.Add(Me.tbKostenstelleZuweisen)
        Me.FlowLayoutPanel23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel23.Location = New System.Drawing.Point(923, 50)
        Me.FlowLayoutPanel23.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel23.Name = "FlowLayoutPanel23"
        Me.FlowLayoutPanel23.Size = New System.Drawing.Size(617, 25)
        Me.FlowLayoutPanel23.TabIndex = 50
        '
        'cbKostenstelle
        '
        Me.cbKostenstelle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbKostenstelle.FormattingEnabled = True
        Me.cbKostenstelle.Location = New System.Drawing.Point(3, 3)
        Me.cbKostenstelle.Name = "cbKostenstelle"
        Me.cbKostenstelle.Size = New System.Drawing.Size(300, 21)
        Me.cbKostenstelle.TabIndex = 0
        '
        'tbKostenstelleZuweisen
        '
        Me.tbKostenstelleZuweisen.AutoSize = True
        Me.tbKostenstelleZuweisen.BackgroundImage = My.Resources.Resources.verschieben
        Me.tbKostenstelleZuweisen.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.tbKostenstelleZuweisen.Location = New System.Drawing.Point(309, 3)
        Me.tbKostenstelleZuweisen.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.tbKostenstelleZuweisen.Name = "tbKostenstelleZuweisen"
        Me.tbKostenstelleZuweisen.Size = New System.Drawing.Size(27, 22)
        Me.tbKostenstelleZuweisen.TabIndex = 1
        Me.tbKostenstelleZuweisen.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel24
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.FlowLayoutPanel24, 3)
        Me.FlowLayoutPanel24.Controls.Add(Me.Label159)
        Me.FlowLayoutPanel24.Controls.Add(Me.tbUrl)
        Me.FlowLayoutPanel24.Controls.Add(Me.picKundmachung)
        Me.FlowLayoutPanel24.Location = New System.Drawing.Point(594, 257)
        Me.FlowLayoutPanel24.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel24.Name = "FlowLayoutPanel24"
        Me.FlowLayoutPanel24.Size = New System.Drawing.Size(528, 25)
        Me.FlowLayoutPanel24.TabIndex = 51
        '
        'Label159
        '
        Me.Label159.AutoSize = True
        Me.Label159.Location = New System.Drawing.Point(3, 5)
        Me.Label159.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label159.Name = "Label159"
        Me.Label159.Size = New System.Drawing.Size(76, 13)
        Me.Label159.TabIndex = 45
        Me.Label159.Text = "Kundmachung"
        '
        'tbUrl
        '
        Me.tbUrl.Location = New System.Drawing.Point(85, 3)
        Me.tbUrl.MaxLength = 250
        Me.tbUrl.Name = "tbUrl"
        Me.tbUrl.Size = New System.Drawing.Size(312, 20)
        Me.tbUrl.TabIndex = 28
        Me.tbUrl.Tag = "Homepage"
        '
        'picKundmachung
        '
        Me.picKundmachung.Image = CType(resources.GetObject("picKundmachung.Image"), System.Drawing.Image)
        Me.picKundmachung.Location = New System.Drawing.Point(403, 3)
        Me.picKundmachung.Name = "picKundmachung"
        Me.picKundmachung.Size = New System.Drawing.Size(23, 20)
        Me.picKundmachung.TabIndex = 29
        Me.picKundmachung.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picKundmachung, "Öffnen der Homepage")
        '
        'TaBControl1
        '
        Me.TaBControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaBControl1.Controls.Add(Me.tabUebersicht)
        Me.TaBControl1.Controls.Add(Me.TabDaten)
        Me.TaBControl1.Controls.Add(Me.TabZusatz)
        Me.TaBControl1.Controls.Add(Me.TabAuftragnehmer)
        Me.TaBControl1.Controls.Add(Me.TabAuftraggeber)
        Me.TaBControl1.Controls.Add(Me.TabOptionZiehen)
        Me.TaBControl1.Controls.Add(Me.TabDokumente)
        Me.TaBControl1.Controls.Add(Me.TabBemerkung)
        Me.TaBControl1.Controls.Add(Me.TabVertraege)
        Me.TaBControl1.Controls.Add(Me.TabAuflagen)
        Me.TaBControl1.Controls.Add(Me.TabMiete)
        Me.TaBControl1.Controls.Add(Me.TabMieteZusatz)
        Me.TaBControl1.Controls.Add(Me.TabBetriebskosten)
        Me.TaBControl1.Controls.Add(Me.TabVersicherung)
        Me.TaBControl1.Controls.Add(Me.TabAnlagen)
        Me.TaBControl1.Controls.Add(Me.TabLiegzuw)
        Me.TaBControl1.Controls.Add(Me.TabVersicherungen)
        Me.TaBControl1.Location = New System.Drawing.Point(0, 0)
        Me.TaBControl1.Name = "TaBControl1"
        Me.TaBControl1.SelectedIndex = 0
        Me.TaBControl1.Size = New System.Drawing.Size(1554, 334)
        Me.TaBControl1.TabIndex = 0
        '
        'tabUebersicht
        '
        Me.tabUebersicht.BackColor = System.Drawing.Color.White
        Me.tabUebersicht.Controls.Add(Me.TableLayoutPanel18)
        Me.tabUebersicht.Location = New System.Drawing.Point(4, 22)
        Me.tabUebersicht.Name = "tabUebersicht"
        Me.tabUebersicht.Padding = New System.Windows.Forms.Padding(3)
        Me.tabUebersicht.Size = New System.Drawing.Size(1546, 308)
        Me.tabUebersicht.TabIndex = 18
        Me.tabUebersicht.Text = "Übersicht"
        '
        'TableLayoutPanel18
        '
        Me.TableLayoutPanel18.AutoScroll = True
        Me.TableLayoutPanel18.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel18.ColumnCount = 7
        Me.TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 222.0!))
        Me.TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 375.0!))
        Me.TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 39.0!))
        Me.TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 172.0!))
        Me.TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 102.0!))
        Me.TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 126.0!))
        Me.TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel18.Controls.Add(Me.chkBefristetUebersicht, 6, 4)
        Me.TableLayoutPanel18.Controls.Add(Me.Label149, 3, 8)
        Me.TableLayoutPanel18.Controls.Add(Me.dtpVertragUebersicht, 4, 8)
        Me.TableLayoutPanel18.Controls.Add(Me.Label148, 0, 8)
        Me.TableLayoutPanel18.Controls.Add(Me.cbVertragsartUebersicht, 1, 8)
        Me.TableLayoutPanel18.Controls.Add(Me.Label143, 0, 0)
        Me.TableLayoutPanel18.Controls.Add(Me.Label147, 5, 1)
        Me.TableLayoutPanel18.Controls.Add(Me.tbStatusUebersicht, 1, 0)
        Me.TableLayoutPanel18.Controls.Add(Me.Label144, 0, 4)
        Me.TableLayoutPanel18.Controls.Add(Me.dtpLaufzeitVonUebersicht, 1, 4)
        Me.TableLayoutPanel18.Controls.Add(Me.Label145, 3, 4)
        Me.TableLayoutPanel18.Controls.Add(Me.dtpLaufzeitBisUebersicht, 4, 4)
        Me.TableLayoutPanel18.Controls.Add(Me.Label153, 3, 0)
        Me.TableLayoutPanel18.Controls.Add(Me.Label154, 0, 1)
        Me.TableLayoutPanel18.Controls.Add(Me.cbBezeichnungUebersicht, 1, 1)
        Me.TableLayoutPanel18.Controls.Add(Me.Label155, 0, 2)
        Me.TableLayoutPanel18.Controls.Add(Me.tbAuftragswertUebersicht, 1, 2)
        Me.TableLayoutPanel18.Controls.Add(Me.Label156, 0, 3)
        Me.TableLayoutPanel18.Controls.Add(Me.Label157, 3, 2)
        Me.TableLayoutPanel18.Controls.Add(Me.tbAuftragswertNettoUebersicht, 4, 2)
        Me.TableLayoutPanel18.Controls.Add(Me.FlowLayoutPanel25, 3, 3)
        Me.TableLayoutPanel18.Controls.Add(Me.cbWaehrungUebersicht, 4, 3)
        Me.TableLayoutPanel18.Controls.Add(Me.Label150, 0, 6)
        Me.TableLayoutPanel18.Controls.Add(Me.cbLeistungsempfaengerUebersicht, 1, 6)
        Me.TableLayoutPanel18.Controls.Add(Me.Label165, 0, 5)
        Me.TableLayoutPanel18.Controls.Add(Me.FlowLayoutPanel26, 1, 5)
        Me.TableLayoutPanel18.Controls.Add(Me.cbAuftragnehmerUebersicht, 1, 7)
        Me.TableLayoutPanel18.Controls.Add(Me.cbAuftraggeberUebersicht, 4, 7)
        Me.TableLayoutPanel18.Controls.Add(Me.Label166, 3, 5)
        Me.TableLayoutPanel18.Controls.Add(Me.dtpMindestlaufzeitUebersicht, 4, 5)
        Me.TableLayoutPanel18.Controls.Add(Me.tbAZUebersicht, 6, 1)
        Me.TableLayoutPanel18.Controls.Add(Me.cbVerfahrensartUebersicht, 4, 0)
        Me.TableLayoutPanel18.Controls.Add(Me.Label158, 5, 0)
        Me.TableLayoutPanel18.Controls.Add(Me.cbTypUebersicht, 6, 0)
        Me.TableLayoutPanel18.Controls.Add(Me.Label142, 3, 7)
        Me.TableLayoutPanel18.Controls.Add(Me.Label146, 0, 7)
        Me.TableLayoutPanel18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel18.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel18.Name = "TableLayoutPanel18"
        Me.TableLayoutPanel18.RowCount = 10
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel18.Size = New System.Drawing.Size(1540, 302)
        Me.TableLayoutPanel18.TabIndex = 0
        '
        'chkBefristetUebersicht
        '
        Me.chkBefristetUebersicht.AutoSize = True
        Me.chkBefristetUebersicht.Location = New System.Drawing.Point(1039, 116)
        Me.chkBefristetUebersicht.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.chkBefristetUebersicht.Name = "chkBefristetUebersicht"
        Me.chkBefristetUebersicht.Size = New System.Drawing.Size(100, 17)
        Me.chkBefristetUebersicht.TabIndex = 23
        Me.chkBefristetUebersicht.Text = "Vertrag befristet"
        Me.chkBefristetUebersicht.UseVisualStyleBackColor = True
        '
        'Label149
        '
        Me.Label149.AutoSize = True
        Me.Label149.Location = New System.Drawing.Point(639, 224)
        Me.Label149.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label149.Name = "Label149"
        Me.Label149.Size = New System.Drawing.Size(75, 13)
        Me.Label149.TabIndex = 36
        Me.Label149.Text = "Datum Vertrag"
        '
        'dtpVertragUebersicht
        '
        Me.dtpVertragUebersicht.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpVertragUebersicht.Location = New System.Drawing.Point(811, 222)
        Me.dtpVertragUebersicht.Name = "dtpVertragUebersicht"
        Me.dtpVertragUebersicht.ShowCheckBox = True
        Me.dtpVertragUebersicht.Size = New System.Drawing.Size(96, 20)
        Me.dtpVertragUebersicht.TabIndex = 37
        '
        'Label148
        '
        Me.Label148.AutoSize = True
        Me.Label148.Location = New System.Drawing.Point(3, 224)
        Me.Label148.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(58, 13)
        Me.Label148.TabIndex = 34
        Me.Label148.Text = "Vertragsart"
        '
        'cbVertragsartUebersicht
        '
        Me.cbVertragsartUebersicht.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbVertragsartUebersicht.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbVertragsartUebersicht.DropDownWidth = 362
        Me.cbVertragsartUebersicht.FormattingEnabled = True
        Me.cbVertragsartUebersicht.Location = New System.Drawing.Point(225, 222)
        Me.cbVertragsartUebersicht.Name = "cbVertragsartUebersicht"
        Me.cbVertragsartUebersicht.Size = New System.Drawing.Size(189, 21)
        Me.cbVertragsartUebersicht.TabIndex = 35
        Me.cbVertragsartUebersicht.Tag = "vertragsart"
        '
        'Label143
        '
        Me.Label143.AutoSize = True
        Me.Label143.Location = New System.Drawing.Point(3, 5)
        Me.Label143.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(37, 13)
        Me.Label143.TabIndex = 0
        Me.Label143.Text = "Status"
        '
        'Label147
        '
        Me.Label147.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label147.AutoSize = True
        Me.Label147.Location = New System.Drawing.Point(961, 32)
        Me.Label147.Margin = New System.Windows.Forms.Padding(10, 5, 3, 0)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(72, 13)
        Me.Label147.TabIndex = 9
        Me.Label147.Text = "Aktenzeichen"
        '
        'tbStatusUebersicht
        '
        Me.tbStatusUebersicht.BackColor = System.Drawing.SystemColors.Window
        Me.tbStatusUebersicht.Location = New System.Drawing.Point(225, 3)
        Me.tbStatusUebersicht.MaxLength = 50
        Me.tbStatusUebersicht.Name = "tbStatusUebersicht"
        Me.tbStatusUebersicht.ReadOnly = True
        Me.tbStatusUebersicht.Size = New System.Drawing.Size(49, 20)
        Me.tbStatusUebersicht.TabIndex = 1
        Me.tbStatusUebersicht.Tag = "status"
        '
        'Label144
        '
        Me.Label144.AutoSize = True
        Me.Label144.Location = New System.Drawing.Point(3, 116)
        Me.Label144.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(65, 13)
        Me.Label144.TabIndex = 19
        Me.Label144.Text = "Laufzeit von"
        '
        'dtpLaufzeitVonUebersicht
        '
        Me.dtpLaufzeitVonUebersicht.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpLaufzeitVonUebersicht.Location = New System.Drawing.Point(225, 114)
        Me.dtpLaufzeitVonUebersicht.Name = "dtpLaufzeitVonUebersicht"
        Me.dtpLaufzeitVonUebersicht.ShowCheckBox = True
        Me.dtpLaufzeitVonUebersicht.Size = New System.Drawing.Size(110, 20)
        Me.dtpLaufzeitVonUebersicht.TabIndex = 20
        '
        'Label145
        '
        Me.Label145.AutoSize = True
        Me.Label145.Location = New System.Drawing.Point(639, 116)
        Me.Label145.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(60, 13)
        Me.Label145.TabIndex = 21
        Me.Label145.Text = "Laufzeit bis"
        '
        'dtpLaufzeitBisUebersicht
        '
        Me.dtpLaufzeitBisUebersicht.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpLaufzeitBisUebersicht.Location = New System.Drawing.Point(811, 114)
        Me.dtpLaufzeitBisUebersicht.Name = "dtpLaufzeitBisUebersicht"
        Me.dtpLaufzeitBisUebersicht.ShowCheckBox = True
        Me.dtpLaufzeitBisUebersicht.Size = New System.Drawing.Size(96, 20)
        Me.dtpLaufzeitBisUebersicht.TabIndex = 22
        '
        'Label153
        '
        Me.Label153.AutoSize = True
        Me.Label153.Location = New System.Drawing.Point(639, 5)
        Me.Label153.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(70, 13)
        Me.Label153.TabIndex = 2
        Me.Label153.Text = "Verfahrensart"
        '
        'Label154
        '
        Me.Label154.AutoSize = True
        Me.Label154.Location = New System.Drawing.Point(3, 32)
        Me.Label154.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(69, 13)
        Me.Label154.TabIndex = 6
        Me.Label154.Text = "Bezeichnung"
        '
        'cbBezeichnungUebersicht
        '
        Me.cbBezeichnungUebersicht.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbBezeichnungUebersicht.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbBezeichnungUebersicht.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TableLayoutPanel18.SetColumnSpan(Me.cbBezeichnungUebersicht, 4)
        Me.cbBezeichnungUebersicht.FormattingEnabled = True
        Me.cbBezeichnungUebersicht.Location = New System.Drawing.Point(225, 30)
        Me.cbBezeichnungUebersicht.Name = "cbBezeichnungUebersicht"
        Me.cbBezeichnungUebersicht.Size = New System.Drawing.Size(682, 21)
        Me.cbBezeichnungUebersicht.TabIndex = 8
        '
        'Label155
        '
        Me.Label155.AutoSize = True
        Me.Label155.Location = New System.Drawing.Point(3, 59)
        Me.Label155.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label155.Name = "Label155"
        Me.Label155.Size = New System.Drawing.Size(103, 13)
        Me.Label155.TabIndex = 11
        Me.Label155.Text = "Auftragswert (Brutto)"
        '
        'tbAuftragswertUebersicht
        '
        Me.tbAuftragswertUebersicht.Location = New System.Drawing.Point(225, 57)
        Me.tbAuftragswertUebersicht.MaxLength = 13
        Me.tbAuftragswertUebersicht.Name = "tbAuftragswertUebersicht"
        Me.tbAuftragswertUebersicht.Size = New System.Drawing.Size(110, 20)
        Me.tbAuftragswertUebersicht.TabIndex = 12
        Me.tbAuftragswertUebersicht.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label156
        '
        Me.Label156.AutoSize = True
        Me.Label156.Location = New System.Drawing.Point(3, 88)
        Me.Label156.Margin = New System.Windows.Forms.Padding(3, 7, 3, 0)
        Me.Label156.Name = "Label156"
        Me.Label156.Size = New System.Drawing.Size(133, 13)
        Me.Label156.TabIndex = 15
        Me.Label156.Text = "aktueller Wert / Gültig Von"
        '
        'Label157
        '
        Me.Label157.AutoSize = True
        Me.Label157.Location = New System.Drawing.Point(639, 59)
        Me.Label157.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label157.Name = "Label157"
        Me.Label157.Size = New System.Drawing.Size(101, 13)
        Me.Label157.TabIndex = 13
        Me.Label157.Text = "Auftragswert (Netto)"
        '
        'tbAuftragswertNettoUebersicht
        '
        Me.tbAuftragswertNettoUebersicht.Location = New System.Drawing.Point(811, 57)
        Me.tbAuftragswertNettoUebersicht.MaxLength = 13
        Me.tbAuftragswertNettoUebersicht.Name = "tbAuftragswertNettoUebersicht"
        Me.tbAuftragswertNettoUebersicht.Size = New System.Drawing.Size(96, 20)
        Me.tbAuftragswertNettoUebersicht.TabIndex = 14
        Me.tbAuftragswertNettoUebersicht.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'FlowLayoutPanel25
        '
        Me.FlowLayoutPanel25.Controls.Add(Me.Label160)
        Me.FlowLayoutPanel25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel25.Location = New System.Drawing.Point(636, 81)
        Me.FlowLayoutPanel25.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel25.Name = "FlowLayoutPanel25"
        Me.FlowLayoutPanel25.Size = New System.Drawing.Size(172, 30)
        Me.FlowLayoutPanel25.TabIndex = 17
        '
        'Label160
        '
        Me.Label160.AutoSize = True
        Me.Label160.Location = New System.Drawing.Point(3, 5)
        Me.Label160.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label160.Name = "Label160"
        Me.Label160.Size = New System.Drawing.Size(51, 13)
        Me.Label160.TabIndex = 0
        Me.Label160.Text = "Währung"
        '
        'cbWaehrungUebersicht
        '
        Me.cbWaehrungUebersicht.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbWaehrungUebersicht.FormattingEnabled = True
        Me.cbWaehrungUebersicht.Location = New System.Drawing.Point(811, 84)
        Me.cbWaehrungUebersicht.Name = "cbWaehrungUebersicht"
        Me.cbWaehrungUebersicht.Size = New System.Drawing.Size(96, 21)
        Me.cbWaehrungUebersicht.TabIndex = 18
        '
        'Label150
        '
        Me.Label150.AutoSize = True
        Me.Label150.Location = New System.Drawing.Point(3, 170)
        Me.Label150.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(102, 13)
        Me.Label150.TabIndex = 28
        Me.Label150.Text = "Leistungsempfänger"
        '
        'cbLeistungsempfaengerUebersicht
        '
        Me.cbLeistungsempfaengerUebersicht.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel18.SetColumnSpan(Me.cbLeistungsempfaengerUebersicht, 3)
        Me.cbLeistungsempfaengerUebersicht.FormattingEnabled = True
        Me.cbLeistungsempfaengerUebersicht.Location = New System.Drawing.Point(225, 168)
        Me.cbLeistungsempfaengerUebersicht.Name = "cbLeistungsempfaengerUebersicht"
        Me.cbLeistungsempfaengerUebersicht.Size = New System.Drawing.Size(580, 21)
        Me.cbLeistungsempfaengerUebersicht.TabIndex = 29
        '
        'Label165
        '
        Me.Label165.AutoSize = True
        Me.Label165.Location = New System.Drawing.Point(3, 143)
        Me.Label165.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label165.Name = "Label165"
        Me.Label165.Size = New System.Drawing.Size(44, 13)
        Me.Label165.TabIndex = 24
        Me.Label165.Text = "Laufzeit"
        '
        'FlowLayoutPanel26
        '
        Me.FlowLayoutPanel26.Controls.Add(Me.cbLaufzeitTextUebersicht)
        Me.FlowLayoutPanel26.Controls.Add(Me.NumUpDownLaufzeitUebersicht)
        Me.FlowLayoutPanel26.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel26.Location = New System.Drawing.Point(222, 138)
        Me.FlowLayoutPanel26.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel26.Name = "FlowLayoutPanel26"
        Me.FlowLayoutPanel26.Size = New System.Drawing.Size(375, 27)
        Me.FlowLayoutPanel26.TabIndex = 25
        '
        'cbLaufzeitTextUebersicht
        '
        Me.cbLaufzeitTextUebersicht.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbLaufzeitTextUebersicht.FormattingEnabled = True
        Me.cbLaufzeitTextUebersicht.Items.AddRange(New Object() {Me.constKeineAuswahl, "Unbefristet", "Befristet", "Befristet mit Verlängerung", "Befristet ohne Verlängerung"})
        Me.cbLaufzeitTextUebersicht.Location = New System.Drawing.Point(3, 3)
        Me.cbLaufzeitTextUebersicht.Name = "cbLaufzeitTextUebersicht"
        Me.cbLaufzeitTextUebersicht.Size = New System.Drawing.Size(166, 21)
        Me.cbLaufzeitTextUebersicht.TabIndex = 1
        '
        'NumUpDownLaufzeitUebersicht
        '
        Me.NumUpDownLaufzeitUebersicht.Location = New System.Drawing.Point(175, 3)
        Me.NumUpDownLaufzeitUebersicht.Maximum = New Decimal(New Integer() {365, 0, 0, 0})
        Me.NumUpDownLaufzeitUebersicht.Name = "NumUpDownLaufzeitUebersicht"
        Me.NumUpDownLaufzeitUebersicht.Size = New System.Drawing.Size(49, 20)
        Me.NumUpDownLaufzeitUebersicht.TabIndex = 0
        Me.NumUpDownLaufzeitUebersicht.Visible = False
        '
        'cbAuftragnehmerUebersicht
        '
        Me.cbAuftragnehmerUebersicht.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cbAuftragnehmerUebersicht.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAuftragnehmerUebersicht.FormattingEnabled = True
        Me.cbAuftragnehmerUebersicht.Location = New System.Drawing.Point(225, 195)
        Me.cbAuftragnehmerUebersicht.Name = "cbAuftragnehmerUebersicht"
        Me.cbAuftragnehmerUebersicht.Size = New System.Drawing.Size(369, 21)
        Me.cbAuftragnehmerUebersicht.TabIndex = 31
        '
        'cbAuftraggeberUebersicht
        '
        Me.TableLayoutPanel18.SetColumnSpan(Me.cbAuftraggeberUebersicht, 3)
        Me.cbAuftraggeberUebersicht.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAuftraggeberUebersicht.FormattingEnabled = True
        Me.cbAuftraggeberUebersicht.Location = New System.Drawing.Point(811, 195)
        Me.cbAuftraggeberUebersicht.Name = "cbAuftraggeberUebersicht"
        Me.cbAuftraggeberUebersicht.Size = New System.Drawing.Size(435, 21)
        Me.cbAuftraggeberUebersicht.TabIndex = 33
        '
        'Label166
        '
        Me.Label166.AutoSize = True
        Me.Label166.Location = New System.Drawing.Point(639, 143)
        Me.Label166.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label166.Name = "Label166"
        Me.Label166.Size = New System.Drawing.Size(77, 13)
        Me.Label166.TabIndex = 26
        Me.Label166.Text = "Mindestlaufzeit"
        '
        'dtpMindestlaufzeitUebersicht
        '
        Me.dtpMindestlaufzeitUebersicht.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpMindestlaufzeitUebersicht.Location = New System.Drawing.Point(811, 141)
        Me.dtpMindestlaufzeitUebersicht.Name = "dtpMindestlaufzeitUebersicht"
        Me.dtpMindestlaufzeitUebersicht.ShowCheckBox = True
        Me.dtpMindestlaufzeitUebersicht.Size = New System.Drawing.Size(96, 20)
        Me.dtpMindestlaufzeitUebersicht.TabIndex = 27
        '
        'tbAZUebersicht
        '
        Me.tbAZUebersicht.Location = New System.Drawing.Point(1039, 30)
        Me.tbAZUebersicht.Name = "tbAZUebersicht"
        Me.tbAZUebersicht.Size = New System.Drawing.Size(207, 20)
        Me.tbAZUebersicht.TabIndex = 10
        Me.tbAZUebersicht.Tag = "az"
        '
        'cbVerfahrensartUebersicht
        '
        Me.cbVerfahrensartUebersicht.FormattingEnabled = True
        Me.cbVerfahrensartUebersicht.Location = New System.Drawing.Point(811, 3)
        Me.cbVerfahrensartUebersicht.Name = "cbVerfahrensartUebersicht"
        Me.cbVerfahrensartUebersicht.Size = New System.Drawing.Size(96, 21)
        Me.cbVerfahrensartUebersicht.TabIndex = 3
        '
        'Label158
        '
        Me.Label158.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label158.AutoSize = True
        Me.Label158.Location = New System.Drawing.Point(1008, 5)
        Me.Label158.Margin = New System.Windows.Forms.Padding(10, 5, 3, 0)
        Me.Label158.Name = "Label158"
        Me.Label158.Size = New System.Drawing.Size(25, 13)
        Me.Label158.TabIndex = 4
        Me.Label158.Text = "Typ"
        '
        'cbTypUebersicht
        '
        Me.cbTypUebersicht.FormattingEnabled = True
        Me.cbTypUebersicht.Location = New System.Drawing.Point(1039, 3)
        Me.cbTypUebersicht.Name = "cbTypUebersicht"
        Me.cbTypUebersicht.Size = New System.Drawing.Size(207, 21)
        Me.cbTypUebersicht.TabIndex = 5
        '
        'Label142
        '
        Me.Label142.AutoSize = True
        Me.Label142.Location = New System.Drawing.Point(639, 197)
        Me.Label142.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(68, 13)
        Me.Label142.TabIndex = 32
        Me.Label142.Text = "Auftraggeber"
        '
        'Label146
        '
        Me.Label146.AutoSize = True
        Me.Label146.Location = New System.Drawing.Point(3, 197)
        Me.Label146.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(76, 13)
        Me.Label146.TabIndex = 30
        Me.Label146.Text = "Auftragnehmer"
        '
        'TabZusatz
        '
        Me.TabZusatz.BackColor = System.Drawing.Color.White
        Me.TabZusatz.Controls.Add(Me.TableLayoutPanel4)
        Me.TabZusatz.Location = New System.Drawing.Point(4, 22)
        Me.TabZusatz.Name = "TabZusatz"
        Me.TabZusatz.Padding = New System.Windows.Forms.Padding(3)
        Me.TabZusatz.Size = New System.Drawing.Size(1546, 308)
        Me.TabZusatz.TabIndex = 9
        Me.TabZusatz.Text = "Zusätzliche Daten"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel4.AutoScroll = True
        Me.TableLayoutPanel4.ColumnCount = 7
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 230.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 1.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 195.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 205.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 240.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 170.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 503.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.Label24, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.dtpVertrag, 4, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.cbVertragsart, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.GroupBox1, 0, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.Label25, 3, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.cbVertragsbereich, 4, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label27, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.cbWiederkehrendeZahlung, 2, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label41, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.tbAZ, 2, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Label42, 3, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Label28, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.cbZustaendigePerson, 2, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.Label126, 0, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.FlowLayoutPanel16, 5, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label127, 3, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.tbNrExtern, 4, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.tbOrgeinheit, 2, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.Label151, 5, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.cbVertragsPruefKennzeichen, 6, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.FlowLayoutPanel22, 4, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.GroupBox3, 5, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.FlowLayoutPanel16, 5, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.lbAnteileGB, 5, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.tbAnteileGB, 6, 1)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(6, 6)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 6
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(1534, 299)
        Me.TableLayoutPanel4.TabIndex = 0
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(3, 5)
        Me.Label24.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(58, 13)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "Vertragsart"
        '
        'dtpVertrag
        '
        Me.dtpVertrag.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpVertrag.Location = New System.Drawing.Point(624, 53)
        Me.dtpVertrag.Name = "dtpVertrag"
        Me.dtpVertrag.ShowCheckBox = True
        Me.dtpVertrag.Size = New System.Drawing.Size(121, 20)
        Me.dtpVertrag.TabIndex = 11
        '
        'cbVertragsart
        '
        Me.cbVertragsart.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbVertragsart.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbVertragsart.FormattingEnabled = True
        Me.cbVertragsart.Location = New System.Drawing.Point(224, 3)
        Me.cbVertragsart.Name = "cbVertragsart"
        Me.cbVertragsart.Size = New System.Drawing.Size(189, 21)
        Me.cbVertragsart.TabIndex = 1
        Me.cbVertragsart.Tag = "vertragsart"
        '
        'GroupBox1
        '
        Me.TableLayoutPanel4.SetColumnSpan(Me.GroupBox1, 5)
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel9)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(3, 128)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(855, 168)
        Me.GroupBox1.TabIndex = 18
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Kündigungsdaten"
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.ColumnCount = 6
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 42.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 88.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 280.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 673.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.Label65, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.chkVertragGekuendigt, 1, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.tbGekuendigtVon, 4, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Label67, 3, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.cbBeendigungsgrund, 1, 3)
        Me.TableLayoutPanel9.Controls.Add(Me.Label40, 0, 3)
        Me.TableLayoutPanel9.Controls.Add(Me.Label10, 0, 4)
        Me.TableLayoutPanel9.Controls.Add(Me.cbKuendigungsmoeglichkeit, 1, 4)
        Me.TableLayoutPanel9.Controls.Add(Me.NumUpdDownKuendigungWann, 0, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.cbKuendigungWannText, 1, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.Label125, 3, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.cbgeKuendigtZum, 4, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.Label66, 0, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.dtpKuendigungsdatum, 1, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.Label124, 3, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.dtpKuendigungAm, 4, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.chkBefristet, 5, 0)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 5
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(849, 149)
        Me.TableLayoutPanel9.TabIndex = 0
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(3, 5)
        Me.Label65.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(91, 13)
        Me.Label65.TabIndex = 0
        Me.Label65.Text = "Vertrag gekündigt"
        '
        'chkVertragGekuendigt
        '
        Me.chkVertragGekuendigt.AutoSize = True
        Me.chkVertragGekuendigt.Location = New System.Drawing.Point(153, 3)
        Me.chkVertragGekuendigt.Name = "chkVertragGekuendigt"
        Me.chkVertragGekuendigt.Size = New System.Drawing.Size(15, 14)
        Me.chkVertragGekuendigt.TabIndex = 1
        Me.chkVertragGekuendigt.UseVisualStyleBackColor = True
        '
        'tbGekuendigtVon
        '
        Me.tbGekuendigtVon.Location = New System.Drawing.Point(413, 3)
        Me.tbGekuendigtVon.MaxLength = 200
        Me.tbGekuendigtVon.Name = "tbGekuendigtVon"
        Me.tbGekuendigtVon.Size = New System.Drawing.Size(236, 20)
        Me.tbGekuendigtVon.TabIndex = 3
        '
        'Label67
        '
        Me.Label67.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(332, 5)
        Me.Label67.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(75, 13)
        Me.Label67.TabIndex = 2
        Me.Label67.Text = "gekündigt von"
        '
        'cbBeendigungsgrund
        '
        Me.cbBeendigungsgrund.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbBeendigungsgrund.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TableLayoutPanel9.SetColumnSpan(Me.cbBeendigungsgrund, 5)
        Me.cbBeendigungsgrund.FormattingEnabled = True
        Me.cbBeendigungsgrund.Location = New System.Drawing.Point(153, 78)
        Me.cbBeendigungsgrund.Margin = New System.Windows.Forms.Padding(3, 3, 400, 3)
        Me.cbBeendigungsgrund.Name = "cbBeendigungsgrund"
        Me.cbBeendigungsgrund.Size = New System.Drawing.Size(532, 21)
        Me.cbBeendigungsgrund.TabIndex = 14
        Me.cbBeendigungsgrund.Tag = "Beendigungsgrund"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(3, 80)
        Me.Label40.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(96, 13)
        Me.Label40.TabIndex = 13
        Me.Label40.Text = "Beendigungsgrund"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 105)
        Me.Label10.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(116, 13)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "Kündigungsmöglichkeit"
        '
        'cbKuendigungsmoeglichkeit
        '
        Me.cbKuendigungsmoeglichkeit.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbKuendigungsmoeglichkeit.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TableLayoutPanel9.SetColumnSpan(Me.cbKuendigungsmoeglichkeit, 5)
        Me.cbKuendigungsmoeglichkeit.FormattingEnabled = True
        Me.cbKuendigungsmoeglichkeit.Location = New System.Drawing.Point(153, 103)
        Me.cbKuendigungsmoeglichkeit.Margin = New System.Windows.Forms.Padding(3, 3, 400, 3)
        Me.cbKuendigungsmoeglichkeit.Name = "cbKuendigungsmoeglichkeit"
        Me.cbKuendigungsmoeglichkeit.Size = New System.Drawing.Size(531, 21)
        Me.cbKuendigungsmoeglichkeit.TabIndex = 16
        '
        'NumUpdDownKuendigungWann
        '
        Me.NumUpdDownKuendigungWann.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NumUpdDownKuendigungWann.Location = New System.Drawing.Point(95, 53)
        Me.NumUpdDownKuendigungWann.Maximum = New Decimal(New Integer() {365, 0, 0, 0})
        Me.NumUpdDownKuendigungWann.Name = "NumUpdDownKuendigungWann"
        Me.NumUpdDownKuendigungWann.Size = New System.Drawing.Size(52, 20)
        Me.NumUpdDownKuendigungWann.TabIndex = 9
        '
        'cbKuendigungWannText
        '
        Me.TableLayoutPanel9.SetColumnSpan(Me.cbKuendigungWannText, 2)
        Me.cbKuendigungWannText.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbKuendigungWannText.FormattingEnabled = True
        Me.cbKuendigungWannText.Items.AddRange(New Object() {Me.constKeineAuswahl, "Tage", "Monate", "Wochen"})
        Me.cbKuendigungWannText.Location = New System.Drawing.Point(153, 53)
        Me.cbKuendigungWannText.Name = "cbKuendigungWannText"
        Me.cbKuendigungWannText.Size = New System.Drawing.Size(107, 21)
        Me.cbKuendigungWannText.TabIndex = 10
        '
        'Label125
        '
        Me.Label125.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label125.AutoSize = True
        Me.Label125.Location = New System.Drawing.Point(381, 55)
        Me.Label125.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(26, 13)
        Me.Label125.TabIndex = 11
        Me.Label125.Text = "zum"
        '
        'cbgeKuendigtZum
        '
        Me.cbgeKuendigtZum.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbgeKuendigtZum.FormattingEnabled = True
        Me.cbgeKuendigtZum.Items.AddRange(New Object() {Me.constKeineAuswahl, "Monatsende", "Quartalsende", "Halbjahresende", "Jahresende", "bestimmten Datum", "jetzigen Zeitpunkt", "Vertragsjahr"})
        Me.cbgeKuendigtZum.Location = New System.Drawing.Point(413, 53)
        Me.cbgeKuendigtZum.Name = "cbgeKuendigtZum"
        Me.cbgeKuendigtZum.Size = New System.Drawing.Size(236, 21)
        Me.cbgeKuendigtZum.TabIndex = 12
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(3, 30)
        Me.Label66.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(76, 13)
        Me.Label66.TabIndex = 5
        Me.Label66.Text = "gekündigt zum"
        '
        'dtpKuendigungsdatum
        '
        Me.TableLayoutPanel9.SetColumnSpan(Me.dtpKuendigungsdatum, 2)
        Me.dtpKuendigungsdatum.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpKuendigungsdatum.Location = New System.Drawing.Point(153, 28)
        Me.dtpKuendigungsdatum.Name = "dtpKuendigungsdatum"
        Me.dtpKuendigungsdatum.ShowCheckBox = True
        Me.dtpKuendigungsdatum.Size = New System.Drawing.Size(107, 20)
        Me.dtpKuendigungsdatum.TabIndex = 6
        '
        'Label124
        '
        Me.Label124.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label124.AutoSize = True
        Me.Label124.Location = New System.Drawing.Point(336, 30)
        Me.Label124.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(71, 13)
        Me.Label124.TabIndex = 7
        Me.Label124.Text = "gekündigt am"
        '
        'dtpKuendigungAm
        '
        Me.dtpKuendigungAm.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpKuendigungAm.Location = New System.Drawing.Point(413, 28)
        Me.dtpKuendigungAm.Name = "dtpKuendigungAm"
        Me.dtpKuendigungAm.ShowCheckBox = True
        Me.dtpKuendigungAm.Size = New System.Drawing.Size(121, 20)
        Me.dtpKuendigungAm.TabIndex = 8
        '
        'chkBefristet
        '
        Me.chkBefristet.AutoSize = True
        Me.chkBefristet.Location = New System.Drawing.Point(693, 3)
        Me.chkBefristet.Name = "chkBefristet"
        Me.chkBefristet.Size = New System.Drawing.Size(100, 17)
        Me.chkBefristet.TabIndex = 4
        Me.chkBefristet.Text = "Vertrag befristet"
        Me.chkBefristet.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(537, 5)
        Me.Label25.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(81, 13)
        Me.Label25.TabIndex = 2
        Me.Label25.Text = "Vertragsbereich"
        '
        'cbVertragsbereich
        '
        Me.cbVertragsbereich.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbVertragsbereich.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbVertragsbereich.FormattingEnabled = True
        Me.cbVertragsbereich.Location = New System.Drawing.Point(624, 3)
        Me.cbVertragsbereich.Name = "cbVertragsbereich"
        Me.cbVertragsbereich.Size = New System.Drawing.Size(213, 21)
        Me.cbVertragsbereich.TabIndex = 3
        Me.cbVertragsbereich.Tag = "vertragsbereich"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.TableLayoutPanel4.SetColumnSpan(Me.Label27, 2)
        Me.Label27.Location = New System.Drawing.Point(3, 30)
        Me.Label27.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(209, 13)
        Me.Label27.TabIndex = 4
        Me.Label27.Text = "Zeitpunkt der wiederkehrenden Zahlungen"
        '
        'cbWiederkehrendeZahlung
        '
        Me.cbWiederkehrendeZahlung.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbWiederkehrendeZahlung.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbWiederkehrendeZahlung.FormattingEnabled = True
        Me.cbWiederkehrendeZahlung.Location = New System.Drawing.Point(224, 28)
        Me.cbWiederkehrendeZahlung.Name = "cbWiederkehrendeZahlung"
        Me.cbWiederkehrendeZahlung.Size = New System.Drawing.Size(189, 21)
        Me.cbWiederkehrendeZahlung.TabIndex = 5
        Me.cbWiederkehrendeZahlung.Tag = "wiederkehrendeZahlung"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(3, 55)
        Me.Label41.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(72, 13)
        Me.Label41.TabIndex = 8
        Me.Label41.Text = "Aktenzeichen"
        '
        'tbAZ
        '
        Me.tbAZ.Location = New System.Drawing.Point(224, 53)
        Me.tbAZ.Name = "tbAZ"
        Me.tbAZ.Size = New System.Drawing.Size(189, 20)
        Me.tbAZ.TabIndex = 9
        Me.tbAZ.Tag = "az"
        '
        'Label42
        '
        Me.Label42.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(543, 55)
        Me.Label42.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(75, 13)
        Me.Label42.TabIndex = 10
        Me.Label42.Text = "Datum Vertrag"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.TableLayoutPanel4.SetColumnSpan(Me.Label28, 2)
        Me.Label28.Location = New System.Drawing.Point(3, 80)
        Me.Label28.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(195, 13)
        Me.Label28.TabIndex = 12
        Me.Label28.Text = "Zuständige Person in der Fachabteilung"
        '
        'cbZustaendigePerson
        '
        Me.cbZustaendigePerson.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbZustaendigePerson.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TableLayoutPanel4.SetColumnSpan(Me.cbZustaendigePerson, 2)
        Me.cbZustaendigePerson.FormattingEnabled = True
        Me.cbZustaendigePerson.Location = New System.Drawing.Point(224, 78)
        Me.cbZustaendigePerson.Name = "cbZustaendigePerson"
        Me.cbZustaendigePerson.Size = New System.Drawing.Size(394, 21)
        Me.cbZustaendigePerson.TabIndex = 13
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.TableLayoutPanel4.SetColumnSpan(Me.Label126, 2)
        Me.Label126.Location = New System.Drawing.Point(3, 105)
        Me.Label126.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(187, 13)
        Me.Label126.TabIndex = 15
        Me.Label126.Text = "Zuständige Fachabteilung - Orgeinheit"
        '
        'FlowLayoutPanel16
        '
        Me.FlowLayoutPanel16.Controls.Add(Me.cbJahresvolumen)
        Me.FlowLayoutPanel16.Controls.Add(Me.Label26)
        Me.FlowLayoutPanel16.Location = New System.Drawing.Point(864, 28)
        Me.FlowLayoutPanel16.Name = "FlowLayoutPanel16"
        Me.FlowLayoutPanel16.Size = New System.Drawing.Size(112, 18)
        Me.FlowLayoutPanel16.TabIndex = 17
        '
        'cbJahresvolumen
        '
        Me.cbJahresvolumen.FormattingEnabled = True
        Me.cbJahresvolumen.Location = New System.Drawing.Point(3, 3)
        Me.cbJahresvolumen.Name = "cbJahresvolumen"
        Me.cbJahresvolumen.Size = New System.Drawing.Size(49, 21)
        Me.cbJahresvolumen.TabIndex = 0
        Me.cbJahresvolumen.Tag = "Jahresvolumen"
        Me.cbJahresvolumen.Visible = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(3, 32)
        Me.Label26.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(81, 26)
        Me.Label26.TabIndex = 1
        Me.Label26.Text = "Jahresvolumen ausgeblendet"
        Me.Label26.Visible = False
        '
        'Label127
        '
        Me.Label127.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label127.AutoSize = True
        Me.Label127.Location = New System.Drawing.Point(528, 30)
        Me.Label127.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(90, 13)
        Me.Label127.TabIndex = 6
        Me.Label127.Text = "Vertragsnr. extern"
        '
        'tbNrExtern
        '
        Me.tbNrExtern.Location = New System.Drawing.Point(624, 28)
        Me.tbNrExtern.Name = "tbNrExtern"
        Me.tbNrExtern.Size = New System.Drawing.Size(213, 20)
        Me.tbNrExtern.TabIndex = 7
        '
        'tbOrgeinheit
        '
        Me.TableLayoutPanel4.SetColumnSpan(Me.tbOrgeinheit, 2)
        Me.tbOrgeinheit.Location = New System.Drawing.Point(224, 103)
        Me.tbOrgeinheit.Name = "tbOrgeinheit"
        Me.tbOrgeinheit.Size = New System.Drawing.Size(394, 20)
        Me.tbOrgeinheit.TabIndex = 16
        '
        'Label151
        '
        Me.Label151.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label151.AutoSize = True
        Me.Label151.Location = New System.Drawing.Point(880, 5)
        Me.Label151.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(148, 13)
        Me.Label151.TabIndex = 19
        Me.Label151.Text = "Vertragsprüfungskennzeichen"
        '
        'cbVertragsPruefKennzeichen
        '
        Me.cbVertragsPruefKennzeichen.FormattingEnabled = True
        Me.cbVertragsPruefKennzeichen.Location = New System.Drawing.Point(1034, 3)
        Me.cbVertragsPruefKennzeichen.Name = "cbVertragsPruefKennzeichen"
        Me.cbVertragsPruefKennzeichen.Size = New System.Drawing.Size(233, 21)
        Me.cbVertragsPruefKennzeichen.TabIndex = 20
        '
        'FlowLayoutPanel22
        '
        Me.FlowLayoutPanel22.Controls.Add(Me.cmdIpaSelect)
        Me.FlowLayoutPanel22.Controls.Add(Me.cbFachabteilungPersonenauswahl)
        Me.FlowLayoutPanel22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel22.Location = New System.Drawing.Point(621, 75)
        Me.FlowLayoutPanel22.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel22.Name = "FlowLayoutPanel22"
    End Sub

End Class
