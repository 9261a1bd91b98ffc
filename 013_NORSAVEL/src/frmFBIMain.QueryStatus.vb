' Polls the status of outstanding electronic submissions for the filing type held in
' gobjGlobalData.FBIType, and saves P38A correlation records. QueryStatus asks gobjVELRERIX for
' the pending records of that type. For each record it sets the form's CorrelationID, creates a
' new mobjProcessor, points gobjGlobalData.CurrentCompany and EmployeeList at the owning company
' and employee, and then calls PollStatus. PollStatus is called right after these form and global
' fields are written, so those assignments must stay ahead of each call.
' InsertRecordForP38ACorrelationID and UpdateRecordForP38ACorrelationID save a P38A correlation
' record and then run the bulk P38A update for mlngPKCompany with that record's key.
Option Explicit On

Imports VELRERIX
Partial Friend Class frmFBIMain
	Inherits System.Windows.Forms.Form

#Region "Member Variables"
#End Region

#Region "Custom Methods and Functions"

''' <summary>
''' Returns an empty string when polling finishes and Nothing when an error is trapped. Every path,
''' including the ones that find nothing to poll, ends by closing the form.
''' </summary>
Private Function QueryStatus() As String

    Dim lobjCompanys As clsCompanys
    Dim lobjEmployees As clsEmployees
    Dim lobjEOYTotals As clsEOYTotals
    Dim lobjP38ACorrelationIDs As clsP38ACorrelationIDs
    Dim lobjP46Declarations As clsP46Declarations
    Dim lobjP46ExPatDeclarations As clsP46ExPatDeclarations
    Dim lobjPreviousEmployments As clsPreviousEmployments
    Dim lobjRTILogs As clsRTILogs
    Dim lintCount As Integer
    Dim lobjCompany As clsCompany
    Dim lobjEmployee As clsEmployee
    Dim lobjEOYTotal As clsEOYTotal
    Dim lobjP38ACorrelationID As clsP38ACorrelationID
    Dim lobjP46Declaration As clsP46Declaration
    Dim lobjP46ExPatDeclaration As clsP46ExPatDeclaration
    Dim lobjPreviousEmployment As clsPreviousEmployment
    Dim lobjRTILog As clsRTILog
    Dim lstrFBITypeCaption As String
    Dim lstrClientCode As String
    ' lstrLastCorrelationID is used only by the P38A branch; the other branches compare against
    ' the form's CorrelationID instead.
    Dim lstrLastCorrelationID As String

    lstrFBITypeCaption = ""
    lstrClientCode = ""

    On Error GoTo ErrHand
    lstrLastCorrelationID = ""
    ' The polling timer and the submit button are switched off first, and nothing in this method
    ' turns them back on.
    tmrQueryStatus.Enabled = False
    Me.cmdSubmit.Enabled = False

    ' A zero PKCompany falls back to the current company. The P38A, CIS Verification and CIS
    ' Monthly branches query by this key; the RTI branch makes a similar check with < 1, so
    ' negative keys are replaced there too.
    If PKCompany = 0 Then
        PKCompany = gobjGlobalData.CurrentCompany.PKCompany
    End If

    ' Each P38A correlation record for the company gets its own PollStatus run with a fresh
    ' mobjProcessor. PKP38ACorrelationID, CorrelationID and mobjP38ACorrelationID are set before
    ' the call, so PollStatus sees the record being polled.
    If gobjGlobalData.FBIType = qgFBIType.qgFBIP38A Then
        lobjP38ACorrelationIDs = New clsP38ACorrelationIDs
        If gobjVELRERIX.TorteTecSelectP38AforPolling(PKCompany, lobjP38ACorrelationIDs) Then
            For Each lobjP38ACorrelationID In lobjP38ACorrelationIDs.CollectionObj
                ' Only consecutive duplicates are skipped, because just the last polled ID is
                ' remembered: IDs A, A, B give two polls, while A, B, A give three.
                If lstrLastCorrelationID <> lobjP38ACorrelationID.EOYP38ACorreleationID Then
                    mobjProcessor = New clsSubmissionProcessor()
                    With lobjP38ACorrelationID
                        Me.PKP38ACorrelationID = .PKP38ACorrelationID
                        Me.CorrelationID = .EOYP38ACorreleationID
                    End With
                    mobjP38ACorrelationID = lobjP38ACorrelationID
                    ' Company name and key are refreshed from the current company, which this
                    ' branch never changes.
                    CompanyName_Renamed = gobjGlobalData.CurrentCompany.CompanyName
                    PKCompany = gobjGlobalData.CurrentCompany.PKCompany
                    PollStatus("Query status of P38A's for company " & CompanyName_Renamed)
                    lstrLastCorrelationID = lobjP38ACorrelationID.EOYP38ACorreleationID
                End If
            Next
        Else
            ' Close does not leave the method; execution carries on to the cleanup at the end.
            DisplayInformationMessage("There are no outstanding P38A submissions.")
            Me.Close()
        End If

    ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBIP451 Then
        lobjEmployees = New clsEmployees
        ' lintCount is set to -1 before each selector call in these branches; its value after the
        ' call is not read here.
        lintCount = -1
        If gobjVELRERIX.TorteTecSelectP451forPolling(lobjEmployees, lintCount) Then
            For Each lobjEmployee In lobjEmployees.CollectionObj
                ' The form's CorrelationID still holds what the previous item, or an earlier poll,
                ' left in it, so an employee whose ID matches that value is not polled.
                If Me.CorrelationID <> lobjEmployee.P451CorrelationID Then
                    mobjProcessor = New clsSubmissionProcessor()
                    Me.CorrelationID = lobjEmployee.P451CorrelationID
                    lobjCompanys = New clsCompanys
                    ' The owning company is looked up by the employee's FKCompany. If that lookup
                    ' fails, the employee is skipped with no poll and no message.
                    If gobjVELRERIX.TorteTecSelectEntity("Company", lobjEmployee.FKCompany, lobjCompanys) Then
                        ' EmployeeList is replaced with just this employee's key wrapped in
                        ' commas; for example, PKEmployee 57 gives ",57,".
                        gobjGlobalData.EmployeeList = "," & lobjEmployee.PKEmployee & ","
                        gobjGlobalData.CurrentCompany = lobjCompanys(1)
                        CompanyName_Renamed = gobjGlobalData.CurrentCompany.CompanyName
                        PKCompany = gobjGlobalData.CurrentCompany.PKCompany
                        PollStatus("Query status of P45 Part 1's for company " & CompanyName_Renamed)
                    End If
                End If
            Next
        Else
            DisplayInformationMessage("There are no outstanding P45 Part 1 submissions.")
            Me.Close()
        End If

    ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBIP453 Then
        lobjPreviousEmployments = New clsPreviousEmployments
        lintCount = -1
        If gobjVELRERIX.TorteTecSelectP453forPolling(lobjPreviousEmployments, lintCount) Then
            For Each lobjPreviousEmployment In lobjPreviousEmployments.CollectionObj
                If Me.CorrelationID <> lobjPreviousEmployment.P453CorrelationID Then
                    mobjProcessor = New clsSubmissionProcessor()
                    Me.CorrelationID = lobjPreviousEmployment.P453CorrelationID
                    lobjEmployees = New clsEmployees
                    ' Two lookups are chained here: the employee by FKEmployee, then the company
                    ' by item 1's FKCompany. If either fails, this record is skipped without a
                    ' message.
                    If gobjVELRERIX.TorteTecSelectEntity("Employee", lobjPreviousEmployment.FKEmployee, lobjEmployees) Then
                        lobjCompanys = New clsCompanys
                        If gobjVELRERIX.TorteTecSelectEntity("Company", lobjEmployees(1).FKCompany, lobjCompanys) Then
                            gobjGlobalData.EmployeeList = "," & lobjPreviousEmployment.FKEmployee & ","
                            gobjGlobalData.CurrentCompany = lobjCompanys(1)
                            CompanyName_Renamed = gobjGlobalData.CurrentCompany.CompanyName
                            PKCompany = gobjGlobalData.CurrentCompany.PKCompany
                            PollStatus("Query status of P45 Part 3's for company " & CompanyName_Renamed)
                        End If
                    End If
                End If
            Next
        Else
            DisplayInformationMessage("There are no outstanding P45 Part 3 submissions.")
            Me.Close()
        End If

    ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBIP46Pension Then
        lobjEmployees = New clsEmployees
        lintCount = -1
        If gobjVELRERIX.TorteTecSelectP46PensionforPolling(lobjEmployees, lintCount) Then
            For Each lobjEmployee In lobjEmployees.CollectionObj
                If Me.CorrelationID <> lobjEmployee.P46PenCorrId Then
                    mobjProcessor = New clsSubmissionProcessor()
                    Me.CorrelationID = lobjEmployee.P46PenCorrId
                    ' Reassigning lobjEmployees does not disturb the loop. For Each took the
                    ' collection from lobjEmployees.CollectionObj when the loop began, so the
                    ' variable can be reused as the container for the single-employee lookup.
                    lobjEmployees = New clsEmployees
                    If gobjVELRERIX.TorteTecSelectEntity("Employee", lobjEmployee.PKEmployee, lobjEmployees) Then
                        lobjCompanys = New clsCompanys
                        If gobjVELRERIX.TorteTecSelectEntity("Company", lobjEmployees(1).FKCompany, lobjCompanys) Then
                            gobjGlobalData.EmployeeList = "," & lobjEmployee.PKEmployee & ","
                            gobjGlobalData.CurrentCompany = lobjCompanys(1)
                            CompanyName_Renamed = gobjGlobalData.CurrentCompany.CompanyName
                            PKCompany = gobjGlobalData.CurrentCompany.PKCompany
                            PollStatus("Query status of P46 Pension's for company " & CompanyName_Renamed)
                        End If
                    End If
                End If
            Next
        Else
            DisplayInformationMessage("There are no outstanding P46 Pension submissions.")
            Me.Close()
        End If

    ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBIP46Expat Then
        lobjP46ExPatDeclarations = New clsP46ExPatDeclarations
        lintCount = -1
        ' Expat declarations follow the same employee-then-company lookup as P45 Part 3, keyed by
        ' the declaration's FKEmployee. Its empty-result message is worded the same as the plain
        ' P46 one.
        If gobjVELRERIX.TorteTecSelectP46ExpatforPolling(lobjP46ExPatDeclarations, lintCount) Then
            For Each lobjP46ExPatDeclaration In lobjP46ExPatDeclarations.CollectionObj
                If Me.CorrelationID <> lobjP46ExPatDeclaration.P46ExPatCorrelationID Then
                    mobjProcessor = New clsSubmissionProcessor()
                    Me.CorrelationID = lobjP46ExPatDeclaration.P46ExPatCorrelationID
                    lobjEmployees = New clsEmployees
                    If gobjVELRERIX.TorteTecSelectEntity("Employee", lobjP46ExPatDeclaration.FKEmployee, lobjEmployees) Then
                        lobjCompanys = New clsCompanys
                        If gobjVELRERIX.TorteTecSelectEntity("Company", lobjEmployees(1).FKCompany, lobjCompanys) Then
                            gobjGlobalData.EmployeeList = "," & lobjP46ExPatDeclaration.FKEmployee & ","
                            gobjGlobalData.CurrentCompany = lobjCompanys(1)
                            CompanyName_Renamed = gobjGlobalData.CurrentCompany.CompanyName
                            PKCompany = gobjGlobalData.CurrentCompany.PKCompany
                            PollStatus("Query status of P46 ExPat for company " & CompanyName_Renamed)
                        End If
                    End If
                End If
            Next
        Else
            DisplayInformationMessage("There are no outstanding P46 submissions.")
            Me.Close()
        End If

    ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBIP46 Then
        lobjP46Declarations = New clsP46Declarations
        lintCount = -1
        ' Plain P46 declarations use the same chain as the Expat branch, with P46CorrelationID as
        ' the duplicate key.
        If gobjVELRERIX.TorteTecSelectP46forPolling(lobjP46Declarations, lintCount) Then
            For Each lobjP46Declaration In lobjP46Declarations.CollectionObj
                If Me.CorrelationID <> lobjP46Declaration.P46CorrelationID Then
                    mobjProcessor = New clsSubmissionProcessor()
                    Me.CorrelationID = lobjP46Declaration.P46CorrelationID
                    lobjEmployees = New clsEmployees
                    If gobjVELRERIX.TorteTecSelectEntity("Employee", lobjP46Declaration.FKEmployee, lobjEmployees) Then
                        lobjCompanys = New clsCompanys
                        If gobjVELRERIX.TorteTecSelectEntity("Company", lobjEmployees(1).FKCompany, lobjCompanys) Then
                            gobjGlobalData.EmployeeList = "," & lobjP46Declaration.FKEmployee & ","
                            gobjGlobalData.CurrentCompany = lobjCompanys(1)
                            CompanyName_Renamed = gobjGlobalData.CurrentCompany.CompanyName
                            PKCompany = gobjGlobalData.CurrentCompany.PKCompany
                            PollStatus("Query status of P46 for company " & CompanyName_Renamed)
                        End If
                    End If
                End If
            Next
        Else
            DisplayInformationMessage("There are no outstanding P46 submissions.")
            Me.Close()
        End If

    ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBIWNU Then
        lintCount = -1
        lobjEmployees = New clsEmployees
        ' WNU mirrors the P45 Part 1 branch: the company comes straight from the employee's
        ' FKCompany, with no employee lookup.
        If gobjVELRERIX.TorteTecSelectWNUforPolling(lobjEmployees, lintCount) Then
            For Each lobjEmployee In lobjEmployees.CollectionObj
                If Me.CorrelationID <> lobjEmployee.WNUCorrelationID Then
                    mobjProcessor = New clsSubmissionProcessor()
                    Me.CorrelationID = lobjEmployee.WNUCorrelationID
                    lobjCompanys = New clsCompanys
                    If gobjVELRERIX.TorteTecSelectEntity("Company", lobjEmployee.FKCompany, lobjCompanys) Then
                        gobjGlobalData.EmployeeList = "," & lobjEmployee.PKEmployee & ","
                        gobjGlobalData.CurrentCompany = lobjCompanys(1)
                        CompanyName_Renamed = gobjGlobalData.CurrentCompany.CompanyName
                        PKCompany = gobjGlobalData.CurrentCompany.PKCompany
                        PollStatus("Query status of WNU for company " & CompanyName_Renamed)
                    End If
                End If
            Next
        Else
            DisplayInformationMessage("There are no outstanding WNU submissions.")
            Me.Close()
        End If

    ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBICISVerification Then
        lobjEmployees = New clsEmployees
        ' Both the selection and the company lookup use PKCompany rather than each employee's
        ' FKCompany, so every employee polled here is treated as belonging to the form's company.
        If gobjVELRERIX.TorteTecSelectCISVerificationPolling(PKCompany, lobjEmployees) Then
            For Each lobjEmployee In lobjEmployees.CollectionObj
                If Me.CorrelationID <> lobjEmployee.CISCorrelationID Then
                    mobjProcessor = New clsSubmissionProcessor()
                    Me.CorrelationID = lobjEmployee.CISCorrelationID
                    lobjCompanys = New clsCompanys
                    If gobjVELRERIX.TorteTecSelectEntity("Company", PKCompany, lobjCompanys) Then
                        gobjGlobalData.EmployeeList = "," & lobjEmployee.PKEmployee & ","
                        gobjGlobalData.CurrentCompany = lobjCompanys(1)
                        CompanyName_Renamed = gobjGlobalData.CurrentCompany.CompanyName
                        PKCompany = gobjGlobalData.CurrentCompany.PKCompany
                        PollStatus("Query status of CIS Verification for company " & CompanyName_Renamed)
                    End If
                End If
            Next
        Else
            DisplayInformationMessage("There are no outstanding CIS Verification submissions.")
            Me.Close()
        End If

    ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBICISMonthly Then
        lobjEOYTotals = New clsEOYTotals
        If gobjVELRERIX.TorteTecSelectCISMonthlyReturnPolling(PKCompany, lobjEOYTotals) Then
            For Each lobjEOYTotal In lobjEOYTotals.CollectionObj
                ' Unlike the other branches, there is no duplicate check: every returned total is
                ' polled with its own processor.
                mobjProcessor = New clsSubmissionProcessor()
                Me.CorrelationID = lobjEOYTotal.CISMRCorrelationID
                ' TaxPeriodEnd is set from the total's MonthNumber before PollStatus, so each call
                ' sees its own month.
                gobjGlobalData.TaxPeriodEnd = lobjEOYTotal.MonthNumber
                lobjCompanys = New clsCompanys
                If gobjVELRERIX.TorteTecSelectEntity("Company", PKCompany, lobjCompanys) Then
                    gobjGlobalData.CurrentCompany = lobjCompanys(1)
                    CompanyName_Renamed = gobjGlobalData.CurrentCompany.CompanyName
                    PKCompany = gobjGlobalData.CurrentCompany.PKCompany
                    PollStatus("Query status of CIS Monthly Return for company " & CompanyName_Renamed)
                End If
            Next
        Else
            DisplayInformationMessage("There are no outstanding no CIS Monthly Return submissions.")
            Me.Close()
        End If

    ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_FPS Or _
        gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_EPS Or _
        gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_EYU Or _
        gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_NVR Then

        ' The caption is both the label in the status text and the RTIMessageType value that log
        ' rows must match below.
        Select Case gobjGlobalData.FBIType
            Case qgFBIType.qgFBI_RTI_FPS
                lstrFBITypeCaption = "FPS"
            Case qgFBIType.qgFBI_RTI_EPS
                lstrFBITypeCaption = "EPS"
            Case qgFBIType.qgFBI_RTI_EYU
                lstrFBITypeCaption = "EYU"
            Case qgFBIType.qgFBI_RTI_NVR
                lstrFBITypeCaption = "NVR"
        End Select

        lobjRTILogs = New clsRTILogs
        If PKCompany < 1 Then
            PKCompany = gobjGlobalData.CurrentCompany.PKCompany
        End If

        ' All RTI logs for the company are fetched and filtered in the loop, so the empty-result
        ' message appears only when the fetch itself fails. If logs exist but none match, nothing
        ' is polled and no message is shown.
        If gobjVELRERIX.TorteTecSelectEntityByFK("RTILog", "Company", PKCompany, lobjRTILogs, "") Then
            For Each lobjRTILog In lobjRTILogs.CollectionObj
                ' Only rows with Status "P" and the same message type as the caption are polled,
                ' for example an FPS run ignores EPS rows and rows in any other status.
                If lobjRTILog.Status = "P" And lobjRTILog.RTIMessageType = lstrFBITypeCaption Then
                    mobjProcessor = New clsSubmissionProcessor()
                    Me.CorrelationID = lobjRTILog.RTICorrelationID
                    ' The RTI branch never changes CurrentCompany, so every log is polled under
                    ' the company already selected.
                    CompanyName_Renamed = gobjGlobalData.CurrentCompany.CompanyName
                    ' The status text names the client number when the configuration has
                    ' ClientCodeSet, and the company name otherwise.
                    If gobjGlobalData.CurrentConfiguration.ClientCodeSet Then
                        lstrClientCode = gobjGlobalData.CurrentCompany.ClientNumber
                    Else
                        lstrClientCode = gobjGlobalData.CurrentCompany.CompanyName
                    End If
                    PollStatus("Query status of " & lstrFBITypeCaption & " for company " & lstrClientCode)
                End If
            Next
        Else
            DisplayInformationMessage("There are no outstanding " & lstrFBITypeCaption & " submissions.")
            Me.Close()
        End If
    Else
        ' The remaining types select whole companies by FBIType. Each company is polled once, with
        ' no duplicate check, and PKCompany and CompanyName_Renamed are overwritten for each one.
        lobjCompanys = New clsCompanys
        lintCount = -1
        If gobjVELRERIX.TorteTecSelectCompanyByFBIType(gobjGlobalData.FBIType, lobjCompanys, lintCount) Then
            For Each lobjCompany In lobjCompanys.CollectionObj
                PKCompany = lobjCompany.PKCompany
                CompanyName_Renamed = lobjCompany.CompanyName
                ' Only Full and Complete, P14 Part and P35 Part pick a company correlation ID; for
                ' any other type CorrelationID keeps its previous value.
                If gobjGlobalData.FBIType = qgFBIType.qgFBIFullandComplete Then
                    Me.CorrelationID = lobjCompany.EOYCorreleationID
                ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBIP14Part Then
                    Me.CorrelationID = lobjCompany.EOYP14PartCorreleationID
                ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBIP35Part Then
                    Me.CorrelationID = lobjCompany.EOYP35PartCorreleationID
                End If

                PollStatus("Query status of company " & CompanyName_Renamed)
            Next
        Else
            ' For types other than these three, the empty case closes the form without a message.
            If gobjGlobalData.FBIType = qgFBIType.qgFBIFullandComplete Then
                DisplayInformationMessage("There are no outstanding Full & Complete EOY submissions.")
            ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBIP14Part Then
                DisplayInformationMessage("There are no outstanding P14 Part submissions.")
            ElseIf gobjGlobalData.FBIType = qgFBIType.qgFBIP35Part Then
                DisplayInformationMessage("There are no outstanding P35 Part submissions.")
            End If
            Me.Close()
        End If
    End If

    ' Reached after every branch, including the empty ones: resets the progress bar, releases the
    ' local references and closes the form.
    Me.pgbPoll.Value = 0
    lobjP38ACorrelationIDs = Nothing
    lobjP38ACorrelationID = Nothing
    lobjEmployee = Nothing
    lobjEmployees = Nothing
    lobjPreviousEmployments = Nothing
    lobjPreviousEmployment = Nothing
    lobjP46Declarations = Nothing
    lobjP46Declaration = Nothing
    lobjP46ExPatDeclarations = Nothing
    lobjP46ExPatDeclaration = Nothing
    lobjEOYTotal = Nothing
    lobjEOYTotals = Nothing
    lobjRTILogs = Nothing
    lobjRTILog = Nothing
    Me.Close()

    Return ""

