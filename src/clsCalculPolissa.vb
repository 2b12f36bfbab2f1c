''' <summary>
''' Works out, for one period, how much of the credit line is drawn and available, its cost and the
''' corporate tax. The results are left in the OUT_ fields, rounded to two decimals.
''' </summary>
Public Class clsCalculPolissa
    Private Ingressos As Decimal 'Compte 7
    Private Despeses As Decimal 'Compte 6 sense antics despeses d'IVA. Si n'hi ha
    Private Resultat As Decimal 'Despeses - Ingressos
    Public Caixa As Decimal 'Cash positiu generat per l'empresa operativa
    Public PeriodeCalcul As Integer
    Public DisposatAnterior As Decimal

    Public DespesesAdicionals As Decimal 'Dietes, etc
    Private PolissaImport As Decimal
    Private PolissaPorcDisposat As Decimal
    Private PolissaPorcDisponible As Decimal

    Public OUT_Disposat As Decimal
    Public OUT_Disponible As Decimal
    Public OUT_DespesaTotal As Decimal
    Public OUT_DespesaPolissa As Decimal
    Public OUT_ImpostSocietats As Decimal

    Public Sub Calcula()
        'Aquesta rutina ha de deixar la propietat Out.Disponible
        Dim mTmpDispTotal As Decimal
        Dim mTmpDispP As Decimal
        Dim mTmpDespesesTotal As Decimal
        Dim mTmpImpost As Decimal
        Dim mPorcImpostSocietats As Decimal

        ' With no resource of Tipus 5 nothing is computed and the OUT_ fields are not written.
        If Not CarregaPolissa() Then Exit Sub

        ' For period 12 or earlier, Ingressos and Despeses keep the values they held on this
        ' instance.
        If PeriodeCalcul > 12 Then
            ' Income accounts carry a credit sign, so the sign is flipped to make it positive.
            Ingressos = SaldoCompte("7", PeriodeCalcul) * (-1)
            Despeses = SaldoCompte("6", PeriodeCalcul) + DespesesAdicionals
        End If

        If DisposatAnterior < PolissaImport Or Caixa > 0 Then
            'Ha pogut disposar
            Resultat = Ingressos - Despeses
            ' A negative result ends here and no OUT_ field is written.
            If Resultat < 0 Then Exit Sub 'Vol dir que no s'ha disposat i hi ha restaments

            'Si hi ha impost de Socitats
            'Mes endevant sera publicar el paramager de % sobre resultats
            If PeriodeCalcul + 1 < 13 Then
                mPorcImpostSocietats = 0
            Else
                mPorcImpostSocietats = gEmpresa.GetImpostSocietats(Resultat) / 100
            End If


            mTmpDispP = ((Resultat * mPorcImpostSocietats) - PolissaPorcDisponible * mPorcImpostSocietats * PolissaImport - Caixa) / (1 + (PolissaPorcDisposat * mPorcImpostSocietats) - (PolissaPorcDisponible * mPorcImpostSocietats))

            ' A negative draw reduces the earlier drawn amount but never below zero.
            If mTmpDispP < 0 Then
                'Es el producte del Disposat sense manar. Hem de afegir l'actual Disposat de la polissa
                mTmpDispP += DisposatAnterior
                If mTmpDispP < 0 Then mTmpDispP = 0
            Else
                mTmpDispP = mTmpDispP + DisposatAnterior
            End If

            ' The drawn amount never exceeds the credit limit.
            If PolissaImport - mTmpDispP < 0 Then mTmpDispP = PolissaImport
        Else
            'No ha pogut disposar 
            mTmpDispP = DisposatAnterior
        End If
        mTmpDispTotal = PolissaImport - mTmpDispP

        'Las despesas en un perìode i amb independència de la via de financiació
        mTmpDespesesTotal = Despeses + (mTmpDispP * PolissaPorcDisposat) + (mTmpDispTotal * PolissaPorcDisponible)

        'Calculem l'impost de societats
        'Els Ingresos (Rev.) = Les despeses (Desp.) + Amortitzacions (Amert.) + Impost (Impost.) + Resultant (Resul.)
        'Ó
        'Els Ingresos (Rev.) = Les despeses (Desp.) + Financiació (Finan.) + Impost (Impost.) + Resultant (Resul.)
        'Ó
        'Impost = (Ingresos (Rev.) - Despeses - Financiació) * PorcentatgeImpost 
        mTmpImpost = ((Ingressos - mTmpDespesesTotal) * mPorcImpostSocietats)

        If mTmpImpost < 0 Then
            'No hi ha pots disposar
            mTmpImpost = 0
        End If

        OUT_Disposat = Math.Round(mTmpDispP, 2)
        OUT_Disponible = Math.Round(mTmpDispTotal, 2)
        OUT_DespesaTotal = Math.Round(mTmpDespesesTotal, 2)
        OUT_DespesaPolissa = Math.Round(mTmpDespesesTotal - Despeses, 2)
        OUT_ImpostSocietats = Math.Round(mTmpImpost, 2)

    End Sub

    Private Function SaldoCompte(ByVal Compte As String, ByVal Periode As String) As Decimal
        Dim mApuntsCompte As Collection
        Dim mTmpApuntCompte As System.Xml.XmlElement
        Dim mTmpImport As Decimal
        Dim mTmpDH As Decimal

        Try
            mApuntsCompte = gEmpresa.GetApuntsCompte(Compte)
            If mApuntsCompte.Count > 0 Then
                For Each mTmpApuntCompte In mApuntsCompte
                    mTmpDH = 0
                    mTmpImport = mTmpApuntCompte.ChildNodes(Periode).InnerText
                    ' Signe 0 adds the period value; any other sign subtracts it. With no entries
                    ' the result is 0.
                    If CDbl(mTmpApuntCompte.Attributes("Signe").Value) = Signe.Deure Then mTmpDH = mTmpImport Else mTmpDH = mTmpImport * (-1)
                    'Efecte suma, agregue un nou moviment al saldos del Periode
                    SaldoCompte += mTmpDH
                Next
                Exit Function
            End If
            'Aquí arribem quan ho nums compte o no hi ha saldos
            SaldoCompte = 0
        Catch ex As Exception
            ErrorControl(ex)
        Finally
            mApuntsCompte = Nothing
            mTmpApuntCompte = Nothing
        End Try
    End Function

    Private Function CarregaPolissa() As Boolean
        Dim mTmpPolissa As System.Xml.XmlElement
        Try
            ' Only the first sibling with Tipus 5 is used. The percentages are stored as
            ' fractions, so 5 becomes 0.05.
            mTmpPolissa = gEmpresa.RecursosFinancers.FirstChild
            Do While Not mTmpPolissa Is Nothing
                If CDbl(mTmpPolissa.Attributes("Tipus").Value) = 5 Then
                    PolissaImport = CDec(mTmpPolissa.Attributes("PolissaValor").Value)
                    PolissaPorcDisposat = CDbl(mTmpPolissa.Attributes("PolissaPorcDisposat").Value) / 100
                    PolissaPorcDisponible = CDbl(mTmpPolissa.Attributes("PolissaPorcDisponible").Value) / 100
                    Return True
                End If
                mTmpPolissa = mTmpPolissa.NextSibling
            Loop
        Catch ex As Exception
            ErrorControl(ex)
        Finally
            mTmpPolissa = Nothing
        End Try
    End Function


End Class
