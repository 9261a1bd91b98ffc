' Writes auto-enrolment history for the current employee and saves a pay's addition and deduction
' rows through gobjVELRERIX. SetDateAutoEnrolHistory decides which history activities to record
' for a pay reference period. Four lookup functions each load every AutoEnrolHistory row for an
' employee by foreign key and scan the activity types to answer a yes/no question.
' SetAutoEnrolEmployeeDates and SaveDeductions set the caller's ByRef commit flag to False when an
' insert or update fails and never set it back to True, so the caller decides whether to commit.
' SetDateAutoEnrolHistory passes the same flag on to SetAutoEnrolHistory.
Option Strict Off
Option Explicit On

Imports VELRERIX

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when one of the inner branches has written history rows. If the employee
    ''' is not eligible this period, or has a leave date before the current period end, nothing is
    ''' written and the result is False. All date comparisons go through CDate2Julian rather than
    ''' comparing Date values directly.
    ''' </summary>
    Public Function SetDateAutoEnrolHistory(ByRef rblnCommitTransaction As Boolean, ByVal vdtmPayReferenceStartDate As Date, ByVal vdtmPayReferenceEndDate As Date) As Boolean
        Dim lblnDone As Boolean
        ' #1/1/1900# acts as the "no date" value here, matching the LeaveDate test below.
        Dim ldtmPostponeDate As Date = #1/1/1900#
        ' Never reassigned, so every assessed-as-worker and age-22 record gets #1/1/1900# as its
        ' last argument.
        Dim ldtmAssesmentDate As Date = #1/1/1900#
        Dim ldtmReturnDateThisPeriod As Date
        Dim ldtemReturnDateNextPeriod As Date
        Dim ldtmJob22Birthday As Date

        On Error GoTo ErrHandler

        ' History is written only when EJThisPeriod is set and either the worker postponement date
        ' falls on or before the reference period end or the employee has no postponement.
        If EJThisPeriod And (CDate2Julian(gobjGlobalData.CurrentEmployee.WorkerPostponeDate) <= CDate2Julian(vdtmPayReferenceEndDate) Or gobjGlobalData.CurrentEmployee.NoPostponement) Then
            'If Postponement is in this period then inset dated into auto enrol history.
            'If the postponement happened in a previous period then insert assessment date into auto enrol history
            If CDate2Julian(mdtmCurrentPeriodEndDate) <= CDate2Julian(gobjGlobalData.CurrentEmployee.LeaveDate) Or gobjGlobalData.CurrentEmployee.LeaveDate = #1/1/1900# Then
                ' Opt-in assessment date inside the reference period: record the auto-enrolment at
                ' the period start, passing OptInEnrolment, then decide between an age-22 record
                ' and an assessed-as-worker record.
                If CDate2Julian(gobjGlobalData.CurrentEmployee.AssessAfterOptIn) >= CDate2Julian(vdtmPayReferenceStartDate) And CDate2Julian(gobjGlobalData.CurrentEmployee.AssessAfterOptIn) <= CDate2Julian(vdtmPayReferenceEndDate) Then
                    lblnDone = True
                    ldtmPostponeDate = vdtmPayReferenceStartDate

                    SetAutoEnrolHistory(rblnCommitTransaction, vdtmPayReferenceStartDate, GalneRen.AutoEnrolment.Enums.Activities.EmployeeAutoEnrolled, mObjPay.PKPay, gobjGlobalData.CurrentEmployee.OptInEnrolment)

                    ' The two return-date variables passed here become the bounds of the age-22
                    ' test that follows.
                    ReturnDatesPrePostPonement(vdtmPayReferenceStartDate, vdtmPayReferenceEndDate, mObjPay.FKLUPayFrequency, ldtemReturnDateNextPeriod, ldtmReturnDateThisPeriod)

                    ' The 22nd birthday must be no later than the "this period" date and no
                    ' earlier than the "next period" date for the age-22 activity to be written in
                    ' place of the assessed-as-worker activity.
                    If CDate2Julian(DateAdd(DateInterval.Year, 22, gobjGlobalData.CurrentEmployee.DOB)) <= CDate2Julian(ldtmReturnDateThisPeriod) And CDate2Julian(DateAdd(DateInterval.Year, 22, gobjGlobalData.CurrentEmployee.DOB)) >= CDate2Julian(ldtemReturnDateNextPeriod) Then
                        ' Takes the 22nd birthday itself, e.g. DOB 15/03/2002 gives 15/03/2024. DateAdd
                        ' turns a 29 February birthday into 28 February in a non-leap year.
                        ldtmJob22Birthday = DateAdd(DateInterval.Year, 22, gobjGlobalData.CurrentEmployee.DOB.Date)
                        SetAutoEnrolHistory(rblnCommitTransaction, ldtmJob22Birthday, GalneRen.AutoEnrolment.Enums.Activities.EmployeeAutoEnrolledAge22, mObjPay.PKPay, ldtmAssesmentDate)
                    Else
                        ' When the 22nd birthday falls outside that window, the worker assessment
                        ' is dated at the reference period start.
                        SetAutoEnrolHistory(rblnCommitTransaction, vdtmPayReferenceStartDate, GalneRen.AutoEnrolment.Enums.Activities.EmployeeAssessedAsWorker, mObjPay.PKPay, ldtmAssesmentDate)
                    End If
                Else
                    'assesment date is not in the future - store 22 birthday
                    ReturnDatesPrePostPonement(vdtmPayReferenceStartDate, vdtmPayReferenceEndDate, mObjPay.FKLUPayFrequency, ldtemReturnDateNextPeriod, ldtmReturnDateThisPeriod)

                    ' This branch checks the 22nd birthday against the pay reference period
                    ' itself. For example, with a period of 01/03/2024 to 31/03/2024 and a DOB of
                    ' 15/03/2002, the birthday falls inside, so the age-22 record is dated
                    ' 15/03/2024.
                    If CDate2Julian(DateAdd(DateInterval.Year, 22, gobjGlobalData.CurrentEmployee.DOB)) <= CDate2Julian(vdtmPayReferenceEndDate) And CDate2Julian(DateAdd(DateInterval.Year, 22, gobjGlobalData.CurrentEmployee.DOB)) >= CDate2Julian(vdtmPayReferenceStartDate) Then
                        ldtmJob22Birthday = DateAdd(DateInterval.Year, 22, gobjGlobalData.CurrentEmployee.DOB.Date)
                        SetAutoEnrolHistory(rblnCommitTransaction, ldtmJob22Birthday, GalneRen.AutoEnrolment.Enums.Activities.EmployeeAutoEnrolledAge22, mObjPay.PKPay, ldtmAssesmentDate)
                        lblnDone = True
                    Else
                        ' No 22nd birthday in the period, so the assessment is recorded at the
                        ' period start.
                        SetAutoEnrolHistory(rblnCommitTransaction, vdtmPayReferenceStartDate, GalneRen.AutoEnrolment.Enums.Activities.EmployeeAssessedAsWorker, mObjPay.PKPay, ldtmAssesmentDate)
                        lblnDone = True
                    End If

                End If
            End If
        End If

        ' Return is needed so that a normal exit does not fall through into the error handler.
        Return lblnDone