' Labels the error with this method's name and appends Err.Erl to its description, shows it, and
' closes the form.
ErrHand:
    With Err()
        .Source = "frmFBIMain.QueryStatus"
        .Description = .Description & ", Line: " & Err.Erl
    End With

    DisplayErrorMessage(Err)
    Me.Close()
Exit Function
End Function

	''' <summary>
	''' Inserts the given record, then reads back the latest P38ACorrelationID row to learn its new
	''' key and keeps that row in mobjP38ACorrelationID. Then it returns the result of the bulk
	''' update for mlngPKCompany, passing gobjGlobalData.ResubP38ACorrelationID. Returns False if
	''' the insert or the read-back fails or an error is trapped.
	''' </summary>
	Private Function InsertRecordForP38ACorrelationID(ByVal vobjP38ACorrelationID As clsP38ACorrelationID) As Boolean
		Dim lobjP38ACorrelationIDs As clsP38ACorrelationIDs
		Dim lintPKP38ACorrelationID As Integer
		Dim lintNumberRowsAffected As Integer
		
		On Error GoTo ErrHand
		
		If gobjVELRERIX.TorteTecInsertEntity("P38ACorrelationID", vobjP38ACorrelationID, -1) Then
			lobjP38ACorrelationIDs = New clsP38ACorrelationIDs
			' Item 1 of the latest select is taken to be the row just inserted, so its key is the
			' one passed to the bulk update.
			If gobjVELRERIX.TorteTecSelectEntityLatest("P38ACorrelationID", 0, lobjP38ACorrelationIDs) Then
				lintPKP38ACorrelationID = lobjP38ACorrelationIDs.Item(1).PKP38ACorrelationID
				mobjP38ACorrelationID = lobjP38ACorrelationIDs.Item(1)
				InsertRecordForP38ACorrelationID = gobjVELRERIX.TorteTecUpdateP38ACorrelationIDBulk(mlngPKCompany, lintPKP38ACorrelationID, lintNumberRowsAffected, gobjGlobalData.ResubP38ACorrelationID)
			End If
		End If
		
		lobjP38ACorrelationIDs = Nothing
		
