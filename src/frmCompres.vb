' Edits one purchase held in a clsCompra: its description, IVA rate, amount for a single period,
' sale margin and a list of payments by period. The period combo leaves out period index 12, so
' combo positions above 11 are shifted by one when loading and saving. Recalcula is the shared
' refresh: it recomputes the total with IVA and rebuilds the payment grid, and most edit events
' end by calling it. Save copies the form into mCompra. When a margin is set, it first collects
' sale due-date settings into the mVenda fields, which both Save and the repeat path pass on.
Option Explicit On

Public Class frmCompres
    Private mCompra As clsCompra
    ''' <summary>
    ''' Sale due-date settings filled by GetVencVenda; they stay zero unless that dialog was
    ''' accepted, and are handed to mCompra.Save and gEmpresa.SaveRepeat.
    ''' </summary>
    Private mVendaNumVenc As Integer
    Private mVendaPrimerVenc As Integer
    Private mVendaRestaVenc As Integer

    Private Sub frmCompres_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter acts like Tab; this form-level handler sees keys typed in child controls
            ' because Load sets KeyPreview.
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)

        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmCompres_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim intI As Integer
        Try
            Me.FlexGrid.DefaultCellStyle.SelectionBackColor = GRIDCOLOR
            Me.FlexGrid.DefaultCellStyle.SelectionForeColor = Color.White
            'IVA
            With Me.cboIVA
                .Items.Add(Format(gEmpresa.IVA0, "#0.#0"))
                .Items.Add(Format(gEmpresa.IVA1, "#0.#0"))
                .Items.Add(Format(gEmpresa.IVA2, "#0.#0"))
                .Items.Add(Format(gEmpresa.IVA3, "#0.#0"))
                ' Save stores the combo index, not the rate text, as PorcIVA, so the item order
                ' must stay IVA0 to IVA3.
                .SelectedIndex = 1
            End With
            'Periodes
            For intI = 0 To gPeriodes.Length - 1
                'suprimim l'agost
                If intI <> 12 Then
                    ' Skipping index 12 makes each combo position from 12 up equal the period
                    ' index minus one; Load and Save apply that shift.
                    cboPeriode.Items.Add(gPeriodesTextes(intI))
                End If
            Next
            ' An empty description marks a new purchase, and only then is the period combo set up
            ' by ConfigComboPerodes.
            If Me.mCompra.Descripcio = "" Then
                ConfigComboPerodes(Me.cboPeriode)
            End If
            Me.cboPeriode.SelectedIndex = 0
            'dades de la compra
            If Me.mCompra.Descripcio <> "" Then
                Me.txtDescripcio.Text = Me.mCompra.Descripcio
                Me.cboIVA.SelectedIndex = Me.mCompra.PorcIVA
                ' The first period with a non-zero Valor balance chooses the period shown; for
                ' example a balance at period 13 selects combo position 12.
                For intI = 0 To Me.mCompra.Valor.Saldos.Length - 1
                    If Me.mCompra.Valor.Saldos(intI) <> 0 Then
                        Me.txtImport.Text = Format(Me.mCompra.Valor.Saldos(intI), "#,##0.#0")
                        Me.txtImportIVA.Text = Format(Me.mCompra.ValorIVA.Saldos(intI), "#,##0.#0")
                        If intI > 11 Then intI -= 1
                        Me.cboPeriode.SelectedIndex = intI
                        Exit For
                    End If
                Next
            End If
            Me.txtMargeVenda.Text = Format(Me.mCompra.MargeVenda, "#,##0.#0")
            Me.KeyPreview = True
            ' Force skips the ActiveControl check, since no control may be active yet while the
            ' form loads.
            Recalcula(True)

        Catch ex As Exception
            ErrorControl(ex)
        End Try
    End Sub

    Public Sub New()
        ' Aquesta crida és obligatòria pel dissenyador.
        InitializeComponent()
        ' Afegiu el codi d’inicialització després de la crida a InitializeComponent().
        ' A new purchase gets a fresh GUID as its id. Repetition is offered only in this
        ' constructor.
        Me.mCompra = New clsCompra(System.Guid.NewGuid.ToString)
        'repetició
        Me.btnRepeat.Enabled = True
    End Sub

    Public Sub New(ByVal Elem As System.Xml.XmlElement)
        ' Aquesta crida és obligatòria pel dissenyador.
        InitializeComponent()
        ' Afegiu el codi d’inicialització després de la crida a InitializeComponent().

        Me.mCompra = New clsCompra(Elem)
        'repetició
        Me.btnRepeat.Enabled = False
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        Recalcula()
        If Save() Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Returns False on every early exit because the result is not set there; mCompra is only
    ''' changed once the description and payment checks pass.
    ''' </summary>
    Private Function Save() As Boolean
        Dim intPeriode As Integer
        With Me.mCompra
            If Me.txtDescripcio.Text = "" Then
                MsgBox("Ha d'omplir la descripció per desar la compra.", MsgBoxStyle.Exclamation)
                Exit Function
            End If
            ' Payments are compared with the total including IVA; a mismatch only warns, and the
            ' user may save anyway.
            If Not ImportIgual(CDec(Me.txtImportIVA.Text), .Pagament) Then
                If MsgBox("Els pagaments no corresponen al valor total (IVA inclòs) de la compra. Vol desar-ho igualment?", MsgBoxStyle.Question + vbYesNo) = MsgBoxResult.No Then
                    Exit Function
                End If
            End If
            .Descripcio = Me.txtDescripcio.Text
            .PorcIVA = Me.cboIVA.SelectedIndex
            .MargeVenda = CDec(Me.txtMargeVenda.Text)
            ' After clearing, only the period chosen in the combo is written below; combo position
            ' 12 is stored at period 13.
            .Valor.Clear()
            .ValorIVA.Clear()
            .IVA.Clear()
            intPeriode = Me.cboPeriode.SelectedIndex
            If intPeriode > 11 Then intPeriode += 1
            .Valor.Saldos(intPeriode) = CDec(Me.txtImport.Text)
            .ValorIVA.Saldos(intPeriode) = CDec(Me.txtImportIVA.Text)
            ' IVA is derived as the difference, e.g. 121.00 with IVA minus 100.00 gives 21.00.
            .IVA.Saldos(intPeriode) = .ValorIVA.Saldos(intPeriode) - .Valor.Saldos(intPeriode)

            If .MargeVenda <> 0 Then
                ' Cancelling the sale due-date dialog cancels the whole save.
                If Not GetVencVenda() Then Exit Function
            End If
            .Save(Me.mVendaNumVenc, Me.mVendaPrimerVenc, Me.mVendaRestaVenc)
            Return True
        End With
    End Function

    Private Sub txtImport_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImport.Validated
        Recalcula()
    End Sub

    Private Sub Recalcula(Optional ByVal Force As Boolean = False)
        Dim decTotal As Decimal
        Dim decIVA As Decimal
        Dim intI As Integer
        Dim doc As System.Windows.Forms.DataGridViewRow
        Try
            If Not Force Then
                ' Calls from events are ignored while no control is active.
                If Me.ActiveControl Is Nothing Then Exit Sub
            End If
            Me.txtMargeVenda.Text = FormatNumericField(Me.txtMargeVenda.Text, 2)
            Me.txtImport.Text = FormatNumericField(Me.txtImport.Text, 2)

            decTotal = CDec(Me.txtImport.Text)
            ' The rate is parsed back from the combo text; with Recarrec on, the surcharge for
            ' positions 1 to 3 is added, and position 0 gets none here.
            decIVA = CDec(Me.cboIVA.Text)
            'recàrrec d'equivalència
            If gEmpresa.Recarrec Then
                Select Case Me.cboIVA.SelectedIndex
                    Case 1
                        decIVA += gEmpresa.RE1
                    Case 2
                        decIVA += gEmpresa.RE2
                    Case 3
                        decIVA += gEmpresa.RE3
                End Select
            End If
            'total amb IVA
            decTotal += decTotal * decIVA / 100
            ' Example: import 100.00 at rate 21 plus surcharge 5.2 gives 100 + 26.2 = 126.20.
            decTotal = Math.Round(decTotal, 2)
            Me.txtImportIVA.Text = Format(decTotal, "#,##0.#0")
            Me.FlexGrid.SuspendLayout()
            Me.FlexGrid.Rows.Clear()

            ' decIVA is reused as the running pending amount, starting from the rounded total.
            decIVA = CDec(Me.txtImportIVA.Text)
            For intI = 0 To Me.mCompra.Pagament.Saldos.Length - 1
                ' Zero balances and period 12 get no row. Each row shows the payment and what
                ' remains after it, e.g. a total of 121.00 with payments of 50.00 and 71.00 shows
                ' 71.00 then 0.00.
                If Not (Me.mCompra.Pagament.Saldos(intI) = 0 Or intI = 12) Then
                    doc = Me.FlexGrid.Rows(Me.FlexGrid.Rows.Add)
                    doc.Cells(0).Value = gPeriodesTextes(intI)
                    decTotal = Me.mCompra.Pagament.Saldos(intI)
                    decIVA = decIVA - decTotal
                    doc.Cells(1).Value = Format(decTotal, "#,##0.#0")
                    doc.Cells(2).Value = Format(decIVA, "#,##0.#0")
                    ' The tag, P followed by the period index, lets lnkDelete find which balance
                    ' to clear.
                    doc.Tag = "P" & intI
                End If
            Next
            Me.FlexGrid.ResumeLayout()
        Catch ex As Exception
            ErrorControl(ex)
        Finally
            doc = Nothing
        End Try
    End Sub

    Private Sub cboIVA_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboIVA.SelectedIndexChanged
        ' Only updates the label; the surcharge itself is applied in Recalcula, which is called at
        ' the end.
        If gEmpresa.Recarrec Then
            Me.lblRecarrec.Visible = True
            Select Case Me.cboIVA.SelectedIndex
                Case 0
                    Me.lblRecarrec.Text = "S'aplicarà un Recàrrec d'Equivalència del " & CStr(gEmpresa.RE0) & "%"
                Case 1
                    Me.lblRecarrec.Text = "S'aplicarà un Recàrrec d'Equivalència del " & CStr(gEmpresa.RE1) & "%"
                Case 2
                    Me.lblRecarrec.Text = "S'aplicarà un Recàrrec d'Equivalència del " & CStr(gEmpresa.RE2) & "%"
                Case 3
                    Me.lblRecarrec.Text = "S'aplicarà un Recàrrec d'Equivalència del " & CStr(gEmpresa.RE3) & "%"
            End Select
        Else
            Me.lblRecarrec.Visible = False
        End If
        Recalcula()
    End Sub

    Private Sub lnkAdd_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAdd.LinkClicked
        Dim decImport As Decimal
        Dim intPeriode As Integer
        Dim decPendent As Decimal
        If Me.FlexGrid.Rows.Count > 0 Then
            ' The pending amount is the remaining column of the last row, or the full total when
            ' there are no payments, and it is passed to GetSingleValue.
            decPendent = CDec(Me.FlexGrid.Rows(Me.FlexGrid.Rows.Count - 1).Cells(2).Value)
        Else
            decPendent = CDec(Me.txtImportIVA.Text)
        End If
        If GetSingleValue(decImport, intPeriode, decPendent) Then
            With Me.mCompra.Pagament
                ' A payment in a period that already has one is added to it rather than replacing
                ' it.
                .Saldos(intPeriode) = .Saldos(intPeriode) + decImport
            End With
            Recalcula()
        End If
    End Sub

    Private Sub lnkDelete_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDelete.LinkClicked
        Dim intPeriode As Integer
        If Me.FlexGrid.CurrentRow Is Nothing Then Exit Sub
        If MsgBox("Vol eliminar el pagament del periode " & Me.FlexGrid.CurrentRow.Cells(0).Value & "?", MsgBoxStyle.Question + vbYesNo) = MsgBoxResult.Yes Then
            ' Strips the leading P from the row tag to get the period index.
            intPeriode = CInt(Mid(CStr(Me.FlexGrid.CurrentRow.Tag), 2))
            Me.mCompra.Pagament.Saldos(intPeriode) = 0
        End If
        Recalcula()
    End Sub

    Private Sub cboPeriode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPeriode.SelectedIndexChanged
        Recalcula()
    End Sub

    Private Sub btnRepeat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRepeat.Click
        Dim intMesInici As Integer
        Dim intMesFinal As Integer
        Dim intAnyInici As Integer
        Dim intAnyFinal As Integer
        Dim intInterval As Integer
        Dim decIncrement As Decimal

        Recalcula()
        ' The purchase is saved before the repetition, and the form closes only if SaveRepeat
        ' succeeds; the due-date settings gathered by Save are passed to SaveRepeat as well.
        If Not GetRangeRepeat(intMesInici, intMesFinal, intAnyInici, intAnyFinal, intInterval, decIncrement) Then Exit Sub
        If Not Save() Then Exit Sub
        If gEmpresa.SaveRepeat(intMesInici, intMesFinal, intAnyInici, intAnyFinal, intInterval, decIncrement, Me.mCompra, TipusElement.Compra, Me.mVendaNumVenc, Me.mVendaPrimerVenc, Me.mVendaRestaVenc) Then
            Me.Close()
        End If
    End Sub

    Private Sub txtMargeVenda_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMargeVenda.Validated
        Recalcula()
    End Sub

    Private Function GetVencVenda() As Boolean
        ' The dialog is disposed only after Accepted and its values have been read.
        Dim frmCons As New frmCobramentsVenda(1)
        frmCons.ShowDialog()
        If frmCons.Accepted Then
            Me.mVendaNumVenc = frmCons.Numero
            Me.mVendaPrimerVenc = frmCons.MesosPrimer
            Me.mVendaRestaVenc = frmCons.MesosResta
        Else
            Me.mVendaNumVenc = 0
            Me.mVendaPrimerVenc = 0
            Me.mVendaRestaVenc = 0
        End If
        GetVencVenda = frmCons.Accepted
        frmCons.Dispose()
        frmCons = Nothing
    End Function

End Class
