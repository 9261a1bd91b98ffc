' Marks a company's year-end total rows for the current report period as P32-run, maps tax months
' and tax weeks onto a shared collection index range of 1 to 64, and recalculates the AE category
' of each employee chosen by company and optional department, division and location. Database work
' goes through gobjVELRERIX. The index-to-week and AE routines read the tax year from the
' cboTaxYear box on frmMDI. Every routine ends with the same error handling: an error whose Source
' is NORSAVEL is relabelled with the module and routine name, then raised again to the caller.
Option Strict Off
Option Explicit On

Imports ADODB
Imports GalneRen.Payroll
Imports BRASAVEL
Imports VELRERIX
Imports NORMEVEX
Imports System.Windows.Forms
Imports System.ComponentModel

Partial Module modReports

    ''' <summary>
    ''' Flags each EOYTotal row of the company whose MonthNumber lies inclusively between
    ''' gObjReportValues.TaxPeriodStart and TaxPeriodEnd, saving each row as soon as it is flagged;
    ''' rows outside the period are left as they are. The result is True whenever no error is
    ''' raised, even when the select finds no rows, because neither the select's False nor the
    ''' update's return value changes it.
    ''' </summary>
    Public Function UpdateP32ReportRun(ByVal vlngPKCompany As Integer) As Boolean
        Dim objEOYTotals As clsEoytotals
        Dim objEoyTotal As VELRERIX.clsEOYTotal

        On Error GoTo UpdateP32ReportRun_Error

        UpdateP32ReportRun = True

        objEOYTotals = New clsEoytotals

        If gobjVELRERIX.TorteTecSelectEntityByFK("EOYTotal", "Company", vlngPKCompany, objEOYTotals, "") Then
            For Each objEoyTotal In objEOYTotals.CollectionObj
                With objEoyTotal
                    ' Both bounds are inclusive: with a period of 4 to 6, months 4, 5 and 6 are
                    ' flagged and month 7 is not.
                    If (.MonthNumber >= gObjReportValues.TaxPeriodStart) _
                     And (.MonthNumber <= gObjReportValues.TaxPeriodEnd) Then
                        .P32ReportRun = True
                        gobjVELRERIX.TorteTecUpdateEntity("EOYTotal", objEoyTotal)
                    End If
                End With
            Next
        End If

PROC_EXIT:
        Exit Function

UpdateP32ReportRun_Error:

        With Err
            ' The Source comparison ignores case; errors from any other source keep their own
            ' Source, and Raise passes the error on to the caller.
            If UCase(.Source) = UCase("NORSAVEL") Then .Source = "modReports.UpdateP32ReportRun"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Returns the first and last collection index for a tax month through the ByRef arguments.
    ''' Most months span five indexes, but months 6, 9, 11 and 12 span six, so the twelve ranges
    ''' together cover 1 to 64 with no gaps. A month outside 1 to 12 matches no case, leaves both
    ''' arguments as the caller passed them, and still returns True.
    ''' </summary>
    Public Function ReturnCollectionIndexForTaxMonth(ByVal vlngTaxMonth As Integer _
                        , ByRef rintColIndexStart As Integer _
                        , ByRef rintColIndexEnd As Integer) As Boolean
        On Error GoTo ReturnCollectionIndexForTaxMonth_Error

        ReturnCollectionIndexForTaxMonth = True

        Select Case vlngTaxMonth
            Case 1
                rintColIndexStart = 1
                rintColIndexEnd = 5
            Case 2
                rintColIndexStart = 6
                rintColIndexEnd = 10
            Case 3
                rintColIndexStart = 11
                rintColIndexEnd = 15
            Case 4
                rintColIndexStart = 16
                rintColIndexEnd = 20
            Case 5
                rintColIndexStart = 21
                rintColIndexEnd = 25
            Case 6
                ' Month 6 is one of the six-index months, 26 to 31 inclusive, so month 7 starts at
                ' 32.
                rintColIndexStart = 26
                rintColIndexEnd = 31
            Case 7
                rintColIndexStart = 32
                rintColIndexEnd = 36
            Case 8
                rintColIndexStart = 37
                rintColIndexEnd = 41
            Case 9
                rintColIndexStart = 42
                rintColIndexEnd = 47
            Case 10
                rintColIndexStart = 48
                rintColIndexEnd = 52
            Case 11
                rintColIndexStart = 53
                rintColIndexEnd = 58
            Case 12
                rintColIndexStart = 59
                rintColIndexEnd = 64
        End Select

PROC_EXIT:
        Exit Function

ReturnCollectionIndexForTaxMonth_Error:

        With Err
            If UCase(.Source) = UCase("NORSAVEL") Then .Source = "modReports.ReturnCollectionIndexForTaxMonth"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
    ''' <summary>
    ''' Converts a collection index, passed as its decimal text, into a tax week number, using the
    ''' same 1 to 64 index range as ReturnCollectionIndexForTaxMonth. Some adjacent indexes share a
    ''' week, so the mapping is not one-to-one: "5" and "6" both give 5, and "57", "58" and "59" all
    ''' give 48. Text outside "1" to "64", including padded forms such as "01", matches no case and
    ''' returns 0.
    ''' </summary>
    Public Function ReturnTaxWeekFromIndex(ByVal vstrCollectionIndex As String) As Integer
        Dim lblnResult As Boolean = True
        On Error GoTo ReturnTaxWeekFromIndex_Error
        Dim lblnLeapYear As Boolean
        Dim lintYear As Integer
        lblnResult = True
        ' Looks up frmMDI among the open forms. If it is not open, the With target is Nothing and
        ' the first member access raises an error, which the handler raises again.
        With CType(System.Windows.Forms.Application.OpenForms.Item("frmMDI"), frmMDI)
            ' The year is taken from the last four characters of the tax year box's text.
            lintYear = Right(FormatString("01/01/" & Right(.cboTaxYear.Text, 4), "dd/MM/yyyy"), 4)
            lblnLeapYear = IsLeapYear(lintYear)
            Select Case vstrCollectionIndex
                Case "1"
                    ReturnTaxWeekFromIndex = 1
                Case "2"
                    ReturnTaxWeekFromIndex = 2
                Case "3"
                    ReturnTaxWeekFromIndex = 3
                Case "4"
                    ReturnTaxWeekFromIndex = 4
                Case "5"
                    ReturnTaxWeekFromIndex = 5
                Case "6"
                    ReturnTaxWeekFromIndex = 5
                Case "7"
                    ReturnTaxWeekFromIndex = 6
                Case "8"
                    ReturnTaxWeekFromIndex = 7
                Case "9"
                    ReturnTaxWeekFromIndex = 8
                Case "10"
                    ReturnTaxWeekFromIndex = 9
                Case "11"
                    ReturnTaxWeekFromIndex = 9
                Case "12"
                    ReturnTaxWeekFromIndex = 10
                Case "13"
                    ReturnTaxWeekFromIndex = 11
                Case "14"
                    ReturnTaxWeekFromIndex = 12
                Case "15"
                    ReturnTaxWeekFromIndex = 13
                Case "16"
                    ReturnTaxWeekFromIndex = 14
                Case "17"
                    ReturnTaxWeekFromIndex = 15
                Case "18"
                    ReturnTaxWeekFromIndex = 16
                Case "19"
                    ReturnTaxWeekFromIndex = 17
                Case "20"
                    ReturnTaxWeekFromIndex = 18
                Case "21"
                    ReturnTaxWeekFromIndex = 18
                Case "22"
                    ReturnTaxWeekFromIndex = 19
                Case "23"
                    ReturnTaxWeekFromIndex = 20
                Case "24"
                    ReturnTaxWeekFromIndex = 21
                Case "25"
                    ReturnTaxWeekFromIndex = 22
                Case "26"
                    ReturnTaxWeekFromIndex = 22
                Case "27"
                    ReturnTaxWeekFromIndex = 23
                Case "28"
                    ReturnTaxWeekFromIndex = 24
                Case "29"
                    ReturnTaxWeekFromIndex = 25
                Case "30"
                    ReturnTaxWeekFromIndex = 26
                Case "31"
                    ReturnTaxWeekFromIndex = 27
                Case "32"
                    ReturnTaxWeekFromIndex = 27
                Case "33"
                    ReturnTaxWeekFromIndex = 28
                Case "34"
                    ReturnTaxWeekFromIndex = 29
                Case "35"
                    ReturnTaxWeekFromIndex = 30
                Case "36"
                    ReturnTaxWeekFromIndex = 31
                Case "37"
                    ReturnTaxWeekFromIndex = 31
                Case "38"
                    ReturnTaxWeekFromIndex = 32
                Case "39"
                    ReturnTaxWeekFromIndex = 33
                Case "40"
                    ReturnTaxWeekFromIndex = 34
                Case "41"
                    ReturnTaxWeekFromIndex = 35
                Case "42"
                    ReturnTaxWeekFromIndex = 35
                Case "43"
                    ReturnTaxWeekFromIndex = 36
                Case "44"
                    ReturnTaxWeekFromIndex = 37
                Case "45"
                    ReturnTaxWeekFromIndex = 38
                Case "46"
                    ReturnTaxWeekFromIndex = 39
                Case "47"
                    ReturnTaxWeekFromIndex = 40
                Case "48"
                    ReturnTaxWeekFromIndex = 40
                Case "49"
                    ReturnTaxWeekFromIndex = 41
                Case "50"
                    ReturnTaxWeekFromIndex = 42
                Case "51"
                    ReturnTaxWeekFromIndex = 43
                Case "52"
                    ReturnTaxWeekFromIndex = 44
                Case "53"
                    ReturnTaxWeekFromIndex = 44
                Case "54"
                    ReturnTaxWeekFromIndex = 45
                Case "55"
                    ReturnTaxWeekFromIndex = 46
                Case "56"
                    ReturnTaxWeekFromIndex = 47
                Case "57"
                    ReturnTaxWeekFromIndex = 48
                Case "58"
                    ReturnTaxWeekFromIndex = 48
                Case "59"
                    ReturnTaxWeekFromIndex = 48
                Case "60"
                    ReturnTaxWeekFromIndex = 49
                Case "61"
                    ReturnTaxWeekFromIndex = 50
                Case "62"
                    ReturnTaxWeekFromIndex = 51
                Case "63"
                    ReturnTaxWeekFromIndex = 52
                Case "64"
                    ReturnTaxWeekFromIndex = 52
            End Select
        End With
