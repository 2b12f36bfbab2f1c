' Edits one human-resource cost record held in a clsRecursHuma and projects its monthly pay,
' social security and payments over up to MAXIMSMESOS months. Load copies the record into the
' controls and forces a first recalculation. After that, the edit handlers call Recalcula, which
' reads the controls, runs the self-employed or the salaried calculation according to the type,
' and redraws the grid from the record's per-period totals. Both calculations build a month table
' of MesRH and then write the totals into the record, so the record changes whenever the
' projection is redrawn, not only when it is saved. The save button copies the remaining fields
' back and calls Save.
Imports System.Math
Imports System.Xml

Public Class frmRecursosHumans

    ''' <summary>
    ''' One month's amounts in the projection; Extra and Credit stay zero in the self-employed
    ''' calculation, which never sets them.
    ''' </summary>
    Private Structure MesRH
        Dim Sou As Decimal
        Dim Extra As Decimal
        Dim SS As Decimal
        Dim PagSS As Decimal
        Dim Despesa As Decimal
        Dim Pagament As Decimal
        Dim Credit As Decimal
    End Structure

    ''' <summary>
    ''' Record being edited; it is created in either constructor and is read and written by Load,
    ''' the save button and both calculation routines.
    ''' </summary>
    Private mRecursHuma As clsRecursHuma
    ''' <summary>
    ''' Re-entrancy flag: Recalcula changes checkboxes and text boxes whose events call Recalcula
    ''' again, and this flag makes those nested calls return at once.
    ''' </summary>
    Private mblnRecalcul As Boolean

    ''' <summary>
    ''' With KeyPreview set in Load, Enter moves focus to the next control, which also raises
    ''' Validated and so a recalculation; Escape closes without saving.
    ''' </summary>
    Private Sub frmRecursosHumans_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SelectNextControl(Me.ActiveControl, True, True, True, True)
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmRecursosHumans_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim chk As CheckBox
        Dim i As Integer

        Try

            Me.FlexGrid.DefaultCellStyle.SelectionBackColor = GRIDCOLOR
            Me.FlexGrid.DefaultCellStyle.SelectionForeColor = Color.White

            ' The end combos get a leading "-" meaning no end date, so their indices are shifted
            ' by one against the start combos; the calculations and MesosAny rely on that offset.
            Me.cboMesFinal.Items.Add("-")
            Me.cboAnyFinal.Items.Add("-")
            For i = 0 To 11
                Me.cboMesInici.Items.Add(gPeriodesTextesNoAny(i))
                Me.cboMesFinal.Items.Add(gPeriodesTextesNoAny(i))
            Next

            ' Years come from period slot 12 onward, so start-year index 0 corresponds to period
            ' text 12.
            For i = 12 To gPeriodes.Length - 1
                Me.cboAnyFinal.Items.Add(gPeriodesTextes(i))
                Me.cboAnyInici.Items.Add(gPeriodesTextes(i))
            Next

            Me.cboMesInici.SelectedIndex = 0
            Me.cboAnyInici.SelectedIndex = 0
            Me.cboMesFinal.SelectedIndex = 0
            Me.cboAnyFinal.SelectedIndex = 0

            ' Index 0 takes the company IPC in GetIncrement, index 1 the value typed in the
            ' matching txtInc box, which Recalcula enables only then.
            Me.cboTI1.Items.Add("Segons IPC")
            Me.cboTI1.Items.Add("Personalitzat")
            Me.cboTI2.Items.Add("Segons IPC")
            Me.cboTI2.Items.Add("Personalitzat")
            Me.cboTI3.Items.Add("Segons IPC")
            Me.cboTI3.Items.Add("Personalitzat")
            Me.cboTI4.Items.Add("Segons IPC")
            Me.cboTI4.Items.Add("Personalitzat")
            Me.cboTI5.Items.Add("Segons IPC")
            Me.cboTI5.Items.Add("Personalitzat")

            For i = 0 To gRecursosHumansTipus.Length - 1
                cboTipus.Items.Add(gRecursosHumansTipus(i))
            Next
            ' A valid type is selected first; changing the type fires a handler that zeroes txtSS,
            ' which is why txtSS is filled only after .Tipus is applied below.
            cboTipus.SelectedIndex = 0

            With mRecursHuma

                txtDescripcio.Text = .Descripcio

                cboTipus.SelectedIndex = .Tipus

                ' Type 0 stores a fixed monthly quota and any other type a percentage of pay, and
                ' the same text box shows whichever applies.
                If cboTipus.SelectedIndex = 0 Then
                    txtSS.Text = FormatNumericField(.QuotaSS, 2)
                Else
                    txtSS.Text = FormatNumericField(.PorcSS, 2)
                End If

                txtSou.Text = FormatNumericField(.Sou, 2)


                cboMesInici.SelectedIndex = .MesInici
                cboAnyInici.SelectedIndex = .AnyInici
                cboMesFinal.SelectedIndex = .MesFinal
                cboAnyFinal.SelectedIndex = .AnyFinal

                chkPaguesExtres.Checked = IIf(.TipusPagaExtra = 0, False, True)

                cboTI1.SelectedIndex = .TipusIncrement1
                cboTI2.SelectedIndex = .TipusIncrement2
                cboTI3.SelectedIndex = .TipusIncrement3
                cboTI4.SelectedIndex = .TipusIncrement4
                cboTI5.SelectedIndex = .TipusIncrement5

                txtInc1.Text = FormatNumericField(.Increment1, 2)
                txtInc2.Text = FormatNumericField(.Increment2, 2)
                txtInc3.Text = FormatNumericField(.Increment3, 2)
                txtInc4.Text = FormatNumericField(.Increment4, 2)
                txtInc5.Text = FormatNumericField(.Increment5, 2)

                ' Year increments start with the second year: period text 13 labels the first of
                ' the five, matching GetIncrement, which applies txtInc1 from month 12.
                lblInc1.Text = "Increment per " & gPeriodesTextes(13)
                lblInc2.Text = "Increment per " & gPeriodesTextes(14)
                lblInc3.Text = "Increment per " & gPeriodesTextes(15)
                lblInc4.Text = "Increment per " & gPeriodesTextes(16)
                lblInc5.Text = "Increment per " & gPeriodesTextes(17)


                ' Each seasonality checkbox carries its month, 0 to 11, in Tag; a month is active
                ' when its Mesos saldo is 1.
                For i = 0 To 11
                    For Each chk In Me.grpEstacionalitat.Controls
                        If chk.Tag = i Then
                            chk.Checked = IIf(.Mesos.Saldos(i) = 1, True, False)
                        End If
                    Next
                Next

            End With

            Me.KeyPreview = True

            ' Force skips the active-control check, so the first projection is drawn even though
            ' the form has no active control yet.
            Recalcula(True)

        Catch ex As Exception
            ErrorControl(ex)
        Finally
            chk = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' New record built from a freshly generated GUID string.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el Diseñador.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mRecursHuma = New clsRecursHuma(System.Guid.NewGuid().ToString())


    End Sub

    ''' <summary>
    ''' Rebuilds an existing record from its XML element.
    ''' </summary>
    Public Sub New(ByVal Elem As System.Xml.XmlElement)

        ' Llamada necesaria para el Diseñador.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mRecursHuma = New clsRecursHuma(Elem)

    End Sub

    ''' <summary>
    ''' Recalculating first normalises the text boxes and refreshes the record's totals, so the
    ''' saved record carries the projection shown on screen. An empty description stops here with a
    ''' warning, leaving the record unsaved and the form open.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        Dim chk As CheckBox

        With mRecursHuma

            Recalcula(False)

            If txtDescripcio.Text = "" Then
                MsgBox("Ha d'omplir la descripció per desar el Recurs Humà.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            .Descripcio = txtDescripcio.Text
            .Tipus = cboTipus.SelectedIndex
            .TipusPagaExtra = IIf(chkPaguesExtres.Checked, 1, 0)
            ' The text converts implicitly to the numeric property; Recalcula has just reformatted
            ' it to two decimals.
            .Sou = txtSou.Text

            If cboTipus.SelectedIndex = 0 Then
                .QuotaSS = txtSS.Text
            Else
                .PorcSS = txtSS.Text
            End If

            .MesInici = cboMesInici.SelectedIndex
            .AnyInici = cboAnyInici.SelectedIndex
            .MesFinal = cboMesFinal.SelectedIndex
            .AnyFinal = cboAnyFinal.SelectedIndex

            ' Cleared before refilling, so every month's flag comes only from the checkboxes: 1
            ' for checked, 0 otherwise.
            .Mesos.Clear()

            For Each chk In Me.grpEstacionalitat.Controls
                .Mesos.Saldos(chk.Tag) = IIf(chk.Checked, 1, 0)
            Next

            .Save()


            Me.Close()

        End With

        chk = Nothing

    End Sub

    Private Sub txtImport_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSou.Validated
        Recalcula(False)
    End Sub

    ''' <summary>
    ''' Central refresh: it normalises the inputs, decides which controls are enabled, picks the
    ''' calculation by type and redraws the grid. Any exception goes to ErrorControl, and Finally
    ''' always clears the re-entrancy flag so that later edits can recalculate.
    ''' </summary>
    Private Sub Recalcula(Optional ByVal Force As Boolean = False)

        Dim chk As CheckBox
        Dim intEstacionalitat(11) As Integer
        Dim blnNoEstacional As Boolean
        Dim i As Integer
        Dim row As DataGridViewRow

        If mblnRecalcul Then Exit Sub

        Try

            ' Without Force, nothing runs while no control is active, which skips the events
            ' raised as Load fills and sets the combos.
            If Not Force AndAlso Me.ActiveControl Is Nothing Then Exit Sub

            mblnRecalcul = True

            Me.txtSou.Text = FormatNumericField(Me.txtSou.Text, 2)
            Me.txtSS.Text = FormatNumericField(Me.txtSS.Text, 2)
            Me.txtInc1.Text = FormatNumericField(Me.txtInc1.Text, 2)
            Me.txtInc2.Text = FormatNumericField(Me.txtInc2.Text, 2)
            Me.txtInc3.Text = FormatNumericField(Me.txtInc3.Text, 2)
            Me.txtInc4.Text = FormatNumericField(Me.txtInc4.Text, 2)
            Me.txtInc5.Text = FormatNumericField(Me.txtInc5.Text, 2)

            Me.txtInc1.Enabled = Me.cboTI1.SelectedIndex = 1
            Me.txtInc2.Enabled = Me.cboTI2.SelectedIndex = 1
            Me.txtInc3.Enabled = Me.cboTI3.SelectedIndex = 1
            Me.txtInc4.Enabled = Me.cboTI4.SelectedIndex = 1
            Me.txtInc5.Enabled = Me.cboTI5.SelectedIndex = 1

            ' The tags index the array by month; the flag records whether at least one month is
            ' unchecked.
            For Each chk In Me.grpEstacionalitat.Controls
                intEstacionalitat(chk.Tag) = IIf(chk.Checked, 1, 0)
                If intEstacionalitat(chk.Tag) = 0 Then
                    blnNoEstacional = True
                End If
            Next

            ' With any month unchecked, extra pay is forced into the prorated mode. With all
            ' twelve checked, only type index 1 may choose, and other types get it disabled and
            ' unchecked. These Checked changes fire CheckedChanged, which the re-entrancy flag
            ' turns into a no-op.
            If blnNoEstacional Then
                Me.chkPaguesExtres.Enabled = False
                Me.chkPaguesExtres.Checked = True
            Else
                If Me.cboTipus.SelectedIndex = 1 Then
                    Me.chkPaguesExtres.Enabled = True
                Else
                    Me.chkPaguesExtres.Enabled = False
                    Me.chkPaguesExtres.Checked = False
                End If
            End If

            ' Column 2 (extra pay) and column 6 (payments) are hidden for type 0, whose Pagament
            ' always equals its Despesa.
            If Me.cboTipus.SelectedIndex = 0 Then
                Me.lblSS.Text = "Quota Mensual S.Social"
                Me.lblPorcSS.Visible = False
                Me.FlexGrid.Columns(6).Visible = False
                Me.FlexGrid.Columns(2).Visible = False
                Me.FlexGrid.Columns(5).HeaderText = "Total"

                Me.RecalculaAutonom(intEstacionalitat)
            Else
                Me.lblSS.Text = "S.Social a càrrec empresa"
                Me.lblPorcSS.Visible = True
                Me.FlexGrid.Columns(6).Visible = True
                Me.FlexGrid.Columns(2).Visible = True
                Me.FlexGrid.Columns(5).HeaderText = "Total Despesa"

                Me.RecalculaAssalariat(intEstacionalitat)
            End If

            ' The grid is rebuilt from scratch on every call, with one row per period slot.
            Me.FlexGrid.SuspendLayout()
            Me.FlexGrid.Rows.Clear()

            With mRecursHuma

                For i = 0 To .SouBrut.Saldos.Length - 1

                    ' Slot 12 is skipped: the month table folds months 0 to 11 into slots 0 to 11
                    ' and later months into slots 13 onward, so slot 12 never receives an amount.
                    If i <> 12 Then
                        row = Me.FlexGrid.Rows(Me.FlexGrid.Rows.Add())

                        row.Cells(0).Value = gPeriodesTextes(i)

                        ' Zero amounts are left blank; the others show two decimals with thousands
                        ' separators.
                        If .SouBrut.Saldos(i) <> 0 Then
                            row.Cells(1).Value = Format(.SouBrut.Saldos(i), "#,##0.#0")
                        End If

                        If .PaguesExtres.Saldos(i) <> 0 Then
                            row.Cells(2).Value = Format(.PaguesExtres.Saldos(i), "#,##0.#0")
                        End If
                        If .SeguretatSocial.Saldos(i) <> 0 Then
                            row.Cells(3).Value = Format(.SeguretatSocial.Saldos(i), "#,##0.#0")
                        End If

                        If .PagamentSeguretatSocial.Saldos(i) <> 0 Then
                            row.Cells(4).Value = Format(.PagamentSeguretatSocial.Saldos(i), "#,##0.#0")
                        End If

                        If .Despesa.Saldos(i) <> 0 Then
                            row.Cells(5).Value = Format(.Despesa.Saldos(i), "#,##0.#0")
                        End If

                        If .Pagament.Saldos(i) <> 0 Then
                            row.Cells(6).Value = Format(.Pagament.Saldos(i), "#,##0.#0")
                        End If

                    End If
                Next
            End With

            Me.FlexGrid.ResumeLayout()

        Catch ex As Exception
            ErrorControl(ex)
        Finally
            row = Nothing
            chk = Nothing

            mblnRecalcul = False
        End Try

    End Sub

    ''' <summary>
    ''' Self-employed projection: each active month costs the running pay plus the running quota,
    ''' both paid in the same month. If a text box does not convert to a number, the exception is
    ''' raised before the record is touched, so Recalcula redraws the old totals.
    ''' </summary>
    Private Sub RecalculaAutonom(ByVal Estacionalitat() As Integer)

        Dim i As Integer
        Dim intAny As Integer
        Dim intMesIni As Integer
        Dim intMesFi As Integer
        Dim sngIncrement As Decimal
        Dim sngDespesaGlobal As Decimal
        Dim tblMes() As MesRH
        Dim sngSSGlobal As Decimal

        Try

            ' The month index counts from the start of the horizon: the third month of start year
            ' index 1 gives 2 + 12 = 14.
            intMesIni = Me.cboMesInici.SelectedIndex + (Me.cboAnyInici.SelectedIndex * 12)

            ' Both end combos must be set, and their "-" entry shifts them: the third month (index
            ' 3) of end year index 2 gives (3 - 1) + (2 - 1) * 12 = 14. Without an end date, the
            ' projection runs to the last month.
            If Me.cboAnyFinal.SelectedIndex <> 0 And Me.cboMesFinal.SelectedIndex <> 0 Then
                intMesFi = Me.cboMesFinal.SelectedIndex - 1 + ((Me.cboAnyFinal.SelectedIndex - 1) * 12)
            Else
                intMesFi = MAXIMSMESOS - 1
            End If

            ReDim tblMes(MAXIMSMESOS - 1)

            sngDespesaGlobal = txtSou.Text
            sngSSGlobal = Me.txtSS.Text

            For i = intMesIni To intMesFi

                ' Month of the year, from 1 to 12: index 14 gives 15 Mod 12 = 3, and index 11
                ' gives 0, which becomes 12.
                intAny = (i + 1) Mod 12
                If intAny = 0 Then intAny = 12

                ' The increment compounds because the running pay is carried from month to month:
                ' 1000 with 3% then 2% becomes 1030 in year 2 and 1050.60 in year 3. The percent
                ' keeps its two decimals, so 2.5 is applied as 0.025.
                sngIncrement = 1 + Round((Me.GetIncrement(i) / 100), 4)
                ' The factor is 1 except in the first month of a year, and it is applied before
                ' the seasonality check, so pay keeps rising through inactive months too.
                sngDespesaGlobal = sngDespesaGlobal * sngIncrement
                sngSSGlobal = sngSSGlobal * sngIncrement

                ' Only months whose seasonality flag is set get amounts; the others stay zero in
                ' the table.
                If Estacionalitat(intAny - 1) = 1 Then
                    tblMes(i).Sou = sngDespesaGlobal
                    tblMes(i).Pagament = sngDespesaGlobal + sngSSGlobal
                    tblMes(i).SS = sngSSGlobal
                    tblMes(i).PagSS = sngSSGlobal
                    tblMes(i).Despesa = tblMes(i).Sou + tblMes(i).SS
                End If
            Next

            ' Every per-period total is cleared before summing, so a shorter range leaves no stale
            ' amounts behind.
            With mRecursHuma

                'Esborra els meus
                .SouBrut.Clear()
                .PaguesExtres.Clear()
                .SeguretatSocial.Clear()
                .PagamentSeguretatSocial.Clear()
                .Despesa.Clear()
                .Pagament.Clear()
                .Creditor.Clear()

                'calculs anuals
                For i = 0 To tblMes.Length - 1

                    ' Folding rule: the first twelve months keep their own slot, and from month 12
                    ' onward each month goes to 12 + year, so months 12 to 23 land in slot 13 and
                    ' months 24 to 35 in slot 14.
                    If i <= 11 Then
                        intAny = i
                    Else
                        intAny = 12 + (i \ 12)
                    End If

                    .SouBrut.Saldos(intAny) += tblMes(i).Sou
                    .PaguesExtres.Saldos(intAny) += tblMes(i).Extra
                    .SeguretatSocial.Saldos(intAny) += tblMes(i).SS
                    .PagamentSeguretatSocial.Saldos(intAny) += tblMes(i).PagSS
                    .Despesa.Saldos(intAny) += tblMes(i).Despesa
                    .Pagament.Saldos(intAny) += tblMes(i).Pagament
                    .Creditor.Saldos(intAny) += tblMes(i).Credit
                Next

            End With

        Catch ex As Exception
            ErrorControl(ex)
        Finally


        End Try

    End Sub

    ''' <summary>
    ''' Salaried projection: pay, social security as a percentage, extra pay either prorated or paid
    ''' in bulk, and social security paid one month after it accrues. The loop runs one month past
    ''' the end so that this last payment and the year-end credit are recorded.
    ''' </summary>
    Private Sub RecalculaAssalariat(ByVal Estacionalitat() As Integer)

        Dim sngIncrement As Decimal
        Dim sngPagamentExtraBrut As Decimal
        Dim sngPagamentExtraNet As Decimal
        Dim sngDespesaGlobal As Decimal
        Dim sngSSGlobal As Decimal
        Dim tblMes() As MesRH
        Dim sngCreditor As Decimal
        Dim intMesos As Integer
        Dim intPeriode As Integer
        Dim intIni As Integer
        Dim intFin As Integer
        Dim intAny As Integer
        Dim intPagExtraVen As Integer
        Dim intMesos2 As Integer
        Dim intMesosPaga As Integer

        Try

            intIni = Me.cboMesInici.SelectedIndex + (Me.cboAnyInici.SelectedIndex * 12)

            If Me.cboAnyFinal.SelectedIndex <> 0 And Me.cboMesFinal.SelectedIndex <> 0 Then
                intFin = Me.cboMesFinal.SelectedIndex - 1 + ((Me.cboAnyFinal.SelectedIndex - 1) * 12)
            Else
                intFin = MAXIMSMESOS - 1
            End If


            ' Keeps the real last month: only months up to it accrue pay, while the month appended
            ' below only receives the social security paid late.
            intMesos2 = intFin

            ' No month is appended at the last month of the horizon, because the table has no next
            ' slot.
            If intFin < MAXIMSMESOS - 1 Then
                intFin += 1
            End If

            ReDim tblMes(MAXIMSMESOS - 1)

            sngDespesaGlobal = Me.txtSou.Text
            sngSSGlobal = Me.txtSS.Text

            ' The extra pass at intFin + 1 only runs the year-start credit check and then leaves
            ' the loop.
            For intPeriode = intIni To intFin + 1

                intAny = (intPeriode + 1) Mod 12
                If intAny = 0 Then intAny = 12

                ' Year number counted from 1: index 14 gives 14 \ 12 + 1 = 2.
                intMesos = ((intPeriode \ 12) + 1)

                ' At the first month of a year, the latest active month is credited with
                ' sngCreditor, the social security of the month just ended, which is still unpaid
                ' at year-end.
                If intAny = 1 And intPagExtraVen > 0 Then
                    tblMes(intPagExtraVen).Credit = sngCreditor
                End If

                If intPeriode > intFin Then Exit For

                ' Replaced by the count of that year's active months inside the start–end range,
                ' from MesosAny.
                intMesos = MesosAny(intMesos, Estacionalitat)

                ' Social security accrued last month is paid this month.
                tblMes(intPeriode).PagSS = sngCreditor

                sngIncrement = 1 + Round((Me.GetIncrement(intPeriode) / 100), 4)
                sngDespesaGlobal = sngDespesaGlobal * sngIncrement
                sngSSGlobal = sngSSGlobal * sngIncrement


                ' The intMesos2 test keeps the appended month from accruing pay.
                If Estacionalitat(intAny - 1) = 1 And intPeriode <= intFin And intPeriode <= intMesos2 Then

                    ' Counts active months since the last bulk extra payment; intPagExtraVen
                    ' remembers the latest active month for the year-end credit.
                    intMesosPaga += 1

                    intPagExtraVen = intPeriode

                    If Me.chkPaguesExtres.Checked Then
                        ' (intMesos * 2 / 12) / intMesos reduces to one sixth, so pay of 1200
                        ' gives 200 in each active month: two extra payments spread over twelve
                        ' months.
                        sngPagamentExtraBrut = sngDespesaGlobal * ((intMesos * 2) / 12) / intMesos
                    Else
                        ' Without prorating, the sixth and twelfth months pay one sixth of pay for
                        ' each active month accumulated, so six active months at 1200 give 1200,
                        ' and the counter restarts.
                        If intAny = 6 Or intAny = 12 Then
                            sngPagamentExtraBrut = sngDespesaGlobal / 6 * intMesosPaga
                            intMesosPaga = 0
                        End If
                    End If

                    ' Social security is always charged on the prorated share of extra pay,
                    ' whichever payment mode is chosen.
                    sngPagamentExtraNet = sngDespesaGlobal * ((intMesos * 2) / 12) / intMesos

                    tblMes(intPeriode).Sou = sngDespesaGlobal
                    ' With pay of 1200 and 30 percent, this gives 360 on pay plus 60 on the 200
                    ' share, 420 in all, each part rounded to cents.
                    tblMes(intPeriode).SS = Round(((tblMes(intPeriode).Sou * sngSSGlobal) / 100), 2) + Round((sngPagamentExtraNet * sngSSGlobal) / 100, 2)
                    tblMes(intPeriode).Extra = Round(sngPagamentExtraBrut, 2)
                    tblMes(intPeriode).Despesa = tblMes(intPeriode).SS + tblMes(intPeriode).Sou + tblMes(intPeriode).Extra

                End If

                ' Carried into the next month, where it becomes PagSS and, at a year boundary, the
                ' credit.
                sngCreditor = tblMes(intPeriode).SS

                ' Computed for every month in the loop, so the month after an active one still
                ' records the late social security payment.
                tblMes(intPeriode).Pagament = tblMes(intPeriode).PagSS + tblMes(intPeriode).Sou + tblMes(intPeriode).Extra

                ' Reset every month so that, without prorating, months other than 6 and 12 show no
                ' extra pay.
                sngPagamentExtraBrut = 0

            Next

            ' Same clearing and yearly folding as the self-employed calculation; Creditor receives
            ' amounts only here.
            With mRecursHuma

                'Esborra els meus
                .SouBrut.Clear()
                .PaguesExtres.Clear()
                .SeguretatSocial.Clear()
                .PagamentSeguretatSocial.Clear()
                .Despesa.Clear()
                .Pagament.Clear()
                .Creditor.Clear()

                'calculs anuals
                For intPeriode = 0 To tblMes.Length - 1

                    If intPeriode <= 11 Then
                        intAny = intPeriode
                    Else
                        intAny = 12 + (intPeriode \ 12)
                    End If

                    .SouBrut.Saldos(intAny) += tblMes(intPeriode).Sou
                    .PaguesExtres.Saldos(intAny) += tblMes(intPeriode).Extra
                    .SeguretatSocial.Saldos(intAny) += tblMes(intPeriode).SS
                    .PagamentSeguretatSocial.Saldos(intAny) += tblMes(intPeriode).PagSS
                    .Despesa.Saldos(intAny) += tblMes(intPeriode).Despesa
                    .Pagament.Saldos(intAny) += tblMes(intPeriode).Pagament
                    .Creditor.Saldos(intAny) += tblMes(intPeriode).Credit
                Next

            End With

        Catch ex As Exception
            ErrorControl(ex)
        Finally


        End Try

    End Sub

    ''' <summary>
    ''' Counts the active months of year Any (counted from 1) that lie inside the chosen start and
    ''' end. The start year begins at the start month, the end year stops at the end month, and
    ''' other years span all twelve months. With all months active and a start at the fourth month
    ''' of the first year, the count is 12 - 4 + 1 = 9.
    ''' </summary>
    Private Function MesosAny(ByVal Any As Integer, ByVal Estacionalitat() As Integer) As Integer

        Dim intMesos As Integer
        Dim i As Integer
        Dim intIni As Integer
        Dim intFi As Integer


        If Any = Me.cboAnyInici.SelectedIndex + 1 Then
            intIni = Me.cboMesInici.SelectedIndex + 1
        Else
            intIni = 1
        End If

        ' The end combos have "-" at index 0, so their indices already equal the year and month
        ' counted from 1; with no end set, index 0 never matches a year.
        If Any = Me.cboAnyFinal.SelectedIndex Then
            intFi = Me.cboMesFinal.SelectedIndex
        Else
            intFi = 12
        End If

        For i = intIni To intFi
            If Estacionalitat(i - 1) = 1 Then
                intMesos += 1
            End If
        Next

        MesosAny = intMesos

    End Function

    ''' <summary>
    ''' A quota and a percentage mean different things, so switching type zeroes the value rather
    ''' than reinterpreting it.
    ''' </summary>
    Private Sub cboTipus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTipus.SelectedIndexChanged
        Me.txtSS.Text = 0
        Recalcula(False)
    End Sub

    Private Sub txtSS_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSS.Validated
        Recalcula(False)
    End Sub

    ''' <summary>
    ''' Keeps the end month and end year either both set or both "-". Clearing the month clears the
    ''' year, picking a month with no year takes the start year, picking a year with no month takes
    ''' the last month, and clearing the year clears the month. These assignments raise this handler
    ''' again, which then finds the pair consistent.
    ''' </summary>
    Private Sub cboPeriode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMesInici.SelectedIndexChanged, cboAnyInici.SelectedIndexChanged, cboMesFinal.SelectedIndexChanged, cboAnyFinal.SelectedIndexChanged

        If sender.name = cboMesFinal.Name Then
            If Me.cboMesFinal.SelectedIndex = 0 And Me.cboAnyFinal.SelectedIndex <> 0 Then
                Me.cboAnyFinal.SelectedIndex = 0
            ElseIf Me.cboMesFinal.SelectedIndex <> 0 And Me.cboAnyFinal.SelectedIndex = 0 Then
                ' Start index + 1 is the same year in the end list, which has "-" at index 0.
                Me.cboAnyFinal.SelectedIndex = Me.cboAnyInici.SelectedIndex + 1
            End If
        End If

        If sender.name = cboAnyFinal.Name Then
            If Me.cboMesFinal.SelectedIndex = 0 And Me.cboAnyFinal.SelectedIndex <> 0 Then
                ' Index 12 is the last month, shifted by the "-" entry.
                Me.cboMesFinal.SelectedIndex = 12
            ElseIf Me.cboMesFinal.SelectedIndex <> 0 And Me.cboAnyFinal.SelectedIndex = 0 Then
                Me.cboMesFinal.SelectedIndex = 0
            End If
        End If

        Recalcula(False)

    End Sub

    Private Sub chkPaguesExtres_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPaguesExtres.CheckedChanged
        Recalcula(False)
    End Sub

    ''' <summary>
    ''' Seasonality checkboxes; each change redraws the projection.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged, CheckBox3.CheckedChanged, CheckBox4.CheckedChanged, CheckBox5.CheckedChanged, CheckBox6.CheckedChanged, CheckBox7.CheckedChanged, CheckBox8.CheckedChanged, CheckBox9.CheckedChanged, CheckBox10.CheckedChanged, CheckBox11.CheckedChanged, CheckBox12.CheckedChanged, CheckBox13.CheckedChanged
        Recalcula(False)
    End Sub

    ''' <summary>
    ''' Year increments and their source combos; custom values count only when their combo is at
    ''' index 1.
    ''' </summary>
    Private Sub txtInc1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInc1.Validated, txtInc2.Validated, txtInc3.Validated, txtInc4.Validated, txtInc5.Validated, cboTI5.SelectedIndexChanged, cboTI4.SelectedIndexChanged, cboTI3.SelectedIndexChanged, cboTI2.SelectedIndexChanged, cboTI1.SelectedIndexChanged
        Recalcula(False)
    End Sub

    ''' <summary>
    ''' Returns the percentage increment for month index Mes, which is non-zero only in the first
    ''' month of years 2 to 6: month 12 uses cboTI1, month 24 uses cboTI2, and so on up to month 60
    ''' with cboTI5. Every other month, including month 0 and months from year 7 on, returns 0.
    ''' </summary>
    Private Function GetIncrement(ByVal Mes As Integer) As Decimal
        Dim i As Decimal

        If Mes Mod 12 = 0 Then

            Select Case Mes \ 12

                Case 1
                    If Me.cboTI1.SelectedIndex = 0 Then
                        i = gEmpresa.IPC
                    Else
                        i = Me.txtInc1.Text
                    End If

                Case 2
                    If Me.cboTI2.SelectedIndex = 0 Then
                        i = gEmpresa.IPC
                    Else
                        i = Me.txtInc2.Text
                    End If

                Case 3
                    If Me.cboTI3.SelectedIndex = 0 Then
                        i = gEmpresa.IPC
                    Else
                        i = Me.txtInc3.Text
                    End If

                Case 4
                    If Me.cboTI4.SelectedIndex = 0 Then
                        i = gEmpresa.IPC
                    Else
                        i = Me.txtInc4.Text
                    End If

                Case 5
                    If Me.cboTI5.SelectedIndex = 0 Then
                        i = gEmpresa.IPC
                    Else
                        i = Me.txtInc5.Text
                    End If

                Case Else
                    i = 0
            End Select

            Return i
        End If

        Return 0
    End Function

End Class
