' Fills the txtBFNI text box array on this form with brought-forward NI figures, picking one of
' ten Select Case branches by the exact tax-year text. The figures come from the Pay object of the
' open frmMain and from the first record in its PayNIs collection. In the 2003-2004 branch and
' every branch after it, each NI figure is also summed field by field with the form's
' AdditionalPayNI record when that is set. Each figure goes through the same step: an exact zero
' becomes the literal "0.00", and anything else passes through FormatString with
' mstr_CURRENCY_FORMAT before landing in its box. AdditionalPayNI and
' gobjGlobalData.STGreaterThanPT are only read here, so they must already hold their intended
' values when the method is called.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmMoreInfo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the txtBFNI boxes with brought-forward NI figures for vstrTaxYear. Each tax-year
    ''' branch has its own box layout, so the same index holds a different figure from year to year.
    ''' Box 3, for instance, is an earnings band in 2000-2001 and 2003-2009 but the contribution
    ''' total in 1999-2000 and 2001-2003. Returns True when every assignment completes. Any error is
    ''' re-raised to the caller rather than turned into a False result.
    ''' </summary>
    Private Function PopulateBFNI(ByVal vstrTaxYear As String) As Boolean
        'To populate the current year balances figures NI related
        On Error GoTo PopulateBFNI_Error

        ' frmMain must be open. The lookup is by form name, and when no open form has that name
        ' myForm is Nothing. The first member access then raises an error, which goes to
        ' PopulateBFNI_Error.
        Dim myForm As frmMain = CType(Application.OpenForms.Item("frmMain"), frmMain)
        ' Inside this With, a leading dot means Pay. The exception is the nested With blocks on
        ' PayNIs.Item(1), where a leading dot means the NI record until their End With. Moving a
        ' line across an End With therefore changes which object its field is read from.
        With myForm.Pay
            ' Only the one matching branch runs, and it writes only the boxes in its own layout.
            ' Boxes it does not name keep whatever text they held before the call. A box filled by
            ' an earlier call for a year with more boxes therefore keeps that earlier figure.
            Select Case vstrTaxYear
                ' Layout for these years: box 0 is earnings from Pay, boxes 1 to 5 come from the
                ' first NI record, 6 to 8 are SSP, SMP and SMPReclaim from Pay, and 9 is NIHolAmt
                ' from the first NI record. AdditionalPayNI is not used for these years.
                Case "1996-1997", "1997-1998", "1998-1999"

                    ' A zero value is always written as the literal "0.00" and never passed
                    ' through FormatString. Every figure below follows the same pattern, so a
                    ' change to how zero is shown has to be made in each branch.
                    If .BFNIEarnings = 0 Then
                        ' The zero test is exact equality. A small non-zero remainder such as
                        ' 0.001 still takes the FormatString path and shows whatever
                        ' mstr_CURRENCY_FORMAT makes of it. Only an exact 0 gets the literal text.
                        txtBFNI(0).Text = "0.00"
                    Else
                        ' The value is turned into text with CStr before FormatString sees it, so
                        ' it passes through a string in the current culture first.
                        txtBFNI(0).Text = CStr(FormatString(CStr(.BFNIEarnings), mstr_CURRENCY_FORMAT))
                    End If

                    'Current Year
                    If myForm.PayNIs.Count > 0 Then
                        ' Only Item(1) is ever read, so any further records in PayNIs play no part
                        ' in what is shown. The Count check keeps Item(1) from being reached on an
                        ' empty collection. In that case boxes 1 to 5 are not written at all and
                        ' keep their earlier text rather than showing "0.00".
                        With myForm.PayNIs.Item(1)
                            ' Inside this With, .BFNITotal is the record's total as stored. No
                            ' total is worked out in this branch, so box 1 does not depend on
                            ' boxes 2 and 3 being filled first, unlike the 1999-2000 to 2002-2003
                            ' branches.
                            If .BFNITotal = 0 Then
                                txtBFNI(1).Text = "0.00"
                            Else
                                txtBFNI(1).Text = CStr(FormatString(CStr(.BFNITotal), mstr_CURRENCY_FORMAT))
                            End If

                            ' BFNIEE and BFNIER go into boxes 2 and 3 as stored. No rebate field
                            ' is read anywhere in this branch, so nothing is netted off either
                            ' figure.
                            If .BFNIEE = 0 Then
                                txtBFNI(2).Text = "0.00"
                            Else
                                txtBFNI(2).Text = CStr(FormatString(CStr(.BFNIEE), mstr_CURRENCY_FORMAT))
                            End If

                            If .BFNIER = 0 Then
                                txtBFNI(3).Text = "0.00"
                            Else
                                txtBFNI(3).Text = CStr(FormatString(CStr(.BFNIER), mstr_CURRENCY_FORMAT))
                            End If

                            ' BFCOutEarn and BFCOutContributions are read in this branch only. In
                            ' every other year, boxes 4 and 5 carry different figures.
                            If .BFCOutEarn = 0 Then
                                txtBFNI(4).Text = "0.00"
                            Else
                                txtBFNI(4).Text = CStr(FormatString(CStr(.BFCOutEarn), mstr_CURRENCY_FORMAT))
                            End If

                            If .BFCOutContributions = 0 Then
                                txtBFNI(5).Text = "0.00"
                            Else
                                txtBFNI(5).Text = CStr(FormatString(CStr(.BFCOutContributions), mstr_CURRENCY_FORMAT))
                            End If
                        End With
                    End If

                    ' Statutory pay is read from Pay, so boxes 6 to 8 are filled even when PayNIs
                    ' has no record.
                    If .SSP = 0 Then
                        ' The dot refers to Pay again here because the record's With has ended.
                        ' SSP and SMP are read from Pay in every branch up to 2002-2003.
                        ' SMPReclaim is read only in this branch and in 1999-2000.
                        txtBFNI(6).Text = "0.00"
                    Else
                        txtBFNI(6).Text = CStr(FormatString(CStr(.SSP), mstr_CURRENCY_FORMAT))
                    End If

                    If .SMP = 0 Then
                        txtBFNI(7).Text = "0.00"
                    Else
                        txtBFNI(7).Text = CStr(FormatString(CStr(.SMP), mstr_CURRENCY_FORMAT))
                    End If

                    If .SMPReclaim = 0 Then
                        ' Box 8 is the only place SMPReclaim appears in these years. In 1999-2000
                        ' it moves to box 9, and no later branch fills a box from it.
                        txtBFNI(8).Text = "0.00"
                    Else
                        txtBFNI(8).Text = CStr(FormatString(CStr(.SMPReclaim), mstr_CURRENCY_FORMAT))
                    End If

                    ' NIHolAmt has its own Count check, separate from the block above, because
                    ' boxes 6 to 8 in between do not depend on an NI record.
                    If myForm.PayNIs.Count > 0 Then
                        ' This fetches the same first record again, not a different one. Box 9 and
                        ' boxes 1 to 5 therefore always come from one record.
                        With myForm.PayNIs.Item(1)
                            If .NIHolAmt = 0 Then
                                ' Box 9 is the last box this branch writes. Boxes 10 and above are
                                ' left as they were.
                                txtBFNI(9).Text = "0.00"
                            Else
                                txtBFNI(9).Text = CStr(FormatString(CStr(.NIHolAmt), mstr_CURRENCY_FORMAT))
                            End If
                        End With
                    End If

                ' Layout for 1999-2000: boxes 0 to 2 are earnings bands, 3 is the contribution
                ' total, 4 is employee NI, 5 employer NI, 6 employer rebate, 7 to 9 are SSP, SMP
                ' and SMPReclaim from Pay, and 10 is NIHolAmt. No employee rebate is shown or
                ' deducted in this year.
                Case "1999-2000"
                    ' With an empty PayNIs, boxes 0 to 6 and the total in box 3 are all left
                    ' unwritten. Boxes 7 to 9 from Pay are still filled, and box 10 is skipped by
                    ' its own Count check further down.
                    If myForm.PayNIs.Count > 0 Then
                        With myForm.PayNIs.Item(1)
                            ' This year has three earnings bands, BFUP2LELEarn, BFLEL2ETEarn and
                            ' BFET2UELEarn, in boxes 0 to 2, with no box for earnings above UEL.
                            If .BFUP2LELEarn = 0 Then
                                txtBFNI(0).Text = "0.00"
                            Else
                                txtBFNI(0).Text = CStr(FormatString(CStr(.BFUP2LELEarn), mstr_CURRENCY_FORMAT))
                            End If

                            If .BFLEL2ETEarn = 0 Then
                                txtBFNI(1).Text = "0.00"
                            Else
                                txtBFNI(1).Text = CStr(FormatString(CStr(.BFLEL2ETEarn), mstr_CURRENCY_FORMAT))
                            End If

                            If .BFET2UELEarn = 0 Then
                                txtBFNI(2).Text = "0.00"
                            Else
                                txtBFNI(2).Text = CStr(FormatString(CStr(.BFET2UELEarn), mstr_CURRENCY_FORMAT))
                            End If

                            ' Box 3 is passed over at this point. Boxes 4, 5 and 6 are filled
                            ' first, and box 3 gets the total only after the With has closed,
                            ' because the total is read from their text.
                            If .BFNIEE = 0 Then
                                txtBFNI(4).Text = "0.00"
                            Else
                                txtBFNI(4).Text = CStr(FormatString(CStr(.BFNIEE), mstr_CURRENCY_FORMAT))
                            End If

                            If .BFNIER = 0 Then
                                txtBFNI(5).Text = "0.00"
                            Else
                                txtBFNI(5).Text = CStr(FormatString(CStr(.BFNIER), mstr_CURRENCY_FORMAT))
                            End If

                            ' Only BFNIErRebate is read in this year. BFNIEeRebate is never read
                            ' here, so no box shows an employee rebate and the total below deducts
                            ' none.
                            If .BFNIErRebate = 0 Then
                                txtBFNI(6).Text = "0.00"
                            Else
                                txtBFNI(6).Text = CStr(FormatString(CStr(.BFNIErRebate), mstr_CURRENCY_FORMAT))
                            End If
                        End With

                        ' The total is parsed back from the text of boxes 4, 5 and 6. Those three
                        ' must therefore be filled before this line, and the total uses the
                        ' figures as displayed rather than the raw properties. Only the employer
                        ' rebate is deducted in this year. For example, employee 100.00 plus
                        ' employer 120.00 less employer rebate 20.00 gives 200.00.
                        Dim curDummy As Double
                        ' CDbl reads each box in the current culture, so the text FormatString
                        ' produced must be something CDbl can parse back. If it cannot, the
                        ' conversion raises and control goes to PopulateBFNI_Error with this
                        ' branch only partly filled. Any rounding the format applied to boxes 4 to
                        ' 6 is carried into this sum.
                        curDummy = CDbl(txtBFNI(4).Text) + (CDbl(txtBFNI(5).Text) - CDbl(txtBFNI(6).Text))
                        ' The sum is turned back into text and formatted a second time, so box 3
                        ' takes the same FormatString path as its parts. A zero total here is
                        ' formatted rather than written as the literal "0.00".
                        txtBFNI(3).Text = CStr(FormatString(CStr(curDummy), mstr_CURRENCY_FORMAT))
                    End If

                    ' Boxes 7 to 9 are filled from Pay regardless of PayNIs. Each sits one box
                    ' later than in 1996-1999 because box 3 now holds the total.
                    If .SSP = 0 Then
                        txtBFNI(7).Text = "0.00"
                    Else
                        txtBFNI(7).Text = CStr(FormatString(CStr(.SSP), mstr_CURRENCY_FORMAT))
                    End If

                    If .SMP = 0 Then
                        txtBFNI(8).Text = "0.00"
                    Else
                        txtBFNI(8).Text = CStr(FormatString(CStr(.SMP), mstr_CURRENCY_FORMAT))
                    End If

                    If .SMPReclaim = 0 Then
                        txtBFNI(9).Text = "0.00"
                    Else
                        txtBFNI(9).Text = CStr(FormatString(CStr(.SMPReclaim), mstr_CURRENCY_FORMAT))
                    End If

                    If myForm.PayNIs.Count > 0 Then
                        With myForm.PayNIs.Item(1)
                            If .NIHolAmt = 0 Then
                                ' NIHolAmt goes into box 10 here, against box 9 in 1996-1999. No
                                ' later branch reads NIHolAmt.
                                txtBFNI(10).Text = "0.00"
                            Else
                                txtBFNI(10).Text = CStr(FormatString(CStr(.NIHolAmt), mstr_CURRENCY_FORMAT))
                            End If
                        End With
                    End If

                ' Layout for 2000-2001: boxes 0 to 3 are earnings bands, 4 is the total, 5
                ' employee NI, 6 employer NI, 7 employee rebate, 8 employer rebate, 9 SSP and 10
                ' SMP. No reclaim or NIHolAmt box is filled for this year.
                Case "2000-2001"
                    ' With an empty PayNIs, boxes 0 to 8 stay unwritten, the total in box 4
                    ' included. SSP and SMP still go into boxes 9 and 10.
                    If myForm.PayNIs.Count > 0 Then
                        With myForm.PayNIs.Item(1)
                            '*   - NI Tables
                            If .BFUP2LELEarn = 0 Then
                                txtBFNI(0).Text = "0.00"
                            Else
                                txtBFNI(0).Text = CStr(FormatString(CStr(.BFUP2LELEarn), mstr_CURRENCY_FORMAT))
                            End If

                            ' This branch reads BFLEL2EeTEarn and BFEeT2ErTEarn. They are spelled
                            ' differently from BFLEL2ETEarn and BFET2UELEarn, used in 1999-2000
                            ' and 2001-2003, so a field rename has to be checked against each
                            ' branch's own spelling.
                            If .BFLEL2EeTEarn = 0 Then
                                txtBFNI(1).Text = "0.00"
                            Else
                                txtBFNI(1).Text = CStr(FormatString(CStr(.BFLEL2EeTEarn), mstr_CURRENCY_FORMAT))
                            End If

                            If .BFEeT2ErTEarn = 0 Then
                                txtBFNI(2).Text = "0.00"
                            Else
                                txtBFNI(2).Text = CStr(FormatString(CStr(.BFEeT2ErTEarn), mstr_CURRENCY_FORMAT))
                            End If

                            ' Box 3 takes BFErT2UELEarn, the fourth band this year. That extra
                            ' band is why every later figure sits one box further on than in
                            ' 1999-2000 and 2001-2003.
                            If .BFErT2UELEarn = 0 Then
                                txtBFNI(3).Text = "0.00"
                            Else
                                txtBFNI(3).Text = CStr(FormatString(CStr(.BFErT2UELEarn), mstr_CURRENCY_FORMAT))
                            End If

                            ' Boxes 5 to 8 are filled before the total because the total is parsed
                            ' from their text. Box 4 is skipped here and written last.
                            If .BFNIEE = 0 Then
                                txtBFNI(5).Text = "0.00"
                            Else
                                txtBFNI(5).Text = CStr(FormatString(CStr(.BFNIEE), mstr_CURRENCY_FORMAT))
                            End If

                            If .BFNIER = 0 Then
                                txtBFNI(6).Text = "0.00"
                            Else
                                txtBFNI(6).Text = CStr(FormatString(CStr(.BFNIER), mstr_CURRENCY_FORMAT))
                            End If

                            ' Both rebates are read in this year, the employee rebate into box 7
                            ' and the employer rebate into box 8, and both come off the total
                            ' below.
                            If .BFNIEeRebate = 0 Then
                                txtBFNI(7).Text = "0.00"
                            Else
                                txtBFNI(7).Text = CStr(FormatString(CStr(.BFNIEeRebate), mstr_CURRENCY_FORMAT))
                            End If

                            If .BFNIErRebate = 0 Then
                                txtBFNI(8).Text = "0.00"
                            Else
                                txtBFNI(8).Text = CStr(FormatString(CStr(.BFNIErRebate), mstr_CURRENCY_FORMAT))
                            End If

                            ' As in 1999-2000, the total is read back from the text of boxes 5 to
                            ' 8, so those four must be filled first. Here both rebates come off.
                            ' For example, 100.00 - 5.00 + (120.00 - 20.00) = 195.00.
                            Dim curDummy As Double
                            ' Here the total is worked inside the record's With, while 1999-2000
                            ' and 2001-2003 work it after End With. Both read only box text, so
                            ' where it sits does not change the result. For example, employee
                            ' 80.00, employee rebate 0.00, employer 90.00 and employer rebate
                            ' 10.00 give 80 - 0 + (90 - 10) = 160.00.
                            curDummy = CDbl(txtBFNI(5).Text) - CDbl(txtBFNI(7).Text) + _
                                        (CDbl(txtBFNI(6).Text) - CDbl(txtBFNI(8).Text))
                            ' Box 4 receives the total as formatted text, and a zero total goes
                            ' through FormatString here like any other value.
                            txtBFNI(4).Text = CStr(FormatString(CStr(curDummy), mstr_CURRENCY_FORMAT))
                        End With
                    End If

                    ' Only SSP and SMP are shown in this year, in boxes 9 and 10. SMPReclaim is
                    ' not read, and boxes 11 and 12 are not written.
                    If .SSP = 0 Then
                        txtBFNI(9).Text = "0.00"
                    Else
                        txtBFNI(9).Text = CStr(FormatString(CStr(.SSP), mstr_CURRENCY_FORMAT))
                    End If

                    If .SMP = 0 Then
                        txtBFNI(10).Text = "0.00"
                    Else
                        txtBFNI(10).Text = CStr(FormatString(CStr(.SMP), mstr_CURRENCY_FORMAT))
                    End If


                ' Layout for these years: boxes 0 to 2 are earnings bands, 3 is the total, 4
                ' employee NI, 5 employer NI, 6 employee rebate, 7 employer rebate, 8 SSP and 9
                ' SMP.
                Case "2001-2002", "2002-2003"

                    'Current Year
                    If myForm.PayNIs.Count > 0 Then
                        ' With an empty PayNIs, boxes 0 to 7 stay unwritten, the total in box 3
                        ' included. Boxes 8 and 9 from Pay are still filled.
                        With myForm.PayNIs.Item(1)
                            '*   - NI Tables
                            If .BFUP2LELEarn = 0 Then
                                txtBFNI(0).Text = "0.00"
                            Else
                                txtBFNI(0).Text = CStr(FormatString(CStr(.BFUP2LELEarn), mstr_CURRENCY_FORMAT))
                            End If

                            ' These years go back to BFLEL2ETEarn and BFET2UELEarn, three bands as
                            ' in 1999-2000, so the total returns to box 3.
                            If .BFLEL2ETEarn = 0 Then
                                txtBFNI(1).Text = "0.00"
                            Else
                                txtBFNI(1).Text = CStr(FormatString(CStr(.BFLEL2ETEarn), mstr_CURRENCY_FORMAT))
                            End If

                            If .BFET2UELEarn = 0 Then
                                txtBFNI(2).Text = "0.00"
                            Else
                                txtBFNI(2).Text = CStr(FormatString(CStr(.BFET2UELEarn), mstr_CURRENCY_FORMAT))
                            End If

                            If .BFNIEE = 0 Then
                                txtBFNI(4).Text = "0.00"
                            Else
                                txtBFNI(4).Text = CStr(FormatString(CStr(.BFNIEE), mstr_CURRENCY_FORMAT))
                            End If

                            If .BFNIER = 0 Then
                                txtBFNI(5).Text = "0.00"
                            Else
                                txtBFNI(5).Text = CStr(FormatString(CStr(.BFNIER), mstr_CURRENCY_FORMAT))
                            End If

                            ' Unlike 1999-2000, the employee rebate is read here as well, into box
                            ' 6, and it is deducted in the total below.
                            If .BFNIEeRebate = 0 Then
                                txtBFNI(6).Text = "0.00"
                            Else
                                txtBFNI(6).Text = CStr(FormatString(CStr(.BFNIEeRebate), mstr_CURRENCY_FORMAT))
                            End If

                            If .BFNIErRebate = 0 Then
                                txtBFNI(7).Text = "0.00"
                            Else
                                txtBFNI(7).Text = CStr(FormatString(CStr(.BFNIErRebate), mstr_CURRENCY_FORMAT))
                            End If
                        End With

                        ' Same arithmetic as 2000-2001, but read from boxes 4 to 7, which must
                        ' already hold their figures. For example, 100.00 - 5.00 + (120.00 -
                        ' 20.00) = 195.00 is written to box 3.
                        Dim curDummy As Double
                        ' A further example: employee 50.00, employee rebate 0.00, employer 60.00
                        ' and employer rebate 6.00 give 50 - 0 + (60 - 6) = 104.00. Box 6 holding
                        ' the literal "0.00" parses back as zero.
                        curDummy = CDbl(txtBFNI(4).Text) - CDbl(txtBFNI(6).Text) + _
                                    (CDbl(txtBFNI(5).Text) - CDbl(txtBFNI(7).Text))
                        txtBFNI(3).Text = CStr(FormatString(CStr(curDummy), mstr_CURRENCY_FORMAT))
                    End If

                    ' Boxes 8 and 9 are the last this branch writes. Boxes 10 to 12 keep their
                    ' earlier text.
                    If .SSP = 0 Then
                        txtBFNI(8).Text = "0.00"
                    Else
                        txtBFNI(8).Text = CStr(FormatString(CStr(.SSP), mstr_CURRENCY_FORMAT))
                    End If

                    If .SMP = 0 Then
                        txtBFNI(9).Text = "0.00"
                    Else
                        txtBFNI(9).Text = CStr(FormatString(CStr(.SMP), mstr_CURRENCY_FORMAT))
                    End If

                ' From 2003-2004 on, contributions are shown net of their rebates. When
                ' AdditionalPayNI is set, each figure is the sum of the first NI record and that
                ' record, field by field. Layout: boxes 0 to 3 are earnings bands, 4 the total, 5
                ' employee net, 6 employer net, and 7 to 10 are BFSSP, BFSMP, BFSPP and BFSAP from
                ' Pay.
                Case "2003-2004", "2004-2005", "2005-2006", "2006-2007", "2007-2008", "2008-2009"
                    'Current Year
                    If myForm.PayNIs.Count > 0 Then
                        ' With an empty PayNIs, boxes 0 to 6 stay unwritten, the total in box 4
                        ' included. Boxes 7 to 10 from Pay are still filled.
                        With myForm.PayNIs.Item(1)
                            '*   - NI Tables
                            If AdditionalPayNI Is Nothing Then
                                If .BFUP2LELEarn = 0 Then
                                    txtBFNI(0).Text = "0.00"
                                Else
                                    txtBFNI(0).Text = CStr(FormatString(CStr(.BFUP2LELEarn), mstr_CURRENCY_FORMAT))
                                End If
                            Else
                                ' The zero test is on the combined amount. Amounts in the two
                                ' records that add up to zero therefore display as "0.00".
                                If (.BFUP2LELEarn + AdditionalPayNI.BFUP2LELEarn) = 0 Then
                                    txtBFNI(0).Text = "0.00"
                                Else
                                    ' For example, 1000 in the first record and 250 in
                                    ' AdditionalPayNI give 1250, which FormatString then lays out.
                                    txtBFNI(0).Text = CStr(FormatString(CStr(.BFUP2LELEarn + AdditionalPayNI.BFUP2LELEarn), mstr_CURRENCY_FORMAT))
                                End If
                            End If

                            If AdditionalPayNI Is Nothing Then
                                If .BFLEL2ETEarn = 0 Then
                                    txtBFNI(1).Text = "0.00"
                                Else
                                    txtBFNI(1).Text = CStr(FormatString(CStr(.BFLEL2ETEarn), mstr_CURRENCY_FORMAT))
                                End If
                            Else
                                If (.BFLEL2ETEarn + AdditionalPayNI.BFLEL2ETEarn) = 0 Then
                                    txtBFNI(1).Text = "0.00"
                                Else
                                    txtBFNI(1).Text = CStr(FormatString(CStr(.BFLEL2ETEarn + AdditionalPayNI.BFLEL2ETEarn), mstr_CURRENCY_FORMAT))
                                End If
                            End If

                            If AdditionalPayNI Is Nothing Then
                                If .BFET2UELEarn = 0 Then
                                    txtBFNI(2).Text = "0.00"
                                Else
                                    txtBFNI(2).Text = CStr(FormatString(CStr(.BFET2UELEarn), mstr_CURRENCY_FORMAT))
                                End If
                            Else
                                If (.BFET2UELEarn + AdditionalPayNI.BFET2UELEarn) = 0 Then
                                    txtBFNI(2).Text = "0.00"
                                Else
                                    txtBFNI(2).Text = CStr(FormatString(CStr(.BFET2UELEarn + AdditionalPayNI.BFET2UELEarn), mstr_CURRENCY_FORMAT))
                                End If
                            End If

                            ' BFAboveUELEarn first appears in this year, in box 3. That pushes the
                            ' total to box 4 and the two net figures to boxes 5 and 6.
                            If AdditionalPayNI Is Nothing Then
                                If .BFAboveUELEarn = 0 Then
                                    txtBFNI(3).Text = "0.00"
                                Else
                                    txtBFNI(3).Text = CStr(FormatString(CStr(.BFAboveUELEarn), mstr_CURRENCY_FORMAT))
                                End If
                            Else
                                If (.BFAboveUELEarn + AdditionalPayNI.BFAboveUELEarn) = 0 Then
                                    txtBFNI(3).Text = "0.00"
                                Else
                                    txtBFNI(3).Text = CStr(FormatString(CStr(.BFAboveUELEarn + AdditionalPayNI.BFAboveUELEarn), mstr_CURRENCY_FORMAT))
                                End If
                            End If

                            If AdditionalPayNI Is Nothing Then
                                ' Employee NI is shown after its rebate. For example, BFNIEE
                                ' 100.00 with BFNIEeRebate 5.00 shows 95.00.
                                If (.BFNIEE - .BFNIEeRebate) = 0 Then
                                    txtBFNI(5).Text = "0.00"
                                Else
                                    txtBFNI(5).Text = CStr(FormatString(CStr(.BFNIEE - .BFNIEeRebate), mstr_CURRENCY_FORMAT))
                                End If
                            Else
                                ' With an additional record, BFNIEE 100 and 10 with BFNIEeRebate 5
                                ' and 1 give 100 + 10 - 5 - 1 = 104. Both records' rebates come
                                ' off the combined contributions before the zero test.
                                If (.BFNIEE + AdditionalPayNI.BFNIEE - .BFNIEeRebate - AdditionalPayNI.BFNIEeRebate) = 0 Then
                                    txtBFNI(5).Text = "0.00"
                                Else
                                    txtBFNI(5).Text = CStr(FormatString(CStr(.BFNIEE + AdditionalPayNI.BFNIEE - .BFNIEeRebate - AdditionalPayNI.BFNIEeRebate), mstr_CURRENCY_FORMAT))
                                End If
                            End If

                            If AdditionalPayNI Is Nothing Then
                                ' Employer NI is netted the same way. BFNIER 120 with BFNIErRebate
                                ' 20 shows 100.00, and a contribution exactly equal to its rebate
                                ' shows "0.00".
                                If (.BFNIER - .BFNIErRebate) = 0 Then
                                    txtBFNI(6).Text = "0.00"
                                Else
                                    txtBFNI(6).Text = CStr(FormatString(CStr(.BFNIER - .BFNIErRebate), mstr_CURRENCY_FORMAT))
                                End If
                            Else
                                ' With an additional record, BFNIER 120 and 12 with BFNIErRebate
                                ' 20 and 2 give 120 + 12 - 20 - 2 = 110.
                                If (.BFNIER + AdditionalPayNI.BFNIER - .BFNIErRebate - AdditionalPayNI.BFNIErRebate) = 0 Then
                                    txtBFNI(6).Text = "0.00"
                                Else
                                    txtBFNI(6).Text = CStr(FormatString(CStr(.BFNIER + AdditionalPayNI.BFNIER - .BFNIErRebate - AdditionalPayNI.BFNIErRebate), mstr_CURRENCY_FORMAT))
                                End If
                            End If

                            ' From this year on, the total is worked from the record properties,
                            ' not from box text. Its position relative to the net boxes therefore
                            ' does not matter. Unlike every other figure, a zero total is passed
                            ' through FormatString instead of being written as the literal "0.00".
                            ' For example, (100.00 - 5.00) + (120.00 - 20.00) = 195.00.
                            If AdditionalPayNI Is Nothing Then
                                Dim curDummy As Double
                                ' The result equals the unformatted values behind boxes 5 and 6
                                ' added together. Box 4 therefore agrees with the two net boxes
                                ' before any rounding the format applies.
                                curDummy = .BFNIEE - .BFNIEeRebate + (.BFNIER - .BFNIErRebate)
                                txtBFNI(4).Text = CStr(FormatString(CStr(curDummy), mstr_CURRENCY_FORMAT))

                            Else
                                ' Each record's contributions and rebates are added field by field
                                ' before netting. For example, first record EE 100, EeRebate 5, ER
                                ' 120, ErRebate 20, plus additional EE 10, EeRebate 1, ER 12,
                                ' ErRebate 2: (100 + 10 - 5 - 1) + (120 + 12 - 20 - 2) = 104 + 110
                                ' = 214.
                                Dim curDummy As Double
                                curDummy = (.BFNIEE + AdditionalPayNI.BFNIEE - .BFNIEeRebate - AdditionalPayNI.BFNIEeRebate) + (.BFNIER + AdditionalPayNI.BFNIER - .BFNIErRebate - AdditionalPayNI.BFNIErRebate)
                                txtBFNI(4).Text = CStr(FormatString(CStr(curDummy), mstr_CURRENCY_FORMAT))
                            End If
                        End With
                    End If

                    ' These come from the BF fields of Pay, not SSP and SMP as in earlier years.
                    ' They are filled whether or not PayNIs has a record.
                    If .BFSSP = 0 Then
                        txtBFNI(7).Text = "0.00"
                    Else
                        txtBFNI(7).Text = CStr(FormatString(CStr(.BFSSP), mstr_CURRENCY_FORMAT))
                    End If

                    If .BFSMP = 0 Then
                        txtBFNI(8).Text = "0.00"
                    Else
                        txtBFNI(8).Text = CStr(FormatString(CStr(.BFSMP), mstr_CURRENCY_FORMAT))
                    End If

                    If .BFSPP = 0 Then
                        txtBFNI(9).Text = "0.00"
                    Else
                        txtBFNI(9).Text = CStr(FormatString(CStr(.BFSPP), mstr_CURRENCY_FORMAT))
                    End If

                    If .BFSAP = 0 Then
                        txtBFNI(10).Text = "0.00"
                    Else
                        txtBFNI(10).Text = CStr(FormatString(CStr(.BFSAP), mstr_CURRENCY_FORMAT))
                    End If

                ' 2009-2011 adds a band at UAP, which moves every later figure one box along.
                ' Layout: 0 UP2LEL, 1 LEL2ET, 2 ET2UAP, 3 UAP2UEL, 4 above UEL, 5 total, 6
                ' employee net, 7 employer net, then 8 to 11 for BFSSP, BFSMP, BFSPP and BFSAP.
                Case "2009-2010", "2010-2011"
                    'Current Year
                    If myForm.PayNIs.Count > 0 Then
                        ' With an empty PayNIs, boxes 0 to 7 stay unwritten, the total in box 5
                        ' included. Boxes 8 to 11 from Pay are still filled.
                        With myForm.PayNIs.Item(1)
                            '*   - NI Tables
                            If AdditionalPayNI Is Nothing Then

                                If .BFUP2LELEarn = 0 Then
                                    txtBFNI(0).Text = "0.00"
                                Else
                                    txtBFNI(0).Text = CStr(FormatString(CStr(.BFUP2LELEarn), mstr_CURRENCY_FORMAT))
                                End If
                            Else
                                If (.BFUP2LELEarn + AdditionalPayNI.BFUP2LELEarn) = 0 Then
                                    txtBFNI(0).Text = "0.00"
                                Else
                                    txtBFNI(0).Text = CStr(FormatString(CStr(.BFUP2LELEarn + AdditionalPayNI.BFUP2LELEarn), mstr_CURRENCY_FORMAT))
                                End If
                            End If

                            If AdditionalPayNI Is Nothing Then
                                If .BFLEL2ETEarn = 0 Then
                                    txtBFNI(1).Text = "0.00"
                                Else
                                    txtBFNI(1).Text = CStr(FormatString(CStr(.BFLEL2ETEarn), mstr_CURRENCY_FORMAT))
                                End If
                            Else
                                If (.BFLEL2ETEarn + AdditionalPayNI.BFLEL2ETEarn) = 0 Then
                                    txtBFNI(1).Text = "0.00"
                                Else
                                    txtBFNI(1).Text = CStr(FormatString(CStr(.BFLEL2ETEarn + AdditionalPayNI.BFLEL2ETEarn), mstr_CURRENCY_FORMAT))
                                End If
                            End If

                            If AdditionalPayNI Is Nothing Then
                                ' BFET2UAP and BFUAP2UEL take boxes 2 and 3, where 2003-2009 read
                                ' the single field BFET2UELEarn into box 2. Their names carry no
                                ' Earn suffix, so they have to be matched exactly as spelled.
                                If .BFET2UAP = 0 Then
                                    txtBFNI(2).Text = "0.00"
                                Else
                                    txtBFNI(2).Text = CStr(FormatString(CStr(.BFET2UAP), mstr_CURRENCY_FORMAT))
                                End If
                            Else
                                If (.BFET2UAP + AdditionalPayNI.BFET2UAP) = 0 Then
                                    txtBFNI(2).Text = "0.00"
                                Else
                                    txtBFNI(2).Text = CStr(FormatString(CStr(.BFET2UAP + AdditionalPayNI.BFET2UAP), mstr_CURRENCY_FORMAT))
                                End If
                            End If

                            If AdditionalPayNI Is Nothing Then
                                If .BFUAP2UEL = 0 Then
                                    txtBFNI(3).Text = "0.00"
                                Else
                                    txtBFNI(3).Text = CStr(FormatString(CStr(.BFUAP2UEL), mstr_CURRENCY_FORMAT))
                                End If
                            Else
                                If (.BFUAP2UEL + AdditionalPayNI.BFUAP2UEL) = 0 Then
                                    txtBFNI(3).Text = "0.00"
                                Else
                                    txtBFNI(3).Text = CStr(FormatString(CStr(.BFUAP2UEL + AdditionalPayNI.BFUAP2UEL), mstr_CURRENCY_FORMAT))
                                End If
                            End If

                            ' BFAboveUELEarn moves from box 3 in 2003-2009 to box 4 here.
                            If AdditionalPayNI Is Nothing Then
                                If .BFAboveUELEarn = 0 Then
                                    txtBFNI(4).Text = "0.00"
                                Else
                                    txtBFNI(4).Text = CStr(FormatString(CStr(.BFAboveUELEarn), mstr_CURRENCY_FORMAT))
                                End If
                            Else
                                If (.BFAboveUELEarn + AdditionalPayNI.BFAboveUELEarn) = 0 Then
                                    txtBFNI(4).Text = "0.00"
                                Else
                                    txtBFNI(4).Text = CStr(FormatString(CStr(.BFAboveUELEarn + AdditionalPayNI.BFAboveUELEarn), mstr_CURRENCY_FORMAT))
                                End If
                            End If

                            ' The employee net figure is in box 6 and the employer net in box 7,
                            ' each one box on from 2003-2009. The netting itself is unchanged.
                            If AdditionalPayNI Is Nothing Then
                                If (.BFNIEE - .BFNIEeRebate) = 0 Then
                                    txtBFNI(6).Text = "0.00"
                                Else
                                    txtBFNI(6).Text = CStr(FormatString(CStr(.BFNIEE - .BFNIEeRebate), mstr_CURRENCY_FORMAT))
                                End If
                            Else
                                If (.BFNIEE + AdditionalPayNI.BFNIEE - .BFNIEeRebate - AdditionalPayNI.BFNIEeRebate) = 0 Then
                                    txtBFNI(6).Text = "0.00"
                                Else
                                    txtBFNI(6).Text = CStr(FormatString(CStr(.BFNIEE + AdditionalPayNI.BFNIEE - .BFNIEeRebate - AdditionalPayNI.BFNIEeRebate), mstr_CURRENCY_FORMAT))
                                End If
                            End If

                            If AdditionalPayNI Is Nothing Then
                                If (.BFNIER - .BFNIErRebate) = 0 Then
                                    txtBFNI(7).Text = "0.00"
                                Else
                                    txtBFNI(7).Text = CStr(FormatString(CStr(.BFNIER - .BFNIErRebate), mstr_CURRENCY_FORMAT))
                                End If
                            Else
                                If (.BFNIER + AdditionalPayNI.BFNIER - .BFNIErRebate - AdditionalPayNI.BFNIErRebate) = 0 Then
                                    txtBFNI(7).Text = "0.00"
                                Else
                                    txtBFNI(7).Text = CStr(FormatString(CStr(.BFNIER + AdditionalPayNI.BFNIER - .BFNIErRebate - AdditionalPayNI.BFNIErRebate), mstr_CURRENCY_FORMAT))
                                End If
                            End If

                            If AdditionalPayNI Is Nothing Then
                                Dim curDummy As Double
                                ' The total is computed from the properties, so box 5 can be
                                ' written after boxes 6 and 7 without reading their text. For
                                ' example, (200 - 10) + (240 - 40) = 390.
                                curDummy = (.BFNIEE - .BFNIEeRebate) + (.BFNIER - .BFNIErRebate)
                                txtBFNI(5).Text = CStr(FormatString(CStr(curDummy), mstr_CURRENCY_FORMAT))
                            Else
                                Dim curDummy As Double
                                ' With an additional record, each side's contributions and rebates
                                ' are combined first. For example, (200 + 20 - 10 - 2) + (240 + 24
                                ' - 40 - 4) = 208 + 220 = 428.
                                curDummy = (.BFNIEE + AdditionalPayNI.BFNIEE - .BFNIEeRebate - AdditionalPayNI.BFNIEeRebate) _
                                            + (.BFNIER + AdditionalPayNI.BFNIER - .BFNIErRebate - AdditionalPayNI.BFNIErRebate)
                                txtBFNI(5).Text = CStr(FormatString(CStr(curDummy), mstr_CURRENCY_FORMAT))
                            End If

                        End With
                    End If

                    ' Boxes 8 to 11 take the same four statutory-pay fields as 2003-2009, each
                    ' shifted one box on.
                    If .BFSSP = 0 Then
                        txtBFNI(8).Text = "0.00"
                    Else
                        txtBFNI(8).Text = CStr(FormatString(CStr(.BFSSP), mstr_CURRENCY_FORMAT))
                    End If

                    If .BFSMP = 0 Then
                        txtBFNI(9).Text = "0.00"
                    Else
                        txtBFNI(9).Text = CStr(FormatString(CStr(.BFSMP), mstr_CURRENCY_FORMAT))
                    End If

                    If .BFSPP = 0 Then
                        txtBFNI(10).Text = "0.00"
                    Else
                        txtBFNI(10).Text = CStr(FormatString(CStr(.BFSPP), mstr_CURRENCY_FORMAT))
                    End If

                    If .BFSAP = 0 Then
                        txtBFNI(11).Text = "0.00"
                    Else
                        txtBFNI(11).Text = CStr(FormatString(CStr(.BFSAP), mstr_CURRENCY_FORMAT))
                    End If

                ' 2011-2012 keeps the 2009-2011 box positions, with these differences: box 1
                ' merges two stored bands, box 2 starts at PriT, and box 10 shows BFOSPP in place
                ' of BFSPP.
                Case "2011-2012"
                    'Current Year
                    If myForm.PayNIs.Count > 0 Then
                        ' With an empty PayNIs, boxes 0 to 7 stay unwritten, the total in box 5
                        ' included. Boxes 8 to 11 from Pay are still filled.
                        With myForm.PayNIs.Item(1)
                            '*   - NI Tables


                            If AdditionalPayNI Is Nothing Then
                                If .BFUP2LELEarn = 0 Then
                                    txtBFNI(0).Text = "0.00"
                                Else
                                    txtBFNI(0).Text = CStr(FormatString(CStr(.BFUP2LELEarn), mstr_CURRENCY_FORMAT))
                                End If
                            Else
                                If (.BFUP2LELEarn + AdditionalPayNI.BFUP2LELEarn) = 0 Then
                                    txtBFNI(0).Text = "0.00"
                                Else
                                    txtBFNI(0).Text = CStr(FormatString(CStr(.BFUP2LELEarn + AdditionalPayNI.BFUP2LELEarn), mstr_CURRENCY_FORMAT))
                                End If
                            End If

                            If AdditionalPayNI Is Nothing Then
                                If .BFLELToSecTEarn = 0 Then
                                    txtBFNI(1).Text = "0.00"
                                Else
                                    Dim dblDummy As Double
                                    ' Box 1 shows the two stored bands below PriT added together.
                                    ' For example, BFLELToSecTEarn 500.00 and BFSecTToPriTEarn
                                    ' 300.00 show 800.00.
                                    dblDummy = .BFLELToSecTEarn + .BFSecTToPriTEarn
                                    txtBFNI(1).Text = CStr(FormatString(CStr(dblDummy), mstr_CURRENCY_FORMAT))
                                End If
                            Else
                                If (.BFLELToSecTEarn + AdditionalPayNI.BFLELToSecTEarn) = 0 Then
                                    txtBFNI(1).Text = "0.00"
                                Else
                                    Dim dblDummy As Double
                                    dblDummy = .BFLELToSecTEarn + .BFSecTToPriTEarn
                                    ' With an additional record, all four amounts are summed: both
                                    ' bands from the first record and both from AdditionalPayNI.
                                    txtBFNI(1).Text = CStr(FormatString(CStr(dblDummy + AdditionalPayNI.BFLELToSecTEarn + AdditionalPayNI.BFSecTToPriTEarn), mstr_CURRENCY_FORMAT))
                                End If
                            End If


                            If AdditionalPayNI Is Nothing Then
                                ' Box 2 reads BFPriTToUAPEarn, which starts where box 1's two
                                ' bands stop. This year never reads BFET2UAP.
                                If .BFPriTToUAPEarn = 0 Then
                                    txtBFNI(2).Text = "0.00"
                                Else
                                    txtBFNI(2).Text = CStr(FormatString(CStr(.BFPriTToUAPEarn), mstr_CURRENCY_FORMAT))
                                End If
                            Else
                                If (.BFPriTToUAPEarn + AdditionalPayNI.BFPriTToUAPEarn) = 0 Then
                                    txtBFNI(2).Text = "0.00"
                                Else
                                    txtBFNI(2).Text = CStr(FormatString(CStr(.BFPriTToUAPEarn + AdditionalPayNI.BFPriTToUAPEarn), mstr_CURRENCY_FORMAT))
                                End If
                            End If

                            If AdditionalPayNI Is Nothing Then
                                ' Boxes 3 and 4 carry BFUAP2UEL and BFAboveUELEarn, the same
                                ' fields and positions as 2009-2011.
                                If .BFUAP2UEL = 0 Then
                                    txtBFNI(3).Text = "0.00"
                                Else
                                    txtBFNI(3).Text = CStr(FormatString(CStr(.BFUAP2UEL), mstr_CURRENCY_FORMAT))
                                End If
                            Else
                                If (.BFUAP2UEL + AdditionalPayNI.BFUAP2UEL) = 0 Then
                                    txtBFNI(3).Text = "0.00"
                                Else
                                    txtBFNI(3).Text = CStr(FormatString(CStr(.BFUAP2UEL + AdditionalPayNI.BFUAP2UEL), mstr_CURRENCY_FORMAT))
                                End If
                            End If

                            If AdditionalPayNI Is Nothing Then
                                If .BFAboveUELEarn = 0 Then
                                    txtBFNI(4).Text = "0.00"
                                Else
                                    txtBFNI(4).Text = CStr(FormatString(CStr(.BFAboveUELEarn), mstr_CURRENCY_FORMAT))
                                End If
                            Else
                                If (.BFAboveUELEarn + AdditionalPayNI.BFAboveUELEarn) = 0 Then
                                    txtBFNI(4).Text = "0.00"
                                Else
                                    txtBFNI(4).Text = CStr(FormatString(CStr(.BFAboveUELEarn + AdditionalPayNI.BFAboveUELEarn), mstr_CURRENCY_FORMAT))
                                End If
                            End If

                            ' The net contribution boxes 6 and 7 are worked exactly as in
                            ' 2009-2011, with one record or with both summed.
                            If AdditionalPayNI Is Nothing Then
                                If (.BFNIEE - .BFNIEeRebate) = 0 Then
                                    txtBFNI(6).Text = "0.00"
                                Else
                                    txtBFNI(6).Text = CStr(FormatString(CStr(.BFNIEE - .BFNIEeRebate), mstr_CURRENCY_FORMAT))
                                End If
                            Else
                                If (.BFNIEE + AdditionalPayNI.BFNIEE - .BFNIEeRebate - AdditionalPayNI.BFNIEeRebate) = 0 Then
                                    txtBFNI(6).Text = "0.00"
                                Else
                                    txtBFNI(6).Text = CStr(FormatString(CStr(.BFNIEE + AdditionalPayNI.BFNIEE - .BFNIEeRebate - AdditionalPayNI.BFNIEeRebate), mstr_CURRENCY_FORMAT))
                                End If
                            End If

                            If AdditionalPayNI Is Nothing Then
                                If (.BFNIER - .BFNIErRebate) = 0 Then
                                    txtBFNI(7).Text = "0.00"
                                Else
                                    txtBFNI(7).Text = CStr(FormatString(CStr(.BFNIER - .BFNIErRebate), mstr_CURRENCY_FORMAT))
                                End If
                            Else
                                If (.BFNIER + AdditionalPayNI.BFNIER - .BFNIErRebate - AdditionalPayNI.BFNIErRebate) = 0 Then
                                    txtBFNI(7).Text = "0.00"
                                Else
                                    txtBFNI(7).Text = CStr(FormatString(CStr(.BFNIER + AdditionalPayNI.BFNIER - .BFNIErRebate - AdditionalPayNI.BFNIErRebate), mstr_CURRENCY_FORMAT))
                                End If
                            End If

                            ' The total lands in box 5, between the earnings bands and the two net
                            ' contribution boxes it is made from.
                            If AdditionalPayNI Is Nothing Then
                                Dim curDummy As Double
                                ' For example, (150 - 0) + (180 - 15) = 315 goes to box 5.
                                curDummy = (.BFNIEE - .BFNIEeRebate) + (.BFNIER - .BFNIErRebate)
                                txtBFNI(5).Text = CStr(FormatString(CStr(curDummy), mstr_CURRENCY_FORMAT))
                            Else
                                Dim curDummy As Double
                                curDummy = (.BFNIEE + AdditionalPayNI.BFNIEE - .BFNIEeRebate - AdditionalPayNI.BFNIEeRebate) _
                                            + (.BFNIER + AdditionalPayNI.BFNIER - .BFNIErRebate - AdditionalPayNI.BFNIErRebate)
                                txtBFNI(5).Text = CStr(FormatString(CStr(curDummy), mstr_CURRENCY_FORMAT))
                            End If

                        End With
                    End If

                    If .BFSSP = 0 Then
                        txtBFNI(8).Text = "0.00"
                    Else
                        txtBFNI(8).Text = CStr(FormatString(CStr(.BFSSP), mstr_CURRENCY_FORMAT))
                    End If

                    If .BFSMP = 0 Then
                        txtBFNI(9).Text = "0.00"
                    Else
                        txtBFNI(9).Text = CStr(FormatString(CStr(.BFSMP), mstr_CURRENCY_FORMAT))
                    End If

                    ' Box 10 reads BFOSPP. No branch from this year on reads BFSPP.
                    If .BFOSPP = 0 Then
                        txtBFNI(10).Text = "0.00"
                    Else
                        txtBFNI(10).Text = CStr(FormatString(CStr(.BFOSPP), mstr_CURRENCY_FORMAT))
                    End If

                    ' BFSAP keeps box 11, as in 2009-2011.
                    If .BFSAP = 0 Then
                        txtBFNI(11).Text = "0.00"
                    Else
                        txtBFNI(11).Text = CStr(FormatString(CStr(.BFSAP), mstr_CURRENCY_FORMAT))
                    End If

                ' 2012-2015 uses the 2011-2012 layout. Boxes 0 to 4 are earnings, 5 the total, 6
                ' and 7 net contributions, and 8 to 11 BFSSP, BFSMP, BFOSPP and BFSAP. Only boxes
                ' 1 and 2 vary, with gobjGlobalData.STGreaterThanPT.
                Case "2012-2013", "2013-2014", "2014-2015"
                    'Current Year
                    If myForm.PayNIs.Count > 0 Then
                        ' With an empty PayNIs, boxes 0 to 7 stay unwritten, the total in box 5
                        ' included. Boxes 8 to 11 from Pay are still filled.
                        With myForm.PayNIs.Item(1)
                            '*   - NI Tables
                            If AdditionalPayNI Is Nothing Then
                                If .BFUP2LELEarn = 0 Then
                                    txtBFNI(0).Text = "0.00"
                                Else
                                    txtBFNI(0).Text = CStr(FormatString(CStr(.BFUP2LELEarn), mstr_CURRENCY_FORMAT))
                                End If
                            Else
                                If (.BFUP2LELEarn + AdditionalPayNI.BFUP2LELEarn) = 0 Then
                                    txtBFNI(0).Text = "0.00"
                                Else
                                    txtBFNI(0).Text = CStr(FormatString(CStr(.BFUP2LELEarn + AdditionalPayNI.BFUP2LELEarn), mstr_CURRENCY_FORMAT))
                                End If
                            End If


                            ' Boxes 1 and 2 are built from different stored bands depending on
                            ' this flag, but the grouping is the same either way. Box 1 always
                            ' sums the bands named from LEL up to PriT, and box 2 those from PriT
                            ' up to UAP. When the flag is set that is LELToPriT for box 1 and
                            ' PriTToSecT + SecTToUAP for box 2. Otherwise it is LELToSecT +
                            ' SecTToPriT for box 1 and PriTToUAP for box 2. A change to one side
                            ' of this If needs the same change to the other, or the two boxes will
                            ' cover different ranges depending on the flag.
                            If gobjGlobalData.STGreaterThanPT Then
                                ' The flag is read from gobjGlobalData, not from the record. The
                                ' same record can therefore show different fields in boxes 1 and 2
                                ' depending on that global value at the moment of the call.
                                If AdditionalPayNI Is Nothing Then
                                    If .BFLELToPriTEarn = 0 Then
                                        txtBFNI(1).Text = "0.00"
                                    Else
                                        Dim dblDummy As Double
                                        ' Box 1 holds BFLELToPriTEarn as stored. dblDummy only
                                        ' carries it to FormatString.
                                        dblDummy = .BFLELToPriTEarn
                                        txtBFNI(1).Text = CStr(FormatString(CStr(dblDummy), mstr_CURRENCY_FORMAT))
                                    End If
                                Else
                                    If (.BFLELToPriTEarn + AdditionalPayNI.BFLELToPriTEarn) = 0 Then
                                        txtBFNI(1).Text = "0.00"
                                    Else
                                        Dim dblDummy As Double
                                        dblDummy = .BFLELToPriTEarn
                                        ' Only BFLELToPriTEarn is taken from the additional
                                        ' record, matching the single band used for box 1 on this
                                        ' side of the flag.
                                        txtBFNI(1).Text = CStr(FormatString(CStr(dblDummy + AdditionalPayNI.BFLELToPriTEarn), mstr_CURRENCY_FORMAT))
                                    End If
                                End If


                                ' Box 2 is two stored bands added together. The zero test is on
                                ' their sum, so "0.00" appears only when both add to zero.
                                If AdditionalPayNI Is Nothing Then
                                    If (.BFPriTToSecTEarn + .BFSecTToUAPEarn) = 0 Then
                                        txtBFNI(2).Text = "0.00"
                                    Else
                                        txtBFNI(2).Text = CStr(FormatString(CStr(.BFPriTToSecTEarn + .BFSecTToUAPEarn), mstr_CURRENCY_FORMAT))
                                    End If
                                Else
                                    ' With an additional record, all four amounts are summed. For
                                    ' example, 400 + 40 + 100 + 10 = 550.
                                    If (.BFPriTToSecTEarn + AdditionalPayNI.BFPriTToSecTEarn + .BFSecTToUAPEarn + AdditionalPayNI.BFSecTToUAPEarn) = 0 Then
                                        txtBFNI(2).Text = "0.00"
                                    Else
                                        txtBFNI(2).Text = CStr(FormatString(CStr(.BFPriTToSecTEarn + AdditionalPayNI.BFPriTToSecTEarn + .BFSecTToUAPEarn + AdditionalPayNI.BFSecTToUAPEarn), mstr_CURRENCY_FORMAT))
                                    End If
                                End If

                            Else
                                If AdditionalPayNI Is Nothing Then
                                    If .BFLELToSecTEarn = 0 Then
                                        txtBFNI(1).Text = "0.00"
                                    Else
                                        Dim dblDummy As Double
                                        dblDummy = .BFLELToSecTEarn + .BFSecTToPriTEarn
                                        txtBFNI(1).Text = CStr(FormatString(CStr(dblDummy), mstr_CURRENCY_FORMAT))
                                    End If
                                Else
                                    If (.BFLELToSecTEarn + AdditionalPayNI.BFLELToSecTEarn) = 0 Then
                                        txtBFNI(1).Text = "0.00"
                                    Else
                                        Dim dblDummy As Double
                                        dblDummy = .BFLELToSecTEarn + .BFSecTToPriTEarn
                                        ' Both bands below PriT are added from each record. For
                                        ' example, (500 + 300) from the first record plus (50 +
                                        ' 30) from the additional one shows 880.00.
                                        txtBFNI(1).Text = CStr(FormatString(CStr(dblDummy + AdditionalPayNI.BFLELToSecTEarn + AdditionalPayNI.BFSecTToPriTEarn), mstr_CURRENCY_FORMAT))
                                    End If
                                End If

                                ' On this side of the flag, box 2 is BFPriTToUAPEarn, the same
                                ' field 2011-2012 uses.
                                If AdditionalPayNI Is Nothing Then
                                    If .BFPriTToUAPEarn = 0 Then
                                        txtBFNI(2).Text = "0.00"
                                    Else
                                        txtBFNI(2).Text = CStr(FormatString(CStr(.BFPriTToUAPEarn), mstr_CURRENCY_FORMAT))
                                    End If
                                Else
                                    If (.BFPriTToUAPEarn + AdditionalPayNI.BFPriTToUAPEarn) = 0 Then
                                        txtBFNI(2).Text = "0.00"
                                    Else
                                        txtBFNI(2).Text = CStr(FormatString(CStr(.BFPriTToUAPEarn + AdditionalPayNI.BFPriTToUAPEarn), mstr_CURRENCY_FORMAT))
                                    End If
                                End If
                            End If


                            ' Boxes 3 and 4 take BFUAP2UEL and BFAboveUELEarn whichever way the
                            ' flag goes.
                            If AdditionalPayNI Is Nothing Then
                                If .BFUAP2UEL = 0 Then
                                    txtBFNI(3).Text = "0.00"
                                Else
                                    txtBFNI(3).Text = CStr(FormatString(CStr(.BFUAP2UEL), mstr_CURRENCY_FORMAT))
                                End If
                            Else
                                If (.BFUAP2UEL + AdditionalPayNI.BFUAP2UEL) = 0 Then
                                    txtBFNI(3).Text = "0.00"
                                Else
                                    txtBFNI(3).Text = CStr(FormatString(CStr(.BFUAP2UEL + AdditionalPayNI.BFUAP2UEL), mstr_CURRENCY_FORMAT))
                                End If
                            End If

                            If AdditionalPayNI Is Nothing Then
                                If .BFAboveUELEarn = 0 Then
                                    txtBFNI(4).Text = "0.00"
                                Else
                                    txtBFNI(4).Text = CStr(FormatString(CStr(.BFAboveUELEarn), mstr_CURRENCY_FORMAT))
                                End If
                            Else
                                If (.BFAboveUELEarn + AdditionalPayNI.BFAboveUELEarn) = 0 Then
                                    txtBFNI(4).Text = "0.00"
                                Else
                                    txtBFNI(4).Text = CStr(FormatString(CStr(.BFAboveUELEarn + AdditionalPayNI.BFAboveUELEarn), mstr_CURRENCY_FORMAT))
                                End If
                            End If


                            ' Boxes 6 and 7 are netted exactly as in 2009-2012 and do not depend
                            ' on STGreaterThanPT.
                            If AdditionalPayNI Is Nothing Then
                                If (.BFNIEE - .BFNIEeRebate) = 0 Then
                                    txtBFNI(6).Text = "0.00"
                                Else
                                    txtBFNI(6).Text = CStr(FormatString(CStr(.BFNIEE - .BFNIEeRebate), mstr_CURRENCY_FORMAT))
                                End If
                            Else
                                If (.BFNIEE + AdditionalPayNI.BFNIEE - .BFNIEeRebate - AdditionalPayNI.BFNIEeRebate) = 0 Then
                                    txtBFNI(6).Text = "0.00"
                                Else
                                    txtBFNI(6).Text = CStr(FormatString(CStr(.BFNIEE + AdditionalPayNI.BFNIEE - .BFNIEeRebate - AdditionalPayNI.BFNIEeRebate), mstr_CURRENCY_FORMAT))
                                End If
                            End If

                            If AdditionalPayNI Is Nothing Then
                                If (.BFNIER - .BFNIErRebate) = 0 Then
                                    txtBFNI(7).Text = "0.00"
                                Else
                                    txtBFNI(7).Text = CStr(FormatString(CStr(.BFNIER - .BFNIErRebate), mstr_CURRENCY_FORMAT))
                                End If
                            Else
                                If (.BFNIER + AdditionalPayNI.BFNIER - .BFNIErRebate - AdditionalPayNI.BFNIErRebate) = 0 Then
                                    txtBFNI(7).Text = "0.00"
                                Else
                                    txtBFNI(7).Text = CStr(FormatString(CStr(.BFNIER + AdditionalPayNI.BFNIER - .BFNIErRebate - AdditionalPayNI.BFNIErRebate), mstr_CURRENCY_FORMAT))
                                End If
                            End If

                            ' The total in box 5 is also independent of the flag, since it uses
                            ' only contribution and rebate fields.
                            If AdditionalPayNI Is Nothing Then
                                Dim curDummy As Double
                                curDummy = (.BFNIEE - .BFNIEeRebate) + (.BFNIER - .BFNIErRebate)
                                txtBFNI(5).Text = CStr(FormatString(CStr(curDummy), mstr_CURRENCY_FORMAT))
                            Else
                                Dim curDummy As Double
                                curDummy = (.BFNIEE + AdditionalPayNI.BFNIEE - .BFNIEeRebate - AdditionalPayNI.BFNIEeRebate) _
                                            + (.BFNIER + AdditionalPayNI.BFNIER - .BFNIErRebate - AdditionalPayNI.BFNIErRebate)
                                txtBFNI(5).Text = CStr(FormatString(CStr(curDummy), mstr_CURRENCY_FORMAT))
                            End If

                        End With
                    End If


                    ' Boxes 8 to 11 take the same statutory-pay fields as 2011-2012.
                    If .BFSSP = 0 Then
                        txtBFNI(8).Text = "0.00"
                    Else
                        txtBFNI(8).Text = CStr(FormatString(CStr(.BFSSP), mstr_CURRENCY_FORMAT))
                    End If

                    If .BFSMP = 0 Then
                        txtBFNI(9).Text = "0.00"
                    Else
                        txtBFNI(9).Text = CStr(FormatString(CStr(.BFSMP), mstr_CURRENCY_FORMAT))
                    End If

                    If .BFOSPP = 0 Then
                        txtBFNI(10).Text = "0.00"
                    Else
                        txtBFNI(10).Text = CStr(FormatString(CStr(.BFOSPP), mstr_CURRENCY_FORMAT))
                    End If

                    If .BFSAP = 0 Then
                        txtBFNI(11).Text = "0.00"
                    Else
                        txtBFNI(11).Text = CStr(FormatString(CStr(.BFSAP), mstr_CURRENCY_FORMAT))
                    End If
                ' 2015-2016 splits the PriT-to-UAP range into two boxes, so every later figure
                ' moves one box on. Layout: 0 UP2LEL, 1 LELToPriT, 2 PriTToSecT, 3 SecTToUAP, 4
                ' UAP2UEL, 5 above UEL, 6 total, 7 employee net, 8 employer net, then 9 to 12 for
                ' BFSSP, BFSMP, BFOSPP and BFSAP. This is the only branch that fills box 12.
                Case "2015-2016"  'added 20/04/2015

                    ' With an empty PayNIs, boxes 0 to 8 stay unwritten, the total in box 6
                    ' included. Boxes 9 to 12 from Pay are still filled.
                    If myForm.PayNIs.Count > 0 Then
                        With myForm.PayNIs.Item(1)
                            '*   - NI Tables
                            If AdditionalPayNI Is Nothing Then
                                If .BFUP2LELEarn = 0 Then
                                    txtBFNI(0).Text = "0.00"
                                Else
                                    txtBFNI(0).Text = CStr(FormatString(CStr(.BFUP2LELEarn), mstr_CURRENCY_FORMAT))
                                End If
                            Else
                                If (.BFUP2LELEarn + AdditionalPayNI.BFUP2LELEarn) = 0 Then
                                    txtBFNI(0).Text = "0.00"
                                Else
                                    txtBFNI(0).Text = CStr(FormatString(CStr(.BFUP2LELEarn + AdditionalPayNI.BFUP2LELEarn), mstr_CURRENCY_FORMAT))
                                End If
                            End If


                            If AdditionalPayNI Is Nothing Then
                                ' Box 1 is always BFLELToPriTEarn in this year, with no flag test.
                                ' STGreaterThanPT is read only in the 2012-2015 branch.
                                If .BFLELToPriTEarn = 0 Then
                                    txtBFNI(1).Text = "0.00"
                                Else
                                    Dim dblDummy As Double
                                    dblDummy = .BFLELToPriTEarn
                                    txtBFNI(1).Text = CStr(FormatString(CStr(dblDummy), mstr_CURRENCY_FORMAT))
                                End If
                            Else
                                If (.BFLELToPriTEarn + AdditionalPayNI.BFLELToPriTEarn) = 0 Then
                                    txtBFNI(1).Text = "0.00"
                                Else
                                    Dim dblDummy As Double
                                    dblDummy = .BFLELToPriTEarn
                                    txtBFNI(1).Text = CStr(FormatString(CStr(dblDummy + AdditionalPayNI.BFLELToPriTEarn), mstr_CURRENCY_FORMAT))
                                End If
                            End If


                            ' Here PriTToSecT and SecTToUAP get a box each, where 2012-2015 adds
                            ' them together into box 2 when STGreaterThanPT is set.
                            If AdditionalPayNI Is Nothing Then
                                If .BFPriTToSecTEarn = 0 Then
                                    txtBFNI(2).Text = "0.00"
                                Else
                                    txtBFNI(2).Text = CStr(FormatString(CStr(.BFPriTToSecTEarn), mstr_CURRENCY_FORMAT))
                                End If
                            Else
                                If (.BFPriTToSecTEarn + AdditionalPayNI.BFPriTToSecTEarn) = 0 Then
                                    txtBFNI(2).Text = "0.00"
                                Else
                                    txtBFNI(2).Text = CStr(FormatString(CStr(.BFPriTToSecTEarn + AdditionalPayNI.BFPriTToSecTEarn), mstr_CURRENCY_FORMAT))
                                End If
                            End If


                            ' Box 3 takes BFSecTToUAPEarn on its own, with the additional record's
                            ' value added when one is set.
                            If AdditionalPayNI Is Nothing Then
                                If .BFSecTToUAPEarn = 0 Then
                                    txtBFNI(3).Text = "0.00"
                                Else
                                    txtBFNI(3).Text = CStr(FormatString(CStr(.BFSecTToUAPEarn), mstr_CURRENCY_FORMAT))
                                End If
                            Else
                                If (.BFSecTToUAPEarn + AdditionalPayNI.BFSecTToUAPEarn) = 0 Then
                                    txtBFNI(3).Text = "0.00"
                                Else
                                    txtBFNI(3).Text = CStr(FormatString(CStr(.BFSecTToUAPEarn + AdditionalPayNI.BFSecTToUAPEarn), mstr_CURRENCY_FORMAT))
                                End If
                            End If
                            ' BFUAP2UEL moves from box 3 in 2009-2015 to box 4 here.
                            If AdditionalPayNI Is Nothing Then
                                If .BFUAP2UEL = 0 Then
                                    txtBFNI(4).Text = "0.00"
                                Else
                                    txtBFNI(4).Text = CStr(FormatString(CStr(.BFUAP2UEL), mstr_CURRENCY_FORMAT))
                                End If
                            Else
                                If (.BFUAP2UEL + AdditionalPayNI.BFUAP2UEL) = 0 Then
                                    txtBFNI(4).Text = "0.00"
                                Else
                                    txtBFNI(4).Text = CStr(FormatString(CStr(.BFUAP2UEL + AdditionalPayNI.BFUAP2UEL), mstr_CURRENCY_FORMAT))
                                End If
                            End If

                            ' BFAboveUELEarn sits in box 5 in this year only. Every other branch
                            ' from 2003-2004 on puts it in box 3 or 4.
                            If AdditionalPayNI Is Nothing Then
                                If .BFAboveUELEarn = 0 Then
                                    txtBFNI(5).Text = "0.00"
                                Else
                                    txtBFNI(5).Text = CStr(FormatString(CStr(.BFAboveUELEarn), mstr_CURRENCY_FORMAT))
                                End If
                            Else
                                If (.BFAboveUELEarn + AdditionalPayNI.BFAboveUELEarn) = 0 Then
                                    txtBFNI(5).Text = "0.00"
                                Else
                                    txtBFNI(5).Text = CStr(FormatString(CStr(.BFAboveUELEarn + AdditionalPayNI.BFAboveUELEarn), mstr_CURRENCY_FORMAT))
                                End If
                            End If

                            ' The employee net figure is in box 7 and the employer net in box 8,
                            ' one box on from 2009-2015.
                            If AdditionalPayNI Is Nothing Then
                                If (.BFNIEE - .BFNIEeRebate) = 0 Then
                                    txtBFNI(7).Text = "0.00"
                                Else
                                    txtBFNI(7).Text = CStr(FormatString(CStr(.BFNIEE - .BFNIEeRebate), mstr_CURRENCY_FORMAT))
                                End If
                            Else
                                If (.BFNIEE + AdditionalPayNI.BFNIEE - .BFNIEeRebate - AdditionalPayNI.BFNIEeRebate) = 0 Then
                                    txtBFNI(7).Text = "0.00"
                                Else
                                    txtBFNI(7).Text = CStr(FormatString(CStr(.BFNIEE + AdditionalPayNI.BFNIEE - .BFNIEeRebate - AdditionalPayNI.BFNIEeRebate), mstr_CURRENCY_FORMAT))
                                End If
                            End If

                            If AdditionalPayNI Is Nothing Then
                                If (.BFNIER - .BFNIErRebate) = 0 Then
                                    txtBFNI(8).Text = "0.00"
                                Else
                                    txtBFNI(8).Text = CStr(FormatString(CStr(.BFNIER - .BFNIErRebate), mstr_CURRENCY_FORMAT))
                                End If
                            Else
                                If (.BFNIER + AdditionalPayNI.BFNIER - .BFNIErRebate - AdditionalPayNI.BFNIErRebate) = 0 Then
                                    txtBFNI(8).Text = "0.00"
                                Else
                                    txtBFNI(8).Text = CStr(FormatString(CStr(.BFNIER + AdditionalPayNI.BFNIER - .BFNIErRebate - AdditionalPayNI.BFNIErRebate), mstr_CURRENCY_FORMAT))
                                End If
                            End If

                            ' The total goes to box 6, after the five earnings bands, and is built
                            ' from the same net figures shown in boxes 7 and 8.
                            If AdditionalPayNI Is Nothing Then
                                Dim curDummy As Double
                                ' For example, (300 - 0) + (360 - 30) = 630 goes to box 6.
                                curDummy = (.BFNIEE - .BFNIEeRebate) + (.BFNIER - .BFNIErRebate)
                                txtBFNI(6).Text = CStr(FormatString(CStr(curDummy), mstr_CURRENCY_FORMAT))
                            Else
                                Dim curDummy As Double
                                curDummy = (.BFNIEE + AdditionalPayNI.BFNIEE - .BFNIEeRebate - AdditionalPayNI.BFNIEeRebate) _
                                            + (.BFNIER + AdditionalPayNI.BFNIER - .BFNIErRebate - AdditionalPayNI.BFNIErRebate)
                                txtBFNI(6).Text = CStr(FormatString(CStr(curDummy), mstr_CURRENCY_FORMAT))
                            End If

                        End With
                    End If


                    ' Boxes 9 to 12 take BFSSP, BFSMP, BFOSPP and BFSAP, the same fields as
                    ' 2011-2015 shifted one box on.
                    If .BFSSP = 0 Then
                        txtBFNI(9).Text = "0.00"
                    Else
                        txtBFNI(9).Text = CStr(FormatString(CStr(.BFSSP), mstr_CURRENCY_FORMAT))
                    End If

                    If .BFSMP = 0 Then
                        txtBFNI(10).Text = "0.00"
                    Else
                        txtBFNI(10).Text = CStr(FormatString(CStr(.BFSMP), mstr_CURRENCY_FORMAT))
                    End If

                    If .BFOSPP = 0 Then
                        txtBFNI(11).Text = "0.00"
                    Else
                        txtBFNI(11).Text = CStr(FormatString(CStr(.BFOSPP), mstr_CURRENCY_FORMAT))
                    End If

                    If .BFSAP = 0 Then
                        txtBFNI(12).Text = "0.00"
                    Else
                        txtBFNI(12).Text = CStr(FormatString(CStr(.BFSAP), mstr_CURRENCY_FORMAT))
                    End If
                ' Any tax year after 2015-2016, and any vstrTaxYear text that does not exactly
                ' match a year listed above, falls here. Layout: 0 UP2LEL, 1 LELToPriT, 2
                ' PriTToSecT, 3 SecT2UEL, 4 above UEL, 5 total, 6 employee net, 7 employer net,
                ' then 8 to 11 for BFSSP, BFSMP, BFOSPP and BFSAP.
                Case Else
                    ' With an empty PayNIs, boxes 0 to 7 stay unwritten, the total in box 5
                    ' included. Boxes 8 to 11 from Pay are still filled.
                    If myForm.PayNIs.Count > 0 Then
                        With myForm.PayNIs.Item(1)
                            '*   - NI Tables
                            If AdditionalPayNI Is Nothing Then
                                If .BFUP2LELEarn = 0 Then
                                    txtBFNI(0).Text = "0.00"
                                Else
                                    txtBFNI(0).Text = CStr(FormatString(CStr(.BFUP2LELEarn), mstr_CURRENCY_FORMAT))
                                End If
                            Else
                                If (.BFUP2LELEarn + AdditionalPayNI.BFUP2LELEarn) = 0 Then
                                    txtBFNI(0).Text = "0.00"
                                Else
                                    txtBFNI(0).Text = CStr(FormatString(CStr(.BFUP2LELEarn + AdditionalPayNI.BFUP2LELEarn), mstr_CURRENCY_FORMAT))
                                End If
                            End If

                            ' Box 1 is BFLELToPriTEarn with no flag test, as in 2015-2016.
                            If AdditionalPayNI Is Nothing Then
                                If .BFLELToPriTEarn = 0 Then
                                    txtBFNI(1).Text = "0.00"
                                Else
                                    Dim dblDummy As Double
                                    dblDummy = .BFLELToPriTEarn
                                    txtBFNI(1).Text = CStr(FormatString(CStr(dblDummy), mstr_CURRENCY_FORMAT))
                                End If
                            Else
                                If (.BFLELToPriTEarn + AdditionalPayNI.BFLELToPriTEarn) = 0 Then
                                    txtBFNI(1).Text = "0.00"
                                Else
                                    Dim dblDummy As Double
                                    dblDummy = .BFLELToPriTEarn
                                    txtBFNI(1).Text = CStr(FormatString(CStr(dblDummy + AdditionalPayNI.BFLELToPriTEarn), mstr_CURRENCY_FORMAT))
                                End If
                            End If

                            ' Box 2 is BFPriTToSecTEarn, as in 2015-2016. The layout differs from
                            ' that year only from box 3 onward.
                            If AdditionalPayNI Is Nothing Then
                                If .BFPriTToSecTEarn = 0 Then
                                    txtBFNI(2).Text = "0.00"
                                Else
                                    txtBFNI(2).Text = CStr(FormatString(CStr(.BFPriTToSecTEarn), mstr_CURRENCY_FORMAT))
                                End If
                            Else
                                If (.BFPriTToSecTEarn + AdditionalPayNI.BFPriTToSecTEarn) = 0 Then
                                    txtBFNI(2).Text = "0.00"
                                Else
                                    txtBFNI(2).Text = CStr(FormatString(CStr(.BFPriTToSecTEarn + AdditionalPayNI.BFPriTToSecTEarn), mstr_CURRENCY_FORMAT))
                                End If
                            End If

                            ' Box 3 is a single stored band from SecT up to UEL, where 2015-2016
                            ' showed SecTToUAP and UAP2UEL in boxes 3 and 4. This puts the layout
                            ' back to twelve boxes.
                            If AdditionalPayNI Is Nothing Then
                                If .BFSecT2UEL = 0 Then
                                    txtBFNI(3).Text = "0.00"
                                Else
                                    txtBFNI(3).Text = CStr(FormatString(CStr(.BFSecT2UEL), mstr_CURRENCY_FORMAT))
                                End If
                            Else
                                If (.BFSecT2UEL + AdditionalPayNI.BFSecT2UEL) = 0 Then
                                    txtBFNI(3).Text = "0.00"
                                Else
                                    txtBFNI(3).Text = CStr(FormatString(CStr(.BFSecT2UEL + AdditionalPayNI.BFSecT2UEL), mstr_CURRENCY_FORMAT))
                                End If
                            End If

                            ' BFAboveUELEarn returns to box 4, where it also sits in 2009-2015.
                            If AdditionalPayNI Is Nothing Then
                                If .BFAboveUELEarn = 0 Then
                                    txtBFNI(4).Text = "0.00"
                                Else
                                    txtBFNI(4).Text = CStr(FormatString(CStr(.BFAboveUELEarn), mstr_CURRENCY_FORMAT))
                                End If
                            Else
                                If (.BFAboveUELEarn + AdditionalPayNI.BFAboveUELEarn) = 0 Then
                                    txtBFNI(4).Text = "0.00"
                                Else
                                    txtBFNI(4).Text = CStr(FormatString(CStr(.BFAboveUELEarn + AdditionalPayNI.BFAboveUELEarn), mstr_CURRENCY_FORMAT))
                                End If
                            End If

                            ' The employee net is in box 6 and the employer net in box 7, matching
                            ' the positions used in 2009-2015.
                            If AdditionalPayNI Is Nothing Then
                                If (.BFNIEE - .BFNIEeRebate) = 0 Then
                                    txtBFNI(6).Text = "0.00"
                                Else
                                    txtBFNI(6).Text = CStr(FormatString(CStr(.BFNIEE - .BFNIEeRebate), mstr_CURRENCY_FORMAT))
                                End If
                            Else
                                If (.BFNIEE + AdditionalPayNI.BFNIEE - .BFNIEeRebate - AdditionalPayNI.BFNIEeRebate) = 0 Then
                                    txtBFNI(6).Text = "0.00"
                                Else
                                    txtBFNI(6).Text = CStr(FormatString(CStr(.BFNIEE + AdditionalPayNI.BFNIEE - .BFNIEeRebate - AdditionalPayNI.BFNIEeRebate), mstr_CURRENCY_FORMAT))
                                End If
                            End If

                            If AdditionalPayNI Is Nothing Then
                                If (.BFNIER - .BFNIErRebate) = 0 Then
                                    txtBFNI(7).Text = "0.00"
                                Else
                                    txtBFNI(7).Text = CStr(FormatString(CStr(.BFNIER - .BFNIErRebate), mstr_CURRENCY_FORMAT))
                                End If
                            Else
                                If (.BFNIER + AdditionalPayNI.BFNIER - .BFNIErRebate - AdditionalPayNI.BFNIErRebate) = 0 Then
                                    txtBFNI(7).Text = "0.00"
                                Else
                                    txtBFNI(7).Text = CStr(FormatString(CStr(.BFNIER + AdditionalPayNI.BFNIER - .BFNIErRebate - AdditionalPayNI.BFNIErRebate), mstr_CURRENCY_FORMAT))
                                End If
                            End If

                            ' The total is worked from the record properties, as from 2003-2004
                            ' on. For example, (100.00 - 5.00) + (120.00 - 20.00) = 195.00 goes to
                            ' box 5.
                            If AdditionalPayNI Is Nothing Then
                                Dim curDummy As Double
                                curDummy = (.BFNIEE - .BFNIEeRebate) + (.BFNIER - .BFNIErRebate)
                                txtBFNI(5).Text = CStr(FormatString(CStr(curDummy), mstr_CURRENCY_FORMAT))
                            Else
                                Dim curDummy As Double
                                curDummy = (.BFNIEE + AdditionalPayNI.BFNIEE - .BFNIEeRebate - AdditionalPayNI.BFNIEeRebate) _
                                            + (.BFNIER + AdditionalPayNI.BFNIER - .BFNIErRebate - AdditionalPayNI.BFNIErRebate)
                                txtBFNI(5).Text = CStr(FormatString(CStr(curDummy), mstr_CURRENCY_FORMAT))
                            End If

                        End With
                    End If


                    ' Statutory pay is read from Pay and filled even when PayNIs is empty.
                    If .BFSSP = 0 Then
                        txtBFNI(8).Text = "0.00"
                    Else
                        txtBFNI(8).Text = CStr(FormatString(CStr(.BFSSP), mstr_CURRENCY_FORMAT))
                    End If

                    ' Boxes 9 to 11 take BFSMP, BFOSPP and BFSAP, the same positions as in
                    ' 2011-2015.
                    If .BFSMP = 0 Then
                        txtBFNI(9).Text = "0.00"
                    Else
                        txtBFNI(9).Text = CStr(FormatString(CStr(.BFSMP), mstr_CURRENCY_FORMAT))
                    End If

                    If .BFOSPP = 0 Then
                        txtBFNI(10).Text = "0.00"
                    Else
                        txtBFNI(10).Text = CStr(FormatString(CStr(.BFOSPP), mstr_CURRENCY_FORMAT))
                    End If

                    If .BFSAP = 0 Then
                        txtBFNI(11).Text = "0.00"
                    Else
                        txtBFNI(11).Text = CStr(FormatString(CStr(.BFSAP), mstr_CURRENCY_FORMAT))
                    End If

            End Select

        End With
        ' Reached only when the selected branch ran without error. myForm is released only on this
        ' path.
        PopulateBFNI = True
        'set reference to nothing
        myForm = Nothing
        ' Exit Function keeps the success path from running on into PopulateBFNI_Error. Falling
        ' through would otherwise run its Raise even though no error had occurred.
        Exit Function

' On Error GoTo sends any run-time error from the body here. Examples are a txtBFNI index the
' control array does not have, a CDbl that cannot parse a box, or frmMain not being open. Boxes
' written before the error keep their new text.
PopulateBFNI_Error:
        With Err()
            ' Only a Source equal to "NORSAVEL", compared case-insensitively, is replaced with
            ' this method's name. An error whose Source already names something else keeps it. The
            ' error is then raised again with its original number and description, so the caller
            ' has to handle it.
            If UCase(.Source) = "NORSAVEL" Then
                ' For example, a Source of "norsavel" becomes "frmMoreinfo.PopulateBFNI", while a
                ' Source holding any other text is passed on unchanged.
                .Source = "frmMoreinfo.PopulateBFNI"
            End If
            ' Raise is called while this handler is active, so the new error is not caught here
            ' again and goes up to the caller. The caller gets the error, not the function's False
            ' value. Err.Number and Err.Description still hold the original error's values at this
            ' point, because nothing in between clears Err.
            .Raise(Err.Number, .Source, Err.Description)
        End With
        Exit Function
    End Function

End Class
