' Moves employee ASPP records between business objects and ADO in both directions, as part of the
' partial class clsQTACBL. AppendEmployeeASPPQueryParams turns one clsEmployeeASPP into an ordered
' list of input parameters on an ADODB.Command. CopyRstToCollForEmployeeASPP walks a recordset row
' by row and builds a clsEmployeeASPPs collection from it. Both routines report failure by
' re-raising the error, after tagging errors raised inside this application with the class and
' method name. When reading, null database values become fixed defaults: empty string, -1, 0,
' False or the date 1/1/1800.
Imports QTAC1617DAEOY
Imports ADODB.DataTypeEnum
Imports ADODB.ParameterDirectionEnum
Partial Public Class clsQTACBL

    ''' <summary>
    ''' Appends 32 input parameters, one per stored property except the primary key, and returns
    ''' True once all are appended. Existing parameters on the command are left in place and new
    ''' ones go after them. ADO binds parameters by position unless the command's NamedParameters is
    ''' set, so this append order has to match the order the query declares its parameters.
    ''' Reordering or inserting a line here shifts every later value into the wrong slot.
    ''' </summary>
    Private Function AppendEmployeeASPPQueryParams(ByRef rcmdTorteTec As ADODB.Command, vobjEmployeeASPP As clsEmployeeASPP) As Boolean

        ' Any failure while building a parameter jumps to the handler, which re-raises it, so the
        ' caller never receives False from this function.
        On Error GoTo AppendEmployeeASPPQueryParams_Error

        ' Values go across unchanged, with no sentinel handling. A date read back as 1/1/1800 by
        ' CopyRstToCollForEmployeeASPP is written as that literal date, and a key of -1 is written
        ' as -1.
        With rcmdTorteTec
            .Parameters.Append(.CreateParameter("lngFKEmployee:", adInteger, adParamInput, , vobjEmployeeASPP.FKEmployee))
            .Parameters.Append(.CreateParameter("dtmDOBorAdoptionCertIssued:", adDate, adParamInput, , vobjEmployeeASPP.DOBorAdoptionCertIssued))
            .Parameters.Append(.CreateParameter("blnAdoption:", adBoolean, adParamInput, , vobjEmployeeASPP.Adoption))
            .Parameters.Append(.CreateParameter("dtmExpectedDateofBirthOrAdoption:", adDate, adParamInput, , vobjEmployeeASPP.ExpectedDateofBirthOrAdoption))
            .Parameters.Append(.CreateParameter("dtmActualDateofBirthOrAdoption:", adDate, adParamInput, , vobjEmployeeASPP.ActualDateofBirthOrAdoption))
            .Parameters.Append(.CreateParameter("dtmLeaveStartDate:", adDate, adParamInput, , vobjEmployeeASPP.LeaveStartDate))
            .Parameters.Append(.CreateParameter("dtmLeaveStopDate:", adDate, adParamInput, , vobjEmployeeASPP.LeaveStopDate))
            .Parameters.Append(.CreateParameter("blnSelfCertSlipProvided:", adBoolean, adParamInput, , vobjEmployeeASPP.SelfCertSlipProvided))
            ' Each string property that is Nothing is set to "" on the caller's object itself
            ' before binding, so the object passed in is changed by this call. The parameter then
            ' carries an empty string, not a null.
            If vobjEmployeeASPP.Surname Is Nothing Then vobjEmployeeASPP.Surname = ""
            .Parameters.Append(.CreateParameter("strSurname:", adVarChar, adParamInput, 50, vobjEmployeeASPP.Surname))
            If vobjEmployeeASPP.Forenames Is Nothing Then vobjEmployeeASPP.Forenames = ""
            .Parameters.Append(.CreateParameter("strForenames:", adVarChar, adParamInput, 50, vobjEmployeeASPP.Forenames))
            If vobjEmployeeASPP.Address1 Is Nothing Then vobjEmployeeASPP.Address1 = ""
            .Parameters.Append(.CreateParameter("strAddress1:", adVarChar, adParamInput, 50, vobjEmployeeASPP.Address1))
            If vobjEmployeeASPP.Address2 Is Nothing Then vobjEmployeeASPP.Address2 = ""
            .Parameters.Append(.CreateParameter("strAddress2:", adVarChar, adParamInput, 50, vobjEmployeeASPP.Address2))
            If vobjEmployeeASPP.Address3 Is Nothing Then vobjEmployeeASPP.Address3 = ""
            .Parameters.Append(.CreateParameter("strAddress3:", adVarChar, adParamInput, 50, vobjEmployeeASPP.Address3))
            If vobjEmployeeASPP.Address4 Is Nothing Then vobjEmployeeASPP.Address4 = ""
            .Parameters.Append(.CreateParameter("strAddress4:", adVarChar, adParamInput, 50, vobjEmployeeASPP.Address4))
            If vobjEmployeeASPP.NINumber Is Nothing Then vobjEmployeeASPP.NINumber = ""
            ' The declared sizes differ by field: 50 characters for names and addresses, 9 here,
            ' 10 for the two postcodes and 1 for the status flag.
            .Parameters.Append(.CreateParameter("strNINumber:", adVarChar, adParamInput, 9, vobjEmployeeASPP.NINumber))
            .Parameters.Append(.CreateParameter("dtmSMPStartDate:", adDate, adParamInput, , vobjEmployeeASPP.SMPStartDate))
            .Parameters.Append(.CreateParameter("dtmReturnToWorkDate:", adDate, adParamInput, , vobjEmployeeASPP.ReturnToWorkDate))
            If vobjEmployeeASPP.EmployersCompanyName Is Nothing Then vobjEmployeeASPP.EmployersCompanyName = ""
            .Parameters.Append(.CreateParameter("strEmployersCompanyName:", adVarChar, adParamInput, 50, vobjEmployeeASPP.EmployersCompanyName))
            If vobjEmployeeASPP.EmployerAddress1 Is Nothing Then vobjEmployeeASPP.EmployerAddress1 = ""
            .Parameters.Append(.CreateParameter("strEmployerAddress1:", adVarChar, adParamInput, 50, vobjEmployeeASPP.EmployerAddress1))
            If vobjEmployeeASPP.EmployerAddress2 Is Nothing Then vobjEmployeeASPP.EmployerAddress2 = ""
            .Parameters.Append(.CreateParameter("strEmployerAddress2:", adVarChar, adParamInput, 50, vobjEmployeeASPP.EmployerAddress2))
            If vobjEmployeeASPP.EmployerAddress3 Is Nothing Then vobjEmployeeASPP.EmployerAddress3 = ""
            .Parameters.Append(.CreateParameter("strEmployerAddress3:", adVarChar, adParamInput, 50, vobjEmployeeASPP.EmployerAddress3))
            If vobjEmployeeASPP.EmployerAddress4 Is Nothing Then vobjEmployeeASPP.EmployerAddress4 = ""
            .Parameters.Append(.CreateParameter("strEmployerAddress4:", adVarChar, adParamInput, 50, vobjEmployeeASPP.EmployerAddress4))
            .Parameters.Append(.CreateParameter("blnDeceased:", adBoolean, adParamInput, , vobjEmployeeASPP.Deceased))
            .Parameters.Append(.CreateParameter("dtmDateOfDeath:", adDate, adParamInput, , vobjEmployeeASPP.DateOfDeath))
            ' Integer fields such as this one, the week number and the log key are passed as
            ' adInteger, and the two earnings figures below as adDouble, with no rounding applied.
            .Parameters.Append(.CreateParameter("lngBasicPayAdjustmentType:", adInteger, adParamInput, , vobjEmployeeASPP.BasicPayAdjustmentType))
            .Parameters.Append(.CreateParameter("dblAverageWeeklyEarnings:", adDouble, adParamInput, , vobjEmployeeASPP.AverageWeeklyEarnings))
            .Parameters.Append(.CreateParameter("dblLELOfCurrentTaxYear:", adDouble, adParamInput, , vobjEmployeeASPP.LELOfCurrentTaxYear))
            If vobjEmployeeASPP.PostCode Is Nothing Then vobjEmployeeASPP.PostCode = ""
            .Parameters.Append(.CreateParameter("strPostcode:", adVarChar, adParamInput, 10, vobjEmployeeASPP.PostCode))
            If vobjEmployeeASPP.EmployerPostCode Is Nothing Then vobjEmployeeASPP.EmployerPostCode = ""
            .Parameters.Append(.CreateParameter("strEmployerPostcode:", adVarChar, adParamInput, 10, vobjEmployeeASPP.EmployerPostCode))
            .Parameters.Append(.CreateParameter("lngLatestWeekNo:", adInteger, adParamInput, , vobjEmployeeASPP.LatestWeekNo))
            .Parameters.Append(.CreateParameter("lngFKRTILog:", adInteger, adParamInput, , vobjEmployeeASPP.FKRTILog))
            If vobjEmployeeASPP.FPSStatus Is Nothing Then vobjEmployeeASPP.FPSStatus = ""
            ' This is the last parameter appended, so any new column added to the query's
            ' parameter list must be appended in the matching position.
            .Parameters.Append(.CreateParameter("strFPSStatus:", adVarChar, adParamInput, 1, vobjEmployeeASPP.FPSStatus))
        End With

        ' Reached only when every Append succeeded.
        AppendEmployeeASPPQueryParams = True

        Exit Function

' Errors whose Source is the application title were raised inside this program. They are
' relabelled with this method's name so the caller can see where they came from, while errors from
' ADO or other components keep their own source.
AppendEmployeeASPPQueryParams_Error:

        With Err
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.AppendEmployeeASPPQueryParams"
            End If
            ' Re-raising passes the original number and description up to the caller unchanged.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Builds a new clsEmployeeASPPs from every row of the recordset and hands it back through
    ''' rcol. It returns True when the recordset had rows and False when it was empty. In both cases
    ''' rcol is replaced, so on an empty recordset the caller gets a fresh collection rather than
    ''' Nothing or its old one.
    ''' </summary>
    Private Function CopyRstToCollForEmployeeASPP(ByRef rst As ADODB.Recordset, ByRef rcol As clsEmployeeASPPs) As Boolean

        On Error GoTo CopyRstToCollForEmployeeASPP_Error

        Dim blnOK As Boolean, cll As New clsEmployeeASPPs
        Dim objEmployeeASPP As New clsEmployeeASPP

        With rst
            ' An empty recordset is positioned at BOF, so that case skips the loop entirely. For
            ' example, zero rows gives False and an empty collection, while two rows give True and
            ' two filled objects.
            If Not .BOF Then
                ' Rewinds before looping so rows already passed by the cursor are still copied.
                .MoveFirst()
                Do While Not .EOF
                    ' Each row gets the object that cll.Add returns, and every following
                    ' assignment fills that object one column at a time.
                    objEmployeeASPP = cll.Add("")
                    ' Nulls in key and integer columns become -1, so a row with a null FKRTILog
                    ' reads back as FKRTILog = -1 instead of failing the assignment.
                    If IsDBNull(.Fields("lngPKEmployeeASPP").Value) Then
                        objEmployeeASPP.PKEmployeeASPP = -1
                    Else
                        objEmployeeASPP.PKEmployeeASPP = .Fields("lngPKEmployeeASPP").Value
                    End If
                    If IsDBNull(.Fields("lngFKEmployee").Value) Then
                        objEmployeeASPP.FKEmployee = -1
                    Else
                        objEmployeeASPP.FKEmployee = .Fields("lngFKEmployee").Value
                    End If
                    If IsDBNull(.Fields("dtmDOBorAdoptionCertIssued").Value) Then
                        ' Nulls in date columns become 1/1/1800 because a Date property cannot
                        ' hold DBNull. Callers must treat that date as "no value".
                        objEmployeeASPP.DOBorAdoptionCertIssued = #1/1/1800#
                    Else
                        objEmployeeASPP.DOBorAdoptionCertIssued = .Fields("dtmDOBorAdoptionCertIssued").Value
                    End If
                    If IsDBNull(.Fields("blnAdoption").Value) Then
                        ' Nulls in Boolean columns become False (CBool(0)), so a null and a stored
                        ' False cannot be told apart after the copy.
                        objEmployeeASPP.Adoption = CBool(0)
                    Else
                        objEmployeeASPP.Adoption = .Fields("blnAdoption").Value
                    End If
                    If IsDBNull(.Fields("dtmExpectedDateofBirthOrAdoption").Value) Then
                        objEmployeeASPP.ExpectedDateofBirthOrAdoption = #1/1/1800#
                    Else
                        objEmployeeASPP.ExpectedDateofBirthOrAdoption = .Fields("dtmExpectedDateofBirthOrAdoption").Value
                    End If
                    If IsDBNull(.Fields("dtmActualDateofBirthOrAdoption").Value) Then
                        objEmployeeASPP.ActualDateofBirthOrAdoption = #1/1/1800#
                    Else
                        objEmployeeASPP.ActualDateofBirthOrAdoption = .Fields("dtmActualDateofBirthOrAdoption").Value
                    End If
                    If IsDBNull(.Fields("dtmLeaveStartDate").Value) Then
                        objEmployeeASPP.LeaveStartDate = #1/1/1800#
                    Else
                        objEmployeeASPP.LeaveStartDate = .Fields("dtmLeaveStartDate").Value
                    End If
                    If IsDBNull(.Fields("dtmLeaveStopDate").Value) Then
                        objEmployeeASPP.LeaveStopDate = #1/1/1800#
                    Else
                        objEmployeeASPP.LeaveStopDate = .Fields("dtmLeaveStopDate").Value
                    End If
                    If IsDBNull(.Fields("blnSelfCertSlipProvided").Value) Then
                        objEmployeeASPP.SelfCertSlipProvided = CBool(0)
                    Else
                        objEmployeeASPP.SelfCertSlipProvided = .Fields("blnSelfCertSlipProvided").Value
                    End If
                    If IsDBNull(.Fields("strSurname").Value) Then
                        objEmployeeASPP.Surname = ""
                    Else
                        objEmployeeASPP.Surname = .Fields("strSurname").Value
                    End If
                    If IsDBNull(.Fields("strForenames").Value) Then
                        objEmployeeASPP.Forenames = ""
                    Else
                        objEmployeeASPP.Forenames = .Fields("strForenames").Value
                    End If
                    If IsDBNull(.Fields("strAddress1").Value) Then
                        objEmployeeASPP.Address1 = ""
                    Else
                        objEmployeeASPP.Address1 = .Fields("strAddress1").Value
                    End If
                    If IsDBNull(.Fields("strAddress2").Value) Then
                        objEmployeeASPP.Address2 = ""
                    Else
                        objEmployeeASPP.Address2 = .Fields("strAddress2").Value
                    End If
                    If IsDBNull(.Fields("strAddress3").Value) Then
                        objEmployeeASPP.Address3 = ""
                    Else
                        objEmployeeASPP.Address3 = .Fields("strAddress3").Value
                    End If
                    If IsDBNull(.Fields("strAddress4").Value) Then
                        objEmployeeASPP.Address4 = ""
                    Else
                        objEmployeeASPP.Address4 = .Fields("strAddress4").Value
                    End If
                    If IsDBNull(.Fields("strNINumber").Value) Then
                        objEmployeeASPP.NINumber = ""
                    Else
                        objEmployeeASPP.NINumber = .Fields("strNINumber").Value
                    End If
                    If IsDBNull(.Fields("dtmSMPStartDate").Value) Then
                        objEmployeeASPP.SMPStartDate = #1/1/1800#
                    Else
                        objEmployeeASPP.SMPStartDate = .Fields("dtmSMPStartDate").Value
                    End If
                    If IsDBNull(.Fields("dtmReturnToWorkDate").Value) Then
                        objEmployeeASPP.ReturnToWorkDate = #1/1/1800#
                    Else
                        objEmployeeASPP.ReturnToWorkDate = .Fields("dtmReturnToWorkDate").Value
                    End If
                    If IsDBNull(.Fields("strEmployersCompanyName").Value) Then
                        objEmployeeASPP.EmployersCompanyName = ""
                    Else
                        objEmployeeASPP.EmployersCompanyName = .Fields("strEmployersCompanyName").Value
                    End If
                    If IsDBNull(.Fields("strEmployerAddress1").Value) Then
                        objEmployeeASPP.EmployerAddress1 = ""
                    Else
                        objEmployeeASPP.EmployerAddress1 = .Fields("strEmployerAddress1").Value
                    End If
                    If IsDBNull(.Fields("strEmployerAddress2").Value) Then
                        objEmployeeASPP.EmployerAddress2 = ""
                    Else
                        objEmployeeASPP.EmployerAddress2 = .Fields("strEmployerAddress2").Value
                    End If
                    If IsDBNull(.Fields("strEmployerAddress3").Value) Then
                        objEmployeeASPP.EmployerAddress3 = ""
                    Else
                        objEmployeeASPP.EmployerAddress3 = .Fields("strEmployerAddress3").Value
                    End If
                    If IsDBNull(.Fields("strEmployerAddress4").Value) Then
                        objEmployeeASPP.EmployerAddress4 = ""
                    Else
                        objEmployeeASPP.EmployerAddress4 = .Fields("strEmployerAddress4").Value
                    End If
                    If IsDBNull(.Fields("blnDeceased").Value) Then
                        objEmployeeASPP.Deceased = CBool(0)
                    Else
                        objEmployeeASPP.Deceased = .Fields("blnDeceased").Value
                    End If
                    If IsDBNull(.Fields("dtmDateOfDeath").Value) Then
                        objEmployeeASPP.DateOfDeath = #1/1/1800#
                    Else
                        objEmployeeASPP.DateOfDeath = .Fields("dtmDateOfDeath").Value
                    End If
                    If IsDBNull(.Fields("lngBasicPayAdjustmentType").Value) Then
                        ' Follows the same -1 rule as the key columns.
                        objEmployeeASPP.BasicPayAdjustmentType = -1
                    Else
                        objEmployeeASPP.BasicPayAdjustmentType = .Fields("lngBasicPayAdjustmentType").Value
                    End If
                    If IsDBNull(.Fields("dblAverageWeeklyEarnings").Value) Then
                        ' Nulls in the two Double columns become 0, so a null and a stored 0 read
                        ' back the same.
                        objEmployeeASPP.AverageWeeklyEarnings = CDbl(0)
                    Else
                        objEmployeeASPP.AverageWeeklyEarnings = .Fields("dblAverageWeeklyEarnings").Value
                    End If
                    If IsDBNull(.Fields("dblLELOfCurrentTaxYear").Value) Then
                        objEmployeeASPP.LELOfCurrentTaxYear = CDbl(0)
                    Else
                        objEmployeeASPP.LELOfCurrentTaxYear = .Fields("dblLELOfCurrentTaxYear").Value
                    End If
                    If IsDBNull(.Fields("strPostcode").Value) Then
                        objEmployeeASPP.PostCode = ""
                    Else
                        objEmployeeASPP.PostCode = .Fields("strPostcode").Value
                    End If
                    If IsDBNull(.Fields("strEmployerPostcode").Value) Then
                        objEmployeeASPP.EmployerPostCode = ""
                    Else
                        objEmployeeASPP.EmployerPostCode = .Fields("strEmployerPostcode").Value
                    End If
                    ' The week number and FKRTILog use -1 for null, the same as the keys.
                    If IsDBNull(.Fields("lngLatestWeekNo").Value) Then
                        objEmployeeASPP.LatestWeekNo = -1
                    Else
                        objEmployeeASPP.LatestWeekNo = .Fields("lngLatestWeekNo").Value
                    End If

                    If IsDBNull(.Fields("lngFKRTILog").Value) Then
                        objEmployeeASPP.FKRTILog = -1
                    Else
                        objEmployeeASPP.FKRTILog = .Fields("lngFKRTILog").Value
                    End If

                    ' Nulls in this one-character status become "", matching what
                    ' AppendEmployeeASPPQueryParams sends when the property is Nothing.
                    If IsDBNull(.Fields("strFPSStatus").Value) Then
                        objEmployeeASPP.FPSStatus = ""
                    Else
                        objEmployeeASPP.FPSStatus = .Fields("strFPSStatus").Value
                    End If

                    ' Without MoveNext the loop would never reach EOF and would keep adding copies
                    ' of the same row.
                    .MoveNext()
                Loop

                objEmployeeASPP = Nothing
                blnOK = True

            Else

                ' Reached only for an empty recordset, and rcol still receives the empty
                ' collection below.
                blnOK = False

            End If

        End With

        ' Assigns the collection built here to the caller's variable. Setting cll to Nothing
        ' afterwards clears only the local reference.
        rcol = cll

        objEmployeeASPP = Nothing
        cll = Nothing
        CopyRstToCollForEmployeeASPP = blnOK

        Exit Function

CopyRstToCollForEmployeeASPP_Error:

        With Err
            ' ADO raises 3265 when a named field is not in the recordset's Fields collection.
            ' Resuming at the next statement lets the copy continue when the query omits one of
            ' these columns, leaving that property as it was.
            If .Number = 3265 Then
                Resume Next
            End If
            ' Relabels errors raised inside this application, as in AppendEmployeeASPPQueryParams,
            ' before passing them on.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.CopyRstToCollForEmployeeASPP"
            End If
            ' Any other failure, such as a type mismatch on assignment, ends the copy here, and
            ' rcol is not updated.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

End Class
