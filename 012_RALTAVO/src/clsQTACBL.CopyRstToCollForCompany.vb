' Turns an ADO recordset of company rows into a clsCompanys collection, one clsCompany per row.
' Each property is filled from the column of the same name, and an IsDBNull test picks either a
' fixed default or the converted field value. Control runs from the first row to EOF; on each row
' the object comes from the collection's Add and is then filled column by column in a fixed order,
' so a failure part-way leaves that company half-filled. The collection is built in a local and
' reaches the caller only through rcol once the loop ends, while the Boolean result reports
' whether any row was seen. One handler serves the whole body: a missing-column error resumes at
' the following statement, and any other error is raised again. Option Strict Off is what lets
' field values, which arrive as Object, be assigned straight to text, flag and double properties,
' with the conversion done at run time.
Option Strict Off
Option Explicit On

Imports ADODB


Partial Public Class clsQTACBL

    ''' <summary>
    ''' Copies every row of rst into a new clsCompanys and hands it back through rcol. Null columns
    ''' become -1 for integers, 0 for doubles, the empty string for text, False for flags and 1
    ''' January 1800 for dates. Returns True when at least one row was copied. A column missing from
    ''' the query is passed over, and any other failure is raised to the caller with this method
    ''' named as its source.
    ''' </summary>
    Private Function CopyRstToCollForCompany(ByRef rst As ADODB.Recordset, ByRef rcol As clsCompanys) As Boolean

        ' Every failure in the body jumps to ErrorHandler. ADO's missing-field error is resumed
        ' there and all other errors are raised again.
        On Error GoTo ErrorHandler

        ' A new collection on each call, so results of earlier calls are never mixed in.
        Dim colCompanys As New clsCompanys
        ' Stays False unless the row branch runs, so an empty recordset reports False.
        Dim bCreateNewObject As Boolean
        ' Declared once outside the loop and repointed at whatever Add returns on each pass, so
        ' every property assignment in the loop goes to the company for the current row. After the
        ' last row it still refers to that company until the cleanup lines clear it.
        Dim objCompany As New clsCompany

        ' Tested first so that MoveFirst is only issued when there is a row to move to.
        If rst.BOF = False Then
            ' Rewinds so that copying starts at the first row even when the caller left the cursor
            ' part-way through or at EOF. rst is passed ByRef and is moved here, and on return it
            ' sits at EOF. A caller that reads it again must move back to the start itself.
            rst.MoveFirst()

            ' One company per row, taken in the order the recordset delivers them, so the
            ' collection follows the query's own ordering.
            Do While Not rst.EOF

                ' Add returns the company that the blocks below fill in. No other call in this
                ' loop puts it into colCompanys.
                objCompany = colCompanys.Add("")


                ' Every column follows the same pattern, with IsDBNull tested first. Passing
                ' DBNull to CLng or CDate, or assigning it to a typed property, raises a cast
                ' error. Integer columns map null to -1, so a stored -1 and a null load the same.
                ' Columns are found by name, so their order in the query does not matter, but the
                ' names must match.
                If IsDBNull(rst.Fields("lngPKCompany").Value) Then
                    ' A row whose key column is null is still turned into a company, carrying -1
                    ' as its key. If two rows come back that way, both hold -1 and the key no
                    ' longer tells them apart.
                    objCompany.PKCompany = -1
                Else
                    ' CLng rounds halves to even: 2.5 gives 2 and 3.5 gives 4. A numeric string
                    ' such as "42" converts to 42. A non-numeric string, or a value beyond the
                    ' Long range, raises an error that goes on to the caller.
                    objCompany.PKCompany = CLng(rst.Fields("lngPKCompany").Value)
                End If
                ' Foreign keys follow the same -1 rule, so after loading, -1 means that no linked
                ' row was stored. Code that looks up the linked bank account with this value
                ' unchecked searches for key -1.
                If IsDBNull(rst.Fields("lngFKBankAccount").Value) Then
                    objCompany.FKBankAccount = -1
                Else
                    ' Should a provider hand back a Boolean for this column, CLng(True) gives -1
                    ' and CLng(False) gives 0, so True would load exactly as a null does.
                    objCompany.FKBankAccount = CLng(rst.Fields("lngFKBankAccount").Value)
                End If
                If IsDBNull(rst.Fields("lngFKLUPayFrequency").Value) Then
                    objCompany.FKLUPayFrequency = -1
                Else
                    ' Only the number is copied. Whether it matches an entry in the lookup it
                    ' names is not checked here, so a value with no matching entry loads without
                    ' any error.
                    objCompany.FKLUPayFrequency = CLng(rst.Fields("lngFKLUPayFrequency").Value)
                End If
                If IsDBNull(rst.Fields("lngFKLUBACSFileFormat").Value) Then
                    objCompany.FKLUBACSFileFormat = -1
                Else
                    ' The stored format code is copied unchanged. A stored 0 stays 0 and is
                    ' distinct from the -1 used for null.
                    objCompany.FKLUBACSFileFormat = CLng(rst.Fields("lngFKLUBACSFileFormat").Value)
                End If
                If IsDBNull(rst.Fields("lngFKContact").Value) Then
                    objCompany.FKContact = -1
                Else
                    ' CLng produces a 64-bit Long, so any whole value up to
                    ' 9,223,372,036,854,775,807 converts. If the property it is assigned to is
                    ' narrower, a value beyond that property's range still raises an overflow at
                    ' the assignment, and that error reaches the caller.
                    objCompany.FKContact = CLng(rst.Fields("lngFKContact").Value)
                End If
                If IsDBNull(rst.Fields("lngFKPayslipReport").Value) Then
                    objCompany.FKPayslipReport = -1
                Else
                    ' Like the other keys, the value is stored as the provider gives it after
                    ' rounding, so a decimal key such as 10.5 would load as 10.
                    objCompany.FKPayslipReport = CLng(rst.Fields("lngFKPayslipReport").Value)
                End If
                ' Text columns are assigned without an explicit conversion. With Option Strict
                ' Off, a non-text value is turned into its string form at run time. Null becomes
                ' the empty string, so an empty stored value and a null look the same afterwards.
                If IsDBNull(rst.Fields("strGLCode").Value) Then
                    objCompany.GLCode = ""
                Else
                    ' If the column is fixed-width, the provider returns it padded with trailing
                    ' spaces. The padding is kept here, so "AB  " and "AB" load as different
                    ' codes.
                    objCompany.GLCode = rst.Fields("strGLCode").Value
                End If
                ' The GL code lengths and positions below are read independently and never checked
                ' against each other. A length of 3 with a null position loads as 3 and -1.
                If IsDBNull(rst.Fields("lngGLCodeCompanyLength").Value) Then
                    ' A null length loads as -1, which is below any real length. A test for a
                    ' positive length therefore treats a missing segment the same way as one
                    ' stored as 0.
                    objCompany.GLCodeCompanyLength = -1
                Else
                    objCompany.GLCodeCompanyLength = CLng(rst.Fields("lngGLCodeCompanyLength").Value)
                End If
                If IsDBNull(rst.Fields("lngGLCodeDivisionLength").Value) Then
                    ' Lengths of 2, 3 and 4 stored for company, division and department load as 2,
                    ' 3 and 4. With the division column null they load as 2, -1 and 4, and adding
                    ' the three gives 5 instead of 9.
                    objCompany.GLCodeDivisionLength = -1
                Else
                    objCompany.GLCodeDivisionLength = CLng(rst.Fields("lngGLCodeDivisionLength").Value)
                End If
                If IsDBNull(rst.Fields("lngGLCodeDepartmentLength").Value) Then
                    objCompany.GLCodeDepartmentLength = -1
                Else
                    ' Each length is copied on its own. A segment stored with length 0 loads as 0,
                    ' while one whose column is null loads as -1, so the two cases stay apart.
                    objCompany.GLCodeDepartmentLength = CLng(rst.Fields("lngGLCodeDepartmentLength").Value)
                End If
                If IsDBNull(rst.Fields("lngGLCodeLocationLength").Value) Then
                    objCompany.GLCodeLocationLength = -1
                Else
                    objCompany.GLCodeLocationLength = CLng(rst.Fields("lngGLCodeLocationLength").Value)
                End If
                If IsDBNull(rst.Fields("lngGLCodeEventLength").Value) Then
                    objCompany.GLCodeEventLength = -1
                Else
                    objCompany.GLCodeEventLength = CLng(rst.Fields("lngGLCodeEventLength").Value)
                End If
                ' Positions use the same -1 for null as lengths. A null position and a null length
                ' added together give -2, not an offset.
                If IsDBNull(rst.Fields("lngGLCodeCompanyPosition").Value) Then
                    ' A null position loads as -1. Taken unchecked as a 1-based start for Mid, it
                    ' would raise an ArgumentException, since Mid needs a start of at least 1.
                    objCompany.GLCodeCompanyPosition = -1
                Else
                    ' A position stored as 1 and a company length stored as 3 load as 1 and 3.
                    ' Nothing here checks that 1 + 3 stays within the length of the loaded GLCode
                    ' text.
                    objCompany.GLCodeCompanyPosition = CLng(rst.Fields("lngGLCodeCompanyPosition").Value)
                End If
                If IsDBNull(rst.Fields("lngGLCodeDivisionPosition").Value) Then
                    objCompany.GLCodeDivisionPosition = -1
                Else
                    objCompany.GLCodeDivisionPosition = CLng(rst.Fields("lngGLCodeDivisionPosition").Value)
                End If
                If IsDBNull(rst.Fields("lngGLCodeDepartmentPosition").Value) Then
                    objCompany.GLCodeDepartmentPosition = -1
                Else
                    objCompany.GLCodeDepartmentPosition = CLng(rst.Fields("lngGLCodeDepartmentPosition").Value)
                End If
                If IsDBNull(rst.Fields("lngGLCodeLocationPosition").Value) Then
                    objCompany.GLCodeLocationPosition = -1
                Else
                    ' The positions are not checked for overlap, so two segments stored with the
                    ' same position both load with it.
                    objCompany.GLCodeLocationPosition = CLng(rst.Fields("lngGLCodeLocationPosition").Value)
                End If
                If IsDBNull(rst.Fields("lngGLCodeEventPosition").Value) Then
                    objCompany.GLCodeEventPosition = -1
                Else
                    objCompany.GLCodeEventPosition = CLng(rst.Fields("lngGLCodeEventPosition").Value)
                End If
                If IsDBNull(rst.Fields("strVPCompanyRef").Value) Then
                    objCompany.VPCompanyRef = ""
                Else
                    ' Copied as stored with no trimming or change of case, so a reference held in
                    ' lower case stays in lower case.
                    objCompany.VPCompanyRef = rst.Fields("strVPCompanyRef").Value
                End If
                If IsDBNull(rst.Fields("strCompanyName").Value) Then
                    objCompany.CompanyName = ""
                Else
                    ' A row with a null name still produces a company, loaded with "" as its name.
                    ' Rows are never filtered out on this or any other column here.
                    objCompany.CompanyName = rst.Fields("strCompanyName").Value
                End If
                If IsDBNull(rst.Fields("strAddress1").Value) Then
                    objCompany.Address1 = ""
                Else
                    objCompany.Address1 = rst.Fields("strAddress1").Value
                End If
                ' The four address lines are loaded independently. A null Address2 between a
                ' filled Address1 and Address3 leaves "" in the middle, and no line is moved up to
                ' close the gap.
                If IsDBNull(rst.Fields("strAddress2").Value) Then
                    objCompany.Address2 = ""
                Else
                    objCompany.Address2 = rst.Fields("strAddress2").Value
                End If
                If IsDBNull(rst.Fields("strAddress3").Value) Then
                    objCompany.Address3 = ""
                Else
                    objCompany.Address3 = rst.Fields("strAddress3").Value
                End If
                If IsDBNull(rst.Fields("strAddress4").Value) Then
                    objCompany.Address4 = ""
                Else
                    objCompany.Address4 = rst.Fields("strAddress4").Value
                End If
                If IsDBNull(rst.Fields("strPostcode").Value) Then
                    objCompany.Postcode = ""
                Else
                    ' The postcode is copied exactly, with no change to its spacing or case.
                    objCompany.Postcode = rst.Fields("strPostcode").Value
                End If
                If IsDBNull(rst.Fields("strCountry").Value) Then
                    objCompany.Country = ""
                Else
                    objCompany.Country = rst.Fields("strCountry").Value
                End If
                If IsDBNull(rst.Fields("strPhoneNumber").Value) Then
                    objCompany.PhoneNumber = ""
                Else
                    ' Copied as text, so any spaces, brackets or plus signs in the stored number
                    ' are kept.
                    objCompany.PhoneNumber = rst.Fields("strPhoneNumber").Value
                End If
                If IsDBNull(rst.Fields("strTaxRef").Value) Then
                    objCompany.TaxRef = ""
                Else
                    ' The tax reference is copied as text, so any separators or leading zeros it
                    ' was stored with are kept.
                    objCompany.TaxRef = rst.Fields("strTaxRef").Value
                End If
                If IsDBNull(rst.Fields("strAutoPayRef").Value) Then
                    objCompany.AutoPayRef = ""
                Else
                    objCompany.AutoPayRef = rst.Fields("strAutoPayRef").Value
                End If
                If IsDBNull(rst.Fields("strAutoPayAcNo").Value) Then
                    objCompany.AutoPayAcNo = ""
                Else
                    ' Kept as text, so a leading zero survives. Converting to a number instead
                    ' would turn "01234567" into 1234567.
                    objCompany.AutoPayAcNo = rst.Fields("strAutoPayAcNo").Value
                End If
                If IsDBNull(rst.Fields("strAutoPayCustomerNumber").Value) Then
                    objCompany.AutoPayCustomerNumber = ""
                Else
                    objCompany.AutoPayCustomerNumber = rst.Fields("strAutoPayCustomerNumber").Value
                End If
                ' Flag columns map null to False, so "not set" and "set to False" load alike. With
                ' Option Strict Off a numeric value is also accepted: 0 gives False and any other
                ' number gives True.
                If IsDBNull(rst.Fields("blnDepartment").Value) Then
                    objCompany.Department = False
                Else
                    ' Under Option Strict Off a text value such as "True" or "false" converts on
                    ' this assignment. Text that is neither a Boolean word nor a number raises
                    ' InvalidCastException, which reaches the caller.
                    objCompany.Department = rst.Fields("blnDepartment").Value
                End If
                If IsDBNull(rst.Fields("blnDivision").Value) Then
                    objCompany.Division = False
                Else
                    ' Division, Department and Location are three separate flags. Any combination
                    ' of them, including all three True or all three False, loads as stored.
                    objCompany.Division = rst.Fields("blnDivision").Value
                End If
                If IsDBNull(rst.Fields("blnLocation").Value) Then
                    objCompany.Location = False
                Else
                    objCompany.Location = rst.Fields("blnLocation").Value
                End If
                ' The three ViewBy values are integers, not flags, so null gives -1 here rather
                ' than False.
                If IsDBNull(rst.Fields("lngViewByDepartment").Value) Then
                    objCompany.ViewByDepartment = -1
                Else
                    objCompany.ViewByDepartment = CLng(rst.Fields("lngViewByDepartment").Value)
                End If
                If IsDBNull(rst.Fields("lngViewByDivision").Value) Then
                    objCompany.ViewByDivision = -1
                Else
                    objCompany.ViewByDivision = CLng(rst.Fields("lngViewByDivision").Value)
                End If
                If IsDBNull(rst.Fields("lngViewByLocation").Value) Then
                    objCompany.ViewByLocation = -1
                Else
                    objCompany.ViewByLocation = CLng(rst.Fields("lngViewByLocation").Value)
                End If
                If IsDBNull(rst.Fields("lngNICMethod").Value) Then
                    objCompany.NICMethod = -1
                Else
                    ' Copied as a number with no check against a set of known methods, so an
                    ' unknown code loads as it is and only null becomes -1.
                    objCompany.NICMethod = CLng(rst.Fields("lngNICMethod").Value)
                End If
                If IsDBNull(rst.Fields("lngCalculationType").Value) Then
                    objCompany.CalculationType = -1
                Else
                    ' The calculation type is read independently of NICMethod, and neither value
                    ' is checked against the other.
                    objCompany.CalculationType = CLng(rst.Fields("lngCalculationType").Value)
                End If
                If IsDBNull(rst.Fields("blnSERelief").Value) Then
                    objCompany.SERelief = False
                Else
                    objCompany.SERelief = rst.Fields("blnSERelief").Value
                End If
                ' ForenamesOnPayslip and DisplayForenames are separate columns. Both can load
                ' True, or both False, with no check between them.
                If IsDBNull(rst.Fields("blnForenamesOnPayslip").Value) Then
                    objCompany.ForenamesOnPayslip = False
                Else
                    objCompany.ForenamesOnPayslip = rst.Fields("blnForenamesOnPayslip").Value
                End If
                If IsDBNull(rst.Fields("blnDisplayForenames").Value) Then
                    objCompany.DisplayForenames = False
                Else
                    objCompany.DisplayForenames = rst.Fields("blnDisplayForenames").Value
                End If
                If IsDBNull(rst.Fields("blnShowPayMethod").Value) Then
                    objCompany.ShowPayMethod = False
                Else
                    objCompany.ShowPayMethod = rst.Fields("blnShowPayMethod").Value
                End If
                If IsDBNull(rst.Fields("blnPrintZeroNetPay").Value) Then
                    objCompany.PrintZeroNetPay = False
                Else
                    objCompany.PrintZeroNetPay = rst.Fields("blnPrintZeroNetPay").Value
                End If
                If IsDBNull(rst.Fields("strEOYPermit").Value) Then
                    objCompany.EOYPermit = ""
                Else
                    ' Copied as text, with no check that it has any particular length or form.
                    objCompany.EOYPermit = rst.Fields("strEOYPermit").Value
                End If
                ' Double columns map null to 0, not -1 as the integer columns do. A missing value
                ' therefore cannot be told apart from a real zero. A decimal value from the
                ' provider becomes the nearest Double, so 0.1 is held only approximately.
                If IsDBNull(rst.Fields("dblRounding").Value) Then
                    objCompany.Rounding = 0
                Else
                    ' Assigned without CDbl, so the run-time conversion under Option Strict Off
                    ' does the work. An integer or decimal column converts to Double, and text
                    ' that is not a number raises InvalidCastException.
                    objCompany.Rounding = rst.Fields("dblRounding").Value
                End If
                ' Null gives -1, which no real length can equal, so a check for a length of 0 does
                ' not catch a missing value.
                If IsDBNull(rst.Fields("lngStaffNoLength").Value) Then
                    objCompany.StaffNoLength = -1
                Else
                    ' A stored 6 loads as 6. From a decimal column, 6.5 would load as 6 and 7.5 as
                    ' 8, because CLng rounds halves to the even neighbour.
                    objCompany.StaffNoLength = CLng(rst.Fields("lngStaffNoLength").Value)
                End If
                If IsDBNull(rst.Fields("blnPayPeriodsAccepted").Value) Then
                    objCompany.PayPeriodsAccepted = False
                Else
                    objCompany.PayPeriodsAccepted = rst.Fields("blnPayPeriodsAccepted").Value
                End If
                ' Closed companies are loaded like any other. No row is skipped on this flag, so
                ' the collection holds closed companies whenever the query returns them.
                If IsDBNull(rst.Fields("blnClosed").Value) Then
                    objCompany.Closed = False
                Else
                    objCompany.Closed = rst.Fields("blnClosed").Value
                End If
                ' Locked and LockedDate are read independently. A True flag with a null date loads
                ' with 1 January 1800.
                If IsDBNull(rst.Fields("blnLocked").Value) Then
                    objCompany.Locked = False
                Else
                    ' Locked is read on its own. LockedBy and LockedDate are filled from their own
                    ' columns further down, whatever this value is.
                    objCompany.Locked = rst.Fields("blnLocked").Value
                End If
                If IsDBNull(rst.Fields("blnTaxCodesUplifted").Value) Then
                    objCompany.TaxCodesUplifted = False
                Else
                    objCompany.TaxCodesUplifted = rst.Fields("blnTaxCodesUplifted").Value
                End If
                If IsDBNull(rst.Fields("blnPrintSecurityPayslipBoxes").Value) Then
                    objCompany.PrintSecurityPayslipBoxes = False
                Else
                    objCompany.PrintSecurityPayslipBoxes = rst.Fields("blnPrintSecurityPayslipBoxes").Value
                End If
                ' The three sort flags are read separately and none is cleared when another is
                ' set. All three can load as True together, or all as False.
                If IsDBNull(rst.Fields("blnSortByStaffNumber").Value) Then
                    objCompany.SortByStaffNumber = False
                Else
                    objCompany.SortByStaffNumber = rst.Fields("blnSortByStaffNumber").Value
                End If
                If IsDBNull(rst.Fields("blnSortByStaffName").Value) Then
                    objCompany.SortByStaffName = False
                Else
                    objCompany.SortByStaffName = rst.Fields("blnSortByStaffName").Value
                End If
                If IsDBNull(rst.Fields("blnSortByCurrentTaxPeriod").Value) Then
                    objCompany.SortByCurrentTaxPeriod = False
                Else
                    objCompany.SortByCurrentTaxPeriod = rst.Fields("blnSortByCurrentTaxPeriod").Value
                End If
                If IsDBNull(rst.Fields("blnIncludeLeavers").Value) Then
                    objCompany.IncludeLeavers = False
                Else
                    objCompany.IncludeLeavers = rst.Fields("blnIncludeLeavers").Value
                End If
                If IsDBNull(rst.Fields("blnAlwaysExpandDisplayTree").Value) Then
                    objCompany.AlwaysExpandDisplayTree = False
                Else
                    objCompany.AlwaysExpandDisplayTree = rst.Fields("blnAlwaysExpandDisplayTree").Value
                End If
                ' Integer, not a flag, so null gives -1.
                If IsDBNull(rst.Fields("lngMigrationToNextTaxYear").Value) Then
                    objCompany.MigrationToNextTaxYear = -1
                Else
                    objCompany.MigrationToNextTaxYear = CLng(rst.Fields("lngMigrationToNextTaxYear").Value)
                End If
                If IsDBNull(rst.Fields("blnSinglePayslipPerPage").Value) Then
                    objCompany.SinglePayslipPerPage = False
                Else
                    objCompany.SinglePayslipPerPage = rst.Fields("blnSinglePayslipPerPage").Value
                End If
                If IsDBNull(rst.Fields("blnShowBACSHeader").Value) Then
                    objCompany.ShowBACSHeader = False
                Else
                    objCompany.ShowBACSHeader = rst.Fields("blnShowBACSHeader").Value
                End If
                If IsDBNull(rst.Fields("lngSchemeType").Value) Then
                    objCompany.SchemeType = -1
                Else
                    ' The scheme type is copied as a number with no range check. Only null is
                    ' replaced, by -1.
                    objCompany.SchemeType = CLng(rst.Fields("lngSchemeType").Value)
                End If
                If IsDBNull(rst.Fields("strECON").Value) Then
                    objCompany.ECON = ""
                Else
                    ' ECON and ECONSuffix are copied separately and not joined here. A suffix can
                    ' load with an empty ECON, and the other way round.
                    objCompany.ECON = rst.Fields("strECON").Value
                End If
                If IsDBNull(rst.Fields("strECONSuffix").Value) Then
                    objCompany.ECONSuffix = ""
                Else
                    objCompany.ECONSuffix = rst.Fields("strECONSuffix").Value
                End If
                ' Null gives -1, the same as the other integers. It is not cross-checked with ECON
                ' or SchemeType.
                If IsDBNull(rst.Fields("lngECONSchemeType").Value) Then
                    objCompany.ECONSchemeType = -1
                Else
                    objCompany.ECONSchemeType = CLng(rst.Fields("lngECONSchemeType").Value)
                End If
                ' Null dates become #1/1/1800#. A VB date literal is always read as month/day/year
                ' in every locale. A null date therefore compares earlier than every real date
                ' from 1800 on. CDate converts a date value directly, but text from the provider
                ' is parsed with the current culture.
                If IsDBNull(rst.Fields("dtmLockedDate").Value) Then
                    objCompany.LockedDate = #1/1/1800#
                Else
                    ' A value that arrives as a date keeps its time of day, since CDate does not
                    ' strip it. Two lock dates on the same day compare as different when their
                    ' times differ.
                    objCompany.LockedDate = CDate(rst.Fields("dtmLockedDate").Value)
                End If
                If IsDBNull(rst.Fields("strLockedBy").Value) Then
                    objCompany.LockedBy = ""
                Else
                    ' LockedBy is read independently of Locked. A name can load while Locked is
                    ' False, and Locked can be True with LockedBy empty.
                    objCompany.LockedBy = rst.Fields("strLockedBy").Value
                End If
                ' A null creation date loads as 1800.
                If IsDBNull(rst.Fields("dtmCreationDate").Value) Then
                    objCompany.CreationDate = #1/1/1800#
                Else
                    ' Subtracting a null creation date, loaded as 1 January 1800, from 1 January
                    ' 2000 gives 73,048 days. An age worked out from it comes out at two centuries
                    ' instead of failing.
                    objCompany.CreationDate = CDate(rst.Fields("dtmCreationDate").Value)
                End If
                ' A null modification date loads as 1800, which is earlier than any real creation
                ' date, so the two can appear out of order.
                If IsDBNull(rst.Fields("dtmModificationDate").Value) Then
                    objCompany.ModificationDate = #1/1/1800#
                Else
                    ' CDate on a value held as text uses the current culture. A stored
                    ' "03/04/2020" reads as 3 April in a day-first culture and as 4 March in a
                    ' month-first one.
                    objCompany.ModificationDate = CDate(rst.Fields("dtmModificationDate").Value)
                End If
                If IsDBNull(rst.Fields("strBACSDefaultPath").Value) Then
                    objCompany.BACSDefaultPath = ""
                Else
                    ' The path is copied as text. Whether that folder exists is not checked here.
                    objCompany.BACSDefaultPath = rst.Fields("strBACSDefaultPath").Value
                End If
                ' The display flags from here on are each read on their own and only map null to
                ' False. None of them depends on another.
                If IsDBNull(rst.Fields("blnShowHolidayPay").Value) Then
                    objCompany.ShowHolidayPay = False
                Else
                    objCompany.ShowHolidayPay = rst.Fields("blnShowHolidayPay").Value
                End If
                If IsDBNull(rst.Fields("blnShowEmployersPension").Value) Then
                    objCompany.ShowEmployersPension = False
                Else
                    objCompany.ShowEmployersPension = rst.Fields("blnShowEmployersPension").Value
                End If
                If IsDBNull(rst.Fields("blnPrintSalutation").Value) Then
                    objCompany.PrintSalutation = False
                Else
                    objCompany.PrintSalutation = rst.Fields("blnPrintSalutation").Value
                End If
                If IsDBNull(rst.Fields("blnSuppressTitles").Value) Then
                    objCompany.SuppressTitles = False
                Else
                    objCompany.SuppressTitles = rst.Fields("blnSuppressTitles").Value
                End If
                If IsDBNull(rst.Fields("blnShowAddressOnPayrollLabels").Value) Then
                    objCompany.ShowAddressOnPayrollLabels = False
                Else
                    objCompany.ShowAddressOnPayrollLabels = rst.Fields("blnShowAddressOnPayrollLabels").Value
                End If
                If IsDBNull(rst.Fields("blnPayifNoHours").Value) Then
                    objCompany.PayifNoHours = False
                Else
                    objCompany.PayifNoHours = rst.Fields("blnPayifNoHours").Value
                End If
                ' Null gives 0, not -1, because this is a double column.
                If IsDBNull(rst.Fields("dblHolidayGPPer").Value) Then
                    objCompany.HolidayGPPer = 0
                Else
                    ' A percentage stored as 12.5 loads as exactly 12.5, because halves are
                    ' representable in binary. A value such as 12.1 is held only as the nearest
                    ' Double.
                    objCompany.HolidayGPPer = rst.Fields("dblHolidayGPPer").Value
                End If
                ' Null gives 0, so a missing limit and a limit of 0 load the same.
                If IsDBNull(rst.Fields("dblGrossPayLimit").Value) Then
                    objCompany.GrossPayLimit = 0
                Else
                    objCompany.GrossPayLimit = rst.Fields("dblGrossPayLimit").Value
                End If
                If IsDBNull(rst.Fields("lngTreeViewDisplayOrder").Value) Then
                    objCompany.TreeViewDisplayOrder = -1
                Else
                    ' Null gives -1, which sorts ahead of 0 and every positive value. Ordering by
                    ' this value therefore puts companies with a null order first.
                    objCompany.TreeViewDisplayOrder = CLng(rst.Fields("lngTreeViewDisplayOrder").Value)
                End If
                If IsDBNull(rst.Fields("blnShowHolidayCredits").Value) Then
                    objCompany.ShowHolidayCredits = False
                Else
                    objCompany.ShowHolidayCredits = rst.Fields("blnShowHolidayCredits").Value
                End If
                If IsDBNull(rst.Fields("strRemittersNarrative").Value) Then
                    objCompany.RemittersNarrative = ""
                Else
                    ' Both narratives are copied as stored, without trimming and without any limit
                    ' on length.
                    objCompany.RemittersNarrative = rst.Fields("strRemittersNarrative").Value
                End If
                If IsDBNull(rst.Fields("strBeneficiaryNarrative").Value) Then
                    objCompany.BeneficiaryNarrative = ""
                Else
                    objCompany.BeneficiaryNarrative = rst.Fields("strBeneficiaryNarrative").Value
                End If
                If IsDBNull(rst.Fields("blnPageThrowSections").Value) Then
                    objCompany.PageThrowSections = False
                Else
                    objCompany.PageThrowSections = rst.Fields("blnPageThrowSections").Value
                End If
                If IsDBNull(rst.Fields("blnSupressSupercededP11").Value) Then
                    objCompany.SupressSupercededP11 = False
                Else
                    objCompany.SupressSupercededP11 = rst.Fields("blnSupressSupercededP11").Value
                End If
                If IsDBNull(rst.Fields("blnParallelRun").Value) Then
                    objCompany.ParallelRun = False
                Else
                    objCompany.ParallelRun = rst.Fields("blnParallelRun").Value
                End If
                If IsDBNull(rst.Fields("blnBacsReportIncOpenedEmp").Value) Then
                    objCompany.BacsReportIncOpenedEmp = False
                Else
                    objCompany.BacsReportIncOpenedEmp = rst.Fields("blnBacsReportIncOpenedEmp").Value
                End If
                ' 1800 when null, like every other date in this method.
                If IsDBNull(rst.Fields("dtmGoLiveDate").Value) Then
                    objCompany.GoLiveDate = #1/1/1800#
                Else
                    ' Text in the current culture's date format converts. A number, such as a
                    ' serial day count, is not read as a date by CDate; it raises
                    ' InvalidCastException instead, and that error goes to the caller.
                    objCompany.GoLiveDate = CDate(rst.Fields("dtmGoLiveDate").Value)
                End If
                If IsDBNull(rst.Fields("lngFKTaxDistrict").Value) Then
                    objCompany.FKTaxDistrict = -1
                Else
                    objCompany.FKTaxDistrict = CLng(rst.Fields("lngFKTaxDistrict").Value)
                End If
                If IsDBNull(rst.Fields("strCompanyGLCode").Value) Then
                    objCompany.CompanyGLCode = ""
                Else
                    ' CompanyGLCode and GLCode come from separate columns and are not compared.
                    ' Either can be empty while the other is filled.
                    objCompany.CompanyGLCode = rst.Fields("strCompanyGLCode").Value
                End If
                If IsDBNull(rst.Fields("blnDisableHolCreditWarning").Value) Then
                    objCompany.DisableHolCreditWarning = False
                Else
                    objCompany.DisableHolCreditWarning = rst.Fields("blnDisableHolCreditWarning").Value
                End If
                If IsDBNull(rst.Fields("blnCalcAuditNINetRebate").Value) Then
                    objCompany.CalcAuditNINetRebate = False
                Else
                    objCompany.CalcAuditNINetRebate = rst.Fields("blnCalcAuditNINetRebate").Value
                End If
                If IsDBNull(rst.Fields("blnSuppressTitleShading").Value) Then
                    objCompany.SuppressTitleShading = False
                Else
                    objCompany.SuppressTitleShading = rst.Fields("blnSuppressTitleShading").Value
                End If
                If IsDBNull(rst.Fields("blnHolCreditsIncStatPayments").Value) Then
                    objCompany.HolCreditsIncStatPayments = False
                Else
                    objCompany.HolCreditsIncStatPayments = rst.Fields("blnHolCreditsIncStatPayments").Value
                End If
                If IsDBNull(rst.Fields("strSenderId").Value) Then
                    objCompany.SenderId = ""
                Else
                    objCompany.SenderId = rst.Fields("strSenderId").Value
                End If
                If IsDBNull(rst.Fields("strAuthenicationValue").Value) Then
                    objCompany.AuthenicationValue = ""
                Else
                    ' Copied character for character, like the other text columns. Nothing in this
                    ' method changes or checks it.
                    objCompany.AuthenicationValue = rst.Fields("strAuthenicationValue").Value
                End If
                If IsDBNull(rst.Fields("strP14UniqueID").Value) Then
                    objCompany.P14UniqueID = ""
                Else
                    objCompany.P14UniqueID = rst.Fields("strP14UniqueID").Value
                End If
                If IsDBNull(rst.Fields("blnEOYAccepted").Value) Then
                    objCompany.EOYAccepted = False
                Else
                    ' Read independently of EOYStatus and the other EOY text columns, so this flag
                    ' can be True while the status text is empty.
                    objCompany.EOYAccepted = rst.Fields("blnEOYAccepted").Value
                End If
                If IsDBNull(rst.Fields("strClientNumber").Value) Then
                    objCompany.ClientNumber = ""
                Else
                    objCompany.ClientNumber = rst.Fields("strClientNumber").Value
                End If
                ' -1 when null. The value is copied as stored and not checked for uniqueness
                ' across rows.
                If IsDBNull(rst.Fields("lngCompanyIndex").Value) Then
                    objCompany.CompanyIndex = -1
                Else
                    objCompany.CompanyIndex = CLng(rst.Fields("lngCompanyIndex").Value)
                End If
                If IsDBNull(rst.Fields("lngAverageHoursPeriod").Value) Then
                    objCompany.AverageHoursPeriod = -1
                Else
                    ' A stored 0 loads as 0 and a null as -1, so a zero-length period and a
                    ' missing one remain distinguishable after loading.
                    objCompany.AverageHoursPeriod = CLng(rst.Fields("lngAverageHoursPeriod").Value)
                End If
                If IsDBNull(rst.Fields("lngFontSize").Value) Then
                    objCompany.FontSize = -1
                Else
                    ' The -1 used for null is not a usable font size. Anything that builds a font
                    ' from this value has to test for -1 first.
                    objCompany.FontSize = CLng(rst.Fields("lngFontSize").Value)
                End If
                If IsDBNull(rst.Fields("blnShowEeCostIRRem").Value) Then
                    objCompany.ShowEeCostIRRem = False
                Else
                    objCompany.ShowEeCostIRRem = rst.Fields("blnShowEeCostIRRem").Value
                End If
                If IsDBNull(rst.Fields("blnEmployeePayAdvice").Value) Then
                    objCompany.EmployeePayAdvice = False
                Else
                    objCompany.EmployeePayAdvice = rst.Fields("blnEmployeePayAdvice").Value
                End If
                If IsDBNull(rst.Fields("lngFKSection").Value) Then
                    objCompany.FKSection = -1
                Else
                    objCompany.FKSection = CLng(rst.Fields("lngFKSection").Value)
                End If
                If IsDBNull(rst.Fields("strEmailAddress").Value) Then
                    objCompany.EmailAddress = ""
                Else
                    ' The address is copied as text. Nothing here checks its form, so any stored
                    ' string loads.
                    objCompany.EmailAddress = rst.Fields("strEmailAddress").Value
                End If
                If IsDBNull(rst.Fields("strAccountOfficeRef").Value) Then
                    objCompany.AccountOfficeRef = ""
                Else
                    ' AccountOfficeRef and AccountOffice are copied separately, so one can be
                    ' empty while the other is filled.
                    objCompany.AccountOfficeRef = rst.Fields("strAccountOfficeRef").Value
                End If
                If IsDBNull(rst.Fields("strAccountOffice").Value) Then
                    objCompany.AccountOffice = ""
                Else
                    objCompany.AccountOffice = rst.Fields("strAccountOffice").Value
                End If
                If IsDBNull(rst.Fields("strEmailPassword").Value) Then
                    objCompany.EmailPassword = ""
                Else
                    objCompany.EmailPassword = rst.Fields("strEmailPassword").Value
                End If
                ' A null cessation date loads as 1800, which lies in the past, not as an
                ' open-ended date.
                If IsDBNull(rst.Fields("dtmCessationDate").Value) Then
                    objCompany.CessationDate = #1/1/1800#
                Else
                    objCompany.CessationDate = CDate(rst.Fields("dtmCessationDate").Value)
                End If
                If IsDBNull(rst.Fields("blnFBI2Registered").Value) Then
                    objCompany.FBI2Registered = False
                Else
                    objCompany.FBI2Registered = rst.Fields("blnFBI2Registered").Value
                End If
                If IsDBNull(rst.Fields("blnCHAPSAdviceIndicator").Value) Then
                    objCompany.CHAPSAdviceIndicator = False
                Else
                    ' The indicator and the narrative below it are independent. The narrative
                    ' loads whether or not this flag is True.
                    objCompany.CHAPSAdviceIndicator = rst.Fields("blnCHAPSAdviceIndicator").Value
                End If
                If IsDBNull(rst.Fields("strCHAPSPaymentNarrative").Value) Then
                    objCompany.CHAPSPaymentNarrative = ""
                Else
                    objCompany.CHAPSPaymentNarrative = rst.Fields("strCHAPSPaymentNarrative").Value
                End If
                ' The EOY identifiers, statuses and errors below are all text. Null gives the
                ' empty string, and no status is checked against a fixed set here.
                If IsDBNull(rst.Fields("strEOYCorreleationID").Value) Then
                    objCompany.EOYCorreleationID = ""
                Else
                    objCompany.EOYCorreleationID = rst.Fields("strEOYCorreleationID").Value
                End If
                If IsDBNull(rst.Fields("strEOYStatus").Value) Then
                    objCompany.EOYStatus = ""
                Else
                    objCompany.EOYStatus = rst.Fields("strEOYStatus").Value
                End If
                If IsDBNull(rst.Fields("strEOYP35PartCorreleationID").Value) Then
                    objCompany.EOYP35PartCorreleationID = ""
                Else
                    objCompany.EOYP35PartCorreleationID = rst.Fields("strEOYP35PartCorreleationID").Value
                End If
                If IsDBNull(rst.Fields("strEOYP35PartStatus").Value) Then
                    objCompany.EOYP35PartStatus = ""
                Else
                    objCompany.EOYP35PartStatus = rst.Fields("strEOYP35PartStatus").Value
                End If
                If IsDBNull(rst.Fields("strEOYP14PartCorreleationID").Value) Then
                    objCompany.EOYP14PartCorreleationID = ""
                Else
                    objCompany.EOYP14PartCorreleationID = rst.Fields("strEOYP14PartCorreleationID").Value
                End If
                If IsDBNull(rst.Fields("strEOYP14PartStatus").Value) Then
                    objCompany.EOYP14PartStatus = ""
                Else
                    objCompany.EOYP14PartStatus = rst.Fields("strEOYP14PartStatus").Value
                End If
                If IsDBNull(rst.Fields("strEOYError").Value) Then
                    objCompany.EOYError = ""
                Else
                    objCompany.EOYError = rst.Fields("strEOYError").Value
                End If
                If IsDBNull(rst.Fields("strEOYP35PartError").Value) Then
                    objCompany.EOYP35PartError = ""
                Else
                    objCompany.EOYP35PartError = rst.Fields("strEOYP35PartError").Value
                End If
                If IsDBNull(rst.Fields("strEOYP14PartError").Value) Then
                    objCompany.EOYP14PartError = ""
                Else
                    objCompany.EOYP14PartError = rst.Fields("strEOYP14PartError").Value
                End If
                If IsDBNull(rst.Fields("blnYTDIRRem").Value) Then
                    objCompany.YTDIRRem = False
                Else
                    objCompany.YTDIRRem = rst.Fields("blnYTDIRRem").Value
                End If
                ' The five labels are read separately. A null label gives the empty string, so a
                ' blank label and an unset label look the same.
                If IsDBNull(rst.Fields("strUserDefinedLabel1").Value) Then
                    objCompany.UserDefinedLabel1 = ""
                Else
                    objCompany.UserDefinedLabel1 = rst.Fields("strUserDefinedLabel1").Value
                End If
                If IsDBNull(rst.Fields("strUserDefinedLabel2").Value) Then
                    objCompany.UserDefinedLabel2 = ""
                Else
                    objCompany.UserDefinedLabel2 = rst.Fields("strUserDefinedLabel2").Value
                End If
                If IsDBNull(rst.Fields("strUserDefinedLabel3").Value) Then
                    objCompany.UserDefinedLabel3 = ""
                Else
                    objCompany.UserDefinedLabel3 = rst.Fields("strUserDefinedLabel3").Value
                End If
                If IsDBNull(rst.Fields("strUserDefinedLabel4").Value) Then
                    objCompany.UserDefinedLabel4 = ""
                Else
                    objCompany.UserDefinedLabel4 = rst.Fields("strUserDefinedLabel4").Value
                End If
                If IsDBNull(rst.Fields("strUserDefinedLabel5").Value) Then
                    objCompany.UserDefinedLabel5 = ""
                Else
                    objCompany.UserDefinedLabel5 = rst.Fields("strUserDefinedLabel5").Value
                End If
                If IsDBNull(rst.Fields("lngFKCompanyExtension").Value) Then
                    objCompany.FKCompanyExtension = -1
                Else
                    ' Null gives -1, so a company without an extension row loads with -1 rather
                    ' than 0.
                    objCompany.FKCompanyExtension = CLng(rst.Fields("lngFKCompanyExtension").Value)
                End If
                If IsDBNull(rst.Fields("blnWindowedOHPZ1").Value) Then
                    objCompany.WindowedOHPZ1 = False
                Else
                    objCompany.WindowedOHPZ1 = rst.Fields("blnWindowedOHPZ1").Value
                End If
                If IsDBNull(rst.Fields("strLogoLocation").Value) Then
                    objCompany.LogoLocation = ""
                Else
                    ' Only the stored location text is copied. No file at that location is opened
                    ' or checked here.
                    objCompany.LogoLocation = rst.Fields("strLogoLocation").Value
                End If
                If IsDBNull(rst.Fields("strCoRegNo").Value) Then
                    objCompany.CoRegNo = ""
                Else
                    ' Kept as text, so a registration number stored as "01234567" keeps its
                    ' leading zero.
                    objCompany.CoRegNo = rst.Fields("strCoRegNo").Value
                End If
                If IsDBNull(rst.Fields("strVATNo").Value) Then
                    objCompany.VATNo = ""
                Else
                    ' Copied as stored, with any spaces inside the number kept.
                    objCompany.VATNo = rst.Fields("strVATNo").Value
                End If
                If IsDBNull(rst.Fields("strAccountNo").Value) Then
                    objCompany.AccountNo = ""
                Else
                    objCompany.AccountNo = rst.Fields("strAccountNo").Value
                End If
                If IsDBNull(rst.Fields("blnPrePrintedStationary").Value) Then
                    objCompany.PrePrintedStationary = False
                Else
                    objCompany.PrePrintedStationary = rst.Fields("blnPrePrintedStationary").Value
                End If
                If IsDBNull(rst.Fields("blnNonDisclosure").Value) Then
                    objCompany.NonDisclosure = False
                Else
                    objCompany.NonDisclosure = rst.Fields("blnNonDisclosure").Value
                End If
                ' Copied only; no number is advanced or reserved here. A null column gives -1.
                If IsDBNull(rst.Fields("lngNextInvoiceNo").Value) Then
                    objCompany.NextInvoiceNo = -1
                Else
                    objCompany.NextInvoiceNo = CLng(rst.Fields("lngNextInvoiceNo").Value)
                End If
                If IsDBNull(rst.Fields("strPaymentTerms").Value) Then
                    objCompany.PaymentTerms = ""
                Else
                    objCompany.PaymentTerms = rst.Fields("strPaymentTerms").Value
                End If
                If IsDBNull(rst.Fields("strInvoiceSchedule").Value) Then
                    objCompany.InvoiceSchedule = ""
                Else
                    ' Kept as text. No schedule is parsed or checked here.
                    objCompany.InvoiceSchedule = rst.Fields("strInvoiceSchedule").Value
                End If
                If IsDBNull(rst.Fields("strInvoiceTemplate").Value) Then
                    objCompany.InvoiceTemplate = ""
                Else
                    objCompany.InvoiceTemplate = rst.Fields("strInvoiceTemplate").Value
                End If
                If IsDBNull(rst.Fields("lngInvoiceLines").Value) Then
                    objCompany.InvoiceLines = -1
                Else
                    ' A null count loads as -1. A loop written as For i = 1 To InvoiceLines then
                    ' runs zero times, exactly as it would for a stored 0.
                    objCompany.InvoiceLines = CLng(rst.Fields("lngInvoiceLines").Value)
                End If
                ' The InvCell columns below are all kept as text. Null gives the empty string, and
                ' none of them is parsed here.
                If IsDBNull(rst.Fields("strInvCellEmployeeNo").Value) Then
                    objCompany.InvCellEmployeeNo = ""
                Else
                    objCompany.InvCellEmployeeNo = rst.Fields("strInvCellEmployeeNo").Value
                End If
                If IsDBNull(rst.Fields("strInvCellEmployeeName").Value) Then
                    objCompany.InvCellEmployeeName = ""
                Else
                    objCompany.InvCellEmployeeName = rst.Fields("strInvCellEmployeeName").Value
                End If
                If IsDBNull(rst.Fields("strInvCellPosition").Value) Then
                    objCompany.InvCellPosition = ""
                Else
                    objCompany.InvCellPosition = rst.Fields("strInvCellPosition").Value
                End If
                If IsDBNull(rst.Fields("strInvCellDescription").Value) Then
                    objCompany.InvCellDescription = ""
                Else
                    objCompany.InvCellDescription = rst.Fields("strInvCellDescription").Value
                End If
                If IsDBNull(rst.Fields("strInvCellRate").Value) Then
                    objCompany.InvCellRate = ""
                Else
                    objCompany.InvCellRate = rst.Fields("strInvCellRate").Value
                End If
                If IsDBNull(rst.Fields("strInvCellHours").Value) Then
                    objCompany.InvCellHours = ""
                Else
                    objCompany.InvCellHours = rst.Fields("strInvCellHours").Value
                End If
                If IsDBNull(rst.Fields("strInvCellValue").Value) Then
                    objCompany.InvCellValue = ""
                Else
                    objCompany.InvCellValue = rst.Fields("strInvCellValue").Value
                End If
                If IsDBNull(rst.Fields("strInvCellReference").Value) Then
                    objCompany.InvCellReference = ""
                Else
                    objCompany.InvCellReference = rst.Fields("strInvCellReference").Value
                End If
                If IsDBNull(rst.Fields("strInvCellCoRegNo").Value) Then
                    objCompany.InvCellCoRegNo = ""
                Else
                    objCompany.InvCellCoRegNo = rst.Fields("strInvCellCoRegNo").Value
                End If
                If IsDBNull(rst.Fields("strInvCellVATNo").Value) Then
                    objCompany.InvCellVATNo = ""
                Else
                    objCompany.InvCellVATNo = rst.Fields("strInvCellVATNo").Value
                End If
                If IsDBNull(rst.Fields("strInvCellInvoiceNo").Value) Then
                    objCompany.InvCellInvoiceNo = ""
                Else
                    objCompany.InvCellInvoiceNo = rst.Fields("strInvCellInvoiceNo").Value
                End If
                ' Read as text, not through CDate, so no date parsing or 1800 default applies.
                ' Null gives the empty string.
                If IsDBNull(rst.Fields("strInvCellInvoiceDate").Value) Then
                    objCompany.InvCellInvoiceDate = ""
                Else
                    objCompany.InvCellInvoiceDate = rst.Fields("strInvCellInvoiceDate").Value
                End If
                If IsDBNull(rst.Fields("strInvCellPONumber").Value) Then
                    objCompany.InvCellPONumber = ""
                Else
                    objCompany.InvCellPONumber = rst.Fields("strInvCellPONumber").Value
                End If
                If IsDBNull(rst.Fields("strInvCellAccountNo").Value) Then
                    objCompany.InvCellAccountNo = ""
                Else
                    objCompany.InvCellAccountNo = rst.Fields("strInvCellAccountNo").Value
                End If
                If IsDBNull(rst.Fields("strInvCellPaymentTerms").Value) Then
                    objCompany.InvCellPaymentTerms = ""
                Else
                    objCompany.InvCellPaymentTerms = rst.Fields("strInvCellPaymentTerms").Value
                End If
                If IsDBNull(rst.Fields("strInvCellLogo").Value) Then
                    objCompany.InvCellLogo = ""
                Else
                    objCompany.InvCellLogo = rst.Fields("strInvCellLogo").Value
                End If
                If IsDBNull(rst.Fields("strInvCellTotalNet").Value) Then
                    objCompany.InvCellTotalNet = ""
                Else
                    objCompany.InvCellTotalNet = rst.Fields("strInvCellTotalNet").Value
                End If
                If IsDBNull(rst.Fields("strInvCellTotalVAT").Value) Then
                    objCompany.InvCellTotalVAT = ""
                Else
                    objCompany.InvCellTotalVAT = rst.Fields("strInvCellTotalVAT").Value
                End If
                If IsDBNull(rst.Fields("strInvCellInvoiceTotal").Value) Then
                    objCompany.InvCellInvoiceTotal = ""
                Else
                    objCompany.InvCellInvoiceTotal = rst.Fields("strInvCellInvoiceTotal").Value
                End If
                ' An integer, so null gives -1, unlike the text InvCell columns around it.
                If IsDBNull(rst.Fields("lngInvoiceDetailStartRow").Value) Then
                    objCompany.InvoiceDetailStartRow = -1
                Else
                    objCompany.InvoiceDetailStartRow = CLng(rst.Fields("lngInvoiceDetailStartRow").Value)
                End If
                If IsDBNull(rst.Fields("strInvCellInvoiceHeading").Value) Then
                    objCompany.InvCellInvoiceHeading = ""
                Else
                    objCompany.InvCellInvoiceHeading = rst.Fields("strInvCellInvoiceHeading").Value
                End If
                If IsDBNull(rst.Fields("strInvoiceFolder").Value) Then
                    objCompany.InvoiceFolder = ""
                Else
                    ' Copied as text. The folder is neither created nor checked here.
                    objCompany.InvoiceFolder = rst.Fields("strInvoiceFolder").Value
                End If
                If IsDBNull(rst.Fields("strInvCellCustomerAddress").Value) Then
                    objCompany.InvCellCustomerAddress = ""
                Else
                    objCompany.InvCellCustomerAddress = rst.Fields("strInvCellCustomerAddress").Value
                End If
                If IsDBNull(rst.Fields("blnSuppressTreeView").Value) Then
                    objCompany.SuppressTreeView = False
                Else
                    ' SuppressTreeView and AlwaysExpandDisplayTree are separate flags and can both
                    ' load as True. Nothing here resolves the pair.
                    objCompany.SuppressTreeView = rst.Fields("blnSuppressTreeView").Value
                End If
                If IsDBNull(rst.Fields("strSubmissionSerialNo").Value) Then
                    objCompany.SubmissionSerialNo = ""
                Else
                    ' Kept as text, so a serial number with leading zeros, such as "0007", stays
                    ' "0007" rather than becoming 7.
                    objCompany.SubmissionSerialNo = rst.Fields("strSubmissionSerialNo").Value
                End If
                If IsDBNull(rst.Fields("lngCompanyBacsNo").Value) Then
                    objCompany.CompanyBacsNo = -1
                Else
                    objCompany.CompanyBacsNo = CLng(rst.Fields("lngCompanyBacsNo").Value)
                End If
                If IsDBNull(rst.Fields("blnShowERNI").Value) Then
                    objCompany.ShowERNI = False
                Else
                    objCompany.ShowERNI = rst.Fields("blnShowERNI").Value
                End If
                If IsDBNull(rst.Fields("blnAllowHolAccRelease").Value) Then
                    objCompany.AllowHolAccRelease = False
                Else
                    objCompany.AllowHolAccRelease = rst.Fields("blnAllowHolAccRelease").Value
                End If
                If IsDBNull(rst.Fields("strTemplateRef").Value) Then
                    objCompany.TemplateRef = ""
                Else
                    objCompany.TemplateRef = rst.Fields("strTemplateRef").Value
                End If
                If IsDBNull(rst.Fields("lngGALRALIACompanyDatabaseID").Value) Then
                    objCompany.GALRALIACompanyDatabaseID = -1
                Else
                    objCompany.GALRALIACompanyDatabaseID = CLng(rst.Fields("lngGALRALIACompanyDatabaseID").Value)
                End If
                If IsDBNull(rst.Fields("lngBasicPayAdjustment").Value) Then
                    objCompany.BasicPayAdjustment = -1
                Else
                    ' A negative fractional value also rounds to even: -1.5 gives -2 and -0.5
                    ' gives 0.
                    objCompany.BasicPayAdjustment = CLng(rst.Fields("lngBasicPayAdjustment").Value)
                End If
                If IsDBNull(rst.Fields("blnThreePartP45Stat").Value) Then
                    objCompany.ThreePartP45Stat = False
                Else
                    objCompany.ThreePartP45Stat = rst.Fields("blnThreePartP45Stat").Value
                End If
                If IsDBNull(rst.Fields("lngBacsPaymentType").Value) Then
                    objCompany.BacsPaymentType = -1
                Else
                    objCompany.BacsPaymentType = CLng(rst.Fields("lngBacsPaymentType").Value)
                End If
                If IsDBNull(rst.Fields("blnExcludeOnHold").Value) Then
                    objCompany.ExcludeOnHold = False
                Else
                    objCompany.ExcludeOnHold = rst.Fields("blnExcludeOnHold").Value
                End If
                If IsDBNull(rst.Fields("blnShowErsNIEarnOnCalcAudit").Value) Then
                    objCompany.ShowErsNIEarnOnCalcAudit = False
                Else
                    objCompany.ShowErsNIEarnOnCalcAudit = rst.Fields("blnShowErsNIEarnOnCalcAudit").Value
                End If
                If IsDBNull(rst.Fields("blnPrintBoxesOnMasterMailer").Value) Then
                    objCompany.PrintBoxesOnMasterMailer = False
                Else
                    objCompany.PrintBoxesOnMasterMailer = rst.Fields("blnPrintBoxesOnMasterMailer").Value
                End If
                If IsDBNull(rst.Fields("blnBankOfAmericaFormat").Value) Then
                    objCompany.BankOfAmericaFormat = False
                Else
                    objCompany.BankOfAmericaFormat = rst.Fields("blnBankOfAmericaFormat").Value
                End If
                If IsDBNull(rst.Fields("strCMECReference").Value) Then
                    objCompany.CMECReference = ""
                Else
                    objCompany.CMECReference = rst.Fields("strCMECReference").Value
                End If
                ' The format flags in this stretch are read independently, so more than one of
                ' them can load as True.
                If IsDBNull(rst.Fields("blnDEOFormat").Value) Then
                    objCompany.DEOFormat = False
                Else
                    objCompany.DEOFormat = rst.Fields("blnDEOFormat").Value
                End If
                If IsDBNull(rst.Fields("blnEncryptemail").Value) Then
                    objCompany.Encryptemail = False
                Else
                    objCompany.Encryptemail = rst.Fields("blnEncryptemail").Value
                End If
                If IsDBNull(rst.Fields("blnSuppressAddressOPHZ").Value) Then
                    objCompany.SuppressAddressOPHZ = False
                Else
                    objCompany.SuppressAddressOPHZ = rst.Fields("blnSuppressAddressOPHZ").Value
                End If
                If IsDBNull(rst.Fields("strAPACSBACSNumber").Value) Then
                    objCompany.APACSBACSNumber = ""
                Else
                    ' Held as text, so its digits keep any leading zeros.
                    objCompany.APACSBACSNumber = rst.Fields("strAPACSBACSNumber").Value
                End If
                If IsDBNull(rst.Fields("strAutoReportsFolder").Value) Then
                    objCompany.AutoReportsFolder = ""
                Else
                    objCompany.AutoReportsFolder = rst.Fields("strAutoReportsFolder").Value
                End If
                If IsDBNull(rst.Fields("blnEmailPayslipToEmp").Value) Then
                    objCompany.EmailPayslipToEmp = False
                Else
                    objCompany.EmailPayslipToEmp = rst.Fields("blnEmailPayslipToEmp").Value
                End If
                ' Kept as text, not converted to a number.
                If IsDBNull(rst.Fields("strPayFreqMigrated").Value) Then
                    objCompany.PayFreqMigrated = ""
                Else
                    objCompany.PayFreqMigrated = rst.Fields("strPayFreqMigrated").Value
                End If
                If IsDBNull(rst.Fields("blnSalaried").Value) Then
                    objCompany.Salaried = False
                Else
                    objCompany.Salaried = rst.Fields("blnSalaried").Value
                End If
                If IsDBNull(rst.Fields("lngTargetPK").Value) Then
                    objCompany.TargetPK = -1
                Else
                    ' Read into its own property and not compared with PKCompany or WPKCompany.
                    objCompany.TargetPK = CLng(rst.Fields("lngTargetPK").Value)
                End If
                ' RTIEnabled and RTIOnboarded further down are read independently. Either can be
                ' True without the other.
                If IsDBNull(rst.Fields("blnRTIEnabled").Value) Then
                    objCompany.RTIEnabled = False
                Else
                    objCompany.RTIEnabled = rst.Fields("blnRTIEnabled").Value
                End If
                If IsDBNull(rst.Fields("blnBACSTELIP").Value) Then
                    objCompany.BACSTELIP = False
                Else
                    objCompany.BACSTELIP = rst.Fields("blnBACSTELIP").Value
                End If
                If IsDBNull(rst.Fields("lngFKRTILog").Value) Then
                    objCompany.FKRTILog = -1
                Else
                    ' Null gives -1, so a company with no log row loads with -1.
                    objCompany.FKRTILog = CLng(rst.Fields("lngFKRTILog").Value)
                End If
                If IsDBNull(rst.Fields("blnRTIOnboarded").Value) Then
                    objCompany.RTIOnboarded = False
                Else
                    objCompany.RTIOnboarded = rst.Fields("blnRTIOnboarded").Value
                End If
                If IsDBNull(rst.Fields("blnFinalSubmissionSubmitted").Value) Then
                    objCompany.FinalSubmissionSubmitted = False
                Else
                    objCompany.FinalSubmissionSubmitted = rst.Fields("blnFinalSubmissionSubmitted").Value
                End If
                If IsDBNull(rst.Fields("blnIrregularPayment").Value) Then
                    objCompany.IrregularPayment = False
                Else
                    objCompany.IrregularPayment = rst.Fields("blnIrregularPayment").Value
                End If
                ' Kept as text, so no numeric conversion or rounding happens here.
                If IsDBNull(rst.Fields("strNormalHoursWorked").Value) Then
                    objCompany.NormalHoursWorked = ""
                Else
                    objCompany.NormalHoursWorked = rst.Fields("strNormalHoursWorked").Value
                End If
                ' HolidayHours is a flag, while NormalHoursWorked above is text. The two are read
                ' independently and never combined here.
                If IsDBNull(rst.Fields("blnHolidayHours").Value) Then
                    objCompany.HolidayHours = False
                Else
                    objCompany.HolidayHours = rst.Fields("blnHolidayHours").Value
                End If
                ' Null gives 0 because this is a double column.
                If IsDBNull(rst.Fields("dblHolsAllowance").Value) Then
                    objCompany.HolsAllowance = 0
                Else
                    ' The stored value goes through the run-time conversion to Double, so an
                    ' integer column holding 28 loads as 28.0.
                    objCompany.HolsAllowance = rst.Fields("dblHolsAllowance").Value
                End If
                If IsDBNull(rst.Fields("lngFKLUPaymentMethod").Value) Then
                    objCompany.FKLUPaymentMethod = -1
                Else
                    objCompany.FKLUPaymentMethod = CLng(rst.Fields("lngFKLUPaymentMethod").Value)
                End If
                ' Null gives 0, so a missing rate and a zero rate load the same.
                If IsDBNull(rst.Fields("dblPayRate").Value) Then
                    objCompany.PayRate = 0
                Else
                    objCompany.PayRate = rst.Fields("dblPayRate").Value
                End If
                ' Null gives 0, like the other double columns.
                If IsDBNull(rst.Fields("dblStdHours").Value) Then
                    objCompany.StdHours = 0
                Else
                    ' Standard hours and PayRate are read separately. Nothing here multiplies them
                    ' or checks one against the other.
                    objCompany.StdHours = rst.Fields("dblStdHours").Value
                End If
                If IsDBNull(rst.Fields("lngFKLUPensionSchemeType").Value) Then
                    objCompany.FKLUPensionSchemeType = -1
                Else
                    ' FKLUPensionSchemeType and FKAEPensionSchemeType further down come from
                    ' different columns and are not compared.
                    objCompany.FKLUPensionSchemeType = CLng(rst.Fields("lngFKLUPensionSchemeType").Value)
                End If
                If IsDBNull(rst.Fields("lngFKLUNICode").Value) Then
                    objCompany.FKLUNICode = -1
                Else
                    objCompany.FKLUNICode = CLng(rst.Fields("lngFKLUNICode").Value)
                End If
                If IsDBNull(rst.Fields("lngFKPensionFund").Value) Then
                    objCompany.FKPensionFund = -1
                Else
                    objCompany.FKPensionFund = CLng(rst.Fields("lngFKPensionFund").Value)
                End If
                If IsDBNull(rst.Fields("strFaxNumber").Value) Then
                    objCompany.FaxNumber = ""
                Else
                    objCompany.FaxNumber = rst.Fields("strFaxNumber").Value
                End If
                If IsDBNull(rst.Fields("strWebsite").Value) Then
                    objCompany.Website = ""
                Else
                    objCompany.Website = rst.Fields("strWebsite").Value
                End If
                If IsDBNull(rst.Fields("blnHMRCPaymentQuarterly").Value) Then
                    objCompany.HMRCPaymentQuarterly = False
                Else
                    ' Read independently of HMRCPayment further down. That column is an integer
                    ' and gets -1 for null, where this flag gets False.
                    objCompany.HMRCPaymentQuarterly = rst.Fields("blnHMRCPaymentQuarterly").Value
                End If
                If IsDBNull(rst.Fields("strWorkTimes").Value) Then
                    objCompany.WorkTimes = ""
                Else
                    objCompany.WorkTimes = rst.Fields("strWorkTimes").Value
                End If
                If IsDBNull(rst.Fields("strQuarterlyRptText").Value) Then
                    objCompany.QuarterlyRptText = ""
                Else
                    objCompany.QuarterlyRptText = rst.Fields("strQuarterlyRptText").Value
                End If
                ' Read as text, not through CDate. A null loads as the empty string, not as 1800.
                If IsDBNull(rst.Fields("strQuartRptModified").Value) Then
                    objCompany.QuartRptModified = ""
                Else
                    objCompany.QuartRptModified = rst.Fields("strQuartRptModified").Value
                End If
                If IsDBNull(rst.Fields("strSignature").Value) Then
                    objCompany.Signature = ""
                Else
                    objCompany.Signature = rst.Fields("strSignature").Value
                End If
                If IsDBNull(rst.Fields("blnPayDirect").Value) Then
                    objCompany.PayDirect = False
                Else
                    objCompany.PayDirect = rst.Fields("blnPayDirect").Value
                End If
                ' Null gives 0, so a missing amount reads as nothing due.
                If IsDBNull(rst.Fields("dblTotalDue").Value) Then
                    objCompany.TotalDue = 0
                Else
                    ' Copied as stored and not recomputed from any other column here.
                    objCompany.TotalDue = rst.Fields("dblTotalDue").Value
                End If
                ' Null gives 0, like the other double columns.
                If IsDBNull(rst.Fields("dblEOYTotalSSPRecovery").Value) Then
                    objCompany.EOYTotalSSPRecovery = 0
                Else
                    objCompany.EOYTotalSSPRecovery = rst.Fields("dblEOYTotalSSPRecovery").Value
                End If
                If IsDBNull(rst.Fields("strFooter").Value) Then
                    objCompany.Footer = ""
                Else
                    objCompany.Footer = rst.Fields("strFooter").Value
                End If
                If IsDBNull(rst.Fields("lngFKContactBureau").Value) Then
                    objCompany.FKContactBureau = -1
                Else
                    ' Loaded independently of FKContact. Both can hold the same key, or both can
                    ' be -1.
                    objCompany.FKContactBureau = CLng(rst.Fields("lngFKContactBureau").Value)
                End If
                If IsDBNull(rst.Fields("blnTotalLinesOnUmbrella").Value) Then
                    objCompany.TotalLinesOnUmbrella = False
                Else
                    objCompany.TotalLinesOnUmbrella = rst.Fields("blnTotalLinesOnUmbrella").Value
                End If
                ' Both dates use the 1800 default, so a null here compares earlier than any real
                ' date.
                If IsDBNull(rst.Fields("dtmDutyStart").Value) Then
                    objCompany.DutyStart = #1/1/1800#
                Else
                    objCompany.DutyStart = CDate(rst.Fields("dtmDutyStart").Value)
                End If
                If IsDBNull(rst.Fields("dtmDBPasingEnd").Value) Then
                    objCompany.DBPasingEnd = #1/1/1800#
                Else
                    ' A null end date loads as 1800, earlier than any real DutyStart. A filled
                    ' start with a null end therefore appears to end before it begins.
                    objCompany.DBPasingEnd = CDate(rst.Fields("dtmDBPasingEnd").Value)
                End If
                ' The four postponement periods are read separately. Each loads as -1 when null,
                ' so a null cannot be confused with a postponement of 0.
                If IsDBNull(rst.Fields("lngWeeklyPostponement").Value) Then
                    objCompany.WeeklyPostponement = -1
                Else
                    objCompany.WeeklyPostponement = CLng(rst.Fields("lngWeeklyPostponement").Value)
                End If
                If IsDBNull(rst.Fields("lngTwoWeeklyPostponement").Value) Then
                    objCompany.TwoWeeklyPostponement = -1
                Else
                    objCompany.TwoWeeklyPostponement = CLng(rst.Fields("lngTwoWeeklyPostponement").Value)
                End If
                If IsDBNull(rst.Fields("lngFourWeeklyPostponement").Value) Then
                    objCompany.FourWeeklyPostponement = -1
                Else
                    objCompany.FourWeeklyPostponement = CLng(rst.Fields("lngFourWeeklyPostponement").Value)
                End If
                If IsDBNull(rst.Fields("lngMonthlyPostponement").Value) Then
                    objCompany.MonthlyPostponement = -1
                Else
                    objCompany.MonthlyPostponement = CLng(rst.Fields("lngMonthlyPostponement").Value)
                End If
                ' Null gives -1 and is not checked against EASUniquePartID.
                If IsDBNull(rst.Fields("lngEASNumberOfParts").Value) Then
                    objCompany.EASNumberOfParts = -1
                Else
                    objCompany.EASNumberOfParts = CLng(rst.Fields("lngEASNumberOfParts").Value)
                End If
                If IsDBNull(rst.Fields("strEASUniquePartID").Value) Then
                    objCompany.EASUniquePartID = ""
                Else
                    ' Copied as text and not checked against EASNumberOfParts.
                    objCompany.EASUniquePartID = rst.Fields("strEASUniquePartID").Value
                End If
                If IsDBNull(rst.Fields("dtmEPSInactivityDate").Value) Then
                    objCompany.EPSInactivityDate = #1/1/1800#
                Else
                    ' Read independently of LastDateOfReportedInactivity further down, and the two
                    ' dates are not compared here.
                    objCompany.EPSInactivityDate = CDate(rst.Fields("dtmEPSInactivityDate").Value)
                End If
                If IsDBNull(rst.Fields("lngAnnualTaxMonth").Value) Then
                    objCompany.AnnualTaxMonth = -1
                Else
                    ' The -1 for null lies outside the month numbers 1 to 12, so a missing month
                    ' cannot be mistaken for a real one. A stored 13 would still load, since no
                    ' range check is made.
                    objCompany.AnnualTaxMonth = CLng(rst.Fields("lngAnnualTaxMonth").Value)
                End If
                If IsDBNull(rst.Fields("lngHMRCPayment").Value) Then
                    objCompany.HMRCPayment = -1
                Else
                    objCompany.HMRCPayment = CLng(rst.Fields("lngHMRCPayment").Value)
                End If
                If IsDBNull(rst.Fields("blnSplitPAYEScheme").Value) Then
                    objCompany.SplitPAYEScheme = False
                Else
                    objCompany.SplitPAYEScheme = rst.Fields("blnSplitPAYEScheme").Value
                End If
                If IsDBNull(rst.Fields("blnOnePageCalcAuditReport").Value) Then
                    objCompany.OnePageCalcAuditReport = False
                Else
                    objCompany.OnePageCalcAuditReport = rst.Fields("blnOnePageCalcAuditReport").Value
                End If
                If IsDBNull(rst.Fields("blnForiegnTaxDeduction").Value) Then
                    objCompany.ForiegnTaxDeduction = False
                Else
                    ' This flag and FKAdditionDeductionForiegnTax below are read separately. A
                    ' True flag with a null key loads as True and -1.
                    objCompany.ForiegnTaxDeduction = rst.Fields("blnForiegnTaxDeduction").Value
                End If
                If IsDBNull(rst.Fields("lngFKAdditionDeductionForiegnTax").Value) Then
                    objCompany.FKAdditionDeductionForiegnTax = -1
                Else
                    objCompany.FKAdditionDeductionForiegnTax = CLng(rst.Fields("lngFKAdditionDeductionForiegnTax").Value)
                End If
                If IsDBNull(rst.Fields("blnAllowTalmevikToAssessWorkers").Value) Then
                    objCompany.AllowTalmevikToAssessWorkers = False
                Else
                    objCompany.AllowTalmevikToAssessWorkers = rst.Fields("blnAllowTalmevikToAssessWorkers").Value
                End If
                If IsDBNull(rst.Fields("lngFKAEPensionSchemeType").Value) Then
                    objCompany.FKAEPensionSchemeType = -1
                Else
                    objCompany.FKAEPensionSchemeType = CLng(rst.Fields("lngFKAEPensionSchemeType").Value)
                End If
                If IsDBNull(rst.Fields("dtmThreeYearAnniversary").Value) Then
                    objCompany.ThreeYearAnniversary = #1/1/1800#
                Else
                    ' Adding three years to a null anniversary, held as 1 January 1800, gives 1
                    ' January 1803, which is still long in the past.
                    objCompany.ThreeYearAnniversary = CDate(rst.Fields("dtmThreeYearAnniversary").Value)
                End If
                If IsDBNull(rst.Fields("blnStagingAssesmentRun").Value) Then
                    objCompany.StagingAssesmentRun = False
                Else
                    objCompany.StagingAssesmentRun = rst.Fields("blnStagingAssesmentRun").Value
                End If
                ' An integer column, so null gives -1. BFEmpAllowance further down is a double and
                ' gives 0 instead.
                If IsDBNull(rst.Fields("lngEmploymentAllowance").Value) Then
                    objCompany.EmploymentAllowance = -1
                Else
                    ' From a decimal column, 3000.5 loads as 3000 and 3001.5 as 3002, since CLng
                    ' rounds halves to the even neighbour.
                    objCompany.EmploymentAllowance = CLng(rst.Fields("lngEmploymentAllowance").Value)
                End If
                If IsDBNull(rst.Fields("strCOTAXUTR").Value) Then
                    objCompany.COTAXUTR = ""
                Else
                    objCompany.COTAXUTR = rst.Fields("strCOTAXUTR").Value
                End If
                If IsDBNull(rst.Fields("strSAUTR").Value) Then
                    objCompany.SAUTR = ""
                Else
                    ' SAUTR and COTAXUTR are separate text columns and are not compared, so both
                    ' can be filled.
                    objCompany.SAUTR = rst.Fields("strSAUTR").Value
                End If
                If IsDBNull(rst.Fields("lngFKBankAccountHMRC").Value) Then
                    objCompany.FKBankAccountHMRC = -1
                Else
                    ' This key is separate from FKBankAccount. The two may point at the same
                    ' account or at different ones, and neither is checked here.
                    objCompany.FKBankAccountHMRC = CLng(rst.Fields("lngFKBankAccountHMRC").Value)
                End If
                If IsDBNull(rst.Fields("blnUseBankForHMRCREpayments").Value) Then
                    objCompany.UseBankForHMRCREpayments = False
                Else
                    ' UseBankForHMRCREpayments and BankAccountDetailsSentToHMRC are independent
                    ' flags. Neither is derived from FKBankAccountHMRC.
                    objCompany.UseBankForHMRCREpayments = rst.Fields("blnUseBankForHMRCREpayments").Value
                End If
                If IsDBNull(rst.Fields("blnBankAccountDetailsSentToHMRC").Value) Then
                    objCompany.BankAccountDetailsSentToHMRC = False
                Else
                    objCompany.BankAccountDetailsSentToHMRC = rst.Fields("blnBankAccountDetailsSentToHMRC").Value
                End If
                If IsDBNull(rst.Fields("dtmEmpAllowSubmissionDate").Value) Then
                    objCompany.EmpAllowSubmissionDate = #1/1/1800#
                Else
                    objCompany.EmpAllowSubmissionDate = CDate(rst.Fields("dtmEmpAllowSubmissionDate").Value)
                End If
                If IsDBNull(rst.Fields("blnMicroEmployerTempRelaxation").Value) Then
                    objCompany.MicroEmployerTempRelaxation = False
                Else
                    objCompany.MicroEmployerTempRelaxation = rst.Fields("blnMicroEmployerTempRelaxation").Value
                End If
                If IsDBNull(rst.Fields("blnPostponeAssessonStaging").Value) Then
                    objCompany.PostponeAssessonStaging = False
                Else
                    objCompany.PostponeAssessonStaging = rst.Fields("blnPostponeAssessonStaging").Value
                End If
                ' The postponement flags are read one by one, and none is checked against the
                ' period columns loaded above or below.
                If IsDBNull(rst.Fields("blnPostponeNewEmployees").Value) Then
                    objCompany.PostponeNewEmployees = False
                Else
                    objCompany.PostponeNewEmployees = rst.Fields("blnPostponeNewEmployees").Value
                End If
                If IsDBNull(rst.Fields("blnEnableEJPostponement").Value) Then
                    objCompany.EnableEJPostponement = False
                Else
                    objCompany.EnableEJPostponement = rst.Fields("blnEnableEJPostponement").Value
                End If
                If IsDBNull(rst.Fields("blnPRPalignedToTaxperiod").Value) Then
                    objCompany.PRPalignedToTaxperiod = False
                Else
                    objCompany.PRPalignedToTaxperiod = rst.Fields("blnPRPalignedToTaxperiod").Value
                End If
                If IsDBNull(rst.Fields("blnProRataAgreement").Value) Then
                    objCompany.ProRataAgreement = False
                Else
                    objCompany.ProRataAgreement = rst.Fields("blnProRataAgreement").Value
                End If
                ' 1800 when null, earlier than any real assessment date.
                If IsDBNull(rst.Fields("dtmDelayAssessmentDate").Value) Then
                    objCompany.DelayAssessmentDate = #1/1/1800#
                Else
                    objCompany.DelayAssessmentDate = CDate(rst.Fields("dtmDelayAssessmentDate").Value)
                End If
                ' Each of the new-employee postponement periods loads as -1 when null,
                ' independently of PostponeNewEmployees.
                If IsDBNull(rst.Fields("lngWeeklyPostponementNewEmp").Value) Then
                    objCompany.WeeklyPostponementNewEmp = -1
                Else
                    objCompany.WeeklyPostponementNewEmp = CLng(rst.Fields("lngWeeklyPostponementNewEmp").Value)
                End If
                If IsDBNull(rst.Fields("lngTwoWeeklyPostponementNewEmp").Value) Then
                    objCompany.TwoWeeklyPostponementNewEmp = -1
                Else
                    objCompany.TwoWeeklyPostponementNewEmp = CLng(rst.Fields("lngTwoWeeklyPostponementNewEmp").Value)
                End If
                If IsDBNull(rst.Fields("lngFourWeeklyPostponementNewEmp").Value) Then
                    objCompany.FourWeeklyPostponementNewEmp = -1
                Else
                    objCompany.FourWeeklyPostponementNewEmp = CLng(rst.Fields("lngFourWeeklyPostponementNewEmp").Value)
                End If
                If IsDBNull(rst.Fields("lngMonthlyPostponementNewEmp").Value) Then
                    objCompany.MonthlyPostponementNewEmp = -1
                Else
                    objCompany.MonthlyPostponementNewEmp = CLng(rst.Fields("lngMonthlyPostponementNewEmp").Value)
                End If
                ' Integer, not a flag, so null gives -1 rather than False.
                If IsDBNull(rst.Fields("lngPostponeAllNewEmps").Value) Then
                    objCompany.PostponeAllNewEmps = -1
                Else
                    objCompany.PostponeAllNewEmps = CLng(rst.Fields("lngPostponeAllNewEmps").Value)
                End If
                ' The EJ periods follow the same -1 rule as the new-employee periods above,
                ' independently of EnableEJPostponement.
                If IsDBNull(rst.Fields("lngWeeklyPostponementEJ").Value) Then
                    objCompany.WeeklyPostponementEJ = -1
                Else
                    objCompany.WeeklyPostponementEJ = CLng(rst.Fields("lngWeeklyPostponementEJ").Value)
                End If
                If IsDBNull(rst.Fields("lngTwoWeeklyPostponementEJ").Value) Then
                    objCompany.TwoWeeklyPostponementEJ = -1
                Else
                    objCompany.TwoWeeklyPostponementEJ = CLng(rst.Fields("lngTwoWeeklyPostponementEJ").Value)
                End If
                If IsDBNull(rst.Fields("lngFourWeeklyPostponementEJ").Value) Then
                    objCompany.FourWeeklyPostponementEJ = -1
                Else
                    objCompany.FourWeeklyPostponementEJ = CLng(rst.Fields("lngFourWeeklyPostponementEJ").Value)
                End If
                If IsDBNull(rst.Fields("lngMonthlyPostponementEJ").Value) Then
                    objCompany.MonthlyPostponementEJ = -1
                Else
                    objCompany.MonthlyPostponementEJ = CLng(rst.Fields("lngMonthlyPostponementEJ").Value)
                End If
                ' Integer, so null gives -1.
                If IsDBNull(rst.Fields("lngPostponeAllEJs").Value) Then
                    objCompany.PostponeAllEJs = -1
                Else
                    objCompany.PostponeAllEJs = CLng(rst.Fields("lngPostponeAllEJs").Value)
                End If
                If IsDBNull(rst.Fields("blnDefineOwnPostponementOnStaging").Value) Then
                    objCompany.DefineOwnPostponementOnStaging = False
                Else
                    objCompany.DefineOwnPostponementOnStaging = rst.Fields("blnDefineOwnPostponementOnStaging").Value
                End If
                ' The whole-month flags are read independently of the matching period columns
                ' above, so a flag can be True while its periods are -1.
                If IsDBNull(rst.Fields("blnWholeMonthPostponementOnNewEmp").Value) Then
                    objCompany.WholeMonthPostponementOnNewEmp = False
                Else
                    objCompany.WholeMonthPostponementOnNewEmp = rst.Fields("blnWholeMonthPostponementOnNewEmp").Value
                End If
                If IsDBNull(rst.Fields("blnWholeMonthPostponementOnEJ").Value) Then
                    objCompany.WholeMonthPostponementOnEJ = False
                Else
                    objCompany.WholeMonthPostponementOnEJ = rst.Fields("blnWholeMonthPostponementOnEJ").Value
                End If
                If IsDBNull(rst.Fields("lngEffectiveDateOption").Value) Then
                    objCompany.EffectiveDateOption = -1
                Else
                    objCompany.EffectiveDateOption = CLng(rst.Fields("lngEffectiveDateOption").Value)
                End If
                If IsDBNull(rst.Fields("lngEmailDeliveryMethodEnum").Value) Then
                    objCompany.EmailDeliveryMethodEnum = -1
                Else
                    ' Read through CLng with no check that the value matches a defined delivery
                    ' method, so an unknown number loads as it is.
                    objCompany.EmailDeliveryMethodEnum = CLng(rst.Fields("lngEmailDeliveryMethodEnum").Value)
                End If
                If IsDBNull(rst.Fields("strEmailSmtpServer").Value) Then
                    objCompany.EmailSmtpServer = ""
                Else
                    ' The server name is copied as text. No connection is attempted here.
                    objCompany.EmailSmtpServer = rst.Fields("strEmailSmtpServer").Value
                End If
                ' Null gives -1, which lies outside the TCP port range of 0 to 65535, so a missing
                ' port cannot be taken for a real one.
                If IsDBNull(rst.Fields("lngEmailSmtpPortNo").Value) Then
                    objCompany.EmailSmtpPortNo = -1
                Else
                    objCompany.EmailSmtpPortNo = CLng(rst.Fields("lngEmailSmtpPortNo").Value)
                End If
                If IsDBNull(rst.Fields("strEmailLoginName").Value) Then
                    objCompany.EmailLoginName = ""
                Else
                    objCompany.EmailLoginName = rst.Fields("strEmailLoginName").Value
                End If
                If IsDBNull(rst.Fields("strEmailLoginPassword").Value) Then
                    objCompany.EmailLoginPassword = ""
                Else
                    objCompany.EmailLoginPassword = rst.Fields("strEmailLoginPassword").Value
                End If
                If IsDBNull(rst.Fields("strEmailSenderName").Value) Then
                    objCompany.EmailSenderName = ""
                Else
                    ' EmailSenderName and EmailSenderAddress come from separate columns, so either
                    ' can be empty while the other is set.
                    objCompany.EmailSenderName = rst.Fields("strEmailSenderName").Value
                End If
                ' A double, so null gives 0, unlike the integer EmploymentAllowance above, which
                ' gives -1.
                If IsDBNull(rst.Fields("dblBFEmpAllowance").Value) Then
                    objCompany.BFEmpAllowance = 0
                Else
                    objCompany.BFEmpAllowance = rst.Fields("dblBFEmpAllowance").Value
                End If
                If IsDBNull(rst.Fields("lngEASetAndEPSSubmittedPeriod").Value) Then
                    objCompany.EASetAndEPSSubmittedPeriod = -1
                Else
                    objCompany.EASetAndEPSSubmittedPeriod = CLng(rst.Fields("lngEASetAndEPSSubmittedPeriod").Value)
                End If
                If IsDBNull(rst.Fields("blnEmailSmtpSSL").Value) Then
                    objCompany.EmailSmtpSSL = False
                Else
                    ' Read independently of EmailSmtpPortNo, and the flag and the port are not
                    ' checked against each other here.
                    objCompany.EmailSmtpSSL = rst.Fields("blnEmailSmtpSSL").Value
                End If
                If IsDBNull(rst.Fields("strEmailSenderAddress").Value) Then
                    objCompany.EmailSenderAddress = ""
                Else
                    objCompany.EmailSenderAddress = rst.Fields("strEmailSenderAddress").Value
                End If
                ' 1800 when null, earlier than any real date.
                If IsDBNull(rst.Fields("dtmLastDateOfReportedInactivity").Value) Then
                    objCompany.LastDateOfReportedInactivity = #1/1/1800#
                Else
                    objCompany.LastDateOfReportedInactivity = CDate(rst.Fields("dtmLastDateOfReportedInactivity").Value)
                End If
                ' EmailSubject and EmailMessage form a separate pair from CompanyEmailSubject and
                ' CompanyEmailMessage further down. The two pairs are loaded independently.
                If IsDBNull(rst.Fields("strEmailSubject").Value) Then
                    objCompany.EmailSubject = ""
                Else
                    objCompany.EmailSubject = rst.Fields("strEmailSubject").Value
                End If
                If IsDBNull(rst.Fields("strEmailMessage").Value) Then
                    objCompany.EmailMessage = ""
                Else
                    objCompany.EmailMessage = rst.Fields("strEmailMessage").Value
                End If
                ' The enm-prefixed columns go through CLng like the other integers and get -1 when
                ' null. No range check is made here.
                If IsDBNull(rst.Fields("lngenmPortalStatus").Value) Then
                    objCompany.enmPortalStatus = -1
                Else
                    objCompany.enmPortalStatus = CLng(rst.Fields("lngenmPortalStatus").Value)
                End If
                If IsDBNull(rst.Fields("lngWPKCompany").Value) Then
                    objCompany.WPKCompany = -1
                Else
                    ' WPKCompany comes from its own column and is not compared with PKCompany, so
                    ' the two can differ.
                    objCompany.WPKCompany = CLng(rst.Fields("lngWPKCompany").Value)
                End If
                If IsDBNull(rst.Fields("lngenmPortalRowStatus").Value) Then
                    objCompany.enmPortalRowStatus = -1
                Else
                    objCompany.enmPortalRowStatus = CLng(rst.Fields("lngenmPortalRowStatus").Value)
                End If
                If IsDBNull(rst.Fields("lngEABroughtForwardPeriod").Value) Then
                    objCompany.EABroughtForwardPeriod = -1
                Else
                    objCompany.EABroughtForwardPeriod = CLng(rst.Fields("lngEABroughtForwardPeriod").Value)
                End If
                ' The progress flags from here down are independent of one another. A later step
                ' can load as True while an earlier one is False, since no order among them is
                ' checked.
                If IsDBNull(rst.Fields("blnAEActionPlanCreated").Value) Then
                    objCompany.AEActionPlanCreated = False
                Else
                    objCompany.AEActionPlanCreated = rst.Fields("blnAEActionPlanCreated").Value
                End If
                If IsDBNull(rst.Fields("blnAECostAnalysisProduced").Value) Then
                    objCompany.AECostAnalysisProduced = False
                Else
                    objCompany.AECostAnalysisProduced = rst.Fields("blnAECostAnalysisProduced").Value
                End If
                If IsDBNull(rst.Fields("blnAEEmployerDataVerified").Value) Then
                    objCompany.AEEmployerDataVerified = False
                Else
                    objCompany.AEEmployerDataVerified = rst.Fields("blnAEEmployerDataVerified").Value
                End If
                If IsDBNull(rst.Fields("blnAEDeclarationOfComplianceSubmitted").Value) Then
                    objCompany.AEDeclarationOfComplianceSubmitted = False
                Else
                    objCompany.AEDeclarationOfComplianceSubmitted = rst.Fields("blnAEDeclarationOfComplianceSubmitted").Value
                End If
                If IsDBNull(rst.Fields("blnTalmevikToSubmitAEComms").Value) Then
                    objCompany.TalmevikToSubmitAEComms = False
                Else
                    objCompany.TalmevikToSubmitAEComms = rst.Fields("blnTalmevikToSubmitAEComms").Value
                End If
                If IsDBNull(rst.Fields("blnTalmevikToProduceAELetters").Value) Then
                    objCompany.TalmevikToProduceAELetters = False
                Else
                    objCompany.TalmevikToProduceAELetters = rst.Fields("blnTalmevikToProduceAELetters").Value
                End If
                If IsDBNull(rst.Fields("strCompanyEmailSubject").Value) Then
                    objCompany.CompanyEmailSubject = ""
                Else
                    objCompany.CompanyEmailSubject = rst.Fields("strCompanyEmailSubject").Value
                End If
                If IsDBNull(rst.Fields("strCompanyEmailMessage").Value) Then
                    objCompany.CompanyEmailMessage = ""
                Else
                    objCompany.CompanyEmailMessage = rst.Fields("strCompanyEmailMessage").Value
                End If
                If IsDBNull(rst.Fields("blnNestRetrieveCurrentSetupDetails").Value) Then
                    objCompany.NestRetrieveCurrentSetupDetails = False
                Else
                    objCompany.NestRetrieveCurrentSetupDetails = rst.Fields("blnNestRetrieveCurrentSetupDetails").Value
                End If
                If IsDBNull(rst.Fields("lngenmMonthlyPayslipDateSetting").Value) Then
                    objCompany.enmMonthlyPayslipDateSetting = -1
                Else
                    objCompany.enmMonthlyPayslipDateSetting = CLng(rst.Fields("lngenmMonthlyPayslipDateSetting").Value)
                End If
                If IsDBNull(rst.Fields("lngDayOfMonth").Value) Then
                    objCompany.DayOfMonth = -1
                Else
                    ' The -1 for null lies outside 1 to 31. A stored 31 loads as is, since no
                    ' calendar check is made here even though some months are shorter.
                    objCompany.DayOfMonth = CLng(rst.Fields("lngDayOfMonth").Value)
                End If
                If IsDBNull(rst.Fields("lngenmWeekInMonth").Value) Then
                    objCompany.enmWeekInMonth = -1
                Else
                    ' Loaded alongside DayOfMonth but not checked against it, so both can be
                    ' filled, or both can be -1.
                    objCompany.enmWeekInMonth = CLng(rst.Fields("lngenmWeekInMonth").Value)
                End If
                If IsDBNull(rst.Fields("lngenmDayOfWeek").Value) Then
                    objCompany.enmDayOfWeek = -1
                Else
                    objCompany.enmDayOfWeek = CLng(rst.Fields("lngenmDayOfWeek").Value)
                End If
                If IsDBNull(rst.Fields("strAutoEnrolmentNotes").Value) Then
                    objCompany.AutoEnrolmentNotes = ""
                Else
                    ' Copied whole as text, with no length limit applied here.
                    objCompany.AutoEnrolmentNotes = rst.Fields("strAutoEnrolmentNotes").Value
                End If
                ' 1800 when null. It is not derived from ThreeYearAnniversary here; each date is
                ' read from its own column.
                If IsDBNull(rst.Fields("dtmNextThreeYearAnniversary").Value) Then
                    objCompany.NextThreeYearAnniversary = #1/1/1800#
                Else
                    objCompany.NextThreeYearAnniversary = CDate(rst.Fields("dtmNextThreeYearAnniversary").Value)
                End If
                If IsDBNull(rst.Fields("lngenmPayPeriodPRPType").Value) Then
                    objCompany.enmPayPeriodPRPType = -1
                Else
                    objCompany.enmPayPeriodPRPType = CLng(rst.Fields("lngenmPayPeriodPRPType").Value)
                End If
                If IsDBNull(rst.Fields("strAutoEnrolmentLetter").Value) Then
                    objCompany.AutoEnrolmentLetter = ""
                Else
                    ' The letter fields are copied as text. No file or template they name is
                    ' opened here.
                    objCompany.AutoEnrolmentLetter = rst.Fields("strAutoEnrolmentLetter").Value
                End If
                If IsDBNull(rst.Fields("strAutoEnrolmentInsert").Value) Then
                    objCompany.AutoEnrolmentInsert = ""
                Else
                    objCompany.AutoEnrolmentInsert = rst.Fields("strAutoEnrolmentInsert").Value
                End If
                If IsDBNull(rst.Fields("strNonEnrolmentLetter").Value) Then
                    objCompany.NonEnrolmentLetter = ""
                Else
                    objCompany.NonEnrolmentLetter = rst.Fields("strNonEnrolmentLetter").Value
                End If
                If IsDBNull(rst.Fields("strPostponementLetter").Value) Then
                    objCompany.PostponementLetter = ""
                Else
                    objCompany.PostponementLetter = rst.Fields("strPostponementLetter").Value
                End If
                ' 1800 when null, so a company never synced compares earlier than any real sync
                ' date.
                If IsDBNull(rst.Fields("dtmLastSyncedWithPensionProvider").Value) Then
                    objCompany.LastSyncedWithPensionProvider = #1/1/1800#
                Else
                    objCompany.LastSyncedWithPensionProvider = CDate(rst.Fields("dtmLastSyncedWithPensionProvider").Value)
                End If
                ' 1800 when null, like the other dates.
                If IsDBNull(rst.Fields("dtmReEnrolmentDate").Value) Then
                    objCompany.ReEnrolmentDate = #1/1/1800#
                Else
                    objCompany.ReEnrolmentDate = CDate(rst.Fields("dtmReEnrolmentDate").Value)
                End If
                If IsDBNull(rst.Fields("strCompaniesHouseNumber").Value) Then
                    objCompany.CompaniesHouseNumber = ""
                Else
                    ' Loaded separately from CoRegNo and not compared with it.
                    objCompany.CompaniesHouseNumber = rst.Fields("strCompaniesHouseNumber").Value
                End If
                If IsDBNull(rst.Fields("strMiraRexLetterCode").Value) Then
                    objCompany.MiraRexLetterCode = ""
                Else
                    objCompany.MiraRexLetterCode = rst.Fields("strMiraRexLetterCode").Value
                End If
                If IsDBNull(rst.Fields("blnCompanyAutoEnrolmentSettingsSelected").Value) Then
                    objCompany.CompanyAutoEnrolmentSettingsSelected = False
                Else
                    objCompany.CompanyAutoEnrolmentSettingsSelected = rst.Fields("blnCompanyAutoEnrolmentSettingsSelected").Value
                End If
                If IsDBNull(rst.Fields("blnQualifyingEarningsConfigured").Value) Then
                    objCompany.QualifyingEarningsConfigured = False
                Else
                    objCompany.QualifyingEarningsConfigured = rst.Fields("blnQualifyingEarningsConfigured").Value
                End If
                If IsDBNull(rst.Fields("lngFKLUInvoiceFrequency").Value) Then
                    objCompany.FKLUInvoiceFrequency = -1
                Else
                    ' Separate from FKLUPayFrequency near the top. The two frequencies are read
                    ' from different columns and not compared.
                    objCompany.FKLUInvoiceFrequency = CLng(rst.Fields("lngFKLUInvoiceFrequency").Value)
                End If
                If IsDBNull(rst.Fields("lngenmInvoiceMethod").Value) Then
                    objCompany.enmInvoiceMethod = -1
                Else
                    objCompany.enmInvoiceMethod = CLng(rst.Fields("lngenmInvoiceMethod").Value)
                End If
                If IsDBNull(rst.Fields("lngInvoiceDueDays").Value) Then
                    objCompany.InvoiceDueDays = -1
                Else
                    ' The -1 for null, added unchecked to an invoice date, would give the day
                    ' before instead of a due date after it.
                    objCompany.InvoiceDueDays = CLng(rst.Fields("lngInvoiceDueDays").Value)
                End If
                If IsDBNull(rst.Fields("lngenmAutoChaseLevel").Value) Then
                    objCompany.enmAutoChaseLevel = -1
                Else
                    ' No range check is made, so a stored level outside the known values loads as
                    ' is.
                    objCompany.enmAutoChaseLevel = CLng(rst.Fields("lngenmAutoChaseLevel").Value)
                End If
                If IsDBNull(rst.Fields("blnVATApplicable").Value) Then
                    objCompany.VATApplicable = False
                Else
                    ' VATApplicable is read independently of VATNo. A True flag with an empty
                    ' number, or the reverse, loads as stored.
                    objCompany.VATApplicable = rst.Fields("blnVATApplicable").Value
                End If
                If IsDBNull(rst.Fields("blnEnableInvoicing").Value) Then
                    objCompany.EnableInvoicing = False
                Else
                    ' With this flag False, every invoice column around it still loads in full.
                    ' Nothing here is skipped because of it.
                    objCompany.EnableInvoicing = rst.Fields("blnEnableInvoicing").Value
                End If
                If IsDBNull(rst.Fields("strInvoicePrefix").Value) Then
                    objCompany.InvoicePrefix = ""
                Else
                    ' Prefix, suffix and InvoiceNumberSeed are copied separately and are not
                    ' combined into an invoice number here.
                    objCompany.InvoicePrefix = rst.Fields("strInvoicePrefix").Value
                End If
                If IsDBNull(rst.Fields("strInvoiceSuffix").Value) Then
                    objCompany.InvoiceSuffix = ""
                Else
                    objCompany.InvoiceSuffix = rst.Fields("strInvoiceSuffix").Value
                End If
                ' Copied only and not advanced here. Null gives -1.
                If IsDBNull(rst.Fields("lngInvoiceNumberSeed").Value) Then
                    objCompany.InvoiceNumberSeed = -1
                Else
                    objCompany.InvoiceNumberSeed = CLng(rst.Fields("lngInvoiceNumberSeed").Value)
                End If
                If IsDBNull(rst.Fields("lngenmNetToGrossPensionOperation").Value) Then
                    objCompany.enmNetToGrossPensionOperation = -1
                Else
                    objCompany.enmNetToGrossPensionOperation = CLng(rst.Fields("lngenmNetToGrossPensionOperation").Value)
                End If
                If IsDBNull(rst.Fields("strAccountingReference").Value) Then
                    objCompany.AccountingReference = ""
                Else
                    objCompany.AccountingReference = rst.Fields("strAccountingReference").Value
                End If
                If IsDBNull(rst.Fields("lngenmBillingModel").Value) Then
                    objCompany.enmBillingModel = -1
                Else
                    ' Copied as a number with no check against any set of defined billing models.
                    objCompany.enmBillingModel = CLng(rst.Fields("lngenmBillingModel").Value)
                End If
                ' Last column copied. A new column needs its own IsDBNull block here and a
                ' matching property. If the query does not return it, the missing-column path
                ' passes over it on every row.
                If IsDBNull(rst.Fields("lngWFKPortalRegistration").Value) Then
                    objCompany.WFKPortalRegistration = -1
                Else
                    objCompany.WFKPortalRegistration = CLng(rst.Fields("lngWFKPortalRegistration").Value)
                End If

                ' Without this the loop never reaches EOF. After the last row the cursor stays at
                ' EOF, and that is where the caller finds it.
                rst.MoveNext()
            Loop

            ' Add is the only call that hands objCompany anywhere, so clearing it here only drops
            ' this local reference to the last company.
            objCompany = Nothing
            ' Reached only after every row has been copied with no error that went on to the
            ' caller.
            bCreateNewObject = True
        Else
            ' BOF is True for an empty recordset. It is also True when the cursor sits before the
            ' first row of a non-empty one, and in that case nothing is copied either and the
            ' result is False. Callers must not leave the cursor before the first row.
            bCreateNewObject = False
        End If

        ' This runs for both the empty and the non-empty case, so rcol always receives a new
        ' collection. Any collection the caller passed in is replaced, not added to.
        rcol = colCompanys

' The normal path arrives here after rcol is set, and nothing below touches rcol again.
ProcExit:
        '* Release object memory
        objCompany = Nothing
        ' This drops only the local reference. rcol was assigned above and still refers to the
        ' same collection, so the caller keeps it. Clearing colCompanys before that assignment
        ' would hand back Nothing.
        colCompanys = Nothing
        ' True only when the recordset had at least one row. With no rows the caller still gets an
        ' empty collection in rcol, so this return value, not rcol being Nothing, is how a caller
        ' tells that nothing was found.
        CopyRstToCollForCompany = bCreateNewObject

        ' Keeps the normal path from falling into ErrorHandler below.
        Exit Function

' Control arrives here from any failing statement in the body. Err still holds that statement's
' number and description while this code runs.
ErrorHandler:
        ' Every error other than the missing-column one is passed to the caller. That includes a
        ' failed CLng, CDate or Boolean conversion, an overflow and a cursor error.
        Dim objError As ErrObject
        ' objError refers to the same Err object, not a snapshot. Changing its Source changes the
        ' error that is raised again below.
        objError = Err
        ' 3265 is the ADO error for a name that is not in the Fields collection. Resume Next
        ' carries on with the statement after the one that failed, so a column absent from the
        ' query is passed over and the rest of the row, and all later rows, still load. The column
        ' is looked up again on every row, so this error is raised and resumed once per row. A
        ' misspelled name in one of the field lookups raises the same error and is passed over the
        ' same way, so that property is simply never loaded from the row.
        If Err.Number = 3265 Then
            ' Resume Next also resets Err, so Err.Number is 0 again when the next statement runs.
            ' The On Error GoTo stays in force, so a second missing column on the same row comes
            ' back here as well.
            Resume Next
        End If

        ' Both sides are upper-cased, so the comparison ignores case. Only an error whose Source
        ' is the application title gets this method's name. A Source set by ADO or another
        ' component is passed on unchanged, so the caller can still see where the error came from.
        If UCase(objError.Source) = UCase(My.Application.Info.Title) Then
            ' Only Source changes. Err.Number and Err.Description pass to Raise as they were, so a
            ' caller can still test the original error number.
            objError.Source = "clsQTACBL.CopyRstToCollForCompany"
        End If
        ' Raise leaves the function at once. Any error raised before rcol is assigned leaves the
        ' caller's variable holding whatever it held before the call, so a half-built collection
        ' never reaches the caller.
        objError.Raise(Err.Number, objError.Source, Err.Description)
        objError = Nothing
    End Function

End Class
