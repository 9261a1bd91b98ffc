' Copies payroll setup from a source to a target for an employee transfer. It refreshes shared
' lookup lists and inserts department, division, AE group, payment source and location records
' through the global business object gobjVELRERIX. It also copies a pay record's
' additions/deductions, pension funds, tax credits and AEO rows onto a target pay. Lookup and
' target-company lists live in gobjGlobalData; each is cleared in place if it exists or created if
' not, then filled by the business object. The pay copy methods read the source pay's rows,
' translate their foreign keys through "source:target" strings held in the form's mapping
' collections, and insert new rows under the target pay. SelectSourceLUPaymentMethodRecords must
' fill SourceLUPaymentMethods before ProcessPayAddDed runs, because ProcessPayAddDed reads that
' list.
Option Strict Off
Option Explicit On

Imports VELRERIX

Partial Friend Class frmEmployeeTransfer
    Inherits System.Windows.Forms.Form

#Region "Module Level Private variables"

#End Region

#Region "Private Functions"

    ''' <summary>
    ''' Empties the shared SourceLUNICodes list, or creates it when it is Nothing, then has the
    ''' business object fill it with lookup codes from the LUNICode table. Returns the business
    ''' object's success flag unchanged.
    ''' </summary>
    Public Function SelectSourceLUNICodeRecords() As Boolean

        On Error GoTo ErrLabel

        'check if collection object instantiated. If not, instantiate
        If Not gobjGlobalData.SourceLUNICodes Is Nothing Then
            ' Clear keeps the same collection instance, so code already holding
            ' gobjGlobalData.SourceLUNICodes sees the refreshed contents.
            gobjGlobalData.SourceLUNICodes.Clear()
        Else
            gobjGlobalData.SourceLUNICodes = New clsLUNICodes
        End If

        With gobjVELRERIX
            'Call Business Logic Layer(BLL) Object
            'retrieve LookUpCode records from LUNICode Tbl
            SelectSourceLUNICodeRecords = .TorteTecSelectEntitiesLookup("LUNICode", clsQTACBL.TorteTecFieldSelectionEnum.QLookupCodes, gobjGlobalData.SourceLUNICodes, CBool(0), False)
        End With

        Exit Function

' Errors whose Source equals the application title, compared case-insensitively, are retagged with
' this method's name; any other Source is kept. The error is then re-raised, so an exception never
' turns into a False result.
ErrLabel:
        With Err
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "frmCompany.SelectSourceLUNICodeRecords"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Same clear-or-create then fill pattern as SelectSourceLUNICodeRecords, for the
    ''' LUPayFrequency lookup table and gobjGlobalData.SourceLUPayFrequencys.
    ''' </summary>
    Public Function SelectSourceLUPayFrequencyRecords() As Boolean

        On Error GoTo ErrLabel

        'check if collection object instantiated. If not, instantiate
        If Not gobjGlobalData.SourceLUPayFrequencys Is Nothing Then
            gobjGlobalData.SourceLUPayFrequencys.Clear()
        Else
            gobjGlobalData.SourceLUPayFrequencys = New clsLUPayFrequencys
        End If

        With gobjVELRERIX
            'Call Business Logic Layer(BLL) Object
            'retrieve LookUpCode records from LUPayFrequency Tbl
            SelectSourceLUPayFrequencyRecords = .TorteTecSelectEntitiesLookup("LUPayFrequency", clsQTACBL.TorteTecFieldSelectionEnum.QLookupCodes, gobjGlobalData.SourceLUPayFrequencys, CBool(0), False)
        End With

        Exit Function

' Retags application-titled errors with this method's name and re-raises them.
ErrLabel:
        With Err
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "frmCompany.SelectSourceLUPayFrequencyRecords"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Fills gobjGlobalData.SourceLUPaymentMethods from the LUPaymentMethod table. ProcessPayAddDed
    ''' reads this list when it translates payment methods, so this method has to run first.
    ''' </summary>
    Public Function SelectSourceLUPaymentMethodRecords() As Boolean

        On Error GoTo ErrLabel

        'check if collection object instantiated. If not, instantiate
        If Not gobjGlobalData.SourceLUPaymentMethods Is Nothing Then
            gobjGlobalData.SourceLUPaymentMethods.Clear()
        Else
            gobjGlobalData.SourceLUPaymentMethods = New clsLUPaymentMethods
        End If

        With gobjVELRERIX
            'Call Business Logic Layer(BLL) Object
            'retrieve LookUpCode records from LUPaymentMethod Tbl
            SelectSourceLUPaymentMethodRecords = .TorteTecSelectEntitiesLookup("LUPaymentMethod", clsQTACBL.TorteTecFieldSelectionEnum.QLookupCodes, gobjGlobalData.SourceLUPaymentMethods, CBool(0), False)
        End With

        Exit Function

' Retags application-titled errors with this method's name and re-raises them.
ErrLabel:
        With Err
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "frmCompany.SelectSourceLUPaymentMethodRecords"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Same clear-or-create then fill pattern, for the LUTaxYear lookup table and
    ''' gobjGlobalData.SourceLUTaxYears.
    ''' </summary>
    Public Function SelectSourceLUTaxYearRecords() As Boolean

        On Error GoTo ErrLabel

        'check if collection object instantiated. If not, instantiate
        If Not gobjGlobalData.SourceLUTaxYears Is Nothing Then
            gobjGlobalData.SourceLUTaxYears.Clear()
        Else
            gobjGlobalData.SourceLUTaxYears = New clsLUTaxYears
        End If

        With gobjVELRERIX
            'Call Business Logic Layer(BLL) Object
            'retrieve LookUpCode records from LUTaxYear Tbl
            SelectSourceLUTaxYearRecords = .TorteTecSelectEntitiesLookup("LUTaxYear", clsQTACBL.TorteTecFieldSelectionEnum.QLookupCodes, gobjGlobalData.SourceLUTaxYears, CBool(0), False)
        End With

        Exit Function

' Retags application-titled errors with this method's name and re-raises them.
ErrLabel:
        With Err
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "frmCompany.SelectSourceLUTaxYearRecords"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts robjDepartment through the business object. Only if that succeeds does it select the
    ''' latest Department row into a temporary collection, which is then dropped. The caller gets
    ''' only a success flag, not the new key. A failed insert returns False and skips the select.
    ''' </summary>
    Public Function InsertDepartmentRecord(ByRef robjDepartment As clsDepartment) As Boolean

        On Error GoTo ErrLabel

        Dim lngDepartment As Long
        Dim objDepartments As clsDepartments

        ' -1 is the id argument handed to the insert, matching the -1 the other inserts in this
        ' file pass.
        lngDepartment = -1
        With gobjVELRERIX
            'Call Business Logic Layer(BLL) Object
            'insert record into the Department table
            InsertDepartmentRecord = .TorteTecInsertEntity("Department", robjDepartment, lngDepartment)

            With Trim(robjDepartment.DepartmentName)
                'If record **successfully** inserted, then instantiate
                'collection object and populate collection object with
                'the department record just submitted. Then select back the record
                'just submitted in the collection object.
                If InsertDepartmentRecord = True Then
                    objDepartments = New clsDepartments
                    ' The re-select decides the final result, so a successful insert still returns
                    ' False if this select fails.
                    InsertDepartmentRecord = gobjVELRERIX.TorteTecSelectEntityLatest("Department", clsQTACBL.TorteTecFieldSelectionEnum.QAll, objDepartments)
                    ' The selected row is discarded here; only the flag from the select survives.
                    objDepartments = Nothing
                End If
            End With
        End With

        Exit Function

