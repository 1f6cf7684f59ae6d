Public Class frmSetup

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The text boxes are bound to My.Settings, so saving keeps the account for the next start.
        userName = TextBox1.Text
        passWord = TextBox2.Text
        My.Settings.Save()
        frmMain.LogIn()
        Me.Close()
    End Sub
End Class
