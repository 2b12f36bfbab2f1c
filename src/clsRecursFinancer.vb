' Wraps one financial-resource record held as an XML element in the company document kept by
' gEmpresa. The record also owns seven clsSaldo balance series, looked up by its Codi. One
' constructor reads an existing element and fetches its saved balances, and the other builds a
' detached element and new balances for a new code. Save writes the fields back as attributes,
' attaching the element on its first call, and gives each balance an account code and a sign
' chosen by Tipus before saving it. Delete removes the balances and then the element, and both
' Save and Delete end with MarcaInformes.
Option Explicit On

Public Class clsRecursFinancer
    ''' <summary>
    ''' Backing XML element. It has no attributes until the first Save, and that is how Save tells a
    ''' new record from a loaded one.
    ''' </summary>
    Dim mNode As Xml.XmlElement
    Public Codi As String
    Public Descripcio As String
    Public Tipus As Integer   '0 inversio financera ;1 constitucio depsito; 2 factoring;3 prestec;4 lleasing;5 altres
    Public InteresAnual As Single
    Public QuotesAny As Integer
    Public Anys As Integer
    Public PolissaValor As Decimal
    Public PolissaPorcDisponible As Decimal
    Public PolissaPorcDisposat As Decimal
    Public MesosCarencia As Integer
    Public ComissioConstitucio As Single
    Public ComissioCancelacioTotal As Single
    Public ComissioCancelacioParcial As Single
    Public PeriodeCancelacioTotal As Single
    ''' <summary>
    ''' Balance series for this resource. Each is keyed in gEmpresa by TipusElement.RecursFinancer,
    ''' Codi and a value kind, and is built with this record's Tipus passed to clsSaldo.
    ''' </summary>
    Public ValorEntrada As clsSaldo
    Public Cobrament As clsSaldo
    Public ValorSortida As clsSaldo
    Public Pagament As clsSaldo
    Public Interessos As clsSaldo
    Public RetornCapital As clsSaldo
    Public CancelacioParcial As clsSaldo
    '0 fondsdeinversió;1 constitucióimposicióadepòsit2 factoring;3 prestec;4 lleasingfinancer;5 altres
    Public Sub New(ByVal Node As Xml.XmlElement)
        ' Loads an existing record, so every attribute must be present. If one is missing,
        ' Attributes(name) returns Nothing and the .Value access throws. ErrorControl then handles
        ' the exception, and the fields and balances after the failing line keep their defaults.
        ' Numeric attributes are turned from text into numbers by implicit VB conversion, so
        ' non-numeric text fails the same way.
        Try

            mNode = Node
            Codi = Node.Attributes("Codi").Value
            Descripcio = Node.Attributes("Descripcio").Value
            Tipus = Node.Attributes("Tipus").Value
            InteresAnual = Node.Attributes("InteresAnual").Value
            Anys = Node.Attributes("Anys").Value
            QuotesAny = Node.Attributes("QuotesAny").Value
            MesosCarencia = Node.Attributes("MesosCarencia").Value
            ComissioConstitucio = Node.Attributes("ComissioConstitucio").Value
            ComissioCancelacioTotal = Node.Attributes("ComissioCancelacioTotal").Value
            ComissioCancelacioParcial = Node.Attributes("ComissioCancelacioParcial").Value
            PeriodeCancelacioTotal = Node.Attributes("PeriodeCancelacioTotal").Value
            PolissaValor = Node.Attributes("PolissaValor").Value
            PolissaPorcDisponible = Node.Attributes("PolissaPorcDisponible").Value
            PolissaPorcDisposat = Node.Attributes("PolissaPorcDisposat").Value
            ' These lines come after the attribute reads because GetSaldo needs Codi, which is
            ' read above, to find this record's saved balances.
            ValorEntrada = New clsSaldo(gEmpresa.GetSaldo(TipusElement.RecursFinancer, Codi, TipusValor.ReFinValorEntrada), Tipus)
            ValorSortida = New clsSaldo(gEmpresa.GetSaldo(TipusElement.RecursFinancer, Codi, TipusValor.ReFinValorSortida), Tipus)
            Pagament = New clsSaldo(gEmpresa.GetSaldo(TipusElement.RecursFinancer, Codi, TipusValor.RecFinPagament), Tipus)
            Cobrament = New clsSaldo(gEmpresa.GetSaldo(TipusElement.RecursFinancer, Codi, TipusValor.RecFinCobrament), Tipus)
            Interessos = New clsSaldo(gEmpresa.GetSaldo(TipusElement.RecursFinancer, Codi, TipusValor.RecFinInteressos), Tipus)
            RetornCapital = New clsSaldo(gEmpresa.GetSaldo(TipusElement.RecursFinancer, Codi, TipusValor.RecFinRetornCapital), Tipus)
            CancelacioParcial = New clsSaldo(gEmpresa.GetSaldo(TipusElement.RecursFinancer, Codi, TipusValor.ReFinCancelacioParcial), Tipus)
        Catch ex As Exception
            ErrorControl(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Creates a new record for NewCodi. The element is made by gEmpresa.Data but not appended
    ''' anywhere. Every field except Codi and Tipus keeps its default (Nothing or zero) until the
    ''' caller sets it before Save.
    ''' </summary>
    Public Sub New(ByVal NewCodi As String, ByVal cTipus As Integer)
        Try

            Codi = NewCodi
            Tipus = cTipus
            mNode = gEmpresa.Data.CreateElement("RecursFinancer")
            ' Balances are built from the key values here, not fetched with GetSaldo as in the
            ' loading constructor.
            ValorEntrada = New clsSaldo(TipusElement.RecursFinancer, NewCodi, TipusValor.ReFinValorEntrada, Tipus)
            ValorSortida = New clsSaldo(TipusElement.RecursFinancer, NewCodi, TipusValor.ReFinValorSortida, Tipus)
            Cobrament = New clsSaldo(TipusElement.RecursFinancer, NewCodi, TipusValor.RecFinCobrament, Tipus)
            Pagament = New clsSaldo(TipusElement.RecursFinancer, NewCodi, TipusValor.RecFinPagament, Tipus)
            Interessos = New clsSaldo(TipusElement.RecursFinancer, NewCodi, TipusValor.RecFinInteressos, Tipus)
            RetornCapital = New clsSaldo(TipusElement.RecursFinancer, NewCodi, TipusValor.RecFinRetornCapital, Tipus)
            CancelacioParcial = New clsSaldo(TipusElement.RecursFinancer, NewCodi, TipusValor.ReFinCancelacioParcial, Tipus)

        Catch ex As Exception
            ErrorControl(ex)
        End Try

    End Sub
    Public Sub Save()
        Dim attr As Xml.XmlAttribute

        Try
            ' Zero attributes means the element came from the second constructor and was never
            ' saved. It is appended under gEmpresa.RecursosFinancers and given empty attributes,
            ' so the writes below can find them by name. A loaded element already has its
            ' attributes and skips this block.
            If mNode.Attributes.Count = 0 Then
                gEmpresa.RecursosFinancers.AppendChild(mNode)
                attr = gEmpresa.Data.CreateAttribute("Codi")
                mNode.Attributes.Append(attr)
                attr = gEmpresa.Data.CreateAttribute("Descripcio")
                mNode.Attributes.Append(attr)
                attr = gEmpresa.Data.CreateAttribute("Tipus")
                mNode.Attributes.Append(attr)
                attr = gEmpresa.Data.CreateAttribute("InteresAnual")
                mNode.Attributes.Append(attr)
                attr = gEmpresa.Data.CreateAttribute("Anys")
                mNode.Attributes.Append(attr)
                attr = gEmpresa.Data.CreateAttribute("QuotesAny")
                mNode.Attributes.Append(attr)
                attr = gEmpresa.Data.CreateAttribute("MesosCarencia")
                mNode.Attributes.Append(attr)
                attr = gEmpresa.Data.CreateAttribute("ComissioConstitucio")
                mNode.Attributes.Append(attr)
                attr = gEmpresa.Data.CreateAttribute("ComissioCancelacioTotal")
                mNode.Attributes.Append(attr)
                attr = gEmpresa.Data.CreateAttribute("ComissioCancelacioParcial")
                mNode.Attributes.Append(attr)
                attr = gEmpresa.Data.CreateAttribute("PeriodeCancelacioTotal")
                mNode.Attributes.Append(attr)
                attr = gEmpresa.Data.CreateAttribute("PolissaValor")
                mNode.Attributes.Append(attr)
                attr = gEmpresa.Data.CreateAttribute("PolissaPorcDisponible")
                mNode.Attributes.Append(attr)
                attr = gEmpresa.Data.CreateAttribute("PolissaPorcDisposat")
                mNode.Attributes.Append(attr)

            End If

            ' Values are written as text through implicit conversion, which mirrors the reads in
            ' the loading constructor.
            mNode.Attributes("Codi").Value = Codi
            mNode.Attributes("Descripcio").Value = Descripcio
            mNode.Attributes("Tipus").Value = Tipus
            mNode.Attributes("InteresAnual").Value = InteresAnual
            mNode.Attributes("Anys").Value = Anys
            mNode.Attributes("QuotesAny").Value = QuotesAny
            mNode.Attributes("MesosCarencia").Value = MesosCarencia
            mNode.Attributes("ComissioConstitucio").Value = ComissioConstitucio
            mNode.Attributes("ComissioCancelacioTotal").Value = ComissioCancelacioTotal
            mNode.Attributes("ComissioCancelacioParcial").Value = ComissioCancelacioParcial
            mNode.Attributes("PeriodeCancelacioTotal").Value = PeriodeCancelacioTotal
            mNode.Attributes("PolissaValor").Value = PolissaValor
            mNode.Attributes("PolissaPorcDisponible").Value = PolissaPorcDisponible
            mNode.Attributes("PolissaPorcDisposat").Value = PolissaPorcDisposat
            ' Tipus picks the account codes of six balances. For example, Tipus 3 gives
            ' ValorEntrada and RetornCapital "170", Cobrament and Pagament "570", and Interessos
            ' "662". Tipus 2 gives both ValorEntrada and ValorSortida "171", and Tipus 5 sets all
            ' six to "000". A Tipus outside 0 to 5 matches no Case and leaves each Compte as it
            ' was.
            Select Case Tipus
                Case 0
                    ValorEntrada.Compte = "100"
                    ValorSortida.Compte = "000"
                    Cobrament.Compte = "570"
                    Pagament.Compte = "000"
                    Interessos.Compte = "000"
                    RetornCapital.Compte = "000"
                Case 1
                    ValorEntrada.Compte = "740"
                    ValorSortida.Compte = "000"
                    Cobrament.Compte = "570"
                    Pagament.Compte = "000"
                    Interessos.Compte = "000"
                    RetornCapital.Compte = "000"
                Case 2
                    ValorEntrada.Compte = "171"
                    ValorSortida.Compte = "171"
                    Cobrament.Compte = "570"
                    Pagament.Compte = "570"
                    Interessos.Compte = "000"
                    RetornCapital.Compte = "000"
                Case 3
                    ValorEntrada.Compte = "170"
                    ValorSortida.Compte = "000"
                    Cobrament.Compte = "570"
                    Pagament.Compte = "570"
                    Interessos.Compte = "662"
                    RetornCapital.Compte = "170"
                Case 4
                    ValorEntrada.Compte = "260"
                    ValorSortida.Compte = "260"
                    Cobrament.Compte = "570"
                    Pagament.Compte = "570"
                    Interessos.Compte = "000"
                    RetornCapital.Compte = "000"
                Case 5
                    ValorEntrada.Compte = "000"
                    ValorSortida.Compte = "000"
                    Cobrament.Compte = "000"
                    Pagament.Compte = "000"
                    Interessos.Compte = "000"
                    RetornCapital.Compte = "000"
            End Select
            ' CancelacioParcial gets "000" for every Tipus, and unlike the other six balances its
            ' Signe is not set here.
            CancelacioParcial.Compte = "000"
            ' Signs do not depend on Tipus. ValorEntrada and Pagament take Haver, and the other
            ' four take Deure.
            ValorEntrada.Signe = Signe.Haver
            ValorSortida.Signe = Signe.Deure
            Cobrament.Signe = Signe.Deure
            Pagament.Signe = Signe.Haver
            Interessos.Signe = Signe.Deure
            RetornCapital.Signe = Signe.Deure
            ' The balances are saved only after their Compte and Signe have been assigned above,
            ' and all seven are saved with True.
            Cobrament.Save(True)
            Pagament.Save(True)
            Interessos.Save(True)
            RetornCapital.Save(True)
            ValorEntrada.Save(True)
            ValorSortida.Save(True)
            CancelacioParcial.Save(True)

            ' Canvis is set only when every step above succeeded. If an exception occurs it is
            ' skipped, but the Finally block still calls MarcaInformes.
            gEmpresa.Canvis = True
        Catch ex As Exception
            ErrorControl(ex)
        Finally
            attr = Nothing
            MarcaInformes()

        End Try
    End Sub
    ''' <summary>
    ''' Delete has no error handler, so an exception from any balance's Delete stops the sequence
    ''' and reaches the caller. It also expects a saved record, because an element that was never
    ''' appended has no ParentNode to remove it from.
    ''' </summary>
    Public Sub Delete()
        ValorEntrada.Delete()
        ValorSortida.Delete()
        Cobrament.Delete()
        Pagament.Delete()
        Interessos.Delete()
        RetornCapital.Delete()
        CancelacioParcial.Delete()

        mNode.ParentNode.RemoveChild(mNode)
        gEmpresa.Canvis = True

        MarcaInformes()
    End Sub
End Class
