''' <summary>
''' Asks for the company's paraula clau. Password holds what was typed when accepted and "" when
''' cancelled.
''' </summary>
Public Class frmPassword
    Public Password As String = ""

    Private Sub bntOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bntOK.Click
        Password = txtPassword.Text
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Password = ""
        Me.Close()
    End Sub

    Private Sub frmPassword_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            bntOK_Click(Nothing, Nothing)
        ElseIf e.KeyCode = Keys.Escape Then
            btnCancel_Click(Nothing, Nothing)
        End If
    End Sub
End Class
