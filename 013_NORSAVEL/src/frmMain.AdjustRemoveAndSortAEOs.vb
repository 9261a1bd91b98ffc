' Prepares AEO loan records for a pay run. It carries brought-forward and carried-forward balances
' from the latest earlier pay onto the current PayAEOs and their EmployeeAEOs, or reverses this
' pay's amounts when no such pay exists. It also applies a first-payment adjustment, drops records
' that are finished or start after the pay date, and builds a comma-separated list of PayAEO
' positions in priority order. Every method changes the collections passed to it in place. On
' error, each method sets a method label as the Source when the Source is NORSAVEL, then raises
' the error again to the caller.
Option Strict Off
Option Explicit On

Imports VELRERIX
Imports DORVAVODL
Imports System.Data.Odbc
Imports NORMEVEX
Imports BRASAVEL
Imports TelreNia1718
Imports BELDAVO
Imports NorteTor
Imports GovGateway
Imports Microsoft.Office.Interop
Imports PdfSharp
Imports System.Security
Imports System.ServiceProcess
Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Picks one earlier pay from vcolPays, then copies its PayAEO balances onto the matching
    ''' current PayAEOs. Current PayAEOs with no earlier counterpart, or all of them when no earlier
    ''' pay qualifies, get this pay's Amount reversed out of their balances. Each change to
    ''' BFLoanAmount and BFLoanDeduction is mirrored onto the EmployeeAEO whose PKEmployeeAEO equals
    ''' the PayAEO's FKEmployeeAEO.
    ''' </summary>
    Public Function AdjustAEOByPreviousPay(ByRef rcolEmployeeAEOs As clsEmployeeAEOs, ByRef rcolPayAEOs As clsPayAEOs, ByVal vcolPays As clsPays) As Boolean

        On Error GoTo PROC_ERR

        '12005 - If there are previous Pays there may be PayAEOs that are
        'left to apply against current PayAEO. If the user has manually Paid
        'this AEO and left an amount short using Edit Deduction then this should
        'be looked for in the prev Pay

        Dim intLastPayWM As Integer
        Dim intLastPKPay As Integer
        Dim intPay As Integer
        Dim colPayAEO As clsPayAEOs
        Dim objPayAEO As VELRERIX.clsPayAEO
        Dim objEmployeeAEO As VELRERIX.clsEmployeeAEO
        Dim blnPayAEOfound As Boolean
        Dim blnRestoreReturnStatus As Boolean
        Dim objCurrentAEO As VELRERIX.clsPayAEO

        'Only Adjust for last Pay within the Payroll. Dont adjust if the Last Pay is WoC
        For intPay = 1 To vcolPays.Count - 1
            ' The loop stops at Count - 1, so the final item of vcolPays is never considered.
            ' Among the others, pays with PayStatus 4 are skipped and the highest PayWM wins.
            ' intLastPayWM starts at 0, so a pay is picked only if its PayWM is above zero. On
            ' ties the first pay found is kept: with PayWM values 2, 5, 5, the first 5 is chosen.
            With vcolPays.Item(intPay)

                'Fault 10350
                If Not .PayStatus = 4 Then
                    If intLastPayWM < .PayWM Then
                        intLastPayWM = .PayWM
                        intLastPKPay = .PKPay
                    End If
                End If

            End With
        Next intPay

        'If PreviousPayFound get PayAEOs that left Balance Amount
        If intLastPKPay > 0 Then
			' A fresh collection is filled with the PayAEOs whose Pay foreign key is the chosen
			' pay's PKPay.
			colPayAEO = New clsPayAEOs
            blnRestoreReturnStatus = gobjVELRERIX.TorteTecSelectEntityByFK("PayAEO", "Pay", intLastPKPay, colPayAEO, "")
            'Match PayAEO with previous PayAEO objects and add Balance Amount
            For Each objPayAEO In rcolPayAEOs.CollectionObj
                For Each objCurrentAEO In colPayAEO.CollectionObj
                    'M-19679 Updating Propagate EmployeeAEO changes to Current Pay
                    With objCurrentAEO
                        ' Matching is by FKEmployeeAEO. The current PayAEO takes all four BF and
                        ' CF values from the earlier one, while the EmployeeAEO takes only the two
                        ' BF values. If several earlier PayAEOs share the key, the last one in
                        ' colPayAEO is the one that sticks.
                        If objPayAEO.FKEmployeeAEO = objCurrentAEO.FKEmployeeAEO Then
                            objPayAEO.BFLoanAmount = FormatString((.BFLoanAmount), mstr_CURRENCY_FORMAT)
                            objPayAEO.BFLoanDeduction = FormatString((.BFLoanDeduction), mstr_CURRENCY_FORMAT)
                            objPayAEO.CFDeficitAmount = FormatString((.CFDeficitAmount), mstr_CURRENCY_FORMAT)
                            objPayAEO.CFPERAmount = FormatString((.CFPERAmount), mstr_CURRENCY_FORMAT)
                            For Each objEmployeeAEO In rcolEmployeeAEOs.CollectionObj
                                If objEmployeeAEO.PKEmployeeAEO = .FKEmployeeAEO Then
                                    objEmployeeAEO.BFLoanAmount = FormatString((.BFLoanAmount), mstr_CURRENCY_FORMAT)
                                    objEmployeeAEO.BFLoanDeduction = FormatString((.BFLoanDeduction), mstr_CURRENCY_FORMAT)
                                End If
                            Next objEmployeeAEO
                        End If
                    End With
                Next objCurrentAEO
            Next objPayAEO

            'Fault 10504
            ' Previous Pay could have PayAEO that this PayAEO has not
            ' We should still pay this outstanding amount
            If rcolPayAEOs.Count > colPayAEO.Count Then
                ' This pass runs only when the current pay has more PayAEOs than the earlier pay.
                ' When the counts are equal or fewer, a current PayAEO without an earlier match
                ' keeps its values unchanged.
                For Each objPayAEO In rcolPayAEOs.CollectionObj
                    ' The flag starts True and is cleared by any earlier PayAEO with the same
                    ' FKEmployeeAEO, so True here means no match was found.
                    blnPayAEOfound = True
                    For Each objCurrentAEO In colPayAEO.CollectionObj
                        If (objPayAEO.FKEmployeeAEO = objCurrentAEO.FKEmployeeAEO) Then
                            blnPayAEOfound = False
                        End If
                    Next objCurrentAEO
                    'only adjust if objPayAEO not found in current AEOs
                    If blnPayAEOfound Then
                        'M-19679 Updating Propagate EmployeeAEO changes to Current Pay
                        objPayAEO.BFLoanAmount = FormatString((objPayAEO.BFLoanAmount + objPayAEO.Amount), mstr_CURRENCY_FORMAT)
                        ' This pay's Amount is reversed out of the balances. Example: BFLoanAmount
                        ' 200, BFLoanDeduction 50 and Amount 20 give 220 and 30. The CF deficit
                        ' and PER amounts are then zeroed.
                        objPayAEO.BFLoanDeduction = FormatString((objPayAEO.BFLoanDeduction - objPayAEO.Amount), mstr_CURRENCY_FORMAT)
                        objPayAEO.CFDeficitAmount = FormatString(0, mstr_CURRENCY_FORMAT)
                        objPayAEO.CFPERAmount = FormatString(0, mstr_CURRENCY_FORMAT)
                        For Each objEmployeeAEO In rcolEmployeeAEOs.CollectionObj
                            If objEmployeeAEO.PKEmployeeAEO = objPayAEO.FKEmployeeAEO Then
                                objEmployeeAEO.BFLoanAmount = FormatString((objPayAEO.BFLoanAmount), mstr_CURRENCY_FORMAT)
                                objEmployeeAEO.BFLoanDeduction = FormatString((objPayAEO.BFLoanDeduction), mstr_CURRENCY_FORMAT)
                            End If
                        Next objEmployeeAEO
                    End If
                Next objPayAEO
            End If
        Else
            ' With no qualifying earlier pay, the same reversal is applied to every current
            ' PayAEO.
            For Each objPayAEO In rcolPayAEOs.CollectionObj
                objPayAEO.BFLoanAmount = FormatString((objPayAEO.BFLoanAmount + objPayAEO.Amount), mstr_CURRENCY_FORMAT)
                objPayAEO.BFLoanDeduction = FormatString((objPayAEO.BFLoanDeduction - objPayAEO.Amount), mstr_CURRENCY_FORMAT)
                objPayAEO.CFDeficitAmount = FormatString(0, mstr_CURRENCY_FORMAT)
                objPayAEO.CFPERAmount = FormatString(0, mstr_CURRENCY_FORMAT)
                For Each objEmployeeAEO In rcolEmployeeAEOs.CollectionObj
                    If objEmployeeAEO.PKEmployeeAEO = objPayAEO.FKEmployeeAEO Then
                        objEmployeeAEO.BFLoanAmount = FormatString((objPayAEO.BFLoanAmount), mstr_CURRENCY_FORMAT)
                        objEmployeeAEO.BFLoanDeduction = FormatString((objPayAEO.BFLoanDeduction), mstr_CURRENCY_FORMAT)
                    End If
                Next objEmployeeAEO
            Next objPayAEO
        End If

        AdjustAEOByPreviousPay = True

        Exit Function

PROC_ERR:

        With Err
            ' Only errors whose Source is NORSAVEL, in any case, are relabelled with this method
            ' name; others are raised again with their own Source. The function returns True or
            ' raises, never False.
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.AdjustAEOByPreviousPay"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Returns True only when at least one PayAEO matches an EmployeeAEO whose LoanAmount is above
    ''' zero. When nothing matches, both collections are left unchanged and the result is False.
    ''' </summary>
    Public Function AdjustAEOFirstPayment(ByRef rcolEmployeeAEOs As clsEmployeeAEOs, ByRef rcolPayAEOs As clsPayAEOs) As Boolean

        On Error GoTo PROC_ERR

        Dim objPayAEO As VELRERIX.clsPayAEO
        Dim objEmployeeAEO As VELRERIX.clsEmployeeAEO
        Dim intEmployeeAEOCount As Integer
        Dim intEmployeeAEO As Integer
        Dim intPayAEOCount As Integer
        Dim intPayAEO As Integer
        Dim blnLoanRepaid As Boolean
        blnLoanRepaid = False

        'STEP 1:- +ve Adjustment
        For intPayAEO = 1 To rcolPayAEOs.Count
            For intEmployeeAEO = 1 To rcolEmployeeAEOs.Count
                ' Every PayAEO is compared against every EmployeeAEO, so a key repeated in either
                ' collection causes a separate adjustment for each pair.
                If rcolPayAEOs.Item(intPayAEO).FKEmployeeAEO = rcolEmployeeAEOs.Item(intEmployeeAEO).PKEmployeeAEO And rcolEmployeeAEOs.Item(intEmployeeAEO).LoanAmount > 0.0 Then
                    blnLoanRepaid = True
                    With rcolEmployeeAEOs.Item(intEmployeeAEO)
                        ' EmployeeAEO side example: LoanAmount 500, BFLoanDeduction 60 and Amount
                        ' 60 give a deduction of 0 and a BFLoanAmount of 500. Because 500 equals
                        ' LoanAmount, BFLoanAmount is reset to 0. Starting instead from a
                        ' deduction of 100, the result is a deduction of 40 and a BFLoanAmount of
                        ' 460.
                        .BFLoanDeduction = FormatString((.BFLoanDeduction - rcolPayAEOs.Item(intPayAEO).Amount), mstr_CURRENCY_FORMAT)
                        .BFLoanAmount = FormatString((.LoanAmount - .BFLoanDeduction), mstr_CURRENCY_FORMAT)
                        If .BFLoanAmount = .LoanAmount Then
                            .BFLoanAmount = 0.0
                        End If
                    End With

                    With rcolPayAEOs.Item(intPayAEO)
                        ' The PayAEO uses its own deduction and Amount but the EmployeeAEO's
                        ' LoanAmount. It resets BFLoanAmount when the deduction equals the full
                        ' loan, not when the balance does. Example: LoanAmount 500,
                        ' BFLoanDeduction 520 and Amount 20 give a deduction of 500, so
                        ' BFLoanAmount becomes 0.
                        .BFLoanDeduction = FormatString((.BFLoanDeduction - .Amount), mstr_CURRENCY_FORMAT)
                        .BFLoanAmount = FormatString((rcolEmployeeAEOs.Item(intEmployeeAEO).LoanAmount - .BFLoanDeduction), mstr_CURRENCY_FORMAT)

                        ' BC0031: 278415-Need to update BF Data to actual Employee AEO data value when Fully repaid
                        If .BFLoanDeduction = FormatString(rcolEmployeeAEOs.Item(intEmployeeAEO).LoanAmount, mstr_CURRENCY_FORMAT) Then
                            .BFLoanAmount = 0.0
                        End If
                    End With
                End If
            Next intEmployeeAEO
        Next intPayAEO

        AdjustAEOFirstPayment = blnLoanRepaid

        Exit Function

PROC_ERR:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.AdjustAEOByTempPayAEO"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Removes additions or deductions whose RBStartDate is after the pay date and whose LoanAmount
    ''' is above zero. Always returns True unless an error is raised.
    ''' </summary>
    Public Function RemoveDeductionsBeforeStartDate(ByRef rcolEmployeeAdditionDeductions As clsEmployeeAdditionDeductions, ByVal vdtmPayDate As Date) As Boolean

        On Error GoTo PROC_ERR

        'Deductions are created for activo and deputy users at BudgetODC saving.
        'This maybe before the RandBStartDate so need to remove the unecessary ones
        Dim intEmployeeAdditionDeductions As Integer
        Dim intDeductions As Integer
        Dim intArray() As Integer
        ' Slot 0 is never used. Positions are stored from 1, so UBound equals the number of
        ' entries collected.
        ReDim intArray(0)

        For intEmployeeAdditionDeductions = 1 To rcolEmployeeAdditionDeductions.Count()
            With rcolEmployeeAdditionDeductions
                If .Item(intEmployeeAdditionDeductions).RBStartDate > vdtmPayDate And .Item(intEmployeeAdditionDeductions).LoanAmount > 0 Then
                    intDeductions = intDeductions + 1
                    ReDim Preserve intArray(intDeductions)
                    intArray(intDeductions) = (intEmployeeAdditionDeductions)
                End If
            End With
        Next intEmployeeAdditionDeductions

        If intDeductions > 0 Then
            ' Removal runs from the highest position down, so each removal leaves the positions
            ' still waiting unchanged. Example: with 2 and 5 collected, 5 goes first, then 2.
            ' Going upward, removing 2 first would make the later removal hit the item that was at
            ' 6.
            For intEmployeeAdditionDeductions = UBound(intArray) To 1 Step -1
                rcolEmployeeAdditionDeductions.Remove(intArray(intEmployeeAdditionDeductions))
            Next
        End If

        RemoveDeductionsBeforeStartDate = True

        Exit Function

PROC_ERR:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.RemoveDeductionsBeforeStartDate"
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
    ''' <summary>
    ''' Removes EmployeeAEOs that are marked PaymentsFinished or whose RBStartDate is after the pay
    ''' date. Returns True unless an error is raised.
    ''' </summary>
    Public Function RemoveAEOs(ByRef rcolEmployeeAEOs As clsEmployeeAEOs, ByVal vdtmPayDate As Date) As Boolean

		On Error GoTo PROC_ERR

		Dim intEmployeeAEOCount As Integer
		Dim intEmployeeAEO As Integer
		Dim intArray() As Integer
		Dim intArrayCount As Integer
		ReDim intArray(0)

		'--------------------------------------------------------------
		' Any Pay that is not the last one in the payroll
		' Assumptions are that any Pay not the last cannot be WoC
		For intEmployeeAEO = 1 To rcolEmployeeAEOs.Count()
			With rcolEmployeeAEOs
				'-------------------------------------------------------
				' If the Loan within theEmployeeAEO has been repaid
				If .Item(intEmployeeAEO).PaymentsFinished = True Or .Item(intEmployeeAEO).RBStartDate > vdtmPayDate Then
					' A record meeting both conditions is still collected only once, because the
					' test is a single Or.
					intArrayCount = intArrayCount + 1
					ReDim Preserve intArray(intArrayCount)
					intArray(intArrayCount) = (intEmployeeAEO)
				End If
			End With
		Next intEmployeeAEO

		If intArrayCount > 0 Then
			' Positions are removed in descending order for the same reason as in
			' RemoveDeductionsBeforeStartDate: lower positions must not shift before they are
			' removed.
			For intEmployeeAEO = UBound(intArray) To 1 Step -1
				rcolEmployeeAEOs.Remove((intArray(intEmployeeAEO)))
			Next
		End If

		RemoveAEOs = True

		Exit Function

PROC_ERR:

		With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.RemoveAEOs"
            .Raise(Err.Number, .Source, Err.Description)
        End With

	End Function

	''' <summary>
	''' Writes into rstrAEOPriority the 1-based positions of vcolPayAEOs, comma-separated, in the
	''' order given by varEmployeeAEOOrder.
	''' </summary>
	Public Function SortAEOsByPriority(ByRef rstrAEOPriority As String, ByVal vcolPayAEOs As clsPayAEOs) As Boolean

		On Error GoTo PROC_ERR

		Dim intCount As Integer
		Dim intIndex As Integer
		Dim strResult As String
		Dim intAscendingOrderLastPayAEO As Integer
		Dim intAscendingOrderNextPayAEO As Integer
		Dim intAscendingOrderStartDate As Integer
		Dim varEmployeeAEOOrder() As Object
		Dim varOrderTypeArray() As Object
		Dim varAscendingOrderLastPayAEO() As Object
		Dim varAscendingOrderNextPayAEO() As Object
		Dim varAscendingOrderStartDate() As Object
		Dim varRemainingOrderArray() As Object

		' Do Not Recieve Extra Value in VarType Object
		strResult = ""	'Make Zero

		' For an empty collection, rstrAEOPriority keeps whatever value it was passed with, and
		' the function still returns True.
		If vcolPayAEOs.Count > 0 Then
            ' All six arrays are zero-based with one slot per PayAEO. They are filled by the two
            ' Build calls below, and only varEmployeeAEOOrder is read afterwards.
            ReDim varAscendingOrderLastPayAEO(vcolPayAEOs.Count - 1)
            ReDim varAscendingOrderNextPayAEO(vcolPayAEOs.Count - 1)
            ReDim varEmployeeAEOOrder(vcolPayAEOs.Count - 1)
            ReDim varAscendingOrderStartDate(vcolPayAEOs.Count - 1)
            ReDim varOrderTypeArray(vcolPayAEOs.Count - 1)
            ReDim varRemainingOrderArray(vcolPayAEOs.Count - 1)

            BuildArraysByOrderType(varAscendingOrderLastPayAEO, varAscendingOrderNextPayAEO, varAscendingOrderStartDate, varOrderTypeArray, varRemainingOrderArray, vcolPayAEOs)

            BuildAEODatesArray(varEmployeeAEOOrder, varAscendingOrderLastPayAEO, varAscendingOrderNextPayAEO, varAscendingOrderStartDate, varOrderTypeArray, varRemainingOrderArray)

            'BUG 19632 Order PayAEOs according to this array of EmployeeAEO order
            For intIndex = 0 To UBound(varEmployeeAEOOrder)
                ' Element (1) of each order entry is compared with FKEmployeeAEO. Example: order
                ' keys 30, 10, 20 against PayAEOs 1→10, 2→20, 3→30 give "3,1,2". A PayAEO whose
                ' key is absent from the order is left out. Two PayAEOs sharing a key are both
                ' added, in collection order.
                For intCount = 1 To vcolPayAEOs.Count
                    'BUG 67082
                    ' Fixed index value as 1 for single dimension array
                    If vcolPayAEOs.Item(intCount).FKEmployeeAEO = varEmployeeAEOOrder(intIndex)(1) Then
                        'clean up strings
                        If Len(strResult) > 0 Then
                            ' A comma is added only between entries, so the result has no leading
                            ' or trailing comma.
                            strResult = strResult & "," & CStr(intCount)
                        Else
                            strResult = CStr(intCount)
                        End If
                    End If
                Next intCount
            Next intIndex
            rstrAEOPriority = strResult
        End If
        SortAEOsByPriority = True
        Exit Function

PROC_ERR:

        With Err
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmMain.SortAEOsByPriority"
            .Raise(Err.Number, .Source, Err.Description)
        End With
	End Function

End Class
