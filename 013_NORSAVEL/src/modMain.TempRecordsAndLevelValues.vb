' Helpers for a payroll run that work through the gobjVELRERIX data layer. They remove or create
' temporary pay-related rows, refresh the shared current employee, turn department, division and
' location keys into display names, and find a pay frequency for a selection of employees. Several
' routines read and change shared state: the open frmMain form's Pay and PayNIs objects, and
' gobjGlobalData's current employee, company and user. Those must be set before the call. Keys of
' inserted rows are found by selecting the latest row of that entity straight after the insert.
' ReturnDeptDivLoc calls ReturnLevelValue once per level, and ReturnLevelValue calls
' ReturnLevelDescription.
Option Strict Off
Option Explicit On

Imports VELRERIX
Imports BRASAVEL
Imports TelreNia1718
Imports System.Xml
Imports System.IO
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports System.Data.DataRow
Imports ADODB
Imports System.Collections.Generic
Imports System.Drawing.Printing
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Principal
Imports System.Net.Security
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports Microsoft.Office.Interop
Imports System.Xml.Serialization

Partial Module modMain

    ''' <summary>
    ''' Does work only when vblnCreateTempPayRecord is set; otherwise it returns False. It returns
    ''' the result of the last delete it attempted.
    ''' </summary>
    Public Function DeleteTempRecords(ByVal vlngPKPay As Integer, _
                                      ByRef rlngPKPayAddition() As Integer, _
                                      ByRef rlngPKPayDeduction() As Integer, _
                                      ByRef rlngPKPayPension() As Integer, _
                                      ByVal vblnCreateTempPayRecord As Boolean, _
                                      ByVal vlngPKEmployee As Integer, _
                                      ByRef rlngPKPayNI() As Integer) As Boolean

        'DESCRIPTION:   When cancelling an existing payroll, delete the temp pay and PayDeails

        On Error GoTo ErrHandler

        ' If frmMain is not open, frmMainOpen is Nothing and the first use of its Pay member fails
        ' into the handler, which re-raises the error.
        Dim objFrmMainColl As FormCollection = Application.OpenForms
        Dim frmMainOpen As frmMain = (CType(objFrmMainColl("frmMain"), frmMain))
        Dim lngReturn As Integer


        DeleteTempRecords = False

        If vblnCreateTempPayRecord Then
            ' The delete call receives the whole shared Pay object, so its PKPay is set to the key
            ' to delete only for that call. The form's own key is saved here and put back just
            ' after.
            lngReturn = frmMainOpen.Pay.PKPay
            frmMainOpen.Pay.PKPay = vlngPKPay
            'delete the PAy
            DeleteTempRecords = gobjVELRERIX.TorteTecDeleteEntity("Pay", frmMainOpen.Pay)
            frmMainOpen.Pay.PKPay = lngReturn

            ' The employee row is removed only outside QPay mode and when the assistant record is
            ' not dirty. The current employee's key is swapped in the same way. The key is then
            ' left at -1 so CurrentEmployee no longer names the deleted row. This result replaces
            ' the result of the pay delete.
            If Not gobjGlobalData.CurrentUser.QPayMode And Not gobjGlobalData.AssistantRecordDirty Then
                gobjGlobalData.CurrentEmployee.PKEmployee = vlngPKEmployee
                DeleteTempRecords = gobjVELRERIX.TorteTecDeleteEntity("Employee", gobjGlobalData.CurrentEmployee)
                gobjGlobalData.CurrentEmployee.PKEmployee = -1
            End If

            ' Links the form's Pay to the current employee key. That key is -1 if the employee was
            ' deleted above, otherwise whatever CurrentEmployee already held.
            frmMainOpen.Pay.FKEmployee = gobjGlobalData.CurrentEmployee.PKEmployee
        End If

        frmMainOpen = Nothing

        Exit Function

