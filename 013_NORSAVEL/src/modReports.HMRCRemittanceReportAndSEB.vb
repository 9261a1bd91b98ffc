Option Strict Off
Option Explicit On

Imports NORSAVEL.modDeclarations
Imports System.Windows.Forms
Imports GalneRen.Payroll.clsSelection
Imports NorteTor
Imports GovGateway
Imports System.Security.Permissions
Imports System.Security.AccessControl


Partial Module modReports

    'Added february 2014

    '--------------------------------------------------------------------------------------
    ' Procedure : SuppressWeek
    ' Purpose   : To be used for tax year 2010/11 and beyond for the payslip
    '--------------------------------------------------------------------------------------
    '
    Public Function SuppressWeek(ByVal vlngIndexCounter As Integer) As Boolean
        'Function to test if prior and after prior years values exist in the tax month array.
        Dim lngStartIndex As Integer
        Dim lngEndIndex As Integer
        Dim lngTempIndex As Integer
        Dim blnNextTaxYearDataExists As Boolean
        Dim blnPaidInPreviousTaxYear As Boolean

        ' Both flags start False on every call, so nothing carries over from one column to the
        ' next.
        Dim blnSupressWeek As Boolean = False
        blnPaidInPreviousTaxYear = False
        blnNextTaxYearDataExists = False

        On Error GoTo L0
        ' When the start and end month are the same, only column 64 is tested. Every other column
        ' returns False without reading the collections.
        If (Not gObjReportValues.TaxPeriodStart = gObjReportValues.TaxPeriodEnd) Or (vlngIndexCounter = 64) Then

            ' From the start month only the first ByRef result is kept, and from the end month
            ' only the second. lngTempIndex takes the unused value each time.
            ReturnCollectionIndexForTaxMonth(gObjReportValues.TaxPeriodStart, lngStartIndex, lngTempIndex)
            ReturnCollectionIndexForTaxMonth(gObjReportValues.TaxPeriodEnd, lngTempIndex, lngEndIndex)

            ' VB gives And precedence over Or, so this reads (not start And not end) Or index 64.
            ' Column 64 is therefore always tested, even when it is the start or end column, while
            ' every other start or end column is never suppressed.
            If Not (vlngIndexCounter = lngStartIndex) And Not (vlngIndexCounter = lngEndIndex) Or (vlngIndexCounter = 64) Then
                'The reason for doing this subtraction is because the array contain one column not used at index value 5.
                Select Case vlngIndexCounter - 5
                    ' For example, index 6 gives 6 - 5 = 1, so column 6 is checked against column
                    ' 5 (index - 1). Index 5 gives 0 and falls to the next Case, which checks
                    ' column 5 against column 6 (index + 1).
                    Case 1, 6, 11, 16, 21, 27, 32, 37, 43, 48, 54, 58
                        ' The flag is set when every collection lacks this key, not when data
                        ' exists. Items are keyed by the index as a string, so column 6 is looked
                        ' up as "6".
                        If mcolWeeklyStudl.Item(CStr(vlngIndexCounter)) Is Nothing And _
                    mcolWeeklyStudl.Item(CStr(vlngIndexCounter)) Is Nothing And _
             mcolWeeklyGrsNI.Item(CStr(vlngIndexCounter)) Is Nothing And _
            mcolWeeklySMPRe.Item(CStr(vlngIndexCounter)) Is Nothing And _
            mcolWeeklySAPRe.Item(CStr(vlngIndexCounter)) Is Nothing And _
            mcolWeeklyShPLRe.Item(CStr(vlngIndexCounter)) Is Nothing And _
            mcolWeeklyOSPPRe.Item(CStr(vlngIndexCounter)) Is Nothing Then
                            '--------------------------------------------------
                            'If no data exists for this month set flag to true.
                            '--------------------------------------------------
                            blnNextTaxYearDataExists = True
                        Else
                            ' This branch runs when at least one collection holds the key. VB And
                            ' evaluates every operand, so all six collections must hold it. A
                            ' collection without it raises on .Amount, and L0 raises the error
                            ' again. The flag is set only when all six amounts are above zero.
                            If mcolWeeklyStudl.Item(CStr(vlngIndexCounter)).Amount > 0 _
               And mcolWeeklyGrsNI.Item(CStr(vlngIndexCounter)).Amount > 0 _
               And mcolWeeklySMPRe.Item(CStr(vlngIndexCounter)).Amount > 0 _
               And mcolWeeklySAPRe.Item(CStr(vlngIndexCounter)).Amount > 0 _
               And mcolWeeklyShPLRe.Item(CStr(vlngIndexCounter)).Amount > 0 _
               And mcolWeeklyOSPPRe.Item(CStr(vlngIndexCounter)).Amount > 0 _
                And mcolWeeklyStudl.Item(CStr(vlngIndexCounter)).Amount > 0 Then
                                blnNextTaxYearDataExists = True
                            End If
                        End If


                        '----------------------------------------
                        'check taxable pay and NI for prior year 
                        '----------------------------------------

                        If (mcolWeeklyStudl.Item(CStr(vlngIndexCounter - 1)) Is Nothing And _
                             mcolWeeklyStudl.Item(CStr(vlngIndexCounter - 1)) Is Nothing And _
              mcolWeeklyGrsNI.Item(CStr(vlngIndexCounter - 1)) Is Nothing And _
             mcolWeeklySMPRe.Item(CStr(vlngIndexCounter - 1)) Is Nothing And _
             mcolWeeklySAPRe.Item(CStr(vlngIndexCounter - 1)) Is Nothing And _
             mcolWeeklyShPLRe.Item(CStr(vlngIndexCounter - 1)) Is Nothing And _
             mcolWeeklyOSPPRe.Item(CStr(vlngIndexCounter - 1)) Is Nothing) Then
                            '--------------------------------------------------
                            '             If no data exists set flag to true.
                            '--------------------------------------------------
                            blnPaidInPreviousTaxYear = True
                        Else
                            If mcolWeeklyStudl.Item(CStr(vlngIndexCounter - 1)).Amount > 0 _
                And mcolWeeklyGrsNI.Item(CStr(vlngIndexCounter - 1)).Amount > 0 _
                And mcolWeeklySMPRe.Item(CStr(vlngIndexCounter - 1)).Amount > 0 _
                And mcolWeeklySAPRe.Item(CStr(vlngIndexCounter - 1)).Amount > 0 _
                And mcolWeeklyShPLRe.Item(CStr(vlngIndexCounter - 1)).Amount > 0 _
                And mcolWeeklyOSPPRe.Item(CStr(vlngIndexCounter - 1)).Amount > 0 _
                And mcolWeeklyStudl.Item(CStr(vlngIndexCounter - 1)).Amount > 0 Then
                                blnPaidInPreviousTaxYear = True
                            End If
                        End If

                        ' The column is suppressed only when this column passed its test and the
                        ' column before it did not.
                        If Not blnPaidInPreviousTaxYear And blnNextTaxYearDataExists Then
                            blnSupressWeek = True
                        End If

                    ' Index 64 gives 59 and lands here, so column 64 is checked against column 65.
                    Case 0, 5, 10, 15, 20, 26, 31, 36, 42, 47, 53, 59

                        '------------------------------------
                        'check taxable pay and NI previous year 
                        '------------------------------------

                        If (mcolWeeklyStudl.Item(CStr(vlngIndexCounter)) Is Nothing And _
                      mcolWeeklyStudl.Item(CStr(vlngIndexCounter)) Is Nothing And _
           mcolWeeklyGrsNI.Item(CStr(vlngIndexCounter)) Is Nothing And _
      mcolWeeklySMPRe.Item(CStr(vlngIndexCounter)) Is Nothing And _
      mcolWeeklySAPRe.Item(CStr(vlngIndexCounter)) Is Nothing And _
      mcolWeeklyShPLRe.Item(CStr(vlngIndexCounter)) Is Nothing And _
      mcolWeeklyOSPPRe.Item(CStr(vlngIndexCounter)) Is Nothing) Then
                            '--------------------------------------------------
                            '             If no data exists set flag to true.
                            '--------------------------------------------------
                            blnPaidInPreviousTaxYear = True
                        Else
                            If mcolWeeklyStudl.Item(CStr(vlngIndexCounter)).Amount > 0 _
               And mcolWeeklyGrsNI.Item(CStr(vlngIndexCounter)).Amount > 0 _
               And mcolWeeklySMPRe.Item(CStr(vlngIndexCounter)).Amount > 0 _
               And mcolWeeklySAPRe.Item(CStr(vlngIndexCounter)).Amount > 0 _
               And mcolWeeklyShPLRe.Item(CStr(vlngIndexCounter)).Amount > 0 _
               And mcolWeeklyOSPPRe.Item(CStr(vlngIndexCounter)).Amount > 0 _
                And mcolWeeklyStudl.Item(CStr(vlngIndexCounter)).Amount > 0 Then
                                blnPaidInPreviousTaxYear = True
                            End If

                        End If
                        '----------------------------------------
                        'check taxable pay and NI for next year 
                        '----------------------------------------

                        If (mcolWeeklyStudl.Item(CStr(vlngIndexCounter + 1)) Is Nothing And _
                             mcolWeeklyStudl.Item(CStr(vlngIndexCounter + 1)) Is Nothing And _
              mcolWeeklyGrsNI.Item(CStr(vlngIndexCounter + 1)) Is Nothing And _
             mcolWeeklySMPRe.Item(CStr(vlngIndexCounter + 1)) Is Nothing And _
             mcolWeeklySAPRe.Item(CStr(vlngIndexCounter + 1)) Is Nothing And _
             mcolWeeklyShPLRe.Item(CStr(vlngIndexCounter + 1)) Is Nothing And _
             mcolWeeklyOSPPRe.Item(CStr(vlngIndexCounter + 1)) Is Nothing) Then
                            '--------------------------------------------------
                            'If no data exists for the next month set flag to true
                            '--------------------------------------------------
                            blnNextTaxYearDataExists = True
                        Else
                            If mcolWeeklyStudl.Item(CStr(vlngIndexCounter + 1)).Amount > 0 _
                And mcolWeeklyGrsNI.Item(CStr(vlngIndexCounter + 1)).Amount > 0 _
                And mcolWeeklySMPRe.Item(CStr(vlngIndexCounter + 1)).Amount > 0 _
                And mcolWeeklySAPRe.Item(CStr(vlngIndexCounter + 1)).Amount > 0 _
                And mcolWeeklyShPLRe.Item(CStr(vlngIndexCounter + 1)).Amount > 0 _
                And mcolWeeklyOSPPRe.Item(CStr(vlngIndexCounter + 1)).Amount > 0 _
                And mcolWeeklyStudl.Item(CStr(vlngIndexCounter + 1)).Amount > 0 Then
                                blnNextTaxYearDataExists = True
                            End If

                        End If

                        ' Together with the test below, the column is suppressed whenever
                        ' blnPaidInPreviousTaxYear is set, whatever blnNextTaxYearDataExists
                        ' holds.
                        If blnPaidInPreviousTaxYear And blnNextTaxYearDataExists Then
                            'if data exists for this year and in next year supress column.
                            blnSupressWeek = True
                        End If
                        If blnPaidInPreviousTaxYear And Not blnNextTaxYearDataExists Then
                            'If data exists this column in prior year but not in the next year supress irrespective of next year column.
                            blnSupressWeek = True
                        End If
                End Select
            End If
        End If


        SuppressWeek = blnSupressWeek
        Exit Function
