''' <summary>
''' Dialog that asks for an amount and a period, exposing them through public fields the caller
''' reads after it closes. The constructor shows the default amount, validation keeps the text
''' numeric, OK stores the amount, the period and Accepted = True, and Cancel leaves Accepted False.
''' </summary>
Public Class frmValor

    Public Import As Decimal
    Public Periode As Decimal
    Public Accepted As Boolean

    Private Sub txtImport_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtImport.Validating

        If Not IsNumeric(txtImport.Text) Then
            e.Cancel = True
            MsgBox("Valor incorrecte.", MsgBoxStyle.Exclamation)
        Else
            txtImport.Text = FormatNumericField(txtImport.Text, 2)
        End If

    End Sub

    Public Sub New(ByVal DefaultValue As Decimal)

        InitializeComponent()

        ' canvi per decimals en el valors
        txtImport.Text = Format(DefaultValue, "#,##0.#0")

    End Sub

    Private Sub bntOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bntOK.Click
        Accepted = True
        Import = CDec(txtImport.Text)
        Periode = cboPeriode.SelectedIndex
        ' Load skips list entry 12, so combo positions from 12 on sit one below their gPeriodes
        ' index; position 12 becomes period 13.
        If Periode > 11 Then Periode += 1
        Me.Close()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Accepted = False
        Me.Close()
    End Sub

    Private Sub frmValor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim i As Integer

        For i = 0 To gPeriodes.Length - 1
            ' This skip is what makes bntOK_Click shift positions from 12 upward.
            If i = 12 Then Continue For ' no volem l'anystatistic
            cboPeriode.Items.Add(gPeriodesTextes(i))
        Next

        ConfigComboPerodes(cboPeriode)
        cboPeriode.SelectedIndex = 0 ' es l'any

    End Sub

    Private Sub txtImport_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtImport.TextChanged

    End Sub
End Class
