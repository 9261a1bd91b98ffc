' Moves temporary payslip deduction and pension data between business objects and ADO. The two
' Append functions add input parameters, in a fixed order, to a Command the caller already owns.
' CopyRstToCollForTempPayslipDeductions goes the other way: it reads every row of a Recordset into
' a new clsTempPayslipDeductionss collection and turns nulls into defaults. All three share one
' error pattern: they stamp the method name onto errors raised by this assembly, then re-raise
' them, so callers get exceptions rather than a False result. Because the Append functions only
' add parameters, call each one once on a command with no parameters of its own.
Option Strict Off
Option Explicit On

Imports ADODB
Imports ADODB.DataTypeEnum
Imports ADODB.ParameterDirectionEnum
Imports TALMEVIK1617DAEOY
Imports System.Math

Partial Public Class clsQTACBL

    ''' <summary>
    ''' Appends 27 input parameters to the command, in this order: four integer keys,
    ''' RemainingDeductions, then seven groups of description, admin flag and amount, then
    ''' CompanyMargin. Whatever query runs this command receives the values in that order, so
    ''' adding, removing or reordering a line here changes what every later value is bound to.
    ''' </summary>
    Private Function AppendTempPayslipDeductionsQueryParams(ByRef rcmdTorteTec As ADODB.Command, ByVal vobjTempPayslipDeductions As clsTempPayslipDeductions) As Boolean

        ' Any failure while appending jumps to Err_Trap, which re-raises it, so this function
        ' either returns True or raises an error and never returns False.
        On Error GoTo Err_Trap

        ' The With block works on the caller's command, so the parameters stay on rcmdTorteTec
        ' after this function returns.
        With rcmdTorteTec
            ' Integer parameters are given size 0 because fixed-length ADO types take their size
            ' from the type itself.
            .Parameters.Append(.CreateParameter("lngFKUser:", adInteger, adParamInput, 0, vobjTempPayslipDeductions.FKUser))
            .Parameters.Append(.CreateParameter("lngFKPay:", adInteger, adParamInput, 0, vobjTempPayslipDeductions.FKPay))
            .Parameters.Append(.CreateParameter("lngPayWM:", adInteger, adParamInput, 0, vobjTempPayslipDeductions.PayWM))
            .Parameters.Append(.CreateParameter("lngFKEmployee:", adInteger, adParamInput, 0, vobjTempPayslipDeductions.FKEmployee))
            ' Passed as adDouble, so the amount keeps its fractional part, for example 12.5 stays
            ' 12.5.
            .Parameters.Append(.CreateParameter("dblRemainingDeductions:", adDouble, adParamInput, 0, vobjTempPayslipDeductions.RemainingDeductions))
            ' A Nothing description is replaced by an empty string before it becomes a varchar
            ' value, so the parameter always holds text. The passed object is a reference, so the
            ' caller's object keeps the empty string afterwards.
            If vobjTempPayslipDeductions.Description1 Is Nothing Then vobjTempPayslipDeductions.Description1 = ""

            ' Description parameters are declared as varchar with size 50, unlike the size 0 used
            ' for the numeric parameters.
            .Parameters.Append(.CreateParameter("strDescription1:", adVarChar, adParamInput, 50, vobjTempPayslipDeductions.Description1))
            ' The admin flag goes in as adBoolean, although CopyRstToCollForTempPayslipDeductions
            ' reads the matching value from columns named dblAdminCharge1 to dblAdminCharge7.
            .Parameters.Append(.CreateParameter("blnAdminCharge1:", adBoolean, adParamInput, 0, vobjTempPayslipDeductions.AdminCharge1))
            .Parameters.Append(.CreateParameter("dblAmount1:", adDouble, adParamInput, 0, vobjTempPayslipDeductions.Amount1))
            If vobjTempPayslipDeductions.Description2 Is Nothing Then vobjTempPayslipDeductions.Description2 = ""

            .Parameters.Append(.CreateParameter("strDescription2:", adVarChar, adParamInput, 50, vobjTempPayslipDeductions.Description2))
            .Parameters.Append(.CreateParameter("blnAdminCharge2:", adBoolean, adParamInput, 0, vobjTempPayslipDeductions.AdminCharge2))
            .Parameters.Append(.CreateParameter("dblAmount2:", adDouble, adParamInput, 0, vobjTempPayslipDeductions.Amount2))
            If vobjTempPayslipDeductions.Description3 Is Nothing Then vobjTempPayslipDeductions.Description3 = ""

            .Parameters.Append(.CreateParameter("strDescription3:", adVarChar, adParamInput, 50, vobjTempPayslipDeductions.Description3))
            .Parameters.Append(.CreateParameter("blnAdminCharge3:", adBoolean, adParamInput, 0, vobjTempPayslipDeductions.AdminCharge3))
            .Parameters.Append(.CreateParameter("dblAmount3:", adDouble, adParamInput, 0, vobjTempPayslipDeductions.Amount3))
            If vobjTempPayslipDeductions.Description4 Is Nothing Then vobjTempPayslipDeductions.Description4 = ""

            .Parameters.Append(.CreateParameter("strDescription4:", adVarChar, adParamInput, 50, vobjTempPayslipDeductions.Description4))
            .Parameters.Append(.CreateParameter("blnAdminCharge4:", adBoolean, adParamInput, 0, vobjTempPayslipDeductions.AdminCharge4))
            .Parameters.Append(.CreateParameter("dblAmount4:", adDouble, adParamInput, 0, vobjTempPayslipDeductions.Amount4))
            If vobjTempPayslipDeductions.Description5 Is Nothing Then vobjTempPayslipDeductions.Description5 = ""

            .Parameters.Append(.CreateParameter("strDescription5:", adVarChar, adParamInput, 50, vobjTempPayslipDeductions.Description5))
            .Parameters.Append(.CreateParameter("blnAdminCharge5:", adBoolean, adParamInput, 0, vobjTempPayslipDeductions.AdminCharge5))
            .Parameters.Append(.CreateParameter("dblAmount5:", adDouble, adParamInput, 0, vobjTempPayslipDeductions.Amount5))
            If vobjTempPayslipDeductions.Description6 Is Nothing Then vobjTempPayslipDeductions.Description6 = ""

            .Parameters.Append(.CreateParameter("strDescription6:", adVarChar, adParamInput, 50, vobjTempPayslipDeductions.Description6))
            .Parameters.Append(.CreateParameter("blnAdminCharge6:", adBoolean, adParamInput, 0, vobjTempPayslipDeductions.AdminCharge6))
            .Parameters.Append(.CreateParameter("dblAmount6:", adDouble, adParamInput, 0, vobjTempPayslipDeductions.Amount6))
            If vobjTempPayslipDeductions.Description7 Is Nothing Then vobjTempPayslipDeductions.Description7 = ""

            .Parameters.Append(.CreateParameter("strDescription7:", adVarChar, adParamInput, 50, vobjTempPayslipDeductions.Description7))
            .Parameters.Append(.CreateParameter("blnAdminCharge7:", adBoolean, adParamInput, 0, vobjTempPayslipDeductions.AdminCharge7))
            .Parameters.Append(.CreateParameter("dblAmount7:", adDouble, adParamInput, 0, vobjTempPayslipDeductions.Amount7))
            ' CompanyMargin is the 27th and last parameter, after all seven deduction groups.
            .Parameters.Append(.CreateParameter("dblCompanyMargin:", adDouble, adParamInput, 0, vobjTempPayslipDeductions.CompanyMargin))
        End With

        ' This line runs only when every Append above succeeded.
        AppendTempPayslipDeductionsQueryParams = True

        Exit Function
