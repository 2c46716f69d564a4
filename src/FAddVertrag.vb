' Provides a dialog that collects the data for a new contract and stores it through
' Dblayer.InsertVertrag. On load it fills the status, description, type and property
' (Liegenschaft) combos from the data source. For groups above level 100, properties the user may
' not read are removed first. It then applies the prefill values p_Bezeichnung and p_Typ, so a
' caller must set these after construction and before the form loads. Saving requires a
' description, and for groups above level 500 also a chosen property. The search button opens a
' grid picker over the same filtered property list.
Imports TORTERIO.XMLStructure
Imports DRARALIOSecure

Public Class FAddVertrag
    '*********************************************************************************************
#Region "Beschreibung"
    'Kurzbeschreibung: 
    'Dialog zum Auswählen einer der in der DB gefundenen Vertragsart.
#End Region
    '*********************************************************************************************
#Region "Variablendeklaration"
    ''' <summary>
    ''' Data source handed to every Dblayer and FMCommon query and to the insert.
    ''' </summary>
    Private m_ds As TORTERIODataSource
    Private m_typ As String
#End Region
    ''' <summary>
    ''' Prefill value: when non-empty at load time it is inserted as the first description entry and
    ''' selected.
    ''' </summary>
    Public p_Bezeichnung As String
    Public p_Typ As String
    ''' <summary>
    ''' AssignHID and FromWI are only stored and passed unchanged to InsertVertrag on save. The
    ''' GroupLevel of SecPol decides filtering and whether a property is mandatory.
    ''' </summary>
    Sub New(ByVal ds As TORTERIODataSource, ByVal typ As String, ByVal AssignHID As String, ByVal FromWI As Boolean, ByVal SecPol As DRARALIOSecurityPolicy)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        m_ds = ds
        m_typ = typ

        m_AssignHID = AssignHID
        m_FromWI = FromWI
        m_secPolicy = SecPol
    End Sub
    Private m_AssignHID As String
    Private m_FromWI As Boolean
    Private m_secPolicy As DRARALIOSecurityPolicy
    ''' <summary>
    ''' Set during Load from the group level and read by cmdSave_Click to require a property.
    ''' </summary>
    Private m_LiegPflichtfeld As Boolean = False
    '--------------------------------------------------------------------------------------
    Private Sub FAddVertrag_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try

            'Eine nicht Administrierende Gruppe muss immer eine Liegenschaft angeben...
            'Das Pflichtfeld bei Liegenschaft ist gemeint, das bedeutet aber nicht das die Liegenschaft später fest nach der Stelle gesetzt ist.
            If m_secPolicy.GroupLevel > 500 Then
                m_LiegPflichtfeld = True
                cbTyp.DropDownStyle = ComboBoxStyle.DropDownList
            Else
                m_LiegPflichtfeld = False
            End If


            ' LoadPreFill must come after LoadComboBezeichnung and LoadTypen because it writes
            ' into their bound tables. The loaders catch their own errors, so mainly LoadPreFill
            ' failures reach the outer handler.
            LoadComboStatus()
            LoadComboBezeichnung()
            LoadTypen()
            LoadComboLiegenschaften()
            LoadBerechtigung()
            LoadPreFill()
        Catch ex As Exception
            MsgBox("Fehler beim Laden des Formulars. " & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
    '--------------------------------------------------------------------------------------
    Private Sub LoadComboTyp()
        Try
        Catch ex As Exception
            MsgBox("Fehler beim Befüllen der Combo Typ" & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
    '--------------------------------------------------------------------------------------
    Private Sub LoadComboStatus()
        Try
            Dim dt As DataTable = Dblayer.GetStatusAlle(m_ds)
            cbStatus.DisplayMember = "Status"
            cbStatus.ValueMember = "Status"
            cbStatus.DataSource = dt

            ' Preselects "G", the same code cmdSave_Click uses for a contract whose end date is
            ' not past.
            cbStatus.Text = "G"

        Catch ex As Exception
            MsgBox("Fehler beim Befüllen der Combo Status " & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
    Private Sub LoadComboBezeichnung()
        Try
            'Hole alle Bezeichnungen, die schon in anderen Verträgen benutzt werden
            Dim dtWert As DataTable = TORTERIO.BLL.FMCommon.GetDistinctWerteAusEinerSpalte(m_ds, "bezeichnung", "t_pm_doc", "")
            cbBezeichnung.DisplayMember = "distinctwert"
            cbBezeichnung.ValueMember = "distinctwert"
            cbBezeichnung.DataSource = dtWert
            ' Clears the text so binding does not leave an existing description preselected.
            cbBezeichnung.Text = ""
        Catch ex As Exception
            MsgBox("Fehler beim Befüllen der Combo Bezeichnung. " & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
    Private Sub LoadTypen()
        Try
            'Hole alle TYPEN, die schon in anderen Verträgen benutzt werden
            Dim dtWert As DataTable = TORTERIO.BLL.FMCommon.GetDistinctWerteAusEinerSpalte(m_ds, "typ", "t_pm_doc", "")
            cbTyp.DisplayMember = "distinctwert"
            cbTyp.ValueMember = "distinctwert"
            cbTyp.DataSource = dtWert
        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(FAddVertrag), "Fehler beim Befüllen der Typen " & ex.Message, ex)
        End Try
    End Sub
    '------------
    Private Sub LoadComboLiegenschaften()

        Try

            Dim dtWert As DataTable = Dblayer.GetLiegenschaften(m_ds)
            ' Groups at level 100 or below see every property unfiltered.
            If m_secPolicy.GroupLevel <= 100 Then
            Else
                'Sicherheitsrichtlinie für die Liegenschaften prüfen und das Feld gegebenenfalls ausblenden
                Dim secAllowed As DRARALIOSecurityPolicy
                Dim dr As DataRow
                ' Rows are collected first and removed after the loop, since removing from Rows
                ' while enumerating it would break the For Each.
                Dim delList As New ArrayList

                For Each dr In dtWert.Rows
                    Try

                        ' Looks up the inherited policy per property id. A lookup that throws is
                        ' treated like denied read access and the row is dropped.
                        secAllowed = DRARALIOSecurityProvider.GetInheritedSecPolicyProjectDependend("ProzessDokumente", dr("liegid"))

                        If secAllowed.AllowRead = False Then delList.Add(dr)

                    Catch ex As Exception
                        delList.Add(dr)
                    End Try
                Next

                Dim row As DataRow
                For Each row In delList
                    dtWert.Rows.Remove(row)
                Next

            End If


            ' Adds a "Bitte wählen" placeholder entry keyed on rkvid, so the combo can show that
            ' nothing is chosen yet.
            TORTERIO.BLL.FMCommon.InsertLeerzeileToDatatable(dtWert, "rkvid", "anzeige", "Bitte wählen")

            cbLiegenschaft.DisplayMember = "anzeige"
            ' SelectedValue is therefore the rkvid, which is saved as a string and matched against
            ' the picker result.
            cbLiegenschaft.ValueMember = "rkvid"
            cbLiegenschaft.DataSource = dtWert
        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(FAddVertrag), "Fehler bei Befüllen der Liegenschaften " & vbNewLine & ex.Message, ex)
        End Try
    End Sub
    '--------------
    '--------------------------------------------------------------------------------------

    Private Sub LoadBerechtigung()
        Try
        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(FAddVertrag), "Fehler beim Setzen der Berechtigung " & vbNewLine & ex.Message, ex)
        End Try
    End Sub
    '-------------------------------------------------------------------

    Private Sub LoadPreFill()
        ' In VB an unset (Nothing) string compares equal to String.Empty, so an unset field skips
        ' the prefill.
        If Me.p_Bezeichnung <> String.Empty Then
            ' The DataSource is the table bound in LoadComboBezeichnung. Inserting the value at
            ' position 0 makes sure SelectedValue can match it even if no contract uses it yet.
            Dim dtBezeichnung As Object = cbBezeichnung.DataSource
            Dim newBez As DataRow = dtBezeichnung.NewRow
            newBez("distinctwert") = p_Bezeichnung
            dtBezeichnung.Rows.InsertAt(newBez, 0)
            cbBezeichnung.SelectedValue = p_Bezeichnung
        End If

        If Me.p_Typ <> String.Empty Then
            Dim dtTyp As Object = cbTyp.DataSource
            Dim newTyp As DataRow = dtTyp.NewRow
            newTyp("distinctwert") = p_Typ
            dtTyp.Rows.InsertAt(newTyp, 0)
            cbTyp.SelectedValue = p_Typ
        End If

    End Sub
    '------------------------------------------------------------------------------------
    Private Sub cmdSave_Click(sender As System.Object, e As System.EventArgs) Handles cmdSave.Click
        Try

            ' Trimming makes a whitespace-only description count as empty.
            If Not cbBezeichnung.Text.Trim = String.Empty Then
                ErrorProvider1.SetError(cbBezeichnung, String.Empty)
                ' Only trailing spaces are removed, so leading spaces are saved as typed.
                cbBezeichnung.Text = cbBezeichnung.Text.TrimEnd(" "c)
                Dim state As String = "G"
                ' Example: an end date that is checked and set to yesterday gives "A". An
                ' unchecked end date gives "G" whatever value the picker holds.
                If dtpLaufzeitBis.Checked = True Then
                    If dtpLaufzeitBis.Value < Now Then
                        state = "A"
                    End If
                End If
                If m_LiegPflichtfeld Then
                    ' The mandatory check treats a SelectedValue of "-1" as no property chosen and
                    ' aborts before inserting.
                    If cbLiegenschaft.SelectedValue = "-1" Then
                        ErrorProvider1.SetError(cbLiegenschaft, "Es muss eine Liegenschaft ausgewählt werden.")
                        Exit Sub
                    End If

                End If
                ' Clears an error left by an earlier failed attempt once the property check
                ' passes.
                ErrorProvider1.SetError(cbLiegenschaft, "")
                ' Both dates are always passed together with their Checked flags, so the insert
                ' can tell a set date from an unchecked one. If it returns False the dialog stays
                ' open without a message.
                If Dblayer.InsertVertrag(m_ds, state, cbBezeichnung.Text, dtpLaufzeitVon.Value, dtpLaufzeitBis.Value, cbTyp.Text, dtpLaufzeitVon.Checked, dtpLaufzeitBis.Checked, m_AssignHID, m_FromWI, CStr(cbLiegenschaft.SelectedValue)) = True Then
                    MsgBox("Hinzufügen erfolgreich.", MsgBoxStyle.Information)
                    Me.Close()
                End If
            Else
                ErrorProvider1.SetError(cbBezeichnung, "Bezeichnung muss ausgefüllt werden.")
            End If
        Catch ex As Exception
            MsgBox("Fehler" & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    '----------------------------------------------------------------------------------------
    Private Sub cmdClose_Click(sender As System.Object, e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub


    Private Sub cmdSearch_Click(sender As Object, e As EventArgs) Handles cmdSearch.Click
        Try

            ' Column definitions for the picker grid: id, object id and display text, with the
            ' last column filling the remaining width.
            Dim dtspal As New TORTERIO.BLL.dtSpalten
            dtspal.AddNeueSpalte("colLiegid", "LIEGID", "liegid", 80, DataGridViewAutoSizeColumnMode.None)
            dtspal.AddNeueSpalte("colObjektID", "Objektid", "objid", 80, DataGridViewAutoSizeColumnMode.None)
            dtspal.AddNeueSpalte("colAnzeige ", "Wirtschaftskoerper", "anzeige", 180, DataGridViewAutoSizeColumnMode.Fill)

            ' Applies the same permission filtering as LoadComboLiegenschaften, so the picker
            ' offers only readable properties. No placeholder row is added here.
            Dim dtWert As DataTable = Dblayer.GetLiegenschaften(m_ds)
            If m_secPolicy.GroupLevel <= 100 Then
            Else
                'Sicherheitsrichtlinie für die Liegenschaften prüfen und das Feld gegebenenfalls ausblenden
                Dim secAllowed As DRARALIOSecurityPolicy
                Dim dr As DataRow
                Dim delList As New ArrayList

                For Each dr In dtWert.Rows
                    Try

                        secAllowed = DRARALIOSecurityProvider.GetInheritedSecPolicyProjectDependend("ProzessDokumente", dr("liegid"))

                        If secAllowed.AllowRead = False Then delList.Add(dr)

                    Catch ex As Exception
                        delList.Add(dr)
                    End Try
                Next

                Dim row As DataRow
                For Each row In delList
                    dtWert.Rows.Remove(row)
                Next

            End If


            ' The last argument names rkvid as the key column, so the returned selection can be
            ' assigned directly as the combo's value.
            Dim auswahl As New TORTERIO.BLL.FAuswahl(m_ds, "Auswahl Liegenschaft", My.Resources.PlugInIcon, "Liegenschaftsauswahl", dtWert, dtspal, "rkvid")
            auswahl.StartPosition = FormStartPosition.CenterParent
            auswahl.RueckgabeNumericOrString = TORTERIO.BLL.EnumRueckgabeNumericOrString.String
            auswahl.ShowDialog()
            ' An empty result leaves the current property selection unchanged.
            If auswahl.AuswahlString <> String.Empty Then
                cbLiegenschaft.SelectedValue = auswahl.AuswahlString

            End If

        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(FAddVertrag), "Fehler bei der Auswahl einer Liegenschaft " & vbNewLine & ex.Message, ex)
        End Try
    End Sub
End Class
