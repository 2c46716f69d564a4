' Builds and drives the two document views of a contract detail control: contract files under
' category 1360 and workflow 11, and general documents under category 1350 and workflow 10.
' Dblayer calls keyed by m_rkvid and m_VertragID fill the grids with DataTables. The trees group
' the same rows by keyword or document-type column, and each leaf keeps its DataRow in Tag. Radio
' buttons switch a SplitContainer between list and tree panels. Grid cell clicks open, move,
' unassign or save a document, and the add buttons open an FDoc dialog and reload the tabs when it
' returns OK.
Imports System.Windows.Forms
Imports TORTERIO
Imports TORTERIO.BLL
Imports TORTERIO.XMLStructure
Imports TORTERIO.PlugInLib
Imports System.IO
Partial Public Class ucVertragDetail
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Fills trv with a three-level tree for the documents pair 1350/10. The root is labelled after
    ''' the grouping, level 1 has one node per distinct value found for this contract, and level 2
    ''' holds the matching documents. The enum member name is also the DataTable column name, so
    ''' members must match the columns Dblayer returns. The levels matter because
    ''' trv_MouseDoubleClick opens only level-2 nodes.
    ''' </summary>
    Private Sub LoadTree(Unterscheidung As EnumUnterscheidungSchlagwoerter)

        Try
            ' Clearing first keeps repeated calls from stacking roots, because every later step
            ' addresses the root as Nodes(0).
            trv.Nodes.Clear()
            Dim dtRK = Dblayer.GetDistinctSchlagwoerter(m_ds, 1350, m_rkvid, 10, m_VertragID, Unterscheidung.ToString)
            If Unterscheidung = EnumUnterscheidungSchlagwoerter.Schlagwoerter Then
                trv.Nodes.Add("Schlagwörter")
            ElseIf Unterscheidung = EnumUnterscheidungSchlagwoerter.Schlagwoerter2 Then
                trv.Nodes.Add("Dokumentenart")
            End If
            ' The tree-wide index is the icon for any node that sets none, such as the root and
            ' the "keine Zuweisung" node below.
            trv.ImageIndex = 28
            trv.SelectedImageIndex = 28
            For Each row As DataRow In dtRK.Rows
                Dim tn = New TreeNode()
                tn.Text = row.Item(Unterscheidung.ToString).ToString
                tn.ImageIndex = 28
                tn.SelectedImageIndex = 28
                Dim dt_Doks As New DataTable()
                ' The group value goes into the first filter argument for keywords and into the
                ' second for document type, with the other left empty. Each group therefore holds
                ' only documents matching that value in the grouping column.
                If Unterscheidung = EnumUnterscheidungSchlagwoerter.Schlagwoerter Then
                    dt_Doks = Dblayer.GetDokumenteBySchlagwort(m_ds, 1350, m_rkvid, 10, m_VertragID, row.Item(Unterscheidung.ToString), "", False, False)
                ElseIf Unterscheidung = EnumUnterscheidungSchlagwoerter.Schlagwoerter2 Then
                    dt_Doks = Dblayer.GetDokumenteBySchlagwort(m_ds, 1350, m_rkvid, 10, m_VertragID, "", row.Item(Unterscheidung.ToString), False, False)
                End If
                LoadKnoten(dt_Doks, tn)
                trv.Nodes(0).Nodes.Add(tn)
            Next
            ' The catch-all node passes two empty filters and sets the first flag for keywords or
            ' the second for document type. Its label marks documents without an assignment in
            ' that column.
            Dim tnDef = New TreeNode
            tnDef.Text = "keine Zuweisung"
            Dim dt_ohneZuw As New DataTable()
            If Unterscheidung = EnumUnterscheidungSchlagwoerter.Schlagwoerter Then
                dt_ohneZuw = Dblayer.GetDokumenteBySchlagwort(m_ds, 1350, m_rkvid, 10, m_VertragID, "", "", True, False)
            ElseIf Unterscheidung = EnumUnterscheidungSchlagwoerter.Schlagwoerter2 Then
                dt_ohneZuw = Dblayer.GetDokumenteBySchlagwort(m_ds, 1350, m_rkvid, 10, m_VertragID, "", "", False, True)
            End If
            LoadKnoten(dt_ohneZuw, tnDef)
            trv.Nodes(0).Nodes.Add(tnDef)

            ' Only the root is expanded, so groups start collapsed.
            trv.Nodes(0).Expand()
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Befüllen des Baumes " & vbNewLine & ex.Message, ex)
        End Try

    End Sub
    ''' <summary>
    ''' Appends one leaf per document row to tnode with the label "date - name AZ:x". The DataRow
    ''' itself goes into Tag, so a later double-click can read docid without another query. An
    ''' exception stops the remaining rows, but leaves already added stay in place.
    ''' </summary>
    Private Sub LoadKnoten(dt_Doks As DataTable, ByRef tnode As TreeNode)

        Try

            For Each row As DataRow In dt_Doks.Rows
                Dim tnChild = New TreeNode
                Dim strText As String = ""

                ' The date is read as text with the day at positions 0-1, the month at 3-4 and the
                ' year at 6-9, then rearranged. For example, "DD.MM.YYYY" becomes "YYYY.MM.DD - ".
                ' A shorter value makes Substring throw, which ends the loop through the catch.
                If row("datum_vertrag").ToString <> String.Empty Then
                    strText &= row("datum_vertrag").substring(6, 4) & "." & row("datum_vertrag").substring(3, 2) & "." & row("datum_vertrag").substring(0, 2) & " - "
                Else
                    ' Null or empty dates turn into empty text through ToString and get this
                    ' placeholder instead.
                    strText += "kein Vertragsdatum - "
                End If
                strText += row("bezeichnung").ToString
                ' The file number is appended only when present, so otherwise the label ends with
                ' the name.
                If row("AZ").ToString <> String.Empty Then
                    strText += " AZ:" & row("AZ").ToString
                End If
                ' Leaf icon 27 sets documents apart from the group icon 28 used by the root and
                ' group nodes.
                tnChild.SelectedImageIndex = 27
                tnChild.ImageIndex = 27
                tnChild.Text = strText
                tnChild.Tag = row
                tnode.Nodes.Add(tnChild)

            Next

        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Befüllen der Knoten " & vbNewLine & ex.Message, ex)
        End Try
    End Sub
    ''' <summary>
    ''' GetNodeAt uses the click coordinates, so the node under the mouse is opened even if the
    ''' selection has not changed.
    ''' </summary>
    Private Sub trv_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles trv.MouseDoubleClick

        Try

            Dim selNode As TreeNode = trv.GetNodeAt(e.X, e.Y)
            ' Only level-2 leaves carry a DataRow in Tag. The root and group nodes have none, so
            ' they are skipped.
            If selNode IsNot Nothing AndAlso selNode.Level = 2 Then
                Dim dr = CType(selNode.Tag, DataRow)


                TORTERIO.BLL.Documents.DocumentHelper.OpenDocument(dr.Item("docid"), m_ds)
            End If
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler " & vbNewLine & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Shows Panel1 with the filter box and count label, and collapses Panel2. This handler does
    ''' not test Checked, so it also runs when the button is being unchecked. The tree handlers set
    ''' the panels again for their own view.
    ''' </summary>
    Private Sub radListenansicht_CheckedChanged(sender As Object, e As EventArgs) Handles radListenansicht.CheckedChanged

        SplitContainer1.Panel1Collapsed = False
        SplitContainer1.Panel2Collapsed = True
        lbAnzahl.Visible = True
        DataGridFilterBox1.Visible = True
    End Sub
    Private Sub radGrpSchlagwort_CheckedChanged(sender As Object, e As EventArgs) Handles radGrpSchlagwort.CheckedChanged
        If radGrpSchlagwort.Checked Then
            SplitContainer1.Panel1Collapsed = True
            SplitContainer1.Panel2Collapsed = False
            ' The tree is built from whatever dgDokumente currently holds, through
            ' ShowDocumentsAsTree rather than LoadTree. Filter and count are hidden because they
            ' are shown only with the list.
            ShowDocumentsAsTree(trv, dgDokumente.DataSource, EnumUnterscheidungSchlagwoerter.Schlagwoerter)
            DataGridFilterBox1.Visible = False

            lbAnzahl.Visible = False
        End If


    End Sub
    Private Sub radGrpSchlagwort2_CheckedChanged(sender As Object, e As EventArgs) Handles radGrpSchlagwort2.CheckedChanged
        If radGrpSchlagwort2.Checked Then
            SplitContainer1.Panel1Collapsed = True
            SplitContainer1.Panel2Collapsed = False
            ' Same as the keyword view, but grouped by the document-type column.
            ShowDocumentsAsTree(trv, dgDokumente.DataSource, EnumUnterscheidungSchlagwoerter.Schlagwoerter2)
            DataGridFilterBox1.Visible = False
            lbAnzahl.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Defines dgVertrag's columns by hand. dgVertrag_CellContentClick dispatches on
    ''' colBezeichnung, colVerschieben, colDeleteZuw and colDokDownload and reads colDocID. Renaming
    ''' one of these here breaks that action.
    ''' </summary>
    Private Sub LoadVertragStruktur()
        Try
            ' Bezeichnung is a link column, and clicking it opens the document in the click
            ' handler.
            VertragMain.AddLinkColumnToDG(dgVertrag, "colBezeichnung", "Bezeichnung", "bezeichnung", 250, DataGridViewAutoSizeColumnsMode.Fill, True, True, "", DataGridViewContentAlignment.NotSet)
            dgVertrag.Columns("colBezeichnung").SortMode = DataGridViewColumnSortMode.Automatic

            VertragMain.AddTextboxColumnToDG(dgVertrag, "colAZ", "AZ", "az", 100, 100, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.NotSet, Nothing)
            VertragMain.AddTextboxColumnToDG(dgVertrag, "colDatumVertrag", "Datum", "datum_vertrag", 80, 100, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.NotSet, Nothing)
            VertragMain.AddTextboxColumnToDG(dgVertrag, "colSchlagwortVertrag", "Schlagwörter", "Schlagwoerter", 80, 180, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.NotSet, Nothing)
            VertragMain.AddTextboxColumnToDG(dgVertrag, "colSchlagwort2Vertrag", "Dokumentenart", "Schlagwoerter2", 80, 180, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.NotSet, Nothing)
            VertragMain.AddTextboxColumnToDG(dgVertrag, "colDatumBeginn", "Datum Beginn", "datum_beginn", 80, 100, DataGridViewAutoSizeColumnsMode.None, True, False, "", DataGridViewContentAlignment.NotSet, Nothing)
            VertragMain.AddTextboxColumnToDG(dgVertrag, "colDatumEnde", "Datum Ende", "datum_ende", 80, 100, DataGridViewAutoSizeColumnsMode.None, True, False, "", DataGridViewContentAlignment.NotSet, Nothing)
            VertragMain.AddTextboxColumnToDG(dgVertrag, "colDatumErinnerung", "Datum Erinnerung", "datum_erinnerung", 80, 100, DataGridViewAutoSizeColumnsMode.None, True, False, "", DataGridViewContentAlignment.NotSet, Nothing)
            ' Verschieben-Column hinzufügen
            Dim colVerschieben As New DataGridViewImageColumn
            ' This image column has no bound field. Its fixed icon works as a button handled under
            ' colVerschieben.
            colVerschieben.Image = My.Resources.verschieben
            colVerschieben.Name = "colVerschieben"
            colVerschieben.Width = 40
            colVerschieben.HeaderText = ""
            colVerschieben.ToolTipText = "Verschieben des Vertrages zu den Dokumenten"
            dgVertrag.Columns.Add(colVerschieben)

            ' These bound columns carry ids and file data for each row. colDocID is the one the
            ' move action reads its docid from.
            VertragMain.AddTextboxColumnToDG(dgVertrag, "colAutoId", "autoid", "categoryid", 100, 10, DataGridViewAutoSizeColumnsMode.None, True, False, "", DataGridViewContentAlignment.NotSet, Nothing)
            VertragMain.AddTextboxColumnToDG(dgVertrag, "colPath", "Path", "Path", 100, 10, DataGridViewAutoSizeColumnsMode.None, True, False, "", DataGridViewContentAlignment.NotSet, Nothing)
            VertragMain.AddTextboxColumnToDG(dgVertrag, "colExt", "ext", "ext", 100, 10, DataGridViewAutoSizeColumnsMode.None, True, False, "", DataGridViewContentAlignment.NotSet, Nothing)
            VertragMain.AddTextboxColumnToDG(dgVertrag, "colName", "name", "name", 100, 10, DataGridViewAutoSizeColumnsMode.None, True, False, "", DataGridViewContentAlignment.NotSet, Nothing)
            VertragMain.AddTextboxColumnToDG(dgVertrag, "colDocID", "DocID", "docid", 100, 10, DataGridViewAutoSizeColumnsMode.None, True, False, "", DataGridViewContentAlignment.NotSet, Nothing)

            ' This icon is loaded here but used for the delete column added further down.
            Dim imgdeletezw = My.Resources.i_del
            ' Downloadcolumn hinzufügen
            Dim colDokDownload As New DataGridViewImageColumn
            colDokDownload.Image = My.Resources.Download
            colDokDownload.Name = "colDokDownload"
            colDokDownload.Width = 25
            colDokDownload.HeaderText = ""
            colDokDownload.ToolTipText = "Dokument auf dem Computer speichern"
            dgVertrag.Columns.Add(colDokDownload)

            ' Löschspalte hinzufügen
            BLL.FMCommon.AddImageColumnToDG(dgVertrag, "colDeleteZuw", imgdeletezw, 25, Nothing)

            ' The tooltip is set after the add call because the column only exists once
            ' AddImageColumnToDG has created it under this name.
            dgVertrag.Columns("colDeleteZuw").ToolTipText = "Löschen von einem zugewiesenen Dokument" & vbNewLine & "Es wird nur die Zuweisung gelöscht"

        Catch ex As Exception
            MsgBox("Fehler beim Erstellen der Struktur Vertrag. " & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub
    ''' <summary>
    ''' Loads contract files into dgVertrag and documents into dgDokumente, and writes the row
    ''' counts into the tab captions. For example, three contract rows give "Verträge (3)". The tree
    ''' views read dgDokumente.DataSource, so they show whatever this method last loaded.
    ''' </summary>
    Private Sub LoadDokumenteAndVertragDokumente()
        Try

            Dim dt_vertrag As DataTable = Dblayer.GetDokumente(m_ds, 1360, m_rkvid, 11, m_VertragID)
            dgVertrag.DataSource = dt_vertrag
            Dim dt_doks = Dblayer.GetDokumente(m_ds, 1350, m_rkvid, 10, m_VertragID)
            dgDokumente.DataSource = dt_doks

            TabVertraege.Text = "Verträge (" & dt_vertrag.Rows.Count & ")"
            TabDokumente.Text = "Dokumente (" & dt_doks.Rows.Count & ")"
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Laden der Verträge." & vbNewLine & ex.Message, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Adds contract files for pair 1360/11 bound to m_rkvid, and is refused when no rkvid is set.
    ''' </summary>
    Private Sub cmdAddVertrag_Click(sender As Object, e As EventArgs) Handles cmdAddVertrag.Click
        If m_rkvid <> String.Empty Then

            Dim oePolicyProj As DRARALIOSecurityPolicy
            Dim oePolicy As DRARALIOSecurityPolicy
            ' m_FromWI selects the "_DOX" policy names. Write access is granted when either the
            ' project-dependent or the general policy allows writing.
            If m_FromWI Then
                oePolicyProj = DRARALIOSecurityProvider.GetInheritedSecPolicyProjectDependend("ProzessDokumente_DOX", m_rkvid)
                oePolicy = DRARALIOSecurityProvider.GetInheritedSecPolicy("ProzessDokumente_DOX")
            Else
                oePolicyProj = DRARALIOSecurityProvider.GetInheritedSecPolicyProjectDependend("ProzessDokumente", m_rkvid)
                oePolicy = DRARALIOSecurityProvider.GetInheritedSecPolicy("ProzessDokumente")

            End If
            Dim fContainer = New BLL.DRARALIO.FDoc(m_ds, Me.m_PluginManager, 1360, 11, m_rkvid, oePolicyProj.AllowWrite Or oePolicy.AllowWrite)
            ' Each server setting falls back to the given default when the configuration lacks the
            ' key.
            fContainer.DocServerPath = PropertyService.Get("RKVView.Documents.DocServerPath", "L:\RKVView_Dokumente")
            fContainer.DocServerVerifyPath = PropertyService.Get("RKVView.Documents.DocServerVerifyPath", "L:\RKVView_Dokumente\Verify")
            fContainer.DocServerTimeOut = PropertyService.Get("RKVView.Documents.Timeout", 120)
            fContainer.DocServerUse = PropertyService.Get("RKVView.Documents.UseDocServer", True)
            fContainer.UseDatabaseForDocuments = m_UseDokumenteDB
            ' With the flag on, the dialog gets the keyword "Vertragstyp:" plus the contract type,
            ' and the definition is stored with a trailing semicolon. For example, type X gives
            ' "Vertragstyp:X" and "Vertragstyp:X;".
            If TORTERIO.PropertyService.Get(Of Boolean)("RKVView.Dokumente.SchlagwortAutomHinzufuegen", False) Then
                fContainer.AddSchlagwort = "Vertragstyp:" & m_dr.Item("Typ")
                Dblayer.InsertSchlagwortDef(m_ds, "Vertragstyp:" & m_dr.Item("typ") & ";", "Schlagwort")
            End If

            fContainer.ShowDialog()
            ' The tabs reload only when the dialog closed with OK, so a cancelled dialog leaves
            ' the grids as they were.
            If fContainer.DialogResult = DialogResult.OK Then

                LoadTabDokumenteAndVertrag()


            End If




            ' A form shown with ShowDialog is not disposed on close, so it is released here.
            fContainer.Dispose()
            fContainer = Nothing
        Else
            MsgBox("Zuweisung zu einer Liegenschaft fehlt! " & vbNewLine & "Bitte zuerst zuweisen", MsgBoxStyle.Exclamation)
        End If
    End Sub
    ''' <summary>
    ''' Adds general contract documents not tied to an rkvid. Where cmdAddVertrag passes m_rkvid,
    ''' this passes "PMDoc-" plus the contract id, for example "PMDoc-42". It also passes write
    ''' access True and a target folder.
    ''' </summary>
    Private Sub cmdAddVertragAllg_Click(sender As Object, e As EventArgs) Handles cmdAddVertragAllg.Click

        Try


            Dim pfad As String
            pfad = PropertyService.Get("RKVView.ProzessDokumente.PfadAllgemeineVertraege", "")

            ' Proceeds when a path is configured or database storage is on, and Or evaluates both
            ' conditions. With an empty path and the database on, Path.Combine yields just
            ' "VergabeDokumente_42" for contract 42.
            If pfad <> String.Empty Or PropertyService.Get(Of Boolean)("RKVView.Documents.UseDatabase", False) Then
                ' Each contract gets its own subfolder under the configured path, for example
                ' "<pfad>\VergabeDokumente_42".
                pfad = Path.Combine(pfad, "VergabeDokumente_" & Me.m_VertragID)

                Dim fContainer = New BLL.DRARALIO.FDoc(m_ds, Me.m_PluginManager, 1360, 11, String.Concat("PMDoc-", Me.m_VertragID.ToString), True, pfad)

                fContainer.DocServerPath = PropertyService.Get("RKVView.Documents.DocServerPath", "L:\RKVView_Dokumente")
                fContainer.DocServerVerifyPath = PropertyService.Get("RKVView.Documents.DocServerVerifyPath", "L:\RKVView_Dokumente\Verify")
                fContainer.DocServerTimeOut = PropertyService.Get("RKVView.Documents.Timeout", 120)
                fContainer.DocServerUse = PropertyService.Get("RKVView.Documents.UseDocServer", True)
                fContainer.UseDatabaseForDocuments = m_UseDokumenteDB


                ' Same automatic type keyword as in cmdAddVertrag_Click.
                If TORTERIO.PropertyService.Get(Of Boolean)("RKVView.Dokumente.SchlagwortAutomHinzufuegen", False) Then
                    fContainer.AddSchlagwort = "Vertragstyp:" & m_dr.Item("Typ")
                    Dblayer.InsertSchlagwortDef(m_ds, "Vertragstyp:" & m_dr.Item("typ") & ";", "Schlagwort")
                End If
                fContainer.ShowDialog()
                If fContainer.DialogResult = DialogResult.OK Then

                    LoadTabDokumenteAndVertrag()

                End If


                ' The modal form is disposed after use, as in cmdAddVertrag_Click.
                fContainer.Dispose()
                fContainer = Nothing

            Else
                ' Reached only when no path is configured and database storage is off.
                MsgBox("Für die Allgemeinen Dokumente ist kein Pfad im Configfile gesetzt", MsgBoxStyle.Information)
            End If


        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim  Hinzufügen der Verträge" & vbNewLine & ex.Message, ex)
        End Try


    End Sub

    ''' <summary>
    ''' Dispatches on the clicked column's name, and header clicks with index -1 are ignored.
    ''' DataBoundItem gives the DataRowView of the dt_vertrag row behind the grid row.
    ''' </summary>
    Private Sub dgVertrag_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgVertrag.CellContentClick
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            Dim dgvRow As DataGridViewRow = dgVertrag.Rows(e.RowIndex)
            Dim drv As DataRowView = dgvRow.DataBoundItem
            If dgVertrag.Columns(e.ColumnIndex).Name = "colBezeichnung" Then
                TORTERIO.BLL.Documents.DocumentHelper.OpenDocument(CType(drv("docid"), Integer), m_ds)
            ElseIf dgVertrag.Columns(e.ColumnIndex).Name = "colVerschieben" Then
                If MsgBox("Wollen Sie den Vertrag zu den Dokumenten verschieben?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                    ' For a "Doc" row the document's own category in t_doc_ext is rewritten to
                    ' 1350/10, which moves it from the contracts tab to the documents tab.
                    If drv("unterscheidung") = "Doc" Then
                        Dim sql As String = "update t_doc_ext set categoryid=" & 1350 & ",wid=" & 10 & " where docid=" & CInt(dgvRow.Cells("colDocID").Value)
                        m_ds.ExcecuteNonQuery(sql)
                        SpeichernDaten()


                    ElseIf drv("unterscheidung") = "Zuweisung" Then

                        'checken, ob das Dokument nicht schon zugewiesen wurde
                        Dim sqlcounter As String = "select * from t_pm_doc_zuw where " & " categoryid=" & 1350 & " and wid=" & 10 & " and docid=" & CInt(drv("docid")) & " and vertragsid=" & m_VertragID
                        ' A "Zuweisung" row is a link in t_pm_doc_zuw between the document and
                        ' this contract. The query first looks for the same docid and contract
                        ' under 1350/10, because moving would otherwise create a second identical
                        ' link. Other unterscheidung values do nothing.
                        Dim dtcounter As DataTable = m_ds.RunQuery(sqlcounter)
                        If dtcounter.Rows.Count = 0 Then
                            ' Restricting the update to 1360/11 moves only this contract's
                            ' contract-file link and leaves any other link of the document
                            ' untouched.
                            Dim sql As String = "update t_pm_doc_zuw set " & " categoryid=" & 1350 & ",wid=" & 10 & " where docid=" & CInt(dgvRow.Cells("colDocID").Value) & " and vertragsid=" & m_VertragID & " and categoryid=1360 and wid=11"
                            m_ds.ExcecuteNonQuery(sql)
                            SpeichernDaten()
                        Else
                            ' A link already exists in the target pair, so nothing is changed.
                            MsgBox("Dokument kann nicht verschoben werden, weil es der anderen Kategorie bereits zugewiesen wurde", MsgBoxStyle.Information)
                        End If

                    End If
                End If
            ElseIf dgVertrag.Columns(e.ColumnIndex).Name = "colDeleteZuw" Then

                If MsgBox("Wollen Sie das zugewiesene Dokument wirklich entfernen?" & vbNewLine & "Es wird nur die Zuweisung gelöscht(NICHT das Dokument)", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                    ' Removes only the link, keyed by the contract's autoid, the docid and pair
                    ' 1360/11. The grid reloads only when the call reports success.
                    If FMDocuments.DeleteDocumentToVertrag(m_ds, m_dr.Item("autoid"), drv.Item("docid"), 1360, 11) Then
                        LoadTabDokumenteAndVertrag()
                    End If
                End If

            ElseIf dgVertrag.Columns(e.ColumnIndex).Name = "colDokDownload" Then
                If MsgBox("Wollen Sie das Dokument auf dem Computer speichern?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Dim Activedocids = New List(Of Integer)
                    ' The single docid is wrapped in a list because SaveDocument takes a list of
                    ' ids.
                    Activedocids.Add(CType(drv("docid"), Integer))
                    TORTERIO.BLL.Documents.DocumentHelper.SaveDocument(m_ds, Activedocids)
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Both trees use LoadKnoten for their leaves, so a change to the leaf label or Tag content
    ''' affects both trees.
    ''' </summary>
    Private Sub LoadTreeVertrag(Unterscheidung As EnumUnterscheidungSchlagwoerter)

        Try
            trvVertrag.Nodes.Clear()
            ' Same layout as LoadTree, but it fills trvVertrag from the contract-file pair 1360
            ' and 11.
            Dim dtRK = Dblayer.GetDistinctSchlagwoerter(m_ds, 1360, m_rkvid, 11, m_VertragID, Unterscheidung.ToString)
            If Unterscheidung = EnumUnterscheidungSchlagwoerter.Schlagwoerter Then
                trvVertrag.Nodes.Add("Schlagwörter")
            ElseIf Unterscheidung = EnumUnterscheidungSchlagwoerter.Schlagwoerter2 Then
                trvVertrag.Nodes.Add("Dokumentenart")
            End If
            trvVertrag.ImageIndex = 28
            trvVertrag.SelectedImageIndex = 28
            For Each row As DataRow In dtRK.Rows
                Dim tn = New TreeNode()
                tn.Text = row.Item(Unterscheidung.ToString).ToString
                tn.ImageIndex = 28
                tn.SelectedImageIndex = 28
                Dim dt_Doks As New DataTable()
                If Unterscheidung = EnumUnterscheidungSchlagwoerter.Schlagwoerter Then
                    dt_Doks = Dblayer.GetDokumenteBySchlagwort(m_ds, 1360, m_rkvid, 11, m_VertragID, row.Item(Unterscheidung.ToString), "", False, False)
                ElseIf Unterscheidung = EnumUnterscheidungSchlagwoerter.Schlagwoerter2 Then
                    dt_Doks = Dblayer.GetDokumenteBySchlagwort(m_ds, 1360, m_rkvid, 11, m_VertragID, "", row.Item(Unterscheidung.ToString), False, False)
                End If
                LoadKnoten(dt_Doks, tn)
                trvVertrag.Nodes(0).Nodes.Add(tn)
            Next
            Dim tnDef = New TreeNode
            tnDef.Text = "keine Zuweisung"
            ' Unlike LoadTree, the icon is set explicitly here, with the same result as the
            ' tree-wide default.
            tnDef.ImageIndex = 28
            tnDef.SelectedImageIndex = 28
            Dim dt_ohneZuw As New DataTable()
            If Unterscheidung = EnumUnterscheidungSchlagwoerter.Schlagwoerter Then
                ' The flags work as in LoadTree: the first for keywords and the second for
                ' document type, with both filters empty.
                dt_ohneZuw = Dblayer.GetDokumenteBySchlagwort(m_ds, 1360, m_rkvid, 11, m_VertragID, "", "", True, False)
            ElseIf Unterscheidung = EnumUnterscheidungSchlagwoerter.Schlagwoerter2 Then
                dt_ohneZuw = Dblayer.GetDokumenteBySchlagwort(m_ds, 1360, m_rkvid, 11, m_VertragID, "", "", False, True)
            End If
            LoadKnoten(dt_ohneZuw, tnDef)
            trvVertrag.Nodes(0).Nodes.Add(tnDef)

            ' Only the root is expanded, so groups start collapsed as in the documents tree.
            trvVertrag.Nodes(0).Expand()
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Befüllen des Baumes " & vbNewLine & ex.Message, ex)
        End Try

    End Sub

End Class
