''' <summary>
''' Edits a financial resource made of one entry amount in a chosen period and a list of repayments
''' spread over periods. Both constructors fill mRecursFinancer, either as a new record of type 2
''' with a fresh GUID or from an XML element. Load fills the period combo and shows any stored
''' entry. Recalcula rebuilds the grid from the repayment balances whenever the amount, period or
''' repayment list changes, showing a running pending amount. Adding or deleting a repayment writes
''' the same figure to Pagament and ValorSortida, while saving rewrites Cobrament and ValorEntrada
''' from the text box, then calls Save and closes.
''' </summary>
Public Class frmRecFin2
    ''' <summary>
    ''' Shared by every handler; Pagament and ValorSortida hold repayments, Cobrament and
    ''' ValorEntrada hold the entry amount, all indexed by position in gPeriodes.
    ''' </summary>
    Dim mRecursFinancer As clsRecursFinancer

    Private Sub frmRecFin2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves focus to the next tab stop, wrapping at the end; Escape closes without
            ' saving.
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Public Sub New()
        InitializeComponent()

        mRecursFinancer = New clsRecursFinancer(System.Guid.NewGuid.ToString, 2)
        mRecursFinancer.Tipus = 2
    End Sub

    Public Sub New(ByVal Elem As System.Xml.XmlElement)
        InitializeComponent()

        mRecursFinancer = New clsRecursFinancer(Elem)
    End Sub

    Private Sub frmRecFin2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            FlexGrid.DefaultCellStyle.SelectionBackColor = GRIDCOLOR
            FlexGrid.DefaultCellStyle.SelectionForeColor = Color.White

            ' Periodes
            For i As Integer = 0 To gPeriodes.Length - 1
                ' Period 12 is left out of the combo, so combo positions from 12 onward sit one
                ' below their array index; Load and btnSave_Click convert between the two.
                If i <> 12 Then
                    cboPeriode.Items.Add(gPeriodesTextes(i))
                End If
            Next
            ConfigComboPerodes(Me.cboPeriode)
            cboPeriode.SelectedIndex = 0

            ' Carreguem les dades a la pantalla
            If mRecursFinancer.Descripcio <> "" Then
                txtDescripcio.Text = mRecursFinancer.Descripcio


                ' Busquem el valor de l'entrada en moneda
                For i As Integer = 0 To mRecursFinancer.Cobrament.Saldos.Length - 1
                    ' Only the first nonzero entry balance is shown, matching btnSave_Click, which
                    ' stores the entry in a single period.
                    If mRecursFinancer.Cobrament.Saldos(i) <> 0 Then
                        txtValor.Text = Format(mRecursFinancer.Cobrament.Saldos(i), "#,##.#0")

                        ' Converts the array index back to a combo position, e.g. array index 14
                        ' becomes combo index 13.
                        If i > 12 Then
                            i -= 1
                        End If

                        cboPeriode.SelectedIndex = i
                        Exit For
                    End If
                Next
            End If

            Recalcula()
        Catch ex As Exception
            ErrorControl(ex)
        End Try
    End Sub

    Private Sub Recalcula()
        Dim GridRow As System.Windows.Forms.DataGridViewRow

        Try
            ' Recullm el valor inicial
            Dim valorInicial As Decimal

            Try
                ' Non-numeric or empty text counts as zero, and the box is rewritten with the
                ' formatted number.
                If Not IsNumeric(txtValor.Text) Then
                    valorInicial = 0
                Else
                    valorInicial = CDec(txtValor.Text)
                End If

                txtValor.Text = Format(valorInicial, "#,##0.#0")

                ' Reinicialitzem el grid
                FlexGrid.Rows.Clear()

                ' El que queda pendent, per simplificar
                Dim pendent As Decimal = valorInicial

                ' Reconstruim el dataGrid
                For i As Integer = 0 To mRecursFinancer.Cobrament.Saldos.Length - 1
                    ' Prenem les quotes
                    If mRecursFinancer.Pagament.Saldos(i) <> 0 And i <> 12 Then
                        GridRow = FlexGrid.Rows(FlexGrid.Rows.Add)

                        GridRow.Cells(0).Value = gPeriodesTextes(i)
                        valorInicial = mRecursFinancer.Pagament.Saldos(i)

                        ' pendent starts at the entry amount and drops by each repayment in period
                        ' order, e.g. 1,000 with repayments of 300 and 200 shows 700 and then 500;
                        ' valorInicial is reused here as the row's repayment.
                        pendent = pendent - valorInicial
                        GridRow.Cells(1).Value = Format(valorInicial, "#,##0.#0")
                        GridRow.Cells(2).Value = Format(pendent, "#,##0.#0")
                        ' The tag keeps the array index, so lnkDelete_LinkClicked finds the period
                        ' without parsing the displayed text.
                        GridRow.Tag = "P" & i
                    End If
                Next
            Catch ex As Exception
                ErrorControl(ex)
            End Try
        Finally
            GridRow = Nothing
        End Try
    End Sub

    Private Sub lnkAdd_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAdd.LinkClicked
        ' Afegeix el pagament
        Dim Import As Decimal
        Dim Periode As Integer

        ' Primer ens guardem el que falta per pagar, que es el valor final de l'últim pagament
        ' a la graella, o be el que s'ha entrat inicialment a la inversió
        Dim iPendent As Decimal

        If FlexGrid.Rows.Count > 0 Then
            ' Column 2 of the last row holds the running pending amount after the latest repayment
            ' shown.
            iPendent = FlexGrid.Rows(FlexGrid.Rows.Count - 1).Cells(2).Value
        Else
            iPendent = txtValor.Text
        End If

        ' Import and Periode are used only when GetSingleValue returns True; adding to a period
        ' that already has a repayment sums the two amounts.
        If GetSingleValue(Import, Periode, iPendent) Then
            With mRecursFinancer.Pagament
                .Saldos(Periode) += Import
            End With

            With mRecursFinancer.ValorSortida
                .Saldos(Periode) += Import
            End With

            Recalcula()
        End If
    End Sub

    Private Sub lnkDelete_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDelete.LinkClicked
        If FlexGrid.CurrentRow Is Nothing Then Exit Sub

        If MsgBox("Vol eliminar el pagament del periode " & FlexGrid.CurrentRow.Cells(0).Value & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            ' A tag of "P7" gives period 7 once the leading letter is dropped.
            Dim Periode As Integer = CInt(Mid(FlexGrid.CurrentRow.Tag, 2))

            mRecursFinancer.Pagament.Saldos(Periode) = 0
            mRecursFinancer.ValorSortida.Saldos(Periode) = 0
        End If

        ' The grid is rebuilt whether or not the deletion was confirmed.
        Recalcula()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim i As Integer

        ' Recalculating first rewrites txtValor as a formatted number, so the CDec calls below
        ' read a numeric string.
        Recalcula()
        ' Comprovem que el valor introduit a cobrament correspongui amb el del pagament
        If txtDescripcio.Text = "" Then
            MsgBox("Ha d'omplir la descripció per desar l'inversió.", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf Not ImportIgual(txtValor.Text, mRecursFinancer.Pagament) Then
            If MsgBox("Les devolucions no corresponen al total del préstec. Vol desar-ho igualment?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
        End If

        mRecursFinancer.Descripcio = txtDescripcio.Text

        mRecursFinancer.Anys = 0
        mRecursFinancer.InteresAnual = 0
        mRecursFinancer.QuotesAny = 0

        'Descartem els valors anteriors
        mRecursFinancer.Cobrament.Clear()
        mRecursFinancer.ValorEntrada.Clear()

        i = cboPeriode.SelectedIndex
        ' Combo position 12 maps to array index 13, stepping over the excluded period 12.
        If i > 11 Then i += 1

        mRecursFinancer.Cobrament.Saldos(i) = CDec(txtValor.Text)
        mRecursFinancer.ValorEntrada.Saldos(i) = CDec(txtValor.Text)

        mRecursFinancer.Save()
        ' The early exits above leave the form open with nothing saved.
        Me.Close()
    End Sub

    Private Sub txtValor_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtValor.Validated
        Recalcula()
    End Sub

    Private Sub cboPeriode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPeriode.SelectedIndexChanged
        Recalcula()
    End Sub
End Class
