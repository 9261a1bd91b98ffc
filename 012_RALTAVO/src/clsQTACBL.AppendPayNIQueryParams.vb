' Copies every field of a clsPayNI object into an ADODB command as input parameters, so the
' command can be run with them afterwards. The one method appends the parameters in a fixed
' sequence: two integer keys, a block of brought-forward ("BF") amounts, a matching block of
' current amounts, a one-character refund code, and then further band figures. Current and BF
' values are mixed together in that last part. When parameters are bound by position, the order of
' appending must follow the order of the markers in the command text, so inserting, removing or
' moving a line shifts every value after it. Any runtime error is raised again to the caller with
' a source that names this class and procedure.
Option Strict Off
Option Explicit On

Imports System.Math
Imports VB = Microsoft.VisualBasic
Imports ADODB
Imports TALMEVIK1617DAEOY.clsQTACDA

Partial Public Class clsQTACBL
    Private Function AppendPayNIQueryParams(ByRef rcmdTorteTec As ADODB.Command, ByVal vobjPayNI As clsPayNI) As Boolean
        ' The procedure name is kept in a constant so the error handler can build a
        ' "class.procedure" source string.
        Const cstrProcName As String = "AppendPayNIQueryParams"
        ' Any failure in the appends, such as a null vobjPayNI or a value that cannot be converted
        ' to the declared type, jumps to ErrTrap.
        On Error GoTo ErrTrap
        With rcmdTorteTec
            ' No size is given for the numeric parameters because adInteger and adDouble are
            ' fixed-length types. adInteger is a 32-bit signed integer, so a key outside that
            ' range fails here.
            .Parameters.Append(.CreateParameter("lngFKPay:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjPayNI.FKPay))
            .Parameters.Append(.CreateParameter("lngFKLUNICode:", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, , vobjPayNI.FKLUNICode))
            .Parameters.Append(.CreateParameter("dblNIErRefund:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.NIErRefund))
            .Parameters.Append(.CreateParameter("dblBFNIEarnings:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.BFNIEarnings))
            .Parameters.Append(.CreateParameter("dblBFNIGrs:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.BFNIGrs))
            .Parameters.Append(.CreateParameter("dblBFUP2LELEarn:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.BFUP2LELEarn))
            .Parameters.Append(.CreateParameter("dblBFLEL2ETEarn:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.BFLEL2ETEarn))
            .Parameters.Append(.CreateParameter("dblBFLEL2EeTEarn:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.BFLEL2EeTEarn))
            .Parameters.Append(.CreateParameter("dblBFEeT2ErTEarn:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.BFEeT2ErTEarn))
            .Parameters.Append(.CreateParameter("dblBFErT2UELEarn:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.BFErT2UELEarn))
            .Parameters.Append(.CreateParameter("dblBFET2UELEarn:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.BFET2UELEarn))
            .Parameters.Append(.CreateParameter("dblBFAboveUELEarn:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.BFAboveUELEarn))
            .Parameters.Append(.CreateParameter("dblBFNIEE:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.BFNIEE))
            .Parameters.Append(.CreateParameter("dblBFNIER:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.BFNIER))
            .Parameters.Append(.CreateParameter("dblBFNITotal:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.BFNITotal))
            .Parameters.Append(.CreateParameter("dblBFNIEeRebate:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.BFNIEeRebate))
            .Parameters.Append(.CreateParameter("dblBFNIErRebate:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.BFNIErRebate))
            .Parameters.Append(.CreateParameter("dblBFCOutEarn:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.BFCOutEarn))
            .Parameters.Append(.CreateParameter("dblBFCOutContributions:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.BFCOutContributions))

            .Parameters.Append(.CreateParameter("dblNIEarnings:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.NIEarnings))
            .Parameters.Append(.CreateParameter("dblNIGrs:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.NIGrs))
            .Parameters.Append(.CreateParameter("dblUP2LELEarn:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.UP2LELEarn))
            .Parameters.Append(.CreateParameter("dblLEL2ETEarn:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.LEL2ETEarn))
            .Parameters.Append(.CreateParameter("dblLEL2EeTEarn:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.LEL2EeTEarn))
            .Parameters.Append(.CreateParameter("dblEeT2ErTEarn:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.EeT2ErTEarn))
            .Parameters.Append(.CreateParameter("dblErT2UELEarn:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.ErT2UELEarn))
            .Parameters.Append(.CreateParameter("dblET2UELEarn:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.ET2UELEarn))
            .Parameters.Append(.CreateParameter("dblAboveUELEarn:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.AboveUELEarn))
            .Parameters.Append(.CreateParameter("dblNIEE:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.NIEE))
            .Parameters.Append(.CreateParameter("dblNIER:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.NIER))
            .Parameters.Append(.CreateParameter("dblNITotal:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.NITotal))
            .Parameters.Append(.CreateParameter("dblNIEeRebate:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.NIEeRebate))
            .Parameters.Append(.CreateParameter("dblNIErRebate:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.NIErRebate))
            .Parameters.Append(.CreateParameter("dblNIHolAmt:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.NIHolAmt))
            .Parameters.Append(.CreateParameter("dblCOutEarn:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.COutEarn))
            .Parameters.Append(.CreateParameter("dblCOutContributions:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.COutContributions))

            .Parameters.Append(.CreateParameter("dblNIEeRefund:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.NIEeRefund))
            ' Nothing is replaced with an empty string so the parameter gets a string value rather
            ' than a null reference. This writes back into the caller's clsPayNI.
            If vobjPayNI.NIRefundNICode Is Nothing Then vobjPayNI.NIRefundNICode = ""
            ' The varchar is declared with a size of 1, so the code is passed as a single
            ' character.
            .Parameters.Append(.CreateParameter("strNIRefundNICode:", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 1, vobjPayNI.NIRefundNICode))

            ' The BF employer and employee refunds come here, after the refund code, and not in
            ' the BF block above.
            .Parameters.Append(.CreateParameter("dblBFNIErRefund:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.BFNIErRefund))
            .Parameters.Append(.CreateParameter("dblBFNIEeRefund:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.BFNIEeRefund))

            ' From here on, current and BF band figures are interleaved in small groups. The
            ' groups are UAP splits, the LEL/SecT/PriT/UAP splits in two orderings, and then
            ' SecT2UEL. Keep each line where it is even if a regrouping looks tidier.
            .Parameters.Append(.CreateParameter("dblBFET2UAP:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.BFET2UAP))
            .Parameters.Append(.CreateParameter("dblBFUAP2UEL:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.BFUAP2UEL))
            .Parameters.Append(.CreateParameter("dblET2UAP:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.ET2UAP))
            .Parameters.Append(.CreateParameter("dblUAP2UEL:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.UAP2UEL))
            .Parameters.Append(.CreateParameter("dblLELToSecTEarn:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.LELToSecTEarn))
            .Parameters.Append(.CreateParameter("dblSecTToPriTEarn:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.SecTToPriTEarn))
            .Parameters.Append(.CreateParameter("dblPriTToUAPEarn:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.PriTToUAPEarn))
            .Parameters.Append(.CreateParameter("dblBFLELToSecTEarn:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.BFLELToSecTEarn))
            .Parameters.Append(.CreateParameter("dblBFSecTToPriTEarn:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.BFSecTToPriTEarn))
            .Parameters.Append(.CreateParameter("dblBFPriTToUAPEarn:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.BFPriTToUAPEarn))
            .Parameters.Append(.CreateParameter("dblLELToPriTEarn:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.LELToPriTEarn))
            .Parameters.Append(.CreateParameter("dblPriTToSecTEarn:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.PriTToSecTEarn))
            .Parameters.Append(.CreateParameter("dblSecTToUAPEarn:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.SecTToUAPEarn))
            .Parameters.Append(.CreateParameter("dblBFLELToPriTEarn:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.BFLELToPriTEarn))
            .Parameters.Append(.CreateParameter("dblBFPriTToSecTEarn:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.BFPriTToSecTEarn))
            .Parameters.Append(.CreateParameter("dblBFSecTToUAPEarn:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.BFSecTToUAPEarn))
            ' SecT2UEL and its BF value are the last two parameters, so any new parameter added
            ' after them must also come after them in the command text.
            .Parameters.Append(.CreateParameter("dblSecT2UEL:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.SecT2UEL))
            .Parameters.Append(.CreateParameter("dblBFSecT2UEL:", DataTypeEnum.adDouble, ParameterDirectionEnum.adParamInput, , vobjPayNI.BFSecT2UEL))
        End With
        ' This is reached only if every append above succeeded.
        AppendPayNIQueryParams = True
        Exit Function
ErrTrap:
        With Err()
            ' The source is rewritten only when it is this assembly's name, which marks errors
            ' raised by code in this assembly. The caller then sees
            ' "clsQTACBL.AppendPayNIQueryParams". Errors whose source is another component, for
            ' example ADO, keep that component's source.
            If .Source = My.Application.Info.AssemblyName Then .Source = "clsQTACBL." & cstrProcName
            ' The error is re-raised with its original number and description, so the caller must
            ' handle it. Parameters appended before the failure stay in the command's collection.
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function
End Class
