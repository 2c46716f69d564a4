Imports TORTERIO.XMLStructure

''' <summary>
''' Adds a base year (EnumArt.Basisjahr) or a year under a base year (EnumArt.Jahr) to an index.
''' </summary>
Public Class FAddIndex
    Private m_ds As TORTERIODataSource
    Private m_Art As EnumArt
    Private m_IndexUID As Guid
    Private m_Basisjahr As String

    Public Sub New(ds As TORTERIODataSource, art As EnumArt, indexUID As Guid, basisjahr As String, indexName As String)
        InitializeComponent()
        m_ds = ds
        m_Art = art
        m_IndexUID = indexUID
        m_Basisjahr = basisjahr
        lbIndex.Text = indexName & If(art = EnumArt.Jahr, " (Basisjahr " & basisjahr & ")", "")
        lbJahr.Text = If(art = EnumArt.Basisjahr, "Basisjahr:", "Jahr:")
        nudJahr.Value = Now.Year
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Try
            Speichern()
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            TORTERIO.LogHandler.ShowError(GetType(FAddIndex), "Fehler beim Speichern " & vbNewLine & ex.Message, ex)
        End Try
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Speichern()
        Throw New NotImplementedException()
    End Sub
End Class
