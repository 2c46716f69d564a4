Imports System.Reflection
Imports GarlaRen

''' <summary>Contractor and client firms and their contacts in the detail panel; ucAuftragnehmer created by a caller.</summary>
Public Class FirmContactTests
    Implements IClassFixture(Of DatabaseFixture)

    ''' <summary>
    ''' The shared fixture; OpenDetail resets the firm and contact data for each test.
    ''' </summary>
    Private ReadOnly db As DatabaseFixture

    Public Sub New(fixture As DatabaseFixture)
        db = fixture
    End Sub

    ''' <summary>
    ''' The visible delete button is checked to prove the contractor tab was actually shown.
    ''' </summary>
    Private Shared Sub ShowContractorTab(detail As ucVertragDetail)
        ShowTab(detail, "TabAuftragnehmer")
        Assert.True(Find(Of Button)(detail, "cmdDeleteFirma").Visible)
    End Sub

    Private Function OpenDetail(dis As ModalDismisser) As ucVertragDetail
        ' Firms 1 to 3 are inserted with fixed ids. setval moves the serial sequence to 100, so
        ' firms made by a test get id 101 and up and never clash with them. Contract 1 gets firm 1
        ' as contractor, and firm 1 has contact 10.
        db.DataSource.ExcecuteNonQuery("
DELETE FROM t_pm_ansprechpartner; DELETE FROM t_pm_vertrag; DELETE FROM t_pm_doc; DELETE FROM T_FIRMENVERWALTUNG;
INSERT INTO T_FIRMENVERWALTUNG (autoid, firma, ort) VALUES (1, 'Bau GmbH', 'Wels'), (2, 'Putz KG', 'Steyr'), (3, 'Amt Nord', 'Linz');
SELECT setval(pg_get_serial_sequence('t_firmenverwaltung', 'autoid'), 100);
INSERT INTO t_pm_ansprechpartner (autoid, firmenid, ansprechperson, email) VALUES (10, 1, 'Anna', 'anna@example.org');
INSERT INTO t_pm_doc (autoid, bezeichnung, typ, rkvid, laufzeitvon, laufzeitbis) VALUES (1, 'Reinigung', 'Dienstleistung', '000001-01', '2020-01-01', '2099-12-31');
INSERT INTO t_pm_vertrag (vertragsid, auftragnehmerid) VALUES (1, 1);")
        Dim main = StartVertragMain(1)
        Return OpenContract(main)
    End Function

    ''' <summary>
    ''' Expects a new firm, an edited firm, contacts added through FAddAnsprechpartner and a contact
    ''' edited in the grid to all be saved. A different client firm must be saved too, and a click
    ''' on a mail cell must start an external program.
    ''' </summary>
    <Fact>
    Public Sub FirmsAndContactsAreEditedAddedAndSaved()
        Using dis As New ModalDismisser()
            Dim detail = OpenDetail(dis)
            Assert.Equal("Bau GmbH", Find(Of TextBox)(detail, "tbFirma").Text)
            Dim contacts = Find(Of DataGridView)(detail, "dgAnsprechpartner")
            Assert.Equal("Anna", contacts.Rows(0).Cells("colAnsprechperson").Value)
            ShowContractorTab(detail)

            ' A new firm through the framework's firm entry appears in the combos.
            dis.OnDialog = Sub(f)
                               Find(Of TextBox)(f, "tbFirma").Text = "Neu OG"
                               Find(Of Button)(f, "cmdSave").PerformClick()
                           End Sub
            ' The handler above fills in the firm entry and saves it, so the new firm must show in
            ' the contractor combo.
            Find(Of Button)(detail, "cmdAddFirma").PerformClick()
            Dim cbNehmer = Find(Of ComboBox)(detail, "cbAuftragnehmer")
            ' The combo items are DataRowViews, so the names are read from their Firmenname
            ' column.
            Assert.Contains("Neu OG", cbNehmer.Items.Cast(Of DataRowView)().Select(Function(r) r("Firmenname").ToString()))

            ' Edit the firm, add a contact through FAddAnsprechpartner, edit a contact in the grid, save.
            Find(Of Button)(detail, "cmdFirmaEdit").PerformClick()
            Find(Of TextBox)(detail, "tbOrt").Text = "Linz"
            dis.OnDialog = Sub(f)
                               Find(Of TextBox)(f, "tbAnsprechpartner").Text = "Bernd"
                               Find(Of TextBox)(f, "tbEmail").Text = "b@example.org"
                               Find(Of Button)(f, "cmdSave").PerformClick()
                           End Sub
            ' After this click the contact grid holds two rows: the existing contact and the new
            ' one.
            Find(Of Button)(detail, "cmdAddAnsprchpartner").PerformClick()
            Application.DoEvents()
            Assert.Equal(2, contacts.Rows.Count)
            contacts.Rows(0).Cells("colFunktion").Value = "Leitung"
            ' EndCurrentEdit commits the typed cell value to the bound row; without it the save
            ' would not see the new function.
            contacts.BindingContext(contacts.DataSource).EndCurrentEdit()
            ShowTab(detail, "TabAuftraggeber")
            ' The pick list is filtered to "Nord" and its first row, firm 3, is confirmed as
            ' client.
            dis.OnDialog = Sub(f)
                               Dim auswahl = CType(f, TORTERIO.BLL.FAuswahl)
                               auswahl.Suche.Text = "Nord"
                               auswahl.Liste.Rows(0).Selected = True
                               auswahl.DialogResult = DialogResult.OK
                           End Sub
            Find(Of Button)(detail, "cmdAuswahlGeber").PerformClick()
            Find(Of Button)(detail, "cmdEditFirmaGeber").PerformClick()
            dis.OnDialog = Sub(f)
                               Find(Of TextBox)(f, "tbAnsprechpartner").Text = "Clara"
                               Find(Of TextBox)(f, "tbEmail").Text = "c@example.org"
                               Find(Of Button)(f, "cmdSave").PerformClick()
                           End Sub
            Find(Of Button)(detail, "cmdAddAnsprechpartnerGeber").PerformClick()
            Assert.Equal("Clara", Find(Of DataGridView)(detail, "dgAnsprechpartnerGeber").Rows(0).Cells("colAnsprechperson").Value)
            Assert.Equal("Amt Nord", Find(Of TextBox)(detail, "tbFirmaGeber").Text)
            Find(Of Button)(detail, "cmdSave").PerformClick()
            Application.DoEvents()

            ' Exactly three messages: two creations and the final save.
            Assert.Equal({"Anlegen erfolgreich. ", "Anlegen erfolgreich. ", "Speicherung erfolgreich. "}, dis.Messages)
            Assert.Equal("Linz", db.DataSource.RunQuery("select ort from T_FIRMENVERWALTUNG where autoid = 1").Rows(0)(0))
            Assert.Equal("Leitung", db.DataSource.RunQuery("select funktion from t_pm_ansprechpartner where autoid = 10").Rows(0)(0))
            Assert.Equal("b@example.org", db.DataSource.RunQuery("select email from t_pm_ansprechpartner where firmenid = 1 and ansprechperson = 'Bernd'").Rows(0)(0))
            ' The client chosen through the pick list was saved as firm 3.
            Assert.Equal(3, db.DataSource.RunQuery("select auftraggeberid from t_pm_vertrag").Rows(0)(0))

            ' A mail cell starts the program named by its mailto URI: here a script in PATH that leaves a mark.
            Dim bin = Path.Combine(Path.GetTempPath(), "garlaren_" & Guid.NewGuid().ToString("N"))
            ' For each mail address, a script named "mailto:" plus the address goes into a new
            ' folder. Run, it leaves a file named after the address there.
            Directory.CreateDirectory(bin)
            For Each address In {"anna@example.org", "c@example.org"}
                WriteScript(Path.Combine(bin, "mailto:" & address), "touch '" & Path.Combine(bin, address) & "'")
            Next
            Dim oldPath = Environment.GetEnvironmentVariable("PATH")
            ' ":" is the Unix PATH separator. Putting the folder first makes these scripts win
            ' over any program of the same name.
            Environment.SetEnvironmentVariable("PATH", bin & ":" & oldPath)
            Try
                ClickCell(contacts, 0, "colEmail")
                ClickCell(Find(Of DataGridView)(detail, "dgAnsprechpartnerGeber"), 0, "colEmail")
                ' The scripts run as separate processes, so the test waits up to 10000 ms for both
                ' marks.
                Assert.True(Threading.SpinWait.SpinUntil(Function() File.Exists(Path.Combine(bin, "anna@example.org")) AndAlso File.Exists(Path.Combine(bin, "c@example.org")), 10000))
            Finally
                ' PATH is restored and the folder deleted even when the wait fails.
                Environment.SetEnvironmentVariable("PATH", oldPath)
                Directory.Delete(bin, True)
            End Try
            ' The mail clicks add no messages, so the count stays at three.
            Assert.Equal(3, dis.Messages.Count)
            detail.FindForm().Close()
        End Using
    End Sub

    ''' <summary>
    ''' Expects that a firm assigned in the database cannot be deleted, while a contact can be
    ''' deleted from the grid. A firm that is only chosen in the form can be deleted and then drops
    ''' out of the combos.
    ''' </summary>
    <Fact>
    Public Sub AnAssignedFirmIsNotDeletedAndAContactIsDeletedFromTheGrid()
        Using dis As New ModalDismisser With {.Answer = DialogResult.Yes}
            Dim detail = OpenDetail(dis)
            ShowContractorTab(detail)
            Find(Of Button)(detail, "cmdDeleteFirma").PerformClick()
            ' Contract 1 has firm 1 as contractor in the database, so the delete is refused with
            ' one message.
            Assert.Contains("noch zugewiesen", dis.Messages.Single())

            ' The dismisser answers Yes, so both the database row and the grid row go.
            ClickCell(Find(Of DataGridView)(detail, "dgAnsprechpartner"), 0, "colDelete")
            Assert.Equal(0, db.DataSource.RunQuery("select * from t_pm_ansprechpartner").Rows.Count)
            Assert.Equal(0, Find(Of DataGridView)(detail, "dgAnsprechpartner").Rows.Count)

            ' Pick the contractor through the pick list; a contact added meanwhile shows after a reload.
            dis.OnDialog = Sub(f)
                               Dim auswahl = CType(f, TORTERIO.BLL.FAuswahl)
                               auswahl.Suche.Text = "Putz"
                               auswahl.Liste.Rows(0).Selected = True
                               auswahl.DialogResult = DialogResult.OK
                           End Sub
            Find(Of Button)(detail, "cmdAuswahl").PerformClick()
            Assert.Equal("Putz KG", Find(Of TextBox)(detail, "tbFirma").Text)
            ' The contact is inserted straight into the database, so it only shows after the
            ' reload below.
            db.DataSource.ExcecuteNonQuery("INSERT INTO t_pm_ansprechpartner (firmenid, ansprechperson) VALUES (2, 'Dora')")
            ShowTab(detail, "TabAuftraggeber")
            Find(Of Button)(detail, "cmdReloadAuftraggeber").PerformClick()
            Assert.Equal("Dora", Find(Of DataGridView)(detail, "dgAnsprechpartner").Rows(0).Cells("colAnsprechperson").Value)
            ShowContractorTab(detail)
            ' Firm 2 is only chosen in the form and not saved, so no contract in the database
            ' holds it. The delete sets geloescht to 1 and leaves the row in place.
            Find(Of Button)(detail, "cmdDeleteFirma").PerformClick()
            Assert.Equal(1, db.DataSource.RunQuery("select geloescht from T_FIRMENVERWALTUNG where autoid = 2").Rows(0)(0))
            Find(Of Button)(detail, "cmdReloadAuftragnehmer").PerformClick()
            ' After the reload, the deleted firm is no longer offered in the client combo.
            Assert.DoesNotContain("Putz KG", Find(Of ComboBox)(detail, "cbAuftraggeber").Items.Cast(Of DataRowView)().Select(Function(r) r("Firmenname").ToString()))
            detail.FindForm().Close()
        End Using
    End Sub

    ''' <summary>
    ''' Expects FAddAnsprechpartner, opened alone for firm 1, to refuse saving an empty name.
    ''' </summary>
    <Fact>
    Public Sub AContactNeedsAName()
        Dim frm As New FAddAnsprechpartner(db.DataSource, 1)
        frm.Show()
        Find(Of Button)(frm, "cmdSave").PerformClick()
        ' The ErrorProvider is a non-public field, so it is read through reflection to check the
        ' text shown next to the box.
        Dim err = DirectCast(frm.GetType().GetField("_ErrorProvider1", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frm), ErrorProvider)
        Assert.Equal("Ansprechpartner muß ausgefüllt werden.", err.GetError(Find(Of TextBox)(frm, "tbAnsprechpartner")))
        ' The refused save must not have stored a contact with an empty name.
        Assert.Equal(0, db.DataSource.RunQuery("select * from t_pm_ansprechpartner where firmenid = 1 and ansprechperson = ''").Rows.Count)
        frm.Close()
    End Sub

    ''' <summary>
    ''' Expects a ucAuftragnehmer built with the detail panel to show the chosen firm and its first
    ''' contact. It must also write the chosen firm id back into the detail panel's
    ''' m_AuftragnehmerID.
    ''' </summary>
    <Fact>
    Public Sub UcAuftragnehmerShowsTheChosenFirm()
        Using dis As New ModalDismisser()
            Dim detail = OpenDetail(dis)
            Dim uc As New ucAuftragnehmer(db.DataSource, detail)
            Dim frm As New Form
            frm.Controls.Add(uc)
            frm.Show()
            ' Loading with -1 chooses no firm and sets the detail panel's field to -1.
            uc.LoadComboAuftragnehmer(-1)
            Assert.Equal(-1, detail.m_AuftragnehmerID)
            ' Choosing firm 1 in the combo fills name and contact, and the id 1 appears in the
            ' detail panel's field.
            Find(Of ComboBox)(uc, "cbAuftragnehmer").SelectedValue = 1
            Assert.Equal("Bau GmbH", Find(Of TextBox)(uc, "tbFirma").Text)
            Assert.Equal("Anna", Find(Of TextBox)(uc, "tbAnsprechperson1").Text)
            Assert.Equal(1, detail.m_AuftragnehmerID)
            Assert.Empty(dis.Messages)
            frm.Close()
            detail.FindForm().Close()
        End Using
    End Sub

End Class