' Retags application-titled errors with this method's name and re-raises them.
ErrLabel:
        With Err
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "frmCompany.InsertDepartmentRecord"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts robjDivision, then on success re-selects the latest Division row. The return value
    ''' follows the same rules as InsertDepartmentRecord: False if the insert fails, otherwise the
    ''' select's flag.
    ''' </summary>
    Public Function InsertDivisionRecord(ByRef robjDivision As clsDivision) As Boolean

        On Error GoTo ErrLabel

        Dim lngDivision As Long
        Dim objDivisions As clsDivisions

        lngDivision = -1
        With gobjVELRERIX
            'Call Business Logic Layer(BLL) Object
            'insert record into the Division table
            InsertDivisionRecord = .TorteTecInsertEntity("Division", robjDivision, lngDivision)

            With Trim(robjDivision.DivisionName)
                'If record **successfully** inserted, then instantiate
                'collection object and populate collection object with
                'the division record just submitted. Then select back the record
                'just submitted in the collection object.
                If InsertDivisionRecord = True Then
                    objDivisions = New clsDivisions
                    ' Overwrites the insert's True with the select outcome; the collection is
                    ' released just after.
                    InsertDivisionRecord = gobjVELRERIX.TorteTecSelectEntityLatest("Division", clsQTACBL.TorteTecFieldSelectionEnum.QAll, objDivisions)
                    objDivisions = Nothing
                End If
            End With
        End With

        Exit Function

' Retags application-titled errors with this method's name and re-raises them.
ErrLabel:
        With Err
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "frmCompany.InsertDivisionRecord"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Returns True only when both the insert and the re-select of the latest AEGroup row succeed.
    ''' In that case rlngPKAEGroup receives the key of the first row in the selected collection. If
    ''' either step fails, the result stays at its default False and rlngPKAEGroup keeps its
    ''' incoming value.
    ''' </summary>
    Public Function InsertAEGroupRecord(ByRef robjAEGroup As clsAEGroup, ByRef rlngPKAEGroup As Integer) As Boolean

        On Error GoTo ErrLabel

        Dim objAEGroups As clsAEGroups
        Dim strAEGroup As String

        With gobjVELRERIX
            'Call Business Logic Layer(BLL) Object
            'insert record into the AE group table
            If .TorteTecInsertEntity("AEGroup", robjAEGroup, -1) Then
                'copy AE group name
                With robjAEGroup
                    ' The trimmed group name is copied here but nothing later in this method reads
                    ' it.
                    strAEGroup = Trim(.AEGroup)
                End With
                'define object for collection of AE group records
                objAEGroups = New clsAEGroups
                'select latest AE group record
                If .TorteTecSelectEntityLatest("AEGroup", clsQTACBL.TorteTecFieldSelectionEnum.QAll, objAEGroups) Then
                    'return the id of the record just inserted
                    rlngPKAEGroup = objAEGroups(1).PKAEGroup
                    ' Set only after the key has been copied out, so True always comes with a
                    ' filled rlngPKAEGroup.
                    InsertAEGroupRecord = True
                End If
                ' The temporary collection is released whether or not the select succeeded.
                objAEGroups = Nothing
            End If
        End With

        Exit Function

' Retags application-titled errors with this method's name and re-raises them.
ErrLabel:
        With Err
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "frmCompany.InsertAEGroupRecord"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Works like InsertAEGroupRecord for the PaymentSource table. It returns True and writes
    ''' rlngPKPaymentSource only when both the insert and the latest-row select succeed. The item
    ''' index 1 assumes the collection is 1-based, as with the other collections here.
    ''' </summary>
    Public Function InsertPaymentSourceRecord(ByVal vobjPaymentSource As clsPaymentSource, ByRef rlngPKPaymentSource As Integer) As Boolean

        On Error GoTo ErrLabel

        Dim objPaymentSources As clsPaymentSources

        With gobjVELRERIX
            'Call Business Logic Layer(BLL) Object
            'insert record into the payment source
            If .TorteTecInsertEntity("PaymentSource", vobjPaymentSource, -1) Then
                'define object for collection of payment source records
                objPaymentSources = New clsPaymentSources
                'select latest payment source record
                If .TorteTecSelectEntityLatest("PaymentSource", clsQTACBL.TorteTecFieldSelectionEnum.QAll, objPaymentSources) Then
                    'return the id of the record just inserted
                    rlngPKPaymentSource = objPaymentSources(1).PKPaymentSource
                    ' Reached only after the key is written; any failure path leaves the default
                    ' False.
                    InsertPaymentSourceRecord = True
                End If
                objPaymentSources = Nothing
            End If
        End With

        Exit Function

