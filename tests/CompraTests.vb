''' <summary>
''' Saves purchases through clsCompra and checks the supplier balance, the totals and the sale that
''' a purchase with a resale margin creates, moves and removes. It reads the results back from
''' gEmpresa's stored nodes and sums. Each test first calls NovaEmpresa, since clsCompra writes into
''' the shared gEmpresa.
''' </summary>
Public Class CompraTests

    <Fact>
    Sub PurchaseWithMarginWritesLinkedSaleAndSupplierBalance()
        NovaEmpresa()
        Dim Compra As New clsCompra(Guid.NewGuid.ToString)
        Compra.Descripcio = "Farina"
        Compra.PorcIVA = 1
        Compra.MargeVenda = 1.5D
        Compra.Valor.Saldos(2) = 1000
        Compra.ValorIVA.Saldos(2) = 1180
        Compra.IVA.Saldos(2) = 180
        Compra.Pagament.Saldos(3) = 1180
        Compra.Save(2, 1, 1)

        Dim Desada As New clsCompra(CType(gEmpresa.Compres.FirstChild, XmlElement))
        Assert.Equal(1.5D, Desada.MargeVenda)
        ' The supplier owes the 1180 only in period 2; the payment in period 3 brings that
        ' period's balance back to zero.
        Assert.Equal(New Decimal() {0, 0, 1180, 0}, Desada.Proveidor.Saldos.Take(4).ToArray())
        Assert.Equal(1000D, gEmpresa.GetTotalSaldo(TipusElement.Compra, Compra.Codi, TipusValor.CompraValor))

        Dim Venda As clsVenda = gEmpresa.GetVendaDeCompra(Compra.Codi)
        ' 1500 is the 1000 value times the 1.5 margin, and 1770 keeps the purchase's VAT ratio of
        ' 1180 to 1000.
        Assert.Equal(1500D, Venda.Valor.Saldos(2))
        Assert.Equal(1770D, Venda.ValorIVA.Saldos(2))
        Assert.Equal(1, Venda.PorcIVA)
        ' The 1770 is collected in two halves of 885, in periods 3 and 4.
        Assert.Equal(885D, Venda.Cobrament.Saldos(3))
        Assert.Equal(885D, Venda.Cobrament.Saldos(4))

        ' Saving the purchase again moves its one linked sale.
        Desada.Valor.Saldos(2) = 2000
        Desada.Save(2, 1, 1)
        Assert.Equal(1, gEmpresa.Vendes.ChildNodes.Count)
        ' 3000 is the new value of 2000 times the 1.5 margin.
        Assert.Equal(3000D, gEmpresa.GetVendaDeCompra(Compra.Codi).Valor.Saldos(2))

        Desada.Delete()
        Assert.Equal(0, gEmpresa.Vendes.ChildNodes.Count)
        ' Deleting the purchase also drops its sale and leaves no balance nodes at all.
        Assert.Equal(0, gEmpresa.Saldos.ChildNodes.Count)
    End Sub

    <Fact>
    Sub YearlyPurchaseCollectsByYearAndDropsInstalmentsPastThePlan()
        NovaEmpresa()
        Dim Compra As New clsCompra(Guid.NewGuid.ToString)
        Compra.Descripcio = "Forn"
        Compra.MargeVenda = 1.1D
        Compra.Valor.Saldos(16) = 300
        Compra.Save(3, 0, 12)

        Dim Venda As clsVenda = gEmpresa.GetVendaDeCompra(Compra.Codi)
        ' 330 is the 300 value times the 1.1 margin.
        Assert.Equal(330D, Venda.ValorIVA.Saldos(16))
        Assert.Equal(110D, Venda.Cobrament.Saldos(16))
        Assert.Equal(110D, Venda.Cobrament.Saldos(17))
        ' Instalments of 110 land only in periods 16 and 17, so 220 of the 330 is collected.
        Assert.Equal(220D, Venda.Cobrament.Saldos.Sum())

        Compra.MargeVenda = 0
        Compra.Save(0, 0, 0)
        ' A zero margin removes the linked sale.
        Assert.Null(gEmpresa.GetVendaDeCompra(Compra.Codi))
    End Sub
End Class
