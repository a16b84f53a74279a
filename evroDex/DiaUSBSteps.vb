' Step dialog that keeps Windows AutoPlay from popping up while it is open. Load registers the
' QueryCancelAutoPlay message id, and WndProc answers that message with a nonzero result so the
' shell cancels AutoPlay. The OK button closes the dialog with an OK result.
Imports System.Runtime.InteropServices

Public Class DiaUSBSteps


    ' Windows API call and constant value needed to detect
    ' the "QueryCancelAutoPlay" message.
    ' ------------------------------------------------------
    <DllImport("user32.dll", CharSet:=CharSet.Unicode, SetLastError:=True)> _
    Private Shared Function RegisterWindowMessage(ByVal lpString As String) As UInteger
    End Function
    ''' <summary>
    ''' Zero until Load stores the registered id, so AutoPlay is only suppressed once the form has
    ''' loaded.
    ''' </summary>
    Private g_QueryCanceLAutoPlay As UInteger = 0

    ' --------------------------------------------------------------
    ' Override the WndProc procedure to intercept the
    ' QueryCancelAutoPlay message.
    ' --------------------------------------------------------------
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)

        If (m.Msg = g_QueryCanceLAutoPlay) Then
            m.Result = New IntPtr(1)         ' "Disabled"
            Return
        End If

        ' Every other message goes to the base form's normal handling, and so does an AutoPlay
        ' query that arrives before Load.
        MyBase.WndProc(m)

    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Setting DialogResult before Close lets a ShowDialog caller read OK.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub DiaUSBSteps_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' --------------------------------------------
        ' Register for QueryCancelAutoPlay message.
        ' --------------------------------------------
        g_QueryCanceLAutoPlay = RegisterWindowMessage("QueryCancelAutoPlay")
    End Sub


End Class
