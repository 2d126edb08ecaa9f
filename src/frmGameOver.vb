Public Class frmGameOver
    ''' <summary>
    ''' Every other form is hidden by the time this one shows, so closing it ends the program.
    ''' </summary>
    Private Sub frmGameOver_FormClosed(ByVal sender As System.Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        Application.Exit()
    End Sub
End Class
