''' <summary>
''' Edits the general settings held in the shared gEmpresa object. On load it fills the company-type
''' and month lists, copies the stored values into the controls and, if any operations are already
''' recorded, locks the tax-rate and company-type fields. Numeric boxes are checked and reformatted
''' when they lose focus, and the start year is kept between 1950 and 2049. The save button writes
''' every control back to gEmpresa, flags the change and rebuilds the periods before closing, while
''' Escape closes without saving.
''' </summary>
Public Class frmDadesGenerals


    Private Sub frmDatosGenerales_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()

    End Sub

    Private Sub frmDatosGenerales_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Icon = frmMDI.Icon

        ' The list items are added first so that the stored indexes applied below find a matching
        ' entry: index 0 is a company, 1 is self-employed, and month index 0 is January.
        cboTipusEmpresa.Items.Add("Persona Jurídica (Societat)")
        cboTipusEmpresa.Items.Add("Persona Física (Autònom)")

        cboMes.Items.Add("Gener")
        cboMes.Items.Add("Febrer")
        cboMes.Items.Add("Març")
        cboMes.Items.Add("Abril")
        cboMes.Items.Add("Maig")
        cboMes.Items.Add("Juny")
        cboMes.Items.Add("Juliol")
        cboMes.Items.Add("Agost")
        cboMes.Items.Add("Setembre")
        cboMes.Items.Add("Octubre")
        cboMes.Items.Add("Novembre")
        cboMes.Items.Add("Desembre")

        cboTipusEmpresa.SelectedIndex = gEmpresa.TipusEmpresa
        txtImpost.Text = Format(gEmpresa.ImpostSocietats, "#0.#0")
        txtIVA1.Text = Format(gEmpresa.IVA1, "#0.#0")
        txtIVA2.Text = Format(gEmpresa.IVA2, "#0.#0")
        txtIVA3.Text = Format(gEmpresa.IVA3, "#0.#0")
        txtRE1.Text = Format(gEmpresa.RE1, "#0.#0")
        txtRE2.Text = Format(gEmpresa.RE2, "#0.#0")
        txtRE3.Text = Format(gEmpresa.RE3, "#0.#0")
        txtIPC.Text = Format(3, "#0.#0")

        chkRecarrec.Checked = gEmpresa.Recarrec

        txtParaulaClau.Text = gEmpresa.ParaulaClau

        cboMes.SelectedIndex = gEmpresa.MesInici
        txtAny.Text = gEmpresa.Anyinici

        txtIPC.Text = FormatNumericField(gEmpresa.IPC, 2)

        'Comprovam que no tingui cap operació (compra o venda) introduïda
        If gEmpresa.Inversions.ChildNodes.Count > 0 Or gEmpresa.Vendes.ChildNodes.Count > 0 Or gEmpresa.Compres.ChildNodes.Count > 0 _
        Or gEmpresa.AltresDespeses.ChildNodes.Count > 0 Then
            ' Once any investment, sale, purchase or other expense exists, the company type,
            ' surcharge and VAT and RE rates are frozen. Corporate tax, keyword, start date and
            ' IPC stay editable.
            chkRecarrec.Enabled = False
            cboTipusEmpresa.Enabled = False
            lblWarning.Visible = True
            txtIVA1.Enabled = False
            txtIVA2.Enabled = False
            txtIVA3.Enabled = False
            txtRE1.Enabled = False
            txtRE2.Enabled = False
            txtRE3.Enabled = False
        End If

    End Sub

    Private Sub Text_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtImpost.Validating, txtIVA1.Validating, txtIVA2.Validating, txtIVA3.Validating, txtRE1.Validating, txtRE2.Validating, txtRE3.Validating, txtIPC.Validating
        ' A dot typed as the decimal point becomes a comma before the numeric check, so 21.5 is
        ' checked as 21,5. Cancelling on bad input keeps focus in the box until it is corrected.
        sender.text = Replace(sender.text, ".", ",")
        If Not IsNumeric(sender.text) Then
            MsgBox("Dades incorrectes.", MsgBoxStyle.Exclamation)
            e.Cancel = True
            Exit Sub
        End If
        sender.text = Format(CDec(sender.text), "#0.#0")
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        ' Text values are assigned directly and converted implicitly to the property types.
        gEmpresa.ImpostSocietats = txtImpost.Text
        gEmpresa.IVA1 = txtIVA1.Text
        gEmpresa.IVA2 = txtIVA2.Text
        gEmpresa.IVA3 = txtIVA3.Text
        gEmpresa.RE1 = txtRE1.Text
        gEmpresa.RE2 = txtRE2.Text
        gEmpresa.RE3 = txtRE3.Text
        gEmpresa.Recarrec = chkRecarrec.Checked
        gEmpresa.ParaulaClau = txtParaulaClau.Text
        gEmpresa.TipusEmpresa = cboTipusEmpresa.SelectedIndex
        gEmpresa.MesInici = cboMes.SelectedIndex
        gEmpresa.Anyinici = txtAny.Text
        gEmpresa.IPC = txtIPC.Text
        gEmpresa.Canvis = True
        ' Runs only after the start month and year are stored, so the periods are rebuilt from the
        ' new values.
        ConfiguraPeriodesEmpresa()
        Me.Close()
    End Sub

    Private Sub cboTipusEmpresa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTipusEmpresa.SelectedIndexChanged
        ' Index 0 (company) shows the corporate tax rate. Any other type shows the IRPF label and
        ' the surcharge option instead.
        lblImpost.Visible = cboTipusEmpresa.SelectedIndex = 0
        txtImpost.Visible = cboTipusEmpresa.SelectedIndex = 0
        lblPorc.Visible = cboTipusEmpresa.SelectedIndex = 0
        lblIRPF.Visible = cboTipusEmpresa.SelectedIndex <> 0

        chkRecarrec.Visible = cboTipusEmpresa.SelectedIndex <> 0
        lblRecarrec.Visible = cboTipusEmpresa.SelectedIndex <> 0
        ' A hidden surcharge box is unchecked, so a company is always saved with Recarrec false.
        If chkRecarrec.Visible = False Then chkRecarrec.Checked = False
    End Sub

    Private Sub txtAny_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAny.TextChanged

    End Sub

    Private Sub txtAny_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtAny.Validating
        ' Non-numeric input becomes the current year, and values are then clamped. For example,
        ' 1900 becomes 1950 and 2100 becomes 2049.
        If Not IsNumeric(txtAny.Text) Then txtAny.Text = Year(Now)
        If txtAny.Text < 1950 Then txtAny.Text = 1950
        If txtAny.Text > 2049 Then txtAny.Text = 2049
    End Sub
End Class
