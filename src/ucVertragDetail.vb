Imports ISH.XMLStructure
Imports ISH.Prozessdokumente
Imports ISH.MIG_Table
Imports ISH.FormsTools
Imports ISH.Basic_Func
Imports ISH.Miscellaneous
Imports GarlaRen.ucDokumenteOverview
Imports ISH.Convert
Imports Newtonsoft.Json


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ucVertragDetail
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Because the class carries DesignerGenerated, the VB compiler adds a constructor that calls
    ''' InitializeComponent only when no Sub New is declared. A hand-written Sub New must call
    ''' InitializeComponent itself, or every control field below stays Nothing.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls. Assigning another instance to one of
    ''' these fields moves its handlers to the new control and unhooks the old one, and assigning
    ''' Nothing unhooks them. Friend access lets any code in the same assembly do this too.
    ''' </summary>
    Friend WithEvents cmdAddFirma As System.Windows.Forms.Button
    Friend WithEvents cmdAddDokument As System.Windows.Forms.Button
    ''' <summary>
    ''' AskSaveChanges reads this button's Enabled state, together with that of cmdSaveVersicherung,
    ''' as the sign of unsaved edits. When either is enabled the user is asked to save, and the
    ''' function's result is read again from both states after the answer. The Finally block of
    ''' RowSelection calls ButtonsAktivSchalten(False) after every load.
    ''' </summary>
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    ''' <summary>
    ''' RowSelection enables this panel only while a contract row is shown, in step with
    ''' TaBControl1. Passing Nothing disables both, so no button in the panel can act without a
    ''' contract.
    ''' </summary>
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents cmdLiegZuweisung As System.Windows.Forms.Button
    Friend WithEvents TabBemerkung As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Filled from the row's bemerkung column on each RowSelection. A DBNull there shows as an
    ''' empty box, because DBNull.ToString returns an empty string.
    ''' </summary>
    Friend WithEvents tbBemerkung As System.Windows.Forms.TextBox
    Friend WithEvents TabDokumente As System.Windows.Forms.TabPage
    ''' <summary>
    ''' This is one of the six grids whose AutoGenerateColumns the constructor switches off before
    ''' any structure is loaded. Binding a DataSource to it adds no columns of its own, so it shows
    ''' only columns that were added to the grid. ClearControls also unbinds it when no row is
    ''' selected.
    ''' </summary>
    Friend WithEvents dgDokumente As TORTERIO.TORTERIO_DataGridView
    Friend WithEvents TabAuftragnehmer As System.Windows.Forms.TabPage
    ''' <summary>
    ''' RowSelection selects this page when loadNew is True. IsLiegDeletionAllowed accepts it as one
    ''' of three pages from which deletion is allowed.
    ''' </summary>
    Friend WithEvents TabDaten As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbStatus As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tbAuftragswert As System.Windows.Forms.TextBox
    Friend WithEvents dtpZuschlag As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dtpLaufzeitVon As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents dtpLaufzeitBis As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents chkInBearbeitung As System.Windows.Forms.CheckBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents dtpErinnerung As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpLiefertermin As System.Windows.Forms.DateTimePicker
    ''' <summary>
    ''' VB identifiers are case-insensitive, so TaBControl1 and TabControl1 name the same member.
    ''' Another declaration that differs only in letter case would clash with this one.
    ''' </summary>
    Friend WithEvents TaBControl1 As TORTERIO.TORTERIO_TabControl
    Friend WithEvents TabOptionZiehen As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents dtpOptionVon As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpOptionBis As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmdAddOption As System.Windows.Forms.Button
    Friend WithEvents dgOption As TORTERIO.TORTERIO_DataGridView
    Friend WithEvents dtpNeuausschreibung As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents chkSichtbarFuerAlle As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Shown only when perPNR in RowSelection is False, that is when AssignHID is Nothing or empty
    ''' and m_BearbeiterUeberPNR is off. lbident follows the same visibility, while txtBearbeiter
    ''' and cmdBearbeiter take the opposite one.
    ''' </summary>
    Friend WithEvents cbBearbeiter As System.Windows.Forms.ComboBox
    Friend WithEvents TabVertraege As System.Windows.Forms.TabPage
    Friend WithEvents dgVertrag As TORTERIO.TORTERIO_DataGridView
    Friend WithEvents cmdAddVertrag As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents tbFirma As System.Windows.Forms.TextBox
    Friend WithEvents tbStrasse As System.Windows.Forms.TextBox
    Friend WithEvents tbTelefonnr As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    ''' <summary>
    ''' RowSelection sets SelectedValue to m_AuftragnehmerID, which is -1 when the row has no
    ''' auftragnehmerid. The shown selection then depends on whether any list entry carries -1 as
    ''' its value.
    ''' </summary>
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
    Friend WithEvents cbVerfahrensart As System.Windows.Forms.ComboBox
    Friend WithEvents FlowLayoutPanel3 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lbLeistungsempfaenger As System.Windows.Forms.Label
    Friend WithEvents cmdLiegDel As System.Windows.Forms.Button
    Friend WithEvents lbident As System.Windows.Forms.Label
    Friend WithEvents cbLeistungsempfaenger As System.Windows.Forms.ComboBox
    Friend WithEvents cmdAddAnsprchpartner As System.Windows.Forms.Button
    Friend WithEvents cbLiefertermin As System.Windows.Forms.ComboBox
    Friend WithEvents cbBezeichnung As System.Windows.Forms.ComboBox
    Friend WithEvents cmdDocAddAllg As System.Windows.Forms.Button
    Friend WithEvents cmdAddVertragAllg As System.Windows.Forms.Button
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents dtpPreisanpassung As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents tbOrt As System.Windows.Forms.TextBox
    Friend WithEvents tbPLZ As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Unbound on every RowSelection before LoadTabAuftragnehmer runs. Contacts of the previously
    ''' shown contract therefore do not stay visible while the new ones load, or if that load ends
    ''' in the Catch.
    ''' </summary>
    Friend WithEvents dgAnsprechpartner As TORTERIO.TORTERIO_DataGridView
    Friend WithEvents cmdFirmaEdit As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    ''' <summary>
    ''' The constructor makes this box read-only, so the user cannot type into it and only code
    ''' changes its text. It is shown instead of cbBearbeiter when perPNR is True.
    ''' </summary>
    Friend WithEvents txtBearbeiter As System.Windows.Forms.TextBox
    Friend WithEvents cmdBearbeiter As System.Windows.Forms.Button
    Friend WithEvents cmdAuswahl As System.Windows.Forms.Button
    ''' <summary>
    ''' Together with TabDaten and tabUebersicht, this is one of the three selected pages for which
    ''' IsLiegDeletionAllowed can return True.
    ''' </summary>
    Friend WithEvents TabZusatz As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents cbVertragsart As System.Windows.Forms.ComboBox
    Friend WithEvents cbVertragsbereich As System.Windows.Forms.ComboBox
    Friend WithEvents cbJahresvolumen As System.Windows.Forms.ComboBox
    Friend WithEvents cbWiederkehrendeZahlung As System.Windows.Forms.ComboBox
    Friend WithEvents TabAuflagen As System.Windows.Forms.TabPage
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents tbAddAuflage As System.Windows.Forms.TextBox
    Friend WithEvents cmdAddAuflage As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents cbZustaendigePerson As System.Windows.Forms.ComboBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents tbAuftragswertNetto As System.Windows.Forms.TextBox
    Friend WithEvents FlowLayoutPanel4 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents cbTyp As System.Windows.Forms.ComboBox
    Friend WithEvents FlowLayoutPanel5 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents tbProjektleiter As System.Windows.Forms.TextBox
    Friend WithEvents cmdProjektleiter As System.Windows.Forms.Button
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents cbBeendigungsgrund As System.Windows.Forms.ComboBox
    Friend WithEvents cmbLetzteBearbeiter As System.Windows.Forms.ComboBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents tbAZ As System.Windows.Forms.TextBox
    Friend WithEvents dtpVertrag As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents tbZahlunsmodalitaet As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents FlowLayoutPanel6 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents radListenansicht As System.Windows.Forms.RadioButton
    Friend WithEvents radGrpSchlagwort As System.Windows.Forms.RadioButton
    Friend WithEvents radGrpSchlagwort2 As System.Windows.Forms.RadioButton
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents FlowLayoutPanel7 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents radListenansichtVertrag As System.Windows.Forms.RadioButton
    Friend WithEvents radGrpSchlagwoerterVertrag As System.Windows.Forms.RadioButton
    Friend WithEvents radGrpSchlagwoerter2Vertrag As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents FlowLayoutPanel8 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents DataGridFilterBox1 As TORTERIO.DataGridFilterBox
    Friend WithEvents lbAnzahl As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel9 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents DataGridFilterBox2 As TORTERIO.DataGridFilterBox
    Friend WithEvents lbAnzahlVertrag As System.Windows.Forms.Label
    Friend WithEvents imgDataTree16 As System.Windows.Forms.ImageList
    Friend WithEvents cmdVertragstyp As System.Windows.Forms.Button
    Friend WithEvents cmsVertragstyp As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmnuSchlagwort As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuDokumentenart As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuSchlagwortentfernen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuDokumentenartEntfernen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lbLiegzuweisung As System.Windows.Forms.Label
    Friend WithEvents cmdDokuFenster As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents tbGekuendigtVon As System.Windows.Forms.TextBox
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents tbMobil As System.Windows.Forms.TextBox
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents chkLaufzeitEnde As System.Windows.Forms.CheckBox
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents tbbkAkonto As System.Windows.Forms.TextBox
    Friend WithEvents FlowLayoutPanel11 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents cbAuflagenTyp As System.Windows.Forms.ComboBox
    Friend WithEvents lbAusgabe As System.Windows.Forms.Label
    Friend WithEvents TabMieteZusatz As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents tbUnterzeichnung As System.Windows.Forms.TextBox
    Friend WithEvents tbIndexueberpruefung As System.Windows.Forms.TextBox
    Friend WithEvents tbOrtMiete As System.Windows.Forms.TextBox
    Friend WithEvents tbKuendigungsverzicht As System.Windows.Forms.TextBox
    Friend WithEvents tbFaszikelnummer As System.Windows.Forms.TextBox
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents nUpDownMonat As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' RowSelection sets Minimum to 1950 after LoadDatenTabMiete and before LoadMiete2.
    ''' NumericUpDown raises Value to a new Minimum that exceeds it, so a current value below 1950
    ''' becomes 1950 at that point.
    ''' </summary>
    Friend WithEvents nUpDownJahr As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents nUpDownMonatUeberpruefung As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents tbMonatManuelleUeberpruefung As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The constructor removes this page when m_SecPolicyTabBetriebskosten denies read. A removed
    ''' page is no longer in TabPages or among the tab control's children, so ClearAllNotifications
    ''' and ClearControls(TaBControl1) do not reach it.
    ''' </summary>
    Friend WithEvents TabBetriebskosten As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Column 1 of row 2 in this panel holds the Heizkosten price history, which SetPreishistorie
    ''' replaces for each contract. It is the only built-in history created with the remark field
    ''' shown.
    ''' </summary>
    Friend WithEvents TableLayoutPanel12 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents cmbKostenStatus As System.Windows.Forms.ComboBox
    Friend WithEvents TableLayoutPanel11 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents tbKostenFirma As System.Windows.Forms.TextBox
    Friend WithEvents tbKostenAdresse As System.Windows.Forms.TextBox
    Friend WithEvents tbKostenOrt As System.Windows.Forms.TextBox
    Friend WithEvents tbKostenTelnr As System.Windows.Forms.TextBox
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents tbKostenBetrag As System.Windows.Forms.TextBox
    Friend WithEvents tbHeizkosten As System.Windows.Forms.TextBox
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents chkUeberpruefung As System.Windows.Forms.CheckBox
    Friend WithEvents chkSaleAndLeaseBack As System.Windows.Forms.CheckBox
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents tbInstandhaltung As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The constructor ties this page to m_SecPolicyTabVersicherungsevidenz. The policy
    ''' m_SecPolicyTabVersicherung governs TabVersicherungen instead.
    ''' </summary>
    Friend WithEvents TabVersicherung As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel13 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents Label104 As System.Windows.Forms.Label
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents Label108 As System.Windows.Forms.Label
    Friend WithEvents Label109 As System.Windows.Forms.Label
    Friend WithEvents Label110 As System.Windows.Forms.Label
    Friend WithEvents Label111 As System.Windows.Forms.Label
    Friend WithEvents Label112 As System.Windows.Forms.Label
    Friend WithEvents Label113 As System.Windows.Forms.Label
    Friend WithEvents Label114 As System.Windows.Forms.Label
    Friend WithEvents Label115 As System.Windows.Forms.Label
    Friend WithEvents Label116 As System.Windows.Forms.Label
    Friend WithEvents Label117 As System.Windows.Forms.Label
    Friend WithEvents tbAnzahlParkplatz As System.Windows.Forms.TextBox
    Friend WithEvents tbVersicherungssumme As System.Windows.Forms.TextBox
    Friend WithEvents FlowLayoutPanel13 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents cmbVertragsrisiko As TORTERIO.BLL.ComboLookupValues
    Friend WithEvents picVersicherungsTyp As System.Windows.Forms.PictureBox
    Friend WithEvents cmdAddVersTyp As System.Windows.Forms.Button
    Friend WithEvents dgVertragsrisiko As TORTERIO.TORTERIO_DataGridView
    Friend WithEvents tbPraemie As System.Windows.Forms.TextBox
    Friend WithEvents tbPraemienzahler As System.Windows.Forms.TextBox
    Friend WithEvents tbVerwaltendeAbt As System.Windows.Forms.TextBox
    Friend WithEvents tbVersicherungsnehmer As System.Windows.Forms.TextBox
    Friend WithEvents tbMarkler As System.Windows.Forms.TextBox
    Friend WithEvents tbKennzeichen As System.Windows.Forms.TextBox
    Friend WithEvents tbInventarnummer As System.Windows.Forms.TextBox
    Friend WithEvents tbHubraum As System.Windows.Forms.TextBox
    Friend WithEvents tbKW As System.Windows.Forms.TextBox
    Friend WithEvents tbBonus As System.Windows.Forms.TextBox
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents dtpAbmeldung As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpUmmeldung As System.Windows.Forms.DateTimePicker
    Friend WithEvents tbGesamtbetrag As System.Windows.Forms.TextBox
    Friend WithEvents dtpErstzulassung As System.Windows.Forms.DateTimePicker
    Friend WithEvents tbFahrzeugart As System.Windows.Forms.TextBox
    Friend WithEvents dtpAnmeldung As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label118 As System.Windows.Forms.Label
    Friend WithEvents tbVersichertesObjekt As System.Windows.Forms.TextBox
    Friend WithEvents Label119 As System.Windows.Forms.Label
    Friend WithEvents tbKFZSteuer As System.Windows.Forms.TextBox
    Friend WithEvents Label120 As System.Windows.Forms.Label
    Friend WithEvents tbZusatzinformation As System.Windows.Forms.TextBox
    Friend WithEvents tbFahrgestellnummer As System.Windows.Forms.TextBox
    Friend WithEvents tbType As System.Windows.Forms.TextBox
    Friend WithEvents Label121 As System.Windows.Forms.Label
    Friend WithEvents tbKostenParkplatz As System.Windows.Forms.TextBox
    Friend WithEvents Label122 As System.Windows.Forms.Label
    Friend WithEvents Label123 As System.Windows.Forms.Label
    Friend WithEvents dtpMindestlaufzeit As System.Windows.Forms.DateTimePicker
    Friend WithEvents FlowLayoutPanel14 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents NumUpDownLaufzeit As System.Windows.Forms.NumericUpDown
    Friend WithEvents cbLaufzeitText As System.Windows.Forms.ComboBox
    Friend WithEvents FlowLayoutPanel15 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lbLetzteAenderung As System.Windows.Forms.Label
    Friend WithEvents Label124 As System.Windows.Forms.Label
    Friend WithEvents dtpKuendigungAm As System.Windows.Forms.DateTimePicker
    Friend WithEvents NumUpdDownKuendigungWann As System.Windows.Forms.NumericUpDown
    Friend WithEvents cbKuendigungWannText As System.Windows.Forms.ComboBox
    Friend WithEvents Label125 As System.Windows.Forms.Label
    Friend WithEvents cbgeKuendigtZum As System.Windows.Forms.ComboBox
    Friend WithEvents Label126 As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel16 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label127 As System.Windows.Forms.Label
    Friend WithEvents tbNrExtern As System.Windows.Forms.TextBox
    Friend WithEvents tbOrgeinheit As System.Windows.Forms.TextBox
    Friend WithEvents NumUpdSteigerung As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel14 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cbIndex As System.Windows.Forms.ComboBox
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents FlowLayoutPanel18 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel20 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents cmdBerechnung As System.Windows.Forms.Button
    Friend WithEvents FlowLayoutPanel21 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lbAktuellerWert As System.Windows.Forms.Label
    Friend WithEvents Label130 As System.Windows.Forms.Label
    Friend WithEvents lbIndexWerte As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel17 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lbSchwellenwerte As System.Windows.Forms.Label
    Friend WithEvents lbNaechstePreisanpassung As System.Windows.Forms.Label
    Friend WithEvents TabAnlagen As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel15 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmsAnlagen As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsZoomAnlage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents dgAnlagenzuw As TORTERIO.TORTERIO_DataGridView
    Friend WithEvents TabLiegzuw As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel16 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents dgZusLiegenschaft As TORTERIO.TORTERIO_DataGridView
    Friend WithEvents FlowLayoutPanel19 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents cmbZusaetzlicheLiegenschaft As System.Windows.Forms.ComboBox
    Friend WithEvents cmdAddLiegenschaft As System.Windows.Forms.Button
    Friend WithEvents cmdSearchLiegenschaft As System.Windows.Forms.Button
    Friend WithEvents TabAuftraggeber As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel17 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents dgAnsprechpartnerGeber As TORTERIO.TORTERIO_DataGridView
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents tbFirmaGeber As System.Windows.Forms.TextBox
    Friend WithEvents Label128 As System.Windows.Forms.Label
    Friend WithEvents cbAuftraggeber As System.Windows.Forms.ComboBox
    Friend WithEvents tbAranrGeber As System.Windows.Forms.TextBox
    Friend WithEvents Label129 As System.Windows.Forms.Label
    Friend WithEvents tbUidnrGeber As System.Windows.Forms.TextBox
    Friend WithEvents Label131 As System.Windows.Forms.Label
    Friend WithEvents Label132 As System.Windows.Forms.Label
    Friend WithEvents tbEmailGeber As System.Windows.Forms.TextBox
    Friend WithEvents Label133 As System.Windows.Forms.Label
    Friend WithEvents Label134 As System.Windows.Forms.Label
    Friend WithEvents Label135 As System.Windows.Forms.Label
    Friend WithEvents Label136 As System.Windows.Forms.Label
    Friend WithEvents tbStrasseGeber As System.Windows.Forms.TextBox
    Friend WithEvents dtpVertragUebersicht As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label148 As System.Windows.Forms.Label
    Friend WithEvents cbVertragsartUebersicht As System.Windows.Forms.ComboBox
    Friend WithEvents chkBefristetUebersicht As System.Windows.Forms.CheckBox
    Friend WithEvents cmdReloadAuftragnehmer As System.Windows.Forms.Button
    Friend WithEvents cmdReloadAuftraggeber As System.Windows.Forms.Button
    Friend WithEvents cbBezeichnungUebersicht As System.Windows.Forms.ComboBox
    Friend WithEvents dgfilterZusLiegenschaft As TORTERIO.DataGridFilterBox
    Friend WithEvents cmsZusLiegenschaft As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuDeleteZuwZusLiegenschaft As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label151 As System.Windows.Forms.Label
    Friend WithEvents cbVertragsPruefKennzeichen As System.Windows.Forms.ComboBox
    Friend WithEvents FlowLayoutPanel22 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents cmdIpaSelect As System.Windows.Forms.Button
    ''' <summary>
    ''' The field type is CheckBox, unlike the ComboBox fields with the same cb prefix, so it
    ''' exposes Checked rather than SelectedItem or SelectedValue.
    ''' </summary>
    Friend WithEvents cbFachabteilungPersonenauswahl As System.Windows.Forms.CheckBox
    Friend WithEvents Label152 As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel23 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents cbKostenstelle As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' The field type is Button, so the tb prefix here does not mean a TextBox. Handlers for it
    ''' receive Button events.
    ''' </summary>
    Friend WithEvents tbKostenstelleZuweisen As System.Windows.Forms.Button
    Friend WithEvents FlowLayoutPanel24 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label159 As System.Windows.Forms.Label
    Friend WithEvents tbUrl As System.Windows.Forms.TextBox
    Friend WithEvents picKundmachung As System.Windows.Forms.PictureBox
    Friend WithEvents TabVersicherungen As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Column 1 of rows 3 to 7 takes five price histories, for Versicherung_Wert,
    ''' Versicherung_Zugang, Versicherung_Abgang, Versicherung_Investitionsdeckung and
    ''' Versicherung_Versicherungsflaeche, all without the remark field. Any control already in
    ''' those cells is removed and disposed on each reload.
    ''' </summary>
    Friend WithEvents TableLayoutPanel19 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents Label161 As System.Windows.Forms.Label
    Friend WithEvents Label162 As System.Windows.Forms.Label
    Friend WithEvents Label167 As System.Windows.Forms.Label
    Friend WithEvents Label163 As System.Windows.Forms.Label
    Friend WithEvents Label164 As System.Windows.Forms.Label
    Friend WithEvents tbVersicherungKategorie As System.Windows.Forms.TextBox
    Friend WithEvents tbVersicherungPolizze As System.Windows.Forms.TextBox
    Friend WithEvents tbVersicherungArt As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents dgAuftraege As TORTERIO.ADGV.AdvancedDataGridView
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label168 As System.Windows.Forms.Label
    ''' <summary>
    ''' AddCustomPreishistorien rebuilds this panel from scratch for each contract. It adds one
    ''' AutoSize row per price type from Dblayer.GetPreistypen, with a label in column 0 and the
    ''' history in column 1, and keeps at least one row even when there are no types.
    ''' </summary>
    Friend WithEvents tlpCustomPreishistorien As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnAddPreishistorie As System.Windows.Forms.Button
    ''' <summary>
    ''' AskSaveChanges calls this button's Click handler directly when the user answers Yes and
    ''' cmdSave is not enabled, so that handler must cope with a call that no click started.
    ''' </summary>
    Friend WithEvents cmdSaveVersicherung As System.Windows.Forms.Button
    Friend WithEvents tbIndexregelung As System.Windows.Forms.TextBox
    Friend WithEvents lbVerkaufsorganisation As System.Windows.Forms.Label
    Friend WithEvents lbVertriebsweg As System.Windows.Forms.Label
    Friend WithEvents tbVertriebsweg As System.Windows.Forms.TextBox
    Friend WithEvents lbSparte As System.Windows.Forms.Label
    Friend WithEvents tbSparte As System.Windows.Forms.TextBox
    Friend WithEvents Label169 As System.Windows.Forms.Label
    Friend WithEvents Label170 As System.Windows.Forms.Label
    Friend WithEvents tbBetreibskostenAnmerkung As System.Windows.Forms.TextBox
    Friend WithEvents FlowLayoutPanel28 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label171 As System.Windows.Forms.Label
    Friend WithEvents dtpBetriebskostenDatum As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel20 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label172 As System.Windows.Forms.Label
    Friend WithEvents Label173 As System.Windows.Forms.Label
    Friend WithEvents Label174 As System.Windows.Forms.Label
    Friend WithEvents Label175 As System.Windows.Forms.Label
    Friend WithEvents dtpBankgarantieBis As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpBankgarantieVon As System.Windows.Forms.DateTimePicker
    Friend WithEvents nudBankgarantieHoehe As System.Windows.Forms.NumericUpDown
    Friend WithEvents tbBankgarantieAnmerkung As System.Windows.Forms.TextBox
    Friend WithEvents trv As TORTERIO.TORTERIO_TreeView
    Friend WithEvents trvVertrag As TORTERIO.TORTERIO_TreeView
    Friend WithEvents lbAnteileGB As System.Windows.Forms.Label
    Friend WithEvents tbAnteileGB As System.Windows.Forms.TextBox

#Region "Declarations"
    Private m_PluginManager As TORTERIO.PlugInLib.PlugInManager
    ''' <summary>
    ''' The data source passed to the constructor. Every price history control,
    ''' Dblayer.GetPreistypen and LoadComboAuftragGeberNehmer receive this same reference.
    ''' </summary>
    Private m_ds As TORTERIO.XMLStructure.TORTERIODataSource
    ''' <summary>
    ''' These three public IDs can be set from outside the control. They are 0 until assigned, so
    ''' code reading them cannot tell an unset ID from a stored 0.
    ''' </summary>
    Public m_AuftragnehmerID As Integer
    ''' <summary>
    ''' RowSelection stores -1, not 0, for a row without auftraggeberid and for no row at all. Once
    ''' a row has been handled, -1 marks a missing Auftraggeber, while 0 still means nothing has
    ''' been loaded.
    ''' </summary>
    Public m_AuftraggeberID As Integer
    ''' <summary>
    ''' Taken from the row's autoid and reset to 0 when RowSelection gets Nothing. The price history
    ''' controls and LoadDatenZusLiegenschaft are built from this value, so RowSelection sets it
    ''' before they load.
    ''' </summary>
    Public m_VertragID As Integer
    ''' <summary>
    ''' These String fields are Nothing until assigned. Calling an instance method on one before
    ''' then raises a NullReferenceException.
    ''' </summary>
    Private m_rkvid As String
    ''' <summary>
    ''' Filled from the row's bezeichnung column on each selection. When no row is shown it is reset
    ''' to an empty string, not Nothing.
    ''' </summary>
    Private m_vertragsbezeichnung As String
    ''' <summary>
    ''' Until assigned this holds DateTime.MinValue, not Nothing. Reading it before assignment
    ''' returns that value instead of failing.
    ''' </summary>
    Private m_Neuausschreibung As DateTime
    ''' <summary>
    ''' Inside this class the field name ucAuftragnehmer hides the type of the same name. Any
    ''' reference to the type here must stay qualified as GarlaRen.ucAuftragnehmer, as in this
    ''' declaration.
    ''' </summary>
    Private ucAuftragnehmer As GarlaRen.ucAuftragnehmer
    ''' <summary>
    ''' Each security policy field is Nothing until assigned. Using a member of one before it is set
    ''' raises a NullReferenceException.
    ''' </summary>
    Private m_SecPolicy As DRARALIOSecurityPolicy
    ''' <summary>
    ''' The constructor loads this field and the policy fields after it once each, under fixed keys.
    ''' Only m_SecPolicy has a key that varies, between ProzessDokumente_DOX and ProzessDokumente
    ''' depending on FromWI.
    ''' </summary>
    Private m_SecPolicyAuflagenEinmalig As DRARALIOSecurityPolicy
    Private m_SecPolicyAuflagenWiederkehrend As DRARALIOSecurityPolicy
    Private m_SecPolicyAuflagenVorschrift As DRARALIOSecurityPolicy
    Private m_SecPolicyNettoBrutto As DRARALIOSecurityPolicy
    ''' <summary>
    ''' Its AllowRead alone decides whether TabVersicherungen stays in the tab control.
    ''' </summary>
    Private m_SecPolicyTabVersicherung As DRARALIOSecurityPolicy
    ''' <summary>
    ''' Its AllowRead alone decides whether TabVersicherung stays in the tab control.
    ''' </summary>
    Private m_SecPolicyTabVersicherungsevidenz As DRARALIOSecurityPolicy
    Private m_SecPolicyTabBetriebskosten As DRARALIOSecurityPolicy
    Private m_SecPolicyTabMiete As DRARALIOSecurityPolicy
    ''' <summary>
    ''' Only its AllowWrite is read. When m_SecPolicy.AllowWrite is False and this one is True,
    ''' cmdSaveVersicherung becomes visible.
    ''' </summary>
    Private m_SecPolicyTabVersicherungEditierbar As DRARALIOSecurityPolicy
    ''' <summary>
    ''' Its AllowRead switches the pair LinkLabel1 and LinkLabel4: True shows LinkLabel4, False
    ''' shows LinkLabel1.
    ''' </summary>
    Private m_SecPolicyBKLinkLabelSwitch As DRARALIOSecurityPolicy
    ''' <summary>
    ''' This starts as False, so change events are not blocked until something sets it to True.
    ''' </summary>
    Private m_BlockFachabteilungPersonChangeEvent As Boolean
    ''' <summary>
    ''' The DataTable fields start as Nothing. Reading Rows or Columns on one before it is assigned
    ''' raises a NullReferenceException.
    ''' </summary>
    Private m_SelectedLiegenschaften As DataTable
    ''' <summary>
    ''' This is Nothing until a row is assigned. Field access through it before that fails the same
    ''' way.
    ''' </summary>
    Private m_dr As DataRow 'datenzeile für den allgemeinen Vertrag
    Private m_dtAuftragnehmer As DataTable
    Private m_dtAuftragGeber As DataTable
    ''' <summary>
    ''' Both flags start as False until something sets them.
    ''' </summary>
    Private m_FromWI As Boolean
    ''' <summary>
    ''' Read from the setting RKVView.ProzessDokumente.BearbeiterUeberPNR with True as the second
    ''' argument. When it is True, RowSelection uses txtBearbeiter and cmdBearbeiter whatever
    ''' AssignHID holds.
    ''' </summary>
    Private m_BearbeiterUeberPNR As Boolean

    ''' <summary>
    ''' This public form reference is Nothing until assigned, and code outside the control may also
    ''' assign or replace it.
    ''' </summary>
    Public m_FormDocuebersicht As FDocUebersicht
    ''' <summary>
    ''' This starts as False, so any handler that checks it does nothing until it is switched on.
    ''' </summary>
    Private m_EnableEvents As Boolean
    ''' <summary>
    ''' This index is 0 until assigned, and 0 is also a valid tab position, so an unset value cannot
    ''' be told apart from the first tab.
    ''' </summary>
    Private m_TabMieteIndex As Integer

    ''' <summary>
    ''' This is a fixed display text. Any comparison against it must match these exact characters,
    ''' because the compiler copies a Const value into each place it is used.
    ''' </summary>
    Private Const constKeineAuswahl As String = "keine Auswahl"
    ''' <summary>
    ''' This starts as False until assigned.
    ''' </summary>
    Private m_UseDokumenteDB As Boolean

    ''' <summary>
    ''' These two flags start as False and are kept apart, so the contractor side and the client
    ''' side can be marked separately.
    ''' </summary>
    Private m_SaveAuftragnehmer As Boolean
    ''' <summary>
    ''' RowSelection resets both save flags to False for every contract, before the Auftragnehmer
    ''' and Auftraggeber tabs are loaded. A mark from the previous contract therefore never carries
    ''' over.
    ''' </summary>
    Private m_SaveAuftraggeber As Boolean
    ''' <summary>
    ''' This public field is not declared WithEvents, so no Handles clause can bind to its events;
    ''' handlers must be attached with AddHandler. It is Nothing until something assigns it.
    ''' </summary>
    Public ContentChangedProvider As TORTERIO.ControlContentChangedProvider

    ''' <summary>
    ''' This is Nothing until assigned. In VB the = operator treats Nothing and an empty string as
    ''' equal for String, while String.IsNullOrEmpty and Is Nothing tell the two apart.
    ''' </summary>
    Private m_AssignHID As String

    ''' <summary>
    ''' This auto-implemented property starts as False and can be set from outside the control.
    ''' </summary>
    Public Property ComboReload As Boolean
    ''' <summary>
    ''' RaiseEvent does nothing when no handler is attached, so raising SaveVertrag never fails just
    ''' because no listener is attached.
    ''' </summary>
    Public Event SaveVertrag As EventHandler

    ''' <summary>
    ''' This event uses the same EventHandler signature as SaveVertrag, and raising it with no
    ''' handler attached is likewise a no-op.
    ''' </summary>
    Public Event EventReloadDatarow As EventHandler

    ''' <summary>
    ''' The first four flags and the four ending in V are separate fields, so changing one set never
    ''' changes the other. All eight start as False until toggled.
    ''' </summary>
    Private m_sortDTVertragAsc As Boolean
    Private m_sortDTBeginnAsc As Boolean
    Private m_sortDTEndeAsc As Boolean
    Private m_sortDTErinnerungAsc As Boolean
    Private m_sortDTVertragAscV As Boolean
    Private m_sortDTBeginnAscV As Boolean
    Private m_sortDTEndeAscV As Boolean
    Private m_sortDTErinnerungAscV As Boolean
    ''' <summary>
    ''' This is Nothing until assigned, and Rows cannot be read before then.
    ''' </summary>
    Private m_dtAuftraege As DataTable
    ''' <summary>
    ''' These two Double values are 0.0 until assigned. Any comparison made against them before that
    ''' runs against 0.0.
    ''' </summary>
    Private m_SchwellenwertPlus As Double
    Private m_SchwellenwertMinus As Double

    ''' <summary>
    ''' This is Nothing until assigned.
    ''' </summary>
    Private m_dtVerType As DataTable
    ''' <summary>
    ''' These constant strings are copied into each use at compile time. Changing the text here
    ''' changes every lookup that uses them at once.
    ''' </summary>
    Private Const Bereich As String = "Prozessdokumente"
    Private Const SubBereichVers As String = "Versicherungsevidenz"

    ''' <summary>
    ''' This ErrorProvider is separate from the designer's ErrorProvider1. It is not WithEvents and
    ''' is Nothing until assigned, so errors set on one provider do not show on the other.
    ''' </summary>
    Private m_errPro As System.Windows.Forms.ErrorProvider

