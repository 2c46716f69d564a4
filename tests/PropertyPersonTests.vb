Imports System.Reflection
Imports GarlaRen

''' <summary>Property assignment, additional properties and persons in the detail panel.</summary>
Public Class PropertyPersonTests
    Implements IClassFixture(Of DatabaseFixture)

    Private ReadOnly db As DatabaseFixture

    Public Sub New(fixture As DatabaseFixture)
        db = fixture
    End Sub

    ''' <summary>
    ''' Resets the contract, property, person and editor tables and seeds two properties, each with
    ''' object '01', plus contract 1. Contract 1 has rkvid '1-01' and a recipient named after
    ''' property 1 and its object. Then it appends the test's own SQL, starts the view for the given
    ''' user and returns the opened panel, passing the view back through main.
    ''' </summary>
    Private Function Start(sql As String, ByRef main As VertragMain, Optional user As Integer = 1) As ucVertragDetail
        db.DataSource.ExcecuteNonQuery("DELETE FROM t_pm_vertrag_liegenschaft; DELETE FROM t_doc_ext; DELETE FROM t_pm_vertrag; DELETE FROM t_pm_doc_zusatz; DELETE FROM t_pm_doc; DELETE FROM T_OBJEKT; DELETE FROM T_LIEGENSCHAFT; DELETE FROM T_FMS_Person; DELETE FROM t_pm_bearbeiter;
INSERT INTO T_LIEGENSCHAFT (liegid, wirtschaftskoerper) VALUES (1, 'Amtshaus'), (2, 'Schule');
INSERT INTO T_OBJEKT (liegid, objid, objektbez) VALUES (1, '01', 'Hauptgebäude'), (2, '01', 'Turnsaal');
INSERT INTO t_pm_doc (autoid, bezeichnung, typ, rkvid, laufzeitvon, laufzeitbis) VALUES (1, 'Reinigung', 'Dienstleistung', '1-01', '2020-01-01', '2099-12-31');
INSERT INTO t_pm_vertrag (vertragsid, leistungsempfaenger) VALUES (1, 'Amtshaus, Hauptgebäude'); INSERT INTO t_pm_doc_zusatz (vertragsid) VALUES (1);" & sql)
        main = StartVertragMain(user)
        Return OpenContract(main)
    End Function

    <Fact>
    Public Sub PickingAPropertyAssignsItAndTheListShowsIt()
        Using dis As New ModalDismisser()
            Dim main As VertragMain = Nothing
            Dim detail = Start("", main)
            ' Filtering by "Schule" must leave exactly one row, and clicking its select cell makes
            ' the choice.
            dis.OnDialog = Sub(f)
                               Dim g = Find(Of DataGridView)(f, "dgLiegenschaft")
                               Find(Of TextBox)(f, "txtFilter").Text = "Schule"
                               Assert.Equal(1, g.Rows.Count)
                               ClickCell(g, 0, "colAuswahl")
                           End Sub
            Find(Of Button)(detail, "cmdLiegZuweisung").PerformClick()
            Application.DoEvents()

            ' The success text ends with a space.
            Assert.Equal({"Zuweisung erfolgreich. "}, dis.Messages)
            Dim row = db.DataSource.RunQuery("select d.rkvid, v.leistungsempfaenger from t_pm_doc d join t_pm_vertrag v on v.vertragsid = d.autoid").Rows(0)
            ' Picking property 2 rewrites rkvid as property id, dash, object id, and the recipient
            ' as property name, comma, object name.
            Assert.Equal("2-01", row("rkvid"))
            Assert.Equal("Schule, Turnsaal", row("leistungsempfaenger"))
            ' The contract list in the view must show the newly assigned property too.
            Assert.Equal("Schule", Own(Of DataGridView)(main, "dgVertrag").Rows(0).Cells("colLiegenschaftszuweisung").Value)
            Assert.Equal("Schule, Turnsaal", Find(Of ComboBox)(detail, "cbLeistungsempfaenger").Text)

            ' With the setting RKVView.Costumer = IMMO_STP the text is object type, property, street and house number.
            db.DataSource.ExcecuteNonQuery("UPDATE T_OBJEKT SET objekttyp = 'Sporthalle', strasse = 'Schulgasse', hausnr = '5' WHERE liegid = 2")
            ' Finally clears the variable even if the click throws, so the setting cannot leak
            ' into other tests.
            Environment.SetEnvironmentVariable("RKVView.Costumer", "IMMO_STP")
            Try
                Find(Of Button)(detail, "cmdLiegZuweisung").PerformClick()
                Application.DoEvents()
            Finally
                Environment.SetEnvironmentVariable("RKVView.Costumer", Nothing)
            End Try
            ' Street and house number are joined with no space in between.
            Assert.Equal("Sporthalle, Schule, Schulgasse5", db.DataSource.RunQuery("select leistungsempfaenger from t_pm_vertrag").Rows(0)(0))
            main.ContainerForm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub BelowGroupLevel100OnlyReadablePropertiesAreOffered()
        Using dis As New ModalDismisser()
            Dim main As VertragMain = Nothing
            ' User 2's group gets read and write on the policy with no key, with key '1' and with
            ' key '1-01', and nothing for property 2. ON CONFLICT DO NOTHING lets reruns against
            ' the shared fixture insert the same rows.
            Dim detail = Start("INSERT INTO sec_user VALUES (2, 'Sachbearbeiter') ON CONFLICT DO NOTHING; INSERT INTO sec_group VALUES (2, 'Lieg', '') ON CONFLICT DO NOTHING;
INSERT INTO sec_membership VALUES (2, 2) ON CONFLICT DO NOTHING; DELETE FROM sec_policy WHERE groupid = 2;
INSERT INTO sec_policy (groupid, policyname, projectkey, allowread, allowwrite, grouplevel) VALUES (2, 'ProzessDokumente', NULL, 1, 1, 200), (2, 'ProzessDokumente', '1', 1, 1, 200), (2, 'ProzessDokumente', '1-01', 1, 1, 200);", main, 2)
            Dim shown As New List(Of String)
            ' Only the offered property names are recorded; the picker is closed without a choice.
            dis.OnDialog = Sub(f)
                               shown.AddRange(Find(Of DataGridView)(f, "dgLiegenschaft").Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("colWirtschaftskoerper").Value)))
                               f.Close()
                           End Sub
            Find(Of Button)(detail, "cmdLiegZuweisung").PerformClick()
            Application.DoEvents()
            Assert.Equal({"Amtshaus"}, shown)
            main.ContainerForm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub RemovingTheAssignmentIsRefusedWhileTheContractHasDocuments()
        Using dis As New ModalDismisser()
            Dim main As VertragMain = Nothing
            ' A document keyed 'PMDoc-1' counts as still assigned, so removing the assignment must
            ' be refused.
            Dim detail = Start("INSERT INTO t_doc_ext (name, key_value, categoryid, wid) VALUES ('a.pdf', 'PMDoc-1', 1360, 11);", main)
            Find(Of Button)(detail, "cmdLiegDel").PerformClick()
            ' After the refusal, rkvid is unchanged.
            Assert.Equal("1-01", db.DataSource.RunQuery("select rkvid from t_pm_doc").Rows(0)(0))
            db.DataSource.ExcecuteNonQuery("DELETE FROM t_doc_ext")
            Find(Of Button)(detail, "cmdLiegDel").PerformClick()
            Application.DoEvents()

            Assert.Equal({"Es gibt noch Liegenschaftszuweisungen von Dokumenten/Verträgen", "Zuweisungen gelöscht"}, dis.Messages)
            Dim row = db.DataSource.RunQuery("select d.rkvid, v.leistungsempfaenger from t_pm_doc d join t_pm_vertrag v on v.vertragsid = d.autoid").Rows(0)
            ' Removing clears rkvid to null but sets the recipient to an empty string.
            Assert.True(IsDBNull(row("rkvid")))
            Assert.Equal("", row("leistungsempfaenger"))
            main.ContainerForm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub AdditionalPropertiesAreAddedAskedOnDuplicatesAndDeleted()
        Using dis As New ModalDismisser()
            Dim main As VertragMain = Nothing
            Dim detail = Start("", main)
            ShowTab(detail, "TabLiegzuw")
            ' Property 2 is chosen as an additional property.
            Find(Of ComboBox)(detail, "cmbZusaetzlicheLiegenschaft").SelectedValue = 2
            Dim add = Find(Of Button)(detail, "cmdAddLiegenschaft")
            add.PerformClick()
            ' Adding the same property again asks first, and answering No keeps a single row.
            dis.Answer = DialogResult.No
            add.PerformClick()
            Dim grid = Find(Of DataGridView)(detail, "dgZusLiegenschaft")
            Assert.Equal(1, grid.Rows.Count)
            Assert.Equal({"Dieser Eintrag wurde bereits hinzugefügt! Wollen Sie diesen Eintrag erneut zuweisen?"}, dis.Messages)

            ' The search dialog has a single grid; its first row is selected and confirmed with
            ' OK.
            dis.OnDialog = Sub(f)
                               Dim g = f.Controls.OfType(Of DataGridView)().Single()
                               g.Rows(0).Selected = True
                               f.DialogResult = DialogResult.OK
                           End Sub
            Find(Of Button)(detail, "cmdSearchLiegenschaft").PerformClick()
            Application.DoEvents()
            ' The row picked in the search is expected to be property 1, so the contract now links
            ' both properties.
            Assert.Equal({1, 2}, db.DataSource.RunQuery("select liegid from t_pm_vertrag_liegenschaft order by liegid").Rows.Cast(Of DataRow)().Select(Function(r) CInt(r(0))))

            dis.Answer = DialogResult.Yes
            ' Yes confirms deleting through the row's delete cell.
            ClickCell(grid, 0, "colDelete")
            Assert.Equal(1, grid.Rows.Count)
            Assert.Equal(1, CInt(db.DataSource.RunQuery("select count(*) from t_pm_vertrag_liegenschaft").Rows(0)(0)))

            ' The grid's context menu deletes the selected rows.
            grid.Rows(0).Selected = True
            ' The menu asks once for all selected rows and removes them from both the grid and the
            ' database.
            grid.ContextMenuStrip.Items("mnuDeleteZuwZusLiegenschaft").PerformClick()
            Assert.Equal(0, grid.Rows.Count)
            Assert.Equal(0, CInt(db.DataSource.RunQuery("select count(*) from t_pm_vertrag_liegenschaft").Rows(0)(0)))
            Assert.Equal("Wollen Sie die gewählten Liegenschaftszuweisungen wirklich entfernen?", dis.Messages.Last())
            main.ContainerForm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub PersonsArePickedShownWithIdentAndSaved()
        Using dis As New ModalDismisser()
            Dim main As VertragMain = Nothing
            ' Persons 100 and 200 exist. Editor code 'MM' maps to person 100, while 'AA' maps to a
            ' number with no person.
            Dim detail = Start("INSERT INTO T_FMS_Person (pnr, ident, name) VALUES ('100', 'MUST', 'Muster Max'), ('200', 'HUB', 'Huber Eva');
INSERT INTO t_pm_bearbeiter VALUES ('AA', '300'), ('MM', '100');", main)
            ' editors are chosen by personnel number: the text box shows, the combo and its ident label don't
            InsuranceAssetTests.Show(Find(Of TextBox)(detail, "txtBearbeiter"))
            Assert.Equal({True, False, False}, {"txtBearbeiter", "cbBearbeiter", "lbident"}.Select(Function(n) Find(Of Control)(detail, n).Visible))
            dis.OnDialog = Sub(f)
                               ' The first entry of each selection dialog is ticked and is
                               ' expected to be person 200.
                               Find(Of CheckedListBox)(f, "lstPersonen").SetItemChecked(0, True)
                               f.DialogResult = DialogResult.OK
                           End Sub
            Find(Of Button)(detail, "cmdBearbeiter").PerformClick()
            Find(Of Button)(detail, "cmdProjektleiter").PerformClick()
            Application.DoEvents()
            Dim txt = Find(Of TextBox)(detail, "tbProjektleiter")
            Assert.Equal("Huber Eva;", txt.Text)

            Dim cb = Find(Of ComboBox)(detail, "cbBearbeiter")
            ' Choosing code MM in the editor combo shows person 100's ident in the label.
            cb.SelectedIndex = cb.FindStringExact("MM")
            Assert.Equal("MUST", Find(Of Label)(detail, "lbident").Text)

            Dim ipa = Find(Of Button)(detail, "cmdIpaSelect")
            Dim p As Control = ipa
            ' Walks up the parents to the tab page holding the selection button and shows it, so
            ' its controls are live.
            While Not TypeOf p Is TabPage
                p = p.Parent
            End While
            Find(Of TabControl)(detail, "TaBControl1").SelectedTab = CType(p, TabPage)
            Application.DoEvents()
            ' Ticking this check box enables the department-person button.
            Find(Of CheckBox)(detail, "cbFachabteilungPersonenauswahl").Checked = True
            Assert.True(ipa.Enabled)
            ipa.PerformClick()
            Application.DoEvents()
            Dim person = Find(Of ComboBox)(detail, "cbZustaendigePerson")
            ' Tag holds personnel numbers, each ending in a semicolon, while the text shows
            ' idents.
            Assert.Equal("200;", person.Tag)

            Find(Of Button)(detail, "cmdSave").PerformClick()
            Application.DoEvents()
            Assert.Equal({"Speicherung erfolgreich. "}, dis.Messages)
            Dim row = db.DataSource.RunQuery("select d.bearbeiter, d.projektleiter, v.zustaendigeperson from t_pm_doc d join t_pm_vertrag v on v.vertragsid = d.autoid").Rows(0)
            ' The editor is saved from the text box choice (200), not from the hidden combo that
            ' was set to code MM.
            Assert.Equal("200;", row("bearbeiter"))
            Assert.Equal("200;", row("projektleiter"))
            Assert.Equal("200;", row("zustaendigeperson"))
            ' After saving, the combo shows the ident form with a trailing semicolon.
            Assert.Equal("HUB;", person.Text)
            Assert.Equal("Huber Eva;", txt.Text)
            Assert.Equal("Huber Eva;", Find(Of TextBox)(detail, "txtBearbeiter").Text)
            main.ContainerForm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub OnceNoContractHasAServiceRecipientNoneIsShownOrSaved()
        Using dis As New ModalDismisser()
            Dim main As VertragMain = Nothing
            ' Contract 2 has neither an rkvid nor a service recipient.
            Dim detail = Start("INSERT INTO t_pm_doc (autoid, bezeichnung, typ, laufzeitvon, laufzeitbis) VALUES (2, 'Winterdienst', 'Dienstleistung', '2020-01-01', '2099-12-31');
INSERT INTO t_pm_vertrag (vertragsid, az) VALUES (2, 'AZ-2');", main)
            ' Removing contract 1's assignment clears its recipient, so no contract has one any
            ' more.
            Find(Of Button)(detail, "cmdLiegDel").PerformClick()
            Application.DoEvents()
            OpenContract(main, 2)
            ' Both recipient combos must stay empty for contract 2.
            Assert.Equal({"", ""}, {"cbLeistungsempfaenger", "cbLeistungsempfaengerUebersicht"}.Select(Function(n) Find(Of ComboBox)(detail, n).Text))
            Find(Of TextBox)(detail, "tbAZ").Text = "AZ-neu"
            Find(Of Button)(detail, "cmdSave").PerformClick()
            Application.DoEvents()

            Assert.Equal("AZ-neu", db.Scalar("select az from t_pm_vertrag where vertragsid = 2"))
            ' coalesce makes a null and an empty recipient both read as "".
            Assert.Equal("", db.Scalar("select coalesce(leistungsempfaenger, '') from t_pm_vertrag where vertragsid = 2"))
            main.ContainerForm.Close()
        End Using
    End Sub

End Class
