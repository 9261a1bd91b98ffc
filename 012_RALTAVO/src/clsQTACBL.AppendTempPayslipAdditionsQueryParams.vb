' Copies one temporary payslip additions object into the input parameters of an ADO command, in a
' fixed order: five header values, fifteen groups of description, hours, rate and amount, then
' three trailing values. The method only builds parameters; the caller owns the command, supplies
' its SQL text and executes it afterwards. ADO passes parameters in the order they sit in the
' Parameters collection, so the order of the Append calls here must match the order the command
' text expects. Failures are not swallowed: they are re-raised to the caller, with this procedure
' named as the source where the error came from this assembly.
Option Strict Off
Option Explicit On

Imports ADODB
Imports System.Math
Imports TALMEVIK1617DAEOY

Partial Public Class clsQTACBL

    ''' <summary>
    ''' Returns True once all 68 parameters (5 + 15×4 + 3) are appended. It never returns False on
    ''' its own, because any error leaves through the re-raise in PROC_ERR. The command is taken
    ''' ByRef, but only its Parameters collection is changed. Nothing is cleared first, so
    ''' parameters already on the command stay ahead of these, and calling this twice on one command
    ''' gives two full sets. A Nothing vobjTempPayslipAdditions fails at the first property read,
    ''' and that error is re-raised.
    ''' </summary>
    Private Function AppendTempPayslipAdditionsQueryParams(ByRef rcmdTorteTec As ADODB.Command, vobjTempPayslipAdditions As clsTempPayslipAdditions) As Boolean

        ' Any runtime error from here on, including one from CreateParameter or Append, jumps to
        ' PROC_ERR and skips the remaining appends and the True result. Parameters appended before
        ' the failure stay on the command.
        On Error GoTo PROC_ERR

        ' The With block makes .CreateParameter and .Parameters refer to the same command, so each
        ' new parameter is created by rcmdTorteTec and added to it.
        With rcmdTorteTec

            ' Integer and double parameters use size 0 because they are fixed-width types; the
            ' size argument only matters for the variable-length string parameters below.
            .Parameters.Append(.CreateParameter("lngFKUser:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjTempPayslipAdditions.FKUser))
            .Parameters.Append(.CreateParameter("lngFKPay:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjTempPayslipAdditions.FKPay))
            .Parameters.Append(.CreateParameter("lngPayWM:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjTempPayslipAdditions.PayWM))
            .Parameters.Append(.CreateParameter("lngFKEmployee:", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjTempPayslipAdditions.FKEmployee))
            ' RemainingAdditions is passed as a double, like every hours, rate and amount field
            ' below. Fractional values such as 12.5 hours or a rate of 9.75 therefore go through
            ' without being rounded to an integer.
            .Parameters.Append(.CreateParameter("dblRemainingAdditions:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjTempPayslipAdditions.RemainingAdditions))

            ' A Nothing description is replaced with an empty string before the parameter is
            ' built, so the string parameter always gets a string value. The replacement is
            ' written back to the caller's object, which holds "" instead of Nothing after this
            ' call. Code that later tests this description for Nothing will no longer find it.
            If vobjTempPayslipAdditions.Description1 Is Nothing Then vobjTempPayslipAdditions.Description1 = ""
            ' Each description is declared as a varchar of size 50, the longest value this
            ' parameter is set up to carry. The same size is used for all fifteen descriptions and
            ' for the non-taxable addition name.
            .Parameters.Append(.CreateParameter("strDescription1:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjTempPayslipAdditions.Description1))
            ' Within each of the fifteen groups the order is description, hours, rate, amount.
            ' Group n uses the properties and parameter names ending in n, so adding or removing a
            ' field means changing all fifteen groups and the command text together.
            .Parameters.Append(.CreateParameter("dblNoHours1:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjTempPayslipAdditions.NoHours1))
            .Parameters.Append(.CreateParameter("dblRate1:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjTempPayslipAdditions.Rate1))
            .Parameters.Append(.CreateParameter("dblAmount1:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjTempPayslipAdditions.Amount1))

            ' Groups 2 to 15 repeat group 1 exactly. Each has its own Nothing check, so an empty
            ' description in one group does not affect the others.
            If vobjTempPayslipAdditions.Description2 Is Nothing Then vobjTempPayslipAdditions.Description2 = ""
            .Parameters.Append(.CreateParameter("strDescription2:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjTempPayslipAdditions.Description2))
            .Parameters.Append(.CreateParameter("dblNoHours2:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjTempPayslipAdditions.NoHours2))
            .Parameters.Append(.CreateParameter("dblRate2:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjTempPayslipAdditions.Rate2))
            .Parameters.Append(.CreateParameter("dblAmount2:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjTempPayslipAdditions.Amount2))

            If vobjTempPayslipAdditions.Description3 Is Nothing Then vobjTempPayslipAdditions.Description3 = ""
            .Parameters.Append(.CreateParameter("strDescription3:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjTempPayslipAdditions.Description3))
            .Parameters.Append(.CreateParameter("dblNoHours3:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjTempPayslipAdditions.NoHours3))
            .Parameters.Append(.CreateParameter("dblRate3:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjTempPayslipAdditions.Rate3))
            .Parameters.Append(.CreateParameter("dblAmount3:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjTempPayslipAdditions.Amount3))

            If vobjTempPayslipAdditions.Description4 Is Nothing Then vobjTempPayslipAdditions.Description4 = ""
            .Parameters.Append(.CreateParameter("strDescription4:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjTempPayslipAdditions.Description4))
            .Parameters.Append(.CreateParameter("dblNoHours4:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjTempPayslipAdditions.NoHours4))
            .Parameters.Append(.CreateParameter("dblRate4:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjTempPayslipAdditions.Rate4))
            .Parameters.Append(.CreateParameter("dblAmount4:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjTempPayslipAdditions.Amount4))

            If vobjTempPayslipAdditions.Description5 Is Nothing Then vobjTempPayslipAdditions.Description5 = ""
            .Parameters.Append(.CreateParameter("strDescription5:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjTempPayslipAdditions.Description5))
            .Parameters.Append(.CreateParameter("dblNoHours5:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjTempPayslipAdditions.NoHours5))
            .Parameters.Append(.CreateParameter("dblRate5:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjTempPayslipAdditions.Rate5))
            .Parameters.Append(.CreateParameter("dblAmount5:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjTempPayslipAdditions.Amount5))

            If vobjTempPayslipAdditions.Description6 Is Nothing Then vobjTempPayslipAdditions.Description6 = ""
            .Parameters.Append(.CreateParameter("strDescription6:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjTempPayslipAdditions.Description6))
            .Parameters.Append(.CreateParameter("dblNoHours6:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjTempPayslipAdditions.NoHours6))
            .Parameters.Append(.CreateParameter("dblRate6:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjTempPayslipAdditions.Rate6))
            .Parameters.Append(.CreateParameter("dblAmount6:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjTempPayslipAdditions.Amount6))

            If vobjTempPayslipAdditions.Description7 Is Nothing Then vobjTempPayslipAdditions.Description7 = ""
            .Parameters.Append(.CreateParameter("strDescription7:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjTempPayslipAdditions.Description7))
            .Parameters.Append(.CreateParameter("dblNoHours7:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjTempPayslipAdditions.NoHours7))
            .Parameters.Append(.CreateParameter("dblRate7:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjTempPayslipAdditions.Rate7))
            .Parameters.Append(.CreateParameter("dblAmount7:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjTempPayslipAdditions.Amount7))

            If vobjTempPayslipAdditions.Description8 Is Nothing Then vobjTempPayslipAdditions.Description8 = ""
            .Parameters.Append(.CreateParameter("strDescription8:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjTempPayslipAdditions.Description8))
            .Parameters.Append(.CreateParameter("dblNoHours8:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjTempPayslipAdditions.NoHours8))
            .Parameters.Append(.CreateParameter("dblRate8:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjTempPayslipAdditions.Rate8))
            .Parameters.Append(.CreateParameter("dblAmount8:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjTempPayslipAdditions.Amount8))

            If vobjTempPayslipAdditions.Description9 Is Nothing Then vobjTempPayslipAdditions.Description9 = ""
            .Parameters.Append(.CreateParameter("strDescription9:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjTempPayslipAdditions.Description9))
            .Parameters.Append(.CreateParameter("dblNoHours9:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjTempPayslipAdditions.NoHours9))
            .Parameters.Append(.CreateParameter("dblRate9:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjTempPayslipAdditions.Rate9))
            .Parameters.Append(.CreateParameter("dblAmount9:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjTempPayslipAdditions.Amount9))

            If vobjTempPayslipAdditions.Description10 Is Nothing Then vobjTempPayslipAdditions.Description10 = ""
            .Parameters.Append(.CreateParameter("strDescription10:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjTempPayslipAdditions.Description10))
            .Parameters.Append(.CreateParameter("dblNoHours10:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjTempPayslipAdditions.NoHours10))
            .Parameters.Append(.CreateParameter("dblRate10:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjTempPayslipAdditions.Rate10))
            .Parameters.Append(.CreateParameter("dblAmount10:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjTempPayslipAdditions.Amount10))

            If vobjTempPayslipAdditions.Description11 Is Nothing Then vobjTempPayslipAdditions.Description11 = ""
            .Parameters.Append(.CreateParameter("strDescription11:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjTempPayslipAdditions.Description11))
            .Parameters.Append(.CreateParameter("dblNoHours11:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjTempPayslipAdditions.NoHours11))
            .Parameters.Append(.CreateParameter("dblRate11:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjTempPayslipAdditions.Rate11))
            .Parameters.Append(.CreateParameter("dblAmount11:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjTempPayslipAdditions.Amount11))

            If vobjTempPayslipAdditions.Description12 Is Nothing Then vobjTempPayslipAdditions.Description12 = ""
            .Parameters.Append(.CreateParameter("strDescription12:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjTempPayslipAdditions.Description12))
            .Parameters.Append(.CreateParameter("dblNoHours12:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjTempPayslipAdditions.NoHours12))
            .Parameters.Append(.CreateParameter("dblRate12:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjTempPayslipAdditions.Rate12))
            .Parameters.Append(.CreateParameter("dblAmount12:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjTempPayslipAdditions.Amount12))

            If vobjTempPayslipAdditions.Description13 Is Nothing Then vobjTempPayslipAdditions.Description13 = ""
            .Parameters.Append(.CreateParameter("strDescription13:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjTempPayslipAdditions.Description13))
            .Parameters.Append(.CreateParameter("dblNoHours13:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjTempPayslipAdditions.NoHours13))
            .Parameters.Append(.CreateParameter("dblRate13:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjTempPayslipAdditions.Rate13))
            .Parameters.Append(.CreateParameter("dblAmount13:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjTempPayslipAdditions.Amount13))

            If vobjTempPayslipAdditions.Description14 Is Nothing Then vobjTempPayslipAdditions.Description14 = ""
            .Parameters.Append(.CreateParameter("strDescription14:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjTempPayslipAdditions.Description14))
            .Parameters.Append(.CreateParameter("dblNoHours14:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjTempPayslipAdditions.NoHours14))
            .Parameters.Append(.CreateParameter("dblRate14:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjTempPayslipAdditions.Rate14))
            .Parameters.Append(.CreateParameter("dblAmount14:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjTempPayslipAdditions.Amount14))

            If vobjTempPayslipAdditions.Description15 Is Nothing Then vobjTempPayslipAdditions.Description15 = ""
            .Parameters.Append(.CreateParameter("strDescription15:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjTempPayslipAdditions.Description15))
            .Parameters.Append(.CreateParameter("dblNoHours15:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjTempPayslipAdditions.NoHours15))
            .Parameters.Append(.CreateParameter("dblRate15:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjTempPayslipAdditions.Rate15))
            .Parameters.Append(.CreateParameter("dblAmount15:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjTempPayslipAdditions.Amount15))

            ' The three trailing values come after all fifteen groups, so they are parameters 66,
            ' 67 and 68 in the collection (5 header values plus 60 group values come first).
            .Parameters.Append(.CreateParameter("dblExpenses:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjTempPayslipAdditions.Expenses))
            .Parameters.Append(.CreateParameter("dblNonTaxableAdditions:", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, vobjTempPayslipAdditions.NonTaxableAdditions))
            ' The non-taxable addition name gets the same Nothing-to-empty-string treatment as the
            ' descriptions, with the same write-back to the caller's object.
            If vobjTempPayslipAdditions.NonTaxableAdditionName Is Nothing Then vobjTempPayslipAdditions.NonTaxableAdditionName = ""
            .Parameters.Append(.CreateParameter("strNonTaxableAdditionName:", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 50, vobjTempPayslipAdditions.NonTaxableAdditionName))

        End With

        ' This is set only after the last Append succeeds, so True means the full set of
        ' parameters is on the command.
        AppendTempPayslipAdditionsQueryParams = True

PROC_EXIT:
        ' Exit Function keeps the success path from running on into the error handler below.
        Exit Function

PROC_ERR:
        With Err
            ' Errors raised by this assembly's own code carry the assembly name as their source.
            ' Those are relabelled with this procedure's name so the caller can see where they
            ' arose. Errors whose source is ADO or another component keep their original source.
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "clsQTACBL.AppendTempPayslipAdditionsQueryParams"
            End If
            ' Raise passes the original number and description upward unchanged, so callers can
            ' still test Err.Number. It also means the function ends with an error instead of
            ' returning a value.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

End Class