' Errors whose Source is this assembly's name get the qualified method name as their Source, so
' the re-raised error shows where it happened. Errors from other sources, such as ADO, keep their
' own Source.
Err_Trap:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "clsQTACBL.AppendTempPayslipDeductionsQueryParams"
            End If

            ' The error is re-raised with its original number and description, so the caller's
            ' handler sees the same error code.
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Builds a new collection from every record in rst and hands it back through rcol. Returns
    ''' True when the recordset had a current or later record to start from, and False when BOF was
    ''' already True, as with an empty recordset. A recordset positioned before its first record is
    ''' also treated as empty.
    ''' </summary>
    Private Function CopyRstToCollForTempPayslipDeductions(ByRef rst As ADODB.Recordset, ByRef rcol As clsTempPayslipDeductionss) As Boolean
        On Error GoTo Err_Trap

        Dim objTempPayslipDeductionss As clsTempPayslipDeductionss
        Dim blnStatus As Boolean
        Dim objTempPayslipDeductions As clsTempPayslipDeductions

        ' A fresh collection is created on every call, so rcol never gets rows added to a
        ' collection the caller passed in.
        objTempPayslipDeductionss = New clsTempPayslipDeductionss
        objTempPayslipDeductions = New clsTempPayslipDeductions

        With rst
            ' For an empty recordset BOF is True, the loop is skipped and blnStatus becomes False.
            If .BOF = False Then
                ' MoveFirst rewinds the recordset, so every row is copied whatever position the
                ' caller left it in. The recordset ends at EOF afterwards.
                .MoveFirst()
                Do While .EOF = False
                    ' Add is called with an empty string, and the item it returns is filled field
                    ' by field below.
                    objTempPayslipDeductions = objTempPayslipDeductionss.Add("")

                    ' Null key and count columns become -1. For example, a row whose lngFKPay is
                    ' null gives FKPay = -1, while a stored 42 gives 42.
                    If IsDBNull(.Fields("lngPKTempPayslipDeductions").Value) Then
                        objTempPayslipDeductions.PKTempPayslipDeductions = -1
                    Else
                        objTempPayslipDeductions.PKTempPayslipDeductions = .Fields("lngPKTempPayslipDeductions").Value
                    End If

                    If IsDBNull(.Fields("lngFKUser").Value) Then
                        objTempPayslipDeductions.FKUser = -1
                    Else
                        objTempPayslipDeductions.FKUser = .Fields("lngFKUser").Value
                    End If

                    If IsDBNull(.Fields("lngFKPay").Value) Then
                        objTempPayslipDeductions.FKPay = -1
                    Else
                        objTempPayslipDeductions.FKPay = .Fields("lngFKPay").Value
                    End If

                    If IsDBNull(.Fields("lngPayWM").Value) Then
                        objTempPayslipDeductions.PayWM = -1
                    Else
                        objTempPayslipDeductions.PayWM = .Fields("lngPayWM").Value
                    End If

                    If IsDBNull(.Fields("lngFKEmployee").Value) Then
                        objTempPayslipDeductions.FKEmployee = -1
                    Else
                        objTempPayslipDeductions.FKEmployee = .Fields("lngFKEmployee").Value
                    End If

                    ' Null numeric columns become 0, so a row with only dblAmount3 = 12.5 filled
                    ' in gives Amount3 = 12.5 and 0 for every other amount.
                    If IsDBNull(.Fields("dblRemainingDeductions").Value) Then
                        objTempPayslipDeductions.RemainingDeductions = 0#
                    Else
                        objTempPayslipDeductions.RemainingDeductions = .Fields("dblRemainingDeductions").Value
                    End If

                    ' Null descriptions become empty strings, the same value the Append function
                    ' sends when a description is Nothing.
                    If IsDBNull(.Fields("strDescription1").Value) Then
                        objTempPayslipDeductions.Description1 = ""
                    Else
                        objTempPayslipDeductions.Description1 = .Fields("strDescription1").Value
                    End If

                    ' Admin flags are read from columns whose names start with dbl. A null flag
                    ' gives False, and any other value is assigned as it stands.
                    If IsDBNull(.Fields("dblAdminCharge1").Value) Then
                        objTempPayslipDeductions.AdminCharge1 = False
                    Else
                        objTempPayslipDeductions.AdminCharge1 = .Fields("dblAdminCharge1").Value
                    End If

                    If IsDBNull(.Fields("dblAmount1").Value) Then
                        objTempPayslipDeductions.Amount1 = 0#
                    Else
                        objTempPayslipDeductions.Amount1 = .Fields("dblAmount1").Value
                    End If

                    If IsDBNull(.Fields("strDescription2").Value) Then
                        objTempPayslipDeductions.Description2 = ""
                    Else
                        objTempPayslipDeductions.Description2 = .Fields("strDescription2").Value
                    End If

                    If IsDBNull(.Fields("dblAdminCharge2").Value) Then
                        objTempPayslipDeductions.AdminCharge2 = False
                    Else
                        objTempPayslipDeductions.AdminCharge2 = .Fields("dblAdminCharge2").Value
                    End If

                    If IsDBNull(.Fields("dblAmount2").Value) Then
                        objTempPayslipDeductions.Amount2 = 0#
                    Else
                        objTempPayslipDeductions.Amount2 = .Fields("dblAmount2").Value
                    End If

                    If IsDBNull(.Fields("strDescription3").Value) Then
                        objTempPayslipDeductions.Description3 = ""
                    Else
                        objTempPayslipDeductions.Description3 = .Fields("strDescription3").Value
                    End If

                    If IsDBNull(.Fields("dblAdminCharge3").Value) Then
                        objTempPayslipDeductions.AdminCharge3 = False
                    Else
                        objTempPayslipDeductions.AdminCharge3 = .Fields("dblAdminCharge3").Value
                    End If

                    If IsDBNull(.Fields("dblAmount3").Value) Then
                        objTempPayslipDeductions.Amount3 = 0#
                    Else
                        objTempPayslipDeductions.Amount3 = .Fields("dblAmount3").Value
                    End If

                    If IsDBNull(.Fields("strDescription4").Value) Then
                        objTempPayslipDeductions.Description4 = ""
                    Else
                        objTempPayslipDeductions.Description4 = .Fields("strDescription4").Value
                    End If

                    If IsDBNull(.Fields("dblAdminCharge4").Value) Then
                        objTempPayslipDeductions.AdminCharge4 = False
                    Else
                        objTempPayslipDeductions.AdminCharge4 = .Fields("dblAdminCharge4").Value
                    End If

                    If IsDBNull(.Fields("dblAmount4").Value) Then
                        objTempPayslipDeductions.Amount4 = 0#
                    Else
                        objTempPayslipDeductions.Amount4 = .Fields("dblAmount4").Value
                    End If

                    If IsDBNull(.Fields("strDescription5").Value) Then
                        objTempPayslipDeductions.Description5 = ""
                    Else
                        objTempPayslipDeductions.Description5 = .Fields("strDescription5").Value
                    End If

                    If IsDBNull(.Fields("dblAdminCharge5").Value) Then
                        objTempPayslipDeductions.AdminCharge5 = False
                    Else
                        objTempPayslipDeductions.AdminCharge5 = .Fields("dblAdminCharge5").Value
                    End If

                    If IsDBNull(.Fields("dblAmount5").Value) Then
                        objTempPayslipDeductions.Amount5 = 0#
                    Else
                        objTempPayslipDeductions.Amount5 = .Fields("dblAmount5").Value
                    End If

                    If IsDBNull(.Fields("strDescription6").Value) Then
                        objTempPayslipDeductions.Description6 = ""
                    Else
                        objTempPayslipDeductions.Description6 = .Fields("strDescription6").Value
                    End If

                    If IsDBNull(.Fields("dblAdminCharge6").Value) Then
                        objTempPayslipDeductions.AdminCharge6 = False
                    Else
                        objTempPayslipDeductions.AdminCharge6 = .Fields("dblAdminCharge6").Value
                    End If

                    If IsDBNull(.Fields("dblAmount6").Value) Then
                        objTempPayslipDeductions.Amount6 = 0#
                    Else
                        objTempPayslipDeductions.Amount6 = .Fields("dblAmount6").Value
                    End If

                    If IsDBNull(.Fields("strDescription7").Value) Then
                        objTempPayslipDeductions.Description7 = ""
                    Else
                        objTempPayslipDeductions.Description7 = .Fields("strDescription7").Value
                    End If

                    If IsDBNull(.Fields("dblAdminCharge7").Value) Then
                        objTempPayslipDeductions.AdminCharge7 = False
                    Else
                        objTempPayslipDeductions.AdminCharge7 = .Fields("dblAdminCharge7").Value
                    End If

                    If IsDBNull(.Fields("dblAmount7").Value) Then
                        objTempPayslipDeductions.Amount7 = 0#
                    Else
                        objTempPayslipDeductions.Amount7 = .Fields("dblAmount7").Value
                    End If

                    ' CompanyMargin is the last column read for each row, and a null gives 0.
                    If IsDBNull(.Fields("dblCompanyMargin").Value) Then
                        objTempPayslipDeductions.CompanyMargin = 0#
                    Else
                        objTempPayslipDeductions.CompanyMargin = .Fields("dblCompanyMargin").Value
                    End If
                    ' Moving to the next record only after all fields are copied keeps each item
                    ' tied to one row. Without this call the loop would never reach EOF.
                    .MoveNext()

                Loop
                ' After the last row this releases the local reference only, and the item stays in
                ' the collection.
                objTempPayslipDeductions = Nothing
                blnStatus = True

            Else
                ' No rows leaves the new collection empty, but it is still handed back below.
                blnStatus = False
            End If
        End With

        ' rcol is set in both branches, so after a normal return the caller gets a collection
        ' object, never Nothing, even when the result is False.
        rcol = objTempPayslipDeductionss

        'UPGRADE_NOTE: Object objTempPayslipDeductions may not be destroyed until it is garbage collected.
        objTempPayslipDeductions = Nothing
        'UPGRADE_NOTE: Object objTempPayslipDeductionss may not be destroyed until it is garbage collected.
        objTempPayslipDeductionss = Nothing

        ' The return value reports only whether rows were found, not whether every column was
        ' present.
        CopyRstToCollForTempPayslipDeductions = blnStatus
        Exit Function

