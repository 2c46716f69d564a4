' Saves the contract detail form to the database and adds or removes a contract-type keyword on
' the documents of the current tab. SpeichernDaten checks the order amounts first. It then runs
' one Dblayer, FMKonto or InsertUpateManager update after another, all against the shared m_ds and
' keyed by m_VertragID, and writes reminder appointments for edited conditions. Only after every
' write has succeeded does it raise SaveVertrag and reset the form. The two keyword handlers pick
' the grid from the selected tab, load each row's Document by colDocid, change its keywords and
' then reload both tabs.
Imports GarlaRen.Core
Imports TORTERIO
Imports TORTERIO.XMLStructure
Imports TORTERIO.Localization
Imports TORTERIO.BLL.UI
Imports TORTERIO.PM.Runtime
Imports TORTERIO.PM.Runtime.ClientInterface
Imports TORTERIO.Exceptions
Imports TORTERIO.BLL
Imports TORTERIO.BLL.Documents
Imports Newtonsoft.Json
Imports TORTERIO.Common


Partial Public Class ucVertragDetail
    Inherits UserControl

    Public Sub SpeichernDaten()
        Try
            Dim tempAuftragswert As Double = 0.0
            Dim tempAuftragswertNetto As Double = 0.0

            ' Only users whose net/gross policy allows reading at a group level above zero must
            ' enter both amounts as positive numbers; IsNumeric is False for empty text, so an
            ' empty box also fails here, and so does "0" in either field.
            If m_SecPolicyNettoBrutto.AllowRead AndAlso m_SecPolicyNettoBrutto.GroupLevel > 0 Then
                If IsNumeric(tbAuftragswert.Text) AndAlso IsNumeric(tbAuftragswertNetto.Text) AndAlso CDbl(tbAuftragswert.Text) > 0 AndAlso CDbl(tbAuftragswertNetto.Text) > 0 Then
                Else
                    MsgBox("Das speichern war nicht erfolgreich." & vbNewLine & "Es muss ein Netto- und Bruttoauftragswert eingegeben werden",
                           MsgBoxStyle.Information)
                    ' Exit Sub inside the Try still runs the Finally block, so notifications are
                    ' cleared even when this check rejects the save.
                    Exit Sub
                End If
            End If


            ' Only the gross amount is checked here; the net amount is converted at the CDbl
            ' further down, and non-numeric net text throws there into the Catch before anything
            ' has been written.
            If IsNumeric(tbAuftragswert.Text) OrElse tbAuftragswert.Text = String.Empty Then

                If tbAuftragswert.Text = String.Empty Then
                    tempAuftragswert = 0
                Else
                    tempAuftragswert = CDbl(tbAuftragswert.Text)
                End If

                If tbAuftragswertNetto.Text = String.Empty Then
                    tempAuftragswertNetto = 0
                Else
                    tempAuftragswertNetto = CDbl(tbAuftragswertNetto.Text)
                End If

                Dim strBearbeiterKuerzel As String = ""

                ' When a HID assignment is set or the editor comes from a personnel number, the
                ' editor's short code is kept in txtBearbeiter.Tag rather than shown as combo
                ' text.
                If m_AssignHID <> String.Empty OrElse m_BearbeiterUeberPNR Then
                    strBearbeiterKuerzel = txtBearbeiter.Tag
                Else
                    strBearbeiterKuerzel = cbBearbeiter.Text
                End If

                Dim strZustaendigePerson As String = ""

                ' With department person selection on, the person's value is read from the combo's
                ' Tag instead of its displayed text.
                If cbFachabteilungPersonenauswahl.Checked = True Then
                    strZustaendigePerson = cbZustaendigePerson.Tag.ToString
                Else
                    strZustaendigePerson = cbZustaendigePerson.Text
                End If

                ' Each date picker is passed as its value, round-tripped through a string with
                ' CDate, together with its Checked flag, so the data layer receives both the date
                ' and whether the user set it.
                Dblayer.UpdateVertraege(m_ds, _
                                        tbStatus.Text, _
                                        cbBezeichnung.Text, _
                                        CDate(dtpLaufzeitVon.Value.ToString), _
                                        CDate(dtpLaufzeitBis.Value.ToString), _
                                        m_VertragID, _
                                        cbVerfahrensart.Text, _
                                        tempAuftragswert, _
                                        CDate(dtpZuschlag.Value.ToString), _
                                        CDate(dtpNeuausschreibung.Value.ToString), _
                                        cbKuendigungsmoeglichkeit.Text, _
                                        cbTyp.Text, _
                                        CDate(dtpErinnerung.Value.ToString), _
                                        CDate(dtpLiefertermin.Value.ToString), _
                                        chkInBearbeitung.Checked,
                                        strBearbeiterKuerzel, dtpLaufzeitVon.Checked,
                                        dtpLaufzeitBis.Checked,
                                        dtpErinnerung.Checked,
                                        dtpZuschlag.Checked,
                                        dtpLiefertermin.Checked, dtpNeuausschreibung.Checked,
                                        chkSichtbarFuerAlle.Checked, cbLiefertermin.Text, cbLeistungsempfaenger.Text, CDate(dtpPreisanpassung.Value.ToString), dtpPreisanpassung.Checked, tbFirma.Text, m_FromWI, cbVertragsart.Text, cbVertragsbereich.Text, cbJahresvolumen.Text, cbWiederkehrendeZahlung.Text, strZustaendigePerson, tempAuftragswertNetto, tbProjektleiter.Tag, cbBeendigungsgrund.Text, tbAZ.Text, CDate(dtpVertrag.Value.ToString), dtpVertrag.Checked, tbZahlunsmodalitaet.Text, tbGekuendigtVon.Text, chkVertragGekuendigt.Checked, CDate(dtpKuendigungsdatum.Value.ToString), dtpKuendigungsdatum.Checked, chkLaufzeitEnde.Checked, NumUpDownLaufzeit.Value, cbLaufzeitText.Text, CDate(dtpMindestlaufzeit.Value.ToString), dtpMindestlaufzeit.Checked, tbNrExtern.Text, tbOrgeinheit.Text, NumUpdDownKuendigungWann.Value, cbKuendigungWannText.Text, cbgeKuendigtZum.Text, dtpKuendigungAm.Value, dtpKuendigungAm.Checked, chkBefristet.Checked, cbVertragsPruefKennzeichen.SelectedValue, cbKostenstelle.SelectedValue, tbUrl.Text, tbBetreibskostenAnmerkung.Text, dtpBetriebskostenDatum.Value, dtpBetriebskostenDatum.Checked, dtpBankgarantieBis.Value, dtpBankgarantieBis.Checked, dtpBankgarantieVon.Value, dtpBankgarantieVon.Checked, nudBankgarantieHoehe.Value, tbBankgarantieAnmerkung.Text)

                ' Records whether contractor or client data was written, so ReloadNehmerGeber runs
                ' only after such a save.
                Dim blnFirmadaten As Boolean = False

                ' The contract-to-contractor assignment is written when the company box is
                ' editable or a pending flag asks for it; the company's master data is written
                ' only when the box is editable.
                If tbFirma.Enabled Or m_SaveAuftragnehmer Then
                    ' Auftragnehmer
                    Dblayer.UpdateAuftragZuweisung(m_ds, Dblayer.Vertragzuweisung.Auftragnehmer, m_VertragID, m_AuftragnehmerID)

                    If tbFirma.Enabled Then
                        Dblayer.UpdateDatenFirma(m_ds,
                                            m_AuftragnehmerID,
                                                tbFirma.Text,
                                                tbStrasse.Text,
                                                tbTelefonnr.Text,
                                                tbFaxnr.Text,
                                                tbEmail.Text,
                                                tbFirmenbuchnr.Text,
                                                tbUIDNr.Text,
                                                tbReferenznr.Text,
                                                tbAranr.Text,
                                                tbOrt.Text,
                                                tbPLZ.Text,
                                                tbMobil.Text)
                    End If

                    SaveAnsprechpartner()
                    blnFirmadaten = True
                    ' Clearing the flag after writing means the next save rewrites the assignment
                    ' only if the flag is set again or the box is editable.
                    m_SaveAuftragnehmer = False
                End If

                If tbFirmaGeber.Enabled Or m_SaveAuftraggeber Then
                    ' Auftraggeber
                    Dblayer.UpdateAuftragZuweisung(m_ds, Dblayer.Vertragzuweisung.Auftraggeber, m_VertragID, m_AuftraggeberID)

                    If tbFirmaGeber.Enabled Then
                        Dblayer.UpdateDatenFirma(m_ds,
                                            m_AuftraggeberID,
                                                tbFirmaGeber.Text,
                                                tbStrasseGeber.Text,
                                                tbTelefonnrGeber.Text,
                                                tbFaxnrGeber.Text,
                                                tbEmailGeber.Text,
                                                tbFirmenbuchnrGeber.Text,
                                                tbUidnrGeber.Text,
                                                tbReferenznrGeber.Text,
                                                tbAranrGeber.Text,
                                                tbOrtGeber.Text,
                                                tbPLZGeber.Text,
                                                tbMobilGeber.Text)
                    End If

                    SaveAnsprechpartnerGeber()

                    blnFirmadaten = True
                    ' Same reset for the client side, mirroring the contractor block above.
                    m_SaveAuftraggeber = False
                End If


                Dblayer.UpdateBemerkung(m_ds, tbBemerkung.Text, m_VertragID)

                Dblayer.UpdateDatenMietflaechenmanagement(m_ds, m_VertragID, tbMieteltMV.Text, tbKuendigungFuer.Text, tbKuendigungsVerzichtVM.Text, tbKuendigungsVerzichtMieter.Text, tbParkplatzkosten.Text, tbKostenParkplatz.Text, tbUST.Text, tbZusaetzlicheM2.Text, tbKaution.Text, tbParkplaetze.Text, cbWaehrung.Text, tbBaukostenzuschuss.Text, cbPauschale.Text, CDate(dtpBaukostenzuschuss.Value.ToString), tbKuendingungsfrist.Text, tbKuendigungsfristZum.Text, CDate(dtpKuevVM.Value.ToString), CDate(dtpKuevM.Value.ToString), tbAnwedungsbereich.Text, tbBestandsrecht.Text, tbIndexregelung.Text, tbIndexberechnung.Text, dtpBaukostenzuschuss.Checked, dtpKuevVM.Checked, dtpKuevM.Checked, tbbkAkonto.Text, chkSaleAndLeaseBack.Checked, tbInstandhaltung.Text, tbAnzahlParkplatz.Text, tbVerkaufsorganisation.Text, tbVertriebsweg.Text, tbSparte.Text)

                ' Auflagen
                For Each drAuflagen As DataRow In m_dtAuftraege.Rows
                    ' Only rows in Modified state are written, each as an UPDATE matched on
                    ' autoid; added or deleted rows of this table are not handled by this loop.
                    If drAuflagen.RowState = DataRowState.Modified Then
                        Dim manager As New TORTERIO.BLL.InsertUpateManager(m_ds, "T_PM_VERTRAG_AUFTRAG")

                        manager.AddDataParameter("Auftrag", drAuflagen("auftrag"))
                        manager.AddDataParameter("pnr", drAuflagen("pnr"))
                        manager.AddDataParameter("email", drAuflagen("email"))

                        manager.AddDataParameter("erinnerung", drAuflagen("erinnerung"))
                        manager.AddDataParameter("erledigt", drAuflagen("erledigt"))

                        manager.AddDataParameter("punkt", drAuflagen("punkt"))

                        manager.AddDataParameter("DatumAuflage", drAuflagen("datumauflage"))
                        manager.AddDataParameter("DatumLetztePruefung", drAuflagen("DatumLetztePruefung"))
                        manager.AddDataParameter("GueltigVon", drAuflagen("GueltigVon"))
                        manager.AddDataParameter("GueltigBis", drAuflagen("GueltigBis"))
                        manager.AddDataParameter("GZ", drAuflagen("gz"))

                        manager.AddDataParameter("auflagenTyp", drAuflagen("auflagentyp"))

                        'Standard-Update-Parameter:
                        manager.AddDataParameter("chuid", DRARALIOSecurityProvider.CurrentUser.ID)
                        ' chuid and chdat stamp each updated row with the current user and the
                        ' time of saving.
                        manager.AddDataParameter("chdat", Now)

                        manager.AddWhereParameter("autoid", drAuflagen("autoid"))

                        manager.PerformUpdate()

                        ' A DBNull in erledigt counts as not done; AndAlso keeps the Boolean
                        ' conversion from ever seeing DBNull.
                        If CType(Not IsDBNull(drAuflagen("erledigt")) AndAlso drAuflagen("erledigt"), Boolean) Then
                            'Auflage ist erledigt Termin wir abgebrochen
                            Dim tDone As New TORTERIO.BLL.PM.Parameters.Termin(String.Empty, "Vertragsmanagement", "ProzessDokumente", "Erledigt", CInt(drAuflagen("autoid")), String.Empty, FMCommon.ToX14Date(Now))
                            ' A done condition sends an "Erledigt" appointment dated now to the
                            ' department head, then aborts the running "Auflagen" process event
                            ' keyed by the row's autoid.
                            tDone.Email1 = Dblayer.EMailAbteilungsleitung
                            ' The description is the contract label followed by the start and end
                            ' of the term in parentheses, using only the date part of each picker.
                            tDone.Beschreibung = cbBezeichnung.Text & " (" & CDate(dtpLaufzeitVon.Value.ToString).Date & " - " & CDate(dtpLaufzeitBis.Value.ToString).Date & ")"
                            FMTerminLayer.HandleTerminEvent(m_ds, tDone, DRARALIOSecurityProvider.CurrentUser.ID)
                            PMClient.AbortEvent(m_ds, "ProzessDokumente", "Auflagen", CStr(drAuflagen("autoid")))
                        Else
                            'Auflage ist nicht erledigt, Termin wird angepasst
                            Dim erinnerung As Date = CDate(drAuflagen("erinnerung"))
                            ' An open condition gets an appointment dated on its reminder, so the
                            ' erinnerung column must hold a date for this conversion to succeed.
                            Dim tNote As TORTERIO.BLL.PM.Parameters.Termin = New TORTERIO.BLL.PM.Parameters.Termin(String.Empty, "Vertragsmanagment", "ProzessDokumente", "Auflagen", CInt(drAuflagen("autoid")), String.Empty, FMCommon.ToX14Date(erinnerung))
                            ' The row's own email becomes the first recipient only when present;
                            ' the department head is always the second.
                            If Not IsDBNull(drAuflagen("email")) Then
                                tNote.Email1 = CStr(drAuflagen("email"))
                            End If
                            tNote.Email2 = Dblayer.EMailAbteilungsleitung
                            tNote.Beschreibung = cbBezeichnung.Text & " (" & CDate(dtpLaufzeitVon.Value.ToString).Date & " - " & CDate(dtpLaufzeitBis.Value.ToString).Date & ")"
                            FMTerminLayer.HandleTerminEvent(m_ds, tNote, DRARALIOSecurityProvider.CurrentUser.ID)
                        End If
                    End If
                Next

                ' Writes the indexing and review data for rented space; the upper and lower
                ' thresholds come from the m_Schwellenwert fields, not from form controls.
                Dblayer.UpdateDatenMietflaechenmanagementVELDATEC(m_ds, m_VertragID, tbOrtMiete.Text, tbUnterzeichnung.Text, tbKuendigungsverzicht.Text, cbIndex.SelectedValue, NumUpdSteigerung.Value, m_SchwellenwertPlus, m_SchwellenwertMinus, tbIndexueberpruefung.Text, tbFaszikelnummer.Text, nUpDownMonatUeberpruefung.Value, tbMonatManuelleUeberpruefung.Text, nUpDownJahr.Value, nUpDownMonat.Value, chkUeberpruefung.Checked, tbAnteileGB.Text)


                'Kosten Status
                Dblayer.UpdateStatusBetriebskosten(m_ds, m_VertragID, cmbKostenStatus.Text)

                'Versicherungsevidenz
                Dblayer.UpdateVersicherungsevidenz(m_ds, m_VertragID, tbPraemienzahler.Text, tbVerwaltendeAbt.Text, tbVersicherungsnehmer.Text, tbMarkler.Text, tbKennzeichen.Text, tbVersichertesObjekt.Text, tbInventarnummer.Text, tbHubraum.Text, tbKW.Text, tbBonus.Text, tbFahrzeugart.Text, tbFahrgestellnummer.Text, tbZusatzinformation.Text, dtpErstzulassung.Checked, dtpErstzulassung.Value.ToShortDateString, dtpAnmeldung.Checked, dtpAnmeldung.Value.ToShortDateString, dtpAbmeldung.Checked, dtpAbmeldung.Value.ToShortDateString, dtpUmmeldung.Checked, dtpUmmeldung.Value.ToShortDateString, tbType.Text)
                ' Four account values for the insurance section are stored under Bereich and
                ' SubBereichVers, each keyed by its name and the contract ID; the box text is
                ' passed on as entered.
                FMKonto.InsertKontodaten(m_ds, Bereich, SubBereichVers, "Versicherungssumme", m_VertragID, tbVersicherungssumme.Text)
                FMKonto.InsertKontodaten(m_ds, Bereich, SubBereichVers, "Praemie", m_VertragID, tbPraemie.Text)
                FMKonto.InsertKontodaten(m_ds, Bereich, SubBereichVers, "Gesamtbetrag", m_VertragID, tbGesamtbetrag.Text)
                FMKonto.InsertKontodaten(m_ds, Bereich, SubBereichVers, "KFZSteuer", m_VertragID, tbKFZSteuer.Text)

                ' Same Modified-only pattern as the conditions loop; only the amount of each
                ' insurance category row is updated.
                For Each drVerType As DataRow In m_dtVerType.Rows
                    If drVerType.RowState = DataRowState.Modified Then
                        Dim manager As New TORTERIO.BLL.InsertUpateManager(m_ds, "T_PM_DOC_VERSICHERUNG_KATEGORIE")

                        manager.AddDataParameter("betrag", drVerType("betrag"))

                        manager.AddWhereParameter("autoid", drVerType("autoid"))

                        manager.PerformUpdate()
                    End If
                Next

                Dblayer.UpdateVersicherung(m_ds, m_VertragID, tbVersicherungKategorie.Text, tbVersicherungArt.Text, tbVersicherungPolizze.Text)

                ' The button state is reset before the success message and again after the event
                ' and the reload.
                ButtonsAktivSchalten(False)

                ' ComboReload is set before SaveVertrag is raised.
                ComboReload = True
                MsgBox("Speicherung erfolgreich. ", MsgBoxStyle.Information)
                RaiseEvent SaveVertrag(Me, Nothing)
                If blnFirmadaten = True Then
                    ' Reloads contractor and client data only when one of the company blocks above
                    ' ran.
                    ReloadNehmerGeber()
                End If

                AuftragnehmerTextboxenSperren(False)


                ButtonsAktivSchalten(False)
            Else
                MsgBox("Auftragswert muss numerisch sein.", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            ' This method starts no transaction, so updates that finished before an exception are
            ' not undone here; the user sees the message and the exception is logged.
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Speichern  " & vbNewLine & ex.Message, ex)
        Finally
            ' Runs after success, after either validation message and after an error alike.
            ClearAllNotifications()
        End Try
    End Sub

    Private Sub cmdVertragstyp_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdVertragstyp.MouseClick
        Try
            ' Opens the contract-type context menu at the click position, measured relative to the
            ' button.
            cmsVertragstyp.Show(cmdVertragstyp, e.X, e.Y)
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler  " & vbNewLine & ex.Message, ex)
        End Try
    End Sub

    Private Sub cmnuSchlagwort_Click(sender As Object, e As EventArgs) Handles cmnuSchlagwort.Click
        Try
            ' The prompt tells the user that only the documents in the grid of the active tab are
            ' changed.
            If MsgBox("Wollen Sie den Vertragstyp als Schlagwort ergänzen?" & vbNewLine & "nur aktueller Karteitreiter", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                Dim dgView As DataGridView

                ' The contracts tab maps to dgVertrag and the documents tab to dgDokumente.
                If TaBControl1.SelectedTab.Name = "TabVertraege" Then
                    dgView = dgVertrag
                ElseIf TaBControl1.SelectedTab.Name = "TabDokumente" Then
                    dgView = dgDokumente
                End If

                ' The keyword definition has the form "Vertragstyp:<type>;", for example
                ' "Vertragstyp:Miete;" for the type Miete, and is registered before any document
                ' is tagged.
                Dblayer.InsertSchlagwortDef(m_ds, "Vertragstyp:" & m_dr.Item("typ") & ";", "Schlagwort")
                For Each dgvRow As DataGridViewRow In dgView.Rows
                    Dim docId As String = CStr(dgvRow.Cells("colDocid").Value)
                    ' Each grid row is resolved to its stored Document, so the keyword check below
                    ' uses the saved keywords rather than the grid's cell values.
                    Dim doc As Document = FMDocuments.SelectDocument(m_ds, docId)

                    ' A document that already holds any "Vertragstyp:" entry, even for another
                    ' type, is skipped, so this action adds at most one contract-type keyword per
                    ' document.
                    If doc.Schlagwoerter.ToString.Contains("Vertragstyp:") = False Then
                        Dblayer.UpdateDocSchlagwort(m_ds, doc, "Vertragstyp:" & m_dr.Item("typ") & ";", "Schlagwort", "schlagwoerter")

                    End If

                Next

                ' Reloads both tabs so the grids show the changed keywords.
                LoadTabDokumenteAndVertrag()
                MsgBox("Vertragstyp wurde hinzugefügt", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Abgleich der Schlagwörter  " & vbNewLine & ex.Message, ex)
        End Try

    End Sub

    Private Sub cmnuSchlagwortentfernen_Click(sender As Object, e As EventArgs) Handles cmnuSchlagwortentfernen.Click
        Try
            If MsgBox("Wollen Sie den Vertragstyp als Schlagwort entfernen?" & vbNewLine & "nur aktueller Karteitreiter", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                Dim dgView As DataGridView

                ' The tab is chosen the same way as when adding, so removal affects the same grid.
                If TaBControl1.SelectedTab.Name = "TabVertraege" Then
                    dgView = dgVertrag
                ElseIf TaBControl1.SelectedTab.Name = "TabDokumente" Then
                    dgView = dgDokumente
                End If


                For Each dgvRow As DataGridViewRow In dgView.Rows
                    Dim docId As String = CStr(dgvRow.Cells("colDocid").Value)
                    Dim doc As Document = FMDocuments.SelectDocument(m_ds, docId)

                    ' This check matches any contract type, but the SQL REPLACE below removes only
                    ' the text for this contract's type, so documents tagged with another type
                    ' keep their keyword unchanged.
                    If doc.Schlagwoerter.ToString.Contains("Vertragstyp:") = True Then
                        ' Single quotes in the type are doubled inside the SQL literal, for
                        ' example Bau'x becomes 'Vertragstyp:Bau''x;'. The document ID is
                        ' converted with CInt, so a non-numeric colDocid throws into the Catch.
                        Dim update As String = "update t_doc_ext set schlagwoerter = replace(schlagwoerter,'Vertragstyp:" & m_dr.Item("typ").ToString.Replace("'", "''") & ";','') where docid=" & CInt(docId)
                        m_ds.ExcecuteNonQuery(update)
                    End If

                Next

                ' Reloads both tabs so the grids no longer show the removed keyword.
                LoadTabDokumenteAndVertrag()
                MsgBox("Vertragstyp wurde bei den Schlagwörtern entfernt", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Entfernen der Schlagwörter " & vbNewLine & ex.Message, ex)
        End Try


    End Sub
End Class
