Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports ADODB
Imports NORSAVEL.modGeneric
Imports NORSAVEL.modMain
Imports VELRERIX.clsQTACBL
Imports VELRERIX
Imports BRASAVEL.clsParameters


Partial Module modReports

    ''' <summary>
    ''' Indexed by tax month (idxMnth), so each array must reach at least the highest TaxPeriodEnd a
    ''' report can ask for.
    ''' </summary>
    Private mdblMonthlyIncTx() As Double


    ''' <summary>
    ''' Builds one row for each kept week of each tax month, then one monthly summary row per month,
    ''' and inserts all of them into IRRemittanceExcludeCT.
    ''' </summary>
    Public Function SaveIRRemittanceExcludeCT(ByVal vobjReportValues As clsReportValues, ByVal vlngPKCompany As Integer, ByRef rblnCommitTransaction As Boolean) As Boolean

        Dim idxMnth As Integer
        Dim blnLeapYear As Boolean, blnReturn As Boolean, blnDetailRecord As Boolean
        Dim colIRRemittanceExcludeCT As clsIRRemittanceExcludeCTs, objIRRemittanceExcludeCT As clsIRRemittanceExcludeCT, objR_IRRemittanceExcludeCT As New ADODB.Recordset
        Dim colLUPayFrequency As New clsLUPayFrequencys
        Dim dblTotalNetNic As Double, dblTotalNicable((12)) As Double, dblTotalEarnings((12)) As Double
        Dim intIdxSm As Integer, intIdx As Integer, intIdxLg As Integer, lngTaxYear As Long, intBankHolidayRate As Integer, intSSPRecRate As Integer, lngTaxYearStartMonth As Integer
        Dim sFrm As System.Windows.Forms.FormCollection, frmMDIX As frmMDI
        Dim lngPayFrequencyMonthly As Integer
        Dim lngPayFrequencyWeekly As Integer

        Const cstrProcedure As String = "SaveIRRemittanceExcludeCT"

        ' WRITE TO TorteTec.
        Const cstrTable As String = "IRRemittanceExcludeCT"

        blnReturn = False
        On Error GoTo ErrHandler
        sFrm = System.Windows.Forms.Application.OpenForms
        frmMDIX = CType(sFrm("frmMDI"), frmMDI)
        ' Establish current tax year start month.
        lngTaxYearStartMonth = CInt(Right(FormatString("01/01/" & Right(frmMDIX.cboTaxYear.Text, 4), "dd/MM/yyyy"), 4))

        ' Initialise variables used to store SSP Threshold and Rate.
        blnLeapYear = IsLeapYear(lngTaxYearStartMonth)
        Call GetSSPRates(intSSPRecRate, intBankHolidayRate)
        rblnCommitTransaction = True
        blnDetailRecord = True
        colIRRemittanceExcludeCT = New clsIRRemittanceExcludeCTs
        ' If the lookup records cannot be selected, both pay-frequency keys stay 0 and every row
        ' is written with FKLUPayFrequency 0.
        If SelectLUPayFrequencyRecords(colLUPayFrequency) Then
            ' Identify the primary key for the current pay frequency.
            rblnCommitTransaction = IdentifyLUPayFrequencyRecord("Monthly", colLUPayFrequency, lngPayFrequencyMonthly)

            ' This is combined with the result of the monthly lookup, so rblnCommitTransaction
            ' reflects both lookups at this point.
            rblnCommitTransaction = IdentifyLUPayFrequencyRecord("Weekly", colLUPayFrequency, lngPayFrequencyWeekly) And rblnCommitTransaction
        End If

        ' Identify the first tax month to report on.
        If gObjReportValues.ReportId = 82 Then
            ' Report 82 always starts from tax month 1 and ignores TaxPeriodStart. This test reads
            ' the global gObjReportValues, not vobjReportValues.
            lngTaxYear = 1
        Else
            lngTaxYear = vobjReportValues.TaxPeriodStart
        End If

        ' For each month in the tax year for the given company.
        For idxMnth = lngTaxYear To vobjReportValues.TaxPeriodEnd

            ' Identify start and end collection index.
            Call ReturnCollectionIndexForTaxMonth(idxMnth, intIdxSm, intIdxLg)

            ' For each week in the tax month.
            dblTotalNetNic = 0
            ' The bounds are collection indices, not tax week numbers. ReturnTaxWeekFromIndex
            ' converts them for PayPeriod.
            For intIdx = intIdxSm To intIdxLg

                ' Skip week 57 - Not part of tax year.
                If intIdx = 57 Then
                    GoTo NextintIdx
                End If

                ' Skip empty Weeks (According to business function may need to amend)
                If SuppressWeek(intIdx) Then GoTo NextintIdx

                ' Insert a column into the table for each tax week in the month.

                ' If SSP exists for the month then add here.
                If mcolWeeklySSP.Item(CStr(intIdx)) IsNot Nothing Then
                    ' SSP goes into the module-level monthly array and is not reset here. It is
                    ' rounded to 2 places on every addition.
                    mdblMonthlySSP(idxMnth) = Format(mdblMonthlySSP(idxMnth) + mcolWeeklySSP.Item(CStr(intIdx)).Amount, mstr_CURRENCY_FORMAT)
                End If

                objIRRemittanceExcludeCT = colIRRemittanceExcludeCT.Add("")

                With objIRRemittanceExcludeCT
                    .FKCompany = vlngPKCompany
                    .FKLUPayFrequency = lngPayFrequencyWeekly
                    .FKLUTaxYear = gobjGlobalData.PKLUTaxYear
                    If (mcolWeeklyIncTx.Item(CStr(intIdx)) IsNot Nothing) Then .IncomeTax = mcolWeeklyIncTx.Item(CStr(intIdx)).Amount
                    If (mcolWeeklyStudl.Item(CStr(intIdx)) IsNot Nothing) Then .SLoan = mcolWeeklyStudl.Item(CStr(intIdx)).Amount
                    .SortOrder = CInt(intIdx)

                    ' With no gross NI for the week NetNic is left unset, even when a rebate
                    ' exists, so a rebate alone never produces a negative figure.
                    If (mcolWeeklyGrsNI.Item(CStr(intIdx)) IsNot Nothing) Then
                        If (mcolWeeklyNIReb.Item(CStr(intIdx)) Is Nothing) Then
                            .NetNic = Format(mcolWeeklyGrsNI.Item(CStr(intIdx)).Amount, mstr_CURRENCY_FORMAT)
                        Else
                            ' Example: gross NI 120.50 less rebate 20.25 gives NetNic 100.25.
                            .NetNic = Format(mcolWeeklyGrsNI.Item(CStr(intIdx)).Amount - mcolWeeklyNIReb.Item(CStr(intIdx)).Amount, mstr_CURRENCY_FORMAT)
                        End If
                    End If

                    If mcolWeeklySMPRe.Item(CStr(intIdx)) IsNot Nothing Then .MaternityPaymentRec = Format(mcolWeeklySMPRe.Item(CStr(intIdx)).Amount, mstr_CURRENCY_FORMAT)
                    If mcolWeeklySAPRe.Item(CStr(intIdx)) IsNot Nothing Then .AdoptionPaymentRec = Format(mcolWeeklySAPRe.Item(CStr(intIdx)).Amount, mstr_CURRENCY_FORMAT)
                    If mcolWeeklyOSPPRe.Item(CStr(intIdx)) IsNot Nothing Then .OrdPatPaymentRec = Format(mcolWeeklyOSPPRe.Item(CStr(intIdx)).Amount, mstr_CURRENCY_FORMAT)
                    If mcolWeeklyShPLRe.Item(CStr(intIdx)) IsNot Nothing Then .SharedPLRec = Format(mcolWeeklyShPLRe.Item(CStr(intIdx)).Amount, mstr_CURRENCY_FORMAT)
                    If mcolWeeklySMPCo.Item(CStr(intIdx)) IsNot Nothing Then .MaternityPaymentNIComp = Format(mcolWeeklySMPCo.Item(CStr(intIdx)).Amount, mstr_CURRENCY_FORMAT)
                    If mcolWeeklySAPCo.Item(CStr(intIdx)) IsNot Nothing Then .AdoptionPaymentNIComp = Format(mcolWeeklySAPCo.Item(CStr(intIdx)).Amount, mstr_CURRENCY_FORMAT)
                    If mcolWeeklyOSPPCo.Item(CStr(intIdx)) IsNot Nothing Then .OrdPatPaymentNIComp = Format(mcolWeeklyOSPPCo.Item(CStr(intIdx)).Amount, mstr_CURRENCY_FORMAT)
                    If mcolWeeklyASPPCo.Item(CStr(intIdx)) IsNot Nothing Then .AddPatPaymentNIComp = Format(mcolWeeklyASPPCo.Item(CStr(intIdx)).Amount, mstr_CURRENCY_FORMAT)
                    If mcolWeeklyShPLCo.Item(CStr(intIdx)) IsNot Nothing Then .SharedPLNIComp = Format(mcolWeeklyShPLCo.Item(CStr(intIdx)).Amount, mstr_CURRENCY_FORMAT)
                    If mcolWeeklySubContractor.Item(CStr(intIdx)) IsNot Nothing Then .SubContractorTax = Format(mcolWeeklySubContractor.Item(CStr(intIdx)).Amount, mstr_CURRENCY_FORMAT)

                    .FKUser = gobjGlobalData.CurrentUser.PKUser
                    .SortOrder = CInt(intIdx)

                    ' Add to total NIC for later subtraction of rebate.
                    dblTotalNetNic = Format(dblTotalNetNic + .NetNic, mstr_CURRENCY_FORMAT)

                    ' PayPeriod holds the tax week, while SortOrder keeps the raw index.
                    .PayPeriod = ReturnTaxWeekFromIndex(CStr(intIdx))
                    ' Only the indices listed in ReturnPayPeriodDesc get text; other weeks get an
                    ' empty description.
                    .PayPeriodDesc = ReturnPayPeriodDesc(intIdx)
                    ' Section groups each weekly row with its month's summary row.
                    .Section = idxMnth
                End With
