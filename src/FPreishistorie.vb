' Shows the price history of one contract and price type in a grid, where rows can be edited,
' added and deleted. The constructor stores the data source, IDs, caption texts and read-only
' flag. On Load the columns are built, the rows are fetched and bound, and the read-only flag is
' applied, in that order. Any cell edit enables cmdSave. Add, delete and closing all read that
' enabled state as "there are unsaved edits". m_DialogResult records whether anything reached the
' database, and FormClosing hands it to the caller.
Imports ISH.XMLStructure
Imports ISH.BLL

Public Class FPreishistorie

    Private m_ds As TORTERIO.XMLStructure.TORTERIODataSource
    ''' <summary>
    ''' Table returned by Dblayer.GetPreishistorie and bound to the grid. Each reload replaces it
    ''' with a fresh one.
    ''' </summary>
    Private m_dt As DataTable
    Private m_VertragID As Integer
    Private m_PreisTypID As Guid
    Private m_Button_Title_Text As String
    Private m_Label_Column_Text As String
    ''' <summary>
    ''' Only FormClosing copies this into the form's DialogResult. Add, delete and a completed save
    ''' set it to OK.
    ''' </summary>
    Private m_DialogResult As DialogResult = DialogResult.Cancel
    Private m_ReadOnly As Boolean


    ''' <summary>
    ''' Button_Title_Text becomes the window caption. Label_Column_Text becomes Label1's text and
    ''' also the header of the price column built in LoadStruktur.
    ''' </summary>
    Public Sub New(ByVal ds As TORTERIO.XMLStructure.TORTERIODataSource, ByVal VertragID As Integer, ByVal PreisTypID As Guid, ByVal Button_Title_Text As String, ByVal Label_Column_Text As String, ByVal [ReadOnly] As Boolean)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_ds = ds
        m_VertragID = VertragID
        m_PreisTypID = PreisTypID
        m_Button_Title_Text = Button_Title_Text
        m_Label_Column_Text = Label_Column_Text
        m_ReadOnly = [ReadOnly]

        Me.Text = Button_Title_Text
        Me.Label1.Text = Label_Column_Text

        ' With auto-generation off, the grid shows only the columns that LoadStruktur adds, not
        ' every field of the bound table.
        Me.dgPreishistorie.AutoGenerateColumns = False

    End Sub

    Private Sub fPreishistorie_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            LoadStruktur()
            LoadDaten()
            LoadRights()
        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(FPreishistorie), "Fehler beim Laden " & ex.Message, ex)
        End Try

    End Sub

    Private Sub LoadStruktur()
        Try

            ' dem User die Möglichkeit geben, %-Steigerungen anzugeben, Nomalisierung nötig!
            ' kann man mit Hardcodierung griffig machen
            Dim dt As New DataTable
            dt.Columns.Add("ID")
            dt.Columns.Add("Wert")
            Dim dr As DataRow
            dr = dt.NewRow()
            dr("ID") = 1
            dr("Wert") = "Prozent"
            dt.Rows.Add(dr)
            dr = dt.NewRow()
            dr("ID") = 2
            dr("Wert") = "Betrag"
            dt.Rows.Add(dr)

            TORTERIO.BLL.FMCommon.AddTextboxColumnToDG(Me.dgPreishistorie, "colWert", m_Label_Column_Text, "Preis", 20, 80, DataGridViewAutoSizeColumnsMode.None, True, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            TORTERIO.BLL.FMCommon.AddDatumColumnToDG(Me.dgPreishistorie, "colVon", "gültig von", "preisvon", 120, DataGridViewAutoSizeColumnsMode.None, False, True, "", DataGridViewContentAlignment.MiddleLeft)
            TORTERIO.BLL.FMCommon.AddDatumColumnToDG(Me.dgPreishistorie, "colBis", "gültig bis", "preisbis", 120, DataGridViewAutoSizeColumnsMode.None, False, True, "", DataGridViewContentAlignment.MiddleLeft)

            TORTERIO.BLL.FMCommon.AddTextboxColumnToDG(Me.dgPreishistorie, "colAnmerkung", "Anmerkung", "Anmerkung", 2500, 10, DataGridViewAutoSizeColumnsMode.Fill, False, True, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            TORTERIO.BLL.FMCommon.AddTextboxColumnToDG(Me.dgPreishistorie, "colTypWert", "Steigerung", "typwert", 20, 80, DataGridViewAutoSizeColumnsMode.None, True, False, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            TORTERIO.BLL.FMCommon.AddTextboxColumnToDG(Me.dgPreishistorie, "colTyp", "Typ", "typ", 20, 80, DataGridViewAutoSizeColumnsMode.None, True, False, "", DataGridViewContentAlignment.MiddleLeft, Nothing)
            TORTERIO.BLL.FMCommon.AddCmbBoxColumnToDG(Me.dgPreishistorie, "colDGTyp", "Typ", "typ", 100, dt, "wert", "ID", DataGridViewAutoSizeColumnsMode.None, False, True, "", DataGridViewContentAlignment.NotSet)

            TORTERIO.BLL.FMCommon.AddDeleteColumnToDG(Me.dgPreishistorie)

        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(FPreishistorie), "Fehler beim Laden der Struktur " & ex.Message, ex)
        End Try
    End Sub

    Private Sub LoadDaten()
        Try

            ' Runs on Load and after every insert or delete. If the fetch throws, m_dt and the
            ' grid keep the previous table.
            m_dt = Dblayer.GetPreishistorie(m_ds, m_VertragID, m_PreisTypID)
            dgPreishistorie.DataSource = m_dt

        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(FPreishistorie), "Fehler beim Laden der Daten " & ex.Message, ex)
        End Try
    End Sub

    Private Sub LoadRights()

        Try
            ' Only adding, saving and grid editing are locked here. Delete clicks are blocked
            ' separately by the m_ReadOnly check in CellContentClick.
            If m_ReadOnly Then
                cmdAdd.Enabled = False
                dgPreishistorie.ReadOnly = True
                cmdSave.Enabled = False
            End If
        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(FPreishistorie), "Fehler beim Laden der Rechte" & ex.Message, ex)
        End Try

    End Sub

    Private Sub dgPreishistorie_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgPreishistorie.CellContentClick
        Try
            ' Clicks on the column header or row header report index -1, so they are ignored.
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub

            If Not Me.m_ReadOnly Then
                If Me.dgPreishistorie.Columns.Item(e.ColumnIndex).Name = "colDelete" Then
                    If MsgBox("Wollen Sie den Eintrag wirklich löschen?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        Dim dr As DataRowView = Me.dgPreishistorie.Rows.Item(e.RowIndex).DataBoundItem
                        ' Deletes go straight to the database by "autoid" and do not wait for
                        ' Speichern. Unsaved edits are saved first, as the reload drops them.
                        If cmdSave.Enabled Then cmdSave_Click(cmdSave, EventArgs.Empty)
                        ' A save that was refused by the "gültig bis" check or that failed leaves
                        ' cmdSave enabled, so the delete is abandoned rather than losing those
                        ' edits.
                        If cmdSave.Enabled Then Exit Sub
                        ' The key comes from the bound row's autoid field.
                        Dblayer.DeletePreisHistorie(m_ds, CInt(dr("autoid")))
                        LoadDaten()
                        m_DialogResult = Windows.Forms.DialogResult.OK

                    End If
                End If
            End If

        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(FPreishistorie), "Fehler" & ex.Message, ex)
        End Try
    End Sub

    Private Sub dgPreishistorie_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgPreishistorie.CellValueChanged
        ' Acts as the dirty flag for the whole form. It is cleared only when Speichern finishes
        ' without an exception.
        cmdSave.Enabled = True
    End Sub

    Private Sub Speichern()
        Try
            ' Only rows in the Modified state are written. New entries already went in through
            ' InsertPreishistorie and deletions through DeletePreisHistorie, so Added and Deleted
            ' rows are not handled here.
            For Each dr As DataRow In m_dt.Rows

                If dr.RowState = DataRowState.Modified Then
                    Dblayer.UpdatePreisHistorie(m_ds, dr)
                End If
            Next

            ' Reached only if every update succeeded. An exception skips these lines and leaves
            ' cmdSave enabled, which the callers read as failure.
            m_DialogResult = Windows.Forms.DialogResult.OK
            MsgBox("Speichern erfolgreich", MsgBoxStyle.Information)
            cmdSave.Enabled = False

        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(FPreishistorie), "Fehler beim Speichern " & ex.Message, ex)
        End Try
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Try
            Close()
        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(FPreishistorie), "Fehler beim Schließen des Fenster " & vbNewLine & ex.Message, ex)
        End Try

    End Sub

    Private Sub FPreishistorie_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Unsaved edits exist, so closing needs confirmation. Answering No cancels the close
            ' and keeps the edits in the grid.
            If Me.cmdSave.Enabled = True Then
                If MsgBox("Wollen Sie ohne zu speichern schließen?", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    ' The dialog result comes from m_DialogResult. It stays Cancel unless an entry
                    ' was added or deleted or a save succeeded.
                    Me.DialogResult = m_DialogResult
                    e.Cancel = False
                Else
                    e.Cancel = True
                End If
            Else
                Me.DialogResult = m_DialogResult
                e.Cancel = False

            End If

        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(FPreishistorie), " " & vbNewLine & ex.Message, ex)
        End Try
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Dim dr As DataRow
        Dim iCountdates As Integer = 0
        ' The row being edited is taken over too, as the user left it.
        dgPreishistorie.BindingContext(m_dt).EndCurrentEdit()

        ' A row with no "gültig bis" date is the open-ended current price, and at most one is
        ' allowed. For example, three rows with one dated and two empty end dates give iCountdates
        ' 2, and the save is refused. Zero or one empty row lets the save go ahead.
        For Each dr In CType(dgPreishistorie.DataSource, DataTable).Rows

            If IsDBNull(dr("preisbis")) Then
                iCountdates += 1
            End If
        Next
        ' A refused save leaves cmdSave enabled, and add and delete stop on that.
        If iCountdates > 1 Then

            MsgBox("In der Spalte ""gültig bis"" darf nur bei einer Zeile kein Eintrag(Leereintrag) sein!" & vbNewLine & "Bitte geben Sie gültige Werte ein.", MsgBoxStyle.Information)
        Else

            Speichern()

        End If

    End Sub

    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        Try
            ' An empty box fails the first test. Text such as "abc" fails IsNumeric. Both cases
            ' show the message and insert nothing.
            If Not tbPreis.Text = String.Empty AndAlso IsNumeric(tbPreis.Text) Then

                ' IsNumeric and CDbl both use the current culture, so under a German culture
                ' "12,50" becomes 12.5. Unsaved edits are saved first, as the reload drops them.
                If cmdSave.Enabled Then cmdSave_Click(cmdSave, EventArgs.Empty)
                ' Same guard as in delete: if the preceding save was refused or failed, no entry
                ' is inserted.
                If cmdSave.Enabled Then Exit Sub
                ' The new entry takes its price from tbPreis and its start date from dtpDatumVon.
                ' No end date is passed, and the reload then shows the row as stored.
                Dblayer.InsertPreishistorie(m_ds, m_VertragID, CDbl(tbPreis.Text), dtpDatumVon.Value, m_PreisTypID)
                Me.LoadDaten()
                m_DialogResult = Windows.Forms.DialogResult.OK
            Else
                MsgBox("Preis muss ausgefüllt sein und numerisch sein", MsgBoxStyle.Information)
            End If

        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(FPreishistorie), "Fehler " & ex.Message, ex)
        End Try

    End Sub

End Class
