' Adjusts the Crystal report held in mobjReport before output, and sizes a query for
' payment-method reports. Two routines walk every section's report objects. One hides or shows the
' title shading boxes and places the "Box1" box by report id. The other fills text objects whose
' names begin with "txt" from same-named properties of a late-bound object. BuildPathMethSQl runs
' a filtered query once to count rows, then has GetRecordCount turn that count into a limit that
' AddTopSQl applies to the caller's SQL.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports ADODB

Partial Module modReports

    ''' <summary>
    ''' Shows or hides the boxes named "Box1" and "BoxEmp" in every section of mobjReport; other
    ''' boxes are left alone. Both are hidden when the current company suppresses title shading or
    ''' the report font size is 6. When shown, "Box1" gets a vertical position chosen by
    ''' gObjReportValues.ReportId.
    ''' </summary>
    Private Function SuppressTitleShading() As Boolean

        ' The handler below passes over errors 438 and 5, so a failing member on one object skips
        ' just that statement and the walk carries on.
        On Error GoTo ERR_Section
        Dim vblnNoError As Boolean

        Dim vobjsecViewSection As Section
        Dim vobjReportObjects As ReportObjects
        Dim vobjReportObject As Object
        Dim objBoxObject As BoxObject
        Dim vobjSec As Sections

        vobjSec = mobjReport.ReportDefinition.Sections

        ' Each section of the report definition is walked in turn, so a matching box is handled
        ' whichever section it sits in.
        For Each vobjsecViewSection In vobjSec

            vobjReportObjects = vobjsecViewSection.ReportObjects

            For Each vobjReportObject In vobjReportObjects

                ' Only box objects are cast; text, field and other kinds fall through unchanged.
                If vobjReportObject.Kind = ReportObjectKind.BoxObject Then
                    objBoxObject = vobjReportObject
                    If objBoxObject.Name = "Box1" Then

                        ' Or evaluates both sides, so the company setting and the font size are
                        ' both read each time; either one being true hides the box.
                        If gobjGlobalData.CurrentCompany.SuppressTitleShading Or gObjReportValues.FontSize = 6 Then
                            objBoxObject.ObjectFormat.EnableSuppress = True
                        Else
                            objBoxObject.ObjectFormat.EnableSuppress = False

                            ' Each listed report gets fixed Top and Bottom values for Box1; for
                            ' example vbCSM spans 0 to 584. A report id not listed here still has
                            ' its box un-suppressed but keeps the position set in the report
                            ' design.
                            Select Case gObjReportValues.ReportId
                                Case qgReports.vbCSM
                                    objBoxObject.Bottom = 584
                                    objBoxObject.Top = 0
                                Case qgReports.vbASDReportNoOutput
                                    objBoxObject.Bottom = 944
                                    objBoxObject.Top = 360
                                Case qgReports.vbQTCSMFileRetParamReport
                                    objBoxObject.Bottom = 892
                                    objBoxObject.Top = 360
                                Case qgReports.vbASDReportValErros
                                    objBoxObject.Bottom = 744
                                    objBoxObject.Top = 114
                                Case qgReports.vbASDValidationReport, 
                                    qgReports.vbASDValidationPooledReport,
                                    qgReports.vbASDEmailReportByEmpNo
                                    objBoxObject.Bottom = 750
                                    objBoxObject.Top = 120
                                Case qgReports.vbQTCSMValidationReport
                                    objBoxObject.Bottom = 1058
                                    objBoxObject.Top = 476
                                Case qgReports.vbCSMLiveReports
                                    objBoxObject.Bottom = 720
                                    objBoxObject.Top = 57
                                Case qgReports.vbASDErrorReport
                                    objBoxObject.Bottom = 1079
                                    objBoxObject.Top = 480
                                Case qgReports.vbASDSchemeTransferReports
                                    objBoxObject.Bottom = 1079
                                    objBoxObject.Top = 480
                                Case qgReports.vbASDStepChangeReport
                                    objBoxObject.Bottom = 1109
                                    objBoxObject.Top = 525
                                ' Matched with no body, so this report shows the shading but keeps
                                ' the designed Top and Bottom; the other empty cases below behave
                                ' the same.
                                Case qgReports.vbSALGroupPensionReport
                                Case qgReports.vbASDAdminPeriodReport
                                    objBoxObject.Bottom = 1064
                                    objBoxObject.Top = 480
                                Case qgReports.vbQTCSMPayContValidationReport
                                    objBoxObject.Bottom = 725
                                    objBoxObject.Top = 120
                                Case qgReports.vbASDSingleErrorReport
                                    objBoxObject.Bottom = 1034
                                    objBoxObject.Top = 450
                                Case qgReports.vbASDSingleNoErrorReport
                                    objBoxObject.Bottom = 1034
                                    objBoxObject.Top = 450
                                Case qgReports.vbASDGroupErrorReport
                                    objBoxObject.Bottom = 1245
                                    objBoxObject.Top = 646
                                Case qgReports.vbCSMTransfersReports
                                Case qgReports.vbSAWTSEmployerReport
                                    objBoxObject.Bottom = 759
                                    objBoxObject.Top = 360
                                Case qgReports.vbASDEarlyWarningLetterReports
                                    objBoxObject.Bottom = 1033
                                    objBoxObject.Top = 450
                                Case qgReports.vbSAWTSReport
                                    objBoxObject.Bottom = 1280
                                    objBoxObject.Top = 675
                                Case qgReports.vbASDContActivateReports
                                    objBoxObject.Bottom = 1033
                                    objBoxObject.Top = 450
                                Case qgReports.vbASDSchemeDataFromPaymentFile
                                    objBoxObject.Bottom = 530
                                    objBoxObject.Top = 0
                                Case qgReports.vbASDInvalidCostCentreReport
                                    objBoxObject.Bottom = 1123
                                    objBoxObject.Top = 493
                                Case qgReports.vbASDSchemeDataFromASDFile
                                Case qgReports.vbASDGMPFUpload
                                    objBoxObject.Bottom = 974
                                    objBoxObject.Top = 442
                                Case qgReports.vbPEAReports
                                    objBoxObject.Bottom = 532
                                    objBoxObject.Top = 0
                                Case qgReports.vbGWAPayRates
                                    objBoxObject.Bottom = 840
                                    objBoxObject.Top = 0
                                Case qgReports.vbGWAPartTimeSelection
                                    objBoxObject.Bottom = 562
                                    objBoxObject.Top = 30
                                Case qgReports.vbGWAEligibleEmpsCSM
                                    objBoxObject.Bottom = 720
                                    objBoxObject.Top = 90
                                Case qgReports.vbGWAEligibleEmps
                                    objBoxObject.Bottom = 689
                                    objBoxObject.Top = 90
                                Case qgReports.vbGWALiabilityReport
                                    objBoxObject.Bottom = 599
                                    objBoxObject.Top = 0
                                Case qgReports.vbMPEImportReport
                                    objBoxObject.Bottom = 822
                                    objBoxObject.Top = 238
                                Case qgReports.vbGovTalkEmailed
                                    objBoxObject.Bottom = 584
                                    objBoxObject.Top = 0
                                Case qgReports.vbEAGroupLevelMembersFile
                                    objBoxObject.Bottom = 599
                                    objBoxObject.Top = 0
                                ' These recency and timeline reports share one band, from 0 to
                                ' 524.
                                Case qgReports.vbASDExpectedPayrollRecency, 
                                    qgReports.vbASDReturnFileRecency,
                                    qgReports.vbASDActivityRecency, 
                                    qgReports.vbASDContributionRecency,
                                    qgReports.vbASDLeftSchemes, 
                                    qgReports.vbTALMEVIKTimeline
                                    objBoxObject.Bottom = 524
                                    objBoxObject.Top = 0
                                Case qgReports.vbASDListOfWorkers
                                    objBoxObject.Bottom = 1110
                                    objBoxObject.Top = 480
                                Case qgReports.vbASDInvalidAEAssessment
                                    objBoxObject.Bottom = 480
                                    objBoxObject.Top = 0
                                Case qgReports.vbERASDErrorReport
                                    objBoxObject.Bottom = 1034
                                    objBoxObject.Top = 450
                                Case qgReports.vbERASDValErrorReport
                                    objBoxObject.Bottom = 1245
                                    objBoxObject.Top = 646
                                Case qgReports.vbERLiveReports
                                Case qgReports.vbERSPAReports
                                    objBoxObject.Bottom = 720
                                    objBoxObject.Top = 120
                                Case qgReports.vbERUPAFReports, 
                                    qgReports.vbERASDTimelineReport,
                                    qgReports.vbERWASReports
                                    objBoxObject.Bottom = 600
                                    objBoxObject.Top = 0
                                Case qgReports.vbEROARPayrollEnquiry
                                    objBoxObject.Bottom = 700
                                    objBoxObject.Top = 100
                                Case qgReports.vbASDHMRCResponse
                                    objBoxObject.Bottom = 1425
                                    objBoxObject.Top = 855
                                Case qgReports.vbErrorReportNoErrors
                                Case qgReports.vbEROGIReports
                            End Select
                        End If
                    ElseIf objBoxObject.Name = "BoxEmp" Then
                        If gobjGlobalData.CurrentCompany.SuppressTitleShading Or gObjReportValues.FontSize = 6 Then
                            objBoxObject.ObjectFormat.EnableSuppress = True
                        Else
                            objBoxObject.ObjectFormat.EnableSuppress = False
                        End If
                    End If
                End If
            Next
        Next

        SuppressTitleShading = vblnNoError

        Exit Function

