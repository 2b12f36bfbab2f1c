Public Class InformeTests

    <Fact>
    Sub ConsolidatedValuesOfALineAreFoundAgain()
        NovaEmpresa()
        Const Definicio As String = "<?xml version=""1.0""?><PiG><L Codi=""L1"" Text=""Vendes"" Text2="""" Estil=""0"" Formula=""+70"" EntrarValors=""1""/></PiG>"
        Dim Informe As New clsInforme(Definicio, "PiG")
        Informe.Linies("L1").Consolidat.Saldos(3) = 250
        Informe.Save()

        Assert.Equal(250D, CType(New clsInforme(Definicio, "PiG").Linies("L1"), clsInformeLinia).Consolidat.Saldos(3))
    End Sub
End Class
