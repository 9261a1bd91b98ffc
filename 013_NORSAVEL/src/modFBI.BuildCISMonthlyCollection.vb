' Builds the collection of monthly subcontractor return items for one company from the recordset
' filled by BuildMonthlyReturnRecordset. Rows are walked in order, and each run of consecutive
' rows for one employee is handled once. A row whose company registration and UTR match the
' previous item is folded into that item's totals instead of becoming a new one. Figures come from
' the comma-separated values in gobjGlobalData.ListviewSubcontractors. Validation problems are
' written as EOYValidation rows and counted in rlngValidationCount. With no rows at all, a single
' nil-return item is built from the company records.
Option Strict Off
Option Explicit On

Imports ADODB
Partial Module modFBI

    ''' <summary>
    ''' Returns True only when no validation problem was counted and no UTR check aborted the build.
    ''' rlngValidationCount is ByRef and is only ever added to here, so any non-zero value passed in
    ''' also forces False at the end.
    ''' </summary>
    Public Function BuildCISMonthlyCollection(ByRef rcolMonthlyReturnXMLs As clsMonthlyReturnXMLs, ByVal vlngPKCompany As Integer, ByRef rlngValidationCount As Integer) As Boolean
        ' Must have all the information ready if MonthlyReturnValues is the start
        On Error GoTo HandleErr
        Dim blnSaveIris As Boolean
        Dim blnNegative As Boolean
        Dim oMonthlyReturnXML As clsMonthlyReturnXML
        Dim oProgress As frmProgress
        Dim rs As Recordset
        Dim strTrader As String
        Dim strSurname As String
        Dim TempforeNames As String
        Dim dblNetPayment As Double
        Dim lngCurrentEmployee As Integer
        Dim lngCurrentRowInXMLs As Integer
        Dim strCompanyRegistrationNumber As String

        Dim colForms As FormCollection = Application.OpenForms
        ' The tax month is read from the cboMonthEnding control on the open frmCISMonthlyReturn
        ' form, so that form must be open when this runs. The same month is used as both the start
        ' and the end of the period.
        Dim strTaxMonth As String = colForms("frmCISMonthlyReturn").Controls("cboMonthEnding").Text
        gObjReportValues.TaxPeriodStart = CLng(strTaxMonth)
        gObjReportValues.TaxPeriodEnd = CLng(strTaxMonth)

        strCompanyRegistrationNumber = ""

        Dim strForenameTemp As String = ""
        Dim strSubContValues As String
        ' Holds the previous item's subcontractor UTR as a number and is compared with the next
        ' row's dblSubContractorUTR to decide whether to merge.
        Dim strUTR As Double
        Dim strVerify As String

        strTrader = ""
        strSubContValues = ""
        TempforeNames = ""
        strSurname = ""
        rs = New ADODB.Recordset

        ' Start a new prgress form
        oProgress = New frmProgress
        With oProgress
            Application.DoEvents()
            .Show()
            .Text = "Building XML"
            .lblInfo.Text = "Building XML"
            .prgProgress.Minimum = 0
            .prgProgress.Maximum = 100
            .prgProgress.Value = 1
            Application.DoEvents()
        End With

        ' just delete any values existing for this company
        gobjVELRERIX.TorteTecDeleteEntityByFK("EOYValidation", "Company", vlngPKCompany)

        ' When BuildMonthlyReturnRecordset returns False, the nil-return branch at the Else below
        ' runs instead of the row loop.
        If BuildMonthlyReturnRecordset(rs, vlngPKCompany) Then

            Application.DoEvents()
            oProgress.prgProgress.Maximum = rs.RecordCount
            BuildCISMonthlyCollection = True

            Do While Not rs.EOF
                Dim objVELRERIX As VELRERIX.clsEmployees
                oMonthlyReturnXML = New clsMonthlyReturnXML
                ' blnSaveIris starts False for each row. Any merge or validation failure sets it,
                ' and the item built for this row is then never appended.
                blnSaveIris = False
                With oMonthlyReturnXML


                    ' lngCurrentEmployee starts at 0, so the first row is always handled. After
                    ' that, consecutive rows with the same lngPKEmployee are skipped entirely and
                    ' only the first row of each run is used.
                    If (lngCurrentEmployee <> rs.Fields("lngPKEmployee").Value) Or (lngCurrentEmployee = 0) Then
                        lngCurrentEmployee = rs.Fields("lngPKEmployee").Value

                        'have to test for differing employee or test for the first iteration

                        If (strCompanyRegistrationNumber = rs.Fields("strCompanyRegistrationNumber").Value) And (strUTR = rs.Fields("dblSubContractorUTR").Value) And (lngCurrentRowInXMLs > 0) Then

                            ' Do not create new record, but update totals
                            If rs.Fields("dblSubContractorUTR").Value = 0 Then
                                If (strForenameTemp = IIf(rs.Fields("lngBusinessType").Value = modEnums.qgBusinessType.qgBusinessTypePartnership, rs.Fields("strPartnershipName").Value, rs.Fields("strTradingName").Value)) And (strTrader = rs.Fields("strSurname").Value) And (lngCurrentRowInXMLs > 0) Then
                                    blnSaveIris = True

                                    rcolMonthlyReturnXMLs.Item(lngCurrentRowInXMLs).NINO = ""
                                    rcolMonthlyReturnXMLs.Item(lngCurrentRowInXMLs).WorksNo = ""
                                    If gobjGlobalData.ListviewSubcontractors.Count > 0 Then


                                        ' The subcontractor entry is looked up by employee key.
                                        ' Successive GetNextStr calls yield payments, then
                                        ' materials, then tax, in that order.
                                        strSubContValues = gobjGlobalData.ListviewSubcontractors.Item(CStr(rs.Fields("lngPKEmployee").Value))

                                        rcolMonthlyReturnXMLs.Item(lngCurrentRowInXMLs).TotalPayments = CStr(CDbl(rcolMonthlyReturnXMLs.Item(lngCurrentRowInXMLs).TotalPayments) - CDbl(rcolMonthlyReturnXMLs.Item(lngCurrentRowInXMLs).CostOfMaterails) + CDbl(GetNextStr(strSubContValues, ",")))
                                        rcolMonthlyReturnXMLs.Item(lngCurrentRowInXMLs).CostOfMaterails = CStr(CDbl(rcolMonthlyReturnXMLs.Item(lngCurrentRowInXMLs).CostOfMaterails) + CDbl(GetNextStr(strSubContValues, ",")))


                                        rcolMonthlyReturnXMLs.Item(lngCurrentRowInXMLs).Tax += CDbl(FormatString(GetNextStr(strSubContValues, ","), mstr_CURRENCY_FORMAT))
                                        ' After the materials update, the combined total is
                                        ' rebuilt. Continuing the example with 100 new materials:
                                        ' materials become 600 and the total becomes 1200 + 600 =
                                        ' 1800.
                                        rcolMonthlyReturnXMLs.Item(lngCurrentRowInXMLs).TotalPayments = CStr(CDbl(rcolMonthlyReturnXMLs.Item(lngCurrentRowInXMLs).TotalPayments) + CDbl(rcolMonthlyReturnXMLs.Item(lngCurrentRowInXMLs).CostOfMaterails))


                                    End If
                                Else
                                    lngCurrentRowInXMLs = lngCurrentRowInXMLs + 1
                                End If

                            Else

                                ' A non-zero UTR that matches the previous item and company is
                                ' merged with no name check, using the same arithmetic as above.
                                blnSaveIris = True

                                rcolMonthlyReturnXMLs.Item(lngCurrentRowInXMLs).NINO = ""
                                rcolMonthlyReturnXMLs.Item(lngCurrentRowInXMLs).WorksNo = ""
                                If gobjGlobalData.ListviewSubcontractors.Count > 0 Then
                                    strSubContValues = gobjGlobalData.ListviewSubcontractors.Item(CStr(rs.Fields("lngPKEmployee").Value))

                                    rcolMonthlyReturnXMLs.Item(lngCurrentRowInXMLs).TotalPayments = CStr(CDbl(rcolMonthlyReturnXMLs.Item(lngCurrentRowInXMLs).TotalPayments) - CDbl(rcolMonthlyReturnXMLs.Item(lngCurrentRowInXMLs).CostOfMaterails) + CDbl(GetNextStr(strSubContValues, ",")))
                                    rcolMonthlyReturnXMLs.Item(lngCurrentRowInXMLs).CostOfMaterails = CStr(CDbl(rcolMonthlyReturnXMLs.Item(lngCurrentRowInXMLs).CostOfMaterails) + CDbl(GetNextStr(strSubContValues, ",")))


                                    rcolMonthlyReturnXMLs.Item(lngCurrentRowInXMLs).Tax += CDbl(FormatString(GetNextStr(strSubContValues, ","), mstr_CURRENCY_FORMAT))
                                    rcolMonthlyReturnXMLs.Item(lngCurrentRowInXMLs).TotalPayments = CStr(CDbl(rcolMonthlyReturnXMLs.Item(lngCurrentRowInXMLs).TotalPayments) + CDbl(rcolMonthlyReturnXMLs.Item(lngCurrentRowInXMLs).CostOfMaterails))

                                End If

                            End If

                        Else
                            ' The key for the new item is the incremented counter, so keys run 1,
                            ' 2, 3 and so on while nothing is skipped.
                            lngCurrentRowInXMLs = lngCurrentRowInXMLs + 1
                        End If



                        'increment the total employees

                        Application.DoEvents()
                        oProgress.prgProgress.Value = lngCurrentRowInXMLs

                        If rs.Fields("lngBusinessType").Value = modEnums.qgBusinessType.qgBusinessTypePartnership Then
                            .TradingName = rs.Fields("strPartnershipName").Value
                            .SubContractorUTR = rs.Fields("dblSubContractorUTR").Value
                            strUTR = rs.Fields("dblSubContractorUTR").Value

                            ' The numeric UTR is checked through its string form. For example,
                            ' 1234567890 gives ten characters and passes, while 0 gives "0" and
                            ' fails.
                            If Not (.SubContractorUTR.ToString.Length() = 10) Then

                                rlngValidationCount += 1
                                objVELRERIX = New VELRERIX.clsEmployees
                                ' The employee record is needed to write the validation row. The
                                ' problem is still counted, and blnSaveIris is still set, even
                                ' when the lookup fails.
                                If gobjVELRERIX.TorteTecSelectEntity("Employee", rs.Fields("lngPKEmployee").Value, objVELRERIX) Then
                                    InsertEOYValidation(objVELRERIX.Item(1), vlngPKCompany, "Partnership UTR must be 10 characters long.")
                                    blnSaveIris = True
                                End If
                                blnSaveIris = True

                            End If

                        Else
                            .TradingName = rs.Fields("strTradingName").Value
                            .SubContractorUTR = rs.Fields("dblSubContractorUTR").Value
                            strUTR = rs.Fields("dblSubContractorUTR").Value
                        End If

                        ' Tax codes CT and CT0 require a subcontractor UTR of ten characters.
                        If (rs.Fields("strCurTaxCode").Value = "CT") Or (rs.Fields("strCurTaxCode").Value = "CT0") Then
                            If Not (.SubContractorUTR.ToString.Length() = 10) Or .SubContractorUTR = "0.0" Then

                                rlngValidationCount += 1
                                objVELRERIX = New VELRERIX.clsEmployees
                                If gobjVELRERIX.TorteTecSelectEntity("Employee", rs.Fields("lngPKEmployee").Value, objVELRERIX) Then
                                    InsertEOYValidation(objVELRERIX.Item(1), vlngPKCompany, "SubContractor UTR must be 10 characters long.")
                                    blnSaveIris = True
                                End If
                                blnSaveIris = True

                            End If
                        End If

                        strForenameTemp = .TradingName

                        .Surname = rs.Fields("strSurname").Value
                        strTrader = .Surname

                        ' Only the CTI tax code marks the item as an unmatched rate.
                        If rs.Fields("strCurTaxCode").Value = "CTI" Then
                            .UnMatchedRate = True
                        Else
                            .UnMatchedRate = False
                        End If

                        .ContractorUTR = rs.Fields("strCOTAXUTR").Value
                        strVerify = rs.Fields("strCOTAXUTR").Value
                        ' The company UTR is trimmed before its length is checked, but the
                        ' untrimmed value is what goes into ContractorUTR.
                        If Not (strVerify.Trim.Length = 10) Then
                            rlngValidationCount += 1
                            objVELRERIX = New VELRERIX.clsEmployees
                            If gobjVELRERIX.TorteTecSelectEntity("Employee", rs.Fields("lngPKEmployee").Value, objVELRERIX) Then
                                InsertEOYValidation(objVELRERIX.Item(1), vlngPKCompany, "Company UTR must be 10 characters long.")
                                blnSaveIris = True
                            End If
                            blnSaveIris = True

                        End If

                        .AccountOfficeRef = rs.Fields("strAccountOfficeRef").Value
                        ' GetForenames splits strForenames into two outputs. The second, held in
                        ' strSurname, becomes Forename2.
                        GetForenames(rs.Fields("strForenames").Value, TempforeNames, strSurname)
                        .Forename1 = TempforeNames
                        .Forename2 = strSurname
                        .BusinessType = rs.Fields("lngBusinessType").Value
                        .WorksNo = rs.Fields("strStaffNo").Value
                        .NINO = rs.Fields("strNINumber").Value

                        If (rs.Fields("strCurTaxCode").Value = "CT") Or (rs.Fields("strCurTaxCode").Value = "CT0") Then

                            ' For non-partnership CT or CT0 rows with a zero or badly sized UTR,
                            ' the whole build stops. A warning is shown, the progress form and
                            ' recordset are closed, and False is returned, leaving any items
                            ' appended so far in the collection.
                            If (strUTR = 0.0 Or Not (.SubContractorUTR.ToString.Length() = 10)) And rs.Fields("lngBusinessType").Value <> modEnums.qgBusinessType.qgBusinessTypePartnership Then
                                ' The warning names the trading name when there is one, and
                                ' otherwise the surname and forenames.
                                If Len(strForenameTemp) > 0 Then
                                    DisplayWarningMessage(strForenameTemp & " does not have a UTR")
                                Else
                                    DisplayWarningMessage(strTrader & " , " & rs.Fields("strForenames").Value & " does not have a UTR")
                                End If
                                BuildCISMonthlyCollection = False
                                oProgress.Hide()
                                oProgress = Nothing
                                rs.Close()
                                Exit Function
                            End If

                        End If

                        .CompanyReg = rs.Fields("strCompanyRegistrationNumber").Value
                        strCompanyRegistrationNumber = rs.Fields("strCompanyRegistrationNumber").Value

                        ' A null verification number becomes empty and is not validated. A
                        ' non-empty trimmed value that does not start with "V" is counted as a
                        ' validation problem.
                        If IsDBNull(rs.Fields("strSubcontractorVerificationNumber").Value) = True Then
                            .VerificationNO = ""
                        Else

                            .VerificationNO = Trim(rs.Fields("strSubcontractorVerificationNumber").Value)
                            If .VerificationNO.ToString.StartsWith("V") = False And .VerificationNO <> "" Then
                                rlngValidationCount += 1
                                objVELRERIX = New VELRERIX.clsEmployees
                                If gobjVELRERIX.TorteTecSelectEntity("Employee", rs.Fields("lngPKEmployee").Value, objVELRERIX) Then
                                    InsertEOYValidation(objVELRERIX.Item(1), vlngPKCompany, "Contractor UTR must be 10 characters long.")
                                    blnSaveIris = True
                                End If
                                blnSaveIris = True

                            End If

                        End If

                        ' Figures and the checks that depend on them are applied only when the
                        ' subcontractor list has entries. Otherwise TotalPayments stays unset for
                        ' this item.
                        If gobjGlobalData.ListviewSubcontractors.Count > 0 Then

                            strSubContValues = gobjGlobalData.ListviewSubcontractors.Item(CStr(rs.Fields("lngPKEmployee").Value))

                            .TotalPayments = GetNextStr(strSubContValues, ",")
                            .CostOfMaterails = GetNextStr(strSubContValues, ",")
                            .Tax = CDbl(FormatString(GetNextStr(strSubContValues, ","), mstr_CURRENCY_FORMAT))
                            objVELRERIX = New VELRERIX.clsEmployees
                            If gobjVELRERIX.TorteTecSelectEntity("Employee", rs.Fields("lngPKEmployee").Value, objVELRERIX) Then
                                If CDbl(.TotalPayments) < 0 Then
                                    rlngValidationCount += 1
                                    InsertEOYValidation(objVELRERIX.Item(1), vlngPKCompany, "Total Payments is negative.")
                                    blnSaveIris = True
                                    blnNegative = True
                                End If
                                If CDbl(.CostOfMaterails) < 0 Then
                                    rlngValidationCount += 1
                                    InsertEOYValidation(objVELRERIX.Item(1), vlngPKCompany, "Cost Of Materials is negative.")
                                    blnSaveIris = True
                                    blnNegative = True
                                End If
                                If .Tax < 0 Then
                                    rlngValidationCount += 1
                                    InsertEOYValidation(objVELRERIX.Item(1), vlngPKCompany, "Tax is negative.")
                                    blnSaveIris = True
                                    blnNegative = True
                                End If
                                If (.SubContractorUTR = "0.0" And (rs.Fields("strCurTaxCode").Value = "CT" Or rs.Fields("strCurTaxCode").Value = "CT0")) Then
                                    rlngValidationCount += 1
                                    InsertEOYValidation(objVELRERIX.Item(1), vlngPKCompany, "This subcontractor has no UTR and will be rejected by HMRC validation.")
                                    blnSaveIris = True
                                    BuildCISMonthlyCollection = False
                                End If
                                If blnNegative Then
                                    InsertEOYValidation(objVELRERIX.Item(1), vlngPKCompany, "Note:- You can continue and submit the monthly return for other subcontractors, but figures for the subcontractors shown above will need to be communicated to HMRC using the CIS Helpline on 0845 366 7899")
                                End If
                            End If


                            ' The stored total is payment plus materials. For example, 1000 and
                            ' 500 are stored as 1500, which is what the merge arithmetic above
                            ' relies on.
                            .TotalPayments = CStr(CDbl(.TotalPayments) + CDbl(.CostOfMaterails))

                            If blnSaveIris = True Then

                                ' When a row is not appended, the counter is pulled back to the
                                ' collection size so the next appended item does not leave a gap
                                ' in the keys.
                                If lngCurrentRowInXMLs > rcolMonthlyReturnXMLs.Count Then
                                    lngCurrentRowInXMLs = rcolMonthlyReturnXMLs.Count

                                End If

                            End If

                        End If

                        .EmploymentStatus = rs.Fields("blnEmploymentStatus").Value
                        .InactivityIndicator = rs.Fields("blnInactivityIndicator").Value
                        .InformationCorrect = rs.Fields("blnInformationCorrect").Value
                        .NilReturnIndicator = rs.Fields("blnNilReturnIndicator").Value
                        .SubcontractorVerification = rs.Fields("blnSubcontractorVerification").Value 'this is in every return

                        dblNetPayment = dblNetPayment + CDbl(.TotalPayments)

                        ' Only rows that were neither merged nor flagged are added, keyed by the
                        ' current counter.
                        If blnSaveIris = False Then rcolMonthlyReturnXMLs.Append(oMonthlyReturnXML, CStr(lngCurrentRowInXMLs))
                    End If

                End With

                rs.MoveNext()
            Loop

            ' A period whose totals add up to zero is reported as a nil return, so every built
            ' item is flagged.
            If dblNetPayment = 0 Then
                For Each oMonthlyReturnXML In rcolMonthlyReturnXMLs.CollectionObj
                    oMonthlyReturnXML.NilReturnIndicator = True
                Next
            End If

        Else
            'Nothing to process so is nil return
            BuildCISMonthlyCollection = True
            ' The nil return carries zero figures, and its UTR and office reference come from the
            ' company and its extension record.
            oMonthlyReturnXML = New clsMonthlyReturnXML
            oMonthlyReturnXML.NilReturnIndicator = True
            Dim objVELRERIX As VELRERIX.clsCompanys
            Dim objcompanyextensionVELRERIX As VELRERIX.clsCompanyExtensions
            objVELRERIX = New VELRERIX.clsCompanys

            If gobjVELRERIX.TorteTecSelectEntity("Company", vlngPKCompany, objVELRERIX) Then
                objcompanyextensionVELRERIX = New VELRERIX.clsCompanyExtensions

                If gobjVELRERIX.TorteTecSelectEntityByFK("CompanyExtension", "Company", objVELRERIX.Item(1).PKCompany, objcompanyextensionVELRERIX, "") Then
                    With oMonthlyReturnXML
                        .ContractorUTR = objcompanyextensionVELRERIX.Item(1).ContractorUTR
                        .AccountOfficeRef = objVELRERIX.Item(1).AccountOfficeRef
                        .TotalPayments = "0.00"
                        .CostOfMaterails = "0.00"
                        .Tax = "0.00"
                        .InformationCorrect = gobjGlobalData.InfoCorrect
                        .InactivityIndicator = gobjGlobalData.Inactivity
                    End With

                    ' The single nil item is appended under key "1", and only when both the
                    ' company and its extension record are found.
                    rcolMonthlyReturnXMLs.Append(oMonthlyReturnXML, CStr(1))

                End If


            End If

        End If
        oProgress.Hide()
        oProgress = Nothing
        ' The recordset may already be closed on some paths, so it is closed only if it is still
        ' open.
        If rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
        ' Any counted validation problem makes the result False even though the collection has
        ' been built.
        If rlngValidationCount > 0 Then
            BuildCISMonthlyCollection = False
        End If


        Exit Function

' The error handler hides the progress form and closes an open recordset, then raises the error
' again. An error whose source is this assembly is relabelled with this function's name.
HandleErr:
        If Not oProgress Is Nothing Then oProgress.Hide()
        If Not rs Is Nothing AndAlso rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
        With Err()
            If .Source = My.Application.Info.AssemblyName Then
                .Source = "modFBI.BuildCISMonthlyCollection"
            End If
            .Raise(Err.Number, .Source, Err.Description)
        End With

    End Function


End Module
