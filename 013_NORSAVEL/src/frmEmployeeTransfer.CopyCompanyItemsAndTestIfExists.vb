' Copies a source company's pension funds, departments, divisions and locations into a target
' company. For each record it either copies or matches, it records a "sourcePK:targetPK" string in
' a form-level collection (mcolPensionFunds, mcolDepartments, mcolDivisions or mcolLocations).
' Each Copy function sets the record's FKCompany to the target before calling its TestIf...Exists
' function, because every existence test looks records up by the company key held on the object
' passed in. Unmatched records are inserted and their new key is read back with
' TorteTecSelectEntityLatest, while matched records map to the existing target key. The addition
' and pension tests can ask the user, through frmEmpTransferMsg and InputBox, whether a same-named
' but different record is a duplicate, and can rename the incoming one.
Imports VELRERIX

Partial Friend Class frmEmployeeTransfer
    Inherits System.Windows.Forms.Form

#Region " Company Module Functions"

    ''' <summary>
    ''' Maps each source pension fund into the target company and returns True whenever it finishes,
    ''' since failures surface as raised errors. It first rewrites the fund's ledger, AE group and
    ''' payment source keys to their target equivalents, then either reuses a matching target fund
    ''' or inserts the fund. Example: source fund 7 with no match in the target is inserted, and if
    ''' the latest fund read back has key 31, "7:31" is added.
    ''' </summary>
    Private Function CopyCompanyPensions(ByRef vlngFKCompanyFrom As Integer, _
            ByRef vlngFKCompanyTo As Integer, _
            ByVal vblnLeavers As Boolean) As Boolean
        Dim intSourceAEGroup As Integer
        Dim intTargetPaymentSource As Integer
        Dim intTargetFKPensionFund As Integer
        Dim blnOK As Boolean
        Dim blnExists As Boolean
        Dim intGeneralLedgerFrom As Integer
        Dim objPensionFund As clsPensionFund

        CopyCompanyPensions = True
        On Error GoTo Err_Handler

        ' Recreated on every call, so pairs from an earlier transfer are discarded.
        mcolPensionFunds = New Collection

        'Pension Funds
        Dim objPensionFunds As New clsPensionFunds()
        blnOK = gobjVELRERIX.TorteTecSelectPensionFundsForCompany(vlngFKCompanyFrom, objPensionFunds)
        Dim objPensionFundTarget As clsPensionFunds

        ' Each fund object from the source select is edited in place and is itself the object
        ' inserted, so every key reassignment below has to happen before the existence test and
        ' the insert.
        For Each objPensionFund In objPensionFunds.CollectionObj
            With objPensionFund
                .FKCompany = vlngFKCompanyTo

                blnExists = True

                ' InsertGeneralLedger gets both company keys and the fund's current ledger key;
                ' the key it returns replaces the source ledger on the fund.
                intGeneralLedgerFrom = InsertGeneralLedger(vlngFKCompanyFrom, vlngFKCompanyTo, .FKGeneralLedger)
                .FKGeneralLedger = intGeneralLedgerFrom

                'identify AEGroup
                If IdentifyTargetAEGroupPK(.FKAEGroup, gobjGlobalData.SourceAEGroups, _
                                gobjGlobalData.TargetAEGroups, intSourceAEGroup, vlngFKCompanyTo) = True Then
                    ' The AE group key is replaced only when the lookup succeeds; otherwise the
                    ' fund keeps its source AE group key.
                    .FKAEGroup = intSourceAEGroup
                End If

                ' Same lookup for the payment source, using the source and target payment-source
                ' lists held in gobjGlobalData; with no match the source key stays.
                If IdentifyTargetPaymentSourcePK(.FKPaymentSource, gobjGlobalData.SourcePaymentSources, gobjGlobalData.TargetPaymentSources, intTargetPaymentSource, vlngFKCompanyTo) = True Then
                    .FKPaymentSource = intTargetPaymentSource
                End If

                ' The test checks the target company because FKCompany was set above. It can
                ' rename the fund after a prompt and return False, in which case the fund is
                ' inserted under the new name; when it returns True, intTargetFKPensionFund holds
                ' the existing fund's key.
                If TestIfPensionFundExists(objPensionFund, intTargetFKPensionFund) = False Then
                    blnOK = gobjVELRERIX.TorteTecInsertEntity("PensionFund", objPensionFund)
                    objPensionFundTarget = New clsPensionFunds
                    ' The newest PensionFund row is read back, and its first item is taken as the
                    ' key of the fund just inserted.
                    blnOK = gobjVELRERIX.TorteTecSelectEntityLatest("PensionFund", _
                         clsQTACBL.TorteTecFieldSelectionEnum.qgSelectFieldAll, _
                         objPensionFundTarget)

                    mcolPensionFunds.Add(objPensionFund.PKPensionFund & ":" _
                            & objPensionFundTarget(1).PKPensionFund)
                Else
                    mcolPensionFunds.Add(objPensionFund.PKPensionFund & ":" _
                            & intTargetFKPensionFund)
                End If
            End With
        Next

        Exit Function

' If Source is NORSAVEL in any letter case, it is relabelled with the method name; every error is
' then re-raised to the caller with its original number and description.
Err_Handler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.CopyCompanyPensions"
            End If
            .Raise(.Number, .Source, .Description)
        End With
    End Function

    ''' <summary>
    ''' Maps each source department to the target company by name, ignoring case. Both companies'
    ''' department lists are read first. Unmatched departments are inserted and their new key is
    ''' read back, while matched ones are paired with each target department of that name. Returns
    ''' True on normal completion. Example: source department 12 named Sales, against a target that
    ''' already has SALES with key 40, adds "12:40".
    ''' </summary>
    Private Function CopyCompanyDepartments(ByRef vlngFKCompanyFrom As Integer, _
            ByRef vlngFKCompanyTo As Integer) As Boolean

        'Get all departments
        Dim blnOK As Boolean
        Dim objDeptFrom As clsDepartment
        Dim objDeptsFrom As clsDepartments
        Dim objDeptTo As clsDepartment
        Dim objDeptsTo As clsDepartments
        Dim intPKDepartment As Integer

        CopyCompanyDepartments = True
        On Error GoTo Err_Handler

        mcolDepartments = New Collection

        objDeptsFrom = New clsDepartments
        blnOK = gobjVELRERIX.TorteTecSelectDepartmentsForCompany(vlngFKCompanyFrom, _
                        objDeptsFrom)

        objDeptsTo = New clsDepartments
        blnOK = gobjVELRERIX.TorteTecSelectDepartmentsForCompany(vlngFKCompanyTo, _
                        objDeptsTo)

        For Each objDeptFrom In objDeptsFrom.CollectionObj
            With objDeptFrom
                'set Foreign keys
                .FKCompany = vlngFKCompanyTo

                'check if department exists
                If TestIfDepartmentExists(objDeptFrom, intPKDepartment) = False Then
                    ' No target department has this name, so the source object, now carrying the
                    ' target company key, is inserted.
                    blnOK = gobjVELRERIX.TorteTecInsertEntity("Department", _
                                objDeptFrom)
                    ' objDeptsTo is reused to hold the latest-row result, so its first item gives
                    ' the new department key.
                    objDeptsTo = New clsDepartments
                    blnOK = gobjVELRERIX.TorteTecSelectEntityLatest("Department", _
                         clsQTACBL.TorteTecFieldSelectionEnum.qgSelectFieldAll, _
                         objDeptsTo)

                    mcolDepartments.Add(objDeptFrom.PKDepartment & ":" _
                            & objDeptsTo(1).PKDepartment)
                    ' The full target list is reloaded because objDeptsTo was overwritten above.
                    ' It now includes the department just inserted, so a later source department
                    ' of the same name is paired with it in the Else branch rather than inserted
                    ' again.
                    objDeptsTo = New clsDepartments
                    blnOK = gobjVELRERIX.TorteTecSelectDepartmentsForCompany(vlngFKCompanyTo, _
                                    objDeptsTo)
                Else
                    ' A mapping is added for every target department with the same name, ignoring
                    ' case as the existence test does, so a repeated target name adds more than one.
                    For Each objDeptTo In objDeptsTo.CollectionObj
                        If UCase(objDeptTo.DepartmentName) = UCase(objDeptFrom.DepartmentName) Then
                            mcolDepartments.Add(objDeptFrom.PKDepartment & ":" _
                                    & objDeptTo.PKDepartment)
                        End If
                    Next

                End If

            End With
        Next

        Exit Function