' Retags application-titled errors with this method's name and re-raises them.
ErrLabel:
        With Err
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "frmCompany.InsertPaymentSourceRecord"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Inserts robjLocation and on success re-selects the latest Location row. Returns False if the
    ''' insert fails, otherwise the select's flag; no key is passed back.
    ''' </summary>
    Public Function InsertLocationRecord(ByRef robjLocation As clsLocation) As Boolean

        On Error GoTo ErrLabel

        Dim lngLocation As Long
        Dim objLocations As clsLocations

        lngLocation = -1
        With gobjVELRERIX
            'Call Business Logic Layer(BLL) Object
            'insert record into the Location table
            InsertLocationRecord = .TorteTecInsertEntity("Location", robjLocation, lngLocation)

            With Trim(robjLocation.LocationName)
                'If record **successfully** inserted, then instantiate
                'collection object and populate collection object with
                'the location record just submitted. Then select back the record
                'just submitted in the collection object.
                If InsertLocationRecord = True Then
                    objLocations = New clsLocations
                    ' The select outcome replaces the insert outcome as the return value.
                    InsertLocationRecord = gobjVELRERIX.TorteTecSelectEntityLatest("Location", clsQTACBL.TorteTecFieldSelectionEnum.QAll, objLocations)
                    objLocations = Nothing
                End If
            End With
        End With

        Exit Function

