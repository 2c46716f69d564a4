Imports System.Reflection

''' <summary>
''' Answers the modal boxes a job opens, as a user would: every 50 ms on the UI thread it hands each
''' open dialog to <see cref="OnDialog"/> (default: close it with <see cref="Answer"/>) and records
''' the text of each message box in <see cref="Messages"/>. A dialog is handed on through BeginInvoke,
''' and again only once that call has returned, so that a box it opens in turn is answered too (the
''' timer does not tick while its own handler runs).
''' </summary>
Public Class ModalDismisser
    Implements IDisposable

    Public ReadOnly Messages As New List(Of String)
    Public Answer As DialogResult = DialogResult.OK
    Public OnDialog As Action(Of Form)
    Private WithEvents m_Timer As New Timer With {.Interval = 50}
    Private ReadOnly m_Pending As New HashSet(Of Form)

    Public Sub New()
        m_Timer.Start()
    End Sub

    Private Sub Tick(sender As Object, e As EventArgs) Handles m_Timer.Tick
        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal AndAlso x.Visible).ToList()
            If f.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(f)))
                f.DialogResult = Answer
            ElseIf OnDialog IsNot Nothing Then
                If m_Pending.Add(f) Then f.BeginInvoke(Sub()
                                                           Try
                                                               OnDialog(f)
                                                           Finally
                                                               m_Pending.Remove(f)
                                                           End Try
                                                       End Sub)
            Else
                f.DialogResult = Answer
            End If
        Next
    End Sub

    ''' <summary>
    ''' Answers Mono's file dialog with a file: first its folder (the dialog refuses to close while
    ''' it shows a folder that does not exist, such as a missing desktop), then the file.
    ''' </summary>
    Public Shared Sub PickFile(dialog As Form, file As String)
        Dim all = Descendants(dialog).ToList()
        Dim name = all.OfType(Of ComboBox)().Last(Function(c) c.GetType() Is GetType(ComboBox))
        Dim open = all.OfType(Of Button)().First(Function(b) b.Text = "Open" OrElse b.Text = "Save")
        For Each entry In {Path.GetDirectoryName(file), file}
            name.Text = entry
            open.PerformClick()
        Next
    End Sub

    Private Shared Function Descendants(c As Control) As IEnumerable(Of Control)
        Return {c}.Concat(c.Controls.Cast(Of Control)().SelectMany(Function(x) Descendants(x)))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        m_Timer.Dispose()
    End Sub

End Class
