' Handles clicks on the contract detail control: choosing a cost centre from a selection dialog,
' opening a URL, two document dialogs for the current contract, adding a price history and saving
' insurance fields. Each handler stands alone and works on the shared dataset m_ds and, where
' needed, m_VertragID. Modal dialogs are created, shown and disposed within a single handler. Most
' handlers catch exceptions and pass them to LogHandler.ShowError.
Imports ISH
Imports ISH.BLL
Imports ISH.BLL.dtSpalten

Partial Public Class ucVertragDetail
    Inherits System.Windows.Forms.UserControl

    Private Sub tbKostenstelleZuweisen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbKostenstelleZuweisen.Click
        Dim sp As New TORTERIO.BLL.dtSpalten
        Dim SqlString As String = "select ID, UGROUP, OGROUP, NAME, VERWANTWORTLICHE, BESCHREIBUNG from T_KOSTEN order by ID"

        ' The four fixed 80-pixel columns keep their width, and the description column with Fill
        ' takes whatever width is left in the grid.
        sp.AddNeueSpalte("colName", "Name", "NAME", 80, DataGridViewAutoSizeColumnMode.None)
        sp.AddNeueSpalte("colUGROUP", "U-Gruppe", "UGROUP", 80, DataGridViewAutoSizeColumnMode.None)
        sp.AddNeueSpalte("colOGROUP", "O-Gruppe", "OGROUP", 80, DataGridViewAutoSizeColumnMode.None)
        sp.AddNeueSpalte("colVerwantwortliche", "Verantwortliche", "VERWANTWORTLICHE", 80, DataGridViewAutoSizeColumnMode.None)
        sp.AddNeueSpalte("colBeschreibung", "Beschreibung", "BESCHREIBUNG", 120, DataGridViewAutoSizeColumnMode.Fill)

        ' The final "ID" argument, together with the query's ID column, is passed to the dialog.
        Dim f As New TORTERIO.BLL.FAuswahl(m_ds, "Auswahl Kostenstelle", My.Resources.PlugInIcon, "Kostenstelle", SqlString, sp, "ID")
        f.StartPosition = FormStartPosition.CenterParent

        If f.ShowDialog() = DialogResult.OK Then
            ' With no selection string, the numeric ID is used as a string and 0 becomes -1, so
            ' AuswahlID 7 gives "7" and AuswahlID 0 gives "-1". Otherwise AuswahlString is used as
            ' it stands.
            cbKostenstelle.SelectedValue = If(f.AuswahlString = "", CObj(CStr(If(f.AuswahlID = 0, -1, f.AuswahlID))), CObj(f.AuswahlString))
        End If
        ' ShowDialog does not dispose a form when it closes, so it is disposed here explicitly.
        f.Dispose()
    End Sub

    Private Sub picKundmachung_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picKundmachung.Click
        ' An empty URL box skips Process.Start, which would otherwise be called with an empty
        ' name.
        If tbUrl.Text <> String.Empty Then
            Process.Start(tbUrl.Text)
        End If
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Try
            ' Only the number passed here (1352) separates this handler from LinkLabel4's handler
            ' (1351). The contract ID goes in as a string.
            Dim docManager As New TORTERIO.BLL.DRARALIO.FDoc(m_ds, Me.m_PluginManager, 1352, 1, CStr(m_VertragID), True)
            docManager.DocServerPath = TORTERIO.PropertyService.Get(Of String)("RKVView.Documents.DocServerPath", "L:\RKVView_Dokumente")
            docManager.DocServerVerifyPath = TORTERIO.PropertyService.Get(Of String)("RKVView.Documents.DocServerVerifyPath", "L:\RKVView_Dokumente\Verify")
            docManager.DocServerTimeOut = TORTERIO.PropertyService.Get(Of Integer)("RKVView.Documents.Timeout", 120)
            docManager.DocServerUse = TORTERIO.PropertyService.Get(Of Boolean)("RKVView.Documents.UseDocServer", True)

            docManager.ShowAddLink = True
            docManager.ShowEntfernenColumn = True
            ' The dialog is disposed only if ShowDialog returns normally. If an exception is
            ' thrown, Dispose is skipped and the catch reports the error.
            Call docManager.ShowDialog()
            docManager.Dispose()
            docManager = Nothing
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), " " & vbCrLf & ex.Message, ex)
        End Try
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Try
            Dim docManager As New TORTERIO.BLL.DRARALIO.FDoc(m_ds, Me.m_PluginManager, 1351, 1, CStr(m_VertragID), True)
            docManager.DocServerPath = TORTERIO.PropertyService.Get(Of String)("RKVView.Documents.DocServerPath", "L:\RKVView_Dokumente")
            docManager.DocServerVerifyPath = TORTERIO.PropertyService.Get(Of String)("RKVView.Documents.DocServerVerifyPath", "L:\RKVView_Dokumente\Verify")
            docManager.DocServerTimeOut = TORTERIO.PropertyService.Get(Of Integer)("RKVView.Documents.Timeout", 120)
            docManager.DocServerUse = TORTERIO.PropertyService.Get(Of Boolean)("RKVView.Documents.UseDocServer", True)

            docManager.ShowAddLink = True
            docManager.ShowEntfernenColumn = True
            Call docManager.ShowDialog()
            docManager.Dispose()
            docManager = Nothing
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), " " & vbCrLf & ex.Message, ex)
        End Try
    End Sub

    Private Sub btnAddPreishistorie_Click(sender As Object, e As EventArgs) Handles btnAddPreishistorie.Click
        Try
            Dim f As New FAddPreishistorie(Me.m_ds)
            f.ShowDialog()
            f.Dispose()
            ' The list is rebuilt whatever the dialog result was, so cancelling the dialog still
            ' triggers a reload.
            AddCustomPreishistorien()
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim hinzufügen einer neuen Preishistorie " & vbCrLf & ex.Message, ex)
        End Try
    End Sub

    Private Sub cmdSaveVersicherung_Click(sender As Object, e As EventArgs) Handles cmdSaveVersicherung.Click
        Try
            ' Without write permission nothing is saved and no message is shown.
            If m_SecPolicyTabVersicherungEditierbar.AllowWrite Then
                Dblayer.UpdateVersicherung(Me.m_ds, Me.m_VertragID, tbVersicherungKategorie.Text, tbVersicherungArt.Text, tbVersicherungPolizze.Text)
                ' The buttons are disabled after the database update, then SaveVertrag is raised.
                ' An exception from the update skips both steps.
                Me.ButtonsAktivSchalten(False)
                RaiseEvent SaveVertrag(Me, Nothing)
            End If
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVertragDetail), "Fehler beim Speichern der Versicherungsdaten (Zusatzrecht) " & vbCrLf & ex.Message, ex)
        End Try
    End Sub

End Class
