' Runs the contract grid dgVertrag in the VertragMain control: it builds the grid's columns,
' formats and colours its cells, handles clicks on the delete, copy and report columns, and
' narrows the loaded contract table with a row filter. The shared Add…Column helpers create
' columns whose names (colDelete, colInBearbeitung, colStatus and others) the event handlers look
' up by string, so renaming a column breaks those lookups. FillList turns the status, owner and
' type selections into one DataView RowFilter over m_dt, rebinds dgVertrag to the result, and
' updates the count label, the value total and the detail panel. Before deleting or copying,
' CellClick records m_LastSelected_DokID and m_FirstVisibleRowIndex; it then reloads through the
' Dblayer and can restore the selection and scroll position.
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports TORTERIO.PlugInLib
Imports TabControl = TORTERIO.RKVView.CommonUIControls.TabControls.TabControl
Imports TORTERIO.BLL.Documents
Imports TORTERIO.RKVView.BLL.Util
Imports TORTERIO.RKVView.BLL
Imports TORTERIO.XMLStructure
Imports TORTERIO.Runtime
Imports TORTERIO.BLL
Imports TORTERIO.RKVView.CommonUIControls.Tools
Imports TORTERIO.TORTERIO_Theming

Partial Public Class VertragMain
    Inherits TORTERIO.PlugInLib.AbstractPlugInUC

    ''' <summary>
    ''' A change of contract type reloads the grid through LoadDG, unless m_RejectEvents is set.
    ''' That flag lets code fill cbTyp without triggering a reload for every item it sets.
    ''' </summary>
    Private Sub cbTyp_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbTyp.SelectedIndexChanged
        Try
            If m_RejectEvents = False Then LoadDG(True)
        Catch ex As Exception

            ' Load failures are shown to the user and logged through LogHandler instead of being
            ' thrown out of the event handler.
            TORTERIO.LogHandler.ShowError(GetType(VertragMain), "Fehler beim laden der Daten." + vbNewLine + ex.Message, ex)
        End Try

    End Sub
    ''' <summary>
    ''' Runs for every painted cell. It turns date columns into day.month.year text and
    ''' currency-like columns into two-decimal numbers, then picks a row highlight from the row's
    ''' hidden state columns.
    ''' </summary>
    Private Sub dgVertrag_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dgVertrag.CellFormatting
        Try
            Dim colname As String = dgVertrag.Columns(e.ColumnIndex).Name

            ' A non-date value in these columns keeps its raw text. For example, 2024-03-05 is
            ' shown as 05.03.2024.
            If colname = "colLaufzeitvon" OrElse colname = "colLaufzeitbis" OrElse colname = "colZuschlag" OrElse colname = "colNeuAusschreibung" OrElse colname = "colLiefertermin" OrElse colname = "colDatumVertrag" Then
                If IsDBNull(e.Value) = False Then
                    If IsDate(e.Value) = True Then
                        Dim dta As Date = e.Value
                        e.Value = Format(dta, "dd.MM.yyyy")
                    End If
                End If
            End If
            ' FormatNumber with 2 digits adds grouping and rounds: 1234.5 becomes 1,234.50 or
            ' 1.234,50, depending on the current culture.
            If colname = "colAuftragswert" OrElse colname = "colAuftragswertNetto" OrElse colname = "colAktuellerWert" OrElse colname = "colMieteFlaeche" OrElse colname = "colVersicherungswert" Then
                If IsDBNull(e.Value) = False Then
                    e.Value = FormatNumber(e.Value, 2)
                End If
            End If

            ' Row colouring skips header cells and column 0. The order sets precedence: a row in
            ' progress is green and returns at once, a past reminder gives red or orange, and
            ' status A is set last so it ends as red.
            If e.RowIndex >= 0 Then
                If e.ColumnIndex > 0 Then
                    If IsDBNull(dgVertrag.Rows(e.RowIndex).Cells("colInBearbeitung").Value) = False Then
                        If dgVertrag.Rows(e.RowIndex).Cells("colInBearbeitung").Value = True Then

                            e.CellStyle.BackColor = Theming.CurrentTheme.IndicatorColorGreen
                            Exit Sub

                        End If
                    End If

                    If IsDBNull(dgVertrag.Rows(e.RowIndex).Cells("colErinnerung").Value) = False Then
                        If dgVertrag.Rows(e.RowIndex).Cells("colErinnerung").Value < Now Then
                            ' colFaerbung picks the shade for an overdue reminder: False gives
                            ' red, True gives orange.
                            If dgVertrag.Rows(e.RowIndex).Cells("colFaerbung").Value = False Then
                                e.CellStyle.BackColor = Theming.CurrentTheme.IndicatorColorRed
                            Else
                                e.CellStyle.BackColor = Theming.CurrentTheme.IndicatorColorOrange

                            End If

                        End If
                    End If
                    If dgVertrag.Rows(e.RowIndex).Cells("colStatus").Value = "A" Then
                        e.CellStyle.BackColor = Theming.CurrentTheme.IndicatorColorRed
                    End If
                End If
            End If


        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The row's id and the grid's first visible row are saved before any action, so the reload
    ''' that follows a delete or copy can put the view back.
    ''' </summary>
    Private Sub dgVertrag_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgVertrag.CellClick
        If e.RowIndex >= 0 Then
            If e.ColumnIndex >= 0 Then
                Dim row As DataGridViewRow = dgVertrag.Rows(e.RowIndex)
                m_LastSelected_DokID = row.Cells("colAutoID").Value
                m_FirstVisibleRowIndex = dgVertrag.FirstDisplayedScrollingRowIndex
                If dgVertrag.Columns(e.ColumnIndex).Name = "colDelete" Then

                    ' Deleting asks twice. The first prompt confirms the contract itself; the
                    ' second, shown only when the row has an rkvid, decides whether the linked
                    ' property documents are removed as well.
                    If MsgBox("Wollen Sie den Vertrag wirklich löschen? " & vbNewLine & "Alle Zuweisungen werden gelöscht", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        Dim dr As DataRowView = CType(row.DataBoundItem, DataRowView)

                        If Not IsDBNull(dr("rkvid")) Then
                            If MsgBox("Wollen Sie die Liegenschaftsdokumente ebenfalls löschen?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                ' Documents are fetched in two sets with different numeric
                                ' selectors, and every docid in each set goes to
                                ' DocumentHelper.RemoveDocument. This happens before the contract
                                ' row is deleted.
                                Dim tblDocs As DataTable = Dblayer.GetDokumente(m_datasource, 1350, dr("rkvid"), 10, dr("autoid"))
                                For Each rw As DataRow In tblDocs.Rows
                                    DocumentHelper.RemoveDocument(m_datasource, rw("docid"), m_pluginmanager)
                                Next

                                tblDocs = Dblayer.GetDokumente(m_datasource, 1360, dr("rkvid"), 11, dr("autoid"))
                                For Each rw As DataRow In tblDocs.Rows
                                    DocumentHelper.RemoveDocument(m_datasource, rw("docid"), m_pluginmanager)
                                Next
                            End If

                        End If

                        ' The contract and its PM assignments are deleted by autoid, with the
                        ' selected type passed along. After that the grid is reloaded.
                        Dblayer.DeleteVertrag(m_datasource, row.Cells("colautoid").Value, cbTyp.SelectedValue)
                        Dblayer.DeletePMtoVertrag(m_datasource, row.Cells("colAutoid").Value)

                        ReloadDatenWithoutRowChangeSupress()
                    End If
                    Return
                End If
                If dgVertrag.Columns(e.ColumnIndex).Name = "colCopy" Then

                    If MsgBox("Wollen Sie den Vertrag wirklich kopieren?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        ' After the copy and the reload, the code looks for the grid row whose
                        ' colAutoID equals the largest autoid in t_pm_doc, selects it, and
                        ' restores the saved scroll position.
                        Dblayer.CopyVertrag(m_datasource, row.Cells("colautoid").Value)

                        ReloadDaten()
                        Dim SQL As String = "select max(autoid) as maxid from t_pm_doc"
                        Dim tbl As DataTable = m_datasource.RunQuery(SQL)
                        For Each dgrow As DataGridViewRow In dgVertrag.Rows
                            If dgrow.Cells("colAutoID").Value = tbl.Rows(0).Item("maxid") Then
                                dgrow.Selected = True
                                Exit For
                            End If
                        Next
                        ' -1 is what FirstDisplayedScrollingRowIndex returns when no row is
                        ' displayed, so that value is not written back.
                        If Not m_FirstVisibleRowIndex = -1 Then
                            dgVertrag.FirstDisplayedScrollingRowIndex = m_FirstVisibleRowIndex
                        End If
                        dgVertrag.Focus()

                    End If
                    Return
                End If
                If dgVertrag.Columns(e.ColumnIndex).Name = "colReport" Then
                    Dim dr As DataRowView = CType(dgVertrag.Rows(e.RowIndex).DataBoundItem, DataRowView)
                    ' rowChecked is toggled in the bound DataRowView and stored as the strings
                    ' "True"/"False". The CType to Boolean reads those strings back as Boolean
                    ' values.
                    If CType(dr("rowChecked"), Boolean) = True Then
                        dgVertrag.Rows(e.RowIndex).DataBoundItem("rowChecked") = "False"
                    Else
                        dgVertrag.Rows(e.RowIndex).DataBoundItem("rowChecked") = "True"
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Adds a bound text column. FormatStyle and valueType are applied only when given. Alignment
    ''' is always applied, so the default NotSet leaves alignment to the grid's own style.
    ''' </summary>
    Public Shared Sub AddTextboxColumnToDG(dg As DataGridView,
                                         ByVal Spaltenname As String,
                                         ByVal Headertext As String,
                                         ByVal Datenfeldname As String,
                                         ByVal maxlenght As Integer,
                                         ByVal Spaltenbreite As Integer,
                                         Optional ByVal auffuellen As DataGridViewAutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None,
                                         Optional ByVal onlyread As Boolean = False,
                                         Optional ByVal Visible As Boolean = True,
                                         Optional ByVal FormatStyle As String = "",
                                         Optional ByVal Alignemnt As DataGridViewContentAlignment = DataGridViewContentAlignment.NotSet,
                                         Optional valueType As Type = Nothing)
        Dim col As New DataGridViewTextBoxColumn
        col.MaxInputLength = maxlenght
        ' Below MinimumWidth .NET uses MinimumWidth, Mono throws.
        col.Width = Math.Max(Spaltenbreite, col.MinimumWidth)
        col.Name = Spaltenname
        col.HeaderText = Headertext
        col.DataPropertyName = Datenfeldname
        col.AutoSizeMode = auffuellen
        col.ReadOnly = onlyread
        col.Visible = Visible
        If Not valueType Is Nothing Then
            col.ValueType = valueType
        End If
        If Not FormatStyle = String.Empty Then
            col.DefaultCellStyle.Format = FormatStyle
        End If
        col.DefaultCellStyle.Alignment = Alignemnt
        dg.Columns.Add(col)
    End Sub
    ''' <summary>
    ''' Adds a bound TORTERIO_LinkColumn. Width is assigned as given, with no MinimumWidth clamp,
    ''' and FormatStyle is applied only when it is non-empty.
    ''' </summary>
    Public Shared Sub AddLinkColumnToDG(dg As DataGridView,
                                            ByVal Spaltenname As String,
                                            ByVal Headertext As String,
                                            ByVal Datenfeldname As String,
                                            ByVal Spaltenbreite As Integer,
                                            Optional ByVal auffuellen As DataGridViewAutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None,
                                            Optional ByVal onlyread As Boolean = False,
                                            Optional ByVal Visible As Boolean = True,
                                            Optional ByVal FormatStyle As String = "",
                                            Optional ByVal Alignment As DataGridViewContentAlignment = DataGridViewContentAlignment.NotSet)
        Dim col As New TORTERIO.TORTERIO_LinkColumn
        col.Width = Spaltenbreite
        col.Name = Spaltenname
        col.HeaderText = Headertext
        col.DataPropertyName = Datenfeldname
        col.AutoSizeMode = auffuellen
        col.ReadOnly = onlyread
        col.Visible = Visible
        If Not FormatStyle = String.Empty Then
            col.DefaultCellStyle.Format = FormatStyle
        End If
        dg.Columns.Add(col)
    End Sub

    ''' <summary>
    ''' The column name "colDelete" is what dgVertrag_CellClick matches to start a deletion. The
    ''' column is unbound and shows only the delete icon.
    ''' </summary>
    Public Shared Sub AddDeleteColumn(dg As DataGridView)

        Dim colImage As New DataGridViewImageColumn
        colImage.Image = My.Resources.i_del
        colImage.Name = "colDelete"
        colImage.Width = 40
        colImage.HeaderText = ""
        dg.Columns.Add(colImage)

    End Sub
    ''' <summary>
    ''' Adds an unbound 40-pixel image column named "colEdit" that shows the edit icon.
    ''' </summary>
    Public Shared Sub AddEditColumn(dg As DataGridView)

        Dim colImage As New DataGridViewImageColumn
        colImage.Image = My.Resources.i_edit
        colImage.Name = "colEdit"
        colImage.Width = 40
        colImage.HeaderText = ""
        dg.Columns.Add(colImage)

    End Sub
    ''' <summary>
    ''' Adds a bound checkbox column. Unlike the parameterless overload, it takes its name, header
    ''' and data field from the caller.
    ''' </summary>
    Public Shared Sub AddCheckboxColumn(dg As DataGridView,
                                            ByVal Name As String,      ' Interne Bezeichnung in der programmiersprache
                                            ByVal Header As String,    ' Bezeichnung, wie sie im Header angezeigt wird,
                                            ByVal DataPropertyName As String, ' Spaltenname der Datenquelle,die hier gebunden wird
                                            ByVal Width As Integer,
                                            ByVal onlyRead As Boolean)

        Dim col As New DataGridViewCheckBoxColumn
        col.Name = Name
        col.Width = Width
        col.HeaderText = Header
        col.DataPropertyName = DataPropertyName 'Die Spalte mit den entsprechen Daten gebunden

        col.ReadOnly = onlyRead

        dg.Columns.Add(col)

    End Sub
    ''' <summary>
    ''' Adds an unbound 20-pixel checkbox column with a fixed name and an empty header, so any
    ''' handler has to find it as "colCheckbox".
    ''' </summary>
    Public Shared Sub AddCheckboxColumn(dg As DataGridView)
        Dim col As New DataGridViewCheckBoxColumn
        col.Name = "colCheckbox"
        col.Width = 20
        col.HeaderText = ""
        dg.Columns.Add(col)
    End Sub

    ''' <summary>
    ''' Adds a bound combo box column. Cells show DisplayMember from DataSource while storing
    ''' ValueMember in the field named Datenfeldname.
    ''' </summary>
    Public Shared Sub AddCmbBoxColumnToDG(dg As DataGridView,
                                             ByVal Spaltenname As String,
                                             ByVal Headertext As String,
                                             ByVal Datenfeldname As String,
                                             ByVal Breite As Integer,
                                             ByVal DataSource As Object,
                                             ByVal DisplayMember As String,
                                             ByVal ValueMember As String,
                                             Optional ByVal auffuellen As DataGridViewAutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None,
                                             Optional ByVal onlyread As Boolean = False,
                                             Optional ByVal Visible As Boolean = True,
                                             Optional ByVal FormatStyle As String = "",
                                             Optional ByVal Alignemnt As DataGridViewContentAlignment = DataGridViewContentAlignment.NotSet)
        Dim col As New DataGridViewComboBoxColumn
        col.Width = Breite
        col.Name = Spaltenname
        col.HeaderText = Headertext
        col.DataPropertyName = Datenfeldname
        col.AutoSizeMode = auffuellen
        col.ReadOnly = onlyread
        col.Visible = Visible
        col.DisplayMember = DisplayMember
        col.ValueMember = ValueMember
        col.DataSource = DataSource
        If Not FormatStyle = String.Empty Then
            col.DefaultCellStyle.Format = FormatStyle
        End If
        dg.Columns.Add(col)
    End Sub

    Private Sub chkAktuelle_CheckedChanged(sender As Object, e As EventArgs)
        ' Rebuilds the grid filter from the current selections. FillList builds its filter only
        ' from the checkbox lists and cbTyp.
        FillList(DataGridFilterBox1.SetFiltertext)
    End Sub

    Private Sub cbBearbeiter_SelectedIndexChanged(sender As Object, e As EventArgs)
    End Sub

    Private Sub cmbCheckBearbeiter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCheckBearbeiter.SelectedIndexChanged
        ' Each change in the owner checklist refilters the already loaded m_dt. The database is
        ' not queried again.
        FillList(DataGridFilterBox1.SetFiltertext)

    End Sub
    ''' <summary>
    ''' Builds a DataView RowFilter expression over m_dt from three parts joined with "and": a
    ''' status clause, an owner clause and a type clause. It binds the filtered rows to dgVertrag
    ''' and sets the count label, the value total and the detail panel state from the result.
    ''' </summary>
    Private Sub FillList(Optional ByVal Filter As String = "", Optional ByVal CompareLike As Boolean = True)
        Dim FilterAll As String = ""
        Dim FilterStatus As String = ""
        ' When checkbox item 1 is checked, no status clause is built. Otherwise the checked items
        ' 2 to 6 are joined with "or" inside one pair of parentheses.
        If cmbCheck.CheckBoxItems(1).Checked = False Then

            FilterStatus = "("
            ' With none of items 2 to 6 checked, a comparison against a fixed literal is inserted
            ' so the parentheses are not empty. The expression stays valid in that case.
            If cmbCheck.CheckBoxItems(5).Checked = False And cmbCheck.CheckBoxItems(4).Checked = False And cmbCheck.CheckBoxItems(3).Checked = False And cmbCheck.CheckBoxItems(2).Checked = False And cmbCheck.CheckBoxItems(6).Checked = False Then FilterStatus = FilterStatus & " statusneu='XXX'"
            ' gesetzt records whether a term is already present, so only the first term goes in
            ' without a leading "or". With items 4 and 3 checked, the result is "(  statusneu='A'
            ' or inbearbeitung=1) ".
            Dim gesetzt As Boolean = False

            If cmbCheck.CheckBoxItems(5).Checked = True Then
                If gesetzt = False Then FilterStatus = FilterStatus & " statusneu ='G'" : gesetzt = True
            End If
            If cmbCheck.CheckBoxItems(4).Checked = True Then
                If gesetzt = False Then FilterStatus = FilterStatus & "  statusneu='A'" : gesetzt = True Else FilterStatus = FilterStatus & " or statusneu='A'"
            End If
            If cmbCheck.CheckBoxItems(3).Checked = True Then
                If gesetzt = False Then FilterStatus = FilterStatus & " inbearbeitung=1" : gesetzt = True Else FilterStatus = FilterStatus & " or inbearbeitung=1"
            End If
            If cmbCheck.CheckBoxItems(2).Checked = True Then
                ' The date is written as yyyyMMdd text, so a string comparison against
                ' neuausschreibung_filter follows calendar order. For example, '20240115' <=
                ' '20240301'.
                If gesetzt = False Then FilterStatus = FilterStatus & " ( neuausschreibung_filter <=  '" & Now.ToString("yyyyMMdd") & "' and statusneu='G' )" : gesetzt = True Else FilterStatus = FilterStatus & " or ( neuausschreibung_filter <=  '" & Now.ToString("yyyyMMdd") & "' and statusneu='G') "
            End If
            If cmbCheck.CheckBoxItems(6).Checked = True Then
                If gesetzt = False Then FilterStatus = FilterStatus & "  (laufzeitendebestaetigt is null or laufzeitendebestaetigt = 0)" : gesetzt = True Else FilterStatus = FilterStatus & " or (laufzeitendebestaetigt is null or laufzeitendebestaetigt = 0) "
            End If

            FilterStatus = FilterStatus & ") "

        Else

        End If


        Dim FilterOwner As String = ""
        ' CheckBoxItems is read at f + 1, while Items is read at f. The checkbox list is therefore
        ' offset by one from the owner items.
        For f As Integer = 0 To cmbCheckBearbeiter.Items.Count - 1
            If cmbCheckBearbeiter.CheckBoxItems(f + 1).Checked Then
                If cmbCheckBearbeiter.CheckBoxItems(f + 1).Text <> String.Empty Then
                    Dim ownerName As String = cmbCheckBearbeiter.Items(f).Bearbeiter
                    Dim ownerIdent As String = cmbCheckBearbeiter.Items(f).Ident
                    ' Single quotes are doubled so names such as O'Neil become O''Neil and stay
                    ' inside the quoted RowFilter literal.
                    ownerName = Replace(ownerName, "'", "''")
                    ownerIdent = Replace(ownerIdent, "'", "''")
                    If FilterOwner <> String.Empty Then
                        FilterOwner &= " or (bearbeiter='" & ownerName & "' or ident='" & ownerIdent & "')"
                    Else
                        FilterOwner &= "(bearbeiter='" & ownerName & "' or ident='" & ownerIdent & "')"
                    End If
                End If
            End If
        Next
        If FilterOwner <> String.Empty Then
            If FilterStatus <> String.Empty Then
                ' The owner clause is ANDed onto the status clause. When item 1 is checked, the
                ' owner clause becomes the whole filter on its own.
                FilterStatus &= " and (" & FilterOwner & ")"
            Else
                FilterStatus &= FilterOwner
            End If
        End If

        ' No type clause is added while cbTyp still shows "Bitte wählen".
        If cbTyp.SelectedValue <> "Bitte wählen" Then
            If FilterStatus <> String.Empty Then
                FilterStatus = FilterStatus & " and (" & "typ='" & cbTyp.SelectedValue & "')"
            Else
                FilterStatus = FilterStatus & "(" & "typ='" & cbTyp.SelectedValue & "')"
            End If
        End If

        ' FilterAll starts empty, so the Else branch runs and the final filter is FilterStatus
        ' unchanged.
        If FilterAll <> String.Empty Then
            If FilterStatus <> String.Empty Then
                FilterAll = FilterAll & " AND ("
                FilterAll = FilterAll & FilterStatus & ")"
            End If

        Else
            FilterAll = FilterStatus
        End If

        Dim Dv As DataView = Nothing
        If Not m_dt Is Nothing Then
            ' ToTable copies only the rows that pass the filter into a new table. The grid is
            ' bound to that copy's DefaultView, while Dv.Count and SetAuftragswert work on the
            ' filtered view of m_dt.
            Dv = New DataView(m_dt, "", "", DataViewRowState.CurrentRows)
            Dv.RowFilter = FilterAll
            DataGridViewServiceProvider.Fill(dgVertrag, Dv.ToTable.DefaultView)

            lblFilter.Text = "Anzahl: " & Dv.Count
            SetAuftragswert(Dv)
        Else
            lblFilter.Text = "keine Daten gefunden!"
        End If
        ' With no table or no matching rows, the detail pane is collapsed and saving is disabled.
        ' It opens again only when m_Einblenden and m_ShowDetails are set and HideDetails is off.
        If m_dt Is Nothing OrElse (Not Dv Is Nothing AndAlso Dv.Count = 0) Then
            If Not m_Detail Is Nothing Then m_Detail.cmdSave.Enabled = False
            panVertrag.Panel2Collapsed = True
            lnkDetails.Enabled = False
        Else
            If m_Einblenden AndAlso m_ShowDetails AndAlso Not HideDetails Then panVertrag.Panel2Collapsed = False
            lnkDetails.Enabled = True
        End If
    End Sub



    ''' <summary>
    ''' Counts how often the one-character string Match occurs in Str by comparing each
    ''' single-character substring. For an empty Str the function falls through and returns the
    ''' Integer default of 0.
    ''' </summary>
    Private Function CharCount(Str As String, Match As String) As Integer
        If Str <> String.Empty Then
            Dim iAnz As Integer = 0
            For f As Integer = 0 To Str.Length - 1
                If Str.Substring(f, 1) = Match Then iAnz += 1

            Next
            Return iAnz
        End If
    End Function

End Class
