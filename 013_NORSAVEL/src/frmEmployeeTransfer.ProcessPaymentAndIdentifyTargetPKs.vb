' Copies an employee's pay history from the current company to the company picked in cboCompanys,
' with the pay's department, division and location keys matched by name to the target company's
' own records. ProcessEmployeePayments loads the source employee's pays and passes each one to
' ProcessPayment. ProcessPayment reloads the source and target lookup lists held on
' gobjGlobalData, resolves the keys through the Identify functions, inserts the pay against the
' target employee and then copies its child records to the new pay key. The AE group, payment
' source and division lookups insert a missing record into the target company and reload the
' shared target list. ValidateControl separately range-checks the period start fields and the
' transfer date typed on the form.
Imports VELRERIX

Partial Friend Class frmEmployeeTransfer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validates one control, named by vstrControlName or else taken from the active control, and
    ''' shows a message for bad input. Returns False when the text fails its check. A name that
    ''' matches none of the cases returns True.
    ''' </summary>
    Private Function ValidateControl(Optional ByVal vstrControlName As Object = "") As Boolean
        On Error GoTo ErrLabel
        Dim blnValid As Boolean
        Dim ctlControlToValidate As Object
        Dim strControlName As String
        Dim strTransferDate As String

        blnValid = True

        ' The active control is read even when a name is passed. Its name is used only when
        ' vstrControlName is empty.
        ctlControlToValidate = Me.ActiveControl

        If vstrControlName <> "" Then
            strControlName = CStr(vstrControlName)
        Else
            strControlName = ctlControlToValidate.Name
        End If

        Select Case strControlName
            Case txtWeeklyStart.Name
                With txtWeeklyStart
                    ' Empty or non-numeric text is shown as a validation message rather than
                    ' converted.
                    If Not IsNumeric(.Text) OrElse (CDbl(.Text) < 1 Or CDbl(.Text) > 53) Then
                        DisplayValidationMessage("The start week must be between 1 and 53")
                        blnValid = False
                    End If
                End With
            Case txt2WeeklyStart.Name
                With txt2WeeklyStart
                    If Not IsNumeric(.Text) OrElse (CDbl(.Text) < 1 Or CDbl(.Text) > 54) Then
                        DisplayValidationMessage("The start week must be between 2 and 54")
                        blnValid = False
                    ElseIf CInt(.Text) / 2 <> Int(CInt(.Text) / 2) Then
                        DisplayValidationMessage("The Start at Pay week must be between 2 and 54 in 2 week increments")
                        blnValid = False
                    End If
                End With
            Case txt4WeeklyStart.Name
                With txt4WeeklyStart
                    If Not IsNumeric(.Text) OrElse (CDbl(.Text) < 1 Or CDbl(.Text) > 54) Then
                        DisplayValidationMessage("The start week must be between 4 and 54")
                        blnValid = False
                    ElseIf CInt(.Text) / 4 <> Int(CInt(.Text) / 4) Then
                        DisplayValidationMessage("The Start at Pay week must be between 4 and 54 in 4 week increments")
                        blnValid = False
                    End If
                End With
            Case txtMonthlyStart.Name
                With txtMonthlyStart
                    If Not IsNumeric(.Text) OrElse (CDbl(.Text) < 1 Or CDbl(.Text) > 12) Then
                        DisplayValidationMessage("The start month must be between 1 and 12")
                        blnValid = False
                    End If
                End With
            Case mecTransferDate.Name
                ' The masked text is read as two day characters, a separator, two month
                ' characters, a separator and four year characters. It is rebuilt as year, month
                ' and day joined by DateSeparator() so that IsDate can judge it.
                strTransferDate = mecTransferDate.Text
                strTransferDate = RightString(strTransferDate, 4) & DateSeparator() & _
                                        Mid$(strTransferDate, 4, 2) & DateSeparator() & _
                                        LeftString(strTransferDate, 2)

                ' When the date is rejected, the masked text is selected from position 0 so the
                ' user can retype it.
                If IsDate(CObj(strTransferDate)) = False Then
                    DisplayValidationMessage("Invalid Date")
                    SelectMaskedEditText(mecTransferDate, 0)
                    blnValid = False
                End If
        End Select

        ValidateControl = blnValid

        Exit Function
' Re-raises the error with its number and description unchanged. Only the source is renamed, and
' only when it equals the fixed name compared here.
ErrLabel:

        With Err
            If UCase$(.Source) = "NORSAVEL" Then
                .Source = "frmCompany.ValidateControl"
            End If

            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Copies every pay of the source employee to the target employee, one ProcessPayment call per
    ''' pay.
    ''' </summary>
    Public Function ProcessEmployeePayments(ByVal vlngSourcePKEmployee As Integer _
                                           , ByVal vlngTargetPKEmployee As Integer) As Boolean
        Dim blnOK As Boolean
        Dim lobjPays As clsPays
        Dim lcolPayments As New Collection
        Dim lstrKey As String
        Dim lobjPay As clsPay


        On Error GoTo ErrLabel

        blnOK = True

        lobjPays = New clsPays
        ' The pays are loaded into lobjPays. When there are none, the loop is skipped and the
        ' result comes from this select call.
        blnOK = gobjVELRERIX.TorteTecSelectPayForEmployee(vlngSourcePKEmployee, lobjPays)
        If lobjPays.Count > 0 Then
            Dim lobjSourcePay As clsPay
            Dim lobjLatestPays As clsPays
            Dim lintNewPayNumber As Integer

            lobjLatestPays = New clsPays
            ' The next pay number is one above the latest stored pay key. For example, a latest
            ' PKPay of 41 gives 42 for the first copied pay, then 43 for the second. When no
            ' latest pay is returned, numbering starts at 1.
            If gobjVELRERIX.TorteTecSelectEntityLatest("Pay", Nothing, lobjLatestPays) = True Then
                lintNewPayNumber = CInt(lobjLatestPays(1).PKPay + 1)
            Else
                lintNewPayNumber = 1
            End If

            For Each lobjPay In lobjPays
                lobjSourcePay = lobjPay
                blnOK = ProcessPayment(lobjPay, vlngSourcePKEmployee, vlngTargetPKEmployee)
                ' Each predicted number is stored under "PK" plus the source key, so source pay 17
                ' maps to key "PK17". Collection.Add raises an error if the same source key is
                ' added twice.
                lstrKey = "PK" & lobjSourcePay.PKPay
                lcolPayments.Add(lintNewPayNumber, lstrKey)
                ' The counter rises once per pay whether or not ProcessPayment succeeded for it.
                lintNewPayNumber = lintNewPayNumber + 1
                Debug.Print(lobjSourcePay.PKPay)
                lobjSourcePay = Nothing
            Next
        End If

        lobjPays = Nothing
        lobjPay = Nothing
        ProcessEmployeePayments = blnOK

        Exit Function
' Errors are re-raised unchanged. The source is renamed only when it matches the application
' title.
ErrLabel:

        With Err
            If UCase$(.Source) = UCase$(gobjGlobalData.ApplicationTitle) Then
                .Source = "frmCompany.ProcessEmployeePayments"
            End If

            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Moves one pay to the target employee. It maps the pay's department, division and location to
    ''' target-company keys, inserts the pay, and then copies each child record set to the new pay
    ''' key.
    ''' </summary>
    Public Function ProcessPayment(ByVal vobjPay As clsPay _
                                   , ByVal vlngSourcePKEmployee As Integer _
                                   , ByVal vlngTargetPKEmployee As Integer) As Boolean
        Dim lstrMessage As String
        Dim lintTargetEmployeeSCC As Integer
        Dim lintTargetDivisionSCC As Integer
        Dim lintTargetLocationSCC As Integer
        Dim lobjTargetDepartmentSCC As clsDepartment
        Dim lintOldPayID As Integer
        Dim lblnMapped As Boolean

        On Error GoTo ErrLabel

        lstrMessage = "Process QPay Pay record"

        With vobjPay
            ' The source pay key is saved before any foreign key is overwritten, because every
            ' child copy selects its rows by this old key.
            lintOldPayID = .PKPay
            ' The source and target lists for departments, divisions and locations are reloaded on
            ' each call. Each Identify call reads the gobjGlobalData lists, so each pair must be
            ' selected before its matching Identify call.
            SelectSourceCompanyDepartments(gobjGlobalData.CurrentCompany.PKCompany)

            ' The target company is the item selected in cboCompanys. With nothing selected,
            ' Items(-1) raises an error, which reaches the handler below.
            Dim lobjTargetItem As DataItem = cboCompanys.Items(cboCompanys.SelectedIndex)
            Dim lngTargetPKCompany As Long = lobjTargetItem.ID
            SelectTargetCompanyDepartments(lngTargetPKCompany)
            ' The mapped department key is returned in lintTargetEmployeeSCC. It becomes the pay's
            ' FKDepartment further down.
            lblnMapped = IdentifyTargetDepartmentPK(.FKDepartment, gobjGlobalData.SourceDepartments, gobjGlobalData.TargetDepartments, lintTargetEmployeeSCC)
            SelectSourceCompanyDivisions(gobjGlobalData.CurrentCompany.PKCompany)
            SelectTargetCompanyDivisions(lngTargetPKCompany)
            ' And, unlike AndAlso, evaluates both sides. So the division lookup still runs after a
            ' department miss, and it may insert a missing division into the target company even
            ' when the pay is then rejected.
            lblnMapped = IdentifyTargetDivisionPK(.FKDivision, gobjGlobalData.SourceDivisions, gobjGlobalData.TargetDivisions, lintTargetDivisionSCC) And lblnMapped
            SelectSourceCompanyLocations(gobjGlobalData.CurrentCompany.PKCompany)
            SelectTargetCompanyLocations(lngTargetPKCompany)
            lblnMapped = IdentifyTargetLocationPK(.FKLocation, gobjGlobalData.SourceLocations, gobjGlobalData.TargetLocations, lintTargetLocationSCC) And lblnMapped
        End With

        ' -1 marks a key with no target match. If any of the three keys is unresolved, the pay is
        ' not inserted and the function returns False.
        If Not lblnMapped OrElse lintTargetEmployeeSCC = -1 OrElse lintTargetDivisionSCC = -1 OrElse lintTargetLocationSCC = -1 Then
            ProcessPayment = False
            Exit Function
        End If

        With vobjPay
            ' The same pay object is reused for the insert, with its employee and mapped keys
            ' replaced by target-company values.
            .FKEmployee = vlngTargetPKEmployee
            .FKDivision = lintTargetDivisionSCC
            .FKDepartment = lintTargetEmployeeSCC
            .FKLocation = lintTargetLocationSCC
        End With

        Dim llngTargetInsertedPKPay As Long
        Dim lblnOK As Boolean
        ' The child records are copied only when the pay insert returns True. Every child type is
        ' copied, and any failure makes the result False.
        If gobjVELRERIX.TorteTecInsertEntity("Pay", vobjPay, llngTargetInsertedPKPay) = True Then
            lobjTargetDepartmentSCC = Nothing
            ' Each child copy receives the old pay key, used to find the source rows, and the new
            ' pay key, used to attach the copied rows to it.
            lblnOK = ProcessPayNIs(lintOldPayID, llngTargetInsertedPKPay)
            ' And is not short-circuiting, so every later child type is still copied after an
            ' earlier one returns False.
            lblnOK = ProcessPayAddDed(lintOldPayID, llngTargetInsertedPKPay) And lblnOK
            lblnOK = ProcessPayPension(lintOldPayID, llngTargetInsertedPKPay) And lblnOK
            lblnOK = ProcessPayAEO(lintOldPayID, llngTargetInsertedPKPay) And lblnOK
            lblnOK = ProcessPayTaxCredit(lintOldPayID, llngTargetInsertedPKPay) And lblnOK
            lblnOK = ProcessPayHoliday(lintOldPayID, llngTargetInsertedPKPay) And lblnOK
            lblnOK = ProcessPayAbsence(lintOldPayID, llngTargetInsertedPKPay) And lblnOK
            lblnOK = ProcessPaySAP(lintOldPayID, llngTargetInsertedPKPay) And lblnOK
            lblnOK = ProcessPaySick(lintOldPayID, llngTargetInsertedPKPay) And lblnOK
            lblnOK = ProcessPaySMP(lintOldPayID, llngTargetInsertedPKPay) And lblnOK
            lblnOK = ProcessPaySPP(lintOldPayID, llngTargetInsertedPKPay) And lblnOK
            lblnOK = ProcessPaySharedPL(lintOldPayID, llngTargetInsertedPKPay) And lblnOK
        End If

        ' Returns False when the insert or any child copy returned False.
        ProcessPayment = lblnOK

        Exit Function
