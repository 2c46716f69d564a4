Imports GarlaRen

''' <summary>The detail panel (ucVertragDetail) of VertragMain, started as the host starts it: selecting a contract shows it on the tabs.</summary>
Public Class DetailStartTests
    Implements IClassFixture(Of DatabaseFixture)

    Private ReadOnly db As DatabaseFixture

    Public Sub New(fixture As DatabaseFixture)
        db = fixture
    End Sub

    ''' <summary>
    ''' Contract 1 has a firm with a contact, an option, an Auflage, an extra property and
    ''' documents. Contract 2 has a rent area and a zusatz row with an index and steigerung, plus
    ''' index values for that base year.
    ''' </summary>
    Private Sub Insert()
        db.DataSource.ExcecuteNonQuery("
INSERT INTO T_FMS_Person (PNR, IDENT, NAME) VALUES ('4711', 'MUSTER', 'Max Muster');
INSERT INTO T_LIEGENSCHAFT (LIEGID, Wirtschaftskoerper) VALUES (1, 'Amtshaus Linz'), (2, 'Bauhof Wels');
INSERT INTO T_FIRMENVERWALTUNG (autoid, firma, ort, plz, adresse, tel) VALUES (10, 'Reinigung GmbH', 'Linz', '4020', 'Hauptplatz 1', '0732 1');
INSERT INTO t_pm_ansprechpartner (firmenid, ansprechperson, email) VALUES (10, 'Frau Huber', 'huber@example.org');
INSERT INTO t_pm_doc (autoid, bezeichnung, typ, bearbeiter, rkvid, laufzeitvon, laufzeitbis, auftragswert, auftragswertnetto, bemerkung) VALUES
  (1, 'Reinigung Amtshaus', 'Dienstleistung', '4711;', '000001-01', '2020-01-01', '2099-12-31', 1200, 1000, 'jährlich prüfen'),
  (2, 'Miete Bauhof', 'Mietvertrag', '4711;', '000002-01', '2021-01-01', '2099-12-31', 600, 500, NULL);
INSERT INTO t_pm_vertrag (vertragsid, az, auftragnehmerid, mietflaechemv, verwabteilung) VALUES (1, 'AZ-1', 10, NULL, 'Hochbau'), (2, 'AZ-2', NULL, 120, NULL);
INSERT INTO t_pm_doc_zusatz (vertragsid, ort, index, steigerung, anpassungsjahr, anpassungsmonat) VALUES (2, 'Wels', '2015', '3%', 2020, 1);
INSERT INTO T_PM_DOC_INDEX_VALUES (index_uid, index_basisjahr, index_jahr, index_monat, index_value) VALUES
  ('981f8b90-b86b-454b-ad69-74573c478ab9', '2015', 2020, 1, 100), ('981f8b90-b86b-454b-ad69-74573c478ab9', '2015', 2024, 6, 120);
INSERT INTO t_pm_option (vertragsid, optionvon, optionbis) VALUES (1, '2030-01-01', '2031-12-31');
INSERT INTO T_PM_VERTRAG_AUFTRAG (vertragsid, auftrag, pnr, auflagentyp) VALUES (1, 'Fenster jährlich reinigen', '4711', 2);
INSERT INTO t_pm_vertrag_liegenschaft (vertragsid, liegid) VALUES (1, 2);
INSERT INTO t_doc_ext (docid, bezeichnung, key_value, categoryid, wid, datum_vertrag) VALUES
  (1, 'Angebot', 'PMDoc-1', 1350, 10, '2019-12-01'), (2, 'Lageplan', '000001-01', 1350, 10, NULL), (3, 'Vertrag', 'PMDoc-1', 1360, 11, '2020-01-01');
INSERT INTO t_pm_doc_zuw (docid, vertragsid, categoryid, wid) VALUES (2, 1, 1350, 10);
INSERT INTO T_KONTO (bereich, subbereich, elementname, unterscheidung, wert) VALUES ('Prozessdokumente', 'Versicherungsevidenz', 'Praemie', 1, 250);")
    End Sub

    ''' <summary>VertragMain as the host starts it, on the contracts of Insert.</summary>
    Private Function Start() As VertragMain
        ' The class fixture's database is shared by every test in this class, so the rows are
        ' seeded only once.
        If CInt(db.Scalar("select count(*) from t_pm_doc")) = 0 Then Insert()
        Return StartVertragMain(1)
    End Function

    <Fact>
    Public Sub SelectingAContractShowsItOnTheDetailTabs()
        Using dis As New ModalDismisser()
            Dim main = Start()
            Dim detail = OpenContract(main, 1)
            Assert.Equal("AZ-1", Find(Of TextBox)(detail, "tbAZ").Text)
            ' bearbeiter '4711;' is shown as the person's NAME followed by the semicolon.
            Assert.Equal("Max Muster;", Find(Of TextBox)(detail, "txtBearbeiter").Text)
            Assert.Equal("jährlich prüfen", Find(Of TextBox)(detail, "tbBemerkung").Text)
            Assert.Equal("Reinigung GmbH", Find(Of TextBox)(detail, "tbFirma").Text)
            Assert.Equal("Frau Huber", Find(Of DataGridView)(detail, "dgAnsprechpartner").Rows(0).Cells("colAnsprechperson").Value)
            ' Of the category 1350 documents, one is keyed PMDoc-1 and one is linked through
            ' t_pm_doc_zuw, giving 2; the category 1360 document gives "Verträge (1)".
            Assert.Equal("Dokumente (2)", Find(Of TabPage)(detail, "TabDokumente").Text)
            Assert.Equal("Verträge (1)", Find(Of TabPage)(detail, "TabVertraege").Text)
            Assert.Equal(1, Find(Of DataGridView)(detail, "dgOption").Rows.Count)
            Assert.Equal("Fenster jährlich reinigen", Find(Of DataGridView)(detail, "dgAuftraege").Rows(0).Cells("colAuftrag").Value)
            Assert.Equal("Bauhof Wels", Find(Of DataGridView)(detail, "dgZusLiegenschaft").Rows(0).Cells("colWirtschaftskoerper").Value)
            ' FormatNumber applies the current culture, so the expected text matches the decimal
            ' separator the panel uses.
            Assert.Equal(FormatNumber(250, 2), Find(Of TextBox)(detail, "tbPraemie").Text)
            Assert.Equal("Hochbau", Find(Of TextBox)(detail, "tbVerwaltendeAbt").Text)
            ' Contract 1 has no rent area and its rent page is removed.
            Assert.False(Find(Of TabControl)(detail, "TaBControl1").TabPages.ContainsKey("TabMiete"))

            OpenContract(main, 2)
            Assert.Equal("AZ-2", Find(Of TextBox)(detail, "tbAZ").Text)
            Assert.Equal("", Find(Of TextBox)(detail, "tbFirma").Text)
            Assert.Equal("120", Find(Of TextBox)(detail, "tbMieteltMV").Text)
            Assert.Equal("Wels", Find(Of TextBox)(detail, "tbOrtMiete").Text)
            Assert.Equal("2015", CStr(Find(Of ComboBox)(detail, "cbIndex").SelectedValue))
            Assert.Contains("Schwellenwert + 103", Find(Of Label)(detail, "lbSchwellenwerte").Text)
            Assert.True(Find(Of TabControl)(detail, "TaBControl1").TabPages.ContainsKey("TabMiete"))
            ' Contract 2 has no options, so contract 1's option row must not remain in the grid.
            Assert.Equal(0, Find(Of DataGridView)(detail, "dgOption").Rows.Count)
            ' Loading another contract does not count as a change.
            Assert.False(Find(Of Button)(detail, "cmdSave").Enabled)

            OpenContract(main, 1)
            Assert.Equal("Reinigung GmbH", Find(Of TextBox)(detail, "tbFirma").Text)
            ' Going back to contract 1 clears the rent field that contract 2 filled.
            Assert.Equal("", Find(Of TextBox)(detail, "tbOrtMiete").Text)
            ' Switching contracts shows no message at all.
            Assert.Empty(dis.Messages)
            main.ContainerForm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ReloadingWithUnsavedChangesAsksFirst()
        ' Answers No to any question, so unsaved changes are discarded.
        Using dis As New ModalDismisser() With {.Answer = DialogResult.No}
            Dim main = Start()
            ' The panel is used as loaded at start, without selecting a contract first.
            Dim detail = main.Controls.Find("ucVertragDetail", True).OfType(Of ucVertragDetail)().Single()
            Find(Of TextBox)(detail, "tbAZUebersicht").Text = "AZ-neu"
            Assert.True(Find(Of Button)(detail, "cmdSave").Enabled)
            ' PictureBox1 is the reload picture; with unsaved changes it asks before reloading.
            ClickControl(Own(Of PictureBox)(main, "PictureBox1"))
            Application.DoEvents()
            Assert.Contains("nicht gespeichert", dis.Messages.Single())
            ' After No, the reload discards the edit: saving is disabled again and tbAZ shows the
            ' stored value.
            Assert.False(Find(Of Button)(detail, "cmdSave").Enabled)
            Assert.Equal("AZ-1", Find(Of TextBox)(detail, "tbAZ").Text)
            main.ContainerForm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub AFailedSaveBeforeTheReloadKeepsTheTypedValues()
        ' Answers Yes, so the reload first tries to save.
        Using dis As New ModalDismisser() With {.Answer = DialogResult.Yes}
            Dim main = Start()
            Dim detail = OpenContract(main, 1)
            Find(Of TextBox)(detail, "tbAZUebersicht").Text = "AZ-neu"
            ' A non-numeric net amount makes that save fail.
            Find(Of TextBox)(detail, "tbAuftragswertNetto").Text = "abc"
            ClickControl(Own(Of PictureBox)(main, "PictureBox1"))
            Application.DoEvents()

            ' Last, because the question comes before the error text.
            Assert.StartsWith("Fehler beim Speichern", dis.Messages.Last())
            ' The typed value stays on screen and saving stays enabled, while the database keeps
            ' the old AZ.
            Assert.Equal("AZ-neu", Find(Of TextBox)(detail, "tbAZ").Text)
            Assert.True(Find(Of Button)(detail, "cmdSave").Enabled)
            Assert.Equal("AZ-1", db.Scalar("select az from t_pm_vertrag where vertragsid = 1"))
            main.ContainerForm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub SwitchingBetweenRentAndOtherContractsShowsOnlyTheSelectedPage()
        Using New ModalDismisser()
            Dim main = Start()
            Dim detail = OpenContract(main, 2)
            Dim tabs = Find(Of TabControl)(detail, "TaBControl1")
            Dim gezeigt As New List(Of String)
            ' the rent tab (removed for contract 1) selected, then a later tab
            For Each seite In {Find(Of TabPage)(detail, "TabMiete"), Find(Of TabPage)(detail, "TabBetriebskosten")}
                tabs.SelectedTab = seite
                For Each id In {1, 2}
                    OpenContract(main, id)
                    ' Exactly one page is visible, and it is the selected one.
                    Assert.Equal({tabs.SelectedTab}, tabs.TabPages.Cast(Of TabPage)().Where(Function(p) p.Visible))
                    gezeigt.Add(tabs.SelectedTab.Name)
                Next
            Next
            ' Contract 1 removes the rent page, so the selection falls back to tabUebersicht and
            ' stays there when contract 2 brings the rent page back. TabBetriebskosten exists for
            ' both contracts and stays selected.
            Assert.Equal({"tabUebersicht", "tabUebersicht", "TabBetriebskosten", "TabBetriebskosten"}, gezeigt)
            main.ContainerForm.Close()
        End Using
    End Sub

End Class
