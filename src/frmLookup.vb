Public Class frmLookup

    Private Sub frmLookup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' frmMain's "Show all fields" sets the same two heights when it is clicked.
        If frmMain.ToolStripMenuItem1.Checked Then
            Me.Height = 274
        Else
            Me.Height = 170
        End If
    End Sub
End Class