' Errors are re-raised with the source renamed when it matches the application title.
ErrLabel:

        With Err
            If UCase$(.Source) = UCase$(gobjGlobalData.ApplicationTitle) Then
                .Source = "frmCompany.ProcessPayment"
            End If

            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Attaches one NI row to the target pay by setting FKPay, then inserts it with -1 as the last
    ''' argument. Any error raised by the insert goes to the handler. Otherwise the function returns
    ''' True.
    ''' </summary>
    Public Function ProcessPayNI(ByVal vobjPayNI As clsPayNI _
                                 , ByVal vlngTargetPKPay As Integer) As Boolean

        On Error GoTo ErrLabel

        With vobjPayNI
            .FKPay = vlngTargetPKPay
        End With

        Dim strOK As String
        strOK = gobjVELRERIX.TorteTecInsertEntity("PayNI", vobjPayNI, -1)

        ProcessPayNI = True

        Exit Function
ErrLabel:

        With Err
            If UCase$(.Source) = UCase$(gobjGlobalData.ApplicationTitle) Then
                .Source = "frmCompany.ProcessPayNI"
            End If

            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Selects the NI rows that belong to the source pay and inserts a copy of each one under the
    ''' target pay through ProcessPayNI.
    ''' </summary>
    Public Function ProcessPayNIs(ByVal vlngSourcePKPay As Integer _
                                  , ByVal vlngTargetPKPay As Integer) As Boolean
        Dim blnOK As Boolean
        Dim lobjPayNIs As clsPayNIs
        Dim lcolPayments As New Collection
        Dim lobjPayNI As clsPayNI


        On Error GoTo ErrLabel

        blnOK = True

        lobjPayNIs = New clsPayNIs
        blnOK = gobjVELRERIX.TorteTecSelectPayNIs(vlngSourcePKPay, lobjPayNIs)
        ' With no NI rows, the loop is skipped and the result is the value returned by the select
        ' call.
        If lobjPayNIs.Count > 0 Then
            Dim lobjSourcePayNI As clsPayNI

            For Each lobjPayNI In lobjPayNIs
                lobjSourcePayNI = lobjPayNI
                blnOK = ProcessPayNI(lobjPayNI, vlngTargetPKPay)
                lobjSourcePayNI = Nothing
            Next
        End If

        lobjPayNIs = Nothing
        lobjPayNI = Nothing
        ProcessPayNIs = blnOK

        Exit Function
ErrLabel:

        With Err
            If UCase$(.Source) = UCase$(gobjGlobalData.ApplicationTitle) Then
                .Source = "frmCompany.ProcessPayNIs"
            End If

            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Reloads the target company's AE groups into the shared gobjGlobalData list. The list is
    ''' cleared first, or created if it does not yet exist, so the new rows replace the earlier
    ''' contents instead of adding to them.
    ''' </summary>
    Public Function SelectTargetAEGroupRecords(ByVal vlngPKCompany As Long) As Boolean

        On Error GoTo ErrLabel

        If gobjGlobalData.TargetAEGroups IsNot Nothing Then
            gobjGlobalData.TargetAEGroups.Clear()
        Else
            gobjGlobalData.TargetAEGroups = New clsAEGroups
        End If

        SelectTargetAEGroupRecords = gobjVELRERIX.TorteTecSelectEntityByFK("AEGroup", "Company", vlngPKCompany _
                                                            , gobjGlobalData.TargetAEGroups, "")

        Exit Function