Err_Trap:
        ' ADO error 3265 means a named field was not found in the Fields collection. Resume Next
        ' continues with the following statement, so a recordset that lacks one of these columns
        ' is still copied and the property for that column is left unset.
        If Err.Number = 3265 Then
            'don't pass error up
            Resume Next
        End If

        With Err
            ' Unlike the Append functions, this check compares the Source with the application
            ' title and ignores case.
            If UCase(.Source) = UCase(My.Application.Info.Title) Then
                .Source = "clsQTACBL.CopyRstToCollForTempPayslipDeductions"
            End If
            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Appends 14 input parameters to the command: the same four integer keys as the deductions
    ''' version, three groups of fund name and the MPEE and MPER doubles, then
    ''' PensionCalculationOperation. The order is fixed, so the query that consumes them must expect
    ''' this sequence.
    ''' </summary>
    Private Function AppendTempPayslipPensionsQueryParams(ByRef rcmdTorteTec As ADODB.Command, ByVal vobjTempPayslipPensions As clsTempPayslipPensions) As Boolean

        On Error GoTo Err_Trap

        With rcmdTorteTec
            .Parameters.Append(.CreateParameter("lngFKUser:", adInteger, adParamInput, 0, vobjTempPayslipPensions.FKUser))
            .Parameters.Append(.CreateParameter("lngFKPay:", adInteger, adParamInput, 0, vobjTempPayslipPensions.FKPay))
            .Parameters.Append(.CreateParameter("lngPayWM:", adInteger, adParamInput, 0, vobjTempPayslipPensions.PayWM))
            .Parameters.Append(.CreateParameter("lngFKEmployee:", adInteger, adParamInput, 0, vobjTempPayslipPensions.FKEmployee))
            ' Turns a Nothing fund name into an empty string on the caller's object before it is
            ' bound, the same as for deduction descriptions.
            If vobjTempPayslipPensions.PensionFundName1 Is Nothing Then vobjTempPayslipPensions.PensionFundName1 = ""

            ' Fund name parameters are declared as varchar with size 40, not the 50 used for
            ' deduction descriptions.
            .Parameters.Append(.CreateParameter("strPensionFundName1:", adVarChar, adParamInput, 40, vobjTempPayslipPensions.PensionFundName1))
            .Parameters.Append(.CreateParameter("dblMPEE1:", adDouble, adParamInput, 0, vobjTempPayslipPensions.MPEE1))
            .Parameters.Append(.CreateParameter("dblMPER1:", adDouble, adParamInput, 0, vobjTempPayslipPensions.MPER1))
            If vobjTempPayslipPensions.PensionFundName2 Is Nothing Then vobjTempPayslipPensions.PensionFundName2 = ""

            .Parameters.Append(.CreateParameter("strPensionFundName2:", adVarChar, adParamInput, 40, vobjTempPayslipPensions.PensionFundName2))
            .Parameters.Append(.CreateParameter("dblMPEE2:", adDouble, adParamInput, 0, vobjTempPayslipPensions.MPEE2))
            .Parameters.Append(.CreateParameter("dblMPER2:", adDouble, adParamInput, 0, vobjTempPayslipPensions.MPER2))
            If vobjTempPayslipPensions.PensionFundName3 Is Nothing Then vobjTempPayslipPensions.PensionFundName3 = ""

            .Parameters.Append(.CreateParameter("strPensionFundName3:", adVarChar, adParamInput, 40, vobjTempPayslipPensions.PensionFundName3))
            .Parameters.Append(.CreateParameter("dblMPEE3:", adDouble, adParamInput, 0, vobjTempPayslipPensions.MPEE3))
            .Parameters.Append(.CreateParameter("dblMPER3:", adDouble, adParamInput, 0, vobjTempPayslipPensions.MPER3))
            ' PensionCalculationOperation is added as an integer after all three fund groups, so
            ' it is always the 14th parameter.
            .Parameters.Append(.CreateParameter("lngPensionCalculationOperation:", adInteger, adParamInput, 0, vobjTempPayslipPensions.PensionCalculationOperation))
        End With

        AppendTempPayslipPensionsQueryParams = True

        Exit Function
' Uses the same handling as the deductions version: errors sourced from this assembly are renamed
' to this method, and all errors are re-raised with their original number.
Err_Trap:
        With Err
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "clsQTACBL.AppendTempPayslipPensionsQueryParams"
            End If

            .Raise(.Number, .Source, .Description)
        End With

    End Function

End Class
