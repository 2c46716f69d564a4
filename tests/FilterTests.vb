Imports System.Reflection
Imports GarlaRen
Imports TORTERIO
Imports TORTERIO.ADGV
Imports TORTERIO.BLL
Imports TORTERIO.CheckBoxComboBox

''' <summary>The contract list's filters and its saved view, settings and named filters.</summary>
Public Class FilterTests
    Implements IClassFixture(Of DatabaseFixture)

    ''' <summary>
    ''' The shared fixture; the constructor resets its filter tables and contract data.
    ''' </summary>
    Private ReadOnly db As DatabaseFixture

    Public Sub New(fixture As DatabaseFixture)
        db = fixture
        ' xUnit makes a new instance for every test, so this runs before each one. Saved views,
        ' filter settings and named filters are deleted, so nothing saved by an earlier test comes
        ' back.
        db.DataSource.ExcecuteNonQuery("
DELETE FROM fm_filtereinstellung; DELETE FROM fm_listenansicht; DELETE FROM t_pm_filterschema; DELETE FROM t_pm_doc; DELETE FROM T_FMS_Person;
INSERT INTO T_FMS_Person (PNR, IDENT) VALUES ('1001', 'MAIA'), ('1002', 'HUBK');
INSERT INTO t_pm_doc (autoid, bezeichnung, typ, bearbeiter, laufzeitvon, laufzeitbis, auftragswert, auftragswertnetto) VALUES
  (1, 'Reinigung', 'Dienstleistung', '1001', '2020-01-01', '2099-12-31', 1200, 1000),
  (2, 'Miete Bauhof', 'Miete', '1002', '2020-01-01', '2099-12-31', 600, 500),
  (3, 'Wartung alt', 'Dienstleistung', '1001', '2015-01-01', '2019-12-31', 300, 250),
  (4, 'Miete Lager', 'Miete', '1001', '2020-01-01', '2099-12-31', 400, 350);
INSERT INTO t_pm_vertrag (vertragsid) VALUES (1), (2), (3), (4);")
    End Sub

    ''' <summary>
    ''' Expects the type, status and editor filters to narrow the list and to update the count and
    ''' totals below it.
    ''' </summary>
    <Fact>
    Public Sub TypeStatusAndEditorFilterTheListAndItsTotals()
        Using New ModalDismisser()
            Dim main = StartVertragMain(1)
            ' Contract 3 ended in 2019 and is not listed under the default status selection.
            Assert.Equal({1, 2, 4}, ListedIds(main))
            Own(Of ComboBox)(main, "cbTyp").SelectedValue = "Miete"
            Assert.Equal({2, 4}, ListedIds(main))
            ' Miete means contracts 2 and 4: gross 600 + 400 = 1000 and net 500 + 350 = 850.
            AssertSummen(main, 2, 1000, 850)
            Own(Of ComboBox)(main, "cbTyp").SelectedIndex = 0
            ' Index 0 resets the type filter. Ticking status item 4 brings in the ended contract
            ' 3.
            Own(Of CheckBoxComboBox)(main, "cmbCheck").CheckBoxItems(4).Checked = True
            Assert.Equal({1, 2, 3, 4}, ListedIds(main))
            Editor(main, "MAIA").Checked = True
            Assert.Equal({1, 3, 4}, ListedIds(main))
            ' Editor 1001 has contracts 1, 3 and 4: gross 1200 + 300 + 400 = 1900 and net 1000 +
            ' 250 + 350 = 1600.
            AssertSummen(main, 3, 1900, 1600)
            main.ContainerForm.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Expects the date and price dialogs to reload the list when confirmed, and the date icon to
    ''' turn green only while its filter is on.
    ''' </summary>
    <Fact>
    Public Sub DateAndPriceFiltersReloadTheList()
        Using dis As New ModalDismisser()
            Dim main = StartVertragMain(1)
            ' Status item 4 is ticked so that the ended contract 3 can match the date range.
            Own(Of CheckBoxComboBox)(main, "cmbCheck").CheckBoxItems(4).Checked = True
            Dim datum = Own(Of PictureBox)(main, "PictureBox2")
            ' The same range is confirmed once switched on and once switched off. Turning it off
            ' must bring back all four contracts and a transparent icon.
            For Each aktiv In {True, False}
                dis.OnDialog = Sub(f)
                                   Own(Of DateTimePicker)(f, "datVon").Value = #1/1/2016#
                                   Own(Of DateTimePicker)(f, "datTo").Value = #12/31/2018#
                                   Own(Of CheckBox)(f, "chkEnable").Checked = aktiv
                                   Own(Of Button)(f, "OK_Button").PerformClick()
                               End Sub
                ClickControl(datum)
                ' Only contract 3, running 2015 to 2019, covers the range 2016 to 2018.
                Assert.Equal(If(aktiv, {3}, {1, 2, 3, 4}), ListedIds(main))
                Assert.Equal(If(aktiv, Drawing.Color.LightGreen, Drawing.Color.Transparent), datum.BackColor)
            Next

            dis.OnDialog = Sub(f)
                               Own(Of CheckBox)(f, "chkEnable").Checked = True
                               Own(Of TextBox)(f, "tbPreisBis").Text = "1000"
                               ' A single dialog gets OK twice: the first, with "abc", is refused
                               ' with a message and the dialog stays open for the second, with
                               ' 500.
                               For Each von In {"abc", "500"}
                                   Own(Of TextBox)(f, "tbPreisVon").Text = von
                                   Own(Of Button)(f, "OK_Button").PerformClick()
                               Next
                           End Sub
            ClickControl(Own(Of PictureBox)(main, "PictureBox3"))
            Assert.Equal({"Die Eingaben müssen Numerisch sein"}, dis.Messages)
            ' Only contract 2 falls in 500 to 1000 by gross amount (600). By net amount, contract
            ' 1 (1000) would match too, so the filter works on the gross value.
            Assert.Equal({2}, ListedIds(main))
            AssertSummen(main, 1, 600, 500)
            main.ContainerForm.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Expects the search box and a column header filter to narrow the rows, the totals and the
    ''' grid's FilterString.
    ''' </summary>
    <Fact>
    Public Sub SearchBoxAndColumnFilterNarrowTheRows()
        Using dis As New ModalDismisser()
            Dim main = StartVertragMain(1)
            Dim box = Own(Of DataGridFilterBox)(main, "DataGridFilterBox1").Controls.OfType(Of TextBox)().Single()
            box.Focus()
            box.Text = "Bauhof"
            ' The search box applies its text later, so the test waits for the count label before
            ' checking the rows.
            Warte(Function() Own(Of Label)(main, "lblFilter").Text = "Anzahl: 1")
            Assert.Equal({2}, ListedIds(main))
            AssertSummen(main, 1, 600, 500)
            box.Text = ""
            ' Clearing the text brings back the default list of contracts 1, 2 and 4.
            Warte(Function() Own(Of Label)(main, "lblFilter").Text = "Anzahl: 3")

            SpaltenFilter(main, dis, "colTyp", "Miete")
            Assert.Equal({2, 4}, ListedIds(main))
            ' The count is skipped (-1); the totals are those of contracts 2 and 4.
            AssertSummen(main, -1, 1000, 850)
            Assert.Equal("([typ] IN ('Miete'))", Own(Of AdvancedDataGridView)(main, "dgVertrag").FilterString)
            main.ContainerForm.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Expects a saved column layout and saved filter settings to be restored when the list starts
    ''' again. The editor set saved last counts even though the save before it had none ticked.
    ''' </summary>
    <Fact>
    Public Sub SavedViewAndFilterSettingsComeBackOnTheNextStart()
        Using dis As New ModalDismisser()
            Dim main = StartVertragMain(1)
            Dim col = Own(Of DataGridView)(main, "dgVertrag").Columns("colBezeichnung")
            col.Width = 333
            col.DisplayIndex = 0
            ' The order is read after moving the column, so it is the layout that gets saved.
            Dim reihenfolge = Spalten(main)
            Own(Of Button)(main, "cmdSaveEinstellungen").PerformClick()
            Own(Of ComboBox)(main, "cbTyp").SelectedValue = "Dienstleistung"
            Own(Of CheckBoxComboBox)(main, "cmbCheck").CheckBoxItems(4).Checked = True
            ' an editor saved, then none (it is dropped), then another one (kept though the set before had none)
            Editor(main, "HUBK").Checked = True
            Own(Of DataGridFilterBox)(main, "DataGridFilterBox1").SetFiltertext = "Wartung"
            Own(Of Button)(main, "cmdFilterSave").PerformClick()
            Editor(main, "HUBK").Checked = False
            Own(Of Button)(main, "cmdFilterSave").PerformClick()
            Editor(main, "MAIA").Checked = True
            Own(Of DataGridFilterBox)(main, "DataGridFilterBox1").SetFiltertext = "alt"
            Own(Of Button)(main, "cmdFilterSave").PerformClick()
            ' One view save and three filter saves, each confirmed by its own message.
            Assert.Equal({"Speichern der Ansichtseinstellungen erfolgreich"}.Concat(Enumerable.Repeat("Speichern der Filtereinstellungen erfolgreich", 3)), dis.Messages)
            main.ContainerForm.Close()

            ' A fresh start has to restore everything from the database, since the first form is
            ' closed.
            main = StartVertragMain(1)
            Assert.Equal(333, Own(Of DataGridView)(main, "dgVertrag").Columns("colBezeichnung").Width)
            Assert.Equal(reihenfolge, Spalten(main))
            Assert.Equal("Dienstleistung", Own(Of ComboBox)(main, "cbTyp").SelectedValue)
            Assert.True(Own(Of CheckBoxComboBox)(main, "cmbCheck").CheckBoxItems(4).Checked)
            Assert.Equal({True, False}, {Editor(main, "MAIA").Checked, Editor(main, "HUBK").Checked})
            Assert.Equal("alt", Own(Of DataGridFilterBox)(main, "DataGridFilterBox1").SetFiltertext)
            ' Dienstleistung, all statuses, editor 1001 and the text "alt" leave only "Wartung
            ' alt", contract 3.
            Assert.Equal({3}, ListedIds(main))
            main.ContainerForm.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Expects a named filter to be saved, unloaded, loaded again and finally deleted from
    ''' t_pm_filterschema after a confirmation.
    ''' </summary>
    <Fact>
    Public Sub NamedFiltersAreSavedLoadedRemovedAndDeleted()
        Using dis As New ModalDismisser()
            Dim main = StartVertragMain(1)
            SpaltenFilter(main, dis, "colTyp", "Miete")
            ' The name dialog has one text box; setting DialogResult to OK confirms it.
            dis.OnDialog = Sub(f)
                               f.Controls.OfType(Of TextBox)().Single().Text = "Nur Miete"
                               f.DialogResult = DialogResult.OK
                           End Sub
            Own(Of Button)(main, "cmdFilterSave").PerformClick()

            Own(Of Button)(main, "btUnloadFilter").PerformClick()
            Assert.Equal({1, 2, 4}, ListedIds(main))
            ' Unloading empties the grid's FilterString as well as the list filter.
            Assert.Equal("", Own(Of AdvancedDataGridView)(main, "dgVertrag").FilterString)

            Dim namen As New List(Of Object)
            ' Collects the names the pick list offers, then confirms with the row that is
            ' selected.
            dis.OnDialog = Sub(f)
                               Dim auswahl = CType(f, FAuswahl)
                               namen.AddRange(auswahl.Liste.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells("colName").Value))
                               auswahl.DialogResult = DialogResult.OK
                           End Sub
            Own(Of Button)(main, "btLoadFilter").PerformClick()
            Assert.Equal({"Nur Miete"}, namen)
            Assert.Equal({2, 4}, ListedIds(main))
            AssertSummen(main, -1, 1000, 850)

            dis.Answer = DialogResult.Yes
            ' The delete entry sits in the context menu of Button1, and the Yes answer confirms
            ' it.
            Own(Of Button)(main, "Button1").ContextMenuStrip.Items("cmnuMangeFilter").PerformClick()
            Assert.Equal("Soll der Filter ""Nur Miete"" gelöscht werden?", dis.Messages.Last())
            Assert.Equal(0, db.DataSource.RunQuery("select * from t_pm_filterschema").Rows.Count)
            main.ContainerForm.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Expects a contract id written to the session value to be selected in the list even when the
    ''' ticked editor and status would hide it. Both filters are widened for that.
    ''' </summary>
    <Fact>
    Public Sub TheSessionValueFindsAContractBehindTheLastEditorAndStatusEntries()
        Using dis As New ModalDismisser()
            Dim main = StartVertragMain(1)
            Dim editoren = Own(Of CheckBoxComboBox)(main, "cmbCheckBearbeiter").CheckBoxItems
            ' The editor items are in list order, so the last item is taken whatever its ident is.
            Dim letzter = editoren.Last()
            letzter.Checked = True
            ' Picks a contract of the other editor: with 1001 ticked that is contract 2 (editor
            ' 1002), otherwise contract 1.
            Dim anderer = If(letzter.Text = "MAIA", 2, 1)
            Assert.DoesNotContain(anderer, ListedIds(main))
            ' The value is the id followed by ";".
            SessionService.SetValue("ProzessDokumente_ShowVertrag", anderer & ";")

            Assert.Empty(dis.Messages)
            Assert.Equal(anderer, CInt(main.SelectedRow("autoid")))
            ' The editor filter is unticked and the last status item is ticked, so the contract is
            ' visible and can be selected.
            Assert.False(letzter.Checked)
            Assert.True(Own(Of CheckBoxComboBox)(main, "cmbCheck").CheckBoxItems.Last().Checked)
            main.ContainerForm.Close()
        End Using
    End Sub

    Private Shared Function Own(Of T As Control)(parent As Control, name As String) As T
        ' Controls of VertragMain are found through HostStart.Own. For any other control,
        ' Controls.Find searches all levels below it, and First throws if no control of that name
        ' and type exists.
        Return If(TypeOf parent Is VertragMain, HostStart.Own(Of T)(CType(parent, VertragMain), name), parent.Controls.Find(name, True).OfType(Of T)().First())
    End Function

    Private Shared Function Editor(main As VertragMain, ident As String) As CheckBoxComboBoxItem
        ' Matches the editor item whose text equals the ident; First throws when no item matches.
        Return Own(Of CheckBoxComboBox)(main, "cmbCheckBearbeiter").CheckBoxItems.First(Function(c) c.Text = ident)
    End Function

    ''' <summary>Anzahl (count -1: not checked) and the gross and net totals under the list.</summary>
    Private Shared Sub AssertSummen(main As VertragMain, anzahl As Integer, brutto As Double, netto As Double)
        ' A negative count skips the count label and checks only the totals.
        If anzahl >= 0 Then Assert.Equal("Anzahl: " & anzahl, Own(Of Label)(main, "lblFilter").Text)
        ' EndsWith checks only the tail of the label. FormatNumber with 2 gives two decimals in
        ' the current culture, so the expected text follows the same formatting.
        Assert.EndsWith("Brutto:" & FormatNumber(brutto, 2) & "   Netto:" & FormatNumber(netto, 2), Own(Of Label)(main, "lbAuftragswert").Text)
    End Sub

    Private Shared Function Spalten(main As VertragMain) As List(Of String)
        ' Sorting by DisplayIndex gives the order shown on screen, which can differ from the order
        ' in the collection.
        Return Own(Of DataGridView)(main, "dgVertrag").Columns.Cast(Of DataGridViewColumn)().OrderBy(Function(c) c.DisplayIndex).Select(Function(c) c.Name).ToList()
    End Function

    Private Shared Sub Warte(bedingung As Func(Of Boolean))
        ' Waits at most 5 seconds, pumping messages every 20 ms. On timeout it returns quietly and
        ' leaves the failure to the next assertion.
        Dim bis = Now.AddSeconds(5)
        While Not bedingung() AndAlso Now < bis
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>Clicks the drop-down mark of the column's header and keeps only the given value ticked.</summary>
    Private Shared Sub SpaltenFilter(main As VertragMain, dis As ModalDismisser, spalte As String, wert As String)
        ' The grid's column header filter shows an ADGVFilterMenu, which the OnDialog handler set
        ' here answers.
        Dim grid = Own(Of AdvancedDataGridView)(main, "dgVertrag")
        Dim col = grid.Columns(spalte)
        dis.OnDialog = Sub(f)
                           ' Every entry is set: only entries whose text equals wert stay ticked,
                           ' all others are cleared.
                           Dim werte = CType(f, ADGVFilterMenu).Werte
                           For i = 0 To werte.Items.Count - 1
                               werte.SetItemChecked(i, werte.Items(i).ToString() = wert)
                           Next
                           f.DialogResult = DialogResult.OK
                       End Sub
        ' OnColumnHeaderMouseClick is protected and called through reflection. Row -1 marks the
        ' header, and x = width − 6 aims 6 pixels in from the header's right edge.
        GetType(DataGridView).GetMethod("OnColumnHeaderMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).
            Invoke(grid, {New DataGridViewCellMouseEventArgs(col.Index, -1, col.Width - 6, 5, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))})
    End Sub

End Class
