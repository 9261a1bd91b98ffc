' Maps the reference records of a source company onto the matching records of a target company
' during an employee transfer, and loads the source company's related lists into shared
' gobjGlobalData collections. Each IdentifyTarget function takes a source key and both
' collections, reads the descriptive value of the source row, scans the target collection for a
' row with the same value and passes that row's key back through a ByRef argument, giving -1 and
' False when nothing matches. Locations differ: a missing target location is inserted for the
' company chosen in cboCompanys and then found again by name. UpdateEndOfYearPayAEO copies a pay's
' carried-forward AEO amounts onto new end-of-year records keyed to the target employee's matching
' AEO. Every function re-raises any error after tagging its source.
Partial Friend Class frmEmployeeTransfer
    Inherits System.Windows.Forms.Form

#Region "Methods - Private to this Form"


    ''' <summary>
    ''' Translates a tax year key by value: the source row's TaxYear text is found, then the first
    ''' target row with the same text supplies the key. For example, source key 7 with text "X" and
    ''' a target row with key 12 and text "X" give rlngTargetPKLUTaxYear = 12 and True. With no
    ''' matching target row the result is -1 and False. Only the first match in each collection is
    ''' used.
    ''' </summary>
    Public Function IdentifyTargetLUTaxYear(ByVal vlngSourcePKLUTaxYear As Integer _
                            , ByVal vcolSourceLUTaxYears As VELRERIX.clsLUTaxYears _
                            , ByVal vcolTargetLUTaxYears As VELRERIX.clsLUTaxYears _
                            , ByRef rlngTargetPKLUTaxYear As Integer) As Boolean

        ' Any runtime error jumps to The_Error, which raises it again, so a failure reaches the
        ' caller as a raised error rather than as a False return.
        On Error GoTo The_Error

        Dim blnOK As Boolean
        Dim objLUTaxYear As VELRERIX.clsLUTaxYear
        Dim strSourceTaxYear As String = ""
        ' -1 is the not-found sentinel, so the function can only succeed when a target row's key
        ' differs from -1.
        Dim lngTargetPKLUTaxYear As Integer = -1

        'find the strSourceTaxYear
        For Each objLUTaxYear In vcolSourceLUTaxYears.CollectionObj

            With objLUTaxYear
                If .PKLUTaxYear = vlngSourcePKLUTaxYear Then
                    strSourceTaxYear = .TaxYear
                    Exit For
                End If
            End With

        Next

        For Each objLUTaxYear In vcolTargetLUTaxYears.CollectionObj
            With objLUTaxYear
                ' The texts are compared with = as they stand, whereas location names are
                ' upper-cased on both sides before comparing.
                If .TaxYear = strSourceTaxYear Then
                    lngTargetPKLUTaxYear = .PKLUTaxYear
                    Exit For
                End If
            End With
        Next

        If lngTargetPKLUTaxYear <> -1 Then
            blnOK = True
        Else
            blnOK = False
        End If

        objLUTaxYear = Nothing

        ' The ByRef output is written on both outcomes, so the caller gets -1 whenever no target
        ' row matches.
        rlngTargetPKLUTaxYear = lngTargetPKLUTaxYear

        IdentifyTargetLUTaxYear = blnOK


        Exit Function

The_Error:

        ' When the error's Source equals the application title, ignoring case, it is replaced with
        ' this method's qualified name. Any other Source is kept, so an origin set by deeper code
        ' survives. The error is then raised again with its original number and description.
        With Err
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "frmCompany.IdentifyTargetLUTaxYear"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        IdentifyTargetLUTaxYear = False

    End Function


    ''' <summary>
    ''' Matches a location by name alone, ignoring case. ShortCode, LocationGLCode and Modifiable
    ''' are read from the source row only so they can be copied if the target company lacks the
    ''' location. Example: source "North" and target "NORTH" with key 30 yield 30 and True at once,
    ''' with no insert.
    ''' </summary>
    Public Function IdentifyTargetLocationPK(ByVal vlngSourcePKLocation As Integer _
                            , ByVal vcolSourceLocations As VELRERIX.clsLocations _
                            , ByVal vcolTargetLocations As VELRERIX.clsLocations _
                            , ByRef rlngTargetPKLocation As Integer) As Boolean

        On Error GoTo The_Error

        Dim blnOK As Boolean
        Dim objLocation As VELRERIX.clsLocation
        Dim strSourceLocationName As String = ""
        Dim strSourceShortcode As String = ""
        Dim strSourceLocationGLCode As String = ""
        Dim blnSourceModifiable As Boolean
        Dim lngTargetPKLocation As Integer = -1

        'find the source location
        For Each objLocation In vcolSourceLocations.CollectionObj

            With objLocation
                If .PKLocation = vlngSourcePKLocation Then
                    strSourceLocationName = .LocationName
                    strSourceShortcode = .ShortCode
                    strSourceLocationGLCode = .LocationGLCode
                    blnSourceModifiable = .Modifiable
                    Exit For
                End If
            End With

        Next

        For Each objLocation In vcolTargetLocations.CollectionObj
            With objLocation
                ' Upper-casing both sides makes the comparison case-insensitive, so "north" and
                ' "North" count as the same location.
                If UCase(.LocationName) = UCase(strSourceLocationName) Then
                    lngTargetPKLocation = .PKLocation
                    Exit For
                End If
            End With
        Next

        If lngTargetPKLocation <> -1 Then
            blnOK = True
        Else

            ' The new location is attached to the company currently selected in cboCompanys. With
            ' no selection the index is -1, and reading Items with it raises an error that goes to
            ' The_Error.
            Dim lobjTargetItem As DataItem = cboCompanys.Items(cboCompanys.SelectedIndex)
            objLocation = New VELRERIX.clsLocation

            With objLocation
                .FKCompany = lobjTargetItem.ID
                .LocationName = strSourceLocationName
                .ShortCode = strSourceShortcode
                .LocationGLCode = strSourceLocationGLCode
                .Modifiable = blnSourceModifiable
            End With

            ' When a location has to be created, the target list is reloaded after the insert so
            ' the new location's key is found by name.
            blnOK = InsertLocationRecord(objLocation)
            ' After the reload, the new key is searched for in the shared
            ' gobjGlobalData.TargetLocations, not in the vcolTargetLocations argument, which the
            ' insert does not change.
            If blnOK Then
                SelectTargetCompanyLocations(lobjTargetItem.ID)
                For Each objLocation In gobjGlobalData.TargetLocations.CollectionObj
                    If UCase(objLocation.LocationName) = UCase(strSourceLocationName) Then
                        lngTargetPKLocation = objLocation.PKLocation
                        Exit For
                    End If
                Next
                ' Even after a successful insert, the result is False when the reloaded list still
                ' holds no row with that name.
                blnOK = (lngTargetPKLocation <> -1)
            End If
        End If

        ' The output is set after both branches, so a failed insert still returns -1 to the
        ' caller.
        objLocation = Nothing

        rlngTargetPKLocation = lngTargetPKLocation

        IdentifyTargetLocationPK = blnOK


        Exit Function

The_Error:

        With Err
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "frmCompany.IdentifyTargetLocationPK"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        IdentifyTargetLocationPK = False

    End Function

    ''' <summary>
    ''' Translates an NI code key through its NICode text, using the first matching row in each
    ''' collection and an exact comparison. Example: source key 3 with code "A" and target key 8
    ''' with code "A" give 8 and True. No match gives -1 and False.
    ''' </summary>
    Public Function IdentifyTargetLUNICodePK(ByVal vlngSourcePKLUNICode As Integer _
                            , ByVal vcolSourceLUNICodes As VELRERIX.clsLUNICodes _
                            , ByVal vcolTargetLUNICodes As VELRERIX.clsLUNICodes _
                            , ByRef rlngTargetPKLUNICode As Integer) As Boolean

        On Error GoTo The_Error

        Dim blnOK As Boolean
        Dim objLUNICode As VELRERIX.clsLUNICode
        Dim strSourceNICode As String = ""
        Dim lngTargetPKLUNICode As Integer = -1

        'find the source NI code
        For Each objLUNICode In vcolSourceLUNICodes.CollectionObj

            With objLUNICode
                If .PKLUNICode = vlngSourcePKLUNICode Then
                    strSourceNICode = .NICode
                    Exit For
                End If
            End With

        Next

        'find the target NI code
        For Each objLUNICode In vcolTargetLUNICodes.CollectionObj
            With objLUNICode
                ' Exact, case-sensitive text match; a code stored with different case in the
                ' target company is not found.
                If .NICode = strSourceNICode Then
                    lngTargetPKLUNICode = .PKLUNICode
                    Exit For
                End If
            End With
        Next

        If lngTargetPKLUNICode <> -1 Then
            blnOK = True
        Else
            blnOK = False
        End If




        objLUNICode = Nothing

        rlngTargetPKLUNICode = lngTargetPKLUNICode

        IdentifyTargetLUNICodePK = blnOK


        Exit Function

