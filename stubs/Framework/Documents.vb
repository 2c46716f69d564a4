' Stand-in for the framework's document management (TORTERIO.BLL.Documents, TORTERIO.BLL.DRARALIO.FDoc); OpenDocument uses the program in GARLAREN_DOC_OPENER, default the desktop's.
Imports TORTERIO.XMLStructure
Imports TORTERIO.PlugInLib

Namespace TORTERIO.BLL.Documents

    Public Class Document
        Public Property DocID As Integer
        Public Property Name As String
        Public Property Bezeichnung As String
        Public Property Data As Byte()
        Public Property Ext As String
        Public Property KeyType As DocumentHelper.DocumentKeyType
        Public Property Key As String
        Public Property Sub_Key_Type As String
        Public Property Sub_Key_Value As String
        Public Property Category As Integer
        Public Property Word As Integer
        Public Property DataType As DocumentHelper.DocumentDataType
        Public Property BinaryFormat As DocumentHelper.DocumentBinaryFormat
        Public Property Schlagwoerter As String
        Public Property Schlagwoerter2 As String
    End Class

    Public Class DocumentHelper
        Public Enum DocumentKeyType
            PMDocNr
        End Enum

        Public Enum DocumentDataType
            PDF
        End Enum

        Public Enum DocumentBinaryFormat
            Provided
        End Enum

        Public Shared Property CreateSubFolders As Boolean

        ''' <summary>Stores the document with its data in t_doc_ext; returns its docid.</summary>
        Public Shared Function AddDocument(doc As Document, ds As TORTERIODataSource, pm As PlugInManager, userId As Integer) As Integer
            Return CInt(ds.RunQuery("insert into t_doc_ext (name, bezeichnung, ext, key_type, key_value, categoryid, wid, schlagwoerter, schlagwoerter2, data) " &
                "values (@n, @b, @e, @kt, @k, @c, @w, @s, @s2, @d) returning docid", New Dictionary(Of String, Object) From {
                {"n", doc.Name}, {"b", If(doc.Bezeichnung, doc.Name)}, {"e", doc.Ext}, {"kt", doc.KeyType.ToString()}, {"k", doc.Key}, {"c", doc.Category},
                {"w", doc.Word}, {"s", doc.Schlagwoerter}, {"s2", doc.Schlagwoerter2}, {"d", doc.Data}}).Rows(0)(0))
        End Function

        Public Shared Sub RemoveDocument(ds As TORTERIODataSource, docId As Integer, pm As PlugInManager)
            ds.ExcecuteNonQuery("delete from t_doc_ext where docid = @id", New Dictionary(Of String, Object) From {{"id", docId}})
        End Sub

        ''' <summary>Opens the document with its program: the file at path, else its data written to a temporary file.</summary>
        Public Shared Sub OpenDocument(docId As Integer, ds As TORTERIODataSource)
            Dim r = ds.RunQuery("select docid, name, ext, path, data from t_doc_ext where docid = @id", New Dictionary(Of String, Object) From {{"id", docId}}).Rows(0)
            Dim datei = r("path").ToString()
            If Not IsDBNull(r("data")) Then
                datei = IO.Path.Combine(IO.Path.GetTempPath(), r("docid").ToString() & "_" & If(r("name").ToString() <> "", r("name").ToString(), "Dokument." & r("ext").ToString()))
                IO.File.WriteAllBytes(datei, CType(r("data"), Byte()))
            End If
            Dim programm = Environment.GetEnvironmentVariable("GARLAREN_DOC_OPENER")
            If String.IsNullOrEmpty(programm) Then
                Process.Start(New ProcessStartInfo(datei) With {.UseShellExecute = True})
            Else
                Process.Start(programm, """" & datei & """").WaitForExit()
            End If
        End Sub

        ''' <summary>
        ''' Writes the documents (t_doc_ext: data, else the file at path) into a folder the user picks; with
        ''' CreateSubFolders (set for this call, then cleared) into one subfolder per document key (PMDoc-12 for contract 12).
        ''' Reports how many were written.
        ''' </summary>
        Public Shared Sub SaveDocument(ds As TORTERIODataSource, docIds As List(Of Integer))
            Dim unterordner = CreateSubFolders
            CreateSubFolders = False
            Dim ziel As String
            Using dlg As New FolderBrowserDialog With {.Description = "Ordner für die Dokumente wählen"}
                If dlg.ShowDialog() <> DialogResult.OK OrElse dlg.SelectedPath = "" Then Return
                ziel = dlg.SelectedPath
            End Using
            Dim sauber = Function(s As String) String.Concat(s.Select(Function(c) If("\/:*?""<>|".Contains(c), "_"c, c)))
            Dim dt = ds.RunQuery("select docid, name, bezeichnung, ext, path, key_value, data from t_doc_ext where docid = any(@ids) order by docid",
                                 New Dictionary(Of String, Object) From {{"ids", docIds.ToArray()}})
            Dim n = 0
            For Each r As DataRow In dt.Rows
                Dim ordner = If(unterordner AndAlso r("key_value").ToString() <> "", IO.Path.Combine(ziel, sauber(r("key_value").ToString())), ziel)
                ' Keys are one key whatever their case (PMDOC-5, PMDoc-5), as on the host's file system.
                ordner = If(IO.Directory.GetDirectories(ziel).FirstOrDefault(Function(d) String.Equals(d, ordner, StringComparison.OrdinalIgnoreCase)), ordner)
                Dim name = sauber({r("name").ToString(), r("bezeichnung").ToString(), "Dokument " & r("docid").ToString()}.First(Function(x) x.Trim() <> ""))
                Dim ext = r("ext").ToString().TrimStart("."c)
                If ext <> "" AndAlso Not name.EndsWith("." & ext, StringComparison.OrdinalIgnoreCase) Then name &= "." & ext
                Dim datei = IO.Path.Combine(ordner, name)
                If IO.File.Exists(datei) Then datei = IO.Path.Combine(ordner, IO.Path.GetFileNameWithoutExtension(name) & "_" & r("docid").ToString() & IO.Path.GetExtension(name))
                IO.Directory.CreateDirectory(ordner)
                If Not IsDBNull(r("data")) Then
                    IO.File.WriteAllBytes(datei, CType(r("data"), Byte()))
                ElseIf IO.File.Exists(r("path").ToString()) Then
                    IO.File.Copy(r("path").ToString(), datei)
                Else
                    Continue For
                End If
                n += 1
            Next
            MessageBox.Show(n & " von " & dt.Rows.Count & " Dokumenten gespeichert in " & ziel, "Dokumente exportieren", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Sub
    End Class

    Public Class FDocAdd
        Inherits Form
    End Class

    Public Class DocMain
        Inherits AbstractPlugInUC
    End Class

End Namespace

Namespace TORTERIO.BLL.DRARALIO

    Public Enum eDocAttachment
        Plan
    End Enum

    Public Class FDoc
        Inherits Form
        Public Property DocServerPath As String
        Public Property DocServerVerifyPath As String
        Public Property DocServerTimeOut As Integer
        Public Property DocServerUse As Boolean
        Public Property UseDatabaseForDocuments As Boolean
        ''' <summary>A keyword every added document gets; stored ";"-terminated like each entry of a keyword list.</summary>
        Public Property AddSchlagwort As String
        Public Property ShowAddLink As Boolean
        Public Property ShowEntfernenColumn As Boolean

        Private ReadOnly m_ds As TORTERIODataSource
        Private ReadOnly m_pm As PlugInManager
        Private ReadOnly m_Cat, m_Wid As Integer
        Private ReadOnly m_Key, m_Path As String
        Private ReadOnly m_Grid As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .Name = "dgDocs"}

        ''' <summary>Lists the documents of category/wid/key and adds files: into t_doc_ext (UseDatabaseForDocuments), else copied to path or DocServerPath\key (a drive letter mapped as in Excel.vb).</summary>
        Public Sub New(ds As TORTERIODataSource, pm As PlugInManager, category As Integer, word As Integer, key As String, allowWrite As Boolean, Optional path As String = "")
            m_ds = ds : m_pm = pm : m_Cat = category : m_Wid = word : m_Key = key : m_Path = path
            Text = "Dokumente " & key
            Width = 700 : Height = 400
            Dim leiste As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 35}
            Dim add As New Button With {.Text = "Hinzufügen", .Name = "cmdAdd", .Enabled = allowWrite, .AutoSize = True}
            Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}
            AddHandler add.Click, Sub() Hinzufuegen()
            leiste.Controls.AddRange({add, ok})
            Controls.Add(m_Grid) : Controls.Add(leiste)
            AcceptButton = ok
            LoadDocs()
        End Sub

        Private Sub LoadDocs()
            m_Grid.DataSource = m_ds.RunQuery("select docid, bezeichnung, ext, schlagwoerter from t_doc_ext where categoryid = @c and wid = @w and key_value = @k order by docid",
                                              New Dictionary(Of String, Object) From {{"c", m_Cat}, {"w", m_Wid}, {"k", m_Key}})
        End Sub

        Private Sub Hinzufuegen()
            Using dlg As New OpenFileDialog With {.Title = "Dokument hinzufügen", .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)}
                If dlg.ShowDialog(Me) <> DialogResult.OK Then Return
                Dim datei = dlg.FileName
                Dim doc As New Documents.Document With {.Name = IO.Path.GetFileName(datei), .Bezeichnung = IO.Path.GetFileNameWithoutExtension(datei),
                    .Ext = IO.Path.GetExtension(datei).TrimStart("."c), .Key = m_Key, .Category = m_Cat, .Word = m_Wid,
                    .Schlagwoerter = If(AddSchlagwort = "", AddSchlagwort, AddSchlagwort.TrimEnd(";"c) & ";")}
                Dim ziel As String = Nothing
                If UseDatabaseForDocuments Then
                    doc.Data = IO.File.ReadAllBytes(datei)
                Else
                    Dim ordner = ExcelAutomation.Application.MapPath(If(m_Path <> "", m_Path, IO.Path.Combine(DocServerPath, m_Key)))
                    IO.Directory.CreateDirectory(ordner)
                    ziel = IO.Path.Combine(ordner, doc.Name)
                    IO.File.Copy(datei, ziel, True)
                End If
                Dim id = Documents.DocumentHelper.AddDocument(doc, m_ds, m_pm, Global.TORTERIO.DRARALIO.DRARALIOSecurityProvider.CurrentUser.ID)
                If ziel IsNot Nothing Then m_ds.ExcecuteNonQuery("update t_doc_ext set path = @p where docid = @id", New Dictionary(Of String, Object) From {{"p", ziel}, {"id", id}})
                LoadDocs()
            End Using
        End Sub
    End Class

End Namespace
