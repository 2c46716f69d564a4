Imports GarlaRen
Imports TORTERIO.BLL.DRARALIO

''' <summary>Documents and contract files in the detail panel (VertragMain started as the host starts it).</summary>
Public Class DocumentTests
    Implements IClassFixture(Of DatabaseFixture)

    Private ReadOnly db As DatabaseFixture

    Public Sub New(fixture As DatabaseFixture)
        db = fixture
    End Sub

    Private Shared Function Find(Of T As Control)(parent As Control, name As String) As T
        Return parent.Controls.Find(name, True).OfType(Of T)().First()
    End Function

    Private Function ShowContract(main As VertragMain) As ucVertragDetail
        Dim grid = Own(Of DataGridView)(main, "dgVertrag")
        grid.CurrentCell = grid.Rows(0).Cells.Cast(Of DataGridViewCell)().First(Function(c) c.Visible)
        Application.DoEvents()
        Return main.Controls.Find("ucVertragDetail", True).OfType(Of ucVertragDetail)().Single()
    End Function

    <Fact>
    Public Sub AddDokumentStoresTheFileUnderTheContractsPropertyAndReloadsTheGrid()
        db.DataSource.ExcecuteNonQuery("DELETE FROM t_pm_doc; DELETE FROM t_pm_vertrag; DELETE FROM t_doc_ext; DELETE FROM t_pm_doc_zuw;
INSERT INTO t_pm_doc (autoid, bezeichnung, typ, rkvid, laufzeitvon, laufzeitbis) VALUES (1, 'Reinigung', 'Dienstleistung', '000001-01', '2020-01-01', '2099-12-31');
INSERT INTO t_pm_vertrag (vertragsid, az) VALUES (1, 'AZ-1');
INSERT INTO t_doc_ext (bezeichnung, key_type, key_value, categoryid, wid) VALUES ('Altvertrag', 'PMDocNr', '000001-01', 1360, 11);")
        Dim ordner = IO.Path.Combine(IO.Path.GetTempPath(), "garlaren-doc-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(ordner)
        Dim datei = IO.Path.Combine(ordner, "Angebot.pdf")
        IO.File.WriteAllText(datei, "%PDF-1.4")
        Environment.SetEnvironmentVariable("RKVView.Documents.DocServerPath", IO.Path.Combine(ordner, "server"))
        Environment.SetEnvironmentVariable("RKVView.Dokumente.SchlagwortAutomHinzufuegen", "True")
        Try
            Using dis As New ModalDismisser With {.OnDialog = FDocAddsFile(datei)}
                Dim main = StartVertragMain(1)
                Dim detail = ShowContract(main)
                Assert.Equal("Verträge (1)", Find(Of TabPage)(detail, "TabVertraege").Text)
                Assert.Equal("Dokumente (0)", Find(Of TabPage)(detail, "TabDokumente").Text)
                Find(Of TabControl)(detail, "TaBControl1").SelectedTab = Find(Of TabPage)(detail, "TabDokumente")
                Application.DoEvents()
                Find(Of Button)(detail, "cmdAddDokument").PerformClick()
                Application.DoEvents()

                Assert.Empty(dis.Messages)
                Assert.Equal(1, db.DataSource.RunQuery("select count(*) from t_doc_schlagwortdef where schlagwort = 'Vertragstyp:Dienstleistung;'").Rows(0)(0))
                Assert.Equal("Dokumente (1)", Find(Of TabPage)(detail, "TabDokumente").Text)
                Dim r = db.DataSource.RunQuery("select key_value, categoryid, wid, schlagwoerter, path from t_doc_ext where bezeichnung = 'Angebot'").Rows(0)
                Assert.Equal({"000001-01", "1350", "10", "Vertragstyp:Dienstleistung"}, {r(0).ToString(), r(1).ToString(), r(2).ToString(), r(3).ToString()})
                Assert.Equal("%PDF-1.4", IO.File.ReadAllText(r("path").ToString()))
                Assert.Equal("Angebot", Find(Of DataGridView)(detail, "dgDokumente").Rows(0).Cells("colBezeichnung").Value)
                main.ContainerForm.Close()
            End Using
        Finally
            Environment.SetEnvironmentVariable("RKVView.Documents.DocServerPath", Nothing)
            Environment.SetEnvironmentVariable("RKVView.Dokumente.SchlagwortAutomHinzufuegen", Nothing)
        End Try
    End Sub

    Private Shared Sub ClickCell(grid As DataGridView, row As Integer, col As String)
        GetType(DataGridView).GetMethod("OnCellContentClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(grid, {New DataGridViewCellEventArgs(grid.Columns(col).Index, row)})
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub DocumentWindowAssignsAnExistingDocumentAndUnassignRemovesOnlyTheAssignment()
        db.DataSource.ExcecuteNonQuery("DELETE FROM t_pm_doc; DELETE FROM t_pm_vertrag; DELETE FROM t_doc_ext; DELETE FROM t_pm_doc_zuw;
INSERT INTO t_pm_doc (autoid, bezeichnung, typ, rkvid, laufzeitvon, laufzeitbis) VALUES (1, 'Reinigung', 'Dienstleistung', '000001-01', '2020-01-01', '2099-12-31');
INSERT INTO t_pm_vertrag (vertragsid, az) VALUES (1, 'AZ-1');
INSERT INTO t_doc_ext (bezeichnung, key_type, key_value, categoryid, wid) VALUES ('Plan', 'PMDocNr', '000002-01', 1350, 10);")
        Using dis As New ModalDismisser With {.Answer = DialogResult.Yes}
            Dim main = StartVertragMain(1)
            Dim detail = ShowContract(main)
            Find(Of TabControl)(detail, "TaBControl1").SelectedTab = Find(Of TabPage)(detail, "TabDokumente")
            Application.DoEvents()
            Find(Of Button)(detail, "cmdDokuFensterDokument").PerformClick()
            Application.DoEvents()
            Dim fenster = Application.OpenForms.OfType(Of FDocUebersicht)().Single()
            Dim alle = Find(Of DataGridView)(fenster, "dgAlle")
            alle.Rows(0).Selected = True
            Find(Of Button)(fenster, "cmdZuweisen").PerformClick()
            fenster.Close()
            Application.DoEvents()

            Dim grid = Find(Of DataGridView)(detail, "dgDokumente")
            Assert.Equal("Dokumente (1)", Find(Of TabPage)(detail, "TabDokumente").Text)
            Assert.Equal("Zuweisung", CType(grid.Rows(0).DataBoundItem, DataRowView)("unterscheidung"))
            ClickCell(grid, 0, "colDeleteZuw")
            Assert.Equal("Dokumente (0)", Find(Of TabPage)(detail, "TabDokumente").Text)
            Assert.Equal(0L, db.DataSource.RunQuery("select count(*) from t_pm_doc_zuw").Rows(0)(0))
            Assert.Equal(1L, db.DataSource.RunQuery("select count(*) from t_doc_ext").Rows(0)(0))
            main.ContainerForm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub DocumentTypeMenuAddsTheContractTypeOnceAndRemovesIt()
        db.DataSource.ExcecuteNonQuery("DELETE FROM t_pm_doc; DELETE FROM t_pm_vertrag; DELETE FROM t_doc_ext; DELETE FROM t_pm_doc_zuw;
INSERT INTO t_pm_doc (autoid, bezeichnung, typ, rkvid, laufzeitvon, laufzeitbis) VALUES (1, 'Reinigung', 'Dienstleistung', '000001-01', '2020-01-01', '2099-12-31');
INSERT INTO t_pm_vertrag (vertragsid, az) VALUES (1, 'AZ-1');
INSERT INTO t_doc_ext (bezeichnung, key_type, key_value, categoryid, wid, schlagwoerter2) VALUES ('Plan', 'PMDocNr', '000001-01', 1350, 10, 'Plan;'), ('Leer', 'PMDocNr', '000001-01', 1350, 10, NULL);")
        Using dis As New ModalDismisser With {.Answer = DialogResult.Yes}
            Dim main = StartVertragMain(1)
            Dim detail = ShowContract(main)
            Find(Of TabControl)(detail, "TaBControl1").SelectedTab = Find(Of TabPage)(detail, "TabDokumente")
            Application.DoEvents()
            Dim menu = Function(n As String) CType(GetType(ucVertragDetail).GetProperty(n, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(detail), ToolStripMenuItem)
            Dim arten = Function() String.Join("|", db.DataSource.RunQuery("select coalesce(schlagwoerter2, '') from t_doc_ext order by bezeichnung").Rows.Cast(Of DataRow)().Select(Function(r) r(0).ToString()))
            menu("cmnuDokumentenart").PerformClick()
            menu("cmnuDokumentenart").PerformClick()
            Assert.Equal("Vertragstyp:Dienstleistung;|Plan;Vertragstyp:Dienstleistung;", arten())
            Assert.Equal("Plan;Vertragstyp:Dienstleistung;", Find(Of DataGridView)(detail, "dgDokumente").Rows.Cast(Of DataGridViewRow)().Single(Function(r) r.Cells("colBezeichnung").Value = "Plan").Cells("colSchlagwort2").Value)
            menu("cmnuDokumentenartEntfernen").PerformClick()
            Assert.Equal("|Plan;", arten())
            Assert.Equal(3, dis.Messages.Where(Function(m) m.StartsWith("Vertragstyp wurde")).Count())
            main.ContainerForm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub MoveTakesADocumentToTheContractFilesTab()
        db.DataSource.ExcecuteNonQuery("DELETE FROM t_pm_doc; DELETE FROM t_pm_vertrag; DELETE FROM t_doc_ext; DELETE FROM t_pm_doc_zuw;
INSERT INTO t_pm_doc (autoid, bezeichnung, typ, rkvid, laufzeitvon, laufzeitbis) VALUES (1, 'Reinigung', 'Dienstleistung', '000001-01', '2020-01-01', '2099-12-31');
INSERT INTO t_pm_vertrag (vertragsid, az) VALUES (1, 'AZ-1');
INSERT INTO t_doc_ext (bezeichnung, key_type, key_value, categoryid, wid) VALUES ('Plan', 'PMDocNr', 'PMDoc-1', 1350, 10);")
        Using dis As New ModalDismisser With {.Answer = DialogResult.Yes}
            Dim main = StartVertragMain(1)
            Dim detail = ShowContract(main)
            Find(Of TabControl)(detail, "TaBControl1").SelectedTab = Find(Of TabPage)(detail, "TabDokumente")
            Application.DoEvents()
            ClickCell(Find(Of DataGridView)(detail, "dgDokumente"), 0, "colVerschieben")
            Assert.Equal("1360/11", db.DataSource.RunQuery("select categoryid || '/' || wid from t_doc_ext").Rows(0)(0))
            Assert.Equal("Dokumente (0)", Find(Of TabPage)(detail, "TabDokumente").Text)
            Assert.Equal("Verträge (1)", Find(Of TabPage)(detail, "TabVertraege").Text)
            main.ContainerForm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub TreeViewGroupsByKeywordAndDoubleClickOpensTheDocument()
        db.DataSource.ExcecuteNonQuery("DELETE FROM t_pm_doc; DELETE FROM t_pm_vertrag; DELETE FROM t_doc_ext; DELETE FROM t_pm_doc_zuw;
INSERT INTO t_pm_doc (autoid, bezeichnung, typ, rkvid, laufzeitvon, laufzeitbis) VALUES (1, 'Reinigung', 'Dienstleistung', '000001-01', '2020-01-01', '2099-12-31');
INSERT INTO t_pm_vertrag (vertragsid, az) VALUES (1, 'AZ-1');
INSERT INTO t_doc_ext (bezeichnung, name, key_type, key_value, categoryid, wid, schlagwoerter, data) VALUES ('Plan', 'Plan.txt', 'PMDocNr', 'PMDoc-1', 1350, 10, 'Bau;Miete;', convert_to('Inhalt', 'UTF8'));")
        Dim ziel = IO.Path.Combine(IO.Path.GetTempPath(), "garlaren-open-" & Guid.NewGuid().ToString("N"))
        Dim opener = ziel & ".sh"
        IO.File.WriteAllText(opener, "#!/bin/sh" & vbLf & "cp ""$1"" " & ziel & vbLf)
        Process.Start("chmod", "+x " & opener).WaitForExit()
        Environment.SetEnvironmentVariable("GARLAREN_DOC_OPENER", opener)
        Try
            Using dis As New ModalDismisser()
                Dim main = StartVertragMain(1)
                Dim detail = ShowContract(main)
                Find(Of TabControl)(detail, "TaBControl1").SelectedTab = Find(Of TabPage)(detail, "TabDokumente")
                Application.DoEvents()
                Find(Of RadioButton)(detail, "radGrpSchlagwort").Checked = True
                Dim trv = Find(Of TreeView)(detail, "trv")
                Assert.Equal({"Bau", "Miete", "keine Zuweisung"}, trv.Nodes(0).Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))
                Dim knoten = trv.Nodes(0).Nodes(0)
                knoten.Expand()
                Application.DoEvents()
                Dim b = knoten.Nodes(0).Bounds
                GetType(Control).GetMethod("OnMouseDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                    Invoke(trv, {New MouseEventArgs(MouseButtons.Left, 2, b.X + 2, b.Y + 2, 0)})
                Assert.Empty(dis.Messages)
                Assert.Equal("Inhalt", IO.File.ReadAllText(ziel))
                main.ContainerForm.Close()
            End Using
        Finally
            Environment.SetEnvironmentVariable("GARLAREN_DOC_OPENER", Nothing)
        End Try
    End Sub

    ''' <summary>Answers FDoc by adding the file once (through its file dialog) and closing it with OK.</summary>
    Private Shared Function FDocAddsFile(datei As String) As Action(Of Form)
        Dim geklickt = False
        Return Sub(f)
                   If TypeOf f Is FDoc Then
                       If Not geklickt Then
                           geklickt = True
                           f.BeginInvoke(Sub() Find(Of Button)(f, "cmdAdd").PerformClick())
                       ElseIf Find(Of DataGridView)(f, "dgDocs").Rows.Count = 1 Then
                           f.DialogResult = DialogResult.OK
                       End If
                   Else
                       ModalDismisser.PickFile(f, datei)
                   End If
               End Sub
    End Function

    <Fact>
    Public Sub GeneralAddStoresAContractFileInTheDatabaseUnderTheContractsKey()
        db.DataSource.ExcecuteNonQuery("DELETE FROM t_pm_doc; DELETE FROM t_pm_vertrag; DELETE FROM t_doc_ext; DELETE FROM t_pm_doc_zuw;
INSERT INTO t_pm_doc (autoid, bezeichnung, typ, rkvid, laufzeitvon, laufzeitbis) VALUES (1, 'Reinigung', 'Dienstleistung', '', '2020-01-01', '2099-12-31');
INSERT INTO t_pm_vertrag (vertragsid, az) VALUES (1, 'AZ-1');")
        Dim datei = IO.Path.Combine(IO.Path.GetTempPath(), "garlaren-doc-" & Guid.NewGuid().ToString("N"), "Vertrag.txt")
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(datei))
        IO.File.WriteAllText(datei, "Vertragstext")
        Environment.SetEnvironmentVariable("RKVView.Documents.UseDatabase", "True")
        Try
            Using dis As New ModalDismisser With {.OnDialog = FDocAddsFile(datei)}
                Dim main = StartVertragMain(1)
                Dim detail = ShowContract(main)
                Find(Of TabControl)(detail, "TaBControl1").SelectedTab = Find(Of TabPage)(detail, "TabVertraege")
                Application.DoEvents()
                Find(Of Button)(detail, "cmdAddVertragAllg").PerformClick()
                Application.DoEvents()
                Assert.Empty(dis.Messages)
                Assert.Equal("Verträge (1)", Find(Of TabPage)(detail, "TabVertraege").Text)
                Dim r = db.DataSource.RunQuery("select key_value, categoryid, wid, convert_from(data, 'UTF8') from t_doc_ext").Rows(0)
                Assert.Equal({"PMDoc-1", "1360", "11", "Vertragstext"}, r.ItemArray.Select(Function(x) x.ToString()))
                main.ContainerForm.Close()
            End Using
        Finally
            Environment.SetEnvironmentVariable("RKVView.Documents.UseDatabase", Nothing)
        End Try
    End Sub

End Class
