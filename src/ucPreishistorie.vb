' User control that shows the latest value, its date and its remark for one contract and price
' type, all read through GarlaRen.Dblayer. The constructor stores the data source, contract ID and
' price-type Guid, then loads the values at once. The button opens FPreishistorie modally with the
' same settings and reloads the display after it closes, whatever its result. Errors from loading
' or from the dialog go to LogHandler.ShowError instead of being thrown.
Imports System.Windows.Forms
Imports TORTERIO
Imports TORTERIO.XMLStructure
Imports TORTERIO.RsrcMgr

Public Class ucPreishistorie

    Private m_ds As TORTERIODataSource
    Private m_VertragID As Integer
    Private m_PreisTypID As Guid
    Private m_Button_Titel_Text As String
    Private m_Label_Column_Text As String
    Private m_ReadOnly As Boolean

    ''' <summary>
    ''' ReadOnly is only forwarded to FPreishistorie; this control offers no editing itself.
    ''' </summary>
    Public Sub New(ByVal ds As TORTERIODataSource, VertragID As Integer, ByVal PreisTypID As Guid, ByVal ShowAnmerkung As Boolean, ByVal Button_Titel_Text As String, ByVal Label_Column_Text As String, Optional ByVal [ReadOnly] As Boolean = False)
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        m_ds = ds
        m_VertragID = VertragID
        m_PreisTypID = PreisTypID
        m_Button_Titel_Text = Button_Titel_Text
        m_Label_Column_Text = Label_Column_Text
        m_ReadOnly = [ReadOnly]

        btnPreishistorie.Text = m_Button_Titel_Text

        If ShowAnmerkung = False Then
            tbAnmerkung.Visible = False
        End If

        'laden der Werte für das Label aktualisiert am.
        LoadValues()
    End Sub

    Private Sub btnPreishistorie_Click(sender As Object, e As EventArgs) Handles btnPreishistorie.Click
        Try
            Dim frm As New FPreishistorie(m_ds, m_VertragID, m_PreisTypID, m_Button_Titel_Text, m_Label_Column_Text, m_ReadOnly)
            frm.StartPosition = FormStartPosition.CenterParent
            If frm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                LoadValues()
            Else
                LoadValues()
            End If
            ' Needed because a form shown with ShowDialog is not disposed when it closes.
            frm.Dispose()
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler bei der Preishistorie" & ex.Message, ex)
        End Try

    End Sub

    Private Sub LoadValues()
        Try
            ' FormatNumber with 2 gives two decimals, so 7.5 shows as 7.50.
            tbAktWert.Text = FormatNumber(GarlaRen.Dblayer.GetLetztePreishistorie(m_ds, m_VertragID, m_PreisTypID), 2)

            lbaktDatum.Text = GarlaRen.Dblayer.GetActValueDate(m_ds, m_VertragID, m_PreisTypID)

            tbAnmerkung.Text = GarlaRen.Dblayer.GetActAnmerkung(m_ds, m_VertragID, m_PreisTypID)


        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Laden der Preishistoriedaten " & ex.Message, ex)
        End Try


    End Sub

    Private Sub ucPreishistorie_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
