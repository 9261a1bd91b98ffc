' Fills the BFNI text boxes on this form from the values held in mobjPayNI, and the tax year
' string passed in decides which field goes into which box. Each year band lays the boxes out
' differently, so the same box index can hold an earnings figure in one band and a contribution or
' rebate in another. For most bands a contributions total is then worked out from the text just
' written into the contribution and rebate boxes, not from the object's properties, so those
' writes must come before the total. The form's Populated flag is held False while the boxes are
' written and put back afterwards. Errors are re-raised to the caller with this method named as
' their source.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports NORSAVEL.modGlobal
Imports NORSAVEL.modDeclarations

Partial Friend Class frmBFNI
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Returns True whenever it reaches the end. Any failure, including a CDbl that cannot read a
    ''' box's text, leaves through the error handler as a raised error, so a normal return never
    ''' gives the caller False. Boxes that the chosen year's case does not write keep whatever text
    ''' they held before the call.
    ''' </summary>
    Private Function PopulateBFNI(ByVal vstrTaxYear As String) As Boolean

        ' Every runtime error from here on, whether in the With block or in a CDbl total, jumps to
        ' PopulateBFNI_Err, which raises it again instead of returning.
        On Error GoTo PopulateBFNI_Err

        ' dblTemp carries a contributions total from the CDbl sums to the box it is written into;
        ' no other step uses it.
        Dim dblTemp As Double
        Dim blnPopulated As Boolean

        ' Keeps the caller's Populated value so it can be restored once the boxes are filled. The
        ' next line makes Populated False for the whole time the text boxes are being written, so
        ' any code that reads the flag during those writes sees False.
        blnPopulated = Populated
        Populated = False

        ' Inside this block every member that starts with a dot is read from mobjPayNI. None of
        ' them is assigned here, so the object is left as it was.
        With mobjPayNI
            ' The year must match one of these strings exactly, in the form "1999-2000". Any other
            ' value, empty included, falls to Case Else. That covers every year
            ' after "2015-2016".
            Select Case vstrTaxYear
                ' Oldest band, seven boxes from 0 to 6. Box 2 takes BFNITotal straight from the
                ' object, so unlike every later band no total is computed from other boxes. In
                ' every case a value exactly equal to zero is shown as the literal "0.00", and any
                ' other value goes through FormatString with mstr_CURRENCY_FORMAT.
                Case "1996-1997", "1997-1998", "1998-1999"
                    If (.BFNIGrs = 0) Then
                        _txtBFNI_0.Text = "0.00"
                    Else
                        _txtBFNI_0.Text = FormatString(.BFNIGrs, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFNIEarnings = 0) Then
                        _txtBFNI_1.Text = "0.00"
                    Else
                        _txtBFNI_1.Text = FormatString(.BFNIEarnings, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFNITotal = 0) Then
                        _txtBFNI_2.Text = "0.00"
                    Else
                        _txtBFNI_2.Text = FormatString(.BFNITotal, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFNIEE = 0) Then
                        _txtBFNI_3.Text = "0.00"
                    Else
                        _txtBFNI_3.Text = FormatString(.BFNIEE, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFNIER = 0) Then
                        _txtBFNI_4.Text = "0.00"
                    Else
                        _txtBFNI_4.Text = FormatString(.BFNIER, mstr_CURRENCY_FORMAT)
                    End If

                    ' Boxes 5 and 6 here show BFCOutEarn and BFCOutContributions, which no later
                    ' band displays.
                    If (.BFCOutEarn = 0) Then
                        _txtBFNI_5.Text = "0.00"
                    Else
                        _txtBFNI_5.Text = FormatString(.BFCOutEarn, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFCOutContributions = 0) Then
                        _txtBFNI_6.Text = "0.00"
                    Else
                        _txtBFNI_6.Text = FormatString(.BFCOutContributions, mstr_CURRENCY_FORMAT)
                    End If

                ' Boxes 0 to 3 hold BFNIGrs and three earnings fields, box 4 is kept for the
                ' total, 5 and 6 hold BFNIEE and BFNIER, and 7 holds BFNIErRebate. This band has
                ' no BFNIEeRebate box.
                Case "1999-2000"
                    If (.BFNIGrs = 0) Then
                        _txtBFNI_0.Text = "0.00"
                    Else
                        _txtBFNI_0.Text = FormatString(.BFNIGrs, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFUP2LELEarn = 0) Then
                        _txtBFNI_1.Text = "0.00"
                    Else
                        _txtBFNI_1.Text = FormatString(.BFUP2LELEarn, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFLEL2ETEarn = 0) Then
                        _txtBFNI_2.Text = "0.00"
                    Else
                        _txtBFNI_2.Text = FormatString(.BFLEL2ETEarn, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFET2UELEarn = 0) Then
                        _txtBFNI_3.Text = "0.00"
                    Else
                        _txtBFNI_3.Text = FormatString(.BFET2UELEarn, mstr_CURRENCY_FORMAT)
                    End If

                    ' BFNIEE goes to box 5, skipping box 4, which is filled last with the total.
                    If (.BFNIEE = 0) Then
                        _txtBFNI_5.Text = "0.00"
                    Else
                        _txtBFNI_5.Text = FormatString(.BFNIEE, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFNIER = 0) Then
                        _txtBFNI_6.Text = "0.00"
                    Else
                        _txtBFNI_6.Text = FormatString(.BFNIER, mstr_CURRENCY_FORMAT)
                    End If

                    ' BFNIErRebate has to be in box 7 before the total below reads it back.
                    If (.BFNIErRebate = 0) Then
                        _txtBFNI_7.Text = "0.00"
                    Else
                        _txtBFNI_7.Text = FormatString(.BFNIErRebate, mstr_CURRENCY_FORMAT)
                    End If

                    '' Set NIC Total
                    dblTemp = CDbl(_txtBFNI_5.Text) + (CDbl(_txtBFNI_6.Text) - CDbl(_txtBFNI_7.Text))
                    ' Total = box 5 + (box 6 - box 7), with every figure parsed back from the text
                    ' just written, so it uses the amounts shown rather than the raw fields. For
                    ' example, 50.00, 60.00 and 4.00 give 50 + (60 - 4) = 106.00 in box 4.
                    _txtBFNI_4.Text = FormatString(dblTemp, mstr_CURRENCY_FORMAT)

                ' This band alone reads BFLEL2EeTEarn, BFEeT2ErTEarn and BFErT2UELEarn. Boxes 1 to
                ' 4 are earnings, box 5 is the total, 6 and 7 hold BFNIEE and BFNIER, and 8 and 9
                ' hold the two rebates.
                Case "2000-2001"
                    If (.BFNIGrs = 0) Then
                        _txtBFNI_0.Text = "0.00"
                    Else
                        _txtBFNI_0.Text = FormatString(.BFNIGrs, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFUP2LELEarn = 0) Then
                        _txtBFNI_1.Text = "0.00"
                    Else
                        _txtBFNI_1.Text = FormatString(.BFUP2LELEarn, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFLEL2EeTEarn = 0) Then
                        _txtBFNI_2.Text = "0.00"
                    Else
                        _txtBFNI_2.Text = FormatString(.BFLEL2EeTEarn, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFEeT2ErTEarn = 0) Then
                        _txtBFNI_3.Text = "0.00"
                    Else
                        _txtBFNI_3.Text = FormatString(.BFEeT2ErTEarn, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFErT2UELEarn = 0) Then
                        _txtBFNI_4.Text = "0.00"
                    Else
                        _txtBFNI_4.Text = FormatString(.BFErT2UELEarn, mstr_CURRENCY_FORMAT)
                    End If

                    ' Box 5 is skipped and filled last with the total.
                    If (.BFNIEE = 0) Then
                        _txtBFNI_6.Text = "0.00"
                    Else
                        _txtBFNI_6.Text = FormatString(.BFNIEE, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFNIER = 0) Then
                        _txtBFNI_7.Text = "0.00"
                    Else
                        _txtBFNI_7.Text = FormatString(.BFNIER, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFNIEeRebate = 0) Then
                        _txtBFNI_8.Text = "0.00"
                    Else
                        _txtBFNI_8.Text = FormatString(.BFNIEeRebate, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFNIErRebate = 0) Then
                        _txtBFNI_9.Text = "0.00"
                    Else
                        _txtBFNI_9.Text = FormatString(.BFNIErRebate, mstr_CURRENCY_FORMAT)
                    End If

                    '' Set NIC Total
                    dblTemp = CDbl(_txtBFNI_6.Text) - CDbl(_txtBFNI_8.Text) + (CDbl(_txtBFNI_7.Text) - CDbl(_txtBFNI_9.Text))
                    ' Total = (box 6 - box 8) + (box 7 - box 9), so each rebate comes off its own
                    ' contribution. For example, 100.00, 120.00, 5.00 and 7.00 give (100 - 5) +
                    ' (120 - 7) = 208.00 in box 5.
                    _txtBFNI_5.Text = FormatString(dblTemp, mstr_CURRENCY_FORMAT)

                ' Same earnings boxes and fields as 1999-2000, with the total again in box 4. Box
                ' 7 now holds BFNIEeRebate and BFNIErRebate moves to box 8, so any code that reads
                ' box 7 has to know the year.
                Case "2001-2002", "2002-2003"
                    If (.BFNIGrs = 0) Then
                        _txtBFNI_0.Text = "0.00"
                    Else
                        _txtBFNI_0.Text = FormatString(.BFNIGrs, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFUP2LELEarn = 0) Then
                        _txtBFNI_1.Text = "0.00"
                    Else
                        _txtBFNI_1.Text = FormatString(.BFUP2LELEarn, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFLEL2ETEarn = 0) Then
                        _txtBFNI_2.Text = "0.00"
                    Else
                        _txtBFNI_2.Text = FormatString(.BFLEL2ETEarn, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFET2UELEarn = 0) Then
                        _txtBFNI_3.Text = "0.00"
                    Else
                        _txtBFNI_3.Text = FormatString(.BFET2UELEarn, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFNIEE = 0) Then
                        _txtBFNI_5.Text = "0.00"
                    Else
                        _txtBFNI_5.Text = FormatString(.BFNIEE, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFNIER = 0) Then
                        _txtBFNI_6.Text = "0.00"
                    Else
                        _txtBFNI_6.Text = FormatString(.BFNIER, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFNIEeRebate = 0) Then
                        _txtBFNI_7.Text = "0.00"
                    Else
                        _txtBFNI_7.Text = FormatString(.BFNIEeRebate, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFNIErRebate = 0) Then
                        _txtBFNI_8.Text = "0.00"
                    Else
                        _txtBFNI_8.Text = FormatString(.BFNIErRebate, mstr_CURRENCY_FORMAT)
                    End If

                    '' Set NIC Total
                    dblTemp = CDbl(_txtBFNI_5.Text) - CDbl(_txtBFNI_7.Text) + (CDbl(_txtBFNI_6.Text) - CDbl(_txtBFNI_8.Text))
                    ' The 2000-2001 formula moved down one box: (box 5 - box 7) + (box 6 - box 8)
                    ' into box 4. For instance, 80.00, 90.00, 2.00 and 3.00 give 78 + 87 = 165.00.
                    _txtBFNI_4.Text = FormatString(dblTemp, mstr_CURRENCY_FORMAT)

                ' Adds BFAboveUELEarn as a fourth earnings box. That pushes the total to box 5 and
                ' the contribution and rebate boxes to 6 to 9, the same positions 2000-2001 uses,
                ' though with different earnings fields.
                Case "2003-2004", "2004-2005", _
                    "2005-2006", "2006-2007", "2007-2008", "2008-2009"
                    If (.BFNIGrs = 0) Then
                        _txtBFNI_0.Text = "0.00"
                    Else
                        _txtBFNI_0.Text = FormatString(.BFNIGrs, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFUP2LELEarn = 0) Then
                        _txtBFNI_1.Text = "0.00"
                    Else
                        _txtBFNI_1.Text = FormatString(.BFUP2LELEarn, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFLEL2ETEarn = 0) Then
                        _txtBFNI_2.Text = "0.00"
                    Else
                        _txtBFNI_2.Text = FormatString(.BFLEL2ETEarn, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFET2UELEarn = 0) Then
                        _txtBFNI_3.Text = "0.00"
                    Else
                        _txtBFNI_3.Text = FormatString(.BFET2UELEarn, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFAboveUELEarn = 0) Then
                        _txtBFNI_4.Text = "0.00"
                    Else
                        _txtBFNI_4.Text = FormatString(.BFAboveUELEarn, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFNIEE = 0) Then
                        _txtBFNI_6.Text = "0.00"
                    Else
                        _txtBFNI_6.Text = FormatString(.BFNIEE, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFNIER = 0) Then
                        _txtBFNI_7.Text = "0.00"
                    Else
                        _txtBFNI_7.Text = FormatString(.BFNIER, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFNIEeRebate = 0) Then
                        _txtBFNI_8.Text = "0.00"
                    Else
                        _txtBFNI_8.Text = FormatString(.BFNIEeRebate, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFNIErRebate = 0) Then
                        _txtBFNI_9.Text = "0.00"
                    Else
                        _txtBFNI_9.Text = FormatString(.BFNIErRebate, mstr_CURRENCY_FORMAT)
                    End If

                    '' Set NIC Total
                    dblTemp = CDbl(_txtBFNI_6.Text) - CDbl(_txtBFNI_8.Text) + (CDbl(_txtBFNI_7.Text) - CDbl(_txtBFNI_9.Text))
                    ' Same box indices and formula as the 2000-2001 total, so both bands put their
                    ' total in box 5.
                    _txtBFNI_5.Text = FormatString(dblTemp, mstr_CURRENCY_FORMAT)

                ' The field above BFLEL2ETEarn is split into BFET2UAP and BFUAP2UEL, which adds a
                ' box. Earnings now fill boxes 1 to 5, the total moves to box 6, and contributions
                ' and rebates take boxes 7 to 10.
                Case "2009-2010", "2010-2011"
                    If (.BFNIGrs = 0) Then
                        _txtBFNI_0.Text = "0.00"
                    Else
                        _txtBFNI_0.Text = FormatString(.BFNIGrs, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFUP2LELEarn = 0) Then
                        _txtBFNI_1.Text = "0.00"
                    Else
                        _txtBFNI_1.Text = FormatString(.BFUP2LELEarn, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFLEL2ETEarn = 0) Then
                        _txtBFNI_2.Text = "0.00"
                    Else
                        _txtBFNI_2.Text = FormatString(.BFLEL2ETEarn, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFET2UAP = 0) Then
                        _txtBFNI_3.Text = "0.00"
                    Else
                        _txtBFNI_3.Text = FormatString(.BFET2UAP, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFUAP2UEL = 0) Then
                        _txtBFNI_4.Text = "0.00"
                    Else
                        _txtBFNI_4.Text = FormatString(.BFUAP2UEL, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFAboveUELEarn = 0) Then
                        _txtBFNI_5.Text = "0.00"
                    Else
                        _txtBFNI_5.Text = FormatString(.BFAboveUELEarn, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFNIEE = 0) Then
                        _txtBFNI_7.Text = "0.00"
                    Else
                        _txtBFNI_7.Text = FormatString(.BFNIEE, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFNIER = 0) Then
                        _txtBFNI_8.Text = "0.00"
                    Else
                        _txtBFNI_8.Text = FormatString(.BFNIER, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFNIEeRebate = 0) Then
                        _txtBFNI_9.Text = "0.00"
                    Else
                        _txtBFNI_9.Text = FormatString(.BFNIEeRebate, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFNIErRebate = 0) Then
                        _txtBFNI_10.Text = "0.00"
                    Else
                        _txtBFNI_10.Text = FormatString(.BFNIErRebate, mstr_CURRENCY_FORMAT)
                    End If

                    '' Set NIC Total
                    dblTemp = CDbl(_txtBFNI_7.Text) - CDbl(_txtBFNI_9.Text) + (CDbl(_txtBFNI_8.Text) - CDbl(_txtBFNI_10.Text))
                    ' Total = (box 7 - box 9) + (box 8 - box 10), written into box 6.
                    _txtBFNI_6.Text = FormatString(dblTemp, mstr_CURRENCY_FORMAT)

                    '' New year section added for 2011-12
                Case "2011-2012"
                    ' Boxes 2 to 4 take BFLELToSecTEarn, BFSecTToPriTEarn and BFPriTToUAPEarn,
                    ' giving six earnings boxes. The total sits in box 7 and contributions and
                    ' rebates in 8 to 11, while Case Else uses boxes 6 to 8 for its total and
                    ' contributions.
                    If (.BFNIGrs = 0) Then
                        _txtBFNI_0.Text = "0.00"
                    Else
                        _txtBFNI_0.Text = FormatString(.BFNIGrs, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFUP2LELEarn = 0) Then
                        _txtBFNI_1.Text = "0.00"
                    Else
                        _txtBFNI_1.Text = FormatString(.BFUP2LELEarn, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFLELToSecTEarn = 0) Then
                        _txtBFNI_2.Text = "0.00"
                    Else
                        _txtBFNI_2.Text = FormatString(.BFLELToSecTEarn, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFSecTToPriTEarn = 0) Then
                        _txtBFNI_3.Text = "0.00"
                    Else
                        _txtBFNI_3.Text = FormatString(.BFSecTToPriTEarn, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFPriTToUAPEarn = 0) Then
                        _txtBFNI_4.Text = "0.00"
                    Else
                        _txtBFNI_4.Text = FormatString(.BFPriTToUAPEarn, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFUAP2UEL = 0) Then
                        _txtBFNI_5.Text = "0.00"
                    Else
                        _txtBFNI_5.Text = FormatString(.BFUAP2UEL, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFAboveUELEarn = 0) Then
                        _txtBFNI_6.Text = "0.00"
                    Else
                        _txtBFNI_6.Text = FormatString(.BFAboveUELEarn, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFNIEE = 0) Then
                        _txtBFNI_8.Text = "0.00"
                    Else
                        _txtBFNI_8.Text = FormatString(.BFNIEE, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFNIER = 0) Then
                        _txtBFNI_9.Text = "0.00"
                    Else
                        _txtBFNI_9.Text = FormatString(.BFNIER, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFNIEeRebate = 0) Then
                        _txtBFNI_10.Text = "0.00"
                    Else
                        _txtBFNI_10.Text = FormatString(.BFNIEeRebate, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFNIErRebate = 0) Then
                        _txtBFNI_11.Text = "0.00"
                    Else
                        _txtBFNI_11.Text = FormatString(.BFNIErRebate, mstr_CURRENCY_FORMAT)
                    End If

                    '' Set NIC Total
                    dblTemp = CDbl(_txtBFNI_8.Text) - CDbl(_txtBFNI_10.Text) + (CDbl(_txtBFNI_9.Text) - CDbl(_txtBFNI_11.Text))
                    ' Total = (box 8 - box 10) + (box 9 - box 11), written into box 7.
                    _txtBFNI_7.Text = FormatString(dblTemp, mstr_CURRENCY_FORMAT)

                    '' ER Uplift - IR35 Project
                    '' New year section for 2013-14, 2014-15 and 2015-16
                Case "2012-2013", "2013-2014", "2014-2015", "2015-2016"
                    ' Same box layout as 2011-2012. Boxes 0, 1 and 5 to 11 are filled identically,
                    ' and only the fields behind boxes 2 to 4 depend on
                    ' gobjGlobalData.STGreaterThanPT.
                    If (.BFNIGrs = 0) Then
                        _txtBFNI_0.Text = "0.00"
                    Else
                        _txtBFNI_0.Text = FormatString(.BFNIGrs, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFUP2LELEarn = 0) Then
                        _txtBFNI_1.Text = "0.00"
                    Else
                        _txtBFNI_1.Text = FormatString(.BFUP2LELEarn, mstr_CURRENCY_FORMAT)
                    End If

                    ' When STGreaterThanPT is True, boxes 2 to 4 take BFLELToPriTEarn,
                    ' BFPriTToSecTEarn and BFSecTToUAPEarn. Otherwise they take the same three
                    ' fields as 2011-2012. Either way the same three boxes are written, so the
                    ' total below keeps its shape, and the flag is read again on each call.
                    If gobjGlobalData.STGreaterThanPT Then
                        If (.BFLELToPriTEarn = 0) Then
                            _txtBFNI_2.Text = "0.00"
                        Else
                            _txtBFNI_2.Text = FormatString(.BFLELToPriTEarn, mstr_CURRENCY_FORMAT)
                        End If
                        If (.BFPriTToSecTEarn = 0) Then
                            _txtBFNI_3.Text = "0.00"
                        Else
                            _txtBFNI_3.Text = FormatString(.BFPriTToSecTEarn, mstr_CURRENCY_FORMAT)
                        End If
                        If (.BFSecTToUAPEarn = 0) Then
                            _txtBFNI_4.Text = "0.00"
                        Else
                            _txtBFNI_4.Text = FormatString(.BFSecTToUAPEarn, mstr_CURRENCY_FORMAT)
                        End If
                    Else
                        If (.BFLELToSecTEarn = 0) Then
                            _txtBFNI_2.Text = "0.00"
                        Else
                            _txtBFNI_2.Text = FormatString(.BFLELToSecTEarn, mstr_CURRENCY_FORMAT)
                        End If
                        If (.BFSecTToPriTEarn = 0) Then
                            _txtBFNI_3.Text = "0.00"
                        Else
                            _txtBFNI_3.Text = FormatString(.BFSecTToPriTEarn, mstr_CURRENCY_FORMAT)
                        End If
                        If (.BFPriTToUAPEarn = 0) Then
                            _txtBFNI_4.Text = "0.00"
                        Else
                            _txtBFNI_4.Text = FormatString(.BFPriTToUAPEarn, mstr_CURRENCY_FORMAT)
                        End If
                    End If

                    If (.BFUAP2UEL = 0) Then
                        _txtBFNI_5.Text = "0.00"
                    Else
                        _txtBFNI_5.Text = FormatString(.BFUAP2UEL, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFAboveUELEarn = 0) Then
                        _txtBFNI_6.Text = "0.00"
                    Else
                        _txtBFNI_6.Text = FormatString(.BFAboveUELEarn, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFNIEE = 0) Then
                        _txtBFNI_8.Text = "0.00"
                    Else
                        _txtBFNI_8.Text = FormatString(.BFNIEE, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFNIER = 0) Then
                        _txtBFNI_9.Text = "0.00"
                    Else
                        _txtBFNI_9.Text = FormatString(.BFNIER, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFNIEeRebate = 0) Then
                        _txtBFNI_10.Text = "0.00"
                    Else
                        _txtBFNI_10.Text = FormatString(.BFNIEeRebate, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFNIErRebate = 0) Then
                        _txtBFNI_11.Text = "0.00"
                    Else
                        _txtBFNI_11.Text = FormatString(.BFNIErRebate, mstr_CURRENCY_FORMAT)
                    End If

                    '' Set NIC Total
                    dblTemp = CDbl(_txtBFNI_8.Text) - CDbl(_txtBFNI_10.Text) + (CDbl(_txtBFNI_9.Text) - CDbl(_txtBFNI_11.Text))
                    ' Same formula and boxes as 2011-2012: (box 8 - box 10) + (box 9 - box 11)
                    ' into box 7.
                    _txtBFNI_7.Text = FormatString(dblTemp, mstr_CURRENCY_FORMAT)

                ' Five earnings boxes use BFLELToPriTEarn, BFPriTToSecTEarn and BFSecT2UEL among
                ' others. The total goes in box 6, with BFNIEE and BFNIER in 7 and 8. No rebate
                ' boxes are written, so boxes 9 to 11 keep any text left from an earlier call.
                Case Else
                    If (.BFNIGrs = 0) Then
                        _txtBFNI_0.Text = "0.00"
                    Else
                        _txtBFNI_0.Text = FormatString(.BFNIGrs, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFUP2LELEarn = 0) Then
                        _txtBFNI_1.Text = "0.00"
                    Else
                        _txtBFNI_1.Text = FormatString(.BFUP2LELEarn, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFLELToPriTEarn = 0) Then
                        _txtBFNI_2.Text = "0.00"
                    Else
                        _txtBFNI_2.Text = FormatString(.BFLELToPriTEarn, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFPriTToSecTEarn = 0) Then
                        _txtBFNI_3.Text = "0.00"
                    Else
                        _txtBFNI_3.Text = FormatString(.BFPriTToSecTEarn, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFSecT2UEL = 0) Then
                        _txtBFNI_4.Text = "0.00"
                    Else
                        _txtBFNI_4.Text = FormatString(.BFSecT2UEL, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFAboveUELEarn = 0) Then
                        _txtBFNI_5.Text = "0.00"
                    Else
                        _txtBFNI_5.Text = FormatString(.BFAboveUELEarn, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFNIEE = 0) Then
                        _txtBFNI_7.Text = "0.00"
                    Else
                        _txtBFNI_7.Text = FormatString(.BFNIEE, mstr_CURRENCY_FORMAT)
                    End If

                    If (.BFNIER = 0) Then
                        _txtBFNI_8.Text = "0.00"
                    Else
                        _txtBFNI_8.Text = FormatString(.BFNIER, mstr_CURRENCY_FORMAT)
                    End If

                    '' Set NIC Total
                    dblTemp = CDbl(_txtBFNI_7.Text) + CDbl(_txtBFNI_8.Text)
                    ' With no rebates the total is box 7 + box 8. For example, 30.00 and 35.00
                    ' give 65.00 in box 6.
                    _txtBFNI_6.Text = FormatString(dblTemp, mstr_CURRENCY_FORMAT)
            End Select
        End With

        ' Reached only on success. When the handler raises an error again, this line is skipped
        ' and Populated stays False as set above.
        Populated = blnPopulated

        PopulateBFNI = True

        ' Keeps the success path from running on into the error handler below.
        Exit Function

PopulateBFNI_Err:
        With Err()
            ' An error whose Source equals "NORSAVEL" in any letter case is relabelled with this
            ' form and method. A Source already set to anything else is kept, so an error from
            ' deeper code still names where it began.
            If UCase(.Source) = "NORSAVEL" Then .Source = "frmBFNI.PopulateBFNI"
            ' Raises the error again with its original number and description, so the caller's
            ' handler receives the same error rather than a new one.
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

End Class
