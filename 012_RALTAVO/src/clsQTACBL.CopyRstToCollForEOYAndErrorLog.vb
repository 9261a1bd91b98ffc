' Copies the rows of an ADO recordset into one of three typed collections (end-of-year totals,
' end-of-year validations or error-log entries) by reading each named column and setting the
' matching property on a member obtained from a new collection. Each copier walks the whole
' recordset from its first row and turns a NULL column into a fixed default: -1 for lng columns, 0
' for dbl, False for bln, an empty string for str and a fixed early value for the one date column.
' The filled collection goes back through the ByRef rcol parameter, and the Boolean result is
' False when the recordset reports BOF. All three share one error pattern: a missing-column error
' is stepped over, and any other error is tagged with the procedure name and raised again to the
' caller. Option Strict Off lets each untyped field Value be assigned straight to a typed member
' property.
Option Strict Off
Option Explicit On

Imports System.Math
Imports VB = Microsoft.VisualBasic
Imports QTAC1617DAEOY

Partial Public Class clsQTACBL


#Region "CopyRstToColl Sub Routines"
    '******************************************************************************
    ' Name of Procedure: CopyRstToCollForEOYTotal
    '                             
    ' Purpose: Creates an EOYTotal collection object whitch is same format as the SQL Views 
    '         by copying the data from the passed in ADODB.RecordSet
    '         object.
    '******************************************************************************
    Private Function CopyRstToCollForEOYTotal(ByRef rst As ADODB.Recordset, ByRef rcol As clsEoytotals) As Boolean

        ' Any runtime error jumps to Err_Handler below, where Resume Next can carry the copy on
        ' past a column the recordset lacks.
        On Error GoTo Err_Handler

        Dim objNewMember As clsEoytotals
        Dim objCurrMember As clsEOYTotal

        ' objNewMember is the collection that will be handed back; objCurrMember is reassigned
        ' from Add on every row.
        objNewMember = New clsEoytotals
        objCurrMember = New clsEOYTotal

        With rst
            ' BOF is True for an empty recordset, so the Else branch covers the no-rows case.
            If Not .BOF Then
                ' MoveFirst rewinds, so rows before the recordset's current position are copied
                ' too.
                .MoveFirst()
                'Loop though recordset and create and add Members to collection    
                Do While Not .EOF
                    ' The object returned by Add receives this row's values, giving the collection
                    ' one member per recordset row.
                    objCurrMember = objNewMember.Add("")
                    ' Every column follows this shape: IsDBNull tests the raw field value and a
                    ' default replaces NULL. For example, a NULL lngMonthNumber gives MonthNumber
                    ' = -1, while a stored 3 gives 3.
                    If IsDBNull(.Fields("lngPKEOYTotal").Value) Then
                        objCurrMember.PKEOYTotal = -1
                    Else
                        objCurrMember.PKEOYTotal = .Fields("lngPKEOYTotal").Value
                    End If
                    If IsDBNull(.Fields("lngFKCompany").Value) Then
                        objCurrMember.FKCompany = -1
                    Else
                        objCurrMember.FKCompany = .Fields("lngFKCompany").Value
                    End If
                    If IsDBNull(.Fields("lngMonthNumber").Value) Then
                        objCurrMember.MonthNumber = -1
                    Else
                        objCurrMember.MonthNumber = .Fields("lngMonthNumber").Value
                    End If
                    ' Money columns default to 0 rather than -1. After the copy, a NULL
                    ' dblTaxFunding and a stored 0 both read as TaxFunding = 0 and cannot be told
                    ' apart.
                    If IsDBNull(.Fields("dblTaxFunding").Value) Then
                        objCurrMember.TaxFunding = 0
                    Else
                        objCurrMember.TaxFunding = .Fields("dblTaxFunding").Value
                    End If
                    If IsDBNull(.Fields("dblSAPSMPSPPSSPFunding").Value) Then
                        objCurrMember.SAPSMPSPPSSPFunding = 0
                    Else
                        objCurrMember.SAPSMPSPPSSPFunding = .Fields("dblSAPSMPSPPSSPFunding").Value
                    End If
                    If IsDBNull(.Fields("dblTaxCreditFunding").Value) Then
                        objCurrMember.TaxCreditFunding = 0
                    Else
                        objCurrMember.TaxCreditFunding = .Fields("dblTaxCreditFunding").Value
                    End If
                    If IsDBNull(.Fields("dblIncentive").Value) Then
                        objCurrMember.Incentive = 0
                    Else
                        objCurrMember.Incentive = .Fields("dblIncentive").Value
                    End If
                    If IsDBNull(.Fields("dblCISDeductions").Value) Then
                        objCurrMember.CISDeductions = 0
                    Else
                        objCurrMember.CISDeductions = .Fields("dblCISDeductions").Value
                    End If
                    If IsDBNull(.Fields("dblSubContractorPayments").Value) Then
                        objCurrMember.SubContractorPayments = 0
                    Else
                        objCurrMember.SubContractorPayments = .Fields("dblSubContractorPayments").Value
                    End If
                    If IsDBNull(.Fields("dblIRPayments").Value) Then
                        objCurrMember.IRPayments = 0
                    Else
                        objCurrMember.IRPayments = .Fields("dblIRPayments").Value
                    End If
                    If IsDBNull(.Fields("dblSSPRecovery").Value) Then
                        objCurrMember.SSPRecovery = 0
                    Else
                        objCurrMember.SSPRecovery = .Fields("dblSSPRecovery").Value
                    End If
                    If IsDBNull(.Fields("dblSMPRecovery").Value) Then
                        objCurrMember.SMPRecovery = 0
                    Else
                        objCurrMember.SMPRecovery = .Fields("dblSMPRecovery").Value
                    End If
                    If IsDBNull(.Fields("dblSMPNIComp").Value) Then
                        objCurrMember.SMPNIComp = 0
                    Else
                        objCurrMember.SMPNIComp = .Fields("dblSMPNIComp").Value
                    End If
                    If IsDBNull(.Fields("dblSPPRecovery").Value) Then
                        objCurrMember.SPPRecovery = 0
                    Else
                        objCurrMember.SPPRecovery = .Fields("dblSPPRecovery").Value
                    End If
                    If IsDBNull(.Fields("dblSPPNIComp").Value) Then
                        objCurrMember.SPPNIComp = 0
                    Else
                        objCurrMember.SPPNIComp = .Fields("dblSPPNIComp").Value
                    End If
                    If IsDBNull(.Fields("dblSAPRecovery").Value) Then
                        objCurrMember.SAPRecovery = 0
                    Else
                        objCurrMember.SAPRecovery = .Fields("dblSAPRecovery").Value
                    End If
                    If IsDBNull(.Fields("dblSAPNIComp").Value) Then
                        objCurrMember.SAPNIComp = 0
                    Else
                        objCurrMember.SAPNIComp = .Fields("dblSAPNIComp").Value
                    End If
                    If IsDBNull(.Fields("dblCalculatedIRReturns").Value) Then
                        objCurrMember.CalculatedIRReturns = 0
                    Else
                        objCurrMember.CalculatedIRReturns = .Fields("dblCalculatedIRReturns").Value
                    End If
                    ' Flag columns become False when NULL; a non-NULL value is converted to the
                    ' property's type by the late-bound assignment.
                    If IsDBNull(.Fields("blnAlreadySentByBacs").Value) Then
                        objCurrMember.AlreadySentByBacs = False
                    Else
                        objCurrMember.AlreadySentByBacs = .Fields("blnAlreadySentByBacs").Value
                    End If
                    ' Text columns become an empty string when NULL, so NULL and an empty stored
                    ' string look the same to callers.
                    If IsDBNull(.Fields("strCISMRCorrelationID").Value) Then
                        objCurrMember.CISMRCorrelationID = ""
                    Else
                        objCurrMember.CISMRCorrelationID = .Fields("strCISMRCorrelationID").Value
                    End If
                    If IsDBNull(.Fields("strCISMRStatus").Value) Then
                        objCurrMember.CISMRStatus = ""
                    Else
                        objCurrMember.CISMRStatus = .Fields("strCISMRStatus").Value
                    End If
                    If IsDBNull(.Fields("strCISMRError").Value) Then
                        objCurrMember.CISMRError = ""
                    Else
                        objCurrMember.CISMRError = .Fields("strCISMRError").Value
                    End If
                    If IsDBNull(.Fields("dblOverpaymentWithheld").Value) Then
                        objCurrMember.OverpaymentWithheld = 0
                    Else
                        objCurrMember.OverpaymentWithheld = .Fields("dblOverpaymentWithheld").Value
                    End If
                    If IsDBNull(.Fields("dblASPPRecovery").Value) Then
                        objCurrMember.ASPPRecovery = 0
                    Else
                        objCurrMember.ASPPRecovery = .Fields("dblASPPRecovery").Value
                    End If
                    If IsDBNull(.Fields("dblASPPCompensation").Value) Then
                        objCurrMember.ASPPCompensation = 0
                    Else
                        objCurrMember.ASPPCompensation = .Fields("dblASPPCompensation").Value
                    End If
                    If IsDBNull(.Fields("dblOSPPRecovery").Value) Then
                        objCurrMember.OSPPRecovery = 0
                    Else
                        objCurrMember.OSPPRecovery = .Fields("dblOSPPRecovery").Value
                    End If
                    If IsDBNull(.Fields("dblOSPPCompensation").Value) Then
                        objCurrMember.OSPPCompensation = 0
                    Else
                        objCurrMember.OSPPCompensation = .Fields("dblOSPPCompensation").Value
                    End If
                    ' This link column uses -1 for NULL, like the key and company columns at the
                    ' top of the row.
                    If IsDBNull(.Fields("lngFKRTILog").Value) Then
                        objCurrMember.FKRTILog = -1
                    Else
                        objCurrMember.FKRTILog = .Fields("lngFKRTILog").Value
                    End If
                    If IsDBNull(.Fields("strRTIError").Value) Then
                        objCurrMember.RTIError = ""
                    Else
                        objCurrMember.RTIError = .Fields("strRTIError").Value
                    End If
                    If IsDBNull(.Fields("dblNICHoliday").Value) Then
                        objCurrMember.NICHoliday = 0
                    Else
                        objCurrMember.NICHoliday = .Fields("dblNICHoliday").Value
                    End If
                    If IsDBNull(.Fields("strNotes").Value) Then
                        objCurrMember.Notes = ""
                    Else
                        objCurrMember.Notes = .Fields("strNotes").Value
                    End If
                    If IsDBNull(.Fields("strNotes2").Value) Then
                        objCurrMember.Notes2 = ""
                    Else
                        objCurrMember.Notes2 = .Fields("strNotes2").Value
                    End If
                    If IsDBNull(.Fields("blnP32ReportRun").Value) Then
                        objCurrMember.P32ReportRun = False
                    Else
                        objCurrMember.P32ReportRun = .Fields("blnP32ReportRun").Value
                    End If
                    If IsDBNull(.Fields("dblEmploymentAllowance").Value) Then
                        objCurrMember.EmploymentAllowance = 0
                    Else
                        objCurrMember.EmploymentAllowance = .Fields("dblEmploymentAllowance").Value
                    End If

                    '2015.01.005 Added the ShPP Compensation columns
                    If IsDBNull(.Fields("dblShPPRecovery").Value) Then
                        ' The two ShPP columns are read like the other dbl columns; if a recordset
                        ' lacks them, error 3265 is stepped over and the row's copy carries on.
                        objCurrMember.ShPPRecovery = 0
                    Else
                        objCurrMember.ShPPRecovery = .Fields("dblShPPRecovery").Value
                    End If

                    If IsDBNull(.Fields("dblShPPCompensation").Value) Then
                        objCurrMember.ShPPCompensation = 0
                    Else
                        objCurrMember.ShPPCompensation = .Fields("dblShPPCompensation").Value
                    End If


                    If IsDBNull(.Fields("dblEmpAllowanceDue").Value) Then
                        objCurrMember.EmpAllowanceDue = 0
                    Else
                        objCurrMember.EmpAllowanceDue = .Fields("dblEmpAllowanceDue").Value
                    End If


                    If IsDBNull(.Fields("lngWPKEOYTotal").Value) Then
                        objCurrMember.WPKEOYTotal = -1
                    Else
                        objCurrMember.WPKEOYTotal = .Fields("lngWPKEOYTotal").Value
                    End If
                    ' A NULL lngenmPortalRowStatus becomes -1, which is what code reading
                    ' enmPortalRowStatus sees for an unset status.
                    If IsDBNull(.Fields("lngenmPortalRowStatus").Value) Then
                        objCurrMember.enmPortalRowStatus = -1
                    Else
                        objCurrMember.enmPortalRowStatus = .Fields("lngenmPortalRowStatus").Value
                    End If

                    ' MoveNext must stay the last step of the loop body; without it EOF never
                    ' becomes True and members are added without end.
                    .MoveNext()
                Loop
                ' Releasing this reference leaves the member itself in the collection.
                objCurrMember = Nothing
                CopyRstToCollForEOYTotal = True
            Else
                ' No rows still yields a collection: control falls through to the assignment
                ' below, so rcol receives an empty collection and the result is False.
                CopyRstToCollForEOYTotal = False
            End If
        End With

        ' Because rcol is ByRef, this replaces the caller's variable. It is reached only on the
        ' normal path, so when an error is raised the caller's variable is left as it was.
        rcol = objNewMember
        objCurrMember = Nothing
        objNewMember = Nothing

        ' Exit Function keeps the normal path from running into the handler code.
        Exit Function

