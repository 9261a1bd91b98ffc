' Computes a pay's total deductions from its additions and deductions, pension funds and AEO
' entries; copies the open main form's pay into a separate pay object; reads and saves user,
' configuration and variant records through gobjVELRERIX; and starts external migration
' executables. Several methods read the open frmMain form by name and the shared gobjGlobalData
' object, so that form and the current employee, company and pay frequency must be in place before
' they run. Each method sends runtime errors to a closing label that tags errors from this project
' with the method name and raises them again for the caller. The three launchers share one flow:
' look in the application folder, otherwise ask for a folder through frmSelectFolder, then start
' the executable and warn if it is missing or cannot be run.
Option Strict Off
Option Explicit On

Imports System.IO
Imports NORSAVEL.clsForm
Imports VELRERIX.clsRTI
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices
Imports VELRERIX

Partial Module modMain

    ''' <summary>
    ''' Returns non-pensionable additions and deductions, plus the pension contributions of funds
    ''' not under salary exchange, plus AEO amounts. Salary exchange contributions are left out of
    ''' the result and handed back negated through rdblSalaryExchangeAddition. For example,
    ''' deductions of 60, one ordinary fund with EECs 100 and AVCs 20, and AEOs of 15 return 195.
    ''' </summary>
    Public Function CalculateDeductionTotals(ByVal vcolPayDeductions As clsPayAdditionDeductions, ByVal vcolPayPensionFunds As VELRERIX.clsPayPensionFunds, _
                                             ByVal vobjPay As clsPay, ByVal vcolPayAEOs As clsPayAEOs, ByRef rdblSalaryExchangeAddition As Double) As Double

        ' Any runtime error jumps to the handler, which raises it again, so the caller gets an
        ' error rather than a partial total.
        On Error GoTo CalculateDeductionTotals_Error

        Dim lblnNetPayCont As Boolean
        Dim lblnEmpCont As Boolean
        Dim lblnEeCont As Boolean
        Dim ldblAVCs As Double
        Dim ldblEECs As Double
        ' Despite its name, this is the running total of EECs and AVCs across all funds that are
        ' not under salary exchange.
        Dim ldblERCs As Double
        ' Collects the negated contributions of salary exchange funds. When no fund uses salary
        ' exchange, rdblSalaryExchangeAddition is never assigned and keeps the value the caller
        ' passed.
        Dim ldblSalaryExchange As Double
        Dim ldblAEOs As Double
        Dim ldblNonPensionableDeductions As Double
        Dim lvarFormCollection As System.Windows.Forms.FormCollection = System.Windows.Forms.Application.OpenForms
        ' Finds the main form by name among the open forms. Its Pay supplies the pay key, and its
        ' CalculationMode drives the load splitting in the fund loop.
        Dim lfrmMain As frmMain = CType(lvarFormCollection.Item("frmMain"), frmMain)
        Dim lcolPays As VELRERIX.clsPays
        Dim lobjAdditionDeduction As VELRERIX.clsAdditionDeductions
        Dim lintAddDedIndex As Integer
        Dim lblnOK As Boolean
        Dim lobjPayPensionFund As VELRERIX.clsPayPensionFund
        Dim lobjAEO As VELRERIX.clsPayAEO
        Dim lvarPayPensionFund As VELRERIX.clsPayPensionFund
        ' Number of weeks the stored pay covers, used in Load mode to split fixed EE and AVC
        ' amounts down to one period. Weekly pay over 4 weeks turns a fixed 40 into 10, two-weekly
        ' over 6 weeks divides by 3, four-weekly over 8 weeks divides by 2, and monthly amounts
        ' are never split.
        Dim lintNoWksWorked As Long
        Dim lobjPensionFund As VELRERIX.clsPensionFunds
        Dim lblnNetPayArrangement As Boolean

        Dim lblnAEPensionable As Boolean
        Dim lblnAEEnrolled As Boolean

        lcolPays = New VELRERIX.clsPays
        ' Reads the saved pay record for the form's pay key to get its NoWksPay.
        If gobjVELRERIX.TorteTecSelectEntity("Pay", CType(lfrmMain.Pay.PKPay, Integer), lcolPays) = True Then
            lintNoWksWorked = lcolPays.Item(1).NoWksPay
        Else
            ' One week is assumed when the pay record can't be read. That turns off every load
            ' split, because weekly needs more than 1 week, two-weekly more than 2 and four-weekly
            ' more than 4.
            lintNoWksWorked = 1
        End If

        'Deduction Additions - Non Pensionable
        For lintAddDedIndex = 1 To vcolPayDeductions.Count
            ' A new collection for each entry keeps the previous entry's definition from being
            ' reused. When it holds nothing, the entry adds nothing.
            lobjAdditionDeduction = New VELRERIX.clsAdditionDeductions
            lblnOK = gobjVELRERIX.TorteTecSelectEntity("AdditionDeduction", CType(vcolPayDeductions.Item(lintAddDedIndex).FKAdditionDeduction, Integer), lobjAdditionDeduction)
            With vcolPayDeductions
                If lobjAdditionDeduction.Count > 0 Then
                    ' Hour-based entries add rate × multiplier × hours, so a rate of 10,
                    ' multiplier 1.5 and 4 hours add 60. They add nothing unless both rate and
                    ' multiplier are non-zero. Other entries add any non-zero Amount as it stands,
                    ' negatives included.
                    If .Item(lintAddDedIndex).Hours = True Then
                        If lobjAdditionDeduction.Item(1).OptionalRate <> 0 And lobjAdditionDeduction.Item(1).Multiplier <> 0 Then
                            ldblNonPensionableDeductions = ldblNonPensionableDeductions + _
                            (lobjAdditionDeduction.Item(1).Multiplier * lobjAdditionDeduction.Item(1).OptionalRate * .Item(lintAddDedIndex).NumberOfHours)
                        End If
                    Else
                        If .Item(lintAddDedIndex).Amount <> 0 Then
                            ldblNonPensionableDeductions = ldblNonPensionableDeductions + .Item(lintAddDedIndex).Amount
                        End If
                    End If
                End If
            End With
        Next lintAddDedIndex

        'Pension Funds - Ees/NetPay
        For Each lvarPayPensionFund In vcolPayPensionFunds.CollectionObj

            'Pension
            lobjPayPensionFund = lvarPayPensionFund
            ' Reset for each fund, so a fund that matches none of the branches below adds 0 rather
            ' than the previous fund's figures.
            ldblAVCs = 0
            ldblEECs = 0
            With lobjPayPensionFund

                'AE Pension Scheme is Collected and Pay Employee Is AE Enrolled
                If .AEPension = True And gobjGlobalData.CurrentEmployee.ActiveAEPension = True Then
                    lblnAEEnrolled = True
                Else
                    lblnAEEnrolled = False
                End If

                'AE Pension Scheme is Collected and Employee Is AE Enrolled
                'Or
                '(
                '   Main Pension Scheme is Collected
                '    AND
                '   Pay Employee is not AE Enrolled
                ')
                If (.AEPension = True And gobjGlobalData.CurrentEmployee.ActiveAEPension Or .AEPension = False) Then
                    ' And binds tighter than Or, so this is true for every non-AE fund, and for an
                    ' AE fund only when the employee has an active AE pension. The EE contribution
                    ' branches need it. Percentage contributions use the pay's PensionablePay, so
                    ' 5% of 2000 gives 100.
                    lblnAEPensionable = True
                Else
                    lblnAEPensionable = False
                End If

                'Not AE Pension Scheme
                If .MainPension = False And .AEPension = True Then
                    'Net Pay Pension Funds
                    lobjPensionFund = New VELRERIX.clsPensionFunds
                    ' Reads the pension fund definition by its key, but only for AE funds that are
                    ' not the main pension.
                    lblnOK = gobjVELRERIX.TorteTecSelectEntity("PensionFund", CType(.FKPensionFund, Integer), lobjPensionFund)
                    If lblnOK = True Then
                        lblnNetPayArrangement = lobjPensionFund.Item(1).NetPayArrangement
                    End If
                End If

                'Employee Pension Contribution
                If lblnAEEnrolled And .EeAVCPercentage Then
                    'Employee AVC % of Pensionable Pay
                    ldblAVCs = vobjPay.PensionablePay * (.EEPerAVCValue / 100)
                Else
                    'AVC Actual amount
                    If lblnAEEnrolled And .EmpAVCValue > 0 Then
                        'Employer contribution
                        If gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyWeekly Then
                            'Weekly
                            If lfrmMain.CalculationMode = qgCalculationModeEnum.qgCalculationModeLoad And lintNoWksWorked > 1 Then
                                'Load
                                ldblAVCs = .EmpAVCValue / lintNoWksWorked
                            Else
                                'Normal or Unload
                                ldblAVCs = .EmpAVCValue
                            End If
                        ElseIf gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequency2Weekly Then
                            'Two weekly
                            If lfrmMain.CalculationMode = qgCalculationModeEnum.qgCalculationModeLoad And lintNoWksWorked > 2 Then
                                'Load
                                ldblAVCs = .EmpAVCValue / (lintNoWksWorked / 2)
                            Else
                                'Normal or Unload
                                ldblAVCs = .EmpAVCValue
                            End If
                        ElseIf gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequency4Weekly Then
                            'Four weekly
                            If lfrmMain.CalculationMode = qgCalculationModeEnum.qgCalculationModeLoad And lintNoWksWorked > 4 Then
                                'Load
                                ldblAVCs = .EmpAVCValue / (lintNoWksWorked / 4)
                            Else
                                'Normal or Unload
                                ldblAVCs = .EmpAVCValue
                            End If
                        Else
                            'Monthly
                            ldblAVCs = .EmpAVCValue
                        End If
                    End If
                End If

                'Employer contribution percentage
                If .EmployeePercentage And lblnAEPensionable Then
                    'Employee % of Pensionable Pay
                    ldblEECs = vobjPay.PensionablePay * (.EePercent / 100)
                Else
                    'EE Pension Contribution Actual Amount
                    If .MPEE > 0 And lblnAEPensionable Then
                        'Employee contribution
                        If gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyWeekly Then
                            'Weekly
                            If lfrmMain.CalculationMode = qgCalculationModeEnum.qgCalculationModeLoad And lintNoWksWorked > 1 Then
                                'Load
                                ldblEECs = .MPEE / lintNoWksWorked
                            Else
                                'Normal or Unload
                                ldblEECs = .MPEE
                            End If
                        ElseIf gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequency2Weekly Then
                            'Two weekly
                            If lfrmMain.CalculationMode = qgCalculationModeEnum.qgCalculationModeLoad And lintNoWksWorked > 2 Then
                                'Load
                                ldblEECs = .MPEE / (lintNoWksWorked / 2)
                            Else
                                'Normal or Unload
                                ldblEECs = .MPEE
                            End If
                        ElseIf gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequency4Weekly Then
                            'Four weekly
                            If lfrmMain.CalculationMode = qgCalculationModeEnum.qgCalculationModeLoad And lintNoWksWorked > 4 Then
                                'Load
                                ldblEECs = .MPEE / (lintNoWksWorked / 4)
                            Else
                                'Normal or Unload
                                ldblEECs = .MPEE
                            End If
                        Else
                            'Monthly
                            ldblEECs = .MPEE
                        End If
                    End If
                End If

                'Keep Salary Exchange Transactions Separate - deduct from Net Pay but 
                'don't deduct from Gross for TAx & NIC Calculations
                If lobjPayPensionFund.SalaryExchange = True Then
                    ' Place Salary Exchange additions in the correct section of the datagrid
                    ldblSalaryExchange = ldblSalaryExchange + (ldblEECs * -1) + (ldblAVCs * -1)
                    ' Holds the negated running total over the salary exchange funds seen so far.
                    ' EECs of 50 and AVCs of 10 on one fund give -60, and a second such fund adds
                    ' on to that.
                    rdblSalaryExchangeAddition = ldblSalaryExchange
                Else
                    'Deduction Totals - End
                    ldblERCs = ldblERCs + ldblEECs + ldblAVCs
                End If

            End With
        Next lvarPayPensionFund

        ' AEO amounts are summed as recorded, with no frequency or load adjustment.
        For Each lobjAEO In vcolPayAEOs.CollectionObj
            ldblAEOs = ldblAEOs + lobjAEO.Amount
        Next lobjAEO

        ' The salary exchange total is not part of this sum; it reaches the caller only through
        ' rdblSalaryExchangeAddition.
        CalculateDeductionTotals = ldblNonPensionableDeductions + ldblERCs + ldblAEOs

        'UPGRADE_NOTE: Object lfrmMain may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v80/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        lfrmMain = Nothing
        ' Leaving before the label keeps a normal run from falling into the handler.
        Exit Function

