' Exports the current company's NEST auto-enrolment members as a comma-separated membership file,
' and fills the start and end period combos for a chosen pay frequency. WriteNESTMembershipFile
' writes a header line and then checks each employee of the company. An employee gets a detail
' line when they have a qualifying enrolment event on a pay inside the chosen tax-period range,
' that pay has the requested frequency, and they hold an AE pension whose beneficiary type is
' NEST. A trailer with the count of detail lines comes last. Lookups go through gobjVELRERIX, and
' each single-entity result is read from element 1 of the returned collection. The two populate
' methods map a frequency, given by name or by combo index, to a highest period number for
' PopulateStartEndPeriods, and like the export they show errors instead of throwing them.
Imports System.IO
Imports VELRERIX

Partial Public Class frmSelectPensionExport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when the trailer was written, which needs at least one NEST detail line
    ''' and no enrolled employee lacking an AE group or payment source. vintStartPeriod and
    ''' vintEndPeriod are inclusive TaxWM bounds, and vlngFKLUPayFrequency must equal the frequency
    ''' of the pay on which enrolment was found.
    ''' </summary>
    Private Function WriteNESTMembershipFile(ByVal vstrFile As String,
                                            ByVal vintStartPeriod As Integer,
                                            ByVal vintEndPeriod As Integer,
                                            ByVal vlngFKLUPayFrequency As Integer) As Boolean
        Dim blnReturn As Boolean
        Dim blnResult As Boolean
        Dim objAEGroups As clsAEGroups
        Dim objAutoEnrolHistorys As clsAutoEnrolHistorys
        Dim objBeneficiarys As clsBeneficiarys
        Dim objBeneficiaryTypes As clsBeneficiaryTypes
        Dim objEmployeePensionFunds As clsEmployeePensionFunds
        Dim objEmployees As clsEmployees
        Dim objLUTitles As clsLUTitles
        Dim objPaymentSources As clsPaymentSources
        Dim objPayPensionFunds As clsPayPensionFunds
        Dim objPays As clsPays
        Dim objPensionFunds As clsPensionFunds
        Dim lngPayFrequency As Integer
        Dim objAutoEnrolHistory As clsAutoEnrolHistory
        Dim objBeneficiary As clsBeneficiary
        Dim objEmployee As clsEmployee
        Dim objEmployeePensionFund As clsEmployeePensionFund
        Dim objPayPensionFund As clsPayPensionFund
        Dim objPensionFund As clsPensionFund
        Dim objPay As Object
        Dim strRecord As String = String.Empty
        Dim strCompLevyRef As String = ""
        Dim intProgress As Integer = 0
        Dim lngSpacePos As Integer
        Dim strFileType As String = ""
        Dim strMember As String = ""
        Dim strForename1 As String = ""
        Dim strForename2 As String = ""
        Dim strSurname As String = ""
        Dim strDOB As String = ""
        Dim strNatInsNumber As String = ""
        Dim strNoNINumberFlag As String = ""
        Dim strIROref As String = ""
        Dim strAddress1 As String = ""
        Dim strAddress2 As String = ""
        Dim strAddress3 As String = ""
        Dim strTown As String = ""
        Dim strCounty As String = ""
        Dim strPostcode As String = ""
        Dim strEmail As String = ""
        Dim strJobTitle As String = ""
        Dim strGender As String = ""
        Dim strPostponementCF As String = ""
        Dim strAEDate As String = ""
        Dim lngCount As Integer = 0
        Dim blnAutoEnrolHistory As Boolean
        Dim blnNESTPension As Boolean
        Dim strTitle As String = ""
        Dim strAEDateCF As String = ""
        Dim strFooter As String = ""
        Dim dtmTypeDate As DateTime
        Dim strAEGroup As String = ""
        Dim strPaySource As String = ""
        ' Set once and never cleared, so a single enrolled employee without an AE group or payment
        ' source suppresses the trailer for the whole run.
        Dim blnMissingAEPaySource As Boolean = False
        Dim strMessage As String = "Please ensure that all employees joining a NEST scheme have been assigned to an AE Group and Payment Source."
        Dim strAuthPay As String = ""
        Dim strBirthCountry As String = ""

        objPays = New clsPays
        objPayPensionFunds = New clsPayPensionFunds
        objPayPensionFund = New clsPayPensionFund
        lngPayFrequency = 0

        ' Declared outside the Try so the Finally block can close the file whether writing
        ' finished or failed.
        Dim objWriter As StreamWriter = Nothing ' File to write Auto Enrol Information to.

        Try
            objWriter = New StreamWriter(vstrFile)

            ' Write the header record

            strFileType = "H"

            objPensionFund = New clsPensionFund

            ' Get NEST Pension details.
            If GetAEPensionForCompanyByBeneficiaryType(gobjGlobalData.CurrentCompany.PKCompany, "NEST", objPensionFund) Then
                strCompLevyRef = objPensionFund.SchemeRef
            Else
                strCompLevyRef = ""
            End If

            strMember = "ME"

            ' The header is "H,<scheme ref>,ME"; when the company has no NEST pension fund the
            ' reference is empty, giving "H,,ME".
            strRecord = strFileType & "," & strCompLevyRef & "," & strMember
            objWriter.WriteLine(strRecord)

            objEmployees = New clsEmployees
            objLUTitles = New clsLUTitles
            ' objLUTitles is reused for each employee's title lookup below, while the AE group and
            ' payment source collections are replaced with new instances before each per-fund
            ' lookup.
            Call gobjVELRERIX.TorteTecSelectEntities("LUTitle", clsQTACBL.TorteTecFieldSelectionEnum.gintTorteTecSearchFields, objLUTitles, Nothing, 0)
            objPaymentSources = New clsPaymentSources
            Call gobjVELRERIX.TorteTecSelectEntities("PaymentSource", clsQTACBL.TorteTecFieldSelectionEnum.gintTorteTecSearchFields, objPaymentSources, Nothing, 0)
            objAEGroups = New clsAEGroups
            Call gobjVELRERIX.TorteTecSelectEntities("AEGroup", clsQTACBL.TorteTecFieldSelectionEnum.gintTorteTecSearchFields, objAEGroups, Nothing, 0)
            ' Only employees of the current company are considered; if this lookup fails, no
            ' detail lines are written and the run ends with the no-records message, leaving just
            ' the header in the file.
            If gobjVELRERIX.TorteTecSelectEntityByFK("Employee", "Company", gobjGlobalData.CurrentCompany.PKCompany, objEmployees, "") Then
                lngCount = 0

                With ProgressBar1
                    .Visible = True
                    .Minimum = 0
                    ' The bar advances by one per employee, so its Maximum is the employee count.
                    .Maximum = objEmployees.Count
                End With

                For Each objEmployee In objEmployees.CollectionObj

                    intProgress = intProgress + 1
                    ProgressBar1.Value = intProgress
                    ' Reset for each employee so one employee's enrolment never carries over to
                    ' the next.
                    blnAutoEnrolHistory = False

                    objPays = New clsPays()

                    ' The lookup returns pays from vintStartPeriod onward, and the TaxWM test
                    ' below drops those after vintEndPeriod; with start 5 and end 8, pays at
                    ' periods 5 to 8 are checked and period 9 is ignored.
                    If gobjVELRERIX.TorteTecSelectPayForSelectedPeriodandLater(objEmployee.PKEmployee,
                        vintStartPeriod, objPays) Then

                        ' objPay is declared as Object, so TaxWM, FKLUPayFrequency and PKPay are
                        ' resolved late-bound at run time.
                        For Each objPay In objPays.CollectionObj
                            If objPay.TaxWM >= vintStartPeriod And objPay.TaxWM <= vintEndPeriod Then
                                ' Assigned in the same iteration that can set blnAutoEnrolHistory,
                                ' so whenever that flag is True this holds the frequency of the
                                ' pay that qualified.
                                lngPayFrequency = objPay.FKLUPayFrequency
                                objAutoEnrolHistorys = New clsAutoEnrolHistorys

                                If gobjVELRERIX.TorteTecSelectEntityByFK("AutoEnrolHistory", "Pay", objPay.PKPay, objAutoEnrolHistorys, "") Then
                                    ' Qualifying entries are enrolment after opt-in, automatic or
                                    ' contractual enrolment, membership of a qualifying scheme
                                    ' before staging, or an opt-in when the employee's
                                    ' QualTransferToAE flag is set. The first match ends this loop
                                    ' and the pay loop, so later pays in range are not examined.
                                    For Each objAutoEnrolHistory In objAutoEnrolHistorys.CollectionObj
                                        ' Check Auto enrol status.
                                        If objAutoEnrolHistory.AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.EnrolmentOccurredAfterOptIn _
                                        Or objAutoEnrolHistory.AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.EmployeeAutoEnrolled Or objAutoEnrolHistory.AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.EmpInQualifyingSchemePriorToStaging Or objAutoEnrolHistory.AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.EmployeeContractuallyEnrolled Or (objAutoEnrolHistory.AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.Opt_In And objEmployee.QualTransferToAE) Then
                                            blnAutoEnrolHistory = True

                                            Exit For
                                        End If
                                    Next

                                    If blnAutoEnrolHistory Then Exit For
                                End If
                            End If
                        Next
                    End If

                    If blnAutoEnrolHistory Then
                        ' An enrolment found on a pay of another frequency excludes the employee
                        ' from this export.
                        If lngPayFrequency <> vlngFKLUPayFrequency Then blnAutoEnrolHistory = False
                    End If

                    If blnAutoEnrolHistory Then
                        'Set the AE Group and retrieve any NEST pension details. Only include the NEST record is they have a current AE pension in the NEST scheme.
                        blnNESTPension = False
                        ' Only AE-flagged funds are examined. blnNESTPension becomes True if any
                        ' of them resolves through pension fund, beneficiary and beneficiary type
                        ' to the type named NEST. strAEGroup and strPaySource end up holding the
                        ' names from the last AE-flagged fund in collection order.
                        objEmployeePensionFunds = New clsEmployeePensionFunds

                        If gobjVELRERIX.TorteTecSelectEmployeePensionFunds(objEmployee.PKEmployee, objEmployeePensionFunds) Then
                            For Each objEmployeePensionFund In objEmployeePensionFunds.CollectionObj

                                If objEmployeePensionFund.AEPension Then
                                    strAEGroup = ""
                                    objAEGroups = New clsAEGroups

                                    ' A name lookup that does not resolve leaves an empty string,
                                    ' which the missing-data check below treats like "(None)".
                                    If gobjVELRERIX.TorteTecSelectEntity("AEGroup", objEmployeePensionFund.FKAEGroup, objAEGroups) Then
                                        strAEGroup = objAEGroups(1).AEGroup
                                    End If

                                    strPaySource = ""
                                    objPaymentSources = New clsPaymentSources

                                    If gobjVELRERIX.TorteTecSelectEntity("PaymentSource", objEmployeePensionFund.FKPaymentSource, objPaymentSources) Then
                                        strPaySource = objPaymentSources(1).PaymentSource
                                    End If


                                    objPensionFunds = New clsPensionFunds

                                    If gobjVELRERIX.TorteTecSelectEntity("PensionFund", objEmployeePensionFund.FKPensionFund, objPensionFunds) Then
                                        objPensionFund = objPensionFunds(1)
                                        objBeneficiarys = New clsBeneficiarys

                                        If gobjVELRERIX.TorteTecSelectEntity("Beneficiary", objPensionFund.FKBeneficiary, objBeneficiarys) Then
                                            objBeneficiary = objBeneficiarys(1)
                                            objBeneficiaryTypes = New clsBeneficiaryTypes

                                            If gobjVELRERIX.TorteTecSelectEntity("BeneficiaryType", objBeneficiary.FKBeneficiaryType, objBeneficiaryTypes) Then
                                                If objBeneficiaryTypes(1).BeneficiaryType = "NEST" Then
                                                    blnNESTPension = True
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            Next
                        End If

                        ' A "D" line is built for every enrolled employee with a matching
                        ' frequency, but it is written only when blnNESTPension is True.
                        strFileType = "D"

                        strTitle = ""

                        If gobjVELRERIX.TorteTecSelectEntity("LUTitle", objEmployee.FKLUTitle, objLUTitles) Then
                            strTitle = objLUTitles(1).Title
                        End If

                        ' Splits at the first space only, so "Anna Marie Jo" gives "Anna" and
                        ' "Marie Jo"; with no space, or a space at index 0, the whole string goes
                        ' into the first forename.
                        lngSpacePos = objEmployee.Forenames.IndexOf(" ")

                        If lngSpacePos > 0 Then
                            strForename1 = objEmployee.Forenames.Substring(0, lngSpacePos)
                            strForename2 = objEmployee.Forenames.Substring(lngSpacePos + 1)
                        Else
                            strForename1 = objEmployee.Forenames
                            strForename2 = ""
                        End If

                        strSurname = objEmployee.Surname
                        strDOB = objEmployee.DOB.ToString("yyyy-MM-dd")

                        ' With a blank NI number the NI column is empty, the flag column is "Y"
                        ' and the IRPR number fills the reference column; otherwise those last two
                        ' columns are empty.
                        If objEmployee.NINumber.Trim() <> "" Then
                            strNatInsNumber = objEmployee.NINumber
                            strNoNINumberFlag = ""
                            strIROref = ""
                        Else
                            strNatInsNumber = ""
                            strNoNINumberFlag = "Y"
                            strIROref = objEmployee.IRPRNumber
                        End If

                        If objEmployee.Address1.Trim() = "" Then
                            strAddress1 = "."
                        Else
                            strAddress1 = objEmployee.Address1
                        End If

                        If objEmployee.Address2.Trim() = "" Then
                            strAddress2 = "."
                        Else
                            strAddress2 = objEmployee.Address2
                        End If

                        If objEmployee.Address3.Trim() = "" Then
                            strAddress3 = "."
                        Else
                            strAddress3 = objEmployee.Address3
                        End If

                        ' The columns built as town, county and postcode carry Address4, the
                        ' employee's Postcode and a country, in that order. The country is
                        ' ForeignCountry, or "United Kingdom" when that is blank.
                        strTown = objEmployee.Address4
                        strCounty = objEmployee.Postcode
                        strPostcode = ""

                        If objEmployee.ForeignCountry.Trim <> "" Then
                            strPostcode = objEmployee.ForeignCountry
                        Else
                            strPostcode = "United Kingdom"
                        End If

                        strEmail = objEmployee.EmailAddress
                        strJobTitle = ""
                        strGender = ""

                        ' Any gender value other than male or female leaves the column empty.
                        If objEmployee.Gender = clsEmployee.GenderEnum.enumMale Then
                            strGender = "M"
                        ElseIf objEmployee.Gender = clsEmployee.GenderEnum.enumFemale Then
                            strGender = "F"
                        End If

                        strPostponementCF = ""

                        ' The postponement column is "Y" or empty, never "N".
                        If objEmployee.PostponementLetterReceived Then
                            strPostponementCF = "Y"
                        Else
                            strPostponementCF = ""
                        End If

                        strAEDate = ""
                        strAEDateCF = ""
                        objAutoEnrolHistorys = New clsAutoEnrolHistorys

                        ' Every history entry for the employee is scanned in collection order, and
                        ' each match overwrites both status and date. Enrolment types give "AE",
                        ' opted out gives "OPTIN" and contributions ended gives "WWQE". So an
                        ' auto-enrolment followed by a contributions-ended entry yields "WWQE"
                        ' with the second entry's date.
                        If gobjVELRERIX.TorteTecSelectEntityByFK("AutoEnrolHistory", "Employee", objEmployee.PKEmployee, objAutoEnrolHistorys, "") Then
                            For Each objAutoEnrolHistory In objAutoEnrolHistorys.CollectionObj
                                ' Check Auto enrol status.
                                Select Case objAutoEnrolHistory.AutoEnrolType
                                    Case GalneRen.AutoEnrolment.Enums.Activities.EnrolmentOccurredAfterOptIn, GalneRen.AutoEnrolment.Enums.Activities.EmployeeAutoEnrolled, GalneRen.AutoEnrolment.Enums.Activities.EmployeeContractuallyEnrolled, GalneRen.AutoEnrolment.Enums.Activities.EmpInQualifyingSchemePriorToStaging, (GalneRen.AutoEnrolment.Enums.Activities.Opt_In And objEmployee.QualTransferToAE)
                                        strAEDate = "AE"
                                        dtmTypeDate = objAutoEnrolHistory.TypeDate
                                        strAEDateCF = dtmTypeDate.ToString("yyyy-MM-dd")
                                    Case GalneRen.AutoEnrolment.Enums.Activities.EmployeeOptedOutofAutoEnrolment
                                        strAEDate = "OPTIN"
                                        dtmTypeDate = objAutoEnrolHistory.TypeDate
                                        strAEDateCF = dtmTypeDate.ToString("yyyy-MM-dd")
                                    Case GalneRen.AutoEnrolment.Enums.Activities.PensionContributionsEnded
                                        strAEDate = "WWQE"
                                        dtmTypeDate = objAutoEnrolHistory.TypeDate
                                        strAEDateCF = dtmTypeDate.ToString("yyyy-MM-dd")
                                End Select
                            Next
                        End If

                        ' Runs for every enrolled employee with a matching frequency, before the
                        ' NEST test, so it can be set by an employee whose line is never written.
                        If strAEGroup = "(None)" Or strPaySource = "(None)" Or strAEGroup = "" Or strPaySource = "" Then blnMissingAEPaySource = True

                        strBirthCountry = ""

                        ' "Y" only when there is no NI number and a foreign country is set; every
                        ' other combination gives "N".
                        If objEmployee.NINumber.Trim() = "" And objEmployee.ForeignCountry.Trim() <> "" Then
                            strBirthCountry = "Y"
                        Else
                            strBirthCountry = "N"
                        End If

                        ' A date of birth, or below an enrolment date, that formats as 1800-01-01
                        ' is written as an empty column.
                        If strDOB = "1800-01-01" Then
                            strDOB = ""
                        End If

                        If strAEDateCF = "1800-01-01" Then
                            strAEDateCF = ""
                        End If

                        ' Builds 25 columns in fixed order, and commas are stripped from each
                        ' value so embedded commas cannot add columns. strAuthPay and strJobTitle
                        ' never hold anything but an empty string, so those two columns are always
                        ' blank.
                        strRecord = strFileType & ","
                        strRecord = strRecord & Replace(strTitle, ",", "") & ","
                        strRecord = strRecord & Replace(strForename1, ",", "") & ","
                        strRecord = strRecord & Replace(strForename2, ",", "") & ","
                        strRecord = strRecord & Replace(strSurname, ",", "") & ","
                        strRecord = strRecord & Replace(strDOB, ",", "") & ","
                        strRecord = strRecord & Replace(strNatInsNumber, ",", "") & ","
                        strRecord = strRecord & Replace(strNoNINumberFlag, ",", "") & ","
                        strRecord = strRecord & Replace(strIROref, ",", "") & ","
                        strRecord = strRecord & Replace(strAuthPay, ",", "") & ","
                        strRecord = strRecord & Replace(strAddress1, ",", "") & ","
                        strRecord = strRecord & Replace(strAddress2, ",", "") & ","
                        strRecord = strRecord & Replace(strAddress3, ",", "") & ","
                        strRecord = strRecord & Replace(strTown, ",", "") & ","
                        strRecord = strRecord & Replace(strCounty, ",", "") & ","
                        strRecord = strRecord & Replace(strPostcode, ",", "") & ","
                        strRecord = strRecord & Replace(strEmail, ",", "") & ","
                        strRecord = strRecord & Replace(strJobTitle, ",", "") & ","
                        strRecord = strRecord & Replace(strGender, ",", "") & ","
                        strRecord = strRecord & Replace(strPostponementCF, ",", "") & ","
                        strRecord = strRecord & Replace(strAEDate, ",", "") & ","
                        strRecord = strRecord & Replace(strAEGroup, ",", "") & ","
                        strRecord = strRecord & Replace(strPaySource, ",", "") & ","
                        strRecord = strRecord & Replace(strAEDateCF, ",", "") & ","
                        strRecord = strRecord & Replace(strBirthCountry, ",", "")

                        ' lngCount counts only the lines actually written, and the trailer reports
                        ' it.
                        If blnNESTPension Then
                            lngCount = lngCount + 1
                            blnResult = True
                            objWriter.WriteLine(strRecord)
                        End If
                    End If
                Next

                ' The bar is set to its maximum before it is hidden, whatever the loop reached.
                ProgressBar1.Value = objEmployees.Count
                ProgressBar1.Visible = False

            End If

            ' The warning takes priority: no trailer is written, no export message is shown and
            ' the return stays False. The header and any detail lines already written remain in
            ' the file.
            If blnMissingAEPaySource Then
                Call DisplayWarningMessage(strMessage)

            Else

                If blnResult Then
                    ' Write the footer record
                    strFileType = "T"
                    ' The Integer count is converted to text implicitly, so three detail lines
                    ' give the trailer "T,3," with its trailing comma.
                    strFooter = lngCount
                    strRecord = strFileType & "," & strFooter & ","
                    objWriter.WriteLine(strRecord)

                    Call DisplayInformationMessage("File has been exported.")
                    blnReturn = True

                Else
                    Call DisplayInformationMessage("There are no records to export.")
                End If

            End If

            ' Closing here flushes the file on the normal path; the second Close in Finally then
            ' has no further effect on an already closed StreamWriter.
            objWriter.Close()

        Catch excError As Exception
            ' Check the source before presuming it's a TALMEVIK Error.
            With Err()
                ' Errors whose source is NORSAVEL are relabelled with this form and method name
                ' before being shown.
                If UCase(.Source) = "NORSAVEL" Then
                    .Source = "frmSelectPensionExport." & System.Reflection.MethodBase.GetCurrentMethod().Name
                End If

                ' The error is shown and not rethrown, so the caller only sees a False return.
                Call DisplayErrorMessage(Err())
            End With

        Finally
            If objWriter IsNot Nothing Then objWriter.Close()
            ' Assigned in Finally so the function result is set on both the normal and the error
            ' path.
            WriteNESTMembershipFile = blnReturn
        End Try

    End Function

    'Added to populate combos based on selected Pay Frequency
    Private Function PopulatePayPeriodsByPayFrequency(ByVal vstrPayFrequency As String) As Boolean
        ' Maps a frequency name to the highest period: Weekly 53, 2-weekly 54, 4-weekly 56, and
        ' anything else, including "Monthly" or an unknown name, 12. Periods always start at 1.
        Try
            Select Case vstrPayFrequency
                Case "Weekly"
                    Call PopulateStartEndPeriods(1, 53, Me.cboStart, Me.cboEnd)
                Case "2-weekly"
                    Call PopulateStartEndPeriods(1, 54, Me.cboStart, Me.cboEnd)
                Case "4-weekly"
                    Call PopulateStartEndPeriods(1, 56, Me.cboStart, Me.cboEnd)
                Case Else
                    Call PopulateStartEndPeriods(1, 12, Me.cboStart, Me.cboEnd)
            End Select

        Catch excError As Exception

            ' Check the source before presuming it's a TALMEVIK Error.
            With Err()
                If UCase(.Source) = "NORSAVEL" Then
                    .Source = "frmSelectPensionExport." & System.Reflection.MethodBase.GetCurrentMethod().Name
                End If

                Call DisplayErrorMessage(Err())
            End With

        Finally
            ' Returns True in every case, even after an error has been displayed.
            PopulatePayPeriodsByPayFrequency = True
        End Try

    End Function

    ''' <summary>
    ''' Combo indexes 1 to 4 give the same ranges as PopulatePayPeriodsByPayFrequency, and the
    ''' matching name is then passed to PopulatePayWmCombosByPayFreq. An index outside 1 to 4 leaves
    ''' the period combos unchanged and passes an empty string.
    ''' </summary>
    Private Function RePopulatePayPeriods(ByVal Index As Integer) As Boolean
        'Added to populate combos based on selected combo index

        Dim sPayFrequency As String = ""

        Try
            Select Case Index
                Case 1
                    Call PopulateStartEndPeriods(1, 53, Me.cboStart, Me.cboEnd)
                    sPayFrequency = "Weekly"
                Case 2
                    Call PopulateStartEndPeriods(1, 54, Me.cboStart, Me.cboEnd)
                    sPayFrequency = "2-weekly"
                Case 3
                    Call PopulateStartEndPeriods(1, 56, Me.cboStart, Me.cboEnd)
                    sPayFrequency = "4-weekly"
                Case 4
                    Call PopulateStartEndPeriods(1, 12, Me.cboStart, Me.cboEnd)
                    sPayFrequency = "Monthly"
            End Select

            ' Runs after the period combos are filled, using the frequency name chosen in the
            ' Select above.
            Call PopulatePayWmCombosByPayFreq(sPayFrequency)

        Catch excError As Exception

            ' Check the source before presuming it's a TALMEVIK Error.
            With Err()
                If UCase(.Source) = "NORSAVEL" Then
                    .Source = "frmSelectPensionExport." & System.Reflection.MethodBase.GetCurrentMethod().Name
                End If

                Call DisplayErrorMessage(Err())
            End With

        Finally
            ' Returns True in every case, even after an error has been displayed.
            RePopulatePayPeriods = True
        End Try

    End Function

End Class
