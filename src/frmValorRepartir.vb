''' <summary>
''' Dialog that collects an amount, a start and end month and year, and an increment, and hands them
''' back through public fields. The caller passes a default amount to the constructor, shows the
''' form, then reads Accepted; the other fields are filled only when OK passes validation. On load,
''' the month lists take the first twelve entries of gPeriodesTextes and the year lists take the
''' entries from index 12 up to gPeriodes.Length - 1. The final month and final year lists start
''' with a "-" entry, so their indexes are shifted by one: picking the first month in both month
''' lists gives MesInici = 0 and MesFinal = 1.
''' </summary>
Public Class frmValorRepartir

    Public Import As Decimal
    Public MesInici As Integer
    Public MesFinal As Integer
    Public AnyInici As Integer
    Public AnyFinal As Integer

    Public Increment As Decimal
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

        ' Aquesta crida és obligatòria per a Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        txtImport.Text = Format(DefaultValue, "#,##0.#0")
    End Sub

    Private Sub bntOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bntOK.Click

        If Not IsNumeric(txtImport.Text) Then
            MsgBox("Valor incorrecte.", MsgBoxStyle.Exclamation)
            Exit Sub
        Else
            txtImport.Text = FormatNumericField(txtImport.Text, 2)
        End If

        If Not IsNumeric(txtIncrement.Text) Then
            MsgBox("Increment incorrecte.", MsgBoxStyle.Exclamation)
            Exit Sub
        Else
            txtIncrement.Text = FormatNumericField(txtIncrement.Text, 2)
        End If

        Accepted = True

        Import = CDec(txtImport.Text)
        MesInici = cboMesInici.SelectedIndex
        MesFinal = cboMesFinal.SelectedIndex
        AnyInici = cboAnyInici.SelectedIndex
        AnyFinal = cboAnyFinal.SelectedIndex

        Increment = CDec(txtIncrement.Text)

        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        Accepted = False
        Close()
    End Sub

    Private Sub frmValorRepartir_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim c As Integer

        cboMesFinal.Items.Add("-")
        cboAnyFinal.Items.Add("-")
        For c = 0 To 11
            cboMesInici.Items.Add(gPeriodesTextes(c))
            cboMesFinal.Items.Add(gPeriodesTextes(c))
        Next
        For c = 12 To gPeriodes.Length - 1
            cboAnyFinal.Items.Add(gPeriodesTextes(c))
            cboAnyInici.Items.Add(gPeriodesTextes(c))
        Next


        cboMesInici.SelectedIndex = 0
        cboAnyInici.SelectedIndex = 0

        cboMesFinal.SelectedIndex = 0
        cboAnyFinal.SelectedIndex = 0

        txtIncrement.Text = FormatNumericField(CStr(gEmpresa.IPC), 2)

    End Sub

End Class
