Public Class ImpressioTests

    Private ReadOnly Carpeta As String = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")

    Private Function Pdfs() As String()
        If Not IO.Directory.Exists(Carpeta) Then Return New String() {}
        Return IO.Directory.GetFiles(Carpeta, "*.pdf")
    End Function

    ''' <summary>
    ''' Opens the view, with its alternative labels when Alternatiu is set, and prints it from the
    ''' main window.
    ''' </summary>
    Private Function Imprimeix(ByVal Vista As String, Optional ByVal Boto As String = "OK", Optional ByVal Alternatiu As Boolean = False) As String
        MDI.OpenItem(Vista)
        If Alternatiu Then CType(MDI.pnlLlista.Controls(0), ctlInforme).btnTextAlternatiu.PerformClick()
        Return Pdf(Sub() MDI.mnuPrint.PerformClick(), Boto)
    End Function

    ''' <summary>
    ''' Runs Accio answering the print dialog with Boto, and returns the text of the PDF that
    ''' CUPS-PDF writes, laid out and then word by word with its place, or "" when none comes.
    ''' </summary>
    Private Function Pdf(ByVal Accio As Action, Optional ByVal Boto As String = "OK") As String
        Dim Abans As String() = Pdfs()
        AmbDialeg(Of Form)(Sub(f) Prem(f, Boto), Accio)
        For Intent As Integer = 1 To 300
            Dim Nous As String() = Pdfs().Except(Abans).ToArray()
            If Nous.Length > 0 Then
                Threading.Thread.Sleep(1000)
                Dim Sortida As String = ""
                For Each Opcio As String In {"-layout", "-bbox"}
                    Dim Proces As Process = Process.Start(New ProcessStartInfo("pdftotext", Opcio & " """ & Nous(0) & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = System.Text.Encoding.UTF8})
                    Sortida &= Proces.StandardOutput.ReadToEnd()
                    Proces.WaitForExit()
                Next
                Return Sortida
            End If
            Threading.Thread.Sleep(200)
            If Boto <> "OK" AndAlso Intent > 15 Then Exit For
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Each view, printed in both forecast modes, keeps the page header's date and page number and
    ''' the row Fila whole, up to the view's last period column. The Pla de tresoreria in six years
    ''' is printed with its alternative labels.
    ''' </summary>
    <Theory>
    <InlineData("Inversions", "Previsió 1 any", "Inversions", "Quota amort.:", "100,00 100,00 100,00 100,00 100,00 100,00 100,00 100,00 100,00 100,00 100,00 100,00")>
    <InlineData("Inversions", "Previsió 6 anys", "Inversions", "Quota amort.:", "1.200,00 1.200,00 1.200,00 1.200,00 1.200,00 1.200,00")>
    <InlineData("RecursosFinancers", "Previsió 1 any", "Recursos financers", "Pagaments:", "250,00 250,00 250,00 250,00 250,00 250,00 250,00 250,00 250,00 250,00 250,00 250,00")>
    <InlineData("RecursosFinancers", "Previsió 6 anys", "Recursos financers", "Pagaments:", "3.000,00 3.000,00 3.000,00 3.000,00 0,00 0,00")>
    <InlineData("Compres", "Previsió 1 any", "Compres", "Valor compres:", "0,00 0,00 1.000,00 0,00 0,00 0,00 0,00 0,00 0,00 0,00 0,00 0,00")>
    <InlineData("Compres", "Previsió 6 anys", "Compres", "Valor compres:", "1.000,00 0,00 1.000,00 0,00 0,00 0,00")>
    <InlineData("Vendes", "Previsió 1 any", "Vendes", "Cobraments:", "0,00 0,00 0,00 23.600,00 0,00 0,00 0,00 0,00 0,00 0,00 0,00 0,00")>
    <InlineData("Vendes", "Previsió 6 anys", "Vendes", "Valor vendes:", "20.000,00 0,00 30.000,00 0,00 0,00 0,00")>
    <InlineData("AltresDespeses", "Previsió 1 any", "Altres despeses", "Valor total:", "0,00 0,00 590,00 0,00 0,00 0,00 0,00 0,00 0,00 0,00 0,00 0,00")>
    <InlineData("AltresDespeses", "Previsió 6 anys", "Altres despeses", "Valor despeses:", "500,00 0,00 0,00 0,00 0,00 0,00")>
    <InlineData("RecursosHumans", "Previsió 1 any", "Recursos humans", "Creditors S.S.:", "0,00 0,00 0,00 0,00 0,00 0,00 0,00 0,00 0,00 0,00 0,00 300,00")>
    <InlineData("RecursosHumans", "Previsió 6 anys", "Recursos humans", "Sou Brut:", "12.000,00 12.000,00 12.000,00 12.000,00 12.000,00 12.000,00")>
    <InlineData("PlaTresoreria", "Previsió 1 any", "Pla de Tresoreria", "SALDO DE TRESORERIA", "20.750,00 7.400,00 4.080,00 24.600,00 23.050,00 21.500,00 19.950,00 18.400,00 16.850,00 15.300,00 13.750,00 12.200,00")>
    <InlineData("PlaTresoreria", "Previsió 6 anys", "Pla de Tresoreria", "SALDO DE TRESORERIA (acumulat)", "12.200,00 -6.675,00 -26.455,00 -17.775,00 -33.375,00 -48.975,00")>
    <InlineData("PiG", "Previsió 1 any", "Pèrdues i Guanys", "D) RESULTAT DE L'EXERCICI", "-1.450,00 -1.450,00 17.050,00 -1.450,00 -1.450,00 -1.450,00 -1.450,00 -1.450,00 -1.450,00 -1.450,00 -1.450,00 -1.450,00")>
    <InlineData("PiG", "Previsió 6 anys", "Pèrdues i Guanys", "D) RESULTAT DE L'EXERCICI", "825,00 -17.400,00 8.700,00 -17.400,00 -16.800,00 -16.800,00")>
    <InlineData("Balanc", "Previsió 1 any", "Balanç de situació", "TOTAL PATRIMONI NET I PASSIU", "21.000,00")>
    <InlineData("Balanc", "Previsió 6 anys", "Balanç de situació", "TOTAL PATRIMONI NET I PASSIU", "21.000,00 925,00 15.345,00 -12.575,00 -29.375,00 -46.175,00")>
    <InlineData("Ratis", "Previsió 1 any", "Ratis", "Liquiditat", "4,10")>
    <InlineData("Ratis", "Previsió 6 anys", "Ratis", "Liquiditat", "4,10 -2,47 0,83 -59,25 -111,25 -163,25")>
    Sub EachViewPrintsWholeLandscapePages(ByVal Vista As String, ByVal Mode As String, ByVal Titol As String, ByVal Fila As String, ByVal Valors As String)
        EmpresaCompleta()
        If Mode = "Previsió 1 any" Then MDI.mnuBasic.PerformClick()
        Dim Text As String = Imprimeix(Vista, Alternatiu:=Fila.EndsWith("(acumulat)"))
        Assert.Matches("Prova +\d\d/\d\d/\d{4} - Pàgina 1", Text)
        ' Every page's header is drawn at the same scale, so its page number stands at one place.
        Assert.Single(Regex.Matches(Text, "xMin=""([\d.]+)""[^>]*>Pàgina<").Cast(Of Match).Select(Function(m) m.Groups(1).Value).Distinct())
        Assert.Contains(Titol & " - " & Mode, Text)
        Assert.Matches("(?m)^ *" & Regex.Escape(Fila) & " +" & String.Join(" +", Valors.Split(" "c).Select(AddressOf Regex.Escape)) & " *$", Text)
    End Sub

    ''' <summary>
    ''' A PiG or Pla longer than a page prints every line with the first twelve periods and then
    ''' every line with the years, also when one clsPrint prints the two one after the other.
    ''' </summary>
    <Fact>
    Sub LongReportPrintsEveryLineWithEveryPeriod()
        NovaEmpresa()
        MDI.mnuAvancat.PerformClick()
        Dim Linies As New Collection
        For l As Integer = 1 To 60
            Dim Linia As New clsInformeLinia("PiG", "L" & l, "Línia " & l, "", 0, "", 0)
            For p As Integer = 0 To 17
                Linia.Valors.Saldos(p) = p + 1
            Next
            Linies.Add(Linia)
        Next
        Dim Fila = Function(l As Integer, Primer As Integer, Ultim As Integer) "(?m)^ *Línia " & l & " +" & String.Join(" +", Enumerable.Range(Primer, Ultim - Primer + 1).Select(Function(v) v & ",00")) & " *$"
        Dim Impressio As New clsPrint
        For Each Imprimir As Action In {Sub() Impressio.PrintPiG(Linies, False), Sub() Impressio.PrintPla(Linies, False)}
            Dim Text As String = Pdf(Sub() If Impressio.Config() Then Imprimir())
            For Each l As Integer In {1, 60}
                Assert.Matches(Fila(l, 1, 12), Text)
                Assert.Matches(Fila(l, 13, 18), Text)
            Next
        Next
    End Sub

    ''' <summary>
    ''' A staff member whose pay reaches the last year starts on a new page when its rows would pass
    ''' the page's foot.
    ''' </summary>
    <Fact>
    Sub StaffRecordThatWouldPassThePageFootStartsANewPage()
        NovaEmpresa()
        MDI.mnuAvancat.PerformClick()
        For r As Integer = 1 To 3
            Dim Persona As New clsRecursHuma(Guid.NewGuid.ToString)
            Persona.Descripcio = "Persona " & r
            If r < 3 Then Persona.SouBrut.Saldos(13) = 1000 Else Persona.SouBrut.Saldos(17) = 7777
            Persona.Save()
        Next
        Assert.Matches("(?m)^ *2031 +7\.777,00", Imprimeix("RecursosHumans"))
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
