' Handles the company form's buttons and form events. Its main routine turns each employee's
' latest closed pay into brought-forward figures. For every closed pay whose frequency is ticked,
' it writes an EmployeeBF row of summed totals and rebuilds the employee's EmployeeBFNI rows from
' the PayNI rows. It then deletes the employee's other Pay rows and rewrites the kept Pay and its
' PayNI rows from those figures. All database work goes through gobjVELRERIX, and the steps for
' one employee must run in that order because later steps read back what earlier ones stored. The
' other handlers open the tax district dialog, step the tab control, release the company lock when
' changes are discarded on close, show help on F1, and add or delete companies, each showing
' errors through DisplayErrorMessage.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports Microsoft.Office.Interop
Imports VELRERIX
Imports NORSAVEL.modEnums
Imports NORSAVEL.modGeneric
Imports NORSAVEL.modDeclarations
Imports NORSAVEL.modCompanies
Imports NORSAVEL.modReenrolment
Imports SysaVio.modReenrolmentGeneral
Imports NORSAVEL.modMain
Imports NORSAVEL.modBankAccounts
Imports NORSAVEL.modDateTimeProcedures
Imports NORSAVEL.modTaxMgmt
Imports NORSAVEL.modMetaData
Imports NORSAVEL.modLookUps
Imports NORSAVEL.modEmployees
Imports NORSAVEL.modRegistry

