''' <summary>
''' Shows one contractor's company and contact data in a user control and keeps the contractor ID on
''' the contract detail control in step with it. The combo box is filled from the data layer with a
''' leading placeholder entry whose value is -1. Picking an entry looks the contractor up by ID and
''' copies that row into the text boxes. Calling LoadTabAuftragnehmer with neu set also refills the
''' combo. The constructor must have stored the data source and the detail control before either
''' public method runs.
''' </summary>
Public Class ucAuftragnehmer

#Region "Declarations"
    Dim m_ds As TORTERIO.XMLStructure.TORTERIODataSource
    Dim m_ucVertragDetail As ucVertragDetail
#End Region

    Public Sub New(ByVal ds As TORTERIO.XMLStructure.TORTERIODataSource, ByVal vertragDetail As ucVertragDetail)

        InitializeComponent()
        m_ds = ds
        m_ucVertragDetail = vertragDetail

    End Sub
    Private Sub cbAuftragnehmer_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbAuftragnehmer.SelectedIndexChanged
        Try
            ' The selected value is the firmenautoid of the chosen entry. The placeholder -1
            ' matches no row, so it takes the ElseIf branch.
            Dim dtAuftragnehmer As DataTable = Dblayer.GetAuftragnehmerByID(m_ds, cbAuftragnehmer.SelectedValue)
            If dtAuftragnehmer.Rows.Count > 0 Then
                LoadTabAuftragnehmer(dtAuftragnehmer.Rows(0), False)
            ElseIf cbAuftragnehmer.SelectedValue = -1 Then
                ' A fresh row from the same table has DBNull in its columns, so the text boxes
                ' become empty and the stored contractor ID becomes -1.
                LoadTabAuftragnehmer(dtAuftragnehmer.NewRow, False)
            End If
        Catch ex As Exception
            MsgBox("Fehler in der Funktion " & ex.Message, vbCritical)
        End Try
    End Sub
    Public Sub LoadTabAuftragnehmer(ByVal dr As DataRow, ByVal neu As Boolean)
        Try
            'load auftragnehmer
            If Not IsDBNull(dr("auftragnehmerid")) Then
                ' This happens for every row loaded, even when neu is False, so the detail
                ' control's ID follows each selection.
                m_ucVertragDetail.m_AuftragnehmerID = dr("auftragnehmerid")
            Else
                m_ucVertragDetail.m_AuftragnehmerID = -1
                ' A new record with no contractor resets the combo to the placeholder.
                If neu Then LoadComboAuftragnehmer(-1)
            End If
            ' The combo is rebuilt and moved to the loaded contractor only when neu is set.
            ' Selection changes pass False, so the combo is not refilled while the user is
            ' choosing from it.
            If neu = True AndAlso Not IsDBNull(dr("auftragnehmerid")) Then
                LoadComboAuftragnehmer(dr("auftragnehmerid"))
            Else

            End If
            ' ToString turns DBNull into an empty string, so missing values clear a box instead of
            ' failing.
            tbFirma.Text = dr("Firmenname").ToString
            tbAdresse.Text = dr("Adresse").ToString
            tbTelefonnr.Text = dr("telefonnummer").ToString
            tbFaxnr.Text = dr("faxnummer").ToString
            tbEmail.Text = dr("EmailAdresse").ToString
            tbFirmenbuchnr.Text = dr("firmenbuchnr").ToString
            tbUIDNr.Text = dr("uidnr").ToString
            tbReferenznr.Text = dr("ankoerefnr").ToString
            tbAranr.Text = dr("aranr").ToString
            tbAnsprechperson1.Text = dr("ansprechperson1").ToString
            tbMobil1.Text = dr("mobil1").ToString
            tbEmail1.Text = dr("email1").ToString
            tbAnmerkung1.Text = dr("anmerkung1").ToString
            tbAnsprechperson2.Text = dr("ansprechperson2").ToString
            tbMobil2.Text = dr("mobil2").ToString
            tbEmail2.Text = dr("email2").ToString
            tbAnmerkung2.Text = dr("anmerkung2").ToString
        Catch ex As Exception
            MsgBox("Fehler beim Laden der Auftragnehmer. " & ex.Message, vbExclamation)
        End Try

    End Sub
    Public Sub LoadComboAuftragnehmer(ByVal SelectedValue As Integer)
        Try
            Dim DatatableAuftragnehmer As DataTable = Dblayer.GetAuftragnehmerGeber(m_ds)
            ' The placeholder goes in at index 0 with value -1, the value the other methods treat
            ' as no contractor.
            Dim row As DataRow = DatatableAuftragnehmer.NewRow()
            row("firmenautoid") = -1
            row("Firmenname") = "Bitte wählen"
            DatatableAuftragnehmer.Rows.InsertAt(row, 0)
            cbAuftragnehmer.ValueMember = "firmenautoid"
            cbAuftragnehmer.DisplayMember = "Firmenname"
            ' Setting DataSource can raise SelectedIndexChanged, which reloads the detail fields
            ' for whichever entry becomes selected.
            cbAuftragnehmer.DataSource = DatatableAuftragnehmer
            ' Otherwise the given ID is selected. For example, 12 moves to the entry whose
            ' firmenautoid is 12.
            If SelectedValue = -1 Or cbAuftragnehmer.SelectedValue = Nothing Then
                cbAuftragnehmer.SelectedValue = -1
            Else
                cbAuftragnehmer.SelectedValue = SelectedValue
            End If
        Catch ex As Exception
            MsgBox("Fehler beim Befüllen der Auftragnehmer." & ex.Message)
        End Try
    End Sub
End Class
