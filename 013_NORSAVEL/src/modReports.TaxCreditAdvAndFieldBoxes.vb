' Supplies report titles and pay selection values, builds and totals tax credit advance figures,
' and resizes and repositions Crystal Reports field and text objects for small fonts.
' PopulateTaxCreditAdvArray fills mdblTaxCreditAdv from the company's EOYTotal records by month,
' and SetTextTaxCrPayAdv then sums the slots for the selected tax periods, so the populate call
' must come first. GetSSPRecovered and GetTotalTax read the period totals held in
' mvarPeriodTotals. Each procedure uses the same handler, which tags the error with the procedure
' name and raises it again to the caller. Option Strict Off allows the late-bound Kind checks and
' element indexing used throughout.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Imports CrystalDecisions.CrystalReports.Engine
Imports Microsoft.Office.Interop
Imports Microsoft.Reporting.WinForms

Partial Module modReports

    ' MODULE:           modReports
    '
    ' Description:      Module containing all the reports function and procedures
    '
    ' Modification history:
    '
    ' Date      Reason
    ' 07/12/99  Original
    '
    ' ************************************************************************************************
    ' MODULE LEVEL VARIABLES AND CONSTANTS
    ' ************************************************************************************************
    ''' <summary>
    ''' Indexed 1 to 12 by the getters. Each slot is itself indexable, with element 1 holding tax
    ''' and element 5 holding SSP recovered.
    ''' </summary>
    Private mvarPeriodTotals As Object() 'Contains totals for report over specified pay periods.

    ''' <summary>
    ''' Maps a numeric report id to its display title through a single Select Case and writes the
    ''' title into the ByRef argument; the caller reads rstrReportName rather than the return value.
    ''' </summary>
    Public Function GetReportName(ByVal vlngReportId As Integer, ByRef rstrReportName As String) As Boolean

        ' PROCEDURE:    GetReportName
        '
        ' Description:  Fills the passed report name variable
        '               with the specified report name
        '
        ' Arguments:    vlngReportId - reference to the report required
        '               rstrReportName - variable to be filled with report name wanted
        '

        On Error GoTo ErrLabel

        ' Set before the lookup, so the function returns True even when no case matches; in that
        ' case rstrReportName keeps whatever the caller passed in.
        GetReportName = True

        ' The ids are not contiguous (for example 9, 18, 19 and 30 have no case), and some titles
        ' repeat under different ids, so a title cannot be turned back into a unique id.
        Select Case vlngReportId
            Case 1
                rstrReportName = "Company Details"
            Case 2
                rstrReportName = "Division List"
            Case 3
                rstrReportName = "Locations List"
            Case 4
                rstrReportName = "Departments List"
            Case 5
                rstrReportName = "Payments and Deductions List  "
            Case 6
                rstrReportName = "New Employee Form"
            Case 7
                rstrReportName = "Employee Record Card"
            Case 8
                rstrReportName = "Employee Status"
            Case 10
                rstrReportName = "P11 NI Deduction Sheet"
            Case 11
                rstrReportName = "P11 Tax Deduction Sheet"
            Case 12
                rstrReportName = "P11 Summary Sheet"
            Case 13
                rstrReportName = "Calculation Audit Report"
            Case 14
                rstrReportName = "Tax Credits Report"
            Case 15
                ' Id 15 is the only title that depends on company data: the current company's
                ' EmployeePayAdvice flag chooses between the pay advice title and the payslip
                ' title.
                If (gobjGlobalData.CurrentCompany.EmployeePayAdvice) Then
                    rstrReportName = "Employee Pay Advice"
                Else
                    rstrReportName = "Payslips QC01"
                End If
            Case 16
                rstrReportName = "Payroll Labels"
            Case 17
                rstrReportName = "Cash Receipt List"
            ' Id 82 sits between 17 and 20 here; Select Case matches on value, so its position in
            ' the list has no effect on the result.
            Case 82
                rstrReportName = "HMRC Remittance"
            Case 20
                rstrReportName = "Cheque List"
            Case 21
                rstrReportName = "Bank Giros"
            Case 22
                rstrReportName = "Bank Giro List"
            Case 23
                rstrReportName = "Autopay Submission"
            Case 24
                rstrReportName = "Bacs File Listing"
            Case 25
                rstrReportName = "Bobs List"
            Case 26
                rstrReportName = "Coin Analysis"
            Case 27
                rstrReportName = "Payroll Summary"
            Case 28
                rstrReportName = "Payments and Deductions Analysis"
            Case 29
                rstrReportName = "GL Report"
            Case 31
                rstrReportName = "P14 P60s"
            Case 32
                rstrReportName = "Summary of Payments"
            Case 33
                rstrReportName = "P45"
            Case 34
                rstrReportName = "Payroll Status"
            Case 35
                rstrReportName = "Security Payslip (Dot Matrix) QC33"
            Case 36
                rstrReportName = "Faxpay List"
            Case 37
                rstrReportName = "Telepay List"
            Case 38
                rstrReportName = "Address Payslips QC11"
            Case 39
                rstrReportName = "Pressure Seal Payslip"
            Case 40
                rstrReportName = "Pensions Scheme Type"
            Case 41
                rstrReportName = "P45 Calculation Audit Report"
            Case 43
                rstrReportName = "Rates"
            Case 44
                rstrReportName = "Pay Rates"
            Case 45
                rstrReportName = "Payflow"
            Case 46
                rstrReportName = "Detailed Dec Balance"
            Case 47
                rstrReportName = "Dec Balance Summary"
            Case 48
                rstrReportName = "User Privileges"
            Case 49
                rstrReportName = "Payment Summary"
            Case 50
                rstrReportName = "Anomalies"
            Case 51
                rstrReportName = "Holiday"
            Case 54
                rstrReportName = "Payslip"
            Case 55
                rstrReportName = "Tax Code Uplift Audit Report"
            Case 57
                rstrReportName = "Detailed AEO"
            Case 58
                rstrReportName = "AEO Summary"
            Case 59
                rstrReportName = "Audit Trail"
            Case 62
                rstrReportName = "Import Anomaly"
            Case 63
                rstrReportName = "Batch Summary"
            Case 60
                rstrReportName = "Pension  Details"
            Case 61
                rstrReportName = "Pension  Summary YTD"

            Case 64
                rstrReportName = "Payslip Summary"

            Case 65
                rstrReportName = "Reconciliation Report"

            Case 66
                rstrReportName = "GL Export"
            Case 67
                rstrReportName = "Automated Payment List"
            Case 68
                rstrReportName = "AutoPay List"

            Case 69
                rstrReportName = "Employee List"

            Case 70
                rstrReportName = "BACS Authorisation"
            Case 71
                rstrReportName = "Holiday Credits"
            Case 72
                rstrReportName = "Average Hours"
            Case 73
                rstrReportName = "Department Allocation by Employee"
            Case 74
                rstrReportName = "Employee Costing Detail"
            Case 75
                rstrReportName = "Employee Costing Summary"
            Case 76
                rstrReportName = "Employee Notes Report"
            ' Id 77 returns the same title as id 16, just as 78 repeats 32 and 121 repeats 59.
            Case 77
                rstrReportName = "Payroll Labels"
            Case 78
                rstrReportName = "Summary of Payments"
            Case 79
                rstrReportName = "Employee Absence By Date"
            Case 80
                rstrReportName = "Tax NI Year to Date"
            Case 81
                rstrReportName = "Statutory Year to Date"
            Case 83
                rstrReportName = "Pressure Seal Payslip OPHZ"
            Case 84
                rstrReportName = "Employee Absence By Type"
            Case 85
                rstrReportName = "Absence By Pay Period"
            Case 86
                rstrReportName = "Pension Summary"
            Case 87
                rstrReportName = "Company Totals"
            Case 88
                rstrReportName = "Detailed Holiday Credits"
            Case 89
                rstrReportName = "EOY Validation"
            Case 90
                rstrReportName = "Employee Address List"
            Case 91
                rstrReportName = "P60"
            Case 92
                rstrReportName = "Sage Style Security (Dot Matrix) SE33"
            Case 93
                rstrReportName = "Sage Style Address (Dot Matrix) SE37"
            Case 94
                rstrReportName = "Department Cost Report"
            Case 95
                rstrReportName = "P45 Tax NI Year to Date"
            Case 96
                rstrReportName = "Employee Details List"
            Case 97
                rstrReportName = "Holiday Credit Summary"
            Case 98
                rstrReportName = "Tax Credit Details"
            Case 99
                rstrReportName = "New Employees"
            Case 100
                rstrReportName = "Pay History"
            Case 101
                rstrReportName = "Tax YTD"
            Case 102
                rstrReportName = "NI YTD"
            Case 103
                rstrReportName = "Pension YTD"
            Case 104
                rstrReportName = "Tax Credits and Student Loan YTD"
            Case 105
                rstrReportName = "Payments List"
            Case 106
                rstrReportName = "Company List"

            Case 107
                rstrReportName = "Master Mailer"
            Case 110
                rstrReportName = "EOY Status"
            Case 111
                rstrReportName = "P38A Details"
            Case 112
                rstrReportName = "P38A Status"
            Case 113
                rstrReportName = "Employee Email"
            Case 114
                rstrReportName = "Multi Period Payslip"
            Case 115
                rstrReportName = "P45 Part 1 Status Report"
            Case 116
                rstrReportName = "P45 Part 3 Status Report"
            Case 117
                rstrReportName = "P46 Status Report"
            Case 118
                rstrReportName = "User Defined Labels"
            Case 119
                rstrReportName = "WNU Status Report"
            Case 120
                rstrReportName = "Custom Monthly Payslip"
            Case 121
                rstrReportName = "Audit Trail"
            Case 122
                rstrReportName = "P60 Pressure Seal"
            Case 123
                rstrReportName = "Self Seal Payslip Mailer QC21"
            Case 124
                rstrReportName = "P38A Declaration"
            Case 125
                rstrReportName = "FBI Response Messages"
            Case 127
                rstrReportName = "CIS Monthly Return"
            Case 128
                rstrReportName = "Subcontractor Details"
            Case 129
                rstrReportName = "CIS Monthly Return Status Report"
            Case 130
                rstrReportName = "CIS Verification Status Report"
            Case 131
                rstrReportName = "Job Costing"
            Case 132
                rstrReportName = "CIS Monthly Return"
            Case 133
                rstrReportName = "CIS Deduction Statements"
            Case 134
                rstrReportName = "Pressure Seal 12X377SZ"
            Case 135
                rstrReportName = "Payslip Cheque"
            Case 136
                rstrReportName = "Retention"
            Case 137
                rstrReportName = "Retention Summary"
            Case 138
                rstrReportName = "Retention Detail"
            Case 139
                rstrReportName = "Umbrella Payslip"
            Case 140
                rstrReportName = "Tax Code Exception"
            Case 141
                rstrReportName = "Salary Exception"
            Case 142
                rstrReportName = "NI Code Exception"
            Case 143
                rstrReportName = "Pay Exception"
            Case 144
                rstrReportName = "Funding, Deductions and Payments"
            Case 145
                rstrReportName = "P46"
            Case 146
                rstrReportName = "Company List"
            Case 147
                rstrReportName = "GL Code"
            Case 149
                rstrReportName = "Payslip CL 95"
            Case 150
                rstrReportName = "New Employees Record Card"
            Case 151
                rstrReportName = "Leaver Employees Record Card"
            Case 152
                rstrReportName = "Message Receipt Anomaly by Company"
            Case 153
                rstrReportName = "Message Receipt Anomaly by Employee"
            Case 154
                rstrReportName = "Message Receipt P6"
            Case 155
                rstrReportName = "Message Receipt P9"
            Case 156
                rstrReportName = "Message Receipt Student Loan 1"
            Case 157
                rstrReportName = "Message Receipt Student Loan 2"
            Case 158
                rstrReportName = "Message Receipt Notifications"
            Case 159
                rstrReportName = "Cypher Seal Payslip"
            Case 160
                rstrReportName = "Payslips Not Emailed"
            Case 161
                rstrReportName = "P60 Hand Seal (PS60)"
            Case 162
                rstrReportName = "P60 Pressure Seal (PS66)"
            Case 163
                rstrReportName = "P45 Plain Paper"
            Case 164
                rstrReportName = "P46 Ex-Pat"
            Case 165
                rstrReportName = "P46 Ex-Pat Status"

            Case 166
                rstrReportName = "NI DOB Exception"
            Case 167
                rstrReportName = "10 x 6 Fanfold"
            Case 168
                rstrReportName = "Start Document not Received"
            Case 169
                rstrReportName = "P46 Pension Status"
            Case 170
                rstrReportName = "Employer Liability"
            Case 171
                rstrReportName = "Machine Seal Payslip Mailer QC99"
            Case 172
                rstrReportName = "Electronic P60"
            Case 173
                rstrReportName = "PDV Changes"
            Case 174
                rstrReportName = "Employer copy of EOY details filed online"
            ' Ids 175, 176 and 177 return the same titles as 93, 92 and 35.
            Case 175
                rstrReportName = "Sage Style Address (Dot Matrix) SE37"
            Case 176
                rstrReportName = "Sage Style Security (Dot Matrix) SE33"
            Case 177
                rstrReportName = "Security Payslip (Dot Matrix) QC33"
            Case 190
                rstrReportName = "HMRC Payments Export"
            Case 209
                rstrReportName = "Auto Enrolment Pay Period Activity"
            Case 218
                rstrReportName = "Pay Spreadsheet"
        End Select

        ' Leaves before the handler label so that the normal path never runs the re-raise code
        ' below.
        Exit Function
