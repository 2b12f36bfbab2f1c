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
