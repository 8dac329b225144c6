''' <summary>While it lives, answers the dialogs that the program opens (message boxes and its own) and keeps the message texts.</summary>
Public Class Dialogs
    Implements IDisposable
    Public ReadOnly Texts As New List(Of String)
    Public Answer As DialogResult = DialogResult.OK
    ''' <summary>Called for a dialog of the program's own (e.g. InPW) instead of answering it.</summary>
    Public OnForm As Action(Of Form)
    Private WithEvents Tick As New Timer With {.Interval = 100}
    Private ReadOnly Seen As New HashSet(Of Form)

    Public Sub New()
        Tick.Start()
    End Sub

    Private Sub Tick_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Tick.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            If Not f.Modal OrElse Seen.Contains(f) Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                Seen.Add(f)
                Texts.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                f.DialogResult = Answer
            ElseIf OnForm IsNot Nothing Then
                Seen.Add(f)
                OnForm(f)
            End If
        Next
    End Sub

    ''' <summary>Runs the message loop until the condition holds or the time is up.</summary>
    Public Shared Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 20) As Boolean
        Dim sw = Stopwatch.StartNew()
        While Not condition() And sw.Elapsed.TotalSeconds < seconds
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Return condition()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Tick.Stop()
    End Sub
End Class
