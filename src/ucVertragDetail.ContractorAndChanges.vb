' Backs a contract detail control with four jobs: context-menu actions that add or remove a
' "Vertragstyp:<typ>;" token in the second keyword field of the documents on the current tab;
' keeping detail fields and their "Uebersicht" copies in sync; enabling the save buttons after
' edits; and managing the contractor (Auftragnehmer) section with its contact grid. The handlers
' share the data access object m_ds, the current contract row m_dr, m_AuftragnehmerID, m_SecPolicy
' and the guard flag m_EnableEvents. That flag is cleared while one control writes into its
' mirror, so the mirror's own change event does nothing. LoadAuftragnehmerStruktur must create the
' contact grid's columns before LoadDGAuftragnehmer binds data, because the click handlers look
' columns up by name.
Imports TORTERIO
Imports TORTERIO.BLL.Documents
Imports TORTERIO.Model
Imports TORTERIO.BLL
Imports TORTERIO.Model.Elements
Imports GarlaRen.VertragMain
Imports GarlaRen.Entities
Imports Newtonsoft.Json

Partial Public Class ucVertragDetail
    Inherits System.Windows.Forms.UserControl

#Region "Menü"


    ''' <summary>
    ''' Tags each document in the grid of the current tab with "Vertragstyp:&lt;typ&gt;;", where typ
    ''' comes from the current contract row. For example, typ "Miete" gives "Vertragstyp:Miete;".
    ''' The grids are reloaded afterwards so they show the new keyword values.
    ''' </summary>
    Private Sub cmnuDokumentenart_Click(sender As Object, e As EventArgs) Handles cmnuDokumentenart.Click
        ' ergänzt den Vertragstyp als Dokumentenart
        ' wenn das Dokument schon einen Vertragstyp als Dokumentenart hat, wird es übersprungen
        ' Auf dem aktuellen Karteireiter der aktuellen Dokumente/Verträge

        Try

            If MsgBox("Wollen Sie den Vertragstyp als Dokumentenart ergänzen?" & vbCrLf & "nur aktueller Karteitreiter", vbYesNo + vbQuestion) = vbYes Then

                Dim dgDoc As DataGridView
                ' Only these two tab names select a grid. The rest of the action works on
                ' whichever grid is chosen here.
                If Me.TaBControl1.SelectedTab.Name = "TabVertraege" Then
                    dgDoc = dgVertrag
                ElseIf Me.TaBControl1.SelectedTab.Name = "TabDokumente" Then
                    dgDoc = dgDokumente
                End If
                ' The keyword definition is registered once, before the loop, so it exists before
                ' any document is tagged with it.
                Dblayer.InsertSchlagwortDef(m_ds, "Vertragstyp:" & m_dr("typ") & ";", "Schlagwort2")
                For Each dgR As DataGridViewRow In dgDoc.Rows
                    Dim strDocId As String = dgR.Cells("colDocid").Value
                    Dim doc As TORTERIO.BLL.Documents.Document = TORTERIO.BLL.FMDocuments.SelectDocument(m_ds, strDocId)
                    ' Only the prefix is tested, so a document that already carries any contract
                    ' type, even a different one, is left unchanged. Duplicates are never added.
                    If Not doc.Schlagwoerter2.ToString.Contains("Vertragstyp:") Then
                        ' The update uses the document object loaded from the row's colDocid cell,
                        ' not the grid values.
                        Dblayer.UpdateDocSchlagwort(m_ds, doc, "Vertragstyp:" & m_dr("typ") & ";", "Schlagwort2", "schlagwoerter2")
                    End If
                Next

                Call LoadTabDokumenteAndVertrag()
                MsgBox("Vertragstyp wurde hinzugefügt", vbInformation + vbOKOnly)
            End If

        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Abgleich der Dokumentenart  " & vbCrLf & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Reverses cmnuDokumentenart_Click for the documents on the current tab. Each document whose
    ''' Schlagwoerter2 contains "Vertragstyp:" gets its own UPDATE on t_doc_ext, and documents
    ''' without the prefix are skipped. The grids are reloaded at the end.
    ''' </summary>
    Private Sub cmnuDokumentenartEntfernen_Click(sender As Object, e As EventArgs) Handles cmnuDokumentenartEntfernen.Click
        'den in der Dokumentenart ergänzten Vertragstyp wieder entfernen
        Try

            If MsgBox("Wollen Sie in den Dokumenten(zum ausgewählten Vertrag/ausgewählten Karteireiter), " & vbCrLf & " den Vertragstyp bei der Dokumentenart entfernen?", vbYesNo + vbQuestion) = vbYes Then

                Dim dgDoc As DataGridView
                If Me.TaBControl1.SelectedTab.Name = "TabVertraege" Then
                    dgDoc = dgVertrag
                ElseIf Me.TaBControl1.SelectedTab.Name = "TabDokumente" Then
                    dgDoc = dgDokumente
                End If
                For Each dgR As DataGridViewRow In dgDoc.Rows
                    Dim strDocId As String = dgR.Cells("colDocid").Value
                    Dim doc As TORTERIO.BLL.Documents.Document = TORTERIO.BLL.FMDocuments.SelectDocument(m_ds, strDocId)
                    Dim strSql As String
                    ' The test reads the loaded document object, while the UPDATE below works on
                    ' the stored column. In the WHERE clause strDocId goes through CInt, so a
                    ' non-numeric id throws and lands in the Catch.
                    If doc.Schlagwoerter2.ToString.Contains("Vertragstyp:") Then
                        ' Strips the contract type from schlagwoerter2 directly in SQL. The third
                        ' SUBSTRING argument is the token's length up to and including the next ';'.
                        ' For "Plan;Vertragstyp:Miete;" the token starts at 6 and that ';' is at 23,
                        ' so SUBSTRING returns "Vertragstyp:Miete;" and REPLACE removes every copy of it.
                        strSql = "update t_doc_ext set schlagwoerter2 = replace(schlagwoerter2,SUBSTRING(schlagwoerter2,charindex('Vertragstyp:',Schlagwoerter2),CHARINDEX(';',Schlagwoerter2,charindex('Vertragstyp:',Schlagwoerter2)) - charindex('Vertragstyp:',Schlagwoerter2) + 1),'') where docid=" & CInt(strDocId)
                        m_ds.ExcecuteNonQuery(strSql)
                    End If
                Next
                ' Reloads the grids so the removed tokens disappear from view.
                Call LoadTabDokumenteAndVertrag()
                MsgBox("Vertragstyp wurde bei der Dokumentenart entfernt", vbInformation + vbOKOnly)

            End If

        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Entfernen der Dokumentenart " & vbCrLf & ex.Message, ex)
        End Try
    End Sub

