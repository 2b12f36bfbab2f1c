''' <summary>
''' One report in the main window: a row per line, styled by its Estil, with the period columns
''' that clsPrint prints for the mode. In Real mode the lines of PiG and Balanç that take entered
''' values are editable.
''' </summary>
Public Class ctlInforme

    Private mClau As String
    Private mInforme As clsInforme
    Private mPrimerPeriode As Integer
    Private mUltimPeriode As Integer

    Public Sub New(ByVal Clau As String)
        InitializeComponent()
        mClau = Clau
        Select Case Clau
            Case "PlaTresoreria" : lblTitol.Text = "Pla de tresoreria"
            Case "PiG" : lblTitol.Text = "Pèrdues i guanys"
            Case "Balanc" : lblTitol.Text = "Balanç de situació"
            Case "Ratis" : lblTitol.Text = "Ràtios"
        End Select
        mInforme = Informe(Clau)

        mPrimerPeriode = 0
        If gEmpresa.Mode = ModeVisual.Consolidat Then
            Select Case gEmpresa.ModeReal
                Case ModeVisualReal.Anual : mUltimPeriode = 4
                Case ModeVisualReal.Mensual : mUltimPeriode = 11
                Case ModeVisualReal.Trimestral : mUltimPeriode = 3
            End Select
        Else
            If Clau = "Balanc" Or Clau = "Ratis" Then mPrimerPeriode = 12
            mUltimPeriode = IIf(gEmpresa.Mode = ModeVisual.Basic, 12, 17)
        End If

        FlexGrid.DefaultCellStyle.SelectionBackColor = GRIDCOLOR
        FlexGrid.DefaultCellStyle.SelectionForeColor = Color.White
        FlexGrid.Columns.Add("Text", "")
        FlexGrid.Columns(0).ReadOnly = True
        FlexGrid.Columns(0).Width = 380
        For p As Integer = mPrimerPeriode To mUltimPeriode
            FlexGrid.Columns.Add("P" & p, gPeriodesTextes(p))
            FlexGrid.Columns(FlexGrid.ColumnCount - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Next
        For Each Linia As clsInformeLinia In mInforme.Linies
            Dim Fila As DataGridViewRow = FlexGrid.Rows(FlexGrid.Rows.Add())
            Fila.Tag = Linia
            Select Case Linia.Estil
                Case 2 : Fila.DefaultCellStyle.BackColor = INFORMECOLOR2
                Case 3 : Fila.DefaultCellStyle.BackColor = INFORMECOLOR3
            End Select
            If Linia.Estil >= 2 And Linia.Estil <= 5 Then Fila.DefaultCellStyle.Font = New Font(FlexGrid.Font, FontStyle.Bold)
            Fila.ReadOnly = Not Editable(Linia)
            If Editable(Linia) Then Fila.DefaultCellStyle.BackColor = GRIDCOLORCONSOLIDAT
        Next
        Omple()
    End Sub

    ''' <summary>
    ''' The report of Clau, evaluated first through its own class when CalRecalcular is set.
    ''' </summary>
    Friend Shared Function Informe(ByVal Clau As String) As clsInforme
        Select Case Clau
            Case "PlaTresoreria"
                If PlaTresoreria.CalRecalcular Then PlaTresoreria.Evalua()
                Return PlaTresoreria
            Case "PiG"
                If PiG.CalRecalcular Then PiG.Evalua()
                Return PiG
            Case "Balanc"
                If Balanc.CalRecalcular Then Balanc.Evalua()
                Return Balanc
            Case Else
                If Ratis.CalRecalcular Then Ratis.Evalua()
                Return Ratis
        End Select
    End Function

    ''' <summary>
    ''' The text toggle, which printing passes as AltText.
    ''' </summary>
    Friend ReadOnly Property AltText() As Boolean
        Get
            Return btnTextAlternatiu.Checked
        End Get
    End Property

    Private Function Editable(ByVal Linia As clsInformeLinia) As Boolean
        Return gEmpresa.Mode = ModeVisual.Consolidat And (mClau = "PiG" Or mClau = "Balanc") And Linia.EntrarValors <> 0
    End Function

    ''' <summary>
    ''' Writes each line's text and values; zeros stay blank except on style 3 lines, as printed.
    ''' </summary>
    Private Sub Omple()
        For Each Fila As DataGridViewRow In FlexGrid.Rows
            Dim Linia As clsInformeLinia = CType(Fila.Tag, clsInformeLinia)
            Fila.Cells(0).Value = IIf(AltText, Linia.Text2, Linia.Text)
            For p As Integer = mPrimerPeriode To mUltimPeriode
                Dim Valor As Decimal = Linia.Valors.Saldos(p)
                Fila.Cells(1 + p - mPrimerPeriode).Value = IIf(Valor <> 0 Or Linia.Estil = 3 Or Editable(Linia), Format(Valor, "#,##0.#0"), "")
            Next
        Next
    End Sub

    Private Sub btnTextAlternatiu_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTextAlternatiu.CheckedChanged
        Omple()
    End Sub

    ''' <summary>
    ''' An entered value goes to the line's consolidated values; the reports are evaluated again.
    ''' </summary>
    Private Sub FlexGrid_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles FlexGrid.CellEndEdit
        Dim Linia As clsInformeLinia = CType(FlexGrid.Rows(e.RowIndex).Tag, clsInformeLinia)
        Linia.Consolidat.Saldos(mPrimerPeriode + e.ColumnIndex - 1) = CDec(FormatNumericField(CStr(FlexGrid.Rows(e.RowIndex).Cells(e.ColumnIndex).Value), 2))
        gEmpresa.Canvis = True
        MarcaInformes()
        mInforme = Informe(mClau)
        Omple()
    End Sub
End Class
