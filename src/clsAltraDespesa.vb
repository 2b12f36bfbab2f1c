' Represents one other-expense entry kept as an XML element, together with five linked balance
' series. One constructor reads an existing element and loads its balances through
' gEmpresa.GetSaldo. The other builds a detached element and fresh balances for a new code. Save
' attaches the element on its first save, writes the attributes, gives each balance an account
' code and a debit or credit sign, and rebuilds the supplier balance as a running total. Save and
' Delete both set gEmpresa.Canvis and call MarcaInformes.
Option Strict Off
Option Explicit On
Public Class clsAltraDespesa

    Dim mNode As System.Xml.XmlElement
    Public Codi As String
    Public Descripcio As String
    Public PorcIVA As Integer
    Public Tipus As Integer
    Public Valor As clsSaldo
    Public ValorIVA As clsSaldo
    Public Pagament As clsSaldo
    Public IVA As clsSaldo
    Public Proveidor As clsSaldo

    Public Sub New(ByVal Node As System.Xml.XmlElement)

        Try

            mNode = Node

            Codi = Node.Attributes("Codi").Value
            Descripcio = Node.Attributes("Descripcio").Value
            ' With Option Strict Off, the attribute text converts implicitly to Integer.
            ' Non-numeric text throws and goes to ErrorControl, which leaves every later field
            ' unset.
            PorcIVA = Node.Attributes("PorcIVA").Value
            Tipus = Node.Attributes("Tipus").Value

            Valor = New clsSaldo(gEmpresa.GetSaldo(TipusElement.Altra, Codi, TipusValor.AltraValor))
            ValorIVA = New clsSaldo(gEmpresa.GetSaldo(TipusElement.Altra, Codi, TipusValor.AltraValorIVA))
            Pagament = New clsSaldo(gEmpresa.GetSaldo(TipusElement.Altra, Codi, TipusValor.AltraPagament))
            IVA = New clsSaldo(gEmpresa.GetSaldo(TipusElement.Altra, Codi, TipusValor.AltraIVA))
            Proveidor = New clsSaldo(gEmpresa.GetSaldo(TipusElement.Altra, Codi, TipusValor.AltraProveidor))

        Catch ex As Exception

            ErrorControl(ex)

        End Try

    End Sub

    Public Sub New(ByVal NewCodi As String)

        Try

            Codi = NewCodi

            ' The element is created but not attached to the document; Save appends it once it
            ' still has no attributes.
            mNode = gEmpresa.Data.CreateElement("AltraDespesa")

            Valor = New clsSaldo(TipusElement.Altra, NewCodi, TipusValor.AltraValor)
            ValorIVA = New clsSaldo(TipusElement.Altra, NewCodi, TipusValor.AltraValorIVA)
            Pagament = New clsSaldo(TipusElement.Altra, NewCodi, TipusValor.AltraPagament)
            IVA = New clsSaldo(TipusElement.Altra, NewCodi, TipusValor.AltraIVA)
            Proveidor = New clsSaldo(TipusElement.Altra, NewCodi, TipusValor.AltraProveidor)

        Catch ex As Exception

            ErrorControl(ex)

        End Try

    End Sub

    Public Sub Save()

        Dim attr As System.Xml.XmlAttribute
        Dim sTotal As Decimal

        Try

            ' An element from the second constructor has no attributes until its first save, so
            ' this branch attaches it and adds the four attributes only once.
            If mNode.Attributes.Count = 0 Then

                gEmpresa.AltresDespeses.AppendChild(mNode)

                attr = gEmpresa.Data.CreateAttribute("Codi")
                mNode.Attributes.Append(attr)

                attr = gEmpresa.Data.CreateAttribute("Descripcio")
                mNode.Attributes.Append(attr)

                attr = gEmpresa.Data.CreateAttribute("Tipus")
                mNode.Attributes.Append(attr)

                attr = gEmpresa.Data.CreateAttribute("PorcIVA")
                mNode.Attributes.Append(attr)

            End If

            mNode.Attributes("Codi").Value = Codi
            mNode.Attributes("Descripcio").Value = Descripcio
            mNode.Attributes("Tipus").Value = Tipus
            mNode.Attributes("PorcIVA").Value = PorcIVA

            Dim vCompte As String
            vCompte = "000"

            ' Maps Tipus to an expense account code. Values not listed, such as 1, 3 or 5, keep
            ' "000"; for example, Tipus 7 gives "631".
            Select Case Tipus

                Case 0
                    vCompte = "623"
                Case 2
                    vCompte = "621"
                Case 4
                    vCompte = "628"
                Case 6
                    vCompte = "631"
                Case 7
                    vCompte = "631"
                Case 8
                    vCompte = "625"
                Case 9
                    vCompte = "629"
                Case 10
                    vCompte = "629"
                Case 12
                    vCompte = "607"
                Case 13
                    vCompte = "607"
                Case 14
                    vCompte = "607"
                Case 15
                    vCompte = "629"
                Case 17
                    vCompte = "627"
                Case 18
                    vCompte = "624"
                Case 19
                    vCompte = "629"

            End Select

            Valor.Compte = vCompte
            Valor.Signe = Signe.Deure
            Valor.Save(True)

            Pagament.Compte = "570"
            Pagament.Signe = Signe.Haver
            Pagament.SubTipus = Tipus
            Pagament.Save(True)

            ValorIVA.Compte = "000"
            ValorIVA.Save(True)

            ' When Recarrec is set, the tax goes to the same expense account as Valor instead of
            ' "472".
            If gEmpresa.Recarrec Then

                IVA.Compte = vCompte

            Else

                IVA.Compte = "472"

            End If

            IVA.Signe = Signe.Deure
            IVA.Save(True)

            Dim i As Integer

            ' Builds a running total for each period, skipping index 12. For example, ValorIVA 100
            ' and 50 with Pagament 30 and 20 for periods 0 and 1 give Proveidor balances of 70 and
            ' then 100.
            For i = 0 To gPeriodes.Length - 1

                If i <> 12 Then

                    sTotal = sTotal + ValorIVA.Saldos(i) - Pagament.Saldos(i)
                    Proveidor.Saldos(i) = sTotal

                End If

            Next

            ' Index 12 takes a copy of the period 11 total instead of adding to the sum.
            Proveidor.Saldos(12) = Proveidor.Saldos(11)
            Proveidor.Compte = "400"
            Proveidor.Signe = Signe.Haver
            Proveidor.Save(False)

            gEmpresa.Canvis = True

        Catch ex As Exception

            ErrorControl(ex)

        Finally

            ' The Finally block runs even after an error, so reports are marked after a failed
            ' save as well.
            attr = Nothing

            MarcaInformes()

        End Try

    End Sub

    ''' <summary>
    ''' Unlike the constructors and Save, Delete has no error handling, so any failure reaches the
    ''' caller.
    ''' </summary>
    Public Sub Delete()

        Valor.Delete()
        ValorIVA.Delete()
        Pagament.Delete()
        IVA.Delete()
        Proveidor.Delete()

        mNode.ParentNode.RemoveChild(mNode)
        gEmpresa.Canvis = True

        MarcaInformes()

    End Sub

End Class
