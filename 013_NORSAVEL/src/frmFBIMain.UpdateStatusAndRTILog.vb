' Records the result of a government filing submission in local data and starts the submission
' itself. UpdateStatus picks what to mark as pending ("P") from the current FBI type: company
' fields, a P38A record, a form-specific table, or the RTI log through UpdateRTILog. UpdateRTILog
' first calls GetPKRTILogForPendingSubmission, which leaves the matching pending log key in the
' shared field PKTRILog, and then loads and rewrites that row. Submit stops in demo mode, checks
' the existing status and only then calls SubmitXML; the Shown handler calls Submit automatically
' when the RTI interface is enabled and the form is not querying status. Each error handler
' reports through DisplayErrorMessage instead of raising to the caller.
Imports VELRERIX
Imports System.Threading
Imports DORVAVO.Lists.StoredProcedure

Partial Friend Class frmFBIMain
    Inherits System.Windows.Forms.Form

    '--------------------------------------------------------------------------------
    Private Function UpdateStatus(ByVal vstrCorrId As String, ByVal vstrCompany As String, _
                                ByVal vobjResponse As clsResponse, ByRef rcolCompanys As clsCompanys) As Boolean
        On Error GoTo ErrSection
        Dim blnReturn As Boolean
        Dim objCompany As clsCompany
        ' With an empty correlation ID nothing is loaded or saved, and rcolCompanys is left as the
        ' caller passed it.
        If Len(vstrCorrId) > 0 Then
            ' rcolCompanys is ByRef, so after this call the caller holds the company collection
            ' loaded here.
            rcolCompanys = New clsCompanys
            With gobjVELRERIX
                If .TorteTecSelectEntity("Company", PKCompany, rcolCompanys) Then
                    ' Only the first company returned for PKCompany is edited, and only that entry
                    ' is saved at the end.
                    objCompany = rcolCompanys.Item(1)

                    Select Case mobjGovTalkData.FBIType
                        Case modEnums.qgFBIType.qgFBI_EOY_Part3
                            With objCompany
                                .EOYCorreleationID = vstrCorrId
                                ' The outer check already proved vstrCorrId non-empty, so the
                                ' status always becomes P here; the same holds for the other two
                                ' EOY parts.
                                If Len(.EOYCorreleationID) > 0 Then .EOYStatus = "P"
                            End With
                        Case modEnums.qgFBIType.qgFBI_EOY_Part1
                            With objCompany
                                .EOYP14PartCorreleationID = vstrCorrId
                                If Len(.EOYP14PartCorreleationID) > 0 Then .EOYP14PartStatus = "P"
                            End With
                        Case modEnums.qgFBIType.qgFBI_EOY_Part2
                            With objCompany
                                .EOYP35PartCorreleationID = vstrCorrId
                                If Len(.EOYP35PartCorreleationID) > 0 Then .EOYP35PartStatus = "P"
                            End With
                        Case modEnums.qgFBIType.qgFBI_P38A
                            'If there is no record, create one
                            If (mobjP38ACorrelationID Is Nothing) Then
                                ' The P38A record is held in a form-level field, so the first
                                ' submission on this form inserts it and later ones take the
                                ' update branch below.
                                mobjP38ACorrelationID = New clsP38ACorrelationID
                                With mobjP38ACorrelationID
                                    .EOYP38ACorreleationID = vstrCorrId
                                    If Len(.EOYP38ACorreleationID) > 0 Then .EOYP38AStatus = "P"
                                    .Blank = False
                                End With
                                Me.InsertRecordForP38ACorrelationID(mobjP38ACorrelationID)

                            Else
                                'If there is already a record then update it
                                With mobjP38ACorrelationID
                                    .EOYP38ACorreleationID = vstrCorrId
                                    If Len(.EOYP38ACorreleationID) > 0 Then .EOYP38AStatus = "P"
                                End With
                                Me.UpdateRecordForP38ACorrelationID(mobjP38ACorrelationID)
                            End If
                        Case modEnums.qgFBIType.qgFBI_P45_P60
                            If Len(vstrCorrId) > 0 Then
                                ' Each form-specific helper gets the correlation ID, status P, an
                                ' empty error text and the company string.
                                UpdateP451Status(vstrCorrId, "P", "", vstrCompany)
                            End If
                        Case modEnums.qgFBIType.qgFBI_P46
                            If Len(vstrCorrId) > 0 Then
                                UpdateP453Status(vstrCorrId, "P", "", vstrCompany)
                            End If
                        Case modEnums.qgFBIType.qgFBI_P46_NVR_P45
                            If Len(vstrCorrId) > 0 Then
                                UpdateP46Status(vstrCorrId, "P", "", vstrCompany)
                            End If
                        Case modEnums.qgFBIType.qgFBI_P46_NVR_Non_Employee
                            If Len(vstrCorrId) > 0 Then
                                UpdateP46ExPatStatus(vstrCorrId, "P", "", vstrCompany)
                            End If
                        Case modEnums.qgFBIType.qgFBI_P46_NVR_Pension
                            If Len(vstrCorrId) > 0 Then
                                UpdateP46PensionStatus(vstrCorrId, "P", "", vstrCompany)
                            End If
                        Case modEnums.qgFBIType.qgFBI_WNU
                            If Len(vstrCorrId) > 0 Then
                                UpdateWNUStatus(vstrCorrId, "P", "", vstrCompany)
                            End If
                        Case modEnums.qgFBIType.qgFBI_CIS 'BUG 2139 starts
                            ' The tax treatment is taken from the response message first, and only
                            ' then is the verification status marked.
                            UpdateTaxTreatment(vobjResponse.Message)
                            If Len(vstrCorrId) > 0 Then
                                UpdateCISVerificationStatus(vstrCorrId, "P", "", vstrCompany)
                            End If
                            'BUG 2139 END
                        Case modEnums.qgFBIType.qgFBI_CIS_Monthly_Submission 'Bug 2394
                            If Len(vstrCorrId) > 0 Then
                                UpdateCISMonthlyStatus(vstrCorrId, "P", "", vstrCompany)
                            End If

                        Case modEnums.qgFBIType.qgFBI_RTI_EPS, modEnums.qgFBIType.qgFBI_RTI_FPS, modEnums.qgFBIType.qgFBI_RTI_EYU, modEnums.qgFBIType.qgFBI_RTI_NVR
                            'DEV-405/DEV-29 Writing Full payment submission correlationid on company table to further implementation of last submission
                            objCompany.FKRTILog = PKTRILog
                            ' Any non-blank error text marks the log F and stores that text;
                            ' otherwise the log is marked P. Passing False selects the full update
                            ' rather than the sent-only update.
                            If Len(vobjResponse.Message.ErrorText.Trim()) > 0 Then
                                UpdateRTILog(vstrCorrId, "F", vobjResponse.Message.ErrorText, vstrCompany, False)
                            Else
                                If Len(vstrCorrId) > 0 Then
                                    UpdateRTILog(vstrCorrId, "P", "", vstrCompany, False)
                                End If
                            End If

                            ' The current employee's NVR fields are set for every RTI type in this
                            ' case, not only NVR. The result of this save is overwritten by the
                            ' company save below.
                            gobjGlobalData.CurrentEmployee.NVRCorrID = vstrCorrId
                            gobjGlobalData.CurrentEmployee.NVRStatus = "P"
                            blnReturn = gobjVELRERIX.TorteTecUpdateEntity("Employee", gobjGlobalData.CurrentEmployee)

                    End Select
                    objCompany = Nothing
                    ' Saves rcolCompanys.Item(1), the entry objCompany was taken from, so every
                    ' branch above ends with a company save.
                    blnReturn = gobjVELRERIX.TorteTecUpdateEntity("Company", rcolCompanys.Item(1))

                End If
            End With
        End If
