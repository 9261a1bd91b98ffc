' Report helpers for payroll: they map a payslip report key or name to an enum index or primary
' key, strip punctuation from company names, filter staff numbers against a list of allowed
' characters, read NIC band thresholds from a BELDAVO.PAYEX calculation, and launch the P35
' report. ReturnBands and ReturnP38ADeclarationData follow the same order of calls: set TaxYear
' from the first four characters of gobjGlobalData.TaxYear, preset PAYErr, set PayDate, call
' NIC(), then test PAYErr before reading any band. PrintP35Report checks the company's end-of-year
' status, fills a clsReportValues and hands it to InitReport. Most routines end in a handler that
' re-raises the error with Source set to the routine name.
Option Strict Off
Option Explicit On

Imports VELRERIX.clsQTACBL
Imports VELRERIX.modArrays
Imports GalneRen1718.clsReportValues
Imports GalneRen1718.Reports
Imports VELRERIX.modConstants
Imports TALMEVIK.ProcessControl
Imports TALMEVIK.GRControl
Imports TALMEVIK.QPower
Imports TALMEVIK.CST
Imports TelreNia1718.modCommonBusinessLogic
Imports System.Windows.Forms
Imports GalneRen1718.CommonControls
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports GalneRen1718.CrystalDecisionWinFormWrapper
Imports TelreNia1718.WriteLog
Imports System.Security.Permissions
Imports BackupAndRestore1718.ReadLogFile
Imports TelreNia1718.DateControl
Imports NORSAVEL.frmReports

Partial Module modReports

    ''' <summary>
    ''' Asks clsReport to turn the report key into a ReportPayslipType and returns that enum as an
    ''' integer, or 0 when the lookup returns False.
    ''' </summary>
    Public Function ReturnPayslipIndex(ByVal vlngFKPayslip As Integer) As Integer

        'Parameter required within list
        '------------------------------
        'vlngFKPayslip - FK to QTACIT40.Report

        'Returns       : Glbal Index required for Payslip reports 

        'Example Useage: lintPayslipIndex = ReturnPayslipIndex(142)


        Dim lenmPayslip As GalneRen.Reports.Enums.ReportPayslipType
        Dim lobjReport As New BRASAVEL.clsReport

        On Error GoTo ReturnPayslipIndex_Error

        ' The default of 0 is what the caller gets when the lookup fails.
        ReturnPayslipIndex = 0

        ' Only when the lookup returns True is lenmPayslip copied into the result.
        If lobjReport.GetReportEnumByReportKey(vlngFKPayslip, lenmPayslip) Then

            ReturnPayslipIndex = lenmPayslip

        End If

        Exit Function

