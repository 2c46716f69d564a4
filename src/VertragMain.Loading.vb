' Fills the contract list view: custom module captions, the type and editor combos, the status
' filter entries, the grid's column layout, the detail control and the menu items and columns that
' depend on permissions. The public Reload methods chain LoadCombo, LoadDG and LoadBerechtigung.
' The detail control's SaveVertrag and EventReloadDatarow events lead back into ReloadDaten and
' ReloadDatarow. The shared m_RejectEvents flag is set True while combos and grid are rebuilt and
' set False afterwards. LoadBerechtigung works on columns built by LoadDGstruktur and on entries
' added by LoadComboCheck, so both have to run before it.
#Region "direktiven"
Imports System.ComponentModel
Imports ISH.XMLStructure
Imports ISH.XMLConfig
Imports ISH.Common
Imports ISH.Common.Interface
Imports ISH.CmdObjectDescription
Imports ISH.NotificationObjectDescription
Imports ISH.Prozessstrukturen
Imports ISH.AZVServices.DATA
Imports ISH.AZVServices.ENUM
Imports ISH.AZVServices.SERVICE
Imports ISH.Secure
Imports LROOESecure
Imports ISH.PlugIn
Imports ISH.BO
Imports ISH.RKVView.Classes
Imports ISH.Enums
Imports ISH.BLL.CoreObject.Partner
Imports ISH.LogHandler
Imports ISH.LROCommon.Formatting
Imports ISH.BO.Dokumentenmanagement
Imports ISH.Common.CoreAPI.Command.FSUCommandService.CREATE
Imports Secure
Imports ISH.PlugInLib
Imports ISH.LROCommon
Imports GarlaRen.SelectionSub
Imports ISH.BLL
Imports ISH.Common.Enums
Imports WF.ISH.BLL.Common
Imports ISH.DataAccessBLL
Imports ISH.RKVView.BLL
Imports System.Windows.Markup
Imports OfficeOpenXml
Imports ISH.BO.Getlive
Imports System.Drawing
Imports ISH.Common.CoreAPI
Imports GarlaRen.ClassAIIndexServices
Imports ISH.Common.Enums.Enum
Imports ISH.Common.DataAPI.Command
Imports ISH.BO.Dokumentenmanagement.SharePoint
Imports ISH.Common.CoreAPI.Command.FSUCommandService
Imports CommonUIControls

#End Region

Partial Public Class VertragMain
    Inherits TORTERIO.PlugInLib.AbstractPlugInUC

#Region "Klassenvariablen"

#End Region

#Region "Controls"
#End Region

    ''' <summary>
    ''' Reads the captions for module "ProzessDokumente" into p_PlugInUeberschrift,
    ''' p_HeaderUeberschrift and p_LiegBezeichnung and shows the header caption. The dictionary
    ''' indexer throws if one of the three keys is missing; the catch then logs the error, and the
    ''' later assignments and the tab rename are skipped.
    ''' </summary>
    Private Sub LoadIndividuelleTexte()
        Try

            Dim texte As Dictionary(Of String, String) = TORTERIO.BLL.FMCommon.GetIndividuelleModulText(m_datasource, "ProzessDokumente")


            p_PlugInUeberschrift = texte("PlugInUeberschrift")
            p_HeaderUeberschrift = texte("HeaderUeberschrift")
            ' LoadDGstruktur uses p_LiegBezeichnung as the header of colLeistungsempfaenger, so it
            ' only appears there if this runs before the grid structure is built.
            p_LiegBezeichnung = texte("Liegenschaftsbezeichnung")

            m_Header.Title = p_HeaderUeberschrift

            ' The tab is renamed only outside the FromWI case and only when the plug-in manager
            ' has this control registered under its full type name, which keeps the dictionary
            ' lookup below from throwing.
            If Not m_FromWI AndAlso TORTERIO.PlugInLib.PlugInManager.Instance.PlugIns.ContainsKey(GetType(VertragMain).FullName) Then
                TORTERIO.PlugInLib.PlugInManager.Instance.PlugIns(GetType(VertragMain).FullName).TabName = p_PlugInUeberschrift
            End If

        Catch ex As Exception
            LogHandler.ShowError(GetType(VertragMain), "Fehler beim Setzen der Texte " & ex.Message, ex)
        End Try
    End Sub

