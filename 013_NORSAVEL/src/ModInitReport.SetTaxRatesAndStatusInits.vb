' Fills Crystal Reports formula fields with text before a report is shown. Two private functions
' run a tax calculation object for one tax year and copy its bands, rates and limits into the
' plain and "Post" field sets of a rates report. Public init subs build title, pay, status and
' period strings from the global objects gObjReportValues and gobjGlobalData. Every value is
' written as a single-quoted formula string literal, and apostrophes inside values are doubled,
' removed or left alone depending on the sub. The tax functions pass errors back to their caller,
' while the public subs report errors through DisplayErrorMessage and then return.
Option Strict Off
Option Explicit On
Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine
Partial Module ModInitReport
	
	''' <summary>
	''' Sets the inputs on vobjpaye, calls Tax(), then copies its outputs into the report's
	''' unsuffixed fields. The result is only ever set to False, so callers learn of failure through
	''' the raised error, not through the return value.
	''' </summary>
	Private Function SetTaxRatesPre18May(ByRef vobjpaye As BELDAVO.PAYEX, ByRef vstrTaxYear As String, ByVal robjReport As rptrates) As Boolean
		On Error GoTo ErrHandler
		
		'Code to get all tax rate, tax bands, tax points etc
		SetTaxRatesPre18May = False
		vobjpaye.TaxYear = vstrTaxYear
		' PAYErr is set to a nonzero value before Tax() runs. If Tax() leaves it unchanged, the
		' check below treats the run as failed instead of reading stale results.
		vobjpaye.PAYErr = 32767
		' This PayDate value of 1 is the one difference in inputs from the Post function, which
		' uses 85 or 43.
		vobjpaye.PayDate = 1
		vobjpaye.Tax()
		' Any nonzero PAYErr raises a custom error. Because On Error is active, ErrHandler catches
		' it. Its number is not 438 and its source is this function's name, not the assembly name,
		' so the handler re-raises it unchanged to the caller.
		If vobjpaye.PAYErr Then
			Err.Raise(-2147221503, "ModInitReport.SetTaxRatesPre18may", "Error " & vobjpaye.PAYErr & " occurred in PAYE1718.DLL")
			Exit Function
		ElseIf vobjpaye.PAYErr Then 
			GoTo ErrHandler
		End If
		
		' Each value goes through FormatString and is wrapped in single quotes, so the formula
		' field holds a string literal, not a number. Bands 1 to 4 use the integer mask "######".
		robjReport.DataDefinition.FormulaFields.Item("txtTaxBand1").Text = "'" & FormatString(CStr(vobjpaye.TaxBand(1)), "######") & "'"
		robjReport.DataDefinition.FormulaFields.Item("txtTaxBand2").Text = "'" & FormatString(CStr(vobjpaye.TaxBand(2)), "######") & "'"
		robjReport.DataDefinition.FormulaFields.Item("txtTaxBand3").Text = "'" & FormatString(CStr(vobjpaye.TaxBand(3)), "######") & "'"
		robjReport.DataDefinition.FormulaFields.Item("txtTaxBand4").Text = "'" & FormatString(CStr(vobjpaye.TaxBand(4)), "######") & "'"
		
		' Rates 1 to 5 use the two-decimal mask "0.00". A TaxRate index the object does not
		' provide fails at this line and goes to ErrHandler.
		robjReport.DataDefinition.FormulaFields.Item("txtTaxRate1").Text = "'" & FormatString(CStr(vobjpaye.TaxRate(1)), "0.00") & "'"
		robjReport.DataDefinition.FormulaFields.Item("txtTaxRate2").Text = "'" & FormatString(CStr(vobjpaye.TaxRate(2)), "0.00") & "'"
		robjReport.DataDefinition.FormulaFields.Item("txtTaxRate3").Text = "'" & FormatString(CStr(vobjpaye.TaxRate(3)), "0.00") & "'"
		robjReport.DataDefinition.FormulaFields.Item("txtTaxRate4").Text = "'" & FormatString(CStr(vobjpaye.TaxRate(4)), "0.00") & "'"
		robjReport.DataDefinition.FormulaFields.Item("txtTaxRate5").Text = "'" & FormatString(CStr(vobjpaye.TaxRate(5)), "0.00") & "'"
		
		robjReport.DataDefinition.FormulaFields.Item("txtSCRate").Text = "'" & FormatString(CStr(vobjpaye.SCRate), "0.00") & "'"
		robjReport.DataDefinition.FormulaFields.Item("txtSCIRate").Text = "'" & FormatString(CStr(vobjpaye.SCIRate), "0.00") & "'"
		
		' Gpointer and MaxRate use the integer mask. RebLimit uses two decimals, like the rates.
		robjReport.DataDefinition.FormulaFields.Item("txtGPointer").Text = "'" & FormatString(CStr(vobjpaye.Gpointer), "######") & "'"
		robjReport.DataDefinition.FormulaFields.Item("txtMaxRate").Text = "'" & FormatString(CStr(vobjpaye.MaxRate), "######") & "'"
		robjReport.DataDefinition.FormulaFields.Item("txtRebLimit").Text = "'" & FormatString(CStr(vobjpaye.RebLimit), "0.00") & "'"
		' EmergencyTaxCode is inserted as it is, with no FormatString mask.
		robjReport.DataDefinition.FormulaFields.Item("txtEmergencyTaxCode").Text = "'" & vobjpaye.EmergencyTaxCode & "'"
		
		' STaxRate 1 to 5 take the same two-decimal mask as TaxRate 1 to 5 and go into their own
		' field names.
		robjReport.DataDefinition.FormulaFields.Item("txtSTaxRate1").Text = "'" & FormatString(CStr(vobjpaye.STaxRate(1)), "0.00") & "'"
		robjReport.DataDefinition.FormulaFields.Item("txtSTaxRate2").Text = "'" & FormatString(CStr(vobjpaye.STaxRate(2)), "0.00") & "'"
		robjReport.DataDefinition.FormulaFields.Item("txtSTaxRate3").Text = "'" & FormatString(CStr(vobjpaye.STaxRate(3)), "0.00") & "'"
		robjReport.DataDefinition.FormulaFields.Item("txtSTaxRate4").Text = "'" & FormatString(CStr(vobjpaye.STaxRate(4)), "0.00") & "'"
		robjReport.DataDefinition.FormulaFields.Item("txtSTaxRate5").Text = "'" & FormatString(CStr(vobjpaye.STaxRate(5)), "0.00") & "'"
		
		
		Exit Function
		
ErrHandler: 
		With Err
			' Error 438 is passed over with Resume Next, so execution continues at the statement
			' after the one that failed. Only that one field is left unset, and the function keeps
			' going.
			If .Number = 438 Then
				Resume Next
			End If
			' Errors whose source is the running assembly are relabelled with this function's name
			' before being re-raised. Errors raised from other sources keep their original source.
			If .Source = My.Application.Info.AssemblyName Then .Source = "ModInitReport.SetTaxRatesPre18may"
			.Raise(.Number, .Source, .Description)
		End With
	End Function
	
	
	''' <summary>
	''' Fills the "Post" counterparts of the rptrates fields. Like the Pre function, PAYErr is
	''' checked after Tax().
	''' </summary>
	Private Function SetTaxRatesPost18May(ByRef vobjpaye As BELDAVO.PAYEX, ByRef vstrTaxYear As String, ByVal robjReport As rptrates) As Boolean
		
		On Error GoTo ErrHandler
		
		'Code to get all tax rate, tax bands, tax points etc
		SetTaxRatesPost18May = False
		vobjpaye.TaxYear = vstrTaxYear
		vobjpaye.PAYErr = 32767
		' The tax year is compared as an exact string. Only "2002" and "2003" get PayDate 85, and
		' every other year, including empty, gets 43.
		If vstrTaxYear = "2002" Or vstrTaxYear = "2003" Then
			vobjpaye.PayDate = 85
		Else
			vobjpaye.PayDate = 43
		End If
		
		' The same vobjpaye instance may be passed to both tax functions. Each call sets TaxYear,
		' PAYErr and PayDate itself, so the order in which they run does not matter for these
		' inputs.
		vobjpaye.Tax()
		If vobjpaye.PAYErr Then
			Err.Raise(-2147221503, "ModInitReport.SetTaxRatesPost18may", "Error " & vobjpaye.PAYErr & " occurred in PAYE1718.DLL")
			Exit Function
		End If
		
		' The same outputs as the Pre function are written into fields with the "Post" suffix.
		' They now hold the results of this second Tax() run for the different PayDate.
		robjReport.DataDefinition.FormulaFields.Item("txtTaxBand1Post").Text = "'" & FormatString(CStr(vobjpaye.TaxBand(1)), "######") & "'"
		robjReport.DataDefinition.FormulaFields.Item("txtTaxBand2Post").Text = "'" & FormatString(CStr(vobjpaye.TaxBand(2)), "######") & "'"
		robjReport.DataDefinition.FormulaFields.Item("txtTaxBand3Post").Text = "'" & FormatString(CStr(vobjpaye.TaxBand(3)), "######") & "'"
		robjReport.DataDefinition.FormulaFields.Item("txtTaxBand4Post").Text = "'" & FormatString(CStr(vobjpaye.TaxBand(4)), "######") & "'"
		
		robjReport.DataDefinition.FormulaFields.Item("txtTaxRate1Post").Text = "'" & FormatString(CStr(vobjpaye.TaxRate(1)), "0.00") & "'"
		robjReport.DataDefinition.FormulaFields.Item("txtTaxRate2Post").Text = "'" & FormatString(CStr(vobjpaye.TaxRate(2)), "0.00") & "'"
		robjReport.DataDefinition.FormulaFields.Item("txtTaxRate3Post").Text = "'" & FormatString(CStr(vobjpaye.TaxRate(3)), "0.00") & "'"
		robjReport.DataDefinition.FormulaFields.Item("txtTaxRate4Post").Text = "'" & FormatString(CStr(vobjpaye.TaxRate(4)), "0.00") & "'"
		robjReport.DataDefinition.FormulaFields.Item("txtTaxRate5Post").Text = "'" & FormatString(CStr(vobjpaye.TaxRate(5)), "0.00") & "'"
		
		robjReport.DataDefinition.FormulaFields.Item("txtSCRatePost").Text = "'" & FormatString(CStr(vobjpaye.SCRate), "0.00") & "'"
		robjReport.DataDefinition.FormulaFields.Item("txtSCIRatePost").Text = "'" & FormatString(CStr(vobjpaye.SCIRate), "0.00") & "'"
		
		robjReport.DataDefinition.FormulaFields.Item("txtGPointerPost").Text = "'" & FormatString(CStr(vobjpaye.Gpointer), "######") & "'"
		robjReport.DataDefinition.FormulaFields.Item("txtMaxRatePost").Text = "'" & FormatString(CStr(vobjpaye.MaxRate), "######") & "'"
		robjReport.DataDefinition.FormulaFields.Item("txtRebLimitPost").Text = "'" & FormatString(CStr(vobjpaye.RebLimit), "0.00") & "'"
		robjReport.DataDefinition.FormulaFields.Item("txtEmergencyTaxCodePost").Text = "'" & vobjpaye.EmergencyTaxCode & "'"
		
		robjReport.DataDefinition.FormulaFields.Item("txtSTaxRate1Post").Text = "'" & FormatString(CStr(vobjpaye.STaxRate(1)), "0.00") & "'"
		robjReport.DataDefinition.FormulaFields.Item("txtSTaxRate2Post").Text = "'" & FormatString(CStr(vobjpaye.STaxRate(2)), "0.00") & "'"
		robjReport.DataDefinition.FormulaFields.Item("txtSTaxRate3Post").Text = "'" & FormatString(CStr(vobjpaye.STaxRate(3)), "0.00") & "'"
		robjReport.DataDefinition.FormulaFields.Item("txtSTaxRate4Post").Text = "'" & FormatString(CStr(vobjpaye.STaxRate(4)), "0.00") & "'"
		robjReport.DataDefinition.FormulaFields.Item("txtSTaxRate5Post").Text = "'" & FormatString(CStr(vobjpaye.STaxRate(5)), "0.00") & "'"
		Exit Function
		
ErrHandler: 
		With Err
			If .Number = 438 Then
				Resume Next
			End If
			If .Source = My.Application.Info.AssemblyName Then .Source = "ModInitReport.SetTaxRatesPost18may"
			.Raise(.Number, .Source, .Description)
		End With
	End Function

    Public Sub PayslipCynetecInit(ByVal robjReport As rptpayslipCynetec)
        On Error GoTo ErrHandler
        ' Apostrophes are doubled so that a value such as "Smith's" stays inside the single-quoted
        ' formula literal as "Smith''s".
        robjReport.DataDefinition.FormulaFields.Item("strTitle").Text = "'" & Replace(gObjReportValues.CompanyName, "'", "''") & "'"
        robjReport.DataDefinition.FormulaFields.Item("strNameValue").Text = "'" & Replace(gObjReportValues.EmployeeName, "'", "''") & "'"
        robjReport.DataDefinition.FormulaFields.Item("strPayslipMsg").Text = "'" & Replace(gObjReportValues.PayslipMessage, "'", "''") & "'"

        Exit Sub

ErrHandler:
        DisplayErrorMessage(Err)
    End Sub


    Public Sub tempholmaintInit(ByVal robjReport As rpttempholmaint)
        On Error GoTo ErrHandler
        Dim strMaxCF As String
        Dim strAllowCF As String
        Dim strCompTitle As String

        ' The title starts with the company and adds only the non-empty parts. For example,
        ' CompanyName "Co", an empty Department, Division "North" and an empty Location give
        ' "Company : Co, Division : North".
        With gobjGlobalData.CurrentHolMaintHeader
            'Set Titles
            strCompTitle = "Company : " & .CompanyName
            If Len(.Department) > 0 Then
                strCompTitle = strCompTitle & ", Department : " & .Department
            End If
            If Len(.Division) > 0 Then
                strCompTitle = strCompTitle & ", Division : " & .Division
            End If
            If Len(.Location) > 0 Then
                strCompTitle = strCompTitle & ", Location : " & .Location
            End If
            ' Here apostrophes are removed rather than doubled, so "Smith's" prints as "Smiths".
            strCompTitle = strCompTitle.Replace("'", "")
            robjReport.DataDefinition.FormulaFields.Item("strCompTitle").Text = "'" & strCompTitle & "'"
            If .CFAllowed = True Then
                strAllowCF = "allowed"
            Else
                strAllowCF = "disallowed"
            End If
            ' An empty MaxCF leaves out the whole "Maximum carry forward" sentence, and the
            ' entitlement text ends after "allowed." or "disallowed.".
            If Len(.MaxCF) > 0 Then
                strMaxCF = " Maximum carry forward : " & .MaxCF
            Else
                strMaxCF = ""
            End If

            ' PayFrequency and DailyHourly are inserted without quote handling.
            robjReport.DataDefinition.FormulaFields.Item("strPayFreq").Text = "'" & .PayFrequency & ". " & .DailyHourly & " Pay Rate.'"
            ' With EntitlementEntered 25, CFAllowed True and MaxCF "5", the field reads "New
            ' holiday entitlement of  25.  Carry forward allowed. Maximum carry forward : 5",
            ' including the double spaces.
            robjReport.DataDefinition.FormulaFields.Item("strEntitlement").Text = "'New holiday entitlement of  " & .EntitlementEntered & ".  Carry forward " & strAllowCF & "." & strMaxCF & "'"
        End With

        Exit Sub

ErrHandler:
        DisplayErrorMessage(Err)
    End Sub


    Public Sub TempbulkpaymentInit(ByVal robjReport As rpttempbulkpayment)
        On Error GoTo ErrHandler
        Dim strPayString As String
        ' The title joins company, department, division and location with single spaces, so empty
        ' parts leave runs of spaces. Apostrophes in the joined text are doubled.
        With gobjGlobalData.CurrentBulkPayHeader
            'Set Titles
            robjReport.DataDefinition.FormulaFields.Item("strCompTitle").Text = "'" & Replace(.CompanyName & " " & .Department & " " & .Division & " " & .Location, "'", "''") & "'"
            ' PerofSalary chooses the fixed "Salary Percentage" wording. Otherwise the
            ' IncreaseDecrease text is used. Either way, Percentage only decides whether a "%" is
            ' added.
            If .PerofSalary Then
                'percentage of salary chosen
                'format strpayinfo as weekly 100 Salary percentage of 50%
                strPayString = .PayFrequency & " " & .HourlySalary & " Salary Percentage  of " & .UpliftAmount
                ' With PayFrequency "Weekly", HourlySalary "100" and UpliftAmount 50, the result
                ' is "Weekly 100 Salary Percentage  of 50%", with two spaces before "of".
                If .Percentage = True Then
                    strPayString = strPayString & "%"
                End If
            Else
                'format strpayinfo as weekly 100 hours at 3% increase
                strPayString = .PayFrequency & " " & .HourlySalary & " " & .IncreaseDecrease & " of " & .UpliftAmount
                If .Percentage = True Then
                    strPayString = strPayString & "%"
                End If
            End If
            ' strPayString is wrapped in quotes without apostrophe handling, unlike the title
            ' above.
            robjReport.DataDefinition.FormulaFields.Item("strPayinfo").Text = "'" & strPayString & "'"

        End With

        Exit Sub

ErrHandler:
        DisplayErrorMessage(Err)
    End Sub
	
    Public Sub empBulkAddDed(ByVal robjReport As rpttempbulkempaddded)
        On Error GoTo ErrHandler

        ' This sub sets only the same title field as TempbulkpaymentInit, built from
        ' CurrentBulkPayHeader.
        With gobjGlobalData.CurrentBulkPayHeader
            'Set Titles
            robjReport.DataDefinition.FormulaFields.Item("strCompTitle").Text = "'" & Replace(.CompanyName & " " & .Department & " " & .Division & " " & .Location, "'", "''") & "'"

        End With

        Exit Sub

ErrHandler:
        DisplayErrorMessage(Err)

    End Sub

    Public Sub StatusP451Init(ByVal robjReport As rptstatusp451)
        On Error GoTo ErrHandler

        ' Each of the five qgP45P46Status values maps to its own label. Any other Status leaves
        ' strStatusText with whatever text the report already holds.
        If gObjReportValues.Status = qgP45P46Status.qgStatusAll Then
            robjReport.DataDefinition.FormulaFields.Item("strStatusText").Text = "'- All'"
        ElseIf gObjReportValues.Status = qgP45P46Status.qgStatusSuccessful Then
            robjReport.DataDefinition.FormulaFields.Item("strStatusText").Text = "'- Successful'"
        ElseIf gObjReportValues.Status = qgP45P46Status.qgStatusFailed Then
            robjReport.DataDefinition.FormulaFields.Item("strStatusText").Text = "'- Failed'"
        ElseIf gObjReportValues.Status = qgP45P46Status.qgStatusIncomplete Then
            robjReport.DataDefinition.FormulaFields.Item("strStatusText").Text = "'- Incomplete'"
        ElseIf gObjReportValues.Status = qgP45P46Status.qgStatusNotSent Then
            robjReport.DataDefinition.FormulaFields.Item("strStatusText").Text = "'- Not Sent'"
        End If

        Exit Sub

ErrHandler:
        DisplayErrorMessage(Err)
    End Sub


    ''' <summary>
    ''' Same status-to-label mapping as StatusP451Init, applied to a different report type.
    ''' </summary>
    Public Sub StatusP46Init(ByVal robjReport As rptstatusp46)
        On Error GoTo ErrHandler

        If gObjReportValues.Status = qgP45P46Status.qgStatusAll Then
            robjReport.DataDefinition.FormulaFields.Item("strStatusText").Text = "'- All'"
        ElseIf gObjReportValues.Status = qgP45P46Status.qgStatusSuccessful Then
            robjReport.DataDefinition.FormulaFields.Item("strStatusText").Text = "'- Successful'"
        ElseIf gObjReportValues.Status = qgP45P46Status.qgStatusFailed Then
            robjReport.DataDefinition.FormulaFields.Item("strStatusText").Text = "'- Failed'"
        ElseIf gObjReportValues.Status = qgP45P46Status.qgStatusIncomplete Then
            robjReport.DataDefinition.FormulaFields.Item("strStatusText").Text = "'- Incomplete'"
        ElseIf gObjReportValues.Status = qgP45P46Status.qgStatusNotSent Then
            robjReport.DataDefinition.FormulaFields.Item("strStatusText").Text = "'- Not Sent'"
        End If

        Exit Sub

