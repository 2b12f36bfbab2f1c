''' <summary>
''' Lists every file in the Dades folder under the current directory with its last-write date,
''' keeping each full path in the item's Tag. Double-click or Enter passes the selected path to
''' OpenCompany and closes the form. Button1 goes through frmMDI.mnuNew_Click instead. Once shown,
''' focus goes to the list with its first item selected, or to Button1 when the folder is empty.
''' </summary>
Public Class frmHello

    Private Sub frmHello_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        lstEmpreses.MultiSelect = False
        For Each element As String In My.Computer.FileSystem.GetFiles(My.Computer.FileSystem.CurrentDirectory & "\Dades")
            Dim info As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(element)
            Dim litem As ListViewItem = lstEmpreses.Items.Add(info.Name)
            litem.SubItems.Add(Format(info.LastWriteTime, "dd/MM/yyyy"))
            litem.Tag = element
        Next
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        frmMDI.mnuNew_Click(Nothing, Nothing)
        ' The form closes only if gEmpresa is set after the call; while it stays Nothing the form
        ' remains open.
        If gEmpresa IsNot Nothing Then
            Me.Close()
        End If
    End Sub

    Private Sub lstEmpreses_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstEmpreses.DoubleClick
        ' With MultiSelect off this is false only when nothing is selected, and then nothing
        ' happens.
        If lstEmpreses.SelectedItems.Count = 1 Then
            OpenCompany(CStr(lstEmpreses.SelectedItems.Item(0).Tag))
            Me.Close()
        End If
    End Sub

    Private Sub lstEmpreses_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstEmpreses.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call lstEmpreses_DoubleClick(Nothing, Nothing)
        End If
    End Sub

    Private Sub lstEmpreses_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstEmpreses.SelectedIndexChanged
    End Sub

    Private Sub frmHello_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If lstEmpreses.Items.Count > 0 Then
            lstEmpreses.Focus()
            ' Preselecting the first item lets a single Enter open it.
            lstEmpreses.Items.Item(0).Selected = True
        Else
            Button1.Focus()
        End If
    End Sub
End Class
