Imports TORTERIO.XMLStructure

''' <summary>
''' The plug-in's database access. Every member takes the data source first.
''' </summary>
Public Class Dblayer

    ''' <summary>
    ''' Selects which company column of t_pm_vertrag UpdateAuftragZuweisung writes: Auftragnehmer
    ''' picks auftragnehmerid, and Auftraggeber, as the only other member, picks auftraggeberid.
    ''' </summary>
    Public Enum Vertragzuweisung
        Auftragnehmer
        Auftraggeber
    End Enum

    ''' <summary>
    ''' Nothing is cached here: each read calls PropertyService.Get with this key and an empty
    ''' string as the second argument, so a changed setting shows on the next access.
    ''' </summary>
    Public Shared ReadOnly Property EMailAbteilungsleitung As String
        Get
                Return TORTERIO.PropertyService.Get(Of String)("RKVView.ProzessDokumente.EMailAbteilungsleitung", "")
        End Get
    End Property

    ''' <summary>
    ''' Rows whose typ is null or empty are left out, so each returned type is a non-empty text. The
    ''' single column "typ" comes back sorted and without duplicates.
    ''' </summary>
    Public Shared Function GetVTypen(ds As TORTERIODataSource) As DataTable
        Return ds.RunQuery("select distinct typ from t_pm_doc where typ is not null and typ <> '' order by typ")
    End Function

    ''' <summary>
    ''' The contract list: t_pm_doc with t_pm_vertrag and the derived columns. statusneu is "A" once
    ''' the last exercised option's end, else the term's end, is reached, otherwise the stored status.
    ''' Without alleVertraege only the rows of the ticked states are returned (none if none is ticked);
    ''' zusatzFilter keeps those whose reminder is due; in WI mode or with a HID only the contracts
    ''' assigned to that HID or below it; the date filter keeps terms that overlap the period.
    ''' </summary>
    Public Shared Function GetVertraege(ds As TORTERIODataSource, vertragstyp As String, gueltig As Boolean, abgelaufen As Boolean, bearbeitung As Boolean, neuausschreibung As Boolean, zusatzFilter As Boolean, fromWI As Boolean, assignHID As String, alleVertraege As Boolean, datumVon As Date, datumBis As Date, datumFilterAktiv As Boolean, preisVon As Double, preisBis As Double, preisFilterAktiv As Boolean, laufzeitendeNichtBestaetigt As Boolean, showVersicherung As Boolean) As DataTable
        ' A SQL template, not a query: {0} is replaced by a column holding ';'-separated PNRs.
        ' spSplitString splits that list, each PNR is swapped for the trimmed ident of its person
        ' with dvernr '1', and the results are joined again with ';'. A PNR with no matching
        ' person stays as it is. For "100;200", where only 100 has the ident "ABC", the result is
        ' "ABC;200".
        Dim idents = "(select string_agg(coalesce(rtrim(p.ident), s.pnr), ';') from dbo.spSplitString({0}, ';') s left join t_fms_person p on p.pnr = s.pnr and p.dvernr = '1')"
        ' The whole select sits in the subquery q so that the filters added below can use derived
        ' columns such as statusneu by name. "where 1=1" lets every filter start with " and". The
        ' joined o is the latest optionbis of exercised options only, while the correlated
        ' subqueries reuse the alias o for t_pm_option itself. zusliegids and zusliegnames are
        ' both ordered by liegid, so their entries line up by position. The property join compares
        ' the part of rkvid before the first '-' with liegid as text.
        Dim sql = "select * from (select d.*, v.*, u.name as username, fn.firma as auftragnehmer, fg.firma as auftraggeber, l.wirtschaftskoerper, k.name as kostenstellename, " &
            String.Format(idents, "d.bearbeiter") & " as ident, " & String.Format(idents, "v.zustaendigeperson") & " as fachabteilungzustaendigeperson, " &
            "(select string_agg(cast(z.liegid as varchar), ',' order by z.liegid) from t_pm_vertrag_liegenschaft z where z.vertragsid = d.autoid) as zusliegids, " &
            "(select string_agg(zl.wirtschaftskoerper, ', ' order by z.liegid) from t_pm_vertrag_liegenschaft z join t_liegenschaft zl on zl.liegid = z.liegid where z.vertragsid = d.autoid) as zusliegnames, " &
            "(select cast(count(*) as integer) from t_pm_vertrag_auftrag a where a.vertragsid = d.autoid) as auflagencount, " &
            "exists (select 1 from t_pm_option o where o.vertragsid = d.autoid and o.optiongezogen <> 0) as optiongezogen, o.optionbis, " &
            "(select cast(count(*) as integer) from t_pm_option o where o.vertragsid = d.autoid and o.optiongezogen = 0 and o.optionbis >= current_date) as cntfaerbung, " &
            "(select cast(sum(betrag) as double precision) from t_pm_doc_versicherung_kategorie vk where vk.vertragsid = d.autoid) as versicherungswert, " &
            "case when coalesce(d.status, 'G') not in ('G', 'A') then d.status when coalesce(o.optionbis, d.laufzeitbis) <= current_date then 'A' else 'G' end as statusneu, " &
            "to_char(d.neuausschreibung, 'YYYYMMDD') as neuausschreibung_filter, d.auftragswertnetto as aktuellerwert, cast(null as varchar(4)) as vgekuendigt, " &
            "coalesce(to_char(d.liefertermin, 'YYYY-MM-DD'), v.liefertermintext) as liefertermin1, " &
            "case when v.laufzeitanzahl > 0 then v.laufzeitanzahl || ' ' || coalesce(v.laufzeittext, '') end as verlaengerung " &
            "from t_pm_doc d join t_pm_vertrag v on v.vertragsid = d.autoid " &
            "left join (select vertragsid, max(optionbis) as optionbis from t_pm_option where optiongezogen <> 0 group by vertragsid) o on o.vertragsid = d.autoid " &
            "left join sec_user u on u.id = d.chuid left join t_firmenverwaltung fn on fn.autoid = v.auftragnehmerid left join t_firmenverwaltung fg on fg.autoid = v.auftraggeberid " &
            "left join t_liegenschaft l on cast(l.liegid as varchar) = split_part(d.rkvid, '-', 1) left join t_kosten k on k.id = v.kostenstelle) q where 1=1"
        ' Keys are parameter names without the '@' that the SQL text uses. Each filter below adds
        ' its clause and its values together, so the two cannot drift apart.
        Dim p As New Dictionary(Of String, Object)
        ' An empty type or the placeholder entry "Bitte wählen" means "all types". In VB a Nothing
        ' string equals "", so Nothing also skips this filter.
        If vertragstyp <> "" AndAlso vertragstyp <> "Bitte wählen" Then sql &= " and typ = @typ" : p("typ") = vertragstyp
        ' coalesce keeps contracts whose typ is null. Without it, null <> 'Versicherungsevidenz'
        ' would be unknown and those rows would drop out.
        If Not showVersicherung Then sql &= " and coalesce(typ, '') <> 'Versicherungsevidenz'"
        If Not alleVertraege Then
            ' The seed "1=0" keeps the OR group valid when no box is ticked, and in that case it
            ' matches nothing. With gueltig and abgelaufen ticked the clause reads "(1=0 or
            ' statusneu = 'G' or statusneu = 'A')".
            Dim states As New List(Of String) From {"1=0"}
            If gueltig Then states.Add("statusneu = 'G'")
            If abgelaufen Then states.Add("statusneu = 'A'")
            If bearbeitung Then states.Add("inbearbeitung = 1")
            ' Matches contracts whose re-tender date is today or earlier while their derived
            ' status is still valid. A null neuausschreibung never matches.
            If neuausschreibung Then states.Add("(neuausschreibung <= current_date and statusneu = 'G')")
            ' A null laufzeitendebestaetigt counts as not confirmed, the same as 0.
            If laufzeitendeNichtBestaetigt Then states.Add("coalesce(laufzeitendebestaetigt, 0) = 0")
            sql &= " and (" & String.Join(" or ", states) & ")"
        End If
        ' A null erinnerungsdatum fails the comparison, so contracts without a reminder date are
        ' removed whenever this filter is on.
        If zusatzFilter Then sql &= " and erinnerungsdatum <= current_date"
        ' The HID filter keeps the element and every element below it in the dotted path. For the
        ' HID "1.2" it matches "1.2" and "1.2.5" but not "1.20". In WI mode with an empty or
        ' Nothing HID the parameter becomes "".
        If fromWI OrElse assignHID <> "" Then
            sql &= " and autoid in (select doc_id from t_pm_doc_assign where hid = @hid or hid like @hid || '.%')"
            p("hid") = If(assignHID, "")
        End If
        ' This is an interval-overlap test in which a null start or end counts as open. With the
        ' period 1 to 31 of a month, a contract without a start that ends on day 15 is kept, and
        ' one that ended the previous month is dropped.
        If datumFilterAktiv Then
            sql &= " and (laufzeitvon is null or laufzeitvon <= @bis) and (laufzeitbis is null or laufzeitbis >= @von)"
            ' .Date strips any time part, so both limits compare as whole days.
            p("von") = datumVon.Date : p("bis") = datumBis.Date
        End If
        ' between includes both limits. A null auftragswert never matches, so unpriced contracts
        ' disappear while the price filter is active.
        If preisFilterAktiv Then sql &= " and auftragswert between @pvon and @pbis" : p("pvon") = preisVon : p("pbis") = preisBis
        ' The dictionary built above is sent together with the finished SQL. Ordering by autoid
        ' gives the list a stable order by id.
        Dim dt = ds.RunQuery(sql & " order by autoid", p)
        ' The flags the list and the detail compare with True are Boolean here.
        For Each name In {"inbearbeitung", "vertraggekuendigt", "vertragbefristet"}
            ' Each column is rebuilt rather than converted in place: a Boolean twin is added under
            ' a temporary "_b" name, filled, the original is removed, and then the twin takes the
            ' original name. The rename must come after Remove because column names in a DataTable
            ' must be unique. The rebuilt column moves to the end of the table.
            Dim old = dt.Columns(name)
            Dim col = dt.Columns.Add(name & "_b", GetType(Boolean))
            For Each r As DataRow In dt.Rows
                ' DBNull and 0 become False and any other number becomes True, so a stored 2 reads
                ' as True.
                r(col) = Not IsDBNull(r(old)) AndAlso CInt(r(old)) <> 0
            Next
            dt.Columns.Remove(old)
            col.ColumnName = name
        Next
        Return dt
    End Function
    ''' <summary>The newest contract's id (0 without contracts).</summary>
    Public Shared Function GetVertragsID(ds As TORTERIODataSource) As Integer
        ' max() on an empty table yields one row holding null, which is why the row can be read
        ' without a count check. It is the highest autoid, not the latest by date.
        Dim v = ds.RunQuery("select max(autoid) from t_pm_doc").Rows(0)(0)
        Return If(IsDBNull(v), 0, CInt(v))
    End Function
    Private Const NichtZugewiesen = "and not exists (select 1 from t_pm_doc_zuw a where a.docid = d.docid and a.vertragsid = @vid and a.categoryid = @cat and a.wid = @wid) "
    ''' <summary>
    ''' Both a "PMDoc-&lt;id&gt;" key and the property's rkvid find filed documents. A Nothing rkvid
    ''' is sent as "". The text date columns are for display, and the raw DT…Sort dates let a grid
    ''' sort by the real date. In union all the column names come from the first branch, so the
    ''' literal 'Zuweisung' lands in unterscheidung. Rows come out newest contract date first,
    ''' undated last, then by bezeichnung.
    ''' </summary>
    Public Shared Function GetDokumente(ds As TORTERIODataSource, kategorieID As Integer, rkvid As String, wortID As Integer, vertragID As Integer) As DataTable
        ' Documents filed under the property's or the contract's own key ("Doc", any case as in SQL Server) and documents assigned to it ("Zuweisung").
        Dim cols = "d.docid, d.categoryid, d.name, d.bezeichnung, d.ext, d.path, d.az, d.schlagwoerter, d.schlagwoerter2, " &
            "to_char(d.datum_vertrag, 'DD.MM.YYYY') as datum_vertrag, to_char(d.datum_beginn, 'DD.MM.YYYY') as datum_beginn, " &
            "to_char(d.datum_ende, 'DD.MM.YYYY') as datum_ende, to_char(d.datum_erinnerung, 'DD.MM.YYYY') as datum_erinnerung, " &
            "d.datum_vertrag as DTVertragSort, d.datum_beginn as DTBeginnSort, d.datum_ende as DTEndeSort, d.datum_erinnerung as DTErinnerungSort"
        Return ds.RunQuery("select " & cols & ", 'Doc' as unterscheidung from t_doc_ext d where d.categoryid = @cat and d.wid = @wid and upper(d.key_value) in (upper(@key), upper(@rkvid)) " & NichtZugewiesen &
            "union all select " & cols & ", 'Zuweisung' from t_pm_doc_zuw z join t_doc_ext d on d.docid = z.docid " &
            "where z.vertragsid = @vid and z.categoryid = @cat and z.wid = @wid order by DTVertragSort desc nulls last, bezeichnung",
            New Dictionary(Of String, Object) From {{"cat", kategorieID}, {"wid", wortID}, {"key", "PMDoc-" & vertragID}, {"rkvid", If(rkvid, "")}, {"vid", vertragID}})
    End Function
    ''' <summary>The contract's tables besides t_pm_doc, by key column; True where rows have their own autoid.</summary>
    Private Shared ReadOnly VertragTabellen As New List(Of Tuple(Of String, String, Boolean)) From {
        Tuple.Create("t_pm_vertrag", "vertragsid", False), Tuple.Create("t_pm_doc_zusatz", "vertragsid", False),
        Tuple.Create("t_pm_option", "vertragsid", True), Tuple.Create("t_pm_vertrag_auftrag", "vertragsid", True),
        Tuple.Create("t_pm_doc_versicherung_kategorie", "vertragsid", True), Tuple.Create("t_pm_vertrag_liegenschaft", "vertragsid", True),
        Tuple.Create("t_pm_ansprechpartner_zuw", "vertragsid", False), Tuple.Create("t_pm_doc_zuw", "vertragsid", True),
        Tuple.Create("t_pm_doc_assign", "doc_id", True)}

    ''' <summary>Deletes the contract with its data (not its HID assignments: DeletePMtoVertrag).</summary>
    Public Shared Sub DeleteVertrag(ds As TORTERIODataSource, vertragID As Integer, typ As String)
        ' Builds one batch of deletes, child tables first and t_pm_doc last, all bound to the
        ' single parameter @id. For example: "delete from t_pm_vertrag where vertragsid = @id;
        ' delete from t_pm_doc_zusatz where vertragsid = @id; … delete from t_pm_doc where autoid
        ' = @id".
        ds.ExcecuteNonQuery(String.Concat(VertragTabellen.Where(Function(t) t.Item2 = "vertragsid").Select(Function(t) "delete from " & t.Item1 & " where vertragsid = @id; ")) &
            "delete from t_pm_doc where autoid = @id", New Dictionary(Of String, Object) From {{"id", vertragID}})
    End Sub
    Public Shared Sub DeletePMtoVertrag(ds As TORTERIODataSource, vertragID As Integer)
        ' Removes every HID assignment of the contract. Assignment rows are keyed by doc_id, which
        ' holds the contract's autoid.
        ds.ExcecuteNonQuery("delete from t_pm_doc_assign where doc_id = @id", New Dictionary(Of String, Object) From {{"id", vertragID}})
    End Sub
    ''' <summary>A new contract with the data and assignments of the given one (not its documents), created by the current user.</summary>
    Public Shared Sub CopyVertrag(ds As TORTERIODataSource, vertragID As Integer)
        ' All copying happens in one statement made of data-modifying CTEs. n turns the source row
        ' into jsonb, overrides autoid with the next serial value, sets crdat to now(), cruid to
        ' @uid and clears chdat and chuid. It then rebuilds a t_pm_doc row with
        ' jsonb_populate_record, and .* expands that row into the table's columns in order. The
        ' new autoid is returned for the CTEs below.
        Dim sql = "with n as (insert into t_pm_doc select (jsonb_populate_record(null::t_pm_doc, to_jsonb(d) || jsonb_build_object('autoid', " &
            "nextval(pg_get_serial_sequence('t_pm_doc', 'autoid')), 'crdat', now(), 'cruid', @uid, 'chdat', null, 'chuid', null))).* from t_pm_doc d where autoid = @id returning autoid)"
        ' Each table gets a CTE named c_<table> that copies the old contract's rows, with the key
        ' column set to n.autoid. Where Item3 is True, each row also gets a new autoid. For
        ' t_pm_option that adds "'vertragsid', n.autoid, 'autoid', nextval(…)". All CTEs read the
        ' snapshot taken before the statement, so they copy the old rows, never rows inserted by
        ' the statement itself.
        For Each t In VertragTabellen
            sql &= ", c_" & t.Item1 & " as (insert into " & t.Item1 & " select (jsonb_populate_record(null::" & t.Item1 & ", to_jsonb(x) || jsonb_build_object('" & t.Item2 &
                "', n.autoid" & If(t.Item3, ", 'autoid', nextval(pg_get_serial_sequence('" & t.Item1 & "', 'autoid'))", "") & "))).* from " & t.Item1 & " x, n where x." & t.Item2 & " = @id)"
        Next
        ' The final select only uses n, yet PostgreSQL runs every data-modifying CTE anyway, so
        ' all c_ copies happen. RunQuery is needed because the statement returns a row. The result
        ' is discarded.
        ds.RunQuery(sql & " select autoid from n", New Dictionary(Of String, Object) From {{"id", vertragID}, {"uid", DRARALIOSecurityProvider.CurrentUser.ID}})
    End Sub
    ''' <summary>Stores the list's column filter under its name for the user; a filter of that name is replaced.</summary>
    Public Shared Sub InsertFilterIntoSchema(ds As TORTERIODataSource, filterName As String, filter As String, userID As Integer)
        ' Delete and insert run as one batch, so each call leaves at most one schema of that name
        ' for the user, apart from rows this method does not write. A Nothing filter is stored as
        ' "".
        ds.ExcecuteNonQuery("delete from t_pm_filterschema where userid = @u and name = @n; insert into t_pm_filterschema (name, filter, userid) values (@n, @f, @u)",
                            New Dictionary(Of String, Object) From {{"n", filterName}, {"f", If(filter, "")}, {"u", userID}})
    End Sub
    Public Shared Function GetFilterSchemata(ds As TORTERIODataSource, userID As Integer) As DataTable
        ' The id column is what DeleteFilterSchema expects. name and filter are the values
        ' InsertFilterIntoSchema stored.
        Return ds.RunQuery("select id, name, filter from t_pm_filterschema where userid = @u order by name", New Dictionary(Of String, Object) From {{"u", userID}})
    End Function
    Public Shared Sub DeleteFilterSchema(ds As TORTERIODataSource, id As Integer)
        ' Deletes one schema by its id alone.
        ds.ExcecuteNonQuery("delete from t_pm_filterschema where id = @id", New Dictionary(Of String, Object) From {{"id", id}})
    End Sub
    Public Shared Function GetDokumenteZuVertraegen(ds As TORTERIODataSource, vertragIDs As String) As DataTable
        ' The contracts' own documents (key PMDoc-<id>) and those assigned to them; vertragIDs as "'12','15'".
        Dim ids = vertragIDs.Split(","c).Select(Function(s) CInt(s.Trim().Trim("'"c))).ToArray()
        ' The ids go in as one integer array. unnest pairs each id with documents whose key equals
        ' 'pmdoc-<id>', ignoring case. union, not union all, removes duplicates, so a document
        ' that is both filed under contract 12 and assigned to it appears once as (docid, 12).
        Return ds.RunQuery("select d.docid, v.id as vertragsid from t_doc_ext d join unnest(@ids) v(id) on lower(d.key_value) = 'pmdoc-' || v.id " &
            "union select docid, vertragsid from t_pm_doc_zuw where vertragsid = any(@ids) order by vertragsid, docid",
            New Dictionary(Of String, Object) From {{"ids", ids}})
    End Function
    ''' <summary>The status codes (G valid, A expired) and any other status stored.</summary>
    Public Shared Function GetStatusAlle(ds As TORTERIODataSource) As DataTable
        ' The two fixed codes are always listed, even if no contract uses them. union removes
        ' duplicates with stored values. status <> '' drops both empty and null statuses, and
        ' order by 1 sorts every code alphabetically together.
        Return ds.RunQuery("select status as Status from (values ('G'), ('A')) s(status) union select distinct status from t_pm_doc where status <> '' order by 1")
    End Function
    ''' <summary>The properties, one row per object (rkvid "liegid-objid"; a property without objects once, rkvid its liegid).</summary>
    Public Shared Function GetLiegenschaften(ds As TORTERIODataSource) As DataTable
        ' The left join gives a property without objects one row with a null objid. '-' || null is
        ' null, so coalesce reduces rkvid to the liegid and anzeige to the name alone. Liegid 5
        ' with object 3 gives rkvid "5-3", which is the form GetVertraege splits at '-'. Street
        ' and house number prefer the object's values over the property's.
        Return ds.RunQuery("select l.liegid, o.objid, l.liegid || coalesce('-' || o.objid, '') as rkvid, l.wirtschaftskoerper || coalesce(', ' || o.objektbez, '') as anzeige, " &
            "l.wirtschaftskoerper, trim(coalesce(o.strasse, l.strasse, '') || ' ' || coalesce(o.hausnr, l.hausnr, '')) as adresse, o.objektbez, o.objektbez as bez, " &
            "o.objekttyp, coalesce(o.strasse, l.strasse) as objektstrasse, coalesce(o.hausnr, l.hausnr) as objekthausnr, 'Auswahl' as auswahl " &
            "from t_liegenschaft l left join t_objekt o on o.liegid = l.liegid order by l.wirtschaftskoerper, o.objid")
    End Function
    ''' <summary>
    ''' Adds a contract by the current user: dates only when active, no property for rkvid "-1" or ""; from WI or with a HID it is
    ''' assigned to that element (T_PM_DOC_ASSIGN), so that GetVertraege lists it there.
    ''' </summary>
    Public Shared Function InsertVertrag(ds As TORTERIODataSource, status As String, bezeichnung As String, laufzeitVon As Date, laufzeitBis As Date, typ As String, laufzeitVonAktiv As Boolean, laufzeitBisAktiv As Boolean, assignHID As String, fromWI As Boolean, rkvid As String) As Boolean
        ' Inactive dates become DBNull. rkvid "-1", "" or Nothing (equal to "" in VB) is stored as
        ' null. assign is a Boolean parameter that decides in SQL whether the HID row is written.
        Dim p As New Dictionary(Of String, Object) From {{"status", status}, {"bez", bezeichnung}, {"typ", typ}, {"uid", DRARALIOSecurityProvider.CurrentUser.ID},
            {"von", If(laufzeitVonAktiv, CObj(laufzeitVon.Date), DBNull.Value)}, {"bis", If(laufzeitBisAktiv, CObj(laufzeitBis.Date), DBNull.Value)},
            {"rkvid", If(rkvid = "-1" OrElse rkvid = "", DBNull.Value, CObj(rkvid))}, {"hid", If(assignHID, "")}, {"assign", fromWI OrElse assignHID <> ""}}
        ' One statement: d inserts the contract and returns its autoid. v and z create its empty
        ' rows in t_pm_vertrag and t_pm_doc_zusatz, which later updates such as UpdateVertraege
        ' and the Mietfläche update expect. a inserts the HID assignment only when @assign is
        ' true, and assign_uid is null if pidx has no row for that hid. The result is True when
        ' exactly one autoid comes back.
        Return ds.RunQuery("with d as (insert into t_pm_doc (status, bezeichnung, typ, rkvid, laufzeitvon, laufzeitbis, cruid) " &
            "values (@status, @bez, @typ, @rkvid, cast(@von as date), cast(@bis as date), @uid) returning autoid), " &
            "v as (insert into t_pm_vertrag (vertragsid) select autoid from d), " &
            "z as (insert into t_pm_doc_zusatz (vertragsid) select autoid from d), " &
            "a as (insert into t_pm_doc_assign (doc_id, hid, assign_uid) select autoid, @hid, (select uid from torterio_dox.pidx where hid = @hid limit 1) from d where @assign) " &
            "select autoid from d", p).Rows.Count = 1
    End Function
    Public Shared Sub UpdateRKVID(ds As TORTERIODataSource, rkvid As String, vertragID As Integer)
        ' "" and Nothing store null. Unlike InsertVertrag, "-1" is written as given.
        ds.ExcecuteNonQuery("update t_pm_doc set rkvid = @r where autoid = @id", New Dictionary(Of String, Object) From {{"r", If(rkvid = "", DBNull.Value, CObj(rkvid))}, {"id", vertragID}})
    End Sub
    Public Shared Sub UpdateLeistungsempfaenger(ds As TORTERIODataSource, leistungsempfaenger As String, vertragID As Integer)
        ' Overwrites leistungsempfaenger for the contract. A Nothing value is passed on as it is.
        ds.ExcecuteNonQuery("update t_pm_vertrag set leistungsempfaenger = @l where vertragsid = @id", New Dictionary(Of String, Object) From {{"l", leistungsempfaenger}, {"id", vertragID}})
    End Sub
    Public Shared Function InsertAnsprechpartner(ds As TORTERIODataSource, firmenID As Integer, ansprechpartner As String, email As String, mobil As String, anmerkung As String) As Boolean
        ' returning autoid yields one row for a successful insert, and that row count is the
        ' result. The new id itself is not returned.
        Return ds.RunQuery("insert into t_pm_ansprechpartner (firmenid, ansprechperson, email, mobil, anmerkung) values (@fid, @p, @e, @m, @a) returning autoid",
            New Dictionary(Of String, Object) From {{"fid", firmenID}, {"p", ansprechpartner}, {"e", email}, {"m", mobil}, {"a", anmerkung}}).Rows.Count = 1
    End Function
    Public Shared Function GetAnsprechpartner(ds As TORTERIODataSource, firmenID As Integer, vertragID As Integer) As DataTable
        ' Lists every contact of the firm. zuw is True where the contact is assigned to the given
        ' contract, because the assignment is joined only for @vid. autoidAnsprechpartner is the
        ' column name UpdateAnsprechpartner reads back.
        Return ds.RunQuery("select z.vertragsid is not null as zuw, a.ansprechperson, a.funktion, a.email, a.telefon, a.mobil, a.anmerkung, " &
            "a.firmenid, a.autoid as autoidAnsprechpartner from t_pm_ansprechpartner a " &
            "left join t_pm_ansprechpartner_zuw z on z.ansprechpartnerid = a.autoid and z.vertragsid = @vid where a.firmenid = @fid order by a.ansprechperson",
            New Dictionary(Of String, Object) From {{"fid", firmenID}, {"vid", vertragID}})
    End Function
    Public Shared Sub UpdateAnsprechpartner(ds As TORTERIODataSource, dr As DataRow, firmenID As Integer, vertragID As Integer)
        ' dr must carry the columns GetAnsprechpartner returns, including autoidAnsprechpartner
        ' and zuw. One dictionary serves all three statements below, each using only the
        ' parameters it names.
        Dim p As New Dictionary(Of String, Object) From {{"id", dr("autoidAnsprechpartner")}, {"vid", vertragID}, {"fid", firmenID}, {"person", dr("ansprechperson")},
            {"funktion", dr("funktion")}, {"email", dr("email")}, {"tel", dr("telefon")}, {"mobil", dr("mobil")}, {"anm", dr("anmerkung")}}
        ds.ExcecuteNonQuery("update t_pm_ansprechpartner set firmenid=@fid, ansprechperson=@person, funktion=@funktion, email=@email, telefon=@tel, mobil=@mobil, anmerkung=@anm where autoid=@id", p)
        ' Deleting and then inserting when ticked makes the assignment match the row's zuw flag
        ' and keeps the pair unique, whatever its state was before.
        ds.ExcecuteNonQuery("delete from t_pm_ansprechpartner_zuw where ansprechpartnerid=@id and vertragsid=@vid", p)
        ' A DBNull zuw counts as not ticked, so the contact ends up unassigned.
        If Not IsDBNull(dr("zuw")) AndAlso CBool(dr("zuw")) Then ds.ExcecuteNonQuery("insert into t_pm_ansprechpartner_zuw (ansprechpartnerid, vertragsid) values (@id, @vid)", p)
    End Sub
    Public Shared Sub DeleteAnsprechpartner(ds As TORTERIODataSource, autoid As Integer)
        ' Assignments go first so no t_pm_ansprechpartner_zuw row is left pointing at the removed
        ' contact.
        ds.ExcecuteNonQuery("delete from t_pm_ansprechpartner_zuw where ansprechpartnerid = @id; delete from t_pm_ansprechpartner where autoid = @id", New Dictionary(Of String, Object) From {{"id", autoid}})
    End Sub
    Public Shared Function GetAuftragnehmerGeber(ds As TORTERIODataSource) As DataTable
        ' Firms flagged by DeleteAuftragnehmer are hidden. A null geloescht counts as not deleted.
        Return ds.RunQuery("select autoid as firmenautoid, firma as Firmenname from T_FIRMENVERWALTUNG where geloescht is null or geloescht = 0 order by firma")
    End Function
    Public Shared Function GetAuftragnehmerByID(ds As TORTERIODataSource, firmenID As Integer) As DataTable
        ' row_number, ordered by autoid, numbers the firm's contacts, and only numbers 1 and 2 are
        ' joined as ansprechperson1 and 2. A firm with one contact gets nulls in the second set,
        ' and a third contact is not shown. An unknown firm id returns no row.
        Return ds.RunQuery("with a as (select *, row_number() over (order by autoid) as n from t_pm_ansprechpartner where firmenid = @id) " &
            "select f.autoid as auftragnehmerid, f.firma as Firmenname, f.adresse, f.tel as telefonnummer, f.fax as faxnummer, f.email as EmailAdresse, f.firmenbuchnr, f.uidnummer as uidnr, f.ankonr as ankoerefnr, f.aranr, " &
            "a1.ansprechperson as ansprechperson1, a1.mobil as mobil1, a1.email as email1, a1.anmerkung as anmerkung1, a2.ansprechperson as ansprechperson2, a2.mobil as mobil2, a2.email as email2, a2.anmerkung as anmerkung2 " &
            "from T_FIRMENVERWALTUNG f left join a a1 on a1.n = 1 left join a a2 on a2.n = 2 where f.autoid = @id", New Dictionary(Of String, Object) From {{"id", firmenID}})
    End Function
    Public Shared Function GetAuftragnehmerZugewiesen(ds As TORTERIODataSource, firmenID As Integer) As Boolean
        ' True as soon as any contract names the firm as contractor or client. limit 1 stops at
        ' the first match.
        Return ds.RunQuery("select 1 from t_pm_vertrag where auftragnehmerid = @id or auftraggeberid = @id limit 1", New Dictionary(Of String, Object) From {{"id", firmenID}}).Rows.Count > 0
    End Function
    Public Shared Sub DeleteAuftragnehmer(ds As TORTERIODataSource, firmenID As Integer)
        ' A soft delete: the row stays, so contracts that reference its autoid still resolve, but
        ' GetAuftragnehmerGeber no longer lists it.
        ds.ExcecuteNonQuery("update T_FIRMENVERWALTUNG set geloescht = 1 where autoid = @id", New Dictionary(Of String, Object) From {{"id", firmenID}})
    End Sub
    Public Shared Sub UpdateAuftragZuweisung(ds As TORTERIODataSource, art As Vertragzuweisung, vertragID As Integer, firmenID As Integer)
        ' Only one of two fixed column names, chosen by the enum, is put into the SQL. A firmenID
        ' of 0 or below writes null and so clears the assignment.
        ds.ExcecuteNonQuery("update t_pm_vertrag set " & If(art = Vertragzuweisung.Auftragnehmer, "auftragnehmerid", "auftraggeberid") & " = @f where vertragsid = @id",
            New Dictionary(Of String, Object) From {{"f", If(firmenID > 0, CObj(firmenID), DBNull.Value)}, {"id", vertragID}})
    End Sub
    Public Shared Sub UpdateDatenFirma(ds As TORTERIODataSource, firmenID As Integer, firma As String, strasse As String, telefon As String, fax As String, email As String, firmenbuchnr As String, uidNr As String, referenznr As String, aranr As String, ort As String, plz As String, mobil As String)
        ' Maps the parameters onto the firm's columns, for example strasse to adresse, referenznr
        ' to ankonr and mobil to handy.
        ds.ExcecuteNonQuery("update T_FIRMENVERWALTUNG set firma=@firma, adresse=@strasse, tel=@tel, fax=@fax, email=@email, firmenbuchnr=@fbnr, uidnummer=@uid, ankonr=@ref, aranr=@ara, ort=@ort, plz=@plz, handy=@mobil where autoid=@id",
            New Dictionary(Of String, Object) From {{"firma", firma}, {"strasse", strasse}, {"tel", telefon}, {"fax", fax}, {"email", email}, {"fbnr", firmenbuchnr}, {"uid", uidNr}, {"ref", referenznr}, {"ara", aranr}, {"ort", ort}, {"plz", plz}, {"mobil", mobil}, {"id", firmenID}})
    End Sub
    Public Shared Sub UpdateBemerkung(ds As TORTERIODataSource, bemerkung As String, vertragID As Integer)
        ' Replaces the contract's remark.
        ds.ExcecuteNonQuery("update t_pm_doc set bemerkung = @b where autoid = @id", New Dictionary(Of String, Object) From {{"b", bemerkung}, {"id", vertragID}})
    End Sub
    Public Shared Sub UpdateStatusBetriebskosten(ds As TORTERIODataSource, vertragID As Integer, status As String)
        ' Writes betriebskosten_status of the contract's t_pm_vertrag row.
        ds.ExcecuteNonQuery("update t_pm_vertrag set betriebskosten_status = @s where vertragsid = @id", New Dictionary(Of String, Object) From {{"s", status}, {"id", vertragID}})
    End Sub
    Public Shared Sub UpdateVersicherung(ds As TORTERIODataSource, vertragID As Integer, kategorie As String, art As String, polizze As String)
        ' Sets category, type and policy together. A contract without a t_pm_vertrag row is left
        ' unchanged.
        ds.ExcecuteNonQuery("update t_pm_vertrag set versicherungkategorie = @k, versicherungart = @a, versicherungpolizze = @p where vertragsid = @id",
            New Dictionary(Of String, Object) From {{"k", kategorie}, {"a", art}, {"p", polizze}, {"id", vertragID}})
    End Sub
    Public Shared Function GetPreistypen(ds As TORTERIODataSource) As DataTable
        ' The aliases PreisTypID, Name and ArtID are the column names InsertUpdatePreisTyp reads
        ' from the row.
        Return ds.RunQuery("select preistypid as PreisTypID, name as Name, artid as ArtID from T_PM_PREISTYP order by name")
    End Function
    Public Shared Function GetPreistypArten(ds As TORTERIODataSource) As DataTable
        ' Sorted by id, not by name.
        Return ds.RunQuery("select id as ID, name as Name from T_PM_PREISTYP_ART order by id")
    End Function
    Public Shared Sub InsertUpdatePreisTyp(ds As TORTERIODataSource, dr As DataRow, isNew As Boolean)
        ' The new Guid is written into the caller's row first, so the row keeps its key after
        ' saving and the same value is bound to @id below.
        If isNew Then dr("PreisTypID") = Guid.NewGuid()
        ds.ExcecuteNonQuery(If(isNew, "insert into T_PM_PREISTYP (preistypid, name, artid) values (@id, @n, @a)", "update T_PM_PREISTYP set name = @n, artid = @a where preistypid = @id"),
            New Dictionary(Of String, Object) From {{"id", dr("PreisTypID")}, {"n", dr("Name")}, {"a", dr("ArtID")}})
    End Sub
    Public Shared Sub DeletePreisTyp(ds As TORTERIODataSource, preisTypID As Guid)
        ' Price history of that type goes first so no history row keeps the removed type's id.
        ds.ExcecuteNonQuery("delete from T_PM_PREISHISTORIE where preistypid = @id; delete from T_PM_PREISTYP where preistypid = @id", New Dictionary(Of String, Object) From {{"id", preisTypID}})
    End Sub
    Public Shared Function GetPreishistorie(ds As TORTERIODataSource, vertragID As Integer, preisTypID As Guid) As DataTable
        ' Entries of one contract and price type, newest start first.
        Return ds.RunQuery("select autoid, preis as Preis, preisvon, preisbis, anmerkung as Anmerkung, typwert, typ from T_PM_PREISHISTORIE where vertragsid = @v and preistypid = @t order by preisvon desc",
            New Dictionary(Of String, Object) From {{"v", vertragID}, {"t", preisTypID}})
    End Function
    ''' <summary>
    ''' p is shared by both statements, with the price converted to Decimal and the start date
    ''' stripped of its time.
    ''' </summary>
    Public Shared Sub InsertPreishistorie(ds As TORTERIODataSource, vertragID As Integer, preis As Double, preisVon As Date, preisTypID As Guid)
        ' The open entry before the new one ends the day before.
        Dim p As New Dictionary(Of String, Object) From {{"v", vertragID}, {"t", preisTypID}, {"p", CDec(preis)}, {"d", preisVon.Date}}
        ' Every open entry of this contract and type that starts before the new date gets preisbis
        ' set to the day before. An open entry from the 1st, with a new price from the 15th, ends
        ' on the 14th. Entries starting on or after the new date stay open.
        ds.ExcecuteNonQuery("update T_PM_PREISHISTORIE set preisbis = cast(@d as date) - 1 where vertragsid = @v and preistypid = @t and preisbis is null and preisvon < @d", p)
        ds.ExcecuteNonQuery("insert into T_PM_PREISHISTORIE (vertragsid, preistypid, preis, preisvon) values (@v, @t, @p, @d)", p)
    End Sub
    Public Shared Sub UpdatePreisHistorie(ds As TORTERIODataSource, dr As DataRow)
        ' The whole row is written back, so a DBNull preisbis reopens the entry.
        ds.ExcecuteNonQuery("update T_PM_PREISHISTORIE set preis = @p, preisvon = @von, preisbis = @bis, anmerkung = @a, typwert = @tw, typ = @t where autoid = @id",
            New Dictionary(Of String, Object) From {{"p", dr("Preis")}, {"von", dr("preisvon")}, {"bis", dr("preisbis")}, {"a", dr("Anmerkung")}, {"tw", dr("typwert")}, {"t", dr("typ")}, {"id", dr("autoid")}})
    End Sub
    Public Shared Sub DeletePreisHistorie(ds As TORTERIODataSource, autoid As Integer)
        ' Removes one history entry by its autoid. The neighbouring entries' dates are not
        ' adjusted.
        ds.ExcecuteNonQuery("delete from T_PM_PREISHISTORIE where autoid = @id", New Dictionary(Of String, Object) From {{"id", autoid}})
    End Sub
    Public Shared Function GetLetztePreishistorie(ds As TORTERIODataSource, vertragID As Integer, preisTypID As Guid) As Double
        ' Finds the entry in force today: the latest one already started. An entry starting in the
        ' future is skipped, so with 100 in force and 110 due next month, 100 is returned.
        Dim dt = ds.RunQuery("select preis, preisvon, anmerkung from T_PM_PREISHISTORIE where vertragsid = @v and preistypid = @t and preisvon <= current_date order by preisvon desc limit 1", New Dictionary(Of String, Object) From {{"v", vertragID}, {"t", preisTypID}})
        ' No entry, or a null price, gives 0.
        Return If(dt.Rows.Count = 0 OrElse IsDBNull(dt.Rows(0)("preis")), 0, CDbl(dt.Rows(0)("preis")))
    End Function
    Public Shared Function GetActValueDate(ds As TORTERIODataSource, vertragID As Integer, preisTypID As Guid) As String
        ' Same selection as GetLetztePreishistorie. The start date is returned as a short date in
        ' the current culture, or "" if no entry has started.
        Dim dt = ds.RunQuery("select preis, preisvon, anmerkung from T_PM_PREISHISTORIE where vertragsid = @v and preistypid = @t and preisvon <= current_date order by preisvon desc limit 1", New Dictionary(Of String, Object) From {{"v", vertragID}, {"t", preisTypID}})
        Return If(dt.Rows.Count = 0, "", CDate(dt.Rows(0)("preisvon")).ToShortDateString())
    End Function
    Public Shared Function GetActAnmerkung(ds As TORTERIODataSource, vertragID As Integer, preisTypID As Guid) As String
        Dim dt = ds.RunQuery("select preis, preisvon, anmerkung from T_PM_PREISHISTORIE where vertragsid = @v and preistypid = @t and preisvon <= current_date order by preisvon desc limit 1", New Dictionary(Of String, Object) From {{"v", vertragID}, {"t", preisTypID}})
        ' A null anmerkung gives "" because DBNull.ToString returns an empty string.
        Return If(dt.Rows.Count = 0, "", dt.Rows(0)("anmerkung").ToString())
    End Function
    Public Shared Function GetIndexArt(ds As TORTERIODataSource) As DataTable
        ' index_uid is the Guid the other index methods take.
        Return ds.RunQuery("select index_uid, index_name_lang from T_PM_DOC_INDEX order by index_name_lang")
    End Function
    Public Shared Function GetJahreToIndexart(ds As TORTERIODataSource, indexUID As Guid) As DataTable
        ' Each base year of the index appears once, sorted.
        Return ds.RunQuery("select distinct index_basisjahr from T_PM_DOC_INDEX_VALUES where index_uid=@uid order by index_basisjahr",
                           New Dictionary(Of String, Object) From {{"uid", indexUID}})
    End Function
    ''' <summary>The years of one index and base year as text, after a first "Bitte wählen" entry.</summary>
    Public Shared Function GetDistinctJahreToIndex(ds As TORTERIODataSource, indexUID As Guid, basisjahr As String) As DataTable
        ' Years are cast to text so that the "Bitte wählen" string can share the column. A Nothing
        ' base year is sent as "".
        Dim dt = ds.RunQuery("select distinct cast(index_jahr as varchar(10)) as disjahre from T_PM_DOC_INDEX_VALUES where index_uid=@uid and index_basisjahr=@basisjahr order by disjahre",
                             New Dictionary(Of String, Object) From {{"uid", indexUID}, {"basisjahr", If(basisjahr, "")}})
        Dim dr = dt.NewRow()
        dr("disjahre") = "Bitte wählen"
        ' Inserting at position 0 after the query keeps the placeholder first, whatever the sort
        ' order.
        dt.Rows.InsertAt(dr, 0)
        Return dt
    End Function
    Public Shared Sub UpdateIndexValues(ds As TORTERIODataSource, dr As DataRow)
        ' Writes only index_value, matched by row_num, so dr needs both columns.
        ds.ExcecuteNonQuery("update T_PM_DOC_INDEX_VALUES set index_value=@value where row_num=@id",
                            New Dictionary(Of String, Object) From {{"value", dr("index_value")}, {"id", dr("row_num")}})
    End Sub
    ''' <summary>Adds the twelve months of a year (for a new base year, of that year); False if the year is there already.</summary>
    Public Shared Function InsertIndexJahr(ds As TORTERIODataSource, indexUID As Guid, basisjahr As String, jahr As Integer) As Boolean
        ' p is reused by the check and by all twelve inserts. "monat" is added to it inside the
        ' loop.
        Dim p As New Dictionary(Of String, Object) From {{"uid", indexUID}, {"basisjahr", basisjahr}, {"jahr", jahr}}
        ' A year that already has any row for this index and base year is refused, so months are
        ' never added twice.
        If ds.RunQuery("select 1 from T_PM_DOC_INDEX_VALUES where index_uid=@uid and index_basisjahr=@basisjahr and index_jahr=@jahr", p).Rows.Count > 0 Then Return False
        ' Inserts months 1 to 12 without an index_value, so GetIndexValues and GetLastIndexValues
        ' ignore them until a value is set.
        For monat = 1 To 12
            p("monat") = monat
            ds.ExcecuteNonQuery("insert into T_PM_DOC_INDEX_VALUES (index_uid, index_basisjahr, index_jahr, index_monat) values (@uid, @basisjahr, @jahr, @monat)", p)
        Next
        Return True
    End Function
    Public Shared Function GetIndexMitBasisJahren(ds As TORTERIODataSource, indexUID As Guid) As DataTable
        ' IndexBasis joins the short index name and the base year with a space, for example "X
        ' 2010". With no short name it is just the year.
        Return ds.RunQuery("select distinct v.index_basisjahr as Index_BasisJahr, coalesce(i.index_name_kurz || ' ', '') || v.index_basisjahr as IndexBasis " &
            "from T_PM_DOC_INDEX_VALUES v left join t_pm_doc_index i on i.index_uid = v.index_uid where v.index_uid = @uid order by 1",
            New Dictionary(Of String, Object) From {{"uid", indexUID}})
    End Function
    Public Shared Function GetIndexValues(ds As TORTERIODataSource, indexUID As String, basisjahr As String, jahr As Integer, monat As Integer) As DataTable
        ' New Guid throws a FormatException for text that is not a Guid. Months without a value
        ' return no row.
        Return ds.RunQuery("select * from T_PM_DOC_INDEX_VALUES where index_uid = @uid and index_basisjahr = @bj and index_jahr = @j and index_monat = @m and index_value is not null",
            New Dictionary(Of String, Object) From {{"uid", New Guid(indexUID)}, {"bj", basisjahr}, {"j", jahr}, {"m", monat}})
    End Function
    Public Shared Function GetLastIndexValues(ds As TORTERIODataSource, indexUID As String, basisjahr As String) As DataTable
        ' Returns the most recent year and month that has a value, as at most one row.
        Return ds.RunQuery("select * from T_PM_DOC_INDEX_VALUES where index_uid = @uid and index_basisjahr = @bj and index_value is not null " &
            "order by index_jahr desc, index_monat desc limit 1", New Dictionary(Of String, Object) From {{"uid", New Guid(indexUID)}, {"bj", basisjahr}})
    End Function
    Public Shared Function GetSchwellenwerte(ds As TORTERIODataSource, index As Integer, anpassungsjahr As Integer, anpassungsmonat As Integer, steigerung As Double) As DataTable
        ' The consumer price index at the adjustment month, raised and lowered by the agreed percentage.
        Return ds.RunQuery("select round(index_value * (100 + @s) / 100, 2) as Plus, round(index_value * (100 - @s) / 100, 2) as Minus " &
            "from T_PM_DOC_INDEX_VALUES where index_uid = @uid and index_basisjahr = @bj and index_jahr = @j and index_monat = @m and index_value is not null",
            New Dictionary(Of String, Object) From {{"s", CDec(steigerung)}, {"uid", VertragMain.VPI_UID}, {"bj", index.ToString()}, {"j", anpassungsjahr}, {"m", anpassungsmonat}})
    End Function
    Public Shared Function GetAuftraegeByVertragsId(ds As TORTERIODataSource, vertragID As Integer) As DataTable
        ' ident is the trimmed ident of the task's PNR from the person with dvernr '1', or null if
        ' there is none.
        Return ds.RunQuery("select a.*, rtrim(p.ident) as ident from T_PM_VERTRAG_AUFTRAG a left join T_FMS_Person p on p.pnr = a.pnr and p.dvernr = '1' " &
            "where a.vertragsid = @vid order by a.autoid", New Dictionary(Of String, Object) From {{"vid", vertragID}})
    End Function
    Public Shared Function InsertAuftrag(ds As TORTERIODataSource, vertragID As Integer, auftrag As String, auflagenTyp As Integer) As Integer
        ' The new task's autoid is returned. It is stamped with the current user and now().
        Return CInt(ds.RunQuery("insert into T_PM_VERTRAG_AUFTRAG (vertragsid, auftrag, auflagentyp, chuid, chdat) values (@vid, @a, @t, @u, now()) returning autoid",
            New Dictionary(Of String, Object) From {{"vid", vertragID}, {"a", auftrag}, {"t", auflagenTyp}, {"u", DRARALIOSecurityProvider.CurrentUser.ID}}).Rows(0)(0))
    End Function
    Public Shared Function DeleteAuftrag(ds As TORTERIODataSource, autoid As Integer) As Boolean
        ' True when a row was deleted, false for an unknown autoid.
        Return ds.ExcecuteNonQuery("delete from T_PM_VERTRAG_AUFTRAG where autoid = @id", New Dictionary(Of String, Object) From {{"id", autoid}}) > 0
    End Function
    Public Shared Function LoadDGVersicherungsrisiko(ds As TORTERIODataSource, vertragID As Integer) As DataTable
        ' Risk categories of one contract, with their amounts, sorted by category.
        Return ds.RunQuery("select autoid, vertragsid, kategorie, betrag from T_PM_DOC_VERSICHERUNG_KATEGORIE where vertragsid = @vid order by kategorie",
            New Dictionary(Of String, Object) From {{"vid", vertragID}})
    End Function
    Public Shared Function InsertVersicherungsrisiko(ds As TORTERIODataSource, vertragID As Integer, risiko As String) As Boolean
        ' betrag is not set here. True when the insert affected a row.
        Return ds.ExcecuteNonQuery("insert into T_PM_DOC_VERSICHERUNG_KATEGORIE (vertragsid, kategorie) values (@vid, @k)",
            New Dictionary(Of String, Object) From {{"vid", vertragID}, {"k", risiko}}) > 0
    End Function
    Public Shared Function GetZusaetzlicheLiegenschaftenByVertragsID(ds As TORTERIODataSource, vertragID As Integer) As DataTable
        ' The left join keeps assignments to an unknown liegid, listed with a null name.
        Return ds.RunQuery("select z.autoid, z.liegid, l.wirtschaftskoerper from t_pm_vertrag_liegenschaft z left join T_LIEGENSCHAFT l on l.liegid = z.liegid " &
            "where z.vertragsid = @vid order by l.wirtschaftskoerper", New Dictionary(Of String, Object) From {{"vid", vertragID}})
    End Function
    Public Shared Sub InsertZusaetzlicheLiegenschaften(ds As TORTERIODataSource, vertragID As Integer, liegID As String)
        ' liegID arrives as text and CInt converts it, throwing for non-numeric input before the
        ' insert.
        ds.ExcecuteNonQuery("insert into t_pm_vertrag_liegenschaft (vertragsid, liegid) values (@vid, @l)", New Dictionary(Of String, Object) From {{"vid", vertragID}, {"l", CInt(liegID)}})
    End Sub
    Public Shared Function DeleteZusaetzlicheLiegenschaften(ds As TORTERIODataSource, autoid As Integer) As Boolean
        ' returning yields a row only if something was deleted, and that is the Boolean result.
        Return ds.RunQuery("delete from t_pm_vertrag_liegenschaft where autoid = @id returning autoid", New Dictionary(Of String, Object) From {{"id", autoid}}).Rows.Count > 0
    End Function
    Public Shared Function GetBearbeiterAlle(ds As TORTERIODataSource) As DataTable
        ' The kurzzeichen are returned under the column name bearbeiter.
        Return ds.RunQuery("select kurzzeichen as bearbeiter from t_pm_bearbeiter order by kurzzeichen")
    End Function
    ''' <summary>Number (cnt) of the contract's documents of this category and word, as GetDokumente lists them.</summary>
    Public Shared Function GetCountDokumenteLiegenschaft(ds As TORTERIODataSource, kategorieID As Integer, rkvid As String, wortID As Integer, vertragID As Integer) As DataRow
        ' The two counts mirror the two branches of GetDokumente. With NichtZugewiesen, a document
        ' both filed and assigned is counted once. The single result row is returned, with cnt as
        ' a count.
        Return ds.RunQuery("select (select count(*) from t_doc_ext d where d.categoryid = @cat and d.wid = @wid and upper(d.key_value) in (upper(@key), upper(@rkvid)) " & NichtZugewiesen & ") + " &
            "(select count(*) from t_pm_doc_zuw z where z.vertragsid = @vid and z.categoryid = @cat and z.wid = @wid) as cnt",
            New Dictionary(Of String, Object) From {{"cat", kategorieID}, {"wid", wortID}, {"key", "PMDoc-" & vertragID}, {"rkvid", If(rkvid, "")}, {"vid", vertragID}}).Rows(0)
    End Function
    Public Shared Sub AddOption(ds As TORTERIODataSource, optionVon As Date, optionBis As Date, vertragID As Integer)
        ' Both dates are stored without their time part.
        ds.ExcecuteNonQuery("insert into t_pm_option (vertragsid, optionvon, optionbis) values (@vid, @von, @bis)",
            New Dictionary(Of String, Object) From {{"vid", vertragID}, {"von", optionVon.Date}, {"bis", optionBis.Date}})
    End Sub
    Public Shared Function GetOptionen(ds As TORTERIODataSource, vertragID As Integer) As DataTable
        ' optiongezogen = 1 turns the stored integer into a Boolean column, so 0 reads False.
        Return ds.RunQuery("select autoid, vertragsid, optionvon, optionbis, optiongezogen = 1 as optiongezogen from t_pm_option where vertragsid = @vid order by optionvon",
            New Dictionary(Of String, Object) From {{"vid", vertragID}})
    End Function
    Public Shared Sub DeleteOption(ds As TORTERIODataSource, autoid As Integer)
        ' The optiongezogen = 0 condition means an exercised option is never deleted. The call
        ' then simply affects no row.
        ds.ExcecuteNonQuery("delete from t_pm_option where autoid = @id and optiongezogen = 0", New Dictionary(Of String, Object) From {{"id", autoid}})
    End Sub
    ' gezogen is the option's current state (the caller passes it in both branches): the option is toggled.
    Public Shared Sub UpdateOption(ds As TORTERIODataSource, autoid As Integer, vertragID As Integer, gezogen As Boolean, optionVon As String, optionBis As String)
        ' Stores 0 when gezogen is True and 1 otherwise. The vertragsid condition means an autoid
        ' belonging to another contract changes nothing.
        ds.ExcecuteNonQuery("update t_pm_option set optiongezogen = @g where autoid = @id and vertragsid = @vid",
            New Dictionary(Of String, Object) From {{"g", If(gezogen, 0, 1)}, {"id", autoid}, {"vid", vertragID}})
    End Sub
    ' The re-tender date moves on by the exercised option's length (both days included).
    Public Shared Sub UpdateOptionDatumNeuausErinnerung(ds As TORTERIODataSource, neuausschreibung As Date, optionVon As Date, optionBis As Date, vertragID As Integer)
        ' The shift is bis plus one day minus von, a TimeSpan in whole days. An option whose end
        ' is nine days after its start moves the re-tender date by 10 days.
        ds.ExcecuteNonQuery("update t_pm_doc set neuausschreibung = @n where autoid = @vid",
            New Dictionary(Of String, Object) From {{"n", neuausschreibung.Date.Add(optionBis.Date.AddDays(1) - optionVon.Date)}, {"vid", vertragID}})
    End Sub
    Public Shared Sub UpdateOptionDatumNeuausErinnerungLoeschen(ds As TORTERIODataSource, vertragID As Integer)
        ' Clears the contract's re-tender date.
        ds.ExcecuteNonQuery("update t_pm_doc set neuausschreibung = null where autoid = @vid", New Dictionary(Of String, Object) From {{"vid", vertragID}})
    End Sub
    ''' <summary>Defines the keyword of that kind (Schlagwort, Schlagwort2) unless it is defined already.</summary>
    Public Shared Sub InsertSchlagwortDef(ds As TORTERIODataSource, schlagwort As String, art As String)
        ' The insert selects the values only when the pair is absent, so repeated calls leave one
        ' definition.
        ds.ExcecuteNonQuery("insert into t_doc_schlagwortdef (schlagwort, art) select @s, @a where not exists (select 1 from t_doc_schlagwortdef where schlagwort = @s and art = @a)",
                            New Dictionary(Of String, Object) From {{"s", schlagwort}, {"a", art}})
    End Sub
    ''' <summary>Appends the keyword to the document's column schlagwoerter or schlagwoerter2 (entries separated by ';').</summary>
    Public Shared Sub UpdateDocSchlagwort(ds As TORTERIODataSource, doc As TORTERIO.BLL.Documents.Document, schlagwort As String, art As String, spalte As String)
        ' Single accepts only the two known column names, compared in lower case, and throws for
        ' anything else. Only one of those two fixed names is ever put into the SQL.
        Dim c = {"schlagwoerter", "schlagwoerter2"}.Single(Function(x) x = spalte.ToLower())
        ' A separator is added only when the column already has text that does not end in ';'. ""
        ' becomes "neu", "a" becomes "a;neu", and "a;" becomes "a;neu".
        ds.ExcecuteNonQuery("update t_doc_ext set " & c & " = coalesce(" & c & ", '') || case when coalesce(" & c & ", '') = '' or " & c & " like '%;' then '' else ';' end || @s where docid = @id",
                            New Dictionary(Of String, Object) From {{"s", schlagwort}, {"id", doc.DocID}})
    End Sub
    Public Shared Function GetDistinctSchlagwoerter(ds As TORTERIODataSource, kategorieID As Integer, rkvid As String, wortID As Integer, vertragID As Integer, spalte As String) As DataTable
        Throw New NotImplementedException()
    End Function
    Public Shared Function GetDokumenteBySchlagwort(ds As TORTERIODataSource, kategorieID As Integer, rkvid As String, wortID As Integer, vertragID As Integer, schlagwort As String, schlagwort2 As String, ohneSchlagwort As Boolean, ohneSchlagwort2 As Boolean) As DataTable
        Throw New NotImplementedException()
    End Function
    Public Shared Function LoadPruefkennzeichenData(ds As TORTERIODataSource) As DataTable
        ' Returns the code and its name under the aliases PruefKZ and PruefKZName.
        Return ds.RunQuery("select pruefkz as PruefKZ, pruefkzname as PruefKZName from t_pm_pruefkz order by pruefkzname")
    End Function
    Public Shared Sub UpdatePruefKZ(ds As TORTERIODataSource, pruefKZ As String, vertragID As Integer)
        ' Writes pruefkz of the contract's t_pm_vertrag row.
        ds.ExcecuteNonQuery("update t_pm_vertrag set pruefkz = @kz where vertragsid = @id", New Dictionary(Of String, Object) From {{"kz", pruefKZ}, {"id", vertragID}})
    End Sub
    Public Shared Sub UpdateZustaendigePerson(ds As TORTERIODataSource, pnrs As String, vertragID As Integer)
        ' Stores the ';'-separated PNR list that GetVertraege turns into
        ' fachabteilungzustaendigeperson through its ident template.
        ds.ExcecuteNonQuery("update t_pm_vertrag set zustaendigePerson = @p where vertragsid = @id", New Dictionary(Of String, Object) From {{"p", pnrs}, {"id", vertragID}})
    End Sub
    Public Shared Function LoadKostenstelle(ds As TORTERIODataSource) As DataTable
        ' Cost centres sorted by name.
        Return ds.RunQuery("select ID, NAME from T_KOSTEN order by NAME")
    End Function
    Public Shared Sub UpdateVertraege(ds As TORTERIODataSource, status As String, bezeichnung As String, laufzeitVon As Date,
            laufzeitBis As Date, vertragID As Integer, verfahrensart As String, auftragswert As Double,
            zuschlag As Date, neuausschreibung As Date, kuendigungsmoeglichkeit As String, typ As String,
            erinnerung As Date, liefertermin As Date, inBearbeitung As Boolean, bearbeiter As String,
            laufzeitVonAktiv As Boolean, laufzeitBisAktiv As Boolean, erinnerungAktiv As Boolean,
            zuschlagAktiv As Boolean, lieferterminAktiv As Boolean, neuausschreibungAktiv As Boolean,
            sichtbarFuerAlle As Boolean, lieferterminText As String, leistungsempfaenger As String,
            preisanpassung As Date, preisanpassungAktiv As Boolean, firma As String, fromWI As Boolean,
            vertragsart As String, vertragsbereich As String, jahresvolumen As String,
            wiederkehrendeZahlung As String, zustaendigePerson As String, auftragswertNetto As Double,
            projektleiter As String, beendigungsgrund As String, az As String, datumVertrag As Date,
            datumVertragAktiv As Boolean, zahlunsmodalitaet As String, gekuendigtVon As String,
            vertragGekuendigt As Boolean, kuendigungsdatum As Date, kuendigungsdatumAktiv As Boolean,
            laufzeitEnde As Boolean, laufzeit As Integer, laufzeitText As String, mindestlaufzeit As Date,
            mindestlaufzeitAktiv As Boolean, nrExtern As String, orgeinheit As String, kuendigungWann As Integer,
            kuendigungWannText As String, geKuendigtZum As String, kuendigungAm As Date,
            kuendigungAmAktiv As Boolean, befristet As Boolean, vertragsPruefKennzeichen As String,
            kostenstelle As String, url As String, betreibskostenAnmerkung As String, betriebskostenDatum As Date,
            betriebskostenDatumAktiv As Boolean, bankgarantieBis As Date, bankgarantieBisAktiv As Boolean,
            bankgarantieVon As Date, bankgarantieVonAktiv As Boolean, bankgarantieHoehe As Decimal,
            bankgarantieAnmerkung As String)
        ' Each optional date goes through Datum and each flag through Bit, so a pair such as
        ' laufzeitBis and laufzeitBisAktiv becomes a single parameter.
        Dim p As New Dictionary(Of String, Object) From {
            {"id", vertragID}, {"uid", TORTERIO.DRARALIO.DRARALIOSecurityProvider.CurrentUser.ID}, {"status", status}, {"bezeichnung", bezeichnung},
            {"laufzeitvon", Datum(laufzeitVon, laufzeitVonAktiv)}, {"laufzeitbis", Datum(laufzeitBis, laufzeitBisAktiv)}, {"auftragswert", auftragswert},
            {"zuschlag", Datum(zuschlag, zuschlagAktiv)}, {"neuausschreibung", Datum(neuausschreibung, neuausschreibungAktiv)}, {"typ", typ},
            {"erinnerung", Datum(erinnerung, erinnerungAktiv)}, {"liefertermin", Datum(liefertermin, lieferterminAktiv)}, {"inbearbeitung", Bit(inBearbeitung)},
            {"bearbeiter", bearbeiter}, {"sichtbar", Bit(sichtbarFuerAlle)}, {"preisanpassung", Datum(preisanpassung, preisanpassungAktiv)},
            {"netto", auftragswertNetto}, {"projektleiter", projektleiter},
            {"verfahrensart", verfahrensart}, {"kuendigungsmoeglichkeit", kuendigungsmoeglichkeit}, {"liefertermintext", lieferterminText},
            {"leistungsempfaenger", leistungsempfaenger}, {"vertragsart", vertragsart}, {"vertragsbereich", vertragsbereich}, {"jahresvolumen", jahresvolumen},
            {"wiederkehrend", wiederkehrendeZahlung}, {"zustaendig", zustaendigePerson}, {"beendigungsgrund", beendigungsgrund}, {"az", az},
            {"datevertrag", Datum(datumVertrag, datumVertragAktiv)}, {"zahlung", zahlunsmodalitaet}, {"gekuendigtvon", gekuendigtVon},
            {"gekuendigt", Bit(vertragGekuendigt)}, {"gekuendigtzum", Datum(kuendigungsdatum, kuendigungsdatumAktiv)}, {"laufzeitende", Bit(laufzeitEnde)},
            {"laufzeit", laufzeit}, {"laufzeittext", laufzeitText}, {"mindestlaufzeit", Datum(mindestlaufzeit, mindestlaufzeitAktiv)}, {"nrextern", nrExtern},
            {"orgeinheit", orgeinheit}, {"kuendigungwann", kuendigungWann}, {"kuendigungwanntext", kuendigungWannText}, {"kuendigungwannzum", geKuendigtZum},
            {"gekuendigtam", Datum(kuendigungAm, kuendigungAmAktiv)}, {"befristet", Bit(befristet)}, {"pruefkz", vertragsPruefKennzeichen},
            {"kostenstelle", kostenstelle}, {"url", url}, {"bkanmerkung", betreibskostenAnmerkung}, {"bkdatum", Datum(betriebskostenDatum, betriebskostenDatumAktiv)},
            {"bgbis", Datum(bankgarantieBis, bankgarantieBisAktiv)}, {"bgvon", Datum(bankgarantieVon, bankgarantieVonAktiv)}, {"bghoehe", bankgarantieHoehe},
            {"bganmerkung", bankgarantieAnmerkung}}
        ' t_pm_doc gets the core fields plus chdat now() and chuid of the current user.
        ds.ExcecuteNonQuery("update t_pm_doc set status=@status, bezeichnung=@bezeichnung, laufzeitvon=@laufzeitvon, laufzeitbis=@laufzeitbis, auftragswert=@auftragswert, " &
            "zuschlag=@zuschlag, neuausschreibung=@neuausschreibung, typ=@typ, erinnerungsdatum=@erinnerung, liefertermin=@liefertermin, inbearbeitung=@inbearbeitung, " &
            "bearbeiter=@bearbeiter, sichtbarfueralle=@sichtbar, preisanpassung=@preisanpassung, auftragswertnetto=@netto, projektleiter=@projektleiter, chdat=now(), chuid=@uid where autoid=@id", p)
        ' Creates the t_pm_vertrag row if it is missing. Without it, the following update would
        ' match no row and the contract details would be lost silently.
        ds.ExcecuteNonQuery("insert into t_pm_vertrag (vertragsid) select @id where not exists (select 1 from t_pm_vertrag where vertragsid=@id)", p)
        ' The remaining parameters go to t_pm_vertrag, for example orgeinheit to
        ' zustaendigeabteilung and url to kundmachung.
        ds.ExcecuteNonQuery("update t_pm_vertrag set verfahrensart=@verfahrensart, kuendigungsmoeglichkeit=@kuendigungsmoeglichkeit, liefertermintext=@liefertermintext, " &
            "leistungsempfaenger=@leistungsempfaenger, vertragsart=@vertragsart, vertragsbereich=@vertragsbereich, jahresvolumen=@jahresvolumen, wiederkehrendezahlung=@wiederkehrend, " &
            "zustaendigeperson=@zustaendig, beendigungsgrund=@beendigungsgrund, az=@az, datevertrag=@datevertrag, zahlungsmodalitaet=@zahlung, gekuendigtvon=@gekuendigtvon, " &
            "vertraggekuendigt=@gekuendigt, gekuendigtzum=@gekuendigtzum, laufzeitendebestaetigt=@laufzeitende, laufzeitanzahl=@laufzeit, laufzeittext=@laufzeittext, " &
            "mindestlaufzeit=@mindestlaufzeit, nrextern=@nrextern, zustaendigeabteilung=@orgeinheit, kuendigungwann=@kuendigungwann, kuendigungwanntext=@kuendigungwanntext, " &
            "kuendigungwannzum=@kuendigungwannzum, gekuendigtam=@gekuendigtam, vertragbefristet=@befristet, pruefkz=@pruefkz, kostenstelle=@kostenstelle, kundmachung=@url, " &
            "betriebskostenanmerkung=@bkanmerkung, betriebskostendatum=@bkdatum, bankgarantie_bis=@bgbis, bankgarantie_von=@bgvon, bankgarantie_hoehe=@bghoehe, " &
            "bankgrantie_anmerkung=@bganmerkung where vertragsid=@id", p)
    End Sub

    ''' <summary>
    ''' An inactive date is stored as DBNull. An active one keeps only its day.
    ''' </summary>
    Private Shared Function Datum(d As Date, aktiv As Boolean) As Object
        Return If(aktiv, CObj(d.Date), DBNull.Value)
    End Function

    ''' <summary>
    ''' Converts a flag to the integers 1 and 0 stored in the flag columns.
    ''' </summary>
    Private Shared Function Bit(b As Boolean) As Integer
        Return If(b, 1, 0)
    End Function

    ''' <summary>
    ''' A blank or Nothing text gives DBNull. Otherwise CDbl parses it with the current culture's
    ''' number format and throws for text that is not a number.
    ''' </summary>
    Private Shared Function Zahl(s As String) As Object
        Return If(String.IsNullOrWhiteSpace(s), DBNull.Value, CObj(CDbl(s)))
    End Function

    Public Shared Sub UpdateDatenMietflaechenmanagement(ds As TORTERIODataSource, vertragID As Integer, mieteltMV As String, kuendigungFuer As String,
            kuendigungsVerzichtVM As String, kuendigungsVerzichtMieter As String, parkplatzkosten As String,
            kostenParkplatz As String, ust As String, zusaetzlicheM2 As String, kaution As String,
            parkplaetze As String, waehrung As String, baukostenzuschuss As String, pauschale As String,
            datumBaukostenzuschuss As Date, kuendingungsfrist As String, kuendigungsfristZum As String,
            kuevVM As Date, kuevM As Date, anwedungsbereich As String, bestandsrecht As String,
            indexregelung As String, indexberechnung As String, datumBaukostenzuschussAktiv As Boolean,
            kuevVMAktiv As Boolean, kuevMAktiv As Boolean, bkAkonto As String, saleAndLeaseBack As Boolean,
            instandhaltung As String, anzahlParkplatz As String, verkaufsorganisation As String,
            vertriebsweg As String, sparte As String)
        ' Only the rented area, additional m² and BK-Akonto go through Zahl. The other values are
        ' stored as the text given.
        ds.ExcecuteNonQuery("update t_pm_vertrag set mietflaechemv=@mv, kuendigungsfristfuer=@kfuer, kuendigungsverzichtvm=@kvvm, kuendigungsverzichtm=@kvm, betriebskosten=@bk, " &
            "kostenparkplatz=@kpp, pmust=@ust, zusaetzlichem2=@m2, kaution=@kaution, parkplaetze=@pp, waehrung=@waehrung, bauskostenzuschuss=@bkz, pauschalmiete=@pauschale, " &
            "baukostenzuschussdatum=@bkzdatum, kuendigungsfrist=@kfrist, kuendigungsfristzum=@kfristzum, datumkuevvm=@kuevvm, datumkuevm=@kuevm, anwendungsbereich=@anw, " &
            "bestandsrecht=@bestand, indexregelung=@ireg, indexberechnung=@iber, bkakonto=@akonto, saleleaseback=@slb, instandhaltung=@instand, anzahlparkplatz=@anzpp, " &
            "verkaufsorganisation=@vko, vertriebsweg=@vweg, sparte=@sparte where vertragsid=@id",
            New Dictionary(Of String, Object) From {{"id", vertragID}, {"mv", Zahl(mieteltMV)}, {"kfuer", kuendigungFuer}, {"kvvm", kuendigungsVerzichtVM}, {"kvm", kuendigungsVerzichtMieter},
            {"bk", parkplatzkosten}, {"kpp", kostenParkplatz}, {"ust", ust}, {"m2", Zahl(zusaetzlicheM2)}, {"kaution", kaution}, {"pp", parkplaetze}, {"waehrung", waehrung},
            {"bkz", baukostenzuschuss}, {"pauschale", pauschale}, {"bkzdatum", Datum(datumBaukostenzuschuss, datumBaukostenzuschussAktiv)}, {"kfrist", kuendingungsfrist},
            {"kfristzum", kuendigungsfristZum}, {"kuevvm", Datum(kuevVM, kuevVMAktiv)}, {"kuevm", Datum(kuevM, kuevMAktiv)}, {"anw", anwedungsbereich}, {"bestand", bestandsrecht},
            {"ireg", indexregelung}, {"iber", indexberechnung}, {"akonto", Zahl(bkAkonto)}, {"slb", Bit(saleAndLeaseBack)}, {"instand", instandhaltung}, {"anzpp", anzahlParkplatz},
            {"vko", verkaufsorganisation}, {"vweg", vertriebsweg}, {"sparte", sparte}})
    End Sub

    Public Shared Sub UpdateDatenMietflaechenmanagementVELDATEC(ds As TORTERIODataSource, vertragID As Integer, ortMiete As String, unterzeichnung As String,
            kuendigungsverzicht As String, indexBasisjahr As String, steigerung As Double,
            schwellenwertPlus As Double, schwellenwertMinus As Double, indexueberpruefung As String,
            faszikelnummer As String, monatUeberpruefung As Integer, monatManuelleUeberpruefung As String,
            jahr As Integer, monat As Integer, ueberpruefung As Boolean, anteileGB As String)
        ' Creates the t_pm_doc_zusatz row so the update below always has a row. on conflict
        ' (vertragsid) needs a unique index on that column.
        ds.ExcecuteNonQuery("insert into t_pm_doc_zusatz (vertragsid) values (@id) on conflict (vertragsid) do nothing", New Dictionary(Of String, Object) From {{"id", vertragID}})
        ' steigerung is stored as text through CStr, so its decimal separator follows the current
        ' culture. ueberpruefung is stored as 1 or 0.
        ds.ExcecuteNonQuery("update t_pm_doc_zusatz set ort=@ort, unterzeichnung=@unterz, kuendigungsverzicht=@kv, index=@index, steigerung=@steig, schwellenwertplus=@plus, " &
            "schwellenwertminus=@minus, indexueberpruefung=@iue, faszikelnummer=@fasz, monatueberpruefung=@mue, monatueberpruefungmanuell=@mman, anpassungsjahr=@jahr, " &
            "anpassungsmonat=@monat, ueberpruefung=@ue, anteilegb=@gb where vertragsid=@id",
            New Dictionary(Of String, Object) From {{"id", vertragID}, {"ort", ortMiete}, {"unterz", unterzeichnung}, {"kv", kuendigungsverzicht}, {"index", indexBasisjahr},
            {"steig", CStr(steigerung)}, {"plus", schwellenwertPlus}, {"minus", schwellenwertMinus}, {"iue", indexueberpruefung}, {"fasz", faszikelnummer}, {"mue", monatUeberpruefung},
            {"mman", monatManuelleUeberpruefung}, {"jahr", jahr}, {"monat", monat}, {"ue", Bit(ueberpruefung)}, {"gb", anteileGB}})
    End Sub

    Public Shared Sub UpdateVersicherungsevidenz(ds As TORTERIODataSource, vertragID As Integer, praemienzahler As String, verwaltendeAbt As String,
            versicherungsnehmer As String, markler As String, kennzeichen As String, versichertesObjekt As String,
            inventarnummer As String, hubraum As String, kw As String, bonus As String, fahrzeugart As String,
            fahrgestellnummer As String, zusatzinformation As String, erstzulassungAktiv As Boolean,
            erstzulassung As String, anmeldungAktiv As Boolean, anmeldung As String, abmeldungAktiv As Boolean,
            abmeldung As String, ummeldungAktiv As Boolean, ummeldung As String, typ As String)
        ' CDate runs on each date string before Datum checks its flag, so every date text must
        ' parse even when its date is switched off.
        ds.ExcecuteNonQuery("update t_pm_vertrag set praemienzahler=@pz, verwabteilung=@abt, versicherungsnehmer=@vn, markler=@markler, kennzeichen=@kz, versichertesobjekt=@obj, " &
            "inventarnummer=@inv, hubraum=@hub, kw=@kw, bonus=@bonus, fahrzeugart=@fa, fahrgestellnummer=@fgn, zusatzinformation=@zusatz, erstzulassung=@ez, anmeldung=@an, " &
            "abmeldung=@ab, ummeldung=@um, type=@typ where vertragsid=@id",
            New Dictionary(Of String, Object) From {{"id", vertragID}, {"pz", praemienzahler}, {"abt", verwaltendeAbt}, {"vn", versicherungsnehmer}, {"markler", markler},
            {"kz", kennzeichen}, {"obj", versichertesObjekt}, {"inv", inventarnummer}, {"hub", hubraum}, {"kw", kw}, {"bonus", bonus}, {"fa", fahrzeugart}, {"fgn", fahrgestellnummer},
            {"zusatz", zusatzinformation}, {"ez", Datum(CDate(erstzulassung), erstzulassungAktiv)}, {"an", Datum(CDate(anmeldung), anmeldungAktiv)},
            {"ab", Datum(CDate(abmeldung), abmeldungAktiv)}, {"um", Datum(CDate(ummeldung), ummeldungAktiv)}, {"typ", typ}})
    End Sub

End Class