' An error whose source is the project name, in any case, is renamed to this procedure. It is then
' raised again so the caller's handler decides what happens.
L0:
        With Err()
            If UCase$(.Source) = "NORSAVEL" Then

                .Source = "modReports.SuppressWeek"
            End If

            'Send the error to the error handler - Kill the app if we have to
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Runs the remittance report for the current user and company. Returns True once the report
    ''' call has returned.
    ''' </summary>
    Public Function RunHMRCRemittanceReport() As Boolean
        On Error GoTo L0

        Dim objRemittanceSelection As New GalneRen.Payroll.clsSelectionIRRemittance
        Dim objHMRCRemittanceReport As New SolviDex.clsMain

        '---------------------------------------------------
        'Set the Report ID and create a new ObjectDocument
        '---------------------------------------------------
        With objRemittanceSelection
            .intReportID = GalneRen.Reports.Enums.ReportID.HMRCRemittance
            .intFKUser = gobjGlobalData.CurrentUser.PKUser
            ' Only the current company is selected. Its integer key goes into the string field by
            ' implicit conversion under Option Strict Off.
            .strCompanyPKs = gobjGlobalData.CurrentCompany.PKCompany
            .intFKCompany = gobjGlobalData.CurrentCompany.PKCompany
        End With

        objHMRCRemittanceReport.RunReportHMRCRemittance(objRemittanceSelection)

        RunHMRCRemittanceReport = True

        Exit Function

