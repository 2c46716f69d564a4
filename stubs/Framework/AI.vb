' Stand-in for the framework's language-model helpers (LLMExtensions, LLMConnector) and its WPF wait window.
Imports System.Threading
Imports Newtonsoft.Json.Linq
Imports TORTERIO.XMLStructure
Imports TORTERIO.BLL.Documents

Namespace TORTERIO.BLL

    Public Class LLMExtensions
        Public Shared Function GetDefaultDocumentAnalyzePrompt(ds As TORTERIODataSource, schlagwoerter As DataTable, schlagwoerter2 As DataTable) As Dictionary(Of String, String)
            Throw New NotImplementedException()
        End Function

        Public Shared Function GetDocumentCategories(ds As TORTERIODataSource) As String
            Throw New NotImplementedException()
        End Function

        Public Shared Function AnalyzeDocument(ds As TORTERIODataSource, doc As Document, prompt As Dictionary(Of String, String)) As String
            Throw New NotImplementedException()
        End Function
    End Class

    ''' <summary>WinForms stand-in for the framework's WPF wait window.</summary>
    Public Class ucWait
        Inherits Form
        Private ReadOnly m_Cancel As CancellationTokenSource
        Public Sub New(cancel As CancellationTokenSource, message As String)
            m_Cancel = cancel
            Text = message
        End Sub
    End Class

End Namespace

Namespace LLMConnector

    Public Class GeneralUtils
        Public Shared Function ClearOutput(output As String) As (JArray, Boolean)
            Throw New NotImplementedException()
        End Function
    End Class

End Namespace
