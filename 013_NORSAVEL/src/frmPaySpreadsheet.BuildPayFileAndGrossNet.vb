' Builds pay spreadsheet CSV text for one company, and a gross/net comparison of paired employee
' rows from a recordset. BuildPayFile works out a file name from lblDestination, the pay frequency
' and the tax period. It then assembles a column heading, takes employee rows from
' BuildStringForEachEmployee, and either appends them to a caller-held combined string or writes
' them to disk through PrintVPRecord. Both functions drive the prgPay progress bar and read form
' and global flags such as OneSpreadsheet and GlobalSpreadsheet, which choose the headings and
' output paths.
Option Strict Off
Option Explicit On

Imports ADODB
Imports VELRERIX
Imports GalneRen1718
Imports System.IO

Partial Friend Class frmPaySpreadsheet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True once the rows are appended or written, and False if the user declines to
    ''' overwrite or the file is in use. rstrOneSpreadsheetToPrint is carried across calls by the
    ''' caller so that several companies can share one spreadsheet.
    ''' </summary>
    Function BuildPayFile(ByVal vstrAdditions As String, ByVal vstrDeductions As String, ByVal vstrPensions As String, ByRef rcolAdditions As clsAdditionDeductions, ByRef rcolDeductions As clsAdditionDeductions, ByRef rcolPensionfunds As clsPensionFunds, ByVal vlngPKCompany As Integer, ByVal vstrCompanyName As String, ByRef rstrOneSpreadsheetToPrint As String, ByVal vblnIncludeHoursOnPaySpreadsheet As Boolean) As Boolean
        On Error GoTo ErrHandler
        prgPay.Visible = True
        Dim vstrHeading As String
        Dim vstrPrint As String
        Dim vstrDeptDivLoc As String
        Dim vstrNITitle As String
        Dim vstrPayFreq As String
        Dim vblnNIColumnOn As Boolean
        Dim vstrFileName As String
        Dim vlngPromptAnswer As Integer
        Dim vstrPath As String
        Dim vblnPrinted As Boolean
        Dim strAnnualWeeklyMonthly As String
        Dim strCOPHeadings As String
        Dim vstrPayMethod As String

        vstrNITitle = ""
        vstrPrint = ""
        strAnnualWeeklyMonthly = ""
        vstrDeptDivLoc = ""

        vstrPath = GetPathFromFileSpec(lblDestination.Text)
        vstrFileName = GetFileNameFromFileSpec(lblDestination.Text)

        ' An unrecognised frequency leaves the prefix empty, so the label is just the period; for
        ' example Monthly with period 3 to 3 gives "Monthly 3", and 1 to 3 gives "Monthly 1 - 3".
        Select Case gObjReportValues.PayFrequency
            Case "Monthly"
                strAnnualWeeklyMonthly = "Monthly "
            Case "Weekly"
                strAnnualWeeklyMonthly = "Weekly "
            Case "2-weekly"
                strAnnualWeeklyMonthly = "2Weekly "
            Case "4-weekly"
                strAnnualWeeklyMonthly = "4Weekly "
            Case "Quarterly"
                strAnnualWeeklyMonthly = "Quarterly "
            Case "Half-Yearly"
                strAnnualWeeklyMonthly = "Half-Yearly "
            Case "Annual"
                strAnnualWeeklyMonthly = "Annually "
        End Select

        If gObjReportValues.TaxPeriodStart = gObjReportValues.TaxPeriodEnd Then
            strAnnualWeeklyMonthly = strAnnualWeeklyMonthly & gObjReportValues.TaxPeriodStart
        Else
            strAnnualWeeklyMonthly = strAnnualWeeklyMonthly & gObjReportValues.TaxPeriodStart & " - " & gObjReportValues.TaxPeriodEnd
        End If

        ' Renames only when the name does not already end in "pay spreadsheet.csv" (any case) and
        ' EmployeeOnly is False, dropping the last four characters first; "Payroll.csv" with
        ' "Monthly 3 " becomes "Payroll Monthly 3 Pay Spreadsheet.csv".
        If LCase(RightString(vstrFileName, 19)) <> "pay spreadsheet.csv" And (EmployeeOnly = False) Then

            vstrFileName = LeftString(vstrFileName, Len(vstrFileName) - 4) & " " & strAnnualWeeklyMonthly & "Pay Spreadsheet.csv"

        End If

        If Not Directory.Exists(vstrPath) Then
            Directory.CreateDirectory(vstrPath)
        End If

        Call ReturnDeptDivLocTitle(vstrDeptDivLoc, vlngPKCompany)

        Call ReturnPayNITitle(vstrNITitle, vblnNIColumnOn, vlngPKCompany)

        ' In one-spreadsheet mode, non-empty addition and deduction lists get a leading comma so
        ' they join the fixed columns; vstrPensions is used exactly as passed in both modes.
        If OneSpreadsheet = True Then
            If Len(vstrAdditions) > 0 Then
                vstrAdditions = "," & vstrAdditions
            End If

            If Len(vstrDeductions) > 0 Then
                vstrDeductions = "," & vstrDeductions
            End If
        End If

        ' Only the combined global spreadsheet gets the extra PAYEREF column. Every heading row
        ' ends with ",;" and a newline, matching the data rows.
        If (gobjGlobalData.GlobalSpreadsheet = True) And OneSpreadsheet = True Then
            vstrHeading = "STAFF NO,SURNAME,FORENAMES," & vstrDeptDivLoc & "PAY WM,PAY FREQUENCY,TAX CODE,CUM," & vstrNITitle & ",NI CODE,IRPR NO,BASIC PAY,SSP,SMP,SMP RECLAIM,SPP,SPP RECLAIM,SAP,SAP RECLAIM,B/F ROUNDING" & vstrAdditions & ",TAX" & vstrDeductions & ",C/F ROUNDING" & vstrPensions & ",AEOS,STUDENT LOAN,TAX CREDITS,NET PAY,HOL CRED TAKEN,HOL CRED ACCRUED,HOL CRED ADJUSTMENT,PAY METHOD,FIELD7,PAYEREF,;" & vbNewLine
        Else
            vstrHeading = "STAFF NO,SURNAME,FORENAMES," & vstrDeptDivLoc & "PAY WM,PAY FREQUENCY,TAX CODE,CUM," & vstrNITitle & ",NI CODE,IRPR NO,BASIC PAY,SSP,SMP,SMP RECLAIM,SPP,SPP RECLAIM,SAP,SAP RECLAIM,B/F ROUNDING" & vstrAdditions & ",TAX" & vstrDeductions & ",C/F ROUNDING" & vstrPensions & ",AEOS,STUDENT LOAN,TAX CREDITS,NET PAY,HOL CRED TAKEN,HOL CRED ACCRUED,HOL CRED ADJUSTMENT,PAY METHOD,FIELD7,;" & vbNewLine
        End If
        ' Global mode prefixes two company columns, so the employee rows must supply matching
        ' leading fields.
        If gobjGlobalData.GlobalSpreadsheet = True Then
            vstrHeading = "COMPANY,COMPANY REF," & vstrHeading
        End If
        ' Rows use the same department/division/location title and NI column flag as the heading,
        ' so the row and heading columns stay aligned.
        Call BuildStringForEachEmployee(vstrPrint, rcolAdditions, rcolDeductions, rcolPensionfunds, vstrDeptDivLoc, vblnNIColumnOn, vlngPKCompany, vblnIncludeHoursOnPaySpreadsheet)

        If OneSpreadsheet = True Then
            ' The heading is added only while the combined string is still empty; later companies
            ' append rows only, and no file is written on this path.
            If Len(rstrOneSpreadsheetToPrint) = 0 Then
                rstrOneSpreadsheetToPrint = vstrHeading & vstrPrint
            Else
                rstrOneSpreadsheetToPrint = rstrOneSpreadsheetToPrint & vstrPrint
            End If
            BuildPayFile = True
        Else
            vstrHeading = vstrHeading & vstrPrint

            ' Global mode names the file after the company name (with illegal characters removed)
            ' in the source folder, ignoring the file name taken from the label.
            If gobjGlobalData.GlobalSpreadsheet = True Then
                RemoveIllegalFileNameCharacters(vstrCompanyName)
                vstrFileName = vstrPath & vstrCompanyName & " " & strAnnualWeeklyMonthly & " Pay Spreadsheet.csv"
            Else
                vstrFileName = vstrPath & vstrFileName
            End If

            lblDestination.Text = vstrFileName

            ' In global mode an existing file is overwritten without asking; 6 is the MsgBox Yes
            ' result. Answering No returns False and leaves the old file in place.
            If File.Exists(vstrFileName) Then
                If gobjGlobalData.GlobalSpreadsheet = True Then
                    vlngPromptAnswer = 6
                Else
                    vlngPromptAnswer = MsgBox("File already exists. Do you wish to continue?", MsgBoxStyle.YesNo, gobjGlobalData.ApplicationTitle)
                End If
                If vlngPromptAnswer = 6 Then
                    File.Delete(vstrFileName)
                    BuildPayFile = PrintVPRecord(vstrHeading, vstrFileName)
                Else
                    BuildPayFile = False
                End If
            Else
                BuildPayFile = PrintVPRecord(vstrHeading, vstrFileName)
            End If
        End If

        Exit Function

ErrHandler:

        ' Error 70 is reported as the file being in use and returns False; other errors are
        ' re-raised, tagged with this function's name when they came from this assembly.
        If Err.Number = 70 Then
            DisplayWarningMessage("Import File is in use.")
            BuildPayFile = False
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Exit Function
        Else
            If Err.Source = My.Application.Info.AssemblyName Then
                Err.Source = "frmPaySpreadsheet.BuildPayFile"
            End If
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End If

    End Function

    ''' <summary>
    ''' Expects the recordset to be ordered so each employee's two rows are adjacent. The first row
    ''' of a pair is the baseline and the second is subtracted from it; gross 1000 then 950 gives
    ''' 50. Each output line holds the quoted staff number and name, then first, second and
    ''' difference for gross, then the same for net.
    ''' </summary>
    Function BuildGrossNetEachEmployee(ByRef rstrPayString As String, ByRef rrstCompareGrossNet As Recordset) As Boolean

        On Error GoTo ErrHandler

        Dim vblnClearAmounts As Boolean
        Dim vblnIncludeLeavers As Boolean
        Dim vlngCount As Integer
        Dim vdblGrossPay As Double
        Dim vdblNetPay As Double
        Dim vlngPKCurrentEmployee As Integer
        Dim vstrValues As String
        Dim vdblNewGrossPay As Double
        Dim vdblNewNetPay As Double

        If chkIncLeavers.Item(0).CheckState = System.Windows.Forms.CheckState.Checked Then
            vblnIncludeLeavers = True
        Else
            vblnIncludeLeavers = False
        End If

        If rrstCompareGrossNet.RecordCount > 0 Then
            prgPay.Minimum = 0
            prgPay.Maximum = rrstCompareGrossNet.RecordCount

            ' True means the next row starts a new pair rather than completing one.
            vblnClearAmounts = True

            Do While rrstCompareGrossNet.EOF = False

                vlngCount = vlngCount + 1

                If vblnClearAmounts = True Then
                    vdblGrossPay = rrstCompareGrossNet.Fields("dblGrossPay").Value
                    vdblNetPay = rrstCompareGrossNet.Fields("dblNetPay").Value
                    vlngPKCurrentEmployee = rrstCompareGrossNet.Fields("lngPKEmployee").Value
                    vblnClearAmounts = False
                Else
                    ' A different employee ID means the previous row had no partner, so it is
                    ' dropped and the current row becomes the new baseline; an employee with a
                    ' single row produces no line, and a third row starts a fresh pair.
                    If vlngPKCurrentEmployee = rrstCompareGrossNet.Fields("lngPKEmployee").Value Then

                        vdblNewGrossPay = vdblGrossPay - rrstCompareGrossNet.Fields("dblGrossPay").Value
                        vdblNewNetPay = vdblNetPay - rrstCompareGrossNet.Fields("dblNetPay").Value

                        vstrValues = QuoteCSVField(rrstCompareGrossNet.Fields("strStaffNo").Value & " " & rrstCompareGrossNet.Fields("strSurname").Value & " " & _
                                     rrstCompareGrossNet.Fields("strForenames").Value) & "," & _
                                     vdblGrossPay & "," & _
                                     rrstCompareGrossNet.Fields("dblGrossPay").Value & "," & _
                                     vdblNewGrossPay & " " & "," & _
                                     vdblNetPay & "," & _
                                     rrstCompareGrossNet.Fields("dblNetPay").Value & "," & _
                                     vdblNewNetPay

                        ' Resetting here keeps one pair's totals from leaking into the next pair.
                        vdblGrossPay = 0
                        vdblNetPay = 0
                        vdblNewGrossPay = 0
                        vdblNewNetPay = 0

                        vblnClearAmounts = True

                        rstrPayString = rstrPayString & vstrValues & ",;" & vbNewLine
                    Else
                        vdblGrossPay = rrstCompareGrossNet.Fields("dblGrossPay").Value
                        vdblNetPay = rrstCompareGrossNet.Fields("dblNetPay").Value
                        vlngPKCurrentEmployee = rrstCompareGrossNet.Fields("lngPKEmployee").Value
                        vblnClearAmounts = False
                    End If
                End If
                ' Lets the form repaint and the progress bar advance during long loops.
                System.Windows.Forms.Application.DoEvents()

                prgPay.Value = vlngCount
                rrstCompareGrossNet.MoveNext()
            Loop

        End If

        ' Also True for an empty recordset, in which case rstrPayString is returned unchanged.
        BuildGrossNetEachEmployee = True

        Exit Function


ErrHandler:

        ' Errors are re-raised to the caller, with the source renamed only when the error was
        ' raised inside this assembly.
        If Err.Source = My.Application.Info.AssemblyName Then
            Err.Source = "frmPaySpreadsheet.BuildGrossNetEachEmployee"
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)


    End Function

End Class
