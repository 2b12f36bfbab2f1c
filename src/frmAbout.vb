' Closes the about form when Escape is pressed; the form's load handler is empty and does nothing.
Imports System.Windows.Forms

Public Class frmAbout

    Private Sub frmAbout_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmAbout_Load( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
    Handles Me.Load

    End Sub

End Class