ErrLabel:
        ' Only errors whose source is this assembly are renamed to the procedure, so an error
        ' raised inside a library keeps its own source; Err.Raise then passes the error up, which
        ' means failures reach the caller as errors, not as a False result.
        If Err.Source = My.Application.Info.AssemblyName Then
            Err.Source = "modReports.GetReportName"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Reads the current pay selection rather than asking the user; both values come straight from
    ''' the global data object.
    ''' </summary>
    Public Function GetAnomalyPayPeriod(ByRef rstrPayPeriod As String, ByRef rstrPayFrequency As String) As Boolean

        ' PROCEDURE:    GetAnomalyPayPeriod
        '
        ' Description:  Fills the passed pay period and pay frequency variables
        '               with the selected pay period frequency and pay period.
        '
        ' Arguments:    rstrPayPeriod - string to be filled with selected pay period
        '               rstrPayFrequency - string to be filled with selected pay frequency
        '
        ' Returns:      True if successful
        '

        On Error GoTo ErrLabel

        ' PaySelectionTaxWm supplies the period and PaySelectionPayFrequency the frequency, both
        ' converted to strings by the ByRef assignment.
        With gobjGlobalData
            rstrPayPeriod = .PaySelectionTaxWm
            rstrPayFrequency = .PaySelectionPayFrequency
        End With

        ' True is reached only when both reads succeed; any failure jumps to the handler and is
        ' raised again instead.
        GetAnomalyPayPeriod = True
        Exit Function
