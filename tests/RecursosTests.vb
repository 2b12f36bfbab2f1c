''' <summary>
''' Checks financial-resource and staff calculations made by their forms in advanced mode. Each test
''' opens a form inside AmbDialeg and saves it. It then rebuilds clsRecursFinancer or clsRecursHuma
''' from the stored XML element to read period balances.
''' </summary>
Public Class RecursosTests

    ''' <summary>
    ''' A 12.000,00 loan at 6 % over 3 years, monthly, with a partial repayment of 3.000,00 entered
    ''' in the second year: it replaces one instalment of that year, and the interest after it is
    ''' that of the balance left.
    ''' </summary>
    <Fact>
    Sub PartialRepaymentInAYearIsPaidOnceAndLaterInterestFollowsTheBalance()
        NovaEmpresa()
        MDI.mnuAvancat.PerformClick()
        NouPrestec("12000", "6", "3")
        Dim Prestec As New clsRecursFinancer(CType(gEmpresa.RecursosFinancers.FirstChild, XmlElement))
        Prestec.CancelacioParcial.Saldos(13) = 3000
        Prestec.Save()
        ' Saving the loan form again recalculates the schedule with the repayment already set on
        ' the stored element.
        AmbDialeg(Of frmRecFin3)(Sub(f) f.btnSave.PerformClick(), Sub() Call New frmRecFin3(CType(gEmpresa.RecursosFinancers.FirstChild, XmlElement)).ShowDialog())

        Prestec = New clsRecursFinancer(CType(gEmpresa.RecursosFinancers.FirstChild, XmlElement))
        Assert.Equal(5731.08D, Prestec.Pagament.Saldos(13))
        Assert.Equal(289.42D, Prestec.Interessos.Saldos(13))
        Assert.Equal(108.96D, Prestec.Interessos.Saldos(14))
        ' Summed over periods 0–17 without period 12, the capital returned equals the full
        ' 12.000,00 borrowed.
        Assert.Equal(12000D, Enumerable.Range(0, 18).Where(Function(p) p <> 12).Sum(Function(p) Prestec.RetornCapital.Saldos(p)))
    End Sub

    <Fact>
    Sub YearlyIncrementKeepsItsDecimalsForEitherType()
        NovaEmpresa()
        MDI.mnuAvancat.PerformClick()
        ' With IPC at 2.5, both types reach 12300 at period 13, which is 12000 raised by 2.5 %.
        gEmpresa.IPC = 2.5D
        For Each Tipus As Integer In {0, 1}
            AmbDialeg(Of frmRecursosHumans)(
                Sub(f)
                    f.txtDescripcio.Text = "Persona" : f.cboTipus.SelectedIndex = Tipus : f.txtSou.Text = "1000"
                    f.btnNew.PerformClick()
                End Sub,
                Sub() Call New frmRecursosHumans().ShowDialog())
        Next
        Assert.Equal(2, gEmpresa.RecursosHumans.ChildNodes.Count)
        For Each Element As XmlElement In gEmpresa.RecursosHumans.ChildNodes
            Assert.Equal(12300D, New clsRecursHuma(Element).SouBrut.Saldos(13))
        Next
    End Sub
End Class
