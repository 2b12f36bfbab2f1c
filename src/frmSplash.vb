''' <summary>
''' The program's start: sets up the shared labels, then hands over to the main window. The
''' program ends when the main window closes.
''' </summary>
Public Class frmSplash
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.BackgroundImage = My.Resources.Resources.Splash1
        Me.BackgroundImageLayout = ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(400, 250)
        Me.FormBorderStyle = FormBorderStyle.None
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterScreen
    End Sub

    Private Sub frmSplash_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        InitApp()
        Me.Hide()
        AddHandler frmMDI.FormClosed, Sub() Me.Close()
        frmMDI.Show()
    End Sub
End Class