Partial Friend Class frmCompany
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets brought-forward figures for the current company from each employee's latest closed pay.
    ''' After a Yes to the prompt, each matching employee gets an EmployeeBF row and a fresh set of
    ''' EmployeeBFNI rows, and loses every Pay row but the latest closed one. That kept Pay and its
    ''' PayNI rows are then overwritten with the accumulated values, so stored pay history is
    ''' changed, not just read.
    ''' </summary>
    Private Sub cmdSetEmpBFFigs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSetEmpBFFigs.Click

        ' Any runtime error jumps to NextStatement, which relabels the error source and shows it.
        On Error GoTo NextStatement


        Dim Msg As String
        Dim Response As Integer
        Dim lngPayFromLatestClosedPayrunID As Integer
        Dim strFrequencies As String
        Dim lngWeeklyPFFreqID As Integer
        Dim lng2WeeklyPFFreqID As Integer
        Dim lng4WeeklyPFFreqID As Integer
        Dim lngMonthlyPFFreqID As Integer
        Dim iPayYear As Integer
        Dim iPayMonth As Integer
        Dim iPayWeek As Integer
        Dim iPayDay As Integer
        Dim aryPayNIFields() As String
        Dim aryEmployeeBFFields() As String
        Dim aryEmployeeBFNIFields() As String
        Dim LUPayFrequencys As clsLUPayFrequencys
        Dim LUPayFrequency As clsLUPayFrequency
        Dim Pay As clsPay
        Dim PriorPay As clsPay
        Dim EmployeeBF As clsEmployeeBF
        Dim EmployeeBFs As clsEmployeeBFs
        Dim EmployeeBFNI As clsEmployeeBFNI
        Dim EmployeeBFNIs As clsEmployeeBFNIs
        Dim Pays As clsPays
        Dim PriorPays As clsPays
        Dim PayNIs As clsPayNIs
        Dim PayNIsForPay As clsPayNIs
        Dim PayNI As clsPayNI
        Dim bOK As Boolean

        Dim dImSmpRecv As Double
        Dim dImSapRecv As Double
        Dim dImSppRecv As Double
        Dim dImTaxCredits As Double
        Dim iEE As Double
        Dim iER As Double
        Dim iEeRebate As Double
        Dim iErRebate As Double
        Dim iNITotal As Double
        Dim lngPayNICodeOrder As Integer
        Dim iCurrentPayNICodeOrder As Integer
        Dim lngPayNIID As Integer
        Dim iOLDEE As Double
        Dim iOLDEeRebate As Double
        Dim iOLDER As Double
        Dim iOLDErRebate As Double
        Dim iOLDNITotal As Double
        Dim iOLDNIEarnings As Double
        Dim iOLDLELToETearn As Double
        Dim iOLDETToUELEarn As Double
        Dim iOLDUAPToUELEarn As Double
        Dim iOLDET2ErTEarn As Double
        Dim iOLDNIGross As Double
        Dim iOLDUELAboveEarn As Double
        Dim iOLDUP2LELEarn As Double
        Dim iOLDLEL2EeTEarn As Double
        Dim iOLDEeT2ErTEarn As Double
        Dim iOLDErT2UELEarn As Double
        Dim iEarnings As Double
        Dim iLELToETearn As Double
        Dim iETToUELEarn As Double
        Dim iUAPToUELEarn As Double
        Dim iET2ErTEarn As Double
        Dim iNIGross As Double
        Dim iUELAboveEarn As Double
        Dim iUP2LELEarn As Double
        Dim iLEL2EeTEarn As Double
        Dim iEeT2ErTEarn As Double
        Dim iErT2UELEarn As Double
        Dim lngPayID As Integer
        Dim lngEmployeeID As Integer
        Dim lngEmployeeBFID As Integer

        Dim iDay As Integer
        Dim iMonth As Integer
        Dim iWeek As Integer
        Dim iYear As Integer
        Dim Cursor As System.Windows.Forms.Cursor

        ' The current cursor is kept so it can be put back after the wait cursor when the work
        ' ends.
        Cursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        bOK = True

        ' All the work sits inside this test; when ValidBureauTaxPeriods returns False the handler
        ' goes to the warning in the Else branch instead.
        If ValidBureauTaxPeriods(iDay, iMonth, iWeek, iYear) Then

            ' Finds the key of each of the four pay frequencies by its name, compared in upper
            ' case. Names other than these four are ignored, and a frequency that is not found
            ' keeps the key 0.
            LUPayFrequencys = New clsLUPayFrequencys
            Call SelectLUPayFrequencyRecords(LUPayFrequencys)
            For Each LUPayFrequency In LUPayFrequencys.CollectionObj
                Select Case UCase(LUPayFrequency.PayFrequency)
                    Case "WEEKLY"
                        lngWeeklyPFFreqID = LUPayFrequency.PKLUPayFrequency
                    Case "2-WEEKLY"
                        lng2WeeklyPFFreqID = LUPayFrequency.PKLUPayFrequency
                    Case "4-WEEKLY"
                        lng4WeeklyPFFreqID = LUPayFrequency.PKLUPayFrequency
                    Case "MONTHLY"
                        lngMonthlyPFFreqID = LUPayFrequency.PKLUPayFrequency
                End Select
            Next
            ' Builds a pipe-ended list of the keys of the ticked frequencies; for example, with
            ' Weekly key 1 and Monthly key 4 ticked and the other two clear, the result is "1|4|".
            strFrequencies = ""
            If Me.chkWeekly.CheckState = CheckState.Checked Then
                strFrequencies = CStr(lngWeeklyPFFreqID) & "|"
            End If
            If Me.chk2Weekly.CheckState = CheckState.Checked Then
                strFrequencies = strFrequencies & CStr(lng2WeeklyPFFreqID) & "|"
            End If
            If Me.chk4Weekly.CheckState = CheckState.Checked Then
                strFrequencies = strFrequencies & CStr(lng4WeeklyPFFreqID) & "|"
            End If
            If Me.chkMonthly.CheckState = CheckState.Checked Then
                strFrequencies = strFrequencies & CStr(lngMonthlyPFFreqID) & "|"
            End If

            ' With no frequency box ticked the string stays empty, so nothing is processed and no
            ' message is shown; the handler just restores the cursor.
            If strFrequencies <> "" Then

                Msg = "This process will update Employee BF Figures." & vbNewLine & vbNewLine & "Do you wish to Proceed ?"

                Response = MsgBox(Msg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)

                ' Any answer but Yes leaves the data untouched.
                If Response = MsgBoxResult.Yes Then

                    Pays = New clsPays
                    ' Fills Pays with the latest closed pay records of the current company; when
                    ' this returns False the loop is skipped and no completion message appears.
                    bOK = gobjVELRERIX.TorteTecSelectLatestClosedPayRecords(mobjCompany.PKCompany, Pays)
                    If bOK Then
                        'now do the store values procedure for each employee
                        For Each Pay In Pays.CollectionObj
                            ' Only pays whose frequency key text is found in the ticked list are
                            ' processed; pays of other frequencies are left as they are.
                            If InStr(1, strFrequencies, CStr(Pay.FKLUPayFrequency)) > 0 Then
                                ' Each brought-forward total is the pay's own brought-forward
                                ' figure plus its current-period figure; for example, BFTax 1,200
                                ' and Tax 150 give Tax 1,350.
                                EmployeeBF = New clsEmployeeBF
                                With EmployeeBF
                                    .FKEmployee = Pay.FKEmployee
                                    .TaxWM = Pay.TaxWM            'tax week/month number
                                    'gross for tax =BFGrossTax + GrossTax - nothing for period
                                    .TaxGrs = Pay.BFTaxGrs + Pay.TaxGrs
                                    'gross pay = carried forward GP+Current period 
                                    .GP = Pay.BFGP + Pay.GrossPay
                                    .Tax = Pay.BFTax + Pay.Tax
                                    ' Net pay is derived from the two summed totals rather than
                                    ' taken from the pay; with GP 10,000 and Tax 1,350 it is
                                    ' 8,650.
                                    .NetPay = .GP - .Tax
                                    ' The rounding amount is the pay's carried-forward value
                                    ' alone, with nothing added to it.
                                    .Round = Pay.CFRound

                                    .SSP = Pay.BFSSP + Pay.SSP
                                    .SMP = Pay.BFSMP + Pay.SMP
                                    ' The reclaim figures here and for SAP and SPP are copied from
                                    ' the current pay only, without a brought-forward part, unlike
                                    ' the SMP, SAP and SPP amounts themselves.
                                    .SMPReclaim = Pay.SMPReclaim

                                    .SAP = Pay.BFSAP + Pay.SAP
                                    .SAPReclaim = Pay.SAPReclaim

                                    .SPP = Pay.BFSPP + Pay.SPP
                                    .SPPReclaim = Pay.SPPReclaim
                                    .SLoan = Pay.BFSLoan + Pay.SLoanDedn
                                    .WFTC = Pay.BFWFTC + Pay.TaxCredits
                                End With

                                EmployeeBFs = New clsEmployeeBFs

                                ' Each employee keeps a single EmployeeBF row: if any already
                                ' exist, the key of the first one is reused and that row is
                                ' updated; otherwise a new row is inserted.
                                If gobjVELRERIX.TorteTecSelectEntityByFK("EmployeeBF", "Employee", Pay.FKEmployee, EmployeeBFs) Then
                                    EmployeeBF.PKEmployeeBF = EmployeeBFs.Item(1).PKEmployeeBF 'build key
                                    bOK = gobjVELRERIX.TorteTecUpdateEntity("EmployeeBF", EmployeeBF)
                                Else
                                    bOK = gobjVELRERIX.TorteTecInsertEntity("EmployeeBF", EmployeeBF)
                                End If

                                'new to set bf holiday credits from closed pay
                                'need pay employee bf ids
                                Call UpdateBFHolidayCredits(CInt(Pay.PKPay), CInt(Pay.FKEmployee), EmployeeBF.PKEmployeeBF)

                                ' The employee's old EmployeeBFNI rows are removed first, so
                                ' running the process again replaces them instead of adding a
                                ' second set.
                                bOK = gobjVELRERIX.TorteTecDeleteEntityByFK("EmployeeBFNI", "Employee", Pay.FKEmployee)

                                'set EE BF figures
                                PayNIs = New clsPayNIs
                                ' The NI totals are reset once per employee, so an employee with
                                ' no PayNI rows gets zero totals, not the previous employee's.
                                iEE = 0
                                iER = 0
                                iEeRebate = 0
                                iErRebate = 0
                                iNITotal = 0
                                ' Walks the latest PayNI rows of the employee. When the select
                                ' returns False, no EmployeeBFNI rows are written and the four NI
                                ' totals stay zero.
                                If gobjVELRERIX.TorteTecSelectLatestPayNIsForEmployee(Pay.FKEmployee, PayNIs) Then

                                    ' NICodeOrder numbers the rows 1, 2, 3 in the order they come
                                    ' back. The values carried from the previous row are reset
                                    ' once per employee.
                                    iCurrentPayNICodeOrder = 1

                                    iOLDNIGross = 0
                                    iOLDEE = 0
                                    iOLDER = 0
                                    iOLDNITotal = 0
                                    iOLDEeRebate = 0
                                    iOLDErRebate = 0
                                    iOLDNIEarnings = 0
                                    iOLDLELToETearn = 0
                                    iOLDUAPToUELEarn = 0
                                    iOLDET2ErTEarn = 0
                                    iOLDETToUELEarn = 0
                                    iOLDUELAboveEarn = 0
                                    iOLDUP2LELEarn = 0
                                    iOLDLEL2EeTEarn = 0
                                    iOLDEeT2ErTEarn = 0
                                    iOLDErT2UELEarn = 0

                                    ' Each row's figures are the brought-forward value plus the
                                    ' current value minus the figure stored for the previous row.
                                    ' Later rows therefore hold only what earlier rows do not
                                    ' already cover; see the trace at the NIGross line.
                                    For Each PayNI In PayNIs.CollectionObj

                                        ' The first row's pay key is kept so that the second row
                                        ' can check how many PayNI rows that pay has.
                                        If iCurrentPayNICodeOrder = 1 Then
                                            lngPayID = PayNI.FKPay
                                        End If

                                        ' At the second row, if the first row's pay has more than
                                        ' one PayNI row, the carried values are zeroed, and the
                                        ' second row is stored as its full brought-forward plus
                                        ' current figures. When that pay has a single PayNI row,
                                        ' or the select returns False, the subtraction stays in
                                        ' force.
                                        If iCurrentPayNICodeOrder = 2 Then
                                            PayNIsForPay = New clsPayNIs
                                            If gobjVELRERIX.TorteTecSelectEntityByFK("PayNI", "Pay", lngPayID, PayNIsForPay) Then
                                                If PayNIsForPay.Count > 1 Then
                                                    iOLDNIGross = 0
                                                    iOLDEE = 0
                                                    iOLDER = 0
                                                    iOLDNITotal = 0
                                                    iOLDEeRebate = 0
                                                    iOLDErRebate = 0
                                                    iOLDNIEarnings = 0
                                                    iOLDLELToETearn = 0
                                                    iOLDETToUELEarn = 0
                                                    iOLDUAPToUELEarn = 0
                                                    iOLDET2ErTEarn = 0
                                                    iOLDUELAboveEarn = 0
                                                    iOLDUP2LELEarn = 0
                                                    iOLDLEL2EeTEarn = 0
                                                    iOLDEeT2ErTEarn = 0
                                                    iOLDErT2UELEarn = 0

                                                End If
                                            End If
                                        End If

                                        EmployeeBFNI = New clsEmployeeBFNI

                                        With EmployeeBFNI

                                            .FKEmployee = Pay.FKEmployee
                                            .FKLUNICode = PayNI.FKLUNICode
                                            ' Worked example: row 1 with BFNIGrs 1,000 and NIGrs
                                            ' 200 stores 1,200. Row 2 with BFNIGrs 1,500 and NIGrs
                                            ' 300 sums to 1,800; it stores 600 while the carried
                                            ' 1,200 applies, or 1,800 if the carried values were
                                            ' zeroed at row 2.
                                            .NIGross = PayNI.BFNIGrs + PayNI.NIGrs - iOLDNIGross
                                            .NIEeRebate = PayNI.BFNIEeRebate + PayNI.NIEeRebate - iOLDEeRebate
                                            ' The rebate totals add up the stored per-row values
                                            ' and are written to the kept Pay further down.
                                            iEeRebate = iEeRebate + .NIEeRebate
                                            .NIErRebate = PayNI.BFNIErRebate + PayNI.NIErRebate - iOLDErRebate
                                            iErRebate = iErRebate + .NIErRebate

                                            ' Employee NI is reduced by the current period's
                                            ' rebate only, not by the brought-forward rebate;
                                            ' BFNIEE 100, NIEE 20 and NIEeRebate 5 with nothing
                                            ' carried give 115. The employer line below works the
                                            ' same way.
                                            .NIEe = PayNI.BFNIEE + PayNI.NIEE - PayNI.NIEeRebate - iOLDEE
                                            iEE = iEE + .NIEe
                                            .NIEr = PayNI.BFNIER + PayNI.NIER - PayNI.NIErRebate - iOLDER
                                            iER = iER + .NIEr
                                            ' NITotal is the sum of the stored employee and
                                            ' employer amounts, and the running iNITotal becomes
                                            ' the kept Pay's NITotal.
                                            .NITotal = .NIEe + .NIEr
                                            iNITotal = iNITotal + .NITotal
                                            .NIEarnings = PayNI.BFNIEarnings + PayNI.NIEarnings - iOLDNIEarnings
                                            .LELToETEarnings = PayNI.BFLEL2ETEarn + PayNI.LEL2ETEarn - iOLDLELToETearn
                                            .ETToUELEarnings = PayNI.BFET2UELEarn + PayNI.ET2UELEarn - iOLDETToUELEarn
                                            .ET2UAP = PayNI.BFET2UAP + PayNI.ET2UAP - iOLDUAPToUELEarn
                                            .UAP2UEL = PayNI.BFUAP2UEL + PayNI.UAP2UEL - iOLDET2ErTEarn
                                            .AboveUEL = PayNI.BFAboveUELEarn + PayNI.AboveUELEarn - iOLDUELAboveEarn
                                            .UpToLELEarnings = PayNI.BFUP2LELEarn + PayNI.UP2LELEarn - iOLDUP2LELEarn
                                            .LELToEeTEarnings = PayNI.BFLEL2EeTEarn + PayNI.LEL2EeTEarn - iOLDLEL2EeTEarn
                                            .EeTToErTEarnings = PayNI.BFEeT2ErTEarn + PayNI.EeT2ErTEarn - iOLDEeT2ErTEarn
                                            .ErTToUELEarnings = PayNI.BFErT2UELEarn + PayNI.ErT2UELEarn - iOLDErT2UELEarn
                                            .NICodeOrder = iCurrentPayNICodeOrder

                                            ' The values just stored become the amounts subtracted
                                            ' from the next row of this employee.
                                            iOLDNIGross = .NIGross
                                            iOLDEE = .NIEe
                                            iOLDER = .NIEr
                                            iOLDNITotal = .NITotal
                                            iOLDEeRebate = .NIEeRebate
                                            iOLDErRebate = .NIErRebate
                                            iOLDNIEarnings = .NIEarnings
                                            iOLDLELToETearn = .LELToETEarnings
                                            iOLDETToUELEarn = .ETToUELEarnings
                                            iOLDUAPToUELEarn = .ET2UAP
                                            iOLDET2ErTEarn = .UAP2UEL
                                            iOLDUELAboveEarn = .AboveUEL
                                            iOLDUP2LELEarn = .UpToLELEarnings
                                            iOLDLEL2EeTEarn = .LELToEeTEarnings
                                            iOLDEeT2ErTEarn = .EeTToErTEarnings
                                            iOLDErT2UELEarn = .ErTToUELEarnings

                                        End With
                                        ' The counter is raised before the insert; the row already
                                        ' holds its order number, so the first row inserted has
                                        ' order 1.
                                        iCurrentPayNICodeOrder = iCurrentPayNICodeOrder + 1
                                        bOK = gobjVELRERIX.TorteTecInsertEntity("EmployeeBFNI", EmployeeBFNI)


                                    Next

                                End If

                                'now delete prior pay and pay nis
                                'essentially you delete all but one pay when the employee is past by this routine
                                'the one held is relegated to an EEBF record
                                PriorPays = New clsPays

                                ' Every other Pay row of the employee is deleted, leaving only the
                                ' latest closed pay this loop is handling.
                                If gobjVELRERIX.TorteTecSelectEntityByFK("Pay", "Employee", Pay.FKEmployee, PriorPays) Then
                                    For Each PriorPay In PriorPays.CollectionObj
                                        If PriorPay.PKPay <> Pay.PKPay Then
                                            bOK = gobjVELRERIX.TorteTecDeleteEntity("Pay", PriorPay)
                                        End If
                                    Next
                                End If

                                'blank out common values
                                bOK = gobjVELRERIX.ClearTableObjectValues("Pay", True, Pay, ("dbl"))
                                ' After the blanking call, the kept pay is refilled with the
                                ' accumulated totals, so it carries the employee's brought-forward
                                ' figures as its own current-period values. Its NI totals come
                                ' from the sums built while the EmployeeBFNI rows were written.
                                Pay.GrossPay = EmployeeBF.GP
                                Pay.TaxGrs = EmployeeBF.TaxGrs
                                Pay.Tax = EmployeeBF.Tax
                                Pay.NetPay = EmployeeBF.NetPay
                                Pay.CFRound = EmployeeBF.Round
                                Pay.SSP = EmployeeBF.SSP
                                Pay.SMP = EmployeeBF.SMP
                                Pay.SMPReclaim = EmployeeBF.SMPReclaim
                                Pay.SAP = EmployeeBF.SAP
                                Pay.SAPReclaim = EmployeeBF.SAPReclaim
                                Pay.SPP = EmployeeBF.SPP
                                Pay.SPPReclaim = EmployeeBF.SPPReclaim
                                Pay.SLoanDedn = EmployeeBF.SLoan
                                Pay.TaxCredits = EmployeeBF.WFTC
                                Pay.NIEE = iEE
                                Pay.NIER = iER
                                Pay.NIEeRebate = iEeRebate
                                Pay.NIErRebate = iErRebate
                                Pay.NITotal = iNITotal
                                ' The values assigned above reach the database only through this
                                ' update.
                                bOK = gobjVELRERIX.TorteTecUpdateEntity("Pay", Pay)

                                ' The kept pay's old PayNI rows are deleted and then rebuilt from
                                ' the EmployeeBFNI rows inserted above, which is why those rows
                                ' are read back only after the NI loop has finished.
                                bOK = gobjVELRERIX.TorteTecDeleteEntityByFK("PayNI", "Pay", Pay.PKPay)

                                EmployeeBFNIs = New clsEmployeeBFNIs
                                bOK = gobjVELRERIX.TorteTecSelectEntityByFK("EmployeeBFNI", "Employee", Pay.FKEmployee, EmployeeBFNIs)
                                ' With no EmployeeBFNI rows for the employee, the kept pay is left
                                ' with no PayNI rows at all.
                                If EmployeeBFNIs.Count > 0 Then

                                    For Each EmployeeBFNI In EmployeeBFNIs.CollectionObj
                                        ' Each new PayNI row has every brought-forward column set
                                        ' to zero and its current columns taken from one
                                        ' EmployeeBFNI row, just as the Pay itself was treated.
                                        ' The three bands from LEL2EeTEarn to ErT2UELEarn are set
                                        ' to zero rather than copied.
                                        PayNI = New clsPayNI
                                        With PayNI
                                            .FKPay = Pay.PKPay
                                            .FKLUNICode = EmployeeBFNI.FKLUNICode
                                            .BFNIEarnings = 0
                                            .BFNIGrs = 0
                                            .BFUP2LELEarn = 0
                                            .BFLEL2ETEarn = 0
                                            .BFLEL2EeTEarn = 0
                                            .BFEeT2ErTEarn = 0
                                            .BFErT2UELEarn = 0
                                            .BFET2UELEarn = 0
                                            .BFET2UAP = 0
                                            .BFUAP2UEL = 0
                                            .BFAboveUELEarn = 0
                                            .BFNIEE = 0
                                            .BFNIER = 0
                                            .BFNITotal = 0
                                            .BFNIEeRebate = 0
                                            .BFNIErRebate = 0
                                            .BFNIEeRefund = 0
                                            .BFNIErRefund = 0
                                            .BFCOutEarn = 0
                                            .BFCOutContributions = 0
                                            .NIGrs = EmployeeBFNI.NIGross
                                            .UP2LELEarn = EmployeeBFNI.UpToLELEarnings
                                            .LEL2ETEarn = EmployeeBFNI.LELToETEarnings
                                            .LEL2EeTEarn = 0
                                            .EeT2ErTEarn = 0
                                            .ErT2UELEarn = 0
                                            .ET2UELEarn = EmployeeBFNI.ETToUELEarnings
                                            .ET2UAP = EmployeeBFNI.ET2UAP
                                            .UAP2UEL = EmployeeBFNI.UAP2UEL
                                            .AboveUELEarn = EmployeeBFNI.AboveUEL
                                            .NIEarnings = EmployeeBFNI.NIEarnings

                                            .NIEE = EmployeeBFNI.NIEe
                                            .NIER = EmployeeBFNI.NIEr
                                            ' NITotal is recomputed from the copied employee and
                                            ' employer amounts, which matches the NITotal stored
                                            ' on the EmployeeBFNI row.
                                            .NITotal = .NIEE + .NIER
                                            .NIEeRebate = EmployeeBFNI.NIEeRebate
                                            .NIErRebate = EmployeeBFNI.NIErRebate
                                            .NIHolAmt = 0
                                            .COutEarn = 0
                                            .COutContributions = 0
                                            .NIEeRefund = 0
                                            .NIEeRefund = 0
                                            .NIRefundNICode = ""

                                        End With
                                        bOK = gobjVELRERIX.TorteTecInsertEntity("PayNI", PayNI)

                                    Next

                                End If


                            End If

                        Next Pay

                        ' Shown once after the loop, whether or not any pay matched the ticked
                        ' frequencies.
                        DisplayInformationMessage("All selected employees have had their respective Employee Brought Forward Figures set and prior pay records deleted.")

                    End If

                End If

            End If

        Else

            DisplayWarningMessage("At least one pay frequency must be selected before Setting Employee B/F figures")

        End If

        ' The saved cursor is put back on every path that reaches here, including when nothing was
        ' processed.
        System.Windows.Forms.Cursor.Current = Cursor

        Pay = Nothing
        Pays = Nothing
        EmployeeBFs = Nothing
        EmployeeBF = Nothing

        Exit Sub

NextStatement:
        With Err()
            ' Only errors whose Source is "NORSAVEL" (any case) are relabelled with this handler's
            ' name; other sources are kept as they are.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.cmdSetEmpBFFigs_Click"
            End If
            Call DisplayErrorMessage(Err())
        End With

    End Sub

    ''' <summary>
    ''' Opens the tax district dialog modally and, once it closes, selects the tax reference it
    ''' returned.
    ''' </summary>
    Private Sub cmdTaxDistrict_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTaxDistrict.Click

        On Error GoTo NextStatement

        Dim objCompany As frmTaxDistrict
        Dim sTaxRef As String

        objCompany = New frmTaxDistrict
        With objCompany
            .ShowDialog()
            ' TaxRef is read after ShowDialog returns, while the dialog object is still
            ' referenced.
            sTaxRef = .TaxRef
        End With
        objCompany = Nothing
        ' The district list is reloaded before the returned reference is put in the combo and its
        ' name label is filled from mcolTaxDistricts.
        RefreshTaxDistricts()
        ' A Nothing or empty TaxRef leaves the current selection unchanged.
        If sTaxRef Is Nothing Then
        Else
            If sTaxRef.Length > 0 Then
                Me.cboTaxDistrict.Text = sTaxRef
                PopulateLabelsforTaxDistrict(Me.cboTaxDistrict, Me.lblTaxDistrictName, Me.mcolTaxDistricts)
            End If
        End If


NextExit:

        Exit Sub

NextStatement:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.cmdTaxDistrict_Click"
            End If
            Call DisplayErrorMessage(Err())
        End With
        ' After the error is shown, the handler leaves through NextExit.
        GoTo NextExit

    End Sub

    ''' <summary>
    ''' Moves the tab control on by one page each time this control receives focus.
    ''' </summary>
    Private Sub cmdTaxMoveNext_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)


        Me.tabCompany.SelectedIndex = Me.tabCompany.SelectedIndex + 1

    End Sub

    Private Sub frmCompany_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    ''' <summary>
    ''' On close with unsaved changes, asks whether to discard them. Yes releases the company lock
    ''' when an existing company is being edited, resets the controls and lets the form close; No
    ''' cancels the close.
    ''' </summary>
    Private Sub frmCompany_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing


        On Error GoTo NextStatement

        Dim intResponse As Integer
        Dim intResult As Integer
        Dim strMessage As String
        Dim strUserName As String
        Dim dtCurrentLockDate As Date
        Dim tblCompany As clsCompany
        Dim strMsg() As String

        If Me.Dirty Then
            ' Changes have been made
            strMessage = "Are you sure you want to lose the changes you have made to company: " & txtCompanyName.Text & " ?"
            intResponse = MsgBox(strMessage, MsgBoxStyle.Question + MsgBoxStyle.YesNo, gobjGlobalData.CurrentVariant.ApplicationTitle)
            If intResponse = MsgBoxResult.Yes Then
                If Me.ModificationMode = qgModificationModeEnum.qgModificationModeUpdate Then
                    strUserName = gobjGlobalData.CurrentUser.UserName
                    ' When the lock is released, the company's in-memory lock fields are cleared
                    ' through tblCompany, which is assigned from mobjCompany.
                    If LockUnlockCompany(mobjCompany.PKCompany, clsQTACBL.TorteTecRecLockEnum.qgReleaseLock, strUserName, dtCurrentLockDate) Then
                        tblCompany = mobjCompany
                        With tblCompany
                            .Locked = False
                            .LockedBy = ""
                            .LockedDate = DateNotDefined()
                        End With
                        tblCompany = Nothing
                    Else
                        ' When the lock cannot be released, a warning is joined from five parts,
                        ' with the date turned into text under Option Strict Off, and the close
                        ' still goes ahead.
                        ReDim strMsg(4)
                        strMsg(0) = "Company record was locked by "
                        strMsg(1) = strUserName
                        strMsg(2) = " at "
                        strMsg(3) = dtCurrentLockDate
                        strMsg(4) = "."
                        DisplayWarningMessage(String.Concat(strMsg))
                    End If
                End If
                ' The controls are refilled from the stored company and bank account when records
                ' exist, otherwise cleared and set to defaults, so the discarded edits no longer
                ' show on the form.
                If mrstCompanys.RecordCount > 0 Then
                    Call PopulateCompanyControls(mobjCompany)
                    Call PopulateBankAccountControls(mobjBankAccount)
                Else
                    Call ClearControls(Me)
                    Call Me.SetDefaultValues()
                End If
                Call TidyForm()
                e.Cancel = False
            Else
                '' User chose No.
                e.Cancel = True
            End If
        Else
            '' No changes were made. Just exit
            Call TidyForm()
        End If

NextExit:
        Exit Sub

NextStatement:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                ' Errors in this handler are labelled with the name Form_Unload.
                .Source = "frmCompany.Form_Unload"
            End If
            Call DisplayErrorMessage(Err())
        End With
        GoTo NextExit

    End Sub

    Private Sub frmCompany_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' F1 opens help for this form.
        If e.KeyCode = Keys.F1 Then
            ShowHelp(Me)
        End If

    End Sub

    Private Sub frmCompany_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        On Error GoTo NextStatement

        ' All setup for the form is done by Initialise; an error there is shown and the handler
        ' then exits normally.
        Call Initialise()

NextExit:

        Exit Sub

NextStatement:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.Form_Load"
            End If
            Call DisplayErrorMessage(Err())
        End With
        GoTo NextExit

    End Sub

    Private Sub cmdAddNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAddNew.Click

        On Error GoTo NextStatement

        ' Adding a company is handed to ModificationActions with the add-new action, which does
        ' all the work.
        Call Me.ModificationActions(qgModificationActionEnum.qgModificationActionAddNew)

NextExit:

        Exit Sub

NextStatement:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.cmdAddNew_Click"
            End If
            Call DisplayErrorMessage(Err())
        End With
        GoTo NextExit


    End Sub

    Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click

        On Error GoTo NextStatement

        ' Deletion is refused while exactly one company record remains, so the last company cannot
        ' be removed; otherwise ModificationActions carries out the delete.
        If mrstCompanys.RecordCount = 1 Then
            DisplayValidationMessage("You must have at least one company.")
        Else
            Call ModificationActions(qgModificationActionEnum.qgModificationActionDelete)
        End If

NextExit:

        Exit Sub

NextStatement:
        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.cmdDelete_Click"
            End If
            Call DisplayErrorMessage(Err())
        End With
        GoTo NextExit


    End Sub

End Class
