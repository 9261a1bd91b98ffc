' Imports an FPS XML payroll submission as one new company and its employees, all inside a single
' database transaction. The reader walks the file node by node, and a Select on each element name
' copies that element's text into the company, the current employee, or that employee's
' brought-forward pay and NI records. EmployeeDetails tags are counted, start and end tags alike,
' and these counts drive the inserts. The company is inserted when the second employee starts, or
' after the loop if the file holds only one employee. Each employee is saved when the next one
' starts, and the last employee is saved after the loop. Lookup tables are loaded before parsing,
' and a failed insert rolls the transaction back.
Option Strict Off
Option Explicit On

Imports System.Xml
Imports VELRERIX

Partial Friend Class frmCSVEmployeeImport
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the final lbooCanProceed, which is True exactly when the commit succeeded. The early
    ''' exits for a non-FPS file or a wrong tax year return False. Messages are written to the
    ''' form's lblInfo and shown in message boxes.
    ''' </summary>
    Private Function ImportFPSXML(ByVal vstrFilePath As String, ByRef rprgEmployeeImport As ProgressBar, ByRef rlblInfo As Label) As Boolean

        ' Receives the key of the company that InsertCompany creates, and every employee insert is
        ' tied to it.
        Dim llngCompanyPKID As Long
        Dim llngEmployeePKID As Long

        ' Set once the first Keys element is handled, so only that element sets the tax district,
        ' the tax reference and the company name.
        Dim lbooNameFlag As Boolean
        ' The four address flags fill Address1 to Address4 in the order the Line elements arrive.
        ' They are cleared after each employee insert.
        Dim lbooAddressFlag As Boolean
        Dim lbooAddress2Flag As Boolean
        Dim lbooAddress3Flag As Boolean
        Dim lbooAddress4Flag As Boolean
        ' Once the first EmployeeDetails tag is seen, this stays True for the rest of the file.
        ' Before that point Line, Fore and Sur are ignored, and Ttl does not set the employee's
        ' title.
        Dim lbooEmployeeDetailsFlag As Boolean
        ' Makes sure only the first TaxablePay of each employee is taken. It is cleared after each
        ' employee insert.
        Dim lbooTaxablePayFlag As Boolean
        ' Counts InsertEmployee calls, both in the loop and after it, and supplies the number in
        ' the final message.
        Dim lintCounter As Integer

        Dim lbooCanProceed As Boolean
        ' True while the transaction begun below still needs a commit or rollback. It is cleared
        ' after a rollback so that later steps and ErrLabel don't roll back a second time.
        Dim lbooTransactionOpen As Boolean

        Dim lbooFPS As Boolean

        ' Holds the latest MonthNo or WeekNo value. It sets TaxWM on the brought-forward record
        ' and serves as the period count for the NI band cap.
        Dim lintWeeksMonths As Integer
        Dim lintTempNILetterFKLUNICode As Integer

        Dim lrsLookUp As New ADODB.Recordset

        Dim lstrPayFrequency As String
        Dim llngLUPayFrequencyPKID As Long
        Dim lstrNILetter As String = ""
        ' Counts EmployeeDetails start and end tags alike, so each employee adds 2 to it.
        Dim lintNumberOfRows As Integer
        Dim lstrNumberOfRows As String

        ' Keeps the last TaxablePay amount taken; it is passed to InsertEmployee.
        Dim lsdrCurrency As Double
        Dim lstrSelection As String
        Dim llngLUTitlePKID As Long
        Dim llngSectionPKID As Long
        Dim llngLocationIndex As Long
        Dim llngDepartmentIndex As Long
        Dim llngDivisionIndex As Long
        Dim llngLUVPDBNamePKID As Long
        Dim lintLUPMIndex As Integer
        Dim lstrErrorMessage As String = ""

        Dim lclsBankAccount As New clsBankAccounts
        Dim lstrDefaultBankAccount As String = ""
        Dim lclsCompany As New clsCompany
        Dim lclsDefaultCompany As New clsDefaultCompany
        Dim lclsDefaultCompanys As clsDefaultCompanys
        Dim lclsDepartment As New clsDepartment
        Dim lclsDepartments As New clsDepartments
        Dim lclsDivision As New clsDivision
        Dim lclsDivisions As New clsDivisions
        Dim lclsEmployee As New clsEmployee
        Dim lclsEmployeeBF As New clsEmployeeBF
        Dim lclsEmployeeBFNI As New clsEmployeeBFNI
        Dim lclsGeneralLedger As New clsGeneralLedger
        Dim lclsLocation As New clsLocation
        Dim lclsLocations As New clsLocations
        Dim lclsLUBanks As clsLUBanks
        Dim lclsLUNICodes As New clsLUNICodes
        Dim lclsLUPayFrequencys As clsLUPayFrequencys
        Dim lclsLUPaymentMethods As New clsLUPaymentMethods
        Dim lclsLUPayrollStatuss As clsLUPayrollStatuss
        Dim lclsLUTitles As clsLUTitles
        Dim lclsPayHistory As New clsPayHistory
        Dim lclsSections As clsSections
        Dim lclsTaxDistrict As New clsTaxDistrict
        Dim lclsTaxDistricts As New clsTaxDistricts

        Dim lsdrTax As Double

        Dim llngTaxDistrictPKID As Long

        Dim lclsFrm As frmMain
        Dim lclsFormStack As FormCollection

        Dim llngCurrentUserPKID As Long

        Dim lstrXMLDisplay As String = ""
        Dim lxml As XmlTextReader

        Dim lstrTaxYear As String
        Dim lstrTitle As String = ""

        Dim lstrPayFrequencyText As String = ""
        Dim lstrGender As String

        ' Holds the whole-number quotient computed in AtLELYTD. LELtoPTYTD uses it as the period
        ' count when it is positive.
        Dim lintNICategoryLetter As Integer
        Dim lclsPayeX As BELDAVO.PAYEX
        Dim llngTaxYearAsLongNumber As Long

        Dim lsdrPTYTD As Double
        Dim lsdrUpperEarningsLimitYTD As Double

        Dim lintTempNILetterIndex As Integer

        ' Any runtime error, including a CDate or CDbl conversion of text that can't be converted,
        ' jumps to ErrLabel, which rolls back and re-raises.
        On Error GoTo ErrLabel

        lbooCanProceed = True

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        lblInfo.Text = ""

        ' The file is opened here, and each exit path below closes the reader.
        lxml = New XmlTextReader(vstrFilePath)

        lclsLUTitles = New clsLUTitles
        SelectLUTitleRecords(lclsLUTitles)

        lclsLUPayrollStatuss = New clsLUPayrollStatuss
        SelectLUPayrollStatusRecords(lclsLUPayrollStatuss)

        ' llngCurrentUserPKID is passed here before any other use, and the same variable later
        ' goes to InsertCompany and InsertEmployee.
        ReturnBlankFKBankAccount(llngCurrentUserPKID)

        lclsLUNICodes = New clsLUNICodes
        SelectLUNICodeRecords(lclsLUNICodes)

        lclsDefaultCompanys = New clsDefaultCompanys
        ' Default company settings come from the current user's section. If that section has none,
        ' the section named "(None)" is tried. If neither has any, lclsDefaultCompany stays the
        ' empty instance created above.
        If gobjVELRERIX.TorteTecSelectEntityByFK("DefaultCompany", "Section", gobjGlobalData.CurrentUser.FKCurrentSection, lclsDefaultCompanys, "") Then
            lclsDefaultCompany = lclsDefaultCompanys.Item(1)
        Else
            lclsSections = New clsSections
            SelectSectionRecords(lclsSections)

            IdentifySectionRecord("(None)", lclsSections, llngSectionPKID)

            If gobjVELRERIX.TorteTecSelectEntityByFK("DefaultCompany", "Section", llngSectionPKID, lclsDefaultCompanys, "") Then
                lclsDefaultCompany = lclsDefaultCompanys.Item(1)
            End If
        End If

        ' These same defaults are set again after each employee insert, so every employee starts
        ' from identical values.
        lclsEmployee.JoinDate = #1/1/1800#
        lclsEmployee.LeaveDate = #1/1/1800#
        lclsEmployee.TUPE = #1/1/1800#
        lclsEmployee.DirectorDate = #1/1/1800#
        lclsEmployee.CumulativeTaxBasis = True
        lclsEmployee.NewTaxCodeTaxBasis = True

        ' Every insert from here on shares this one transaction, and lbooTransactionOpen starts
        ' equal to whether it began.
        lbooCanProceed = gobjVELRERIX.TorteTecBeginTransaction
        lbooTransactionOpen = lbooCanProceed

        ' Read visits every node, and for text nodes Name is empty, so they match no case. Cases
        ' that read to the text and then past the end tag keep their own end tag out of the
        ' Select. EmployeeDetails reads nothing, so both its start and end tags arrive here.
        Do While lxml.Read

            lstrSelection = lxml.Name

            Select Case lstrSelection

                Case "Class"

                    ' The first Read moves to the element's text and the second moves past its end
                    ' tag; the same pair is used in most cases below.
                    lxml.Read()

                    lbooFPS = lxml.Value.Contains("FPS")

                    lxml.Read()

                    ' Any Class text containing "FPS" is accepted. Any other file is rejected
                    ' before anything is inserted, and Exit Function returns False, the default
                    ' for the Boolean result.
                    If lbooFPS = False Then
                        If lbooTransactionOpen Then gobjVELRERIX.TorteTecRollbackTransaction()
                        lxml.Close()
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                        DisplayWarningMessage("XML is not a FPS XML Document")
                        Exit Function
                    End If

                Case "SenderID"

                    lxml.Read()

                    lclsCompany.SenderId = lxml.Value

                    lxml.Read()

                Case "Value"

                    lxml.Read()

                    lclsCompany.AuthenicationValue = lxml.Value

                    lxml.Read()

                Case "EmailAddress"

                    lxml.Read()

                    lclsCompany.EmailAddress = lxml.Value

                    lxml.Read()

                Case "Keys"

                    ' The reader moves two nodes on to reach the first key's text, which is used
                    ' as the tax district description.
                    If lbooNameFlag = False Then

                        lxml.Read()

                        lxml.Read()

                        lstrXMLDisplay = lxml.Value

                        ' The tax district is matched on Description, and the first match supplies
                        ' the key.
                        If gobjVELRERIX.TorteTecSelectEntities("TaxDistrict", clsQTACBL.TorteTecFieldSelectionEnum.AllFields, lclsTaxDistricts, Nothing, Nothing) Then
                            For Each lclsTaxDistrict In lclsTaxDistricts.CollectionObj
                                If lclsTaxDistrict.Description = lstrXMLDisplay Then
                                    llngTaxDistrictPKID = lclsTaxDistrict.PKTaxDistrict
                                    Exit For
                                End If
                            Next
                        End If

                        ' When no district matches, one is inserted with the key text as its
                        ' TaxDistrict, and the key it returns is used. If that insert fails, the
                        ' key stays 0.
                        If llngTaxDistrictPKID = 0 Then
                            lclsTaxDistrict = New clsTaxDistrict
                            lclsTaxDistrict.TaxDistrict = lstrXMLDisplay

                            If gobjVELRERIX.TorteTecInsertEntity("TaxDistrict", lclsTaxDistrict, llngTaxDistrictPKID) Then

                            End If
                        End If

                        lclsCompany.FKTaxDistrict = llngTaxDistrictPKID

                        ' The second key's text lies three nodes further on and is taken as the
                        ' tax reference.
                        lxml.Read()

                        lxml.Read()

                        lxml.Read()

                        lclsCompany.TaxRef = lxml.Value

                        lxml.Read()

                        lbooNameFlag = True
                        ' For example, district "123" and reference "AB456" give the company name
                        ' "123\AB456".
                        lclsCompany.CompanyName = lstrXMLDisplay & "\" & lclsCompany.TaxRef
                    End If

                Case "Line"

                    ' Line elements outside EmployeeDetails are skipped.
                    If lbooEmployeeDetailsFlag = True Then

                        If lbooAddressFlag = False Then

                            lxml.Read()

                            lclsEmployee.Address1 = lxml.Value

                            lxml.Read()

                            lbooAddressFlag = True

                        ElseIf lbooAddress2Flag = False Then

                            lxml.Read()

                            lclsEmployee.Address2 = lxml.Value

                            lxml.Read()

                            lbooAddress2Flag = True

                        ElseIf lbooAddress3Flag = False Then

                            lxml.Read()

                            lclsEmployee.Address3 = lxml.Value

                            lxml.Read()

                            lbooAddress3Flag = True

                        ElseIf lbooAddress4Flag = False Then

                            lxml.Read()

                            lclsEmployee.Address4 = lxml.Value

                            lxml.Read()

                            ' After the fourth line all four flags clear, so a fifth Line element
                            ' would start again at Address1.
                            lbooAddressFlag = False
                            lbooAddress2Flag = False
                            lbooAddress3Flag = False
                            lbooAddress4Flag = False

                        End If

                    End If

                Case "UKPostcode"

                    lxml.Read()

                    lclsEmployee.Postcode = lxml.Value

                    lxml.Read()

                Case "AORef"

                    lxml.Read()

                    lclsCompany.AccountOfficeRef = lxml.Value

                    lxml.Read()

                Case "RelatedTaxYear"

                    lxml.Read()

                    lstrTaxYear = lxml.Value

                    lxml.Read()

                    ' The expression builds "17-18". Any other RelatedTaxYear text rolls back,
                    ' closes the reader and returns False.
                    If (lstrTaxYear <> ("1718".Substring(0, 2) & "-" & "1718".Substring(2, 2))) Then
                        If lbooTransactionOpen Then gobjVELRERIX.TorteTecRollbackTransaction()
                        lxml.Close()
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                        DisplayWarningMessage("FPS XML is for year " & lstrTaxYear)
                        Exit Function
                    End If

                Case "Ttl"

                    lxml.Read()

                    lstrTitle = lxml.Value

                    lxml.Read()

                    ' An empty Ttl matches nothing here, and because lstrTitle stays empty, a
                    ' later Gender element still applies its default title.
                    If lstrTitle.Length > 0 Then
                        For Each lobjTemp As Object In lclsLUTitles.CollectionObj
                            ' Outside EmployeeDetails only llngLUTitlePKID is set, and the last
                            ' value found there is later passed to InsertCompany.
                            If (lobjTemp.Title = lstrTitle) Then
                                llngLUTitlePKID = lobjTemp.PKLUTitle
                                If lbooEmployeeDetailsFlag = True Then
                                    lclsEmployee.FKLUTitle = lobjTemp.PKLUTitle
                                    Exit For
                                End If
                            End If
                        Next
                    End If

                Case "Fore"

                    lxml.Read()

                    If lbooEmployeeDetailsFlag = True Then
                        lclsEmployee.Forenames = lxml.Value
                    End If

                    lxml.Read()

                Case "Sur"

                    lxml.Read()

                    If lbooEmployeeDetailsFlag = True Then
                        lclsEmployee.Surname = lxml.Value
                    End If

                    lxml.Read()

                Case "BirthDate"

                    lxml.Read()

                    lclsEmployee.DOB = CDate(lxml.Value)

                    lxml.Read()

                Case "Gender"

                    lxml.Read()

                    lstrGender = lxml.Value

                    ' Blank and "M" both give Gender 0, and "F" gives 1. Any other text leaves
                    ' Gender as it was.
                    If Trim(lstrGender) = "" Then
                        lclsEmployee.Gender = 0
                    ElseIf lstrGender = "M" Then
                        ' When lstrTitle is empty, a male employee defaults to the "Mr" title.
                        ' lstrTitle holds the last Ttl read and is cleared between employees.
                        If (lstrTitle.Length = 0) Then
                            For Each lvntTitle As Object In lclsLUTitles.CollectionObj
                                If lvntTitle.Title = "Mr" Then
                                    lclsEmployee.FKLUTitle = lvntTitle.PKLUTitle
                                    Exit For
                                End If
                            Next
                        End If
                        lclsEmployee.Gender = 0
                    ElseIf lstrGender = "F" Then
                        lclsEmployee.Gender = 1
                        ' As with "M", a female employee with no Ttl read before Gender gets the
                        ' "Mrs" title.
                        If (lstrTitle.Length = 0) Then
                            For Each lvntTitle As Object In lclsLUTitles.CollectionObj
                                If lvntTitle.Title = "Mrs" Then
                                    lclsEmployee.FKLUTitle = lvntTitle.PKLUTitle
                                    Exit For
                                End If
                            Next
                        End If
                    End If

                    lxml.Read()

                Case "PayId"

                    lxml.Read()

                    lclsEmployee.IRPRNumber = lxml.Value

                    lxml.Read()

                Case "PayFreq"

                    lxml.Read()

                    lstrPayFrequency = lxml.Value

                    lxml.Read()

                    ' The pay frequency lookup table is reloaded on every PayFreq element.
                    lclsLUPayFrequencys = New clsLUPayFrequencys
                    SelectLUPayFrequencyRecords(lclsLUPayFrequencys)

                    ' Maps the FPS code to a lookup description; for example, "W2" gives
                    ' "2-weekly". "IO", "IR" and unknown codes all become "Monthly", and "IO" and
                    ' "IR" also mark the payment as irregular. This text later chooses the NI band
                    ' set in LELtoPTYTD.
                    Select Case lstrPayFrequency
                        Case "W1"
                            lstrPayFrequencyText = "Weekly"
                        Case "W2"
                            lstrPayFrequencyText = "2-weekly"
                        Case "W4"
                            lstrPayFrequencyText = "4-weekly"
                        Case "M1"
                            lstrPayFrequencyText = "Monthly"
                        Case "M3"
                            lstrPayFrequencyText = "Quarterly"
                        Case "M6"
                            lstrPayFrequencyText = "Half-Yearly"
                        Case "MA"
                            lstrPayFrequencyText = "Annual"
                        Case "IO", "IR"
                            lstrPayFrequencyText = "Monthly"
                            lclsEmployee.IrregularPayment = True
                        Case Else
                            lstrPayFrequencyText = "Monthly"
                    End Select

                    ' If no lookup row matches, the employee's FK keeps its earlier value. The
                    ' last key found also goes to InsertCompany and InsertEmployee.
                    If (IdentifyLUPayFrequencyRecord(lstrPayFrequencyText, lclsLUPayFrequencys, llngLUPayFrequencyPKID)) = True Then
                        lclsEmployee.FKLUPayFrequency = llngLUPayFrequencyPKID
                    End If

                Case "TaxablePay"

                    If lbooTaxablePayFlag = False Then

                        lxml.Read()

                        ' The same amount is stored as both TaxGrs and GP.
                        lsdrCurrency = CDbl(lxml.Value)
                        lclsEmployeeBF.TaxGrs = lsdrCurrency
                        lclsEmployeeBF.GP = lsdrCurrency

                        lxml.Read()

                        lbooTaxablePayFlag = True

                    End If

                Case "TotalTax"

                    lxml.Read()

                    lsdrTax = CDbl(lxml.Value)

                    lclsEmployeeBF.Tax = lsdrTax

                    lxml.Read()

                Case "MonthNo"

                    lxml.Read()

                    ' MonthNo sets TaxWM directly, while WeekNo below sets only lintWeeksMonths.
                    ' At insert time TaxWM is set from lintWeeksMonths in either case.
                    lintWeeksMonths = CInt(lxml.Value)
                    lclsEmployeeBF.TaxWM = lintWeeksMonths

                    lxml.Read()

                Case "WeekNo"

                    lxml.Read()

                    lintWeeksMonths = CInt(lxml.Value)

                    lxml.Read()

                Case "HoursWorked"

                    lxml.Read()

                    lclsEmployee.NormalHoursWorked = lxml.Value

                    lxml.Read()

                Case "TaxCode"

                    lxml.Read()

                    lclsEmployee.CurTaxCode = lxml.Value

                    lxml.Read()

                Case "NIletter"

                    lxml.Read()

                    lstrNILetter = lxml.Value

                    lxml.Read()

                    ' A blank letter defaults to "A" before the lookup. If the lookup fails, the
                    ' FK stays 0 and the insert step falls back to "A".
                    If Len(Trim(lstrNILetter)) = 0 Then
                        lstrNILetter = "A"
                    End If

                    If (IdentifyLUNICodeRecord(Trim(lstrNILetter), lclsLUNICodes, lintTempNILetterFKLUNICode)) = True Then
                        lclsEmployee.FKLUNICode = lintTempNILetterFKLUNICode
                    End If

                Case "NINO"

                    lxml.Read()

                    lclsEmployee.NINumber = lxml.Value

                    lxml.Read()

                Case "Initials"

                    lxml.Read()
                    ' Initials are appended after a space to whatever Forenames already holds, so
                    ' Fore must come first to get "Forename Initials".
                    lclsEmployee.Forenames = lclsEmployee.Forenames & " " & lxml.Value

                    lxml.Read()

                Case "StartDate"

                    lxml.Read()

                    lclsEmployee.JoinDate = CDate(lxml.Value)

                    lxml.Read()

                Case "LeavingDate"

                    lxml.Read()

                    lclsEmployee.LeaveDate = CDate(lxml.Value)

                    lxml.Read()

                    ' A leaving date sets the payroll status to the "Left" lookup row, whose key
                    ' is returned in lintTempNILetterIndex.
                    If (IdentifyLUPayrollStatusRecord("Left", lclsLUPayrollStatuss, lintTempNILetterIndex)) = True Then
                        lclsEmployee.FKLUPayrollStatus = lintTempNILetterIndex
                    End If

                Case "AtLELYTD"

                    lxml.Read()

                    lclsEmployeeBFNI.UpToLELEarnings = CDbl(lxml.Value)

                    ' Only weekly, 2-weekly and 4-weekly pay with positive earnings computes the
                    ' quotient, so PayFreq must be read before AtLELYTD for this to apply.
                    If (lstrPayFrequencyText = "Weekly" Or lstrPayFrequencyText = "2-weekly" Or lstrPayFrequencyText = "4-weekly") And lclsEmployeeBFNI.UpToLELEarnings > 0 Then
                        lclsPayeX = New BELDAVO.PAYEX

                        With lclsPayeX
                            ' The first four characters of the global tax year give the numeric
                            ' year.
                            llngTaxYearAsLongNumber = CInt(LeftString(gobjGlobalData.TaxYear, 4))
                            .TaxYear = llngTaxYearAsLongNumber
                            .PAYErr = 32767
                            .NIC()

                            ' The \ operator rounds both operands to Long and divides as whole
                            ' numbers; for example, 1000 \ 100 gives 10.
                            lintNICategoryLetter = lclsEmployeeBFNI.UpToLELEarnings \ .NICBandW(0)
                        End With
                    End If

                    lxml.Read()

                Case "LELtoPTYTD"

                    lxml.Read()
                    ' The numeric tax year is taken from the global tax year, as in AtLELYTD.
                    lclsPayeX = New BELDAVO.PAYEX

                    With lclsPayeX
                        llngTaxYearAsLongNumber = CInt(LeftString(gobjGlobalData.TaxYear, 4))
                        .TaxYear = llngTaxYearAsLongNumber
                        .PAYErr = 32767
                        .NIC()

                        lsdrPTYTD = CDbl(lxml.Value)

                        ' The year-to-date cap is the gap between the first two bands for the pay
                        ' frequency, multiplied by the period count. For weekly kinds a positive
                        ' quotient from AtLELYTD replaces lintWeeksMonths. An empty or unmatched
                        ' frequency leaves the cap at 0.
                        Select Case lstrPayFrequencyText
                            Case "Weekly", "2-weekly", "4-weekly"
                                If lintNICategoryLetter > 0 Then
                                    lintWeeksMonths = lintNICategoryLetter
                                End If
                                lsdrUpperEarningsLimitYTD = (.NICBandW(1) - .NICBandW(0)) * lintWeeksMonths
                            Case "Monthly", "Quarterly", "Half-Yearly"
                                lsdrUpperEarningsLimitYTD = (.NICBandM(1) - .NICBandM(0)) * lintWeeksMonths
                            Case "Annual"
                                lsdrUpperEarningsLimitYTD = (.NICBandA(1) - .NICBandA(0)) * lintWeeksMonths
                        End Select

                        ' Earnings up to the cap go to LELToSecTEarnings and the rest to
                        ' SecTToPriTEarnings. For example, a cap of 500 and 600 read gives 500 and
                        ' 100. With a cap of 0, any positive amount lands entirely in
                        ' SecTToPriTEarnings.
                        If lsdrPTYTD > lsdrUpperEarningsLimitYTD Then
                            lclsEmployeeBFNI.LELToSecTEarnings = lsdrUpperEarningsLimitYTD
                            lclsEmployeeBFNI.SecTToPriTEarnings = lsdrPTYTD - lsdrUpperEarningsLimitYTD
                        Else
                            lclsEmployeeBFNI.LELToSecTEarnings = lsdrPTYTD
                            lclsEmployeeBFNI.SecTToPriTEarnings = 0.0#
                        End If

                    End With

                    lxml.Read()

                    ' Both values are cleared so the next employee's calculation starts from zero.
                    lsdrPTYTD = 0.0#
                    lsdrUpperEarningsLimitYTD = 0.0#

                Case "PTtoUAPYTD"

                    lxml.Read()

                    lclsEmployeeBFNI.PriTToUAPEarnings = CDbl(lxml.Value)

                    lxml.Read()

                Case "UAPtoUELYTD"

                    lxml.Read()

                    lclsEmployeeBFNI.UAP2UEL = CDbl(lxml.Value)

                    lxml.Read()

                Case "TotalEmpNICYTD"

                    lxml.Read()

                    lclsEmployeeBFNI.NIEr = CDbl(lxml.Value)

                    lxml.Read()

                Case "EmpeeContribnsYTD"

                    lxml.Read()

                    lclsEmployeeBFNI.NIEe = CDbl(lxml.Value)

                    ' The total uses NIEr as already set, so TotalEmpNICYTD must come before
                    ' EmpeeContribnsYTD for it to be included.
                    lclsEmployeeBFNI.NITotal = lclsEmployeeBFNI.NIEr + lclsEmployeeBFNI.NIEe

                    lxml.Read()

                Case "SSPYTD"

                    lxml.Read()

                    lclsEmployeeBF.SSP = CDbl(lxml.Value)

                    lxml.Read()

                Case "SMPYTD"

                    lxml.Read()

                    lclsEmployeeBF.SMP = CDbl(lxml.Value)

                    lxml.Read()

                Case "OSPPYTD"

                    lxml.Read()

                    lclsEmployeeBF.OSPP = CDbl(lxml.Value)

                    lxml.Read()

                Case "SAPYTD"

                    lxml.Read()

                    lclsEmployeeBF.SAP = CDbl(lxml.Value)

                    lxml.Read()

                Case "ASPPYTD"

                    lxml.Read()

                    lclsEmployeeBF.ASPP = CDbl(lxml.Value)

                    lxml.Read()

                Case "EmployeeDetails"

                    ' Each tag, start or end, adds 1. For two employees the counts run 1 and 2 at
                    ' the first employee and 3 and 4 at the second.
                    lbooEmployeeDetailsFlag = True
                    lintNumberOfRows = lintNumberOfRows + 1

                    ' A count of 3 is the start of the second employee. The company is inserted
                    ' here, ahead of the first employee's insert below, because InsertEmployee
                    ' needs its key.
                    If (lintNumberOfRows = 3) Then
                        If lbooCanProceed Then

                            lclsCompany.DutyStart = #1/1/1800#
                            lbooCanProceed = InsertCompany(llngCurrentUserPKID, llngLUTitlePKID, llngCompanyPKID, llngLUPayFrequencyPKID, lclsCompany)

                            ' A failed company insert rolls back, clears lbooTransactionOpen so
                            ' that nothing later is inserted or committed, and leaves the loop.
                            If lbooCanProceed = False Then
                                If gobjVELRERIX.TorteTecRollbackTransaction = False Then         'Rollback any amendments
                                    lstrErrorMessage = "Failed to rollback the transaction"
                                    lbooCanProceed = False
                                    Exit Do
                                End If
                                lbooTransactionOpen = False
                                Exit Do
                            End If

                            ' Each select overwrites lbooCanProceed, so the check below acts on
                            ' the result of the locations select.
                            lbooCanProceed = gobjVELRERIX.TorteTecSelectDivisionsForCompany(llngCompanyPKID, lclsDivisions)
                            lclsDepartments = New clsDepartments
                            lbooCanProceed = gobjVELRERIX.TorteTecSelectDepartmentsForCompany(llngCompanyPKID, lclsDepartments)
                            lclsLocations = New clsLocations
                            lbooCanProceed = gobjVELRERIX.TorteTecSelectLocationsForCompany(llngCompanyPKID, lclsLocations)
                            ' The division, department and location with an empty name become the
                            ' employee defaults. If none exists, the index stays 0.
                            For Each lclsDivision In lclsDivisions.CollectionObj
                                If lclsDivision.DivisionName = "" Then
                                    llngDivisionIndex = lclsDivision.PKDivision
                                    Exit For
                                End If
                            Next
                            For Each lclsDepartment In lclsDepartments.CollectionObj
                                If lclsDepartment.DepartmentName = "" Then
                                    llngDepartmentIndex = lclsDepartment.PKDepartment
                                    Exit For
                                End If
                            Next
                            For Each lclsLocation In lclsLocations.CollectionObj
                                If lclsLocation.LocationName = "" Then
                                    llngLocationIndex = lclsLocation.PKLocation
                                    Exit For
                                End If
                            Next

                            ' Every employee gets the "N/A" payment method and the LUVPDBName key
                            ' returned by TorteTecSelectPrimaryKeyNone for the new company.
                            SelectLUPaymentMethodRecords(lclsLUPaymentMethods)
                            IdentifyLUPaymentMethodRecord("N/A", lclsLUPaymentMethods, lintLUPMIndex)
                            gobjVELRERIX.TorteTecSelectPrimaryKeyNone("LUVPDBName", llngCompanyPKID, llngLUVPDBNamePKID)

                        End If

                        If lbooCanProceed = False Then
                            If gobjVELRERIX.TorteTecRollbackTransaction = False Then         'Rollback any amendments
                                lstrErrorMessage = "Failed to rollback the transaction"
                                lbooCanProceed = False
                                Exit Do
                            End If
                        End If

                    End If

                    ' An odd count from 3 on (3, 5, 7 and so on) marks the start of the next
                    ' employee. The employee gathered since the previous start tag is inserted
                    ' now; for example, a count of 5 gives "2.5" and inserts the second employee.
                    ' The dot test relies on the invariant culture formatting halves with a dot.
                    If lintNumberOfRows > 2 Then
                        lstrNumberOfRows = (lintNumberOfRows / 2).ToString(System.Globalization.CultureInfo.InvariantCulture)

                        If lstrNumberOfRows.Contains(".") Then

                            ' A key of 0 here means no NIletter lookup succeeded for this
                            ' employee, so "A" is used instead.
                            If lintTempNILetterFKLUNICode = 0 Then
                                lstrNILetter = "A"
                            End If

                            If (IdentifyLUNICodeRecord(Trim(lstrNILetter), lclsLUNICodes, lintTempNILetterFKLUNICode)) = True Then
                                lclsEmployee.FKLUNICode = lintTempNILetterFKLUNICode
                            End If

                            ' Inserts the employee gathered so far, using the company key and the
                            ' defaults found at count 3.
                            lbooCanProceed = InsertEmployee(llngCurrentUserPKID, llngLocationIndex, llngDepartmentIndex, llngDivisionIndex, llngCompanyPKID, llngLUVPDBNamePKID, lintLUPMIndex, llngLUPayFrequencyPKID, lsdrCurrency, lintWeeksMonths, lclsDefaultCompany, lclsEmployee, llngEmployeePKID)

                            ' Counted whether or not the insert succeeds.
                            lintCounter = lintCounter + 1

                            ' These per-employee flags are cleared so the next employee's
                            ' TaxablePay and Line elements are taken afresh.
                            lbooTaxablePayFlag = False
                            lbooAddressFlag = False
                            lbooAddress2Flag = False
                            lbooAddress3Flag = False
                            lbooAddress4Flag = False

                            If lbooCanProceed = False Then          'Abort the employee if the details were invalid
                                If gobjVELRERIX.TorteTecRollbackTransaction = False Then         'Rollback any amendments
                                    lstrErrorMessage = "Failed to rollback the transaction"
                                    lbooCanProceed = False
                                    Exit Do
                                End If
                                lbooTransactionOpen = False
                                Exit Do
                            Else
                                ' With the new employee key, the brought-forward pay record is
                                ' inserted and then its NI record. TaxWM takes the latest period
                                ' count, and the NI record takes the NI code key used for the
                                ' employee.
                                lclsEmployeeBF.FKEmployee = llngEmployeePKID
                                lclsEmployeeBF.TaxWM = lintWeeksMonths
                                If gobjVELRERIX.TorteTecInsertEntity("EmployeeBf", lclsEmployeeBF, -1) Then
                                    lclsEmployeeBFNI.FKEmployee = llngEmployeePKID
                                    lclsEmployeeBFNI.FKLUNICode = lintTempNILetterFKLUNICode
                                    If gobjVELRERIX.TorteTecInsertEntity("EmployeeBFNI", lclsEmployeeBFNI, -1) Then
                                        lbooCanProceed = True
                                    Else
                                        lbooCanProceed = False
                                    End If
                                Else
                                    lbooCanProceed = False
                                End If
                            End If

                            ' Fresh objects are created for the next employee. Resetting the NI
                            ' key and the title lets the "A" fallback and the Mr/Mrs default apply
                            ' anew.
                            lclsEmployee = New clsEmployee
                            lclsEmployeeBFNI = New clsEmployeeBFNI
                            lclsEmployeeBF = New clsEmployeeBF

                            lclsEmployee.CumulativeTaxBasis = True
                            lclsEmployee.NewTaxCodeTaxBasis = True
                            lclsEmployee.JoinDate = #1/1/1800#
                            lclsEmployee.LeaveDate = #1/1/1800#
                            lclsEmployee.TUPE = #1/1/1800#
                            lclsEmployee.DirectorDate = #1/1/1800#

                            lintTempNILetterFKLUNICode = 0
                            lstrTitle = ""
                        End If

                    End If

            End Select

        Loop

        ' The reader is closed before the remaining inserts, which use only values already
        ' gathered.
        lxml.Close()

        ' A count of 2 means exactly one EmployeeDetails element, so the count-3 branch never ran
        ' and the company is inserted here instead.
        If lintNumberOfRows = 2 Then
            If lbooCanProceed Then

                lbooCanProceed = InsertCompany(llngCurrentUserPKID, llngLUTitlePKID, llngCompanyPKID, llngLUPayFrequencyPKID, lclsCompany)

                If lbooCanProceed = False Then
                    If gobjVELRERIX.TorteTecRollbackTransaction = False Then         'Rollback any amendments
                        lstrErrorMessage = "Failed to rollback the transaction"
                        lbooCanProceed = False
                    End If
                    lbooTransactionOpen = False
                Else
                    lbooCanProceed = gobjVELRERIX.TorteTecSelectDivisionsForCompany(llngCompanyPKID, lclsDivisions)
                    lclsDepartments = New clsDepartments
                    lbooCanProceed = gobjVELRERIX.TorteTecSelectDepartmentsForCompany(llngCompanyPKID, lclsDepartments)
                    lclsLocations = New clsLocations
                    lbooCanProceed = gobjVELRERIX.TorteTecSelectLocationsForCompany(llngCompanyPKID, lclsLocations)
                    ' Without Exit For, the last blank-named division, department or location
                    ' found is the one used.
                    For Each lclsDivision In lclsDivisions.CollectionObj
                        If lclsDivision.DivisionName = "" Then
                            llngDivisionIndex = lclsDivision.PKDivision
                        End If
                    Next
                    For Each lclsDepartment In lclsDepartments.CollectionObj
                        If lclsDepartment.DepartmentName = "" Then
                            llngDepartmentIndex = lclsDepartment.PKDepartment
                        End If
                    Next
                    For Each lclsLocation In lclsLocations.CollectionObj
                        If lclsLocation.LocationName = "" Then
                            llngLocationIndex = lclsLocation.PKLocation
                        End If
                    Next

                    SelectLUPaymentMethodRecords(lclsLUPaymentMethods)
                    IdentifyLUPaymentMethodRecord("N/A", lclsLUPaymentMethods, lintLUPMIndex)
                    gobjVELRERIX.TorteTecSelectPrimaryKeyNone("LUVPDBName", llngCompanyPKID, llngLUVPDBNamePKID)
                End If

            End If

            ' Rolls back when the company insert or its selects left lbooCanProceed False while
            ' the transaction is still open.
            If lbooCanProceed = False And lbooTransactionOpen Then
                If gobjVELRERIX.TorteTecRollbackTransaction = False Then         'Rollback any amendments
                    lstrErrorMessage = "Failed to rollback the transaction"
                    lbooCanProceed = False
                End If
            End If
        End If

        ' The file's last employee is never inserted inside the loop, because no later start tag
        ' follows it. It is saved here with the same NI fallback.
        If lintTempNILetterFKLUNICode = 0 Then
            lstrNILetter = "A"
        End If

        If (IdentifyLUNICodeRecord(Trim(lstrNILetter), lclsLUNICodes, lintTempNILetterFKLUNICode)) = True Then
            lclsEmployee.FKLUNICode = lintTempNILetterFKLUNICode
        End If

        ' Skipped when an earlier failure rolled back and cleared lbooTransactionOpen.
        If lbooTransactionOpen Then
            lbooCanProceed = InsertEmployee(llngCurrentUserPKID, llngLocationIndex, llngDepartmentIndex, llngDivisionIndex, llngCompanyPKID, llngLUVPDBNamePKID, lintLUPMIndex, llngLUPayFrequencyPKID, lsdrCurrency, lintWeeksMonths, lclsDefaultCompany, lclsEmployee, llngEmployeePKID)

            lintCounter = lintCounter + 1

            If lbooCanProceed = False Then
                If gobjVELRERIX.TorteTecRollbackTransaction = False Then         'Rollback any amendments
                    lstrErrorMessage = "Failed to rollback the transaction"
                    lbooCanProceed = False
                End If
            Else
                lclsEmployeeBF.FKEmployee = llngEmployeePKID
                lclsEmployeeBF.TaxWM = lintWeeksMonths
                If gobjVELRERIX.TorteTecInsertEntity("EmployeeBf", lclsEmployeeBF, -1) Then
                    lclsEmployeeBFNI.FKEmployee = llngEmployeePKID
                    lclsEmployeeBFNI.FKLUNICode = lintTempNILetterFKLUNICode
                    If gobjVELRERIX.TorteTecInsertEntity("EmployeeBFNI", lclsEmployeeBFNI, -1) Then
                        lbooCanProceed = True
                    Else
                        lbooCanProceed = False
                    End If
                Else
                    lbooCanProceed = False
                End If
            End If

            If lbooCanProceed = False Then
                If gobjVELRERIX.TorteTecRollbackTransaction = False Then         'Rollback any amendments
                    lstrErrorMessage = "Failed to rollback the transaction"
                    lbooCanProceed = False
                End If
            End If
        End If

        ' The commit runs only while lbooCanProceed is True, so a failure anywhere above leaves
        ' the transaction uncommitted.
        If lbooCanProceed Then
            If gobjVELRERIX.TorteTecCommitTransaction = False Then
                lstrErrorMessage = "Failed to commit transaction"
                lbooCanProceed = False
            End If
        End If
        ' Cleared either way, so ErrLabel won't attempt a rollback after this point.
        lbooTransactionOpen = False

        If lbooCanProceed = False Then
            DisplayInformationMessage(lstrErrorMessage)
        End If

        lclsDivisions = Nothing
        lclsDivision = Nothing
        lclsLocations = Nothing
        lclsLocation = Nothing
        lclsCompany = Nothing
        lclsEmployee = Nothing
        lclsDepartments = Nothing
        lclsDepartment = Nothing
        lclsLUTitles = Nothing
        lclsLUPayFrequencys = Nothing
        lclsLUNICodes = Nothing
        lclsLUPayrollStatuss = Nothing
        lclsLUBanks = Nothing
        lclsBankAccount = Nothing
        lclsLUPaymentMethods = Nothing
        lclsTaxDistricts = Nothing
        lclsTaxDistrict = Nothing
        lclsGeneralLedger = Nothing
        lclsPayHistory = Nothing
        lclsDefaultCompany = Nothing
        lclsDefaultCompanys = Nothing
        lclsSections = Nothing

        ' The main form is found by name among the open forms, and its company combo is refilled
        ' so the new company appears in it.
        lclsFormStack = Application.OpenForms
        lclsFrm = lclsFormStack.Item("frmMain")

        With lclsFrm
            PopulateCompanyCombo(.cboCompany)
        End With

        lclsFrm = Nothing


        ' The progress bar is filled whether or not the import succeeded.
        rprgEmployeeImport.Value = rprgEmployeeImport.Maximum

        If lbooCanProceed = True Then
            ' A single employee gets singular wording; any other count, including 0, uses the
            ' plural form.
            If lintCounter = 1 Then
                lblInfo.Text = lblInfo.Text & "1 Employee Imported. " & vbCrLf
                DisplayInformationMessage("1 Employee Imported.")
            Else
                lblInfo.Text = lblInfo.Text & lintCounter & " Employees Imported. " & vbCrLf
                DisplayInformationMessage(lintCounter & " Employees Imported.")
            End If
        Else
            If lstrErrorMessage.Length > 0 Then
                DisplayInformationMessage(lstrErrorMessage)
            Else
                DisplayInformationMessage("No records Imported.")
            End If
        End If

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        Return lbooCanProceed

' Reached only on a runtime error, since Return comes first. An error whose source is NORSAVEL is
' re-raised with this method named as its source.
ErrLabel:
        ' The number, source and description are copied into locals first, so the raise reports
        ' the original error whatever the rollback and close calls do to Err.
        With Err()
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmCSVEmployeeImport.ImportFPSXML"
            Dim lintErrNumber As Integer = .Number
            Dim lstrErrSource As String = .Source
            Dim lstrErrDescription As String = .Description
            ' The open transaction is rolled back and the reader closed before the error is passed
            ' on to the caller.
            If lbooTransactionOpen Then gobjVELRERIX.TorteTecRollbackTransaction()
            If lxml IsNot Nothing Then lxml.Close()
            .Raise(lintErrNumber, lstrErrSource, lstrErrDescription)
        End With

    End Function
End Class
