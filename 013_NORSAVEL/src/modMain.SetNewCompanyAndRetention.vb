' Switches the application to a chosen company and provides lookups that other screens depend on.
' SetNewCompany takes the company picked in frmMain's combo, or keeps the current one, and reloads
' it into gobjGlobalData. In order, it then rebuilds the MDI menu, finds the user's link to that
' company, sets the pay frequency and calculation combos, and refreshes the tree, caption and
' combo colour. After that it calls SetCostings, the optional external database connection and
' ShowReenrolmentForm. Most other functions read gobjGlobalData.CurrentCompany, so their results
' follow whichever company SetNewCompany or RepopulateGlobalCurrentCompany last stored. Errors
' whose Source is NORSAVEL (in GetSQL, the assembly name) are relabelled with the function's name,
' then either shown to the user or re-raised to the caller.
Partial Module modMain
	
	''' <summary>
	''' Reloads the current company by its own PKCompany so that gobjGlobalData.CurrentCompany picks
	''' up fresh values. Returns True only when the select succeeds, and False when it fails or when
	''' an exception was caught and shown.
	''' </summary>
	Public Function RepopulateGlobalCurrentCompany() As Object
		Dim lblnSuccess As Boolean
		Dim lobjCompanys As VELRERIX.clsCompanys
        Dim lfrmMain As frmMain
		
		Try
			lblnSuccess = False
			
			lobjCompanys = New VELRERIX.clsCompanys
			
			' Only the first item of the result replaces the current company; if the select fails,
			' the old object is kept.
			If gobjVELRERIX.TorteTecSelectEntity("Company", gobjGlobalData.CurrentCompany.PKCompany, lobjCompanys) Then
                gobjGlobalData.CurrentCompany = lobjCompanys.Item(1)

				lblnSuccess = True
			End If
		Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
		End Try
		
		RepopulateGlobalCurrentCompany = lblnSuccess
		
	End Function
	
	''' <summary>
	''' Makes the company chosen in frmMain's combo current and refreshes every setting and control
	''' that depends on it. vstrCompanyName is used only for the tree and the window caption, not to
	''' find the company. Nothing assigns the result, so callers always get False.
	''' </summary>
	Public Function SetNewCompany(ByVal vstrCompanyName As String) As Boolean
		Dim lrstCompanyDetail As New DataSet
		Dim llngCurrentCo As Integer
		Dim lobjCompany As VELRERIX.clsCompany
		Dim lobjCompanys As VELRERIX.clsCompanys
		Dim lobjEmployeesForCompanys As VELRERIX.clsEmployeesForCompanys
		Dim lobjUserCompany As VELRERIX.clsUserCompany
		Dim lobjUserCompanys As VELRERIX.clsUserCompanys
		Dim lobjDataItem As DataItem
        Dim lfrmMain As frmMain
        Dim lfrmMDI As frmMDI
        Dim lcolOpenForms As FormCollection
		
		On Error GoTo SetNewCompany_Error
		
        ' Both forms are looked up by name among the open forms, so frmMain and frmMdi must
        ' already be open; if frmMain is absent, the next line fails into the error handler.
        lcolOpenForms = System.Windows.Forms.Application.OpenForms
        lfrmMain = lcolOpenForms.Item("frmMain")
        lfrmMDI = lcolOpenForms.Item("frmMdi")
        
		' With no combo selection, the current company's key is kept and the call just reloads
		' that company; otherwise the selected DataItem's ID is the company key, e.g. an item with
		' ID 12 makes llngCurrentCo 12.
		If lfrmMain.cboCompany.SelectedIndex = -1 Then
            llngCurrentCo = gobjGlobalData.CurrentCompany.PKCompany
		Else
			
			lobjDataItem = lfrmMain.cboCompany.Items.Item(lfrmMain.cboCompany.SelectedIndex)
			
            llngCurrentCo = lobjDataItem.ID
		End If
		
		lobjCompanys = New VELRERIX.clsCompanys


        ' If the select finds nothing, CurrentCompany keeps its old value, while the user-company
        ' lookup below still uses llngCurrentCo.
        If gobjVELRERIX.TorteTecSelectEntity("Company", llngCurrentCo, lobjCompanys) Then

			lobjCompany = New VELRERIX.clsCompany
			lobjCompany = lobjCompanys.Item(1)

            gobjGlobalData.CurrentCompany = lobjCompany

            lobjCompany = Nothing

        End If

		' The menu is rebuilt before the user's link is searched, so EnableMenu acts on the new
		' menu. If no user-company record matches, CurrentUserCompany keeps its previous value and
		' EnableMenu is not called.
		Call frmMDI.CreateMenu()
		lobjUserCompanys = New VELRERIX.clsUserCompanys
		Call gobjVELRERIX.TorteTecSelectUserCompanysForCompany(llngCurrentCo, lobjUserCompanys)
		' Stops at the first record whose FKUser is the logged-on user's PKUser.
		For Each lobjUserCompany In lobjUserCompanys.CollectionObj
            If lobjUserCompany.FKUser = gobjGlobalData.CurrentUser.PKUser Then
                gobjGlobalData.CurrentUserCompany = lobjUserCompany

                Call frmMDI.EnableMenu()

                Exit For
            End If
		Next lobjUserCompany

        ' Uses CurrentCompany's key rather than llngCurrentCo, then selects the matching pay
        ' frequency entry in the MDI combo through its item data.
        gobjGlobalData.PayFrequency = ReturnCompanyPayFrequency(gobjGlobalData.CurrentCompany.PKCompany)
        With lfrmMDI
            .cboPayFrequency.SelectedIndex = GetListIndexFromItemDataCbo(frmMDI.cboPayFrequency, gobjGlobalData.PayFrequency)
            ' A PKCompany of -1 sets both calculation combos to their first entry instead of
            ' matching the company's NICMethod and CalculationType through item data.
            If gobjGlobalData.CurrentCompany.PKCompany = -1 Then
                .cboNICalc.SelectedIndex = 0
                .cboCalcType.SelectedIndex = 0
            Else
                .cboNICalc.SelectedIndex = GetListIndexFromItemDataCbo(.cboNICalc, gobjGlobalData.CurrentCompany.NICMethod)
                .cboCalcType.SelectedIndex = GetListIndexFromItemDataCbo(.cboCalcType, gobjGlobalData.CurrentCompany.CalculationType)
            End If
        End With
        
        ' The tree gets the trimmed name, while the caption below uses the name as passed.
        lfrmMain.PopulateTreeView(vstrCompanyName.Trim)
		
		' Reset runs only when the user is not in QPayMode.
		If gobjGlobalData.CurrentUser.QPayMode = False Then
			Reset()
		End If
		
        lfrmMain.Text = "Payroll Processing - " & vstrCompanyName
		
        ' Colour precedence: unaccepted pay periods in QPayMode come before a parallel run, and
        ' otherwise the standard window colour is restored so a previous company's colour does not
        ' remain.
        If gobjGlobalData.CurrentCompany.PayPeriodsAccepted = False And gobjGlobalData.CurrentUser.QPayMode = True Then
            lfrmMain.cboCompany.BackColor = System.Drawing.ColorTranslator.FromOle(255)
        Else
            If gobjGlobalData.CurrentCompany.ParallelRun Then
                lfrmMain.cboCompany.BackColor = System.Drawing.ColorTranslator.FromOle(&H80C0FF)
            Else
                lfrmMain.cboCompany.BackColor = System.Drawing.SystemColors.Window
            End If
        End If

        ' Sets gobjGlobalData.Costing for the new company before the configuration flags and the
        ' external connection are handled.
        Call SetCostings(gobjGlobalData.CurrentCompany.PKCompany)

        'Check that all the current employees of the High Level company are not also
        'employed in this logged on umbrella company
        lobjEmployeesForCompanys = New VELRERIX.clsEmployeesForCompanys

        If gobjVELRERIX.TorteTecSelectEmployeesForCompany(gobjGlobalData.CurrentCompany.PKCompany, True, lobjEmployeesForCompanys) Then

        End If

        ' UmbrellaCompany is True only for CalculationType 2 and is set back to False for any
        ' other value, so switching company never carries it over from the previous one.
        If gobjGlobalData.CurrentCompany.CalculationType = 2 Then

            gobjGlobalData.CurrentConfiguration.UmbrellaCompany = True
        Else
            gobjGlobalData.CurrentConfiguration.UmbrellaCompany = False
        End If

        'GALRALIA code
        If gobjGlobalData.CurrentCompany.GALRALIACompanyDatabaseID > 0 Then

            ' A positive company database ID creates a COM object by ProgID and stores it in
            ' gobjGlobalData.GalraliaGBA. ConnectToGALRALIADatabase then receives it with the
            ' configured server, instance and system database ID; a failed connection changes
            ' nothing here.
            gobjGlobalData.GalraliaGBA = CreateObject("GBAAPI.GBA")
            If ConnectToGALRALIADatabase(gobjGlobalData.CurrentConfiguration.GALRALIAServerName, gobjGlobalData.CurrentConfiguration.GALRALIAInstanceName, gobjGlobalData.CurrentConfiguration.GALRALIASystemDatabaseID, gobjGlobalData.CurrentCompany.GALRALIACompanyDatabaseID, gobjGlobalData.GalraliaGBA) Then

                'Do nothing
            End If

        End If

        ' Runs last, once company, costings and configuration flags are in place.
        Call ShowReenrolmentForm()

        lfrmMain = Nothing
		
		
		Exit Function
		