L0:
        With Err()
            ' Error 484 resumes at the statement after the one that failed. If it comes from the
            ' report call, the function still returns True.
            If Err.Number = 484 Then
                Resume Next
            End If
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "modReports.RunHMRCRemittanceReport"
            End If

            'Send the error to the error handler - Kill the app if we have to
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Writes one payment line per employee record to the BACS file.
    ''' </summary>
    ''' <param name="vrstReportData">
    ''' Recordset containing employee BACS details.
    ''' </param>
    ''' <param name="vblnCreateHeader">
    ''' Determines whether to create a header in the file.
    ''' </param>
    ''' <param name="vblnCreateFooter">
    ''' Determines whether to create a footer in the file.
    ''' </param>
    ''' <param name="vblnBACSDeduction">
    ''' True if a BACS type deduction is being used,
    ''' False if basic net pay BACS is being done.
    ''' </param>
    Private Function BuildSEB(ByVal vlngBacsFileType As qgBACSFormatEnum, ByVal vrstReportData As ADODB.Recordset, ByVal vblnCreateHeader As Boolean, ByVal vblnCreateFooter As Boolean, ByVal vblnBACSDeduction As Boolean, ByRef rintTotalNumberOfPayments As Integer, ByRef rdblHashTotal As Double) As Boolean
        Dim dblAmount As Double
        Dim blnSuccessful As Boolean
        Dim strLine As String
        Dim strBACSFileName As String
        Dim strBACSFileData As String = String.Empty
        Dim strLineEnding As String = String.Empty

        Dim strTempSurname As String
        Dim strTempInitials As String
        Dim strTempForenames As String

        Dim strSurname As String = String.Empty
        Dim strInitials As String = String.Empty
        Dim strForenames As String = String.Empty
        Dim strFullName As String = String.Empty
        Dim strBankName As String = String.Empty
        Dim strBankBranchName As String = String.Empty
        Dim strBankBuildingSocietyRollNo As String = String.Empty
        Dim strBankAccountName As String = String.Empty
        Dim strEmployeeNINo As String = String.Empty
        Dim strBankAccountNo As String = String.Empty
        Dim strBankSortCode As String = String.Empty
        Dim strTruncBankAccountNo As String = String.Empty
        Dim strTruncBankSortCode As String = String.Empty
        Dim strTruncBankAccountName As String = String.Empty
        Dim strTruncBankAccountNumber As String = String.Empty

        Dim strTruncAmount As String = String.Empty
        Dim strTruncEmployeeName As String = String.Empty
        Dim strTruncCompanyReference As String = String.Empty

        Dim strTempCompanyReference As String = String.Empty
        Dim strTempBranchIdent As String = String.Empty
        Dim strTempSubmitterIdent As String = String.Empty
        Dim strTempSortCode As String = String.Empty
        Dim strSEBCompanyName As String = String.Empty
        Dim strTempAccountName As String = String.Empty
        Dim strTempAccountNumber As String = String.Empty

        '---------------------------------------------------------------------
        'This function produces the main section for all the employees details.
        '---------------------------------------------------------------------

        On Error GoTo L0

        With vrstReportData
            ' With no recordset, no file is opened or written and blnSuccessful stays False.
            If Not vrstReportData Is Nothing Then

                ' The file number is held at module level and used for every line written and for
                ' the close.
                mlngFreefile = FreeFile()

                'Get the filename from the GlobalData object.
                strBACSFileName = gobjGlobalData.FilePath & gobjGlobalData.FileName

                'open the file for output, replacing any current data.
                FileOpen(mlngFreefile, strBACSFileName, OpenMode.Output)

                'Set the flag for success
                blnSuccessful = True

                'Now commence looping through the records - 
                'each record should be an employee with one deduction per record 
                'Loop through the data, putting each bit of sorted data into a string
                'and printing it to file.

                If Not (.BOF And .EOF) Then .MoveFirst()

                ' Each record becomes one fixed-width line: 18 characters of name, 6 of sort code,
                ' 8 of account number and 18 of company reference, then the amount, with no
                ' separators. rintTotalNumberOfPayments is only added to and never reset, so the
                ' caller must start it at zero.
                Do While Not .EOF

                    'if any of the items are null replace them with empty strings.
                    If IsDBNull(vrstReportData.Fields("strSurname").Value) Then
                        strTempSurname = ""
                    Else
                        strTempSurname = RTrim(vrstReportData.Fields("strSurname").Value)
                    End If

                    If IsDBNull(vrstReportData.Fields("strForenames").Value) Then
                        strTempForenames = ""
                    Else
                        strTempForenames = RTrim(vrstReportData.Fields("strForenames").Value)
                    End If

                    'Form full name of employee using TempSurname and TempForenames - make
                    'sure the name does not exceed 18 characters.

                    strTruncEmployeeName = strTempSurname & " " & strTempForenames & StrDup(18, " ")
                    ' The name is surname, one space, then forenames, padded and cut to exactly 18
                    ' characters. A 12-character surname with 9 characters of forenames makes 22,
                    ' so the last four forename characters are lost. The sort code and account
                    ' number below are zero-padded on the left and keep their rightmost 6 and 8
                    ' characters. For example, "12345" becomes "012345" and "123456" becomes
                    ' "00123456", while a 7-character sort code loses its first character. Unlike
                    ' the names, a null sort code or account number is not replaced: converting it
                    ' raises and L0 raises it again.
                    strTruncEmployeeName = Left(strTruncEmployeeName, 18)

                    'Form the sort code and pad left with 0's to make sure there are no more than 6 characters

                    strTruncBankSortCode = StrDup(6, "0") & RTrim(vrstReportData.Fields("strBankSortCode").Value)

                    'Strip unwanted characters from the left of the string
                    strTruncBankSortCode = Right(strTruncBankSortCode, 6)

                    'Make sure we have no more than 8 characters in the Bank Account number
                    strTruncBankAccountNumber = StrDup(8, "0") & RTrim(vrstReportData.Fields("strBankAccountNo").Value)

                    'Strip unwanted characters from the left of the number
                    strTruncBankAccountNumber = Right(strTruncBankAccountNumber, 8)

                    'Make sure the Company reference is no longer than 18 Characters
                    strTruncCompanyReference = Left(gobjGlobalData.CurrentCompany.BACSReference & Space(18), 18)

                    'Format the Amount
                    If vblnBACSDeduction Then
                        ' A null amount is not replaced either. The conversion raises and the
                        ' error goes through L0.
                        dblAmount = vrstReportData.Fields("dblAmount").Value
                    Else
                        'Just use NetPay.
                        dblAmount = vrstReportData.Fields("dblNetpay").Value
                    End If
                    ' The amount text follows the 50 fixed characters of name, sort code, account
                    ' number and reference.
                    strTruncAmount = FormatAmountToStringIncludingPence(dblAmount, 11)

                    'finally put all the sorted data together to write a line in the file
                    'Note the strings have already been truncated to the correct length.
                    strLine = strTruncEmployeeName & _
                            strTruncBankSortCode & _
                            strTruncBankAccountNumber & _
                            strTruncCompanyReference & _
                            strTruncAmount
                    'Write the current record to file.
                    PrintLine(mlngFreefile, strLine)

                    'increment the total number of payments being made
                    rintTotalNumberOfPayments = rintTotalNumberOfPayments + 1

                    'recordset pointer, move to the next record
                    .MoveNext()

                Loop

            End If
        End With

        FileClose(mlngFreefile)

        BuildSEB = blnSuccessful

        Exit Function

