''' <summary>
''' The main window: menus, the status line and pnlLlista, which holds the one open view. modMain
''' and the forms reach it through its default instance.
''' </summary>
Public Class frmMDI

    ''' <summary>
    ''' The key of the open view, which is what gEmpresa.Save keeps as UltimaVista.
    ''' </summary>
    Private ReadOnly Property VistaActual() As String
        Get
            If pnlLlista.Controls.Count = 0 Then Return ""
            Return pnlLlista.Controls(0).Name
        End Get
    End Property

    Private Sub frmMDI_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If ExistenEmpresas() Then
            mnuOpen_Click(Nothing, Nothing)
        Else
            mnuNew_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub frmMDI_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not DesaCanvis() Then e.Cancel = True
    End Sub

    ''' <summary>
    ''' Asks whether to save unsaved changes; False when the user cancels.
    ''' </summary>
    Private Function DesaCanvis() As Boolean
        If gEmpresa Is Nothing OrElse Not gEmpresa.Canvis Then Return True
        Select Case MsgBox("Vol desar els canvis de l'empresa " & gEmpresa.Nom & "?", MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel)
            Case MsgBoxResult.Yes
                gEmpresa.Save(VistaActual)
                Return True
            Case MsgBoxResult.No
                Return True
        End Select
        Return False
    End Function

    ''' <summary>
    ''' The title shows the company's name, with an asterisk while there are unsaved changes.
    ''' </summary>
    Public Sub RefreshCaption()
        If gEmpresa Is Nothing Then Exit Sub
        Me.Text = "EINA - " & gEmpresa.Nom & IIf(gEmpresa.Canvis, " *", "")
        lblCompany.Text = "Empresa: " & gEmpresa.Nom
        mnuBasic.Checked = gEmpresa.Mode = ModeVisual.Basic
        mnuAvancat.Checked = gEmpresa.Mode = ModeVisual.Avançat
        mnuReal.Checked = gEmpresa.Mode = ModeVisual.Consolidat
    End Sub

    ''' <summary>
    ''' Opens the view that Key names in pnlLlista, in place of the open one. A key that names no
    ''' view leaves the panel empty.
    ''' </summary>
    Public Sub OpenItem(ByVal Key As String)
        Dim View As Control = Nothing
        Select Case Key
            Case "Inversions", "RecursosFinancers", "Compres", "Vendes", "AltresDespeses", "RecursosHumans"
                View = New ctlLlista(Key)
            Case "PlaTresoreria", "PiG", "Balanc", "Ratis"
                View = New ctlInforme(Key)
        End Select
        Do While pnlLlista.Controls.Count > 0
            pnlLlista.Controls(0).Dispose()
        Loop
        If View Is Nothing Then Exit Sub
        View.Name = Key
        View.Dock = DockStyle.Fill
        pnlLlista.Controls.Add(View)
    End Sub

    ''' <summary>
    ''' Each navigation button's Tag is the key of its view; Stocks is one record, edited in its
    ''' own dialog.
    ''' </summary>
    Private Sub Navegacio_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tlsNavegacio.ItemClicked
        If gEmpresa Is Nothing Then Exit Sub
        If e.ClickedItem Is btnStocks Then
            Dim frm As New frmStocks
            frm.ShowDialog()
            frm.Dispose()
        Else
            If e.ClickedItem.Tag IsNot Nothing Then OpenItem(CStr(e.ClickedItem.Tag))
        End If
    End Sub

    Public Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click
        Dim Nom As String = InputBox("Nom de la nova empresa:", "Nova empresa")
        If Nom <> "" Then CreateCompany(Nom)
    End Sub

    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        If Not DesaCanvis() Then Exit Sub
        Dim frm As New frmHello
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        If gEmpresa IsNot Nothing Then gEmpresa.Save(VistaActual)
    End Sub

    ''' <summary>
    ''' Prints the open view after the print dialog; a report is evaluated first, as its view does.
    ''' </summary>
    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click, btnImprimir.Click
        If gEmpresa Is Nothing OrElse VistaActual = "" Then Exit Sub
        Dim Impressio As New clsPrint
        If Not Impressio.Config() Then Exit Sub
        Select Case VistaActual
            Case "Inversions" : Impressio.PrintInversions(False)
            Case "RecursosFinancers" : Impressio.PrintRecursosFinancers(False)
            Case "Compres" : Impressio.PrintCompres(False)
            Case "Vendes" : Impressio.PrintVendes(False)
            Case "AltresDespeses" : Impressio.PrintDespeses(False)
            Case "RecursosHumans" : Impressio.PrintRecursosHumans(False)
            Case Else
                Dim AltText As Boolean = CType(pnlLlista.Controls(0), ctlInforme).AltText
                Dim Linies As Collection = ctlInforme.Informe(VistaActual).Linies
                Select Case VistaActual
                    Case "PlaTresoreria" : Impressio.PrintPla(Linies, AltText)
                    Case "PiG" : Impressio.PrintPiG(Linies, AltText)
                    Case "Balanc" : Impressio.PrintBalanc(Linies, AltText)
                    Case "Ratis" : Impressio.PrintRatis(Linies, AltText)
                End Select
        End Select
    End Sub

    Private Sub mnuDadesGenerals_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDadesGenerals.Click
        If gEmpresa Is Nothing Then Exit Sub
        Dim frm As New frmDadesGenerals
        frm.ShowDialog()
        frm.Dispose()
        MarcaInformes()
        OpenItem(VistaActual)
    End Sub

    Private Sub mnuMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBasic.Click, mnuAvancat.Click, mnuRealMensual.Click, mnuRealTrimestral.Click, mnuRealAnual.Click
        If gEmpresa Is Nothing Then Exit Sub
        If sender Is mnuBasic Then
            gEmpresa.Mode = ModeVisual.Basic
        ElseIf sender Is mnuAvancat Then
            gEmpresa.Mode = ModeVisual.Avançat
        Else
            gEmpresa.Mode = ModeVisual.Consolidat
            If sender Is mnuRealMensual Then gEmpresa.ModeReal = ModeVisualReal.Mensual
            If sender Is mnuRealTrimestral Then gEmpresa.ModeReal = ModeVisualReal.Trimestral
            If sender Is mnuRealAnual Then gEmpresa.ModeReal = ModeVisualReal.Anual
        End If
        mnuRealMensual.Checked = gEmpresa.ModeReal = ModeVisualReal.Mensual
        mnuRealTrimestral.Checked = gEmpresa.ModeReal = ModeVisualReal.Trimestral
        mnuRealAnual.Checked = gEmpresa.ModeReal = ModeVisualReal.Anual
        gEmpresa.Canvis = True
        ConfiguraPeriodesEmpresa()
        MarcaInformes()
        OpenItem(VistaActual)
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        Dim frm As New frmAbout
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub
End Class