' Errors are shown to the user rather than re-raised, so a switch that stopped part way leaves the
' earlier steps applied and the caller is not told.
SetNewCompany_Error: 

        Dim lerrError As ErrObject
        lerrError = Err
        If UCase(lerrError.Source) = "NORSAVEL" Then
            lerrError.Source = "modMain.SetNewCompany"
        End If

        DisplayErrorMessage(Err)

        lerrError = Nothing
		
	End Function
	
	
	''' <summary>
	''' Loads every customer and returns the PKCustomer of the first one whose CustomerCode equals
	''' "(None)"; returns -1 when none matches or the select fails.
	''' </summary>
	Public Function GetNoneCustomerRecord() As Integer
		Dim lobjCustomers As VELRERIX.clsCustomers
		Dim lobjCustomer As VELRERIX.clsCustomer
		
		On Error GoTo GetNoneCustomerRecord_Error
		
        ' -1 is set first so that every path which does not find the record returns it.
        GetNoneCustomerRecord = -1
		
		lobjCustomers = New VELRERIX.clsCustomers
		
		If gobjVELRERIX.TorteTecSelectEntities("Customer", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFieldsAll, lobjCustomers) Then
			
			For Each lobjCustomer In lobjCustomers.CollectionObj
				If lobjCustomer.CustomerCode = "(None)" Then
					
					GetNoneCustomerRecord = lobjCustomer.PKCustomer
					
					Exit For
				End If
			Next lobjCustomer
			
		End If
		
		Exit Function
