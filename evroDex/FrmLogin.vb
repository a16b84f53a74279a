''' <summary>
''' Login to the ZalvaRex data, asked for at the start when the Administrator has a password. The
''' user and password are checked against tblAccessUsers; only a match closes it with OK.
''' </summary>
Public Class FrmLogin

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim users As DataTable = New dsTransCalcTableAdapters.tblAccessUsersTableAdapter().GetDataByUserName(txtUserName.Text.Trim)
        If users.Rows.Count = 0 OrElse users.Rows(0)("Password").ToString <> txtPassword.Text Then
            MsgBox("The user name or password is not correct.", MsgBoxStyle.Exclamation)
            txtPassword.Clear()
            txtPassword.Focus()
            Exit Sub
        End If
        With users.Rows(0)
            TPDataPath.currentPayPeriod = True
            tpLogin.IdxUser = CDbl(.Item("idxAccessUser"))
            tpLogin.AccessSystemAdmin = CBool(.Item("AccessSystemAdmin"))
            tpLogin.AccessAdmin = CBool(.Item("AccessAdmin"))
            tpLogin.UserName = CStr(.Item("UserName"))
        End With
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
