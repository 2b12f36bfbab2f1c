Public Class frmStocks

    Dim mStock As clsStock
    Private Sub frmStocks_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves focus to the next control instead of submitting; the form sees the key
            ' first because KeyPreview is on.
            SelectNextControl(Me.ActiveControl, True, True, True, True)
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Public Sub New()
        InitializeComponent()
        ' With no saved stock node, a new record is created under a fresh Guid; otherwise only the
        ' first child node is loaded.
        If gEmpresa.Stock.ChildNodes.Count = 0 Then
            mStock = New clsStock(System.Guid.NewGuid.ToString)
        Else
            mStock = New clsStock(gEmpresa.Stock.FirstChild)
        End If


    End Sub
    Private Sub frmStocks_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Try
            ' Indexes 12 to 17 must match the Saldos indexes used in load and save, so each label
            ' names its own year.
            lblAny1.Text = "Stock final " & gPeriodesTextes(12)
            lblAny2.Text = "Stock final " & gPeriodesTextes(13)
            lblAny3.Text = "Stock final " & gPeriodesTextes(14)
            lblAny4.Text = "Stock final " & gPeriodesTextes(15)
            lblAny5.Text = "Stock final " & gPeriodesTextes(16)
            lblAny6.Text = "Stock final " & gPeriodesTextes(17)


            txtAny1.Text = FormatNumericField(mStock.Stock.Saldos(12), 2)
            txtAny2.Text = FormatNumericField(mStock.Stock.Saldos(13), 2)
            txtAny3.Text = FormatNumericField(mStock.Stock.Saldos(14), 2)
            txtAny4.Text = FormatNumericField(mStock.Stock.Saldos(15), 2)
            txtAny5.Text = FormatNumericField(mStock.Stock.Saldos(16), 2)
            txtAny6.Text = FormatNumericField(mStock.Stock.Saldos(17), 2)
        Catch ex As System.Exception
            ErrorControl(ex)
        End Try

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        Dim i As Integer
        With mStock

            .Stock.Saldos(11) = CDec(txtAny1.Text)

            .Stock.Saldos(12) = CDec(txtAny1.Text)
            .Stock.Saldos(13) = CDec(txtAny2.Text)
            .Stock.Saldos(14) = CDec(txtAny3.Text)
            .Stock.Saldos(15) = CDec(txtAny4.Text)
            .Stock.Saldos(16) = CDec(txtAny5.Text)
            .Stock.Saldos(17) = CDec(txtAny6.Text)

            ' The first year has no earlier year in this range, so its variation is the whole
            ' closing stock.
            .Variacio300.Saldos(12) = .Stock.Saldos(12)
            .Variacio610.Saldos(12) = .Stock.Saldos(12)

            ' Each later year's variation is its closing stock minus the previous year's, e.g.
            ' 1200 after 1000 gives 200.
            For i = 13 To 17
                .Variacio300.Saldos(i) = .Stock.Saldos(i) - .Stock.Saldos(i - 1)
                .Variacio610.Saldos(i) = .Stock.Saldos(i) - .Stock.Saldos(i - 1)
            Next

        End With

        mStock.Save()

        Me.Close()
    End Sub


    'Mètode compartit utilitzat per la rutina que comprova els valors de les caixes de text
    'Envia la caixa de text mitjançant el parametre sender
    'Comprova que ha entrat un valor numèric. Si no és numèric, 0
    'Dona format numèric 2 decimals
    Private Sub txtAny_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAny1.Validated, txtAny2.Validated, txtAny3.Validated, txtAny4.Validated, txtAny5.Validated, txtAny6.Validated
        'Mètode que comprova si el valor de la caixa de text és numèric.
        'En el cas que no sigui numèric, passa 0
        'Converteix el valor a format numèric amb dos decimals

        Dim lTextBox As TextBox = sender
        ' Non-numeric input becomes 0 so the save can convert every box with CDec.
        If Not IsNumeric(lTextBox.Text) Then
            lTextBox.Text = 0
        End If

        lTextBox.Text = FormatNumericField(lTextBox.Text, 2)
        lTextBox = Nothing


    End Sub

End Class
