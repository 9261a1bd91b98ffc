Option Strict Off
Option Explicit On

Imports MSXML2
Imports VELRERIX
Imports BRASAVEL
Imports DORVAVO
Imports GalneRen1718

Partial Module modRTI

    '------------------------------------------------------------------------------------------------------------

    Private Const mstr_MODULE_NAME As String = "modRTI"

    '------------------------------------------------------------------------------------------------------------

    'PSP2008-199 - New UoW to call proc / method to submit RTI message

#Region "Public Functions and Subroutines"

    '------------------------------------------------------------------------------------------------------------

    Public Function CallSubmitRTIDocument(ByVal vintRTIDocumentType As qgRTISubmissionTypeEnum, _
                                          ByVal vobjCompany As VELRERIX.clsCompany, _
                                          ByVal vlngPKLUPayFrequency As Long, _
                                          ByVal vintPeriodStart As Integer, _
                                          ByVal vintPeriodEnd As Integer, _
                                          ByVal vblnScheduleSubmission As Boolean, _
                                          ByVal vblnSubmissionForCurrentEmployee As Boolean, _
                                          ByVal vcolEmployees As clsEmployees, _
                                          ByRef rlngPKRTILog As Long, _
                                          ByVal vblnCreateAndSubmitXML As Boolean) As Boolean

        Const cstrPROCEDURE_NAME As String = mstr_MODULE_NAME & "." & "CallSubmitRTIDocument"

        Dim blnOK As Boolean
        Dim blnPayrollYearMatch As Boolean
        Dim blnNotOnboarded As Boolean
        Dim colResubmittedEmployees As Collection
        Dim intCount As Integer
        Dim lngPKLUPayFrequency As Long
        Dim objGovTalkData As clsGovTalkData = Nothing
        Dim strRTIDoc As String = ""

        colResubmittedEmployees = New Collection
        blnPayrollYearMatch = False
        blnOK = True

        Try

            ' Both -1 and 0 mean no frequency was given, so the current company's pay frequency is
            ' used. Any other value is passed through unchecked.
            If vlngPKLUPayFrequency = -1 Or vlngPKLUPayFrequency = 0 Then
                lngPKLUPayFrequency = gobjGlobalData.CurrentCompany.FKLUPayFrequency
            Else
                lngPKLUPayFrequency = vlngPKLUPayFrequency
            End If

            'Set if this is the final FPS for the year for the specific pay frequency
            gobjGlobalData.FinalSubmission = _
                FinalSubmissionForYear(vintPeriodEnd, _
                                       lngPKLUPayFrequency, _
                                       blnPayrollYearMatch)

            'Work in progress and pension class used by the global submission window
            'generates a dummy final submission to ensure YTD figues are not updated
            gobjGlobalData.FinalSubmission = blnPayrollYearMatch

            If vintRTIDocumentType = qgRTISubmissionTypeEnum.qgRTI_FPS Then

                ' Onboarding is read from the company passed in, while every submission below goes
                ' to gobjGlobalData.CurrentCompany.
                blnNotOnboarded = Not vobjCompany.RTIOnboarded

                If blnNotOnboarded Then

                    'call the count function to get the number of employees in the company
                    intCount = CountOfNonSubcontractorEmployees(gobjGlobalData.CurrentCompany.PKCompany)

                    ' The threshold is inclusive, so a company that is not yet onboarded and has
                    ' exactly 250 non-subcontractor employees sends an EAS before its FPS. The FPS
                    ' is sent only when the EAS call returns True. Both calls share rlngPKRTILog,
                    ' so the caller sees the value left by the later call.
                    If intCount >= 250 Then

                        'If the number of employees >= 250 submit the alignment submission first then FPS
                        If SubmitRTIDocument(qgRTISubmissionTypeEnum.qgRTI_EAS, _
                                             gobjGlobalData.CurrentCompany, _
                                             lngPKLUPayFrequency, _
                                             vintPeriodStart, _
                                             vintPeriodEnd, _
                                             False, _
                                             vblnSubmissionForCurrentEmployee, _
                                             vcolEmployees, _
                                             rlngPKRTILog, _
                                             vblnCreateAndSubmitXML, _
                                             False, _
                                             False, _
                                             False, _
                                             -1) Then

                            'Once the alignment submission is submitted submit FPS
                            blnOK = SubmitRTIDocument(qgRTISubmissionTypeEnum.qgRTI_FPS, _
                                                      gobjGlobalData.CurrentCompany, _
                                                      lngPKLUPayFrequency, _
                                                      vintPeriodStart, _
                                                      vintPeriodEnd, _
                                                      False, _
                                                      vblnSubmissionForCurrentEmployee, _
                                                      vcolEmployees, _
                                                      rlngPKRTILog, _
                                                      vblnCreateAndSubmitXML, _
                                                      False, _
                                                      False, _
                                                      False, _
                                                      -1)

                        Else
                            blnOK = False
                        End If

                    Else
                        'If number of employees < 250 then just submit FPS
                        blnOK = SubmitRTIDocument(qgRTISubmissionTypeEnum.qgRTI_FPS, _
                                                  gobjGlobalData.CurrentCompany, _
                                                  lngPKLUPayFrequency, _
                                                  vintPeriodStart, _
                                                  vintPeriodEnd, _
                                                  False, _
                                                  vblnSubmissionForCurrentEmployee, _
                                                  vcolEmployees, _
                                                  rlngPKRTILog, _
                                                  vblnCreateAndSubmitXML, _
                                                  False, _
                                                  False, _
                                                  False, _
                                                  -1)

                    End If

                    'If company is already onboarded then just submit FPS
                Else
                    blnOK = SubmitRTIDocument(qgRTISubmissionTypeEnum.qgRTI_FPS, _
                                                gobjGlobalData.CurrentCompany, _
                                                lngPKLUPayFrequency, _
                                                vintPeriodStart, _
                                                vintPeriodEnd, _
                                                False, _
                                                vblnSubmissionForCurrentEmployee, _
                                                vcolEmployees, _
                                                rlngPKRTILog, _
                                                vblnCreateAndSubmitXML, _
                                                False, _
                                                False, _
                                                False, _
                                                -1)

                End If

            Else
                'if not FPS then continue with Selected submittion type
                blnOK = SubmitRTIDocument(vintRTIDocumentType, _
                                          gobjGlobalData.CurrentCompany, _
                                          lngPKLUPayFrequency, _
                                          vintPeriodStart, _
                                          vintPeriodEnd, _
                                          False, _
                                          vblnSubmissionForCurrentEmployee, _
                                          vcolEmployees, _
                                          rlngPKRTILog, _
                                          vblnCreateAndSubmitXML, _
                                          False, _
                                          False, _
                                          False, _
                                          -1)

            End If

        Catch excError As Exception
            ' Exceptions are caught, shown to the user and not rethrown, so callers learn of a
            ' failure only through the return value.
            blnOK = False
            With Err()
                ' Only the source "NORSAVEL" (compared case-insensitively) is replaced with the
                ' module and method name. Errors from other components keep their own source.
                If UCase(.Source) = "NORSAVEL" Then
                    .Source = mstr_MODULE_NAME & "." & System.Reflection.MethodBase.GetCurrentMethod().Name
                End If
                Call DisplayErrorMessage(Err)
            End With
        Finally
            ' Setting the result in Finally means it is returned even after a caught exception.
            CallSubmitRTIDocument = blnOK
        End Try

    End Function

    '------------------------------------------------------------------------------------------------------------

    Public Function SubmitRTIDocument(ByVal vintRTIDocumentType As qgRTISubmissionTypeEnum, _
                                      ByVal vobjCompany As VELRERIX.clsCompany, _
                                      ByVal vlngPKLUPayFrequency As Long, _
                                      ByVal vintPeriodStart As Integer, _
                                      ByVal vintPeriodEnd As Integer, _
                                      Optional ByVal vblnScheduleSubmission As Boolean = False, _
                                      Optional ByVal vblnSubmissionForCurrentEmployee As Boolean = False, _
                                      Optional ByVal vcolEmployees As clsEmployees = Nothing, _
                                      Optional ByRef rlngPKRTILog As Long = 0, _
                                      Optional ByVal vblnCreateAndSubmitXML As Boolean = True, _
                                      Optional ByVal vblnGlobalRTI As Boolean = False, _
                                      Optional ByRef rblnAnomaliesOccured As Boolean = False, _
                                      Optional ByVal vblnCalculateEYUYTDFigures As Boolean = False, _
                                      Optional ByVal vlngPKEYU As Integer = -1) As Boolean

        Const cstrPROCEDURE_NAME As String = mstr_MODULE_NAME & "." & "SubmitRTIDocument"

        Dim blnOK As Boolean
        Dim objEmployees As clsEmployees
        Dim colResubmittedEmployees As Collection
        Dim dtePayYear As Date
        Dim frmMain As frmMain
        Dim intEmployee As Integer
        Dim lngPKEmployee As Long
        Dim objEmployee As VELRERIX.clsEmployee
        Dim objFormCollection As System.Windows.Forms.FormCollection
        Dim frmTemp As frmFBIMain
        Dim frmSubmit As frmSubmission
        Dim objGovTalkData As clsGovTalkData = Nothing
        Dim rsSubmissions As ADODB.Recordset = Nothing
        Dim strConfirmationMessage As String = ""
        Dim strQueryMsg As String = ""
        Dim strRTIDoc As String = "" '119969 - Null Returns on Duplicate Submission
        Dim xdocGovTalk As MSXML2.DOMDocument30 = Nothing

        Try

            ' TaxYear must have at least four characters, the first four being the year; for
            ' example "2017..." gives "06/04/2017". CDate reads this string with the current
            ' culture's date order.
            dtePayYear = _
                CDate("06/04/" & gobjGlobalData.TaxYear.Substring(0, 4))

            'For the FPSs successfully Submitted store the IRP of the employee
            colResubmittedEmployees = New Collection

            blnOK = True

            ' A document type with no case here leaves strRTIDoc as initialised and FBIType at its
            ' previous value.
            Select Case vintRTIDocumentType
                Case qgRTISubmissionTypeEnum.qgRTI_FPS
                    gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_FPS
                    strRTIDoc = "FPS"
                Case qgRTISubmissionTypeEnum.qgRTI_EPS
                    gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_EPS
                    strRTIDoc = "EPS"
                Case qgRTISubmissionTypeEnum.qgRTI_Rec
                    gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_NVR
                    strRTIDoc = "NVR"
                Case qgRTISubmissionTypeEnum.qgRTI_EYU
                    gobjGlobalData.FBIType = qgFBIType.qgFBI_RTI_EYU
                    strRTIDoc = "EYU" '119969 - Null Returns on Duplicate Submission
            End Select

            rsSubmissions = New ADODB.Recordset
            'PSP2019-181
            'check to see if a pending submission exists for the same message type as the 
            'one selected. Do not proceed with the submission if so.

            If gobjVELRERIX.TALMEVIKSelectPendingSubmissionsForCompany(vobjCompany.PKCompany, "P", rsSubmissions) Then

                ' Each row is compared with strRTIDoc until one matches, and the match must
                ' be exact, so a pending message of another type does not stop this one.
                Do While Not (rsSubmissions.BOF Or rsSubmissions.EOF)
                    If rsSubmissions.Fields("strRTIMessageType").Value = strRTIDoc Then Exit Do
                    rsSubmissions.MoveNext()
                Loop

                If Not (rsSubmissions.BOF Or rsSubmissions.EOF) Then

                    If Not (rsSubmissions.BOF And rsSubmissions.EOF) Then

                        strQueryMsg = "A pending submission for this company exists - Do you want to query the status ?"

                        ' Whatever the answer, blnOK is cleared afterwards, so a matching pending
                        ' message always stops this submission. Yes only adds a status query
                        ' before that.
                        If MsgBox(strQueryMsg, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "RTI Submission") = MsgBoxResult.Yes Then
                            frmTemp = New frmFBIMain

                            With frmTemp

                                ' The dialog opens in status-query mode with its timer running and
                                ' Submit disabled, so it cannot send a second message.
                                .QuerySubmissionStatus = True
                                .tmrQueryStatus.Enabled = True
                                .cmdSubmit.Enabled = False
                                ' The company key comes from the pending row, not from
                                ' vobjCompany.
                                .PKCompany = rsSubmissions.Fields("lngFKCompany").Value
                                .ShowDialog()

                            End With

                            frmTemp = Nothing

                            ' OpenForms("frmMain") returns Nothing when that form is not open. In
                            ' that case PopulateTreeView throws and the error goes to the handler
                            ' below.
                            objFormCollection = Application.OpenForms

                            frmMain = CType(objFormCollection("frmMain"), frmMain)

                            frmMain.PopulateTreeView(gobjGlobalData.CurrentCompany.CompanyName)

                        Else

                        End If
                        ' return false to End of sub
                        blnOK = False

                    End If

                End If
            End If 'PSP2019-181 End

            'if test mode is set then warn the user that a test FBI is about to be generated

            If BRASAVEL.clsConfiguration.IsTestModeSet() Then

                ' Answering No clears blnOK, so nothing is built or sent.
                If MsgBox("You are in test mode. Do you want to submit a " & strRTIDoc & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, My.Application.Info.Title) = MsgBoxResult.No Then
                    blnOK = False

                End If
            End If

            If blnOK Then

                ' colResubmittedEmployees starts empty, and the employee loop below reads only
                ' what this build leaves in it. A failed build leaves the function result at its
                ' default of False.
                If BuildRTIXMLFile(xdocGovTalk, _
                                objGovTalkData, _
                                strConfirmationMessage, _
                               vobjCompany.PKCompany, _
                               vobjCompany.CompanyName, _
                               vintRTIDocumentType, _
                               rlngPKRTILog, _
                                vlngPKLUPayFrequency, _
                               vintPeriodStart, _
                               vintPeriodEnd, _
                               vblnSubmissionForCurrentEmployee, _
                               vcolEmployees, _
                               colResubmittedEmployees, _
                               vblnGlobalRTI, _
                               rblnAnomaliesOccured, _
                               vblnCalculateEYUYTDFigures, _
                               vlngPKEYU) Then

                    'Assume everyone found a home ok !!!!
                    SubmitRTIDocument = True

                    ' Without vblnCreateAndSubmitXML the function returns True once the document
                    ' is built. Nothing is sent and no employee is marked.
                    If vblnCreateAndSubmitXML Then

                        'PSP2007-320
                        If vblnScheduleSubmission Then 'PSP2019-181 perform actual singular submission here

                            'Pass the RTI Log ID to the new scheduled submission
                            frmSubmit = New frmSubmission
                            ' The scheduled path passes only the log key. The built XML document
                            ' and GovTalk data are not handed to this form.
                            frmSubmit.PKTRILog = rlngPKRTILog
                            frmSubmit.ShowDialog()
                            frmSubmit = Nothing

                        Else
                            'Default value for a new lookup table field is -1. The six tax months start 
                            'with the payroll real tax year and months are numbered 1 to 6 so the default 
                            'value will only be -1 if this is a newly created record or there is an entry
                            'that needs to be addressed.
                            If gobjGlobalData.CurrentCompany.EmploymentAllowance = -1 Then

                                'Store the prior accounting period end here as the EA_Prompt routine isn't
                                'included in the build and as a result the current settings aren't available
                                'to determine the Employment Allowance eligibility

                                gobjGlobalData.TaxPeriodEnd = vintPeriodEnd

                            End If

                            ' The immediate path hands the built document, the GovTalk data and
                            ' the log key to the submission form, shown modally over frmMDI.
                            frmTemp = New frmFBIMain

                            With frmTemp
                                .CompanyName_Renamed = gobjGlobalData.CurrentCompany.CompanyName

                                .PKCompany = gobjGlobalData.CurrentCompany.PKCompany
                                .xdocGovTalk = xdocGovTalk
                                .GovTalkData = objGovTalkData
                                .PKTRILog = rlngPKRTILog
                                .ShowDialog(My.Forms.frmMDI)

                                'PSP2007-422 - Feature 138 - Pass back whether submission was cancelled
                                If .SubmissionCancelled Then
                                    ' This only sets the result to False. The success check on the
                                    ' log below can set it back to True.
                                    SubmitRTIDocument = False
                                End If

                            End With
                            frmTemp.Dispose()

                        End If

                        'If the Submission was successful and a FPS was processed then mark each
                        'FPS for each employee as submitted
                        If RTISubmissionSuccessful(rlngPKRTILog) Then

                            'PSP2007-424 - Feature 151
                            SubmitRTIDocument = True

                            ' Only an FPS marks employees as submitted. Other types only refresh
                            ' the tree.
                            If vintRTIDocumentType = qgRTISubmissionTypeEnum.qgRTI_FPS Then 'PSP2019-181 

                                If colResubmittedEmployees.Count >= 1 Then
                                    'Get each employee of the company that should be
                                    'marked as submitted.
                                    For intEmployee = 1 To colResubmittedEmployees.Count

                                        ' The Collection is one-based. Each item must convert with
                                        ' CLng to an employee key, since it is used to select the
                                        ' Employee entity.
                                        lngPKEmployee = CLng(colResubmittedEmployees.Item(intEmployee))

                                        'Get the original object
                                        objEmployees = _
                                            New clsEmployees
                                        If gobjVELRERIX.TorteTecSelectEntity("Employee", _
                                                                            lngPKEmployee, _
                                                                            objEmployees) Then
                                            ' Only the first entity returned is updated.
                                            objEmployee = objEmployees(1)
                                            objEmployee.FPSSubmitted = True
                                            objEmployee.OldIRPRNo = ""
                                            ' A failed update clears the result, so after the loop
                                            ' it is True only if every employee found was updated.
                                            ' An employee whose select fails is skipped and leaves
                                            ' the result unchanged.
                                            If Not gobjVELRERIX.TorteTecUpdateEntity("Employee", _
                                                                                 objEmployee) Then
                                                SubmitRTIDocument = False
                                            End If
                                        End If

                                    Next intEmployee
                                End If

                            End If

                            'Refresh the company node to show submitted status for FPS
                            objFormCollection = Application.OpenForms
                            frmMain = CType(objFormCollection("frmMain"), frmMain)

                            frmMain.PopulateTreeView(gobjGlobalData.CurrentCompany.CompanyName)

                        End If
                    End If

                End If

            Else
                ' Reached when the pending check or the test-mode prompt cleared blnOK.
                SubmitRTIDocument = False

            End If

        Catch excError As Exception
            ' There is no Finally assignment here. After a caught exception the function returns
            ' False.
            SubmitRTIDocument = False
            With Err()
                If UCase(.Source) = "NORSAVEL" Then
                    .Source = mstr_MODULE_NAME & "." & System.Reflection.MethodBase.GetCurrentMethod().Name
                End If
                Call DisplayErrorMessage(Err)
            End With
        Finally
            If rsSubmissions IsNot Nothing AndAlso rsSubmissions.State <> ADODB.ObjectStateEnum.adStateClosed Then
                rsSubmissions.Close()
            End If
        End Try

    End Function

    '------------------------------------------------------------------------------------------------------------

