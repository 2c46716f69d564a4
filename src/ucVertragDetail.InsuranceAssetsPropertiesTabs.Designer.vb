Partial Class ucVertragDetail
    Inherits System.Windows.Forms.UserControl

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeInsuranceAssetsPropertiesTabs()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucVertragDetail))
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 270.0!))
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 188.0!))
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 270.0!))
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel13.Controls.Add(Me.Label99, 0, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.Label100, 0, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.Label101, 0, 2)
        Me.TableLayoutPanel13.Controls.Add(Me.Label102, 0, 3)
        Me.TableLayoutPanel13.Controls.Add(Me.Label103, 0, 4)
        Me.TableLayoutPanel13.Controls.Add(Me.Label104, 3, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.Label105, 3, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.Label107, 3, 3)
        Me.TableLayoutPanel13.Controls.Add(Me.Label108, 3, 4)
        Me.TableLayoutPanel13.Controls.Add(Me.Label109, 0, 5)
        Me.TableLayoutPanel13.Controls.Add(Me.Label110, 0, 6)
        Me.TableLayoutPanel13.Controls.Add(Me.Label111, 3, 5)
        Me.TableLayoutPanel13.Controls.Add(Me.Label112, 3, 6)
        Me.TableLayoutPanel13.Controls.Add(Me.Label113, 0, 7)
        Me.TableLayoutPanel13.Controls.Add(Me.Label114, 3, 7)
        Me.TableLayoutPanel13.Controls.Add(Me.tbVersicherungssumme, 1, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.FlowLayoutPanel13, 7, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.dgVertragsrisiko, 7, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.tbPraemie, 4, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.tbPraemienzahler, 1, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.tbVerwaltendeAbt, 4, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.tbVersicherungsnehmer, 1, 2)
        Me.TableLayoutPanel13.Controls.Add(Me.tbMarkler, 1, 3)
        Me.TableLayoutPanel13.Controls.Add(Me.tbKennzeichen, 4, 3)
        Me.TableLayoutPanel13.Controls.Add(Me.tbInventarnummer, 1, 4)
        Me.TableLayoutPanel13.Controls.Add(Me.tbHubraum, 4, 4)
        Me.TableLayoutPanel13.Controls.Add(Me.tbKW, 1, 5)
        Me.TableLayoutPanel13.Controls.Add(Me.tbBonus, 4, 6)
        Me.TableLayoutPanel13.Controls.Add(Me.dtpAbmeldung, 4, 9)
        Me.TableLayoutPanel13.Controls.Add(Me.Label115, 0, 8)
        Me.TableLayoutPanel13.Controls.Add(Me.dtpErstzulassung, 1, 6)
        Me.TableLayoutPanel13.Controls.Add(Me.Label116, 0, 9)
        Me.TableLayoutPanel13.Controls.Add(Me.dtpAnmeldung, 1, 9)
        Me.TableLayoutPanel13.Controls.Add(Me.Label118, 3, 2)
        Me.TableLayoutPanel13.Controls.Add(Me.tbVersichertesObjekt, 4, 2)
        Me.TableLayoutPanel13.Controls.Add(Me.tbGesamtbetrag, 4, 8)
        Me.TableLayoutPanel13.Controls.Add(Me.Label119, 3, 8)
        Me.TableLayoutPanel13.Controls.Add(Me.tbKFZSteuer, 1, 8)
        Me.TableLayoutPanel13.Controls.Add(Me.Label106, 0, 10)
        Me.TableLayoutPanel13.Controls.Add(Me.dtpUmmeldung, 1, 10)
        Me.TableLayoutPanel13.Controls.Add(Me.Label98, 3, 10)
        Me.TableLayoutPanel13.Controls.Add(Me.Label120, 3, 9)
        Me.TableLayoutPanel13.Controls.Add(Me.tbZusatzinformation, 4, 10)
        Me.TableLayoutPanel13.Controls.Add(Me.tbFahrzeugart, 4, 7)
        Me.TableLayoutPanel13.Controls.Add(Me.tbFahrgestellnummer, 1, 7)
        Me.TableLayoutPanel13.Controls.Add(Me.tbType, 4, 5)
        Me.TableLayoutPanel13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel13.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        Me.TableLayoutPanel13.RowCount = 11
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel13.Size = New System.Drawing.Size(1540, 302)
        Me.TableLayoutPanel13.TabIndex = 0
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Location = New System.Drawing.Point(4, 3)
        Me.Label99.Margin = New System.Windows.Forms.Padding(4, 3, 3, 0)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(107, 13)
        Me.Label99.TabIndex = 0
        Me.Label99.Text = "Versicherungssumme"
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Location = New System.Drawing.Point(4, 31)
        Me.Label100.Margin = New System.Windows.Forms.Padding(4, 3, 3, 0)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(73, 13)
        Me.Label100.TabIndex = 0
        Me.Label100.Text = "Prämienzahler"
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Location = New System.Drawing.Point(4, 56)
        Me.Label101.Margin = New System.Windows.Forms.Padding(4, 3, 3, 0)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(109, 13)
        Me.Label101.TabIndex = 0
        Me.Label101.Text = "Versicherungsnehmer"
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(4, 81)
        Me.Label102.Margin = New System.Windows.Forms.Padding(4, 3, 3, 0)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(39, 13)
        Me.Label102.TabIndex = 0
        Me.Label102.Text = "Makler"
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Location = New System.Drawing.Point(4, 106)
        Me.Label103.Margin = New System.Windows.Forms.Padding(4, 3, 3, 0)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(83, 13)
        Me.Label103.TabIndex = 0
        Me.Label103.Text = "Inventarnummer"
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Location = New System.Drawing.Point(456, 3)
        Me.Label104.Margin = New System.Windows.Forms.Padding(4, 3, 3, 0)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(39, 13)
        Me.Label104.TabIndex = 0
        Me.Label104.Text = "Prämie"
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Location = New System.Drawing.Point(456, 31)
        Me.Label105.Margin = New System.Windows.Forms.Padding(4, 3, 3, 0)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(113, 13)
        Me.Label105.TabIndex = 0
        Me.Label105.Text = "Verwaltende Abteilung"
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Location = New System.Drawing.Point(456, 81)
        Me.Label107.Margin = New System.Windows.Forms.Padding(4, 3, 3, 0)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(69, 13)
        Me.Label107.TabIndex = 0
        Me.Label107.Text = "Kennzeichen"
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Location = New System.Drawing.Point(456, 106)
        Me.Label108.Margin = New System.Windows.Forms.Padding(4, 3, 3, 0)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(50, 13)
        Me.Label108.TabIndex = 0
        Me.Label108.Text = "Hubraum"
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Location = New System.Drawing.Point(4, 131)
        Me.Label109.Margin = New System.Windows.Forms.Padding(4, 3, 3, 0)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(25, 13)
        Me.Label109.TabIndex = 0
        Me.Label109.Text = "KW"
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Location = New System.Drawing.Point(4, 156)
        Me.Label110.Margin = New System.Windows.Forms.Padding(4, 3, 3, 0)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(72, 13)
        Me.Label110.TabIndex = 0
        Me.Label110.Text = "Erstzulassung"
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Location = New System.Drawing.Point(456, 131)
        Me.Label111.Margin = New System.Windows.Forms.Padding(4, 3, 3, 0)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(31, 13)
        Me.Label111.TabIndex = 0
        Me.Label111.Text = "Type"
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Location = New System.Drawing.Point(456, 156)
        Me.Label112.Margin = New System.Windows.Forms.Padding(4, 3, 3, 0)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(37, 13)
        Me.Label112.TabIndex = 0
        Me.Label112.Text = "Bonus"
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Location = New System.Drawing.Point(4, 181)
        Me.Label113.Margin = New System.Windows.Forms.Padding(4, 3, 3, 0)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(95, 13)
        Me.Label113.TabIndex = 0
        Me.Label113.Text = "Fahrgestellnummer"
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Location = New System.Drawing.Point(456, 181)
        Me.Label114.Margin = New System.Windows.Forms.Padding(4, 3, 3, 0)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(63, 13)
        Me.Label114.TabIndex = 0
        Me.Label114.Text = "Fahrzeugart"
        '
        'tbVersicherungssumme
        '
        Me.tbVersicherungssumme.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbVersicherungssumme.Location = New System.Drawing.Point(153, 3)
        Me.tbVersicherungssumme.Name = "tbVersicherungssumme"
        Me.tbVersicherungssumme.Size = New System.Drawing.Size(264, 20)
        Me.tbVersicherungssumme.TabIndex = 5
        '
        'FlowLayoutPanel13
        '
        Me.FlowLayoutPanel13.Controls.Add(Me.Label73)
        Me.FlowLayoutPanel13.Controls.Add(Me.cmbVertragsrisiko)
        Me.FlowLayoutPanel13.Controls.Add(Me.picVersicherungsTyp)
        Me.FlowLayoutPanel13.Controls.Add(Me.cmdAddVersTyp)
        Me.FlowLayoutPanel13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel13.Location = New System.Drawing.Point(961, 0)
        Me.FlowLayoutPanel13.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel13.Name = "FlowLayoutPanel13"
        Me.FlowLayoutPanel13.Size = New System.Drawing.Size(579, 28)
        Me.FlowLayoutPanel13.TabIndex = 6
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(3, 5)
        Me.Label73.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(70, 13)
        Me.Label73.TabIndex = 0
        Me.Label73.Text = "Vertragsrisiko"
        '
        'cmbVertragsrisiko
        '
        Me.cmbVertragsrisiko.Bereich = Me.Bereich
        Me.cmbVertragsrisiko.DisplayName = "Vertragsrisiko"
        Me.cmbVertragsrisiko.Location = New System.Drawing.Point(76, 3)
        Me.cmbVertragsrisiko.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.cmbVertragsrisiko.Name = "cmbVertragsrisiko"
        Me.cmbVertragsrisiko.SelValue = ""
        Me.cmbVertragsrisiko.Size = New System.Drawing.Size(200, 21)
        Me.cmbVertragsrisiko.SubBereich = "Vertragsrisiko"
        Me.cmbVertragsrisiko.TabIndex = 2
        '
        'picVersicherungsTyp
        '
        Me.picVersicherungsTyp.Image = My.Resources.Resources.i_edit
        Me.picVersicherungsTyp.Location = New System.Drawing.Point(279, 5)
        Me.picVersicherungsTyp.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.picVersicherungsTyp.Name = "picVersicherungsTyp"
        Me.picVersicherungsTyp.Size = New System.Drawing.Size(25, 18)
        Me.picVersicherungsTyp.TabIndex = 3
        Me.picVersicherungsTyp.TabStop = False
        '
        'cmdAddVersTyp
        '
        Me.cmdAddVersTyp.Image = CType(resources.GetObject("cmdAddVersTyp.Image"), System.Drawing.Image)
        Me.cmdAddVersTyp.Location = New System.Drawing.Point(310, 2)
        Me.cmdAddVersTyp.Margin = New System.Windows.Forms.Padding(3, 2, 3, 3)
        Me.cmdAddVersTyp.Name = "cmdAddVersTyp"
        Me.cmdAddVersTyp.Size = New System.Drawing.Size(34, 23)
        Me.cmdAddVersTyp.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.cmdAddVersTyp, "Versicherungstyp hinzufügen")
        Me.cmdAddVersTyp.UseVisualStyleBackColor = True
        '
        'dgVertragsrisiko
        '
        Me.dgVertragsrisiko.AllowDrop = True
        Me.dgVertragsrisiko.AllowUserToAddRows = False
        Me.dgVertragsrisiko.AllowUserToDeleteRows = False
        Me.dgVertragsrisiko.AllowUserToResizeRows = False
        Me.dgVertragsrisiko.BackgroundColor = System.Drawing.Color.White
        Me.dgVertragsrisiko.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgVertragsrisiko.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgVertragsrisiko.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgVertragsrisiko.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Arial", 9.0!)
        DataGridViewCellStyle14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(35, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(32, Byte), Integer))
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgVertragsrisiko.DefaultCellStyle = DataGridViewCellStyle14
        Me.dgVertragsrisiko.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgVertragsrisiko.EnableHeadersVisualStyles = False
        Me.dgVertragsrisiko.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.dgVertragsrisiko.GridColor = System.Drawing.Color.White
        Me.dgVertragsrisiko.Location = New System.Drawing.Point(961, 28)
        Me.dgVertragsrisiko.Margin = New System.Windows.Forms.Padding(0)
        Me.dgVertragsrisiko.Name = "dgVertragsrisiko"
        Me.dgVertragsrisiko.RowHeadersVisible = False
        Me.dgVertragsrisiko.RowHeadersWidth = 25
        Me.TableLayoutPanel13.SetRowSpan(Me.dgVertragsrisiko, 7)
        Me.dgVertragsrisiko.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgVertragsrisiko.ShowEditingIcon = False
        Me.dgVertragsrisiko.Size = New System.Drawing.Size(579, 175)
        Me.dgVertragsrisiko.TabIndex = 57
        '
        'tbPraemie
        '
        Me.tbPraemie.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbPraemie.Location = New System.Drawing.Point(643, 3)
        Me.tbPraemie.Name = "tbPraemie"
        Me.tbPraemie.Size = New System.Drawing.Size(264, 20)
        Me.tbPraemie.TabIndex = 58
        '
        'tbPraemienzahler
        '
        Me.tbPraemienzahler.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbPraemienzahler.Location = New System.Drawing.Point(153, 31)
        Me.tbPraemienzahler.Name = "tbPraemienzahler"
        Me.tbPraemienzahler.Size = New System.Drawing.Size(264, 20)
        Me.tbPraemienzahler.TabIndex = 59
        '
        'tbVerwaltendeAbt
        '
        Me.tbVerwaltendeAbt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbVerwaltendeAbt.Location = New System.Drawing.Point(643, 31)
        Me.tbVerwaltendeAbt.Name = "tbVerwaltendeAbt"
        Me.tbVerwaltendeAbt.Size = New System.Drawing.Size(264, 20)
        Me.tbVerwaltendeAbt.TabIndex = 59
        '
        'tbVersicherungsnehmer
        '
        Me.tbVersicherungsnehmer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbVersicherungsnehmer.Location = New System.Drawing.Point(153, 56)
        Me.tbVersicherungsnehmer.Name = "tbVersicherungsnehmer"
        Me.tbVersicherungsnehmer.Size = New System.Drawing.Size(264, 20)
        Me.tbVersicherungsnehmer.TabIndex = 59
        '
        'tbMarkler
        '
        Me.tbMarkler.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbMarkler.Location = New System.Drawing.Point(153, 81)
        Me.tbMarkler.Name = "tbMarkler"
        Me.tbMarkler.Size = New System.Drawing.Size(264, 20)
        Me.tbMarkler.TabIndex = 59
        '
        'tbKennzeichen
        '
        Me.tbKennzeichen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbKennzeichen.Location = New System.Drawing.Point(643, 81)
        Me.tbKennzeichen.Name = "tbKennzeichen"
        Me.tbKennzeichen.Size = New System.Drawing.Size(264, 20)
        Me.tbKennzeichen.TabIndex = 59
        '
        'tbInventarnummer
        '
        Me.tbInventarnummer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbInventarnummer.Location = New System.Drawing.Point(153, 106)
        Me.tbInventarnummer.Name = "tbInventarnummer"
        Me.tbInventarnummer.Size = New System.Drawing.Size(264, 20)
        Me.tbInventarnummer.TabIndex = 59
        '
        'tbHubraum
        '
        Me.tbHubraum.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbHubraum.Location = New System.Drawing.Point(643, 106)
        Me.tbHubraum.Name = "tbHubraum"
        Me.tbHubraum.Size = New System.Drawing.Size(264, 20)
        Me.tbHubraum.TabIndex = 59
        '
        'tbKW
        '
        Me.tbKW.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbKW.Location = New System.Drawing.Point(153, 131)
        Me.tbKW.Name = "tbKW"
        Me.tbKW.Size = New System.Drawing.Size(264, 20)
        Me.tbKW.TabIndex = 59
        '
        'tbBonus
        '
        Me.tbBonus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbBonus.Location = New System.Drawing.Point(643, 156)
        Me.tbBonus.Name = "tbBonus"
        Me.tbBonus.Size = New System.Drawing.Size(264, 20)
        Me.tbBonus.TabIndex = 59
        '
        'dtpAbmeldung
        '
        Me.dtpAbmeldung.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpAbmeldung.Location = New System.Drawing.Point(643, 231)
        Me.dtpAbmeldung.Name = "dtpAbmeldung"
        Me.dtpAbmeldung.ShowCheckBox = True
        Me.dtpAbmeldung.Size = New System.Drawing.Size(100, 20)
        Me.dtpAbmeldung.TabIndex = 60
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.Location = New System.Drawing.Point(4, 206)
        Me.Label115.Margin = New System.Windows.Forms.Padding(4, 3, 3, 0)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(61, 13)
        Me.Label115.TabIndex = 0
        Me.Label115.Text = "KFZ Steuer"
        '
        'dtpErstzulassung
        '
        Me.dtpErstzulassung.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpErstzulassung.Location = New System.Drawing.Point(153, 156)
        Me.dtpErstzulassung.Name = "dtpErstzulassung"
        Me.dtpErstzulassung.ShowCheckBox = True
        Me.dtpErstzulassung.Size = New System.Drawing.Size(100, 20)
        Me.dtpErstzulassung.TabIndex = 60
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.Location = New System.Drawing.Point(4, 231)
        Me.Label116.Margin = New System.Windows.Forms.Padding(4, 3, 3, 0)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(60, 13)
        Me.Label116.TabIndex = 0
        Me.Label116.Text = "Anmeldung"
        '
        'dtpAnmeldung
        '
        Me.dtpAnmeldung.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpAnmeldung.Location = New System.Drawing.Point(153, 231)
        Me.dtpAnmeldung.Name = "dtpAnmeldung"
        Me.dtpAnmeldung.ShowCheckBox = True
        Me.dtpAnmeldung.Size = New System.Drawing.Size(100, 20)
        Me.dtpAnmeldung.TabIndex = 60
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.Location = New System.Drawing.Point(456, 56)
        Me.Label118.Margin = New System.Windows.Forms.Padding(4, 3, 3, 0)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(99, 13)
        Me.Label118.TabIndex = 0
        Me.Label118.Text = "Versichertes Objekt"
        '
        'tbVersichertesObjekt
        '
        Me.tbVersichertesObjekt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbVersichertesObjekt.Location = New System.Drawing.Point(643, 56)
        Me.tbVersichertesObjekt.Name = "tbVersichertesObjekt"
        Me.tbVersichertesObjekt.Size = New System.Drawing.Size(264, 20)
        Me.tbVersichertesObjekt.TabIndex = 61
        '
        'tbGesamtbetrag
        '
        Me.tbGesamtbetrag.Location = New System.Drawing.Point(643, 206)
        Me.tbGesamtbetrag.Name = "tbGesamtbetrag"
        Me.tbGesamtbetrag.Size = New System.Drawing.Size(194, 20)
        Me.tbGesamtbetrag.TabIndex = 59
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.Location = New System.Drawing.Point(456, 206)
        Me.Label119.Margin = New System.Windows.Forms.Padding(4, 3, 3, 0)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(73, 13)
        Me.Label119.TabIndex = 0
        Me.Label119.Text = "Gesamtbetrag"
        '
        'tbKFZSteuer
        '
        Me.tbKFZSteuer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbKFZSteuer.Location = New System.Drawing.Point(153, 206)
        Me.tbKFZSteuer.Name = "tbKFZSteuer"
        Me.tbKFZSteuer.Size = New System.Drawing.Size(264, 20)
        Me.tbKFZSteuer.TabIndex = 62
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Location = New System.Drawing.Point(4, 256)
        Me.Label106.Margin = New System.Windows.Forms.Padding(4, 3, 3, 0)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(63, 13)
        Me.Label106.TabIndex = 0
        Me.Label106.Text = "Ummeldung"
        '
        'dtpUmmeldung
        '
        Me.dtpUmmeldung.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpUmmeldung.Location = New System.Drawing.Point(153, 256)
        Me.dtpUmmeldung.Name = "dtpUmmeldung"
        Me.dtpUmmeldung.ShowCheckBox = True
        Me.dtpUmmeldung.Size = New System.Drawing.Size(100, 20)
        Me.dtpUmmeldung.TabIndex = 60
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Location = New System.Drawing.Point(456, 256)
        Me.Label98.Margin = New System.Windows.Forms.Padding(4, 3, 3, 0)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(90, 13)
        Me.Label98.TabIndex = 0
        Me.Label98.Text = "Zusatzinformation"
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.Location = New System.Drawing.Point(456, 231)
        Me.Label120.Margin = New System.Windows.Forms.Padding(4, 3, 3, 0)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(60, 13)
        Me.Label120.TabIndex = 0
        Me.Label120.Text = "Abmeldung"
        '
        'tbZusatzinformation
        '
        Me.tbZusatzinformation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbZusatzinformation.Location = New System.Drawing.Point(643, 256)
        Me.tbZusatzinformation.Name = "tbZusatzinformation"
        Me.tbZusatzinformation.Size = New System.Drawing.Size(264, 20)
        Me.tbZusatzinformation.TabIndex = 63
        '
        'tbFahrzeugart
        '
        Me.tbFahrzeugart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbFahrzeugart.Location = New System.Drawing.Point(643, 181)
        Me.tbFahrzeugart.Name = "tbFahrzeugart"
        Me.tbFahrzeugart.Size = New System.Drawing.Size(264, 20)
        Me.tbFahrzeugart.TabIndex = 59
        '
        'tbFahrgestellnummer
        '
        Me.tbFahrgestellnummer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbFahrgestellnummer.Location = New System.Drawing.Point(153, 181)
        Me.tbFahrgestellnummer.Name = "tbFahrgestellnummer"
        Me.tbFahrgestellnummer.Size = New System.Drawing.Size(264, 20)
        Me.tbFahrgestellnummer.TabIndex = 64
        '
        'tbType
        '
        Me.tbType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbType.Location = New System.Drawing.Point(643, 131)
        Me.tbType.Name = "tbType"
        Me.tbType.Size = New System.Drawing.Size(264, 20)
        Me.tbType.TabIndex = 65
        '
        'TabAnlagen
        '
        Me.TabAnlagen.BackColor = System.Drawing.Color.White
        Me.TabAnlagen.Controls.Add(Me.TableLayoutPanel15)
        Me.TabAnlagen.Location = New System.Drawing.Point(4, 22)
        Me.TabAnlagen.Name = "TabAnlagen"
        Me.TabAnlagen.Padding = New System.Windows.Forms.Padding(3)
        Me.TabAnlagen.Size = New System.Drawing.Size(1546, 308)
        Me.TabAnlagen.TabIndex = 15
        Me.TabAnlagen.Text = "Anlagenzuweisungen"
        '
        'TableLayoutPanel15
        '
        Me.TableLayoutPanel15.ColumnCount = 2
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel15.Controls.Add(Me.dgAnlagenzuw, 0, 1)
        Me.TableLayoutPanel15.Controls.Add(Me.Label78, 0, 0)
        Me.TableLayoutPanel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel15.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        Me.TableLayoutPanel15.RowCount = 2
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel15.Size = New System.Drawing.Size(1540, 302)
        Me.TableLayoutPanel15.TabIndex = 39
        '
        'dgAnlagenzuw
        '
        Me.dgAnlagenzuw.AllowUserToAddRows = False
        Me.dgAnlagenzuw.AllowUserToDeleteRows = False
        Me.dgAnlagenzuw.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.dgAnlagenzuw.BackgroundColor = System.Drawing.Color.White
        Me.dgAnlagenzuw.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgAnlagenzuw.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgAnlagenzuw.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgAnlagenzuw.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TableLayoutPanel15.SetColumnSpan(Me.dgAnlagenzuw, 2)
        Me.dgAnlagenzuw.ContextMenuStrip = Me.cmsAnlagen
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Arial", 9.0!)
        DataGridViewCellStyle15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(35, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(32, Byte), Integer))
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgAnlagenzuw.DefaultCellStyle = DataGridViewCellStyle15
        Me.dgAnlagenzuw.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgAnlagenzuw.EnableHeadersVisualStyles = False
        Me.dgAnlagenzuw.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.dgAnlagenzuw.GridColor = System.Drawing.Color.White
        Me.dgAnlagenzuw.Location = New System.Drawing.Point(0, 30)
        Me.dgAnlagenzuw.Margin = New System.Windows.Forms.Padding(0)
        Me.dgAnlagenzuw.MultiSelect = False
        Me.dgAnlagenzuw.Name = "dgAnlagenzuw"
        Me.dgAnlagenzuw.RowHeadersVisible = False
        Me.dgAnlagenzuw.RowHeadersWidth = 25
        Me.dgAnlagenzuw.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgAnlagenzuw.ShowEditingIcon = False
        Me.dgAnlagenzuw.Size = New System.Drawing.Size(1540, 272)
        Me.dgAnlagenzuw.TabIndex = 40
        '
        'cmsAnlagen
        '
        Me.cmsAnlagen.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.cmsAnlagen.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsZoomAnlage})
        Me.cmsAnlagen.Name = "cmsAnlagen"
        Me.cmsAnlagen.Size = New System.Drawing.Size(299, 34)
        '
        'cmsZoomAnlage
        '
        Me.cmsZoomAnlage.Image = CType(resources.GetObject("cmsZoomAnlage.Image"), System.Drawing.Image)
        Me.cmsZoomAnlage.Name = "cmsZoomAnlage"
        Me.cmsZoomAnlage.Size = New System.Drawing.Size(298, 30)
        Me.cmsZoomAnlage.Text = "Element im Anlagenmanagement öffnen"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(3, 5)
        Me.Label78.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(111, 13)
        Me.Label78.TabIndex = 39
        Me.Label78.Text = "zugewiesene Anlagen"
        '
        'TabLiegzuw
        '
        Me.TabLiegzuw.BackColor = System.Drawing.Color.White
        Me.TabLiegzuw.Controls.Add(Me.TableLayoutPanel16)
        Me.TabLiegzuw.Location = New System.Drawing.Point(4, 22)
        Me.TabLiegzuw.Name = "TabLiegzuw"
        Me.TabLiegzuw.Padding = New System.Windows.Forms.Padding(3)
        Me.TabLiegzuw.Size = New System.Drawing.Size(1546, 308)
        Me.TabLiegzuw.TabIndex = 16
        Me.TabLiegzuw.Text = "zusätzliche Liegenschaftszuweisungen"
        '
        'TableLayoutPanel16
        '
        Me.TableLayoutPanel16.ColumnCount = 2
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 51.53061!))
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 48.46939!))
        Me.TableLayoutPanel16.Controls.Add(Me.dgZusLiegenschaft, 0, 1)
        Me.TableLayoutPanel16.Controls.Add(Me.FlowLayoutPanel19, 0, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.dgfilterZusLiegenschaft, 1, 0)
        Me.TableLayoutPanel16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel16.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel16.Name = "TableLayoutPanel16"
        Me.TableLayoutPanel16.RowCount = 2
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel16.Size = New System.Drawing.Size(1540, 302)
        Me.TableLayoutPanel16.TabIndex = 0
        '
        'dgZusLiegenschaft
        '
        Me.dgZusLiegenschaft.AllowUserToAddRows = False
        Me.dgZusLiegenschaft.AllowUserToDeleteRows = False
        Me.dgZusLiegenschaft.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.dgZusLiegenschaft.BackgroundColor = System.Drawing.Color.White
        Me.dgZusLiegenschaft.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgZusLiegenschaft.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgZusLiegenschaft.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgZusLiegenschaft.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TableLayoutPanel16.SetColumnSpan(Me.dgZusLiegenschaft, 2)
        Me.dgZusLiegenschaft.ContextMenuStrip = Me.cmsZusLiegenschaft
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Arial", 9.0!)
        DataGridViewCellStyle16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(35, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(32, Byte), Integer))
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgZusLiegenschaft.DefaultCellStyle = DataGridViewCellStyle16
        Me.dgZusLiegenschaft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgZusLiegenschaft.EnableHeadersVisualStyles = False
        Me.dgZusLiegenschaft.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.dgZusLiegenschaft.GridColor = System.Drawing.Color.White
        Me.dgZusLiegenschaft.Location = New System.Drawing.Point(0, 30)
        Me.dgZusLiegenschaft.Margin = New System.Windows.Forms.Padding(0)
        Me.dgZusLiegenschaft.Name = "dgZusLiegenschaft"
        Me.dgZusLiegenschaft.RowHeadersVisible = False
        Me.dgZusLiegenschaft.RowHeadersWidth = 25
        Me.dgZusLiegenschaft.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgZusLiegenschaft.ShowEditingIcon = False
        Me.dgZusLiegenschaft.Size = New System.Drawing.Size(1540, 272)
        Me.dgZusLiegenschaft.TabIndex = 41
        '
        'cmsZusLiegenschaft
        '
        Me.cmsZusLiegenschaft.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDeleteZuwZusLiegenschaft})
        Me.cmsZusLiegenschaft.Name = "cmsZusLiegenschaft"
        Me.cmsZusLiegenschaft.Size = New System.Drawing.Size(177, 26)
        '
        'mnuDeleteZuwZusLiegenschaft
        '
        Me.mnuDeleteZuwZusLiegenschaft.Name = "mnuDeleteZuwZusLiegenschaft"
        Me.mnuDeleteZuwZusLiegenschaft.Size = New System.Drawing.Size(176, 22)
        Me.mnuDeleteZuwZusLiegenschaft.Text = "Zuweisung löschen"
        '
        'FlowLayoutPanel19
        '
        Me.FlowLayoutPanel19.Controls.Add(Me.cmbZusaetzlicheLiegenschaft)
        Me.FlowLayoutPanel19.Controls.Add(Me.cmdAddLiegenschaft)
        Me.FlowLayoutPanel19.Controls.Add(Me.cmdSearchLiegenschaft)
        Me.FlowLayoutPanel19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel19.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanel19.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel19.Name = "FlowLayoutPanel19"
        Me.FlowLayoutPanel19.Size = New System.Drawing.Size(793, 30)
        Me.FlowLayoutPanel19.TabIndex = 43
        '
        'cmbZusaetzlicheLiegenschaft
        '
        Me.cmbZusaetzlicheLiegenschaft.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbZusaetzlicheLiegenschaft.FormattingEnabled = True
        Me.cmbZusaetzlicheLiegenschaft.Location = New System.Drawing.Point(3, 3)
        Me.cmbZusaetzlicheLiegenschaft.Name = "cmbZusaetzlicheLiegenschaft"
        Me.cmbZusaetzlicheLiegenschaft.Size = New System.Drawing.Size(351, 21)
        Me.cmbZusaetzlicheLiegenschaft.TabIndex = 42
        '
        'cmdAddLiegenschaft
        '
        Me.cmdAddLiegenschaft.Image = CType(resources.GetObject("cmdAddLiegenschaft.Image"), System.Drawing.Image)
        Me.cmdAddLiegenschaft.Location = New System.Drawing.Point(360, 3)
        Me.cmdAddLiegenschaft.Name = "cmdAddLiegenschaft"
        Me.cmdAddLiegenschaft.Size = New System.Drawing.Size(41, 23)
        Me.cmdAddLiegenschaft.TabIndex = 43
        Me.ToolTip1.SetToolTip(Me.cmdAddLiegenschaft, "Liegenschaft hinzufügen")
        Me.cmdAddLiegenschaft.UseVisualStyleBackColor = True
        '
        'cmdSearchLiegenschaft
        '
        Me.cmdSearchLiegenschaft.Image = CType(resources.GetObject("cmdSearchLiegenschaft.Image"), System.Drawing.Image)
        Me.cmdSearchLiegenschaft.Location = New System.Drawing.Point(407, 3)
        Me.cmdSearchLiegenschaft.Name = "cmdSearchLiegenschaft"
        Me.cmdSearchLiegenschaft.Size = New System.Drawing.Size(40, 23)
        Me.cmdSearchLiegenschaft.TabIndex = 44
        Me.ToolTip1.SetToolTip(Me.cmdSearchLiegenschaft, "Liegenschaft auswählen")
        Me.cmdSearchLiegenschaft.UseVisualStyleBackColor = True
        '
        'dgfilterZusLiegenschaft
        '
        Me.dgfilterZusLiegenschaft.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgfilterZusLiegenschaft.Datagrid = Me.dgZusLiegenschaft
        Me.dgfilterZusLiegenschaft.ExcludeColumns = New String(-1) {}
        Me.dgfilterZusLiegenschaft.FilterDelay = 500
        Me.dgfilterZusLiegenschaft.FilterLabel = Nothing
        Me.dgfilterZusLiegenschaft.FilterPrefix = Nothing
        Me.dgfilterZusLiegenschaft.FilterPrefixOr = False
        Me.dgfilterZusLiegenschaft.Location = New System.Drawing.Point(1263, 3)
        Me.dgfilterZusLiegenschaft.ManualFilter = Nothing
        Me.dgfilterZusLiegenschaft.ManualFilterOr = False
        Me.dgfilterZusLiegenschaft.MinimumSize = New System.Drawing.Size(0, 22)
        Me.dgfilterZusLiegenschaft.Name = "dgfilterZusLiegenschaft"
        Me.dgfilterZusLiegenschaft.SetFiltertext = ""
        Me.dgfilterZusLiegenschaft.Size = New System.Drawing.Size(274, 24)
        Me.dgfilterZusLiegenschaft.TabIndex = 44
        '
        'TabVersicherungen
        '
        Me.TabVersicherungen.BackColor = System.Drawing.Color.White
        Me.TabVersicherungen.Controls.Add(Me.TableLayoutPanel19)
        Me.TabVersicherungen.Location = New System.Drawing.Point(4, 22)
        Me.TabVersicherungen.Name = "TabVersicherungen"
        Me.TabVersicherungen.Size = New System.Drawing.Size(1546, 308)
        Me.TabVersicherungen.TabIndex = 19
        Me.TabVersicherungen.Text = "Versicherung"
        '
        'TableLayoutPanel19
        '
        Me.TableLayoutPanel19.ColumnCount = 2
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 140.0!))
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel19.Controls.Add(Me.cmdSaveVersicherung, 1, 8)
        Me.TableLayoutPanel19.Controls.Add(Me.LinkLabel3, 0, 8)
        Me.TableLayoutPanel19.Controls.Add(Me.tbVersicherungPolizze, 1, 2)
        Me.TableLayoutPanel19.Controls.Add(Me.tbVersicherungArt, 1, 1)
        Me.TableLayoutPanel19.Controls.Add(Me.Label167, 0, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.Label162, 0, 7)
        Me.TableLayoutPanel19.Controls.Add(Me.Label161, 0, 5)
        Me.TableLayoutPanel19.Controls.Add(Me.Label95, 0, 4)
        Me.TableLayoutPanel19.Controls.Add(Me.Label93, 0, 3)
        Me.TableLayoutPanel19.Controls.Add(Me.Label163, 0, 2)
        Me.TableLayoutPanel19.Controls.Add(Me.Label164, 0, 1)
        Me.TableLayoutPanel19.Controls.Add(Me.tbVersicherungKategorie, 1, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.Label168, 0, 6)
        Me.TableLayoutPanel19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel19.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel19.Name = "TableLayoutPanel19"
        Me.TableLayoutPanel19.RowCount = 9
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel19.Size = New System.Drawing.Size(1546, 308)
        Me.TableLayoutPanel19.TabIndex = 0
        '
        'cmdSaveVersicherung
        '
        Me.cmdSaveVersicherung.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSaveVersicherung.Enabled = False
        Me.cmdSaveVersicherung.Image = CType(resources.GetObject("cmdSaveVersicherung.Image"), System.Drawing.Image)
        Me.cmdSaveVersicherung.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSaveVersicherung.Location = New System.Drawing.Point(1459, 282)
        Me.cmdSaveVersicherung.Name = "cmdSaveVersicherung"
        Me.cmdSaveVersicherung.Size = New System.Drawing.Size(84, 23)
        Me.cmdSaveVersicherung.TabIndex = 13
        Me.cmdSaveVersicherung.Text = "Speichern"
        Me.cmdSaveVersicherung.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdSaveVersicherung.UseVisualStyleBackColor = True
        Me.cmdSaveVersicherung.Visible = False
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Location = New System.Drawing.Point(3, 243)
        Me.LinkLabel3.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(111, 13)
        Me.LinkLabel3.TabIndex = 10
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "Dokument hinzufügen"
        '
        'tbVersicherungPolizze
        '
        Me.tbVersicherungPolizze.Location = New System.Drawing.Point(143, 63)
        Me.tbVersicherungPolizze.Name = "tbVersicherungPolizze"
        Me.tbVersicherungPolizze.Size = New System.Drawing.Size(175, 20)
        Me.tbVersicherungPolizze.TabIndex = 9
        '
        'tbVersicherungArt
        '
        Me.tbVersicherungArt.Location = New System.Drawing.Point(143, 33)
        Me.tbVersicherungArt.Name = "tbVersicherungArt"
        Me.tbVersicherungArt.Size = New System.Drawing.Size(175, 20)
        Me.tbVersicherungArt.TabIndex = 8
        '
        'Label167
        '
        Me.Label167.AutoSize = True
        Me.Label167.Location = New System.Drawing.Point(3, 5)
        Me.Label167.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label167.Name = "Label167"
        Me.Label167.Size = New System.Drawing.Size(52, 13)
        Me.Label167.TabIndex = 6
        Me.Label167.Text = "Kategorie"
        '
        'Label162
        '
        Me.Label162.AutoSize = True
        Me.Label162.Location = New System.Drawing.Point(3, 215)
        Me.Label162.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label162.Name = "Label162"
        Me.Label162.Size = New System.Drawing.Size(103, 13)
        Me.Label162.TabIndex = 3
        Me.Label162.Text = "Versicherungsfläche"
        '
        'Label161
        '
        Me.Label161.AutoSize = True
        Me.Label161.Location = New System.Drawing.Point(3, 155)
        Me.Label161.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label161.Name = "Label161"
        Me.Label161.Size = New System.Drawing.Size(44, 13)
        Me.Label161.TabIndex = 2
        Me.Label161.Text = "Abgang"
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Location = New System.Drawing.Point(3, 125)
        Me.Label95.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(44, 13)
        Me.Label95.TabIndex = 1
        Me.Label95.Text = "Zugang"
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Location = New System.Drawing.Point(3, 95)
        Me.Label93.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(94, 13)
        Me.Label93.TabIndex = 0
        Me.Label93.Text = "Versicherungswert"
        '
        'Label163
        '
        Me.Label163.AutoSize = True
        Me.Label163.Location = New System.Drawing.Point(3, 65)
        Me.Label163.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label163.Name = "Label163"
        Me.Label163.Size = New System.Drawing.Size(40, 13)
        Me.Label163.TabIndex = 4
        Me.Label163.Text = "Polizze"
        '
        'Label164
        '
        Me.Label164.AutoSize = True
        Me.Label164.Location = New System.Drawing.Point(3, 35)
        Me.Label164.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label164.Name = "Label164"
        Me.Label164.Size = New System.Drawing.Size(81, 13)
        Me.Label164.TabIndex = 5
        Me.Label164.Text = "Zahlende Stelle"
        '
        'tbVersicherungKategorie
        '
        Me.tbVersicherungKategorie.Location = New System.Drawing.Point(143, 3)
        Me.tbVersicherungKategorie.Name = "tbVersicherungKategorie"
        Me.tbVersicherungKategorie.Size = New System.Drawing.Size(175, 20)
        Me.tbVersicherungKategorie.TabIndex = 7
        '
        'Label168
        '
        Me.Label168.AutoSize = True
        Me.Label168.Location = New System.Drawing.Point(3, 185)
        Me.Label168.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label168.Name = "Label168"
        Me.Label168.Size = New System.Drawing.Size(102, 13)
        Me.Label168.TabIndex = 11
        Me.Label168.Text = "Investitionsdeckung"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ErrorProvider1.ContainerControl = Me
        '
        'lbAnteileGB
        '
        Me.lbAnteileGB.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbAnteileGB.AutoSize = True
        Me.lbAnteileGB.Location = New System.Drawing.Point(971, 30)
        Me.lbAnteileGB.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.lbAnteileGB.Name = "lbAnteileGB"
        Me.lbAnteileGB.Size = New System.Drawing.Size(57, 13)
        Me.lbAnteileGB.TabIndex = 23
        Me.lbAnteileGB.Text = "Anteile GB"
        '
        'tbAnteileGB
        '
        Me.tbAnteileGB.Location = New System.Drawing.Point(1034, 28)
        Me.tbAnteileGB.Name = "tbAnteileGB"
        Me.tbAnteileGB.Size = New System.Drawing.Size(233, 20)
        Me.tbAnteileGB.TabIndex = 24
        '
        'ucVertragDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.TaBControl1)
        Me.MinimumSize = New System.Drawing.Size(0, 365)
        Me.Name = "ucVertragDetail"
        Me.Size = New System.Drawing.Size(1560, 373)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.cmsVertragstyp.ResumeLayout(False)
        Me.TabBemerkung.ResumeLayout(False)
        Me.TabBemerkung.PerformLayout()
        Me.TabDokumente.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.dgDokumente, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel6.ResumeLayout(False)
        Me.FlowLayoutPanel6.PerformLayout()
        Me.FlowLayoutPanel8.ResumeLayout(False)
        Me.FlowLayoutPanel8.PerformLayout()
        Me.TabAuftragnehmer.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.dgAnsprechpartner, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabDaten.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.FlowLayoutPanel3.ResumeLayout(False)
        Me.FlowLayoutPanel4.ResumeLayout(False)
        Me.FlowLayoutPanel4.PerformLayout()
        Me.FlowLayoutPanel5.ResumeLayout(False)
        Me.FlowLayoutPanel5.PerformLayout()
        Me.FlowLayoutPanel10.ResumeLayout(False)
        Me.FlowLayoutPanel10.PerformLayout()
        Me.FlowLayoutPanel14.ResumeLayout(False)
        CType(Me.NumUpDownLaufzeit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel12.ResumeLayout(False)
        Me.FlowLayoutPanel12.PerformLayout()
        Me.FlowLayoutPanel15.ResumeLayout(False)
        Me.FlowLayoutPanel15.PerformLayout()
        Me.FlowLayoutPanel23.ResumeLayout(False)
        Me.FlowLayoutPanel23.PerformLayout()
        Me.FlowLayoutPanel24.ResumeLayout(False)
        Me.FlowLayoutPanel24.PerformLayout()
        CType(Me.picKundmachung, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TaBControl1.ResumeLayout(False)
        Me.tabUebersicht.ResumeLayout(False)
        Me.TableLayoutPanel18.ResumeLayout(False)
        Me.TableLayoutPanel18.PerformLayout()
        Me.FlowLayoutPanel25.ResumeLayout(False)
        Me.FlowLayoutPanel25.PerformLayout()
        Me.FlowLayoutPanel26.ResumeLayout(False)
        CType(Me.NumUpDownLaufzeitUebersicht, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabZusatz.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        CType(Me.NumUpdDownKuendigungWann, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel16.ResumeLayout(False)
        Me.FlowLayoutPanel16.PerformLayout()
        Me.FlowLayoutPanel22.ResumeLayout(False)
        Me.FlowLayoutPanel22.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.TableLayoutPanel20.ResumeLayout(False)
        Me.TableLayoutPanel20.PerformLayout()
        CType(Me.nudBankgarantieHoehe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabAuftraggeber.ResumeLayout(False)
        Me.TableLayoutPanel17.ResumeLayout(False)
        Me.TableLayoutPanel17.PerformLayout()
        CType(Me.dgAnsprechpartnerGeber, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabOptionZiehen.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.dgOption, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        Me.TabVertraege.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.FlowLayoutPanel7.ResumeLayout(False)
        Me.FlowLayoutPanel7.PerformLayout()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.dgVertrag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel9.ResumeLayout(False)
        Me.FlowLayoutPanel9.PerformLayout()
        Me.TabAuflagen.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.FlowLayoutPanel11.ResumeLayout(False)
        Me.FlowLayoutPanel11.PerformLayout()
        CType(Me.dgAuftraege, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabMiete.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        Me.TabMieteZusatz.ResumeLayout(False)
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.TableLayoutPanel14.ResumeLayout(False)
        Me.TableLayoutPanel14.PerformLayout()
        CType(Me.nUpDownMonatUeberpruefung, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel18.ResumeLayout(False)
        Me.FlowLayoutPanel18.PerformLayout()
        CType(Me.nUpDownJahr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUpDownMonat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel20.ResumeLayout(False)
        CType(Me.NumUpdSteigerung, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel21.ResumeLayout(False)
        Me.FlowLayoutPanel21.PerformLayout()
        Me.FlowLayoutPanel17.ResumeLayout(False)
        Me.FlowLayoutPanel17.PerformLayout()
        Me.TabBetriebskosten.ResumeLayout(False)
        Me.TableLayoutPanel12.ResumeLayout(False)
        Me.TableLayoutPanel12.PerformLayout()
        Me.FlowLayoutPanel28.ResumeLayout(False)
        Me.FlowLayoutPanel28.PerformLayout()
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel11.PerformLayout()
        Me.TabVersicherung.ResumeLayout(False)
        Me.TableLayoutPanel13.ResumeLayout(False)
        Me.TableLayoutPanel13.PerformLayout()
        Me.FlowLayoutPanel13.ResumeLayout(False)
        Me.FlowLayoutPanel13.PerformLayout()
        CType(Me.picVersicherungsTyp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgVertragsrisiko, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabAnlagen.ResumeLayout(False)
        Me.TableLayoutPanel15.ResumeLayout(False)
        Me.TableLayoutPanel15.PerformLayout()
        CType(Me.dgAnlagenzuw, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsAnlagen.ResumeLayout(False)
        Me.TabLiegzuw.ResumeLayout(False)
        Me.TableLayoutPanel16.ResumeLayout(False)
        CType(Me.dgZusLiegenschaft, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsZusLiegenschaft.ResumeLayout(False)
        Me.FlowLayoutPanel19.ResumeLayout(False)
        Me.TabVersicherungen.ResumeLayout(False)
        Me.TableLayoutPanel19.ResumeLayout(False)
        Me.TableLayoutPanel19.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub


End Class
