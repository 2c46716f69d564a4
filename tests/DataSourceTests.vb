''' <summary>The given T-SQL runs through the data source stand-in as the plug-in sends it.</summary>
Public Class DataSourceTests
    Implements IClassFixture(Of DatabaseFixture)

    Private ReadOnly db As DatabaseFixture

    Public Sub New(fixture As DatabaseFixture)
        db = fixture
    End Sub

    <Fact>
    Public Sub EditorListSplitsEachPersonnelNumberAndTakesItsIdent()
        ' Three documents cover the split cases: two personnel numbers joined by a semicolon, an
        ' empty string, and null. Only the first person has DVERNR '1', and its IDENT carries
        ' trailing blanks for rtrim to remove.
        db.DataSource.ExcecuteNonQuery("delete from t_pm_doc; delete from T_FMS_Person;
            insert into T_FMS_Person (PNR, DVERNR, IDENT) values ('12', '1', 'MAIER  '), ('34', '2', 'OTHER');
            insert into t_pm_doc (bezeichnung, bearbeiter) values ('a', '12;34'), ('b', ''), ('c', null)")
        ' VertragMain.Loading.vb LoadComboBearbeiter
        Dim sql As String = "select distinct split.PNR as bearbeiter,case when fms.IDENT is null then bearbeiter else rtrim(fms.IDENT) end as IDENT
from t_pm_doc doc
cross apply dbo.spSplitString(doc.bearbeiter,';') as split
left join T_FMS_Person fms on split.PNR = fms.PNR and fms.DVERNR='1'
where bearbeiter is not null and len(bearbeiter) > 0 order by ident"
        ' cross apply, dbo.spSplitString and len are T-SQL, yet the fixture's database is reached
        ' through Npgsql, so this passes only if the data source runs the text there as it is
        ' given.
        Dim dt = db.DataSource.RunQuery(sql)
        ' Trace: '12;34' splits into 12 and 34. 12 joins the DVERNR '1' person and gets its
        ' trimmed IDENT. 34 matches only a DVERNR '2' person, so IDENT falls back to the whole
        ' bearbeiter text '12;34'. The empty and null editors are filtered out. Rows are sorted
        ' here, so only their content is checked.
        Assert.Equal({"12|MAIER", "34|12;34"}, dt.Rows.Cast(Of DataRow).Select(Function(r) r("bearbeiter") & "|" & r("IDENT")).OrderBy(Function(s) s).ToArray())
    End Sub

    <Fact>
    Public Sub FirmQueryJoinsBracketNamesAndConcatenatesWithNullPropagation()
        ' Of three firms, the one with geloescht 1 is filtered out; the second keeps a null
        ' geloescht, a null Ort and no property.
        db.DataSource.ExcecuteNonQuery("delete from T_FIRMENVERWALTUNG; delete from T_LIEGENSCHAFT;
            insert into T_LIEGENSCHAFT (LIEGID, Wirtschaftskoerper) values (7, 'Haus Sieben');
            insert into T_FIRMENVERWALTUNG (firma, PLZ, Ort, Adresse, LiegID, geloescht) values
              ('Bau GmbH', '4020', 'Linz', 'Hauptplatz 1', 7, 0), ('Ohne Ort', '4020', null, 'Weg 2', null, null), ('Weg', '1', 'X', 'Y', null, 1)")
        ' ucVertragDetail.ClientFirmAndSaveButton.vb cmdAuswahlGeber_Click
        Dim strSQL As String = "select firma.autoid,firma.gewerk,Lieg.Wirtschaftskoerper as liegenschaft,firma.firma ,firma.uidnummer, firma.PLZ + ' ' + firma.Ort + ', ' + firma.Adresse as anschrift" & vbCrLf
        strSQL &= " FROM [T_FIRMENVERWALTUNG] firma" & vbCrLf & vbTab & "  left Join [T_LIEGENSCHAFT] Lieg" & vbCrLf &
                  vbTab & "ON firma.LiegID = lieg.LIEGID where (geloescht is null or geloescht = 0) order by lieg.wirtschaftskoerper, firma.firma"
        Dim dt = db.DataSource.RunQuery(strSQL)
        Assert.Equal(2, dt.Rows.Count)
        ' The firm with a property sorts first and the one with a null property name comes second.
        Assert.Equal("Haus Sieben", dt.Rows(0)("liegenschaft"))
        ' DataRow column lookup ignores case, so "Anschrift" finds the alias anschrift.
        Assert.Equal("4020 Linz, Hauptplatz 1", dt.Rows(0)("Anschrift"))
        ' '+' with a null Ort makes the whole address null, which the DataTable holds as DBNull.
        Assert.Equal(DBNull.Value, dt.Rows(1)("anschrift"))
    End Sub

    <Fact>
    Public Sub ParametersAreBoundNotSpliced()
        ' The quote, semicolon and comment marker would break the statement if spliced into the
        ' text, so the row matches only when the value travels as a parameter.
        Dim name = "O'Brien; drop table t_pm_doc; --"
        db.DataSource.ExcecuteNonQuery("insert into t_pm_doc (bezeichnung) values (@name)", New Dictionary(Of String, Object) From {{"name", name}})
        ' The insert's key lacks the @ and this one has it; the count of 1 shows that both forms
        ' bind.
        Dim dt = db.DataSource.RunQuery("select count(*) as n from t_pm_doc where bezeichnung = @name", New Dictionary(Of String, Object) From {{"@name", name}})
        ' count(*) comes back as a 64-bit integer, hence the Long literal.
        Assert.Equal(1L, dt.Rows(0)("n"))
    End Sub

End Class
