Imports TORTERIO.XMLStructure
Imports System.Data
Imports TORTERIO.RKVView.CommonUIControls.Tools
Imports DRARALIOSecure
''' <summary>
''' A dialog that lets the user pick one property row from a grid and assign it to a contract. The
''' constructor only stores its arguments; on Load the grid gets fixed columns, then data from
''' Dblayer, trimmed by per-row read rights when the policy's group level is above 100, and the row
''' matching the current assignment is scrolled to and selected. Clicking the link column writes the
''' chosen ID and a recipient text for the contract and closes the dialog. The filter box and the
''' filter picture both call FillList, which works only on m_dt, so LoadLiegDaten must run before
''' any filtering shows rows.
''' </summary>
Public Class FLiegZuweisung
    Private m_ds As TORTERIODataSource
    Private m_vertragID As Integer
    Private m_vertragsBez As String
    ''' <summary>
    ''' Holds the current assignment as "liegid-objid", the same key Load and the click handler
    ''' build from the two ID cells.
    ''' </summary>
    Private m_zugewRKVID As String
    Private m_dt As System.Data.DataTable
    Private m_secPolicy As DRARALIOSecurityPolicy

    Public Sub New(ds As TORTERIODataSource, vertragID As Integer, Vertragsbez As String, zugewieseneRKVID As String, sec As DRARALIOSecurityPolicy)
        InitializeComponent()
        ' Must be off before DataSource is set, or the grid would add a column for every table
        ' field next to the ones LoadLiegStruktur defines.
        dgLiegenschaft.AutoGenerateColumns = False
        m_ds = ds
        m_vertragID = vertragID
        m_vertragsBez = Vertragsbez
        m_zugewRKVID = zugewieseneRKVID
        m_secPolicy = sec
    End Sub
    Private Sub FLiegZuweisung_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Label2.Text = m_vertragsBez
            DataGridViewServiceProvider.Register(dgLiegenschaft)
            LoadTABLiegenschaften()
            For Each row As DataGridViewRow In dgLiegenschaft.Rows
                ' Rows are compared by the composite key, so a value without the "-" separator or
                ' with another order never matches and nothing gets selected.
                If (row.Cells("colRKVID").Value & "-" & row.Cells("colobjID").Value) = m_zugewRKVID Then
                    ' Keeps the match about five rows below the top edge: a match at index 12
                    ' scrolls to row 7, and any match at index 0 to 5 leaves the grid at the top.
                    If row.Index > 5 Then
                        dgLiegenschaft.FirstDisplayedScrollingRowIndex = row.Index - 5
                    Else
                        dgLiegenschaft.FirstDisplayedScrollingRowIndex = 0
                    End If

                    row.Selected = True
                    Exit For
                End If
            Next


        Catch ex As Exception

        End Try
    End Sub
    Private Sub LoadTABLiegenschaften()
        Try
            LoadLiegStruktur()
            LoadLiegDaten()
        Catch ex As Exception
            MsgBox("Fehler beim Laden der Liegenschaften." & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
    Private Sub LoadLiegStruktur()
        Try
            VertragMain.AddTextboxColumnToDG(Me.dgLiegenschaft, "colRKVID", "LIEG-ID", "liegid", 100, 70, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.NotSet, Nothing)
            VertragMain.AddTextboxColumnToDG(Me.dgLiegenschaft, "colOBJID", "OBJ-ID", "objid", 100, 60, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.NotSet, Nothing)
            VertragMain.AddTextboxColumnToDG(Me.dgLiegenschaft, "colWirtschaftskoerper", "Wirtschaftskörper", "wirtschaftskoerper", 100, 200, DataGridViewAutoSizeColumnsMode.Fill, True, True, "", DataGridViewContentAlignment.NotSet, Nothing)
            VertragMain.AddTextboxColumnToDG(Me.dgLiegenschaft, "colAdresse", "Adresse", "adresse", 100, 300, DataGridViewAutoSizeColumnsMode.Fill, True, True, "", DataGridViewContentAlignment.NotSet, Nothing)
            VertragMain.AddTextboxColumnToDG(Me.dgLiegenschaft, "colObjektbez", "Objektbez.", "objektbez", 100, 100, DataGridViewAutoSizeColumnsMode.Fill, True, True, "", DataGridViewContentAlignment.NotSet, Nothing)
            VertragMain.AddLinkColumnToDG(Me.dgLiegenschaft, "colAuswahl", "", "auswahl", 80, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.NotSet)
            ' The click handler reads this column to build the recipient text when the customer
            ' setting is not "IMMO_STP".
            VertragMain.AddTextboxColumnToDG(Me.dgLiegenschaft, "colObjBez", "objektbez", "bez", 100, 100, DataGridViewAutoSizeColumnsMode.Fill, True, False, "", DataGridViewContentAlignment.NotSet, Nothing)


        Catch ex As Exception
            MsgBox("Fehler beim Laden der Struktur. " & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Private Sub LoadLiegDaten()
        Try
            Dim dt As DataTable = Dblayer.GetLiegenschaften(m_ds)
            ' A group level of 100 or lower keeps every row; above that each property is checked
            ' for read rights.
            If m_secPolicy.GroupLevel <= 100 Then
            Else
                ' Rows to drop are collected first and removed after the loop, because removing
                ' from dt.Rows inside its own For Each would break the enumeration.
                Dim badrows As New ArrayList
                For Each row As DataRow In dt.Rows
                    ' A row whose policy lookup throws is not added to badrows, so it stays
                    ' visible.
                    Try
                        Dim secpol As DRARALIOSecurityPolicy = DRARALIOSecurityProvider.GetInheritedSecPolicyProjectDependend("ProzessDokumente", row("liegid"))
                        If secpol.AllowRead = False Then
                            badrows.Add(row)
                        End If
                    Catch ex As Exception

                    End Try

                Next
                For Each row As DataRow In badrows
                    dt.Rows.Remove(row)
                Next
            End If

            ' Replaced on every load, including each click on the filter picture, so FillList
            ' always filters the latest data.
            m_dt = dt
            dgLiegenschaft.DataSource = m_dt
            ' An empty filter shows the full table and sets the count label.
            Call FillList("")
        Catch ex As Exception
            MsgBox("Fehler beim Laden der Daten. " & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub dgLiegenschaft_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgLiegenschaft.CellContentClick
        Try

            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
                Dim dgr As DataGridViewRow = dgLiegenschaft.Rows(e.RowIndex)
                ' The grid is bound to a DataTable or DataView, so the bound item is a DataRowView
                ' and gives access to fields that have no grid column.
                Dim drv As DataRowView = CType(dgr.DataBoundItem, DataRowView)
                Dim selectedRKVID As String = dgr.Cells("colrkvid").Value & "-" & dgr.Cells("colobjid").Value
                Dim strProperty As String = ""
                ' For this customer the text reads type, body, then street and house number joined
                ' with no space, e.g. "Büro, Nord, Hauptstr.5".
                If TORTERIO.PropertyService.[Get](Of String)("RKVView.Costumer", "") = "IMMO_STP" Then
                    strProperty = drv("objekttyp").ToString & ", " & dgr.Cells("colwirtschaftskoerper").Value & ", " & drv("objektstrasse").ToString & drv("objekthausnr").ToString
                Else

                    strProperty = dgr.Cells("colwirtschaftskoerper").Value & ", " & dgr.Cells("colObjBez").Value
                End If

                Select Case dgLiegenschaft.Columns(e.ColumnIndex).Name
                    Case "colAuswahl"
                        ' The two writes are separate calls; if the second throws, the ID is
                        ' already saved, the error box appears and the dialog stays open.
                        Dblayer.UpdateRKVID(m_ds, selectedRKVID, m_vertragID)
                        Dblayer.UpdateLeistungsempfaenger(m_ds, strProperty, m_vertragID)
                        MsgBox("Zuweisung erfolgreich. ", MsgBoxStyle.Information)
                        Me.Close()
                End Select
            End If

        Catch ex As Exception
            MsgBox("Fehler" & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub txtFilter_TextChanged(sender As Object, e As EventArgs) Handles txtFilter.TextChanged

        ' Skipping the placeholder text means Leave can put it back without filtering for it.
        If Not txtFilter.Text = My.Resources.Resources.strFilterBox Then
            txtFilter.ForeColor = Color.Black
            FillList(txtFilter.Text, True)
        End If
    End Sub

    Private Sub txtFilter_Enter(sender As Object, e As EventArgs) Handles txtFilter.Enter
        If txtFilter.Text = My.Resources.Resources.strFilterBox Then
            txtFilter.ForeColor = Color.Gray
            txtFilter.SelectionStart = 1
            txtFilter.SelectionLength = 0
            ' Clearing the text fires TextChanged, which calls FillList with an empty filter and
            ' so shows every row again.
            txtFilter.Text = ""
        Else
            txtFilter.ForeColor = IIf(txtFilter.Text.Length > 0, Color.Black, Color.Gray)
        End If
    End Sub

    Private Sub txtFilter_Leave(sender As Object, e As EventArgs) Handles txtFilter.Leave
        txtFilter.ForeColor = Color.Gray
        txtFilter.BackColor = Color.White
        If txtFilter.Text.Length = 0 Then
            ' Restoring the placeholder also fires TextChanged, but that handler ignores this
            ' text.
            txtFilter.Text = My.Resources.Resources.strFilterBox
        End If
    End Sub

    Private Sub picFilter_Click(sender As Object, e As EventArgs) Handles picFilter.Click
        'Daten nochmal nachladen, um ein erneutes Filtern zu ermöglichen
        LoadLiegDaten()
        ' LoadLiegDaten has already shown all rows; this call applies the current filter text on
        ' top.
        FillList(txtFilter.Text, True)
    End Sub

    Private Sub FillList(Optional Filter As String = "", Optional CompareLike As Boolean = True)

        Dim RowFilter As String = ""
        ' Without loaded data there is nothing to filter.
        If m_dt Is Nothing Then Exit Sub

        If Not Filter = String.Empty AndAlso Not Filter = My.Resources.Resources.strFilterBox Then
            ' Doubling single quotes keeps the value a valid DataView string literal, e.g. O'Neil
            ' becomes O''Neil.
            Dim SafeFilter As String = Filter.Replace("'", "''")
            For Each Column As DataColumn In m_dt.Columns
                If Column.DataType.FullName = GetType(String).FullName Then
                    If CompareLike Then
                        ' Every string column gets a substring match, and all conditions are
                        ' joined with OR, so one hit in any column keeps the row.
                        RowFilter &= Column.ColumnName & " Like '*" & SafeFilter & "*' OR "
                    Else
                        RowFilter &= Column.ColumnName & "='" & SafeFilter & "' OR "
                    End If

                ElseIf IsNumeric(Filter) AndAlso Not Column.DataType Is GetType(System.DateTime) Then
                    ' Turns a decimal comma into a dot and strips dots at either end: "12,50"
                    ' gives 12.50, while "1.234,5" becomes "1.234.5" and is skipped below for
                    ' having two dots.
                    Dim _Filter As String = Filter.Replace(",", ".").TrimEnd(".").TrimStart(".")
                    If CharCount(_Filter, ".") <= 1 Then RowFilter &= Column.ColumnName & "=" & _Filter & " OR "
                End If
            Next

            If Not RowFilter = String.Empty AndAlso Not m_dt Is Nothing Then
                ' Cuts the last "OR " and leaves one trailing space, which the filter expression
                ' accepts.
                RowFilter = RowFilter.Substring(0, RowFilter.Length - 3)
            End If
        End If

        If Not RowFilter = String.Empty AndAlso Not m_dt Is Nothing Then

            Dim dv As New DataView(m_dt, RowFilter, "", DataViewRowState.CurrentRows)
            DataGridViewServiceProvider.Fill(dgLiegenschaft, dv)
            lblFilter.Text = "Anzahl: " & dv.Count
        ElseIf RowFilter = String.Empty Or Filter = My.Resources.Resources.strFilterBox Then
            DataGridViewServiceProvider.Fill(dgLiegenschaft, m_dt)
            lblFilter.Text = "Anzahl: " & m_dt.Rows.Count
        Else
            lblFilter.Text = "keine Daten gefunden!"
        End If

    End Sub

    ''' <summary>
    ''' Counts how often Match occurs as a single character; an empty string returns the Integer
    ''' default of 0.
    ''' </summary>
    Private Function CharCount(ByVal Str As String, ByVal Match As String) As Integer

        If Not Str = String.Empty Then
            Dim Count As Integer = 0
            Dim c As Integer
            For c = 0 To Str.Length - 1
                If Str.Substring(c, 1) = Match Then Count += 1
            Next
            Return Count
        End If

    End Function
End Class