L0:
        With Err()
            ' This test is case-sensitive against the assembly name, unlike the UCase test in the
            ' other handlers.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modReports.BuildSEB"
            End If

            'Close the file if it was opened before the error
            If blnSuccessful Then FileClose(mlngFreefile)

            'Send the error to the error handler - Kill the app if we have to
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Returns the pay frequency key for the node selected in frmMain's company tree, or 0 when
    ''' none is found.
    ''' </summary>
    Private Function GetPayFrequencyPrimaryKey() As Integer
        Dim blnIsEmployee As Boolean

        '------------------------------------------------------------------------------
        'Need to get the PKLUPayFrequency for the employee or company. for AEReports
        '------------------------------------------------------------------------------

        Dim objFrmMain As frmMain
        Dim lngFKLUPayFrequency As Integer = 0
        Dim objTreeView As New TreeView
        blnIsEmployee = False
        Try
            With Application.OpenForms
                objFrmMain = .Item("frmMain")
                objTreeView = .Item("frmMain").Controls("fraTreeView").Controls("tvwCompany")
            End With

            Dim strSelectedNodeIdentifier As String
            ' If frmMain is not open or no node is selected, the exception is caught and shown.
            ' The Substring below needs a name of at least three characters, and a shorter name is
            ' caught the same way. The "Emp" test is case-sensitive.
            strSelectedNodeIdentifier = objTreeView.SelectedNode.Name

            'Check selected node is an employee node
            If strSelectedNodeIdentifier.Substring(0, 3) = "Emp" Then
                blnIsEmployee = True
            End If

            ' The pay frequency on frmMain's Pay takes priority. The employee or company value is
            ' read only when it is zero or negative.
            lngFKLUPayFrequency = objFrmMain.Pay.FKLUPayFrequency
            If lngFKLUPayFrequency <= 0 Then
                If blnIsEmployee Then
                    If Not gobjGlobalData.CurrentCompany Is Nothing Then
                        lngFKLUPayFrequency = gobjGlobalData.CurrentEmployee.FKLUPayFrequency
                    End If
                Else
                    If Not gobjGlobalData.CurrentCompany Is Nothing Then
                        lngFKLUPayFrequency = gobjGlobalData.CurrentCompany.FKLUPayFrequency
                    End If
                End If
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
        ' Callers get 0 whenever no frequency was found, including after a caught error.
        Return lngFKLUPayFrequency
    End Function

End Module
