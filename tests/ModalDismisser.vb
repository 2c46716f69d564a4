Imports System.Reflection

''' <summary>
''' Answers the modal boxes a job opens, as a user would: every 50 ms on the UI thread it hands each
''' open dialog to <see cref="OnDialog"/> (default: close it with <see cref="Answer"/>) and records
''' the text of each message box in <see cref="Messages"/>.
''' </summary>
Public Class ModalDismisser
    Implements IDisposable

    Public ReadOnly Messages As New List(Of String)
    Public Answer As DialogResult = DialogResult.OK
    Public OnDialog As Action(Of Form)
    Private WithEvents m_Timer As New Timer With {.Interval = 50}

    Public Sub New()
        m_Timer.Start()
    End Sub

    Private Sub Tick(sender As Object, e As EventArgs) Handles m_Timer.Tick
        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal AndAlso x.Visible).ToList()
            If f.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(f)))
                f.DialogResult = Answer
            ElseIf OnDialog IsNot Nothing Then
                OnDialog(f)
            Else
                f.DialogResult = Answer
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_Timer.Dispose()
    End Sub

End Class
