' Loads every row of one entity table into a caller-supplied collection, with the filtering and
' ordering for each entity decided in code. TorteTecSelectEntitiesLookup builds a SELECT statement
' from the entity type name and runs it through mobjQtacDA.QtacGetRecordset on the class's
' mcnnTorteTec connection. It then hands the read-only recordset to a CopyRstToCollFor helper
' chosen by the lowercased entity name, falling back to CopyGenericRstToColl for names it does not
' list. The Boolean result reports whether both the fetch and the copy succeeded; runtime errors
' are not turned into False but re-raised after the recordset is closed.
Option Strict Off
Option Explicit On

Imports ADODB
Imports VB = Microsoft.VisualBasic
Imports System.Data

Partial Public Class clsQTACBL

  ''Gold VB6 file to grab LookUp Entities
Public Function TorteTecSelectEntitiesLookup(ByVal vstrEntityType As String, ByVal vlngFields As TorteTecFieldSelectionEnum, ByRef rcolEntities As Object, Optional ByVal vblnCriterion1 As Boolean = False, Optional ByVal vblnCriterion2 As Boolean = False) As Boolean
    ' Any runtime error from here on jumps to ErrorHandler, which re-raises it, so a False return
    ' comes from QtacGetRecordset or a copy helper and not from an exception.
    On Error GoTo ErrorHandler

  Dim blnOK As Boolean
  Dim cmd As Command
  Dim rst As Recordset
  Dim strSQL As String

  cmd = New Command
  ' The timeout comes from the class-level TimeDelay value and the connection is the class's
  ' mcnnTorteTec, both set up outside this method.
  cmd.CommandTimeout = TimeDelay
  
  cmd.ActiveConnection = mcnnTorteTec
  cmd.CommandType = CommandTypeEnum.adCmdText
  ' The table name is the entity type with a "tbl" prefix, so "LUTitle" becomes "SELECT * FROM
  ' tblLUTitle" before any clauses are added.
  strSQL = "SELECT * FROM " & "tbl" & vstrEntityType
  
  ' Only LUPensionSchemeType gets a WHERE clause. The dispatch further down lowercases the name
  ' before matching; this Select does not.
  Select Case vstrEntityType
    
    Case "LUPensionSchemeType"
      ' If both false, then do not show the "standard" entries which are for the main part of the dialog
      Select Case True
        ' Select Case True takes the first case whose condition is True, and the four conditions
        ' cover every combination of the two flags, so exactly one WHERE clause is appended for
        ' this entity.
        Case (Not vblnCriterion1 And Not vblnCriterion2)
            strSQL = strSQL & " WHERE blnMainPension = 0"
            strSQL = strSQL & " AND blnAdditionalPension = 0"
        ' Criterion1 alone selects main-pension rows without looking at blnAdditionalPension, so a
        ' row flagged as both also appears.
        Case (vblnCriterion1 And Not vblnCriterion2)
            strSQL = strSQL & " WHERE blnMainPension = 1"
        ' Criterion2 alone is the mirror case: additional-pension rows, whatever their
        ' blnMainPension value.
        Case (Not vblnCriterion1 And vblnCriterion2)
            strSQL = strSQL & " WHERE blnAdditionalPension = 1"
        ' Both flags True requires a row to be flagged as main and additional at once, not either
        ' one.
        Case (vblnCriterion1 And vblnCriterion2)
            strSQL = strSQL & " WHERE blnMainPension = 1"
            strSQL = strSQL & " AND blnAdditionalPension = 1"
        End Select
  End Select
  
  ' Ordering is appended after any WHERE clause. LUAEODeduction and LUAEOIssuingBody get no ORDER
  ' BY, LUNICode sorts by its code, and every other table must have an lngSortOrder column for the
  ' query to run. Example: LUPensionSchemeType with both flags False yields "SELECT * FROM
  ' tblLUPensionSchemeType WHERE blnMainPension = 0 AND blnAdditionalPension = 0 ORDER BY
  ' lngSortOrder ASC".
  If vstrEntityType <> "LUAEODeduction" And vstrEntityType <> "LUAEOIssuingBody" Then
    If vstrEntityType <> "LUNICode" Then
      strSQL = strSQL & " ORDER BY lngSortOrder ASC"
    Else
      strSQL = strSQL & " ORDER BY strNICode ASC"
    End If
  End If
  cmd.CommandText = strSQL
  
  rst = New Recordset
  ' The lock type is set before the recordset is passed in, because ADO only lets LockType be
  ' changed while a recordset is closed.
  rst.LockType = LockTypeEnum.adLockReadOnly
  ' rst is created here rather than by the data-access call, so this method holds the reference it
  ' needs to close the recordset on both the normal path and the error path.
  blnOK = mobjQtacDA.QtacGetRecordset(cmd, rst, 1)  ''Pass the command into a recordset
  ' The command is released as soon as the fetch returns; only rst is used from here on.
  cmd = Nothing
  
  ' If the fetch failed, no copy helper runs, rcolEntities is left as the caller passed it, and
  ' False is returned.
  If blnOK Then
  ' Dispatch ignores case because the name is lowercased, so "LUTitle" and "lutitle" both reach
  ' CopyRstToCollForLUTitle. Each helper receives the recordset and the caller's collection by
  ' reference, and its result becomes this method's result.
  Select Case LCase(vstrEntityType)
    
      Case "additiondeduction"
        blnOK = CopyRstToCollForAdditionDeduction(rst, rcolEntities)
        
    
      Case "aecontact"
        blnOK = CopyRstToCollForAEContact(rst, rcolEntities)
        
    
      Case "aegroup"
        blnOK = CopyRstToCollForAEGroup(rst, rcolEntities)
        
    
      Case "autoenrolhistory"
        blnOK = CopyRstToCollForAutoEnrolHistory(rst, rcolEntities)
        
    
      Case "audit"
        blnOK = CopyRstToCollForAudit(rst, rcolEntities)
        
    
      Case "bankaccount"
        blnOK = CopyRstToCollForBankAccount(rst, rcolEntities)
        
    
      Case "batchnumber"
        blnOK = CopyRstToCollForBatchNumber(rst, rcolEntities)
        
    
      Case "beneficiary"
        blnOK = CopyRstToCollForBeneficiary(rst, rcolEntities)
        
    
      Case "billingrate"
        blnOK = CopyRstToCollForBillingRate(rst, rcolEntities)
        
    
      Case "cismonthlyreturn"
        blnOK = CopyRstToCollForCISMonthlyReturn(rst, rcolEntities)
        
    
      Case "company"
        blnOK = CopyRstToCollForCompany(rst, rcolEntities)
        
    
      Case "companyextension"
        blnOK = CopyRstToCollForCompanyExtension(rst, rcolEntities)
        
    
      Case "companyfourweek"
        blnOK = CopyRstToCollForCompanyFourWeek(rst, rcolEntities)
        
    
      Case "companyindex"
        blnOK = CopyRstToCollForCompanyIndex(rst, rcolEntities)
        
    
      Case "companylink"
        blnOK = CopyRstToCollForCompanyLink(rst, rcolEntities)
        
    
      Case "companymonth"
        blnOK = CopyRstToCollForCompanyMonth(rst, rcolEntities)
        
    
      Case "companystandardgl"
        blnOK = CopyRstToCollForCompanyStandardGL(rst, rcolEntities)
        
    
      Case "companytwoweek"
        blnOK = CopyRstToCollForCompanyTwoWeek(rst, rcolEntities)
        
    
      Case "companyweek"
        blnOK = CopyRstToCollForCompanyWeek(rst, rcolEntities)
        
    
      Case "configuration"
        blnOK = CopyRstToCollForConfiguration(rst, rcolEntities)
        
    
      Case "contact"
        blnOK = CopyRstToCollForContact(rst, rcolEntities)
        
    
      Case "customer"
        blnOK = CopyRstToCollForCustomer(rst, rcolEntities)
        
    
      Case "defaultcompany"
        blnOK = CopyRstToCollForDefaultCompany(rst, rcolEntities)
        
    
      Case "defaultusermanagement"
        blnOK = CopyRstToCollForDefaultUserManagement(rst, rcolEntities)
        
    
      Case "department"
        blnOK = CopyRstToCollForDepartment(rst, rcolEntities)
        
    
      Case "departmentcosting"
        blnOK = CopyRstToCollForDepartmentCosting(rst, rcolEntities)
        
    
      Case "division"
        blnOK = CopyRstToCollForDivision(rst, rcolEntities)
        
    
      Case "employee"
        blnOK = CopyRstToCollForEmployee(rst, rcolEntities)
        
    
      Case "employeeadditiondeduction"
        blnOK = CopyRstToCollForEmployeeAdditionDeduction(rst, rcolEntities)
        
    
      Case "employeeaeo"
        blnOK = CopyRstToCollForEmployeeAEO(rst, rcolEntities)
        
    
      Case "employeebf"
        blnOK = CopyRstToCollForEmployeeBF(rst, rcolEntities)
        
    
      Case "employeebfni"
        blnOK = CopyRstToCollForEmployeeBFNI(rst, rcolEntities)
        
    
      Case "employeepensionfund"
        blnOK = CopyRstToCollForEmployeePensionFund(rst, rcolEntities)
        
    
      Case "employeesap"
        blnOK = CopyRstToCollForEmployeeSAP(rst, rcolEntities)
        
    
      Case "employeesmp"
        blnOK = CopyRstToCollForEmployeeSMP(rst, rcolEntities)
        
    
      Case "employeespp"
        blnOK = CopyRstToCollForEmployeeSPP(rst, rcolEntities)
        
    
      Case "endofyearpayaeo"
        blnOK = CopyRstToCollForEndOfYearPayAEO(rst, rcolEntities)
        
    
      Case "eoytotal"
        blnOK = CopyRstToCollForEOYTotal(rst, rcolEntities)
        
    
      Case "eoyvalidation"
        blnOK = CopyRstToCollForEOYValidation(rst, rcolEntities)
        
    
      Case "errorlog"
        blnOK = CopyRstToCollForErrorLog(rst, rcolEntities)
        
    
      Case "fbiregistration"
        blnOK = CopyRstToCollForFBIRegistration(rst, rcolEntities)
        
    
      Case "generalledger"
        blnOK = CopyRstToCollForGeneralLedger(rst, rcolEntities)
        
    
      Case "invoice"
        blnOK = CopyRstToCollForInvoice(rst, rcolEntities)
        
    
      Case "invoicedetail"
        blnOK = CopyRstToCollForInvoiceDetail(rst, rcolEntities)
        
    
      Case "irremittanceexcludect"
        blnOK = CopyRstToCollForIRRemittanceExcludeCT(rst, rcolEntities)
        
    
      Case "lastyearpay"
        blnOK = CopyRstToCollForLastYearPay(rst, rcolEntities)
        
    
      Case "location"
        blnOK = CopyRstToCollForLocation(rst, rcolEntities)
        
    
      Case "luaeo"
        blnOK = CopyRstToCollForLUAEO(rst, rcolEntities)
        
    
      ' These two AEO lookups arrive in whatever order the database returns, since no ORDER BY was
      ' added for them.
      Case "luaeodeduction"
        blnOK = CopyRstToCollForLUAEODeduction(rst, rcolEntities)
        
    
      Case "luaeoissuingbody"
        blnOK = CopyRstToCollForLUAEOIssuingBody(rst, rcolEntities)
        
    
      Case "lubacsfileformat"
        blnOK = CopyRstToCollForLUBACSFileFormat(rst, rcolEntities)
        
    
      Case "lubank"
        blnOK = CopyRstToCollForLUBank(rst, rcolEntities)
        
    
      ' NI code rows arrive ordered by strNICode rather than lngSortOrder.
      Case "lunicode"
        blnOK = CopyRstToCollForLUNICode(rst, rcolEntities)
        
    
      Case "lupayfrequency"
        blnOK = CopyRstToCollForLUPayFrequency(rst, rcolEntities)
        
    
      Case "lupaymentmethod"
        blnOK = CopyRstToCollForLUPaymentMethod(rst, rcolEntities)
        
    
      Case "lupayrollstatus"
        blnOK = CopyRstToCollForLUPayrollStatus(rst, rcolEntities)
        
    
      ' The recordset reaching this helper has already been filtered by whichever pension-flag
      ' clause was chosen above.
      Case "lupensionschemetype"
        blnOK = CopyRstToCollForLUPensionSchemeType(rst, rcolEntities)
        
    
      Case "lusender"
        blnOK = CopyRstToCollForLUSender(rst, rcolEntities)
        
    
      Case "lutaxyear"
        blnOK = CopyRstToCollForLUTaxYear(rst, rcolEntities)
        
    
      Case "lutitle"
        blnOK = CopyRstToCollForLUTitle(rst, rcolEntities)
        
    
      Case "luvpdbname"
        blnOK = CopyRstToCollForLUVPDBName(rst, rcolEntities)
        
    
      Case "p35detail"
        blnOK = CopyRstToCollForP35Detail(rst, rcolEntities)
        
    
      Case "p38a"
        blnOK = CopyRstToCollForP38A(rst, rcolEntities)
        
    
      Case "p38acorrelationid"
        blnOK = CopyRstToCollForP38ACorrelationID(rst, rcolEntities)
        
    
      Case "p46declaration"
        blnOK = CopyRstToCollForP46Declaration(rst, rcolEntities)
        
    
      Case "p46expatdeclaration"
        blnOK = CopyRstToCollForP46ExPatDeclaration(rst, rcolEntities)
        
    
      Case "pay"
        blnOK = CopyRstToCollForPay(rst, rcolEntities)
        
    
      Case "payabsence"
        blnOK = CopyRstToCollForPayAbsence(rst, rcolEntities)
        
    
      Case "payadditiondeduction"
        blnOK = CopyRstToCollForPayAdditionDeduction(rst, rcolEntities)
        
    
      Case "payaeo"
        blnOK = CopyRstToCollForPayAEO(rst, rcolEntities)
        
    
      Case "payhistory"
        blnOK = CopyRstToCollForPayHistory(rst, rcolEntities)
        
    
      Case "payholiday"
        blnOK = CopyRstToCollForPayHoliday(rst, rcolEntities)
        
    
      Case "payni"
        blnOK = CopyRstToCollForPayNI(rst, rcolEntities)
        
    
      Case "paypensionfund"
        blnOK = CopyRstToCollForPayPensionFund(rst, rcolEntities)
        
    
      Case "paysap"
        blnOK = CopyRstToCollForPaySAP(rst, rcolEntities)
        
    
      Case "paysick"
        blnOK = CopyRstToCollForPaySick(rst, rcolEntities)
        
    
      Case "paysmp"
        blnOK = CopyRstToCollForPaySMP(rst, rcolEntities)
        
    
      Case "payspp"
        blnOK = CopyRstToCollForPaySPP(rst, rcolEntities)
        
    
      Case "paytaxcredit"
        blnOK = CopyRstToCollForPayTaxCredit(rst, rcolEntities)
        
    
      Case "pensionfund"
        blnOK = CopyRstToCollForPensionFund(rst, rcolEntities)
        
    
      Case "periodmonth"
        blnOK = CopyRstToCollForPeriodMonth(rst, rcolEntities)
        
    
      Case "periodweek"
        blnOK = CopyRstToCollForPeriodWeek(rst, rcolEntities)
        
    
      Case "personalrep"
        blnOK = CopyRstToCollForPersonalRep(rst, rcolEntities)
        
    
      Case "previousemployment"
        blnOK = CopyRstToCollForPreviousEmployment(rst, rcolEntities)
        
    
      Case "printer"
        blnOK = CopyRstToCollForPrinter(rst, rcolEntities)
        
    
      Case "printerreport"
        blnOK = CopyRstToCollForPrinterReport(rst, rcolEntities)
        
    
      Case "registration"
        blnOK = CopyRstToCollForRegistration(rst, rcolEntities)
        
    
      Case "report"
        blnOK = CopyRstToCollForReport(rst, rcolEntities)
        
    
      Case "reportdeptdivloc"
        blnOK = CopyRstToCollForReportDeptDivLoc(rst, rcolEntities)
        
    
      Case "reportimportanomaly"
        blnOK = CopyRstToCollForReportImportAnomaly(rst, rcolEntities)
        
    
      Case "reportirremittance"
        blnOK = CopyRstToCollForReportIRRemittance(rst, rcolEntities)
        
    
      Case "reportpayanomaly"
        blnOK = CopyRstToCollForReportPayAnomaly(rst, rcolEntities)
        
    
      Case "section"
        blnOK = CopyRstToCollForSection(rst, rcolEntities)
        
    
      Case "submission"
        blnOK = CopyRstToCollForSubmission(rst, rcolEntities)
        
    
      Case "taxcredit"
        blnOK = CopyRstToCollForTaxCredit(rst, rcolEntities)
        
    
      Case "taxdistrict"
        blnOK = CopyRstToCollForTaxDistrict(rst, rcolEntities)
        
    
      Case "tempbatchinput"
        blnOK = CopyRstToCollForTempBatchInput(rst, rcolEntities)
        
    
      Case "tempbulkempaddded"
        blnOK = CopyRstToCollForTempBulkEmpAddDed(rst, rcolEntities)
        
    
      Case "tempbulkpayment"
        blnOK = CopyRstToCollForTempBulkPayment(rst, rcolEntities)
        
    
      Case "tempglcode"
        blnOK = CopyRstToCollForTempGLCode(rst, rcolEntities)
        
    
      Case "tempholmaint"
        blnOK = CopyRstToCollForTempHolMaint(rst, rcolEntities)
        
    
      Case "temptaxcodeuplift"
        blnOK = CopyRstToCollForTempTaxCodeUplift(rst, rcolEntities)
        
    
      Case "user"
        blnOK = CopyRstToCollForUser(rst, rcolEntities)
        
    
      Case "usercompany"
        blnOK = CopyRstToCollForUserCompany(rst, rcolEntities)
        
    
      Case "useremployee"
        blnOK = CopyRstToCollForUserEmployee(rst, rcolEntities)
        
    
      Case "variant"
        blnOK = CopyRstToCollForVariant(rst, rcolEntities)
        
    
      ' A name with no dedicated helper is still copied, always with all fields whatever
      ' vlngFields was. Its table must still exist and, unless exempted above, have an
      ' lngSortOrder column.
      Case Else
        '' Default to the generic function
        '' this might be necessary if the structure of the database has changed
        blnOK = CopyGenericRstToColl(rst, TorteTecFieldSelectionEnum.qgFieldsAll, rcolEntities)
        
  End Select
  End If

  ' The normal exit closes the recordset only if it is still open, because calling Close on a
  ' closed ADO recordset raises an error.
  If rst.State <> ObjectStateEnum.adStateClosed Then rst.Close()
  rst = Nothing

    ' Return exits before the ErrorHandler label, so the handler code runs only when an error has
    ' jumped there.
    Return blnOK

ErrorHandler:
  ' rst is still Nothing if the error happened before it was created, so it is checked before its
  ' State is read.
  If Not rst Is Nothing Then
    If rst.State <> ObjectStateEnum.adStateClosed Then rst.Close()
  End If
  With Err
    ' An error whose Source is just the application title, compared without regard to case, is
    ' relabelled with this method's class-qualified name so callers can tell where it arose. A
    ' Source already set to anything else is kept.
    If UCase(.Source) = UCase(My.Application.Info.Title) Then
      .Source = "clsQTACBL.TorteTecSelectEntitiesLookup"
    End If
    ' The error is raised again with its original number and description, so it reaches the
    ' caller's own handler instead of ending here.
    .Raise(.Number, .Source, .Description)
  End With

End Function
End Class