The_Error:

        With Err
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "frmCompany.IdentifyTargetLUNICodePK"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        IdentifyTargetLUNICodePK = False

    End Function


    ''' <summary>
    ''' Translates a payment method key through its PaymentMethod text in the same way. The first
    ''' exact match in the target collection wins, and no match gives -1 and False.
    ''' </summary>
    Public Function IdentifyTargetLUPaymentMethodPK(ByVal vlngSourcePKLUPaymentMethod As Integer _
                            , ByVal vcolSourceLUPaymentMethods As VELRERIX.clsLUPaymentMethods _
                            , ByVal vcolTargetLUPaymentMethods As VELRERIX.clsLUPaymentMethods _
                            , ByRef rlngTargetPKLUPaymentMethod As Integer) As Boolean

        On Error GoTo The_Error

        Dim blnOK As Boolean
        Dim objLUPaymentMethod As VELRERIX.clsLUPaymentMethod
        Dim strSourcePaymentMethod As String = ""
        Dim lngTargetPKLUPaymentMethod As Integer = -1

        'find the source payment method
        For Each objLUPaymentMethod In vcolSourceLUPaymentMethods.CollectionObj

            With objLUPaymentMethod
                If .PKLUPaymentMethod = vlngSourcePKLUPaymentMethod Then
                    strSourcePaymentMethod = .PaymentMethod
                    Exit For
                End If
            End With

        Next

        'find the target payment method
        For Each objLUPaymentMethod In vcolTargetLUPaymentMethods.CollectionObj
            With objLUPaymentMethod
                If .PaymentMethod = strSourcePaymentMethod Then
                    lngTargetPKLUPaymentMethod = .PKLUPaymentMethod
                    Exit For
                End If
            End With
        Next

        If lngTargetPKLUPaymentMethod <> -1 Then
            blnOK = True
        Else
            blnOK = False
        End If




        objLUPaymentMethod = Nothing

        rlngTargetPKLUPaymentMethod = lngTargetPKLUPaymentMethod

        IdentifyTargetLUPaymentMethodPK = blnOK


        Exit Function

