' Edits one investment record (clsInversio): a description, net amount, VAT rate, amortisation
' years, asset type, acquisition period and a list of payments by period. Recalcula is the hub
' that nearly every edit event calls. It rebuilds the VAT-inclusive total and the payments grid
' with its pending balance. It also builds the amortisation schedule, which CalculaAmortitzacio
' spreads over the period array and which is written back into the record. Period combo indexes
' skip period 12, so combo index i is period i up to 11 and period i+1 above that, in both
' directions; btnNew validates, stores the amount in the chosen period and saves.
Imports System.Xml

Public Class frmInversions

    ''' <summary>
    ''' The record being edited. Either constructor creates it before Load reads it, and the payment
    ''' links and Recalcula change it directly before any save.
    ''' </summary>
    Private mInversio As clsInversio

    Private Sub frmInversions_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter moves focus forward like Tab, wrapping at the end; Escape closes without saving.
        ' This works at form level because Load sets KeyPreview.
        If e.KeyCode = Keys.Enter Then
            SelectNextControl(ActiveControl, True, True, True, True)
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        End If

    End Sub

    Private Sub frmInversions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer


        Try

            FlexGrid.DefaultCellStyle.SelectionBackColor = GRIDCOLOR
            FlexGrid.DefaultCellStyle.SelectionForeColor = Color.White
            FlexGridAm.DefaultCellStyle.SelectionBackColor = GRIDCOLOR
            FlexGridAm.DefaultCellStyle.SelectionForeColor = Color.White

            With cboTipus
                For i = 0 To gActiusTipus.Length - 1
                    .Items.Add(gActiusTipus(i))
                Next
                .SelectedIndex = 0
            End With

            With cboIVA
                ' The four company VAT rates. The record stores the chosen index in PorcIVA, not
                ' the rate, and Recalcula parses the displayed text back into a percentage.
                .Items.Add(Format(gEmpresa.IVA0, "#0.#0"))
                .Items.Add(Format(gEmpresa.IVA1, "#0.#0"))
                .Items.Add(Format(gEmpresa.IVA2, "#0.#0"))
                .Items.Add(Format(gEmpresa.IVA3, "#0.#0"))
                .SelectedIndex = 1
            End With

            ' Period 12 is left out of the combo, which is why combo and period indexes differ by
            ' one above 11.
            For i = 0 To gPeriodes.Length - 1
                If i <> 12 Then
                    cboPeriode.Items.Add(gPeriodesTextes(i))
                End If
            Next
            ConfigComboPerodes(cboPeriode)
            cboPeriode.SelectedIndex = 0


            ' A non-empty description marks an existing record. The saved years are written before
            ' cboTipus is set, and that handler only overwrites the years when ActiveControl is
            ' set.
            If mInversio.Descripcio <> "" Then
                txtDescripcio.Text = mInversio.Descripcio
                cboIVA.SelectedIndex = mInversio.PorcIVA
                txtAnys.Text = mInversio.AnysAmortitzacio
                cboTipus.SelectedIndex = mInversio.Tipus

                ' The acquisition period is the first period with a non-zero net value; for
                ' example, period 14 maps back to combo index 13. Decrementing i just before Exit
                ' For only affects the index given to the combo.
                For i = 0 To mInversio.Valor.Saldos.Length - 1
                    If mInversio.Valor.Saldos(i) <> 0 Then
                        txtImport.Text = Format(mInversio.Valor.Saldos(i), "#,##.#0")
                        txtImportIVA.Text = Format(mInversio.ValorIVA.Saldos(i), "#,##.#0")
                        If i > 11 Then
                            i -= 1
                        End If
                        cboPeriode.SelectedIndex = i
                        Exit For
                    End If
                Next
            End If


            ' Forced, because the event-driven calls raised while the combos are filled exit early
            ' when ActiveControl is Nothing.
            KeyPreview = True
            Recalcula(True)

        Catch ex As Exception
            ErrorControl(ex)
        End Try


    End Sub
    Public Sub New()

        ' Aquesta crida és obligatòria per al dissenyador.
        InitializeComponent()

        ' Afegeix qualsevol inicialització després de la crida a InitializeComponent().
        mInversio = New clsInversio(Guid.NewGuid.ToString)

    End Sub

    Public Sub New(ByVal Elem As XmlElement)
        InitializeComponent()
        ' An existing record, built from its XML element.
        mInversio = New clsInversio(Elem)

    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        Dim fi As Integer

        ' Refreshes txtImportIVA so that the payment check below compares against the current
        ' total.
        Recalcula()

        If txtDescripcio.Text = "" Then
            MsgBox("ha d'omplir la descripció per desar l'inversió.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Not ImportIgual(CDec(txtImportIVA.Text), mInversio.Pagament) Then
            If MsgBox("Els pagaments no corresponen al total (IVA inclòs). Vol desar-ho igualment?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        With mInversio
            .Descripcio = txtDescripcio.Text
            .AnysAmortitzacio = CInt(Val(txtAnys.Text))
            .Tipus = cboTipus.SelectedIndex
            .PorcIVA = cboIVA.SelectedIndex

            ' The value, VAT-inclusive value and VAT balances are wiped so that the amount sits
            ' only in the chosen period. Pagament and Amortitzacio keep what the form built.
            .Valor.Clear()
            .ValorIVA.Clear()
            .IVA.Clear()

            fi = cboPeriode.SelectedIndex

            If fi > 11 Then fi += 1

            .Valor.Saldos(fi) = CDec(txtImport.Text)
            .ValorIVA.Saldos(fi) = CDec(txtImportIVA.Text)
            ' For example, 1000 net at 21% gives 1210 with VAT, leaving 210 as VAT.
            .IVA.Saldos(fi) = .ValorIVA.Saldos(fi) - .Valor.Saldos(fi)

            .Save()

            Me.Close()
        End With

    End Sub


    Private Sub txtImport_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImport.Validated
        Recalcula()

    End Sub


    ''' <summary>
    ''' Rebuilds the derived totals and both grids from the text boxes and the record. Force
    ''' bypasses the ActiveControl guard, for use while loading.
    ''' </summary>
    Private Sub Recalcula(Optional ByVal Force As Boolean = False)
        Dim dImp, dPen As Decimal
        Dim iAnys As Integer
        Dim row As DataGridViewRow
        Dim arrAmortitzacio() As Decimal
        Dim i As Integer, acum, dPorcIVA As Decimal

        Try

            If Not Force AndAlso ActiveControl Is Nothing Then Exit Sub

            txtImport.Text = FormatNumericField(txtImport.Text, 2)

            dImp = CDec(txtImport.Text)

            dPorcIVA = CDec(cboIVA.Text)

            ' For example, 1000 with the rate text 21.00 gives 1210.00.
            dImp = Math.Round(dImp + (dImp * dPorcIVA / 100), 2)

            txtImportIVA.Text = Format(dImp, "#,##0.#0")


            iAnys = CInt(Val(txtAnys.Text))
            txtAnys.Text = iAnys

            FlexGrid.SuspendLayout()

            FlexGrid.Rows.Clear()
            ' The pending balance starts at the VAT-inclusive total and drops by each payment, so
            ' the last row's third column is what remains unpaid. lnkAdd reads it from there.
            dPen = CDec(txtImportIVA.Text)
            For i = 0 To mInversio.Pagament.Saldos.Length - 1
                If mInversio.Pagament.Saldos(i) <> 0 And i <> 12 Then
                    row = FlexGrid.Rows(FlexGrid.Rows.Add)
                    row.Cells(0).Value = gPeriodesTextes(i)
                    dImp = mInversio.Pagament.Saldos(i)
                    dPen -= dImp
                    row.Cells(1).Value = Format(dImp, "#,##0.#0")
                    row.Cells(2).Value = Format(dPen, "#,##0.#0")
                    ' The tag keeps the period index so that lnkDelete can find the balance to
                    ' zero.
                    row.Tag = "P" & i
                End If
            Next

            FlexGrid.ResumeLayout()


            FlexGridAm.SuspendLayout()

            FlexGridAm.Rows.Clear()
            ' A fresh zeroed array, one slot per period; the combo index is then converted to a
            ' period index.
            ReDim arrAmortitzacio(gPeriodes.Length - 1)
            i = cboPeriode.SelectedIndex
            If i > 11 Then
                i += 1
            End If
            CalculaAmortitzacio(CDec(txtImport.Text), i, iAnys, arrAmortitzacio)

            ' The schedule is copied into the record here, so every recalculation overwrites
            ' Amortitzacio.
            For i = 0 To mInversio.Amortitzacio.Saldos.Length - 1
                mInversio.Amortitzacio.Saldos(i) = arrAmortitzacio(i)
                If mInversio.Amortitzacio.Saldos(i) <> 0 Then
                    row = FlexGridAm.Rows(FlexGridAm.Rows.Add)
                    row.Cells(0).Value = gPeriodesTextes(i)
                    dImp = mInversio.Amortitzacio.Saldos(i)
                    ' Cumulative amortisation shown in the third column.
                    acum += dImp
                    row.Cells(1).Value = Format(dImp, "#,##0.#0")
                    row.Cells(2).Value = Format(acum, "#,##0.#0")
                    row.Tag = "A" & i
                End If
            Next

            FlexGridAm.ResumeLayout()

        Catch ex As Exception
            ErrorControl(ex)
        Finally
            row = Nothing
        End Try
    End Sub

    Private Sub cboIVA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboIVA.SelectedIndexChanged
        Recalcula()
    End Sub

    Private Sub txtAnys_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAnys.Validated
        txtAnys.Text = Math.Round(Val(txtAnys.Text), 0)
        Recalcula()
    End Sub

    Private Sub lnkAdd_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAdd.LinkClicked
        Dim Periode As Integer
        Dim Import, dpen As Decimal


        If FlexGrid.Rows.Count > 0 Then
            ' The pending balance is passed as the default amount for the new payment.
            dpen = CDec(FlexGrid.Rows(FlexGrid.Rows.Count - 1).Cells(2).Value)
        Else
            dpen = CDec(txtImportIVA.Text)
        End If

        If GetSingleValue(Import, Periode, dpen) Then
            With mInversio.Pagament
                ' A second payment in the same period is added to the existing one rather than
                ' replacing it.
                .Saldos(Periode) += Import
            End With
            Recalcula()

        End If

    End Sub


    Private Sub lnkDelete_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDelete.LinkClicked
        Dim i As Integer

        If FlexGrid.CurrentRow Is Nothing Then Exit Sub
        If MsgBox("Vol eliminar el pagament del periode " & FlexGrid.CurrentRow.Cells(0).Value & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            ' The row tag holds "P" plus the period index; for example, "P14" gives 14.
            i = CInt(Mid(FlexGrid.CurrentRow.Tag, 2))
            mInversio.Pagament.Saldos(i) = 0
        End If

        ' Runs even when the answer is No, which only redraws the grids.
        Recalcula()

    End Sub

    Private Sub cboTipus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTipus.SelectedIndexChanged

        If Not ActiveControl Is Nothing Then

            ' Default years per type index. Type 3 gets 0, which yields no amortisation because
            ' CalculaAmortitzacio then returns an all-zero array.
            Select Case cboTipus.SelectedIndex
                Case 0, 1, 11
                    txtAnys.Text = 5
                Case 2, 6
                    txtAnys.Text = 4
                Case 3
                    txtAnys.Text = 0
                Case 5, 8
                    txtAnys.Text = 10
                Case 4
                    txtAnys.Text = 40
                Case 7
                    txtAnys.Text = 2
                Case 9
                    txtAnys.Text = 7
                Case 10
                    txtAnys.Text = 5
            End Select

        End If

        ' The type is also copied as SubTipus onto the value, VAT-inclusive value and payment
        ' balances.
        mInversio.Valor.SubTipus = cboTipus.SelectedIndex
        mInversio.ValorIVA.SubTipus = cboTipus.SelectedIndex
        mInversio.Pagament.SubTipus = cboTipus.SelectedIndex
        Recalcula()

    End Sub

    ''' <summary>
    ''' Spreads Import over 12 times Anys monthly instalments, starting the month after
    ''' PeriodeInici. Months 1 to 11 of the first year fill slots 1 to 11; later months are summed
    ''' into yearly slots from 13 on, and any rounding remainder goes into the last instalment.
    ''' </summary>
    Private Sub CalculaAmortitzacio(ByVal Import As Decimal, _
                                    ByVal PeriodeInici As Integer, _
                                    ByVal Anys As Integer, _
                                    ByRef decQuotes() As Decimal)
        Dim suma, Quota, quotaResultant As Decimal
        Dim i, id, numQuotes As Integer


        Try
            ' ajustar periode d'inici al periode de les amortitzacions.

            If PeriodeInici > 11 Then
                ' A yearly period maps to the first month of that year in the month offsets; for
                ' example, period 13 gives 13 and period 14 gives 25.
                PeriodeInici = (PeriodeInici - 12) * 12 + 1 ' Primera columna a utilitzar 
            Else
                PeriodeInici += 1
            End If

            ' Because decQuotes is ByRef, the ReDim hands the caller a new all-zero array.
            If Import = 0 Or Anys = 0 Then
                ReDim decQuotes(gPeriodes.Length - 1)
                Exit Sub
            End If

            ' Calcular primer la quota arrodonida als centims ( 2 posicions )
            numQuotes = 12 * Anys

            ' For example, 1000 over one year gives 83.33 twelve times, summing to 999.96. The
            ' last instalment then becomes 83.33 - (999.96 - 1000) = 83.37.
            Quota = Math.Round(Import / numQuotes, 2)
            quotaResultant = Quota

            ' Sumem la quota arrodonida les vegades correctes

            For i = 0 To numQuotes - 1
                suma += Quota
            Next

            suma = Math.Round(suma, 2)

            ' si la suma no quadra amb l'import, la diferència va a l'última quota.

            If suma <> Import Then

                quotaResultant = Math.Round(Quota - (suma - Import), 2)

            End If

            ReDim decQuotes(gPeriodes.Length - 1)

            ' carregar la matriu decQuotes
            For i = 0 To numQuotes - 1

                If i = numQuotes - 1 Then
                    Quota = quotaResultant
                End If

                id = i + PeriodeInici

                ' Once an offset passes MAXIMSMESOS - 1 the loop stops, keeping the instalments
                ' already placed.
                If id > MAXIMSMESOS - 1 Then 'No hauria de passar mai
                    Exit Sub
                Else
                    Select Case id
                        Case Is <= 11
                            decQuotes(id) = Quota
                        Case Else
                            ' Offsets 12 to 23 add into slot 13 and offsets 24 to 35 into slot 14,
                            ' so slot 12 never receives an instalment.
                            decQuotes(12 + id \ 12) += Quota
                    End Select
                End If
            Next
        Catch ex As Exception
            ErrorControl(ex)
        End Try

    End Sub

    Private Sub cboPeriode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPeriode.SelectedIndexChanged
        ' Changing the acquisition period moves the start of the amortisation schedule.
        Recalcula()

    End Sub
End Class
