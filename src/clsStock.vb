' Represents one stock entry identified by Codi, together with its three balance rows: the stock
' itself and its variations on accounts 300 and 610. One constructor rebinds to an existing
' element and looks up each row through gEmpresa.GetSaldo, while the other starts detached rows
' for a new code. Save attaches the entry under gEmpresa.Stock on first use, fixes each row's
' account and sign, and writes them. Delete removes the rows and then the entry, and both Save and
' Delete end by calling MarcaInformes.
Option Strict Off
Option Explicit On
Imports System.Xml

Public Class clsStock
    Private mNode As System.Xml.XmlElement
    Public Codi As String

    Public Stock As clsSaldo
    Public Variacio300 As clsSaldo
    Public Variacio610 As clsSaldo

    Public Sub New(ByVal Node As XmlElement)
        Try
            mNode = Node
            Codi = Node.Attributes("Codi").Value

            Stock = New clsSaldo(gEmpresa.GetSaldo(TipusElement.Stock, Codi, TipusValor.Stock), 0)
            Variacio300 = New clsSaldo(gEmpresa.GetSaldo(TipusElement.Stock, Codi, TipusValor.stockVariacio300), 0)
            Variacio610 = New clsSaldo(gEmpresa.GetSaldo(TipusElement.Stock, Codi, TipusValor.stockVariacio610), 0)
        Catch ex As Exception
            ErrorControl(ex)
        End Try
    End Sub

    Public Sub New(ByVal NewCodi As String)
        Try
            Codi = NewCodi

            ' The entry element is named "Compra" and stays detached until Save. Having no
            ' attributes is what marks it as unsaved.
            mNode = gEmpresa.Data.CreateElement("Compra")

            Stock = New clsSaldo(TipusElement.Stock, NewCodi, TipusValor.Stock, 0)
            Variacio300 = New clsSaldo(TipusElement.Stock, NewCodi, TipusValor.stockVariacio300, 0)
            Variacio610 = New clsSaldo(TipusElement.Stock, NewCodi, TipusValor.stockVariacio610, 0)
        Catch ex As Exception
            ErrorControl(ex)
        End Try
    End Sub

    Public Sub Save()
        Dim Att As System.Xml.XmlAttribute

        Try

            If mNode.Attributes.Count = 0 Then
                gEmpresa.Stock.AppendChild(mNode)

                Att = gEmpresa.Data.CreateAttribute("Codi")
                mNode.Attributes.Append(Att)
            End If

            mNode.Attributes("Codi").Value = Codi

            ' Only the stock row accumulates its year total into period 12. The two variation rows
            ' are saved with False, so their index 12 is kept as set.
            Stock.Compte = "000"
            Stock.Signe = Signe.Deure
            Stock.Save()

            Variacio300.Compte = "300"
            Variacio300.Signe = Signe.Deure
            Variacio300.Save(False)

            Variacio610.Compte = "610"
            Variacio610.Signe = Signe.Haver
            Variacio610.Save(False)

            gEmpresa.Canvis = True
        Catch ex As Exception
            ErrorControl(ex)
        Finally
            Att = Nothing
            ' This call sits in Finally, so reports are marked even when saving fails.
            MarcaInformes()
        End Try
    End Sub

    Public Sub Delete()

        Stock.Delete()
        Variacio300.Delete()
        Variacio610.Delete()

        mNode.ParentNode.RemoveChild(mNode)

        gEmpresa.Canvis = True
        MarcaInformes()
    End Sub
End Class
