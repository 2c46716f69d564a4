Imports GarlaRen
Imports TORTERIO.DRARALIO
Imports TORTERIO.PlugInLib

''' <summary>Starts VertragMain as the host stand-in does (stubs/Host/Host.vb): registered, docked in a shown window.</summary>
Friend Module HostStart

    ''' <summary>
    ''' Logs the user in, installs a new PlugInManager as the shared instance and registers
    ''' VertragMain under 'ProzessDokumente', the policy name the rights test grants. The control is
    ''' docked in a 1500 by 900 form that is shown, and DoEvents lets its loading run. Callers close
    ''' it through ContainerForm.
    ''' </summary>
    Public Function StartVertragMain(userId As Integer) As VertragMain
        DRARALIOSecurityProvider.Login(userId)
        PlugInManager.Instance = New PlugInManager With {.SecurityProvider = New DRARALIOSecurityProvider()}
        PlugInManager.Instance.PlugIns(GetType(VertragMain).FullName) = New PlugInInfo With {.TabName = "ProzessDokumente"}
        Dim frm As New Form With {.Width = 1500, .Height = 900}
        Dim main As New VertragMain With {.PlugInManager = PlugInManager.Instance, .ContainerForm = frm, .Dock = DockStyle.Fill}
        frm.Controls.Add(main)
        frm.Show()
        Application.DoEvents()
        Return main
    End Function

    ''' <summary>The main screen's own control of that name (the detail panel has controls of the same names).</summary>
    Public Function Own(Of T As Control)(main As VertragMain, name As String) As T
        ' Controls.Find searches the whole tree and the detail panel repeats names. Each match's
        ' parent chain is walked up to main and the match dropped if a ucVertragDetail lies on it;
        ' First throws if nothing is left.
        Return main.Controls.Find(name, True).OfType(Of T)().First(Function(c)
                                                                       Dim p = c.Parent
                                                                       While p IsNot main
                                                                           If TypeOf p Is ucVertragDetail Then Return False
                                                                           p = p.Parent
                                                                       End While
                                                                       Return True
                                                                   End Function)
    End Function

    ''' <summary>Selects the contract's row (without an id the first row) as a click on it does; returns the detail panel.</summary>
    Public Function OpenContract(main As VertragMain, Optional id As Integer = -1) As ucVertragDetail
        Dim grid = Own(Of DataGridView)(main, "dgVertrag")
        ' Without an id the first row is taken. With one, Single throws unless exactly one row
        ' carries that colAutoID.
        Dim row = If(id < 0, grid.Rows(0), grid.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CInt(r.Cells("colAutoID").Value) = id))
        ' CurrentCell goes to the first visible cell, since the grid refuses an invisible one.
        ' DoEvents lets the selection change load the panel, and Single then requires exactly one
        ' panel.
        grid.CurrentCell = row.Cells.Cast(Of DataGridViewCell)().First(Function(c) c.Visible)
        Application.DoEvents()
        Return main.Controls.Find("ucVertragDetail", True).OfType(Of ucVertragDetail)().Single()
    End Function

    Public Sub ShowTab(detail As ucVertragDetail, tab As String)
        Find(Of TabControl)(detail, "TaBControl1").SelectedTab = Find(Of TabPage)(detail, tab)
        ' Lets the page's layout and handlers run before the caller inspects it.
        Application.DoEvents()
    End Sub

    Public Function Find(Of T As Control)(parent As Control, name As String) As T
        ' Searches all descendants by name and returns the first match of type T; First throws
        ' when none matches.
        Return parent.Controls.Find(name, True).OfType(Of T)().First()
    End Function

    ''' <summary>A click on a control, as a user's click raises it.</summary>
    Public Sub ClickControl(c As Control)
        ' OnClick is protected and reached by reflection, which raises Click on controls that have
        ' no PerformClick.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>A click on a grid cell's content, as a user's click raises it.</summary>
    Public Sub ClickCell(grid As DataGridView, row As Integer, col As String)
        ' The column's index is looked up by name, and DoEvents lets work posted by the click run
        ' before returning.
        GetType(DataGridView).GetMethod("OnCellContentClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(grid, {New DataGridViewCellEventArgs(grid.Columns(col).Index, row)})
        Application.DoEvents()
    End Sub

    ''' <summary>Answers each FDoc by adding the file once (through its file dialog) and closing it with OK once it lists one more document.</summary>
    Public Function FDocAddsFile(datei As String) As Action(Of Form)
        ' Keeps each FDoc instance's dgDocs row count from the first time the handler sees that
        ' form.
        Dim vorher As New Dictionary(Of Form, Integer)
        Return Sub(f)
                   If TypeOf f Is TORTERIO.BLL.DRARALIO.FDoc Then
                       Dim n = Find(Of DataGridView)(f, "dgDocs").Rows.Count
                       If Not vorher.ContainsKey(f) Then
                           vorher(f) = n
                           ' The add is posted with BeginInvoke so it runs after this handler
                           ' returns; the file dialog it opens then reaches the Else branch.
                           f.BeginInvoke(Sub() Find(Of Button)(f, "cmdAdd").PerformClick())
                       ElseIf n = vorher(f) + 1 Then
                           f.DialogResult = DialogResult.OK
                       End If
                   Else
                       ' Any other form is treated as the file dialog and given the path.
                       ModalDismisser.PickFile(f, datei)
                   End If
               End Sub
    End Function

    ''' <summary>Writes a runnable shell script (for the programs a job starts) at path.</summary>
    Public Sub WriteScript(path As String, body As String)
        ' Lines end in LF after the sh shebang. chmod +x then marks the file executable, and
        ' WaitForExit ensures that is done before returning.
        IO.File.WriteAllText(path, "#!/bin/sh" & vbLf & body & vbLf)
        Process.Start("chmod", "+x '" & path & "'").WaitForExit()
    End Sub

    Public Function ListedIds(main As VertragMain) As List(Of Integer)
        Dim grid = Own(Of DataGridView)(main, "dgVertrag")
        ' Ids are sorted ascending so assertions don't depend on the grid's row order.
        Return grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CInt(r.Cells("colAutoID").Value)).OrderBy(Function(i) i).ToList()
    End Function

