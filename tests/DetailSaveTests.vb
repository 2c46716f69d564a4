Imports GarlaRen

''' <summary>Editing a contract in the detail panel and saving it with cmdSave (VertragMain started as the host starts it).</summary>
Public Class DetailSaveTests
    Implements IClassFixture(Of DatabaseFixture)

    Private ReadOnly db As DatabaseFixture

    Public Sub New(fixture As DatabaseFixture)
        db = fixture
    End Sub

    <Fact>
    Public Sub TypingEnablesSaveAndSaveWritesTheFieldsAndReloadsTheList()
        ' The contract carries a zuschlag date for the unchecked picker to clear, and one Auflage
        ' with autoid 5, an email and a future reminder. A pruefkz row gives the combo box the
        ' value 'G'.
        db.DataSource.ExcecuteNonQuery("
INSERT INTO t_pm_doc (autoid, bezeichnung, typ, rkvid, laufzeitvon, laufzeitbis, zuschlag, auftragswert, auftragswertnetto, bemerkung) VALUES
  (1, 'Reinigung', 'Dienstleistung', '000001-01', '2020-01-01', '2099-12-31', '2019-12-01', 1200, 1000, 'alt');
INSERT INTO t_pm_vertrag (vertragsid, az) VALUES (1, 'AZ-1');
INSERT INTO T_PM_VERTRAG_AUFTRAG (autoid, vertragsid, auftrag, email, erinnerung, auflagentyp) VALUES (5, 1, 'Fenster reinigen', 'a@example.org', '2030-03-01', 2);
INSERT INTO t_pm_pruefkz VALUES ('G', 'Geprüft');")
        Using dis As New ModalDismisser()
            Dim main = StartVertragMain(1)
            Dim detail = OpenContract(main)
            Dim cmdSave = Find(Of Button)(detail, "cmdSave")
            ' A freshly opened contract has no changes, so saving starts disabled.
            Assert.False(cmdSave.Enabled)

            Find(Of ComboBox)(detail, "cbBezeichnung").Text = "Reinigung neu"
            ' One edit is enough to enable saving.
            Assert.True(cmdSave.Enabled)
            ' The data tab's name box and its overview twin mirror each other, as the AZ boxes do
            ' next.
            Assert.Equal("Reinigung neu", Find(Of ComboBox)(detail, "cbBezeichnungUebersicht").Text)
            Find(Of TextBox)(detail, "tbAZ").Text = "AZ-neu"
            Assert.Equal("AZ-neu", Find(Of TextBox)(detail, "tbAZUebersicht").Text)
            Find(Of TextBox)(detail, "tbBemerkung").Text = "neu"
            Find(Of TextBox)(detail, "tbAuftragswert").Text = "1500"
            ' An unchecked picker must be stored as null, as checked below.
            Find(Of DateTimePicker)(detail, "dtpZuschlag").Checked = False
            Find(Of ComboBox)(detail, "cbVertragsPruefKennzeichen").SelectedValue = "G"
            Dim auflagen = Find(Of DataGridView)(detail, "dgAuftraege")
            auflagen.Rows(0).Cells("colAuftrag").Value = "Fenster und Türen reinigen"
            ' Commits the cell edit to the bound row, so the save sees the new Auflage text rather
            ' than a pending edit.
            auflagen.BindingContext(auflagen.DataSource).EndCurrentEdit()
            cmdSave.PerformClick()
            ' Lets queued window messages run before the results are read.
            Application.DoEvents()

            ' Exactly one message was shown, and it is the success text with its trailing space.
            Assert.Equal({"Speicherung erfolgreich. "}, dis.Messages)
            Dim row = db.DataSource.RunQuery("select d.bezeichnung, d.bemerkung, d.auftragswert, d.zuschlag, d.laufzeitbis, v.az, v.pruefkz from t_pm_doc d join t_pm_vertrag v on v.vertragsid = d.autoid").Rows(0)
            Assert.Equal("Reinigung neu", row("bezeichnung"))
            Assert.Equal("neu", row("bemerkung"))
            ' auftragswert comes back as a Double.
            Assert.Equal(1500.0, row("auftragswert"))
            Assert.True(IsDBNull(row("zuschlag")))
            ' A field left untouched keeps its stored date through the save.
            Assert.Equal(#12/31/2099#, row("laufzeitbis"))
            Assert.Equal("AZ-neu", row("az"))
            Assert.Equal("G", row("pruefkz"))
            Assert.Equal("Fenster und Türen reinigen", db.DataSource.RunQuery("select auftrag from T_PM_VERTRAG_AUFTRAG").Rows(0)(0))
            ' The reminder for the Auflage is keyed by its autoid '5', and aborted must be null.
            ' Single demands exactly one live reminder, so the save must not add a duplicate.
            Dim reminder = db.DataSource.RunQuery("select param from T_PM_EVENTS where modul = 'ProzessDokumente' and art = 'Auflagen' and event_key = '5' and aborted is null")
            Assert.Contains("a@example.org", reminder.Rows.Cast(Of DataRow)().Single()(0).ToString())
            ' After a successful save the main list reloads and shows the new name.
            Assert.Equal("Reinigung neu", Own(Of DataGridView)(main, "dgVertrag").Rows(0).Cells("colBezeichnung").Value)
            ' Success clears the change state.
            Assert.False(cmdSave.Enabled)
            main.ContainerForm.Close()
        End Using
    End Sub

End Class

''' <summary>With the NettoBrutto policy a contract is saved only with gross and net amounts above 0.</summary>
Public Class DetailSaveRuleTests
    Implements IClassFixture(Of DatabaseFixture)

    Private ReadOnly db As DatabaseFixture

    Public Sub New(fixture As DatabaseFixture)
        db = fixture
    End Sub

    <Fact>
    Public Sub WithoutANetAmountNothingIsSaved()
        ' Group 1 receives the NettoBrutto policy with read and write rights. The contract has
        ' both amounts, so only the emptied net amount breaks the rule.
        db.DataSource.ExcecuteNonQuery("
INSERT INTO sec_policy (groupid, policyname, allowread, allowwrite, grouplevel) VALUES (1, 'ProzessDokumenteNettoBrutto', 1, 1, 10);
INSERT INTO t_pm_doc (autoid, bezeichnung, typ, rkvid, laufzeitvon, laufzeitbis, auftragswert, auftragswertnetto) VALUES
  (1, 'Reinigung', 'Dienstleistung', '000001-01', '2020-01-01', '2099-12-31', 1200, 1000);
INSERT INTO t_pm_vertrag (vertragsid, az) VALUES (1, 'AZ-1');")
        Using dis As New ModalDismisser()
            Dim main = StartVertragMain(1)
            Dim detail = OpenContract(main)
            detail.Controls.Find("tbAZ", True).Single().Text = "AZ-neu"
            detail.Controls.Find("tbAuftragswertNetto", True).Single().Text = ""
            Dim cmdSave = detail.Controls.Find("cmdSave", True).OfType(Of Button)().Single()
            cmdSave.PerformClick()
            Application.DoEvents()

            ' The refusal is the only message.
            Assert.Contains("Netto- und Bruttoauftragswert", dis.Messages.Single())
            ' Even the AZ edit is not written: the rule stops the whole save.
            Assert.Equal("AZ-1", db.DataSource.RunQuery("select az from t_pm_vertrag").Rows(0)(0))
            ' Saving stays enabled so the typed values can be fixed and saved again.
            Assert.True(cmdSave.Enabled)
            main.ContainerForm.Close()
        End Using
    End Sub

End Class

''' <summary>Under Mono, typing in the overview's boxes whose lists the data tab's twins share.</summary>
Public Class DetailOverviewTests
    Implements IClassFixture(Of DatabaseFixture)

    Private ReadOnly db As DatabaseFixture

    Public Sub New(fixture As DatabaseFixture)
        db = fixture
    End Sub

    <Fact>
    Public Sub TextTypedInTheOverviewStaysInBothBoxesAndIsSaved()
        ' Two contracts give each shared list more than one entry.
        db.DataSource.ExcecuteNonQuery("
INSERT INTO t_pm_doc (autoid, bezeichnung, typ, rkvid, laufzeitvon, laufzeitbis, auftragswert, auftragswertnetto) VALUES
  (11, 'Reinigung', 'Reinigung', '000001-01', '2020-01-01', '2099-12-31', 1200, 1000), (12, 'Halle', 'Miete', '000001-01', '2020-01-01', '2099-12-31', 600, 500);
INSERT INTO t_pm_vertrag (vertragsid, vertragsart, leistungsempfaenger) VALUES (11, 'B', 'Schule'), (12, 'A', 'Amtshaus');")
        Using dis As New ModalDismisser()
            Dim main = StartVertragMain(1)
            Dim detail = OpenContract(main, 11)
            ' each box's list is shared with its twin on the data tab; the contract's value is not the first entry
            Dim namen = {"cbTyp", "cbBezeichnung", "cbVertragsart", "cbLeistungsempfaenger"}
            For Each name In namen
                ' Appends to whatever each overview box already shows.
                Find(Of ComboBox)(detail, name & "Uebersicht").Text &= "X"
            Next
            ' The appended text survives in the overview box even though its list is shared with
            ' another box.
            Assert.Equal({"ReinigungX", "ReinigungX", "BX", "SchuleX"}, namen.Select(Function(n) Find(Of ComboBox)(detail, n & "Uebersicht").Text))
            ' The twin box on the data tab takes over the same text.
            Assert.Equal({"ReinigungX", "ReinigungX", "BX", "SchuleX"}, namen.Select(Function(n) Find(Of ComboBox)(detail, n).Text))
            Find(Of Button)(detail, "cmdSave").PerformClick()
            Application.DoEvents()

            Dim row = db.DataSource.RunQuery("select d.typ, d.bezeichnung, v.vertragsart, v.leistungsempfaenger from t_pm_doc d join t_pm_vertrag v on v.vertragsid = d.autoid where d.autoid = 11").Rows(0)
            ' All four saved values are strings, so the row's ItemArray compares directly with the
            ' expected array.
            Assert.Equal({"ReinigungX", "ReinigungX", "BX", "SchuleX"}, row.ItemArray)
            main.ContainerForm.Close()
        End Using
    End Sub

End Class

''' <summary>A change to one saved field alone, of each kind of control, enables Speichern and is stored.</summary>
Public Class DetailChangeTests
    Implements IClassFixture(Of DatabaseFixture)

    Private ReadOnly db As DatabaseFixture

    Public Sub New(fixture As DatabaseFixture)
        db = fixture
    End Sub

    <Fact>
    Public Sub AChangeToOneFieldOfEachKindAloneEnablesSaveAndIsStored()
        ' No t_pm_doc_zusatz row is seeded, yet the final query inner-joins it, so the saves must
        ' leave one behind.
        db.DataSource.ExcecuteNonQuery("
INSERT INTO t_pm_doc (autoid, bezeichnung, typ, rkvid, laufzeitvon, laufzeitbis, auftragswert, auftragswertnetto) VALUES (1, 'Büro', 'Mietvertrag', '000001-01', '2020-01-01', '2099-12-31', 1200, 1000);
INSERT INTO t_pm_vertrag (vertragsid) VALUES (1);")
        Using dis As New ModalDismisser()
            Dim main = StartVertragMain(1)
            Dim detail = OpenContract(main, 1)
            Dim cmdSave = Find(Of Button)(detail, "cmdSave")
            ' Each action changes one field through a different control kind; the saves add up, so
            ' the final row shows all six.
            For Each aendern As Action In {Sub() Find(Of TextBox)(detail, "tbBemerkung").Text = "x1",
                                           Sub() Find(Of ComboBox)(detail, "cbVertragsbereich").Text = "Hochbau",
                                           Sub() Find(Of ComboBox)(detail, "cbgeKuendigtZum").SelectedItem = "Quartalsende",
                                           Sub() Find(Of CheckBox)(detail, "chkUeberpruefung").Checked = True,
                                           Sub()
                                               Dim erinnerung = Find(Of DateTimePicker)(detail, "dtpErinnerung")
                                               erinnerung.Checked = True
                                               ' Checking the picker alone does not set a date; the
                                               ' explicit value is what the final query reads back
                                               ' as 2031-03-01.
                                               erinnerung.Value = #3/1/2031#
                                           End Sub,
                                           Sub() Find(Of NumericUpDown)(detail, "NumUpdSteigerung").Value = 4}
                ' Reopening reloads the contract after the previous save, so each change is
                ' measured from a clean state.
                OpenContract(main, 1)
                Assert.False(cmdSave.Enabled)
                aendern()
                Assert.True(cmdSave.Enabled)
                cmdSave.PerformClick()
                Application.DoEvents()
            Next

            Dim row = db.DataSource.RunQuery("select d.bemerkung, v.vertragsbereich, v.kuendigungwannzum, z.ueberpruefung, d.erinnerungsdatum, z.steigerung from t_pm_doc d join t_pm_vertrag v on v.vertragsid = d.autoid join t_pm_doc_zusatz z on z.vertragsid = d.autoid where d.autoid = 1").Rows(0)
            ' Every value is compared as text, so column types do not matter. A checked box is
            ' stored as "1".
            Assert.Equal({"x1", "Hochbau", "Quartalsende", "1", "2031-03-01", "4"}, {row(0).ToString(), row(1).ToString(), row(2).ToString(), row(3).ToString(), CDate(row(4)).ToString("yyyy-MM-dd"), row(5).ToString()})
            main.ContainerForm.Close()
        End Using
    End Sub

End Class