ErrLabel:
        If Err.Source = My.Application.Info.AssemblyName Then
            Err.Source = "modReports.GetAnomalyPayPeriod"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Fills mdblTaxCreditAdv with one funding total per month for the current company;
    ''' SetTextTaxCrPayAdv depends on this having run first.
    ''' </summary>
    Private Function PopulateTaxCreditAdvArray() As Boolean

        ' PROCEDURE:    PopulateTaxCreditAdvArray
        '
        ' Description:  Populates the array holding tax credit advances data
        '
        ' Arguments:    None
        '
        ' Returns:      None
        '
        ' Calls:        sglAdvance - List object to temporarily hold EOY totals records from the database

        On Error GoTo ErrLabel

        ' The collection object that TorteTecSelectEntityByFK fills with the matching EOYTotal
        ' records.
        Dim sglAdvance As New VELRERIX.clsEoytotals
        Dim objAdvance As VELRERIX.clsEOYTotal
        Dim lngCurrentCompany As Integer
        Dim objEoytotal As VELRERIX.clsEOYTotal

        'Getting the totals for the current period using the AP/AR pointer.
        With gobjGlobalData.CurrentCompany

            ' The company's primary key is the foreign key used to select its EOYTotal records.
            lngCurrentCompany = .PKCompany

        End With

        ' When the selection returns False, the loop is skipped and mdblTaxCreditAdv keeps its
        ' earlier contents.
        If gobjVELRERIX.TorteTecSelectEntityByFK("EOYTotal", "Company", CInt(lngCurrentCompany), sglAdvance, "") Then

            For Each objAdvance In sglAdvance.CollectionObj

                ' Copies each item into a typed variable so that its funding and month members can
                ' be read.
                objEoytotal = objAdvance

                ' Tax credit, tax and statutory pay funding are added, passed through FormatString
                ' with the currency format, and stored at the record's MonthNumber; if two records
                ' share a month, the later one overwrites the earlier. For example, funding of
                ' 100, 50 and 25 in month 3 puts 175 into slot 3.
                mdblTaxCreditAdv(objEoytotal.MonthNumber) = FormatString(objEoytotal.TaxCreditFunding + objEoytotal.TaxFunding + objEoytotal.SAPSMPSPPSSPFunding, mstr_CURRENCY_FORMAT)

            Next

        End If

        ' Normal exit; errors from the lookup or from an out-of-range MonthNumber go to the
        ' handler and are raised again.
        Exit Function