Err_Handler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.CopyCompanyDepartments"
            End If
            .Raise(.Number, .Source, .Description)
        End With
    End Function

    ''' <summary>
    ''' Follows the same flow as CopyCompanyDepartments, applied to divisions: it reads both lists,
    ''' inserts or matches by name ignoring case, and adds sourcePK:targetPK entries to
    ''' mcolDivisions. A source division whose name appears more than once in the target gets one
    ''' entry per match.
    ''' </summary>
    Private Function CopyCompanyDivisions(ByRef vlngFKCompanyFrom As Integer, _
            ByRef vlngFKCompanyTo As Integer) As Boolean

        'Get all Divisions
        Dim blnOK As Boolean
        Dim objDivFrom As clsDivision
        Dim objDivsFrom As clsDivisions
        Dim objDivTo As clsDivision
        Dim objDivsTo As clsDivisions

        CopyCompanyDivisions = True
        On Error GoTo Err_Handler

        mcolDivisions = New Collection

        objDivsFrom = New clsDivisions
        blnOK = gobjVELRERIX.TorteTecSelectDivisionsForCompany(vlngFKCompanyFrom, _
                        objDivsFrom)

        objDivsTo = New clsDivisions
        blnOK = gobjVELRERIX.TorteTecSelectDivisionsForCompany(vlngFKCompanyTo, _
                        objDivsTo)

        For Each objDivFrom In objDivsFrom.CollectionObj
            With objDivFrom
                'set Foreign keys
                .FKCompany = vlngFKCompanyTo

                'check if Division exists
                If TestIfDivisionExists(objDivFrom) = False Then
                    blnOK = gobjVELRERIX.TorteTecInsertEntity("Division", _
                                objDivFrom)

                    objDivsTo = New clsDivisions
                    blnOK = gobjVELRERIX.TorteTecSelectEntityLatest("Division", _
                         clsQTACBL.TorteTecFieldSelectionEnum.qgSelectFieldAll, _
                         objDivsTo)

                    mcolDivisions.Add(objDivFrom.PKDivision & ":" _
                            & objDivsTo(1).PKDivision)
                    ' Reloaded after the insert so that the Else branch for later source divisions
                    ' scans the current target list, not the latest-row result.
                    objDivsTo = New clsDivisions
                    blnOK = gobjVELRERIX.TorteTecSelectDivisionsForCompany(vlngFKCompanyTo, _
                                    objDivsTo)

                Else
                    For Each objDivTo In objDivsTo.CollectionObj
                        If UCase(objDivTo.DivisionName) = UCase(objDivFrom.DivisionName) Then
                            mcolDivisions.Add(objDivFrom.PKDivision & ":" _
                                    & objDivTo.PKDivision)
                        End If
                    Next
                End If

            End With
        Next

        Exit Function