ExitSection:
        'Return false if function fails to prevent error message being raised by RecieveMessage
        '( refer ReceiveMessage function from clsGovTalk.cls )
        Exit Function

ErrSection:
        ' The error is tagged with this routine's name and shown to the user. The function then
        ' ends without rethrowing.
        With Err
            .Source = "frmFBIMain.UpdateStatus"
            Err.Description = Err.Description & ", Line: " & Err.Erl
            DisplayErrorMessage(Err)
        End With
    End Function

    '-------------------------------------------------------------------------------------------'
    Private Function GetPKRTILogForPendingSubmission(ByVal vlngPKCompany As Integer, _
                                     ByVal vstrCorrelationID As String)
        Dim blnRTILogFetched As Boolean = True
        Dim collList As New List(Of DORVAVO.Lists.StoredProcedure.RTILogPendingSubmissions)
        Try
            ' The lookup runs only in status-query mode; otherwise PKTRILog keeps whatever value
            ' it already held.
            If QuerySubmissionStatus = True Then
                Dim rtilog As New BRASAVEL.clsRTILog
                ' Rows are fetched for the current company from gobjGlobalData, filtered by the
                ' correlation ID.
                rtilog.GetRowsRTILogPendingSubmissions(collList, gobjGlobalData.CurrentCompany.PKCompany, vstrCorrelationID)
                If collList.Count > 0 Then
                    ' When several pending rows match, only the first key is kept; when none
                    ' match, PKTRILog is unchanged.
                    PKTRILog = collList(0).lngPKRTILog
                End If
            End If
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
        ' blnRTILogFetched is never changed, so the result is True whether or not a row was found.
        ' Callers learn the outcome only through PKTRILog.
        GetPKRTILogForPendingSubmission = blnRTILogFetched
    End Function
    '-------------------------------------------------------------------------------------------'
    Private Function UpdateRTILog(ByVal vstrCorrId As String, ByVal vstrStatus As String, _
                                    ByVal vstrErrMsg As String, ByVal vstrCompany As String, Optional ByVal vblnUpdateToSent As Boolean = False) As String
        On Error GoTo ErrSection
        Dim blnUpdated As Boolean
        Dim colRTILog As New clsRTILogs, strReturn As String = ""
        Dim objRTILog As clsRTILog
        Dim collList As New List(Of DORVAVO.Lists.StoredProcedure.RTILogPendingSubmissions)
        GetPKRTILogForPendingSubmission(gobjGlobalData.CurrentCompany.PKCompany, vstrCorrId)
        ' The culture change stays on the thread after this function returns, so later formatting
        ' and parsing on this thread also use en-GB with day-first dates.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-GB")
        System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.DateSeparator = "/"
        System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.LongDatePattern = "dd/MM/yyyy"
        System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"

        With gobjVELRERIX
            If .TorteTecSelectEntity("RTILog", PKTRILog, colRTILog) Then
                If colRTILog.Count > 0 Then
                    objRTILog = colRTILog.Item(1)

                    With objRTILog
                        ' A sent update changes only the status to S and leaves the correlation
                        ' ID, error text and dates as they were.
                        If vblnUpdateToSent Then
                            .Status = "S"
                        Else
                            .RTICorrelationID = vstrCorrId
                            .Status = vstrStatus
                            .ErrorMessage = vstrErrMsg
                            If vstrStatus = "P" Or vstrStatus = "F" Then
                                ' Formatting Now as dd/MM/yyyy and parsing it back drops the time
                                ' part: a call at 14:30 stores midnight of the same day.
                                .DateSubmitted = System.DateTime.ParseExact(Format(Now(), "dd/MM/yyyy"), "dd/MM/yyyy", _
                                                Threading.Thread.CurrentThread.CurrentCulture)
                            End If

                            ' The response date is stamped on every non-sent update, whatever the
                            ' status. The submitted date is set only for P or F.
                            .DateResponseReceived = System.DateTime.ParseExact(Format(Now(), "dd/MM/yyyy"), "dd/MM/yyyy", _
                                            Threading.Thread.CurrentThread.CurrentCulture)
                        End If

                        If gobjGlobalData.RTILogTotals Is Nothing Then
                        Else
                        End If

                    End With
                    ' The row is saved only when a log row was found for PKTRILog; otherwise
                    ' blnUpdated stays False.
                    blnUpdated = gobjVELRERIX.TorteTecUpdateEntity("RTILog", objRTILog)
                End If
            End If

        End With
        colRTILog = Nothing
        ' The Boolean is converted to the declared String type, giving "True" or "False".
        UpdateRTILog = blnUpdated
        Exit Function