GetNoneCustomerRecord_Error: 

        Dim lerrError As ErrObject
        lerrError = Err
        If UCase(lerrError.Source) = "NORSAVEL" Then
            lerrError.Source = "modMain.GetNoneCustomerRecord"
        End If

        ' Re-raises to the caller with the possibly renamed source, so an error propagates instead
        ' of returning -1.
        Call lerrError.Raise(Err.Number, lerrError.Source, Err.Description)

        lerrError = Nothing
		
	End Function
	
	''' <summary>
	''' Same search as GetNoneCustomerRecord, over billing rates by RateCode, returning
	''' PKBillingRate or -1.
	''' </summary>
	Public Function GetNoneBillingRateRecord() As Integer
		
		Dim lobjBillingRates As VELRERIX.clsBillingRates
		Dim lobjBillingRate As VELRERIX.clsBillingRate
		
        On Error GoTo GetNoneBillingRateRecord_Error

        GetNoneBillingRateRecord = -1
		
		lobjBillingRates = New VELRERIX.clsBillingRates
		
		If gobjVELRERIX.TorteTecSelectEntities("BillingRate", VELRERIX.clsQTACBL.TorteTecFieldSelectionEnum.qgFieldsAll, lobjBillingRates) Then
			
			For Each lobjBillingRate In lobjBillingRates.CollectionObj
				If lobjBillingRate.RateCode = "(None)" Then
					
					GetNoneBillingRateRecord = lobjBillingRate.PKBillingRate
					
					Exit For
				End If
			Next lobjBillingRate
			
		End If
		
		
		Exit Function
