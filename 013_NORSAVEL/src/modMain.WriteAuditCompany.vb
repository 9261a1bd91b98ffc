' Writes the audit trail for one company record according to the action passed in. A DELETE writes
' a single summary row. An INSERT writes a summary row and then one row for every tracked field.
' An UPDATE first loads the stored company by its primary key, writes a summary row, and then
' writes a field row only where the incoming value differs from the stored one. Most fields go
' through InsertCompanyDetails with a field label, the incoming company and the old value, while
' the last four fields call InsertAuditRecord directly with old and new values. Any runtime error
' stops the remaining writes and is raised again to the caller.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Imports VELRERIX.clsQTACBL
Imports ADODB
Imports System.Reflection
Imports System.Windows.Forms
Imports SharedNorsavel
Imports VELRERIX
Imports TelreNia1718.clsTelreNia
Imports System.String
Imports System.Math
Imports QuataFen.clsPortalBL
Imports BackupAndRestore1718.clsBackupAndRestore
Imports System.Security.Cryptography
Imports System.Security
Imports GovGateway.clsGovGateWay
Imports SysaVio.clsReEnrolment
Imports SysaVio.modReEnrolmentGlobals
Imports PdfSharp
Imports PdfSharp.Pdf
Imports PdfSharp.Drawing
Imports Microsoft.Office.Interop.Outlook
Imports Microsoft.Office.Interop

Partial Module modMain