The_Error:

        With Err
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "frmCompany.IdentifyTargetLUPaymentMethodPK"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        IdentifyTargetLUPaymentMethodPK = False

    End Function

    ''' <summary>
    ''' Translates a pay frequency key through its PayFrequency text in the same way. The first
    ''' exact match wins, and no match gives -1 and False.
    ''' </summary>
    Public Function IdentifyTargetLUPayFrequencyPK(ByVal vlngSourcePKLUPayFrequency As Integer _
                            , ByVal vcolSourceLUPayFrequencys As VELRERIX.clsLUPayFrequencys _
                            , ByVal vcolTargetLUPayFrequencys As VELRERIX.clsLUPayFrequencys _
                            , ByRef rlngTargetPKLUPayFrequency As Integer) As Boolean

        On Error GoTo The_Error

        Dim blnOK As Boolean
        Dim objLUPayFrequency As VELRERIX.clsLUPayFrequency
        Dim strSourcePayFrequency As String = ""
        Dim lngTargetPKLUPayFrequency As Integer = -1

        'find the source pay frequency
        For Each objLUPayFrequency In vcolSourceLUPayFrequencys.CollectionObj

            With objLUPayFrequency
                If .PKLUPayFrequency = vlngSourcePKLUPayFrequency Then
                    strSourcePayFrequency = .PayFrequency
                    Exit For
                End If
            End With

        Next

        'find the target pay frequency
        For Each objLUPayFrequency In vcolTargetLUPayFrequencys.CollectionObj
            With objLUPayFrequency
                If .PayFrequency = strSourcePayFrequency Then
                    lngTargetPKLUPayFrequency = .PKLUPayFrequency
                    Exit For
                End If
            End With
        Next

        If lngTargetPKLUPayFrequency <> -1 Then
            blnOK = True
        Else
            blnOK = False
        End If




        objLUPayFrequency = Nothing

        rlngTargetPKLUPayFrequency = lngTargetPKLUPayFrequency

        IdentifyTargetLUPayFrequencyPK = blnOK


        Exit Function

