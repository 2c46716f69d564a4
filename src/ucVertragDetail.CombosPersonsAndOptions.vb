' Fills the form's lookup combo boxes with the distinct values already stored in contract and
' document columns, and handles the contract detail control's buttons, person and contractor
' pickers, options grid and tab switches. Everything works on the shared data source m_ds and the
' current contract m_VertragID, and m_SecPolicy.AllowWrite gates the writing actions. Actions that
' change the contract's property or option data set ComboReload and/or raise SaveVertrag so the
' host can persist and refresh. The options grid needs LoadOptionenStruktur to add its named
' columns before LoadOptionenDaten binds data, because the grid handlers look cells up by those
' column names.
Imports Dokumentenmanagement
Imports ISH
Imports ISH.BLL.Persons
Imports ISH.UIControls
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports LLMConnector
Imports LLMConnector.WebAPIHelper.WebAPI
Imports ISH.Interfaces
Imports ISH.BLL
Imports XMLStructure.Hls
Partial Public Class ucVertragDetail
    Inherits UserControl

    Private Sub LoadLiefertermin()
        Try
            ' GetDistinctWerteAusEinerSpalte returns one row per distinct value of
            ' liefertermintext in T_PM_vertrag, in a column named Distinctwert. ValueMember is set
            ' before DataSource so the binding takes the value column as soon as the list is
            ' attached.
            Dim dtLiefertermin As DataTable = TORTERIO.BLL.FMCommon.GetDistinctWerteAusEinerSpalte(m_ds, "liefertermintext", "T_PM_vertrag", "")
            cbLiefertermin.ValueMember = "Distinctwert"
            cbLiefertermin.DataSource = dtLiefertermin

        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Befüllen der LieferterminText " & ex.Message, ex)
        End Try
    End Sub

    Private Sub LoadBezeichnung()
        Try
            ' Values come from T_PM_doc rather than T_PM_vertrag, and the one DataTable feeds both
            ' the detail combo and the overview combo, so both offer the same entries.
            Dim dtBezeichnung As DataTable = TORTERIO.BLL.FMCommon.GetDistinctWerteAusEinerSpalte(m_ds, "bezeichnung", "T_PM_doc", "")
            cbBezeichnung.ValueMember = "distinctwert"
            cbBezeichnung.DataSource = dtBezeichnung

            cbBezeichnungUebersicht.ValueMember = "distinctwert"
            cbBezeichnungUebersicht.DataSource = dtBezeichnung
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Befüllen der Bezeichnung " & ex.Message, ex)
        End Try
    End Sub

    Private Sub LoadVertragsart()
        Try
            ' The same distinct-value table backs both cbVertragsart and cbVertragsartUebersicht;
            ' every combo loader here follows one pattern and only logs, never rethrows, so a
            ' failed load leaves that combo without a list.
            Dim dtVertragsart As DataTable = TORTERIO.BLL.FMCommon.GetDistinctWerteAusEinerSpalte(m_ds, "Vertragsart", "T_PM_vertrag", "")
            cbVertragsart.ValueMember = "Distinctwert"
            cbVertragsart.DataSource = dtVertragsart

            cbVertragsartUebersicht.ValueMember = "Distinctwert"
            cbVertragsartUebersicht.DataSource = dtVertragsart

        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler " & ex.Message, ex)
        End Try

    End Sub

    Private Sub LoadVertragsbereich()
        Try
            Dim dtVertragsbereich As DataTable = TORTERIO.BLL.FMCommon.GetDistinctWerteAusEinerSpalte(m_ds, "Vertragsbereich", "T_PM_vertrag", "")
            cbVertragsbereich.ValueMember = "Distinctwert"
            cbVertragsbereich.DataSource = dtVertragsbereich

        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler " & ex.Message, ex)
        End Try

    End Sub

    Private Sub LoadJahresvolumen()
        Try
            Dim dtVertragsvolumen As DataTable = TORTERIO.BLL.FMCommon.GetDistinctWerteAusEinerSpalte(m_ds, "Jahresvolumen", "T_PM_vertrag", "")
            cbJahresvolumen.ValueMember = "Distinctwert"
            cbJahresvolumen.DataSource = dtVertragsvolumen

        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler " & ex.Message, ex)
        End Try

    End Sub

    Private Sub LoadWiederkehrende()
        Try
            Dim dtWiederkehrendeZahlung As DataTable = TORTERIO.BLL.FMCommon.GetDistinctWerteAusEinerSpalte(m_ds, "wiederkehrendeZahlung", "T_PM_vertrag", "")
            cbWiederkehrendeZahlung.ValueMember = "Distinctwert"
            cbWiederkehrendeZahlung.DataSource = dtWiederkehrendeZahlung

        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler " & ex.Message, ex)
        End Try

    End Sub

    Private Sub LoadZustaendigePerson()
        Try
            Dim dtZustaendigePerson As DataTable = TORTERIO.BLL.FMCommon.GetDistinctWerteAusEinerSpalte(m_ds, "zustaendigePerson", "T_PM_vertrag", "")
            cbZustaendigePerson.ValueMember = "Distinctwert"
            cbZustaendigePerson.DataSource = dtZustaendigePerson

        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler " & ex.Message, ex)
        End Try

    End Sub

    Private Sub LoadTypen()
        Try
            ' Document types are read from T_PM_doc and shared between the detail and overview
            ' type combos, like the Bezeichnung lists.
            Dim dtTypen As DataTable = TORTERIO.BLL.FMCommon.GetDistinctWerteAusEinerSpalte(m_ds, "typ", "T_PM_doc", "")
            cbTyp.ValueMember = "Distinctwert"
            cbTyp.DataSource = dtTypen

            cbTypUebersicht.ValueMember = "Distinctwert"
            cbTypUebersicht.DataSource = dtTypen
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Laden der Typen " & ex.Message, ex)
        End Try
    End Sub

    Private Sub LoadBeendigungsgrund()
        Try
            Dim dtBeendigung As DataTable = TORTERIO.BLL.FMCommon.GetDistinctWerteAusEinerSpalte(m_ds, "beendigungsgrund", "T_PM_vertrag", "")
            cbBeendigungsgrund.ValueMember = "Distinctwert"
            cbBeendigungsgrund.DataSource = dtBeendigung

        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler " & ex.Message, ex)
        End Try

    End Sub

    Private Sub cmdLiegZuweisung_Click(sender As Object, e As EventArgs) Handles cmdLiegZuweisung.Click
        ' The dialog receives the data source, contract id, contract name, RKVID and security
        ' policy, and runs modally.
        Dim FLiegZuweisung As FLiegZuweisung = New FLiegZuweisung(m_ds, m_VertragID, m_vertragsbezeichnung, m_rkvid, m_SecPolicy)
        FLiegZuweisung.StartPosition = FormStartPosition.CenterParent
        FLiegZuweisung.ShowDialog()
        ' ComboReload and SaveVertrag run whatever the dialog result was, so even a cancelled
        ' dialog makes the host save and reload.
        ComboReload = True
        RaiseEvent SaveVertrag(Me, Nothing)
    End Sub

    Private Sub cmdLiegDel_Click(sender As Object, e As EventArgs) Handles cmdLiegDel.Click
        Try
            ' Both counts come from the same helper with different number pairs; per the warning
            ' below they cover documents and contracts still assigned to the property.
            Dim dr As DataRow = Dblayer.GetCountDokumenteLiegenschaft(m_ds, 1350, m_rkvid, 10, m_VertragID)
            Dim drVertrag As DataRow = Dblayer.GetCountDokumenteLiegenschaft(m_ds, 1360, m_rkvid, 11, m_VertragID)
            ' Only when both cnt values are 0 is the assignment cleared: leistungsempfaenger
            ' becomes an empty string and the RKVID is reset to an empty string for this contract.
            If dr("cnt") = 0 AndAlso drVertrag("cnt") = 0 Then
                Dim sSQL As String = "update t_pm_vertrag set leistungsempfaenger='' where vertragsid =" & m_VertragID
                m_ds.ExcecuteNonQuery(sSQL)
                Dblayer.UpdateRKVID(m_ds, "", m_VertragID)

                MsgBox("Zuweisungen gelöscht")
                ComboReload = True
                RaiseEvent SaveVertrag(Me, Nothing)
            Else
                MsgBox("Es gibt noch Liegenschaftszuweisungen von Dokumenten/Verträgen", MsgBoxStyle.Exclamation)
            End If
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler " & ex.Message, ex)
        End Try

    End Sub

    Private Sub cmdBearbeiter_Click(sender As Object, e As EventArgs) Handles cmdBearbeiter.Click
        ' The Tag holds the currently chosen PNRs and is passed in as the preselection; on OK the
        ' Tag is replaced with the selector's PNRs and the text box with the matching names.
        Dim selector As New TORTERIO.BLL.Persons.PersonSelector(CStr(txtBearbeiter.Tag), 1, m_ds, , , , )
        If selector.ShowSelector(Me) = DialogResult.OK Then
            txtBearbeiter.Tag = selector.PNRs
            txtBearbeiter.Text = selector.Names
        End If
    End Sub

    Private Sub cmdProjektleiter_Click(sender As Object, e As EventArgs) Handles cmdProjektleiter.Click
        ' Same pattern as the Bearbeiter picker, with a different numeric argument in the second
        ' position, storing the choice in tbProjektleiter.
        Dim selector As New TORTERIO.BLL.Persons.PersonSelector(CStr(tbProjektleiter.Tag), 5, m_ds, , , , )
        If selector.ShowSelector(Me) = DialogResult.OK Then
            tbProjektleiter.Tag = selector.PNRs
            tbProjektleiter.Text = selector.Names
        End If
    End Sub

    Private Sub txtBearbeiter_TextChanged(sender As Object, e As EventArgs) Handles txtBearbeiter.TextChanged
        ' Fires for programmatic changes too, so picking a person through the selector or the
        ' recent-editors combo also enables the buttons.
        ButtonsAktivSchalten(True)
    End Sub

    Private Sub cmdAuswahl_Click(sender As Object, e As EventArgs) Handles cmdAuswahl.Click
        Try
            Dim colAnzeigen As New TORTERIO.BLL.dtSpalten
            ' Each AddNeueSpalte call gives grid column name, header, data field and width; the
            ' data fields match the aliases in the query below, and the firm and address columns
            ' fill the remaining width.
            colAnzeigen.AddNeueSpalte("colGewerk", "Gewerk", "gewerk", 80)
            colAnzeigen.AddNeueSpalte("colLiegenschaft", "Liegenschaft", "liegenschaft", 80)
            colAnzeigen.AddNeueSpalte("colFirma", "Firmenname", "firma", 120, DataGridViewAutoSizeColumnMode.Fill)
            colAnzeigen.AddNeueSpalte("colAnschrift", "Adresse", "Anschrift", 180, DataGridViewAutoSizeColumnMode.Fill)
            colAnzeigen.AddNeueSpalte("colUIDNummer", "UID", "uidnummer", 60)

            ' The left join keeps firms that have no property; rows whose geloescht is null or 0
            ' are listed, sorted by the property's Wirtschaftskoerper and then by firm name. The
            ' tabs and newlines only lay out the SQL text.
            Dim sSQL As String = "select firma.autoid,firma.gewerk,Lieg.Wirtschaftskoerper as liegenschaft,firma.firma,firma.uidnummer, firma.PLZ + ' ' + firma.Ort + ', ' + firma.Adresse as anschrift" & vbNewLine
            sSQL &= " FROM [T_FIRMENVERWALTUNG] firma" & vbNewLine & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab &
                              "  left Join [T_LIEGENSCHAFT] Lieg" & vbNewLine & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab &
                              "ON firma.LiegID = lieg.LIEGID where (geloescht is null or geloescht = 0) order by lieg.wirtschaftskoerper, firma.firma" & vbNewLine &
                              vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab
            ' Autoid is named as the key column, so AuswahlID is the chosen firm's autoid.
            Dim auswahl As New TORTERIO.BLL.FAuswahl(m_ds, "Auswahl Auftragnehemer", My.Resources.PlugInIcon, "Auftragnehmer", sSQL, colAnzeigen, "Autoid")
            auswahl.StartPosition = FormStartPosition.CenterParent
            If auswahl.ShowDialog() = DialogResult.OK Then
                ' An AuswahlID of 0 is mapped to -1 before it becomes the combo's selected value,
                ' e.g. 0 gives -1 and 42 stays 42.
                cbAuftragnehmer.SelectedValue = If(auswahl.AuswahlID = 0, -1, auswahl.AuswahlID)
            End If
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Auswählen des Auftragnehmers." & vbNewLine & ex.Message, ex)
        End Try
    End Sub

    Private Sub cmbLetzteBearbeiter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbLetzteBearbeiter.SelectedIndexChanged
        Try

            ' SelectedValue is compared with the string "-1"; that entry clears both the PNR in
            ' the Tag and the displayed name, any other entry copies value and text into the
            ' Bearbeiter box.
            If cmbLetzteBearbeiter.SelectedValue <> "-1" Then
                txtBearbeiter.Tag = cmbLetzteBearbeiter.SelectedValue
                txtBearbeiter.Text = cmbLetzteBearbeiter.Text
            Else
                txtBearbeiter.Tag = ""
                txtBearbeiter.Text = ""
            End If
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler " & vbNewLine & ex.Message, ex)
        End Try

    End Sub

    Private Sub cmdDokuFenster_Click(sender As Object, e As EventArgs) Handles cmdDokuFensterDokument.Click, cmdDokuFenster.Click

        ' Each click builds a new window and overwrites m_FormDocuebersicht; Show is modeless, so
        ' the control stays usable while the window is open.
        m_FormDocuebersicht = New FDocUebersicht(m_ds, m_PluginManager)
        m_FormDocuebersicht.Icon = System.Drawing.Icon.FromHandle(My.Resources.PlugInIcon.GetHicon())
        m_FormDocuebersicht.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        m_FormDocuebersicht.Show()
        ' The button name picks which number pair goes into ZusaetzlicheIDs; the tab-enter
        ' handlers below write the same pairs into an open window.
        If CType(sender, Button).Name = "cmdDokuFensterDokument" Then
            m_FormDocuebersicht.ZusaetzlicheIDs = 1350 & "-" & 10
            ' The close handler is attached to this new window instance only, so closing it
            ' reloads the documents and contracts tab.
            AddHandler m_FormDocuebersicht.EventFensterClose, AddressOf FormDocUebersichtClosed
        ElseIf CType(sender, Button).Name = "cmdDokuFenster" Then
            m_FormDocuebersicht.ZusaetzlicheIDs = 1360 & "-" & 11
            AddHandler m_FormDocuebersicht.EventFensterClose, AddressOf FormDocUebersichtClosed
        End If
        ' The assigned record id is taken from m_dr after the window is shown and after
        ' ZusaetzlicheIDs is set.
        m_FormDocuebersicht.ZugewieseneAutoID = CInt(m_dr("autoid"))
    End Sub

    Private Sub FormDocUebersichtClosed()
        ' Called when the document window raises EventFensterClose, so documents or contracts
        ' added there appear in this control.
        LoadTabDokumenteAndVertrag()
    End Sub

    Private Sub cmdAddOption_Click(sender As Object, e As EventArgs) Handles cmdAddOption.Click
        Try

            ' Only a strictly later end date is accepted; equal von and bis dates take the message
            ' branch. The values go through ToString and CDate, which keeps date and time but
            ' drops fractions of a second.
            If dtpOptionBis.Value > dtpOptionVon.Value Then
                Dblayer.AddOption(m_ds, CDate(dtpOptionVon.Value.ToString()), CDate(dtpOptionBis.Value.ToString()), m_VertragID)
                ' Reloads the grid so the new option row appears without a full contract reload.
                LoadOptionenDaten()
            Else
                MsgBox("Bitte ändern Sie die Datumseingabe" & vbCrLf & "Bis Datum darf nicht ""größer"" als das Von Datum sein", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Laden der zugehörigen Optionen " & ex.Message, ex)
        End Try

    End Sub

    Private Sub LoadOptionenStruktur()

        Try
            ' The column names colOptionVon, colOptionBis, colOption and colAutoid are the keys
            ' the formatting and click handlers use, and optionvon, optionbis, optiongezogen and
            ' autoid are the data fields they bind to.
            VertragMain.AddTextboxColumnToDG(dgOption, "colOptionVon", "Zeitraum Von", "optionvon", 10, 150, DataGridViewAutoSizeColumnsMode.None)
            VertragMain.AddTextboxColumnToDG(dgOption, "colOptionBis", "Zeitraum Bis", "optionbis", 10, 150, DataGridViewAutoSizeColumnsMode.None)
            VertragMain.AddCheckboxColumn(dgOption, "colOption", "Option ziehen", "optiongezogen", 140, False)
            ' The click handler below expects the delete column to be named colDelete.
            VertragMain.AddDeleteColumn(dgOption)
            VertragMain.AddTextboxColumnToDG(dgOption, "colAutoid", "AUTOID", "autoid", 10, 10, DataGridViewAutoSizeColumnsMode.None, True, False)
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Laden der Struktur " & ex.Message, ex)
        End Try

    End Sub
    Private Sub LoadOptionenDaten()

        Try

            ' The whole grid source is replaced by a fresh query result each time, so any unsaved
            ' grid edit is discarded.
            dgOption.DataSource = Dblayer.GetOptionen(m_ds, m_VertragID)
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Laden der zugehörigen Optionen " & ex.Message, ex)
        End Try

    End Sub

    Private Sub dgOption_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dgOption.CellFormatting
        Try
            ' Only the two period columns are reformatted, to day.month.four-digit-year; DBNull
            ' cells keep the grid's default display.
            If dgOption.Columns(e.ColumnIndex).Name = "colOptionVon" OrElse dgOption.Columns(e.ColumnIndex).Name = "colOptionBis" Then
                If Not IsDBNull(e.Value) Then
                    Dim neudate As Date
                    neudate = e.Value
                    e.Value = Format(neudate, "dd.MM.yyyy")
                End If

            End If
        Catch ex As Exception

            ' Errors here go to a plain message box rather than LogHandler, and this handler runs
            ' for every painted cell of those columns.
            MsgBox("Fehler beim Zellen formatieren. " & ex.Message)
        End Try

    End Sub

    Private Sub dgOption_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgOption.CellContentClick

        Try
            ' Without write permission every click is ignored; the row and column checks skip
            ' header clicks, which report index -1.
            If m_SecPolicy.AllowWrite Then
                If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then

                    Dim gridrow As DataGridViewRow = dgOption.Rows(e.RowIndex)
                    ' The option's database id is read up front because the delete and the update
                    ' branches both need it.
                    Dim id As Integer = CInt(gridrow.Cells("colAutoid").Value)


                    If dgOption.Columns(e.ColumnIndex).Name = "colDelete" Then
                        ' An option may be deleted only while it is not exercised: a DBNull or
                        ' False in colOption leads to the delete confirmation, True blocks it with
                        ' a message.
                        If Not IsDBNull(gridrow.Cells("colOption").Value) Then
                            If gridrow.Cells("coloption").Value = False Then
                                If MsgBox("Wollen Sie die Daten wirklich löschen? ", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                                    Dblayer.DeleteOption(m_ds, id)
                                End If
                            Else
                                MsgBox("Option wurde gezogen" & vbNewLine & "Datensatz kann nicht gelöscht werden", MsgBoxStyle.Information)
                            End If
                        Else
                            If MsgBox("Wollen Sie die Daten wirklich löschen? ", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                                Dblayer.DeleteOption(m_ds, id)
                            End If
                        End If


                    ElseIf dgOption.Columns(e.ColumnIndex).Name = "colOption" Then
                        ' gezogen holds the option's stored state, with DBNull counted as not
                        ' exercised. False leads to exercising the option and True to removing it,
                        ' and the same gezogen is passed to UpdateOption in both branches.
                        Dim gezogen As Boolean
                        If IsDBNull(gridrow.Cells("colOption").Value) Then
                            gezogen = False
                        ElseIf CBool(gridrow.Cells("colOption").Value) Then
                            gezogen = True
                        End If

                        If gezogen = False Then
                            If MsgBox("Wollen Sie wirklich diese Option ziehen? ", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                                Dblayer.UpdateOption(m_ds, id, m_VertragID, gezogen, CStr(gridrow.Cells("colOptionVon").Value), CStr(gridrow.Cells("colOptionBis").Value))
                                If MsgBox("Wollen Sie das Datum der Neuausschreibung automatisch anpassen?" & vbNewLine & "Wenn Nein --> Geben Sie bitte manuell das Neuausschreibungsdatum ein", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                    ' A year of 1 is Date's default value, which is taken here as
                                    ' no Neuausschreibung date set, so nothing is recalculated.
                                    If m_Neuausschreibung.Year = 1 Then
                                        MsgBox("Es ist kein Datum der Neuausschreibung, für eine Neuberechnung, gesetzt", MsgBoxStyle.Information)
                                    Else
                                        ' Recalculation uses the stored Neuausschreibung date
                                        ' together with this option's von and bis dates for the
                                        ' current contract.
                                        Dblayer.UpdateOptionDatumNeuausErinnerung(m_ds, m_Neuausschreibung, CDate(gridrow.Cells("colOptionVon").Value), CDate(gridrow.Cells("colOptionBis").Value), m_VertragID)
                                    End If
                                End If
                                ' When the option period ends after now, the T_PM_doc row whose
                                ' autoid equals the option's vertragsid gets status G.
                                If gridrow.Cells("colOptionBis").Value > Now Then
                                    Dim command As String
                                    command = "update t_pm_doc set Status='G' where autoid in (select vertragsid from t_pm_option where autoid =" & id & ")"
                                    m_ds.ExcecuteNonQuery(command)
                                End If
                                ButtonsAktivSchalten(True)
                            End If
                        Else
                            If MsgBox("Wollen Sie die Option entfernen?" & vbNewLine & "Neuausschreibungsdatum muss neu gesetzt werden!", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                                ' Removing an exercised option is followed by clearing the
                                ' contract's Neuausschreibung reminder dates, which the
                                ' confirmation text asks the user to set again.
                                Dblayer.UpdateOption(m_ds, id, m_VertragID, gezogen, CStr(gridrow.Cells("colOptionVon").Value), CStr(gridrow.Cells("colOptionBis").Value))
                                Dblayer.UpdateOptionDatumNeuausErinnerungLoeschen(m_ds, m_VertragID)
                                ButtonsAktivSchalten(True)
                            End If
                        End If


                    End If

                    ' Reload and save run after every click on a data cell, including clicks on
                    ' the other columns and after a declined confirmation.
                    LoadOptionenDaten()
                    RaiseEvent SaveVertrag(Me, Nothing)
                End If
            End If
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler bei den Optionen" & vbNewLine & ex.Message, ex)
        End Try
    End Sub


    Private Sub TabUebersicht_Enter(sender As Object, e As Object)
        ' Each tab-enter handler sets the visibility of the same shared toolbar buttons; this one
        ' and TabDaten_Enter produce identical states, showing property assignment and save.
        cmdAddDokument.Visible = False
        cmdAddVertrag.Visible = False
        cmdAddFirma.Visible = False
        cmdDeleteFirma.Visible = False

        cmdLiegZuweisung.Visible = True
        lbLiegzuweisung.Visible = True
        cmdLiegDel.Visible = True
        cmdSave.Visible = True
        cmdAddVertragAllg.Visible = False
        cmdDocAddAllg.Visible = False
        cmdVertragstyp.Visible = False
    End Sub

    Private Sub TabDokumente_Enter(sender As Object, e As EventArgs)
        ' The add buttons are shown only with write permission, and save and property assignment
        ' are hidden on this tab.
        If m_SecPolicy.AllowWrite Then
            cmdAddDokument.Visible = True
            cmdDocAddAllg.Visible = True
        End If
        cmdAddVertrag.Visible = False
        cmdAddFirma.Visible = False
        cmdDeleteFirma.Visible = False
        cmdLiegZuweisung.Visible = False
        lbLiegzuweisung.Visible = False
        cmdLiegDel.Visible = False
        cmdSave.Visible = False
        cmdAddVertragAllg.Visible = False
        cmdVertragstyp.Visible = True
        ' An already open document window is told to use the same number pair that
        ' cmdDokuFensterDokument uses, so it follows the tab the user is on.
        If m_FormDocuebersicht IsNot Nothing Then
            m_FormDocuebersicht.ZusaetzlicheIDs = 1350 & "-" & 10 'Falls das Dokumentenfenster geöffnet ist, dann Infos übermitteln
        End If

    End Sub

    Private Sub TabDaten_Enter(sender As Object, e As EventArgs)
        cmdAddDokument.Visible = False
        cmdAddVertrag.Visible = False
        cmdAddFirma.Visible = False
        cmdDeleteFirma.Visible = False

        cmdLiegZuweisung.Visible = True
        lbLiegzuweisung.Visible = True
        cmdLiegDel.Visible = True
        cmdSave.Visible = True
        cmdAddVertragAllg.Visible = False
        cmdDocAddAllg.Visible = False
        cmdVertragstyp.Visible = False
    End Sub

    Private Sub TabAuftragnehmer_Enter(sender As Object, e As EventArgs)
        cmdAddDokument.Visible = False
        cmdAddVertrag.Visible = False
        ' cmdDeleteFirma is hidden only inside this branch, so without write permission it keeps
        ' the state left by the previous tab.
        If m_SecPolicy.AllowWrite Then
            cmdAddFirma.Visible = True
            cmdDeleteFirma.Visible = False
        End If
        ' The final visibility of cmdAddFirma always equals AllowWrite, whatever the branch above
        ' set.
        cmdAddFirma.Visible = m_SecPolicy.AllowWrite
        cmdLiegZuweisung.Visible = False
        lbLiegzuweisung.Visible = False
        cmdLiegDel.Visible = False
        cmdSave.Visible = True

        cmdAddVertragAllg.Visible = False
        cmdDocAddAllg.Visible = False
        cmdVertragstyp.Visible = False

    End Sub

    Private Sub TabVertrag_Enter(sender As Object, e As EventArgs)
        ' With write permission both contract add buttons appear; without it they keep their
        ' previous state.
        If m_SecPolicy.AllowWrite Then
            cmdAddVertrag.Visible = True
            cmdAddVertragAllg.Visible = True
        End If

        cmdAddDokument.Visible = False
        cmdAddFirma.Visible = False
        cmdDeleteFirma.Visible = False
        cmdLiegZuweisung.Visible = False
        lbLiegzuweisung.Visible = False
        cmdLiegDel.Visible = False
        cmdSave.Visible = False

        cmdDocAddAllg.Visible = False
        cmdVertragstyp.Visible = True

        ' An open document window is switched to the pair that cmdDokuFenster uses, mirroring
        ' TabDokumente_Enter.
        If m_FormDocuebersicht IsNot Nothing Then
            m_FormDocuebersicht.ZusaetzlicheIDs = 1360 & "-" & 11 'Falls das Vertragsfenster geöffnet ist, dann Infos übermitteln
        End If
    End Sub

    Private Sub TabOptionen_Enter(sender As Object, e As EventArgs)
        ' On the options tab every toolbar button listed here is hidden; adding and changing
        ' options happens through cmdAddOption and the grid itself.
        cmdAddDokument.Visible = False
        cmdAddVertrag.Visible = False
        cmdAddFirma.Visible = False
        cmdDeleteFirma.Visible = False
        cmdSave.Visible = False
        cmdLiegZuweisung.Visible = False
        cmdLiegDel.Visible = False
        cmdAddVertragAllg.Visible = False
        cmdDocAddAllg.Visible = False
        cmdVertragstyp.Visible = False
    End Sub

End Class