ErrSection:
        With Err
            .Source = "frmFBIMain.UpdateRTILog"
            Err.Description = Err.Description & ", Line: " & Err.Erl
            DisplayErrorMessage(Err)
        End With
        Exit Function
    End Function

    '--------------------------------------------------------------------------------
    Private Function Submit() As Boolean

        On Error GoTo ErrSection

        '   TEMPORARY CODING
        '   CODE USED TO ALLOW CHECKING 

        If IO.Directory.Exists("TALMEVIK DEV MSG") Then
            MsgBox("cmd submit")
        End If

        '   END OF TEMPORARY CODING



        'Check DemoMode
        If gobjGlobalData.DemoMode = True Then
            ' Online filing is refused in demo mode, and the function returns before any status
            ' check or XML is sent.
            DisplayWarningMessage("You can not file on line in Demo Mode.")

            ' When the RTI interface is enabled, the form is closed after the warning; otherwise
            ' it stays open.
            If gobjGlobalData.CurrentUser.RTIUIEnabled = True Then
                Me.Close()
            End If
            Exit Function
        End If

        ' SubmitXML runs only when CheckExistingStatus returns True.
        If CheckExistingStatus() Then
            SubmitXML()
        End If

ExitSection:
        Exit Function

ErrSection:
        With Err
            .Source = "frmFBIMain.Submit"
            Err.Description = Err.Description & ", Line: " & Err.Erl
            DisplayErrorMessage(Err)
        End With


    End Function

    '--------------------------------------------------------------------------------
    Private Sub frmFBIMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        On Error GoTo ErrSection
        ' In RTI mode the progress frame is brought to the front, and the submission starts
        ' without a button press unless the form is only querying status.
        If gobjGlobalData.CurrentUser.RTIUIEnabled = True Then
            fraTwirly.BringToFront()
            cmdSubmit.Enabled = True

            If QuerySubmissionStatus = False Then
                Call Submit()
            End If
        Else
            ' Without the RTI interface the progress frame is hidden behind other controls, and
            ' the user starts the submission with cmdSubmit.
            fraTwirly.SendToBack()
            cmdSubmit.Enabled = True
        End If

ExitSection:
        Exit Sub

ErrSection:
        With Err
            .Source = "frmFBIMain.Submit"
            Err.Description = Err.Description & ", Line: " & Err.Erl
            DisplayErrorMessage(Err)
        End With

    End Sub

    Private Sub fraTwirly_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fraTwirly.Enter

    End Sub
End Class