The_Error:

        With Err
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "frmCompany.IdentifyTargetLUPayFrequencyPK"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        IdentifyTargetLUPayFrequencyPK = False

    End Function

    ''' <summary>
    ''' Copies the carried-forward AEO amounts of one pay onto new end-of-year records for the
    ''' target employee. It loads the pay's PayAEO rows, the source employee's AEOs and the target
    ''' employee's AEOs. Then, for each pay row with a positive amount, it maps the row's source AEO
    ''' onto the target AEO and inserts an EndOfYearPayAEO. The return value reflects only the load
    ''' of the target AEOs; pay rows with no matching target AEO are skipped.
    ''' </summary>
    Public Function UpdateEndOfYearPayAEO(ByVal vlngPayPK As Integer, ByVal vlngSourcePKEmployee As Integer, ByVal vlngTargetPKEmployee As Integer) As Boolean

        Dim blnOK As Boolean
        Dim objPayAEOs As New VELRERIX.clsPayAEOs
        Dim mintTargetPKEmployeeAEO As Integer
        Dim mcolEmployeeAEOs As VELRERIX.clsEmployeeAEOs
        Dim objEndOfYearPayAEO As VELRERIX.clsEndOfYearPayAEO
        Dim objPayAEO As VELRERIX.clsPayAEO

        On Error GoTo The_Error

        ' If the pay's AEO rows cannot be selected, nothing else runs and blnOK keeps its default
        ' False.
        If gobjVELRERIX.TorteTecSelectEntityByFK("PayAEO", "Pay", vlngPayPK, objPayAEOs, "") Then
            'Get AEO for employee
            mcolEmployeeAEOs = New VELRERIX.clsEmployeeAEOs
            ' The source employee's AEOs stay in a local collection and are used only to read each
            ' pay row's AEO values.
            If gobjVELRERIX.TorteTecSelectEntityByFK("EmployeeAEO", "Employee", vlngSourcePKEmployee, mcolEmployeeAEOs, "") Then

                ' A new collection replaces the shared SourceEmployeeAEOs and is filled with the
                ' target employee's AEOs. It is then passed as the target list for matching, so
                ' after this call the shared collection holds the target employee's rows.
                gobjGlobalData.SourceEmployeeAEOs = New VELRERIX.clsEmployeeAEOs
                'Get the targetAEO
                blnOK = (gobjVELRERIX.TorteTecSelectEntityByFK("EmployeeAEO", "Employee", vlngTargetPKEmployee, gobjGlobalData.SourceEmployeeAEOs, ""))
                'Update EndOfYearPayAeo
                For Each objPayAEO In objPayAEOs.CollectionObj
                    With objPayAEO
                        ' Rows with a positive deficit or PER amount produce a record. Example:
                        ' deficit 0 and PER 15.5 produce a record; both 0 produce none.
                        If .CFDeficitAmount > 0 Or .CFPERAmount > 0 Then
                            ' Each row is matched through its own source AEO key, so every row
                            ' gets the target key of its own AEO.
                            If IdentifyTargetEmployeeAEOPK(.FKEmployeeAEO, mcolEmployeeAEOs, mintTargetPKEmployeeAEO, gobjGlobalData.SourceEmployeeAEOs) Then
                            ' Only the target AEO key and the four amounts are set, and the object
                            ' is then handed to the insert, which writes the new key back into it.
                            objEndOfYearPayAEO = New VELRERIX.clsEndOfYearPayAEO
                            With objEndOfYearPayAEO
                                .FKEmployeeAEO = mintTargetPKEmployeeAEO
                                .BFLoanAmount = objPayAEO.BFLoanAmount
                                .BFLoanDeduction = objPayAEO.BFLoanDeduction
                                .CFDeficitAmount = objPayAEO.CFDeficitAmount
                                .CFPERAmount = objPayAEO.CFPERAmount
                            End With
                            InsertEndOfYearPayAEORecord(objEndOfYearPayAEO)
                            End If
                        End If
                    End With
                Next objPayAEO
            End If

        End If


        ' The inserts' own results do not affect this value; only the select of the target
        ' employee's AEOs does.
        UpdateEndOfYearPayAEO = blnOK


        Exit Function

The_Error:

        With Err
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "frmCompany.UpdateEndOfYearPayAEO"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        UpdateEndOfYearPayAEO = False

    End Function

    ''' <summary>
    ''' Matches an AEO by content rather than by key: the target row must have the same RBStartDate,
    ''' LoanDeduction and LoanAmount as the source row. The ByRef output comes third and the target
    ''' collection last, unlike the other IdentifyTarget functions. Example: source AEO 5 with start
    ''' date D, deduction 50 and amount 1200, plus a target AEO 9 with the same three values, give 9
    ''' and True.
    ''' </summary>
    Public Function IdentifyTargetEmployeeAEOPK(ByVal vlngSourcePKEmployeeAEO As Integer _
                        , ByVal vcolSourceEmployeeAEOs As VELRERIX.clsEmployeeAEOs _
                        , ByRef rlngTargetPKEmployeeAEO As Integer _
                        , ByVal vcolTargetEmployeeAEOs As VELRERIX.clsEmployeeAEOs) As Boolean

        Dim blnOK As Boolean
        Dim objEmployeeAEO As VELRERIX.clsEmployeeAEO
        Dim mdtmSource As Date
        Dim mdblSourceLoanDeduction As Double
        Dim mdblSourceLoanAmount As Double
        Dim mintFound As Integer = -1

        On Error GoTo The_Error

        For Each objEmployeeAEO In vcolSourceEmployeeAEOs.CollectionObj
            With objEmployeeAEO
                ' The parameter is compared with the AEO key. If there is none, the match below
                ' runs against the default date and zero amounts.
                If .PKEmployeeAEO = vlngSourcePKEmployeeAEO Then
                    mdtmSource = .RBStartDate
                    mdblSourceLoanDeduction = .LoanDeduction
                    mdblSourceLoanAmount = .LoanAmount
                    Exit For
                End If
            End With
        Next

        For Each objEmployeeAEO In vcolTargetEmployeeAEOs.CollectionObj
            With objEmployeeAEO
                ' All three values must be equal, the amounts by exact Double equality. The first
                ' such target row wins, so two target AEOs with identical values both resolve to
                ' the earlier one.
                If .RBStartDate = mdtmSource And .LoanDeduction = mdblSourceLoanDeduction And .LoanAmount = mdblSourceLoanAmount Then
                    mintFound = .PKEmployeeAEO
                    Exit For
                End If
            End With
        Next

        If mintFound <> -1 Then
            blnOK = True
        Else
            blnOK = False
        End If


        objEmployeeAEO = Nothing

        ' Set on both outcomes; -1 tells the caller no target AEO matched.
        rlngTargetPKEmployeeAEO = mintFound

        IdentifyTargetEmployeeAEOPK = blnOK

        Exit Function