#End Region

#Region "Allgemein"
    ''' <summary>
    ''' Enables at most one save button. cmdSave is enabled when the main policy allows writing.
    ''' Otherwise cmdSaveVersicherung is enabled when m_SecPolicy is set and the insurance-tab
    ''' policy allows writing. When m_SecPolicy is Nothing, neither button is touched. Callers pass
    ''' True after an edit.
    ''' </summary>
    Private Sub ButtonsAktivSchalten(aktiv As Boolean)
        If m_SecPolicy IsNot Nothing AndAlso m_SecPolicy.AllowWrite Then
            Me.cmdSave.Enabled = aktiv
        ElseIf m_SecPolicy IsNot Nothing AndAlso m_SecPolicyTabVersicherungEditierbar.AllowWrite Then
            Me.cmdSaveVersicherung.Enabled = aktiv
        End If
    End Sub

    ''' <summary>
    ''' Shared change handler for most text and combo fields. The sender alone decides which
    ''' direction a value is copied between a detail control and its overview copy. Assigning the
    ''' copy raises this handler again, but m_EnableEvents is False by then, so the nested call does
    ''' nothing. Changes raised while the flag is False, such as during loading, also skip
    ''' ButtonsAktivSchalten.
    ''' </summary>
    Private Sub tbStatus_TextChanged(sender As Object, e As EventArgs) Handles tbStatus.TextChanged, tbAuftragswert.TextChanged, tbAuftragswertNetto.TextChanged, cbTyp.TextChanged, cbVerfahrensart.TextChanged, cbBezeichnung.TextChanged, cbBezeichnungUebersicht.TextChanged, cbLeistungsempfaenger.TextChanged, cbVertragsart.TextChanged, cbVertragsartUebersicht.TextChanged, tbMieteltMV.TextChanged,
tbKuendigungFuer.TextChanged,
tbKuendigungsVerzichtVM.TextChanged,
tbKuendigungsVerzichtMieter.TextChanged,
tbParkplatzkosten.TextChanged,
tbUST.TextChanged,
tbZusaetzlicheM2.TextChanged,
tbBaukostenzuschuss.TextChanged,
tbParkplaetze.TextChanged,
tbKaution.TextChanged,
tbAnwedungsbereich.TextChanged,
tbVerkaufsorganisation.TextChanged,
tbBestandsrecht.TextChanged,
tbIndexberechnung.TextChanged,
tbKuendigungsfristZum.TextChanged,
cbPauschale.TextChanged,
cbKuendigungsmoeglichkeit.TextChanged,
tbOrtGeber.TextChanged,
tbPLZGeber.TextChanged,
tbFaxnrGeber.TextChanged,
tbFirmenbuchnrGeber.TextChanged,
tbReferenznrGeber.TextChanged,
tbZahlunsmodalitaetGeber.TextChanged,
tbTelefonnrGeber.TextChanged,
tbMobilGeber.TextChanged,
cbVerfahrensartUebersicht.TextChanged,
cbVerfahrensartUebersicht.SelectedValueChanged,
cbTypUebersicht.TextChanged,
cbLeistungsempfaengerUebersicht.TextChanged, tbVersicherungKategorie.TextChanged, tbVersicherungArt.TextChanged, tbVersicherungPolizze.TextChanged, tbVersicherungssumme.TextChanged, tbPraemie.TextChanged, tbGesamtbetrag.TextChanged, tbKFZSteuer.TextChanged, tbPraemienzahler.TextChanged, tbVerwaltendeAbt.TextChanged, tbVersicherungsnehmer.TextChanged, tbMarkler.TextChanged, tbKennzeichen.TextChanged, tbVersichertesObjekt.TextChanged, tbInventarnummer.TextChanged, tbHubraum.TextChanged, tbKW.TextChanged, tbBonus.TextChanged, tbFahrzeugart.TextChanged, tbFahrgestellnummer.TextChanged, tbType.TextChanged, tbZusatzinformation.TextChanged, cbKostenstelle.SelectedValueChanged, cmbKostenStatus.SelectedIndexChanged, dtpBetriebskostenDatum.ValueChanged, tbBetreibskostenAnmerkung.TextChanged,
cbKuendigungWannText.SelectedIndexChanged, cbgeKuendigtZum.SelectedIndexChanged, tbAnteileGB.TextChanged, tbAnzahlParkplatz.TextChanged, tbAranr.TextChanged, tbAranrGeber.TextChanged, tbBankgarantieAnmerkung.TextChanged, tbBemerkung.TextChanged, tbEmail.TextChanged, tbEmailGeber.TextChanged, tbFaszikelnummer.TextChanged, tbFaxnr.TextChanged, tbFirma.TextChanged, tbFirmaGeber.TextChanged, tbFirmenbuchnr.TextChanged, tbGekuendigtVon.TextChanged, tbIndexregelung.TextChanged, tbIndexueberpruefung.TextChanged, tbInstandhaltung.TextChanged, tbKostenParkplatz.TextChanged, tbKuendigungsverzicht.TextChanged, tbKuendingungsfrist.TextChanged, tbMobil.TextChanged, tbMonatManuelleUeberpruefung.TextChanged, tbNrExtern.TextChanged, tbOrgeinheit.TextChanged, tbOrt.TextChanged, tbOrtMiete.TextChanged, tbPLZ.TextChanged, tbProjektleiter.TextChanged, tbReferenznr.TextChanged, tbSparte.TextChanged, tbStrasse.TextChanged, tbStrasseGeber.TextChanged, tbTelefonnr.TextChanged, tbUIDNr.TextChanged, tbUidnrGeber.TextChanged, tbUnterzeichnung.TextChanged, tbUrl.TextChanged, tbVertriebsweg.TextChanged, tbZahlunsmodalitaet.TextChanged, tbbkAkonto.TextChanged, cbBeendigungsgrund.TextChanged, cbLiefertermin.TextChanged, cbVertragsPruefKennzeichen.TextChanged, cbVertragsbereich.TextChanged, cbWiederkehrendeZahlung.TextChanged, cbZustaendigePerson.TextChanged
        If Me.m_EnableEvents Then
            Me.m_EnableEvents = False
            ' synch controls
            If Not IsNothing(Me.tbAuftragswert.Text) AndAlso sender Is (Me.tbAuftragswert) Then Me.tbAuftragswertUebersicht.Text = Me.tbAuftragswert.Text
            If Not IsNothing(Me.tbAuftragswertNetto.Text) AndAlso sender Is (Me.tbAuftragswertNetto) Then Me.tbAuftragswertNettoUebersicht.Text = Me.tbAuftragswertNetto.Text
            If Not IsNothing(Me.cbTyp.Text) AndAlso sender Is (Me.cbTyp) Then Me.cbTypUebersicht.Text = Me.cbTyp.Text
            If Not IsNothing(Me.cbTypUebersicht.Text) AndAlso sender Is cbTypUebersicht Then
                ' Only the text is copied: clearing the selection of a combo whose list the overview
                ' shares moves both, under Mono, to the first entry.
                Me.cbTyp.Text = Me.cbTypUebersicht.Text
            End If
            ' A DropDownList combo can only hold one of its items, so that pair is synced by
            ' SelectedItem. With any other style the pair is synced by text instead.
            If Me.cbVerfahrensart.DropDownStyle = ComboBoxStyle.DropDownList Then
                If sender Is Me.cbVerfahrensart Then
                    Me.cbVerfahrensartUebersicht.SelectedItem = Me.cbVerfahrensart.SelectedItem
                End If
                If sender Is Me.cbVerfahrensartUebersicht Then
                    Me.cbVerfahrensart.SelectedItem = Me.cbVerfahrensartUebersicht.SelectedItem
                End If
            Else
                If Not IsNothing(Me.cbVerfahrensart.Text) AndAlso sender Is (Me.cbVerfahrensart) Then Me.cbVerfahrensartUebersicht.Text = Me.cbVerfahrensart.Text
                If Not IsNothing(Me.cbVerfahrensartUebersicht.Text) AndAlso sender Is cbVerfahrensartUebersicht Then
                    ' When copying from the overview, the old selection is cleared before the
                    ' overview's text is written in.
                    Me.cbVerfahrensart.SelectedItem = Nothing
                    Me.cbVerfahrensart.Text = Me.cbVerfahrensartUebersicht.Text
                End If
            End If
            If Not IsNothing(Me.cbBezeichnung.Text) AndAlso sender Is (Me.cbBezeichnung) Then Me.cbBezeichnungUebersicht.Text = Me.cbBezeichnung.Text
            If Not IsNothing(Me.cbBezeichnungUebersicht.Text) AndAlso sender Is cbBezeichnungUebersicht Then
                Me.cbBezeichnung.Text = Me.cbBezeichnungUebersicht.Text
            End If
            If Not IsNothing(Me.cbLeistungsempfaenger.Text) AndAlso sender Is (Me.cbLeistungsempfaenger) Then Me.cbLeistungsempfaengerUebersicht.Text = Me.cbLeistungsempfaenger.Text
            If Not IsNothing(Me.cbLeistungsempfaengerUebersicht.Text) AndAlso sender Is cbLeistungsempfaengerUebersicht Then
                Me.cbLeistungsempfaenger.Text = Me.cbLeistungsempfaengerUebersicht.Text
            End If
            If Not IsNothing(Me.cbVertragsart.Text) AndAlso sender Is (Me.cbVertragsart) Then Me.cbVertragsartUebersicht.Text = Me.cbVertragsart.Text
            If Not IsNothing(Me.cbVertragsartUebersicht.Text) AndAlso sender Is cbVertragsartUebersicht Then
                Me.cbVertragsart.Text = Me.cbVertragsartUebersicht.Text
            End If
            ' This call is inside the guard, so values set while m_EnableEvents is False do not
            ' enable saving.
            Call ButtonsAktivSchalten(True)
            Me.m_EnableEvents = True
        End If
    End Sub


    ''' <summary>
    ''' Works like the text handler but for date pickers and numeric fields: it copies Value and
    ''' Checked between each detail picker and its overview picker. Checked is assigned after Value,
    ''' so the copy ends with the source's checked state, and an unchecked (empty) date stays
    ''' unchecked. Controls in the Handles list without a branch here, such as nudBankgarantieHoehe,
    ''' only enable saving.
    ''' </summary>
    Private Sub dtpLaufzeitVon_ValueChanged(sender As Object, e As EventArgs) Handles dtpLaufzeitVon.ValueChanged, dtpLaufzeitBis.ValueChanged, dtpMindestlaufzeit.ValueChanged, dtpVertrag.ValueChanged, dtpVertragUebersicht.ValueChanged, dtpBaukostenzuschuss.ValueChanged,
