Public Class clsBalanc
    Inherits clsInforme

    Private mSaldo470() As Decimal
    Private mSaldo475() As Decimal

    Public Sub New(ByVal XML As String)
        MyBase.New(XML, "Balanc")
        ' Both arrays are sized to gPeriodes so any Periode passed to GetSaldoCompte can index
        ' them; only periods 12 and later are ever filled.
        ReDim mSaldo470(UBound(gPeriodes))
        ReDim mSaldo475(UBound(gPeriodes))
        Me.Arrossega = True
    End Sub

    Public Sub Evalua()
        ' PiG is evaluated first because GetSaldoCompte reads its lines L28 and L29. CalculaIVA
        ' must run before MyBase.Evalua because the handlers read mSaldo470 and mSaldo475. In
        ' consolidated mode the arrays keep their earlier values.
        If gEmpresa.Mode <> ModeVisual.Consolidat Then
            If PiG.CalRecalcular Then PiG.Evalua()
            CalculaIVA()
        End If
        MyBase.Evalua()
    End Sub

    Private Sub clsBalanc_AfterCalculaSaldoCompte(ByVal Linia As String, ByVal Compte As String, ByVal Periode As Integer) Handles Me.AfterCalculaSaldoCompte
        Select Case Compte
            Case "57" 'Caixa
                'Aqui afegim el cash disponible de la polissa
                Me.Linies(Linia).valors.saldos(Periode) = PlaTresoreria.Linies("L28").valors.saldos(Periode)
        End Select
    End Sub

    ''' <summary>
    ''' These accounts are not carried forward from the previous period, because GetSaldoCompte
    ''' works out their balance for each period.
    ''' </summary>
    Private Sub clsBalanc_BeforeArrossegaSaldoCompte(ByVal Compte As String, ByRef Cancel As Boolean) Handles Me.BeforeArrossegaSaldoCompte
        Select Case Compte
            Case "129" 'Resultat
                Cancel = True
            Case "120" 'Resultats
                Cancel = True
            Case "476", "477", "475", "470"
                Cancel = True
            Case "280", "281"
                Cancel = True
            Case "520" 'Curt IVA
                Cancel = True
            Case "521" 'Llarg IVA
                Cancel = True
            Case "430"
                Cancel = True
            Case "400", "41"
                Cancel = True
            Case "5105"
                'Prestecs de la polissa 
                Cancel = True
        End Select
    End Sub

    Private Sub clsBalanc_GetSaldoCompte(ByVal Compte As String, ByVal Periode As Integer, ByRef Saldo As Decimal) Handles Me.GetSaldoCompte
        Dim mTmpSaldoLlarg As Decimal
        Dim mP As Integer

        Select Case Compte
            Case "120" 'Resultats Acumulats (Pèrdues o guanys)
                ' From period 13 on, the PiG L28 result of periods 12 to Periode-1 is added. For
                ' example, period 14 adds periods 12 and 13. A positive total moves to line L34
                ' and the account is left at zero.
                If Periode > 12 Then
                    For mP = 12 To Periode - 1
                        'Necessito el resultant deel periode anterir calculat amb la seves amortitzacions
                        Saldo += PiG.Linies("L28").Valors.Saldos(mP)
                    Next
                    If Saldo > 0 Then
                        'PerdiudeM anteriors es transforma en un compte de balanç
                        Me.Linies("L34").valors.saldos(Periode) = Saldo
                        Saldo = 0
                    End If
                End If
            Case "129" 'Resultat donar tunrn a zero
                If Periode >= 12 Then
                    Saldo = PiG.Linies("L28").Valors.Saldos(Periode)
                End If
            Case "475"
                'Sumat amb l'IVA disposat de prestec de la poslissa
                'Es modifica i es suma el saldo de IVA de la pÒlissa
                If Periode >= 12 Then 'Más o igual a desembre
                    'Localitza desembre
                    If Periode = 12 Then
                        'Saldo = Saldo + Creditors per IVA (Des)
                        Saldo += PiG.Linies("L29").Valors.Saldos(Periode) + (mSaldo475(Periode) - PlaTresoreria.Linies("L18").valors.saldos(Periode))
                    Else
                        'Saldo = Iva de la P. anterior + IvaToT de la P.
                        Saldo += PiG.Linies("L29").Valors.Saldos(Periode) + mSaldo475(Periode)
                    End If
                End If
            Case "470"
                'Deduim l'IVA pendent que heretat per la polissa
                'Es modifica i es suma el saldo de IVA de la pÒlissa
                Saldo -= mSaldo470(Periode)
            Case "520"
                ' Periode must be below the last period because the next period is read. The drop
                ' in L49 moves to this short-term line. For example, with 100 now and 70 next, 30
                ' moves and L49 keeps 70.
                If Periode >= 12 And Periode < UBound(gPeriodes) Then
                    mTmpSaldoLlarg = Me.Linies("L49").Valors.Saldos(Periode) - Me.Linies("L49").Valors.Saldos(Periode + 1)
                    Me.Linies("L49").Valors.Saldos(Periode) -= mTmpSaldoLlarg
                    Saldo = mTmpSaldoLlarg
                End If
            Case "521"
                If Periode >= 12 And Periode < UBound(gPeriodes) Then
                    mTmpSaldoLlarg = Me.Linies("L51").Valors.Saldos(Periode) - Me.Linies("L51").Valors.Saldos(Periode + 1)
                    Me.Linies("L51").Valors.Saldos(Periode) -= mTmpSaldoLlarg
                    Saldo = mTmpSaldoLlarg
                End If
            Case "5105"
                If Periode = 12 Then
                    'Aquesta cas nomes es cumpleix al Desembre
                    Saldo = PlaTresoreria.Linies("L31").valors.saldos(Periode) + PlaTresoreria.Linies("L32").valors.saldos(Periode)
                End If

        End Select
    End Sub

    Private Sub CalculaIVA()
        Dim mIva470 As Decimal
        Dim mIva477 As Decimal
        Dim mTmpS470 As Decimal
        Dim mTmpS477 As Decimal
        Dim mTmpIVA As Decimal
        Dim mP As Integer
        Try
            ' Both arrays are reset on every run so no value from an earlier evaluation survives.
            For mP = 12 To UBound(gPeriodes)
                mSaldo470(mP) = 0
                mSaldo475(mP) = 0
            Next

            For mP = 12 To UBound(gPeriodes)
                If mP = 12 Then 'desembre
                    mIva477 = SaldoCompte("477", mP, 9) * (-1)
                    mIva470 = SaldoCompte("472", mP, 9)
                    mTmpS477 = (SaldoCompte("477", mP, 0) * (-1)) - mTmpS477
                    mTmpS470 = SaldoCompte("472", mP, 0) - mTmpS470
                Else
                    mTmpS477 = SaldoCompte("477", mP, 0) * (-1)
                    mTmpS470 = SaldoCompte("472", mP, 0)
                End If
                ' Net VAT is output VAT (477, sign flipped) minus input VAT (472). For example,
                ' 500 - 300 = 200.
                mTmpIVA = mTmpS477 - mTmpS470
                ' Only a negative remainder in mSaldo470 carries into the next period. For
                ' example, 200 - 50 gives 150 in mSaldo475.
                If mP > 12 Then mTmpIVA += mSaldo470(mP - 1)
                ' At most one of the two arrays is set per period; an exact zero goes to
                ' mSaldo470.
                If mTmpIVA > 0 Then
                    mSaldo475(mP) = mTmpIVA
                Else
                    mSaldo470(mP) = mTmpIVA
                End If
            Next
        Catch ex As Exception
            ErrorControl(ex)
        Finally

        End Try
    End Sub

End Class
