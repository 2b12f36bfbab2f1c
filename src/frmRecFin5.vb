Imports System.Xml

''' <summary>
''' The credit line (Pòlissa de Crèdit, Tipus 5): its limit and the two commission rates that
''' clsCalculPolissa reads.
''' </summary>
Public Class frmRecFin5

    ''' <summary>
    ''' The credit line being edited, either a new one or one loaded from its element.
    ''' </summary>
    Private mRecursFinancer As clsRecursFinancer

    Private Sub frmRecFin5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Return Then
            ' Return moves focus to the next control, so Enter steps through the fields. Escape
            ' closes without saving.
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Sub New()
        InitializeComponent()
        ' A new resource gets a fresh GUID as its code and Tipus 5.
        mRecursFinancer = New clsRecursFinancer(System.Guid.NewGuid.ToString, 5)
    End Sub

    Sub New(ByVal Elem As XmlElement)
        InitializeComponent()
        mRecursFinancer = New clsRecursFinancer(Elem)
    End Sub

    Private Sub frmRecFin5_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtDescripcio.Text = mRecursFinancer.Descripcio
        txtImport.Text = FormatNumericField(mRecursFinancer.PolissaValor, 2)
        txtPorcDisponible.Text = FormatNumericField(mRecursFinancer.PolissaPorcDisponible, 2)
        txtPorcDisposat.Text = FormatNumericField(mRecursFinancer.PolissaPorcDisposat, 2)
    End Sub

    Private Sub Text_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImport.Validated, txtPorcDisponible.Validated, txtPorcDisposat.Validated
        ' Rewrites the field with two decimals when focus leaves it.
        CType(sender, TextBox).Text = FormatNumericField(CType(sender, TextBox).Text, 2)
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Without a description nothing is saved and the form stays open.
        If txtDescripcio.Text = "" Then
            MsgBox("Ha d'omplir la descripció per desar la pòlissa.", vbExclamation)
            Exit Sub
        End If
        With mRecursFinancer
            .Descripcio = txtDescripcio.Text
            ' Tipus is set to 5 on every save, whether the resource is new or loaded.
            .Tipus = 5
            .PolissaValor = CDec(FormatNumericField(txtImport.Text, 2))
            .PolissaPorcDisponible = CDec(FormatNumericField(txtPorcDisponible.Text, 2))
            .PolissaPorcDisposat = CDec(FormatNumericField(txtPorcDisposat.Text, 2))
            .Save()
        End With
        Me.Close()
    End Sub

End Class