GetNoneBillingRateRecord_Error: 

        Dim lerrError As ErrObject
        lerrError = Err
        If UCase(lerrError.Source) = "NORSAVEL" Then
            lerrError.Source = "modMain.GetNoneBillingRateRecord"
        End If

        Call lerrError.Raise(Err.Number, lerrError.Source, Err.Description)

        lerrError = Nothing
		
	End Function
	
	''' <summary>
	''' Sets gobjGlobalData.Costing from the first CompanyExtension row linked to the company by
	''' foreign key, and falls back to qgCostingNone when no row is found. Errors are displayed, not
	''' raised.
	''' </summary>
	Public Function SetCostings(ByVal vlngPKCompany As Integer) As Boolean
		
		Dim lobjCompanyExtensions As VELRERIX.clsCompanyExtensions
		
        On Error GoTo SetCostings_Error

        lobjCompanyExtensions = New VELRERIX.clsCompanyExtensions

        If gobjVELRERIX.TorteTecSelectEntityByFK("CompanyExtension", "Company", vlngPKCompany, lobjCompanyExtensions) Then

            gobjGlobalData.Costing = lobjCompanyExtensions.Item(1).Costings
        Else
            gobjGlobalData.Costing = modEnums.qgCosting.qgCostingNone
        End If


        Exit Function
SetCostings_Error:

        Dim lerrError As ErrObject
        lerrError = Err
        If UCase(lerrError.Source) = "NORSAVEL" Then
            lerrError.Source = "modMain.SetCostings"
        End If

        Call modGeneric.DisplayErrorMessage(Err)

        lerrError = Nothing
		
	End Function
	
	''' <summary>
	''' Returns the body of a stored procedure's first SELECT as one line of SQL, read through
	''' sp_helptext, which returns an object's definition one row per line in a Text column. An
	''' empty string comes back when nothing is found.
	''' </summary>
	Public Function GetSQL(ByVal vstrQueryName As String, ByRef rcnn As ADODB.Connection, Optional ByVal vlngProcedureType As modEnums.qgProcedureTypeEnum = modEnums.qgProcedureTypeEnum.qgProcedureTypeStoredProcedure) As String

		Dim lcmd As New ADODB.Command
		Dim lstrDatabaseName As String = ""
		Dim lstrDatabasePath As String = ""
		Dim lstrDataSource As String = ""
        Dim lintPos As Integer
        Dim lblnStartRecording As Boolean

        On Error GoTo GetSQL_Error

        Call GetDatabaseName(lstrDatabaseName)
        Call GetDatabasePath(lstrDatabasePath)
        Call GetDataSource(lstrDataSource)
        lblnStartRecording = False
        Dim lstrSQLString As String = ""

        Dim lrstQuery As New ADODB.Recordset

        ' Single quotes in the name are doubled so it stays one string literal, e.g. qry'X becomes
        ' 'qry''X' inside the exec statement.
        If gobjVELRERIX.TorteTecSelectRecordset("exec sp_helptext '" & Replace(vstrQueryName, "'", "''") & "'", lrstQuery, 1) Then
            If lrstQuery.BOF And lrstQuery.EOF Then
            Else
                lrstQuery.MoveFirst()
                Do While lrstQuery.EOF = False

                    ' Reading stops at the first row that begins with GO, so text after a batch
                    ' separator is never included.
                    If Left(lrstQuery.Fields("Text").Value, 2) = "GO" Then
                        Exit Do
                    End If


                    ' Only lines before the start are searched, and not those containing
                    ' "NOT in (SELECT", so a subquery line is not taken as the start of the statement.
                    lintPos = 0
                    If Not lblnStartRecording AndAlso InStr(1, lrstQuery.Fields("Text").Value, "NOT in (SELECT") = 0 Then
                        ' "SELECT qry" is preferred to a bare "SELECT " on the same row, and Mid
                        ' keeps the text from the match onward. For example, the row "AS SELECT a
                        ' FROM t" matches at position 4 and keeps "SELECT a FROM t".
                        lintPos = InStr(1, lrstQuery.Fields("Text").Value, "SELECT qry")
                        If lintPos = 0 Then
                            lintPos = InStr(1, lrstQuery.Fields("Text").Value, "SELECT ")
                        End If
                    End If

                    If lintPos > 0 Then
                        lblnStartRecording = True
                        lstrSQLString = lstrSQLString & Mid(lrstQuery.Fields("Text").Value, lintPos)
                    Else
                        ' Once a SELECT has been seen, later lines are appended whole.
                        ' Lines before the first match are skipped.
                        If lblnStartRecording Then
                            lstrSQLString = lstrSQLString & lrstQuery.Fields("Text").Value
                        End If
                    End If
                    lrstQuery.MoveNext()

                Loop

            End If
        End If
        ' Joined rows keep their line breaks, so CR and LF become spaces and semicolons are
        ' dropped to give one statement. Trim runs before the replacements, so spaces made from
        ' trailing breaks stay at the end.
        lstrSQLString = Trim(lstrSQLString)

        lstrSQLString = Replace(lstrSQLString, vbLf, " ")
        lstrSQLString = Replace(lstrSQLString, Chr(13), " ")
        lstrSQLString = Replace(lstrSQLString, ";", "")


        GetSQL = lstrSQLString
		Exit Function
