' Dumps the properties of a payroll calculation object to the debug output. It also turns the
' comma-separated key tag on the selected company tree node into department, division and location
' keys for a report, reads and advances a stored batch counter, and fills a combo box with
' modifiable addition/deduction codes. PopDeptDivLocForRptVal drives the key path: it reads the
' node tag, seeds all three keys with -1, and hands the tag to ReturnDeptDivLocPK, which routes
' one value per level through ReturnLevelValueforDivDeptLoc. Batch numbers live in a BatchNumber
' entity reached through the global gobjVELRERIX object, and only the first item of each selection
' is used. Every function traps errors and re-raises them, putting its own name in the source only
' when the source is NORSAVEL.
Option Strict Off
Option Explicit On

Imports VELRERIX
Imports System.Diagnostics
Partial Module modMain

    ''' <summary>
    ''' Writes a fixed set of PAYEX property values to the debug listener, one "name = value" line
    ''' each, then returns True. Debug.Print is compiled only when the DEBUG symbol is defined, so a
    ''' release build prints nothing but still evaluates nothing here either.
    ''' </summary>
    Public Function PrintPAYEPropertyValues(ByVal vobjPAYEX As BELDAVO.PAYEX) As Boolean

        On Error GoTo PrintPAYE
        Dim objPAYEX As BELDAVO.PAYEX
        objPAYEX = vobjPAYEX

        Debug.Print("PAYE Properties")
        Debug.Print("===============")
        Debug.Print("")
        Debug.Print(".AddPayTD = " & objPAYEX.AddPayTD)
        Debug.Print(".AdjPens = " & objPAYEX.AdjPens)
        Debug.Print(".App = " & objPAYEX.APP)
        Debug.Print(".BasicPay = " & objPAYEX.BasicPay)
        Debug.Print(".BFKTax = " & objPAYEX.BFKTax)
        Debug.Print(".BFNIEE = " & objPAYEX.BFNIEE)
        Debug.Print(".BFNIPayTD = " & objPAYEX.BFNIPayTD)
        Debug.Print(".BFPayTD = " & objPAYEX.BFPayTD)
        Debug.Print(".BFTaxDue = " & objPAYEX.BFTaxDue)
        Debug.Print(".BFTaxPaid = " & objPAYEX.BFTaxPaid)
        Debug.Print(".CFKTax = " & objPAYEX.CFKTax)
        Debug.Print(".CFPayTD = " & objPAYEX.CFPayTD)
        Debug.Print(".CFTaxPaid = " & objPAYEX.CFTaxPaid)
        Debug.Print(".DedNoTaxNIC = " & objPAYEX.DedNoTaxNIC)
        Debug.Print(".DedNoTaxNoNIC = " & objPAYEX.DedNoTaxNoNIC)
        Debug.Print(".DedTaxNIC = " & objPAYEX.DedTaxNIC)
        Debug.Print(".DedTaxNoNIC = " & objPAYEX.DedTaxNoNIC)
        Debug.Print(".DirDate = " & objPAYEX.DirDate)
        Debug.Print(".Director = " & objPAYEX.Director)
        Debug.Print(".EePens1 = " & objPAYEX.EePens1)
        Debug.Print(".EePens2 = " & objPAYEX.EePens2)
        Debug.Print(".EePens2 = " & objPAYEX.EePens2)
        Debug.Print(".EeT2ErTEarn = " & objPAYEX.EeT2ErTEarn)
        Debug.Print(".EmergencyTaxCode = " & objPAYEX.EmergencyTaxCode)
        Debug.Print(".ErPens1 = " & objPAYEX.ErPens1)
        Debug.Print(".ErPens2 = " & objPAYEX.ErPens2)
        Debug.Print(".ErRebate = " & objPAYEX.ErRebate)
        Debug.Print(".ET2UAPEarn = " & objPAYEX.ET2UAPEarn)
        Debug.Print(".UAP2UELEarn = " & objPAYEX.UAP2UELEarn)
        Debug.Print(".FreePayTD = " & objPAYEX.FreePayTD)
        Debug.Print(".Gpointer = " & objPAYEX.Gpointer)
        Debug.Print(".KRegLimit = " & objPAYEX.KRegLimit)
        Debug.Print(".KTaxDue = " & objPAYEX.KTaxDue)
        Debug.Print(".LEL2EeTEarn = " & objPAYEX.LEL2EeTEarn)
        Debug.Print(".MaxRate = " & objPAYEX.MaxRate)
        Debug.Print(".Message = " & objPAYEX.Message)
        Debug.Print(".N2GCnt = " & objPAYEX.N2GCnt)
        Debug.Print(".N2GPayAdj = " & objPAYEX.N2GPayAdj)
        Debug.Print(".NetPay = " & objPAYEX.NetPay)
        Debug.Print(".NICalc = " & objPAYEX.NICalc)
        ' Only index 0 of each band array is printed; the other entries are not shown.
        Debug.Print(".NICBandA = " & objPAYEX.NICBandA(0))
        Debug.Print(".NICBandM = " & objPAYEX.NICBandM(0))
        Debug.Print(".NICBandW = " & objPAYEX.NICBandW(0))
        Debug.Print(".NICErHol = " & objPAYEX.NICErHol)
        Debug.Print(".NICode = " & objPAYEX.NICode)
        Debug.Print(".NIContOut = " & objPAYEX.NIContOut)
        ' NICRates is two-dimensional and only element (0, 0) is printed.
        Debug.Print(".NICRates = " & objPAYEX.NICRates(0, 0))
        Debug.Print(".NIEE = " & objPAYEX.NIEE)
        Debug.Print(".NIEEPaid = " & objPAYEX.NIEEPaid)
        Debug.Print(".NIEeRebate = " & objPAYEX.NIEeRebate)
        Debug.Print(".NIER = " & objPAYEX.NIER)
        Debug.Print(".NIErRebate = " & objPAYEX.NIErRebate)
        Debug.Print(".PayDate = " & objPAYEX.PayDate)
        Debug.Print(".PAYErr = " & objPAYEX.PAYErr)
        Debug.Print(".PayFreq = " & objPAYEX.PayFreq)
        Debug.Print(".PayNoTaxNIC = " & objPAYEX.PayNoTaxNIC)
        Debug.Print(".PayNoTaxNoNIC = " & objPAYEX.PayNoTaxNoNIC)
        Debug.Print(".PayTaxNIC = " & objPAYEX.PayTaxNIC)
        Debug.Print(".PayTaxNoNIC = " & objPAYEX.PayTaxNoNIC)
        Debug.Print(".PayWks = " & objPAYEX.PayWks)
        Debug.Print(".Pens1EeCont = " & objPAYEX.Pens1EeCont)
        Debug.Print(".Pens1EeLimits = " & objPAYEX.Pens1EeLimits)
        Debug.Print(".Pens1EePerc = " & objPAYEX.Pens1EePerc)
        Debug.Print(".Pens1ErCont = " & objPAYEX.Pens1ErCont)
        Debug.Print(".Pens1ErLimits = " & objPAYEX.Pens1ErLimits)
        Debug.Print(".Pens1ErPays = " & objPAYEX.Pens1ErPays)
        Debug.Print(".Pens1ErPerc = " & objPAYEX.Pens1ErPerc)
        Debug.Print(".Pens1Scheme = " & objPAYEX.Pens1Scheme)
        Debug.Print(".Pens2EeCont = " & objPAYEX.Pens2EeCont)
        Debug.Print(".Pens2EePerc = " & objPAYEX.Pens2EePerc)
        Debug.Print(".Pens2ErCont = " & objPAYEX.Pens2ErCont)
        Debug.Print(".Pens2ErPerc = " & objPAYEX.Pens2ErPerc)
        Debug.Print(".Pens2Scheme = " & objPAYEX.Pens2Scheme)
        Debug.Print(".PensPay = " & objPAYEX.PensPay)
        Debug.Print(".PensWks = " & objPAYEX.PensWks)
        Debug.Print(".PIN = " & objPAYEX.PIN)
        Debug.Print(".RebateHeld = " & objPAYEX.RebateHeld)
        Debug.Print(".RebLimit = " & objPAYEX.RebLimit)
        Debug.Print(".SCRate = " & objPAYEX.SCRate)
        ' The label omits the Plan1 suffix of the property actually read; the recovery-rate line
        ' below does the same.
        Debug.Print(".SLoanAnnualThresh = " & objPAYEX.SLoanAnnualThreshPlan1)
        Debug.Print(".SLoanDedn = " & objPAYEX.SLoanDedn)
        Debug.Print(".SLoanInd = " & objPAYEX.SLoanInd)
        Debug.Print(".SLoanRecoveryRate = " & objPAYEX.SLoanRecoveryRatePlan1)
        Debug.Print(".SMPHigher = " & objPAYEX.SMPHigher)
        Debug.Print(".SMPLower = " & objPAYEX.SMPLower)
        Debug.Print(".SMPNoSERNIComp = " & objPAYEX.SMPNoSERNIComp)
        Debug.Print(".SMPNoSERReclaim = " & objPAYEX.SMPNoSERReclaim)
        Debug.Print(".SMPSERNIComp = " & objPAYEX.SMPSERNIComp)
        Debug.Print(".SMPSERReclaim = " & objPAYEX.SMPSERReclaim)
        Debug.Print(".SSPEarnThresh = " & objPAYEX.SSPEarnThresh)
        Debug.Print(".SSPReclaimRate = " & objPAYEX.SSPReclaimRate)
        Debug.Print(".SSPReimburseThresh = " & objPAYEX.SSPReimburseThresh)
        Debug.Print(".SSPWklyRate = " & objPAYEX.SSPWklyRate)
        Debug.Print(".STaxRate = " & objPAYEX.STaxRate(0))
        Debug.Print(".TableM = " & objPAYEX.TableM)
        Debug.Print(".TableW = " & objPAYEX.TableW)
        Debug.Print(".TargetNetPay = " & objPAYEX.TargetNetPay)
        Debug.Print(".TaxBand = " & objPAYEX.TaxBand(0))
        Debug.Print(".TaxBasis = " & objPAYEX.TaxBasis)
        Debug.Print(".TaxCode = " & objPAYEX.TaxCode)
        Debug.Print(".TaxDueTD = " & objPAYEX.TaxDueTD)
        Debug.Print(".TaxPayTD = " & objPAYEX.TaxPayTD)
        Debug.Print(".TaxRate = " & objPAYEX.TaxRate(0))
        Debug.Print(".TaxTP = " & objPAYEX.TaxTP)
        Debug.Print(".TaxWM = " & objPAYEX.TaxWM)
        Debug.Print(".TaxYear = " & objPAYEX.TaxYear)
        Debug.Print(".TotNI = " & objPAYEX.TotNI)
        Debug.Print(".UP2LELEarn = " & objPAYEX.UP2LELEarn)
        Debug.Print(".ZeroRebate = " & objPAYEX.ZeroRebate)

        ' Clearing the local drops only this reference; the caller's object is untouched.
        objPAYEX = Nothing

        ' Return leaves before the handler label, so the handler runs only when an error jumps to
        ' it.
        Return True
PrintPAYE:
        With Err()
            ' UCase makes the match case-insensitive; an error whose source is anything other than
            ' NORSAVEL keeps its original source, so the caller still sees where it began.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.PrintPAYEPropertyValues"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Stores the numeric text vstrPK in one of the three ByRef keys, chosen by the level code: 1
    ''' is division, 2 is department, 3 is location. Any other code, or text IsNumericNet rejects,
    ''' leaves all three keys as they were, and the function still returns True. For example, code 2
    ''' with "17" sets rlngDepartmentPK to 17 while division and location keep their current values,
    ''' such as -1.
    ''' </summary>
    Public Function ReturnLevelValueforDivDeptLoc(ByVal vlngWhereLevelField As Integer, ByRef rlngDepartmentPK As Integer, ByRef rlngDivisionPK As Integer, ByRef rlngLocationPK As Integer, ByVal vstrPK As String) As Boolean

        On Error GoTo ReturnLevelValueforDivDeptLocErr


        Select Case vlngWhereLevelField
            Case 2
                If IsNumericNet(vstrPK) Then
                    ' CInt raises an overflow for a number outside the Integer range, and that
                    ' error reaches the caller through the handler below; a fractional value, if
                    ' accepted, is rounded by CInt.
                    rlngDepartmentPK = CInt(vstrPK)
                End If
            Case 1
                If IsNumericNet(vstrPK) Then
                    rlngDivisionPK = CInt(vstrPK)
                End If
            Case 3
                If IsNumericNet(vstrPK) Then
                    rlngLocationPK = CInt(vstrPK)
                End If
            Case Else
        End Select

        Return True
