' Switches the form to a chosen client-code company, keeps the company display in step with the
' employee a search lands on, and locks or unlocks the current employee's record. It also copies
' the employee's calendar absences, holidays and statutory leave records that touch the current
' pay period into this run's pay data. It then works out employer pension contributions during
' statutory leave. Every routine reads and writes the shared gobjGlobalData current company, user
' and employee, along with form fields such as mcolClientCodeCompanies, the mcolPay* collections
' and the current period start and end dates. Most routines re-raise errors tagged with their own
' name, but the pension routine shows the error and carries on.
Option Strict Off
Option Explicit On

Imports ADODB
Imports VELRERIX

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Makes the company at vlngCompanyIndex in mcolClientCodeCompanies current. CurrentCompany is
	''' set first because the permission lookup, the colour choice and SetCostings further down all
	''' read it.
	''' </summary>
	Private Function SetClientCodeCompany(ByVal vlngCompanyIndex As Integer) As Boolean

		On Error GoTo ErrLabel

        gobjGlobalData.CurrentCompany = mcolClientCodeCompanies.Item(vlngCompanyIndex)

        PopulateTreeView(mcolClientCodeCompanies.Item(vlngCompanyIndex).CompanyName)

        gobjGlobalData.CurrentUser.FKCurrentSection = mcolClientCodeCompanies.Item(vlngCompanyIndex).FKSection

        ' The client number appears only when it is non-empty and the configuration has
        ' ClientCodeSet. Otherwise bureau or specialist users see the name in the combo and
        ' everyone else sees it in the text box. VB `And` evaluates both sides.
        If Len(mcolClientCodeCompanies.Item(vlngCompanyIndex).ClientNumber) > 0 And gobjGlobalData.CurrentConfiguration.ClientCodeSet Then
            txtCompany.Text = mcolClientCodeCompanies.Item(vlngCompanyIndex).ClientNumber
        Else
            If gobjGlobalData.Bureau = True Or gobjGlobalData.Specialist Then
                cboCompany.Text = mcolClientCodeCompanies.Item(vlngCompanyIndex).CompanyName
                ' Make sure that the combo box has updated before Address is re-read
                System.Windows.Forms.Application.DoEvents()

                ' A new Recordset is created for this call and handed to
                ' PopulateCompanyComboFaster along with the combo.
                Dim prs As Recordset
                prs = New Recordset
                PopulateCompanyComboFaster(cboCompany, prs)
            Else
                txtCompany.Text = mcolClientCodeCompanies.Item(vlngCompanyIndex).CompanyName
            End If
        End If

        'Set user permissions to be Calculate or ReadOnly for this company
        Dim lstrErrString As String
        Dim lcolUserCompanys As clsUserCompanys = New clsUserCompanys()
        Dim lobjUserCompany As clsUserCompany
        Dim lblnOK As Boolean

		' Loads every user-company link for the new company and takes the first one whose FKUser
		' is the current user. If none matches, CurrentUserCompany keeps its previous value and
		' EnableMenu is not called.
		lblnOK = gobjVELRERIX.TorteTecSelectUserCompanysForCompany(gobjGlobalData.CurrentCompany.PKCompany, lcolUserCompanys)
		For	Each lobjUserCompany In lcolUserCompanys.CollectionObj
			If lobjUserCompany.FKUser = gobjGlobalData.CurrentUser.PKUser Then
				gobjGlobalData.CurrentUserCompany = lobjUserCompany
                frmMDI.EnableMenu()
                Exit For
			End If
        Next

        ' Pay frequency is looked up from the current employee's key, not from the company. It is
        ' stored on the global data before the combo is positioned from it.
        Dim lgobjGlobalData As clsGlobalData = gobjGlobalData
        Dim lintPKEmployee As Integer = gobjGlobalData.CurrentEmployee.PKEmployee
        Dim lstrError As String = ""
        lgobjGlobalData.PayFrequency = ReturnPayFrequency(lintPKEmployee, lstrError)

        ' Selects the combo entry whose item data equals the stored pay frequency.
        frmMDI.cboPayFrequency.SelectedIndex = GetListIndexFromItemDataCbo(frmMDI.cboPayFrequency, gobjGlobalData.PayFrequency)

        ' Reset_Renamed runs only outside QPay mode.
        If gobjGlobalData.CurrentUser.QPayMode = False Then
			Reset_Renamed()
		End If

		Me.Text = "Payroll Processing - " & mstrCompanyName

        ' Unaccepted pay periods in QPay mode take precedence over a parallel run when choosing
        ' the combo colour. Otherwise the default window colour is restored, so a colour from the
        ' previously selected company does not linger.
        If gobjGlobalData.CurrentCompany.PayPeriodsAccepted = False And gobjGlobalData.CurrentUser.QPayMode = True Then
			cboCompany.BackColor = System.Drawing.ColorTranslator.FromOle(&HFF)
        ElseIf gobjGlobalData.CurrentCompany.ParallelRun = True Then
            cboCompany.BackColor = System.Drawing.ColorTranslator.FromOle(&H80C0FF)
        Else
            cboCompany.BackColor = System.Drawing.SystemColors.Window
        End If

        ' Costings are set last, keyed on the company that is now current.
        SetCostings(gobjGlobalData.CurrentCompany.PKCompany)

        Exit Function

' Errors whose Source is "NORSAVEL" (compared case-insensitively) are retagged with this routine's
' name and re-raised. Errors from any other source keep their source, so the innermost tag
' survives as the error travels up.
ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmMain.SetClientCodeCompany"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

    End Function

	''' <summary>
	''' Runs only in client-code mode, and only when the searched employee at mlngEmployeeCount
	''' belongs to a company other than the current one. If the company is unchanged, nothing
	''' happens.
	''' </summary>
	Private Function SetClientCodeCompanyOnSearch() As Boolean

		On Error GoTo ErrLabel

		SetClientCodeCompanyOnSearch = False

        If gobjGlobalData.CompanyClientCode Then
            If gobjGlobalData.CurrentCompany.PKCompany <> mcolSearchEmployeesForCompanys.Item(mlngEmployeeCount).FKCompany Then
                ' Replacing the collection means the single company fetched below sits at index 1,
                ' which is what the following two calls use.
                mcolClientCodeCompanies = New clsCompanys
                If gobjVELRERIX.TorteTecSelectEntity("Company", mcolSearchEmployeesForCompanys.Item(mlngEmployeeCount).FKCompany, mcolClientCodeCompanies) Then
                    SetClientCodeCompany(1)
                    SetNewCurrentSection(mcolClientCodeCompanies.Item(1).FKSection)
                End If
            End If
        End If

        Exit Function

ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.SetClientCodeCompanyOnSearch"
            End If
		.Raise(Err.Number, .Source, Err.Description)
	End With

	End Function

	''' <summary>
	''' In client-code mode, re-reads the current company by key and refreshes the text box, combo,
	''' costings and tree view from it. Otherwise only the company combo is rebuilt. The function
	''' returns True unless an error is raised.
	''' </summary>
	Function PopulateCompanytxt() As Boolean

		On Error GoTo ErrLabel

		Dim lbln_OK As Boolean
		Dim lcolCompanys As clsCompanys
		Dim lrst_Companys As Recordset

		If gobjGlobalData.CompanyClientCode Then
			lcolCompanys = New clsCompanys

			lbln_OK = gobjVELRERIX.TorteTecSelectEntity("company", gobjGlobalData.CurrentCompany.PKCompany, lcolCompanys)

			If lbln_OK Then
                ' Example: with ClientCodeSet on and a client number of " C01 ", the text box
                ' shows "C01". With the client number empty it shows the trimmed company name
                ' instead.
                If Len(lcolCompanys.Item(1).ClientNumber) > 0 And gobjGlobalData.CurrentConfiguration.ClientCodeSet Then
                    txtCompany.Text = lcolCompanys.Item(1).ClientNumber.Trim
                Else
                    txtCompany.Text = lcolCompanys.Item(1).CompanyName.Trim
                End If
				cboCompany.Text = lcolCompanys.Item(1).CompanyName.Trim
				SetCostings(lcolCompanys.Item(1).PKCompany)
				PopulateTreeView(lcolCompanys.Item(1).CompanyName.Trim)
			End If

		Else
			lrst_Companys = New Recordset
			PopulateCompanyComboFaster(cboCompany, lrst_Companys)
		End If

        PopulateCompanytxt = True

        ' The umbrella flag mirrors the current company's calculation type. When no company is
        ' current, the flag is left as it was.
        If gobjGlobalData.CurrentCompany IsNot Nothing Then
            If gobjGlobalData.CurrentCompany.CalculationType = modEnums.qgCalculationTypeEnum.qgCalculationTypeUmbrella Then
                gobjGlobalData.CurrentConfiguration.UmbrellaCompany = True
            Else
                gobjGlobalData.CurrentConfiguration.UmbrellaCompany = False
            End If
        End If

        Exit Function

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmMain.PopulateCompanytxt"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' A thin wrapper around the data layer's lock call. rstrUserName and rdtmLockDate go in as the
	''' requester and the request time. SetEmployeeLock reads them back after a failed call to
	''' report who holds the lock and since when.
	''' </summary>
	Private Function LockUnlockEmployee(ByVal vlngPKEmployee As Integer, ByVal vlngAction As clsQTACBL.TorteTecRecLockEnum, ByRef rstrUserName As String, ByRef rdtmLockDate As Date) As Boolean

		On Error GoTo ErrLabel

		Dim lcolEmployees As New clsEmployees

		LockUnlockEmployee = gobjVELRERIX.TorteTecLockUnlockEmployee(vlngPKEmployee, vlngAction, rstrUserName, rdtmLockDate)

		Exit Function

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmMain.LockUnlockEmployee"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' The record-lock request always passes TorteTecLock. vblnLock only decides what is written to
	''' the employee's Locked, LockedBy and LockedDate fields before the employee is saved.
	''' vstrProcess is used only in the failure message.
	''' </summary>
	Function SetEmployeeLock(ByVal vblnLock As Boolean, ByVal vstrProcess As String) As Boolean

		On Error GoTo ErrLabel

		'Lock/Unlock the employee depending on vblnLock

		Dim lstrUserName As String
		Dim lintPKEmployee As Integer
		Dim ldtmLockDate As Date
		Dim lblnOK As Boolean
		Dim lstrMsg As String
		Dim lobjEmployee As clsEmployee
		Dim lstrSurname As String
		Dim lstrStaffNo As String

        lstrUserName = gobjGlobalData.CurrentUser.UserName
        lintPKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee
		' The current time is both the lock time sent to the data layer and, on success with
		' vblnLock True, the LockedDate stored on the employee.
		ldtmLockDate = Now

		lblnOK = LockUnlockEmployee(lintPKEmployee, clsQTACBL.TorteTecRecLockEnum.TorteTecLock, lstrUserName, ldtmLockDate)

		If lblnOK Then
            lobjEmployee = gobjGlobalData.CurrentEmployee
            ' Unlocking clears LockedBy to an empty string and sets LockedDate to the
            ' DateNotDefined value rather than leaving the old time in place.
            With lobjEmployee
                .Locked = vblnLock
                If vblnLock Then
                    .LockedBy = lstrUserName
                    .LockedDate = ldtmLockDate
                Else
                    .LockedBy = ""
                    .LockedDate = DateNotDefined()
                End If
            End With
            lobjEmployee = Nothing

            ' A row already marked Sent to the portal becomes SendAndUpdate. Rows in any other
            ' status are left as they are.
            If gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.Sent Then
                gobjGlobalData.CurrentEmployee.enmPortalRowStatus = GalneRen.Portal.Enums.PortalRowStatus.SendAndUpdate
            End If

            ' The function's result on success is whatever the employee update returns.
            SetEmployeeLock = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)

		Else
			' Example: lstrUserName "ADMIN" and vstrProcess "Calculate" give "Employee record was
			' locked by ADMIN at <lock time> during Calculate."
			lstrMsg = "Employee record was locked by " & lstrUserName & " at " & ldtmLockDate & " during " & vstrProcess & "."

            ' During bulk processing there is no dialog. The failure is written to the pay anomaly
            ' report as "Surname, Forenames" with the staff number, company name and client
            ' number.
            If gobjGlobalData.BulkProcess Then
                lobjEmployee = gobjGlobalData.CurrentEmployee
                lstrSurname = lobjEmployee.Surname & ", " & lobjEmployee.Forenames
                lstrStaffNo = lobjEmployee.StaffNo
                lobjEmployee = Nothing
                InsertReportPayAnomalyRecord(lstrSurname, lstrStaffNo, lstrMsg, gobjGlobalData.CurrentCompany.CompanyName, gobjGlobalData.CurrentCompany.ClientNumber, "")
            Else
                'Just display message when it wasnt locked by the current user
                If lstrUserName <> gobjGlobalData.CurrentUser.UserName Then
                    DisplayWarningMessage(lstrMsg)
                End If
            End If
			' Reached only when the lock call fails. A lock held by the current user themselves
			' fails silently outside bulk processing.
			SetEmployeeLock = False
		End If

		Exit Function

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmMain.SetEmployeelock"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' Copies into pay absence each of the employee's absences of type mint_RTI_OFF or SickPay
	''' whose start or end date falls within the current period, bounds inclusive. Example: for a
	''' period of 1 to 30 April, an absence from 25 March to 2 April is copied. One from 1 March to
	''' 31 May is not, because neither of its dates lies inside the period.
	''' </summary>
	Function SetEmployeeAbsencefromCalendar() As Boolean

		Dim lRow As DORVAVO.Datasets.Standard.dstEmployeeAbsence.tblEmployeeAbsenceRow
		Dim ldst As New DORVAVO.Datasets.Standard.dstEmployeeAbsence.tblEmployeeAbsenceDataTable
		Dim ldata As BRASAVEL.clsEmployeeAbsence

		ldata = New BRASAVEL.clsEmployeeAbsence

		' The error handler is armed only after the data object is created, so a failure while
		' constructing it propagates without the source retagging.
		On Error GoTo ErrLabel

		If ldata.GetRowsByFKEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, ldst) Then
			For Each lRow In ldst
				If lRow.lngenmAbsenceType = mint_RTI_OFF Or lRow.lngenmAbsenceType = GalneRen.Payroll.Enums.AbsenceType.SickPay Then
					'end date in current period or start date in current period
					If (lRow.dtmAbsenceEndDate >= mdtmCurrentPeriodStartDate And lRow.dtmAbsenceEndDate <= mdtmCurrentPeriodEndDate) Or (lRow.dtmAbsenceStartDate >= mdtmCurrentPeriodStartDate And lRow.dtmAbsenceStartDate <= mdtmCurrentPeriodEndDate) Then
                        CopyEmployeeAbsenceToPayAbsence(lRow)
                    End If
				End If
			Next
		End If

		Exit Function

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmMain.SetEmployeeAbsencefromCalendar"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' Uses the same inclusive start-or-end window test as the absence routine. The result is
	''' whatever the last matching copy returned. It stays False when no rows load or none fall in
	''' the period.
	''' </summary>
	Function SetEmployeeHolidayfromCalendar(ByVal vlngPayPeriod As qgPayPeriodEnum) As Boolean

		Dim lRow As DORVAVO.Datasets.Standard.dstEmployeeHoliday.tblEmployeeHolidayRow
		Dim ldData As BRASAVEL.clsEmployeeHoliday
		Dim ldsHoliday As New DORVAVO.Datasets.Standard.dstEmployeeHoliday.tblEmployeeHolidayDataTable

		SetEmployeeHolidayfromCalendar = False

		ldData = New BRASAVEL.clsEmployeeHoliday

		On Error GoTo ErrLabel

		If ldData.GetRowsByFKEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, ldsHoliday) Then
			For Each lRow In ldsHoliday
				'start date in current period or end date in current period
				If (lRow.dtmEndDate >= mdtmCurrentPeriodStartDate And lRow.dtmEndDate <= mdtmCurrentPeriodEndDate) Or (lRow.dtmStartDate >= mdtmCurrentPeriodStartDate And lRow.dtmStartDate <= mdtmCurrentPeriodEndDate) Then
					'copy employee holiday to pay holiday
					SetEmployeeHolidayfromCalendar = CopyEmployeeHolidayToPayHoliday(lRow, vlngPayPeriod)
				End If
			Next
		End If

		Exit Function

