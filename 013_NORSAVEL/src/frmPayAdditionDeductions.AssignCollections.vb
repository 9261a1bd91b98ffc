' Copies a pay's detail collections from the open main form into this form's module-level
' collections, and works out the basic pay that follows from a pay-adjustment choice.
' AssignCollections resets every collection and fills mObjPay. It then copies additions,
' deductions, AEOs, pension funds and holidays. Next it derives a cutoff date from the company pay
' calendar and last-year pay data, and copies only the absence, SAP, SMP, SPP and shared PL
' records that end on or after that cutoff. On a final payment most of these collections stay
' empty and the average weekly earnings are zeroed. CalculatePayAdjustment reads basic pay figures
' from the main form and this form, then writes the result into txtNewBasic and txtBasicPay.
#Region "imports"
Imports System.Diagnostics.FileVersionInfo
Imports System.Globalization 'for Figure Format
Imports System.Windows.Forms
Imports System.IO.Path
Imports Microsoft.VisualBasic.DateAndTime
Imports NORSAVEL.modGeneric
Imports NORSAVEL.modPAYE
Imports NORSAVEL.modP45P46
Imports NORSAVEL.modDeclarations
Imports NORSAVEL.modFormLoad
Imports NORSAVEL.modMain
Imports NORSAVEL.modPAYESupplementary
Imports NORSAVEL.NORSAVEL
Imports VELRERIX
Imports NORMEVEX
#End Region
Partial Friend Class frmPayAdditionDeductions
    Inherits System.Windows.Forms.Form
#Region "Enumerations"
#End Region
#Region "Variables"
#End Region
#Region "Procedures"
#End Region
#Region "Functions"
    ''' <summary>
    ''' Returns True only when every step completes. Any runtime error jumps to ErrLabel, which
    ''' re-raises it, so a caller gets either True or an exception and never False.
    ''' </summary>
    Private Function AssignCollections() As Boolean
#Region "Variables"
        ' Cutoff for the statutory and absence filters below. It keeps the default Date value
        ' unless the pay calendar match or the last-year check assigns it.
        Dim datPreviousWeekStartDate As Date
        ' Filled by ReturnPreviousKITDays for each SMP record and then written into that record's
        ' BFKITDays.
        Dim intKITDays As Integer
        Dim objAddDed As VELRERIX.clsPayAdditionDeduction
        Dim objCoFourWeek As VELRERIX.clsCompanyFourWeek
        Dim objCoFourWeeks As VELRERIX.clsCompanyFourWeeks
        Dim objCoMonth As VELRERIX.clsCompanyMonth
        Dim objCoMonths As VELRERIX.clsCompanyMonths
        Dim objCoTwoWeek As VELRERIX.clsCompanyTwoWeek
        Dim objCoTwoWeeks As VELRERIX.clsCompanyTwoWeeks
        Dim objCoWeek As VELRERIX.clsCompanyWeek
        Dim objCoWeeks As VELRERIX.clsCompanyWeeks
        Dim objLastYearPays As VELRERIX.clsLastYearPays
        Dim objPayAbs As VELRERIX.clsPayAbsence
        Dim objPayAbsences As VELRERIX.clsPayAbsences
        Dim objPayAdditions As VELRERIX.clsPayAdditionDeductions
        Dim objPayAEO As VELRERIX.clsPayAEO
        Dim objPayAEOs As VELRERIX.clsPayAEOs
        Dim objPayDeductions As VELRERIX.clsPayAdditionDeductions
        Dim objPayHoliday As VELRERIX.clsPayHoliday
        Dim objPayHolidays As VELRERIX.clsPayHolidays
        Dim objPayPF As VELRERIX.clsPayPensionFund
        Dim objPayPFs As VELRERIX.clsPayPensionFunds
        Dim objPaySAP As VELRERIX.clsPaySAP
        Dim objPaySAPs As VELRERIX.clsPaySAPs
        Dim objPaySharedPL As VELRERIX.clsPaySharedPL
        Dim objPaySharedPLs As VELRERIX.clsPaySharedPLs
        Dim objPaySick As VELRERIX.clsPaySick
        Dim objPaySicks As VELRERIX.clsPaySicks
        Dim objPaySMP As VELRERIX.clsPaySMP
        Dim objPaySMPs As VELRERIX.clsPaySMPs
        Dim objPaySPP As VELRERIX.clsPaySPP
        Dim objPaySPPs As VELRERIX.clsPaySPPs
