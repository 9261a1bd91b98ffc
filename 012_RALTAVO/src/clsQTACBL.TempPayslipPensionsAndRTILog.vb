' Moves data between ADO objects and the application's own objects for temporary payslip pension
' rows and RTI log records. One function walks a recordset from its first row to its end, turning
' each row into a new member of a fresh collection and replacing NULL columns with fixed defaults.
' The other appends the input parameters for an RTI log record to a caller-supplied command, in
' the order the command will receive them. Each has its own error handler that renames the error
' source when it belongs to this application and then re-raises the error to the caller.
Imports ADODB
Imports TALMEVIK1617DAEOY

Partial Public Class clsQTACBL

    ''' <summary>
    ''' Returns True when the recordset has at least one row and False when it is empty. In both
    ''' cases rcol is replaced by a newly built collection, so an empty recordset yields an empty
    ''' collection rather than leaving the caller's old one in place. The recordset's cursor is left
    ''' at EOF afterwards.
    ''' </summary>
    Private Function CopyRstToCollForTempPayslipPensions(ByRef rst As Recordset, ByRef rcol As clsTempPayslipPensionss) As Boolean
        'Purpose : This function loads the contents of the passed recordset to passed collection

        On Error GoTo ErrLabel
        Dim objTempPayslipPensions As clsTempPayslipPensions
        Dim colTempPayslipPensionss As clsTempPayslipPensionss

        ' A new collection is built on every call, so the object handed back never shares members
        ' with a collection from an earlier call.
        colTempPayslipPensionss = New clsTempPayslipPensionss
        objTempPayslipPensions = New clsTempPayslipPensions

        With rst
            ' On an empty recordset BOF and EOF are both true, so this test alone separates the
            ' no-rows case.
            If Not .BOF Then
                ' Rewinds first, so every row is read even if the caller has already moved the
                ' cursor.
                .MoveFirst()
                Do While Not .EOF
                    ' Add returns the member it has just created, and the field assignments below
                    ' fill that member in place.
                    objTempPayslipPensions = colTempPayslipPensionss.Add("")

                    ' NULL key and integer columns become -1, so a missing link can be told apart
                    ' from a real positive key.
                    If IsDBNull(rst.Fields("lngPKTempPayslipPensions").Value) Then
                        objTempPayslipPensions.PKTempPayslipPensions = -1
                    Else
                        objTempPayslipPensions.PKTempPayslipPensions = rst.Fields("lngPKTempPayslipPensions").Value
                    End If

                    If IsDBNull(rst.Fields("lngFKUser").Value) Then
                        objTempPayslipPensions.FKUser = -1
                    Else
                        objTempPayslipPensions.FKUser = rst.Fields("lngFKUser").Value
                    End If

                    If IsDBNull(rst.Fields("lngFKPay").Value) Then
                        objTempPayslipPensions.FKPay = -1
                    Else
                        objTempPayslipPensions.FKPay = rst.Fields("lngFKPay").Value
                    End If

                    If IsDBNull(rst.Fields("lngPayWM").Value) Then
                        objTempPayslipPensions.PayWM = -1
                    Else
                        objTempPayslipPensions.PayWM = rst.Fields("lngPayWM").Value
                    End If

                    If IsDBNull(rst.Fields("lngFKEmployee").Value) Then
                        objTempPayslipPensions.FKEmployee = -1
                    Else
                        objTempPayslipPensions.FKEmployee = rst.Fields("lngFKEmployee").Value
                    End If

                    ' NULL fund names become an empty string, so callers always get a String and
                    ' never DBNull.
                    If IsDBNull(rst.Fields("strPensionFundName1").Value) Then
                        objTempPayslipPensions.PensionFundName1 = ""
                    Else
                        objTempPayslipPensions.PensionFundName1 = rst.Fields("strPensionFundName1").Value
                    End If
                    ' NULL amounts become 0 rather than -1, so a fund with no contribution reads
                    ' as zero. For example, NULL dblMPEE1 and 12.5 in dblMPER1 give MPEE1 = 0 and
                    ' MPER1 = 12.5.
                    If IsDBNull(rst.Fields("dblMPEE1").Value) Then
                        objTempPayslipPensions.MPEE1 = 0
                    Else
                        objTempPayslipPensions.MPEE1 = rst.Fields("dblMPEE1").Value
                    End If
                    If IsDBNull(rst.Fields("dblMPER1").Value) Then
                        objTempPayslipPensions.MPER1 = 0
                    Else
                        objTempPayslipPensions.MPER1 = rst.Fields("dblMPER1").Value
                    End If
                    If IsDBNull(rst.Fields("strPensionFundName2").Value) Then
                        objTempPayslipPensions.PensionFundName2 = ""
                    Else
                        objTempPayslipPensions.PensionFundName2 = rst.Fields("strPensionFundName2").Value
                    End If
                    If IsDBNull(rst.Fields("dblMPEE2").Value) Then
                        objTempPayslipPensions.MPEE2 = 0
                    Else
                        objTempPayslipPensions.MPEE2 = rst.Fields("dblMPEE2").Value
                    End If
                    If IsDBNull(rst.Fields("dblMPER2").Value) Then
                        objTempPayslipPensions.MPER2 = 0
                    Else
                        objTempPayslipPensions.MPER2 = rst.Fields("dblMPER2").Value
                    End If
                    If IsDBNull(rst.Fields("strPensionFundName3").Value) Then
                        objTempPayslipPensions.PensionFundName3 = ""
                    Else
                        objTempPayslipPensions.PensionFundName3 = rst.Fields("strPensionFundName3").Value
                    End If
                    If IsDBNull(rst.Fields("dblMPEE3").Value) Then
                        objTempPayslipPensions.MPEE3 = 0
                    Else
                        objTempPayslipPensions.MPEE3 = rst.Fields("dblMPEE3").Value
                    End If
                    If IsDBNull(rst.Fields("dblMPER3").Value) Then
                        objTempPayslipPensions.MPER3 = 0
                    Else
                        objTempPayslipPensions.MPER3 = rst.Fields("dblMPER3").Value
                    End If
                    ' Uses the same -1 default as the key columns, not the 0 used for the amounts.
                    If IsDBNull(rst.Fields("lngPensionCalculationOperation").Value) Then
                        objTempPayslipPensions.PensionCalculationOperation = -1
                    Else
                        objTempPayslipPensions.PensionCalculationOperation = rst.Fields("lngPensionCalculationOperation").Value
                    End If
                    ' Without this step the loop would never reach EOF.
                    .MoveNext()
                Loop
                objTempPayslipPensions = Nothing
                CopyRstToCollForTempPayslipPensions = True
            Else
                CopyRstToCollForTempPayslipPensions = False
            End If
        End With

        ' Hands the built collection to the caller before the local references are cleared.
        rcol = colTempPayslipPensionss
        objTempPayslipPensions = Nothing
        colTempPayslipPensionss = Nothing
    Exit Function