ErrLabel:
		With Err
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmMain.SetEmployeeAbsencefromCalendar"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With

	End Function

	''' <summary>
	''' Rebuilds the pay-side statutory records for the current employee from its stored SMP, SAP,
	''' SPP and shared parental records, and saves each one's average weekly earnings back. The
	''' return value is overwritten by every select and update, so it reports only the last one
	''' performed.
	''' </summary>
	Function SetStatutoryPayments() As Boolean

		On Error GoTo ErrLabel

		Dim lobjEmployeeSMP As clsEmployeeSMP
		Dim lcolEmployeeSMPs As New clsEmployeeSMPs

		'Sets the statutory payments

		'Reset the earning variables stored on the form
		AverageWeeklyEarningsASPP = 0
		AverageWeeklyEarningsSPP = 0
		AverageWeeklyEarningsSMP = 0
		AverageWeeklyEarningsSAP = 0
        AverageWeeklyEarningsSharedPL = 0

        'Standard SMP
		SetStatutoryPayments = gobjVELRERIX.TorteTecSelectEntityByFK("EmployeeSMP", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, lcolEmployeeSMPs, "")
		For Each lobjEmployeeSMP In lcolEmployeeSMPs.CollectionObj
			' The copy call must come before the assignment, because the average is read from the
			' form field the copy may set.
			CopyEmpSMPToPaySMP(lobjEmployeeSMP)
			lobjEmployeeSMP.AverageWeeklyEarnings = AverageWeeklyEarningsSMP
			SetStatutoryPayments = gobjVELRERIX.TorteTecUpdateEntity("EmployeeSMP", lobjEmployeeSMP)
		Next

        'SAP
        Dim lobjEmployeeSAP As clsEmployeeSAP
        Dim lcolEmployeeSAPs As New clsEmployeeSAPs

        SetStatutoryPayments = gobjVELRERIX.TorteTecSelectEntityByFK("EmployeeSAP", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, lcolEmployeeSAPs, "")
        For Each lobjEmployeeSAP In lcolEmployeeSAPs.CollectionObj
            CopyEmpSAPToPaySAP(lobjEmployeeSAP)
            lobjEmployeeSAP.AverageWeeklyEarnings = AverageWeeklyEarningsSAP
            SetStatutoryPayments = gobjVELRERIX.TorteTecUpdateEntity("EmployeeSAP", lobjEmployeeSAP)
        Next

        'SPP
        Dim lobjEmployeeSPP As clsEmployeeSPP
        Dim lcolEmployeeSPPs As New clsEmployeeSPPs

        SetStatutoryPayments = gobjVELRERIX.TorteTecSelectEntityByFK("EmployeeSPP", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, lcolEmployeeSPPs, "")
        For Each lobjEmployeeSPP In lcolEmployeeSPPs.CollectionObj
            CopyEmpSPPToPaySPP(lobjEmployeeSPP)
            lobjEmployeeSPP.AverageWeeklyEarnings = AverageWeeklyEarningsSPP
            SetStatutoryPayments = gobjVELRERIX.TorteTecUpdateEntity("EmployeeSPP", lobjEmployeeSPP)
        Next

        'Shared Parental
        Dim lobjEmployeeSharedPL As clsEmployeeSharedPL
        Dim lcolEmployeeSharedPLs As New clsEmployeeSharedPLs

        SetStatutoryPayments = gobjVELRERIX.TorteTecSelectEntityByFK("EmployeeSharedPL", "Employee", gobjGlobalData.CurrentEmployee.PKEmployee, lcolEmployeeSharedPLs, "")
        For Each lobjEmployeeSharedPL In lcolEmployeeSharedPLs.CollectionObj
            CopyEmpSharedPLToPaySharedPL(lobjEmployeeSharedPL)
            lobjEmployeeSharedPL.AverageWeeklyEarnings = AverageWeeklyEarningsSharedPL
            SetStatutoryPayments = gobjVELRERIX.TorteTecUpdateEntity("EmployeeSharedPL", lobjEmployeeSharedPL)
        Next

        Exit Function