The_Error:

        With Err
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "frmCompany.IdentifyTargetEmployeeAEOPK"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        IdentifyTargetEmployeeAEOPK = False

    End Function

    ''' <summary>
    ''' Inserts an EndOfYearPayAEO through TorteTecInsertEntity and writes the new key back into the
    ''' ByRef object. When the insert succeeds but reports no key, the key of the row returned by
    ''' TorteTecSelectEntityLatest is taken instead. When the insert fails, the object's key is left
    ''' unchanged and False is returned.
    ''' </summary>
    Public Function InsertEndOfYearPayAEORecord(ByRef robjEndOfYearPayAEO As VELRERIX.clsEndOfYearPayAEO) As Boolean

        Dim blnOK As Boolean
        ' Stays -1 unless the insert supplies a key, which selects the fallback branch below.
        Dim lngPKEndOfYearPayAEO As Long = -1
        Dim objEndOfYearPayAEOs As VELRERIX.clsEndOfYearPayAEOs

        On Error GoTo The_Error

        blnOK = gobjVELRERIX.TorteTecInsertEntity("EndOfYearPayAEO", robjEndOfYearPayAEO, lngPKEndOfYearPayAEO)

        If blnOK AndAlso lngPKEndOfYearPayAEO <> -1 Then
            robjEndOfYearPayAEO.PKEndOfYearPayAEO = lngPKEndOfYearPayAEO
        ElseIf blnOK Then
            objEndOfYearPayAEOs = New VELRERIX.clsEndOfYearPayAEOs
            blnOK = gobjVELRERIX.TorteTecSelectEntityLatest("EndOfYearPayAEO", 0, objEndOfYearPayAEOs)

            If blnOK Then
                ' The first item of the returned collection supplies the key. The collection is
                ' then cleared and released because only the key is kept.
                robjEndOfYearPayAEO.PKEndOfYearPayAEO = objEndOfYearPayAEOs.Item(1).PKEndOfYearPayAEO
                objEndOfYearPayAEOs.Clear()
            End If
            objEndOfYearPayAEOs = Nothing
        End If

        InsertEndOfYearPayAEORecord = blnOK


        Exit Function

