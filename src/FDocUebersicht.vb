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
    End Sub

    Private Sub FDocUebersicht_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        RaiseEvent EventFensterClose()
    End Sub
End Class