ErrHandler:

        ' Only errors whose source is "NORSAVEL" (any case) are relabelled with this routine's
        ' name. All errors are re-raised to the caller.
        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "modMain.DeleteTempRecords"
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function


    ''' <summary>
    ''' Loads every deduction for the employee and returns True at the first one whose LoanAmount is
    ''' positive and greater than its BFLoanDeduction. For example, LoanAmount 500 with
    ''' BFLoanDeduction 200 gives True, while 500 with 500 gives False. No qualifying deduction
    ''' gives False.
    ''' </summary>
    Public Function OutstandingLoans(ByVal vlngPKEmployee As Integer) As Boolean

        On Error GoTo ErrHandler

        Dim objEmpDeductions As New clsEmployeeAdditionDeductions
        Dim objEmpDeductionTemp As VELRERIX.clsEmployeeAdditionDeduction

        'Fetch All Employee Deductions
        OutstandingLoans = gobjVELRERIX.TorteTecSelectEmployeeDeductions(vlngPKEmployee, objEmpDeductions)

        ' The answer is reset to False here, so only the loop below can make it True.
        OutstandingLoans = False

        For Each objEmpDeductionTemp In objEmpDeductions.CollectionObj
            With objEmpDeductionTemp
                ' Both tests must pass; a zero or negative LoanAmount never counts as outstanding,
                ' whatever BFLoanDeduction holds.
                If .LoanAmount > 0.0 Then
                    If .LoanAmount > .BFLoanDeduction Then
                        OutstandingLoans = True
                        Exit For
                    End If
                End If
            End With
        Next

        Exit Function

ErrHandler:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "modMain.OutstandingLoans"
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Re-reads the current employee's row by its key and replaces the shared
    ''' gobjGlobalData.CurrentEmployee with the fresh object, so later code sees values changed
    ''' during processing. It returns the select's result, or False when no current employee is
    ''' loaded.
    ''' </summary>
    Public Function UpdateCurrentEmployee() As Boolean

        'DESCRIPTION:   The employee record is brought back after doing most of the processing
        '               ie: Salary MSF and this routine updates the employee in the frmQuestionaire 

        On Error GoTo ErrHandler

        Dim objEmployeesTemp As clsEmployees

        If Not gobjGlobalData.CurrentEmployee Is Nothing Then

            objEmployeesTemp = New clsEmployees

            UpdateCurrentEmployee = gobjVELRERIX.TorteTecSelectEntity("Employee", CInt(gobjGlobalData.CurrentEmployee.PKEmployee), objEmployeesTemp)

            ' If the select finds no row, the existing CurrentEmployee object is kept unchanged.
            If objEmployeesTemp.Count > 0 Then
                gobjGlobalData.CurrentEmployee = objEmployeesTemp.Item(1)
            End If

        Else
            UpdateCurrentEmployee = False
        End If

        objEmployeesTemp = Nothing

        Exit Function

ErrHandler:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "modMain.UpdateCurrentEmployee"
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' For each PayNI held on frmMain, sets its FKPay and inserts it, then records the new row's
    ''' key in rlngPKPayNI in collection order. It returns True after all inserts, including when
    ''' there are none. A failed insert returns False at once, leaving earlier rows inserted and the
    ''' array partly filled.
    ''' </summary>
    Public Function CreateTempPayNIRecord(ByVal vlngPKPay As Integer, ByRef rlngPKPayNI() As Integer) As Boolean

        Dim lngKey As Integer

        On Error GoTo ErrHandler

        Dim objPayNIDetailsTEMP As clsPayNIs
        Dim objPayNI As VELRERIX.clsPayNI
        Dim objFrmMainColl As FormCollection = Application.OpenForms
        Dim frmMainOpen As frmMain = (CType(objFrmMainColl("frmMain"), frmMain))

        CreateTempPayNIRecord = False

        If frmMainOpen.PayNIs.Count > 0 Then

            ' ReDim with Count gives indices 0 to Count. For 3 PayNIs the keys go to slots 0, 1
            ' and 2, and slot 3 stays 0.
            ReDim rlngPKPayNI(frmMainOpen.PayNIs.Count)

            ' FKPay is changed on the form's own objects, so frmMain.PayNIs refers to the new pay
            ' after this call.
            For Each objPayNI In frmMainOpen.PayNIs.CollectionObj
                objPayNI.FKPay = vlngPKPay

                'insert
                If Not gobjVELRERIX.TorteTecInsertEntity("PayNI", objPayNI, -1) Then
                    Exit Function
                End If

                objPayNIDetailsTEMP = New clsPayNIs

                ' The key comes from the most recent PayNI row, not from the insert call, so no
                ' other PayNI insert may happen between the two calls. If this select fails, the
                ' slot stays 0 but lngKey still advances, keeping positions aligned with the
                ' collection.
                If gobjVELRERIX.TorteTecSelectEntityLatest("PayNI", clsQTACBL.TorteTecFieldSelectionEnum.qgAllFields, objPayNIDetailsTEMP) Then
                    rlngPKPayNI(lngKey) = objPayNIDetailsTEMP.Item(1).PKPayNI
                End If
                lngKey = lngKey + 1
            Next
        End If

        frmMainOpen = Nothing

        CreateTempPayNIRecord = True

        Exit Function

