''' <summary>
''' Checks the figures of the report lines that ctlInforme.Informe builds from saved data: profit
''' and loss, balance sheet, cash plan, ratios and the formula terms behind them, plus the report
''' view's columns and editing. Most tests fill a company through the Helper routines and then read
''' one line at one period through Valor. Periods 0 to 11 are months, and period 12 holds the first
''' year's total.
''' </summary>
Public Class InformeTests

    ''' <summary>
    ''' Finds the line by its code in the report named Informe and returns its value for one period.
    ''' </summary>
    Private Function Valor(ByVal Informe As String, ByVal Linia As String, ByVal Periode As Integer) As Decimal
        Return CType(ctlInforme.Informe(Informe).Linies(Linia), clsInformeLinia).Valors.Saldos(Periode)
    End Function

    <Fact>
    Sub ProfitAndLossShowsSalesAndResultAfterTax()
        NovaEmpresa()
        Venda(2, 3000, 3)
        Compra(2, 1000, 2)
        Lloguer(4, 500)
        Assert.Equal(3000D, Valor("PiG", "L1", 2))
        ' Period 12 repeats the 3000 sold in period 2 as the first year's total.
        Assert.Equal(3000D, Valor("PiG", "L1", 12))
        Assert.Equal(-500D, Valor("PiG", "L7", 12))
        ' 1500 is the 3000 of sales less the 1000 purchase and the 500 rent.
        Assert.Equal(1500D, Valor("PiG", "L19", 12))
        ' The tax of -375 is a quarter of 1500, and L28 keeps the remaining 1125.
        Assert.Equal(-375D, Valor("PiG", "L26", 12))
        Assert.Equal(1125D, Valor("PiG", "L28", 12))
        Assert.Equal(375D, Valor("PiG", "L29", 12))
    End Sub

    <Fact>
    Sub BalanceSheetBalancesAtEachYearEnd()
        EmpresaCompleta()
        For p As Integer = 12 To 14
            ' The totals in L23 and L71 must agree in each year column.
            Assert.Equal(Valor("Balanc", "L23", p), Valor("Balanc", "L71", p))
        Next
        ' Next year's part of the loan moves out of the long-term debt.
        Assert.Equal(7200D, Valor("Balanc", "L49", 12))
        ' Repaying the 12000 loan at 200 a month leaves 9600 after the first year: 2400 is due
        ' next year (L59) and 7200 stays in L49.
        Assert.Equal(2400D, Valor("Balanc", "L59", 12))
        ' Accumulated profits move to Romanent (L34); losses stay in L35.
        Assert.Equal(825D, Valor("PiG", "L28", 12))
        Assert.Equal(825D, Valor("Balanc", "L34", 13))
        Assert.Equal(0D, Valor("Balanc", "L35", 13))
    End Sub

    <Fact>
    Sub CashPlanBalanceFollowsCashInLessCashOut()
        EmpresaCompleta()
        Dim Saldo As Decimal
        For p As Integer = 0 To 11
            ' L28 is the running sum of L8 less L24, starting from period 0.
            Saldo += Valor("PlaTresoreria", "L8", p) - Valor("PlaTresoreria", "L24", p)
            Assert.Equal(Saldo, Valor("PlaTresoreria", "L28", p))
        Next
        ' The first year's column repeats December's balance, and the next year's column adds that
        ' year's flows to it.
        Assert.Equal(Saldo, Valor("PlaTresoreria", "L28", 12))
        Assert.Equal(Saldo + Valor("PlaTresoreria", "L8", 13) - Valor("PlaTresoreria", "L24", 13), Valor("PlaTresoreria", "L28", 13))
        Assert.Equal(Valor("PlaTresoreria", "L28", 12), Valor("Balanc", "L21", 12))
    End Sub

    <Fact>
    Sub EveryRatioGetsAValue()
        EmpresaCompleta()
        Dim Informe As clsInforme = ctlInforme.Informe("Ratis")
        Dim Actiu As Decimal, Passiu As Decimal
        For i As Integer = 12 To 21
            ' L10 is rebuilt as Balanc lines L12 to L21, leaving out L14, over the sum of the
            ' listed lines, rounded to two decimals.
            If i <> 14 Then Actiu += Valor("Balanc", "L" & i, 12)
        Next
        For Each i As Integer In {58, 59, 61, 62, 63, 65, 67, 68, 69, 70}
            Passiu += Valor("Balanc", "L" & i, 12)
        Next
        Assert.Equal(Math.Round(Actiu / Passiu, 2), Valor("Ratis", "L10", 12))
        For Each Ratio As Integer In {4, 7, 10, 13, 16, 19, 24, 25, 27, 30, 33, 36, 39, 42, 45}
            Assert.NotEqual(0D, Valor("Ratis", "L" & Ratio, 12))
        Next
        Assert.Equal(-100D, Valor("Ratis", "L1", 13))
    End Sub

    <Fact>
    Sub FormulaTermsFiltersAndCarryForward()
        NovaEmpresa()
        Venda(2, 100, 3)
        Venda(13, 300, 14)
        Dim Credit As New clsVenda(Guid.NewGuid.ToString)
        ' A credit note of -40 in period 2, with no VAT or collection set.
        Credit.Descripcio = "Abonament" : Credit.Valor.Saldos(2) = -40 : Credit.Save()
        Const Definicio As String = "<?xml version=""1.0""?><Prova>" &
            "<L Codi=""L1"" Text="""" Text2="""" Estil=""0"" Formula=""-700"" EntrarValors=""0""/>" &
            "<L Codi=""L2"" Text="""" Text2="""" Estil=""0"" Formula=""-(-700)"" EntrarValors=""0""/>" &
            "<L Codi=""L3"" Text="""" Text2="""" Estil=""0"" Formula=""+L1,-(+L2)"" EntrarValors=""0""/>" &
            "<L Codi=""L4"" Text="""" Text2="""" Estil=""0"" Formula=""-430"" EntrarValors=""0""/>" &
            "</Prova>"
        Dim Informe As New clsInforme(Definicio, "Prova")
        Informe.Evalua()
        Dim L = Function(c As String) CType(Informe.Linies(c), clsInformeLinia).Valors.Saldos
        ' The term -700 in L1 gives 60, which is the 100 sale plus the -40 credit; -(-700) in L2
        ' keeps only the 100; L3 gives 60 - 100 = -40.
        Assert.Equal(60D, L("L1")(2))
        Assert.Equal(100D, L("L2")(2))
        Assert.Equal(-40D, L("L3")(2))
        ' Without carry forward each year column holds only its own year, 60 and then 300.
        Assert.Equal(360D, L("L1")(12) + L("L1")(13))

        Informe.Arrossega = True
        Informe.Evalua()
        ' With Arrossega the second year shows the running 360, and the later years keep it.
        Assert.Equal(360D, L("L1")(13))
        Assert.Equal(360D, L("L1")(17))
        ' 354 is the 300 sale times the Venda helper's factor of 1.18.
        Assert.Equal(-354D, L("L4")(14))

        Dim Balanç As New clsBalanc(Definicio)
        Balanç.Evalua()
        ' clsBalanc shows the 354 at period 13 and nothing at 14, the period in which the sale is
        ' collected.
        Assert.Equal(-354D, CType(Balanç.Linies("L4"), clsInformeLinia).Valors.Saldos(13))
        Assert.Equal(0D, CType(Balanç.Linies("L4"), clsInformeLinia).Valors.Saldos(14))
    End Sub

    <Fact>
    Sub VatCreditIsCarriedToTheNextSettlements()
        NovaEmpresa()
        MDI.mnuAvancat.PerformClick()
        Venda(1, 1000, 1)
        Compra(2, 200, 2)
        Venda(4, 1000, 4)
        Compra(5, 2000, 5)
        Venda(10, 1500, 10)
        Compra(13, 1000, 13)
        Venda(14, 2000, 14)
        ' 144 is the 180 VAT on the 1000 sale less the 36 on the 200 purchase.
        Assert.Equal(144D, Valor("PlaTresoreria", "L18", 3))
        ' The second quarter owes 180 but reclaims 360, so nothing is paid.
        Assert.Equal(0D, Valor("PlaTresoreria", "L18", 6))
        Assert.Equal(0D, Valor("PlaTresoreria", "L18", 9))
        ' The first year's column holds only the first quarter's payment.
        Assert.Equal(144D, Valor("PlaTresoreria", "L18", 12))
        ' 270 of the fourth quarter less the 180 credit of the second.
        Assert.Equal(90D, Valor("PlaTresoreria", "L18", 13))
        ' The second year's credit of 180 is deducted from the third year's 360.
        Assert.Equal(0D, Valor("PlaTresoreria", "L18", 14))
        Assert.Equal(180D, Valor("PlaTresoreria", "L18", 15))
    End Sub

    ''' <summary>
    ''' A first plan in Previsió 6 anys, from Gener: an investment paid in January, the owners'
    ''' capital, a loan entered in its form, two sales, a purchase, a rent and a self-employed
    ''' worker. The first quarter ends with a VAT credit of 1.620,00.
    ''' </summary>
    <Fact>
    Sub NewBusinessPlanBalancesAndGetsItsRatios()
        NovaEmpresa()
        MDI.mnuAvancat.PerformClick()
        Dim Inversio As New clsInversio(Guid.NewGuid.ToString)
        Inversio.Descripcio = "Maquinària" : Inversio.PorcIVA = 1 : Inversio.AnysAmortitzacio = 5
        Inversio.Valor.Saldos(0) = 12000 : Inversio.ValorIVA.Saldos(0) = 14160 : Inversio.IVA.Saldos(0) = 2160 : Inversio.Pagament.Saldos(0) = 14160
        ' The worker's pay and quota rise by the company's IPC (3 %) each later year.
        Dim Autonom As New clsRecursHuma(Guid.NewGuid.ToString)
        Autonom.Descripcio = "Autònom" : Autonom.Sou = 1000 : Autonom.QuotaSS = 300
        For p As Integer = 0 To 17
            ' Amortisation is 200 in months 1 to 11, 2400 in years 13 to 16 and 200 in period 17,
            ' so 2200 + 9600 + 200 = 12000, the investment's value.
            Inversio.Amortitzacio.Saldos(p) = If(p = 0 Or p = 12, 0, If(p < 12 Or p = 17, 200, 2400))
            ' Months take a twelfth of the yearly pay and period 12 takes nothing; period 13 gets
            ' 12000 × 1.03 = 12360 in pay and 3708 in quota.
            Dim Factor As Decimal = If(p < 12, 1D / 12, If(p > 12, CDec(Math.Pow(1.03, p - 12)), 0D))
            Autonom.SouBrut.Saldos(p) = Math.Round(12000 * Factor, 2) : Autonom.SeguretatSocial.Saldos(p) = Math.Round(3600 * Factor, 2)
            Autonom.PagamentSeguretatSocial.Saldos(p) = Autonom.SeguretatSocial.Saldos(p)
            Autonom.Pagament.Saldos(p) = Autonom.SouBrut.Saldos(p) + Autonom.SeguretatSocial.Saldos(p)
        Next
        Inversio.Save()
        Autonom.Save()
        Dim Capital As New clsRecursFinancer(Guid.NewGuid.ToString, 0)
        Capital.Descripcio = "Capital" : Capital.Cobrament.Saldos(0) = 25000 : Capital.ValorEntrada.Saldos(0) = 25000
        Capital.Save()
        NouPrestec("12000", "12", "2")
        Venda(1, 10000, 2)
        Venda(10, 20000, 13)
        Compra(1, 6000, 3)
        Lloguer(2, 1000)

        ' 1980 is the 3600 VAT on the October sale less the 1620 credit from the first quarter.
        Assert.Equal(1980D, Valor("PlaTresoreria", "L18", 13))
        For p As Integer = 12 To 17
            Assert.Equal(Valor("Balanc", "L23", p), Valor("Balanc", "L71", p))
        Next
        Assert.Equal(9706.72D, Valor("Balanc", "L23", 13))
        Assert.Equal(18858.46D, Valor("Ratis", "L16", 12))
        Assert.Equal(3.03D, Math.Round(Valor("Ratis", "L10", 12), 2))
        Assert.NotEqual(0D, Valor("Ratis", "L13", 12))
        Assert.Equal(23500D, Valor("Ratis", "L45", 12))
        Assert.Equal(1.47D, Math.Round(Valor("Ratis", "L4", 12), 2))
    End Sub

    <Fact>
    Sub ConsolidatedValuesOfALineAreFoundAgain()
        NovaEmpresa()
        Const Definicio As String = "<?xml version=""1.0""?><PiG><L Codi=""L1"" Text=""Vendes"" Text2="""" Estil=""0"" Formula=""+70"" EntrarValors=""1""/></PiG>"
        Dim Informe As New clsInforme(Definicio, "PiG")
        CType(Informe.Linies("L1"), clsInformeLinia).Consolidat.Saldos(3) = 250
        Informe.Save()

        ' A new clsInforme built on the same definition reads back the saved 250.
        Assert.Equal(250D, CType(New clsInforme(Definicio, "PiG").Linies("L1"), clsInformeLinia).Consolidat.Saldos(3))
    End Sub

    <Fact>
    Sub ReportViewShowsTheModesPeriods()
        NovaEmpresa()
        Venda(2, 3000, 3)
        MDI.OpenItem("PiG")
        Dim Vista As ctlInforme = CType(MDI.pnlLlista.Controls(0), ctlInforme)
        Assert.Equal(14, Vista.FlexGrid.ColumnCount)
        Assert.Equal("1. Import net de la xifra de negocis", Vista.FlexGrid.Rows(0).Cells(0).Value)
        ' Column P12 shows the 3000 from period 2, with dots for thousands and a decimal comma.
        Assert.Equal("3.000,00", Vista.FlexGrid.Rows(0).Cells("P12").Value)
        Vista.btnTextAlternatiu.PerformClick()
        Assert.Equal("1. Import net de la xifra de negocis (comptes 70)", Vista.FlexGrid.Rows(0).Cells(0).Value)

        MDI.OpenItem("Balanc")
        Assert.Equal(2, CType(MDI.pnlLlista.Controls(0), ctlInforme).FlexGrid.ColumnCount)
        MDI.mnuRealTrimestral.PerformClick()
        Assert.Equal(5, CType(MDI.pnlLlista.Controls(0), ctlInforme).FlexGrid.ColumnCount)
    End Sub

    <Fact>
    Sub ValuesEnteredInRealModeAreKept()
        NovaEmpresa("Real")
        MDI.mnuRealAnual.PerformClick()
        MDI.OpenItem("PiG")
        Dim Vista As ctlInforme = CType(MDI.pnlLlista.Controls(0), ctlInforme)
        ' Row 13 is read-only in the grid.
        Assert.True(Vista.FlexGrid.Rows(13).ReadOnly)
        Vista.FlexGrid.CurrentCell = Vista.FlexGrid.Rows(0).Cells("P4")
        Vista.FlexGrid.BeginEdit(False)
        Vista.FlexGrid.EditingControl.Text = "5000"
        Vista.FlexGrid.EndEdit()
        ' Entering 5000 in row 0 updates row 13 for the same period at once.
        Assert.Equal("5.000,00", Vista.FlexGrid.Rows(13).Cells("P4").Value)
        Assert.True(gEmpresa.Canvis)

        MDI.mnuSave.PerformClick()
        OpenCompany(Fitxer("Real"))
        ' After saving and reopening, PiG L28 for period 4 still holds the entered 5000.
        Assert.Equal(5000D, Valor("PiG", "L28", 4))
    End Sub
End Class
