Imports GarlaRen
Imports TORTERIO.BLL.DRARALIO

''' <summary>Documents and contract files in the detail panel (VertragMain started as the host starts it).</summary>
Public Class DocumentTests
    Implements IClassFixture(Of DatabaseFixture)

    ''' <summary>
    ''' Shared by every test of the class; each test first calls Vertrag, which empties and refills
    ''' the tables these tests read.
    ''' </summary>
    Private ReadOnly db As DatabaseFixture

    ''' <summary>
    ''' xUnit passes in the DatabaseFixture that IClassFixture makes once and shares across all
    ''' tests of this class.
    ''' </summary>
    Public Sub New(fixture As DatabaseFixture)
        db = fixture
    End Sub

    ''' <summary>Contract 1 (Reinigung, a service contract on property rkvid) and no documents but those of docs.</summary>
    Private Sub Vertrag(docs As String, Optional rkvid As String = "000001-01")
        ' The deletes run first in the same batch, so docs is appended after them and its inserts
        ' land in empty tables. rkvid goes in as the bound parameter @r, so passing "" gives a
        ' contract with no property key.
        db.DataSource.ExcecuteNonQuery("DELETE FROM t_pm_doc; DELETE FROM t_pm_vertrag; DELETE FROM t_doc_ext; DELETE FROM t_pm_doc_zuw; " &
            "INSERT INTO t_pm_doc (autoid, bezeichnung, typ, rkvid, laufzeitvon, laufzeitbis) VALUES (1, 'Reinigung', 'Dienstleistung', @r, '2020-01-01', '2099-12-31'); " &
            "INSERT INTO t_pm_vertrag (vertragsid, az) VALUES (1, 'AZ-1'); " & docs, New Dictionary(Of String, Object) From {{"r", rkvid}})
    End Sub

    ''' <summary>
    ''' Expects a file added on the Dokumente tab to be copied under the server path and stored
    ''' under the property key with category 1350 and wid 10. It also expects the contract type as
    ''' keyword, which then is removed, and the same file added once more as a contract file.
    ''' </summary>
    <Fact>
    Public Sub AddDokumentStoresTheFileUnderTheContractsPropertyAndReloadsTheGrid()
        ' This row has category 1360/11 and the contract's property key, so it is the one entry
        ' the Verträge tab counts before anything is added.
        Vertrag("INSERT INTO t_doc_ext (bezeichnung, key_type, key_value, categoryid, wid) VALUES ('Altvertrag', 'PMDocNr', '000001-01', 1360, 11);")
        ' A Guid in "N" format (32 hex digits, no hyphens) gives every run its own folder, so runs
        ' cannot see each other's files.
        Dim ordner = IO.Path.Combine(IO.Path.GetTempPath(), "garlaren-doc-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(ordner)
        Dim datei = IO.Path.Combine(ordner, "Angebot.pdf")
        ' The marker text is read back later from the stored path, which proves the file was
        ' copied rather than only registered.
        IO.File.WriteAllText(datei, "%PDF-1.4")
        ' Environment variables belong to the whole process, so the Finally block clears both
        ' again; otherwise later tests would start with them set.
        Environment.SetEnvironmentVariable("RKVView.Documents.DocServerPath", IO.Path.Combine(ordner, "server"))
        Environment.SetEnvironmentVariable("RKVView.Dokumente.SchlagwortAutomHinzufuegen", "True")
        Try
            ' Using disposes the dismisser even when an assertion throws. Its OnDialog handler
            ' puts this file into each add dialog, for the document here and the contract file
            ' further down.
            Using dis As New ModalDismisser With {.OnDialog = FDocAddsFile(datei)}
                Dim main = StartVertragMain(1)
                Dim detail = OpenContract(main)
                Assert.Equal("Verträge (1)", Find(Of TabPage)(detail, "TabVertraege").Text)
                Assert.Equal("Dokumente (0)", Find(Of TabPage)(detail, "TabDokumente").Text)
                ShowTab(detail, "TabDokumente")
                Find(Of Button)(detail, "cmdAddDokument").PerformClick()
                ' Pumps the queued window messages so the grid and tab texts are refreshed before
                ' they are checked.
                Application.DoEvents()

                ' An empty message list means the add needed no error or confirmation box.
                Assert.Empty(dis.Messages)
                ' The keyword taken from the contract type is also registered once as a keyword
                ' definition.
                Assert.Equal(1, db.DataSource.RunQuery("select count(*) from t_doc_schlagwortdef where schlagwort = 'Vertragstyp:Dienstleistung;'").Rows(0)(0))
                Assert.Equal("Dokumente (1)", Find(Of TabPage)(detail, "TabDokumente").Text)
                ' order by docid makes Rows(0) the first row named Angebot, should more than one
                ' exist.
                Dim r = db.DataSource.RunQuery("select key_value, categoryid, wid, schlagwoerter, path from t_doc_ext where bezeichnung = 'Angebot' order by docid").Rows(0)
                ' Each column becomes a string first, so the numbers compare equal whatever type
                ' the database returns for them.
                Assert.Equal({"000001-01", "1350", "10", "Vertragstyp:Dienstleistung;"}, {r(0).ToString(), r(1).ToString(), r(2).ToString(), r(3).ToString()})
                Assert.Equal("%PDF-1.4", IO.File.ReadAllText(r("path").ToString()))
                Assert.Equal("Angebot", Find(Of DataGridView)(detail, "dgDokumente").Rows(0).Cells("colBezeichnung").Value)
                Assert.Equal("Anzahl: 1", Find(Of Label)(detail, "lbAnzahl").Text)
                ' the automatic keyword is removed like one added by the menu
                dis.Answer = DialogResult.Yes
                ' The menu item is a non-public instance property of ucVertragDetail, so it is
                ' read by reflection. The Yes answer set just above confirms the removal.
                CType(GetType(ucVertragDetail).GetProperty("cmnuSchlagwortentfernen", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(detail), ToolStripMenuItem).PerformClick()
                ' The automatic keyword was the only one, so nothing is left in the keyword
                ' column.
                Assert.Equal("", db.Scalar("select schlagwoerter from t_doc_ext where bezeichnung = 'Angebot'"))

                ShowTab(detail, "TabVertraege")
                ' The dismisser still hands over the same file, so this stores Angebot a second
                ' time, now as a contract file.
                Find(Of Button)(detail, "cmdAddVertrag").PerformClick()
                Application.DoEvents()
                ' Two contract files are now listed: the Altvertrag row and the new copy.
                Assert.Equal("Verträge (2)", Find(Of TabPage)(detail, "TabVertraege").Text)
                ' count(*) comes back as a 64-bit value, hence 1L. Exactly one Angebot row carries
                ' 1360/11 under the property key.
                Assert.Equal(1L, db.DataSource.RunQuery("select count(*) from t_doc_ext where bezeichnung = 'Angebot' and categoryid = 1360 and wid = 11 and key_value = '000001-01'").Rows(0)(0))
                main.ContainerForm.Close()
            End Using
        Finally
            ' Setting a variable to Nothing removes it from the process environment.
            Environment.SetEnvironmentVariable("RKVView.Documents.DocServerPath", Nothing)
            Environment.SetEnvironmentVariable("RKVView.Dokumente.SchlagwortAutomHinzufuegen", Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Expects a document with another key to show only after it is assigned through the document
    ''' window. Removing that assignment must delete the t_pm_doc_zuw row but keep the document
    ''' itself.
    ''' </summary>
    <Fact>
    Public Sub DocumentWindowAssignsAnExistingDocumentAndUnassignRemovesOnlyTheAssignment()
        ' The key differs from contract 1's property key 000001-01, so the document is not listed
        ' until it is assigned.
        Vertrag("INSERT INTO t_doc_ext (bezeichnung, key_type, key_value, categoryid, wid) VALUES ('Plan', 'PMDocNr', '000002-01', 1350, 10);")
        Using dis As New ModalDismisser With {.Answer = DialogResult.Yes}
            Dim main = StartVertragMain(1)
            Dim detail = OpenContract(main)
            ShowTab(detail, "TabDokumente")
            Find(Of Button)(detail, "cmdDokuFensterDokument").PerformClick()
            Application.DoEvents()
            ' Single fails unless exactly one FDocUebersicht is open, so it also checks that the
            ' button opened the window.
            Dim fenster = Application.OpenForms.OfType(Of FDocUebersicht)().Single()
            Dim alle = Find(Of DataGridView)(fenster, "dgAlle")
            ' Row 0 of dgAlle is this test's only document.
            alle.Rows(0).Selected = True
            Find(Of Button)(fenster, "cmdZuweisen").PerformClick()
            fenster.Close()
            ' Closing the window has to be followed by a message pump before the detail panel
            ' shows the assignment.
            Application.DoEvents()

            Dim grid = Find(Of DataGridView)(detail, "dgDokumente")
            Assert.Equal("Dokumente (1)", Find(Of TabPage)(detail, "TabDokumente").Text)
            ' The unterscheidung column marks rows that come in through an assignment rather than
            ' through the document's own key.
            Assert.Equal("Zuweisung", CType(grid.Rows(0).DataBoundItem, DataRowView)("unterscheidung"))
            ' The dismisser answers Yes, which confirms deleting the assignment.
            ClickCell(grid, 0, "colDeleteZuw")
            Assert.Equal("Dokumente (0)", Find(Of TabPage)(detail, "TabDokumente").Text)
            Assert.Equal(0L, db.DataSource.RunQuery("select count(*) from t_pm_doc_zuw").Rows(0)(0))
            Assert.Equal(1L, db.DataSource.RunQuery("select count(*) from t_doc_ext").Rows(0)(0))
            main.ContainerForm.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Expects each of the two menu pairs to add the contract type only once per document and to
    ''' remove it again. The removal must also work when the type sits between other entries.
    ''' </summary>
    <Fact>
    Public Sub DocumentTypeMenuAddsTheContractTypeOnceAndRemovesIt()
        ' Rows are ordered Leer, Plan, Zusatz. Leer starts NULL, Plan has one other entry and
        ' Zusatz already has the type in the middle, so adding and removing are each checked
        ' against all three starting forms.
        Vertrag("INSERT INTO t_doc_ext (bezeichnung, key_type, key_value, categoryid, wid, schlagwoerter, schlagwoerter2) VALUES ('Plan', 'PMDocNr', '000001-01', 1350, 10, 'Plan;', 'Plan;'), ('Leer', 'PMDocNr', '000001-01', 1350, 10, NULL, NULL), " &
            "('Zusatz', 'PMDocNr', '000001-01', 1350, 10, 'Plan;Vertragstyp:Dienstleistung;Alt;', 'Plan;Vertragstyp:Dienstleistung;Alt;');")
        Using dis As New ModalDismisser With {.Answer = DialogResult.Yes}
            Dim main = StartVertragMain(1)
            Dim detail = OpenContract(main)
            ShowTab(detail, "TabDokumente")
            ' The menu items are non-public properties, so this lambda fetches them by name
            ' through reflection.
            Dim menu = Function(n As String) CType(GetType(ucVertragDetail).GetProperty(n, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(detail), ToolStripMenuItem)
            ' coalesce turns NULL into "", and the rows are joined with "|" in name order. Leer is
            ' always first, so a NULL there shows up as an empty first part.
            Dim arten = Function(spalte As String) String.Join("|", db.DataSource.RunQuery("select coalesce(" & spalte & ", '') from t_doc_ext order by bezeichnung").Rows.Cast(Of DataRow)().Select(Function(r) r(0).ToString()))
            ' the document type (schlagwoerter2) and its twin, the keyword (schlagwoerter)
            For Each t In {("cmnuDokumentenart", "cmnuDokumentenartEntfernen", "schlagwoerter2", "colSchlagwort2"), ("cmnuSchlagwort", "cmnuSchlagwortentfernen", "schlagwoerter", "colSchlagwort")}
                ' Clicking twice checks that the second add finds the type already present and
                ' appends nothing.
                menu(t.Item1).PerformClick()
                menu(t.Item1).PerformClick()
                ' The first add turns Leer into the type alone and appends the type to Plan.
                ' Zusatz already holds it and stays unchanged.
                Assert.Equal("Vertragstyp:Dienstleistung;|Plan;Vertragstyp:Dienstleistung;|Plan;Vertragstyp:Dienstleistung;Alt;", arten(t.Item3))
                ' The grid cell must show the new value, which proves the grid is reloaded after
                ' the menu click.
                Assert.Equal("Plan;Vertragstyp:Dienstleistung;", Find(Of DataGridView)(detail, "dgDokumente").Rows.Cast(Of DataGridViewRow)().Single(Function(r) r.Cells("colBezeichnung").Value = "Plan").Cells(t.Item4).Value)
                menu(t.Item2).PerformClick()
                ' Removal empties Leer and leaves Plan; for Zusatz it takes the type out of the
                ' middle and keeps the entries on both sides.
                Assert.Equal("|Plan;|Plan;Alt;", arten(t.Item3))
            Next
            ' Each of the two loop passes clicks three times (add, add, remove), so 2 × 3 = 6
            ' messages start with this text.
            Assert.Equal(6, dis.Messages.Where(Function(m) m.StartsWith("Vertragstyp wurde")).Count())
            main.ContainerForm.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Expects the move button to switch a document between 1350/10 and 1360/11. For an assigned
    ''' document, only contract 1's assignment may change, while the same document's assignments to
    ''' contract 2 stay as they were.
    ''' </summary>
    <Fact>
    Public Sub MoveTakesADocumentToTheContractFilesTab()
        ' PMDoc-1 is the key the general add test below stores for contract 1, so this document is
        ' listed on the Dokumente tab.
        Vertrag("INSERT INTO t_doc_ext (bezeichnung, key_type, key_value, categoryid, wid) VALUES ('Plan', 'PMDocNr', 'PMDoc-1', 1350, 10);")
        Using dis As New ModalDismisser With {.Answer = DialogResult.Yes}
            Dim main = StartVertragMain(1)
            Dim detail = OpenContract(main)
            ShowTab(detail, "TabDokumente")
            ClickCell(Find(Of DataGridView)(detail, "dgDokumente"), 0, "colVerschieben")
            ' The row itself is moved: category and wid change from 1350/10 to 1360/11. || is
            ' string concatenation in PostgreSQL.
            Assert.Equal("1360/11", db.DataSource.RunQuery("select categoryid || '/' || wid from t_doc_ext").Rows(0)(0))
            Assert.Equal("Dokumente (0)", Find(Of TabPage)(detail, "TabDokumente").Text)
            Assert.Equal("Verträge (1)", Find(Of TabPage)(detail, "TabVertraege").Text)
            ' An assignment moves to the other tab and back; the document's assignments to contract 2 stay.
            db.DataSource.ExcecuteNonQuery("INSERT INTO t_doc_ext (docid, bezeichnung, key_type, key_value, categoryid, wid) VALUES (50, 'Gutachten', 'PMDocNr', 'PMDoc-2', 1350, 10); " &
                "INSERT INTO t_pm_doc_zuw (docid, vertragsid, categoryid, wid) VALUES (50, 1, 1350, 10), (50, 2, 1350, 10), (50, 2, 1360, 11);")
            ' Lists each assignment as vertragsid:categoryid/wid, sorted, so one string compare
            ' checks all three rows.
            Dim zuw = Function() String.Join(" ", db.DataSource.RunQuery("select vertragsid || ':' || categoryid || '/' || wid from t_pm_doc_zuw order by vertragsid, categoryid").Rows.Cast(Of DataRow)().Select(Function(r) r(0).ToString()))
            ' The reload is needed so the grid shows the assignment inserted directly in the
            ' database. Plan has moved away, so Gutachten is row 0.
            detail.LoadTabDokumenteAndVertrag()
            ClickCell(Find(Of DataGridView)(detail, "dgDokumente"), 0, "colVerschieben")
            ' Only contract 1's assignment went from 1350/10 to 1360/11. Both rows for contract 2
            ' are untouched.
            Assert.Equal("1:1360/11 2:1350/10 2:1360/11", zuw())
            ShowTab(detail, "TabVertraege")
            Dim vertraege = Find(Of DataGridView)(detail, "dgVertrag")
            ' The Verträge grid also holds Plan, so the Gutachten row is found by name instead of
            ' by index.
            ClickCell(vertraege, vertraege.Rows.Cast(Of DataGridViewRow)().First(Function(r) r.Cells("colBezeichnung").Value = "Gutachten").Index, "colVerschieben")
            ' Moving back returns contract 1's assignment to 1350/10, again without touching
            ' contract 2.
            Assert.Equal("1:1350/10 2:1350/10 2:1360/11", zuw())
            main.ContainerForm.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Expects grouping by keyword to make one tree node per keyword plus a group for documents
    ''' without one. A double click on a document must write out its stored bytes and hand them to
    ''' the program named in GARLAREN_DOC_OPENER.
    ''' </summary>
    <Fact>
    Public Sub TreeViewGroupsByKeywordAndDoubleClickOpensTheDocument()
        ' The content is stored in the data column as UTF-8 bytes made by convert_to. The keyword
        ' list "Bau;Miete;" should give the two group nodes.
        Vertrag("INSERT INTO t_doc_ext (bezeichnung, name, key_type, key_value, categoryid, wid, schlagwoerter, data) VALUES ('Plan', 'Plan.txt', 'PMDocNr', 'PMDoc-1', 1350, 10, 'Bau;Miete;', convert_to('Inhalt', 'UTF8'));")
        Dim ziel = IO.Path.Combine(IO.Path.GetTempPath(), "garlaren-open-" & Guid.NewGuid().ToString("N"))
        Dim opener = ziel & ".sh"
        ' The script copies the file it receives as first argument to ziel, so ziel can be read
        ' afterwards to check what was opened.
        WriteScript(opener, "cp ""$1"" " & ziel)
        Environment.SetEnvironmentVariable("GARLAREN_DOC_OPENER", opener)
        Try
            Using dis As New ModalDismisser()
                Dim main = StartVertragMain(1)
                Dim detail = OpenContract(main)
                ShowTab(detail, "TabDokumente")
                Find(Of RadioButton)(detail, "radGrpSchlagwort").Checked = True
                Dim trv = Find(Of TreeView)(detail, "trv")
                ' The groups follow the keyword order, and the last group collects documents that
                ' have no keyword.
                Assert.Equal({"Bau", "Miete", "keine Zuweisung"}, trv.Nodes(0).Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))
                Dim knoten = trv.Nodes(0).Nodes(0)
                ' The group must be expanded and laid out before its child node has bounds to aim
                ' the double click at.
                knoten.Expand()
                Application.DoEvents()
                Dim b = knoten.Nodes(0).Bounds
                ' OnMouseDoubleClick is protected, so it is invoked through reflection. The click
                ' point lies 2 pixels inside the first document node.
                GetType(Control).GetMethod("OnMouseDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                    Invoke(trv, {New MouseEventArgs(MouseButtons.Left, 2, b.X + 2, b.Y + 2, 0)})
                Assert.Empty(dis.Messages)
                ' ziel holds the stored text, so the bytes from the data column reached the
                ' opener.
                Assert.Equal("Inhalt", IO.File.ReadAllText(ziel))
                main.ContainerForm.Close()
            End Using
        Finally
            Environment.SetEnvironmentVariable("GARLAREN_DOC_OPENER", Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Expects a click on the date header to sort by the real date, and the download cell to save
    ''' the document under its file name in the folder picked in the dialog.
    ''' </summary>
    <Fact>
    Public Sub DateHeaderSortsOnTheDateAndDownloadWritesTheDocumentIntoThePickedFolder()
        ' The dates are chosen so that a text sort of the shown dates would put them in the wrong
        ' order, as the comment below spells out.
        Vertrag("INSERT INTO t_doc_ext (bezeichnung, name, ext, key_type, key_value, categoryid, wid, datum_vertrag, data) VALUES
 ('Alt', 'Alt.txt', 'txt', 'PMDocNr', 'PMDoc-1', 1350, 10, '2020-01-15', convert_to('A', 'UTF8')), ('Neu', 'Neu.txt', 'txt', 'PMDocNr', 'PMDoc-1', 1350, 10, '2021-02-01', convert_to('N', 'UTF8'));")
        Dim ziel = IO.Path.Combine(IO.Path.GetTempPath(), "garlaren_" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(ziel)
        ' The dismisser answers Yes to the save question and fills the folder dialog through
        ' PickFolder.
        Using dis As New ModalDismisser With {.Answer = DialogResult.Yes, .OnDialog = Sub(f) PickFolder(f, ziel)}
            Dim main = StartVertragMain(1)
            Dim detail = OpenContract(main)
            ShowTab(detail, "TabDokumente")
            Dim grid = Find(Of DataGridView)(detail, "dgDokumente")
            ' Before any sort, the newer contract date is listed first.
            Assert.Equal("Neu", grid.Rows(0).Cells("colBezeichnung").Value)
            ' ascending by date (DTVertragSort), where the text 01.02.2021 would come before 15.01.2020
            GetType(DataGridView).GetMethod("OnColumnHeaderMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                Invoke(grid, {New DataGridViewCellMouseEventArgs(grid.Columns("colDatumVertrag").Index, -1, 2, 2, New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0))})
            ' The header click was invoked through reflection with row index -1, which marks the
            ' header. The older date now comes first, so the sort is ascending by date.
            Assert.Equal("Alt", grid.Rows(0).Cells("colBezeichnung").Value)
            ClickCell(grid, 0, "colDokDownload")
            ' The folder holds exactly one file, named after the name column and not after the
            ' bezeichnung.
            Assert.Equal({"Alt.txt"}, IO.Directory.GetFiles(ziel).Select(Function(x) IO.Path.GetFileName(x)))
            Assert.Equal("A", IO.File.ReadAllText(IO.Path.Combine(ziel, "Alt.txt")))
            ' Both texts must appear in this order: the confirmation question and then the result,
            ' "1 von 1" for the single selected row.
            Assert.Equal({"Wollen Sie das Dokument auf dem Computer speichern?", "1 von 1 Dokumenten gespeichert in " & ziel}, dis.Messages)
            main.ContainerForm.Close()
        End Using
    End Sub

    ''' <summary>Answers Mono's folder dialog (a CommonDialog form; its dialog is the field owner) with the folder and OK.</summary>
    Private Shared Sub PickFolder(dialog As Form, folder As String)
        ' The FolderBrowserDialog is reached through the form's non-public field owner.
        ' SelectedPath is set before OK so the dialog returns that folder.
        CType(dialog.GetType().GetField("owner", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(dialog), FolderBrowserDialog).SelectedPath = folder
        ' First throws if the form has no button with the text OK, which would fail the test.
        dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
    End Sub

    ''' <summary>
    ''' With UseDatabase set, expects the general add buttons to store the file's bytes in t_doc_ext
    ''' under contract 1's own key: first as a contract file, then as a document.
    ''' </summary>
    <Fact>
    Public Sub GeneralAddStoresAContractFileInTheDatabaseUnderTheContractsKey()
        ' An empty rkvid leaves the contract with no property key, so the stored key must come
        ' from the contract itself.
        Vertrag("", "")
        ' The file goes into a new Guid-named folder, so its name Vertrag.txt can be fixed.
        Dim datei = IO.Path.Combine(IO.Path.GetTempPath(), "garlaren-doc-" & Guid.NewGuid().ToString("N"), "Vertrag.txt")
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(datei))
        IO.File.WriteAllText(datei, "Vertragstext")
        Environment.SetEnvironmentVariable("RKVView.Documents.UseDatabase", "True")
        Try
            Using dis As New ModalDismisser With {.OnDialog = FDocAddsFile(datei)}
                Dim main = StartVertragMain(1)
                Dim detail = OpenContract(main)
                ShowTab(detail, "TabVertraege")
                ' The contract file is added first and gets the lower docid, so it becomes rows(0)
                ' in the query below.
                Find(Of Button)(detail, "cmdAddVertragAllg").PerformClick()
                Application.DoEvents()
                Assert.Empty(dis.Messages)
                Assert.Equal("Verträge (1)", Find(Of TabPage)(detail, "TabVertraege").Text)
                ShowTab(detail, "TabDokumente")
                Find(Of Button)(detail, "cmdDocAddAllg").PerformClick()
                Application.DoEvents()
                Assert.Empty(dis.Messages)
                Assert.Equal("Dokumente (1)", Find(Of TabPage)(detail, "TabDokumente").Text)
                ' convert_from decodes the stored bytes back to text, which proves the content
                ' went into the database.
                Dim rows = db.DataSource.RunQuery("select key_value, categoryid, wid, convert_from(data, 'UTF8') from t_doc_ext order by docid").Rows
                ' The contract file gets category 1360/11 and the document 1350/10, both under key
                ' PMDoc-1.
                Assert.Equal({"PMDoc-1", "1360", "11", "Vertragstext"}, rows(0).ItemArray.Select(Function(x) x.ToString()))
                Assert.Equal({"PMDoc-1", "1350", "10", "Vertragstext"}, rows(1).ItemArray.Select(Function(x) x.ToString()))
                main.ContainerForm.Close()
            End Using
        Finally
            Environment.SetEnvironmentVariable("RKVView.Documents.UseDatabase", Nothing)
        End Try
    End Sub

End Class