' If the error source is still the project name, it is replaced with the method name before the
' error is re-raised with the same number and description, so callers can see where it started.
ErrHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.SetDateAutoEnrolHistory"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' The result comes from the last relevant row in collection order. A PensionContributionsEnded
    ''' row sets True and a later EmployeeAutoEnrolled row sets it back to False. With no rows, or
    ''' no matching types, the result stays False.
    ''' </summary>
    Public Function HasPensionBeenEnded(ByVal vlngEmployePK As Long) As Boolean
        Dim lcolAutoEnrolHistorys As clsAutoEnrolHistorys
        Dim lobjAutoEnrolHistory As clsAutoEnrolHistory

        On Error GoTo ErrHandler

        lcolAutoEnrolHistorys = New clsAutoEnrolHistorys

        ' The select fills lcolAutoEnrolHistorys with every history row whose Employee foreign key
        ' equals the given PK. A False return leaves the function result at its default of False.
        If gobjVELRERIX.TorteTecSelectEntityByFK("AutoEnrolHistory", "Employee", vlngEmployePK, lcolAutoEnrolHistorys) Then

            With lcolAutoEnrolHistorys
                For Each lobjAutoEnrolHistory In .CollectionObj
                    Select Case lobjAutoEnrolHistory.AutoEnrolType
                        Case GalneRen.AutoEnrolment.Enums.Activities.PensionContributionsEnded
                            HasPensionBeenEnded = True
                        Case GalneRen.AutoEnrolment.Enums.Activities.EmployeeAutoEnrolled
                            HasPensionBeenEnded = False
                    End Select
                Next
            End With
        End If

        Exit Function
ErrHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.HasPensionBeenEnded"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Returns True as soon as any history row for the employee is a PostponementApplied activity,
    ''' whatever its position or date.
    ''' </summary>
    Public Function JobHolderHasBeenPostponened(ByVal vlngEmployePK As Long) As Boolean
        Dim lcolAutoEnrolHistorys As clsAutoEnrolHistorys
        Dim lobjAutoEnrolHistory As clsAutoEnrolHistory

        On Error GoTo ErrHandler

        lcolAutoEnrolHistorys = New clsAutoEnrolHistorys

        If gobjVELRERIX.TorteTecSelectEntityByFK("AutoEnrolHistory", "Employee", vlngEmployePK, lcolAutoEnrolHistorys) Then

            With lcolAutoEnrolHistorys
                For Each lobjAutoEnrolHistory In .CollectionObj
                    Select Case lobjAutoEnrolHistory.AutoEnrolType
                        Case GalneRen.AutoEnrolment.Enums.Activities.PostponementApplied
                            JobHolderHasBeenPostponened = True
                            ' One match is enough, so the scan stops early.
                            Exit For
                    End Select
                Next
            End With
        End If

        Exit Function
ErrHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.JobHolderHasBeenPostponened"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Finds the first EmployeeOptedOutofAutoEnrolment row and returns its TypeDate through the
    ''' ByRef argument. When none is found, that argument is left exactly as the caller passed it.
    ''' </summary>
    Public Function PensionHasBeenOptedOut(ByVal vlngEmployePK As Long, ByRef rdtmDateOPtedOut As Date) As Boolean
        Dim lcolAutoEnrolHistorys As clsAutoEnrolHistorys
        Dim lobjAutoEnrolHistory As clsAutoEnrolHistory

        On Error GoTo ErrHandler

        lcolAutoEnrolHistorys = New clsAutoEnrolHistorys

        If gobjVELRERIX.TorteTecSelectEntityByFK("AutoEnrolHistory", "Employee", vlngEmployePK, lcolAutoEnrolHistorys) Then

            With lcolAutoEnrolHistorys
                For Each lobjAutoEnrolHistory In .CollectionObj
                    Select Case lobjAutoEnrolHistory.AutoEnrolType
                        Case GalneRen.AutoEnrolment.Enums.Activities.EmployeeOptedOutofAutoEnrolment
                            ' The date is set before the early exit so that it always belongs to
                            ' the row that made the result True.
                            rdtmDateOPtedOut = lobjAutoEnrolHistory.TypeDate
                            PensionHasBeenOptedOut = True
                            Exit For
                    End Select
                Next
            End With
        End If

        Exit Function
ErrHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.PensionHasBeenOptedOut"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Returns True on the first row showing that the employee has been assessed, enrolled at 22,
    ''' auto-enrolled, contractually enrolled or moved into a DB transitional period.
    ''' </summary>
    Public Function EmployeHasBeenEnroled(ByVal vlngEmployePK As Long) As Boolean
        Dim lcolAutoEnrolHistorys As clsAutoEnrolHistorys
        Dim lobjAutoEnrolHistory As clsAutoEnrolHistory

        On Error GoTo ErrHandler

        lcolAutoEnrolHistorys = New clsAutoEnrolHistorys

        If gobjVELRERIX.TorteTecSelectEntityByFK("AutoEnrolHistory", "Employee", vlngEmployePK, lcolAutoEnrolHistorys) Then

            With lcolAutoEnrolHistorys
                For Each lobjAutoEnrolHistory In .CollectionObj
                    ' And binds tighter than Or, so the QualTransferToAE flag on the current
                    ' global employee limits only the DBTransitionalPeriodApplied case. The other
                    ' four activity types match on their own.
                    If lobjAutoEnrolHistory.AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.EmployeeAssessedAsWorker Or _
                        lobjAutoEnrolHistory.AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.EmployeeAutoEnrolledAge22 Or _
                        lobjAutoEnrolHistory.AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.EmployeeAutoEnrolled Or _
                        lobjAutoEnrolHistory.AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.EmployeeContractuallyEnrolled Or _
                        lobjAutoEnrolHistory.AutoEnrolType = GalneRen.AutoEnrolment.Enums.Activities.DBTransitionalPeriodApplied And gobjGlobalData.CurrentEmployee.QualTransferToAE Then
                        EmployeHasBeenEnroled = True
                        Exit For
                    End If
                Next
            End With
        End If

        Exit Function
ErrHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.EmployeHasBeenEnroled"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' For each of the form's employee pension fund records, loads the referenced PensionFund. If
    ''' the first fund returned is marked DefaultAEPension, the employee pension fund record is
    ''' inserted.
    ''' </summary>
    Public Function SetAutoEnrolEmployeeDates(ByRef rblnCommitTransaction As Boolean, ByVal vdtmPayReferenceStartDate As Date, ByVal vdtmPayReferenceEndDate As Date) As Boolean
        Dim lobjPensionFunds As clsPensionFunds
        ' Declared as Object, so FKPensionFund is resolved by late binding under Option Strict
        ' Off.
        Dim lobjPensionFund As Object

        On Error GoTo ErrHandler

        For Each lobjPensionFund In mcolEmployeePensionFunds.CollectionObj
            ' A fresh collection per fund keeps a result from the previous fund from being read
            ' for the current one.
            lobjPensionFunds = New clsPensionFunds
            If gobjVELRERIX.TorteTecSelectEntity("PensionFund", lobjPensionFund.FKPensionFund, lobjPensionFunds) Then
                ' Only the first item of the select result is checked.
                If lobjPensionFunds.Item(1).DefaultAEPension Then
                    'insert employee pension fund
                    If Not gobjVELRERIX.TorteTecInsertEntity("EmployeePensionFund", lobjPensionFund) Then
                        rblnCommitTransaction = False 'If insert not sucessful set transaction to false
                    End If
                End If
            End If
        Next

        Exit Function
