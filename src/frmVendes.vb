''' <summary>
''' Edits a single sale. The form loads a clsVenda, either new with a fresh GUID or from an XML
''' element, and shows its net amount, VAT rate and period, plus a grid of collections per period.
''' Recalcula is the hub every edit goes through: it recomputes the VAT-inclusive amount and
''' rebuilds the grid from mVenda.Cobrament. Period combo positions and balance array slots differ
''' by one above 11, because slot 12 is never shown, so Load and Save convert between them. Save
''' writes the fields back into mVenda before persisting it, and the repeat button saves first and
''' only then passes the range to gEmpresa.SaveRepeat.
''' </summary>
Public Class frmVendes
    ''' <summary>
    ''' The sale being edited; its balance arrays are indexed by period slot, and the handlers read
    ''' and change it directly.
    ''' </summary>
    Private mVenda As clsVenda

    Private Sub frmVendes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' KeyPreview, set in Load, lets the form see these keys before the focused control, so
        ' Enter acts like Tab and Escape closes without saving.
        If e.KeyCode = Keys.Enter Then

            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)

        ElseIf e.KeyCode = Keys.Escape Then

            Me.Close()

        End If
    End Sub

    Private Sub frmVendes_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            FlexGrid.DefaultCellStyle.SelectionBackColor = GRIDCOLOR
            FlexGrid.DefaultCellStyle.SelectionForeColor = Color.White

            With cboIVA
                .Items.Add(Format(gEmpresa.IVA0, "#0.#0"))
                .Items.Add(Format(gEmpresa.IVA1, "#0.#0"))
                .Items.Add(Format(gEmpresa.IVA2, "#0.#0"))
                .Items.Add(Format(gEmpresa.IVA3, "#0.#0"))
                ' The VAT choice is stored in the sale as this list position, not as the rate, so
                ' the four items must keep this order.
                .SelectedIndex = 1
            End With
            Dim j As Int32

            For j = 0 To gPeriodes.Length - 1
                ' Slot 12 is left out of the combo, so combo positions from 12 upward are one less
                ' than the array slot.
                If j <> 12 Then
                    cboPeriode.Items.Add(gPeriodesTextes(j))
                End If
            Next j

            If mVenda.Descripcio = "" Then ConfigComboPerodes(cboPeriode)
            cboPeriode.SelectedIndex = 0

            If mVenda.Descripcio <> "" Then
                txtDescripcio.Text = mVenda.Descripcio
                cboIVA.SelectedIndex = mVenda.PorcIVA
                ' Only the first non-zero slot is shown, since Save writes the amount into a
                ' single slot; slot 13, for example, becomes combo position 12.
                For j = 0 To mVenda.Valor.Saldos.Length - 1
                    If mVenda.Valor.Saldos(j) <> 0 Then
                        txtImport.Text = Format(mVenda.Valor.Saldos(j), "#,##.#0")
                        txtImportIVA.Text = Format(mVenda.ValorIVA.Saldos(j), "#,##.#0")
                        If j > 11 Then j = j - 1
                        cboPeriode.SelectedIndex = j
                        Exit For
                    End If
                Next
            End If

            ' A sale linked to a purchase keeps its amount and rate fixed; only the description,
            ' period and collections can change.
            If mVenda.Compra <> "" Then
                txtImport.Enabled = False
                cboIVA.Enabled = False
                lblParent.Text = "Aquesta venda està vinculada a una compra."
            End If

            Me.KeyPreview = True

            ' Forced so that the grid and VAT total are built even if no control is active yet.
            Recalcula(True)
        Catch ex As Exception
            ErrorControl(ex)
        End Try
    End Sub


    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        mVenda = New clsVenda(System.Guid.NewGuid.ToString)
        btnRepeat.Enabled = True
    End Sub
    Public Sub New(ByVal Elem As Xml.XmlElement)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        mVenda = New clsVenda(Elem)
        ' An existing sale loaded from XML cannot be repeated from this form.
        btnRepeat.Enabled = False
    End Sub

    Private Sub btnNew_Click(sender As System.Object, e As System.EventArgs) Handles btnNew.Click
        Recalcula()
        If Save() Then Me.Close()
    End Sub

    Private Sub txtImport_Validated(sender As Object, e As System.EventArgs) Handles txtImport.Validated
        Recalcula()
    End Sub

    Private Sub Recalcula(Optional ByVal Force As Boolean = False)
        Dim j As Integer
        Dim Import As Decimal, Original As Decimal, ValorCobrat As Decimal, PorcIVA As Decimal
        Dim Row As DataGridViewRow
        Try

            ' Without Force, calls that arrive while no control is active are ignored.
            If Force = False AndAlso Me.ActiveControl Is Nothing Then Exit Sub

            txtImport.Text = FormatNumericField(txtImport.Text, 2)
            ValorCobrat = CDec(txtImport.Text)
            PorcIVA = CDec(cboIVA.Text)

            ' Example: 100 net at 21 gives 100 + 2100/100 = 121.00.
            Import = Math.Round(ValorCobrat + (ValorCobrat * PorcIVA) / 100, 2)
            txtImportIVA.Text = Format(Import, "#,##0.#0")

            FlexGrid.SuspendLayout()
            FlexGrid.Rows.Clear()

            ' Reparses the formatted text, so the running balance starts from the same rounded
            ' total that the user sees.
            Original = CDec(txtImportIVA.Text)
            For j = 0 To mVenda.Cobrament.Saldos.Length - 1
                If (mVenda.Cobrament.Saldos(j) <> 0) And (j <> 12) Then
                    Row = FlexGrid.Rows(FlexGrid.Rows.Add)
                    Row.Cells(0).Value = gPeriodesTextes(j)
                    Import = mVenda.Cobrament.Saldos(j)
                    ' Each row shows the collection and what remains after it; a total of 121 with
                    ' collections of 50 and 71 shows 71 and then 0.
                    Original = Original - Import
                    Row.Cells(1).Value = Format(Import, "#,##0.#0")
                    Row.Cells(2).Value = Format(Original, "#,##0.#0")
                    ' The tag keeps the array slot so that lnkDelete can clear the right balance.
                    Row.Tag = "P" & j
                End If
            Next

            FlexGrid.ResumeLayout()
        Catch ex As Exception
            ErrorControl(ex)
        Finally
            Row = Nothing
        End Try
    End Sub

    Private Sub cboIVA_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboIVA.SelectedIndexChanged
        Recalcula()
    End Sub

    Private Sub lnkAdd_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAdd.LinkClicked
        'Només es pot fer un cobrament nou
        Dim Valor As Decimal, Totals As Decimal
        Dim Pos As Integer

        If FlexGrid.Rows.Count > 0 Then
            ' The last row's third column holds what is still outstanding after all collections;
            ' with no rows, the full VAT-inclusive total is outstanding.
            Totals = FlexGrid.Rows(FlexGrid.Rows.Count - 1).Cells(2).Value
        Else
            Totals = CDec(txtImportIVA.Text)
        End If

        If GetSingleValue(Valor, Pos, Totals) Then
            With mVenda.Cobrament
                ' Adds to the slot rather than replacing it, so a second collection in the same
                ' period accumulates.
                .Saldos(Pos) = .Saldos(Pos) + Valor
            End With
            Recalcula()
        End If
    End Sub

    Private Sub lnkDelete_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDelete.LinkClicked
        Dim j As Int32

        If FlexGrid.CurrentRow Is Nothing Then Exit Sub
        If MsgBox("Vol eliminar el pagament del periode " & FlexGrid.CurrentRow.Cells(0).Value & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' Strips the leading "P" from the tag to recover the slot number.
            j = Mid(FlexGrid.CurrentRow.Tag, 2)
            mVenda.Cobrament.Saldos(j) = 0
        End If
        Recalcula()
    End Sub

    Private Sub cboPeriode_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboPeriode.SelectedIndexChanged
        Recalcula()
    End Sub
    Private Function Save() As Boolean
        Dim Pos As Int32
        With mVenda
            If txtDescripcio.Text = "" Then
                MsgBox("Ha d'omplir la descripció per desar la Venda.", MsgBoxStyle.Exclamation)
                ' Leaves Save at its default of False, so callers don't close the form.
                Exit Function
            End If

            ' Saves when ImportIgual accepts the total against the collections, or when the user
            ' answers anything but No.
            If (ImportIgual(CDec(txtImportIVA.Text), .Cobrament)) OrElse MsgBox("Els cobraments no corresponen al valor total (IVA inclòs) de la venda. Vol desar-ho igualment?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Question, MsgBoxStyle)) <> MsgBoxResult.No Then

                .Descripcio = txtDescripcio.Text
                .PorcIVA = cboIVA.SelectedIndex

                ' Clearing first leaves the amount in just one slot, the chosen period.
                .Valor.Clear()
                .ValorIVA.Clear()
                .IVA.Clear()

                Pos = cboPeriode.SelectedIndex
                ' Converts the combo position back to an array slot, skipping slot 12.
                If Pos > 11 Then Pos = Pos + 1
                .Valor.Saldos(Pos) = CDec(txtImport.Text)
                .ValorIVA.Saldos(Pos) = CDec(txtImportIVA.Text)
                ' VAT is stored as the difference, for example 121.00 − 100.00 = 21.00.
                .IVA.Saldos(Pos) = .ValorIVA.Saldos(Pos) - .Valor.Saldos(Pos)

                .Save()

                Save = True
            End If
        End With
    End Function

    Private Sub btnRepeat_Click(sender As System.Object, e As System.EventArgs) Handles btnRepeat.Click
        Recalcula()
        Dim Increment As Decimal
        Dim MesInici As Integer, MesFinal As Integer, AnyInici As Integer, AnyFinal As Integer, Interval As Integer
        ' Leaves when GetRangeRepeat returns False, before anything is saved.
        If Not GetRangeRepeat(MesInici, MesFinal, AnyInici, AnyFinal, Interval, Increment) Then Exit Sub

        'Guardem el registre actual
        If Save() Then
            ' Runs only after the current sale has been saved; the form closes only if SaveRepeat
            ' returns True.
            If gEmpresa.SaveRepeat(MesInici, MesFinal, AnyInici, AnyFinal, Interval, Increment, mVenda, TipusElement.Venda, 0, 0, 0) Then
                Me.Close()
            End If
        End If
    End Sub
End Class
