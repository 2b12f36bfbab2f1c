Option Strict Off
Option Explicit On

''' <summary>
''' Computes a report of financial ratios, where each line's value for a period comes from the
''' saldos of lines in two other reports, PiG and Balanc, and in two cases from lines of Ratis. The
''' constructor passes the caller's XML and the name "Ratis" to clsInforme, then switches Arrossega
''' off. Evalua brings PiG and Balanc up to date before running the base evaluation. A single event
''' handler fills each requested saldo by line code and rounds it to two decimals. A zero divisor
''' leaves the incoming saldo untouched, except in case 45, which writes 0.
''' </summary>
Public Class clsRatis
    Inherits clsInforme

    Public Sub New(ByVal XML As String)
        MyBase.New(XML, "Ratis")
        ' This assignment runs after MyBase.New has returned, so it replaces any value the base
        ' constructor gave Arrossega.
        Arrossega = False
    End Sub

    ''' <summary>
    ''' PiG and Balanc are refreshed first because every ratio reads their saldos. Shadows hides the
    ''' base method rather than overriding it, so a call made through a clsInforme reference skips
    ''' this refresh.
    ''' </summary>
    Public Shadows Sub Evalua()
        ' Each report is re-evaluated only when its CalRecalcular flag is True; otherwise its
        ' existing saldos are used as they stand.
        If PiG.CalRecalcular Then
            PiG.Evalua()
        End If
        If Balanc.CalRecalcular Then
            Balanc.Evalua()
        End If
        MyBase.Evalua()
    End Sub

    ''' <summary>
    ''' One handler serves both the plain and the consolidated events. Mid(Linia, 2) drops the first
    ''' character, so "L10" selects case "10". Lines with no case, and cases whose divisor is zero,
    ''' leave the incoming Saldo as it was.
    ''' </summary>
    Private Sub clsRatis_GetSaldoLinia(ByVal Linia As String, ByVal Periode As Integer, ByRef Saldo As Decimal) Handles MyBase.GetSaldoLiniaConsolidat, MyBase.GetSaldoLinia
        ' Saldo arrives ByRef, so the value it holds when the handler ends is what the raiser of
        ' the event receives. A Linia shorter than two characters yields an empty string, which
        ' matches no case, so only the final rounding touches Saldo.
        Select Case Mid(Linia, 2)
            Case "1"
                ' Periods 0 and 12 are forced to 0 rather than computed. Any other period is
                ' compared with Periode - 1, so period 1 is measured against period 0.
                If Periode = 0 Or Periode = 12 Then
                    Saldo = 0       ' per no definir l'interpolació
                Else
                    ' This reads the previous period, and the check avoids dividing by a zero
                    ' prior value. Example: 100 to 120 gives 20.
                    If PiG.Linies("L1").valors("saldos", Periode - 1) <> 0 Then
                        ' The change is divided by the earlier value and scaled by 100, so the
                        ' result is a percentage; a fall from 200 to 150 gives -25.
                        Saldo = (PiG.Linies("L1").valors("saldos", Periode) - PiG.Linies("L1").valors("saldos", Periode - 1)) * 100 / PiG.Linies("L1").valors("saldos", Periode - 1)
                    End If
                End If

            Case "4"
                ' The divisor is L6 with its sign flipped.
                If PiG.Linies("L6").valors("saldos", Periode) <> 0 Then
                    ' Example: L1 at 100, L2 at 40, L3 at 10 and the other numerator lines at 0
                    ' give a numerator of 50; with L6 at -25 the divisor becomes 25 and Saldo is
                    ' 2. A positive L6 makes the result negative.
                    Saldo = (PiG.Linies("L1").valors("saldos", Periode) + _
                            PiG.Linies("L5").valors("saldos", Periode) - _
                            PiG.Linies("L2").valors("saldos", Periode) - _
                            PiG.Linies("L3").valors("saldos", Periode) + _
                            PiG.Linies("L4").valors("saldos", Periode) + _
                            PiG.Linies("L7").valors("saldos", Periode)) / _
                            (PiG.Linies("L6").valors("saldos", Periode) * -1)
                End If

            Case "7"
                ' Only subtraction is involved, so this case sets Saldo for every period without a
                ' zero check.
                Saldo = PiG.Linies("L14").valors("saldos", Periode) - _
                        PiG.Linies("L8").valors("saldos", Periode) - _
                        PiG.Linies("L10").valors("saldos", Periode)

            Case "10"
                ' The denominator sums ten Balanc lines, L58, L59, L61 to L63, L65 and L67 to L70,
                ' and skips L60, L64 and L66. Cases 16 and 19 repeat this same sum.
                Dim den As Decimal = Balanc.Linies("L58").valors("saldos", Periode) + _
                                     Balanc.Linies("L59").valors("saldos", Periode) + _
                                     Balanc.Linies("L61").valors("saldos", Periode) + _
                                     Balanc.Linies("L62").valors("saldos", Periode) + _
                                     Balanc.Linies("L63").valors("saldos", Periode) + _
                                     Balanc.Linies("L65").valors("saldos", Periode) + _
                                     Balanc.Linies("L67").valors("saldos", Periode) + _
                                     Balanc.Linies("L68").valors("saldos", Periode) + _
                                     Balanc.Linies("L69").valors("saldos", Periode) + _
                                     Balanc.Linies("L70").valors("saldos", Periode)

                If den <> 0 Then
                    ' The numerator sums nine lines, L12, L13 and L15 to L21, and skips L14. It is
                    ' built only once the divisor is known to be nonzero.
                    Dim num As Decimal = Balanc.Linies("L12").valors("saldos", Periode) + _
                                         Balanc.Linies("L13").valors("saldos", Periode) + _
                                         Balanc.Linies("L15").valors("saldos", Periode) + _
                                         Balanc.Linies("L16").valors("saldos", Periode) + _
                                         Balanc.Linies("L17").valors("saldos", Periode) + _
                                         Balanc.Linies("L18").valors("saldos", Periode) + _
                                         Balanc.Linies("L19").valors("saldos", Periode) + _
                                         Balanc.Linies("L20").valors("saldos", Periode) + _
                                         Balanc.Linies("L21").valors("saldos", Periode)
                    ' Example: 150 / 100 = 1.5.
                    Saldo = num / den
                End If

            Case "13"
                ' This divisor is the case 10 denominator without L58, L59, L69 and L70. The
                ' numerator keeps only L19 and L21 from the case 10 numerator.
                Dim den As Decimal = Balanc.Linies("L61").valors("saldos", Periode) + _
                                     Balanc.Linies("L62").valors("saldos", Periode) + _
                                     Balanc.Linies("L63").valors("saldos", Periode) + _
                                     Balanc.Linies("L65").valors("saldos", Periode) + _
                                     Balanc.Linies("L67").valors("saldos", Periode) + _
                                     Balanc.Linies("L68").valors("saldos", Periode)
                If den <> 0 Then
                    Dim num As Decimal = Balanc.Linies("L19").valors("saldos", Periode) + _
                    Balanc.Linies("L21").valors("saldos", Periode)
                    Saldo = num / den
                End If

            Case "16"
                Dim den As Decimal = Balanc.Linies("L58").valors("saldos", Periode) + _
                                     Balanc.Linies("L59").valors("saldos", Periode) + _
                                     Balanc.Linies("L61").valors("saldos", Periode) + _
                                     Balanc.Linies("L62").valors("saldos", Periode) + _
                                     Balanc.Linies("L63").valors("saldos", Periode) + _
                                     Balanc.Linies("L65").valors("saldos", Periode) + _
                                     Balanc.Linies("L67").valors("saldos", Periode) + _
                                     Balanc.Linies("L68").valors("saldos", Periode) + _
                                     Balanc.Linies("L69").valors("saldos", Periode) + _
                                     Balanc.Linies("L70").valors("saldos", Periode)

                ' These are the same two sums as case 10, taken as a difference, so no zero check
                ' is needed.
                Dim num As Decimal = Balanc.Linies("L12").valors("saldos", Periode) + _
                                     Balanc.Linies("L13").valors("saldos", Periode) + _
                                     Balanc.Linies("L15").valors("saldos", Periode) + _
                                     Balanc.Linies("L16").valors("saldos", Periode) + _
                                     Balanc.Linies("L17").valors("saldos", Periode) + _
                                     Balanc.Linies("L18").valors("saldos", Periode) + _
                                     Balanc.Linies("L19").valors("saldos", Periode) + _
                                     Balanc.Linies("L20").valors("saldos", Periode) + _
                                     Balanc.Linies("L21").valors("saldos", Periode)
                ' Example: a numerator of 150 and a denominator of 100 give 50. The result turns
                ' negative whenever the denominator is the larger sum.
                Saldo = num - den

            Case "19"
                Dim num As Decimal = Balanc.Linies("L12").valors("saldos", Periode) + _
                                     Balanc.Linies("L13").valors("saldos", Periode) + _
                                     Balanc.Linies("L15").valors("saldos", Periode) + _
                                     Balanc.Linies("L16").valors("saldos", Periode) + _
                                     Balanc.Linies("L17").valors("saldos", Periode) + _
                                     Balanc.Linies("L18").valors("saldos", Periode) + _
                                     Balanc.Linies("L19").valors("saldos", Periode) + _
                                     Balanc.Linies("L20").valors("saldos", Periode) + _
                                     Balanc.Linies("L21").valors("saldos", Periode)

                ' Tracing the formula below: num 150, L19 20, L21 10, den 100 and L59 5 give 150 -
                ' 20 - 10 - (100 - 5) = 25.
                Dim den As Decimal = Balanc.Linies("L58").valors("saldos", Periode) + _
                                     Balanc.Linies("L59").valors("saldos", Periode) + _
                                     Balanc.Linies("L61").valors("saldos", Periode) + _
                                     Balanc.Linies("L62").valors("saldos", Periode) + _
                                     Balanc.Linies("L63").valors("saldos", Periode) + _
                                     Balanc.Linies("L65").valors("saldos", Periode) + _
                                     Balanc.Linies("L67").valors("saldos", Periode) + _
                                     Balanc.Linies("L68").valors("saldos", Periode) + _
                                     Balanc.Linies("L69").valors("saldos", Periode) + _
                                     Balanc.Linies("L70").valors("saldos", Periode)

                ' These are the same sums as case 16, with L19 and L21 taken out of the numerator
                ' and L59 out of the denominator. L19 and L21 are exactly the numerator of case
                ' 13.
                Saldo = num - Balanc.Linies("L19").valors("saldos", Periode) - Balanc.Linies("L21").valors("saldos", Periode) - (den - Balanc.Linies("L59").valors("saldos", Periode))

            Case "24"
                Dim den As Decimal = PiG.Linies("L1").valors("saldos", Periode)
                ' This reads line L16 of Ratis rather than recomputing it, so the result depends
                ' on what that line holds when this case runs. The division comes before the
                ' multiplication: L16 at 30 and L1 at 360 give a value just under 30, which the
                ' final rounding turns into 30.00.
                If den <> 0 Then Saldo = Ratis.Linies("L16").valors("saldos", Periode) / den * 360
            Case "25"
                Dim den As Decimal = PiG.Linies("L1").valors("saldos", Periode)
                ' This has the same shape as case 24, with line L19 of Ratis over PiG's L1.
                If den <> 0 Then Saldo = Ratis.Linies("L19").valors("saldos", Periode) / den * 360
            Case "27"
                ' num starts at zero, the Decimal default, and the loop adds 25 lines into it.
                Dim num As Decimal
                Dim den As Decimal = Balanc.Linies("L71").valors("saldos", Periode)
                If den <> 0 Then
                    ' L46 to L70 inclusive over L71, as a percentage.
                    For i As Integer = 46 To 70
                        num += Balanc.Linies("L" & i).valors("saldos", Periode)
                    Next
                    Saldo = num / den * 100
                End If

            Case "30"
                ' The divisor adds four PiG lines, while the numerator adds twenty Balanc lines:
                ' eight from L48 to L55, eleven from L60 to L70, and L58.
                Dim den As Decimal = PiG.Linies("L1").valors("saldos", Periode) + _
                                     PiG.Linies("L8").valors("saldos", Periode) + _
                                     PiG.Linies("L10").valors("saldos", Periode) + _
                                     PiG.Linies("L18").valors("saldos", Periode)

                If den <> 0 Then
                    Dim num As Decimal
                    ' L56, L57 and L59 are not summed here.
                    For i As Integer = 48 To 55 ' Exigible a curt termini
                        num += Balanc.Linies("L" & i).valors("saldos", Periode)
                    Next
                    For i As Integer = 60 To 70   ' Exigible a llarg termini
                        num += Balanc.Linies("L" & i).valors("saldos", Periode)
                    Next
                    num += Balanc.Linies("L58").valors("saldos", Periode)   ' provisions per a riscos i despeses
                    Saldo = num / den

                End If

            Case "33"
                Dim den As Decimal
                ' The divisor sums the 17 lines L28 to L44. The zero check comes only after both
                ' sums are built, so the numerator is read even when it goes unused.
                For i As Integer = 28 To 44
                    den += Balanc.Linies("L" & i).valors("saldos", Periode)
                Next
                Dim num As Decimal = Balanc.Linies("L23").valors("saldos", Periode)
                If den <> 0 Then
                    Saldo = num / den * 100
                End If

            Case "36"
                ' Cases 36 and 39 share Balanc's L23 as the divisor and differ only in the PiG
                ' line above it, L28 or L14. Example: L28 at 15 over L23 at 300 gives 5.
                If Balanc.Linies("L23").valors("saldos", Periode) <> 0 Then
                    Saldo = (PiG.Linies("L28").valors("saldos", Periode) / Balanc.Linies("L23").valors("saldos", Periode)) * 100
                End If

            Case "39"
                If Balanc.Linies("L23").valors("saldos", Periode) <> 0 Then
                    Saldo = (PiG.Linies("L14").valors("saldos", Periode) / Balanc.Linies("L23").valors("saldos", Periode)) * 100
                End If

            Case "42"
                ' The numerator is PiG's L28, as in case 36, but here it is measured against the
                ' summed range rather than against L23 alone.
                Dim den As Decimal
                ' Unlike case 33, this range runs up to L45.
                For i As Integer = 28 To 45
                    den += Balanc.Linies("L" & i).valors("saldos", Periode)
                Next
                If den <> 0 Then
                    Saldo = (PiG.Linies("L28").valors("saldos", Periode) / den) * 100
                End If

            Case "45"
                ' Every path in this case assigns Saldo. Unlike the other divisions, a zero
                ' divisor here writes 0 rather than keeping the incoming value.
                Dim den As Decimal = PiG.Linies("L1").valors("saldos", Periode) + _
                                     PiG.Linies("L3").valors("saldos", Periode) + _
                                     PiG.Linies("L5").valors("saldos", Periode) + _
                                     PiG.Linies("L9").valors("saldos", Periode) + _
                                     PiG.Linies("L10").valors("saldos", Periode) + _
                                     PiG.Linies("L12").valors("saldos", Periode)
                If den = 0 Then
                    Saldo = 0
                Else
                    Dim num As Decimal = PiG.Linies("L2").valors("saldos", Periode) - _
                                         PiG.Linies("L4").valors("saldos", Periode)
                    ' A zero ratio yields 0 instead of dividing fixed costs by 1.
                    If num / den = 0 Then
                        Saldo = 0
                    Else
                        ' den is reused to hold 1 minus the ratio. Example: den 1000 and num 600
                        ' give a ratio of 0.6 and a divisor of 0.4; with L6 at -100 and L7, L8 and
                        ' L11 at 0, the new num is 100 and Saldo is 250.
                        den = 1 - (num / den)
                        num = PiG.Linies("L6").valors("saldos", Periode) * (-1) + _
                              PiG.Linies("L7").valors("saldos", Periode) * (-1) + _
                              PiG.Linies("L8").valors("saldos", Periode) * (-1) + _
                              PiG.Linies("L11").valors("saldos", Periode) * (-1)
                        ' The divisor is zero only when the ratio is exactly 1.
                        If den <> 0 Then
                            Saldo = num / den
                        Else
                            Saldo = 0
                        End If
                    End If
                End If

        End Select
        ' This rounds every line, including ones not handled above. Math.Round on Decimal rounds
        ' halves to even by default, so 2.345 becomes 2.34.
        Saldo = Math.Round(Saldo, 2)

    End Sub

End Class
