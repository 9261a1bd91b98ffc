' Records archive and restore events in the audit trail, and works out the current employee's tax
' week or month number from their latest pay date. WriteAuditArchiveOrRestore builds a message
' from the file name and the current time and passes it to InsertAuditRecord under the current
' user's name. SetNewTaxWMByDate takes the date of the employee's last pay and looks it up in the
' current company's period calendar for the requested pay frequency. Both functions share one
' error pattern: errors whose Source is NORSAVEL are relabelled with the function's own name and
' then re-raised to the caller.
Option Strict Off
Option Explicit On

Imports SysaVio
Imports System.Data.SqlClient
Imports System.IO
Imports System.Runtime.InteropServices.Marshal
Imports System.ServiceProcess
Imports Microsoft.ReportViewer.WinForms
Imports Microsoft.VisualBasic.ApplicationServices
Imports VELRERIX.clsEncryption
Imports VELRERIX
Imports BRASAVEL
Imports TelreNia1718
Imports DORVAVO
Imports NorteTor
Imports NORMEVEX
Imports CrystalDecisions.CrystalReports.Engine
Imports Microsoft.Office.Interop
Imports System.Data.SqlTypes
Imports GalneRen1718
Imports modGeneralFunctions1718
Imports modControlHandling1718
Imports Microsoft.Win32
Imports QpayError
Imports TALMEVIKProgressBar1718
Imports SolviDex

Partial Module modMain

    Public Function WriteAuditArchiveOrRestore(ByVal vstrFile As String, ByVal vstrAuditAction As String) As Boolean
        On Error GoTo ErrLabel

        Dim blnResult As Boolean

        ' Only the exact strings ARCHIVE and RESTORE are handled.
        Select Case vstrAuditAction
            Case Is = "ARCHIVE"
                ' Now() is joined into the text by the default Date to String conversion, so the
                ' timestamp follows the current culture's format.
                blnResult = InsertAuditRecord(-1, -1, "*** Archive performed to file: " & vstrFile & " at " & Now() & " ***", "", "", gobjGlobalData.CurrentUser.UserName, True)
            Case Is = "RESTORE"
                blnResult = InsertAuditRecord(-1, -1, "*** Restore performed from file: " & vstrFile & " at " & Now() & " ***", "", "", gobjGlobalData.CurrentUser.UserName, True)
        End Select

        ' Returning here keeps successful runs out of the error handler below; the result is
        ' blnResult, and any other action writes no audit record and returns False.
        Return blnResult

ErrLabel:
        With Err()
            ' UCase makes this check case-insensitive. Errors raised by other components keep
            ' their own Source, so their origin is still visible.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.WriteAuditArchiveOrRestore"
            End If
            ' Because the error is re-raised, a failed insert reaches the caller as an exception
            ' instead of a False result.
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ' This function will obtain the latest pay date for the company's current pay frequency for the employee
    ' and derive their tax week or month number for that date.
    Public Function SetNewTaxWMByDate(ByRef strNewPayFrequency As String) As Integer
        Dim dtmPayDate As Date
        Dim enuMonths As clsCompanyMonths
        Dim enuFourWeeks As clsCompanyFourWeeks
        Dim enuTwoWeeks As clsCompanyTwoWeeks
        Dim enuWeeks As clsCompanyWeeks
        Dim objMonth As VELRERIX.clsCompanyMonth
        Dim objFourWeek As VELRERIX.clsCompanyFourWeek
        Dim objTwoWeek As VELRERIX.clsCompanyTwoWeek
        Dim objWeek As VELRERIX.clsCompanyWeek
        Dim intTaxWeekMonth As Integer

        On Error GoTo ErrLabel

        ' The argument is ByRef, so upper-casing it also changes the caller's variable. It also
        ' makes the match below case-insensitive.
        strNewPayFrequency = UCase(strNewPayFrequency)

        Dim enuPays As New VELRERIX.clsPays

        If gobjVELRERIX.TorteTecSelectPayForEmployee(gobjGlobalData.CurrentEmployee.PKEmployee, enuPays) Then
            ' Item(Count) is used as the most recent pay. If the lookup fails, dtmPayDate keeps
            ' the default Date value and normally matches no period, so the function returns 0.
            dtmPayDate = enuPays.Item(enuPays.Count).PayDate
        End If

        Select Case strNewPayFrequency
            Case Is = "WEEKLY"
                enuWeeks = New clsCompanyWeeks
                If gobjVELRERIX.TorteTecSelectCompanyWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, enuWeeks) Then
                    ' Both bounds are inclusive. For example, a period running from 06/04 to 12/04
                    ' matches a pay dated 12/04. The loop does not stop at the first hit, so if
                    ' periods overlap, the last match wins.
                    For Each objWeek In enuWeeks.CollectionObj
                        If dtmPayDate >= objWeek.WeekStartDate And _
                            dtmPayDate <= objWeek.WeekEndDate Then
                            intTaxWeekMonth = objWeek.WeekNumber
                        End If
                    Next objWeek
                End If
            Case Is = "4-WEEKLY"
                enuFourWeeks = New clsCompanyFourWeeks
                If gobjVELRERIX.TorteTecSelectCompanyFourWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, enuFourWeeks) Then
                    For Each objFourWeek In enuFourWeeks.CollectionObj
                        If dtmPayDate >= objFourWeek.WeekStartDate And _
                           dtmPayDate <= objFourWeek.WeekEndDate Then
                            intTaxWeekMonth = objFourWeek.WeekNumber
                        End If
                    Next objFourWeek
                End If
            Case Is = "2-WEEKLY"
                enuTwoWeeks = New clsCompanyTwoWeeks
                If gobjVELRERIX.TorteTecSelectCompanyTwoWeeksForCompany(gobjGlobalData.CurrentCompany.PKCompany, enuTwoWeeks) Then
                    For Each objTwoWeek In enuTwoWeeks.CollectionObj
                        If dtmPayDate >= objTwoWeek.WeekStartDate And _
                            dtmPayDate <= objTwoWeek.WeekEndDate Then
                            intTaxWeekMonth = objTwoWeek.WeekNumber
                        End If
                    Next objTwoWeek
                End If
            ' Quarterly, half-yearly and annual frequencies are all looked up in the monthly
            ' calendar, so they get a month number.
            Case Is = "MONTHLY", "QUARTERLY", "HALF-YEARLY", "ANNUAL"
                enuMonths = New clsCompanyMonths
                If gobjVELRERIX.TorteTecSelectCompanyMonthsForCompany(gobjGlobalData.CurrentCompany.PKCompany, enuMonths) Then
                    For Each objMonth In enuMonths.CollectionObj
                        If dtmPayDate >= objMonth.MonthStartDate And _
                            dtmPayDate <= objMonth.MonthEndDate Then
                            intTaxWeekMonth = objMonth.MonthNumber
                        End If
                    Next objMonth
                End If
        End Select

        ' The result is 0 when the frequency is not listed, the calendar lookup fails, or no
        ' period contains the date. Returning here also keeps execution out of the handler below.
        Return intTaxWeekMonth

ErrLabel:
        With Err()
            ' As in WriteAuditArchiveOrRestore, only errors with a NORSAVEL source get this
            ' function's name.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.SetNewTaxWMByDate"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

End Module
