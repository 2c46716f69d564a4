Imports GarlaRen
Imports OfficeOpenXml

''' <summary>Index management (Verwaltung → Indexverwaltung): base year and year, values, reminder, workbook import.</summary>
Public Class IndexTests
    Implements IClassFixture(Of DatabaseFixture)

    ''' <summary>
    ''' The fixture is shared by both tests of this class. The tests query it directly to check what
    ''' the forms wrote to the database.
    ''' </summary>
    Private ReadOnly db As DatabaseFixture
    ''' <summary>
    ''' Holds the running test's dismisser so that FirstVisit and SecondVisit, which run as queued
    ''' delegates without it as a parameter, can read its recorded messages and set its answer. It
    ''' is only meaningful inside the test's Using block.
    ''' </summary>
    Private m_Dis As ModalDismisser

    Public Sub New(fixture As DatabaseFixture)
        db = fixture
    End Sub

    ''' <summary>
    ''' Opens the index window twice. The first visit adds a base year and a year, then saves one
    ''' value and a reminder. The second checks the reminder, clears it and runs the import, first
    ''' without the workbook and then with it.
    ''' </summary>
    <Fact>
    Public Sub IndexManagementAddsYearsSavesValuesAndReminderAndImportsTheWorkbook()
        ' A unique temp folder becomes the drive root through GARLAREN_DRIVES, so the workbook
        ' path below D\Firma\Kunde resolves inside it and runs don't share files.
        Dim drives = Path.Combine(Path.GetTempPath(), "garlaren_" & Guid.NewGuid().ToString("N"))
        Environment.SetEnvironmentVariable("GARLAREN_DRIVES", drives)
        WriteWorkbook(Path.Combine(drives, "D", "Firma", "Kunde", "VPI Statistiken.xlsx"))
        ' Years are handed out in dialog order: the base-year dialog gets 2020 and the year dialog
        ' gets 2021, which FirstVisit then asserts.
        Dim years As New Queue(Of Integer)({2020, 2021})
        ' One action per opening of the index window, dequeued when the window first appears. The
        ' final Assert.Empty proves both openings took place.
        Dim visits As New Queue(Of Action(Of Form))({AddressOf FirstVisit, AddressOf SecondVisit})
        ' Exceptions thrown in the dialog callbacks are caught there. The first one is kept here
        ' and rethrown after cleanup.
        Dim failure As Exception = Nothing
        Using dis As New ModalDismisser()
            m_Dis = dis
            ' Each visit runs from the form's own message loop, so the dismisser answers the dialogs it opens.
            dis.OnDialog =
                Sub(f)
                    ' The year is set at once, but Save is clicked through BeginInvoke so the
                    ' click runs inside the dialog's own modal loop after it is shown.
                    If TypeOf f Is FAddIndex Then
                        Find(Of NumericUpDown)(f, "nudJahr").Value = years.Dequeue()
                        f.BeginInvoke(Sub() Find(Of Button)(f, "cmdSave").PerformClick())
                    ElseIf TypeOf f Is FVerwaltungIndex Then
                        ' The same window can be reported more than once. Tag marks a window that
                        ' already has its visit, so no second visit is dequeued for it.
                        If f.Tag IsNot Nothing Then Return
                        f.Tag = visits.Dequeue()
                        f.BeginInvoke(Sub()
                                          Try
                                              CType(f.Tag, Action(Of Form))(f)
                                          Catch ex As Exception
                                              ' Keeps only the first failure; later ones don't
                                              ' overwrite it.
                                              failure = If(failure, ex)
                                          End Try
                                          ' Closing in every case returns control to the menu
                                          ' click, so the loop moves on to the next opening.
                                          f.Close()
                                      End Sub)
                    Else
                        ' Any other dialog is unexpected: its type and control texts become the
                        ' failure, and it is cancelled so the test doesn't hang.
                        failure = New Exception(f.GetType().Name & ": " & String.Join(" | ", f.Controls.Cast(Of Control).Select(Function(c) c.Text)))
                        f.DialogResult = DialogResult.Cancel
                    End If
                End Sub
            Dim main = StartVertragMain(1)
            ' The index window is reached through Button1's context menu. Clicking the button and
            ' then the item opens it modally each time.
            Dim verwaltung = Find(Of Button)(main, "Button1")
            For i = 1 To 2
                verwaltung.PerformClick()
                verwaltung.ContextMenuStrip.Items("cmnuIndexverwaltung").PerformClick()
            Next
            main.ContainerForm.Close()
            ' Import errors are filtered out because their text carries exception details. The
            ' rest must be one save confirmation per visit and one import question per import
            ' click in SecondVisit.
            Assert.Equal({"Speichern erfolgreich", "Speichern erfolgreich", "Wollen Sie den VPI wirklich übernehmen", "Wollen Sie den VPI wirklich übernehmen"}, dis.Messages.Where(Function(m) Not m.StartsWith("Fehler beim Import")))
        End Using
        ' The folder is removed before any callback failure is rethrown.
        Directory.Delete(drives, True)
        ' Wrapping with ToString keeps the callback's original stack trace in the test output.
        If failure IsNot Nothing Then Throw New Exception(failure.ToString())
        Assert.Empty(visits)
    End Sub

    ''' <summary>
    ''' The first visit starts from an empty base-year list. The base year and year are added
    ''' through FAddIndex, which the dismisser answers from the years queue.
    ''' </summary>
    Private Sub FirstVisit(f As Form)
        Dim basis = Find(Of ComboBox)(f, "cmbBasisjahr"), jahr = Find(Of ComboBox)(f, "cmbJahr")
        Dim dg = Find(Of DataGridView)(f, "dgAusgabe")
        Dim add = Find(Of Button)(f, "cmdAdd")
        Assert.Equal("Verbraucherpreisindex", Find(Of ComboBox)(f, "cmbIndexart").Text)
        Assert.Equal(0, basis.Items.Count)

        add.PerformClick()
        add.ContextMenuStrip.Items("cmnuAddBasisJahr").PerformClick()
        ' The new base year 2020 becomes the selected entry.
        Assert.Equal("2020", basis.Text)
        add.PerformClick()
        add.ContextMenuStrip.Items("cmnuAddJahr").PerformClick()
        ' The year list starts with a placeholder row, then the years. While the placeholder is
        ' selected, the grid holds 24 rows, which is 12 months for each of the two years.
        Assert.Equal({"Bitte wählen", "2020", "2021"}, jahr.Items.Cast(Of DataRowView).Select(Function(r) CStr(r("disjahre"))))
        Assert.Equal(24, dg.Rows.Count)
        ' Index 2 is 2021, so the grid narrows to that year's 12 months.
        jahr.SelectedIndex = 2
        Assert.Equal(12, dg.Rows.Count)
        Assert.Equal(2021, CInt(dg.Rows(0).Cells("colIndexJahr").Value))

        Find(Of CheckBox)(f, "chkIndexRemind").Checked = True
        Find(Of DateTimePicker)(f, "dtpIndexRemind").Value = New Date(2031, 3, 1)
        ' Row 1 is edited through the editing control as if typed. Moving focus to Save ends the
        ' edit, so the value is committed before the click.
        dg.Focus()
        dg.CurrentCell = dg.Rows(1).Cells("colIndexValue")
        dg.BeginEdit(True)
        ' ToString uses the current culture, so the decimal separator matches what the cell
        ' parses.
        dg.EditingControl.Text = (101.5D).ToString()
        Dim save = Find(Of Button)(f, "cmdSave")
        save.Focus()
        save.PerformClick()
        Assert.Equal("Speichern erfolgreich", m_Dis.Messages.Last())
        ' Row 1 of the 2021 view is month 2, so the value is stored at index_jahr 2021,
        ' index_monat 2.
        Assert.Equal(101.5D, CDec(db.Scalar("select index_value from T_PM_DOC_INDEX_VALUES where index_jahr=2021 and index_monat=2")))
    End Sub

    ''' <summary>
    ''' The reopened window must show the reminder and its date as saved in the first visit.
    ''' </summary>
    Private Sub SecondVisit(f As Form)
        Dim remind = Find(Of CheckBox)(f, "chkIndexRemind")
        Assert.True(remind.Checked)
        Assert.Equal(New Date(2031, 3, 1), Find(Of DateTimePicker)(f, "dtpIndexRemind").Value)
        remind.Checked = False
        Find(Of Button)(f, "cmdSave").PerformClick()
        ' After unticking and saving, no event row is left with aborted unset.
        Assert.Equal(0L, CLng(db.Scalar("select count(*) from T_PM_EVENTS where aborted is null")))

        ' Without the workbook the stored values stay; with it, only the workbook's index type is replaced.
        db.DataSource.ExcecuteNonQuery("insert into T_PM_DOC_INDEX_VALUES (index_uid, index_basisjahr, index_jahr, index_monat, index_value) values ('0c7f0a52-1d0e-4c3b-9a55-2f2b8e7f1a01', '2010', 2020, 1, 99)")
        ' This is the path WriteWorkbook filled. Renaming the file away makes the import fail.
        Dim mappe = Path.Combine(Environment.GetEnvironmentVariable("GARLAREN_DRIVES"), "D", "Firma", "Kunde", "VPI Statistiken.xlsx")
        File.Move(mappe, mappe & ".weg")
        ' Yes confirms the import question.
        m_Dis.Answer = DialogResult.Yes
        Find(Of Button)(f, "cmdImportIndex").PerformClick()
        Assert.StartsWith("Fehler beim Import", m_Dis.Messages.Last())
        ' The failed import leaves the value saved in the first visit untouched.
        Assert.Equal(101.5D, CDec(db.Scalar("select index_value from T_PM_DOC_INDEX_VALUES where index_jahr=2021 and index_monat=2")))
        File.Move(mappe & ".weg", mappe)
        ' With the workbook back in place, the import succeeds.
        Find(Of Button)(f, "cmdImportIndex").PerformClick()
        m_Dis.Answer = DialogResult.OK
        ' The row inserted above has another index uid and survives, so the import only replaces
        ' its own index type.
        Assert.Equal(99D, CDec(db.Scalar("select index_value from T_PM_DOC_INDEX_VALUES where index_uid='0c7f0a52-1d0e-4c3b-9a55-2f2b8e7f1a01'")))
        ' 8 sheets × 14 values, because each sheet fills 12 months of 2019 and 2 months of 2020.
        Assert.Equal(8L * 14, CLng(db.Scalar("select count(*) from T_PM_DOC_INDEX_VALUES where index_uid='981f8b90-b86b-454b-ad69-74573c478ab9'")))
        ' Sheet "VPI 2015", column 2020, row for month 2, holds 102.2.
        Assert.Equal(102.2D, CDec(db.Scalar("select index_value from T_PM_DOC_INDEX_VALUES where index_basisjahr='2015' and index_jahr=2020 and index_monat=2")))
    End Sub

    ''' <summary>
    ''' Opens the year dialog twice with base year 2015 and year 2016. The first save closes it with
    ''' OK. The second is refused with a message, and Cancel then closes it.
    ''' </summary>
    <Fact>
    Public Sub AYearThatIsThereIsNotAddedAgain()
        Dim results As New List(Of DialogResult)
        Using dis As New ModalDismisser()
            For i = 1 To 2
                dis.OnDialog = Sub(f)
                                   ' Tag keeps the same dialog from being filled and clicked
                                   ' twice.
                                   If f.Tag IsNot Nothing Then Return
                                   f.Tag = 1
                                   Find(Of NumericUpDown)(f, "nudJahr").Value = 2016
                                   f.BeginInvoke(Sub()
                                                     Find(Of Button)(f, "cmdSave").PerformClick()
                                                     ' A refused save leaves the dialog visible, so
                                                     ' Cancel closes it. After a successful save it has
                                                     ' already closed.
                                                     If f.Visible Then Find(Of Button)(f, "cmdCancel").PerformClick()
                                                 End Sub)
                               End Sub
                ' Same index uid whose rows the import test counts.
                Using frm As New FAddIndex(db.DataSource, EnumArt.Jahr, New Guid("981f8b90-b86b-454b-ad69-74573c478ab9"), "2015", "VPI")
                    results.Add(frm.ShowDialog())
                End Using
            Next
            Assert.Equal({"Das Jahr 2016 ist bereits vorhanden."}, dis.Messages)
        End Using
        Assert.Equal(New DialogResult() {DialogResult.OK, DialogResult.Cancel}, results.ToArray())
        ' Only one set of 12 monthly rows exists for 2016.
        Assert.Equal(12L, CLng(db.Scalar("select count(*) from T_PM_DOC_INDEX_VALUES where index_basisjahr='2015' and index_jahr=2016")))
        ' Values are cleared because the fixture is shared with the other test, where FirstVisit
        ' expects no base years.
        db.DataSource.ExcecuteNonQuery("delete from T_PM_DOC_INDEX_VALUES")
    End Sub

    ''' <summary>The layout ImportIndex reads: a sheet per base year, years across row 3 from column B, months in rows 4 to 15.</summary>
    Private Shared Sub WriteWorkbook(file As String)
        ' ExcelPackage over a file that doesn't exist yet builds a new workbook, which Save writes
        ' to that path.
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        Using p As New ExcelPackage(New FileInfo(file))
            ' One sheet per base year, eight in all.
            For Each basis In {"1966", "1976", "1986", "1996", "2000", "2005", "2010", "2015"}
                Dim ws = p.Workbook.Worksheets.Add("VPI " & basis)
                ws.Cells(1, 1).Value = "VPI " & basis
                ws.Cells(3, 2).Value = 2019
                ws.Cells(3, 3).Value = 2020
                For m = 1 To 12
                    ws.Cells(3 + m, 1).Value = MonthName(m)
                    ' Column B (2019) gets 100.1 up to 101.2 for months 1 to 12, since / divides
                    ' as Double.
                    ws.Cells(3 + m, 2).Value = 100 + m / 10
                Next
                ' Column C (2020) gets only months 1 and 2.
                ws.Cells(4, 3).Value = 102.1
                ws.Cells(5, 3).Value = 102.2
            Next
            p.Save()
        End Using
    End Sub

End Class
