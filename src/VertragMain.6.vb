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

            ' Both tables are emptied first, so the id numbering below restarts at 000001 and no
            ' parcel assignment keeps pointing to an old property id.
            Dim query = "delete from t_liegenschaft"
            ds.ExcecuteNonQuery(query)
            query = "delete from T_LIEG_ZUW_GRST"
            ds.ExcecuteNonQuery(query)

            query = "select distinct Wirtschaftseinheit,kgnummer,kgname from _Grundstuecke01"
            Dim dt = ds.RunQuery(query)
            Dim i = 1
            For Each row As DataRow In dt.Rows
                Dim im As New TORTERIO.BLL.InsertUpateManager(ds, "T_liegenschaft")
                ' Numbers the property ids from 1, left-padded to six digits: 1 gives "000001" and
                ' 42 gives "000042". From 1000000 on, only the last six digits are kept.
                Dim liegid = Strings.Right("0000000" & i, 6)
                im.AddDataParameter("liegid", liegid)
                im.AddDataParameter("wirtschaftskoerper", row("Wirtschaftseinheit"))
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
            i = 0
            For Each row As DataRow In dt.Rows
                Dim im As New TORTERIO.BLL.InsertUpateManager(ds, "LDB_TBLBenuetzArt")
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
                ' Every parcel is given the same EZ number, 100.
                Dim EZNR = CStr(100)
                Dim GSTNR = CStr(row("grstnr"))
                Dim GSTAdresse = CStr(row("name2"))
                Dim Bentzungsart = CStr(row("artNutzung"))
                Dim Nutzung = CStr(row("Nutzung"))
                Dim Flaeche = CStr(row("nutzflaeche"))

                ' Grundbuchnummer
                Dim GBNR = ""
                ' This expects the first loop to have created a property for every
                ' Wirtschaftseinheit. If none is found, Rows(0) throws and the catch ends the
                ' whole run. Rows already written stay in place.
                query = "select * from t_liegenschaft where wirtschaftskoerper = '" & Replace(row("wirtschaftseinheit").ToString(), "'", "''") & "'"
                Dim dt1 = ds.RunQuery(query)
                GBNR = CStr(dt1.Rows(0)("liegid"))

                Dim gb = CStr(0)
                ' Grundbuch Eigenschaft
                query = "select * from LDB_TBLGB where gbbez='" & Replace(sKatastralgemeinde, "'", "''") & "'"
                dt1 = ds.RunQuery(query)
                ' If no land register is named after the Katastralgemeinde, the KG number is used
                ' as its register number.
                If dt1.Rows.Count > 0 Then
                    gb = CStr(dt1.Rows(0)("gbnr"))
                Else
                    gb = KGNR

                End If

                ' Neue EZ für LDB_tblGrst erzeugen
                If Me.SaveGRST(ds, KGNR, GSTNR, EZNR, "", GSTAdresse, gb) Then
                End If


                ' Benutzungsart
                query = "select * from LDB_TBLBenuetzArt where BENUETZARTBEZ='" & Replace(Bentzungsart, "'", "''") & "'"
                Dim dt2 = ds.RunQuery(query)
                ' If no entry matches, Bentzungsart keeps the description text instead of a
                ' number. The second loop created an entry for each distinct artNutzung.
                If dt2.Rows.Count = 0 Then
                Else
                    Bentzungsart = dt2.Rows(0)("BENUETZARTNR")
                End If
                ' Nutzungsbezeichnung
                query = "select * from LDB_TBLNutzung where NUBEZ='" & Replace(Nutzung, "'", "''") & "'"
                Dim dt3 = ds.RunQuery(query)
                If dt3.Rows.Count = 0 Then
                    ' Neu anlegen
                    Dim newnunr As String = CStr(TORTERIO.BLL.FMCommon.GetMaxAutoIDFromTable(ds, "LDB_TBLNutzung", "nunr"))
                    ' The next number is the current maximum plus one, kept to its last three
                    ' digits: a maximum of 41 gives "042". The maximum must convert to a number.
                    newnunr = Strings.Right("00" & (CType(newnunr, Double) + 1), 3)
                    Dim s = "insert into LDB_TBLNutzung (nunr,nubez,status,anmerkung) values" & vbCrLf
                    s = s & "('" & Replace(newnunr, "'", "''") & "','" & Replace(Nutzung, "'", "''") & "','AKT','" & Replace(Nutzung, "'", "''") & "')"
                    ' The insert runs through RunQuery, so the new NUNR is read back by running
                    ' the lookup query again.
                    ds.RunQuery(s)
                    dt3 = ds.RunQuery(query)
                    Nutzung = dt3.Rows(0)("NUNR").ToString()
                Else
                    Nutzung = dt3.Rows(0)("NUNR")
                End If




                ' Bentzungsabschnitt
                Dim q4 = "select * from LDB_TBLBenuetzAbschn where kgnr='" & Replace(KGNR, "'", "''") & "' and eznr='" & Replace(EZNR, "'", "''") & "' and gstnr='" & Replace(GSTNR, "'", "''") & "'"
                Dim dt4 = ds.RunQuery(q4)
                Dim abschnNr = ""
                If dt4.Rows.Count = 0 Then
                    abschnNr = "00001"
                Else
                    ' A count of 1 gives "00002". From ten existing sections on, the number has
                    ' six characters: a count of 10 gives "000011".
                    abschnNr = "0000" & (dt4.Rows.Count + 1)
                End If

                ' Flaeche is passed to an Integer parameter. A non-numeric nutzflaeche throws here
                ' and ends the run.
                InsertGSTBenAbschn(ds, KGNR, GSTNR, EZNR, abschnNr, Nutzung, Bentzungsart, Flaeche, "", "", gb, row("Hauptwidmung").ToString, row("Unterwidmung").ToString)

                ' Lieg zu neuer EZ
                Dim q5 = "select * from T_LIEG_ZUW_GRST where kgnr='" & Replace(KGNR, "'", "''") & "' and eznr='" & Replace(EZNR, "'", "''") & "' and gstnr='" & Replace(GSTNR, "'", "''") & "' and liegid='" & Replace(GBNR, "'", "''") & "'"
                Dim dt5 = ds.RunQuery(q5)
                ' The link is inserted only once, so a parcel repeated in the import does not
                ' create duplicate assignments.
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
            LogHandler.ShowError(GetType(VertragMain), " " & vbCrLf + ex.Message, ex)
        End Try


    End Sub

    ''' <summary>
    ''' The returned value is the one from InsertEZ. An exception yields False.
    ''' </summary>
    Public Shared Function SaveGRST(ByVal ds As TORTERIODataSource, ByVal KGNummer As String, _
                             ByVal GSTNR As String, _
                             ByVal EZ As String, _
                             ByVal ADR As String, _
                              ByVal Anmerkung As String, _
                             ByVal gbnr As String) As Boolean
        Try
            Dim ok = True

            ok = InsertGST(ds, KGNummer, GSTNR, EZ, ADR, Anmerkung)
            ok = InsertEZ(ds, gbnr, EZ, "")

            Return ok
        Catch ex As Exception

        End Try

    End Function
    ''' <summary>
    ''' Returns True only when a new parcel row was written, and False when that KG/parcel/EZ
    ''' combination already exists.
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
    ''' Returns True only when a new EZ row was written. An existing row or an exception yields
    ''' False.
    ''' </summary>
    Public Shared Function InsertEZ(ByVal ds As TORTERIODataSource, ByVal gbnr As String, ByVal eznr As String, ByVal bezeichnung As String) As Boolean
        Try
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

        End Try

    End Function
    ''' <summary>
    ''' Inserts only when no section with the same KG, EZ, parcel and section number exists.
    ''' Otherwise nothing happens.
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
    ''' Returns True also when the register already exists. False only follows an error, which has
    ''' already been shown to the user.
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

    Private Sub OnSessionValueChanged(ByVal sender As Object, ByVal e As TORTERIO.SessionValueChangedEventArgs)
        Select Case e.Key
            Case "ProzessDokumente_ShowVertrag"
                Dim sError As String = Nothing
                Try
                    ' Only the first ';'-separated part, the contract AutoID, is used. A Nothing
                    ' value throws, and the message below reports it.
                    Dim parms = e.NewValue.ToString.Split(";"c)
                    Dim filterId = parms(0)
                    Dim bClickStatus As Boolean = False


                    DataGridFilterBox1.SetFiltertext = ""
                    DataGridFilterBox1.ManualFilter = ""

                    Me.DataGridFilterBox1.ResetText()
                    ' The flag is cleared before the check, so the icon always ends up
                    ' transparent.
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

                    ' All filters are reset before the search, because hidden or filtered rows
                    ' could not be found in dgVertrag.Rows.
                    For i = 0 To cmbCheckBearbeiter.Items.Count - 1
                        cmbCheckBearbeiter.CheckBoxItems.Item(i).Checked = False
                    Next
                    ' This throws if cbTyp has no items, and the navigation message is then shown.
                    cbTyp.SelectedIndex = 0
                    For i = 0 To cmbCheck.Items.Count - 1
                        cmbCheck.CheckBoxItems.Item(i).Checked = True
                    Next

                    dgVertrag.ClearSelection()
                    dgVertrag.ClearFilter(True, Nothing)

                    For Each dgVRow As DataGridViewRow In dgVertrag.Rows

                        ' Compares as text with the AutoID passed in the session value. A cell
                        ' holding Nothing throws.
                        If dgVRow.Cells.Item("colAutoID").Value.ToString = filterId Then
                            dgVRow.Selected = True
                            ' Scrolls the selected row to the top of the visible area.
                            dgVertrag.FirstDisplayedScrollingRowIndex = dgVRow.Index
                            bClickStatus = True
                            Exit For
                        End If
                    Next

                    If Not bClickStatus Then
                        sError = "Vertrag konnte nicht gefunden werden!"
                    End If
                Catch ex As Exception
                    sError = ex.ToString
                End Try

                If sError IsNot Nothing Then
                    MsgBox("Es konnte nicht zu dem gewünschten Element navigiert werden!" + vbNewLine + sError, MsgBoxStyle.Exclamation)
                End If

        End Select
    End Sub

    Private Sub cmnuExportDokumente_Click(sender As System.Object, e As System.EventArgs) Handles cmnuExportDokumente.Click
        Try
            Dim selectedDocs = "" 'In dieser Variable wird mittels Apostroph Prefix alle Bedingungen für das SQL aufgebaut!
            For Each row As DataGridViewRow In dgVertrag.Rows
                ' DBNull cells are skipped, so only ticked rows are exported.
                If Not IsDBNull(row.Cells("colReport").Value) AndAlso row.Cells("colReport").Value = True Then
                    ' Builds a quoted, comma-separated list for the SQL, for example '12','15',.
                    ' The trailing comma is removed below.
                    selectedDocs &= "'" & Replace(Convert.ToString(row.Cells("colAutoid").Value), "'", "''") & "',"
                End If
            Next

            selectedDocs = selectedDocs.TrimEnd(","c)

            ' Nothing is exported when no row is ticked.
            If selectedDocs <> String.Empty Then
                Dim listDocs As New List(Of Integer)
                Dim dt = Dblayer.GetDokumenteZuVertraegen(m_datasource, selectedDocs)
                For Each row As DataRow In dt.Rows
                    listDocs.Add(row("docid"))
                Next

                ' Must be set before SaveDocument for the documents to be sorted into subfolders.
                DocumentHelper.CreateSubFolders = True
                DocumentHelper.SaveDocument(m_datasource, listDocs)
            Else
                MsgBox("Es sind keine Verträge selektiert!", MsgBoxStyle.Information)
            End If

        Catch ex As Exception
            LogHandler.ShowError(GetType(DocMain), "Fehler beim Erstellen der Dokumentenbackups " & vbCrLf + ex.Message, ex)
        End Try
    End Sub


    Private Sub ToolTip1_Popup(sender As System.Object, e As System.Windows.Forms.PopupEventArgs) Handles ToolTip1.Popup
        ' Shows the full text of the checked items, which may be wider than the combo box.
        If e.AssociatedControl Is cmbCheck Then
            ToolTip1.SetToolTip(e.AssociatedControl, cmbCheck.Text)
        End If

    End Sub

End Class
