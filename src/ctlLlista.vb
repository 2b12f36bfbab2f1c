''' <summary>
''' One list of the plan in the main window: a row per element of its section of gEmpresa with its
''' main amount per period, a totals row, and the section's editor behind Nou, Modificar and
''' Esborrar.
''' </summary>
Public Class ctlLlista

    ''' <summary>
    ''' The list's key. It also indexes gEmpresa for the stored Vista mensual flag and selects the
    ''' editor in Editor and the class used in btnEsborrar_Click.
    ''' </summary>
    Private mLlista As String
    ''' <summary>
    ''' The XML section whose child elements become the rows. mTipusElement and mTipusValor pick
    ''' which balance of each element fills the period columns.
    ''' </summary>
    Private mSeccio As XmlElement
    Private mTipusElement As TipusElement
    Private mTipusValor As TipusValor
    ''' <summary>
    ''' Names indexed by an element's Tipus attribute. Compres and Vendes leave it Nothing, so those
    ''' lists get no Tipus column.
    ''' </summary>
    Private mTipus As String()

    Public Sub New(ByVal Llista As String)
        InitializeComponent()
        mLlista = Llista
        Select Case Llista
            Case "Inversions"
                lblTitol.Text = "Inversions"
                mSeccio = gEmpresa.Inversions : mTipusElement = TipusElement.Inversio : mTipusValor = TipusValor.InvValor : mTipus = gActiusTipus
            Case "RecursosFinancers"
                lblTitol.Text = "Recursos financers"
                ' For financing resources the amount shown is the collection balance,
                ' RecFinCobrament.
                mSeccio = gEmpresa.RecursosFinancers : mTipusElement = TipusElement.RecursFinancer : mTipusValor = TipusValor.RecFinCobrament : mTipus = gRecursosFinancersTipus
            Case "Compres"
                lblTitol.Text = "Compres"
                mSeccio = gEmpresa.Compres : mTipusElement = TipusElement.Compra : mTipusValor = TipusValor.CompraValor
            Case "Vendes"
                lblTitol.Text = "Vendes"
                mSeccio = gEmpresa.Vendes : mTipusElement = TipusElement.Venda : mTipusValor = TipusValor.VendaValor
            Case "AltresDespeses"
                lblTitol.Text = "Altres despeses"
                mSeccio = gEmpresa.AltresDespeses : mTipusElement = TipusElement.Altra : mTipusValor = TipusValor.AltraValor : mTipus = gDespesesTipus
            Case "RecursosHumans"
                lblTitol.Text = "Recursos humans"
                mSeccio = gEmpresa.RecursosHumans : mTipusElement = TipusElement.RecursHuma : mTipusValor = TipusValor.RecHumDespesa : mTipus = gRecursosHumansTipus
        End Select

        FlexGrid.DefaultCellStyle.SelectionBackColor = GRIDCOLOR
        FlexGrid.DefaultCellStyle.SelectionForeColor = Color.White
        FlexGrid.Columns.Add("Descripcio", "Descripció")
        ' Adding the Tipus column moves the period columns one place right. Refresca recovers that
        ' offset as Primera.
        If mTipus IsNot Nothing Then FlexGrid.Columns.Add("Tipus", "Tipus")
        For p As Integer = 0 To gPeriodes.Length - 1
            FlexGrid.Columns.Add("P" & p, "")
            FlexGrid.Columns(FlexGrid.ColumnCount - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next
        ConfigGrid(FlexGrid)
        ' Setting Checked raises CheckedChanged before Refresca runs here. The handler returns
        ' early because the value already matches the company's flag.
        btnVistaMensual.Checked = gEmpresa(mLlista) <> 0
        Refresca()
    End Sub

    ''' <summary>
    ''' Fills the rows and shows the period columns of the mode: months only with Vista mensual,
    ''' years 2 to 6 not in Basic.
    ''' </summary>
    Private Sub Refresca()
        ' Period columns are the last gPeriodes.Length columns. With a Tipus column, ColumnCount
        ' is 2 + gPeriodes.Length, so Primera is 2; without one it is 1.
        Dim Primera As Integer = FlexGrid.ColumnCount - gPeriodes.Length
        Dim Totals(gPeriodes.Length - 1) As Decimal
        Dim Fila As DataGridViewRow
        Dim Saldo As XmlElement
        Dim Valor As Decimal

        ' Rows are rebuilt from the section each time. Each row's Tag holds its XmlElement for
        ' editing and deleting.
        FlexGrid.Rows.Clear()
        For Each Elem As XmlElement In mSeccio.ChildNodes
            Fila = FlexGrid.Rows(FlexGrid.Rows.Add())
            Fila.Tag = Elem
            Fila.Cells(0).Value = Elem.GetAttribute("Descripcio")
            If mTipus IsNot Nothing Then Fila.Cells(1).Value = mTipus(CInt(Elem.GetAttribute("Tipus")))
            ' An element with no balance of this kind gets Nothing here, and every period then
            ' shows and adds 0. Otherwise period p is read from the balance's p-th child node.
            Saldo = gEmpresa.GetSaldo(mTipusElement, Elem.GetAttribute("Codi"), mTipusValor)
            For p As Integer = 0 To gPeriodes.Length - 1
                Valor = 0
                If Saldo IsNot Nothing Then Valor = CDec(Saldo.ChildNodes(p).InnerText)
                Fila.Cells(Primera + p).Value = Format(Valor, "#,##0.#0")
                Totals(p) += Valor
            Next
        Next
        ' The totals row gets no Tag, so ElementActual returns Nothing on it and Modificar and
        ' Esborrar do nothing there.
        Fila = FlexGrid.Rows(FlexGrid.Rows.Add())
        Fila.DefaultCellStyle.BackColor = GRIDCOLORTOTALS
        Fila.DefaultCellStyle.Font = New Font(FlexGrid.Font, FontStyle.Bold)
        Fila.Cells(0).Value = "Total"
        For p As Integer = 0 To gPeriodes.Length - 1
            Fila.Cells(Primera + p).Value = Format(Totals(p), "#,##0.#0")
            ' Months (p below 12) are hidden unless Vista mensual is on, and years after the first
            ' (p above 12) are hidden in Basic. Period 12 is always visible. For example, Basic
            ' without Vista mensual shows only the column of period 12.
            FlexGrid.Columns(Primera + p).Visible = Not ((p < 12 And Not btnVistaMensual.Checked) Or (p > 12 And gEmpresa.Mode = ModeVisual.Basic))
        Next
    End Sub

    ''' <summary>
    ''' The section's editor: new when Elem is Nothing, else for Elem. Nothing when a new financing
    ''' resource's type is not chosen.
    ''' </summary>
    Private Function Editor(ByVal Elem As XmlElement) As Form
        Dim Tipus As Integer
        ' Every list except RecursosFinancers returns here. Financing resources fall through and
        ' pick a form by Tipus.
        Select Case mLlista
            Case "Inversions" : Return If(Elem Is Nothing, New frmInversions, New frmInversions(Elem))
            Case "Compres" : Return If(Elem Is Nothing, New frmCompres, New frmCompres(Elem))
            Case "Vendes" : Return If(Elem Is Nothing, New frmVendes, New frmVendes(Elem))
            Case "AltresDespeses" : Return If(Elem Is Nothing, New frmAltresDespeses, New frmAltresDespeses(Elem))
            Case "RecursosHumans" : Return If(Elem Is Nothing, New frmRecursosHumans, New frmRecursosHumans(Elem))
        End Select
        If Elem Is Nothing Then
            ' When GetOptionValue returns False, no type was chosen, so Nothing is returned and
            ' Edita opens nothing.
            If Not GetOptionValue(Tipus, Join(gRecursosFinancersTipus, ","), 0) Then Return Nothing
        Else
            Tipus = CInt(Elem.GetAttribute("Tipus"))
        End If
        ' Tipus 0 and 1 share frmRecFin01, which receives the chosen type for a new resource. Any
        ' type above 4 opens frmRecFin5.
        Select Case Tipus
            Case 0, 1 : Return If(Elem Is Nothing, New frmRecFin01(Tipus), New frmRecFin01(Elem))
            Case 2 : Return If(Elem Is Nothing, New frmRecFin2, New frmRecFin2(Elem))
            Case 3 : Return If(Elem Is Nothing, New frmRecFin3, New frmRecFin3(Elem))
            Case 4 : Return If(Elem Is Nothing, New frmRecFin4, New frmRecFin4(Elem))
            Case Else : Return If(Elem Is Nothing, New frmRecFin5, New frmRecFin5(Elem))
        End Select
    End Function

    Private Sub Edita(ByVal Elem As XmlElement)
        Dim frm As Form = Editor(Elem)
        If frm Is Nothing Then Exit Sub
        ' Refresca runs after the dialog closes whether the user saved or not, so the rows always
        ' reflect the section.
        frm.ShowDialog()
        frm.Dispose()
        Refresca()
    End Sub

    Private ReadOnly Property ElementActual() As XmlElement
        Get
            If FlexGrid.CurrentRow Is Nothing Then Return Nothing
            Return CType(FlexGrid.CurrentRow.Tag, XmlElement)
        End Get
    End Property

    Private Sub btnNou_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNou.Click
        Edita(Nothing)
    End Sub

    Private Sub btnModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModificar.Click, FlexGrid.DoubleClick
        ' A double-click on the grid also comes here, through the Handles clause.
        If ElementActual IsNot Nothing Then Edita(ElementActual)
    End Sub

    Private Sub btnEsborrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsborrar.Click
        Dim Elem As XmlElement = ElementActual
        If Elem Is Nothing Then Exit Sub
        If MsgBox("Vol esborrar " & Elem.GetAttribute("Descripcio") & "?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        ' For Compres, clsCompra.Delete also removes the linked sale, every balance and the
        ' element from its section before the list is rebuilt.
        Select Case mLlista
            Case "Inversions" : Call New clsInversio(Elem).Delete()
            Case "RecursosFinancers" : Call New clsRecursFinancer(Elem).Delete()
            Case "Compres" : Call New clsCompra(Elem).Delete()
            Case "Vendes" : Call New clsVenda(Elem).Delete()
            Case "AltresDespeses" : Call New clsAltraDespesa(Elem).Delete()
            Case "RecursosHumans" : Call New clsRecursHuma(Elem).Delete()
        End Select
        Refresca()
    End Sub

    Private Sub btnVistaMensual_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVistaMensual.CheckedChanged
        ' Opening the list sets the button from the company without marking a change.
        If (gEmpresa(mLlista) <> 0) = btnVistaMensual.Checked Then Exit Sub
        ' Stored as 1 or 0, which the constructor reads back to set the button.
        gEmpresa(mLlista) = IIf(btnVistaMensual.Checked, 1, 0)
        Refresca()
    End Sub
End Class
