' Fills the carried-forward boxes on this form (txtCFNI) for one tax year. Each box takes a figure
' from frmMain's PAYEDATA, adds it to the matching brought-forward box (txtBFNI) and is formatted
' with mstr_CURRENCY_FORMAT. The tax-year string picks a layout: which PAYEDATA fields go to which
' box index, named through MoreDetRecord, and how many boxes are written. From 2003-2004 on,
' AdditionalPayNI amounts are added when it is set, and rebates and refunds are taken off the
' contribution boxes. The txtBFNI boxes are only read here, so they must hold numeric text before
' the call. Any runtime error is re-raised, so the function either returns True or raises.
Imports NORMEVEX.clsPayLib
Imports TelreNia1718.clsEmployeeBL
Imports TelreNia1718.clsEmployersBL
Imports TelreNia1718.clsEEtaxRecord
Imports TelreNia1718.clsPayrollMonthBL
Imports TelreNia1718.clsTaxCodeMovementBL
Imports TelreNia1718
Imports TelreNia1718.clsEENotPresent
Imports TelreNia1718.clsPayroll
Partial Friend Class frmMoreInfo
	Inherits System.Windows.Forms.Form
	
	' Index of each brought-forward / carried-forward NI box (txtBFNI/txtCFNI); box 1 is index 0
	Private Enum MoreDetRecord
		''' <summary>
		''' The thirteen members cover indexes 0 to 12. Every layout below addresses its boxes
		''' through these names, except the 2015-2016 and default layouts, which write their last
		''' box through a directly named field.
		''' </summary>
		MDUpper1 = 0
		MDUpper2
		MDUpper3
		MDUpper4
		MDUpper5
		MDUpper6
		MDUpper7
		MDUpper8
		MDUpper9
		MDUpper10
		MDUpper11
		MDUpper12
		''' <summary>
		''' MDUpper13 is the last enum value. A layout needing more boxes than this has to reach
		''' them some other way, as the 2015-2016 case does.
		''' </summary>
		MDUpper13
	End Enum
	
	''' <summary>
	''' vstrTaxYear must match one of the Case strings exactly, for example "2003-2004" with both
	''' years written in full; anything else takes the default layout. The result is True on
	''' success. Failure surfaces as a raised error rather than a False return.
	''' </summary>
	Private Function PopulateCFNI(ByVal vstrTaxYear As String) As Boolean
		
		' Every runtime error below lands in PopulateCFNIError: a missing frmMain, a null PAYEDATA
		' or non-numeric brought-forward text. None is handled locally; each is relabelled and
		' raised again.
		On Error GoTo PopulateCFNIError
		
		'Populate carry forward fields
		
		Dim p As frmMain = System.Windows.Forms.Application.OpenForms.Item("frmMain")
		' PAYEDATA is read from the open frmMain found by name in Application.OpenForms. If no
		' form of that name is open, the lookup yields Nothing and the property access raises,
		' which goes to the error handler.
		Dim cPD As clsPAYEData = p.PAYEDATA
		
		' Every dot-prefixed member inside this block is read from cPD. AdditionalPayNI and
		' gobjGlobalData are not part of cPD; they are reached by name from outside the block.
		With cPD
			' Exact string match on the year text. Years listed in no Case, and any malformed
			' text, fall to Case Else, which holds the most recent layout.
			Select Case vstrTaxYear
					
				' Earliest layout, ten boxes. Boxes 1 to 6 are running totals (period figure plus
				' brought-forward). Boxes 7 to 10 show only this period's figure. Boxes 11 to 13
				' are not written and keep whatever text they already had.
				Case "1996-1997", "1997-1998", "1998-1999"
					
					' Both arms give the same number, because adding a zero period figure changes
					' nothing. The "0 +" in the zero arm makes VB convert the box text to a number
					' instead of copying the raw text, so any edit must keep the two arms in step.
					If .TotalNIEarnings = 0 Then
						txtCFNI(MoreDetRecord.MDUpper1).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper1).Text), mstr_CURRENCY_FORMAT)
					Else
						' Worked example: TotalNIEarnings 250 with the brought-forward box reading
						' "100.00" gives 250 + 100 = 350. CStr turns that into "350", and
						' FormatString$ applies the currency format before it is shown.
						txtCFNI(MoreDetRecord.MDUpper1).Text = FormatString$(CStr(.TotalNIEarnings + txtBFNI(MoreDetRecord.MDUpper1).Text), mstr_CURRENCY_FORMAT)
					End If
					
					' Box 2 carries the period TotalNI plus brought-forward box 2. Each later box
					' pairs one PAYEDATA field with the brought-forward box of the same index.
					If .TotalNI = 0 Then
						txtCFNI(MoreDetRecord.MDUpper2).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper2).Text), mstr_CURRENCY_FORMAT)
					Else
						txtCFNI(MoreDetRecord.MDUpper2).Text = FormatString$(CStr(.TotalNI + txtBFNI(MoreDetRecord.MDUpper2).Text), mstr_CURRENCY_FORMAT)
					End If
					
					' Employee and employer figures run in boxes 3 and 4, separately from the
					' combined total in box 2, so all three are accumulated independently.
					If .EmployeeNI = 0 Then
						txtCFNI(MoreDetRecord.MDUpper3).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper3).Text), mstr_CURRENCY_FORMAT)
					Else
						txtCFNI(MoreDetRecord.MDUpper3).Text = FormatString$(CStr(.EmployeeNI + txtBFNI(MoreDetRecord.MDUpper3).Text), mstr_CURRENCY_FORMAT)
					End If
					
					If .EmployerNI = 0 Then
						txtCFNI(MoreDetRecord.MDUpper4).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper4).Text), mstr_CURRENCY_FORMAT)
					Else
						txtCFNI(MoreDetRecord.MDUpper4).Text = FormatString$(CStr(.EmployerNI + txtBFNI(MoreDetRecord.MDUpper4).Text), mstr_CURRENCY_FORMAT)
					End If
					
					' Boxes 5 and 6 accumulate ContractedOutEarnings and ContractedOutConts. After
					' these, the running-total boxes in this layout end.
					If .ContractedOutEarnings = 0 Then
						txtCFNI(MoreDetRecord.MDUpper5).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper5).Text), mstr_CURRENCY_FORMAT)
					Else
						txtCFNI(MoreDetRecord.MDUpper5).Text = FormatString$(CStr(.ContractedOutEarnings + txtBFNI(MoreDetRecord.MDUpper5).Text), mstr_CURRENCY_FORMAT)
					End If
					
					If .ContractedOutConts = 0 Then
						txtCFNI(MoreDetRecord.MDUpper6).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper6).Text), mstr_CURRENCY_FORMAT)
					Else
						txtCFNI(MoreDetRecord.MDUpper6).Text = FormatString$(CStr(.ContractedOutConts + txtBFNI(MoreDetRecord.MDUpper6).Text), mstr_CURRENCY_FORMAT)
					End If
					
					' From here the boxes are not added to their brought-forward values. A zero
					' figure shows the fixed text "0.00", which never passes through
					' FormatString$. A non-zero figure shows the period value alone, for example
					' SSP 30 gives 30 formatted, whatever brought-forward box 7 holds.
					If .SSP = 0 Then
						txtCFNI(MoreDetRecord.MDUpper7).Text = "0.00"
					Else
						txtCFNI(MoreDetRecord.MDUpper7).Text = FormatString$(CStr(.SSP), mstr_CURRENCY_FORMAT)
					End If
					
					If .SMP = 0 Then
						txtCFNI(MoreDetRecord.MDUpper8).Text = "0.00"
					Else
						txtCFNI(MoreDetRecord.MDUpper8).Text = FormatString$(CStr(.SMP), mstr_CURRENCY_FORMAT)
					End If
					
					' SMPReclaim sits in box 9 in this layout. It moves to box 10 in 1999-2000 and
					' is absent from 2000-2001 onward.
					If .SMPReclaim = 0 Then
						txtCFNI(MoreDetRecord.MDUpper9).Text = "0.00"
					Else
						txtCFNI(MoreDetRecord.MDUpper9).Text = FormatString$(CStr(.SMPReclaim), mstr_CURRENCY_FORMAT)
					End If
					
					' Box 10, the last one written for these three years, shows NICEmployerHoliday
					' for the period only.
					If .NICEmployerHoliday = 0 Then
						txtCFNI(MoreDetRecord.MDUpper10).Text = "0.00"
					Else
						txtCFNI(MoreDetRecord.MDUpper10).Text = FormatString$(CStr(.NICEmployerHoliday), mstr_CURRENCY_FORMAT)
					End If
					
					'********** start of 1999-2000 tax year ***********
					
				Case "1999-2000"
					
					' The 1999-2000 layout has eleven boxes. Boxes 1 to 3 are three earnings bands
					' (UpToLELEarnings, LELToETEarnings, ETToUELEarnings), which replace the
					' single TotalNIEarnings box. All later boxes move down by one index compared
					' with the previous layout.
					If .UpToLELEarnings = 0 Then
						txtCFNI(MoreDetRecord.MDUpper1).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper1).Text), mstr_CURRENCY_FORMAT)
					Else
						txtCFNI(MoreDetRecord.MDUpper1).Text = FormatString$(CStr(.UpToLELEarnings + txtBFNI(MoreDetRecord.MDUpper1).Text), mstr_CURRENCY_FORMAT)
					End If
					'****for CF*****'
					If .LELToETEarnings = 0 Then
						' Box 2 accumulates LELToETEarnings, following the same zero-or-add
						' pattern as box 1.
						txtCFNI(MoreDetRecord.MDUpper2).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper2).Text), mstr_CURRENCY_FORMAT)
					Else
						txtCFNI(MoreDetRecord.MDUpper2).Text = FormatString$(CStr(.LELToETEarnings + txtBFNI(MoreDetRecord.MDUpper2).Text), mstr_CURRENCY_FORMAT)
					End If
					'****for CF*****'
					If .ETToUELEarnings = 0 Then
						' Box 3 is the top earnings band for this year. Its brought-forward box is
						' also index 2, because the box index and the enum name differ by one.
						txtCFNI(MoreDetRecord.MDUpper3).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper3).Text), mstr_CURRENCY_FORMAT)
					Else
						txtCFNI(MoreDetRecord.MDUpper3).Text = FormatString$(CStr(.ETToUELEarnings + txtBFNI(MoreDetRecord.MDUpper3).Text), mstr_CURRENCY_FORMAT)
					End If
					'****for CF*****'
					' *****************************************************************
					' ** Fault 4435 pull the value from NITotal                    **
					' *****************************************************************
					If .TotalNI = 0 Then
						' The combined TotalNI now sits in box 4 instead of box 2. This is because
						' the three earnings bands take the first three indexes.
						txtCFNI(MoreDetRecord.MDUpper4).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper4).Text), mstr_CURRENCY_FORMAT)
					Else
						txtCFNI(MoreDetRecord.MDUpper4).Text = FormatString$(CStr(.TotalNI + txtBFNI(MoreDetRecord.MDUpper4).Text), mstr_CURRENCY_FORMAT)
					End If
					'****for CF*****'
					If .EmployeeNI = 0 Then
						' Employee and employer NI occupy boxes 5 and 6 here, one place further
						' down than in the 1996-1999 layout.
						txtCFNI(MoreDetRecord.MDUpper5).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper5).Text), mstr_CURRENCY_FORMAT)
					Else
						txtCFNI(MoreDetRecord.MDUpper5).Text = FormatString$(CStr(.EmployeeNI + txtBFNI(MoreDetRecord.MDUpper5).Text), mstr_CURRENCY_FORMAT)
					End If
					'****for CF*****'
					If .EmployerNI = 0 Then
						txtCFNI(MoreDetRecord.MDUpper6).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper6).Text), mstr_CURRENCY_FORMAT)
					Else
						txtCFNI(MoreDetRecord.MDUpper6).Text = FormatString$(CStr(.EmployerNI + txtBFNI(MoreDetRecord.MDUpper6).Text), mstr_CURRENCY_FORMAT)
					End If
					'****for CF*****'
					If .EmployeeNIRebate = 0 Then
						' EmployeeNIRebate gets its own running-total box (box 7) in this layout.
						' It is added to its brought-forward box and is not subtracted from any NI
						' box.
						txtCFNI(MoreDetRecord.MDUpper7).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper7).Text), mstr_CURRENCY_FORMAT)
					Else
						txtCFNI(MoreDetRecord.MDUpper7).Text = FormatString$(CStr(.EmployeeNIRebate + txtBFNI(MoreDetRecord.MDUpper7).Text), mstr_CURRENCY_FORMAT)
					End If
					'****for CF*****'
					
					If .SSP = 0 Then
						' SSP, SMP, SMPReclaim and NICEmployerHoliday fill boxes 8 to 11 with
						' period-only values, as in the earlier layout. A zero shows "0.00" and a
						' non-zero value ignores the brought-forward box.
						txtCFNI(MoreDetRecord.MDUpper8).Text = "0.00"
					Else
						txtCFNI(MoreDetRecord.MDUpper8).Text = FormatString$(CStr(.SSP), mstr_CURRENCY_FORMAT)
					End If
					'****for CF*****'
					If .SMP = 0 Then
						txtCFNI(MoreDetRecord.MDUpper9).Text = "0.00"
					Else
						txtCFNI(MoreDetRecord.MDUpper9).Text = FormatString$(CStr(.SMP), mstr_CURRENCY_FORMAT)
					End If
					'****for CF*****'
					If .SMPReclaim = 0 Then
						txtCFNI(MoreDetRecord.MDUpper10).Text = "0.00"
					Else
						txtCFNI(MoreDetRecord.MDUpper10).Text = FormatString$(CStr(.SMPReclaim), mstr_CURRENCY_FORMAT)
					End If
					'****for CF*****'
					If .NICEmployerHoliday = 0 Then
						' Box 11 is the last box written for 1999-2000. Boxes 12 and 13 keep their
						' previous text.
						txtCFNI(MoreDetRecord.MDUpper11).Text = "0.00"
					Else
						txtCFNI(MoreDetRecord.MDUpper11).Text = FormatString$(CStr(.NICEmployerHoliday), mstr_CURRENCY_FORMAT)
					End If
					'****for CF*****'
					'********** end of 1999-2000 tax year ***********
					
					
				Case "2000-2001"
					
					'********** start of 2000-2001 tax year ***********
					
					' ******************************************************************
					' ** BUG FIX 030500 EOY software release changes the STR.ER.NI**
					' ** fields from blank to 0.00. Need to take away NICEmpHoliday.**
					' ******************************************************************
					
					If .UpToLELEarnings = 0 Then
						' The 2000-2001 layout has eleven boxes. It uses four earnings bands
						' (UpToLELEarnings, LELToEeTEarnings, EeTToErTEarnings, ErTToUELEarnings),
						' so the NI boxes move down another place. Note that LELToEeTEarnings is a
						' different field from the LELToETEarnings used in the years either side.
						txtCFNI(MoreDetRecord.MDUpper1).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper1).Text), mstr_CURRENCY_FORMAT)
					Else
						txtCFNI(MoreDetRecord.MDUpper1).Text = FormatString$(CStr(.UpToLELEarnings + txtBFNI(MoreDetRecord.MDUpper1).Text), mstr_CURRENCY_FORMAT)
					End If
					'****for CF*****'
					If .LELToEeTEarnings = 0 Then
						txtCFNI(MoreDetRecord.MDUpper2).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper2).Text), mstr_CURRENCY_FORMAT)
					Else
						txtCFNI(MoreDetRecord.MDUpper2).Text = FormatString$(CStr(.LELToEeTEarnings + txtBFNI(MoreDetRecord.MDUpper2).Text), mstr_CURRENCY_FORMAT)
					End If
					'****for CF*****'
					If .EeTToErTEarnings = 0 Then
						' Box 3 accumulates EeTToErTEarnings, the band between the two middle
						' limits.
						txtCFNI(MoreDetRecord.MDUpper3).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper3).Text), mstr_CURRENCY_FORMAT)
					Else
						txtCFNI(MoreDetRecord.MDUpper3).Text = FormatString$(CStr(.EeTToErTEarnings + txtBFNI(MoreDetRecord.MDUpper3).Text), mstr_CURRENCY_FORMAT)
					End If
					'****for CF*****'
					If .ErTToUELEarnings = 0 Then
						' Box 4 accumulates ErTToUELEarnings. It is the last earnings band before
						' the NI figures start.
						txtCFNI(MoreDetRecord.MDUpper4).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper4).Text), mstr_CURRENCY_FORMAT)
					Else
						txtCFNI(MoreDetRecord.MDUpper4).Text = FormatString$(CStr(.ErTToUELEarnings + txtBFNI(MoreDetRecord.MDUpper4).Text), mstr_CURRENCY_FORMAT)
					End If
					'****for CF*****'
					
					' *****************************************************************
					' ** Fault 4435 pull the value from NITotal
					If .TotalNI = 0 Then
						' TotalNI runs in box 5 for this year. It comes straight from PAYEDATA
						' with no rebate taken off.
						txtCFNI(MoreDetRecord.MDUpper5).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper5).Text), mstr_CURRENCY_FORMAT)
					Else
						txtCFNI(MoreDetRecord.MDUpper5).Text = FormatString$(CStr(.TotalNI + txtBFNI(MoreDetRecord.MDUpper5).Text), mstr_CURRENCY_FORMAT)
					End If
					'****for CF*****'
					If .EmployeeNI = 0 Then
						' Employee NI goes to box 6 and employer NI to box 7. Both are plain
						' running totals.
						txtCFNI(MoreDetRecord.MDUpper6).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper6).Text), mstr_CURRENCY_FORMAT)
					Else
						txtCFNI(MoreDetRecord.MDUpper6).Text = FormatString$(CStr(.EmployeeNI + txtBFNI(MoreDetRecord.MDUpper6).Text), mstr_CURRENCY_FORMAT)
					End If
					'****for CF*****'
					If .EmployerNI = 0 Then
						txtCFNI(MoreDetRecord.MDUpper7).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper7).Text), mstr_CURRENCY_FORMAT)
					Else
						txtCFNI(MoreDetRecord.MDUpper7).Text = FormatString$(CStr(.EmployerNI + txtBFNI(MoreDetRecord.MDUpper7).Text), mstr_CURRENCY_FORMAT)
					End If
					'****for CF*****'
					If .EmployeeNIRebate = 0 Then
						' Both rebates are carried as their own running totals in boxes 8 and 9.
						' 2000-2001 is the first layout to include EmployerNIRebate.
						txtCFNI(MoreDetRecord.MDUpper8).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper8).Text), mstr_CURRENCY_FORMAT)
					Else
						txtCFNI(MoreDetRecord.MDUpper8).Text = FormatString$(CStr(.EmployeeNIRebate + txtBFNI(MoreDetRecord.MDUpper8).Text), mstr_CURRENCY_FORMAT)
					End If
					'****for CF*****'
					If .EmployerNIRebate = 0 Then
						txtCFNI(MoreDetRecord.MDUpper9).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper9).Text), mstr_CURRENCY_FORMAT)
					Else
						txtCFNI(MoreDetRecord.MDUpper9).Text = FormatString$(CStr(.EmployerNIRebate + txtBFNI(MoreDetRecord.MDUpper9).Text), mstr_CURRENCY_FORMAT)
					End If
					'****for CF*****'
					
					If .SSP = 0 Then
						' Only SSP and SMP remain as period-only boxes (10 and 11). SMPReclaim and
						' NICEmployerHoliday are no longer written for this year, so those values
						' are not shown anywhere here.
						txtCFNI(MoreDetRecord.MDUpper10).Text = "0.00"
					Else
						txtCFNI(MoreDetRecord.MDUpper10).Text = FormatString$(CStr(.SSP), mstr_CURRENCY_FORMAT)
					End If
					'****for CF*****'
					If .SMP = 0 Then
						txtCFNI(MoreDetRecord.MDUpper11).Text = "0.00"
					Else
						txtCFNI(MoreDetRecord.MDUpper11).Text = FormatString$(CStr(.SMP), mstr_CURRENCY_FORMAT)
					End If
					'****for CF*****'
					
					'********** end of 2000-2001 tax year ***********
					
					'********** start of 2001-2002 and subsequent tax years ***********
				Case "2001-2002", "2002-2003"
					
					' The 2001-2002 and 2002-2003 layout has ten boxes. It goes back to three
					' earnings bands using LELToETEarnings and ETToUELEarnings, so TotalNI is in
					' box 4. Boxes 11 to 13 keep their previous text.
					If .UpToLELEarnings = 0 Then
						txtCFNI(MoreDetRecord.MDUpper1).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper1).Text), mstr_CURRENCY_FORMAT)
					Else
						txtCFNI(MoreDetRecord.MDUpper1).Text = FormatString$(CStr(.UpToLELEarnings + txtBFNI(MoreDetRecord.MDUpper1).Text), mstr_CURRENCY_FORMAT)
					End If
					
					If .LELToETEarnings = 0 Then
						txtCFNI(MoreDetRecord.MDUpper2).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper2).Text), mstr_CURRENCY_FORMAT)
					Else
						txtCFNI(MoreDetRecord.MDUpper2).Text = FormatString$(CStr(.LELToETEarnings + txtBFNI(MoreDetRecord.MDUpper2).Text), mstr_CURRENCY_FORMAT)
					End If
					
					If .ETToUELEarnings = 0 Then
						txtCFNI(MoreDetRecord.MDUpper3).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper3).Text), mstr_CURRENCY_FORMAT)
					Else
						txtCFNI(MoreDetRecord.MDUpper3).Text = FormatString$(CStr(.ETToUELEarnings + txtBFNI(MoreDetRecord.MDUpper3).Text), mstr_CURRENCY_FORMAT)
					End If
					
					
					' *****************************************************************
					' ** Fault 4435 pull the value from NITotal                    **
					If .TotalNI = 0 Then
						' Box 4 accumulates TotalNI with no rebate subtracted. In these years the
						' rebates have their own boxes instead.
						txtCFNI(MoreDetRecord.MDUpper4).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper4).Text), mstr_CURRENCY_FORMAT)
					Else
						txtCFNI(MoreDetRecord.MDUpper4).Text = FormatString$(CStr(.TotalNI + txtBFNI(MoreDetRecord.MDUpper4).Text), mstr_CURRENCY_FORMAT)
					End If
					
					' Boxes 5 and 6 hold employee and employer NI, the same running-total pattern
					' as box 4.
					If .EmployeeNI = 0 Then
						txtCFNI(MoreDetRecord.MDUpper5).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper5).Text), mstr_CURRENCY_FORMAT)
					Else
						txtCFNI(MoreDetRecord.MDUpper5).Text = FormatString$(CStr(.EmployeeNI + txtBFNI(MoreDetRecord.MDUpper5).Text), mstr_CURRENCY_FORMAT)
					End If
					
					If .EmployerNI = 0 Then
						txtCFNI(MoreDetRecord.MDUpper6).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper6).Text), mstr_CURRENCY_FORMAT)
					Else
						txtCFNI(MoreDetRecord.MDUpper6).Text = FormatString$(CStr(.EmployerNI + txtBFNI(MoreDetRecord.MDUpper6).Text), mstr_CURRENCY_FORMAT)
					End If
					
					' Employee and employer rebates run in boxes 7 and 8, each added to its
					' brought-forward box.
					If .EmployeeNIRebate = 0 Then
						txtCFNI(MoreDetRecord.MDUpper7).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper7).Text), mstr_CURRENCY_FORMAT)
					Else
						txtCFNI(MoreDetRecord.MDUpper7).Text = FormatString$(CStr(.EmployeeNIRebate + txtBFNI(MoreDetRecord.MDUpper7).Text), mstr_CURRENCY_FORMAT)
					End If
					
					If .EmployerNIRebate = 0 Then
						txtCFNI(MoreDetRecord.MDUpper8).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper8).Text), mstr_CURRENCY_FORMAT)
					Else
						txtCFNI(MoreDetRecord.MDUpper8).Text = FormatString$(CStr(.EmployerNIRebate + txtBFNI(MoreDetRecord.MDUpper8).Text), mstr_CURRENCY_FORMAT)
					End If
					
					' SSP and SMP fill boxes 9 and 10 with period-only figures. This is the last
					' layout where the brought-forward box is ignored for these payments.
					If .SSP = 0 Then
						txtCFNI(MoreDetRecord.MDUpper9).Text = "0.00"
					Else
						txtCFNI(MoreDetRecord.MDUpper9).Text = FormatString$(CStr(.SSP), mstr_CURRENCY_FORMAT)
					End If
					
					If .SMP = 0 Then
						txtCFNI(MoreDetRecord.MDUpper10).Text = "0.00"
					Else
						txtCFNI(MoreDetRecord.MDUpper10).Text = FormatString$(CStr(.SMP), mstr_CURRENCY_FORMAT)
					End If
					
					
					'***********************************************************
					
					'********** start of 2003-04 and subsequent tax years ***********
					' BUG 3982
				Case "2003-2004", "2004-2005", "2005-2006", "2006-2007", "2007-2008", "2008-2009"
					' From 2003-2004 each running-total box has two forms. When AdditionalPayNI is
					' Nothing, only the PAYEDATA figure is added. When it is set, the matching
					' AdditionalPayNI figure (here UP2LELEarn) is added as well. The zero check
					' then tests the combined figure.
					If AdditionalPayNI Is Nothing Then
						If .UpToLELEarnings = 0 Then
							txtCFNI(MoreDetRecord.MDUpper1).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper1).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper1).Text = FormatString$(CStr(.UpToLELEarnings + txtBFNI(MoreDetRecord.MDUpper1).Text), mstr_CURRENCY_FORMAT)
						End If
					Else
						' Worked example: UpToLELEarnings 500 with UP2LELEarn -500 sums to 0, so
						' the first arm shows just the brought-forward value. The second arm would
						' produce the same value, since the extra term is zero.
						If ((.UpToLELEarnings + AdditionalPayNI.UP2LELEarn) = 0) Then
							txtCFNI(MoreDetRecord.MDUpper1).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper1).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper1).Text = FormatString$(CStr(.UpToLELEarnings + AdditionalPayNI.UP2LELEarn + txtBFNI(MoreDetRecord.MDUpper1).Text), mstr_CURRENCY_FORMAT)
						End If
					End If
					
					' Box 2 pairs LELToETEarnings with AdditionalPayNI.LEL2ETEarn under the same
					' two-level test.
					If AdditionalPayNI Is Nothing Then
						If .LELToETEarnings = 0 Then
							txtCFNI(MoreDetRecord.MDUpper2).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper2).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper2).Text = FormatString$(CStr(.LELToETEarnings + txtBFNI(MoreDetRecord.MDUpper2).Text), mstr_CURRENCY_FORMAT)
						End If
					Else
						If ((.LELToETEarnings + AdditionalPayNI.LEL2ETEarn) = 0) Then
							txtCFNI(MoreDetRecord.MDUpper2).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper2).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper2).Text = FormatString$(CStr(.LELToETEarnings + AdditionalPayNI.LEL2ETEarn + txtBFNI(MoreDetRecord.MDUpper2).Text), mstr_CURRENCY_FORMAT)
						End If
					End If
					
					' Box 3 pairs ETToUELEarnings with AdditionalPayNI.ET2UELEarn.
					If AdditionalPayNI Is Nothing Then
						If .ETToUELEarnings = 0 Then
							txtCFNI(MoreDetRecord.MDUpper3).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper3).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper3).Text = FormatString$(CStr(.ETToUELEarnings + txtBFNI(MoreDetRecord.MDUpper3).Text), mstr_CURRENCY_FORMAT)
						End If
					Else
						If ((.ETToUELEarnings + AdditionalPayNI.ET2UELEarn) = 0) Then
							txtCFNI(MoreDetRecord.MDUpper3).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper3).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper3).Text = FormatString$(CStr(.ETToUELEarnings + AdditionalPayNI.ET2UELEarn + txtBFNI(MoreDetRecord.MDUpper3).Text), mstr_CURRENCY_FORMAT)
						End If
					End If
					
					' Box 4 adds AboveUELEarnings, a band not shown in any earlier layout. With
					' AdditionalPayNI set, its AboveUELEarn is included too.
					If AdditionalPayNI Is Nothing Then
						If .AboveUELEarnings = 0 Then
							txtCFNI(MoreDetRecord.MDUpper4).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper4).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper4).Text = FormatString$(CStr(.AboveUELEarnings + txtBFNI(MoreDetRecord.MDUpper4).Text), mstr_CURRENCY_FORMAT)
						End If
					Else
						If ((.AboveUELEarnings + AdditionalPayNI.AboveUELEarn) = 0) Then
							txtCFNI(MoreDetRecord.MDUpper4).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper4).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper4).Text = FormatString$(CStr(.AboveUELEarnings + AdditionalPayNI.AboveUELEarn + txtBFNI(MoreDetRecord.MDUpper4).Text), mstr_CURRENCY_FORMAT)
						End If
					End If
					
					
					' *****************************************************************
					' ** Fault 4435 pull the value from NITotal                    **
					' ** Rebates removed.
					
					If AdditionalPayNI Is Nothing Then
						' From here the contribution boxes are net of rebates, which no longer
						' have boxes of their own. Example: TotalNI 300, EmployeeNIRebate 10,
						' EmployerNIRebate 5 and brought-forward "40.00" give 300 - 10 - 5 + 40 =
						' 325. Even when TotalNI is 0, both rebates are still subtracted from the
						' brought-forward value.
						If .TotalNI = 0 Then
							' The subtraction inside CDbl forces the box text to a number before
							' the rebates are taken off. For example, "40.00" minus 10 minus 5
							' gives 25, which is then carried.
							txtCFNI(MoreDetRecord.MDUpper5).Text = FormatString$(CStr(0 + CDbl(txtBFNI(MoreDetRecord.MDUpper5).Text - .EmployeeNIRebate - .EmployerNIRebate)), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper5).Text = FormatString$(CStr(.TotalNI - .EmployeeNIRebate - .EmployerNIRebate + txtBFNI(MoreDetRecord.MDUpper5).Text), mstr_CURRENCY_FORMAT)
						End If
					Else
						If ((.TotalNI + AdditionalPayNI.NITotal) = 0) Then
							' With AdditionalPayNI set, its own rebates and its employee and
							' employer refunds are also subtracted. The zero test here only checks
							' whether TotalNI plus NITotal is zero; the rebates and refunds are
							' taken off in both arms.
							txtCFNI(MoreDetRecord.MDUpper5).Text = FormatString$(CStr(0 + CDbl(txtBFNI(MoreDetRecord.MDUpper5).Text - .EmployeeNIRebate - AdditionalPayNI.NIEeRebate - .EmployerNIRebate - AdditionalPayNI.NIErRebate - AdditionalPayNI.NIEeRefund - AdditionalPayNI.NIErRefund)), mstr_CURRENCY_FORMAT)
						Else
							' Worked example: TotalNI 300 plus NITotal 20, minus rebates 10, 2, 5,
							' 1 and refunds 3, 4, plus brought-forward 40 gives 335.
							txtCFNI(MoreDetRecord.MDUpper5).Text = FormatString$(CStr(.TotalNI + AdditionalPayNI.NITotal - .EmployeeNIRebate - AdditionalPayNI.NIEeRebate - .EmployerNIRebate - AdditionalPayNI.NIErRebate - AdditionalPayNI.NIEeRefund - AdditionalPayNI.NIErRefund + txtBFNI(MoreDetRecord.MDUpper5).Text), mstr_CURRENCY_FORMAT)
						End If
					End If
					
					' Box 6 is employee NI net of employee rebates. With AdditionalPayNI set, its
					' NIEE is added and its NIEeRebate and NIEeRefund are subtracted. No employer
					' figure enters this box.
					If AdditionalPayNI Is Nothing Then
						If .EmployeeNI = 0 Then
							txtCFNI(MoreDetRecord.MDUpper6).Text = FormatString$(CStr(0 + CDbl(txtBFNI(MoreDetRecord.MDUpper6).Text - .EmployeeNIRebate)), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper6).Text = FormatString$(CStr(.EmployeeNI - .EmployeeNIRebate + txtBFNI(MoreDetRecord.MDUpper6).Text), mstr_CURRENCY_FORMAT)
						End If
					Else
						If ((.EmployeeNI + AdditionalPayNI.NIEE) = 0) Then
							txtCFNI(MoreDetRecord.MDUpper6).Text = FormatString$(CStr(0 + CDbl(txtBFNI(MoreDetRecord.MDUpper6).Text - .EmployeeNIRebate - AdditionalPayNI.NIEeRebate - AdditionalPayNI.NIEeRefund)), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper6).Text = FormatString$(CStr(.EmployeeNI + AdditionalPayNI.NIEE - .EmployeeNIRebate - AdditionalPayNI.NIEeRebate - AdditionalPayNI.NIEeRefund + txtBFNI(MoreDetRecord.MDUpper6).Text), mstr_CURRENCY_FORMAT)
						End If
					End If
					
					
					' Box 7 mirrors box 6 on the employer side: EmployerNI plus NIER, minus
					' EmployerNIRebate, NIErRebate and NIErRefund.
					If AdditionalPayNI Is Nothing Then
						If .EmployerNI = 0 Then
							txtCFNI(MoreDetRecord.MDUpper7).Text = FormatString$(CStr(0 + CDbl(txtBFNI(MoreDetRecord.MDUpper7).Text - .EmployerNIRebate)), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper7).Text = FormatString$(CStr(.EmployerNI - .EmployerNIRebate + txtBFNI(MoreDetRecord.MDUpper7).Text), mstr_CURRENCY_FORMAT)
						End If
					Else
						If ((.EmployerNI + AdditionalPayNI.NIER) = 0) Then
							txtCFNI(MoreDetRecord.MDUpper7).Text = FormatString$(CStr(0 + CDbl(txtBFNI(MoreDetRecord.MDUpper7).Text - .EmployerNIRebate - AdditionalPayNI.NIErRebate - AdditionalPayNI.NIErRefund)), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper7).Text = FormatString$(CStr(.EmployerNI + AdditionalPayNI.NIER - .EmployerNIRebate - AdditionalPayNI.NIErRebate - AdditionalPayNI.NIErRefund + txtBFNI(MoreDetRecord.MDUpper7).Text), mstr_CURRENCY_FORMAT)
						End If
					End If
					
					' From 2003-2004 a non-zero payment is added to its brought-forward box, for
					' example SSP 30 with "120.00" brought forward gives 150. A zero period figure
					' still shows "0.00" and drops the brought-forward amount. AdditionalPayNI
					' never contributes to these boxes.
					If .SSP = 0 Then
						txtCFNI(MoreDetRecord.MDUpper8).Text = "0.00"
					Else
						txtCFNI(MoreDetRecord.MDUpper8).Text = FormatString$(CStr(.SSP + txtBFNI(MoreDetRecord.MDUpper8).Text), mstr_CURRENCY_FORMAT)
					End If
					
					' SMP in box 9 follows the same rule as SSP: zero shows "0.00", otherwise the
					' figure is added to brought-forward box 9.
					If .SMP = 0 Then
						txtCFNI(MoreDetRecord.MDUpper9).Text = "0.00"
					Else
						txtCFNI(MoreDetRecord.MDUpper9).Text = FormatString$(CStr(.SMP + txtBFNI(MoreDetRecord.MDUpper9).Text), mstr_CURRENCY_FORMAT)
					End If
					
					' SPP and SAP fill boxes 10 and 11 and are first written in this layout. Boxes
					' 12 and 13 are left untouched.
					If .SPP = 0 Then
						txtCFNI(MoreDetRecord.MDUpper10).Text = "0.00"
					Else
						txtCFNI(MoreDetRecord.MDUpper10).Text = FormatString$(CStr(.SPP + txtBFNI(MoreDetRecord.MDUpper10).Text), mstr_CURRENCY_FORMAT)
					End If

					If .SAP = 0 Then
						txtCFNI(MoreDetRecord.MDUpper11).Text = "0.00"
					Else
						txtCFNI(MoreDetRecord.MDUpper11).Text = FormatString$(CStr(.SAP + txtBFNI(MoreDetRecord.MDUpper11).Text), mstr_CURRENCY_FORMAT)
					End If
					
					
				' The 2009-2010 and 2010-2011 layout has twelve boxes. The middle earnings band is
				' split at UAP into ETtoUAP and UAPtoUEL, so AboveUELEarnings moves to box 5 and
				' every NI box moves down one place.
				Case "2009-2010", "2010-2011"

					If AdditionalPayNI Is Nothing Then
						If .UpToLELEarnings = 0 Then
							txtCFNI(MoreDetRecord.MDUpper1).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper1).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper1).Text = FormatString$(CStr(.UpToLELEarnings + txtBFNI(MoreDetRecord.MDUpper1).Text), mstr_CURRENCY_FORMAT)
						End If
					Else
						If ((.UpToLELEarnings + AdditionalPayNI.UP2LELEarn) = 0) Then
							txtCFNI(MoreDetRecord.MDUpper1).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper1).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper1).Text = FormatString$(CStr(.UpToLELEarnings + AdditionalPayNI.UP2LELEarn + txtBFNI(MoreDetRecord.MDUpper1).Text), mstr_CURRENCY_FORMAT)
						End If
					End If

					If AdditionalPayNI Is Nothing Then
						If .LELToETEarnings = 0 Then
							txtCFNI(MoreDetRecord.MDUpper2).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper2).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper2).Text = FormatString$(CStr(.LELToETEarnings + txtBFNI(MoreDetRecord.MDUpper2).Text), mstr_CURRENCY_FORMAT)
						End If
					Else
						If ((.LELToETEarnings + AdditionalPayNI.LEL2ETEarn) = 0) Then
							txtCFNI(MoreDetRecord.MDUpper2).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper2).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper2).Text = FormatString$(CStr(.LELToETEarnings + AdditionalPayNI.LEL2ETEarn + txtBFNI(MoreDetRecord.MDUpper2).Text), mstr_CURRENCY_FORMAT)
						End If
					End If

					' Box 3 pairs ETtoUAP with AdditionalPayNI.ET2UAP; ETToUELEarnings is no
					' longer read.
					If AdditionalPayNI Is Nothing Then
						If .ETtoUAP = 0 Then
							txtCFNI(MoreDetRecord.MDUpper3).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper3).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper3).Text = FormatString$(CStr(.ETtoUAP + txtBFNI(MoreDetRecord.MDUpper3).Text), mstr_CURRENCY_FORMAT)
						End If
					Else
						If ((.ETtoUAP + AdditionalPayNI.ET2UAP) = 0) Then
							txtCFNI(MoreDetRecord.MDUpper3).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper3).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper3).Text = FormatString$(CStr(.ETtoUAP + AdditionalPayNI.ET2UAP + txtBFNI(MoreDetRecord.MDUpper3).Text), mstr_CURRENCY_FORMAT)
						End If
					End If

					' Box 4 pairs UAPtoUEL with AdditionalPayNI.UAP2UEL, covering the upper part
					' of the old single band.
					If AdditionalPayNI Is Nothing Then
						If .UAPtoUEL = 0 Then
							txtCFNI(MoreDetRecord.MDUpper4).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper4).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper4).Text = FormatString$(CStr(.UAPtoUEL + txtBFNI(MoreDetRecord.MDUpper4).Text), mstr_CURRENCY_FORMAT)
						End If
					Else
						If ((.UAPtoUEL + AdditionalPayNI.UAP2UEL) = 0) Then
							txtCFNI(MoreDetRecord.MDUpper4).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper4).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper4).Text = FormatString$(CStr(.UAPtoUEL + AdditionalPayNI.UAP2UEL + txtBFNI(MoreDetRecord.MDUpper4).Text), mstr_CURRENCY_FORMAT)
						End If
					End If

					' AboveUELEarnings goes to box 5 here, compared with box 4 in the 2003-2009
					' layout.
					If AdditionalPayNI Is Nothing Then
						If .AboveUELEarnings = 0 Then
							txtCFNI(MoreDetRecord.MDUpper5).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper5).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper5).Text = FormatString$(CStr(.AboveUELEarnings + txtBFNI(MoreDetRecord.MDUpper5).Text), mstr_CURRENCY_FORMAT)
						End If
					Else
						If ((.AboveUELEarnings + AdditionalPayNI.AboveUELEarn) = 0) Then
							txtCFNI(MoreDetRecord.MDUpper5).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper5).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper5).Text = FormatString$(CStr(.AboveUELEarnings + AdditionalPayNI.AboveUELEarn + txtBFNI(MoreDetRecord.MDUpper5).Text), mstr_CURRENCY_FORMAT)
						End If
					End If

					' Box 6 holds the total NI net of both rebates and, with AdditionalPayNI, its
					' rebates and refunds. The arithmetic is the same as the 2003-2009 box 5, only
					' one index further down.
					If AdditionalPayNI Is Nothing Then
						If .TotalNI = 0 Then
							txtCFNI(MoreDetRecord.MDUpper6).Text = FormatString$(CStr(0 + CDbl(txtBFNI(MoreDetRecord.MDUpper6).Text - .EmployeeNIRebate - .EmployerNIRebate)), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper6).Text = FormatString$(CStr(.TotalNI - .EmployeeNIRebate - .EmployerNIRebate + txtBFNI(MoreDetRecord.MDUpper6).Text), mstr_CURRENCY_FORMAT)
						End If
					Else
						If ((.TotalNI + AdditionalPayNI.NITotal) = 0) Then
							txtCFNI(MoreDetRecord.MDUpper6).Text = FormatString$(CStr(0 + CDbl(txtBFNI(MoreDetRecord.MDUpper6).Text - .EmployeeNIRebate - AdditionalPayNI.NIEeRebate - .EmployerNIRebate - AdditionalPayNI.NIErRebate - AdditionalPayNI.NIEeRefund - AdditionalPayNI.NIErRefund)), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper6).Text = FormatString$(CStr(.TotalNI + AdditionalPayNI.NITotal - .EmployeeNIRebate - AdditionalPayNI.NIEeRebate - .EmployerNIRebate - AdditionalPayNI.NIErRebate - AdditionalPayNI.NIEeRefund - AdditionalPayNI.NIErRefund + txtBFNI(MoreDetRecord.MDUpper6).Text), mstr_CURRENCY_FORMAT)
						End If
					End If

					' Employee NI net of employee rebates and refunds, now in box 7.
					If AdditionalPayNI Is Nothing Then
						If .EmployeeNI = 0 Then
							txtCFNI(MoreDetRecord.MDUpper7).Text = FormatString$(CStr(0 + CDbl(txtBFNI(MoreDetRecord.MDUpper7).Text - .EmployeeNIRebate)), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper7).Text = FormatString$(CStr(.EmployeeNI - .EmployeeNIRebate + txtBFNI(MoreDetRecord.MDUpper7).Text), mstr_CURRENCY_FORMAT)
						End If
					Else
						If ((.EmployeeNI + AdditionalPayNI.NIEE) = 0) Then
							txtCFNI(MoreDetRecord.MDUpper7).Text = FormatString$(CStr(0 + CDbl(txtBFNI(MoreDetRecord.MDUpper7).Text - .EmployeeNIRebate - AdditionalPayNI.NIEeRebate - AdditionalPayNI.NIEeRefund)), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper7).Text = FormatString$(CStr(.EmployeeNI + AdditionalPayNI.NIEE - .EmployeeNIRebate - AdditionalPayNI.NIEeRebate - AdditionalPayNI.NIEeRefund + txtBFNI(MoreDetRecord.MDUpper7).Text), mstr_CURRENCY_FORMAT)
						End If
					End If


					' Employer NI net of employer rebates and refunds, now in box 8.
					If AdditionalPayNI Is Nothing Then
						If .EmployerNI = 0 Then
							txtCFNI(MoreDetRecord.MDUpper8).Text = FormatString$(CStr(0 + CDbl(txtBFNI(MoreDetRecord.MDUpper8).Text - .EmployerNIRebate)), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper8).Text = FormatString$(CStr(.EmployerNI - .EmployerNIRebate + txtBFNI(MoreDetRecord.MDUpper8).Text), mstr_CURRENCY_FORMAT)
						End If
					Else
						If ((.EmployerNI + AdditionalPayNI.NIER) = 0) Then
							txtCFNI(MoreDetRecord.MDUpper8).Text = FormatString$(CStr(0 + CDbl(txtBFNI(MoreDetRecord.MDUpper8).Text - .EmployerNIRebate - AdditionalPayNI.NIErRebate - AdditionalPayNI.NIErRefund)), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper8).Text = FormatString$(CStr(.EmployerNI + AdditionalPayNI.NIER - .EmployerNIRebate - AdditionalPayNI.NIErRebate - AdditionalPayNI.NIErRefund + txtBFNI(MoreDetRecord.MDUpper8).Text), mstr_CURRENCY_FORMAT)
						End If
					End If

					' SSP, SMP, SPP and SAP fill boxes 9 to 12. A zero shows "0.00"; otherwise the
					' figure is added to the brought-forward box of the same index.
					If .SSP = 0 Then
						txtCFNI(MoreDetRecord.MDUpper9).Text = "0.00"
					Else
						txtCFNI(MoreDetRecord.MDUpper9).Text = FormatString$(CStr(.SSP + txtBFNI(MoreDetRecord.MDUpper9).Text), mstr_CURRENCY_FORMAT)
					End If

					If .SMP = 0 Then
						txtCFNI(MoreDetRecord.MDUpper10).Text = "0.00"
					Else
						txtCFNI(MoreDetRecord.MDUpper10).Text = FormatString$(CStr(.SMP + txtBFNI(MoreDetRecord.MDUpper10).Text), mstr_CURRENCY_FORMAT)
					End If

					If .SPP = 0 Then
						txtCFNI(MoreDetRecord.MDUpper11).Text = "0.00"
					Else
						txtCFNI(MoreDetRecord.MDUpper11).Text = FormatString$(CStr(.SPP + txtBFNI(MoreDetRecord.MDUpper11).Text), mstr_CURRENCY_FORMAT)
					End If

					' Box 12 (SAP) is the last box written for these years. Box 13 keeps its
					' previous text.
					If .SAP = 0 Then
						txtCFNI(MoreDetRecord.MDUpper12).Text = "0.00"
					Else
						txtCFNI(MoreDetRecord.MDUpper12).Text = FormatString$(CStr(.SAP + txtBFNI(MoreDetRecord.MDUpper12).Text), mstr_CURRENCY_FORMAT)
					End If
					
					'********** start of 2011-2012 tax year ***********
					
				Case "2011-2012"
					
					' 2011-2012 uses all thirteen enum boxes. The bands below UAP are described
					' with LELtoSecT, SecTtoPriT and PriTtoUAP fields instead of the ET fields.
					If AdditionalPayNI Is Nothing Then
						If .UpToLELEarnings = 0 Then
							txtCFNI(MoreDetRecord.MDUpper1).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper1).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper1).Text = FormatString$(CStr(.UpToLELEarnings + txtBFNI(MoreDetRecord.MDUpper1).Text), mstr_CURRENCY_FORMAT)
						End If
					Else
						If ((.UpToLELEarnings + AdditionalPayNI.UP2LELEarn) = 0) Then
							txtCFNI(MoreDetRecord.MDUpper1).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper1).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper1).Text = FormatString$(CStr(.UpToLELEarnings + AdditionalPayNI.UP2LELEarn + txtBFNI(MoreDetRecord.MDUpper1).Text), mstr_CURRENCY_FORMAT)
						End If
					End If
					
					' Box 2 carries two bands added together, LELtoSecTEarnings plus
					' SecTtoPriTEarnings. With AdditionalPayNI set, its LELtoSecTEarn and
					' SecTToPriTEarn are added too. For example, 200 and 50 with brought-forward
					' 100 gives 350.
					If AdditionalPayNI Is Nothing Then
						If .LELtoSecTEarnings = 0 Then
							txtCFNI(MoreDetRecord.MDUpper2).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper2).Text), mstr_CURRENCY_FORMAT)
						Else
							
							txtCFNI(MoreDetRecord.MDUpper2).Text = FormatString$(CStr(.LELtoSecTEarnings + .SecTtoPriTEarnings + txtBFNI(MoreDetRecord.MDUpper2).Text), mstr_CURRENCY_FORMAT)
						End If
					Else
						If ((.LELtoSecTEarnings + .SecTtoPriTEarnings + AdditionalPayNI.LELtoSecTEarn + AdditionalPayNI.SecTToPriTEarn) = 0) Then
							txtCFNI(MoreDetRecord.MDUpper2).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper2).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper2).Text = FormatString$(CStr(.LELtoSecTEarnings + .SecTtoPriTEarnings + AdditionalPayNI.LELtoSecTEarn + AdditionalPayNI.SecTToPriTEarn + txtBFNI(MoreDetRecord.MDUpper2).Text), mstr_CURRENCY_FORMAT)
						End If
					End If
					
					' Box 3 pairs PriTtoUAPEarnings with AdditionalPayNI.PriTToUAPEarn. Boxes 4
					' and 5 keep the UAPtoUEL and AboveUEL pattern from 2009-2011.
					If AdditionalPayNI Is Nothing Then
						If .PriTtoUAPEarnings = 0 Then
							txtCFNI(MoreDetRecord.MDUpper3).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper3).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper3).Text = FormatString$(CStr(.PriTtoUAPEarnings + txtBFNI(MoreDetRecord.MDUpper3).Text), mstr_CURRENCY_FORMAT)
						End If
					Else
						If ((.PriTtoUAPEarnings + AdditionalPayNI.PriTToUAPEarn) = 0) Then
							txtCFNI(MoreDetRecord.MDUpper3).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper3).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper3).Text = FormatString$(CStr(.PriTtoUAPEarnings + AdditionalPayNI.PriTToUAPEarn + txtBFNI(MoreDetRecord.MDUpper3).Text), mstr_CURRENCY_FORMAT)
						End If
					End If
					
					If AdditionalPayNI Is Nothing Then
						If .UAPtoUEL = 0 Then
							txtCFNI(MoreDetRecord.MDUpper4).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper4).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper4).Text = FormatString$(CStr(.UAPtoUEL + txtBFNI(MoreDetRecord.MDUpper4).Text), mstr_CURRENCY_FORMAT)
						End If
					Else
						If ((.UAPtoUEL + AdditionalPayNI.UAP2UEL) = 0) Then
							txtCFNI(MoreDetRecord.MDUpper4).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper4).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper4).Text = FormatString$(CStr(.UAPtoUEL + AdditionalPayNI.UAP2UEL + txtBFNI(MoreDetRecord.MDUpper4).Text), mstr_CURRENCY_FORMAT)
						End If
					End If
					
					If AdditionalPayNI Is Nothing Then
						If .AboveUELEarnings = 0 Then
							txtCFNI(MoreDetRecord.MDUpper5).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper5).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper5).Text = FormatString$(CStr(.AboveUELEarnings + txtBFNI(MoreDetRecord.MDUpper5).Text), mstr_CURRENCY_FORMAT)
						End If
					Else
						If ((.AboveUELEarnings + AdditionalPayNI.AboveUELEarn) = 0) Then
							txtCFNI(MoreDetRecord.MDUpper5).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper5).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper5).Text = FormatString$(CStr(.AboveUELEarnings + AdditionalPayNI.AboveUELEarn + txtBFNI(MoreDetRecord.MDUpper5).Text), mstr_CURRENCY_FORMAT)
						End If
					End If
					
					' The net NI boxes 6 to 8 use the same rebate and refund arithmetic as the
					' 2009-2011 layout.
					If AdditionalPayNI Is Nothing Then
						If .TotalNI = 0 Then
							txtCFNI(MoreDetRecord.MDUpper6).Text = FormatString$(CStr(0 + CDbl(txtBFNI(MoreDetRecord.MDUpper6).Text - .EmployeeNIRebate - .EmployerNIRebate)), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper6).Text = FormatString$(CStr(.TotalNI - .EmployeeNIRebate - .EmployerNIRebate + txtBFNI(MoreDetRecord.MDUpper6).Text), mstr_CURRENCY_FORMAT)
						End If
					Else
						If ((.TotalNI + AdditionalPayNI.NITotal) = 0) Then
							txtCFNI(MoreDetRecord.MDUpper6).Text = FormatString$(CStr(0 + CDbl(txtBFNI(MoreDetRecord.MDUpper6).Text - .EmployeeNIRebate - AdditionalPayNI.NIEeRebate - .EmployerNIRebate - AdditionalPayNI.NIErRebate - AdditionalPayNI.NIEeRefund - AdditionalPayNI.NIErRefund)), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper6).Text = FormatString$(CStr(.TotalNI + AdditionalPayNI.NITotal - .EmployeeNIRebate - AdditionalPayNI.NIEeRebate - .EmployerNIRebate - AdditionalPayNI.NIErRebate - AdditionalPayNI.NIEeRefund - AdditionalPayNI.NIErRefund + txtBFNI(MoreDetRecord.MDUpper6).Text), mstr_CURRENCY_FORMAT)
						End If
					End If
					
					If AdditionalPayNI Is Nothing Then
						If .EmployeeNI = 0 Then
							txtCFNI(MoreDetRecord.MDUpper7).Text = FormatString$(CStr(0 + CDbl(txtBFNI(MoreDetRecord.MDUpper7).Text - .EmployeeNIRebate)), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper7).Text = FormatString$(CStr(.EmployeeNI - .EmployeeNIRebate + txtBFNI(MoreDetRecord.MDUpper7).Text), mstr_CURRENCY_FORMAT)
						End If
					Else
						If ((.EmployeeNI + AdditionalPayNI.NIEE) = 0) Then
							txtCFNI(MoreDetRecord.MDUpper7).Text = FormatString$(CStr(0 + CDbl(txtBFNI(MoreDetRecord.MDUpper7).Text - .EmployeeNIRebate - AdditionalPayNI.NIEeRebate - AdditionalPayNI.NIEeRefund)), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper7).Text = FormatString$(CStr(.EmployeeNI + AdditionalPayNI.NIEE - .EmployeeNIRebate - AdditionalPayNI.NIEeRebate - AdditionalPayNI.NIEeRefund + txtBFNI(MoreDetRecord.MDUpper7).Text), mstr_CURRENCY_FORMAT)
						End If
					End If
					
					If AdditionalPayNI Is Nothing Then
						If .EmployerNI = 0 Then
							txtCFNI(MoreDetRecord.MDUpper8).Text = FormatString$(CStr(0 + CDbl(txtBFNI(MoreDetRecord.MDUpper8).Text - .EmployerNIRebate)), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper8).Text = FormatString$(CStr(.EmployerNI - .EmployerNIRebate + txtBFNI(MoreDetRecord.MDUpper8).Text), mstr_CURRENCY_FORMAT)
						End If
					Else
						If ((.EmployerNI + AdditionalPayNI.NIER) = 0) Then
							txtCFNI(MoreDetRecord.MDUpper8).Text = FormatString$(CStr(0 + CDbl(txtBFNI(MoreDetRecord.MDUpper8).Text - .EmployerNIRebate - AdditionalPayNI.NIErRebate - AdditionalPayNI.NIErRefund)), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper8).Text = FormatString$(CStr(.EmployerNI + AdditionalPayNI.NIER - .EmployerNIRebate - AdditionalPayNI.NIErRebate - AdditionalPayNI.NIErRefund + txtBFNI(MoreDetRecord.MDUpper8).Text), mstr_CURRENCY_FORMAT)
						End If
					End If
					
					' Payment boxes run from 9 to 13. ASPP is added in box 12, which pushes SAP
					' down to box 13, the last enum index.
					If .SSP = 0 Then
						txtCFNI(MoreDetRecord.MDUpper9).Text = "0.00"
					Else
						txtCFNI(MoreDetRecord.MDUpper9).Text = FormatString$(CStr(.SSP + txtBFNI(MoreDetRecord.MDUpper9).Text), mstr_CURRENCY_FORMAT)
					End If
					
					If .SMP = 0 Then
						txtCFNI(MoreDetRecord.MDUpper10).Text = "0.00"
					Else
						txtCFNI(MoreDetRecord.MDUpper10).Text = FormatString$(CStr(.SMP + txtBFNI(MoreDetRecord.MDUpper10).Text), mstr_CURRENCY_FORMAT)
					End If
					
					If .SPP = 0 Then
						txtCFNI(MoreDetRecord.MDUpper11).Text = "0.00"
					Else
						txtCFNI(MoreDetRecord.MDUpper11).Text = FormatString$(CStr(.SPP + txtBFNI(MoreDetRecord.MDUpper11).Text), mstr_CURRENCY_FORMAT)
					End If
					
					' ASPP is first carried in 2011-2012. It uses the same rule: zero shows
					' "0.00", otherwise it is added to brought-forward box 12.
					If .ASPP = 0 Then
						txtCFNI(MoreDetRecord.MDUpper12).Text = "0.00"
					Else
						txtCFNI(MoreDetRecord.MDUpper12).Text = FormatString$(CStr(.ASPP + txtBFNI(MoreDetRecord.MDUpper12).Text), mstr_CURRENCY_FORMAT)
					End If
					
					If .SAP = 0 Then
						txtCFNI(MoreDetRecord.MDUpper13).Text = "0.00"
					Else
						txtCFNI(MoreDetRecord.MDUpper13).Text = FormatString$(CStr(.SAP + txtBFNI(MoreDetRecord.MDUpper13).Text), mstr_CURRENCY_FORMAT)
					End If
				' The 2012-2013 to 2014-2015 layout uses thirteen boxes. Boxes 2 and 3 split the
				' bands below UAP in one of two ways, chosen by a global flag; every other box
				' keeps the 2011-2012 arrangement.
				Case "2012-2013", "2013-2014", "2014-2015"
					
					
					If AdditionalPayNI Is Nothing Then
						If .UpToLELEarnings = 0 Then
							txtCFNI(MoreDetRecord.MDUpper1).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper1).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper1).Text = FormatString$(CStr(.UpToLELEarnings + txtBFNI(MoreDetRecord.MDUpper1).Text), mstr_CURRENCY_FORMAT)
						End If
					Else
						If ((.UpToLELEarnings + AdditionalPayNI.UP2LELEarn) = 0) Then
							txtCFNI(MoreDetRecord.MDUpper1).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper1).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper1).Text = FormatString$(CStr(.UpToLELEarnings + AdditionalPayNI.UP2LELEarn + txtBFNI(MoreDetRecord.MDUpper1).Text), mstr_CURRENCY_FORMAT)
						End If
					End If
					
					' When gobjGlobalData.STGreaterThanPT is true, box 2 holds LELtoPriTEarnings
					' and box 3 holds PriTtoSecTEarnings plus SecTtoUAPEarnings. Otherwise box 2
					' holds LELtoSecTEarnings plus SecTtoPriTEarnings and box 3 holds
					' PriTtoUAPEarnings. Both orderings cover the same span from LEL to UAP.
					If gobjGlobalData.STGreaterThanPT Then
						If AdditionalPayNI Is Nothing Then
							If .LELtoPriTEarnings = 0 Then
								txtCFNI(MoreDetRecord.MDUpper2).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper2).Text), mstr_CURRENCY_FORMAT)
							Else
								txtCFNI(MoreDetRecord.MDUpper2).Text = FormatString$(CStr(.LELtoPriTEarnings + txtBFNI(MoreDetRecord.MDUpper2).Text), mstr_CURRENCY_FORMAT)
							End If
						Else
							If ((.LELtoPriTEarnings + AdditionalPayNI.LELToPriTEarn) = 0) Then
								txtCFNI(MoreDetRecord.MDUpper2).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper2).Text), mstr_CURRENCY_FORMAT)
							Else
								txtCFNI(MoreDetRecord.MDUpper2).Text = FormatString$(CStr(.LELtoPriTEarnings + AdditionalPayNI.LELToPriTEarn + txtBFNI(MoreDetRecord.MDUpper2).Text), mstr_CURRENCY_FORMAT)
							End If
						End If

						' Box 3 sums two bands, SecTtoUAPEarnings plus PriTtoSecTEarnings, and
						' adds the two matching AdditionalPayNI amounts when it is set. For
						' example, 80 plus 20 with brought-forward 10 carries 110.
						If AdditionalPayNI Is Nothing Then
							If .SecTtoUAPEarnings + .PriTtoSecTEarnings = 0 Then
								txtCFNI(MoreDetRecord.MDUpper3).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper3).Text), mstr_CURRENCY_FORMAT)
							Else
								txtCFNI(MoreDetRecord.MDUpper3).Text = FormatString$(CStr(.SecTtoUAPEarnings + .PriTtoSecTEarnings + txtBFNI(MoreDetRecord.MDUpper3).Text), mstr_CURRENCY_FORMAT)
							End If
						Else
							If ((.SecTtoUAPEarnings + .PriTtoSecTEarnings + AdditionalPayNI.SecTToUAPEarn + AdditionalPayNI.PriTToSecTEarn) = 0) Then
								txtCFNI(MoreDetRecord.MDUpper3).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper3).Text), mstr_CURRENCY_FORMAT)
							Else
								txtCFNI(MoreDetRecord.MDUpper3).Text = FormatString$(CStr(.SecTtoUAPEarnings + .PriTtoSecTEarnings + AdditionalPayNI.SecTToUAPEarn + AdditionalPayNI.PriTToSecTEarn + txtBFNI(MoreDetRecord.MDUpper3).Text), mstr_CURRENCY_FORMAT)
							End If
						End If
					Else
						' The flag is false, so the ordering is the same as 2011-2012: box 2 takes
						' the two bands below PriT and box 3 takes PriT to UAP.
						If AdditionalPayNI Is Nothing Then
							If .LELtoSecTEarnings = 0 Then
								txtCFNI(MoreDetRecord.MDUpper2).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper2).Text), mstr_CURRENCY_FORMAT)
							Else

								txtCFNI(MoreDetRecord.MDUpper2).Text = FormatString$(CStr(.LELtoSecTEarnings + .SecTtoPriTEarnings + txtBFNI(MoreDetRecord.MDUpper2).Text), mstr_CURRENCY_FORMAT)
							End If
						Else
							If ((.LELtoSecTEarnings + .SecTtoPriTEarnings + AdditionalPayNI.LELtoSecTEarn + AdditionalPayNI.SecTToPriTEarn) = 0) Then
								txtCFNI(MoreDetRecord.MDUpper2).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper2).Text), mstr_CURRENCY_FORMAT)
							Else
								txtCFNI(MoreDetRecord.MDUpper2).Text = FormatString$(CStr(.LELtoSecTEarnings + .SecTtoPriTEarnings + AdditionalPayNI.LELtoSecTEarn + AdditionalPayNI.SecTToPriTEarn + txtBFNI(MoreDetRecord.MDUpper2).Text), mstr_CURRENCY_FORMAT)
							End If
						End If

						If AdditionalPayNI Is Nothing Then
							If .PriTtoUAPEarnings = 0 Then
								txtCFNI(MoreDetRecord.MDUpper3).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper3).Text), mstr_CURRENCY_FORMAT)
							Else
								txtCFNI(MoreDetRecord.MDUpper3).Text = FormatString$(CStr(.PriTtoUAPEarnings + txtBFNI(MoreDetRecord.MDUpper3).Text), mstr_CURRENCY_FORMAT)
							End If
						Else
							If ((.PriTtoUAPEarnings + AdditionalPayNI.PriTToUAPEarn) = 0) Then
								txtCFNI(MoreDetRecord.MDUpper3).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper3).Text), mstr_CURRENCY_FORMAT)
							Else
								txtCFNI(MoreDetRecord.MDUpper3).Text = FormatString$(CStr(.PriTtoUAPEarnings + AdditionalPayNI.PriTToUAPEarn + txtBFNI(MoreDetRecord.MDUpper3).Text), mstr_CURRENCY_FORMAT)
							End If
						End If
					End If

					' From box 4 onward the layout is the same whichever branch set boxes 2 and 3.
					If AdditionalPayNI Is Nothing Then
						If .UAPtoUEL = 0 Then
							txtCFNI(MoreDetRecord.MDUpper4).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper4).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper4).Text = FormatString$(CStr(.UAPtoUEL + txtBFNI(MoreDetRecord.MDUpper4).Text), mstr_CURRENCY_FORMAT)
						End If
					Else
						If ((.UAPtoUEL + AdditionalPayNI.UAP2UEL) = 0) Then
							txtCFNI(MoreDetRecord.MDUpper4).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper4).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper4).Text = FormatString$(CStr(.UAPtoUEL + AdditionalPayNI.UAP2UEL + txtBFNI(MoreDetRecord.MDUpper4).Text), mstr_CURRENCY_FORMAT)
						End If
					End If

					If AdditionalPayNI Is Nothing Then
						If .AboveUELEarnings = 0 Then
							txtCFNI(MoreDetRecord.MDUpper5).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper5).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper5).Text = FormatString$(CStr(.AboveUELEarnings + txtBFNI(MoreDetRecord.MDUpper5).Text), mstr_CURRENCY_FORMAT)
						End If
					Else
						If ((.AboveUELEarnings + AdditionalPayNI.AboveUELEarn) = 0) Then
							txtCFNI(MoreDetRecord.MDUpper5).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper5).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper5).Text = FormatString$(CStr(.AboveUELEarnings + AdditionalPayNI.AboveUELEarn + txtBFNI(MoreDetRecord.MDUpper5).Text), mstr_CURRENCY_FORMAT)
						End If
					End If

					' Net NI boxes 6 to 8 are unchanged from 2011-2012, including subtracting the
					' rebates when the period total is zero.
					If AdditionalPayNI Is Nothing Then
						If .TotalNI = 0 Then
							txtCFNI(MoreDetRecord.MDUpper6).Text = FormatString$(CStr(0 + CDbl(txtBFNI(MoreDetRecord.MDUpper6).Text - .EmployeeNIRebate - .EmployerNIRebate)), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper6).Text = FormatString$(CStr(.TotalNI - .EmployeeNIRebate - .EmployerNIRebate + txtBFNI(MoreDetRecord.MDUpper6).Text), mstr_CURRENCY_FORMAT)
						End If
					Else
						If ((.TotalNI + AdditionalPayNI.NITotal) = 0) Then
							txtCFNI(MoreDetRecord.MDUpper6).Text = FormatString$(CStr(0 + CDbl(txtBFNI(MoreDetRecord.MDUpper6).Text - .EmployeeNIRebate - AdditionalPayNI.NIEeRebate - .EmployerNIRebate - AdditionalPayNI.NIErRebate - AdditionalPayNI.NIEeRefund - AdditionalPayNI.NIErRefund)), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper6).Text = FormatString$(CStr(.TotalNI + AdditionalPayNI.NITotal - .EmployeeNIRebate - AdditionalPayNI.NIEeRebate - .EmployerNIRebate - AdditionalPayNI.NIErRebate - AdditionalPayNI.NIEeRefund - AdditionalPayNI.NIErRefund + txtBFNI(MoreDetRecord.MDUpper6).Text), mstr_CURRENCY_FORMAT)
						End If
					End If

					If AdditionalPayNI Is Nothing Then
						If .EmployeeNI = 0 Then
							txtCFNI(MoreDetRecord.MDUpper7).Text = FormatString$(CStr(0 + CDbl(txtBFNI(MoreDetRecord.MDUpper7).Text - .EmployeeNIRebate)), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper7).Text = FormatString$(CStr(.EmployeeNI - .EmployeeNIRebate + txtBFNI(MoreDetRecord.MDUpper7).Text), mstr_CURRENCY_FORMAT)
						End If
					Else
						If ((.EmployeeNI + AdditionalPayNI.NIEE) = 0) Then
							txtCFNI(MoreDetRecord.MDUpper7).Text = FormatString$(CStr(0 + CDbl(txtBFNI(MoreDetRecord.MDUpper7).Text - .EmployeeNIRebate - AdditionalPayNI.NIEeRebate - AdditionalPayNI.NIEeRefund)), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper7).Text = FormatString$(CStr(.EmployeeNI + AdditionalPayNI.NIEE - .EmployeeNIRebate - AdditionalPayNI.NIEeRebate - AdditionalPayNI.NIEeRefund + txtBFNI(MoreDetRecord.MDUpper7).Text), mstr_CURRENCY_FORMAT)
						End If
					End If

					If AdditionalPayNI Is Nothing Then
						If .EmployerNI = 0 Then
							txtCFNI(MoreDetRecord.MDUpper8).Text = FormatString$(CStr(0 + CDbl(txtBFNI(MoreDetRecord.MDUpper8).Text - .EmployerNIRebate)), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper8).Text = FormatString$(CStr(.EmployerNI - .EmployerNIRebate + txtBFNI(MoreDetRecord.MDUpper8).Text), mstr_CURRENCY_FORMAT)
						End If
					Else
						If ((.EmployerNI + AdditionalPayNI.NIER) = 0) Then
							txtCFNI(MoreDetRecord.MDUpper8).Text = FormatString$(CStr(0 + CDbl(txtBFNI(MoreDetRecord.MDUpper8).Text - .EmployerNIRebate - AdditionalPayNI.NIErRebate - AdditionalPayNI.NIErRefund)), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper8).Text = FormatString$(CStr(.EmployerNI + AdditionalPayNI.NIER - .EmployerNIRebate - AdditionalPayNI.NIErRebate - AdditionalPayNI.NIErRefund + txtBFNI(MoreDetRecord.MDUpper8).Text), mstr_CURRENCY_FORMAT)
						End If
					End If

					' Payment boxes 9 to 13 hold SSP, SMP, SPP, ASPP and SAP in that order, each
					' added to its brought-forward box unless zero.
					If .SSP = 0 Then
						txtCFNI(MoreDetRecord.MDUpper9).Text = "0.00"
					Else
						txtCFNI(MoreDetRecord.MDUpper9).Text = FormatString$(CStr(.SSP + txtBFNI(MoreDetRecord.MDUpper9).Text), mstr_CURRENCY_FORMAT)
					End If

					If .SMP = 0 Then
						txtCFNI(MoreDetRecord.MDUpper10).Text = "0.00"
					Else
						txtCFNI(MoreDetRecord.MDUpper10).Text = FormatString$(CStr(.SMP + txtBFNI(MoreDetRecord.MDUpper10).Text), mstr_CURRENCY_FORMAT)
					End If

					If .SPP = 0 Then
						txtCFNI(MoreDetRecord.MDUpper11).Text = "0.00"
					Else
						txtCFNI(MoreDetRecord.MDUpper11).Text = FormatString$(CStr(.SPP + txtBFNI(MoreDetRecord.MDUpper11).Text), mstr_CURRENCY_FORMAT)
					End If

					If .ASPP = 0 Then
						txtCFNI(MoreDetRecord.MDUpper12).Text = "0.00"
					Else
						txtCFNI(MoreDetRecord.MDUpper12).Text = FormatString$(CStr(.ASPP + txtBFNI(MoreDetRecord.MDUpper12).Text), mstr_CURRENCY_FORMAT)
					End If

					If .SAP = 0 Then
						txtCFNI(MoreDetRecord.MDUpper13).Text = "0.00"
					Else
						txtCFNI(MoreDetRecord.MDUpper13).Text = FormatString$(CStr(.SAP + txtBFNI(MoreDetRecord.MDUpper13).Text), mstr_CURRENCY_FORMAT)
					End If
					
				' 2015-2016 separates the three bands below UAP into their own boxes 2 to 4. Every
				' later box moves down one place, so SAP needs a fourteenth box beyond the
				' MoreDetRecord range.
				Case "2015-2016"


					If AdditionalPayNI Is Nothing Then
						If .UpToLELEarnings = 0 Then
							txtCFNI(MoreDetRecord.MDUpper1).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper1).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper1).Text = FormatString$(CStr(.UpToLELEarnings + txtBFNI(MoreDetRecord.MDUpper1).Text), mstr_CURRENCY_FORMAT)
						End If
					Else
						If ((.UpToLELEarnings + AdditionalPayNI.UP2LELEarn) = 0) Then
							txtCFNI(MoreDetRecord.MDUpper1).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper1).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper1).Text = FormatString$(CStr(.UpToLELEarnings + AdditionalPayNI.UP2LELEarn + txtBFNI(MoreDetRecord.MDUpper1).Text), mstr_CURRENCY_FORMAT)
						End If
					End If

					
					' Box 2 is LELtoPriTEarnings alone here. There is no flag test as there was in
					' 2012-2015.
					If AdditionalPayNI Is Nothing Then
						If .LELtoPriTEarnings = 0 Then
							txtCFNI(MoreDetRecord.MDUpper2).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper2).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper2).Text = FormatString$(CStr(.LELtoPriTEarnings + txtBFNI(MoreDetRecord.MDUpper2).Text), mstr_CURRENCY_FORMAT)
						End If
					Else
						If ((.LELtoPriTEarnings + AdditionalPayNI.LELToPriTEarn) = 0) Then
							txtCFNI(MoreDetRecord.MDUpper2).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper2).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper2).Text = FormatString$(CStr(.LELtoPriTEarnings + AdditionalPayNI.LELToPriTEarn + txtBFNI(MoreDetRecord.MDUpper2).Text), mstr_CURRENCY_FORMAT)
						End If
					End If

					' Box 3 holds PriTtoSecTEarnings and box 4 holds SecTtoUAPEarnings, each with
					' its own AdditionalPayNI counterpart.
					If AdditionalPayNI Is Nothing Then
						If .PriTtoSecTEarnings = 0 Then
							txtCFNI(MoreDetRecord.MDUpper3).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper3).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper3).Text = FormatString$(CStr(.PriTtoSecTEarnings + txtBFNI(MoreDetRecord.MDUpper3).Text), mstr_CURRENCY_FORMAT)
						End If
					Else
						If ((.PriTtoSecTEarnings + AdditionalPayNI.PriTToSecTEarn) = 0) Then
							txtCFNI(MoreDetRecord.MDUpper3).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper3).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper3).Text = FormatString$(CStr(.PriTtoSecTEarnings + AdditionalPayNI.PriTToSecTEarn + txtBFNI(MoreDetRecord.MDUpper3).Text), mstr_CURRENCY_FORMAT)
						End If
					End If

					If AdditionalPayNI Is Nothing Then
						If .SecTtoUAPEarnings = 0 Then
							txtCFNI(MoreDetRecord.MDUpper4).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper4).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper4).Text = FormatString$(CStr(.SecTtoUAPEarnings + txtBFNI(MoreDetRecord.MDUpper4).Text), mstr_CURRENCY_FORMAT)
						End If
					Else
						If ((.SecTtoUAPEarnings + AdditionalPayNI.SecTToUAPEarn) = 0) Then
							txtCFNI(MoreDetRecord.MDUpper4).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper4).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper4).Text = FormatString$(CStr(.SecTtoUAPEarnings + AdditionalPayNI.SecTToUAPEarn + txtBFNI(MoreDetRecord.MDUpper4).Text), mstr_CURRENCY_FORMAT)
						End If
					End If

					' UAPtoUEL moves to box 5 and AboveUELEarnings to box 6.
					If AdditionalPayNI Is Nothing Then
						If .UAPtoUEL = 0 Then
							txtCFNI(MoreDetRecord.MDUpper5).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper5).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper5).Text = FormatString$(CStr(.UAPtoUEL + txtBFNI(MoreDetRecord.MDUpper5).Text), mstr_CURRENCY_FORMAT)
						End If
					Else
						If ((.UAPtoUEL + AdditionalPayNI.UAP2UEL) = 0) Then
							txtCFNI(MoreDetRecord.MDUpper5).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper5).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper5).Text = FormatString$(CStr(.UAPtoUEL + AdditionalPayNI.UAP2UEL + txtBFNI(MoreDetRecord.MDUpper5).Text), mstr_CURRENCY_FORMAT)
						End If
					End If

					If AdditionalPayNI Is Nothing Then
						If .AboveUELEarnings = 0 Then
							txtCFNI(MoreDetRecord.MDUpper6).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper6).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper6).Text = FormatString$(CStr(.AboveUELEarnings + txtBFNI(MoreDetRecord.MDUpper6).Text), mstr_CURRENCY_FORMAT)
						End If
					Else
						If ((.AboveUELEarnings + AdditionalPayNI.AboveUELEarn) = 0) Then
							txtCFNI(MoreDetRecord.MDUpper6).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper6).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper6).Text = FormatString$(CStr(.AboveUELEarnings + AdditionalPayNI.AboveUELEarn + txtBFNI(MoreDetRecord.MDUpper6).Text), mstr_CURRENCY_FORMAT)
						End If
					End If

					' Net NI total moves to box 7, employee NI to box 8 and employer NI to box 9,
					' using the same rebate and refund arithmetic as before.
					If AdditionalPayNI Is Nothing Then
						If .TotalNI = 0 Then
							txtCFNI(MoreDetRecord.MDUpper7).Text = FormatString$(CStr(0 + CDbl(txtBFNI(MoreDetRecord.MDUpper7).Text - .EmployeeNIRebate - .EmployerNIRebate)), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper7).Text = FormatString$(CStr(.TotalNI - .EmployeeNIRebate - .EmployerNIRebate + txtBFNI(MoreDetRecord.MDUpper7).Text), mstr_CURRENCY_FORMAT)
						End If
					Else
						If ((.TotalNI + AdditionalPayNI.NITotal) = 0) Then
							txtCFNI(MoreDetRecord.MDUpper7).Text = FormatString$(CStr(0 + CDbl(txtBFNI(MoreDetRecord.MDUpper7).Text - .EmployeeNIRebate - AdditionalPayNI.NIEeRebate - .EmployerNIRebate - AdditionalPayNI.NIErRebate - AdditionalPayNI.NIEeRefund - AdditionalPayNI.NIErRefund)), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper7).Text = FormatString$(CStr(.TotalNI + AdditionalPayNI.NITotal - .EmployeeNIRebate - AdditionalPayNI.NIEeRebate - .EmployerNIRebate - AdditionalPayNI.NIErRebate - AdditionalPayNI.NIEeRefund - AdditionalPayNI.NIErRefund + txtBFNI(MoreDetRecord.MDUpper7).Text), mstr_CURRENCY_FORMAT)
						End If
					End If

					If AdditionalPayNI Is Nothing Then
						If .EmployeeNI = 0 Then
							txtCFNI(MoreDetRecord.MDUpper8).Text = FormatString$(CStr(0 + CDbl(txtBFNI(MoreDetRecord.MDUpper8).Text - .EmployeeNIRebate)), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper8).Text = FormatString$(CStr(.EmployeeNI - .EmployeeNIRebate + txtBFNI(MoreDetRecord.MDUpper8).Text), mstr_CURRENCY_FORMAT)
						End If
					Else
						If ((.EmployeeNI + AdditionalPayNI.NIEE) = 0) Then
							txtCFNI(MoreDetRecord.MDUpper8).Text = FormatString$(CStr(0 + CDbl(txtBFNI(MoreDetRecord.MDUpper8).Text - .EmployeeNIRebate - AdditionalPayNI.NIEeRebate - AdditionalPayNI.NIEeRefund)), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper8).Text = FormatString$(CStr(.EmployeeNI + AdditionalPayNI.NIEE - .EmployeeNIRebate - AdditionalPayNI.NIEeRebate - AdditionalPayNI.NIEeRefund + txtBFNI(MoreDetRecord.MDUpper8).Text), mstr_CURRENCY_FORMAT)
						End If
					End If

					If AdditionalPayNI Is Nothing Then
						If .EmployerNI = 0 Then
							txtCFNI(MoreDetRecord.MDUpper9).Text = FormatString$(CStr(0 + CDbl(txtBFNI(MoreDetRecord.MDUpper9).Text - .EmployerNIRebate)), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper9).Text = FormatString$(CStr(.EmployerNI - .EmployerNIRebate + txtBFNI(MoreDetRecord.MDUpper9).Text), mstr_CURRENCY_FORMAT)
						End If
					Else
						If ((.EmployerNI + AdditionalPayNI.NIER) = 0) Then
							txtCFNI(MoreDetRecord.MDUpper9).Text = FormatString$(CStr(0 + CDbl(txtBFNI(MoreDetRecord.MDUpper9).Text - .EmployerNIRebate - AdditionalPayNI.NIErRebate - AdditionalPayNI.NIErRefund)), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper9).Text = FormatString$(CStr(.EmployerNI + AdditionalPayNI.NIER - .EmployerNIRebate - AdditionalPayNI.NIErRebate - AdditionalPayNI.NIErRefund + txtBFNI(MoreDetRecord.MDUpper9).Text), mstr_CURRENCY_FORMAT)
						End If
					End If
					
					' SSP, SMP, SPP and ASPP fill boxes 10 to 13, the last index the enum names.
					If .SSP = 0 Then
						txtCFNI(MoreDetRecord.MDUpper10).Text = "0.00"
					Else
						txtCFNI(MoreDetRecord.MDUpper10).Text = FormatString$(CStr(.SSP + txtBFNI(MoreDetRecord.MDUpper10).Text), mstr_CURRENCY_FORMAT)
					End If

					If .SMP = 0 Then
						txtCFNI(MoreDetRecord.MDUpper11).Text = "0.00"
					Else
						txtCFNI(MoreDetRecord.MDUpper11).Text = FormatString$(CStr(.SMP + txtBFNI(MoreDetRecord.MDUpper11).Text), mstr_CURRENCY_FORMAT)
					End If

					If .SPP = 0 Then
						txtCFNI(MoreDetRecord.MDUpper12).Text = "0.00"
					Else
						txtCFNI(MoreDetRecord.MDUpper12).Text = FormatString$(CStr(.SPP + txtBFNI(MoreDetRecord.MDUpper12).Text), mstr_CURRENCY_FORMAT)
					End If

					If .ASPP = 0 Then
						txtCFNI(MoreDetRecord.MDUpper13).Text = "0.00"
					Else
						txtCFNI(MoreDetRecord.MDUpper13).Text = FormatString$(CStr(.ASPP + txtBFNI(MoreDetRecord.MDUpper13).Text), mstr_CURRENCY_FORMAT)
					End If

					' SAP is written through the fields _txtCFNI_13 and _txtBFNI_13 instead of
					' through the arrays. It follows the same rule as the other payments: "0.00"
					' when zero, otherwise the sum.
					If .SAP = 0 Then
						_txtCFNI_13.Text = "0.00"
					Else
						_txtCFNI_13.Text = FormatString$(CStr(.SAP + _txtBFNI_13.Text), mstr_CURRENCY_FORMAT)
					End If

				' Default layout, used for every year not listed above. The band split at UAP is
				' dropped, so PriT to SecT and SecT to UEL are the only bands above PriT. The NI
				' boxes move back to 6 to 8.
				Case Else
					
					If AdditionalPayNI Is Nothing Then
						If .UpToLELEarnings = 0 Then
							txtCFNI(MoreDetRecord.MDUpper1).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper1).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper1).Text = FormatString$(CStr(.UpToLELEarnings + txtBFNI(MoreDetRecord.MDUpper1).Text), mstr_CURRENCY_FORMAT)
						End If
					Else
						If ((.UpToLELEarnings + AdditionalPayNI.UP2LELEarn) = 0) Then
							txtCFNI(MoreDetRecord.MDUpper1).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper1).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper1).Text = FormatString$(CStr(.UpToLELEarnings + AdditionalPayNI.UP2LELEarn + txtBFNI(MoreDetRecord.MDUpper1).Text), mstr_CURRENCY_FORMAT)
						End If
					End If

					' Box 2 pairs LELtoPriTEarnings with AdditionalPayNI.LELToPriTEarn, and box 3
					' pairs PriTtoSecTEarnings with PriTToSecTEarn.
					If AdditionalPayNI Is Nothing Then
						If .LELtoPriTEarnings = 0 Then
							txtCFNI(MoreDetRecord.MDUpper2).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper2).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper2).Text = FormatString$(CStr(.LELtoPriTEarnings + txtBFNI(MoreDetRecord.MDUpper2).Text), mstr_CURRENCY_FORMAT)
						End If
					Else
						If ((.LELtoPriTEarnings + AdditionalPayNI.LELToPriTEarn) = 0) Then
							txtCFNI(MoreDetRecord.MDUpper2).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper2).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper2).Text = FormatString$(CStr(.LELtoPriTEarnings + AdditionalPayNI.LELToPriTEarn + txtBFNI(MoreDetRecord.MDUpper2).Text), mstr_CURRENCY_FORMAT)
						End If
					End If

					If AdditionalPayNI Is Nothing Then
						If .PriTtoSecTEarnings = 0 Then
							txtCFNI(MoreDetRecord.MDUpper3).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper3).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper3).Text = FormatString$(CStr(.PriTtoSecTEarnings + txtBFNI(MoreDetRecord.MDUpper3).Text), mstr_CURRENCY_FORMAT)
						End If
					Else
						If ((.PriTtoSecTEarnings + AdditionalPayNI.PriTToSecTEarn) = 0) Then
							txtCFNI(MoreDetRecord.MDUpper3).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper3).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper3).Text = FormatString$(CStr(.PriTtoSecTEarnings + AdditionalPayNI.PriTToSecTEarn + txtBFNI(MoreDetRecord.MDUpper3).Text), mstr_CURRENCY_FORMAT)
						End If
					End If

					' Box 4 reads SecTtoUELEarnings with AdditionalPayNI.SecT2UEL. No UAP field is
					' read in this layout.
					If AdditionalPayNI Is Nothing Then
						If .SecTtoUELEarnings = 0 Then
							txtCFNI(MoreDetRecord.MDUpper4).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper4).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper4).Text = FormatString$(CStr(.SecTtoUELEarnings + txtBFNI(MoreDetRecord.MDUpper4).Text), mstr_CURRENCY_FORMAT)
						End If
					Else
						If ((.SecTtoUELEarnings + AdditionalPayNI.SecT2UEL) = 0) Then
							txtCFNI(MoreDetRecord.MDUpper4).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper4).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper4).Text = FormatString$(CStr(.SecTtoUELEarnings + AdditionalPayNI.SecT2UEL + txtBFNI(MoreDetRecord.MDUpper4).Text), mstr_CURRENCY_FORMAT)
						End If
					End If

					' AboveUELEarnings goes back to box 5.
					If AdditionalPayNI Is Nothing Then
						If .AboveUELEarnings = 0 Then
							txtCFNI(MoreDetRecord.MDUpper5).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper5).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper5).Text = FormatString$(CStr(.AboveUELEarnings + txtBFNI(MoreDetRecord.MDUpper5).Text), mstr_CURRENCY_FORMAT)
						End If
					Else
						If ((.AboveUELEarnings + AdditionalPayNI.AboveUELEarn) = 0) Then
							txtCFNI(MoreDetRecord.MDUpper5).Text = FormatString$(CStr(0 + txtBFNI(MoreDetRecord.MDUpper5).Text), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper5).Text = FormatString$(CStr(.AboveUELEarnings + AdditionalPayNI.AboveUELEarn + txtBFNI(MoreDetRecord.MDUpper5).Text), mstr_CURRENCY_FORMAT)
						End If
					End If

					' Net NI total, employee NI and employer NI occupy boxes 6 to 8, using the
					' same rebate and refund arithmetic as every layout since 2003-2004.
					If AdditionalPayNI Is Nothing Then
						If .TotalNI = 0 Then
							txtCFNI(MoreDetRecord.MDUpper6).Text = FormatString$(CStr(0 + CDbl(txtBFNI(MoreDetRecord.MDUpper6).Text - .EmployeeNIRebate - .EmployerNIRebate)), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper6).Text = FormatString$(CStr(.TotalNI - .EmployeeNIRebate - .EmployerNIRebate + txtBFNI(MoreDetRecord.MDUpper6).Text), mstr_CURRENCY_FORMAT)
						End If
					Else
						If ((.TotalNI + AdditionalPayNI.NITotal) = 0) Then
							txtCFNI(MoreDetRecord.MDUpper6).Text = FormatString$(CStr(0 + CDbl(txtBFNI(MoreDetRecord.MDUpper6).Text - .EmployeeNIRebate - AdditionalPayNI.NIEeRebate - .EmployerNIRebate - AdditionalPayNI.NIErRebate - AdditionalPayNI.NIEeRefund - AdditionalPayNI.NIErRefund)), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper6).Text = FormatString$(CStr(.TotalNI + AdditionalPayNI.NITotal - .EmployeeNIRebate - AdditionalPayNI.NIEeRebate - .EmployerNIRebate - AdditionalPayNI.NIErRebate - AdditionalPayNI.NIEeRefund - AdditionalPayNI.NIErRefund + txtBFNI(MoreDetRecord.MDUpper6).Text), mstr_CURRENCY_FORMAT)
						End If
					End If

					If AdditionalPayNI Is Nothing Then
						If .EmployeeNI = 0 Then
							txtCFNI(MoreDetRecord.MDUpper7).Text = FormatString$(CStr(0 + CDbl(txtBFNI(MoreDetRecord.MDUpper7).Text - .EmployeeNIRebate)), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper7).Text = FormatString$(CStr(.EmployeeNI - .EmployeeNIRebate + txtBFNI(MoreDetRecord.MDUpper7).Text), mstr_CURRENCY_FORMAT)
						End If
					Else
						If ((.EmployeeNI + AdditionalPayNI.NIEE) = 0) Then
							txtCFNI(MoreDetRecord.MDUpper7).Text = FormatString$(CStr(0 + CDbl(txtBFNI(MoreDetRecord.MDUpper7).Text - .EmployeeNIRebate - AdditionalPayNI.NIEeRebate - AdditionalPayNI.NIEeRefund)), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper7).Text = FormatString$(CStr(.EmployeeNI + AdditionalPayNI.NIEE - .EmployeeNIRebate - AdditionalPayNI.NIEeRebate - AdditionalPayNI.NIEeRefund + txtBFNI(MoreDetRecord.MDUpper7).Text), mstr_CURRENCY_FORMAT)
						End If
					End If

					If AdditionalPayNI Is Nothing Then
						If .EmployerNI = 0 Then
							txtCFNI(MoreDetRecord.MDUpper8).Text = FormatString$(CStr(0 + CDbl(txtBFNI(MoreDetRecord.MDUpper8).Text - .EmployerNIRebate)), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper8).Text = FormatString$(CStr(.EmployerNI - .EmployerNIRebate + txtBFNI(MoreDetRecord.MDUpper8).Text), mstr_CURRENCY_FORMAT)
						End If
					Else
						If ((.EmployerNI + AdditionalPayNI.NIER) = 0) Then
							txtCFNI(MoreDetRecord.MDUpper8).Text = FormatString$(CStr(0 + CDbl(txtBFNI(MoreDetRecord.MDUpper8).Text - .EmployerNIRebate - AdditionalPayNI.NIErRebate - AdditionalPayNI.NIErRefund)), mstr_CURRENCY_FORMAT)
						Else
							txtCFNI(MoreDetRecord.MDUpper8).Text = FormatString$(CStr(.EmployerNI + AdditionalPayNI.NIER - .EmployerNIRebate - AdditionalPayNI.NIErRebate - AdditionalPayNI.NIErRefund + txtBFNI(MoreDetRecord.MDUpper8).Text), mstr_CURRENCY_FORMAT)
						End If
					End If

					' SSP, SMP and SPP fill boxes 9 to 11. ASPP is not written in this layout.
					If .SSP = 0 Then
						txtCFNI(MoreDetRecord.MDUpper9).Text = "0.00"
					Else
						txtCFNI(MoreDetRecord.MDUpper9).Text = FormatString$(CStr(.SSP + txtBFNI(MoreDetRecord.MDUpper9).Text), mstr_CURRENCY_FORMAT)
					End If

					If .SMP = 0 Then
						txtCFNI(MoreDetRecord.MDUpper10).Text = "0.00"
					Else
						txtCFNI(MoreDetRecord.MDUpper10).Text = FormatString$(CStr(.SMP + txtBFNI(MoreDetRecord.MDUpper10).Text), mstr_CURRENCY_FORMAT)
					End If

					If .SPP = 0 Then
						txtCFNI(MoreDetRecord.MDUpper11).Text = "0.00"
					Else
						txtCFNI(MoreDetRecord.MDUpper11).Text = FormatString$(CStr(.SPP + txtBFNI(MoreDetRecord.MDUpper11).Text), mstr_CURRENCY_FORMAT)
					End If

					' SAP goes through _txtCFNI_11 and _txtBFNI_11 directly instead of an enum
					' index. It uses the same zero-or-add rule.
					If .SAP = 0 Then
						_txtCFNI_11.Text = "0.00"
					Else
						_txtCFNI_11.Text = FormatString$(CStr(.SAP + _txtBFNI_11.Text), mstr_CURRENCY_FORMAT)
					End If
					
					
			End Select
			
		End With
		
		'UPGRADE_NOTE: Object cPD may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		cPD = Nothing
		
		' True is only set after the whole Case has run without error. Any failure jumps past this
		' line to the handler.
		PopulateCFNI = True
		
		' Setting p and cPD to Nothing only clears these local references. frmMain and its
		' PAYEDATA stay in use elsewhere.
		p = Nothing
		
		' Without this exit, the success path would fall through into the error handler and raise
		' again.
		Exit Function
		
' Reached from any failing statement above. Boxes filled before the failure keep their new text,
' and the rest keep their old text.
PopulateCFNIError: 
		With Err
			' Only errors whose Source reads NORSAVEL, in any letter case, are relabelled with
			' this method's name. Errors raised with another source keep it, so the raise point
			' stays visible to the caller.
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmMoreinfo.PopulateCFNI"
			End If
			' Raises the error again with its original number and description. Control never
			' returns from here, so callers see either True or an exception.
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
End Class