ReturnLevelValueforDivDeptLocErr:
        With Err()

            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.ReturnLevelValueforDivDeptLoc"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Fills the report's PKDepartment, PKDivision and PKLocation from the tag of the node selected
    ''' in the main form's company tree; any key the tag does not supply stays at -1.
    ''' </summary>
    Public Function PopDeptDivLocForRptVal(ByRef rObjInitialRptVal As clsReportValues) As Boolean
        'This function uses the values from the tag in the selected
        'node (assuming that a valid company node is selected)
        'to set up the dept/div/loc FK values in the report values object
        'only one of the three will have a value at a time as reports operate 
        'at one level only.
        On Error GoTo PopDeptDivLocForRptValErr

        Dim blnOK As Boolean
        Dim lngDepartmentPK As Integer
        Dim lngDivisionPK As Integer
        Dim lngLocationPK As Integer
        Dim lngWhereLevel1Field As qgDisplayLevelsEnum
        Dim lngWhereLevel1Value As Integer
        Dim lngWhereLevel2Field As qgDisplayLevelsEnum
        Dim lngWhereLevel2Value As Integer
        Dim lngWhereLevel3Field As qgDisplayLevelsEnum
        Dim lngWhereLevel3Value As Integer
        Dim nodSelected As System.Windows.Forms.TreeNode
        Dim objfrmMain As frmMain
        Dim strPKList As String

        ' The main form is found by name among the open forms; if it is not open or no node is
        ' selected, the resulting error is re-raised through the handler.
        objfrmMain = System.Windows.Forms.Application.OpenForms("frmMain")

        With rObjInitialRptVal

            'get the levels we are dealing with...

            nodSelected = objfrmMain.tvwCompany.SelectedNode

            ' The three level field codes filled here decide which key each tag value is written
            ' to further down.
            blnOK = ExtractLevelsFromTag(nodSelected.Tag, lngWhereLevel1Field, lngWhereLevel1Value, lngWhereLevel2Field, lngWhereLevel2Value, lngWhereLevel3Field, lngWhereLevel3Value)


            'remember that the tags arising from the selected node PK's all have an orientation 
            'of level 3, level 2, level 1 (left to right), then the display field, then the display
            'order field --- if any of these are missing from the right, the tag list will be blank
            'for those items

            strPKList = nodSelected.Tag

            ' -1 marks a key with no value; the report receives it for any level whose code is not
            ' 1, 2 or 3 or whose tag value is not numeric.
            lngDepartmentPK = -1
            lngDivisionPK = -1
            lngLocationPK = -1

            ' The Boolean result is not checked; failures inside come back as raised errors
            ' instead.
            ReturnDeptDivLocPK(lngWhereLevel1Field, lngWhereLevel2Field, lngWhereLevel3Field, lngDepartmentPK, lngDivisionPK, lngLocationPK, strPKList)

            .PKDepartment = lngDepartmentPK
            .PKDivision = lngDivisionPK
            .PKLocation = lngLocationPK

        End With

        PopDeptDivLocForRptVal = True

        objfrmMain = Nothing

        ' Exit Function keeps normal flow out of the handler below.
        Exit Function
