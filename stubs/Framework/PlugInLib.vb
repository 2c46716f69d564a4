' Stand-in for the host framework's plug-in library (TORTERIO.PlugInLib): plug-in base control, manager, header.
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
        Public Shared Property PluginSwitch As PluginSwitch
        Public ReadOnly Property PlugIns As New Dictionary(Of String, PlugInInfo)
        Public Property SecurityProvider As DRARALIOSecurityProvider

        Public Shared Sub ShowHelp(owner As Control, url As String)
            Throw New NotImplementedException()
        End Sub
    End Class

    Public Class PluginSwitch
        Public Sub SwitchPluginDOX(pluginKey As String, hid As Object)
            Throw New NotImplementedException()
        End Sub
    End Class

    Public Class ucHeader
        Inherits UserControl
        Public Property Title As String
        Public Property ShowReports As Boolean
        Public Property ShowHelp As Boolean
        Public Event HelpClicked As EventHandler
        Public Event ReportClicked As EventHandler
    End Class

End Namespace
