' Edits one financing resource held in a clsRecursFinancer, which is either new (built from a type
' code with a fresh GUID key) or read from an XML element. On load the description is shown and
' Recalcula rebuilds the grid from the resource's nonzero Cobrament balances, one row per period.
' The add and delete links change the Cobrament and ValorEntrada balances of one period together,
' then redraw the grid. Saving needs a description, zeroes Anys, InteresAnual and QuotesAny, calls
' Save and closes the form.
Imports System.Xml

Public Class frmRecFin01

    Private mRecursFinancer As clsRecursFinancer

    Private Sub frmRecFin01_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Return Then
            ' Return moves focus forward through tab stops, including nested controls, and wraps
            ' from the last control to the first.
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        End If

    End Sub

    Sub New(ByVal Tipus As Integer)

        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        ' Each new resource gets a fresh GUID string as its key.
        mRecursFinancer = New clsRecursFinancer(System.Guid.NewGuid.ToString, Tipus)
        mRecursFinancer.Tipus = Tipus
    End Sub
    Sub New(ByVal Elem As XmlElement)

        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        mRecursFinancer = New clsRecursFinancer(Elem)

    End Sub

    Private Sub frmRecFin01_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            FlexGrid.DefaultCellStyle.SelectionBackColor = modMain.GRIDCOLOR
            FlexGrid.DefaultCellStyle.SelectionForeColor = Color.White

            txtDescripcio.Text = mRecursFinancer.Descripcio
            Recalcula()
        Catch ex As Exception
            ErrorControl(ex)
        End Try
    End Sub
    Private Sub Recalcula()
        Dim Fila As DataGridViewRow
        Try
            FlexGrid.Rows.Clear()

            For Index As Integer = 0 To mRecursFinancer.Cobrament.Saldos.Length - 1
                ' Period index 12 is never listed, even when its balance is nonzero.
                If Not mRecursFinancer.Cobrament.Saldos(Index) = 0 And Index <> 12 Then
                    Fila = FlexGrid.Rows(FlexGrid.Rows.Add)
                    Fila.Cells(0).Value = gPeriodesTextes(Index)
                    Dim Import As Decimal = mRecursFinancer.Cobrament.Saldos(Index)
                    Fila.Cells(1).Value = Format(Import, "#,##0.#0")
                    ' The tag holds "P" plus the period index, e.g. "P3", which the delete handler
                    ' parses back.
                    Fila.Tag = "P" & CStr(Index)
                End If
            Next
        Catch ex As Exception
            ErrorControl(ex)
        Finally
            Fila = Nothing
        End Try
    End Sub

    Private Sub lnkAdd_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAdd.LinkClicked
        Dim Import As Decimal
        Dim Index As Integer
        ' Only when GetSingleValue returns True is the amount added to, not written over, the
        ' chosen period's existing balances.
        If GetSingleValue(Import, Index, 0D) Then
            mRecursFinancer.Cobrament.Saldos(Index) += Import
            mRecursFinancer.ValorEntrada.Saldos(Index) += Import
            Recalcula()
        End If
    End Sub

    Private Sub lnkDelete_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDelete.LinkClicked
        If Not FlexGrid.CurrentRow Is Nothing Then
            If MsgBox("Vol eliminar l'aportació del periode " & FlexGrid.CurrentRow.Cells(0).Value & "?", vbQuestion Or vbYesNo) = vbYes Then
                ' Mid from position 2 drops the leading "P", so "P3" gives period 3.
                Dim Periode As Integer = CInt(Mid(CStr(FlexGrid.CurrentRow.Tag), 2))
                mRecursFinancer.Cobrament.Saldos(Periode) = 0
                mRecursFinancer.ValorEntrada.Saldos(Periode) = 0
            End If
            ' The grid is rebuilt even when the user answers No.
            Recalcula()
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        With mRecursFinancer
            Recalcula()

            If txtDescripcio.Text = "" Then
                MsgBox("Ha d'omplir la descripció per desar l'inversió.", vbExclamation)
                Exit Sub
            End If
            .Descripcio = txtDescripcio.Text
            ' These three fields are set to 0 on every save, whatever they held before.
            .Anys = 0
            .InteresAnual = 0
            .QuotesAny = 0

            .Save()
            Me.Close()
        End With
    End Sub

End Class