ErrHandler:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.SetAutoEnrolEmployeeDates"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Stamps each pay addition/deduction with the pay PK and inserts it. Rows matching an employee
    ''' addition/deduction by FKAdditionDeduction may first have their loan figures and amount
    ''' adjusted. Amounts are passed through FormatString with the currency format and back through
    ''' CDbl, so they are held at that format's precision.
    ''' </summary>
    Public Function SaveDeductions(ByRef rcolPayDeductions As clsPayAdditionDeductions, _
                                   ByRef rcolEmployeeDeductions As clsEmployeeAdditionDeductions, _
                                   ByVal vlngPayPK As Integer, _
                                   ByRef rblnCommitTransaction As Boolean) As Boolean

        Dim lobjPayAdditionDeduction As clsPayAdditionDeduction
        Dim lobjEmployeeAdditionDeduction As clsEmployeeAdditionDeduction
        Dim lblnFound As Boolean
        Dim llngEmployeeAdditionDeductionPK As Integer
        Dim ldblOutstandingBalance As Double
        Dim lblnLoanComplete As Boolean
        Dim ldblStartingLoanBalance As Double

        On Error GoTo ErrHandler
        'For each PayDeduction Add a record into the database 
        If rcolPayDeductions.Count > 0 Then

            For Each lobjPayAdditionDeduction In rcolPayDeductions.CollectionObj
                ' Both flags are reset for each pay row so that a match or loan change on one row
                ' does not carry over to the next.
                lblnFound = False

                lobjPayAdditionDeduction.FKPay = vlngPayPK
                lblnLoanComplete = False
                'IF record to be inserted is for deduction with loan, then retrive the
                'outstanding balance from the corresponding EmployeeAdditionDeduction record for updating
                'and adjust the deduction amount in the Pay details screen if it exceeds
                'the outstanding balance
                If rcolEmployeeDeductions.Count > 0 Then
                    For Each lobjEmployeeAdditionDeduction In rcolEmployeeDeductions.CollectionObj
                        If rcolEmployeeDeductions.Count > 0 And lobjEmployeeAdditionDeduction.FKAdditionDeduction = lobjPayAdditionDeduction.FKAdditionDeduction Then

                            lblnFound = True

                            ' Loan handling applies only when the employee record carries a
                            ' positive LoanAmount. Otherwise the matched row is inserted as it is.
                            If lobjEmployeeAdditionDeduction.LoanAmount > 0 Then
                                'calculate the balance amount so that it can be
                                'used when updating the employeeAddtionDeduction record
                                'in the database
                                If lobjPayAdditionDeduction.BFLoanDeduction <> lobjEmployeeAdditionDeduction.LoanAmount Then
                                    'loan balance has changed
                                    lblnLoanComplete = True
                                    'adjust the loan balance
                                    llngEmployeeAdditionDeductionPK = lobjEmployeeAdditionDeduction.PKEmployeeAdditionDeduction
                                    'calculate balance left over after PayAdditionDeduction has been inserted
                                    ldblOutstandingBalance = CDbl(FormatString(lobjPayAdditionDeduction.Amount, mstr_CURRENCY_FORMAT))

                                    ' First time through for this loan, the brought-forward
                                    ' balance is seeded from the loan. For example, a LoanAmount
                                    ' of 500 with an Amount of 50 gives BFLoanAmount 500 and a
                                    ' starting balance of 450.
                                    If lobjPayAdditionDeduction.BFLoanAmount = 0 And lobjPayAdditionDeduction.BFLoanDeduction = 0 Then
                                        lobjPayAdditionDeduction.BFLoanAmount = CDbl(FormatString(lobjEmployeeAdditionDeduction.LoanAmount, mstr_CURRENCY_FORMAT))
                                    End If

                                    ldblStartingLoanBalance = CDbl(FormatString(lobjPayAdditionDeduction.BFLoanAmount - ldblOutstandingBalance, mstr_CURRENCY_FORMAT))

                                    'If Net Pay calculation creates a negative balance, it is because the base pay has changed so reset
                                    'the balance brought forward amounts to the loan value and the original pay deduction amount
                                    If ldblStartingLoanBalance < 0 Then
                                        ldblOutstandingBalance = CDbl(FormatString(lobjPayAdditionDeduction.BFLoanAmount, mstr_CURRENCY_FORMAT))
                                    End If

                                    ' HasBeenCalculated picks the path. Before calculation, the
                                    ' amount is replaced only when the employee's last pay status
                                    ' is not Opened, Closed or Superseded.
                                    If Not HasBeenCalculated Then
                                        'This indicates the first time so the pay deduction amount will show.
                                        'If there is a new pay balance then reflect the difference in the loan amount
                                        If gobjGlobalData.CurrentEmployee.LastPayStatus <> modEnums.qgPayStatus.qgPayStatusOpened And _
                                            gobjGlobalData.CurrentEmployee.LastPayStatus <> modEnums.qgPayStatus.qgPayStatusClosed And _
                                            gobjGlobalData.CurrentEmployee.LastPayStatus <> modEnums.qgPayStatus.qgPayStatusSuperseded Then

                                            lobjPayAdditionDeduction.Amount = CDbl(FormatString(ldblOutstandingBalance, mstr_CURRENCY_FORMAT))
                                        End If

                                    Else
                                        ' After calculation the figures roll forward. Continuing
                                        ' the example, BFLoanDeduction goes from 0 to 50,
                                        ' BFLoanAmount becomes 500 - 50 = 450, and Amount stays
                                        ' 50.
                                        lobjPayAdditionDeduction.BFLoanDeduction = CDbl(FormatString(lobjPayAdditionDeduction.BFLoanDeduction + ldblOutstandingBalance, mstr_CURRENCY_FORMAT))
                                        lobjPayAdditionDeduction.BFLoanAmount = CDbl(FormatString(lobjEmployeeAdditionDeduction.LoanAmount - lobjPayAdditionDeduction.BFLoanDeduction, mstr_CURRENCY_FORMAT))
                                        lobjPayAdditionDeduction.Amount = CDbl(FormatString(ldblOutstandingBalance, mstr_CURRENCY_FORMAT))
                                    End If

                                Else
                                    'loan not changed
                                    lobjPayAdditionDeduction.Amount = 0
                                End If
                            End If

                            ' The matched row is inserted whether or not the loan branch changed
                            ' it.
                            If Not gobjVELRERIX.TorteTecInsertEntity("PayAdditionDeduction", lobjPayAdditionDeduction) Then
                                rblnCommitTransaction = False 'If insert not sucessful set transaction to false
                            End If

                            'update employee addition/deduction record
                            If lblnLoanComplete Then    'if loan has been changed
                                ' The employee record is updated with the outstanding balance only
                                ' for a changed loan on a calculated pay, and only after the pay
                                ' row insert has been attempted.
                                If HasBeenCalculated Then
                                    If Not UpdateEmployeeDeduction(ldblOutstandingBalance, lobjEmployeeAdditionDeduction) Then
                                        rblnCommitTransaction = False 'If update not sucessful set transaction to false
                                    End If
                                End If
                            End If
                        End If
                    Next
                    'insert additions/deductions with associated loans that have not had any amount withheld
                    If Not lblnFound Then
                        ' A pay row with no matching employee record is inserted with its figures
                        ' untouched.
                        If Not gobjVELRERIX.TorteTecInsertEntity("PayAdditionDeduction", lobjPayAdditionDeduction) Then
                            rblnCommitTransaction = False
                        End If
                    End If
                Else    'just insert addition deduction
                    If Not gobjVELRERIX.TorteTecInsertEntity("PayAdditionDeduction", lobjPayAdditionDeduction) Then
                        rblnCommitTransaction = False 'If insert not sucessful set transaction to false
                    End If
                End If
            Next
        End If

        ' The loop variables are released before the normal exit.
        lobjPayAdditionDeduction = Nothing
        lobjEmployeeAdditionDeduction = Nothing

        Exit Function
ErrHandler:
        With Err()
            ' As in the other methods, only a source still set to the project name is relabelled
            ' before the re-raise.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.SaveDeductions"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

End Class
