''' <summary>
''' Drives the list view hosted in the main window's list panel through its buttons and menus, and
''' checks the grid it shows. Each test starts from NovaEmpresa and stores elements, either through
''' their classes' Save or through editor dialogs handled inside AmbDialeg. It then opens a list
''' with MDI.OpenItem and reads cells back as displayed strings through Vista and Cella. Vista reads
''' the first control of the list panel, so it reflects the list opened last.
''' </summary>
Public Class LlistaTests

    Private Function Vista() As ctlLlista
        ' The cast needs a ctlLlista as the panel's first control, so call this only after a list
        ' has been opened.
        Return CType(MDI.pnlLlista.Controls(0), ctlLlista)
    End Function

    Private Function Cella(ByVal Fila As Integer, ByVal Columna As String) As String
        ' Columns are looked up by name (Tipus, Descripcio, P0, P13…) and compared as the grid's
        ' text, so amounts use its format, such as 1.000,00.
        Return CStr(Vista.FlexGrid.Rows(Fila).Cells(Columna).Value)
    End Function

    Private Sub NovaInversio(ByVal Descripcio As String, ByVal Tipus As Integer, ByVal Periode As Integer, ByVal Valor As Decimal)
        ' A new GUID key per call lets two calls store two separate investments.
        Dim Inversio As New clsInversio(Guid.NewGuid.ToString)
        Inversio.Descripcio = Descripcio
        Inversio.Tipus = Tipus
        Inversio.AnysAmortitzacio = 5
        ' The amount goes only into the given period index, and the list shows it in the column P
        ' plus that index.
        Inversio.Valor.Saldos(Periode) = Valor
        Inversio.Save()
    End Sub

    <Fact>
    Sub ListShowsEachElementInItsPeriodWithTotals()
        NovaEmpresa()
        NovaInversio("Forn", 5, 2, 1000)
        NovaInversio("Ordinador", 6, 13, 800)
        MDI.OpenItem("Inversions")

        ' Two investments plus the totals row give three rows.
        Assert.Equal(3, Vista.FlexGrid.Rows.Count)
        Assert.Equal("Maquinària i Instal·lacions", Cella(0, "Tipus"))
        Assert.Equal("1.000,00", Cella(0, "P2"))
        Assert.Equal("800,00", Cella(1, "P13"))
        Assert.Equal("Total", Cella(2, "Descripcio"))
        ' The total in P12 is 1.000,00, so the 800,00 placed at period 13 does not count there.
        Assert.Equal("1.000,00", Cella(2, "P12"))
        ' Period 0's header is January of the current year.
        Assert.Equal("Gener " & Year(Now), Vista.FlexGrid.Columns("P0").HeaderText)
    End Sub

    <Fact>
    Sub ColumnsFollowModeAndMonthlyToggleIsKept()
        NovaEmpresa()
        MDI.OpenItem("Compres")
        ' In the default mode P0 shows and P13 is hidden, and opening a list leaves the company's
        ' Canvis flag false.
        Assert.True(Vista.FlexGrid.Columns("P0").Visible)
        Assert.False(Vista.FlexGrid.Columns("P13").Visible)
        Assert.False(gEmpresa.Canvis)

        Vista.btnVistaMensual.PerformClick()
        Assert.False(Vista.FlexGrid.Columns("P0").Visible)
        ' The monthly toggle hides P0 and stores 0 under the company's Compres entry.
        Assert.Equal(0, gEmpresa("Compres"))

        MDI.mnuAvancat.PerformClick()
        ' Advanced mode shows P13 but keeps P0 hidden, so the monthly toggle survives the mode
        ' change.
        Assert.True(Vista.FlexGrid.Columns("P13").Visible)
        Assert.False(Vista.FlexGrid.Columns("P0").Visible)
    End Sub

    <Fact>
    Sub NewSaleThroughItsEditorAppearsInTheList()
        NovaEmpresa()
        MDI.OpenItem("Vendes")
        ' The second lambda opens the editor, and the first fills in each form shown while it
        ' runs.
        AmbDialeg(Of Form)(
            Sub(f)
                If TypeOf f Is frmVendes Then
                    CType(f, frmVendes).txtDescripcio.Text = "Pa"
                    CType(f, frmVendes).txtImport.Text = "500"
                    f.ActiveControl = CType(f, frmVendes).txtImport
                    CType(f, frmVendes).btnNew.PerformClick()
                ElseIf f.GetType.Name.Contains("MessageBox") Then
                    Prem(f, "Yes")
                End If
            End Sub,
            Sub() Vista.btnNou.PerformClick())

        ' One sale gives two rows: the sale itself and the totals row, which carries 500,00 in P0.
        Assert.Equal(2, Vista.FlexGrid.Rows.Count)
        Assert.Equal("Pa", Cella(0, "Descripcio"))
        Assert.Equal("500,00", Cella(1, "P0"))
    End Sub

    <Fact>
    Sub NewFinancingAsksItsTypeAndOpensThatForm()
        NovaEmpresa()
        MDI.OpenItem("RecursosFinancers")
        AmbDialeg(Of Form)(
            Sub(f)
                If TypeOf f Is frmInputBox Then
                    ' Picking index 5 of the type list leads to frmRecFin5, and the Tipus cell
                    ' then reads Pòlissa de Crèdit.
                    CType(f, frmInputBox).cboValor.SelectedIndex = 5
                    CType(f, frmInputBox).bntOK.PerformClick()
                ElseIf TypeOf f Is frmRecFin5 Then
                    CType(f, frmRecFin5).txtDescripcio.Text = "Pòlissa"
                    CType(f, frmRecFin5).txtImport.Text = "20000"
                    CType(f, frmRecFin5).txtPorcDisposat.Text = "6"
                    CType(f, frmRecFin5).btnSave.PerformClick()
                End If
            End Sub,
            Sub() Vista.btnNou.PerformClick())

        Assert.Equal("Pòlissa de Crèdit", Cella(0, "Tipus"))
        ' Rebuilding the object from the stored XML checks that the values were saved, not only
        ' shown.
        Dim Polissa As New clsRecursFinancer(CType(gEmpresa.RecursosFinancers.FirstChild, XmlElement))
        Assert.Equal(20000D, Polissa.PolissaValor)
        Assert.Equal(6D, Polissa.PolissaPorcDisposat)
    End Sub

    <Fact>
    Sub ModifyOpensTheFormOfTheElementsTypeAndSavesTheEdit()
        NovaEmpresa()
        Dim Capital As New clsRecursFinancer(Guid.NewGuid.ToString, 0)
        Capital.Descripcio = "Capital" : Capital.Cobrament.Saldos(0) = 3000 : Capital.ValorEntrada.Saldos(0) = 3000
        Capital.Save()
        MDI.OpenItem("RecursosFinancers")
        ' Modificar acts on the selected row, so a cell is made current first.
        Vista.FlexGrid.CurrentCell = Vista.FlexGrid.Rows(0).Cells(0)
        AmbDialeg(Of frmRecFin01)(
            Sub(f)
                f.txtDescripcio.Text = "Capital social"
                f.btnSave.PerformClick()
            End Sub,
            Sub() Vista.btnModificar.PerformClick())

        Assert.Equal("Capital social", Cella(0, "Descripcio"))
        Assert.Equal("3.000,00", Cella(0, "P0"))
        ' Still one resource, so the edit replaced the element instead of adding a new one.
        Assert.Equal(1, gEmpresa.RecursosFinancers.ChildNodes.Count)
    End Sub

    <Fact>
    Sub DeleteAsksThenRemovesThePurchaseAndItsLinkedSale()
        NovaEmpresa()
        Dim Compra As New clsCompra(Guid.NewGuid.ToString)
        Compra.Descripcio = "Farina"
        Compra.MargeVenda = 1.2D
        Compra.Valor.Saldos(0) = 100
        ' A margin of 1.2 on 100 gives the linked sale its 120,00.
        Compra.Save(1, 0, 0)
        MDI.OpenItem("Vendes")
        Assert.Equal("120,00", Cella(0, "P0"))

        MDI.OpenItem("Compres")
        Vista.FlexGrid.CurrentCell = Vista.FlexGrid.Rows(0).Cells(0)
        AmbDialeg(Of Form)(Sub(f) If f.GetType.Name.Contains("MessageBox") Then Prem(f, "Yes"),
                           Sub() Vista.btnEsborrar.PerformClick())
        Assert.Equal(1, Vista.FlexGrid.Rows.Count)
        ' Only the totals row remains, and the linked sale is gone from the company too.
        Assert.Equal(0, gEmpresa.Vendes.ChildNodes.Count)
    End Sub

    <Fact>
    Sub RepeatedSaleShowsOneElementPerRepetition()
        NovaEmpresa()
        Dim Venda As New clsVenda(Guid.NewGuid.ToString)
        Venda.Descripcio = "Quota"
        Venda.Valor.Saldos(0) = 100
        Venda.ValorIVA.Saldos(0) = 118
        Venda.Save()
        ' The arguments are passed by position, and with these the sales list ends with four rows,
        ' row 3 holding 100,00 in P1 and P2.
        Assert.True(gEmpresa.SaveRepeat(0, 3, 0, 1, 0, 0, Venda, TipusElement.Venda))

        MDI.OpenItem("Vendes")
        Assert.Equal(4, Vista.FlexGrid.Rows.Count)
        Assert.Equal("100,00", Cella(3, "P1"))
        Assert.Equal("100,00", Cella(3, "P2"))
    End Sub

    <Fact>
    Sub SavingWithAListOpenReopensThatList()
        ' The named company gives a file that Fitxer can find again after the save.
        NovaEmpresa("Vista")
        MDI.OpenItem("AltresDespeses")
        MDI.mnuSave.PerformClick()
        OpenCompany(Fitxer("Vista"))
        ' Reopening restores the list that was open at save time, checked by the control's name
        ' and its title.
        Assert.Equal("AltresDespeses", MDI.pnlLlista.Controls(0).Name)
        Assert.Equal("Altres despeses", Vista.lblTitol.Text)
    End Sub
End Class
