Public Class ImpressioTests

    Private ReadOnly Carpeta As String = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")

    Private Function Pdfs() As String()
        If Not IO.Directory.Exists(Carpeta) Then Return New String() {}
        Return IO.Directory.GetFiles(Carpeta, "*.pdf")
    End Function

    ''' <summary>
    ''' Opens the view, prints it from the main window answering the print dialog with Boto, and
    ''' returns the text of the PDF that CUPS-PDF writes, or "" when none comes.
    ''' </summary>
    Private Function Imprimeix(ByVal Vista As String, Optional ByVal Boto As String = "OK") As String
        Dim Abans As String() = Pdfs()
        MDI.OpenItem(Vista)
        AmbDialeg(Of Form)(Sub(f) Prem(f, Boto), Sub() MDI.mnuPrint.PerformClick())
        For Intent As Integer = 1 To 300
            Dim Nous As String() = Pdfs().Except(Abans).ToArray()
            If Nous.Length > 0 Then
                Threading.Thread.Sleep(1000)
                Dim Proces As Process = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & Nous(0) & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = System.Text.Encoding.UTF8})
                Dim Sortida As String = Proces.StandardOutput.ReadToEnd()
                Proces.WaitForExit()
                Return Sortida
            End If
            Threading.Thread.Sleep(200)
            If Boto <> "OK" AndAlso Intent > 15 Then Exit For
        Next
        Return ""
    End Function

    <Theory>
    <InlineData("Inversions", "Inversions", "Forn", "11.800,00")>
    <InlineData("RecursosFinancers", "Recursos financers", "Préstec", "12.000,00")>
    <InlineData("Compres", "Compres", "Compra", "1.180,00")>
    <InlineData("Vendes", "Vendes", "Venda", "23.600,00")>
    <InlineData("AltresDespeses", "Altres despeses", "Lloguer", "590,00")>
    <InlineData("RecursosHumans", "Recursos humans", "Forner", "1.000,00")>
    <InlineData("PlaTresoreria", "Pla de Tresoreria", "SALDO DE TRESORERIA", "22.000,00")>
    <InlineData("PiG", "Pèrdues i Guanys", "1. Import net de la xifra de negocis", "20.000,00")>
    <InlineData("Balanc", "Balanç de situació", "TOTAL ACTIU", "8.800,00")>
    <InlineData("Ratis", "Ratis", "Liquiditat", "1,38")>
    Sub EachViewPrintsCompanyTitleAndContent(ByVal Vista As String, ByVal Titol As String, ByVal Contingut As String, ByVal Import As String)
        EmpresaCompleta()
        Dim Text As String = Imprimeix(Vista)
        Assert.Contains("Prova", Text)
        Assert.Contains(Titol & " - Previsió 6 anys", Text)
        Assert.Contains(Contingut, Text)
        Assert.Contains(Import, Text)
    End Sub

    <Fact>
    Sub EmptyListShowsAMessageAndCancelPrintsNothing()
        NovaEmpresa()
        Dim Missatge As String = ""
        MDI.OpenItem("Compres")
        AmbDialeg(Of Form)(
            Sub(f)
                ' The message box keeps its text in a field of its own.
                For Each Camp As Reflection.FieldInfo In f.GetType.GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                    If Camp.FieldType Is GetType(String) Then Missatge &= CStr(Camp.GetValue(f))
                Next
                Prem(f, "OK")
            End Sub,
            Sub() MDI.mnuPrint.PerformClick())
        Assert.Contains("No hi ha compres per imprimir.", Missatge)

        Assert.Equal("", Imprimeix("Inversions", "Cancel"))
    End Sub
End Class