CalculateDeductionTotals_Error:

        ' Only errors whose source is this project, in any letter case, are renamed to this
        ' method; errors from other components keep their own source. Err.Raise then passes the
        ' error to the caller with its original number and description.
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modMain.CalculateDeductionTotals"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Populate Pay Object with data from frmMain Pay Object
    ''' </summary>
    ''' <param name="robjPay"></param>
    ''' <returns>Boolean</returns>
    ''' <remarks></remarks>
    Public Function PopulatePayObject(ByRef robjPay As clsPay) As Boolean

        ' Every error is raised again, so True is the only value a caller ever sees returned.
        On Error GoTo PopulatePayObject_Error

        Dim lvarFormCollection As System.Windows.Forms.FormCollection = System.Windows.Forms.Application.OpenForms
        Dim lfrmMain As frmMain = CType(lvarFormCollection.Item("frmMain"), frmMain)
        ' The caller's variable is pointed at a new object, so nothing is written to any pay
        ' object it passed in. If frmMain is not open, the reads below fail into the handler.
        robjPay = New clsPay
        With lfrmMain.Pay
            'Pay Object
            With robjPay
                ' Fields are copied one by one, so a new pay field is carried across only if a
                ' line for it is added here.
                .BasicHrs = lfrmMain.Pay.BasicHrs
                .BasicPay = lfrmMain.Pay.BasicPay
                .BasicRate = lfrmMain.Pay.BasicRate
                .BFGP = lfrmMain.Pay.BFGP

                '.BFHolsTaken - See Below

                .BFTaxGrs = lfrmMain.Pay.BFTaxGrs
                .BFHolsTaken = lfrmMain.Pay.BFHolsTaken
                .BFKTax = lfrmMain.Pay.BFKTax
                .BFNIEarnings = lfrmMain.Pay.BFNIEarnings
                .BFNIGrs = lfrmMain.Pay.BFNIGrs
                .BFRound = lfrmMain.Pay.BFRound
                .BFSLoan = lfrmMain.Pay.BFSLoan
                .BFSMP = lfrmMain.Pay.BFSMP
                .BFSSP = lfrmMain.Pay.BFSSP
                .BFSAP = lfrmMain.Pay.BFSAP
                .BFSPP = lfrmMain.Pay.BFSPP
                .BFTax = lfrmMain.Pay.BFTax
                .BFForeignTax = lfrmMain.Pay.BFForeignTax
                .BFSharedPL = lfrmMain.Pay.BFSharedPL
                .BFWFTC = lfrmMain.Pay.BFWFTC
                .CalculateStudentLoan = lfrmMain.Pay.CalculateStudentLoan
                .CFPeriods = lfrmMain.Pay.CFPeriods
                .CFRound = lfrmMain.Pay.CFRound

                .CFHolsTaken = lfrmMain.Pay.CFHolsTaken
                .CreationDate = lfrmMain.Pay.CreationDate
                .CumulativeTaxBasis = lfrmMain.Pay.CumulativeTaxBasis
                .Director = lfrmMain.Pay.Director
                .DirectorDate = lfrmMain.Pay.DirectorDate
                .ExactNICMethod = lfrmMain.Pay.ExactNICMethod
                .FKDepartment = lfrmMain.Pay.FKDepartment
                .FKDivision = lfrmMain.Pay.FKDivision
                .FKEmployee = lfrmMain.Pay.FKEmployee
                .FKLocation = lfrmMain.Pay.FKLocation
                .FKLUNICode = lfrmMain.Pay.FKLUNICode
                .FKLUPayFrequency = lfrmMain.Pay.FKLUPayFrequency
                .FKLUPaymentMethod = lfrmMain.Pay.FKLUPaymentMethod
                .FKLUTaxYear = lfrmMain.Pay.FKLUTaxYear
                .FKPayBackProcessFirst = lfrmMain.Pay.FKPayBackProcessFirst
                .FKPayBackProcessNext = lfrmMain.Pay.FKPayBackProcessNext
                .FKPayBackProcessPrevious = lfrmMain.Pay.FKPayBackProcessPrevious
                .GrossPay = lfrmMain.Pay.GrossPay
                .GrossToNet = lfrmMain.Pay.GrossToNet
                .HolDays = lfrmMain.Pay.HolDays
                .HolAllowance = lfrmMain.Pay.HolAllowance
                .HolidayHours = lfrmMain.Pay.HolidayHours
                .KTaxUnpaid = lfrmMain.Pay.KTaxUnpaid
                .NetPay = lfrmMain.Pay.NetPay
                .NICars = lfrmMain.Pay.NICars
                .NIEE = lfrmMain.Pay.NIEE
                .NIEeRebate = lfrmMain.Pay.NIEeRebate
                .NIEeRefund = lfrmMain.Pay.NIEeRefund
                .NIER = lfrmMain.Pay.NIER
                .NIErRebate = lfrmMain.Pay.NIErRebate
                .NIErRefund = lfrmMain.Pay.NIErRefund
                .NIRefundNICode = lfrmMain.Pay.NIRefundNICode
                .NITotal = lfrmMain.Pay.NITotal
                .NoWksPay = lfrmMain.Pay.NoWksPay
                .OtherDeductions = lfrmMain.Pay.OtherDeductions
                .P45GP = lfrmMain.Pay.P45GP
                .P45Tax = lfrmMain.Pay.P45Tax
                .PayCF = lfrmMain.Pay.PayCF
                .PayDate = lfrmMain.Pay.PayDate
                .PayForPeriod = lfrmMain.Pay.PayForPeriod
                .PayStatus = lfrmMain.Pay.PayStatus
                .PayWM = lfrmMain.Pay.PayWM
                .PensionablePay = lfrmMain.Pay.PensionablePay
                .PensionDeductions = lfrmMain.Pay.PensionDeductions
                ' PKPay is copied as well, so the new object refers to the same stored pay record
                ' as the form's pay.
                .PKPay = lfrmMain.Pay.PKPay
                .ProRataDaysInPeriod = lfrmMain.Pay.ProRataDaysInPeriod
                .ProRataDaysWorked = lfrmMain.Pay.ProRataDaysWorked
                .QPayMode = lfrmMain.Pay.QPayMode
                .SLoanDedn = lfrmMain.Pay.SLoanDedn
                .SAP = lfrmMain.Pay.SAP
                .SMP = lfrmMain.Pay.SMP
                .SMPReclaim = lfrmMain.Pay.SMPReclaim
                .SPP = lfrmMain.Pay.SPP
                .SSP = lfrmMain.Pay.SSP
                .SSPBasicAdj = lfrmMain.Pay.SSPBasicAdj
                .SSPDays = lfrmMain.Pay.SSPDays
                .SSPStdDays = lfrmMain.Pay.SSPStdDays
                .Tax = lfrmMain.Pay.Tax
                .TaxCode = lfrmMain.Pay.TaxCode
                .TaxCredits = lfrmMain.Pay.TaxCredits
                .TaxGrs = lfrmMain.Pay.TaxGrs
                .TaxWM = lfrmMain.Pay.TaxWM
                .BFTaxableBenefit = lfrmMain.Pay.BFTaxableBenefit
                .TaxableBenefitTP = lfrmMain.Pay.TaxableBenefitTP
            End With
        End With
        PopulatePayObject = True

        Exit Function

