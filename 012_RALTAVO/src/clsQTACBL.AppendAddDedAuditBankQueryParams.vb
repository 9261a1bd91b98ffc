' Turns business objects into ADO command parameters and turns recordset rows back into objects.
' Each Append method takes a caller-built ADODB.Command and adds one input parameter per object
' field, in a fixed order, after any parameters the command already holds.
' CopyRstToCollForAutoEnrolHistory goes the other way: it walks a recordset and fills a new
' collection, putting sentinel values in place of database NULLs. Every method re-raises its
' errors, tagging generic ones with its own name, so callers see either a normal return or an
' error.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb
Imports System.Data.SqlClient

Imports TALMEVIK1617DAEOY

Partial Public Class clsQTACBL

    ''' <summary>
    ''' Appends 34 input parameters for an addition/deduction record to rcmdTorteTec, which is ByRef
    ''' so the caller's command gains them. ADO passes parameters by position, so the Append order
    ''' here must match the placeholder order of whatever query text the command carries. Adding,
    ''' removing or reordering a field means changing that query too, or values land in the wrong
    ''' columns.
    ''' </summary>
    Private Function AppendAddDedQueryParams(ByRef rcmdTorteTec As ADODB.Command, ByVal vobjAdditionDeduction As clsAdditionDeduction) As Boolean

        ' Any failure while building parameters jumps to the handler below, which re-raises. The
        ' function therefore never returns False: it either returns True or raises.
        On Error GoTo AppendAddDedQueryParams_Error

        ' Each CreateParameter call passes name, ADO type, direction, size and value. Size 0 is
        ' used for fixed-width types (integer, boolean, double, date), where ADO takes the width
        ' from the type.
        With rcmdTorteTec
            .Parameters.Append(.CreateParameter("lngFKCompany:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjAdditionDeduction.FKCompany))
            .Parameters.Append(.CreateParameter("lngFKGeneralLedger:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjAdditionDeduction.FKGeneralLedger))
            ' A Nothing string is replaced with "" before binding. Because the object is a
            ' reference type, this also changes the caller's object, so Description reads ""
            ' afterwards rather than Nothing.
            If vobjAdditionDeduction.Description Is Nothing Then vobjAdditionDeduction.Description = ""
            ' Size 100 is the declared varchar length for this parameter; ShortDesc uses 50 and
            ' LockedBy uses 15.
            .Parameters.Append(.CreateParameter("strDescription:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 100, vobjAdditionDeduction.Description))
            If vobjAdditionDeduction.ShortDesc Is Nothing Then vobjAdditionDeduction.ShortDesc = ""
            .Parameters.Append(.CreateParameter("strShortDesc:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjAdditionDeduction.ShortDesc))
            .Parameters.Append(.CreateParameter("blnAddition:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjAdditionDeduction.Addition))
            .Parameters.Append(.CreateParameter("blnTax:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjAdditionDeduction.Tax))
            .Parameters.Append(.CreateParameter("blnNIC:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjAdditionDeduction.NIC))
            .Parameters.Append(.CreateParameter("blnPension:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjAdditionDeduction.Pension))
            .Parameters.Append(.CreateParameter("blnHoliday:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjAdditionDeduction.Holiday))
            .Parameters.Append(.CreateParameter("blnGrossUp:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjAdditionDeduction.GrossUp))
            .Parameters.Append(.CreateParameter("dblMultiplier:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjAdditionDeduction.Multiplier))
            .Parameters.Append(.CreateParameter("dblOptionalRate:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjAdditionDeduction.OptionalRate))
            .Parameters.Append(.CreateParameter("blnReducingBalance:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjAdditionDeduction.ReducingBalance))
            .Parameters.Append(.CreateParameter("blnCarryForwardDeficit:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjAdditionDeduction.CarryForwardDeficit))
            .Parameters.Append(.CreateParameter("blnModifiable:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjAdditionDeduction.Modifiable))
            .Parameters.Append(.CreateParameter("blnDisplay:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjAdditionDeduction.Display))
            .Parameters.Append(.CreateParameter("lngPayslipPriority:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjAdditionDeduction.PayslipPriority))
            ' Dates go through as adDate. Any sentinel date the object holds for "no value" is
            ' sent as-is, since nothing here maps it back to NULL.
            .Parameters.Append(.CreateParameter("dtmLockedDate:", ADODB.DataTypeEnum.adDate, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjAdditionDeduction.LockedDate))
            If vobjAdditionDeduction.LockedBy Is Nothing Then vobjAdditionDeduction.LockedBy = ""
            .Parameters.Append(.CreateParameter("strLockedBy:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 15, vobjAdditionDeduction.LockedBy))
            .Parameters.Append(.CreateParameter("dtmCreationDate:", ADODB.DataTypeEnum.adDate, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjAdditionDeduction.CreationDate))
            .Parameters.Append(.CreateParameter("dtmModificationDate:", ADODB.DataTypeEnum.adDate, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjAdditionDeduction.ModificationDate))
            .Parameters.Append(.CreateParameter("blnBACSDeduction:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjAdditionDeduction.BACSDeduction))
            .Parameters.Append(.CreateParameter("blnHolidayCredits:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjAdditionDeduction.HolidayCredits))
            .Parameters.Append(.CreateParameter("blnHolidayPay:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjAdditionDeduction.HolidayPay))
            .Parameters.Append(.CreateParameter("lngFKCustomer:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjAdditionDeduction.FKCustomer))
            .Parameters.Append(.CreateParameter("lngFKBillingRate:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjAdditionDeduction.FKBillingRate))
            .Parameters.Append(.CreateParameter("blnCISDedn:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjAdditionDeduction.CISDedn))
            .Parameters.Append(.CreateParameter("lngFKDepartment:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjAdditionDeduction.FKDepartment))
            .Parameters.Append(.CreateParameter("blnUmbrellaExp:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjAdditionDeduction.UmbrellaExp))
            .Parameters.Append(.CreateParameter("blnVar:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjAdditionDeduction.Var))
            .Parameters.Append(.CreateParameter("blnAttachableEarnings:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjAdditionDeduction.AttachableEarnings))
            .Parameters.Append(.CreateParameter("blnQualifyingEarnings:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjAdditionDeduction.QualifyingEarnings))
            .Parameters.Append(.CreateParameter("blnSalaryExchange:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjAdditionDeduction.SalaryExchange))
            ' The last two parameters send the WPK key and the enumerated row status as plain
            ' integers. The enum value is converted to its underlying number.
            .Parameters.Append(.CreateParameter("lngWPKAdditionDeduction:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjAdditionDeduction.WPKAdditionDeduction))
            .Parameters.Append(.CreateParameter("lngenmPortalRowStatus:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjAdditionDeduction.enmPortalRowStatus))
        End With

        ' Reached only when every Append succeeded.
        AppendAddDedQueryParams = True

        Exit Function

AppendAddDedQueryParams_Error:

        With Err
        ' When the error source is this application's own title (compared case-insensitively), it
        ' is replaced with this method's name so the re-raised error shows where it came from.
        ' Sources from ADO or other components are kept unchanged.
        If UCase(.Source) = UCase(My.Application.Info.Title) Then

           .Source = "clsQTACBL.AppendAddDedQueryParams"
        End If

            ' Re-raises with the original number and description, passing the error up to the
            ' caller's handler.
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Appends the 13 auto-enrolment history fields as input parameters in a fixed positional
    ''' order, with the same contract as the other Append methods. None of the fields is a string,
    ''' so no Nothing-to-"" guarding is needed here.
    ''' </summary>
    Private Function AppendAutoEnrolHistoryQueryParams(ByRef rcmdTorteTec As ADODB.Command, ByVal vobjAutoEnrolHistory As clsAutoEnrolHistory) As Boolean

        On Error GoTo AppendAutoEnrolHistoryQueryParams_Error

        With rcmdTorteTec
            .Parameters.Append(.CreateParameter("lngFKEmployee:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjAutoEnrolHistory.FKEmployee))
            .Parameters.Append(.CreateParameter("lngFKpay:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjAutoEnrolHistory.FKpay))
            .Parameters.Append(.CreateParameter("dtmTypeDate:", ADODB.DataTypeEnum.adDate, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjAutoEnrolHistory.TypeDate))
            .Parameters.Append(.CreateParameter("lngAutoEnrolType:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjAutoEnrolHistory.AutoEnrolType))
            .Parameters.Append(.CreateParameter("dtmCreated:", ADODB.DataTypeEnum.adDate, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjAutoEnrolHistory.Created))
            .Parameters.Append(.CreateParameter("dtmModified:", ADODB.DataTypeEnum.adDate, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjAutoEnrolHistory.Modified))
            .Parameters.Append(.CreateParameter("blnSixteenthBDayLetters:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjAutoEnrolHistory.SixteenthBDayLetters))
            .Parameters.Append(.CreateParameter("dtmPertinentDate:", ADODB.DataTypeEnum.adDate, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjAutoEnrolHistory.PertinentDate))
            .Parameters.Append(.CreateParameter("lngenmLetterStatus:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjAutoEnrolHistory.enmLetterStatus))
            .Parameters.Append(.CreateParameter("lngenmSubmissionMethod:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjAutoEnrolHistory.enmSubmissionMethod))
            .Parameters.Append(.CreateParameter("dtmSubmissionSent:", ADODB.DataTypeEnum.adDate, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjAutoEnrolHistory.SubmissionSent))
            .Parameters.Append(.CreateParameter("dtmLetterSent:", ADODB.DataTypeEnum.adDate, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjAutoEnrolHistory.LetterSent))
            .Parameters.Append(.CreateParameter("lngenmSubmissionStatus:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjAutoEnrolHistory.enmSubmissionStatus))
        End With

        AppendAutoEnrolHistoryQueryParams = True

        Exit Function

AppendAutoEnrolHistoryQueryParams_Error:

        With Err
        ' Unlike the other handlers, this one compares Source against the assembly name with an
        ' exact, case-sensitive match. An error whose source is the application title is therefore
        ' re-raised without being renamed.
        If .Source = My.Application.Info.AssemblyName Then

           .Source = "clsQTACBL.AppendAutoEnrolHistoryQueryParams"
        End If

            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Builds a new clsAutoEnrolHistorys with one entry per row of rst and hands it back through
    ''' rcol. Returns True when the recordset had rows and False when it was empty. In both cases
    ''' rcol is replaced with the new collection, so callers get an empty collection rather than
    ''' Nothing for an empty result.
    ''' </summary>
    Private Function CopyRstToCollForAutoEnrolHistory(ByRef rst As ADODB.Recordset, ByRef rcol As clsAutoEnrolHistorys) As Boolean

        On Error GoTo CopyRstToCollForAutoEnrolHistory_Error

        Dim objNew As New clsAutoEnrolHistory
        ' A fresh collection is built each call, so nothing the caller passed in rcol is kept or
        ' merged.
        Dim objAutoEnrolHistorys As New clsAutoEnrolHistorys

        With rst

            ' BOF on an open recordset with no current row before the first means there are no
            ' rows, so the loop is skipped and the function returns False.
            If Not .BOF Then

                ' Starts from the first row whatever the cursor's current position, so every row
                ' is copied even if the caller had already moved through the recordset.
                .MoveFirst()

                Do While Not .EOF
                    ' Add("") creates the entry inside the collection and returns it, so each
                    ' field set below fills the stored item directly rather than a copy.
                    objNew = objAutoEnrolHistorys.Add("")

                    ' NULL keys and NULL integer or enum columns become -1. Code reading these
                    ' objects must treat -1 as "no value". For example, a NULL lngFKpay gives
                    ' FKpay = -1.
                    If IsDbNull(.Fields("lngPKAutoEnrolHistory").Value) Then
                        objNew.PKAutoEnrolHistory = -1
                    Else
                        objNew.PKAutoEnrolHistory = .Fields("lngPKAutoEnrolHistory").Value
                    End If
                    If IsDbNull(.Fields("lngFKEmployee").Value) Then
                        objNew.FKEmployee = -1
                    Else
                        objNew.FKEmployee = .Fields("lngFKEmployee").Value
                    End If
                    If IsDbNull(.Fields("lngFKpay").Value) Then
                        objNew.FKpay = -1
                    Else
                        objNew.FKpay = .Fields("lngFKpay").Value
                    End If
                    If IsDbNull(.Fields("dtmTypeDate").Value) Then
                        ' NULL dates become #1/1/1800#, a sentinel that later code has to test
                        ' for. Non-NULL values go through CDate.
                        objNew.TypeDate = #1/1/1800#
                    Else
                        objNew.TypeDate = CDate(.Fields("dtmTypeDate").Value)
                    End If
                    If IsDbNull(.Fields("lngAutoEnrolType").Value) Then
                        objNew.AutoEnrolType = -1
                    Else
                        objNew.AutoEnrolType = .Fields("lngAutoEnrolType").Value
                    End If
                    If IsDbNull(.Fields("dtmCreated").Value) Then
                        objNew.Created = #1/1/1800#
                    Else
                        objNew.Created = CDate(.Fields("dtmCreated").Value)
                    End If
                    If IsDbNull(.Fields("dtmModified").Value) Then
                        objNew.Modified = #1/1/1800#
                    Else
                        objNew.Modified = CDate(.Fields("dtmModified").Value)
                    End If
                    If IsDbNull(.Fields("blnSixteenthBDayLetters").Value) Then
                        ' A NULL boolean reads as False, so "not set" and "false" look the same
                        ' once copied.
                        objNew.SixteenthBDayLetters = False
                    Else
                        objNew.SixteenthBDayLetters = .Fields("blnSixteenthBDayLetters").Value
                    End If
                    If IsDbNull(.Fields("dtmPertinentDate").Value) Then
                        objNew.PertinentDate = #1/1/1800#
                    Else
                        objNew.PertinentDate = CDate(.Fields("dtmPertinentDate").Value)
                    End If
                    If IsDbNull(.Fields("lngenmLetterStatus").Value) Then
                        objNew.enmLetterStatus = -1
                    Else
                        objNew.enmLetterStatus = .Fields("lngenmLetterStatus").Value
                    End If
                    If IsDbNull(.Fields("lngenmSubmissionMethod").Value) Then
                        objNew.enmSubmissionMethod = -1
                    Else
                        objNew.enmSubmissionMethod = .Fields("lngenmSubmissionMethod").Value
                    End If
                    If IsDbNull(.Fields("dtmSubmissionSent").Value) Then
                        objNew.SubmissionSent = #1/1/1800#
                    Else
                        objNew.SubmissionSent = CDate(.Fields("dtmSubmissionSent").Value)
                    End If
                    If IsDbNull(.Fields("dtmLetterSent").Value) Then
                        objNew.LetterSent = #1/1/1800#
                    Else
                        objNew.LetterSent = CDate(.Fields("dtmLetterSent").Value)
                    End If
                    If IsDbNull(.Fields("lngenmSubmissionStatus").Value) Then
                        objNew.enmSubmissionStatus = -1
                    Else
                        objNew.enmSubmissionStatus = .Fields("lngenmSubmissionStatus").Value
                    End If

                    ' Without MoveNext the loop would never reach EOF and would keep adding
                    ' entries for the same row.
                    .MoveNext()
                Loop

                objNew = Nothing

                CopyRstToCollForAutoEnrolHistory = True

            Else

                ' Empty-recordset result; rcol is still assigned the empty collection below.
                CopyRstToCollForAutoEnrolHistory = False

            End If

        End With

        ' rcol is ByRef, so this sets the caller's variable. Clearing the local references
        ' afterwards does not affect the collection the caller now holds.
        rcol = objAutoEnrolHistorys

        objNew = Nothing
        objAutoEnrolHistorys = Nothing

        Exit Function

CopyRstToCollForAutoEnrolHistory_Error:

        With Err
            ' 3265 is ADO's item-not-found error, raised when a named field is missing from the
            ' recordset. Resume Next skips past the failing statement instead of aborting, so a
            ' recordset lacking a column still produces entries.
            If Err.Number = 3265 Then
                Resume Next
            End If
        If UCase(.Source) = UCase(My.Application.Info.Title) Then

           .Source = "clsQTACBL.CopyRstToCollForAutoEnrolHistory"
        End If

            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Appends the 8 audit fields as positional input parameters, guarding the three string fields
    ''' against Nothing. Like the other Append methods, it never returns False.
    ''' </summary>
    Private Function AppendAuditQueryParams(ByRef rcmdTorteTec As ADODB.Command, ByVal vobjAudit As clsAudit) As Boolean

        On Error GoTo AppendAuditQueryParams_Error

        With rcmdTorteTec
            .Parameters.Append(.CreateParameter("lngFKCompany:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjAudit.FKCompany))
            .Parameters.Append(.CreateParameter("lngFKEmployee:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjAudit.FKEmployee))
            .Parameters.Append(.CreateParameter("dtmDateChanged:", ADODB.DataTypeEnum.adDate, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjAudit.DateChanged))
            ' Date and time of the change are bound as two separate adDate parameters. The caller
            ' decides what each DateTime carries, and both are sent whole.
            .Parameters.Append(.CreateParameter("dtmTimeChanged:", ADODB.DataTypeEnum.adDate, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjAudit.TimeChanged))
            If vobjAudit.ChangeDescription Is Nothing Then vobjAudit.ChangeDescription = ""
            ' The change description and the old and new values are each bound with size 255.
            .Parameters.Append(.CreateParameter("strChangeDescription:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, vobjAudit.ChangeDescription))
            If vobjAudit.OldValue Is Nothing Then vobjAudit.OldValue = ""
            .Parameters.Append(.CreateParameter("strOldValue:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, vobjAudit.OldValue))
            If vobjAudit.NewValue Is Nothing Then vobjAudit.NewValue = ""
            .Parameters.Append(.CreateParameter("strNewValue:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, vobjAudit.NewValue))
            .Parameters.Append(.CreateParameter("blnProcessing:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjAudit.Processing))
        End With

        AppendAuditQueryParams = True

        Exit Function

AppendAuditQueryParams_Error:

        With Err
        If UCase(.Source) = UCase(My.Application.Info.Title) Then

           .Source = "clsQTACBL.AppendAuditQueryParams"
        End If

            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Appends the 6 bank account fields as positional input parameters. Each of the four string
    ''' fields is set to "" on the caller's object when Nothing before it is bound.
    ''' </summary>
    Private Function AppendBankAccountQueryParams(ByRef rcmdTorteTec As ADODB.Command, ByVal vobjBankAccount As clsBankAccount) As Boolean

        On Error GoTo AppendBankAccountQueryParams_Error

        With rcmdTorteTec
            .Parameters.Append(.CreateParameter("lngFKLUBank:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjBankAccount.FKLUBank))
            If vobjBankAccount.BankAccountNo Is Nothing Then vobjBankAccount.BankAccountNo = ""
            ' Declared varchar sizes are 15 for the account number, 50 for the name, and 25 each
            ' for the roll and autopay numbers.
            .Parameters.Append(.CreateParameter("strBankAccountNo:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 15, vobjBankAccount.BankAccountNo))
            If vobjBankAccount.BankAccountName Is Nothing Then vobjBankAccount.BankAccountName = ""
            .Parameters.Append(.CreateParameter("strBankAccountName:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjBankAccount.BankAccountName))
            If vobjBankAccount.BSocRollNo Is Nothing Then vobjBankAccount.BSocRollNo = ""
            .Parameters.Append(.CreateParameter("strBSocRollNo:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 25, vobjBankAccount.BSocRollNo))
            If vobjBankAccount.BOBSAutopayNo Is Nothing Then vobjBankAccount.BOBSAutopayNo = ""
            .Parameters.Append(.CreateParameter("strBOBSAutopayNo:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 25, vobjBankAccount.BOBSAutopayNo))
            ' The Blank flag goes last, so it must be the final placeholder in the matching query.
            .Parameters.Append(.CreateParameter("blnBlank:", ADODB.DataTypeEnum.adBoolean, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjBankAccount.Blank))
        End With

        ' Returns True only after all six parameters were appended; any failure goes to the
        ' handler and is re-raised.
        AppendBankAccountQueryParams = True

        Exit Function

AppendBankAccountQueryParams_Error:

        With Err
        If UCase(.Source) = UCase(My.Application.Info.Title) Then

           .Source = "clsQTACBL.AppendBankAccountQueryParams"
        End If

            .Raise(.Number, .Source, .Description)
        End With

    End Function

End Class