#End Region

    ''' <summary>
    ''' InitializeComponent must run first, because every later step reads control fields. All
    ''' loading sits in one Try: an exception in any step is reported through LogHandler.ShowError
    ''' and skips the steps after it. The control is still created, and policy fields the code had
    ''' not reached stay Nothing.
    ''' </summary>
    Public Sub New(ds As TORTERIO.XMLStructure.TORTERIODataSource, pluginManager As TORTERIO.PlugInLib.PlugInManager, FromWI As Boolean)
        InitializeComponent()
        m_ds = ds
        m_PluginManager = pluginManager
        m_FromWI = FromWI
        Try
            ' The first policy's key depends on FromWI: True reads ProzessDokumente_DOX and False
            ' reads ProzessDokumente. The remaining keys are fixed.
            m_SecPolicy = DRARALIOSecurityProvider.GetInheritedSecPolicy(If(FromWI, "ProzessDokumente_DOX", "ProzessDokumente"))
            m_SecPolicyAuflagenEinmalig = DRARALIOSecurityProvider.GetInheritedSecPolicy("ProzessDokumenteAuflagenEinmalig")
            m_SecPolicyAuflagenWiederkehrend = DRARALIOSecurityProvider.GetInheritedSecPolicy("ProzessDokumenteAuflagenWiederkehrend")
            m_SecPolicyAuflagenVorschrift = DRARALIOSecurityProvider.GetInheritedSecPolicy("ProzessDokumenteAuflagenVorschrift")
            m_SecPolicyNettoBrutto = DRARALIOSecurityProvider.GetInheritedSecPolicy("ProzessDokumenteNettoBrutto")
            m_SecPolicyTabVersicherung = DRARALIOSecurityProvider.GetInheritedSecPolicy("ProzessDokumenteTabVersicherung")
            m_SecPolicyTabVersicherungsevidenz = DRARALIOSecurityProvider.GetInheritedSecPolicy("ProzessDokumenteTabVersicherungsevidenz")
            m_SecPolicyTabBetriebskosten = DRARALIOSecurityProvider.GetInheritedSecPolicy("ProzessDokumenteTabBetriebskosten")
            m_SecPolicyTabMiete = DRARALIOSecurityProvider.GetInheritedSecPolicy("ProzessDokumenteTabMiete")
            m_SecPolicyTabVersicherungEditierbar = DRARALIOSecurityProvider.GetInheritedSecPolicy("ProzessDokumenteTabVersicherungEditierbar")
            m_SecPolicyBKLinkLabelSwitch = DRARALIOSecurityProvider.GetInheritedSecPolicy("ProzessDokumenteBKLinkLabelSwitch")
            ' Both settings are read through PropertyService with False and True as the second
            ' arguments. UseDatabase and BearbeiterUeberPNR are therefore read here once per
            ' control, not again on each row.
            m_UseDokumenteDB = TORTERIO.PropertyService.Get(Of Boolean)("RKVView.Documents.UseDatabase", False)
            m_BearbeiterUeberPNR = TORTERIO.PropertyService.Get(Of Boolean)("RKVView.ProzessDokumente.BearbeiterUeberPNR", True)
            ' Created here so that ClearAllNotifications can call Clear on it. Before this line
            ' runs, the public field is Nothing.
            ContentChangedProvider = New TORTERIO.ControlContentChangedProvider()
            ' The tabs' marker for AI-filled fields (the designer gives the tab control no image list).
            TaBControl1.ImageList = New ImageList()
            ' The image is a transparent 16 by 16 bitmap stored under the key AI_Content_Changed.
            ' ClearAllNotifications removes it from every tab again by setting ImageIndex to -1.
            TaBControl1.ImageList.Images.Add("AI_Content_Changed", New Bitmap(16, 16))

            ' Removing a page takes it and all its child controls out of TaBControl1. Code that
            ' later walks TabPages or the control tree no longer reaches them, although the fields
            ' still refer to them.
            If Not m_SecPolicyTabVersicherung.AllowRead Then TaBControl1.TabPages.Remove(TabVersicherungen)
            If Not m_SecPolicyTabVersicherungsevidenz.AllowRead Then TaBControl1.TabPages.Remove(TabVersicherung)
            If Not m_SecPolicyTabBetriebskosten.AllowRead Then TaBControl1.TabPages.Remove(TabBetriebskosten)
            ' Both labels are set from the same AllowRead with opposite values, so after this
            ' point exactly one of LinkLabel1 and LinkLabel4 is visible.
            LinkLabel1.Visible = Not m_SecPolicyBKLinkLabelSwitch.AllowRead
            LinkLabel4.Visible = m_SecPolicyBKLinkLabelSwitch.AllowRead
            ' The button shows only when general write is denied and
            ' m_SecPolicyTabVersicherungEditierbar allows write. A user who has full write rights
            ' therefore never sees it.
            cmdSaveVersicherung.Visible = Not m_SecPolicy.AllowWrite AndAlso m_SecPolicyTabVersicherungEditierbar.AllowWrite
            txtBearbeiter.ReadOnly = True
            ' The array literal collects six grids typed as DataGridView. dgAnlagenzuw,
            ' dgZusLiegenschaft and dgAuftraege are not in it and keep their own
            ' AutoGenerateColumns setting.
            For Each dg As DataGridView In {dgOption, dgDokumente, dgVertrag, dgAnsprechpartner, dgAnsprechpartnerGeber, dgVertragsrisiko}
                dg.AutoGenerateColumns = False
            Next

            ' These calls run strictly in this order. If one throws, the Catch below skips every
            ' call after it, including LoadCombos, and the remaining lists and grid structures
            ' stay empty.
            LoadOptionenStruktur()
            LoadAuftragnehmerStruktur()
            LoadAuftragGeberStruktur()
            LoadDokumentStruktur()
            LoadVertragStruktur()
            LoadAuflageStruktur()
            LoadDGVersicherungstypenStruktur()
            LoadStrukturAnlagen()
            LoadStrukturZusLiegzuweisung()
            LoadComboStatus()
            LoadAuflagenCombo()
            LoadIndexCombo()
            LoadVersicherungsevidenzGrundDaten()
            LoadComboPruefungsKennzeichen()
            LoadKostenstelle()
            LoadCombos()
        Catch ex As Exception
            ' The German message is joined with ex.Message, and the exception itself is passed on
            ' together with GetType(ucVertragDetail) as the source.
            TORTERIO.LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Laden der Vertragsdetails " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' The lists filled from the stored contracts; reloaded on the next row selection when ComboReload is set.
    ''' </summary>
    Private Sub LoadCombos()
        ' Called once from the constructor, and again from RowSelection whenever ComboReload is
        ' True. That second call comes before the row's values are assigned, so the SelectedValue
        ' lookups there search the freshly loaded lists.
        LoadBearbeiter()
        LoadLeistungsempfaenger()
        LoadKuendigung()
        LoadLiefertermin()
        LoadBezeichnung()
        LoadVertragsart()
        LoadVertragsbereich()
        LoadJahresvolumen()
        LoadWiederkehrende()
        LoadZustaendigePerson()
        LoadTypen()
        LoadBeendigungsgrund()
        ' This is the only load in the list that receives m_ds as an argument.
        LoadComboAuftragGeberNehmer(m_ds)
    End Sub

    ''' <summary>
    ''' When set, the editor comes from the PNR in txtBearbeiter.Tag instead of cbBearbeiter.
    ''' </summary>
    Public Property AssignHID As String
        Get
            Return m_AssignHID
        End Get
        Set(value As String)
            ' The value is stored without checks. RowSelection compares it with String.Empty using
            ' the = rules of VB, so Nothing and an empty string both count as unset.
            m_AssignHID = value
        End Set
    End Property

    ''' <summary>
    ''' Shows the contract row on every tab; Nothing empties and disables the panel. loadNew marks a
    ''' contract just added, which opens on the data tab.
    ''' </summary>
    Public Sub RowSelection(row As DataRow, loadNew As Boolean)
        ' The Finally block runs on every path, including the Exit Sub for a Nothing row and any
        ' caught exception. It therefore always re-enables events and always calls
        ' ButtonsAktivSchalten(False).
        Try
            ' Events stay off while controls are filled, so handlers that check m_EnableEvents
            ' ignore these changes made by code.
            m_EnableEvents = False
            m_dr = row
            TaBControl1.Enabled = row IsNot Nothing
            FlowLayoutPanel1.Enabled = row IsNot Nothing
            ' With no row, the IDs become -1, the strings become empty, and m_Neuausschreibung =
            ' Nothing stores DateTime.MinValue. ClearControls then empties only TextBoxes and
            ' unbinds DataGridViews, so combos, pickers, checkboxes and numeric fields keep their
            ' last values behind the disabled tab control.
            If row Is Nothing Then
                m_VertragID = 0
                m_rkvid = ""
                m_vertragsbezeichnung = ""
                m_Neuausschreibung = Nothing
                m_AuftragnehmerID = -1
                m_AuftraggeberID = -1
                ClearControls(TaBControl1)
                Exit Sub
            End If
            ' Reloading before the row's values are read lets the SelectedValue assignments below
            ' find the current entries. Clearing the flag makes later selections skip the reload
            ' until something sets it again.
            If ComboReload Then
                LoadCombos()
                ComboReload = False
            End If

            ' CInt throws on a DBNull autoid. Control then jumps to the Catch, with m_dr already
            ' pointing at the new row while the other fields still hold the previous contract's
            ' values.
            m_VertragID = CInt(row("autoid"))
            ' ToString turns a DBNull column into an empty string, so after a row is shown m_rkvid
            ' and m_vertragsbezeichnung are never Nothing.
            m_rkvid = row("rkvid").ToString
            m_vertragsbezeichnung = row("bezeichnung").ToString
            ' IsDate returns False for DBNull or for a value that is not a date. Both cases fall
            ' back to Nothing, which stores DateTime.MinValue in the field.
            m_Neuausschreibung = If(IsDate(row("neuausschreibung")), CDate(row("neuausschreibung")), Nothing)
            ' For example, an auftragnehmerid of DBNull gives -1, and a stored 12 gives 12.
            ' m_AuftraggeberID follows the same rule on the next line.
            m_AuftragnehmerID = If(IsDBNull(row("auftragnehmerid")), -1, CInt(row("auftragnehmerid")))
            m_AuftraggeberID = If(IsDBNull(row("auftraggeberid")), -1, CInt(row("auftraggeberid")))
            m_SaveAuftragnehmer = False
            m_SaveAuftraggeber = False

            LoadTabDaten(row)
            ' Set again after LoadTabDaten, so the remaining loads run with events off whatever
            ' value that call left in the flag.
            m_EnableEvents = False
            ' For example, AssignHID = Nothing and m_BearbeiterUeberPNR = False make perPNR False,
            ' so cbBearbeiter and lbident show. A non-empty AssignHID, or the setting True, shows
            ' txtBearbeiter and cmdBearbeiter instead.
            Dim perPNR As Boolean = m_AssignHID <> String.Empty OrElse m_BearbeiterUeberPNR
            txtBearbeiter.Visible = perPNR
            cmdBearbeiter.Visible = perPNR
            cbBearbeiter.Visible = Not perPNR
            lbident.Visible = Not perPNR
            tbBemerkung.Text = row("bemerkung").ToString
            ' SelectedValue is assigned a string here. If no entry matches, the ComboBox is left
            ' without a selection, and only cbKostenstelle gets a fallback below.
            cbVertragsPruefKennzeichen.SelectedValue = row("pruefkz").ToString
            cbKostenstelle.SelectedValue = row("kostenstelle").ToString
            ' For example, a kostenstelle value that is not in the list leaves SelectedIndex at
            ' -1, so the first entry is chosen instead. With an empty list the index stays -1.
            If cbKostenstelle.SelectedIndex < 0 AndAlso cbKostenstelle.Items.Count > 0 Then cbKostenstelle.SelectedIndex = 0

            cbAuftragnehmer.SelectedValue = m_AuftragnehmerID
            cbAuftragnehmerUebersicht.SelectedValue = m_AuftragnehmerID
            cbAuftraggeber.SelectedValue = m_AuftraggeberID
            cbAuftraggeberUebersicht.SelectedValue = m_AuftraggeberID
            dgAnsprechpartner.DataSource = Nothing
            dgAnsprechpartnerGeber.DataSource = Nothing
            LoadTabAuftraggeber()
            LoadTabAuftragnehmer()
            AuftraggeberTextboxenSperren(False)
            AuftragnehmerTextboxenSperren(False)

            LoadDatenTabMiete(row)
            nUpDownJahr.Minimum = 1950
            LoadMiete2()
            LoadTabBetriebskosten(row)
            ' The price histories are built with m_VertragID, so this call depends on the ID
            ' having been set above for the current row.
            LoadPreishistorien()
            LoadVersicherungsevidenzDaten(row)
            LoadDatenAnlagen(row)
            LoadDatenZusLiegenschaft(m_VertragID)
            LoadAuflage()
            LoadOptionenDaten()
            LoadTabDokumenteAndVertrag()
            TabMieteEinAusblenden()
            ' Switching tabs happens last, after all pages hold the new contract's data, and only
            ' for a contract that has just been added.
            If loadNew Then TaBControl1.SelectedTab = TabDaten
        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Anzeigen des Vertrags " & ex.Message, ex)
        Finally
            m_EnableEvents = True
            ButtonsAktivSchalten(False)
        End Try
    End Sub

    ''' <summary>
    ''' Walks the whole control tree depth first and recurses into every child, whatever its type.
    ''' Only TextBox text and DataGridView DataSource are reset, read-only boxes included; all other
    ''' controls are only searched for children.
    ''' </summary>
    Private Sub ClearControls(parent As Control)
        For Each c As Control In parent.Controls
            If TypeOf c Is TextBox Then c.Text = ""
            If TypeOf c Is DataGridView Then CType(c, DataGridView).DataSource = Nothing
            ClearControls(c)
        Next
    End Sub

    ''' <summary>
    ''' Returns True when the caller must not go on (the user cancelled, or the save did not go
    ''' through). With unsaved changes the user is asked to save them; ask allows cancelling.
    ''' </summary>
    Public Function AskSaveChanges(ask As Boolean) As Boolean
        ' The save buttons stand for unsaved changes. With both disabled, the function returns
        ' False at once and shows no dialog.
        If Not (cmdSave.Enabled OrElse cmdSaveVersicherung.Enabled) Then Return False
        ' ask chooses between YesNoCancel and YesNo. Without a Cancel button the user cannot stop
        ' the caller, so the result can only become True through a button that is still enabled
        ' after the answer.
        Select Case MsgBox("Die Änderungen am Vertrag sind nicht gespeichert." & vbNewLine & "Wollen Sie sie speichern?",
                           If(ask, MsgBoxStyle.YesNoCancel, MsgBoxStyle.YesNo) Or MsgBoxStyle.Question)
            Case MsgBoxResult.Cancel
                Return True
            Case MsgBoxResult.Yes
                ' Only one save runs: SpeichernDaten when cmdSave is enabled, otherwise the
                ' insurance Click handler, called directly with cmdSaveVersicherung as sender.
                If cmdSave.Enabled Then SpeichernDaten() Else cmdSaveVersicherung_Click(cmdSaveVersicherung, EventArgs.Empty)
            Case Else
                ' Answering No calls ButtonsAktivSchalten(False) before the button states are read
                ' on the return line.
                ButtonsAktivSchalten(False)
        End Select
        ' The result is read after the save attempt, and True tells the caller to stop. For
        ' example, with both buttons enabled, Yes runs only SpeichernDaten, so True comes back
        ' unless that call also disables cmdSaveVersicherung.
        Return cmdSave.Enabled OrElse cmdSaveVersicherung.Enabled
    End Function

    ''' <summary>
    ''' Clears the change markers and the tab images together. Pages the constructor removed are no
    ''' longer in TabPages and are not reset.
    ''' </summary>
    Public Sub ClearAllNotifications()
        ContentChangedProvider.Clear()
        For Each tp As TabPage In TaBControl1.TabPages
            tp.ImageIndex = -1
        Next
    End Sub

    ''' <summary>
    ''' Each call places its control in column 1 of the given row and takes its title from the given
    ''' label's current text. The row numbers must match the layout of TableLayoutPanel12 and
    ''' TableLayoutPanel19.
    ''' </summary>
    Private Sub LoadPreishistorien()
        ' Only the Heizkosten history passes True for showAnmerkung. The five Versicherung
        ' histories below pass False.
        SetPreishistorie(TableLayoutPanel12, 2, PM_PreisTypID.Heizkosten, Label169.Text, True)
        SetPreishistorie(TableLayoutPanel19, 3, PM_PreisTypID.Versicherung_Wert, Label93.Text, False)
        SetPreishistorie(TableLayoutPanel19, 4, PM_PreisTypID.Versicherung_Zugang, Label95.Text, False)
        SetPreishistorie(TableLayoutPanel19, 5, PM_PreisTypID.Versicherung_Abgang, Label161.Text, False)
        SetPreishistorie(TableLayoutPanel19, 6, PM_PreisTypID.Versicherung_Investitionsdeckung, Label168.Text, False)
        SetPreishistorie(TableLayoutPanel19, 7, PM_PreisTypID.Versicherung_Versicherungsflaeche, Label162.Text, False)
        ' Custom price types come last, in their own panel, so they never collide with the fixed
        ' rows above.
        AddCustomPreishistorien()
    End Sub

    Private Sub SetPreishistorie(tlp As TableLayoutPanel, zeile As Integer, preisTypID As Guid, titel As String, showAnmerkung As Boolean)
        ' Whatever sits in column 1 of that row is taken out first. Repeated RowSelection calls
        ' then replace the history control instead of stacking new ones in the same cell.
        Dim alt = tlp.GetControlFromPosition(1, zeile)
        ' In a single-line If, the Dispose after the colon also belongs to the Then part, so it
        ' runs only when a control was found.
        If alt IsNot Nothing Then tlp.Controls.Remove(alt) : alt.Dispose()
        ' The same titel is passed twice, and the control is read-only whenever m_SecPolicy denies
        ' write. Its Name holds the Guid in N format, 32 hex digits without hyphens, so each price
        ' type gets its own name.
        Dim neu As New ucPreishistorie(m_ds, m_VertragID, preisTypID, showAnmerkung, titel, titel, Not m_SecPolicy.AllowWrite) With {.Name = "ucPreis" & preisTypID.ToString("N")}
        tlp.Controls.Add(neu, 1, zeile)
        ' For example, with ColumnCount 3 the span is 2, covering columns 1 and 2.
        tlp.SetColumnSpan(neu, tlp.ColumnCount - 1)
    End Sub

    Private Sub AddCustomPreishistorien()
        ' Layout is suspended while every row is rebuilt and resumed once at the end, so the panel
        ' lays itself out once instead of after each added control.
        tlpCustomPreishistorien.SuspendLayout()
        ' Old labels, history controls and row styles are taken out before the rows are rebuilt
        ' for the current contract.
        tlpCustomPreishistorien.Controls.Clear()
        tlpCustomPreishistorien.RowStyles.Clear()
        Dim dt As DataTable = Dblayer.GetPreistypen(m_ds)
        ' Math.Max keeps at least one row: with zero price types, RowCount is 1 and the loop adds
        ' nothing.
        tlpCustomPreishistorien.RowCount = Math.Max(1, dt.Rows.Count)
        ' Row i shows the type's Name as a label in column 0 and its history in column 1. The
        ' PreisTypID column must hold a Guid, or CType throws.
        For i = 0 To dt.Rows.Count - 1
            Dim name As String = dt.Rows(i)("Name").ToString()
            tlpCustomPreishistorien.RowStyles.Add(New RowStyle(SizeType.AutoSize))
            tlpCustomPreishistorien.Controls.Add(New Label With {.Text = name, .AutoSize = True, .Margin = New Padding(3, 6, 3, 3)}, 0, i)
            ' Custom histories always show the remark field. Like the built-in ones, they are
            ' read-only without write rights.
            tlpCustomPreishistorien.Controls.Add(New ucPreishistorie(m_ds, m_VertragID, CType(dt.Rows(i)("PreisTypID"), Guid), True, name, name, Not m_SecPolicy.AllowWrite), 1, i)
        Next
        tlpCustomPreishistorien.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Returns True only when all three conditions hold: write permission, a non-empty m_rkvid, and
    ''' TabDaten, tabUebersicht or TabZusatz as the selected page. After RowSelection(Nothing),
    ''' m_rkvid is empty, so the result is False.
    ''' </summary>
    Private Function IsLiegDeletionAllowed() As Boolean
        Dim tp As TabPage = TaBControl1.SelectedTab
        Return m_SecPolicy.AllowWrite AndAlso Not String.IsNullOrEmpty(m_rkvid) AndAlso (tp Is TabDaten OrElse tp Is tabUebersicht OrElse tp Is TabZusatz)
    End Function

End Class
