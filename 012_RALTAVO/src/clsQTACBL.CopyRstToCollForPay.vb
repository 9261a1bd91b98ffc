' Turns every row of an ADO recordset of pay data into a pay object in a new collection, which it
' hands back through a ByRef parameter, and reports whether the recordset had rows. Each column is
' read by name and checked for a database null. A null gets a fixed default for its type: -1 for
' lng columns, 0 for dbl, False for bln, an empty string for str and one fixed date literal for
' dtm. Lookups that fail with error 3265 are skipped so the remaining fields still load. Any other
' error is passed up to the caller under this method's name.
Partial Public Class clsQTACBL

    ''' <summary>
    ''' Both parameters are ByRef. The caller's recordset is moved through by this method and is
    ''' left at EOF when it has rows. rcol is replaced with a new collection rather than added to,
    ''' so any items the caller's collection held before are not kept. The return value is True when
    ''' the recordset held rows and False when it was empty. In both cases rcol gets a collection,
    ''' which is empty in the second case.
    ''' </summary>
    Private Function CopyRstToCollForPay( _
         ByRef rst As ADODB.Recordset, _
         ByRef rcol As VELRERIX.clsPays) As Boolean

        ' Every error from here to Exit Function jumps to the handler at the bottom. The handler
        ' either resumes at the statement after the one that failed, or raises the error again to
        ' the caller. A resumed error keeps this handler active, so later failures on the same row
        ' are handled the same way.
        On Error GoTo CopyRstToCollForPay_Err

        ' A local collection is built first and given to rcol only after the loop ends. If an
        ' error escapes through the handler, rcol is never assigned and the caller keeps the
        ' collection it passed in.
        Dim col As New clsPays
        ' Starts False and becomes True only once the recordset is found to have rows, so an early
        ' exit through the handler never reports success.
        Dim blnContinue As Boolean
        ' Holds whichever pay object is being filled. Each pass through the loop points it at the
        ' object just added to the collection, so one variable serves every row.
        Dim cRecord As New clsPay

        With rst
            ' A recordset with no rows reports BOF as true. Only the BOF flag is tested here; a
            ' False value is taken to mean there are rows to read.
            If Not .BOF Then
                ' Rewinds to the first row whatever the caller's cursor position was, so every row
                ' is copied even when the recordset was handed over part-way through. The caller's
                ' cursor is moved as a side effect.
                .MoveFirst()

                ' Every pass copies one row. The loop ends when MoveNext at the bottom steps past
                ' the last row and EOF becomes true.
                Do While Not .EOF
                    ' Add creates the new pay object, appends it to the collection and returns it.
                    ' Because the object is already in the collection before any field is set, a
                    ' row whose fields fail part-way still appears, holding only the values that
                    ' were set before and after the failure.
                    cRecord = col.Add("")
                    ' Assigning a DBNull straight to a typed property would fail, so each column
                    ' is tested first. For a key column -1 marks a missing value, and a stored 0
                    ' stays 0. For example, a row with lngPKPay 42 and a null lngFKDivision gives
                    ' PKPay 42 and FKDivision -1.
                    If IsDBNull(.Fields("lngPKPay").Value) Then
                        cRecord.PKPay = -1
                    Else
                        cRecord.PKPay = .Fields("lngPKPay").Value
                    End If
                    If IsDBNull(.Fields("lngFKEmployee").Value) Then
                        cRecord.FKEmployee = -1
                    Else
                        cRecord.FKEmployee = .Fields("lngFKEmployee").Value
                    End If
                    If IsDBNull(.Fields("lngFKDivision").Value) Then
                        cRecord.FKDivision = -1
                    Else
                        cRecord.FKDivision = .Fields("lngFKDivision").Value
                    End If
                    If IsDBNull(.Fields("lngFKDepartment").Value) Then
                        cRecord.FKDepartment = -1
                    Else
                        cRecord.FKDepartment = .Fields("lngFKDepartment").Value
                    End If
                    If IsDBNull(.Fields("lngFKLocation").Value) Then
                        cRecord.FKLocation = -1
                    Else
                        cRecord.FKLocation = .Fields("lngFKLocation").Value
                    End If
                    ' Lookup keys such as tax year, pay frequency, NI code and payment method
                    ' follow the same rule as the other foreign keys: -1 when the column is null,
                    ' otherwise the stored value.
                    If IsDBNull(.Fields("lngFKLUTaxYear").Value) Then
                        cRecord.FKLUTaxYear = -1
                    Else
                        cRecord.FKLUTaxYear = .Fields("lngFKLUTaxYear").Value
                    End If
                    If IsDBNull(.Fields("lngFKLUPayFrequency").Value) Then
                        cRecord.FKLUPayFrequency = -1
                    Else
                        cRecord.FKLUPayFrequency = .Fields("lngFKLUPayFrequency").Value
                    End If
                    If IsDBNull(.Fields("lngFKLUNICode").Value) Then
                        cRecord.FKLUNICode = -1
                    Else
                        cRecord.FKLUNICode = .Fields("lngFKLUNICode").Value
                    End If
                    If IsDBNull(.Fields("lngFKLUPaymentMethod").Value) Then
                        cRecord.FKLUPaymentMethod = -1
                    Else
                        cRecord.FKLUPaymentMethod = .Fields("lngFKLUPaymentMethod").Value
                    End If
                    ' Boolean columns fall back to False. A null flag therefore cannot be told
                    ' apart from a stored False once it is in the object.
                    If IsDBNull(.Fields("blnQPayMode").Value) Then
                        cRecord.QPayMode = False
                    Else
                        cRecord.QPayMode = .Fields("blnQPayMode").Value
                    End If
                    ' TaxWM and PayWM are lng columns and take -1 when null, like the keys, not 0
                    ' like the dbl amounts.
                    If IsDBNull(.Fields("lngTaxWM").Value) Then
                        cRecord.TaxWM = -1
                    Else
                        cRecord.TaxWM = .Fields("lngTaxWM").Value
                    End If
                    If IsDBNull(.Fields("lngPayWM").Value) Then
                        cRecord.PayWM = -1
                    Else
                        cRecord.PayWM = .Fields("lngPayWM").Value
                    End If
                    ' Date columns that are null get the fixed date literal used throughout this
                    ' method. Code that reads PayDate can compare against that same literal to
                    ' detect a missing date; a real date is never replaced.
                    If IsDBNull(.Fields("dtmPayDate").Value) Then
                        cRecord.PayDate = #1/1/1800#
                    Else
                        cRecord.PayDate = .Fields("dtmPayDate").Value
                    End If
                    ' String columns fall back to an empty string, so callers can test the tax
                    ' code with a length check instead of a null check.
                    If IsDBNull(.Fields("strTaxCode").Value) Then
                        cRecord.TaxCode = ""
                    Else
                        cRecord.TaxCode = .Fields("strTaxCode").Value
                    End If
                    If IsDBNull(.Fields("blnCumulativeTaxBasis").Value) Then
                        cRecord.CumulativeTaxBasis = False
                    Else
                        cRecord.CumulativeTaxBasis = .Fields("blnCumulativeTaxBasis").Value
                    End If
                    If IsDBNull(.Fields("blnDirector").Value) Then
                        cRecord.Director = False
                    Else
                        cRecord.Director = .Fields("blnDirector").Value
                    End If
                    If IsDBNull(.Fields("dtmDirectorDate").Value) Then
                        cRecord.DirectorDate = #1/1/1800#
                    Else
                        cRecord.DirectorDate = .Fields("dtmDirectorDate").Value
                    End If
                    ' Every dbl amount column falls back to 0. For these fields a null in the
                    ' database and a stored zero give the same value, so a sum over the collection
                    ' treats missing amounts as zero.
                    If IsDBNull(.Fields("dblBFNIEarnings").Value) Then
                        cRecord.BFNIEarnings = 0
                    Else
                        cRecord.BFNIEarnings = .Fields("dblBFNIEarnings").Value
                    End If
                    If IsDBNull(.Fields("dblBFNIGrs").Value) Then
                        cRecord.BFNIGrs = 0
                    Else
                        cRecord.BFNIGrs = .Fields("dblBFNIGrs").Value
                    End If
                    If IsDBNull(.Fields("dblBFSSP").Value) Then
                        cRecord.BFSSP = 0
                    Else
                        cRecord.BFSSP = .Fields("dblBFSSP").Value
                    End If
                    If IsDBNull(.Fields("dblBFSMP").Value) Then
                        cRecord.BFSMP = 0
                    Else
                        cRecord.BFSMP = .Fields("dblBFSMP").Value
                    End If
                    If IsDBNull(.Fields("dblBFSPP").Value) Then
                        cRecord.BFSPP = 0
                    Else
                        cRecord.BFSPP = .Fields("dblBFSPP").Value
                    End If
                    If IsDBNull(.Fields("dblBFSAP").Value) Then
                        cRecord.BFSAP = 0
                    Else
                        cRecord.BFSAP = .Fields("dblBFSAP").Value
                    End If
                    If IsDBNull(.Fields("dblBFSLoan").Value) Then
                        cRecord.BFSLoan = 0
                    Else
                        cRecord.BFSLoan = .Fields("dblBFSLoan").Value
                    End If
                    If IsDBNull(.Fields("dblBFWFTC").Value) Then
                        cRecord.BFWFTC = 0
                    Else
                        cRecord.BFWFTC = .Fields("dblBFWFTC").Value
                    End If
                    ' The P45 and brought-forward (BF) totals are read as they are stored. Nothing
                    ' in this method works out one field from another; every property comes from
                    ' exactly one column.
                    If IsDBNull(.Fields("dblP45GP").Value) Then
                        cRecord.P45GP = 0
                    Else
                        cRecord.P45GP = .Fields("dblP45GP").Value
                    End If
                    If IsDBNull(.Fields("dblP45Tax").Value) Then
                        cRecord.P45Tax = 0
                    Else
                        cRecord.P45Tax = .Fields("dblP45Tax").Value
                    End If
                    If IsDBNull(.Fields("dblBFGP").Value) Then
                        cRecord.BFGP = 0
                    Else
                        cRecord.BFGP = .Fields("dblBFGP").Value
                    End If
                    If IsDBNull(.Fields("dblBFTax").Value) Then
                        cRecord.BFTax = 0
                    Else
                        cRecord.BFTax = .Fields("dblBFTax").Value
                    End If
                    If IsDBNull(.Fields("dblBFKTax").Value) Then
                        cRecord.BFKTax = 0
                    Else
                        cRecord.BFKTax = .Fields("dblBFKTax").Value
                    End If
                    If IsDBNull(.Fields("dblBFRound").Value) Then
                        cRecord.BFRound = 0
                    Else
                        cRecord.BFRound = .Fields("dblBFRound").Value
                    End If
                    If IsDBNull(.Fields("dblBFHolsTaken").Value) Then
                        cRecord.BFHolsTaken = 0
                    Else
                        cRecord.BFHolsTaken = .Fields("dblBFHolsTaken").Value
                    End If
                    ' Hours, rate and pay are each copied from their own column. BasicPay is not
                    ' worked out here from BasicHrs and BasicRate, so the three can differ if the
                    ' stored row does.
                    If IsDBNull(.Fields("dblBasicHrs").Value) Then
                        cRecord.BasicHrs = 0
                    Else
                        cRecord.BasicHrs = .Fields("dblBasicHrs").Value
                    End If
                    If IsDBNull(.Fields("dblBasicRate").Value) Then
                        cRecord.BasicRate = 0
                    Else
                        cRecord.BasicRate = .Fields("dblBasicRate").Value
                    End If
                    If IsDBNull(.Fields("dblBasicPay").Value) Then
                        cRecord.BasicPay = 0
                    Else
                        cRecord.BasicPay = .Fields("dblBasicPay").Value
                    End If
                    ' Both pro-rata figures default to 0 when null. Any code that divides days
                    ' worked by days in period must cope with a 0 divisor coming from a null
                    ' column.
                    If IsDBNull(.Fields("dblProRataDaysWorked").Value) Then
                        cRecord.ProRataDaysWorked = 0
                    Else
                        cRecord.ProRataDaysWorked = .Fields("dblProRataDaysWorked").Value
                    End If
                    If IsDBNull(.Fields("dblProRataDaysInPeriod").Value) Then
                        cRecord.ProRataDaysInPeriod = 0
                    Else
                        cRecord.ProRataDaysInPeriod = .Fields("dblProRataDaysInPeriod").Value
                    End If
                    ' The lng and dbl SSP columns default differently. A row with null lngSSPDays
                    ' and null dblSSPAmount gives SSPDays -1 and SSPAmount 0. SSPStdDays and
                    ' SSPBasicAdj below also take -1.
                    If IsDBNull(.Fields("lngSSPDays").Value) Then
                        cRecord.SSPDays = -1
                    Else
                        cRecord.SSPDays = .Fields("lngSSPDays").Value
                    End If
                    If IsDBNull(.Fields("dblSSPAmount").Value) Then
                        cRecord.SSPAmount = 0
                    Else
                        cRecord.SSPAmount = .Fields("dblSSPAmount").Value
                    End If
                    If IsDBNull(.Fields("lngSSPStdDays").Value) Then
                        cRecord.SSPStdDays = -1
                    Else
                        cRecord.SSPStdDays = .Fields("lngSSPStdDays").Value
                    End If
                    If IsDBNull(.Fields("lngSSPBasicAdj").Value) Then
                        cRecord.SSPBasicAdj = -1
                    Else
                        cRecord.SSPBasicAdj = .Fields("lngSSPBasicAdj").Value
                    End If
                    If IsDBNull(.Fields("dblSSP").Value) Then
                        cRecord.SSP = 0
                    Else
                        cRecord.SSP = .Fields("dblSSP").Value
                    End If
                    If IsDBNull(.Fields("dblSMP").Value) Then
                        cRecord.SMP = 0
                    Else
                        cRecord.SMP = .Fields("dblSMP").Value
                    End If
                    If IsDBNull(.Fields("dblSPP").Value) Then
                        cRecord.SPP = 0
                    Else
                        cRecord.SPP = .Fields("dblSPP").Value
                    End If
                    If IsDBNull(.Fields("dblSAP").Value) Then
                        cRecord.SAP = 0
                    Else
                        cRecord.SAP = .Fields("dblSAP").Value
                    End If
                    If IsDBNull(.Fields("dblSMPReclaim").Value) Then
                        cRecord.SMPReclaim = 0
                    Else
                        cRecord.SMPReclaim = .Fields("dblSMPReclaim").Value
                    End If
                    If IsDBNull(.Fields("dblHolDays").Value) Then
                        cRecord.HolDays = 0
                    Else
                        cRecord.HolDays = .Fields("dblHolDays").Value
                    End If
                    ' CalculateStudentLoan defaults to False, so a null flag means the object is
                    ' not marked for a student-loan calculation, whatever SLoanDedn holds.
                    If IsDBNull(.Fields("blnCalculateStudentLoan").Value) Then
                        cRecord.CalculateStudentLoan = False
                    Else
                        cRecord.CalculateStudentLoan = .Fields("blnCalculateStudentLoan").Value
                    End If
                    If IsDBNull(.Fields("dblSLoanDedn").Value) Then
                        cRecord.SLoanDedn = 0
                    Else
                        cRecord.SLoanDedn = .Fields("dblSLoanDedn").Value
                    End If
                    If IsDBNull(.Fields("dblNICars").Value) Then
                        cRecord.NICars = 0
                    Else
                        cRecord.NICars = .Fields("dblNICars").Value
                    End If
                    If IsDBNull(.Fields("dblTaxGrs").Value) Then
                        cRecord.TaxGrs = 0
                    Else
                        cRecord.TaxGrs = .Fields("dblTaxGrs").Value
                    End If
                    If IsDBNull(.Fields("dblNIEE").Value) Then
                        cRecord.NIEE = 0
                    Else
                        cRecord.NIEE = .Fields("dblNIEE").Value
                    End If
                    If IsDBNull(.Fields("dblNIER").Value) Then
                        cRecord.NIER = 0
                    Else
                        cRecord.NIER = .Fields("dblNIER").Value
                    End If
                    ' NITotal is read from its own column and is not recomputed from NIEE and
                    ' NIER. A row whose stored parts and total disagree is copied as it stands.
                    If IsDBNull(.Fields("dblNITotal").Value) Then
                        cRecord.NITotal = 0
                    Else
                        cRecord.NITotal = .Fields("dblNITotal").Value
                    End If
                    If IsDBNull(.Fields("dblNIEeRebate").Value) Then
                        cRecord.NIEeRebate = 0
                    Else
                        cRecord.NIEeRebate = .Fields("dblNIEeRebate").Value
                    End If
                    If IsDBNull(.Fields("dblNIErRebate").Value) Then
                        cRecord.NIErRebate = 0
                    Else
                        cRecord.NIErRebate = .Fields("dblNIErRebate").Value
                    End If
                    If IsDBNull(.Fields("dblTax").Value) Then
                        cRecord.Tax = 0
                    Else
                        cRecord.Tax = .Fields("dblTax").Value
                    End If
                    If IsDBNull(.Fields("dblNIEeRefund").Value) Then
                        cRecord.NIEeRefund = 0
                    Else
                        cRecord.NIEeRefund = .Fields("dblNIEeRefund").Value
                    End If
                    If IsDBNull(.Fields("dblNIErRefund").Value) Then
                        cRecord.NIErRefund = 0
                    Else
                        cRecord.NIErRefund = .Fields("dblNIErRefund").Value
                    End If
                    ' NIRefundNICode is a string column and becomes an empty string when null, not
                    ' -1 like the numeric NI code key earlier in the row.
                    If IsDBNull(.Fields("strNIRefundNICode").Value) Then
                        cRecord.NIRefundNICode = ""
                    Else
                        cRecord.NIRefundNICode = .Fields("strNIRefundNICode").Value
                    End If
                    If IsDBNull(.Fields("dblNetPay").Value) Then
                        cRecord.NetPay = 0
                    Else
                        cRecord.NetPay = .Fields("dblNetPay").Value
                    End If
                    If IsDBNull(.Fields("dblPayForPeriod").Value) Then
                        cRecord.PayForPeriod = 0
                    Else
                        cRecord.PayForPeriod = .Fields("dblPayForPeriod").Value
                    End If
                    If IsDBNull(.Fields("dblPayCF").Value) Then
                        cRecord.PayCF = 0
                    Else
                        cRecord.PayCF = .Fields("dblPayCF").Value
                    End If
                    ' CFPeriods is a count held in a lng column, so a null gives -1 instead of 0.
                    ' Callers that add to or loop over this value need to treat -1 as missing.
                    If IsDBNull(.Fields("lngCFPeriods").Value) Then
                        cRecord.CFPeriods = -1
                    Else
                        cRecord.CFPeriods = .Fields("lngCFPeriods").Value
                    End If
                    If IsDBNull(.Fields("dblKTaxUnpaid").Value) Then
                        cRecord.KTaxUnpaid = 0
                    Else
                        cRecord.KTaxUnpaid = .Fields("dblKTaxUnpaid").Value
                    End If
                    If IsDBNull(.Fields("dblGrossPay").Value) Then
                        cRecord.GrossPay = 0
                    Else
                        cRecord.GrossPay = .Fields("dblGrossPay").Value
                    End If
                    If IsDBNull(.Fields("dblTaxCredits").Value) Then
                        cRecord.TaxCredits = 0
                    Else
                        cRecord.TaxCredits = .Fields("dblTaxCredits").Value
                    End If
                    If IsDBNull(.Fields("dblPensionDeductions").Value) Then
                        cRecord.PensionDeductions = 0
                    Else
                        cRecord.PensionDeductions = .Fields("dblPensionDeductions").Value
                    End If
                    If IsDBNull(.Fields("dblOtherDeductions").Value) Then
                        cRecord.OtherDeductions = 0
                    Else
                        cRecord.OtherDeductions = .Fields("dblOtherDeductions").Value
                    End If
                    If IsDBNull(.Fields("dblCFRound").Value) Then
                        cRecord.CFRound = 0
                    Else
                        cRecord.CFRound = .Fields("dblCFRound").Value
                    End If
                    ' NoWksPay follows the lng rule, so a null gives -1, not 0.
                    If IsDBNull(.Fields("lngNoWksPay").Value) Then
                        cRecord.NoWksPay = -1
                    Else
                        cRecord.NoWksPay = .Fields("lngNoWksPay").Value
                    End If
                    If IsDBNull(.Fields("blnGrossToNet").Value) Then
                        cRecord.GrossToNet = False
                    Else
                        cRecord.GrossToNet = .Fields("blnGrossToNet").Value
                    End If
                    If IsDBNull(.Fields("blnExactNICMethod").Value) Then
                        cRecord.ExactNICMethod = False
                    Else
                        cRecord.ExactNICMethod = .Fields("blnExactNICMethod").Value
                    End If
                    ' PayStatus is copied as the raw stored number, with -1 when null. Its meaning
                    ' is left to the code that reads the object.
                    If IsDBNull(.Fields("lngPayStatus").Value) Then
                        cRecord.PayStatus = -1
                    Else
                        cRecord.PayStatus = .Fields("lngPayStatus").Value
                    End If
                    ' The first, previous and next keys are read separately, so any mix of them
                    ' can be -1. Code that follows these links from one pay to another must stop
                    ' at -1.
                    If IsDBNull(.Fields("lngFKPayBackProcessFirst").Value) Then
                        cRecord.FKPayBackProcessFirst = -1
                    Else
                        cRecord.FKPayBackProcessFirst = .Fields("lngFKPayBackProcessFirst").Value
                    End If
                    If IsDBNull(.Fields("lngFKPayBackProcessPrevious").Value) Then
                        cRecord.FKPayBackProcessPrevious = -1
                    Else
                        cRecord.FKPayBackProcessPrevious = .Fields("lngFKPayBackProcessPrevious").Value
                    End If
                    If IsDBNull(.Fields("lngFKPayBackProcessNext").Value) Then
                        cRecord.FKPayBackProcessNext = -1
                    Else
                        cRecord.FKPayBackProcessNext = .Fields("lngFKPayBackProcessNext").Value
                    End If
                    ' CreationDate uses the same fixed date literal as the other dtm columns when
                    ' the column is null.
                    If IsDBNull(.Fields("dtmCreationDate").Value) Then
                        cRecord.CreationDate = #1/1/1800#
                    Else
                        cRecord.CreationDate = .Fields("dtmCreationDate").Value
                    End If
                    If IsDBNull(.Fields("blnPrintAssistantRecord").Value) Then
                        cRecord.PrintAssistantRecord = False
                    Else
                        cRecord.PrintAssistantRecord = .Fields("blnPrintAssistantRecord").Value
                    End If
                    If IsDBNull(.Fields("dblSPPReclaim").Value) Then
                        cRecord.SPPReclaim = 0
                    Else
                        cRecord.SPPReclaim = .Fields("dblSPPReclaim").Value
                    End If
                    If IsDBNull(.Fields("dblSAPReclaim").Value) Then
                        cRecord.SAPReclaim = 0
                    Else
                        cRecord.SAPReclaim = .Fields("dblSAPReclaim").Value
                    End If
                    If IsDBNull(.Fields("dblHolidayPayCredits").Value) Then
                        cRecord.HolidayPayCredits = 0
                    Else
                        cRecord.HolidayPayCredits = .Fields("dblHolidayPayCredits").Value
                    End If
                    If IsDBNull(.Fields("blnReportsIgnore").Value) Then
                        cRecord.ReportsIgnore = False
                    Else
                        cRecord.ReportsIgnore = .Fields("blnReportsIgnore").Value
                    End If
                    If IsDBNull(.Fields("dblCFHolsTaken").Value) Then
                        cRecord.CFHolsTaken = 0
                    Else
                        cRecord.CFHolsTaken = .Fields("dblCFHolsTaken").Value
                    End If
                    If IsDBNull(.Fields("dblHolAllowance").Value) Then
                        cRecord.HolAllowance = 0
                    Else
                        cRecord.HolAllowance = .Fields("dblHolAllowance").Value
                    End If
                    If IsDBNull(.Fields("blnHolidayHours").Value) Then
                        cRecord.HolidayHours = False
                    Else
                        cRecord.HolidayHours = .Fields("blnHolidayHours").Value
                    End If
                    If IsDBNull(.Fields("dblCFTotalFreePayTD").Value) Then
                        cRecord.CFTotalFreePayTD = 0
                    Else
                        cRecord.CFTotalFreePayTD = .Fields("dblCFTotalFreePayTD").Value
                    End If
                    If IsDBNull(.Fields("dblCFTotalTaxablePayTD").Value) Then
                        cRecord.CFTotalTaxablePayTD = 0
                    Else
                        cRecord.CFTotalTaxablePayTD = .Fields("dblCFTotalTaxablePayTD").Value
                    End If
                    If IsDBNull(.Fields("dblBFTaxGrs").Value) Then
                        cRecord.BFTaxGrs = 0
                    Else
                        cRecord.BFTaxGrs = .Fields("dblBFTaxGrs").Value
                    End If
                    If IsDBNull(.Fields("lngNIRecalcFromPeriod").Value) Then
                        cRecord.NIRecalcFromPeriod = -1
                    Else
                        cRecord.NIRecalcFromPeriod = .Fields("lngNIRecalcFromPeriod").Value
                    End If
                    ' Each printed flag (payslip, the P11 variants and P45) is read separately and
                    ' is False when null.
                    If IsDBNull(.Fields("blnPayslipPrinted").Value) Then
                        cRecord.PayslipPrinted = False
                    Else
                        cRecord.PayslipPrinted = .Fields("blnPayslipPrinted").Value
                    End If
                    If IsDBNull(.Fields("blnP11NIPrinted").Value) Then
                        cRecord.P11NIPrinted = False
                    Else
                        cRecord.P11NIPrinted = .Fields("blnP11NIPrinted").Value
                    End If
                    If IsDBNull(.Fields("blnP11TaxPrinted").Value) Then
                        cRecord.P11TaxPrinted = False
                    Else
                        cRecord.P11TaxPrinted = .Fields("blnP11TaxPrinted").Value
                    End If
                    If IsDBNull(.Fields("blnP11ComboPrinted").Value) Then
                        cRecord.P11ComboPrinted = False
                    Else
                        cRecord.P11ComboPrinted = .Fields("blnP11ComboPrinted").Value
                    End If
                    If IsDBNull(.Fields("blnP45Printed").Value) Then
                        cRecord.P45Printed = False
                    Else
                        cRecord.P45Printed = .Fields("blnP45Printed").Value
                    End If
                    If IsDBNull(.Fields("blnFinalPayment").Value) Then
                        cRecord.FinalPayment = False
                    Else
                        cRecord.FinalPayment = .Fields("blnFinalPayment").Value
                    End If
                    If IsDBNull(.Fields("strPayslipMessage").Value) Then
                        cRecord.PayslipMessage = ""
                    Else
                        cRecord.PayslipMessage = .Fields("strPayslipMessage").Value
                    End If
                    ' ChequeNumber is a lng column, so a missing number becomes -1 and a stored 0
                    ' stays 0.
                    If IsDBNull(.Fields("lngChequeNumber").Value) Then
                        cRecord.ChequeNumber = -1
                    Else
                        cRecord.ChequeNumber = .Fields("lngChequeNumber").Value
                    End If
                    If IsDBNull(.Fields("dblBFGrossPay").Value) Then
                        cRecord.BFGrossPay = 0
                    Else
                        cRecord.BFGrossPay = .Fields("dblBFGrossPay").Value
                    End If
                    If IsDBNull(.Fields("dblCFGrossPay").Value) Then
                        cRecord.CFGrossPay = 0
                    Else
                        cRecord.CFGrossPay = .Fields("dblCFGrossPay").Value
                    End If
                    If IsDBNull(.Fields("dblOSPP").Value) Then
                        cRecord.OSPP = 0
                    Else
                        cRecord.OSPP = .Fields("dblOSPP").Value
                    End If
                    If IsDBNull(.Fields("dblOSPPReclaim").Value) Then
                        cRecord.OSPPReclaim = 0
                    Else
                        cRecord.OSPPReclaim = .Fields("dblOSPPReclaim").Value
                    End If
                    If IsDBNull(.Fields("dblBFOSPP").Value) Then
                        cRecord.BFOSPP = 0
                    Else
                        cRecord.BFOSPP = .Fields("dblBFOSPP").Value
                    End If
                    If IsDBNull(.Fields("blnDirectorsNIApplied").Value) Then
                        cRecord.DirectorsNIApplied = False
                    Else
                        cRecord.DirectorsNIApplied = .Fields("blnDirectorsNIApplied").Value
                    End If
                    ' FKRTILog is a key like the others and becomes -1 when null, so a pay with no
                    ' linked RTILog row can be found by testing for -1.
                    If IsDBNull(.Fields("lngFKRTILog").Value) Then
                        cRecord.FKRTILog = -1
                    Else
                        cRecord.FKRTILog = .Fields("lngFKRTILog").Value
                    End If
                    ' BACSReference defaults to an empty string.
                    If IsDBNull(.Fields("strBACSReference").Value) Then
                        cRecord.BACSReference = ""
                    Else
                        cRecord.BACSReference = .Fields("strBACSReference").Value
                    End If
                    If IsDBNull(.Fields("dblQEPRP").Value) Then
                        cRecord.QEPRP = 0
                    Else
                        cRecord.QEPRP = .Fields("dblQEPRP").Value
                    End If
                    If IsDBNull(.Fields("dblDedTaxNIC").Value) Then
                        cRecord.DedTaxNIC = 0
                    Else
                        cRecord.DedTaxNIC = .Fields("dblDedTaxNIC").Value
                    End If
                    If IsDBNull(.Fields("dblDedNoTaxNIC").Value) Then
                        cRecord.DedNoTaxNIC = 0
                    Else
                        cRecord.DedNoTaxNIC = .Fields("dblDedNoTaxNIC").Value
                    End If
                    If IsDBNull(.Fields("dblDedTaxNoNIC").Value) Then
                        cRecord.DedTaxNoNIC = 0
                    Else
                        cRecord.DedTaxNoNIC = .Fields("dblDedTaxNoNIC").Value
                    End If
                    If IsDBNull(.Fields("dblDedNoTaxNoNIC").Value) Then
                        cRecord.DedNoTaxNoNIC = 0
                    Else
                        cRecord.DedNoTaxNoNIC = .Fields("dblDedNoTaxNoNIC").Value
                    End If
                    ' Columns are found by their exact string names. The spelling in each Fields
                    ' key must match the column as stored, including the spelling used in these
                    ' three foreign-tax columns. If a key does not match, the lookup fails and
                    ' that field is skipped through the 3265 path.
                    If IsDBNull(.Fields("dblUKlessForiegnTaxDeduction").Value) Then
                        cRecord.UKlessForiegnTaxDeduction = 0
                    Else
                        cRecord.UKlessForiegnTaxDeduction = .Fields("dblUKlessForiegnTaxDeduction").Value
                    End If
                    If IsDBNull(.Fields("blnForiegnTaxDeduction").Value) Then
                        cRecord.ForiegnTaxDeduction = False
                    Else
                        cRecord.ForiegnTaxDeduction = .Fields("blnForiegnTaxDeduction").Value
                    End If
                    If IsDBNull(.Fields("dblBFUKlessForiegnTaxDeduction").Value) Then
                        cRecord.BFUKlessForiegnTaxDeduction = 0
                    Else
                        cRecord.BFUKlessForiegnTaxDeduction = .Fields("dblBFUKlessForiegnTaxDeduction").Value
                    End If
                    If IsDBNull(.Fields("dblBFForeignTax").Value) Then
                        cRecord.BFForeignTax = 0
                    Else
                        cRecord.BFForeignTax = .Fields("dblBFForeignTax").Value
                    End If
                    If IsDBNull(.Fields("dblQualifyingEarnings").Value) Then
                        cRecord.QualifyingEarnings = 0
                    Else
                        cRecord.QualifyingEarnings = .Fields("dblQualifyingEarnings").Value
                    End If
                    ' LateSubmissionReason and AEContZeroReason are lng code columns and take -1
                    ' when null.
                    If IsDBNull(.Fields("lngLateSubmissionReason").Value) Then
                        cRecord.LateSubmissionReason = -1
                    Else
                        cRecord.LateSubmissionReason = .Fields("lngLateSubmissionReason").Value
                    End If
                    If IsDBNull(.Fields("lngAEContZeroReason").Value) Then
                        cRecord.AEContZeroReason = -1
                    Else
                        cRecord.AEContZeroReason = .Fields("lngAEContZeroReason").Value
                    End If
                    If IsDBNull(.Fields("dblErNICSaving").Value) Then
                        cRecord.ErNICSaving = 0
                    Else
                        cRecord.ErNICSaving = .Fields("dblErNICSaving").Value
                    End If
                    If IsDBNull(.Fields("dblErNICReinvestment").Value) Then
                        cRecord.ErNICReinvestment = 0
                    Else
                        cRecord.ErNICReinvestment = .Fields("dblErNICReinvestment").Value
                    End If
                    If IsDBNull(.Fields("blnStarterInPeriod").Value) Then
                        cRecord.StarterInPeriod = False
                    Else
                        cRecord.StarterInPeriod = .Fields("blnStarterInPeriod").Value
                    End If
                    If IsDBNull(.Fields("blnLeaverInPeriod").Value) Then
                        cRecord.LeaverInPeriod = False
                    Else
                        cRecord.LeaverInPeriod = .Fields("blnLeaverInPeriod").Value
                    End If
                    ' Both PRP dates default to the fixed date literal, so a pay with neither date
                    ' set has PRPStartDate equal to PRPEndDate.
                    If IsDBNull(.Fields("dtmPRPStartDate").Value) Then
                        cRecord.PRPStartDate = #1/1/1800#
                    Else
                        cRecord.PRPStartDate = .Fields("dtmPRPStartDate").Value
                    End If
                    If IsDBNull(.Fields("dtmPRPEndDate").Value) Then
                        cRecord.PRPEndDate = #1/1/1800#
                    Else
                        cRecord.PRPEndDate = .Fields("dtmPRPEndDate").Value
                    End If
                    If IsDBNull(.Fields("dblSharedPL").Value) Then
                        cRecord.SharedPL = 0
                    Else
                        cRecord.SharedPL = .Fields("dblSharedPL").Value
                    End If
                    If IsDBNull(.Fields("dblBFSharedPL").Value) Then
                        cRecord.BFSharedPL = 0
                    Else
                        cRecord.BFSharedPL = .Fields("dblBFSharedPL").Value
                    End If
                    If IsDBNull(.Fields("dblSharedPLReclaim").Value) Then
                        cRecord.SharedPLReclaim = 0
                    Else
                        cRecord.SharedPLReclaim = .Fields("dblSharedPLReclaim").Value
                    End If
                    If IsDBNull(.Fields("dtmDatePayslipEmailed").Value) Then
                        cRecord.DatePayslipEmailed = #1/1/1800#
                    Else
                        cRecord.DatePayslipEmailed = .Fields("dtmDatePayslipEmailed").Value
                    End If
                    If IsDBNull(.Fields("lngWPKPay").Value) Then
                        cRecord.WPKPay = -1
                    Else
                        cRecord.WPKPay = .Fields("lngWPKPay").Value
                    End If
                    ' Properties prefixed enm receive the raw lng column value, or -1 when it is
                    ' null. Under late binding the number is converted on assignment, so -1 is
                    ' stored as it is.
                    If IsDBNull(.Fields("lngenmPortalRowStatus").Value) Then
                        cRecord.enmPortalRowStatus = -1
                    Else
                        cRecord.enmPortalRowStatus = .Fields("lngenmPortalRowStatus").Value
                    End If
                    ' UpdateContributionSubmissionsSent is a date property and gets the fixed date
                    ' literal when the column is null, even though its name has no dtm prefix.
                    If IsDBNull(.Fields("dtmUpdateContributionSubmissionsSent").Value) Then
                        cRecord.UpdateContributionSubmissionsSent = #1/1/1800#
                    Else
                        cRecord.UpdateContributionSubmissionsSent = .Fields("dtmUpdateContributionSubmissionsSent").Value
                    End If
                    If IsDBNull(.Fields("lngenmPRPDefinition").Value) Then
                        cRecord.enmPRPDefinition = -1
                    Else
                        cRecord.enmPRPDefinition = .Fields("lngenmPRPDefinition").Value
                    End If
                    If IsDBNull(.Fields("dblPensionablePay").Value) Then
                        cRecord.PensionablePay = 0
                    Else
                        cRecord.PensionablePay = .Fields("dblPensionablePay").Value
                    End If
                    If IsDBNull(.Fields("lngenmContributionSubmissionMethod").Value) Then
                        cRecord.enmContributionSubmissionMethod = -1
                    Else
                        cRecord.enmContributionSubmissionMethod = .Fields("lngenmContributionSubmissionMethod").Value
                    End If
                    If IsDBNull(.Fields("lngenmContributionSubmissionStatus").Value) Then
                        cRecord.enmContributionSubmissionStatus = -1
                    Else
                        cRecord.enmContributionSubmissionStatus = .Fields("lngenmContributionSubmissionStatus").Value
                    End If
                    If IsDBNull(.Fields("lngWFKEmployee").Value) Then
                        cRecord.WFKEmployee = -1
                    Else
                        cRecord.WFKEmployee = .Fields("lngWFKEmployee").Value
                    End If
                    If IsDBNull(.Fields("lngenmInvoiceStatus").Value) Then
                        cRecord.enmInvoiceStatus = -1
                    Else
                        cRecord.enmInvoiceStatus = .Fields("lngenmInvoiceStatus").Value
                    End If
                    ' The last column read for a row. Any new column added to the pay table needs
                    ' its own null-check block in this sequence before MoveNext.
                    If IsDBNull(.Fields("lngWFKPortalRegistration").Value) Then
                        cRecord.WFKPortalRegistration = -1
                    Else
                        cRecord.WFKPortalRegistration = .Fields("lngWFKPortalRegistration").Value
                    End If

                    ' Moves the cursor on so the next pass reads the next row. Without this step
                    ' EOF would never become true and the loop would keep adding copies of the
                    ' first row.
                    .MoveNext()
                Loop
                ' Drops this method's reference to the last row's object. The collection still
                ' holds that object, so the data is not lost.
                cRecord = Nothing

                ' True here means only that the recordset was not empty when the loop began. It
                ' does not mean every field loaded, since lookup errors are resumed past.
                blnContinue = True
            Else
                ' An empty recordset leaves the local collection empty, and that empty collection
                ' still goes to rcol below.
                blnContinue = False
            End If
        End With

        ' rcol now refers to the collection built above, so the caller sees every pay object added
        ' in the loop.
        rcol = col

        ' Clearing these locals only removes this method's references. rcol still holds the
        ' collection, so setting col to Nothing does not empty what the caller gets back.
        cRecord = Nothing
        col = Nothing

        ' Sets the return value from the flag: True for a recordset that had rows, False for an
        ' empty one.
        CopyRstToCollForPay = blnContinue

        ' Stops normal flow from running on into the error handler below.
        Exit Function

CopyRstToCollForPay_Err:
        ' The error number decides between carrying on and passing the error up.
        Select Case Err.Number
            ' Error 3265 on a statement is ignored. Execution resumes at the statement after the
            ' one that failed, so one failing field lookup does not stop the rest of the row or
            ' the remaining rows from loading.
            Case 3265

                Resume Next
        End Select

        ' Any error not resumed above leaves the method through here, so the local collection is
        ' never given to rcol.
        With Err
            ' The source is renamed only when the error's source is this application's own title,
            ' compared without regard to case. Errors whose source names another component keep
            ' that name.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.CopyRstToCollForPay"
            End If
            ' Raises the error again with its original number and description, so the caller's own
            ' handler sees the same error number.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

End Class
