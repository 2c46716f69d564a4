Partial Class ucVertragDetail
    Inherits System.Windows.Forms.UserControl

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucVertragDetail))
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cmdAddFirma = New System.Windows.Forms.Button()
        Me.cmdAddDokument = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.cmdDeleteFirma = New System.Windows.Forms.Button()
        Me.cmdLiegDel = New System.Windows.Forms.Button()
        Me.cmdLiegZuweisung = New System.Windows.Forms.Button()
        Me.cmdVertragstyp = New System.Windows.Forms.Button()
        Me.cmsVertragstyp = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnuSchlagwort = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuSchlagwortentfernen = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmnuDokumentenart = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmnuDokumentenartEntfernen = New System.Windows.Forms.ToolStripMenuItem()
        Me.lbLiegzuweisung = New System.Windows.Forms.Label()
        Me.cmdAddVertrag = New System.Windows.Forms.Button()
        Me.cmdAddAnsprchpartner = New System.Windows.Forms.Button()
        Me.cmdAddAnsprechpartnerGeber = New System.Windows.Forms.Button()
        Me.cmdDocAddAllg = New System.Windows.Forms.Button()
        Me.cmdAddVertragAllg = New System.Windows.Forms.Button()
        Me.TabBemerkung = New System.Windows.Forms.TabPage()
        Me.tbBemerkung = New System.Windows.Forms.TextBox()
        Me.TabDokumente = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.dgDokumente = New TORTERIO.TORTERIO_DataGridView()
        Me.trv = New TORTERIO.TORTERIO_TreeView()
        Me.imgDataTree16 = New System.Windows.Forms.ImageList(Me.components)
        Me.FlowLayoutPanel6 = New System.Windows.Forms.FlowLayoutPanel()
        Me.radListenansicht = New System.Windows.Forms.RadioButton()
        Me.radGrpSchlagwort = New System.Windows.Forms.RadioButton()
        Me.radGrpSchlagwort2 = New System.Windows.Forms.RadioButton()
        Me.FlowLayoutPanel8 = New System.Windows.Forms.FlowLayoutPanel()
        Me.DataGridFilterBox1 = New TORTERIO.DataGridFilterBox()
        Me.lbAnzahl = New System.Windows.Forms.Label()
        Me.cmdDokuFensterDokument = New System.Windows.Forms.Button()
        Me.TabAuftragnehmer = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.dgAnsprechpartner = New TORTERIO.TORTERIO_DataGridView()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tbFirma = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.cbAuftragnehmer = New System.Windows.Forms.ComboBox()
        Me.tbAranr = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.tbUIDNr = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.tbEmail = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tbStrasse = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.tbOrt = New System.Windows.Forms.TextBox()
        Me.cmdFirmaEdit = New System.Windows.Forms.Button()
        Me.tbPLZ = New System.Windows.Forms.TextBox()
        Me.tbFaxnr = New System.Windows.Forms.TextBox()
        Me.tbFirmenbuchnr = New System.Windows.Forms.TextBox()
        Me.tbReferenznr = New System.Windows.Forms.TextBox()
        Me.cmdAuswahl = New System.Windows.Forms.Button()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.tbZahlunsmodalitaet = New System.Windows.Forms.TextBox()
        Me.tbTelefonnr = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.tbMobil = New System.Windows.Forms.TextBox()
        Me.cmdReloadAuftragnehmer = New System.Windows.Forms.Button()
        Me.TabDaten = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.cmbLetzteBearbeiter = New System.Windows.Forms.ComboBox()
        Me.cmdBearbeiter = New System.Windows.Forms.Button()
        Me.lbident = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbStatus = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dtpLaufzeitVon = New System.Windows.Forms.DateTimePicker()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.dtpLaufzeitBis = New System.Windows.Forms.DateTimePicker()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.dtpNeuausschreibung = New System.Windows.Forms.DateTimePicker()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.dtpErinnerung = New System.Windows.Forms.DateTimePicker()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtBearbeiter = New System.Windows.Forms.TextBox()
        Me.cbBearbeiter = New System.Windows.Forms.ComboBox()
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.dtpLiefertermin = New System.Windows.Forms.DateTimePicker()
        Me.cbLiefertermin = New System.Windows.Forms.ComboBox()
        Me.lbLeistungsempfaenger = New System.Windows.Forms.Label()
        Me.cbLeistungsempfaenger = New System.Windows.Forms.ComboBox()
        Me.chkInBearbeitung = New System.Windows.Forms.CheckBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dtpZuschlag = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cbBezeichnung = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tbAuftragswert = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.tbAuftragswertNetto = New System.Windows.Forms.TextBox()
        Me.FlowLayoutPanel4 = New System.Windows.Forms.FlowLayoutPanel()
        Me.cbVerfahrensart = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.cbTyp = New System.Windows.Forms.ComboBox()
        Me.FlowLayoutPanel5 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.tbProjektleiter = New System.Windows.Forms.TextBox()
        Me.cmdProjektleiter = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel10 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.cbWaehrung = New System.Windows.Forms.ComboBox()
        Me.dtpPreisanpassung = New System.Windows.Forms.DateTimePicker()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.tbUST = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.tbbkAkonto = New System.Windows.Forms.TextBox()
        Me.Label122 = New System.Windows.Forms.Label()
        Me.Label123 = New System.Windows.Forms.Label()
        Me.dtpMindestlaufzeit = New System.Windows.Forms.DateTimePicker()
        Me.FlowLayoutPanel14 = New System.Windows.Forms.FlowLayoutPanel()
        Me.cbLaufzeitText = New System.Windows.Forms.ComboBox()
        Me.NumUpDownLaufzeit = New System.Windows.Forms.NumericUpDown()
        Me.FlowLayoutPanel12 = New System.Windows.Forms.FlowLayoutPanel()
        Me.chkLaufzeitEnde = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.chkSichtbarFuerAlle = New System.Windows.Forms.CheckBox()
        Me.FlowLayoutPanel15 = New System.Windows.Forms.FlowLayoutPanel()
        Me.lbLetzteAenderung = New System.Windows.Forms.Label()
        Me.Label152 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel23 = New System.Windows.Forms.FlowLayoutPanel()
        Me.cbKostenstelle = New System.Windows.Forms.ComboBox()
        Me.tbKostenstelleZuweisen = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel24 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label159 = New System.Windows.Forms.Label()
        Me.tbUrl = New System.Windows.Forms.TextBox()
        Me.picKundmachung = New System.Windows.Forms.PictureBox()
        Me.TaBControl1 = New TORTERIO.TORTERIO_TabControl(New System.Drawing.Size(6, 6))
        Me.tabUebersicht = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel18 = New System.Windows.Forms.TableLayoutPanel()
        Me.chkBefristetUebersicht = New System.Windows.Forms.CheckBox()
        Me.Label149 = New System.Windows.Forms.Label()
        Me.dtpVertragUebersicht = New System.Windows.Forms.DateTimePicker()
        Me.Label148 = New System.Windows.Forms.Label()
        Me.cbVertragsartUebersicht = New System.Windows.Forms.ComboBox()
        Me.Label143 = New System.Windows.Forms.Label()
        Me.Label147 = New System.Windows.Forms.Label()
        Me.tbStatusUebersicht = New System.Windows.Forms.TextBox()
        Me.Label144 = New System.Windows.Forms.Label()
        Me.dtpLaufzeitVonUebersicht = New System.Windows.Forms.DateTimePicker()
        Me.Label145 = New System.Windows.Forms.Label()
        Me.dtpLaufzeitBisUebersicht = New System.Windows.Forms.DateTimePicker()
        Me.Label153 = New System.Windows.Forms.Label()
        Me.Label154 = New System.Windows.Forms.Label()
        Me.cbBezeichnungUebersicht = New System.Windows.Forms.ComboBox()
        Me.Label155 = New System.Windows.Forms.Label()
        Me.tbAuftragswertUebersicht = New System.Windows.Forms.TextBox()
        Me.Label156 = New System.Windows.Forms.Label()
        Me.Label157 = New System.Windows.Forms.Label()
        Me.tbAuftragswertNettoUebersicht = New System.Windows.Forms.TextBox()
        Me.FlowLayoutPanel25 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label160 = New System.Windows.Forms.Label()
        Me.cbWaehrungUebersicht = New System.Windows.Forms.ComboBox()
        Me.Label150 = New System.Windows.Forms.Label()
        Me.cbLeistungsempfaengerUebersicht = New System.Windows.Forms.ComboBox()
        Me.Label165 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel26 = New System.Windows.Forms.FlowLayoutPanel()
        Me.cbLaufzeitTextUebersicht = New System.Windows.Forms.ComboBox()
        Me.NumUpDownLaufzeitUebersicht = New System.Windows.Forms.NumericUpDown()
        Me.cbAuftragnehmerUebersicht = New System.Windows.Forms.ComboBox()
        Me.cbAuftraggeberUebersicht = New System.Windows.Forms.ComboBox()
        Me.Label166 = New System.Windows.Forms.Label()
        Me.dtpMindestlaufzeitUebersicht = New System.Windows.Forms.DateTimePicker()
        Me.tbAZUebersicht = New System.Windows.Forms.TextBox()
        Me.cbVerfahrensartUebersicht = New System.Windows.Forms.ComboBox()
        Me.Label158 = New System.Windows.Forms.Label()
        Me.cbTypUebersicht = New System.Windows.Forms.ComboBox()
        Me.Label142 = New System.Windows.Forms.Label()
        Me.Label146 = New System.Windows.Forms.Label()
        Me.TabZusatz = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.dtpVertrag = New System.Windows.Forms.DateTimePicker()
        Me.cbVertragsart = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.chkVertragGekuendigt = New System.Windows.Forms.CheckBox()
        Me.tbGekuendigtVon = New System.Windows.Forms.TextBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.cbBeendigungsgrund = New System.Windows.Forms.ComboBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cbKuendigungsmoeglichkeit = New System.Windows.Forms.ComboBox()
        Me.NumUpdDownKuendigungWann = New System.Windows.Forms.NumericUpDown()
        Me.cbKuendigungWannText = New System.Windows.Forms.ComboBox()
        Me.Label125 = New System.Windows.Forms.Label()
        Me.cbgeKuendigtZum = New System.Windows.Forms.ComboBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.dtpKuendigungsdatum = New System.Windows.Forms.DateTimePicker()
        Me.Label124 = New System.Windows.Forms.Label()
        Me.dtpKuendigungAm = New System.Windows.Forms.DateTimePicker()
        Me.chkBefristet = New System.Windows.Forms.CheckBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cbVertragsbereich = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.cbWiederkehrendeZahlung = New System.Windows.Forms.ComboBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.tbAZ = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.cbZustaendigePerson = New System.Windows.Forms.ComboBox()
        Me.Label126 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel16 = New System.Windows.Forms.FlowLayoutPanel()
        Me.cbJahresvolumen = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label127 = New System.Windows.Forms.Label()
        Me.tbNrExtern = New System.Windows.Forms.TextBox()
        Me.tbOrgeinheit = New System.Windows.Forms.TextBox()
        Me.Label151 = New System.Windows.Forms.Label()
        Me.cbVertragsPruefKennzeichen = New System.Windows.Forms.ComboBox()
        Me.FlowLayoutPanel22 = New System.Windows.Forms.FlowLayoutPanel()
        Me.cmdIpaSelect = New System.Windows.Forms.Button()
        Me.cbFachabteilungPersonenauswahl = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel20 = New System.Windows.Forms.TableLayoutPanel()
        Me.dtpBankgarantieBis = New System.Windows.Forms.DateTimePicker()
        Me.dtpBankgarantieVon = New System.Windows.Forms.DateTimePicker()
        Me.Label172 = New System.Windows.Forms.Label()
        Me.Label173 = New System.Windows.Forms.Label()
        Me.Label174 = New System.Windows.Forms.Label()
        Me.Label175 = New System.Windows.Forms.Label()
        Me.nudBankgarantieHoehe = New System.Windows.Forms.NumericUpDown()
        Me.tbBankgarantieAnmerkung = New System.Windows.Forms.TextBox()
        Me.TabAuftraggeber = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel17 = New System.Windows.Forms.TableLayoutPanel()
        Me.dgAnsprechpartnerGeber = New TORTERIO.TORTERIO_DataGridView()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.tbFirmaGeber = New System.Windows.Forms.TextBox()
        Me.Label128 = New System.Windows.Forms.Label()
        Me.cbAuftraggeber = New System.Windows.Forms.ComboBox()
        Me.tbAranrGeber = New System.Windows.Forms.TextBox()
        Me.Label129 = New System.Windows.Forms.Label()
        Me.tbUidnrGeber = New System.Windows.Forms.TextBox()
        Me.Label131 = New System.Windows.Forms.Label()
        Me.Label132 = New System.Windows.Forms.Label()
        Me.tbEmailGeber = New System.Windows.Forms.TextBox()
        Me.Label133 = New System.Windows.Forms.Label()
        Me.Label134 = New System.Windows.Forms.Label()
        Me.Label135 = New System.Windows.Forms.Label()
        Me.Label136 = New System.Windows.Forms.Label()
        Me.tbStrasseGeber = New System.Windows.Forms.TextBox()
        Me.Label137 = New System.Windows.Forms.Label()
        Me.Label138 = New System.Windows.Forms.Label()
        Me.tbOrtGeber = New System.Windows.Forms.TextBox()
        Me.tbPLZGeber = New System.Windows.Forms.TextBox()
        Me.tbFaxnrGeber = New System.Windows.Forms.TextBox()
        Me.tbFirmenbuchnrGeber = New System.Windows.Forms.TextBox()
        Me.tbReferenznrGeber = New System.Windows.Forms.TextBox()
        Me.cmdAuswahlGeber = New System.Windows.Forms.Button()
        Me.Label139 = New System.Windows.Forms.Label()
        Me.tbZahlunsmodalitaetGeber = New System.Windows.Forms.TextBox()
        Me.tbTelefonnrGeber = New System.Windows.Forms.TextBox()
        Me.Label140 = New System.Windows.Forms.Label()
        Me.Label141 = New System.Windows.Forms.Label()
        Me.tbMobilGeber = New System.Windows.Forms.TextBox()
        Me.cmdEditFirmaGeber = New System.Windows.Forms.Button()
        Me.cmdReloadAuftraggeber = New System.Windows.Forms.Button()
        Me.TabOptionZiehen = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.dgOption = New TORTERIO.TORTERIO_DataGridView()
        Me.cmdAddOption = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.dtpOptionVon = New System.Windows.Forms.DateTimePicker()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.dtpOptionBis = New System.Windows.Forms.DateTimePicker()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TabVertraege = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.FlowLayoutPanel7 = New System.Windows.Forms.FlowLayoutPanel()
        Me.radListenansichtVertrag = New System.Windows.Forms.RadioButton()
        Me.radGrpSchlagwoerterVertrag = New System.Windows.Forms.RadioButton()
        Me.radGrpSchlagwoerter2Vertrag = New System.Windows.Forms.RadioButton()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.dgVertrag = New TORTERIO.TORTERIO_DataGridView()
        Me.trvVertrag = New TORTERIO.TORTERIO_TreeView()
        Me.FlowLayoutPanel9 = New System.Windows.Forms.FlowLayoutPanel()
        Me.DataGridFilterBox2 = New TORTERIO.DataGridFilterBox()
        Me.lbAnzahlVertrag = New System.Windows.Forms.Label()
        Me.cmdDokuFenster = New System.Windows.Forms.Button()
        Me.TabAuflagen = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.tbAddAuflage = New System.Windows.Forms.TextBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanel11 = New System.Windows.Forms.FlowLayoutPanel()
        Me.cbAuflagenTyp = New System.Windows.Forms.ComboBox()
        Me.cmdAddAuflage = New System.Windows.Forms.Button()
        Me.lbAusgabe = New System.Windows.Forms.Label()
        Me.dgAuftraege = New TORTERIO.ADGV.AdvancedDataGridView()
        Me.TabMiete = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.tbIndexregelung = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.tbMieteltMV = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.tbZusaetzlicheM2 = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.tbParkplaetze = New System.Windows.Forms.TextBox()
        Me.tbKaution = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.tbBaukostenzuschuss = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.tbKuendigungFuer = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.tbKuendigungsVerzichtVM = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.tbKuendigungsVerzichtMieter = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.tbParkplatzkosten = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.dtpBaukostenzuschuss = New System.Windows.Forms.DateTimePicker()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.tbKuendingungsfrist = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.dtpKuevVM = New System.Windows.Forms.DateTimePicker()
        Me.dtpKuevM = New System.Windows.Forms.DateTimePicker()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.tbAnwedungsbereich = New System.Windows.Forms.TextBox()
        Me.tbBestandsrecht = New System.Windows.Forms.TextBox()
        Me.tbIndexberechnung = New System.Windows.Forms.TextBox()
        Me.tbKuendigungsfristZum = New System.Windows.Forms.TextBox()
        Me.cbPauschale = New System.Windows.Forms.ComboBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.tbInstandhaltung = New System.Windows.Forms.TextBox()
        Me.chkSaleAndLeaseBack = New System.Windows.Forms.CheckBox()
        Me.Label117 = New System.Windows.Forms.Label()
        Me.tbAnzahlParkplatz = New System.Windows.Forms.TextBox()
        Me.Label121 = New System.Windows.Forms.Label()
        Me.tbKostenParkplatz = New System.Windows.Forms.TextBox()
        Me.lbVerkaufsorganisation = New System.Windows.Forms.Label()
        Me.tbVerkaufsorganisation = New System.Windows.Forms.TextBox()
        Me.lbVertriebsweg = New System.Windows.Forms.Label()
        Me.tbVertriebsweg = New System.Windows.Forms.TextBox()
        Me.lbSparte = New System.Windows.Forms.Label()
        Me.tbSparte = New System.Windows.Forms.TextBox()
        Me.TabMieteZusatz = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.tbMonatManuelleUeberpruefung = New System.Windows.Forms.TextBox()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.nUpDownMonatUeberpruefung = New System.Windows.Forms.NumericUpDown()
        Me.chkUeberpruefung = New System.Windows.Forms.CheckBox()
        Me.tbIndexueberpruefung = New System.Windows.Forms.TextBox()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.tbOrtMiete = New System.Windows.Forms.TextBox()
        Me.tbUnterzeichnung = New System.Windows.Forms.TextBox()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.tbFaszikelnummer = New System.Windows.Forms.TextBox()
        Me.tbKuendigungsverzicht = New System.Windows.Forms.TextBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel18 = New System.Windows.Forms.FlowLayoutPanel()
        Me.cbIndex = New System.Windows.Forms.ComboBox()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.nUpDownJahr = New System.Windows.Forms.NumericUpDown()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.nUpDownMonat = New System.Windows.Forms.NumericUpDown()
        Me.FlowLayoutPanel20 = New System.Windows.Forms.FlowLayoutPanel()
        Me.NumUpdSteigerung = New System.Windows.Forms.NumericUpDown()
        Me.cmdBerechnung = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel21 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.lbAktuellerWert = New System.Windows.Forms.Label()
        Me.lbIndexWerte = New System.Windows.Forms.Label()
        Me.lbNaechstePreisanpassung = New System.Windows.Forms.Label()
        Me.Label130 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel17 = New System.Windows.Forms.FlowLayoutPanel()
        Me.lbSchwellenwerte = New System.Windows.Forms.Label()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.TabBetriebskosten = New System.Windows.Forms.TabPage()
        Me.tlpCustomPreishistorien = New System.Windows.Forms.TableLayoutPanel()
        Me.btnAddPreishistorie = New System.Windows.Forms.Button()
        Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel()
        Me.dtpBetriebskostenDatum = New System.Windows.Forms.DateTimePicker()
        Me.Label169 = New System.Windows.Forms.Label()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.cmbKostenStatus = New System.Windows.Forms.ComboBox()
        Me.tbKostenBetrag = New System.Windows.Forms.TextBox()
        Me.tbHeizkosten = New System.Windows.Forms.TextBox()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.tbBetreibskostenAnmerkung = New System.Windows.Forms.TextBox()
        Me.Label170 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel28 = New System.Windows.Forms.FlowLayoutPanel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.Label171 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.tbKostenFirma = New System.Windows.Forms.TextBox()
        Me.tbKostenAdresse = New System.Windows.Forms.TextBox()
        Me.tbKostenOrt = New System.Windows.Forms.TextBox()
        Me.tbKostenTelnr = New System.Windows.Forms.TextBox()
        Me.TabVersicherung = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel13 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.Label110 = New System.Windows.Forms.Label()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.tbVersicherungssumme = New System.Windows.Forms.TextBox()
        Me.FlowLayoutPanel13 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.cmbVertragsrisiko = New TORTERIO.BLL.ComboLookupValues()
        Me.picVersicherungsTyp = New System.Windows.Forms.PictureBox()
        Me.cmdAddVersTyp = New System.Windows.Forms.Button()
        Me.dgVertragsrisiko = New TORTERIO.TORTERIO_DataGridView()
        Me.tbPraemie = New System.Windows.Forms.TextBox()
        Me.tbPraemienzahler = New System.Windows.Forms.TextBox()
        Me.tbVerwaltendeAbt = New System.Windows.Forms.TextBox()
        Me.tbVersicherungsnehmer = New System.Windows.Forms.TextBox()
        Me.tbMarkler = New System.Windows.Forms.TextBox()
        Me.tbKennzeichen = New System.Windows.Forms.TextBox()
        Me.tbInventarnummer = New System.Windows.Forms.TextBox()
        Me.tbHubraum = New System.Windows.Forms.TextBox()
        Me.tbKW = New System.Windows.Forms.TextBox()
        Me.tbBonus = New System.Windows.Forms.TextBox()
        Me.dtpAbmeldung = New System.Windows.Forms.DateTimePicker()
        Me.Label115 = New System.Windows.Forms.Label()
        Me.dtpErstzulassung = New System.Windows.Forms.DateTimePicker()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.dtpAnmeldung = New System.Windows.Forms.DateTimePicker()
        Me.Label118 = New System.Windows.Forms.Label()
        Me.tbVersichertesObjekt = New System.Windows.Forms.TextBox()
        Me.tbGesamtbetrag = New System.Windows.Forms.TextBox()
        Me.Label119 = New System.Windows.Forms.Label()
        Me.tbKFZSteuer = New System.Windows.Forms.TextBox()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.dtpUmmeldung = New System.Windows.Forms.DateTimePicker()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.Label120 = New System.Windows.Forms.Label()
        Me.tbZusatzinformation = New System.Windows.Forms.TextBox()
        Me.tbFahrzeugart = New System.Windows.Forms.TextBox()
        Me.tbFahrgestellnummer = New System.Windows.Forms.TextBox()
        Me.tbType = New System.Windows.Forms.TextBox()
        Me.TabAnlagen = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel()
        Me.dgAnlagenzuw = New TORTERIO.TORTERIO_DataGridView()
        Me.cmsAnlagen = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsZoomAnlage = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.TabLiegzuw = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel16 = New System.Windows.Forms.TableLayoutPanel()
        Me.dgZusLiegenschaft = New TORTERIO.TORTERIO_DataGridView()
        Me.cmsZusLiegenschaft = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuDeleteZuwZusLiegenschaft = New System.Windows.Forms.ToolStripMenuItem()
        Me.FlowLayoutPanel19 = New System.Windows.Forms.FlowLayoutPanel()
        Me.cmbZusaetzlicheLiegenschaft = New System.Windows.Forms.ComboBox()
        Me.cmdAddLiegenschaft = New System.Windows.Forms.Button()
        Me.cmdSearchLiegenschaft = New System.Windows.Forms.Button()
        Me.dgfilterZusLiegenschaft = New TORTERIO.DataGridFilterBox()
        Me.TabVersicherungen = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel19 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmdSaveVersicherung = New System.Windows.Forms.Button()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.tbVersicherungPolizze = New System.Windows.Forms.TextBox()
        Me.tbVersicherungArt = New System.Windows.Forms.TextBox()
        Me.Label167 = New System.Windows.Forms.Label()
        Me.Label162 = New System.Windows.Forms.Label()
        Me.Label161 = New System.Windows.Forms.Label()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.Label163 = New System.Windows.Forms.Label()
        Me.Label164 = New System.Windows.Forms.Label()
        Me.tbVersicherungKategorie = New System.Windows.Forms.TextBox()
        Me.Label168 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.lbAnteileGB = New System.Windows.Forms.Label()
        Me.tbAnteileGB = New System.Windows.Forms.TextBox()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.cmsVertragstyp.SuspendLayout()
        Me.TabBemerkung.SuspendLayout()
        Me.TabDokumente.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.dgDokumente, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel6.SuspendLayout()
        Me.FlowLayoutPanel8.SuspendLayout()
        Me.TabAuftragnehmer.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.dgAnsprechpartner, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabDaten.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.FlowLayoutPanel3.SuspendLayout()
        Me.FlowLayoutPanel4.SuspendLayout()
        Me.FlowLayoutPanel5.SuspendLayout()
        Me.FlowLayoutPanel10.SuspendLayout()
        Me.FlowLayoutPanel14.SuspendLayout()
        CType(Me.NumUpDownLaufzeit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel12.SuspendLayout()
        Me.FlowLayoutPanel15.SuspendLayout()
        Me.FlowLayoutPanel23.SuspendLayout()
        Me.FlowLayoutPanel24.SuspendLayout()
        CType(Me.picKundmachung, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TaBControl1.SuspendLayout()
        Me.tabUebersicht.SuspendLayout()
        Me.TableLayoutPanel18.SuspendLayout()
        Me.FlowLayoutPanel25.SuspendLayout()
        Me.FlowLayoutPanel26.SuspendLayout()
        CType(Me.NumUpDownLaufzeitUebersicht, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabZusatz.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        CType(Me.NumUpdDownKuendigungWann, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel16.SuspendLayout()
        Me.FlowLayoutPanel22.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TableLayoutPanel20.SuspendLayout()
        CType(Me.nudBankgarantieHoehe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabAuftraggeber.SuspendLayout()
        Me.TableLayoutPanel17.SuspendLayout()
        CType(Me.dgAnsprechpartnerGeber, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabOptionZiehen.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.dgOption, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.TabVertraege.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.FlowLayoutPanel7.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.dgVertrag, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel9.SuspendLayout()
        Me.TabAuflagen.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.FlowLayoutPanel11.SuspendLayout()
        CType(Me.dgAuftraege, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabMiete.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.TabMieteZusatz.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel14.SuspendLayout()
        CType(Me.nUpDownMonatUeberpruefung, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel18.SuspendLayout()
        CType(Me.nUpDownJahr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUpDownMonat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel20.SuspendLayout()
        CType(Me.NumUpdSteigerung, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel21.SuspendLayout()
        Me.FlowLayoutPanel17.SuspendLayout()
        Me.TabBetriebskosten.SuspendLayout()
        Me.TableLayoutPanel12.SuspendLayout()
        Me.FlowLayoutPanel28.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        Me.TabVersicherung.SuspendLayout()
        Me.TableLayoutPanel13.SuspendLayout()
        Me.FlowLayoutPanel13.SuspendLayout()
        CType(Me.picVersicherungsTyp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgVertragsrisiko, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabAnlagen.SuspendLayout()
        Me.TableLayoutPanel15.SuspendLayout()
        CType(Me.dgAnlagenzuw, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsAnlagen.SuspendLayout()
        Me.TabLiegzuw.SuspendLayout()
        Me.TableLayoutPanel16.SuspendLayout()
        CType(Me.dgZusLiegenschaft, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsZusLiegenschaft.SuspendLayout()
        Me.FlowLayoutPanel19.SuspendLayout()
        Me.TabVersicherungen.SuspendLayout()
        Me.TableLayoutPanel19.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdAddFirma
        '
        Me.cmdAddFirma.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAddFirma.Image = CType(resources.GetObject("cmdAddFirma.Image"), System.Drawing.Image)
        Me.cmdAddFirma.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAddFirma.Location = New System.Drawing.Point(1418, 3)
        Me.cmdAddFirma.Name = "cmdAddFirma"
        Me.cmdAddFirma.Size = New System.Drawing.Size(119, 23)
        Me.cmdAddFirma.TabIndex = 35
        Me.cmdAddFirma.Text = "Firma hinzufügen"
        Me.cmdAddFirma.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAddFirma.UseVisualStyleBackColor = True
        Me.cmdAddFirma.Visible = False
        '
        'cmdAddDokument
        '
        Me.cmdAddDokument.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAddDokument.Image = My.Resources.Resources.AddEditTransparent
        Me.cmdAddDokument.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAddDokument.Location = New System.Drawing.Point(740, 3)
        Me.cmdAddDokument.Name = "cmdAddDokument"
        Me.cmdAddDokument.Size = New System.Drawing.Size(170, 23)
        Me.cmdAddDokument.TabIndex = 3
        Me.cmdAddDokument.Text = "Liegenschaftsdokument"
        Me.cmdAddDokument.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.cmdAddDokument, "Liegenschaftsdokument hinzufügen/bearbeiten")
        Me.cmdAddDokument.UseVisualStyleBackColor = True
        Me.cmdAddDokument.Visible = False
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.Image = CType(resources.GetObject("cmdSave.Image"), System.Drawing.Image)
        Me.cmdSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSave.Location = New System.Drawing.Point(1456, 3)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(84, 23)
        Me.cmdSave.TabIndex = 0
        Me.cmdSave.Text = "Speichern"
        Me.cmdSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel1.BackColor = System.Drawing.Color.White
        Me.FlowLayoutPanel1.Controls.Add(Me.cmdSave)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmdDeleteFirma)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmdLiegDel)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmdLiegZuweisung)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmdVertragstyp)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmdAddDokument)
        Me.FlowLayoutPanel1.Controls.Add(Me.lbLiegzuweisung)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmdAddVertrag)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmdAddAnsprchpartner)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmdAddAnsprechpartnerGeber)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmdDocAddAllg)
        Me.FlowLayoutPanel1.Controls.Add(Me.cmdAddVertragAllg)
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(4, 337)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(1543, 32)
        Me.FlowLayoutPanel1.TabIndex = 36
        '
        'cmdDeleteFirma
        '
        Me.cmdDeleteFirma.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDeleteFirma.Location = New System.Drawing.Point(1358, 3)
        Me.cmdDeleteFirma.Name = "cmdDeleteFirma"
        Me.cmdDeleteFirma.Size = New System.Drawing.Size(92, 23)
        Me.cmdDeleteFirma.TabIndex = 34
        Me.cmdDeleteFirma.Text = "Firma löschen"
        Me.cmdDeleteFirma.UseVisualStyleBackColor = True
        Me.cmdDeleteFirma.Visible = False
        '
        'cmdLiegDel
        '
        Me.cmdLiegDel.Location = New System.Drawing.Point(1233, 3)
        Me.cmdLiegDel.Name = "cmdLiegDel"
        Me.cmdLiegDel.Size = New System.Drawing.Size(119, 23)
        Me.cmdLiegDel.TabIndex = 38
        Me.cmdLiegDel.Text = "Zuweisung löschen"
        Me.cmdLiegDel.UseVisualStyleBackColor = True
        '
        'cmdLiegZuweisung
        '
        Me.cmdLiegZuweisung.Location = New System.Drawing.Point(1084, 3)
        Me.cmdLiegZuweisung.Name = "cmdLiegZuweisung"
        Me.cmdLiegZuweisung.Size = New System.Drawing.Size(143, 23)
        Me.cmdLiegZuweisung.TabIndex = 36
        Me.cmdLiegZuweisung.Text = "Liegenschaftszuweisung"
        Me.cmdLiegZuweisung.UseVisualStyleBackColor = True
        '
        'cmdVertragstyp
        '
        Me.cmdVertragstyp.ContextMenuStrip = Me.cmsVertragstyp
        Me.cmdVertragstyp.Image = My.Resources.Resources.Edit
        Me.cmdVertragstyp.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdVertragstyp.Location = New System.Drawing.Point(916, 3)
        Me.cmdVertragstyp.Name = "cmdVertragstyp"
        Me.cmdVertragstyp.Size = New System.Drawing.Size(162, 23)
        Me.cmdVertragstyp.TabIndex = 41
        Me.cmdVertragstyp.Text = "Schlagwort/Dokumentenart"
        Me.cmdVertragstyp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.cmdVertragstyp, "Schlagwort/Dokumentenart bearbeiten")
        Me.cmdVertragstyp.UseVisualStyleBackColor = True
        Me.cmdVertragstyp.Visible = False
        '
        'cmsVertragstyp
        '
        Me.cmsVertragstyp.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.cmsVertragstyp.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnuSchlagwort, Me.cmnuSchlagwortentfernen, Me.ToolStripSeparator1, Me.cmnuDokumentenart, Me.cmnuDokumentenartEntfernen})
        Me.cmsVertragstyp.Name = "cmsVertragstyp"
        Me.cmsVertragstyp.Size = New System.Drawing.Size(291, 98)
        '
        'cmnuSchlagwort
        '
        Me.cmnuSchlagwort.Image = CType(resources.GetObject("cmnuSchlagwort.Image"), System.Drawing.Image)
        Me.cmnuSchlagwort.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmnuSchlagwort.Name = "cmnuSchlagwort"
        Me.cmnuSchlagwort.Size = New System.Drawing.Size(290, 22)
        Me.cmnuSchlagwort.Text = "Schlagwörter - Vertragstyp hinzufügen"
        '
        'cmnuSchlagwortentfernen
        '
        Me.cmnuSchlagwortentfernen.Image = My.Resources.Resources.i_del
        Me.cmnuSchlagwortentfernen.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmnuSchlagwortentfernen.Name = "cmnuSchlagwortentfernen"
        Me.cmnuSchlagwortentfernen.Size = New System.Drawing.Size(290, 22)
        Me.cmnuSchlagwortentfernen.Text = "Schlagwörter - Vertragstyp entfernen"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(287, 6)
        '
        'cmnuDokumentenart
        '
        Me.cmnuDokumentenart.Image = CType(resources.GetObject("cmnuDokumentenart.Image"), System.Drawing.Image)
        Me.cmnuDokumentenart.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmnuDokumentenart.Name = "cmnuDokumentenart"
        Me.cmnuDokumentenart.Size = New System.Drawing.Size(290, 22)
        Me.cmnuDokumentenart.Text = "Dokumentenart - Vertragstyp hinzufügen"
        '
        'cmnuDokumentenartEntfernen
        '
        Me.cmnuDokumentenartEntfernen.Image = My.Resources.Resources.i_del
        Me.cmnuDokumentenartEntfernen.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmnuDokumentenartEntfernen.Name = "cmnuDokumentenartEntfernen"
        Me.cmnuDokumentenartEntfernen.Size = New System.Drawing.Size(290, 22)
        Me.cmnuDokumentenartEntfernen.Text = "Dokumentenart - Vertragstyp entfernen"
        '
        'lbLiegzuweisung
        '
        Me.lbLiegzuweisung.AutoSize = True
        Me.lbLiegzuweisung.Location = New System.Drawing.Point(657, 8)
        Me.lbLiegzuweisung.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.lbLiegzuweisung.Name = "lbLiegzuweisung"
        Me.lbLiegzuweisung.Size = New System.Drawing.Size(77, 13)
        Me.lbLiegzuweisung.TabIndex = 42
        Me.lbLiegzuweisung.Text = "Liegzuweisung"
        Me.lbLiegzuweisung.Visible = False
        '
        'cmdAddVertrag
        '
        Me.cmdAddVertrag.Image = My.Resources.Resources.AddEditTransparent
        Me.cmdAddVertrag.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAddVertrag.Location = New System.Drawing.Point(496, 3)
        Me.cmdAddVertrag.Name = "cmdAddVertrag"
        Me.cmdAddVertrag.Size = New System.Drawing.Size(155, 23)
        Me.cmdAddVertrag.TabIndex = 37
        Me.cmdAddVertrag.Text = "Liegenschaftsvertrag"
        Me.cmdAddVertrag.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.cmdAddVertrag, "Liegenschaftsvertrag hinzufügen/bearbeiten")
        Me.cmdAddVertrag.UseVisualStyleBackColor = True
        Me.cmdAddVertrag.Visible = False
        '
        'cmdAddAnsprchpartner
        '
        Me.cmdAddAnsprchpartner.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAddAnsprchpartner.Enabled = False
        Me.cmdAddAnsprchpartner.Image = My.Resources.Resources.AddEditTransparent
        Me.cmdAddAnsprchpartner.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAddAnsprchpartner.Location = New System.Drawing.Point(355, 3)
        Me.cmdAddAnsprchpartner.Name = "cmdAddAnsprchpartner"
        Me.cmdAddAnsprchpartner.Size = New System.Drawing.Size(135, 23)
        Me.cmdAddAnsprchpartner.TabIndex = 10
        Me.cmdAddAnsprchpartner.Text = "Ansprechpartner"
        Me.cmdAddAnsprchpartner.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.cmdAddAnsprchpartner, "Ansprechpartner hinzufügen")
        Me.cmdAddAnsprchpartner.UseVisualStyleBackColor = True
        Me.cmdAddAnsprchpartner.Visible = False
        '
        'cmdAddAnsprechpartnerGeber
        '
        Me.cmdAddAnsprechpartnerGeber.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAddAnsprechpartnerGeber.Enabled = False
        Me.cmdAddAnsprechpartnerGeber.Image = My.Resources.Resources.AddEditTransparent
        Me.cmdAddAnsprechpartnerGeber.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAddAnsprechpartnerGeber.Location = New System.Drawing.Point(215, 3)
        Me.cmdAddAnsprechpartnerGeber.Name = "cmdAddAnsprechpartnerGeber"
        Me.cmdAddAnsprechpartnerGeber.Size = New System.Drawing.Size(134, 23)
        Me.cmdAddAnsprechpartnerGeber.TabIndex = 10
        Me.cmdAddAnsprechpartnerGeber.Text = "Ansprechpartner"
        Me.cmdAddAnsprechpartnerGeber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAddAnsprechpartnerGeber.UseVisualStyleBackColor = True
        Me.cmdAddAnsprechpartnerGeber.Visible = False
        '
        'cmdDocAddAllg
        '
        Me.cmdDocAddAllg.Image = My.Resources.Resources.AddEditTransparent
        Me.cmdDocAddAllg.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdDocAddAllg.Location = New System.Drawing.Point(46, 3)
        Me.cmdDocAddAllg.Name = "cmdDocAddAllg"
        Me.cmdDocAddAllg.Size = New System.Drawing.Size(163, 23)
        Me.cmdDocAddAllg.TabIndex = 39
        Me.cmdDocAddAllg.Text = "Allgemeines Dokument"
        Me.cmdDocAddAllg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.cmdDocAddAllg, "Allgemeines Dokument hinzufügen/bearbeiten")
        Me.cmdDocAddAllg.UseVisualStyleBackColor = True
        Me.cmdDocAddAllg.Visible = False
        '
        'cmdAddVertragAllg
        '
        Me.cmdAddVertragAllg.Image = My.Resources.Resources.i_edit
        Me.cmdAddVertragAllg.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAddVertragAllg.Location = New System.Drawing.Point(1391, 32)
        Me.cmdAddVertragAllg.Name = "cmdAddVertragAllg"
        Me.cmdAddVertragAllg.Size = New System.Drawing.Size(149, 23)
        Me.cmdAddVertragAllg.TabIndex = 40
        Me.cmdAddVertragAllg.Text = "Allgemeinen Vertrag"
        Me.cmdAddVertragAllg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.cmdAddVertragAllg, "Allgemeinen Vertrag hinzufügen/bearbeiten")
        Me.cmdAddVertragAllg.UseVisualStyleBackColor = True
        Me.cmdAddVertragAllg.Visible = False
        '
        'TabBemerkung
        '
        Me.TabBemerkung.BackColor = System.Drawing.Color.White
        Me.TabBemerkung.Controls.Add(Me.tbBemerkung)
        Me.TabBemerkung.Location = New System.Drawing.Point(4, 22)
        Me.TabBemerkung.Name = "TabBemerkung"
        Me.TabBemerkung.Padding = New System.Windows.Forms.Padding(3)
        Me.TabBemerkung.Size = New System.Drawing.Size(1546, 308)
        Me.TabBemerkung.TabIndex = 6
        Me.TabBemerkung.Text = "Bemerkung"
        '
        'tbBemerkung
        '
        Me.tbBemerkung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbBemerkung.Location = New System.Drawing.Point(3, 3)
        Me.tbBemerkung.Multiline = True
        Me.tbBemerkung.Name = "tbBemerkung"
        Me.tbBemerkung.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.tbBemerkung.Size = New System.Drawing.Size(1540, 302)
        Me.tbBemerkung.TabIndex = 0
        '
        'TabDokumente
        '
        Me.TabDokumente.BackColor = System.Drawing.Color.White
        Me.TabDokumente.Controls.Add(Me.TableLayoutPanel6)
        Me.TabDokumente.Location = New System.Drawing.Point(4, 22)
        Me.TabDokumente.Name = "TabDokumente"
        Me.TabDokumente.Size = New System.Drawing.Size(1546, 308)
        Me.TabDokumente.TabIndex = 2
        Me.TabDokumente.Text = "Dokumente"
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 2
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 488.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.SplitContainer1, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.FlowLayoutPanel6, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.FlowLayoutPanel8, 1, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 2
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(1546, 308)
        Me.TableLayoutPanel6.TabIndex = 4
        '
        'SplitContainer1
        '
        Me.TableLayoutPanel6.SetColumnSpan(Me.SplitContainer1, 2)
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 33)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgDokumente)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.trv)
        Me.SplitContainer1.Size = New System.Drawing.Size(1540, 272)
        Me.SplitContainer1.SplitterDistance = 114
        Me.SplitContainer1.TabIndex = 3
        '
        'dgDokumente
        '
        Me.dgDokumente.AllowUserToAddRows = False
        Me.dgDokumente.AllowUserToDeleteRows = False
        Me.dgDokumente.AllowUserToOrderColumns = True
        Me.dgDokumente.BackgroundColor = System.Drawing.Color.White
        Me.dgDokumente.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgDokumente.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgDokumente.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgDokumente.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Arial", 9.0!)
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(35, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(32, Byte), Integer))
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgDokumente.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgDokumente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgDokumente.EnableHeadersVisualStyles = False
        Me.dgDokumente.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.dgDokumente.GridColor = System.Drawing.Color.White
        Me.dgDokumente.Location = New System.Drawing.Point(0, 0)
        Me.dgDokumente.MultiSelect = False
        Me.dgDokumente.Name = "dgDokumente"
        Me.dgDokumente.ReadOnly = True
        Me.dgDokumente.RowHeadersVisible = False
        Me.dgDokumente.RowHeadersWidth = 25
        Me.dgDokumente.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgDokumente.Size = New System.Drawing.Size(1540, 114)
        Me.dgDokumente.TabIndex = 2
        '
        'trv
        '
        Me.trv.BackColor = System.Drawing.Color.White
        Me.trv.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.trv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trv.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.trv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(35, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.trv.FullRowSelect = True
        Me.trv.HotTracking = True
        Me.trv.ImageIndex = 28
        Me.trv.ImageList = Me.imgDataTree16
        Me.trv.Location = New System.Drawing.Point(0, 0)
        Me.trv.Name = "trv"
        Me.trv.SelectedImageIndex = 28
        Me.trv.ShowLines = False
        Me.trv.Size = New System.Drawing.Size(1540, 154)
        Me.trv.TabIndex = 0
        '
        'imgDataTree16
        '
        Me.imgDataTree16.ImageStream = CType(resources.GetObject("imgDataTree16.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgDataTree16.TransparentColor = System.Drawing.Color.White
        Me.imgDataTree16.Images.SetKeyName(0, "ansicht")
        Me.imgDataTree16.Images.SetKeyName(1, "aussenpl")
        Me.imgDataTree16.Images.SetKeyName(2, "gesch")
        Me.imgDataTree16.Images.SetKeyName(3, "objekt")
        Me.imgDataTree16.Images.SetKeyName(4, "schnitt")
        Me.imgDataTree16.Images.SetKeyName(5, "hollaus")
        Me.imgDataTree16.Images.SetKeyName(6, "boxout")
        Me.imgDataTree16.Images.SetKeyName(7, "box")
        Me.imgDataTree16.Images.SetKeyName(8, "dwf_NotFound")
        Me.imgDataTree16.Images.SetKeyName(9, "dir")
        Me.imgDataTree16.Images.SetKeyName(10, "filedefault")
        Me.imgDataTree16.Images.SetKeyName(11, "dwf")
        Me.imgDataTree16.Images.SetKeyName(12, "mdb")
        Me.imgDataTree16.Images.SetKeyName(13, "zip")
        InitializeDataAndContractorTabs()
        InitializeOverviewAndAdditionalTabs()
        InitializeClientOptionsObligationsTabs()
        InitializeRentAndCostsTabs()
        InitializeInsuranceAssetsPropertiesTabs()
    End Sub

End Class