ErrHandler:

        ' This handler matches the assembly name exactly, with case, instead of "NORSAVEL".
        If Err.Source = My.Application.Info.AssemblyName Then
            Err.Source = "modMain.CreateTempPayNIRecord"
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Maps a level type and key to the name of the matching division, department or location,
    ''' taken from the first fetched item. Any other level type, or a failed select, returns an
    ''' empty string.
    ''' </summary>
    Public Function ReturnLevelDescription(ByVal vlngLevel As qgDisplayLevelsEnum, _
                                           ByVal vlngPKLevel As Integer) As String

        On Error GoTo ErrHandler
        Dim objDepartmentsTemp As clsDepartments
        Dim objDivisionsTemp As clsDivisions
        Dim objLocationsTemp As clsLocations
        Dim strReturn As String

        strReturn = ""

        Select Case vlngLevel

            Case qgDisplayLevelsEnum.qgDisplayLevelDivision

                objDivisionsTemp = New clsDivisions

                If gobjVELRERIX.TorteTecSelectEntity("Division", vlngPKLevel, objDivisionsTemp) Then
                    strReturn = objDivisionsTemp.Item(1).DivisionName
                End If

            Case qgDisplayLevelsEnum.qgDisplayLevelDepartment

                objDepartmentsTemp = New clsDepartments

                If gobjVELRERIX.TorteTecSelectEntity("Department", vlngPKLevel, objDepartmentsTemp) Then
                    strReturn = objDepartmentsTemp.Item(1).DepartmentName
                End If

            Case qgDisplayLevelsEnum.qgDisplayLevelLocation

                objLocationsTemp = New clsLocations

                If gobjVELRERIX.TorteTecSelectEntity("Location", vlngPKLevel, objLocationsTemp) Then
                    strReturn = objLocationsTemp.Item(1).LocationName
                End If

        End Select

        objDivisionsTemp = Nothing
        objDepartmentsTemp = Nothing
        objLocationsTemp = Nothing

        Return strReturn

        Exit Function

ErrHandler:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "modMain.ReturnLevelDescription"
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function
    ''' <summary>
    ''' Each field/value pair says which of the three output strings it fills. For example, fields
    ''' (Department, Location, Division) with values (4, 0, 9) set the department from key 4, the
    ''' location from key 0 and the division from key 9. Pairs naming the same level overwrite in
    ''' order, and an output no pair names keeps the caller's value. It returns True whenever no
    ''' error occurs.
    ''' </summary>
    Public Function ReturnDeptDivLoc(ByVal vlngWhereLevel1Field As Integer, _
                                     ByVal vlngWhereLevel1Value As Integer, _
                                     ByVal vlngWhereLevel2Field As Integer, _
                                     ByVal vlngWhereLevel2Value As Integer, _
                                     ByVal vlngWhereLevel3Field As Integer, _
                                     ByVal vlngWhereLevel3Value As Integer, _
                                     ByRef rstrDepartment As String, _
                                     ByRef rstrDivision As String, _
                                     ByRef rstrLocation As String) As Boolean

        On Error GoTo ErrHandler

        ReturnLevelValue(vlngWhereLevel1Field, vlngWhereLevel1Value, rstrDepartment, rstrDivision, rstrLocation)

        ReturnLevelValue(vlngWhereLevel2Field, vlngWhereLevel2Value, rstrDepartment, rstrDivision, rstrLocation)

        ReturnLevelValue(vlngWhereLevel3Field, vlngWhereLevel3Value, rstrDepartment, rstrDivision, rstrLocation)


        Return True

        Exit Function

