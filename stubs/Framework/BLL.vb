' Stand-in for the framework's business layer (TORTERIO.BLL): FM* data layers, insert/update helper, pick and lookup dialogs.
Imports System.Globalization
Imports TORTERIO.XMLStructure
Imports TORTERIO.BLL.Documents

Namespace TORTERIO.BLL

    Public Enum EnumMode
        Add
    End Enum

    Public Enum EnumRueckgabeNumericOrString
        Numeric
        [String]
    End Enum

    Public Class FMCommon
        ''' <summary>The module's texts (fm_modultext) by key.</summary>
        Public Shared Function GetIndividuelleModulText(ds As TORTERIODataSource, modul As String) As Dictionary(Of String, String)
            Return ds.RunQuery("select key, text from fm_modultext where modul=@m", New Dictionary(Of String, Object) From {{"m", modul}}).
                Rows.Cast(Of DataRow)().ToDictionary(Function(r) r("key").ToString(), Function(r) r("text").ToString())
        End Function

        ''' <summary>Puts a first row showing text; its value is -1 (the text where both are one column).</summary>
        Public Shared Sub InsertLeerzeileToDatatable(dt As DataTable, valueColumn As String, displayColumn As String, text As String)
            Dim dr = dt.NewRow()
            dr(valueColumn) = -1
            dr(displayColumn) = text
            dt.Rows.InsertAt(dr, 0)
        End Sub

        Public Shared Function GetGroupIdsByUserID(ds As TORTERIODataSource, userId As Integer) As HashSet(Of Integer)
            Return New HashSet(Of Integer)(ds.RunQuery("select groupid from sec_membership where userid=@u", New Dictionary(Of String, Object) From {{"u", userId}}).
                Rows.Cast(Of DataRow)().Select(Function(r) CInt(r(0))))
        End Function

        ''' <summary>The user's saved settings (columns key, value) in fm_filtereinstellung.</summary>
        Public Shared Function GetFilterEinstellungen(ds As TORTERIODataSource, modul As String, bereich As String, userId As Integer) As DataTable
            Return ds.RunQuery("select key, value from fm_filtereinstellung where modul=@m and bereich=@b and userid=@u",
                               New Dictionary(Of String, Object) From {{"m", modul}, {"b", bereich}, {"u", userId}})
        End Function

        ''' <summary>Stores one setting. The settings saved together form a set, in which a key comes once or as one run of
        ''' rows (a list); the rows older than the newest set are removed, so the newest set replaces the earlier ones.</summary>
        Public Shared Sub InsertFilterEinstellungen(ds As TORTERIODataSource, modul As String, bereich As String, key As String, value As Object, userId As Integer)
            Const Alle = " from fm_filtereinstellung where modul=@m and bereich=@b and userid=@u"
            Dim p As New Dictionary(Of String, Object) From {{"m", modul}, {"b", bereich}, {"u", userId}, {"k", key}, {"v", Convert.ToString(value, CultureInfo.InvariantCulture)}}
            ds.ExcecuteNonQuery("insert into fm_filtereinstellung (modul, bereich, userid, key, value) values (@m, @b, @u, @k, @v)", p)
            ' Newest first: the first row whose key came already, not in one run, belongs to an older set.
            Dim gesehen As New HashSet(Of String)
            Dim vorher As String = Nothing
            For Each r As DataRow In ds.RunQuery("select id, key" & Alle & " order by id desc", p).Rows
                If r("key").ToString() <> vorher AndAlso Not gesehen.Add(r("key").ToString()) Then
                    p("id") = r("id")
                    ds.ExcecuteNonQuery("delete" & Alle & " and id <= @id", p)
                    Exit For
                End If
                vorher = r("key").ToString()
            Next
        End Sub

        Public Shared Function GetMaxAutoIDFromTable(ds As TORTERIODataSource, table As String, column As String) As Integer
            Dim v = ds.RunQuery("select max(" & column & ") from " & table).Rows(0)(0)
            Return If(IsDBNull(v), 0, CInt(v))
        End Function

        Public Shared Function GetDistinctWerteAusEinerSpalte(ds As TORTERIODataSource, column As String, table As String, filter As String) As DataTable
            ' Column and table are names from the code, not values; the filter is an SQL condition.
            If Not Text.RegularExpressions.Regex.IsMatch(column & " " & table, "^\w+ \w+$") Then Throw New ArgumentException("Spalte/Tabelle: " & column & " " & table)
            Return ds.RunQuery("select distinct cast(" & column & " as varchar) as distinctwert from " & table & " where " & column & " is not null and cast(" & column &
                " as varchar) <> ''" & If(String.IsNullOrEmpty(filter), "", " and (" & filter & ")") & " order by 1")
        End Function

        Public Shared Function CheckZustaendigePersonIsPNR(ds As TORTERIODataSource, pnrList As String) As DataTable
            ' pnrList is a quoted SQL list ('a','b'); the persons among them with their main ident.
            Dim pnrs = pnrList.Split(","c).Select(Function(s) s.Trim().Trim("'"c).Replace("''", "'")).ToArray()
            Return ds.RunQuery("select pnr, ident from T_FMS_Person where dvernr = '1' and pnr = any(@p)", New Dictionary(Of String, Object) From {{"p", pnrs}})
        End Function

        ' pnrs is a ";"-list; the persons' e-mail addresses (only the first unless all), joined by separator.
        Public Shared Function GetEmailFromPNR(ds As TORTERIODataSource, pnrs As String, all As Boolean, separator As String) As String
            Dim liste = If(pnrs, "").Split(";"c).Select(Function(x) x.Trim()).Where(Function(x) x <> "").ToArray()
            Dim mails = ds.RunQuery("select email from T_FMS_Person where dvernr = '1' and pnr = any(@p) and coalesce(email, '') <> '' order by array_position(@p, pnr)",
                New Dictionary(Of String, Object) From {{"p", liste}}).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))).ToList()
            Return String.Join(separator, If(all, mails, mails.Take(1)))
        End Function

        Public Shared Function ToX14Date(value As Date) As String
            Return value.ToString("yyyyMMddHHmmss", CultureInfo.InvariantCulture)
        End Function

        Public Shared Function FromX14Date(value As String) As Date?
            If String.IsNullOrWhiteSpace(value) Then Return Nothing
            Return Date.ParseExact(value.Trim(), "yyyyMMddHHmmss", CultureInfo.InvariantCulture)
        End Function

        Public Shared Function IsSomething(value As Object) As Boolean
            Return value IsNot Nothing AndAlso Not IsDBNull(value) AndAlso Not (TypeOf value Is String AndAlso CStr(value) = "")
        End Function

        Public Shared Sub AddTextboxColumnToDG(dg As DataGridView, name As String, header As String, field As String, maxLength As Integer, width As Integer,
                                               Optional mode As DataGridViewAutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None, Optional [readOnly] As Boolean = False,
                                               Optional visible As Boolean = True, Optional format As String = "",
                                               Optional alignment As DataGridViewContentAlignment = DataGridViewContentAlignment.NotSet, Optional valueType As Type = Nothing)
            Dim col As New DataGridViewTextBoxColumn With {.Name = name, .HeaderText = header, .DataPropertyName = field, .MaxInputLength = maxLength,
                .Width = width, .AutoSizeMode = CType(mode, DataGridViewAutoSizeColumnMode), .ReadOnly = [readOnly], .Visible = visible}
            If valueType IsNot Nothing Then col.ValueType = valueType
            If format <> "" Then col.DefaultCellStyle.Format = format
            If alignment <> DataGridViewContentAlignment.NotSet Then col.DefaultCellStyle.Alignment = alignment
            dg.Columns.Add(col)
        End Sub

        Public Shared Sub AddDatumColumnToDG(dg As DataGridView, name As String, header As String, field As String, width As Integer,
                                             Optional mode As DataGridViewAutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None, Optional [readOnly] As Boolean = False,
                                             Optional visible As Boolean = True, Optional format As String = "",
                                             Optional alignment As DataGridViewContentAlignment = DataGridViewContentAlignment.NotSet)
            Dim col As New DataGridViewTextBoxColumn With {.CellTemplate = New DatumCell(), .Name = name, .HeaderText = header, .DataPropertyName = field, .Width = width, .ValueType = GetType(Date),
                .AutoSizeMode = CType(mode, DataGridViewAutoSizeColumnMode), .ReadOnly = [readOnly], .Visible = visible}
            If format <> "" Then col.DefaultCellStyle.Format = format
            If alignment <> DataGridViewContentAlignment.NotSet Then col.DefaultCellStyle.Alignment = alignment
            dg.Columns.Add(col)
        End Sub

        ''' <summary>A date cell that holds no date once emptied, as .NET's grid parses it (Mono's gives 01.01.0001).</summary>
        Private Class DatumCell
            Inherits DataGridViewTextBoxCell
            Public Overrides Function ParseFormattedValue(formattedValue As Object, cellStyle As DataGridViewCellStyle, formattedValueTypeConverter As ComponentModel.TypeConverter, valueTypeConverter As ComponentModel.TypeConverter) As Object
                If String.IsNullOrEmpty(TryCast(formattedValue, String)) Then Return DBNull.Value
                Return MyBase.ParseFormattedValue(formattedValue, cellStyle, formattedValueTypeConverter, valueTypeConverter)
            End Function
        End Class

        Public Shared Sub AddCmbBoxColumnToDG(dg As DataGridView, name As String, header As String, field As String, width As Integer,
                                              dataSource As Object, displayMember As String, valueMember As String,
                                              Optional mode As DataGridViewAutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None, Optional [readOnly] As Boolean = False,
                                              Optional visible As Boolean = True, Optional format As String = "",
                                              Optional alignment As DataGridViewContentAlignment = DataGridViewContentAlignment.NotSet)
            Dim col As New DataGridViewComboBoxColumn With {.Name = name, .HeaderText = header, .DataPropertyName = field, .Width = width, .DataSource = dataSource,
                .DisplayMember = displayMember, .ValueMember = valueMember, .AutoSizeMode = CType(mode, DataGridViewAutoSizeColumnMode), .ReadOnly = [readOnly], .Visible = visible}
            If format <> "" Then col.DefaultCellStyle.Format = format
            If alignment <> DataGridViewContentAlignment.NotSet Then col.DefaultCellStyle.Alignment = alignment
            dg.Columns.Add(col)
            ' Mono paints a combo cell's stored value; show its display text as .NET does.
            AddHandler dg.CellFormatting,
                Sub(s, e)
                    If e.ColumnIndex <> col.Index OrElse Not TypeOf dataSource Is DataTable Then Return
                    Dim hit = CType(dataSource, DataTable).Rows.Cast(Of DataRow)().FirstOrDefault(Function(r) Object.Equals(r(valueMember), e.Value))
                    If hit IsNot Nothing Then e.Value = hit(displayMember).ToString() : e.FormattingApplied = True
                End Sub
        End Sub

        Public Shared Sub AddCheckboxColumnToDG(dg As DataGridView, name As String, header As String, field As String, width As Integer,
                                                mode As DataGridViewAutoSizeColumnsMode, [readOnly] As Boolean, visible As Boolean, threeState As Boolean)
            dg.Columns.Add(New DataGridViewCheckBoxColumn With {.Name = name, .HeaderText = header, .DataPropertyName = field, .Width = width,
                .AutoSizeMode = CType(mode, DataGridViewAutoSizeColumnMode), .ReadOnly = [readOnly], .Visible = visible, .ThreeState = threeState})
        End Sub

        Public Shared Sub AddDeleteColumnToDG(dg As DataGridView)
            dg.Columns.Add(New DataGridViewImageColumn With {.Name = "colDelete", .HeaderText = "", .Width = 25, .Image = SystemIcons.Error.ToBitmap(),
                .ImageLayout = DataGridViewImageCellLayout.Zoom, .ToolTipText = "Löschen"})
        End Sub

        Public Shared Sub AddImageColumnToDG(dg As DataGridView, name As String, image As Image, width As Integer, toolTip As String)
            dg.Columns.Add(New DataGridViewImageColumn With {.Name = name, .HeaderText = "", .Image = image, .Width = width, .ToolTipText = toolTip})
        End Sub
    End Class

    Public Class FMWPFLayer
        ''' <summary>Applies the user's saved Width and Index per column (fm_listenansicht) to the grid.</summary>
        Public Shared Sub ApplyListenansicht(ds As TORTERIODataSource, modul As String, ansicht As String, userId As Integer, grid As DataGridView)
            Dim dt = ds.RunQuery("select spalte, eigenschaft, wert from fm_listenansicht where modul=@m and ansicht=@a and userid=@u order by eigenschaft, cast(wert as integer)",
                                 New Dictionary(Of String, Object) From {{"m", modul}, {"a", ansicht}, {"u", userId}})
            For Each r As DataRow In dt.Rows
                Dim col = grid.Columns(r("spalte").ToString())
                If col Is Nothing Then Continue For
                If r("eigenschaft").ToString() = "Width" Then col.Width = CInt(r("wert"))
                If r("eigenschaft").ToString() = "Index" Then AnsEnde(col)
            Next
        End Sub

        ''' <summary>Moves the column last; in saved order this restores the order (Mono takes an index past the end and
        ''' orders equal indexes at random, .NET shifts the others and refuses an index past the end).</summary>
        Private Shared Sub AnsEnde(col As DataGridViewColumn)
            Try
                col.DisplayIndex = col.DataGridView.Columns.Count
            Catch ex As ArgumentOutOfRangeException
                col.DisplayIndex = col.DataGridView.Columns.Count - 1
            End Try
        End Sub

        ''' <summary>Stores one property (Width, Index) of a column for the user, replacing its earlier value.</summary>
        Public Shared Sub SaveListenansicht(ds As TORTERIODataSource, modul As String, ansicht As String, userId As Integer, column As String, [property] As String, value As Object)
            ds.ExcecuteNonQuery("delete from fm_listenansicht where modul=@m and ansicht=@a and userid=@u and spalte=@s and eigenschaft=@e; " &
                                "insert into fm_listenansicht (modul, ansicht, userid, spalte, eigenschaft, wert) values (@m, @a, @u, @s, @e, @w)",
                                New Dictionary(Of String, Object) From {{"m", modul}, {"a", ansicht}, {"u", userId}, {"s", column}, {"e", [property]}, {"w", Convert.ToString(value, CultureInfo.InvariantCulture)}})
        End Sub
    End Class

    Public Class FMDocuments
        ''' <summary>The defined keywords of a kind (Schlagwort, Schlagwort2) in t_doc_schlagwortdef.</summary>
        Public Shared Function GetAlleSchlagwortdefinitionen(ds As TORTERIODataSource, art As String) As DataTable
            Return ds.RunQuery("select schlagwort from t_doc_schlagwortdef where art = @a order by schlagwort", New Dictionary(Of String, Object) From {{"a", art}})
        End Function

        Public Shared Function SelectDocument(ds As TORTERIODataSource, docId As Integer) As Document
            Dim dt = ds.RunQuery("select * from t_doc_ext where docid = @id", New Dictionary(Of String, Object) From {{"id", docId}})
            If dt.Rows.Count = 0 Then Return Nothing
            Dim r = dt.Rows(0)
            Dim s = Function(c As String) r(c).ToString()
            Return New Document With {.DocID = docId, .Name = s("name"), .Bezeichnung = s("bezeichnung"), .Ext = s("ext"), .Key = s("key_value"), .Category = If(IsDBNull(r("categoryid")), 0, CInt(r("categoryid"))),
                .Word = If(IsDBNull(r("wid")), 0, CInt(r("wid"))), .Schlagwoerter = s("schlagwoerter"), .Schlagwoerter2 = s("schlagwoerter2"), .Data = If(IsDBNull(r("data")), Nothing, CType(r("data"), Byte()))}
        End Function

        ''' <summary>Removes the document's assignment to the contract (t_pm_doc_zuw), not the document; True if one was removed.</summary>
        Public Shared Function DeleteDocumentToVertrag(ds As TORTERIODataSource, vertragId As Integer, docId As String, category As Integer, word As Integer) As Boolean
            Return ds.ExcecuteNonQuery("delete from t_pm_doc_zuw where vertragsid = @v and docid = @d and categoryid = @c and wid = @w",
                New Dictionary(Of String, Object) From {{"v", vertragId}, {"d", CInt(docId)}, {"c", category}, {"w", word}}) > 0
        End Function
    End Class

    Public Class FMProzessDokumente
        ''' <summary>The contracts of the id list ("'5','7'") with their additional properties, options and obligations, one table each.</summary>
        Public Shared Function GetVertragUniverse(ds As TORTERIODataSource, ids As String) As DataSet
            Dim p As New Dictionary(Of String, Object) From {{"ids", ids.Split(","c).Select(Function(s) CInt(s.Trim().Trim("'"c))).ToArray()}}
            Dim uni As New DataSet("Vertragsuniversum")
            For Each t In {("Vertraege", "select d.*, v.*, l.wirtschaftskoerper, fn.firma as auftragnehmer, fg.firma as auftraggeber from t_pm_doc d " &
                                "join t_pm_vertrag v on v.vertragsid = d.autoid left join t_liegenschaft l on cast(l.liegid as varchar) = split_part(d.rkvid, '-', 1) " &
                                "left join t_firmenverwaltung fn on fn.autoid = v.auftragnehmerid left join t_firmenverwaltung fg on fg.autoid = v.auftraggeberid " &
                                "where d.autoid = any(@ids) order by d.autoid"),
                           ("Liegenschaften", "select z.vertragsid, l.* from t_pm_vertrag_liegenschaft z join t_liegenschaft l on l.liegid = z.liegid where z.vertragsid = any(@ids) order by z.vertragsid, l.liegid"),
                           ("Optionen", "select * from t_pm_option where vertragsid = any(@ids) order by vertragsid, optionvon"),
                           ("Auflagen", "select * from t_pm_vertrag_auftrag where vertragsid = any(@ids) order by vertragsid, autoid")}
                Dim dt = ds.RunQuery(t.Item2, p)
                dt.TableName = t.Item1
                uni.Tables.Add(dt)
            Next
            Return uni
        End Function
    End Class

    Public Class FMFirmen
        Public Shared Function SelectFirma(ds As TORTERIODataSource, firmenId As Integer) As DataRow
            Dim dt = ds.RunQuery("select * from T_FIRMENVERWALTUNG where autoid = @id", New Dictionary(Of String, Object) From {{"id", firmenId}})
            Return If(dt.Rows.Count > 0, dt.Rows(0), Nothing)
        End Function
    End Class

    Public Class FMPerson
        Public Shared Function PNRs2Names(ds As TORTERIODataSource, pnrs As String, separator As String) As String
            ' Each name followed by the separator, in the order of the list; an unknown PNR stays as it is.
            Dim list = If(pnrs, "").Split(separator.ToCharArray(), StringSplitOptions.RemoveEmptyEntries).Select(Function(p) p.Trim()).ToArray()
            Dim dt = ds.RunQuery("select pnr, coalesce(name, ident, pnr) as name from T_FMS_Person where dvernr = '1' and pnr = any(@p)", New Dictionary(Of String, Object) From {{"p", list}})
            Return String.Concat(list.Select(Function(p) If(dt.Select("pnr = '" & p.Replace("'", "''") & "'").Select(Function(r) r("name").ToString()).FirstOrDefault(), p) & separator))
        End Function

        Public Shared Function GetPersonByPNR(ds As TORTERIODataSource, pnr As String) As DataTable
            Return ds.RunQuery("select * from T_FMS_Person where dvernr = '1' and pnr = @p", New Dictionary(Of String, Object) From {{"p", pnr}})
        End Function
    End Class

    Public Class FMKonto
        Public Shared Sub InsertKontodaten(ds As TORTERIODataSource, bereich As String, subBereich As String, elementName As String, unterscheidung As Integer, value As String)
            ds.ExcecuteNonQuery("insert into T_KONTO (bereich, subbereich, elementname, unterscheidung, wert) values (@b, @s, @e, @u, @w)",
                New Dictionary(Of String, Object) From {{"b", bereich}, {"s", subBereich}, {"e", elementName}, {"u", unterscheidung},
                {"w", If(String.IsNullOrWhiteSpace(value), DBNull.Value, CObj(CDec(value)))}})
        End Sub

        Public Shared Function SelectKontoByBereichSubbereichElementnameUnterscheidung(ds As TORTERIODataSource, bereich As String, subBereich As String, elementName As String, unterscheidung As Integer, formatted As Boolean) As String
            Dim dt = ds.RunQuery("select wert from T_KONTO where bereich = @b and subbereich = @s and elementname = @e and unterscheidung = @u order by autoid desc limit 1",
                New Dictionary(Of String, Object) From {{"b", bereich}, {"s", subBereich}, {"e", elementName}, {"u", unterscheidung}})
            If dt.Rows.Count = 0 OrElse IsDBNull(dt.Rows(0)(0)) Then Return ""
            Return If(formatted, FormatNumber(dt.Rows(0)(0), 2), dt.Rows(0)(0).ToString())
        End Function
    End Class

    Public Class FMObjektLayer
        Public Shared Function GetObjektVerantwortlicheByKategorie(ds As TORTERIODataSource, kategorie As String, rkvid As String) As DataTable
            ' Responsibles of the object or of the property it belongs to (rkvid "liegid-objid").
            Return ds.RunQuery("select * from T_OBJEKT_VERANTWORTLICHE where kategorie = @k and (rkvid = @r or @r like rkvid || '-%') order by length(rkvid) desc, autoid",
                New Dictionary(Of String, Object) From {{"k", kategorie}, {"r", If(rkvid, "")}})
        End Function
    End Class

    Public Class FMLiegenschaftsLayer
        Public Shared Function GetAlleLiegenschaften(ds As TORTERIODataSource, orderBy As String) As DataTable
            If Not Text.RegularExpressions.Regex.IsMatch(orderBy, "^\w+$") Then Throw New ArgumentException("Sortierung: " & orderBy)
            Return ds.RunQuery("select * from T_LIEGENSCHAFT order by " & orderBy)
        End Function
    End Class

    Public Class FMTerminLayer
        Public Shared Sub HandleTerminEvent(ds As TORTERIODataSource, termin As PM.Parameters.Termin, userId As Integer)
            ' The reminder becomes the open event of its module, kind and key (PMClient); param holds date, addresses and text.
            ' Without a date the reminder is removed.
            If String.IsNullOrEmpty(termin.Datum) Then TORTERIO.PM.Runtime.ClientInterface.PMClient.AbortEvent(ds, termin.Modul, termin.Art, CStr(termin.Key)) : Return
            TORTERIO.PM.Runtime.ClientInterface.PMClient.CreateEventAbortExsisting(ds, termin.Modul, termin.Art, CStr(termin.Key),
                String.Join(vbTab, termin.Datum, termin.Email1, termin.Email2, termin.Beschreibung), userId)
        End Sub
    End Class

    Public Class InsertUpateManager
        Friend ReadOnly DataSource As TORTERIODataSource
        Friend ReadOnly Table As String
        Friend ReadOnly DataParameters As New Dictionary(Of String, Object)
        Friend ReadOnly WhereParameters As New Dictionary(Of String, Object)

        Public Sub New(ds As TORTERIODataSource, table As String)
            DataSource = ds
            Me.Table = table
        End Sub

        Public Sub AddDataParameter(name As String, value As Object)
            DataParameters(name) = value
        End Sub

        Public Sub AddWhereParameter(name As String, value As Object)
            WhereParameters(name) = value
        End Sub

        Public Function PerformInsert() As Integer
            Dim names = DataParameters.Keys.ToList()
            Return Run("insert into " & Table & " (" & String.Join(",", names) & ") values (@" & String.Join(",@", names) & ")")
        End Function

        Public Function PerformUpdate() As Integer
            Return Run("update " & Table & " set " & String.Join(",", DataParameters.Keys.Select(Function(n) n & "=@" & n)) &
                       If(WhereParameters.Count = 0, "", " where " & String.Join(" and ", WhereParameters.Keys.Select(Function(n) n & "=@w_" & n))))
        End Function

        ' Values go as untyped text (as SQL Server converts implicitly), so the column's type decides.
        Private Function Run(sql As String) As Integer
            Using con = CType(DataSource.Connection, Npgsql.NpgsqlConnection), cmd As New Npgsql.NpgsqlCommand(sql, con)
                For Each p In DataParameters.Concat(WhereParameters.Select(Function(x) New KeyValuePair(Of String, Object)("w_" & x.Key, x.Value)))
                    Dim v = p.Value
                    If v Is Nothing OrElse IsDBNull(v) OrElse TypeOf v Is Byte() Then
                        cmd.Parameters.AddWithValue(p.Key, If(v, DBNull.Value))
                    Else
                        If TypeOf v Is Boolean Then v = If(CBool(v), 1, 0)
                        If TypeOf v Is Date Then v = CDate(v).ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture)
                        cmd.Parameters.Add(New Npgsql.NpgsqlParameter(p.Key, NpgsqlTypes.NpgsqlDbType.Unknown) With {.Value = Convert.ToString(v, CultureInfo.InvariantCulture)})
                    End If
                Next
                con.Open()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function
    End Class

    Public Class UIDNameConverter
        ''' <summary>A user id (sec_user) as the user's name; an unknown id stays as it is.</summary>
        Private ReadOnly m_Names As New Dictionary(Of Integer, String)

        Public Function Convert(value As Object, targetType As Type, parameter As Object, culture As CultureInfo) As Object
            Dim id As Integer
            If value Is Nothing OrElse Not Integer.TryParse(value.ToString(), id) Then Return If(value, "")
            If Not m_Names.ContainsKey(id) Then
                Dim dt = XMLProject.ActiveProject.DefaultDataSource.RunQuery("select name from sec_user where id=@id", New Dictionary(Of String, Object) From {{"id", id}})
                m_Names(id) = If(dt.Rows.Count > 0, dt.Rows(0)(0).ToString(), value.ToString())
            End If
            Return m_Names(id)
        End Function
    End Class

    ''' <summary>The columns a pick list shows: one row per column (Name, Header, Feld, Breite, Modus).</summary>
    Public Class dtSpalten
        Inherits DataTable
        Public Sub New()
            Columns.Add("Name") : Columns.Add("Header") : Columns.Add("Feld")
            Columns.Add("Breite", GetType(Integer)) : Columns.Add("Modus", GetType(DataGridViewAutoSizeColumnMode))
        End Sub

        Public Sub AddNeueSpalte(name As String, header As String, field As String, width As Integer, Optional mode As DataGridViewAutoSizeColumnMode = DataGridViewAutoSizeColumnMode.None)
            Rows.Add(name, header, field, width, mode)
        End Sub
    End Class

    ''' <summary>Pick list over a table or an SQL string. OK: Numeric sets AuswahlID (a key that is no number goes to
    ''' AuswahlString); String sets AuswahlString to the key value, or with Mehrfachauswahl to the quoted keys joined by commas.</summary>
    Public Class FAuswahl
        Inherits Form
        Public Property Mehrfachauswahl As Boolean
        Public Property RueckgabeNumericOrString As EnumRueckgabeNumericOrString
        Public Property AuswahlID As Integer
        Public Property AuswahlString As String = ""
        Public ReadOnly Liste As New DataGridView With {.Dock = DockStyle.Fill, .AutoGenerateColumns = False, .ReadOnly = True, .AllowUserToAddRows = False,
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .RowHeadersVisible = False}
        Public ReadOnly Suche As New TextBox With {.Dock = DockStyle.Top}
        Private ReadOnly m_Key As String
        Private ReadOnly m_View As DataView

        Public Sub New(ds As TORTERIODataSource, title As String, icon As Bitmap, caption As String, sql As String, spalten As dtSpalten, keyColumn As String)
            Me.New(ds, title, icon, caption, ds.RunQuery(sql), spalten, keyColumn)
        End Sub

        Public Sub New(ds As TORTERIODataSource, title As String, icon As Bitmap, caption As String, data As DataTable, spalten As dtSpalten, keyColumn As String)
            Text = title
            Size = New Size(700, 450)
            m_Key = keyColumn
            m_View = New DataView(data)
            For Each s As DataRow In spalten.Rows
                Dim feld = If(data.Columns(CStr(s("Feld")).Trim())?.ColumnName, CStr(s("Feld")))
                Liste.Columns.Add(New DataGridViewTextBoxColumn With {.Name = s("Name"), .HeaderText = s("Header"), .DataPropertyName = feld, .Width = s("Breite"), .AutoSizeMode = s("Modus")})
            Next
            Liste.DataSource = m_View
            Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Dock = DockStyle.Right}
            Dim abbrechen As New Button With {.Text = "Abbrechen", .DialogResult = DialogResult.Cancel, .Dock = DockStyle.Right}
            Dim leiste As New Panel With {.Dock = DockStyle.Bottom, .Height = 28}
            leiste.Controls.AddRange({ok, abbrechen})
            Controls.AddRange({Liste, Suche, New Label With {.Text = caption, .Dock = DockStyle.Top}, leiste})
            AcceptButton = ok
            CancelButton = abbrechen
            AddHandler Liste.CellDoubleClick, Sub(o, e) If e.RowIndex >= 0 Then DialogResult = DialogResult.OK
            AddHandler Suche.TextChanged, Sub() m_View.RowFilter = If(Suche.Text = "", "", String.Join(" OR ",
                Liste.Columns.Cast(Of DataGridViewColumn)().Where(Function(c) data.Columns.Contains(c.DataPropertyName)).
                Select(Function(c) "Convert([" & c.DataPropertyName & "], 'System.String') LIKE '%" & System.Text.RegularExpressions.Regex.Replace(Suche.Text.Replace("'", "''"), "[\[\]*%]", "[$0]") & "%'")))
        End Sub

        Protected Overrides Sub OnLoad(e As EventArgs)
            Liste.MultiSelect = Mehrfachauswahl
            MyBase.OnLoad(e)
        End Sub

        Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
            If DialogResult = DialogResult.OK Then
                Dim werte = Liste.SelectedRows.Cast(Of DataGridViewRow)().OrderBy(Function(r) r.Index).Select(Function(r) CType(r.DataBoundItem, DataRowView)(m_Key).ToString()).ToList()
                If werte.Count = 0 Then
                    DialogResult = DialogResult.Cancel
                ElseIf RueckgabeNumericOrString = EnumRueckgabeNumericOrString.Numeric AndAlso IsNumeric(werte(0)) Then
                    AuswahlID = CInt(werte(0))
                ElseIf Mehrfachauswahl Then
                    AuswahlString = String.Join(",", werte.Select(Function(w) "'" & w & "'"))
                Else
                    AuswahlString = werte(0)
                End If
            End If
            MyBase.OnFormClosing(e)
        End Sub
    End Class

    Public Class FLookup
        Inherits Form
        Private ReadOnly m_Grid As New DataGridView With {.Name = "dgLookup", .Dock = DockStyle.Fill, .AllowUserToAddRows = True, .AllowUserToDeleteRows = True}
        Private ReadOnly m_Ok As New Button With {.Name = "btnOK", .Text = "OK", .Dock = DockStyle.Bottom}
        Public Sub New(ds As TORTERIODataSource, bereich As String, subBereich As String, displayName As String, userId As Integer, valueColumn As String)
            ' Edits the lookup values (T_LOOKUP_VALUES.value_str) of bereich/subBereich; OK saves them.
            Text = "Werte bearbeiten - " & displayName
            Size = New Size(400, 300)
            Dim dt = ds.RunQuery("select autoid, value_str from T_LOOKUP_VALUES where bereich = @b and subbereich = @s order by value_str",
                New Dictionary(Of String, Object) From {{"b", bereich}, {"s", subBereich}})
            m_Grid.DataSource = dt
            Controls.Add(m_Grid)
            Controls.Add(m_Ok)
            AddHandler m_Grid.DataBindingComplete, Sub() m_Grid.Columns("autoid").Visible = False
            AddHandler m_Ok.Click, Sub()
                                       m_Grid.EndEdit()
                                       BindingContext(dt).EndCurrentEdit()
                                       For Each r As DataRow In dt.Rows
                                           Select Case r.RowState
                                               Case DataRowState.Deleted
                                                   ds.ExcecuteNonQuery("delete from T_LOOKUP_VALUES where autoid = @id", New Dictionary(Of String, Object) From {{"id", r("autoid", DataRowVersion.Original)}})
                                               Case DataRowState.Added
                                                   If r("value_str").ToString() = "" Then Continue For
                                                   ds.ExcecuteNonQuery("insert into T_LOOKUP_VALUES (bereich, subbereich, value_str) values (@b, @s, @v)",
                                                       New Dictionary(Of String, Object) From {{"b", bereich}, {"s", subBereich}, {"v", r("value_str").ToString()}})
                                               Case DataRowState.Modified
                                                   ds.ExcecuteNonQuery("update T_LOOKUP_VALUES set value_str = @v where autoid = @id",
                                                       New Dictionary(Of String, Object) From {{"v", r("value_str").ToString()}, {"id", r("autoid")}})
                                           End Select
                                       Next
                                       DialogResult = DialogResult.OK
                                   End Sub
        End Sub
    End Class

    Public Class ucFirmaAdd
        Inherits UserControl
        Public Property CancelButton As Button
        Private ReadOnly m_ds As TORTERIODataSource
        Private ReadOnly m_Felder As New Dictionary(Of String, TextBox)
        Public Sub New(ds As TORTERIODataSource, mode As EnumMode, firmenId As Integer)
            m_ds = ds
            Size = New Drawing.Size(360, 190)
            Dim y = 10
            For Each f In {"Firma", "Adresse", "PLZ", "Ort", "UIDNummer"}
                Controls.Add(New Label With {.Text = f, .Location = New Drawing.Point(10, y + 3), .Width = 90})
                m_Felder(f) = New TextBox With {.Name = "tb" & f, .Location = New Drawing.Point(100, y), .Width = 240}
                Controls.Add(m_Felder(f))
                y += 28
            Next
            Dim ok As New Button With {.Name = "cmdSave", .Text = "Speichern", .Location = New Drawing.Point(180, y)}
            CancelButton = New Button With {.Name = "cmdCancel", .Text = "Abbrechen", .Location = New Drawing.Point(265, y), .DialogResult = DialogResult.Cancel}
            AddHandler ok.Click, AddressOf Speichern
            Controls.AddRange({ok, CancelButton})
        End Sub
        Private Sub Speichern(sender As Object, e As EventArgs)
            If m_Felder("Firma").Text.Trim() = "" Then
                MsgBox("Firma muß ausgefüllt werden.", MsgBoxStyle.Exclamation)
                Return
            End If
            m_ds.ExcecuteNonQuery("insert into T_FIRMENVERWALTUNG (firma, adresse, plz, ort, uidnummer) values (@Firma, @Adresse, @PLZ, @Ort, @UIDNummer)",
                m_Felder.ToDictionary(Function(k) k.Key, Function(k) CObj(k.Value.Text)))
            FindForm().DialogResult = DialogResult.OK
        End Sub
    End Class

    Public Class ComboLookupValues
        Inherits ComboBox
        Public Property Bereich As String
        Public Property SubBereich As String
        Public Property DisplayName As String

        ''' <summary>The selected lookup value; "-1" when none is selected (an empty list too).</summary>
        Public Property SelValue As String
            Get
                Return If(SelectedValue Is Nothing, "-1", SelectedValue.ToString())
            End Get
            Set(value As String)
                If DataSource IsNot Nothing Then SelectedValue = value
            End Set
        End Property

        Public Sub LoadDaten(ds As TORTERIODataSource, withEmpty As Boolean)
            ' The lookup values (T_LOOKUP_VALUES) of Bereich/SubBereich; the empty entry has the value "-1".
            Dim dt = ds.RunQuery("select value_str as wert, value_str as anzeige from T_LOOKUP_VALUES where bereich = @b and subbereich = @s order by value_str",
                New Dictionary(Of String, Object) From {{"b", Bereich}, {"s", SubBereich}})
            If withEmpty Then dt.Rows.InsertAt(dt.Rows.Add("-1", ""), 0)
            DisplayMember = "anzeige"
            ValueMember = "wert"
            DataSource = dt
        End Sub
    End Class

    Public Class TORTERIOHelpProvider
        Inherits HelpProvider
    End Class

End Namespace

Namespace TORTERIO.BLL.Common

    Public Class ObjectKeyProvider
        Public Shared Function GetFloorIds_FromROOMs_SQLIn() As String
            Throw New NotImplementedException()
        End Function

        Public Shared Function GetRKVIds_FromCurrentSel_SQLIn(flaechenArt As String) As String
            Throw New NotImplementedException()
        End Function
    End Class

End Namespace

Namespace TORTERIO.BLL.PM.Parameters

    Public Class Termin
        Friend ReadOnly EventId, Bereich, Modul, Art As String
        Friend ReadOnly Key As Integer
        Friend ReadOnly Param, Datum As String
        Public Property Email1 As String
        Public Property Email2 As String
        Public Property Beschreibung As String

        Public Sub New(eventId As String, bereich As String, modul As String, art As String, key As Integer, param As String, datum As String)
            Me.EventId = eventId : Me.Bereich = bereich : Me.Modul = modul : Me.Art = art
            Me.Key = key : Me.Param = param : Me.Datum = datum
        End Sub
    End Class

End Namespace

Namespace TORTERIO.BLL.Persons

    Public Enum RKVPartnerFunction
        SACHBEARBEITER = 1
    End Enum

    Public Class PersonSelector
        Public Enum FormContent
            Standard
            NoPersonGroup
        End Enum

        Public Enum FormInitialState
            Normal
            alleAnzeigen
        End Enum

        Public Enum ExternalActions
            Standard
            hideNotInDB_EMail
        End Enum

        Public Property PNRs As String
        Public Property Names As String
        Private ReadOnly m_ds As TORTERIODataSource

        Public Sub New(pnrs As String, partnerFunction As RKVPartnerFunction, ds As TORTERIODataSource, Optional content As FormContent = FormContent.Standard,
                       Optional initialState As FormInitialState = FormInitialState.Normal, Optional actions As ExternalActions = ExternalActions.Standard,
                       Optional owner As Object = Nothing)
            Me.PNRs = If(pnrs, "")
            m_ds = ds
        End Sub

        ' A list of the persons (T_FMS_Person) to tick; OK sets PNRs and Names, each entry followed by ";".
        Public Function ShowSelector(owner As IWin32Window) As DialogResult
            Dim dt = m_ds.RunQuery("select PNR, coalesce(NAME, IDENT, PNR) as NAME from T_FMS_Person where DVERNR = '1' order by 2")
            Dim vorher = PNRs.Split(";"c).Select(Function(x) x.Trim()).ToList()
            Using frm As New Form With {.Text = "Personenauswahl", .Width = 400, .Height = 450, .StartPosition = FormStartPosition.CenterParent},
                  lst As New CheckedListBox With {.Name = "lstPersonen", .Dock = DockStyle.Fill, .CheckOnClick = True},
                  ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Dock = DockStyle.Bottom}
                For Each r As DataRow In dt.Rows
                    lst.Items.Add(r("NAME").ToString(), vorher.Contains(r("PNR").ToString()))
                Next
                frm.Controls.AddRange({lst, ok})
                frm.AcceptButton = ok
                Dim res = frm.ShowDialog(owner)
                If res = DialogResult.OK Then
                    Dim idx = lst.CheckedIndices.Cast(Of Integer)().ToList()
                    PNRs = String.Concat(idx.Select(Function(i) dt.Rows(i)("PNR").ToString() & ";"))
                    Names = String.Concat(idx.Select(Function(i) dt.Rows(i)("NAME").ToString() & ";"))
                End If
                Return res
            End Using
        End Function
    End Class

End Namespace
