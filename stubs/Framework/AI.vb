' Stand-in for the framework's language-model helpers (LLMExtensions, LLMConnector) and its WPF wait window:
' AnalyzeDocument computes its answer from the document itself (name, dates in its text, known document types).
Imports System.IO.Compression
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading
Imports System.Windows.Threading
Imports Newtonsoft.Json.Linq
Imports TORTERIO.XMLStructure
Imports TORTERIO.BLL.Documents

Namespace TORTERIO.BLL

    Public Class LLMExtensions
        ''' <summary>The prompt ($Prompt$) and its placeholders' values: keywords and document types, one per "|".</summary>
        Public Shared Function GetDefaultDocumentAnalyzePrompt(ds As TORTERIODataSource, schlagwoerter As DataTable, schlagwoerter2 As DataTable) As Dictionary(Of String, String)
            Return New Dictionary(Of String, String) From {
                {"$Prompt$", "Analysiere das Dokument und antworte mit einem JSON-Array aus einem Objekt mit bezeichnung, doctype (aus $Schlagwort2$), " &
                    "rtfrom, rtto (Laufzeit), docdate, zusammenfassung; Datumswerte als yyyy-MM-dd. Schlagworte: $Schlagwort$. Kategorien: $DokumentKategorie$."},
                {"$Schlagwort$", Liste(schlagwoerter)}, {"$Schlagwort2$", Liste(schlagwoerter2)}}
        End Function

        ''' <summary>The document categories (t_doc_kategorie) as "id name", one per "|".</summary>
        Public Shared Function GetDocumentCategories(ds As TORTERIODataSource) As String
            Return String.Join("|", ds.RunQuery("select id || ' ' || name from t_doc_kategorie order by id").Rows.Cast(Of DataRow)().Select(Function(r) r(0).ToString()))
        End Function

        Private Shared Function Liste(dt As DataTable) As String
            Return String.Join("|", dt.Rows.Cast(Of DataRow)().Select(Function(r) r(0).ToString()))
        End Function

        ''' <summary>
        ''' The service's reply, a JSON array of one object: bezeichnung from the file name; doctype the first document type
        ''' ("Vertragstyp:X;") whose X is in the text; a date after "von/ab/Beginn" is rtfrom, after "bis/Ende" rtto, the first
        ''' other one docdate; zusammenfassung the start of the text. A document without text gets {"error": ...}.
        ''' </summary>
        Public Shared Function AnalyzeDocument(ds As TORTERIODataSource, doc As Document, prompt As Dictionary(Of String, String)) As String
            Dim text = DocumentText(doc.Data)
            If text.Trim() = "" Then Return New JObject From {{"error", "Das Dokument " & doc.Name & " enthält keinen Text."}}.ToString()
            Dim res As New JObject From {{"bezeichnung", IO.Path.GetFileNameWithoutExtension(doc.Name).Replace("_", " ").Trim()}}
            Dim typ = If(prompt("$Schlagwort2$"), "").Split("|"c).Select(Function(s) s.Replace("Vertragstyp:", "").Trim(";"c, " "c)).
                FirstOrDefault(Function(s) s <> "" AndAlso text.IndexOf(s, StringComparison.CurrentCultureIgnoreCase) >= 0)
            res("doctype") = If(typ, "")
            Dim vorher = 0
            For Each m As Match In Regex.Matches(text, "\b(\d{1,2}\.\d{1,2}\.\d{4}|\d{4}-\d{2}-\d{2})\b")
                Dim d As Date
                If Date.TryParseExact(m.Value, {"d.M.yyyy", "yyyy-MM-dd"}, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, d) Then
                    Dim start = Math.Max(vorher, text.LastIndexOf(vbLf, m.Index) + 1)
                    Dim wort = Regex.Match(text.Substring(start, m.Index - start), "\b(bis|von|ab)\b|beginn|ende\b|endet", RegexOptions.IgnoreCase Or RegexOptions.RightToLeft).Value.ToLower()
                    Dim key = If(wort = "", "docdate", If(wort = "bis" OrElse wort.StartsWith("end"), "rtto", "rtfrom"))
                    If res(key) Is Nothing Then res(key) = d.ToString("yyyy-MM-dd")
                End If
                vorher = m.Index + m.Length
            Next
            Dim kurz = Regex.Replace(text, "\s+", " ").Trim()
            res("zusammenfassung") = If(kurz.Length > 300, kurz.Substring(0, 300) & "…", kurz)
            Return New JArray(res).ToString()
        End Function

        ''' <summary>A PDF's shown strings (Tj, ', ", TJ; in plain or Flate streams), one line per operator; other data as UTF-8 text.</summary>
        Private Shared Function DocumentText(data As Byte()) As String
            Dim latin = Encoding.GetEncoding(28591)
            Dim raw = latin.GetString(If(data, {}))
            If Not raw.StartsWith("%PDF") Then Return Encoding.UTF8.GetString(If(data, {}))
            Dim sb As New StringBuilder()
            For Each m As Match In Regex.Matches(raw, "stream\r?\n(.*?)endstream", RegexOptions.Singleline)
                Dim inhalt = m.Groups(1).Value
                If inhalt.StartsWith("x") Then
                    Try
                        Using z As New DeflateStream(New IO.MemoryStream(latin.GetBytes(inhalt), 2, inhalt.Length - 2), CompressionMode.Decompress), r As New IO.StreamReader(z, latin)
                            inhalt = r.ReadToEnd()
                        End Using
                    Catch ex As IO.InvalidDataException
                    End Try
                End If
                For Each op As Match In Regex.Matches(inhalt, "(\((?:\\.|[^\\)])*\)\s*(Tj|'|"")|\[(?:\((?:\\.|[^\\)])*\)|[^\]])*\]\s*TJ)")
                    sb.AppendLine(String.Concat(Regex.Matches(op.Value, "\(((?:\\.|[^\\)])*)\)").Cast(Of Match)().Select(Function(s) Regex.Replace(s.Groups(1).Value, "\\(.)", "$1"))))
                Next
            Next
            Return sb.ToString()
        End Function
    End Class

    ''' <summary>
    ''' WinForms stand-in for the framework's WPF wait window. While shown it runs, every 50 ms, what other threads hand to
    ''' the Dispatcher of the thread that made it (Mono's Dispatcher runs queued work only inside a dispatcher frame).
    ''' </summary>
    Public Class ucWait
        Inherits Form
        Private ReadOnly m_Cancel As CancellationTokenSource
        Private ReadOnly m_Dispatcher As Dispatcher = Dispatcher.CurrentDispatcher
        Private WithEvents m_Timer As New Windows.Forms.Timer With {.Interval = 50}
        Private WithEvents m_Abbrechen As New Button With {.Text = "Abbrechen", .Dock = DockStyle.Bottom}

        Public Sub New(cancel As CancellationTokenSource, message As String)
            m_Cancel = cancel
            Text = message
            FormBorderStyle = FormBorderStyle.FixedDialog
            ControlBox = False
            StartPosition = FormStartPosition.CenterScreen
            ClientSize = New Size(300, 80)
            Controls.Add(New Label With {.Text = message, .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter})
            Controls.Add(m_Abbrechen)
        End Sub

        Protected Overrides Sub OnShown(e As EventArgs)
            MyBase.OnShown(e)
            m_Timer.Start()
        End Sub

        Protected Overrides Sub OnFormClosed(e As FormClosedEventArgs)
            m_Timer.Stop()
            MyBase.OnFormClosed(e)
        End Sub

        Private Sub Pump(sender As Object, e As EventArgs) Handles m_Timer.Tick
            Dim frame As New DispatcherFrame()
            m_Dispatcher.BeginInvoke(DispatcherPriority.Background, New Action(Sub() frame.Continue = False))
            Dispatcher.PushFrame(frame)
        End Sub

        Private Sub Abbrechen(sender As Object, e As EventArgs) Handles m_Abbrechen.Click
            m_Cancel.Cancel()
            m_Abbrechen.Enabled = False
        End Sub
    End Class

End Namespace

Namespace LLMConnector

    Public Class GeneralUtils
        ''' <summary>Parses a reply (text or code fence around it allowed) from its first to its last bracket; an object becomes a one-item array.</summary>
        Public Shared Function ClearOutput(output As String) As (JArray, Boolean)
            Dim s = If(output, "")
            Dim i = s.IndexOfAny({"["c, "{"c})
            Dim j = s.LastIndexOfAny({"]"c, "}"c})
            If i < 0 OrElse j < i Then Return (New JArray(), False)
            Try
                Dim tok = JToken.Parse(s.Substring(i, j - i + 1))
                Dim arr = If(TypeOf tok Is JArray, CType(tok, JArray), New JArray(tok))
                Return (arr, arr.Count > 0)
            Catch ex As Newtonsoft.Json.JsonException
                Return (New JArray(), False)
            End Try
        End Function
    End Class

End Namespace
