Imports System.Reflection
Imports GarlaRen
Imports OfficeOpenXml
Imports TORTERIO.BLL.DRARALIO

''' <summary>Contract list: ticked rows with reports and their Excel export, document export, host calls, help and reload.</summary>
Public Class ListJobTests
    Implements IClassFixture(Of DatabaseFixture)

    ''' <summary>
    ''' Shared database fixture.
    ''' </summary>
    Private ReadOnly db As DatabaseFixture

    Public Sub New(fixture As DatabaseFixture)
        db = fixture
        ' xUnit builds a new instance for each test, so each test starts without contracts,
        ' documents or assignments.
        db.DataSource.ExcecuteNonQuery("delete from t_pm_doc; delete from t_doc_ext; delete from t_pm_doc_assign")
    End Sub

    <Fact>
    Public Sub TickedContractsGoIntoTheReportWindowsAndTheirExcelExport()
        Dim ids = {Vertrag("Reinigung"), Vertrag("Wartung"), Vertrag("Bewachung")}
        Dim ordner = NeuerOrdner()
        ' The Excel export is written into this folder through GARLAREN_REPORTS and read back as
        ' PMDOC.xlsx.
        Environment.SetEnvironmentVariable("GARLAREN_REPORTS", ordner)
        ' No declines the question about opening the exported report.
        Using dis As New ModalDismisser With {.Answer = DialogResult.No}
            Dim main = StartVertragMain(1)
            Dim dg = Own(Of DataGridView)(main, "dgVertrag")
            ' Ticking rows 1 and 2 checks the selection, and ticking row 2 again unticks it.
            Klicken(dg, 1, "colReport")
            Klicken(dg, 2, "colReport")
            Assert.Equal({ids(1), ids(2)}, Angehakt(main))
            Klicken(dg, 2, "colReport")
            Assert.Equal({ids(1)}, Angehakt(main))
            ' Inverting {1} gives {0, 2}.
            dg.ContextMenuStrip.Items("AuswahlUmkehrenToolStripMenuItem").PerformClick()
            Assert.Equal({ids(0), ids(2)}, Angehakt(main))
            dg.ContextMenuStrip.Items("KeineWählenToolStripMenuItem").PerformClick()
            Assert.Empty(Angehakt(main))
            Dim berichte = Alle(main).OfType(Of LinkLabel)().Single(Function(l) l.Text = "Berichte")
            Link(berichte)
            ' With nothing ticked, the link only shows a message and opens no window.
            Assert.Equal("Bitte wählen Sie zuerst die Verträge aus, über welche Sie Informationen erhalten wollen!", dis.Messages.Single())
            Assert.Empty(Berichtsfenster())

            ' Select all, then untick row 1, leaves Reinigung and Bewachung. Each click on the
            ' link opens another report window.
            dg.ContextMenuStrip.Items("AlleAuswählenToolStripMenuItem").PerformClick()
            Klicken(dg, 1, "colReport")
            Link(berichte)
            Link(berichte)
            Dim fenster = Berichtsfenster()
            Assert.Equal(2, fenster.Count)
            Knopf(fenster(0), "cmdExcel")
            Assert.Equal("Möchten Sie den Bericht öffnen?", dis.Messages.Last())
            Using pkg As New ExcelPackage(New FileInfo(Path.Combine(ordner, "PMDOC.xlsx")))
                Dim ws = pkg.Workbook.Worksheets("Vertraege")
                ' Finds a column by its header text in row 1.
                Dim spalte = Function(titel As String) Enumerable.Range(1, ws.Dimension.End.Column).First(Function(c) ws.Cells(1, c).Text = titel)
                Assert.Equal({"Reinigung", "Bewachung"}, {2, 3}.Select(Function(r) ws.Cells(r, spalte("Bezeichnung")).Text))
                ' The sheet holds a header row plus one row per ticked contract.
                Assert.Equal(3, ws.Dimension.End.Row)
                Assert.Equal({"Vertraege", "Liegenschaften", "Optionen", "Auflagen"}, pkg.Workbook.Worksheets.Select(Function(w) w.Name))
            End Using

            Dim breite = Screen.FromControl(fenster(0)).WorkingArea.Width
            Knopf(fenster(1), "cmdAnordnen")
            ' Arranging two windows puts them side by side, with left edges at 0 and half the
            ' working width.
            Assert.Equal({0, breite \ 2}, fenster.Select(Function(f) f.Left).OrderBy(Function(x) x))
            fenster(0).Close()
            Knopf(fenster(1), "cmdAnordnen")
            ' Arranging a single window gives it the full width.
            Assert.Equal(breite, fenster(1).Width)
            fenster(1).Close()
            main.ContainerForm.Close()
        End Using
        Directory.Delete(ordner, True)
    End Sub

    <Fact>
    Public Sub DocumentsOfTheTickedContractsGoIntoOneSubfolderPerContract()
        Dim ids = {Vertrag("Reinigung"), Vertrag("Wartung"), Vertrag("Bewachung")}
        ' Contract 0 gets two documents whose keys differ only in case, and contracts 1 and 2 get
        ' one each. Contract 2 stays unticked, so its document must not be exported.
        db.DataSource.ExcecuteNonQuery("insert into t_doc_ext (name, ext, key_value, categoryid, wid, data) values " &
            "('Vertrag', 'pdf', 'PMDoc-" & ids(0) & "', 1350, 10, 'A'), ('Angebot.pdf', 'pdf', 'PMDOC-" & ids(0) & "', 1360, 11, 'B'), " &
            "('Vertrag', 'pdf', 'PMDoc-" & ids(1) & "', 1350, 10, 'C'), ('Vertrag', 'pdf', 'PMDoc-" & ids(2) & "', 1350, 10, 'D')")
        Dim ordner = NeuerOrdner()
        ' The folder picker (Mono's FolderBrowserDialog form): its dialog gets the folder, then OK is pressed.
        Using dis As New ModalDismisser With {.OnDialog = Sub(f)
                                                              Dim dlg = CType(f.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), FolderBrowserDialog)
                                                              dlg.SelectedPath = ordner
                                                              CType(f.AcceptButton, Button).PerformClick()
                                                          End Sub}
            Dim main = StartVertragMain(1)
            Dim dg = Own(Of DataGridView)(main, "dgVertrag")
            Dim export = dg.ContextMenuStrip.Items("cmnuExportDokumente")
            export.PerformClick()
            ' Export with nothing ticked shows only a message.
            Assert.Equal("Es sind keine Verträge selektiert!", dis.Messages.Single())
            Klicken(dg, 0, "colReport")
            Klicken(dg, 1, "colReport")
            export.PerformClick()
            ' 3 documents: both of contract 0, whatever the case of the key, plus the one of
            ' contract 1.
            Assert.Equal("3 von 3 Dokumenten gespeichert in " & ordner, dis.Messages.Last())
            main.ContainerForm.Close()
        End Using
        ' Relative paths with forward slashes, so the comparison doesn't depend on the path
        ' separator.
        Dim dateien = Directory.GetFiles(ordner, "*", SearchOption.AllDirectories).Select(Function(f) f.Substring(ordner.Length + 1).Replace("\", "/")).OrderBy(Function(f) f)
        ' A name without an extension gets .pdf added, and Angebot.pdf keeps its name. Each
        ' contract gets a subfolder named by its key.
        Assert.Equal({"PMDoc-" & ids(0) & "/Angebot.pdf", "PMDoc-" & ids(0) & "/Vertrag.pdf", "PMDoc-" & ids(1) & "/Vertrag.pdf"}, dateien)
        ' The file holds the data column of the document row.
        Assert.Equal("C", File.ReadAllText(Path.Combine(ordner, "PMDoc-" & ids(1), "Vertrag.pdf")))
        Directory.Delete(ordner, True)
    End Sub

    <Fact>
    Public Sub HostCallsAndTheSessionValueReachTheList()
        Dim ids = {Vertrag("Reinigung"), Vertrag("Wartung"), Vertrag("Miete Bauhof", "Miete")}
        ' The first two hids lie under 000001.01, and the third lies elsewhere.
        db.DataSource.ExcecuteNonQuery("insert into t_pm_doc_assign (doc_id, hid) values (" & ids(0) & ", '000001.01'), (" & ids(1) & ", '000001.01.003'), (" & ids(2) & ", '000002')")
        Using dis As New ModalDismisser()
            Dim main = StartVertragMain(1)
            Dim dg = Own(Of DataGridView)(main, "dgVertrag")
            Assert.Equal(3, main.RowCount)
            Dim cbTyp = Own(Of ComboBox)(main, "cbTyp")
            ' Filtering by type Miete leaves only the third contract.
            cbTyp.SelectedIndex = cbTyp.FindStringExact("Miete")
            Assert.Equal({ids(2)}, ListedIds(main))
            ' The session value lists all three again and selects the contract it names.
            TORTERIO.SessionService.SetValue("ProzessDokumente_ShowVertrag", ids(0) & ";")
            Assert.Equal(ids, ListedIds(main))
            Assert.Equal(ids(0), CInt(main.SelectedRow("autoid")))
            Assert.Empty(dis.Messages)

            ' AssignHID keeps contracts assigned at or below that hid and passes the hid on to the
            ' detail panel.
            main.AssignHID = "000001.01"
            Assert.Equal({ids(0), ids(1)}, ListedIds(main))
            Assert.Equal("000001.01", Alle(main).OfType(Of ucVertragDetail)().Single().AssignHID)
            TORTERIO.SessionService.SetValue("ProzessDokumente_ShowVertrag", ids(2) & ";")
            ' Contract 2 isn't in the filtered list, so navigating to it gives a message.
            Assert.StartsWith("Es konnte nicht zu dem gewünschten Element navigiert werden!", dis.Messages.Single())
            main.FromWI = True
            main.AssignHID = ""
            ' With FromWI set and an empty AssignHID, the list is empty.
            Assert.Equal(0, main.RowCount)

            ' DataGridContextMenu reads and writes the grid's own context menu.
            Assert.Same(dg.ContextMenuStrip, main.DataGridContextMenu)
            Dim menu As New ContextMenuStrip
            main.DataGridContextMenu = menu
            Assert.Same(menu, dg.ContextMenuStrip)
            ' HideDetails hides the link, collapses the detail panel and clears the grid's menu.
            main.HideDetails = True
            Assert.False(Own(Of LinkLabel)(main, "lnkDetails").Visible)
            Assert.True(Own(Of SplitContainer)(main, "panVertrag").Panel2Collapsed)
            Assert.Null(main.DataGridContextMenu)
            Dim panMain = Own(Of Panel)(main, "panMain")
            Dim oben = panMain.Top
            main.HideHeader()
            Assert.False(Own(Of Panel)(main, "panTop").Visible)
            ' HideHeader hides the top panel, so the main panel moves up.
            Assert.True(panMain.Top < oben)
            main.ContainerForm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub HelpShowsItsTopicTheLinkTogglesTheDetailsAndThePictureReloads()
        Dim id = Vertrag("Reinigung")
        Using dis As New ModalDismisser()
            Dim main = StartVertragMain(1)
            ' The help link opens FHilfe on the module's topic.
            Link(Alle(main).OfType(Of LinkLabel)().Single(Function(l) l.Text = "Hilfe"))
            Dim hilfe = Application.OpenForms.OfType(Of Form)().Single(Function(f) f.Name = "FHilfe")
            Assert.Equal("Hilfe - ProzessDokumente.htm#Ueberschrift", hilfe.Text)
            Assert.Equal("ms-its:hilfesystem.chm::/ProzessDokumente.chm::/ProzessDokumente.htm#Ueberschrift", hilfe.Controls("txtThema").Text)
            hilfe.Close()

            Dim details = Own(Of LinkLabel)(main, "lnkDetails")
            Dim split = Own(Of SplitContainer)(main, "panVertrag")
            Assert.False(split.Panel2Collapsed)
            ' The link toggles the detail panel and changes its own text.
            Link(details)
            Assert.True(split.Panel2Collapsed)
            Assert.Equal("Details einblenden...", details.Text)
            Link(details)
            Assert.False(split.Panel2Collapsed)

            ' Added after the list has loaded. The picture reload must bring in both the new
            ' contract and the new company, and reset the tab's image index to -1.
            Dim neu = Vertrag("Wartung")
            db.DataSource.ExcecuteNonQuery("insert into t_firmenverwaltung (firma) values ('Putz GmbH')")
            Dim detail = Alle(main).OfType(Of ucVertragDetail)().Single()
            Dim tab = Alle(detail).OfType(Of TabControl)().First().TabPages(0)
            tab.ImageIndex = 0
            ClickControl(Own(Of PictureBox)(main, "PictureBox1"))
            Assert.Equal({id, neu}, ListedIds(main))
            Assert.Contains("Putz GmbH", Alle(detail).OfType(Of ComboBox)().Single(Function(c) c.Name = "cbAuftragnehmer").Items.Cast(Of DataRowView)().Select(Function(r) r("Firmenname").ToString()))
            Assert.Equal(-1, tab.ImageIndex)
            Assert.Empty(dis.Messages)
            main.ContainerForm.Close()
        End Using
    End Sub

    Private Function Vertrag(bezeichnung As String, Optional typ As String = "Dienstleistung") As Integer
        ' Parameters carry the name and type, and returning autoid hands the new id back as a
        ' one-row result.
        Dim id = CInt(db.DataSource.RunQuery("insert into t_pm_doc (bezeichnung, typ) values (@b, @t) returning autoid",
                                             New Dictionary(Of String, Object) From {{"b", bezeichnung}, {"t", typ}}).Rows(0)(0))
        ' Each document needs its t_pm_vertrag row to be treated as a contract.
        db.DataSource.ExcecuteNonQuery("insert into t_pm_vertrag (vertragsid) values (" & id & ")")
        Return id
    End Function

    Private Shared Function NeuerOrdner() As String
        ' A unique temp folder per call, so parallel or repeated runs don't collide.
        Dim d = Path.Combine(Path.GetTempPath(), "garlaren_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        Return d
    End Function

    Private Shared Function Angehakt(main As VertragMain) As Integer()
        ' SelectedDocuments holds the ticked rows, as the colReport clicks above show.
        Return main.SelectedDocuments.Select(Function(r) CInt(r("autoid"))).ToArray()
    End Function

    Private Shared Function Berichtsfenster() As List(Of FReports)
        ' Every open report window, in the order of Application.OpenForms.
        Return Application.OpenForms.OfType(Of FReports)().ToList()
    End Function

    ''' <summary>A mouse click in the middle of the cell, as the grid receives it.</summary>
    Private Shared Sub Klicken(dg As DataGridView, zeile As Integer, spalte As String)
        ' The rectangle of the visible cell. The click goes to its centre.
        Dim r = dg.GetCellDisplayRectangle(dg.Columns(spalte).Index, zeile, False)
        Dim m As New MouseEventArgs(MouseButtons.Left, 1, r.X + r.Width \ 2, r.Y + r.Height \ 2, 0)
        For Each name In {"OnMouseDown", "OnMouseUp", "OnMouseClick"}
            ' The protected handlers are looked up on Control and invoked on the grid, so the
            ' grid's overrides run in down, up, click order.
            GetType(Control).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(dg, {m})
        Next
        Application.DoEvents()
    End Sub

    Private Shared Sub Link(l As LinkLabel)
        ' Raises LinkClicked for the label's first link, as a click on it would.
        GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(l, {New LinkLabelLinkClickedEventArgs(l.Links(0))})
        Application.DoEvents()
    End Sub

    Private Shared Sub Knopf(f As Form, name As String)
        ' Finds the button anywhere in the form by name. Single fails if none or several match.
        CType(f.Controls.Find(name, True).Single(), Button).PerformClick()
        Application.DoEvents()
    End Sub

    Private Shared Function Alle(c As Control) As IEnumerable(Of Control)
        ' Returns the control, then all its descendants depth first.
        Return {c}.Concat(c.Controls.Cast(Of Control)().SelectMany(Function(x) Alle(x)))
    End Function

End Class
