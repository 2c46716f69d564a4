' Stand-in for the framework's report window and report writers (TORTERIO.BLL.DRARALIO.FReports, TORTERIO.BLL.Report).
Imports System.Data.Common
Imports TORTERIO.XMLStructure

Namespace TORTERIO.BLL.DRARALIO

    Public Enum ReportWindowStyle
        HideControls
    End Enum

    Public Enum EnumReportAusgabe
        csText
    End Enum

    Public Class UpdateReportDataSetEventArgs
        Inherits EventArgs
        Public Enum ReportTypes
            PDF
            Excel
        End Enum

        Public Property ReportType As ReportTypes
        Public Property ReportName As String
        Public Property ReportPath As String
        Public Property Data As DataTable
        Public Property UpdatedData As DataTable
    End Class

    Public Class FReports
        Inherits Form
        Public Enum FilterScope
            LiegenschaftAndVertraege
        End Enum

        Public ReadOnly Property ID As Guid = Guid.NewGuid()
        Public Property Filter As FilterScope
        Public ReadOnly Property SQLParameters As New Dictionary(Of String, Object)
        Public Property SelectedObjects As String
        Public Property ObjectList As String()

        Public Event ArrangeReportWindows As EventHandler
        Public Event MinimizeReportWindows As EventHandler
        Public Event RestoreReportWindows As EventHandler
        Public Event UpdateReportDataSetEvent As EventHandler(Of UpdateReportDataSetEventArgs)

        Public Sub New(reportsPath As String, reportKey As String, objectNumbers As String(), connection As DbConnection, reportName As String, userName As String,
                       style As ReportWindowStyle, ausgabe As EnumReportAusgabe)
            Throw New NotImplementedException()
        End Sub
    End Class

End Namespace

Namespace TORTERIO.BLL.Report

    Public Class ExcelReportConfig
        Friend ReadOnly ReportName, ReportPath As String
        Public Property OutPutPath As String
        Public Sub New(reportName As String, reportPath As String)
            Me.ReportName = reportName
            Me.ReportPath = reportPath
        End Sub
    End Class

    Public Class Word
        Public Shared Function GetColumnDisplayNames(ds As TORTERIODataSource, reportId As Integer, dataSetName As String) As Dictionary(Of String, String)
            Throw New NotImplementedException()
        End Function
    End Class

    Public Class Excel
        Public Shared Function GetWorksheetNames(path As String) As List(Of String)
            Throw New NotImplementedException()
        End Function

        Public Shared Sub WriteExcel(ds As TORTERIODataSource, data As DataSet, config As ExcelReportConfig, overwrite As Boolean)
            Throw New NotImplementedException()
        End Sub
    End Class

End Namespace
