''' <summary>
''' Dialog that asks for a number of collections and two month offsets, shows a preview of the
''' resulting due days, and hands the accepted values to the caller through public fields. Each text
''' box's Validating handler rejects non-numeric input, reformats the text and rebuilds the preview.
''' OK checks that the count is 1 to 12 before copying the three boxes into the fields and setting
''' Accepted, so callers should check Accepted after the form closes.
''' </summary>
Public Class frmCobramentsVenda
    Public Numero As Integer
    Public MesosPrimer As Integer
    Public MesosResta As Integer
    Public Accepted As Boolean
    Private Sub txtNumero_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtNumero.Validating
        If Not IsNumeric(txtNumero.Text) Then
            ' Cancelling the event keeps focus in the box until a numeric value is typed.
            e.Cancel = True
            MsgBox("Valor incorrecte.", MsgBoxStyle.Exclamation)
        Else
            txtNumero.Text = FormatNumericField(txtNumero.Text, 0)
            ActualitzaVenciments()
        End If
    End Sub

    Private Sub txtMPrimer_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtMPrimer.Validating
        If Not IsNumeric(txtMPrimer.Text) Then
            e.Cancel = True
            MsgBox("Valor incorrecte.", MsgBoxStyle.Exclamation)
        Else
            txtMPrimer.Text = FormatNumericField(txtMPrimer.Text, 0)
            ActualitzaVenciments()
        End If
    End Sub

    Private Sub txtMResta_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtMResta.Validating
        If Not IsNumeric(txtMResta.Text) Then
            e.Cancel = True
            MsgBox("Valor incorrecte.", MsgBoxStyle.Exclamation)
        Else
            txtMResta.Text = FormatNumericField(txtMResta.Text, 0)
            ActualitzaVenciments()
        End If
    End Sub
    Public Sub New(ByVal DefaultValue As Decimal)
        InitializeComponent()
        ' The "#,##0" format drops any fraction of DefaultValue, so only a whole count is shown.
        txtNumero.Text = Format(DefaultValue, "#,##0")
        txtMPrimer.Text = Format(0, "#,##0")
        txtMResta.Text = Format(0, "#,##0")
        ActualitzaVenciments()
    End Sub

    Private Sub bntOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bntOK.Click
        ' Only the count is range-checked; the two month boxes accept any numeric value.
        If CInt(txtNumero.Text) < 1 Or CInt(txtNumero.Text) > 12 Then
            MsgBox("El nombre de cobraments ha d'estar entre 1 i 12.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Accepted = True
        Numero = CInt(txtNumero.Text)
        MesosPrimer = CInt(txtMPrimer.Text)
        MesosResta = CInt(txtMResta.Text)
        Me.Close()
    End Sub
    
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel leaves Numero, MesosPrimer and MesosResta unchanged.
        Accepted = False
        Me.Close()
    End Sub
    Private Sub ActualitzaVenciments()
        Dim Venciments As String
        ' Each month counts as 30 days. For example, count 3, first 1 and rest 2 gives "30, 90,
        ' 150 dies."
        Venciments = "Venciments: " & 30 * txtMPrimer.Text
        ' With a count of 1 the loop is empty and only the first due day is listed.
        For i As Integer = 1 To txtNumero.Text - 1
            Venciments &= ", " & (30 * txtMPrimer.Text) + (30 * txtMResta.Text * i)
        Next
        lblVenciments.Text = Venciments & " dies."
    End Sub
End Class
