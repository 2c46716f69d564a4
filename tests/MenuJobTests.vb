Imports GarlaRen
Imports OfficeOpenXml
Imports TORTERIO.DRARALIO
Imports TORTERIO.PlugInLib

''' <summary>Contract list menus: Excel imports LIG and LAND, contract check mark, department person.</summary>
Public Class MenuJobTests
    Implements IClassFixture(Of DatabaseFixture)

    Private ReadOnly db As DatabaseFixture

    Public Sub New(fixture As DatabaseFixture)
        db = fixture
    End Sub

    <Fact>
    Public Sub ExcelImportsAddNewPropertiesAndLinkTheirParcels()
        ' Property 7 already carries the first sheet row's name, so the LIG import is expected to
        ' count that row as already present and create only the second, which then gets id 8.
        db.DataSource.ExcecuteNonQuery("insert into t_liegenschaft (liegid, wirtschaftskoerper) values (7, 'Amtshaus')")
        ' Row one of each workbook is the header row: the LIG sheet has two data rows and the LAND
        ' sheet has three.
        Dim lig = Mappe({"wirtschaftskoerper", "PLZ", "Ort", "strasse", "Hausnr"},
                        {"Amtshaus", 4020, "Linz", "Hauptplatz", "1"}, {"Schule Nord", 4040, "Linz", "Nordweg", 12})
        ' The first two parcels both belong to 'Schule Nord'. The third names a property that no
        ' import creates, so it is expected to be skipped and reported as cadastral number/parcel
        ' number, "45204/99".
        Dim land = Mappe({"kgname", "kgnummer", "grstnr", "name2", "artNutzung", "Nutzung", "nutzflaeche", "wirtschaftseinheit", "Hauptwidmung", "Unterwidmung"},
                         {"Urfahr", "45204", "12/3", "Nordweg 12", "Bauflächen", "Gebäude", 850, "Schule Nord", "Bauland", "Kerngebiet"},
                         {"Urfahr", "45204", "12/4", "Nordweg 14", "Gärten", "Garten", 300, "Schule Nord", "Grünland", ""},
                         {"Urfahr", "45204", "99", "", "Gärten", "Garten", 10, "Unbekannt", "", ""})
        ' The dialog callback reads this variable only when the file dialog opens. Reassigning it
        ' later therefore makes the LAND import pick the second workbook.
        Dim datei = lig
        ' The open-file dialog is the only non-message modal here, and it is answered by typing
        ' the current path.
        Using dis As New ModalDismisser With {.OnDialog = Sub(f) ModalDismisser.PickFile(f, datei)}
            Dim main = Starte(dis)
            Dim verwaltung = Find(Of Button)(main, "Button1")
            ' The button is clicked before its menu item, as a user would open the menu. The item
            ' is then clicked directly on the strip.
            verwaltung.PerformClick()
            verwaltung.ContextMenuStrip.Items("cmnuImportExcelLIG").PerformClick()
            ' Last() is the text of the latest message box, which the dismisser has already
            ' closed.
            Assert.Equal("1 Liegenschaften importiert, 1 bereits vorhanden.", dis.Messages.Last())
            Assert.Equal("Nordweg", db.Scalar("select strasse from t_liegenschaft where liegid = 8"))

            datei = land
            ' The same LAND file is imported twice. The first pass links both known parcels and
            ' the second finds both present, so nothing is duplicated. The unknown row is reported
            ' as skipped on both passes.
            For Each lauf In {"2 Grundstücksabschnitte importiert, 0", "0 Grundstücksabschnitte importiert, 2"}
                verwaltung.PerformClick()
                verwaltung.ContextMenuStrip.Items("cmnuImportExcelLAND").PerformClick()
                Assert.Equal(lauf & " bereits vorhanden." & vbCrLf & "Ohne bekannte Liegenschaft übersprungen: 45204/99", dis.Messages.Last())
            Next
            ' Disposing the host window closes the view while the dismisser's timer is still
            ' running.
            main.ParentForm.Dispose()
        End Using
        ' Both parcels must be linked to property 8, and their usage sections must carry the
        ' sheet's main zoning. Ordering by parcel number keeps the aggregate string stable.
        Assert.Equal("12/3 Bauland;12/4 Grünland", db.Scalar("select string_agg(z.gstnr || ' ' || a.hauptwidmung, ';' order by z.gstnr) from T_LIEG_ZUW_GRST z " &
            "join LDB_TBLBenuetzAbschn a on a.kgnr = z.kgnr and a.eznr = z.eznr and a.gstnr = z.gstnr where z.liegid = 8"))
        ' The import is also expected to register the cadastral community, named after the sheet's
        ' kgname column.
        Assert.Equal("Urfahr", db.Scalar("select gbbez from LDB_TBLGB where gbnr = '45204'"))
        ' Only the workbook files are removed; their GUID-named folders remain in the temp
        ' directory.
        File.Delete(lig)
        File.Delete(land)
    End Sub

    <Fact>
    Public Sub CheckMarkGoesIntoEveryTickedContract()
        ' The combo lists check marks by text. Picking "Geprüft" should store its code 'G'.
        db.DataSource.ExcecuteNonQuery("insert into t_pm_pruefkz values ('G', 'Geprüft'), ('O', 'Offen')")
        ' Three contracts are created; the unticked middle one is the control case.
        Dim ids = {Vertrag("Reinigung"), Vertrag("Wartung"), Vertrag("Bewachung")}
        Using dis As New ModalDismisser()
            Dim main = Starte(dis)
            Dim dg = Liste(main)
            Dim kz = CType(dg.ContextMenuStrip.Items("cmnuVertrgspruefungkennzeichen"), ToolStripComboBox)
            kz.ComboBox.SelectedIndex = kz.ComboBox.FindStringExact("Geprüft")
            ' With no row ticked, applying the mark must stop with a message and change no
            ' contract.
            dg.ContextMenuStrip.Items("cmnuVertragKennzeichenUebernehmen").PerformClick()
            Assert.Equal("Es sind keine Verträge selektiert!", dis.Messages.Last())

            ' Ticking sets the report check box of each row whose id matches. Rows not listed keep
            ' their current value.
            Ankreuzen(dg, ids(0), ids(2))
            dg.ContextMenuStrip.Items("cmnuVertragKennzeichenUebernehmen").PerformClick()
            ' The grid is expected to refresh in place: ticked rows show G and the unticked row
            ' stays empty.
            Assert.Equal({"G", "", "G"}, ids.Select(Function(id) Zelle(dg, id, "colPruefKZ")))
            main.ParentForm.Dispose()
        End Using
        ' coalesce turns the untouched contract's null into an empty field, so in id order the
        ' result reads "G;;G".
        Assert.Equal("G;;G", db.Scalar("select string_agg(coalesce(pruefkz, ''), ';' order by vertragsid) from t_pm_vertrag where vertragsid in (" & String.Join(",", ids) & ")"))
    End Sub

    <Fact>
    Public Sub DepartmentPersonsGoIntoEveryTickedContract()
        db.DataSource.ExcecuteNonQuery("insert into T_FMS_Person (PNR, IDENT, NAME) values ('1001', 'MAIA', 'Maier Anna'), ('1002', 'HUBK', 'Huber Karl'), ('1003', 'LEHP', 'Lehner Paul')")
        Dim ids = {Vertrag("Reinigung"), Vertrag("Wartung")}
        Using dis As New ModalDismisser()
            ' This handler answers the person selection dialog opened by the menu item. Setting
            ' DialogResult closes it as OK.
            dis.OnDialog = Sub(f)
                               Dim lst = Find(Of CheckedListBox)(f, "lstPersonen")
                               lst.SetItemChecked(lst.FindStringExact("Maier Anna"), True)
                               lst.SetItemChecked(lst.FindStringExact("Huber Karl"), True)
                               f.DialogResult = DialogResult.OK
                           End Sub
            Dim main = Starte(dis)
            Dim dg = Liste(main)
            ' Only the second contract is ticked, so the first must stay without persons.
            Ankreuzen(dg, ids(1))
            dg.ContextMenuStrip.Items("cmnuPersonInFachabteilung").PerformClick()
            ' The cell lists idents separated by semicolons in no fixed order, so they are sorted
            ' before comparing. The first contract's empty cell splits into one empty string and
            ' joins back to "".
            Assert.Equal({"", "HUBK;MAIA"}, ids.Select(Function(id) String.Join(";", Zelle(dg, id, "coZusPersonFach").Split(";"c).OrderBy(Function(x) x))))
            main.ParentForm.Dispose()
        End Using
        ' The database keeps personnel numbers rather than the idents shown in the grid, each
        ' followed by a semicolon.
        Assert.Equal("1002;1001;", db.Scalar("select zustaendigeperson from t_pm_vertrag where vertragsid = " & ids(1)))
    End Sub

    ' VertragMain as the host starts it (stubs/Host/Host.vb), docked in a shown window.
    Private Function Starte(dis As ModalDismisser) As VertragMain
        ' The login happens before the plug-in manager gets its security provider, so permission
        ' checks during loading run for user 1.
        DRARALIOSecurityProvider.Login(1)
        PlugInManager.Instance = New PlugInManager With {.SecurityProvider = New DRARALIOSecurityProvider()}
        ' Docking into a shown window gives the controls handles and real sizes, as in normal use.
        Dim frm As New Form With {.Width = 1500, .Height = 900}
        Dim main As New VertragMain With {.PlugInManager = PlugInManager.Instance, .ContainerForm = frm, .Dock = DockStyle.Fill}
        frm.Controls.Add(main)
        frm.Show()
        ' DoEvents runs pending load and layout messages so the lists are filled before the test
        ' goes on.
        Application.DoEvents()
        ' A message box raised during startup would be recorded here, so an empty list means the
        ' view loaded without complaint.
        Assert.Empty(dis.Messages)
        Return main
    End Function

    Private Function Vertrag(bezeichnung As String) As Integer
        ' RETURNING hands back the document row's generated autoid, which becomes the contract id
        ' so both tables share the key. The description is placed into the SQL text as given.
        Dim id = CInt(db.Scalar("insert into t_pm_doc (bezeichnung, typ, status) values ('" & bezeichnung & "', 'Dienstleistung', 'G') returning autoid"))
        db.DataSource.ExcecuteNonQuery("insert into t_pm_vertrag (vertragsid) values (" & id & ")")
        Return id
    End Function

    ' The contract list (the detail panel holds a grid of the same name).
    Private Shared Function Liste(main As VertragMain) As DataGridView
        ' A recursive search finds two grids with this name. Only the list's context menu holds
        ' the department-person item, and Single throws if zero or two grids match.
        Return main.Controls.Find("dgVertrag", True).OfType(Of DataGridView)().Single(Function(g) g.ContextMenuStrip IsNot Nothing AndAlso g.ContextMenuStrip.Items.ContainsKey("cmnuPersonInFachabteilung"))
    End Function

    Private Shared Sub Ankreuzen(dg As DataGridView, ParamArray ids As Integer())
        For Each r As DataGridViewRow In dg.Rows
            ' Rows whose id is not listed are left untouched, not unticked.
            If ids.Contains(CInt(r.Cells("colAutoID").Value)) Then r.Cells("colReport").Value = True
        Next
    End Sub

    Private Shared Function Zelle(dg As DataGridView, id As Integer, spalte As String) As String
        ' Convert.ToString maps Nothing and DBNull to "", so empty cells compare as empty strings.
        ' Single throws unless exactly one row has the id.
        Return Convert.ToString(dg.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CInt(r.Cells("colAutoID").Value) = id).Cells(spalte).Value)
    End Function

    ' Answers Mono's open-file dialog: types the path into its file name box and presses Open.

    Private Shared Function Mappe(ParamArray zeilen As Object()()) As String
        ' A fresh GUID folder per workbook keeps runs from overwriting each other while the file
        ' name stays fixed.
        Dim datei = Path.Combine(Path.GetTempPath(), "garlaren_" & Guid.NewGuid().ToString("N"), "Mappe.xlsx")
        Directory.CreateDirectory(Path.GetDirectoryName(datei))
        Using pkg As New ExcelPackage()
            Dim ws = pkg.Workbook.Worksheets.Add("Tabelle1")
            For r = 0 To zeilen.Length - 1
                For c = 0 To zeilen(r).Length - 1
                    ' Sheet cells are 1-based, so array element (0,0) lands in A1. Numbers stay
                    ' numeric and strings stay text.
                    ws.Cells(r + 1, c + 1).Value = zeilen(r)(c)
                Next
            Next
            pkg.SaveAs(New FileInfo(datei))
        End Using
        Return datei
    End Function

End Class

''' <summary>The hidden land-register rebuild (Button2) from the staging table _Grundstuecke01.</summary>
Public Class RebuildTests
    Implements IClassFixture(Of DatabaseFixture)

    Private ReadOnly db As DatabaseFixture

    Public Sub New(fixture As DatabaseFixture)
        db = fixture
    End Sub

    <Fact>
    Public Sub TheRebuildCanRunAgainAndKeepsTheStoredUsageTypes()
        ' Usage '01' already exists. The staging rows use it for one parcel and a usage not yet
        ' stored for the other.
        db.DataSource.ExcecuteNonQuery("
INSERT INTO LDB_TBLBenuetzArt (BENUETZARTNR, BENUETZARTBEZ, BENUETZARTKURZBEZ, STATUS) VALUES ('01', 'Gärten', 'Gärten', 'AKT');
INSERT INTO _Grundstuecke01 (kgname, kgnummer, grstnr, name2, artNutzung, Nutzung, nutzflaeche, wirtschaftseinheit, Hauptwidmung, Unterwidmung) VALUES
  ('Urfahr', '45204', '7/1', 'Hofweg 1', 'Bauflächen', 'Gebäude', 500, 'Hof Süd', 'Bauland', ''),
  ('Urfahr', '45204', '7/2', 'Hofweg 3', 'Gärten', 'Garten', 120, 'Hof Süd', 'Grünland', '');")
        Using dis As New ModalDismisser()
            Dim main = StartVertragMain(1)
            ' Running the rebuild twice checks that it can be repeated: each run reports "Durch",
            ' and afterwards there are exactly two messages.
            For lauf = 1 To 2
                ClickControl(Find(Of Button)(main, "Button2"))
                Assert.Equal("Durch", dis.Messages.Last())
            Next
            main.ContainerForm.Close()
            Assert.Equal({"Durch", "Durch"}, dis.Messages)
        End Using
        ' The existing usage keeps number 01 and its name, and the new usage gets the next number,
        ' 02.
        Assert.Equal("01 Gärten;02 Bauflächen", db.Scalar("select string_agg(BENUETZARTNR || ' ' || BENUETZARTBEZ, ';' order by BENUETZARTNR) from LDB_TBLBenuetzArt"))
        ' DISTINCT collapses repeated sections, so this checks that each parcel's sections carry
        ' its own usage number, not how many sections exist.
        Assert.Equal("7/1 02;7/2 01", db.Scalar("select string_agg(x, ';' order by x) from (select distinct a.gstnr || ' ' || a.benuetzartnr as x from T_LIEG_ZUW_GRST z " &
            "join LDB_TBLBenuetzAbschn a on a.kgnr = z.kgnr and a.eznr = z.eznr and a.gstnr = z.gstnr join t_liegenschaft l on l.liegid = z.liegid where l.wirtschaftskoerper = 'Hof Süd') s"))
    End Sub

End Class
