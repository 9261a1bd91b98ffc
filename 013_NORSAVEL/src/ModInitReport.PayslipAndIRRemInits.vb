' Fills the named formula fields of several report objects before they are shown: payslips, tax
' remittance, address payslips, BACS authorisation and payslip summary. Each routine takes the
' report instance, reads shared global state (gobjGlobalData for configuration, company and user
' settings; gObjReportValues for the current run's period, message and filter keys) and writes
' text into fields by name. Text values are wrapped in single quotes so the formula reads them as
' string literals, while flags and numbers are written bare. gObjReportValues must therefore be
' filled in before any of these routines is called.
Imports VELRERIX

Partial Module ModInitReport

#Region "1) Pay Reports Init"

#Region "Payslips"

    Public Sub PayslipInit(ByVal robjReport As rptpayslip)

        ' Any error, such as a field name the report does not define, jumps to the handler, so
        ' fields after the failing line are not set by this call.
        On Error GoTo ErrorHandler

        ' Flags are written without quotes, so the formula gets the converted value rather than a
        ' quoted string.
        robjReport.DataDefinition.FormulaFields("blnClientCodeSet").Text = gobjGlobalData.CurrentConfiguration.ClientCodeSet

        robjReport.DataDefinition.FormulaFields("blnGlobalReport").Text = gObjReportValues.GlobalReport

        ' The folder path is quoted to form a string literal, and the field text holds the path as
        ' given.
        robjReport.DataDefinition.FormulaFields("strPdfPayslipFilePath").Text = "'" & gobjGlobalData.CurrentConfiguration.EPayslipFolderPath & "'"

        robjReport.DataDefinition.FormulaFields("strStartPeriod").Text = "'" & gObjReportValues.TaxPeriodStart & "'"
        robjReport.DataDefinition.FormulaFields("strEndPeriod").Text = "'" & gObjReportValues.TaxPeriodEnd & "'"

        With gobjGlobalData.CurrentCompany
            robjReport.DataDefinition.FormulaFields("blnShowPayMethod").Text = .ShowPayMethod
            robjReport.DataDefinition.FormulaFields("blnShowEmployersPension").Text = .ShowEmployersPension
            robjReport.DataDefinition.FormulaFields("blnShowHolidayPay").Text = .ShowHolidayPay
            robjReport.DataDefinition.FormulaFields("blnShowHolidayCredits").Text = .ShowHolidayCredits
            robjReport.DataDefinition.FormulaFields("blnShowERNI").Text = .ShowERNI
            robjReport.DataDefinition.FormulaFields("blnPrintSalutation").Text = .PrintSalutation
            robjReport.DataDefinition.FormulaFields("blnSuppressTitles").Text = .SuppressTitles
            robjReport.DataDefinition.FormulaFields("blnForenamesOnPayslip").Text = .ForenamesOnPayslip
            robjReport.DataDefinition.FormulaFields("blnWindowedOHPZ1").Text = .WindowedOHPZ1
        End With

        ' Doubling each apostrophe keeps the literal intact: a message of Don't forget becomes
        ' 'Don''t forget'.
        robjReport.DataDefinition.FormulaFields("strpayslipMessage").Text = "'" & Replace(gObjReportValues.PayslipMessage, "'", "''") & "'"
        robjReport.DataDefinition.FormulaFields("strPayFreq").Text = "'" & gObjReportValues.PayFrequency & "'"
        ' This path has no trailing backslash, unlike the fallback in IRRemInit. The tax-year
        ' field on the next line joins characters 3-4 and the last two characters of TaxYear; were
        ' TaxYear "20242025", it would give "2425".
        robjReport.DataDefinition.FormulaFields("strAppPath").Text = "'" & My.Application.Info.DirectoryPath & "\PDF'"

        'To show Tax Year
        robjReport.DataDefinition.FormulaFields("strTaxYear").Text = "'" & Mid(gobjGlobalData.TaxYear, 3, 2) & RightString(gobjGlobalData.TaxYear, 2) & "'"
        robjReport.DataDefinition.FormulaFields("blnQpayMode").Text = gobjGlobalData.CurrentUser.QPayMode
        robjReport.DataDefinition.FormulaFields("blnEncrypt").Text = gobjGlobalData.CurrentCompany.Encryptemail

        'To show payslip subject
        robjReport.DataDefinition.FormulaFields("strPayslipEmailSubject").Text = "'" & Replace(gobjGlobalData.CurrentConfiguration.PayslipEmailSubject, "'", "''") & "'"

        ' strEmailSubject below receives the same escaped subject as strPayslipEmailSubject, so
        ' both fields always match.
        robjReport.DataDefinition.FormulaFields("blnPasswordEmployeePayslips").Text = gobjGlobalData.CurrentConfiguration.PasswordEmployeePayslips
        robjReport.DataDefinition.FormulaFields("strEmailSubject").Text = "'" & Replace(gobjGlobalData.CurrentConfiguration.PayslipEmailSubject, "'", "''") & "'"

        'Customer type enum
        robjReport.DataDefinition.FormulaFields("lngCustomerType").Text = gobjGlobalData.CurrentConfiguration.CustomerTypeEnum

        ' Leaves before the handler label so a normal run does not show an error.
        Exit Sub

