''' <summary>
''' Closes each message box the screens show during a test, keeping its text: a timer ticks inside
''' the box's own modal loop.
''' </summary>
Public Class MessageWatcher
    Implements IDisposable
    Public ReadOnly Messages As New List(Of String)
    Private WithEvents TickTimer As New Timer With {.Interval = 50, .Enabled = True}

    Private Sub TickTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TickTimer.Tick
        For Each f As Form In Application.OpenForms
            If f.GetType.Name = "MessageBoxForm" Then
                Messages.Add(f.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f))
                f.Close()
                Exit For
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        TickTimer.Dispose()
    End Sub
End Class
