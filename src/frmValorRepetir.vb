' Lets the user set up a repeated value. Load fills the month, year and interval lists and
' proposes an increment from gEmpresa.IPC. OK stores the choices in the public fields and sets
' Accepted, so callers read those fields after the form closes and check Accepted first.
Option Strict On

Public Class frmValorRepetir

    Public Increment As Decimal
    Public Interval As Integer
    Public MesInici As Integer
    Public MesFinal As Integer
    Public AnyInici As Integer
    Public AnyFinal As Integer
    Public Accepted As Boolean

    Private Sub bntOK_Click(sender As System.Object, e As System.EventArgs) Handles bntOK.Click

        ' Non-numeric text becomes "0" so the CDec below cannot fail.
        If Not IsNumeric(txtIncrement.Text) Then
            txtIncrement.Text = "0"
        Else
            txtIncrement.Text = FormatNumericField(txtIncrement.Text, 2)
        End If

        Accepted = True
        Increment = CDec(txtIncrement.Text)
        ' The index follows the order the items are added in Load, so 0 is Mensual and 5 is Anual.
        Interval = cboInterval.SelectedIndex
        MesInici = cboMesInici.SelectedIndex
        ' The final lists start with "-", so their indices are one higher than the start lists:
        ' MesFinal 1 is the same month as MesInici 0.
        MesFinal = cboMesFinal.SelectedIndex
        AnyInici = cboAnyInici.SelectedIndex
        AnyFinal = cboAnyFinal.SelectedIndex

        Me.Close()

    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Accepted = False
        Me.Close()
    End Sub


    Private Sub frmValorRepetir_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        cboMesFinal.Items.Add("-")
        cboAnyFinal.Items.Add("-")

        For i = 0 To 11
            cboMesInici.Items.Add(gPeriodesTextes(i))
            cboMesFinal.Items.Add(gPeriodesTextes(i))
        Next

        For i = 12 To gPeriodes.Length - 1
            cboAnyFinal.Items.Add(gPeriodesTextes(i))
            cboAnyInici.Items.Add(gPeriodesTextes(i))
        Next

        cboMesInici.SelectedIndex = 0
        cboAnyInici.SelectedIndex = 0
        cboMesFinal.SelectedIndex = 0
        cboAnyFinal.SelectedIndex = 0

        cboInterval.Items.Add("Mensual")
        cboInterval.Items.Add("Bimensual")
        cboInterval.Items.Add("Trimestral")
        cboInterval.Items.Add("Quatrimestral")
        cboInterval.Items.Add("Semestral")
        cboInterval.Items.Add("Anual")

        cboInterval.SelectedIndex = 0

        txtIncrement.Text = FormatNumericField(CStr(gEmpresa.IPC), 2)

    End Sub
End Class