ErrHandler:
        DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Same status-to-label mapping, for the expat status report.
    ''' </summary>
    Public Sub StatusP46exPatInit(ByVal robjReport As rptstatusp46expat)
        On Error GoTo ErrHandler

        If gObjReportValues.Status = qgP45P46Status.qgStatusAll Then
            robjReport.DataDefinition.FormulaFields.Item("strStatusText").Text = "'- All'"
        ElseIf gObjReportValues.Status = qgP45P46Status.qgStatusSuccessful Then
            robjReport.DataDefinition.FormulaFields.Item("strStatusText").Text = "'- Successful'"
        ElseIf gObjReportValues.Status = qgP45P46Status.qgStatusFailed Then
            robjReport.DataDefinition.FormulaFields.Item("strStatusText").Text = "'- Failed'"
        ElseIf gObjReportValues.Status = qgP45P46Status.qgStatusIncomplete Then
            robjReport.DataDefinition.FormulaFields.Item("strStatusText").Text = "'- Incomplete'"
        ElseIf gObjReportValues.Status = qgP45P46Status.qgStatusNotSent Then
            robjReport.DataDefinition.FormulaFields.Item("strStatusText").Text = "'- Not Sent'"
        End If

        Exit Sub

ErrHandler:
        DisplayErrorMessage(Err)
    End Sub

    ''' <summary>
    ''' Same status-to-label mapping, for the pension status report.
    ''' </summary>
    Public Sub StatusP46PensionInit(ByVal robjReport As rptstatusp46pension)
        On Error GoTo ErrHandler

        If gObjReportValues.Status = qgP45P46Status.qgStatusAll Then
            robjReport.DataDefinition.FormulaFields.Item("strStatusText").Text = "'- All'"
        ElseIf gObjReportValues.Status = qgP45P46Status.qgStatusSuccessful Then
            robjReport.DataDefinition.FormulaFields.Item("strStatusText").Text = "'- Successful'"
        ElseIf gObjReportValues.Status = qgP45P46Status.qgStatusFailed Then
            robjReport.DataDefinition.FormulaFields.Item("strStatusText").Text = "'- Failed'"
        ElseIf gObjReportValues.Status = qgP45P46Status.qgStatusIncomplete Then
            robjReport.DataDefinition.FormulaFields.Item("strStatusText").Text = "'- Incomplete'"
        ElseIf gObjReportValues.Status = qgP45P46Status.qgStatusNotSent Then
            robjReport.DataDefinition.FormulaFields.Item("strStatusText").Text = "'- Not Sent'"
        End If

        Exit Sub

ErrHandler:
        DisplayErrorMessage(Err)
    End Sub

    Public Sub ERLiabilityInit(ByVal robjReport As rptEmployerLiability)
        On Error GoTo ErrHandler

        ' The period start and end come from gObjReportValues, but the tax year comes from
        ' gobjGlobalData. All three are quoted without apostrophe handling.
        robjReport.DataDefinition.FormulaFields.Item("strStartPeriod").Text = "'" & gObjReportValues.TaxPeriodStart & "'"
        robjReport.DataDefinition.FormulaFields.Item("strEndPeriod").Text = "'" & gObjReportValues.TaxPeriodEnd & "'"
        robjReport.DataDefinition.FormulaFields.Item("strTaxYear").Text = "'" & gobjGlobalData.TaxYear & "'"

        Exit Sub

ErrHandler:
        DisplayErrorMessage(Err)
    End Sub

End Module
