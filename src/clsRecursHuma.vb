' Wraps one human-resource record held as an XML element in gEmpresa's document, together with
' eight clsSaldo balance series keyed by its Codi. The loading constructor reads every attribute
' and fetches the saved balances. The other constructor builds a detached element with a few
' defaults and new balances. Save attaches the element under gEmpresa.RecursosHumans on its first
' call, writes the fields back, gives each balance a fixed account code and saves it. Delete
' removes the balances and the element, and both methods end with MarcaInformes.
Option Explicit On

Public Class clsRecursHuma
    ''' <summary>
    ''' Backing XML element. Save treats an element with no attributes as new and not yet attached.
    ''' </summary>
    Dim mNode As Xml.XmlElement
    Public Codi As String
    Public Descripcio As String
    Public Tipus As Integer
    Public MesInici As Integer
    Public AnyInici As Integer
    Public MesFinal As Integer
    Public AnyFinal As Integer
    Public Sou As Decimal
    Public QuotaSS As Decimal
    Public PorcSS As Decimal
    Public TipusPagaExtra As Integer
    ''' <summary>
    ''' Five pairs of increment settings, stored as the attributes TipusIncrementN and IncrementN
    ''' for N from 1 to 5. Save creates them in interleaved order, but every read and write finds
    ''' them by name, so order does not matter.
    ''' </summary>
    Public TipusIncrement1 As Integer
    Public Increment1 As Integer
    Public TipusIncrement2 As Integer
    Public Increment2 As Integer
    Public TipusIncrement3 As Integer
    Public Increment3 As Integer
    Public TipusIncrement4 As Integer
    Public Increment4 As Integer
    Public TipusIncrement5 As Integer
    Public Increment5 As Integer
    ''' <summary>
    ''' Balance series keyed in gEmpresa by TipusElement.RecursHuma, Codi and a value kind. Both
    ''' constructors pass 0 to clsSaldo rather than the record's Tipus.
    ''' </summary>
    Public Mesos As clsSaldo
    Public SouBrut As clsSaldo
    Public PaguesExtres As clsSaldo
    Public SeguretatSocial As clsSaldo
    Public PagamentSeguretatSocial As clsSaldo
    Public Despesa As clsSaldo
    Public Pagament As clsSaldo
    Public Creditor As clsSaldo

    Public Sub New(ByVal Node As Xml.XmlElement)
        ' Every attribute, including all five increment pairs, must be present. A missing one
        ' throws at .Value, and after ErrorControl handles it, the fields and balances after that
        ' line stay unset.
        Try
            mNode = Node
            Codi = Node.Attributes("Codi").Value
            Descripcio = Node.Attributes("Descripcio").Value
            Tipus = Node.Attributes("Tipus").Value
            MesInici = Node.Attributes("MesInici").Value
            AnyInici = Node.Attributes("AnyInici").Value
            MesFinal = Node.Attributes("MesFinal").Value
            AnyFinal = Node.Attributes("AnyFinal").Value
            Sou = Node.Attributes("Sou").Value
            QuotaSS = Node.Attributes("QuotaSS").Value
            PorcSS = Node.Attributes("PorcSS").Value
            TipusPagaExtra = Node.Attributes("TipusPagaExtra").Value
            TipusIncrement1 = Node.Attributes("TipusIncrement1").Value
            TipusIncrement2 = Node.Attributes("TipusIncrement2").Value
            TipusIncrement3 = Node.Attributes("TipusIncrement3").Value
            TipusIncrement4 = Node.Attributes("TipusIncrement4").Value
            TipusIncrement5 = Node.Attributes("TipusIncrement5").Value
            Increment1 = Node.Attributes("Increment1").Value
            Increment2 = Node.Attributes("Increment2").Value
            Increment3 = Node.Attributes("Increment3").Value
            Increment4 = Node.Attributes("Increment4").Value
            Increment5 = Node.Attributes("Increment5").Value
            ' Codi is read above, so GetSaldo can look up this record's saved balances.
            Mesos = New clsSaldo(gEmpresa.GetSaldo(TipusElement.RecursHuma, Codi, TipusValor.RecHumMesos), 0)
            SouBrut = New clsSaldo(gEmpresa.GetSaldo(TipusElement.RecursHuma, Codi, TipusValor.RecHumSouBrut), 0)
            PaguesExtres = New clsSaldo(gEmpresa.GetSaldo(TipusElement.RecursHuma, Codi, TipusValor.RecHumPaguesExtres), 0)
            SeguretatSocial = New clsSaldo(gEmpresa.GetSaldo(TipusElement.RecursHuma, Codi, TipusValor.RecHumSeguretatSocial), 0)
            PagamentSeguretatSocial = New clsSaldo(gEmpresa.GetSaldo(TipusElement.RecursHuma, Codi, TipusValor.RecHumPagamentSeguretatSocial), 0)
            Despesa = New clsSaldo(gEmpresa.GetSaldo(TipusElement.RecursHuma, Codi, TipusValor.RecHumDespesa), 0)
            Pagament = New clsSaldo(gEmpresa.GetSaldo(TipusElement.RecursHuma, Codi, TipusValor.RecHumPagament), 0)
            Creditor = New clsSaldo(gEmpresa.GetSaldo(TipusElement.RecursHuma, Codi, TipusValor.RecHumCreditors), 0)
        Catch ex As Exception
            ErrorControl(ex)
        End Try

    End Sub
    Public Sub New(ByVal NewCodi As String)
        ' Starts a new record with Tipus = 1 and PorcSS = 31 as defaults. Every other field stays
        ' zero or Nothing until the caller sets it before Save.
        Try
            Dim Index As Integer
            Codi = NewCodi
            mNode = gEmpresa.Data.CreateElement("RecursHuma")
            Tipus = 1
            PorcSS = 31
            Mesos = New clsSaldo(TipusElement.RecursHuma, NewCodi, TipusValor.RecHumMesos, 0)
            SouBrut = New clsSaldo(TipusElement.RecursHuma, NewCodi, TipusValor.RecHumSouBrut, 0)
            PaguesExtres = New clsSaldo(TipusElement.RecursHuma, NewCodi, TipusValor.RecHumPaguesExtres, 0)
            SeguretatSocial = New clsSaldo(TipusElement.RecursHuma, NewCodi, TipusValor.RecHumSeguretatSocial, 0)
            PagamentSeguretatSocial = New clsSaldo(TipusElement.RecursHuma, NewCodi, TipusValor.RecHumPagamentSeguretatSocial, 0)
            Despesa = New clsSaldo(TipusElement.RecursHuma, NewCodi, TipusValor.RecHumDespesa, 0)
            Pagament = New clsSaldo(TipusElement.RecursHuma, NewCodi, TipusValor.RecHumPagament, 0)
            Creditor = New clsSaldo(TipusElement.RecursHuma, NewCodi, TipusValor.RecHumCreditors, 0)
            ' Sets each Mesos slot from 0 to 11 to 1, so a new record starts with all twelve slots
            ' filled. The loading constructor skips this and keeps whatever was saved.
            For Index = 0 To 11
                Mesos.Saldos(Index) = 1
            Next

        Catch ex As Exception
            ErrorControl(ex)
        End Try

    End Sub
    Public Sub Save()
        Dim attr As Xml.XmlAttribute
        Dim Index As Integer
        Try
            ' First save of a new element: it is attached under gEmpresa.RecursosHumans and given
            ' 21 empty attributes for the writes below to find by name. Those are 11 single
            ' attributes plus the 10 made in the loop.
            If mNode.Attributes.Count = 0 Then
                gEmpresa.RecursosHumans.AppendChild(mNode)
                attr = gEmpresa.Data.CreateAttribute("Codi")
                mNode.Attributes.Append(attr)
                attr = gEmpresa.Data.CreateAttribute("Descripcio")
                mNode.Attributes.Append(attr)
                attr = gEmpresa.Data.CreateAttribute("Tipus")
                mNode.Attributes.Append(attr)
                attr = gEmpresa.Data.CreateAttribute("MesInici")
                mNode.Attributes.Append(attr)
                attr = gEmpresa.Data.CreateAttribute("AnyInici")
                mNode.Attributes.Append(attr)
                attr = gEmpresa.Data.CreateAttribute("MesFinal")
                mNode.Attributes.Append(attr)
                attr = gEmpresa.Data.CreateAttribute("AnyFinal")
                mNode.Attributes.Append(attr)
                attr = gEmpresa.Data.CreateAttribute("Sou")
                mNode.Attributes.Append(attr)
                attr = gEmpresa.Data.CreateAttribute("QuotaSS")
                mNode.Attributes.Append(attr)
                attr = gEmpresa.Data.CreateAttribute("PorcSS")
                mNode.Attributes.Append(attr)
                attr = gEmpresa.Data.CreateAttribute("TipusPagaExtra")
                mNode.Attributes.Append(attr)
                ' For Index = 2, for example, the names built are "TipusIncrement2" and
                ' "Increment2", matching the fields written below.
                For Index = 1 To 5
                    attr = gEmpresa.Data.CreateAttribute("TipusIncrement" & Index)
                    mNode.Attributes.Append(attr)
                    attr = gEmpresa.Data.CreateAttribute("Increment" & Index)
                    mNode.Attributes.Append(attr)
                Next

            End If

            ' Fields are written as text through implicit conversion, and the loading constructor
            ' reads them back the same way.
            mNode.Attributes("Codi").Value = Codi
            mNode.Attributes("Descripcio").Value = Descripcio
            mNode.Attributes("Tipus").Value = Tipus
            mNode.Attributes("MesInici").Value = MesInici
            mNode.Attributes("AnyInici").Value = AnyInici
            mNode.Attributes("MesFinal").Value = MesFinal
            mNode.Attributes("AnyFinal").Value = AnyFinal
            mNode.Attributes("Sou").Value = Sou
            mNode.Attributes("QuotaSS").Value = QuotaSS
            mNode.Attributes("PorcSS").Value = PorcSS
            mNode.Attributes("TipusPagaExtra").Value = TipusPagaExtra
            mNode.Attributes("TipusIncrement1").Value = TipusIncrement1
            mNode.Attributes("TipusIncrement2").Value = TipusIncrement2
            mNode.Attributes("TipusIncrement3").Value = TipusIncrement3
            mNode.Attributes("TipusIncrement4").Value = TipusIncrement4
            mNode.Attributes("TipusIncrement5").Value = TipusIncrement5
            mNode.Attributes("Increment1").Value = Increment1
            mNode.Attributes("Increment2").Value = Increment2
            mNode.Attributes("Increment3").Value = Increment3
            mNode.Attributes("Increment4").Value = Increment4
            mNode.Attributes("Increment5").Value = Increment5
            ' These account codes are fixed and do not depend on Tipus. SouBrut and PaguesExtres
            ' share "640", and three balances get "000".
            Mesos.Compte = "000"
            Mesos.Save(True)
            SouBrut.Compte = "640"
            SouBrut.Save(True)
            PaguesExtres.Compte = "640"
            PaguesExtres.Save(True)
            SeguretatSocial.Compte = "642"
            SeguretatSocial.Save(True)
            PagamentSeguretatSocial.Compte = "000"
            PagamentSeguretatSocial.Save(True)
            Despesa.Compte = "000"
            Despesa.Save(True)
            ' Only Pagament and Creditor get a Signe here, both Haver. The other six keep whatever
            ' sign their clsSaldo already holds.
            Pagament.Compte = "570"
            Pagament.Signe = Signe.Haver
            Pagament.Save(True)
            Creditor.Compte = "476"
            Creditor.Signe = Signe.Haver
            Creditor.Save(True)

            ' Reached only if every write and balance save succeeded. The Finally block calls
            ' MarcaInformes either way.
            gEmpresa.Canvis = True
        Catch ex As Exception
            ErrorControl(ex)
        Finally
            attr = Nothing
            MarcaInformes()

        End Try
    End Sub
    ''' <summary>
    ''' Balances are removed first and the element last, with no error handler. A failing step
    ''' propagates and leaves the later steps undone, and the element must already be attached or
    ''' ParentNode is Nothing.
    ''' </summary>
    Public Sub Delete()
        Mesos.Delete()
        SouBrut.Delete()
        PaguesExtres.Delete()
        SeguretatSocial.Delete()
        PagamentSeguretatSocial.Delete()
        Despesa.Delete()
        Pagament.Delete()
        Creditor.Delete()

        mNode.ParentNode.RemoveChild(mNode)
        gEmpresa.Canvis = True

        MarcaInformes()
    End Sub
End Class