NextintIdx:
            Next intIdx

            ' Create record for monthly remittance figures.
            objIRRemittanceExcludeCT = colIRRemittanceExcludeCT.Add("")

            With objIRRemittanceExcludeCT
                .FKCompany = vlngPKCompany
                .FKLUPayFrequency = lngPayFrequencyMonthly
                .FKLUTaxYear = gobjGlobalData.PKLUTaxYear
                .AdoptionPaymentNIComp = Format(mdblMonthlySAPCo(idxMnth), mstr_CURRENCY_FORMAT)
                .AdoptionPaymentRec = Format(mdblMonthlySAPRe(idxMnth), mstr_CURRENCY_FORMAT)
                .IncomeTax = Format(mdblMonthlyIncTx(idxMnth), mstr_CURRENCY_FORMAT)
                .MaternityPaymentNIComp = Format(mdblMonthlySMPCo(idxMnth), mstr_CURRENCY_FORMAT)
                .MaternityPaymentRec = Format(mdblMonthlySMPRe(idxMnth), mstr_CURRENCY_FORMAT)
                ' Monthly net NIC is gross NI less rebate. Example: 500.00 - 40.00 = 460.00.
                .NetNic = Format(mdblMonthlyGrsNI(idxMnth) - mdblMonthlyNIReb(idxMnth), mstr_CURRENCY_FORMAT)

                ' Add to total NIC for later subtraction of rebate.
                dblTotalNetNic = Format(dblTotalNetNic + .NetNic, mstr_CURRENCY_FORMAT)

                .OrdPatPaymentNIComp = Format(mdblMonthlyOSPPCo(idxMnth), mstr_CURRENCY_FORMAT)
                .OrdPatPaymentRec = Format(mdblMonthlyOSPPRe(idxMnth), mstr_CURRENCY_FORMAT)
                .SharedPLNIComp = Format(mdblMonthlySHPLCo(idxMnth), mstr_CURRENCY_FORMAT)
                .SharedPLRec = Format(mdblMonthlySHPLRe(idxMnth), mstr_CURRENCY_FORMAT)
                .PayPeriod = idxMnth
                .PayPeriodDesc = "Period " & CStr(idxMnth)
                .Section = idxMnth
                .SLoan = Format(mdblMonthlyStudl(idxMnth), mstr_CURRENCY_FORMAT)
                ' 100 lies above every index ReturnPayPeriodDesc handles (1 to 60), so the monthly
                ' row sorts after its weeks within a Section.
                .SortOrder = 100
                .TaxCredits = Format(mdblMonthlyTaxCR(idxMnth), mstr_CURRENCY_FORMAT)
                .SubContractorTax = Format(mdblMonthlySubContractor(idxMnth), mstr_CURRENCY_FORMAT)
                .FKUser = gobjGlobalData.CurrentUser.PKUser
            End With
        Next idxMnth

        ' Write data..
        For Each objIRRemittanceExcludeCT In colIRRemittanceExcludeCT.CollectionObj
            ' Rows are inserted one by one. A row whose insert returns False sets
            ' rblnCommitTransaction to False, and an error raised during the insert goes to the
            ' handler.
            If Not gobjVELRERIX.TorteTecInsertEntity("IRRemittanceExcludeCT", objIRRemittanceExcludeCT, -1) Then
                rblnCommitTransaction = False
            End If
        Next
        SaveIRRemittanceExcludeCT = rblnCommitTransaction
        Exit Function

