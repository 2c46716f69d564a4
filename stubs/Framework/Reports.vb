' Stand-in for the framework's report window and report writers (TORTERIO.BLL.DRARALIO.FReports, TORTERIO.BLL.Report): a plain window instead of the renderer; Excel reports go to the folder in setting GARLAREN_REPORTS (default ~/GarlaRen/Berichte).
Imports System.Data.Common
Imports System.IO
Imports OfficeOpenXml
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

    ''' <summary>The report window: shows the report and its parameters; its buttons raise the export and window events.</summary>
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
            Dim name = If(String.IsNullOrEmpty(reportName), reportKey, reportName)
            Text = "Bericht " & name
            Size = New Size(600, 300)
            Dim info As New Label With {.Name = "lblParameter", .Dock = DockStyle.Fill, .Padding = New Padding(8)}
            Dim leiste As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .AutoSize = True}
            Dim knopf = Sub(n As String, t As String, a As Action)
                            Dim b As New Button With {.Name = n, .Text = t, .AutoSize = True}
                            AddHandler b.Click, Sub() a()
                            leiste.Controls.Add(b)
                        End Sub
            knopf("cmdExcel", "Excel", Sub() RaiseEvent UpdateReportDataSetEvent(Me, New UpdateReportDataSetEventArgs With {
                .ReportType = UpdateReportDataSetEventArgs.ReportTypes.Excel, .ReportName = name, .ReportPath = Path.Combine(If(reportsPath, ""), name & ".xlsx")}))
            knopf("cmdAnordnen", "Anordnen", Sub() RaiseEvent ArrangeReportWindows(Me, EventArgs.Empty))
            knopf("cmdMinimieren", "Alle minimieren", Sub() RaiseEvent MinimizeReportWindows(Me, EventArgs.Empty))
            knopf("cmdWiederherstellen", "Alle wiederherstellen", Sub() RaiseEvent RestoreReportWindows(Me, EventArgs.Empty))
            Controls.AddRange({info, leiste})
            AddHandler Shown, Sub() info.Text = "Bericht: " & name & vbCrLf & "Benutzer: " & userName & vbCrLf &
                                                String.Join(vbCrLf, SQLParameters.Select(Function(p) p.Key & " = " & Convert.ToString(p.Value)))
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
            OutPutPath = Path.Combine(If(Environment.GetEnvironmentVariable("GARLAREN_REPORTS"),
                                         Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "GarlaRen", "Berichte")), reportName & ".xlsx")
        End Sub
    End Class

    Public Class Word
        ''' <summary>Column display names of a report's data set (table t_report_spalten), by column name in any case.</summary>
        Public Shared Function GetColumnDisplayNames(ds As TORTERIODataSource, reportId As Integer, dataSetName As String) As Dictionary(Of String, String)
            Return ds.RunQuery("select spalte, anzeigename from t_report_spalten where report_id = @id and datensatz = @name",
                               New Dictionary(Of String, Object) From {{"id", reportId}, {"name", dataSetName}}).
                Rows.Cast(Of DataRow)().ToDictionary(Function(r) r("spalte").ToString(), Function(r) r("anzeigename").ToString(), StringComparer.OrdinalIgnoreCase)
        End Function
    End Class

    Public Class Excel
        ''' <summary>The sheet names of the report's template workbook; none when there is no template.</summary>
        Public Shared Function GetWorksheetNames(path As String) As List(Of String)
            If Not File.Exists(path) Then Return New List(Of String)
            Using pkg As New ExcelPackage(New FileInfo(path))
                Return pkg.Workbook.Worksheets.Select(Function(w) w.Name).ToList()
            End Using
        End Function

        ''' <summary>Writes each table of the data set to a sheet of its name, column captions as headings, at config.OutPutPath.</summary>
        Public Shared Sub WriteExcel(ds As TORTERIODataSource, data As DataSet, config As ExcelReportConfig, overwrite As Boolean)
            Dim file As New FileInfo(config.OutPutPath)
            If file.Exists Then
                If Not overwrite Then Throw New IOException("Die Datei " & file.FullName & " existiert bereits.")
                file.Delete()
            End If
            file.Directory.Create()
            Using pkg As New ExcelPackage(file)
                For Each table As DataTable In data.Tables
                    Dim ws = pkg.Workbook.Worksheets.Add(table.TableName)
                    ws.Cells(1, 1).LoadFromDataTable(table, True)
                    For Each col As DataColumn In table.Columns
                        If col.DataType Is GetType(Date) Then ws.Column(col.Ordinal + 1).Style.Numberformat.Format = "dd.mm.yyyy"
                    Next
                Next
                pkg.Save()
            End Using
        End Sub
    End Class

End Namespace
