' Handles the rent and operating-costs tabs of the contract detail control, along with its
' contract document grid, plan dialog and several combo and grid setups. Loader methods copy
' columns from a contract DataRow into text boxes, combos and date pickers; missing dates leave a
' picker unchecked. The contract grid dgVertrag can be switched by radio buttons to a keyword tree
' built from the grid's DataSource, and its date columns sort on separate sort columns with one
' direction flag each. TabMiete is removed or reinserted depending on contract type, contract kind
' and security group level, and its position is kept in m_TabMieteIndex. Most methods wrap their
' work in Try and report failures through LogHandler.ShowError instead of rethrowing.
Imports TORTERIO
Imports TORTERIO.BLL
Imports TORTERIO.XMLClass
Imports TORTERIO.BLL.Persons
Imports TORTERIO.BLL.Mail
Imports TORTERIO.BLL.DRARALIO
Imports TORTERIO.BLL.Documents
Imports TORTERIO.BLL.Reminder
Imports TORTERIO.BLL.Events
Imports TORTERIO.BLL.FMEigentuemer
Imports TORTERIO.BLL.FMObjektLayer
Partial Class ucVertragDetail
    Inherits System.Windows.Forms.UserControl

#Region "Event Handlers"

    ''' <summary>
    ''' Opens the document behind a double-clicked tree node. Level is zero-based, so only
    ''' third-level nodes are treated as documents, and their Tag must hold a DataRow with a docid
    ''' column.
    ''' </summary>
    Private Sub trvVertrag_MouseDoubleClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles trvVertrag.MouseDoubleClick
        Try
            Dim node As TreeNode
            node = trvVertrag.GetNodeAt(e.X, e.Y)
            ' GetNodeAt returns Nothing when the click is not on a node, so clicks on empty space
            ' or on nodes at other depths do nothing.
            If node IsNot Nothing AndAlso node.Level = 2 Then
                Dim dr As DataRow = node.Tag
                DocumentHelper.OpenDocument(dr.Item("docid"), m_ds)
            End If
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler " & vbNewLine & ex.Message, ex)


        End Try

    End Sub

    ''' <summary>
    ''' Runs for every cell that is formatted, but only the delete-assignment and move columns are
    ''' changed here. All other columns keep their default formatting.
    ''' </summary>
    Private Sub dgVertrag_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgVertrag.CellFormatting
        Try
            If dgVertrag.Columns(e.ColumnIndex).Name = "colDeleteZuw" Then
                Dim rowv As DataRowView
                rowv = dgVertrag.Rows(e.RowIndex).DataBoundItem

                ' Rows marked "Doc" get a blank image in place of the delete icon, so only
                ' assigned contracts show a usable delete button.
                If rowv("Unterscheidung") = "Doc" Then
                    ' Only the displayed value is replaced; the bound data row is not changed.
                    e.Value = My.Resources.Resources.blank_gif
                Else
                    Dim cell As DataGridViewImageCell = dgVertrag.Rows(e.RowIndex).Cells(e.ColumnIndex)
                    cell.ToolTipText = "Löschen von einem zugewiesenen Vertrag" & vbNewLine & "Es wird nur die Zuweisung gelöscht"
                End If
            ElseIf dgVertrag.Columns(e.ColumnIndex).Name = "colVerschieben" Then
                Dim cell As DataGridViewImageCell = dgVertrag.Rows(e.RowIndex).Cells(e.ColumnIndex)
                cell.ToolTipText = "Verschieben des Vertrages zu den Dokumenten"
            End If
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler " & vbNewLine & ex.Message, ex)


        End Try
    End Sub

    ''' <summary>
    ''' Switches to the flat list: the grid panel is shown and the tree panel is hidden. Checked is
    ''' not tested here, so this also runs when the button is unchecked; the tree handlers therefore
    ''' set both panels themselves when they become checked.
    ''' </summary>
    Private Sub radListenansichtVertrag_CheckedChanged(sender As Object, e As EventArgs) Handles radListenansichtVertrag.CheckedChanged
        SplitContainer2.Panel1Collapsed = False
        SplitContainer2.Panel2Collapsed = True
        lbAnzahlVertrag.Visible = True
        DataGridFilterBox2.Visible = True

    End Sub
    ''' <summary>
    ''' The tree is rebuilt from the grid's current DataSource each time this view is chosen,
    ''' grouped by the first keyword set. The filter box and the count label are hidden while the
    ''' tree is shown, and the list handler brings them back.
    ''' </summary>
    Private Sub radGrpSchlagwoerterVertrag_CheckedChanged(sender As Object, e As EventArgs) Handles radGrpSchlagwoerterVertrag.CheckedChanged
        If radGrpSchlagwoerterVertrag.Checked Then
            SplitContainer2.Panel1Collapsed = True
            SplitContainer2.Panel2Collapsed = False
            ShowDocumentsAsTree(trvVertrag, dgVertrag.DataSource, EnumUnterscheidungSchlagwoerter.Schlagwoerter)
            DataGridFilterBox2.Visible = False
            lbAnzahlVertrag.Visible = False


        End If

    End Sub

    ''' <summary>
    ''' Despite its name, this handler reacts to radGrpSchlagwoerter2Vertrag and groups the tree by
    ''' the second keyword set (Schlagwoerter2).
    ''' </summary>
    Private Sub radGrpDokumentartVertrag_CheckedChanged(sender As Object, e As EventArgs) Handles radGrpSchlagwoerter2Vertrag.CheckedChanged
        If radGrpSchlagwoerter2Vertrag.Checked Then
            SplitContainer2.Panel1Collapsed = True
            SplitContainer2.Panel2Collapsed = False
            ShowDocumentsAsTree(trvVertrag, dgVertrag.DataSource, EnumUnterscheidungSchlagwoerter.Schlagwoerter2)
            DataGridFilterBox2.Visible = False
            lbAnzahlVertrag.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Sorts the four date columns on companion columns (DTBeginnSort, DTEndeSort, DTVertragSort,
    ''' DTErinnerungSort) rather than on the displayed text. Each column has its own direction flag,
    ''' so a first click with the flag False sorts ascending and a second click sorts descending.
    ''' For example, clicking colDatumEnde twice gives "DTEndeSort asc" and then "DTEndeSort desc".
    ''' Clicks on other headers are left to the grid.
    ''' </summary>
    Private Sub dgVertrag_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgVertrag.ColumnHeaderMouseClick
        Try
            Dim dv As New DataView
            ' The DataSource may be a DataView or a DataTable; a DataTable is sorted through its
            ' DefaultView. Any other source type fails the cast and ends in the catch.
            If dgVertrag.DataSource.GetType.ToString = "System.Data.DataView" Then
                dv = dgVertrag.DataSource
            Else
                dv = CType(dgVertrag.DataSource, DataTable).DefaultView
            End If

            If dgVertrag.Columns(e.ColumnIndex).Name = "colDatumBeginn" Then
                If m_sortDTBeginnAscV = True Then
                    dv.Sort = "DTBeginnSort desc"
                    m_sortDTBeginnAscV = False
                Else
                    dv.Sort = "DTBeginnSort asc"
                    m_sortDTBeginnAscV = True
                End If
            ElseIf dgVertrag.Columns(e.ColumnIndex).Name = "colDatumEnde" Then
                If m_sortDTEndeAscV = True Then
                    dv.Sort = "DTEndeSort desc"
                    m_sortDTEndeAscV = False
                Else
                    dv.Sort = "DTEndeSort asc"
                    m_sortDTEndeAscV = True
                End If
            ElseIf dgVertrag.Columns(e.ColumnIndex).Name = "colDatumVertrag" Then
                If m_sortDTVertragAscV = True Then
                    dv.Sort = "DTVertragSort desc"
                    m_sortDTVertragAscV = False
                Else
                    dv.Sort = "DTVertragSort asc"
                    m_sortDTVertragAscV = True
                End If
            ElseIf dgVertrag.Columns(e.ColumnIndex).Name = "colDatumErinnerung" Then
                If m_sortDTErinnerungAscV = True Then
                    dv.Sort = "DTErinnerungSort desc"
                    m_sortDTErinnerungAscV = False
                Else
                    dv.Sort = "DTErinnerungSort asc"
                    m_sortDTErinnerungAscV = True
                End If

            End If
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler bei der Sortierung " & vbNewLine & ex.Message, ex)

        End Try
    End Sub