Err_Handler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.CopyCompanyDivisions"
            End If
            .Raise(.Number, .Source, .Description)
        End With
    End Function

    ''' <summary>
    ''' Follows the same insert-or-match-by-name flow for locations, filling mcolLocations; a
    ''' location name repeated in the target gives one entry per match.
    ''' </summary>
    Private Function CopyCompanyLocations(ByRef vlngFKCompanyFrom As Integer, _
            ByRef vlngFKCompanyTo As Integer) As Boolean

        'Get all Locations
        Dim blnOK As Boolean
        Dim objLocFrom As clsLocation
        Dim objLocsFrom As clsLocations
        Dim objLocTo As clsLocation
        Dim objLocsTo As clsLocations

        CopyCompanyLocations = True
        On Error GoTo Err_Handler

        mcolLocations = New Collection

        objLocsFrom = New clsLocations
        blnOK = gobjVELRERIX.TorteTecSelectLocationsForCompany(vlngFKCompanyFrom, _
                        objLocsFrom)

        objLocsTo = New clsLocations
        blnOK = gobjVELRERIX.TorteTecSelectLocationsForCompany(vlngFKCompanyTo, _
                        objLocsTo)

        For Each objLocFrom In objLocsFrom.CollectionObj
            With objLocFrom
                'set Foreign keys
                .FKCompany = vlngFKCompanyTo

                'check if Location exists
                If TestIfLocationExists(objLocFrom) = False Then
                    blnOK = gobjVELRERIX.TorteTecInsertEntity("Location", _
                                objLocFrom)

                    objLocsTo = New clsLocations
                    blnOK = gobjVELRERIX.TorteTecSelectEntityLatest("Location", _
                         clsQTACBL.TorteTecFieldSelectionEnum.qgSelectFieldAll, _
                         objLocsTo)

                    mcolLocations.Add(objLocFrom.PKLocation & ":" _
                            & objLocsTo(1).PKLocation)
                    ' Reloaded so that later matches by name can find the location just inserted.
                    objLocsTo = New clsLocations
                    blnOK = gobjVELRERIX.TorteTecSelectLocationsForCompany(vlngFKCompanyTo, _
                                    objLocsTo)

                Else
                    For Each objLocTo In objLocsTo.CollectionObj
                        If UCase(objLocTo.LocationName) = UCase(objLocFrom.LocationName) Then
                            mcolLocations.Add(objLocFrom.PKLocation & ":" _
                                    & objLocTo.PKLocation)
                        End If
                    Next
                End If

            End With
        Next

        Exit Function