The_Error:

        With Err
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "frmCompany.InsertEndOfYearPayAEORecord"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        InsertEndOfYearPayAEORecord = False

    End Function


    ''' <summary>
    ''' Refills the shared SourceDepartments for one company. An existing collection is cleared
    ''' rather than replaced, so anything already holding a reference to it sees the new rows; a new
    ''' collection is created only on first use. The result is whatever
    ''' TorteTecSelectDepartmentsForCompany returns.
    ''' </summary>
    Public Function SelectSourceCompanyDepartments(ByVal vlngPKCompany As Integer) As Boolean

        On Error GoTo The_Error

        Dim blnOK As Boolean

        If gobjGlobalData.SourceDepartments IsNot Nothing Then
            gobjGlobalData.SourceDepartments.Clear()
        Else
            gobjGlobalData.SourceDepartments = New VELRERIX.clsDepartments
        End If

        blnOK = gobjVELRERIX.TorteTecSelectDepartmentsForCompany(vlngPKCompany, gobjGlobalData.SourceDepartments)

        SelectSourceCompanyDepartments = blnOK


        Exit Function

The_Error:

        With Err
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "frmCompany.SelectSourceCompanyDepartments"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        SelectSourceCompanyDepartments = False

    End Function

    ''' <summary>
    ''' Same pattern for TargetDepartments: clear or create the shared collection, then fill it for
    ''' the given company key.
    ''' </summary>
    Public Function SelectTargetCompanyDepartments(ByVal vlngPKCompany As Integer) As Boolean

        On Error GoTo The_Error

        Dim blnOK As Boolean

        If gobjGlobalData.TargetDepartments IsNot Nothing Then
            gobjGlobalData.TargetDepartments.Clear()
        Else
            gobjGlobalData.TargetDepartments = New VELRERIX.clsDepartments
        End If

        blnOK = gobjVELRERIX.TorteTecSelectDepartmentsForCompany(vlngPKCompany, gobjGlobalData.TargetDepartments)

        SelectTargetCompanyDepartments = blnOK


        Exit Function

