''' <summary>
''' Holds one company's data as an in-memory XML document. The constructor decrypts the file to a
''' temporary copy, parses it, deletes the copy, reads scalar settings from the root's children and,
''' after an optional key-word prompt, caches the section elements. Callers edit those sections and
''' fields directly. Save writes the fields back, calls PiG and Balanc, then re-encrypts the
''' document over the original file. Saldos lookups match entries by TipusElement, Element and
''' TipusValor attributes, and SaveRepeat builds a monthly repetition plan that RepeatCompra or
''' RepeatVenda turns into new saved purchases or sales.
''' </summary>
Public Class clsEmpresa

    ''' <summary>
    ''' Path of the encrypted company file; it is both the decryption source on load and the
    ''' encryption target on save.
    ''' </summary>
    Dim mstrFile As String
    ''' <summary>
    ''' Fixed-name plain XML copy in the user's temp folder; LoadFile and Save both write it and
    ''' delete it again once they have used it.
    ''' </summary>
    Dim mstrDecFile As String
    Public Data As Xml.XmlDocument
    ''' <summary>
    ''' Taken as the document's second top-level node, so the file is expected to hold exactly one
    ''' other node, such as a declaration, before the root element.
    ''' </summary>
    Public RootNode As Xml.XmlElement
    Public Nom As String
    Friend TipusEmpresa As TipusEmpresa
    Public ImpostSocietats As Decimal
    Public Recarrec As Boolean
    ''' <summary>
    ''' IVA1 to IVA3 are loaded from and saved to elements of the same name, and GetIVA picks one by
    ''' index.
    ''' </summary>
    Public IVA0 As Decimal, IVA1 As Decimal, IVA2 As Decimal, IVA3 As Decimal
    Public RE0 As Decimal, RE1 As Decimal, RE2 As Decimal, RE3 As Decimal
    ''' <summary>
    ''' When non-empty, LoadFile prompts for a key word and must get exactly this text back before
    ''' the sections are loaded.
    ''' </summary>
    Public ParaulaClau As String
    ''' <summary>
    ''' Set only at the end of a successful LoadFile, so it stays False after a wrong key word or
    ''' any load error.
    ''' </summary>
    Public Loaded As Boolean
    Friend Mode As ModeVisual
    Friend ModeReal As ModeVisualReal
    Public MesInici As Integer
    Public Anyinici As Integer
    ''' <summary>
    ''' Loaded from the file, but Save writes its ActiveControl argument to the element rather than
    ''' this field.
    ''' </summary>
    Public UltimaVista As String
    Public IPC As Decimal
    ''' <summary>
    ''' References into Data set by LoadData, so changes made through them alter the document itself
    ''' and are written out by the next Save.
    ''' </summary>
    Public Saldos As Xml.XmlElement
    Public Inversions As Xml.XmlElement
    Public RecursosFinancers As Xml.XmlElement
    Public Compres As Xml.XmlElement
    Public Vendes As Xml.XmlElement
    Public AltresDespeses As Xml.XmlElement
    Public RecursosHumans As Xml.XmlElement
    Public Stock As Xml.XmlElement
    Public mCanvis As Boolean
    ''' <summary>
    ''' Setting it, even to the same value, refreshes the main window caption so the change marker
    ''' stays in step with this flag.
    ''' </summary>
    Public Property Canvis() As Boolean
        Get
            Canvis = mCanvis
        End Get
        Set(ByVal Value As Boolean)
            mCanvis = Value
            frmMDI.RefreshCaption()
        End Set
    End Property

    ''' <summary>
    ''' Default indexed property keyed by list name; reading a missing entry creates it with value 1
    ''' in the document.
    ''' </summary>
    Default Public Property VistaMensual(ByVal vData As String) As Integer
        Get
            VistaMensual = GetVistaMensual(vData)
        End Get
        Set(ByVal Value As Integer)
            SetVistaMensual(vData, Value)
        End Set
    End Property

    ''' <summary>
    ''' String setting stored per pair of object and name; reading a missing pair creates an empty
    ''' entry.
    ''' </summary>
    Public Property Parametre(ByVal Objecte As String, ByVal Nom As String) As String
        Get
            Parametre = GetParametre(Objecte, Nom)
        End Get
        Set(ByVal Value As String)
            SetParametre(Objecte, Nom, Value)
        End Set
    End Property

    ''' <summary>
    ''' Loading happens here, and its errors go to ErrorControl instead of propagating, so callers
    ''' must check Loaded before using the sections.
    ''' </summary>
    Public Sub New(ByVal FileName As String)

        mstrFile = FileName
        mstrDecFile = My.Computer.FileSystem.SpecialDirectories.Temp & "\ValraVia.xml"
        Me.LoadFile()

    End Sub

    Private Sub LoadFile()

        Dim enc As clsCrypt = New clsCrypt()
        Dim Key() As Byte
        Dim IV() As Byte

        Try
            Key = enc.CreateKey("<ENCRYPTION_PASSPHRASE>")
            IV = enc.CreateIV("<ENCRYPTION_PASSPHRASE>")
            ' Decrypts the whole file to the temporary path, because the XML parser below reads
            ' from that path.
            enc.EncryptOrDecryptFile(mstrFile, mstrDecFile, Key, IV, CryptoAction.ActionDecrypt)
            enc = Nothing
            'Creem el Document XML
            Data = New Xml.XmlDataDocument
            ' With no resolver, external DTDs and entities referenced by the file are not fetched
            ' while parsing.
            Data.XmlResolver = Nothing
            Data.Load(mstrDecFile)
            ' The parsed document stays in memory, so the plain copy is removed as soon as it has
            ' been read.
            My.Computer.FileSystem.DeleteFile(mstrDecFile)
            'Obtenim el node root
            RootNode = Data.ChildNodes(1)
            With RootNode
                ' Each value comes from VB's implicit conversion of the element text. A missing
                ' element or text that does not convert throws, and control jumps to the Catch
                ' with Loaded still False.
                Nom = .Item("Nom").InnerText
                ImpostSocietats = .Item("ImpostSocietats").InnerText
                Recarrec = .Item("RecarrecEquivalencia").InnerText
                IVA1 = .Item("IVA1").InnerText
                IVA2 = .Item("IVA2").InnerText
                IVA3 = .Item("IVA3").InnerText
                RE1 = .Item("RE1").InnerText
                RE2 = .Item("RE2").InnerText
                RE3 = .Item("RE3").InnerText
                ParaulaClau = .Item("ParaulaClau").InnerText
                Mode = .Item("Mode").InnerText
                Me.TipusEmpresa = .Item("TipusEmpresa").InnerText
                Anyinici = .Item("AnyInici").InnerText
                MesInici = .Item("MesInici").InnerText
                UltimaVista = .Item("UltimaVista").InnerText
                ModeReal = .Item("ModeReal").InnerText
                IPC = .Item("IPC").InnerText
            End With

            ' A wrong key word leaves the method before LoadData, so every section field stays
            ' Nothing and Loaded stays False.
            If ParaulaClau <> "" Then
                If GetPassword() <> ParaulaClau Then
                    MsgBox("Paraula clau incorrecte.", vbExclamation)
                    Exit Sub
                End If
            End If
            Me.LoadData()
            Loaded = True
        Catch ex As Exception
            ErrorControl(ex)
        Finally
            enc = Nothing
        End Try

    End Sub

    Private Sub LoadData()

        Try
            Saldos = RootNode("Saldos")
            Inversions = RootNode("Inversions")
            RecursosFinancers = RootNode("RecursosFinancers")
            Compres = RootNode("Compres")
            Vendes = RootNode("Vendes")
            AltresDespeses = RootNode("Altres")
            RecursosHumans = RootNode("RecursosHumans")
            Stock = RootNode("Stock")
        Catch ex As Exception
            ErrorControl(ex)
        End Try

    End Sub

    ''' <summary>
    ''' ActiveControl is saved as UltimaVista, so the next load can restore the view that was
    ''' active.
    ''' </summary>
    Public Sub Save(ByVal ActiveControl As String)

        Dim enc As clsCrypt = New clsCrypt()
        Dim Key() As Byte
        Dim IV() As Byte

        Try

            ' Fields are written back with VB's string conversion, which mirrors the implicit
            ' conversions used when loading.
            With RootNode
                .Item("Nom").InnerText = Me.Nom
                .Item("ImpostSocietats").InnerText = ImpostSocietats
                .Item("RecarrecEquivalencia").InnerText = Recarrec
                .Item("IVA1").InnerText = IVA1
                .Item("IVA2").InnerText = IVA2
                .Item("IVA3").InnerText = IVA3
                .Item("RE1").InnerText = RE1
                .Item("RE2").InnerText = RE2
                .Item("RE3").InnerText = RE3
                .Item("IPC").InnerText = IPC
                .Item("ParaulaClau").InnerText = ParaulaClau
                .Item("Mode").InnerText = Mode
                .Item("TipusEmpresa").InnerText = TipusEmpresa
                .Item("AnyInici").InnerText = Anyinici
                .Item("MesInici").InnerText = MesInici
                .Item("UltimaVista").InnerText = ActiveControl
                .Item("ModeReal").InnerText = ModeReal
            End With

            ' PiG and Balanc save before the document is written, so any changes they make to it
            ' are included in the encrypted file.
            Call PiG.Save()
            Call Balanc.Save()

            'Salvem i Encriptem
            Data.Save(mstrDecFile)
            ' The temporary file written just above is encrypted over the original file with the
            ' same key and IV that LoadFile used, then removed.
            Key = enc.CreateKey("<ENCRYPTION_PASSPHRASE>")
            IV = enc.CreateIV("<ENCRYPTION_PASSPHRASE>")
            enc.EncryptOrDecryptFile(mstrDecFile, mstrFile, Key, IV, CryptoAction.ActionEncrypt)
            My.Computer.FileSystem.DeleteFile(mstrDecFile)
            ' Reached only after encryption and deletion succeed, so a failed save leaves the
            ' unsaved-changes flag set.
            Me.Canvis = False

        Catch ex As Exception
            ErrorControl(ex)
        Finally
            enc = Nothing
        End Try
        GC.Collect()

    End Sub

    ''' <summary>
    ''' Shows the key-word dialog modally and returns whatever the dialog exposes as Password before
    ''' disposing of it.
    ''' </summary>
    Private Function GetPassword() As String

        Dim frm As New frmPassword
        frm.ShowDialog()
        GetPassword = frm.Password

        frm.Dispose()

    End Function

    ''' <summary>
    ''' Scans the period children of the first matching Saldos entry and returns the first non-zero
    ''' one, so children 0, 0, 150, 200 give 150. A missing entry or all-zero children give 0, and
    ''' non-numeric text ends in ErrorControl with 0.
    ''' </summary>
    Friend Function GetSingleSaldo(ByVal TipusElement As TipusElement, ByVal Element As String, ByVal TipusValor As Integer) As Decimal

        Dim xmlSaldo As Xml.XmlElement
        Dim xmlFilla As Xml.XmlElement
        Try
            xmlSaldo = GetSaldo(TipusElement, Element, TipusValor)
            If Not xmlSaldo Is Nothing Then
                xmlFilla = xmlSaldo.FirstChild
                Do While Not xmlFilla Is Nothing
                    If CDec(xmlFilla.InnerText) <> 0 Then
                        GetSingleSaldo = xmlFilla.InnerText
                        Exit Do
                    End If
                    xmlFilla = xmlFilla.NextSibling
                Loop
            End If
        Catch ex As Exception
            ErrorControl(ex)
        Finally
            xmlSaldo = Nothing
            xmlFilla = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Same scan as GetSingleSaldo, but it counts positions and returns the matching label from
    ''' gPeriodesTextes; a third child of 150 after two zeros gives gPeriodesTextes(2). Returns
    ''' Nothing when no period is non-zero.
    ''' </summary>
    Friend Function GetSinglePeriode(ByVal TipusElement As TipusElement, ByVal Element As String, ByVal TipusValor As Integer) As String

        Dim xmlSaldo As Xml.XmlElement
        Dim xmlFilla As Xml.XmlElement
        Dim i As Integer
        Try
            xmlSaldo = GetSaldo(TipusElement, Element, TipusValor)
            If Not xmlSaldo Is Nothing Then
                xmlFilla = xmlSaldo.FirstChild
                Do While Not xmlFilla Is Nothing
                    If CDec(xmlFilla.InnerText) <> 0 Then
                        GetSinglePeriode = gPeriodesTextes(i)
                        Exit Do
                    End If
                    i += 1
                    xmlFilla = xmlFilla.NextSibling
                Loop
            End If
        Catch ex As Exception
            ErrorControl(ex)
        Finally
            xmlSaldo = Nothing
            xmlFilla = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Unlike GetSaldo, this sums every matching entry rather than the first, skipping children
    ''' named Any_1. Two matching entries with children 100 and Any_1 = 300, and 50, give 150.
    ''' Attribute text is compared with the numeric arguments through VB's implicit conversion.
    ''' </summary>
    Friend Function GetTotalSaldo(ByVal TipusElement As TipusElement, ByVal Element As String, ByVal TipusValor As Integer) As Decimal

        Dim xmlFilla As Xml.XmlElement
        Dim xmlSaldo As Xml.XmlElement
        Try
            xmlSaldo = gEmpresa.Saldos.FirstChild
            While Not xmlSaldo Is Nothing
                If xmlSaldo.Attributes("TipusElement").Value = TipusElement And _
                    xmlSaldo.Attributes("Element").Value = Element And _
                    xmlSaldo.Attributes("TipusValor").Value = TipusValor Then
                    xmlFilla = xmlSaldo.FirstChild
                    Do While Not xmlFilla Is Nothing
                        If xmlFilla.Name <> "Any_1" Then
                            GetTotalSaldo += CDec(xmlFilla.InnerText)
                        End If
                        xmlFilla = xmlFilla.NextSibling
                    Loop
                End If
                xmlSaldo = xmlSaldo.NextSibling
            End While
        Catch ex As Exception
            ErrorControl(ex)
        Finally
            xmlFilla = Nothing
            xmlSaldo = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Index 1 to 3 returns the matching IVA rate; any other index, including 0, returns 0.
    ''' </summary>
    Public Function GetIVA(ByVal index As Integer)

        Select Case index
            Case 1
                GetIVA = IVA1
            Case 2
                GetIVA = IVA2
            Case 3
                GetIVA = IVA3
            Case Else
                GetIVA = 0
        End Select

    End Function

    ''' <summary>
    ''' A missing entry is created with value 1 and appended to the root, so it is saved next time,
    ''' although Canvis is not set here.
    ''' </summary>
    Private Function GetVistaMensual(ByVal Llista As Object) As Integer

        Dim xmlNode As Xml.XmlElement
        Dim xmlAttr As Xml.XmlAttribute
        Try
            ' Llista is placed between single quotes inside the XPath, so a name containing an
            ' apostrophe makes the query throw and the method returns 0 through ErrorControl.
            xmlNode = RootNode.SelectSingleNode("VistaMensual[@Llista='" & Llista & "']")
            If Not xmlNode Is Nothing Then
                GetVistaMensual = xmlNode.InnerText
                Exit Function
            End If
            xmlNode = Data.CreateElement("VistaMensual")
            xmlNode.InnerText = 1
            xmlAttr = Data.CreateAttribute("Llista")
            xmlNode.Attributes.Append(xmlAttr)
            xmlAttr.InnerText = Llista
            RootNode.AppendChild(xmlNode)
            Return 1
        Catch ex As Exception
            ErrorControl(ex)
        Finally
            xmlNode = Nothing
            xmlAttr = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Updates the entry for Llista or appends a new one; Canvis is set in Finally, so it runs on
    ''' the early exit and after an error too.
    ''' </summary>
    Private Sub SetVistaMensual(ByVal Llista As String, ByVal Val As Integer)

        Dim xmlNode As Xml.XmlElement
        Dim xmlAttr As Xml.XmlAttribute
        Try
            xmlNode = RootNode.SelectSingleNode("VistaMensual[@Llista='" & Llista & "']")
            If Not xmlNode Is Nothing Then
                xmlNode.InnerText = Val
                Exit Sub
            End If
            xmlNode = Data.CreateElement("VistaMensual")
            xmlNode.InnerText = Val
            xmlAttr = Data.CreateAttribute("Llista")
            xmlNode.Attributes.Append(xmlAttr)
            xmlAttr.InnerText = Llista
            RootNode.AppendChild(xmlNode)
        Catch ex As Exception
            ErrorControl(ex)
        Finally
            xmlNode = Nothing
            xmlAttr = Nothing
            Me.Canvis = True
        End Try

    End Sub

    ''' <summary>
    ''' Collects Saldos entries whose Compte attribute starts with the given text, so "43" matches
    ''' both "430" and "4300001". Finally always returns the collection, even a partly filled one
    ''' after an error. An entry without a Compte attribute throws and ends the scan.
    ''' </summary>
    Friend Function GetApuntsCompte(ByVal Compte As String) As Collection

        Dim xmlNode As Xml.XmlElement
        Dim Apunts As New Collection
        Try
            xmlNode = gEmpresa.Saldos.FirstChild
            While Not xmlNode Is Nothing
                If xmlNode.Attributes("Compte").Value.StartsWith(Compte) Then
                    Apunts.Add(xmlNode)
                End If
                xmlNode = xmlNode.NextSibling
            End While
        Catch ex As Exception
            GetApuntsCompte = Nothing
            ErrorControl(ex)
        Finally
            xmlNode = Nothing
            GetApuntsCompte = Apunts
        End Try

    End Function


    ''' <summary>
    ''' Reading a missing pair appends an empty Parametre element with both attributes and returns
    ''' "", without setting Canvis.
    ''' </summary>
    Private Function GetParametre(ByVal Objecte As String, ByVal Nom As String) As String

        Dim xmlNode As Xml.XmlElement
        Dim xmlAttr As Xml.XmlAttribute
        Try
            xmlNode = RootNode.SelectSingleNode("Parametre[@Objecte='" & Objecte & "'][@Nom='" & Nom & "']")
            If Not xmlNode Is Nothing Then
                GetParametre = xmlNode.InnerText
                Exit Function
            End If
            xmlNode = Data.CreateElement("Parametre")
            xmlNode.InnerText = ""
            xmlAttr = Data.CreateAttribute("Objecte")
            xmlNode.Attributes.Append(xmlAttr)
            xmlAttr.InnerText = Objecte
            xmlAttr = Data.CreateAttribute("Nom")
            xmlNode.Attributes.Append(xmlAttr)
            xmlAttr.InnerText = Nom
            RootNode.AppendChild(xmlNode)
            Return ""
        Catch ex As Exception
            ErrorControl(ex)
        Finally
            xmlNode = Nothing
            xmlAttr = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Creates or updates the element for the object and name pair; as in SetVistaMensual, Canvis
    ''' is set in Finally on every path.
    ''' </summary>
    Private Sub SetParametre(ByVal Objecte As String, ByVal Nom As String, ByVal Valor As String)

        Dim xmlNode As Xml.XmlElement
        Dim xmlAttr As Xml.XmlAttribute
        Try
            xmlNode = RootNode.SelectSingleNode("Parametre[@Objecte='" & Objecte & "'][@Nom='" & Nom & "']")
            If Not xmlNode Is Nothing Then
                xmlNode.InnerText = Valor
                Exit Sub
            End If
            xmlNode = Data.CreateElement("Parametre")
            xmlNode.InnerText = Valor
            xmlAttr = Data.CreateAttribute("Objecte")
            xmlNode.Attributes.Append(xmlAttr)
            xmlAttr.InnerText = Objecte
            xmlAttr = Data.CreateAttribute("Nom")
            xmlNode.Attributes.Append(xmlAttr)
            xmlAttr.InnerText = Nom
            RootNode.AppendChild(xmlNode)
        Catch ex As Exception
            ErrorControl(ex)
        Finally
            xmlNode = Nothing
            xmlAttr = Nothing
            Me.Canvis = True
        End Try

    End Sub

    ''' <summary>
    ''' For Personajuridica the stored rate is returned unchanged. Otherwise the result comes from
    ''' strict less-than brackets on Benefici, so 20000 gives 28 and exactly 17707.2 also gives 28.
    ''' The type test and stored rate are read from gEmpresa rather than this instance.
    ''' </summary>
    Public Function GetImpostSocietats(ByVal Benefici As Decimal) As Decimal

        If gEmpresa.TipusEmpresa = TipusEmpresa.Personajuridica Then
            GetImpostSocietats = gEmpresa.ImpostSocietats
        Else
            If Benefici < 17707.2D Then
                GetImpostSocietats = 24
            ElseIf Benefici < 33007.2D Then
                GetImpostSocietats = 28
            ElseIf Benefici < 53401.2D Then
                GetImpostSocietats = 37
            Else
                GetImpostSocietats = 43
            End If
        End If

    End Function

    ''' <summary>
    ''' Interval codes 0 to 5 map to steps of 1, 2, 3, 4, 6 and 12 months between repetitions.
    ''' </summary>
    Friend Function SaveRepeat(ByVal MInici As Integer, ByVal MFinal As Integer, ByVal AInici As Integer, ByVal AFinal As Integer, ByVal Interval As Integer, ByVal Increment As Decimal, ByVal Element As Object, ByVal Tipus As TipusElement, Optional ByVal VendaNumRebuts As Integer = 0, Optional ByVal VendaMesosPrimer As Integer = 0, Optional ByVal VendaMesosResta As Integer = 0) As Boolean

        Dim I As Decimal
        Dim Intervals As Integer
        Dim Mostres() As Repeticio
        Try
            Select Case Interval
                Case 0 'Mensualment
                    Intervals = 1
                Case 1 'Bimensualment
                    Intervals = 2
                Case 2 'Trimestralment
                    Intervals = 3
                Case 3 'Quatrimestralment
                    Intervals = 4
                Case 4 'Semestralment
                    Intervals = 6
                Case 5 'Anualment
                    Intervals = 12
            End Select
            ' Start and end become absolute month indexes. MInici 2 with AInici 0 gives 2, and
            ' MFinal 12 with AFinal 2 gives 11 + 12 = 23. If either end value is 0, the range runs
            ' to the last month, MAXIMSMESOS - 1.
            Dim intI As Integer = MInici + (12 * AInici)
            Dim intF As Integer
            If AFinal <> 0 And MFinal <> 0 Then
                intF = MFinal - 1 + (12 * (AFinal - 1))
            Else
                intF = MAXIMSMESOS - 1
            End If

            Dim c As Integer, u As Integer
            Dim AnyO As Integer

            ' One slot per absolute month; only slots reached by the stepped loop get Valor set.
            ReDim Mostres(MAXIMSMESOS - 1)
            AnyO = intI \ 12
            ' Months in the starting year keep a zero increment. Once the loop enters a later
            ' year, Increment is compounded once per year index and turned back into a percentage.
            ' With Increment 5, year 1 gives 5 and year 2 gives 1.05 × 1.05 - 1 = 10.25 percent.
            For c = intI To intF Step Intervals
                If (c \ 12) <> AnyO Then
                    I = Increment
                End If
                AnyO = c \ 12
                Mostres(c).Valor = True
                If I <> 0 Then
                    Mostres(c).Increment = 1 + (I / 100)
                    For u = 2 To AnyO
                        Mostres(c).Increment *= 1 + (I / 100)
                    Next
                    Mostres(c).Increment = (Mostres(c).Increment - 1) * 100
                End If
            Next
            ' Element must be a clsCompra or clsVenda to match Tipus; any other Tipus returns
            ' False.
            Select Case Tipus
                Case TipusElement.Compra
                    Return RepeatCompra(Element, Mostres, VendaNumRebuts, VendaMesosPrimer, VendaMesosResta)
                Case TipusElement.Venda
                    Return RepeatVenda(Element, Mostres)
            End Select
        Catch ex As Exception
            ErrorControl(ex)
        Finally

        End Try

    End Function

    ''' <summary>
    ''' The original purchase's first non-zero Valor period, MesCompra, is skipped. Months past the
    ''' first year collapse into one period per year: i = 12 to 23 give 13 and 24 to 35 give 14.
    ''' Consecutive flagged months that map to the same period are summed into one new purchase, and
    ''' each purchase is saved once its period changes.
    ''' </summary>
    Private Function RepeatCompra(ByVal Compra As clsCompra, ByVal Mesos() As Repeticio, ByVal VendaNumRebuts As Integer, ByVal VendaMesosPrimer As Integer, ByVal VendaMesosResta As Integer) As Boolean

        Dim cRepeticio As clsCompra = Nothing
        Dim MesIni As Integer = -1
        Dim mPeriode As Integer
        Dim MesOriginal As Integer, PeriodePagament As Integer
        Dim MesCompra As Integer
        Dim j As Integer, i As Integer, Mes As Integer
        Try

            For j = 0 To gPeriodes.Length - 1
                If Compra.Valor.Saldos(j) <> 0 Then
                    MesCompra = j
                    Exit For
                End If
            Next
            For i = 0 To Mesos.Length - 1
                If Mesos(i).Valor Then 'Desde el Mes 1 o 13 fins al 12 o 24 no pot anar d'any en any
                    If i <= 11 Then
                        Mes = i
                    Else
                        'Cantem l'any com a Mes!!!
                        Mes = 12 + (i \ 12)
                    End If
                    ' A repetition in the original purchase's own period is not created, since
                    ' that amount already exists.
                    If Mes <> MesCompra Then
                        ' A new period saves the previous repetition and starts a fresh purchase
                        ' with a new GUID; otherwise amounts keep adding to the current one.
                        If Mes <> MesIni Then
                            If Not cRepeticio Is Nothing Then
                                cRepeticio.Save(VendaNumRebuts, VendaMesosPrimer, VendaMesosResta)
                            End If
                            cRepeticio = New clsCompra(Guid.NewGuid.ToString)
                        End If
                        With cRepeticio
                            .Descripcio = Compra.Descripcio
                            .PorcIVA = Compra.PorcIVA
                            .MargeVenda = Compra.MargeVenda
                            Dim MSaldo As clsSaldo
                            For j = 0 To gPeriodes.Length - 1
                                If Compra.Valor.Saldos(j) <> 0 Then
                                    MSaldo = .Valor
                                    ' Only the first non-zero period of the original is copied,
                                    ' scaled by the month's increment, so an increment of 10 turns
                                    ' 100 into 110. MesOriginal records that period for the
                                    ' payment offset below.
                                    MSaldo.Saldos(Mes) += Compra.Valor.Saldos(j) * (1 + (Mesos(i).Increment / 100))
                                    MSaldo = .ValorIVA
                                    MSaldo.Saldos(Mes) += Compra.ValorIVA.Saldos(j) * (1 + (Mesos(i).Increment / 100))
                                    MSaldo = .IVA
                                    MSaldo.Saldos(Mes) += Compra.IVA.Saldos(j) * (1 + (Mesos(i).Increment / 100))
                                    MesOriginal = j
                                    Exit For
                                End If
                            Next
                            For j = 0 To gPeriodes.Length - 1
                                If Compra.Pagament.Saldos(j) <> 0 AndAlso j <> 12 Then
                                    'Obtenir el mes de la compra
                                    mPeriode = i + (j - MesOriginal)
                                    If mPeriode <= 11 Then
                                        PeriodePagament = mPeriode
                                    Else
                                        PeriodePagament = 12 + (mPeriode \ 12)  'Tot i que és l'any, el cantem com a mes
                                    End If
                                    If PeriodePagament < gPeriodes.Length Then
                                        MSaldo = .Pagament
                                        MSaldo.Saldos(PeriodePagament) += Compra.Pagament.Saldos(j) * (1 + (Mesos(i).Increment / 100))
                                    End If
                                End If
                            Next
                        End With
                    End If
                    ' Updated for every flagged month, including one skipped because it equals
                    ' MesCompra.
                    MesIni = Mes
                End If
            Next

            ' The last repetition is still open after the loop, so it is saved here with the same
            ' receipt settings.
            If Not cRepeticio Is Nothing Then
                cRepeticio.Save(VendaNumRebuts, VendaMesosPrimer, VendaMesosResta)
            End If

            Return True
        Catch ex As Exception
            ErrorControl(ex)
        Finally
            cRepeticio = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Same plan as RepeatCompra, applied to a sale: Cobrament is shifted instead of Pagament,
    ''' MargeVenda is not copied and each repetition saves with no arguments.
    ''' </summary>
    Private Function RepeatVenda(ByVal Venda As clsVenda, ByVal Mesos() As Repeticio) As Boolean

        Dim vRepeticio As clsVenda = Nothing
        Dim MesIni As Integer = -1
        Dim mPeriode As Integer
        Dim MesOriginal As Integer, PeriodeCobrament As Integer
        Dim MesVenda As Integer
        Dim j As Integer, i As Integer, Mes As Integer
        Try

            For j = 0 To gPeriodes.Length - 1
                If Venda.Valor.Saldos(j) <> 0 Then
                    MesVenda = j
                    Exit For
                End If
            Next
            For i = 0 To Mesos.Length - 1
                If Mesos(i).Valor Then 'Desde el Mes 1 o 13 fins al 12 o 24 no pot anar d'any en any
                    If i <= 11 Then
                        Mes = i
                    Else
                        'Cantem l'any com a Mes!!!
                        Mes = 12 + (i \ 12)
                    End If
                    If Mes <> MesVenda Then
                        If Mes <> MesIni Then
                            If Not vRepeticio Is Nothing Then
                                vRepeticio.Save()
                            End If
                            vRepeticio = New clsVenda(Guid.NewGuid.ToString)
                        End If
                        With vRepeticio
                            .Descripcio = Venda.Descripcio
                            .PorcIVA = Venda.PorcIVA
                            Dim MSaldo As clsSaldo
                            For j = 0 To gPeriodes.Length - 1
                                If Venda.Valor.Saldos(j) <> 0 Then
                                    MSaldo = .Valor
                                    MSaldo.Saldos(Mes) += Venda.Valor.Saldos(j) * (1 + (Mesos(i).Increment / 100))
                                    MSaldo = .ValorIVA
                                    MSaldo.Saldos(Mes) += Venda.ValorIVA.Saldos(j) * (1 + (Mesos(i).Increment / 100))
                                    MSaldo = .IVA
                                    MSaldo.Saldos(Mes) += Venda.IVA.Saldos(j) * (1 + (Mesos(i).Increment / 100))
                                    MesOriginal = j
                                    Exit For
                                End If
                            Next
                            For j = 0 To gPeriodes.Length - 1
                                If Venda.Cobrament.Saldos(j) <> 0 AndAlso j <> 12 Then
                                    'Obtenir el mes de la compra
                                    mPeriode = i + (j - MesOriginal)
                                    If mPeriode <= 11 Then
                                        PeriodeCobrament = mPeriode
                                    Else
                                        PeriodeCobrament = 12 + (mPeriode \ 12)  'Tot i que és l'any, el cantem com a mes
                                    End If
                                    If PeriodeCobrament < gPeriodes.Length Then
                                        MSaldo = .Cobrament
                                        MSaldo.Saldos(PeriodeCobrament) += Venda.Cobrament.Saldos(j) * (1 + (Mesos(i).Increment / 100))
                                    End If
                                End If
                            Next
                        End With
                    End If
                    MesIni = Mes
                End If
            Next

            If Not vRepeticio Is Nothing Then
                vRepeticio.Save()
            End If

            Return True
        Catch ex As Exception
            ErrorControl(ex)
        Finally
            vRepeticio = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Returns the first Saldos entry whose three attributes match, or Nothing. It has no error
    ''' handling, so a missing attribute throws to the caller, and it searches gEmpresa rather than
    ''' this instance.
    ''' </summary>
    Friend Function GetSaldo(ByVal TElement As TipusElement, ByVal Element As String, ByVal TValor As TipusValor) As Xml.XmlElement

        Dim xmlNode As Xml.XmlElement

        xmlNode = gEmpresa.Saldos.FirstChild
        While Not xmlNode Is Nothing
            If xmlNode.Attributes("TipusElement").Value = TElement And _
                xmlNode.Attributes("Element").Value = Element And _
                xmlNode.Attributes("TipusValor").Value = TValor Then
                Return xmlNode
            End If
            xmlNode = xmlNode.NextSibling
        End While
        xmlNode = Nothing
        Return Nothing

    End Function

    ''' <summary>
    ''' Wraps the first sale whose Compra attribute equals Codi in a new clsVenda, and returns
    ''' Nothing when none matches. A sale without that attribute throws to the caller.
    ''' </summary>
    Friend Function GetVendaDeCompra(ByVal Codi As String) As clsVenda

        Dim xmlNode As Xml.XmlElement

        xmlNode = gEmpresa.Vendes.FirstChild
        While Not xmlNode Is Nothing
            If xmlNode.Attributes("Compra").Value = Codi Then
                GetVendaDeCompra = New clsVenda(xmlNode)
                Exit While
            End If
            xmlNode = xmlNode.NextSibling
        End While
        xmlNode = Nothing

    End Function

End Class