ErrorHandler:
        ' The error is shown and the routine returns without raising it again, so the caller
        ' cannot tell that the fields were only partly set.
        DisplayErrorMessage(Err)

    End Sub

#End Region

#Region "IR Remittance"

    ''' <summary>
    ''' Sets the same client-code, global and period fields as the payslip, plus remittance-specific
    ''' flags, the output folder and the email subject.
    ''' </summary>
    Public Sub IRRemInit(ByVal robjReport As rptirremittance)

        On Error GoTo ErrorHandler

        robjReport.DataDefinition.FormulaFields("blnClientCodeSet").Text = gobjGlobalData.CurrentConfiguration.ClientCodeSet

        robjReport.DataDefinition.FormulaFields("blnGlobalReport").Text = gObjReportValues.GlobalReport

        robjReport.DataDefinition.FormulaFields("strStartPeriod").Text = "'" & gObjReportValues.TaxPeriodStart & "'"
        robjReport.DataDefinition.FormulaFields("strEndPeriod").Text = "'" & gObjReportValues.TaxPeriodEnd & "'"

        robjReport.DataDefinition.FormulaFields("blnCompRefInCompCbo").Text = gobjGlobalData.CurrentConfiguration.CompRefInCompCbo
        robjReport.DataDefinition.FormulaFields("blnPasswordP32Reports").Text = gobjGlobalData.CurrentConfiguration.PasswordP32Reports

        ' A configured folder takes priority. An empty one falls back to the application folder
        ' with "\PDF\". A Nothing value would fail on Length and jump to the handler, leaving
        ' strAppPath and the subject unset.
        If gobjGlobalData.CurrentConfiguration.P32FolderPath.Length > 0 Then
            robjReport.DataDefinition.FormulaFields("strAppPath").Text = "'" & gobjGlobalData.CurrentConfiguration.P32FolderPath & "'"
        Else
            robjReport.DataDefinition.FormulaFields("strAppPath").Text = "'" & My.Application.Info.DirectoryPath & "\PDF\'"
        End If


        robjReport.DataDefinition.FormulaFields("strEmailSubject").Text = "'" & gobjGlobalData.CurrentConfiguration.P32EmailSubject & "'"

        Exit Sub

ErrorHandler:
        DisplayErrorMessage(Err)

    End Sub

#End Region

#Region "Address Payslips"

    ''' <summary>
    ''' Sets a subset of PayslipInit's fields: the same flags, paths and message, but no pay
    ''' frequency, tax year, application path, encryption, password or subject fields.
    ''' </summary>
    Public Sub AddressPayslipInit(ByVal robjReport As rptaddresspayslip)

        On Error GoTo ErrorHandler

        robjReport.DataDefinition.FormulaFields("blnClientCodeSet").Text = gobjGlobalData.CurrentConfiguration.ClientCodeSet
        robjReport.DataDefinition.FormulaFields("blnGlobalReport").Text = gObjReportValues.GlobalReport
        robjReport.DataDefinition.FormulaFields("strPdfPayslipFilePath").Text = "'" & gobjGlobalData.CurrentConfiguration.EPayslipFolderPath & "'"
        robjReport.DataDefinition.FormulaFields("strStartPeriod").Text = "'" & gObjReportValues.TaxPeriodStart & "'"
        robjReport.DataDefinition.FormulaFields("strEndPeriod").Text = "'" & gObjReportValues.TaxPeriodEnd & "'"

        With gobjGlobalData.CurrentCompany
            robjReport.DataDefinition.FormulaFields("blnShowPayMethod").Text = .ShowPayMethod
            robjReport.DataDefinition.FormulaFields("blnShowEmployersPension").Text = .ShowEmployersPension
            robjReport.DataDefinition.FormulaFields("blnShowHolidayPay").Text = .ShowHolidayPay
            robjReport.DataDefinition.FormulaFields("blnShowHolidayCredits").Text = .ShowHolidayCredits
            robjReport.DataDefinition.FormulaFields("blnShowERNI").Text = .ShowERNI
            robjReport.DataDefinition.FormulaFields("blnPrintSalutation").Text = .PrintSalutation
            robjReport.DataDefinition.FormulaFields("blnSuppressTitles").Text = .SuppressTitles
            robjReport.DataDefinition.FormulaFields("blnForenamesOnPayslip").Text = .ForenamesOnPayslip
            robjReport.DataDefinition.FormulaFields("blnWindowedOHPZ1").Text = .WindowedOHPZ1
        End With

        robjReport.DataDefinition.FormulaFields("strpayslipMessage").Text = "'" & Replace(gObjReportValues.PayslipMessage, "'", "''") & "'"
        robjReport.DataDefinition.FormulaFields("blnQpayMode").Text = gobjGlobalData.CurrentUser.QPayMode

        Exit Sub

