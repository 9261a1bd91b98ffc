' Loads the session's global state at startup and supports employee deletion, registration lookup
' and PIN checking from the main module. InitialiseGlobalDataClass fills the shared global data
' object with the latest tax year, the current user, company and employee, pay frequency keys, the
' user's company link, a registration flag, an optional second database connection and an NI
' threshold flag. ShowMainForm calls it first, may then run the daily submission status query and
' a status dialog, and finally hands control to the MDI form's message loop. DeleteEmployee and
' IsProductRegistered read or write the same global object. Each procedure with an error handler
' re-raises errors, renaming a source of NORSAVEL to its own name.
Option Strict Off
Option Explicit On

Imports GalneRen.PL
Imports QTACBLL
Imports VELRERIX
Imports GalneRen
Imports BELDAVO


Partial Module modMain

    ''' <summary>
    ''' Builds the session context through a fixed sequence of lookups, each with a default when the
    ''' lookup fails; a company or employee key of -1 marks "none found". The user-dependent part
    ''' runs only when the current user's row is found, and everything after it runs regardless. The
    ''' order matters: the employee fallback needs the company key chosen above it, the pay
    ''' frequency needs the employee, and the user company search needs CurrentUser, which is
    ''' assigned just before it.
    ''' </summary>
    Public Function InitialiseGlobalDataClass() As Boolean

        '-------------------------------------------------------------------------------
        ' Procedure   : InitialiseGlobalDataClass
        ' DateTime    : 18/04/2010
        '-------------------------------------------------------------------------------

        Dim bResult As Boolean
        Dim objUser As New clsUser
        Dim objGlobalData As clsGlobalData
        Dim cTaxYears As clsLUTaxYears
        Dim cCompanys As clsCompanys
        Dim cEmployees As clsEmployees
        Dim cEmployeesForCompany As clsEmployeesForCompanys
        Dim cPayFrequencys As clsLUPayFrequencys
        Dim cUserCompanys As clsUserCompanys
        Dim cUsers As clsUsers
        Dim objCompany As clsCompany
        Dim objEmployee As clsEmployee
        Dim objPayFrequency As clsLUPayFrequency
        Dim objPAYEX As PAYEX
        Dim objUserCompany As clsUserCompany

        objGlobalData = gobjGlobalData

        'temp fix
        gobjGlobalData.RTILiveURL = "https://transaction-engine.tax.service.gov.uk/submission"

        ' Only the Standard feature set honours the configured UI style. Every other feature set is
        ' forced to Classic.
        If gobjGlobalData.CurrentConfiguration.EnumFeatureSet = GalneRen.Generic.Enums.FeatureSet.Standard Then
            objGlobalData.UIStyle = gobjGlobalData.CurrentConfiguration.enmUIStyle
        Else
            objGlobalData.UIStyle = GalneRen.PL.UserInterface.Enums.UIStyle.Classic
        End If

        'Retrieve Global Tax Year
        cTaxYears = New clsLUTaxYears
        bResult = gobjVELRERIX.TorteTecSelectEntityLatest("LUTaxYear", clsQTACBL.TorteTecFieldSelectionEnum.qgFSNames, cTaxYears)

        ' Only the first row of the latest selection is used. If the lookup fails, TaxYear and
        ' PKLUTaxYear keep their earlier values, and the PAYEX setup at the end of this function
        ' depends on TaxYear.
        If bResult = True Then
            objGlobalData.TaxYear = cTaxYears(1).TaxYear
            objGlobalData.PKLUTaxYear = cTaxYears(1).PKLUTaxYear
        End If

        cUsers = New clsUsers
        ' Reloads the current user's row by key, and the settings below come from this row. If the
        ' lookup fails, the whole user, company and employee block is skipped, and CurrentUser is
        ' later set to the empty clsUser created in the declarations.
        bResult = gobjVELRERIX.TorteTecSelectEntity("User", gobjGlobalData.CurrentUser.PKUser, cUsers)
        If bResult = True Then
            objUser = cUsers(1)

            'Note - had to put a limit to this
            If objUser.FKCompany < 1 Then
                cCompanys = New clsCompanys
                bResult = gobjVELRERIX.TorteTecSelectCompanies(cCompanys)
                If bResult = True Then
                    objUser.FKCompany = cCompanys(1).PKCompany
                End If
            End If

            cCompanys = New clsCompanys
            ' If the company cannot be loaded, an empty clsCompany with PKCompany -1 stands for
            ' "no company". The user company search below checks for that value.
            bResult = gobjVELRERIX.TorteTecSelectEntity("Company", objUser.FKCompany, cCompanys)
            If bResult = True Then
                objCompany = New clsCompany
                objCompany = cCompanys(1)
                objGlobalData.CurrentCompany = objCompany
                objCompany = Nothing
            Else
                objGlobalData.CurrentCompany = New clsCompany
                objGlobalData.CurrentCompany.PKCompany = -1
            End If

            'ensure that a valid Selectedemployee is found for the chosen company
            If objUser.FKEmployee = -1 Then
                cEmployeesForCompany = New clsEmployeesForCompanys
                bResult = gobjVELRERIX.TorteTecSelectEmployeesForCompany(objUser.FKCompany, _
                                                                         gobjGlobalData.CurrentUser.QPayMode, _
                                                                         cEmployeesForCompany, 0, _
                                                                         VELRERIX.clsQTACBL.TorteTecSortEmployeeField.qgSortEmpName, True, -1, -1, "")
                If bResult = True Then
                    If cEmployeesForCompany.Count > 0 Then

                        objUser.FKEmployee = cEmployeesForCompany(1).PKEmployee

                    End If
                End If
            End If

            cEmployees = New clsEmployees

            ' A failed load gives an empty employee with PKEmployee -1, which later selects the
            ' monthly pay frequency default.
            bResult = gobjVELRERIX.TorteTecSelectEntity("Employee", objUser.FKEmployee, cEmployees)
            If bResult = True Then
                objEmployee = New clsEmployee
                objEmployee = cEmployees(1)
                objGlobalData.CurrentEmployee = objEmployee

            Else
                objGlobalData.CurrentEmployee = New clsEmployee
                objGlobalData.CurrentEmployee.PKEmployee = -1
            End If

            cEmployees = New clsEmployees
            ' EmployeeCount comes from a separate count call, not from the list loaded above.
            gobjGlobalData.EmployeeCount = gobjVELRERIX.TorteTecSelectEmployeeWorkers

            ' MDIWindowState is a stored code: 0 gives Normal, 1 Minimized and 2 Maximized, and
            ' any other value leaves frmMDI as it is. The state is set here, before ShowMainForm
            ' runs the form.
            If objUser.RestoreWindowState = True Then
                Select Case objUser.MDIWindowState
                    Case 0
                        frmMDI.WindowState = FormWindowState.Normal
                    Case 1
                        frmMDI.WindowState = FormWindowState.Minimized
                    Case 2
                        frmMDI.WindowState = FormWindowState.Maximized
                    Case Else
                        'leave the default window state
                End Select
            End If

            ' Example: with employee key 42 the frequency comes from ReturnPayFrequency(42); with
            ' -1 it is Monthly.
            If gobjGlobalData.CurrentEmployee.PKEmployee <> -1 Then
                gobjGlobalData.PayFrequency = ReturnPayFrequency(gobjGlobalData.CurrentEmployee.PKEmployee)
            Else
                gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyMonthly
            End If

        End If

        cPayFrequencys = New clsLUPayFrequencys

        bResult = gobjVELRERIX.TorteTecSelectEntities("LUPayFrequency", clsQTACBL.TorteTecFieldSelectionEnum.qgFSNames, cPayFrequencys, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgSortOrderAsc)
        ' Each lookup row is mapped to a global key by its exact name text. A name not listed here
        ' is ignored, and any global key with no matching row keeps its earlier value.
        If bResult = True Then
            For Each objPayFrequency In cPayFrequencys.CollectionObj
                Select Case objPayFrequency.PayFrequency
                    Case "Monthly"
                        gobjGlobalData.PayFrequencyMonthlyPK = objPayFrequency.PKLUPayFrequency
                    Case "Weekly"
                        gobjGlobalData.PayFrequencyWeeklyPK = objPayFrequency.PKLUPayFrequency
                    Case "2-weekly"
                        gobjGlobalData.PayFrequency2WeeklyPK = objPayFrequency.PKLUPayFrequency
                    Case "4-weekly"
                        gobjGlobalData.PayFrequency4WeeklyPK = objPayFrequency.PKLUPayFrequency
                    Case "Quarterly"
                        gobjGlobalData.PayFrequencyQuarterlyPK = objPayFrequency.PKLUPayFrequency
                    Case "Half-Yearly"
                        gobjGlobalData.PayFrequencyHalfYearlyPK = objPayFrequency.PKLUPayFrequency
                    Case "Annual"
                        gobjGlobalData.PayFrequencyAnnualPK = objPayFrequency.PKLUPayFrequency
                End Select
            Next
        End If

        'Moved globalising of this on reconnect that in user screen
        objGlobalData.CurrentUser = objUser

        cUserCompanys = New clsUserCompanys

        ' CurrentUser was just set from objUser, which is still the empty clsUser from the start
        ' if the user row was not found. The user company is searched only for a real company (key
        ' not -1). The first link whose FKUser matches the current user wins, and if none matches,
        ' CurrentUserCompany keeps its earlier value.
        If gobjGlobalData.CurrentCompany IsNot Nothing Then
            If gobjGlobalData.CurrentCompany.PKCompany <> -1 Then
                'globalise current user company
                bResult = gobjVELRERIX.TorteTecSelectUserCompanysForCompany( _
                    gobjGlobalData.CurrentCompany.PKCompany, cUserCompanys)

                If bResult = True Then
                    For Each objUserCompany In cUserCompanys.CollectionObj
                        If objUserCompany.FKUser = objGlobalData.CurrentUser.PKUser Then
                            objGlobalData.CurrentUserCompany = objUserCompany
                            Exit For
                        End If
                    Next
                End If
            Else
                'Do nothing
            End If
        End If

        'Stream 3698 Global object FBI Registered
        If gobjVELRERIX.TorteTecSelectEntityCount("FBIRegistration", True) > 0 Then
            ' The flag is set afresh on each call: True when at least one FBIRegistration row is
            ' counted, otherwise False.
            objGlobalData.FBIRegistered = True
        Else
            objGlobalData.FBIRegistered = False
        End If


        If gobjGlobalData.CurrentCompany IsNot Nothing Then
            ' The second database is connected only when the current company carries a database ID
            ' above zero. GalraliaGBA is cleared first and then passed as the last argument of the
            ' connect call.
            If gobjGlobalData.CurrentCompany.GALRALIACompanyDatabaseID > 0 Then
                gobjGlobalData.GalraliaGBA = Nothing
                bResult = ConnectToGALRALIADatabase(gobjGlobalData.CurrentConfiguration.GALRALIAServerName, gobjGlobalData.CurrentConfiguration.GALRALIAInstanceName, gobjGlobalData.CurrentConfiguration.GALRALIASystemDatabaseID, gobjGlobalData.CurrentCompany.GALRALIACompanyDatabaseID, gobjGlobalData.GalraliaGBA)
            End If
        End If

        objPAYEX = New BELDAVO.PAYEX
        ' The PAYEX year is the first four characters of the tax year text; for example,
        ' "2013-2014" gives 2013, so TaxYear must start with four digits. PAYErr is set before NIC
        ' is called, and STGreaterThanPT is read from the object afterwards.
        objPAYEX.TaxYear = CShort(CInt(objGlobalData.TaxYear.Substring(0, 4)))
        objPAYEX.PAYErr = Short.MaxValue
        objPAYEX.NIC()
        objGlobalData.STGreaterThanPT = objPAYEX.NISecondaryThresholdGreaterThanPrimaryThreshold

        objGlobalData = Nothing
        cTaxYears = Nothing
        cCompanys = Nothing
        objCompany = Nothing
        cEmployees = Nothing
        objEmployee = Nothing
        cUsers = Nothing
        objUser = Nothing

    End Function

    ''' <summary>
    ''' Loads the variant named by the configuration's FKVariant and stores its first row as
    ''' CurrentVariant. The lookup result is returned, so False means CurrentVariant was not
    ''' changed. This function only ever sets CompanyClientCode to True, never to False.
    ''' </summary>
    Public Function SetApplicationVariant() As Boolean

        '-------------------------------------------------------------------------------
        ' Procedure   : SetApplicationVariant
        ' DateTime    : 24/11/2007 14:09
        ' Description : Sets a global Variant object (gobjGlobalData.CurrentVariant)
        '               using the FKVariant in the Configuration table which is
        '               determined by the Configurator applicaiton
        '-------------------------------------------------------------------------------
        Dim intVariantID As Integer
        Dim cVariants As clsVariants
        Dim objVariant As clsVariant
        Dim bResult As Boolean

        intVariantID = gobjGlobalData.CurrentConfiguration.FKVariant

        cVariants = New clsVariants

        bResult = gobjVELRERIX.TorteTecSelectEntity("Variant", intVariantID, cVariants)

        If bResult = True Then

            With gobjGlobalData
                objVariant = New clsVariant
                objVariant = cVariants(1)
                .CurrentVariant = objVariant

                If gobjGlobalData.CurrentConfiguration.ClientCodeSet = True Then
                    .CompanyClientCode = True
                End If

            End With
        End If

        cVariants = Nothing

        Return bResult

    End Function

    ''' <summary>
    ''' Deletes the current employee after confirmation, in one of two ways depending on the user's
    ''' pay mode. With QPayMode on, related batch input rows and a personal representative are
    ''' confirmed separately and removed, and then the frmEmployeeDelete dialog is shown; otherwise
    ''' the Employee entity is deleted directly. The return value is the result of the last delete
    ''' call made here, and False when the user cancels or no delete call is made.
    ''' </summary>
    Public Function DeleteEmployee() As Boolean

        On Error GoTo PROC_ERR

        Dim Cretval As Boolean
        Dim cPR As VELRERIX.clsPersonalReps
        Dim cTempBatchInputs As VELRERIX.clsTempBatchInputs
        Dim objTempBatchInput As VELRERIX.clsTempBatchInput
        Dim msgtext As String
        Dim strEmployeeName As String
        Dim strText As String
        Dim intCtr As Integer
        Dim objEmployeedelete As frmEmployeeDelete
        Dim obfrmMain As NORSAVEL.frmMain
        Dim colForms As FormCollection
        Dim blnDeleteRecord As Boolean

        colForms = Application.OpenForms()
        ' The main form is found by name among the open forms, and both delete paths call methods
        ' on it afterwards, so frmMain must be open.
        obfrmMain = colForms("frmMain")

        blnDeleteRecord = False

        If gobjGlobalData.CurrentEmployee IsNot Nothing Then
            'set the variables for the confirm delete message boxes
            If gobjGlobalData.CurrentEmployee.Forenames = "" Then
                strEmployeeName = gobjGlobalData.CurrentEmployee.Surname
            Else
                strEmployeeName = gobjGlobalData.CurrentEmployee.Surname + ", " + gobjGlobalData.CurrentEmployee.Forenames
            End If
            If gobjGlobalData.CurrentUser.QPayMode Then
                'Define the Text And Caption of the Message Box.
                msgText = "If you delete this employee record, All their payroll" + vbCrLf + "data for this tax year will be permanently removed." + vbCrLf + vbCrLf + "Are you sure you want to delete " + strEmployeeName + " ?"
                strText = "Employee deletion cancelled by user request"

                'Display the Message Box And store the response
                intCtr = MsgBox(msgText, MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                'Analyse Response
                If intCtr = vbYes Then

                    ' if the user confirms the delete then, firstly
                    ' check if the selected employee has any Bureau Batch Input data
                    ' and check if you are sure you want to delete it and remove any Bureau Batch Input data before deleting the Employee record.
                    cTempBatchInputs = New clsTempBatchInputs
                    ' When this select succeeds, a second Yes only marks the batch rows for
                    ' deletion, and No ends the function before anything is deleted.
                    If gobjVELRERIX.TorteTecSelectEntityByFK("TempBatchInput", _
                                                           "Employee", _
                                                            gobjGlobalData.CurrentEmployee.PKEmployee, _
                                                            cTempBatchInputs) Then
                        'Define the Text And Caption of the Message Box.
                        msgText = "This Employee has related Bureau Batch Input data " + vbCrLf + "which will be lost. " + vbCrLf + vbCrLf + "Are you sure you want to delete " + strEmployeeName + " ?"

                        intCtr = MsgBox(msgText, MsgBoxStyle.YesNo Or MsgBoxStyle.Question)

                        If intCtr = vbYes Then
                            blnDeleteRecord = True
                        Else
                            DisplayInformationMessage(strText)
                            Exit Function
                        End If
                    End If

                    'Check to see if this Employee owns a Personal Representative.
                    cPR = New clsPersonalReps
                    ' Only the first personal representative row is deleted. It is deleted at once
                    ' on Yes, before the batch rows below.
                    If gobjVELRERIX.TorteTecSelectEntityByFK("PersonalRep", _
                                                           "Employee", _
                                                            gobjGlobalData.CurrentEmployee.PKEmployee, _
                                                            cPR) Then
                        'Define the Text And Caption of the Message Box.
                        msgText = "This Employee has a Personal Representative." + vbCrLf + "which will be lost. " + vbCrLf + vbCrLf + "Are you sure you want to delete " + strEmployeeName + " ?"

                        intCtr = MsgBox(msgText, MsgBoxStyle.YesNo Or MsgBoxStyle.Question)

                        If intCtr = vbYes Then
                            Cretval = gobjVELRERIX.TorteTecDeleteEntity("PersonalRep", cPR(1))
                        Else
                            ' Batch input rows are deleted only after this prompt, so answering
                            ' No here stops the deletion and leaves them in place.
                            DisplayInformationMessage(strText)
                            Exit Function
                        End If
                    End If

                    ' Batch rows are removed only if the user agreed at the batch prompt. Each
                    ' delete result overwrites Cretval, so only the last one is returned.
                    If blnDeleteRecord Then
                        For Each objTempBatchInput In cTempBatchInputs.CollectionObj
                            Cretval = gobjVELRERIX.TorteTecDeleteEntity("TempBatchInput", objTempBatchInput)
                        Next
                    End If

                    'Show the Employee Delete form
                    objEmployeedelete = New frmEmployeeDelete
                    ' The dialog is shown modally, and PrepForDeleteEmp and the tree refresh run
                    ' after it closes, whatever was chosen in it.
                    With objEmployeedelete
                        .ShowDialog()
                    End With
                    objEmployeedelete = Nothing

                    Call PrepForDeleteEmp()
                    obfrmMain.PopulateTreeView(gobjGlobalData.CurrentCompany.CompanyName)

                Else
                    DisplayInformationMessage(strText)
                End If
            Else
                'Define the Text And Caption of the Message Box.
                msgText = "Are you sure you want to delete " + strEmployeeName

                'Display the Message Box And store the response.
                intCtr = MsgBox(msgText, MsgBoxStyle.YesNo Or MsgBoxStyle.Question)

                'Analyse Response.
                If intCtr = vbYes Then
                    ' Only on this path is the Employee entity deleted directly. On failure a
                    ' warning is shown and the main form is left alone; on success the tree is
                    ' rebuilt and the form's reset button is clicked in code.
                    Cretval = gobjVELRERIX.TorteTecDeleteEntity("Employee", gobjGlobalData.CurrentEmployee)
                    If Cretval = False Then
                        DisplayWarningMessage("Employee deletion failed")
                    Else
                        Call PrepForDeleteEmp()
                        obfrmMain.PopulateTreeView(gobjGlobalData.CurrentCompany.CompanyName)
                        obfrmMain.cmdReset.PerformClick()
                    End If
                End If
            End If
        Else
            DisplayInformationMessage("An employee has not been selected")
        End If

        DeleteEmployee = Cretval
        obfrmMain = Nothing
        Exit Function
PROC_ERR:

        ' The source is relabelled only when it is "NORSAVEL" in any case, so callers see which
        ' procedure failed. Other sources pass through unchanged.
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modMain.DeleteEmployee"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function
    ''' <summary>
    ''' Reads the Registration rows in ascending order and takes the first as the product
    ''' registration, storing it both in the ByRef argument and in RegistrationDetails. When the
    ''' select fails, the result is False and neither is changed.
    ''' </summary>
    Public Function IsProductRegistered(ByRef vobjRegistration As clsRegistration) As Boolean

        On Error GoTo PROC_ERR

        Dim vobjRegistrations As clsRegistrations
        Dim bResult As Boolean

        IsProductRegistered = False
        vobjRegistrations = New clsRegistrations
        bResult = gobjVELRERIX.TorteTecSelectEntities("Registration", clsQTACBL.TorteTecFieldSelectionEnum.qgFSNames, vobjRegistrations, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgSortOrderAsc)
        If bResult = True Then
            vobjRegistration = vobjRegistrations(1)
            IsProductRegistered = True
            gobjGlobalData.RegistrationDetails = vobjRegistration
        End If

        Exit Function

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modMain.IsProductRegistered"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function
    ''' <summary>
    ''' Checks a 16-character PIN by recomputing a four-letter check code from its digits and
    ''' comparing it with characters 7–8 and 13–14 of the PIN, upper-cased. The letter table and the
    ''' three multipliers depend on the global tax year. A wrong length marks the result False while
    ''' checking continues, so False is still returned at the end; every other failed check returns
    ''' at once.
    ''' </summary>
    Public Function IsPINValid(ByVal vstrPINNumber As String) As Boolean

        Dim intCounter As Integer
        Dim strPINTable(10) As String
        Dim strPINPart As String
        Dim strCheckPair As String
        Dim blnOK As Boolean
        Dim intPart1 As Integer
        Dim intPart2 As Integer
        Dim intPart3 As Integer
        Dim intPart4 As Integer
        Dim intPart5 As Integer
        Dim intPart6 As Integer
        Dim intCheckValue As Integer
        Dim stringType As String = ""

        On Error GoTo PROC_ERR

        blnOK = True

        '    // Checks to see if PIN is correctly formed.  PIN is of the following
        '    // format XXXX'XXXX'XXXX'XXXX

        '    // Check to see if this is an EV2006 PIN

        If (gobjGlobalData.TaxYear >= "2006-2007") Then
            ' Tax years are compared as text, which orders by year as long as every value keeps
            ' one fixed layout such as "2013-2014". intPart4, intPart5 and intPart6 are the
            ' multipliers for the first six digits, digits 9–12 and the last two digits.
            strPINTable(0) = "F"
            strPINTable(1) = "X"
            strPINTable(2) = "P"
            strPINTable(3) = "H"
            strPINTable(4) = "A"
            strPINTable(5) = "D"
            strPINTable(6) = "L"
            strPINTable(7) = "T"
            strPINTable(8) = "B"
            strPINTable(9) = "K"

            intPart4 = 3
            intPart5 = 4
            intPart6 = 6
        Else
            intPart4 = 4
            intPart5 = 3
            intPart6 = 7
            strPINTable(0) = "F"
            strPINTable(1) = "M"
            strPINTable(2) = "L"
            strPINTable(3) = "J"
            strPINTable(4) = "D"
            strPINTable(5) = "A"
            strPINTable(6) = "C"
            strPINTable(7) = "Y"
            strPINTable(8) = "X"
            strPINTable(9) = "Q"
        End If

        If (Len(vstrPINNumber) <> 16) Then blnOK = False

        ' Digits 9–12 are read with Val, so leading zeros are dropped; for example, "0812" gives
        ' 812, whose first digit is 8. The next checks require that first digit to be 8 or 7 and
        ' reject the value 8700 outright.
        intPart3 = Val(Mid$(vstrPINNumber, 9, 4))

        '    // Check that the PIN First 8 or 7  ( XX'XX )

        If ((CDbl(Left$(CStr(intPart3), 1)) <> 8#) And (CDbl(Left$(CStr(intPart3), 1)) <> 7#)) Then
            blnOK = False
            Return blnOK
        End If

        If intPart3 = 8700 Then
            blnOK = False
            Return blnOK
        End If


        '    // Get the PIN specific parts required for checking.

        intPart1 = Val(Left$(vstrPINNumber, 6))
        ' Worked example with multipliers 3, 4 and 6: first six digits 123456, digits 9–12 as 8123
        ' and last two 45 give 370368 + 32492 + 270 + 12300 + 4560 = 419990.
        intPart2 = Val(Right$(vstrPINNumber, 2))

        '    // Uses the second checking pair as the final verification step.

        strCheckPair = UCase$((Mid$(vstrPINNumber, 7, 2)) + (Mid$(vstrPINNumber, 13, 2)))

        '    // PINs are routinely checked using a formulaic approach.

        intCheckValue = (intPart1 * intPart4) + (intPart3 * intPart5) + (intPart2 * intPart6) + (Val(Left$(vstrPINNumber, 3)) * 100) + (Val(Mid$(vstrPINNumber, 4, 3)) * 10)


        '    // Ensure that the front part of the multiplied string is at least 6 long
        '    // otherwise there would be errors in subsequent segments

        If (Len(LTrim$(Str$(intCheckValue))) < 6) Then
            ' A value under six digits is rejected because the digit picks below reach back five
            ' characters from the end. Str$ puts a leading space before a positive value, which
            ' LTrim$ removes for this length test.
            blnOK = False
            Return blnOK
        End If

        '    // These bits of checking values are used to help make up a table used to
        '    // code for certain letters (the 'checks pair)

        strPINPart = (Mid$(Str$(intCheckValue), (Len(Str$(intCheckValue)) - 3), 1)) _
            + (Mid$(Str$(intCheckValue), (Len(Str$(intCheckValue)) - 1), 1)) _
            + (Mid$(Str$(intCheckValue), (Len(Str$(intCheckValue)) - 4), 1)) _
            + (Mid$(Str$(intCheckValue), (Len(Str$(intCheckValue)) - 2), 1))

        ' Each picked digit indexes the letter table (entries 0–9), and the four letters joined
        ' must equal the check pair taken from the PIN.
        For intCounter = 1 To 4
            stringType = stringType & strPINTable(CInt(Val(Mid$(strPINPart, intCounter, 1))))
        Next

        If stringType <> strCheckPair Then
            blnOK = False
            Return blnOK
        End If
        '    // The PIN number is now valid

        Return blnOK

PROC_ERR:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modMain.IsPINValid"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function
    ''' <summary>
    ''' Startup path into the main window: InitialiseGlobalDataClass runs first, and its return
    ''' value is not checked. With RTI enabled, the submission status query runs at most once per
    ''' calendar day, because the date is stamped and saved before the query; a later start on the
    ''' same day skips it even if the query raised an error.
    ''' </summary>
    Public Sub ShowMainForm()

        Dim cPollingCompanySet As Collection
        Dim pFrmQuerySubStatus As frmQuerySubStatus
        Dim sStartMessage As String = ""
        Dim sEndMessage As String = ""

        cPollingCompanySet = New Collection

        On Error GoTo PROC_ERR

        Call InitialiseGlobalDataClass()

        If gobjGlobalData.CurrentConfiguration.RTIEnabled Then
            If gobjGlobalData.CurrentConfiguration.RTIQuerySubmissionsDate <> Today() Then
                gobjGlobalData.CurrentConfiguration.RTIQuerySubmissionsDate = Today()
                gobjVELRERIX.TorteTecUpdateEntity("Configuration", gobjGlobalData.CurrentConfiguration)
                QuerySubmisssionStatusForAllCompanies()
            End If
        End If

        ' The status dialog appears only when the user has not disabled it, the FBI registration
        ' flag set during initialisation is True, and the polling company select succeeds with at
        ' least one company.
        If gobjGlobalData.CurrentUser.DisableQuerySub = False Then
            If gobjGlobalData.FBIRegistered = True Then
                If gobjVELRERIX.TorteTecSelectPollingCompanies(cPollingCompanySet, gobjGlobalData.CompanyClientCode) Then
                    If cPollingCompanySet.Count > 0 Then
                        pFrmQuerySubStatus = New frmQuerySubStatus
                        With pFrmQuerySubStatus
                            .CompanyCollection = cPollingCompanySet
                            .ShowDialog()
                        End With
                        pFrmQuerySubStatus = Nothing
                    End If
                End If
            End If
        End If

        ' Launch MDI
        Application.Run(frmMDI)
        ' Application.Run does not return until frmMDI closes, so DoEvents and the transfer file
        ' warning run only after the main window has closed.
        Application.DoEvents()

        Call WarningIfTransferFileExists()

        Exit Sub

PROC_ERR:

        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modMain.ShowMainForm"
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Sub

End Module 'modMain