End Module

Public Class StartTests
    Implements IClassFixture(Of DatabaseFixture)

    Private ReadOnly db As DatabaseFixture

    Public Sub New(fixture As DatabaseFixture)
        db = fixture
    End Sub

    ''' <summary>
    ''' Contracts 1 and 2 run to 2099 while contract 3 ended in 2019, so only the first two must be
    ''' listed, counted and totalled.
    ''' </summary>
    <Fact>
    Public Sub TheListShowsTheValidContractsWithTheirTotals()
        db.DataSource.ExcecuteNonQuery("
INSERT INTO t_pm_doc (autoid, bezeichnung, typ, rkvid, laufzeitvon, laufzeitbis, auftragswert, auftragswertnetto) VALUES
  (1, 'Reinigung', 'Dienstleistung', '100001-01', '2020-01-01', '2099-12-31', 1200, 1000),
  (2, 'Miete Bauhof', 'Miete', '100002-01', '2020-01-01', '2099-12-31', 600, 500),
  (3, 'Wartung alt', 'Dienstleistung', '100001-01', '2015-01-01', '2019-12-31', 300, 250);
INSERT INTO t_pm_vertrag (vertragsid) VALUES (1), (2), (3);")
        Using dis As New ModalDismisser()
            Dim main = StartVertragMain(1)
            Assert.Equal({1, 2}, ListedIds(main))
            Dim cbTyp = Own(Of ComboBox)(main, "cbTyp")
            ' The type list starts with 'Bitte wählen' and shows each type once, although two
            ' contracts share 'Dienstleistung'.
            Assert.Equal({"Bitte wählen", "Dienstleistung", "Miete"}, cbTyp.Items.Cast(Of DataRowView)().Select(Function(r) r("typ").ToString()))
            Assert.Equal("Anzahl: 2", Own(Of Label)(main, "lblFilter").Text)
            Dim totals = Own(Of Label)(main, "lbAuftragswert").Text
            ' Totals cover listed contracts only: gross 1200 + 600 = 1800 and net 1000 + 500 =
            ' 1500, without contract 3's 300 and 250.
            Assert.Contains("Brutto:" & FormatNumber(1800, 2), totals)
            Assert.Contains("Netto:" & FormatNumber(1500, 2), totals)
            Assert.Empty(dis.Messages)
            main.ContainerForm.Close()
        End Using
    End Sub

End Class

Public Class RightsTests
    Implements IClassFixture(Of DatabaseFixture)

    Private ReadOnly db As DatabaseFixture

    Public Sub New(fixture As DatabaseFixture)
        db = fixture
    End Sub

    ''' <summary>Above group level 100 a contract is listed only with read right on its property or on one of its additional properties.</summary>
    <Fact>
    Public Sub AUserWithoutReadRightOnTheContractsPropertyDoesNotSeeIt()
        ' User 2 is in group 5 at level 200, with read on ProzessDokumente in general and on
        ' property 100001. Contract 1 sits on that property by its rkvid prefix and contract 3
        ' only through an additional property row. Contract 2 lies on 100002 alone.
        db.DataSource.ExcecuteNonQuery("
INSERT INTO sec_user VALUES (2, 'Leser');
INSERT INTO sec_group VALUES (5, 'Leser', '');
INSERT INTO sec_membership VALUES (2, 5);
INSERT INTO sec_policy (groupid, policyname, projectkey, allowread, allowwrite, grouplevel) VALUES
  (5, 'ProzessDokumente', NULL, 1, 0, 200), (5, 'ProzessDokumente', '100001', 1, 0, 200);
INSERT INTO t_pm_doc (autoid, bezeichnung, typ, rkvid, laufzeitbis) VALUES
  (1, 'Reinigung', 'Dienstleistung', '100001-01', '2099-12-31'),
  (2, 'Miete Bauhof', 'Miete', '100002-01', '2099-12-31'),
  (3, 'Winterdienst', 'Dienstleistung', '100002-02', '2099-12-31');
INSERT INTO t_pm_vertrag (vertragsid) VALUES (1), (2), (3);
INSERT INTO t_pm_vertrag_liegenschaft (vertragsid, liegid) VALUES (3, 100001);")
        Using New ModalDismisser()
            Dim main = StartVertragMain(2)
            ' Contract 2 is therefore hidden, while 1 and 3 are listed.
            Assert.Equal({1, 3}, ListedIds(main))
            main.ContainerForm.Close()
        End Using
    End Sub

End Class