' Retags application-titled errors with this method's name and re-raises them.
ErrLabel:
        With Err
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "frmCompany.InsertLocationRecord"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function

    ''' <summary>
    ''' Empties or creates gobjGlobalData.TargetDivisions, then fills it with the divisions of
    ''' company vlngPKCompany. Returns the business object's flag. Earlier contents are removed
    ''' before the fetch starts, so rows from a previously chosen company cannot remain in the list.
    ''' </summary>
    Public Function SelectTargetCompanyDivisions(ByVal vlngPKCompany As Integer) As Boolean

        On Error GoTo ErrLabel

        'empty TargetDivisions contents
        If Not gobjGlobalData.TargetDivisions Is Nothing Then
            gobjGlobalData.TargetDivisions.Clear()
        Else
            gobjGlobalData.TargetDivisions = New clsDivisions
        End If
        'retrieve Division records for company in global variable,gobjGlobalData.TargetDivisions
        SelectTargetCompanyDivisions = gobjVELRERIX.TorteTecSelectDivisionsForCompany(vlngPKCompany, gobjGlobalData.TargetDivisions)

        Exit Function

' Retags application-titled errors with this method's name and re-raises them.
ErrLabel:
        With Err
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "frmCompany.SelectTargetCompanyDivisions"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Same pattern as SelectTargetCompanyDivisions, filling gobjGlobalData.TargetLocations with
    ''' the locations of company vlngPKCompany.
    ''' </summary>
    Public Function SelectTargetCompanyLocations(ByVal vlngPKCompany As Integer) As Boolean

        On Error GoTo ErrLabel

        'empty TargetLocations contents
        If Not gobjGlobalData.TargetLocations Is Nothing Then
            gobjGlobalData.TargetLocations.Clear()
        Else
            gobjGlobalData.TargetLocations = New clsLocations
        End If
        'retrieve Location records for company in global variable,gobjGlobalData.TargetLocations
        SelectTargetCompanyLocations = gobjVELRERIX.TorteTecSelectLocationsForCompany(vlngPKCompany, gobjGlobalData.TargetLocations)

        Exit Function

' Retags application-titled errors with this method's name and re-raises them.
ErrLabel:
        With Err
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "frmCompany.SelectTargetCompanyLocations"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

#End Region

#Region "Process Pay Sub-Information used in Pay"
    ''' <summary>
    ''' Copies the addition/deduction rows of pay vlngPKPaySource to pay vlngPKPayTarget. Each entry
    ''' in mcolAddtionsDeductions is a "source:target" string of integer keys. Only rows whose
    ''' FKAdditionDeduction matches the source part are copied, with the key, the pay and the
    ''' payment method rewritten. Rows with no matching entry are skipped.
    ''' </summary>
    Public Function ProcessPayAddDed(vlngPKPaySource As Integer, vlngPKPayTarget As Integer) As Boolean


        On Error GoTo ErrLabel

        Dim pintIndex As Integer
        Dim lngLoop As Integer
        Dim intPayAddDed As Integer
        Dim strPayAddDed As String

        Dim objPayAdditionsDeductions As clsPayAdditionDeductions
        Dim objPayAddDed As clsPayAdditionDeduction
        Dim objTargetPayAddDed As clsPayAdditionDeduction
        Dim pintTargetLUPaymentMethod As Integer
        Dim plngPK As Long

        objPayAdditionsDeductions = New clsPayAdditionDeductions
        ' The result starts as the select flag and is overwritten by every insert. It ends up
        ' reflecting the last insert made, or the select if no row matched any entry.
        ProcessPayAddDed = gobjVELRERIX.TorteTecSelectPayAdditionDeductions(vlngPKPaySource, objPayAdditionsDeductions)

        For Each objPayAddDed In objPayAdditionsDeductions.CollectionObj
            objTargetPayAddDed = objPayAddDed
            For lngLoop = 1 To mcolAddtionsDeductions.Count
                strPayAddDed = mcolAddtionsDeductions.Item(lngLoop)
                ' Position of the first colon. For "12:45" it is 3, so the left part is the first
                ' 2 characters, "12", compared as the source key.
                pintIndex = InStr(1, strPayAddDed, ":")
                ' An entry without a colon or with non-integer parts makes CInt fail, and the
                ' handler below re-raises that error.
                intPayAddDed = CInt(LeftString(strPayAddDed, pintIndex - 1))
                ' The inner loop stops after the first match, so a later entry whose source equals
                ' the new target id (for example "12:45" followed by "45:60") is not applied and no
                ' second row is inserted.
                If intPayAddDed = objTargetPayAddDed.FKAdditionDeduction Then
                    ' The text after the colon becomes the new foreign key. For "12:45", Len is 5
                    ' and 5 - 3 = 2 characters are taken, giving 45.
                    objTargetPayAddDed.FKAdditionDeduction = CInt(RightString(strPayAddDed, Len(strPayAddDed) - pintIndex))
                    objTargetPayAddDed.FKPay = CInt(vlngPKPayTarget)
                    ' The key is set to -1 before the insert, the same value the other inserts in
                    ' this file pass as the id.
                    objTargetPayAddDed.PKPayAdditionDeduction = -1
                    ' Finds the target payment method key for the row's current FKLUPaymentMethod
                    ' using gobjGlobalData.SourceLUPaymentMethods. That list must already be
                    ' loaded by SelectSourceLUPaymentMethodRecords.
                    Call IdentifyTargetLUPaymentMethodPK(objTargetPayAddDed.FKLUPaymentMethod, gobjGlobalData.SourceLUPaymentMethods, gobjGlobalData.SourceLUPaymentMethods, pintTargetLUPaymentMethod)
                    objTargetPayAddDed.FKLUPaymentMethod = pintTargetLUPaymentMethod
                    With gobjVELRERIX
                        'insert PayAddDeds to be used in Pay table
                        plngPK = -1
                        ' Inserts the row carrying the remapped keys set above. plngPK is reset to
                        ' -1 just before each insert.
                        ProcessPayAddDed = .TorteTecInsertEntity("PayAdditionDeduction", objPayAddDed, plngPK)
                    End With
                    ' Leaving the inner loop here means at most one insert is made per source row.
                    Exit For
                End If
            Next lngLoop
            ' Releases the reference before the next source row is handled.
            objTargetPayAddDed = Nothing
        Next objPayAddDed

        Exit Function

' Retags application-titled errors with this method's name and re-raises them.
ErrLabel:
        With Err
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "frmCompany.ProcessPayAddDed"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Copies pension fund rows of pay vlngPKPaySource to pay vlngPKPayTarget, selected by their
    ''' Pay foreign key. FKPensionFund is translated through the "source:target" entries in
    ''' mcolPensionFunds, and rows without a match are skipped. The result follows the last insert,
    ''' or the select when nothing is inserted.
    ''' </summary>
    Public Function ProcessPayPension(vlngPKPaySource As Integer, vlngPKPayTarget As Integer) As Boolean


        On Error GoTo ErrLabel

        Dim pintIndex As Integer
        Dim lngLoop As Integer
        Dim intPayPension As Integer
        Dim strPayPension As String

        Dim objPayPensionFunds As clsPayPensionFunds
        Dim objPayPension As clsPayPensionFund
        Dim objTargetPayPension As clsPayPensionFund
        Dim plngPK As Long

        objPayPensionFunds = New clsPayPensionFunds
        ProcessPayPension = gobjVELRERIX.TorteTecSelectEntityByFK("PayPensionFund", "Pay", vlngPKPaySource, objPayPensionFunds, "")
        For Each objPayPension In objPayPensionFunds.CollectionObj
            objTargetPayPension = objPayPension
            For lngLoop = 1 To mcolPensionFunds.Count
                strPayPension = mcolPensionFunds.Item(lngLoop)
                ' Same parsing as in ProcessPayAddDed: the text before the first colon is the
                ' source key and the text after it is the target key.
                pintIndex = InStr(1, strPayPension, ":")
                intPayPension = CInt(LeftString(strPayPension, pintIndex - 1))
                ' There is no Exit For here, so the loop keeps checking after a match. Once
                ' FKPensionFund holds the new key, a later entry whose source equals it matches
                ' again; with "3:8" then "8:9", the same row is inserted twice, the second time
                ' with key 9.
                If intPayPension = objTargetPayPension.FKPensionFund Then
                    objTargetPayPension.FKPensionFund = CInt(RightString(strPayPension, Len(strPayPension) - pintIndex))
                    objTargetPayPension.FKPay = CInt(vlngPKPayTarget)
                    ' The key is set to -1 before inserting, matching the other inserts.
                    objTargetPayPension.PKPayPensionFund = -1
                    With gobjVELRERIX
                        plngPK = -1
                        'insert into PayPensionFund
                        ProcessPayPension = .TorteTecInsertEntity("PayPensionFund", objPayPension, plngPK)

                    End With
                End If
            Next lngLoop
            objTargetPayPension = Nothing
        Next objPayPension

        Exit Function

' Retags application-titled errors with this method's name and re-raises them.
ErrLabel:
        With Err
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "frmCompany.ProcessPayPension"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Copies tax credit rows of pay vlngPKPaySource to pay vlngPKPayTarget. FKTaxCredit is
    ''' remapped through the "source:target" entries in mcolTaxCredits. Unmatched rows are skipped,
    ''' and the return value follows the last insert made.
    ''' </summary>
    Public Function ProcessPayTaxCredit(vlngPKPaySource As Integer, vlngPKPayTarget As Integer) As Boolean


        On Error GoTo ErrLabel

        Dim pintIndex As Integer
        Dim lngLoop As Integer
        Dim intPayTaxCredit As Integer
        Dim strPayTaxCredit As String

        Dim objPayTaxCredits As clsPayTaxCredits
        Dim objPayTaxCredit As clsPayTaxCredit
        Dim objTargetPayTaxCredit As clsPayTaxCredit
        Dim plngPK As Long
        objPayTaxCredits = New clsPayTaxCredits
        ProcessPayTaxCredit = gobjVELRERIX.TorteTecSelectEntityByFK("PayTaxCredit", "Pay", vlngPKPaySource, objPayTaxCredits, "")
        For Each objPayTaxCredit In objPayTaxCredits.CollectionObj
            objTargetPayTaxCredit = objPayTaxCredit
            For lngLoop = 1 To mcolTaxCredits.Count
                strPayTaxCredit = mcolTaxCredits.Item(lngLoop)
                pintIndex = InStr(1, strPayTaxCredit, ":")
                intPayTaxCredit = CInt(LeftString(strPayTaxCredit, pintIndex - 1))
                ' As in ProcessPayPension, the loop continues after a match, so chained entries
                ' such as "4:7" then "7:11" produce one insert for each link.
                If intPayTaxCredit = objTargetPayTaxCredit.FKTaxCredit Then
                    objTargetPayTaxCredit.FKTaxCredit = CInt(RightString(strPayTaxCredit, Len(strPayTaxCredit) - pintIndex))
                    objTargetPayTaxCredit.FKPay = CInt(vlngPKPayTarget)
                    objTargetPayTaxCredit.PKPayTaxCredit = -1
                    With gobjVELRERIX
                        'insert into PayTaxCredit
                        plngPK = -1
                        ' Inserts the row with its remapped tax credit and target pay. plngPK is
                        ' reset to -1 just before each insert.
                        ProcessPayTaxCredit = .TorteTecInsertEntity("PayTaxCredit", objPayTaxCredit, plngPK)

                    End With
                End If
            Next lngLoop
            objTargetPayTaxCredit = Nothing
        Next objPayTaxCredit

        Exit Function