PopulatePayObject_Error:

        ' The handler tags and raises errors the same way as the other methods in this module.
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modMain.PopulatePayObject"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Version Responder - Get The current Configuration information 
    ''' </summary>
    ''' <param name="rObjConfiguration"></param>
    ''' <returns>Boolean</returns>
    ''' <remarks></remarks>
    Public Function SelectVersionResponerConfigInfo(ByRef rObjConfiguration As clsConfiguration) As Boolean

        On Error GoTo Err_Handler

        Dim lblnOK As Boolean
        Dim lobjConfigurations As New clsConfigurations

        ' Returns True whether or not the record is found. A failed lookup leaves
        ' rObjConfiguration unchanged.
        SelectVersionResponerConfigInfo = True

        ' The key is read from the object passed in, so PKConfiguration must be set before the
        ' call. Only the two version fields are copied back.
        lblnOK = gobjVELRERIX.TorteTecSelectEntity("Configuration", CType(rObjConfiguration.PKConfiguration, Integer), lobjConfigurations)
        If lblnOK = True Then
            rObjConfiguration.LatestDownloadedVersion = lobjConfigurations.Item(1).LatestDownloadedVersion
            rObjConfiguration.VersionReminder = lobjConfigurations.Item(1).VersionReminder
        End If

        lobjConfigurations = Nothing

        Exit Function

