Imports GarlaRen

''' <summary>Price histories in the detail panel: a new price type (FAddPreishistorie) gets its row, whose history (FPreishistorie) sets the current value.</summary>
Public Class RentPriceTests
    Implements IClassFixture(Of DatabaseFixture)

    ''' <summary>
    ''' xUnit builds the fixture once for this class and passes it to every test's constructor, so
    ''' all tests share one database. The contract ids (1 to 12) and index base years (2020, 2010,
    ''' 2022, 2030) differ from test to test, which keeps their rows apart.
    ''' </summary>
    Private ReadOnly db As DatabaseFixture

    Public Sub New(fixture As DatabaseFixture)
        db = fixture
    End Sub

    ''' <summary>
    ''' The new type's row must appear in the custom panel, not among the five built-in rows. Its
    ''' history must close the older price one day before the newer one starts.
    ''' </summary>
    <Fact>
    Public Sub NewPriceTypeGetsARowWhoseHistorySetsTheCurrentValue()
        db.DataSource.ExcecuteNonQuery("
INSERT INTO t_pm_doc (autoid, bezeichnung, typ, rkvid, laufzeitvon, laufzeitbis) VALUES (1, 'Garage', 'Mietvertrag', '000001-01', '2020-01-01', '2099-12-31');
INSERT INTO t_pm_vertrag (vertragsid, az) VALUES (1, 'AZ-1');")
        Using dis As New ModalDismisser With {.Answer = DialogResult.Yes}
            dis.OnDialog = Sub(f)
                               ' The add-type form comes first, when btnAddPreishistorie is
                               ' clicked. The other branch serves the history form opened later
                               ' from the new row's button.
                               If TypeOf f Is FAddPreishistorie Then
                                   Find(Of TextBox)(f, "tbPreishistorie").Text = "Stellplatz"
                                   Find(Of Button)(f, "btnHinzufügen").PerformClick()
                                   Find(Of Button)(f, "btnSpeichern").PerformClick()
                               Else
                                   ' Two entries go in by ascending start date: 100 from 1 Jan
                                   ' 2024, then 120 from 1 Jan 2025. Each is typed and added
                                   ' through cmdAdd.
                                   For Each p In {({"100", #1/1/2024#}), ({"120", #1/1/2025#})}
                                       Find(Of TextBox)(f, "tbPreis").Text = CStr(p(0))
                                       Find(Of DateTimePicker)(f, "dtpDatumVon").Value = CDate(p(1))
                                       Find(Of Button)(f, "cmdAdd").PerformClick()
                                   Next
                               End If
                               f.Close()
                           End Sub
            Dim main = StartVertragMain(1)
            Dim detail = OpenContract(main, 1)
            ' Five fixed price-history rows sit in TableLayoutPanel19 before any type is added.
            Assert.Equal(5, Find(Of TableLayoutPanel)(detail, "TableLayoutPanel19").Controls.OfType(Of ucPreishistorie)().Count())

            ShowTab(detail, "TabBetriebskosten")
            Find(Of Button)(detail, "btnAddPreishistorie").PerformClick()
            ' Single fails if the add produced no row or more than one row in the custom panel.
            Dim row = Find(Of TableLayoutPanel)(detail, "tlpCustomPreishistorien").Controls.OfType(Of ucPreishistorie)().Single()
            Find(Of Button)(row, "btnPreishistorie").PerformClick()

            Assert.Empty(dis.Messages)
            ' The current value is the newest entry, 120, formatted with two decimals as
            ' FormatNumber gives it in the running culture.
            Assert.Equal(FormatNumber(120, 2), Find(Of TextBox)(row, "tbAktWert").Text)
            Dim hist = db.DataSource.RunQuery("select preis, preisbis from T_PM_PREISHISTORIE h join T_PM_PREISTYP t on t.preistypid = h.preistypid where t.name = 'Stellplatz' and h.vertragsid = 1 order by preisvon")
            ' Rows are ordered by start date. Adding the 2025 price closed the 2024 one at 31 Dec
            ' 2024, the day before 1 Jan 2025, and the newest row stays open with a NULL end.
            Assert.Equal(#12/31/2024#, hist.Rows(0)("preisbis"))
            Assert.True(IsDBNull(hist.Rows(1)("preisbis")))
            main.ContainerForm.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Contract 2 has a net value of 50000, and index base 2020 has 100 for March 2021 and 110 for
    ''' June 2024. The calculation runs with March 2021 as adjustment month and a 5 percent step.
    ''' </summary>
    <Fact>
    Public Sub IndexCalculationShowsTheAdjustedValueAndThresholdsAndSaveKeepsThem()
        db.DataSource.ExcecuteNonQuery("
INSERT INTO t_pm_doc (autoid, bezeichnung, typ, rkvid, laufzeitvon, laufzeitbis, auftragswert, auftragswertnetto) VALUES (2, 'Büro', 'Mietvertrag', '000002-01', '2020-01-01', '2099-12-31', 60000, 50000);
INSERT INTO t_pm_vertrag (vertragsid, az) VALUES (2, 'AZ-2');
INSERT INTO T_PM_DOC_INDEX_VALUES (index_uid, index_basisjahr, index_jahr, index_monat, index_value) VALUES
  ('981f8b90-b86b-454b-ad69-74573c478ab9', '2020', 2021, 3, 100), ('981f8b90-b86b-454b-ad69-74573c478ab9', '2020', 2024, 6, 110);")
        Using dis As New ModalDismisser()
            Dim main = StartVertragMain(1)
            Dim detail = OpenContract(main, 2)
            Dim cmdBerechnung = Find(Of Button)(detail, "cmdBerechnung")
            ' The button's tab page is found by walking up its parents, so it is shown whichever
            ' page holds it. The button must sit inside some TabPage, or the walk reaches a null
            ' parent and fails.
            Dim tab As Control = cmdBerechnung
            While Not TypeOf tab Is TabPage
                tab = tab.Parent
            End While
            Find(Of TabControl)(detail, "TaBControl1").SelectedTab = CType(tab, TabPage)
            Find(Of ComboBox)(detail, "cbIndex").SelectedValue = "2020"
            Find(Of NumericUpDown)(detail, "nUpDownJahr").Value = 2021
            Find(Of NumericUpDown)(detail, "nUpDownMonat").Value = 3
            Find(Of NumericUpDown)(detail, "NumUpdSteigerung").Value = 5
            cmdBerechnung.PerformClick()

            ' The expected 55000 equals 50000 × 110 / 100, the net value times the June 2024 index
            ' value over the March 2021 one.
            Assert.EndsWith(FormatNumber(55000, 2), Find(Of Label)(detail, "lbIndexWerte").Text)
            ' The thresholds are the base month's 100 minus and plus the 5 percent step, giving 95
            ' and 105, with four spaces between the two parts.
            Assert.Equal("Schwellenwert - 95    Schwellenwert + 105", Find(Of Label)(detail, "lbSchwellenwerte").Text)
            Find(Of Button)(detail, "cmdSave").PerformClick()
            ' DoEvents lets work queued by the save run before the table is read.
            Application.DoEvents()
            Dim z = db.DataSource.RunQuery("select index, anpassungsjahr, schwellenwertplus from t_pm_doc_zusatz where vertragsid = 2").Rows(0)
            ' The save stores the chosen base year, the adjustment year and the upper threshold.
            ' They are compared as text, so the column types don't affect the check.
            Assert.Equal({"2020", "2021", "105"}, {z(0).ToString(), z(1).ToString(), z(2).ToString()})
            main.ContainerForm.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Contract 3 starts with two price rows of one type, 80 from 2023 and 90 from 2024, and
    ''' neither has an end date.
    ''' </summary>
    <Fact>
    Public Sub ASecondOpenEndedPriceIsRefused()
        db.DataSource.ExcecuteNonQuery("
INSERT INTO t_pm_doc (autoid, bezeichnung, typ, rkvid, laufzeitvon, laufzeitbis) VALUES (3, 'Lager', 'Mietvertrag', '000003-01', '2020-01-01', '2099-12-31');
INSERT INTO t_pm_vertrag (vertragsid, az) VALUES (3, 'AZ-3');
INSERT INTO T_PM_PREISHISTORIE (vertragsid, preistypid, preis, preisvon) VALUES
  (3, '6C8FB599-F942-4B8E-873D-77B835B45715', 80, '2023-01-01'), (3, '6C8FB599-F942-4B8E-873D-77B835B45715', 90, '2024-01-01');")
        Using dis As New ModalDismisser With {.Answer = DialogResult.Yes}
            ' The remark edit and save must be refused with the message about the "gültig bis"
            ' column, because two entries are open-ended. The form is closed afterwards either
            ' way.
            dis.OnDialog = Sub(f)
                               Dim dg = Find(Of DataGridView)(f, "dgPreishistorie")
                               dg.Rows(0).Cells("colAnmerkung").Value = "geändert"
                               Find(Of Button)(f, "cmdSave").PerformClick()
                               f.Close()
                           End Sub
            Dim main = StartVertragMain(1)
            Dim detail = OpenContract(main, 3)
            ShowTab(detail, "TabBetriebskosten")
            Dim heiz = Find(Of ucPreishistorie)(detail, "ucPreis" & PM_PreisTypID.Heizkosten.ToString("N"))
            ' With both entries open, the one with the later start, 90, is shown as the current
            ' value.
            Assert.Equal(FormatNumber(90, 2), Find(Of TextBox)(heiz, "tbAktWert").Text)
            Find(Of Button)(heiz, "btnPreishistorie").PerformClick()

            Assert.StartsWith("In der Spalte ""gültig bis""", dis.Messages(0))
            ' No row gained a remark, so the refused save wrote nothing.
            Assert.Equal(0, db.DataSource.RunQuery("select * from T_PM_PREISHISTORIE where vertragsid = 3 and anmerkung is not null").Rows.Count)
            main.ContainerForm.Close()
        End Using
    End Sub

    ''' <summary>
    ''' The responsible-party row is keyed by '000005', the first six characters of the rkvid
    ''' '000005-01', under kategorie Hausverwaltung. The contract's betriebskosten_status supplies
    ''' the status shown.
    ''' </summary>
    <Fact>
    Public Sub OperatingCostsShowTheHouseManagerAndStatusAndRentAreasMustBeNumeric()
        db.DataSource.ExcecuteNonQuery("
INSERT INTO t_pm_doc (autoid, bezeichnung, typ, rkvid, laufzeitvon, laufzeitbis) VALUES (5, 'Lager', 'Mietvertrag', '000005-01', '2020-01-01', '2099-12-31');
INSERT INTO t_pm_vertrag (vertragsid, betriebskosten_status) VALUES (5, 'Beeinsprucht');
INSERT INTO T_OBJEKT_VERANTWORTLICHE (rkvid, kategorie, ident, str, plz, ort, klappe) VALUES ('000005', 'Hausverwaltung', 'HV Nord', 'Weg 1', '4020', 'Linz', '123');")
        Using dis As New ModalDismisser()
            Dim main = StartVertragMain(1)
            Dim detail = OpenContract(main, 5)
            ' Postcode and town appear joined by one space ('4020 Linz'). klappe goes into the
            ' phone box and str into the address box.
            Assert.Equal({"HV Nord", "4020 Linz", "123", "Weg 1", "Beeinsprucht"},
                         {"tbKostenFirma", "tbKostenOrt", "tbKostenTelnr", "tbKostenAdresse", "cmbKostenStatus"}.Select(Function(n) Find(Of Control)(detail, n).Text))

            ' the rented area keeps the focus, marked, until it is a number or empty
            Dim flaeche = Find(Of TextBox)(detail, "tbMieteltMV")
            ' ErrorProvider1 is a non-public instance property of ucVertragDetail, so it is read
            ' through reflection.
            Dim fehler = CType(GetType(ucVertragDetail).GetProperty("ErrorProvider1", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(detail), ErrorProvider)
            ' Each call sets the text and raises Validating through Control's protected
            ' OnValidating. It returns whether the event was cancelled and the current error text,
            ' joined by '|'; Boolean & String yields 'True' or 'False'.
            Dim pruefen = Function(text As String)
                              flaeche.Text = text
                              Dim e As New ComponentModel.CancelEventArgs()
                              GetType(Control).GetMethod("OnValidating", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(flaeche, {e})
                              Return e.Cancel & "|" & fehler.GetError(flaeche)
                          End Function
            ' 'zwölf' is refused with the message. '12,5' and an empty box then pass with an empty
            ' error, so the mark is removed once the text is acceptable.
            Assert.Equal({"True|Mietfläche muss numerisch sein", "False|", "False|"}, {pruefen("zwölf"), pruefen("12,5"), pruefen("")})
            Assert.Empty(dis.Messages)
            main.ContainerForm.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Contract 4 is seeded, and a temporary folder holds one source file, Plan.txt, whose text
    ''' 'Plan' is checked in every stored copy.
    ''' </summary>
    <Fact>
    Public Sub ThePlanAndOperatingCostAndInsuranceLinksAddFilesUnderTheirCategoryAndKey()
        db.DataSource.ExcecuteNonQuery("
INSERT INTO t_pm_doc (autoid, bezeichnung, typ, rkvid, laufzeitvon, laufzeitbis) VALUES (4, 'Halle', 'Mietvertrag', '000004-01', '2020-01-01', '2099-12-31');
INSERT INTO t_pm_vertrag (vertragsid, az) VALUES (4, 'AZ-4');")
        Dim ordner = IO.Path.Combine(IO.Path.GetTempPath(), "garlaren_" & Guid.NewGuid().ToString("N"))
        Dim datei = IO.Path.Combine(ordner, "Plan.txt")
        IO.Directory.CreateDirectory(ordner)
        IO.File.WriteAllText(datei, "Plan")
        ' The document server path is read from this environment variable. It points into the
        ' temporary folder so stored files land there, and the Finally block clears it.
        Environment.SetEnvironmentVariable("RKVView.Documents.DocServerPath", IO.Path.Combine(ordner, "server"))
        Try
            ' FDocAddsFile makes each FDoc add Plan.txt once and answers the file dialogs with
            ' that path.
            Using dis As New ModalDismisser With {.OnDialog = FDocAddsFile(datei)}
                Dim main = StartVertragMain(1)
                Dim detail = OpenContract(main, 4)
                ' LinkLabel1/LinkLabel4 (operating costs, one shown per policy) and LinkLabel3 (insurance).
                For Each name In {"LinkLabel1", "LinkLabel4", "LinkLabel3"}
                    Dim link = Find(Of LinkLabel)(detail, name)
                    ' Each link's tab page is found through its parents and selected, so the link
                    ' is on the shown page when clicked.
                    Dim tab As Control = link
                    While Not TypeOf tab Is TabPage
                        tab = tab.Parent
                    End While
                    Find(Of TabControl)(detail, "TaBControl1").SelectedTab = CType(tab, TabPage)
                    ' LinkLabel has no PerformClick, so the protected OnLinkClicked is invoked
                    ' with the first link area, raising LinkClicked as a click does. DoEvents then
                    ' lets the posted add and its dialogs run.
                    GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                        Invoke(link, {New LinkLabelLinkClickedEventArgs(link.Links(0))})
                    Application.DoEvents()
                Next

                Assert.Empty(dis.Messages)
                ' One row has categoryid and wid both equal to the Plan attachment value, with the
                ' rkvid '000004-01' as key. The other two carry key 4, the contract id, under
                ' categories 1351 and 1352 with wid 1. The expected order puts the Plan row first.
                Dim rows = db.DataSource.RunQuery("select categoryid, wid, key_value, path from t_doc_ext order by categoryid").Rows.Cast(Of DataRow)()
                Assert.Equal({$"{CInt(TORTERIO.BLL.DRARALIO.eDocAttachment.Plan)} {CInt(TORTERIO.BLL.DRARALIO.eDocAttachment.Plan)} 000004-01", "1351 1 4", "1352 1 4"},
                             rows.Select(Function(r) $"{r(0)} {r(1)} {r(2)}"))
                ' Every row's path must lead to a readable copy holding 'Plan'.
                Assert.All(rows, Sub(r) Assert.Equal("Plan", IO.File.ReadAllText(r("path").ToString())))
                main.ContainerForm.Close()
            End Using
        Finally
            ' Cleanup runs even when an assertion fails: the variable is cleared and the folder,
            ' with its server subfolder, is deleted recursively.
            Environment.SetEnvironmentVariable("RKVView.Documents.DocServerPath", Nothing)
            IO.Directory.Delete(ordner, True)
        End Try
    End Sub

    ''' <summary>
    ''' Contract 6 stores index 2022 with adjustment in April 2024 and contract 7 has no zusatz row.
    ''' Contract 12 has index settings and review month 5 but no adjustment month.
    ''' </summary>
    <Fact>
    Public Sub AContractWithoutIndexOpenedAfterOneWithIndexShowsNoIndex()
        db.DataSource.ExcecuteNonQuery("
INSERT INTO T_PM_DOC_INDEX_VALUES (index_uid, index_basisjahr, index_jahr, index_monat, index_value) VALUES
  ('981f8b90-b86b-454b-ad69-74573c478ab9', '2010', 2011, 1, 100), ('981f8b90-b86b-454b-ad69-74573c478ab9', '2022', 2023, 1, 100);
INSERT INTO t_pm_doc (autoid, bezeichnung, typ, rkvid, laufzeitvon, laufzeitbis) VALUES
  (6, 'Büro', 'Mietvertrag', '000006-01', '2020-01-01', '2099-12-31'), (7, 'Halle', 'Mietvertrag', '000007-01', '2020-01-01', '2099-12-31');
INSERT INTO t_pm_vertrag (vertragsid) VALUES (6), (7);
INSERT INTO t_pm_doc_zusatz (vertragsid, index, anpassungsjahr, anpassungsmonat) VALUES (6, '2022', 2024, 4);
INSERT INTO t_pm_doc (autoid, bezeichnung, typ, rkvid, laufzeitvon, laufzeitbis) VALUES (12, 'Garage', 'Mietvertrag', '000012-01', '2020-01-01', '2099-12-31');
INSERT INTO t_pm_vertrag (vertragsid) VALUES (12);
INSERT INTO t_pm_doc_zusatz (vertragsid, index, steigerung, anpassungsjahr, monatueberpruefung) VALUES (12, '2022', '3', 2024, 5);")
        Using dis As New ModalDismisser()
            Dim main = StartVertragMain(1)
            ' Only the panel from this first open is kept. The later asserts read it, so they
            ' check that opening another contract refills the same panel.
            Dim detail = OpenContract(main, 6)
            Assert.Equal("2022", CStr(Find(Of ComboBox)(detail, "cbIndex").SelectedValue))
            OpenContract(main, 7)

            Assert.Empty(dis.Messages)
            ' After contract 7 loads, none of contract 6's index is left: no item is selected and
            ' the year is reset to 1950.
            Assert.Equal(-1, Find(Of ComboBox)(detail, "cbIndex").SelectedIndex)
            Assert.Equal(1950D, Find(Of NumericUpDown)(detail, "nUpDownJahr").Value)
            ' without an adjustment month the fields after it still load
            OpenContract(main, 12)
            Assert.Empty(dis.Messages)
            ' Although anpassungsmonat is NULL for contract 12, loading goes on to the review
            ' month, which shows 5.
            Assert.Equal(5D, Find(Of NumericUpDown)(detail, "nUpDownMonatUeberpruefung").Value)
            main.ContainerForm.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Contract 8 is seeded along with an extra price type, 'Reinigung', inserted directly into
    ''' T_PM_PREISTYP, so a custom row exists without the add dialog.
    ''' </summary>
    <Fact>
    Public Sub TheBaseMonthAndThePriceHistoryRowsLieInsideTheirPanels()
        db.DataSource.ExcecuteNonQuery("
INSERT INTO t_pm_doc (autoid, bezeichnung, typ, rkvid, laufzeitvon, laufzeitbis) VALUES (8, 'Keller', 'Mietvertrag', '000008-01', '2020-01-01', '2099-12-31');
INSERT INTO t_pm_vertrag (vertragsid) VALUES (8);
INSERT INTO T_PM_PREISTYP VALUES ('11111111-1111-1111-1111-111111111111', 'Reinigung', 1);")
        Using New ModalDismisser()
            Dim main = StartVertragMain(1)
            Dim detail = OpenContract(main, 8)
            ' Asserts that a control's bounds lie inside its parent's client area; the name and
            ' bounds form the failure message.
            Dim innen = Sub(c As Control) Assert.True(c.Parent.ClientRectangle.Contains(c.Bounds), c.Name & " " & c.Bounds.ToString())
            ShowTab(detail, "TabMieteZusatz")
            innen(Find(Of NumericUpDown)(detail, "nUpDownMonat"))
            ShowTab(detail, "TabBetriebskosten")
            Dim heiz = Find(Of ucPreishistorie)(detail, "ucPreis" & PM_PreisTypID.Heizkosten.ToString("N"))
            innen(heiz)
            ' the remark box lies beside the history button, not over it
            Assert.True(Find(Of TextBox)(heiz, "tbAnmerkung").Left >= Find(Of Button)(heiz, "btnPreishistorie").Right)
            Dim eigene = Find(Of TableLayoutPanel)(detail, "tlpCustomPreishistorien")
            Dim titel = eigene.Controls.OfType(Of Label)().Single(Function(l) l.Text = "Reinigung")
            ' The title label's top must lie above the bottom of the control in column 1 of its
            ' row, so the title is not pushed below the row it names.
            Assert.True(titel.Top < eigene.GetControlFromPosition(1, eigene.GetRow(titel)).Bottom)
            main.ContainerForm.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Contract 9 has one closed price, 80, valid from 1 Jan 2023 to 31 Dec 2023.
    ''' </summary>
    <Fact>
    Public Sub APriceHistoryIsSavedAsTheUserLeftTheGrid()
        db.DataSource.ExcecuteNonQuery("
INSERT INTO t_pm_doc (autoid, bezeichnung, typ, rkvid, laufzeitvon, laufzeitbis) VALUES (9, 'Depot', 'Mietvertrag', '000009-01', '2020-01-01', '2099-12-31');
INSERT INTO t_pm_vertrag (vertragsid) VALUES (9);
INSERT INTO T_PM_PREISHISTORIE (vertragsid, preistypid, preis, preisvon, preisbis) VALUES (9, '6C8FB599-F942-4B8E-873D-77B835B45715', 80, '2023-01-01', '2023-12-31');")
        ' Set inside the dialog handler while the form is still open, so the database is read
        ' straight after the first save.
        Dim bisLeer As Boolean
        Using dis As New ModalDismisser With {.Answer = DialogResult.Yes}
            dis.OnDialog = Sub(f)
                               ' "gültig bis" emptied, then a remark typed into the same row and Speichern clicked
                               Dim dg = Find(Of DataGridView)(f, "dgPreishistorie")
                               ' Each cell is put into edit mode and its editor text changed
                               ' without ending the edit, so both changes are still uncommitted
                               ' when save is clicked.
                               For Each zelle In {({"colBis", ""}), ({"colAnmerkung", "neu verhandelt"})}
                                   dg.CurrentCell = dg.Rows(0).Cells(zelle(0))
                                   dg.BeginEdit(True)
                                   dg.EditingControl.Text = zelle(1)
                               Next
                               Dim save = Find(Of Button)(f, "cmdSave")
                               ' Focus moves to the button before PerformClick, as a user's click
                               ' would take it from the grid.
                               save.Focus()
                               save.PerformClick()
                               bisLeer = IsDBNull(db.Scalar("select preisbis from T_PM_PREISHISTORIE where vertragsid = 9"))
                               ' an edit left unsaved before an entry is added is saved, not dropped
                               dg.Rows(0).Cells("colAnmerkung").Value = "zweite Runde"
                               Find(Of TextBox)(f, "tbPreis").Text = "95"
                               Find(Of Button)(f, "cmdAdd").PerformClick()
                               f.Close()
                           End Sub
            Dim main = StartVertragMain(1)
            Dim detail = OpenContract(main, 9)
            ShowTab(detail, "TabBetriebskosten")
            Dim preis = Find(Of Button)(Find(Of ucPreishistorie)(detail, "ucPreis" & PM_PreisTypID.Heizkosten.ToString("N")), "btnPreishistorie")
            preis.PerformClick()

            ' Exactly two success messages are expected across the save and the add.
            Assert.Equal({"Speichern erfolgreich", "Speichern erfolgreich"}, dis.Messages)
            Assert.True(bisLeer)
            ' The 80 row kept the second remark, while its end date was emptied by the first save.
            Assert.Equal("zweite Runde", db.Scalar("select anmerkung from T_PM_PREISHISTORIE where vertragsid = 9 and preis = 80"))
            ' a delete alone tells the caller that the history changed
            Dim ergebnis = DialogResult.None
            ' Replacing OnDialog makes the second opening of the history answer differently. Any
            ' other form gets Yes and returns at once, since both statements after Then belong to
            ' the single-line If.
            dis.OnDialog = Sub(f)
                               If TypeOf f IsNot FPreishistorie Then f.DialogResult = DialogResult.Yes : Return
                               Dim dg = Find(Of DataGridView)(f, "dgPreishistorie")
                               ' The delete cell of the row worth 95 is clicked through
                               ' OnCellContentClick, and nothing else changes before closing.
                               ClickCell(dg, dg.Rows.Cast(Of DataGridViewRow)().First(Function(r) CDbl(r.Cells("colWert").Value) = 95).Index, "colDelete")
                               f.Close()
                               ergebnis = f.DialogResult
                           End Sub
            preis.PerformClick()
            ' A history closed after only a delete must still report OK, and one row, the 80
            ' entry, remains.
            Assert.Equal(DialogResult.OK, ergebnis)
            Assert.Equal(1L, CLng(db.Scalar("select count(*) from T_PM_PREISHISTORIE where vertragsid = 9")))
            main.ContainerForm.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Contract 10 starts with no operating-cost status, date or remark. Each of three changes must
    ''' enable cmdSave and be saved on its own.
    ''' </summary>
    <Fact>
    Public Sub OperatingCostStatusDateAndRemarkAloneCanBeSaved()
        db.DataSource.ExcecuteNonQuery("
INSERT INTO t_pm_doc (autoid, bezeichnung, typ, rkvid, laufzeitvon, laufzeitbis) VALUES (10, 'Werkstatt', 'Mietvertrag', '000010-01', '2020-01-01', '2099-12-31');
INSERT INTO t_pm_vertrag (vertragsid) VALUES (10);")
        Using dis As New ModalDismisser()
            Dim main = StartVertragMain(1)
            Dim detail = OpenContract(main, 10)
            Dim cmdSave = Find(Of Button)(detail, "cmdSave")
            Dim datum = Find(Of DateTimePicker)(detail, "dtpBetriebskostenDatum")
            For Each aendern As Action In {Sub()
                                               Dim status = Find(Of ComboBox)(detail, "cmbKostenStatus")
                                               status.SelectedIndex = status.FindStringExact("Erledigt")
                                           End Sub,
                                           Sub()
                                               datum.Checked = True
                                               datum.Value = #3/1/2025#
                                           End Sub,
                                           Sub() Find(Of TextBox)(detail, "tbBetreibskostenAnmerkung").Text = "abgerechnet"}
                ' Reopening reloads the saved state, so cmdSave starts disabled before each change
                ' and each change is tested alone.
                OpenContract(main, 10)
                ShowTab(detail, "TabBetriebskosten")
                Assert.False(cmdSave.Enabled)
                aendern()
                Assert.True(cmdSave.Enabled)
                cmdSave.PerformClick()
                Application.DoEvents()
            Next

            Dim row = db.DataSource.RunQuery("select betriebskosten_status, betriebskostendatum, betriebskostenanmerkung from t_pm_vertrag where vertragsid = 10").Rows(0)
            ' All three values are stored, so each save kept what the earlier ones wrote; the date
            ' is compared as yyyy-MM-dd.
            Assert.Equal({"Erledigt", "2025-03-01", "abgerechnet"}, {row(0).ToString(), CDate(row(1)).ToString("yyyy-MM-dd"), row(2).ToString()})
            main.ContainerForm.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Index base 2030 has 100 for January 2030, NULL for February 2031 and 100 for January 2032;
    ''' contract 11 has a net value of 1000.
    ''' </summary>
    <Fact>
    Public Sub TheIndexCalculationForAMonthWithoutValueShowsNoBaseIndexAndStoresNoThresholds()
        db.DataSource.ExcecuteNonQuery("
INSERT INTO T_PM_DOC_INDEX_VALUES (index_uid, index_basisjahr, index_jahr, index_monat, index_value) VALUES
  ('981f8b90-b86b-454b-ad69-74573c478ab9', '2030', 2030, 1, 100), ('981f8b90-b86b-454b-ad69-74573c478ab9', '2030', 2031, 2, NULL), ('981f8b90-b86b-454b-ad69-74573c478ab9', '2030', 2032, 1, 100);
INSERT INTO t_pm_doc (autoid, bezeichnung, typ, rkvid, laufzeitvon, laufzeitbis, auftragswert, auftragswertnetto) VALUES (11, 'Archiv', 'Mietvertrag', '000011-01', '2020-01-01', '2099-12-31', 1200, 1000);
INSERT INTO t_pm_vertrag (vertragsid) VALUES (11);")
        Using dis As New ModalDismisser()
            Dim main = StartVertragMain(1)
            Dim detail = OpenContract(main, 11)
            ShowTab(detail, "TabMieteZusatz")
            Find(Of ComboBox)(detail, "cbIndex").SelectedValue = "2030"
            Find(Of NumericUpDown)(detail, "NumUpdSteigerung").Value = 5
            Find(Of NumericUpDown)(detail, "nUpDownJahr").Value = 2032
            Find(Of NumericUpDown)(detail, "nUpDownMonat").Value = 1
            Find(Of Button)(detail, "cmdBerechnung").PerformClick()
            ' A month with a value first yields thresholds 95 and 105, from 100 and the 5 percent
            ' step.
            Assert.Equal("Schwellenwert - 95    Schwellenwert + 105", Find(Of Label)(detail, "lbSchwellenwerte").Text)
            ' February 2031 holds a NULL value, and recalculating with it must clear those
            ' thresholds.
            Find(Of NumericUpDown)(detail, "nUpDownJahr").Value = 2031
            Find(Of NumericUpDown)(detail, "nUpDownMonat").Value = 2
            Find(Of Button)(detail, "cmdBerechnung").PerformClick()

            ' The NULL value shows as a base index of 0, and the threshold label reports no valid
            ' value.
            Assert.StartsWith("Basisindex: 0 ", Find(Of Label)(detail, "lbIndexWerte").Text)
            Assert.Equal("kein gültiger Wert", Find(Of Label)(detail, "lbSchwellenwerte").Text)
            Find(Of Button)(detail, "cmdSave").PerformClick()
            Application.DoEvents()
            ' Only the success message appears; the missing value raises no other message on save.
            Assert.Equal({"Speicherung erfolgreich. "}, dis.Messages)
            Dim z = db.DataSource.RunQuery("select schwellenwertminus, schwellenwertplus from t_pm_doc_zusatz where vertragsid = 11").Rows(0)
            ' Both thresholds are stored as 0, not the 95 and 105 from the first calculation.
            Assert.Equal({0.0, 0.0}, {CDbl(z(0)), CDbl(z(1))})
            main.ContainerForm.Close()
        End Using
    End Sub

End Class
