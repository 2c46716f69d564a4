' Lets a user browse and edit monthly index values stored in T_PM_DOC_INDEX_VALUES, filtered by
' three cascading combos: index type, base year and year. On load it fills the index-type combo,
' builds the grid columns, queries the rows and reads the reminder event. Changing the index type
' reloads the base years, and changing the base year reloads the year list and the grid. The grid
' is bound to the DataTable kept in m_dt, so saving writes back that table's edited rows and then
' creates or aborts the IndexInputRemind process event. A separate import path opens an Excel
' workbook over COM, deletes the rows of one index type and inserts one row per filled month from
' each base-year sheet.
Imports System.Windows.Forms
Imports TORTERIO.XMLStructure
Imports TORTERIO.BLL.FMCommon
Imports TORTERIO.BLL
Imports TORTERIO.LogHandler

Public Class FVerwaltungIndex

    ''' <summary>
    ''' Set in the constructor and used by every query and event call; ImportIndex overwrites it
    ''' with its argument.
    ''' </summary>
    Private m_ds As TORTERIODataSource
    ''' <summary>
    ''' Holds the table last bound to the grid; Speichern walks these rows, so each reload through
    ''' LoadDaten replaces the table and drops edits not yet saved.
    ''' </summary>
    Private m_dt As DataTable


    Public Sub New(ByVal ds As TORTERIO.XMLStructure.TORTERIODataSource)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        m_ds = ds
        ' With auto generation off, the grid shows only the four columns built in LoadStruktur,
        ' although the query selects every column.
        dgAusgabe.AutoGenerateColumns = False
    End Sub

    Private Sub FVerwaltung_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Binding a DataSource to a combo can raise its selection events, so filling cmbIndexart
        ' may already cascade into the base-year, year and data loads before LoadDaten runs here.
        Try
            LoadComboArt()
            LoadStruktur()
            LoadDaten()
            LoadIndexRemind()
        Catch ex As Exception
            ShowError(GetType(FVerwaltungIndex), "Fehler beim Laden " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Setting Checked raises chkIndexRemind_CheckedChanged, which enables or disables the picker
    ''' to match.
    ''' </summary>
    Private Sub LoadIndexRemind()
        Dim myDate = GetIndexRemindDate()
        If myDate Is Nothing Then
            chkIndexRemind.Checked = False
        Else
            chkIndexRemind.Checked = True
            dtpIndexRemind.Value = myDate.Value
        End If

    End Sub


    Private Sub LoadComboArt()
        Try
            Dim dtIndexArten = Dblayer.GetIndexArt(m_ds)

            ' index_uid is read back through SelectedValue and cast to Guid in the other loaders
            ' and menu handlers, so this column must hold Guid values.
            cmbIndexart.ValueMember = "index_uid"
            cmbIndexart.DisplayMember = "index_name_lang"
            cmbIndexart.DataSource = dtIndexArten
        Catch ex As Exception
            ShowError(GetType(FVerwaltungIndex), "Fehler beim Befüllen der Combo(Indexart) " & vbNewLine & ex.Message, ex)
        End Try


    End Sub

    ''' <summary>
    ''' Returns Nothing when no IndexInputRemind event exists; otherwise the event's string
    ''' parameter is converted by FromX14Date. Speichern stores that parameter as yyyyMMddHHmmss.
    ''' </summary>
    Private Function GetIndexRemindDate() As DateTime?
        Dim eventId = TORTERIO.PM.Runtime.ClientInterface.PMClient.GetEventId(m_ds, "ProzessDokumente", "IndexInputRemind", "")
        If Not IsSomething(eventId) Then
            Return Nothing
        End If
        Dim dateString = TORTERIO.PM.Runtime.ClientInterface.PMClient.GetEventParam(Of String)(m_ds, eventId)
        Return FromX14Date(dateString)
    End Function
    Private Sub LoadComboBasisJahreToIndexart()
        Try
            ' The Guid cast throws when no index type is selected yet; the catch then shows an
            ' error instead of failing the load.
            Dim dtBasisjahre = Dblayer.GetJahreToIndexart(m_ds, CType(cmbIndexart.SelectedValue, Guid))

            cmbBasisjahr.DisplayMember = "index_basisjahr"
            cmbBasisjahr.ValueMember = "index_basisjahr"
            cmbBasisjahr.DataSource = dtBasisjahre
        Catch ex As Exception
            ShowError(GetType(FVerwaltungIndex), "Fehler beim Befüllen der Combo(JahrToIndexart) " & vbNewLine & ex.Message, ex)
        End Try


    End Sub

    Private Sub LoadComboIndexValues()
        Try
            ' The year list depends on both index type and base year, so it has to be rebuilt
            ' whenever either changes.
            Dim dtJahre = Dblayer.GetDistinctJahreToIndex(m_ds, CType(cmbIndexart.SelectedValue, Guid), cmbBasisjahr.SelectedValue)

            cmbJahr.DisplayMember = "disjahre"
            cmbJahr.ValueMember = "disjahre"
            cmbJahr.DataSource = dtJahre
        Catch ex As Exception
            ShowError(GetType(FVerwaltungIndex), "Fehler beim Befüllen der Combo(Jahre) " & vbNewLine & ex.Message, ex)
        End Try


    End Sub

    Private Sub LoadStruktur()
        Try
            ' Each column binds by its data property name, such as index_jahr, to a column
            ' returned by the select in LoadDaten; a name the query does not return leaves that
            ' grid column empty.
            AddTextboxColumnToDG(dgAusgabe, "colAutoID", "ID", "row_num", 10, 50, DataGridViewAutoSizeColumnsMode.None, True, False, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            AddTextboxColumnToDG(dgAusgabe, "colIndexJahr", "Index Jahr", "index_jahr", 10, 120, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            AddTextboxColumnToDG(dgAusgabe, "colIndexMonat", "Index Monat", "index_monat", 10, 120, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            AddTextboxColumnToDG(dgAusgabe, "colIndexValue", "Index Wert", "index_value", 10, 120, DataGridViewAutoSizeColumnsMode.None, False, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
        Catch ex As Exception
            ShowError(GetType(FVerwaltungIndex), "Fehler beim Laden der Struktur " & ex.Message, ex)
        End Try


    End Sub

    Private Sub LoadDaten()
        Try
            Dim strSql = "select * from T_PM_DOC_INDEX_VALUES" & vbNewLine
            ' "1=1" lets every filter that follows start with "and" regardless of which filters
            ' are present.
            strSql &= "where 1=1" & vbNewLine
            strSql &= "and index_uid='" & cmbIndexart.SelectedValue.ToString & "'" & vbNewLine
            strSql &= "and index_basisjahr='" & Convert.ToString(cmbBasisjahr.SelectedValue).Replace("'", "''") & "'" & vbNewLine
            ' The year filter is added only for a real year; when the combo is empty or shows the
            ' "Bitte wählen" entry, all years of the base year are listed.
            If cmbJahr.SelectedValue IsNot Nothing AndAlso cmbJahr.SelectedValue <> "Bitte wählen" Then
                strSql &= "and index_jahr='" & Convert.ToString(cmbJahr.SelectedValue).Replace("'", "''") & "'" & vbNewLine
            End If

            ' Sorting by year and then month keeps each year's twelve months together in calendar
            ' order.
            strSql &= " order by index_jahr,index_monat"

            m_dt = m_ds.RunQuery(strSql)

            dgAusgabe.DataSource = m_dt

        Catch ex As Exception
            ShowError(GetType(FVerwaltungIndex), "Fehler beim Laden der Daten " & ex.Message, ex)
        End Try
    End Sub

    Private Sub dgAusgabe_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgAusgabe.CellContentClick
        Try
            ' Header clicks arrive with RowIndex -1 and are ignored by this bounds check.
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
                If dgAusgabe.Columns(e.ColumnIndex).Name = "colDelete" Then
                    If MsgBox("Wollen Sie die Einheit wirklich löschen?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then

                    End If

                End If
            End If
        Catch ex As Exception
            ShowError(GetType(FVerwaltungIndex), "Fehler" & ex.Message, ex)
        End Try
    End Sub

    Private Sub dgAusgabe_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgAusgabe.CellValueChanged
        ' Any edit enables saving; Speichern disables the button again only after everything
        ' succeeded.
        cmdSave.Enabled = True
    End Sub

    Private Sub Speichern()

        Try
            ' Only rows in Modified state are written; added or deleted rows are not sent. If one
            ' update throws, the rows already written stay written and the reminder step is
            ' skipped.
            For Each dr As DataRow In m_dt.Rows
                If dr.RowState = DataRowState.Modified Then
                    Dblayer.UpdateIndexValues(m_ds, dr)
                End If
            Next

            If chkIndexRemind.Checked Then
                ' The picker value is stored as yyyyMMddHHmmss, the form that GetIndexRemindDate
                ' reads back; an existing event is aborted first.
                TORTERIO.PM.Runtime.ClientInterface.PMClient.CreateEventAbortExsisting(m_ds, "ProzessDokumente", "IndexInputRemind", "", dtpIndexRemind.Value.ToString("yyyyMMddHHmmss"), DRARALIOSecurityProvider.CurrentUser.ID)
            Else
                TORTERIO.PM.Runtime.ClientInterface.PMClient.AbortEvent(m_ds, "ProzessDokumente", "IndexInputRemind", "")
            End If
            MsgBox("Speichern erfolgreich", MsgBoxStyle.Information)
            cmdSave.Enabled = False
        Catch ex As Exception
            ShowError(GetType(FVerwaltungIndex), "Fehler beim Speichern " & ex.Message, ex)
        End Try
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Speichern()
    End Sub

    Private Sub cmbIndexart_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbIndexart.SelectedValueChanged

        LoadComboBasisJahreToIndexart()


    End Sub

    ''' <summary>
    ''' Rebinding cmbJahr can itself raise cmbJahr_SelectedIndexChanged, so LoadDaten may run twice
    ''' for one base-year change.
    ''' </summary>
    Private Sub cmbBasisjahr_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbBasisjahr.SelectedIndexChanged
        LoadComboIndexValues()
        LoadDaten()
    End Sub

    Private Sub cmbJahr_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbJahr.SelectedIndexChanged
        LoadDaten()
    End Sub

    Private Function ImportIndex(ByVal ds As TORTERIODataSource)
        Try
            Dim sbOut As String
            Dim strSql As String
            Dim strFilePath As String
            sbOut = ""
            m_ds = ds

            ' The values of the index type that the workbook fills are deleted once the workbook is
            ' open. If the import fails part-way, only the rows inserted so far remain.
            strSql = "delete from t_pm_doc_index_values where index_uid = @uid"

            strFilePath = ""

            strFilePath = "D:\Firma\Kunde\VPI Statistiken.xlsx"
            ' Excel is late bound through COM, so every call on xl and its workbook is resolved at
            ' run time and needs Excel installed on the client.
            Dim xl = CreateObject("Excel.Application")

            xl.Visible = True

            Dim xlMappe = xl.Workbooks.Open(strFilePath)
            ' Only the rows of the index type in VertragMain.VPI_UID are removed, the same type
            ' that ImportDaten inserts.
            m_ds.ExcecuteNonQuery(strSql, New Dictionary(Of String, Object) From {{"uid", VertragMain.VPI_UID}})

            ' Each call reads the sheet named "VPI " plus the base year, for example "VPI 1996",
            ' and stores that year as index_basisjahr. A missing sheet is caught inside
            ' ImportDaten, so the remaining years still import.
            ImportDaten(xlMappe, "1966")
            ImportDaten(xlMappe, "1976")
            ImportDaten(xlMappe, "1986")
            ImportDaten(xlMappe, "1996")
            ImportDaten(xlMappe, "2000")
            ImportDaten(xlMappe, "2005")
            ImportDaten(xlMappe, "2010")
            ImportDaten(xlMappe, "2015")

            sbOut &= "Beginn Import" & vbNewLine

            xl.Quit
        Catch ex As Exception
            ShowError(GetType(FVerwaltungIndex), "Fehler beim Import " & vbNewLine & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Expects years across row 3, starting at column 2, and months January to December in rows 4
    ''' to 15. UsedRange.Value returns a 1-based array relative to the used range's top-left cell,
    ''' so these indexes match sheet cells only when that range starts at A1.
    ''' </summary>
    Private Sub ImportDaten(ByVal xlMappe As Object, ByVal Jahr As String)
        Try
            Dim xlSheet As Object
            Dim aktRow As Integer
            Dim xlRange As Object
            Dim arrValues As Array
            Dim jahrSpalte As Integer

            aktRow = 0

            xlSheet = xlMappe.Worksheets("VPI " & Jahr)
            xlRange = xlSheet.UsedRange

            arrValues = xlRange.Value
            For jahrSpalte = 2 To arrValues.GetUpperBound(1)

                ' The first empty year cell ends the scan of the sheet.
                If arrValues(3, jahrSpalte) = Nothing OrElse arrValues(3, jahrSpalte).ToString = "" Then
                    Exit For
                End If
                For monatZeile = 4 To 15
                    ' The first empty month ends that year's column, so a partly filled year
                    ' imports only its leading months.
                    If arrValues(monatZeile, jahrSpalte) = Nothing OrElse arrValues(monatZeile, jahrSpalte).ToString = String.Empty Then
                        Exit For
                    End If
                    Dim insert As New InsertUpateManager(m_ds, "t_pm_doc_index_values")
                    insert.AddDataParameter("index_uid", VertragMain.VPI_UID.ToString)
                    insert.AddDataParameter("index_basisjahr", Jahr)
                    insert.AddDataParameter("index_Jahr", arrValues(3, jahrSpalte))
                    ' Month number is the row minus 3, for example row 4 gives 1 and row 15 gives
                    ' 12.
                    insert.AddDataParameter("index_Monat", monatZeile - 3)
                    insert.AddDataParameter("index_Value", arrValues(monatZeile, jahrSpalte))
                    ' Each month is inserted as its own row, one statement per value.
                    insert.PerformInsert()
                Next

            Next


        Catch ex As Exception
            ShowError(GetType(FVerwaltungIndex), "Fehler beim Einfügen" & vbNewLine & ex.Message, ex)
        End Try
    End Sub

    Private Sub cmdImportIndex_Click(sender As Object, e As EventArgs) Handles cmdImportIndex.Click
        If MsgBox("Wollen Sie den VPI wirklich übernehmen", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            ImportIndex(m_ds)

        End If
    End Sub

    Private Sub cmnuAddBasisJahr_Click(sender As Object, e As EventArgs) Handles cmnuAddBasisJahr.Click
        Try
            ' An empty base year is passed because a new base year is being added. ShowDialog does
            ' not dispose the form on close, hence the explicit Dispose.
            Dim frmAdd As New FAddIndex(m_ds, EnumArt.Basisjahr, CType(cmbIndexart.SelectedValue, Guid), "", cmbIndexart.Text)
            frmAdd.StartPosition = FormStartPosition.CenterParent
            frmAdd.Icon = System.Drawing.Icon.FromHandle(My.Resources.PlugInIcon.GetHicon)
            frmAdd.ShowDialog()
            If frmAdd.DialogResult = Windows.Forms.DialogResult.OK Then
                ' Only an OK result reloads the base years, so a cancelled dialog leaves the combo
                ' untouched.
                LoadComboBasisJahreToIndexart()
            End If
            frmAdd.Dispose()
        Catch ex As Exception
            ShowError(GetType(FVerwaltungIndex), "Fehler " & vbNewLine & ex.Message, ex)
        End Try
    End Sub

    Private Sub cmnuAddJahr_Click(sender As Object, e As EventArgs) Handles cmnuAddJahr.Click
        Try
            ' SelectedValue.ToString throws when no base year is selected; the catch shows the
            ' error and no dialog opens.
            Dim frmAdd As New FAddIndex(m_ds, EnumArt.Jahr, CType(cmbIndexart.SelectedValue, Guid), cmbBasisjahr.SelectedValue.ToString, cmbIndexart.Text)
            frmAdd.StartPosition = FormStartPosition.CenterParent
            frmAdd.Icon = System.Drawing.Icon.FromHandle(My.Resources.PlugInIcon.GetHicon)
            frmAdd.ShowDialog()
            If frmAdd.DialogResult = Windows.Forms.DialogResult.OK Then
                LoadComboIndexValues()
            End If
            frmAdd.Dispose()
        Catch ex As Exception
            ShowError(GetType(FVerwaltungIndex), "Fehler " & vbNewLine & ex.Message, ex)
        End Try
    End Sub

    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        ' Opens the add menu 10 pixels right of and below the button's top-left corner.
        cmsAdd.Show(sender, 10, 10)
    End Sub

    Private Sub chkIndexRemind_CheckedChanged(sender As CheckBox, e As EventArgs) Handles chkIndexRemind.CheckedChanged
        ' The picker is editable only while the reminder is checked, and Speichern reads it only
        ' in that case.
        dtpIndexRemind.Enabled = sender.Checked
    End Sub
End Class