#Region "WriteAuditCompany"

    ''' <summary>
    ''' Returns True whenever execution reaches the end without a runtime error. A strAuditAction
    ''' other than "DELETE", "INSERT" or "UPDATE" matches no Case, so nothing is written and the
    ''' result is still True. vobjCompany must already carry its PKCompany, because every audit row
    ''' is keyed on it, including on INSERT.
    ''' </summary>
    Function WriteAuditCompany(ByVal vobjCompany As clsCompany, ByVal strAuditAction As String) As Boolean

        ' From here on, any runtime error in a load or audit write jumps to ErrLabel and skips
        ' every write still to come. Rows written before the failure are not undone by this
        ' function, so a failed UPDATE can leave a summary row and only some of its field rows.
        On Error GoTo ErrLabel

        ' Each audit call below overwrites this variable, so it only ever holds the result of the
        ' most recent write. The function's return value is set at the end and is not taken from
        ' it.
        Dim blnResult As Boolean

        ' The match is on the exact action string, and there is no Case Else. An unrecognised
        ' action therefore writes nothing rather than raising an error.
        Select Case strAuditAction
            ' A delete records only the company name in one summary row, with no per-field rows.
            ' The -1, the two empty strings and the trailing True are the same arguments used by
            ' the INSERT and UPDATE summary rows, whereas the field-level rows further down pass
            ' False.
            Case "DELETE"
                '*** Record the delete action ***
                blnResult = InsertAuditRecord(vobjCompany.PKCompany, _
                                              -1, _
                                              "*** - Deleted Company: " & vobjCompany.CompanyName & " ***", _
                                              "", _
                                              "", _
                                              gobjGlobalData.CurrentUser.UserName, _
                                              True)
            ' Both actions share the field-by-field block below. They differ only in where the old
            ' values come from: for INSERT, objExistingCompany stays a freshly constructed
            ' clsCompany, so every "old" value passed on is whatever default that class gives its
            ' members.
            Case "INSERT", "UPDATE"

                '************************************************************************************************************
                ' Variables declared to store the values populated from the database (for comparing)
                Dim objExistingCompany As New clsCompany

                '************************************************************************************************************

                If strAuditAction = "INSERT" Then
                    '*** Record the insert action ***
                    blnResult = InsertAuditRecord(vobjCompany.PKCompany, _
                                                  -1, _
                                                  "*** - New Company: " & vobjCompany.CompanyName & " Inserted ***", _
                                                  "", _
                                                  "", _
                                                  gobjGlobalData.CurrentUser.UserName, _
                                                  True)

                Else
                    ' Collection that receives the stored company rows loaded by primary key. It
                    ' is needed only on UPDATE, to supply the values to compare against.
                    Dim objExistingCompanys As New clsCompanys

                    ' Loads the "Company" entity whose key is the incoming PKCompany into the
                    ' collection. The returned flag is overwritten by the next audit call before
                    ' anything checks it.
                    blnResult = gobjVELRERIX.TorteTecSelectEntity("Company", vobjCompany.PKCompany, objExistingCompanys)
                    ' Takes the first loaded entry (index 1) as the stored version of the company.
                    ' Every comparison below reads its old values from this object, so the load
                    ' must succeed before any field rows can be written.
                    objExistingCompany = objExistingCompanys.Item(1)

                    '*** Record the update action ***
                    blnResult = InsertAuditRecord(vobjCompany.PKCompany, _
                                                  -1, _
                                                  "*** - Existing Company: " & vobjCompany.CompanyName & " Updated ***", _
                                                  "", _
                                                  "", _
                                                  gobjGlobalData.CurrentUser.UserName, _
                                                  True)


                End If
                ' VB's Or and And evaluate both operands, so the UPDATE-side comparison also runs
                ' on INSERT, against the default-constructed object, even though its result does
                ' not matter there. The existing company was loaded by this same key, so on UPDATE
                ' this row is written only when the loaded row's key differs from the incoming
                ' one.
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.PKCompany <> objExistingCompany.PKCompany) Then
                    ' NameOf on a member access yields just the final member name, so the label
                    ' passed here is "PKCompany". The same rule gives labels such as
                    ' "FKBankAccount" and "Address1" in the calls that follow.
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.PKCompany), vobjCompany, objExistingCompany.PKCompany)
                End If
                ' Foreign-key fields (bank account, pay frequency, BACS file format, contact)
                ' follow the same pattern. On INSERT there is always a row, and on UPDATE only
                ' when the stored and incoming values differ.
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.FKBankAccount <> objExistingCompany.FKBankAccount) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.FKBankAccount), vobjCompany, objExistingCompany.FKBankAccount)
                End If
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.FKLUPayFrequency <> objExistingCompany.FKLUPayFrequency) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.FKLUPayFrequency), vobjCompany, objExistingCompany.FKLUPayFrequency)
                End If
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.FKLUBACSFileFormat <> objExistingCompany.FKLUBACSFileFormat) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.FKLUBACSFileFormat), vobjCompany, objExistingCompany.FKLUBACSFileFormat)
                End If
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.FKContact <> objExistingCompany.FKContact) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.FKContact), vobjCompany, objExistingCompany.FKContact)
                End If
                ' The field label is the literal "GLCode" rather than NameOf(CompanyGLCode). Audit
                ' rows for this field are therefore labelled "GLCode", not "CompanyGLCode", and
                ' anything reading the audit trail by label must use that name.
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.CompanyGLCode <> objExistingCompany.CompanyGLCode) Then
                    blnResult = InsertCompanyDetails("GLCode", vobjCompany, objExistingCompany.CompanyGLCode)
                End If
                ' The GL code segment lengths (company, division, department, location, event) are
                ' compared one at a time. Changing only the division length, for example, writes
                ' one row labelled "GLCodeDivisionLength" with the stored value as the old value.
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.GLCodeCompanyLength <> objExistingCompany.GLCodeCompanyLength) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.GLCodeCompanyLength), vobjCompany, objExistingCompany.GLCodeCompanyLength)
                End If
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.GLCodeDivisionLength <> objExistingCompany.GLCodeDivisionLength) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.GLCodeDivisionLength), vobjCompany, objExistingCompany.GLCodeDivisionLength)
                End If
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.GLCodeDepartmentLength <> objExistingCompany.GLCodeDepartmentLength) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.GLCodeDepartmentLength), vobjCompany, objExistingCompany.GLCodeDepartmentLength)
                End If
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.GLCodeLocationLength <> objExistingCompany.GLCodeLocationLength) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.GLCodeLocationLength), vobjCompany, objExistingCompany.GLCodeLocationLength)
                End If
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.GLCodeEventLength <> objExistingCompany.GLCodeEventLength) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.GLCodeEventLength), vobjCompany, objExistingCompany.GLCodeEventLength)
                End If
                ' The GL code segment positions are audited separately from the lengths. An UPDATE
                ' that moves a segment and also resizes it therefore writes two rows, one for the
                ' position and one for the length.
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.GLCodeCompanyPosition <> objExistingCompany.GLCodeCompanyPosition) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.GLCodeCompanyPosition), vobjCompany, objExistingCompany.GLCodeCompanyPosition)
                End If
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.GLCodeDivisionPosition <> objExistingCompany.GLCodeDivisionPosition) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.GLCodeDivisionPosition), vobjCompany, objExistingCompany.GLCodeDivisionPosition)
                End If
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.GLCodeDepartmentPosition <> objExistingCompany.GLCodeDepartmentPosition) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.GLCodeDepartmentPosition), vobjCompany, objExistingCompany.GLCodeDepartmentPosition)
                End If
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.GLCodeLocationPosition <> objExistingCompany.GLCodeLocationPosition) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.GLCodeLocationPosition), vobjCompany, objExistingCompany.GLCodeLocationPosition)
                End If
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.GLCodeEventPosition <> objExistingCompany.GLCodeEventPosition) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.GLCodeEventPosition), vobjCompany, objExistingCompany.GLCodeEventPosition)
                End If
                ' From here the comparisons cover text fields. VB's <> on strings treats Nothing
                ' and "" as equal, so a value going from Nothing to empty, or the reverse, writes
                ' no row on UPDATE.
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.VPCompanyRef <> objExistingCompany.VPCompanyRef) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.VPCompanyRef), vobjCompany, objExistingCompany.VPCompanyRef)
                End If
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.CompanyName <> objExistingCompany.CompanyName) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.CompanyName), vobjCompany, objExistingCompany.CompanyName)
                End If
                ' Each address line is audited on its own. Swapping the text of Address1 and
                ' Address2 therefore writes two rows, one per line, each carrying that line's
                ' stored value as the old value.
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.Address1 <> objExistingCompany.Address1) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.Address1), vobjCompany, objExistingCompany.Address1)
                End If
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.Address2 <> objExistingCompany.Address2) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.Address2), vobjCompany, objExistingCompany.Address2)
                End If
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.Address3 <> objExistingCompany.Address3) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.Address3), vobjCompany, objExistingCompany.Address3)
                End If
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.Address4 <> objExistingCompany.Address4) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.Address4), vobjCompany, objExistingCompany.Address4)
                End If
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.Postcode <> objExistingCompany.Postcode) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.Postcode), vobjCompany, objExistingCompany.Postcode)
                End If
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.Country <> objExistingCompany.Country) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.Country), vobjCompany, objExistingCompany.Country)
                End If
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.PhoneNumber <> objExistingCompany.PhoneNumber) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.PhoneNumber), vobjCompany, objExistingCompany.PhoneNumber)
                End If
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.TaxRef <> objExistingCompany.TaxRef) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.TaxRef), vobjCompany, objExistingCompany.TaxRef)
                End If
                ' The automatic payment reference, account number and customer number each get
                ' their own comparison and row. Adding a new one of these fields needs another If
                ' block in this same form, or it will never appear in the audit trail.
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.AutoPayRef <> objExistingCompany.AutoPayRef) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.AutoPayRef), vobjCompany, objExistingCompany.AutoPayRef)
                End If
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.AutoPayAcNo <> objExistingCompany.AutoPayAcNo) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.AutoPayAcNo), vobjCompany, objExistingCompany.AutoPayAcNo)
                End If
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.AutoPayCustomerNumber <> objExistingCompany.AutoPayCustomerNumber) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.AutoPayCustomerNumber), vobjCompany, objExistingCompany.AutoPayCustomerNumber)
                End If
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.Department <> objExistingCompany.Department) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.Department), vobjCompany, objExistingCompany.Department)
                End If
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.Division <> objExistingCompany.Division) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.Division), vobjCompany, objExistingCompany.Division)
                End If
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.Location <> objExistingCompany.Location) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.Location), vobjCompany, objExistingCompany.Location)
                End If
                ' The view-by flags and the calculation settings that follow are compared one by
                ' one in the same way. Toggling a single flag on UPDATE produces exactly one row,
                ' labelled with that flag's member name.
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.ViewByDepartment <> objExistingCompany.ViewByDepartment) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.ViewByDepartment), vobjCompany, objExistingCompany.ViewByDepartment)
                End If
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.ViewByDivision <> objExistingCompany.ViewByDivision) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.ViewByDivision), vobjCompany, objExistingCompany.ViewByDivision)
                End If
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.ViewByLocation <> objExistingCompany.ViewByLocation) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.ViewByLocation), vobjCompany, objExistingCompany.ViewByLocation)
                End If
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.NICMethod <> objExistingCompany.NICMethod) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.NICMethod), vobjCompany, objExistingCompany.NICMethod)
                End If
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.CalculationType <> objExistingCompany.CalculationType) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.CalculationType), vobjCompany, objExistingCompany.CalculationType)
                End If
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.SERelief <> objExistingCompany.SERelief) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.SERelief), vobjCompany, objExistingCompany.SERelief)
                End If
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.ForenamesOnPayslip <> objExistingCompany.ForenamesOnPayslip) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.ForenamesOnPayslip), vobjCompany, objExistingCompany.ForenamesOnPayslip)
                End If
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.DisplayForenames <> objExistingCompany.DisplayForenames) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.DisplayForenames), vobjCompany, objExistingCompany.DisplayForenames)
                End If
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.EOYPermit <> objExistingCompany.EOYPermit) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.EOYPermit), vobjCompany, objExistingCompany.EOYPermit)
                End If
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.Rounding <> objExistingCompany.Rounding) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.Rounding), vobjCompany, objExistingCompany.Rounding)
                End If
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.StaffNoLength <> objExistingCompany.StaffNoLength) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.StaffNoLength), vobjCompany, objExistingCompany.StaffNoLength)
                End If
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.PayPeriodsAccepted <> objExistingCompany.PayPeriodsAccepted) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.PayPeriodsAccepted), vobjCompany, objExistingCompany.PayPeriodsAccepted)
                End If
                ' The Closed and Locked states are audited like any other field. Locking a company
                ' on UPDATE writes a row for Locked, and also rows for LockedDate and LockedBy
                ' further down if those values changed in the same save.
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.Closed <> objExistingCompany.Closed) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.Closed), vobjCompany, objExistingCompany.Closed)
                End If
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.Locked <> objExistingCompany.Locked) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.Locked), vobjCompany, objExistingCompany.Locked)
                End If
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.TaxCodesUplifted <> objExistingCompany.TaxCodesUplifted) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.TaxCodesUplifted), vobjCompany, objExistingCompany.TaxCodesUplifted)
                End If
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.PrintSecurityPayslipBoxes <> objExistingCompany.PrintSecurityPayslipBoxes) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.PrintSecurityPayslipBoxes), vobjCompany, objExistingCompany.PrintSecurityPayslipBoxes)
                End If
                ' Each sort and display option is tracked independently. Switching the sort from
                ' staff number to staff name changes two members, and so writes two rows when both
                ' values differ from the stored ones.
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.SortByStaffNumber <> objExistingCompany.SortByStaffNumber) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.SortByStaffNumber), vobjCompany, objExistingCompany.SortByStaffNumber)
                End If
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.SortByStaffName <> objExistingCompany.SortByStaffName) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.SortByStaffName), vobjCompany, objExistingCompany.SortByStaffName)
                End If
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.SortByCurrentTaxPeriod <> objExistingCompany.SortByCurrentTaxPeriod) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.SortByCurrentTaxPeriod), vobjCompany, objExistingCompany.SortByCurrentTaxPeriod)
                End If
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.IncludeLeavers <> objExistingCompany.IncludeLeavers) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.IncludeLeavers), vobjCompany, objExistingCompany.IncludeLeavers)
                End If
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.AlwaysExpandDisplayTree <> objExistingCompany.AlwaysExpandDisplayTree) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.AlwaysExpandDisplayTree), vobjCompany, objExistingCompany.AlwaysExpandDisplayTree)
                End If
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.MigrationToNextTaxYear <> objExistingCompany.MigrationToNextTaxYear) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.MigrationToNextTaxYear), vobjCompany, objExistingCompany.MigrationToNextTaxYear)
                End If
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.SinglePayslipPerPage <> objExistingCompany.SinglePayslipPerPage) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.SinglePayslipPerPage), vobjCompany, objExistingCompany.SinglePayslipPerPage)
                End If
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.ShowBACSHeader <> objExistingCompany.ShowBACSHeader) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.ShowBACSHeader), vobjCompany, objExistingCompany.ShowBACSHeader)
                End If
                ' LockedDate and LockedBy are audited separately from Locked. Clearing a lock can
                ' therefore produce up to three rows, depending on which of the three values
                ' actually changed.
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.LockedDate <> objExistingCompany.LockedDate) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.LockedDate), vobjCompany, objExistingCompany.LockedDate)
                End If
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.LockedBy <> objExistingCompany.LockedBy) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.LockedBy), vobjCompany, objExistingCompany.LockedBy)
                End If
                ' CreationDate and ModificationDate are included in the comparison. A save that
                ' carries a different modification date from the stored one adds a row for it,
                ' even when no other field changed.
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.CreationDate <> objExistingCompany.CreationDate) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.CreationDate), vobjCompany, objExistingCompany.CreationDate)
                End If
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.ModificationDate <> objExistingCompany.ModificationDate) Then
                    blnResult = InsertCompanyDetails(NameOf(vobjCompany.ModificationDate), vobjCompany, objExistingCompany.ModificationDate)
                End If
                ' The remaining fields bypass InsertCompanyDetails and call InsertAuditRecord
                ' directly. The stored value is passed fourth and the incoming value fifth, with
                ' False as the last argument, as opposed to the True used by the summary rows. On
                ' INSERT, the fourth argument is the default value of a new clsCompany.
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.EmploymentAllowance <> objExistingCompany.EmploymentAllowance) Then
                    blnResult = InsertAuditRecord(vobjCompany.PKCompany, _
                                                  -1, _
                                                  "*** - Employment Allowance: " & vobjCompany.CompanyName & " ***", _
                                                  objExistingCompany.EmploymentAllowance, _
                                                  vobjCompany.EmploymentAllowance, _
                                                  gobjGlobalData.CurrentUser.UserName, _
                                                  False)
                End If
                ' The brought-forward amount is compared on its own, separately from the allowance
                ' above it. Changing only the amount on UPDATE writes this row and not the
                ' Employment Allowance one.
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.BFEmpAllowance <> objExistingCompany.BFEmpAllowance) Then
                    blnResult = InsertAuditRecord(vobjCompany.PKCompany, _
                                                  -1, _
                                                  "*** - BF Employment Allowance Amount: " & vobjCompany.CompanyName & " ***", _
                                                  objExistingCompany.BFEmpAllowance, _
                                                  vobjCompany.BFEmpAllowance, _
                                                  gobjGlobalData.CurrentUser.UserName, _
                                                  False)
                End If
                ' The brought-forward period is paired with the amount above but compared
                ' independently. An UPDATE that changes both values writes two rows, each carrying
                ' its own old and new value.
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.EABroughtForwardPeriod <> objExistingCompany.EABroughtForwardPeriod) Then
                    blnResult = InsertAuditRecord(vobjCompany.PKCompany, _
                                                  -1, _
                                                  "*** - Employment Allowance BF Period: " & vobjCompany.CompanyName & " ***", _
                                                  objExistingCompany.EABroughtForwardPeriod, _
                                                  vobjCompany.EABroughtForwardPeriod, _
                                                  gobjGlobalData.CurrentUser.UserName, _
                                                  False)
                End If
                ' This is the last tracked field. A new company field that should be audited must
                ' be added as another comparison before End Select, or it is silently left out of
                ' both INSERT and UPDATE auditing.
                If strAuditAction = "INSERT" Or (strAuditAction = "UPDATE" And vobjCompany.AllowTalmevikToAssessWorkers <> objExistingCompany.AllowTalmevikToAssessWorkers) Then
                    blnResult = InsertAuditRecord(vobjCompany.PKCompany, _
                                                  -1, _
                                                  "*** - Allow TALMEVIK to Assess Workers Changed: " & vobjCompany.CompanyName & " ***", _
                                                  objExistingCompany.AllowTalmevikToAssessWorkers, _
                                                  vobjCompany.AllowTalmevikToAssessWorkers, _
                                                  gobjGlobalData.CurrentUser.UserName, _
                                                  False)

                End If
        End Select

        ' This line is reached only when no runtime error occurred. It returns True no matter what
        ' the individual audit calls returned.
        WriteAuditCompany = True

        ' Leaving here keeps a successful run from falling through into the error handler below
        ' and raising Err with no error pending.
        Exit Function

' Error handler for every load and audit write above. The function never returns False on failure:
' it always raises the error again to its caller.
ErrLabel:
        With Err
            ' UCase makes the check case-insensitive, so "Norsavel" and "NORSAVEL" are both
            ' replaced. Any other source set by deeper code is kept as it is, so the caller can
            ' still see where the error began.
            If UCase(.Source) = "NORSAVEL" Then
                .Source = "modMain.WriteAuditCompany"
            End If

            ' Raises the error again with its original number and description, and with the
            ' possibly replaced source. The caller's own error handling decides what happens to
            ' the audit rows that were already written.
            .Raise(.Number, .Source, .Description)
        End With

    End Function

#End Region

End Module
