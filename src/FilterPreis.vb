''' <summary>
''' Dialog for entering a price range filter. The caller passes the current enabled state. The
''' dialog only closes with OK once both bounds are numeric, and the caller then reads the fields.
''' </summary>
Public Class FilterPreis
    Public Sub New(ByVal isFilterAktiv As Boolean)

        ' This call is required by the designer.
        InitializeComponent()
        chkEnable.Checked = isFilterAktiv
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click
        ' Both range fields must pass IsNumeric, or the dialog stays open.
        If IsNumeric(tbPreisVon.Text) = True And IsNumeric(tbPreisBis.Text) = True Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            MsgBox("Die Eingaben müssen Numerisch sein", MsgBoxStyle.Information)
        End If

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        ' Fills the upper bound with a fixed value that passes the numeric check.
        tbPreisBis.Text = "999999999"
    End Sub
End Class
