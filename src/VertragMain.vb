' A plug-in user control that lists process documents in the grid dgVertrag, with a detail control
' in the second panel of panVertrag. Each constructor picks up security policies and the project's
' default data source, fills the filter combos and starts a 250 ms timer. The Load handler then
' builds the header, detail control and grid structure, loads the grid and applies permissions
' while m_RejectEvents is raised. It finally fires the selection handler once with m_LoadNew set
' and marks the control as loaded. After that, setting AssignHID reloads the grid.
Imports System.Drawing
Imports System.Xml.Serialization
Imports CommonUIControls
Imports TORTERIO
Imports TORTERIO.BLL
Imports TORTERIO.BLL.Core
Imports TORTERIO.BLL.DRARALIO
Imports TORTERIO.RKVView.BLL
Imports TORTERIO.SysEnums
Imports TORTERIO.Tools
Imports TORTERIO.Tools.Extensions.ExtensionsIEnumerable
Imports TORTERIO.UI
Imports TORTERIO.UI.Generic
Imports TORTERIO.XMLStructure
Imports Rectangle = TORTERIO.BLL.Rectangle

<TORTERIO.PlugInLib.PlugInInfoAttribute("ProzessDokumente", True, "ProzessDokumente", False, "", True)>
<TORTERIO.PlugInLib.SecurityInfoAttribute(New String() {"ProzessDokumente"})>
Partial Public Class VertragMain
    Inherits TORTERIO.PlugInLib.AbstractPlugInUC

    ''' <summary>
    ''' Shared, so all instances of the control use one serializer, which XmlSerializer makes costly
    ''' to build per instance.
    ''' </summary>
    Private Shared Serializer As New XmlSerializer(GetType(DataVisualizer.SerializeableDataVisualizer))

    Private m_dv As DataVisualizer
    Private m_datasource As TORTERIODataSource

    Public Shared VPI_UID As New Guid("981F8B90-B86B-454B-AD69-74573C478AB9")

    Private m_SecPolicy As DRARALIOSecurityPolicy
    Private m_SecPolicyIndexeingabe As DRARALIOSecurityPolicy
    Private m_SecPolicyShowVersicherung As DRARALIOSecurityPolicy
    Private m_pluginmanager As TORTERIO.PlugInLib.PlugInManager
    Private m_timer As New System.Windows.Forms.Timer
    Private m_dt As DataTable

    Private m_Detail As ucVertragDetail
    Private m_DetailTyp As ucTypDetail
    ''' <summary>
    ''' Both start at -1, which no grid row index takes, so neither names a row before it is first
    ''' assigned.
    ''' </summary>
    Private m_LastSelected_DokID As Integer = -1
    Private m_FirstVisibleRowIndex As Integer = -1
    Private m_Einblenden As Boolean = False
    Private m_Header As New TORTERIO.PlugInLib.ucHeader
    ''' <summary>
    ''' Raised only around the one direct call to dgver_SelectionChanged at the end of the Load
    ''' handler.
    ''' </summary>
    Private m_LoadNew As Boolean = False
    ''' <summary>
    ''' Set near the end of the Load handler; until then AssignHID only stores its value.
    ''' </summary>
    Private m_IsLoaded As Boolean = False
    Private m_ShowDetails As Boolean = True

    Private Const GroupID_RKVAdmin As Integer = 237

    Public Shared p_PlugInUeberschrift As String
    Public Shared p_HeaderUeberschrift As String
    Public Shared p_LiegBezeichnung As String
    Private m_AssignHID As String

    ''' <summary>
    ''' Shared, so its value is seen by every instance of the control.
    ''' </summary>
    Public Shared m_RefreshCombo As Boolean = False
    Private m_FromWI As Boolean
    ''' <summary>
    ''' Both dates start at construction time, but the date filter stays off until
    ''' m_FilterDatumAktiv is raised; the price range likewise starts at 0 to 0 with its filter off.
    ''' </summary>
    Private m_DateFrom As Date = Now
    Private m_DateTo As Date = Now
    Private m_FilterDatumAktiv As Boolean = False
    Private m_PreisFrom As Double = 0.00000
    Private m_PreisTo As Double = 0.00000
    Private m_FilterPreisAktiv As Boolean = False


    ''' <summary>
    ''' Before Load has finished this only stores the value. Afterwards it creates the detail
    ''' control if needed, hands it the value and reloads the grid with LoadDG(False).
    ''' </summary>
    Public Property AssignHID As String
        Get
            Return m_AssignHID
        End Get
        Set(value As String)
            m_AssignHID = value

            If m_IsLoaded Then
                If m_Detail Is Nothing Then
                    LoadUCDetail()
                End If
                If m_Detail IsNot Nothing Then
                    m_Detail.AssignHID = value
                End If

                LoadDG(False)
            End If
        End Set
    End Property

    Public Property FromWI As Boolean
        Get
            Return m_FromWI
        End Get
        Set(value As Boolean)
            m_FromWI = value
        End Set
    End Property

    ''' <summary>
    ''' Read back from the details link: true hides the link, collapses the detail panel and takes
    ''' the context menu off the grid.
    ''' </summary>
    Public Property HideDetails As Boolean
        Get
            Return Not lnkDetails.Visible
        End Get
        Set(value As Boolean)
            lnkDetails.Visible = Not value
            panVertrag.Panel2Collapsed = value
            dgVertrag.ContextMenuStrip = IIf(value, Nothing, cmnuSelect)
            cmnuSelect = IIf(value, Nothing, cmnuSelect)
        End Set
    End Property


    ''' <summary>
    ''' Walks every row view of the grid's data source and keeps those whose rowChecked column is
    ''' true. The source must enumerate DataRowView items, and a DBNull in rowChecked makes CBool
    ''' throw.
    ''' </summary>
    ReadOnly Property SelectedDocuments() As List(Of DataRowView)
        Get

            Dim ret As New List(Of DataRowView)

            For Each row As DataRowView In dgVertrag.DataSource
                If CBool(row.Item("rowChecked")) Then
                    ret.Add(row)
                End If
            Next

            Return ret

        End Get
    End Property

    ''' <summary>
    ''' Returns the row behind the first selected grid row, or Nothing when no row is selected.
    ''' </summary>
    ReadOnly Property SelectedRow() As DataRow
        Get
            If dgVertrag.SelectedRows.Count > 0 Then
                Return DirectCast(dgVertrag.SelectedRows(0).DataBoundItem, DataRowView).Row
            Else
                Return Nothing
            End If
        End Get
    End Property

    ReadOnly Property RowCount() As Integer
        Get
            Return dgVertrag.Rows.Count
        End Get
    End Property

    Public Property DataGridContextMenu() As ContextMenuStrip
        Get
            Return dgVertrag.ContextMenuStrip
        End Get
        Set(value As ContextMenuStrip)
            dgVertrag.ContextMenuStrip = value
        End Set
    End Property


