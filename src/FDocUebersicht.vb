Imports TORTERIO.XMLStructure

''' <summary>
''' Non-modal document window for a contract; reports its closing through EventFensterClose.
''' </summary>
Public Class FDocUebersicht
    Private m_ds As TORTERIODataSource
    Private m_PluginManager As TORTERIO.PlugInLib.PlugInManager

    Public Event EventFensterClose()

    ''' <summary>Category and word id of the documents shown, e.g. "1350-10".</summary>
    Public Property ZusaetzlicheIDs As String
    Public Property ZugewieseneAutoID As Integer

    Public Sub New(ds As TORTERIODataSource, pluginManager As TORTERIO.PlugInLib.PlugInManager)
        InitializeComponent()
        m_ds = ds
        m_PluginManager = pluginManager
        ' The grid is added before the button, so the button docks to the bottom and the Fill grid
        ' takes the remaining space.
        Dim cmdZuweisen As New Button With {.Name = "cmdZuweisen", .Text = "Dem Vertrag zuweisen", .Dock = DockStyle.Bottom, .Height = 30}
        AddHandler cmdZuweisen.Click, AddressOf Zuweisen
        Controls.Add(dgAlle)
        Controls.Add(cmdZuweisen)
        ' Every document in t_doc_ext is loaded once here, sorted by name then docid, and the grid
        ' is not reloaded after an assignment.
        dgAlle.DataSource = m_ds.RunQuery("select docid, bezeichnung, key_value, schlagwoerter, schlagwoerter2 from t_doc_ext order by bezeichnung, docid")
    End Sub

    Private ReadOnly dgAlle As New DataGridView With {.Name = "dgAlle", .Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect}

    ''' <summary>Assigns the selected documents to contract ZugewieseneAutoID under the category and word of ZusaetzlicheIDs.</summary>
    Private Sub Zuweisen(sender As Object, e As EventArgs)
        ' ZusaetzlicheIDs must be set to "category-word" before the click. For example, "1350-10"
        ' gives category 1350 and word 10, and text without a dash fails at ids(1).
        Dim ids = ZusaetzlicheIDs.Split("-"c)
        For Each r As DataGridViewRow In dgAlle.SelectedRows
            ' The insert runs only when no row with the same document, contract, category and word
            ' exists, so repeated assignment adds no duplicates.
            m_ds.ExcecuteNonQuery("insert into t_pm_doc_zuw (docid, vertragsid, categoryid, wid) select @d, @v, @c, @w where not exists " &
                "(select 1 from t_pm_doc_zuw where docid = @d and vertragsid = @v and categoryid = @c and wid = @w)",
                New Dictionary(Of String, Object) From {{"d", CInt(r.Cells("docid").Value)}, {"v", ZugewieseneAutoID}, {"c", CInt(ids(0))}, {"w", CInt(ids(1))}})
        Next
    End Sub

    Private Sub FDocUebersicht_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Raised on every close, whatever closed the form.
        RaiseEvent EventFensterClose()
    End Sub
End Class
