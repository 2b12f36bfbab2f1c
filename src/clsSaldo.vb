' Holds one row of decimal balances, with one slot per entry in gPeriodes, tagged with the
' element, value type, account and sign it belongs to, and mirrors that row to a "Saldo" XML
' element in gEmpresa.Data. A row is either built fresh from values, with a detached element that
' Save attaches and fills the first time, or rebuilt from an element already in the document. Save
' writes every field and period back into that element and flags the company as changed, and
' Delete detaches it. Only the XML constructor reads Compte and Signe; otherwise callers assign
' them before Save.
Option Strict Off
Option Explicit On

Public Class clsSaldo

    Private mNode As System.Xml.XmlElement
    Friend TipusElement As TipusElement
    Public Element As String
    Friend TipusValor As TipusValor
    ''' <summary>
    ''' The array is sized once from gPeriodes when the object is created. Save treats index 12 as
    ''' the year total of indices 0 to 11, so at least 13 periods are assumed.
    ''' </summary>
    Public Saldos(gPeriodes.Length - 1) As Decimal
    Public SubTipus As Integer
    Public Compte As String
    Friend Signe As Signe

    Friend Sub New()
    End Sub

    ''' <summary>
    ''' The reports read a line's values as Valors("saldos", Periode).
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Nom As String, ByVal Periode As Integer) As Decimal
        Get
            ' Nom is not consulted, so any name returns the balance of the given period index.
            Return Saldos(Periode)
        End Get
    End Property


    ''' <summary>
    ''' The element is created in gEmpresa.Data but not attached. Compte and Signe stay unset until
    ''' the caller assigns them.
    ''' </summary>
    Friend Sub New(ByVal TElem As TipusElement, ByVal Elem As String, ByVal TValor As Integer, Optional ByVal SubType As Integer = 0)
        Try
            TipusElement = TElem
            Element = Elem
            TipusValor = TValor
            SubTipus = SubType
            mNode = gEmpresa.Data.CreateElement("Saldo")
        Catch ex As Exception
            ErrorControl(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Only the in-memory values are zeroed; the XML element keeps its old texts until the next
    ''' Save.
    ''' </summary>
    Public Sub Clear()
        Dim i As Integer

        For i = 0 To Saldos.Length - 1
            Saldos(i) = 0
        Next
    End Sub

    ''' <summary>
    ''' Rebinds to an element already in the document. SubTipus comes from the argument, not from
    ''' the element's SubTipus attribute.
    ''' </summary>
    Friend Sub New(ByVal Parent As System.Xml.XmlElement, Optional ByVal SubType As Integer = 0)
        Dim i As Integer
        Dim Node As System.Xml.XmlElement

        Try
            mNode = Parent

            TipusElement = Parent.Attributes("TipusElement").Value()
            Element = Parent.Attributes("Element").Value()
            TipusValor = Parent.Attributes("TipusValor").Value()
            Signe = Parent.Attributes("Signe").Value()
            Compte = Parent.Attributes("Compte").Value()
            SubTipus = SubType

            ' Children are read in document order, so the nth child fills period n. The text,
            ' stored with thousands separators by Save, is converted implicitly under Option
            ' Strict Off.
            Node = Parent.FirstChild()
            Do Until Node Is Nothing
                Saldos(i) = Node.InnerText
                i = i + 1
                Node = Node.NextSibling()
            Loop

        Catch ex As Exception
            ErrorControl(ex)
        Finally
            Node = Nothing
        End Try
    End Sub

    Friend Sub Save(Optional ByVal AcumulaAny1 As Boolean = True)
        Dim i As Integer
        Dim Att As System.Xml.XmlAttribute
        Dim NewNode As System.Xml.XmlElement
        Dim dTotal As Decimal

        Try
            ' Twelve monthly balances of 100 give Saldos(12) = 1200. Callers pass False for rows
            ' whose index 12 they set themselves or that must not be summed.
            If AcumulaAny1 Then
                For i = 0 To 11
                    dTotal += Saldos(i)
                Next

                Saldos(12) = dTotal
            End If

            ' An element without children has never been saved. It is attached and given its
            ' attributes plus one child per period, named after gPeriodes with spaces turned into
            ' underscores, since XML names cannot contain spaces.
            If mNode.ChildNodes.Count = 0 Then
                gEmpresa.Saldos.AppendChild(mNode)

                Att = gEmpresa.Data.CreateAttribute("TipusElement")
                mNode.Attributes.Append(Att)
                Att = gEmpresa.Data.CreateAttribute("Element")
                mNode.Attributes.Append(Att)
                Att = gEmpresa.Data.CreateAttribute("TipusValor")
                mNode.Attributes.Append(Att)
                Att = gEmpresa.Data.CreateAttribute("Compte")
                mNode.Attributes.Append(Att)
                Att = gEmpresa.Data.CreateAttribute("Signe")
                mNode.Attributes.Append(Att)
                Att = gEmpresa.Data.CreateAttribute("SubTipus")
                mNode.Attributes.Append(Att)

                For i = 0 To gPeriodes.Length - 1
                    NewNode = gEmpresa.Data.CreateElement(Replace(gPeriodes(i), " ", "_"))
                    mNode.AppendChild(NewNode)
                Next
            End If

            mNode.Attributes("TipusElement").Value = TipusElement
            mNode.Attributes("Element").Value = Element
            mNode.Attributes("TipusValor").Value = TipusValor
            mNode.Attributes("SubTipus").Value = SubTipus
            ' A blank account is stored as "000", and the field itself is updated to match.
            If Compte = "" Then Compte = "000"
            mNode.Attributes("Compte").Value = Compte
            mNode.Attributes("Signe").Value = Signe

            i = 0
            NewNode = mNode.FirstChild()
            Do Until NewNode Is Nothing
                ' Values are written with grouping and two decimals; for example, 1234.5 becomes
                ' 1,234.50 where a comma groups thousands.
                NewNode.InnerText = Format(Saldos(i), "#,##0.#0")
                i = i + 1
                NewNode = NewNode.NextSibling()
            Loop

            gEmpresa.Canvis = True
        Catch ex As Exception
            ErrorControl(ex)
        Finally
            Att = Nothing
            NewNode = Nothing
        End Try
    End Sub

    Public Sub Delete()
        ' The element must already have been attached by Save, because its parent is taken from
        ' the node itself.
        mNode.ParentNode.RemoveChild(mNode)
        gEmpresa.Canvis = True
    End Sub
End Class