#End Region
        ' A failure part-way through leaves some module collections filled and others still empty,
        ' because each one was reset before copying began.
        On Error GoTo ErrLabel

        ' The main form is looked up by name among the open forms. If no form called frmMain is
        ' open, Item returns Nothing and the first member access below raises, which the handler
        ' re-raises.
        Dim frmMainInstance1 As frmMain
        'Find the open forms
        Dim openForms As System.Windows.Forms.FormCollection = System.Windows.Forms.Application.OpenForms
        'Locate a specific form.
        frmMainInstance1 = CType(openForms.Item("frmMain"), frmMain)


        ' Recreating every collection makes repeated calls start empty. On a final payment, the
        ' collections skipped below therefore stay empty instead of holding data from an earlier
        ' call.
        mcolPayAdditions = New clsPayAdditionDeductions
        mcolPayDeductions = New clsPayAdditionDeductions
        mcolPayAEOs = New clsPayAEOs
        mcolPayPensionFunds = New clsPayPensionFunds
        mcolPayTaxCredits = New clsPayTaxCredits
        mcolPayHolidays = New clsPayHolidays
        mcolPayAbsences = New clsPayAbsences
        mcolPaySAPs = New clsPaySAPs
        mcolPaySMPs = New clsPaySMPs
        mcolPaySPPs = New clsPaySPPs
        mcolPaySicks = New clsPaySicks
        mcolPaySharedPLs = New clsPaySharedPLs

        ' mObjPay must be filled before the calendar lookups below, which read its TaxWM and
        ' NoWksPay. CalculatePayAdjustment also later reads its BasicPay.
        PopulatePayObject(mObjPay)

        ' Additions are skipped only when the pay is a final payment and the user is in QPayMode
        ' together. For example, FinalPayment True with QPayMode False still copies additions,
        ' while deductions and the later collections are skipped.
        objPayAdditions = New clsPayAdditionDeductions
        If frmMainInstance1.FinalPayment = True And gobjGlobalData.CurrentUser.QPayMode = True Then
        Else
            objPayAdditions = frmMainInstance1.PayAdditions
            For Each objAddDed In objPayAdditions.CollectionObj

                ' Each field is copied one at a time into the item returned by Add. A new property
                ' added to the source class is not carried over unless a line is added here.
                With mcolPayAdditions.Add("")
                    .PKPayAdditionDeduction = objAddDed.PKPayAdditionDeduction
                    .FKPay = objAddDed.FKPay
                    .FKAdditionDeduction = objAddDed.FKAdditionDeduction
                    .FKBankAccount = objAddDed.FKBankAccount
                    .FKLUPaymentMethod = objAddDed.FKLUPaymentMethod
                    .Hours = objAddDed.Hours
                    .NumberOfHours = objAddDed.NumberOfHours
                    ' Only Rate is run through FormatString with a four-decimal pattern; every
                    ' other value is assigned unchanged.
                    .Rate = FormatString(objAddDed.Rate, "###################0.0000")
                    .Amount = objAddDed.Amount
                    .GrossedUpAmount = objAddDed.GrossedUpAmount
                    .BFLoanAmount = objAddDed.BFLoanAmount
                    .BFLoanDeduction = objAddDed.BFLoanDeduction
                    .CISDedn = objAddDed.CISDedn
                    .FKCustomer = objAddDed.FKCustomer
                    .FKBillingRate = objAddDed.FKBillingRate
                    .PayandBillRef = objAddDed.PayandBillRef
                    .UmbrellaExp = objAddDed.UmbrellaExp
                    .SalaryExchange = objAddDed.SalaryExchange
                    .FKDepartment = objAddDed.FKDepartment
                    .FKGeneralLedger = objAddDed.FKGeneralLedger
                    .OriginalRateForVar = objAddDed.OriginalRateForVar
                End With
            Next objAddDed
        End If

        ' Unlike additions, deductions are skipped on any final payment, whatever the QPayMode
        ' setting. Their copy also leaves out CISDedn, UmbrellaExp, SalaryExchange and
        ' OriginalRateForVar, which the additions copy includes.
        objPayDeductions = New clsPayAdditionDeductions
        If frmMainInstance1.FinalPayment = True Then
            'do not load anything for final pay        
        Else
            objPayDeductions = frmMainInstance1.PayDeductions

            For Each objAddDed In objPayDeductions.CollectionObj

                With mcolPayDeductions.Add("")
                    .PKPayAdditionDeduction = objAddDed.PKPayAdditionDeduction
                    .FKPay = objAddDed.FKPay
                    .FKBankAccount = objAddDed.FKBankAccount
                    .FKLUPaymentMethod = objAddDed.FKLUPaymentMethod
                    .FKAdditionDeduction = objAddDed.FKAdditionDeduction
                    .Hours = objAddDed.Hours
                    .NumberOfHours = objAddDed.NumberOfHours
                    .Rate = FormatString(objAddDed.Rate, "###################0.0000")
                    .Amount = objAddDed.Amount
                    .GrossedUpAmount = objAddDed.GrossedUpAmount
                    .BFLoanAmount = objAddDed.BFLoanAmount
                    .BFLoanDeduction = objAddDed.BFLoanDeduction
                    .FKCustomer = objAddDed.FKCustomer
                    .FKBillingRate = objAddDed.FKBillingRate
                    .PayandBillRef = objAddDed.PayandBillRef
                    .FKDepartment = objAddDed.FKDepartment
                    .FKGeneralLedger = objAddDed.FKGeneralLedger
                End With

            Next objAddDed
        End If

        ' AEO records are copied only for a non-final payment, including their brought-forward
        ' loan and carried-forward deficit and PER amounts.
        objPayAEOs = New clsPayAEOs
        If frmMainInstance1.FinalPayment = True Then
            'do not load anything for final pay
        Else
            objPayAEOs = frmMainInstance1.PayAEOs

            For Each objPayAEO In objPayAEOs.CollectionObj
                With mcolPayAEOs.Add("")
                    .PKPayAEO = objPayAEO.PKPayAEO
                    .FKLUAEO = objPayAEO.FKLUAEO
                    .FKEmployeeAEO = objPayAEO.FKEmployeeAEO
                    .FKPay = objPayAEO.FKPay
                    .Amount = objPayAEO.Amount
                    .BFLoanAmount = objPayAEO.BFLoanAmount
                    .BFLoanDeduction = objPayAEO.BFLoanDeduction
                    .CFDeficitAmount = objPayAEO.CFDeficitAmount
                    .CFPERAmount = objPayAEO.CFPERAmount
                End With
            Next objPayAEO
        End If

        ' Pension fund rows are copied field by field, covering percentages, AVC values, scheme
        ' links and the salary exchange flag. Nothing is copied on a final payment.
        objPayPFs = New clsPayPensionFunds
        If frmMainInstance1.FinalPayment = True Then
            'do not load anything for final pay
        Else
            objPayPFs = frmMainInstance1.PayPensionFunds

            For Each objPayPF In objPayPFs.CollectionObj
                With mcolPayPensionFunds.Add("")
                    .EmployeePercentage = objPayPF.EmployeePercentage
                    .EmployeeSchemeRef = objPayPF.EmployeeSchemeRef
                    .EmployerPaysEeNIRebate = objPayPF.EmployerPaysEeNIRebate
                    .EmployerPercentage = objPayPF.EmployerPercentage
                    .ErPercent = objPayPF.ErPercent
                    .EePercent = objPayPF.EePercent
                    .FKLUPensionSchemeType = objPayPF.FKLUPensionSchemeType
                    .FKPay = objPayPF.FKPay
                    .FKPensionFund = objPayPF.FKPensionFund
                    .Limits = objPayPF.Limits
                    .MainPension = objPayPF.MainPension
                    .MPEE = objPayPF.MPEE
                    .MPER = objPayPF.MPER
                    .PKPayPensionFund = objPayPF.PKPayPensionFund
                    .AEPension = objPayPF.AEPension
                    .EeAVCPercentage = objPayPF.EeAVCPercentage
                    .EEPerAVCValue = objPayPF.EEPerAVCValue
                    .EmpAVCValue = objPayPF.EmpAVCValue
                    .SalaryExchange = objPayPF.SalaryExchange
                    .ERNISavingIncluded = objPayPF.ERNISavingIncluded
                    .FKAEGroup = objPayPF.FKAEGroup
                    .FKPaymentSource = objPayPF.FKPaymentSource
                End With
            Next objPayPF
        End If

        ' Holiday rows are taken from the main form but stay empty on a final payment.
        objPayHolidays = New clsPayHolidays
        If frmMainInstance1.FinalPayment = True Then
            'do not load anything for final pay
        Else
            objPayHolidays = frmMainInstance1.PayHolidays

            ' The QPayMode test sits inside the loop. Outside QPayMode the loop still runs, but
            ' mcolPayHolidays stays empty. In QPayMode, PopulatePayHolidayObject fills each new
            ' item from the source row.
            For Each objPayHoliday In objPayHolidays.CollectionObj
                If gobjGlobalData.CurrentUser.QPayMode Then
                    PopulatePayHolidayObject(mcolPayHolidays.Add(""), objPayHoliday)
                End If
            Next objPayHoliday
        End If

        ' The cutoff is set to the start of the matching calendar period only in the first period
        ' of the tax year's frequency, and for non-weekly frequencies only when NoWksPay is 1. For
        ' example, two-weekly with TaxWM 2 and NoWksPay 1 takes WeekStartDate from the row whose
        ' WeekNumber is 2. Any other frequency or period leaves the cutoff unchanged.
        Select Case gobjGlobalData.PayFrequency
            Case Is = qgPayFrequencyEnum.qgPayFrequencyWeekly
                objCoWeeks = New clsCompanyWeeks
                gobjVELRERIX.TorteTecSelectCompanyWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, objCoWeeks)
                For Each objCoWeek In objCoWeeks.CollectionObj
                    With objCoWeek
                        ' Weekly pays match only when the current tax week is 1 and the calendar
                        ' row is week 1. NoWksPay is not checked here.
                        If mObjPay.TaxWM = .WeekNumber And mObjPay.TaxWM = 1 Then
                            datPreviousWeekStartDate = .WeekStartDate
                        End If
                    End With
                Next
                ' Each frequency branch releases its calendar collection once the matching start
                ' date has been taken.
                objCoWeeks = Nothing

            Case Is = qgPayFrequencyEnum.qgPayFrequency2Weekly
                objCoTwoWeeks = New clsCompanyTwoWeeks
                gobjVELRERIX.TorteTecSelectCompanyTwoWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, objCoTwoWeeks)
                For Each objCoTwoWeek In objCoTwoWeeks.CollectionObj
                    With objCoTwoWeek
                        ' Two-weekly pays match on week number 2, and only when a single week's
                        ' pay is being run.
                        If mObjPay.TaxWM = .WeekNumber And mObjPay.TaxWM = 2 Then
                            If mObjPay.NoWksPay = 1 Then
                                datPreviousWeekStartDate = .WeekStartDate
                            End If
                        End If
                    End With
                Next
                objCoTwoWeeks = Nothing

            Case Is = qgPayFrequencyEnum.qgPayFrequency4Weekly
                objCoFourWeeks = New clsCompanyFourWeeks
                gobjVELRERIX.TorteTecSelectCompanyFourWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, objCoFourWeeks)
                For Each objCoFourWeek In objCoFourWeeks.CollectionObj
                    With objCoFourWeek
                        ' Four-weekly pays match on week number 4, with the same single-week
                        ' condition.
                        If mObjPay.TaxWM = .WeekNumber And mObjPay.TaxWM = 4 Then
                            If mObjPay.NoWksPay = 1 Then
                                datPreviousWeekStartDate = .WeekStartDate
                            End If
                        End If
                    End With
                Next
                objCoFourWeeks = Nothing

            Case Is = qgPayFrequencyEnum.qgPayFrequencyMonthly
                objCoMonths = New clsCompanyMonths
                gobjVELRERIX.TorteTecSelectCompanyMonthsForCompany(gobjGlobalData.CurrentCompany.PKCompany, objCoMonths)
                For Each objCoMonth In objCoMonths.CollectionObj
                    With objCoMonth
                        ' Monthly pays compare MonthNumber instead of WeekNumber, and take
                        ' MonthStartDate as the cutoff.
                        If mObjPay.TaxWM = .MonthNumber And mObjPay.TaxWM = 1 Then
                            If mObjPay.NoWksPay = 1 Then
                                datPreviousWeekStartDate = .MonthStartDate
                            End If
                        End If
                    End With
                Next
                objCoMonths = Nothing

        End Select

        ' This block runs after the calendar lookup and can override its result. If the employee
        ' has no last-year pay record, or the first record shows zero weeks, the cutoff becomes
        ' the fixed early sentinel date. As a result, the end-date tests below drop nothing that
        ' ends after it.
        objLastYearPays = New clsLastYearPays
        ' retrieve data
        If gobjVELRERIX.TorteTecSelectEntityByFK("LastYearPay", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, objLastYearPays, "") Then
            ' no previous year 
            With objLastYearPays.item(1)
                If (.TotalNumberOfWeeks = 0) Then
                    ' The sentinel replaces any start date the calendar lookup found.
                    datPreviousWeekStartDate = #1/1/1800#
                End If
            End With
        Else
            ' no previous year data
            datPreviousWeekStartDate = #1/1/1800#
        End If

        ' Absences, like the statutory records after them, are copied only for a non-final
        ' payment.
        objPayAbsences = New clsPayAbsences
        If frmMainInstance1.FinalPayment = True Then
            'do not load anything for final pay  - might need SSP prior data
        Else
            objPayAbsences = frmMainInstance1.PayAbsences

            For Each objPayAbs In objPayAbsences.CollectionObj
                With objPayAbs
                    ' A record is kept when its end date's Julian value is not below the cutoff's,
                    ' which means it ends on or after the cutoff. For example, with the cutoff at
                    ' the start of week 1, an absence ending the day before is dropped and one
                    ' ending that same day is kept.
                    If Not (CDate2Julian(.AbsenceEndDate) < CDate2Julian(datPreviousWeekStartDate)) Then
                        With mcolPayAbsences.Add("")
                            .AbsenceAuthorised = objPayAbs.AbsenceAuthorised
                            .AbsenceDescription = objPayAbs.AbsenceDescription
                            .AbsenceEndDate = objPayAbs.AbsenceEndDate
                            .AbsenceHours = objPayAbs.AbsenceHours
                            .AbsenceStartDate = objPayAbs.AbsenceStartDate
                            .FKPay = objPayAbs.FKPay
                            .FKEmployeeAbsence = objPayAbs.FKEmployeeAbsence
                        End With
                    End If
                End With
            Next objPayAbs
        End If

        '''''' SAPs '''''''
        objPaySAPs = New clsPaySAPs
        ' SAP records use the same end-date filter, and they copy BFKITDays straight from the
        ' source record.
        If frmMainInstance1.FinalPayment = True Then
            'do not load anything for final pay  - might need SSP prior data
        Else
            objPaySAPs = frmMainInstance1.PaySAPs

            For Each objPaySAP In objPaySAPs.CollectionObj
                With objPaySAP
                    If Not (CDate2Julian(.SAPEndDate) < CDate2Julian(datPreviousWeekStartDate)) Then
                        With mcolPaySAPs.Add("")
                            .FKPay = objPaySAP.FKPay
                            .PKPaySAP = objPaySAP.PKPaySAP
                            .SAPAmount = objPaySAP.SAPAmount
                            .SAPEndDate = objPaySAP.SAPEndDate
                            .SAPNotDue = objPaySAP.SAPNotDue
                            .SAPNotDueReason = objPaySAP.SAPNotDueReason
                            .SAPStartDate = objPaySAP.SAPStartDate
                            .BFKITDays = objPaySAP.BFKITDays
                            .KITDays = objPaySAP.KITDays
                            .FirstSixWeeks = objPaySAP.FirstSixWeeks
                        End With
                    End If
                End With
            Next objPaySAP
        End If

        objPaySMPs = New clsPaySMPs
        If frmMainInstance1.FinalPayment = True Then
            'do not load anything for final pay - NOTE pre-finalpay KITDays now taken to account
        Else
            objPaySMPs = frmMainInstance1.PaySMPs

            For Each objPaySMP In objPaySMPs.CollectionObj
                ' Previous KIT days are looked up for every SMP record before the date filter, so
                ' the call is made even for records that end up dropped.
                ReturnPreviousKITDays(mstr_ABSENCE_MATERNITY, objPaySMP.SMPStartDate, intKITDays)    ' - KITDays ONLY

                With objPaySMP
                    ' Kept SMP records take BFKITDays from the looked-up intKITDays rather than
                    ' from the source record, unlike the SAP copy above.
                    If Not (CDate2Julian(.SMPEndDate) < CDate2Julian(datPreviousWeekStartDate)) Then
                        With mcolPaySMPs.Add("")
                            .FKPay = objPaySMP.FKPay
                            .PKPaySMP = objPaySMP.PKPaySMP
                            .SMPAmount = objPaySMP.SMPAmount
                            .SMPEndDate = objPaySMP.SMPEndDate
                            .SMPNotDue = objPaySMP.SMPNotDue
                            .SMPNotDueReason = objPaySMP.SMPNotDueReason
                            .SMPStartDate = objPaySMP.SMPStartDate
                            .FirstSixWeeks = objPaySMP.FirstSixWeeks
                            .BFKITDays = intKITDays
                            .KITDays = objPaySMP.KITDays
                        End With
                    End If
                End With
            Next objPaySMP
        End If

        ' SPP records use the same end-date filter as SAP and SMP. No KIT or first-six-weeks
        ' fields are copied for them.
        objPaySPPs = New clsPaySPPs
        If frmMainInstance1.FinalPayment = True Then
            'do not load anything for final pay  - might need SSP prior data
        Else
            objPaySPPs = frmMainInstance1.PaySPPs

            For Each objPaySPP In objPaySPPs.CollectionObj
                With objPaySPP
                    If Not (CDate2Julian(.SPPEndDate) < CDate2Julian(datPreviousWeekStartDate)) Then
                        With mcolPaySPPs.Add("")
                            .FKPay = objPaySPP.FKPay
                            .PKPaySPP = objPaySPP.PKPaySPP
                            .SPPAmount = objPaySPP.SPPAmount
                            .SPPEndDate = objPaySPP.SPPEndDate
                            .SPPNotDue = objPaySPP.SPPNotDue
                            .SPPNotDueReason = objPaySPP.SPPNotDueReason
                            .SPPStartDate = objPaySPP.SPPStartDate
                        End With
                    End If
                End With
            Next objPaySPP
        End If

        'SharedPL
        objPaySharedPLs = New clsPaySharedPLs
        ' Shared PL records are filtered on SharedPLThisPeriodEndDate. They carry their
        ' brought-forward and this-period split days across.
        If frmMainInstance1.FinalPayment = True Then
            'do not load anything for final pay  - will need SPL prior data
        Else
            objPaySharedPLs = frmMainInstance1.PaySharedPLs

            For Each objPaySharedPL In objPaySharedPLs.CollectionObj
                With objPaySharedPL
                    If Not (CDate2Julian(.SharedPLThisPeriodEndDate) < CDate2Julian(datPreviousWeekStartDate)) Then
                        With mcolPaySharedPLs.Add("")
                            .FKPay = objPaySharedPL.FKPay
                            .PKPaySharedPL = objPaySharedPL.PKPaySharedPL
                            .SharedPLThisPeriodAmount = objPaySharedPL.SharedPLThisPeriodAmount
                            .SharedPLThisPeriodEndDate = objPaySharedPL.SharedPLThisPeriodEndDate
                            .SharedPLNotDue = objPaySharedPL.SharedPLNotDue
                            .SharedPLNotDueReason = objPaySharedPL.SharedPLNotDueReason
                            .SharedPLThisPeriodStartDate = objPaySharedPL.SharedPLThisPeriodStartDate
                            .BFSplitDaysTaken = objPaySharedPL.BFSplitDaysTaken
                            .SplitDaysTakenThisPeriod = objPaySharedPL.SplitDaysTakenThisPeriod
                        End With
                    End If
                End With
            Next objPaySharedPL
        End If

        ' Sick records are not filtered against the cutoff date. Every row from the main form is
        ' copied when the pay is not final.
        objPaySicks = New clsPaySicks
        If frmMainInstance1.FinalPayment = True Then
            'do not load anything for final pay  - might need SSP prior data
        Else
            objPaySicks = frmMainInstance1.PaySicks

            For Each objPaySick In objPaySicks.CollectionObj
                With mcolPaySicks.Add("")
                    .EndPIW = objPaySick.EndPIW
                    .FKPay = objPaySick.FKPay
                    .PKPaySick = objPaySick.PKPaySick
                    .SickEndDate = objPaySick.SickEndDate
                    .SickHours = objPaySick.SickHours
                    .SickStartDate = objPaySick.SickStartDate
                    .SSPDue = objPaySick.SSPDue
                    .SSPNotDue = objPaySick.SSPNotDue
                    .SSPNotDueReason = objPaySick.SSPNotDueReason
                    .StartPIW = objPaySick.StartPIW
                    .QualifyingDays = objPaySick.QualifyingDays
                    .AverageWeeklyEarnings = objPaySick.AverageWeeklyEarnings
                    .WaitingDays = objPaySick.WaitingDays
                    .TotalNumberOfWeeks = objPaySick.TotalNumberOfWeeks
                    .TotalWaitingDays = objPaySick.TotalWaitingDays
                End With
            Next objPaySick
        End If

        ' A final payment zeroes the four average weekly earnings values instead of reading them
        ' from the main form. This matches the empty statutory collections above.
        If frmMainInstance1.FinalPayment = True Then
            'AveWeeklyEarningsSP set to 0
            mdblAverageWeeklyEarningsSAP = 0
            mdblAverageWeeklyEarningsSMP = 0
            mdblAverageWeeklyEarningsSPP = 0
            mdblAverageWeeklyEarningsSharedPL = 0
        Else
            mdblAverageWeeklyEarningsSAP = frmMainInstance1.AverageWeeklyEarningsSAP
            mdblAverageWeeklyEarningsSMP = frmMainInstance1.AverageWeeklyEarningsSMP
            mdblAverageWeeklyEarningsSPP = frmMainInstance1.AverageWeeklyEarningsSPP
            mdblAverageWeeklyEarningsSharedPL = frmMainInstance1.AverageWeeklyEarningsSharedPL
        End If
        ' The manual-entry checkbox starts from the main form's flag. It is then forced on if any
        ' statutory total box holds text.
        chkEnterTotalsManually.CheckState = frmMainInstance1.PayStatutoryPayManually

        ' The test checks only for text length, not value. For example, txtSMPTotal holding "0.00"
        ' has length 4, so manual entry is switched on both here and on the main form.
        If Len(txtSAPTotal.Text) > 0 Or Len(txtSMPTotal.Text) > 0 Or Len(txtSPPTotal.Text) > 0 Or Len(txtSSPTotal.Text) > 0 Or Len(txtShPPTotal.Text) > 0 Then
            frmMainInstance1.PayStatutoryPayManually = CheckState.Checked
            chkEnterTotalsManually.CheckState = CheckState.Checked
        End If

        ' The basic pay adjustment choice is taken from the main form into this form's field.
        mlngBasicPayAdjustment = frmMainInstance1.BasicPayAdjustment

        ' Partner details for the current employee are loaded into a fresh collection. The select
        ' call's Boolean result is not acted on, so the collection holds whatever the call filled
        ' in.
        mcolPartnerDetailss = New clsPartnerDetailss
        If gobjVELRERIX.TorteTecSelectEntityByFK("PartnerDetails", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, mcolPartnerDetailss, "") Then

        End If


        ' Success is set only after every step has run, just before the normal exit.
        AssignCollections = True

        ' The reference is cleared and the function exits before ErrLabel, so the handler runs
        ' only after an error.
        frmMainInstance1 = Nothing
        Exit Function