The_Error:

        With Err
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "frmCompany.SelectTargetCompanyDepartments"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        SelectTargetCompanyDepartments = False

    End Function


    ''' <summary>
    ''' Same pattern for SourceDivisions, filled by the dedicated company selector for divisions.
    ''' </summary>
    Public Function SelectSourceCompanyDivisions(ByVal vlngPKCompany As Integer) As Boolean

        On Error GoTo The_Error

        Dim blnOK As Boolean

        If gobjGlobalData.SourceDivisions IsNot Nothing Then
            gobjGlobalData.SourceDivisions.Clear()
        Else
            gobjGlobalData.SourceDivisions = New VELRERIX.clsDivisions
        End If

        blnOK = gobjVELRERIX.TorteTecSelectDivisionsForCompany(vlngPKCompany, gobjGlobalData.SourceDivisions)

        SelectSourceCompanyDivisions = blnOK


        Exit Function

The_Error:

        With Err
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "frmCompany.SelectSourceCompanyDivisions"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        SelectSourceCompanyDivisions = False

    End Function


    ''' <summary>
    ''' Refills SourcePaymentSources. Unlike the department, division and location loaders, it takes
    ''' a Long key and uses the generic by-foreign-key selector on the Company column.
    ''' </summary>
    Public Function SelectSourcePaymentSource(ByVal vlngPKCompany As Long) As Boolean

        On Error GoTo The_Error

        Dim blnOK As Boolean

        If gobjGlobalData.SourcePaymentSources IsNot Nothing Then
            gobjGlobalData.SourcePaymentSources.Clear()
        Else
            gobjGlobalData.SourcePaymentSources = New VELRERIX.clsPaymentSources
        End If

        blnOK = gobjVELRERIX.TorteTecSelectEntityByFK("PaymentSource", "Company", vlngPKCompany, gobjGlobalData.SourcePaymentSources, "")

        SelectSourcePaymentSource = blnOK


        Exit Function

The_Error:

        With Err
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "frmCompany.SelectSourcePaymentSource"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        SelectSourcePaymentSource = False

    End Function

    ''' <summary>
    ''' Refills SourceAEGroups through the generic by-foreign-key selector on the Company column,
    ''' taking a Long key like SelectSourcePaymentSource.
    ''' </summary>
    Public Function SelectSourceAEGroupRecords(ByVal vlngPKCompany As Long) As Boolean

        On Error GoTo The_Error

        Dim blnOK As Boolean

        If gobjGlobalData.SourceAEGroups IsNot Nothing Then
            gobjGlobalData.SourceAEGroups.Clear()
        Else
            gobjGlobalData.SourceAEGroups = New VELRERIX.clsAEGroups
        End If

        blnOK = gobjVELRERIX.TorteTecSelectEntityByFK("AEGroup", "Company", vlngPKCompany, gobjGlobalData.SourceAEGroups, "")

        SelectSourceAEGroupRecords = blnOK


        Exit Function

The_Error:

        With Err
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "frmCompany.SelectSourceAEGroupRecords"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        SelectSourceAEGroupRecords = False


    End Function

    ''' <summary>
    ''' Refills SourceLocations for the given company, clearing an existing collection so that
    ''' references to it stay valid, and returns the selector's result.
    ''' </summary>
    Public Function SelectSourceCompanyLocations(ByVal vlngPKCompany As Integer) As Boolean

        On Error GoTo The_Error

        Dim blnOK As Boolean

        If gobjGlobalData.SourceLocations IsNot Nothing Then
            gobjGlobalData.SourceLocations.Clear()
        Else
            gobjGlobalData.SourceLocations = New VELRERIX.clsLocations
        End If

        blnOK = gobjVELRERIX.TorteTecSelectLocationsForCompany(vlngPKCompany, gobjGlobalData.SourceLocations)

        SelectSourceCompanyLocations = blnOK


        Exit Function

The_Error:

        With Err
            If UCase(.Source) = UCase(gobjGlobalData.ApplicationTitle) Then
                .Source = "frmCompany.SelectSourceCompanyLocations"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With
        SelectSourceCompanyLocations = False

    End Function

#End Region

End Class
