' Maintains price types through a grid: the types and the list of their kinds are read from the
' data source, and each type is shown with an editable name, a kind combo bound to the kinds table
' and a delete button. New entries and edits stay in the in-memory table until Save writes added
' rows as inserts and modified rows as updates, then reloads. Deletion is written immediately
' after confirmation.
Imports TORTERIO
Imports TORTERIO.XMLStructure

Public Class FAddPreishistorie
    Private m_ds As TORTERIODataSource
    Private m_dtPreishistorien As DataTable
    Private m_PreistypArten As DataTable

    Sub New(ByVal ds As TORTERIODataSource)
        InitializeComponent()
        m_ds = ds
        dgPreishistorien.AutoGenerateColumns = False
        ' LoadCombo must run before LoadStruktur, because the Art combo column binds to
        ' m_PreistypArten and would otherwise receive Nothing.
        LoadCombo()
        LoadStruktur()
        LoadDaten()
        btnSpeichern.Enabled = False
    End Sub

    Private Sub LoadStruktur()
        dgPreishistorien.Columns.Clear()
        VertragMain.AddTextboxColumnToDG(dgPreishistorien, "colName", "Name", "Name", 50, 150, DataGridViewAutoSizeColumnsMode.Fill, False, True, "", DataGridViewContentAlignment.NotSet, Nothing)
        VertragMain.AddCmbBoxColumnToDG(dgPreishistorien, "colArtID", "Art", "ArtID", 150, m_PreistypArten, "Name", "ID", DataGridViewAutoSizeColumnsMode.None, False, True, "", DataGridViewContentAlignment.NotSet)
        VertragMain.AddDeleteColumn(dgPreishistorien)
        dgPreishistorien.Columns("colDelete").Width = 50
    End Sub
    Private Sub LoadDaten()
        m_dtPreishistorien = Dblayer.GetPreistypen(m_ds)
        ' Resetting every loaded row to Unchanged lets Save detect only rows added or edited
        ' afterwards.
        m_dtPreishistorien.AcceptChanges()
        dgPreishistorien.DataSource = m_dtPreishistorien
    End Sub
    Private Sub LoadCombo()
        m_PreistypArten = Dblayer.GetPreistypArten(m_ds)
    End Sub

    Private Sub btnSpeichern_Click(sender As Object, e As EventArgs) Handles btnSpeichern.Click
        For Each row As DataGridViewRow In dgPreishistorien.Rows
            Dim drv = DirectCast(row.DataBoundItem, DataRowView)
            If Not drv Is Nothing Then
                Dim dr = drv.Row
                If Not dr Is Nothing Then
                    ' Rows in any other state are skipped here; deletions are persisted from the
                    ' grid click handler instead.
                    If dr.RowState = DataRowState.Added Then
                        Call Dblayer.InsertUpdatePreisTyp(m_ds, dr, True)
                    ElseIf dr.RowState = DataRowState.Modified Then
                        Call Dblayer.InsertUpdatePreisTyp(m_ds, dr, False)
                    End If
                End If
            End If
        Next
        ' Reloading replaces the table, so the written rows come back from the data source as
        ' Unchanged.
        Call LoadDaten()
        btnSpeichern.Enabled = False
    End Sub

    Private Sub btnHinzufügen_Click(sender As Object, e As EventArgs) Handles btnHinzufügen.Click
        Dim preishistoriename As String = tbPreishistorie.Text

        ' An empty name adds no row.
        If preishistoriename <> "" Then
            Dim dr As DataRow = m_dtPreishistorien.NewRow()
            dr("Name") = preishistoriename
            If Not m_PreistypArten Is Nothing Then
                If Not m_PreistypArten.Rows Is Nothing Then
                    If m_PreistypArten.Rows.Count > 0 Then
                        ' A new row defaults to the first kind in table order; if there are no
                        ' kinds, ArtID is left unset.
                        dr("ArtID") = m_PreistypArten.Rows(0)("ID")
                    End If
                End If
            End If
            m_dtPreishistorien.Rows.Add(dr)
            dgPreishistorien.DataSource = m_dtPreishistorien
        End If
        tbPreishistorie.Text = ""
        btnSpeichern.Enabled = True
    End Sub

    Private Sub dgPreishistorien_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgPreishistorien.CellContentClick
        ' A negative row index means the header row was clicked.
        If (e.RowIndex < 0) Then Exit Sub

        If dgPreishistorien.Columns(e.ColumnIndex).Name = dgPreishistorien.Columns("colDelete").Name Then
            If MsgBox("Wollen Sie den Preistyp wirklich löschen?", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Dim dgr = dgPreishistorien.Rows(e.RowIndex)
                Dim drv As DataRowView = DirectCast(dgr.DataBoundItem, DataRowView)
                Dblayer.DeletePreisTyp(m_ds, CType(drv.Row("PreisTypID"), Guid))
                ' The reload replaces the table, so unsaved additions and edits in other rows are
                ' discarded.
                Call LoadDaten()
            End If
        End If
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub dgPreishistorien_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgPreishistorien.CellValueChanged
        ' Any cell edit, including a combo change, enables saving.
        btnSpeichern.Enabled = True
    End Sub
End Class