ErrLabel:
        ' Only the generic "NORSAVEL" source is renamed, compared without regard to case. Errors
        ' that already name a more specific source keep it.
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmPayAdditionDeduction.AssignCollections"
        ' The error is raised again with its original number and description, and with the source
        ' possibly replaced. The caller's handler sees the failure, and the function never returns
        ' a value from this path.
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Sets txtNewBasic and txtBasicPay to the same amount, worked out for the chosen option. An
    ''' option value outside the three cases leaves both boxes unchanged. Returns True, or raises
    ''' through ErrLabel.
    ''' </summary>
    Private Function CalculatePayAdjustment(ByVal lngOptionButtonValue As qgOptPayAdjustment) As Boolean
#Region "Variables"
        Dim dblNewBasicPay As Double
        Dim frmMainInstance1 As frmMain

#End Region
        ' Any CDbl failure on empty or non-numeric text below jumps to ErrLabel and is re-raised.
        On Error GoTo ErrLabel

        'Find the open forms
        Dim openForms As System.Windows.Forms.FormCollection = System.Windows.Forms.Application.OpenForms
        'Locate a specific form.
        frmMainInstance1 = CType(openForms.Item("frmMain"), frmMain)

        ' The option decides whether basic pay is reduced by SSP paid, set to zero, or taken as
        ' already entered.
        Select Case lngOptionButtonValue

            Case qgOptPayAdjustment.qgReduceBasicPayBySSP
                'Previous Amount Less SSP paid this period
                If Populated = True Then
                    ' When Populated is set in QPayMode, salaried employees get basic pay from
                    ' ReturnBasicPay, with no SSP subtraction. Hourly employees get hours times
                    ' rate less SSP paid.
                    If gobjGlobalData.CurrentUser.QPayMode = True Then
                        If gobjGlobalData.CurrentEmployee.Salaried = True Then
                            dblNewBasicPay = ReturnBasicPay(gobjGlobalData.CurrentEmployee.PKEmployee)
                        Else

                            ' Example: hours 37.5 and rate 10 give 375, and subtracting 100 SSP
                            ' paid leaves 275. An empty hours, rate or SSP box makes CDbl raise,
                            ' which the handler passes on.
                            dblNewBasicPay = FormatString(((CDbl(frmMainInstance1.txtBasicHours.Text) * CDbl(frmMainInstance1.txtBasicRate.Text)) - CDbl(txtSSPPaid.Text)), mstr_CURRENCY_FORMAT)

                        End If
                    Else

                        ' Outside QPayMode the main form's basic pay is reduced by SSP paid. For
                        ' example, 500 less 109.40 gives 390.60.
                        dblNewBasicPay = FormatString(CDbl(frmMainInstance1.txtBasicPay.Text) - CDbl(txtSSPPaid.Text), mstr_CURRENCY_FORMAT)

                    End If
                    ' Both this form's boxes receive the same formatted amount, so they agree
                    ' after every branch of this option.
                    txtNewBasic.Text = FormatString(dblNewBasicPay, mstr_CURRENCY_FORMAT)
                    txtBasicPay.Text = FormatString(dblNewBasicPay, mstr_CURRENCY_FORMAT)
                Else
                    ' When Populated is not set, no SSP reduction is applied, and the new basic
                    ' simply mirrors this form's current basic pay text.
                    txtNewBasic.Text = txtBasicPay.Text
                End If

            ' Zero is put through the same currency formatting so both boxes show it in the usual
            ' layout.
            Case qgOptPayAdjustment.qgDoNotPayBasicPay
                'Use Zero Value
                dblNewBasicPay = FormatString("0.00", mstr_CURRENCY_FORMAT)

                txtNewBasic.Text = FormatString(dblNewBasicPay, mstr_CURRENCY_FORMAT)
                txtBasicPay.Text = FormatString(dblNewBasicPay, mstr_CURRENCY_FORMAT)

            Case qgOptPayAdjustment.qgBasicPayAsEntered
                If gobjGlobalData.CurrentUser.QPayMode = True Then

                    ' QPayMode takes the figure from mObjPay.BasicPay, the object
                    ' AssignCollections passes to PopulatePayObject, and not from the main form's
                    ' text box.
                    dblNewBasicPay = FormatString(CDbl(mObjPay.BasicPay), mstr_CURRENCY_FORMAT)
                    txtNewBasic.Text = FormatString(dblNewBasicPay, mstr_CURRENCY_FORMAT)
                    txtBasicPay.Text = FormatString(dblNewBasicPay, mstr_CURRENCY_FORMAT)

                Else
                    'Use Previous Amount
                    If frmMainInstance1.txtBasicPay.Text <> "" Then
                        ' A blank main-form basic pay is treated as 0 instead of letting CDbl
                        ' raise on empty text.
                        dblNewBasicPay = FormatString(CDbl(frmMainInstance1.txtBasicPay.Text), mstr_CURRENCY_FORMAT)
                    Else
                        dblNewBasicPay = 0
                    End If
                    txtNewBasic.Text = FormatString(dblNewBasicPay, mstr_CURRENCY_FORMAT)
                    txtBasicPay.Text = FormatString(dblNewBasicPay, mstr_CURRENCY_FORMAT)
                End If

        End Select

        ' Reached only when no error occurred in the selected branch.
        CalculatePayAdjustment = True
        frmMainInstance1 = Nothing
        Exit Function


ErrLabel:
        ' Like AssignCollections, only the generic source is renamed, here to this function's
        ' name, before re-raising.
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmPayAdditionDeduction.CalculatePayAdjustment"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

#End Region
End Class
