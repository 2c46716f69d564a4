' Drives the obligations (Auflagen), additional rent data and insurance parts of ucVertragDetail,
' reading and writing through Dblayer and FMKonto on the shared m_ds for the contract held in m_dr
' and m_VertragID. Three security policies, one per obligation type, decide both which obligation
' rows stay in the grid and which types the add combo offers, so LoadAuflage and LoadAuflagenCombo
' apply the same GroupLevel rule. LoadMiete2 selects the stored index in cbIndex, which only
' matches once LoadIndexCombo has bound it, then fills the adjustment controls, stores thresholds
' in m_SchwellenwertPlus and m_SchwellenwertMinus and calls IndexBerechnung. Adding or deleting
' obligations or insurance risks writes to the database first and then reloads the grid, and grid
' edits enable the save buttons through ButtonsAktivSchalten.
Imports System.ComponentModel
Imports System.Deployment.Application
Imports TORTERIO.BLL
Imports TORTERIO.BLL.PM.Parameters
Imports TORTERIO.Configuration
Imports TORTERIO.LogHandler
Imports TORTERIO.PM.Runtime.ClientInterface
Imports TORTERIO.XMLStructure
Imports RKVIEW.BD.BLL.Universal
Imports RKVIEW.BD.Parameters
Imports RKVIEW.FM.BLL.Filehandling
Imports Secure.Interface
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Linq
Imports System.Windows.Forms
Imports DataGridViewAutoFilter

