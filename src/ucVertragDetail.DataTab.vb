' Fills a contract detail control from one contract DataRow and binds the lookup lists its combo
' boxes select from. LoadTabDaten copies each column into an editor control and often into a
' matching overview control, so both views show the same record. The three Load methods set
' ValueMember and DataSource. Their lists must be bound before LoadTabDaten assigns SelectedValue,
' or those assignments find nothing to match. Every method reports an exception through
' LogHandler.ShowError and swallows it. LoadTabDaten also drives the shared flags m_EnableEvents
' and m_BlockFachabteilungPersonChangeEvent that change handlers elsewhere in the class read.
Imports TORTERIO.Forms
Imports TORTERIO.BLL

Partial Public Class ucVertragDetail
    Inherits UserControl

    ''' <summary>
    ''' Expects a row holding every column named below. A missing column or an unconvertible value
    ''' jumps to the Catch, so controls after the failing line keep whatever they showed before.
    ''' Because of that, the order of the assignments decides how much of the record is visible
    ''' after a bad row.
    ''' </summary>
    Private Sub LoadTabDaten(ByVal dr As DataRow)
        Try
            lbLeistungsempfaenger.Text = VertragMain.p_LiegBezeichnung 'Gezeigt wird die ausgewählte Liegenschaftsbezeichnug bzw. der Filtertext oberhalb
            ' The contract id is kept in the field so later operations know which record is
            ' loaded; CInt throws on a DBNull autoid before any other field is filled.
            m_VertragID = CInt(dr("autoid"))
            tbStatus.Text = dr("statusneu").ToString
            tbStatusUebersicht.Text = dr("statusneu").ToString

            ' A non-empty configured value replaces the database lookup with a fixed list. Split
            ' keeps empty parts, so "A;B;" yields three rows "A", "B" and "", and the empty one
            ' becomes a selectable entry.
            If TORTERIO.PropertyService.Get(Of String)("RKVView.ProzessDokumente.Verfahrensart", "") <> String.Empty Then
                Dim sVerfahrensart As String = TORTERIO.PropertyService.Get(Of String)("RKVView.ProzessDokumente.Verfahrensart", "")
                Dim dtabelle As DataTable = New DataTable
                dtabelle.Columns.Add("Distinctwert")
                Dim teile As String() = sVerfahrensart.Split(New Char() {";"c})
                For Each teil As String In teile
                    Dim dRow As DataRow = dtabelle.NewRow()
                    dRow("Distinctwert") = teil
                    dtabelle.Rows.Add(dRow)
                Next

                ' DropDownList means the Text assignment below can only select an entry that
                ' exists in the configured list; a stored value absent from it is not displayed.
                Me.cbVerfahrensart.DropDownStyle = ComboBoxStyle.DropDownList
                Me.cbVerfahrensart.DisplayMember = "distinctwert"
                Me.cbVerfahrensart.ValueMember = "distinctwert"
                ' Both combo boxes get the same DataTable instance, so within one BindingContext
                ' they share a currency manager and move their selection together.
                Me.cbVerfahrensart.DataSource = dtabelle
                Me.cbVerfahrensart.Text = dr("verfahrensart").ToString
                Me.cbVerfahrensartUebersicht.DropDownStyle = ComboBoxStyle.DropDownList
                Me.cbVerfahrensartUebersicht.DisplayMember = "distinctwert"
                Me.cbVerfahrensartUebersicht.ValueMember = "distinctwert"
                Me.cbVerfahrensartUebersicht.DataSource = dtabelle
                Me.cbVerfahrensartUebersicht.Text = dr("verfahrensart").ToString

            Else

                ' Here the lists come from the distinct values of verfahrensart in t_pm_vertrag.
                ' Each combo is filled with its own items, so unlike the configured branch their
                ' selections stay independent.
                Me.cbVerfahrensart.Items.Clear()
                Me.cbVerfahrensartUebersicht.Items.Clear()
                Dim dtDistinct As DataTable = TORTERIO.BLL.FMCommon.GetDistinctWerteAusEinerSpalte(m_ds, "verfahrensart", "t_pm_vertrag", "")
                For Each drDist As DataRow In dtDistinct.Rows
                    Me.cbVerfahrensart.Items.Add(drDist("distinctwert"))
                Next
                For Each drDist As DataRow In dtDistinct.Rows
                    Me.cbVerfahrensartUebersicht.Items.Add(drDist("distinctwert"))
                Next
                ' Text is assigned even when the value is not among the items, so an editable
                ' combo still shows the stored value.
                Me.cbVerfahrensart.Text = dr("verfahrensart").ToString
                Me.cbVerfahrensartUebersicht.Text = dr("verfahrensart").ToString

            End If


            Me.cbBezeichnung.Text = dr("bezeichnung").ToString
            Me.cbBezeichnungUebersicht.Text = dr("bezeichnung").ToString
            Me.tbBetreibskostenAnmerkung.Text = dr("BetriebskostenAnmerkung").ToString

            ' FormatNumber with two decimals uses the current culture, so 1234.5 appears as
            ' "1.234,50" under a German culture; the value passes through ToString first, so
            ' stored and display culture must agree.
            If Not IsDBNull(dr("auftragswert")) Then
                Me.tbAuftragswert.Text = FormatNumber(dr("auftragswert").ToString, 2)
                Me.tbAuftragswertUebersicht.Text = FormatNumber(dr("auftragswert").ToString, 2)
            Else
                Me.tbAuftragswert.Text = ""
                Me.tbAuftragswertUebersicht.Text = ""
            End If
            If Not IsDBNull(dr("auftragswertnetto")) Then
                Me.tbAuftragswertNetto.Text = FormatNumber(dr("auftragswertnetto").ToString, 2)
                Me.tbAuftragswertNettoUebersicht.Text = FormatNumber(dr("auftragswertnetto").ToString, 2)
                ' The label mirrors the formatted net amount, not the gross one, and is blanked
                ' together with it when the column is null.
                Me.lbAktuellerWert.Text = Me.tbAuftragswertNetto.Text
            Else
                Me.tbAuftragswertNetto.Text = ""
                Me.tbAuftragswertNettoUebersicht.Text = ""
                Me.lbAktuellerWert.Text = ""
            End If
            ' For each nullable date the picker is checked, given a value, and only unchecked when
            ' the column is null. A null column thus ends as an unchecked picker still holding
            ' today's date, so code that saves must test Checked rather than Value.
            If Not IsDBNull(dr("zuschlag")) Then
                Me.dtpZuschlag.Checked = True
                ' CDate parses the ToString text, so the date round-trips through the current
                ' culture's format.
                Me.dtpZuschlag.Value = CDate(dr("zuschlag").ToString)
            Else
                Me.dtpZuschlag.Checked = True
                Me.dtpZuschlag.Value = Now()
                Me.dtpZuschlag.Checked = False
            End If

            ' Change events are switched off only from here on. The fields above are filled with
            ' events as they were, and events come back on at the end, after an exception too.
            m_EnableEvents = False
            ' Both the detail and the overview picker receive the same start date so the two views
            ' stay in step; the same pairing follows for the end date.
            If Not IsDBNull(dr("laufzeitvon")) Then
                Me.dtpLaufzeitVon.Checked = True
                Me.dtpLaufzeitVon.Value = CDate(dr("laufzeitvon").ToString)
                Me.dtpLaufzeitVonUebersicht.Checked = True
                Me.dtpLaufzeitVonUebersicht.Value = CDate(dr("laufzeitvon").ToString)
            Else
                Me.dtpLaufzeitVon.Checked = True
                Me.dtpLaufzeitVon.Value = Now()
                Me.dtpLaufzeitVon.Checked = False
                Me.dtpLaufzeitVonUebersicht.Checked = True
                Me.dtpLaufzeitVonUebersicht.Value = Now()
                Me.dtpLaufzeitVonUebersicht.Checked = False
            End If
            If Not IsDBNull(dr("laufzeitbis")) Then
                Me.dtpLaufzeitBis.Checked = True
                Me.dtpLaufzeitBis.Value = CDate(dr("laufzeitbis").ToString)
                Me.dtpLaufzeitBisUebersicht.Checked = True
                Me.dtpLaufzeitBisUebersicht.Value = CDate(dr("laufzeitbis").ToString)
            Else
                Me.dtpLaufzeitBis.Checked = True
                Me.dtpLaufzeitBis.Value = Now()
                Me.dtpLaufzeitBis.Checked = False
                Me.dtpLaufzeitBisUebersicht.Checked = True
                Me.dtpLaufzeitBisUebersicht.Value = Now()
                Me.dtpLaufzeitBisUebersicht.Checked = False
            End If
            If Not IsDBNull(dr("erinnerungsdatum")) Then
                Me.dtpErinnerung.Checked = True
                Me.dtpErinnerung.Value = CDate(dr("erinnerungsdatum").ToString)
            Else
                Me.dtpErinnerung.Checked = True
                Me.dtpErinnerung.Value = Now()
                Me.dtpErinnerung.Checked = False
            End If
            ' This column is also tested for an empty string; an empty value is treated like
            ' DBNull and leaves the picker unchecked.
            If Not IsDBNull(dr("neuausschreibung")) Then
                If Not dr("neuausschreibung").ToString = String.Empty Then
                    Me.dtpNeuausschreibung.Checked = True
                    Me.dtpNeuausschreibung.Value = CDate(dr("neuausschreibung").ToString)
                Else
                    Me.dtpNeuausschreibung.Checked = True
                    Me.dtpNeuausschreibung.Value = Now()
                    Me.dtpNeuausschreibung.Checked = False
                End If

            Else
                Me.dtpNeuausschreibung.Checked = True
                Me.dtpNeuausschreibung.Value = Now()
                Me.dtpNeuausschreibung.Checked = False
            End If
            If Not IsDBNull(dr("preisanpassung")) Then
                Me.dtpPreisanpassung.Checked = True
                Me.dtpPreisanpassung.Value = CDate(dr("preisanpassung").ToString)
                ' The label reads back the picker's value, so it shows exactly the date the picker
                ' holds, formatted as a short date.
                Me.lbNaechstePreisanpassung.Text = "erstmalige mögliche Preisanpassung : " + Me.dtpPreisanpassung.Value.ToShortDateString
            Else
                Me.dtpPreisanpassung.Checked = True
                Me.dtpPreisanpassung.Value = Now()
                Me.dtpPreisanpassung.Checked = False
                Me.lbNaechstePreisanpassung.Text = ""
            End If
            ' ToString turns DBNull into an empty string, which simply matches no entry in the
            ' bound list.
            Me.cbKuendigungsmoeglichkeit.SelectedValue = dr("kuendigungsmoeglichkeit").ToString
            ' Two storage modes for the editor: with an assignment id or PNR mode active, the
            ' column holds ";"-separated PNRs that live in the Tag and are shown as names;
            ' otherwise it is a plain value selected in cbBearbeiter.
            If Not m_AssignHID = String.Empty OrElse m_BearbeiterUeberPNR Then
                Me.txtBearbeiter.Tag = dr("bearbeiter").ToString
                Me.txtBearbeiter.Text = FMPerson.PNRs2Names(m_ds, CStr(Me.txtBearbeiter.Tag), ";")

            Else
                ' If no list entry matches, SelectedValue stays Nothing and the raw text is
                ' written instead, so an unknown editor is still displayed.
                Me.cbBearbeiter.SelectedValue = dr("bearbeiter").ToString
                'Prüfung des Bedienerfehlers
                If cbBearbeiter.SelectedValue = Nothing Then
                    cbBearbeiter.Text = dr("bearbeiter").ToString
                End If
            End If
            ' Same PNR pattern as the editor: Tag keeps the raw ";"-separated PNRs for saving,
            ' Text shows the resolved names. Null and empty both clear Tag and Text.
            If Not IsDBNull(dr("projektleiter")) Then
                If Not dr("projektleiter") = String.Empty Then
                    Me.tbProjektleiter.Tag = dr("projektleiter").ToString
                    Me.tbProjektleiter.Text = FMPerson.PNRs2Names(m_ds, CStr(Me.tbProjektleiter.Tag), ";")
                Else
                    Me.tbProjektleiter.Tag = ""
                    Me.tbProjektleiter.Text = ""
                End If
            Else
                Me.tbProjektleiter.Tag = ""
                Me.tbProjektleiter.Text = ""
            End If

            If Not IsDBNull(dr("Inbearbeitung")) Then
                ' The object column converts implicitly to Boolean; null falls back to unchecked.
                Me.chkInBearbeitung.Checked = dr("Inbearbeitung")
            Else
                Me.chkInBearbeitung.Checked = False
            End If
            If Not IsDBNull(dr("liefertermin")) Then
                Me.dtpLiefertermin.Checked = True
                Me.dtpLiefertermin.Value = CDate(dr("liefertermin").ToString)
            Else
                Me.dtpLiefertermin.Checked = True
                Me.dtpLiefertermin.Value = Now()
                Me.dtpLiefertermin.Checked = False
            End If
            If Not IsDBNull(dr("SichtbarFuerAlle")) Then
                Me.chkSichtbarFuerAlle.Checked = dr("SichtbarFuerAlle")
            Else
                Me.chkSichtbarFuerAlle.Checked = False
            End If
            Me.cbLiefertermin.SelectedValue = dr("liefertermintext").ToString
            ' The overview combo only receives the value when the main combo found a match;
            ' otherwise its selection is cleared with -1.
            Me.cbLeistungsempfaenger.SelectedValue = dr("leistungsempfaenger").ToString
            If Not cbLeistungsempfaenger.SelectedValue Is Nothing Then
                Me.cbLeistungsempfaengerUebersicht.SelectedValue = dr("leistungsempfaenger").ToString
            Else
                Me.cbLeistungsempfaengerUebersicht.SelectedValue = -1
            End If
            ' Under Mono a value not in the list leaves the previous text or the first entry's.
            Me.cbLeistungsempfaenger.Text = dr("leistungsempfaenger").ToString
            ' The overview text copies the main combo's text, so both show the raw column value
            ' even when nothing in the list matched.
            Me.cbLeistungsempfaengerUebersicht.Text = Me.cbLeistungsempfaenger.Text

            ' When the type equals SubBereichVers both type combos are locked, so that type cannot
            ' be changed here; any other type, or null, unlocks them again.
            Me.cbTyp.SelectedValue = dr("typ").ToString
            Me.cbTypUebersicht.SelectedValue = dr("typ").ToString
            If Not IsDBNull(dr("Typ")) Then
                If dr("typ") = Me.SubBereichVers Then
                    Me.cbTyp.Enabled = False
                    Me.cbTypUebersicht.Enabled = False
                Else
                    Me.cbTypUebersicht.Enabled = True
                    Me.cbTyp.Enabled = True
                End If
            Else
                Me.cbTypUebersicht.Enabled = True
                Me.cbTyp.Enabled = True
            End If

            ' The label combines the last editor's user name with the change timestamp from the
            ' same row.
            Me.lbLetzteAenderung.Text = "letzte Änderung von " & dr("username") & " am " & dr("chdat")
            Me.cbVertragsart.Text = dr("vertragsart").ToString
            Me.cbVertragsartUebersicht.Text = dr("vertragsart").ToString
            Me.cbVertragsbereich.SelectedValue = dr("vertragsbereich").ToString
            Me.cbJahresvolumen.SelectedValue = dr("jahresvolumen").ToString
            Me.cbWiederkehrendeZahlung.SelectedValue = dr("wiederkehrendeZahlung").ToString
            If Not IsDBNull(dr("Bankgarantie_Hoehe")) Then
                ' NumericUpDown throws when the value lies outside its Minimum and Maximum, which
                ' aborts the rest of the load through the Catch.
                Me.nudBankgarantieHoehe.Value = dr("Bankgarantie_Hoehe")
            Else
                Me.nudBankgarantieHoehe.Value = 0
            End If
            Me.tbBankgarantieAnmerkung.Text = dr("Bankgrantie_Anmerkung").ToString
            If Not IsDBNull(dr("Bankgarantie_Von")) Then
                Me.dtpBankgarantieVon.Checked = True
                ' Unlike the other dates, the guarantee dates are assigned directly, without the
                ' string round-trip through CDate.
                Me.dtpBankgarantieVon.Value = dr("Bankgarantie_Von")
            Else
                Me.dtpBankgarantieVon.Checked = True
                Me.dtpBankgarantieVon.Value = Now()
                Me.dtpBankgarantieVon.Checked = False
            End If
            If Not IsDBNull(dr("Bankgarantie_Bis")) Then
                Me.dtpBankgarantieBis.Checked = True
                Me.dtpBankgarantieBis.Value = dr("Bankgarantie_Bis")
            Else
                Me.dtpBankgarantieBis.Checked = True
                Me.dtpBankgarantieBis.Value = Now()
                Me.dtpBankgarantieBis.Checked = False
            End If

            ' The responsible person column holds ";"-separated entries that are either PNRs or
            ' free text; the lookup below decides which display mode applies.
            Dim sIPA As String = dr("zustaendigePerson").ToString
            If sIPA <> "" Then
                'Liste der PNRs für die Suche nach Hauptident der Einzelpersonen
                Dim aPNRs As String() = sIPA.Split(CChar(";"))
                Dim sIdent As String = ""
                Dim sPNR As String = ""
                ' Blocks the responsible-person change handler while the text, tag and checkbox
                ' are set programmatically; it is released in both branches and again after the
                ' If.
                m_BlockFachabteilungPersonChangeEvent = True
                'Alle PNR Notieren
                Dim sPNRQuotedList As String = "'" & sIPA.Replace("'", "''")
                sPNRQuotedList = sPNRQuotedList.TrimEnd(CChar(";"))
                sPNRQuotedList = sPNRQuotedList.Replace(";", "','")
                sPNRQuotedList = sPNRQuotedList & "'"
                ' Returns the rows whose PNR matches one of the listed entries, with their ident
                ' and pnr.
                Dim dtIdent As DataTable = TORTERIO.BLL.FMCommon.CheckZustaendigePersonIsPNR(m_ds, sPNRQuotedList)
                'Ermitteln Hauptidents zum Anzeigen
                If Not dtIdent Is Nothing Then
                    If dtIdent.Rows.Count > 0 Then
                        For Each drIdent As DataRow In dtIdent.Rows
                            ' Idents and PNRs collect in the same row order, each followed by ";",
                            ' so two hits give "A;B;" as text and the matching PNRs as tag.
                            sIdent = sIdent & drIdent("ident").ToString.TrimEnd & ";"
                            sPNR &= drIdent("pnr") & ";"
                        Next
                        Me.cbZustaendigePerson.Text = sIdent
                        'PNR als Tag zwischenpeichern
                        Me.cbZustaendigePerson.Tag = sPNR
                        ' Matched PNRs are edited only through the selection button; the combo is
                        ' disabled and the checkbox marks the person-selection mode.
                        Me.cmdIpaSelect.Enabled = True
                        Me.cbZustaendigePerson.Enabled = False
                        Me.cbFachabteilungPersonenauswahl.CheckState = CheckState.Checked
                    Else
                        ' No match means the column is free text: it is shown as is, the tag is
                        ' cleared and manual entry is enabled.
                        Me.cbZustaendigePerson.Text = sIPA
                        Me.cbZustaendigePerson.Tag = ""
                        Me.cmdIpaSelect.Enabled = False
                        Me.cbZustaendigePerson.Enabled = True
                        Me.cbFachabteilungPersonenauswahl.CheckState = CheckState.Unchecked
                    End If
                Else
                    Me.cbZustaendigePerson.Text = sIPA
                    Me.cbZustaendigePerson.Tag = ""
                    Me.cmdIpaSelect.Enabled = False
                    Me.cbZustaendigePerson.Enabled = True
                    Me.cbFachabteilungPersonenauswahl.CheckState = CheckState.Unchecked
                End If
                m_BlockFachabteilungPersonChangeEvent = False
            Else
                ' An empty column clears the tag and selection and leaves person-selection mode;
                ' the handler block is not raised in this branch.
                Me.cbZustaendigePerson.Tag = ""
                Me.cbZustaendigePerson.SelectedValue = ""
                Me.cbFachabteilungPersonenauswahl.CheckState = CheckState.Unchecked
            End If
            ' Released again so the flag ends False whichever branch ran.
            m_BlockFachabteilungPersonChangeEvent = False


            ' Selection by value again relies on the list having been bound before this call.
            Me.cbBeendigungsgrund.SelectedValue = dr("beendigungsgrund").ToString
            Me.tbAZ.Text = dr("az").ToString
            Me.tbAZUebersicht.Text = dr("az").ToString
            If Not IsDBNull(dr("datevertrag")) Then
                Me.dtpVertrag.Checked = True
                Me.dtpVertrag.Value = CDate(dr("datevertrag").ToString)
                Me.dtpVertragUebersicht.Checked = True
                Me.dtpVertragUebersicht.Value = CDate(dr("datevertrag").ToString)
            Else
                Me.dtpVertrag.Checked = True
                Me.dtpVertrag.Value = Now
                Me.dtpVertrag.Checked = False
                Me.dtpVertragUebersicht.Checked = True
                Me.dtpVertragUebersicht.Value = Now
                Me.dtpVertragUebersicht.Checked = False
            End If
            ' Payment terms are plain text and shown as stored.
            Me.tbZahlunsmodalitaet.Text = dr("zahlungsmodalitaet").ToString

            Me.tbGekuendigtVon.Text = dr("gekuendigtVon").ToString
            ' Notice date, notice-given date and the cancelled flag are loaded as a group; each
            ' null date gives the unchecked picker described above.
            If Not IsDBNull(dr("GekuendigtZum")) Then
                Me.dtpKuendigungsdatum.Checked = True
                Me.dtpKuendigungsdatum.Value = CDate(dr("GekuendigtZum").ToString)
            Else
                Me.dtpKuendigungsdatum.Checked = True
                Me.dtpKuendigungsdatum.Value = Now
                Me.dtpKuendigungsdatum.Checked = False
            End If


            If Not IsDBNull(dr("GekuendigtAm")) Then
                Me.dtpKuendigungAm.Checked = True
                Me.dtpKuendigungAm.Value = CDate(dr("GekuendigtAm").ToString)
            Else
                Me.dtpKuendigungAm.Checked = True
                Me.dtpKuendigungAm.Value = Now
                Me.dtpKuendigungAm.Checked = False
            End If
            If Not IsDBNull(dr("Vertraggekuendigt")) Then
                Me.chkVertragGekuendigt.Checked = dr("Vertraggekuendigt")
            Else
                Me.chkVertragGekuendigt.Checked = False
            End If


            ' The fixed-term flag is mirrored to the overview checkbox like the other paired
            ' fields.
            If Not IsDBNull(dr("Vertragbefristet")) Then
                Me.chkBefristet.Checked = dr("Vertragbefristet")
                Me.chkBefristetUebersicht.Checked = dr("Vertragbefristet")
            Else
                Me.chkBefristet.Checked = False
                Me.chkBefristetUebersicht.Checked = False
            End If
            If Not IsDBNull(dr("LaufzeitendeBestaetigt")) Then
                Me.chkLaufzeitEnde.Checked = dr("LaufzeitendeBestaetigt")
            Else
                Me.chkLaufzeitEnde.Checked = False
            End If
            If Not IsDBNull(dr("LaufzeitAnzahl")) Then
                ' Both duration spinners take the same value and are subject to the same Minimum
                ' and Maximum range check as the guarantee amount.
                Me.NumUpDownLaufzeit.Value = dr("LaufzeitAnzahl")
                Me.NumUpDownLaufzeitUebersicht.Value = dr("LaufzeitAnzahl")
            Else
                Me.NumUpDownLaufzeit.Value = 0
                Me.NumUpDownLaufzeitUebersicht.Value = 0
            End If
            If Not IsDBNull(dr("LaufzeitText")) Then
                ' A null unit text shows constKeineAuswahl instead of an empty combo, as do the
                ' notice text fields below.
                Me.cbLaufzeitText.Text = dr("LaufzeitText")
                Me.cbLaufzeitTextUebersicht.Text = dr("LaufzeitText")
            Else
                Me.cbLaufzeitText.Text = constKeineAuswahl
                Me.cbLaufzeitTextUebersicht.Text = constKeineAuswahl
            End If
            If Not IsDBNull(dr("Mindestlaufzeit")) Then
                Me.dtpMindestlaufzeit.Checked = True
                Me.dtpMindestlaufzeit.Value = CDate(dr("Mindestlaufzeit").ToString)
                Me.dtpMindestlaufzeitUebersicht.Checked = True
                Me.dtpMindestlaufzeitUebersicht.Value = CDate(dr("Mindestlaufzeit").ToString)
            Else
                Me.dtpMindestlaufzeit.Checked = True
                Me.dtpMindestlaufzeit.Value = Now
                Me.dtpMindestlaufzeit.Checked = False
                Me.dtpMindestlaufzeitUebersicht.Checked = True
                Me.dtpMindestlaufzeitUebersicht.Value = Now
                Me.dtpMindestlaufzeitUebersicht.Checked = False
            End If

            ' A null external number shows as an empty text box.
            If Not IsDBNull(dr("nrExtern")) Then
                Me.tbNrExtern.Text = dr("nrExtern")
            Else
                Me.tbNrExtern.Text = ""
            End If
            Me.tbOrgeinheit.Text = dr("zustaendigeAbteilung").ToString

            If Not IsDBNull(dr("KuendigungWann")) Then
                ' The notice period count follows the same range rule as the other NumericUpDown
                ' controls.
                Me.NumUpdDownKuendigungWann.Value = dr("KuendigungWann")
            Else
                Me.NumUpdDownKuendigungWann.Value = 0
            End If
            If Not IsDBNull(dr("KuendigungWannText")) Then
                Me.cbKuendigungWannText.Text = dr("KuendigungWannText")
            Else
                Me.cbKuendigungWannText.Text = constKeineAuswahl
            End If
            If Not IsDBNull(dr("KuendigungWannZum")) Then
                Me.cbgeKuendigtZum.Text = dr("KuendigungWannZum")
            Else
                Me.cbgeKuendigtZum.Text = constKeineAuswahl
            End If

            ' The announcement column is shown in the URL text box; null leaves it empty.
            If Not IsDBNull(dr("Kundmachung")) Then
                Me.tbUrl.Text = dr("Kundmachung")
            Else
                Me.tbUrl.Text = ""
            End If
            ' Insurance fields use ToString, so null becomes an empty string without a separate
            ' check.
            Me.tbVersicherungKategorie.Text = dr("VersicherungKategorie").ToString
            Me.tbVersicherungArt.Text = dr("VersicherungArt").ToString
            Me.tbVersicherungPolizze.Text = dr("VersicherungPolizze").ToString

            ' Handlers are reenabled only after the last field is filled, so they never see a
            ' half-loaded record.
            Me.m_EnableEvents = True
        Catch ex As Exception
            ' The error is shown with the exception message, but the method returns normally and
            ' the caller cannot tell that the load stopped early.
            TORTERIO.LogHandler.ShowError(GetType(GarlaRen.ucVertragDetail), "Fehler beim Laden der Daten " + ex.Message, ex)
            ' Reenabled here too, so a failed load does not leave the control ignoring later user
            ' edits.
            Me.m_EnableEvents = True
        End Try
    End Sub
    ''' <summary>
    ''' The bearbeiter column serves as both display and value, so LoadTabDaten's SelectedValue
    ''' matches on the stored name string. The members are set before DataSource so the binding uses
    ''' them at once.
    ''' </summary>
    Private Sub LoadBearbeiter()
        Try
            Dim dt As DataTable = Dblayer.GetBearbeiterAlle(Me.m_ds)
            Me.cbBearbeiter.DisplayMember = "bearbeiter"
            Me.cbBearbeiter.ValueMember = "bearbeiter"
            Me.cbBearbeiter.DataSource = dt

        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(GarlaRen.ucVertragDetail), "Fehler beim Befüllen der Bearbeiter " + ex.Message, ex)
        End Try
    End Sub
    ''' <summary>
    ''' The list holds the distinct recipients in T_PM_vertrag. Both combos share the one table, so
    ''' they share a currency manager and move together, which LoadTabDaten relies on when it copies
    ''' the selection to the overview.
    ''' </summary>
    Private Sub LoadLeistungsempfaenger()
        Try
            Dim dt As DataTable = FMCommon.GetDistinctWerteAusEinerSpalte(m_ds, "leistungsempfaenger", "T_PM_vertrag", "")
            Me.cbLeistungsempfaenger.ValueMember = "Distinctwert"
            Me.cbLeistungsempfaenger.DataSource = dt
            Me.cbLeistungsempfaengerUebersicht.ValueMember = "Distinctwert"
            Me.cbLeistungsempfaengerUebersicht.DataSource = dt

        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(GarlaRen.ucVertragDetail), "Fehler beim Befüllen der Leistungsempfaenger " + ex.Message, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Binds the distinct notice options from T_PM_vertrag; LoadTabDaten later selects the stored
    ''' option by its Distinctwert value.
    ''' </summary>
    Private Sub LoadKuendigung()
        Try
            Dim dt As DataTable = FMCommon.GetDistinctWerteAusEinerSpalte(m_ds, "kuendigungsmoeglichkeit", "T_PM_vertrag", "")
            Me.cbKuendigungsmoeglichkeit.ValueMember = "Distinctwert"
            Me.cbKuendigungsmoeglichkeit.DataSource = dt

        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(GarlaRen.ucVertragDetail), "Fehler beim Befüllen der Kuendigungsmoeglichkeit " + ex.Message, ex)
        End Try

    End Sub
End Class