#End Region

#Region "RTI Functions"

    '------------------------------------------------------------------------------------------------------------
    ' A/PSP2015-155
    '
    'Check contents of character string to ensure that only the following (case sensitive) characters are entered 
    'and there are no spaces or special characters other than those listed below:
    'ABCDEFGHIJKLMNOPQRSTUVWXYZ
    'abcdefghijklmnopqrstuvwxyz
    '0123456789 .,-()/=!%&*;<>'+:?"
    'Return true if all correct, false if not.
    '------------------------------------------------------------------------------------------------------------

    Public Function CharacterSetG(ByVal strToValidate As String) As Boolean

        Const cstrPROCEDURE_NAME As String = mstr_MODULE_NAME & "." & "CharacterSetG"

        Dim blnOK As Boolean
        Dim intCharacterPosition As Integer
        ' The doubled quote at the end is one " character in a VB string literal. Allowed are
        ' letters, digits, space and . , - ( ) / = ! % & * ; < > ' + : ? ". An empty string passes
        ' because the loop never runs, and a Nothing input throws at Length and goes to the
        ' handler.
        Dim strValidCharacters As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789 .,-()/=!%&*;<>'+:?"""
        Dim strCurrentCharacter As String = ""

        Try

            'Set the function to return True - then try to disprove it.
            blnOK = True

            'Check whether each character is in list of valid characters.
            For intCharacterPosition = 0 To strToValidate.Length - 1

                strCurrentCharacter = strToValidate.Substring(intCharacterPosition, 1)

                ' String.Contains compares ordinally, so case and accents count. For example "é"
                ' or a tab fails.
                If strValidCharacters.Contains(strCurrentCharacter) Then
                    'Character OK
                Else
                    blnOK = False
                    ' Checking stops at the first character outside the set.
                    Exit For
                End If

            Next intCharacterPosition

        Catch excError As Exception

            With Err()

                If UCase(.Source) = "NORSAVEL" Then
                    .Source = mstr_MODULE_NAME & "." & System.Reflection.MethodBase.GetCurrentMethod().Name
                End If

                Call DisplayErrorMessage(Err)

            End With

        Finally

            'Return whether OK
            CharacterSetG = blnOK

        End Try

    End Function

    'Check contents of character string to ensure that only the following (case sensitive) characters are entered 
    'and there are no spaces or special characters other than those listed below:
    'ABCDEFGHIJKLMNOPQRSTUVWXYZ
    'abcdefghijklmnopqrstuvwxyz
    ' '-.
    'Return true if all correct, false if not.
    '------------------------------------------------------------------------------------------------------------
    'A / PSP2015 - 155
    '------------------------------------------------------------------------------------------------------------

    Public Function CharacterSetH(ByVal strToValidate As String) As Boolean

        Const cstrPROCEDURE_NAME As String = mstr_MODULE_NAME & "." & "CharacterSetH"

        Dim blnOK As Boolean
        Dim intCharacterPosition As Integer
        ' Set H is set D plus the full stop, so "St. John" passes H but fails D. An empty string
        ' passes.
        Dim strValidCharacters As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz '-."
        Dim strCurrentCharacter As String = ""

        Try

            'Set the function to return True - then try to disprove it.
            blnOK = True

            'Check whether each character is in list of valid characters.
            For intCharacterPosition = 0 To strToValidate.Length - 1

                strCurrentCharacter = strToValidate.Substring(intCharacterPosition, 1)

                If strValidCharacters.Contains(strCurrentCharacter) Then
                    'Character OK
                Else
                    blnOK = False
                    Exit For
                End If

            Next intCharacterPosition

        Catch excError As Exception

            With Err()

                If UCase(.Source) = "NORSAVEL" Then
                    .Source = mstr_MODULE_NAME & "." & System.Reflection.MethodBase.GetCurrentMethod().Name
                End If

                Call DisplayErrorMessage(Err)

            End With

        Finally

            'Return whether OK
            CharacterSetH = blnOK

        End Try

    End Function

    'Check contents of character string to ensure that only the following (case sensitive) characters are entered 
    'and there are no spaces or special characters other than those listed below:
    'ABCDEFGHIJKLMNOPQRSTUVWXYZ
    'abcdefghijklmnopqrstuvwxyz
    ' '-
    'Return true if all correct, false if not.
    '------------------------------------------------------------------------------------------------------------
    'A / PSP2015 - 155
    '------------------------------------------------------------------------------------------------------------

    Public Function CharacterSetD(ByVal strToValidate As String) As Boolean

        Const cstrPROCEDURE_NAME As String = mstr_MODULE_NAME & "." & "CharacterSetD"

        Dim blnOK As Boolean
        Dim intCharacterPosition As Integer
        ' Only letters, space, apostrophe and hyphen are allowed, so "O'Neil-Smith" passes and
        ' "Smith2" fails. An empty string passes.
        Dim strValidCharacters As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz '-"
        Dim strCurrentCharacter As String = ""

        Try

            'Set the function to return True - then try to disprove it.
            blnOK = True

            'Check whether each character is in list of valid characters.
            For intCharacterPosition = 0 To strToValidate.Length - 1

                strCurrentCharacter = strToValidate.Substring(intCharacterPosition, 1)

                If strValidCharacters.Contains(strCurrentCharacter) Then
                    'Character OK
                Else
                    blnOK = False
                    Exit For
                End If

            Next intCharacterPosition

        Catch excError As Exception

            With Err()

                If UCase(.Source) = "NORSAVEL" Then
                    .Source = mstr_MODULE_NAME & "." & System.Reflection.MethodBase.GetCurrentMethod().Name
                End If

                Call DisplayErrorMessage(Err)

            End With

        Finally

            'Return whether OK
            CharacterSetD = blnOK

        End Try

    End Function
    '------------------------------------------------------------------------------------------------------------

    'Check contents of character string to ensure that only the following (case sensitive) characters are entered 
    'and there are no special characters other than those listed below:
    'ABCDEFGHIJKLMNOPQRSTUVWXYZ
    'abcdefghijklmnopqrstuvwxyz
    '0123456789 
    'Return true if all correct, false if not.
    '------------------------------------------------------------------------------------------------------------
    'A / PSP2015 - 155
    '------------------------------------------------------------------------------------------------------------

    Public Function CharacterSetB(ByVal strToValidate As String) As Boolean

        Const cstrPROCEDURE_NAME As String = mstr_MODULE_NAME & "." & "CharacterSetB"

        Dim blnOK As Boolean
        Dim intCharacterPosition As Integer
        ' Only letters, digits and space are allowed, so "Flat 3" passes and "Flat-3" fails. An
        ' empty string passes.
        Dim strValidCharacters As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789 "
        Dim strCurrentCharacter As String = ""

        Try

            'Set the function to return True - then try to disprove it.
            blnOK = True

            'Check whether each character is in list of valid characters.
            For intCharacterPosition = 0 To strToValidate.Length - 1

                strCurrentCharacter = strToValidate.Substring(intCharacterPosition, 1)

                If strValidCharacters.Contains(strCurrentCharacter) Then
                    'Character OK
                Else
                    blnOK = False
                    Exit For
                End If

            Next intCharacterPosition

        Catch excError As Exception

            With Err()

                If UCase(.Source) = "NORSAVEL" Then
                    .Source = mstr_MODULE_NAME & "." & System.Reflection.MethodBase.GetCurrentMethod().Name
                End If

                Call DisplayErrorMessage(Err)

            End With

        Finally

            'Return whether OK
            CharacterSetB = blnOK

        End Try

    End Function

    '------------------------------------------------------------------------------------------------------------

#End Region

End Module