ErrLabel:
        If Err.Source = My.Application.Info.AssemblyName Then
            Err.Source = "modReports.PopulateTaxCreditAdvArray"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Returns the advance total for the tax periods chosen in gobjReportValues by adding the
    ''' monthly slots that PopulateTaxCreditAdvArray filled.
    ''' </summary>
    Private Function SetTextTaxCrPayAdv() As Double

        ' PROCEDURE:    SetTextTaxCrPayAdv
        '
        ' Description:  Sets the tax credit advance total for the require pay periods
        '
        ' Arguments:    None
        '
        ' Returns:      Tax credit advance total for the pay periods
        '

        Dim I As Integer

        On Error GoTo ErrLabel

        ' The range includes both ends; if TaxPeriodStart is greater than TaxPeriodEnd, the loop
        ' does not run and the result stays 0.
        For I = gobjReportValues.TaxPeriodStart To gobjReportValues.TaxPeriodEnd
            ' The function name serves as the running total and starts at 0; for example, a start
            ' of 3 and an end of 5 returns slot 3 plus slot 4 plus slot 5.
            SetTextTaxCrPayAdv = SetTextTaxCrPayAdv + mdblTaxCreditAdv(I)
        Next

        Exit Function
ErrLabel:
        If Err.Source = My.Application.Info.AssemblyName Then
            Err.Source = "modReports.SetTextTaxCrPayAdv"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function


    ''' <summary>
    ''' Applies a font size and a matching box height to every field and text object in the
    ''' collection, but only for 6 or 8 point requests; other object kinds are left alone.
    ''' </summary>
    Public Function SetFieldBoxSize(ByVal vlngFontSize As Integer, ByVal vcraReportObj As ReportObjects, ByVal blnHeading As Boolean) As Boolean

        ' PROCEDURE:    SetFieldBoxSize(ByVal vlngFontSize As Integer, ByVal vcraReportObj As ReportObjects)
        '
        ' Description:  Dimensions all field boces depending on the font size requested.
        '
        ' Arguments:    vlngFontSize - size of font to be used
        '               vcraReportObj - collection of objects
        '               blnHeading - heading flag
        '
        ' Returns:      True if successful, false otherwise
        '
        ' ********************************************************************************

        Dim fldSection As FieldObject
        Dim txtSection As TextObject
        Dim vfntFont As Font
        Dim objSectionObj As Object


        On Error GoTo ErrLabel

        ' Any other requested size returns True without changing anything, so a caller cannot tell
        ' a skipped call from a completed one.
        If (vlngFontSize = 6 Or vlngFontSize = 8) Then

            ' The heading flag is checked after the size test, so a heading raises only a 6 or 8
            ' point request to 10 point.
            If blnHeading Then vlngFontSize = 10

            For Each objSectionObj In vcraReportObj

                ' Kind is read late-bound from the Object loop variable; this is why field and
                ' text objects are told apart before the cast.
                If objSectionObj.Kind = CrystalDecisions.Shared.ReportObjectKind.FieldObject Then
                    fldSection = objSectionObj
                    ' A new Font built from the existing face name and the chosen size only, so
                    ' the typeface is kept at the new size.
                    vfntFont = New System.Drawing.Font(fldSection.Font.Name, CShort(vlngFontSize))

                    ' Each size has a fixed height so that the box fits the text: 6 point gets
                    ' 125, 8 point gets 175 and 10 point gets 230, in report units.
                    If vlngFontSize = 6 Then
                        fldSection.Height = 125
                    ElseIf vlngFontSize = 8 Then
                        fldSection.Height = 175
                    ElseIf vlngFontSize = 10 Then
                        fldSection.Height = 230
                    End If

                    ' The font is applied after the height is set; this also happens when no
                    ' height branch matched, although the entry check allows only 6, 8 or 10 here.
                    Call fldSection.ApplyFont(vfntFont)

                ElseIf objSectionObj.Kind = CrystalDecisions.Shared.ReportObjectKind.TextObject Then
                    ' Text objects get the same size and height rule as field objects.
                    txtSection = objSectionObj
                    vfntFont = New System.Drawing.Font(txtSection.Font.Name, CShort(vlngFontSize))
                    If vlngFontSize = 6 Then
                        txtSection.Height = 125
                    ElseIf vlngFontSize = 8 Then
                        txtSection.Height = 175
                    ElseIf vlngFontSize = 10 Then
                        txtSection.Height = 230
                    End If

                    Call txtSection.ApplyFont(vfntFont)
                End If
            Next
        End If

        ' Reached after every object has been processed, or straight away when the size was not 6
        ' or 8.
        SetFieldBoxSize = True
        Exit Function