ErrorHandler:
        DisplayErrorMessage(Err)

    End Sub

#End Region
#Region "BACSAuth"
    ''' <summary>
    ''' Builds a text listing the department, division and location chosen as filters, in that
    ''' order, for the strLevels field.
    ''' </summary>
    Public Sub BacsAuth(ByVal robjReport As rptbacsauth)
        Dim lobjDeps As clsDepartments
        Dim lobjDivs As clsDivisions
        Dim lobjLocs As clsLocations
        Dim lstrLevels As String = ""
        On Error GoTo ErrorHandler
        ' A key above zero means that level was chosen; zero or a negative key skips the lookup,
        ' and that level adds nothing.
        If gObjReportValues.PKDepartment > 0 Then
            lobjDeps = New clsDepartments
            ' The lookup fills the collection and returns True only on success. Only then is the
            ' first item, at index 1, read for its name.
            If gobjVELRERIX.TorteTecSelectEntity("Department", gObjReportValues.PKDepartment, lobjDeps) Then
                lstrLevels = lobjDeps.Item(1).DepartmentName
            End If
        End If
        If gObjReportValues.PKDivision > 0 Then
            lobjDivs = New clsDivisions
            If gobjVELRERIX.TorteTecSelectEntity("Division", gObjReportValues.PKDivision, lobjDivs) Then
                ' The separator is added only when an earlier level already put text in, so no
                ' leading comma appears. With department Sales, no division and location North,
                ' the result is "Sales , North".
                If lstrLevels.Length = 0 Then
                    lstrLevels = lobjDivs.Item(1).DivisionName
                Else
                    lstrLevels = lstrLevels & " , " & lobjDivs.Item(1).DivisionName
                End If
            End If
        End If
        If gObjReportValues.PKLocation > 0 Then
            lobjLocs = New clsLocations
            If gobjVELRERIX.TorteTecSelectEntity("Location", gObjReportValues.PKLocation, lobjLocs) Then
                If lstrLevels.Length = 0 Then
                    lstrLevels = lobjLocs.Item(1).LocationName
                Else
                    lstrLevels = lstrLevels & " , " & lobjLocs.Item(1).LocationName
                End If
            End If
        End If
        ' When no level is chosen or every lookup fails, the field receives the empty literal ''.
        robjReport.DataDefinition.FormulaFields("strLevels").Text = "'" & lstrLevels & "'"
        Exit Sub
ErrorHandler:
        DisplayErrorMessage(Err)
    End Sub

#End Region


#Region "PayslipSummary"
    ''' <summary>
    ''' Repeats the BacsAuth logic for the summary report, so the same filters produce identical
    ''' strLevels text; any change to one should be mirrored in the other.
    ''' </summary>
    Public Sub PayslipSum(ByVal robjReport As rptpayslipsummary)
        Dim lobjDeps As clsDepartments
        Dim lobjDivs As clsDivisions
        Dim lobjLocs As clsLocations
        Dim lstrLevels As String = ""
        On Error GoTo ErrorHandler
        If gObjReportValues.PKDepartment > 0 Then
            lobjDeps = New clsDepartments
            ' A failed department lookup leaves lstrLevels empty, so a later division or location
            ' name becomes the first entry without a separator.
            If gobjVELRERIX.TorteTecSelectEntity("Department", gObjReportValues.PKDepartment, lobjDeps) Then
                lstrLevels = lobjDeps.Item(1).DepartmentName
            End If
        End If
        If gObjReportValues.PKDivision > 0 Then
            lobjDivs = New clsDivisions
            If gobjVELRERIX.TorteTecSelectEntity("Division", gObjReportValues.PKDivision, lobjDivs) Then
                If lstrLevels.Length = 0 Then
                    lstrLevels = lobjDivs.Item(1).DivisionName
                Else
                    lstrLevels = lstrLevels & " , " & lobjDivs.Item(1).DivisionName
                End If
            End If
        End If
        If gObjReportValues.PKLocation > 0 Then
            lobjLocs = New clsLocations
            If gobjVELRERIX.TorteTecSelectEntity("Location", gObjReportValues.PKLocation, lobjLocs) Then
                If lstrLevels.Length = 0 Then
                    lstrLevels = lobjLocs.Item(1).LocationName
                Else
                    lstrLevels = lstrLevels & " , " & lobjLocs.Item(1).LocationName
                End If
            End If
        End If
        ' The joined names go into the field unescaped inside single quotes.
        robjReport.DataDefinition.FormulaFields("strLevels").Text = "'" & lstrLevels & "'"
        Exit Sub
ErrorHandler:
        ' As in the other routines, the error is only displayed and strLevels may stay unset.
        DisplayErrorMessage(Err)
    End Sub

#End Region

#End Region

End Module