' Retags application-titled errors with this method's name and re-raises them.
ErrLabel:
        With Err
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "frmCompany.ProcessPayTaxCredit"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

    ''' <summary>
    ''' Copies AEO rows of pay vlngPKPaySource to pay vlngPKPayTarget. FKEmployeeAEO is translated
    ''' through the "source:target" entries in mcolAEOs, and only matched rows are inserted. The
    ''' result is the last insert's flag, or the select's flag if none matched.
    ''' </summary>
    Public Function ProcessPayAEO(vlngPKPaySource As Integer, vlngPKPayTarget As Integer) As Boolean


        On Error GoTo ErrLabel

        Dim pintIndex As Integer
        Dim lngLoop As Integer
        Dim intPayAEO As Integer
        Dim strPayAEO As String

        Dim objPayAEOs As clsPayAEOs
        Dim objPayAEO As clsPayAEO
        Dim objTargetPayAEO As clsPayAEO
        Dim plngPK As Long

        objPayAEOs = New clsPayAEOs
        ProcessPayAEO = gobjVELRERIX.TorteTecSelectEntityByFK("PayAEO", "Pay", vlngPKPaySource, objPayAEOs, "")
        For Each objPayAEO In objPayAEOs.CollectionObj
            objTargetPayAEO = objPayAEO
            For lngLoop = 1 To mcolAEOs.Count
                strPayAEO = mcolAEOs.Item(lngLoop)
                pintIndex = InStr(1, strPayAEO, ":")
                intPayAEO = CInt(LeftString(strPayAEO, pintIndex - 1))
                ' No Exit For follows a match, so a later entry keyed on the just-assigned target
                ' value also matches and inserts again.
                If intPayAEO = objTargetPayAEO.FKEmployeeAEO Then
                    objTargetPayAEO.FKEmployeeAEO = CInt(RightString(strPayAEO, Len(strPayAEO) - pintIndex))
                    objTargetPayAEO.FKPay = CInt(vlngPKPayTarget)
                    objTargetPayAEO.PKPayAEO = -1
                    With gobjVELRERIX
                        'insert into PayAEO
                        plngPK = -1
                        ' Inserts the row with the remapped employee AEO key and target pay, using
                        ' a fresh -1 id.
                        ProcessPayAEO = .TorteTecInsertEntity("PayAEO", objPayAEO, plngPK)

                    End With
                End If
            Next lngLoop
            objTargetPayAEO = Nothing
        Next objPayAEO

        Exit Function

' Retags application-titled errors with this method's name and re-raises them.
ErrLabel:
        With Err
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "frmCompany.ProcessPayAEO"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
    End Function

#End Region

End Class
