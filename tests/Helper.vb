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
    ''' Runs Accio while a modal dialog is open: a timer hands each visible form of type T to Respon,
    ''' which answers it.
    ''' </summary>
    Sub AmbDialeg(Of T As Form)(ByVal Respon As Action(Of T), ByVal Accio As Action)
        Dim Rellotge As New Timer With {.Interval = 100}
        AddHandler Rellotge.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                    If TypeOf f Is T AndAlso f.Visible Then Respon(CType(f, T))
                Next
            End Sub
        Rellotge.Start()
        Try
            Accio()
        Finally
            Rellotge.Dispose()
        End Try
    End Sub
End Module