ErrLabel:
        If Err.Source = My.Application.Info.AssemblyName Then
            Err.Source = "modReports.SetFieldBoxSize"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Stacks field and text objects into up to six rows, using the "r1" to "r6" suffix at the end
    ''' of each object's name, and adds extra spacing when a heading is present.
    ''' </summary>
    Public Function SetFieldBoxTop(ByVal vcraReportObj As ReportObjects, ByVal vblnHeading As Boolean) As Boolean

        ' PROCEDURE:    SetFieldBoxTop(ByRef vcraReportObj As ReportObjects)
        '
        ' Description:  Sets the top of all boxes depending on the font size requested.
        '
        ' Arguments:    vcraReportObj - collection of objects
        '               vblnHeading - flags whether there is a heading on the report
        '
        ' Returns:      True if successful, false otherwise
        '
        ' ********************************************************************************

        Dim fldSection As FieldObject
        Dim txtSection As TextObject
        Dim lngMultiplierTop As Integer
        Dim objSectionObj As Object


        On Error GoTo ErrLabel

        ' The added 105 is chosen so that 125 + 105 = 230, the height SetFieldBoxSize gives 10
        ' point heading boxes; without a heading the 125 step equals the 6 point box height, so
        ' the rows stack without gaps.
        If vblnHeading Then
            lngMultiplierTop = 105
        Else
            lngMultiplierTop = 0
        End If

        ' The font size is read from gobjReportValues, not passed in, so it must match the size
        ' used for SetFieldBoxSize; any size other than 6 leaves all tops unchanged.
        If gobjReportValues.FontSize = 6 Then

            For Each objSectionObj In vcraReportObj

                If objSectionObj.Kind = CrystalDecisions.Shared.ReportObjectKind.FieldObject Then
                    fldSection = objSectionObj
                    ' Row n gets a top of (n − 1) × (125 + multiplier); objects whose names lack a
                    ' row suffix, or end in something like "r7", are placed at the top.
                    If Right(fldSection.Name, 2) = "r1" Then
                        fldSection.Top = 0
                    ElseIf Right(fldSection.Name, 2) = "r2" Then
                        ' Example: row 2 with a heading gets 125 + 105 = 230, and without a
                        ' heading it gets 125.
                        fldSection.Top = 125 + lngMultiplierTop
                    ElseIf Right(fldSection.Name, 2) = "r3" Then
                        ' Example: row 3 with a heading gets 250 + 210 = 460, which is twice the
                        ' 230 row step.
                        fldSection.Top = 250 + (lngMultiplierTop * 2)
                    ElseIf Right(fldSection.Name, 2) = "r4" Then
                        fldSection.Top = 375 + (lngMultiplierTop * 3)
                    ElseIf Right(fldSection.Name, 2) = "r5" Then
                        fldSection.Top = 500 + (lngMultiplierTop * 4)
                    ElseIf Right(fldSection.Name, 2) = "r6" Then
                        fldSection.Top = 625 + (lngMultiplierTop * 5)
                    Else
                        ' Names without a recognised suffix go to 0 and share the first row's
                        ' position.
                        fldSection.Top = 0
                    End If
                ElseIf objSectionObj.Kind = CrystalDecisions.Shared.ReportObjectKind.TextObject Then
                    ' Text objects follow the same suffix-to-row rule as field objects.
                    txtSection = objSectionObj
                    If Right(txtSection.Name, 2) = "r1" Then
                        txtSection.Top = 0
                    ElseIf Right(txtSection.Name, 2) = "r2" Then
                        txtSection.Top = 125 + lngMultiplierTop
                    ElseIf Right(txtSection.Name, 2) = "r3" Then
                        txtSection.Top = 250 + (lngMultiplierTop * 2)
                    ElseIf Right(txtSection.Name, 2) = "r4" Then
                        txtSection.Top = 375 + (lngMultiplierTop * 3)
                    ElseIf Right(txtSection.Name, 2) = "r5" Then
                        txtSection.Top = 500 + (lngMultiplierTop * 4)
                    ElseIf Right(txtSection.Name, 2) = "r6" Then
                        txtSection.Top = 625 + (lngMultiplierTop * 5)
                    Else
                        txtSection.Top = 0
                    End If
                End If
            Next

        End If

        ' Returns True whether or not the 6 point layout was applied.
        SetFieldBoxTop = True
        Exit Function
