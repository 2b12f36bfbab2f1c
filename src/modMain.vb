' Holds the application's shared state and helpers: the enums used across the program, the loaded
' company in gEmpresa and the four objects PiG, Balanc, PlaTresoreria and Ratis built for it,
' period label arrays, category name lists and grid colors. OpenCompany loads a company file,
' fills the period labels through ConfiguraPeriodesEmpresa and then builds the four objects from
' embedded resources. CreateCompany writes a default company XML, encrypts it into the Dades
' folder and opens it when nothing is loaded yet. ConfigGrid and ConfigComboPerodes read
' gPeriodesTextes and gEmpresa, so they must run after a company is open. The Get functions wrap
' modal dialogs and return values through ByRef arguments.
Imports System.IO
Imports System.Xml
Imports System.Security.Cryptography

Module modMain

    ''' <summary>
    ''' Values start at 1 and are passed to clsCrypt.EncryptOrDecryptFile to choose the direction,
    ''' as CreateCompany does with ActionEncrypt.
    ''' </summary>
    Public Enum CryptoAction
        'Define an enumerated type 
        'named CryptoAction.
        ActionEncrypt = 1
        ActionDecrypt = 2
    End Enum

    ''' <summary>
    ''' Compared against gEmpresa.Mode: Basic makes ConfigComboPerodes drop five period choices, and
    ''' Consolidat switches ConfiguraPeriodesEmpresa to yearly or quarterly labels unless ModeReal
    ''' is Mensual.
    ''' </summary>
    Public Enum ModeVisual
        Basic = 0
        Avançat = 1
        Consolidat = 2
    End Enum

    Public Enum TipusEmpresa
        Personajuridica = 0
        PersonaFisica = 1
    End Enum

    ''' <summary>
    ''' Matches gEmpresa.ModeReal; OpenCompany ticks the matching menu item, and in Consolidat mode
    ''' it picks month, quarter or year labels.
    ''' </summary>
    Public Enum ModeVisualReal
        Mensual = 0
        Trimestral = 1
        Anual = 2
    End Enum


    Public Enum Signe
        Deure = 0
        Haver = 1
    End Enum

    ''' <summary>
    ''' Values start at 1, and Consolidat and Linia are the same value 7, so a Select Case over this
    ''' enum cannot tell them apart.
    ''' </summary>
    Public Enum TipusElement
        Inversio = 1
        RecursFinancer = 2
        Compra = 3
        Venda = 4
        Altra = 5
        RecursHuma = 6
        Consolidat = 7
        ' A report line's consolidated values are written as Consolidat and looked up as Linia.
        Linia = 7
        Stock = 8
    End Enum

    ''' <summary>
    ''' gEmpresa and the four objects below are set together by OpenCompany and all reset to Nothing
    ''' when a file fails to load; MarcaInformes assumes the four are set.
    ''' </summary>
    Public gEmpresa As clsEmpresa
    Public PiG As clsPiG
    Public Balanc As clsBalanc
    Public PlaTresoreria As clsPlaTresoreria
    Public Ratis As clsRatis

    ''' <summary>
    ''' Eighteen slots, indices 0 to 17: 0 to 11 hold months and 12 to 17 hold years. InitApp fills
    ''' generic names here, while ConfiguraPeriodesEmpresa rebuilds the other two arrays from the
    ''' open company.
    ''' </summary>
    Public gPeriodes(17) As String
    Public gPeriodesTextes(17) As String
    Public gPeriodesTextesNoAny(17) As String

    ''' <summary>
    ''' Split on commas, so each name's index in the array is its position in this list, starting at
    ''' 0.
    ''' </summary>
    Public gActiusTipus As String() = Split("Cànons i altres Drets," & _
                                             "Drets de traspàs," & _
                                             "Software," & _
                                             "Terrenys," & _
                                             "Edificis," & _
                                             "Maquinària i Instal·lacions," & _
                                             "Equips Informàtics," & _
                                             "Eines," & _
                                             "Mobiliari," & _
                                             "Elements de Transport," & _
                                             "Despeses d'adequació de Local," & _
                                             "Altres Actius", ",")

    Public gRecursosHumansTipus As String() = Split("Autònom,Assalariat", ",")
    Public gRecursosFinancersTipus As String() = Split("Aportació Titulars,Subvenció,Préstec sense Interès,Préstec amb Interès,Fiança i Dipòsit,Pòlissa de Crèdit", ",")
    ''' <summary>
    ''' Split on commas, so each "-" piece becomes its own entry and "IAE,Impostos i taxes
    ''' municipals" becomes two entries; any index into this array counts them.
    ''' </summary>
    Public gDespesesTipus As String() = Split("Despeses de constitució,-," & _
                                             "Lloguers,-," & _
                                             "Subministraments exteriors,-," & _
                                             "IAE,Impostos i taxes municipals," & _
                                             "Assegurances de responsabilitat civil i altres," & _
                                             "Col·legis professionals i altres quotes," & _
                                             "Altres despeses exemptes d'IVA,-," & _
                                             "Assessoria i gestoria," & _
                                             "Prevenció riscos laborals," & _
                                             "Neteja i manteniment," & _
                                             "Altres despeses amb IVA,-," & _
                                             "Publicitat i promocions," & _
                                             "Despeses de transport," & _
                                             "Material d'oficina", ",")
    
    Public GRIDCOLOR As Color = Color.FromArgb(255, 92, 124, 158)
    Public GRIDCOLORTOTALS As Color = Color.FromArgb(255, 239, 243, 247)
    Public GRIDCOLORCONSOLIDAT As Color = Color.FromArgb(255, 208, 232, 207)
    Public INFORMECOLOR2 As Color = Color.FromArgb(255, 219, 226, 233)
    Public INFORMECOLOR3 As Color = Color.FromArgb(255, 245, 215, 215)
    Public MAXIMSMESOS As Integer = 72


    ''' <summary>
    ''' Declared without a type, so Waiting is an Object and its show and hide calls are late-bound.
    ''' </summary>
    Public Waiting = New frmWaiting

    ''' <summary>
    ''' Gives generic labels: index 0 is "Mes 1" through index 11 "Mes 12", then index 12 is "Any 1"
    ''' through index 17 "Any 6".
    ''' </summary>
    Public Sub InitApp()
        gPeriodes(0) = "Mes 1"
        gPeriodes(1) = "Mes 2"
        gPeriodes(2) = "Mes 3"
        gPeriodes(3) = "Mes 4"
        gPeriodes(4) = "Mes 5"
        gPeriodes(5) = "Mes 6"
        gPeriodes(6) = "Mes 7"
        gPeriodes(7) = "Mes 8"
        gPeriodes(8) = "Mes 9"
        gPeriodes(9) = "Mes 10"
        gPeriodes(10) = "Mes 11"
        gPeriodes(11) = "Mes 12"
        gPeriodes(12) = "Any 1"
        gPeriodes(13) = "Any 2"
        gPeriodes(14) = "Any 3"
        gPeriodes(15) = "Any 4"
        gPeriodes(16) = "Any 5"
        gPeriodes(17) = "Any 6"
    End Sub

    ''' <summary>
    ''' Shows the message and then End stops the whole application, so a Catch that calls this never
    ''' resumes its caller.
    ''' </summary>
    Public Sub ErrorControl(ByVal ex As Exception)
        MsgBox(ex.Message, MsgBoxStyle.Critical)
        End
    End Sub

    ''' <summary>
    ''' The path is relative to the current directory. A missing Dades folder is created and False
    ''' is returned; otherwise the result is True only when the folder holds at least one file of
    ''' any kind, and the default False when it is empty.
    ''' </summary>
    Public Function ExistenEmpresas() As Boolean
        Dim DataPath As String = My.Computer.FileSystem.CurrentDirectory & "\Dades"
        If Not My.Computer.FileSystem.DirectoryExists(DataPath) Then
            My.Computer.FileSystem.CreateDirectory(DataPath)
        Else
            If My.Computer.FileSystem.GetFiles(DataPath).Count <> 0 Then
                Return True
            End If
        End If
    End Function

    Public Function OpenCompany(ByVal FileName As String) As Boolean
        Dim Cursor As System.Windows.Forms.Control = Nothing
        Try
            ' The wait cursor and DoEvents let the waiting form paint before the load blocks the
            ' UI thread.
            frmMDI.Cursor = Cursors.WaitCursor
            Waiting.show()
            Application.DoEvents()