Err_Handler:

        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modMain.SelectVersionResponerConfigurationInfo"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Version Responder - Get The current User information 
    ''' </summary>
    ''' <param name="rObjUser"></param>
    ''' <returns>Boolean</returns>
    ''' <remarks></remarks>
    Public Function SelectVersionResponerUserInfo(ByRef rObjUser As clsUser) As Boolean

        On Error GoTo Err_Handler

        Dim lblnOK As Boolean
        Dim lobjUsers As New clsUsers

        ' Returns True whether or not the user is found. A failed lookup leaves rObjUser
        ' unchanged.
        SelectVersionResponerUserInfo = True

        ' The lookup uses the PKUser already set on rObjUser. Only the bulletin number and the
        ' hide flag are copied back.
        lblnOK = gobjVELRERIX.TorteTecSelectEntity("User", CType(rObjUser.PKUser, Integer), lobjUsers)
        If lblnOK = True Then
            rObjUser.BulletinNumber = lobjUsers.Item(1).BulletinNumber
            rObjUser.HideBulletinMsg = lobjUsers.Item(1).HideBulletinMsg
        End If

        lobjUsers = Nothing

        Exit Function

Err_Handler:

        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modMain.SelectVersionResponerUserInfo"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Marks users as logged off and lowers their login counts. Without a database restore this is
    ''' done for the given user only; after one it is done for every stored user.
    ''' </summary>
    Public Function SaveUserDetails(ByVal vobjUser As clsUser) As Boolean

        On Error GoTo Err_Handler

        Dim lobjUsers As New clsUsers
        Dim lobjUser As VELRERIX.clsUser
        Dim lvarUser As VELRERIX.clsUser

        ' Starts as True and is overwritten by each update. On the restore path it reflects only
        ' the last user's update, and it stays True when no users are returned.
        SaveUserDetails = True

        ' Without a restore, the given user also gets the current company, employee and window
        ' state saved for the next session, as its restore flags allow.
        If gobjGlobalData.DatabaseRestored = False Then
            'This function updates the user record with details about the company
            'and employee being accessed.
            lvarUser = vobjUser
            With lvarUser
                .LoggedOn = False
                ' With the restore flag on but no current company, FKCompany keeps its existing
                ' value. With the flag off, -1 is stored.
                If .RestoreCurrentCompany = True Then
                    If gobjGlobalData.CurrentCompany Is Nothing = False Then
                        .FKCompany = gobjGlobalData.CurrentCompany.PKCompany
                    End If
                Else
                    .FKCompany = -1
                End If
                ' Employee follows the same rule as company: the current key when the flag is on
                ' and an employee is loaded, -1 when the flag is off.
                If .RestoreCurrentEmployee = True Then
                    If gobjGlobalData.CurrentEmployee Is Nothing = False Then
                        .FKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee
                    End If
                Else
                    .FKEmployee = -1
                End If
                ' Window state is stored as 0 for normal, 1 for minimized and 2 for maximized.
                ' Without the flag, MDIWindowState is left as it was.
                If .RestoreWindowState Then
                    Select Case frmMDI.WindowState
                        Case FormWindowState.Normal
                            .MDIWindowState = 0
                        Case FormWindowState.Minimized
                            .MDIWindowState = 1
                        Case FormWindowState.Maximized
                            .MDIWindowState = 2
                    End Select
                End If
            End With
            ' The count is clamped at zero: a count of 3 becomes 2, while a count of 0 would
            ' become -1 and is reset to 0.
            vobjUser.LoginCount = vobjUser.LoginCount - 1
            If vobjUser.LoginCount < 0 Then
                vobjUser.LoginCount = 0
            End If
            lvarUser = Nothing

            ' The result of saving the given user becomes the return value on this path.
            SaveUserDetails = gobjVELRERIX.TorteTecUpdateEntity("User", vobjUser)
        ElseIf gobjGlobalData.DatabaseRestored = True Then
            ' Selects users with no criteria object and no sort order passed.
            If gobjVELRERIX.TorteTecSelectEntities("User", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFieldSelectionEntityFields, lobjUsers, Nothing, VELRERIX.clsQTACBL.TorteTecSortOrderEnum.qgSortOrderNone) = True Then

                'Log off all users
                For Each lobjUser In lobjUsers.CollectionObj
                    With lobjUser
                        ' Each stored user is logged off and its count lowered, clamped at zero as
                        ' on the other path.
                        .LoggedOn = False
                        lobjUser.LoginCount = lobjUser.LoginCount - 1
                        If lobjUser.LoginCount < 0 Then
                            lobjUser.LoginCount = 0
                        End If
                        SaveUserDetails = gobjVELRERIX.TorteTecUpdateEntity("User", lobjUser)
                    End With
                Next


            End If
        End If
        lobjUser = Nothing
        lobjUsers = Nothing

        Exit Function

