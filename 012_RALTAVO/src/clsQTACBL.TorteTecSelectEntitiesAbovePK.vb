' Loads every row of one table whose primary key is greater than a given value and turns those
' rows into entity objects. The entity type string is first limited to letters, digits and
' underscores. It is then used both as the table name suffix and as the key column suffix of a
' dynamic SELECT, which runs on the class connection through the data-access object mobjQtacDA.
' The recordset is sent, by lower-cased entity type, to a type-specific copier, or to a generic
' copier for unlisted types, and that copier fills the caller's collection. Query failures give
' False, while runtime errors are raised again with this method's name as their source.
Imports System.Text.RegularExpressions
Imports RALTAVO.clsEmployeeBFNI
Imports RALTAVO.clsLUBACSFileFormat
Imports RALTAVO.clsLUVPDBName
Imports QTAC1617DAEOY
Imports QTAC1617DAEOY.clsQTACDA

Partial Public Class clsQTACBL

  ''' <summary>
  ''' Returns True only when both the query and the copy succeed; rcolEntities is declared As Object
  ''' and handed unchanged to the copier chosen below, so its concrete type must suit that copier.
  ''' </summary>
  Public Function TorteTecSelectEntitiesAbovePK(ByVal vstrEntityType As String, _
      ByVal vlngFields As TorteTecFieldSelectionEnum, ByRef rcolEntities As Object, _
      ByVal vlngPK As Integer) As Boolean
    '***************************************************************
    'Purpose: Populates a collection of entity class objects with
    '         data from a GoldTax MDB (MS Access database)
    'Inputs:  rcolEntities - Collection to be populated
    '         vstrEntityType - String defining the type of
    '           collection to be returned e.g. 'Employee'
    '         vlngFields - Enumeration from RALTAVO.TorteTecFieldSelectionEnum,
    '           which optionally defines the group of fields to be retrieved
    '***************************************************************
    Dim rstData As ADODB.Recordset
    Dim cmdGeneric As ADODB.Command
    Dim strSQL As String
    Dim blnRtn As Boolean


    ' From here on, any runtime error jumps to ErrHnd and is raised again, including one that
    ' reaches this method from the data-access call or a copier; so only the two checked failure
    ' paths below return False.
    On Error GoTo ErrHnd

    ' Only plain table name suffixes may be placed into the SQL text.
    If Not Regex.IsMatch(vstrEntityType & "", "^[A-Za-z0-9_]+$") Then
      ' A rejected type returns False without running a query and without touching rcolEntities.
      TorteTecSelectEntitiesAbovePK = False
      Exit Function
    End If

    cmdGeneric = New ADODB.Command
    ' The timeout comes from the class member TimeDelay rather than the ADO default.
    cmdGeneric.CommandTimeout = TimeDelay

    ' Build comand object.
    With cmdGeneric
      ' The command runs on the class-level connection mcnnTorteTec, which must already be open
      ' when this method is called.
      .ActiveConnection = mcnnTorteTec
      .CommandType = ADODB.CommandTypeEnum.adCmdText
      ' Table and key column names are both built from the entity type, with a strict greater-than
      ' on the key. For "Employee" and 100 the text is SELECT * FROM tblEmployee WHERE
      ' lngPKEmployee >100, so the row with key 100 itself is left out; a negative key such as -5
      ' gives >-5, which is still valid SQL.
      strSQL = "SELECT * FROM tbl" & vstrEntityType & " WHERE lngPK" & vstrEntityType & " >" & vlngPK
      .CommandText = strSQL
    End With

    ' Execute the query and obtain the results in a recordset.
    rstData = New ADODB.Recordset
    ' The lock type is set before the recordset is handed to the data-access layer, which fills it
    ' from the command; this method only reads the rows for copying and never updates them.
    rstData.LockType = ADODB.LockTypeEnum.adLockReadOnly
    ' A False result skips every copier below, so the method returns False and rcolEntities is not
    ' passed to any of them.
    blnRtn = mobjQtacDA.QtacGetRecordset(cmdGeneric, rstData, 1)
    ' Only the command is released here; the recordset is still needed by the copier.
    cmdGeneric = Nothing

    ' Copy the recordset into the entity's collection object.
    If blnRtn = True Then

      ' Matching ignores case because the type is lower-cased, so "Employee", "EMPLOYEE" and
      ' "employee" all reach CopyRstToCollForEmployee. Each copier's return value replaces blnRtn,
      ' so a failed copy becomes the method's result even though the query succeeded.
      Select Case LCase(vstrEntityType)

        ' Every label is a table name suffix in lower case. A table given its own copier needs a
        ' new Case spelled the same way, lower-cased, or its rows fall through to the generic
        ' copier.
        Case "additiondeduction"
          blnRtn = CopyRstToCollForAdditionDeduction(rstData, _
              rcolEntities)
        Case "aecontact"
          blnRtn = CopyRstToCollForAEContact(rstData, _
              rcolEntities)
        Case "aegroup"
          blnRtn = CopyRstToCollForAEGroup(rstData, _
              rcolEntities)
        Case "autoenrolhistory"
          blnRtn = CopyRstToCollForAutoEnrolHistory(rstData, _
              rcolEntities)
        Case "audit"
          blnRtn = CopyRstToCollForAudit(rstData, _
              rcolEntities)
        Case "bankaccount"
          blnRtn = CopyRstToCollForBankAccount(rstData, _
              rcolEntities)
        Case "batchnumber"
          blnRtn = CopyRstToCollForBatchNumber(rstData, _
              rcolEntities)
        Case "beneficiary"
          blnRtn = CopyRstToCollForBeneficiary(rstData, _
              rcolEntities)
        Case "billingrate"
          blnRtn = CopyRstToCollForBillingRate(rstData, _
              rcolEntities)
        Case "cismonthlyreturn"
          blnRtn = CopyRstToCollForCISMonthlyReturn(rstData, _
              rcolEntities)
        Case "company"
          blnRtn = CopyRstToCollForCompany(rstData, _
              rcolEntities)
        Case "companyextension"
          blnRtn = CopyRstToCollForCompanyExtension(rstData, _
              rcolEntities)
        Case "companyfourweek"
          blnRtn = CopyRstToCollForCompanyFourWeek(rstData, _
              rcolEntities)
        Case "companyindex"
          blnRtn = CopyRstToCollForCompanyIndex(rstData, _
              rcolEntities)
        Case "companylink"
          blnRtn = CopyRstToCollForCompanyLink(rstData, _
              rcolEntities)
        Case "companymonth"
          blnRtn = CopyRstToCollForCompanyMonth(rstData, _
              rcolEntities)
        Case "companystandardgl"
          blnRtn = CopyRstToCollForCompanyStandardGL(rstData, _
              rcolEntities)
        Case "companytwoweek"
          blnRtn = CopyRstToCollForCompanyTwoWeek(rstData, _
              rcolEntities)
        Case "companyweek"
          blnRtn = CopyRstToCollForCompanyWeek(rstData, _
              rcolEntities)
        Case "configuration"
          blnRtn = CopyRstToCollForConfiguration(rstData, _
              rcolEntities)
        Case "contact"
          blnRtn = CopyRstToCollForContact(rstData, _
              rcolEntities)
        Case "customer"
          blnRtn = CopyRstToCollForCustomer(rstData, _
              rcolEntities)
        Case "defaultcompany"
          blnRtn = CopyRstToCollForDefaultCompany(rstData, _
              rcolEntities)
        Case "defaultusermanagement"
          blnRtn = CopyRstToCollForDefaultUserManagement(rstData, _
              rcolEntities)
        Case "department"
          blnRtn = CopyRstToCollForDepartment(rstData, _
              rcolEntities)
        Case "departmentcosting"
          blnRtn = CopyRstToCollForDepartmentCosting(rstData, _
              rcolEntities)
        Case "division"
          blnRtn = CopyRstToCollForDivision(rstData, _
              rcolEntities)
        Case "employee"
          blnRtn = CopyRstToCollForEmployee(rstData, _
              rcolEntities)
        Case "employeeadditiondeduction"
          blnRtn = CopyRstToCollForEmployeeAdditionDeduction(rstData, _
              rcolEntities)
        Case "employeeaeo"
          blnRtn = CopyRstToCollForEmployeeAEO(rstData, _
              rcolEntities)
        Case "employeebf"
          blnRtn = CopyRstToCollForEmployeeBF(rstData, _
              rcolEntities)
        Case "employeebfni"
          blnRtn = CopyRstToCollForEmployeeBFNI(rstData, _
              rcolEntities)
        Case "employeepensionfund"
          blnRtn = CopyRstToCollForEmployeePensionFund(rstData, _
              rcolEntities)
        Case "employeesap"
          blnRtn = CopyRstToCollForEmployeeSAP(rstData, _
              rcolEntities)
        Case "employeesmp"
          blnRtn = CopyRstToCollForEmployeeSMP(rstData, _
              rcolEntities)
        Case "employeespp"
          blnRtn = CopyRstToCollForEmployeeSPP(rstData, _
              rcolEntities)
        Case "endofyearpayaeo"
          blnRtn = CopyRstToCollForEndOfYearPayAEO(rstData, _
              rcolEntities)
        Case "eoytotal"
          blnRtn = CopyRstToCollForEOYTotal(rstData, _
              rcolEntities)
        Case "eoyvalidation"
          blnRtn = CopyRstToCollForEOYValidation(rstData, _
              rcolEntities)
        Case "errorlog"
          blnRtn = CopyRstToCollForErrorLog(rstData, _
              rcolEntities)
        Case "fbiregistration"
          blnRtn = CopyRstToCollForFBIRegistration(rstData, _
              rcolEntities)
        Case "generalledger"
          blnRtn = CopyRstToCollForGeneralLedger(rstData, _
              rcolEntities)
        Case "invoice"
          blnRtn = CopyRstToCollForInvoice(rstData, _
              rcolEntities)
        Case "invoicedetail"
          blnRtn = CopyRstToCollForInvoiceDetail(rstData, _
              rcolEntities)
        Case "irremittanceexcludect"
          blnRtn = CopyRstToCollForIRRemittanceExcludeCT(rstData, _
              rcolEntities)
        Case "lastyearpay"
          blnRtn = CopyRstToCollForLastYearPay(rstData, _
              rcolEntities)
        Case "location"
          blnRtn = CopyRstToCollForLocation(rstData, _
              rcolEntities)
        Case "luaeo"
          blnRtn = CopyRstToCollForLUAEO(rstData, _
              rcolEntities)
        Case "luaeodeduction"
          blnRtn = CopyRstToCollForLUAEODeduction(rstData, _
              rcolEntities)
        Case "luaeoissuingbody"
          blnRtn = CopyRstToCollForLUAEOIssuingBody(rstData, _
              rcolEntities)
        Case "lubacsfileformat"
          blnRtn = CopyRstToCollForLUBACSFileFormat(rstData, _
              rcolEntities)
        Case "lubank"
          blnRtn = CopyRstToCollForLUBank(rstData, _
              rcolEntities)
        Case "lunicode"
          blnRtn = CopyRstToCollForLUNICode(rstData, _
              rcolEntities)
        Case "lupayfrequency"
          blnRtn = CopyRstToCollForLUPayFrequency(rstData, _
              rcolEntities)
        Case "lupaymentmethod"
          blnRtn = CopyRstToCollForLUPaymentMethod(rstData, _
              rcolEntities)
        Case "lupayrollstatus"
          blnRtn = CopyRstToCollForLUPayrollStatus(rstData, _
              rcolEntities)
        Case "lupensionschemetype"
          blnRtn = CopyRstToCollForLUPensionSchemeType(rstData, _
              rcolEntities)
        Case "lusender"
          blnRtn = CopyRstToCollForLUSender(rstData, _
              rcolEntities)
        Case "lutaxyear"
          blnRtn = CopyRstToCollForLUTaxYear(rstData, _
              rcolEntities)
        Case "lutitle"
          blnRtn = CopyRstToCollForLUTitle(rstData, _
              rcolEntities)
        Case "luvpdbname"
          blnRtn = CopyRstToCollForLUVPDBName(rstData, _
              rcolEntities)
        Case "p35detail"
          blnRtn = CopyRstToCollForP35Detail(rstData, _
              rcolEntities)
        Case "p38a"
          blnRtn = CopyRstToCollForP38A(rstData, _
              rcolEntities)
        Case "p38acorrelationid"
          blnRtn = CopyRstToCollForP38ACorrelationID(rstData, _
              rcolEntities)
        Case "p46declaration"
          blnRtn = CopyRstToCollForP46Declaration(rstData, _
              rcolEntities)
        Case "p46expatdeclaration"
          blnRtn = CopyRstToCollForP46ExPatDeclaration(rstData, _
              rcolEntities)
        Case "pay"
          blnRtn = CopyRstToCollForPay(rstData, _
              rcolEntities)
        Case "payabsence"
          blnRtn = CopyRstToCollForPayAbsence(rstData, _
              rcolEntities)
        Case "payadditiondeduction"
          blnRtn = CopyRstToCollForPayAdditionDeduction(rstData, _
              rcolEntities)
        Case "payaeo"
          blnRtn = CopyRstToCollForPayAEO(rstData, _
              rcolEntities)
        Case "payhistory"
          blnRtn = CopyRstToCollForPayHistory(rstData, _
              rcolEntities)
        Case "payholiday"
          blnRtn = CopyRstToCollForPayHoliday(rstData, _
              rcolEntities)
        Case "payni"
          blnRtn = CopyRstToCollForPayNI(rstData, _
              rcolEntities)
        Case "paypensionfund"
          blnRtn = CopyRstToCollForPayPensionFund(rstData, _
              rcolEntities)
        Case "paysap"
          blnRtn = CopyRstToCollForPaySAP(rstData, _
              rcolEntities)
        Case "paysick"
          blnRtn = CopyRstToCollForPaySick(rstData, _
              rcolEntities)
        Case "paysmp"
          blnRtn = CopyRstToCollForPaySMP(rstData, _
              rcolEntities)
        Case "payspp"
          blnRtn = CopyRstToCollForPaySPP(rstData, _
              rcolEntities)
        Case "paytaxcredit"
          blnRtn = CopyRstToCollForPayTaxCredit(rstData, _
              rcolEntities)
        Case "pensionfund"
          blnRtn = CopyRstToCollForPensionFund(rstData, _
              rcolEntities)
        Case "periodmonth"
          blnRtn = CopyRstToCollForPeriodMonth(rstData, _
              rcolEntities)
        Case "periodweek"
          blnRtn = CopyRstToCollForPeriodWeek(rstData, _
              rcolEntities)
        Case "personalrep"
          blnRtn = CopyRstToCollForPersonalRep(rstData, _
              rcolEntities)
        Case "previousemployment"
          blnRtn = CopyRstToCollForPreviousEmployment(rstData, _
              rcolEntities)
        Case "printer"
          blnRtn = CopyRstToCollForPrinter(rstData, _
              rcolEntities)
        Case "printerreport"
          blnRtn = CopyRstToCollForPrinterReport(rstData, _
              rcolEntities)
        Case "registration"
          blnRtn = CopyRstToCollForRegistration(rstData, _
              rcolEntities)
        Case "report"
          blnRtn = CopyRstToCollForReport(rstData, _
              rcolEntities)
        Case "reportdeptdivloc"
          blnRtn = CopyRstToCollForReportDeptDivLoc(rstData, _
              rcolEntities)
        Case "reportimportanomaly"
          blnRtn = CopyRstToCollForReportImportAnomaly(rstData, _
              rcolEntities)
        Case "reportirremittance"
          blnRtn = CopyRstToCollForReportIRRemittance(rstData, _
              rcolEntities)
        Case "reportpayanomaly"
          blnRtn = CopyRstToCollForReportPayAnomaly(rstData, _
              rcolEntities)
        Case "section"
          blnRtn = CopyRstToCollForSection(rstData, _
              rcolEntities)
        Case "submission"
          blnRtn = CopyRstToCollForSubmission(rstData, _
              rcolEntities)
        Case "taxcredit"
          blnRtn = CopyRstToCollForTaxCredit(rstData, _
              rcolEntities)
        Case "taxdistrict"
          blnRtn = CopyRstToCollForTaxDistrict(rstData, _
              rcolEntities)
        Case "tempbatchinput"
          blnRtn = CopyRstToCollForTempBatchInput(rstData, _
              rcolEntities)
        Case "tempbulkempaddded"
          blnRtn = CopyRstToCollForTempBulkEmpAddDed(rstData, _
              rcolEntities)
        Case "tempbulkpayment"
          blnRtn = CopyRstToCollForTempBulkPayment(rstData, _
              rcolEntities)
        Case "tempglcode"
          blnRtn = CopyRstToCollForTempGLCode(rstData, _
              rcolEntities)
        Case "tempholmaint"
          blnRtn = CopyRstToCollForTempHolMaint(rstData, _
              rcolEntities)
        Case "temptaxcodeuplift"
          blnRtn = CopyRstToCollForTempTaxCodeUplift(rstData, _
              rcolEntities)
        Case "user"
          blnRtn = CopyRstToCollForUser(rstData, _
              rcolEntities)
        Case "usercompany"
          blnRtn = CopyRstToCollForUserCompany(rstData, _
              rcolEntities)
        Case "useremployee"
          blnRtn = CopyRstToCollForUserEmployee(rstData, _
              rcolEntities)
        Case "variant"
          blnRtn = CopyRstToCollForVariant(rstData, _
              rcolEntities)


        ' Types that pass the pattern check but have no label of their own still return data. In
        ' this branch the generic copier is always asked for the qgFieldsAll group.
        Case Else
          blnRtn = _
              CopyGenericRstToColl(rstData, _
              TorteTecFieldSelectionEnum.qgFieldsAll, rcolEntities)

      End Select

    End If

    ' The local recordset reference is dropped once its rows have been copied; this line runs
    ' after both a successful and a failed query.
    rstData = Nothing
    ' The result is False when the query failed; otherwise it is whatever the selected copier
    ' returned.
    TorteTecSelectEntitiesAbovePK = blnRtn
    Exit Function

' Reached only through a runtime error after the On Error statement; this path never returns a
' value, because the error is raised again below.
ErrHnd:
    Dim objError As ErrObject

    objError = Err
    ' Errors whose source is this application's own title are relabelled with this method's
    ' qualified name, so the caller can tell where they arose. Errors from ADO or other components
    ' keep their original source. UCase on both sides makes the comparison ignore case.
    If UCase(objError.Source) = UCase(My.Application.Info.Title) Then
      objError.Source = "clsQTACBL.TorteTecSelectEntitiesAbovePK"
    End If

    ' Raising again with the original number and description passes the error to the caller's
    ' handler, so the method ends here rather than returning.
    objError.Raise(Err.Number, objError.Source, _
        Err.Description)

    objError = Nothing


  End Function

End Class
