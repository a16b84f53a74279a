''' <summary>
''' Wizard step 2: the new clock's name and administrative password. Next (OK) needs a name and a
''' 6-digit password and puts them in VetroNew; Prev is Retry, Exit Wizard is Cancel.
''' </summary>
Public Class WizGetNewStation

    Private Sub WizGetNewStation_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If VetroNew.LogicalName IsNot Nothing AndAlso VetroNew.LogicalName.Trim <> "" Then TxtStationName.Text = VetroNew.LogicalName
        If VetroNew.Password IsNot Nothing Then txtAdminPassword.Text = VetroNew.Password
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        If TxtStationName.Text.Trim = "" Then
            MsgBox("Enter a name for the clock.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
        ElseIf Not IsNumeric(txtAdminPassword.Text) Or txtAdminPassword.Text.Length <> 6 Then
            MsgBox("The password must be a 6 digit number.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
        Else
            VetroNew.LogicalName = TxtStationName.Text.Trim
            VetroNew.Password = txtAdminPassword.Text
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

End Class
