''' <summary>
''' Edits a single clsAltraDespesa expense, either created new with a GUID or loaded from an XML
''' element, so mAltraDespesa is set before Load runs. Load fills the VAT combo with the four
''' company rates and the type combo from gDespesesTipus, then restores a saved expense. Adding
''' payments writes into Valor.Saldos, and Recalcula then derives IVA, ValorIVA and Pagament per
''' period from the chosen rate and rebuilds the grid. btnNew copies the description, type and rate
''' back to the expense and saves it.
''' </summary>
Public Class frmAltresDespeses

    ''' <summary>
    ''' KeyPreview is set in Load, so the form sees Enter and Escape before the focused control
    ''' does; Enter moves focus forward, wrapping around.
    ''' </summary>
    Private Sub frmAltresDespeses_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Shared by every handler. Tipus and PorcIVA hold combo indexes, not rates or type names.
    ''' </summary>
    Private mAltraDespesa As clsAltraDespesa

    Private Sub frmAltresDespeses_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        Try

            FlexGrid.DefaultCellStyle.SelectionBackColor = GRIDCOLOR
            FlexGrid.DefaultCellStyle.SelectionForeColor = Color.White

            With cboIVA
                .Items.Add(Format(gEmpresa.IVA0, "#0.#0"))
                .Items.Add(Format(gEmpresa.IVA1, "#0.#0"))
                .Items.Add(Format(gEmpresa.IVA2, "#0.#0"))
                .Items.Add(Format(gEmpresa.IVA3, "#0.#0"))
                .SelectedIndex = 1
            End With

            For i = 0 To gDespesesTipus.Length - 1
                ' A "-" entry becomes a separator line; cboTipus_SelectedIndexChanged moves past
                ' it when it is selected.
                If gDespesesTipus(i) = "-" Then
                    cboTipus.Items.Add(New String("—", 50))
                Else
                    cboTipus.Items.Add(gDespesesTipus(i))
                End If
            Next i

            cboTipus.SelectedIndex = 0
            ' A non-empty description marks an expense that already has data. The type is set
            ' first because its change handler overwrites the description and may reset the VAT
            ' index; setting those two afterwards keeps the saved values.
            If mAltraDespesa.Descripcio <> "" Then
                cboTipus.SelectedIndex = mAltraDespesa.Tipus
                cboIVA.SelectedIndex = mAltraDespesa.PorcIVA
                txtDescripcio.Text = mAltraDespesa.Descripcio
            End If

            Me.KeyPreview = True
            ' Force is needed here because ActiveControl can still be Nothing while loading, which
            ' would make Recalcula return early.
            Recalcula(True)

        Catch ex As Exception
            ErrorControl(ex)
        End Try
    End Sub

    Public Sub New()


        InitializeComponent()


        mAltraDespesa = New clsAltraDespesa(System.Guid.NewGuid().ToString)


    End Sub

    Public Sub New(ByVal Elem As Xml.XmlElement)


        InitializeComponent()


        mAltraDespesa = New clsAltraDespesa(Elem)


    End Sub


    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        With mAltraDespesa
            Recalcula()
            ' Recalcula runs before the check, so the derived balances follow the current rate
            ' even when saving is refused.
            If txtDescripcio.Text = "" Then
                MsgBox("Ha d'omplir la descripció per desar la compra.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            .Descripcio = txtDescripcio.Text
            .Tipus = Me.cboTipus.SelectedIndex
            .PorcIVA = Me.cboIVA.SelectedIndex

            .Save()
            Me.Close()
        End With
    End Sub

    Private Sub txtImport_Validated(ByVal sender As Object, ByVal e As System.EventArgs)
        Recalcula()
    End Sub

    Private Sub Recalcula(Optional ByVal Force As Boolean = False)
        Dim i As Integer
        Dim Row As DataGridViewRow
        Try

            ' Change events raised before any control has focus are ignored unless forced.
            If Force = False AndAlso Me.ActiveControl Is Nothing Then Exit Sub

            Me.FlexGrid.SuspendLayout()
            FlexGrid.Rows.Clear()
            For i = 0 To mAltraDespesa.Valor.Saldos.Length - 1
                ' Em calculo l'iva sense que el incloguin en el preu
                mAltraDespesa.IVA.Saldos(i) = Math.Round(mAltraDespesa.Valor.Saldos(i) * CDbl(cboIVA.Text) / 100, 2)
                ' With Valor 100 and a rate of 10, IVA is 10.00 and ValorIVA is 110. Pagament is
                ' always set to the full amount with VAT.
                mAltraDespesa.ValorIVA.Saldos(i) = mAltraDespesa.Valor.Saldos(i) + mAltraDespesa.IVA.Saldos(i)
                mAltraDespesa.Pagament.Saldos(i) = mAltraDespesa.ValorIVA.Saldos(i)

                ' Em posat aixo per que no em carreguri el primer registre
                If mAltraDespesa.Valor.Saldos(i) <> 0 And i <> 12 Then
                    ' Only non-zero periods get a row, and index 12 is never shown.
                    Row = FlexGrid.Rows(FlexGrid.Rows.Add())

                    Row.Cells(0).Value = gPeriodesTextes(i)
                    Row.Cells(1).Value = Format(mAltraDespesa.Valor.Saldos(i), "#,##0.#0")
                    Row.Cells(2).Value = Format(mAltraDespesa.ValorIVA.Saldos(i), "#,##0.#0")
                    ' The tag "P" plus the period index lets lnkDelete_LinkClicked find the
                    ' balances behind the row.
                    Row.Tag = "P" & i

                End If

            Next i
            FlexGrid.ResumeLayout()

        Catch ex As Exception
            ErrorControl(ex)
        Finally
            Row = Nothing
        End Try
    End Sub

    Private Sub cboIVA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboIVA.SelectedIndexChanged
        Recalcula()
    End Sub

    Private Sub lnkDelete_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDelete.LinkClicked
        Dim IdxMes As Integer

        If FlexGrid.CurrentRow Is Nothing Then Exit Sub

        If MsgBox("Vol eliminar el pagament del periode " & Me.FlexGrid.CurrentRow.Cells(0).Value & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then


            ' Mid from position 2 drops the "P", so "P5" gives period 5.
            IdxMes = Mid(CStr(FlexGrid.CurrentRow.Tag), 2)

            mAltraDespesa.Valor.Saldos(IdxMes) = 0
            mAltraDespesa.IVA.Saldos(IdxMes) = 0
            mAltraDespesa.Pagament.Saldos(IdxMes) = 0
            mAltraDespesa.ValorIVA.Saldos(IdxMes) = 0

        End If
        ' Runs whether or not the deletion was confirmed.
        Recalcula()
    End Sub

    Private Sub cboPeriode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Recalcula()
    End Sub

    Private Sub cboTipus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTipus.SelectedIndexChanged
        cboTipus.SuspendLayout()
        ' When a separator is selected, the next item is chosen instead, which fires this handler
        ' again for that item.
        If Strings.Left(cboTipus.Text, 1) = "—" Then
            cboTipus.SelectedIndex += 1
        Else
            Recalcula()
        End If

        ' Types 6 to 10 default to the first VAT rate, and the listed others to the second. Any
        ' index not listed keeps the current rate.
        Select Case cboTipus.SelectedIndex
            Case 0 : cboIVA.SelectedIndex = 1
            Case 2 : cboIVA.SelectedIndex = 1
            Case 4 : cboIVA.SelectedIndex = 1
            Case 6, 7, 8, 9, 10 : cboIVA.SelectedIndex = 0
            Case 12, 13, 14, 15 : cboIVA.SelectedIndex = 1
            Case 17, 18, 19 : cboIVA.SelectedIndex = 1
        End Select

        ' Every type change replaces whatever description was typed.
        Me.txtDescripcio.Text = cboTipus.Text
        cboTipus.ResumeLayout()
    End Sub

    Private Sub lnkAdd_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAdd.LinkClicked
        Dim Idx As Integer
        ' Option 0 is a one-off payment and option 1 is a periodic one.
        If GetOptionValue(Idx, "Despesa Puntual,Despesa Periòdica", 0) Then
            If Idx = 0 Then
                AfegeixPagamentPuntual()
            Else
                AfegeixPagamentPeriodic()
            End If
        End If
    End Sub

    Private Sub AfegeixPagamentPuntual()
        Dim Import As Decimal, Mes As Integer
        If GetSingleValue(Import, Mes, 0D) Then
            ' Adds to the period's existing balance, so several one-off payments in the same
            ' period accumulate.
            mAltraDespesa.Valor.Saldos(Mes) += Import
            Recalcula()
        End If
    End Sub

    Private Sub AfegeixPagamentPeriodic()
        Dim MesI As Integer, AnyI As Integer, Import As Decimal
        Dim MesF As Integer, AnyF As Integer, Inc As Integer
        If GetRangeValue(Import, MesI, MesF, AnyI, AnyF, Inc) Then
            RepartirImport(Import, MesI, MesF, AnyI, AnyF, Inc)
            Recalcula()
        End If
    End Sub

    ''' <summary>
    ''' Replaces all of Valor. The amount goes into each month of a range within a MAXIMSMESOS-month
    ''' array, and the months are then folded into Saldos with a yearly percentage increase.
    ''' </summary>
    Private Sub RepartirImport(ByVal Import As Decimal, ByVal MI As Integer, ByVal MF As Integer, ByVal AI As Integer, ByVal AF As Integer, ByVal INC As Decimal)
        Dim i As Integer
        Dim Imp As Decimal
        Dim FI As Integer, FF As Integer, p As Integer, [Imports](MAXIMSMESOS - 1) As Decimal


        ' Any earlier payments, one-off ones included, are lost here.
        mAltraDespesa.Valor.Clear()

        FI = MI + 12 * AI
        ' For example, MF=3 and AF=2 give FF=14. If either end value is zero, the range runs to
        ' the last month.
        If AF <> 0 And MF <> 0 Then
            FF = (MF - 1) + 12 * (AF - 1)
        Else
            FF = MAXIMSMESOS - 1
        End If

        For i = FI To FF
            [Imports](i) = Import
        Next i

        For i = 0 To [Imports].Length - 1

            ' Imp grows by INC at months 12, 24 and so on. With INC 3, months 12 to 23 are
            ' multiplied by 1.03 and months 24 to 35 by 1.06.
            If i Mod 12 = 0 And i <> 0 Then
                Imp = Imp + INC
            End If

            If (i <= 11) Then
                p = i
            Else
                ' Months 0 to 11 keep their own slot, and each later year collapses into one. For
                ' example, i=12 gives p=13 and i=30 gives p=14, so slot 12 receives nothing.
                p = 12 + (i \ 12)
            End If

            ' Months outside the range add zero because their array entries stay at zero.
            mAltraDespesa.Valor.Saldos(p) += ([Imports](i)) * Math.Round(1 + (Imp / 100), 2)
        Next i

    End Sub


End Class
