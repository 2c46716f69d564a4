' Drives the documents tab of the contract detail control, plus saving and adding contact persons
' for the selected contractor. The document grid gets its columns from LoadDokumentStruktur, and
' the click, formatting and header-click handlers find those columns by name.
' LoadTabDokumenteAndVertrag is the common refresh path after the add dialogs or a delete. It
' reloads both document lists and rebuilds whichever of them is shown as a tree, grouped by
' semicolon-separated keyword lists. Database access goes through the shared m_ds, and the shared
' m_VertragID, m_dr and m_rkvid identify the current contract and property.
Imports System.Collections.Generic
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.Linq

Imports TORTERIO
Imports TORTERIO.XMLStructure
Imports TORTERIO.PlugInLib

Imports TORTERIO.BLL.DRARALIO
Imports TORTERIO.BLL.MA

Partial Public Class ucVertragDetail
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Writes back only rows in the Modified state; added, deleted and unchanged rows are skipped
    ''' here. Every row is saved with the contractor currently selected in the combo box and the
    ''' current contract id. Any exception is shown through LogHandler and swallowed, so the caller
    ''' carries on.
    ''' </summary>
    Private Sub SaveAnsprechpartner()
        Try
            ' The table may not be loaded yet, in which case there is nothing to save.
            If m_dtAuftragnehmer Is Nothing = False Then

                For Each dr As DataRow In m_dtAuftragnehmer.Rows
                    Select Case dr.RowState
                        Case DataRowState.Modified
                            ' Without a selected contractor, CInt gives firm id 0.
                            Dblayer.UpdateAnsprechpartner(m_ds, dr, CInt(cbAuftragnehmer.SelectedValue), m_VertragID)
                    End Select
                Next
            End If
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Speichern der Ansprechpartner" & vbNewLine & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the add dialog modally for the selected contractor, then reloads the contractor grid
    ''' whatever the dialog result was.
    ''' </summary>
    Private Sub cmdAddAnsprchpartner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddAnsprchpartner.Click
        Try

            Dim frm As New FAddAnsprechpartner(m_ds, CInt(cbAuftragnehmer.SelectedValue))
            frm.StartPosition = FormStartPosition.CenterParent
            ' The dialog's icon is built from a handle of the plug-in icon bitmap resource.
            frm.Icon = Drawing.Icon.FromHandle(My.Resources.PlugInIcon.GetHicon)
            frm.ShowDialog()
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
            ' explicitly here.
            frm.Dispose()

            LoadDGAuftragnehmer()

        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Hinzufügen der Ansprechpartner" & vbNewLine & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the data first. Only the views not set to list mode are then rebuilt as trees, from
    ''' the grid's current data source.
    ''' </summary>
    Public Sub LoadTabDokumenteAndVertrag()
        LoadDokumenteAndVertragDokumente()
        If Not radListenansicht.Checked Then
            ' The enum value chosen by the radio button is also the name of the column that
            ' ShowDocumentsAsTree reads the keywords from. The grid's DataSource must be a
            ' DataTable at this point for the cast to succeed.
            ShowDocumentsAsTree(trv, CType(dgDokumente.DataSource, DataTable), If(radGrpSchlagwort.Checked = True, EnumUnterscheidungSchlagwoerter.Schlagwoerter, EnumUnterscheidungSchlagwoerter.Schlagwoerter2))
        End If
        If Not radListenansichtVertrag.Checked Then
            ShowDocumentsAsTree(trvVertrag, CType(dgVertrag.DataSource, DataTable), If(radGrpSchlagwoerterVertrag.Checked = True, EnumUnterscheidungSchlagwoerter.Schlagwoerter, EnumUnterscheidungSchlagwoerter.Schlagwoerter2))
        End If
    End Sub

    Private Sub LoadDokumentStruktur()
        Try
            ' The event handlers in this class look columns up by the names given here
            ' (colBezeichnung, colVerschieben, colDocID, colDeleteZuw, colDokDownload and the date
            ' columns). Renaming one means changing those lookups too. The fourth argument is the
            ' data property each column is bound to.
            VertragMain.AddLinkColumnToDG(dgDokumente, "colBezeichnung", "Bezeichnung", "bezeichnung", 250, DataGridViewAutoSizeColumnsMode.Fill, True, True, "", Nothing)
            ' Only this column sorts automatically; the date columns are sorted by hand in
            ' dgDokumente_ColumnHeaderMouseClick.
            dgDokumente.Columns("colBezeichnung").SortMode = DataGridViewColumnSortMode.Automatic

            VertragMain.AddTextboxColumnToDG(dgDokumente, "colAZ", "AZ", "az", 100, 100, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.NotSet, Nothing)
            VertragMain.AddTextboxColumnToDG(dgDokumente, "colDatumVertrag", "Datum", "datum_vertrag", 80, 100, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.NotSet, Nothing)

            VertragMain.AddTextboxColumnToDG(dgDokumente, "colSchlagwort", "Schlagwörter", "Schlagwoerter", 80, 180, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.NotSet, Nothing)
            VertragMain.AddTextboxColumnToDG(dgDokumente, "colSchlagwort2", "Dokumentenart", "Schlagwoerter2", 80, 180, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.NotSet, Nothing)
            VertragMain.AddTextboxColumnToDG(dgDokumente, "colDatumBeginn", "Datum Beginn", "datum_beginn", 80, 100, DataGridViewAutoSizeColumnsMode.None, True, False, "", DataGridViewContentAlignment.NotSet, Nothing)
            VertragMain.AddTextboxColumnToDG(dgDokumente, "colDatumEnde", "Datum Ende", "datum_ende", 80, 100, DataGridViewAutoSizeColumnsMode.None, True, False, "", DataGridViewContentAlignment.NotSet, Nothing)
            VertragMain.AddTextboxColumnToDG(dgDokumente, "colDatumErinnerung", "Datum Erinnerung", "datum_erinnerung", 80, 100, DataGridViewAutoSizeColumnsMode.None, True, False, "", DataGridViewContentAlignment.NotSet, Nothing)

            ' An unbound image column, so every row shows the same move icon; clicks on it are
            ' handled in dgDokumente_CellContentClick.
            Dim colVerschieben As New DataGridViewImageColumn
            colVerschieben.Image = My.Resources.verschieben
            colVerschieben.Name = "colVerschieben"
            colVerschieben.Width = 40
            colVerschieben.HeaderText = ""
            colVerschieben.ToolTipText = "Verschieben des Dokumentes zu den Verträgen"
            dgDokumente.Columns.Add(colVerschieben)

            VertragMain.AddTextboxColumnToDG(dgDokumente, "colAutoId", "autoid", "categoryid", 100, 10, DataGridViewAutoSizeColumnsMode.None, True, False, "", DataGridViewContentAlignment.NotSet, Nothing)
            VertragMain.AddTextboxColumnToDG(dgDokumente, "colPath", "Path", "Path", 100, 10, DataGridViewAutoSizeColumnsMode.None, True, False, "", DataGridViewContentAlignment.NotSet, Nothing)
            VertragMain.AddTextboxColumnToDG(dgDokumente, "colExt", "ext", "ext", 100, 10, DataGridViewAutoSizeColumnsMode.None, True, False, "", DataGridViewContentAlignment.NotSet, Nothing)
            VertragMain.AddTextboxColumnToDG(dgDokumente, "colName", "name", "name", 100, 10, DataGridViewAutoSizeColumnsMode.None, True, False, "", DataGridViewContentAlignment.NotSet, Nothing)
            ' Bound to "docid"; the move handler reads the id through this cell's value.
            VertragMain.AddTextboxColumnToDG(dgDokumente, "colDocID", "DocID", "docid", 100, 10, DataGridViewAutoSizeColumnsMode.None, True, False, "", DataGridViewContentAlignment.NotSet, Nothing)

            Dim colDokDownload As New DataGridViewImageColumn
            colDokDownload.Image = My.Resources.Download
            colDokDownload.Name = "colDokDownload"
            colDokDownload.Width = 25
            colDokDownload.HeaderText = ""
            colDokDownload.ToolTipText = "Dokument auf dem Computer speichern"
            dgDokumente.Columns.Add(colDokDownload)

            ' For rows that are not assignments, CellFormatting replaces this column's icon with a
            ' blank image.
            TORTERIO.BLL.FMCommon.AddImageColumnToDG(dgDokumente, "colDeleteZuw", My.Resources.i_del, 25, Nothing)
            dgDokumente.Columns("colDeleteZuw").ToolTipText = "Löschen von einem zugewiesenen Dokument" & vbNewLine & "Es wird nur die Zuweisung gelöscht"

        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Erstellen der Struktur" & vbNewLine & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Adding requires a property assignment (m_rkvid); without one only a message is shown. Write
    ''' access is granted when either the project-dependent policy or the general policy allows
    ''' writing. The dialog is opened with category 1350 and 10, the same pair the move and delete
    ''' handlers treat as this grid's source.
    ''' </summary>
    Private Sub cmdAddDokument_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddDokument.Click
        If m_rkvid <> String.Empty Then
            Dim sp As DRARALIO.DRARALIOSecurityPolicy

            Dim spAllgemein As DRARALIO.DRARALIOSecurityPolicy

            ' m_FromWI selects the "_DOX" variants of both policy names.
            If m_FromWI = True Then
                sp = DRARALIO.DRARALIOSecurityProvider.GetInheritedSecPolicyProjectDependend("ProzessDokumente_DOX", m_rkvid)
                spAllgemein = DRARALIO.DRARALIOSecurityProvider.GetInheritedSecPolicy("ProzessDokumente_DOX")
            Else
                sp = DRARALIO.DRARALIOSecurityProvider.GetInheritedSecPolicyProjectDependend("ProzessDokumente", m_rkvid)
                spAllgemein = DRARALIO.DRARALIOSecurityProvider.GetInheritedSecPolicy("ProzessDokumente")
            End If

            Dim frm As New FDoc(m_ds, m_PluginManager, 1350, 10, m_rkvid, sp.AllowWrite Or spAllgemein.AllowWrite)

            ' Document server settings come from PropertyService, and the given defaults apply
            ' when a key is not set.
            frm.DocServerPath = PropertyService.Get(Of String)("RKVView.Documents.DocServerPath", "L:\RKVView_Dokumente")
            frm.DocServerVerifyPath = PropertyService.Get(Of String)("RKVView.Documents.DocServerVerifyPath", "L:\RKVView_Dokumente\Verify")
            frm.DocServerTimeOut = PropertyService.Get(Of Integer)("RKVView.Documents.Timeout", 120)
            frm.DocServerUse = PropertyService.Get(Of Boolean)("RKVView.Documents.UseDocServer", True)
            frm.UseDatabaseForDocuments = m_UseDokumenteDB

            ' When the option is on, the contract type is preset as a keyword for the new
            ' document. Its definition is stored with a trailing ";", which is the separator
            ' ShowDocumentsAsTree splits on.
            If PropertyService.Get(Of Boolean)("RKVView.Dokumente.SchlagwortAutomHinzufuegen", False) = True Then
                frm.AddSchlagwort = "Vertragstyp:" & m_dr.Item("Typ")
                Dblayer.InsertSchlagwortDef(m_ds, "Vertragstyp:" & m_dr.Item("typ") & ";", "Schlagwort")
            End If

            frm.ShowDialog()
            ' The tab is reloaded only when the dialog ends with OK.
            If frm.DialogResult = Windows.Forms.DialogResult.OK Then
                LoadTabDokumenteAndVertrag()
            End If
            frm.Dispose()
            frm = Nothing
        Else
            MsgBox("Zuweisung zu einer Liegenschaft fehlt! " & vbNewLine & "Bitte zuerst zuweisen", MsgBoxStyle.Exclamation)
        End If

    End Sub

    ''' <summary>
    ''' Opens the add dialog for general documents under the key "PMDoc-" plus the contract id,
    ''' always with write access. A configured base path or the database setting must be present.
    ''' </summary>
    Private Sub cmdDocAddAllg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDocAddAllg.Click
        Try
            Dim PfadAllgemein As String = PropertyService.Get(Of String)("RKVView.ProzessDokumente.PfadAllgemeineVertraege", "")

            ' This checks the "RKVView.Documents.UseDatabase" property, not m_UseDokumenteDB. For
            ' example, with the path empty, database mode on and contract id 42, Path.Combine
            ' returns just "VergabeDokumente_42".
            If PfadAllgemein <> String.Empty Or PropertyService.Get(Of Boolean)("RKVView.Documents.UseDatabase", False) = True Then
                PfadAllgemein = System.IO.Path.Combine(PfadAllgemein, "VergabeDokumente_" & m_VertragID)
                Dim frm As New FDoc(m_ds, m_PluginManager, 1350, 10, "PMDoc-" & m_VertragID.ToString, True, PfadAllgemein)
                frm.DocServerPath = PropertyService.Get(Of String)("RKVView.Documents.DocServerPath", "L:\RKVView_Dokumente")
                frm.DocServerVerifyPath = PropertyService.Get(Of String)("RKVView.Documents.DocServerVerifyPath", "L:\RKVView_Dokumente\Verify")
                frm.DocServerTimeOut = PropertyService.Get(Of Integer)("RKVView.Documents.Timeout", 120)
                frm.DocServerUse = PropertyService.Get(Of Boolean)("RKVView.Documents.UseDocServer", True)
                frm.UseDatabaseForDocuments = m_UseDokumenteDB
                If PropertyService.Get(Of Boolean)("RKVView.Dokumente.SchlagwortAutomHinzufuegen", False) = True Then
                    frm.AddSchlagwort = "Vertragstyp:" & m_dr.Item("Typ")
                    Dblayer.InsertSchlagwortDef(m_ds, "Vertragstyp:" & m_dr.Item("typ") & ";", "Schlagwort")
                End If
                frm.ShowDialog()
                If frm.DialogResult = Windows.Forms.DialogResult.OK Then
                    LoadTabDokumenteAndVertrag()
                End If
                frm.Dispose()
                frm = Nothing
            Else
                MsgBox("Für die Allgemeinen Dokumente ist kein Pfad im Configfile gesetzt", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Hinzufügen der Dokumente" & vbNewLine & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Ignores clicks on the header row and row header (index -1). The column's name then decides
    ''' the action: open, move, remove assignment, or download.
    ''' </summary>
    Private Sub dgDokumente_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgDokumente.CellContentClick
        If e.RowIndex >= 0 Then
            If e.ColumnIndex >= 0 Then
                Dim dr As DataGridViewRow = dgDokumente.Rows(e.RowIndex)
                Dim drV As DataRowView = CType(dr.DataBoundItem, DataRowView)
                If dgDokumente.Columns(e.ColumnIndex).Name = "colBezeichnung" Then

                    TORTERIO.BLL.Documents.DocumentHelper.OpenDocument(CInt(drV("docid")), m_ds)
                ElseIf dgDokumente.Columns(e.ColumnIndex).Name = "colVerschieben" Then
                    If MsgBox("Wollen Sie das Dokument zu den Verträgen verschieben?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                        ' "Doc" rows are moved by changing the document's own category and wid.
                        ' "Zuweisung" rows are moved by changing only their assignment record for
                        ' this contract. Rows with any other value are left unchanged.
                        If drV("unterscheidung") = "Doc" Then

                            ' The id comes from the colDocID cell, which is bound to the same
                            ' "docid" field that drV reads.
                            Dim strSQL As String = "update t_doc_ext set categoryid=" & 1360 & ",wid=" & 11 & " where docid=" & CInt(dr.Cells("colDocID").Value)
                            m_ds.ExcecuteNonQuery(strSQL)
                            SpeichernDaten()
                        ElseIf drV("unterscheidung") = "Zuweisung" Then
                            ' Checks that the document is not already assigned to this contract under 1360/11.
                            ' Moving it anyway would leave two assignments of the same document in
                            ' that category.
                            Dim strSql As String = "select * from t_pm_doc_zuw where  categoryid=" & 1360 & " and wid=" & 11 & " and docid=" & CInt(drV("docid")) & " and vertragsid=" & m_VertragID
                            Dim dt As DataTable = m_ds.RunQuery(strSql)
                            If dt.Rows.Count = 0 Then
                                ' Only the assignment still in category 1350 with wid 10 for this
                                ' contract is changed, so running the move a second time finds no
                                ' row to update.
                                strSql = "update t_pm_doc_zuw  set categoryid=" & 1360 & ",wid=" & 11 & " where docid=" & CInt(dr.Cells("colDocID").Value) & " and vertragsid=" & m_VertragID & " and categoryid=1350 and wid=10"
                                m_ds.ExcecuteNonQuery(strSql)
                                SpeichernDaten()
                            Else
                                MsgBox("Dokument kann nicht verschoben werden, weil es der anderen Kategorie bereits zugewiesen wurde", MsgBoxStyle.Information)

                            End If

                        End If
                    End If

                ElseIf dgDokumente.Columns(e.ColumnIndex).Name = "colDeleteZuw" Then

                    ' Removes the assignment for the contract's autoid, passed with the same
                    ' 1350/10 pair. The tab is reloaded only when the call returns True.
                    If MsgBox("Wollen Sie das zugewiesene Dokument wirklich entfernen?" & vbNewLine & "Es wird nur die Zuweisung gelöscht(NICHT das Dokument)", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                        If TORTERIO.BLL.FMDocuments.DeleteDocumentToVertrag(m_ds, CInt(m_dr("autoid")), CStr(drV("docid")), 1350, 10) = True Then
                            LoadTabDokumenteAndVertrag()
                        End If
                    End If
                ElseIf dgDokumente.Columns(e.ColumnIndex).Name = "colDokDownload" Then
                    ' SaveDocument takes a list of ids; here it holds just the clicked document.
                    If MsgBox("Wollen Sie das Dokument auf dem Computer speichern?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                        Dim list As New List(Of Integer)
                        list.Add(CInt(drV("docid")))
                        TORTERIO.BLL.Documents.DocumentHelper.SaveDocument(m_ds, list)
                    End If
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs for every cell as it is painted, so it only swaps values and tooltips and does no
    ''' database work.
    ''' </summary>
    Private Sub dgDokumente_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgDokumente.CellFormatting
        Try
            ' "Doc" rows are not assignments, so their remove icon is replaced with a blank image.
            ' Assignment rows get the tooltip on the cell itself.
            If dgDokumente.Columns(e.ColumnIndex).Name = "colDeleteZuw" Then

                Dim drV As DataRowView = CType(dgDokumente.Rows(e.RowIndex).DataBoundItem, DataRowView)
                If drV("Unterscheidung") = "Doc" Then
                    e.Value = My.Resources.blank_gif
                Else
                    Dim cell As DataGridViewImageCell = CType(dgDokumente.Rows(e.RowIndex).Cells(e.ColumnIndex), DataGridViewImageCell)
                    cell.ToolTipText = "Löschen von einem zugewiesenen Dokument" & vbNewLine & "Es wird nur die Zuweisung gelöscht"
                End If

            ElseIf dgDokumente.Columns(e.ColumnIndex).Name = "colVerschieben" Then

                Dim cell As DataGridViewImageCell = CType(dgDokumente.Rows(e.RowIndex).Cells(e.ColumnIndex), DataGridViewImageCell)
                cell.ToolTipText = "Verschieben des Dokumentes zu den Verträgen"

            End If
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler " & vbNewLine & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Date columns are sorted on the separate columns DTBeginnSort, DTEndeSort, DTVertragSort and
    ''' DTErinnerungSort, which are not shown in the grid. Those columns must exist in the data;
    ''' otherwise DataView.Sort throws, and the error is logged. Each column has its own flag that
    ''' flips on every click. For example, if the flag starts False, the first click sorts ascending
    ''' and sets it True, and the next click sorts descending.
    ''' </summary>
    Private Sub dgDokumente_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgDokumente.ColumnHeaderMouseClick
        Try
            Dim dv As New DataView
            ' A grid bound to a DataTable displays its DefaultView, so sorting that view reorders
            ' the grid.
            If dgDokumente.DataSource.GetType().ToString() = "System.Data.DataView" Then
                dv = CType(dgDokumente.DataSource, DataView)
            Else
                Dim dt As DataTable = CType(dgDokumente.DataSource, DataTable)
                dv = dt.DefaultView
            End If
            If dgDokumente.Columns(e.ColumnIndex).Name = "colDatumBeginn" Then
                If m_sortDTBeginnAsc = True Then
                    dv.Sort = "DTBeginnSort desc"
                    m_sortDTBeginnAsc = False
                Else
                    dv.Sort = "DTBeginnSort asc"
                    m_sortDTBeginnAsc = True
                End If
            ElseIf dgDokumente.Columns(e.ColumnIndex).Name = "colDatumEnde" Then
                If m_sortDTEndeAsc = True Then
                    dv.Sort = "DTEndeSort desc"
                    m_sortDTEndeAsc = False
                Else
                    dv.Sort = "DTEndeSort asc"
                    m_sortDTEndeAsc = True
                End If
            ElseIf dgDokumente.Columns(e.ColumnIndex).Name = "colDatumVertrag" Then
                If m_sortDTVertragAsc = True Then
                    dv.Sort = "DTVertragSort desc"
                    m_sortDTVertragAsc = False
                Else
                    dv.Sort = "DTVertragSort asc"
                    m_sortDTVertragAsc = True
                End If
            ElseIf dgDokumente.Columns(e.ColumnIndex).Name = "colDatumErinnerung" Then
                If m_sortDTErinnerungAsc = True Then
                    dv.Sort = "DTErinnerungSort desc"
                    m_sortDTErinnerungAsc = False
                Else
                    dv.Sort = "DTErinnerungSort asc"
                    m_sortDTErinnerungAsc = True
                End If
            End If

        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler bei der Sortierung " & vbNewLine & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the tree from scratch. The root is labelled after the keyword kind, and byTag's
    ''' name is the column read from each row.
    ''' </summary>
    Private Sub ShowDocumentsAsTree(ByVal treeView As TreeView, ByVal dtDocs As DataTable, ByVal byTag As EnumUnterscheidungSchlagwoerter)

        treeView.Nodes.Clear()
        Dim rootNode As TreeNode = Nothing
        If byTag = EnumUnterscheidungSchlagwoerter.Schlagwoerter Then
            rootNode = treeView.Nodes.Add("Schlagwörter")
        ElseIf byTag = EnumUnterscheidungSchlagwoerter.Schlagwoerter2 Then
            rootNode = treeView.Nodes.Add("Dokumentenart")
        End If
        treeView.ImageIndex = 28
        treeView.SelectedImageIndex = 28

        ' Rows with no keywords collect under this node, which is added after all keyword nodes.
        Dim nodeOhneZuweisung As New TreeNode
        nodeOhneZuweisung.Text = "keine Zuweisung"

        For Each o As Object In dtDocs.Rows
            Dim tags As String = o(byTag.ToString()).ToString()
            If tags = String.Empty Then
                nodeOhneZuweisung.Nodes.Add(CreateDocNodeFromRow(CType(o, DataRow)))
            Else
                ' Empty pieces are dropped, so "A;B;" yields the keywords "A" and "B". A document
                ' with several keywords appears once under each of them, each time as its own
                ' node.
                For Each key As String In tags.Split(";".ToCharArray(), StringSplitOptions.RemoveEmptyEntries)
                    Dim tagNode As TreeNode
                    ' Keyword nodes are found by their Name, so each keyword gets one node.
                    ' Keyword nodes appear in the order their keyword is first met.
                    If rootNode.Nodes.ContainsKey(key) Then
                        tagNode = rootNode.Nodes(key)
                    Else
                        tagNode = New TreeNode
                        tagNode.Name = key
                        tagNode.Text = key
                        tagNode.ImageIndex = 28
                        tagNode.SelectedImageIndex = 28
                        rootNode.Nodes.Add(tagNode)

                    End If

                    tagNode.Nodes.Add(CreateDocNodeFromRow(CType(o, DataRow)))
                Next
            End If
        Next

        rootNode.Nodes.Add(nodeOhneZuweisung)

        rootNode.Expand()
    End Sub

    ''' <summary>
    ''' Builds the node label as contract date, title and, when present, " AZ:" plus the file
    ''' number. The row itself is kept in Tag so it can be recovered from the node.
    ''' </summary>
    Private Function CreateDocNodeFromRow(ByVal dr As DataRow) As TreeNode
        Dim node As New TreeNode
        Dim text As String = ""

        ' Assumes the date text is shaped DD.MM.YYYY, with at least ten characters, and reorders
        ' it by substring positions, so DD.MM.YYYY becomes YYYY.MM.DD. An empty date gives "kein
        ' Vertragsdatum - ".
        If dr("datum_vertrag").ToString <> String.Empty Then
            text = text & dr("datum_vertrag").substring(6, 4) & "." & dr("datum_vertrag").substring(3, 2) & "." & dr("datum_vertrag").substring(0, 2) & " - "
        Else
            text &= "kein Vertragsdatum - "
        End If

        text &= dr("bezeichnung").ToString
        If dr("AZ").ToString <> String.Empty Then
            text &= " AZ:" & dr("AZ").ToString
        End If

        node.SelectedImageIndex = 27
        node.ImageIndex = 27
        node.Text = text
        node.Tag = dr

        Return node
    End Function


End Class