GetSQL_Error: 
        Dim lerrError As ErrObject
        lerrError = Err
        ' This handler matches the source against the assembly name instead of the fixed NORSAVEL
        ' text used by the other handlers.
        If lerrError.Source = My.Application.Info.AssemblyName Then
            lerrError.Source = "modMain.GetSQL"
        End If

        Call lerrError.Raise(Err.Number, lerrError.Source, Err.Description)
        lerrError = Nothing
    End Function

    ''' <summary>
    ''' Finds the pay period in the current company's calendar for the given frequency and returns
    ''' its start and end dates through rstrFirstPayDate and rstrLastPayDate. Returns True whenever
    ''' no error occurs, even if no period matches, in which case both dates keep the values passed
    ''' in.
    ''' </summary>
    Public Function RetrieveLeaveStartDate(ByRef rstrLastPayDate As Date, ByVal vlngPayPeriod As Integer, ByVal vstrPayFrequency As String, ByRef rstrFirstPayDate As Date) As Boolean
        Dim lobjCompanyFourWeeks As VELRERIX.clsCompanyFourWeeks
        Dim lobjCompanyFourWeek As VELRERIX.clsCompanyFourWeek
        Dim lobjCompanyMonths As VELRERIX.clsCompanyMonths
        Dim lobjCompanyMonth As VELRERIX.clsCompanyMonth
        Dim lobjCompanyTwoWeeks As VELRERIX.clsCompanyTwoWeeks
        Dim lobjCompanyTwoWeek As VELRERIX.clsCompanyTwoWeek

        Dim lobjCompanyWeeks As VELRERIX.clsCompanyWeeks
        Dim lobjCompanyWeek As VELRERIX.clsCompanyWeek


        On Error GoTo RetrieveLeaveStartDate_Error

        RetrieveLeaveStartDate = True

        ' Only "Weekly", "2-weekly" and "4-weekly" are matched literally; any other value falls
        ' through to the monthly table.
        Select Case vstrPayFrequency
            Case "Weekly"
                lobjCompanyWeeks = New VELRERIX.clsCompanyWeeks
                If gobjVELRERIX.TorteTecSelectCompanyWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, lobjCompanyWeeks) Then
                    For Each lobjCompanyWeek In lobjCompanyWeeks.CollectionObj
                        ' Matches on WeekNumber, e.g. vlngPayPeriod 3 for a weekly company returns
                        ' the start and end dates of week 3.
                        If lobjCompanyWeek.WeekNumber = vlngPayPeriod Then
                            rstrLastPayDate = lobjCompanyWeek.WeekEndDate
                            rstrFirstPayDate = lobjCompanyWeek.WeekStartDate
                            Exit For
                        End If
                    Next lobjCompanyWeek
                End If
            Case Is = "2-weekly"
                lobjCompanyTwoWeeks = New VELRERIX.clsCompanyTwoWeeks
                If gobjVELRERIX.TorteTecSelectCompanyTwoWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, lobjCompanyTwoWeeks) Then
                    For Each lobjCompanyTwoWeek In lobjCompanyTwoWeeks.CollectionObj
                        If lobjCompanyTwoWeek.WeekNumber = vlngPayPeriod Then
                            rstrLastPayDate = lobjCompanyTwoWeek.WeekEndDate
                            rstrFirstPayDate = lobjCompanyTwoWeek.WeekStartDate
                            Exit For
                        End If
                    Next lobjCompanyTwoWeek
                End If
            Case Is = "4-weekly"
                lobjCompanyFourWeeks = New VELRERIX.clsCompanyFourWeeks
                If gobjVELRERIX.TorteTecSelectCompanyFourWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, lobjCompanyFourWeeks) Then
                    For Each lobjCompanyFourWeek In lobjCompanyFourWeeks.CollectionObj
                        If lobjCompanyFourWeek.WeekNumber = vlngPayPeriod Then
                            rstrLastPayDate = lobjCompanyFourWeek.WeekEndDate
                            rstrFirstPayDate = lobjCompanyFourWeek.WeekStartDate
                            Exit For
                        End If
                    Next lobjCompanyFourWeek
                End If
            Case Else
                lobjCompanyMonths = New VELRERIX.clsCompanyMonths
                If gobjVELRERIX.TorteTecSelectCompanyMonthsForCompany(gobjGlobalData.CurrentCompany.PKCompany, lobjCompanyMonths) Then
                    For Each lobjCompanyMonth In lobjCompanyMonths.CollectionObj
                        ' Monthly periods match on MonthNumber and use the month's start and end
                        ' dates.
                        If lobjCompanyMonth.MonthNumber = vlngPayPeriod Then
                            rstrLastPayDate = lobjCompanyMonth.MonthEndDate
                            rstrFirstPayDate = lobjCompanyMonth.MonthStartDate
                            Exit For
                        End If
                    Next lobjCompanyMonth
                End If
        End Select


        Exit Function