ErrLabel:
        If Err.Source = My.Application.Info.AssemblyName Then
            Err.Source = "modReports.SetFieldBoxTop"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Adds the SSP recovered figure, element 5 of each period slot, across periods 1 to 12.
    ''' </summary>
    Public Function GetSSPRecovered() As Double

        ' PROCEDURE:    GetSSPRecovered
        '
        ' Description:  Returns the SSPRecovered value from the array containing period totals
        '
        ' Arguments:    None
        '
        ' Returns:      Determined SSP recovered amout
        '

        Dim intLoop As Integer

        On Error GoTo ErrLabel

        ' An unset array gives 0 rather than an error.
        If mvarPeriodTotals Is Nothing Then
            GetSSPRecovered = 0.0#
        Else
            ' Indexes 1 to 12 are read, so a populated array needs an upper bound of at least 12
            ' or the handler raises an out-of-range error.
            For intLoop = 1 To 12
                If Not mvarPeriodTotals(intLoop) Is Nothing Then
                    ' Empty periods are skipped; each filled slot must itself be indexable at 5,
                    ' which is resolved late-bound.
                    GetSSPRecovered = GetSSPRecovered + mvarPeriodTotals(intLoop)(5)
                End If
            Next
        End If

        ' The total goes through FormatString with the currency format and is converted back to
        ' the Double return type.
        GetSSPRecovered = FormatString(GetSSPRecovered, mstr_CURRENCY_FORMAT)

        Exit Function
ErrLabel:
        If Err.Source = My.Application.Info.AssemblyName Then
            Err.Source = "modReports.GetSSPRecovered"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    ''' <summary>
    ''' Adds the tax figure, element 1 of each period slot, across periods 1 to 12, and skips empty
    ''' slots.
    ''' </summary>
    Public Function GetTotalTax() As Double

        ' PROCEDURE:    GetTotalTax
        '
        ' Description:  Returns the total tax value from the array containing period totals
        '
        ' Arguments:    None
        '
        ' Returns:      Determined total tax amount
        '

        Dim intLoop As Integer

        On Error GoTo ErrLabel

        ' The array itself is not tested for Nothing here, so it must be assigned before this is
        ' called; otherwise the indexing fails and the error is raised again to the caller.
        For intLoop = 1 To 12
            If Not mvarPeriodTotals(intLoop) Is Nothing Then
                GetTotalTax = GetTotalTax + mvarPeriodTotals(intLoop)(1)
            End If
        Next

        ' Uses the same currency formatting as GetSSPRecovered, so both totals come back rounded
        ' the same way.
        GetTotalTax = FormatString(GetTotalTax, mstr_CURRENCY_FORMAT)

        Exit Function
ErrLabel:
        If Err.Source = My.Application.Info.AssemblyName Then
            Err.Source = "modReports.GetTotalTax"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function
End Module
