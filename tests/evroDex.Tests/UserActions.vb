Imports System.Reflection

''' <summary>
''' Acting in the program's windows as a user would, from the idle loop that the program's own
''' waits keep running. Message boxes are answered with their default (closed as they come up),
''' and the instruction dialogs named in Dismissed are closed with OK.
''' </summary>
Public Module UserActions

    Public ReadOnly Dismissed As New List(Of String) From {"MessageBoxForm"}

    Private Sub DismissOpenDialogs()
        For Each form As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If Dismissed.Contains(form.GetType().Name) AndAlso form.Visible Then form.Close()
        Next
    End Sub

    ''' <summary>
    ''' Shows a dialog as the program does; act runs whenever the program is idle until it says it
    ''' is done (the program's own waits run the message loop, so it is not re-entered). A dialog
    ''' still open after 30 seconds is closed and fails the test.
    ''' </summary>
    Public Function ShowAndAct(Of T As Form)(ByVal dialog As T, ByVal act As Func(Of T, Boolean)) As DialogResult
        Dim done, busy, timedOut As Boolean
        Dim limit As New System.Windows.Forms.Timer With {.Interval = 30000}
        AddHandler limit.Tick, Sub()
                                   limit.Stop()
                                   timedOut = True
                                   dialog.Close()
                               End Sub
        Dim answer As EventHandler = Sub()
                                         DismissOpenDialogs()
                                         If done Or busy Or Not dialog.Visible Then Exit Sub
                                         busy = True
                                         done = act(dialog)
                                         busy = False
                                     End Sub
        AddHandler Application.Idle, answer
        limit.Start()
        Try
            Dim result As DialogResult = dialog.ShowDialog()
            Assert.False(timedOut, dialog.GetType().Name & " was still open after 30 seconds.")
            Return result
        Finally
            limit.Dispose()
            RemoveHandler Application.Idle, answer
        End Try
    End Function

    Public Function Click(ByVal button As Button) As Boolean
        button.PerformClick()
        Return True
    End Function

    ''' <summary>Runs one of a window's own handlers, as its timer or menu would.</summary>
    Public Sub Invoke(ByVal window As Form, ByVal name As String)
        Dismissing(Sub() window.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(window, {Nothing, EventArgs.Empty}))
    End Sub

    ''' <summary>Does work that may put up message boxes and instruction dialogs.</summary>
    Public Sub Dismissing(ByVal work As Action)
        Dim answer As EventHandler = Sub() DismissOpenDialogs()
        AddHandler Application.Idle, answer
        Try
            work()
        Finally
            RemoveHandler Application.Idle, answer
        End Try
    End Sub

End Module