RetrieveLeaveStartDate_Error:

        Dim lerrError As ErrObject
        lerrError = Err
        If UCase(lerrError.Source) = "NORSAVEL" Then
            lerrError.Source = "modMain.RetrieveLeaveStartDate"
        End If

        Call lerrError.Raise(Err.Number, lerrError.Source, Err.Description)

        lerrError = Nothing

    End Function

    ''' <summary>
    ''' Flags that an employee is being deleted and sets the three WhereLevel filters from the
    ''' current employee. A level is cleared when the employee's key equals the record that the
    ''' matching Identify function returns for the current company.
    ''' </summary>
    Public Function PrepForDeleteEmp() As Boolean

        Dim llngCurrentDepartmentID As Integer
        Dim llngCurrentDivisionID As Integer
        Dim llngCurrentLocationID As Integer
        Dim lobjLocations As New VELRERIX.clsLocations
        Dim lblnOK As Boolean
        Dim lobjDivisions As New VELRERIX.clsDivisions
        Dim lobjDepartments As New VELRERIX.clsDepartments

        On Error GoTo PrepForDeleteEmp_Error

        ' Set before any lookup, so DeletedEmp stays True even if a lookup below raises.
        gobjGlobalData.DeletedEmp = True

        Call modLookUps.SelectDepartmentRecords(lobjDepartments)
        Call modLookUps.SelectDivisionRecords(lobjDivisions)
        Call modLookUps.SelectLocationRecords(lobjLocations)


        ' Each Identify call fills its ID by reference, and those IDs are compared with the
        ' employee's foreign keys below.
        lblnOK = IdentifyDepartmentRecord("", lobjDepartments, llngCurrentDepartmentID, gobjGlobalData.CurrentCompany.PKCompany)
        lblnOK = IdentifyDivisionRecord("", lobjDivisions, llngCurrentDivisionID, gobjGlobalData.CurrentCompany.PKCompany)
        lblnOK = IdentifyLocationRecord("", lobjLocations, llngCurrentLocationID, gobjGlobalData.CurrentCompany.PKCompany)

        ' Level 1 is department. When it equals the identified ID, the level is cleared to
        ' qgDisplayLevelNone with value -1; otherwise it filters on the employee's department,
        ' e.g. FKDepartment 7 against an identified 5 gives Department with value 7.
        If gobjGlobalData.CurrentEmployee.FKDepartment = llngCurrentDepartmentID Then
            gobjGlobalData.WhereLevel1Field = modEnums.qgDisplayLevelsEnum.qgDisplayLevelNone
            gobjGlobalData.WhereLevel1Value = -1
        Else
            gobjGlobalData.WhereLevel1Field = modEnums.qgDisplayLevelsEnum.qgDisplayLevelDepartment
            gobjGlobalData.WhereLevel1Value = gobjGlobalData.CurrentEmployee.FKDepartment
        End If

        ' Level 2 follows the same rule for division.
        If gobjGlobalData.CurrentEmployee.FKDivision = llngCurrentDivisionID Then
            gobjGlobalData.WhereLevel2Field = modEnums.qgDisplayLevelsEnum.qgDisplayLevelNone
            gobjGlobalData.WhereLevel2Value = -1
        Else
            gobjGlobalData.WhereLevel2Field = modEnums.qgDisplayLevelsEnum.qgDisplayLevelDivision
            gobjGlobalData.WhereLevel2Value = gobjGlobalData.CurrentEmployee.FKDivision
        End If

        ' Level 3 follows the same rule for location.
        If gobjGlobalData.CurrentEmployee.FKLocation = llngCurrentLocationID Then
            gobjGlobalData.WhereLevel3Field = modEnums.qgDisplayLevelsEnum.qgDisplayLevelNone
            gobjGlobalData.WhereLevel3Value = -1
        Else
            gobjGlobalData.WhereLevel3Field = modEnums.qgDisplayLevelsEnum.qgDisplayLevelLocation
            gobjGlobalData.WhereLevel3Value = gobjGlobalData.CurrentEmployee.FKLocation
        End If


        Exit Function

PrepForDeleteEmp_Error:

        Dim lerrError As ErrObject
        lerrError = Err
        If UCase(lerrError.Source) = "NORSAVEL" Then
            lerrError.Source = "modMain.PrepForDeleteEmp"
        End If

        Call lerrError.Raise(Err.Number, lerrError.Source, Err.Description)

        lerrError = Nothing

    End Function

    ''' <summary>
    ''' Returns True when any addition of the current company has the Description "Retention
    ''' Released", and False when none does or the select fails. Errors are re-raised with the
    ''' function's name as source.
    ''' </summary>
    Public Function CheckForRetentionAddition() As Boolean

        On Error GoTo CheckForRetentionAddition_Error

        Dim lobjAdditionDeductions As New VELRERIX.clsAdditionDeductions
        Dim lobjAddition As VELRERIX.clsAdditionDeduction

        Dim blnRetentionAddition As Boolean = False

        If gobjVELRERIX.TorteTecSelectAdditionsForCompany(gobjGlobalData.CurrentCompany.PKCompany, lobjAdditionDeductions) Then
            For Each lobjAddition In lobjAdditionDeductions.CollectionObj
                If lobjAddition.Description = "Retention Released" Then
                    blnRetentionAddition = True
                End If
            Next
        End If

        CheckForRetentionAddition = blnRetentionAddition


        Exit Function

