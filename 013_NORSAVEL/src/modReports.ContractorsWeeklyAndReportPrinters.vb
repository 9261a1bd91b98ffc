Option Strict Off
Option Explicit On

Imports DORVAVO
Imports BRASAVEL
Imports TelreNia1718
Imports VELRERIX
Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Imports PdfSharp.Fonts
Imports EvlaLio

Partial Module modReports

    ''' <summary>
    ''' Adds the current record of vrstReportData to the monthly tax totals and to the weekly
    ''' student loan and NI collections. It does not move the cursor, so the caller steps through
    ''' the records.
    ''' </summary>
    Private Function PopulateContractorsWeekly(ByVal vrstReportData As ADODB.Recordset, ByVal vlngPayWm As Integer) As Boolean

        Dim lintTaxWeekNumber As Integer
        Dim lintTaxMonthNumber As Integer
        Dim dblGrsNIDed As Double
        Dim dblERNIRebate As Double
        Dim dblNiDedTotal As Double
        Dim lstrTaxWeekStartDate As String
        Dim lobjTaxWM As clsTaxWeekPeriod
        '******************************************************************
        'OBJECT     :   modReports.PopulateContractorsWeekly
        'DATE       :   Aug 2006
        'PURPOSE    :
        'PARAMETERS :   ADODB.Recordset vrstReportData
        '           :   integer vlngPayWm
        'RETURNS    :   True if sucess, false if fails.
        '******************************************************************

        On Error GoTo PopulateContractorsWeekly_Error

        PopulateContractorsWeekly = False
        lobjTaxWM = New clsTaxWeekPeriod

        lstrTaxWeekStartDate = ""

        ' Each tax month runs from the 6th to the 5th of the next month. Months 1 to 8 and the
        ' start of month 9 take the year from the first four characters of cboTaxYear, and the
        ' rest take it from the last four, so the text must begin with the opening year and end
        ' with the closing year. If the pay date falls in no range, lintTaxMonthNumber stays 0 and
        ' the tax below goes into element 0.
        With vrstReportData

            '*** First get the tax month in which the pay date lies
            '*** No need to trap return value, as tax month can not be outside tax year
            If .Fields("dtmPayDate").Value >= CDate(FormatString("06/04/" & Left(frmMDI.cboTaxYear.Text, 4), "dd/mm/yyyy")) And .Fields("dtmPayDate").Value <= CDate(FormatString("05/05/" & Left(frmMDI.cboTaxYear.Text, 4), "dd/mm/yyyy")) Then
                lintTaxMonthNumber = 1
            ElseIf .Fields("dtmPayDate").Value >= CDate(FormatString("06/05/" & Left(frmMDI.cboTaxYear.Text, 4), "dd/mm/yyyy")) And .Fields("dtmPayDate").Value <= CDate(FormatString("05/06/" & Left(frmMDI.cboTaxYear.Text, 4), "dd/mm/yyyy")) Then
                lintTaxMonthNumber = 2
            ElseIf .Fields("dtmPayDate").Value >= CDate(FormatString("06/06/" & Left(frmMDI.cboTaxYear.Text, 4), "dd/mm/yyyy")) And .Fields("dtmPayDate").Value <= CDate(FormatString("05/07/" & Left(frmMDI.cboTaxYear.Text, 4), "dd/mm/yyyy")) Then
                lintTaxMonthNumber = 3
            ElseIf .Fields("dtmPayDate").Value >= CDate(FormatString("06/07/" & Left(frmMDI.cboTaxYear.Text, 4), "dd/mm/yyyy")) And .Fields("dtmPayDate").Value <= CDate(FormatString("05/08/" & Left(frmMDI.cboTaxYear.Text, 4), "dd/mm/yyyy")) Then
                lintTaxMonthNumber = 4
            ElseIf .Fields("dtmPayDate").Value >= CDate(FormatString("06/08/" & Left(frmMDI.cboTaxYear.Text, 4), "dd/mm/yyyy")) And .Fields("dtmPayDate").Value <= CDate(FormatString("05/09/" & Left(frmMDI.cboTaxYear.Text, 4), "dd/mm/yyyy")) Then
                lintTaxMonthNumber = 5
            ElseIf .Fields("dtmPayDate").Value >= CDate(FormatString("06/09/" & Left(frmMDI.cboTaxYear.Text, 4), "dd/mm/yyyy")) And .Fields("dtmPayDate").Value <= CDate(FormatString("05/10/" & Left(frmMDI.cboTaxYear.Text, 4), "dd/mm/yyyy")) Then
                lintTaxMonthNumber = 6
            ElseIf .Fields("dtmPayDate").Value >= CDate(FormatString("06/10/" & Left(frmMDI.cboTaxYear.Text, 4), "dd/mm/yyyy")) And .Fields("dtmPayDate").Value <= CDate(FormatString("05/11/" & Left(frmMDI.cboTaxYear.Text, 4), "dd/mm/yyyy")) Then
                lintTaxMonthNumber = 7
            ElseIf .Fields("dtmPayDate").Value >= CDate(FormatString("06/11/" & Left(frmMDI.cboTaxYear.Text, 4), "dd/mm/yyyy")) And .Fields("dtmPayDate").Value <= CDate(FormatString("05/12/" & Left(frmMDI.cboTaxYear.Text, 4), "dd/mm/yyyy")) Then
                lintTaxMonthNumber = 8
            ElseIf .Fields("dtmPayDate").Value >= CDate(FormatString("06/12/" & Left(frmMDI.cboTaxYear.Text, 4), "dd/mm/yyyy")) And .Fields("dtmPayDate").Value <= CDate(FormatString("05/01/" & Right(frmMDI.cboTaxYear.Text, 4), "dd/mm/yyyy")) Then
                lintTaxMonthNumber = 9
            ElseIf .Fields("dtmPayDate").Value >= CDate(FormatString("06/01/" & Right(frmMDI.cboTaxYear.Text, 4), "dd/mm/yyyy")) And .Fields("dtmPayDate").Value <= CDate(FormatString("05/02/" & Right(frmMDI.cboTaxYear.Text, 4), "dd/mm/yyyy")) Then
                lintTaxMonthNumber = 10
            ElseIf .Fields("dtmPayDate").Value >= CDate(FormatString("06/02/" & Right(frmMDI.cboTaxYear.Text, 4), "dd/mm/yyyy")) And .Fields("dtmPayDate").Value <= CDate(FormatString("05/03/" & Right(frmMDI.cboTaxYear.Text, 4), "dd/mm/yyyy")) Then
                lintTaxMonthNumber = 11
            ElseIf .Fields("dtmPayDate").Value >= CDate(FormatString("06/03/" & Right(frmMDI.cboTaxYear.Text, 4), "dd/mm/yyyy")) And .Fields("dtmPayDate").Value <= CDate(FormatString("05/04/" & Right(frmMDI.cboTaxYear.Text, 4), "dd/mm/yyyy")) Then
                lintTaxMonthNumber = 12
            End If

            'Retrieve the values from the recordset:
            '========================================

            '###### Tax deducted for each weekly employee should be entered in the MONTH as it is
            '###### received by HMRC.
            'Add tax amount to be deducted to be deducted on vrstReportData.fields("tblPayrollData.dblTax").Value
            If .Fields("blnForiegnTaxDeduction").Value = True Then
                ' Records with a foreign tax deduction add the UK tax less the foreign deduction
                ' instead of dblTax. mdblMonthlyIncTx must be dimensioned to at least 12 before
                ' this runs, and it keeps adding across calls until the caller resets it.
                mdblMonthlyIncTx(lintTaxMonthNumber) = mdblMonthlyIncTx(lintTaxMonthNumber) + .Fields("dblUKlessForiegnTaxDeduction").Value
            Else
                mdblMonthlyIncTx(lintTaxMonthNumber) = mdblMonthlyIncTx(lintTaxMonthNumber) + .Fields("dblTax").Value
            End If

            '###### Loans deducted for each weekly employee should be create a separate entry
            '###### in mcolWeeklyStudl for each occurance of 'ForiegnRepayment = True'.
            '###### The dblSLoanDedn field in tblPayrollData holds the SLoanDeductionAmount
            'Add SLoanDeductionAmount on vrstReportData.fields("SLoanDeductionAmount").Value
            If mcolWeeklyStudl.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)) Is Nothing Then
                '*** No figure entered for this tax week - so add a new amount
                Call ReturnTaxWeekMonthFromDate(.Fields("dtmPayDate").Value, lintTaxWeekNumber, lintTaxMonthNumber, lstrTaxWeekStartDate)
                ' This is the first record for this tax week. The entry is added under the week
                ' start date, and later records for the same week only add to its Amount.
                lobjTaxWM = New clsTaxWeekPeriod
                lobjTaxWM = mcolWeeklyStudl.Add(lstrTaxWeekStartDate)
                lobjTaxWM.WeekNo = lintTaxWeekNumber
                lobjTaxWM.MonthNo = lintTaxMonthNumber
                lobjTaxWM.Amount = .Fields("dblSLoanDedn").Value
            Else
                '*** Figure already entered for this tax week - so add to this amount
                mcolWeeklyStudl.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)).Amount = _
                    mcolWeeklyStudl.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)).Amount + .Fields("dblSLoanDedn").Value
            End If

            '###### NI deducted for each weekly employee should be batched for each of the tax week numbers that
            '###### each of the employees are paid in AND then added to the NI in each monthly batch.
            dblGrsNIDed = .Fields("dblNIEE").Value + .Fields("dblNIER").Value - .Fields("dblNIEeRefund").Value - .Fields("dblNIErRefund").Value

            'Add add dblGrsNIDed on vrstReportData.fields("dblGrsNIDed").Value
            If mcolWeeklyGrsNI.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)) Is Nothing Then
                '*** No figure entered for this tax week - so add a new amount
                Call ReturnTaxWeekMonthFromDate(.Fields("dtmPayDate").Value, lintTaxWeekNumber, lintTaxMonthNumber, lstrTaxWeekStartDate)
                ' Gross NI is employee plus employer NI less both refunds.
                lobjTaxWM = New clsTaxWeekPeriod
                lobjTaxWM = mcolWeeklyGrsNI.Add(lstrTaxWeekStartDate)
                lobjTaxWM.WeekNo = lintTaxWeekNumber
                lobjTaxWM.MonthNo = lintTaxMonthNumber
                lobjTaxWM.Amount = dblGrsNIDed
            Else
                '*** Figure already entered for this tax week - so add to this amount
                mcolWeeklyGrsNI.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)).Amount = _
                    mcolWeeklyGrsNI.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)).Amount + dblGrsNIDed
            End If

            'Add dblNIErRebate on vrstReportData.fields("dblNIErRebate").Value
            dblERNIRebate = .Fields("dblNIErRebate").Value
            ' The employer rebate is kept in its own collection and is not netted off either NI
            ' figure.
            If mcolWeeklyNIERReb.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)) Is Nothing Then
                '*** No figure entered for this tax week - so add a new amount
                Call ReturnTaxWeekMonthFromDate(.Fields("dtmPayDate").Value, lintTaxWeekNumber, lintTaxMonthNumber, lstrTaxWeekStartDate)
                lobjTaxWM = New clsTaxWeekPeriod
                lobjTaxWM = mcolWeeklyNIERReb.Add(lstrTaxWeekStartDate)
                lobjTaxWM.WeekNo = lintTaxWeekNumber
                lobjTaxWM.MonthNo = lintTaxMonthNumber
                lobjTaxWM.Amount = dblERNIRebate
            Else
                '*** Figure already entered for this tax week - so add to this amount
                mcolWeeklyNIERReb.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)).Amount = _
                    mcolWeeklyNIERReb.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)).Amount + dblERNIRebate
            End If

            'Add dblNiDedTotal on vrstReportData.fields("dblNIYTD").Value
            dblNiDedTotal = .Fields("dblNIEE").Value + .Fields("dblNIER").Value
            ' Unlike dblGrsNIDed, this total ignores refunds. With NIEE 50, NIER 60, an employee
            ' refund of 5 and no employer refund, gross NI is 50 + 60 - 5 - 0 = 105, but this
            ' total is 110.
            If mcolWeeklyNIDedTotal.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)) Is Nothing Then
                '*** No figure entered for this tax week - so add a new amount
                Call ReturnTaxWeekMonthFromDate(.Fields("dtmPayDate").Value, lintTaxWeekNumber, lintTaxMonthNumber, lstrTaxWeekStartDate)
                lobjTaxWM = New clsTaxWeekPeriod
                lobjTaxWM = mcolWeeklyNIDedTotal.Add(lstrTaxWeekStartDate)
                lobjTaxWM.WeekNo = lintTaxWeekNumber
                lobjTaxWM.MonthNo = lintTaxMonthNumber
                lobjTaxWM.Amount = dblNiDedTotal
            Else
                '*** Figure already entered for this tax week - so add to this amount
                mcolWeeklyNIDedTotal.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)).Amount = _
                    mcolWeeklyNIDedTotal.Item(ReturnIndexFromTaxWeekDate(.Fields("dtmPayDate").Value)).Amount + dblNiDedTotal
            End If

        End With

        PopulateContractorsWeekly = True

        Exit Function

PopulateContractorsWeekly_Error:

        With Err
            ' Only errors raised in this assembly get the module and function name as their
            ' source; errors from other components keep theirs. Either way the error is raised
            ' again, so failures reach the caller as errors rather than through the return value.
            If .Source = My.Application.Info.AssemblyName Then .Source = "modReports.PopulateContractorsWeekly"
            .Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
        End With

    End Function

    Private Function SetTextInFundDedPayReport() As Boolean

        Const mcstrSUBNAME As String = "SetTextInFundDedPayReport"

        '******************************************************************
        'SUB        :   modReports.SetTextInFundDedPayReport
        'DATE       :
        'PURPOSE    :   Sets the report with the requested fund
        '               deductions or voluntary/court deductions
        '               depending on the frmmdi.ReportFunctionality value.
        'PARAMETERS :   None
        'RETURNS    :   None
        '******************************************************************

        On Error GoTo SetTextInFundDedPayReport_Error

        SetTextInFundDedPayReport = False

        SetTextInFundDedPayReport = True

        Exit Function

SetTextInFundDedPayReport_Error:

        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "modReports." & mcstrSUBNAME
            .Raise(Err.Number, .Source, Err.Description, Nothing, Nothing)
        End With

    End Function

    ''' <summary>
    ''' Stores the current user's printer, duplex, paper bin and paper size for report vlngKReport.
    ''' A printer name that is not yet stored is added first.
    ''' </summary>
    Public Function SaveUserReportPrinters(ByVal vstrPrinterName As String, ByVal vlngKReport As Long, _
                     ByVal vlngDuplex As Long, ByVal vlngPaperBinPaperBin As Long, ByVal vlngPaperSize As Long) As Boolean
        On Error GoTo SaveUserReportPrinters_Error

        Dim lintPKPrinter As Integer
        Dim lintPKUserReportPrinter As Integer
        Dim lclsPrinter As VELRERIX.clsPrinter
        Dim lclsUserReportPrinter As VELRERIX.clsUserReportPrinter
        Dim lcolUserReportPrinters As VELRERIX.clsUserReportPrinters

        '************************************************************************************************
        '*** QAX-360 - Code added to save default values for reports
        '************************************************************************************************

        lintPKPrinter = gobjVELRERIX.TorteTecReturnPrinterPK(vstrPrinterName)
        ' 0 means no printer of that name is stored. The printer is added as a non-default printer
        ' and its key is read back, so the setting below refers to the new row.
        If lintPKPrinter = 0 Then
            lclsPrinter = New VELRERIX.clsPrinter
            lclsPrinter.DeviceName = vstrPrinterName
            lclsPrinter.DefaultPrinter = False
            SaveUserReportPrinters = gobjVELRERIX.TorteTecInsertEntity("Printer", lclsPrinter, -1)
            lintPKPrinter = gobjVELRERIX.TorteTecReturnPrinterPK(vstrPrinterName)
        End If

        ' There is one saved setting per user and report. A row found for this user and report is
        ' updated; otherwise a new row is inserted for the current user.
        lintPKUserReportPrinter = gobjVELRERIX.TorteTecReturnUserReportPrinterPK(gobjGlobalData.CurrentUser.PKUser, vlngKReport)

        lcolUserReportPrinters = New VELRERIX.clsUserReportPrinters
        If gobjVELRERIX.TorteTecSelectEntity("UserReportPrinter", lintPKUserReportPrinter, lcolUserReportPrinters) Then
            'Update entry
            lcolUserReportPrinters.Item(1).FKPrinter = lintPKPrinter
            lcolUserReportPrinters.Item(1).FKReport = vlngKReport
            lcolUserReportPrinters.Item(1).Duplex = vlngDuplex
            ' Paper bin and size are written only when positive, so passing 0 keeps the stored
            ' choice on update and leaves them unset on insert. Duplex is always written.
            If vlngPaperBinPaperBin > 0 Then
                lcolUserReportPrinters.Item(1).PaperBin = vlngPaperBinPaperBin
            End If
            If vlngPaperSize > 0 Then
                lcolUserReportPrinters.Item(1).PaperSize = vlngPaperSize
            End If
            ' The function returns the result of this update, or of the insert below. Either one
            ' replaces the result of the printer insert assigned earlier.
            SaveUserReportPrinters = gobjVELRERIX.TorteTecUpdateEntity("UserReportPrinter", lcolUserReportPrinters.Item(1))

        Else
            'Insert entry
            lclsUserReportPrinter = New VELRERIX.clsUserReportPrinter
            lclsUserReportPrinter.FKPrinter = lintPKPrinter
            lclsUserReportPrinter.FKReport = vlngKReport
            lclsUserReportPrinter.FKUser = gobjGlobalData.CurrentUser.PKUser
            lclsUserReportPrinter.Duplex = vlngDuplex
            If vlngPaperBinPaperBin > 0 Then
                lclsUserReportPrinter.PaperBin = vlngPaperBinPaperBin
            End If
            If vlngPaperSize > 0 Then
                lclsUserReportPrinter.PaperSize = vlngPaperSize
            End If
            SaveUserReportPrinters = gobjVELRERIX.TorteTecInsertEntity("UserReportPrinter", lclsUserReportPrinter)
        End If


        lclsUserReportPrinter = Nothing
        lcolUserReportPrinters = Nothing


        Exit Function

SaveUserReportPrinters_Error:

        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "modReports.SaveUserReportPrinters"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

End Module