ErrHandler:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "modMain.ReturnDeptDivLoc"
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Fills only the output string that matches vlngWhereLevelField and leaves the other two
    ''' untouched. An unmatched field changes none of them. A positive key whose lookup gives no
    ''' name becomes "(None)", while a zero or negative key with no name stays blank. So blank means
    ''' no level was chosen, and "(None)" means a chosen key yielded no name.
    ''' </summary>
    Public Function ReturnLevelValue(ByVal vlngWhereLevelField As Integer, _
                                     ByVal vlngWhereLevelValue As Integer, _
                                     ByRef rstrDepartment As String, _
                                     ByRef rstrDivision As String, _
                                     ByRef rstrLocation As String) As Boolean

        On Error GoTo ErrHandler

        Select Case vlngWhereLevelField

            Case qgDisplayLevelsEnum.qgDisplayLevelDepartment

                rstrDepartment = ReturnLevelDescription(qgDisplayLevelsEnum.qgDisplayLevelDepartment, vlngWhereLevelValue)

                If rstrDepartment = "" And vlngWhereLevelValue > 0 Then
                    rstrDepartment = "(None)"
                End If

            Case qgDisplayLevelsEnum.qgDisplayLevelDivision

                rstrDivision = ReturnLevelDescription(qgDisplayLevelsEnum.qgDisplayLevelDivision, vlngWhereLevelValue)

                If rstrDivision = "" And vlngWhereLevelValue > 0 Then
                    rstrDivision = "(None)"
                End If

            Case qgDisplayLevelsEnum.qgDisplayLevelLocation

                rstrLocation = ReturnLevelDescription(qgDisplayLevelsEnum.qgDisplayLevelLocation, vlngWhereLevelValue)

                If rstrLocation = "" And vlngWhereLevelValue > 0 Then
                    rstrLocation = "(None)"
                End If

        End Select

        Return True

        Exit Function

ErrHandler:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "modMain.ReturnLevelValue"
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Selects the current company's employees, filtered by up to three level conditions and
    ''' vlngFKSection and ordered by the company's sort settings. The first employee then stands for
    ''' the group. It returns ReturnPayFrequency for that employee. Through vlngFKLUPayFreq it also
    ''' returns the lookup key whose PayFrequency text equals that employee's
    ''' PayFrequencyDescription. It returns 0 when the select fails or finds nobody, and
    ''' vlngFKLUPayFreq then keeps its incoming value (1 by default).
    ''' </summary>
    Public Function ReturnLevelPayFrequency(ByVal vlngWhereLevel1Field As qgDisplayLevelsEnum, _
                                            ByVal vlngWhereLevel1Value As Integer, _
                                            ByVal vlngWhereLevel2Field As qgDisplayLevelsEnum, _
                                            ByVal vlngWhereLevel2Value As Integer, _
                                            ByVal vlngWhereLevel3Field As qgDisplayLevelsEnum, _
                                            ByVal vlngWhereLevel3Value As Integer, _
                                            ByVal vlngPKCompany As Integer, _
                                            Optional ByVal vlngFKSection As Integer = 0, _
                                            Optional ByRef vlngFKLUPayFreq As Long = 1) As Integer

        'note will only work if ALL employees have the same pay freq

        On Error GoTo ErrHandler

        Dim intCounter As Integer
        Dim objLUPayFrequencys As clsLUPayFrequencys
        Dim objEmployeesForCompanys As New clsEmployeesForCompanys
        Dim objEmployeesForCompany As clsEmployeesForCompany
        Dim blnReturn As Boolean
        Dim blnFirstPass As Boolean = False
        Dim blnSecondPass As Boolean = False
        Dim lngFirst As Integer
        Dim lngSortBy As clsQTACBL.TorteTecSortEmployeeField
        Dim strPayFrequency As String
        Dim lngFKPayFrequency As Integer
        Dim blnIncludeLeavers As Boolean


        ' Select Case True takes the first case that is true. A company flagged for both staff
        ' number and staff name, without tax period sorting, sorts by staff number. With none of
        ' the flags set, lngSortBy keeps its default of 0.
        Select Case True
            Case gobjGlobalData.CurrentCompany.SortByStaffNumber And Not gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod
                lngSortBy = clsQTACBL.TorteTecSortEmployeeField.qgSortEmployeeByStaffNo
            Case gobjGlobalData.CurrentCompany.SortByStaffName And Not gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod
                lngSortBy = clsQTACBL.TorteTecSortEmployeeField.qgSortEmployeeByStaffName
            Case gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod And gobjGlobalData.CurrentCompany.SortByStaffNumber
                lngSortBy = clsQTACBL.TorteTecSortEmployeeField.qgSortEmployeeByCurrentTaxPeriodStaffNo
            Case gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod And gobjGlobalData.CurrentCompany.SortByStaffName
                lngSortBy = clsQTACBL.TorteTecSortEmployeeField.qgSortEmployeeByCurrentTaxPeriodStaffName
        End Select

        blnIncludeLeavers = gobjGlobalData.CurrentCompany.IncludeLeavers

        ' The company key and user come from gobjGlobalData, not from vlngPKCompany. Search field
        ' and comparison are set to none, so only the level pairs, section, leaver flag and user
        ' narrow the list.
        blnReturn = gobjVELRERIX.TorteTecSelectEmployeesForCompany(CInt(gobjGlobalData.CurrentCompany.PKCompany), _
                                                                  gobjGlobalData.CurrentUser.QPayMode, _
                                                                  objEmployeesForCompanys, _
                                                                  CInt(gobjGlobalData.CurrentUser.PKUser), _
                                                                  lngSortBy, _
                                                                  blnIncludeLeavers, _
                                                                  clsQTACBL.TorteTecSearchField.qgNoBoundField, _
                                                                  clsQTACBL.TorteTecSearchComparison.qgNoComparison, "", _
                                                                  vlngWhereLevel1Field, _
                                                                  vlngWhereLevel1Value, _
                                                                  vlngWhereLevel2Field, _
                                                                  vlngWhereLevel2Value, _
                                                                  vlngWhereLevel3Field, _
                                                                  vlngWhereLevel3Value, _
                                                                  clsQTACBL.qgDisplayLevelsEnum.qgDisplayLevelCompany, _
                                                                  vlngFKSection, _
                                                                  clsQTACBL.enmEmployeeTypeSelection.enmEmployeeTypeAll)

        If blnReturn And objEmployeesForCompanys.Count > 0 Then
            lngFKPayFrequency = ReturnPayFrequency(objEmployeesForCompanys(1).PKEmployee, "")

            strPayFrequency = objEmployeesForCompanys(1).PayFrequencyDescription
            objLUPayFrequencys = New clsLUPayFrequencys

            If gobjVELRERIX.TorteTecSelectEntitiesLookup("LUPayFrequency", clsQTACBL.TorteTecFieldSelectionEnum.qgEnumValueField, objLUPayFrequencys, False, False) Then
                ' The loop checks every lookup entry without stopping, so if two entries share the
                ' same text, the last match sets vlngFKLUPayFreq.
                For intCounter = 1 To objLUPayFrequencys.Count
                    If strPayFrequency = objLUPayFrequencys(intCounter).PayFrequency Then
                        vlngFKLUPayFreq = objLUPayFrequencys(intCounter).PKLUPayFrequency
                    End If
                Next
            End If

            For Each objEmployeesForCompany In objEmployeesForCompanys.CollectionObj
                If strPayFrequency <> objEmployeesForCompany.PayFrequencyDescription Then
                    lngFirst = -1
                End If
            Next
        End If

        Return lngFKPayFrequency

        Exit Function

