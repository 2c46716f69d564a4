Imports TORTERIOObjectLibrary.FormBase
Imports CommonUIControls
Imports TORTERIOObjectLibrary.DesignPattern

Imports PMRuntime.ClientInterface
Imports TORTERIOObjectLibrary

Partial Class ucVertragDetail
    Inherits System.Windows.Forms.UserControl

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeRentAndCostsTabs()

        Me.TableLayoutPanel8.Controls.Add(Me.Label53, 3, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.tbParkplatzkosten, 4, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.Label45, 0, 3)
        Me.TableLayoutPanel8.Controls.Add(Me.Label49, 3, 4)
        Me.TableLayoutPanel8.Controls.Add(Me.dtpBaukostenzuschuss, 4, 4)
        Me.TableLayoutPanel8.Controls.Add(Me.Label50, 0, 6)
        Me.TableLayoutPanel8.Controls.Add(Me.tbKuendingungsfrist, 1, 6)
        Me.TableLayoutPanel8.Controls.Add(Me.Label51, 3, 6)
        Me.TableLayoutPanel8.Controls.Add(Me.dtpKuevVM, 4, 8)
        Me.TableLayoutPanel8.Controls.Add(Me.dtpKuevM, 4, 9)
        Me.TableLayoutPanel8.Controls.Add(Me.Label54, 3, 8)
        Me.TableLayoutPanel8.Controls.Add(Me.Label55, 3, 9)
        Me.TableLayoutPanel8.Controls.Add(Me.Label61, 0, 11)
        Me.TableLayoutPanel8.Controls.Add(Me.Label62, 3, 11)
        Me.TableLayoutPanel8.Controls.Add(Me.Label63, 0, 12)
        Me.TableLayoutPanel8.Controls.Add(Me.Label64, 3, 12)
        Me.TableLayoutPanel8.Controls.Add(Me.tbAnwedungsbereich, 1, 11)
        Me.TableLayoutPanel8.Controls.Add(Me.tbBestandsrecht, 4, 11)
        Me.TableLayoutPanel8.Controls.Add(Me.tbIndexberechnung, 4, 12)
        Me.TableLayoutPanel8.Controls.Add(Me.tbKuendigungsfristZum, 4, 6)
        Me.TableLayoutPanel8.Controls.Add(Me.cbPauschale, 1, 3)
        Me.TableLayoutPanel8.Controls.Add(Me.Label71, 7, 6)
        Me.TableLayoutPanel8.Controls.Add(Me.tbInstandhaltung, 7, 7)
        Me.TableLayoutPanel8.Controls.Add(Me.chkSaleAndLeaseBack, 7, 4)
        Me.TableLayoutPanel8.Controls.Add(Me.Label117, 0, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.tbAnzahlParkplatz, 1, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.Label121, 3, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.tbKostenParkplatz, 4, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.lbVerkaufsorganisation, 6, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.tbVerkaufsorganisation, 7, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.lbVertriebsweg, 6, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.tbVertriebsweg, 7, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.lbSparte, 6, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.tbSparte, 7, 2)
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 13
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 7.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 7.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(1540, 302)
        Me.TableLayoutPanel8.TabIndex = 0
        '
        'tbIndexregelung
        '
        Me.tbIndexregelung.Location = New System.Drawing.Point(217, 277)
        Me.tbIndexregelung.MaxLength = 200
        Me.tbIndexregelung.Name = "tbIndexregelung"
        Me.tbIndexregelung.Size = New System.Drawing.Size(160, 20)
        Me.tbIndexregelung.TabIndex = 40
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(3, 5)
        Me.Label44.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(86, 13)
        Me.Label44.TabIndex = 1
        Me.Label44.Text = "Mietfläche lt. MV"
        '
        'tbMieteltMV
        '
        Me.tbMieteltMV.Location = New System.Drawing.Point(217, 3)
        Me.tbMieteltMV.MaxLength = 200
        Me.tbMieteltMV.Name = "tbMieteltMV"
        Me.tbMieteltMV.Size = New System.Drawing.Size(160, 20)
        Me.tbMieteltMV.TabIndex = 0
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(454, 5)
        Me.Label58.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(113, 13)
        Me.Label58.TabIndex = 1
        Me.Label58.Text = "Zusätzliche Mietfläche"
        '
        'tbZusaetzlicheM2
        '
        Me.tbZusaetzlicheM2.Location = New System.Drawing.Point(678, 3)
        Me.tbZusaetzlicheM2.MaxLength = 200
        Me.tbZusaetzlicheM2.Name = "tbZusaetzlicheM2"
        Me.tbZusaetzlicheM2.Size = New System.Drawing.Size(208, 20)
        Me.tbZusaetzlicheM2.TabIndex = 1
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(3, 31)
        Me.Label57.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(57, 13)
        Me.Label57.TabIndex = 1
        Me.Label57.Text = "Parkplätze"
        '
        'tbParkplaetze
        '
        Me.tbParkplaetze.Location = New System.Drawing.Point(217, 29)
        Me.tbParkplaetze.MaxLength = 200
        Me.tbParkplaetze.Name = "tbParkplaetze"
        Me.tbParkplaetze.Size = New System.Drawing.Size(160, 20)
        Me.tbParkplaetze.TabIndex = 2
        '
        'tbKaution
        '
        Me.tbKaution.Location = New System.Drawing.Point(678, 81)
        Me.tbKaution.MaxLength = 200
        Me.tbKaution.Name = "tbKaution"
        Me.tbKaution.Size = New System.Drawing.Size(208, 20)
        Me.tbKaution.TabIndex = 5
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(454, 83)
        Me.Label59.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(43, 13)
        Me.Label59.TabIndex = 1
        Me.Label59.Text = "Kaution"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(3, 109)
        Me.Label60.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(187, 13)
        Me.Label60.TabIndex = 1
        Me.Label60.Text = "geleisteter Baukostenzuschuss an VM"
        '
        'tbBaukostenzuschuss
        '
        Me.tbBaukostenzuschuss.Location = New System.Drawing.Point(217, 107)
        Me.tbBaukostenzuschuss.MaxLength = 200
        Me.tbBaukostenzuschuss.Name = "tbBaukostenzuschuss"
        Me.tbBaukostenzuschuss.Size = New System.Drawing.Size(160, 20)
        Me.tbBaukostenzuschuss.TabIndex = 6
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(3, 168)
        Me.Label46.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(94, 13)
        Me.Label46.TabIndex = 1
        Me.Label46.Text = "Kündigungsfrist für"
        '
        'tbKuendigungFuer
        '
        Me.tbKuendigungFuer.Location = New System.Drawing.Point(217, 166)
        Me.tbKuendigungFuer.MaxLength = 200
        Me.tbKuendigungFuer.Name = "tbKuendigungFuer"
        Me.tbKuendigungFuer.Size = New System.Drawing.Size(160, 20)
        Me.tbKuendigungFuer.TabIndex = 10
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(3, 194)
        Me.Label47.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(119, 13)
        Me.Label47.TabIndex = 1
        Me.Label47.Text = "Kündigungsverzicht VM"
        '
        'tbKuendigungsVerzichtVM
        '
        Me.tbKuendigungsVerzichtVM.Location = New System.Drawing.Point(217, 192)
        Me.tbKuendigungsVerzichtVM.MaxLength = 200
        Me.tbKuendigungsVerzichtVM.Name = "tbKuendigungsVerzichtVM"
        Me.tbKuendigungsVerzichtVM.Size = New System.Drawing.Size(160, 20)
        Me.tbKuendigungsVerzichtVM.TabIndex = 11
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(3, 220)
        Me.Label52.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(132, 13)
        Me.Label52.TabIndex = 5
        Me.Label52.Text = "Kündigungsverzicht Mieter"
        '
        'tbKuendigungsVerzichtMieter
        '
        Me.tbKuendigungsVerzichtMieter.Location = New System.Drawing.Point(217, 218)
        Me.tbKuendigungsVerzichtMieter.MaxLength = 200
        Me.tbKuendigungsVerzichtMieter.Name = "tbKuendigungsVerzichtMieter"
        Me.tbKuendigungsVerzichtMieter.Size = New System.Drawing.Size(160, 20)
        Me.tbKuendigungsVerzichtMieter.TabIndex = 13
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(454, 31)
        Me.Label53.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(188, 13)
        Me.Label53.TabIndex = 6
        Me.Label53.Text = "Parkplatzkosten im Mietpreis enthalten"
        '
        'tbParkplatzkosten
        '
        Me.tbParkplatzkosten.Location = New System.Drawing.Point(678, 29)
        Me.tbParkplatzkosten.MaxLength = 200
        Me.tbParkplatzkosten.Name = "tbParkplatzkosten"
        Me.tbParkplatzkosten.Size = New System.Drawing.Size(208, 20)
        Me.tbParkplatzkosten.TabIndex = 3
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(3, 83)
        Me.Label45.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(76, 13)
        Me.Label45.TabIndex = 1
        Me.Label45.Text = "Pauschalmiete"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(454, 109)
        Me.Label49.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(158, 13)
        Me.Label49.TabIndex = 2
        Me.Label49.Text = "Laufzeit Baukostenzuschuss bis"
        '
        'dtpBaukostenzuschuss
        '
        Me.dtpBaukostenzuschuss.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpBaukostenzuschuss.Location = New System.Drawing.Point(678, 107)
        Me.dtpBaukostenzuschuss.Name = "dtpBaukostenzuschuss"
        Me.dtpBaukostenzuschuss.ShowCheckBox = True
        Me.dtpBaukostenzuschuss.Size = New System.Drawing.Size(94, 20)
        Me.dtpBaukostenzuschuss.TabIndex = 7
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(3, 142)
        Me.Label50.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(79, 13)
        Me.Label50.TabIndex = 1
        Me.Label50.Text = "Kündigungsfrist"
        '
        'tbKuendingungsfrist
        '
        Me.tbKuendingungsfrist.Location = New System.Drawing.Point(217, 140)
        Me.tbKuendingungsfrist.Name = "tbKuendingungsfrist"
        Me.tbKuendingungsfrist.Size = New System.Drawing.Size(160, 20)
        Me.tbKuendingungsfrist.TabIndex = 8
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(454, 142)
        Me.Label51.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(101, 13)
        Me.Label51.TabIndex = 2
        Me.Label51.Text = "Kündigungsfrist zum"
        '
        'dtpKuevVM
        '
        Me.dtpKuevVM.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpKuevVM.Location = New System.Drawing.Point(678, 192)
        Me.dtpKuevVM.Name = "dtpKuevVM"
        Me.dtpKuevVM.ShowCheckBox = True
        Me.dtpKuevVM.Size = New System.Drawing.Size(94, 20)
        Me.dtpKuevVM.TabIndex = 12
        '
        'dtpKuevM
        '
        Me.dtpKuevM.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpKuevM.Location = New System.Drawing.Point(678, 218)
        Me.dtpKuevM.Name = "dtpKuevM"
        Me.dtpKuevM.ShowCheckBox = True
        Me.dtpKuevM.Size = New System.Drawing.Size(94, 20)
        Me.dtpKuevM.TabIndex = 14
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(454, 194)
        Me.Label54.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(80, 13)
        Me.Label54.TabIndex = 28
        Me.Label54.Text = "Datum KüV VM"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(454, 220)
        Me.Label55.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(73, 13)
        Me.Label55.TabIndex = 29
        Me.Label55.Text = "Datum KüV M"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(3, 253)
        Me.Label61.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(123, 13)
        Me.Label61.TabIndex = 30
        Me.Label61.Text = "MV Anwendungsbereich"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(454, 253)
        Me.Label62.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(75, 13)
        Me.Label62.TabIndex = 31
        Me.Label62.Text = "Bestandsrecht"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(3, 279)
        Me.Label63.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(74, 13)
        Me.Label63.TabIndex = 32
        Me.Label63.Text = "Indexregelung"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(454, 279)
        Me.Label64.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(120, 13)
        Me.Label64.TabIndex = 33
        Me.Label64.Text = "Indexberechnung durch"
        '
        'tbAnwedungsbereich
        '
        Me.tbAnwedungsbereich.Location = New System.Drawing.Point(217, 251)
        Me.tbAnwedungsbereich.MaxLength = 200
        Me.tbAnwedungsbereich.Name = "tbAnwedungsbereich"
        Me.tbAnwedungsbereich.Size = New System.Drawing.Size(160, 20)
        Me.tbAnwedungsbereich.TabIndex = 15
        '
        'tbBestandsrecht
        '
        Me.tbBestandsrecht.Location = New System.Drawing.Point(678, 251)
        Me.tbBestandsrecht.MaxLength = 200
        Me.tbBestandsrecht.Name = "tbBestandsrecht"
        Me.tbBestandsrecht.Size = New System.Drawing.Size(208, 20)
        Me.tbBestandsrecht.TabIndex = 16
        '
        'tbIndexberechnung
        '
        Me.tbIndexberechnung.Location = New System.Drawing.Point(678, 277)
        Me.tbIndexberechnung.MaxLength = 200
        Me.tbIndexberechnung.Name = "tbIndexberechnung"
        Me.tbIndexberechnung.Size = New System.Drawing.Size(208, 20)
        Me.tbIndexberechnung.TabIndex = 18
        '
        'tbKuendigungsfristZum
        '
        Me.tbKuendigungsfristZum.Location = New System.Drawing.Point(678, 140)
        Me.tbKuendigungsfristZum.MaxLength = 200
        Me.tbKuendigungsfristZum.Name = "tbKuendigungsfristZum"
        Me.tbKuendigungsfristZum.Size = New System.Drawing.Size(208, 20)
        Me.tbKuendigungsfristZum.TabIndex = 9
        '
        'cbPauschale
        '
        Me.cbPauschale.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbPauschale.FormattingEnabled = True
        Me.cbPauschale.Items.AddRange(New Object() {"", "Ja", "Ja mit Sondervereinbarung"})
        Me.cbPauschale.Location = New System.Drawing.Point(217, 81)
        Me.cbPauschale.Name = "cbPauschale"
        Me.cbPauschale.Size = New System.Drawing.Size(160, 21)
        Me.cbPauschale.TabIndex = 34
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(1052, 142)
        Me.Label71.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(187, 13)
        Me.Label71.TabIndex = 36
        Me.Label71.Text = "Instandhaltung Sonderverpflichtungen"
        '
        'tbInstandhaltung
        '
        Me.tbInstandhaltung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbInstandhaltung.Location = New System.Drawing.Point(1052, 166)
        Me.tbInstandhaltung.Multiline = True
        Me.tbInstandhaltung.Name = "tbInstandhaltung"
        Me.TableLayoutPanel8.SetRowSpan(Me.tbInstandhaltung, 6)
        Me.tbInstandhaltung.Size = New System.Drawing.Size(509, 133)
        Me.tbInstandhaltung.TabIndex = 37
        '
        'chkSaleAndLeaseBack
        '
        Me.chkSaleAndLeaseBack.AutoSize = True
        Me.chkSaleAndLeaseBack.Location = New System.Drawing.Point(1052, 107)
        Me.chkSaleAndLeaseBack.Name = "chkSaleAndLeaseBack"
        Me.chkSaleAndLeaseBack.Size = New System.Drawing.Size(123, 17)
        Me.chkSaleAndLeaseBack.TabIndex = 35
        Me.chkSaleAndLeaseBack.Text = "Sale and lease back"
        Me.chkSaleAndLeaseBack.UseVisualStyleBackColor = True
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.Location = New System.Drawing.Point(3, 57)
        Me.Label117.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(144, 13)
        Me.Label117.TabIndex = 1
        Me.Label117.Text = "Anzahl Parkplätze Mitarbeiter"
        '
        'tbAnzahlParkplatz
        '
        Me.tbAnzahlParkplatz.Location = New System.Drawing.Point(217, 55)
        Me.tbAnzahlParkplatz.MaxLength = 200
        Me.tbAnzahlParkplatz.Name = "tbAnzahlParkplatz"
        Me.tbAnzahlParkplatz.Size = New System.Drawing.Size(160, 20)
        Me.tbAnzahlParkplatz.TabIndex = 2
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.Location = New System.Drawing.Point(454, 57)
        Me.Label121.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(83, 13)
        Me.Label121.TabIndex = 6
        Me.Label121.Text = "Parkplatzkosten"
        '
        'tbKostenParkplatz
        '
        Me.tbKostenParkplatz.Location = New System.Drawing.Point(678, 55)
        Me.tbKostenParkplatz.Name = "tbKostenParkplatz"
        Me.tbKostenParkplatz.Size = New System.Drawing.Size(208, 20)
        Me.tbKostenParkplatz.TabIndex = 38
        '
        'lbVerkaufsorganisation
        '
        Me.lbVerkaufsorganisation.AutoSize = True
        Me.lbVerkaufsorganisation.Location = New System.Drawing.Point(923, 5)
        Me.lbVerkaufsorganisation.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.lbVerkaufsorganisation.Name = "lbVerkaufsorganisation"
        Me.lbVerkaufsorganisation.Size = New System.Drawing.Size(106, 13)
        Me.lbVerkaufsorganisation.TabIndex = 39
        Me.lbVerkaufsorganisation.Text = "Verkaufsorganisation"
        '
        'tbVerkaufsorganisation
        '
        Me.tbVerkaufsorganisation.Location = New System.Drawing.Point(1052, 3)
        Me.tbVerkaufsorganisation.MaxLength = 200
        Me.tbVerkaufsorganisation.Name = "tbVerkaufsorganisation"
        Me.tbVerkaufsorganisation.Size = New System.Drawing.Size(160, 20)
        Me.tbVerkaufsorganisation.TabIndex = 17
        '
        'lbVertriebsweg
        '
        Me.lbVertriebsweg.AutoSize = True
        Me.lbVertriebsweg.Location = New System.Drawing.Point(923, 31)
        Me.lbVertriebsweg.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.lbVertriebsweg.Name = "lbVertriebsweg"
        Me.lbVertriebsweg.Size = New System.Drawing.Size(68, 13)
        Me.lbVertriebsweg.TabIndex = 42
        Me.lbVertriebsweg.Text = "Vertriebsweg"
        '
        'tbVertriebsweg
        '
        Me.tbVertriebsweg.Location = New System.Drawing.Point(1052, 29)
        Me.tbVertriebsweg.MaxLength = 200
        Me.tbVertriebsweg.Name = "tbVertriebsweg"
        Me.tbVertriebsweg.Size = New System.Drawing.Size(160, 20)
        Me.tbVertriebsweg.TabIndex = 41
        '
        'lbSparte
        '
        Me.lbSparte.AutoSize = True
        Me.lbSparte.Location = New System.Drawing.Point(923, 57)
        Me.lbSparte.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.lbSparte.Name = "lbSparte"
        Me.lbSparte.Size = New System.Drawing.Size(38, 13)
        Me.lbSparte.TabIndex = 43
        Me.lbSparte.Text = "Sparte"
        '
        'tbSparte
        '
        Me.tbSparte.Location = New System.Drawing.Point(1052, 55)
        Me.tbSparte.MaxLength = 200
        Me.tbSparte.Name = "tbSparte"
        Me.tbSparte.Size = New System.Drawing.Size(160, 20)
        Me.tbSparte.TabIndex = 44
        '
        'TabMieteZusatz
        '
        Me.TabMieteZusatz.BackColor = System.Drawing.Color.White
        Me.TabMieteZusatz.Controls.Add(Me.TableLayoutPanel10)
        Me.TabMieteZusatz.Location = New System.Drawing.Point(4, 22)
        Me.TabMieteZusatz.Name = "TabMieteZusatz"
        Me.TabMieteZusatz.Padding = New System.Windows.Forms.Padding(3)
        Me.TabMieteZusatz.Size = New System.Drawing.Size(1546, 308)
        Me.TabMieteZusatz.TabIndex = 12
        Me.TabMieteZusatz.Text = "Index / Preis"
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.ColumnCount = 6
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 138.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 370.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 54.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 319.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel10.Controls.Add(Me.Label77, 3, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.GroupBox2, 0, 6)
        Me.TableLayoutPanel10.Controls.Add(Me.tbIndexueberpruefung, 1, 3)
        Me.TableLayoutPanel10.Controls.Add(Me.Label80, 0, 3)
        Me.TableLayoutPanel10.Controls.Add(Me.Label72, 0, 4)
        Me.TableLayoutPanel10.Controls.Add(Me.Label74, 0, 5)
        Me.TableLayoutPanel10.Controls.Add(Me.tbOrtMiete, 1, 4)
        Me.TableLayoutPanel10.Controls.Add(Me.tbUnterzeichnung, 1, 5)
        Me.TableLayoutPanel10.Controls.Add(Me.Label81, 3, 4)
        Me.TableLayoutPanel10.Controls.Add(Me.Label75, 3, 5)
        Me.TableLayoutPanel10.Controls.Add(Me.tbFaszikelnummer, 4, 4)
        Me.TableLayoutPanel10.Controls.Add(Me.tbKuendigungsverzicht, 4, 5)
        Me.TableLayoutPanel10.Controls.Add(Me.Label76, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.FlowLayoutPanel18, 1, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.FlowLayoutPanel20, 4, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.FlowLayoutPanel21, 0, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.FlowLayoutPanel17, 0, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.LinkLabel2, 4, 3)
        Me.TableLayoutPanel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 7
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(1540, 302)
        Me.TableLayoutPanel10.TabIndex = 0
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(565, 6)
        Me.Label77.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(80, 13)
        Me.Label77.TabIndex = 0
        Me.Label77.Text = "Steigerung in %"
        '
        'GroupBox2
        '
        Me.TableLayoutPanel10.SetColumnSpan(Me.GroupBox2, 5)
        Me.GroupBox2.Controls.Add(Me.TableLayoutPanel14)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 177)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(995, 96)
        Me.GroupBox2.TabIndex = 12
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Überprüfung"
        '
        'TableLayoutPanel14
        '
        Me.TableLayoutPanel14.ColumnCount = 3
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 182.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel14.Controls.Add(Me.Label86, 0, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.Label87, 1, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.tbMonatManuelleUeberpruefung, 2, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.Label85, 1, 1)
        Me.TableLayoutPanel14.Controls.Add(Me.nUpDownMonatUeberpruefung, 2, 1)
        Me.TableLayoutPanel14.Controls.Add(Me.chkUeberpruefung, 0, 1)
        Me.TableLayoutPanel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel14.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        Me.TableLayoutPanel14.RowCount = 2
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel14.Size = New System.Drawing.Size(989, 77)
        Me.TableLayoutPanel14.TabIndex = 0
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(3, 7)
        Me.Label86.Margin = New System.Windows.Forms.Padding(3, 7, 3, 0)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(213, 13)
        Me.Label86.TabIndex = 7
        Me.Label86.Text = "Manuelle Indexüberprüfung/nicht Monatlich"
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(406, 7)
        Me.Label87.Margin = New System.Windows.Forms.Padding(3, 7, 3, 0)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(145, 13)
        Me.Label87.TabIndex = 3
        Me.Label87.Text = "Monat Manuelle Überprüfung"
        '
        'tbMonatManuelleUeberpruefung
        '
        Me.tbMonatManuelleUeberpruefung.Location = New System.Drawing.Point(588, 3)
        Me.tbMonatManuelleUeberpruefung.Name = "tbMonatManuelleUeberpruefung"
        Me.tbMonatManuelleUeberpruefung.Size = New System.Drawing.Size(252, 20)
        Me.tbMonatManuelleUeberpruefung.TabIndex = 8
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(406, 45)
        Me.Label85.Margin = New System.Windows.Forms.Padding(3, 7, 3, 0)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(37, 13)
        Me.Label85.TabIndex = 3
        Me.Label85.Text = "Monat"
        '
        'nUpDownMonatUeberpruefung
        '
        Me.nUpDownMonatUeberpruefung.Location = New System.Drawing.Point(588, 41)
        Me.nUpDownMonatUeberpruefung.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.nUpDownMonatUeberpruefung.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nUpDownMonatUeberpruefung.Name = "nUpDownMonatUeberpruefung"
        Me.nUpDownMonatUeberpruefung.Size = New System.Drawing.Size(40, 20)
        Me.nUpDownMonatUeberpruefung.TabIndex = 5
        Me.nUpDownMonatUeberpruefung.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'chkUeberpruefung
        '
        Me.chkUeberpruefung.AutoSize = True
        Me.chkUeberpruefung.Location = New System.Drawing.Point(3, 41)
        Me.chkUeberpruefung.Name = "chkUeberpruefung"
        Me.chkUeberpruefung.Size = New System.Drawing.Size(161, 17)
        Me.chkUeberpruefung.TabIndex = 9
        Me.chkUeberpruefung.Text = "Vertrag soll überprüft werden"
        Me.chkUeberpruefung.UseVisualStyleBackColor = True
        '
        'tbIndexueberpruefung
        '
        Me.tbIndexueberpruefung.Location = New System.Drawing.Point(141, 93)
        Me.tbIndexueberpruefung.Name = "tbIndexueberpruefung"
        Me.tbIndexueberpruefung.Size = New System.Drawing.Size(338, 20)
        Me.tbIndexueberpruefung.TabIndex = 1
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(3, 95)
        Me.Label80.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(90, 13)
        Me.Label80.TabIndex = 0
        Me.Label80.Text = "Indexüberprüfung"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(3, 125)
        Me.Label72.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(21, 13)
        Me.Label72.TabIndex = 0
        Me.Label72.Text = "Ort"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(3, 152)
        Me.Label74.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(82, 13)
        Me.Label74.TabIndex = 0
        Me.Label74.Text = "Unterzeichnung"
        '
        'tbOrtMiete
        '
        Me.tbOrtMiete.Location = New System.Drawing.Point(141, 123)
        Me.tbOrtMiete.Name = "tbOrtMiete"
        Me.tbOrtMiete.Size = New System.Drawing.Size(338, 20)
        Me.tbOrtMiete.TabIndex = 1
        '
        'tbUnterzeichnung
        '
        Me.tbUnterzeichnung.Location = New System.Drawing.Point(141, 150)
        Me.tbUnterzeichnung.Name = "tbUnterzeichnung"
        Me.tbUnterzeichnung.Size = New System.Drawing.Size(338, 20)
        Me.tbUnterzeichnung.TabIndex = 1
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(565, 125)
        Me.Label81.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(82, 13)
        Me.Label81.TabIndex = 0
        Me.Label81.Text = "Faszikelnummer"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(565, 152)
        Me.Label75.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(100, 13)
        Me.Label75.TabIndex = 0
        Me.Label75.Text = "Kündigungsverzicht"
        '
        'tbFaszikelnummer
        '
        Me.tbFaszikelnummer.Location = New System.Drawing.Point(685, 123)
        Me.tbFaszikelnummer.Name = "tbFaszikelnummer"
        Me.tbFaszikelnummer.Size = New System.Drawing.Size(252, 20)
        Me.tbFaszikelnummer.TabIndex = 1
        '
        'tbKuendigungsverzicht
        '
        Me.tbKuendigungsverzicht.Location = New System.Drawing.Point(685, 150)
        Me.tbKuendigungsverzicht.Name = "tbKuendigungsverzicht"
        Me.tbKuendigungsverzicht.Size = New System.Drawing.Size(252, 20)
        Me.tbKuendigungsverzicht.TabIndex = 1
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(3, 5)
        Me.Label76.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(33, 13)
        Me.Label76.TabIndex = 0
        Me.Label76.Text = "Index"
        '
        'FlowLayoutPanel18
        '
        Me.FlowLayoutPanel18.Controls.Add(Me.cbIndex)
        Me.FlowLayoutPanel18.Controls.Add(Me.Label82)
        Me.FlowLayoutPanel18.Controls.Add(Me.nUpDownJahr)
        Me.FlowLayoutPanel18.Controls.Add(Me.Label83)
        Me.FlowLayoutPanel18.Controls.Add(Me.nUpDownMonat)
        Me.FlowLayoutPanel18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel18.Location = New System.Drawing.Point(138, 0)
        Me.FlowLayoutPanel18.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel18.Name = "FlowLayoutPanel18"
        Me.FlowLayoutPanel18.Size = New System.Drawing.Size(370, 30)
        Me.FlowLayoutPanel18.TabIndex = 16
        Me.TableLayoutPanel10.SetColumnSpan(Me.FlowLayoutPanel18, 2)
        '
        'cbIndex
        '
        Me.cbIndex.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbIndex.FormattingEnabled = True
        Me.cbIndex.Location = New System.Drawing.Point(3, 3)
        Me.cbIndex.Name = "cbIndex"
        Me.cbIndex.Size = New System.Drawing.Size(131, 21)
        Me.cbIndex.TabIndex = 14
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(140, 6)
        Me.Label82.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(49, 13)
        Me.Label82.TabIndex = 2
        Me.Label82.Text = "Basisjahr"
        '
        'nUpDownJahr
        '
        Me.nUpDownJahr.Location = New System.Drawing.Point(195, 3)
        Me.nUpDownJahr.Maximum = New Decimal(New Integer() {2050, 0, 0, 0})
        Me.nUpDownJahr.Minimum = New Decimal(New Integer() {1950, 0, 0, 0})
        Me.nUpDownJahr.Name = "nUpDownJahr"
        Me.nUpDownJahr.Size = New System.Drawing.Size(62, 20)
        Me.nUpDownJahr.TabIndex = 4
        Me.nUpDownJahr.Value = New Decimal(New Integer() {1950, 0, 0, 0})
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(263, 6)
        Me.Label83.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(37, 13)
        Me.Label83.TabIndex = 3
        Me.Label83.Text = "Monat"
        '
        'nUpDownMonat
        '
        Me.nUpDownMonat.Location = New System.Drawing.Point(306, 3)
        Me.nUpDownMonat.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.nUpDownMonat.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nUpDownMonat.Name = "nUpDownMonat"
        Me.nUpDownMonat.Size = New System.Drawing.Size(40, 20)
        Me.nUpDownMonat.TabIndex = 5
        Me.nUpDownMonat.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'FlowLayoutPanel20
        '
        Me.FlowLayoutPanel20.Controls.Add(Me.NumUpdSteigerung)
        Me.FlowLayoutPanel20.Controls.Add(Me.cmdBerechnung)
        Me.FlowLayoutPanel20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel20.Location = New System.Drawing.Point(682, 0)
        Me.FlowLayoutPanel20.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel20.Name = "FlowLayoutPanel20"
        Me.FlowLayoutPanel20.Size = New System.Drawing.Size(319, 30)
        Me.FlowLayoutPanel20.TabIndex = 18
        '
        'NumUpdSteigerung
        '
        Me.NumUpdSteigerung.Location = New System.Drawing.Point(3, 3)
        Me.NumUpdSteigerung.Name = "NumUpdSteigerung"
        Me.NumUpdSteigerung.Size = New System.Drawing.Size(55, 20)
        Me.NumUpdSteigerung.TabIndex = 10
        '
        'cmdBerechnung
        '
        Me.cmdBerechnung.Location = New System.Drawing.Point(69, 2)
        Me.cmdBerechnung.Margin = New System.Windows.Forms.Padding(8, 2, 3, 3)
        Me.cmdBerechnung.Name = "cmdBerechnung"
        Me.cmdBerechnung.Size = New System.Drawing.Size(75, 23)
        Me.cmdBerechnung.TabIndex = 11
        Me.cmdBerechnung.Text = "Berechnung"
        Me.ToolTip1.SetToolTip(Me.cmdBerechnung, "Neuberechnung vom Indexwert")
        Me.cmdBerechnung.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel21
        '
        Me.TableLayoutPanel10.SetColumnSpan(Me.FlowLayoutPanel21, 5)
        Me.FlowLayoutPanel21.Controls.Add(Me.Label84)
        Me.FlowLayoutPanel21.Controls.Add(Me.lbAktuellerWert)
        Me.FlowLayoutPanel21.Controls.Add(Me.lbIndexWerte)
        Me.FlowLayoutPanel21.Controls.Add(Me.lbNaechstePreisanpassung)
        Me.FlowLayoutPanel21.Controls.Add(Me.Label130)
        Me.FlowLayoutPanel21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel21.Location = New System.Drawing.Point(0, 33)
        Me.FlowLayoutPanel21.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.FlowLayoutPanel21.Name = "FlowLayoutPanel21"
        Me.FlowLayoutPanel21.Size = New System.Drawing.Size(1001, 27)
        Me.FlowLayoutPanel21.TabIndex = 19
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(3, 5)
        Me.Label84.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(51, 13)
        Me.Label84.TabIndex = 0
        Me.Label84.Text = "akt. Wert"
        '
        'lbAktuellerWert
        '
        Me.lbAktuellerWert.AutoSize = True
        Me.lbAktuellerWert.Location = New System.Drawing.Point(60, 5)
        Me.lbAktuellerWert.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.lbAktuellerWert.Name = "lbAktuellerWert"
        Me.lbAktuellerWert.Size = New System.Drawing.Size(79, 13)
        Me.lbAktuellerWert.TabIndex = 1
        Me.lbAktuellerWert.Text = "lbAktuellerWert"
        '
        'lbIndexWerte
        '
        Me.lbIndexWerte.AutoSize = True
        Me.lbIndexWerte.Location = New System.Drawing.Point(150, 5)
        Me.lbIndexWerte.Margin = New System.Windows.Forms.Padding(8, 5, 3, 0)
        Me.lbIndexWerte.Name = "lbIndexWerte"
        Me.lbIndexWerte.Size = New System.Drawing.Size(70, 13)
        Me.lbIndexWerte.TabIndex = 4
        Me.lbIndexWerte.Text = "lbIndexWerte"
        '
        'lbNaechstePreisanpassung
        '
        Me.lbNaechstePreisanpassung.AutoSize = True
        Me.lbNaechstePreisanpassung.Location = New System.Drawing.Point(226, 5)
        Me.lbNaechstePreisanpassung.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.lbNaechstePreisanpassung.Name = "lbNaechstePreisanpassung"
        Me.lbNaechstePreisanpassung.Size = New System.Drawing.Size(82, 13)
        Me.lbNaechstePreisanpassung.TabIndex = 5
        Me.lbNaechstePreisanpassung.Text = "Preisanpassung"
        '
        'Label130
        '
        Me.Label130.AutoSize = True
        Me.Label130.Location = New System.Drawing.Point(319, 5)
        Me.Label130.Margin = New System.Windows.Forms.Padding(8, 5, 3, 0)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(0, 13)
        Me.Label130.TabIndex = 2
        '
        'FlowLayoutPanel17
        '
        Me.TableLayoutPanel10.SetColumnSpan(Me.FlowLayoutPanel17, 5)
        Me.FlowLayoutPanel17.Controls.Add(Me.lbSchwellenwerte)
        Me.FlowLayoutPanel17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel17.Location = New System.Drawing.Point(0, 63)
        Me.FlowLayoutPanel17.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.FlowLayoutPanel17.Name = "FlowLayoutPanel17"
        Me.FlowLayoutPanel17.Size = New System.Drawing.Size(998, 24)
        Me.FlowLayoutPanel17.TabIndex = 20
        '
        'lbSchwellenwerte
        '
        Me.lbSchwellenwerte.AutoSize = True
        Me.lbSchwellenwerte.Location = New System.Drawing.Point(3, 5)
        Me.lbSchwellenwerte.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.lbSchwellenwerte.Name = "lbSchwellenwerte"
        Me.lbSchwellenwerte.Size = New System.Drawing.Size(90, 13)
        Me.lbSchwellenwerte.TabIndex = 0
        Me.lbSchwellenwerte.Text = "lbSchwellenwerte"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(685, 98)
        Me.LinkLabel2.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(69, 13)
        Me.LinkLabel2.TabIndex = 0
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Indexrechner"
        '
        'TabBetriebskosten
        '
        Me.TabBetriebskosten.BackColor = System.Drawing.Color.White
        Me.TabBetriebskosten.Controls.Add(Me.tlpCustomPreishistorien)
        Me.TabBetriebskosten.Controls.Add(Me.btnAddPreishistorie)
        Me.TabBetriebskosten.Controls.Add(Me.TableLayoutPanel12)
        Me.TabBetriebskosten.Controls.Add(Me.TableLayoutPanel11)
        Me.TabBetriebskosten.Location = New System.Drawing.Point(4, 22)
        Me.TabBetriebskosten.Name = "TabBetriebskosten"
        Me.TabBetriebskosten.Padding = New System.Windows.Forms.Padding(3)
        Me.TabBetriebskosten.AutoScroll = True
        Me.TabBetriebskosten.Size = New System.Drawing.Size(1546, 308)
        Me.TabBetriebskosten.TabIndex = 13
        Me.TabBetriebskosten.Text = "Betriebskosten"
        '
        'tlpCustomPreishistorien
        '
        Me.tlpCustomPreishistorien.AutoScroll = True
        Me.tlpCustomPreishistorien.ColumnCount = 2
        Me.tlpCustomPreishistorien.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.tlpCustomPreishistorien.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.tlpCustomPreishistorien.Location = New System.Drawing.Point(9, 212)
        Me.tlpCustomPreishistorien.Name = "tlpCustomPreishistorien"
        Me.tlpCustomPreishistorien.RowCount = 1
        Me.tlpCustomPreishistorien.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 197.0!))
        Me.tlpCustomPreishistorien.Size = New System.Drawing.Size(891, 132)
        Me.tlpCustomPreishistorien.TabIndex = 2
        '
        'btnAddPreishistorie
        '
        Me.btnAddPreishistorie.Location = New System.Drawing.Point(9, 183)
        Me.btnAddPreishistorie.Name = "btnAddPreishistorie"
        Me.btnAddPreishistorie.Size = New System.Drawing.Size(99, 23)
        Me.btnAddPreishistorie.TabIndex = 0
        Me.btnAddPreishistorie.Text = "Preishistorien"
        Me.btnAddPreishistorie.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel12
        '
        Me.TableLayoutPanel12.ColumnCount = 7
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 91.0!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 250.0!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 250.0!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 300.0!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 356.0!))
        Me.TableLayoutPanel12.Controls.Add(Me.dtpBetriebskostenDatum, 3, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.Label169, 0, 2)
        Me.TableLayoutPanel12.Controls.Add(Me.Label94, 0, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.Label96, 0, 1)
        Me.TableLayoutPanel12.Controls.Add(Me.cmbKostenStatus, 1, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.tbKostenBetrag, 1, 1)
        Me.TableLayoutPanel12.Controls.Add(Me.tbHeizkosten, 3, 1)
        Me.TableLayoutPanel12.Controls.Add(Me.Label97, 2, 1)
        Me.TableLayoutPanel12.Controls.Add(Me.tbBetreibskostenAnmerkung, 6, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.Label170, 5, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.FlowLayoutPanel28, 4, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.Label171, 2, 0)
        Me.TableLayoutPanel12.Location = New System.Drawing.Point(3, 90)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        Me.TableLayoutPanel12.RowCount = 3
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel12.Size = New System.Drawing.Size(1447, 87)
        Me.TableLayoutPanel12.TabIndex = 1
        '
        'dtpBetriebskostenDatum
        '
        Me.dtpBetriebskostenDatum.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpBetriebskostenDatum.Location = New System.Drawing.Point(444, 3)
        Me.dtpBetriebskostenDatum.Name = "dtpBetriebskostenDatum"
        Me.dtpBetriebskostenDatum.ShowCheckBox = True
        Me.dtpBetriebskostenDatum.Size = New System.Drawing.Size(107, 20)
        Me.dtpBetriebskostenDatum.TabIndex = 14
        '
        'Label169
        '
        Me.Label169.AutoSize = True
        Me.Label169.Location = New System.Drawing.Point(3, 61)
        Me.Label169.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.Label169.Name = "Label169"
        Me.Label169.Size = New System.Drawing.Size(60, 13)
        Me.Label169.TabIndex = 9
        Me.Label169.Text = "Heizkosten"
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Location = New System.Drawing.Point(3, 5)
        Me.Label94.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(37, 13)
        Me.Label94.TabIndex = 1
        Me.Label94.Text = "Status"
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Location = New System.Drawing.Point(3, 31)
        Me.Label96.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(77, 13)
        Me.Label96.TabIndex = 1
        Me.Label96.Text = "Betriebskosten"
        '
        'cmbKostenStatus
        '
        Me.cmbKostenStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKostenStatus.FormattingEnabled = True
        Me.cmbKostenStatus.Location = New System.Drawing.Point(94, 3)
        Me.cmbKostenStatus.Name = "cmbKostenStatus"
        Me.cmbKostenStatus.Size = New System.Drawing.Size(212, 21)
        Me.cmbKostenStatus.TabIndex = 3
        '
        'tbKostenBetrag
        '
        Me.tbKostenBetrag.Location = New System.Drawing.Point(94, 28)
        Me.tbKostenBetrag.Name = "tbKostenBetrag"
        Me.tbKostenBetrag.Size = New System.Drawing.Size(111, 20)
        Me.tbKostenBetrag.TabIndex = 6
        '
        'tbHeizkosten
        '
        Me.tbHeizkosten.Location = New System.Drawing.Point(444, 28)
        Me.tbHeizkosten.Name = "tbHeizkosten"
        Me.tbHeizkosten.Size = New System.Drawing.Size(111, 20)
        Me.tbHeizkosten.TabIndex = 6
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Location = New System.Drawing.Point(344, 31)
        Me.Label97.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(60, 13)
        Me.Label97.TabIndex = 1
        Me.Label97.Text = "Heizkosten"
        '
        'tbBetreibskostenAnmerkung
        '
        Me.tbBetreibskostenAnmerkung.Location = New System.Drawing.Point(1094, 3)
        Me.tbBetreibskostenAnmerkung.Multiline = True
        Me.tbBetreibskostenAnmerkung.Name = "tbBetreibskostenAnmerkung"
        Me.TableLayoutPanel12.SetRowSpan(Me.tbBetreibskostenAnmerkung, 2)
        Me.tbBetreibskostenAnmerkung.Size = New System.Drawing.Size(350, 49)
        Me.tbBetreibskostenAnmerkung.TabIndex = 11
        '
        'Label170
        '
        Me.Label170.AutoSize = True
        Me.Label170.Location = New System.Drawing.Point(994, 6)
        Me.Label170.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.Label170.Name = "Label170"
        Me.Label170.Size = New System.Drawing.Size(61, 13)
        Me.Label170.TabIndex = 10
        Me.Label170.Text = "Anmerkung"
        '
        'FlowLayoutPanel28
        '
        Me.FlowLayoutPanel28.Controls.Add(Me.LinkLabel1)
        Me.FlowLayoutPanel28.Controls.Add(Me.LinkLabel4)
        Me.FlowLayoutPanel28.Location = New System.Drawing.Point(694, 3)
        Me.FlowLayoutPanel28.Name = "FlowLayoutPanel28"
        Me.FlowLayoutPanel28.Size = New System.Drawing.Size(294, 19)
        Me.FlowLayoutPanel28.TabIndex = 12
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(3, 3)
        Me.LinkLabel1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(111, 13)
        Me.LinkLabel1.TabIndex = 8
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Dokument hinzufügen"
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.Location = New System.Drawing.Point(120, 3)
        Me.LinkLabel4.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(111, 13)
        Me.LinkLabel4.TabIndex = 9
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "Dokument hinzufügen"
        '
        'Label171
        '
        Me.Label171.AutoSize = True
        Me.Label171.Location = New System.Drawing.Point(344, 6)
        Me.Label171.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label171.Name = "Label171"
        Me.Label171.Size = New System.Drawing.Size(38, 13)
        Me.Label171.TabIndex = 13
        Me.Label171.Text = "Datum"
        '
        'TableLayoutPanel11
        '
        Me.TableLayoutPanel11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel11.ColumnCount = 4
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel11.Controls.Add(Me.Label88, 0, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.Label89, 0, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.Label90, 0, 2)
        Me.TableLayoutPanel11.Controls.Add(Me.Label91, 2, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.Label92, 2, 2)
        Me.TableLayoutPanel11.Controls.Add(Me.tbKostenFirma, 1, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.tbKostenAdresse, 1, 2)
        Me.TableLayoutPanel11.Controls.Add(Me.tbKostenOrt, 3, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.tbKostenTelnr, 3, 2)
        Me.TableLayoutPanel11.Location = New System.Drawing.Point(3, 6)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        Me.TableLayoutPanel11.RowCount = 3
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel11.Size = New System.Drawing.Size(1000, 77)
        Me.TableLayoutPanel11.TabIndex = 0
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.TableLayoutPanel11.SetColumnSpan(Me.Label88, 2)
        Me.Label88.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.Location = New System.Drawing.Point(3, 3)
        Me.Label88.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(359, 13)
        Me.Label88.TabIndex = 0
        Me.Label88.Text = "Objektmanagement verantwortliche Kategorie Hausverwaltung"
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(3, 28)
        Me.Label89.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(35, 13)
        Me.Label89.TabIndex = 1
        Me.Label89.Text = "Name"
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(3, 53)
        Me.Label90.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(45, 13)
        Me.Label90.TabIndex = 1
        Me.Label90.Text = "Adresse"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(503, 28)
        Me.Label91.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(52, 13)
        Me.Label91.TabIndex = 1
        Me.Label91.Text = "PLZ / Ort"
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(503, 53)
        Me.Label92.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(42, 13)
        Me.Label92.TabIndex = 1
        Me.Label92.Text = "Tel. Nr."
        '
        'tbKostenFirma
        '
        Me.tbKostenFirma.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbKostenFirma.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tbKostenFirma.Location = New System.Drawing.Point(103, 28)
        Me.tbKostenFirma.Name = "tbKostenFirma"
        Me.tbKostenFirma.ReadOnly = True
        Me.tbKostenFirma.Size = New System.Drawing.Size(394, 20)
        Me.tbKostenFirma.TabIndex = 2
        '
        'tbKostenAdresse
        '
        Me.tbKostenAdresse.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbKostenAdresse.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tbKostenAdresse.Location = New System.Drawing.Point(103, 53)
        Me.tbKostenAdresse.Name = "tbKostenAdresse"
        Me.tbKostenAdresse.ReadOnly = True
        Me.tbKostenAdresse.Size = New System.Drawing.Size(394, 20)
        Me.tbKostenAdresse.TabIndex = 2
        '
        'tbKostenOrt
        '
        Me.tbKostenOrt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbKostenOrt.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tbKostenOrt.Location = New System.Drawing.Point(603, 28)
        Me.tbKostenOrt.Name = "tbKostenOrt"
        Me.tbKostenOrt.ReadOnly = True
        Me.tbKostenOrt.Size = New System.Drawing.Size(394, 20)
        Me.tbKostenOrt.TabIndex = 2
        '
        'tbKostenTelnr
        '
        Me.tbKostenTelnr.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbKostenTelnr.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.tbKostenTelnr.Location = New System.Drawing.Point(603, 53)
        Me.tbKostenTelnr.Name = "tbKostenTelnr"
        Me.tbKostenTelnr.ReadOnly = True
        Me.tbKostenTelnr.Size = New System.Drawing.Size(394, 20)
        Me.tbKostenTelnr.TabIndex = 2
        '
        'TabVersicherung
        '
        Me.TabVersicherung.BackColor = System.Drawing.Color.White
        Me.TabVersicherung.Controls.Add(Me.TableLayoutPanel13)
        Me.TabVersicherung.Location = New System.Drawing.Point(4, 22)
        Me.TabVersicherung.Name = "TabVersicherung"
        Me.TabVersicherung.Padding = New System.Windows.Forms.Padding(3)
        Me.TabVersicherung.Size = New System.Drawing.Size(1546, 308)
        Me.TabVersicherung.TabIndex = 14
        Me.TabVersicherung.Text = SubBereichVers
        '
        'TableLayoutPanel13
        '
        Me.TableLayoutPanel13.ColumnCount = 8
    End Sub

End Class