#Region "Initialisierung"

    ''' <summary>
    ''' Uses the plain ProzessDokumente policies and reports any setup error in a message box.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        Try
            InitializeComponent()
            ' The detail panel can't be dragged below 380 pixels.
            panVertrag.Panel2MinSize = 380
            m_SecPolicy = DRARALIOSecurityProvider.GetInheritedSecPolicy("ProzessDokumente")
            m_SecPolicyIndexeingabe = DRARALIOSecurityProvider.GetInheritedSecPolicy("ProzessDokumenteIndexeingabe")
            m_SecPolicyShowVersicherung = DRARALIOSecurityProvider.GetInheritedSecPolicy("ProzessDokumenteShowVersicherung")
            m_datasource = XMLProject.ActiveProject.DefaultDataSource
            dgVertrag.AutoGenerateColumns = False
            LoadCombo()
            LoadComboCheck()
            LoadComboBearbeiter()
            ' Ticks every 250 ms from construction on.
            m_timer.Interval = 250
            m_timer.Enabled = True
            TORTERIO.RKVView.CommonUIControls.Tools.DataGridViewServiceProvider.Register(dgVertrag)
            TORTERIO.Tools.DataGridViewTools.DoubleBuffered(dgVertrag, True)
            m_Header = New TORTERIO.PlugInLib.ucHeader
            LoadIndividuelleTexte()

            ' Only this constructor listens for session value changes.
            AddHandler SessionService.SessionValueChanged, AddressOf OnSessionValueChanged
        Catch ex As Exception
            MsgBox("Fehler bei laden." & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Uses the _DOX policy variants for the main and insurance policies and logs errors through
    ''' LogHandler. Unlike the default constructor, it sets no detail panel minimum, no double
    ''' buffering and no session handler.
    ''' </summary>
    Public Sub New(ByVal fromWI As Boolean, showDetails As Boolean)

        ' This call is required by the Windows Form Designer.
        Try
            InitializeComponent()
            m_FromWI = fromWI
            m_ShowDetails = showDetails
            m_SecPolicy = DRARALIOSecurityProvider.GetInheritedSecPolicy("ProzessDokumente_DOX")
            m_SecPolicyShowVersicherung = DRARALIOSecurityProvider.GetInheritedSecPolicy("ProzessDokumenteShowVersicherung_DOX")
            m_SecPolicyIndexeingabe = DRARALIOSecurityProvider.GetInheritedSecPolicy("ProzessDokumenteIndexeingabe")
            m_datasource = XMLProject.ActiveProject.DefaultDataSource
            dgVertrag.AutoGenerateColumns = False
            LoadCombo()
            LoadComboCheck()
            LoadComboBearbeiter()
            m_timer.Interval = 250
            m_timer.Enabled = True

            TORTERIO.RKVView.CommonUIControls.Tools.DataGridViewServiceProvider.Register(dgVertrag)

            m_Header = New TORTERIO.PlugInLib.ucHeader
            LoadIndividuelleTexte()

        Catch ex As Exception
            LogHandler.ShowError(GetType(VertragMain), ex.ToString(), ex)
        End Try

    End Sub

    Private Sub VertragMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            m_pluginmanager = PlugInManager
            If ContainerForm IsNot Nothing Then
                ContainerForm.Icon = Icon.FromHandle(My.Resources.PlugInIcon.GetHicon())
            End If
            ' Raised while the header, detail control and grid are built and filled, and lowered
            ' again just before LoadView.
            m_RejectEvents = True
            DetailsEinAusblenden(True)

            LoadHeader()

            LoadUCDetail()
            LoadDGstruktur()
            ' CheckBoxItems(5) is the fifth entry, "Gültig" (CheckBoxItems(0) is the control's own
            ' blank entry). It is ticked before the first LoadDG call.
            cmbCheck.CheckBoxItems(5).Checked = True
            LoadDG(True)

            LoadBerechtigung()

            DataGridFilterBox1.SetFiltertext = My.Resources.strFilterBox
            m_RejectEvents = False
            ' m_LoadNew is raised only for this one call, which passes no event arguments.
            LoadView()
            'reset letzte Auswahldaten
            m_LoadNew = True
            dgver_SelectionChanged(Me, Nothing)
            m_LoadNew = False
            ' Attached only after the first load, so filter changes made during setup don't reach
            ' the handler.
            AddHandler dgVertrag.FilterStringChanged, AddressOf dgVertrag_FilterStringChanged
            m_IsLoaded = True
            ' Runs after m_IsLoaded is set, so an error while filling this menu combo no longer
            ' keeps the control marked as unloaded.
            LoadMenuPruefKZ()
        Catch ex As Exception
            ' Any earlier failure skips the rest of the load, leaving m_IsLoaded false.
            LogHandler.ShowError(GetType(VertragMain), "Fehler beim Laden" & ex.Message, ex)
        End Try

    End Sub

    Private m_HideHeader As Boolean = False

    Private Sub LoadHeader()
        ' The header is added only while m_HideHeader is false, which is its initial value.
        If Not m_HideHeader Then
            panTop.Controls.Add(m_Header)
            ' ShowReports is set twice; the later true is the value that holds.
            m_Header.ShowReports = False
            m_Header.ShowHelp = True
            m_Header.ShowReports = True
            AddHandler m_Header.HelpClicked, AddressOf cmdHelp_Click
            AddHandler m_Header.ReportClicked, AddressOf Reports_Click
            ' Fill docking makes the header take up all of panTop.
            m_Header.Dock = DockStyle.Fill
        End If
    End Sub

#End Region

    Private m_RejectEvents As Boolean
    ''' <summary>
    ''' Open report windows, kept one per Guid key.
    ''' </summary>
    Private m_ReportWindows As New Dictionary(Of Guid, FReports)
    Private m_VertragsIDsReport As String

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btUnloadFilter As Button
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents cmnuMangeFilter As ToolStripMenuItem

    ''' <summary>
    ''' Fills the check-mark menu box like the detail's combo, with a blank first entry.
    ''' </summary>
    Private Sub LoadMenuPruefKZ()
        Try
            ' The returned table must have PruefKZ and PruefKZName columns, or the assignments for
            ' the blank row fail.
            Dim dt As DataTable = Dblayer.LoadPruefkennzeichenData(m_datasource)
            Dim dr As DataRow = dt.NewRow
            dr("PruefKZ") = ""
            dr("PruefKZName") = ""
            dt.Rows.InsertAt(dr, 0)
            ' A combo hosted in a menu has no binding context of its own, without which it lists nothing.
            cmnuVertrgspruefungkennzeichen.ComboBox.BindingContext = BindingContext
            cmnuVertrgspruefungkennzeichen.ComboBox.ValueMember = "PruefKZ"
            cmnuVertrgspruefungkennzeichen.ComboBox.DisplayMember = "PruefKZName"
            ' The data source is set last, after the value and display members, so the first
            ' binding already uses both columns.
            cmnuVertrgspruefungkennzeichen.ComboBox.DataSource = dt
        Catch ex As Exception
            LogHandler.ShowError(GetType(VertragMain), "Fehler beim Laden der Vertragsprüfungskennzeichen!", ex)
        End Try
    End Sub

End Class
