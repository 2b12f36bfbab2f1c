<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts each test as the program does: its labels set, a new working folder, and a company
''' created and opened through modMain.
''' </summary>
Module Helper

    Function NovaEmpresa(Optional ByVal Nom As String = "Prova") As clsEmpresa
        Dim Carpeta As String = IO.Path.Combine(IO.Path.GetTempPath(), "eina-" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(Carpeta)
        Environment.CurrentDirectory = Carpeta
        InitApp()
        gEmpresa = Nothing
        ExistenEmpresas()
        CreateCompany(Nom)
        Return gEmpresa
    End Function

    Sub Compra(ByVal Periode As Integer, ByVal Import As Decimal, ByVal Pagament As Integer)
        Dim c As New clsCompra(Guid.NewGuid.ToString)
        c.Descripcio = "Compra" : c.PorcIVA = 1
        c.Valor.Saldos(Periode) = Import : c.ValorIVA.Saldos(Periode) = Import * 1.18D : c.IVA.Saldos(Periode) = Import * 0.18D
        c.Pagament.Saldos(Pagament) = Import * 1.18D
        c.Save(0, 0, 0)
    End Sub

    Sub Venda(ByVal Periode As Integer, ByVal Import As Decimal, ByVal Cobrament As Integer)
        Dim v As New clsVenda(Guid.NewGuid.ToString)
        v.Descripcio = "Venda" : v.PorcIVA = 1
        v.Valor.Saldos(Periode) = Import : v.ValorIVA.Saldos(Periode) = Import * 1.18D : v.IVA.Saldos(Periode) = Import * 0.18D
        v.Cobrament.Saldos(Cobrament) = Import * 1.18D
        v.Save()
    End Sub

    Sub Lloguer(ByVal Periode As Integer, ByVal Import As Decimal)
        Dim a As New clsAltraDespesa(Guid.NewGuid.ToString)
        a.Descripcio = "Lloguer" : a.Tipus = 2 : a.PorcIVA = 1
        a.Valor.Saldos(Periode) = Import : a.ValorIVA.Saldos(Periode) = Import * 1.18D : a.IVA.Saldos(Periode) = Import * 0.18D
        a.Pagament.Saldos(Periode) = Import * 1.18D
        a.Save()
    End Sub

    ''' <summary>
    ''' A company in Avançat mode with a capital contribution, a loan with interest, an
    ''' investment, two purchases, two sales, an expense and an employee, as their editors save them.
    ''' </summary>
    Sub EmpresaCompleta()
        NovaEmpresa()
        gEmpresa.Mode = ModeVisual.Avançat
        Dim Capital As New clsRecursFinancer(Guid.NewGuid.ToString, 0)
        Capital.Descripcio = "Capital" : Capital.Cobrament.Saldos(0) = 10000 : Capital.ValorEntrada.Saldos(0) = 10000
        Capital.Save()
        Dim Prestec As New clsRecursFinancer(Guid.NewGuid.ToString, 3)
        Prestec.Descripcio = "Préstec" : Prestec.Cobrament.Saldos(0) = 12000 : Prestec.ValorEntrada.Saldos(0) = 12000
        Dim Inversio As New clsInversio(Guid.NewGuid.ToString)
        Inversio.Descripcio = "Forn" : Inversio.Tipus = 5 : Inversio.PorcIVA = 1
        Inversio.Valor.Saldos(0) = 10000 : Inversio.ValorIVA.Saldos(0) = 11800 : Inversio.IVA.Saldos(0) = 1800 : Inversio.Pagament.Saldos(1) = 11800
        Dim Forner As New clsRecursHuma(Guid.NewGuid.ToString)
        Forner.Descripcio = "Forner" : Forner.Tipus = 1
        For p As Integer = 0 To 17
            If p < 12 Then
                Prestec.RetornCapital.Saldos(p) = 200 : Prestec.Interessos.Saldos(p) = 50 : Prestec.Pagament.Saldos(p) = 250
                Inversio.Amortitzacio.Saldos(p) = 100
                Forner.SouBrut.Saldos(p) = 1000 : Forner.SeguretatSocial.Saldos(p) = 300
                Forner.PagamentSeguretatSocial.Saldos(p) = If(p > 0, 300, 0) : Forner.Pagament.Saldos(p) = 1000 + Forner.PagamentSeguretatSocial.Saldos(p)
            ElseIf p > 12 Then
                Prestec.RetornCapital.Saldos(p) = If(p < 16, 2400, 0) : Prestec.Interessos.Saldos(p) = If(p < 16, 600, 0) : Prestec.Pagament.Saldos(p) = If(p < 16, 3000, 0)
                Inversio.Amortitzacio.Saldos(p) = 1200
                Forner.SouBrut.Saldos(p) = 12000 : Forner.SeguretatSocial.Saldos(p) = 3600 : Forner.Creditor.Saldos(p) = 300
                Forner.PagamentSeguretatSocial.Saldos(p) = 3600 : Forner.Pagament.Saldos(p) = 15600
            End If
        Next
        Forner.Creditor.Saldos(11) = 300
        Prestec.Save()
        Inversio.Save()
        Forner.Save()
        Compra(2, 1000, 2)
        Compra(14, 1000, 14)
        Venda(2, 20000, 3)
        Venda(14, 30000, 15)
        Lloguer(2, 500)
        ConfiguraPeriodesEmpresa()
    End Sub

    ''' <summary>
    ''' A loan with interest, monthly, entered and saved in its form.
    ''' </summary>
    Sub NouPrestec(ByVal Valor As String, ByVal Interes As String, ByVal Anys As String)
        AmbDialeg(Of frmRecFin3)(
            Sub(f)
                f.txtDescripcio.Text = "Préstec" : f.txtValor.Text = Valor : f.txtInteres.Text = Interes : f.txtAnys.Text = Anys
                f.btnSave.PerformClick()
            End Sub,
            Sub() Call New frmRecFin3().ShowDialog())
    End Sub

    ''' <summary>
    ''' The main window as the program reaches it: the default instance of frmMDI.
    ''' </summary>
    ReadOnly Property MDI As frmMDI
        Get
            Return ValraVia.My.MyProject.Forms.frmMDI
        End Get
    End Property

    Function Fitxer(ByVal Nom As String) As String
        Return Environment.CurrentDirectory & "\Dades\" & Nom.Replace(" ", "_") & ".eina"
    End Function

    ''' <summary>
    ''' Runs Accio while modal dialogs open: a timer hands each visible form of type T, once, to
    ''' Respon, which answers it. Respon runs after the tick, so a dialog that it opens is answered
    ''' in turn.
    ''' </summary>
    Sub AmbDialeg(Of T As Form)(ByVal Respon As Action(Of T), ByVal Accio As Action)
        Dim Rellotge As New Timer With {.Interval = 100}
        Dim Respostes As New HashSet(Of Form)
        AddHandler Rellotge.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                    If TypeOf f Is T AndAlso f.Visible AndAlso Respostes.Add(f) Then f.BeginInvoke(Sub() Respon(CType(f, T)))
                Next
            End Sub
        Rellotge.Start()
        Try
            Accio()
        Finally
            Rellotge.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Answers a message box by clicking the button with the given text.
    ''' </summary>
    Sub Prem(ByVal Caixa As Form, ByVal Boto As String)
        For Each c As Control In Caixa.Controls
            If TypeOf c Is Button AndAlso c.Text.Replace("&", "") = Boto Then CType(c, Button).PerformClick()
        Next
    End Sub
End Module