#End Region
    ''' <summary>
    ''' Fills the rent tab from one contract row. ToString turns DBNull into an empty string, so
    ''' missing text values show as empty boxes.
    ''' </summary>
    Private Sub LoadDatenTabMiete(ByVal dr As DataRow)
        Try
            tbMieteltMV.Text = dr("mietflaecheMV").ToString
            tbKuendigungFuer.Text = dr("KuendigungsfristFuer").ToString
            tbKuendigungsVerzichtVM.Text = dr("KuendigungsverzichtVM").ToString
            tbKuendigungsVerzichtMieter.Text = dr("KuendigungsverzichtM").ToString
            tbParkplatzkosten.Text = dr("betriebskosten").ToString
            tbKostenParkplatz.Text = dr("KostenParkplatz").ToString
            tbUST.Text = dr("pmUst").ToString
            tbbkAkonto.TextAlign = HorizontalAlignment.Right
            ' DataRow column lookup ignores case, so "BKAkonto" and "bkakonto" read the same
            ' column. The value is shown with two decimals in the current culture, e.g. 12.5
            ' becomes 12,50 under German regional settings.
            If Not IsDBNull(dr("BKAkonto")) AndAlso IsNumeric(dr("bkakonto")) Then
                tbbkAkonto.Text = FormatNumber(dr("BKAkonto"), 2)

            Else
                tbbkAkonto.Text = ""

            End If
            tbZusaetzlicheM2.Text = dr("zusaetzlicheM2").ToString
            tbVerkaufsorganisation.Text = dr("Verkaufsorganisation").ToString
            tbVertriebsweg.Text = dr("Vertriebsweg").ToString
            tbSparte.Text = dr("Sparte").ToString
            tbKaution.Text = dr("Kaution").ToString
            tbParkplaetze.Text = dr("Parkplaetze").ToString
            tbAnzahlParkplatz.Text = dr("AnzahlParkplatz").ToString
            ' Both currency combos always receive the same value, and a missing currency shows as
            ' "€ Euro" in both.
            If IsDBNull(dr("Waehrung")) = True Then
                cbWaehrung.Text = "€ Euro"
                cbWaehrungUebersicht.Text = "€ Euro"
            Else
                cbWaehrung.Text = dr("Waehrung").ToString
                cbWaehrungUebersicht.Text = dr("Waehrung").ToString
            End If

            tbBaukostenzuschuss.Text = dr("Bauskostenzuschuss").ToString
            cbPauschale.Text = dr("pauschalmiete").ToString

            ' A DateTimePicker cannot hold null. For a missing date the picker is checked, set to
            ' the current time and then unchecked, so the unchecked state marks the date as absent
            ' while Value still holds a valid date.
            If IsDBNull(dr("baukostenzuschussdatum")) = False Then
                dtpBaukostenzuschuss.Value = dr("baukostenzuschussdatum")
            Else
                dtpBaukostenzuschuss.Checked = True
                dtpBaukostenzuschuss.Value = Now
                dtpBaukostenzuschuss.Checked = False
            End If


            tbKuendingungsfrist.Text = dr("kuendigungsfrist").ToString
            tbKuendigungsfristZum.Text = dr("kuendigungsfristzum").ToString


            If IsDBNull(dr("datumkuevvm")) = False Then
                dtpKuevVM.Value = dr("datumkuevvm")
            Else
                dtpKuevVM.Checked = True
                dtpKuevVM.Value = Now
                dtpKuevVM.Checked = False
            End If
            If IsDBNull(dr("datumkuevm")) = False Then
                dtpKuevM.Value = dr("datumkuevm")
            Else
                dtpKuevM.Checked = True
                dtpKuevM.Value = Now
                dtpKuevM.Checked = False
            End If


            tbAnwedungsbereich.Text = dr("anwendungsbereich").ToString
            tbBestandsrecht.Text = dr("bestandsrecht").ToString
            tbIndexregelung.Text = dr("indexregelung").ToString
            tbIndexberechnung.Text = dr("indexberechnung").ToString
            tbInstandhaltung.Text = dr("instandhaltung").ToString

            ' A null SaleLeaseBack value counts as False; any other value goes through CBool.
            If Not IsDBNull(dr("SaleLeaseBack")) Then
                chkSaleAndLeaseBack.Checked = CBool(dr("SaleLeaseBack"))
            Else
                chkSaleAndLeaseBack.Checked = False
            End If

        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Laden der Daten(Tab Miete) " & vbNewLine & ex.Message, ex)


        End Try


    End Sub
    ''' <summary>
    ''' Shared validation for the two area boxes. An empty or numeric text is accepted and clears
    ''' the error icon. Anything else shows the ErrorProvider message and sets e.Cancel, which keeps
    ''' focus in the box until the input is fixed. IsNumeric follows the current culture, so "12,5"
    ''' passes under German settings.
    ''' </summary>
    Private Sub textbox_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tbMieteltMV.Validating, tbZusaetzlicheM2.Validating
        Try
            If CType(sender, System.Windows.Forms.TextBox).Name = "tbMieteltMV" Then
                If IsNumeric(tbMieteltMV.Text) = True OrElse tbMieteltMV.Text = String.Empty Then
                    ErrorProvider1.SetError(tbMieteltMV, "")
                    e.Cancel = False
                Else
                    ErrorProvider1.SetError(tbMieteltMV, "Mietfläche muss numerisch sein")
                    e.Cancel = True
                End If

            ElseIf CType(sender, System.Windows.Forms.TextBox).Name = "tbZusaetzlicheM2" Then
                If IsNumeric(tbZusaetzlicheM2.Text) = True Or tbZusaetzlicheM2.Text = String.Empty Then
                    ErrorProvider1.SetError(tbZusaetzlicheM2, "")
                    e.Cancel = False
                Else
                    ErrorProvider1.SetError(tbZusaetzlicheM2, "Zusätzliche Fläche muss numerisch sein")
                    e.Cancel = True
                End If

            End If

        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler bei der Validierung " & vbNewLine & ex.Message, ex)

        End Try

    End Sub
    ''' <summary>
    ''' Decides whether TabMiete is shown. The current contract row m_dr must be set before this is
    ''' called.
    ''' </summary>
    Private Sub TabMieteEinAusblenden()

        'Miettab einblende oder ausblenden wenn bestandsvertrag/mietvertrag
        Dim liste As New List(Of String)
        liste.Add("mietvertrag")
        liste.Add("anmietung")
        liste.Add("vermietung")
        liste.Add("pachtvertrag")
        liste.Add("bestandsvertrag")
        liste.Add("nuztungsvereinbarung")

        Dim typText As String = m_dr("typ").ToString
        Dim artText As String = m_dr("Vertragsart").ToString

        ' The tab is shown when typ or Vertragsart starts with "_", or equals a list entry
        ' (ignoring case), or when the combined text contains wohnung, bestandsvertrag,
        ' superädifikat, nutzung, gestattung, parkplatz or baurecht, or when the group level is
        ' 500 or less. For example, typ "Werkvertrag" with kind "Dienstleistung" at level 600
        ' hides the tab, while a kind of "Garagenparkplatz" shows it. Because the final Or does
        ' not short-circuit, m_SecPolicyTabMiete must be set in every case.
        If (Not ((typText.StartsWith("_") = False AndAlso Not liste.Contains(typText.ToLower)) AndAlso (artText.StartsWith("_") = False AndAlso Not liste.Contains(artText.ToLower)) AndAlso Not ((artText & typText).ToLower.Contains("wohnung")) AndAlso Not ((artText & typText).ToLower.Contains("bestandsvertrag")) AndAlso Not ((artText & typText).ToLower.Contains("superädifikat")) AndAlso Not ((artText & typText).ToLower.Contains("nutzung")) AndAlso Not ((artText & typText).ToLower.Contains("gestattung")) AndAlso Not ((artText & typText).ToLower.Contains("parkplatz"))) OrElse (artText & typText).ToLower.Contains("baurecht")) Or m_SecPolicyTabMiete.GroupLevel <= 500 Then

            'nur bei bestandsvertrag und ähnlichem Einblenden
            If Not TaBControl1.TabPages.Contains(TabMiete) Then
                Dim tp As TabPage = TaBControl1.SelectedTab
                ' Reinserts the tab at the position it had when it was last removed.
                TaBControl1.TabPages.Insert(m_TabMieteIndex, TabMiete)
                ' Mono keeps the selected index, not the page, and leaves that page shown.
                TaBControl1.SelectedTab = tp
            End If
        Else
            If TaBControl1.TabPages.Contains(TabMiete) Then
                ' The index is saved before removal so that a later reinsert puts the tab back in
                ' the same place.
                m_TabMieteIndex = TaBControl1.TabPages.IndexOf(TabMiete)
                ' Windows selects the first page when the selected one is removed; Mono leaves none shown.
                If TaBControl1.SelectedTab Is TabMiete Then TaBControl1.SelectedIndex = 0
                TaBControl1.TabPages.Remove(TabMiete)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills the operating-costs tab. Contact fields come from the first "Hausverwaltung" entry for
    ''' m_rkvid; further rows are ignored, and an empty result clears the fields.
    ''' </summary>
    Private Sub LoadTabBetriebskosten(ByVal dr As DataRow)
        Try
            Dim dr_v As DataRow
            Dim dt As DataTable = FMObjektLayer.GetObjektVerantwortlicheByKategorie(m_ds, "Hausverwaltung", m_rkvid)
            If dt.Rows.Count > 0 Then

                dr_v = dt.Rows(0)
                tbKostenFirma.Text = dr_v("ident").ToString
                ' Postcode and place are joined with a space, e.g. "1010" and "Wien" give "1010
                ' Wien".
                tbKostenOrt.Text = dr_v("plz").ToString & " " & dr_v("Ort").ToString
                tbKostenTelnr.Text = dr_v("klappe").ToString
                tbKostenAdresse.Text = dr_v("str").ToString
            Else
                tbKostenFirma.Text = ""
                tbKostenOrt.Text = ""
                tbKostenTelnr.Text = ""
                tbKostenAdresse.Text = ""
            End If

            If IsDBNull(dr.Item("Betriebskosten_Status")) = False Then
                cmbKostenStatus.Text = dr.Item("Betriebskosten_Status").ToString
            Else
                ' "Bitte wählen" matches the last entry that LoadComboStatus adds, so a missing
                ' status shows that entry.
                cmbKostenStatus.Text = "Bitte wählen"
            End If

            ' Unlike the rent tab, a present date first checks the picker and then sets Value, so
            ' the picker ends checked. A missing date uses the same check, set and uncheck
            ' sequence as in LoadDatenTabMiete.
            If IsDBNull(dr.Item("BetriebskostenDatum")) = False Then
                dtpBetriebskostenDatum.Checked = True
                dtpBetriebskostenDatum.Value = dr.Item("BetriebskostenDatum")
            Else
                dtpBetriebskostenDatum.Checked = True
                dtpBetriebskostenDatum.Value = Now
                dtpBetriebskostenDatum.Checked = False
            End If
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Laden der Daten(Tab Betriebskosten) " & vbNewLine & ex.Message, ex)


        End Try

    End Sub