ErrLabel:
    With Err
        ' ADO raises 3265 when a named field is not in the recordset. Resume Next continues at the
        ' following statement, so a column missing from the query does not abort the whole load.
        If .Number = 3265 Then Resume Next
        ' The source is replaced only when the error was raised under this application's own
        ' title, compared case-insensitively. Errors coming from ADO or other components keep
        ' their original source.
        If UCase(.Source) = UCase(My.Application.Info.Title) Then
            .Source = "clsQTACBL.CopyRstToCollForTempPayslipPensions"
        End If
        ' Every error other than 3265 is passed on to the caller with its original number and
        ' description.
        .Raise(.Number, .Source, .Description)
    End With
    End Function

    ''' <summary>
    ''' Appends 33 input parameters built from vobjRTILog and returns True. On any failure the error
    ''' is re-raised instead of returning False. Parameters are taken in the order they are
    ''' appended, so this sequence has to match the parameter order of the query the command runs,
    ''' and adding or removing a field means changing both together.
    ''' </summary>
    Private Function AppendRTILogQueryParams(ByRef rcmdTorteTec As Command, ByVal vobjRTILog As clsRTILog) As Boolean
        'Purpose : This function does command.append associated with rti log records.
        On Error GoTo ErrLabel

        'Company
        With rcmdTorteTec
            ' Integer keys are passed exactly as they are held, so any -1 defaults on the object
            ' reach the query unchanged.
            .Parameters.Append(.CreateParameter("lngFKCompany:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjRTILog.FKCompany))
            .Parameters.Append(.CreateParameter("lngFKDivision:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjRTILog.FKDivision))
            .Parameters.Append(.CreateParameter("lngFKDepartment:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjRTILog.FKDepartment))
            .Parameters.Append(.CreateParameter("lngFKLocation:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjRTILog.FKLocation))
            .Parameters.Append(.CreateParameter("lngFKEmployee:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjRTILog.FKEmployee))
            ' Each string property is set to an empty string when it is Nothing before its
            ' parameter is created, so every string parameter is given a String value. This
            ' assignment changes the property on the passed object itself.
            If vobjRTILog.RTIMessageType Is Nothing Then vobjRTILog.RTIMessageType = ""
            ' adWChar with size 3 declares a fixed-length Unicode text parameter. The status on
            ' the following lines uses size 1.
            .Parameters.Append(.CreateParameter("strRTIMessageType:", DataTypeEnum.adWChar, ParameterDirectionEnum.adParamInput, 3, vobjRTILog.RTIMessageType))
            ' Date values are passed as held, with no check that the submitted or response dates
            ' come after the creation date.
            .Parameters.Append(.CreateParameter("dtmDateCreated:", DataTypeEnum.adDate, ParameterDirectionEnum.adParamInput, , vobjRTILog.DateCreated))
            .Parameters.Append(.CreateParameter("dtmDateSubmitted:", DataTypeEnum.adDate, ParameterDirectionEnum.adParamInput, , vobjRTILog.DateSubmitted))
            .Parameters.Append(.CreateParameter("dtmDateResponseReceived:", DataTypeEnum.adDate, ParameterDirectionEnum.adParamInput, , vobjRTILog.DateResponseReceived))
            .Parameters.Append(.CreateParameter("lngStartPeriod:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjRTILog.StartPeriod))
            .Parameters.Append(.CreateParameter("lngEndPeriod:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjRTILog.EndPeriod))
            If vobjRTILog.Status Is Nothing Then vobjRTILog.Status = ""
            .Parameters.Append(.CreateParameter("strStatus:", DataTypeEnum.adWChar, ParameterDirectionEnum.adParamInput, 1, vobjRTILog.Status))
            If vobjRTILog.ErrorMessage Is Nothing Then vobjRTILog.ErrorMessage = ""
            ' Variable-length text is declared with a maximum of 250 characters. The correlation
            ' ID below is declared with a maximum of 50.
            .Parameters.Append(.CreateParameter("strErrorMessage:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 250, vobjRTILog.ErrorMessage))
            If vobjRTILog.RTICorrelationID Is Nothing Then vobjRTILog.RTICorrelationID = ""
            .Parameters.Append(.CreateParameter("strRTICorrelationID:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 50, vobjRTILog.RTICorrelationID))
            .Parameters.Append(.CreateParameter("lngFKLUPayFrequency:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjRTILog.FKLUPayFrequency))
            If vobjRTILog.PKsOfCompaniesWithSameTaxRef Is Nothing Then vobjRTILog.PKsOfCompaniesWithSameTaxRef = ""
            .Parameters.Append(.CreateParameter("strPKsOfCompaniesWithSameTaxRef:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 250, vobjRTILog.PKsOfCompaniesWithSameTaxRef))
            ' The year-to-date and this-period totals are passed as doubles, with no rounding
            ' applied here.
            .Parameters.Append(.CreateParameter("dblFPSYTDTax:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjRTILog.FPSYTDTax))
            .Parameters.Append(.CreateParameter("dblFPSYTDStudentLoan:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjRTILog.FPSYTDStudentLoan))
            .Parameters.Append(.CreateParameter("dblFPSYTDErNI:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjRTILog.FPSYTDErNI))
            .Parameters.Append(.CreateParameter("dblFPSYTDEeNI:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjRTILog.FPSYTDEeNI))
            .Parameters.Append(.CreateParameter("dblFPSYTDLiability:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjRTILog.FPSYTDLiability))
            .Parameters.Append(.CreateParameter("dblFPSTPTax:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjRTILog.FPSTPTax))
            .Parameters.Append(.CreateParameter("dblFPSTPStudentLoan:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjRTILog.FPSTPStudentLoan))
            .Parameters.Append(.CreateParameter("dblFPSTPErNI:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjRTILog.FPSTPErNI))
            .Parameters.Append(.CreateParameter("dblFPSTPEeNI:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjRTILog.FPSTPEeNI))
            .Parameters.Append(.CreateParameter("dblFPSTPLiability:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjRTILog.FPSTPLiability))
            .Parameters.Append(.CreateParameter("dblEPSCISDedn:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjRTILog.EPSCISDedn))
            .Parameters.Append(.CreateParameter("dblEPSNICHol:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjRTILog.EPSNICHol))
            .Parameters.Append(.CreateParameter("dblEPSTotalRecovery:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjRTILog.EPSTotalRecovery))
            .Parameters.Append(.CreateParameter("dblEPSTotalCompensation:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjRTILog.EPSTotalCompensation))
            .Parameters.Append(.CreateParameter("dtmInactivityFromDate:", DataTypeEnum.adDate, ParameterDirectionEnum.adParamInput, , vobjRTILog.InactivityFromDate))
            .Parameters.Append(.CreateParameter("dtmInactivityToDate:", DataTypeEnum.adDate, ParameterDirectionEnum.adParamInput, , vobjRTILog.InactivityToDate))
            ' The declarations flag is sent as an ADO Boolean, and it is the last parameter in the
            ' sequence.
            .Parameters.Append(.CreateParameter("blnDeclarationsSubmitted:", DataTypeEnum.adBoolean, ParameterDirectionEnum.adParamInput, , vobjRTILog.DeclarationsSubmitted))
        End With
        ' This line is reached only after every Append has succeeded.
        AppendRTILogQueryParams = True
    Exit Function

ErrLabel:
    With Err
        ' Unlike the handler in the recordset loader, this one compares the source against the
        ' assembly name, and the comparison is case-sensitive.
        If .Source = My.Application.Info.AssemblyName Then
            .Source = "clsQTACBL.AppendRTILogQueryParams"
        End If
        ' Re-raises the error, so a failed Append reaches the caller instead of the command
        ' running with only part of its parameters.
        .Raise(.Number, .Source, .Description)
    End With
    End Function
End Class
