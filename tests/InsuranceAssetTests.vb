Imports System.Reflection
Imports GarlaRen

''' <summary>Insurance risks (lookup edit, add, delete), assets (context menu, jump) and the cost centre pick in the detail panel.</summary>
Public Class InsuranceAssetTests
    Implements IClassFixture(Of DatabaseFixture)

    ''' <summary>
    ''' Shared database fixture. The tests query it directly.
    ''' </summary>
    Private ReadOnly db As DatabaseFixture

    Public Sub New(fixture As DatabaseFixture)
        db = fixture
    End Sub

    ''' <summary>
    ''' Resets the tables to the single contract 1 and opens it in the detail panel. Callers then
    ''' read t_pm_vertrag back without a where clause.
    ''' </summary>
    Private Function ShowContract() As ucVertragDetail
        db.DataSource.ExcecuteNonQuery("
DELETE FROM t_pm_doc; DELETE FROM t_pm_vertrag;
INSERT INTO t_pm_doc (autoid, bezeichnung, typ, rkvid, laufzeitvon, laufzeitbis) VALUES (1, 'Kfz', 'Dienstleistung', '000001-01', '2020-01-01', '2099-12-31');
INSERT INTO t_pm_vertrag (vertragsid) VALUES (1);")
        Dim main = StartVertragMain(1)
        Return OpenContract(main)
    End Function

    ''' <summary>
    ''' Selects every tab page on the path from the control up to the form, so a control on a hidden
    ''' tab becomes visible. DoEvents lets the tab switch finish. InsuranceOnlyTests uses it as
    ''' well.
    ''' </summary>
    Friend Shared Sub Show(c As Control)
        Dim p = c.Parent
        While p IsNot Nothing
            ' A TabPage's parent is its TabControl.
            If TypeOf p Is TabPage Then CType(p.Parent, TabControl).SelectedTab = CType(p, TabPage)
            p = p.Parent
        End While
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub ALookupValueAddedInTheEditorBecomesARiskThatCanBeDeleted()
        Using dis As New ModalDismisser()
            Dim detail = ShowContract()
            Dim combo = Find(Of TORTERIO.BLL.ComboLookupValues)(detail, "cmbVertragsrisiko")
            Show(combo)
            ' The lookup editor gets one new row with an empty first column and the text
            ' Haftpflicht, and OK confirms it.
            dis.OnDialog = Sub(f)
                               Dim g = Find(Of DataGridView)(f, "dgLookup")
                               CType(g.DataSource, DataTable).Rows.Add(DBNull.Value, "Haftpflicht")
                               Find(Of Button)(f, "btnOK").PerformClick()
                           End Sub
            ' no risk type to choose yet
            Find(Of Button)(detail, "cmdAddVersTyp").PerformClick()
            ' Add with no risk type chosen shows only a message and writes no risk.
            Assert.Equal({"Bitte wählen Sie einen Typen aus."}, dis.Messages)
            Assert.Equal(0, db.DataSource.RunQuery("select * from T_PM_DOC_VERSICHERUNG_KATEGORIE").Rows.Count)
            Dim pic = Find(Of PictureBox)(detail, "picVersicherungsTyp")
            ' Clicking the picture opens the lookup editor, which OnDialog fills. Afterwards the
            ' combo offers the new value.
            ClickControl(pic)
            Application.DoEvents()
            Assert.Equal({"Haftpflicht"}, combo.Items.Cast(Of DataRowView)().Select(Function(r) r("wert").ToString()))
            combo.SelectedIndex = 0
            Find(Of Button)(detail, "cmdAddVersTyp").PerformClick()
            Application.DoEvents()
            Dim risiken = Find(Of DataGridView)(detail, "dgVertragsrisiko")
            ' The new risk appears in the grid under its category name.
            Assert.Equal("Haftpflicht", risiken.Rows(0).Cells("colKat").Value)

            ' With no handler, the delete question gets the dismisser's Answer, Yes.
            dis.OnDialog = Nothing
            dis.Answer = DialogResult.Yes
            ' Invokes the protected OnCellContentClick by reflection with the delete column and
            ' row 0, as a click on that cell's content would.
            risiken.GetType().GetMethod("OnCellContentClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(risiken, {New DataGridViewCellEventArgs(risiken.Columns("colDelete").Index, 0)})
            Application.DoEvents()
            ' The risk is gone from both the table and the grid.
            Assert.Equal(0, db.DataSource.RunQuery("select * from T_PM_DOC_VERSICHERUNG_KATEGORIE").Rows.Count)
            Assert.Equal(0, risiken.Rows.Count)
            detail.FindForm().Close()
        End Using
    End Sub

    <Fact>
    Public Sub TheInsuranceEvidenceFieldsLoadAndAreSavedWithTheContract()
        ' The premium is read from T_KONTO by area, subarea and element name, not from
        ' t_pm_vertrag. The seeded 120 checks that it loads.
        db.DataSource.ExcecuteNonQuery("INSERT INTO T_KONTO (bereich, subbereich, elementname, unterscheidung, wert) VALUES ('Prozessdokumente', 'Versicherungsevidenz', 'Praemie', 1, 120);")
        Using dis As New ModalDismisser()
            Dim detail = ShowContract()
            Dim praemie = Find(Of TextBox)(detail, "tbPraemie")
            ' FormatNumber uses the current culture with two decimals, as the field displays it.
            Assert.Equal(FormatNumber(120, 2), praemie.Text)
            Show(praemie)
            praemie.Text = "150"
            Find(Of TextBox)(detail, "tbMarkler").Text = "Makler GmbH"
            Find(Of Button)(detail, "cmdSave").PerformClick()
            Application.DoEvents()
            Assert.Equal("Makler GmbH", db.DataSource.RunQuery("select markler from t_pm_vertrag").Rows(0)(0))
            ' The newest T_KONTO row for Praemie must carry the saved 150.
            Assert.Equal(150D, CDec(db.DataSource.RunQuery("select wert from T_KONTO where elementname = 'Praemie' order by autoid desc").Rows(0)(0)))
            detail.FindForm().Close()
        End Using
    End Sub

    <Fact>
    Public Sub ThePickedCostCentreIsSavedWithTheContract()
        ' The ids differ from the names, so the test can tell that the name is shown and the id is
        ' saved.
        db.DataSource.ExcecuteNonQuery("INSERT INTO T_KOSTEN (ID, NAME, UGROUP) VALUES ('4711', 'Fuhrpark', 'U1'), ('BH-12', 'Bauhof', 'U2');")
        Using dis As New ModalDismisser()
            Dim detail = ShowContract()
            Dim cb = Find(Of ComboBox)(detail, "cbKostenstelle")
            Show(cb)
            dis.OnDialog = Sub(f)
                               ' The selection dialog gets the Bauhof row as its current cell, and
                               ' its accept button confirms that choice.
                               Dim liste = CType(f, TORTERIO.BLL.FAuswahl).Liste
                               Dim zeile = liste.Rows.Cast(Of DataGridViewRow)().Single(Function(r) r.Cells("colName").Value.ToString() = "Bauhof")
                               liste.CurrentCell = zeile.Cells("colName")
                               f.AcceptButton.PerformClick()
                           End Sub
            Find(Of Button)(detail, "tbKostenstelleZuweisen").PerformClick()
            Application.DoEvents()
            Assert.Equal("Bauhof", cb.Text)
            Find(Of Button)(detail, "cmdSave").PerformClick()
            Application.DoEvents()
            ' The combo shows the name, but the contract stores the id BH-12.
            Assert.Equal("BH-12", db.DataSource.RunQuery("select kostenstelle from t_pm_vertrag").Rows(0)(0))
            detail.FindForm().Close()
        End Using
    End Sub

    ''' <summary>
    ''' With an empty URL field the click starts nothing. With a path, the path is started, which
    ''' the script shows by writing a marker file.
    ''' </summary>
    <Fact>
    Public Sub TheKundmachungPictureStartsThePathInTheUrlFieldAndNothingWhenItIsEmpty()
        Dim ordner = IO.Path.Combine(IO.Path.GetTempPath(), "garlaren_" & Guid.NewGuid().ToString("N"))
        Dim skript = IO.Path.Combine(ordner, "kundmachung.sh")
        Dim marke = IO.Path.Combine(ordner, "marker")
        IO.Directory.CreateDirectory(ordner)
        ' The script writes geoeffnet to the marker file when it runs.
        WriteScript(skript, "echo geoeffnet > '" & marke & "'")
        Try
            Using dis As New ModalDismisser()
                Dim detail = ShowContract()
                Dim url = Find(Of TextBox)(detail, "tbUrl")
                Dim pic = Find(Of PictureBox)(detail, "picKundmachung")
                Show(pic)
                url.Text = ""
                ClickControl(pic)
                url.Text = skript
                ' The script runs as its own process, so the test polls up to 10 seconds for the
                ' marker.
                ClickControl(pic)
                Threading.SpinWait.SpinUntil(Function() IO.File.Exists(marke), 10000)
                Assert.Equal("geoeffnet", IO.File.ReadAllText(marke).Trim())
                ' Neither click produced a message.
                Assert.Empty(dis.Messages)
                detail.FindForm().Close()
            End Using
        Finally
            ' Finally removes the folder even when an assertion fails.
            IO.Directory.Delete(ordner, True)
        End Try
    End Sub

End Class

''' <summary>A user who may edit insurance only saves it with cmdSaveVersicherung.</summary>
Public Class InsuranceOnlyTests
    Implements IClassFixture(Of DatabaseFixture)

    ''' <summary>
    ''' Shared database fixture.
    ''' </summary>
    Private ReadOnly db As DatabaseFixture

    Public Sub New(fixture As DatabaseFixture)
        db = fixture
    End Sub

    <Fact>
    Public Sub TheInsuranceOnlyUserSavesThePolicyNumber()
        db.DataSource.ExcecuteNonQuery("
INSERT INTO sec_user VALUES (2, 'Versicherung');
INSERT INTO sec_group VALUES (5, 'Versicherung', '');
INSERT INTO sec_membership VALUES (2, 5);
INSERT INTO sec_policy (groupid, policyname, allowread, allowwrite, grouplevel) VALUES
  (5, 'ProzessDokumente', 1, 0, 10), (5, 'ProzessDokumenteTabVersicherung', 1, 1, 10), (5, 'ProzessDokumenteTabVersicherungEditierbar', 1, 1, 10);
INSERT INTO t_pm_doc (autoid, bezeichnung, typ, rkvid, laufzeitvon, laufzeitbis) VALUES (1, 'Kfz', 'Dienstleistung', '000001-01', '2020-01-01', '2099-12-31');
INSERT INTO t_pm_vertrag (vertragsid) VALUES (1);")
        Using dis As New ModalDismisser()
            ' 2 is the id of the user inserted above.
            Dim main = StartVertragMain(2)
            Dim detail = OpenContract(main)
            Dim speichern = detail.Controls.Find("cmdSaveVersicherung", True).OfType(Of Button)().Single()
            InsuranceAssetTests.Show(speichern)
            detail.Controls.Find("tbVersicherungPolizze", True).Single().Text = "P-4711"
            ' The insurance save button is enabled after the policy number changes.
            Assert.True(speichern.Enabled)
            speichern.PerformClick()
            Application.DoEvents()
            Assert.Equal("P-4711", db.DataSource.RunQuery("select versicherungpolizze from t_pm_vertrag").Rows(0)(0))
            ' After saving, the button is disabled again.
            Assert.False(speichern.Enabled)
            main.ContainerForm.Close()
        End Using
    End Sub

End Class

''' <summary>The contract's assets: the context menu of the row under the cursor jumps to the asset.</summary>
Public Class AssetTests
    Implements IClassFixture(Of DatabaseFixture)

    ''' <summary>
    ''' Shared database fixture.
    ''' </summary>
    Private ReadOnly db As DatabaseFixture

    Public Sub New(fixture As DatabaseFixture)
        db = fixture
    End Sub

    <Fact>
    Public Sub TheAssetUnderTheCursorIsOpenedInItsPlugIn()
        db.DataSource.ExcecuteNonQuery("
INSERT INTO t_pm_doc (autoid, bezeichnung, typ, rkvid, laufzeitvon, laufzeitbis) VALUES (1, 'Wartung', 'Dienstleistung', '000001-01', '2020-01-01', '2099-12-31');
INSERT INTO t_pm_vertrag (vertragsid) VALUES (1);
INSERT INTO torterio_dox.pidx (uid, hid, name) VALUES ('11111111-1111-1111-1111-111111111111', '000001', 'Haus'), ('22222222-2222-2222-2222-222222222222', '000001.01', 'Lift');
INSERT INTO torterio_dox.sec_assign (xid, id1, id2) VALUES (10, '11111111-1111-1111-1111-111111111111', 'anlagen');
INSERT INTO T_PM_DOC_ASSIGN (doc_id, hid) VALUES (1, '000001'), (1, '000001.01');")
        Using dis As New ModalDismisser()
            Dim main = StartVertragMain(1)
            Dim detail = OpenContract(main)
            Dim anlagen = detail.Controls.Find("dgAnlagenzuw", True).OfType(Of DataGridView)().Single()
            ' The full name joins the parent and child names with a hyphen. The rows are sorted
            ' because their order in the grid isn't asserted.
            Assert.Equal({"Haus", "Haus-Lift"}, anlagen.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells("colFullname").Value.ToString()).OrderBy(Function(s) s))
            Dim zeile = anlagen.Rows.Cast(Of DataGridViewRow)().Single(Function(r) r.Cells("colhid").Value.ToString() = "000001.01").Index
            ' With two rows, 1 - zeile is the other row. Selecting it first shows that the right
            ' click moves the selection.
            anlagen.Rows(1 - zeile).Selected = True
            Dim zelle = anlagen.GetCellDisplayRectangle(1, zeile, False)
            Dim m As New MouseEventArgs(MouseButtons.Right, 1, zelle.X + 5, zelle.Y + 5, 0)
            ' OnMouseDown and OnMouseUp are invoked by reflection with a right button at 5,5
            ' inside column 1 of the target row.
            anlagen.GetType().GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(anlagen, {m})
            anlagen.GetType().GetMethod("OnMouseUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(anlagen, {m})
            Application.DoEvents()
            Assert.True(anlagen.Rows(zeile).Selected)
            ' The menu that was opened is closed, and its zoom item is then clicked directly.
            anlagen.ContextMenuStrip.Close()
            CType(anlagen.ContextMenuStrip.Items("cmsZoomAnlage"), ToolStripMenuItem).PerformClick()
            Application.DoEvents()
            ' The message names the asset area and the hid of the row under the cursor.
            Assert.Equal({"Wechsel zu ANLAGEN: 000001.01"}, dis.Messages)
            main.ContainerForm.Close()
        End Using
    End Sub

End Class