Partial Public Class ucVertragDetail
    Inherits UserControl

    ''' <summary>
    ''' Rebuilds the obligation grid from the database on every call, so it also runs after each add
    ''' and delete; any failure is shown through LogHandler and leaves the grid as it was.
    ''' </summary>
    Private Sub LoadAuflage()
        Try


            ' Only rows whose type the user may see stay in m_dtAuftraege. A level of 500 or lower
            ' grants a type.
            m_dtAuftraege = Dblayer.GetAuftraegeByVertragsId(m_ds, CInt(m_dr("autoid")))
            ' Collects the enum values of the obligation types this user may see; the same rule
            ' decides the entries in LoadAuflagenCombo, so both need changing together.
            Dim AuftraegeTypen As New List(Of Integer)

            If m_SecPolicyAuflagenEinmalig.GroupLevel <= 500 Then
                AuftraegeTypen.Add(EnumAuflagenType.Einmalig)
            End If
            If m_SecPolicyAuflagenWiederkehrend.GroupLevel <= 500 Then
                AuftraegeTypen.Add(EnumAuflagenType.Wiederkehrend)
            End If
            If m_SecPolicyAuflagenVorschrift.GroupLevel <= 500 Then
                AuftraegeTypen.Add(EnumAuflagenType.Vorschrift)
            End If


            'nicht erlaubte Auflagen entfernen
            lbAusgabe.Text = ""
            ' The counts in these messages are taken before filtering, so they report all
            ' obligations of the contract, hidden ones included; with all three types allowed the
            ' label stays empty.
            If AuftraegeTypen.Count = 0 Then
                cmdAddAuflage.Enabled = False
                lbAusgabe.Text = "Sie sind keiner Rechtegruppe zugeordnet (vorh. Dokumente: " & m_dtAuftraege.Rows.Count & ")"
            ElseIf AuftraegeTypen.Count < 3 Then
                lbAusgabe.Text = "Sie sind nicht allen Rechtegruppen zugeordnet (insgesamt vorh. Dokumente: " & m_dtAuftraege.Rows.Count & ")"
            End If

            ' Rows to hide are gathered first and removed in a second loop, because changing Rows
            ' while For Each walks it invalidates the enumerator and throws.
            Dim deleted As New ArrayList
            For Each dr As DataRow In m_dtAuftraege.Rows
                ' The cell value is converted to Integer for the lookup; for example a Vorschrift
                ' row seen by a user allowed only Einmalig goes to the list.
                If AuftraegeTypen.Contains(dr("auflagentyp")) Then
                Else
                    deleted.Add(dr)
                End If
            Next
            For Each delete As DataRow In deleted
                ' Remove detaches the row from the in-memory table instead of marking it deleted,
                ' so hidden rows carry no pending delete in m_dtAuftraege.
                m_dtAuftraege.Rows.Remove(delete)
            Next

            dgAuftraege.DataSource = m_dtAuftraege
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the type combo for new obligations with one row per permitted type, holding the enum
    ''' value as ID and the enum name as display text.
    ''' </summary>
    Private Sub LoadAuflagenCombo()
        Try
            Dim dt As New DataTable

            dt.Columns.Add("ID", GetType(Integer))
            dt.Columns.Add("Bezeichnung")

            Dim dr As DataRow

            If m_SecPolicyAuflagenEinmalig.GroupLevel <= 500 Then
                dr = dt.NewRow()
                ' Column lookups in a DataTable ignore case when the name is unique, so "id"
                ' writes the "ID" column.
                dr("id") = EnumAuflagenType.Einmalig
                dr("Bezeichnung") = EnumAuflagenType.Einmalig.ToString
                dt.Rows.Add(dr)
            End If
            If m_SecPolicyAuflagenWiederkehrend.GroupLevel <= 500 Then
                dr = dt.NewRow()
                dr("id") = EnumAuflagenType.Wiederkehrend
                dr("Bezeichnung") = EnumAuflagenType.Wiederkehrend.ToString
                dt.Rows.Add(dr)
            End If
            If m_SecPolicyAuflagenVorschrift.GroupLevel <= 500 Then
                dr = dt.NewRow()
                dr("id") = EnumAuflagenType.Vorschrift
                dr("Bezeichnung") = EnumAuflagenType.Vorschrift.ToString
                dt.Rows.Add(dr)
            End If

            ' Display and value members are set before DataSource, so the combo binds with them
            ' from the start.
            cbAuflagenTyp.DisplayMember = "Bezeichnung"
            cbAuflagenTyp.ValueMember = "ID"
            cbAuflagenTyp.DataSource = dt
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Befüllen der Combo(Auflagen) " & vbNewLine & ex.Message, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Binds the index combo to the rows of GetIndexMitBasisJahren; its Index_BasisJahr values are
    ''' what LoadMiete2 matches against the stored Index.
    ''' </summary>
    Private Sub LoadIndexCombo()
        Try
            Dim dt As New DataTable
            dt = Dblayer.GetIndexMitBasisJahren(m_ds, VertragMain.VPI_UID)
            cbIndex.DisplayMember = "IndexBasis"
            cbIndex.ValueMember = "Index_BasisJahr"
            cbIndex.DataSource = dt
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Befüllen der Combo(Auflagen) " & vbNewLine & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the additional rent data of the contract; only the first returned row is used, and
    ''' with no row every control gets its default.
    ''' </summary>
    Private Sub LoadMiete2()
        Try
            Dim sql = "select * from t_pm_doc_zusatz where vertragsid=" & m_VertragID
            Dim dt = m_ds.RunQuery(sql)

            ' Defaults are year 1950, both months 1, increase 0 and no index selected.
            If dt.Rows.Count = 0 Then
                tbOrtMiete.Text = ""
                tbUnterzeichnung.Text = ""
                tbKuendigungsverzicht.Text = ""
                cbIndex.SelectedValue = -1
                ' Under Mono the first call moves a list at another position to its first entry.
                cbIndex.SelectedIndex = -1
                NumUpdSteigerung.Value = 0.0
                tbIndexueberpruefung.Text = ""
                tbFaszikelnummer.Text = ""
                tbMonatManuelleUeberpruefung.Text = ""
                nUpDownJahr.Value = 1950
                nUpDownMonat.Value = 1
                nUpDownMonatUeberpruefung.Value = 1
                chkUeberpruefung.Checked = False
                chkSaleAndLeaseBack.Checked = False
            Else
                Dim dr = dt.Rows(0)

                tbOrtMiete.Text = dr.Item("Ort").ToString
                tbUnterzeichnung.Text = dr.Item("Unterzeichnung").ToString
                tbKuendigungsverzicht.Text = dr.Item("Kuendigungsverzicht").ToString

                ' A stored index also raises the lowest allowed adjustment year, e.g. a stored
                ' 2010 gives a Minimum of 2011; later Value assignments below that Minimum throw
                ' ArgumentOutOfRangeException and end the load in the catch.
                If Not IsDBNull(dr.Item("Index")) AndAlso dr.Item("Index") <> String.Empty Then
                    cbIndex.SelectedValue = dr.Item("Index").ToString
                    nUpDownJahr.Minimum = dr.Item("index") + 1
                Else
                    cbIndex.SelectedValue = -1
                    cbIndex.SelectedIndex = -1
                End If
                If Not IsDBNull(dr.Item("steigerung")) AndAlso dr.Item("steigerung") <> String.Empty Then
                    ' The increase may be stored with a percent sign, so "3%" becomes 3; CDec
                    ' parses with the current culture.
                    NumUpdSteigerung.Value = CDec(dr.Item("Steigerung").ToString.Replace("%", ""))
                Else
                    NumUpdSteigerung.Value = 0.0
                End If
                tbIndexueberpruefung.Text = dr.Item("Indexueberpruefung").ToString
                tbFaszikelnummer.Text = dr.Item("Faszikelnummer").ToString
                tbMonatManuelleUeberpruefung.Text = dr.Item("MonatUeberpruefungManuell").ToString
                If Not IsDBNull(dr.Item("anpassungsjahr")) Then
                    ' NumericUpDown.Value is Decimal, hence the CDec conversions here and below.
                    nUpDownJahr.Value = CDec(dr.Item("anpassungsjahr"))

                    ' Thresholds are computed only when year, month, increase and index are all
                    ' present. Otherwise the label keeps its previous text.
                    If dr.Item("steigerung").ToString <> String.Empty AndAlso dr.Item("index").ToString <> String.Empty AndAlso Not IsDBNull(dr.Item("Anpassungsmonat")) Then
                        ' The stripped increase text and the row objects are converted implicitly
                        ' to the Double and Integer parameters.
                        SchwellenwertBerechnung(dr.Item("Steigerung").ToString.Replace("%", ""), dr.Item("index"), dr.Item("Anpassungsjahr"), dr.Item("Anpassungsmonat"))
                    End If
                Else
                    nUpDownJahr.Value = 1950
                End If
                If Not IsDBNull(dr.Item("anpassungsmonat")) Then
                    nUpDownMonat.Value = CDec(dr.Item("anpassungsmonat"))
                Else
                    nUpDownMonat.Value = 1
                End If
                If Not IsDBNull(dr.Item("MonatUeberpruefung")) Then
                    nUpDownMonatUeberpruefung.Value = CDec(dr.Item("MonatUeberpruefung"))
                Else
                    nUpDownMonatUeberpruefung.Value = 1
                End If
                If Not IsDBNull(dr.Item("ueberpruefung")) Then
                    ' A non-null value must be convertible to Boolean, otherwise the conversion
                    ' throws and the remaining fields are not loaded.
                    chkUeberpruefung.Checked = dr.Item("ueberpruefung")
                Else
                    chkUeberpruefung.Checked = False
                End If
                If Not IsDBNull(dr.Item("AnteileGB")) Then
                    tbAnteileGB.Text = dr.Item("AnteileGB")
                Else
                    tbAnteileGB.Text = ""
                End If
            End If
            ' Runs in both branches, after every control has its value, so it works from what the
            ' controls now show.
            IndexBerechnung()
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Laden der Zusatzdaten/Miete 2 " & vbNewLine & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Fetches the plus and minus thresholds for the index, adjustment year, month and increase;
    ''' the index goes through CInt, which rounds and sends halves to the even number.
    ''' </summary>
    Private Sub SchwellenwertBerechnung(ByVal Steigerung As Double, ByVal index As Double, ByVal Anpassungsjahr As Integer, ByVal Anpassungsmonat As Integer)
        If IsNumeric(Steigerung) AndAlso IsNumeric(index) Then
            Dim dt = Dblayer.GetSchwellenwerte(m_ds, CInt(index), Anpassungsjahr, Anpassungsmonat, Steigerung)

            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                m_SchwellenwertPlus = CDbl(dt.Rows(0).Item("Plus"))
                m_SchwellenwertMinus = CDbl(dt.Rows(0).Item("Minus"))

                ' Shows minus before plus; concatenation formats both numbers with the current
                ' culture.
                lbSchwellenwerte.Text = "Schwellenwert - " & m_SchwellenwertMinus & "    Schwellenwert + " & m_SchwellenwertPlus
            Else
                ' Without a result row both threshold fields are reset to 0, so old values from
                ' another contract do not remain.
                lbSchwellenwerte.Text = "kein gültiger Wert"
                m_SchwellenwertPlus = 0
                m_SchwellenwertMinus = 0
            End If
        End If
    End Sub


    ''' <summary>
    ''' Runs each time a cell of colAuftrag is formatted; when colErledigt is True the whole row
    ''' becomes read-only, and this handler never makes it editable again.
    ''' </summary>
    Private Sub dgAuftraege_CellFormatting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgAuftraege.CellFormatting
        Try
            If dgAuftraege.Columns(e.ColumnIndex).Name = "colAuftrag" Then
                If Not (IsDBNull(dgAuftraege.Item("colErledigt", e.RowIndex).Value)) Then
                    If dgAuftraege.Item("colErledigt", e.RowIndex).Value = True Then
                        dgAuftraege.Rows(e.RowIndex).ReadOnly = True
                    End If
                End If
            End If
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts an obligation with the typed text and the selected type for the current contract,
    ''' then reloads the grid; an empty text does nothing.
    ''' </summary>
    Private Sub cmdAddAuflage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddAuflage.Click
        Try
            If tbAddAuflage.Text = String.Empty Then
                Exit Sub
            End If

            ' Without a selected type, CInt gives type 0.
            Dim newAutoId As Integer = Dblayer.InsertAuftrag(m_ds, CInt(m_dr("autoid")), tbAddAuflage.Text, CInt(cbAuflagenTyp.SelectedValue))

            ' Reached only after InsertAuftrag returned; if the insert throws, this call and the
            ' reload are skipped.
            PMClient.AbortEvent(m_ds, "ProzessDokumente", "Projektleiter", m_dr("autoid"))

            LoadAuflage()

        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Hinzufügen " & ex.Message, ex)
        End Try
    End Sub

    Private Sub dgAuftraege_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgAuftraege.CellContentClick
        Try
            ' Header clicks come with index -1 and are ignored.
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub

            Dim row As DataGridViewRow = dgAuftraege.Rows(e.RowIndex)
            ' The cast relies on the grid being bound to the DataTable set in LoadAuflage, whose
            ' rows surface as DataRowView.
            Dim drv As DataRowView = DirectCast(dgAuftraege.Rows(e.RowIndex).DataBoundItem, DataRowView)

            ' Delete and person selection both act only on obligations whose erledigt is null or
            ' False.
            If IsDBNull(drv!erledigt) OrElse drv!erledigt = False Then
                If dgAuftraege.Columns(e.ColumnIndex).Name = "colDelete" Then
                    If MsgBox("Wollen Sie die Auflage wirklich löschen?", MsgBoxStyle.YesNo + MsgBoxStyle.Information) = MsgBoxResult.Yes Then
                        If Dblayer.DeleteAuftrag(m_ds, drv!autoid) = True Then
                            Dim xParams As New TORTERIO.BLL.PM.Parameters.Termin(String.Empty, "Vertragsmanagment", "ProzessDokumente", "Auflagen", drv!autoid, "", "")
                            ' The appointment event for the deleted obligation's autoid is handled
                            ' with the current user's ID, and only when DeleteAuftrag returned
                            ' True.
                            TORTERIO.BLL.FMTerminLayer.HandleTerminEvent(m_ds, xParams, DRARALIOSecurityProvider.CurrentUser.ID)
                            LoadAuflage()
                            MsgBox("Das Löschen war erfolgreich", MsgBoxStyle.Information)
                        End If
                    End If
                ElseIf dgAuftraege.Columns(e.ColumnIndex).Name = "colPersAuswahl" Then
                    Dim aktPNR As String = row.Cells("colpnr").Value.ToString
                    ' The selector starts with the row's current PNR followed by a separator, e.g.
                    ' "123" is passed as "123;".
                    Dim ps As TORTERIO.BLL.Persons.PersonSelector = New TORTERIO.BLL.Persons.PersonSelector(aktPNR & ";", TORTERIO.BLL.Persons.RKVPartnerFunction.SACHBEARBEITER, m_ds, TORTERIO.BLL.Persons.PersonSelector.FormContent.Standard, TORTERIO.BLL.Persons.PersonSelector.FormInitialState.alleAnzeigen, TORTERIO.BLL.Persons.PersonSelector.ExternalActions.hideNotInDB_EMail, Nothing)
                    If ps.ShowSelector(Nothing) = DialogResult.OK Then
                        ' Separators are stripped from the returned PNRs, so "123;" is written as
                        ' "123"; these cell writes raise CellValueChanged, which enables the save
                        ' buttons.
                        row.Cells("colpnr").Value = ps.PNRs.ToString.Replace(";", "")
                        row.Cells("colIdent").Value = ps.Names
                        row.Cells("colEMail").Value = TORTERIO.BLL.FMCommon.GetEmailFromPNR(m_ds, ps.PNRs, False, "")
                    End If
                End If
            End If
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the month control below, this is not gated by m_EnableEvents, so every cell change
    ''' enables the buttons.
    ''' </summary>
    Private Sub dgAuftraege_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgAuftraege.CellValueChanged
        ButtonsAktivSchalten(True)
    End Sub

    ''' <summary>
    ''' Lists every obligation type from the enum as TypID and Bezeichnung, without the permission
    ''' checks used for the add combo; returns Nothing after an error.
    ''' </summary>
    Private Function GETAuflagenTypen() As DataTable
        Try
            Dim dt As New DataTable
            Dim dr As DataRow

            dt.Columns.Add("TypID", GetType(Integer))
            dt.Columns.Add("Bezeichnung")
            For Each enumvalue As Object In System.Enum.GetValues(GetType(EnumAuflagenType))
                dr = dt.NewRow
                dr("TypID") = enumvalue
                dr("Bezeichnung") = enumvalue.ToString
                dt.Rows.Add(dr)
            Next
            Return dt
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), " " & vbNewLine & ex.Message, ex)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Value changes made while m_EnableEvents is False leave the buttons untouched.
    ''' </summary>
    Private Sub nUpDownMonatUeberpruefung_ValueChanged(sender As Object, e As EventArgs) Handles nUpDownMonatUeberpruefung.ValueChanged
        If m_EnableEvents Then
            ButtonsAktivSchalten(True)
        End If
    End Sub

    Private Sub LoadVersicherungsevidenzGrundDaten()
        Try
            CMBLoadCombo(cmbVertragsrisiko)
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Laden der Grunddaten " & vbNewLine & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Loads a lookup combo from m_ds; used on first load and again after its lookup values were
    ''' edited.
    ''' </summary>
    Private Sub CMBLoadCombo(ctrl As ComboLookupValues)
        Try
            ctrl.LoadDaten(m_ds, False)
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Befüllen der Combos " & vbNewLine & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the risk grid, reads the four amounts from FMKonto under Bereich and SubBereichVers
    ''' for this contract, and then copies the row's text and date fields into the controls.
    ''' </summary>
    Private Sub LoadVersicherungsevidenzDaten(ByVal dr As DataRow)
        Try
            LoadDGVersicherungstypen(m_VertragID)
            tbVersicherungssumme.Text = FMKonto.SelectKontoByBereichSubbereichElementnameUnterscheidung(m_ds, Bereich, SubBereichVers, "Versicherungssumme", m_VertragID, True)
            tbPraemie.Text = FMKonto.SelectKontoByBereichSubbereichElementnameUnterscheidung(m_ds, Bereich, SubBereichVers, "Praemie", m_VertragID, True)
            tbGesamtbetrag.Text = FMKonto.SelectKontoByBereichSubbereichElementnameUnterscheidung(m_ds, Bereich, SubBereichVers, "Gesamtbetrag", m_VertragID, True)
            tbKFZSteuer.Text = FMKonto.SelectKontoByBereichSubbereichElementnameUnterscheidung(m_ds, Bereich, SubBereichVers, "KFZSteuer", m_VertragID, True)

            tbPraemienzahler.Text = dr("Praemienzahler").ToString()
            tbVerwaltendeAbt.Text = dr("VerwAbteilung").ToString()
            tbVersicherungsnehmer.Text = dr("Versicherungsnehmer").ToString()
            tbMarkler.Text = dr("Markler").ToString()
            tbKennzeichen.Text = dr("Kennzeichen").ToString()
            tbVersichertesObjekt.Text = dr("VersichertesObjekt").ToString()
            tbInventarnummer.Text = dr("Inventarnummer").ToString()


            tbKennzeichen.Text = dr("Kennzeichen").ToString()
            tbHubraum.Text = dr("Hubraum").ToString()
            tbKW.Text = dr("KW").ToString()
            tbFahrzeugart.Text = dr("Fahrzeugart").ToString()
            tbFahrgestellnummer.Text = dr("fahrgestellnummer").ToString()
            tbType.Text = dr("type").ToString()
            ' An unchecked picker stands for a missing date; its Value is then left as it was.
            If Not IsDBNull(dr.Item("Erstzulassung")) Then
                dtpErstzulassung.Checked = True
                ' The date goes through its string form, so CDate parses it with the current
                ' culture.
                dtpErstzulassung.Value = CDate(dr("Erstzulassung").ToString())
            Else
                dtpErstzulassung.Checked = False
            End If
            tbBonus.Text = dr("Bonus").ToString()
            tbFahrzeugart.Text = dr("Fahrzeugart").ToString()

            If Not IsDBNull(dr.Item("Anmeldung")) Then
                dtpAnmeldung.Checked = True
                dtpAnmeldung.Value = CDate(dr("Anmeldung").ToString())
            Else
                dtpAnmeldung.Checked = False
            End If

            If Not IsDBNull(dr.Item("Abmeldung")) Then
                dtpAbmeldung.Checked = True
                dtpAbmeldung.Value = CDate(dr("Abmeldung").ToString())
            Else
                dtpAbmeldung.Checked = False
            End If

            If Not IsDBNull(dr.Item("Ummeldung")) Then
                dtpUmmeldung.Checked = True
                dtpUmmeldung.Value = CDate(dr("Ummeldung").ToString())
            Else
                dtpUmmeldung.Checked = False
            End If
            tbZusatzinformation.Text = dr("zusatzinformation").ToString
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Laden der Versicherungsdaten " & vbNewLine & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Adds the category column, which fills the width, a fixed-width amount column and a delete
    ''' column to the risk grid.
    ''' </summary>
    Private Sub LoadDGVersicherungstypenStruktur()
        FMCommon.AddTextboxColumnToDG(dgVertragsrisiko, "colKat", "Kategorie", "kategorie", 100, 100,
                                        DataGridViewAutoSizeColumnsMode.Fill, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)

        FMCommon.AddTextboxColumnToDG(dgVertragsrisiko, "colBetrag", "Betrag", "betrag", 20, 120,
                                       DataGridViewAutoSizeColumnsMode.None, False, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)

        FMCommon.AddDeleteColumnToDG(dgVertragsrisiko)
    End Sub

    ''' <summary>
    ''' Replaces m_dtVerType with a fresh table and rebinds, so after an insert the grid shows
    ''' exactly what the database holds.
    ''' </summary>
    Private Sub LoadDGVersicherungstypen(ByVal VertragsID As Integer)
        Try
            m_dtVerType = Dblayer.LoadDGVersicherungsrisiko(m_ds, VertragsID)
            dgVertragsrisiko.DataSource = m_dtVerType
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Laden der Versicherungstypen " & vbNewLine & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the lookup editor for the combo's own Bereich, SubBereich and DisplayName.
    ''' </summary>
    Private Sub picVersicherungsTyp_Click(sender As Object, e As EventArgs) Handles picVersicherungsTyp.Click
        Try
            LookupBearbeiten(cmbVertragsrisiko, cmbVertragsrisiko.Bereich, cmbVertragsrisiko.SubBereich, cmbVertragsrisiko.DisplayName)
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler " & vbNewLine & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the lookup editor modally, centred on its parent, and reloads the combo only when it
    ''' closes with OK, so new or changed values appear right away.
    ''' </summary>
    Private Sub LookupBearbeiten(ctrl As ComboLookupValues, Bereich As String, Subbereich As String, Displayname As String)
        Try
            Dim flookup As New TORTERIO.BLL.FLookup(m_ds, Bereich, Subbereich, Displayname, DRARALIOSecurityProvider.CurrentUser.ID, "value_str")
            flookup.StartPosition = FormStartPosition.CenterParent
            flookup.Icon = Drawing.Icon.FromHandle(My.Resources.PlugInIcon.GetHicon)
            flookup.ShowDialog()

            If flookup.DialogResult = Windows.Forms.DialogResult.OK Then
                CMBLoadCombo(ctrl)
            End If
            flookup.Dispose()
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler " & vbNewLine & ex.Message, ex)
        End Try
    End Sub

    Private Sub cmdAddVersTyp_Click(sender As Object, e As EventArgs) Handles cmdAddVersTyp.Click
        Try
            'Auswahl prüfen
            If Not cmbVertragsrisiko.SelValue = "-1" Then
                ' The grid is reloaded only when the insert reports success.
                If Dblayer.InsertVersicherungsrisiko(m_ds, m_VertragID, cmbVertragsrisiko.SelValue) Then
                    LoadDGVersicherungstypen(m_VertragID)
                End If
            Else
                MsgBox("Bitte wählen Sie einen Typen aus.")
            End If
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Hinzufügen von einem Versicherungstypen " & vbNewLine & ex.Message, ex)
        End Try
    End Sub
End Class