Err_Handler:

        ' ADO error 3265 means a name was not found in the Fields collection. Resume Next
        ' continues at the statement after the failing one, so a recordset missing some of the
        ' columns above does not abort the copy.
        If Err.Number = 3265 Then
            Resume Next
        End If

        ' When Err.Source matches the application title, compared without regard to case, it is
        ' replaced by this procedure's qualified name; a source naming any other component passes
        ' through unchanged.
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            'Assign the Proc Name to the Source property to indicate where the error occurred
            ' Replaced the proc name variable PROC_NAME w/ the literal
            '                associated w/ it because PROC_NAME is private and can be referred
            '                to only w/in the context of the same class module.
            Err.Source = "clsQTACBL.CopyRstToCollForEOYTotal"
        End If
        ' Re-raising with the same number and description hands every error other than 3265 to the
        ' caller, which must handle it.
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function


    '******************************************************************************
    ' Name of Procedure: CopyRstToCollForEOYValidation                             
    ' Purpose: Creates an EOYValidation collection object whitch is same format as the SQL Views 
    '         by copying the data from the passed in ADODB.RecordSet
    '         object.
    ' Parameters:    ByRef ADODB.Recordset rst    - Recordset to copy data from
    '******************************************************************************
    Private Function CopyRstToCollForEOYValidation(ByRef rst As ADODB.Recordset, ByRef rcol As clsEOYValidations) As Boolean

        ' Uses the same copy pattern as CopyRstToCollForEOYTotal with six columns: the key,
        ' company link and pay period default to -1 when NULL, and the three text columns default
        ' to an empty string.
        On Error GoTo Err_Handler

        Dim objNewMember As clsEOYValidations
        Dim objCurrMember As clsEOYValidation

        objNewMember = New clsEOYValidations
        objCurrMember = New clsEOYValidation

        With rst
            ' When BOF is True the result is False and rcol still receives an empty collection;
            ' otherwise the whole recordset is copied from its first row.
            If Not .BOF Then
                .MoveFirst()
                'Loop though recordset and create and add Members to collection    
                Do While Not .EOF
                    objCurrMember = objNewMember.Add("")
                    If IsDBNull(.Fields("lngPKEOYValidation").Value) Then
                        objCurrMember.PKEOYValidation = -1
                    Else
                        objCurrMember.PKEOYValidation = .Fields("lngPKEOYValidation").Value
                    End If
                    If IsDBNull(.Fields("lngFKCompany").Value) Then
                        objCurrMember.FKCompany = -1
                    Else
                        objCurrMember.FKCompany = .Fields("lngFKCompany").Value
                    End If
                    If IsDBNull(.Fields("strDescription").Value) Then
                        objCurrMember.Description = ""
                    Else
                        objCurrMember.Description = .Fields("strDescription").Value
                    End If
                    If IsDBNull(.Fields("strEmployeeName").Value) Then
                        objCurrMember.EmployeeName = ""
                    Else
                        objCurrMember.EmployeeName = .Fields("strEmployeeName").Value
                    End If
                    If IsDBNull(.Fields("strEmployeeStaffNo").Value) Then
                        objCurrMember.EmployeeStaffNo = ""
                    Else
                        objCurrMember.EmployeeStaffNo = .Fields("strEmployeeStaffNo").Value
                    End If
                    ' A row whose lngPayPeriod is NULL and whose strEmployeeStaffNo holds A12
                    ' yields PayPeriod = -1 and EmployeeStaffNo = A12.
                    If IsDBNull(.Fields("lngPayPeriod").Value) Then
                        objCurrMember.PayPeriod = -1
                    Else
                        objCurrMember.PayPeriod = .Fields("lngPayPeriod").Value
                    End If

                    ' Advancing here is what lets the loop reach EOF and stop.
                    .MoveNext()
                Loop
                objCurrMember = Nothing
                CopyRstToCollForEOYValidation = True
            Else
                CopyRstToCollForEOYValidation = False
            End If
        End With

        ' The caller's rcol is replaced only on this normal path, never after a re-raised error.
        rcol = objNewMember
        objCurrMember = Nothing
        objNewMember = Nothing

        Exit Function