' The source is relabelled only when it is "NORSAVEL" (in any case). The error is then raised
' again with its original number and description, so the caller still sees it.
ErrHandler:
        ' Trap for any errors.
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "modReports." & cstrProcedure
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Maps a week index to the text shown for a tax month boundary. The first index of a month
    ''' gives "6 &lt;month&gt; to" and the next gives "5 &lt;following month&gt;". Example: 6
    ''' returns "6 May to" and 7 returns "5 Jun". Any other index returns "".
    ''' </summary>
    Public Function ReturnPayPeriodDesc(ByVal lngWeekCount As Integer) As String

        ' Used to identify the PayPeriod Description
        Const cstrProcedure As String = "ReturnPayPeriodDesc"

        ' Initialise to a blank string
        On Error GoTo ErrHandler

        ReturnPayPeriodDesc = ""

        ' Based on the relative week in the tax year identify description of the 'Pay period'
        Select Case lngWeekCount

            Case 0 + 1 
                ReturnPayPeriodDesc = "6 Apr to"
            Case 1 + 1 
                ReturnPayPeriodDesc = "5 May"
            Case 5 + 1 
                ReturnPayPeriodDesc = "6 May to"
            Case 6 + 1 
                ReturnPayPeriodDesc = "5 Jun"
            Case 10 + 1 
                ReturnPayPeriodDesc = "6 Jun to"
            Case 11 + 1 
                ReturnPayPeriodDesc = "5 Jul"
            Case 15 + 1 
                ReturnPayPeriodDesc = "6 Jul to"
            Case 16 + 1 
                ReturnPayPeriodDesc = "5 Aug"
            Case 20 + 1 
                ReturnPayPeriodDesc = "6 Aug to"
            Case 21 + 1 
                ReturnPayPeriodDesc = "5 Sep"
            Case 25 + 1 
                ReturnPayPeriodDesc = "6 Sep to"
            Case 26 + 1 
                ReturnPayPeriodDesc = "5 Oct"
            Case 31 + 1 
                ReturnPayPeriodDesc = "6 Oct to"
            Case 32 + 1 
                ReturnPayPeriodDesc = "5 Nov"
            Case 36 + 1 
                ReturnPayPeriodDesc = "6 Nov to"
            Case 37 + 1 
                ReturnPayPeriodDesc = "5 Dec"
            Case 41 + 1 
                ReturnPayPeriodDesc = "6 Dec to"
            Case 42 + 1 
                ReturnPayPeriodDesc = "5 Jan"
            Case 47 + 1 
                ReturnPayPeriodDesc = "6 Jan to"
            Case 48 + 1 
                ReturnPayPeriodDesc = "5 Feb"
            Case 52 + 1 
                ReturnPayPeriodDesc = "6 Feb to"
            Case 53 + 1 
                ReturnPayPeriodDesc = "5 Mar"
            Case 58 + 1 
                ReturnPayPeriodDesc = "6 Mar to"
            Case 59 + 1 
                ReturnPayPeriodDesc = "5 Apr"
        End Select
        Exit Function
ErrHandler:
        ' Trap for any errors.
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "modReports." & cstrProcedure
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Fills mcnnTorteTec, which GetSQL is given in the ReturnBF functions. It returns False and
    ''' leaves mcnnTorteTec unchanged when no connection is returned.
    ''' </summary>
    Public Function SetUpConnection() As Boolean

        Dim dataADOGOLDConnection As New ADODB.Connection

        ' Establish an adodb connection to GOLD.
        Const cstrProcedure As String = "SetUpConnection"

        On Error GoTo ErrHandler

        If gobjVELRERIX.TorteTecReturnConnection(dataADOGOLDConnection) Then
            mcnnTorteTec = dataADOGOLDConnection
            SetUpConnection = True
        End If

        Exit Function

ErrHandler:
        ' Trap for any errors.
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "modReports." & cstrProcedure
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Same as SetUpConnection, but for the SqlClient connection mcnnSQLQGold.
    ''' </summary>
    Public Function SetUpSQLConnection() As Boolean

        Dim dataSQLGOLDConnection As New SqlClient.SqlConnection

        ' Establish a connection to GOLD.
        Const cstrProcedure As String = "SetUpSQLConnection"

        On Error GoTo ErrHandler

        If gobjVELRERIX.ReturnSQLConnection(dataSQLGOLDConnection) Then
            mcnnSQLQGold = dataSQLGOLDConnection
            SetUpSQLConnection = True
        End If

        Exit Function