PopDeptDivLocForRptValErr:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.PopDeptDivLocForRptVal"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Walks the tag list from level 1 to level 3, passing one tag item per level to
    ''' ReturnLevelValueforDivDeptLoc with that level's field code, so each level can set at most
    ''' one of the three keys. If two levels carry the same code, the later level's value overwrites
    ''' the earlier one.
    ''' </summary>
    Public Function ReturnDeptDivLocPK(ByVal vlngWhereLevel1Field As Integer, ByVal vlngWhereLevel2Field As Integer, ByVal vlngWhereLevel3Field As Integer, ByRef rlngDepartmentPK As Integer, ByRef rlngDivisionPK As Integer, ByRef rlngLocationPK As Integer, ByVal vstrPKList As String) As Boolean
        'level one is highest, level 3 is lowest
        On Error GoTo ReturnDeptDivLocPKErr

        Dim lngLevel1TagPK As String
        Dim lngLevel2TagPK As String
        Dim lngLevel3TagPK As String

        ' GetNextStr is called twice per level and only the second result of each pair is passed
        ' on; the value held in lngLevel3TagPK is never used.
        lngLevel3TagPK = GetNextStr(vstrPKList, ",")
        lngLevel2TagPK = GetNextStr(vstrPKList, ",")

        Call ReturnLevelValueforDivDeptLoc(vlngWhereLevel1Field, rlngDepartmentPK, rlngDivisionPK, rlngLocationPK, lngLevel2TagPK)

        lngLevel3TagPK = GetNextStr(vstrPKList, ",")
        lngLevel2TagPK = GetNextStr(vstrPKList, ",")

        Call ReturnLevelValueforDivDeptLoc(vlngWhereLevel2Field, rlngDepartmentPK, rlngDivisionPK, rlngLocationPK, lngLevel2TagPK)

        lngLevel3TagPK = GetNextStr(vstrPKList, ",")
        lngLevel2TagPK = GetNextStr(vstrPKList, ",")

        Call ReturnLevelValueforDivDeptLoc(vlngWhereLevel3Field, rlngDepartmentPK, rlngDivisionPK, rlngLocationPK, lngLevel2TagPK)

        Return True

