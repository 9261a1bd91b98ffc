' Works out attachment-of-earnings order deductions for a pay. AnalyseAEOs walks the orders in the
' sequence SortAEOsByPriority gives and has CalculateAEO work out each active order's amount. It
' writes results back onto the employee orders and sums them into the deduction total. When
' CalculateAEO flags a Scottish order and an earnings arrestment was also met, CMAAdjustment
' shares the amount between the two and rebuilds the total. A separate group builds date-keyed
' arrays per order category, bubble-sorts each and merges them in category order. AnalyseAEOs and
' CMAAdjustment share the form's mcolPayAEOs and mcolEmployeeAEOs, and every routine re-raises
' errors after tagging their source.
Option Strict Off
Option Explicit On

Imports VELRERIX
Imports BELDAVO
Imports System.Windows.Forms
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form
	
#Region "BuildAEODatesArray"
	''' <summary>
	''' Splits the pay orders into five category arrays of two-element entries (sort key, then
	''' PKEmployeeAEO), trims each and sorts it ascending by key. Callers must size each array to
	''' hold every matching order first, since entries are written by index without growing. Orders
	''' whose description matches no case are left out. Always returns True, as errors are
	''' re-raised.
	''' </summary>
	Private Function BuildArraysByOrderType(ByRef rvarPriorityDates() As Object, ByRef rvarNonPriorityDates() As Object, ByRef rvarScottishCAO() As Object, ByRef rvarScottishEAs() As Object, ByRef rvarScottishCMA() As Object, ByVal vcolPayAEOs As clsPayAEOs) As Boolean
		
		On Error GoTo PROC_ERR
		
		Dim lngPriorityDatesIndex As Integer
		Dim lngNonPriorityDatesIndex As Integer
		Dim lngScottishCAOIndex As Integer
		Dim lngScottishCMAIndex As Integer
		Dim lngScottishEAIndex As Integer
		Dim lngOrderCtr As Integer
		Dim blnSelected As Boolean
		Dim objEmployeeAEOs As clsEmployeeAEOs
		Dim objLUAEOs As clsLUAEOs
		Dim varDate(1) As Double
		
		' vcolPayAEOs is 1-based; the lookup results are not checked, so Item(1) assumes each
		' lookup found a row.
		For lngOrderCtr = 1 To vcolPayAEOs.Count
			objEmployeeAEOs = New clsEmployeeAEOs
			blnSelected = gobjVELRERIX.TorteTecSelectEntity("EmployeeAEO", vcolPayAEOs.Item(lngOrderCtr).FKEmployeeAEO, objEmployeeAEOs)
			
			objLUAEOs = New clsLUAEOs
			blnSelected = gobjVELRERIX.TorteTecSelectEntity("LUAEO", vcolPayAEOs.Item(lngOrderCtr).FKLUAEO, objLUAEOs)
			
			' Matching is on the exact description text, so any other text falls into Case Else
			' and the order is left out of every array.
			Select Case objLUAEOs(1).Description
				Case "PAEO -Priority AEO", "CPAEO - Consolidated Priority AEO", "DEO 2012 - Child Maintenance Payments", "DEO 1993 or 2003 - Deduction from Earnings Order", "CCAEO - Community Charge AEO", "CTAEO - Council Tax AEO", "FAEO - Magistrates Courts Fines"
					If IsDate(objEmployeeAEOs.Item(1).AEODateOfIssue) Then
						varDate(0) = CDate2Julian(objEmployeeAEOs.Item(1).AEODateOfIssue)
					End If
					If IsDate(objEmployeeAEOs.Item(1).AEODateReceived) = True Then
						' The key is built by string concatenation of the two Julian values and
						' turned back into a Double under Option Strict Off: with issue 100 and
						' received 105 the key becomes "100105", i.e. 100105, so the issue date
						' dominates the order.
						varDate(0) = varDate(0) & CDate2Julian(objEmployeeAEOs.Item(1).AEODateReceived)
					End If
					varDate(1) = objEmployeeAEOs.Item(1).PKEmployeeAEO
					
					' CopyArray is used because varDate is reused on every pass; storing varDate
					' itself would leave every slot pointing at the same array.
					rvarPriorityDates(lngPriorityDatesIndex) = VB6.CopyArray(varDate)
					lngPriorityDatesIndex = lngPriorityDatesIndex + 1
					
				Case "NPAEO - Non-Priority AEO", "CNPAEO - Consolidated non-priority AEO", "AE on AOS - Attachment of Earnings on an Admin Order", "DEA - Fixed Value", "DEA - Percentage", "DEA - Higher Rate Percentage"
                    varDate(0) = CDate2Julian(objEmployeeAEOs.Item(1).AEODateOfIssue) & CDate2Julian(objEmployeeAEOs.Item(1).AEODateReceived)
                    varDate(1) = objEmployeeAEOs.Item(1).PKEmployeeAEO
                    rvarNonPriorityDates(lngNonPriorityDatesIndex) = VB6.CopyArray(varDate)
					lngNonPriorityDatesIndex = lngNonPriorityDatesIndex + 1
					
				Case "SCAO - Scottish Conjoined Arrestment Order"
                    ' Scottish orders use the received date twice, so their key orders them by
                    ' received date alone.
                    varDate(0) = CDate2Julian(objEmployeeAEOs.Item(1).AEODateReceived) & CDate2Julian(objEmployeeAEOs.Item(1).AEODateReceived)
                    varDate(1) = objEmployeeAEOs.Item(1).PKEmployeeAEO
                    rvarScottishCAO(lngScottishCAOIndex) = VB6.CopyArray(varDate)
					lngScottishCAOIndex = lngScottishCAOIndex + 1
					
				Case "SEA - Scottish Earnings Arrestment Order"
                    varDate(0) = CDate2Julian(objEmployeeAEOs.Item(1).AEODateReceived) & CDate2Julian(objEmployeeAEOs.Item(1).AEODateReceived)
                    varDate(1) = objEmployeeAEOs.Item(1).PKEmployeeAEO
                    rvarScottishEAs(lngScottishEAIndex) = VB6.CopyArray(varDate)
					lngScottishEAIndex = lngScottishEAIndex + 1
					
				Case "SCMA - Scottish Current Maintenance Arrestment Order"
                    varDate(0) = CDate2Julian(objEmployeeAEOs.Item(1).AEODateReceived) & CDate2Julian(objEmployeeAEOs.Item(1).AEODateReceived)
                    varDate(1) = objEmployeeAEOs.Item(1).PKEmployeeAEO
                    rvarScottishCMA(lngScottishCMAIndex) = VB6.CopyArray(varDate)
					lngScottishCMAIndex = lngScottishCMAIndex + 1
					
				Case Else
			End Select
		Next lngOrderCtr
		
		' An empty category keeps one slot so ReDim gives bound 0 rather than -1; that slot holds
		' whatever the caller put there, and BuildAEODatesArray skips it when it is Nothing.
		If lngPriorityDatesIndex < 1 Then
			lngPriorityDatesIndex = 1
		End If
		If lngNonPriorityDatesIndex < 1 Then
			lngNonPriorityDatesIndex = 1
		End If
		If lngScottishCAOIndex < 1 Then
			lngScottishCAOIndex = 1
		End If
		If lngScottishEAIndex < 1 Then
			lngScottishEAIndex = 1
		End If
		If lngScottishCMAIndex < 1 Then
			lngScottishCMAIndex = 1
		End If
		
		' Trims each array to the entries filled, e.g. three priority orders leave bounds 0 to 2.
		ReDim Preserve rvarPriorityDates(lngPriorityDatesIndex - 1)
		ReDim Preserve rvarNonPriorityDates(lngNonPriorityDatesIndex - 1)
		ReDim Preserve rvarScottishCAO(lngScottishCAOIndex - 1)
		ReDim Preserve rvarScottishEAs(lngScottishEAIndex - 1)
		ReDim Preserve rvarScottishCMA(lngScottishCMAIndex - 1)
		
		Call BubbleSortAEODates(rvarPriorityDates)
		Call BubbleSortAEODates(rvarNonPriorityDates)
		Call BubbleSortAEODates(rvarScottishCAO)
		Call BubbleSortAEODates(rvarScottishEAs)
		Call BubbleSortAEODates(rvarScottishCMA)
		
		BuildArraysByOrderType = True
		
PROC_EXIT: 
		Exit Function

PROC_ERR: 
		' Errors whose source is NORSAVEL in any case are renamed to this method before being
		' re-raised, so the caller sees where they arose; other errors keep their source.
		With Err()
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmMain.BuildArraysByOrderType"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function

    ''' <summary>
    ''' Appends the five sorted category arrays into rvarDates in the order priority, non-priority,
    ''' SCAO, SEA, SCMA, so the result is grouped by category and ordered by key within each group.
    ''' rvarDates must already be big enough for every non-Nothing entry. Always returns True.
    ''' </summary>
    Private Function BuildAEODatesArray(ByRef rvarDates() As Object, ByRef rvarPriorityDates() As Object, ByRef rvarNonPriorityDates() As Object, ByRef rvarScottishCAO() As Object, ByRef rvarScottishEAs() As Object, ByRef rvarScottishCMA() As Object) As Boolean
		
		On Error GoTo PROC_ERR
		
		Dim lngDateIndex As Integer
        Dim lngArrayIndex As Integer

        For lngArrayIndex = 0 To UBound(rvarPriorityDates)
            ' Skips placeholder slots left in empty categories.
            If Not IsNothing(rvarPriorityDates(lngArrayIndex)) Then
                rvarDates(lngDateIndex) = rvarPriorityDates(lngArrayIndex)
                lngDateIndex = lngDateIndex + 1
            End If
        Next lngArrayIndex

        For lngArrayIndex = 0 To UBound(rvarNonPriorityDates)
            If Not IsNothing(rvarNonPriorityDates(lngArrayIndex)) Then
                rvarDates(lngDateIndex) = rvarNonPriorityDates(lngArrayIndex)
                lngDateIndex = lngDateIndex + 1
            End If
        Next lngArrayIndex

        For lngArrayIndex = 0 To UBound(rvarScottishCAO)
            If Not IsNothing(rvarScottishCAO(lngArrayIndex)) Then
                rvarDates(lngDateIndex) = rvarScottishCAO(lngArrayIndex)
                lngDateIndex = lngDateIndex + 1
            End If
        Next lngArrayIndex


        For lngArrayIndex = 0 To UBound(rvarScottishEAs)
            If Not IsNothing(rvarScottishEAs(lngArrayIndex)) Then
                rvarDates(lngDateIndex) = rvarScottishEAs(lngArrayIndex)
                lngDateIndex = lngDateIndex + 1
            End If
        Next lngArrayIndex

        For lngArrayIndex = 0 To UBound(rvarScottishCMA)
            If Not IsNothing(rvarScottishCMA(lngArrayIndex)) Then
                rvarDates(lngDateIndex) = rvarScottishCMA(lngArrayIndex)
                lngDateIndex = lngDateIndex + 1
            End If
        Next lngArrayIndex

        BuildAEODatesArray = True

PROC_EXIT:
        Exit Function

PROC_ERR:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.BuildAEODatesArray"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
	''' <summary>
	''' Sorts entries ascending by element 0 in place, carrying element 1 with it; equal keys are
	''' not swapped, so their order holds. It makes UBound full passes, so a one-element or
	''' placeholder array is left untouched and never dereferenced.
	''' </summary>
	Public Sub BubbleSortAEODates(ByRef rvarDates() As Object)
		
		On Error GoTo PROC_ERR
		
		Dim dblEmployee As Double
		Dim dblDate As Double
		Dim lngCtr1 As Integer
		Dim lngCtr2 As Integer
		
		For lngCtr1 = 0 To UBound(rvarDates) - 1
			For lngCtr2 = 0 To UBound(rvarDates) - 1
				If rvarDates(lngCtr2)(0) > rvarDates(lngCtr2 + 1)(0) Then
					dblDate = rvarDates(lngCtr2)(0)
					dblEmployee = rvarDates(lngCtr2)(1)
					' The values inside the two entries are swapped, not the entry references.
					rvarDates(lngCtr2)(0) = rvarDates(lngCtr2 + 1)(0)
					rvarDates(lngCtr2)(1) = rvarDates(lngCtr2 + 1)(1)
					rvarDates(lngCtr2 + 1)(0) = dblDate
					rvarDates(lngCtr2 + 1)(1) = dblEmployee
				End If
			Next lngCtr2
		Next lngCtr1
		
PROC_EXIT: 
		Exit Sub
		
PROC_ERR: 
		With Err()
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmMain.BubbleSortAEODates"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Sub
#End Region


#Region "AnalyseAEOs"
	''' <summary>
	''' Returns in rdblAEODeductions the summed attachable amounts of orders still active on the pay
	''' date, and writes per-order values back to mcolEmployeeAEOs. The CMA variables are shared
	''' across iterations and filled by CalculateAEO, so later orders see earlier orders' results.
	''' Always returns True; errors are re-raised.
	''' </summary>
	Private Function AnalyseAEOs(ByRef rdblAEODeductions As Double, ByVal vobjPAYEX As PAYEX, ByVal vobjPay As clsPay, ByVal vdblAEODirNIEE As Double) As Boolean
		
		Dim blnJSA As Boolean
		Dim blnScottishOrder As Boolean
		Dim dblAOAttachableAmount As Double
		Dim dblCMAFullAmount As Double
		Dim dblCMAEarnings As Double
		Dim dblTotalDeductions As Double
		Dim dblNetCMAEarnings As Double
		Dim dblAEODeductions As Double
		Dim dblEACompositeRate As Double
		Dim objEmployeeAEOs As clsEmployeeAEOs
		Dim objLUAEOs As clsLUAEOs
		Dim lngCtr As Integer
		Dim intEmpAEOIndex As Integer
		Dim ojbEmployeeAEO As clsEmployeeAEO
		Dim objPayAEO As clsPayAEO
		
		Dim strOrderToProcess As String = ""
		
		On Error GoTo PROC_ERR
		
		' On a recalculation the carried-forward deficit and PER amounts from the earlier run are
		' cleared so they don't feed into this one.
		If HasBeenCalculated Then
			For lngCtr = 1 To mcolPayAEOs.Count
				mcolPayAEOs(lngCtr).CFDeficitAmount = 0
				mcolPayAEOs(lngCtr).CFPERAmount = 0
			Next lngCtr
		End If
		
		''To sort mcolEmployeeAEOs, we must transfer the useful data across to mcolPayAEOs
		Call AdjustEmpAEO(mcolEmployeeAEOs, mcolPayAEOs)
		' SortAEOsByPriority fills strOrderToProcess with comma-separated indices into
		' mcolPayAEOs, and the loop relies on GetNextStr shortening it until it is empty.
		Call SortAEOsByPriority(strOrderToProcess, mcolPayAEOs)
		
		Do While Len(strOrderToProcess)
			''Get index item
			intEmpAEOIndex = GetNextStr(strOrderToProcess, ",")
			
			''Get employee payAEO information and corresponding employeeAEO information
			objEmployeeAEOs = New clsEmployeeAEOs
			' An order is skipped when either lookup fails or its finish date is before the pay
			' date; skipped orders add nothing to the total.
			If gobjVELRERIX.TorteTecSelectEntity("EmployeeAEO", mcolPayAEOs.Item(intEmpAEOIndex).FKEmployeeAEO, objEmployeeAEOs) Then
				objLUAEOs = New clsLUAEOs
				If gobjVELRERIX.TorteTecSelectEntity("LUAEO", mcolPayAEOs.Item(intEmpAEOIndex).FKLUAEO, objLUAEOs) Then
					If CDate2Julian(objEmployeeAEOs(1).FinishDate) >= CDate2Julian(vobjPay.PayDate) Then
						''Calculate the AEO deduction
						Call CalculateAEO(mcolPayAEOs(intEmpAEOIndex), objEmployeeAEOs(1), vobjPAYEX, dblNetCMAEarnings, vobjPay, dblAOAttachableAmount, objLUAEOs(1), dblCMAFullAmount, vdblAEODirNIEE, blnScottishOrder, dblCMAEarnings, dblAEODeductions)
						
						Select Case objLUAEOs(1).Description
							Case "SEA - Scottish Earnings Arrestment Order", "CCAEO - Community Charge AEO", "CTAEO - Council Tax AEO", "FAEO - Magistrates Courts Fines", "DEA - Percentage", "DEA - Higher Rate Percentage"
								' Each employee order with the same key gets the attachable amount
								' as its Value.
								For Each ojbEmployeeAEO In mcolEmployeeAEOs.CollectionObj
									If ojbEmployeeAEO.PKEmployeeAEO = objEmployeeAEOs.Item(1).PKEmployeeAEO Then
										''record the full amount of the DEA deduction in case we come across a CMA order
										ojbEmployeeAEO.Value = dblAOAttachableAmount
									End If
								Next ojbEmployeeAEO
								' Meeting an SEA arms the CMA adjustment below and keeps its
								' amount as the earnings arrestment rate; with several SEAs the
								' last one wins.
								If objLUAEOs(1).Description = "SEA - Scottish Earnings Arrestment Order" Then
									blnJSA = True
									dblEACompositeRate = dblAOAttachableAmount
								End If
							Case "SCAO - Scottish Conjoined Arrestment Order", "SCMA - Scottish Current Maintenance Arrestment Order"
								'' Adjust the employee AEO's value accordingly
								For Each ojbEmployeeAEO In mcolEmployeeAEOs.CollectionObj
									If ojbEmployeeAEO.PKEmployeeAEO = objEmployeeAEOs.Item(1).PKEmployeeAEO Then
										' Conjoined and maintenance orders store the amount net of
										' the pay order's admin charge, e.g. 120 attachable with a
										' charge of 1 stores 119.
										ojbEmployeeAEO.Value = dblAOAttachableAmount - mcolPayAEOs(intEmpAEOIndex).AdminCharge
									End If
								Next ojbEmployeeAEO
							Case Else
								''Do nothing
						End Select
						
						''Add to final amount
						dblTotalDeductions = dblTotalDeductions + dblAOAttachableAmount
						
					End If
				End If
			End If
		Loop 
		
		''if there is a CMA and a DEA or SEA then deal with it
		
		If blnScottishOrder And blnJSA Then
			''Recalculate the total deductions
			dblTotalDeductions = 0
			' The first-pass total is discarded. Arguments go by position, so dblCMAEarnings
			' becomes the first parameter and dblAEODeductions the third, which is the amount
			' CMAAdjustment shares out.
			Call CMAAdjustment(dblCMAEarnings, dblEACompositeRate, dblAEODeductions, dblTotalDeductions)
		End If

		objPayAEO = Nothing
		objEmployeeAEOs = Nothing

        rdblAEODeductions = dblTotalDeductions

		AnalyseAEOs = True
		
PROC_EXIT: 
        Exit Function

PROC_ERR:
		With Err()
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmMain.AnalyseAEOs"
			End If
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function

#End Region

    ''' <summary>
    ''' Shares an amount between SEA and SCMA orders in proportion to the first two arguments. An
    ''' SEA gets third × second ÷ (first + second) and an SCMA gets third × first ÷ (first +
    ''' second), each less its admin charge. With first 100, second 200, third 300 and charges of 1,
    ''' the SEA gets 199 and the SCMA 99. Results are stored on both collections and added to
    ''' rdblDeductions.
    ''' </summary>
    Private Function CMAAdjustment(ByVal vdblCMAFullAmount As Double, ByVal vdblEAAmount As Double, ByVal vdblCMAEarnings As Double, ByRef rdblDeductions As Double) As Boolean

        Dim objEmployeeAEOs As clsEmployeeAEOs
        Dim objLUAEOs As clsLuaeos
        Dim intEmpAEOIndex As Integer
        Dim objEmployeeaeo As clsEmployeeAEO
        Dim strOrderToProcess As String = ""

        On Error GoTo PROC_ERR

        ' Orders are walked again in priority order with no finish-date check; other order types,
        ' SCAO included, add nothing to rdblDeductions.
        Call SortAEOsByPriority(strOrderToProcess, mcolPayAEOs)

        Do While Len(strOrderToProcess)
            ''Get index item
            intEmpAEOIndex = GetNextStr(strOrderToProcess, ",")

            ''Get employee payAEO information and corresponding employeeAEO information
            objEmployeeAEOs = New clsEmployeeAEOs
            If gobjVELRERIX.TorteTecSelectEntity("EmployeeAEO", mcolPayAEOs.Item(intEmpAEOIndex).FKEmployeeAEO, objEmployeeAEOs) Then
                objLUAEOs = New clsLuaeos
                If gobjVELRERIX.TorteTecSelectEntity("LUAEO", mcolPayAEOs.Item(intEmpAEOIndex).FKLUAEO, objLUAEOs) Then
                    Select Case objLUAEOs(1).Description
                        Case "SEA - Scottish Earnings Arrestment Order"
                            For Each objEmployeeaeo In mcolEmployeeAEOs.CollectionObj
                                If objEmployeeaeo.PKEmployeeAEO = objEmployeeAEOs.Item(1).PKEmployeeAEO Then
                                    ' The share goes through FormatString with the currency format
                                    ' before being stored, so the Amount and the running total use
                                    ' the same formatted value.
                                    objEmployeeaeo.Value = FormatString(CStr((vdblCMAEarnings * vdblEAAmount) / (vdblCMAFullAmount + vdblEAAmount) - mcolPayAEOs.Item(intEmpAEOIndex).AdminCharge), mstr_CURRENCY_FORMAT)
                                    mcolPayAEOs.Item(intEmpAEOIndex).Amount = objEmployeeaeo.Value
                                    rdblDeductions = rdblDeductions + objEmployeeaeo.Value
                                End If
                            Next objEmployeeaeo
                        Case "SCMA - Scottish Current Maintenance Arrestment Order"
                            For Each objEmployeeaeo In mcolEmployeeAEOs.CollectionObj
                                If objEmployeeaeo.PKEmployeeAEO = objEmployeeAEOs.Item(1).PKEmployeeAEO Then
                                    objEmployeeaeo.Value = FormatString(CStr((vdblCMAEarnings * vdblCMAFullAmount) / (vdblCMAFullAmount + vdblEAAmount) - mcolPayAEOs.Item(intEmpAEOIndex).AdminCharge), mstr_CURRENCY_FORMAT)
                                    mcolPayAEOs.Item(intEmpAEOIndex).Amount = objEmployeeaeo.Value
                                    rdblDeductions = rdblDeductions + objEmployeeaeo.Value
                                End If
                            Next objEmployeeaeo
                        Case Else
                    End Select
                End If
            End If
        Loop
        CMAAdjustment = True

PROC_EXIT:
        Exit Function

PROC_ERR:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmMain.CMAAdjustment"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function
End Class
