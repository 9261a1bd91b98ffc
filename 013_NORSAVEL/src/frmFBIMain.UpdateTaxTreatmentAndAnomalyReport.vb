Imports System.Xml
Imports System.Text.RegularExpressions
Imports VELRERIX.clsQTACBL

Imports VELRERIX

Partial Friend Class frmFBIMain
    Inherits System.Windows.Forms.Form

    ''' -------------------------------------------------------------------
    ''' <summary>
    ''' routine to update employees taxtreatment from incoming message.
    ''' </summary>
    ''' -------------------------------------------------------------------
    Private Function UpdateTaxTreatment(vobjMessage As clsMessage) As Boolean

        On Error GoTo ErrLabel

        Dim strExtendedRecord As String
        Dim blnMoreToCome As Boolean
        Dim blnMissingEmployee As Boolean
        Dim lngStartTradingNamePosition As Integer
        Dim lngEndTradingNamePosition As Integer
        Dim lngStartForePosition As Integer
        Dim lngStartSurPosition As Integer
        Dim lngEndForePosition As Integer
        Dim lngEndSurPosition As Integer

        Dim lnglastVerificationNumber As Integer
        Dim lngStartVerificationNumber As Integer
        Dim lngEndTextBlockPosition As Integer
        Dim strPartnershipName As String
        Dim strPartnershipUTR As String
        Dim strPartnershipRecord As String
        Dim lngStartPartnershipPosition As Integer
        Dim lngEndPartnershipPosition As Integer
        Dim lngEndPartnershipUTRPosition As Integer
        Dim blnMatched As Boolean
        Dim lngStartTaxTreatmentPosition As Integer
        Dim lngEndTaxTreatmentPosition As Integer
        Dim strVerificationNumber As String
        Dim strTaxTreatment As String
        Dim lngStartUTR As Integer
        Dim lngStartNINO As Integer
        Dim strUTR As String
        Dim strNINO As String
        Dim strForename As String
        Dim strSurname As String
        Dim strTradingName As String
        Dim strWorksRef As String
        Dim strCRN As String
        Dim lngStartWorksRefPosition As Integer
        Dim lngEndWorksRefPosition As Integer
        Dim lngStartCRNPosition As Integer
        Dim blnNotFound As Boolean
        Dim objEmployeesForCompanys As clsEmployeesForCompanys
        Dim objEmployees As clsEmployees
        Dim objEmployee As clsEmployee

        strTaxTreatment = ""

        'initialise the global anomaly count for the report used in this procedure.
        mlngAnomalyCount = 0

        If InStr(vobjMessage.XML, "<TaxTreatment>") > 0 Then

            strExtendedRecord = vobjMessage.XML

            ' Each pass handles one subcontractor. The loop ends only when none of "UTR", "NINO"
            ' or "Sur" remain in the rest of the text, so it depends on the cut after the
            ' verification number removing the record just handled.
            Do Until (InStr(strExtendedRecord, "UTR") = 0 And InStr(strExtendedRecord, "NINO") = 0 And InStr(strExtendedRecord, "Sur") = 0)

                lngEndTextBlockPosition = InStr(strExtendedRecord, "/VerificationNumber")
                lnglastVerificationNumber = InStr(strExtendedRecord, "Subcontractor")
                ' Moves the window to 5 characters before the first "Subcontractor".
                ' "Subcontractor" must therefore sit at position 6 or later, because a start below
                ' 1 makes Mid raise and sends control to ErrLabel.
                strExtendedRecord = Mid(strExtendedRecord, lnglastVerificationNumber - 5, Len(strExtendedRecord))
                ' Recomputed against the cut text. Every later "< lngEndTextBlockPosition" test
                ' uses it to keep a field inside the current subcontractor.
                lngEndTextBlockPosition = InStr(strExtendedRecord, "/VerificationNumber")

                strForename = ""
                strSurname = ""
                strPartnershipName = ""
                strPartnershipUTR = ""
                strNINO = ""
                strTradingName = ""
                strWorksRef = ""
                strCRN = ""
                blnMissingEmployee = False

                lngStartForePosition = InStr(strExtendedRecord, "<Fore")

                If lngStartForePosition > 0 Then

                    ' Repositions to "Fore" so the offsets skip "Fore>" and the "<" of the closing
                    ' tag. Example: "<Fore>Ann</Fore>" gives Fore at 2 and /Fore at 11, so Mid(7,
                    ' 11 - 2 - 6 = 3) returns "Ann".
                    lngStartForePosition = InStr(strExtendedRecord, "Fore")

                    If lngStartForePosition < lngEndTextBlockPosition Then

                        lngEndForePosition = InStr(strExtendedRecord, "/Fore")
                        strForename = Mid(strExtendedRecord, lngStartForePosition + 5, lngEndForePosition - lngStartForePosition - 6)
                    End If
                End If

                'get the start and strign position for the surname within subcontractor.
                lngStartSurPosition = InStr(strExtendedRecord, "<Sur")

                If lngStartSurPosition > 0 Then
                    lngStartSurPosition = InStr(strExtendedRecord, "Sur")

                    'if the surname position is within the same subcontractor block.
                    If lngStartSurPosition < lngEndTextBlockPosition Then

                        lngEndSurPosition = InStr(strExtendedRecord, "/Sur")
                        ' Same scheme with a 4-character tag. "<Sur>Lee</Sur>" gives Sur at 2 and
                        ' /Sur at 10, so Mid(6, 3) returns "Lee".
                        strSurname = Mid(strExtendedRecord, lngStartSurPosition + 4, lngEndSurPosition - lngStartSurPosition - 5)
                    End If

                End If

                ' Both positions are 0 only when neither "<Fore" nor "<Sur" was found, which is a
                ' record with no personal name. Its UTR is then read from the whole window rather
                ' than after the surname.
                If lngStartSurPosition = 0 And lngStartForePosition = 0 Then

                    lnglastVerificationNumber = InStr(strExtendedRecord, "<Subcontractor>")
                    strExtendedRecord = Mid(strExtendedRecord, lnglastVerificationNumber - 5, Len(strExtendedRecord))
                    lngEndTextBlockPosition = InStr(strExtendedRecord, "/VerificationNumber")

                    lngStartUTR = InStr(strExtendedRecord, "<UTR>")

                    If lngStartUTR > 0 And lngStartUTR < lngEndTextBlockPosition Then
                        ' Takes exactly 10 characters after "<UTR>".
                        strUTR = Mid(strExtendedRecord, lngStartUTR + 5, 10)
                    Else

                        strUTR = ""
                    End If

                Else

                    ' Substring is zero-based, so the search begins just after the "S" of "Sur".
                    ' The Mid below uses the same substring so the position stays consistent.
                    lngStartUTR = InStr(strExtendedRecord.Substring(lngStartSurPosition), "<UTR>")

                    If lngStartUTR > 0 And lngStartUTR < lngEndTextBlockPosition Then
                        strUTR = Mid(strExtendedRecord.Substring(lngStartSurPosition), lngStartUTR + 5, 10)
                    Else

                        strUTR = ""
                    End If

                End If

                'get the start and strign position for the works reference.
                lngStartWorksRefPosition = InStr(strExtendedRecord, "<WorksRef>")

                'is the works reference within the start and end of the builders message?
                If lngStartWorksRefPosition > 0 And lngStartWorksRefPosition < lngEndTextBlockPosition Then

                    'get the end of the works reference position.
                    lngEndWorksRefPosition = InStr(strExtendedRecord, "/WorksRef")
                    ' Example: "<WorksRef>AB1</WorksRef>" gives "/WorksRef" at 15, so Mid(11, 15 -
                    ' 1 - 11 = 3) returns "AB1".
                    strWorksRef = Mid(strExtendedRecord, lngStartWorksRefPosition + 10, lngEndWorksRefPosition - lngStartWorksRefPosition - 11)
                Else

                    strWorksRef = ""
                End If

                'get the start and strign position for the CRN.
                lngStartCRNPosition = InStr(strExtendedRecord, "<CRN>")

                'is the CRN within the start and end of the builders message?
                If lngStartCRNPosition > 0 And lngStartCRNPosition < lngEndTextBlockPosition Then

                    ' Takes exactly 8 characters after "<CRN>".
                    strCRN = Mid(strExtendedRecord, lngStartCRNPosition + 5, 8)
                Else

                    strCRN = ""
                End If

                If lngStartUTR > lngEndTextBlockPosition Then

                    lngStartNINO = InStr(strExtendedRecord, "NINO")
                    strNINO = ""
                End If

                lngStartPartnershipPosition = InStr(strExtendedRecord, "<Partnership")

                If lngStartPartnershipPosition > 0 Then

                    If lngStartPartnershipPosition < lngEndTextBlockPosition Then

                        lngEndPartnershipPosition = InStr(strExtendedRecord, "/Partnership")
                        strPartnershipRecord = Mid(strExtendedRecord, lngStartPartnershipPosition, lngEndPartnershipPosition - lngStartPartnershipPosition)

                        lngStartTradingNamePosition = InStr(strPartnershipRecord, "Name")
                        lngEndTradingNamePosition = InStr(strPartnershipRecord, "/Name")

                        If strPartnershipRecord.Trim.Length > 0 Then

                            ' Only "&amp;" is decoded; any other entity stays in escaped form.
                            strPartnershipName = Mid(strPartnershipRecord, lngStartTradingNamePosition + 5, lngEndTradingNamePosition - lngStartTradingNamePosition - 6)
                            'name has ampersand ot htmltoplain etc
                            strPartnershipName = Replace(strPartnershipName, "&amp;", "&")
                        End If

                        lngStartUTR = InStr(strPartnershipRecord, "UTR")
                        lngEndPartnershipUTRPosition = InStr(strPartnershipRecord, "/UTR")

                        If lngStartUTR > 0 Then

                            strPartnershipUTR = Mid(strPartnershipRecord, lngStartUTR + 4, lngEndPartnershipUTRPosition - lngStartUTR - 5)
                        End If
                    End If

                End If

                lngStartTaxTreatmentPosition = InStr(strExtendedRecord, "TradingName")
                If lngStartTaxTreatmentPosition > 0 Then
                    If lngStartTaxTreatmentPosition < lngEndTextBlockPosition Then

                        lngEndTaxTreatmentPosition = InStr(strExtendedRecord, "/TradingName")
                        ' 12 skips "TradingName>", and 13 also drops the "<" of the closing tag.
                        strTradingName = Mid(strExtendedRecord, lngStartTaxTreatmentPosition + 12, lngEndTaxTreatmentPosition - lngStartTaxTreatmentPosition - 13)
                    End If
                End If
                'now find out what kind of tax treatment had been passed 
                'and assign back into the employee for every employee
                'with the specified verification number
                'first check if the message informs about unmatched building subcontarctor 
                lngStartVerificationNumber = InStr(strExtendedRecord, "Matched")
                If InStr(Mid(strExtendedRecord, lngStartVerificationNumber, 20), "unmatched") <> 0 Then

                    blnMatched = False
                Else

                    blnMatched = True
                End If

                lngStartVerificationNumber = InStr(strExtendedRecord, "TaxTreatment")

                ' Looks only at the 25 characters from "TaxTreatment". If none of the three words
                ' appears, strTaxTreatment keeps the previous subcontractor's value, since it is
                ' cleared once before the loop.
                If InStr(Mid(strExtendedRecord, lngStartVerificationNumber, 25), "unmatched") <> 0 Then

                    strTaxTreatment = "unmatched"
                Else

                    If InStr(Mid(strExtendedRecord, lngStartVerificationNumber, 25), "gross") <> 0 Then

                        strTaxTreatment = "gross"
                    Else

                        If InStr(Mid(strExtendedRecord, lngStartVerificationNumber, 25), "net") <> 0 Then

                            strTaxTreatment = "net"
                        End If
                    End If
                End If

                'main part of the subroutine
                'searches the message for every end tag and updates the respective employee
                lngStartVerificationNumber = InStr(strExtendedRecord, "VerificationNumber")
                lngEndTextBlockPosition = InStr(strExtendedRecord, "/VerificationNumber")

                'get the verification number and build routine
                strVerificationNumber = Mid(strExtendedRecord, lngStartVerificationNumber + Len("VerificationNumber>"), 13)

                If InStr(strVerificationNumber, "<") <> 0 Then

                    strVerificationNumber = LeftString(strVerificationNumber, InStr(strVerificationNumber, "<") - 1)
                End If

                ' Drops everything up to the closing verification tag, so the next pass starts at
                ' the following subcontractor. Without this cut the loop reads the same record
                ' again and never ends.
                strExtendedRecord = RightString(strExtendedRecord, Len(strExtendedRecord) - InStr(strExtendedRecord, "</VerificationNumber>"))
                'before searching with verification number
                'try to find employee by UTR
                objEmployeesForCompanys = New clsEmployeesForCompanys
                objEmployees = New clsEmployees

                blnNotFound = True

                ' Match order is UTR, trading name, CRN, NINO, works reference, then surname, and
                ' the first stage that finds someone wins. The UTR stage updates every employee
                ' returned. The later stages update only the first result, which is sorted by SD
                ' code.
                If strUTR <> "" Then

                    'select employee by UTR first.
                    If gobjVELRERIX.TorteTecSelectEmployeeByUTR(CDbl(strUTR), objEmployees) Then

                        'employee found. Update tax treatment for this employee
                        For Each objEmployee In objEmployees.CollectionObj

                            ' Mapping is unmatched to CTI/2, net to CT/0 and gross to CT0/1.
                            ' UpdateTaxCode applies the same mapping and must be kept in step with
                            ' it.
                            If strTaxTreatment = "unmatched" Then
                                objEmployee.CurTaxCode = "CTI"
                                objEmployee.TaxTreatment = 2

                            ElseIf strTaxTreatment = "net" Then
                                objEmployee.CurTaxCode = "CT"
                                objEmployee.TaxTreatment = 0

                            ElseIf strTaxTreatment = "gross" Then
                                objEmployee.CurTaxCode = "CT0"
                                objEmployee.TaxTreatment = 1
                            End If

                            objEmployee.SubcontractorVerificationNumber = strVerificationNumber

                            ' Holds only the result of the last update made through the UTR stage.
                            UpdateTaxTreatment = gobjVELRERIX.TorteTecUpdateEntity("Employee", objEmployee)

                            'add employee key to list of changed employees.
                            gobjGlobalData.CISEmpList = gobjGlobalData.CISEmpList & "," & CStr(objEmployee.PKEmployee) & ","

                        Next

                        blnNotFound = False
                    End If

                End If

                If blnNotFound = True Then


                    'if cannot find employee by UTR then
                    'search for employee with the specified trading name
                    'then update the current code and tax treatment
                    If gobjVELRERIX.TorteTecSelectEmployeesForCompany(gobjGlobalData.CurrentCompany.PKCompany, gobjGlobalData.CurrentUser.QPayMode, objEmployeesForCompanys, gobjGlobalData.CurrentUser.PKUser, _
                        TorteTecSortEmployeeField.qgsSDCode, False, TorteTecSearchField.qgsCISTradingName, TorteTecSearchComparison.qgscContains, strTradingName) And strTradingName <> "" Then

                        If objEmployeesForCompanys.Count > 0 Then

                            'if an employee with that TradingName is found
                            'then update 
                            UpdateTaxCode(objEmployeesForCompanys(1).PKEmployee, strVerificationNumber, strTaxTreatment)
                            blnNotFound = False

                        End If


                    End If

                End If

                If blnNotFound Then

                    'used by enhanced fbi routine.
                    If gobjVELRERIX.TorteTecSelectEmployeesForCompany(gobjGlobalData.CurrentCompany.PKCompany, gobjGlobalData.CurrentUser.QPayMode, objEmployeesForCompanys, gobjGlobalData.CurrentUser.PKUser, _
                        TorteTecSortEmployeeField.qgsSDCode, False, TorteTecSearchField.qgsCISCRN, TorteTecSearchComparison.qgscContains, strCRN) And strCRN <> "" Then

                        If objEmployeesForCompanys.Count > 0 Then

                            'if an employee with that CRN is found
                            'then update 
                            UpdateTaxCode(objEmployeesForCompanys(1).PKEmployee, strVerificationNumber, strTaxTreatment)
                            blnNotFound = False

                        End If

                    End If

                End If

                If blnNotFound = True Then

                    If gobjVELRERIX.TorteTecSelectEmployeesForCompany(gobjGlobalData.CurrentCompany.PKCompany, gobjGlobalData.CurrentUser.QPayMode, objEmployeesForCompanys, gobjGlobalData.CurrentUser.PKUser, _
                        TorteTecSortEmployeeField.qgsSDCode, False, TorteTecSearchField.qgsCISNINO, TorteTecSearchComparison.qgscContains, strNINO) And strNINO <> "" Then

                        If objEmployeesForCompanys.Count > 0 Then

                            'if an employee with that NINO is found
                            'then update 
                            UpdateTaxCode(objEmployeesForCompanys(1).PKEmployee, strVerificationNumber, strTaxTreatment)
                            blnNotFound = False

                        End If

                    End If

                End If

                If blnNotFound = True Then

                    'search for employee with the specified works reference
                    'then update the current code and tax treatment
                    If gobjVELRERIX.TorteTecSelectEmployeesForCompany(gobjGlobalData.CurrentCompany.PKCompany, gobjGlobalData.CurrentUser.QPayMode, objEmployeesForCompanys, gobjGlobalData.CurrentUser.PKUser, _
                        TorteTecSortEmployeeField.qgsSDCode, False, TorteTecSearchField.qgsCISWorksReference, TorteTecSearchComparison.qgscContains, strWorksRef) And strWorksRef <> "" Then

                        If objEmployeesForCompanys.Count > 0 Then

                            'if an employee with that worksref is found
                            'then update 
                            UpdateTaxCode(objEmployeesForCompanys(1).PKEmployee, strVerificationNumber, strTaxTreatment)
                            blnNotFound = False

                        End If


                    End If

                End If

                If blnNotFound Then

                    If gobjVELRERIX.TorteTecSelectEmployeesForCompany(gobjGlobalData.CurrentCompany.PKCompany, gobjGlobalData.CurrentUser.QPayMode, objEmployeesForCompanys, gobjGlobalData.CurrentUser.PKUser, _
                        TorteTecSortEmployeeField.qgsSDCode, False, TorteTecSearchField.qgsSurname, TorteTecSearchComparison.qgscContains, strSurname) And strSurname <> "" Then

                        ' Surname is the last resort and must match exactly one employee. No match
                        ' or several matches records an anomaly instead.
                        If objEmployeesForCompanys.Count = 1 Then

                            'if there is only one employee with that surname
                            'then update 
                            UpdateTaxCode(objEmployeesForCompanys(1).PKEmployee, strVerificationNumber, strTaxTreatment)

                        Else

                            blnMissingEmployee = True
                        End If

                    Else

                        blnMissingEmployee = True
                    End If

                End If

                'Missing Employee
                If blnMissingEmployee Then

                    mlngAnomalyCount = mlngAnomalyCount + 1
                    InsertReportImportAnomaly(strUTR, strNINO, strTradingName, strForename, strSurname, strPartnershipName, strPartnershipUTR)
                End If

            Loop

        End If

        objEmployeesForCompanys = Nothing

Exit Function

' The error is shown and not rethrown. Remaining subcontractors are skipped, while employees
' already updated stay updated.
ErrLabel:
        With Err
            .Source = "frmFBIMain.UpdateTaxTreatment"
            .Description = .Description & ", Line: " & .Erl
        End With
        DisplayErrorMessage(Err)

    End Function

    ''' -------------------------------------------------------------------
    ''' <summary>
    ''' Method to create a report of employees not imported and why.
    ''' </summary>
    ''' -------------------------------------------------------------------
    Private Function RunAnomalyReport() As Boolean

        On Error GoTo ErrLabel

        Dim strMessage As String
        Dim objReportValues As clsReportValues

        ' The message is shown even when the count is 0.
        strMessage = CStr(mlngAnomalyCount) & " Employees could not be matched."

        DisplayInformationMessage(strMessage)

        objReportValues = New clsReportValues

        objReportValues.ReportId = 62  'ReportImportAnomaly
        InitReport(objReportValues)
        objReportValues = Nothing

        'remove records for current user
        gobjVELRERIX.TorteTecDeleteEntityByFK("ReportImportAnomaly", "User", gobjGlobalData.CurrentUser.PKUser)

        'reset the count back to zero.
        mlngAnomalyCount = 0

        Exit Function

