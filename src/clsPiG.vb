''' <summary>
''' Classe que representa un informe amb format de Pèrdues i Guanys
''' </summary>
Public Class clsPiG

    Inherits clsInforme

    Public Sub New(ByVal XML As String)
        MyBase.New(XML, "PiG")
    End Sub

    ''' <summary>
    ''' Shadows rather than overrides, so only calls made through a clsPiG reference run it. Outside
    ''' consolidated mode the treasury plan is recalculated first, because the account lookups read
    ''' its lines.
    ''' </summary>
    Public Shadows Sub Evalua()

        If gEmpresa.Mode <> ModeVisual.Consolidat Then
            If PlaTresoreria.CalRecalcular Then
                PlaTresoreria.Evalua()
            End If
        End If

        MyBase.Evalua()

        If gEmpresa.Mode <> ModeVisual.Consolidat Then
            For I As Integer = 12 To gPeriodes.Length - 1
                Linies("L29").valors.saldos(I) = _
                -Linies("L26").valors.saldos(I)
            Next
        End If

    End Sub

    ''' <summary>
    ''' For 669, period 12 sums the negated L32 of periods 0 to 11; for example, -10 in each period
    ''' gives 120. For 6300, the negated L23 of the next period is used, and on the last period
    ''' Saldo is left unchanged.
    ''' </summary>
    Private Sub clsPiG_GetSaldoCompte(ByVal Compte As String, ByVal Periode As Integer, ByRef Saldo As Decimal) Handles Me.GetSaldoCompte
        Select Case Compte
            Case "669"
                Saldo = 0
                If Periode = 12 Then
                    For Per As Integer = 0 To 11
                        Saldo += -PlaTresoreria.Linies("L32").valors.saldos(Per)
                    Next
                Else
                    Saldo = -PlaTresoreria.Linies("L32").valors.saldos(Periode)
                End If

            Case "6300"
                If Periode < gPeriodes.Length - 1 Then
                    Saldo = -PlaTresoreria.Linies("L23").valors.saldos(Periode + 1)
                End If

        End Select
    End Sub

End Class
