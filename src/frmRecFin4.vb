''' <summary>
''' Edits a financial resource of type 4: one outgoing amount placed in a single period, plus a
''' schedule of returns entered period by period. The loaded or new clsRecursFinancer is the shared
''' state. Adding or deleting returns changes its Cobrament and ValorEntrada arrays at once.
''' Recalcula rebuilds the grid from Cobrament after every change, and saving writes the total into
''' Pagament and ValorSortida before calling Save and closing. Period slot 12 is never shown: combo
''' indexes above 11 map to the slot one higher.
''' </summary>
Public Class frmRecFin4

    Private mRecursFinancer As clsRecursFinancer

    ''' <summary>
    ''' Enter moves focus to the next control; Escape closes the form without saving.
    ''' </summary>
    Private Sub frmRecFin4_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Creates a new entry with a fresh GUID as its key and type 4.
    ''' </summary>
    Public Sub New()
        ' Llamada necesaria para diseñador.
        InitializeComponent()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        ' New entries get a fresh GUID and type 4.
        mRecursFinancer = New clsRecursFinancer(System.Guid.NewGuid.ToString, 4)
        mRecursFinancer.Tipus = 4
    End Sub

    ''' <summary>
    ''' Opens an existing entry rebuilt from its XML element.
    ''' </summary>
    Public Sub New(ByVal Elem As System.Xml.XmlElement)
        ' Llamada necesaria para diseñador.
        InitializeComponent()
        Me.mRecursFinancer = New clsRecursFinancer(Elem)
    End Sub

    Private Sub frmRecFin4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim i As Integer
        Try

            FlexGrid.DefaultCellStyle.SelectionBackColor = modMain.GRIDCOLOR
            FlexGrid.DefaultCellStyle.SelectionForeColor = Color.White

            ' ****************************************************
            ' periodes
            ' ****************************************************
            For i = 0 To gPeriodes.Length - 1
                ' Slot 12 is left out, so combo index 12 stands for slot 13, and so on.
                If i <> 12 Then
                    cboPeriode.Items.Add(gPeriodesTextes(i))
                End If

            Next
            ConfigComboPerodes(Me.cboPeriode)
            cboPeriode.SelectedIndex = 0

            ' ****************************************************
            ' obtenir la inversió 
            ' ****************************************************
            If Me.mRecursFinancer.Descripcio <> "" Then

                ' omplir els controls amb les dades
                txtDescripcio.Text = Me.mRecursFinancer.Descripcio

                ' A non-empty description marks an existing entry. Its first non-zero Pagament
                ' slot gives the amount and the selected period; slots above 11 step back one to
                ' match the combo.
                For i = 0 To Me.mRecursFinancer.Pagament.Saldos.Length - 1
                    If Me.mRecursFinancer.Pagament.Saldos(i) <> 0 Then
                        txtValor.Text = Format(Me.mRecursFinancer.Pagament.Saldos(i), "#,##.#0")
                        If i > 11 Then i = i - 1
                        cboPeriode.SelectedIndex = i
                        Exit For
                    End If
                Next
            End If
            ' Fills the grid for both new and loaded entries.
            Recalcula()

        Catch ex As Exception
            ErrorControl(ex)
        End Try

    End Sub
    Private Sub Recalcula()
        Try
            Dim dImport As Decimal
            Dim dAmortitzat As Decimal
            Dim dPendent As Decimal
            Dim i As Integer

            ' Text that is not numeric becomes 0 and is rewritten formatted, so later CDec calls
            ' on txtValor get a number.
            If Not IsNumeric(txtValor.Text) Then
                dImport = 0
            Else
                dImport = CDec(txtValor.Text)
            End If

            txtValor.Text = Format(dImport, "#,##0.#0")

            FlexGrid.Rows.Clear()

            ' pendent
            dPendent = dImport

            ' Builds one row per non-zero return, with a running pending balance. For example, a
            ' total of 1,000 with returns of 300 in slot 1 and 200 in slot 3 gives rows showing
            ' 700 and 500.
            For i = 0 To Me.mRecursFinancer.Cobrament.Saldos.Length - 1

                If (Me.mRecursFinancer.Cobrament.Saldos(i) <> 0 And i <> 12) Then
                    With Me.FlexGrid.Rows(Me.FlexGrid.Rows.Add)
                        .Cells(0).Value = gPeriodesTextes(i)
                        dAmortitzat = Me.mRecursFinancer.Cobrament.Saldos(i)
                        dPendent = dPendent - dAmortitzat

                        .Cells(1).Value = Format(dAmortitzat, "#,##0.#0")
                        .Cells(2).Value = Format(dPendent, "#,##0.#0")
                        ' The tag keeps the slot index so a delete can find the slot again.
                        .Tag = "P" & i
                    End With
                End If
            Next

        Catch ex As Exception
            ErrorControl(ex)
        Finally

        End Try

    End Sub

    Private Sub lnkAdd_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAdd.LinkClicked
        Dim dImport As Decimal
        Dim iPeriode As Integer
        Dim dMax As Decimal

        ' The last row's pending balance, or the full amount when there are no rows, is passed to
        ' GetSingleValue as dMax.
        If FlexGrid.Rows.Count > 0 Then
            dMax = CDec(FlexGrid.Rows(FlexGrid.Rows.Count - 1).Cells(2).Value)
        Else
            dMax = CDec(txtValor.Text)
        End If


        If GetSingleValue(dImport, iPeriode, dMax) Then
            With Me.mRecursFinancer.Cobrament
                ' Amounts are added rather than replaced, so repeated entries for the same period
                ' add up. ValorEntrada is kept equal to Cobrament.
                .Saldos(iPeriode) = .Saldos(iPeriode) + dImport
            End With
            ' llenar els altres camps
            With Me.mRecursFinancer.ValorEntrada
                .Saldos(iPeriode) = .Saldos(iPeriode) + dImport
            End With
            Recalcula()
        End If

    End Sub
    Private Sub lnkDelete_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDelete.LinkClicked

        If Not FlexGrid.CurrentRow Is Nothing Then
            If MsgBox("Vol eliminar el pagament del periode " & FlexGrid.CurrentRow.Cells(0).Value & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                ' Takes the slot index from the tag, dropping the leading "P", and clears that
                ' period in both arrays.
                Dim iPeriode As Integer = Mid(FlexGrid.CurrentRow.Tag, 2)
                Me.mRecursFinancer.Cobrament.Saldos(iPeriode) = 0
                Me.mRecursFinancer.ValorEntrada.Saldos(iPeriode) = 0
            End If
            ' Runs whether or not the deletion was confirmed.
            Recalcula()
        End If
    End Sub
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        Dim iPeriode As Integer
        ' Normalises txtValor first, so the CDec calls below always get numeric text.
        Recalcula()
        If Me.txtDescripcio.Text = "" Then
            MsgBox("Ha d'omplir la descripció per desar l'inversió.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' If ImportIgual reports a mismatch, the user can still choose to save.
        If Not modMain.ImportIgual(CDec(txtValor.Text), Me.mRecursFinancer.Cobrament) Then
            If MsgBox("les devolucions no corresponen al total de la sortida monetària. Vol desar-ho igualment?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        Me.mRecursFinancer.Descripcio = Me.txtDescripcio.Text
        ' The loan fields are zeroed, and earlier outflows are cleared, so only the selected
        ' period holds the total.
        Me.mRecursFinancer.Anys = 0
        Me.mRecursFinancer.InteresAnual = 0
        Me.mRecursFinancer.QuotesAny = 0
        Me.mRecursFinancer.Pagament.Clear()
        Me.mRecursFinancer.ValorSortida.Clear()

        iPeriode = Me.cboPeriode.SelectedIndex
        ' Turns the combo index back into a slot index by skipping slot 12.
        If iPeriode > 11 Then iPeriode = iPeriode + 1
        Me.mRecursFinancer.Pagament.Saldos(iPeriode) = CDec(txtValor.Text)
        Me.mRecursFinancer.ValorSortida.Saldos(iPeriode) = CDec(txtValor.Text)

        Me.mRecursFinancer.Save()
        Me.Close()
    End Sub

    Private Sub txtValor_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValor.Validated
        Recalcula()
    End Sub

    ''' <summary>
    ''' Changing the period or the amount refreshes the grid.
    ''' </summary>
    Private Sub cboPeriode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPeriode.SelectedIndexChanged
        Recalcula()
    End Sub

End Class
