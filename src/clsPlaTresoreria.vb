Public Class clsPlaTresoreria
    Inherits clsInforme


    Public Sub New(ByVal XML As String)
        ' call the base constructor
        MyBase.New(XML, "PlaTresoreria")

        Me.Arrossega = True
    End Sub

    Public Sub Evalua()

        MyBase.Evalua()

        CalculaPolissa()

    End Sub

    Private Sub clsPlaTresoreria_GetSaldoLinia(ByVal Linia As String, ByVal Periode As Integer, ByRef Saldo As Decimal) Handles MyBase.GetSaldoLinia
        ' Obtenim els saldos de DBCSA que no es poden treure d'un informe 
        Dim lPeriode As Integer

        ' Mid from position 2 drops the first character, so "L18" matches "18". A line with no
        ' branch here, "17" included, leaves Saldo as passed in.
        If Mid(Linia, 2) = "2" Then
            Saldo = GetTresoreria(Periode, TipusValor.VendaCobrament)

        ElseIf Mid(Linia, 2) = "3" Then ' Cobrament Clients - VN  
            Saldo = GetTresoreria(Periode, TipusValor.RecFinCobrament, 0)

        ElseIf Mid(Linia, 2) = "4" Then ' Cobrament Clients - VI
            Saldo = GetTresoreria(Periode, TipusValor.RecFinCobrament, 3)

        ElseIf Mid(Linia, 2) = "5" Then ' Cobrament Clients - Obres
            Saldo = GetTresoreria(Periode, TipusValor.RecFinCobrament, 2)

        ElseIf Mid(Linia, 2) = "6" Then ' Cobrament Clients - Financers
            Saldo = GetTresoreria(Periode, TipusValor.RecFinCobrament, 1)

        ElseIf Mid(Linia, 2) = "7" Then
            Saldo = GetTresoreria(Periode, TipusValor.RecFinCobrament, 4)
        ElseIf Mid(Linia, 2) = "11" Then
            Saldo = GetTresoreria(Periode, TipusValor.CompraPagament)

        ElseIf Mid(Linia, 2) = "12" Then
            Saldo = GetTresoreria(Periode, TipusValor.RecHumPagament) - GetTresoreria(Periode, TipusValor.RecHumPagamentSeguretatSocial)

        ElseIf Mid(Linia, 2) = "13" Then
            Saldo = GetTresoreria(Periode, TipusValor.RecHumPagamentSeguretatSocial)

        ElseIf Mid(Linia, 2) = "14" Then
            Saldo = GetTresoreria(Periode, TipusValor.AltraPagament, 2)

        ElseIf Mid(Linia, 2) = "15" Then
            Saldo = GetTresoreria(Periode, TipusValor.AltraPagament, 4)

        ElseIf Mid(Linia, 2) = "16" Then
            ' Subtypes 5 and above plus subtype 0. XPath compares >= as numbers, not text.
            Saldo = GetTresoreria(Periode, TipusValor.AltraPagament, 5, ">=")
            Saldo += GetTresoreria(Periode, TipusValor.AltraPagament, 0)

        ElseIf Mid(Linia, 2) = "17" Then
            ' Impostos Sociedades Real

        ElseIf Mid(Linia, 2) = "18" Then
            ' Period 12 holds the year total of L18 over periods 0 to 11, not a VAT settlement.
            If Periode = 12 Then
                Saldo = 0
                For lPeriode = 0 To 11
                    Saldo += Linies("L18").valors.saldos(lPeriode)
                Next
            Else
                Saldo = GetPagamentIVA(Periode)
            End If

        ElseIf Mid(Linia, 2) = "19" Then
            Saldo = GetTresoreria(Periode, TipusValor.RecFinPagament, 3)

        ElseIf Mid(Linia, 2) = "20" Then
            Saldo = GetTresoreria(Periode, TipusValor.RecFinPagament, 2)

        ElseIf Mid(Linia, 2) = "21" Then
            Saldo = GetTresoreria(Periode, TipusValor.InvPagament)

        ElseIf Mid(Linia, 2) = "22" Then
            Saldo = GetTresoreria(Periode, TipusValor.RecFinPagament, 4)

        ElseIf Mid(Linia, 2) = "28" Then ' Saldo 
            Saldo = CalculaSaldo(Periode)

        End If

    End Sub

    ''' <summary>
    ''' Adds the value at child index Periode of every matching Saldo node. If an error occurs, the
    ''' sum reached so far is still returned, since Finally sets the result.
    ''' </summary>
    Private Function GetTresoreria(ByVal Periode As Integer, ByVal Tipus As TipusValor, Optional ByVal SubType As Integer = -1, Optional ByVal SubTypeOperator As String = "=") As Decimal
        Dim Saldo As Decimal, Node As Xml.XmlElement, llista As Xml.XmlNodeList

        Try

            If SubType = -1 Then
                llista = gEmpresa.Saldos.SelectNodes("Saldo[@TipusValor='" & Tipus & "']")
            Else
                llista = gEmpresa.Saldos.SelectNodes("Saldo[@TipusValor='" & Tipus & "']" &
                                            "[@SubTipus" & SubTypeOperator & "'" & SubType & "']")
            End If

            For Each Node In llista
                Saldo += CDec(Node.ChildNodes(Periode).InnerText)
            Next

        Catch ex As Exception
            ErrorControl(ex)
        Finally
            llista = Nothing
            Node = Nothing
            GetTresoreria = Saldo
        End Try

    End Function

    Private Function CalculaSaldo(ByVal Periode As Integer) As Decimal
        Dim Saldo As Decimal

        Try
            ' Movement of the period: L8 - L24 + L27 - L26.
            Saldo = Linies("L8").valors.saldos(Periode) - Linies("L24").valors.saldos(Periode) + Linies("L27").valors.saldos(Periode) - Linies("L26").valors.saldos(Periode)

            ' Running balance: if period 3 moves 100 and L28 of period 2 is 50, L28 of period 3 is
            ' 150. Period 12 takes the period 11 balance instead of adding to it.
            Select Case Periode
                Case 0
                    ' No cal res calculat ja 
                Case 12
                    ' si estem calculant dades finals agafem saldo final no l'anterior
                    Saldo = Linies("L28").valors.saldos(11)
                Case Else
                    ' en la resta de casos acumulem
                    Saldo += Linies("L28").valors.saldos(Periode - 1)
            End Select
        Catch ex As Exception
            ErrorControl(ex)
        Finally
            CalculaSaldo = Saldo
        End Try

    End Function

    ' Donat un periode retornem la suma dels saldos de ja sigui IVA soportado o repercutit
    ' del periode fins l'actualitat. Si ja hi ha esta declarat no es tindrà en compte
    Private Function GetPagamentIVA(ByVal Periode As Integer, Optional ByVal Net As Boolean = False) As Decimal
        Dim Dada As Decimal, PeriodeIni As Integer, Periodefi As Integer, Anterior As Integer
        Dim lPeriode As Integer
        Dim Node As Xml.XmlElement


        Try


            ' Quarterly settlements: 3, 6 and 9 pay the three periods before them, and 13 pays 9
            ' to 11. From 14 to 17 each pays only the period before it. Any other period returns
            ' 0. Anterior is the settlement before, whose credit is deducted here.
            Select Case Periode
                Case 3
                    PeriodeIni = 0
                    Periodefi = 2
                Case 6
                    PeriodeIni = 3
                    Periodefi = 5
                    Anterior = 3
                Case 9
                    PeriodeIni = 6
                    Periodefi = 8
                    Anterior = 6
                Case 12
                    PeriodeIni = 0
                    Periodefi = 8
                Case 13
                    PeriodeIni = 9
                    Periodefi = 11
                    Anterior = 9
                Case 14
                    PeriodeIni = 13
                    Periodefi = 13
                    Anterior = 13
                Case 15
                    PeriodeIni = 14
                    Periodefi = 14
                    Anterior = 14
                Case 16
                    PeriodeIni = 15
                    Periodefi = 15
                    Anterior = 15
                Case 17
                    PeriodeIni = 16
                    Periodefi = 16
                    Anterior = 16
                Case Else
                    Exit Function
            End Select

            Node = gEmpresa.Saldos.FirstChild
            Do Until Node Is Nothing
                If Node.Attributes("Compte").Value = "477" Then
                    For lPeriode = PeriodeIni To Periodefi
                        Dada += Node.ChildNodes(lPeriode).InnerText
                    Next
                End If
                Node = Node.NextSibling
            Loop

            Node = gEmpresa.Saldos.FirstChild
            Do Until Node Is Nothing
                If Node.Attributes("Compte").Value = "472" Then
                    For lPeriode = PeriodeIni To Periodefi
                        Dada -= Node.ChildNodes(lPeriode).InnerText
                    Next
                End If
                Node = Node.NextSibling
            Loop

            ' Net VAT is 477 minus 472, less the credit left by the settlement before. A credit
            ' pays 0 and is carried to the next settlement; Net returns it unpaid.
            If Anterior > 0 Then Dada += Math.Min(0, GetPagamentIVA(Anterior, True))
            If Dada < 0 And Not Net Then Dada = 0

        Catch ex As Exception
            ErrorControl(ex)
        Finally
            Node = Nothing
        End Try

        Return Dada

    End Function


    Private Sub CalculaPolissa()
        Dim Dada As Decimal, mEstudi As clsCalculPolissa


        ' The credit line is worked out period by period, because each period reads the drawn
        ' amount and balance left by the one before.
        For Periode = 0 To gPeriodes.Length - 1
            mEstudi = New clsCalculPolissa
            With mEstudi

                If Periode = 12 Then
                    ' Dada is the sum of the costs of periods 0 to 10. Each cost was booked in L17
                    ' of the next period, so this equals L17 of periods 1 to 11.
                    Linies("L17").valors.saldos(Periode) = Dada
                    ' despesa passem la del 11 tb a aquest
                    Linies("L27").valors.saldos(Periode) = Linies("L31").valors.saldos(Periode - 1)
                    ' disposat tb es surt
                    Linies("L30").valors.saldos(Periode) = Linies("L30").valors.saldos(Periode - 1)
                    Linies("L31").valors.saldos(Periode) = Linies("L31").valors.saldos(Periode - 1)
                    ' reste es posa a total poliza
                    Linies("L32").valors.saldos(Periode) = Linies("L32").valors.saldos(Periode - 1)
                ElseIf Periode > 12 Then
                    ' com que en el final Segon actuem diferent passem resta calcul desp imp ant
                    Dada = SaldoCompte("7", Periode - 1, 0) * -1 - SaldoCompte("6", Periode - 1, 0) - Linies("L17").valors.saldos(Periode - 1) - Linies("L32").valors.saldos(Periode - 1)

                    ' comprovem que el resultat > 0
                    If Dada > 0 Then
                        Dada = (Dada * gEmpresa.GetImpostSocietats(Dada)) / 100
                    Else
                        Dada = 0
                    End If

                    Linies("L23").valors.saldos(Periode) = Dada
                    If Periode = 13 Then
                        ' si estem en primer caldra canviar el calcul despeses
                        Linies("L26").valors.saldos(Periode) = Linies("L27").valors.saldos(Periode - 1) + Linies("L32").valors.saldos(Periode - 1)
                    End If
                Else
                    .Caixa = Linies("L28").valors.saldos(Periode)
                    If Periode <> 0 Then
                        .DisposatAnterior = Linies("L31").valors.saldos(Periode - 1)
                    End If

                    .PeriodeCalcul = Periode
                    .Calcula()

                    If Periode <> 0 Then
                        ' L27 is the change in the drawn amount. Period 0 has no earlier amount,
                        ' so it takes the full drawn amount.
                        Linies("L27").valors.saldos(Periode) = .OUT_Disposat - Linies("L31").valors.saldos(Periode - 1)
                    Else
                        ' Posem el saldo total
                        Linies("L27").valors.saldos(Periode) = .OUT_Disposat
                    End If

                    Linies("L30").valors.saldos(Periode) = .OUT_Disponible
                    Linies("L31").valors.saldos(Periode) = .OUT_Disposat
                    Linies("L32").valors.saldos(Periode) = .OUT_DespesaPolissa
                    If Periode <> gPeriodes.Length - 1 Then
                        ' Cost is charged one period late, in L17 of the next period. The last
                        ' period has no next one to receive it.
                        Linies("L17").valors.saldos(Periode + 1) = .OUT_DespesaPolissa
                    End If

                    If Periode > 12 Then
                        ' si Es un periode posterior al segon som societats solo IN_DespesaFiscal
                        Linies("L23").valors.saldos(Periode) = .OUT_ImpostSocietats
                    End If

                    If Periode < 11 Then Dada += .OUT_DespesaPolissa

                End If
            End With
            mEstudi = Nothing

            ' Actualitza les dades de les línies que les han de rebra
            RecalculaLinia("L24")
            RecalculaLinia("L28")
        Next

    End Sub

End Class