CheckForRetentionAddition_Error:

        Dim lerrError As ErrObject
        lerrError = Err
        If UCase(lerrError.Source) = "NORSAVEL" Then
            lerrError.Source = "modMain.CheckForRetentionAddition"
        End If

        Call lerrError.Raise(Err.Number, lerrError.Source, Err.Description)

        lerrError = Nothing

    End Function

    ''' <summary>
    ''' Returns True when any deduction of the current company has the Description "Retention
    ''' Labour", and False when none does or the select fails. Errors are re-raised like
    ''' CheckForRetentionAddition.
    ''' </summary>
    Public Function CheckForRetentionDeduction() As Boolean

        On Error GoTo CheckForRetentionDeduction_Error

        Dim lobjDeductions As New VELRERIX.clsAdditionDeductions
        Dim lobjDeduction As VELRERIX.clsAdditionDeduction
        Dim blnRetentionDeduction As Boolean = False

        If gobjVELRERIX.TorteTecSelectDeductionsForCompany(gobjGlobalData.CurrentCompany.PKCompany, lobjDeductions) Then
            For Each lobjDeduction In lobjDeductions.CollectionObj
                If lobjDeduction.Description = "Retention Labour" Then
                    blnRetentionDeduction = True
                End If
            Next
        End If

        CheckForRetentionDeduction = blnRetentionDeduction

        Exit Function

CheckForRetentionDeduction_Error:

        Dim lerrError As ErrObject
        lerrError = Err
        If UCase(lerrError.Source) = "NORSAVEL" Then
            lerrError.Source = "modMain.CheckForRetentionDeduction"
        End If

        Call lerrError.Raise(Err.Number, lerrError.Source, Err.Description)

        lerrError = Nothing

    End Function
End Module
