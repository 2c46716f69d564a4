Imports System.Reflection
Imports GarlaRen

''' <summary>Contract list: add (FAddVertrag), smart add from a document, delete and copy.</summary>
Public Class AddDeleteCopyTests
    Implements IClassFixture(Of DatabaseFixture)

    ''' <summary>
    ''' The one DatabaseFixture that xUnit creates for this class and hands to every test's
    ''' constructor, so rows written by one test are still there for the next.
    ''' </summary>
    Private ReadOnly db As DatabaseFixture

    Public Sub New(fixture As DatabaseFixture)
        db = fixture
        ' xUnit builds a new instance of this class for each test, so this seeding runs before
        ' every test. ON CONFLICT DO NOTHING lets it run again on the same database: property
        ' 100001 with objects 01 (Turnsaal) and 02, and user 3 in group 6.
        db.DataSource.ExcecuteNonQuery("
INSERT INTO t_liegenschaft (liegid, wirtschaftskoerper) VALUES (100001, 'Schule Nord') ON CONFLICT DO NOTHING;
INSERT INTO t_objekt (liegid, objid, objektbez) VALUES (100001, '01', 'Turnsaal'), (100001, '02', 'Hauptgebäude') ON CONFLICT DO NOTHING;
INSERT INTO sec_user VALUES (3, 'Sachbearbeiter') ON CONFLICT DO NOTHING;
INSERT INTO sec_group VALUES (6, 'Sachbearbeitung', '') ON CONFLICT DO NOTHING;
INSERT INTO sec_membership VALUES (3, 6) ON CONFLICT DO NOTHING;")
        ' These policy inserts have no conflict guard, so the count check stops repeated
        ' constructor runs from adding group 6's rows again. Group level 600 puts user 3 above 500
        ' for the required-property test. One row applies to any project (projectkey NULL) and one
        ' to project key '100001'.
        If CInt(db.Scalar("select count(*) from sec_policy where groupid = 6")) = 0 Then db.DataSource.ExcecuteNonQuery("
INSERT INTO sec_policy (groupid, policyname, projectkey, allowread, allowwrite, grouplevel) VALUES
  (6, 'ProzessDokumente', NULL, 1, 1, 600), (6, 'ProzessDokumente', '100001', 1, 1, 600)")
    End Sub

    ''' <summary>
    ''' Adds a contract through the context menu as user 1. The add dialog, and the picker it opens,
    ''' are filled in by the dismisser's handler.
    ''' </summary>
    <Fact>
    Public Sub HinzufuegenSpeichertDenVertragMitDerGewaehltenLiegenschaftUndWaehltIhnAus()
        ' Another contract is already listed, so the selected-row check below has to single out
        ' the new row.
        Vertrag("Reinigung", "100001-02")
        ' Messages collects the texts of the message boxes shown; OnDialog is called for each
        ' modal form, including the picker opened from inside the add dialog.
        Using dis As New ModalDismisser()
            dis.OnDialog = Sub(f)
                               ' Reached when cmdSearch opens the picker. Searching "Turnsaal" and
                               ' taking the first row picks object 01, so the stored rkvid is
                               ' 100001-01 and not the other contract's 100001-02.
                               If TypeOf f Is TORTERIO.BLL.FAuswahl Then
                                   Dim ausw = CType(f, TORTERIO.BLL.FAuswahl)
                                   ausw.Suche.Text = "Turnsaal"
                                   ausw.Liste.Rows(0).Selected = True
                                   f.DialogResult = DialogResult.OK
                                   Return
                               End If
                               Teil(Of ComboBox)(f, "cbBezeichnung").Text = "Winterdienst"
                               Teil(Of ComboBox)(f, "cbTyp").Text = "Dienstleistung"
                               Teil(Of DateTimePicker)(f, "dtpLaufzeitVon").Value = #1/1/2024#
                               ' An unchecked end date is saved as NULL, which gives the empty
                               ' field between 2024-01-01 and G in the final check.
                               Teil(Of DateTimePicker)(f, "dtpLaufzeitBis").Checked = False
                               ' The picker must run before save, so that the property is set when
                               ' the contract is saved.
                               Teil(Of Button)(f, "cmdSearch").PerformClick()
                               Teil(Of Button)(f, "cmdSave").PerformClick()
                           End Sub
            Dim main = StartVertragMain(1)
            Menue(main, "HinfzufügenToolStripMenuItem")
            ' The highest autoid is taken to be the contract just added.
            Dim id = CInt(db.Scalar("select max(autoid) from t_pm_doc"))
            ' Single also proves that exactly one message box appeared.
            Assert.Equal("Hinzufügen erfolgreich.", dis.Messages.Single())
            Assert.Equal(id, CInt(Own(Of DataGridView)(main, "dgVertrag").SelectedRows(0).Cells("colAutoID").Value))
            Assert.Equal("Winterdienst", Teil(Of ComboBox)(Detail(main), "cbBezeichnung").Text)
            main.ContainerForm.Close()
            ' concat_ws skips NULL arguments, so laufzeitbis is coalesced to '' to keep its place.
            ' Expected: Winterdienst|Dienstleistung|100001-01|2024-01-01|(empty end)|G|1, where
            ' the last 1 is the single t_pm_vertrag row for this autoid.
            Assert.Equal("Winterdienst|Dienstleistung|100001-01|2024-01-01||G|1", db.Scalar("select concat_ws('|', bezeichnung, typ, rkvid, laufzeitvon, " &
                "coalesce(cast(laufzeitbis as text), ''), status, (select count(*) from t_pm_vertrag where vertragsid = autoid)) from t_pm_doc where autoid = " & id))
        End Using
    End Sub

    ''' <summary>Opened for an element (AssignHID), the new contract is assigned to it and so listed there.</summary>
    <Fact>
    Public Sub MitAssignHIDWirdDerNeueVertragDemElementZugewiesen()
        ' This contract is never assigned to element 000002.07, so it must not appear once the
        ' list is limited to that element.
        Dim fremd = Vertrag("Reinigung", "100001-01")
        Using New ModalDismisser With {.OnDialog = Sub(f)
                                                       Teil(Of ComboBox)(f, "cbBezeichnung").Text = "Aufzugswartung"
                                                       Teil(Of Button)(f, "cmdSave").PerformClick()
                                                   End Sub}
            Dim main = StartVertragMain(1)
            main.AssignHID = "000002.07"
            Assert.DoesNotContain(fremd, ListedIds(main))
            Menue(main, "HinfzufügenToolStripMenuItem")
            Dim id = CInt(db.Scalar("select max(autoid) from t_pm_doc"))
            ' Only the new contract is listed, which shows that it was assigned to 000002.07 and
            ' that the list still shows only that element's contracts.
            Assert.Equal({id}, ListedIds(main))
            main.ContainerForm.Close()
            ' string_agg joins one hid per assignment row, so a duplicate assignment would appear
            ' as "000002.07,000002.07".
            Assert.Equal("000002.07", db.Scalar("select string_agg(hid, ',') from t_pm_doc_assign where doc_id = " & id))
        End Using
    End Sub

    <Fact>
    Public Sub OhneBezeichnungZeigtDerDialogDenFehlerUndSpeichertNichts()
        ' The error text is read inside the handler, while the dialog still exists; it is checked
        ' after the Using block.
        Dim fehler As String = Nothing
        Dim vorher = db.Scalar("select count(*) from t_pm_doc")
        Using New ModalDismisser With {.OnDialog = Sub(f)
                                                       Teil(Of Button)(f, "cmdSave").PerformClick()
                                                       fehler = FehlerText(f, "cbBezeichnung")
                                                       ' Closing the dialog instead of saving ends the
                                                       ' modal call, and with it Menue.
                                                       f.Close()
                                                   End Sub}
            Dim main = StartVertragMain(1)
            Menue(main, "HinfzufügenToolStripMenuItem")
            main.ContainerForm.Close()
        End Using
        Assert.Equal("Bezeichnung muss ausgefüllt werden.", fehler)
        ' Equal counts before and after show that no row was written.
        Assert.Equal(vorher, db.Scalar("select count(*) from t_pm_doc"))
    End Sub

    ''' <summary>Above group level 500 a property must be chosen, and the type only picked from the list.</summary>
    <Fact>
    Public Sub UeberGruppenstufe500IstDieLiegenschaftPflicht()
        ' typListe records the type box's style: DropDownList means only entries from the list can
        ' be chosen.
        Dim fehler As String = Nothing, typListe As ComboBoxStyle
        Dim vorher = db.Scalar("select count(*) from t_pm_doc")
        Using New ModalDismisser With {.OnDialog = Sub(f)
                                                       Teil(Of ComboBox)(f, "cbBezeichnung").Text = "Hausmeister"
                                                       Teil(Of Button)(f, "cmdSave").PerformClick()
                                                       fehler = FehlerText(f, "cbLiegenschaft")
                                                       typListe = Teil(Of ComboBox)(f, "cbTyp").DropDownStyle
                                                       f.Close()
                                                   End Sub}
            ' User 3 is in group 6, whose policies have group level 600, above 500.
            Dim main = StartVertragMain(3)
            Menue(main, "HinfzufügenToolStripMenuItem")
            main.ContainerForm.Close()
        End Using
        Assert.Equal("Es muss eine Liegenschaft ausgewählt werden.", fehler)
        Assert.Equal(ComboBoxStyle.DropDownList, typListe)
        Assert.Equal(vorher, db.Scalar("select count(*) from t_pm_doc"))
    End Sub

    <Fact>
    Public Sub SmartesHinzufuegenFuelltDenDialogAusDemDokumentUndHaengtEsAn()
        ' Registers the contract types Miete and Wartung as keywords of art Schlagwort2, so the
        ' analysis has Miete to choose from.
        db.DataSource.ExcecuteNonQuery("INSERT INTO t_doc_schlagwortdef (schlagwort, art) VALUES ('Vertragstyp:Miete;', 'Schlagwort2'), ('Vertragstyp:Wartung;', 'Schlagwort2')")
        ' A fresh folder under the temp path for each run; it is deleted at the end of the test.
        Dim datei = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"), "Mietvertrag_Lagerhalle.txt")
        Directory.CreateDirectory(Path.GetDirectoryName(datei))
        ' The text carries the values the checks expect: contract date 15.03.2024 and term
        ' 01.04.2024 to 31.03.2027. Lines are separated by vbLf.
        File.WriteAllText(datei, "Mietvertrag über die Lagerhalle" & vbLf & "Linz, 15.03.2024" & vbLf & "Die Miete beträgt 900 Euro." & vbLf & "Laufzeit von 01.04.2024 bis 31.03.2027")
        Dim vorbelegt As String = Nothing
        Using dis As New ModalDismisser()
            dis.OnDialog = Sub(f)
                               ' Wait windows shown during the analysis are left alone.
                               If TypeOf f Is TORTERIO.BLL.ucWait Then Return
                               If TypeOf f Is FAddVertrag Then
                                   Dim von = Teil(Of DateTimePicker)(f, "dtpLaufzeitVon"), bis = Teil(Of DateTimePicker)(f, "dtpLaufzeitBis")
                                   ' Records the pre-filled values, for example "KI: Mietvertrag
                                   ' Lagerhalle|Miete|2024-04-01|True|2027-03-31", where True
                                   ' means the end date is set.
                                   vorbelegt = String.Join("|", Teil(Of ComboBox)(f, "cbBezeichnung").Text, Teil(Of ComboBox)(f, "cbTyp").Text, von.Value.ToString("yyyy-MM-dd"), bis.Checked, bis.Value.ToString("yyyy-MM-dd"))
                                   Teil(Of Button)(f, "cmdSave").PerformClick()
                               Else
                                   ' Any other modal form is taken to be the open-file dialog.
                                   DateiWaehlen(f, datei)
                               End If
                           End Sub
            Dim main = StartVertragMain(1)
            ' Must come before the menu click, so that the file dialog opens in the temporary
            ' folder.
            DialogOrdner(Path.GetDirectoryName(datei))
            Menue(main, "HinfzufuegenAIToolStripMenuItem")
            Dim id = CInt(db.Scalar("select max(autoid) from t_pm_doc"))
            Dim det = Detail(main)
            Assert.Equal("KI: Mietvertrag Lagerhalle|Miete|2024-04-01|True|2027-03-31", vorbelegt)
            Assert.Equal(id, CInt(Own(Of DataGridView)(main, "dgVertrag").SelectedRows(0).Cells("colAutoID").Value))
            ' The document's lines appear joined by a space: "Lagerhalle" and "Linz" were
            ' separated by vbLf in the file.
            Assert.StartsWith("Mietvertrag über die Lagerhalle Linz, 15.03.2024", Teil(Of TextBox)(det, "tbBemerkung").Text)
            Assert.Equal(#3/15/2024#, Teil(Of DateTimePicker)(det, "dtpVertrag").Value.Date)
            Assert.Equal("Miete", Teil(Of ComboBox)(det, "cbTyp").Text)
            ' Each field filled by the analysis is marked "KI analysiert" by the detail view's
            ' ContentChangedProvider.
            For Each feld In {"cbBezeichnung", "dtpLaufzeitVon", "dtpLaufzeitBis", "dtpVertrag"}
                Assert.Equal("KI analysiert", det.ContentChangedProvider.GetError(Teil(Of Control)(det, feld)))
            Next
            Assert.Equal(0, Teil(Of TabPage)(det, "TabDaten").ImageIndex)
            ' The attached file is counted in the documents tab's caption.
            Assert.Equal("Dokumente (1)", Teil(Of TabPage)(det, "TabDokumente").Text)
            main.ContainerForm.Close()
        End Using
        ' The document row is keyed 'PMDOC-' plus the contract's autoid, with category 1350 and
        ' wid 10. length(data) equal to the file's length shows the whole file was stored.
        Assert.Equal("Mietvertrag_Lagerhalle.txt|1350|10|" & New FileInfo(datei).Length, db.Scalar("select concat_ws('|', name, categoryid, wid, length(data)) from t_doc_ext where key_value = 'PMDOC-" &
            db.Scalar("select max(autoid) from t_pm_doc").ToString() & "'"))
        Directory.Delete(Path.GetDirectoryName(datei), True)
    End Sub

    <Fact>
    Public Sub LoeschenEntferntDenVertragUndAufWunschSeineDokumente()
        ' mit loses its documents (Yes to both questions); ohne keeps them (No to the second
        ' question).
        Dim mit = Vertrag("Reinigung", "100001-01"), ohne = Vertrag("Wartung", "100001-02")
        For Each id In {mit, ohne}
            ' Each contract gets one document, one option and one element assignment, so the
            ' checks below can see what is removed with it.
            db.DataSource.ExcecuteNonQuery("INSERT INTO t_doc_ext (bezeichnung, key_value, categoryid, wid) VALUES ('Angebot', 'PMDoc-" & id & "', 1350, 10);" &
                "INSERT INTO t_pm_option (vertragsid, optionvon, optionbis) VALUES (" & id & ", '2030-01-01', '2031-01-01');" &
                "INSERT INTO t_pm_doc_assign (doc_id, hid) VALUES (" & id & ", '000001.01')")
        Next
        ' Every message box is answered Yes until the timer below changes Answer.
        Using dis As New ModalDismisser With {.Answer = DialogResult.Yes}
            Dim main = StartVertragMain(1)
            Klick(main, mit, "colDelete")
            ' Two questions for the first delete: the delete itself and whether its documents go
            ' too.
            Assert.Equal(2, dis.Messages.Count)
            ' Yes to the first question, No to the second (whether the documents go too).
            Using nein As New Timer With {.Interval = 5, .Enabled = True}
                AddHandler nein.Tick, Sub() If dis.Messages.Count = 3 Then dis.Answer = DialogResult.No
                Klick(main, ohne, "colDelete")
            End Using
            Assert.Equal(4, dis.Messages.Count)
            Assert.DoesNotContain(mit, ListedIds(main))
            Assert.DoesNotContain(ohne, ListedIds(main))
            main.ContainerForm.Close()
        End Using
        Dim liste = "(" & mit & "," & ohne & ")"
        ' Expected "0|0|0|0": the contract, contract, option and assignment rows of both ids are
        ' gone whichever answer was given about the documents.
        Assert.Equal("0|0|0|0", db.Scalar("select concat_ws('|', (select count(*) from t_pm_doc where autoid in " & liste & "), (select count(*) from t_pm_vertrag where vertragsid in " & liste &
            "), (select count(*) from t_pm_option where vertragsid in " & liste & "), (select count(*) from t_pm_doc_assign where doc_id in " & liste & "))"))
        ' Only ohne's document row remains, because No was answered for it.
        Assert.Equal("PMDoc-" & ohne, db.Scalar("select string_agg(key_value, ',') from t_doc_ext where key_value in ('PMDoc-" & mit & "', 'PMDoc-" & ohne & "')"))
    End Sub

    <Fact>
    Public Sub KopierenLegtDieKopieMitIhrenDatenAnUndWaehltSieAus()
        Dim alt = Vertrag("Bewachung", "100001-01")
        ' Gives the original a contract kind, one option and one property link, so the check can
        ' show that the copy carries its own rows of each.
        db.DataSource.ExcecuteNonQuery("UPDATE t_pm_vertrag SET vertragsart = 'Rahmenvertrag' WHERE vertragsid = " & alt & ";" &
            "INSERT INTO t_pm_option (vertragsid, optionvon, optionbis) VALUES (" & alt & ", '2030-01-01', '2031-01-01');" &
            "INSERT INTO t_pm_vertrag_liegenschaft (vertragsid, liegid) VALUES (" & alt & ", 100001)")
        ' Yes confirms the copy question.
        Using dis As New ModalDismisser With {.Answer = DialogResult.Yes}
            Dim main = StartVertragMain(1)
            Klick(main, alt, "colCopy")
            ' The copy has the highest autoid, and it must differ from the original's.
            Dim neu = CInt(db.Scalar("select max(autoid) from t_pm_doc"))
            Assert.NotEqual(alt, neu)
            Assert.Equal(neu, CInt(Own(Of DataGridView)(main, "dgVertrag").SelectedRows(0).Cells("colAutoID").Value))
            main.ContainerForm.Close()
            ' Expected Bewachung|100001-01|Rahmenvertrag|1|1. The two counts select rows by the
            ' copy's own autoid, so only rows created for the copy count.
            Assert.Equal("Bewachung|100001-01|Rahmenvertrag|1|1", db.Scalar("select concat_ws('|', d.bezeichnung, d.rkvid, v.vertragsart, (select count(*) from t_pm_option o where o.vertragsid = d.autoid), " &
                "(select count(*) from t_pm_vertrag_liegenschaft z where z.vertragsid = d.autoid)) from t_pm_doc d join t_pm_vertrag v on v.vertragsid = d.autoid where d.autoid = " & neu))
        End Using
    End Sub

    ''' <summary>
    ''' Writes a contract straight to the database, skipping the dialogs: a t_pm_doc row, with its
    ''' autoid from RETURNING, and a t_pm_vertrag row with the same id. The arguments are placed
    ''' into the SQL text as they are, so callers pass plain words without quotes.
    ''' </summary>
    Private Function Vertrag(bezeichnung As String, rkvid As String) As Integer
        Dim id = CInt(db.Scalar("insert into t_pm_doc (bezeichnung, typ, rkvid, laufzeitbis) values ('" & bezeichnung & "', 'Dienstleistung', '" & rkvid & "', '2099-12-31') returning autoid"))
        db.DataSource.ExcecuteNonQuery("insert into t_pm_vertrag (vertragsid) values (" & id & ")")
        Return id
    End Function

    Private Shared Sub Menue(main As VertragMain, name As String)
        ' Item names are used exactly as the form spells them, for example
        ' "HinfzufügenToolStripMenuItem".
        Own(Of DataGridView)(main, "dgVertrag").ContextMenuStrip.Items(name).PerformClick()
    End Sub

    ' Clicks the cell of the contract's row in that column (the grid's CellClick event).
    Private Shared Sub Klick(main As VertragMain, id As Integer, spalte As String)
        Dim dg = Own(Of DataGridView)(main, "dgVertrag")
        ' Single fails the test if the contract is not listed, or is listed more than once.
        Dim zeile = dg.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CInt(r.Cells("colAutoID").Value) = id)
        ' OnCellClick is protected, so it is called through reflection. It raises CellClick for
        ' that column and row as a mouse click would, without needing the grid to be shown.
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(dg, {New DataGridViewCellEventArgs(dg.Columns(spalte).Index, zeile.Index)})
    End Sub

    Private Shared Function Detail(main As VertragMain) As ucVertragDetail
        ' The first ucVertragDetail in a depth-first walk below the main control.
        Return Alle(main).OfType(Of ucVertragDetail)().First()
    End Function

    Private Shared Function Teil(Of T As Control)(c As Control, name As String) As T
        ' Controls.Find with True searches all descendants by name; First fails if none of them is
        ' a T.
        Return c.Controls.Find(name, True).OfType(Of T)().First()
    End Function

    ' The text of FAddVertrag's error provider at that control.
    Private Shared Function FehlerText(f As Form, name As String) As String
        ' ErrorProvider1 is not public on the form, so it is read through reflection. Its text for
        ' the control is the validation message the dialog set.
        Dim ep = CType(f.GetType().GetProperty("ErrorProvider1", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), ErrorProvider)
        Return ep.GetError(Teil(Of Control)(f, name))
    End Function

    ' Mono's file dialog opens in the folder last shown (any run's); its thumbnail thread for images there can deadlock Open.
    Private Shared Sub DialogOrdner(ordner As String)
        ' MWFConfig is not public in Mono's System.Windows.Forms assembly; SetValue is called with
        ' Nothing as its target, as a Shared method.
        GetType(Form).Assembly.GetType("System.Windows.Forms.MWFConfig").GetMethod("SetValue").Invoke(Nothing, {"FileDialog", "LastFolder", ordner})
    End Sub

    ' Answers Mono's open-file dialog as tests/MenuJobTests.vb does: the path into its file name box, then Open. Open also
    ' records the file in ~/.recently-used and fails while that file is left corrupt by concurrent runs: such a file goes first.
    Private Shared Sub DateiWaehlen(f As Form, datei As String)
        Dim zuletzt = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), ".recently-used")
        Try
            ' Loading the file as XML only tests whether it parses; if it does not, it is deleted
            ' before Open writes to it.
            If File.Exists(zuletzt) Then Call New Xml.XmlDocument().Load(zuletzt)
        Catch ex As Xml.XmlException
            File.Delete(zuletzt)
        End Try
        Dim ctrls = Alle(f).ToList()
        ' The file name box is taken to be the last control whose type is exactly ComboBox;
        ' derived combo boxes are excluded.
        ctrls.OfType(Of ComboBox)().Last(Function(c) c.GetType() Is GetType(ComboBox)).Text = datei
        ctrls.OfType(Of Button)().First(Function(b) b.Text = "Open").PerformClick()
    End Sub

    Private Shared Function Alle(c As Control) As IEnumerable(Of Control)
        ' Yields the control itself, then its descendants depth-first, lazily, so later changes to
        ' the controls are seen when it is enumerated.
        Return {c}.Concat(c.Controls.Cast(Of Control)().SelectMany(Function(x) Alle(x)))
    End Function

End Class