ErrLabel:

        With Err
            If UCase$(.Source) = UCase$(gobjGlobalData.ApplicationTitle) Then
                .Source = "frmCompany.SelectTargetAEGroupRecords"
            End If

            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Reloads the target company's payment sources into the shared list, clearing it first or
    ''' creating it if it does not yet exist. Returns the select call's result.
    ''' </summary>
    Public Function SelectTargetPaymentSource(ByVal vlngPKCompany As Long) As Boolean

        On Error GoTo ErrLabel

        If gobjGlobalData.TargetPaymentSources IsNot Nothing Then
            gobjGlobalData.TargetPaymentSources.Clear()
        Else
            gobjGlobalData.TargetPaymentSources = New clsPaymentSources
        End If

        SelectTargetPaymentSource = gobjVELRERIX.TorteTecSelectEntityByFK("PaymentSource", "Company", vlngPKCompany _
                                                            , gobjGlobalData.TargetPaymentSources, "")

        Exit Function
ErrLabel:

        With Err
            If UCase$(.Source) = UCase$(gobjGlobalData.ApplicationTitle) Then
                .Source = "frmCompany.SelectSourceAEGroupRecords"
            End If

            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Finds the target department whose name matches, ignoring case, the name of the source
    ''' department with the given key. For example, "Sales" matches "SALES". Unlike the division
    ''' lookup, it never creates a missing department: it returns False with -1.
    ''' </summary>
    Public Function IdentifyTargetDepartmentPK(ByVal vlngSourcePKDepartment As Integer _
                                               , ByVal vcolSourceDepartments As clsDepartments _
                                               , ByVal vcolTargetDepartments As clsDepartments _
                                               , ByRef rlngTargetPKDepartment As Integer) As Boolean
        Dim blnOK As Boolean
        Dim lintTargetPKDepartment As Integer
        Dim lobjDepartment As clsDepartment
        Dim strDepartmentName As String
        Dim strDepartmentGLCode As String
        Dim blnIsModifiable As Boolean
        Dim strShortCode As String

        On Error GoTo ErrLabel

        strDepartmentName = ""
        lintTargetPKDepartment = -1
        ' Only the name is used for matching. If the source key is not in the list, the name stays
        ' "" and can then match only a target department with an empty name.
        For Each lobjDepartment In vcolSourceDepartments
            With lobjDepartment
                If .PKDepartment = vlngSourcePKDepartment Then
                    strDepartmentName = lobjDepartment.DepartmentName
                    strShortCode = .ShortCode
                    strDepartmentGLCode = lobjDepartment.DepartmentGLCode
                    blnIsModifiable = .Modifiable
                    Exit For
                End If
            End With
        Next

        For Each lobjDepartment In vcolTargetDepartments
            With lobjDepartment
                ' The first target department with a matching name wins, so duplicate names in the
                ' target company always resolve to the earlier one in the list.
                If UCase$(.DepartmentName) = UCase$(strDepartmentName) Then
                    lintTargetPKDepartment = CInt(.PKDepartment)
                    Exit For
                End If
            End With
        Next

        If lintTargetPKDepartment <> -1 Then
            blnOK = True
        Else
            blnOK = False
        End If

        lobjDepartment = Nothing
        rlngTargetPKDepartment = lintTargetPKDepartment

        IdentifyTargetDepartmentPK = blnOK

        Exit Function
ErrLabel:

        With Err
            If UCase$(.Source) = UCase$(gobjGlobalData.ApplicationTitle) Then
                .Source = "frmCompany.IdentifyTargetDepartmentPK"
            End If

            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Maps a source AE group to a target-company AE group by its AEGroup text, which is compared
    ''' with a plain = and without UCase. When no target group matches, one is inserted into
    ''' vlngCompanyTransferingTo.
    ''' </summary>
    Public Function IdentifyTargetAEGroupPK(ByVal vlngSourcePKAEGroup As Integer _
                                           , ByVal vcolSourceAEGroups As clsAEGroups _
                                           , ByVal vcolTargetAEGroups As clsAEGroups _
                                           , ByRef rlngTargetPKAEGroup As Integer _
                                           , ByVal vlngCompanyTransferingTo As Integer) As Boolean

        Dim blnOK As Boolean
        Dim lintTargetPKAEGroup As Integer
        Dim lobjSourceAEGroup As clsAEGroup
        Dim lobjTargetAEGroup As clsAEGroup
        Dim strAEGroup As String
        Dim lobjNewAEGroup As clsAEGroup
        Dim lintNewPKAEGroup As Integer

        On Error GoTo ErrLabel

        strAEGroup = ""
        lintTargetPKAEGroup = -1
        For Each lobjSourceAEGroup In vcolSourceAEGroups
            With lobjSourceAEGroup
                If .PKAEGroup = vlngSourcePKAEGroup Then
                    strAEGroup = .AEGroup
                    Exit For
                End If
            End With
        Next

        ' "(None)" Should always be available
        If strAEGroup = "" Then
            strAEGroup = "(None)"
        End If

        For Each lobjTargetAEGroup In vcolTargetAEGroups
            With lobjTargetAEGroup
                If .AEGroup = strAEGroup Then
                    lintTargetPKAEGroup = CInt(.PKAEGroup)
                    Exit For
                End If
            End With
        Next


        If lintTargetPKAEGroup <> -1 Then
            blnOK = True
        Else
            ' The new group takes its name and NestGroupReference from lobjSourceAEGroup, the loop
            ' variable left after the source search.
            lobjNewAEGroup = New clsAEGroup
            With lobjNewAEGroup
                .AEGroup = lobjSourceAEGroup.AEGroup
                .FKCompany = vlngCompanyTransferingTo
                .NestGroupReference = lobjSourceAEGroup.NestGroupReference
            End With
            ' The inserted group's key is taken from lintNewPKAEGroup. If the insert returns
            ' anything but True, the result stays False and the key stays -1.
            If InsertAEGroupRecord(lobjNewAEGroup, lintNewPKAEGroup) = True Then
                lintTargetPKAEGroup = lintNewPKAEGroup
                ' The shared target list is reloaded so that later lookups in the same transfer
                ' find the new group instead of inserting it again.
                SelectTargetAEGroupRecords(vlngCompanyTransferingTo)
                blnOK = True
            End If
        End If


        lobjTargetAEGroup = Nothing
        lobjSourceAEGroup = Nothing
        rlngTargetPKAEGroup = lintTargetPKAEGroup

        IdentifyTargetAEGroupPK = blnOK

        Exit Function
