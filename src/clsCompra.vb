Option Strict Off
Option Explicit On
Imports System.Xml

''' <summary>
''' A purchase line: net value, value with VAT, payments, VAT and the resulting supplier balance,
''' each posted to its own account. With a sales margin it also keeps the sale linked to it.
''' </summary>
Public Class clsCompra
    Private mNode As System.Xml.XmlElement
    Public Codi As String
    Public Descripcio As String
    Public PorcIVA As Integer
    Public MargeVenda As Decimal

    Public Valor As clsSaldo
    Public ValorIVA As clsSaldo
    Public Pagament As clsSaldo
    Public IVA As clsSaldo
    Public Proveidor As clsSaldo

    Public Sub New(ByVal Node As XmlElement)
        Try
            mNode = Node
            Codi = Node.Attributes("Codi").Value
            Descripcio = Node.Attributes("Descripcio").Value
            PorcIVA = Node.Attributes("PorcIVA").Value
            MargeVenda = Node.Attributes("MargeVenda").Value

            Valor = New clsSaldo(gEmpresa.GetSaldo(TipusElement.Compra, Codi, TipusValor.CompraValor), 0)
            ValorIVA = New clsSaldo(gEmpresa.GetSaldo(TipusElement.Compra, Codi, TipusValor.CompraValorIVA), 0)
            Pagament = New clsSaldo(gEmpresa.GetSaldo(TipusElement.Compra, Codi, TipusValor.CompraPagament), 0)
            IVA = New clsSaldo(gEmpresa.GetSaldo(TipusElement.Compra, Codi, TipusValor.CompraIVA), 0)
            Proveidor = New clsSaldo(gEmpresa.GetSaldo(TipusElement.Compra, Codi, TipusValor.CompraProveidor), 0)
        Catch ex As Exception
            ErrorControl(ex)
        End Try
    End Sub

    Public Sub New(ByVal NewCodi As String)
        Try
            Codi = NewCodi

            mNode = gEmpresa.Data.CreateElement("Compra")

            Valor = New clsSaldo(TipusElement.Compra, NewCodi, TipusValor.CompraValor, 0)
            ValorIVA = New clsSaldo(TipusElement.Compra, NewCodi, TipusValor.CompraValorIVA, 0)
            Pagament = New clsSaldo(TipusElement.Compra, NewCodi, TipusValor.CompraPagament, 0)
            IVA = New clsSaldo(TipusElement.Compra, NewCodi, TipusValor.CompraIVA, 0)
            Proveidor = New clsSaldo(TipusElement.Compra, NewCodi, TipusValor.CompraProveidor, 0)
        Catch ex As Exception
            ErrorControl(ex)
        End Try
    End Sub

    ''' <summary>
    ''' NumRebuts, MesosPrimer and MesosResta describe how the linked sale is collected; they are
    ''' only used when MargeVenda is not 0.
    ''' </summary>
    Public Sub Save(ByVal NumRebuts As Integer, ByVal MesosPrimer As Integer, ByVal MesosResta As Integer)
        Dim Att As System.Xml.XmlAttribute
        Dim dTotal As Decimal

        Try
            Dim i As Integer

            If mNode.Attributes.Count = 0 Then
                gEmpresa.Compres.AppendChild(mNode)

                Att = gEmpresa.Data.CreateAttribute("Codi")
                mNode.Attributes.Append(Att)

                Att = gEmpresa.Data.CreateAttribute("Descripcio")
                mNode.Attributes.Append(Att)

                Att = gEmpresa.Data.CreateAttribute("PorcIVA")
                mNode.Attributes.Append(Att)

                Att = gEmpresa.Data.CreateAttribute("MargeVenda")
                mNode.Attributes.Append(Att)
            End If
            mNode.Attributes("Codi").Value = Codi
            mNode.Attributes("Descripcio").Value = Descripcio
            mNode.Attributes("PorcIVA").Value = PorcIVA
            mNode.Attributes("MargeVenda").Value = MargeVenda

            Valor.Compte = "600"
            Valor.Signe = Signe.Deure
            Valor.Save()
            ValorIVA.Save()

            Pagament.Compte = "570"
            Pagament.Signe = Signe.Haver
            Pagament.Save()

            ' With gEmpresa.Recarrec the VAT is a cost of the purchase. Otherwise it is deductible.
            If gEmpresa.Recarrec Then
                IVA.Compte = "600"
            Else
                IVA.Compte = "472"
            End If
            IVA.Signe = Signe.Deure
            IVA.Save()

            ' Running supplier balance, as clsVenda's customer balance.
            For i = 0 To gPeriodes.Length - 1
                If i <> 12 Then
                    dTotal += ValorIVA.Saldos(i)
                    dTotal -= Pagament.Saldos(i)

                    Proveidor.Saldos(i) = dTotal
                End If
            Next

            Proveidor.Saldos(12) = Proveidor.Saldos(11)
            Proveidor.Compte = "400"
            Proveidor.Signe = Signe.Haver
            Proveidor.Save(False)

            SaveVenda(NumRebuts, MesosPrimer, MesosResta)

            gEmpresa.Canvis = True
        Catch ex As Exception
            ErrorControl(ex)
        Finally
            MarcaInformes()
            Att = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Writes the linked sale: the purchase value times the coefficient MargeVenda in the purchase's period,
    ''' collected in NumRebuts equal instalments, the first MesosPrimer months after the sale and
    ''' each next one MesosResta months later. Instalments past the last period are dropped.
    ''' </summary>
    Private Sub SaveVenda(ByVal NumRebuts As Integer, ByVal MesosPrimer As Integer, ByVal MesosResta As Integer)
        Dim Venda As clsVenda = gEmpresa.GetVendaDeCompra(Codi)
        Dim Periode As Integer, Mes As Integer, Slot As Integer, i As Integer
        Dim Rebut As Decimal, Total As Decimal

        If MargeVenda = 0 Then
            If Not Venda Is Nothing Then Venda.Delete()
            Exit Sub
        End If
        If Venda Is Nothing Then
            Venda = New clsVenda(System.Guid.NewGuid.ToString)
            Venda.Compra = Codi
        End If
        Venda.Descripcio = Descripcio
        Venda.PorcIVA = PorcIVA
        Venda.Valor.Clear()
        Venda.ValorIVA.Clear()
        Venda.IVA.Clear()
        Venda.Cobrament.Clear()

        For Periode = 0 To gPeriodes.Length - 1
            If Periode <> 12 AndAlso Valor.Saldos(Periode) <> 0 Then Exit For
        Next
        If Periode < gPeriodes.Length Then
            Venda.Valor.Saldos(Periode) = Math.Round(Valor.Saldos(Periode) * MargeVenda, 2)
            Venda.ValorIVA.Saldos(Periode) = Math.Round(Venda.Valor.Saldos(Periode) * (1 + gEmpresa.GetIVA(PorcIVA) / 100), 2)
            Venda.IVA.Saldos(Periode) = Venda.ValorIVA.Saldos(Periode) - Venda.Valor.Saldos(Periode)

            ' A yearly period counts from the first month of its year; months past the first year
            ' fall in their year's slot, as in gEmpresa.SaveRepeat.
            Total = Venda.ValorIVA.Saldos(Periode)
            If Periode > 12 Then Periode = (Periode - 12) * 12
            For i = 0 To NumRebuts - 1
                Rebut = Math.Round(Total / NumRebuts, 2)
                ' The last instalment takes the rounding difference.
                If i = NumRebuts - 1 Then Rebut = Total - Rebut * (NumRebuts - 1)
                Mes = Periode + MesosPrimer + MesosResta * i
                If Mes <= 11 Then Slot = Mes Else Slot = 12 + Mes \ 12
                If Slot < gPeriodes.Length Then Venda.Cobrament.Saldos(Slot) += Rebut
            Next
        End If
        Venda.Save()
    End Sub

    ''' <summary>
    ''' Removes every balance, the linked sale and then the purchase element.
    ''' </summary>
    Public Sub Delete()
        Dim Venda As clsVenda = gEmpresa.GetVendaDeCompra(Codi)

        If Not Venda Is Nothing Then Venda.Delete()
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
