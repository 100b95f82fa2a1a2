''' <summary>
''' Answers what the screens show during a test: each message box is closed and its text kept, and
''' a dialog named in Dialogs is handed to its action once. A timer ticks inside the modal loops.
''' </summary>
Public Class MessageWatcher
    Implements IDisposable
    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly Dialogs As New Dictionary(Of String, Action(Of Form))
    Private ReadOnly Handled As New List(Of Form)
    Private WithEvents TickTimer As New Timer With {.Interval = 50, .Enabled = True}

    Private Sub TickTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TickTimer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            If f.GetType.Name = "MessageBoxForm" Then
                Messages.Add(f.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f))
                f.Close()
            ElseIf f.Visible AndAlso Dialogs.ContainsKey(f.GetType.Name) AndAlso Not Handled.Contains(f) Then
                Handled.Add(f)
                Dialogs(f.GetType.Name)(f)
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        TickTimer.Dispose()
    End Sub
End Class

''' <summary>Runs xdotool, which types and clicks in a program's windows as a user does; gives its output.</summary>
Public Module Xdotool
    Public Function Xdo(ByVal args As String) As String
        Dim p As Process = Process.Start(New ProcessStartInfo("xdotool", args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim output As String = p.StandardOutput.ReadToEnd
        p.WaitForExit()
        Return output
    End Function
End Module
