' Loads the contract list, filters it by the user's rights, keeps the grid selection in step with
' the detail view, and adds contracts either by hand or from a document analysed by an AI service.
' LoadDG queries Dblayer using the checkbox and type controls, which LoadView restores from saved
' settings, and then binds the result through FillList. Both add handlers open FAddVertrag and
' take Dblayer.GetVertragsID as the contract to select. They reload the list and call
' MarkierungAusgewaehlteZeile, which reads m_LastSelected_DokID and m_FirstVisibleRowIndex.
' m_RejectEvents and m_LoadNew are shared flags that control how dgver_SelectionChanged passes
' rows to m_Detail.
Imports Crownwood.Magic.Common
Imports TORTERIO.BLL
Imports TORTERIO.Common
Imports TORTERIO.Common.Base.BaseCommon
Imports TORTERIO.Common.Events
Imports TORTERIO.Interfaces
Imports TORTERIO.PlugInLib
Imports TORTERIO.PlugInLib.PlugInManager
Imports TORTERIO.WPFExtensions
Imports TORTERIO.XMLStructure
Imports IV20.Dblayer
Imports Newtonsoft.Json.Linq
Imports SecurePolicyDefs
Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Threading
Imports System.Windows.Controls
Imports System.Windows.Threading
Imports Secure.Interface