#Region "Pläne"

    ''' <summary>
    ''' Opens the plan attachment dialog for m_rkvid. Server path, verify path, timeout and server
    ''' use come from PropertyService, and the given defaults apply when a setting is absent. The
    ''' dialog is modal and is disposed once it closes.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try

            Dim doc As New BLL.DRARALIO.FDoc(m_ds, m_PluginManager, BLL.DRARALIO.eDocAttachment.Plan, eDocAttachment.Plan, m_rkvid, True)
            doc.DocServerPath = PropertyService.[Get](Of String)("RKVView.Documents.DocServerPath", "L:\RKVView_Dokumente")
            doc.DocServerVerifyPath = PropertyService.[Get](Of String)("RKVView.Documents.DocServerVerifyPath", "L:\RKVView_Dokumente\Verify")
            doc.DocServerTimeOut = PropertyService.[Get](Of Integer)("RKVView.Documents.Timeout", 120)
            doc.DocServerUse = PropertyService.[Get](Of Boolean)("RKVView.Documents.UseDocServer", True)
            doc.ShowAddLink = True
            doc.ShowEntfernenColumn = True

            doc.ShowDialog()
            doc.Dispose()
            doc = Nothing

        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), " " & vbNewLine & ex.Message, ex)


        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Binds the check-mark combo. Value and display members are set only while the combo has no
    ''' DataSource yet. A blank row is inserted at index 0 of the loaded table before binding, so
    ''' the first entry means no mark.
    ''' </summary>
    Private Sub LoadComboPruefungsKennzeichen()
        Try

            Dim dt As DataTable = Dblayer.LoadPruefkennzeichenData(m_ds)
            If cbVertragsPruefKennzeichen.DataSource Is Nothing Then
                cbVertragsPruefKennzeichen.ValueMember = "PruefKZ"
                cbVertragsPruefKennzeichen.DisplayMember = "PruefKZName"

            End If
            Dim dr As DataRow = dt.NewRow
            dr("PruefKZ") = ""
            dr("PruefKZName") = ""
            dt.Rows.InsertAt(dr, 0)

            cbVertragsPruefKennzeichen.DataSource = dt
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Laden der Vertragsprüfungskennzeichen!", ex)

        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as the check-mark combo: members are set on the first bind only, and a "Keine
    ''' Auswahl" row with an empty ID heads the list. The Name and NAME spellings refer to the same
    ''' column because DataRow lookup ignores case.
    ''' </summary>
    Private Sub LoadKostenstelle()
        Try

            Dim dt As DataTable = Dblayer.LoadKostenstelle(m_ds)

            If cbKostenstelle.DataSource Is Nothing Then
                cbKostenstelle.ValueMember = "ID"
                cbKostenstelle.DisplayMember = "NAME"

            End If
            Dim dr As DataRow = dt.NewRow
            dr("ID") = ""
            dr("Name") = "Keine Auswahl"
            dt.Rows.InsertAt(dr, 0)

            cbKostenstelle.DataSource = dt

        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Laden der Kostenstellen!", ex)

        End Try
    End Sub

    ''' <summary>
    ''' Builds the status list in memory, with no database access. "Bitte wählen" is added last, and
    ''' LoadTabBetriebskosten uses it when the row has no status. No ValueMember is set, so
    ''' SelectedValue returns the row itself rather than a single field.
    ''' </summary>
    Private Sub LoadComboStatus()
        Try
            Dim dt As New DataTable
            dt.Columns.Add("Status")

            Dim dr As DataRow = dt.NewRow
            dr("Status") = "Eingelangt"
            dt.Rows.Add(dr)

            dr = dt.NewRow
            dr("Status") = "Beeinsprucht"
            dt.Rows.Add(dr)

            dr = dt.NewRow
            dr("Status") = "Erledigt"
            dt.Rows.Add(dr)
            dr = dt.NewRow
            dr("Status") = "Bitte wählen"
            dt.Rows.Add(dr)

            cmbKostenStatus.DataSource = dt
            cmbKostenStatus.DisplayMember = "Status"
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Befüllen der Combo " & vbNewLine & ex.Message, ex)

        End Try
    End Sub
    ''' <summary>
    ''' Opens the person selector seeded with the person numbers currently kept in the combo's Tag.
    ''' On OK, the names go to Text and the person numbers go to Tag, so the displayed names and the
    ''' stored numbers stay separate. A Tag of Nothing makes ToString throw, and that error ends in
    ''' the catch.
    ''' </summary>
    Private Sub cmdIpaSelect_Click(sender As Object, e As EventArgs) Handles cmdIpaSelect.Click
        Try

            Dim pSel As New PersonSelector(cbZustaendigePerson.Tag.ToString, RKVPartnerFunction.SACHBEARBEITER, m_ds, PersonSelector.FormContent.NoPersonGroup, PersonSelector.FormInitialState.Normal, PersonSelector.ExternalActions.Standard, Nothing)

            If pSel.ShowSelector(Me) = DialogResult.OK Then
                cbZustaendigePerson.Text = pSel.Names
                cbZustaendigePerson.Tag = pSel.PNRs
            End If
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler bei der Personalauswahl " & ex.Message, ex)

        End Try

    End Sub
    ''' <summary>
    ''' Defines the columns of the conditions grid by hand. AutoGenerateColumns is switched off
    ''' first so that binding adds no columns beyond these. Each column is tied to a data field by
    ''' name (punkt, auftrag, datumauflage, pnr and so on). The type column is a combo filled from
    ''' GETAuflagenTypen, showing Bezeichnung and storing TypID.
    ''' </summary>
    Private Sub LoadAuflageStruktur()
        Try
            dgAuftraege.AutoGenerateColumns = False
            FMCommon.AddTextboxColumnToDG(dgAuftraege, "colGZ", "GZ", "GZ", 250, 100, DataGridViewAutoSizeColumnsMode.None, False, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            FMCommon.AddTextboxColumnToDG(dgAuftraege, "colPunkt", "Pkt.", "punkt", 250, 60, DataGridViewAutoSizeColumnsMode.None, False, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            FMCommon.AddTextboxColumnToDG(dgAuftraege, "colAuftrag", "Auflagen", "auftrag", 1000, 170, DataGridViewAutoSizeColumnsMode.Fill, False, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            ' The conditions column fills the remaining width, and wrapping lets long condition
            ' text span several lines instead of being cut off.
            dgAuftraege.Columns("colAuftrag").DefaultCellStyle.WrapMode = DataGridViewTriState.True

            FMCommon.AddDatumColumnToDG(dgAuftraege, "colAuflagendt", "Datum der Auflage", "datumauflage", 80, DataGridViewAutoSizeColumnsMode.None, False, True, "dd.MM.yyyy", DataGridViewContentAlignment.MiddleLeft)
            FMCommon.AddDatumColumnToDG(dgAuftraege, "colLetzePruefung", "Letzte Prüfung", "DatumLetztePruefung", 80, DataGridViewAutoSizeColumnsMode.None, False, True, "dd.MM.yyyy", DataGridViewContentAlignment.MiddleLeft)

            FMCommon.AddTextboxColumnToDG(dgAuftraege, "colIdent", "Person", "ident", 10, 150, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)


            FMCommon.AddImageColumnToDG(dgAuftraege, "colPersAuswahl", My.Resources.Resources.Personen, 25, Nothing)
            FMCommon.AddTextboxColumnToDG(dgAuftraege, "colEmail", "Emailadresse", "email", 150, 180, DataGridViewAutoSizeColumnsMode.None, False, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            FMCommon.AddDatumColumnToDG(dgAuftraege, "colErinnerung", "Fälligkeitsdatum", "erinnerung", 80, DataGridViewAutoSizeColumnsMode.None, False, True, "dd.MM.yyyy", DataGridViewContentAlignment.MiddleLeft)

            FMCommon.AddDatumColumnToDG(dgAuftraege, "colValidFrom", "Gültig Von", "gueltigvon", 80, DataGridViewAutoSizeColumnsMode.None, False, True, "dd.MM.yyyy", DataGridViewContentAlignment.MiddleLeft)
            FMCommon.AddDatumColumnToDG(dgAuftraege, "colValidTo", "Gültig Bis", "gueltigbis", 80, DataGridViewAutoSizeColumnsMode.None, False, True, "dd.MM.yyyy", DataGridViewContentAlignment.MiddleLeft)
            FMCommon.AddCheckboxColumnToDG(dgAuftraege, "colErledigt", "Erledigt", "erledigt", 50, DataGridViewAutoSizeColumnsMode.None, False, True, False)
            FMCommon.AddCmbBoxColumnToDG(dgAuftraege, "colTyp", "Typ", "Auflagentyp", 100, GETAuflagenTypen, "Bezeichnung", "TypID", DataGridViewAutoSizeColumnsMode.None, False, True, "", DataGridViewContentAlignment.NotSet)

            FMCommon.AddDeleteColumnToDG(dgAuftraege)
            FMCommon.AddTextboxColumnToDG(dgAuftraege, "colPNR", "Person", "pnr", 10, 100, DataGridViewAutoSizeColumnsMode.None, True, False, "", DataGridViewContentAlignment.MiddleLeft, Nothing)


        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Laden der Struktur " & ex.Message, ex)

        End Try

    End Sub

End Class