Err_Handler:

        ' A missing column (ADO error 3265) is skipped with Resume Next, so the remaining columns
        ' and rows are still copied.
        If Err.Number = 3265 Then
            Resume Next
        End If

        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            'Assign the Proc Name to the Source property to indicate where the error occurred
            ' Replaced the proc name variable PROC_NAME w/ the literal
            '                associated w/ it because PROC_NAME is private and can be referred
            '                to only w/in the context of the same class module.
            Err.Source = "clsQTACBL.CopyRstToCollForEOYValidation"
        End If
        ' Every other error reaches the caller, tagged with this procedure's name when its source
        ' matched the application title.
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

    '******************************************************************************
    ' Name of Procedure: CopyRstToCollForErrorLog                             
    ' Purpose: Creates an ErrorLog collection object whitch is same format as the SQL Views 
    '         by copying the data from the passed in ADODB.RecordSet
    '         object.
    ' Parameters:    ByRef ADODB.Recordset rst    - Recordset to copy data from
    '******************************************************************************
    Private Function CopyRstToCollForErrorLog(ByRef rst As ADODB.Recordset, ByRef rcol As clsErrorLogs) As Boolean

        ' Uses the same pattern for error-log rows: two lng columns, three text columns and one
        ' date column.
        On Error GoTo Err_Handler
        Dim objNewMember As clsErrorLogs
        Dim objCurrMember As clsErrorLog
        objNewMember = New clsErrorLogs
        objCurrMember = New clsErrorLog
        With rst
            ' An empty recordset takes the Else branch, returning False with an empty collection.
            If Not .BOF Then
                .MoveFirst()
                'Loop though recordset and create and add Members to collection    
                Do While Not .EOF
                    objCurrMember = objNewMember.Add("")
                    ' A NULL lngPKErrorLog or lngErrorNumber becomes -1, so afterwards a stored -1
                    ' and a NULL look the same.
                    If IsDBNull(.Fields("lngPKErrorLog").Value) Then
                        objCurrMember.PKErrorLog = -1
                    Else
                        objCurrMember.PKErrorLog = .Fields("lngPKErrorLog").Value
                    End If
                    If IsDBNull(.Fields("dtmErrorDate").Value) Then
                        ' A NULL dtmErrorDate becomes #1/1/1800#, so a missing date reads as that
                        ' fixed value rather than as an empty Date.
                        objCurrMember.ErrorDate = #1/1/1800#
                    Else
                        objCurrMember.ErrorDate = .Fields("dtmErrorDate").Value
                    End If
                    If IsDBNull(.Fields("strUserName").Value) Then
                        objCurrMember.UserName = ""
                    Else
                        objCurrMember.UserName = .Fields("strUserName").Value
                    End If
                    If IsDBNull(.Fields("lngErrorNumber").Value) Then
                        objCurrMember.ErrorNumber = -1
                    Else
                        objCurrMember.ErrorNumber = .Fields("lngErrorNumber").Value
                    End If
                    If IsDBNull(.Fields("strErrorDescription").Value) Then
                        objCurrMember.ErrorDescription = ""
                    Else
                        objCurrMember.ErrorDescription = .Fields("strErrorDescription").Value
                    End If
                    If IsDBNull(.Fields("strErrorSource").Value) Then
                        objCurrMember.ErrorSource = ""
                    Else
                        objCurrMember.ErrorSource = .Fields("strErrorSource").Value
                    End If
                    ' MoveNext must stay last in the loop body so that EOF is eventually reached.
                    .MoveNext()
                Loop
                objCurrMember = Nothing
                CopyRstToCollForErrorLog = True
            Else
                ' False here still leads to rcol being set to an empty collection below.
                CopyRstToCollForErrorLog = False
            End If
        End With
        ' The ByRef assignment hands the collection to the caller only when no error was
        ' re-raised.
        rcol = objNewMember
        objCurrMember = Nothing
        objNewMember = Nothing
        ' Exit Function stops the normal path before the handler.
        Exit Function

Err_Handler:

        ' Error 3265 (field name not found) is resumed at the next statement, so a view without
        ' one of these columns still copies.
        If Err.Number = 3265 Then
            Resume Next
        End If

        ' The source is rewritten only when it matches the application title, compared without
        ' regard to case.
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            'Assign the Proc Name to the Source property to indicate where the error occurred
            ' Replaced the proc name variable PROC_NAME w/ the literal
            '                associated w/ it because PROC_NAME is private and can be referred
            '                to only w/in the context of the same class module.
            Err.Source = "clsQTACBL.CopyRstToCollForErrorLog"
        End If
        ' All errors other than 3265 propagate to the caller with their original number and
        ' description.
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function

#End Region


End Class