ERR_Section:

        Dim en = Err()
        ' 438 means the object lacks the member and 5 is an invalid procedure call; Resume Next
        ' continues at the statement after the one that failed.
        If Err.Number = 438 Or Err.Number = 5 Then
            Resume Next
        End If

        ' Only errors raised from this assembly get their source renamed; errors from other
        ' components keep their own source.
        If en.Source = My.Application.Info.AssemblyName Then
            en.Source = "modReports.SuppressTitleShading"
        End If

        ' Raising again passes the error up to the caller with its original number and
        ' description.
        en.Raise(Err.Number, en.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Copies text into the report from vobjCalcAuditRpt. Each text object whose name begins with
    ''' "txt" takes the value of the property with the same name, read through late binding; for
    ''' example, txtScheme is filled from vobjCalcAuditRpt.txtScheme. Returns True once at least one
    ''' such text object has been visited, and False when there are none.
    ''' </summary>
    Private Function SetTextinCalcRpt(ByVal vobjCalcAuditRpt As Object) As Boolean
        On Error GoTo ERR_Section
        Dim vblnNoError As Boolean

        Dim vobjsecViewSection As Section
        Dim vobjReportObjects As ReportObjects
        Dim vobjReportObject As Object
        Dim objTextObject As TextObject
        Dim vobjSec As Sections

        Dim vstrMembName As String

        vobjSec = mobjReport.ReportDefinition.Sections

        For Each vobjsecViewSection In vobjSec

            vobjReportObjects = vobjsecViewSection.ReportObjects

            For Each vobjReportObject In vobjReportObjects

                If vobjReportObject.Kind = ReportObjectKind.TextObject Then
                    objTextObject = vobjReportObject
                    If Left(objTextObject.Name, 3) = "txt" Then
                        ' Cleared before each read, so a failed read leaves it empty instead of
                        ' holding the previous object's value.
                        vstrMembName = ""
                        ' If the object has no such property, error 438 makes the handler resume
                        ' after this line, so vstrMembName stays empty and the text is not
                        ' touched.
                        vstrMembName = CallByName(vobjCalcAuditRpt, objTextObject.Name, CallType.Get)
                        ' An empty value keeps the text designed in the report; only properties
                        ' with content overwrite it.
                        If Len(vstrMembName) > 0 Then
                            objTextObject.Text = vstrMembName
                        End If
                        ' Set even when the property was missing or empty, so the result only
                        ' tells that a "txt" object was found.
                        vblnNoError = True
                    End If
                End If
            Next
        Next

        SetTextinCalcRpt = vblnNoError

        Exit Function

ERR_Section:
        ' Only error 438 is passed over here. Unlike SuppressTitleShading, error 5 and all other
        ' errors go to the caller.
        Select Case Err.Number
            Case 438
                Resume Next
            Case Else
                If Err.Source = My.Application.Info.AssemblyName Then
                    Err.Source = "modReports.SetTextinCalcRpt"
                End If

                Err.Raise(Err.Number, Err.Source, Err.Description)
        End Select
    End Function

    ''' <summary>
    ''' For payment-method reports, counts the rows the named query returns and adds a row limit to
    ''' rstrSQl through AddTopSQl. rstrSQl is changed in place; the counting query built here is
    ''' separate and is discarded. Returns the result of the select call, or False when the report
    ''' is not a payment-method report.
    ''' </summary>
    Private Function BuildPathMethSQl(ByRef rstrSQl As String, ByVal vstrQueryName As String) As Boolean

        Dim vstrWhereSQL As String = ""

        Dim vrecsTemp As New Recordset
        Dim vblnOK As Boolean
        On Error GoTo ERR_Section

        vblnOK = False

        ' Leaving here returns False, since vblnOK has not yet been set True, and rstrSQl is left
        ' unchanged.
        If IsPayMethodReport() = False Then
            Exit Function
        End If
        vblnOK = True

        Dim vstrSQl As String
        Dim lngRecordCount As Integer
        Dim lngFinalrecordCount As Integer
        ' Fetches the text of the named query from the mcnnTorteTec connection as a stored
        ' procedure type, ready to be filtered before counting.
        vstrSQl = GetSQL(vstrQueryName, mcnnTorteTec, modEnums.qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

        ' Both calls add to the same vstrWhereSQL, first for "02" and then for "12", before the
        ' clause is joined to the query.
        BuildWhereSQL(vstrWhereSQL, "02", vstrSQl)
        BuildWhereSQL(vstrWhereSQL, "12", vstrSQl)

        vstrSQl = vstrSQl & " " & vstrWhereSQL

        vrecsTemp.LockType = LockTypeEnum.adLockReadOnly

        ' vblnOK takes the select call's result, so a failed select makes the function return
        ' False even though the count below still runs.
        vblnOK = gobjVELRERIX.TorteTecSelectRecordset(vstrSQl, vrecsTemp, LockTypeEnum.adLockReadOnly)

        ' RecordCount is read before Close because a closed ADO recordset can no longer report it.
        ' ADO gives -1 when the cursor cannot tell the count, and the check below treats that as
        ' no rows.
        lngRecordCount = vrecsTemp.RecordCount
        If vrecsTemp.State = ObjectStateEnum.adStateOpen Then
            vrecsTemp.Close()
        End If

        ' With no rows, rstrSQl is left as it was. lngFinalrecordCount starts at 0, and
        ' GetRecordCount adds to whatever value it is given.
        If lngRecordCount > 0 Then
            GetRecordCount(lngFinalrecordCount, lngRecordCount)
            AddTopSQl(rstrSQl, lngFinalrecordCount)
        End If

        BuildPathMethSQl = vblnOK

        Exit Function

ERR_Section:

        Dim en = Err()

        If en.Source = My.Application.Info.AssemblyName Then
            en.Source = "modReports.BuildPathMethSQl"
        End If

        en.Raise(Err.Number, en.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Turns a row count into a limit: 2 for each full block of 15 rows, plus 2, added to
    ''' rlngFinalCount as passed in. For example, 10 rows give 2 and 30 rows give 6. A negative
    ''' count adds nothing.
    ''' </summary>
    Private Function GetRecordCount(ByRef rlngFinalCount As Integer, ByVal vlngRecordCount As Integer) As Boolean

        On Error GoTo ERR_Section

        Const conPageBound As Integer = 15

        ' The loop stops only once the count drops below zero, so a count that lands exactly on 0
        ' takes one more pass. With 15 rows, the first pass leaves 0 and the second leaves -15,
        ' giving 4.
        Do Until vlngRecordCount < 0

            rlngFinalCount = rlngFinalCount + 2
            vlngRecordCount = vlngRecordCount - conPageBound

        Loop

        Exit Function

ERR_Section:

        Dim en = Err()

        If en.Source = My.Application.Info.AssemblyName Then
            en.Source = "modReports.GetRecordCount"
        End If

        en.Raise(Err.Number, en.Source, Err.Description)

    End Function
End Module
