' Stand-in for Excel automation (CreateObject("Excel.Application")): reads .xlsx files with EPPlus; a drive-letter path X:\a\b maps to <GARLAREN_DRIVES>/X/a/b (default ~/GarlaRen/drives).
Imports System.IO
Imports System.Runtime.InteropServices
Imports OfficeOpenXml

Namespace ExcelAutomation

    <ProgId("Excel.Application")>
    Public Class Application
        ''' <summary>
        ''' Only stored here: no window is shown, unlike Excel, which displays its window when
        ''' Visible is set to True.
        ''' </summary>
        Public Property Visible As Boolean
        Public ReadOnly Property Workbooks As New Workbooks

        Public Sub Quit()
            Workbooks.CloseAll()
        End Sub

        Public Shared Function MapPath(fileName As String) As String
            If Not System.Text.RegularExpressions.Regex.IsMatch(fileName, "^[A-Za-z]:[\\/]") Then Return fileName
            Dim root = If(Environment.GetEnvironmentVariable("GARLAREN_DRIVES"),
                          Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "GarlaRen", "drives"))
            Return Path.Combine({root, fileName.Substring(0, 1).ToUpperInvariant()}.Concat(fileName.Substring(3).Split("\"c, "/"c)).ToArray())
        End Function
    End Class

    Public Class Workbooks
        Private ReadOnly m_Open As New List(Of Workbook)

        Public Function Open(fileName As String) As Workbook
            Dim file As New FileInfo(Application.MapPath(fileName))
            ' A missing file raises FileNotFoundException here, where Excel's Workbooks.Open
            ' raises a COM error.
            If Not file.Exists Then Throw New FileNotFoundException("Die Datei " & file.FullName & " wurde nicht gefunden.", file.FullName)
            Dim wb As New Workbook(New ExcelPackage(file))
            m_Open.Add(wb)
            Return wb
        End Function

        Friend Sub CloseAll()
            m_Open.ForEach(Sub(wb) wb.Close())
            m_Open.Clear()
        End Sub
    End Class

    Public Class Workbook
        Private ReadOnly m_Package As ExcelPackage

        Friend Sub New(package As ExcelPackage)
            m_Package = package
        End Sub

        Public ReadOnly Property Worksheets(name As Object) As Worksheet
            Get
                Dim ws = If(TypeOf name Is String, m_Package.Workbook.Worksheets(CStr(name)), m_Package.Workbook.Worksheets(CInt(name)))
                If ws Is Nothing Then Throw New ArgumentException("Das Arbeitsblatt " & CStr(name) & " existiert nicht.")
                Return New Worksheet(ws)
            End Get
        End Property

        Public Sub Close()
            m_Package.Dispose()
        End Sub
    End Class

    Public Class Worksheet
        Private ReadOnly m_Sheet As ExcelWorksheet

        Friend Sub New(sheet As ExcelWorksheet)
            m_Sheet = sheet
        End Sub

        Public ReadOnly Property UsedRange As Range
            Get
                Return New Range(m_Sheet, m_Sheet.Dimension)
            End Get
        End Property
    End Class

    Public Class Range
        Private ReadOnly m_Sheet As ExcelWorksheet
        Private ReadOnly m_Address As ExcelAddressBase

        Friend Sub New(sheet As ExcelWorksheet, address As ExcelAddressBase)
            m_Sheet = sheet
            m_Address = address
        End Sub

        ''' <summary>The cell values as a 1-based [row, column] array, as Excel gives them.</summary>
        Public ReadOnly Property Value As Object
            Get
                If m_Address Is Nothing Then Return Nothing
                ' A one-cell range still gives a 1-by-1 array here, where Excel gives that cell's
                ' bare value.
                Dim values = Array.CreateInstance(GetType(Object), {m_Address.Rows, m_Address.Columns}, {1, 1})
                For r = 1 To m_Address.Rows
                    For c = 1 To m_Address.Columns
                        values.SetValue(m_Sheet.Cells(m_Address.Start.Row + r - 1, m_Address.Start.Column + c - 1).Value, r, c)
                    Next
                Next
                Return values
            End Get
        End Property
    End Class

End Namespace