PROC_EXIT:
        Exit Function

ReturnTaxWeekFromIndex_Error:

        With Err
            If UCase(.Source) = UCase("NORSAVEL") Then .Source = "modReports.ReturnTaxWeekFromIndex"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Recalculates the AE category of each matching employee from the qualifying earnings on that
    ''' employee's latest pay record, shows the progress in a window, and then may set and save the
    ''' company's staging assessment flag. The result is True only when that company save runs and
    ''' succeeds. Every other normal path returns the False set at the start, even when every
    ''' employee was processed.
    ''' </summary>
    Public Function PopulateCompanyAECategory(ByVal vlngPKCompany As Integer, ByVal vdtmPayDate As Date, ByVal vlngPKDepartment As Long, ByVal vlngPKDivision As Long, ByVal vlngPKLocation As Long) As Boolean
        Dim objPAYE As New BELDAVO.PAYEX
        Dim lstrSQLString As String
        Dim AEdblQualifyingEarnings As Double

        Dim lrstPay As ADODB.Recordset
        Dim lblnres As Boolean

        Dim llngPayID As Long = 0
        Dim llngTmp As Long = 0
        PopulateCompanyAECategory = False
        Dim objfrmProgress As frmProgress

        AEdblQualifyingEarnings = 0
        ' The form is created before the query because the exit block hides and closes it without
        ' checking, even when the query selects nothing.
        objfrmProgress = New frmProgress()
        On Error GoTo PopulateCompanyAECategory_Error

        ' The inner query finds, for each employee that passes the filters, the highest lngPKPay
        ' among pay rows whose lngPayStatus is not 4. The outer query then reads that one row's
        ' qualifying earnings and employee key, so it returns one row per employee.
        lstrSQLString = " select  tblPay.dblQualifyingEarnings , tblPay.lngFKEmployee from tblPay where tblPay.lngPKPay IN (select MAX(lngPKpay) as lngPKPAY FROM            tblEmployee INNER JOIN   tblPay ON tblEmployee.lngPKEmployee = tblPay.lngFKEmployee "
        lstrSQLString = lstrSQLString & " WHERE tblpay.lngPaystatus <> 4 and tblEmployee.lngFKCompany = " & vlngPKCompany
        ' A filter value of 0 or less means that column is not filtered. Each value is written
        ' straight into the SQL text as a number.
        If vlngPKDepartment > 0 Then lstrSQLString = lstrSQLString & " and tblEmployee.lngFKDepartment = " & vlngPKDepartment
        If vlngPKDivision > 0 Then lstrSQLString = lstrSQLString & " and tblEmployee.lngFKDivision = " & vlngPKDivision
        If vlngPKLocation > 0 Then lstrSQLString = lstrSQLString & " and tblEmployee.lngFKLocation = " & vlngPKLocation

        ' Closes the IN subquery. Grouping by employee is what makes MAX give one pay key per
        ' employee.
        lstrSQLString = lstrSQLString & " Group by lngPKemployee) "
        lrstPay = New ADODB.Recordset
        objPAYE.PIN = "YOUR-PAYE-PIN"
        ' The PAYEX object is set up once, with the tax year from the first four characters of
        ' cboTaxYear ("2023/2024" gives 2023), and is then shared by every employee's call below.
        objPAYE.TaxYear = CShort(Left(frmMDI.cboTaxYear.Text, 4))
        objPAYE.Pension()
        If gobjVELRERIX.TorteTecSelectRecordset(lstrSQLString, lrstPay, 1) Then

            'display the progress dialog

            objfrmProgress = New frmProgress
            With objfrmProgress
                .Show()
                .Text = "Populating Employee AE Category"
                .lblInfo.Text = "Populating ..."
                .prgProgress.Minimum = 0
                ' Value is set to 1 just below, and a ProgressBar rejects a Value above Maximum,
                ' so an empty result still needs a Maximum of 1.
                If lrstPay.RecordCount = 0 Then
                    .prgProgress.Maximum = 1
                Else
                    .prgProgress.Maximum = lrstPay.RecordCount
                End If
                .prgProgress.Value = 1
            End With

            ' BOF and EOF are both true only for an empty recordset, so the loop is skipped when
            ' no employee matched.
            If Not (lrstPay.BOF And lrstPay.EOF) Then

                lrstPay.MoveFirst()

                Do Until lrstPay.EOF

                    ' When no latest pay date is found, vdtmPayDate is set to the tax year start.
                    ' Because the same variable serves every row, the next employee's lookup and
                    ' call then receive that value unless the lookup replaces it.
                    If Not gobjVELRERIX.TorteTecSelectLatestPayDateForEmployee(lrstPay.Fields("lngFKEmployee").Value, vdtmPayDate, llngPayID) Then
                        vdtmPayDate = GalneRen.Payroll.clsConstTaxYear.clsDates.dtmTaxYearStart
                    End If
                    ' Each employee is worked out with the shared PAYEX object and that employee's
                    ' qualifying earnings. lblnres is not checked here, so the loop continues
                    ' whatever one employee's outcome is.
                    PopulateEmployeeAECategory(lrstPay.Fields("lngFKEmployee").Value, vdtmPayDate, objPAYE, lrstPay.Fields("dblQualifyingEarnings").Value, lblnres, False, 0, False)

                    lrstPay.MoveNext()
                    ' The counter goes up after MoveNext, so after the last of N rows it equals N,
                    ' which is the Maximum set above.
                    llngTmp = llngTmp + 1
                    objfrmProgress.prgProgress.Value = llngTmp
                    objfrmProgress.lblInfo.Text = "Populating employee " & llngTmp & " of " & lrstPay.RecordCount
                    ' Lets the progress window repaint between employees. Other queued UI events
                    ' also run at this point.
                    System.Windows.Forms.Application.DoEvents()
                Loop
            End If
        End If

PopulateCompanyAECategory_Exit:
        ' The normal path closes the progress window here. The error path closes it in its handler.
        objfrmProgress.Hide()
        objfrmProgress.Close()
        objfrmProgress = Nothing
        'UPGRADE_NOTE: Object lrstPay may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        If Not lrstPay Is Nothing Then
            ' Only an open recordset is closed, because ADO raises an error when Close is called
            ' on one that is already closed.
            If lrstPay.State <> ADODB.ObjectStateEnum.adStateClosed Then lrstPay.Close()
        End If
        lrstPay = Nothing
        'UPGRADE_NOTE: Object objPAYE may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        objPAYE = Nothing

        'Update the Company Staging Assessment run flag so that
        'the staging assesment diary event is not produced again

        If (gobjGlobalData.CurrentCompany.DutyStart <> #1/1/1800#) _
        And (gobjGlobalData.CurrentCompany.StagingAssesmentRun = False) Then
            ' The date 1/1/1800 marks a company with no duty start date. The flag is set only when
            ' today's date, compared through CDate2Julian, is strictly later than the duty start,
            ' so on the duty start day itself nothing changes.
            If (CDate2Julian(Now) > CDate2Julian(gobjGlobalData.CurrentCompany.DutyStart)) Then

                gobjGlobalData.CurrentCompany.StagingAssesmentRun = True
                PopulateCompanyAECategory = gobjVELRERIX.TorteTecUpdateEntity("Company", gobjGlobalData.CurrentCompany)
            End If
        End If
        ' Leaves here so that the normal path does not fall into the error handler.
        Exit Function
PopulateCompanyAECategory_Error:

        ' An error raised after the exit block, such as from the company update, arrives with the
        ' form already cleared, so it is checked for Nothing first.
        If Not objfrmProgress Is Nothing Then
            objfrmProgress.Hide()
            objfrmProgress.Close()
            objfrmProgress = Nothing
        End If
        With Err
            If UCase(.Source) = UCase("NORSAVEL") Then .Source = "modReports.PopulateCompanyAECategory"
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
End Module
