' Handlers of the plugin's main dialog that fill the land-register tables and act on contracts
' ticked in the grid dgVertrag. Button2 rebuilds everything from the staging table
' _Grundstuecke01. It empties the property and link tables and numbers each distinct
' Wirtschaftseinheit as a property. It adds use types that are missing, then files every parcel
' row through SaveGRST and InsertGSTBenAbschn and links it to its property. The two workbook
' imports take the same path from a sheet read by ExcelTabelleWaehlen, with properties found by
' LiegIDZu and codes by LandSchluessel, so properties have to be imported before their parcels.
' The remaining handlers navigate to a contract named in a session value, export documents, and
' write a mark or a person into each ticked contract, all through m_datasource.
Imports TORTERIO
Imports TORTERIO.PlugInLib
Imports TORTERIO.XMLStructure
Imports OfficeOpenXml
Imports TORTERIO.BLL.Documents
''' <summary>
''' The main dialog of the plugin
''' </summary>
Partial Public Class VertragMain
    Inherits AbstractPlugInUC

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click

        Try

            Dim ds = m_datasource

            ' Both tables are emptied before any insert, so the liegid numbering below restarts at
            ' 1 and every link row is written again by the parcel loop.
            Dim query = "delete from t_liegenschaft"
            ds.ExcecuteNonQuery(query)
            query = "delete from T_LIEG_ZUW_GRST"
            ds.ExcecuteNonQuery(query)

            query = "select distinct Wirtschaftseinheit,kgnummer,kgname from _Grundstuecke01"
            Dim dt = ds.RunQuery(query)
            ' The distinct covers three columns, so a Wirtschaftseinheit that occurs with two KGs
            ' gets two property rows with the same wirtschaftskoerper; the parcel loop later links
            ' to the first row it reads.
            Dim i = 1
            For Each row As DataRow In dt.Rows
                Dim im As New TORTERIO.BLL.InsertUpateManager(ds, "T_liegenschaft")
                ' Keeps the last six characters: i = 1 gives "00000001" and so "000001", i = 12
                ' gives "000012".
                Dim liegid = Strings.Right("0000000" & i, 6)
                im.AddDataParameter("liegid", liegid)
                im.AddDataParameter("wirtschaftskoerper", row("Wirtschaftseinheit"))
                ' Every rebuilt property gets PLZ 4020 and Ort "Linz", strasse also receives
                ' "Linz", and Hausnr holds the KG name.
                im.AddDataParameter("PLZ", 4020)
                im.AddDataParameter("Ort", "Linz")
                im.AddDataParameter("strasse", "Linz")
                im.AddDataParameter("Hausnr", row("kgname"))
                im.PerformInsert()
                i = i + 1
            Next
            ' Benutzungsart / Nutzungsbezeichnung
            query = "select distinct artNutzung as art from _Grundstuecke01"
            dt = ds.RunQuery(query)
            ' An art that is stored already keeps its number; new ones follow the highest stored number.
            i = ds.RunQuery("select coalesce(max(cast(BENUETZARTNR as integer)) + 1, 0) from LDB_TBLBenuetzArt").Rows(0)(0)
            For Each row As DataRow In dt.Rows
                ' The description is passed as a parameter; an art found under the same
                ' description is left as it is and takes no number.
                If ds.RunQuery("select 1 from LDB_TBLBenuetzArt where BENUETZARTBEZ = @bez", New Dictionary(Of String, Object) From {{"bez", row("art")}}).Rows.Count > 0 Then Continue For
                Dim im As New TORTERIO.BLL.InsertUpateManager(ds, "LDB_TBLBenuetzArt")
                ' Two digits, e.g. i = 7 gives "007" and so "07".
                Dim art = Strings.Right("00" & i, 2)
                im.AddDataParameter("BENUETZARTNR", art)
                im.AddDataParameter("BENUETZARTBEZ", row("art"))
                im.AddDataParameter("BENUETZARTKURZBEZ", row("art"))
                im.AddDataParameter("STATUS", "AKT")
                im.PerformInsert()
                i = i + 1
            Next

            ' Einzellastchen zusammen
            query = "select * from _Grundstuecke01"
            dt = ds.RunQuery(query)
            For Each row As DataRow In dt.Rows

                Dim sKatastralgemeinde = CStr(row("kgname"))
                Dim KGNR = CStr(row("kgnummer"))
                ' Every parcel of the rebuild is filed under EZ "100".
                Dim EZNR = "100"
                Dim GSTNR = CStr(row("grstnr"))
                Dim GSTAdresse = CStr(row("name2"))
                Dim Benuetzungsart = CStr(row("artNutzung"))
                Dim Nutzung = CStr(row("Nutzung"))
                Dim Flaeche = CStr(row("nutzflaeche"))

                ' Grundbuchnummer
                Dim GBNR = ""
                ' Rows(0) relies on the first loop, which created a property for each distinct
                ' Wirtschaftseinheit of the same table.
                query = "select * from t_liegenschaft where wirtschaftskoerper = '" & Replace(row("wirtschaftseinheit").ToString(), "'", "''") & "'"
                Dim dt1 = ds.RunQuery(query)
                GBNR = CStr(dt1.Rows(0)("liegid"))

                Dim gb = CStr(0)
                ' Grundbuch Eigenschaft
                query = "select * from LDB_TBLGB where gbbez='" & Replace(sKatastralgemeinde, "'", "''") & "'"
                dt1 = ds.RunQuery(query)
                ' The land-register number is the gbnr of the LDB_TBLGB row named like the KG;
                ' without such a row the KG number itself is used.
                If dt1.Rows.Count > 0 Then
                    gb = CStr(dt1.Rows(0)("gbnr"))
                Else
                    gb = KGNR

                End If

                ' Neue EZ für LDB_tblGrst erzeugen
                If Me.SaveGRST(ds, KGNR, GSTNR, EZNR, "", GSTAdresse, gb) Then
                End If


                ' Benutzungsart
                query = "select * from LDB_TBLBenuetzArt where BENUETZARTBEZ='" & Replace(Benuetzungsart, "'", "''") & "'"
                Dim dt2 = ds.RunQuery(query)
                ' If no entry matches, Benuetzungsart keeps the description text instead of a
                ' number. The second loop created an entry for each distinct artNutzung.
                If dt2.Rows.Count = 0 Then
                Else
                    Benuetzungsart = dt2.Rows(0)("BENUETZARTNR")
                End If
                ' Nutzungsbezeichnung
                query = "select * from LDB_TBLNutzung where NUBEZ='" & Replace(Nutzung, "'", "''") & "'"
                Dim dt3 = ds.RunQuery(query)
                ' An unknown Nutzung is added with the next number and then read back, so Nutzung
                ' always ends up holding a NUNR before the section is written.
                If dt3.Rows.Count = 0 Then
                    ' Neu anlegen
                    Dim newnunr As String = CStr(TORTERIO.BLL.FMCommon.GetMaxAutoIDFromTable(ds, "LDB_TBLNutzung", "nunr"))
                    ' Three digits: if GetMaxAutoIDFromTable gives 41, "00" & 42 is "0042" and the
                    ' right three are "042".
                    newnunr = Strings.Right("00" & (CType(newnunr, Double) + 1), 3)
                    Dim s = "insert into LDB_TBLNutzung (nunr,nubez,status,anmerkung) values" & vbCrLf
                    s = s & "('" & Replace(newnunr, "'", "''") & "','" & Replace(Nutzung, "'", "''") & "','AKT','" & Replace(Nutzung, "'", "''") & "')"
                    ds.RunQuery(s)
                    ' Runs the select again so that Nutzung holds NUNR as stored.
                    dt3 = ds.RunQuery(query)
                    Nutzung = dt3.Rows(0)("NUNR").ToString()
                Else
                    Nutzung = dt3.Rows(0)("NUNR")
                End If




                ' Bentzungsabschnitt
                Dim q4 = "select * from LDB_TBLBenuetzAbschn where kgnr='" & Replace(KGNR, "'", "''") & "' and eznr='" & Replace(EZNR, "'", "''") & "' and gstnr='" & Replace(GSTNR, "'", "''") & "'"
                Dim dt4 = ds.RunQuery(q4)
                Dim abschnNr = ""
                ' The section number counts the sections this parcel already has: none gives
                ' "00001", two existing give "00003".
                If dt4.Rows.Count = 0 Then
                    abschnNr = "00001"
                Else
                    abschnNr = "0000" & (dt4.Rows.Count + 1)
                End If

                ' Flaeche is text and is converted to the Integer parameter here; text that is not
                ' a number raises an exception, which ends the loop in the Catch below.
                InsertGSTBenAbschn(ds, KGNR, GSTNR, EZNR, abschnNr, Nutzung, Benuetzungsart, Flaeche, "", "", gb, row("Hauptwidmung").ToString, row("Unterwidmung").ToString)

                ' Lieg zu neuer EZ
                Dim q5 = "select * from T_LIEG_ZUW_GRST where kgnr='" & Replace(KGNR, "'", "''") & "' and eznr='" & Replace(EZNR, "'", "''") & "' and gstnr='" & Replace(GSTNR, "'", "''") & "' and liegid='" & Replace(GBNR, "'", "''") & "'"
                Dim dt5 = ds.RunQuery(q5)
                ' Needed despite the deletion at the start, because a parcel that occurs in
                ' several staging rows would otherwise be linked more than once.
                If dt5.Rows.Count = 0 Then
                    Dim im As New TORTERIO.BLL.InsertUpateManager(ds, "T_LIEG_ZUW_GRST")
                    im.AddDataParameter("kgnr", KGNR)

                    im.AddDataParameter("eznr", EZNR)
                    im.AddDataParameter("gstnr", GSTNR)
                    im.AddDataParameter("liegid", GBNR)

                    im.PerformInsert()

                End If

            Next
            MsgBox("Durch")

        Catch ex As Exception
            ' Any exception ends the whole run; rows after the failing one are not processed.
            LogHandler.ShowError(GetType(VertragMain), " " & vbCrLf + ex.Message, ex)
        End Try


    End Sub

    ''' <summary>
    ''' The returned value is the one from InsertEZ. An exception goes to the caller.
    ''' </summary>
    Public Shared Function SaveGRST(ByVal ds As TORTERIODataSource, ByVal KGNummer As String, _
                             ByVal GSTNR As String, _
                             ByVal EZ As String, _
                             ByVal ADR As String, _
                              ByVal Anmerkung As String, _
                             ByVal gbnr As String) As Boolean
        ' Writes the parcel row first, then the EZ row under the land-register number with an
        ' empty name.
        Try
            Dim ok = True

            ok = InsertGST(ds, KGNummer, GSTNR, EZ, ADR, Anmerkung)
            ok = InsertEZ(ds, gbnr, EZ, "")

            Return ok
        Catch ex As Exception
            ' Throw alone passes the exception on with its stack trace.
            Throw
        End Try

    End Function
    ''' <summary>
    ''' Adds a parcel row keyed by kgnr, gstnr and eznr unless one exists; True when a row was
    ''' written, False when it was already there. Quotes are doubled so the values can sit inside
    ''' the SQL string literals.
    ''' </summary>
    Public Shared Function InsertGST(ByVal ds As TORTERIODataSource, ByVal kgnr As String, ByVal gstnr As String, ByVal eznr As String, ByVal adresse As String, ByVal anmerkung As String) As Boolean
        Dim q = "select * from LDB_TBLGrundstueck where kgnr='" & Replace(kgnr, "'", "''") & "' and gstnr='" & Replace(gstnr, "'", "''") & "' and eznr='" & Replace(eznr, "'", "''") & "'"
        Dim dt = ds.RunQuery(q)
        If dt.Rows.Count = 0 Then
            Dim im As New TORTERIO.BLL.InsertUpateManager(ds, "LDB_TBLGrundstueck")

            im.AddDataParameter("KGNR", kgnr)
            im.AddDataParameter("GSTNR", gstnr)
            im.AddDataParameter("EZNR", eznr)
            im.AddDataParameter("GSTADR", adresse)
            im.AddDataParameter("ANMERKUNG", anmerkung)
            im.PerformInsert()
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns True only when a new EZ row was written, False for an existing row. An exception
    ''' goes to the caller.
    ''' </summary>
    Public Shared Function InsertEZ(ByVal ds As TORTERIODataSource, ByVal gbnr As String, ByVal eznr As String, ByVal bezeichnung As String) As Boolean
        Try
            ' An EZ is keyed by land-register number and EZ number, not by KG, so every parcel of
            ' one gbnr shares the single EZ 100 row.
            Dim q = "Select * from ldb_tblez where gbnr='" & Replace(gbnr, "'", "''") & "' and eznr='" & Replace(eznr, "'", "''") & "' "
            Dim dt = ds.RunQuery(q)
            If dt.Rows.Count = 0 Then
                Dim im As New TORTERIO.BLL.InsertUpateManager(ds, "LDB_TBLEZ")

                im.AddDataParameter("GBNR", gbnr)
                im.AddDataParameter("EZNR", eznr)
                im.AddDataParameter("EZBEZ", bezeichnung)
                im.PerformInsert()
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Throw
        End Try

    End Function
    ''' <summary>
    ''' Adds a use section unless one with the same kgnr, eznr, ABSCHNNR and gstnr exists; an
    ''' existing section is left unchanged, not updated.
    ''' </summary>
    Public Shared Sub InsertGSTBenAbschn(ByVal ds As TORTERIODataSource, ByVal kgnr As String, ByVal gstnr As String, ByVal eznr As String, ByVal abschnNr As String, ByVal nunr As String, ByVal benArt As String, ByVal flaeche As Integer, ByVal g As String, ByVal vermessung As String, ByVal GBNR As String, ByVal Hauptwidmung As String, ByVal Unterwidmung As String)
        Dim q = "select * from LDB_TBLBenuetzAbschn where kgnr='" & Replace(kgnr, "'", "''") & "' and eznr='" & Replace(eznr, "'", "''") & "' and ABSCHNNR='" & Replace(abschnNr, "'", "''") & "' and gstnr='" & Replace(gstnr, "'", "''") & "'"
        Dim dt = ds.RunQuery(q)
        If dt.Rows.Count = 0 Then

            Dim im As New TORTERIO.BLL.InsertUpateManager(ds, "LDB_TBLBenuetzAbschn")
            im.AddDataParameter("KGNR", kgnr)
            im.AddDataParameter("GSTNR", gstnr)
            im.AddDataParameter("EZNR", eznr)
            im.AddDataParameter("ABSCHNNR", abschnNr)
            im.AddDataParameter("FLAECHE", flaeche)
            im.AddDataParameter("NUNR", nunr)
            im.AddDataParameter("BENUETZARTNR", benArt)
            im.AddDataParameter("G", g)
            im.AddDataParameter("VERMESSUNG", vermessung)
            im.AddDataParameter("gbnr", GBNR)
            im.AddDataParameter("Hauptwidmung", Hauptwidmung)
            im.AddDataParameter("Unterwidmung", Unterwidmung)
            im.PerformInsert()
        End If
    End Sub

    ''' <summary>
    ''' Adds a land register keyed by gbnr only when missing. Returns True whether it inserted or
    ''' found the row, and False only after the error has been shown, which callers use to stop.
    ''' </summary>
    Public Shared Function InsertGrundbuch(ByVal ds As TORTERIODataSource, ByVal GBNR As String, ByVal GBBezeichnung As String, ByVal KGNR As String) As Boolean
        Try

            Dim q = "select * from LDB_TBLGB where gbnr='" & Replace(GBNR, "'", "''") & "'"
            Dim dt = ds.RunQuery(q)
            If dt.Rows.Count = 0 Then

                Dim im As New TORTERIO.BLL.InsertUpateManager(ds, "LDB_TBLGB")
                im.AddDataParameter("KGNR", KGNR)
                im.AddDataParameter("GBNR", GBNR)
                im.AddDataParameter("gbbez", GBBezeichnung)
                im.AddDataParameter("sysdate", Now)
                im.PerformInsert()
            End If
            Return True
        Catch ex As Exception
            LogHandler.ShowError(GetType(VertragMain), "Fehler beim Einfügen von einem Grundbucheintrag " & vbCrLf + ex.Message, ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Properties from a workbook (columns wirtschaftskoerper, PLZ, Ort, strasse, Hausnr), numbered
    ''' on from the highest liegid as the rebuild numbers them; existing names are skipped.
    ''' </summary>
    Private Sub cmnuImportExcelLIG_Click(sender As Object, e As EventArgs) Handles cmnuImportExcelLIG.Click
        Try
            Dim dt = ExcelTabelleWaehlen({"wirtschaftskoerper"})
            If dt Is Nothing Then Return
            Dim ds = m_datasource
            ' New numbers follow the highest stored liegid: if GetMaxAutoIDFromTable gives 12, the
            ' first new property is "000013".
            Dim i = TORTERIO.BLL.FMCommon.GetMaxAutoIDFromTable(ds, "t_liegenschaft", "liegid") + 1
            Dim neu = 0, vorhanden = 0
            For Each row As DataRow In dt.Rows
                Dim wk = row("wirtschaftskoerper").ToString().Trim()
                ' Rows with a blank name are skipped and counted neither as new nor as existing.
                If wk = "" Then Continue For
                ' A name that is already stored, matched exactly after trimming, is counted as
                ' existing and not written again.
                If LiegIDZu(wk) IsNot Nothing Then
                    vorhanden += 1
                    Continue For
                End If
                Dim im As New TORTERIO.BLL.InsertUpateManager(ds, "T_liegenschaft")
                im.AddDataParameter("liegid", Strings.Right("0000000" & i, 6))
                im.AddDataParameter("wirtschaftskoerper", wk)
                ' The optional columns are passed only when the sheet has them; missing ones are
                ' not passed at all.
                For Each spalte In {"PLZ", "Ort", "strasse", "Hausnr"}
                    If dt.Columns.Contains(spalte) Then im.AddDataParameter(spalte, row(spalte))
                Next
                im.PerformInsert()
                i += 1
                neu += 1
            Next
            MsgBox(neu & " Liegenschaften importiert, " & vorhanden & " bereits vorhanden.", MsgBoxStyle.Information)
            ' The grid is reloaded only when a detail view is open.
            If m_Detail IsNot Nothing Then ReloadDatenMitComboReload()
        Catch ex As Exception
            LogHandler.ShowError(GetType(VertragMain), "Fehler beim Import der Liegenschaften " & vbCrLf + ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Parcels from a workbook with the columns of _Grundstuecke01, filed as the rebuild files them
    ''' (EZ 100, land register = KG) and linked to the property named in wirtschaftseinheit.
    ''' Parcels of unknown properties and sections already there are skipped.
    ''' </summary>
    Private Sub cmnuImportExcelLAND_Click(sender As Object, e As EventArgs) Handles cmnuImportExcelLAND.Click
        Try
            Dim dt = ExcelTabelleWaehlen({"kgname", "kgnummer", "grstnr", "name2", "artNutzung", "Nutzung", "nutzflaeche", "wirtschaftseinheit", "Hauptwidmung", "Unterwidmung"})
            If dt Is Nothing Then Return
            Dim ds = m_datasource
            Dim neu = 0, vorhanden = 0
            Dim ohneLieg As New List(Of String)
            For Each row As DataRow In dt.Rows
                Dim KGNR = row("kgnummer").ToString().Trim()
                Dim GSTNR = row("grstnr").ToString().Trim()
                Dim EZNR = "100"
                ' Rows without KG or parcel number are skipped silently and appear in no count.
                If KGNR = "" OrElse GSTNR = "" Then Continue For
                Dim liegid = LiegIDZu(row("wirtschaftseinheit").ToString().Trim())
                ' A parcel whose Wirtschaftseinheit has no property is not filed at all, only
                ' listed in the final message.
                If liegid Is Nothing Then
                    ohneLieg.Add(KGNR & "/" & GSTNR)
                    Continue For
                End If
                ' On failure InsertGrundbuch has already shown the error; the import stops here
                ' without the summary, and rows filed before stay as they are.
                If Not InsertGrundbuch(ds, KGNR, row("kgname").ToString(), KGNR) Then Return
                ' The KG number serves as the land-register number, matching the register row just
                ' ensured.
                SaveGRST(ds, KGNR, GSTNR, EZNR, "", row("name2").ToString(), KGNR)
                ' The widths 2 and 3 give the same number formats as the rebuild.
                Dim benArt = LandSchluessel("LDB_TBLBenuetzArt", "BENUETZARTNR", "BENUETZARTBEZ", "BENUETZARTKURZBEZ", row("artNutzung").ToString(), 2)
                Dim nunr = LandSchluessel("LDB_TBLNutzung", "NUNR", "NUBEZ", "ANMERKUNG", row("Nutzung").ToString(), 3)
                ' One parameter set serves both queries below.
                Dim p As New Dictionary(Of String, Object) From {{"kg", KGNR}, {"ez", EZNR}, {"gst", GSTNR}, {"nu", nunr}, {"art", benArt}, {"lieg", liegid}}
                Dim abschn = ds.RunQuery("select nunr, benuetzartnr from LDB_TBLBenuetzAbschn where kgnr = @kg and eznr = @ez and gstnr = @gst", p)
                ' An existing section is recognised by its Nutzung and use-type pair through
                ' DataTable.Select in memory, not by its number, so another use on the same parcel
                ' gets a new section.
                If abschn.Select("nunr = '" & nunr.Replace("'", "''") & "' and benuetzartnr = '" & benArt.Replace("'", "''") & "'").Length > 0 Then
                    vorhanden += 1
                Else
                    Dim fl = row("nutzflaeche")
                    ' Numbered like the rebuild from the count of sections read above; an empty
                    ' area is stored as 0.
                    InsertGSTBenAbschn(ds, KGNR, GSTNR, EZNR, "0000" & (abschn.Rows.Count + 1), nunr, benArt, CInt(If(IsDBNull(fl), 0, fl)), "", "", KGNR, row("Hauptwidmung").ToString(), row("Unterwidmung").ToString())
                    neu += 1
                End If
                If ds.RunQuery("select 1 from T_LIEG_ZUW_GRST where kgnr = @kg and eznr = @ez and gstnr = @gst and liegid = @lieg", p).Rows.Count = 0 Then
                    Dim im As New TORTERIO.BLL.InsertUpateManager(ds, "T_LIEG_ZUW_GRST")
                    im.AddDataParameter("kgnr", KGNR)
                    im.AddDataParameter("eznr", EZNR)
                    im.AddDataParameter("gstnr", GSTNR)
                    im.AddDataParameter("liegid", liegid)
                    im.PerformInsert()
                End If
            Next
            MsgBox(neu & " Grundstücksabschnitte importiert, " & vorhanden & " bereits vorhanden." &
                   If(ohneLieg.Count > 0, vbCrLf & "Ohne bekannte Liegenschaft übersprungen: " & String.Join(", ", ohneLieg), ""), MsgBoxStyle.Information)
        Catch ex As Exception
            LogHandler.ShowError(GetType(VertragMain), "Fehler beim Import der Grundstücke " & vbCrLf + ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user pick an .xlsx and returns its first sheet (row 1 names the columns, empty rows
    ''' left out); Nothing if none is picked or a needed column is missing (with a message).
    ''' </summary>
    Private Function ExcelTabelleWaehlen(benoetigt As String()) As DataTable
        Dim datei As String
        ' Cancelling the dialog returns Nothing, which the callers take as a reason to stop.
        Using fileDialog As New OpenFileDialog With {.Filter = "Excel-Arbeitsmappe (*.xlsx)|*.xlsx", .CheckFileExists = True}
            If fileDialog.ShowDialog() <> DialogResult.OK Then Return Nothing
            datei = fileDialog.FileName
        End Using
        Dim dt As New DataTable
        Using pkg As New ExcelPackage(New IO.FileInfo(datei))
            ' Only the first worksheet is read.
            Dim ws = pkg.Workbook.Worksheets.First()
            ' An empty sheet has no Dimension; dt then has no columns and every needed column is
            ' reported as missing.
            If ws.Dimension IsNot Nothing Then
                For c = 1 To ws.Dimension.End.Column
                    Dim name = ws.Cells(1, c).Text.Trim()
                    ' Blank or repeated header names become "Spalte" and the column number, e.g. a
                    ' second "PLZ" in column 5 becomes "Spalte5", so the first column with a name
                    ' is the one read.
                    dt.Columns.Add(If(name = "" OrElse dt.Columns.Contains(name), "Spalte" & c, name), GetType(Object))
                Next
                For r = 2 To ws.Dimension.End.Row
                    ' Cells are read by position up to the column count, using Value so numbers
                    ' keep their type; empty cells become DBNull.
                    Dim werte = Enumerable.Range(1, dt.Columns.Count).Select(Function(c) If(ws.Cells(r, c).Value, DBNull.Value)).ToArray()
                    ' A row is kept if at least one cell holds non-blank text.
                    If werte.Any(Function(v) Not IsDBNull(v) AndAlso v.ToString().Trim() <> "") Then dt.Rows.Add(werte)
                Next
            End If
        End Using
        Dim fehlt = benoetigt.Where(Function(s) Not dt.Columns.Contains(s)).ToList()
        If fehlt.Count > 0 Then
            MsgBox("In der ersten Zeile der Tabelle fehlen die Spalten: " & String.Join(", ", fehlt), MsgBoxStyle.Exclamation)
            Return Nothing
        End If
        Return dt
    End Function

    ''' <summary>
    ''' Returns the liegid of the first property whose wirtschaftskoerper equals the text exactly,
    ''' or Nothing when there is none; the result is an Object so callers test it with IsNot
    ''' Nothing.
    ''' </summary>
    Private Function LiegIDZu(wirtschaftskoerper As String) As Object
        Dim dt = m_datasource.RunQuery("select liegid from t_liegenschaft where wirtschaftskoerper = @wk", New Dictionary(Of String, Object) From {{"wk", wirtschaftskoerper}})
        Return If(dt.Rows.Count = 0, Nothing, dt.Rows(0)(0))
    End Function

    ''' <summary>
    ''' Number of a land-register code by its text; a missing one is added with the next number,
    ''' stellen digits wide, as the rebuild adds them.
    ''' </summary>
    Private Function LandSchluessel(tabelle As String, nrSpalte As String, bezSpalte As String, zweiteSpalte As String, bez As String, stellen As Integer) As String
        Dim ds = m_datasource
        ' Table and column names go into the SQL text, while the description is passed as a
        ' parameter.
        Dim dt = ds.RunQuery("select " & nrSpalte & " from " & tabelle & " where " & bezSpalte & " = @bez", New Dictionary(Of String, Object) From {{"bez", bez}})
        If dt.Rows.Count > 0 Then Return dt.Rows(0)(0).ToString()
        ' The next number is zero-padded and cut to stellen digits: with stellen 3 and a maximum
        ' of 41, "000" & 42 gives "00042" and so "042".
        Dim nr = Strings.Right(New String("0"c, stellen) & (TORTERIO.BLL.FMCommon.GetMaxAutoIDFromTable(ds, tabelle, nrSpalte) + 1), stellen)
        Dim im As New TORTERIO.BLL.InsertUpateManager(ds, tabelle)
        im.AddDataParameter(nrSpalte, nr)
        im.AddDataParameter(bezSpalte, bez)
        ' The second column, a short name or a remark depending on the table, receives the
        ' description as well.
        im.AddDataParameter(zweiteSpalte, bez)
        im.AddDataParameter("STATUS", "AKT")
        im.PerformInsert()
        Return nr
    End Function

    Private Sub OnSessionValueChanged(ByVal sender As Object, ByVal e As TORTERIO.SessionValueChangedEventArgs)
        ' Only the key ProzessDokumente_ShowVertrag is handled; its value holds the contract id
        ' before the first ';'.
        Select Case e.Key
            Case "ProzessDokumente_ShowVertrag"
                Dim sError As String = Nothing
                Try
                    Dim parms = e.NewValue.ToString.Split(";"c)
                    Dim filterId = parms(0)
                    Dim bGefunden As Boolean = False


                    ' All filters are reset first so that the contract is in the grid before it is
                    ' searched for.
                    DataGridFilterBox1.SetFiltertext = ""
                    DataGridFilterBox1.ManualFilter = ""

                    Me.DataGridFilterBox1.ResetText()
                    m_FilterPreisAktiv = False
                    If m_FilterPreisAktiv Then
                        PictureBox3.BackColor = Color.LightGreen
                    Else
                        PictureBox3.BackColor = Color.Transparent
                    End If
                    m_FilterDatumAktiv = False
                    If m_FilterDatumAktiv Then
                        PictureBox2.BackColor = Color.LightGreen
                    Else
                        PictureBox2.BackColor = Color.Transparent
                    End If

                    ' CheckBoxItems is addressed one place above the index of Items.
                    For i = 0 To cmbCheckBearbeiter.Items.Count - 1
                        cmbCheckBearbeiter.CheckBoxItems.Item(i + 1).Checked = False
                    Next
                    cbTyp.SelectedIndex = 0
                    For i = 0 To cmbCheck.Items.Count - 1
                        cmbCheck.CheckBoxItems.Item(i + 1).Checked = True
                    Next

                    dgVertrag.ClearSelection()
                    dgVertrag.ClearFilter(True, Nothing)

                    ' The first row whose colAutoID text equals the id is selected and scrolled to
                    ' the top.
                    For Each dgVRow As DataGridViewRow In dgVertrag.Rows

                        If dgVRow.Cells.Item("colAutoID").Value.ToString = filterId Then
                            dgVRow.Selected = True
                            dgVertrag.FirstDisplayedScrollingRowIndex = dgVRow.Index
                            bGefunden = True
                            Exit For
                        End If
                    Next

                    If Not bGefunden Then
                        sError = "Vertrag konnte nicht gefunden werden!"
                    End If
                Catch ex As Exception
                    ' The exception text is shown in the same message as a failed search.
                    sError = ex.ToString
                End Try

                If sError IsNot Nothing Then
                    MsgBox("Es konnte nicht zu dem gewünschten Element navigiert werden!" + vbNewLine + sError, MsgBoxStyle.Exclamation)
                End If

        End Select
    End Sub

    Private Sub cmnuExportDokumente_Click(sender As System.Object, e As System.EventArgs) Handles cmnuExportDokumente.Click
        Try
            ' Built from the ticked rows, e.g. ids 5 and 12 give "'5','12'" once the trailing
            ' comma is trimmed.
            Dim selectedDocs = "" 'In dieser Variable wird mittels Apostroph Prefix alle Bedingungen für das SQL aufgebaut!
            For Each row As DataGridViewRow In dgVertrag.Rows
                ' A row counts as ticked when colReport is not DBNull and is True, the same rule
                ' AngehakteVertraege uses.
                If Not IsDBNull(row.Cells("colReport").Value) AndAlso row.Cells("colReport").Value = True Then
                    selectedDocs &= "'" & Replace(Convert.ToString(row.Cells("colAutoid").Value), "'", "''") & "',"
                End If
            Next

            selectedDocs = selectedDocs.TrimEnd(","c)

            If selectedDocs <> String.Empty Then
                Dim listDocs As New List(Of Integer)
                Dim dt = Dblayer.GetDokumenteZuVertraegen(m_datasource, selectedDocs)
                For Each row As DataRow In dt.Rows
                    listDocs.Add(row("docid"))
                Next

                ' Set before saving so that the export takes this setting.
                DocumentHelper.CreateSubFolders = True
                DocumentHelper.SaveDocument(m_datasource, listDocs)
            Else
                MsgBox("Es sind keine Verträge selektiert!", MsgBoxStyle.Information)
            End If

        Catch ex As Exception
            LogHandler.ShowError(GetType(DocMain), "Fehler beim Erstellen der Dokumentenbackups " & vbCrLf + ex.Message, ex)
        End Try
    End Sub

    ''' <summary>Writes the mark chosen in cmnuVertrgspruefungkennzeichen into every ticked contract.</summary>
    Private Sub cmnuVertragKennzeichenUebernehmen_Click(sender As Object, e As EventArgs) Handles cmnuVertragKennzeichenUebernehmen.Click
        Try
            Dim ids = AngehakteVertraege()
            If ids.Count = 0 Then
                MsgBox("Es sind keine Verträge selektiert!", MsgBoxStyle.Information)
                Return
            End If
            ' Convert.ToString turns a missing selection into an empty string, which is then
            ' written.
            Dim kz = Convert.ToString(cmnuVertrgspruefungkennzeichen.ComboBox.SelectedValue)
            ' One update per contract; an exception on one contract leaves the earlier ones
            ' updated and skips the reload.
            For Each id In ids
                Dblayer.UpdatePruefKZ(m_datasource, kz, id)
            Next
            ' The grid is reloaded once, after all contracts are written.
            ReloadDatenWithoutRowChangeSupress()
        Catch ex As Exception
            LogHandler.ShowError(GetType(VertragMain), "Fehler beim Übernehmen des Vertragsprüfungskennzeichens " & vbCrLf + ex.Message, ex)
        End Try
    End Sub

    ''' <summary>The persons picked become the department person (';'-separated PNRs) of every ticked contract.</summary>
    Private Sub cmnuPersonInFachabteilung_Click(sender As Object, e As EventArgs) Handles cmnuPersonInFachabteilung.Click
        Try
            Dim ids = AngehakteVertraege()
            If ids.Count = 0 Then
                MsgBox("Es sind keine Verträge selektiert!", MsgBoxStyle.Information)
                Return
            End If
            Dim pSel As New TORTERIO.BLL.Persons.PersonSelector("", 1, m_datasource, TORTERIO.BLL.Persons.PersonSelector.FormContent.NoPersonGroup)
            ' Cancelling the selector changes nothing.
            If pSel.ShowSelector(Me) <> DialogResult.OK Then Return
            For Each id In ids
                ' Every ticked contract gets the same PNRs value.
                Dblayer.UpdateZustaendigePerson(m_datasource, pSel.PNRs, id)
            Next
            ReloadDatenWithoutRowChangeSupress()
        Catch ex As Exception
            LogHandler.ShowError(GetType(VertragMain), "Fehler bei der Personalauswahl " & vbCrLf + ex.Message, ex)
        End Try
    End Sub

    Private Function AngehakteVertraege() As List(Of Integer)
        Dim ids As New List(Of Integer)
        For Each row As DataGridViewRow In dgVertrag.Rows
            ' The ids come from colAutoid converted with CInt.
            If Not IsDBNull(row.Cells("colReport").Value) AndAlso row.Cells("colReport").Value = True Then ids.Add(CInt(row.Cells("colAutoid").Value))
        Next
        Return ids
    End Function


    Private Sub ToolTip1_Popup(sender As System.Object, e As System.Windows.Forms.PopupEventArgs) Handles ToolTip1.Popup
        ' For cmbCheck the tip is set to the combo's current text.
        If e.AssociatedControl Is cmbCheck Then
            ToolTip1.SetToolTip(e.AssociatedControl, cmbCheck.Text)
        End If

    End Sub

End Class
