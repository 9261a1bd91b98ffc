' Copies the BFNI figures typed into this form's numbered text boxes into mobjPayNI, using the tax
' year to decide which box feeds which property. SaveBFNI clears the form's Populated flag while
' it writes and restores the saved value on success. For most years it also works out BFNITotal
' from the contribution and rebate boxes rather than reading it from a box. Every value goes
' through the same zero test and currency formatting. Any conversion failure is raised again to
' the caller, with the error source renamed when it came from NORSAVEL.
Imports Microsoft.VisualBasic.Compatibility
Imports System.Security.Permissions
Imports System.ComponentModel
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.CompilerServices


Partial Friend Class frmBFNI
    Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Returns True once every box its year uses has been written. It never returns False, because
	''' any failure leaves through the handler, which raises instead. vstrTaxYear must equal one of
	''' the Case strings exactly. Any other text, including an empty string, is handled by Case
	''' Else.
	''' </summary>
	Private Function SaveBFNI(ByVal vstrTaxYear As String) As Boolean
		
		' Any error below jumps to PopulateBFNIErr, for example CDbl failing on a box that holds
		' blank or non-numeric text. The remaining assignments are skipped, so properties written
		' before the failure keep their new values.
		On Error GoTo PopulateBFNIErr
		
		Dim mblnPopulated As Boolean
		
		' Keeps the caller's Populated value and clears the flag while the properties are written.
		' The value is put back at the end.
		mblnPopulated = Populated
		Populated = False
		
        ' Declared Double despite its prefix, so fractional amounts survive the arithmetic. Only
        ' the branches that compute BFNITotal use it.
        Dim lngTotal As Double
		
		With mobjPayNI
			
			' Matching is an exact string comparison on the year text. Each year assigns the boxes
			' differently, so box N does not feed the same property in every branch.
			Select Case vstrTaxYear
				
				Case "1996-1997", "1997-1998", "1998-1999"
					
					' Every box follows this pattern. A value that converts to zero is stored as 0
					' directly. Anything else is passed through FormatString with
					' mstr_CURRENCY_FORMAT and converted back, so the stored number is whatever
					' the formatted text converts to, not the raw entry.
					If CDbl(Me._txtBFNI_0.Text) = 0 Then
						.BFNIGrs = CDbl("0.00")
					Else
                        .BFNIGrs = CDbl(FormatString(Me._txtBFNI_0.Text, mstr_CURRENCY_FORMAT))
					End If
					
					' In these three years box 1 feeds BFNIEarnings rather than a band figure as
					' in later years.
					If CDbl(Me._txtBFNI_1.Text) = 0 Then
						.BFNIEarnings = CDbl("0.00")
					Else
                        .BFNIEarnings = CDbl(FormatString(Me._txtBFNI_1.Text, mstr_CURRENCY_FORMAT))
					End If
					
					' BFNITotal is read straight from box 2 here. Later years compute it from
					' other boxes instead.
					If CDbl(Me._txtBFNI_2.Text) = 0 Then
						.BFNITotal = CDbl("0.00")
					Else
                        .BFNITotal = CDbl(FormatString(Me._txtBFNI_2.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_3.Text) = 0 Then
						.BFNIEE = CDbl("0.00")
					Else
                        .BFNIEE = CDbl(FormatString(Me._txtBFNI_3.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_4.Text) = 0 Then
						.BFNIER = CDbl("0.00")
					Else
                        .BFNIER = CDbl(FormatString(Me._txtBFNI_4.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_5.Text) = 0 Then
						.BFCOutEarn = CDbl("0.00")
					Else
                        .BFCOutEarn = CDbl(FormatString(Me._txtBFNI_5.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_6.Text) = 0 Then
						.BFCOutContributions = CDbl("0.00")
					Else
                        .BFCOutContributions = CDbl(FormatString(Me._txtBFNI_6.Text, mstr_CURRENCY_FORMAT))
					End If
					
				' From this year boxes 1 to 3 hold BFUP2LELEarn, BFLEL2ETEarn and BFET2UELEarn.
				' Box 4 is never read, so the contribution boxes start at 5.
				Case "1999-2000"
					
					If CDbl(Me._txtBFNI_0.Text) = 0 Then
						.BFNIGrs = CDbl("0.00")
					Else
                        .BFNIGrs = CDbl(FormatString(Me._txtBFNI_0.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_1.Text) = 0 Then
						.BFUP2LELEarn = CDbl("0.00")
					Else
                        .BFUP2LELEarn = CDbl(FormatString(Me._txtBFNI_1.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_2.Text) = 0 Then
						.BFLEL2ETEarn = CDbl("0.00")
					Else
                        .BFLEL2ETEarn = CDbl(FormatString(Me._txtBFNI_2.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_3.Text) = 0 Then
						.BFET2UELEarn = CDbl("0.00")
					Else
                        .BFET2UELEarn = CDbl(FormatString(Me._txtBFNI_3.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_5.Text) = 0 Then
						.BFNIEE = CDbl("0.00")
					Else
                        .BFNIEE = CDbl(FormatString(Me._txtBFNI_5.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_6.Text) = 0 Then
						.BFNIER = CDbl("0.00")
					Else
                        .BFNIER = CDbl(FormatString(Me._txtBFNI_6.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_7.Text) = 0 Then
						.BFNIErRebate = CDbl("0.00")
					Else
                        .BFNIErRebate = CDbl(FormatString(Me._txtBFNI_7.Text, mstr_CURRENCY_FORMAT))
					End If
					
					' The total is box 5 (BFNIEE) plus box 6 (BFNIER) minus box 7 (BFNIErRebate),
					' taken from the raw box text rather than from the formatted properties. For
					' example, 100.50 + (120.00 - 10.00) gives 210.50.
					lngTotal = CDbl(Me._txtBFNI_5.Text) + (CDbl(Me._txtBFNI_6.Text) - CDbl(Me._txtBFNI_7.Text))
					
					' A total of exactly zero is stored as 0 without formatting. Any other result,
					' including a negative one when box 7 exceeds box 6, goes through CStr and
					' FormatString before being converted back.
					If lngTotal = 0 Then
						.BFNITotal = CDbl("0.00")
					Else
                        .BFNITotal = CDbl(FormatString(CStr(lngTotal), mstr_CURRENCY_FORMAT))
					End If
					
				' This year uses differently named band properties (BFLEL2EeTEarn, BFEeT2ErTEarn,
				' BFErT2UELEarn) and skips box 5. It also adds BFNIEeRebate in box 8 alongside
				' BFNIErRebate in box 9.
				Case "2000-2001"
					
					If CDbl(Me._txtBFNI_0.Text) = 0 Then
						.BFNIGrs = CDbl("0.00")
					Else
                        .BFNIGrs = CDbl(FormatString(Me._txtBFNI_0.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_1.Text) = 0 Then
						.BFUP2LELEarn = CDbl("0.00")
					Else
                        .BFUP2LELEarn = CDbl(FormatString(Me._txtBFNI_1.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_2.Text) = 0 Then
						.BFLEL2EeTEarn = CDbl("0.00")
					Else
                        .BFLEL2EeTEarn = CDbl(FormatString(Me._txtBFNI_2.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_3.Text) = 0 Then
						.BFEeT2ErTEarn = CDbl("0.00")
					Else
                        .BFEeT2ErTEarn = CDbl(FormatString(Me._txtBFNI_3.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_4.Text) = 0 Then
						.BFErT2UELEarn = CDbl("0.00")
					Else
                        .BFErT2UELEarn = CDbl(FormatString(Me._txtBFNI_4.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_6.Text) = 0 Then
						.BFNIEE = CDbl("0.00")
					Else
                        .BFNIEE = CDbl(FormatString(Me._txtBFNI_6.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_7.Text) = 0 Then
						.BFNIER = CDbl("0.00")
					Else
                        .BFNIER = CDbl(FormatString(Me._txtBFNI_7.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_8.Text) = 0 Then
						.BFNIEeRebate = CDbl("0.00")
					Else
                        .BFNIEeRebate = CDbl(FormatString(Me._txtBFNI_8.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_9.Text) = 0 Then
						.BFNIErRebate = CDbl("0.00")
					Else
                        .BFNIErRebate = CDbl(FormatString(Me._txtBFNI_9.Text, mstr_CURRENCY_FORMAT))
					End If
					
					' Each rebate is subtracted from the box it pairs with: (box 6 - box 8) + (box
					' 7 - box 9). With 200, 150, 20 and 15 in boxes 6 to 9, that is 180 + 135 =
					' 315.
					lngTotal = (CDbl(Me._txtBFNI_6.Text) - CDbl(Me._txtBFNI_8.Text)) + (CDbl(Me._txtBFNI_7.Text) - CDbl(Me._txtBFNI_9.Text))
					
					If lngTotal = 0 Then
						.BFNITotal = CDbl("0.00")
					Else
                        .BFNITotal = CDbl(FormatString(CStr(lngTotal), mstr_CURRENCY_FORMAT))
					End If
					
				' Uses the same band properties as 1999-2000, with box 4 still unread. Both
				' rebates are present here: box 7 goes to BFNIEeRebate and box 8 to BFNIErRebate.
				Case "2001-2002", "2002-2003"
					
					If CDbl(Me._txtBFNI_0.Text) = 0 Then
						.BFNIGrs = CDbl("0.00")
					Else
                        .BFNIGrs = CDbl(FormatString(Me._txtBFNI_0.Text, mstr_CURRENCY_FORMAT))
					End If
					
					' Box 1 fills BFUP2LELEarn for these years.
					If CDbl(Me._txtBFNI_1.Text) = 0 Then
						.BFUP2LELEarn = CDbl("0.00")
					Else
                        .BFUP2LELEarn = CDbl(FormatString(Me._txtBFNI_1.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_2.Text) = 0 Then
						.BFLEL2ETEarn = CDbl("0.00")
					Else
                        .BFLEL2ETEarn = CDbl(FormatString(Me._txtBFNI_2.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_3.Text) = 0 Then
						.BFET2UELEarn = CDbl("0.00")
					Else
                        .BFET2UELEarn = CDbl(FormatString(Me._txtBFNI_3.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_5.Text) = 0 Then
						.BFNIEE = CDbl("0.00")
					Else
                        .BFNIEE = CDbl(FormatString(Me._txtBFNI_5.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_6.Text) = 0 Then
						.BFNIER = CDbl("0.00")
					Else
                        .BFNIER = CDbl(FormatString(Me._txtBFNI_6.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_7.Text) = 0 Then
						.BFNIEeRebate = CDbl("0.00")
					Else
                        .BFNIEeRebate = CDbl(FormatString(Me._txtBFNI_7.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_8.Text) = 0 Then
						.BFNIErRebate = CDbl("0.00")
					Else
                        .BFNIErRebate = CDbl(FormatString(Me._txtBFNI_8.Text, mstr_CURRENCY_FORMAT))
					End If
					
					' The total is (box 5 - box 7) + (box 6 - box 8). The pairing differs from
					' 2000-2001 because the contribution boxes start one box earlier here.
					lngTotal = (CDbl(Me._txtBFNI_5.Text) - CDbl(Me._txtBFNI_7.Text)) + (CDbl(Me._txtBFNI_6.Text) - CDbl(Me._txtBFNI_8.Text))
					
					If lngTotal = 0 Then
						.BFNITotal = CDbl("0.00")
					Else
                        .BFNITotal = CDbl(FormatString(CStr(lngTotal), mstr_CURRENCY_FORMAT))
					End If
					
				' From this year box 0 fills both BFNIGrs and BFNIEarnings. Box 4 now feeds
				' BFAboveUELEarn, so box 5 is unread, the contributions sit in boxes 6 and 7 and
				' the rebates in 8 and 9.
				Case "2003-2004", "2004-2005", "2005-2006", "2006-2007", "2007-2008", "2008-2009"
					
					If CDbl(Me._txtBFNI_0.Text) = 0 Then
						.BFNIGrs = CDbl("0.00")
						.BFNIEarnings = CDbl("0.00")
					Else
                        .BFNIGrs = CDbl(FormatString(Me._txtBFNI_0.Text, mstr_CURRENCY_FORMAT))
						.BFNIEarnings = CDbl(FormatString(Me._txtBFNI_0.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_1.Text) = 0 Then
						.BFUP2LELEarn = CDbl("0.00")
					Else
                        .BFUP2LELEarn = CDbl(FormatString(Me._txtBFNI_1.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_2.Text) = 0 Then
						.BFLEL2ETEarn = CDbl("0.00")
					Else
                        .BFLEL2ETEarn = CDbl(FormatString(Me._txtBFNI_2.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_3.Text) = 0 Then
						.BFET2UELEarn = CDbl("0.00")
					Else
                        .BFET2UELEarn = CDbl(FormatString(Me._txtBFNI_3.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_4.Text) = 0 Then
						.BFAboveUELEarn = CDbl("0.00")
					Else
                        .BFAboveUELEarn = CDbl(FormatString(Me._txtBFNI_4.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_6.Text) = 0 Then
						.BFNIEE = CDbl("0.00")
					Else
                        .BFNIEE = CDbl(FormatString(Me._txtBFNI_6.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_7.Text) = 0 Then
						.BFNIER = CDbl("0.00")
					Else
                        .BFNIER = CDbl(FormatString(Me._txtBFNI_7.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_8.Text) = 0 Then
						.BFNIEeRebate = CDbl("0.00")
					Else
                        .BFNIEeRebate = CDbl(FormatString(Me._txtBFNI_8.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_9.Text) = 0 Then
						.BFNIErRebate = CDbl("0.00")
					Else
                        .BFNIErRebate = CDbl(FormatString(Me._txtBFNI_9.Text, mstr_CURRENCY_FORMAT))
					End If
					
					' Same pairing as 2000-2001: (box 6 - box 8) + (box 7 - box 9).
					lngTotal = (CDbl(Me._txtBFNI_6.Text) - CDbl(Me._txtBFNI_8.Text)) + (CDbl(Me._txtBFNI_7.Text) - CDbl(Me._txtBFNI_9.Text))
					
					If lngTotal = 0 Then
						.BFNITotal = CDbl("0.00")
					Else
                        .BFNITotal = CDbl(FormatString(CStr(lngTotal), mstr_CURRENCY_FORMAT))
					End If
					
				' Box 3 now feeds BFET2UAP and box 4 feeds BFUAP2UEL, so every later box moves
				' down by one. BFAboveUELEarn is in box 5, box 6 is unread, the contributions are
				' in boxes 7 and 8 and the rebates in 9 and 10.
				Case "2009-2010", "2010-2011"
					
					If CDbl(Me._txtBFNI_0.Text) = 0 Then
						.BFNIGrs = CDbl("0.00")
						.BFNIEarnings = CDbl("0.00")
					Else
                        .BFNIGrs = CDbl(FormatString(Me._txtBFNI_0.Text, mstr_CURRENCY_FORMAT))
						.BFNIEarnings = CDbl(FormatString(Me._txtBFNI_0.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_1.Text) = 0 Then
						.BFUP2LELEarn = CDbl("0.00")
					Else
                        .BFUP2LELEarn = CDbl(FormatString(Me._txtBFNI_1.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_2.Text) = 0 Then
						.BFLEL2ETEarn = CDbl("0.00")
					Else
                        .BFLEL2ETEarn = CDbl(FormatString(Me._txtBFNI_2.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_3.Text) = 0 Then
						.BFET2UAP = CDbl("0.00")
					Else
                        .BFET2UAP = CDbl(FormatString(Me._txtBFNI_3.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_4.Text) = 0 Then
						.BFUAP2UEL = CDbl("0.00")
					Else
                        .BFUAP2UEL = CDbl(FormatString(Me._txtBFNI_4.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_5.Text) = 0 Then
						.BFAboveUELEarn = CDbl("0.00")
					Else
                        .BFAboveUELEarn = CDbl(FormatString(Me._txtBFNI_5.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_7.Text) = 0 Then
						.BFNIEE = CDbl("0.00")
					Else
                        .BFNIEE = CDbl(FormatString(Me._txtBFNI_7.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_8.Text) = 0 Then
						.BFNIER = CDbl("0.00")
					Else
                        .BFNIER = CDbl(FormatString(Me._txtBFNI_8.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_9.Text) = 0 Then
						.BFNIEeRebate = CDbl("0.00")
					Else
                        .BFNIEeRebate = CDbl(FormatString(Me._txtBFNI_9.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_10.Text) = 0 Then
						.BFNIErRebate = CDbl("0.00")
					Else
                        .BFNIErRebate = CDbl(FormatString(Me._txtBFNI_10.Text, mstr_CURRENCY_FORMAT))
					End If
					
					' The total is (box 7 - box 9) + (box 8 - box 10). For example, 300 - 30 + 250
					' - 25 gives 495.
					lngTotal = (CDbl(Me._txtBFNI_7.Text) - CDbl(Me._txtBFNI_9.Text)) + (CDbl(Me._txtBFNI_8.Text) - CDbl(Me._txtBFNI_10.Text))
					
					If lngTotal = 0 Then
						.BFNITotal = CDbl("0.00")
					Else
                        .BFNITotal = CDbl(FormatString(CStr(lngTotal), mstr_CURRENCY_FORMAT))
					End If
					
					
				' Kept apart from its neighbours because boxes 2 to 4 map to one of two property
				' sets, chosen by gobjGlobalData.STGreaterThanPT. From box 5 onward the layout
				' matches the 2011-2012 group.
				Case "2012-2013"
					
					If CDbl(Me._txtBFNI_0.Text) = 0 Then
						.BFNIGrs = CDbl("0.00")
						.BFNIEarnings = CDbl("0.00")
					Else
                        .BFNIGrs = CDbl(FormatString(Me._txtBFNI_0.Text, mstr_CURRENCY_FORMAT))
						.BFNIEarnings = CDbl(FormatString(Me._txtBFNI_0.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_1.Text) = 0 Then
						.BFUP2LELEarn = CDbl("0.00")
					Else
                        .BFUP2LELEarn = CDbl(FormatString(Me._txtBFNI_1.Text, mstr_CURRENCY_FORMAT))
					End If
					
					
					' True writes BFLELToPriTEarn, BFPriTToSecTEarn and BFSecTToUAPEarn. False
					' writes BFLELToSecTEarn, BFSecTToPriTEarn and BFPriTToUAPEarn, the same
					' mapping the 2011-2012 group always uses. Only the chosen set is assigned,
					' and the other three properties keep whatever they held.
					If gobjGlobalData.STGreaterThanPT Then
						
						If CDbl(Me._txtBFNI_2.Text) = 0 Then
							.BFLELToPriTEarn = CDbl("0.00")
						Else
                            .BFLELToPriTEarn = CDbl(FormatString(Me._txtBFNI_2.Text, mstr_CURRENCY_FORMAT))
						End If
						
						If CDbl(Me._txtBFNI_3.Text) = 0 Then
							.BFPriTToSecTEarn = CDbl("0.00")
						Else
                            .BFPriTToSecTEarn = CDbl(FormatString(Me._txtBFNI_3.Text, mstr_CURRENCY_FORMAT))
						End If
						
						If CDbl(Me._txtBFNI_4.Text) = 0 Then
							.BFSecTToUAPEarn = CDbl("0.00")
						Else
                            .BFSecTToUAPEarn = CDbl(FormatString(Me._txtBFNI_4.Text, mstr_CURRENCY_FORMAT))
						End If
					Else
						
						If CDbl(Me._txtBFNI_2.Text) = 0 Then
							.BFLELToSecTEarn = CDbl("0.00")
						Else
                            .BFLELToSecTEarn = CDbl(FormatString(Me._txtBFNI_2.Text, mstr_CURRENCY_FORMAT))
						End If
						
						If CDbl(Me._txtBFNI_3.Text) = 0 Then
							.BFSecTToPriTEarn = CDbl("0.00")
						Else
                            .BFSecTToPriTEarn = CDbl(FormatString(Me._txtBFNI_3.Text, mstr_CURRENCY_FORMAT))
						End If
						
						If CDbl(Me._txtBFNI_4.Text) = 0 Then
							.BFPriTToUAPEarn = CDbl("0.00")
						Else
                            .BFPriTToUAPEarn = CDbl(FormatString(Me._txtBFNI_4.Text, mstr_CURRENCY_FORMAT))
						End If
						
					End If
					
					' From box 5 onward both branches of the flag are handled alike. Box 7 is not
					' read in this year.
					If CDbl(Me._txtBFNI_5.Text) = 0 Then
						.BFUAP2UEL = CDbl("0.00")
					Else
                        .BFUAP2UEL = CDbl(FormatString(Me._txtBFNI_5.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_6.Text) = 0 Then
						.BFAboveUELEarn = CDbl("0.00")
					Else
                        .BFAboveUELEarn = CDbl(FormatString(Me._txtBFNI_6.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_8.Text) = 0 Then
						.BFNIEE = CDbl("0.00")
					Else
                        .BFNIEE = CDbl(FormatString(Me._txtBFNI_8.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_9.Text) = 0 Then
						.BFNIER = CDbl("0.00")
					Else
                        .BFNIER = CDbl(FormatString(Me._txtBFNI_9.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_10.Text) = 0 Then
						.BFNIEeRebate = CDbl("0.00")
					Else
                        .BFNIEeRebate = CDbl(FormatString(Me._txtBFNI_10.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_11.Text) = 0 Then
						.BFNIErRebate = CDbl("0.00")
					Else
                        .BFNIErRebate = CDbl(FormatString(Me._txtBFNI_11.Text, mstr_CURRENCY_FORMAT))
					End If
					
					' The total is (box 8 - box 10) + (box 9 - box 11). For example, 400 - 40 +
					' 350 - 35 gives 675.
					lngTotal = (CDbl(Me._txtBFNI_8.Text) - CDbl(Me._txtBFNI_10.Text)) + (CDbl(Me._txtBFNI_9.Text) - CDbl(Me._txtBFNI_11.Text))
					
					If lngTotal = 0 Then
						.BFNITotal = CDbl("0.00")
					Else
                        .BFNITotal = CDbl(FormatString(CStr(lngTotal), mstr_CURRENCY_FORMAT))
					End If
					
				' 2011-2012 shares this layout with 2013-2014 to 2015-2016, not with 2009-2010 or
				' 2012-2013. Boxes 2 to 4 always use the LELToSecT ordering, without consulting
				' STGreaterThanPT.
				Case "2011-2012", "2013-2014", "2014-2015", "2015-2016"
					
					If CDbl(Me._txtBFNI_0.Text) = 0 Then
						.BFNIGrs = CDbl("0.00")
						.BFNIEarnings = CDbl("0.00")
					Else
                        .BFNIGrs = CDbl(FormatString(Me._txtBFNI_0.Text, mstr_CURRENCY_FORMAT))
						.BFNIEarnings = CDbl(FormatString(Me._txtBFNI_0.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_1.Text) = 0 Then
						.BFUP2LELEarn = CDbl("0.00")
					Else
                        .BFUP2LELEarn = CDbl(FormatString(Me._txtBFNI_1.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_2.Text) = 0 Then
						.BFLELToSecTEarn = CDbl("0.00")
					Else
                        .BFLELToSecTEarn = CDbl(FormatString(Me._txtBFNI_2.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_3.Text) = 0 Then
						.BFSecTToPriTEarn = CDbl("0.00")
					Else
                        .BFSecTToPriTEarn = CDbl(FormatString(Me._txtBFNI_3.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_4.Text) = 0 Then
						.BFPriTToUAPEarn = CDbl("0.00")
					Else
                        .BFPriTToUAPEarn = CDbl(FormatString(Me._txtBFNI_4.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_5.Text) = 0 Then
						.BFUAP2UEL = CDbl("0.00")
					Else
                        .BFUAP2UEL = CDbl(FormatString(Me._txtBFNI_5.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_6.Text) = 0 Then
						.BFAboveUELEarn = CDbl("0.00")
					Else
                        .BFAboveUELEarn = CDbl(FormatString(Me._txtBFNI_6.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_8.Text) = 0 Then
						.BFNIEE = CDbl("0.00")
					Else
                        .BFNIEE = CDbl(FormatString(Me._txtBFNI_8.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_9.Text) = 0 Then
						.BFNIER = CDbl("0.00")
					Else
                        .BFNIER = CDbl(FormatString(Me._txtBFNI_9.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_10.Text) = 0 Then
						.BFNIEeRebate = CDbl("0.00")
					Else
                        .BFNIEeRebate = CDbl(FormatString(Me._txtBFNI_10.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_11.Text) = 0 Then
						.BFNIErRebate = CDbl("0.00")
					Else
                        .BFNIErRebate = CDbl(FormatString(Me._txtBFNI_11.Text, mstr_CURRENCY_FORMAT))
					End If
					
					' Same formula and box pairing as 2012-2013.
					lngTotal = (CDbl(Me._txtBFNI_8.Text) - CDbl(Me._txtBFNI_10.Text)) + (CDbl(Me._txtBFNI_9.Text) - CDbl(Me._txtBFNI_11.Text))
					
					If lngTotal = 0 Then
						.BFNITotal = CDbl("0.00")
					Else
                        .BFNITotal = CDbl(FormatString(CStr(lngTotal), mstr_CURRENCY_FORMAT))
					End If
					
				' Every year string not listed above ends up here, including later years and text
				' in any other format. This layout has no rebate boxes. Box 4 feeds BFSecT2UEL,
				' BFAboveUELEarn comes from box 5, and box 6 is unread.
				Case Else
					
					If CDbl(Me._txtBFNI_0.Text) = 0 Then
						.BFNIGrs = CDbl("0.00")
						.BFNIEarnings = CDbl("0.00")
					Else
                        .BFNIGrs = CDbl(FormatString(Me._txtBFNI_0.Text, mstr_CURRENCY_FORMAT))
						.BFNIEarnings = CDbl(FormatString(Me._txtBFNI_0.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_1.Text) = 0 Then
						.BFUP2LELEarn = CDbl("0.00")
					Else
                        .BFUP2LELEarn = CDbl(FormatString(Me._txtBFNI_1.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_2.Text) = 0 Then
						.BFLELToPriTEarn = CDbl("0.00")
					Else
                        .BFLELToPriTEarn = CDbl(FormatString(Me._txtBFNI_2.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_3.Text) = 0 Then
						.BFPriTToSecTEarn = CDbl("0.00")
					Else
                        .BFPriTToSecTEarn = CDbl(FormatString(Me._txtBFNI_3.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_4.Text) = 0 Then
						.BFSecT2UEL = CDbl("0.00")
					Else
                        .BFSecT2UEL = CDbl(FormatString(Me._txtBFNI_4.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_5.Text) = 0 Then
						.BFAboveUELEarn = CDbl("0.00")
					Else
                        .BFAboveUELEarn = CDbl(FormatString(Me._txtBFNI_5.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_7.Text) = 0 Then
						.BFNIEE = CDbl("0.00")
					Else
                        .BFNIEE = CDbl(FormatString(Me._txtBFNI_7.Text, mstr_CURRENCY_FORMAT))
					End If
					
					If CDbl(Me._txtBFNI_8.Text) = 0 Then
						.BFNIER = CDbl("0.00")
					Else
                        .BFNIER = CDbl(FormatString(Me._txtBFNI_8.Text, mstr_CURRENCY_FORMAT))
					End If
					
					' With no rebates the total is simply box 7 plus box 8. For example, 120.40 +
					' 98.60 gives 219.00.
					lngTotal = CDbl(Me._txtBFNI_7.Text) + CDbl(Me._txtBFNI_8.Text)
					If lngTotal = 0 Then
						.BFNITotal = CDbl("0.00")
					Else
                        .BFNITotal = CDbl(FormatString(CStr(lngTotal), mstr_CURRENCY_FORMAT))
					End If
					
			End Select
			
		End With 
		
		' Reached only when every conversion and assignment succeeded. Restores the flag saved on
		' entry.
		Populated = mblnPopulated
		SaveBFNI = True
		Exit Function
		
' Entered from any failed conversion or assignment inside the Select. The With block below works
' on the current error's properties.
PopulateBFNIErr: 
		With Err
			' The comparison ignores case. Only errors whose source is "NORSAVEL" are given the
			' screen's name; errors from any other source keep theirs.
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmBFNI.PopulateBFNI"
			End If
			' Raising again with the same Number and Description passes the error on to the caller
			' of SaveBFNI, so no return value is set on this path.
			.Raise(.Number, .Source, .Description)
		End With 
		
		
	End Function
End Class
