<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucAuftragnehmer
    Inherits System.Windows.Forms.UserControl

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
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.tbFirma = New System.Windows.Forms.TextBox()
        Me.tbAdresse = New System.Windows.Forms.TextBox()
        Me.tbTelefonnr = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.cbAuftragnehmer = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.tbFaxnr = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.tbEmail = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.tbFirmenbuchnr = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.tbUIDNr = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.tbReferenznr = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.tbAranr = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.tbAnsprechperson1 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.tbMobil1 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.tbEmail1 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.tbAnmerkung1 = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.tbAnsprechperson2 = New System.Windows.Forms.TextBox()
        Me.tbMobil2 = New System.Windows.Forms.TextBox()
        Me.tbEmail2 = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.tbAnmerkung2 = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 180.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 420.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 244.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 256.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label12, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label13, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label14, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.tbFirma, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.tbAdresse, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.tbTelefonnr, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label29, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cbAuftragnehmer, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label15, 2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.tbFaxnr, 3, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label16, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.tbEmail, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Label17, 2, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.tbFirmenbuchnr, 3, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Label18, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.tbUIDNr, 1, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Label19, 2, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.tbReferenznr, 3, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Label20, 0, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.tbAranr, 1, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.Label21, 0, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.tbAnsprechperson1, 1, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.Label22, 0, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.tbMobil1, 1, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.Label23, 2, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.tbEmail1, 3, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.Label24, 0, 9)
        Me.TableLayoutPanel2.Controls.Add(Me.tbAnmerkung1, 1, 9)
        Me.TableLayoutPanel2.Controls.Add(Me.Label25, 0, 10)
        Me.TableLayoutPanel2.Controls.Add(Me.Label26, 0, 11)
        Me.TableLayoutPanel2.Controls.Add(Me.Label27, 2, 11)
        Me.TableLayoutPanel2.Controls.Add(Me.tbAnsprechperson2, 1, 10)
        Me.TableLayoutPanel2.Controls.Add(Me.tbMobil2, 1, 11)
        Me.TableLayoutPanel2.Controls.Add(Me.tbEmail2, 3, 11)
        Me.TableLayoutPanel2.Controls.Add(Me.Label28, 0, 12)
        Me.TableLayoutPanel2.Controls.Add(Me.tbAnmerkung2, 1, 12)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(4, 5)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 13
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 46.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(1101, 518)
        Me.TableLayoutPanel2.TabIndex = 3
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(4, 54)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 8, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(98, 20)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Firmenname"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(4, 92)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 8, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(68, 20)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Adresse"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(4, 130)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 8, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(120, 20)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Telefonnummer"
        '
        'tbFirma
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.tbFirma, 2)
        Me.tbFirma.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbFirma.Location = New System.Drawing.Point(184, 51)
        Me.tbFirma.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tbFirma.MaxLength = 150
        Me.tbFirma.Name = "tbFirma"
        Me.tbFirma.Size = New System.Drawing.Size(656, 26)
        Me.tbFirma.TabIndex = 0
        '
        'tbAdresse
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.tbAdresse, 2)
        Me.tbAdresse.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbAdresse.Location = New System.Drawing.Point(184, 89)
        Me.tbAdresse.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tbAdresse.MaxLength = 250
        Me.tbAdresse.Name = "tbAdresse"
        Me.tbAdresse.Size = New System.Drawing.Size(656, 26)
        Me.tbAdresse.TabIndex = 1
        '
        'tbTelefonnr
        '
        Me.tbTelefonnr.Location = New System.Drawing.Point(184, 127)
        Me.tbTelefonnr.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tbTelefonnr.MaxLength = 50
        Me.tbTelefonnr.Name = "tbTelefonnr"
        Me.tbTelefonnr.Size = New System.Drawing.Size(211, 26)
        Me.tbTelefonnr.TabIndex = 2
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(4, 8)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 8, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(116, 20)
        Me.Label29.TabIndex = 32
        Me.Label29.Text = "Auftragnehmer"
        '
        'cbAuftragnehmer
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.cbAuftragnehmer, 2)
        Me.cbAuftragnehmer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAuftragnehmer.FormattingEnabled = True
        Me.cbAuftragnehmer.Location = New System.Drawing.Point(184, 5)
        Me.cbAuftragnehmer.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cbAuftragnehmer.Name = "cbAuftragnehmer"
        Me.cbAuftragnehmer.Size = New System.Drawing.Size(654, 28)
        Me.cbAuftragnehmer.TabIndex = 33
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(604, 130)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 8, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(93, 20)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Faxnummer"
        '
        'tbFaxnr
        '
        Me.tbFaxnr.Location = New System.Drawing.Point(848, 127)
        Me.tbFaxnr.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tbFaxnr.MaxLength = 50
        Me.tbFaxnr.Name = "tbFaxnr"
        Me.tbFaxnr.Size = New System.Drawing.Size(211, 26)
        Me.tbFaxnr.TabIndex = 3
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(4, 168)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 8, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(116, 20)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "E-Mail Adresse"
        '
        'tbEmail
        '
        Me.tbEmail.Location = New System.Drawing.Point(184, 165)
        Me.tbEmail.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tbEmail.MaxLength = 50
        Me.tbEmail.Name = "tbEmail"
        Me.tbEmail.Size = New System.Drawing.Size(211, 26)
        Me.tbEmail.TabIndex = 4
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(604, 168)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 8, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(151, 20)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "Firmenbuchnummer"
        '
        'tbFirmenbuchnr
        '
        Me.tbFirmenbuchnr.Location = New System.Drawing.Point(848, 165)
        Me.tbFirmenbuchnr.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tbFirmenbuchnr.MaxLength = 50
        Me.tbFirmenbuchnr.Name = "tbFirmenbuchnr"
        Me.tbFirmenbuchnr.Size = New System.Drawing.Size(211, 26)
        Me.tbFirmenbuchnr.TabIndex = 5
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(4, 206)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 8, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(103, 20)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "UID-Nummer"
        '
        'tbUIDNr
        '
        Me.tbUIDNr.Location = New System.Drawing.Point(184, 203)
        Me.tbUIDNr.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tbUIDNr.MaxLength = 50
        Me.tbUIDNr.Name = "tbUIDNr"
        Me.tbUIDNr.Size = New System.Drawing.Size(211, 26)
        Me.tbUIDNr.TabIndex = 6
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(604, 206)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 8, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(182, 20)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "ANKÖ-Referenznummer"
        '
        'tbReferenznr
        '
        Me.tbReferenznr.Location = New System.Drawing.Point(848, 203)
        Me.tbReferenznr.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tbReferenznr.MaxLength = 50
        Me.tbReferenznr.Name = "tbReferenznr"
        Me.tbReferenznr.Size = New System.Drawing.Size(211, 26)
        Me.tbReferenznr.TabIndex = 7
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(4, 244)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 8, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(108, 20)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "ARA-Nummer"
        '
        'tbAranr
        '
        Me.tbAranr.Location = New System.Drawing.Point(184, 241)
        Me.tbAranr.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tbAranr.MaxLength = 50
        Me.tbAranr.Name = "tbAranr"
        Me.tbAranr.Size = New System.Drawing.Size(211, 26)
        Me.tbAranr.TabIndex = 8
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(4, 282)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 8, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(126, 20)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "Ansprechperson"
        '
        'tbAnsprechperson1
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.tbAnsprechperson1, 2)
        Me.tbAnsprechperson1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbAnsprechperson1.Location = New System.Drawing.Point(184, 279)
        Me.tbAnsprechperson1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tbAnsprechperson1.MaxLength = 150
        Me.tbAnsprechperson1.Name = "tbAnsprechperson1"
        Me.tbAnsprechperson1.Size = New System.Drawing.Size(656, 26)
        Me.tbAnsprechperson1.TabIndex = 9
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(4, 320)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 8, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(95, 20)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "Mobiltelefon"
        '
        'tbMobil1
        '
        Me.tbMobil1.Location = New System.Drawing.Point(184, 317)
        Me.tbMobil1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tbMobil1.MaxLength = 50
        Me.tbMobil1.Name = "tbMobil1"
        Me.tbMobil1.Size = New System.Drawing.Size(211, 26)
        Me.tbMobil1.TabIndex = 10
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(604, 320)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 8, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(117, 20)
        Me.Label23.TabIndex = 0
        Me.Label23.Text = "E-Mail-Adresse"
        '
        'tbEmail1
        '
        Me.tbEmail1.Location = New System.Drawing.Point(848, 317)
        Me.tbEmail1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tbEmail1.MaxLength = 50
        Me.tbEmail1.Name = "tbEmail1"
        Me.tbEmail1.Size = New System.Drawing.Size(211, 26)
        Me.tbEmail1.TabIndex = 11
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(4, 358)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 8, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(91, 20)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "Anmerkung"
        '
        'tbAnmerkung1
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.tbAnmerkung1, 3)
        Me.tbAnmerkung1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbAnmerkung1.Location = New System.Drawing.Point(184, 355)
        Me.tbAnmerkung1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tbAnmerkung1.MaxLength = 250
        Me.tbAnmerkung1.Name = "tbAnmerkung1"
        Me.tbAnmerkung1.Size = New System.Drawing.Size(913, 26)
        Me.tbAnmerkung1.TabIndex = 12
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(4, 396)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 8, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(126, 20)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "Ansprechperson"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(4, 434)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 8, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(95, 20)
        Me.Label26.TabIndex = 0
        Me.Label26.Text = "Mobiltelefon"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(604, 434)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 8, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(117, 20)
        Me.Label27.TabIndex = 0
        Me.Label27.Text = "E-Mail-Adresse"
        '
        'tbAnsprechperson2
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.tbAnsprechperson2, 2)
        Me.tbAnsprechperson2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbAnsprechperson2.Location = New System.Drawing.Point(184, 393)
        Me.tbAnsprechperson2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tbAnsprechperson2.MaxLength = 150
        Me.tbAnsprechperson2.Name = "tbAnsprechperson2"
        Me.tbAnsprechperson2.Size = New System.Drawing.Size(656, 26)
        Me.tbAnsprechperson2.TabIndex = 13
        '
        'tbMobil2
        '
        Me.tbMobil2.Location = New System.Drawing.Point(184, 431)
        Me.tbMobil2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tbMobil2.MaxLength = 50
        Me.tbMobil2.Name = "tbMobil2"
        Me.tbMobil2.Size = New System.Drawing.Size(211, 26)
        Me.tbMobil2.TabIndex = 14
        '
        'tbEmail2
        '
        Me.tbEmail2.Location = New System.Drawing.Point(848, 431)
        Me.tbEmail2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tbEmail2.MaxLength = 50
        Me.tbEmail2.Name = "tbEmail2"
        Me.tbEmail2.Size = New System.Drawing.Size(211, 26)
        Me.tbEmail2.TabIndex = 15
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(4, 472)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 8, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(91, 20)
        Me.Label28.TabIndex = 0
        Me.Label28.Text = "Anmerkung"
        '
        'tbAnmerkung2
        '
        Me.tbAnmerkung2.Location = New System.Drawing.Point(184, 469)
        Me.tbAnmerkung2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tbAnmerkung2.MaxLength = 250
        Me.tbAnmerkung2.Name = "tbAnmerkung2"
        Me.tbAnmerkung2.Size = New System.Drawing.Size(211, 26)
        Me.tbAnmerkung2.TabIndex = 16
        '
        'ucAuftragnehmer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "ucAuftragnehmer"
        Me.Size = New System.Drawing.Size(1114, 542)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents tbFirma As System.Windows.Forms.TextBox
    Friend WithEvents tbAdresse As System.Windows.Forms.TextBox
    Friend WithEvents tbTelefonnr As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents cbAuftragnehmer As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents tbFaxnr As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents tbEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents tbFirmenbuchnr As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents tbUIDNr As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents tbReferenznr As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents tbAranr As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents tbAnsprechperson1 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents tbMobil1 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents tbEmail1 As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents tbAnmerkung1 As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents tbAnsprechperson2 As System.Windows.Forms.TextBox
    Friend WithEvents tbMobil2 As System.Windows.Forms.TextBox
    Friend WithEvents tbEmail2 As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents tbAnmerkung2 As System.Windows.Forms.TextBox

End Class
