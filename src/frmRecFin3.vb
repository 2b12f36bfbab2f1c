' Edits a loan-style financing record: amount, term in years, annual interest, instalments per
' year, grace months, and fees for setup, partial early repayment and total early repayment. Every
' input change re-runs Recalcula, which tidies the text fields, lists the partial repayments,
' calls CalculaQuotes for per-slot instalment and interest arrays, copies them into the record's
' output series and fills the schedule grid. Period slots 0 to 11 are the months of year one, slot
' 12 is never shown, and slots 13 on hold later years, so combo indices shift by one past that
' gap. Saving recomputes, writes the fields, puts the amount net of the setup fee in the start
' slot and calls the record's Save.
Imports System.Xml

Public Class frmRecFin3

    ''' <summary>
    ''' Record under edit; its Saldos arrays are indexed by period slot and are shared by Load,
    ''' Recalcula, CalculaQuotes, the save button and the partial-repayment links.
    ''' </summary>
    Dim mRecursFinancer As clsRecursFinancer

    Private Sub frmRecFin3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter moves focus forward like Tab, wrapping at the end; Exit Sub keeps the Escape test
        ' from running for Enter.
        If e.KeyCode = Keys.Enter Then Me.SelectNextControl(Me.ActiveControl, True, True, True, True) : Exit Sub
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' A new record gets a fresh GUID string as its key and type 3, passed to the constructor
        ' and also set on Tipus.
        mRecursFinancer = New clsRecursFinancer(System.Guid.NewGuid.ToString, 3)
        mRecursFinancer.Tipus = 3
    End Sub

    Sub New(ByVal Elem As XmlElement)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' An existing record is rebuilt from XML, and Load copies its stored values into the
        ' controls.
        mRecursFinancer = New clsRecursFinancer(Elem)
    End Sub

    Private Sub frmRecFin3_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            FlexGrid.DefaultCellStyle.SelectionBackColor = GRIDCOLOR
            FlexGrid.DefaultCellStyle.SelectionForeColor = Color.White
            FlexGridParcial.DefaultCellStyle.SelectionBackColor = GRIDCOLOR
            FlexGridParcial.DefaultCellStyle.SelectionForeColor = Color.White

            ' Instalments per year; each option divides 12, so CalculaQuotes gets a whole month
            ' interval (12 gives 1, 1 gives 12).
            With cboQuotes
                .Items.Add("12")
                .Items.Add("6")
                .Items.Add("4")
                .Items.Add("3")
                .Items.Add("2")
                .Items.Add("1")
                .SelectedIndex = 0
            End With

            Dim i As Integer
            For i = 0 To gPeriodes.Length - 1
                ' Slot 12 is skipped, so the combo index equals the slot up to 11 and is one less
                ' than the slot from 13 on; Recalcula and the save button add the one back.
                If i <> 12 Then cboPeriode.Items.Add(gPeriodesTextes(i))
            Next

            ConfigComboPerodes(cboPeriode)
            cboPeriode.SelectedIndex = 0

            ' With "No" at index 0, combo index k means slot k-1 up to k=12 and slot k from 13 on.
            cboCanTotal.Items.Add("No")
            For i = 0 To gPeriodes.Length - 1
                If i <> 12 Then cboCanTotal.Items.Add(gPeriodesTextes(i))
            Next


            ConfigComboPerodes(cboCanTotal)
            cboCanTotal.SelectedIndex = 0

            With mRecursFinancer
                txtAnys.Text = .Anys
                cboQuotes.Text = .QuotesAny
                txtInteres.Text = .InteresAnual
                txtCarencia.Text = .MesosCarencia
                txtComConstitucio.Text = .ComissioConstitucio
                txtComCanParcial.Text = .ComissioCancelacioParcial
                txtComCanTotal.Text = .ComissioCancelacioTotal
                ' The stored total-cancellation value is slot plus one, with 0 meaning none; above
                ' 12 it loses one for the skipped slot, so 14 (slot 13) selects combo index 13.
                i = CInt(.PeriodeCancelacioTotal)
                If i > 12 Then i = i - 1
                cboCanTotal.SelectedIndex = i

                'si ja te descripcio carreguem
                If .Descripcio <> "" Then

                    'traspasa el valor de entrada al quadre de texte
                    txtDescripcio.Text = .Descripcio

                    ' The start period is found as the first slot with a nonzero Cobrament, since
                    ' saving writes a receipt only into the start slot; the amount shown comes
                    ' from ValorEntrada in that slot.
                    For i = 0 To .ValorEntrada.Saldos.Length - 1
                        If .Cobrament.Saldos(i) <> 0 Then
                            txtValor.Text = Format(.ValorEntrada.Saldos(i), "#,##.#0")
                            If i > 11 Then i = i - 1

                            cboPeriode.SelectedIndex = i
                            Exit For
                        End If
                    Next i
                End If
            End With

            ' Force is needed because ActiveControl can be Nothing during loading, and without it
            ' Recalcula returns at once.
            Recalcula(True)

        Catch ex As Exception
            ErrorControl(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the whole schedule from the form's current inputs and the record's partial
    ''' repayments; its output series are recreated on each call, never added to.
    ''' </summary>
    Private Sub Recalcula(Optional ByVal Force As Boolean = False)

        Dim decQuotes() As Decimal
        Dim decInteressos() As Decimal
        Dim i As Integer
        Dim PeriodeInici As Integer
        Dim decImport As Decimal
        Dim decCapitalAmort As Decimal
        Dim Row As DataGridViewRow
        Dim PeriodeCancelacio As Integer


        Try
            ' Events raised while no control is active, such as the SelectedIndex assignments in
            ' Load, are ignored unless Force is set.
            If Not Force AndAlso Me.ActiveControl Is Nothing Then Exit Sub

            'valida valor inicial
            txtValor.Text = FormatNumericField(txtValor.Text, 2)
            txtAnys.Text = FormatNumericField(txtAnys.Text, 0)
            ' Years are held to 1..99, so CalculaQuotes gets a positive instalment count.
            If CDbl(txtAnys.Text) = 0 Then txtAnys.Text = 1
            If CDbl(txtAnys.Text) > 99 Then txtAnys.Text = 99
            txtInteres.Text = FormatNumericField(txtInteres.Text, 2)
            txtCarencia.Text = FormatNumericField(txtCarencia.Text, 0)
            txtComConstitucio.Text = FormatNumericField(txtComConstitucio.Text, 2)
            txtComCanParcial.Text = FormatNumericField(txtComCanParcial.Text, 2)
            txtComCanTotal.Text = FormatNumericField(txtComCanTotal.Text, 2)

            'traspasa la cancelacio parcial al grid
            With FlexGridParcial
                .SuspendLayout()
                .Rows.Clear()
                ' The row Tag "P" plus the slot number is what lnkDelete parses to find the slot
                ' to clear.
                For i = 0 To mRecursFinancer.CancelacioParcial.Saldos.Length - 1
                    If mRecursFinancer.CancelacioParcial.Saldos(i) <> 0 And i <> 12 Then
                        Row = .Rows(FlexGridParcial.Rows.Add)

                        Row.Cells(0).Value = gPeriodesTextes(i)
                        Row.Cells(1).Value = Format(mRecursFinancer.CancelacioParcial.Saldos(i), "#,##0.#0")
                        Row.Tag = "P" & CStr(i)
                    End If
                Next
                .ResumeLayout()
            End With

            With FlexGrid


                .SuspendLayout()

                Dim dTotalRetornCapital As Decimal

                'borra els valors
                mRecursFinancer.ValorSortida.Clear()
                ' Cleared first because only slots below Cobrament's length are copied back, and
                ' earlier results must not remain.
                mRecursFinancer.Pagament.Clear()
                mRecursFinancer.Interessos.Clear()
                mRecursFinancer.RetornCapital.Clear()

                .Rows.Clear()

                ' Outstanding capital starts at the full amount and falls by each row's capital
                ' returned; dTotalRetornCapital starts at zero.
                decCapitalAmort = CDec(txtValor.Text)
                ReDim decQuotes(gPeriodes.Length - 1)
                ReDim decInteressos(gPeriodes.Length - 1)

                'calcula la quota del periode
                PeriodeInici = cboPeriode.SelectedIndex
                ' Combo index back to slot: index 12 becomes slot 13.
                If PeriodeInici > 11 Then PeriodeInici += 1
                PeriodeCancelacio = cboCanTotal.SelectedIndex
                ' Same mapping the save button stores: combo 13 becomes 14, one more than slot 13,
                ' which CalculaQuotes compares as value minus one.
                If PeriodeCancelacio > 12 Then PeriodeCancelacio += 1

                CalculaQuotes(PeriodeInici, CDec(txtValor.Text), CInt(txtAnys.Text), CDec(txtInteres.Text), _
                                CInt(cboQuotes.Text), decQuotes, decInteressos, CInt(txtCarencia.Text), _
                                CDec(txtComCanTotal.Text), PeriodeCancelacio, CDec(txtComCanParcial.Text))


                For i = 0 To mRecursFinancer.Cobrament.Saldos.Length - 1
                    mRecursFinancer.ValorSortida.Saldos(i) = decQuotes(i)
                    mRecursFinancer.Pagament.Saldos(i) = decQuotes(i)
                    mRecursFinancer.Interessos.Saldos(i) = decInteressos(i)
                    ' Capital returned is the instalment less its interest: 12000 at 12% over 12
                    ' months gives 1066.19 with 120.00 interest, so 946.19 capital.
                    mRecursFinancer.RetornCapital.Saldos(i) = decQuotes(i) - decInteressos(i)

                    ' Only slots with a payment get a row; slot 12 is never listed.
                    If mRecursFinancer.Pagament.Saldos(i) <> 0 And i <> 12 Then

                        'posa les dades al grid

                        Row = .Rows(FlexGrid.Rows.Add)
                        Row.Cells(0).Value = gPeriodesTextes(i)
                        decImport = mRecursFinancer.Pagament.Saldos(i)
                        Row.Cells(1).Value = Format(decImport, "#,##0.#0")
                        Row.Cells(2).Value = Format(mRecursFinancer.Interessos.Saldos(i), "#,##0.#0")

                        'si no hi ha retorn de capital
                        If mRecursFinancer.RetornCapital.Saldos(i) = 0 Then
                            ' Grace slots pay interest only, so the running totals are shown
                            ' unchanged.
                            Row.Cells(3).Value = Format(0, "#,##0.#0")
                            'el total retornat no s'actualitza i es el que hi havia fins aquest periode,
                            'ja que no hi hagut retornat de capital en aquestes dates
                            Row.Cells(4).Value = Format(dTotalRetornCapital, "#,##0.#0")
                            'el capital amortitat no canvia, per tant es el que hi havia fins a la data actual
                            Row.Cells(5).Value = Format(decCapitalAmort, "#,##0.#0")

                        Else
                            'si hi ha retorn de capital recalculem
                            decCapitalAmort = decCapitalAmort - mRecursFinancer.RetornCapital.Saldos(i)
                            ' With 946.19 returned from 12000, the row shows total returned 946.19
                            ' and outstanding 11053.81.
                            dTotalRetornCapital = dTotalRetornCapital + mRecursFinancer.RetornCapital.Saldos(i)

                            Row.Cells(3).Value = Format(mRecursFinancer.RetornCapital.Saldos(i), "#,##0.#0")
                            Row.Cells(4).Value = Format(dTotalRetornCapital, "#,##0.#0")
                            Row.Cells(5).Value = Format(decCapitalAmort, "#,##0.#0")
                        End If

                        Row.Tag = "P" & CStr(i)
                    End If

                Next i

                .ResumeLayout()

            End With
        Catch ex As Exception
            ErrorControl(ex)
        Finally
            Row = Nothing
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim decRet As Decimal
        Dim PeriodeRet As Integer

        ' The output series are refreshed before saving; the setup fee is added to Interessos
        ' afterwards, so it is saved but not shown in the grid.
        Recalcula()

        With mRecursFinancer

            'validacions
            If txtDescripcio.Text = "" Then
                MsgBox("Ha d'omplir la descripció per desar l'inversió.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            'desar les dades
            .Descripcio = txtDescripcio.Text
            .Anys = CInt(txtAnys.Text)
            .InteresAnual = CSng(txtInteres.Text)
            .QuotesAny = CInt(cboQuotes.Text)
            .MesosCarencia = CInt(txtCarencia.Text)
            .ComissioConstitucio = CSng(txtComConstitucio.Text)
            .ComissioCancelacioParcial = CSng(txtComCanParcial.Text)
            .ComissioCancelacioTotal = CSng(txtComCanTotal.Text)

            PeriodeRet = cboCanTotal.SelectedIndex
            ' Stored as slot plus one, with 0 for "No": combo 13 is stored as 14.
            If PeriodeRet > 12 Then PeriodeRet = PeriodeRet + 1
            .PeriodeCancelacioTotal = PeriodeRet

            .Cobrament.Clear()
            .ValorEntrada.Clear()

            PeriodeRet = cboPeriode.SelectedIndex
            If PeriodeRet > 11 Then PeriodeRet = PeriodeRet + 1

            ' Setup fee as a percentage of the amount: 10000 at 1.5 gives 150.00, added to
            ' interest in the start slot.
            decRet = Math.Round((CDec(txtValor.Text) * CDec(txtComConstitucio.Text)) / 100, 2)
            .Interessos.Saldos(PeriodeRet) = .Interessos.Saldos(PeriodeRet) + Math.Round(decRet, 2)

            ' Cobrament holds the amount received net of the fee (9850 in that example) and
            ' ValorEntrada the gross amount; Load uses this slot to find the start period.
            .Cobrament.Saldos(PeriodeRet) = CDec(txtValor.Text) - decRet
            .ValorEntrada.Saldos(PeriodeRet) = CDec(txtValor.Text)

            .Save()

            Me.Close()

        End With

    End Sub

    ''' <summary>
    ''' Each input that affects the schedule re-runs Recalcula when it is validated or its selection
    ''' changes.
    ''' </summary>
    Private Sub txtValor_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValor.Validated
        Recalcula()
    End Sub

    Private Sub cboPeriode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPeriode.SelectedIndexChanged
        Recalcula()
    End Sub

    Private Sub txtInteres_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInteres.Validated
        Recalcula()
    End Sub

    Private Sub txtAnys_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAnys.Validated
        Recalcula()
    End Sub

    Private Sub cboQuotes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboQuotes.SelectedIndexChanged
        Recalcula()
    End Sub

    ''' <summary>
    ''' Fills decQuotes and decInteressos per slot: interest-only grace instalments first, then
    ''' level instalments from the end of grace, with partial repayments re-basing the loan and a
    ''' total cancellation ending it.
    ''' </summary>
    Private Sub CalculaQuotes(ByVal PeriodeInici As Integer, ByVal Import As Decimal, _
                                        ByVal Anys As Integer, ByVal Interes As Decimal, _
                                        ByVal QuotesAny As Integer, _
                                        ByRef decQuotes() As Decimal, ByRef decInteressos() As Decimal, _
                                        ByVal Carencia As Integer, ByVal ComCancelacioTotal As Decimal, _
                                        ByVal PeriodeCancelacioTotal As Integer, _
                                        ByVal ComCancelacioParcial As Decimal)

        Dim decInteresCarencia, decImportRestant, decComissio As Decimal
        Dim decQuota, decQuotaActual As Decimal
        Dim decParcial As Decimal
        Dim decInteres As Decimal
        Dim decCapital As Decimal
        Dim decRestant As Decimal
        Dim i, iAny, mes, iAnyCar, mesCar, iMes, iParcial, mesParcial As Integer
        Dim NumQuotes, Interval As Integer

        Try

            ' ByRef lets these ReDim calls give the caller fresh zeroed arrays, so every early
            ' exit still leaves a complete, all-zero-beyond-that-point schedule.
            ReDim decQuotes(gPeriodes.Length - 1)
            ReDim decInteressos(gPeriodes.Length - 1)

            If Import = 0 Or Anys = 0 Then Exit Sub
            decRestant = Import
            ' No partial repayment yet: slot -1 is no slot.
            mesParcial = -1
            ' Months between instalments: 4 per year gives 3.
            Interval = 12 / QuotesAny
            decCapital = Import
            NumQuotes = QuotesAny * Anys

            ' Level instalment from the annual rate split per instalment; Pmt returns a negative
            ' value for a positive loan, hence the sign flip. 12000 at 12% monthly over a year
            ' gives 1066.19.
            decQuota = PMT(Interes / 100 / QuotesAny, NumQuotes, Import, 0) * -1
            decQuota = Math.Round(decQuota, 2)

            'calcula la carencia
            If Carencia >= 12 Then
                ' Grace split into years and months: 18 gives one year and 6 months.
                iAnyCar = Carencia \ 12
                mesCar = Carencia Mod 12
            Else
                iAnyCar = 0
                mesCar = Carencia
            End If

            ' The start is held as the month within the year (iMes, 1 to 12) and the year number
            ' (iAny, from 1). A year slot such as 13 starts at month 1 of year 2.
            If PeriodeInici > 11 Then
                iMes = 1
                iAny = PeriodeInici - 11
            Else
                iMes = PeriodeInici + 1
                iAny = 1

            End If

            'calcula la carencia
            If Carencia <> 0 Then
                ' One interest-only instalment per interval within the grace months: 6 months with
                ' interval 3 gives i = 1 and 4, two instalments.
                For i = 1 To Carencia Step Interval

                    iMes = iMes + Interval
                    If iMes > 12 Then
                        iMes = iMes - 12
                        iAny = iAny + 1

                    End If

                    ' Year one maps to monthly slots 0 to 11; year 2 goes to slot 13, year 3 to
                    ' 14, and so on.
                    If iAny = 1 Then
                        mes = iMes - 1
                    Else
                        mes = 11 + iAny
                    End If


                    'calcula la quota inicial
                    decInteresCarencia = IPmt(Interes / 100 / QuotesAny, 1, NumQuotes, decCapital) * -1
                    decInteresCarencia = Math.Round(decInteresCarencia, 2)

                    decInteressos(mes) = decInteresCarencia
                    decQuotes(mes) = decInteresCarencia

                Next i
            End If

            ' The start is rebuilt and moved past the grace period for the amortizing instalments.
            If PeriodeInici > 11 Then
                iMes = 1
                iAny = PeriodeInici - 11
            Else
                iMes = PeriodeInici + 1
                iAny = 1

            End If

            iAny = iAny + iAnyCar
            iMes = iMes + mesCar
            If iMes > 12 Then
                iMes = iMes - 12
                iAny = iAny + 1

            End If



            For i = 0 To NumQuotes - 1

                decQuotaActual = decQuota

                ' The month advances before use, so each instalment falls one interval after the
                ' previous point; from start slot 0 with monthly instalments the first lands in
                ' slot 1. Past year 6 nothing more is computed.
                iMes = iMes + Interval
                If iMes > 12 Then
                    iMes = iMes - 12
                    iAny = iAny + 1

                End If

                'calcul fi anys limit
                If iAny > 6 Then Exit Sub

                ' After a partial repayment, decCapital is a new loan over the instalments left
                ' from iParcial on.
                decInteres = IPmt(Interes / 100 / QuotesAny, i + 1 - iParcial, NumQuotes - iParcial, decCapital) * -1
                decInteres = Math.Round(decInteres, 2)

                'ajust quota final
                If (decImportRestant + (decQuotaActual - decInteres)) <> Import And i = NumQuotes - 1 Then
                    ' On the last instalment the payment absorbs rounding so capital repaid totals
                    ' Import exactly: if it would reach 11999.98, the payment grows by 0.02.
                    decQuotaActual = Import - decImportRestant + decInteres
                End If
                ' decImportRestant is the capital repaid so far, and Import minus it is the
                ' capital still owed.
                decImportRestant = decImportRestant + (decQuotaActual - decInteres)

                If iAny = 1 Then
                    mes = iMes - 1
                Else
                    mes = 11 + iAny
                End If

                ' Added, not assigned, so a yearly slot sums all instalments falling in that year.
                decQuotes(mes) = decQuotes(mes) + decQuotaActual
                decInteressos(mes) = decInteressos(mes) + decInteres

                'comissio de total
                If mes = PeriodeCancelacioTotal - 1 Then
                    ' Total cancellation replaces the slot with the capital owed before this
                    ' instalment plus the fee, with the fee as its only interest, and stops; 5000
                    ' owed at 2% gives 5100.00 and 100.00. A stored 0 gives -1, which no slot
                    ' matches.
                    decQuotes(mes) = decRestant + Math.Round((decRestant * ComCancelacioTotal) / 100, 2)
                    decInteressos(mes) = Math.Round((decRestant * ComCancelacioTotal) / 100, 2)
                    Exit Sub
                End If

                'comissio parcial
                decParcial = mRecursFinancer.CancelacioParcial.Saldos(mes)
                ' A partial repayment replaces the first instalment of its slot (a yearly slot
                ' holds several) and adds its fee to interest. It then swaps this instalment's
                ' capital for the repaid amount net of this instalment's interest and the fee. The
                ' instalment is recomputed over the instalments still due.
                If decParcial <> 0 And mes <> mesParcial Then
                    mesParcial = mes
                    decQuotes(mes) = decQuotes(mes) - decQuotaActual + decParcial
                    decComissio = Math.Round((decParcial * ComCancelacioParcial) / 100, 2)
                    decInteressos(mes) = decInteressos(mes) + decComissio

                    decImportRestant = decImportRestant - (decQuotaActual - decInteres)
                    decImportRestant = decImportRestant + Math.Round(decParcial - decInteres - decComissio, 2)

                    ' 12000 at 0% over 12 months with 3000 repaid at the third instalment: repaid
                    ' 2000 becomes 5000, so capital is 7000.
                    decCapital = Import - decImportRestant
                    iParcial = i + 1

                    ' New level instalment over those still due: 7000 over 9 gives 777.78.
                    decQuota = PMT(Interes / 100 / QuotesAny, NumQuotes - (i + 1), decCapital, 0) * -1
                    decQuota = Math.Round(decQuota, 2)

                End If

                ' Once nothing is owed, later slots stay zero.
                decRestant = Import - decImportRestant

                'si surt 0 sortim
                If decRestant = 0 Then Exit Sub
            Next i

        Catch ex As Exception
            ErrorControl(ex)
        End Try


    End Sub

    Private Sub lnkAdd_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAdd.LinkClicked

        Dim Quantitat As Decimal
        Dim Periode As Integer

        ' The amount is added to any partial repayment already in that slot.
        If GetSingleValue(Quantitat, Periode, 0) Then
            'afegirla a la cancelació parcial
            With mRecursFinancer.CancelacioParcial
                .Saldos(Periode) = .Saldos(Periode) + Quantitat
            End With

            Recalcula()
        End If


    End Sub

    Private Sub lnkDelete_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDelete.LinkClicked


        If FlexGridParcial.CurrentRow Is Nothing Then Exit Sub
        If MsgBox("Vol eliminar la cancelació parcial del periode " & FlexGridParcial.CurrentRow.Cells(0).Value & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            Dim Periode As Integer
            ' The slot comes from the row Tag after its leading "P": "P13" gives 13.
            Periode = CInt(Mid(CStr(FlexGridParcial.CurrentRow.Tag), 2))
            ' Recalcula below also runs after a "No" answer and just redraws the same data.
            mRecursFinancer.CancelacioParcial.Saldos(Periode) = 0

        End If

        'recarregar dades
        Recalcula()

    End Sub

    Private Sub txtComConstitucio_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComConstitucio.Validated
        Recalcula()
    End Sub

    ''' <summary>
    ''' Changing the grace months moves every amortizing instalment later or earlier.
    ''' </summary>
    Private Sub txtCarencia_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCarencia.Validated
        Recalcula()
    End Sub


    Private Sub txtComCanParcial_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComCanParcial.Validated
        Recalcula()
    End Sub

    Private Sub txtComCanTotal_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComCanTotal.Validated
        Recalcula()
    End Sub

    ''' <summary>
    ''' Selecting "No" (index 0) passes 0, which disables the total-cancellation step.
    ''' </summary>
    Private Sub cboCanTotal_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCanTotal.SelectedIndexChanged
        Recalcula()
    End Sub
End Class
