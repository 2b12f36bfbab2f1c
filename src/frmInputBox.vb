''' <summary>
''' Fills the combo from a comma-separated list and preselects index DefaultValue. For example,
''' "A,B,C" with 1 selects "B". The caller reads Accepted and Value after the form closes. Value is
''' set only by OK, as the zero-based selected index.
''' </summary>
Public Class frmInputBox

    Public Sub New(ByVal Options As String, ByVal DefaultValue As Integer)
        MyBase.New()
        InitializeComponent()
        For Each MyItem As String In Options.Split(","c)
            cboValor.Items.Add(MyItem)
        Next
        cboValor.SelectedIndex = DefaultValue
    End Sub

    Public Accepted As Boolean
    Public Value As Integer

    Private Sub frmInputBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Closing by any route other than OK leaves Accepted False.
        Accepted = False
    End Sub

    Private Sub bntOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bntOK.Click
        Value = cboValor.SelectedIndex
        Accepted = True
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Accepted = False
        Me.Close()
    End Sub
End Class
