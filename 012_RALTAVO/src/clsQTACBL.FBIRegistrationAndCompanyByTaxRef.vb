' Builds ADO commands for the TorteTec data and turns their results into business objects. Two
' helpers append fixed, ordered lists of input parameters read from a contact or a registration
' object. A validator checks that an employee's NI parts add up to the stated total, and two
' queries fetch company rows either by tax reference or by submission status. Each query
' configures a read-only keyset recordset, points a text command at the class's mcnnTorteTec
' connection and runs it through mobjTalmevikDA.TalmevikGetRecordset, copying the rows into a
' clsCompanys collection via CopyRstToCollForCompany only when that fetch succeeds. Every method
' ends with the same error tail, which may relabel the error source with the class and procedure
' name and then re-raises, so failures reach the caller as errors rather than as a False result.
Option Strict Off
Option Explicit On

Imports ADODB
Imports ADODB.DataTypeEnum
Imports ADODB.ParameterDirectionEnum
Imports TALMEVIK1617DAEOY

Partial Public Class clsQTACBL

#Region "TorteTec Query Parameters"

    ''' <summary>
    ''' Appends one input parameter per contact property to the caller's command. The Parameters
    ''' collection keeps append order, so each value's position follows the order of these lines,
    ''' and adding, removing or reordering a line shifts every later value. Returns True once all
    ''' are appended; any failure is re-raised rather than returned as False. Nothing strings are
    ''' replaced with "" on the contact object itself, so the caller's object is changed as a side
    ''' effect.
    ''' </summary>
    Private Function AppendContactQueryParams(ByRef rcmdTorteTec As ADODB.Command, vobjContact As clsContact) As Boolean

        On Error GoTo ErrLabel

        Dim vstrProcedure As String

        'This procedure accepts a set of objContact properties and adds sql 
        'query parameters from these properties

        vstrProcedure = "AppendContactQueryParams"

        'Load parameters
        'Deal with IN Parameters
        With rcmdTorteTec
            ' Non-string fields (the title key, the Boolean flags, the invoice number seed and the
            ' price list key) are passed as they are, with no defaulting; only the string
            ' properties get the Nothing-to-empty treatment.
            .Parameters.Append(.CreateParameter("lngFKLUTitle:", adInteger, adParamInput, , vobjContact.FKLUTitle))
            ' Each string is defaulted to "" before it is read, so the varchar parameter receives
            ' an empty string rather than Nothing. The size in each CreateParameter call is the
            ' maximum length declared for that value.
            If vobjContact.Surname Is Nothing Then vobjContact.Surname = ""
            .Parameters.Append(.CreateParameter("strSurname:", adVarChar, adParamInput, 50, vobjContact.Surname))
            If vobjContact.Forename Is Nothing Then vobjContact.Forename = ""
            .Parameters.Append(.CreateParameter("strForename:", adVarChar, adParamInput, 50, vobjContact.Forename))
            If vobjContact.Email Is Nothing Then vobjContact.Email = ""
            .Parameters.Append(.CreateParameter("strEmail:", adVarChar, adParamInput, 50, vobjContact.Email))
            If vobjContact.EmailType Is Nothing Then vobjContact.EmailType = ""
            .Parameters.Append(.CreateParameter("strEmailType:", adVarChar, adParamInput, 4, vobjContact.EmailType))
            .Parameters.Append(.CreateParameter("blnEmailPreferred:", adBoolean, adParamInput, , vobjContact.EmailPreferred))
            If vobjContact.TelephoneNumber Is Nothing Then vobjContact.TelephoneNumber = ""
            .Parameters.Append(.CreateParameter("strTelephoneNumber:", adVarChar, adParamInput, 20, vobjContact.TelephoneNumber))
            .Parameters.Append(.CreateParameter("blnTelephoneMobile:", adBoolean, adParamInput, , vobjContact.TelephoneMobile))
            If vobjContact.TelephoneType Is Nothing Then vobjContact.TelephoneType = ""
            .Parameters.Append(.CreateParameter("strTelephoneType:", adVarChar, adParamInput, 4, vobjContact.TelephoneType))
            .Parameters.Append(.CreateParameter("blnTelephonePreferred:", adBoolean, adParamInput, , vobjContact.TelephonePreferred))
            If vobjContact.TelephoneExtension Is Nothing Then vobjContact.TelephoneExtension = ""
            .Parameters.Append(.CreateParameter("strTelephoneExtension:", adVarChar, adParamInput, 10, vobjContact.TelephoneExtension))
            If vobjContact.FaxNumber Is Nothing Then vobjContact.FaxNumber = ""
            .Parameters.Append(.CreateParameter("strFaxNumber:", adVarChar, adParamInput, 20, vobjContact.FaxNumber))
            .Parameters.Append(.CreateParameter("blnFaxMobile:", adBoolean, adParamInput, , vobjContact.FaxMobile))
            If vobjContact.FaxType Is Nothing Then vobjContact.FaxType = ""
            .Parameters.Append(.CreateParameter("strFaxType:", adVarChar, adParamInput, 4, vobjContact.FaxType))
            .Parameters.Append(.CreateParameter("blnFaxPreferred:", adBoolean, adParamInput, , vobjContact.FaxPreferred))
            If vobjContact.FaxExtension Is Nothing Then vobjContact.FaxExtension = ""
            .Parameters.Append(.CreateParameter("strFaxExtension:", adVarChar, adParamInput, 10, vobjContact.FaxExtension))
            .Parameters.Append(.CreateParameter("blnBureau:", adBoolean, adParamInput, , vobjContact.Bureau))
            If vobjContact.CompanyName Is Nothing Then vobjContact.CompanyName = ""
            .Parameters.Append(.CreateParameter("strCompanyName:", adVarChar, adParamInput, 50, vobjContact.CompanyName))
            If vobjContact.BacsNo Is Nothing Then vobjContact.BacsNo = ""
            .Parameters.Append(.CreateParameter("strBacsNo:", adVarChar, adParamInput, 6, vobjContact.BacsNo))
            If vobjContact.Address1 Is Nothing Then vobjContact.Address1 = ""
            .Parameters.Append(.CreateParameter("strAddress1:", adVarChar, adParamInput, 50, vobjContact.Address1))
            If vobjContact.Address2 Is Nothing Then vobjContact.Address2 = ""
            .Parameters.Append(.CreateParameter("strAddress2:", adVarChar, adParamInput, 50, vobjContact.Address2))
            If vobjContact.Address3 Is Nothing Then vobjContact.Address3 = ""
            .Parameters.Append(.CreateParameter("strAddress3:", adVarChar, adParamInput, 50, vobjContact.Address3))
            If vobjContact.Address4 Is Nothing Then vobjContact.Address4 = ""
            .Parameters.Append(.CreateParameter("strAddress4:", adVarChar, adParamInput, 50, vobjContact.Address4))
            If vobjContact.Postcode Is Nothing Then vobjContact.Postcode = ""
            .Parameters.Append(.CreateParameter("strPostcode:", adVarChar, adParamInput, 9, vobjContact.Postcode))
            If vobjContact.Country Is Nothing Then vobjContact.Country = ""
            .Parameters.Append(.CreateParameter("strCountry:", adVarChar, adParamInput, 50, vobjContact.Country))
            If vobjContact.LogoLocation Is Nothing Then vobjContact.LogoLocation = ""
            .Parameters.Append(.CreateParameter("strLogoLocation:", adVarChar, adParamInput, 255, vobjContact.LogoLocation))
            If vobjContact.Website Is Nothing Then vobjContact.Website = ""
            .Parameters.Append(.CreateParameter("strWebsite:", adVarChar, adParamInput, 255, vobjContact.Website))
            If vobjContact.WorkTimes Is Nothing Then vobjContact.WorkTimes = ""
            .Parameters.Append(.CreateParameter("strWorkTimes:", adVarChar, adParamInput, 50, vobjContact.WorkTimes))
            If vobjContact.Signature Is Nothing Then vobjContact.Signature = ""
            ' The signature, the email subject and message, and the company email subject and
            ' message all share this very large size, well above the 4 to 4000 characters used for
            ' the other text fields.
            .Parameters.Append(.CreateParameter("strSignature:", adVarChar, adParamInput, 1073741823, vobjContact.Signature))
            If vobjContact.Footer Is Nothing Then vobjContact.Footer = ""
            .Parameters.Append(.CreateParameter("strFooter:", adVarChar, adParamInput, 250, vobjContact.Footer))
            If vobjContact.EmailSubject Is Nothing Then vobjContact.EmailSubject = ""
            .Parameters.Append(.CreateParameter("strEmailSubject:", adVarChar, adParamInput, 1073741823, vobjContact.EmailSubject))
            If vobjContact.EmailMessage Is Nothing Then vobjContact.EmailMessage = ""
            .Parameters.Append(.CreateParameter("strEmailMessage:", adVarChar, adParamInput, 1073741823, vobjContact.EmailMessage))
            If vobjContact.CompanyEmailSubject Is Nothing Then vobjContact.CompanyEmailSubject = ""
            .Parameters.Append(.CreateParameter("strCompanyEmailSubject:", adVarChar, adParamInput, 1073741823, vobjContact.CompanyEmailSubject))
            If vobjContact.CompanyEmailMessage Is Nothing Then vobjContact.CompanyEmailMessage = ""
            .Parameters.Append(.CreateParameter("strCompanyEmailMessage:", adVarChar, adParamInput, 1073741823, vobjContact.CompanyEmailMessage))
            If vobjContact.InvoicePrefix Is Nothing Then vobjContact.InvoicePrefix = ""
            .Parameters.Append(.CreateParameter("strInvoicePrefix:", adVarChar, adParamInput, 50, vobjContact.InvoicePrefix))
            If vobjContact.InvoiceSuffix Is Nothing Then vobjContact.InvoiceSuffix = ""
            .Parameters.Append(.CreateParameter("strInvoiceSuffix:", adVarChar, adParamInput, 50, vobjContact.InvoiceSuffix))
            .Parameters.Append(.CreateParameter("lngInvoiceNumberSeed:", adInteger, adParamInput, , vobjContact.InvoiceNumberSeed))
            If vobjContact.CompaniesHouseNumber Is Nothing Then vobjContact.CompaniesHouseNumber = ""
            .Parameters.Append(.CreateParameter("strCompaniesHouseNumber:", adVarChar, adParamInput, 100, vobjContact.CompaniesHouseNumber))
            If vobjContact.VATNo Is Nothing Then vobjContact.VATNo = ""
            .Parameters.Append(.CreateParameter("strVATNo:", adVarChar, adParamInput, 50, vobjContact.VATNo))
            If vobjContact.InvoicePaymentMessage Is Nothing Then vobjContact.InvoicePaymentMessage = ""
            .Parameters.Append(.CreateParameter("strInvoicePaymentMessage:", adVarChar, adParamInput, 4000, vobjContact.InvoicePaymentMessage))
            If vobjContact.InvoiceFooter Is Nothing Then vobjContact.InvoiceFooter = ""
            .Parameters.Append(.CreateParameter("strInvoiceFooter:", adVarChar, adParamInput, 2000, vobjContact.InvoiceFooter))
            ' The price list key is appended last, after the invoice footer, so it takes the final
            ' position in the command's parameter list.
            .Parameters.Append(.CreateParameter("lngFKPriceList:", adInteger, adParamInput, , vobjContact.FKPriceList))
        End With

        'complete method
        AppendContactQueryParams = True

        Exit Function

