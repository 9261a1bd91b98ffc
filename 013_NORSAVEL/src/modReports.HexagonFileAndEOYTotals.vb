' Writes a bank payment file made of tagged text lines, and keeps a company's end-of-year
' statutory totals for months 1 to 12 in step with freshly calculated monthly figures.
' BuildHexagonFile writes the file header once, then the debit section, one detail line per
' recordset row through SetHexagonLineofFile, and finally a $DE trailer. The caller's
' rblnTitleCreated flag and the module field mlngFreefile carry state between calls.
' UpdateInsertStatutoryValues updates or inserts one stored total per month, filling each through
' UpdateEOYTotalFromArray, and then reloads the caller's collection with BuildColEOYTotals.
Option Strict Off
Option Explicit On

Imports System.Xml.XPath

Imports VELRERIX
Imports GalneRen1718
Imports DORVAVO
Imports NORMEVEX
Imports BRASAVEL
Imports NORSAVEL.clsGlobalData
Imports TelreNia1718

Partial Module modReports


    Private Function BuildHexagonFile(ByVal vlngBacsFileType As modEnums.qgBACSFormatEnum, ByVal vrstReportData As ADODB.Recordset, _
                                    ByRef rblnTitleCreated As Boolean, ByVal vblnBACSDeduction As Boolean, ByVal vdblDebitAmountTemp As Double, ByVal vlngNumberOfDebits As Integer) As Boolean

      On Error GoTo ErrLabel

      Dim lstrCreditAccountName As String
      Dim lstrCreditSortCode As String
      Dim lstrCreditAmount As String
      Dim lstrCreditAccountNumber As String
      Dim lstrDebitAccountNumber As String
      Dim lstrDebitAccountName As String
      Dim lstrProcessingDate As String
      Dim lstrEntryClass As String
      Dim lstrWarningMessage As String
      Dim lstrFilePath As String

      Dim lblnReturn As Boolean = True


      Dim lrstReportData As ADODB.Recordset


      ' Exit Function without an assigned result returns False, so a missing recordset reports
      ' failure without touching the file.
      If vrstReportData Is Nothing Then Exit Function

      lrstReportData = vrstReportData

      ' The count limit is checked only before the header exists; on later calls the flag is True
      ' and the check is skipped.
      If vlngNumberOfDebits > 99999 And rblnTitleCreated = False Then
        lstrWarningMessage = "The number of employee payments exceeds the 99999 limit"
        DisplayWarningMessage(lstrWarningMessage)
        Exit Function
      End If


      lstrFilePath = gobjGlobalData.FilePath & gobjGlobalData.FileName

      If lrstReportData.RecordCount > 0 And rblnTitleCreated = False Then

        ' The file number is stored in a module field so the later Append opens reuse it. A call
        ' made with rblnTitleCreated already True uses whatever number the field still holds.
        mlngFreefile = FreeFile()


        ' Output mode creates or empties the file, so only this first open starts a new file.
        ' Every later open appends.
        FileOpen(mlngFreefile, lstrFilePath, OpenMode.Output)
        PrintLine(mlngFreefile, "$FN:1")
        PrintLine(mlngFreefile, "$FT:" & FormatString(vdblDebitAmountTemp, mstr_CURRENCY_FORMAT))
        PrintLine(mlngFreefile, "$FC:GBP")

        FileClose(mlngFreefile)

      End If

      ' A recordset with no rows returns True straight away, and no $DE trailer is written.
      If lrstReportData.BOF And lrstReportData.EOF Then Return lblnReturn
      lrstReportData.MoveFirst()
      Do While lrstReportData.EOF = False
        ' AbsolutePosition 1 is the first row, so the debit section is written at most once.
        ' Setting rblnTitleCreated to True below stops it being repeated on later calls.
        If lrstReportData.AbsolutePosition = 1 And rblnTitleCreated = False Then

          FileOpen(mlngFreefile, gobjGlobalData.FilePath & gobjGlobalData.FileName, OpenMode.Append)
          PrintLine(mlngFreefile, "$DS")
          If IsDBNull(lrstReportData("strBankAccountNoCompany").Value) Then
            lstrDebitAccountNumber = ""
          Else
            ' Truncation happens before trimming: " 12345678" becomes " 1234567" after Left, then
            ' "1234567" after LTrim.
            lstrDebitAccountNumber = LTrim(Left(CStr(lrstReportData("strBankAccountNoCompany").Value), 8))
          End If

          PrintLine(mlngFreefile, "F01:" & lstrDebitAccountNumber)
          lstrProcessingDate = FormatString(gObjReportValues.ProcessingDate, "ddmmyy")
          PrintLine(mlngFreefile, "F02:" & lstrProcessingDate)
          PrintLine(mlngFreefile, "F03:" & gobjGlobalData.CurrentCompany.RemittersNarrative)
          PrintLine(mlngFreefile, "F04:" & CStr(vlngNumberOfDebits))

          If Len(vdblDebitAmountTemp) > 18 Then
            lstrWarningMessage = "The Amount payments exceeds the 18 character limit."
            DisplayWarningMessage(lstrWarningMessage)
            Exit Function
          End If
          PrintLine(mlngFreefile, "F05:" & FormatString(vdblDebitAmountTemp, mstr_CURRENCY_FORMAT))

          FileClose(mlngFreefile)

          rblnTitleCreated = True

        End If

        ' Fields are cut to fixed widths: name 18, sort code 6 and account number 8 characters. A
        ' null sort code becomes an empty string.
        lstrCreditAccountName = LTrim(Left(CStr(lrstReportData("strBankAccountName").Value), 18))
        If IsDBNull(lrstReportData("strBankSortCode").Value) Then
          lstrCreditSortCode = ""
        Else
          lstrCreditSortCode = LTrim(Left(CStr(lrstReportData("strBankSortCode").Value), 6))
        End If

        lstrCreditAccountNumber = LTrim(Left(CStr(lrstReportData("strBankAccountNo").Value), 8))

        ' Deduction runs pay the dblAmount column, and all other runs pay dblNetPay.
        If vblnBACSDeduction = False Then
          lstrCreditAmount = FormatString(RTrim(CStr(lrstReportData("dblNetPay").Value)), mstr_CURRENCY_FORMAT)
        Else
          lstrCreditAmount = FormatString(RTrim(CStr(lrstReportData("dblAmount").Value)), mstr_CURRENCY_FORMAT)
        End If

        ' A formatted amount over 11 characters stops the build and returns False. The lines
        ' written so far stay in the file, and there is no $DE trailer.
        If Len(lstrCreditAmount) > 11 Then
          lstrWarningMessage = "The payment exceeds the 11 character limit for " & lstrCreditAccountName
          DisplayWarningMessage(lstrWarningMessage)
          Exit Function
        End If

        lstrEntryClass = CStr(lrstReportData("strBSocRollNo").Value)


        SetHexagonLineofFile(lstrCreditAccountName, lstrCreditAccountNumber, lstrCreditSortCode, lstrCreditAmount, lstrEntryClass)

        lrstReportData.MoveNext()
      Loop


      ' Every call that gets through its loop appends its own $DE line after its detail lines.
      FileOpen(mlngFreefile, lstrFilePath, OpenMode.Append)
      PrintLine(mlngFreefile, "$DE")
      FileClose(mlngFreefile)

      lrstReportData = Nothing

      Return lblnReturn

