' Form that creates a contact person for the company passed to the constructor. Saving requires a
' non-empty name, then passes all four fields with the stored data source and company ID to
' Dblayer.InsertAnsprechpartner. The form closes only when that call returns True, and exceptions
' are shown in a message box.
Imports TORTERIO.XMLStructure
Imports TORTERIOUtil

Public Class FAddAnsprechpartner
    Dim m_ds As TORTERIODataSource
    Dim m_FirmenID As Integer
    Public Sub New(ds As TORTERIODataSource, FirmenID As Integer)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        m_ds = ds
        m_FirmenID = FirmenID
    End Sub
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Try
            ' Only the name is checked. Email, mobile and remark may be empty.
            If Not tbAnsprechpartner.Text = String.Empty Then
                ' Clears any error left from an earlier empty attempt.
                ErrorProvider1.SetError(tbAnsprechpartner, "")
                ' If this returns False, the form stays open without any message.
                If Dblayer.InsertAnsprechpartner(m_ds, m_FirmenID, tbAnsprechpartner.Text, tbEmail.Text, tbMobil.Text, tbAnmerkung.Text) Then
                    MsgBox("Anlegen erfolgreich. ", MsgBoxStyle.Information)
                    Me.Close()
                Else
                End If
            Else
                ErrorProvider1.SetError(tbAnsprechpartner, "Ansprechpartner muß ausgefüllt werden.")
            End If
        Catch ex As Exception
            MsgBox("Fehler beim Anlegen eines Ansprechpartners." + ex.Message(), MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
