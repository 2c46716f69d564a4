' Ties the detail control's input checks, index calculation, linked-asset list and
' additional-property assignments to their buttons, grids and menus. Index values and assignment
' rows are read through Dblayer, FMLiegenschaftsLayer and m_ds. After each insert or delete the
' affected grid is reloaded from the database instead of being edited in place.
' m_SelectedLiegenschaften holds the last loaded property assignments, and both add paths check it
' for duplicates, so LoadDatenZusLiegenschaft must run before either add. Several overview
' controls are mirrored in both directions with their counterparts on the detail tabs.
Imports TORTERIO
Imports TORTERIO.BLL
Partial Public Class ucVertragDetail
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Validating handler that keeps focus in a text box until its content is numeric, and shows or
    ''' clears the error marker beside the control.
    ''' </summary>
    Private Sub tb_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs)
        ' sender is typed as Object, so .text is resolved by late binding at run time; IsNumeric
        ' accepts anything Visual Basic can convert to a number, such as "12,5" under a German
        ' culture.
        If IsNumeric(sender.text) Then
            e.Cancel = False
            ErrorProvider1.SetError(sender, "")
        Else
            ' Setting Cancel to True stops focus from leaving the control, so the user cannot move
            ' on until the entry is numeric.
            e.Cancel = True
            ErrorProvider1.SetError(sender, "Eingabe muss eine Zahl sein!")
        End If
    End Sub

    ''' <summary>
    ''' Copies changes from the detail controls to their overview twins, enables saving for users
    ''' with write rights, and limits the year picker whenever the index selection changes.
    ''' </summary>
    Private Sub TabEvidenz_TextChanged(sender As Object, e As EventArgs) Handles tbAZ.TextChanged, cbLaufzeitText.SelectedValueChanged, NumUpDownLaufzeit.ValueChanged, cbIndex.SelectedValueChanged

        If Not IsNothing(tbAZ.Text) Then
            ' Only the control that raised the event is copied. The overview handlers write the
            ' same value back, and the round trip ends because the value no longer changes.
            If sender Is tbAZ Then
                tbAZUebersicht.Text = tbAZ.Text
            End If
        End If

        If Not IsNothing(cbLaufzeitText.SelectedValue) Then
            If sender Is cbLaufzeitText Then
                cbLaufzeitTextUebersicht.SelectedValue = cbLaufzeitText.SelectedValue
            End If
        End If

        If Not IsNothing(NumUpDownLaufzeit.Value) Then
            If sender Is NumUpDownLaufzeit Then
                NumUpDownLaufzeitUebersicht.Value = NumUpDownLaufzeit.Value
            End If
        End If


        ' cmdSave is only ever switched on here, never off, so any edit by a writing user leaves
        ' it enabled.
        If m_SecPolicy.AllowWrite Then
            cmdSave.Enabled = True
        End If

        ' The control is matched by its Name string here instead of by reference.
        If DirectCast(sender, Control).Name = "cbIndex" Then
            ' Raising Minimum also pulls a lower current Value up to it. For example, a selected
            ' value of 5 makes 6 the smallest allowed year.
            Me.nUpDownJahr.Minimum = CType((cbIndex.SelectedValue + 1), Decimal)
        End If
    End Sub
    ''' <summary>
    ''' Delete click on the assignment grid. Header cells report index -1 and are filtered out
    ''' before the row is read.
    ''' </summary>
    Private Sub dgVertragsrisiko_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgVertragsrisiko.CellContentClick
        Try
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
                Dim row As DataGridViewRow = dgVertragsrisiko.Rows(e.RowIndex)

                Dim drv As DataRowView = CType(row.DataBoundItem, DataRowView)
                If dgVertragsrisiko.Columns(e.ColumnIndex).Name = "colBezeichnung" Then

                ElseIf dgVertragsrisiko.Columns(e.ColumnIndex).Name = "colDelete" Then
                    If MsgBox("Wollen Sie die Zugweisung wirklich entfernen?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        ' CLng turns the row key into a whole number before it is joined into the
                        ' statement text.
                        Dim Sql As String = "delete from T_PM_DOC_VERSICHERUNG_KATEGORIE where autoid=" & CLng(drv("autoid"))
                        m_ds.ExcecuteNonQuery(Sql)
                        ' The grid is rebuilt from the database so that the removed row
                        ' disappears.
                        LoadDGVersicherungstypen(m_VertragID)
                    End If
                End If

            End If
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Löschen der Kategorie " & vbCrLf & ex.Message, ex)
        End Try

    End Sub
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Process.Start("http://www.statistik.at/Indexrechner/")
    End Sub
    Private Sub cmdBerechnung_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBerechnung.Click
        IndexBerechnung()
    End Sub
    ''' <summary>
    ''' Fetches the base index for the chosen index, year and month, and the latest value of the
    ''' same index, then shows both and passes the inputs on to SchwellenwertBerechnung.
    ''' </summary>
    Private Sub IndexBerechnung()
        Try
            Dim dtBasisWert As DataTable = Dblayer.GetIndexValues(m_ds, VertragMain.VPI_UID.ToString, cbIndex.SelectedValue, Convert.ToInt32(nUpDownJahr.Value), Convert.ToInt32(nUpDownMonat.Value))
            Dim dBasisWert As Double = 0
            ' With no matching row the base stays 0. The check below then falls back to showing
            ' only the raw values.
            If dtBasisWert.Rows.Count > 0 Then
                dBasisWert = CType(dtBasisWert.Rows(0).Item("index_value"), Double)
            End If
            Dim dtAktWert As DataTable = Dblayer.GetLastIndexValues(m_ds, VertragMain.VPI_UID.ToString, cbIndex.SelectedValue)
            Dim dAktWert As Double = 0
            ' Unlike the base lookup, this one also allows for the query returning Nothing, and
            ' the current value stays 0 in that case.
            If Not dtAktWert Is Nothing AndAlso dtAktWert.Rows.Count > 0 Then
                dAktWert = CType(dtAktWert.Rows(0).Item("index_value"), Double)
            End If

            ' The adjusted value is shown only for a numeric net value and a base index. Otherwise
            ' only the two index values appear.
            If IsNumeric(tbAuftragswertNetto.Text) AndAlso dBasisWert <> 0 Then
                ' The net value is scaled by current over base and rounded to two places. For
                ' example, base 100, current 110 and net 5000 show 5.500,00 under a German number
                ' format.
                lbIndexWerte.Text = "Basisindex: " & dBasisWert & "    aktueller Index: " & dAktWert & "    akt. Wert bereinigt(Index): " & FormatNumber((dAktWert / dBasisWert * CType(tbAuftragswertNetto.Text, Double)), 2)
            Else
                lbIndexWerte.Text = "Basisindex: " & dBasisWert & "    aktueller Index: " & dAktWert
            End If

            ' The threshold calculation runs even when no base value was found. It receives the
            ' selected index value itself, converted to Double, not the looked-up index figure.
            SchwellenwertBerechnung(Convert.ToDouble(NumUpdSteigerung.Value), CType(cbIndex.SelectedValue, Double), Convert.ToInt32(nUpDownJahr.Value), Convert.ToInt32(nUpDownMonat.Value))
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Auslesen der Daten " & vbCrLf & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Defines the asset grid's three bound columns once. Data comes separately from
    ''' LoadDatenAnlagen.
    ''' </summary>
    Private Sub LoadStrukturAnlagen()
        Try

            FMCommon.AddTextboxColumnToDG(dgAnlagenzuw, "colhid", "Strukturschlüssel", "HID", 100, 150, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            FMCommon.AddTextboxColumnToDG(dgAnlagenzuw, "colFullname", "Bezeichnung", "Fullname", 100, 280, DataGridViewAutoSizeColumnsMode.Fill, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            FMCommon.AddTextboxColumnToDG(dgAnlagenzuw, "colVerpflichtung", "Verpflichtungstext", "Verpflichtung", 100, 280, DataGridViewAutoSizeColumnsMode.Fill, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            ' With auto-generation off, only the columns added above appear, even though the query
            ' returns more fields.
            dgAnlagenzuw.AutoGenerateColumns = False
            ' The context menu supplies the zoom entry handled in cmsZoomAnlage_Click.
            dgAnlagenzuw.ContextMenuStrip = cmsAnlagen
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Laden der Struktur (Anlagen) " & vbCrLf & ex.Message, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the assets linked to the document row passed in, matched by its autoid, and binds them
    ''' to the asset grid.
    ''' </summary>
    Private Sub LoadDatenAnlagen(dr As DataRow)
        Try
            Dim sql As String = ""
            sql &= "select doca.doc_id,Id2,doca.hid" & vbCrLf
            sql &= ",TORTERIO_DOX.GetFullElementName(docA.HID,'-',0) as Fullname" & vbCrLf
            sql &= ",TORTERIO_DOX.GetFullElementName(docA.HID,'-',1) as Fullname" & vbCrLf
            sql &= ",TORTERIO_DOX.GetHIDPart(docA.HID,0,0)" & vbCrLf
            ' Builds the obligation text from definition name, comment, interval and interval type
            ' name. All come through left joins, and under SQL Server's default null handling any
            ' missing part makes the whole text null.
            sql &= ",def.NAME  +' ' + def.COMMENT + ' / '+ convert(nvarchar(max),def.INTERVALL) + ' '+  iTypes.IntervallName as Verpflichtung" & vbCrLf
            sql &= " from T_PM_DOC_ASSIGN docA" & vbCrLf
            sql &= " left join TORTERIO_DOX.PIDX pidx on pidx.HID = TORTERIO_DOX.GetHIDPart(docA.HID,0,0)" & vbCrLf
            sql &= " left join TORTERIO_DOX.SEC_ASSIGN SAss  on sass.xid=10 and SAss.Id1 =convert(nvarchar(max),pidx.UID)" & vbCrLf
            sql &= "Left Join torterio_dox.OT_MT_ASSIGN assign on docA.ASSIGN_UID = assign.ASSIGN_UID" & vbCrLf
            sql &= "Left Join TORTERIO_dox.OT_MT_DEFINITIONS def on assign.DEF_UID = def.DEF_UID" & vbCrLf
            sql &= "Left Join TORTERIO_dox.OT_MT_INTERVALLTYPES iTypes on def.INTERVALL_TYPE_ID = iTypes.id" & vbCrLf

            ' Only assignments whose doc_id equals the given row's autoid are returned.
            sql &= "where doca.doc_id=" & CLng(dr("autoid"))
            Dim dt As DataTable = m_ds.RunQuery(sql)
            dgAnlagenzuw.DataSource = dt

        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Laden der Daten (Anlagen) " & vbCrLf & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Navigates to the asset of the selected grid row by handing its id2, upper-cased, and its hid
    ''' to the plug-in switch.
    ''' </summary>
    Private Sub cmsZoomAnlage_Click(sender As System.Object, e As System.EventArgs) Handles cmsZoomAnlage.Click
        Try
            ' Uses the first selected row. With no selection this throws, and the catch below
            ' reports it.
            Dim drv As DataRowView = dgAnlagenzuw.SelectedRows(0).DataBoundItem
            ' A null id2 means no application area is linked, so the user gets a notice and no
            ' navigation happens.
            If Not IsDBNull(drv("id2")) Then

                PlugInLib.PlugInManager.PluginSwitch.SwitchPluginDOX(drv("id2").ToString.ToUpper, drv("hid"))

            Else ' Keine Anwendung 
                MsgBox("Es ist kein Anwendungsbereich zugewiesen" & vbCrLf & "Es kann nicht zur Anlage navigiert werden", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), " " & vbCrLf & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Selects the row under the right-click, so that the context-menu action works on the row the
    ''' user pointed at.
    ''' </summary>
    Private Sub dgAnlagenzuw_CellContextMenuStripNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellContextMenuStripNeededEventArgs) Handles dgAnlagenzuw.CellContextMenuStripNeeded
        Try
            dgAnlagenzuw.Rows(e.RowIndex).Selected = True
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler  " & ex.Message, ex)
        End Try
    End Sub
#Region "Liegenschaft"
    ''' <summary>
    ''' Adds the additional-property grid columns plus a delete column, then fills the selection
    ''' combo.
    ''' </summary>
    Private Sub LoadStrukturZusLiegzuweisung()
        Try
            FMCommon.AddTextboxColumnToDG(dgZusLiegenschaft, "colLIEGID", "LIEG-ID", "liegid", 100, 80, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            FMCommon.AddTextboxColumnToDG(dgZusLiegenschaft, "colWirtschaftskoerper", "Wirtschaftskörper", "wirtschaftskoerper", 100, 280, DataGridViewAutoSizeColumnsMode.Fill, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            FMCommon.AddDeleteColumnToDG(dgZusLiegenschaft)
            dgZusLiegenschaft.AutoGenerateColumns = False

            LoadDatenLiegenschaft()


        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Laden der Struktur (zus. Liegenschaft) " & vbCrLf & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the property assignments for a given id into both the grid and
    ''' m_SelectedLiegenschaften.
    ''' </summary>
    Private Sub LoadDatenZusLiegenschaft(ByVal VertragsID As Integer)
        Try
            ' This table is the list the add handlers scan for duplicates, so it must be refreshed
            ' after every insert or delete.
            m_SelectedLiegenschaften = Dblayer.GetZusaetzlicheLiegenschaftenByVertragsID(m_ds, VertragsID)
            dgZusLiegenschaft.DataSource = m_SelectedLiegenschaften

        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Laden der Daten (zus. Liegenschaft) " & vbCrLf & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the property combo with every property. The text shown comes from wirtschaftskoerper
    ''' and the value from liegid.
    ''' </summary>
    Private Sub LoadDatenLiegenschaft()
        Try
            Dim tb As DataTable = FMLiegenschaftsLayer.GetAlleLiegenschaften(m_ds, "wirtschaftskoerper")
            cmbZusaetzlicheLiegenschaft.DisplayMember = "wirtschaftskoerper"
            cmbZusaetzlicheLiegenschaft.ValueMember = "liegid"
            cmbZusaetzlicheLiegenschaft.DataSource = tb

        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Laden der Liegenschaften (zuw. Liegenschaften) " & vbCrLf & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Adds the property chosen in the combo. If it is already assigned, the user may still confirm
    ''' a second assignment.
    ''' </summary>
    Private Sub cmdAddLiegenschaft_Click(sender As System.Object, e As System.EventArgs) Handles cmdAddLiegenschaft.Click
        Try
            Dim selected As Boolean = True
            For Each drv As Object In m_SelectedLiegenschaften.Rows
                ' Late-bound comparison of the combo value with each assigned row's LiegID. The
                ' loop stops at the first match.
                If cmbZusaetzlicheLiegenschaft.SelectedValue = drv("LiegID") Then
                    selected = False
                    Exit For
                End If
            Next
            If Not selected Then
                If MsgBox("Dieser Eintrag wurde bereits hinzugefügt! Wollen Sie diesen Eintrag erneut zuweisen?", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    selected = True
                End If
            End If
            ' Reached either for a new property or after the user confirmed a repeat. A repeat
            ' therefore inserts another row with the same property.
            If selected Then
                Dblayer.InsertZusaetzlicheLiegenschaften(m_ds, m_VertragID, cmbZusaetzlicheLiegenschaft.SelectedValue)
                LoadDatenZusLiegenschaft(m_VertragID)
            End If

        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Zuweisen von einer Liegenschaft  " & vbCrLf & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the clicked assignment after confirmation. The grid is reloaded only if
    ''' DeleteZusaetzlicheLiegenschaften returns True.
    ''' </summary>
    Private Sub dgZusLiegenschaft_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgZusLiegenschaft.CellContentClick
        Try
            If e.RowIndex >= 0 And e.ColumnIndex >= 0 Then
                Dim drv As DataRowView = CType(dgZusLiegenschaft.Rows(e.RowIndex).DataBoundItem, DataRowView)
                If dgZusLiegenschaft.Columns(e.ColumnIndex).Name = "colDelete" Then
                    If MsgBox("Wollen Sie die Zuweisung wirklich löschen?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        If Dblayer.DeleteZusaetzlicheLiegenschaften(m_ds, drv("autoid")) Then
                            Me.LoadDatenZusLiegenschaft(m_VertragID)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler " & vbCrLf & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes all selected assignments after one confirmation. The return value of each delete is
    ''' not checked.
    ''' </summary>
    Private Sub MnuDeleteZuwZusLiegenschaft_Click(sender As System.Object, e As System.EventArgs) Handles MnuDeleteZuwZusLiegenschaft.Click
        If dgZusLiegenschaft.SelectedRows.Count > 0 Then
            If MsgBox("Wollen Sie die gewählten Liegenschaftszuweisungen wirklich entfernen?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Zuweisung löschen...") = MsgBoxResult.Yes Then
                For Each row As DataGridViewRow In dgZusLiegenschaft.SelectedRows
                    ' DataBoundItem is indexed by late binding, which relies on it being a
                    ' DataRowView.
                    Dblayer.DeleteZusaetzlicheLiegenschaften(m_ds, row.DataBoundItem("autoid"))
                Next
                ' The reload happens once, after the loop, because rebinding the grid inside the
                ' loop would replace the rows being iterated.
                LoadDatenZusLiegenschaft(m_VertragID)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Opens a multi-select dialog over all properties and assigns each chosen one that is not yet
    ''' linked. Unlike the single add, repeats are skipped without asking.
    ''' </summary>
    Private Sub cmdSearchLiegenschaft_Click(sender As System.Object, e As System.EventArgs) Handles cmdSearchLiegenschaft.Click
        Try
            Dim dtSpalten As New dtSpalten
            dtSpalten.AddNeueSpalte("colLiegID", "LiegID", "Liegid", 80, DataGridViewAutoSizeColumnMode.None)
            dtSpalten.AddNeueSpalte("colwirtschaftskoerper", "Wirtschaftskörper", "Wirtschaftskoerper", 250, DataGridViewAutoSizeColumnMode.Fill)

            Dim tb As DataTable = FMLiegenschaftsLayer.GetAlleLiegenschaften(m_ds, "wirtschaftskoerper")
            Dim FAuswahl As FAuswahl
            FAuswahl = New FAuswahl(m_ds, "Auswahl Liegenschaft", My.Resources.PlugInIcon, "Liegenschaftsauswahl", tb, dtSpalten, "liegid")
            FAuswahl.StartPosition = FormStartPosition.CenterParent
            FAuswahl.Mehrfachauswahl = True
            FAuswahl.RueckgabeNumericOrString = BLL.EnumRueckgabeNumericOrString.[String]
            FAuswahl.ShowDialog()

            If FAuswahl.DialogResult = Windows.Forms.DialogResult.OK Then

                ' The selection comes back as one string. Quotes are stripped and the rest is
                ' split on commas, so a return such as '7','9' gives the ids 7 and 9.
                Dim ids As String = FAuswahl.AuswahlString
                ids = ids.Replace("'", "")
                Dim id() As String = ids.Split(",")
                For Each uid As String In id
                    ' Empty pieces, for example from a trailing comma, are skipped.
                    If uid <> "" Then
                        'Prüfen ob diese Liegenschaft bereits zugewiesen ist
                        Dim selected As Boolean = True
                        ' Compared against m_SelectedLiegenschaften as loaded before the loop, so
                        ' an id that appears twice in one selection is inserted twice.
                        For Each drv As Object In m_SelectedLiegenschaften.Rows
                            If uid = drv("LiegID") Then
                                selected = False
                                Exit For
                            End If
                        Next
                        If selected Then Dblayer.InsertZusaetzlicheLiegenschaften(m_ds, m_VertragID, uid)
                    End If
                Next
                ' A single reload after all inserts refreshes both the grid and the duplicate
                ' list.
                LoadDatenZusLiegenschaft(m_VertragID)
            End If

        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Auswählen der Liegenschaft " & vbCrLf & ex.Message, ex)
        End Try
    End Sub
#End Region

#Region "Combos Übersicht synchronisieren"
    ''' <summary>
    ''' The overview handlers below copy values from the overview tab back to the detail controls
    ''' and pass True to ButtonsAktivSchalten.
    ''' </summary>
    Private Sub tbAZUebersicht_TextChanged(sender As Object, e As EventArgs) Handles tbAZUebersicht.TextChanged
        If tbAZUebersicht.Text IsNot Nothing Then
            tbAZ.Text = tbAZUebersicht.Text
            ButtonsAktivSchalten(True)
        End If
    End Sub

    Private Sub tbAuftragswertUebersicht_TextChanged(sender As Object, e As EventArgs) Handles tbAuftragswertUebersicht.TextChanged
        If tbAuftragswertUebersicht.Text IsNot Nothing Then
            tbAuftragswert.Text = tbAuftragswertUebersicht.Text
            ButtonsAktivSchalten(True)
        End If
    End Sub

    Private Sub tbAuftragswertNettoUebersicht_TextChanged(sender As Object, e As EventArgs) Handles tbAuftragswertNettoUebersicht.TextChanged
        If tbAuftragswertNettoUebersicht.Text IsNot Nothing Then
            tbAuftragswertNetto.Text = tbAuftragswertNettoUebersicht.Text
            ButtonsAktivSchalten(True)
        End If
    End Sub

    Private Sub cbWaehrungUebersicht_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbWaehrungUebersicht.SelectedIndexChanged
        If cbWaehrungUebersicht.SelectedValue IsNot Nothing Then
            cbWaehrung.SelectedValue = cbWaehrungUebersicht.SelectedValue
            ButtonsAktivSchalten(True)
        End If
    End Sub

    Private Sub cbLaufzeitTextUebersicht_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbLaufzeitTextUebersicht.SelectedIndexChanged
        If cbLaufzeitTextUebersicht.Text IsNot Nothing Then
            ButtonsAktivSchalten(True)
            ' The run-time text is copied here instead of SelectedValue, unlike the value-based
            ' copy in TabEvidenz_TextChanged.
            cbLaufzeitText.Text = cbLaufzeitTextUebersicht.Text
        End If
    End Sub

    Private Sub NumUpDownLaufzeitUebersicht_ValueChanged(sender As Object, e As EventArgs) Handles NumUpDownLaufzeitUebersicht.ValueChanged
        If NumUpDownLaufzeitUebersicht IsNot Nothing Then
            ButtonsAktivSchalten(True)
            NumUpDownLaufzeit.Value = NumUpDownLaufzeitUebersicht.Value
        End If
    End Sub

    ''' <summary>
    ''' Client changes are mirrored back without the ButtonsAktivSchalten call that the other
    ''' overview handlers make.
    ''' </summary>
    Private Sub cbAuftragnehmerUebersicht_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbAuftragnehmerUebersicht.SelectedIndexChanged
        If cbAuftragnehmerUebersicht.SelectedValue IsNot Nothing Then
            cbAuftragnehmer.SelectedValue = cbAuftragnehmerUebersicht.SelectedValue
        End If
    End Sub

    Private Sub cbAuftraggeberUebersicht_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbAuftraggeberUebersicht.SelectedIndexChanged
        ' No null check here, so clearing the overview selection also clears the detail selection.
        cbAuftraggeber.SelectedValue = cbAuftraggeberUebersicht.SelectedValue
    End Sub

    ''' <summary>
    ''' Copies the currency to the overview only when the detail combo raised the event, and
    ''' activates the buttons on every change.
    ''' </summary>
    Private Sub cbWaehrung_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbWaehrung.SelectedValueChanged
        If Not IsNothing(cbWaehrung.SelectedValue) Then
            If sender Is cbWaehrung Then
                cbWaehrungUebersicht.SelectedValue = cbWaehrung.SelectedValue
            End If
        End If
        ButtonsAktivSchalten(True)
    End Sub

    Private Sub cbAuftragnehmer_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbAuftragnehmer.SelectedValueChanged
        If Not IsNothing(cbAuftragnehmer.SelectedValue) Then
            If sender Is cbAuftragnehmer Then
                cbAuftragnehmerUebersicht.SelectedValue = cbAuftragnehmer.SelectedValue
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the checkbox state one way, from the overview to the detail tab.
    ''' </summary>
    Private Sub chkBefristetUebersicht_CheckedChanged(sender As Object, e As EventArgs) Handles chkBefristetUebersicht.CheckedChanged
        If Not IsNothing(chkBefristetUebersicht.Checked) Then
            If sender Is chkBefristetUebersicht Then
                chkBefristet.Checked = chkBefristetUebersicht.Checked
            End If
        End If
    End Sub

    ''' <summary>
    ''' Closes the open drop-down list of these three combos on any key press.
    ''' </summary>
    Private Sub ComboConfig(sender As Object, e As KeyEventArgs) Handles cbKuendigungsmoeglichkeit.KeyDown,
                                                                         cbTypUebersicht.KeyDown,
                                                                         cbLeistungsempfaengerUebersicht.KeyDown
        DirectCast(sender, ComboBox).DroppedDown = False
    End Sub


#End Region

    Private Sub cmdReloadAuftragnehmer_Click(sender As System.Object, e As System.EventArgs) Handles cmdReloadAuftragnehmer.Click
        ReloadNehmerGeber()
    End Sub
    Private Sub cmdReloadAuftraggeber_Click(sender As System.Object, e As System.EventArgs) Handles cmdReloadAuftraggeber.Click
        ReloadNehmerGeber()
    End Sub
    ''' <summary>
    ''' Reloads the client and contractor lists and restores both previous selections by id.
    ''' </summary>
    Private Sub ReloadNehmerGeber()
        Try
            ' The selections are saved before rebinding, since replacing DataSource resets
            ' SelectedValue. An empty selection converts to 0.
            Dim AuftraggeberID As Integer = cbAuftraggeber.SelectedValue
            Dim AuftragnehmerID As Integer = cbAuftragnehmer.SelectedValue
            Dim tb As DataTable = Dblayer.GetAuftragnehmerGeber(m_ds)
            ' Each combo gets its own copy of the table. Two combos bound to the same table would
            ' share one currency manager, and picking in one would move the other.
            cbAuftraggeber.DataSource = tb.Copy
            cbAuftragnehmer.DataSource = tb.Copy
            cbAuftraggeber.SelectedValue = AuftraggeberID
            cbAuftragnehmer.SelectedValue = AuftragnehmerID

        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Reload der Auftraggeber/nehmer " & vbCrLf & ex.Message, ex)
        End Try
    End Sub


    ''' <summary>
    ''' When the checkbox is ticked, the person must come through cmdIpaSelect. Otherwise the person
    ''' combo can be used directly.
    ''' </summary>
    Private Sub CbFachabteilungPersonenauswahl_CheckedChanged(sender As Object, e As EventArgs) Handles CbFachabteilungPersonenauswahl.CheckedChanged
        If cbFachabteilungPersonenauswahl.Checked Then
            'IPA Select button anzeigen
            cmdIpaSelect.Enabled = True
            cbZustaendigePerson.Enabled = False
        Else
            cmdIpaSelect.Enabled = False
            cbZustaendigePerson.Enabled = True
        End If
        ' While m_BlockFachabteilungPersonChangeEvent is set, toggling the box keeps the current
        ' person's text and Tag. Otherwise both are cleared.
        If Not m_BlockFachabteilungPersonChangeEvent Then
            cbZustaendigePerson.Text = ""
            cbZustaendigePerson.Tag = ""
        End If

    End Sub
End Class
