Option Strict Off
Option Explicit On

Imports GovGateway
Imports System.IO
Imports MSXML2
Imports VELRERIX
Partial Friend Class frmFBIMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a poll request from the registration template and sends it. It then waits about 15
    ''' seconds while the progress bar runs.
    ''' </summary>
    Private Function PollStatus(ByVal vstrInfoMsg As String) As String
        'purpose:        to obtain the current submission status, once the correlation ID has been supplied
        'returns:        n/a
        Dim bln As Boolean
        Dim objFBIRego As clsFBIRegistrations
        Dim strScratchPad As String
        Dim dblValue As Double
        Dim xnodCorrelID As IXMLDOMNode
        Dim xnodQualifier As IXMLDOMNode
        Dim objGovTalkMsg As clsGovTalkMessage
        Dim objInsertCorrelationIDNode As clsGovTalkData
        Dim xdocGovTalk As DOMDocument30 = Nothing
        Dim xelReturnErrorNode As IXMLDOMElement = Nothing
        Dim strPollStatus As String
        Dim strTimer As String
        '---
        xnodCorrelID = Nothing
        xnodQualifier = Nothing
        On Error GoTo PROC_ERR
        strPollStatus = ""
        objFBIRego = New clsFBIRegistrations

        'standard code, uses the one main dob record, so we can use this as a template to pass existing details
        '(depreciated code - even though r/sh values are hard coded. this only gets a template doc)


        If gobjVELRERIX.TorteTecSelectEntities("FBIRegistration", clsQTACBL.TorteTecFieldSelectionEnum.qgConstFields, objFBIRego, Nothing, clsQTACBL.TorteTecSortOrderEnum.qgConUnsorted) = True Then

            'Create the standard header information.
            mobjGovTalkData = New clsGovTalkData

            ' The collection is indexed from 1. The first registration is used only as a template
            ' for the header.
            Call PrepHeader(mobjGovTalkData, objFBIRego(1), gobjGlobalData.FBIType, mlngPKCompany)

            'Initialise the Govtalk object.
            objGovTalkMsg = New clsGovTalkMessage
            Call objGovTalkMsg.Initialise(mobjGovTalkData, xelReturnErrorNode, mxdocGovTalk)

            ' selectSingleNode gives Nothing when the path is absent, and setting text on it then
            ' jumps to PROC_ERR.
            xnodCorrelID = mxdocGovTalk.selectSingleNode("/GovTalkMessage/Header/MessageDetails/CorrelationID")
            xnodCorrelID.text = CorrelationID

            xnodQualifier = mxdocGovTalk.selectSingleNode("/GovTalkMessage/Header/MessageDetails/Qualifier")
            ' The document is always marked as a poll. The flag below changes only the qualifier
            ' held in the data object, after Initialise has built the document.
            xnodQualifier.text = "poll"

            If QuerySubmissionStatus = True Then
                mobjGovTalkData.MessageQualifier = GovMsgQualifier.GovMsgQualifierPoll
            End If

            lblInfo.Text = vstrInfoMsg
            lblInfo.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)

            'Send the data
            Call SubmitXML()

            'check for a response from hmrc saying they are trying to ret contact
            bln = False

            ' The deadline is held as text and turned back with CDate, which drops the fractions
            ' of a second. The wait lasts about 15 seconds whatever the gateway does; nothing in
            ' the loop ends it sooner.
            strTimer = DateAdd(Microsoft.VisualBasic.DateInterval.Second, 15, Now)
            Do Until CDate(strTimer) < Now

                ' DoEvents lets the form handle its messages during the wait, so timer ticks,
                ' clicks and repaints run inside this loop.
                System.Windows.Forms.Application.DoEvents()

                ' bln only becomes True when the bar was hidden on entry. If the bar was already
                ' visible, the loop waits without moving it.
                If pgbPoll.Visible = False Then
                    bln = True
                    pgbPoll.Visible = True
                End If

                If bln = True Then
                    'this assumes there is a 90 second time limit - 1.5 * 60 (secs)
                    dblValue = Second(TimeOfDay) * 1.5
                    If dblValue >= pgbPoll.Minimum And dblValue <= pgbPoll.Maximum Then
                        pgbPoll.Value = dblValue
                    Else
                        ' This only shows when a folder with this exact name exists in the current
                        ' directory, so normal runs stay silent.
                        If Directory.Exists("TALMEVIK DEV MSG") = True Then
                            MsgBox("Updating progress bar. dblValue = " & dblValue & ", pgbpoll.maximum = " & pgbPoll.Maximum & ", pgbpoll.minimum = " & pgbPoll.Minimum)
                        End If
                    End If
                End If
            Loop
        End If

        objFBIRego = Nothing
        xdocGovTalk = Nothing
        objInsertCorrelationIDNode = Nothing
        objGovTalkMsg = Nothing
        xelReturnErrorNode = Nothing
        xnodCorrelID = Nothing
        xnodQualifier = Nothing

        Return strPollStatus

    PROC_ERR:
        With Err
            .Source = "frmFBIMain.PollStatus"
            ' Erl adds the line number where the error was raised to the message.
            Err.Description = Err.Description & ", Line: " & Err.Erl
            DisplayErrorMessage(Err)
        End With
        Return strPollStatus

        'end function PollStatus
        '------------------------------------------------------------------------------------
    End Function
    ''' <summary>
    ''' Checks whether the current return was already filed, or is waiting for a reply, before a new
    ''' filing is made. Returns "True" when it may go ahead and "False" otherwise, as text.
    ''' </summary>
    Private Function CheckExistingStatus() As String
        'purpose:        for all outstanding submissions, ensure the database is cleared before we retrieve the Query R100, which appears in the inbox automatically
        'returns:        nothing to return
        'last mods:      created to ensure latest correlation id is being used before previous submissions have been updated
        'deals with dev tip #7
        'role:           database recently in sync with recent submissions - not so helpful
        Dim p45File As String
        Dim p46File As String
        Dim vblnSubmitSubcontractor As Boolean
        Dim vintReturnValue As Integer
        Dim objCompanys As clsCompanys
        Dim objCompany As clsCompany
        Dim objEOYTotals As clsEoytotals
        Dim objP38ACorrelationIDs As clsP38ACorrelationIDs
        Dim objEmployee As clsEmployee
        Dim intIndex As Integer
        Dim intMonthEnd As Integer
        Dim strMsg As String
        '---
        On Error GoTo PROC_ERR

        ' Starts as True, so an unlisted FBIType, a missing company or no header data lets the
        ' submission go ahead.
        vblnSubmitSubcontractor = True

        If Directory.Exists("TALMEVIK DEV MSG") = True Then MsgBox("check status")

        objCompanys = New clsCompanys
        If gobjVELRERIX.TorteTecSelectEntity("Company", PKCompany, objCompanys) = True Then
            If objCompanys.Count > 0 Then
                objCompany = objCompanys(1)

                If Not mobjGovTalkData Is Nothing Then

                    With mobjGovTalkData

                        ' Status codes: "P" means sent and waiting for the reply, "S" means
                        ' accepted, "F" means failed. "P" and "S" block a new filing. "F" clears
                        ' the stored status, correlation ID and error so the return can be filed
                        ' again.
                        Select Case .FBIType

                            Case 4
                                If objCompany.EOYStatus = "P" Then
                                    DisplayInformationMessage("This submission has already been made, but the response from HMRC has not yet been received. Run Query Submissions Status to receive the response from HMRC'.")
                                    'ARL is too old, needs to move back to pending folder
                                    Call RenameXMLFile(qgXMLFileType.qgXMLFile, qgXMLFileType.qgXMLPending, objCompanys(1).CompanyName)
                                    vblnSubmitSubcontractor = False
                                ElseIf objCompany.EOYStatus = "S" Then
                                    DisplayInformationMessage("This submission has already been successfully submitted.")
                                    ' An accepted return is filed under the sent folder.
                                    Call RenameXMLFile(qgXMLFileType.qgXMLFile, qgXMLFileType.qgXMLSent, objCompanys(1).CompanyName)
                                    vblnSubmitSubcontractor = False
                                ElseIf objCompany.EOYStatus = "F" Then
                                    ' These resets change only the in-memory company; in this
                                    ' method only the employee (type 8) and EOY total (type 9)
                                    ' rows are written back.
                                    objCompany.EOYStatus = ""
                                    objCompany.EOYCorreleationID = ""
                                    objCompany.EOYError = ""
                                End If

                            Case 6
                                If objCompany.EOYP14PartStatus = "P" Then
                                    DisplayInformationMessage("This submission has already been made, but the response from HMRC has not yet been received. Run Query Submissions Status to receive the response from HMRC'.")
                                    vblnSubmitSubcontractor = False
                                ElseIf objCompany.EOYP14PartStatus = "S" Then
                                    DisplayInformationMessage("This submission has already been successfully submitted.")
                                    vblnSubmitSubcontractor = False
                                ElseIf objCompany.EOYP14PartStatus = "F" Then
                                    objCompany.EOYP14PartStatus = ""
                                    objCompany.EOYP14PartCorreleationID = ""
                                    objCompany.EOYP14PartError = ""
                                End If

                            Case 7
                                If objCompany.EOYP35PartStatus = "P" Then
                                    DisplayInformationMessage("This submission has already been made, but the response from HMRC has not yet been received. Run Query Submissions Status to receive the response from HMRC'.")
                                    vblnSubmitSubcontractor = False
                                ElseIf objCompany.EOYP35PartStatus = "S" Then
                                    DisplayInformationMessage("This submission has already been successfully submitted.")
                                    vblnSubmitSubcontractor = False
                                ElseIf objCompany.EOYP35PartStatus = "F" Then
                                    objCompany.EOYP35PartStatus = ""
                                    objCompany.EOYP35PartCorreleationID = ""
                                    objCompany.EOYP35PartError = ""
                                End If

                            Case 5
                                'need to check the correct row of the db is being updated
                                objP38ACorrelationIDs = New clsP38ACorrelationIDs
                                If gobjVELRERIX.TorteTecSelectEntity("P38ACorrelationID", gobjGlobalData.ResubP38ACorrelationID, objP38ACorrelationIDs) = True Then
                                    If objP38ACorrelationIDs(1).EOYP38AStatus = "P" Then
                                        DisplayInformationMessage("This submission has already been made, but the response from HMRC has not yet been received. Run Query Submissions Status to receive the response from HMRC'.")
                                        vblnSubmitSubcontractor = False
                                    ElseIf objP38ACorrelationIDs(1).EOYP38AStatus = "S" Then
                                        DisplayInformationMessage("This submission has already been successfully submitted.")
                                        vblnSubmitSubcontractor = False
                                    ElseIf objP38ACorrelationIDs(1).EOYP38AStatus = "F" Then
                                        'if Q1 has previously failed, reset the reminder status so the database can be updated correctly
                                        objP38ACorrelationIDs(1).EOYP38ACorreleationID = ""
                                        objP38ACorrelationIDs(1).EOYP38AStatus = ""
                                        objP38ACorrelationIDs(1).EOYP38AError = ""
                                    End If

                                End If

                            Case 8
                                If gobjGlobalData.CurrentEmployee.CISStatus = "P" Then
                                    DisplayInformationMessage("This submission has already been made, but the response from HMRC has not yet been received. Run Query Submissions Status to receive the response from HMRC'.")
                                    vblnSubmitSubcontractor = False
                                ElseIf gobjGlobalData.CurrentEmployee.CISStatus = "S" Then
                                    strMsg = "This subcontractor has already been verified. Do you want to re-verify?"
                                    vintReturnValue = MsgBox(strMsg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)
                                    If vintReturnValue = MsgBoxResult.Yes Then
                                        vblnSubmitSubcontractor = True
                                        'need to reset the correl id, so the emp can be submitted again
                                        gobjGlobalData.CurrentEmployee.CISStatus = ""
                                        gobjGlobalData.CurrentEmployee.CISError = ""
                                        gobjGlobalData.CurrentEmployee.CISCorrelationID = ""
                                        If gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee) = True Then
                                        End If
                                    Else
                                        vblnSubmitSubcontractor = False
                                    End If
                                End If

                            Case 9
                                objEOYTotals = New clsEoytotals
                                If gobjVELRERIX.TorteTecSelectEntityByFK("EOYTotal", "Company", gobjGlobalData.VPCompanyId, objEOYTotals, "") = True Then
                                    'gobjGlobalData.TaxPeriodEnd is a month number as an integer
                                    intMonthEnd = gobjGlobalData.TaxPeriodEnd

                                    For intIndex = 1 To 12
                                        ' Each EOY total row is examined, and acted on only when
                                        ' its month matches the tax period end.
                                        If objEOYTotals(intIndex).MonthNumber = intMonthEnd Then
                                            If objEOYTotals(intIndex).CISMRStatus = "S" Then
                                                DisplayInformationMessage("This submission has already been successfully submitted.")
                                                vblnSubmitSubcontractor = False
                                            ElseIf objEOYTotals(intIndex).CISMRStatus = "P" Then
                                                DisplayInformationMessage("This submission has already been made, but the response from HMRC has not yet been received. Run Query Submissions Status to receive the response from HMRC'.")
                                                vblnSubmitSubcontractor = False
                                            ElseIf objEOYTotals(intIndex).CISMRStatus = "F" Then
                                                objEOYTotals(intIndex).CISMRStatus = ""
                                                objEOYTotals(intIndex).CISMRCorrelationID = ""
                                                objEOYTotals(intIndex).CISMRError = ""
                                                If gobjVELRERIX.TorteTecUpdateEntity("EOYTotal", objEOYTotals(intIndex)) = True Then
                                                End If
                                            End If
                                        End If
                                    Next

                                    ' The first EOY total row is saved whether or not a status was
                                    ' reset.
                                    If gobjVELRERIX.TorteTecUpdateEntity("EOYTotal", objEOYTotals(1)) = True Then
                                    End If
                                End If

                        End Select
                    End With
                End If

                objCompany = Nothing
            End If

        End If

        If Directory.Exists("TALMEVIK DEV MSG") = True Then MsgBox("fin status check")

        ' Stops polling when nothing is to be submitted.
        If vblnSubmitSubcontractor = False Then
            tmrPoll.Enabled = False
        End If

        objCompanys = Nothing
        objP38ACorrelationIDs = Nothing

        Return vblnSubmitSubcontractor
        '------------------------------------------------------------------------------------
