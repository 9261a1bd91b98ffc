' Menu handlers on the main MDI form that start company, bureau and employee reports. Most of them
' build a new clsReportValues with the current company's key from gobjGlobalData and a fixed
' numeric report id, then pass it to InitReport. Two of them instead call modReports.RunReportDll
' with an id and an empty DataSet, and one opens the frmHMRC dialog. Several read the node
' selected in the tvwCompany tree on the open frmMain form, and the prefix of that node's name
' decides whether the report covers the company, the current employee or a level handed to
' PopDeptDivLocForRptVal. Each non-empty handler uses On Error GoTo and, when the error still
' carries the project's own source name, puts the handler's name on it before DisplayErrorMessage
' shows it.
Option Strict Off
Option Explicit On

Imports NORSAVEL.modReports
Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class frmMDI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs report 179 through modReports.RunReportDll instead of InitReport, passing a new empty
    ''' DataSet, False and Nothing. This method sets no company or employee key.
    ''' </summary>
    Private Sub mnuBureauReportsLeftEmployeesList()

        Dim dstFields1 As New DataSet
        On Error GoTo ErrorHandler


        modReports.RunReportDll(179, dstFields1, False, Nothing)

        Exit Sub

ErrorHandler:
        ' UCase makes the comparison ignore case. Only an error whose source is still the
        ' project's default name is renamed to this method; a source set by a deeper component is
        ' kept, so the message still points to where the error was raised.
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuBureauReportsLeftEmployeesList"

        ' DisplayErrorMessage gets the whole Err object after any rename. The Sub then ends
        ' without raising the error again, so control goes back to the menu once the message has
        ' been shown.
        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Marks the shared gObjReportValues as a global report, then runs report 180 through
    ''' RunReportDll.
    ''' </summary>
    Private Sub mnuHMRCPayments()

        Dim dstFields1 As New DataSet
        On Error GoTo ErrorHandler

        ' Both branches leave GlobalReport True; the Nothing check only makes sure there is an
        ' object to set it on. Nothing in this method sets the flag back, so code that reads
        ' gObjReportValues later still sees it.
        If gObjReportValues Is Nothing Then
            gObjReportValues = New clsReportValues
            gObjReportValues.GlobalReport = True
        Else
            gObjReportValues.GlobalReport = True
        End If

        ' The shared object is not passed here; RunReportDll gets only the id, an empty DataSet,
        ' False and Nothing.
        modReports.RunReportDll(180, dstFields1, False, Nothing)

        Exit Sub

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuHMRCPayments"

        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Builds report values for report 150 on the current company and starts the report through
    ''' InitReport. Most handlers below repeat this pattern and change only the report id. Every
    ''' InitReport call in this file passes Nothing as its second argument.
    ''' </summary>
    Private Sub mnuBureauReportsNewEmployeeRecordCard()

        Dim objReportValues As clsReportValues
        On Error GoTo ErrorHandler


        objReportValues = New clsReportValues
        With objReportValues
            ' gobjGlobalData.CurrentCompany must already be set. If it is Nothing, reading
            ' PKCompany raises an error, and the handler below reports it.
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .ReportId = 150
        End With

        InitReport(objReportValues, Nothing)

        ' Clears only this method's local reference, after InitReport has already run.
        objReportValues = Nothing

        Exit Sub

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuBureauReportsNewEmployeeRecordCard"

        DisplayErrorMessage(Err)

    End Sub

    Public Sub mnuReportPayandBillReports_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportPayandBillReports.Click

    End Sub

    ''' <summary>
    ''' Starts report 5 for the current company with the usual clsReportValues and InitReport steps.
    ''' </summary>
    Public Sub mnuReportsCompanyAddsanddeds_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsCompanyAddsanddeds.Click

        Dim objReportValues As clsReportValues
        On Error GoTo ErrorHandler


        objReportValues = New clsReportValues
        With objReportValues
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .ReportId = 5
        End With

        InitReport(objReportValues, Nothing)

        objReportValues = Nothing

        Exit Sub

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuReportsCompanyAddsanddeds_Click"

        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Report 58 for the current company. On Error comes before the Dim here, so it still covers
    ''' the New, because a Dim with an initialiser runs as a statement.
    ''' </summary>
    Public Sub mnuReportsCompanyAEOSummary_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsCompanyAEOSummary.Click
        On Error GoTo ErrorHandler

        ' There is no As clause, so the type comes from the New expression when type inference
        ' applies and is Object otherwise; the property sets below work in either case because
        ' Option Strict is Off.
        Dim objReportValues = New clsReportValues
        With objReportValues
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .ReportId = 58
        End With
        InitReport(objReportValues, Nothing)
        objReportValues = Nothing

        Exit Sub

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuReportsCompanyAEOSummary_Click"
        DisplayErrorMessage(Err)
    End Sub
    ''' <summary>
    ''' Report 72 takes its scope from the tree selection. A company node sets only CompanyId and an
    ''' employee node sets only EmployeeId. A level node sets neither here and hands the object to
    ''' PopDeptDivLocForRptVal.
    ''' </summary>
    Private Sub mnuBureauReportsAverageHours()

        Dim objReportValues As clsReportValues
        Dim objFormColln As FormCollection

        Dim tvwCompany As New TreeView
        Dim strCode As String

        On Error GoTo ErrorHandler
        objReportValues = New clsReportValues
        objReportValues.ReportId = 72

        ' Application.OpenForms is indexed by form name. frmMain must be open with a fraTreeView
        ' container that holds tvwCompany; otherwise the lookup fails and the error handler
        ' reports it.
        objFormColln = System.Windows.Forms.Application.OpenForms
        ' The lookup returns a Control. Assigning it to a TreeView variable depends on Option
        ' Strict Off for the implicit narrowing cast, and that cast fails at run time if the
        ' control is some other type.
        tvwCompany = objFormColln("frmMain").Controls("fraTreeView").Controls("tvwCompany")
        ' SelectedNode is Nothing when no node is selected, and reading Name then raises an error
        ' that the handler catches. The prefix is read from the node's Name, not its visible Text.
        strCode = CType(tvwCompany.SelectedNode, TreeNode).Name
        ' The prefixes are tested in the order Com, Emp, Level, and Substring(0, 3) needs at least
        ' three characters. For example, a node named Emp42 fails the company test and sets
        ' EmployeeId from gobjGlobalData.CurrentEmployee; the key never comes from the digits in
        ' the name.
        If strCode.Substring(0, 3) = "Com" Then
            objReportValues.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
        Else
            If strCode.Substring(0, 3) = "Emp" Then
                objReportValues.EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
            Else
                ' This test is reached only when the first three characters match neither earlier
                ' prefix. Substring(0, 5) needs five characters, so a three- or four-character
                ' name ends up in the error handler rather than falling through.
                If strCode.Substring(0, 5) = "Level" Then
                    PopDeptDivLocForRptVal(objReportValues)
                End If
            End If
        End If
        InitReport(objReportValues, Nothing)
        objReportValues = Nothing
        Exit Sub

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuBureauReportsAverageHours_Click"
        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Report 1 for the current company, built and started in the same way as the other company
    ''' reports.
    ''' </summary>
    Public Sub mnuReportsCompanyCompany_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsCompanyCompany.Click

        Dim objReportValues As clsReportValues
        On Error GoTo ErrorHandler
        objReportValues = New clsReportValues
        With objReportValues
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .ReportId = 1
        End With

        InitReport(objReportValues, Nothing)

        objReportValues = Nothing

        Exit Sub

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuReportsCompanyCompany_Click"

        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Report 47 for the current company through InitReport.
    ''' </summary>
    Public Sub mnuReportsCompanyDecrementingBalanceSummary_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsCompanyDecrementingBalanceSummary.Click

        Dim objReportValues As clsReportValues
        On Error GoTo ErrorHandler

        objReportValues = New clsReportValues
        With objReportValues
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .ReportId = 47
        End With

        InitReport(objReportValues, Nothing)

        objReportValues = Nothing

        Exit Sub

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuReportsCompanyDecrementingBalanceSummary_Click"


        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Report 4 for the current company through InitReport.
    ''' </summary>
    Public Sub mnuReportsCompanyDepartment_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsCompanyDepartment.Click

        Dim objReportValues As clsReportValues
        On Error GoTo ErrorHandler

        objReportValues = New clsReportValues
        With objReportValues
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .ReportId = 4
        End With

        InitReport(objReportValues, Nothing)

        objReportValues = Nothing

        Exit Sub

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuReportsCompanyDepartment_Click"


        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Report 57 for the current company. EmployeeId is set explicitly to 0 rather than left at the
    ''' clsReportValues default. This Sub is Private and has no Handles clause, so it runs only when
    ''' other code calls it.
    ''' </summary>
    Private Sub mnuReportsCompanyDetailedAEO_Click()

        Dim objReportValues As clsReportValues
        On Error GoTo ErrorHandler

        objReportValues = New clsReportValues
        With objReportValues
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .EmployeeId = 0
            .ReportId = 57
        End With

        InitReport(objReportValues, Nothing)

        objReportValues = Nothing

        Exit Sub

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuReportsCompanyDetailedAEO_Click"


        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Report 46 for the current company. This Sub is Private and has no Handles clause, so it runs
    ''' only when called from elsewhere.
    ''' </summary>
    Private Sub mnuReportsCompanyDetailedDecrementingBalance_Click()

        Dim objReportValues As clsReportValues
        On Error GoTo ErrorHandler

        objReportValues = New clsReportValues
        With objReportValues
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .ReportId = 46
        End With

        InitReport(objReportValues, Nothing)

        objReportValues = Nothing

        Exit Sub

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuReportsCompanyDetailedDecrementingBalance_Click"


        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Besides the company key and report 2, this handler also sets ReportName; no other InitReport
    ''' caller in this file does that.
    ''' </summary>
    Public Sub mnuReportsCompanyDivision_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsCompanyDivision.Click

        Dim objReportValues As clsReportValues
        On Error GoTo ErrorHandler

        objReportValues = New clsReportValues
        With objReportValues
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .ReportName = "Division List"
            .ReportId = 2
        End With

        InitReport(objReportValues, Nothing)

        objReportValues = Nothing

        Exit Sub

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuReportsCompanyDivision_Click"

        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Report 69 for the current company through InitReport.
    ''' </summary>
    Public Sub mnuReportsCompanyEmployeeList_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsCompanyEmployeeList.Click

        Dim objReportValues As clsReportValues
        On Error GoTo ErrorHandler

        objReportValues = New clsReportValues
        With objReportValues
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .ReportId = 69
        End With

        InitReport(objReportValues, Nothing)

        objReportValues = Nothing

        Exit Sub

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuReportsCompanyEmployeeList_Click"

        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Report 8 for the current company through InitReport.
    ''' </summary>
    Public Sub mnuReportsCompanyEmployeeStatus_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsCompanyEmployeeStatus.Click

        Dim objReportValues As clsReportValues
        On Error GoTo ErrorHandler
        objReportValues = New clsReportValues
        With objReportValues
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .ReportId = 8
        End With

        InitReport(objReportValues, Nothing)

        objReportValues = Nothing

        Exit Sub

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuReportsCompanyEmployeeStatus_Click"

        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Report 147 for the current company through InitReport.
    ''' </summary>
    Public Sub mnuReportsCompanyGLCode_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsCompanyGLCode.Click

        Dim objReportValues As clsReportValues
        On Error GoTo ErrorHandler
        objReportValues = New clsReportValues
        With objReportValues
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .ReportId = 147
        End With

        InitReport(objReportValues, Nothing)

        objReportValues = Nothing

        Exit Sub

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuReportsCompanyGLCode_Click"

        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Report 66 always carries the current company key. A Level node also passes the values
    ''' through PopDeptDivLocForRptVal, while every other node leaves only the company key set.
    ''' </summary>
    Public Sub mnuReportsCompanyGLExport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsCompanyGLExport.Click

        Dim tvwCompany As New TreeView
        Dim objFormColln As FormCollection

        Dim objReportValues As clsReportValues
        Dim strCode As String
        On Error GoTo ErrorHandler
        objReportValues = New clsReportValues
        objFormColln = System.Windows.Forms.Application.OpenForms
        tvwCompany = objFormColln("frmMain").Controls("fraTreeView").Controls("tvwCompany")
        strCode = CType(tvwCompany.SelectedNode, TreeNode).Name
        objReportValues.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
        objReportValues.ReportId = 66
        ' The Length > 4 check guarantees the five characters Substring(0, 5) needs. For example,
        ' Com1 (four characters) skips the test, while Level3 (six characters) is compared and
        ' matches.
        If strCode.Length > 4 Then
            If strCode.Substring(0, 5) = "Level" Then
                PopDeptDivLocForRptVal(objReportValues)
            End If
        End If
        InitReport(objReportValues, Nothing)

        objReportValues = Nothing

        Exit Sub

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuReportsGLExport_Click"

        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Report 71 with the same company-plus-optional-level scoping as the GL export handler. The
    ''' tree is read before the report values are created, so a missing form or selection fails
    ''' before any object is built.
    ''' </summary>
    Private Sub mnuBureauReportsHolidayCredits()

        Dim objReportValues As clsReportValues
        Dim objFormColln As FormCollection

        Dim tvwCompany As New TreeView
        Dim strCode As String

        On Error GoTo ErrorHandler
        objFormColln = System.Windows.Forms.Application.OpenForms
        tvwCompany = objFormColln("frmMain").Controls("fraTreeView").Controls("tvwCompany")

        strCode = CType(tvwCompany.SelectedNode, TreeNode).Name
        objReportValues = New clsReportValues

        objReportValues.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
        objReportValues.ReportId = 71
        If strCode.Length > 4 Then
            If strCode.Substring(0, 5) = "Level" Then
                PopDeptDivLocForRptVal(objReportValues)
            End If
        End If

        InitReport(objReportValues, Nothing)
        objReportValues = Nothing
        Exit Sub

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuBureauReportsHolidayCredits_Click"
        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Opens frmHMRC as a modal dialog instead of starting a report; ShowDialog does not return
    ''' until the user closes it.
    ''' </summary>
    Public Sub mnuReportsCompanyHMRC_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsCompanyHMRC.Click

        Dim frmHMRC As NORSAVEL.frmHMRC
        On Error GoTo ErrorHandler

        frmHMRC = New NORSAVEL.frmHMRC
        With frmHMRC
            .ShowDialog()
        End With
        ' A form shown with ShowDialog is hidden, not disposed, when it closes, so Dispose
        ' releases it here. If ShowDialog raises an error, control jumps to the handler and this
        ' line is skipped.
        frmHMRC.Dispose()
        frmHMRC = Nothing

        Exit Sub

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuReportsCompanyHMRC_Click"


        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Report 51, scoped like the GL export handler: the company key is always set, and a node name
    ''' longer than four characters that starts with Level adds the level step.
    ''' </summary>
    Public Sub mnuReportsCompanyHolidayReport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsCompanyHolidayReport.Click

        Dim tvwCompany As New TreeView
        Dim objFormColln As FormCollection

        Dim objReportValues As clsReportValues
        Dim strCode As String
        On Error GoTo ErrorHandler

        objFormColln = System.Windows.Forms.Application.OpenForms
        tvwCompany = objFormColln("frmMain").Controls("fraTreeView").Controls("tvwCompany")
        strCode = CType(tvwCompany.SelectedNode, TreeNode).Name
        objReportValues = New clsReportValues
        objReportValues.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
        objReportValues.ReportId = 51
        If strCode.Length > 4 Then
            If strCode.Substring(0, 5) = "Level" Then
                PopDeptDivLocForRptVal(objReportValues)
            End If
        End If
        InitReport(objReportValues, Nothing)
        objReportValues = Nothing
        Exit Sub

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuReportsCompanyHolidayReport_Click"


        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Report 3 for the current company through InitReport.
    ''' </summary>
    Public Sub mnuReportsCompanyLocation_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsCompanyLocation.Click

        Dim objReportValues As clsReportValues
        On Error GoTo ErrorHandler

        objReportValues = New clsReportValues
        With objReportValues
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .ReportId = 3
        End With

        InitReport(objReportValues, Nothing)

        objReportValues = Nothing

        Exit Sub

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuReportsCompanyLocation_Click"


        DisplayErrorMessage(Err)

    End Sub

    'Task 1241 - NIC YTD Report
    Public Sub mnuReportsCompanyNIYearToDate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsCompanyNIYearToDate.Click

        ' Report 102 for the current company, with the same build, InitReport and release steps as
        ' the other company reports.
        Dim objReportValues As clsReportValues
        On Error GoTo ErrorHandler

        objReportValues = New clsReportValues
        With objReportValues
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .ReportId = 102
        End With

        InitReport(objReportValues, Nothing)

        objReportValues = Nothing

        Exit Sub

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuReportsCompanyNIYearToDate_Click"

        DisplayErrorMessage(Err)

    End Sub

    'Task 1332
    Public Sub mnuReportsCompanyP45YearToDate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsCompanyP45YearToDate.Click

        ' Report 95 for the current company through InitReport.
        Dim objReportValues As clsReportValues
        On Error GoTo ErrorHandler

        objReportValues = New clsReportValues
        With objReportValues
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .ReportId = 95
        End With

        InitReport(objReportValues, Nothing)

        objReportValues = Nothing

        Exit Sub

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuReportsCompanyP45YearToDate_Click"

        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Report 44 with the same company-plus-level scoping as the GL export handler; here the tree
    ''' is read before the values object is created.
    ''' </summary>
    Public Sub mnuReportsCompanyPayrates_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsCompanyPayrates.Click

        Dim objReportValues As clsReportValues
        Dim objFormColln As FormCollection

        Dim strCode As String
        Dim tvwCompany As New TreeView

        On Error GoTo ErrorHandler
        objFormColln = System.Windows.Forms.Application.OpenForms
        tvwCompany = objFormColln("frmMain").Controls("fraTreeView").Controls("tvwCompany")
        strCode = CType(tvwCompany.SelectedNode, TreeNode).Name
        objReportValues = New clsReportValues
        objReportValues.CompanyId = gobjGlobalData.CurrentCompany.PKCompany
        objReportValues.ReportId = 44

        If strCode.Length > 4 Then
            If strCode.Substring(0, 5) = "Level" Then
                PopDeptDivLocForRptVal(objReportValues)
            End If
        End If
        InitReport(objReportValues, Nothing)

        objReportValues = Nothing
        Exit Sub

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuReportsCompanyPayrates_Click"


        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Report 40 for the current company through InitReport.
    ''' </summary>
    Public Sub mnuReportsCompanyPension_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsCompanyPension.Click

        Dim objReportValues As clsReportValues
        On Error GoTo ErrorHandler
        objReportValues = New clsReportValues
        With objReportValues
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .ReportId = 40
        End With
        InitReport(objReportValues, Nothing)

        objReportValues = Nothing

        Exit Sub

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuReportsCompanyPension_Click"


        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Report 81 for the current company through InitReport.
    ''' </summary>
    Public Sub mnuReportsCompanyStatutoryYearToDate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsCompanyStatutoryYearToDate.Click

        Dim objReportValues As clsReportValues
        On Error GoTo ErrorHandler

        objReportValues = New clsReportValues
        With objReportValues
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .ReportId = 81
        End With

        InitReport(objReportValues, Nothing)

        objReportValues = Nothing

        Exit Sub

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuReportsCompanyStatutoryYearToDate_Click"

        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Report 128 for the current company through InitReport.
    ''' </summary>
    Public Sub mnuReportsCompanySubcontratorDetails_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsCompanySubcontratorDetails.Click

        Dim objReportValues As clsReportValues
        On Error GoTo ErrorHandler

        objReportValues = New clsReportValues
        With objReportValues
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .ReportId = 128
        End With

        InitReport(objReportValues, Nothing)

        objReportValues = Nothing

        Exit Sub

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuReportsCompanySubcontratorDetails_Click"

        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Report 80 for the current company through InitReport.
    ''' </summary>
    Public Sub mnuReportsCompanyTaxNIYearToDate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsCompanyTaxNIYearToDate.Click

        Dim objReportValues As clsReportValues
        On Error GoTo ErrorHandler


        objReportValues = New clsReportValues
        With objReportValues
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .ReportId = 80
        End With

        InitReport(objReportValues, Nothing)

        objReportValues = Nothing

        Exit Sub

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuReportsCompanyTaxNIYearToDate_Click"

        DisplayErrorMessage(Err)

    End Sub

    ''' <summary>
    ''' Report 101 for the current company through InitReport.
    ''' </summary>
    Public Sub mnuReportsCompanyTaxYearToDate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsCompanyTaxYearToDate.Click

        Dim objReportValues As clsReportValues
        On Error GoTo ErrorHandler

        objReportValues = New clsReportValues
        With objReportValues
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .ReportId = 101
        End With

        InitReport(objReportValues, Nothing)

        objReportValues = Nothing

        Exit Sub

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuReportsCompanyTaxYearToDate_Click"

        DisplayErrorMessage(Err)

    End Sub

    'Replace HSL with WFTC(CS)
    Public Sub mnuReportsCompanyWFTCSLoanYearToDate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsCompanyWFTCSLoanYearToDate.Click

        Dim objReportValues As clsReportValues
        On Error GoTo ErrorHandler

        ' Report 104 for the current company; only the id differs from the neighbouring
        ' year-to-date handlers.
        objReportValues = New clsReportValues
        With objReportValues
            .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            .ReportId = 104
        End With

        InitReport(objReportValues, Nothing)

        objReportValues = Nothing

        Exit Sub

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuReportsCompanyWFTCSLoanYearToDate_Click"

        DisplayErrorMessage(Err)


    End Sub

    ''' <summary>
    ''' Report 79 uses the same three-way scoping as the average hours handler, written inside a
    ''' With block. For a Level node, this method sets neither CompanyId nor EmployeeId.
    ''' </summary>
    Public Sub mnuReportsEmployeeAbsenceByDate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReportsEmployeeAbsenceByDate.Click

        Dim tvwCompany As New TreeView
        Dim objFormColln As FormCollection

        Dim strCode As String

        Dim objReportValues As clsReportValues
        On Error GoTo ErrorHandler

        objReportValues = New clsReportValues
        objFormColln = System.Windows.Forms.Application.OpenForms
        tvwCompany = objFormColln("frmMain").Controls("fraTreeView").Controls("tvwCompany")
        strCode = CType(tvwCompany.SelectedNode, TreeNode).Name
        With objReportValues

            ' ReportId is set before the branches, so it is present whichever scope is chosen.
            ' That includes a name of five or more characters that matches no prefix, where the
            ' report gets no key at all.
            .ReportId = 79
            If strCode.Substring(0, 3) = "Com" Then
                .CompanyId = gobjGlobalData.CurrentCompany.PKCompany
            Else
                If strCode.Substring(0, 3) = "Emp" Then
                    .EmployeeId = gobjGlobalData.CurrentEmployee.PKEmployee
                Else
                    If strCode.Substring(0, 5) = "Level" Then
                        ' The With target is passed as the argument, so PopDeptDivLocForRptVal
                        ' works on the same object that InitReport receives below.
                        PopDeptDivLocForRptVal(objReportValues)
                    End If
                End If
            End If
        End With

        InitReport(objReportValues, Nothing)

        objReportValues = Nothing

        Exit Sub

ErrorHandler:
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "frmMDI.mnuReportsEmployeeAbsenceByDate_Click"

        DisplayErrorMessage(Err)

    End Sub

End Class
