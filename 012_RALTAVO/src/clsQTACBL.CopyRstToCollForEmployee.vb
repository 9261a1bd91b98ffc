' Copies every row of an ADO recordset into a new clsEmployees collection, one clsEmployee per
' row, setting each property from the column with the same name after its type prefix. The method
' rewinds the recordset, walks it to EOF, calls Add on the collection for each row and fills the
' object Add returns. Each database NULL is replaced by a fixed placeholder chosen by the column
' prefix: -1 for lng, an empty string for str, False for bln, 0 for dbl and 1 January 1800 for
' dtm. The finished collection goes back through the ByRef argument, and the Boolean result is
' True only when the recordset's BOF flag was False on entry. Errors numbered 3265 are passed over
' with Resume Next; any other error is raised again to the caller, with its source renamed to this
' method when it came from the application itself.
Partial Public Class clsQTACBL

    ''' <summary>
    ''' Both arguments are ByRef. rst is read and its cursor is moved, so on return it sits at EOF
    ''' when the loop ran and is untouched otherwise. rcol is overwritten with a fresh collection on
    ''' every path that reaches the end of the body, including the False path, so it is never
    ''' appended to. rst must be open and expose every column named below. A lookup of a name it
    ''' lacks, or a value that will not convert to its property's type, sends control to
    ''' ErrorHandler.
    ''' </summary>
    Private Function CopyRstToCollForEmployee(ByRef rst As ADODB.Recordset, ByRef rcol As clsEmployees) As Boolean

        ' From here on, every runtime error jumps to ErrorHandler. That handler either resumes at
        ' the next statement or raises the error again, so this method never swallows an error
        ' silently except for the one number it chooses to ignore.
        On Error GoTo ErrorHandler

        ' Starts as False by default and is set only in the two branches below. It becomes the
        ' function's return value, so a caller can tell a recordset that had a row to start from
        ' apart from one that had none.
        Dim blnResult As Boolean
        ' Built locally and handed to rcol only after the loop. If an error is raised again
        ' partway through, rcol keeps whatever the caller passed in, and the partly filled
        ' collection is never returned.
        Dim colEmployees As clsEmployees
        ' Holds one row's object at a time. It is reassigned on each pass, so after the loop it
        ' refers only to the last row's object, which is already held by the collection.
        Dim objEmployee As clsEmployee


        ' Create a new collection object.
        colEmployees = New clsEmployees

        ' Every Fields, BOF, EOF and Move call below is made on this recordset through the With
        ' block. Changing which recordset is read needs only this line.
        With rst
            ' For an empty recordset BOF and EOF are both True, so this branch is skipped and the
            ' function returns False with an empty collection in rcol. A non-empty recordset whose
            ' cursor has been moved before its first row also reports BOF and takes the same False
            ' path.
            If .BOF = False Then
                ' Rewinds before copying so rows before the current position are not lost. For
                ' example, if a five-row recordset sits on row 3, MoveFirst makes the loop copy
                ' all five rows, not just rows 3 to 5.
                .MoveFirst()

                ' Runs once per row until the cursor passes the last record. With three rows, Add
                ' and MoveNext are each called three times, and the third MoveNext sets EOF and
                ' ends the loop.
                Do While .EOF = False

                    ' Create a new class instance.
                    objEmployee = colEmployees.Add("")

                    ' The object is already in the collection before any property is set. Each
                    ' column is tested with IsDBNull first because assigning DBNull to a typed
                    ' property would fail. A NULL key becomes -1, which cannot be told apart from
                    ' a stored -1.
                    If IsDBNull(.Fields("lngPKEmployee").Value) Then
                        objEmployee.PKEmployee = -1
                    Else
                        objEmployee.PKEmployee = .Fields("lngPKEmployee").Value
                    End If

                    ' The lng key columns from here to lngFKLUVPDBName follow the same rule: NULL
                    ' becomes -1 and any other value is converted to the property's type on
                    ' assignment. For example, a row with lngFKCompany 12 and lngFKDivision NULL
                    ' gives FKCompany 12 and FKDivision -1.
                    If IsDBNull(.Fields("lngFKCompany").Value) Then
                        objEmployee.FKCompany = -1
                    Else
                        objEmployee.FKCompany = .Fields("lngFKCompany").Value
                    End If

                    If IsDBNull(.Fields("lngFKBankAccount").Value) Then
                        objEmployee.FKBankAccount = -1
                    Else
                        objEmployee.FKBankAccount = .Fields("lngFKBankAccount").Value
                    End If

                    ' Division, department and location are each defaulted on their own, so any
                    ' mix of -1 and real values can appear on one object. Nothing here checks that
                    ' the three agree with each other or with FKCompany.
                    If IsDBNull(.Fields("lngFKDivision").Value) Then
                        objEmployee.FKDivision = -1
                    Else
                        objEmployee.FKDivision = .Fields("lngFKDivision").Value
                    End If

                    If IsDBNull(.Fields("lngFKDepartment").Value) Then
                        objEmployee.FKDepartment = -1
                    Else
                        objEmployee.FKDepartment = .Fields("lngFKDepartment").Value
                    End If

                    If IsDBNull(.Fields("lngFKLocation").Value) Then
                        objEmployee.FKLocation = -1
                    Else
                        objEmployee.FKLocation = .Fields("lngFKLocation").Value
                    End If

                    ' The FKLU columns from here through lngFKLUVPDBName take the same -1
                    ' placeholder as the other keys. The copy does not look them up, so a value
                    ' that matches no row elsewhere is copied unchanged.
                    If IsDBNull(.Fields("lngFKLUTitle").Value) Then
                        objEmployee.FKLUTitle = -1
                    Else
                        objEmployee.FKLUTitle = .Fields("lngFKLUTitle").Value
                    End If

                    If IsDBNull(.Fields("lngFKLUNICode").Value) Then
                        objEmployee.FKLUNICode = -1
                    Else
                        objEmployee.FKLUNICode = .Fields("lngFKLUNICode").Value
                    End If

                    If IsDBNull(.Fields("lngFKLUPayrollStatus").Value) Then
                        objEmployee.FKLUPayrollStatus = -1
                    Else
                        objEmployee.FKLUPayrollStatus = .Fields("lngFKLUPayrollStatus").Value
                    End If

                    If IsDBNull(.Fields("lngFKLUPaymentMethod").Value) Then
                        objEmployee.FKLUPaymentMethod = -1
                    Else
                        objEmployee.FKLUPaymentMethod = .Fields("lngFKLUPaymentMethod").Value
                    End If

                    If IsDBNull(.Fields("lngFKLUVPDBName").Value) Then
                        objEmployee.FKLUVPDBName = -1
                    Else
                        objEmployee.FKLUVPDBName = .Fields("lngFKLUVPDBName").Value
                    End If

                    ' The first bln column. For every bln column a NULL is collapsed to False, so
                    ' a NULL and a stored False look the same on the object. A stored True is the
                    ' only way the property can become True.
                    If IsDBNull(.Fields("blnRecLock").Value) Then
                        objEmployee.RecLock = False
                    Else
                        objEmployee.RecLock = .Fields("blnRecLock").Value
                    End If

                    If IsDBNull(.Fields("blnQPayMode").Value) Then
                        objEmployee.QPayMode = False
                    Else
                        objEmployee.QPayMode = .Fields("blnQPayMode").Value
                    End If

                    ' The first str column. For every str column a NULL becomes an empty string,
                    ' so a NULL and a stored empty string produce the same property value. Text is
                    ' copied as stored, with no trimming or case change.
                    If IsDBNull(.Fields("strStaffNo").Value) Then
                        objEmployee.StaffNo = ""
                    Else
                        objEmployee.StaffNo = .Fields("strStaffNo").Value
                    End If

                    If IsDBNull(.Fields("strCostCode").Value) Then
                        objEmployee.CostCode = ""
                    Else
                        objEmployee.CostCode = .Fields("strCostCode").Value
                    End If

                    ' Surname, forenames and salutation are defaulted separately. A row with only
                    ' a surname gives empty Forenames and Salutation rather than an error.
                    If IsDBNull(.Fields("strSurname").Value) Then
                        objEmployee.Surname = ""
                    Else
                        objEmployee.Surname = .Fields("strSurname").Value
                    End If

                    If IsDBNull(.Fields("strForenames").Value) Then
                        objEmployee.Forenames = ""
                    Else
                        objEmployee.Forenames = .Fields("strForenames").Value
                    End If

                    If IsDBNull(.Fields("strSalutation").Value) Then
                        objEmployee.Salutation = ""
                    Else
                        objEmployee.Salutation = .Fields("strSalutation").Value
                    End If

                    ' Gender is an lng column, so a NULL gives -1, the same placeholder the key
                    ' columns use, rather than 0. Whatever numeric code is stored is copied as it
                    ' is.
                    If IsDBNull(.Fields("lngGender").Value) Then
                        objEmployee.Gender = -1
                    Else
                        objEmployee.Gender = .Fields("lngGender").Value
                    End If

                    If IsDBNull(.Fields("strEmailAddress").Value) Then
                        objEmployee.EmailAddress = ""
                    Else
                        objEmployee.EmailAddress = .Fields("strEmailAddress").Value
                    End If

                    ' The four address lines are copied independently. A NULL second line with a
                    ' filled third line leaves a gap on the object instead of moving later lines
                    ' up.
                    If IsDBNull(.Fields("strAddress1").Value) Then
                        objEmployee.Address1 = ""
                    Else
                        objEmployee.Address1 = .Fields("strAddress1").Value
                    End If

                    If IsDBNull(.Fields("strAddress2").Value) Then
                        objEmployee.Address2 = ""
                    Else
                        objEmployee.Address2 = .Fields("strAddress2").Value
                    End If

                    If IsDBNull(.Fields("strAddress3").Value) Then
                        objEmployee.Address3 = ""
                    Else
                        objEmployee.Address3 = .Fields("strAddress3").Value
                    End If

                    If IsDBNull(.Fields("strAddress4").Value) Then
                        objEmployee.Address4 = ""
                    Else
                        objEmployee.Address4 = .Fields("strAddress4").Value
                    End If

                    If IsDBNull(.Fields("strPostcode").Value) Then
                        objEmployee.Postcode = ""
                    Else
                        objEmployee.Postcode = .Fields("strPostcode").Value
                    End If

                    If IsDBNull(.Fields("strPhoneNumber").Value) Then
                        objEmployee.PhoneNumber = ""
                    Else
                        objEmployee.PhoneNumber = .Fields("strPhoneNumber").Value
                    End If

                    ' Marital status follows the lng rule, so a NULL gives -1. The stored code is
                    ' passed through without being checked against any list of allowed values.
                    If IsDBNull(.Fields("lngMaritalStatus").Value) Then
                        objEmployee.MaritalStatus = -1
                    Else
                        objEmployee.MaritalStatus = .Fields("lngMaritalStatus").Value
                    End If

                    ' The first dtm column. For every dtm column a NULL is replaced by the literal
                    ' #1/1/1800#. VB date literals are always month/day/year, so this is 1 January
                    ' 1800 whatever the machine's locale, and a stored 1 January 1800 cannot be
                    ' told apart from a NULL.
                    If IsDBNull(.Fields("dtmDOB").Value) Then
                        objEmployee.DOB = #1/1/1800#
                    Else
                        objEmployee.DOB = .Fields("dtmDOB").Value
                    End If

                    If IsDBNull(.Fields("dtmJoinDate").Value) Then
                        objEmployee.JoinDate = #1/1/1800#
                    Else
                        objEmployee.JoinDate = .Fields("dtmJoinDate").Value
                    End If

                    ' A NULL leave date gives 1 January 1800 rather than an empty value. Any later
                    ' test of whether the employee has left sees a real date, not a missing one.
                    If IsDBNull(.Fields("dtmLeaveDate").Value) Then
                        objEmployee.LeaveDate = #1/1/1800#
                    Else
                        objEmployee.LeaveDate = .Fields("dtmLeaveDate").Value
                    End If

                    ' The director flag and its date are defaulted independently. A row with
                    ' blnDirector True and a NULL dtmDirectorDate gives Director True and
                    ' DirectorDate 1 January 1800.
                    If IsDBNull(.Fields("blnDirector").Value) Then
                        objEmployee.Director = False
                    Else
                        objEmployee.Director = .Fields("blnDirector").Value
                    End If

                    If IsDBNull(.Fields("dtmDirectorDate").Value) Then
                        objEmployee.DirectorDate = #1/1/1800#
                    Else
                        objEmployee.DirectorDate = .Fields("dtmDirectorDate").Value
                    End If

                    If IsDBNull(.Fields("blnApplyDirectorNIRules").Value) Then
                        objEmployee.ApplyDirectorNIRules = False
                    Else
                        objEmployee.ApplyDirectorNIRules = .Fields("blnApplyDirectorNIRules").Value
                    End If

                    If IsDBNull(.Fields("blnClearDirectorBFNI").Value) Then
                        objEmployee.ClearDirectorBFNI = False
                    Else
                        objEmployee.ClearDirectorBFNI = .Fields("blnClearDirectorBFNI").Value
                    End If

                    ' The current tax code is copied as text, so a NULL gives an empty string. No
                    ' format is checked when copying.
                    If IsDBNull(.Fields("strCurTaxCode").Value) Then
                        objEmployee.CurTaxCode = ""
                    Else
                        objEmployee.CurTaxCode = .Fields("strCurTaxCode").Value
                    End If

                    If IsDBNull(.Fields("blnCumulativeTaxBasis").Value) Then
                        objEmployee.CumulativeTaxBasis = False
                    Else
                        objEmployee.CumulativeTaxBasis = .Fields("blnCumulativeTaxBasis").Value
                    End If

                    ' Calculation type follows the lng rule, so a NULL gives -1, a value outside
                    ' any stored code.
                    If IsDBNull(.Fields("lngCalculationType").Value) Then
                        objEmployee.CalculationType = -1
                    Else
                        objEmployee.CalculationType = .Fields("lngCalculationType").Value
                    End If

                    If IsDBNull(.Fields("strNINumber").Value) Then
                        objEmployee.NINumber = ""
                    Else
                        objEmployee.NINumber = .Fields("strNINumber").Value
                    End If

                    If IsDBNull(.Fields("blnNIHoliday").Value) Then
                        objEmployee.NIHoliday = False
                    Else
                        objEmployee.NIHoliday = .Fields("blnNIHoliday").Value
                    End If

                    If IsDBNull(.Fields("blnNICodeChanged").Value) Then
                        objEmployee.NICodeChanged = False
                    Else
                        objEmployee.NICodeChanged = .Fields("blnNICodeChanged").Value
                    End If

                    If IsDBNull(.Fields("blnProRataFirstPayment").Value) Then
                        objEmployee.ProRataFirstPayment = False
                    Else
                        objEmployee.ProRataFirstPayment = .Fields("blnProRataFirstPayment").Value
                    End If

                    ' The pro-rata flag, type and days are defaulted by their own prefixes. A row
                    ' with all three NULL gives False, -1 and 0, so the three placeholders differ
                    ' even within one group.
                    If IsDBNull(.Fields("lngProRataCalculationType").Value) Then
                        objEmployee.ProRataCalculationType = -1
                    Else
                        objEmployee.ProRataCalculationType = .Fields("lngProRataCalculationType").Value
                    End If

                    ' The first dbl column. For every dbl column a NULL becomes 0, not -1. For
                    ' example, NULL days worked gives ProRataDaysWorked 0, which looks the same as
                    ' a stored zero.
                    If IsDBNull(.Fields("dblProRataDaysWorked").Value) Then
                        objEmployee.ProRataDaysWorked = 0
                    Else
                        objEmployee.ProRataDaysWorked = .Fields("dblProRataDaysWorked").Value
                    End If

                    ' A NULL pay rate gives 0, so a row with no rate and a row with a zero rate
                    ' produce the same object.
                    If IsDBNull(.Fields("dblPayRate").Value) Then
                        objEmployee.PayRate = 0
                    Else
                        objEmployee.PayRate = .Fields("dblPayRate").Value
                    End If

                    If IsDBNull(.Fields("blnSalaried").Value) Then
                        objEmployee.Salaried = False
                    Else
                        objEmployee.Salaried = .Fields("blnSalaried").Value
                    End If

                    If IsDBNull(.Fields("dtmPayDate").Value) Then
                        objEmployee.PayDate = #1/1/1800#
                    Else
                        objEmployee.PayDate = .Fields("dtmPayDate").Value
                    End If

                    ' Standard hours follow the dbl rule. Fractional values such as 37.5 are kept
                    ' as long as the property's type holds them.
                    If IsDBNull(.Fields("dblStdHours").Value) Then
                        objEmployee.StdHours = 0
                    Else
                        objEmployee.StdHours = .Fields("dblStdHours").Value
                    End If

                    If IsDBNull(.Fields("blnPayOvertime").Value) Then
                        objEmployee.PayOvertime = False
                    Else
                        objEmployee.PayOvertime = .Fields("blnPayOvertime").Value
                    End If

                    If IsDBNull(.Fields("blnStudentLoan").Value) Then
                        objEmployee.StudentLoan = False
                    Else
                        objEmployee.StudentLoan = .Fields("blnStudentLoan").Value
                    End If

                    ' The WM columns from here through lngLastTaxWM follow the lng rule, so a NULL
                    ' period gives -1. That keeps it apart from a stored period 0 if one exists.
                    If IsDBNull(.Fields("lngCurTaxPeriodWM").Value) Then
                        objEmployee.CurTaxPeriodWM = -1
                    Else
                        objEmployee.CurTaxPeriodWM = .Fields("lngCurTaxPeriodWM").Value
                    End If

                    If IsDBNull(.Fields("lngCurTaxAtWM").Value) Then
                        objEmployee.CurTaxAtWM = -1
                    Else
                        objEmployee.CurTaxAtWM = .Fields("lngCurTaxAtWM").Value
                    End If

                    If IsDBNull(.Fields("lngLastPayWM").Value) Then
                        objEmployee.LastPayWM = -1
                    Else
                        objEmployee.LastPayWM = .Fields("lngLastPayWM").Value
                    End If

                    If IsDBNull(.Fields("lngLastTaxWM").Value) Then
                        objEmployee.LastTaxWM = -1
                    Else
                        objEmployee.LastTaxWM = .Fields("lngLastTaxWM").Value
                    End If

                    ' The last pay status is an lng code, so a NULL gives -1. It is copied without
                    ' comparison to the WM columns above.
                    If IsDBNull(.Fields("lngLastPayStatus").Value) Then
                        objEmployee.LastPayStatus = -1
                    Else
                        objEmployee.LastPayStatus = .Fields("lngLastPayStatus").Value
                    End If

                    If IsDBNull(.Fields("blnSSPAllowed").Value) Then
                        objEmployee.SSPAllowed = False
                    Else
                        objEmployee.SSPAllowed = .Fields("blnSSPAllowed").Value
                    End If

                    ' A NULL SSP start date gives 1 January 1800 even when blnSSPAllowed is True.
                    ' The allowed flag and the start date are never reconciled here.
                    If IsDBNull(.Fields("dtmSSPStartDate").Value) Then
                        objEmployee.SSPStartDate = #1/1/1800#
                    Else
                        objEmployee.SSPStartDate = .Fields("dtmSSPStartDate").Value
                    End If

                    ' Qualifying days use the lng placeholder -1 for NULL, which differs from a
                    ' stored 0 days.
                    If IsDBNull(.Fields("lngSSPQualifyingDays").Value) Then
                        objEmployee.SSPQualifyingDays = -1
                    Else
                        objEmployee.SSPQualifyingDays = .Fields("lngSSPQualifyingDays").Value
                    End If

                    If IsDBNull(.Fields("blnHolidayHours").Value) Then
                        objEmployee.HolidayHours = False
                    Else
                        objEmployee.HolidayHours = .Fields("blnHolidayHours").Value
                    End If

                    ' The holiday allowance, taken and GP percentage columns all follow the dbl
                    ' rule, so a NULL gives 0. For example, allowance 20 with a NULL taken column
                    ' gives HolsAllowance 20 and HolsTaken 0.
                    If IsDBNull(.Fields("dblHolsAllowance").Value) Then
                        objEmployee.HolsAllowance = 0
                    Else
                        objEmployee.HolsAllowance = .Fields("dblHolsAllowance").Value
                    End If

                    If IsDBNull(.Fields("dblHolsTaken").Value) Then
                        objEmployee.HolsTaken = 0
                    Else
                        objEmployee.HolsTaken = .Fields("dblHolsTaken").Value
                    End If

                    If IsDBNull(.Fields("dblHolidayGPPer").Value) Then
                        objEmployee.HolidayGPPer = 0
                    Else
                        objEmployee.HolidayGPPer = .Fields("dblHolidayGPPer").Value
                    End If

                    If IsDBNull(.Fields("blnPensWks").Value) Then
                        objEmployee.PensWks = False
                    Else
                        objEmployee.PensWks = .Fields("blnPensWks").Value
                    End If

                    ' The P45 gross pay and tax columns are doubles defaulting to 0. A NULL here
                    ' gives the same object as a P45 entered with zero figures.
                    If IsDBNull(.Fields("dblP45GP").Value) Then
                        objEmployee.P45GP = 0
                    Else
                        objEmployee.P45GP = .Fields("dblP45GP").Value
                    End If

                    If IsDBNull(.Fields("dblP45Tax").Value) Then
                        objEmployee.P45Tax = 0
                    Else
                        objEmployee.P45Tax = .Fields("dblP45Tax").Value
                    End If

                    If IsDBNull(.Fields("blnPaid").Value) Then
                        objEmployee.Paid = False
                    Else
                        objEmployee.Paid = .Fields("blnPaid").Value
                    End If

                    If IsDBNull(.Fields("blnIR35").Value) Then
                        objEmployee.IR35 = False
                    Else
                        objEmployee.IR35 = .Fields("blnIR35").Value
                    End If

                    ' Notes are free text and follow the str rule, so a NULL gives an empty
                    ' string. Long text is copied in full into the property.
                    If IsDBNull(.Fields("strNotes").Value) Then
                        objEmployee.Notes = ""
                    Else
                        objEmployee.Notes = .Fields("strNotes").Value
                    End If

                    ' Locked, LockedDate and LockedBy are three separate columns defaulted on
                    ' their own. A row locked with a NULL date and NULL user gives Locked True,
                    ' LockedDate 1 January 1800 and LockedBy empty.
                    If IsDBNull(.Fields("blnLocked").Value) Then
                        objEmployee.Locked = False
                    Else
                        objEmployee.Locked = .Fields("blnLocked").Value
                    End If

                    If IsDBNull(.Fields("dtmLockedDate").Value) Then
                        objEmployee.LockedDate = #1/1/1800#
                    Else
                        objEmployee.LockedDate = .Fields("dtmLockedDate").Value
                    End If

                    If IsDBNull(.Fields("strLockedBy").Value) Then
                        objEmployee.LockedBy = ""
                    Else
                        objEmployee.LockedBy = .Fields("strLockedBy").Value
                    End If

                    ' Creation and modification dates are copied as stored. Neither is set to the
                    ' current time here, so a NULL stays the 1800 placeholder.
                    If IsDBNull(.Fields("dtmCreationDate").Value) Then
                        objEmployee.CreationDate = #1/1/1800#
                    Else
                        objEmployee.CreationDate = .Fields("dtmCreationDate").Value
                    End If

                    If IsDBNull(.Fields("dtmModificationDate").Value) Then
                        objEmployee.ModificationDate = #1/1/1800#
                    Else
                        objEmployee.ModificationDate = .Fields("dtmModificationDate").Value
                    End If

                    ' StartPayWM follows the lng rule like the other WM columns, so a NULL gives
                    ' -1.
                    If IsDBNull(.Fields("lngStartPayWM").Value) Then
                        objEmployee.StartPayWM = -1
                    Else
                        objEmployee.StartPayWM = .Fields("lngStartPayWM").Value
                    End If

                    ' Salary is a dbl column, so a NULL gives 0, while the related blnSalaried
                    ' above gives False. Both are defaulted separately.
                    If IsDBNull(.Fields("dblSalary").Value) Then
                        objEmployee.Salary = 0
                    Else
                        objEmployee.Salary = .Fields("dblSalary").Value
                    End If

                    If IsDBNull(.Fields("strIRPRNumber").Value) Then
                        objEmployee.IRPRNumber = ""
                    Else
                        objEmployee.IRPRNumber = .Fields("strIRPRNumber").Value
                    End If

                    ' The SSP week count is an lng column, so a NULL gives -1, unlike the dbl
                    ' holiday counts, which give 0.
                    If IsDBNull(.Fields("lngNoWeeksSSP").Value) Then
                        objEmployee.NoWeeksSSP = -1
                    Else
                        objEmployee.NoWeeksSSP = .Fields("lngNoWeeksSSP").Value
                    End If

                    If IsDBNull(.Fields("dtmLastPIWDate").Value) Then
                        objEmployee.LastPIWDate = #1/1/1800#
                    Else
                        objEmployee.LastPIWDate = .Fields("dtmLastPIWDate").Value
                    End If

                    ' The three holiday-change flags from here to blnRecalcHolCredits are each
                    ' collapsed to False on NULL. No flag is derived from another.
                    If IsDBNull(.Fields("blnHolCreditsChanged").Value) Then
                        objEmployee.HolCreditsChanged = False
                    Else
                        objEmployee.HolCreditsChanged = .Fields("blnHolCreditsChanged").Value
                    End If

                    If IsDBNull(.Fields("blnHolDaysChanged").Value) Then
                        objEmployee.HolDaysChanged = False
                    Else
                        objEmployee.HolDaysChanged = .Fields("blnHolDaysChanged").Value
                    End If

                    If IsDBNull(.Fields("blnRecalcHolCredits").Value) Then
                        objEmployee.RecalcHolCredits = False
                    Else
                        objEmployee.RecalcHolCredits = .Fields("blnRecalcHolCredits").Value
                    End If

                    ' The six BF and CF holiday credit columns are doubles defaulted to 0 one by
                    ' one. For example, BF accrued NULL and CF accrued 4.5 gives
                    ' BFHolidayCreditsAccrued 0 and CFHolidayCreditsAccrued 4.5, and no total is
                    ' computed.
                    If IsDBNull(.Fields("dblBFHolidayCreditsAccrued").Value) Then
                        objEmployee.BFHolidayCreditsAccrued = 0
                    Else
                        objEmployee.BFHolidayCreditsAccrued = .Fields("dblBFHolidayCreditsAccrued").Value
                    End If

                    If IsDBNull(.Fields("dblCFHolidayCreditsAccrued").Value) Then
                        objEmployee.CFHolidayCreditsAccrued = 0
                    Else
                        objEmployee.CFHolidayCreditsAccrued = .Fields("dblCFHolidayCreditsAccrued").Value
                    End If

                    If IsDBNull(.Fields("dblBFHolidayCreditsTaken").Value) Then
                        objEmployee.BFHolidayCreditsTaken = 0
                    Else
                        objEmployee.BFHolidayCreditsTaken = .Fields("dblBFHolidayCreditsTaken").Value
                    End If

                    If IsDBNull(.Fields("dblCFHolidayCreditsTaken").Value) Then
                        objEmployee.CFHolidayCreditsTaken = 0
                    Else
                        objEmployee.CFHolidayCreditsTaken = .Fields("dblCFHolidayCreditsTaken").Value
                    End If

                    ' The adjustment pair follows the same dbl rule. A negative stored adjustment
                    ' such as -2 is copied as -2, since only NULL is replaced.
                    If IsDBNull(.Fields("dblBFHolidayCreditsAdjustment").Value) Then
                        objEmployee.BFHolidayCreditsAdjustment = 0
                    Else
                        objEmployee.BFHolidayCreditsAdjustment = .Fields("dblBFHolidayCreditsAdjustment").Value
                    End If

                    If IsDBNull(.Fields("dblCFHolidayCreditsAdjustment").Value) Then
                        objEmployee.CFHolidayCreditsAdjustment = 0
                    Else
                        objEmployee.CFHolidayCreditsAdjustment = .Fields("dblCFHolidayCreditsAdjustment").Value
                    End If

                    ' The student loan start date is defaulted on its own. It does not depend on
                    ' the blnStudentLoan flag read earlier.
                    If IsDBNull(.Fields("dtmStudentLoanStartDate").Value) Then
                        objEmployee.StudentLoanStartDate = #1/1/1800#
                    Else
                        objEmployee.StudentLoanStartDate = .Fields("dtmStudentLoanStartDate").Value
                    End If

                    ' Pay frequency is another FKLU key, defaulting to -1 like the key columns
                    ' near the top of the loop.
                    If IsDBNull(.Fields("lngFKLUPayFrequency").Value) Then
                        objEmployee.FKLUPayFrequency = -1
                    Else
                        objEmployee.FKLUPayFrequency = .Fields("lngFKLUPayFrequency").Value
                    End If

                    If IsDBNull(.Fields("lngCityEmployeeCode").Value) Then
                        objEmployee.CityEmployeeCode = -1
                    Else
                        objEmployee.CityEmployeeCode = .Fields("lngCityEmployeeCode").Value
                    End If

                    ' The three printed flags from here through blnP60Printed are each False on
                    ' NULL. A NULL and an explicit not-printed value are therefore the same.
                    If IsDBNull(.Fields("blnP14P60Printed").Value) Then
                        objEmployee.P14P60Printed = False
                    Else
                        objEmployee.P14P60Printed = .Fields("blnP14P60Printed").Value
                    End If

                    If IsDBNull(.Fields("blnIRRemittancePrinted").Value) Then
                        objEmployee.IRRemittancePrinted = False
                    Else
                        objEmployee.IRRemittancePrinted = .Fields("blnIRRemittancePrinted").Value
                    End If

                    If IsDBNull(.Fields("blnP60Printed").Value) Then
                        objEmployee.P60Printed = False
                    Else
                        objEmployee.P60Printed = .Fields("blnP60Printed").Value
                    End If

                    If IsDBNull(.Fields("strEmailPassword").Value) Then
                        objEmployee.EmailPassword = ""
                    Else
                        objEmployee.EmailPassword = .Fields("strEmailPassword").Value
                    End If

                    ' Payment type uses the lng rule, with -1 for NULL. It is read separately from
                    ' lngFKLUPaymentMethod above.
                    If IsDBNull(.Fields("lngPaymentType").Value) Then
                        objEmployee.PaymentType = -1
                    Else
                        objEmployee.PaymentType = .Fields("lngPaymentType").Value
                    End If

                    If IsDBNull(.Fields("blnFurtherPaymentToBeMade").Value) Then
                        objEmployee.FurtherPaymentToBeMade = False
                    Else
                        objEmployee.FurtherPaymentToBeMade = .Fields("blnFurtherPaymentToBeMade").Value
                    End If

                    If IsDBNull(.Fields("blnP38Sdeclaration").Value) Then
                        objEmployee.P38Sdeclaration = False
                    Else
                        objEmployee.P38Sdeclaration = .Fields("blnP38Sdeclaration").Value
                    End If

                    ' A NULL P45 entered date gives 1 January 1800 even when the P45 pay and tax
                    ' figures above are non-zero.
                    If IsDBNull(.Fields("dtmP45EnteredDate").Value) Then
                        objEmployee.P45EnteredDate = #1/1/1800#
                    Else
                        objEmployee.P45EnteredDate = .Fields("dtmP45EnteredDate").Value
                    End If

                    ' The correlation ID, status and error columns come in groups for P451, WNU,
                    ' CIS, P46Pen and NVR. Each member is a str column defaulted to an empty
                    ' string on its own, so a status can be present while its correlation ID is
                    ' empty.
                    If IsDBNull(.Fields("strP451CorrelationID").Value) Then
                        objEmployee.P451CorrelationID = ""
                    Else
                        objEmployee.P451CorrelationID = .Fields("strP451CorrelationID").Value
                    End If

                    If IsDBNull(.Fields("strP451Status").Value) Then
                        objEmployee.P451Status = ""
                    Else
                        objEmployee.P451Status = .Fields("strP451Status").Value
                    End If

                    ' The WNU due flag is a bln column, separate from its text columns just below.
                    If IsDBNull(.Fields("blnWNUDue").Value) Then
                        objEmployee.WNUDue = False
                    Else
                        objEmployee.WNUDue = .Fields("blnWNUDue").Value
                    End If

                    If IsDBNull(.Fields("strWNUCorrelationID").Value) Then
                        objEmployee.WNUCorrelationID = ""
                    Else
                        objEmployee.WNUCorrelationID = .Fields("strWNUCorrelationID").Value
                    End If

                    If IsDBNull(.Fields("strWNUStatus").Value) Then
                        objEmployee.WNUStatus = ""
                    Else
                        objEmployee.WNUStatus = .Fields("strWNUStatus").Value
                    End If

                    ' The five user-defined flags are copied one by one with the bln rule. Adding
                    ' a sixth needs a new block like these and a matching column and property.
                    If IsDBNull(.Fields("blnUserDefinedFlag1").Value) Then
                        objEmployee.UserDefinedFlag1 = False
                    Else
                        objEmployee.UserDefinedFlag1 = .Fields("blnUserDefinedFlag1").Value
                    End If

                    If IsDBNull(.Fields("blnUserDefinedFlag2").Value) Then
                        objEmployee.UserDefinedFlag2 = False
                    Else
                        objEmployee.UserDefinedFlag2 = .Fields("blnUserDefinedFlag2").Value
                    End If

                    If IsDBNull(.Fields("blnUserDefinedFlag3").Value) Then
                        objEmployee.UserDefinedFlag3 = False
                    Else
                        objEmployee.UserDefinedFlag3 = .Fields("blnUserDefinedFlag3").Value
                    End If

                    If IsDBNull(.Fields("blnUserDefinedFlag4").Value) Then
                        objEmployee.UserDefinedFlag4 = False
                    Else
                        objEmployee.UserDefinedFlag4 = .Fields("blnUserDefinedFlag4").Value
                    End If

                    If IsDBNull(.Fields("blnUserDefinedFlag5").Value) Then
                        objEmployee.UserDefinedFlag5 = False
                    Else
                        objEmployee.UserDefinedFlag5 = .Fields("blnUserDefinedFlag5").Value
                    End If

                    ' The new tax code, its basis flag and its effective date are defaulted by
                    ' their own prefixes. A row with all three NULL gives an empty string, False
                    ' and 1 January 1800.
                    If IsDBNull(.Fields("strNewTaxCode").Value) Then
                        objEmployee.NewTaxCode = ""
                    Else
                        objEmployee.NewTaxCode = .Fields("strNewTaxCode").Value
                    End If

                    If IsDBNull(.Fields("blnNewTaxCodeTaxBasis").Value) Then
                        objEmployee.NewTaxCodeTaxBasis = False
                    Else
                        objEmployee.NewTaxCodeTaxBasis = .Fields("blnNewTaxCodeTaxBasis").Value
                    End If

                    If IsDBNull(.Fields("dtmNewTaxCodeEffectiveDate").Value) Then
                        objEmployee.NewTaxCodeEffectiveDate = #1/1/1800#
                    Else
                        objEmployee.NewTaxCodeEffectiveDate = .Fields("dtmNewTaxCodeEffectiveDate").Value
                    End If

                    ' The student loan stop date is independent of the start date above. Both can
                    ' hold the 1800 placeholder at once.
                    If IsDBNull(.Fields("dtmSLoanStopDate").Value) Then
                        objEmployee.SLoanStopDate = #1/1/1800#
                    Else
                        objEmployee.SLoanStopDate = .Fields("dtmSLoanStopDate").Value
                    End If

                    If IsDBNull(.Fields("strP451Error").Value) Then
                        objEmployee.P451Error = ""
                    Else
                        objEmployee.P451Error = .Fields("strP451Error").Value
                    End If

                    If IsDBNull(.Fields("strWNUError").Value) Then
                        objEmployee.WNUError = ""
                    Else
                        objEmployee.WNUError = .Fields("strWNUError").Value
                    End If

                    ' The old staff number is copied as text. No comparison with strStaffNo is
                    ' made.
                    If IsDBNull(.Fields("strOldStaffNo").Value) Then
                        objEmployee.OldStaffNo = ""
                    Else
                        objEmployee.OldStaffNo = .Fields("strOldStaffNo").Value
                    End If

                    ' This UTR column has the dbl prefix, so a NULL gives 0, and the stored number
                    ' passes through a floating-point conversion.
                    If IsDBNull(.Fields("dblSubContractorUTR").Value) Then
                        objEmployee.SubContractorUTR = 0
                    Else
                        objEmployee.SubContractorUTR = .Fields("dblSubContractorUTR").Value
                    End If

                    If IsDBNull(.Fields("strTradingName").Value) Then
                        objEmployee.TradingName = ""
                    Else
                        objEmployee.TradingName = .Fields("strTradingName").Value
                    End If

                    ' Company registration and verification numbers are str columns, so a NULL
                    ' gives an empty string and stored leading zeros survive.
                    If IsDBNull(.Fields("strCompanyRegistrationNumber").Value) Then
                        objEmployee.CompanyRegistrationNumber = ""
                    Else
                        objEmployee.CompanyRegistrationNumber = .Fields("strCompanyRegistrationNumber").Value
                    End If

                    If IsDBNull(.Fields("strSubcontractorVerificationNumber").Value) Then
                        objEmployee.SubcontractorVerificationNumber = ""
                    Else
                        objEmployee.SubcontractorVerificationNumber = .Fields("strSubcontractorVerificationNumber").Value
                    End If

                    ' Tax treatment follows the lng rule, so a NULL gives -1.
                    If IsDBNull(.Fields("lngTaxTreatment").Value) Then
                        objEmployee.TaxTreatment = -1
                    Else
                        objEmployee.TaxTreatment = .Fields("lngTaxTreatment").Value
                    End If

                    If IsDBNull(.Fields("strCISCorrelationID").Value) Then
                        objEmployee.CISCorrelationID = ""
                    Else
                        objEmployee.CISCorrelationID = .Fields("strCISCorrelationID").Value
                    End If

                    If IsDBNull(.Fields("strCISStatus").Value) Then
                        objEmployee.CISStatus = ""
                    Else
                        objEmployee.CISStatus = .Fields("strCISStatus").Value
                    End If

                    If IsDBNull(.Fields("strCISError").Value) Then
                        objEmployee.CISError = ""
                    Else
                        objEmployee.CISError = .Fields("strCISError").Value
                    End If

                    ' Business type is an lng code defaulting to -1. The partnership UTR and name
                    ' below are read whatever its value.
                    If IsDBNull(.Fields("lngBusinessType").Value) Then
                        objEmployee.BusinessType = -1
                    Else
                        objEmployee.BusinessType = .Fields("lngBusinessType").Value
                    End If

                    ' The partnership UTR is a dbl column like SubContractorUTR, so a NULL gives
                    ' 0.
                    If IsDBNull(.Fields("dblPartnershipUTR").Value) Then
                        objEmployee.PartnershipUTR = 0
                    Else
                        objEmployee.PartnershipUTR = .Fields("dblPartnershipUTR").Value
                    End If

                    If IsDBNull(.Fields("strPartnershipName").Value) Then
                        objEmployee.PartnershipName = ""
                    Else
                        objEmployee.PartnershipName = .Fields("strPartnershipName").Value
                    End If

                    ' The P6 details and subcontractor flags are each False on NULL.
                    If IsDBNull(.Fields("blnP6Details").Value) Then
                        objEmployee.P6Details = False
                    Else
                        objEmployee.P6Details = .Fields("blnP6Details").Value
                    End If

                    If IsDBNull(.Fields("blnSubcontractor").Value) Then
                        objEmployee.Subcontractor = False
                    Else
                        objEmployee.Subcontractor = .Fields("blnSubcontractor").Value
                    End If

                    ' Column and property names are matched character for character, here and
                    ' everywhere in the loop. Renaming the column requires the same change to this
                    ' string, or the lookup fails and enters ErrorHandler.
                    If IsDBNull(.Fields("strHRVerificatioNo").Value) Then
                        objEmployee.HRVerificatioNo = ""
                    Else
                        objEmployee.HRVerificatioNo = .Fields("strHRVerificatioNo").Value
                    End If

                    ' The P453 and P46 received columns are dates, so a NULL gives 1 January 1800
                    ' rather than False.
                    If IsDBNull(.Fields("dtmP453Received").Value) Then
                        objEmployee.P453Received = #1/1/1800#
                    Else
                        objEmployee.P453Received = .Fields("dtmP453Received").Value
                    End If

                    If IsDBNull(.Fields("dtmP46Received").Value) Then
                        objEmployee.P46Received = #1/1/1800#
                    Else
                        objEmployee.P46Received = .Fields("dtmP46Received").Value
                    End If

                    If IsDBNull(.Fields("blnSpouseBereaved").Value) Then
                        objEmployee.SpouseBereaved = False
                    Else
                        objEmployee.SpouseBereaved = .Fields("blnSpouseBereaved").Value
                    End If

                    If IsDBNull(.Fields("strP46PenCorrId").Value) Then
                        objEmployee.P46PenCorrId = ""
                    Else
                        objEmployee.P46PenCorrId = .Fields("strP46PenCorrId").Value
                    End If

                    If IsDBNull(.Fields("strP46PenStatus").Value) Then
                        objEmployee.P46PenStatus = ""
                    Else
                        objEmployee.P46PenStatus = .Fields("strP46PenStatus").Value
                    End If

                    If IsDBNull(.Fields("strP46PenError").Value) Then
                        objEmployee.P46PenError = ""
                    Else
                        objEmployee.P46PenError = .Fields("strP46PenError").Value
                    End If

                    ' The reset-holiday-credits flag is read only. Nothing in this method acts on
                    ' it or changes the credit figures above.
                    If IsDBNull(.Fields("blnResetHolidayCredits").Value) Then
                        objEmployee.ResetHolidayCredits = False
                    Else
                        objEmployee.ResetHolidayCredits = .Fields("blnResetHolidayCredits").Value
                    End If

                    ' TUPE is a dtm column, so it takes the 1800 date placeholder, not a Boolean.
                    If IsDBNull(.Fields("dtmTUPE").Value) Then
                        objEmployee.TUPE = #1/1/1800#
                    Else
                        objEmployee.TUPE = .Fields("dtmTUPE").Value
                    End If

                    ' The second phone number is independent of the first. Either can be empty
                    ' while the other is set.
                    If IsDBNull(.Fields("strPhoneNumber2").Value) Then
                        objEmployee.PhoneNumber2 = ""
                    Else
                        objEmployee.PhoneNumber2 = .Fields("strPhoneNumber2").Value
                    End If

                    If IsDBNull(.Fields("blnApprentice").Value) Then
                        objEmployee.Apprentice = False
                    Else
                        objEmployee.Apprentice = .Fields("blnApprentice").Value
                    End If

                    ' The effective date of the current tax code is separate from the NewTaxCode
                    ' date read earlier.
                    If IsDBNull(.Fields("dtmEffectiveDateOfCurrentTaxCode").Value) Then
                        objEmployee.EffectiveDateOfCurrentTaxCode = #1/1/1800#
                    Else
                        objEmployee.EffectiveDateOfCurrentTaxCode = .Fields("dtmEffectiveDateOfCurrentTaxCode").Value
                    End If

                    If IsDBNull(.Fields("blnMigrationDone").Value) Then
                        objEmployee.MigrationDone = False
                    Else
                        objEmployee.MigrationDone = .Fields("blnMigrationDone").Value
                    End If

                    If IsDBNull(.Fields("strOldIRPRNo").Value) Then
                        objEmployee.OldIRPRNo = ""
                    Else
                        objEmployee.OldIRPRNo = .Fields("strOldIRPRNo").Value
                    End If

                    ' The passport number and foreign country are str columns, so a NULL gives an
                    ' empty string.
                    If IsDBNull(.Fields("strPassportNo").Value) Then
                        objEmployee.PassportNo = ""
                    Else
                        objEmployee.PassportNo = .Fields("strPassportNo").Value
                    End If

                    If IsDBNull(.Fields("strForeignCountry").Value) Then
                        objEmployee.ForeignCountry = ""
                    Else
                        objEmployee.ForeignCountry = .Fields("strForeignCountry").Value
                    End If

                    If IsDBNull(.Fields("blnIrregularPayment").Value) Then
                        objEmployee.IrregularPayment = False
                    Else
                        objEmployee.IrregularPayment = .Fields("blnIrregularPayment").Value
                    End If

                    ' Despite describing hours, this column has the str prefix, so a NULL gives an
                    ' empty string and the value is kept as text, not as a number.
                    If IsDBNull(.Fields("strNormalHoursWorked").Value) Then
                        objEmployee.NormalHoursWorked = ""
                    Else
                        objEmployee.NormalHoursWorked = .Fields("strNormalHoursWorked").Value
                    End If

                    If IsDBNull(.Fields("blnFPSSubmitted").Value) Then
                        objEmployee.FPSSubmitted = False
                    Else
                        objEmployee.FPSSubmitted = .Fields("blnFPSSubmitted").Value
                    End If

                    ' Each date from here through the opt-in and enrolment columns takes the 1800
                    ' placeholder independently. A row may mix real dates and placeholders freely.
                    If IsDBNull(.Fields("dtmLongTermSicknessenddate").Value) Then
                        objEmployee.LongTermSicknessenddate = #1/1/1800#
                    Else
                        objEmployee.LongTermSicknessenddate = .Fields("dtmLongTermSicknessenddate").Value
                    End If

                    If IsDBNull(.Fields("dtmWorkerPostponeDate").Value) Then
                        objEmployee.WorkerPostponeDate = #1/1/1800#
                    Else
                        objEmployee.WorkerPostponeDate = .Fields("dtmWorkerPostponeDate").Value
                    End If

                    If IsDBNull(.Fields("dtmJobholderOptOut").Value) Then
                        objEmployee.JobholderOptOut = #1/1/1800#
                    Else
                        objEmployee.JobholderOptOut = .Fields("dtmJobholderOptOut").Value
                    End If

                    If IsDBNull(.Fields("dtmOptInEnrolment").Value) Then
                        objEmployee.OptInEnrolment = #1/1/1800#
                    Else
                        objEmployee.OptInEnrolment = .Fields("dtmOptInEnrolment").Value
                    End If

                    ' The NVR correlation ID and status follow the str rule and have no error
                    ' column among those read.
                    If IsDBNull(.Fields("strNVRCorrID").Value) Then
                        objEmployee.NVRCorrID = ""
                    Else
                        objEmployee.NVRCorrID = .Fields("strNVRCorrID").Value
                    End If

                    If IsDBNull(.Fields("strNVRStatus").Value) Then
                        objEmployee.NVRStatus = ""
                    Else
                        objEmployee.NVRStatus = .Fields("strNVRStatus").Value
                    End If

                    If IsDBNull(.Fields("blnCasualWorker").Value) Then
                        objEmployee.CasualWorker = False
                    Else
                        objEmployee.CasualWorker = .Fields("blnCasualWorker").Value
                    End If

                    ' The AE category and pension scheme type are lng columns, so a NULL gives -1.
                    If IsDBNull(.Fields("lngAECategory").Value) Then
                        objEmployee.AECategory = -1
                    Else
                        objEmployee.AECategory = .Fields("lngAECategory").Value
                    End If

                    If IsDBNull(.Fields("lngFKLUPensionSchemeType").Value) Then
                        objEmployee.FKLUPensionSchemeType = -1
                    Else
                        objEmployee.FKLUPensionSchemeType = .Fields("lngFKLUPensionSchemeType").Value
                    End If

                    ' The property name matches the column suffix exactly, so both must change
                    ' together.
                    If IsDBNull(.Fields("blnExludedFromAE").Value) Then
                        objEmployee.ExludedFromAE = False
                    Else
                        objEmployee.ExludedFromAE = .Fields("blnExludedFromAE").Value
                    End If

                    If IsDBNull(.Fields("blnEmpInQualifyingSchemePriorToStaging").Value) Then
                        objEmployee.EmpInQualifyingSchemePriorToStaging = False
                    Else
                        objEmployee.EmpInQualifyingSchemePriorToStaging = .Fields("blnEmpInQualifyingSchemePriorToStaging").Value
                    End If

                    ' This taxable pay figure is a dbl column, so a NULL gives 0.
                    If IsDBNull(.Fields("dblEYUTaxablePay").Value) Then
                        objEmployee.EYUTaxablePay = 0
                    Else
                        objEmployee.EYUTaxablePay = .Fields("dblEYUTaxablePay").Value
                    End If

                    If IsDBNull(.Fields("dtmAssessAfterOptIn").Value) Then
                        objEmployee.AssessAfterOptIn = #1/1/1800#
                    Else
                        objEmployee.AssessAfterOptIn = .Fields("dtmAssessAfterOptIn").Value
                    End If

                    If IsDBNull(.Fields("blnEJTriggeredDuringQualifyingPension").Value) Then
                        objEmployee.EJTriggeredDuringQualifyingPension = False
                    Else
                        objEmployee.EJTriggeredDuringQualifyingPension = .Fields("blnEJTriggeredDuringQualifyingPension").Value
                    End If

                    ' The postponement end date and the two opt-out and contribution dates are
                    ' read separately. They are not ordered or checked against each other.
                    If IsDBNull(.Fields("dtmEmpPostponementEndDate").Value) Then
                        objEmployee.EmpPostponementEndDate = #1/1/1800#
                    Else
                        objEmployee.EmpPostponementEndDate = .Fields("dtmEmpPostponementEndDate").Value
                    End If

                    If IsDBNull(.Fields("dtmDateEmpLastOptedOut").Value) Then
                        objEmployee.DateEmpLastOptedOut = #1/1/1800#
                    Else
                        objEmployee.DateEmpLastOptedOut = .Fields("dtmDateEmpLastOptedOut").Value
                    End If

                    If IsDBNull(.Fields("dtmDateEmpCeasedContribs").Value) Then
                        objEmployee.DateEmpCeasedContribs = #1/1/1800#
                    Else
                        objEmployee.DateEmpCeasedContribs = .Fields("dtmDateEmpCeasedContribs").Value
                    End If

                    ' The qualifying-scheme and active-pension flags are each False on NULL. Both
                    ' can be True at once, since no rule links them here.
                    If IsDBNull(.Fields("blnAlreadyInQualifyingScheme").Value) Then
                        objEmployee.AlreadyInQualifyingScheme = False
                    Else
                        objEmployee.AlreadyInQualifyingScheme = .Fields("blnAlreadyInQualifyingScheme").Value
                    End If

                    If IsDBNull(.Fields("blnActiveAEPension").Value) Then
                        objEmployee.ActiveAEPension = False
                    Else
                        objEmployee.ActiveAEPension = .Fields("blnActiveAEPension").Value
                    End If

                    If IsDBNull(.Fields("blnImpracticalToReportWork").Value) Then
                        objEmployee.ImpracticalToReportWork = False
                    Else
                        objEmployee.ImpracticalToReportWork = .Fields("blnImpracticalToReportWork").Value
                    End If

                    ' The opt-out reference is a str column, so a NULL gives an empty string,
                    ' unlike the opt-out dates, which take 1800.
                    If IsDBNull(.Fields("strOptoutRef").Value) Then
                        objEmployee.OptoutRef = ""
                    Else
                        objEmployee.OptoutRef = .Fields("strOptoutRef").Value
                    End If

                    If IsDBNull(.Fields("blnOldPayrollIDUnknown").Value) Then
                        objEmployee.OldPayrollIDUnknown = False
                    Else
                        objEmployee.OldPayrollIDUnknown = .Fields("blnOldPayrollIDUnknown").Value
                    End If

                    ' The EJ postponement date is separate from dtmEmpPostponementEndDate and
                    ' dtmWorkerPostponeDate above. All three can hold different values.
                    If IsDBNull(.Fields("dtmEJPostponementDate").Value) Then
                        objEmployee.EJPostponementDate = #1/1/1800#
                    Else
                        objEmployee.EJPostponementDate = .Fields("dtmEJPostponementDate").Value
                    End If

                    If IsDBNull(.Fields("blnQualTransferToAE").Value) Then
                        objEmployee.QualTransferToAE = False
                    Else
                        objEmployee.QualTransferToAE = .Fields("blnQualTransferToAE").Value
                    End If

                    If IsDBNull(.Fields("blnPostponementLetterReceived").Value) Then
                        objEmployee.PostponementLetterReceived = False
                    Else
                        objEmployee.PostponementLetterReceived = .Fields("blnPostponementLetterReceived").Value
                    End If

                    If IsDBNull(.Fields("blnPensionProviderNotifiedLeaver").Value) Then
                        objEmployee.PensionProviderNotifiedLeaver = False
                    Else
                        objEmployee.PensionProviderNotifiedLeaver = .Fields("blnPensionProviderNotifiedLeaver").Value
                    End If

                    If IsDBNull(.Fields("dtmContractualEnrolment").Value) Then
                        objEmployee.ContractualEnrolment = #1/1/1800#
                    Else
                        objEmployee.ContractualEnrolment = .Fields("dtmContractualEnrolment").Value
                    End If

                    ' The record type and retirement age are lng columns, so a NULL retirement age
                    ' gives -1 rather than 0.
                    If IsDBNull(.Fields("lngNOWPensionRecordType").Value) Then
                        objEmployee.NOWPensionRecordType = -1
                    Else
                        objEmployee.NOWPensionRecordType = .Fields("lngNOWPensionRecordType").Value
                    End If

                    If IsDBNull(.Fields("lngRetirementAge").Value) Then
                        objEmployee.RetirementAge = -1
                    Else
                        objEmployee.RetirementAge = .Fields("lngRetirementAge").Value
                    End If

                    ' The AE scheme join date and eligible date are dtm columns and each take the
                    ' 1800 placeholder on NULL.
                    If IsDBNull(.Fields("dtmAESchemeJoinDate").Value) Then
                        objEmployee.AESchemeJoinDate = #1/1/1800#
                    Else
                        objEmployee.AESchemeJoinDate = .Fields("dtmAESchemeJoinDate").Value
                    End If

                    If IsDBNull(.Fields("dtmAEEmployeeEligibleDate").Value) Then
                        objEmployee.AEEmployeeEligibleDate = #1/1/1800#
                    Else
                        objEmployee.AEEmployeeEligibleDate = .Fields("dtmAEEmployeeEligibleDate").Value
                    End If

                    ' Qualifying earnings follow the dbl rule, so a NULL gives 0.
                    If IsDBNull(.Fields("dblQualifyingEarnings").Value) Then
                        objEmployee.QualifyingEarnings = 0
                    Else
                        objEmployee.QualifyingEarnings = .Fields("dblQualifyingEarnings").Value
                    End If

                    If IsDBNull(.Fields("dtmCategorisationDate").Value) Then
                        objEmployee.CategorisationDate = #1/1/1800#
                    Else
                        objEmployee.CategorisationDate = .Fields("dtmCategorisationDate").Value
                    End If

                    If IsDBNull(.Fields("strVATNumber").Value) Then
                        objEmployee.VATNumber = ""
                    Else
                        objEmployee.VATNumber = .Fields("strVATNumber").Value
                    End If

                    ' The date set to left is separate from dtmLeaveDate. A row can have one
                    ' filled and the other at the 1800 placeholder.
                    If IsDBNull(.Fields("dtmDateSetToLeft").Value) Then
                        objEmployee.DateSetToLeft = #1/1/1800#
                    Else
                        objEmployee.DateSetToLeft = .Fields("dtmDateSetToLeft").Value
                    End If

                    ' The W-prefixed key columns here and at the end of the loop follow the lng
                    ' key rule, so a NULL gives -1.
                    If IsDBNull(.Fields("lngWPKEmployee").Value) Then
                        objEmployee.WPKEmployee = -1
                    Else
                        objEmployee.WPKEmployee = .Fields("lngWPKEmployee").Value
                    End If

                    ' The two BF already-paying columns are dates despite their names, so a NULL
                    ' gives 1 January 1800.
                    If IsDBNull(.Fields("dtmBFAlreadyPayingIntoAEScheme").Value) Then
                        objEmployee.BFAlreadyPayingIntoAEScheme = #1/1/1800#
                    Else
                        objEmployee.BFAlreadyPayingIntoAEScheme = .Fields("dtmBFAlreadyPayingIntoAEScheme").Value
                    End If

                    If IsDBNull(.Fields("dtmBFAlreadyPayingIntoQualifyingScheme").Value) Then
                        objEmployee.BFAlreadyPayingIntoQualifyingScheme = #1/1/1800#
                    Else
                        objEmployee.BFAlreadyPayingIntoQualifyingScheme = .Fields("dtmBFAlreadyPayingIntoQualifyingScheme").Value
                    End If

                    ' The already-paid EE, ER and AVC pension figures are doubles defaulted to 0
                    ' separately. For example, EE 50 with ER NULL gives 50 and 0.
                    If IsDBNull(.Fields("dblAlreadyPaidEEPension").Value) Then
                        objEmployee.AlreadyPaidEEPension = 0
                    Else
                        objEmployee.AlreadyPaidEEPension = .Fields("dblAlreadyPaidEEPension").Value
                    End If

                    If IsDBNull(.Fields("dblAlreadyPaidERPension").Value) Then
                        objEmployee.AlreadyPaidERPension = 0
                    Else
                        objEmployee.AlreadyPaidERPension = .Fields("dblAlreadyPaidERPension").Value
                    End If

                    If IsDBNull(.Fields("dblAlreadyPaidAVCPension").Value) Then
                        objEmployee.AlreadyPaidAVCPension = 0
                    Else
                        objEmployee.AlreadyPaidAVCPension = .Fields("dblAlreadyPaidAVCPension").Value
                    End If

                    ' Columns whose names carry enm after the lng prefix get -1 on NULL. The value
                    ' is converted to the property's type on assignment, as with every other
                    ' column.
                    If IsDBNull(.Fields("lngenmPortalRowStatus").Value) Then
                        objEmployee.enmPortalRowStatus = -1
                    Else
                        objEmployee.enmPortalRowStatus = .Fields("lngenmPortalRowStatus").Value
                    End If

                    If IsDBNull(.Fields("dtmEnrolWorkersSubmissionSent").Value) Then
                        objEmployee.EnrolWorkersSubmissionSent = #1/1/1800#
                    Else
                        objEmployee.EnrolWorkersSubmissionSent = .Fields("dtmEnrolWorkersSubmissionSent").Value
                    End If

                    ' The student loan plan type is independent of blnStudentLoan. A row without a
                    ' loan may still carry a stored plan type.
                    If IsDBNull(.Fields("lngenmStudentLoanPlanType").Value) Then
                        objEmployee.enmStudentLoanPlanType = -1
                    Else
                        objEmployee.enmStudentLoanPlanType = .Fields("lngenmStudentLoanPlanType").Value
                    End If

                    If IsDBNull(.Fields("dtmApprenticeshipEndDate").Value) Then
                        objEmployee.ApprenticeshipEndDate = #1/1/1800#
                    Else
                        objEmployee.ApprenticeshipEndDate = .Fields("dtmApprenticeshipEndDate").Value
                    End If

                    ' Auto-enrolment notes are text, separate from strNotes, and default to an
                    ' empty string.
                    If IsDBNull(.Fields("strAutoEnrolmentNotes").Value) Then
                        objEmployee.AutoEnrolmentNotes = ""
                    Else
                        objEmployee.AutoEnrolmentNotes = .Fields("strAutoEnrolmentNotes").Value
                    End If

                    If IsDBNull(.Fields("blnNoPostponement").Value) Then
                        objEmployee.NoPostponement = False
                    Else
                        objEmployee.NoPostponement = .Fields("blnNoPostponement").Value
                    End If

                    ' The property name matches the column suffix exactly, so a rename on either
                    ' side must be made on both.
                    If IsDBNull(.Fields("lngenm3YearReenromentStatus").Value) Then
                        objEmployee.enm3YearReenromentStatus = -1
                    Else
                        objEmployee.enm3YearReenromentStatus = .Fields("lngenm3YearReenromentStatus").Value
                    End If

                    If IsDBNull(.Fields("lngWFKCompany").Value) Then
                        objEmployee.WFKCompany = -1
                    Else
                        objEmployee.WFKCompany = .Fields("lngWFKCompany").Value
                    End If

                    ' The last column read for each row. A new column must be added above
                    ' MoveNext, or it would be read from the next row or fail at EOF.
                    If IsDBNull(.Fields("lngWFKPortalRegistration").Value) Then
                        objEmployee.WFKPortalRegistration = -1
                    Else
                        objEmployee.WFKPortalRegistration = .Fields("lngWFKPortalRegistration").Value
                    End If

                    ' Advances to the next row. Without it EOF would never be reached and the loop
                    ' would keep adding copies of the same row.
                    .MoveNext()

                Loop

                ' Release the last class instance.
                objEmployee = Nothing

                ' Reached only after the loop has finished normally, so True means the copy ran to
                ' EOF without an error being raised again.
                blnResult = True

            Else
                ' Nothing has been added to colEmployees on this path, so rcol below receives an
                ' empty collection.
                blnResult = False
            End If

        End With

        ' Pass the collection back.
        rcol = colEmployees

        ' Release local references.
        objEmployee = Nothing
        ' rcol already holds the collection, so clearing the local variable leaves the caller's
        ' reference intact.
        colEmployees = Nothing

        ' The result is set only here, after rcol is assigned. If an error is raised again
        ' earlier, the caller gets no return value and rcol is not replaced.
        CopyRstToCollForEmployee = blnResult

' The normal path falls through to this label, and the handler also jumps back to it.
NormalExit:

        Exit Function

' Every runtime error in the body lands here because of the On Error statement at the top.
ErrorHandler:

        ' Takes a reference to Err so its Source can be changed before the error is raised again.
        Dim objError As ErrObject
        objError = Err

        ' Only this one error number is passed over. Resume Next carries on after the statement
        ' that raised it rather than leaving the function, so the rest of the copy goes on.
        If (Err.Number = 3265) Then
            ' Ignore this error.
            Resume Next

        Else
            ' The comparison is case-insensitive because both sides are upper-cased. For example,
            ' a source of "payroll" matches a title of "Payroll", while an error whose source is
            ' the data provider keeps that source.
            If (UCase(objError.Source) = UCase(My.Application.Info.Title)) Then
                ' Replaces the application-wide source with the class and method name, so the
                ' caller can see where the error came from.
                objError.Source = "clsQTACBL.CopyRstToCollForEmployee"
            End If

            ' Re-raise the error for the caller.
            objError.Raise(Err.Number, objError.Source, Err.Description)
        End If

        objError = Nothing

        GoTo NormalExit

    End Function

End Class