Err_Handler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.CopyCompanyLocations"
            End If
            .Raise(.Number, .Source, .Description)
        End With
    End Function

#End Region

#Region " Exists Functions"
    ''' <summary>
    ''' Looks in the addition's own FKCompany for an addition with the same description, ignoring
    ''' case, and decides whether it is the same addition. Returns True with rlngPKAdditionDeduction
    ''' set when all compared fields match, or when the user says a differing one is not a
    ''' duplicate. Returns True without setting the key for a differing record described exactly as
    ''' Basic Pay. Returns False when nothing matches or the incoming addition is renamed. The scan
    ''' runs to the end, so a later match can override an earlier result.
    ''' </summary>
    Public Function TestIfAdditionExists(ByRef robjAddition As clsAdditionDeduction, _
                    ByRef rlngPKAdditionDeduction As Integer) As Boolean
        'Get all AdditionDeductions
        Dim blnOK As Boolean
        Dim objAdditionsTo As clsAdditionDeductions
        Dim objAdditionTo As clsAdditionDeduction
        Dim strMsg As String = ""

        On Error GoTo Err_Handler
        Dim strAdditionName As String = ""

        objAdditionsTo = New clsAdditionDeductions
        blnOK = gobjVELRERIX.TorteTecSelectAdditionsForCompany(robjAddition.FKCompany, _
                        objAdditionsTo)
        ' From here blnOK serves as the found flag, so an empty target list gives False.
        blnOK = False

        For Each objAdditionTo In objAdditionsTo.CollectionObj
            With objAdditionTo
                'check if AdditionDeduction exists
                If UCase(.Description) = UCase(robjAddition.Description) Then
                    ' Unlike the description, ShortDesc is compared without case folding, and
                    ' every tax, pension, holiday and rate field listed must be equal.
                    If (.ShortDesc = robjAddition.ShortDesc) And _
                       (.Tax = robjAddition.Tax) And _
                       (.NIC = robjAddition.NIC) And _
                       (.Pension = robjAddition.Pension) And _
                       (.GrossUp = robjAddition.GrossUp) And _
                       (.Holiday = robjAddition.Holiday) And _
                       (.HolidayCredits = robjAddition.HolidayCredits) And _
                       (.OptionalRate = robjAddition.OptionalRate) And _
                       (.Multiplier = robjAddition.Multiplier) Then
                        blnOK = True
                        rlngPKAdditionDeduction = objAdditionTo.PKAdditionDeduction
                    Else
                        ' This check is case-sensitive; a differing Basic Pay record counts as
                        ' existing without prompting, and the key is left as the caller passed it.
                        If .Description = "Basic Pay" Then
                            blnOK = True

                        Else
                            Dim frmMsg As New frmEmpTransferMsg
                            strMsg = "There is already an addition in the company " & _
                                    "with this name. " & vbNewLine & vbNewLine & _
                                    "Existing Addition Details : " & vbNewLine & _
                                    "    Description : " & objAdditionTo.Description & _
                                    vbNewLine & _
                                    "    Short Description : " & objAdditionTo.ShortDesc & _
                                    vbNewLine & _
                                    "    Optional Rate : " & objAdditionTo.OptionalRate & _
                                    vbNewLine & _
                                    "    Multiplier : " & objAdditionTo.Multiplier & _
                                    vbNewLine & vbNewLine & _
                                    "Current Addition Details : " & vbNewLine & _
                                    "    Description : " & robjAddition.Description & _
                                    vbNewLine & _
                                    "    Short Description : " & robjAddition.ShortDesc & _
                                    vbNewLine & _
                                    "    Optional Rate : " & robjAddition.OptionalRate & _
                                    vbNewLine & _
                                    "    Multiplier : " & robjAddition.Multiplier
                            frmMsg.Message = strMsg
                            ' Mode selects the addition variant of the dialog, which shows the
                            ' existing and incoming details together; Duplicate is read once it
                            ' closes.
                            frmMsg.Mode = qgTransferMode.qgTransferModeAddition
                            frmMsg.ShowDialog()


                            If frmMsg.Duplicate = True Then
                                ' Prompting repeats until the name entered is non-empty and
                                ' differs from the existing description, so a blank entry asks
                                ' again. strAdditionName lives outside the scan, so a later match
                                ' whose description already differs from the entered name does not
                                ' prompt.
                                Do Until strAdditionName <> "" And _
                                         strAdditionName <> .Description
                                    strAdditionName = InputBox("Please enter a new name " & _
                                    "for this addition. ", "Duplicate Addition", _
                                        .Description)
                                    ' The incoming object is renamed in place through ByRef, so
                                    ' the caller sees the new name along with the False result.
                                    robjAddition.Description = strAdditionName
                                    blnOK = False
                                Loop
                            Else
                                ' Not a duplicate: the existing target addition is reused and its
                                ' key is returned.
                                blnOK = True
                                rlngPKAdditionDeduction = objAdditionTo.PKAdditionDeduction
                            End If
                            frmMsg = Nothing

                        End If

                    End If
                End If
            End With
        Next

        TestIfAdditionExists = blnOK
        Exit Function

