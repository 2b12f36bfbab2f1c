''' <summary>
''' Representa una inversió del projecte
''' </summary>
Public Class clsInversio

    ''' <summary>
    ''' XML element that stores this investment's attributes; Save appends it to gEmpresa.Inversions
    ''' only while it still has no attributes.
    ''' </summary>
    Private mNode As Xml.XmlElement
    Public Codi As String
    Public Descripcio As String
    Public Tipus As Integer
    Public AnysAmortitzacio As Integer
    Public PorcIVA As Integer
    Public Valor As clsSaldo
    Public ValorIVA As clsSaldo
    Public Pagament As clsSaldo
    Public Amortitzacio As clsSaldo
    Public AmortitzacioAcumulada As clsSaldo
    Public IVA As clsSaldo
    ''' <summary>
    ''' The supplier balance is never entered directly; Save rebuilds it from ValorIVA and Pagament
    ''' before storing it.
    ''' </summary>
    Private Proveidor As clsSaldo

    ''' <summary>
    ''' Crea un objecte Inversio a partir d'un XmlElement d'un document XML
    ''' </summary>
    ''' <param name="Node">Element Xml que conté els valors a carregar.(<see cref="mNode">mNode</see>)</param>
    Public Sub New(ByVal Node As Xml.XmlElement)

        ' A missing attribute or a non-numeric value throws and is passed to ErrorControl, which
        ' leaves every field after the failing one unset.
        Try
            mNode = Node
            Codi = Node.Attributes("Codi").Value
            Descripcio = Node.Attributes("Descripcio").Value
            Tipus = CInt(Node.Attributes("Tipus").Value)
            AnysAmortitzacio = CInt(Node.Attributes("AnysAmortitzacio").Value)
            PorcIVA = CInt(Node.Attributes("PorcIVA").Value)

            ' Tipus is parsed before the balances are loaded, so each clsSaldo is built with the
            ' stored Tipus.
            Valor = New clsSaldo(gEmpresa.GetSaldo(TipusElement.Inversio, Codi, TipusValor.InvValor), Tipus)
            ValorIVA = New clsSaldo(gEmpresa.GetSaldo(TipusElement.Inversio, Codi, TipusValor.InvValorIVA), Tipus)
            Pagament = New clsSaldo(gEmpresa.GetSaldo(TipusElement.Inversio, Codi, TipusValor.InvPagament), Tipus)
            Amortitzacio = New clsSaldo(gEmpresa.GetSaldo(TipusElement.Inversio, Codi, TipusValor.InvAmortitzacio), Tipus)
            IVA = New clsSaldo(gEmpresa.GetSaldo(TipusElement.Inversio, Codi, TipusValor.InvIVA), Tipus)
            Proveidor = New clsSaldo(gEmpresa.GetSaldo(TipusElement.Inversio, Codi, TipusValor.InvProveidor), Tipus)
            AmortitzacioAcumulada = New clsSaldo(gEmpresa.GetSaldo(TipusElement.Inversio, Codi, TipusValor.InvAmortitzacioAcumulada), Tipus)

        Catch ex As Exception
            ErrorControl(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Crea un nou objecte de tipus inversió a partir del valor Codi
    ''' </summary>
    ''' <param name="NewCodi">valor per identificar la inversió</param>
    Public Sub New(ByVal NewCodi As String)

        Try
            Codi = NewCodi
            ' The element is created without attributes and is not attached to the document; the
            ' first Save gives it its attributes and appends it.
            mNode = gEmpresa.Data.CreateElement("Inversio")
            ' Tipus has not been assigned yet, so these balances receive its default value 0.
            Valor = New clsSaldo(TipusElement.Inversio, NewCodi, TipusValor.InvValor, Tipus)
            ValorIVA = New clsSaldo(TipusElement.Inversio, NewCodi, TipusValor.InvValorIVA, Tipus)
            Pagament = New clsSaldo(TipusElement.Inversio, NewCodi, TipusValor.InvPagament, Tipus)
            IVA = New clsSaldo(TipusElement.Inversio, NewCodi, TipusValor.InvIVA, Tipus)
            Amortitzacio = New clsSaldo(TipusElement.Inversio, NewCodi, TipusValor.InvAmortitzacio, Tipus)
            Proveidor = New clsSaldo(TipusElement.Inversio, NewCodi, TipusValor.InvProveidor, Tipus)
            AmortitzacioAcumulada = New clsSaldo(TipusElement.Inversio, NewCodi, TipusValor.InvAmortitzacioAcumulada, Tipus)
        Catch ex As Exception
            ErrorControl(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Writes the attributes and assigns an account and sign to each entered balance before saving
    ''' it. It then derives the supplier and accumulated depreciation balances from the
    ''' value-with-VAT, payment and depreciation figures. Finally it marks the company as changed.
    ''' </summary>
    Public Sub Save()
        Dim xAtt As Xml.XmlAttribute

        Dim SaldoProveidor As Decimal
        Dim AmortitzacioAcum As Decimal

        Try
            ' Having no attributes means the node came from the code constructor, so it is
            ' attached and its attributes are created once; a loaded node skips this block.
            If mNode.Attributes.Count = 0 Then
                gEmpresa.Inversions.AppendChild(mNode)
                xAtt = gEmpresa.Data.CreateAttribute("Codi")
                mNode.Attributes.Append(xAtt)
                xAtt = gEmpresa.Data.CreateAttribute("Descripcio")
                mNode.Attributes.Append(xAtt)
                xAtt = gEmpresa.Data.CreateAttribute("Tipus")
                mNode.Attributes.Append(xAtt)
                xAtt = gEmpresa.Data.CreateAttribute("AnysAmortitzacio")
                mNode.Attributes.Append(xAtt)
                xAtt = gEmpresa.Data.CreateAttribute("PorcIVA")
                mNode.Attributes.Append(xAtt)
            End If
            ' Any Descripcio still Nothing, as after the code constructor, is written into the
            ' attribute as it stands.
            mNode.Attributes("Codi").Value = Codi
            mNode.Attributes("Descripcio").Value = Descripcio
            mNode.Attributes("Tipus").Value = CStr(Tipus)
            mNode.Attributes("AnysAmortitzacio").Value = CStr(AnysAmortitzacio)
            mNode.Attributes("PorcIVA").Value = CStr(PorcIVA)

            ' Tipus picks the account pair for the value and the accumulated depreciation; a Tipus
            ' outside 0 to 9 matches no case and leaves both accounts as they were.
            Select Case Tipus
                Case 0 : Valor.Compte = "202" : AmortitzacioAcumulada.Compte = "280"
                Case 1 : Valor.Compte = "205" : AmortitzacioAcumulada.Compte = "280"
                Case 2 : Valor.Compte = "206" : AmortitzacioAcumulada.Compte = "280"
                Case 3 : Valor.Compte = "210" : AmortitzacioAcumulada.Compte = "281"
                Case 4 : Valor.Compte = "211" : AmortitzacioAcumulada.Compte = "281"
                Case 5 : Valor.Compte = "213" : AmortitzacioAcumulada.Compte = "281"
                Case 6 : Valor.Compte = "217" : AmortitzacioAcumulada.Compte = "281"
                Case 7 : Valor.Compte = "214" : AmortitzacioAcumulada.Compte = "281"
                Case 8 : Valor.Compte = "216" : AmortitzacioAcumulada.Compte = "281"
                Case 9 : Valor.Compte = "219" : AmortitzacioAcumulada.Compte = "281"
            End Select

            Valor.Signe = ValraVia.Signe.Deure
            Valor.Save()
            ValorIVA.Compte = "000"
            ValorIVA.Save()
            Pagament.Compte = "570"
            Pagament.Signe = ValraVia.Signe.Haver
            Pagament.Save()
            ' The VAT account depends on the company's Recarrec setting.
            If gEmpresa.Recarrec Then
                IVA.Compte = "634"
            Else
                IVA.Compte = "472"
            End If

            IVA.Signe = ValraVia.Signe.Deure
            IVA.Save()

            Amortitzacio.Compte = "681"
            Amortitzacio.Signe = ValraVia.Signe.Deure
            Amortitzacio.Save()

            ' Period 12 holds the yearly figure and is skipped, so the running totals go from
            ' period 11 straight to 13. SaldoProveidor is the supplier balance: value with VAT
            ' bought so far minus payments so far. For example, 1210 bought in period 0 and 605
            ' paid in period 1 give 1210 and then 605. AmortitzacioAcum adds up depreciation in
            ' the same way.
            For I As Integer = 0 To gPeriodes.Length - 1
                ' Both running totals start at zero on each Save, so they are always rebuilt from
                ' the current balances and never carry over earlier results.
                If I <> 12 Then
                    SaldoProveidor = SaldoProveidor + ValorIVA.Saldos(I)
                    SaldoProveidor = SaldoProveidor - Pagament.Saldos(I)
                    Proveidor.Saldos(I) = SaldoProveidor

                    AmortitzacioAcum = AmortitzacioAcum + Amortitzacio.Saldos(I)
                    AmortitzacioAcumulada.Saldos(I) = AmortitzacioAcum
                End If
            Next
            ' Period 12 of each running balance takes the closing figure of period 11 rather than
            ' a sum over the year.
            Proveidor.Saldos(12) = Proveidor.Saldos(11)
            Proveidor.Compte = "410"
            Proveidor.Signe = ValraVia.Signe.Haver
            Proveidor.Save(False)
            AmortitzacioAcumulada.Signe = ValraVia.Signe.Haver
            AmortitzacioAcumulada.Saldos(12) = AmortitzacioAcumulada.Saldos(11)
            AmortitzacioAcumulada.Save(False)
            gEmpresa.Canvis = True
        Catch ex As Exception
            ErrorControl(ex)
        Finally
            xAtt = Nothing
            MarcaInformes()
        End Try

    End Sub

    ''' <summary>
    ''' Removes every balance and then the element from its parent. The element must have been saved
    ''' first, because a node from the code constructor has no ParentNode until then. Errors are not
    ''' caught here.
    ''' </summary>
    Public Sub Delete()
        Valor.Delete()
        ValorIVA.Delete()
        Pagament.Delete()
        IVA.Delete()
        Amortitzacio.Delete()
        Proveidor.Delete()
        AmortitzacioAcumulada.Delete()
        mNode.ParentNode.RemoveChild(mNode)
        gEmpresa.Canvis = True
        MarcaInformes()
    End Sub

End Class