' Each pass removes and disposes one control, then jumps back to start a new enumeration rather
' than continue one over a collection that just changed; the loop ends when the panel has no
' controls left.
TornaAobrir:
            For Each Cursor In frmMDI.pnlLlista.Controls
                frmMDI.Controls.Remove(Cursor)
                Cursor.Dispose()
                GoTo TornaAobrir
            Next
            ' gEmpresa is replaced before the Loaded check, so a failed load still discards the
            ' previous company, and the Else branch then clears the other globals.
            gEmpresa = New clsEmpresa(FileName)
            If gEmpresa.Loaded Then
                ' Must run before anything that shows periods, since it reads gEmpresa.Mode,
                ' ModeReal, MesInici and Anyinici.
                ConfiguraPeriodesEmpresa()


                PiG = New clsPiG(My.Resources.PiG)
                Balanc = New clsBalanc(My.Resources.Balanc)
                PlaTresoreria = New clsPlaTresoreria(My.Resources.PlaTresoreria)
                Ratis = New clsRatis(My.Resources.Ratis)
                OpenCompany = True
                ' All three are cleared first so only the one matching ModeReal stays ticked; a
                ' value outside the three cases leaves none ticked.
                frmMDI.mnuRealAnual.Checked = False
                frmMDI.mnuRealMensual.Checked = False
                frmMDI.mnuRealTrimestral.Checked = False
                Select Case gEmpresa.ModeReal
                    Case ModeVisualReal.Anual
                        frmMDI.mnuRealAnual.Checked = True
                    Case ModeVisualReal.Mensual
                        frmMDI.mnuRealMensual.Checked = True
                    Case ModeVisualReal.Trimestral
                        frmMDI.mnuRealTrimestral.Checked = True
                End Select
                frmMDI.RefreshCaption()
                frmMDI.OpenItem(gEmpresa.UltimaVista)
            Else
                gEmpresa = Nothing
                PiG = Nothing
                Balanc = Nothing
                PlaTresoreria = Nothing
                Ratis = Nothing
                ' OpenCompany returns False on this path because its result is never set here.
                frmMDI.lblCompany.Text = "No hi ha cap empresa carregada."
            End If
        Catch ex As Exception
            ErrorControl(ex)
        Finally
            Waiting.hide()
            frmMDI.Cursor = Cursors.Default
            Cursor = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Name is used both as the stored Nom and, with spaces turned into underscores, as the file
    ''' name: "Nova Empresa" becomes Dades\Nova_Empresa.eina, so names differing only by a space
    ''' versus an underscore map to the same file.
    ''' </summary>
    Public Sub CreateCompany(ByVal Name As String)
        Dim myCrypt As New clsCrypt
        Dim xmlConfig As New XmlDocument()
        Dim xmlDeclaration As XmlDeclaration
        ' Save writes the file in the encoding named in this declaration.
        xmlDeclaration = xmlConfig.CreateXmlDeclaration("1.0", "ISO-8859-1", Nothing)
        Dim Child As XmlNode
        Try
            ' Add the new node to the document.
            xmlConfig.AppendChild(xmlDeclaration)
            Dim xmlRoot As XmlElement = xmlConfig.CreateElement("Empresa")
            xmlConfig.AppendChild(xmlRoot)

            Child = xmlConfig.CreateElement("Nom")
            Child.InnerText = Name
            xmlRoot.AppendChild(Child)

            ' Percentages are stored as text with a comma as decimal separator, e.g. "25,00" for
            ' 25.
            Child = xmlConfig.CreateElement("ImpostSocietats")
            Child.InnerText = "25,00"
            xmlRoot.AppendChild(Child)

            Child = xmlConfig.CreateElement("TipusEmpresa")
            Child.InnerText = "0"
            xmlRoot.AppendChild(Child)

            Child = xmlConfig.CreateElement("RecarrecEquivalencia")
            Child.InnerText = "False"
            xmlRoot.AppendChild(Child)

            Child = xmlConfig.CreateElement("IVA1")
            Child.InnerText = "18,00"
            xmlRoot.AppendChild(Child)
            Child = xmlConfig.CreateElement("IVA2")
            Child.InnerText = "8,00"
            xmlRoot.AppendChild(Child)
            Child = xmlConfig.CreateElement("IVA3")
            Child.InnerText = "4,00"
            xmlRoot.AppendChild(Child)
            Child = xmlConfig.CreateElement("RE1")
            Child.InnerText = "4,00"
            xmlRoot.AppendChild(Child)
            Child = xmlConfig.CreateElement("RE2")
            Child.InnerText = "1,00"
            xmlRoot.AppendChild(Child)
            Child = xmlConfig.CreateElement("RE3")
            Child.InnerText = "0,50"
            xmlRoot.AppendChild(Child)

            Child = xmlConfig.CreateElement("ParaulaClau")
            Child.InnerText = ""
            xmlRoot.AppendChild(Child)

            Child = xmlConfig.CreateElement("Mode")
            Child.InnerText = "0"
            xmlRoot.AppendChild(Child)

            Child = xmlConfig.CreateElement("AnyInici")
            ' AnyInici defaults to the current year and MesInici to 0, which
            ' ConfiguraPeriodesEmpresa reads as Gener being the first month.
            Child.InnerText = CType(Year(Now()), String)
            xmlRoot.AppendChild(Child)

            Child = xmlConfig.CreateElement("MesInici")
            Child.InnerText = "0"
            xmlRoot.AppendChild(Child)
            Child = xmlConfig.CreateElement("UltimaVista")
            Child.InnerText = "0"
            xmlRoot.AppendChild(Child)

            Child = xmlConfig.CreateElement("ModeReal")
            Child.InnerText = "0"
            xmlRoot.AppendChild(Child)

            Child = xmlConfig.CreateElement("IPC")
            Child.InnerText = "3"
            xmlRoot.AppendChild(Child)


            ' Key and IV are both derived by clsCrypt from the same passphrase; reading the file
            ' back needs the same pair.
            Dim Key As Byte() = myCrypt.CreateKey("<ENCRYPTION_PASSPHRASE>")
            Dim IV As Byte() = myCrypt.CreateIV("<ENCRYPTION_PASSPHRASE>")

            ' Empty container elements for each kind of entry, so a new company starts with no
            ' items but every list element exists.
            Child = xmlConfig.CreateElement("Inversions")
            xmlRoot.AppendChild(Child)
            Child = xmlConfig.CreateElement("RecursosFinancers")
            xmlRoot.AppendChild(Child)
            Child = xmlConfig.CreateElement("Compres")
            xmlRoot.AppendChild(Child)
            Child = xmlConfig.CreateElement("Vendes")
            xmlRoot.AppendChild(Child)
            Child = xmlConfig.CreateElement("Altres")
            xmlRoot.AppendChild(Child)
            Child = xmlConfig.CreateElement("RecursosHumans")
            xmlRoot.AppendChild(Child)

            Child = xmlConfig.CreateElement("Stock")
            xmlRoot.AppendChild(Child)
            Child = xmlConfig.CreateElement("Saldos")
            xmlRoot.AppendChild(Child)


            ' The plain XML goes to a fixed temp file name, overwritten on each call, and is then
            ' encrypted into the Dades folder as the .eina file.
            xmlConfig.Save(My.Computer.FileSystem.SpecialDirectories.Temp & "\tmp.eina.xml")
            myCrypt.EncryptOrDecryptFile(My.Computer.FileSystem.SpecialDirectories.Temp & "\tmp.eina.xml",
                                         My.Computer.FileSystem.CurrentDirectory & "\Dades\" & Name.Replace(" ", "_") & ".eina", Key, IV, CryptoAction.ActionEncrypt)
            ' An already open company is kept; the new one is opened only when none is loaded.
            If gEmpresa Is Nothing Then
                OpenCompany(My.Computer.FileSystem.CurrentDirectory & "\Dades\" & Name.Replace(" ", "_") & ".eina")
            End If
        Catch ex As Exception
            ErrorControl(ex)
        Finally
            myCrypt = Nothing
            xmlConfig = Nothing
            xmlDeclaration = Nothing
            Child = Nothing
        End Try
    End Sub


    ''' <summary>
    ''' Importe and Periodo are written only when the dialog is accepted; on cancel they keep the
    ''' caller's values and the function returns False.
    ''' </summary>
    Public Function GetSingleValue(ByRef Importe As Decimal, ByRef Periodo As Integer, ByVal DefaultValue As Decimal) As Boolean
        Dim Form As New frmValor(DefaultValue)
        Try
            Form.ShowDialog()
            If Form.Accepted Then GetSingleValue = True : Importe = Form.Import : Periodo = Convert.ToInt32(Form.Periode)
        Catch ex As Exception
            ErrorControl(ex)
        Finally
            Form.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Same pattern with frmValorRepartir starting at 0: accepting fills the amount, start and end
    ''' month and year, and increment; cancelling leaves every ByRef argument untouched and returns
    ''' False.
    ''' </summary>
    Public Function GetRangeValue(ByRef Importe As Decimal, ByRef MI As Integer, ByRef MF As Integer, ByRef AI As Integer, ByRef AF As Integer, ByRef INC As Decimal) As Boolean
        Dim Form As New frmValorRepartir(0)
        Try
            Form.ShowDialog()
            If Form.Accepted Then
                GetRangeValue = True
                Importe = Form.Import
                MI = Form.MesInici
                MF = Form.MesFinal
                AI = Form.AnyInici
                AF = Form.AnyFinal
                INC = Form.Increment
            End If
        Catch ex As Exception
            ErrorControl(ex)
        Finally
            Form.Dispose()
        End Try
    End Function


    ''' <summary>
    ''' Like GetRangeValue but with no amount, and Interval is also returned.
    ''' </summary>
    Public Function GetRangeRepeat(ByRef MI As Integer, ByRef MF As Integer, ByRef AI As Integer, ByRef AF As Integer, ByRef INT As Integer, ByRef INC As Decimal) As Boolean
        Dim Form As New frmValorRepetir
        Try
            Form.ShowDialog()
            If Form.Accepted Then
                GetRangeRepeat = True
                INC = Form.Increment
                INT = Form.Interval
                MI = Form.MesInici
                MF = Form.MesFinal
                AI = Form.AnyInici
                AF = Form.AnyFinal
            End If
        Catch ex As Exception
            ErrorControl(ex)
        Finally
            Form.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Items goes straight to frmInputBox with DefaultValue preselected; Value is set only on
    ''' acceptance.
    ''' </summary>
    Public Function GetOptionValue(ByRef Value As Integer, ByVal Items As String, ByVal DefaultValue As Integer) As Boolean
        Dim Form As New frmInputBox(Items, DefaultValue)
        Try
            Form.ShowDialog()
            If Form.Accepted Then GetOptionValue = True : Value = Form.Value
        Catch ex As Exception
            ErrorControl(ex)
        Finally
            Form.Dispose()
        End Try

    End Function
    ''' <summary>
    ''' Empty or Nothing becomes "0". A value with a dot and no comma has the dot swapped for a
    ''' comma before conversion with the current culture, so "12.5" is read as "12,5"; a value
    ''' holding both keeps its separators.
    ''' </summary>
    Public Function FormatNumericField(ByVal Value As String, ByVal Decimals As Integer) As String
        Dim Mascara As String
        Try
            If Value = "" Then Value = "0"
            If Value.Contains(".") And Not Value.Contains(",") Then
                Value = Value.Replace(".", ",")
            End If
            ' The value is rounded to Decimals places first; the mask is "#,##0" for 0 decimals,
            ' "#,##0.0" for 1 and "#,##0.#0" for 2.
            Mascara = "#,##0"
            If Decimals > 0 Then Mascara &= "." & New String("#"c, Decimals - 1) & "0"
            FormatNumericField = Format(Math.Round(CType(Value, Decimal), Decimals), Mascara)
        Catch ex As Exception
            ' Any value that fails to convert, such as "abc", formats as zero with the same mask.
            FormatNumericField = Format(Math.Round(0D, Decimals), Mascara)
        End Try
    End Function

    ''' <summary>
    ''' In Basic mode removes the last five items. The bounds are fixed when the loop starts and
    ''' removal runs from the end, so indices stay valid: 18 items lose indices 17 to 13 and keep
    ''' 13. The combo needs at least five items and gEmpresa must be set.
    ''' </summary>
    Public Sub ConfigComboPerodes(ByRef c As ComboBox)
        If gEmpresa.Mode = ModeVisual.Basic Then
            For Index As Integer = c.Items.Count - 1 To c.Items.Count - 5 Step -1
                c.Items.RemoveAt(Index)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Flags all four objects to recalculate; they must already exist, as OpenCompany leaves them
    ''' Nothing when loading fails.
    ''' </summary>
    Public Sub MarcaInformes()
        PiG.CalRecalcular = True
        Balanc.CalRecalcular = True
        PlaTresoreria.CalRecalcular = True
        Ratis.CalRecalcular = True
    End Sub

    Public Sub ConfiguraPeriodesEmpresa()
        gPeriodesTextes = New String(17) {}
        gPeriodesTextesNoAny = New String(17) {}
        Dim i As Integer
        Dim p As Integer
        ' And binds tighter than Or, so this branch runs for any mode other than Consolidat, and
        ' for Consolidat only when ModeReal is Mensual; the Else branch covers Consolidat with
        ' Anual or Trimestral.
        If gEmpresa.Mode <> ModeVisual.Consolidat Or gEmpresa.Mode = ModeVisual.Consolidat And gEmpresa.ModeReal = ModeVisualReal.Mensual Then
            p = 0
            ' The twelve month slots begin at MesInici and wrap into the next year: with MesInici
            ' 3 and Anyinici Y, slots 0 to 8 are Abril Y to Desembre Y and slots 9 to 11 are Gener
            ' to Març of Y+1.
            For i = gEmpresa.MesInici To 11
                gPeriodesTextes(p) = GetTextMes(i, gEmpresa.Anyinici)
                gPeriodesTextesNoAny(p) = GetTextMes(i, gEmpresa.Anyinici, False)
                p += 1
            Next
            For i = 0 To gEmpresa.MesInici - 1
                gPeriodesTextes(p) = GetTextMes(i, gEmpresa.Anyinici + 1)
                gPeriodesTextesNoAny(p) = GetTextMes(i, gEmpresa.Anyinici + 1, False)
                p += 1
            Next
            ' Slots 12 to 17 hold the years Anyinici to Anyinici+5.
            For i = 12 To 17
                gPeriodesTextes(i) = CType(gEmpresa.Anyinici + (i - 12), String)
                gPeriodesTextesNoAny(i) = CType(gEmpresa.Anyinici + (i - 12), String)
            Next
        Else
            For i = 0 To 17
                If gEmpresa.ModeReal = ModeVisualReal.Anual Then
                    ' Yearly labels start four years before Anyinici: slot 0 is Anyinici-4, slot 4
                    ' is Anyinici and slot 17 is Anyinici+13.
                    gPeriodesTextes(i) = CType(gEmpresa.Anyinici - (4 - i), String)
                    gPeriodesTextesNoAny(i) = CType(gEmpresa.Anyinici - (4 - i), String)
                Else
                    ' Quarterly mode uses labels T1 to T18 with no year.
                    gPeriodesTextes(i) = "T" & (i + 1)
                    gPeriodesTextesNoAny(i) = "T" & (i + 1)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Index 0 to 11 maps to a month name; any other index gives an empty name, still followed by
    ''' the year when PintarAny is True.
    ''' </summary>
    Private Function GetTextMes(ByVal Index As Integer, ByVal Any As Integer, Optional ByVal PintarAny As Boolean = True) As String
        Dim Mes As String = ""
        Select Case Index
            Case 0 : Mes = "Gener"
            Case 1 : Mes = "Febrer"
            Case 2 : Mes = "Març"
            Case 3 : Mes = "Abril"
            Case 4 : Mes = "Maig"
            Case 5 : Mes = "Juny"
            Case 6 : Mes = "Juliol"
            Case 7 : Mes = "Agost"
            Case 8 : Mes = "Setembre"
            Case 9 : Mes = "Octubre"
            Case 10 : Mes = "Novembre"
            Case 11 : Mes = "Desembre"
        End Select
        If PintarAny Then Mes &= " " & CType(Any, String)
        Return Mes
    End Function
    ''' <summary>
    ''' A 19-column grid has one leading column, so headers start at column 1; any other count
    ''' starts at column 2. Labels are taken in order from slot 0, so at most 18 columns may follow
    ''' the start column.
    ''' </summary>
    Public Sub ConfigGrid(ByVal GRD As DataGridView)
        Dim p As Integer
        Dim c As Integer
        If GRD.ColumnCount = 19 Then c = 1 Else c = 2
        For c = c To GRD.ColumnCount - 1
            GRD.Columns.Item(c).HeaderText = gPeriodesTextes(p)
            p += 1
        Next

    End Sub

    ''' <summary>
    ''' Adds every element of saldos.Saldos except index 12 and compares for exact equality:
    ''' eighteen elements of 10 sum to 170, not 180.
    ''' </summary>
    Public Function ImportIgual(ByVal Import As Decimal, ByVal saldos As clsSaldo) As Boolean
        Dim SumaSaldo As Decimal
        For Index As Integer = 0 To saldos.Saldos.Length - 1
            If Index <> 12 Then
                SumaSaldo = SumaSaldo + saldos.Saldos(Index)
            End If
        Next
        ImportIgual = Import = SumaSaldo
    End Function

    Friend Structure Repeticio
        Public Valor As Boolean
        Public Increment As Decimal
    End Structure

    ''' <summary>
    ''' Values are not grouped by prefix: Inv members use 0, 1, 2, 5, 7, 33 and 37, interleaved with
    ''' RecFin values 3, 4, 8 and 9, so the number, not the position in this list, identifies each
    ''' kind.
    ''' </summary>
    Public Enum TipusValor
        InvValor = 0
        ' Report lines keep their consolidated values with TipusValor 0.
        Dolar = 0
        InvValorIVA = 1
        InvPagament = 2
        InvAmortitzacio = 5
        InvIVA = 7

        RecFinPagament = 3
        RecFinCobrament = 4
        RecFinInteressos = 8
        RecFinRetornCapital = 9
        ReFinValorEntrada = 10
        ReFinValorSortida = 11
        ReFinCancelacioParcial = 12

        CompraValor = 13
        CompraValorIVA = 14
        CompraPagament = 15
        CompraIVA = 16

        VendaValor = 17
        VendaValorIVA = 18
        VendaCobrament = 19
        VendaIVA = 20


        RecHumMesos = 21
        RecHumSouBrut = 22
        RecHumPaguesExtres = 23
        RecHumSeguretatSocial = 24
        RecHumPagamentSeguretatSocial = 25
        RecHumDespesa = 26
        RecHumPagament = 27
        RecHumCreditors = 28

        AltraValor = 29
        AltraValorIVA = 30
        AltraPagament = 31
        AltraIVA = 32


        InvProveidor = 33
        CompraProveidor = 34
        AltraProveidor = 35

        VendaClient = 36
        InvAmortitzacioAcumulada = 37

        Stock = 38
        stockVariacio300 = 39
        stockVariacio610 = 40
    End Enum

End Module