ErrLabel:

        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.SetStatutoryPayments"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Adjusts employer pension contributions for statutory leave, but only when the employee has
    ''' an active auto-enrolment pension. The inner branches handle three cases: an absence starting
    ''' in its first period, an absence continuing in a later period, and an absence that has just
    ''' ended.
    ''' </summary>
    Private Sub SetStatutoryLeaveERContribution()
        Dim dtmEndDate As Date
        Dim dtmStartDate As Date
        Dim enmAbsenceType As GalneRen.Payroll.Enums.AbsenceType
        Dim enmPeriod As GalneRen.Payroll.Enums.StatutoryPeriod
        Dim objEmployee As BRASAVEL.clsEmployee
        Dim objAbsence As BRASAVEL.clsEmployeeAbsence
        Dim lstMessage As List(Of BRASAVEL.clsBLLMessage)

        objEmployee = New BRASAVEL.clsEmployee
        objAbsence = New BRASAVEL.clsEmployeeAbsence
        lstMessage = New List(Of BRASAVEL.clsBLLMessage)

        On Error GoTo ErrLabel

        ' Because VB `And` does not short-circuit, ReturnCurrentAbsenceType is called even when
        ' the pension is inactive. Whatever it leaves in enmAbsenceType is also what the else
        ' branch passes on.
        If ReturnCurrentAbsenceType(enmAbsenceType) And gobjGlobalData.CurrentEmployee.ActiveAEPension Then
            'Employee Absent in this period
            ReturnAbsenceStartAndEndDate(enmAbsenceType, dtmStartDate, dtmEndDate)

            ' A new absence in its first period gets a full FirstPeriod calculation. An absence
            ' already under way only has its current record's end date moved to this period's end,
            ' keyed by company, employee and LastPayWM.
            If IsNewAbsenceInFirstPeriod(enmAbsenceType, dtmStartDate, dtmEndDate) Then
                ProcessStatutoryLeaveErPensionContributions(enmAbsenceType, GalneRen.Payroll.Enums.StatutoryPeriod.FirstPeriod, dtmStartDate, dtmEndDate)
            Else
                'We just need to adjust the daily rate etc for this period as it has already been added outside this period
                objAbsence.UpdateEmployeeCurrentAbsenceWithThisPeriodEndDate(CInt(gobjGlobalData.CurrentCompany.PKCompany), CInt(gobjGlobalData.CurrentEmployee.PKEmployee), CInt(gobjGlobalData.CurrentEmployee.LastPayWM), enmAbsenceType, dtmEndDate, lstMessage)
            End If
        Else
            'Employee Not Absent on this payroll
            If gobjGlobalData.CurrentEmployee.LastPayWM = 0 Then
                'Absence Could have ended in this period '
                If BRASAVEL.clsEmployeeAbsence.IsPensionChangeRequiredForAbsenceEndingInFirstPeriod(CInt(gobjGlobalData.CurrentCompany.PKCompany), CInt(gobjGlobalData.CurrentEmployee.PKEmployee), enmAbsenceType, dtmStartDate, dtmEndDate) Then
                    ProcessStatutoryLeaveErPensionContributions(enmAbsenceType, GalneRen.Payroll.Enums.StatutoryPeriod.PeriodAfterEnd, dtmStartDate, dtmEndDate)
                End If
            Else 'NOT IN FIRST PERIOD '
                If BRASAVEL.clsEmployeeAbsence.IsPensionChangeRequiredForAbsenceEnding(CInt(gobjGlobalData.CurrentCompany.PKCompany), CInt(gobjGlobalData.CurrentEmployee.PKEmployee), CInt(gobjGlobalData.CurrentEmployee.LastPayWM), enmAbsenceType) Then
                    'PREVIOUS PERIOD EMPLOYEE WAS PAID STAT LEAVE BUT THERE ARE NO OUTSTANDING DAYS, THEREFORE RUN ONLY THE LAST PAY PERIOD TO CALC THE NEW PENSION CONTRIBUTIONS
                    objEmployee.GetStartAndEndPeriodByPeriodAndEmployee(CInt(gobjGlobalData.CurrentCompany.PKCompany), CInt(gobjGlobalData.CurrentEmployee.PKEmployee), CInt(gobjGlobalData.CurrentEmployee.LastPayWM), dtmStartDate, dtmEndDate)
                    ProcessStatutoryLeaveErPensionContributions(enmAbsenceType, GalneRen.Payroll.Enums.StatutoryPeriod.PeriodAfterEnd, dtmStartDate, dtmEndDate)
                End If
            End If
        End If

        Exit Sub