dtpKuevVM.ValueChanged, dtpKuevM.ValueChanged, dtpKuendigungsdatum.ValueChanged,
dtpLaufzeitVonUebersicht.ValueChanged, dtpLaufzeitBisUebersicht.ValueChanged, dtpMindestlaufzeitUebersicht.ValueChanged,
dtpAbmeldung.ValueChanged, dtpAnmeldung.ValueChanged, dtpBankgarantieBis.ValueChanged, dtpBankgarantieVon.ValueChanged, dtpErinnerung.ValueChanged, dtpErstzulassung.ValueChanged, dtpKuendigungAm.ValueChanged, dtpLiefertermin.ValueChanged, dtpNeuausschreibung.ValueChanged, dtpPreisanpassung.ValueChanged, dtpUmmeldung.ValueChanged, dtpZuschlag.ValueChanged, NumUpdDownKuendigungWann.ValueChanged, NumUpdSteigerung.ValueChanged, nUpDownJahr.ValueChanged, nUpDownMonat.ValueChanged, nudBankgarantieHoehe.ValueChanged
        If Me.m_EnableEvents Then
            Me.m_EnableEvents = False
            ' synch controls
            If Not IsNothing(Me.dtpMindestlaufzeit.Value) AndAlso sender Is (Me.dtpMindestlaufzeit) Then
                Me.dtpMindestlaufzeitUebersicht.Value = Me.dtpMindestlaufzeit.Value
                Me.dtpMindestlaufzeitUebersicht.Checked = Me.dtpMindestlaufzeit.Checked
            End If
            If Not IsNothing(Me.dtpLaufzeitVon.Value) AndAlso sender Is (Me.dtpLaufzeitVon) Then
                Me.dtpLaufzeitVonUebersicht.Value = Me.dtpLaufzeitVon.Value
                Me.dtpLaufzeitVonUebersicht.Checked = Me.dtpLaufzeitVon.Checked
            End If
            If Not IsNothing(Me.dtpLaufzeitBis.Value) AndAlso sender Is (Me.dtpLaufzeitBis) Then
                Me.dtpLaufzeitBisUebersicht.Value = Me.dtpLaufzeitBis.Value
                Me.dtpLaufzeitBisUebersicht.Checked = Me.dtpLaufzeitBis.Checked
            End If
            If Not IsNothing(Me.dtpLaufzeitVonUebersicht.Value) AndAlso sender Is dtpLaufzeitVonUebersicht Then
                Me.dtpLaufzeitVon.Value = Me.dtpLaufzeitVonUebersicht.Value
                Me.dtpLaufzeitVon.Checked = Me.dtpLaufzeitVonUebersicht.Checked
            End If
            If Not IsNothing(Me.dtpLaufzeitBisUebersicht.Value) AndAlso sender Is dtpLaufzeitBisUebersicht Then
                Me.dtpLaufzeitBis.Value = Me.dtpLaufzeitBisUebersicht.Value
                Me.dtpLaufzeitBis.Checked = Me.dtpLaufzeitBisUebersicht.Checked
            End If
            If Not IsNothing(Me.dtpVertragUebersicht.Value) AndAlso sender Is dtpVertragUebersicht Then
                Me.dtpVertrag.Value = Me.dtpVertragUebersicht.Value
                Me.dtpVertrag.Checked = Me.dtpVertragUebersicht.Checked
            End If

            If Not IsNothing(Me.dtpMindestlaufzeitUebersicht.Value) AndAlso sender Is dtpMindestlaufzeitUebersicht Then
                Me.dtpMindestlaufzeit.Value = Me.dtpMindestlaufzeitUebersicht.Value
                Me.dtpMindestlaufzeit.Checked = Me.dtpMindestlaufzeitUebersicht.Checked
            End If

            If Not IsNothing(Me.dtpVertrag.Value) AndAlso sender Is (Me.dtpVertrag) Then
                Me.dtpVertragUebersicht.Value = Me.dtpVertrag.Value
                Me.dtpVertragUebersicht.Checked = Me.dtpVertrag.Checked
            End If

            Me.m_EnableEvents = True
        End If
        ' This call is outside the guard, unlike in the text handler. Saving is therefore enabled
        ' even for changes raised while m_EnableEvents is False, including the nested change of
        ' the mirrored picker.
        Call ButtonsAktivSchalten(True)
    End Sub

    ''' <summary>
    ''' Resolves the selected editor to a person ident shown in lbident. First it looks up
    ''' kurzzeichen in t_pm_bearbeiter and follows pnr to t_fms_person. If that finds no row and the
    ''' text is numeric, the text is treated as a personnel number for FMPerson.GetPersonByPNR.
    ''' Otherwise the label is cleared. For example, "AB;" is searched as kurzzeichen 'AB', while
    ''' "1234;" with no kurzzeichen match is then looked up as pnr 1234.
    ''' </summary>
    Private Sub cbBearbeiter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbBearbeiter.SelectedIndexChanged

        ' The trailing ';' is stripped and single quotes are doubled for the SQL literal. rtrim
        ' removes padding from ident here, and the fallback path trims trailing spaces itself.
        Dim strSql As String = "select rtrim(ident) as ident from t_fms_person  where pnr in (select pnr from t_pm_bearbeiter where kurzzeichen='" & Me.cbBearbeiter.Text.TrimEnd(";").Replace("'", "''") & "') "
        Dim dt As DataTable = m_ds.RunQuery(strSql)
        If dt.Rows.Count > 0 Then
            Me.lbident.Text = dt.Rows(0)("ident").ToString
        Else
            If IsNumeric(Me.cbBearbeiter.Text.TrimEnd(";")) Then
                Dim dtPerson As DataTable = FMPerson.GetPersonByPNR(m_ds, Me.cbBearbeiter.Text.TrimEnd(";"))
                If Not dtPerson Is Nothing Then
                    If dtPerson.Rows.Count > 0 Then
                        Me.lbident.Text = dtPerson.Rows(0)("ident").ToString.TrimEnd(" ")
                    Else
                        Me.lbident.Text = ""
                    End If
                Else
                    Me.lbident.Text = ""
                End If
            Else
                Me.lbident.Text = ""
            End If
        End If
        Call ButtonsAktivSchalten(True)
    End Sub

    ''' <summary>
    ''' These check boxes only mark the contract as changed, with no m_EnableEvents guard.
    ''' chkBefristet is also mirrored to its overview box, and only in that direction.
    ''' </summary>
    Private Sub chkInBearbeitung_CheckedChanged(sender As Object, e As EventArgs) Handles chkInBearbeitung.CheckedChanged, chkVertragGekuendigt.CheckedChanged,
chkBefristet.CheckedChanged,
chkLaufzeitEnde.CheckedChanged, chkSaleAndLeaseBack.CheckedChanged, chkUeberpruefung.CheckedChanged
        If sender Is chkBefristet Then
            If Not IsNothing(Me.chkBefristet.Checked) Then Me.chkBefristetUebersicht.Checked = Me.chkBefristet.Checked
        End If
        Call ButtonsAktivSchalten(True)
    End Sub

    Private Sub chkSichtbarFuerAlle_CheckedChanged(sender As Object, e As EventArgs) Handles chkSichtbarFuerAlle.CheckedChanged
        Call ButtonsAktivSchalten(True)

    End Sub


    ''' <summary>
    ''' Clicking one of these pickers enables saving even before a value changes.
    ''' </summary>
    Private Sub dtp_MouseDown(sender As Object, e As MouseEventArgs) Handles dtpBaukostenzuschuss.MouseDown,
