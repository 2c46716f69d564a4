''' <summary>
''' Dialog for a date range filter; the caller reads the checkbox and both pickers after OK.
''' </summary>
Public Class FFilterDate
    Public Sub New(ByVal isFilterAktiv As Boolean)
        InitializeComponent()
        chkEnable.Checked = isFilterAktiv
    End Sub

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