ErrHandler:
        ' Trap for any errors.
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "modReports." & cstrProcedure
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Returns gross pay brought forward for one employee up to tax week or month vlngTaxWM. It
    ''' returns 0 when the query gives no row.
    ''' </summary>
    Public Function ReturnBFGP(ByVal vlngPKEmployee As Integer, ByVal vlngTaxWM As Integer) As Double

        ' Returns GrossPay b/fwd figure.
        Dim rqt As ADODB.Recordset, strSQL As String
        ' Holding variables.
        Dim lngHoldEmployeeId As Integer, lngHoldTaxMonth As Integer
        Const cstrProcedure As String = "ReturnBFGP"
        
        On Error GoTo ErrHandler

        rqt = New ADODB.Recordset
        strSQL = modMain.GetSQL("qryReportPressureSealPayslipGP", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

        ' Store the original EmployeeId.
        lngHoldEmployeeId = gObjReportValues.EmployeeId
        lngHoldTaxMonth = gObjReportValues.TaxPeriodEnd

        ' Set new EmployeeId.
        gObjReportValues.TaxPeriodEnd = vlngTaxWM
        ' The employee and period are swapped into the shared report values just before
        ' BuildSubReportSQL. They are put back as soon as the SQL is built.
        gObjReportValues.EmployeeId = vlngPKEmployee

        BuildSubReportSQL(strSQL, "qryReportPressureSealPayslipGP")

        ' Put back the original EmployeeId.
        gObjReportValues.EmployeeId = lngHoldEmployeeId
        gObjReportValues.TaxPeriodEnd = lngHoldTaxMonth ' (fixing the Gross Pay OpenEnded bug)
        rqt.LockType = ADODB.LockTypeEnum.adLockReadOnly

        If gobjVELRERIX.TorteTecSelectRecordset(strSQL, rqt, ADODB.LockTypeEnum.adLockReadOnly) Then
            If rqt.RecordCount > 0 Then ReturnBFGP = CDbl((rqt("SumofdblGrossPay").Value))
            rqt.Close()
        End If
        Exit Function
ErrHandler:

        ' Trap for any errors.
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "modReports." & cstrProcedure
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Uses the same refund query as ReturnBFNIER but reads the employee column.
    ''' </summary>
    Public Function ReturnBFNIEE(ByVal vlngPKEmployee As Integer, ByVal vlngTaxWM As Integer) As Double

        ' Returns employee NI refund b/fwd figure.
        Dim rqt As ADODB.Recordset, strSQL As String
        ' Holding variables.
        Dim lngHoldEmployeeId As Integer, lngHoldTaxMonth As Integer
        Const cstrProcedure As String = "ReturnBFGP"

        On Error GoTo ErrHandler

        rqt = New ADODB.Recordset
        strSQL = modMain.GetSQL("qryReportPressureSealPayslipRefund", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

        ' Store the original EmployeeId.
        lngHoldEmployeeId = gObjReportValues.EmployeeId
        lngHoldTaxMonth = gObjReportValues.TaxPeriodEnd ' (fixing the Gross Pay OpenEnded bug)

        ' Set new EmployeeId.
        gObjReportValues.TaxPeriodEnd = vlngTaxWM ' (fixing the Gross Pay OpenEnded bug)
        gObjReportValues.EmployeeId = vlngPKEmployee

        BuildSubReportSQL(strSQL, "qryReportPressureSealPayslipRefund")

        ' Put back the original EmployeeId.
        gObjReportValues.EmployeeId = lngHoldEmployeeId
        gObjReportValues.TaxPeriodEnd = lngHoldTaxMonth ' (fixing the Gross Pay OpenEnded bug)
        rqt.LockType = ADODB.LockTypeEnum.adLockReadOnly

        If gobjVELRERIX.TorteTecSelectRecordset(strSQL, rqt, ADODB.LockTypeEnum.adLockReadOnly) Then
            If rqt.RecordCount > 0 Then ReturnBFNIEE = CDbl((rqt("SumofdblNIEERefund").Value))
            rqt.Close()
        End If

        Exit Function

ErrHandler:
        ' Trap for any errors.
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "modReports." & cstrProcedure
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Uses the same refund query as ReturnBFNIEE but reads the employer column.
    ''' </summary>
    Public Function ReturnBFNIER(ByVal vlngPKEmployee As Integer, ByVal vlngTaxWM As Integer) As Double

        ' Returns employer NI refund b/fwd figure.
        Dim rqt As Recordset
        Dim strSQL As String
        ' Holding variables.
        Dim lngHoldEmployeeId As Integer
        Dim lngHoldTaxMonth As Integer
        Const cstrProcedure As String = "ReturnBFGP"

        rqt = New Recordset
        On Error GoTo ErrHandler

        strSQL = modMain.GetSQL("qryReportPressureSealPayslipRefund", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

        ' Store the original EmployeeId.
        lngHoldEmployeeId = gObjReportValues.EmployeeId
        lngHoldTaxMonth = gObjReportValues.TaxPeriodEnd ' (fixing the Gross Pay OpenEnded bug)

        ' Set new EmployeeId/TaxMonth.
        gObjReportValues.TaxPeriodEnd = vlngTaxWM ' (fixing the Gross Pay OpenEnded bug)
        gObjReportValues.EmployeeId = vlngPKEmployee

        BuildSubReportSQL(strSQL, "qryReportPressureSealPayslipRefund")

        ' Put back the original EmployeeId/TaxMonth.
        gObjReportValues.EmployeeId = lngHoldEmployeeId
        gObjReportValues.TaxPeriodEnd = lngHoldTaxMonth ' (fixing the Gross Pay OpenEnded bug)
        rqt.LockType = LockTypeEnum.adLockReadOnly

        If gobjVELRERIX.TorteTecSelectRecordset(strSQL, rqt, ADODB.LockTypeEnum.adLockReadOnly) Then
            If rqt.RecordCount > 0 Then ReturnBFNIER = CDbl(rqt.Fields("SumofdblNIERRefund").Value)
            rqt.Close()
        End If
        Exit Function

ErrHandler:
        ' Trap for any errors.
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "modReports." & cstrProcedure
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Works out the statutory sick pay that can be recovered. The threshold is the given
    ''' percentage of net NIC, truncated (not rounded) to 2 places and never below 0. Only SSP above
    ''' the threshold is recovered, at vlngSSPRecRate percent. Example: net NIC 1000, threshold 13
    ''' gives 130.00; SSP 200 leaves 70, and a rate of 100 returns 70. The result itself is not
    ''' rounded.
    ''' </summary>
    Public Function CalculateSSP(ByVal vdblNetNIC As Double, ByVal vdblSSPREC As Double, ByVal vlngSSPReimbThresh As Integer, ByVal vlngSSPRecRate As Integer) As Double

        Dim dblThresh As Double

        On Error GoTo ErrHandler

        ' Calculate percentage amount threshold for SSP rec.
        dblThresh = TruncateDecimalPlaces(vdblNetNIC * vlngSSPReimbThresh / 100, 2)

        ' A negative net NIC would give a negative threshold. Flooring it at 0 means all SSP
        ' counts as excess.
        If (dblThresh < 0) Then dblThresh = 0

        ' Calculate payrec.
        If vdblSSPREC > dblThresh Then
            CalculateSSP = (vdblSSPREC - dblThresh) * vlngSSPRecRate / 100
        Else
            CalculateSSP = 0
        End If
        Exit Function

ErrHandler:
        ' Trap for any errors.
        Const cstrProcedure As String = "CalculateSSP"
        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "modReports." & cstrProcedure
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
End Module