Partial Public Class VertragMain
    Inherits AbstractPlugInUC


    ''' <summary>
    ''' Rebuilds m_dt from the database. The current filter controls drive the query, display
    ''' columns are added and filled per row, and rows the user may not see are removed before the
    ''' grid is refilled.
    ''' </summary>
    Private Sub LoadDG(Optional rejectRowChangedEvent As Boolean = True)
        Dim ErrorMessage As String = ""

        Try

            ' Checkbox items 1 to 6 each map to one query flag; item 0 is not read here.
            Dim AlleVerträge As Boolean = cmbCheck.CheckBoxItems(1).Checked
            Dim Neu As Boolean = cmbCheck.CheckBoxItems(2).Checked
            Dim Bearbeitung As Boolean = cmbCheck.CheckBoxItems(3).Checked
            Dim Abgelaufen As Boolean = cmbCheck.CheckBoxItems(4).Checked
            Dim Gueltig As Boolean = cmbCheck.CheckBoxItems(5).Checked
            Dim LaufzeitendeNichtBestaetigt As Boolean = cmbCheck.CheckBoxItems(6).Checked

            Dim Vertragstyp As String = cbTyp.Text

            ' The last argument passes whether the insurance security policy allows writing.
            Dim ResultTable As DataTable = Dblayer.GetVertraege(m_datasource,
                                                                Vertragstyp,
                                                                Gueltig,
                                                                Abgelaufen,
                                                                Bearbeitung,
                                                                Neu,
                                                                False,
                                                                FromWI,
                                                                AssignHID,
                                                                AlleVerträge,
                                                                m_DateFrom,
                                                                m_DateTo,
                                                                m_FilterDatumAktiv,
                                                                m_PreisFrom,
                                                                m_PreisTo,
                                                                m_FilterPreisAktiv,
                                                                LaufzeitendeNichtBestaetigt,
                                                                m_SecPolicyShowVersicherung.AllowWrite)

            ' These columns are not returned by the query; the row loop below fills them.
            ResultTable.Columns.Add("rowChecked", GetType(Boolean))
            ResultTable.Columns.Add("colFaerbung", GetType(Boolean))
            ResultTable.Columns.Add("colErstelltAm")
            ResultTable.Columns.Add("colGeandertAm")
            ResultTable.Columns.Add("colKostenstelleID", GetType(Integer))
            ResultTable.Columns.Add("colKostenstelle")

            ' An expression column, so the DataTable computes "Ja" or "Nein" from vertragbefristet
            ' itself and no per-row code is needed.
            ResultTable.Columns.Add("vertragbefristetText", GetType(String), "iif(vertragbefristet,'Ja','Nein')")

            '05.06.2020: Uid mittels UIDNameConverter konvertieren und hinter Datum anzeigen
            Dim conv As New TORTERIO.BLL.UIDNameConverter
            For Each Row As DataRow In ResultTable.Rows
                ' A cntFaerbung of 0 gives False; any other value marks the row for colouring.
                If (Row("cntFaerbung") = 0) Then Row("colFaerbung") = False Else Row("colFaerbung") = True
                Row("rowChecked") = False

                ' The IsDBNull test comes first so that AndAlso never compares a DBNull value with
                ' True.
                If (Not IsDBNull(Row("Vertraggekuendigt"))) AndAlso Row("Vertraggekuendigt") = True Then
                    Row("Vgekuendigt") = "Ja"
                Else
                    Row("Vgekuendigt") = "Nein"
                End If

                Row("colErstelltAm") = (Row("CRDAT").ToString() & " (") & conv.Convert(Row("CRUID").ToString(), GetType(String), Nothing, CultureInfo.CurrentCulture) & ")"
                Row("colGeandertAm") = (Row("CHDAT").ToString() & " (") & conv.Convert(Row("CHUID").ToString(), GetType(String), Nothing, CultureInfo.CurrentCulture) & ")"

                ' When both the date and the converted name are empty, the concatenation yields
                ' exactly " ()", which is replaced by an empty cell.
                If Row("colErstelltAm").ToString() = " ()" Then Row("colErstelltAm") = ""
                If Row("colGeandertAm").ToString() = " ()" Then Row("colGeandertAm") = ""
            Next


            ' Rows are filtered by rights only for group levels above 100; at 100 or below every
            ' returned row stays in the list.
            If m_SecPolicy.GroupLevel > 100 Then
                'Abstufung der Rechte darstellen
                Dim ListevonVertraegen As New ArrayList()

                ' Loads all policies for "ProzessDokumente"; their group remarks are scanned below
                ' for contract types.
                Dim AvailablesecPolicies As Dictionary(Of Integer, DRARALIOSecurityPolicy) = DRARALIOSecurityProvider.GetSecurityPolicies("ProzessDokumente")

                'Rechte auslesen. werden mit ??? gekennzeichnet
                Dim FullAccess As New HashSet(Of String)
                ' A remark starting with "???" lists contract types separated by semicolons. For
                ' example "???A;B;" yields A and B, and the empty trailing entry is skipped.
                ' Replace removes every "???" in the remark, not only the prefix.
                For Each parent As Secure.Interface.ISecurityPolicy In AvailablesecPolicies.Values
                    If parent.Group.Remark.StartsWith("???") Then
                        Dim RightsAll As String = parent.Group.Remark
                        RightsAll = RightsAll.Replace("???", "")
                        Dim Rights() As String = RightsAll.Split(";"c)
                        For Each Right As String In Rights
                            If Right <> "" Then
                                FullAccess.Add(Right)
                            End If
                        Next

                    End If
                Next
                ' Rows to hide are collected first and removed after the loop, because removing
                ' rows from the Rows collection while enumerating it would break the For Each.
                For Each Row As DataRow In ResultTable.Rows
                    Try
                        Dim SecPol As DRARALIOSecurityPolicy
                        ' Rows without an rkvid are always hidden at this level. OrElse keeps the
                        ' string comparison from running on DBNull.
                        If IsDBNull(Row("rkvid")) OrElse Row("rkvid") = "" Then
                            ListevonVertraegen.Add(Row)
                            Continue For
                        Else

                            'LRSeitepatch
                            If m_FromWI Then
                                ' When opened from WI, the rights come from the
                                ' "ProzessDokumente_DOX" policy instead of "ProzessDokumente".
                                SecPol = DRARALIOSecurityProvider.GetInheritedSecPolicyProjectDependend("ProzessDokumente_DOX", Row("rkvid"))
                            Else
                                Dim verbrauchsstelle As String = ""

                                SecPol = DRARALIOSecurityProvider.GetInheritedSecPolicyProjectDependend("ProzessDokumente", Row("rkvid"))

                                'LRSeite abfragen. 
                                If Not SecPol.AllowRead AndAlso Not SecPol.AllowWrite AndAlso SecPol.GroupLevel = 9999 Then
                                    ' If the policy grants neither read nor write and has group
                                    ' level 9999, the lookup is repeated with the first six
                                    ' characters of rkvid. An rkvid shorter than six characters
                                    ' throws, and the Catch below hides that row.
                                    SecPol = DRARALIOSecurityProvider.GetInheritedSecPolicyProjectDependend("ProzessDokumente", Row("rkvid").ToString.Substring(0, 6))
                                End If
                            End If
                        End If


                        ' When any full-access types were collected, every row whose vertragsart
                        ' is not among them is hidden. Rows whose type is listed still go through
                        ' the read check below.
                        If FullAccess IsNot Nothing AndAlso FullAccess.Count > 0 Then
                            'man hat Vollzugriff
                            If Not FullAccess.Contains(Row("vertragsart").ToString()) Then
                                ListevonVertraegen.Add(Row)
                                Continue For
                            End If
                        End If


                        'Modifikation 11.05.2015
                        If Not SecPol.AllowRead Then
                            ' Without read rights on the main rkvid, the comma-separated
                            ' zusLiegIDs are tried in turn, and the first one that grants read
                            ' keeps the row. For "12,34", if 12 is denied and 34 allowed, the row
                            ' stays. A null zusLiegIDs hides the row.
                            If Not IsDBNull(Row("zusLiegIDs")) Then
                                Dim zusLiegIDs() As String = Row("zusLiegIDS").ToString.Split(","c)
                                Dim AbortCheck As Boolean = True
                                'Umstellung 11.06.2018
                                ' Alle Liegenschaften abfragen, wenn Rechte da sind. => kein ausblenden
                                For Each zusLiegID As String In zusLiegIDs

                                    SecPol = DRARALIOSecurityProvider.GetInheritedSecPolicyProjectDependend("ProzessDokumente", zusLiegID)

                                    If SecPol.AllowRead Then
                                        AbortCheck = False
                                        Exit For
                                    End If
                                Next
                                If AbortCheck Then
                                    'nur wenn alle Liegenschaften ohne Rechte sind ausblenden
                                    ListevonVertraegen.Add(Row)
                                    Continue For
                                End If
                            Else
                                ListevonVertraegen.Add(Row)
                                Continue For
                            End If
                        Else
                            ' Read rights on the main rkvid keep the row.
                            Continue For
                        End If
                    Catch ex As Exception
                        'Ziel: Wegen Benachrichtigung
                        If Not ListevonVertraegen.Contains(Row) Then
                            ' Any error while checking a row hides it. The Contains test stops a
                            ' row from being added twice when it was already queued before the
                            ' exception.
                            ListevonVertraegen.Add(Row)
                        End If
                    End Try

                Next

                'removal
                For Each RowForRemove As DataRow In ListevonVertraegen
                    ' Removes the hidden rows only after all checks are done.
                    ResultTable.Rows.Remove(RowForRemove)
                Next

            End If


            ' Stores the filtered table in m_dt, the field shared with the rest of the control.
            m_dt = ResultTable

            'ColumnListe anlegen
            Dim ColumnList As New List(Of DataColumn)
            For Each column In ResultTable.Columns
                ColumnList.Add(column)
            Next


            ' While FillList repopulates the grid, m_RejectEvents makes dgver_SelectionChanged
            ' ignore the intermediate selection changes. The explicit call below then syncs the
            ' detail view once with the final selection.
            m_RejectEvents = True
            FillList(DataGridFilterBox1.SetFiltertext, True)
            m_RejectEvents = False

            dgver_SelectionChanged(dgVertrag, EventArgs.Empty)

        Catch ex As Exception
            ' Load errors are shown in a message box, and the grid keeps whatever it held before.
            MsgBox("Fehler beim Laden. " & ex.Message & " " & ErrorMessage)
        End Try

    End Sub

    ''' <summary>
    ''' Applies the user's saved column layout to dgVertrag, then restores the saved filter controls
    ''' from key/value rows. LoadDG reads cmbCheck and cbTyp, so the restored filters only affect
    ''' the list when LoadDG runs after this.
    ''' </summary>
    Private Sub LoadView()
        Try
            FMWPFLayer.ApplyListenansicht(m_datasource, "ProzessDokumente", "Uebersicht", DRARALIOSecurityProvider.CurrentUser.ID, dgVertrag)

            Dim Einstellungen As DataTable = FMCommon.GetFilterEinstellungen(m_datasource, "ProzessDokumente", "FilterEinstellung",
                                                                             DRARALIOSecurityProvider.CurrentUser.ID)

            For Each row As DataRow In Einstellungen.Rows
                ' Keys are matched one by one and unknown keys are ignored. "Bearbeiter" selects
                ' every combo item whose Bearbeiter equals the stored value.
                If row.Item("key") = "Bearbeiter" Then
                    Dim s As String = row.Item("value").ToString
                    For Each citem As ComboBearbeiterItem In cmbCheckBearbeiter.Items
                        If citem.Bearbeiter = s Then citem.IsSelected = True
                    Next
                ElseIf row.Item("key") = "Alle" Then
                    ' The stored value is converted implicitly to Boolean. The indices match the
                    ' ones LoadDG reads; no key restores item 6.
                    cmbCheck.CheckBoxItems(1).Checked = row.Item("value")
                ElseIf row.Item("key") = "Neu" Then
                    cmbCheck.CheckBoxItems(2).Checked = row.Item("value")
                ElseIf row.Item("key") = "Bearbeitung" Then
                    cmbCheck.CheckBoxItems(3).Checked = row.Item("value")
                ElseIf row.Item("key") = "Abgelaufen" Then
                    cmbCheck.CheckBoxItems(4).Checked = row.Item("value")
                ElseIf row.Item("key") = "Gueltig" Then
                    cmbCheck.CheckBoxItems(5).Checked = row.Item("value")

                ElseIf row.Item("key") = "FiltertextBox" Then
                    ' An empty saved filter text falls back to the placeholder text from the
                    ' resources.
                    If row.Item("Value") = "" Then
                        DataGridFilterBox1.SetFiltertext = My.Resources.strFilterBox
                    Else
                        DataGridFilterBox1.SetFiltertext = row.Item("value")
                    End If
                ElseIf row.Item("key") = "Vertragstyp" Then
                    ' An empty Vertragstyp leaves the type combo at its current value.
                    If row.Item("value").ToString <> String.Empty Then
                        cbTyp.SelectedValue = row.Item("value")
                    End If
                End If
            Next
        Catch ex As Exception
            ' An exception stops the loop, so any settings after the failing row stay unapplied.
            TORTERIO.LogHandler.ShowError(GetType(VertragMain), "Fehler beim Laden der Einstellungen " & vbNewLine & ex.Message, ex)
        End Try

    End Sub


    ''' <summary>
    ''' Selects the grid row whose colAutoID equals m_LastSelected_DokID (-1 means none) and makes
    ''' its index the scroll target. If no row matches, m_FirstVisibleRowIndex keeps whatever value
    ''' it already had.
    ''' </summary>
    Private Sub MarkierungAusgewaehlteZeile()
        Try
            If m_LastSelected_DokID <> -1 Then
                For Each row As DataGridViewRow In dgVertrag.Rows
                    If row.Cells().Item("colAutoID").Value = m_LastSelected_DokID Then
                        row.Selected = True
                        m_FirstVisibleRowIndex = row.Index
                        Exit For
                    End If
                Next
            End If
            If m_FirstVisibleRowIndex <> -1 Then
                ' Scrolls so that the remembered row is the first one shown.
                dgVertrag.FirstDisplayedScrollingRowIndex = m_FirstVisibleRowIndex
            End If
            dgVertrag.Focus()
        Catch ex As Exception

            ' Errors are only logged, because this runs after the list has already loaded.
            TORTERIO.LogHandler.LogError(GetType(VertragMain), "Fehler " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Manual add: shows the modal FAddVertrag dialog, then selects the ID returned by
    ''' Dblayer.GetVertragsID in the reloaded list.
    ''' </summary>
    Private Sub HinfzufügenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HinfzufügenToolStripMenuItem.Click
        Try
            Dim AddVertrag As New FAddVertrag(m_datasource, CStr(cbTyp.SelectedValue), m_AssignHID, FromWI, m_SecPolicy)
            AddVertrag.StartPosition = FormStartPosition.CenterParent
            AddVertrag.ShowDialog()

            m_LastSelected_DokID = Dblayer.GetVertragsID(m_datasource)
            ' RowCount is read before the reload and serves as the fallback scroll position when
            ' the ID is not found in the grid.
            m_FirstVisibleRowIndex = dgVertrag.RowCount - 2

            ' ComboReload is set before the reload. m_LoadNew stays True only while the row is
            ' marked, so the SelectionChanged fired by that selection passes True to RowSelection.
            m_Detail.ComboReload = True
            ReloadDatenWithoutRowChangeSupress()

            m_LoadNew = True
            MarkierungAusgewaehlteZeile()
            m_LoadNew = False

        Catch ex As Exception
            MsgBox("Fehler beim Hinzufügen." & ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' AI-assisted add. The user picks a file, which is sent with a keyword prompt for analysis on
    ''' a background task while a modal wait dialog runs. The JSON result prefills FAddVertrag. If a
    ''' new contract was created, the result also fills and flags detail fields, and the file is
    ''' stored as a document of that contract.
    ''' </summary>
    Private Sub HinfzufuegenAIToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HinfzufuegenAIToolStripMenuItem.Click
        Try
            Dim DMSNotifcations As TORTERIO.ControlContentChangedProvider = m_Detail.ContentChangedProvider
            Dim secProv = PlugInManager.Instance.SecurityProvider
            'Datei auswählen und Extension erkennen

            'IVDokument auslesen
            Dim existingVertragsID As Integer = Dblayer.GetVertragsID(m_datasource)

            Dim Dateiname As String
            ' Only one existing file may be chosen. Cancelling shows a message and ends the
            ' handler.
            Dim fileDialog = New OpenFileDialog()
            fileDialog.Filter = "Alle Dateien (*.*)|*.*"
            fileDialog.Multiselect = False
            fileDialog.CheckFileExists = True
            fileDialog.CheckPathExists = True
            fileDialog.DereferenceLinks = False

            If fileDialog.ShowDialog() = DialogResult.OK Then
                Dateiname = fileDialog.FileName
            Else
                TORTERIO.LogHandler.ShowError(GetType(VertragMain), "Keine Datei ausgewählt")
                Return
            End If

            ' The document is built from the file's name, bytes and extension now; its keys are
            ' set later, once the new contract ID is known.
            Dim importDoc As New TORTERIO.BLL.Documents.Document()
            importDoc.Name = IO.Path.GetFileName(Dateiname)
            importDoc.Data = File.ReadAllBytes(Dateiname)
            importDoc.Ext = Path.GetExtension(Dateiname)


            ' The two keyword definition tables feed the default prompt, and the
            ' $DokumentKategorie$ placeholder is filled with the document categories.
            Dim DokumentenSchlagworter As DataTable = TORTERIO.BLL.FMDocuments.GetAlleSchlagwortdefinitionen(m_datasource, "Schlagwort")
            Dim DokumentenSchlagworter2 As DataTable = TORTERIO.BLL.FMDocuments.GetAlleSchlagwortdefinitionen(m_datasource, "Schlagwort2")
            'Prompt mit Schlagworten aufbauen.
            Dim Prompt = TORTERIO.BLL.LLMExtensions.GetDefaultDocumentAnalyzePrompt(m_datasource, DokumentenSchlagworter, DokumentenSchlagworter2)
            Prompt.Add("$DokumentKategorie$", TORTERIO.BLL.LLMExtensions.GetDocumentCategories(m_datasource)) 'zur Kategoriebestimmung nötig!

            Dim ChatCompletionMessage As String
            ' The same token source is passed to the wait dialog and to Task.Run, so the dialog
            ' can request cancellation.
            Dim cts As New CancellationTokenSource
            ' start an asynchronous process
            Dim ShowWait As New TORTERIO.BLL.ucWait(cts, "Bitte warten Sie einen Moment")
            ShowWait.Topmost = True


            ' The analysis runs on the thread pool so that the UI thread stays free to show the
            ' modal wait dialog.
            Dim runningTaskProcess As Task(Of String) = Task.Run(
                Function()
                    Return TORTERIO.BLL.LLMExtensions.AnalyzeDocument(m_datasource, importDoc, Prompt)


                End Function, cts.Token
            )

            ' Captured on the UI thread before the continuation, because inside the continuation
            ' CurrentDispatcher would belong to the worker thread.
            Dim refDispatcher = Dispatcher.CurrentDispatcher


            ' The continuation runs for every task outcome and closes the wait dialog through the
            ' UI dispatcher, which ends the ShowDialog call below.
            runningTaskProcess.ContinueWith(Sub(t)
                                                ' You have to invoke the main UI thread if you want to change the ui from here
                                                ' otherwise you also have to access and resolve the ui thread from the application
                                                ' You can access the UI thread with System.Windows.Threading.Dispatcher.CurrentDispatcher
                                                ' but in other thread scnearios you have to access the apps main thread
                                                'in windows forms you usually need a Action to for dispatcher invoke in wpf you only need a dispatcherpriority

                                                refDispatcher.BeginInvoke(DispatcherPriority.Normal, New Action(Sub() ShowWait.Close()))
                                                'wenn gecanceled wurde kein Fehler, als erfolgreicher Cancel werden! => also return vor dem Error weiterbearbeiten

                                            End Sub)
            ' Blocks here until the continuation or the user closes the dialog.
            ShowWait.ShowDialog()

            ' IsCanceled is set only if the token was cancelled before the delegate started. A
            ' cancel during AnalyzeDocument lets the task finish, and its result is not used.
            If runningTaskProcess.IsCanceled OrElse cts.IsCancellationRequested Then

                TORTERIO.LogHandler.ShowError(GetType(VertragMain), "Vorgang wurde erfolgreich abgebrochen")
                Return
            Else
                ' Result rethrows the exception of a faulted task as an AggregateException, which
                ' the outer Catch reports.
                ChatCompletionMessage = runningTaskProcess.Result
                ChatCompletionMessage.Trim("["c)


                ' Any response that contains the quoted key "error" is treated as a failed
                ' analysis and shown to the user.
                If ChatCompletionMessage.Contains("""error""") Then
                    TORTERIO.LogHandler.ShowError(GetType(BLL.Documents.FDocAdd), "Die Analyze ist leider fehlgeschlagen" & vbCrLf &
                                             ChatCompletionMessage)
                    Return

                End If

            End If

            ' ClearOutput returns the parsed array together with a success flag; a False flag ends
            ' the handler with a message.
            Dim Response As ValueTuple(Of JArray, Boolean) = LLMConnector.GeneralUtils.ClearOutput(ChatCompletionMessage)

            'Antwort auswerten.
            If Response.Item2 = False Then
                TORTERIO.LogHandler.ShowError(GetType(BLL.Documents.FDocAdd), "Die Analyze ist leider fehlgeschlagen.")
                Return
            Else
                ' Only the first array element is used. If it is not a JSON object, the cast
                ' throws into the outer Catch.
                Dim Result As JObject = CType(Response.Item1(0), JObject)
                Dim AddVertrag As New FAddVertrag(m_datasource, CStr(cbTyp.SelectedValue), m_AssignHID, FromWI, m_SecPolicy)

                AddVertrag.StartPosition = FormStartPosition.CenterParent
                ' Missing keys leave the fields empty. An AI title is prefixed with "KI: ".
                AddVertrag.p_Bezeichnung = If(Result.ContainsKey("bezeichnung"), "KI: " + Result.Item("bezeichnung").ToString, "")
                AddVertrag.p_Typ = If(Result.ContainsKey("doctype"), Result.Item("doctype").ToString, "")

                ' Dates are parsed with Date.Parse in the current culture. Text that cannot be
                ' parsed throws before the dialog opens, and the outer Catch reports it.
                If Result.ContainsKey("rtfrom") Then
                    Dim s As String = Result.Item("rtfrom").ToString
                    If Not String.IsNullOrWhiteSpace(s) Then
                        AddVertrag.dtpLaufzeitVon.Value = Date.Parse(s)
                    End If
                End If
                If Result.ContainsKey("rtto") Then
                    Dim s As String = Result.Item("rtto").ToString
                    If Not String.IsNullOrWhiteSpace(s) Then
                        ' The end picker is optional, so it is checked before its value is set.
                        AddVertrag.dtpLaufzeitBis.Checked = True
                        AddVertrag.dtpLaufzeitBis.Value = Date.Parse(s)
                    End If
                End If
                m_Detail.cbBezeichnung.Refresh()
                AddVertrag.ShowDialog()

                m_LastSelected_DokID = Dblayer.GetVertragsID(m_datasource)
                ' The ID is compared with the one read before the file dialog. If they are equal,
                ' no new contract was saved (for example, the dialog was cancelled), so nothing is
                ' flagged and the file is not stored.
                If existingVertragsID = m_LastSelected_DokID Then Return
                m_Detail.ComboReload = True
                ReloadDatenWithoutRowChangeSupress()
                MarkierungAusgewaehlteZeile()
                ' ImageList.IndexOfKey returns -1 when no "AI_Content_Changed" image exists. The
                ' tabs below all get this index.
                Dim AIIndex As Integer = m_Detail.TaBControl1.ImageList.Images.IndexOfKey("AI_Content_Changed")
                m_Detail.tbBemerkung.Text = CStr(Result.Item("zusammenfassung"))
                m_Detail.TabBemerkung.ImageIndex = AIIndex

                m_Detail.TabDaten.ImageIndex = AIIndex
                m_Detail.tabUebersicht.ImageIndex = AIIndex

                ' Notifications are set only for fields that the analysis actually supplied, on
                ' both the data and the overview controls.
                If Result.ContainsKey("bezeichnung") Then
                    DMSNotifcations.SetNotification(m_Detail.cbBezeichnung, "KI analysiert")
                    DMSNotifcations.SetNotification(m_Detail.cbBezeichnungUebersicht, "KI analysiert")
                End If


                If Result.ContainsKey("rtfrom") Then
                    Dim s As String = Result.Item("rtfrom").ToString
                    If Not String.IsNullOrWhiteSpace(s) Then
                        DMSNotifcations.SetNotification(m_Detail.dtpLaufzeitVon, "KI analysiert")
                        DMSNotifcations.SetNotification(m_Detail.dtpLaufzeitVonUebersicht, "KI analysiert")
                    End If


                End If
                If Result.ContainsKey("rtto") Then
                    Dim s As String = Result.Item("rtto").ToString
                    If Not String.IsNullOrWhiteSpace(s) Then
                        DMSNotifcations.SetNotification(m_Detail.dtpLaufzeitBis, "KI analysiert")
                        DMSNotifcations.SetNotification(m_Detail.dtpLaufzeitBisUebersicht, "KI analysiert")
                    End If
                End If
                If Result.ContainsKey("docdate") Then
                    Dim s As String = Result.Item("docdate").ToString
                    If Not String.IsNullOrWhiteSpace(s) Then
                        ' The document date is not prefilled in the dialog. It is written straight
                        ' into the detail view of the newly selected contract.
                        m_Detail.dtpVertrag.Checked = True
                        m_Detail.dtpVertrag.Value = Date.Parse(s)
                        DMSNotifcations.SetNotification(m_Detail.dtpVertrag, "KI analysiert")
                        DMSNotifcations.SetNotification(m_Detail.dtpVertragUebersicht, "KI analysiert")

                    End If

                End If

                'Dokument hinzufügen.
                importDoc.KeyType = BLL.Documents.DocumentHelper.DocumentKeyType.PMDocNr
                ' Links the stored file to the new contract through its key. For example, contract
                ' 4711 gives "PMDOC-4711".
                importDoc.Key = "PMDOC-" & m_LastSelected_DokID.ToString()
                importDoc.Sub_Key_Type = String.Empty
                importDoc.Sub_Key_Value = String.Empty

                importDoc.Category = 1350   'Dokument
                importDoc.Word = 10
                ' DataType is set to PDF whatever the file's extension, while Ext keeps the real
                ' one.
                importDoc.DataType = BLL.Documents.DocumentHelper.DocumentDataType.PDF
                importDoc.BinaryFormat = BLL.Documents.DocumentHelper.DocumentBinaryFormat.Provided
                importDoc.Bezeichnung = importDoc.Name


                ' Stores the document under the current user's ID.
                Dim neueDocID As Integer = BLL.Documents.DocumentHelper.AddDocument(importDoc, m_datasource, PlugInManager.Instance,
                                                                            PlugInManager.Instance.SecurityProvider.CurrentUser.ID)

                ' Reloads the documents tab. DoEvents then processes the pending paint messages,
                ' so the refreshed detail appears before the handler returns.
                m_Detail.LoadTabDokumenteAndVertrag()
                m_Detail.Refresh()
                m_Detail.Invalidate()
                Application.DoEvents()
            End If

        Catch ex As Exception
            ' Any failure along the way is shown. Contracts or documents already saved by then
            ' remain.
            TORTERIO.LogHandler.ShowError(GetType(VertragMain), "Fehler beim Hinzufügen mit KI" & vbNewLine & ex.Message, ex)

        End Try

    End Sub


    ''' <summary>
    ''' Does nothing while m_RejectEvents is set. Otherwise it hands the first selected row's
    ''' DataRow, or Nothing, to m_Detail together with m_LoadNew, and then collapses the details for
    ''' an empty grid or expands them when rows exist and the list was not opened from WI.
    ''' </summary>
    Private Sub dgver_SelectionChanged(sender As Object, e As EventArgs) Handles dgVertrag.SelectionChanged
        Try
            If Not m_RejectEvents Then
                If Me.m_Detail IsNot Nothing Then
                    Me.m_Detail.SuspendLayout()
                    If dgVertrag.SelectedRows.Count > 0 Then
                        ' The grid is bound to a DataView, so each bound item is a DataRowView
                        ' that wraps a row of m_dt.
                        Dim ZeilenDetails As DataRowView = DirectCast(dgVertrag.SelectedRows.Item(0).DataBoundItem, DataRowView)
                        m_Detail.RowSelection(ZeilenDetails.Row, m_LoadNew)
                    Else
                        m_Detail.RowSelection(Nothing, m_LoadNew)
                    End If


                    If dgVertrag.Rows.Count = 0 Then
                        If Me.panVertrag.Panel2Collapsed = False Then
                            ' DetailsEinAusblenden toggles the panel, so it is called only when
                            ' the panel is currently expanded, which collapses it.
                            Me.DetailsEinAusblenden(False)
                        End If

                    Else
                        If Me.panVertrag.Panel2Collapsed = True And Me.FromWI = False Then
                            Me.DetailsEinAusblenden(True)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception

            TORTERIO.LogHandler.LogError(GetType(VertragMain), "Fehler beim Zeilenwechsel.", ex)

        End Try
        ' Placed after the Try block so that layout resumes even when row selection threw.
        If m_Detail IsNot Nothing Then Me.m_Detail.ResumeLayout()

    End Sub


    Private Sub lnkDetails_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkDetails.LinkClicked
        ' With False, the call toggles the panel unless the details are hidden by HideDetails or
        ' m_ShowDetails.
        DetailsEinAusblenden(False)

    End Sub

    ''' <summary>
    ''' Toggles the detail panel. It is forced collapsed when HideDetails is set or m_ShowDetails is
    ''' off. For example, a collapsed panel with HideDetails False and m_ShowDetails True gives Not
    ''' True OrElse False, which is False, so the panel opens.
    ''' </summary>
    Private Sub DetailsEinAusblenden(Erstmalig As Boolean)
        Try
            panVertrag.Panel2Collapsed = Not panVertrag.Panel2Collapsed OrElse (Me.HideDetails OrElse
               Not Me.m_ShowDetails)

            'Werte zurücksetzen wenn Wert wieder aufgeklappt
            If Erstmalig AndAlso Not Me.HideDetails AndAlso Me.m_ShowDetails Then
                panVertrag.Panel2Collapsed = False
            Else

                panVertrag.Panel2MinSize = 380
                panVertrag.SplitterDistance = 1180
            End If
            panVertrag.IsSplitterFixed = False

            ' The link text and m_Einblenden both follow the final collapsed state, so they stay
            ' consistent whichever branch set it.
            If panVertrag.Panel2Collapsed = False Then
                lnkDetails.Text = "Details ausblenden..."
                m_Einblenden = True


            Else
                lnkDetails.Text = "Details einblenden..."
                m_Einblenden = False


            End If


        Catch ex As Exception
        End Try
    End Sub


End Class