' The source is rewritten only when the error was raised within this assembly, so errors coming
' from ADO or another component keep their original source. Err.Raise then passes the error on,
' which means the Exit Function after it is not reached.
ErrLabel:
        If Err.Source = My.Application.Info.AssemblyName Then
            Err.Source = "clsQTACBL." & vstrProcedure
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
        Exit Function

    End Function

    ''' <summary>
    ''' Works the same way as AppendContactQueryParams, but for a registration. It appends fourteen
    ''' input parameters in a fixed order, starting with the contact key and ending with the sender
    ''' lookup key. Nothing strings are replaced by "" on the passed object before binding.
    ''' </summary>
    Private Function AppendFBIRegistrationQueryParams(ByRef rcmdTorteTec As ADODB.Command, vobjFBIRegistration As clsFBIRegistration) As Boolean

        On Error GoTo ErrLabel

        Dim vstrProcedure As String

        'This procedure accepts a set of clsFBIRegistration properties and adds sql 
        'query parameters from these properties

        vstrProcedure = "AppendFBIRegistrationQueryParams"

        'Load parameters
        'Deal with IN Parameters
        With rcmdTorteTec
            .Parameters.Append(.CreateParameter("lngFKContact:", adInteger, adParamInput, , vobjFBIRegistration.FKContact))
            If vobjFBIRegistration.SenderId Is Nothing Then vobjFBIRegistration.SenderId = ""
            .Parameters.Append(.CreateParameter("strSenderId:", adVarChar, adParamInput, 50, vobjFBIRegistration.SenderId))
            If vobjFBIRegistration.AuthenicationValue Is Nothing Then vobjFBIRegistration.AuthenicationValue = ""
            .Parameters.Append(.CreateParameter("strAuthenicationValue:", adVarChar, adParamInput, 50, vobjFBIRegistration.AuthenicationValue))
            If vobjFBIRegistration.EmailAddress Is Nothing Then vobjFBIRegistration.EmailAddress = ""
            .Parameters.Append(.CreateParameter("strEmailAddress:", adVarChar, adParamInput, 50, vobjFBIRegistration.EmailAddress))
            If vobjFBIRegistration.AgentID Is Nothing Then vobjFBIRegistration.AgentID = ""
            ' The AgentID property is bound under the parameter name strAgent. The agent address
            ' lines are limited to 35 characters here, against 50 for the contact address lines.
            .Parameters.Append(.CreateParameter("strAgent:", adVarChar, adParamInput, 35, vobjFBIRegistration.AgentID))
            If vobjFBIRegistration.Company Is Nothing Then vobjFBIRegistration.Company = ""
            .Parameters.Append(.CreateParameter("strCompany:", adVarChar, adParamInput, 50, vobjFBIRegistration.Company))
            If vobjFBIRegistration.AgentAddressLine1 Is Nothing Then vobjFBIRegistration.AgentAddressLine1 = ""
            .Parameters.Append(.CreateParameter("strAgentAddressLine1:", adVarChar, adParamInput, 35, vobjFBIRegistration.AgentAddressLine1))
            If vobjFBIRegistration.AgentAddressLine2 Is Nothing Then vobjFBIRegistration.AgentAddressLine2 = ""
            .Parameters.Append(.CreateParameter("strAgentAddressLine2:", adVarChar, adParamInput, 35, vobjFBIRegistration.AgentAddressLine2))
            If vobjFBIRegistration.AgentAddressLine3 Is Nothing Then vobjFBIRegistration.AgentAddressLine3 = ""
            .Parameters.Append(.CreateParameter("strAgentAddressLine3:", adVarChar, adParamInput, 35, vobjFBIRegistration.AgentAddressLine3))
            If vobjFBIRegistration.AgentAddressLine4 Is Nothing Then vobjFBIRegistration.AgentAddressLine4 = ""
            .Parameters.Append(.CreateParameter("strAgentAddressLine4:", adVarChar, adParamInput, 35, vobjFBIRegistration.AgentAddressLine4))
            If vobjFBIRegistration.AgentPostCode Is Nothing Then vobjFBIRegistration.AgentPostCode = ""
            .Parameters.Append(.CreateParameter("strAgentPostCode:", adVarChar, adParamInput, 9, vobjFBIRegistration.AgentPostCode))
            If vobjFBIRegistration.AgentCountry Is Nothing Then vobjFBIRegistration.AgentCountry = ""
            .Parameters.Append(.CreateParameter("strAgentCountry:", adVarChar, adParamInput, 50, vobjFBIRegistration.AgentCountry))
            If vobjFBIRegistration.DefaultCurrency Is Nothing Then vobjFBIRegistration.DefaultCurrency = ""
            ' The currency code is limited to three characters.
            .Parameters.Append(.CreateParameter("strDefaultCurrency:", adVarChar, adParamInput, 3, vobjFBIRegistration.DefaultCurrency))
            .Parameters.Append(.CreateParameter("lngFKLUSender:", adInteger, adParamInput, , vobjFBIRegistration.FKLUSender))
        End With

        'complete method
        AppendFBIRegistrationQueryParams = True

        Exit Function

' Unlike AppendContactQueryParams, this handler compares the error source against the application
' title, case-insensitively, before relabelling it.
ErrLabel:
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = "clsQTACBL." & vstrProcedure
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
        Exit Function

    End Function
#End Region


#Region "TorteTec Validation Functions"

    ''' <summary>
    ''' Adds an entry to the caller's error collection when the employer's and employee's NI amounts
    ''' do not add up to the NI total. It returns False whenever the collection holds any entry
    ''' afterwards. Because the count covers the whole collection, errors already present from
    ''' earlier validation also make this return False, even when the NI check itself passes.
    ''' </summary>
    Public Function TorteTecValidateEmployeeBFNI(ByVal vobjEmployeeBFNI As clsEmployeeBFNI, ByRef rcolErrors As clsTALMEVIKErrors) As Boolean

        On Error GoTo ErrLabel

        Dim objError As clsTALMEVIKError
        Dim vstrProcedure As String
        Dim vstrError As String

        vstrProcedure = "TorteTecValidateEmployeeBFNI"

        ' The collection is passed ByRef, so a new one created here is handed back to the caller;
        ' callers can pass Nothing and still read the errors.
        If rcolErrors Is Nothing Then
            rcolErrors = New clsTALMEVIKErrors
        End If

        With vobjEmployeeBFNI
            ' Each amount is formatted to two decimals and converted back, and the sum is rounded
            ' the same way, so binary floating-point residue from the addition does not cause a
            ' false mismatch. For example, NIEr 100.10 plus NIEe 50.20 gives 150.30: an NITotal of
            ' 150.30 passes, while 150.31 adds a critical error against TotalNI.
            If CDbl(Strings.Format(CDbl(Strings.Format(.NIEr, "0.00")) + CDbl(Strings.Format(.NIEe, "0.00")), "0.00")) <> CDbl(Strings.Format(.NITotal, "0.00")) Then
                vstrError = "Employer's and Employee's NI doesn't equal Total NI."
                ' The entry is added with an empty key and then filled in. Its property name,
                ' TotalNI, lets the caller tie the message to the total field.
                objError = rcolErrors.Add("")
                With objError
                    .ErrorPropertyName = "TotalNI"
                    .ErrorDescription = vstrError
                    .ErrorImportance = clsTALMEVIKError.qgErrorImportanceEnum.qgErrorImportanceCritical
                End With
            End If
        End With

        If rcolErrors.Count > 0 Then
            TorteTecValidateEmployeeBFNI = False
        Else
            TorteTecValidateEmployeeBFNI = True
        End If

        Exit Function

ErrLabel:
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = "clsQTACBL." & vstrProcedure
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
        Exit Function

    End Function

#End Region

#Region "Company Functions"

    ' I5092 20080603
    ' Method added for fetching matching, on record, information.
    Public Function TorteTecSelectCompanyByTaxRef(ByVal vstrTaxRef As String, ByRef rcolCompanys As clsCompanys) As Boolean

        ' Returns, in rcolCompanys, the open companies whose tax reference contains the given text
        ' anywhere, sorted by company name. The result is True only if both the query and the copy
        ' into the collection succeed; exceptions are re-raised instead.
        On Error GoTo ErrLabel

        Dim vstrProcedure As String
        Dim rcmdCommand As ADODB.Command
        Dim rstSource As ADODB.Recordset

        vstrProcedure = "TorteTecSelectCompanyByTaxRef"

        ' Instantiate Recordset object.
        rstSource = New ADODB.Recordset
        ' Set recordset properties.
        With rstSource
            ' A keyset cursor with read-only locking means the rows can be scrolled but not
            ' updated through this recordset. The cursor location comes from the class-wide
            ' CursorLocationProperty setting.
            .CursorLocation = CursorLocationProperty
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
        End With

        ' Instantiate a new Command Object
        rcmdCommand = New ADODB.Command
        ' TimeDelay is converted to an integer because CommandTimeout takes whole seconds.
        rcmdCommand.CommandTimeout = CInt(TimeDelay)
        ' Define command object properties.
        With rcmdCommand
            .ActiveConnection = mcnnTorteTec
            ' The tax reference goes straight into the SQL text, so each single quote is doubled
            ' to keep it inside the string literal; for example, AB'12 becomes AB''12. The
            ' surrounding % wildcards make this a substring match: 123 matches 0123AB and 99123.
            ' An empty tax reference gives LIKE '%%', which matches every open company with a
            ' non-null tax reference. Rows whose BLNCLOSED is not 0 are left out.
            .CommandText = "SELECT TBLCOMPANY.* FROM TBLCOMPANY " & _
                            " WHERE tblCompany.strTaxRef LIKE '%" & Replace(vstrTaxRef, "'", "''") & "%'" & _
                            " and TBLCOMPANY.BLNCLOSED = 0 ORDER BY TBLCOMPANY.STRCOMPANYNAME"
            .CommandType = ADODB.CommandTypeEnum.adCmdText    ' SQL statement
        End With

        ' Run Query
        TorteTecSelectCompanyByTaxRef = mobjTalmevikDA.TalmevikGetRecordset(rcmdCommand, rstSource, 1)

        'create Company collection from recordset
        If TorteTecSelectCompanyByTaxRef Then
            ' The copy runs only when the fetch succeeded, and its own result becomes the method's
            ' result, so a failed copy also yields False.
            TorteTecSelectCompanyByTaxRef = CopyRstToCollForCompany(rstSource, rcolCompanys)
        End If

        'Tidy Up
        rcmdCommand = Nothing
        ' Both objects are released only on the normal path; the error path leaves directly
        ' through Err.Raise.
        rstSource = Nothing

        Exit Function

ErrLabel:
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = "clsQTACBL." & vstrProcedure
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
        Exit Function

    End Function

    ''' <summary>
    ''' Returns the companies whose correlation ID for the chosen submission type is non-empty and
    ''' whose matching status is 'P', optionally narrowed to a single company and sorted by name.
    ''' Only the key, the name, and the main, P35 and P14 correlation ID and status columns are
    ''' selected, and those rows go to CopyRstToCollForCompany just as in the tax-reference query.
    ''' Closed companies are not filtered out here.
    ''' </summary>
    Public Function TorteTecSelectCompanyByFBIType(ByVal vlngFBIType As qgFBIType, ByRef rcolCompanys As clsCompanys, ByVal vlngPKCompany As Integer) As Boolean

        On Error GoTo ErrLabel

        Dim strProcedureName As String
        Dim rcmdTorteTec As ADODB.Command
        Dim rstTorteTec As ADODB.Recordset
        Dim strWhere As String

        strProcedureName = "TorteTecSelectCompanyByFBIType"

        'Instantiate Recordset object
        rstTorteTec = New ADODB.Recordset

        'Set recordset properties
        With rstTorteTec
            .CursorLocation = CursorLocationProperty
            .CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            .LockType = ADODB.LockTypeEnum.adLockReadOnly
        End With

        'Instantiate a new Command Object
        rcmdTorteTec = New ADODB.Command
        rcmdTorteTec.CommandTimeout = CInt(TimeDelay)

        ' strWhere gets an initial value here; each of the four Case branches below replaces it
        ' outright with its own WHERE clause.
        strWhere = "SELECT tblCompany.lngPKCompany, tblCompany.strCompanyName, tblCompany.strEOYCorreleationID, " & _
        "tblCompany.strEOYStatus, tblCompany.strEOYP35PartCorreleationID, tblCompany.strEOYP35PartStatus, " & _
        "tblCompany.strEOYP14PartCorreleationID, tblCompany.strEOYP14PartStatusFrom tblCompany"

        ' The submission type decides which pair of columns is tested, so one query shape serves
        ' the full-and-complete, P14 part, P35 part and P38A cases.
        Select Case vlngFBIType

            Case qgFBIType.qgFBIFullandComplete
                strWhere = " WHERE tblCompany.strEOYCorreleationID <> '' " & _
                "and tblCompany.strEOYStatus = 'P'"

            Case qgFBIType.qgFBIP14Part
                strWhere = " WHERE tblCompany.strEOYP14PartCorreleationID <> '' " & _
                "and tblCompany.strEOYP14PartStatus = 'P'"

            Case qgFBIType.qgFBIP35Part
                strWhere = " WHERE tblCompany.strEOYP35PartCorreleationID <> '' " & _
                "and tblCompany.strEOYP35PartStatus = 'P'"

            Case qgFBIType.qgFBIP38A
                strWhere = " WHERE tblCompany.strEOYP38ACorreleationID <> '' " & _
                "and tblCompany.strEOYP38AStatus = 'P'"

        End Select

        ' A value of -1 means no company filter; any other value appends an exact match on the
        ' key. For example, qgFBIP14Part with 42 produces WHERE strEOYP14PartCorreleationID <> ''
        ' and strEOYP14PartStatus = 'P' and lngPKCompany = 42.
        If vlngPKCompany <> -1 Then
            strWhere = strWhere + " and tblCompany.lngPKCompany = " & CStr(vlngPKCompany)
        End If

        'Define command object properties
        With rcmdTorteTec
            .ActiveConnection = mcnnTorteTec
            ' The WHERE clause built above is spliced between FROM and ORDER BY. The company key
            ' is an Integer converted with CStr, so it is added without quotes.
            .CommandText = "SELECT TBLCOMPANY.LNGPKCOMPANY, TBLCOMPANY.STRCOMPANYNAME, " & _
            "TBLCOMPANY.STREOYCORRELEATIONID, TBLCOMPANY.STREOYSTATUS, " & _
            "TBLCOMPANY.STREOYP35PARTCORRELEATIONID, TBLCOMPANY.STREOYP35PARTSTATUS, " & _
            "TBLCOMPANY.STREOYP14PARTCORRELEATIONID, TBLCOMPANY.STREOYP14PARTSTATUS " & _
            "From tblCompany " & strWhere & " ORDER BY TBLCOMPANY.STRCOMPANYNAME"
            .CommandType = ADODB.CommandTypeEnum.adCmdText    'SQL string
        End With

        'Run Query
        TorteTecSelectCompanyByFBIType = mobjTalmevikDA.TalmevikGetRecordset(rcmdTorteTec, rstTorteTec, 1)

        'create Collection of Company object from this recordset
        If TorteTecSelectCompanyByFBIType Then
            ' As in the tax-reference query, the copy runs only after a successful fetch, and its
            ' result decides the final return value.
            TorteTecSelectCompanyByFBIType = CopyRstToCollForCompany(rstTorteTec, rcolCompanys)
        End If

        'Tidy Up
        rcmdTorteTec = Nothing
        rstTorteTec = Nothing

        Exit Function

ErrLabel:
        ' Uses the same relabel-and-re-raise tail as the other methods, with strProcedureName in
        ' place of vstrProcedure.
        If UCase(Err.Source) = UCase(My.Application.Info.Title) Then
            Err.Source = "clsQTACBL." & strProcedureName
        End If
        Err.Raise(Err.Number, Err.Source, Err.Description)
        Exit Function

    End Function

#End Region

End Class
