' Handles the contract grid's side tasks: totals the gross and net order values of the visible
' rows, bulk-sets the report checkbox column, and saves or restores column layout and filter
' settings for the current user. Reports_Click opens a report window for the checked contracts,
' stores their ID list in m_VertragsIDsReport and registers the window in m_ReportWindows by its
' ID. Each window then raises arrange, minimize, restore, closing and dataset-update events back
' into this class, and the Excel export reads m_VertragsIDsReport, so it always uses the list from
' the latest click. The date and price filter dialogs keep their bounds in fields and then reload
' the grid through LoadDG.
Partial Public Class VertragMain
    Inherits TORTERIO.PlugInLib.AbstractPlugInUC

#Region " Report Collection "
#End Region

    ''' <summary>
    ''' Recomputes the totals whenever the grid filter changes; the grid's DataSource must be a
    ''' DataView or the cast throws.
    ''' </summary>
    Private Sub dgVertrag_FilterStringChanged(ByVal sender As Object, ByVal e As EventArgs)
        SetAuftragswert(CType(CType(sender, DataGridView).DataSource, DataView))
    End Sub

    ''' <summary>
    ''' Iterating the DataView visits only rows that pass the current filter, so the totals match
    ''' what the grid shows; DBNull values are skipped instead of counted. Example: auftragswert
    ''' values 100, DBNull and 50.5 give Brutto 150.50.
    ''' </summary>
    Private Sub SetAuftragswert(ByVal dv As DataView)
        Dim AuftragsWert As Double = 0.0
        Dim AuftragsWertNetto As Double = 0.0
        For Each row As DataRowView In dv
            If row IsNot Nothing AndAlso Not IsDBNull(row("auftragswert")) Then
                ' The cell is an Object, so the addition depends on late-bound conversion to
                ' Double.
                AuftragsWert += row("auftragswert")
            End If
            If row IsNot Nothing AndAlso Not IsDBNull(row("auftragswertNetto")) Then
                AuftragsWertNetto += row("auftragswertNetto")
            End If
        Next
        lbAuftragswert.Text = "Gesamtauftragswert der im Hauptfenster dargestellten Verträge = Brutto:" & _
                                    FormatNumber(AuftragsWert, 2) & "   " & "Netto:" & _
                                    FormatNumber(AuftragsWertNetto, 2)

    End Sub


    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        TORTERIO.PlugInLib.PlugInManager.ShowHelp(Me, "ms-its:hilfesystem.chm::/ProzessDokumente.chm::/ProzessDokumente.htm#Ueberschrift")
    End Sub

    Private Sub AlleAuswählenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AlleAuswählenToolStripMenuItem.Click
        SelectRows(1)
    End Sub

    Private Sub KeineWählenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles KeineWählenToolStripMenuItem.Click
        SelectRows(0)
    End Sub

    Private Sub AuswahlUmkehrenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AuswahlUmkehrenToolStripMenuItem.Click
        SelectRows(2)
    End Sub

    ''' <summary>
    ''' Selected is a mode: 0 clears every report checkbox, 1 checks every one, 2 inverts them, and
    ''' any other value changes nothing. EndEdit runs first so that a pending checkbox edit is
    ''' committed and the loop works on committed values.
    ''' </summary>
    Private Sub SelectRows(ByVal Selected As Integer)

        dgVertrag.EndEdit()
        For Each dgvRow As DataGridViewRow In dgVertrag.Rows
            If Selected = 0 Then
                dgvRow.Cells("colReport").Value = False
            ElseIf Selected = 1 Then
                dgvRow.Cells("colReport").Value = True
            ElseIf Selected = 2 Then
                ' In invert mode an unset DBNull cell counts as unchecked and becomes True,
                ' because DBNull cannot be negated.
                If IsDBNull(dgvRow.Cells("colReport").Value) Then
                    dgvRow.Cells("colReport").Value = True
                Else
                    dgvRow.Cells("colReport").Value = Not dgvRow.Cells("colReport").Value
                End If
            End If
        Next
    End Sub

    Private Sub Reports_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

            Dim Reportname = ""
            Dim ObNrList As String() = {"000000-000-000"}
            Dim Vertragsids As String = ""
            For Each row As DataGridViewRow In dgVertrag.Rows
                ' AndAlso makes sure the DBNull test runs before the comparison with True, which a
                ' never-touched cell would fail.
                If Not IsDBNull(row.Cells("colReport").Value) AndAlso row.Cells("colReport").Value = True Then
                    Vertragsids &= "'" & row.Cells("colAutoid").Value & "',"
                End If
            Next

            ' Strips the trailing comma that the loop leaves after the last ID.
            Vertragsids = Vertragsids.TrimEnd(","c)
            ' Stored even when empty, so a later Excel export always uses the most recent
            ' selection.
            m_VertragsIDsReport = Vertragsids
            If Vertragsids <> String.Empty Then

                Dim ReportsPath = TORTERIO.PlugInLib.PlugInManager.ReportsPath
                Dim ReportWindow As New TORTERIO.BLL.DRARALIO.FReports(ReportsPath, "PMDOC", ObNrList, m_datasource.Connection, Reportname, DRARALIOSecurityProvider.CurrentUser.Name, _
                                                TORTERIO.BLL.DRARALIO.ReportWindowStyle.HideControls, TORTERIO.BLL.DRARALIO.EnumReportAusgabe.csText)
                With ReportWindow
                    .Filter = TORTERIO.BLL.DRARALIO.FReports.FilterScope.LiegenschaftAndVertraege
                    ' These handlers route the window's events back into this class. The window
                    ' goes into m_ReportWindows before Show, so arranging or minimizing already
                    ' includes it.
                    AddHandler .FormClosing, AddressOf ReportFormClosing
                    AddHandler .ArrangeReportWindows, AddressOf ArrangeReportWindows
                    AddHandler .MinimizeReportWindows, AddressOf MinimizeWindows
                    AddHandler .RestoreReportWindows, AddressOf RestoreWindows
                    AddHandler .UpdateReportDataSetEvent, AddressOf UpdateReportDataset
                    .SQLParameters.Add("@ids", Vertragsids)
                    m_ReportWindows.Add(.ID, ReportWindow)
                    .StartPosition = FormStartPosition.CenterScreen
                    .Show()
                End With
            Else
                MsgBox("Bitte wählen Sie zuerst die Verträge aus, über welche Sie Informationen erhalten wollen!", MsgBoxStyle.Information, "Liegenschaftskurzinfo...")
            End If

        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(VertragMain), "Fehler beim Öffnen des Berichts" & vbNewLine & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Drops the closing window from m_ReportWindows. Windows tagged "IGNORE" are skipped, because
    ''' CloseAllReportWindows is then enumerating the dictionary and clears it afterwards.
    ''' Exceptions are swallowed so a close is never blocked here.
    ''' </summary>
    Private Sub ReportFormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs)
        Try
            Dim ReportWindow As TORTERIO.BLL.DRARALIO.FReports
            ReportWindow = CType(sender, TORTERIO.BLL.DRARALIO.FReports)

            Dim ReportID As Guid = ReportWindow.ID
            If m_ReportWindows.ContainsKey(ReportID) AndAlso ReportWindow.Tag <> "IGNORE" Then
                m_ReportWindows.Remove(ReportID)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Each window is tagged "IGNORE" before Close, so that ReportFormClosing does not remove
    ''' entries while the For Each enumerates the dictionary. An exception stops the loop silently
    ''' and skips the Clear.
    ''' </summary>
    Private Sub CloseAllReportWindows()
        Try
            For Each ReportWindow As TORTERIO.BLL.DRARALIO.FReports In m_ReportWindows.Values
                ReportWindow.Tag = "IGNORE"
                ReportWindow.Close()
                ReportWindow.Dispose()
            Next
            m_ReportWindows.Clear()
        Catch ex As Exception

        End Try
    End Sub



    ''' <summary>
    ''' Pushes the current selection into every open report window: the floor IDs, split at commas,
    ''' become ObjectList, and the room-key string becomes SelectedObjects.
    ''' </summary>
    Private Sub UpdateReportWindows()
        Dim IDs As String() = TORTERIO.BLL.Common.ObjectKeyProvider.GetFloorIds_FromROOMs_SQLIn().Split(","c)

        Dim selrkvIDs As String = TORTERIO.BLL.Common.ObjectKeyProvider.GetRKVIds_FromCurrentSel_SQLIn("NETTOFLAECHE")
        For Each ReportWindow As TORTERIO.BLL.DRARALIO.FReports In m_ReportWindows.Values
            ReportWindow.SelectedObjects = selrkvIDs
            ReportWindow.ObjectList = IDs
        Next
    End Sub

    ''' <summary>
    ''' Tiles all registered windows side by side over the working area of the screen that holds the
    ''' sender, giving each the full height. Example: 1920 px and 3 windows give width 640 at x = 0,
    ''' 640 and 1280. The sender is registered, so Count is at least 1.
    ''' </summary>
    Private Sub ArrangeReportWindows(ByVal sender As Object, ByVal e As EventArgs)
        Dim sourceForm As TORTERIO.BLL.DRARALIO.FReports = CType(sender, TORTERIO.BLL.DRARALIO.FReports)
        Dim currentScreen As Screen = Screen.FromHandle(sourceForm.Handle)
        ' CInt rounds the quotient, e.g. 1366 / 3 = 455.33 gives 455, so a few pixels may remain
        ' at the right edge.
        Dim width As Integer = CInt(currentScreen.WorkingArea.Width / m_ReportWindows.Count)
        Dim counter As Integer = 0
        For Each ReportWindow As TORTERIO.BLL.DRARALIO.FReports In m_ReportWindows.Values
            ' Each window is set to Normal first, so the new Location and Size take effect as a
            ' visible tile.
            ReportWindow.WindowState = FormWindowState.Normal
            ReportWindow.Location = New System.Drawing.Point(width * counter, 0)
            ReportWindow.Size = New System.Drawing.Size(width, currentScreen.WorkingArea.Height)
            counter += 1
        Next
    End Sub

    ''' <summary>
    ''' Any report window can trigger this, and then all registered windows are minimized together.
    ''' </summary>
    Private Sub MinimizeWindows(ByVal sender As Object, ByVal e As EventArgs)
        For Each ReportWindow As TORTERIO.BLL.DRARALIO.FReports In m_ReportWindows.Values
            ReportWindow.WindowState = FormWindowState.Minimized
        Next
    End Sub

    ''' <summary>
    ''' Counterpart of MinimizeWindows: returns every registered window to the Normal state.
    ''' </summary>
    Private Sub RestoreWindows(ByVal sender As Object, ByVal e As EventArgs)
        For Each ReportWindow As TORTERIO.BLL.DRARALIO.FReports In m_ReportWindows.Values
            ReportWindow.WindowState = FormWindowState.Normal
        Next
    End Sub

    ''' <summary>
    ''' The branch depends on the report type. PDF does nothing. Excel builds a workbook from the
    ''' contracts in m_VertragsIDsReport. Any other type only post-processes the report named
    ''' "Vertäge" and writes the result to e.UpdatedData.
    ''' </summary>
    Private Sub UpdateReportDataset(ByVal sender As Object, ByVal e As TORTERIO.BLL.DRARALIO.UpdateReportDataSetEventArgs)
        Try
            If e.ReportType = TORTERIO.BLL.DRARALIO.UpdateReportDataSetEventArgs.ReportTypes.PDF Then
            ElseIf e.ReportType = TORTERIO.BLL.DRARALIO.UpdateReportDataSetEventArgs.ReportTypes.Excel Then
                Using dsOriginal As DataSet = TORTERIO.BLL.FMProzessDokumente.GetVertragUniverse(m_datasource, m_VertragsIDsReport)
                    If dsOriginal IsNot Nothing AndAlso dsOriginal.Tables.Count > 0 Then
                        Dim cfg As New TORTERIO.BLL.Report.ExcelReportConfig(e.ReportName, e.ReportPath)
                        ' A column gets a new caption only if a display name is stored for its
                        ' name; other columns keep their caption.
                        Dim columnDisplayNames = TORTERIO.BLL.Report.Word.GetColumnDisplayNames(m_datasource, 0, dsOriginal.DataSetName)
                        Dim sheets = TORTERIO.BLL.Report.Excel.GetWorksheetNames(e.ReportPath)
                        ' Benennen der Tabellenspalten aufgrund Angaben in Worddokument
                        If columnDisplayNames IsNot Nothing AndAlso columnDisplayNames.Count > 0 Then
                            For Each table As DataTable In dsOriginal.Tables
                                For Each col As DataColumn In table.Columns
                                    If columnDisplayNames.ContainsKey(col.ColumnName) Then
                                        col.Caption = columnDisplayNames(col.ColumnName)
                                    End If
                                Next

                                table.AcceptChanges()
                            Next
                        End If


                        TORTERIO.BLL.Report.Excel.WriteExcel(m_datasource, dsOriginal, cfg, True)

                        ' The open prompt appears only if WriteExcel actually produced the file;
                        ' Process.Start opens it with the associated application.
                        If IO.File.Exists(cfg.OutPutPath) Then
                            If MsgBox("Möchten Sie den Bericht öffnen?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Bericht...") = MsgBoxResult.Yes Then
                                Process.Start(cfg.OutPutPath)
                            End If
                        End If
                    End If
                End Using
            Else
                If e.ReportName = "Vertäge" Then
                    ' Works on a copy so that e.Data stays unchanged; the report uses
                    ' e.UpdatedData.
                    e.UpdatedData = e.Data.Copy
                    For Each row As DataRow In e.UpdatedData.Rows
                        ' DBNull.ToString returns an empty string, so null dates count as empty.
                        ' optionbis takes precedence over laufzeitbis: a date later than Now gives
                        ' "G", otherwise "A", and if both are empty the status is "G". Example:
                        ' optionbis empty and laufzeitbis last year gives "A".
                        If row("optionbis").ToString <> String.Empty Then
                            ' The comparison with Now is late-bound, so the column value must
                            ' convert to a date.
                            If row("optionbis") > Now Then
                                row("status") = "G"
                            Else
                                row("status") = "A"
                            End If
                        Else

                            If row("laufzeitbis").ToString <> String.Empty Then
                                If row("laufzeitbis") > Now Then
                                    row("status") = "G"
                                Else
                                    row("status") = "A"
                                End If
                            Else
                                row("status") = "G"
                            End If
                        End If
                    Next
                End If
            End If

        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(VertragMain), "Fehler beim Erstellen des Berichts" & vbNewLine & ex.Message, ex)
        End Try
    End Sub


    ''' <summary>
    ''' Reloads the grid and the Auftraggeber/Auftragnehmer combo and clears notifications, but only
    ''' when AskSaveChanges(False) returns False.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

        If Not m_Detail.AskSaveChanges(False) Then
            LoadDG(True)
            m_Detail.LoadComboAuftragGeberNehmer(m_datasource)
            m_Detail.ClearAllNotifications()
        End If


    End Sub


    ''' <summary>
    ''' Saves two records per column for the current user, width and display index, under
    ''' "ProzessDokumente"/"Uebersicht". If a save throws, the columns already saved stay stored and
    ''' the error is shown.
    ''' </summary>
    Private Sub cmdSaveAnsichtEinstellungen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveEinstellungen.Click
        Try
            For Each col As DataGridViewColumn In dgVertrag.Columns
                TORTERIO.BLL.FMWPFLayer.SaveListenansicht(m_datasource, "ProzessDokumente", "Uebersicht", DRARALIOSecurityProvider.CurrentUser.ID, col.Name, "Width", col.Width)
                TORTERIO.BLL.FMWPFLayer.SaveListenansicht(m_datasource, "ProzessDokumente", "Uebersicht", DRARALIOSecurityProvider.CurrentUser.ID, col.Name, "Index", col.DisplayIndex)
            Next
            MsgBox("Speichern der Ansichtseinstellungen erfolgreich", MsgBoxStyle.Information)
        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(VertragMain), "Fehler beim Speichern der Einstellungen " & vbNewLine & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Stores one record for each selected Bearbeiter, then the five status checkboxes read by the
    ''' fixed indices 1 to 5, then the text filter and the contract type. Placeholder values are
    ''' stored as empty strings. Only after that is a name requested; a cancelled InputBox returns
    ''' "", so the named grid filter is skipped, yet the settings are already stored and success is
    ''' still reported.
    ''' </summary>
    Private Sub cmdSaveFilterEinstellungen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFilterSave.Click

        Try
            Dim FilterName As String

            For Each citem As ComboBearbeiterItem In cmbCheckBearbeiter.Items
                If citem.IsSelected = True Then
                    TORTERIO.BLL.FMCommon.InsertFilterEinstellungen(m_datasource, "ProzessDokumente", "FilterEinstellung", "Bearbeiter", citem.Bearbeiter, DRARALIOSecurityProvider.CurrentUser.ID)
                End If
            Next

            TORTERIO.BLL.FMCommon.InsertFilterEinstellungen(m_datasource, "ProzessDokumente", "FilterEinstellung", "Alle", cmbCheck.CheckBoxItems(1).Checked, DRARALIOSecurityProvider.CurrentUser.ID)
            TORTERIO.BLL.FMCommon.InsertFilterEinstellungen(m_datasource, "ProzessDokumente", "FilterEinstellung", "Neu", cmbCheck.CheckBoxItems(2).Checked, DRARALIOSecurityProvider.CurrentUser.ID)
            TORTERIO.BLL.FMCommon.InsertFilterEinstellungen(m_datasource, "ProzessDokumente", "FilterEinstellung", "Bearbeitung", cmbCheck.CheckBoxItems(3).Checked, DRARALIOSecurityProvider.CurrentUser.ID)
            TORTERIO.BLL.FMCommon.InsertFilterEinstellungen(m_datasource, "ProzessDokumente", "FilterEinstellung", "Abgelaufen", cmbCheck.CheckBoxItems(4).Checked, DRARALIOSecurityProvider.CurrentUser.ID)
            TORTERIO.BLL.FMCommon.InsertFilterEinstellungen(m_datasource, "ProzessDokumente", "FilterEinstellung", "Gueltig", cmbCheck.CheckBoxItems(5).Checked, DRARALIOSecurityProvider.CurrentUser.ID)

            ' Compares against the resource placeholder so that the hint text is never saved as
            ' filter text.
            If DataGridFilterBox1.SetFiltertext <> My.Resources.strFilterBox Then
                TORTERIO.BLL.FMCommon.InsertFilterEinstellungen(m_datasource, "ProzessDokumente", "FilterEinstellung", "FiltertextBox", DataGridFilterBox1.SetFiltertext, DRARALIOSecurityProvider.CurrentUser.ID)
            Else
                TORTERIO.BLL.FMCommon.InsertFilterEinstellungen(m_datasource, "ProzessDokumente", "FilterEinstellung", "FiltertextBox", "", DRARALIOSecurityProvider.CurrentUser.ID)
            End If


            ' The "Bitte wählen" prompt entry counts as no contract type and is stored as "".
            If cbTyp.SelectedValue <> "Bitte wählen" Then
                TORTERIO.BLL.FMCommon.InsertFilterEinstellungen(m_datasource, "ProzessDokumente", "FilterEinstellung", "Vertragstyp", cbTyp.SelectedValue, DRARALIOSecurityProvider.CurrentUser.ID)
            Else
                TORTERIO.BLL.FMCommon.InsertFilterEinstellungen(m_datasource, "ProzessDokumente", "FilterEinstellung", "Vertragstyp", "", DRARALIOSecurityProvider.CurrentUser.ID)
            End If
            FilterName = InputBox("Bitte geben Sie einen Filternamen ein: ", "Filtername")
            If FilterName <> "" Then
                Dblayer.InsertFilterIntoSchema(m_datasource, FilterName, dgVertrag.FilterString, DRARALIOSecurityProvider.CurrentUser.ID)
            End If

            MsgBox("Speichern der Filtereinstellungen erfolgreich", MsgBoxStyle.Information)
        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(VertragMain), "Fehler beim Speichern der Einstellungen " & vbNewLine & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Applies the stored "filter" string of the chosen saved filter to the grid; cancelling the
    ''' picker changes nothing.
    ''' </summary>
    Private Sub btLoadFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLoadFilter.Click
        Try
            Dim row As DataRow = FilterAuswahl("Filter laden")
            If row IsNot Nothing Then dgVertrag.LoadFilter(row("filter").ToString)
        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(VertragMain), "Fehler beim Laden des Filters " & vbNewLine & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Puts the placeholder text back, clears the manual filter and the grid filter, and then
    ''' reloads the data.
    ''' </summary>
    Private Sub btUnloadFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btUnloadFilter.Click
        Try
            DataGridFilterBox1.SetFiltertext = My.Resources.strFilterBox
            DataGridFilterBox1.ManualFilter = ""
            dgVertrag.ClearFilter(True, Nothing)
            LoadDG(True)
        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(VertragMain), "Fehler beim Entfernen des Filters " & vbNewLine & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>The user picks one of his named filters (Dblayer.InsertFilterIntoSchema); Nothing if he cancels.</summary>
    Private Function FilterAuswahl(ByVal titel As String) As DataRow
        ' Lists the user's stored filters by name and filter string. After OK, the selected row is
        ' found by its id; the id is written straight into the Select expression, so it must be
        ' numeric, and FirstOrDefault yields Nothing if no row matches.
        Dim dt As DataTable = Dblayer.GetFilterSchemata(m_datasource, DRARALIOSecurityProvider.CurrentUser.ID)
        Dim sp As New TORTERIO.BLL.dtSpalten
        sp.AddNeueSpalte("colName", "Name", "name", 150, DataGridViewAutoSizeColumnMode.None)
        sp.AddNeueSpalte("colFilter", "Filter", "filter", 300, DataGridViewAutoSizeColumnMode.Fill)
        Dim f As New TORTERIO.BLL.FAuswahl(m_datasource, titel, My.Resources.PlugInIcon, "Gespeicherte Filter", dt, sp, "id")
        f.StartPosition = FormStartPosition.CenterParent
        If f.ShowDialog() <> DialogResult.OK Then Return Nothing
        Return dt.Select("id = " & f.AuswahlID).FirstOrDefault
    End Function

    ''' <summary>
    ''' Every checkbox change reloads the grid unless m_RejectEvents is True.
    ''' </summary>
    Private Sub cmbCheck_CheckBoxCheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCheck.CheckBoxCheckedChanged
        If m_RejectEvents = False Then
            LoadDG(True)
        End If
    End Sub

    ''' <summary>
    ''' The dialog opens with the current bounds and active flag. Only OK stores the new values,
    ''' colors the icon green while the filter is active and reloads; Cancel leaves everything
    ''' unchanged.
    ''' </summary>
    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        Try
            Dim dateform As New FFilterDate(m_FilterDatumAktiv)
            dateform.datVon.Value = m_DateFrom
            dateform.datTo.Value = m_DateTo
            If dateform.ShowDialog() = DialogResult.OK Then

                m_DateFrom = dateform.datVon.Value
                m_DateTo = dateform.datTo.Value
                m_FilterDatumAktiv = dateform.chkEnable.Checked

                If m_FilterDatumAktiv Then
                    PictureBox2.BackColor = Color.LightGreen
                Else
                    PictureBox2.BackColor = Color.Transparent
                End If

                ' Both bounds are cut to midnight, e.g. 14:30 becomes 00:00 of the same day, so
                ' the time of day picked in the dialog never shifts the filter.
                m_DateFrom = New Date(m_DateFrom.Year, m_DateFrom.Month, m_DateFrom.Day, 0, 0, 0)
                m_DateTo = New Date(m_DateTo.Year, m_DateTo.Month, m_DateTo.Day, 0, 0, 0)
                LoadDG(True)
            End If
        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(VertragMain), " " & vbNewLine & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Works like the date filter but for a price range. A non-numeric entry makes CDbl throw; the
    ''' error is shown and the grid is not reloaded.
    ''' </summary>
    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        Try
            Dim dateform As New FilterPreis(m_FilterPreisAktiv)
            dateform.tbPreisVon.Text = m_PreisFrom
            dateform.tbPreisBis.Text = m_PreisTo
            If dateform.ShowDialog() = DialogResult.OK Then


                m_PreisFrom = CDbl(dateform.tbPreisVon.Text)
                m_PreisTo = CDbl(dateform.tbPreisBis.Text)
                m_FilterPreisAktiv = dateform.chkEnable.Checked

                If m_FilterPreisAktiv Then
                    PictureBox3.BackColor = Color.LightGreen
                Else
                    PictureBox3.BackColor = Color.Transparent
                End If

                LoadDG(True)
            End If
        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(VertragMain), " " & vbNewLine & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the admin context menu 10 pixels right of and below the button's top-left corner.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        cmsVerwaltung.Show(sender, 10, 10)
    End Sub

    ''' <summary>
    ''' Shows the index admin dialog modally with the plug-in icon and disposes it after it closes.
    ''' </summary>
    Private Sub cmnuIndexverwaltung_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuIndexverwaltung.Click
        Dim frm As New FVerwaltungIndex(m_datasource)
        frm.StartPosition = FormStartPosition.CenterParent
        frm.Icon = System.Drawing.Icon.FromHandle(My.Resources.PlugInIcon.GetHicon)
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Lets the user pick a stored filter and deletes it by id after a yes/no confirmation;
    ''' cancelling at either step deletes nothing.
    ''' </summary>
    Private Sub cmnuMangeFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuMangeFilter.Click
        Try
            Dim row As DataRow = FilterAuswahl("Filter verwalten")
            If row IsNot Nothing AndAlso MsgBox("Soll der Filter """ & row("name") & """ gelöscht werden?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                Dblayer.DeleteFilterSchema(m_datasource, row("id"))
            End If
        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(VertragMain), "Fehler beim Verwalten der Filter " & vbNewLine & ex.Message, ex)
        End Try
    End Sub

End Class