Exit Function
ErrHand: 
		' Unlike QueryStatus, this handler leaves the form open; the function returns False after
		' the message.
		With Err()
			.Source = "frmFBIMain.InsertRecordForP38ACorrelationID"
			.Description = .Description & ", Line: " & Err.Erl
		End With
		
		DisplayErrorMessage(Err)
		Exit Function
		
	End Function

	''' <summary>
	''' Updates an existing P38A correlation record and then runs the same bulk update as the insert
	''' path, using the record's own key. Returns the bulk update's result, or False if the entity
	''' update fails or an error is trapped.
	''' </summary>
	Private Function UpdateRecordForP38ACorrelationID(ByVal vobjP38ACorrelationID As clsP38ACorrelationID) As Boolean
		Dim lintPKP38ACorrelationID As Integer
		Dim lintNumberRowsAffected As Integer
		
		On Error GoTo ErrHand
		
		If gobjVELRERIX.TorteTecUpdateEntity("P38ACorrelationID", vobjP38ACorrelationID) Then
			' No read-back is needed because the caller's object already carries
			' PKP38ACorrelationID; it must hold the key of an existing row.
			lintPKP38ACorrelationID = vobjP38ACorrelationID.PKP38ACorrelationID
			UpdateRecordForP38ACorrelationID = gobjVELRERIX.TorteTecUpdateP38ACorrelationIDBulk(mlngPKCompany, lintPKP38ACorrelationID, lintNumberRowsAffected, gobjGlobalData.ResubP38ACorrelationID)
		End If
		
Exit Function
ErrHand: 
		' Same error handling as the insert path: the method name becomes the source, Err.Erl is
		' appended, and the form stays open.
		With Err()
			.Source = "frmFBIMain.UpdateRecordForP38ACorrelationID"
			.Description = .Description & ", Line: " & Err.Erl
		End With
		
		DisplayErrorMessage(Err)
		Exit Function
		
	End Function
	
#End Region

End Class
