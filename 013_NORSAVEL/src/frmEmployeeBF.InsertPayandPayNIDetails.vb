' Saves the brought-forward NI and pay entries typed on the employee form. UpdateEmployeeBFNIs
' validates each NI row held in mcolEmployeeBFNIs, then inserts, updates or deletes it through
' gobjVELRERIX. InsertPayandPayNIDetails builds one opening Pay record from the employee object
' and the form's amounts, then adds one PayNI row per NI slot in use. Both methods treat the three
' cboNICode combos as fixed slots 0 to 2, where "(None)" marks a slot as unused. They also rely on
' gobjGlobalData for the current employee, company, user and tax year.
Option Strict Off
Option Explicit On

Imports VELRERIX

Partial Friend Class frmEmployeeBF
	Inherits System.Windows.Forms.Form

	
	''' <summary>
	''' Returns True only when the last row processed was saved. A row that fails validation or a
	''' failed insert, update or delete ends the loop and returns False, and rows saved before it
	''' stay saved. An empty collection also returns False, because blnTemp keeps its default.
	''' </summary>
	Private Function UpdateEmployeeBFNIs(ByVal vlngFKEmployee As Integer) As Boolean
		
		' Any runtime error jumps to the handler at the end, which raises it again to the caller.
		On Error GoTo UpdateEmployeeBFNIsError
		
		Dim blnInsert As Boolean
		Dim objEmployeeBFNI As clsEmployeeBFNI
		Dim objEmployeeBFNIClass As clsEmployeeBFNI
		Dim ctlTemp As System.Windows.Forms.Control
		Dim lngTemp As Integer
		Dim blnTemp As Boolean
		Dim intCounter As Integer
		Dim objTALMEVIKError As clsTALMEVIKErrors
		
		ctlTemp = Nothing
        ' Runs before the loop, which reads mcolEmployeeBFNIs.
        CopyControlsToEmployeeBFNICollection()
		' intCounter is the 1-based row position. The control arrays are indexed from 0, so row n
		' reads txtPKEmployeeBFNI(n - 1) and cboNICode(n - 1).
		intCounter = 1
		
        ' objEmployeeBFNI and objEmployeeBFNIClass refer to the same object on each pass, so a
        ' value set through either one is seen by both.
        For Each objEmployeeBFNIClass In mcolEmployeeBFNIs.CollectionObj
            objEmployeeBFNI = objEmployeeBFNIClass
            blnInsert = False
            ' The employee key is set before validation and before the save, so both of them see
            ' it.
            objEmployeeBFNIClass.FKEmployee = vlngFKEmployee
            ' A new error collection per row keeps one row's errors from showing up under the next
            ' row.
            objTALMEVIKError = New clsTALMEVIKErrors
            If gobjVELRERIX.TorteTecValidateEmployeeBFNI(objEmployeeBFNIClass, objTALMEVIKError) Then
                blnInsert = True
            Else
                DisplayTorteTec2ValidationErrors(objTALMEVIKError, "Insert new", blnInsert, False, False)
                ' Only the first error item is checked. Focus moves only when that error is an
                ' error rather than a lesser importance.
                If objTALMEVIKError.Item(1).ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrImpError Then
                    ' The control is found by its tag, which is the property name followed by the
                    ' row number. For example, a property error on the second row looks for that
                    ' name followed by "2".
                    If GetControlFromTagProperty(objTALMEVIKError.Item(1).ErrorPropertyName & CStr(intCounter), Me, ctlTemp, lngTemp) = True Then
                        SetFocusByTagDetails(ctlTemp, lngTemp)
                    End If
                End If
            End If
            If blnInsert = True Then
                ' Select Case True takes the first case that holds. A row with no stored key and
                ' "(None)" chosen has nothing to save and counts as saved.
                Select Case True

                    'Add new record
                    Case txtPKEmployeeBFNI(intCounter - 1).Text = "" And cboNICode(intCounter - 1).Text <> "(None)"
                        objEmployeeBFNI.FKEmployee = vlngFKEmployee
                        ' The new key is not read back here; -1 is passed as the third argument.
                        blnTemp = gobjVELRERIX.TorteTecInsertEntity("EmployeeBFNI", objEmployeeBFNI, -1)

                        'Update existing
                    Case txtPKEmployeeBFNI(intCounter - 1).Text <> "" And cboNICode(intCounter - 1).Text <> "(None)"
                        blnTemp = gobjVELRERIX.TorteTecUpdateEntity("EmployeeBFNI", objEmployeeBFNI)

                        'Delete existing record
                    Case txtPKEmployeeBFNI(intCounter - 1).Text <> "" And cboNICode(intCounter - 1).Text = "(None)"
                        blnTemp = gobjVELRERIX.TorteTecDeleteEntity("EmployeeBFNI", objEmployeeBFNI)
                        ' Clearing the key box means that if a code is chosen for this row again,
                        ' the next save takes the insert case instead of updating a record that no
                        ' longer exists.
                        Me.txtPKEmployeeBFNI(intCounter - 1).Text = ""
                    Case Else
                        blnTemp = True
                End Select
            Else
                ' A row that failed validation counts as a failure, so the loop stops at it.
                blnTemp = False
            End If
            
            objEmployeeBFNI = Nothing
            
            ' Stops at the first failure. intCounter only moves on after a success, so it stays in
            ' step with the collection.
            If blnTemp = False Then
                Exit For
            Else
                intCounter = intCounter + 1
            End If

        Next
        objEmployeeBFNIClass = Nothing
		objTALMEVIKError = Nothing
		
		' The result is that of the last row reached.
		UpdateEmployeeBFNIs = blnTemp
		
		Exit Function
		
UpdateEmployeeBFNIsError: 
		With Err
			' The comparison ignores case. Only errors whose source is "NORSAVEL" get this
			' method's name; other sources are passed on unchanged.
			If UCase(.Source) = "NORSAVEL" Then
				.Source = "frmEmployeeBF.UpdateEmployeeBFNIs"
			End If
			' Raises the error again with the same number and description, so the caller decides
			' how to handle it.
			.Raise(Err.Number, .Source, Err.Description)
		End With
		
	End Function
	
	''' <summary>
	''' Builds the opening Pay record from the employee and the amounts entered. If that insert
	''' succeeds, it adds one PayNI row for each NI code that is not "(None)". The result is that of
	''' the Pay insert, and False if any PayNI insert fails.
	''' </summary>
	Private Function InsertPayandPayNIDetails(ByVal vlngFKEmployee As Integer, ByRef vobjEmployee As clsEmployee, ByVal vlngTaxWM As Integer) As Boolean
        'this function will insert a pay and paynicodes records
        Dim mobjPay As clsPay
        Dim mobjPayNI As clsPayNI
        Dim intLoopCounter1 As Integer
        Dim blnReturnFromInserting As Boolean
        Dim lngFKPay As Integer
        Dim objPayFrequencys As clsLUPayFrequencys
        Dim intNoWksPay As Integer
        Dim strPayFrequency As String = ""
        Dim dblNILEL As Double
        Dim dblEarnglimit(2) As Double
        Dim dblPt2St(2) As Double
        Dim dblSt2Uel(2) As Double
        Dim dblLel2Pt(2) As Double
        Dim dblUp2Lel(2) As Double
        Dim dblTotalNI(2) As Double
        Dim sngEeNI(2) As Double
        Dim sngErNI(2) As Double
        Dim dblEeContribRbte(2) As Double
        Dim dblErContribRbte(2) As Double
        Dim dblTotalNI2Entity(2) As Double
        Dim dblNIEarnings2Entity(2) As Double
        Dim objDataItem As DataItem
        Dim lngTempID As Long
        Dim intLoopCounter As Integer

        mobjPay = New clsPay
        ' The lower-earnings threshold is looked up for the current employee in gobjGlobalData,
        ' not for vlngFKEmployee. It is used later to zero the PayNI earnings that fall below it.
        dblNILEL = GetNILELForEmployee(CInt(gobjGlobalData.CurrentEmployee.PKEmployee))

        With mobjPay
            .FKEmployee = vlngFKEmployee
            .FKDivision = vobjEmployee.FKDivision
            .FKDepartment = vobjEmployee.FKDepartment
            .FKLocation = vobjEmployee.FKLocation
            .FKLUTaxYear = gobjGlobalData.PKLUTaxYear
            .FKLUPayFrequency = vobjEmployee.FKLUPayFrequency
            .FKLUNICode = vobjEmployee.FKLUNICode
            .FKLUPaymentMethod = vobjEmployee.FKLUPaymentMethod
            .QPayMode = gobjGlobalData.CurrentUser.QPayMode
            .TaxWM = vlngTaxWM
            .PayWM = vlngTaxWM
            ' PayWM is set on the line above, so GetPayDate receives the period just assigned.
            .PayDate = GetPayDate(.PayWM)
            .TaxCode = vobjEmployee.CurTaxCode
            .CumulativeTaxBasis = vobjEmployee.CumulativeTaxBasis
            .Director = vobjEmployee.Director
            .DirectorDate = vobjEmployee.DirectorDate

            .BFNIEarnings = 0
            .BFNIGrs = 0
            .BFSSP = 0
            .BFSMP = 0
            .BFSPP = 0
            .BFSAP = 0
            .BFSLoan = 0
            .BFWFTC = 0
            .P45GP = vobjEmployee.P45GP
            .P45Tax = vobjEmployee.P45Tax

            .BFGP = 0
            .BFTax = 0
            .BFKTax = 0
            .BFRound = 0
            .BFHolsTaken = 0

            'Should update the Pay record with the frequency of pay from the employee record

            Dim blnReturn As Boolean
            ' intLoopCounter is used here as the lookup key. It is reused later as the PayNI loop
            ' index.
            intLoopCounter = gobjGlobalData.CurrentEmployee.FKLUPayFrequency
            objPayFrequencys = New clsLUPayFrequencys
            blnReturn = gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", _
                                                         intLoopCounter, _
                                                         objPayFrequencys)

            ' Maps the frequency name to NoWksPay. A name not listed leaves intNoWksPay at 0.
            Select Case objPayFrequencys.Item(1).PayFrequency
                Case "Weekly"
                    intNoWksPay = 1
                Case "2-weekly"
                    intNoWksPay = 2
                Case "4-weekly"
                    intNoWksPay = 4
                Case "Monthly"
                    intNoWksPay = 1
                Case "Quarterly"
                    intNoWksPay = 3
                Case "Half-Yearly"
                    intNoWksPay = 6
                Case "Annual"
                    intNoWksPay = 12
            End Select
            .NoWksPay = intNoWksPay
            strPayFrequency = objPayFrequencys.Item(1).PayFrequency

            'Hours and rates used when entering BF in weekly, 2-weekly and monthly payroll card

            Select Case strPayFrequency
                ' For week-based frequencies, hourly staff get standard hours times weeks in the
                ' period. For example, 37.5 standard hours on "2-weekly" gives 75 hours.
                Case "Weekly", "2-weekly", "4-weekly"
                    If vobjEmployee.Salaried Then
                        .BasicHrs = 0
                        .BasicRate = 0
                    Else
                        .BasicHrs = vobjEmployee.StdHours * .NoWksPay
                        .BasicRate = vobjEmployee.PayRate
                    End If
                Case Else
                    ' Salaried employees get zero hours and zero rate here, whatever the branch.
                    If vobjEmployee.Salaried Then
                        If vobjEmployee.ProRataFirstPayment And vobjEmployee.LastPayWM < 1 And gobjGlobalData.PayFrequency = qgPayFrequencyEnum.qgPayFrequencyMonthly Then
                            .BasicHrs = 0
                            .BasicRate = 0
                        Else
                            .BasicHrs = 0
                            .BasicRate = 0
                        End If
                    Else
                        ' For the other frequencies, hours are scaled by the periods in a year.
                        ' Monthly gives 12 / 1 = 12, so 120 standard hours becomes 10. Quarterly
                        ' gives 12 / 3 = 4, so it becomes 30. With an unlisted frequency the
                        ' divisor is 12 / 0, which is infinity as a Double, so the hours come out
                        ' as 0.
                        .BasicHrs = vobjEmployee.StdHours / (12 / intNoWksPay)
                        .BasicRate = vobjEmployee.PayRate
                    End If
            End Select

            .ProRataDaysWorked = vobjEmployee.ProRataDaysWorked
            .ProRataDaysInPeriod = -1

            .SSPDays = 0
            .SSPAmount = 0
            .SSPStdDays = vobjEmployee.SSPQualifyingDays
            .SSPBasicAdj = 0
            ' Each amount box follows the same rule: blank means 0, otherwise CDbl. Non-numeric
            ' text makes CDbl throw, and this function has no handler, so the error goes to the
            ' caller.
            If txtSMPPaid.Text = "" Then
                .SMP = 0
            Else
                .SMP = CDbl(txtSMPPaid.Text)

            End If

            If txtOSPP.Text = "" Then
                .OSPP = 0
            Else
                .OSPP = CDbl(txtOSPP.Text)

            End If

            If txtShPP.Text = "" Then
                .SharedPL = 0
            Else
                .SharedPL = CDbl(txtShPP.Text)

            End If

            If txtSAPPaid.Text = "" Then
                .SAP = 0
            Else
                .SAP = CDbl(txtSAPPaid.Text)
            End If

            .HolDays = 0

            .CalculateStudentLoan = vobjEmployee.StudentLoan
            If txtStudentLoan.Text = "" Then
                .SLoanDedn = 0
            Else
                .SLoanDedn = CDbl(Me.txtStudentLoan.Text)
            End If

            .NICars = 0

            ' BasicPay is only set when a gross pay figure is entered. A blank box leaves it at
            ' the class default.
            If txtGrossPay.Text = "" Then
                .GrossPay = 0
            Else
                .GrossPay = CDbl(txtGrossPay.Text)
                .BasicPay = CDbl(txtGrossPay.Text)
            End If

            If txtTaxGrs.Text = "" Then
                .TaxGrs = 0
            Else
                .TaxGrs = CDbl(txtTaxGrs.Text)
            End If

            'if the TaxGrs is 0 then set it to the Gross Pay
            If .TaxGrs = 0 Then .TaxGrs = .GrossPay

            ' This is taken after the fallback above. For example, a blank taxable gross with
            ' gross pay 500 sets both TaxGrs and CFTotalTaxablePayTD to 500.
            .CFTotalTaxablePayTD = .TaxGrs

            ' These 999 values are replaced by the NI sums just before the insert, so 999 is never
            ' what gets saved.
            .NIEE = 999
            .NIER = 999
            .NITotal = 999
            .NIEeRebate = 999
            .NIErRebate = 999

            If txtTaxPaid.Text = "" Then
                .Tax = 0
            Else
                .Tax = CDbl(txtTaxPaid.Text)
            End If


            .NIEeRefund = 0
            .NIErRefund = 0
            .NIRefundNICode = ""

            If Me.txtNetPay.Text = "" Then
                .NetPay = 0
            Else
                .NetPay = CDbl(Me.txtNetPay.Text)
            End If

            .PayForPeriod = 0
            .PayCF = 0
            .CFPeriods = -1
            .KTaxUnpaid = 0
            .PensionablePay = 0
            .PensionDeductions = 0
            .OtherDeductions = 0

            If txtRounding.Text = "" Then
                .CFRound = 0
            Else
                .CFRound = CDbl(Me.txtRounding.Text)
            End If


            ' True only when the employee's calculation type is gross-to-net.
            .GrossToNet = (vobjEmployee.CalculationType = qgCalculationTypeEnum.qgCalculationTypeGrossToNet)
            ' Only the up-to-LEL company NIC method gives an exact NI method.
            If gobjGlobalData.CurrentCompany.NICMethod = qgNICMethodEnum.qgNICMethodUpToLEL Then
                .ExactNICMethod = True
            Else
                .ExactNICMethod = False
            End If
            .PayStatus = modEnums.qgPayStatus.qgPayStatusProcessed

            'this pay record is the first Pay record and its not part of a linked list so FKPayBF, FKPayCF  wil all be the same

            .FKPayBackProcessFirst = -1
            .FKPayBackProcessPrevious = -1
            .FKPayBackProcessNext = -1
            .CreationDate = Now

            'so it will be easier to detect if any zero taxed employees are set to a mthly frequency of pay

            .PrintAssistantRecord = False

            ' Set only when a tax period other than "0" is chosen. Otherwise ReportsIgnore keeps
            ' its default.
            If Not Me.cboTaxPeriod.Text = "0" And Not Me.cboTaxPeriod.Text = "" Then
                .ReportsIgnore = True
            End If

            .CFHolsTaken = vobjEmployee.HolsTaken
            .HolAllowance = vobjEmployee.HolsAllowance
            .HolidayHours = vobjEmployee.HolidayHours

            If txtFreePay.Text = "" Then
                .CFTotalFreePayTD = 0
            Else
                .CFTotalFreePayTD = CDbl(txtFreePay.Text)
            End If

            .BFTaxGrs = 0
            .NIRecalcFromPeriod = -1

        End With

        'Begin NI Processing
        'NB for BF processing , Tax deduction is not required , as it is entered on the form

        For intLoopCounter1 = 0 To 2 'The maximum No of NICode is 3
            ' Every slot is zeroed first, so a slot set to "(None)" adds 0 to the totals below.
            dblUp2Lel(intLoopCounter1) = 0
            dblLel2Pt(intLoopCounter1) = 0
            dblPt2St(intLoopCounter1) = 0
            dblSt2Uel(intLoopCounter1) = 0
            dblEarnglimit(intLoopCounter1) = 0
            dblTotalNI(intLoopCounter1) = 0
            sngEeNI(intLoopCounter1) = 0
            sngErNI(intLoopCounter1) = 0
            dblEeContribRbte(intLoopCounter1) = 0
            dblErContribRbte(intLoopCounter1) = 0
            dblTotalNI2Entity(intLoopCounter1) = 0
            dblNIEarnings2Entity(intLoopCounter1) = 0
        Next
        ' Each slot reads its own fixed set of text boxes. Unlike the pay amounts, there is no
        ' blank check here, so an empty box in a used slot makes CDbl throw.
        If cboNICode(0).Text <> "(None)" Then
            dblUp2Lel(0) = CDbl(txtUptoLEL0.Text)
            dblLel2Pt(0) = CDbl(txtLELtoPT0.Text)
            dblPt2St(0) = CDbl(txtPTtoST0.Text)
            dblSt2Uel(0) = CDbl(txtSTtoUEL0.Text)
            dblEarnglimit(0) = CDbl(txtAboveUEL0.Text)
            dblTotalNI(0) = CDbl(txtTotalNI0.Text)
            sngEeNI(0) = CDbl(txtEeNI0.Text)
            sngErNI(0) = CDbl(txtErNI0.Text)
        End If

        If cboNICode(1).Text <> "(None)" Then
            dblUp2Lel(1) = CDbl(txtUptoLEL1.Text)
            dblLel2Pt(1) = CDbl(txtLELtoPT1.Text)
            dblPt2St(1) = CDbl(txtPTtoST1.Text)
            dblSt2Uel(1) = CDbl(txtSTtoUEL1.Text)
            dblEarnglimit(1) = CDbl(txtAboveUEL1.Text)
            dblTotalNI(1) = CDbl(txtTotalNI1.Text)
            sngEeNI(1) = CDbl(txtEeNI1.Text)
            sngErNI(1) = CDbl(txtErNI1.Text)

        End If

        If cboNICode(2).Text <> "(None)" Then
            dblUp2Lel(2) = CDbl(txtUptoLEL2.Text)
            dblLel2Pt(2) = CDbl(txtLELtoPT2.Text)
            dblPt2St(2) = CDbl(txtPTtoST2.Text)
            dblSt2Uel(2) = CDbl(txtSTtoUEL2.Text)
            dblEarnglimit(2) = CDbl(txtAboveUEL2.Text)
            dblTotalNI(2) = CDbl(txtTotalNI2.Text)
            sngEeNI(2) = CDbl(txtEeNI2.Text)
            sngErNI(2) = CDbl(txtErNI2.Text)
        End If

        ' NI gross per slot adds all five bands, including the amount above the UEL. Earnings per
        ' slot leave that band out. For example, bands of 100, 50, 20, 0 and 30 give a gross of
        ' 200 and earnings of 170.
        dblTotalNI2Entity(0) = dblUp2Lel(0) + dblLel2Pt(0) + _
        dblPt2St(0) + dblSt2Uel(0) + dblEarnglimit(0)
        dblTotalNI2Entity(1) = dblUp2Lel(1) + dblLel2Pt(1) + _
        dblPt2St(1) + dblSt2Uel(1) + dblEarnglimit(1)
        dblTotalNI2Entity(2) = dblUp2Lel(2) + dblLel2Pt(2) + _
        dblPt2St(2) + dblSt2Uel(2) + dblEarnglimit(2)

        'calculate the total NI Earnings for each Entity
        'NB earnings exclude the earnings limit.
        dblNIEarnings2Entity(0) = dblUp2Lel(0) + dblLel2Pt(0) + _
        dblPt2St(0) + dblSt2Uel(0)
        dblNIEarnings2Entity(1) = dblUp2Lel(1) + dblLel2Pt(1) + _
        dblPt2St(1) + dblSt2Uel(1)
        dblNIEarnings2Entity(2) = dblUp2Lel(2) + dblLel2Pt(2) + _
        dblPt2St(2) + dblSt2Uel(2)

        ' The Pay totals add up all three slots. Unused slots contribute 0.
        mobjPay.BFNIGrs = dblTotalNI2Entity(0) + dblTotalNI2Entity(1) + dblTotalNI2Entity(2)

        mobjPay.BFNIEarnings = dblNIEarnings2Entity(0) + dblNIEarnings2Entity(1) + dblNIEarnings2Entity(2)
        mobjPay.NITotal = dblTotalNI(0) + dblTotalNI(1) + dblTotalNI(2)
        mobjPay.NIEE = sngEeNI(0) + sngEeNI(1) + sngEeNI(2)
        mobjPay.NIER = sngErNI(0) + sngErNI(1) + sngErNI(2)
        ' The rebate arrays are only ever zeroed, so both rebates are stored as 0.
        mobjPay.NIEeRebate = dblEeContribRbte(0) + dblEeContribRbte(1) + dblEeContribRbte(2)
        mobjPay.NIErRebate = dblErContribRbte(0) + dblErContribRbte(1) + dblErContribRbte(2)

        mobjPay.BroughtForward = True


        ' The PayNI rows below take their FKPay from lngFKPay after this call.
        blnReturnFromInserting = gobjVELRERIX.TorteTecInsertEntity("Pay", mobjPay, lngFKPay)


        ' PayNI rows are only written when the Pay insert succeeded. Otherwise the function
        ' returns False and writes nothing more.
        If blnReturnFromInserting = True Then

            For intLoopCounter = 0 To 2
                If Not Me.cboNICode(intLoopCounter).Text = "(None)" Then
                    mobjPayNI = New clsPayNI
                    With mobjPayNI
                        .FKPay = lngFKPay
                        ' The NI code key is the ID of the DataItem selected in that slot's combo.
                        objDataItem = Me.cboNICode(intLoopCounter).Items(Me.cboNICode(intLoopCounter).SelectedIndex)
                        lngTempID = CLng(objDataItem.ID)
                        .FKLUNICode = lngTempID

                        .BFNIEarnings = 0
                        .BFNIGrs = 0
                        .BFUP2LELEarn = 0
                        .BFLEL2ETEarn = 0
                        .BFLEL2EeTEarn = 0
                        .BFEeT2ErTEarn = 0
                        .BFErT2UELEarn = 0
                        .BFET2UELEarn = 0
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
                        .LEL2EeTEarn = 0
                        .EeT2ErTEarn = 0
                        .ErT2UELEarn = 0
                        .ET2UELEarn = 0
                        .LELToSecTEarn = 0
                        .SecTToPriTEarn = 0
                        .PriTToUAPEarn = 0
                        .SecTToUAPEarn = 0
                        .NIEeRebate = 0
                        .NIErRebate = 0
                        .NIHolAmt = 0
                        .COutEarn = 0
                        .COutContributions = 0
                        .NIEeRefund = 0
                        .NIEeRefund = 0
                        .NIRefundNICode = ""
                        ' Fault 7596
                        .BFET2UAP = 0
                        .BFUAP2UEL = 0
                        ' Copies the band amounts and contributions of the matching slot into this
                        ' PayNI row.
                        Select Case intLoopCounter
                            Case 0
                                .UP2LELEarn = dblUp2Lel(0)
                                .LELToPriTEarn = dblLel2Pt(0)
                                .PriTToSecTEarn = dblPt2St(0)
                                .SecT2UEL = dblSt2Uel(0)
                                .AboveUELEarn = dblEarnglimit(0)
                                .NIEE = sngEeNI(0)
                                .NIER = sngErNI(0)
                                .NITotal = dblTotalNI(0)
                            Case 1
                                .UP2LELEarn = dblUp2Lel(1)
                                .LELToPriTEarn = dblLel2Pt(1)
                                .PriTToSecTEarn = dblPt2St(1)
                                .SecT2UEL = dblSt2Uel(1)
                                .AboveUELEarn = dblEarnglimit(1)
                                .NIEE = sngEeNI(1)
                                .NIER = sngErNI(1)
                                .NITotal = dblTotalNI(1)
                            Case 2
                                .UP2LELEarn = dblUp2Lel(2)
                                .LELToPriTEarn = dblLel2Pt(2)
                                .PriTToSecTEarn = dblPt2St(2)
                                .SecT2UEL = dblSt2Uel(2)
                                .AboveUELEarn = dblEarnglimit(2)
                                .NIEE = sngEeNI(2)
                                .NIER = sngErNI(2)
                                .NITotal = dblTotalNI(2)
                        End Select
                        ' Fault 7596
                        .NIGrs = .UP2LELEarn + .LELToPriTEarn + .PriTToSecTEarn + .SecT2UEL + .AboveUELEarn
                        ' As with the slot totals, NIGrs includes the above-UEL band and
                        ' NIEarnings leaves it out.
                        .NIEarnings = .UP2LELEarn + .LELToPriTEarn + .PriTToSecTEarn + .SecT2UEL
                        ' If NIEarnings < NILEL then set BFNI earnings to zero
                        If .NIEarnings < dblNILEL Then
                            ' For example, with a threshold of 120 and bands of 100, 0, 0 and 0,
                            ' earnings of 100 fall below it, so earnings and the up-to-LEL band
                            ' become 0. NIGrs keeps 100, and the Pay totals above are not changed.
                            .NIEarnings = 0
                            .UP2LELEarn = 0
                        End If
                    End With

                    ' A failed PayNI insert makes the function return False.
                    If gobjVELRERIX.TorteTecInsertEntity("PayNI", mobjPayNI, -1) = False Then
                        ' The loop keeps going after a failed insert, so later slots are still
                        ' written even though the result is False.
                        blnReturnFromInserting = False
                    End If

                End If

            Next intLoopCounter
        End If

        mobjPay = Nothing
        mobjPayNI = Nothing

        ' True only when the Pay insert and every PayNI insert succeeded.
        InsertPayandPayNIDetails = blnReturnFromInserting

    End Function
End Class
