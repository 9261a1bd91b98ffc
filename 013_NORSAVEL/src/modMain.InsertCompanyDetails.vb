' Writes one audit record for a single changed property of a company, choosing the record's label
' and new-value text by the property name passed in. Plain fields are recorded directly from the
' company object, with CStr applied to the non-text ones. Foreign-key fields are first looked up
' through gobjVELRERIX.TorteTecSelectEntity so that a readable description is stored instead of
' the raw key. The old value comes from the caller, while the new value is always read from
' vobjCompany, so the object must already hold the changed value when this runs. The result is
' whatever InsertAuditRecord returns, and errors are re-raised to the caller with a relabelled
' source.
Option Strict Off
Option Explicit On


Imports VELRERIX

Partial Module modMain
    ''' <summary>
    ''' Returns the result of the single InsertAuditRecord call made for the matched property. When
    ''' no Case matches, or a lookup reports failure, no record is written and the function returns
    ''' the Boolean default of False. Every call passes the company's PKCompany, -1, a label, the
    ''' caller's old value, the new text, the current user's name and False, in that order, so
    ''' callers can compare audit rows across properties.
    ''' </summary>
    Public Function InsertCompanyDetails(ByVal vstrPropertyName As String, ByVal vobjCompany As clsCompany, ByVal vstrOldValue As String) As Boolean
        ' Any runtime error in the branches jumps to ErrHandler, including indexing item 1 of a
        ' lookup collection that came back without rows.
        On Error GoTo ErrHandler

        ' The property name must match a Case label exactly as written. An unmatched name falls
        ' through the Select silently rather than raising an error.
        Select Case vstrPropertyName
            Case "PKCompany"
                ' Unlike the other plain fields, this branch records the company name as the new
                ' value under the label "Company", not the key itself.
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "Company", vstrOldValue, vobjCompany.CompanyName, gobjGlobalData.CurrentUser.UserName, False)
            Case "FKBankAccount"
                Dim lcolBanks As New clsBankAccounts
                Dim lcolLUBanks As clsLUBanks
                ' The bank account row is fetched by the company's foreign key into lcolBanks. If
                ' the lookup returns False, neither the bank lookup nor the audit write happens.
                If gobjVELRERIX.TorteTecSelectEntity("BankAccount", vobjCompany.FKBankAccount, lcolBanks) Then
                    lcolLUBanks = New clsLUBanks
                    ' A second lookup uses the first bank account row's FKLUBank to fetch the bank
                    ' record that supplies the sort code. Both lookups must succeed before
                    ' anything is audited.
                    If gobjVELRERIX.TorteTecSelectEntity("LUBank", lcolBanks(1).FKLUBank, lcolLUBanks) Then
                        ' The new value joins sort code, account name, account number, roll number
                        ' and autopay number with single spaces. For example, an empty roll number
                        ' leaves two adjacent spaces between the account number and the autopay
                        ' number, so the field positions stay recognisable in the audit text.
                        InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "Bank Account", vstrOldValue, lcolLUBanks(1).BankSortCode & " " & lcolBanks(1).BankAccountName & " " & lcolBanks(1).BankAccountNo & " " & lcolBanks(1).BSocRollNo & " " & lcolBanks(1).BOBSAutopayNo, gobjGlobalData.CurrentUser.UserName, False)
                    End If
                End If
            ' The tax district key is replaced by the district's own code followed by a space and
            ' its description.
            Case "FKTaxDistrict"
                Dim lcolLUTaxDistricts As New clsTaxDistricts
                ' The lookup fills lcolLUTaxDistricts, and only its first item is used. A False
                ' result skips the audit write.
                If gobjVELRERIX.TorteTecSelectEntity("TaxDistrict", vobjCompany.FKTaxDistrict, lcolLUTaxDistricts) Then
                    InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "Tax District", vstrOldValue, lcolLUTaxDistricts.Item(1).TaxDistrict & " " & lcolLUTaxDistricts.Item(1).Description, gobjGlobalData.CurrentUser.UserName, False)
                End If
            ' The pay frequency key is resolved to the looked-up row's PayFrequency text before
            ' auditing.
            Case "FKLUPayFrequency"
                Dim lcolLUPayFrequency As New clsLUPayFrequencys
                If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", vobjCompany.FKLUPayFrequency, lcolLUPayFrequency) Then
                    InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "Pay Frequency", vstrOldValue, lcolLUPayFrequency(1).PayFrequency, gobjGlobalData.CurrentUser.UserName, False)
                End If
            ' The BACS file format key is resolved to the first looked-up row's BACSFileFormat
            ' text.
            Case "FKLUBACSFileFormat"
                Dim colLUBACSFileFormats As New clsLUBACSFileFormats
                If gobjVELRERIX.TorteTecSelectEntity("LUBACSFileFormat", vobjCompany.FKLUBACSFileFormat, colLUBACSFileFormats) Then
                    InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "BACS File Format", vstrOldValue, colLUBACSFileFormats(1).BACSFileFormat, gobjGlobalData.CurrentUser.UserName, False)
                End If
            ' The contact key is resolved through the Contact lookup.
            Case "FKContact"
                Dim lcolLUContacts As New clsContacts
                If gobjVELRERIX.TorteTecSelectEntity("Contact", vobjCompany.FKContact, lcolLUContacts) Then
                    ' The text recorded for a contact is the looked-up contact's CompanyName
                    ' field, not the name of the company being edited.
                    InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "Contact", vstrOldValue, lcolLUContacts(1).CompanyName, gobjGlobalData.CurrentUser.UserName, False)
                End If

            ' From here on, no lookups are made. Each branch audits the property's current value
            ' under a label identical to the Case name.
            Case "GLCode"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "GLCode", vstrOldValue, vobjCompany.GLCode, gobjGlobalData.CurrentUser.UserName, False)
            ' The GL code length and position settings go through CStr so that a numeric value
            ' such as 4 is stored as the text "4".
            Case "GLCodeCompanyLength"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "GLCodeCompanyLength", vstrOldValue, CStr(vobjCompany.GLCodeCompanyLength), gobjGlobalData.CurrentUser.UserName, False)
            Case "GLCodeDivisionLength"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "GLCodeDivisionLength", vstrOldValue, CStr(vobjCompany.GLCodeDivisionLength), gobjGlobalData.CurrentUser.UserName, False)
            Case "GLCodeDepartmentLength"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "GLCodeDepartmentLength", vstrOldValue, CStr(vobjCompany.GLCodeDepartmentLength), gobjGlobalData.CurrentUser.UserName, False)
            Case "GLCodeLocationLength"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "GLCodeLocationLength", vstrOldValue, CStr(vobjCompany.GLCodeLocationLength), gobjGlobalData.CurrentUser.UserName, False)
            Case "GLCodeEventLength"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "GLCodeEventLength", vstrOldValue, CStr(vobjCompany.GLCodeEventLength), gobjGlobalData.CurrentUser.UserName, False)
            Case "GLCodeCompanyPosition"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "GLCodeCompanyPosition", vstrOldValue, CStr(vobjCompany.GLCodeCompanyPosition), gobjGlobalData.CurrentUser.UserName, False)
            Case "GLCodeDivisionPosition"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "GLCodeDivisionPosition", vstrOldValue, CStr(vobjCompany.GLCodeDivisionPosition), gobjGlobalData.CurrentUser.UserName, False)
            Case "GLCodeDepartmentPosition"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "GLCodeDepartmentPosition", vstrOldValue, CStr(vobjCompany.GLCodeDepartmentPosition), gobjGlobalData.CurrentUser.UserName, False)
            Case "GLCodeLocationPosition"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "GLCodeLocationPosition", vstrOldValue, CStr(vobjCompany.GLCodeLocationPosition), gobjGlobalData.CurrentUser.UserName, False)
            Case "GLCodeEventPosition"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "GLCodeEventPosition", vstrOldValue, CStr(vobjCompany.GLCodeEventPosition), gobjGlobalData.CurrentUser.UserName, False)
            ' VPCompanyRef is passed through without conversion.
            Case "VPCompanyRef"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "VPCompanyRef", vstrOldValue, vobjCompany.VPCompanyRef, gobjGlobalData.CurrentUser.UserName, False)

            ' The name, address, phone and reference fields below are passed without CStr.
            Case "CompanyName"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "CompanyName", vstrOldValue, vobjCompany.CompanyName, gobjGlobalData.CurrentUser.UserName, False)
            Case "Address1"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "Address1", vstrOldValue, vobjCompany.Address1, gobjGlobalData.CurrentUser.UserName, False)
            Case "Address2"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "Address2", vstrOldValue, vobjCompany.Address2, gobjGlobalData.CurrentUser.UserName, False)
            Case "Address3"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "Address3", vstrOldValue, vobjCompany.Address3, gobjGlobalData.CurrentUser.UserName, False)
            Case "Address4"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "Address4", vstrOldValue, vobjCompany.Address4, gobjGlobalData.CurrentUser.UserName, False)
            ' The label here is "PostCode", as in the Case name, while the value is read from the
            ' Postcode property.
            Case "PostCode"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "PostCode", vstrOldValue, vobjCompany.Postcode, gobjGlobalData.CurrentUser.UserName, False)
            Case "Country"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "Country", vstrOldValue, vobjCompany.Country, gobjGlobalData.CurrentUser.UserName, False)
            Case "PhoneNumber"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "PhoneNumber", vstrOldValue, vobjCompany.PhoneNumber, gobjGlobalData.CurrentUser.UserName, False)
            Case "TaxRef"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "TaxRef", vstrOldValue, vobjCompany.TaxRef, gobjGlobalData.CurrentUser.UserName, False)
            Case "AutoPayRef"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "AutoPayRef", vstrOldValue, vobjCompany.AutoPayRef, gobjGlobalData.CurrentUser.UserName, False)
            Case "AutoPayAcNo"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "AutoPayAcNo", vstrOldValue, vobjCompany.AutoPayAcNo, gobjGlobalData.CurrentUser.UserName, False)
            Case "AutoPayCustomerNumber"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "AutoPayCustomerNumber", vstrOldValue, vobjCompany.AutoPayCustomerNumber, gobjGlobalData.CurrentUser.UserName, False)
            ' Department, Division and Location values, and the ViewBy settings that follow, are
            ' converted with CStr before being recorded.
            Case "Department"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "Department", vstrOldValue, CStr(vobjCompany.Department), gobjGlobalData.CurrentUser.UserName, False)
            Case "Division"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "Division", vstrOldValue, CStr(vobjCompany.Division), gobjGlobalData.CurrentUser.UserName, False)
            Case "Location"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "Location", vstrOldValue, CStr(vobjCompany.Location), gobjGlobalData.CurrentUser.UserName, False)
            Case "ViewByDepartment"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "ViewByDepartment", vstrOldValue, CStr(vobjCompany.ViewByDepartment), gobjGlobalData.CurrentUser.UserName, False)
            Case "ViewByDivision"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "ViewByDivision", vstrOldValue, CStr(vobjCompany.ViewByDivision), gobjGlobalData.CurrentUser.UserName, False)
            Case "ViewByLocation"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "ViewByLocation", vstrOldValue, CStr(vobjCompany.ViewByLocation), gobjGlobalData.CurrentUser.UserName, False)

            ' The payroll calculation settings in this group are converted with CStr, except
            ' EOYPermit, which is passed as it stands.
            Case "NICMethod"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "NICMethod", vstrOldValue, CStr(vobjCompany.NICMethod), gobjGlobalData.CurrentUser.UserName, False)
            Case "CalculationType"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "CalculationType", vstrOldValue, CStr(vobjCompany.CalculationType), gobjGlobalData.CurrentUser.UserName, False)
            Case "SERelief"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "SERelief", vstrOldValue, CStr(vobjCompany.SERelief), gobjGlobalData.CurrentUser.UserName, False)
            Case "ForenamesOnPayslip"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "ForenamesOnPayslip", vstrOldValue, CStr(vobjCompany.ForenamesOnPayslip), gobjGlobalData.CurrentUser.UserName, False)
            Case "DisplayForenames"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "DisplayForenames", vstrOldValue, CStr(vobjCompany.DisplayForenames), gobjGlobalData.CurrentUser.UserName, False)
            Case "EOYPermit"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "EOYPermit", vstrOldValue, vobjCompany.EOYPermit, gobjGlobalData.CurrentUser.UserName, False)

            ' Rounding, staff number length, period acceptance and the Closed and Locked flags are
            ' each converted with CStr before being written.
            Case "Rounding"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "Rounding", vstrOldValue, CStr(vobjCompany.Rounding), gobjGlobalData.CurrentUser.UserName, False)
            Case "StaffNoLength"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "StaffNoLength", vstrOldValue, CStr(vobjCompany.StaffNoLength), gobjGlobalData.CurrentUser.UserName, False)
            Case "PayPeriodsAccepted"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "PayPeriodsAccepted", vstrOldValue, CStr(vobjCompany.PayPeriodsAccepted), gobjGlobalData.CurrentUser.UserName, False)
            Case "Closed"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "Closed", vstrOldValue, CStr(vobjCompany.Closed), gobjGlobalData.CurrentUser.UserName, False)
            Case "Locked"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "Locked", vstrOldValue, CStr(vobjCompany.Locked), gobjGlobalData.CurrentUser.UserName, False)
            Case "TaxCodesUplifted"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "TaxCodesUplifted", vstrOldValue, CStr(vobjCompany.TaxCodesUplifted), gobjGlobalData.CurrentUser.UserName, False)
            Case "PrintSecurityPayslipBoxes"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "PrintSecurityPayslipBoxes", vstrOldValue, CStr(vobjCompany.PrintSecurityPayslipBoxes), gobjGlobalData.CurrentUser.UserName, False)
            Case "SortByStaffNumber"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "SortByStaffNumber", vstrOldValue, CStr(vobjCompany.SortByStaffNumber), gobjGlobalData.CurrentUser.UserName, False)

            ' The sort and display settings below are recorded through CStr, one audit row per
            ' changed setting.
            Case "SortByStaffName"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "SortByStaffName", vstrOldValue, CStr(vobjCompany.SortByStaffName), gobjGlobalData.CurrentUser.UserName, False)
            Case "SortByCurrentTaxPeriod"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "SortByCurrentTaxPeriod", vstrOldValue, CStr(vobjCompany.SortByCurrentTaxPeriod), gobjGlobalData.CurrentUser.UserName, False)
            Case "IncludeLeavers"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "IncludeLeavers", vstrOldValue, CStr(vobjCompany.IncludeLeavers), gobjGlobalData.CurrentUser.UserName, False)
            Case "AlwaysExpandDisplayTree"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "AlwaysExpandDisplayTree", vstrOldValue, CStr(vobjCompany.AlwaysExpandDisplayTree), gobjGlobalData.CurrentUser.UserName, False)

            ' These output and year-end settings, and LockedDate, are converted with CStr.
            ' LockedBy is passed without conversion.
            Case "MigrationToNextTaxYear"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "MigrationToNextTaxYear", vstrOldValue, CStr(vobjCompany.MigrationToNextTaxYear), gobjGlobalData.CurrentUser.UserName, False)
            Case "SinglePayslipPerPage"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "SinglePayslipPerPage", vstrOldValue, CStr(vobjCompany.SinglePayslipPerPage), gobjGlobalData.CurrentUser.UserName, False)
            Case "ShowBACSHeader"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "ShowBACSHeader", vstrOldValue, CStr(vobjCompany.ShowBACSHeader), gobjGlobalData.CurrentUser.UserName, False)
            Case "LockedDate"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "LockedDate", vstrOldValue, CStr(vobjCompany.LockedDate), gobjGlobalData.CurrentUser.UserName, False)
            Case "LockedBy"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "LockedBy", vstrOldValue, vobjCompany.LockedBy, gobjGlobalData.CurrentUser.UserName, False)

            ' The creation and modification timestamps are audited through CStr like the other
            ' non-text fields. Their text form is whatever CStr produces for these values.
            Case "CreationDate"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "CreationDate", vstrOldValue, CStr(vobjCompany.CreationDate), gobjGlobalData.CurrentUser.UserName, False)
            Case "ModificationDate"
                InsertCompanyDetails = InsertAuditRecord(vobjCompany.PKCompany, -1, "ModificationDate", vstrOldValue, CStr(vobjCompany.ModificationDate), gobjGlobalData.CurrentUser.UserName, False)

        End Select


        ' This keeps the normal path from running into the error handler, which would otherwise
        ' re-raise an empty error after a successful write.
        Exit Function

' The handler turns any failure into an error raised to the caller, so callers see an exception
' rather than a False return for runtime faults.
ErrHandler:
        ' Only errors whose source is NORSAVEL, compared case-insensitively through UCase, are
        ' relabelled with this method's name. Errors raised by other components, such as the
        ' lookup library, keep their original source.
        If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modMain.InsertCompanyDetails"
        ' The error is raised again with its original number and description, so callers can still
        ' test Err.Number after this method has run.
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Function


End Module
