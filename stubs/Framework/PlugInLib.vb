' Stand-in for the host framework's plug-in library (TORTERIO.PlugInLib): plug-in base control, manager (with a plain help viewer), header.
Imports TORTERIO.DRARALIO

Namespace TORTERIO.PlugInLib

    <AttributeUsage(AttributeTargets.Class)>
    Public Class PlugInInfoAttribute
        Inherits Attribute
        Public ReadOnly Property Key As String
        Public ReadOnly Property TabName As String
        Public Sub New(key As String, visible As Boolean, tabName As String, singleInstance As Boolean, group As String, docked As Boolean)
            Me.Key = key
            Me.TabName = tabName
        End Sub
    End Class

    <AttributeUsage(AttributeTargets.Class)>
    Public Class SecurityInfoAttribute
        Inherits Attribute
        Public Property PolicyNames As String()
        Public Sub New(policyNames As String())
            Me.PolicyNames = policyNames
        End Sub
    End Class

    Public Class AbstractPlugInUC
        Inherits UserControl
        Public Property PlugInManager As PlugInManager
        Public Property ContainerForm As Form
    End Class

    Public Class PlugInInfo
        Public Property TabName As String
    End Class

    Public Class PlugInManager
        Public Shared Property Instance As PlugInManager
        Public Shared Property ReportsPath As String
        Public Shared Property PluginSwitch As New PluginSwitch
        Public ReadOnly Property PlugIns As New Dictionary(Of String, PlugInInfo)
        Public Property SecurityProvider As DRARALIOSecurityProvider

        ''' <summary>Stand-in for the CHM help viewer: a window showing the topic asked for (the part after the last "::/").</summary>
        Public Shared Sub ShowHelp(owner As Control, url As String)
            Dim i = url.LastIndexOf("::/")
            Dim frm As New Form With {.Name = "FHilfe", .Text = "Hilfe - " & If(i < 0, url, url.Substring(i + 3)), .Size = New Size(500, 200), .StartPosition = FormStartPosition.CenterParent}
            frm.Controls.Add(New TextBox With {.Name = "txtThema", .Text = url, .ReadOnly = True, .Multiline = True, .Dock = DockStyle.Fill})
            frm.Show(owner?.FindForm())
        End Sub
    End Class

    Public Class PluginSwitch
        ''' <summary>Stand-in for switching the host to another plug-in: it shows which element it was asked for.</summary>
        Public Sub SwitchPluginDOX(pluginKey As String, hid As Object)
            MessageBox.Show("Wechsel zu " & pluginKey & ": " & hid.ToString(), "PluginSwitch")
        End Sub
    End Class

    ''' <summary>The plug-in's title bar: title, and links that raise ReportClicked and HelpClicked.</summary>
    Public Class ucHeader
        Inherits UserControl
        Private ReadOnly m_Title As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleLeft, .Font = New Font(SystemFonts.DefaultFont.FontFamily, 12, FontStyle.Bold)}
        Private ReadOnly m_Links As New FlowLayoutPanel With {.Dock = DockStyle.Right, .AutoSize = True, .WrapContents = False, .Padding = New Padding(0, 20, 8, 0)}
        Private ReadOnly m_Reports As New LinkLabel With {.Text = "Berichte", .AutoSize = True}
        Private ReadOnly m_Help As New LinkLabel With {.Text = "Hilfe", .AutoSize = True}
        Private m_ShowReports, m_ShowHelp As Boolean
        Public Event HelpClicked As EventHandler
        Public Event ReportClicked As EventHandler

        Public Sub New()
            m_Links.Controls.AddRange({m_Reports, m_Help})
            Controls.AddRange({m_Title, m_Links})
            AddHandler m_Reports.LinkClicked, Sub() RaiseEvent ReportClicked(Me, EventArgs.Empty)
            AddHandler m_Help.LinkClicked, Sub() RaiseEvent HelpClicked(Me, EventArgs.Empty)
        End Sub

        Public Property Title As String
            Get
                Return m_Title.Text
            End Get
            Set(value As String)
                m_Title.Text = value
            End Set
        End Property

        Public Property ShowReports As Boolean
            Get
                Return m_ShowReports
            End Get
            Set(value As Boolean)
                m_ShowReports = value
                m_Reports.Visible = value
            End Set
        End Property

        Public Property ShowHelp As Boolean
            Get
                Return m_ShowHelp
            End Get
            Set(value As Boolean)
                m_ShowHelp = value
                m_Help.Visible = value
            End Set
        End Property
    End Class

End Namespace