Err_Handler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.TestIfAdditionExists"
            End If
            .Raise(.Number, .Source, .Description)
        End With
    End Function


    ''' <summary>
    ''' Makes the same decision as TestIfAdditionExists, here for pension funds in
    ''' robjPensionFund.FKCompany. Names must match ignoring case, the scheme reference must match
    ''' ignoring case, and the remaining listed fields must be exactly equal. No name skips the
    ''' prompt. Returns True with rlngPKPensionFund set for a match or a user-declined duplicate.
    ''' Returns False when nothing matches or the fund is renamed, which makes CopyCompanyPensions
    ''' insert it.
    ''' </summary>
    Public Function TestIfPensionFundExists(ByRef robjPensionFund As clsPensionFund, _
                    ByRef rlngPKPensionFund As Integer) As Boolean
        'Get all Pension Funds
        Dim blnOK As Boolean
        Dim objPensionFundsTo As clsPensionFunds
        Dim objPensionFundTo As clsPensionFund

        On Error GoTo Err_Handler
        Dim strPensionFundName As String = ""

        objPensionFundsTo = New clsPensionFunds
        blnOK = gobjVELRERIX.TorteTecSelectPensionFundsForCompany(robjPensionFund.FKCompany, _
                        objPensionFundsTo)
        blnOK = False

        For Each objPensionFundTo In objPensionFundsTo.CollectionObj
            With objPensionFundTo
                'check if PensionFund exists
                If UCase(.PensionFundName) = UCase(robjPensionFund.PensionFundName) Then
                    If UCase(.SchemeRef) = UCase(robjPensionFund.SchemeRef) And _
                       (.GrossLessBasicRateTax = robjPensionFund.GrossLessBasicRateTax) And _
                       (.Holiday = robjPensionFund.Holiday) And _
                       (.IRAPP = robjPensionFund.IRAPP) And _
                       (.SCONCOMP = robjPensionFund.SCONCOMP) And _
                       (.SCONCOMPSchemeType = robjPensionFund.SCONCOMPSchemeType) And _
                       (.SCONCOMPSuffix = robjPensionFund.SCONCOMPSuffix) And _
                       (.SCONCOSR = robjPensionFund.SCONCOSR) And _
                       (.SCONCOSRSchemeType = robjPensionFund.SCONCOSRSchemeType) And _
                       (.SCONCOSRSuffix = robjPensionFund.SCONCOSRSuffix) Then
                        blnOK = True
                        rlngPKPensionFund = objPensionFundTo.PKPensionFund
                    Else
                        Dim frmMsg As New frmEmpTransferMsg

                        frmMsg.Message = "There is already an Pension in the company " & _
                                "with this name. " & vbNewLine & vbNewLine & _
                                "Existing Pension Details : " & vbNewLine & _
                                "    Pension Fund Name : " & objPensionFundTo.PensionFundName & _
                                vbNewLine & _
                                "    Scheme Ref : " & objPensionFundTo.SchemeRef & _
                                vbNewLine & _
                                "    SCONCOMP : " & objPensionFundTo.SCONCOMP & _
                                vbNewLine & _
                                "    SCONCOMPSuffix : " & objPensionFundTo.SCONCOMPSuffix & _
                                vbNewLine & vbNewLine & _
                                "Current Pension Details : " & vbNewLine & _
                                "    Pension Fund Name : " & robjPensionFund.PensionFundName & _
                                vbNewLine & _
                                "    Scheme Ref : " & robjPensionFund.SchemeRef & _
                                vbNewLine & _
                                "    SCONCOMP : " & robjPensionFund.SCONCOMP & _
                                vbNewLine & _
                                "    SCONCOMPSuffix : " & robjPensionFund.SCONCOMPSuffix
                        frmMsg.Mode = qgTransferMode.qgTransferModePension

                        frmMsg.ShowDialog()

                        If frmMsg.Duplicate = True Then
                            ' As with additions, prompting repeats until a non-empty name
                            ' differing from the existing fund's name is given, and that name is
                            ' written to the incoming fund.
                            Do Until strPensionFundName <> "" And _
                                     strPensionFundName <> .PensionFundName
                                strPensionFundName = InputBox("There is already an Pension in the company " & _
                                "with this name. Please enter a new name for the PensionFund. ", "Duplicate Pension", _
                                    .PensionFundName)
                                robjPensionFund.PensionFundName = strPensionFundName
                                blnOK = False
                            Loop
                        Else
                            ' The user judged the funds the same, so the existing target fund's
                            ' key is handed back for the mapping.
                            blnOK = True
                            rlngPKPensionFund = objPensionFundTo.PKPensionFund
                        End If
                        frmMsg = Nothing
                    End If
                End If
            End With
        Next

        TestIfPensionFundExists = blnOK
        Exit Function