dtpKuevVM.MouseDown, dtpKuevM.MouseDown,
dtpAbmeldung.MouseDown, dtpAnmeldung.MouseDown, dtpBankgarantieBis.MouseDown, dtpBankgarantieVon.MouseDown, dtpBetriebskostenDatum.MouseDown, dtpErinnerung.MouseDown, dtpErstzulassung.MouseDown, dtpKuendigungAm.MouseDown, dtpKuendigungsdatum.MouseDown, dtpLaufzeitBis.MouseDown, dtpLaufzeitVon.MouseDown, dtpLiefertermin.MouseDown, dtpMindestlaufzeit.MouseDown, dtpNeuausschreibung.MouseDown, dtpPreisanpassung.MouseDown, dtpUmmeldung.MouseDown, dtpVertrag.MouseDown, dtpZuschlag.MouseDown
        ' This handler does not look at m_EnableEvents at all.
        Call ButtonsAktivSchalten(True)

    End Sub

#End Region


#Region "Auftragnehmer"

    ''' <summary>
    ''' Opens a modal dialog that hosts ucFirmaAdd in ADD mode with id 0. The form is the control's
    ''' size plus a small margin and has no close box. The control's cancel button therefore ends
    ''' the dialog, and Esc triggers that same button through CancelButton.
    ''' </summary>
    Private Sub cmdAddAuftragnehmer_Click(sender As Object, e As EventArgs) Handles cmdAddFirma.Click

        Try

            Dim fAuftragnehmer As New Windows.Forms.Form()
            Dim ucFirmaAdd As New TORTERIO.BLL.ucFirmaAdd(m_ds, TORTERIO.BLL.EnumMode.ADD, 0)
            fAuftragnehmer.Size = New Size(ucFirmaAdd.Width + 10, ucFirmaAdd.Height + 20)
            fAuftragnehmer.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
            fAuftragnehmer.CancelButton = ucFirmaAdd.CancelButton
            fAuftragnehmer.StartPosition = FormStartPosition.CenterParent
            fAuftragnehmer.ControlBox = False 'Remove Close window button 
            fAuftragnehmer.Controls.Add(ucFirmaAdd)
            fAuftragnehmer.ShowInTaskbar = False

            ' The contractor and client combos are reloaded only on OK, so a cancelled dialog
            ' leaves the lists unchanged.
            If fAuftragnehmer.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                LoadComboAuftragGeberNehmer(m_ds)
            End If
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
            fAuftragnehmer.Dispose()

        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Hinzufügen eines Auftragnehmer." & vbCrLf & ex.Message, ex)
        End Try
    End Sub


    ''' <summary>
    ''' Deletes the current contractor only when GetAuftragnehmerZugewiesen reports it as unassigned
    ''' and the user confirms. Afterwards SaveVertrag is raised with no event args.
    ''' </summary>
    Private Sub cmdDeleteAuftragnehmer_Click(sender As Object, e As EventArgs) Handles cmdDeleteFirma.Click
        Try
            If Dblayer.GetAuftragnehmerZugewiesen(m_ds, m_AuftragnehmerID) Then
                MsgBox("Auftragnehmer ist noch zugewiesen --> Kann nicht gelöscht werden.", vbInformation + vbOKOnly)

            Else
                If MsgBox("Wollen Sie den Auftragnehmer wirklich löschen?.", vbYesNo + vbQuestion) = vbYes Then
                    Dblayer.DeleteAuftragnehmer(m_ds, m_AuftragnehmerID)
                    RaiseEvent SaveVertrag(Me, Nothing)

                End If

            End If

        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Löschen der Auftragnehmer." & vbCrLf & ex.Message, ex)

        End Try

    End Sub
    ''' <summary>
    ''' Unlocks the contractor fields for editing. Picking another contractor in cbAuftragnehmer
    ''' locks them again.
    ''' </summary>
    Private Sub cmdFirmaEdit_Click(sender As Object, e As EventArgs) Handles cmdFirmaEdit.Click
        Call AuftragnehmerTextboxenSperren(True)
    End Sub

    ''' <summary>
    ''' True enables the contractor address fields and False disables them. The add-contact button
    ''' follows the flag, both Enabled and Visible, only when m_SecPolicy allows writing; otherwise
    ''' it keeps its state. The contact grid stays enabled in both cases. Exceptions are swallowed.
    ''' </summary>
    Private Sub AuftragnehmerTextboxenSperren(bearbeitbar As Boolean)

        Try
            Me.tbFirma.Enabled = bearbeitbar
            Me.tbOrt.Enabled = bearbeitbar
            Me.tbPLZ.Enabled = bearbeitbar
            Me.tbStrasse.Enabled = bearbeitbar

            Me.tbTelefonnr.Enabled = bearbeitbar
            Me.tbFaxnr.Enabled = bearbeitbar
            Me.tbEmail.Enabled = bearbeitbar

            Me.tbFirmenbuchnr.Enabled = bearbeitbar
            Me.tbUIDNr.Enabled = bearbeitbar

            Me.tbAranr.Enabled = bearbeitbar
            Me.tbMobil.Enabled = bearbeitbar

            Me.tbReferenznr.Enabled = bearbeitbar

            If m_SecPolicy.AllowWrite Then
                Me.cmdAddAnsprchpartner.Enabled = bearbeitbar
                Me.cmdAddAnsprchpartner.Visible = bearbeitbar
            End If
            Me.dgAnsprechpartner.Enabled = True

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' For a positive m_AuftragnehmerID, fills the fields from the firm row, where for example
    ''' "handy" goes to tbMobil and "ankonr" to tbReferenznr, and then loads the contacts. For 0 or
    ''' -1 (-1 is what the combo handler sets for none), the fields are cleared and the contact grid
    ''' keeps its previous rows.
    ''' </summary>
    Private Sub LoadTabAuftragnehmer()
        Try
            If m_AuftragnehmerID > 0 Then
                Dim dr As DataRow = FMFirmen.SelectFirma(m_ds, m_AuftragnehmerID)
                Me.tbFirma.Text = dr("Firma").ToString
                Me.tbOrt.Text = dr("ort").ToString
                Me.tbPLZ.Text = dr("plz").ToString

                Me.tbStrasse.Text = dr("Adresse").ToString
                Me.tbTelefonnr.Text = dr("tel").ToString
                Me.tbFaxnr.Text = dr("fax").ToString
                Me.tbEmail.Text = dr("Email").ToString

                Me.tbFirmenbuchnr.Text = dr("firmenbuchnr").ToString
                Me.tbUIDNr.Text = dr("uidnummer").ToString
                Me.tbReferenznr.Text = dr("ankonr").ToString
                Me.tbAranr.Text = dr("aranr").ToString
                Me.tbMobil.Text = dr("handy").ToString

                ' Contacts are loaded by the combo's SelectedValue, not by m_AuftragnehmerID. The
                ' two match when the call comes from cbAuftragnehmer_SelectedIndexChanged.
                Call LoadDGAuftragnehmer()
            Else

                Me.tbFirma.Text = ""
                Me.tbOrt.Text = ""
                Me.tbPLZ.Text = ""

                Me.tbStrasse.Text = ""
                Me.tbTelefonnr.Text = ""
                Me.tbFaxnr.Text = ""
                Me.tbEmail.Text = ""

                Me.tbFirmenbuchnr.Text = ""
                Me.tbUIDNr.Text = ""
                Me.tbReferenznr.Text = ""
                Me.tbAranr.Text = ""
                Me.tbMobil.Text = ""

            End If

        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Laden der Auftragnehmer." & vbCrLf & ex.Message, ex)
        End Try


    End Sub
    ''' <summary>
    ''' Defines the contact grid's columns and binds each to a field such as "zuw", "ansprechperson"
    ''' or "autoidAnsprechpartner". Errors are swallowed, so a failure leaves the grid partly built.
    ''' </summary>
    Private Sub LoadAuftragnehmerStruktur()
        Try
            VertragMain.AddCheckboxColumn(dgAnsprechpartner, "colZuw", "Zugew.", "zuw", 60, False)
            VertragMain.AddTextboxColumnToDG(dgAnsprechpartner, "colAnsprechperson", "Ansprechperson", "ansprechperson", 100, 160, DataGridViewAutoSizeColumnsMode.None, False, True, "", DataGridViewContentAlignment.NotSet, Nothing)
            VertragMain.AddTextboxColumnToDG(dgAnsprechpartner, "colFunktion", "Funktion", "Funktion", 100, 120, DataGridViewAutoSizeColumnsMode.None, False, True, "", DataGridViewContentAlignment.NotSet, Nothing)
            VertragMain.AddTextboxColumnToDG(dgAnsprechpartner, "colEmail", "Email", "email", 100, 150, DataGridViewAutoSizeColumnsMode.None, False, True, "", DataGridViewContentAlignment.NotSet, Nothing)
            VertragMain.AddTextboxColumnToDG(dgAnsprechpartner, "colTel", "Telefon", "telefon", 100, 150, DataGridViewAutoSizeColumnsMode.None, False, True, "", DataGridViewContentAlignment.NotSet, Nothing)
            VertragMain.AddTextboxColumnToDG(dgAnsprechpartner, "colMobil", "Mobil", "mobil", 100, 200, DataGridViewAutoSizeColumnsMode.None, False, True, "", DataGridViewContentAlignment.NotSet, Nothing)
            VertragMain.AddTextboxColumnToDG(dgAnsprechpartner, "colAnmerkung", "Anmerkung", "Anmerkung", 100, 360, DataGridViewAutoSizeColumnsMode.Fill, False, True, "", DataGridViewContentAlignment.NotSet, Nothing)
            ' Only the remark column wraps its text, and it takes the remaining width through Fill
            ' mode.
            dgAnsprechpartner.Columns("colAnmerkung").DefaultCellStyle.WrapMode = DataGridViewTriState.True
            ' The click handler deletes a contact when the clicked column is named colDelete.
            Call FMCommon.AddDeleteColumnToDG(dgAnsprechpartner)
            VertragMain.AddTextboxColumnToDG(dgAnsprechpartner, "colFirmenID", "firmenid", "Firmenid", 100, 50, DataGridViewAutoSizeColumnsMode.None, True, False, "", DataGridViewContentAlignment.NotSet, Nothing)
            VertragMain.AddTextboxColumnToDG(dgAnsprechpartner, "colAutoId", "autoid", "autoidAnsprechpartner", 100, 50, DataGridViewAutoSizeColumnsMode.None, True, False, "", DataGridViewContentAlignment.NotSet, Nothing)


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Binds the contacts of the selected contractor for the current contract m_VertragID and keeps
    ''' the table in m_dtAuftragnehmer. CInt turns a SelectedValue of Nothing into 0.
    ''' </summary>
    Private Sub LoadDGAuftragnehmer()

        Try

            m_dtAuftragnehmer = Dblayer.GetAnsprechpartner(m_ds, CInt(Me.cbAuftragnehmer.SelectedValue), m_VertragID)
            dgAnsprechpartner.DataSource = m_dtAuftragnehmer


        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Laden der Ansprechpartner." & vbCrLf & ex.Message, ex)

        End Try

    End Sub


    ''' <summary>
    ''' Runs only while events are enabled. It mirrors the selection into the overview combo, stores
    ''' the id in m_dr, sets m_AuftragnehmerID and reloads the fields and contacts. It then locks
    ''' the fields, enables saving and sets m_SaveAuftragnehmer.
    ''' </summary>
    Private Sub cbAuftragnehmer_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbAuftragnehmer.SelectedIndexChanged
        Try
            If m_EnableEvents Then
                If cbAuftragnehmerUebersicht.SelectedValue <> cbAuftragnehmer.SelectedValue Then
                    m_EnableEvents = False
                    ' The guard is off during this assignment, so handlers that check
                    ' m_EnableEvents skip the resulting change. With no selection, -1 is written
                    ' into the overview combo.
                    Me.cbAuftragnehmerUebersicht.SelectedValue = If(cbAuftragnehmer.SelectedValue Is Nothing, -1, cbAuftragnehmer.SelectedValue)
                    m_EnableEvents = True
                End If

                ' No selection, or -1, is stored as DBNull. For example, SelectedValue 17 stores
                ' 17 and sets m_AuftragnehmerID to 17. Nothing stores DBNull and sets -1, which
                ' makes LoadTabAuftragnehmer clear the fields.
                m_dr("AuftragnehmerID") = If(Me.cbAuftragnehmer.SelectedValue IsNot Nothing AndAlso Me.cbAuftragnehmer.SelectedValue <> -1, Me.cbAuftragnehmer.SelectedValue, System.DBNull.Value)
                m_AuftragnehmerID = If(IsDBNull(m_dr("AuftragnehmerID")), -1, m_dr("AuftragnehmerID"))
                LoadTabAuftragnehmer()
                AuftragnehmerTextboxenSperren(False)
                Call ButtonsAktivSchalten(True)
                m_SaveAuftragnehmer = True
            End If
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler in der Funktion cbAuftragnehmer_SelectedIndexChanged" & vbCrLf & ex.Message, ex)

        End Try


    End Sub


    Private Sub cbBearbeiter_SelectedIndexChanged_1(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Header clicks (index -1) are ignored. With write permission, a click in colDelete asks for
    ''' confirmation, deletes the contact by its autoid and reloads the grid. A click in colEmail
    ''' opens a mailto link for any user, whatever the permission.
    ''' </summary>
    Private Sub dgAnsprechpartner_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgAnsprechpartner.CellContentClick
        Try
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
                Dim dr As DataGridViewRow
                dr = dgAnsprechpartner.Rows(e.RowIndex)
                If m_SecPolicy.AllowWrite Then
                    ' The autoid is read on every click while write permission is granted, before
                    ' the column is checked.
                    Dim iAutoid As Integer = dr.Cells("colAutoid").Value
                    If dgAnsprechpartner.Columns(e.ColumnIndex).Name = "colDelete" Then
                        If MsgBox("Wollen Sie den Ansprechpartner wirklich löschen? ", vbYesNo + vbQuestion) = vbYes Then
                            Dblayer.DeleteAnsprechpartner(m_ds, iAutoid)
                            Call LoadDGAuftragnehmer()
                        End If
                    End If
                End If
                If dgAnsprechpartner.Columns(e.ColumnIndex).Name = "colEmail" Then
                    ' Process.Start hands the mailto URI to the system's registered mail handler.
                    Process.Start(String.Format("mailto:{0}", dr.Cells("colEmail").Value))
                End If
            End If
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler in der Funktion dgAnsprechpartner_CellContentClick" & vbCrLf & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Any cell edit in the contact grid enables saving. Errors are ignored.
    ''' </summary>
    Private Sub dgAnsprechpartner_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgAnsprechpartner.CellValueChanged
        Try
            Call ButtonsAktivSchalten(True)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Clicks in the check box column enable saving at once. For a check box cell, CellValueChanged
    ''' usually fires only after the edit is committed.
    ''' </summary>
    Private Sub dgAnsprechpartner_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgAnsprechpartner.CellClick
        Try
            If Me.dgAnsprechpartner.Columns(e.ColumnIndex).Name = "colZuw" Then
                Call ButtonsAktivSchalten(True)
            End If

        Catch ex As Exception

        End Try
    End Sub


#End Region


End Class