ErrHandler:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "modMain.ReturnLevelPayFrequency"
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function


    ''' <summary>
    ''' Inserts a contact that carries only the current employee's title key, then reads back the
    ''' most recently inserted contact to hand its key out in rlngPKContact. It returns the insert's
    ''' result. If the read-back fails, rlngPKContact keeps its incoming value. CurrentEmployee must
    ''' be set before the call.
    ''' </summary>
    Public Function CreateDummyContact(ByRef rlngPKContact As Integer) As Boolean

        On Error GoTo ErrHandler

        Dim objContactTemp As New VELRERIX.clsContact
        Dim objContactsCheck As clsContacts

        objContactTemp.FKLUTitle = gobjGlobalData.CurrentEmployee.FKLUTitle

        CreateDummyContact = gobjVELRERIX.TorteTecInsertEntity("Contact", objContactTemp, -1)

        objContactsCheck = New clsContacts

        'get latest added
        If gobjVELRERIX.TorteTecSelectEntityLatest("Contact", clsQTACBL.TorteTecFieldSelectionEnum.qgAllFields, objContactsCheck) Then
            rlngPKContact = objContactsCheck.Item(1).PKContact
        End If

        objContactTemp = Nothing
        objContactsCheck = Nothing

        Exit Function

ErrHandler:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "modMain.CreateDummyContact"
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function


    ''' <summary>
    ''' Returns False when no company rows exist for the user's QPay mode or when no current company
    ''' is loaded; it returns True only when both are present.
    ''' </summary>
    Public Function DoesCompanyExist() As Boolean

        'DESCRIPTION:   if the qpay user first enters a credit card transaction without ever
        '               opening BELDAVO then gobjGlobalData.CurrentCompany will be nothing
        '               meaning an error is displayed the first time the datawindow opens

        On Error GoTo ErrHandler

        Dim lngCount As Long

        lngCount = gobjVELRERIX.TorteTecSelectEntityCount("Company", gobjGlobalData.CurrentUser.QPayMode)

        If lngCount = 0 Or gobjGlobalData.CurrentCompany Is Nothing Then
            Return False
        Else
            Return True
        End If

        Exit Function

