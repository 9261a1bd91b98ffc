' Works out an employee's auto-enrolment category and qualifying earnings for a pay period, then
' saves both on the employee record. PopulateEmployeeAECategory loads the employee and pay
' frequency through gobjVELRERIX, and estimates pay from the first pay-history record plus
' qualifying additions and deductions when no pay is passed in. It then chooses whether an
' existing category may be overwritten, and gets the frequency's thresholds from
' ReturnAEPensionEarningThresholds. Last, it buckets the employee by date of birth, age and pay
' against those thresholds. The category and earnings are also copied onto
' gobjGlobalData.CurrentEmployee, which this code reads and writes alongside the database record.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports NORSAVEL.modErrorHandler
Imports TelreNia1718
Imports DORVAVO
Imports NORMEVEX
Imports VELRERIX
Imports BRASAVEL
Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Imports System.Math
Imports EvlaLio

Partial Module modReports

    ''' <summary>
    ''' Returns the result of saving the employee, or False when the employee cannot be loaded.
    ''' rblnEJThisPeriod is cleared at the start, but rblnPayAboveAEThreshold is only ever set to
    ''' True here, so the caller's starting value stands when pay is at or below the trigger.
    ''' vdtmPayDate uses #1/1/1800# to mean no pay date.
    ''' </summary>
    Public Function PopulateEmployeeAECategory(ByVal vlngPKEmployee As Integer, ByVal vdtmPayDate As Date,
                                               ByVal vobjPAYE As BELDAVO.PAYEX, ByVal vdblPay As Double,
                                               ByRef rblnEJThisPeriod As Boolean,
                                               ByVal vblnUpdateAECategory As Boolean,
                                               ByVal vdblGrossUpableQE As Double,
                                               ByRef rblnPayAboveAEThreshold As Boolean) As Boolean

        'Populate EmployeeTbl.AECategory based on age and qualifying earnings

        Dim lclsEmployees As clsEmployees
        Dim lclsAutoEnrolHistorys As New clsAutoEnrolHistorys
        Dim lclsEmployeeAdditionDeductions As clsEmployeeAdditionDeductions
        Dim lclsAdditionDeductions As clsAdditionDeductions
        Dim lclsAutoEnrolHistory As New VELRERIX.clsAutoEnrolHistory
        Dim lclsEmployeeAdditionDeduction As VELRERIX.clsEmployeeAdditionDeduction
        Dim lclsLUPayFrequencys As clsLUPayFrequencys
        Dim lclsPayHistorys As clsPayHistorys
        Dim lclsPayHistory As VELRERIX.clsPayHistory
        ' #1/1/1800# marks that no qualifying enrolment history was found; the check before the
        ' rebuild decision relies on this exact value.
        Dim ldtmPensionEnrolmentDate As Date = #1/1/1800#
        Dim ldtmDateToCalculateCategory As Date

        Dim lstrPayFrequency As String = ""
        Dim lblnRebuild As Boolean
        ' All three thresholds stay 0 if the pay frequency matches none of
        ' ReturnAEPensionEarningThresholds' cases, for example when the frequency lookup fails and
        ' the frequency is still "".
        Dim ldblPensionQualEarnLET As Double 'pension qualifying earnings lower earnings threshold (for the pay frequency)
        Dim ldblAutoEnroleTrigger As Double 'pension automatic enrolment trigger (for the pay frequency)
        Dim ldblAutoEnroleUEL As Double
        Dim ldblPay As Double
        ' Running totals over every qualifying addition and deduction the employee has; they start
        ' at 0 and are added to the estimated pay only once.
        Dim ldblEnrolmentDateAdditions As Double
        Dim ldblEnrolmentDateDeductions As Double

        Const PROCEDURE_NAME As String = "modReports.PopulateEmployeeAECategory"

        ' Any error jumps to ErrorHandler, which passes it on to the caller, so a failure partway
        ' through skips the save.
        On Error GoTo ErrorHandler

        rblnEJThisPeriod = False

        lclsEmployees = New clsEmployees

        If gobjVELRERIX.TorteTecSelectEntity("Employee", vlngPKEmployee, lclsEmployees) Then

            lclsLUPayFrequencys = New clsLUPayFrequencys

            If gobjVELRERIX.TorteTecSelectEntity("LUPayfrequency", lclsEmployees(1).FKLUPayFrequency, lclsLUPayFrequencys) Then

                ' This frequency picks the thresholds, unless a pay-history record below supplies
                ' another one.
                lstrPayFrequency = lclsLUPayFrequencys(1).PayFrequency

                ldblPay = vdblPay
                ' Pay is estimated from stored data only when the caller passes 0; a non-zero
                ' vdblPay is used as it is, and only vdblGrossUpableQE is added later.
                If ldblPay = 0 Then

                    'get Pay and Additions/Deductions from Payhistory
                    lclsPayHistorys = New clsPayHistorys

                    If gobjVELRERIX.TorteTecSelectPayHistoryByEmployee(lclsPayHistorys, vlngPKEmployee) Then

                        lclsEmployeeAdditionDeductions = New clsEmployeeAdditionDeductions

                        'Qualifying earnings additions are added, and qualifying earnings deductions are subtracted
                        If gobjVELRERIX.TorteTecSelectEntityByFK("EmployeeAdditionDeduction", "Employee", vlngPKEmployee, lclsEmployeeAdditionDeductions) Then
                            For Each lclsEmployeeAdditionDeduction In lclsEmployeeAdditionDeductions.CollectionObj
                                lclsAdditionDeductions = New clsAdditionDeductions
                                If gobjVELRERIX.TorteTecSelectEntity("AdditionDeduction", lclsEmployeeAdditionDeduction.FKAdditionDeduction, lclsAdditionDeductions) Then
                                    'Auto Enrol - only get the the Additions/Deductions for the employee which are Qualifying Earnings
                                    If lclsAdditionDeductions(1).Addition And lclsAdditionDeductions(1).QualifyingEarnings Then
                                        'If Hours then value = optional rate * value * multiplier
                                        'otherwise value
                                        If lclsEmployeeAdditionDeduction.Hours Then
                                            ' Hours-based items are valued as rate × hours ×
                                            ' multiplier; for example, an OptionalRate of 12, a
                                            ' Value of 10 hours and a Multiplier of 1.5 give 180.
                                            ldblEnrolmentDateAdditions = ldblEnrolmentDateAdditions + (lclsAdditionDeductions(1).OptionalRate * lclsEmployeeAdditionDeduction.Value * lclsAdditionDeductions(1).Multiplier)
                                        Else
                                            ldblEnrolmentDateAdditions = ldblEnrolmentDateAdditions + lclsEmployeeAdditionDeduction.Value
                                        End If
                                    ElseIf lclsAdditionDeductions(1).Addition = False And lclsAdditionDeductions(1).QualifyingEarnings Then
                                        ' Deductions add their plain Value, with no hours rule,
                                        ' and are subtracted from pay later.
                                        ldblEnrolmentDateDeductions = ldblEnrolmentDateDeductions + lclsEmployeeAdditionDeduction.Value
                                    End If

                                End If
                            Next lclsEmployeeAdditionDeduction
                        End If

                        'Pay should be the value used for the pay frequency
                        For Each lclsPayHistory In lclsPayHistorys.CollectionObj
                            lclsLUPayFrequencys = New clsLUPayFrequencys

                            ' The history record's frequency replaces the employee's, and it is
                            ' also the one used for the thresholds lookup.
                            If gobjVELRERIX.TorteTecSelectEntity("LUPayfrequency", lclsPayHistory.FKPayFrequency, lclsLUPayFrequencys) Then
                                lstrPayFrequency = lclsLUPayFrequencys(1).PayFrequency
                            End If

                            Select Case lstrPayFrequency
                                Case "Weekly", "2-weekly", "4-weekly"
                                    If lclsPayHistory.Salaried Then
                                        ' FormatString rounds to the currency format at each step,
                                        ' so the weekly amount is rounded before it is multiplied.
                                        ldblPay = FormatString(lclsPayHistory.Salary, mstr_CURRENCY_FORMAT)
                                    Else
                                        ldblPay = FormatString((lclsPayHistory.StdHours * lclsPayHistory.PayRate), mstr_CURRENCY_FORMAT)
                                    End If
                                    Select Case lstrPayFrequency
                                        Case "2-weekly"
                                            ldblPay = FormatString((ldblPay * 2), mstr_CURRENCY_FORMAT)
                                        Case "4-weekly"
                                            ' Example: StdHours 37.5 × PayRate 10 = 375, × 4 =
                                            ' 1500; with additions of 50 and deductions of 20 the
                                            ' pay becomes 1530.
                                            ldblPay = FormatString((ldblPay * 4), mstr_CURRENCY_FORMAT)
                                    End Select

                                    'add the  values to Pay
                                    ldblPay = ldblPay + ldblEnrolmentDateAdditions - ldblEnrolmentDateDeductions

                                Case "Monthly"
                                    If lclsPayHistory.Salaried = False Then 'hourly
                                        ' Annual hourly pay is spread over 12 periods; for
                                        ' example, 2000 hours × 12 = 24000, divided by 12 is 2000,
                                        ' plus 100 of additions, giving 2100.
                                        ldblPay = FormatString(((lclsPayHistory.StdHours * lclsPayHistory.PayRate) / 12) + ldblEnrolmentDateAdditions - ldblEnrolmentDateDeductions, mstr_CURRENCY_FORMAT)
                                    Else
                                        ldblPay = FormatString(((lclsPayHistory.Salary / 12) + ldblEnrolmentDateAdditions - ldblEnrolmentDateDeductions), mstr_CURRENCY_FORMAT)
                                    End If

                                ' Quarterly, half-yearly and annual cases follow the monthly
                                ' pattern with divisors of 4, 2 and 1.
                                Case "Quarterly"
                                    If lclsPayHistory.Salaried = False Then 'hourly
                                        ldblPay = FormatString(((lclsPayHistory.StdHours * lclsPayHistory.PayRate) / 4) + ldblEnrolmentDateAdditions - ldblEnrolmentDateDeductions, mstr_CURRENCY_FORMAT)
                                    Else
                                        ldblPay = FormatString(((lclsPayHistory.Salary / 4) + ldblEnrolmentDateAdditions - ldblEnrolmentDateDeductions), mstr_CURRENCY_FORMAT)
                                    End If

                                Case "Half-Yearly"
                                    If lclsPayHistory.Salaried = False Then 'hourly
                                        ldblPay = FormatString(((lclsPayHistory.StdHours * lclsPayHistory.PayRate) / 2) + ldblEnrolmentDateAdditions - ldblEnrolmentDateDeductions, mstr_CURRENCY_FORMAT)
                                    Else
                                        ldblPay = FormatString(((lclsPayHistory.Salary / 2) + ldblEnrolmentDateAdditions - ldblEnrolmentDateDeductions), mstr_CURRENCY_FORMAT)
                                    End If

                                Case "Annual"
                                    If lclsPayHistory.Salaried = False Then 'hourly
                                        ldblPay = FormatString(((lclsPayHistory.StdHours * lclsPayHistory.PayRate) + ldblEnrolmentDateAdditions - ldblEnrolmentDateDeductions), mstr_CURRENCY_FORMAT)
                                    Else
                                        ldblPay = FormatString(((lclsPayHistory.Salary) + ldblEnrolmentDateAdditions - ldblEnrolmentDateDeductions), mstr_CURRENCY_FORMAT)
                                    End If

                            End Select
                            ' Only the first record in the pay-history collection is used; its
                            ' order comes from TorteTecSelectPayHistoryByEmployee.
                            Exit For
                        Next

                    End If

                End If

            End If

            ' Gross-upable qualifying earnings are added on both paths, whether pay came from the
            ' caller or from pay history.
            ldblPay = Format(ldblPay + vdblGrossUpableQE, mstr_CURRENCY_FORMAT)

            ' lblnRebuild decides whether the category the rules below choose for categories 1, 2
            ' and 3 may overwrite the stored one; categories 4 and 5, and the retiree case, are
            ' set whatever its value.
            If lclsEmployees(1).AECategory = 3 Then

                'if the employee has the category of 'Cat 3' and is in an active AE pension then the category is kept

                If lclsEmployees(1).ActiveAEPension Then
                    lblnRebuild = False
                Else
                    lblnRebuild = True
                End If

                'get the latest AE history type 0 or 1 or 3 (when QualTransferToAE) record
                'and keep the category when its enrolment date is before the pay date

                If gobjVELRERIX.TorteTecSelectEntityByFK("AutoEnrolHistory", "Employee", vlngPKEmployee, lclsAutoEnrolHistorys) Then
                    For Each lclsAutoEnrolHistory In lclsAutoEnrolHistorys.CollectionObj

                        ' The loop keeps overwriting the date, so the last matching record in
                        ' collection order wins. Type 3 counts only when the global
                        ' CurrentEmployee, not the loaded record, has QualTransferToAE.
                        If lclsAutoEnrolHistory.AutoEnrolType = 0 Or lclsAutoEnrolHistory.AutoEnrolType = 1 Or (lclsAutoEnrolHistory.AutoEnrolType = 3 And gobjGlobalData.CurrentEmployee.QualTransferToAE) Then
                            ldtmPensionEnrolmentDate = lclsAutoEnrolHistory.TypeDate
                        End If
                    Next lclsAutoEnrolHistory
                End If

                If ldtmPensionEnrolmentDate <> #1/1/1800# Then
                    ' A category 3 employee with a matching enrolment dated strictly before the
                    ' pay date keeps the category, even without an active AE pension.
                    If CDate2Julian(vdtmPayDate) > CDate2Julian(ldtmPensionEnrolmentDate) Then
                        lblnRebuild = False
                    End If
                End If

            Else
                lblnRebuild = True
            End If

            'Always recalc the cat when asked to
            If vblnUpdateAECategory Then
                ' Set after the category 3 checks, so it overrides any decision there to keep the
                ' category.
                lblnRebuild = True
            End If

            'recalc the cat when the company duty start is in the future or not set
            If CDate2Julian(gobjGlobalData.CurrentCompany.DutyStart) > CDate2Julian(Now()) Or CDate2Julian(gobjGlobalData.CurrentCompany.DutyStart) <= CDate2Julian(#1/1/1901#) Then
                lblnRebuild = True
            End If

            ' Fills the upper earnings limit, the trigger and the lower earnings threshold for the
            ' chosen frequency; the upper limit is not used after this point.
            ReturnAEPensionEarningThresholds(lstrPayFrequency, vobjPAYE, ldblAutoEnroleUEL, ldblAutoEnroleTrigger, ldblPensionQualEarnLET)

            'use the pay date to calculate the category, or today when there is no pay date
            If vdtmPayDate <> #1/1/1800# Then
                ldtmDateToCalculateCategory = vdtmPayDate
            Else
                ldtmDateToCalculateCategory = Now()
            End If

            'Category 4 (no date of birth)
            'Category 5 (Aged less than 16 or more than 74)
            If CDate2Julian(lclsEmployees(1).DOB) <= CDate2Julian(#1/1/1901#) Then
                lclsEmployees(1).AECategory = 4
            ElseIf Age(lclsEmployees(1).DOB, ldtmDateToCalculateCategory) < 16 Or Age(lclsEmployees(1).DOB, ldtmDateToCalculateCategory) >= 75 Then
                lclsEmployees(1).AECategory = 5
            ElseIf ldblPay < ldblPensionQualEarnLET Then
                If lblnRebuild Then
                    lclsEmployees(1).AECategory = 1
                End If
            ElseIf ldblPay >= ldblPensionQualEarnLET And ldblPay <= ldblAutoEnroleTrigger Then
                If lblnRebuild Then
                    lclsEmployees(1).AECategory = 2
                End If
            ElseIf ldblPay > ldblAutoEnroleTrigger Then

                ' DateAdd works out the 16th and 22nd birthdays, so this branch covers ages 16 to
                ' 21 on the calculation date.
                If CDate2Julian(DateAdd(DateInterval.Year, 16, lclsEmployees(1).DOB)) <= CDate2Julian(ldtmDateToCalculateCategory) And CDate2Julian(DateAdd(DateInterval.Year, 22, lclsEmployees(1).DOB)) > CDate2Julian(ldtmDateToCalculateCategory) Then
                    'aged 16 to 21 with earnings above the auto enrolment trigger
                    If lblnRebuild Then
                        lclsEmployees(1).AECategory = 2
                    End If
                ElseIf CDate2Julian(DateAdd(DateInterval.Year, 22, lclsEmployees(1).DOB)) <= CDate2Julian(ldtmDateToCalculateCategory) And CDate2Julian(DateAdd(DateInterval.Year, 75, lclsEmployees(1).DOB)) > CDate2Julian(ldtmDateToCalculateCategory) Then
                    'aged 22 to 74 with earnings above the auto enrolment trigger
                    If IsEmployeeARetiree(lclsEmployees(1), ldtmDateToCalculateCategory) Then
                        If lclsEmployees(1).AECategory <> 3 Then
                            lclsEmployees(1).AECategory = 2
                        ElseIf Not lclsEmployees(1).ActiveAEPension Then
                            lclsEmployees(1).AECategory = 2
                        End If
                    Else
                        'the employee earnings are above the AE trigger point
                        If lblnRebuild Then
                            lclsEmployees(1).AECategory = 3
                        End If

                        ' Set for every non-retiree aged 22 to 74 earning above the trigger, even
                        ' when the stored category is kept.
                        rblnEJThisPeriod = True
                    End If
                Else
                    If CDate2Julian(lclsEmployees(1).DOB) <= CDate2Julian(#1/1/1901#) Then
                        If lblnRebuild Then
                            lclsEmployees(1).AECategory = 4
                        End If
                    End If
                End If

            End If

            ' Strictly above the trigger, the same test that opens the age-based branch.
            If ldblPay > ldblAutoEnroleTrigger Then
                rblnPayAboveAEThreshold = True
            End If

            If lblnRebuild Then
                ' The global CurrentEmployee takes the category only on rebuild, although the
                ' saved record can carry a category changed outside rebuild (4, 5 or the retiree
                ' case).
                gobjGlobalData.CurrentEmployee.AECategory = lclsEmployees(1).AECategory
            End If

            ' Qualifying earnings are always rounded to 2 places and stored on both the record and
            ' the global employee, whether or not the category was rebuilt.
            lclsEmployees(1).QualifyingEarnings = Round(ldblPay, 2)
            gobjGlobalData.CurrentEmployee.QualifyingEarnings = lclsEmployees(1).QualifyingEarnings

            ' The return value comes from this save; it stays False when the employee lookup at
            ' the top fails.
            PopulateEmployeeAECategory = gobjVELRERIX.TorteTecUpdateEntity("Employee", lclsEmployees(1))

        End If

        lclsEmployees = Nothing
        lclsPayHistory = Nothing

        Exit Function

ErrorHandler:

        ' Errors raised with the source "NORSAVEL" are renamed to this procedure; others keep
        ' their source. All are raised again to the caller.
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = PROCEDURE_NAME
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Copies the three thresholds for one pay frequency from the PAYE object into the ByRef
    ''' outputs. A frequency string matching no case leaves all three outputs as they came in.
    ''' </summary>
    Public Sub ReturnAEPensionEarningThresholds(ByVal strPayFrequency As String, ByVal vobjPAYE As BELDAVO.PAYEX, ByRef rdblAutoEnroleUEL As Double, ByRef rdblAutoEnroleTrigger As Double, ByRef rdblPensionQualEarnLET As Double)

        Const PROCEDURE_NAME As String = "modReports.RunHMRCRemittanceReport"

        On Error GoTo ErrorHandler

        ' Case strings must match the LUPayfrequency PayFrequency text exactly, including case and
        ' hyphens, as in "2-weekly".
        Select Case strPayFrequency

            Case "Weekly"

                rdblAutoEnroleUEL = vobjPAYE.WorkplacePensionQualEarnUETWeekly
                rdblAutoEnroleTrigger = vobjPAYE.WorkplacePensionAutoEnroleTriggerWeekly
                rdblPensionQualEarnLET = vobjPAYE.WorkplacePensionQualEarnLETWeekly

            Case "2-weekly"

                rdblAutoEnroleUEL = vobjPAYE.WorkplacePensionQualEarnUET2Weekly
                rdblAutoEnroleTrigger = vobjPAYE.WorkplacePensionAutoEnroleTrigger2Weekly
                rdblPensionQualEarnLET = vobjPAYE.WorkplacePensionQualEarnLET2Weekly

            Case "4-weekly"

                rdblAutoEnroleUEL = vobjPAYE.WorkplacePensionQualEarnUET4Weekly
                rdblAutoEnroleTrigger = vobjPAYE.WorkplacePensionAutoEnroleTrigger4Weekly
                rdblPensionQualEarnLET = vobjPAYE.WorkplacePensionQualEarnLET4Weekly

            Case "Monthly"

                rdblAutoEnroleUEL = vobjPAYE.WorkplacePensionQualEarnUETMonthly
                rdblAutoEnroleTrigger = vobjPAYE.WorkplacePensionAutoEnroleTriggerMonthly
                rdblPensionQualEarnLET = vobjPAYE.WorkplacePensionQualEarnLETMonthly

            Case "Quarterly"

                rdblAutoEnroleUEL = vobjPAYE.WorkplacePensionQualEarnUETQuarterly
                rdblAutoEnroleTrigger = vobjPAYE.WorkplacePensionAutoEnroleTriggerQuarterly
                rdblPensionQualEarnLET = vobjPAYE.WorkplacePensionQualEarnLETQuarterly

            Case "Half-Yearly"

                ' For "Half-Yearly" the values come from the Biannually properties of the PAYE
                ' object.
                rdblAutoEnroleUEL = vobjPAYE.WorkplacePensionQualEarnUETBiannually
                rdblAutoEnroleTrigger = vobjPAYE.WorkplacePensionAutoEnroleTriggerBiannually
                rdblPensionQualEarnLET = vobjPAYE.WorkplacePensionQualEarnLETBiannually

            Case "Annual"

                rdblAutoEnroleUEL = vobjPAYE.WorkplacePensionQualEarnUETAnnually
                rdblAutoEnroleTrigger = vobjPAYE.WorkplacePensionAutoEnroleTriggerAnnually
                rdblPensionQualEarnLET = vobjPAYE.WorkplacePensionQualEarnLETAnnually

        End Select

        Exit Sub

ErrorHandler:

        ' Error 484 is skipped, and execution resumes at the next statement, so one failed
        ' property read leaves that output unchanged while the rest are still assigned.
        If Err.Number = 484 Then
            Resume Next
        End If
        ' Any other error has its "NORSAVEL" source renamed to PROCEDURE_NAME and is raised again
        ' to the caller.
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = PROCEDURE_NAME
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Sub

End Module
