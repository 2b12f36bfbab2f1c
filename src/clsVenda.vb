' Represents one sale identified by Codi, with Descripcio, PorcIVA and a linked Compra code, plus
' five balance rows: Valor, ValorIVA, Cobrament, IVA and Client. For a loaded sale the rows come
' from gEmpresa.GetSaldo; for a new code they are created detached. Save writes the sale's
' attributes under gEmpresa.Vendes, assigns accounts and signs, derives Client from ValorIVA and
' Cobrament, and saves all five rows. Delete removes the rows and the sale, and both Save and
' Delete call MarcaInformes.
Option Strict Off
Option Explicit On
Imports System.Xml

Public Class clsVenda
    Private mNode As System.Xml.XmlElement
    Public Codi As String
    Public Descripcio As String
    Public PorcIVA As Integer

    Public Valor As clsSaldo
    Public ValorIVA As clsSaldo
    Public Cobrament As clsSaldo
    Public IVA As clsSaldo
    Public Client As clsSaldo

    Public Compra As String

    Public Sub New(ByVal Node As XmlElement)
        Try
            mNode = Node
            Codi = Node.Attributes("Codi").Value
            Descripcio = Node.Attributes("Descripcio").Value
            PorcIVA = Node.Attributes("PorcIVA").Value

            Compra = Node.Attributes("Compra").Value

            Valor = New clsSaldo(gEmpresa.GetSaldo(TipusElement.Venda, Codi, TipusValor.VendaValor), 0)
            ValorIVA = New clsSaldo(gEmpresa.GetSaldo(TipusElement.Venda, Codi, TipusValor.VendaValorIVA), 0)

            Cobrament = New clsSaldo(gEmpresa.GetSaldo(TipusElement.Venda, Codi, TipusValor.VendaCobrament), 0)

            IVA = New clsSaldo(gEmpresa.GetSaldo(TipusElement.Venda, Codi, TipusValor.VendaIVA), 0)

            Client = New clsSaldo(gEmpresa.GetSaldo(TipusElement.Venda, Codi, TipusValor.VendaClient), 0)
        Catch ex As Exception
            ErrorControl(ex)
        End Try
    End Sub

    Public Sub New(ByVal NewCodi As String)
        Try
            Codi = NewCodi

            ' The sale element stays detached until Save. Having no attributes is what marks it as
            ' unsaved.
            mNode = gEmpresa.Data.CreateElement("Venda")

            Valor = New clsSaldo(TipusElement.Venda, NewCodi, TipusValor.VendaValor, 0)
            ValorIVA = New clsSaldo(TipusElement.Venda, NewCodi, TipusValor.VendaValorIVA, 0)
            Cobrament = New clsSaldo(TipusElement.Venda, NewCodi, TipusValor.VendaCobrament, 0)
            IVA = New clsSaldo(TipusElement.Venda, NewCodi, TipusValor.VendaIVA, 0)
            Client = New clsSaldo(TipusElement.Venda, NewCodi, TipusValor.VendaClient, 0)
        Catch ex As Exception
            ErrorControl(ex)
        End Try
    End Sub

    Public Sub Save()
        Dim Att As System.Xml.XmlAttribute
        Dim dTotal As Decimal

        Try
            Dim i As Integer

            If mNode.Attributes.Count = 0 Then
                gEmpresa.Vendes.AppendChild(mNode)

                Att = gEmpresa.Data.CreateAttribute("Codi")
                mNode.Attributes.Append(Att)

                Att = gEmpresa.Data.CreateAttribute("Descripcio")
                mNode.Attributes.Append(Att)

                Att = gEmpresa.Data.CreateAttribute("PorcIVA")
                mNode.Attributes.Append(Att)

                Att = gEmpresa.Data.CreateAttribute("Compra")
                mNode.Attributes.Append(Att)
            End If
            mNode.Attributes("Codi").Value = Codi
            mNode.Attributes("Descripcio").Value = Descripcio
            mNode.Attributes("PorcIVA").Value = PorcIVA
            mNode.Attributes("Compra").Value = Compra

            Valor.Compte = "700"
            Valor.Signe = Signe.Haver
            Valor.Save()
            ' ValorIVA gets no account or sign here, so it keeps what it was loaded with, or "000"
            ' from clsSaldo.Save when Compte is blank.
            ValorIVA.Save()

            Cobrament.Compte = "570"
            Cobrament.Signe = Signe.Deure
            Cobrament.Save()

            ' With Recarrec set, the IVA row is booked to account 700 like Valor; otherwise it
            ' goes to 477.
            If gEmpresa.Recarrec Then
                IVA.Compte = "700"
            Else
                IVA.Compte = "477"
            End If
            IVA.Signe = Signe.Haver
            IVA.Save()

            ' Client holds a running balance: each period adds ValorIVA and subtracts Cobrament,
            ' skipping the year-total slot 12. For example, ValorIVA 121 in period 0 and Cobrament
            ' 121 in period 1 give Client 121 in period 0, then 0 from period 1 on.
            For i = 0 To gPeriodes.Length - 1
                If i <> 12 Then
                    dTotal += ValorIVA.Saldos(i)
                    dTotal -= Cobrament.Saldos(i)

                    Client.Saldos(i) = dTotal
                End If
            Next

            ' The year slot repeats the closing balance of period 11 instead of a sum, which is
            ' why Save is called with False. Client's Signe is not assigned here.
            Client.Saldos(12) = Client.Saldos(11)
            Client.Compte = "430"
            Client.Save(False)

            gEmpresa.Canvis = True
        Catch ex As Exception
            ErrorControl(ex)
        Finally
            MarcaInformes()
            Att = Nothing
        End Try
    End Sub

    Public Sub Delete()

        Valor.Delete()
        ValorIVA.Delete()
        Cobrament.Delete()
        IVA.Delete()
        Client.Delete()

        ' The sale element must already be attached by Save, because its parent is taken from the
        ' node.
        mNode.ParentNode.RemoveChild(mNode)

        gEmpresa.Canvis = True
        MarcaInformes()
    End Sub
End Class