ReturnDeptDivLocPKErr:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.ReturnDeptDivLoc"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Reads the stored batch number without changing it. When the selection reports failure the
    ''' function returns False and rlngBatchNumber keeps the caller's value.
    ''' </summary>
    Public Function ReturnBatchNumber(ByRef rlngBatchNumber As Integer) As Boolean

        On Error GoTo ReturnBatchNumberErr

        Dim objBatchNumbers As clsBatchNumbers
        Dim blnOK As Boolean


        objBatchNumbers = New clsBatchNumbers

        blnOK = gobjVELRERIX.TorteTecSelectEntities("BatchNumber", clsQTACBL.TorteTecFieldSelectionEnum.qgfAll, objBatchNumbers, Nothing, 0)

        'assume single record and is record 1 in arraylist in the customer
        'object

        If blnOK Then
            ' Only the first item of the collection is read; any further BatchNumber records are
            ' ignored.
            rlngBatchNumber = objBatchNumbers(1).BatchNumber
            ReturnBatchNumber = True
        End If


        Exit Function

ReturnBatchNumberErr:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.ReturnBatchNumber"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Advances the stored batch counter and returns the new value in rlngNextBatchNumber; the
    ''' function's own result is the outcome of the update or insert.
    ''' </summary>
    Public Function SetNextBatchNumber(ByRef rlngNextBatchNumber As Integer) As Boolean

        On Error GoTo SetNextBatchNumberErr

        Dim objBatchNumbers As clsBatchNumbers
        Dim blnOK As Boolean
        Dim objBatchNumber As clsBatchNumber

        objBatchNumbers = New clsBatchNumbers

        blnOK = gobjVELRERIX.TorteTecSelectEntities("BatchNumber", clsQTACBL.TorteTecFieldSelectionEnum.qgfAll, objBatchNumbers, Nothing, 0)

        'assume single record and is record 1 in arraylist in the customer
        'object

        If blnOK Then
            ' Read, increment, write back: a stored 41 becomes 42, is saved through
            ' TorteTecUpdateEntity, and 42 is handed to the caller.
            objBatchNumbers(1).BatchNumber = objBatchNumbers(1).BatchNumber + 1
            SetNextBatchNumber = gobjVELRERIX.TorteTecUpdateEntity("BatchNumber", objBatchNumbers(1))

            ' The incremented value is returned to the caller whether or not the update reported
            ' success.
            rlngNextBatchNumber = objBatchNumbers(1).BatchNumber
        Else
            ' When the selection fails, a new record starting at 1 is inserted with PK -1, so the
            ' first number issued is 1.
            objBatchNumber = New clsBatchNumber
            objBatchNumber.BatchNumber = 1
            objBatchNumber.PKBatchNumber = -1
            SetNextBatchNumber = gobjVELRERIX.TorteTecInsertEntity("BatchNumber", objBatchNumber, -1)
            rlngNextBatchNumber = objBatchNumber.BatchNumber
        End If

        Exit Function