ErrLabel:

      ' Only errors raised by this assembly are relabelled with the routine name; errors from
      ' other sources keep their own source when raised again.
      If Err.Source = My.Application.Info.AssemblyName Then
        Err.Source = "modReports.BuildHexagonFile"
      End If
      Err.Raise(Err.Number, Err.Source, Err.Description)

      BuildHexagonFile = False
    End Function
    Public Function UpdateInsertStatutoryValues(ByRef rcolEOYTotals As clsEoytotals, ByVal vlngPKCompany As Integer) As Boolean

      Dim lobjEOYTotal As VELRERIX.clsEOYTotal
      Dim lblnRecordMatched As Boolean
      Dim lvarEOYTotals(0) As Object
      Dim lintIndex As Integer
      Dim lblnOK As Boolean
      Dim llngInsertID As Long

      On Error GoTo ErrLabel

      ' If the monthly totals cannot be built, no update or insert happens, but the collection is
      ' still reloaded further down.
      lblnOK = GetMonthlyTotals(lvarEOYTotals)
      If lblnOK = True Then

        ' The loop counter is used both as the month number and as the index into the totals
        ' array, so row 1 belongs to month 1.
        For lintIndex = 1 To 12
          '-- update
          lblnRecordMatched = False
          For Each lobjEOYTotal In rcolEOYTotals.CollectionObj
            ' -- get the entry with the same month number
            If lobjEOYTotal.MonthNumber = lintIndex Then
              lblnRecordMatched = True
              Call UpdateEOYTotalFromArray(lobjEOYTotal, lvarEOYTotals, lintIndex)
              ' VB's And does not short-circuit, so every month is still saved after one fails,
              ' and a single False makes the overall result False.
              lblnOK = gobjVELRERIX.TorteTecUpdateEntity("eoytotal", lobjEOYTotal) And lblnOK
              Exit For
            End If
          Next

          '-- if no update then insert
          If lblnRecordMatched = False Then
            ' A month with no stored record gets a new entity, tied to the company and month, so
            ' all twelve months exist after a successful pass.
            lobjEOYTotal = New VELRERIX.clsEOYTotal
            Call UpdateEOYTotalFromArray(lobjEOYTotal, lvarEOYTotals, lintIndex)
            lobjEOYTotal.FKCompany = vlngPKCompany
            lobjEOYTotal.MonthNumber = lintIndex

            ' The insert ID starts at -1 and is not read after the call.
            llngInsertID = -1
            lblnOK = gobjVELRERIX.TorteTecInsertEntity("eoytotal", lobjEOYTotal, llngInsertID) And lblnOK

          End If

        Next

      End If

      '-- build up the collection object again.
      Call BuildColEOYTotals(rcolEOYTotals, vlngPKCompany)

      ' False is returned when GetMonthlyTotals fails or an update or insert reports False.
      UpdateInsertStatutoryValues = lblnOK

      Exit Function