ErrLabel:

        With Err
            If UCase$(.Source) = UCase$(gobjGlobalData.ApplicationTitle) Then
                .Source = "frmCompany.IdentifyTargetAEGroupPK"
            End If

            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Maps a source payment source to a target-company one by its PaymentSource text. "(None)" is
    ''' used when the source key is unknown, and a missing match is inserted into
    ''' vlngCompanyTransferingTo.
    ''' </summary>
    Public Function IdentifyTargetPaymentSourcePK(ByVal vlngSourcePKPaymentSource As Integer _
                                           , ByVal vcolSourcePaymentSources As clsPaymentSources _
                                           , ByVal vcolTargetPaymentSources As clsPaymentSources _
                                           , ByRef rlngTargetPKPaymentSource As Integer _
                                           , ByVal vlngCompanyTransferingTo As Integer) As Boolean

        Dim blnOK As Boolean
        Dim lintTargetPKPaymentSource As Integer
        Dim lobjSourcePaymentSource As clsPaymentSource
        Dim lobjTargetPaymentSource As clsPaymentSource
        Dim lstrPaymentSource As String
        Dim lobjNewPaymentSource As clsPaymentSource
        Dim lintNewPKPaymentSource As Integer

        On Error GoTo ErrLabel

        lstrPaymentSource = ""
        lintTargetPKPaymentSource = -1
        For Each lobjSourcePaymentSource In vcolSourcePaymentSources
            With lobjSourcePaymentSource
                If .PKPaymentSource = vlngSourcePKPaymentSource Then
                    lstrPaymentSource = .PaymentSource
                    Exit For
                End If
            End With
        Next

        ' "(None)" Should always be available
        If lstrPaymentSource = "" Then
            lstrPaymentSource = "(None)"
        End If

        For Each lobjTargetPaymentSource In vcolTargetPaymentSources
            With lobjTargetPaymentSource
                If .PaymentSource = lstrPaymentSource Then
                    lintTargetPKPaymentSource = CInt(.PKPaymentSource)
                    Exit For
                End If
            End With
        Next


        If lintTargetPKPaymentSource <> -1 Then
            blnOK = True
        Else
            lobjNewPaymentSource = New clsPaymentSource
            With lobjNewPaymentSource
                ' The new record copies its name and NEST reference from lobjSourcePaymentSource,
                ' the loop variable left after the source search.
                .PaymentSource = lobjSourcePaymentSource.PaymentSource
                .FKCompany = vlngCompanyTransferingTo
                .NESTPaymentSourceReference = lobjSourcePaymentSource.NESTPaymentSourceReference
            End With

            ' On a successful insert, the new key is returned and the target list is reloaded for
            ' later calls. If the insert fails, the result stays False and the key stays -1.
            If InsertPaymentSourceRecord(lobjNewPaymentSource, lintNewPKPaymentSource) = True Then
                lintTargetPKPaymentSource = lintNewPKPaymentSource
                SelectTargetPaymentSource(vlngCompanyTransferingTo)
                blnOK = True
            End If
        End If


        lobjTargetPaymentSource = Nothing
        lobjSourcePaymentSource = Nothing
        rlngTargetPKPaymentSource = lintTargetPKPaymentSource

        IdentifyTargetPaymentSourcePK = blnOK

        Exit Function
ErrLabel:

        With Err
            If UCase$(.Source) = UCase$(gobjGlobalData.ApplicationTitle) Then
                .Source = "frmCompany.IdentifyTargetPaymentSourcePK"
            End If

            .Raise(.Number, .Source, .Description)
        End With

    End Function

    ''' <summary>
    ''' Finds the target division whose name matches the source division's name, ignoring case. If
    ''' none matches, it creates one in the company selected in cboCompanys and looks up its key
    ''' again.
    ''' </summary>
    Public Function IdentifyTargetDivisionPK(ByVal vlngSourcePKDivision As Integer _
                                             , ByVal vcolSourceDivisions As clsDivisions _
                                             , ByVal vcolTargetDivisions As clsDivisions _
                                             , ByRef rlngTargetPKDivision As Integer) As Boolean
        Dim blnOK As Boolean
        Dim lintTargetPKDivision As Integer
        Dim lobjDivision As clsDivision
        Dim strDivisionName As String
        Dim strDivisionGLCode As String
        Dim strShortCode As String
        Dim blnIsModifiable As Boolean

        On Error GoTo ErrLabel
        ' The copied fields start blank, so a source key that is not found produces a new division
        ' with an empty name, short code and GL code.
        strDivisionName = ""
        strShortCode = ""
        strDivisionGLCode = ""
        lintTargetPKDivision = -1
        For Each lobjDivision In vcolSourceDivisions
            With lobjDivision
                If .PKDivision = vlngSourcePKDivision Then
                    strDivisionName = .DivisionName
                    strShortCode = .ShortCode
                    strDivisionGLCode = .DivisionGLCode
                    blnIsModifiable = .Modifiable
                    Exit For
                End If
            End With
        Next

        For Each lobjDivision In vcolTargetDivisions
            With lobjDivision
                If UCase$(.DivisionName) = UCase$(strDivisionName) Then
                    lintTargetPKDivision = CInt(.PKDivision)
                    Exit For
                End If
            End With
        Next

        If lintTargetPKDivision <> -1 Then
            blnOK = True
        Else

            ' The new division's company comes from cboCompanys, not from a parameter, so it
            ' depends on the form's current selection.
            Dim lobjTargetItem As DataItem = cboCompanys.Items(cboCompanys.SelectedIndex)
            lobjDivision = New clsDivision
            ' The new division copies the source division's name, short code, GL code and
            ' Modifiable flag.
            With lobjDivision
                .FKCompany = lobjTargetItem.ID
                .DivisionName = strDivisionName
                .ShortCode = strShortCode
                .DivisionGLCode = strDivisionGLCode
                .Modifiable = blnIsModifiable

            End With

            ' The target list is reloaded after the insert so the new division's key is found by name.
            blnOK = InsertDivisionRecord(lobjDivision)
            ' The target list is reloaded and searched again by name. The result is False if the
            ' new name still cannot be found.
            If blnOK Then
                SelectTargetCompanyDivisions(lobjTargetItem.ID)
                For Each lobjDivision In gobjGlobalData.TargetDivisions
                    If UCase$(lobjDivision.DivisionName) = UCase$(strDivisionName) Then
                        lintTargetPKDivision = CInt(lobjDivision.PKDivision)
                        Exit For
                    End If
                Next
                blnOK = (lintTargetPKDivision <> -1)
            End If

        End If
        lobjDivision = Nothing
        rlngTargetPKDivision = lintTargetPKDivision

        IdentifyTargetDivisionPK = blnOK

        Exit Function
' Errors are re-raised with the source renamed when it matches the application title.
ErrLabel:

        With Err
            If UCase$(.Source) = UCase$(gobjGlobalData.ApplicationTitle) Then
                .Source = "frmCompany.IdentifyTargetDivisionPK"
            End If

            .Raise(.Number, .Source, .Description)
        End With

    End Function
End Class