ErrLabel:
        With Err
            .Source = "frmFBIMain.RunAnomalyReport"
            .Description = .Description & ", Line: " & .Erl
        End With
        DisplayErrorMessage(Err)

    End Function

    ''' -------------------------------------------------------------------
    ''' <summary>
    ''' Method to update individual employees taxcode and taxtreatment.
    ''' </summary>
    ''' <param name="vlngPKEmployee">employee record to be updated.</param>
    ''' <param name="vstrVerificationNumber"> The verification number.</param>
    ''' <param name="vstrTaxTreatment">The tax treatment to be set.</param>
    ''' -------------------------------------------------------------------
    Private Function UpdateTaxCode(vlngPKEmployee As Integer, vstrVerificationNumber As String, vstrTaxTreatment As String) As Boolean

        Dim blnSuccess As Boolean
        Dim objEmployees As New clsEmployees

        If gobjVELRERIX.TorteTecSelectEntity("Employee", vlngPKEmployee, objEmployees) Then

            With objEmployees(1)

                ' An unrecognised treatment leaves the tax code and treatment unchanged, but the
                ' verification number is still written.
                Select Case vstrTaxTreatment

                    Case Is = "unmatched"
                        .CurTaxCode = "CTI"
                        .TaxTreatment = 2

                    Case Is = "net"
                        .TaxTreatment = 0
                        .CurTaxCode = "CT"

                    Case Is = "gross"
                        .CurTaxCode = "CT0"
                        .TaxTreatment = 1

                End Select

                .SubcontractorVerificationNumber = vstrVerificationNumber

                blnSuccess = gobjVELRERIX.TorteTecUpdateEntity("Employee", objEmployees(1))

                'add employee key to list of changed employees.
                gobjGlobalData.CISEmpList = gobjGlobalData.CISEmpList & "," & CStr(objEmployees(1).PKEmployee) & ","

            End With

       End If

    End Function


    ''' -------------------------------------------------------------------
    ''' <summary>
    ''' Method to insert anomalies into temp table.
    ''' This can be used to print out a list of any employees whose names
    ''' do not match the builder's records. 
    ''' Each line can run up to a width of 100 characters (A4 landscape) 
    ''' </summary>
    ''' <param name="vstrUTR">The employee's UTR.</param>
    ''' <param name="vstrNINO">The employee's NINO.</param>
    ''' <param name="vstrTradingName">The new name of the employee.</param>
    ''' <param name="vstrFore">The employee's forename.</param>
    ''' <param name="vstrSurname">The employee's surname.</param>
    ''' <param name="vstrPartnershipName">The partnership name.</param>
    ''' <param name="vstrPartnerUTR">The partnership's UTR number.</param>
    ''' <returns>True if success, otherwise false.</returns>
    ''' -------------------------------------------------------------------
    Private Function InsertReportImportAnomaly(vstrUTR As String, vstrNINO As String, vstrTradingName As String,
                                                    vstrFore As String, vstrSurname As String, vstrPartnershipName As String, vstrPartnerUTR As String) As Boolean

        On Error GoTo ErrLabel

        Dim strEmployee As String
        Dim objEmployeePayment As New clsReportImportAnomaly
        Dim strAnomaly As String

        strEmployee = ""

        strAnomaly = "Employee could not be matched."


        If Len(vstrUTR) > 0 Then

            strAnomaly = strAnomaly & " UTR : " & vstrUTR & "; "
        End If

        If Len(vstrNINO) > 0 Then

            strAnomaly = strAnomaly & "NINO : " & vstrNINO & "; "
        End If

        If Len(vstrTradingName) > 0 Then

            strEmployee = vstrTradingName
        End If

        'name
        If Len(vstrFore) > 0 Or Len(vstrSurname) > 0 Then

            ' A personal name replaces the trading name. With only a surname the result starts
            ' with a space, for example " Lee".
            strEmployee = vstrFore & " " & vstrSurname
        End If

        'only append partnership name if length of anomaly still less than 80 chars
        If Len(vstrPartnershipName) > 0 And Len(strAnomaly) < 80 Then

            strAnomaly = strAnomaly & "Partnership Name : " & vstrPartnershipName & "; "
        End If

        'only append partnership UTR if length of anomaly still less than 80 chars
        If Len(vstrPartnerUTR) > 0 And Len(strAnomaly) < 80 Then

            strAnomaly = strAnomaly & "Partnership UTR : " & vstrPartnerUTR & "; "
        End If

        With objEmployeePayment

            ' The partnership name can still push the text past 100 characters, so it is cut to
            ' the 100-character line width.
            .Anomaly = LeftString(strAnomaly, 100)
            .Employee = strEmployee
            ' Every anomaly row gets the same sequence number.
            .SequenceNumber = glng_DUMMY_SEQUENCE_NUMBER
            .FKUser = gobjGlobalData.CurrentUser.PKUser

        End With

        InsertReportImportAnomaly = gobjVELRERIX.TorteTecInsertEntity("ReportImportAnomaly", objEmployeePayment)

        objEmployeePayment = Nothing

Exit Function

ErrLabel:
        With Err
            .Source = "frmFBIMain.InsertReportImportAnomaly"
            .Description = .Description & ", Line: " & .Erl
        End With
        DisplayErrorMessage(Err)

    End Function

End Class
