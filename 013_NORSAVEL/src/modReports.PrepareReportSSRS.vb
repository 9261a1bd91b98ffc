' Prepares and runs one SSRS report, chosen by gObjReportValues.ReportId. Each Select case sets
' the page size, margins, display name, RDLC resource name and dataset name. It then checks what
' that report needs, which may be a tax reference, a tax district, a date of birth or an
' end-of-year validation, and asks BuildRecordsetSSRS to load the data. Only when that build
' succeeds does the function return True, and only then are AdjustSSRSMargins and RunSSRSReport
' called with the values the case set. The year-end cases read the selected node in the main
' form's company tree to decide whether to validate one employee, one level group or the whole
' company. A few known error kinds are skipped with Resume Next, and all other errors are raised
' again to the caller.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.IO
Imports NORSAVEL.modEnums
Imports NORSAVEL.modDeclarations

Partial Module modReports

#Region "Objects"

#End Region

#Region "Prepare Report SSRS"

    ''' <summary>
    ''' Returns True only when BuildRecordsetSSRS succeeded for the requested report. The Boolean
    ''' result starts as False, so every validation failure, warning or unknown report id leaves it
    ''' False and no report is run.
    ''' </summary>
    Public Function PrepareReportSSRS() As Boolean

        ' Holds the Name of the selected company-tree node in the year-end cases, which picks the
        ' validation branch. It is then reused for the text of the validation message.
        Dim strMessageString As String
        Dim rs_adodb As New ADODB.Recordset
        Dim frmContacts As New frmBACS

        Dim treCompanyTreeView As New TreeView
        Dim treCurrentlySelected As TreeNode
        Dim objCollection As FormCollection
        Dim tvwlookedTreeview As New TreeView

        Dim pdPrintDoc As New PrintDocument

        Dim strPaperSize As String
        Dim strPaperHeight As String
        Dim str3YearEOY As String
        Dim intCompanyKey As Integer
        Dim objTaxDistrict As VELRERIX.clsTaxDistricts
        Dim lngReportKey As Long

        Dim pstrReportName As String
        Dim pstrReportFilename As String
        Dim pstrRecordSet As String
        Dim strLeftMargin As String
        Dim strTopMargin As String
        Dim strErrorDescription As String

        ' These three type/key pairs are passed to ExtractLevelsFromTag with the selected node's
        ' Tag and then on to EOYValidationReport. When no level node is selected, they are not
        ' used, and literal zeros are passed instead.
        Dim intLevel1Type As qgDisplayLevelsEnum
        Dim intLevel1Key As Integer
        Dim intLevel2Type As qgDisplayLevelsEnum
        Dim intLevel2Key As Integer
        Dim intLevel3Type As qgDisplayLevelsEnum
        Dim intLevel3Key As Integer

        ' Every report setting starts empty, so a setting that a case does not assign stays "". In
        ' case 33 the filename is assigned only after the data is built.
        pstrReportFilename = ""
        strPaperSize = ""
        strPaperHeight = ""
        strTopMargin = ""
        strLeftMargin = ""
        str3YearEOY = ""
        pstrReportName = ""
        pstrRecordSet = ""
        ' The module-level flag is cleared at the start of every call, before any report case
        ' runs.
        mblnBureauDetails = False
        Dim blnAutomatedReports As Boolean
        Dim blnCheckPayeRef As Boolean
        ' From here on, any runtime error jumps to Error_Handler, which either resumes at the next
        ' statement or raises the error again.
        On Error GoTo Error_Handler

        ' The automated-run flag is copied once and passed as the second argument to every
        ' BuildRecordsetSSRS call below.
        If gObjReportValues.AutomatedReports = True Then
            blnAutomatedReports = True
        End If

        Select Case gObjReportValues.ReportId
            ' P14/P60 report on A4 portrait, given in inches (8.3 x 11.7). This is the only
            ' year-end case that needs a tax district as well as a tax reference.
            Case 31
                strPaperSize = "8.3in"
                strPaperHeight = "11.7in"
                strLeftMargin = "0.4"
                strTopMargin = "0.3"
                pstrReportName = "P14 P60s"
                pstrReportFilename = ".rptSSRSP14P60.rdlc"
                pstrRecordSet = "talmevik1011DataSet1_qryReportSSRSP60"
                lngReportKey = 31

                ' The tree is found by walking frmMain, then fraTreeView, then tvwCompany. If no
                ' node is selected, reading SelectedNode.Name raises an error that goes to the
                ' handler below.
                objCollection = Application.OpenForms
                treCompanyTreeView = objCollection("frmMain").Controls("fraTreeView").Controls("tvwCompany")
                strMessageString = treCompanyTreeView.SelectedNode.Name

                ' All four year-end cases (31, 91, 172, 174) set the FBI type to none before
                ' validating and building.
                gobjGlobalData.FBIType = qgFBIType.qgFBINone

                objTaxDistrict = New VELRERIX.clsTaxDistricts

                ' Looks up the company's tax district record by its key. If the lookup returns
                ' False, the PAYE check fails just as if the district were blank.
                If gobjVELRERIX.TorteTecSelectEntity("TaxDistrict", gobjGlobalData.CurrentCompany.FKTaxDistrict, objTaxDistrict) = True Then 'FKTaxDistrict is a pointer to the tax district record
                    ' Both the district name and the company tax reference must be non-empty. Len
                    ' returns 0 for an empty or Nothing string, so either missing value blocks the
                    ' report.
                    If Len(objTaxDistrict.Item(1).TaxDistrict) = 0 Or Len(gobjGlobalData.CurrentCompany.TaxRef) = 0 Then
                        blnCheckPayeRef = False
                    Else
                        blnCheckPayeRef = True
                    End If
                Else
                    blnCheckPayeRef = False
                End If

                If blnCheckPayeRef = True Then

                    ' Dummy and global runs skip the end-of-year validation and go straight to
                    ' building the data.
                    If gObjReportValues.DummyReport = True Then
                        If (BuildRecordsetSSRS("qryReportSSRSP60", blnAutomatedReports, True, True, False)) Then
                            PrepareReportSSRS = True
                        End If
                    Else

                        If gObjReportValues.DummyReport = True Then
                            If (BuildRecordsetSSRS("qryReportSSRSP60", blnAutomatedReports, True, True, False)) Then
                                PrepareReportSSRS = True
                            End If
                        Else

                            If gObjReportValues.GlobalReport = True Then
                                If (BuildRecordsetSSRS("qryReportSSRSP60", blnAutomatedReports, True, True, False)) Then
                                    PrepareReportSSRS = True
                                End If
                            Else

                                ' Nodes whose name starts with "Emp", such as "Emp12", validate
                                ' only the current employee, with all level arguments 0. A name
                                ' shorter than three characters makes Substring raise an error,
                                ' which goes to the handler.
                                If strMessageString.Substring(0, 3) = "Emp" Then

                                    ' The data is built only when EOYValidationReport returns
                                    ' True. Otherwise the result stays False and nothing is
                                    ' printed.
                                    If EOYValidationReport(gobjGlobalData.CurrentCompany.PKCompany, True, gobjGlobalData.CurrentEmployee.PKEmployee, 0, 0, 0, 0, 0, 0, 0, False) Then
                                        If (BuildRecordsetSSRS("qryReportSSRSP60", blnAutomatedReports, True, True, False)) Then
                                            PrepareReportSSRS = True
                                        End If
                                    End If

                                Else
                                    ' A name such as "Level2_7" gives "Lev" for the first test and
                                    ' "Level" here, so it takes the level branch. A name such as
                                    ' "Company" matches neither test and falls to the company-wide
                                    ' validation below.
                                    If strMessageString.Substring(0, 5) = "Level" Then

                                        objCollection = Application.OpenForms

                                        tvwlookedTreeview = objCollection("frmMain").Controls("fraTreeView").Controls("tvwCompany")
                                        treCurrentlySelected = tvwlookedTreeview.SelectedNode

                                        ' The selected node's Tag holds the level grouping, which
                                        ' is split into up to three type/key pairs for the
                                        ' validation call.
                                        ExtractLevelsFromTag(treCurrentlySelected.Tag, intLevel1Type, intLevel1Key, intLevel2Type, intLevel2Key, intLevel3Type, intLevel3Key)

                                        If EOYValidationReport(gobjGlobalData.CurrentCompany.PKCompany, True, gobjGlobalData.CurrentEmployee.PKEmployee, intLevel1Type, intLevel1Key, intLevel2Type, intLevel2Key, intLevel3Type, intLevel3Key, 0, False) = True Then
                                            If (BuildRecordsetSSRS("qryReportSSRSP60", blnAutomatedReports, True, True, False)) Then
                                                PrepareReportSSRS = True
                                            End If
                                        End If

                                    Else
                                        ' Company-wide validation passes 0 for the employee and
                                        ' for every level type and key.
                                        If EOYValidationReport(gobjGlobalData.CurrentCompany.PKCompany, True, 0, 0, 0, 0, 0, 0, 0, 0, False) Then
                                            If (BuildRecordsetSSRS("qryReportSSRSP60", blnAutomatedReports, True, True, False)) Then
                                                PrepareReportSSRS = True
                                            End If
                                        End If
                                    End If

                                End If
                            End If
                        End If
                    End If

                Else
                    ' The PAYE check failed, so the user is told what is missing and the company
                    ' form is opened.
                    strMessageString = "You must enter a Tax District and Tax Reference to run this report."
                    Call DisplayValidationMessage(strMessageString)
                    ' CompanyTab holds 1 only while LoadCompanyFrm runs and is put back to 0
                    ' straight after.
                    gobjGlobalData.CompanyTab = 1
                    LoadCompanyFrm()
                    PrepareReportSSRS = False
                    gobjGlobalData.CompanyTab = 0
                End If

            ' P60 on A4. It follows the same path as case 31, except that only the company tax
            ' reference is required and no tax district lookup is made.
            Case 91
                strPaperSize = "8.3in"
                strPaperHeight = "11.7in"
                strLeftMargin = "0.4"
                strTopMargin = "0.3"
                pstrReportName = "P60"
                pstrReportFilename = ".rptSSRSP60.rdlc"
                pstrRecordSet = "talmevik1011DataSet_qryReportSSRSP60"
                lngReportKey = 91

                objCollection = Application.OpenForms
                treCompanyTreeView = objCollection("frmMain").Controls("fraTreeView").Controls("tvwCompany")
                strMessageString = treCompanyTreeView.SelectedNode.Name

                gobjGlobalData.FBIType = qgFBIType.qgFBINone

                ' A blank tax reference stops the report here. The company form is shown with
                ' CompanyTab temporarily set to 1.
                If Len(gobjGlobalData.CurrentCompany.TaxRef) = 0 Then
                    strMessageString = "You must enter a Tax Reference to run this report."
                    Call DisplayValidationMessage(strMessageString)
                    gobjGlobalData.CompanyTab = 1
                    LoadCompanyFrm()
                    PrepareReportSSRS = False
                    gobjGlobalData.CompanyTab = 0
                Else

                    ' As in case 31, dummy and global runs build the data with no end-of-year
                    ' validation.
                    If gObjReportValues.DummyReport = True Then
                        If (BuildRecordsetSSRS("qryReportSSRSP60", blnAutomatedReports, True, True, False)) Then
                            PrepareReportSSRS = True
                        End If
                    Else

                        If gObjReportValues.GlobalReport = True Then
                            If (BuildRecordsetSSRS("qryReportSSRSP60", blnAutomatedReports, True, True, False)) Then
                                PrepareReportSSRS = True
                            End If
                        Else

                            ' The same node-name test as case 31: "Emp" validates one employee,
                            ' "Level" validates the tagged level group, and any other name
                            ' validates the whole company.
                            If strMessageString.Substring(0, 3) = "Emp" Then
                                If EOYValidationReport(gobjGlobalData.CurrentCompany.PKCompany, True, gobjGlobalData.CurrentEmployee.PKEmployee, 0, 0, 0, 0, 0, 0, 0, False) Then
                                    If (BuildRecordsetSSRS("qryReportSSRSP60", blnAutomatedReports, True, True, False)) Then
                                        PrepareReportSSRS = True
                                    End If
                                End If
                            Else
                                If strMessageString.Substring(0, 5) = "Level" Then

                                    objCollection = Application.OpenForms

                                    tvwlookedTreeview = objCollection("frmMain").Controls("fraTreeView").Controls("tvwCompany")
                                    treCurrentlySelected = tvwlookedTreeview.SelectedNode

                                    ExtractLevelsFromTag(treCurrentlySelected.Tag, intLevel1Type, intLevel1Key, intLevel2Type, intLevel2Key, intLevel3Type, intLevel3Key)

                                    If EOYValidationReport(gobjGlobalData.CurrentCompany.PKCompany, True, gobjGlobalData.CurrentEmployee.PKEmployee, intLevel1Type, intLevel1Key, intLevel2Type, intLevel2Key, intLevel3Type, intLevel3Key, 0, False) = True Then
                                        If (BuildRecordsetSSRS("qryReportSSRSP60", blnAutomatedReports, True, True, False)) Then
                                            PrepareReportSSRS = True
                                        End If
                                    End If

                                Else
                                    If EOYValidationReport(gobjGlobalData.CurrentCompany.PKCompany, True, 0, 0, 0, 0, 0, 0, 0, 0, False) Then
                                        If (BuildRecordsetSSRS("qryReportSSRSP60", blnAutomatedReports, True, True, False)) Then
                                            PrepareReportSSRS = True
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If

            ' Electronic P60. It uses the same tax-reference check, validation branches and query
            ' as case 91, with a different layout file.
            Case 172
                strPaperSize = "8.3in"
                strPaperHeight = "11.7in"
                strLeftMargin = "0.4"
                strTopMargin = "0.3"
                pstrReportName = "Electronic P60"
                pstrReportFilename = ".rptSSRSElectronicP60Report.rdlc"
                pstrRecordSet = "talmevik1011DataSet1_qryReportSSRSP60"
                lngReportKey = 172

                objCollection = Application.OpenForms
                treCompanyTreeView = objCollection("frmMain").Controls("fraTreeView").Controls("tvwCompany")
                strMessageString = treCompanyTreeView.SelectedNode.Name

                gobjGlobalData.FBIType = qgFBIType.qgFBINone

                ' Only the tax reference is checked here, and a blank one reopens the company form
                ' as in case 91.
                If Len(gobjGlobalData.CurrentCompany.TaxRef) = 0 Then
                    strMessageString = "You must enter a Tax Reference to run this report."
                    Call DisplayValidationMessage(strMessageString)
                    gobjGlobalData.CompanyTab = 1
                    LoadCompanyFrm()
                    PrepareReportSSRS = False
                    gobjGlobalData.CompanyTab = 0
                Else

                    If gObjReportValues.DummyReport = True Then
                        If (BuildRecordsetSSRS("qryReportSSRSP60", blnAutomatedReports, True, True, False)) Then
                            PrepareReportSSRS = True
                        End If
                    Else

                        If gObjReportValues.GlobalReport = True Then
                            If (BuildRecordsetSSRS("qryReportSSRSP60", blnAutomatedReports, True, True, False)) Then
                                PrepareReportSSRS = True
                            End If
                        Else

                            ' The validation branch is picked from the selected node's name
                            ' exactly as in case 91.
                            If strMessageString.Substring(0, 3) = "Emp" Then
                                If EOYValidationReport(gobjGlobalData.CurrentCompany.PKCompany, True, gobjGlobalData.CurrentEmployee.PKEmployee, 0, 0, 0, 0, 0, 0, 0, False) Then
                                    If (BuildRecordsetSSRS("qryReportSSRSP60", blnAutomatedReports, True, True, False)) Then
                                        PrepareReportSSRS = True
                                    End If
                                End If
                            Else
                                If strMessageString.Substring(0, 5) = "Level" Then

                                    objCollection = Application.OpenForms

                                    tvwlookedTreeview = objCollection("frmMain").Controls("fraTreeView").Controls("tvwCompany")
                                    treCurrentlySelected = tvwlookedTreeview.SelectedNode

                                    ExtractLevelsFromTag(treCurrentlySelected.Tag, intLevel1Type, intLevel1Key, intLevel2Type, intLevel2Key, intLevel3Type, intLevel3Key)

                                    If EOYValidationReport(gobjGlobalData.CurrentCompany.PKCompany, True, gobjGlobalData.CurrentEmployee.PKEmployee, intLevel1Type, intLevel1Key, intLevel2Type, intLevel2Key, intLevel3Type, intLevel3Key, 0, False) = True Then
                                        If (BuildRecordsetSSRS("qryReportSSRSP60", blnAutomatedReports, True, True, False)) Then
                                            PrepareReportSSRS = True
                                        End If
                                    End If

                                Else
                                    If EOYValidationReport(gobjGlobalData.CurrentCompany.PKCompany, True, 0, 0, 0, 0, 0, 0, 0, 0, False) Then
                                        If (BuildRecordsetSSRS("qryReportSSRSP60", blnAutomatedReports, True, True, False)) Then
                                            PrepareReportSSRS = True
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If

            ' Employer copy of the end-of-year details. It uses the same tax-reference check and
            ' three validation branches as cases 91 and 172, and it builds with the
            ' qryReportSSRSP60 query.
            Case 174
                strPaperSize = "8.3in"
                strPaperHeight = "11.7in"
                strLeftMargin = "0.4"
                strTopMargin = "0.3"
                pstrReportName = "Employer copy of EOY details filed online"
                pstrReportFilename = ".rptSSRSERCopyDetails.rdlc"
                pstrRecordSet = "talmevik1011DataSet1_qryReportERCopyDetails"
                lngReportKey = 174

                objCollection = Application.OpenForms
                treCompanyTreeView = objCollection("frmMain").Controls("fraTreeView").Controls("tvwCompany")
                strMessageString = treCompanyTreeView.SelectedNode.Name

                gobjGlobalData.FBIType = qgFBIType.qgFBINone

                ' A blank tax reference stops the report and opens the company form on tab 1
                ' before the tab is reset to 0.
                If Len(gobjGlobalData.CurrentCompany.TaxRef) = 0 Then
                    strMessageString = "You must enter a Tax Reference to run this report."
                    Call DisplayValidationMessage(strMessageString)
                    gobjGlobalData.CompanyTab = 1
                    LoadCompanyFrm()
                    PrepareReportSSRS = False
                    gobjGlobalData.CompanyTab = 0
                Else

                    If gObjReportValues.DummyReport = True Then
                        If (BuildRecordsetSSRS("qryReportSSRSP60", blnAutomatedReports, True, True, False)) Then
                            PrepareReportSSRS = True
                        End If
                    Else

                        If gObjReportValues.GlobalReport = True Then
                            If (BuildRecordsetSSRS("qryReportSSRSP60", blnAutomatedReports, True, True, False)) Then
                                PrepareReportSSRS = True
                            End If
                        Else

                            ' An employee node validates one employee, a level node validates its
                            ' tagged group, and any other node validates the company.
                            If strMessageString.Substring(0, 3) = "Emp" Then
                                If EOYValidationReport(gobjGlobalData.CurrentCompany.PKCompany, True, gobjGlobalData.CurrentEmployee.PKEmployee, 0, 0, 0, 0, 0, 0, 0, False) Then
                                    If (BuildRecordsetSSRS("qryReportSSRSP60", blnAutomatedReports, True, True, False)) Then
                                        PrepareReportSSRS = True
                                    End If
                                End If
                            Else
                                If strMessageString.Substring(0, 5) = "Level" Then

                                    objCollection = Application.OpenForms

                                    tvwlookedTreeview = objCollection("frmMain").Controls("fraTreeView").Controls("tvwCompany")
                                    treCurrentlySelected = tvwlookedTreeview.SelectedNode

                                    ExtractLevelsFromTag(treCurrentlySelected.Tag, intLevel1Type, intLevel1Key, intLevel2Type, intLevel2Key, intLevel3Type, intLevel3Key)

                                    If EOYValidationReport(gobjGlobalData.CurrentCompany.PKCompany, True, gobjGlobalData.CurrentEmployee.PKEmployee, intLevel1Type, intLevel1Key, intLevel2Type, intLevel2Key, intLevel3Type, intLevel3Key, 0, False) = True Then
                                        If (BuildRecordsetSSRS("qryReportSSRSP60", blnAutomatedReports, True, True, False)) Then
                                            PrepareReportSSRS = True
                                        End If
                                    End If

                                Else
                                    If EOYValidationReport(gobjGlobalData.CurrentCompany.PKCompany, True, 0, 0, 0, 0, 0, 0, 0, 0, False) Then
                                        If (BuildRecordsetSSRS("qryReportSSRSP60", blnAutomatedReports, True, True, False)) Then
                                            PrepareReportSSRS = True
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If

            ' Plain-paper P45 on A4, given in centimetres (21 x 29.7), with zero margins. It needs
            ' no tax checks, only the employee's date of birth.
            Case 163
                strPaperSize = "21cm"
                strPaperHeight = "29.7cm"
                strLeftMargin = "0"
                strTopMargin = "0"
                pstrReportName = "P45 Plain Paper"
                pstrReportFilename = ".rptSSRSPlainPaperP45.rdlc"
                pstrRecordSet = "talmevik1011DataSet1_qryReportP45PlainPaper"
                lngReportKey = 163
                ' A date of birth of 1/1/1800 is treated as not entered. The check applies only to
                ' single runs: a global run with such an employee still builds, while a single run
                ' only shows the warning and returns False.
                If gobjGlobalData.CurrentEmployee.DOB = #1/1/1800# And (gObjReportValues.GlobalReport = False) Then
                    DisplayWarningMessage("Date of birth must be entered to print a P45 Plain Paper.")
                Else
                    ' The P45 cases pass False, True, True as the last three flags, whereas the
                    ' year-end cases pass True, True, False.
                    If (BuildRecordsetSSRS("qryReportP45PlainPaper", blnAutomatedReports, False, True, True)) Then
                        PrepareReportSSRS = True
                    End If
                End If

            ' Standard P45 on A4 with 0.5/0.8 margins. Its layout file is picked only after the
            ' data is built.
            Case 33
                strPaperSize = "21cm"
                strPaperHeight = "29.7cm"
                strLeftMargin = "0.5"
                strTopMargin = "0.8"
                pstrReportName = "P45"
                pstrRecordSet = "talmevik1011DataSet1_qryReportP45"
                lngReportKey = 33
                ' The same 1/1/1800 date-of-birth test as case 163 blocks a single-employee P45.
                If gobjGlobalData.CurrentEmployee.DOB = #1/1/1800# And (gObjReportValues.GlobalReport = False) Then
                    DisplayWarningMessage("Date of birth must be entered to print a P45.")
                Else
                    If (BuildRecordsetSSRS("qryReportP45", blnAutomatedReports, False, True, True)) Then
                        PrepareReportSSRS = True
                    End If
                End If
                ' Picking the filename after the build still works, because RunSSRSReport is only
                ' called after End Select. A P45Part1Type of 1 gives the full P45 layout, and any
                ' other value, such as 0 or 2, gives the Part 4 layout.
                If gObjReportValues.P45Part1Type = 1 Then
                    pstrReportFilename = ".rptSSRSP45.rdlc"
                Else
                    pstrReportFilename = ".rptSSRSP45Part4.rdlc"
                End If

                ' ---------- Sage Security payslips ----------
            Case 175
                ' Dot-matrix payslips on 21.6 cm wide stationery, with heights of 15 cm here and
                ' in case 177 and 10 cm in case 176. None of these three cases runs any
                ' validation.
                strLeftMargin = "0.3"
                strTopMargin = "0"
                strPaperSize = "21.6cm"
                strPaperHeight = "15cm"
                pstrReportName = "Sage Style Address (Dot Matrix) SE37"
                pstrReportFilename = ".rptSSRSSageSecurityAddressPayslip.rdlc"
                pstrRecordSet = "talmevik1011DataSet1_qryReportSSRSSageSecurityAddressPayslip"
                lngReportKey = 175
                ' Payslip cases pass True for all three trailing flags of BuildRecordsetSSRS.
                If (BuildRecordsetSSRS("qryReportSSRSSageSecurityAddressPayslip", blnAutomatedReports, True, True, True)) Then
                    PrepareReportSSRS = True
                End If

            Case 176
                strLeftMargin = "0.5"
                strTopMargin = "0.02"
                strPaperSize = "21.6cm"
                strPaperHeight = "10cm"
                pstrReportName = "Sage Style Security (Dot Matrix) SE33"
                pstrReportFilename = ".rptSSRSSageSecurityPayslip.rdlc"
                pstrRecordSet = "talmevik1011DataSet1_qryReportSSRSSageSecurityPayslip"
                lngReportKey = 176
                ' Same flow as case 175, with its own query, layout and smaller top margin of
                ' 0.02.
                If (BuildRecordsetSSRS("qryReportSSRSSageSecurityPayslip", blnAutomatedReports, True, True, True)) Then
                    PrepareReportSSRS = True
                End If

            Case 177
                strLeftMargin = "1"
                strTopMargin = "0"
                strPaperSize = "21.6cm"
                strPaperHeight = "15cm"
                pstrReportName = "Security Payslip (Dot Matrix) QC33"
                pstrReportFilename = ".rptSSRSSecurityPayslip.rdlc"
                pstrRecordSet = "talmevik1011DataSet1_qryReportSSRSSecurityPayslip"
                lngReportKey = 177
                ' Same flow as cases 175 and 176, with a left margin of 1.
                If (BuildRecordsetSSRS("qryReportSSRSSecurityPayslip", blnAutomatedReports, True, True, True)) Then
                    PrepareReportSSRS = True
                End If

            Case Else
                ' An unknown report id only shows a message, so the result stays False and nothing
                ' below runs.
                MsgBox("Report does not exist.", MsgBoxStyle.Exclamation, My.Application.Info.Title)
        End Select


        ' AdjustSSRSMargins runs first with the report key and the margin strings. RunSSRSReport
        ' then receives every setting the matching case filled in.
        If PrepareReportSSRS Then
            Call AdjustSSRSMargins(lngReportKey, strLeftMargin, strTopMargin)
            Call RunSSRSReport(pstrReportName, pstrReportFilename, pstrRecordSet, strPaperSize, strPaperHeight, strTopMargin, strLeftMargin, lngReportKey)
        End If
        ' Developer diagnostics appear only when a folder named "TALMEVIK DEV MSG" exists beside
        ' the application.
        If Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
            MsgBox("end of select ", MsgBoxStyle.OkOnly)
        End If

' The Exit Function stops normal flow from falling through into the error handler.
Exit_Here:
        Exit Function

Error_Handler:

        ' Resume Next continues at the statement after the one that failed. If the failure came
        ' before the result was set True, the function returns False and no report runs.
        If Err.Description.IndexOf("Specified method is not supported") >= 0 Then
            If Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                MsgBox("caught error", MsgBoxStyle.OkOnly)
            End If
            Resume Next
        End If

        ' Error 13 is the Visual Basic type-mismatch error, which is skipped silently.
        If Err.Number = 13 Then
            Resume Next
        End If

        ' The description is upper-cased so that the next two checks match regardless of case. The
        ' first check and the array-bounds check compare case-sensitively.
        strErrorDescription = UCase(Err.Description)
        If strErrorDescription.IndexOf(UCase("Attempted to read or write protected memory")) >= 0 Then
            If Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                MsgBox(Err.Description, MsgBoxStyle.OkOnly)
            End If
            Resume Next
        End If

        ' Printer errors and errors whose text names the Crystal Reports engine are skipped, with
        ' the text shown only in developer mode.
        If strErrorDescription.IndexOf(UCase("Invalid printer specified")) >= 0 Or Err.Description.IndexOf("CrystalDecisions.CrystalReports.Engine") >= 0 Then
            If Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                MsgBox(Err.Description, MsgBoxStyle.OkOnly)
            End If
            Resume Next
        End If

        ' Only this exact message is skipped, so a bounds error worded any other way is raised
        ' again.
        If Err.Description = "Index was outside the bounds of the array." Then
            If Directory.Exists(My.Application.Info.DirectoryPath & "\TALMEVIK DEV MSG") Then
                MsgBox(Err.Description, MsgBoxStyle.OkOnly)
            End If
            Resume Next
        End If

        ' Errors raised from this assembly are relabelled with the module name before they are
        ' passed on.
        If Err.Source = My.Application.Info.AssemblyName Then
            Err.Source = "modReports."
        End If

        ' Raising the error again hands the same number and description to the calling procedure's
        ' handler.
        Err.Raise(Err.Number, Err.Source, Err.Description) 'handle error in parent procedure
    End Function


#End Region

End Module