ErrHandler:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "modMain.DoesCompanyExist"
        End If

        ' Unlike the other routines here, an error is shown to the user instead of being
        ' re-raised. The function then returns its default of False.
        DisplayErrorMessage(Err)

    End Function

    ''' <summary>
    ''' A non-salaried employee gets PayRate passed through FormatString with a two-decimal mask. A
    ''' salaried employee with positive standard hours gets PayRate unchanged, but only when the
    ''' lookup text for vlngFKPayFrequency is Weekly, 2-weekly, 4-weekly or Monthly. Other texts
    ''' fall out of the Select and return the default 0. A salaried employee with zero or negative
    ''' standard hours gets 0.
    ''' </summary>
    Public Function CalculatePayRate(ByVal vlngFKPayFrequency As Integer) As Double

        On Error GoTo ErrHandler

        If gobjGlobalData.CurrentEmployee.Salaried = False Then
            Return FormatString(gobjGlobalData.CurrentEmployee.PayRate, "################0.00")
        Else
            'salaried and need for RTI (week1/month1 fields)
            If gobjGlobalData.CurrentEmployee.StdHours > 0 Then
                Dim blnReturn As Boolean
                Dim objLUPayFrequencys As clsLUPayFrequencys

                objLUPayFrequencys = New clsLUPayFrequencys

                blnReturn = gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", vlngFKPayFrequency, objLUPayFrequencys)

                Dim strPayFrequency As String = objLUPayFrequencys.Item(1).PayFrequency

                ' The match is on exact text, including case. For example, a salaried employee
                ' with 37.5 hours, PayRate 2000 and frequency Monthly gets 2000.
                Select Case strPayFrequency
                    Case "Weekly", "2-weekly", "4-weekly", "Monthly"
                        Return gobjGlobalData.CurrentEmployee.PayRate
                End Select

            Else
                ' With Option Strict Off, the string "0.00" converts to the Double 0 on return.
                Return "0.00"
            End If
        End If

        Exit Function

ErrHandler:

        If UCase(Err.Source) = "NORSAVEL" Then
            Err.Source = "modMain.CalculatePayRate"
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Appends the text to datafiles\ERRORLOG.TXT under the application directory, creating the
    ''' file if it is absent. The text is preceded by a blank line and followed by two lines holding
    ''' a single space. A failure to open or write is shown in a message box, with any inner
    ''' exception, and is not raised.
    ''' </summary>
    Public Function WriteErrorLog(ByVal strErrorText As String, ByVal strSource As String) As Boolean

        Dim strFile As String
        Dim SW As StreamWriter

        Try
            strFile = My.Application.Info.DirectoryPath & "\datafiles\ERRORLOG.TXT"
            SW = New StreamWriter(strFile, True)
            SW.WriteLine()
            SW.WriteLine(strErrorText)
            SW.WriteLine(" ")
            SW.WriteLine(" ")
            SW.Close()

        Catch e As Exception
            Dim strMessage As String = e.Message.ToString
            If e.InnerException IsNot Nothing Then
                strMessage = strMessage & vbNewLine & e.InnerException.ToString
            End If
            MsgBox(strMessage)
        End Try

    End Function

    ''' <summary>
    ''' Turns a value from one of the Gov enum families, chosen by vlngENUMType, into the fixed word
    ''' returned in rstrReturn. An unmatched type or value leaves rstrReturn as the caller passed
    ''' it. The function returns True unless an error occurs.
    ''' </summary>
    Public Function ConvertEnumToString(ByVal vlngENUMType As Integer, ByVal vlngEnumValue As Integer, ByRef rstrReturn As String) As Boolean

        'function added to convert enumerated numbers to english.

        On Error GoTo ErrHandler

        Select Case vlngENUMType

            Case GovEnumTypes.GovEnumTypesMsgQualifier

                Select Case vlngEnumValue
                    Case GovMsgQualifier.GovMsgQualifierRequest
                        rstrReturn = "request"
                    Case GovMsgQualifier.GovMsgQualifierAcknowledgement
                        rstrReturn = "acknowledgement"
                    Case GovMsgQualifier.GovMsgQualifierError
                        rstrReturn = "error"
                    Case GovMsgQualifier.GovMsgQualifierPoll
                        rstrReturn = "poll"
                    Case GovMsgQualifier.GovMsgQualifierResponse
                        rstrReturn = "response"
                End Select

            Case GovEnumTypes.GovEnumTypesMsgFunction

                Select Case vlngEnumValue
                    Case GovMsgFunction.GovMsgFunctionAdd
                        rstrReturn = "add"
                    Case GovMsgFunction.GovMsgFunctionDelete
                        rstrReturn = "delete"
                    Case GovMsgFunction.GovMsgFunctionList
                        rstrReturn = "list"
                    Case GovMsgFunction.GovMsgFunctionRead
                        rstrReturn = "read"
                    Case GovMsgFunction.GovMsgFunctionSubmit
                        rstrReturn = "submit"
                End Select

            Case GovEnumTypes.GovEnumTypesTransformation

                Select Case vlngEnumValue
                    Case GovMsgTransformation.GovMsgTransformationHTML
                        rstrReturn = "HTML"
                    Case GovMsgTransformation.GovMsgTransformationText
                        rstrReturn = "text"
                    Case GovMsgTransformation.GovMsgTransformationXML
                        rstrReturn = "XML"
                End Select

            Case GovEnumTypes.GovEnumTypesYesNo

                Select Case vlngEnumValue
                    ' An Integer compared with a Boolean case uses True as -1 and False as 0. So
                    ' only -1 gives "yes", only 0 gives "no", and a value such as 1 matches
                    ' neither.
                    Case True
                        rstrReturn = "yes"
                    Case False
                        rstrReturn = "no"
                End Select

            Case GovEnumTypes.GovEnumTypesHomeWork

                Select Case vlngEnumValue
                    Case qgWorkHomeType.qgWorkHomeTypeHome
                        rstrReturn = "home"
                    Case qgWorkHomeType.qgWorkHomeTypeWork
                        rstrReturn = "work"
                End Select

            Case GovEnumTypes.GovEnumTypesAuthRole

                Select Case vlngEnumValue
                    Case GovMsgRole.GovMsgRoleInter
                        rstrReturn = "intermediary"
                    Case GovMsgRole.GovMsgRolePrincipal
                        rstrReturn = "principal"
                    Case GovMsgRole.GovMsgRoleWitness
                        rstrReturn = "witness"
                End Select

            Case GovEnumTypes.GovEnumTypesAuthMethod

                Select Case vlngEnumValue
                    Case GovMsgMethod.GovMsgMethodClear
                        rstrReturn = "clear"
                    Case GovMsgMethod.GovMsgMethodMD5
                        rstrReturn = "MD5"
                    Case GovMsgMethod.GovMsgMethodW3C
                        rstrReturn = "W3Csigned"
                End Select

            Case GovEnumTypes.GovEnumTypesDeclaration

                Select Case vlngEnumValue
                    Case GovDeclaration.GovDeclarationAreDue
                        rstrReturn = "are due"
                    Case GovDeclaration.GovDeclarationAreNotDue
                        rstrReturn = "are not due"
                End Select

            Case GovEnumTypes.GovEnumTypesGovW1M1Ind

                Select Case vlngEnumValue
                    Case GovW1M1Ind.GovW1M1IndWeek
                        rstrReturn = "week"
                    Case GovW1M1Ind.GovW1M1IndMonth
                        rstrReturn = "month"
                End Select

            ' The P11D family reuses the GovDeclaration values and gives the same words as the
            ' declaration case above.
            Case GovEnumTypes.GovEnumTypesGovP11D

                Select Case vlngEnumValue
                    Case GovDeclaration.GovDeclarationAreNotDue
                        rstrReturn = "are not due"
                    Case GovDeclaration.GovDeclarationAreDue
                        rstrReturn = "are due"
                End Select

        End Select

        Return True

        Exit Function

ErrHandler:

        If Err.Source = My.Application.Info.AssemblyName Then
            Err.Source = "modMain.ConvertEnumToString"
        End If

        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

End Module
