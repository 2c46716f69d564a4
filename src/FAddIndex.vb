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
            If Not Speichern() Then
                MsgBox("Das Jahr " & nudJahr.Value & " ist bereits vorhanden.", MsgBoxStyle.Exclamation)
                Return
            End If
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

    ''' <summary>A new base year starts with its own year; a year goes under the given base year.</summary>
    Private Function Speichern() As Boolean
        Dim jahr = CInt(nudJahr.Value)
        Return Dblayer.InsertIndexJahr(m_ds, m_IndexUID, If(m_Art = EnumArt.Basisjahr, CStr(jahr), m_Basisjahr), jahr)
    End Function
End Class
