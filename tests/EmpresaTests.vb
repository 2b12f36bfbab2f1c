''' <summary>
''' Checks the company as a whole: its file on disk, its general rates, opening with a password and
''' the mode menu. Where the program shows a modal dialog, the tests drive the forms through the
''' main window and the AmbDialeg helper. Every test starts from a fresh NovaEmpresa in a new
''' folder.
''' </summary>
Public Class EmpresaTests

    <Fact>
    Sub CompanyCreatedIsEncryptedAndReopensWithSavedData()
        Dim Empresa As clsEmpresa = NovaEmpresa("Forn Nou")
        Assert.True(Empresa.Loaded)
        ' The file on disk must not hold the company's XML as plain text.
        Assert.DoesNotContain("<Empresa>", IO.File.ReadAllText(Fitxer("Forn Nou")))
        Empresa.ImpostSocietats = 30
        Empresa.RE2 = 1.4D
        Empresa.IPC = 2.5D
        Empresa.Save("")

        ' Building a new clsEmpresa from the file proves that the values survive the save.
        Dim Reoberta As New clsEmpresa(Fitxer("Forn Nou"))
        Assert.True(Reoberta.Loaded)
        Assert.Equal("Forn Nou", Reoberta.Nom)
        Assert.Equal(30D, Reoberta.ImpostSocietats)
        Assert.Equal(1.4D, Reoberta.RE2)
        Assert.Equal(2.5D, Reoberta.IPC)
    End Sub

    <Fact>
    Sub GeneralDataTakesEveryRateWithADecimalPoint()
        NovaEmpresa()
        AmbDialeg(Of frmDadesGenerals)(
            Sub(f)
                ' Rates are typed with a decimal point, although the program shows amounts with a
                ' decimal comma.
                f.txtIVA3.Text = "4.5" : f.txtRE1.Text = "1.5" : f.txtRE2.Text = "1.4" : f.txtRE3.Text = "0.5"
                ' ValidateChildren runs the boxes' validation before the click, as leaving each
                ' box would.
                f.ValidateChildren()
                f.btnNew.PerformClick()
            End Sub,
            Sub() MDI.mnuDadesGenerals.PerformClick())
        Assert.Equal({4.5D, 1.5D, 1.4D, 0.5D}, {gEmpresa.IVA3, gEmpresa.RE1, gEmpresa.RE2, gEmpresa.RE3})
    End Sub

    <Fact>
    Sub WrongParaulaClauLeavesNoCompanyLoaded()
        NovaEmpresa("Tancada").ParaulaClau = "secret"
        gEmpresa.Save("")
        AmbDialeg(Of Form)(
            Sub(f)
                ' The wrong password is given once, and any other modal form that follows is
                ' closed so that OpenCompany can return.
                If TypeOf f Is frmPassword Then
                    CType(f, frmPassword).txtPassword.Text = "dolenta"
                    CType(f, frmPassword).bntOK.PerformClick()
                ElseIf f.Modal Then
                    f.Close()
                End If
            End Sub,
            Sub() OpenCompany(Fitxer("Tancada")))
        ' A failed password leaves gEmpresa as Nothing.
        Assert.Null(gEmpresa)

        AmbDialeg(Of frmPassword)(
            Sub(f)
                f.txtPassword.Text = "secret"
                f.bntOK.PerformClick()
            End Sub,
            Sub() OpenCompany(Fitxer("Tancada")))
        Assert.Equal("Tancada", gEmpresa.Nom)
    End Sub

    <Fact>
    Sub ModeMenuSetsModeAndPeriodLabels()
        NovaEmpresa()
        MDI.mnuRealTrimestral.PerformClick()
        ' The Real menu items store Consolidat as the mode and keep the period kind in ModeReal.
        Assert.Equal(ModeVisual.Consolidat, gEmpresa.Mode)
        Assert.Equal(ModeVisualReal.Trimestral, gEmpresa.ModeReal)
        Assert.Equal("T1", gPeriodesTextes(0))
        Assert.True(MDI.mnuReal.Checked And MDI.mnuRealTrimestral.Checked And Not MDI.mnuRealMensual.Checked)
        Assert.True(gEmpresa.Canvis)

        MDI.mnuAvancat.PerformClick()
        Assert.Equal(ModeVisual.Avançat, gEmpresa.Mode)
        ' In Avançat the period labels are month names followed by the current year.
        Assert.Equal("Gener " & Year(Now), gPeriodesTextes(0))
        Assert.True(MDI.mnuAvancat.Checked And Not MDI.mnuReal.Checked)
    End Sub
End Class