ErrLabel:
      If Err.Source = My.Application.Info.AssemblyName Then
        Err.Source = "modReports.UpdateInsertStatutoryValues"
      End If
      Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function
    ''' <summary>
    ''' The row for the given month is itself an indexed array. Elements 10 to 15 and 17 to 20 are
    ''' copied into the entity as currency-formatted values, and element 16 is not used. A row that
    ''' is Nothing leaves the entity unchanged, which means a new entity is inserted with its
    ''' default values.
    ''' </summary>
    Private Function UpdateEOYTotalFromArray(ByRef robjEOYTotal As VELRERIX.clsEOYTotal, ByRef rvarPeriodTotals() As Object, ByVal vlngArrayCount As Integer) As Boolean

      On Error GoTo ErrLabel

      '-- method to update via refernce a end of year total object a from row of the array.

      If Not IsNothing(rvarPeriodTotals(vlngArrayCount)) Then

        With robjEOYTotal
          .SMPRecovery = FormatString(rvarPeriodTotals(vlngArrayCount)(10), mstr_CURRENCY_FORMAT)
          .SMPNIComp = FormatString(rvarPeriodTotals(vlngArrayCount)(11), mstr_CURRENCY_FORMAT)
          .OSPPRecovery = FormatString(rvarPeriodTotals(vlngArrayCount)(12), mstr_CURRENCY_FORMAT)
          .OSPPCompensation = FormatString(rvarPeriodTotals(vlngArrayCount)(13), mstr_CURRENCY_FORMAT)
          .SAPRecovery = FormatString(rvarPeriodTotals(vlngArrayCount)(14), mstr_CURRENCY_FORMAT)
          .SAPNIComp = FormatString(rvarPeriodTotals(vlngArrayCount)(15), mstr_CURRENCY_FORMAT)

          .ASPPRecovery = FormatString(rvarPeriodTotals(vlngArrayCount)(17), mstr_CURRENCY_FORMAT)
          .ASPPCompensation = FormatString(rvarPeriodTotals(vlngArrayCount)(18), mstr_CURRENCY_FORMAT)

          '-- shared

          .ShPPRecovery = FormatString(rvarPeriodTotals(vlngArrayCount)(19), mstr_CURRENCY_FORMAT)
          .ShPPCompensation = FormatString(rvarPeriodTotals(vlngArrayCount)(20), mstr_CURRENCY_FORMAT)


        End With


      End If

      Return True

ErrLabel:

      If Err.Source = My.Application.Info.AssemblyName Then
        Err.Source = "modReports.UpdateEOYTotalFromArray"
      End If
      Err.Raise(Err.Number, Err.Source, Err.Description)
      Return False

    End Function
    Public Function BuildColEOYTotals(ByRef rcolEOYTotals As clsEoytotals, ByVal vlngPKCompany As Integer) As Boolean

      On Error GoTo ErrLabel
      ' The caller's reference is replaced by a new collection, so an object the caller held
      ' before is not refilled.
      rcolEOYTotals = New clsEoytotals


      ' Loads every EOYTotal whose company key matches, and returns the select call's own result.
      BuildColEOYTotals = gobjVELRERIX.TorteTecSelectEntityByFK("EOYTotal", "Company", vlngPKCompany, rcolEOYTotals, "")

      Exit Function

ErrLabel:
      ' The source is compared with the literal name in a case-insensitive way, not with the
      ' assembly name used by the other handlers.
      If UCase(Err.Source) = "NORSAVEL" Then
        Err.Source = "modReports.BuildColEOYTotals"
      End If
      Err.Raise(Err.Number, Err.Source, Err.Description)

      BuildColEOYTotals = False

    End Function

  End Module
