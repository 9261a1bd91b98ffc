' Writes a pipe-delimited pension membership export for the current company: one line of column
' names, one data row for each employee whose AE pension fund's beneficiary type is "NOW", and a
' "T" trailer with the row count and money totals. WriteNOWMembershipFile loads lookup collections
' first. It then walks the company's employees, deriving a row type (new entrant, amendment,
' leaver or opt-out), splitting forenames, mapping coded fields and fetching pay and pension data
' through gobjVELRERIX selects. The pay period typed or chosen in cboStart drives the effective
' date, pay number, payroll start date and which pay record is read, so it must hold an integer
' before the export runs. Any exception is shown to the user and the function returns False.
Partial Public Class frmSelectPensionExport
    Inherits System.Windows.Forms.Form

#Region "Public Functions"

    ''' <summary>
    ''' Returns True only when the header, every row and the trailer have been written and the
    ''' success message shown. The Finally block copies booReturn into the result on every path, so
    ''' an error anywhere returns False. The writer is opened with StreamWriter's default mode,
    ''' which replaces any existing file at vstrFile rather than appending to it.
    ''' </summary>
    Private Function WriteNOWMembershipFile(ByVal vstrFile As String) As Boolean

        'Purpose : This function builds the NOW pension membership
        '          export file.

        'On Entry 1. vstrFile

        'Source : Pensions

        Dim booNEs As Boolean
        ' Starts False and is set True only on the last step of the Try block, so any exception
        ' leaves the function returning False.
        Dim booReturn As Boolean
        Dim booAEPension As Boolean
        Dim objAEGroups As VELRERIX.clsAEGroups
        Dim objAutoEnrolHistorys As VELRERIX.clsAutoEnrolHistorys
        Dim objBeneficiarys As VELRERIX.clsBeneficiarys
        Dim objBeneficiaryTypes As VELRERIX.clsBeneficiaryTypes
        Dim objEmployees As VELRERIX.clsEmployees
        Dim objLUPayFrequencys As VELRERIX.clsLUPayFrequencys
        Dim objLUPayrollStatuss As VELRERIX.clsLUPayrollStatuss
        Dim objLUTitles As VELRERIX.clsLUTitles
        Dim objPaymentSources As VELRERIX.clsPaymentSources
        Dim objPays As VELRERIX.clsPays
        Dim objPensionFunds As VELRERIX.clsPensionFunds
        ' Running trailer totals, added to only for rows that are actually written and that found
        ' a pay record.
        Dim sngBasic As Double
        Dim sngPensionable As Double
        Dim sngQualEarnings As Double
        Dim sngGrossContribution As Double
        Dim dtmDate As Date
        Dim dtmPDate As Date
        Dim dtmStartDate As Date
        Dim dtmSDate As Date
        Dim dtmEDate As Date
        Dim dtmSDate1 As Date
        ' Counts every employee visited, written or not, and drives the progress bar; intCount
        ' counts written rows only and becomes the trailer's record count.
        Dim intNumRecords As Integer
        Dim intStartPRP As Integer
        Dim intPos As Integer
        Dim intLastPayNo As Integer
        Dim enmNOWRecType As modEnums.qgPensionNOWRecordType
        Dim intCount As Integer
        Dim intScheme As Integer
        Dim intPayPRP As Integer
        Dim lngResult As Long
        Dim blnOK As Boolean
        Dim objAutoEnrolHistory As VELRERIX.clsAutoEnrolHistory
        Dim objBeneficiary As VELRERIX.clsBeneficiary
        Dim objBeneficiaryType As VELRERIX.clsBeneficiaryType
        Dim objCompany As BRASAVEL.clsCompany
        Dim objEmployee As VELRERIX.clsEmployee
        Dim objEmployeePension As VELRERIX.clsEmployeePensionFund
        Dim objLUPayFrequency As VELRERIX.clsLUPayFrequency
        Dim objPay As VELRERIX.clsPay
        Dim objLegacyPay As BRASAVEL.clsPay
        Dim objPensionFund As VELRERIX.clsPensionFund
        Dim strAddress1 As String
        Dim strAddress2 As String
        Dim strAddress3 As String
        Dim strAddress4 As String
        Dim strAddress5 As String
        Dim strAEDate As String
        Dim strAEGroupCode As String
        Dim strBasicPay As String
        Dim strContactByEmail As String
        Dim strBenCode As String
        Dim strContractType As String
        Dim strCountryCode As String
        Dim strDateJoinedCompany As String
        Dim strLastSalary As String
        Dim strDepartmentCode As String
        Dim strData As String
        Dim strDOBData As String
        Dim strMemberLeaveDate As String
        Dim strEmployerCommsSent As String
        Dim strFname1 As String
        Dim strFname2 As String
        Dim strFname3 As String
        Dim strRecord As String
        Dim strEmailHome As String
        Dim strLocationCode As String
        Dim strMaritalStatus As String
        Dim strEmployerRef As String
        Dim strNINo As String
        Dim strPayFrequency As String
        Dim strIRPRNo As String
        Dim strPayNo As String
        Dim strPayPointCode As String
        Dim strPayrollStartDate As String
        Dim strPensionable As String
        Dim strTotalBasic As String
        Dim strPostcode As String
        Dim strPostponeDate As String
        Dim strPredictedEarnings As String
        Dim strTotalContribution As String
        Dim strSendingMethod As String
        Dim strEmployerScheme As String
        Dim strProviderCommsSent As String
        Dim strQualEarnings As String
        Dim strTotalGross As String
        Dim strRecType As String
        Dim strRowType As String
        Dim strNowSequenceNo As String
        Dim strSchemeOptionOption As String
        Dim strIntegrationID As String
        Dim strSchemeCategory As String
        Dim strSex As String
        Dim strSurname As String
        Dim strHomeTel As String
        Dim strWorkTel As String
        Dim strMFNames As String
        Dim strTitle As String
        Dim strTotalRec As String
        Dim strTotalToppedUp As String
        Dim strTotalPension As String
        Dim strEmailWork As String
        Dim strWorkerCategory As String

        ' Every string field starts empty and every total starts at zero, so a column the loop
        ' never assigns is written as an empty field.
        strRecord = ""
        strRecType = ""
        strEmployerRef = ""
        strSendingMethod = ""
        strData = ""
        strNowSequenceNo = ""
        strAEGroupCode = ""
        strIntegrationID = ""
        strNINo = ""
        enmNOWRecType = modEnums.qgPensionNOWRecordType.qgPensionNOWRecordTypeNone
        strRowType = ""
        strMemberLeaveDate = ""
        strSurname = ""
        strFname1 = ""
        strFname2 = ""
        strFname3 = ""
        strTitle = ""
        strDOBData = ""
        strSex = ""
        strMaritalStatus = ""
        strLastSalary = ""
        strIRPRNo = ""
        strPayrollStartDate = ""
        strPayNo = ""
        strPayFrequency = ""
        strDateJoinedCompany = ""
        strAEDate = ""
        strPostponeDate = ""
        strAddress1 = ""
        strAddress2 = ""
        strAddress3 = ""
        strAddress4 = ""
        strAddress5 = ""
        strPostcode = ""
        strCountryCode = ""
        strHomeTel = ""
        strWorkTel = ""
        strLocationCode = ""
        strPayPointCode = ""
        strDepartmentCode = ""
        strContractType = ""
        strWorkerCategory = ""
        strSchemeCategory = ""
        strEmployerScheme = ""
        strEmailWork = ""
        strEmailHome = ""
        strContactByEmail = ""
        strBasicPay = ""
        strQualEarnings = ""
        strPredictedEarnings = ""
        strPensionable = ""
        strEmployerCommsSent = ""
        strProviderCommsSent = ""
        strSchemeOptionOption = ""
        strTotalToppedUp = ""
        strBenCode = ""
        intLastPayNo = 0
        sngBasic = 0
        sngQualEarnings = 0
        sngGrossContribution = 0
        sngPensionable = 0
        strTotalBasic = ""
        strTotalGross = ""
        strTotalContribution = ""
        strTotalRec = ""
        strTotalPension = ""
        booAEPension = False
        strMFNames = ""
        ' Both objects are created once and reused for every employee in the pay reference period
        ' calculation below.
        objLegacyPay = New BRASAVEL.clsPay
        objCompany = New BRASAVEL.clsCompany

        Try
            ' The Using block closes and disposes the writer even when an exception jumps to the
            ' Catch, so the file is never left open; the column-name line, the rows and the
            ' trailer are all written inside it.
            Using oFS As New IO.StreamWriter(vstrFile)

            strRecType = "H"
            strSendingMethod = "ME"
            strRecord = strRecType & "," & strEmployerRef & "," & strSendingMethod
            ' This assignment replaces the record built on the line above, and its result is the
            ' first line of the file. It holds 48 column names, and strData below is built from 48
            ' values in the same order, so adding or moving a column means changing both together.
            strRecord = "ROWTYPE|AEGROUP|SCHEME|NINO|RECORDTYPE|EFFECTIVEDATE|SURNAME|FORENAME1|FORENAME2|FORENAME3|TITLE|DOB|SEX|MARITALSTATUS|DATEMARRIED|PAYNO|PAYROLLSTARTDATE|PAYPERIOD|PAYFREQUENCY|DATEJOINEDCOMPANY|AEDATE|POSTPONEDATE|ADDRESSLINE1|ADDRESSLINE2|ADDRESSLINE3|ADDRESSLINE4|ADDRESSLINE5|POSTCODE|COUNTRYCODE|TELEPHONENO1|TELEPHONENO2|LOCATIONCODE|PAYPOINTCODE|DEPARTMENTCODE|CONTRACTTYPE|WORKERTYPE|SCHEMECATEGORY|PROTECTED|WORKEMAIL|HOMEEMAIL|CONTACTBYEMAIL|BASICSALARY|QUALEARNINGS|PREDICTEARNINGS|PENSIONABLEEARNINGS|EMPLOYERDATECOMMSSENT|PROVIDERDATECOMMSSENT|SALSACIND"
            oFS.WriteLine(strRecord)
            objEmployees = New VELRERIX.clsEmployees
            objLUPayrollStatuss = New VELRERIX.clsLUPayrollStatuss
            ' The lookup collections loaded here are later reused as the targets of per-employee
            ' TorteTecSelectEntity calls, and the code then reads Item(1) as the selected row.
            blnOK = gobjVELRERIX.TorteTecSelectEntities("LUPayrollStatus", _
                                                        VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFieldsAll, _
                                                        objLUPayrollStatuss, _
                                                        Nothing, _
                                                        VELRERIX.clsQTACBL.TorteTecSortOrderEnum.TorteTecSortNone)

            If blnOK Then
            End If
            objLUTitles = New VELRERIX.clsLUTitles
            blnOK = gobjVELRERIX.TorteTecSelectEntities("LUTitle", _
                                                        VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFieldsAll, _
                                                        objLUTitles, _
                                                        Nothing, _
                                                        VELRERIX.clsQTACBL.TorteTecSortOrderEnum.TorteTecSortNone)


            If blnOK Then
            End If
            objPaymentSources = New VELRERIX.clsPaymentSources
            blnOK = gobjVELRERIX.TorteTecSelectEntities("PaymentSource", _
                                                        VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFieldsAll, _
                                                        objPaymentSources, _
                                                        Nothing, _
                                                        VELRERIX.clsQTACBL.TorteTecSortOrderEnum.TorteTecSortNone)


            If blnOK Then
            End If
            objAEGroups = New VELRERIX.clsAEGroups
            blnOK = gobjVELRERIX.TorteTecSelectEntities("AEGroup", _
                                                        VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFieldsAll, _
                                                        objAEGroups, _
                                                        Nothing, _
                                                        VELRERIX.clsQTACBL.TorteTecSortOrderEnum.TorteTecSortNone)


            If blnOK Then
            End If


            ' Fetches the employees whose Company key is the current company. If this fails, no
            ' data rows are written, but the column-name line and a trailer of
            ' "T|0|0.00|0.00|0.00|0.00" are still written and the function still returns True.
            blnOK = gobjVELRERIX.TorteTecSelectEntityByFK("Employee", _
                                                            "Company", _
                                                            CInt(gobjGlobalData.CurrentCompany.PKCompany), _
                                                            objEmployees, _
                                                            "")


            If blnOK Then
                With ProgressBar1
                    .Visible = True
                    .Minimum = 0

                    ' Maximum is the employee count and Value rises by one per employee, so Value
                    ' never goes past Maximum.
                    .Maximum = objEmployees.Count
                End With
                For Each objEmployee In objEmployees.CollectionObj

                    intNumRecords = intNumRecords + 1
                    ProgressBar1.Value = intNumRecords
                    ' Decides whether this employee's row is written at all; it becomes True only
                    ' once the pension beneficiary type has been found to be "NOW" further down.
                    booNEs = False
                    ' The constant "D" fills the first column of every data row, which sets data
                    ' rows apart from the "T" trailer.
                    strNowSequenceNo = "D"
                    ' Cleared for each employee so that an employee with no AE pension gets blank
                    ' group and scheme columns instead of the previous employee's values.
                    strAEGroupCode = ""
                    strIntegrationID = ""

                    strNINo = objEmployee.NINumber
                    ' The record type is decided in order. Type 0 makes a new entrant, dated by
                    ' its join date. Any other type starts as an amendment, and becomes a leaver
                    ' if a leave date is set or the payroll status is "Deceased". Only a record still
                    ' marked as an amendment can then become an opt-out.
                    If objEmployee.NOWPensionRecordType = 0 Then
                        enmNOWRecType = modEnums.qgPensionNOWRecordType.qgPensionNOWRecordTypeNewEntrant
                        dtmDate = objEmployee.JoinDate
                        ' For a new entrant the effective-date column carries the join date.
                        strMemberLeaveDate = dtmDate.ToString("dd/MM/yyyy")

                    Else

                        enmNOWRecType = modEnums.qgPensionNOWRecordType.qgPensionNOWRecordTypeRecordAmendment
                        ' 1 Jan 1800 is treated as "no date set". Any other leave date makes the
                        ' record a leaver before the payroll status is even looked up.
                        If objEmployee.LeaveDate <> #1/1/1800# Then
                            enmNOWRecType = modEnums.qgPensionNOWRecordType.qgPensionNOWRecordTypeLeaver
                            dtmDate = objEmployee.LeaveDate
                            strMemberLeaveDate = dtmDate.ToString("dd/MM/yyyy")
                        End If
                        ' Looks up this employee's payroll status by its key into the shared
                        ' collection. If the lookup fails, the status test is skipped and the type
                        ' decided so far stands.
                        blnOK = gobjVELRERIX.TorteTecSelectEntity("LUPayrollStatus", _
                                                                    CInt(objEmployee.FKLUPayrollStatus), objLUPayrollStatuss)
                        If blnOK Then
                            ' A "Deceased" payroll status makes the record a leaver, dated by LeaveDate. If
                            ' that date is unset, the effective date is blanked later.
                            If objLUPayrollStatuss.Item(1).PayrollStatus = "Deceased" Then
                                enmNOWRecType = modEnums.qgPensionNOWRecordType.qgPensionNOWRecordTypeLeaver
                                dtmDate = objEmployee.LeaveDate
                                strMemberLeaveDate = dtmDate.ToString("dd/MM/yyyy")
                            End If

                        End If
                        If enmNOWRecType = modEnums.qgPensionNOWRecordType.qgPensionNOWRecordTypeRecordAmendment Then
                            ' An opt-out date other than 1 Jan 1800 turns a plain amendment into
                            ' an opt-out dated by that opt-out date.
                            If objEmployee.JobholderOptOut <> #1/1/1800# Then
                                enmNOWRecType = modEnums.qgPensionNOWRecordType.qgPensionNOWRecordTypeOptOut
                                dtmDate = objEmployee.JobholderOptOut
                                strMemberLeaveDate = dtmDate.ToString("dd/MM/yyyy")
                            Else
                                ' For a plain amendment the effective date is the start of the pay
                                ' reference period for the period selected in cboStart. CInt
                                ' throws if the text is not numeric, which lands in the Catch and
                                ' stops the whole export.
                                intStartPRP = CInt(cboStart.Text)
                                dtmStartDate = GetPayDate(intStartPRP)
                                objCompany.GetenmPRPDefinitionFromPRPalignedToTaxperiod(intScheme, _
                                                                                        gobjGlobalData.CurrentCompany.PRPalignedToTaxperiod)
                                ' The code reads dtmSDate straight after this call as the period
                                ' start. It uses the employee's pay frequency and key, the scheme
                                ' value from the call above and the current company.
                                objLegacyPay.GetPayReferencePeriod(dtmStartDate, _
                                                                    dtmEDate, _
                                                                    dtmSDate, _
                                                                    CInt(objEmployee.FKLUPayFrequency), _
                                                                    intStartPRP, _
                                                                    CInt(objEmployee.PKEmployee), _
                                                                    intScheme, _
                                                                    CInt(gobjGlobalData.CurrentCompany.PKCompany))
                                strMemberLeaveDate = dtmSDate.ToString("dd/MM/yyyy")
                            End If
                        End If

                    End If

                    ' Each branch of the decision above ends on one of the four listed types, so
                    ' strRowType is always set to NE, RA, LV or OO. It is written in the fifth
                    ' column.
                    Select Case enmNOWRecType

                        Case modEnums.qgPensionNOWRecordType.qgPensionNOWRecordTypeNewEntrant
                            strRowType = "NE"

                        Case modEnums.qgPensionNOWRecordType.qgPensionNOWRecordTypeRecordAmendment
                            strRowType = "RA"

                        Case modEnums.qgPensionNOWRecordType.qgPensionNOWRecordTypeLeaver
                            strRowType = "LV"

                        Case modEnums.qgPensionNOWRecordType.qgPensionNOWRecordTypeOptOut
                            strRowType = "OO"

                    End Select
                    strSurname = objEmployee.Surname
                    ' Forenames are split at spaces into at most three parts. For example, "Aa Bb
                    ' Cc Dd" gives "Aa", "Bb" and "Cc Dd". The test is greater than zero, so a
                    ' name with a leading space, or no space at all, goes whole into the first
                    ' forename.
                    intPos = objEmployee.Forenames.IndexOf(" ")

                    If intPos > 0 Then

                        strFname1 = objEmployee.Forenames.Substring(0, intPos)
                        ' strMFNames holds everything after the first space and is split once more
                        ' in the same way.
                        strMFNames = objEmployee.Forenames.Substring(intPos + 1)
                        intPos = strMFNames.IndexOf(" ")
                        If intPos > 0 Then

                            strFname2 = strMFNames.Substring(0, intPos)
                            ' The third forename keeps every remaining word, spaces included.
                            strFname3 = strMFNames.Substring(intPos + 1)
                        Else
                            strFname2 = strMFNames
                            strFname3 = ""

                        End If
                    Else
                        strFname1 = objEmployee.Forenames
                        strFname2 = ""
                        strFname3 = ""
                    End If
                    ' Cleared first so that a failed title lookup writes an empty title rather
                    ' than the previous employee's.
                    strTitle = ""
                    blnOK = gobjVELRERIX.TorteTecSelectEntity("LUTitle", _
                                                                CInt(objEmployee.FKLUTitle), objLUTitles)
                    If blnOK Then
                        strTitle = objLUTitles.Item(1).Title
                    End If

                    dtmDate = objEmployee.DOB
                    strDOBData = dtmDate.ToString("dd/MM/yyyy")
                    strSex = ""
                    strMaritalStatus = ""
                    ' Gender 0 maps to "M" and 1 to "F"; any other value leaves the field empty.
                    If objEmployee.Gender = 0 Then
                        strSex = "M"
                    ElseIf objEmployee.Gender = 1 Then
                        strSex = "F"
                    End If
                    ' Marital status codes 0 to 3 map to S, M, W and D; any other value leaves the
                    ' column empty.
                    Select Case objEmployee.MaritalStatus
                        Case 0
                            strMaritalStatus = "S"
                        Case 1
                            strMaritalStatus = "M"
                        Case 2
                            strMaritalStatus = "W"
                        Case 3
                            strMaritalStatus = "D"
                    End Select

                    ' Always empty here; it fills the column headed DATEMARRIED.
                    strLastSalary = ""
                    strIRPRNo = objEmployee.IRPRNumber

                    strPayrollStartDate = ""

                    ' The payroll start date is the start of the chosen pay period for this
                    ' employee. If ReturnPayPeriodStartAndEnd returns False, the column stays
                    ' empty.
                    intPayPRP = CInt(cboStart.Text)
                    If ReturnPayPeriodStartAndEnd(intPayPRP, CInt(objEmployee.PKEmployee), dtmSDate1, dtmPDate, 0, GalneRen.AutoEnrolment.Enums.PayPeriodPRPType.PayPeriod) Then
                        strPayrollStartDate = dtmSDate1.ToString("dd/MM/yyyy")
                    End If

                    ' Pads the selected period to two digits. "3" becomes "03" and "12" stays
                    ' "12"; Right keeps only the last two characters, so "123" would become "23".
                    strPayNo = Microsoft.VisualBasic.Right("00" & cboStart.Text, 2)

                    strPayFrequency = ""
                    ' A fresh collection is made for each employee before its frequency is looked
                    ' up by key.
                    objLUPayFrequencys = New VELRERIX.clsLUPayFrequencys
                    blnOK = gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", CInt(objEmployee.FKLUPayFrequency), objLUPayFrequencys)

                    If blnOK Then
                        objLUPayFrequency = objLUPayFrequencys.Item(1)

                        ' Besides choosing the one-letter code, each matched frequency also sets
                        ' gobjGlobalData.PayFrequency. That shared setting is left holding the
                        ' last matched employee's frequency after the export. Text that matches no
                        ' case leaves the code empty and the global unchanged.
                        Select Case objLUPayFrequency.PayFrequency.ToUpper
                            Case "WEEKLY"
                                gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyWeekly
                                strPayFrequency = "W"
                            Case "2-WEEKLY"
                                gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequency2Weekly
                                strPayFrequency = "B"

                            Case "4-WEEKLY"
                                gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequency4Weekly
                                strPayFrequency = "F"

                            Case "MONTHLY"
                                gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyMonthly
                                strPayFrequency = "M"

                            Case "QUARTERLY"
                                gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyQuarterly
                                strPayFrequency = "Q"
                            Case "HALF-YEARLY"
                                gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyHalfYearly
                                strPayFrequency = "M"
                            Case "ANNUAL"
                                gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyAnnually
                                strPayFrequency = "A"

                        End Select

                    End If
                    dtmDate = objEmployee.JoinDate
                    strDateJoinedCompany = dtmDate.ToString("dd/MM/yyyy")

                    ' The AE date is searched only for amendments; new entrants get it blank.
                    ' Leaver and opt-out rows do not set it here.
                    Select Case enmNOWRecType

                        Case modEnums.qgPensionNOWRecordType.qgPensionNOWRecordTypeNewEntrant
                            strAEDate = ""

                        Case modEnums.qgPensionNOWRecordType.qgPensionNOWRecordTypeRecordAmendment
                            strAEDate = ""
                            objAutoEnrolHistorys = New VELRERIX.clsAutoEnrolHistorys
                            blnOK = gobjVELRERIX.TorteTecSelectEntityByFK("AutoEnrolHistory", "Employee", _
                                                                         CInt(objEmployee.PKEmployee), _
                                                                         objAutoEnrolHistorys, _
                                                                         "")
                            If blnOK Then
                                ' History rows are scanned in the order the collection returns
                                ' them, and the first qualifying row gives the date. Types 0, 1,
                                ' 12 and 2 always qualify; type 3 qualifies only when
                                ' QualTransferToAE is set. For example, rows of type 5, then type
                                ' 3 with the flag off, then type 2 give the type-2 row's date.
                                For Each objAutoEnrolHistory In objAutoEnrolHistorys.CollectionObj
                                    lngResult = objAutoEnrolHistory.AutoEnrolType
                                    If (lngResult = 0) Or (lngResult = 1) Or (lngResult = 12) Then
                                        dtmDate = objAutoEnrolHistory.TypeDate
                                        strAEDate = dtmDate.ToString("dd/MM/yyyy")
                                        Exit For
                                    End If
                                    If lngResult = 2 Or (lngResult = 3 And objEmployee.QualTransferToAE) Then
                                        dtmDate = objAutoEnrolHistory.TypeDate
                                        strAEDate = dtmDate.ToString("dd/MM/yyyy")
                                        Exit For
                                    End If
                                Next
                            End If


                    End Select
                    ' Always formatted; an unset postpone date produces the 1800 text, which is
                    ' blanked further down.
                    dtmDate = objEmployee.WorkerPostponeDate
                    strPostponeDate = dtmDate.ToString("dd/MM/yyyy")

                    strAddress1 = objEmployee.Address1
                    strAddress2 = objEmployee.Address2
                    strAddress3 = objEmployee.Address3
                    strAddress4 = objEmployee.Address4
                    strAddress5 = ""
                    strPostcode = objEmployee.Postcode
                    strCountryCode = ""
                    ' A blank or whitespace-only ForeignCountry becomes "GB"; any other value is
                    ' copied as stored, without trimming.
                    If objEmployee.ForeignCountry.Trim <> "" Then
                        strCountryCode = objEmployee.ForeignCountry
                    Else
                        strCountryCode = "GB"
                    End If

                    strHomeTel = objEmployee.PhoneNumber
                    strWorkTel = objEmployee.PhoneNumber2
                    strLocationCode = ""
                    strPayPointCode = ""
                    strDepartmentCode = ""
                    ' Contract type and, below, contact-by-email are the constant "Y" for every
                    ' row; location, pay point, department, scheme and home email are always
                    ' empty.
                    strContractType = "Y"
                    strWorkerCategory = ""
                    ' AE categories 1 to 3 map to J1 to J3, and any other value leaves the field
                    ' blank. A set leave date then overrides the category with "LV", whatever the
                    ' row type.
                    Select Case objEmployee.AECategory
                        Case 1
                            strWorkerCategory = "J1"
                        Case 2
                            strWorkerCategory = "J2"
                        Case 3
                            strWorkerCategory = "J3"
                    End Select
                    If objEmployee.LeaveDate <> #1/1/1800# Then
                        strWorkerCategory = "LV"
                    End If
                    strSchemeCategory = ""
                    strEmployerScheme = ""
                    strEmailWork = objEmployee.EmailAddress
                    strEmailHome = ""
                    strContactByEmail = "Y"
                    intStartPRP = CInt(cboStart.Text)
                    objPays = New VELRERIX.clsPays
                    strBasicPay = ""
                    strQualEarnings = ""
                    strPredictedEarnings = ""
                    strPensionable = ""

                    ' Reads the first pay record for the chosen period or a later one. If there is
                    ' none, the four earnings columns stay blank and this employee adds nothing to
                    ' the totals.
                    If gobjVELRERIX.TorteTecSelectPayForSelectedPeriodandLater(CInt(objEmployee.PKEmployee), _
                                                                    intStartPRP, _
                                                                    objPays) Then
                        ' objPay keeps this employee's pay record so its numeric values can be
                        ' added to the trailer totals once the row has been written.
                        objPay = objPays.Item(1)
                        strBasicPay = objPay.BasicPay
                        strQualEarnings = objPay.QualifyingEarnings
                        strPredictedEarnings = ""
                        strPensionable = objPay.PensionablePay
                    End If


                    strEmployerCommsSent = ""
                    ' Only new-entrant rows get today's date as the employer communications date;
                    ' the provider communications date is always empty.
                    If strRowType = "NE" Then
                        dtmDate = Today
                        strEmployerCommsSent = dtmDate.ToString("dd/MM/yyyy")
                    End If

                    strProviderCommsSent = ""

                    booAEPension = False
                    objEmployeePension = New VELRERIX.clsEmployeePensionFund
                    ' ReturnEmployeeAEPension fills objEmployeePension. Without an AE pension,
                    ' booNEs stays False, so the row is built but never written, and the salary
                    ' exchange flag is "N".
                    If ReturnEmployeeAEPension(CInt(objEmployee.PKEmployee), objEmployeePension) Then
                        ' The AE group is looked up by the pension's group key; its code fills the
                        ' second column.
                        blnOK = gobjVELRERIX.TorteTecSelectEntity("AEGroup", _
                                                                    CInt(objEmployeePension.FKAEGroup), _
                                                                    objAEGroups)
                        If blnOK Then
                            strAEGroupCode = objAEGroups.Item(1).AEGroup
                        End If

                        objPensionFunds = New VELRERIX.clsPensionFunds

                        ' Pension fund, beneficiary and beneficiary type are each looked up with a
                        ' key taken from the row before. A failure at any step leaves booNEs
                        ' False, so the employee is not written, even though scheme fields from
                        ' earlier steps may already be set.
                        blnOK = gobjVELRERIX.TorteTecSelectEntity("PensionFund", _
                                                CInt(objEmployeePension.FKPensionFund), _
                                                objPensionFunds)
                        If blnOK Then
                            objPensionFund = objPensionFunds.Item(1)
                            objBeneficiarys = New VELRERIX.clsBeneficiarys
                            blnOK = gobjVELRERIX.TorteTecSelectEntity("Beneficiary", _
                                                                        CInt(objPensionFund.FKBeneficiary), _
                                                                        objBeneficiarys)
                            If blnOK Then
                                objBeneficiary = objBeneficiarys.Item(1)
                                ' NOWScheme fills the third (SCHEME) column and NOWSchemeCategory
                                ' fills the SCHEMECATEGORY column.
                                strIntegrationID = objBeneficiary.NOWScheme
                                strSchemeCategory = objBeneficiary.NOWSchemeCategory

                                objBeneficiaryTypes = New VELRERIX.clsBeneficiaryTypes
                                blnOK = gobjVELRERIX.TorteTecSelectEntity("BeneficiaryType", _
                                                                            CInt(objBeneficiary.FKBeneficiaryType), _
                                                                            objBeneficiaryTypes)
                                If blnOK Then
                                    ' Only an exact "NOW" beneficiary type lets this employee's
                                    ' row be written and counted.
                                    If objBeneficiaryTypes.Item(1).BeneficiaryType = "NOW" Then

                                        booNEs = True
                                    End If

                                End If


                            End If
                        End If
                        ' The last column is "Y" when the AE pension uses salary exchange and "N"
                        ' otherwise.
                        If objEmployeePension.SalaryExchange Then
                            strSchemeOptionOption = "Y"
                        Else
                            strSchemeOptionOption = "N"
                        End If

                    Else

                        strSchemeOptionOption = "N"
                    End If

                    ' Dates built from the 1 Jan 1800 "not set" value come out as "01/01/1800"
                    ' text, and each such column is blanked here after formatting. For example, an
                    ' unset DOB is written as an empty field.
                    If strMemberLeaveDate = "01/01/1800" Then
                        strMemberLeaveDate = ""
                    End If
                    If strDOBData = "01/01/1800" Then
                        strDOBData = ""
                    End If
                    If strLastSalary = "01/01/1800" Then
                        strLastSalary = ""

                    End If
                    If strPayrollStartDate = "01/01/1800" Then
                        strPayrollStartDate = ""

                    End If
                    If strDateJoinedCompany = "01/01/1800" Then
                        strDateJoinedCompany = ""

                    End If
                    If strAEDate = "01/01/1800" Then
                        strAEDate = ""

                    End If
                    If strPostponeDate = "01/01/1800" Then
                        strPostponeDate = ""

                    End If
                    ' The row joins 48 values in header order, with a pipe between each and none
                    ' after the last. Values are inserted as they are, without any quoting.
                    strData = strNowSequenceNo & "|"
                    strData = strData & strAEGroupCode & "|"
                    strData = strData & strIntegrationID & "|"
                    strData = strData & strNINo & "|"
                    strData = strData & strRowType & "|"
                    strData = strData & strMemberLeaveDate & "|"
                    strData = strData & strSurname & "|"
                    strData = strData & strFname1 & "|"
                    strData = strData & strFname2 & "|"
                    strData = strData & strFname3 & "|"
                    strData = strData & strTitle & "|"
                    strData = strData & strDOBData & "|"
                    strData = strData & strSex & "|"
                    strData = strData & strMaritalStatus & "|"
                    strData = strData & strLastSalary & "|"
                    strData = strData & strIRPRNo & "|"
                    strData = strData & strPayrollStartDate & "|"
                    strData = strData & strPayNo & "|"
                    strData = strData & strPayFrequency & "|"
                    strData = strData & strDateJoinedCompany & "|"
                    strData = strData & strAEDate & "|"
                    strData = strData & strPostponeDate & "|"
                    strData = strData & strAddress1 & "|"
                    strData = strData & strAddress2 & "|"
                    strData = strData & strAddress3 & "|"
                    strData = strData & strAddress4 & "|"
                    strData = strData & strAddress5 & "|"
                    strData = strData & strPostcode & "|"
                    strData = strData & strCountryCode & "|"
                    strData = strData & strHomeTel & "|"
                    strData = strData & strWorkTel & "|"
                    strData = strData & strLocationCode & "|"
                    strData = strData & strPayPointCode & "|"
                    strData = strData & strDepartmentCode & "|"
                    strData = strData & strContractType & "|"
                    strData = strData & strWorkerCategory & "|"
                    strData = strData & strSchemeCategory & "|"
                    strData = strData & strEmployerScheme & "|"
                    strData = strData & strEmailWork & "|"
                    strData = strData & strEmailHome & "|"
                    strData = strData & strContactByEmail & "|"
                    strData = strData & strBasicPay & "|"
                    strData = strData & strQualEarnings & "|"
                    strData = strData & strPredictedEarnings & "|"
                    strData = strData & strPensionable & "|"
                    strData = strData & strEmployerCommsSent & "|"
                    strData = strData & strProviderCommsSent & "|"
                    strData = strData & strSchemeOptionOption
                    ' Only employees whose AE pension beneficiary has type "NOW" get a row, and
                    ' only they are counted for the trailer. The basic, qualifying and pensionable
                    ' totals are added here, only for written rows that have a pay record.
                    If booNEs Then
                        ' Rows are written in the order the employee collection returns them, and
                        ' only these written rows add to intCount.
                        oFS.WriteLine(strData)
                        intCount = intCount + 1
                        If strBasicPay <> "" Then
                            ' The totals use the numeric values on objPay rather than the
                            ' formatted strings. A non-empty strBasicPay shows that a pay record
                            ' was found for this employee.
                            sngBasic = sngBasic + objPay.BasicPay
                            sngQualEarnings = sngQualEarnings + objPay.QualifyingEarnings
                            sngPensionable = sngPensionable + objPay.PensionablePay
                        End If
                    End If
                Next

                ' Sets the bar to full before hiding it, so it ends complete even if the loop is
                ' changed later.
                ProgressBar1.Value = objEmployees.Count
                ProgressBar1.Visible = False
            End If
            ' The trailer is "T" followed by the written row count and four totals: basic pay,
            ' qualifying earnings, contribution and pensionable pay, all joined by pipes.
            strRecType = "T"
            strTotalRec = CStr(intCount)
            ' The format gives at least one whole digit, exactly two decimals and no thousands
            ' separator. For example, 1234.5 becomes "1234.50" and 0 becomes "0.00"; the decimal
            ' mark follows the current culture.
            strTotalBasic = sngBasic.ToString("################0.00")
            strTotalGross = sngQualEarnings.ToString("################0.00")
            strTotalContribution = sngGrossContribution.ToString("################0.00")
            strPensionable = sngPensionable.ToString("################0.00")
            strTotalToppedUp = strRecType & "|" & strTotalRec & "|" & strTotalBasic & _
                                  "|" & strTotalGross & "|" & strTotalContribution & "|" & strPensionable
            oFS.WriteLine(strTotalToppedUp)

            oFS.Close()
            End Using

            ' Shown only after the writer has been closed, so the message appears only once the
            ' file is complete.
            DisplayInformationMessage("File has been exported.")
            booReturn = True

        Catch Ex As Exception
            ' Err is also filled when a .NET exception is caught. When its Source reads NORSAVEL
            ' in any letter case, it is replaced with the form and method name before the error is
            ' shown.
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmSelectPensionExport." & System.Reflection.MethodBase.GetCurrentMethod.Name
            DisplayErrorMessage(Err)
        Finally
            ' Runs on success and on error alike, so the function always returns booReturn.
            WriteNOWMembershipFile = booReturn
        End Try

    End Function


#End Region 'Public functions and subroutines

End Class
