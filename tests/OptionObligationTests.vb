Imports System.Reflection
Imports GarlaRen

''' <summary>Options (TabOptionZiehen) and obligations (TabAuflagen) of a contract in the detail panel (VertragMain started as the host starts it).</summary>
Public Class OptionObligationTests
    Implements IClassFixture(Of DatabaseFixture)

    Private ReadOnly db As DatabaseFixture

    Public Sub New(fixture As DatabaseFixture)
        db = fixture
    End Sub

    ''' <summary>
    ''' Opens the contract in the detail panel and switches to the given tab before returning the
    ''' panel.
    ''' </summary>
    Private Function Detail(main As VertragMain, tab As String) As ucVertragDetail
        Dim d = OpenContract(main)
        ShowTab(d, tab)
        Return d
    End Function

    <Fact>
    Public Sub OptionIsAddedExercisedWithdrawnAndDeleted()
        ' Contract 1 starts with a re-tender date and status 'G', which drawing an option is
        ' expected to change.
        db.DataSource.ExcecuteNonQuery("
INSERT INTO t_pm_doc (autoid, bezeichnung, typ, rkvid, laufzeitvon, laufzeitbis, neuausschreibung, status) VALUES
  (1, 'Reinigung', 'Dienstleistung', '000001-01', '2020-01-01', '2099-12-31', '2021-06-30', 'G');
INSERT INTO t_pm_vertrag (vertragsid, az) VALUES (1, 'AZ-1');")
        ' Yes answers every confirmation, including the question asked before an option is drawn
        ' or deleted.
        Using dis As New ModalDismisser() With {.Answer = DialogResult.Yes}
            Dim main = StartVertragMain(1)
            Dim d = Detail(main, "TabOptionZiehen")
            Dim optionen = Find(Of DataGridView)(d, "dgOption")
            ' The status is changed after the panel has loaded, so the later 'G' can only come
            ' from drawing the option.
            db.DataSource.ExcecuteNonQuery("update t_pm_doc set status = 'A'")
            Find(Of DateTimePicker)(d, "dtpOptionVon").Value = #1/1/2070#
            Find(Of DateTimePicker)(d, "dtpOptionBis").Value = #1/1/2070#
            Find(Of Button)(d, "cmdAddOption").PerformClick()
            ' An option whose end equals its start is refused with a message about the end date,
            ' and no row is added.
            Assert.Contains("Bis Datum", dis.Messages.Single())
            Find(Of DateTimePicker)(d, "dtpOptionBis").Value = #12/31/2071#
            Find(Of Button)(d, "cmdAddOption").PerformClick()
            Assert.Equal(1, optionen.Rows.Count)
            ' FormattedValue is the grid's display text in day.month.year form.
            Assert.Equal("31.12.2071", optionen.Rows(0).Cells("colOptionBis").FormattedValue)

            dis.Messages.Clear()
            ' Ticking the option cell draws the option and writes through to the database
            ' immediately.
            ClickCell(optionen, 0, "colOption")
            Dim doc = db.DataSource.RunQuery("select d.status, d.neuausschreibung, o.optiongezogen from t_pm_doc d join t_pm_option o on o.vertragsid = d.autoid").Rows(0)
            Assert.Equal(1, doc("optiongezogen"))
            Assert.Equal("G", doc("status"))
            ' Drawing moves the re-tender date 730 days past its stored value, that is two 365-day
            ' years, and sets the status back to 'G'.
            Assert.Equal(#6/30/2021#.AddDays(730), doc("neuausschreibung"))
            Assert.True(CBool(optionen.Rows(0).Cells("colOption").Value))

            dis.Messages.Clear()
            ClickCell(optionen, 0, "colDelete")
            ' A drawn option cannot be deleted: the message says so and the row stays.
            Assert.Contains("Option wurde gezogen", dis.Messages.Single())
            Assert.Equal(1, optionen.Rows.Count)

            ' A second tick undraws the option. Its flag returns to 0 and the re-tender date
            ' becomes null rather than its old value.
            ClickCell(optionen, 0, "colOption")
            doc = db.DataSource.RunQuery("select d.neuausschreibung, o.optiongezogen from t_pm_doc d join t_pm_option o on o.vertragsid = d.autoid").Rows(0)
            Assert.Equal(0, doc("optiongezogen"))
            Assert.True(IsDBNull(doc("neuausschreibung")))
            ClickCell(optionen, 0, "colDelete")
            Assert.Equal(0, optionen.Rows.Count)
            ' count(*) comes back as a 64-bit integer, hence 0L.
            Assert.Equal(0L, db.DataSource.RunQuery("select count(*) from t_pm_option").Rows(0)(0))
            main.ContainerForm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ObligationIsAddedGivenAPersonSavedWithItsReminderAndDeleted()
        db.DataSource.ExcecuteNonQuery("
INSERT INTO T_FMS_Person (pnr, ident, name, email) VALUES ('P7', 'MUE', 'Müller', 'mueller@example.org');
INSERT INTO t_pm_doc (autoid, bezeichnung, typ, rkvid, laufzeitvon, laufzeitbis) VALUES
  (2, 'Wartung', 'Dienstleistung', '000002-01', '2020-01-01', '2099-12-31');
INSERT INTO t_pm_vertrag (vertragsid, az) VALUES (2, 'AZ-2');")
        Using dis As New ModalDismisser() With {.Answer = DialogResult.Yes}
            ' Ticks the seeded person in the selection dialog and closes it as OK.
            dis.OnDialog = Sub(f)
                               Dim lst = f.Controls.Find("lstPersonen", True).OfType(Of CheckedListBox)().Single()
                               lst.SetItemChecked(lst.Items.IndexOf("Müller"), True)
                               f.DialogResult = DialogResult.OK
                           End Sub
            Dim main = StartVertragMain(1)
            Dim d = Detail(main, "TabAuflagen")
            Dim auflagen = Find(Of DataGridView)(d, "dgAuftraege")
            ' The query below looks for auflagentyp 2 as the stored value of this enum member.
            Find(Of ComboBox)(d, "cbAuflagenTyp").SelectedValue = CInt(EnumAuflagenType.Wiederkehrend)
            Find(Of TextBox)(d, "tbAddAuflage").Text = "Prüfbuch führen"
            Find(Of Button)(d, "cmdAddAuflage").PerformClick()
            Application.DoEvents()
            Assert.Equal(1, auflagen.Rows.Count)
            ' The obligation's id is also the event key of its reminder, which is checked after
            ' saving.
            Dim id = CInt(db.DataSource.RunQuery("select autoid from T_PM_VERTRAG_AUFTRAG where auftrag = 'Prüfbuch führen' and auflagentyp = 2").Rows(0)(0))

            ' Clicking the selection cell opens the person dialog. The person's mail address is
            ' then expected in the row.
            ClickCell(auflagen, 0, "colPersAuswahl")
            Assert.Equal("mueller@example.org", auflagen.Rows(0).Cells("colEmail").Value)
            auflagen.Rows(0).Cells("colErinnerung").Value = #3/1/2030#
            ' EndCurrentEdit commits the edited reminder cell to the bound data; without it the
            ' save would not see the value.
            auflagen.BindingContext(auflagen.DataSource).EndCurrentEdit()
            Find(Of Button)(d, "cmdSave").PerformClick()
            Application.DoEvents()
            ' The obligation stores the personnel number, not the name.
            Assert.Equal("P7", db.DataSource.RunQuery("select pnr from T_PM_VERTRAG_AUFTRAG").Rows(0)(0))
            ' An open reminder is an event of kind 'Auflagen' keyed by the obligation id and not
            ' aborted. Its param text must contain the mail address.
            Dim offen = "select param from T_PM_EVENTS where art = 'Auflagen' and event_key = '" & id & "' and aborted is null"
            Assert.Contains("mueller@example.org", CStr(db.DataSource.RunQuery(offen).Rows(0)(0)))

            dis.Messages.Clear()
            ClickCell(auflagen, 0, "colDelete")
            ' Deletion asks first, then reports success.
            Assert.Equal({"Wollen Sie die Auflage wirklich löschen?", "Das Löschen war erfolgreich"}, dis.Messages)
            Assert.Equal(0L, db.DataSource.RunQuery("select count(*) from T_PM_VERTRAG_AUFTRAG").Rows(0)(0))
            ' Deleting the obligation must also leave no open reminder event.
            Assert.Equal(0, db.DataSource.RunQuery(offen).Rows.Count)
            Assert.Equal(0, auflagen.Rows.Count)
            main.ContainerForm.Close()
        End Using
    End Sub

End Class
