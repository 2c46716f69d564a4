' Runs the contract detail control's client-firm tab (Auftraggeber) and sets which toolbar buttons
' each tab page shows. A client is chosen either from the combo filled by
' LoadComboAuftragGeberNehmer or through a search dialog. Either way, the combo's
' SelectedIndexChanged handler writes the firm id into the contract row m_dr. It then reloads the
' firm fields and the contact grid from that id. The shared flag m_EnableEvents is switched off
' while combos are rebound or mirrored, so that handler does not run on those changes. Contact
' edits are collected in m_dtAuftragGeber and written back by SaveAnsprechpartnerGeber.
Imports TORTERIO
Imports TORTERIO.BLL
Imports TORTERIO.XMLStructure
Partial Public Class ucVertragDetail
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Hides every tab-specific button except Save, which is forced visible here without checking
    ''' write permission.
    ''' </summary>
    Private Sub TabAuflagen_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        cmdAddDokument.Visible = False
        cmdAddVertrag.Visible = False
        cmdAddFirma.Visible = False
        cmdDeleteFirma.Visible = False
        cmdLiegZuweisung.Visible = False
        lbLiegzuweisung.Visible = False
        cmdLiegDel.Visible = False
        cmdSave.Visible = True
        cmdAddVertragAllg.Visible = False
        cmdDocAddAllg.Visible = False
        cmdVertragstyp.Visible = False
    End Sub

    ''' <summary>
    ''' Visibility is worked out from TaBControl1.SelectedTab, not from the sender, so one handler
    ''' covers every tab page listed. Each button is tied both to the write permission and to the
    ''' tab names compared below.
    ''' </summary>
    Private Sub TabPage_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabUebersicht.Enter, TabDaten.Enter, TabZusatz.Enter, TabAuftragnehmer.Enter, TabAuftraggeber.Enter, TabOptionZiehen.Enter, TabDokumente.Enter, TabBemerkung.Enter, TabVertraege.Enter, TabAuflagen.Enter, TabMiete.Enter, TabMieteZusatz.Enter, TabBetriebskosten.Enter, TabVersicherung.Enter, TabAnlagen.Enter, TabLiegzuw.Enter, TabVersicherungen.Enter

        Dim tpSelected As System.Windows.Forms.TabPage = TaBControl1.SelectedTab

        'Controls
        cmdAddDokument.Visible = m_SecPolicy.AllowWrite AndAlso tpSelected.Name = TabDokumente.Name
        cmdDocAddAllg.Visible = cmdAddDokument.Visible

        cmdAddVertrag.Visible = m_SecPolicy.AllowWrite AndAlso tpSelected.Name = TabVertraege.Name
        cmdAddVertragAllg.Visible = cmdAddVertrag.Visible

        ' The contract-type button appears on the documents tab and on the contracts tab, because
        ' it follows whichever of the two add buttons is showing.
        cmdVertragstyp.Visible = cmdAddVertrag.Visible OrElse cmdAddDokument.Visible

        ' Refreshed on every tab change, but only once the document overview form exists. The
        ' value is the fixed text "1350-10".
        If m_FormDocuebersicht IsNot Nothing Then
            m_FormDocuebersicht.ZusaetzlicheIDs = CStr(1350) & "-" & CStr(10)
        End If

        cmdAddFirma.Visible = m_SecPolicy.AllowWrite AndAlso tpSelected.Name = TabAuftragnehmer.Name
        cmdDeleteFirma.Visible = m_SecPolicy.AllowWrite AndAlso tpSelected.Name = TabAuftragnehmer.Name

        ' Property assignment is offered only on the data, overview and additional-info tabs. Its
        ' label follows the same rule a line later.
        cmdLiegZuweisung.Visible = m_SecPolicy.AllowWrite AndAlso (tpSelected.Name = TabDaten.Name OrElse tpSelected.Name = tabUebersicht.Name OrElse tpSelected.Name = TabZusatz.Name)

        cmdLiegDel.Visible = IsLiegDeletionAllowed()
        lbLiegzuweisung.Visible = cmdLiegZuweisung.Visible

        cmdSave.Visible = m_SecPolicy.AllowWrite

    End Sub

    ''' <summary>
    ''' Opens a generic selection dialog over all firms. The chosen firm is applied by setting the
    ''' combo value, which fires cbAuftraggeber_SelectedIndexChanged and from there updates the
    ''' contract row.
    ''' </summary>
    Private Sub cmdAuswahlGeber_Click(sender As Object, e As System.EventArgs) Handles cmdAuswahlGeber.Click
        Try

            ' Each column maps a grid column name and header to a field of the query below, with a
            ' width and a size mode. Firm name and address fill the remaining width.
            Dim ColumnInfo As New TORTERIO.BLL.dtSpalten
            ColumnInfo.AddNeueSpalte("colGewerk", "Gewerk", "gewerk", 80, DataGridViewAutoSizeColumnMode.None)
            ColumnInfo.AddNeueSpalte("colLiegenschaft", "Liegenschaft", "liegenschaft", 80, DataGridViewAutoSizeColumnMode.None)
            ColumnInfo.AddNeueSpalte("colFirma", "Firmenname", "firma", 120, DataGridViewAutoSizeColumnMode.Fill)
            ColumnInfo.AddNeueSpalte("colAnschrift", "Adresse", "Anschrift", 180, DataGridViewAutoSizeColumnMode.Fill)
            ColumnInfo.AddNeueSpalte("colUIDNummer", "UID", "uidnummer", 60, DataGridViewAutoSizeColumnMode.None)

            ' On SQL Server, + with a NULL part gives NULL, so a firm missing its postcode, town
            ' or address shows an empty address.
            Dim strSQL As String = "select firma.autoid,firma.gewerk,Lieg.Wirtschaftskoerper as liegenschaft,firma.firma ,firma.uidnummer, firma.PLZ + ' ' + firma.Ort + ', ' + firma.Adresse as anschrift" & vbCrLf
            ' The left join keeps firms with no property. Rows flagged geloescht are skipped
            ' unless the flag is NULL or 0. Rows are ordered by property name, then firm name.
            strSQL &= " FROM [T_FIRMENVERWALTUNG] firma" & vbCrLf & _
                    vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "  left Join [T_LIEGENSCHAFT] Lieg" & vbCrLf & _
                    vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "ON firma.LiegID = lieg.LIEGID where (geloescht is null or geloescht = 0) order by lieg.wirtschaftskoerper, firma.firma" & vbCrLf & _
                    vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab

            ' The dialog returns the value of the Autoid column as AuswahlID.
            Dim auswahl As New FAuswahl(m_ds, "Auswahl Auftraggeber", My.Resources.PlugInIcon, "Auftraggeber", strSQL, ColumnInfo, "Autoid")

            auswahl.StartPosition = FormStartPosition.CenterParent

            If auswahl.ShowDialog = DialogResult.OK Then
                ' An id of 0 means nothing was chosen. It is mapped to -1, the value of the "Bitte
                ' wählen" placeholder row, so the combo then shows the placeholder.
                cbAuftraggeber.SelectedValue = If(auswahl.AuswahlID = 0, -1, auswahl.AuswahlID)
            End If

        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Auswählen des Auftraggebers." & vbCrLf & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Hosts the firm-entry control in a bare modal form. The form is sized to the control plus a
    ''' small margin, and Esc works through the control's cancel button.
    ''' </summary>
    Private Sub cmdAddAuftraggeber_Click(sender As System.Object, e As System.EventArgs)
        Try


            ' hier ein Fenster aufmachen
            Dim fAuftraggeber As New Windows.Forms.Form
            Dim uc As New ucFirmaAdd(m_ds, TORTERIO.BLL.EnumMode.Add, 0)

            fAuftraggeber.Size = New System.Drawing.Size(uc.Width + 10, uc.Height + 20)
            fAuftraggeber.FormBorderStyle = FormBorderStyle.FixedDialog
            fAuftraggeber.CancelButton = uc.CancelButton
            fAuftraggeber.StartPosition = FormStartPosition.CenterParent
            fAuftraggeber.ControlBox = False
            fAuftraggeber.Controls.Add(uc)
            fAuftraggeber.ShowInTaskbar = False
            ' Only on OK are the combos rebuilt. LoadComboAuftragGeberNehmer restores the earlier
            ' selection, so the new firm appears in the list without changing the chosen client.
            If fAuftraggeber.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                ' alles machen
                Me.LoadComboAuftragGeberNehmer(m_ds)
            End If
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
            fAuftraggeber.Dispose()
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Hinzufügen eines Auftraggeber.  " & vbCrLf & ex.Message, ex)
        End Try
    End Sub

    Private Sub cmdEditFirmaGeber_Click(sender As System.Object, e As System.EventArgs) Handles cmdEditFirmaGeber.Click
        ' Passing True unlocks the client fields for editing.
        Call AuftraggeberTextboxenSperren(True)
    End Sub

    ''' <summary>
    ''' True enables the client text fields and False disables them, despite the method's name. The
    ''' add-contact button is changed only when writing is allowed, and otherwise keeps its state.
    ''' The contact grid stays enabled in every case. Exceptions are swallowed.
    ''' </summary>
    Private Sub AuftraggeberTextboxenSperren(bearbeitbar As Boolean)
        ' Funktion um die Textboxen im Tab Geber sperren! 
        Try
            tbFirmaGeber.Enabled = bearbeitbar
            tbOrtGeber.Enabled = bearbeitbar
            tbPLZGeber.Enabled = bearbeitbar
            tbStrasseGeber.Enabled = bearbeitbar
            tbTelefonnrGeber.Enabled = bearbeitbar
            tbFaxnrGeber.Enabled = bearbeitbar
            tbEmailGeber.Enabled = bearbeitbar
            tbFirmenbuchnrGeber.Enabled = bearbeitbar
            tbUidnrGeber.Enabled = bearbeitbar
            tbAranrGeber.Enabled = bearbeitbar
            tbMobilGeber.Enabled = bearbeitbar
            tbReferenznrGeber.Enabled = bearbeitbar
            If m_SecPolicy.AllowWrite Then
                cmdAddAnsprechpartnerGeber.Enabled = bearbeitbar

                cmdAddAnsprechpartnerGeber.Visible = bearbeitbar
            End If
            dgAnsprechpartnerGeber.Enabled = True
        Catch ex As Exception
            ' es wurde nix unternommen
        End Try
    End Sub

    ''' <summary>
    ''' Fills the client fields from m_AuftraggeberID. Any id of 0 or less, such as the -1 set for
    ''' the placeholder, clears the fields and both contact grids.
    ''' </summary>
    Private Sub LoadTabAuftraggeber()
        Try
            If m_AuftraggeberID > 0 Then

                ' DBNull values become empty strings through ToString, so empty database fields
                ' show as blank text.
                Dim Zeile As DataRow = TORTERIO.BLL.FMFirmen.SelectFirma(m_ds, m_AuftraggeberID)

                tbFirmaGeber.Text = Zeile("Firma").ToString
                tbOrtGeber.Text = Zeile("ort").ToString
                tbPLZGeber.Text = Zeile("plz").ToString
                tbStrasseGeber.Text = Zeile("Adresse").ToString
                tbTelefonnrGeber.Text = Zeile("tel").ToString
                tbFaxnrGeber.Text = Zeile("fax").ToString
                tbEmailGeber.Text = Zeile("Email").ToString
                tbFirmenbuchnrGeber.Text = Zeile("firmenbuchnr").ToString
                tbUidnrGeber.Text = Zeile("uidnummer").ToString
                tbReferenznrGeber.Text = Zeile("ankonr").ToString
                tbAranrGeber.Text = Zeile("aranr").ToString
                tbMobilGeber.Text = Zeile("handy").ToString

                ' Loads contacts by the combo value, which the selection handler has already
                ' synced with m_AuftraggeberID.
                LoadDGAuftragGeber()

            Else
                tbFirmaGeber.Text = ""
                tbOrtGeber.Text = ""
                tbPLZGeber.Text = ""
                tbStrasseGeber.Text = ""
                tbTelefonnrGeber.Text = ""
                tbFaxnrGeber.Text = ""
                tbEmailGeber.Text = ""
                tbFirmenbuchnrGeber.Text = ""
                tbUidnrGeber.Text = ""
                tbReferenznrGeber.Text = ""
                tbAranrGeber.Text = ""
                tbMobilGeber.Text = ""
                dgAnsprechpartner.DataSource = Nothing
                dgAnsprechpartnerGeber.DataSource = Nothing
            End If

        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Laden der Auftraggeber " & vbCrLf & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the contact grid columns in display order. The first column is a check box bound to
    ''' zuw.
    ''' </summary>
    Private Sub LoadAuftragGeberStruktur()
        Try

            VertragMain.AddCheckboxColumn(dgAnsprechpartnerGeber, "colZuw", "Zugew.", "zuw", 60, False)

            VertragMain.AddTextboxColumnToDG(dgAnsprechpartnerGeber, "colAnsprechperson", "Ansprechperson", "ansprechperson", 100, 160, DataGridViewAutoSizeColumnsMode.None, False, True, "", DataGridViewContentAlignment.NotSet, Nothing)

            VertragMain.AddTextboxColumnToDG(dgAnsprechpartnerGeber, "colFunktion", "Funktion", "Funktion", 100, 120, DataGridViewAutoSizeColumnsMode.None, False, True, "", DataGridViewContentAlignment.NotSet, Nothing)
            VertragMain.AddTextboxColumnToDG(dgAnsprechpartnerGeber, "colEmail", "Email", "email", 100, 150, DataGridViewAutoSizeColumnsMode.None, False, True, "", DataGridViewContentAlignment.NotSet, Nothing)
            VertragMain.AddTextboxColumnToDG(dgAnsprechpartnerGeber, "colTel", "Telefon", "telefon", 100, 150, DataGridViewAutoSizeColumnsMode.None, False, True, "", DataGridViewContentAlignment.NotSet, Nothing)
            VertragMain.AddTextboxColumnToDG(dgAnsprechpartnerGeber, "colMobil", "Mobil", "mobil", 100, 200, DataGridViewAutoSizeColumnsMode.None, False, True, "", DataGridViewContentAlignment.NotSet, Nothing)
            VertragMain.AddTextboxColumnToDG(dgAnsprechpartnerGeber, "colAnmerkung", "Anmerkung", "Anmerkung", 100, 360, DataGridViewAutoSizeColumnsMode.Fill, False, True, "", DataGridViewContentAlignment.NotSet, Nothing)
            ' Notes can run long, so the fill column wraps its text.
            dgAnsprechpartnerGeber.Columns("colAnmerkung").DefaultCellStyle.WrapMode = DataGridViewTriState.True

            ' Adds the colDelete column that dgAnsprechpartnerGeber_CellContentClick responds to.
            FMCommon.AddDeleteColumnToDG(dgAnsprechpartnerGeber)

            ' The firm id and the contact key columns come last. The delete handler reads the
            ' contact key from colAutoId, which is bound to autoidAnsprechpartner.
            VertragMain.AddTextboxColumnToDG(dgAnsprechpartnerGeber, "colFirmenID", "firmenid", "Firmenid", 100, 50, DataGridViewAutoSizeColumnsMode.None, True, False, "", DataGridViewContentAlignment.NotSet, Nothing)
            VertragMain.AddTextboxColumnToDG(dgAnsprechpartnerGeber, "colAutoId", "autoid", "autoidAnsprechpartner", 100, 50, DataGridViewAutoSizeColumnsMode.None, True, False, "", DataGridViewContentAlignment.NotSet, Nothing)

        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Laden der Struktur(Auftraggeber) " & vbCrLf & ex.Message, ex)
        End Try
    End Sub

    Private Sub LoadDGAuftragGeber()
        Try
            ' The firm id comes from the combo, not m_AuftraggeberID. CInt of Nothing gives 0.
            ' The table is kept so SaveAnsprechpartnerGeber can read each row's RowState.
            m_dtAuftragGeber = Dblayer.GetAnsprechpartner(m_ds, CInt(cbAuftraggeber.SelectedValue), m_VertragID)
            dgAnsprechpartnerGeber.DataSource = m_dtAuftragGeber
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Laden der Ansprechpartner.  " & vbCrLf & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Binds one firm list to the client combo pair and a copy of it to the contractor combo pair.
    ''' It keeps each pair's earlier selection across the reload.
    ''' </summary>
    Public Sub LoadComboAuftragGeberNehmer(ByVal ds As TORTERIO.XMLStructure.TORTERIODataSource)
        Try
            Dim dtFirmenAuftraggeber As DataTable = Dblayer.GetAuftragnehmerGeber(ds)

            ' add leer entry
            Dim NewDR As DataRow = dtFirmenAuftraggeber.NewRow
            NewDR("firmenautoid") = -1
            NewDR("Firmenname") = "Bitte wählen"
            dtFirmenAuftraggeber.Rows.InsertAt(NewDR, 0)

            'combo Auftraggeber
            If cbAuftraggeber.DataSource Is Nothing Then
                cbAuftraggeber.ValueMember = "firmenautoid"
                cbAuftraggeber.DisplayMember = "Firmenname"

                cbAuftraggeberUebersicht.ValueMember = cbAuftraggeber.ValueMember
                cbAuftraggeberUebersicht.DisplayMember = cbAuftraggeber.DisplayMember
            End If

            'combo mit daten fühlen
            Dim vorherigerWert As Object = cbAuftraggeber.SelectedValue
            ' Switched off so that rebinding and restoring the selection do not run the selection
            ' handler and overwrite m_dr.
            m_EnableEvents = False
            cbAuftraggeber.DataSource = dtFirmenAuftraggeber
            ' Both client combos share one table, so they share a binding position.
            cbAuftraggeberUebersicht.DataSource = dtFirmenAuftraggeber
            ' When the earlier value is no longer in the list, the combo keeps whatever the new
            ' binding selected.
            If vorherigerWert IsNot Nothing Then
                cbAuftraggeber.SelectedValue = vorherigerWert
                cbAuftraggeberUebersicht.SelectedValue = vorherigerWert
            End If

            ' combo auftragnehmer
            If cbAuftragnehmer.DataSource Is Nothing Then
                cbAuftragnehmer.ValueMember = "firmenautoid"
                cbAuftragnehmer.DisplayMember = "Firmenname"

                cbAuftragnehmerUebersicht.ValueMember = cbAuftragnehmer.ValueMember
                cbAuftragnehmerUebersicht.DisplayMember = cbAuftragnehmer.DisplayMember
            End If

            'combo mit daten fühlen
            vorherigerWert = cbAuftragnehmer.SelectedValue
            m_EnableEvents = False
            ' The contractor pair gets its own copy, so its position is not tied to the client
            ' pair's shared binding.
            cbAuftragnehmer.DataSource = dtFirmenAuftraggeber.Copy()
            cbAuftragnehmerUebersicht.DataSource = cbAuftragnehmer.DataSource
            If vorherigerWert IsNot Nothing Then
                cbAuftragnehmer.SelectedValue = vorherigerWert
                cbAuftragnehmerUebersicht.SelectedValue = vorherigerWert
            End If
            ' Events are switched back on only here, after both pairs are rebound.
            m_EnableEvents = True
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Befüllen der Auftraggeber. " & vbCrLf & ex.Message, ex)
        End Try
    End Sub


    Private Sub cbAuftraggeber_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cbAuftraggeber.SelectedIndexChanged
        Try
            If m_EnableEvents Then

                ' Keeps the overview combo mirrored. Events are paused so the mirror's own change
                ' does not feed back into this handler.
                If cbAuftraggeberUebersicht.SelectedValue <> cbAuftraggeber.SelectedValue Then
                    m_EnableEvents = False
                    cbAuftraggeberUebersicht.SelectedValue = If(cbAuftraggeber.SelectedValue Is Nothing, -1, cbAuftraggeber.SelectedValue)
                    m_EnableEvents = True
                End If

                ' Example: picking "Bitte wählen" gives a value of -1. That stores DBNull in
                ' auftragGeberID, sets m_AuftraggeberID to -1, and clears the tab.
                m_dr("auftragGeberID") = If(cbAuftraggeber.SelectedValue Is Nothing OrElse cbAuftraggeber.SelectedValue = -1, DBNull.Value, cbAuftraggeber.SelectedValue)

                m_AuftraggeberID = If(IsDBNull(m_dr("auftragGeberID")), -1, m_dr("auftragGeberID"))

                LoadTabAuftraggeber()
                ' After a new selection the fields are locked again until the edit button is
                ' pressed. m_SaveAuftraggeber marks the client part for saving.
                AuftraggeberTextboxenSperren(False)
                ButtonsAktivSchalten(True)
                m_SaveAuftraggeber = True
            End If

        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler in der Funktion cbAuftraggeber_SelectedIndexChanged. " & vbCrLf & ex.Message, ex)
        End Try
    End Sub


    Private Sub dgAnsprechpartnerGeber_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgAnsprechpartnerGeber.CellContentClick
        Try
            ' A negative index means a header was clicked, so there is no row to act on.
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
                Dim dr As DataGridViewRow = dgAnsprechpartnerGeber.Rows(e.RowIndex)
                If m_SecPolicy.AllowWrite Then
                    ' Read on any click while writing is allowed, but used only for deleting.
                    Dim iAutoid As Integer = dr.Cells("colAutoid").Value

                    If dgAnsprechpartnerGeber.Columns(e.ColumnIndex).Name = "colDelete" Then

                        If MsgBox("Wollen Sie den Ansprechpartner wirklich löschen? ", MsgBoxStyle.Question + vbYesNo) = vbYes Then
                            ' Deletes at once in the database, then reloads the grid. The reload
                            ' replaces m_dtAuftragGeber, so row edits not yet saved are no longer
                            ' in the table SaveAnsprechpartnerGeber walks.
                            Dblayer.DeleteAnsprechpartner(m_ds, iAutoid)

                            ' fill grid
                            LoadDGAuftragGeber()

                        End If
                    End If
                End If
                ' Clicking an email cell opens the default mail program, even without write
                ' permission.
                If dgAnsprechpartnerGeber.Columns(e.ColumnIndex).Name = "colEmail" Then
                    ' Sending an email.
                    System.Diagnostics.Process.Start(String.Format("mailto:{0}", dr.Cells("colEmail").Value))
                End If
            End If
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler in der Funktion dgAnsprechpartnerGeber_CellContentClick. " & vbCrLf & ex.Message, ex)
        End Try
    End Sub

    Private Sub dgAnsprechpartnerGeber_CellValueChanged(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgAnsprechpartnerGeber.CellValueChanged

        Try
            ' Any cell edit enables the action buttons so the change can be saved.
            ButtonsAktivSchalten(True)
        Catch ex As Exception

        End Try

    End Sub

    Private Sub dgAnsprechpartnerGeber_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgAnsprechpartnerGeber.CellClick

        Try
            ' A check-box toggle is committed only when the cell leaves edit mode, so
            ' CellValueChanged can come late. The click on colZuw enables the buttons at once.
            If dgAnsprechpartnerGeber.Columns(e.ColumnIndex).Name = "colZuw" Then
                ButtonsAktivSchalten(True)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sends only rows in the Modified state to the database, together with the current client firm
    ''' and contract id. Added and deleted rows are not handled here. Changes are not accepted
    ''' afterwards, so rows stay Modified until the grid is reloaded.
    ''' </summary>
    Private Sub SaveAnsprechpartnerGeber()

        Try
            If m_dtAuftragGeber IsNot Nothing Then
                For Each dr As DataRow In m_dtAuftragGeber.Rows
                    Select Case dr.RowState
                        Case DataRowState.Modified
                            Dblayer.UpdateAnsprechpartner(m_ds, dr, cbAuftraggeber.SelectedValue, m_VertragID)
                    End Select
                Next
            End If

        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Speichern der Ansprechpartner. " & vbCrLf & ex.Message, ex)
        End Try

    End Sub

    Private Sub cmdAddAnsprechpartnerGeber_Click(sender As System.Object, e As System.EventArgs) Handles cmdAddAnsprechpartnerGeber.Click
        Try
            ' The new contact is tied to the firm selected in the combo.
            Dim objFAddAnsprechpartner As New FAddAnsprechpartner(m_ds, cbAuftraggeber.SelectedValue)
            objFAddAnsprechpartner.StartPosition = FormStartPosition.CenterParent
            objFAddAnsprechpartner.Icon = System.Drawing.Icon.FromHandle(My.Resources.PlugInIcon.GetHicon)
            objFAddAnsprechpartner.ShowDialog()
            objFAddAnsprechpartner.Dispose()
            ' Reloaded whatever the dialog result, so a contact added in the dialog shows at once.
            LoadDGAuftragGeber()
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Hinzufügen der Ansprechpartner" & vbNewLine & ex.Message, ex)
        End Try
    End Sub

    Private Sub cmdSave_Click(sender As System.Object, e As System.EventArgs) Handles cmdSave.Click
        ' All saving, including contacts, goes through SpeichernDaten.
        SpeichernDaten()
    End Sub

End Class