Err_Handler:

        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modMain.SaveUserDetails"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Writes the shared current variant back through TorteTecUpdateEntity and returns that call's
    ''' result.
    ''' </summary>
    Public Function SaveVariantDetails() As Boolean

        On Error GoTo Err_Handler

        Dim lobjCurrentVariant As VELRERIX.clsVariant
        lobjCurrentVariant = gobjGlobalData.CurrentVariant

        SaveVariantDetails = gobjVELRERIX.TorteTecUpdateEntity("Variant", lobjCurrentVariant)

        Exit Function

Err_Handler:

        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modMain.SaveUserDetails"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function


    ''' <summary>
    ''' Starts the data migration executable for the current application variant and tax year, and
    ''' leaves this application open.
    ''' </summary>
    Public Function DataConversionMigration() As Boolean

        On Error GoTo DataConversionMigration_Error

        Dim lstrLocation As String
        ' The version suffix is characters 3 and 4 of TaxYear followed by its last two characters.
        ' An eight-character value ABCDEFGH gives CDGH, and the executable name is AppVariant,
        ' then DataMigration, then CDGH, then .exe.
        Dim lstrVersion As String = Mid(gobjGlobalData.TaxYear, 3, 2) & Microsoft.VisualBasic.Right(gobjGlobalData.TaxYear, 2)
        'Locate the file to run
        If Dir(My.Application.Info.DirectoryPath & "\" & gobjGlobalData.AppVariant & "DataMigration" & lstrVersion & ".exe", FileAttribute.Normal) = "" Then
            ' Dir returns an empty string when the file is missing from the application folder, so
            ' the user is asked to choose a folder.
            Dim frmSelFolder As New frmSelectFolder()
            ' FileName is set on the shared global object before the dialog opens. The file name
            ' controls are disabled so the name can't be edited.
            gobjGlobalData.FileName = gobjGlobalData.AppVariant & "DataMigration" & lstrVersion & ".exe"
            frmSelFolder.txtFileName.Enabled = False
            frmSelFolder.lblFileName.Enabled = False
            With frmSelFolder
                .Text = "Select Location of " & gobjGlobalData.AppVariant & "DataMigration" & lstrVersion & ".exe"
                .ShowDialog()
            End With
            frmSelFolder.Dispose()
            'UPGRADE_NOTE: Object frmSelFolder may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v80/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
            frmSelFolder = Nothing
            'Check whether the file is here
            If Dir(gobjGlobalData.FilePath & "\" & gobjGlobalData.AppVariant & "DataMigration" & lstrVersion & ".exe", FileAttribute.Normal) = "" Then
                'Display a warning message and exit the function
                Dim lstrMessage As String = gobjGlobalData.AppVariant & "DataMigration" & lstrVersion & ".exe has not been found at the selected location."
                ' Exiting here starts nothing.
                DisplayWarningMessage(lstrMessage)
                Exit Function
            Else
                ' The folder the dialog leaves in gobjGlobalData.FilePath is used from here on.
                lstrLocation = gobjGlobalData.FilePath
            End If
        Else
            lstrLocation = My.Application.Info.DirectoryPath
        End If

        Dim lProcess As System.Diagnostics.Process
        ' Existence is checked again with File.Exists before starting; a missing file gives the
        ' same could-not-be-run warning as a failed start.
        If System.IO.File.Exists((lstrLocation & "\" & gobjGlobalData.AppVariant & "DataMigration" & lstrVersion & ".exe")) Then
            lProcess = New System.Diagnostics.Process
            ' Start does not wait for the executable to finish; Responding is checked right after
            ' launch.
            lProcess = System.Diagnostics.Process.Start(lstrLocation & "\" & gobjGlobalData.AppVariant & "DataMigration" & lstrVersion & ".exe")
            If lProcess.Responding = False Then
                Dim lstrMessage As String = gobjGlobalData.AppVariant & "DataMigration" & lstrVersion & ".exe could not be run"
                DisplayWarningMessage(lstrMessage)
            End If
            ' Dispose releases this side's handle on the process; the started executable keeps
            ' running.
            lProcess.Dispose()
        Else
            Dim lstrMessage As String = gobjGlobalData.AppVariant & "DataMigration" & lstrVersion & ".exe could not be run"
            DisplayWarningMessage(lstrMessage)
        End If


        Exit Function

DataConversionMigration_Error:

        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modMain.DataConversionMigration"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Starts the payroll migration executable from the application folder or a chosen folder, and
    ''' closes the main MDI window once it is running.
    ''' </summary>
    Public Function MigrateMYOBPayroll() As Boolean

        On Error GoTo MigrateMYOBPayroll_Error

        Dim lstrLocation As String
        Dim lstrVersion As String = Mid(gobjGlobalData.TaxYear, 3, 2) & Microsoft.VisualBasic.Right(gobjGlobalData.TaxYear, 2)
        'Locate the file to run
        If Dir(My.Application.Info.DirectoryPath & "\" & "MYOBPayrollMigration.exe", FileAttribute.Normal) = "" Then
            ' Same lookup as DataConversionMigration, but with a fixed file name that does not
            ' depend on the variant or tax year.
            Dim frmSelFolder As New frmSelectFolder()
            gobjGlobalData.FileName = "MYOBPayrollMigration.exe"
            frmSelFolder.txtFileName.Enabled = False
            frmSelFolder.lblFileName.Enabled = False
            With frmSelFolder
                .Text = "Select Location of the MYOBPayrollMigration.exe"
                .ShowDialog()
            End With
            frmSelFolder.Dispose()
            'UPGRADE_NOTE: Object frmSelFolder may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v80/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
            frmSelFolder = Nothing
            'Check whether the file is here
            If Dir(gobjGlobalData.FilePath & "\" & "MYOBPayrollMigration.exe", FileAttribute.Normal) = "" Then
                'Display a warning message and exit the function
                Dim lstrMessage As String = "MYOBPayrollMigration.exe has not been found at the selected location."
                DisplayWarningMessage(lstrMessage)
                ' Leaving here skips the SkipBackup reset at the end.
                Exit Function
            Else
                lstrLocation = gobjGlobalData.FilePath
            End If
        Else
            lstrLocation = My.Application.Info.DirectoryPath
        End If

        Dim lProcess As System.Diagnostics.Process
        If System.IO.File.Exists((lstrLocation & "\" & "MYOBPayrollMigration.exe")) Then
            lProcess = New System.Diagnostics.Process
            lProcess = System.Diagnostics.Process.Start(lstrLocation & "\" & "MYOBPayrollMigration.exe")
            If lProcess.Responding = False Then
                Dim lstrMessage As String = "MYOBPayrollMigration.exe could not be run"
                DisplayWarningMessage(lstrMessage)
            Else
                ' frmMDI is closed only when Responding reports True; otherwise the application
                ' stays open after the warning.
                frmMDI.Close()
            End If
        Else
            Dim lstrMessage As String = "MYOBPayrollMigration.exe could not be run"
            DisplayWarningMessage(lstrMessage)
        End If
        ' SkipBackup is reset on every path except the early exit when the chosen folder lacks the
        ' file.
        gobjGlobalData.SkipBackup = False

        Exit Function

MigrateMYOBPayroll_Error:

        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modMain.MigrateMYOBPayroll"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Starts the year-end executable from the application folder or a chosen folder, and closes
    ''' the main MDI window once it is running.
    ''' </summary>
    Public Function MigrateMYOBAccountingPlus() As Boolean

        On Error GoTo MigrateMYOBAccountingPlus_Error

        Dim lstrLocation As String
        Dim lstrVersion As String = Mid(gobjGlobalData.TaxYear, 3, 2) & Microsoft.VisualBasic.Right(gobjGlobalData.TaxYear, 2)
        'Locate the file to run
        If Dir(My.Application.Info.DirectoryPath & "\" & "AccountingPlusYearEnd.exe", FileAttribute.Normal) = "" Then
            ' Same folder lookup and dialog as the other launchers, with this executable's fixed
            ' name.
            Dim frmSelFolder As New frmSelectFolder()
            gobjGlobalData.FileName = "AccountingPlusYearEnd.exe"
            frmSelFolder.txtFileName.Enabled = False
            frmSelFolder.lblFileName.Enabled = False
            With frmSelFolder
                .Text = "Select Location of the AccountingPlusYearEnd.exe"
                .ShowDialog()
            End With
            frmSelFolder.Dispose()
            'UPGRADE_NOTE: Object frmSelFolder may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v80/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
            frmSelFolder = Nothing
            'Check whether the file is here
            If Dir(gobjGlobalData.FilePath & "\" & "AccountingPlusYearEnd.exe", FileAttribute.Normal) = "" Then
                'Display a warning message and exit the function
                Dim lstrMessage As String = "AccountingPlusYearEnd.exe has not been found at the selected location."
                DisplayWarningMessage(lstrMessage)
                ' Leaving here skips the SkipBackup reset below.
                Exit Function
            Else
                lstrLocation = gobjGlobalData.FilePath
            End If
        Else
            lstrLocation = My.Application.Info.DirectoryPath
        End If

        Dim lProcess As System.Diagnostics.Process
        If System.IO.File.Exists((lstrLocation & "\" & "AccountingPlusYearEnd.exe")) Then
            lProcess = New System.Diagnostics.Process
            lProcess = System.Diagnostics.Process.Start(lstrLocation & "\" & "AccountingPlusYearEnd.exe")
            If lProcess.Responding = False Then
                Dim lstrMessage As String = "AccountingPlusYearEnd.exe could not be run"
                DisplayWarningMessage(lstrMessage)
            Else
                ' frmMDI is closed only after a start that reports Responding.
                frmMDI.Close()
            End If
        Else
            Dim lstrMessage As String = "AccountingPlusYearEnd.exe could not be run"
            DisplayWarningMessage(lstrMessage)
        End If
        ' SkipBackup is reset after a start and after either warning, but not after the early exit
        ' above.
        gobjGlobalData.SkipBackup = False

        Exit Function

MigrateMYOBAccountingPlus_Error:

        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modMain.MigrateMYOBAccountingPlus"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function


End Module