PROC_ERR:
        With Err
            .Source = "frmFBIMain.CheckExistingStatus"
            Err.Description = Err.Description & ", Line: " & Err.Erl
            DisplayErrorMessage(Err)
            ' The return variable is never assigned in this method, so after an error the caller
            ' gets Nothing rather than True or False.
            Return CheckExistingStatus
        End With
    End Function
    ''' <summary>
    ''' When an XML file has been successfully submitted, will be copied to the
    ''' Sent folder
    ''' </summary>
    ''' <returns>
    ''' True as text, or False when an error occurred
    ''' </returns>
    ''' <remarks>
    ''' </remarks>
    Private Function RenameXMLFile(ByVal vXMLTypeFrom As qgXMLFileType, ByVal vXMLTypeTo As qgXMLFileType, ByVal vstrCompany As String) As String
        'purpose:    Shifting sent files from the file folder to the sent folder post validation
        'prior:      return codes
        'post:
        'note:       Validation!
        'deals with dev tip #2
        'role:       tidiness
        Dim strOldFIle As String
        Dim strNewFIle As String
        Dim blnReturnValue As Boolean
        '---
        Try
            blnReturnValue = True
            strNewFIle = ""
            strOldFIle = ""
            If vXMLTypeFrom = qgXMLFileType.qgXMLFile Then
                ' Every path is built from the same FBIType, company and UniqueID; only the folder
                ' type differs.
                strOldFIle = ReturnFBIFileName(mobjGovTalkData.FBIType, vstrCompany, mlngPKCompany, qgXMLFileType.qgXMLFile, gobjGlobalData.UniqueID)
            ElseIf vXMLTypeFrom = qgXMLFileType.qgXMLPending Then
                strOldFIle = ReturnFBIFileName(mobjGovTalkData.FBIType, vstrCompany, mlngPKCompany, qgXMLFileType.qgXMLPending, gobjGlobalData.UniqueID)
            ElseIf vXMLTypeFrom = qgXMLFileType.qgXMLScheduled Then
                strOldFIle = ReturnFBIFileName(mobjGovTalkData.FBIType, vstrCompany, mlngPKCompany, qgXMLFileType.qgXMLScheduled, gobjGlobalData.UniqueID)
            ElseIf vXMLTypeFrom = qgXMLFileType.qgXMLResponseFile Then
                strOldFIle = ReturnFBIFileName(mobjGovTalkData.FBIType, vstrCompany, mlngPKCompany, qgXMLFileType.qgXMLResponseFile, gobjGlobalData.UniqueID)
            End If

            If vXMLTypeTo = qgXMLFileType.qgXMLPending Then
                strNewFIle = ReturnFBIFileName(mobjGovTalkData.FBIType, vstrCompany, mlngPKCompany, qgXMLFileType.qgXMLPending, gobjGlobalData.UniqueID)
            ElseIf vXMLTypeTo = qgXMLFileType.qgXMLSent Then
                strNewFIle = ReturnFBIFileName(mobjGovTalkData.FBIType, vstrCompany, mlngPKCompany, qgXMLFileType.qgXMLSent, gobjGlobalData.UniqueID)
            ElseIf vXMLTypeTo = qgXMLFileType.qgXMLFailed Then
                strNewFIle = ReturnFBIFileName(mobjGovTalkData.FBIType, vstrCompany, mlngPKCompany, qgXMLFileType.qgXMLFailed, gobjGlobalData.UniqueID)
            ElseIf vXMLTypeTo = qgXMLFileType.qgXMLResumed Then
                strNewFIle = ReturnFBIFileName(mobjGovTalkData.FBIType, vstrCompany, mlngPKCompany, qgXMLFileType.qgXMLResumed, gobjGlobalData.UniqueID)
            End If

            ' A missing source file is not an error: nothing moves and the result is still "True".
            ' A From or To type not listed above leaves its path empty. An empty source is treated
            ' as missing; an empty target makes Copy throw, which gives "False".
            If System.IO.File.Exists(strOldFIle) = True Then
                ' Copy with overwrite and then delete acts as a move that replaces any file
                ' already in the target folder. If Delete fails after the copy, both files remain
                ' and the result is "False".
                System.IO.File.Copy(strOldFIle, strNewFIle, True)
                System.IO.File.Delete(strOldFIle)
            End If

        Catch filenotfound As System.IO.FileNotFoundException
            'this is just being used to redo the conditions in diagnostic mode if necessary, so there isn't an error.
            MsgBox(filenotfound.Message)
            blnReturnValue = False
        Catch ex As Exception
            MsgBox(ex.Message)
            blnReturnValue = False
        Finally
            ' Runs on every path, so callers always get "True" or "False" as text.
            RenameXMLFile = CStr(blnReturnValue)
        End Try

    End Function
    ''' <summary>
    ''' Opens the current submission with the program Windows links to its file type. It looks in
    ''' the working folder first, then the sent folder. It returns "True" when the lookups finish.
    ''' </summary>
    Private Function ViewXML() As String
        'purpose:    to open the XML file of the current submission
        'prior:      return codes
        'post:
        'note:       Validation!
        'deals with dev tip #2
        'role:       tidy desktop
        Dim strFIleName As String
        Dim bln As Boolean
        '---
        On Error GoTo PROC_ERR


        bln = True
        strFIleName = ReturnFBIFileName(mobjGovTalkData.FBIType, CompanyName_Renamed, mlngPKCompany, qgXMLFileType.qgXMLFile, gobjGlobalData.UniqueID)

        If System.IO.File.Exists(strFIleName) = True Then
            Call System.Diagnostics.Process.Start(strFIleName)
        Else
            strFIleName = ReturnFBIFileName(mobjGovTalkData.FBIType, CompanyName_Renamed, mlngPKCompany, qgXMLFileType.qgXMLSent, gobjGlobalData.UniqueID)

            If System.IO.File.Exists(strFIleName) = True Then
                Call System.Diagnostics.Process.Start(strFIleName)
            Else
                ' The message shows the sent-folder path, because that was the last place
                ' searched.
                DisplayWarningMessage(strFIleName & " could not be found.")
            End If
        End If

        Return bln
        '------------------------------------------------------------------------------------
PROC_ERR:
        With Err
            .Source = "frmFBIMain.ViewXML"
            Err.Description = Err.Description & ", Line: " & Err.Erl
            DisplayErrorMessage(Err)
            Return ViewXML
        End With
    End Function

    ''' <summary>
    ''' Writes the gateway reply (correlation ID, status and error) to every employee in the saved
    ''' list for this submission. Returns "True" or "False" as text.
    ''' </summary>
    Private Function UpdateWNUStatus(ByVal vstrCorrId As String, ByVal vstrStatus As String, ByVal vstrErrMsg As String, ByVal vstrCompany As String) As String
        'purpose:    after succesful submission, find the list of associated employee temp ids and update their WNU correlation ID and status
        'role:       successful submissions now flag a wage notification update
        'prior:      developed for contractual schemes functionality
        'post:       about to submit the employer statement to hmrc
        'note:       internally held list of employees shold be available in the xml file directory
        On Error GoTo PROC_ERR
        Dim lngFile As Integer
        Dim strLine As String
        Dim strCell As String
        Dim objEmployee As clsEmployee
        Dim objEmployees As clsEmployees
        Dim strFileName As String
        Dim blnReturnValue As Boolean = True

        strFileName = ReturnFBIFileName(mobjGovTalkData.FBIType, vstrCompany, mlngPKCompany, qgXMLFileType.qgXMLFile, gobjGlobalData.UniqueID)
        ' The employee list sits beside the submission file. Its name is the submission name
        ' without its last four characters plus "Emp List XML .txt", e.g. "Sub1.xml" becomes
        ' "Sub1Emp List XML .txt".
        If File.Exists(LeftString(strFileName, Len(strFileName) - 4) & "Emp List XML .txt") = True Then

            ' FreeFile gives a file number not in use, so this list does not clash with other open
            ' files.
            lngFile = FreeFile()

            FileOpen(lngFile, LeftString(strFileName, Len(strFileName) - 4) & "Emp List XML .txt", OpenMode.Input)
            ' Only the first line of the list is read; all employee IDs are expected on it,
            ' separated by commas.
            strLine = LineInput(lngFile)

            ' The loop ends only when strLine is empty, so it depends on GetNextStr taking each
            ' cell off strLine.
            Do Until Len(strLine) = 0
                ' A leading comma is dropped so that an empty cell does not stop the parsing.
                If LeftString(strLine, 1) = "," Then strLine = RightString(strLine, Len(strLine) - 1)
                strCell = GetNextStr(strLine, ",")
                objEmployees = New clsEmployees

                'Exclude if not numeric.
                If IsNumericNet(strCell) = True Then
                    If gobjVELRERIX.TorteTecSelectEntity("Employee", CInt(strCell), objEmployees) = True Then
                        objEmployee = objEmployees(1)
                        objEmployee.WNUCorrelationID = vstrCorrId
                        objEmployee.WNUStatus = vstrStatus
                        objEmployee.WNUError = vstrErrMsg

                        ' A failed reply leaves WNUDue set so the employee is still due a
                        ' notification.
                        If vstrStatus = "S" Or vstrStatus = "P" Then
                            objEmployee.WNUDue = False
                        End If

                        objEmployee = Nothing
                        ' blnReturnValue stays False once any update has failed.
                        blnReturnValue = gobjVELRERIX.TorteTecUpdateEntity("Employee", objEmployees(1)) And blnReturnValue
                    End If
                End If

            Loop

            FileClose(lngFile)

        End If

        objEmployees = Nothing
        Return blnReturnValue
        '*** END FUNCTION -  -UpdateWNUStatus ***
        '------------------------------------------------------------------------------------
PROC_ERR:
        With Err
            .Source = "frmFBIMain.UpdateWNUStatus"
            Err.Description = Err.Description & ", Line: " & Err.Erl
            DisplayErrorMessage(Err)
            If lngFile <> 0 Then FileClose(lngFile)
            Return UpdateWNUStatus
        End With
        'end function UpdateWNUStatus
        '------------------------------------------------------------------------------------
    End Function

    ''' <summary>
    ''' Writes the reply for the P45 part 3 submission to the previous-employment rows of the listed
    ''' employees. Returns "True" or "False" as text, False if any row failed to save.
    ''' </summary>
    Private Function UpdateP453Status(ByVal vstrCorrId As String, ByVal vstrStatus As String, ByVal vstrErrMsg As String, ByVal vstrCompany As String) As String
        'purpose:    after succesful submission of the p45 part 3, find the list of associated employee temp ids and update their previous employment P453 correlation ID and status
        'prior:      developed for contractual schemes functionality
        'post:       about to submit the employer statement to hmrc
        'note:       internally held list of employees shold be available in the xml file directory
        On Error GoTo PROC_ERR
        Dim lngFile As Integer
        Dim strLine As String
        Dim strCell As String
        Dim objPreviousEmployment As clsPreviousEmployment
        Dim objPreviousEmployments As clsPreviousEmployments
        Dim strFileName As String
        Dim blnReturnValue As Boolean = True

        strFileName = ReturnFBIFileName(mobjGovTalkData.FBIType, vstrCompany, mlngPKCompany, qgXMLFileType.qgXMLFile, gobjGlobalData.UniqueID)

        'the emp list is created from submitd xml emps, etc.
        If File.Exists(LeftString(strFileName, Len(strFileName) - 4) & "Emp List XML .txt") = True Then

            lngFile = FreeFile()

            FileOpen(lngFile, LeftString(strFileName, Len(strFileName) - 4) & "Emp List XML .txt", OpenMode.Input)
            strLine = LineInput(lngFile)

            Do Until Len(strLine) = 0
                If LeftString(strLine, 1) = "," Then strLine = RightString(strLine, Len(strLine) - 1)
                strCell = GetNextStr(strLine, ",")

                'Exclude if not numeric.
                objPreviousEmployments = New clsPreviousEmployments
                If IsNumericNet(strCell) = True Then
                    ' Only the first previous-employment row found for the employee is updated.
                    If gobjVELRERIX.TorteTecSelectEntityByFK("PreviousEmployment", "Employee", CInt(strCell), objPreviousEmployments, "") = True Then
                        'select on the prev emp file so that the record will match with the original xml file
                        objPreviousEmployments(1).P453CorrelationID = vstrCorrId
                        objPreviousEmployments(1).P453Status = vstrStatus
                        objPreviousEmployments(1).EOYP45Part3Error = vstrErrMsg
                        blnReturnValue = gobjVELRERIX.TorteTecUpdateEntity("PreviousEmployment", objPreviousEmployments(1)) And blnReturnValue
                    End If
                End If

            Loop

            FileClose(lngFile)

        End If

        objPreviousEmployments = Nothing
        Return blnReturnValue
        '------------------------------------------------------------------------------------
PROC_ERR:
        With Err
            .Source = "frmFBIMain.UpdateP453Status"
            Err.Description = Err.Description & ", Line: " & Err.Erl
            DisplayErrorMessage(Err)
            If lngFile <> 0 Then FileClose(lngFile)
            Return UpdateP453Status
        End With
        '------------------------------------------------------------------------------------
    End Function

    ''' <summary>
    ''' Writes the reply for the P46 pension submission to each listed employee. Returns "True" or
    ''' "False" as text, False if any employee failed to save.
    ''' </summary>
    Private Function UpdateP46PensionStatus(ByVal vstrCorrId As String, ByVal vstrStatus As String, ByVal vstrErrMsg As String, ByVal vstrCompany As String) As String
        'purpose:    after succesful submission of the p46 pen, find the list of associated employee temp ids and update their correlID and status
        'prior:      developed for contractual schemes functionality
        'post:       about to submit the employer statement to hmrc
        'note:       internally held list of employees shold be available in the xml file directory
        On Error GoTo PROC_ERR
        Dim lngFile As Integer
        Dim strLine As String
        Dim strCell As String
        Dim objEmployee As clsEmployee
        Dim objEmployees As clsEmployees
        Dim strFileName As String
        Dim blnReturnValue As Boolean = True

        strFileName = ReturnFBIFileName(mobjGovTalkData.FBIType, vstrCompany, mlngPKCompany, qgXMLFileType.qgXMLFile, gobjGlobalData.UniqueID)

        If File.Exists(LeftString(strFileName, Len(strFileName) - 4) & "Emp List XML .txt") = True Then

            lngFile = FreeFile()

            FileOpen(lngFile, LeftString(strFileName, Len(strFileName) - 4) & "Emp List XML .txt", OpenMode.Input)
            strLine = LineInput(lngFile)

            Do Until Len(strLine) = 0
                If LeftString(strLine, 1) = "," Then strLine = RightString(strLine, Len(strLine) - 1)
                strCell = GetNextStr(strLine, ",")
                objEmployees = New clsEmployees

                'Exclude if not numeric.
                If IsNumericNet(strCell) = True Then
                    If gobjVELRERIX.TorteTecSelectEntity("Employee", CInt(strCell), objEmployees) = True Then
                        objEmployees(1).P46PenCorrId = vstrCorrId
                        objEmployees(1).P46PenStatus = vstrStatus
                        objEmployees(1).P46PenError = vstrErrMsg
                        ' As above, a failed save is not overwritten by a later one.
                        blnReturnValue = gobjVELRERIX.TorteTecUpdateEntity("Employee", objEmployees(1)) And blnReturnValue
                    End If
                End If

            Loop

            FileClose(lngFile)

        End If

        objEmployees = Nothing
        Return blnReturnValue
        '------------------------------------------------------------------------------------
PROC_ERR:
        With Err
            .Source = "frmFBIMain.UpdateP46ExPatStatus"
            Err.Description = Err.Description & ", Line: " & Err.Erl
            DisplayErrorMessage(Err)
            If lngFile <> 0 Then FileClose(lngFile)
            Return UpdateP46PensionStatus
        End With
        '------------------------------------------------------------------------------------
    End Function

End Class