SetNextBatchNumberErr:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.SetNextBatchNumber"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With


    End Function

    'used set combos with addition codes etc

    Private Function PopulateAddDed(ByRef rctlCombo As System.Windows.Forms.ComboBox, ByRef rlngMaxPK As Integer, ByRef rcolAdditionDeductions As clsAdditionDeductions) As Boolean
        ' Appends one DataItem per modifiable code to the combo, with the PK as value and
        ' ShortDesc as text, without clearing items already there. rlngMaxPK is only ever raised,
        ' so the caller's starting value is the floor: starting at 0 with modifiable PKs 5, 12 and
        ' 7 leaves it at 12, while starting at 20 leaves it at 20.
        On Error GoTo PopulateAddDedErr

        Dim objAddDed As clsAdditionDeduction
        Dim objEvalOpts As clsAdditionDeduction
        Dim curCursor As System.Windows.Forms.Cursor

        'qcr7379 set the cursor the work busy
        curCursor = System.Windows.Forms.Cursor.Current
        ' The current cursor is saved first so it can be put back once the loop has finished.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        For Each objAddDed In rcolAdditionDeductions.CollectionObj
            ' objEvalOpts refers to the same object as objAddDed and is cleared at the end of each
            ' pass.
            objEvalOpts = objAddDed
            'qcr7379 only add modifiable codes to the combo
            If objAddDed.Modifiable Then
                rctlCombo.Items.Add(New DataItem(objEvalOpts.PKAdditionDeduction, objEvalOpts.ShortDesc))
                If objEvalOpts.PKAdditionDeduction > rlngMaxPK Then
                    rlngMaxPK = objEvalOpts.PKAdditionDeduction
                End If
            End If
            objEvalOpts = Nothing
        Next
        'qcr7379 restore the cursor
        System.Windows.Forms.Cursor.Current = curCursor

        ' The result is True only when the loop completes; any error inside is re-raised instead
        ' of returning False.
        PopulateAddDed = True

        Exit Function
PopulateAddDedErr:

        With Err()
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.PopulateAddDed"
            End If

            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

End Module
