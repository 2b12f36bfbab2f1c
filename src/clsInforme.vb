' Builds a financial report from an XML definition and computes per-period balances for each of
' its lines. Each child element of the report element becomes a clsInformeLinia, keyed by its
' code, that carries a formula and two balance sets. Evalua clears every line and then either
' evaluates formulas against account entries and earlier lines, or, in consolidated mode, uses
' stored consolidated balances over periods 0 to 11. Events let the host supply balances for
' accounts without entries or lines without formulas, observe each computed value and cancel
' carry-forward. CalRecalcular is True after construction and is set to False by Evalua.
Option Explicit On

Imports System.Xml

Public Class clsInforme

    Public Nom As String

    ''' <summary>
    ''' Lines keyed by Codi. The Collection rejects a duplicate key, so a repeated code ends loading
    ''' at that line through ErrorControl. Formula terms that are not numbers are looked up here by
    ''' code.
    ''' </summary>
    Public Linies As New Collection

    Public CalRecalcular As Boolean

    Public Event GetSaldoCompte(Compte As String, Periode As Integer, ByRef Saldo As Decimal)
    Public Event AfterCalculaSaldoCompte(Linia As String, Compte As String, Periode As Integer)
    Public Event BeforeArrossegaSaldoCompte(Compte As String, ByRef Cancel As Boolean)
    Public Event AfterCalculaLinia(Linia As String)
    Public Event GetSaldoLinia(Linia As String, Periode As Integer, ByRef Saldo As Decimal)
    Public Event GetSaldoLiniaConsolidat(Linia As String, Periode As Integer, ByRef Saldo As Decimal)
    ''' <summary>
    ''' When True, Evalualinia adds an account's balance for each period from 12 up to the
    ''' second-to-last period into every later period.
    ''' </summary>
    Public Arrossega As Boolean

    Public Sub New(XML As String, cNom As String)

        ' aquí cal passar-li els informes simulats ja que els informes no serveix pas nomes els
        ' de l'empresa ( mes ni faltaria ) 
        Dim XMLdoc As New XmlDocument
        Dim ele, eleinf As XmlElement
        Try

            ' Parsing resolves no external resources.
            XMLdoc.XmlResolver = Nothing
            XMLdoc.LoadXml(XML)
            ' The report element is read as the document's second top-level node, which is where
            ' it sits after an XML declaration.
            eleinf = DirectCast(XMLdoc.ChildNodes(1), XmlElement)
            Me.Nom = cNom
            ele = DirectCast(eleinf.FirstChild, XmlElement)
            While Not ele Is Nothing

                ' All six attributes must exist on every line element, or the attribute lookup
                ' throws. Estil and EntrarValors are converted from attribute text to Integer.
                Me.Linies.Add(New clsInformeLinia(Me.Nom, ele.Attributes!Codi.Value, ele.Attributes!Text.Value, ele.Attributes!Text2.Value, ele.Attributes!Estil.Value, ele.Attributes!Formula.Value, ele.Attributes!EntrarValors.Value), ele.Attributes!Codi.Value)

                ' The loop ends when NextSibling returns Nothing. Every sibling must be an element
                ' for the cast to succeed.
                ele = DirectCast(ele.NextSibling, XmlElement)

            End While

            Me.CalRecalcular = True

        Catch ex As Exception


            ErrorControl(ex)

        Finally

            XMLdoc = Nothing
            ele = Nothing
            eleinf = Nothing

        End Try

    End Sub

    ''' <summary>
    ''' Formula syntax: comma-separated terms, each a sign character followed by an account number
    ''' or a line code, optionally wrapped as sign(filter code). For example, "-(+572)" gives
    ''' radical "-", op "+" and compte "572". Only the positive part of 572 is kept, and then it is
    ''' subtracted.
    ''' </summary>
    Private Sub Evalualinia(Lin As clsInformeLinia)

        ' Evalua el valor d'una línia de l'informe
        ' Per cada compte de la formula calcula el saldo (obtenint ja els directament valors segons el 'signe')
        ' Segons l'operand fa la suma o la resta del saldo acumulat.

        Dim saldo As Decimal
        Dim esCompte, cancela As Boolean
        Dim cmp, op As String
        Dim compte As String
        Dim valor, export As Decimal
        Dim mes, mesp As Integer
        Dim p As Collection
        Dim ele As XmlElement
        Dim FormulaCont, radical As String
        Dim Formulaarr() As String


        Try

            Lin.Valors.Clear()

            ' A line without a formula takes every period's value from the GetSaldoLinia handler.
            ' It stays 0 when no handler sets it.
            If Lin.Formula = "" Then

                For mes = 0 To gPeriodes.Length - 1
                    saldo = 0
                    RaiseEvent GetSaldoLinia(Lin.Codi, mes, saldo)
                    Lin.Valors.Saldos(mes) = saldo
                Next

                Exit Sub

            End If

            FormulaCont = Lin.Formula

            Formulaarr = FormulaCont.Split(",")

            For Each cmp In Formulaarr
                cmp = Trim(cmp)

                If cmp <> "" Then
                    ' Only "-" subtracts. Any other first character adds.
                    radical = Microsoft.VisualBasic.Left(cmp, 1)

                    compte = Microsoft.VisualBasic.Mid(cmp, 2)
                    op = ""

                    If compte.Contains("(") Then
                        ' This strips the parentheses. "(+572)" becomes "+572", and then the next
                        ' two lines split it into op "+" and compte "572".
                        compte = compte.Substring(1, Len(compte) - 2)
                        op = Left(compte, 1)
                        compte = Mid(compte, 2)
                    End If

                    ' A numeric term is an account. Anything else is another line's code, whose
                    ' current values are read, so in Evalua that line must come earlier in the
                    ' collection.
                    If IsNumeric(compte) Then

                        esCompte = True
                        ' Each entry holds one child node per period. Deure entries count positive
                        ' and all others negative. The op filter applies per entry before summing:
                        ' entries of 100 debit and 30 credit give 70 with no op and 100 with op
                        ' "+".
                        p = gEmpresa.GetApuntsCompte(compte)

                        For mes = 0 To gPeriodes.Length - 1
                            saldo = 0

                            If p.Count > 0 Then
                                For Each ele In p
                                    export = 0
                                    valor = CDec(ele.ChildNodes.Item(mes).InnerText)

                                    If ele.Attributes!Signe.Value = Signe.Deure Then
                                        export = valor
                                    Else
                                        export = -valor
                                    End If

                                    Select Case op
                                        Case "+"
                                            If export < 0 Then export = 0
                                        Case "-"
                                            If export > 0 Then export = 0
                                    End Select

                                    saldo += export

                                Next

                            Else

                                saldo = 0
                                ' Accounts with no entries are asked of the host. This does not
                                ' depend on the term's sign: radical is forced to "+" so the value
                                ' is always added, and that also holds for the remaining periods
                                ' of this term.
                                RaiseEvent GetSaldoCompte(compte, mes, saldo)

                                Select Case op
                                    Case "+"
                                        If saldo < 0 Then saldo = 0
                                    Case "-"
                                        If saldo > 0 Then saldo = 0
                                End Select

                                radical = "+"
                            End If

                            If radical = "-" Then
                                Lin.Valors.Saldos(mes) -= saldo
                            Else
                                Lin.Valors.Saldos(mes) += saldo
                            End If

                            RaiseEvent AfterCalculaSaldoCompte(Lin.Codi, compte, mes)

                            'afegeix l'arrossegament
                            If mes > 11 And mes < (gPeriodes.Length - 1) And Arrossega = True Then
                                cancela = False
                                RaiseEvent BeforeArrossegaSaldoCompte(compte, cancela)
                                If Not cancela Then
                                    For mesp = mes + 1 To gPeriodes.Length - 1
                                        If radical = "-" Then
                                            Lin.Valors.Saldos(mesp) -= saldo
                                        Else
                                            Lin.Valors.Saldos(mesp) += saldo
                                        End If
                                    Next
                                End If
                            End If
                        Next

                    Else

                        esCompte = False

                        ' Line references iterate over the line's own Saldos length rather than
                        ' gPeriodes.
                        For mes = 0 To Lin.Valors.Saldos.Length - 1
                            saldo = 0
                            ' An unknown code throws here. ErrorControl then handles it, the
                            ' remaining terms are skipped and AfterCalculaLinia is not raised.
                            saldo = Linies(compte).Valors.Saldos(mes)

                            Select Case op
                                Case "+"
                                    If saldo < 0 Then saldo = 0
                                Case "-"
                                    If saldo > 0 Then saldo = 0
                            End Select

                            If radical = "-" Then
                                Lin.Valors.Saldos(mes) -= saldo
                            Else
                                Lin.Valors.Saldos(mes) += saldo
                            End If

                            RaiseEvent AfterCalculaSaldoCompte(Lin.Codi, compte, mes)

                        Next

                    End If

                End If
            Next

            RaiseEvent AfterCalculaLinia(Lin.Codi)

        Catch ex As Exception

            ErrorControl(ex)

        End Try

    End Sub

    ''' <summary>
    ''' Every line is cleared first, which EvaluaConsolidat relies on because it accumulates into
    ''' Valors with += and -=.
    ''' </summary>
    Public Sub Evalua()

        'per cada linia de l'informe

        Dim lin As clsInformeLinia

        Try
            For Each lin In Me.Linies
                ' Esborra el contingut dels camps

                lin.Valors.Clear()

            Next

            If gEmpresa.Mode = ModeVisual.Consolidat Then
                EvaluaConsolidat()
            Else
                For Each lin In Me.Linies


                    Evalualinia(lin)


                Next
            End If

        Catch ex As Exception

            ErrorControl(ex)

        Finally
            lin = Nothing
            ' This runs even after an error, so the report is marked as evaluated either way.
            Me.CalRecalcular = False
        End Try

    End Sub

    ''' <summary>
    ''' Returns an account's signed balance: Deure entries count positive and all others negative.
    ''' With Inici set, each entry contributes the sum of periods Inici to 11 (Inici 3 sums 3
    ''' through 11) and Periode is ignored. Accounts with no entries go to GetSaldoCompte with
    ''' CInt(Periode), regardless of Inici. After an error, the amount accumulated so far is
    ''' returned.
    ''' </summary>
    Public Function SaldoCompte(Compte As String, Periode As String, Optional Inici As Integer = 0) As Decimal

        Dim saldo, export As Decimal
        Dim p As Collection
        Dim ele As XmlElement
        Dim i As Integer

        Try

            p = gEmpresa.GetApuntsCompte(Compte)

            If p.Count > 0 Then
                For Each ele In p

                    export = 0

                    If Inici = 0 Then
                        saldo = CDec(ele.ChildNodes.Item(CInt(Periode)).InnerText)
                    Else
                        saldo = 0
                        For i = Inici To 11
                            saldo += CDec(ele.ChildNodes.Item(i).InnerText)
                        Next
                    End If

                    If ele.Attributes!Signe.Value = Signe.Deure Then
                        export = saldo
                    Else
                        export = -saldo
                    End If

                    SaldoCompte += export

                Next
            Else

                SaldoCompte = 0
                RaiseEvent GetSaldoCompte(Compte, CInt(Periode), SaldoCompte)

            End If

        Catch ex As Exception

            ErrorControl(ex)

        Finally

            p = Nothing
            ele = Nothing

        End Try

    End Function

    ''' <summary>
    ''' Persists each line's consolidated balances by calling Save(False) on each.
    ''' </summary>
    Public Sub Save()

        Dim lin As clsInformeLinia

        Try

            For Each lin In Linies
                lin.Consolidat.Save(False)
            Next

        Catch ex As Exception

            ErrorControl(ex)

        Finally
            lin = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Covers periods 0 to 11 only. Lines with EntrarValors copy their stored consolidated values.
    ''' Formula lines sum only line-code terms and skip account numbers. Lines without a formula ask
    ''' the GetSaldoLiniaConsolidat handler. A referenced line must be earlier in the collection,
    ''' because each line is completed for all twelve periods before the next one starts.
    ''' </summary>
    Public Sub EvaluaConsolidat()

        Dim mes As Integer
        Dim lin As clsInformeLinia
        Dim cmp, op As String
        Dim compte As String
        Dim FormulaCont As String
        Dim saldo As Decimal
        Dim FormulaArr() As String
        Dim radical As String

        Try
            For Each lin In Me.Linies
                mes = 0
                Do
                    ' EntrarValors is an Integer; any nonzero value takes this branch.
                    If lin.EntrarValors Then
                        lin.Valors.Saldos(mes) = lin.Consolidat.Saldos(mes)

                    Else
                        If lin.Formula <> "" Then

                            FormulaCont = lin.Formula

                            FormulaArr = FormulaCont.Split(",")

                            For Each cmp In FormulaArr
                                cmp = Trim(cmp)

                                If cmp <> "" Then
                                    radical = Microsoft.VisualBasic.Left(cmp, 1)

                                    compte = Microsoft.VisualBasic.Mid(cmp, 2)
                                    op = ""

                                    If compte.Contains("(") Then
                                        compte = compte.Substring(1, Len(compte) - 2)
                                        op = Left(compte, 1)
                                        compte = Mid(compte, 2)
                                    End If

                                    ' Numeric account terms contribute nothing in consolidated
                                    ' mode.
                                    If Not IsNumeric(compte) Then

                                        saldo = 0
                                        saldo = Linies(compte).Valors.Saldos(mes)

                                        Select Case op
                                            Case "+"
                                                If saldo < 0 Then saldo = 0
                                            Case "-"
                                                If saldo > 0 Then saldo = 0
                                        End Select

                                        If radical = "-" Then
                                            lin.Valors.Saldos(mes) -= saldo
                                        Else
                                            lin.Valors.Saldos(mes) += saldo
                                        End If

                                    End If

                                End If
                            Next

                        Else

                            saldo = 0
                            RaiseEvent GetSaldoLiniaConsolidat(lin.Codi, mes, saldo)
                            lin.Valors.Saldos(mes) = saldo

                        End If
                    End If

                    mes += 1
                Loop Until mes > 11

            Next
        Catch ex As Exception

            ErrorControl(ex)

        Finally
            lin = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Recomputes one line by code without touching the lines that reference it. An unknown code
    ''' throws to the caller, because this lookup is outside any Try.
    ''' </summary>
    Public Sub RecalculaLinia(linia As String)

        Evalualinia(DirectCast(Linies(linia), clsInformeLinia))

    End Sub
End Class

''' <summary>
''' One report line. Valors holds the computed balances per period. Consolidat holds the stored
''' consolidated balances, loaded from or created in the company's saldo store.
''' </summary>
Public Class clsInformeLinia
    Public Codi As String
    Public Text As String
    Public Text2 As String
    Public Estil As Integer
    Public Formula As String
    Public Valors As clsSaldo
    Public Consolidat As clsSaldo
    ''' <summary>
    ''' Used as a flag: nonzero means consolidated values are entered directly.
    ''' </summary>
    Public EntrarValors As Integer

    Public Sub New(Informe As String, cCodi As String, cText As String, cText2 As String, cEstil As Integer, cFormula As String, cEntrarvalors As Integer)
        Dim ele As XmlElement
        Try

            Me.Valors = New clsSaldo
            Me.Codi = cCodi
            Me.Text = cText
            Me.Text2 = cText2
            Me.Estil = cEstil
            Me.Formula = cFormula
            Me.EntrarValors = cEntrarvalors

            ' Finds the stored dollar balance for this line by element key report-code. For
            ' example, report "BAL" and line "A1" give "BAL-A1".
            ele = DirectCast(gEmpresa.Saldos.SelectSingleNode("Saldo[@TipusElement='" & TipusElement.Linia & "'][@Element='" & Informe & "-" & cCodi & "'][@TipusValor='" & TipusValor.Dolar & "']"), XmlElement)

            If ele Is Nothing Then
                ' When nothing is stored, a new balance is created for the same element key.
                Me.Consolidat = New clsSaldo(TipusElement.Consolidat, Informe & "-" & cCodi, TipusValor.Dolar, 0)
            Else
                Me.Consolidat = New clsSaldo(ele, 0)
            End If

        Catch ex As Exception


            ErrorControl(ex)

        Finally
            ele = Nothing
        End Try
    End Sub


End Class