Err_Handler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.TestIfPensionFundExists"
            End If
            .Raise(.Number, .Source, .Description)
        End With
    End Function

    ''' <summary>
    ''' Returns True when any division of robjDivision.FKCompany has the same name ignoring case,
    ''' and False for no match or an empty list. Callers set FKCompany to the target first so that
    ''' this checks the target. No key is returned, so CopyCompanyDivisions finds the matching keys
    ''' in its own target list.
    ''' </summary>
    Public Function TestIfDivisionExists(ByRef robjDivision As clsDivision) As Boolean
        'Get all Divisions
        Dim blnOK As Boolean
        Dim objDivisionsTo As clsDivisions
        Dim objDivisionTo As clsDivision

        On Error GoTo Err_Handler


        objDivisionsTo = New clsDivisions
        blnOK = gobjVELRERIX.TorteTecSelectDivisionsForCompany(robjDivision.FKCompany, _
                        objDivisionsTo)
        blnOK = False

        For Each objDivisionTo In objDivisionsTo.CollectionObj
            With objDivisionTo
                'check if Division exists
                If UCase(.DivisionName) = UCase(robjDivision.DivisionName) Then
                    blnOK = True
                End If
            End With
        Next

        TestIfDivisionExists = blnOK
        Exit Function

Err_Handler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.TestIfDivisionExists"
            End If
            .Raise(.Number, .Source, .Description)
        End With
    End Function

    ''' <summary>
    ''' Runs the same name check for departments. rlngPKDepartment is accepted but not assigned
    ''' here, so CopyCompanyDepartments takes the matching key from its own target list.
    ''' </summary>
    Public Function TestIfDepartmentExists(ByRef robjDepartment As clsDepartment, _
                    ByRef rlngPKDepartment As Integer) As Boolean
        'Get all Departments
        Dim blnOK As Boolean
        Dim objDepartmentsTo As clsDepartments
        Dim objDepartmentTo As clsDepartment

        On Error GoTo Err_Handler

        objDepartmentsTo = New clsDepartments
        blnOK = gobjVELRERIX.TorteTecSelectDepartmentsForCompany(robjDepartment.FKCompany, _
                        objDepartmentsTo)
        blnOK = False

        For Each objDepartmentTo In objDepartmentsTo.CollectionObj
            With objDepartmentTo
                'check if Department exists
                If UCase(.DepartmentName) = UCase(robjDepartment.DepartmentName) Then
                    blnOK = True
                End If
            End With
        Next

        TestIfDepartmentExists = blnOK
        Exit Function