#Region "Laden der Daten"

    ''' <summary>
    ''' Full reload, run after the detail control saves a contract. Combos and permissions are
    ''' loaded here, and ReloadDatenWithoutRowChangeSupress then loads them again together with the
    ''' grid, so the grid is rebuilt after the type combo is rebound.
    ''' </summary>
    Public Sub ReloadDaten()
        m_RejectEvents = True

        LoadCombo()
        LoadBerechtigung()
        ReloadDatenWithoutRowChangeSupress()

        m_RejectEvents = False

    End Sub

    ''' <summary>
    ''' Same sequence as ReloadDaten, but it first tells the detail control to reload its own
    ''' combos. m_Detail is only created when LoadUCDetail runs with m_ShowDetails set, and there is
    ''' no Try here, so a missing detail control raises a NullReferenceException to the caller.
    ''' </summary>
    Public Sub ReloadDatenMitComboReload()
        m_RejectEvents = True
        m_Detail.ComboReload = True
        LoadCombo()
        LoadBerechtigung()
        ReloadDatenWithoutRowChangeSupress()

        m_RejectEvents = False
    End Sub

    ''' <summary>
    ''' Reloads the type combo, the grid and the permissions in that order; LoadDG gets False here,
    ''' while ReloadDatarow passes True.
    ''' </summary>
    Public Sub ReloadDatenWithoutRowChangeSupress()

        m_RejectEvents = True
        LoadCombo()
        LoadDG(False)
        LoadBerechtigung()
        m_RejectEvents = False

    End Sub
    ''' <summary>
    ''' Runs through the detail control's EventReloadDatarow. Reading SelectedRows(0) needs a
    ''' selected grid row; with none it throws ArgumentOutOfRangeException before anything is
    ''' reloaded.
    ''' </summary>
    Public Sub ReloadDatarow()
        'Details reload

        Dim dr As DataGridViewRow = dgVertrag.SelectedRows(0)

        LoadCombo()
        LoadDG(True)
        LoadBerechtigung()

    End Sub
    ''' <summary>
    ''' Rebinds cbTyp to the contract types from Dblayer.GetVTypen with a leading "Bitte wählen"
    ''' entry. The current selection is read first because replacing DataSource resets it, and it is
    ''' put back afterwards; when it was Nothing, the combo keeps whatever selection the new binding
    ''' sets.
    ''' </summary>
    Private Sub LoadCombo()

        Try
            m_RejectEvents = True
            'Combo vernüngt auffüllen
            'Wenn man nur die Id selcetet leifrt die Combo "Material" immer eine -1 zurück

            Dim typwert As String = cbTyp.SelectedValue


            Dim Typen As DataTable = Dblayer.GetVTypen(m_datasource)
            TORTERIO.BLL.FMCommon.InsertLeerzeileToDatatable(Typen, "typ", "typ", "Bitte wählen")
            ' ValueMember is set before DataSource, so SelectedValue already refers to the typ
            ' column when the binding is created.
            cbTyp.ValueMember = "typ"
            cbTyp.DataSource = Typen

            If typwert IsNot Nothing Then
                cbTyp.SelectedValue = typwert
            End If

            m_RejectEvents = False
        Catch ex As Exception
            MsgBox("Fehler beim Befüllen der Combo." & ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Builds the editor filter list from every document's semicolon-separated bearbeiter field.
    ''' The query splits each field into personnel numbers and joins each one to T_FMS_Person
    ''' (DVERNR '1') for its short name. When no person matches, the number itself is used, and the
    ''' distinct pairs come back ordered by that name.
    ''' </summary>
    Private Sub LoadComboBearbeiter()

        Try
            Dim sql As String = "select distinct split.PNR as bearbeiter,case when fms.IDENT is null then split.PNR else rtrim(fms.IDENT) end as IDENT
from t_pm_doc doc
cross apply dbo.spSplitString(doc.bearbeiter,';') as split
left join T_FMS_Person fms on split.PNR = fms.PNR and fms.DVERNR='1'
where bearbeiter is not null and len(bearbeiter) > 0 order by ident"
            Dim Table As DataTable = m_datasource.RunQuery(sql)

            ' added holds the short names already used, so each Ident appears once even when
            ' several personnel numbers map to it. Example: rows (1001, MEI) and (1002, MEI) give
            ' a single MEI entry whose Bearbeiter is whichever row the query returned first.
            Dim added As New List(Of String)()
            Dim items As New List(Of ComboBearbeiterItem)()


            ' The placeholder is always the first entry and does not go through the duplicate
            ' check.
            items.Add(New ComboBearbeiterItem With {.Bearbeiter = "Bitte wählen", .Ident = "Bitte wählen"})


            For Each row In Table.Rows
                If Not added.Contains(row("ident")) Then

                    items.Add(New ComboBearbeiterItem With {.Bearbeiter = row("bearbeiter").ToString, .Ident = row("Ident").ToString})
                    added.Add(row("ident"))
                End If
            Next

            cmbCheckBearbeiter.DisplayMember = "Ident"


            'Hier kann man nicht mit der Property IsSelected arbeiten, da die auch auf die UI wirkt
            cmbCheckBearbeiter.ValueMember = "IsSelected"


            ' DataSource is assigned last, after DisplayMember and ValueMember, so the list is
            ' bound once with both members in place.
            cmbCheckBearbeiter.DataSource = items


        Catch ex As Exception
            LogHandler.ShowError(GetType(VertragMain), "Fehler beim Befüllen der Auswahlbox " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Does nothing unless m_ShowDetails is set. Otherwise it drops the references to the previous
    ''' detail controls, empties the right-hand split panel and docks a new ucVertragDetail there,
    ''' so after each call the panel holds exactly this one detail control.
    ''' </summary>
    Private Sub LoadUCDetail()
        Try

            If m_ShowDetails Then
                If Me.m_Detail IsNot Nothing Then
                    m_Detail = Nothing
                End If

                If Me.m_DetailTyp IsNot Nothing Then
                    m_DetailTyp = Nothing
                End If

                panVertrag.Panel2.Controls.Clear()

                m_Detail = New ucVertragDetail(m_datasource, m_pluginmanager, FromWI)
                ' AssignHID is passed on before the control is added to the panel.
                m_Detail.AssignHID = AssignHID
                panVertrag.Panel2.Controls.Add(m_Detail)
                ' Saving in the detail control triggers the full ReloadDaten, while
                ' EventReloadDatarow triggers ReloadDatarow, which calls LoadDG with True.
                AddHandler m_Detail.SaveVertrag, AddressOf Me.ReloadDaten
                AddHandler m_Detail.EventReloadDatarow, AddressOf Me.ReloadDatarow
                m_Detail.Dock = System.Windows.Forms.DockStyle.Fill
            End If
        Catch ex As Exception
            LogHandler.ShowError(GetType(VertragMain), "Fehler beim Laden des UCDetail. " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Appends the six status filter entries without clearing first, so it must run only once per
    ''' control or the entries appear twice; LoadBerechtigung later addresses them by position.
    ''' </summary>
    Private Sub LoadComboCheck()
        Try

            cmbCheck.Items.Add("Alle Verträge")
            cmbCheck.Items.Add("Neuausschreibung")
            cmbCheck.Items.Add("Bearbeitung")
            cmbCheck.Items.Add("Abgelaufen")
            cmbCheck.Items.Add("Gültig")
            cmbCheck.Items.Add("Laufzeitende noch nicht bestätigt")


        Catch ex As Exception
            LogHandler.ShowError(GetType(VertragMain), "Fehler beim Befüllen " & vbNewLine & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Clears and rebuilds every grid column in display order. Other code looks columns up by these
    ''' names, for example colCopy and colDelete in LoadBerechtigung. The colLeistungsempfaenger
    ''' header depends on LoadIndividuelleTexte having set p_LiegBezeichnung first.
    ''' </summary>
    Private Sub LoadDGstruktur()
        Dim sortmode As DataGridViewAutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None

        Try
            dgVertrag.Columns.Clear()

            AddCheckboxColumn(dgVertrag, "colReport", "", "rowChecked", 40, False)
            ' Only the click handler toggles the tick; an editable cell would toggle it back (Mono raises CellClick first).
            dgVertrag.Columns("colReport").ReadOnly = True

            AddTextboxColumnToDG(dgVertrag, "colStatus", "Statusneu", "statusneu", 50, 50, sortmode, True, True, "", DataGridViewContentAlignment.NotSet, Nothing)
            AddTextboxColumnToDG(dgVertrag, "colTyp", "Typ", "typ", 50, 150, sortmode, True, True, "", DataGridViewContentAlignment.NotSet, Nothing)
            AddTextboxColumnToDG(dgVertrag, "colArt", "Verfahren", "verfahrensart", 250, 80, sortmode, True, True, "", DataGridViewContentAlignment.NotSet, Nothing)
            AddTextboxColumnToDG(dgVertrag, "colBearbeiter", "Bearbeiter", "ident", 150, 75, sortmode, True, True, "", DataGridViewContentAlignment.NotSet, Nothing)
            AddTextboxColumnToDG(dgVertrag, "colBezeichnung", "Bezeichnung", "bezeichnung", 250, 200, sortmode, True, True, "", DataGridViewContentAlignment.NotSet, Nothing)
            AddTextboxColumnToDG(dgVertrag, "colAnsprechpartner", "Auftragnehmer", "Auftragnehmer", 30, 200, sortmode, True, True, "", DataGridViewContentAlignment.NotSet, Nothing)
            AddTextboxColumnToDG(dgVertrag, "colZuschlag", "Zuschlag", "zuschlag", 30, 80, sortmode, True, True, "", DataGridViewContentAlignment.NotSet, GetType(Date))
            AddTextboxColumnToDG(dgVertrag, "colAuftragswert", "Auftragswert Brutto", "auftragswert", 30, 100, sortmode, True, True, "", DataGridViewContentAlignment.NotSet, GetType(Double))
            ' The three money columns are right-aligned after creation, which replaces the NotSet
            ' alignment passed to the helper.
            dgVertrag.Columns("colAuftragswert").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            AddTextboxColumnToDG(dgVertrag, "colAuftragswertNetto", "Auftragswert Netto", "auftragswertnetto", 30, 100, sortmode, True, True, "", DataGridViewContentAlignment.NotSet, GetType(Double))
            dgVertrag.Columns("colAuftragswertNetto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            AddTextboxColumnToDG(dgVertrag, "colAktuellerWert", "Aktueller Wert", "aktuellerWert", 30, 100, sortmode, True, True, "", DataGridViewContentAlignment.NotSet, Nothing)
            dgVertrag.Columns("colAktuellerWert").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            AddTextboxColumnToDG(dgVertrag, "colLaufzeitvon", "Laufzeit von", "laufzeitvon", 250, 70, sortmode, True, True, "", DataGridViewContentAlignment.NotSet, GetType(Date))
            AddTextboxColumnToDG(dgVertrag, "colLaufzeitbis", "Laufzeit bis", "laufzeitbis", 250, 70, sortmode, True, True, "", DataGridViewContentAlignment.NotSet, GetType(Date))
            AddTextboxColumnToDG(dgVertrag, "colVerlaengerung", "Verlängerung", "verlaengerung", 30, 150, sortmode, True, True, "", DataGridViewContentAlignment.NotSet, Nothing)
            AddCheckboxColumn(dgVertrag, "colOption", "Option gezogen", "optiongezogen", 60, True)
            AddTextboxColumnToDG(dgVertrag, "colNeuAusschreibung", "Neuaus- schreibung", "Neuausschreibung", 30, 70, sortmode, True, True, "", DataGridViewContentAlignment.NotSet, GetType(Date))
            AddTextboxColumnToDG(dgVertrag, "colKuendigung", "Kündigungsmöglichkeit", "Kuendigungsmoeglichkeit", 30, 150, sortmode, True, True, "", DataGridViewContentAlignment.NotSet, Nothing)
            AddTextboxColumnToDG(dgVertrag, "colLiefertermin", "Liefertermin", "Liefertermin1", 30, 120, sortmode, True, True, "", DataGridViewContentAlignment.NotSet, Nothing)
            AddTextboxColumnToDG(dgVertrag, "colLeistungsempfaenger", p_LiegBezeichnung, "leistungsempfaenger", 30, 240, sortmode, True, True, "", DataGridViewContentAlignment.NotSet, Nothing)
            AddTextboxColumnToDG(dgVertrag, "colLiegenschaftszuweisung", "Liegenschaftszuweisung", "wirtschaftskoerper", 30, 240, sortmode, True, True, "", DataGridViewContentAlignment.NotSet, Nothing)
            AddTextboxColumnToDG(dgVertrag, "colAnsprechpartnerID", "AnsprechpartnerID", "ansprechpartnerid", 30, 80, sortmode, True, False, "", DataGridViewContentAlignment.NotSet, Nothing) 'nur zum Testen
            AddTextboxColumnToDG(dgVertrag, "colLIEGID", "RKV-ID", "rkvid", 50, 40, sortmode, True, True, "", DataGridViewContentAlignment.NotSet, Nothing)

            AddTextboxColumnToDG(dgVertrag, "colGekuendigt", "gekündigt", "Vgekuendigt", 50, 80, sortmode, True, True, "", DataGridViewContentAlignment.NotSet, Nothing)
            AddTextboxColumnToDG(dgVertrag, "colInBearbeitung", "colInBearbeitung", "inbearbeitung", 30, 150, sortmode, True, False, "", DataGridViewContentAlignment.NotSet, Nothing)
            AddTextboxColumnToDG(dgVertrag, "colErinnerung", "colErinnerung", "erinnerungsdatum", 30, 150, sortmode, True, False, "", DataGridViewContentAlignment.NotSet, Nothing)   'Erinnerungsdatum
            AddTextboxColumnToDG(dgVertrag, "colOptionBis", "colOptionBis", "OptionBis", 30, 80, sortmode, True, False, "", DataGridViewContentAlignment.NotSet, Nothing)    'Tag ( beispiel 20201205-10)
            AddTextboxColumnToDG(dgVertrag, "colBemerkung", "Bemerkung", "Bemerkung", 30, 80, sortmode, True, False, "", DataGridViewContentAlignment.NotSet, Nothing)
            AddTextboxColumnToDG(dgVertrag, "colVerwAbt", "Verw. Abteilung", "VerwAbteilung", 30, 120, sortmode, True, True, "", DataGridViewContentAlignment.NotSet, Nothing)

            AddTextboxColumnToDG(dgVertrag, "ColInaktiv", "Inaktiv", "inaktiv", 40, 10, sortmode, True, False, "", DataGridViewContentAlignment.NotSet, Nothing) 'nur zum Testen

            AddDeleteColumn(dgVertrag)
            AddTextboxColumnToDG(dgVertrag, "colFaerbung", "Färbung", "colfaerbung", 10, 0, sortmode, True, False, "", DataGridViewContentAlignment.NotSet, Nothing)
            AddTextboxColumnToDG(dgVertrag, "colVertragsart", "Vertragsart", "vertragsart", 50, 80, sortmode, True, True, "", DataGridViewContentAlignment.NotSet, Nothing)
            AddTextboxColumnToDG(dgVertrag, "colAuftraggeber", "Auftraggeber", "Auftraggeber", 50, 80, sortmode, True, True, "", DataGridViewContentAlignment.NotSet, Nothing)
            AddTextboxColumnToDG(dgVertrag, "colDatumVertrag", "DatumVertrag", "datevertrag", 50, 80, sortmode, True, True, "", DataGridViewContentAlignment.NotSet, GetType(Date))
            AddTextboxColumnToDG(dgVertrag, "colAktenzeichen", "Aktenzeichen", "AZ", 50, 80, sortmode, True, True, "", DataGridViewContentAlignment.NotSet, Nothing)
            AddTextboxColumnToDG(dgVertrag, "colBefristung", "Befristung", "vertragbefristetText", 50, 80, sortmode, True, True, "", DataGridViewContentAlignment.NotSet, Nothing)
            AddTextboxColumnToDG(dgVertrag, "colMieteKaution", "Mietkaution", "Kaution", 150, 80, sortmode, True, True, "", DataGridViewContentAlignment.NotSet, Nothing)
            AddTextboxColumnToDG(dgVertrag, "colMieteFlaeche", "Mietfläche", "MietflaecheMV", 150, 80, sortmode, True, True, "", DataGridViewContentAlignment.NotSet, Nothing)
            AddTextboxColumnToDG(dgVertrag, "colMieteIndex", "Mietindex", "Indexregelung", 150, 80, sortmode, True, True, "", DataGridViewContentAlignment.NotSet, Nothing)
            AddTextboxColumnToDG(dgVertrag, "colZusaetzlicheLieg", "zusätzliche Lieg.", "zusLiegNames", 500, 180, sortmode, True, True, "", DataGridViewContentAlignment.NotSet, Nothing)
            AddTextboxColumnToDG(dgVertrag, "colZusFachabteilung", "Zuständige Fachabteilung", "zustaendigeAbteilung", 150, 180, sortmode, True, True, "", DataGridViewContentAlignment.NotSet, Nothing)
            AddTextboxColumnToDG(dgVertrag, "coZusPersonFach", "Zuständige Person (Fachabteilung)", "FachabteilungZustaendigePerson", 150, 80,
                             sortmode, True, True, "", DataGridViewContentAlignment.NotSet, Nothing)

            ' colCopy is an image column with a fixed image, so every row shows the same copy
            ' icon; LoadBerechtigung hides it for users without write access.
            Dim copyCol As New DataGridViewImageColumn
            copyCol.Image = My.Resources.copy
            copyCol.Name = "colCopy"
            copyCol.Width = 40
            copyCol.HeaderText = ""
            Me.dgVertrag.Columns.Add(copyCol)


            AddTextboxColumnToDG(dgVertrag, "colAutoID", "Vertrags-ID", "autoid", 10, 10, sortmode, True, True, "", DataGridViewContentAlignment.NotSet, GetType(Integer))
            AddTextboxColumnToDG(dgVertrag, "colAuflagenCount", "Anz. Auflagen", "AuflagenCount", 10, 80, sortmode, True, True, "", DataGridViewContentAlignment.NotSet, GetType(Integer))

            AddTextboxColumnToDG(dgVertrag, "colVersicherungswert", "Versicherungswert", "versicherungswert", 10, 130, sortmode, True, True, "", DataGridViewContentAlignment.NotSet, GetType(Double))
            AddTextboxColumnToDG(dgVertrag, "colPruefKZ", "Vertragsprüfkennzeichen", "pruefkz", 200, 130, sortmode, True, True, "", DataGridViewContentAlignment.NotSet, GetType(String))

            AddTextboxColumnToDG(dgVertrag, "colErstelltAm", "Erstell am", "colErstelltAm", 180, 120, sortmode, True, True, "", DataGridViewContentAlignment.NotSet, Nothing)
            AddTextboxColumnToDG(dgVertrag, "colGeandertAm", "Geändert am", "colGeandertAm", 180, 120, sortmode, True, True, "", DataGridViewContentAlignment.NotSet, Nothing)
            AddTextboxColumnToDG(dgVertrag, "colKostenstelleName", "Kostenstelle", "KostenstelleName", 180, 120, sortmode, True, True, "", DataGridViewContentAlignment.NotSet, Nothing)

        Catch ex As Exception
            MsgBox("Fehler beim Laden der Struktur" & ex.Message, MsgBoxStyle.Critical)

        End Try
    End Sub

    ''' <summary>
    ''' Enables menu items and grid columns according to m_SecPolicy, m_SecPolicyIndexeingabe and
    ''' the user's groups; lower GroupLevel values grant more. With write access, level 100 enables
    ''' index management, both Excel imports and the three marking items. Level 300 enables only the
    ''' marking items, plus index management if m_SecPolicyIndexeingabe is 100 or below. Level 500
    ''' enables none of them.
    ''' </summary>
    Private Sub LoadBerechtigung()
        Try
            'deafult Einstellung
            cmnuIndexverwaltung.Enabled = False

            ' Items start disabled and are only switched on by the checks below.
            ' Both Excel imports are enabled together, for writers with group level 100 or less.
            cmnuImportExcelLAND.Enabled = False
            cmnuImportExcelLIG.Enabled = False
            'Wenn alles gesperrt,keine eingabe machen
            If m_SecPolicy.AllowWrite Then

                'Berechtigung Berechtigung
                If m_SecPolicy.GroupLevel <= 100 Then 'Fall: RKV-Bearbeiter und Mitarbeiter können Indicies anlegen
                    cmnuIndexverwaltung.Enabled = True
                    cmnuImportExcelLIG.Enabled = True
                    cmnuImportExcelLAND.Enabled = True
                End If

                If m_SecPolicyIndexeingabe.GroupLevel <= 100 Then
                    cmnuIndexverwaltung.Enabled = True
                End If
                ' These three items are not disabled anywhere in this method, so they keep their
                ' previous state when the check fails.
                If m_SecPolicy.GroupLevel < 500 Then
                    cmnuPersonInFachabteilung.Enabled = True
                    cmnuVertragKennzeichenUebernehmen.Enabled = True
                    cmnuVertrgspruefungkennzeichen.Enabled = True
                End If

                Dim _showImportAI As Boolean = True

                If _showImportAI Then
                    HinfzufuegenAIToolStripMenuItem.Enabled = True
                Else
                    HinfzufuegenAIToolStripMenuItem.Enabled = False
                End If

            Else
                'dg einstellungen
                dgVertrag.Columns("colDelete").Visible = False
                ' Both columns exist only after LoadDGstruktur. A missing column makes the lookup
                ' return Nothing, the assignment then throws, and the catch shows the permission
                ' error, skipping the group check below.
                dgVertrag.Columns("colCopy").Visible = False
                'button
                HinfzufügenToolStripMenuItem.Enabled = False
                HinfzufuegenAIToolStripMenuItem.Enabled = False
            End If

            ' The group ids are read from the database for the current user on every call.
            Dim lGroupIds As HashSet(Of Integer) = TORTERIO.BLL.FMCommon.GetGroupIdsByUserID(m_datasource, DRARALIOSecurityProvider.CurrentUser.ID)

            ' Only members of group GroupID_RKVAdmin see the first filter entry "Alle
            ' Verträge". This relies on LoadComboCheck having added the entries first;
            ' otherwise CheckBoxItems(1) throws and the catch below shows the message.
            If lGroupIds.Contains(GroupID_RKVAdmin) Then
                cmbCheck.CheckBoxItems(1).Visible = True
            Else
                cmbCheck.CheckBoxItems(1).Visible = False
            End If

        Catch ex As Exception
            MsgBox("Fehler bei der Berechtiung", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the top panel and lets panMain take its space: moving its top up and growing its
    ''' height by the same amount keeps the bottom edge in place. Example: with panTop height 60,
    ''' panMain at Top 60 and Height 400 becomes Top 0 and Height 460. m_HideHeader is only set
    ''' here, not checked, so a second call shifts panMain again.
    ''' </summary>
    Public Sub HideHeader()
        m_HideHeader = True
        panTop.Visible = False
        panMain.Top -= panTop.Height
        panMain.Height += panTop.Height
    End Sub


#End Region
End Class
