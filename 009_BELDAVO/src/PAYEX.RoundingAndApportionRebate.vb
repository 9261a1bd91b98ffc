Partial Public Class PAYEX
#Region "Functions"
    ' Set the rounded NI Contribution value
    Private Function HalfRound(ByVal vdblNIVal As Double) As Decimal
        Dim vdblUpToOnePenny, vdblOriginalVal, TempNIVal As Double
        vdblOriginalVal = vdblNIVal * 1000
        TempNIVal = vdblOriginalVal - Int(vdblOriginalVal)
        ' Keeps the digits past the third decimal only when they reach 0.999, so a value such as
        ' 12.344999 from floating-point error is not cut down to 12.344.
        If TempNIVal < 0.999 Then vdblOriginalVal = Int(vdblOriginalVal)
        TempNIVal = vdblOriginalVal / 1000
        ' Half a penny rounds down and anything above rounds up: 12.345 gives 12.34, but 12.346
        ' gives 12.35.
        vdblUpToOnePenny = Int((TempNIVal + 0.0049) * 100) / 100
        Return vdblUpToOnePenny
    End Function
    ' To Calculate Round Up to nearest whole pound
    Private Function RoundUp(ByRef NIVal As Decimal) As Decimal
        ' 10.01 gives 11, while 10.00 stays 10.
        Return Decimal.Ceiling(NIVal)
    End Function
    ' To Calculate Round Up to nearest penny
    ' Modified 05/08/2008 to allow for values of xxxx.nn and not calculate unnecessarily
    Private Function RoundUptoNextPenny(ByRef NIVal As Decimal) As Decimal
        Dim IsPoundPence As Boolean
        Dim loc As Integer
        If NIVal.ToString().Contains(".") = True Then
            loc = NIVal.ToString.IndexOf(".")
            ' Exactly two digits after the point are already whole pence, so the value is returned
            ' unchanged.
            If loc + 3 = NIVal.ToString.Length Then
                IsPoundPence = True
            End If
        End If
        If IsPoundPence = True Then
            Return NIVal
        Else
            Return Decimal.Divide(Decimal.Ceiling(NIVal * 100), 100)
        End If
    End Function
    ' To Calculate nearest whole pound
    Private Function RoundNearest(ByRef NIVal As Decimal) As Decimal
        Return Int(NIVal + 0.5)
    End Function
    ' To Calculate Round Down to nearest pound
    'Function was created so that changes could be made centrally 
    Private Function RoundDown(ByRef NIVal As Decimal) As Decimal
        Return Int(NIVal)
    End Function
    Private Sub ApportionRebate()
    End Sub

#End Region

End Class