Err_Handler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.TestIfDepartmentExists"
            End If
            .Raise(.Number, .Source, .Description)
        End With
    End Function

    ''' <summary>
    ''' Runs the same name check for locations within robjLocation.FKCompany, ignoring case.
    ''' </summary>
    Public Function TestIfLocationExists(ByRef robjLocation As clsLocation) As Boolean
        'Get all Locations
        Dim blnOK As Boolean
        Dim objLocationsTo As clsLocations
        Dim objLocationTo As clsLocation

        On Error GoTo Err_Handler

        objLocationsTo = New clsLocations
        blnOK = gobjVELRERIX.TorteTecSelectLocationsForCompany(robjLocation.FKCompany, _
                        objLocationsTo)
        blnOK = False

        ' The scan does not stop at the first match; the result is the same either way, because
        ' the flag is only ever set to True inside the loop.
        For Each objLocationTo In objLocationsTo.CollectionObj
            With objLocationTo
                'check if Location exists
                If UCase(.LocationName) = UCase(robjLocation.LocationName) Then
                    blnOK = True
                End If
            End With
        Next

        TestIfLocationExists = blnOK
        Exit Function

Err_Handler:
        With Err
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.TestIfLocationExists"
            End If
            .Raise(.Number, .Source, .Description)
        End With
    End Function


#End Region

End Class