' Unlike the other routines, this handler does not re-raise. After retagging the source it shows
' the error, and control returns to the caller, which continues without the contributions for this
' employee.
ErrLabel:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.SetStatutoryLeaveERContribution"
            End If

            'Let the user know no contributions were processed for this employee
            DisplayErrorMessage(Err)
        End With

    End Sub

    ''' <summary>
    ''' Performs the same lookup as ReturnAbsenceStartAndEndDate. Absence types other than the four
    ''' listed leave both ByRef dates untouched. Any exception is shown rather than passed on, and a
    ''' start date assigned before the failure stays assigned.
    ''' </summary>
    Private Sub IsThereStatutoryPayThisPeriod(ByVal lngenmAbsenceType As GalneRen.Payroll.Enums.AbsenceType, ByRef dtmStartDate As Date, ByRef dtmEndDate As Date)

        Try
            Select Case lngenmAbsenceType
                Case GalneRen.Payroll.Enums.AbsenceType.MaternityPay
                    dtmStartDate = mcolPaySMPs.Item(1).SMPStartDate
                    dtmEndDate = mcolPaySMPs.Item(mcolPaySMPs.Count).SMPEndDate

                Case GalneRen.Payroll.Enums.AbsenceType.AdoptionPay
                    dtmStartDate = mcolPaySAPs.Item(1).SAPStartDate
                    dtmEndDate = mcolPaySAPs.Item(mcolPaySAPs.Count).SAPEndDate

                Case GalneRen.Payroll.Enums.AbsenceType.PartnerSharedParentalPay
                    dtmStartDate = mcolPaySharedPLs.Item(1).SharedPLThisPeriodStartDate
                    dtmEndDate = mcolPaySharedPLs.Item(mcolPaySharedPLs.Count).SharedPLThisPeriodEndDate

                Case GalneRen.Payroll.Enums.AbsenceType.PaternityPay
                    dtmStartDate = mcolPaySPPs.Item(1).SPPStartDate
                    dtmEndDate = mcolPaySPPs.Item(mcolPaySPPs.Count).SPPEndDate

            End Select

        Catch LExcept As Exception
            gobjMessage.DisplayExceptionError(LExcept)
        End Try

    End Sub

    ''' <summary>
    ''' Gives the statutory pay span for the absence type as the first pay row's start and the last
    ''' row's end. Example: SMP rows covering 1–7 and 8–14 give 1 to 14. Shared parental uses the
    ''' this-period start and end fields rather than overall leave dates. Any other type leaves the
    ''' ByRef dates unchanged.
    ''' </summary>
    Private Sub ReturnAbsenceStartAndEndDate(ByVal lngenmAbsenceType As GalneRen.Payroll.Enums.AbsenceType, ByRef dtmStartDate As Date, ByRef dtmEndDate As Date)

        Try
            Select Case lngenmAbsenceType
                Case GalneRen.Payroll.Enums.AbsenceType.MaternityPay
                    dtmStartDate = mcolPaySMPs.Item(1).SMPStartDate
                    dtmEndDate = mcolPaySMPs.Item(mcolPaySMPs.Count).SMPEndDate

                Case GalneRen.Payroll.Enums.AbsenceType.AdoptionPay
                    dtmStartDate = mcolPaySAPs.Item(1).SAPStartDate
                    dtmEndDate = mcolPaySAPs.Item(mcolPaySAPs.Count).SAPEndDate

                Case GalneRen.Payroll.Enums.AbsenceType.PartnerSharedParentalPay
                    dtmStartDate = mcolPaySharedPLs.Item(1).SharedPLThisPeriodStartDate
                    dtmEndDate = mcolPaySharedPLs.Item(mcolPaySharedPLs.Count).SharedPLThisPeriodEndDate

                Case GalneRen.Payroll.Enums.AbsenceType.PaternityPay
                    dtmStartDate = mcolPaySPPs.Item(1).SPPStartDate
                    dtmEndDate = mcolPaySPPs.Item(mcolPaySPPs.Count).SPPEndDate

            End Select

        Catch LExcept As Exception
            gobjMessage.DisplayExceptionError(LExcept)
        End Try

    End Sub

End Class