ReturnPayslipIndex_Error:
        ' Turning off the handler first makes the Raise below go to the caller instead of back
        ' into this label.
        On Error GoTo 0
        With Err
            ' Source is rewritten only when it still holds this assembly's name, so errors raised
            ' by other components keep their own source.
            If .Source = My.Application.Info.AssemblyName Then .Source = "modReports.ReturnPayslipIndex"
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function

    ''' <summary>
    ''' Loads every Report entity and compares names ignoring case, so "payslip qc01" matches
    ''' "Payslip QC01". The loop never exits early, so if several reports share a name, the last
    ''' one's PKReport wins. Returns 0 when nothing matches or the selection fails.
    ''' </summary>
    Public Function ReturnFKPayslip(ByVal vstrPayslip As String) As Integer

        'Parameter required within list
        '------------------------------
        'vstrPayslip - user declared name

        'Returns       : PK of report

        'Example Useage: lintFKReport = ReturnFKPayslip("Payslip QC01")

        Dim lobjReport As VELRERIX.clsReport
        Dim lobjReports As New VELRERIX.clsReports

        On Error GoTo ReturnFKPayslip_Error

        ReturnFKPayslip = 0

        ' This alias is matched with case, so "employee pay advice" in lower case is not
        ' redirected and is searched for as written.
        If vstrPayslip = "Employee Pay Advice" Then
            vstrPayslip = "Payslip QC01"
        End If

        ' When the selection returns False, the loop is skipped and the result stays 0.
        If gobjVELRERIX.TorteTecSelectEntities("Report", TorteTecFieldSelectionEnum.BasicEntity, lobjReports) Then

            For Each lobjReport In lobjReports.CollectionObj
                If UCase(vstrPayslip) = UCase(lobjReport.ReportName) Then
                    ReturnFKPayslip = lobjReport.PKReport
                End If
            Next
        End If


        Exit Function

ReturnFKPayslip_Error:
        On Error GoTo 0
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "modReports.ReturnFKPayslip"
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function

    ''' <summary>
    ''' Removes each listed character from the ByRef string in place and returns True if at least
    ''' one was removed. For example, "A&amp;B [UK]" becomes "A&amp;B UK" and returns True, because
    ''' &amp; is not in the list. An empty string returns False unchanged.
    ''' </summary>
    Public Function StripInvalidCharOutOfCompany(ByRef rstrCompany As String) As Boolean

        'Generic place for stripping characters that cause Doc and XML Errors

        On Error GoTo StripInvalidCharOutOfCompany_Error

        ' Each InStr check below guards its Replace, so the flag becomes True only when a
        ' character was really present.
        StripInvalidCharOutOfCompany = False

        If InStr(rstrCompany, "|") > 0 Then
            rstrCompany = Replace(rstrCompany, "|", "")
            StripInvalidCharOutOfCompany = True
        End If

        If InStr(rstrCompany, "`") > 0 Then
            rstrCompany = Replace(rstrCompany, "`", "")
            StripInvalidCharOutOfCompany = True
        End If

        If InStr(rstrCompany, "@") > 0 Then
            rstrCompany = Replace(rstrCompany, "@", "")
            StripInvalidCharOutOfCompany = True
        End If

        If InStr(rstrCompany, "!") > 0 Then
            rstrCompany = Replace(rstrCompany, "!", "")
            StripInvalidCharOutOfCompany = True
        End If

        If InStr(rstrCompany, "$") > 0 Then
            rstrCompany = Replace(rstrCompany, "$", "")
            StripInvalidCharOutOfCompany = True
        End If


        If InStr(rstrCompany, "£") > 0 Then
            rstrCompany = Replace(rstrCompany, "£", "")
            StripInvalidCharOutOfCompany = True
        End If


        If InStr(rstrCompany, "%") > 0 Then
            rstrCompany = Replace(rstrCompany, "%", "")
            StripInvalidCharOutOfCompany = True
        End If


        If InStr(rstrCompany, "^") > 0 Then
            rstrCompany = Replace(rstrCompany, "^", "")
            StripInvalidCharOutOfCompany = True
        End If


        If InStr(rstrCompany, "_") > 0 Then
            rstrCompany = Replace(rstrCompany, "_", "")
            StripInvalidCharOutOfCompany = True
        End If


        If InStr(rstrCompany, "+") > 0 Then
            rstrCompany = Replace(rstrCompany, "+", "")
            StripInvalidCharOutOfCompany = True
        End If


        If InStr(rstrCompany, "=") > 0 Then
            rstrCompany = Replace(rstrCompany, "=", "")
            StripInvalidCharOutOfCompany = True
        End If


        If InStr(rstrCompany, "{") > 0 Then
            rstrCompany = Replace(rstrCompany, "{", "")
            StripInvalidCharOutOfCompany = True
        End If


        If InStr(rstrCompany, "}") > 0 Then
            rstrCompany = Replace(rstrCompany, "}", "")
            StripInvalidCharOutOfCompany = True
        End If


        If InStr(rstrCompany, "[") > 0 Then
            rstrCompany = Replace(rstrCompany, "[", "")
            StripInvalidCharOutOfCompany = True
        End If


        If InStr(rstrCompany, "]") > 0 Then
            rstrCompany = Replace(rstrCompany, "]", "")
            StripInvalidCharOutOfCompany = True
        End If


        If InStr(rstrCompany, ":") > 0 Then
            rstrCompany = Replace(rstrCompany, ":", "")
            StripInvalidCharOutOfCompany = True
        End If


        If InStr(rstrCompany, ";") > 0 Then
            rstrCompany = Replace(rstrCompany, ";", "")
            StripInvalidCharOutOfCompany = True
        End If


        If InStr(rstrCompany, "~") > 0 Then
            rstrCompany = Replace(rstrCompany, "~", "")
            StripInvalidCharOutOfCompany = True
        End If


        If InStr(rstrCompany, "#") > 0 Then
            rstrCompany = Replace(rstrCompany, "#", "")
            StripInvalidCharOutOfCompany = True
        End If


        If InStr(rstrCompany, "<") > 0 Then
            rstrCompany = Replace(rstrCompany, "<", "")
            StripInvalidCharOutOfCompany = True
        End If


        If InStr(rstrCompany, ">") > 0 Then
            rstrCompany = Replace(rstrCompany, ">", "")
            StripInvalidCharOutOfCompany = True
        End If


        If InStr(rstrCompany, "?") > 0 Then
            rstrCompany = Replace(rstrCompany, "?", "")
            StripInvalidCharOutOfCompany = True
        End If


        If InStr(rstrCompany, "¬") > 0 Then
            rstrCompany = Replace(rstrCompany, "¬", "")
            StripInvalidCharOutOfCompany = True
        End If


        ' The doubled quotes form a single double-quote character.
        If InStr(rstrCompany, """") > 0 Then
            rstrCompany = Replace(rstrCompany, """", "")
            StripInvalidCharOutOfCompany = True
        End If


        If InStr(rstrCompany, "\") > 0 Then
            rstrCompany = Replace(rstrCompany, "\", "")
            StripInvalidCharOutOfCompany = True
        End If


        Exit Function

StripInvalidCharOutOfCompany_Error:
        On Error GoTo 0
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "modReports.StripInvalidCharOutOfCompany"
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function

    ''' <summary>
    ''' Walks the string one character at a time and appends each character found in
    ''' lstrInvalidCharacters to rstrNewStaffNumber. It returns False if any character is missing
    ''' from that list. Example: "AB 12#" returns False and appends "AB12", because the space and #
    ''' are not listed. An empty string returns True and appends nothing.
    ''' </summary>
    Public Function ValidateStaffNumber(ByVal vstrStaffNumber As String, ByRef rstrNewStaffNumber As Object) As Boolean

        Dim lstrInvalidCharacters As String
        Dim lstrValidStaffNumber As String
        Dim lintExpectedLength As Integer
        Dim lintSelover As Integer
        Dim lintCounter As Integer
        Dim lintCounter2 As Integer


        On Error GoTo ValidateStaffNumber_Error

        ' Despite its name, this string holds the characters that are accepted. The lookup below
        ' upper-cases each character before searching it.
        lstrInvalidCharacters = "ABCDEFGHIJKLMNOQPRSTUVWXYZabcdefghijklmnopqrstuvwxyz1234567890~!@$%&()*+,-./:;<=>?[\]^_{}"

        lintExpectedLength = Len(vstrStaffNumber)

        lstrValidStaffNumber = vstrStaffNumber

        ' The function starts as True and is set to False by the first rejected character. Later
        ' accepted characters are still appended.
        ValidateStaffNumber = True ' Valid number
        For lintCounter = 1 To Len(lstrValidStaffNumber)
            ' lintCounter2 starts at 0 and is incremented before use, so it always equals
            ' lintCounter and indexes the current character.
            lintCounter2 = lintCounter2 + 1
            lintSelover = InStr(1, lstrInvalidCharacters, UCase(Mid(lstrValidStaffNumber, lintCounter2, 1)))

            If lintSelover = 0 Then
                ValidateStaffNumber = False ' Error
            Else
                ' The result is appended to whatever rstrNewStaffNumber already holds, so the
                ' caller must pass it empty to get only the cleaned number.
                rstrNewStaffNumber = rstrNewStaffNumber & Mid(lstrValidStaffNumber, lintCounter2, 1) ' Assemble 'cleaned up' Staff Number
            End If

        Next lintCounter

        Exit Function

ValidateStaffNumber_Error:
        On Error GoTo 0
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "modReports.ValidateStaffNumber"
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function
    ''' <summary>
    ''' Runs a PAYEX NIC calculation for the current tax year and returns the first NICBandA
    ''' threshold, plus the gaps between entries 0, 1, 3 and 7. Example: entries of 100, 150, 800
    ''' and 900 give 100, 50, 650 and 100. The function either returns True or raises; it never
    ''' returns False.
    ''' </summary>
    Public Function ReturnBands(ByRef rdblUptoLEL As Double, ByRef rdblLELtoET As Double, ByRef rdblETtoUAP As Double, ByRef rdblUAPtoUEL As Double) As Boolean

        'Parameter required within list
        '------------------------------
        'rdblUptoLEL
        'rdblLELtoET
        'rdblETtoUAP
        'rdblUAPtoUEL

        'Returns : The Relevant values from the 
        '          NIC bands

        Dim lobjPayx As BELDAVO.PAYEX
        Dim lintTaxYear As Integer


        On Error GoTo ReturnBands_Error

        ' Current Year
        lintTaxYear = CInt(Left(gobjGlobalData.TaxYear, 4))

        ' Get Band values
        lobjPayx = New BELDAVO.PAYEX
        With lobjPayx
            .TaxYear = lintTaxYear
            ' The check after NIC treats any nonzero PAYErr as failure, so if the call leaves this
            ' preset untouched, that is reported as an error too.
            .PAYErr = 32767 'Clear out flag
            .PayDate = 1
            .NIC()
            If .PAYErr <> 0 Then 'Messge and exit
                ' This Raise goes to ReturnBands_Error. Its Source is not the assembly name, so
                ' the handler passes it on unchanged.
                Err.Raise(vbObjectError + 1, "modReports.ReturnBands", _
                            "Error " & CStr(.PAYErr) & " occured in PAYE1718.DLL")
            Else
                'Returns values from ROMPAY20.KEY rather than hard coded values
                rdblUptoLEL = CDbl(FormatString(CStr(.NICBandA(0)), "######"))
                rdblLELtoET = CDbl(FormatString(CStr(.NICBandA(1) - .NICBandA(0)), "######"))
                rdblETtoUAP = CDbl(FormatString(CStr(.NICBandA(3) - .NICBandA(1)), "######"))
                rdblUAPtoUEL = CDbl(FormatString(CStr(.NICBandA(7) - .NICBandA(3)), "######"))
                ReturnBands = True
            End If
        End With

        Exit Function

ReturnBands_Error:
        On Error GoTo 0
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "modReports.ReturnBands"
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function
    ''' <summary>
    ''' Uses the same PAYEX NIC sequence as ReturnBands but reads the first weekly and monthly
    ''' thresholds, NICBandW(0) and NICBandM(0), and returns the tax year text shown on the main
    ''' form.
    ''' </summary>
    Public Function ReturnP38ADeclarationData(ByRef rdblWeeklyLEL As Double, _
                                            ByRef rdblMonthlyLEL As Double, _
                                            ByRef rstrTaxYear As String) As Boolean

        'Parameter required within list
        '------------------------------
        'rdblWeeklyLEL
        'rdblMonthlyLEL

        'Returns : The Relevant values to the passed parameters

        'Example Useage: ReturnP38ADeclarationData

        Dim lobjPayx As BELDAVO.PAYEX
        Dim lintTaxYear As Integer

        On Error GoTo ReturnP38ADeclarationData_Error

        ' Current Year
        lintTaxYear = CInt(Left(gobjGlobalData.TaxYear, 4))

        ' Get Band values
        lobjPayx = New BELDAVO.PAYEX
        With lobjPayx
            .TaxYear = lintTaxYear
            .PAYErr = 32767 'Clear out flag
            .PayDate = 1

            .NIC()

            If .PAYErr <> 0 Then 'Messge and exit
                Err.Raise(vbObjectError + 1, "modReports.ReturnP38ADeclarationData", _
                            "Error " & CStr(.PAYErr) & " occured in PAYE1718.DLL")
            Else
                rdblWeeklyLEL = CDbl(FormatString(CStr(.NICBandW(0)), "######"))
                rdblMonthlyLEL = CDbl(FormatString(CStr(.NICBandM(0)), "######"))
                ReturnP38ADeclarationData = True
            End If
        End With

        ' This runs only after NIC succeeds, because a failure raises first. The text comes from
        ' the form's combo box, not from gobjGlobalData, so the two can differ.
        rstrTaxYear = frmMDI.cboTaxYear.Text

        Exit Function

ReturnP38ADeclarationData_Error:
        On Error GoTo 0
        With Err
            If .Source = My.Application.Info.AssemblyName Then .Source = "modReports.ReturnP38ADeclarationData"
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function
    ''' <summary>
    ''' Loads the company, decides whether the P35 may be printed, and if so passes report values to
    ''' InitReport for a preview. When the company selection fails, the routine ends without any
    ''' message.
    ''' </summary>
    Public Sub PrintP35Report(ByVal vlngPKCompany As Integer, ByVal vblnCalledFromForm As Boolean)

        'Description : This routine is called from : 
        '              1 - Analyse Q in the PAY poll
        '              2 - Print P35 menu option in REC
        '              3 - P35 (Old) menu option in EOY, called from REC
        '            Pay Poll : The End Year Status =  "S" Only, before this procedure is called
        '            Analyse Q: The End Year status = "S" or "P" and End Year Part 3 Status = "S" or "P"
        '            Print P35 : Form is called

        Dim lobjCompany As New VELRERIX.clsCompanys
        Dim lobjReportValue As clsReportValues
        Dim lblnPss As Boolean

        On Error GoTo PrintP35Report_Error

        If gobjVELRERIX.TorteTecSelectEntity("Company", vlngPKCompany, lobjCompany) Then

            ' lobjCompany(1) is the selected company. Any S or P value in either status field is
            ' enough, and vblnCalledFromForm set to True bypasses both. Example: EOYStatus "X"
            ' with EOYP35PartStatus "P" still allows printing.
            lblnPss = (lobjCompany(1).EOYStatus = "S") Or (lobjCompany(1).EOYStatus = "P") Or _
                      (lobjCompany(1).EOYP35PartStatus = "S") Or (lobjCompany(1).EOYP35PartStatus = "P") Or _
                      vblnCalledFromForm

            If lblnPss Then

                lobjReportValue = New clsReportValues

                With lobjReportValue

                    .PrintPreview = True

                    .SelectionCode = "02"
                    lobjReportValue.CompanyId = vlngPKCompany
                    ' These report values are what InitReport receives for this company.
                    .ReportId = 109
                End With

                InitReport(lobjReportValue, Nothing)
                ' The reference is dropped once InitReport has returned.
                lobjReportValue = Nothing
            Else
                ' Shown when neither status field holds S or P and the call did not come from the
                ' form.
                DisplayInformationMessage("This company has yet to be submitted successfully")
            End If
        End If


        Exit Sub

PrintP35Report_Error:

        With Err
            ' Unlike the other handlers, this one replaces Source only when it equals NORSAVEL in
            ' any letter case, and it does not reset the handler before raising.
            If UCase(.Source) = "NORSAVEL" Then .Source = "modReports.PrintP35Report"
            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Sub


End Module
