' Builds a comma-separated People's Pension contribution file for one pay frequency over an
' inclusive range of tax periods. WritePeoplesContributions first scans the company's employees
' for the first auto-enrolment fund whose beneficiary type is "People's Pension" and takes its
' scheme reference. It then works out the reference-period dates for the start and end periods and
' writes a header row and a column row. Next come detail rows for qualifying pays, then a trailer
' holding the summed contributions. The file is kept only when a scheme reference was found;
' otherwise it is deleted after a message. GetAEPensionForCompanyByBeneficiaryType separately
' finds a company's first pension fund of a named beneficiary type.
Imports NORSAVEL.modDeclarations
Imports NORSAVEL.modMain

Imports VELRERIX

Imports System.IO

Partial Public Class frmSelectPensionExport
    Inherits System.Windows.Forms.Form

#Region " PP Contribution Export "
    ''' <summary>
    ''' Returns True only on the success branch at the end; every other outcome, including a caught
    ''' exception, leaves the default False. vintStartPeriod and vintEndPeriod are compared
    ''' inclusively with each pay's TaxWM, and only employees whose pay frequency matches
    ''' vstrPayFrequency are exported.
    ''' </summary>
    Private Function WritePeoplesContributions(ByVal vstrFile As String, _
                                               ByVal vintStartPeriod As Integer, _
                                               ByVal vintEndPeriod As Integer, _
                                               ByVal vstrPayFrequency As String) As Boolean

        Dim mblnAEGroupBlank As Boolean
        Dim mblnBeneficiaryTypeExists As Boolean
        ' Both flags are set together in the first scan and decide below whether the written file
        ' is kept or deleted.
        Dim mblnSchemeRefExists As Boolean
        Dim mblnPeoplesPension As Boolean

        Dim mstrSchemeRef As String
        Dim mstrNINO As String

        Dim menmPRP As Integer
        Dim mdtmPayDate As Date
        Dim mdtmPRPStart As Date
        Dim mdtmPRPEnd As Date

        Dim mstrLine As String = ""
        Dim mstrLine1 As String = ""
        Dim mstrComma As String = ","

        Dim mstrLBOrg As String = "H"
        Dim mstrEffectiveDate As String = ""
        Dim mstrCutOffDate As String = ""

        Dim mstrRecordType As String = ""
        Dim mstrDOB As String = ""
        Dim mstrIRP As String = ""
        Dim mstrEmployerPension As String = ""
        Dim mstrEmployeePension As String = ""
        Dim mstrMissingPension As String = ""
        Dim mstrELCPremium As String = ""
        Dim mstrEmployeeName As String = ""
        ' Counts every employee in the second pass, whatever their pay frequency, so it matches
        ' the progress bar maximum.
        Dim mintCounter As Integer = 0
        Dim mblnBOsExistOverall As Boolean
        Dim mblnFKPensionExists As Boolean = False
        Dim mblnExists As Boolean = False
        Dim mstrPRPStart As String = ""
        Dim mstrMissing As String = ""
        Dim mstrSMP As String = ""
        Dim mstrPayDate As String = ""
        Dim mstrTotalAEAmount As String = ""
        Dim mstrFooter As String = ""

        Dim mobjPayBL As New BRASAVEL.clsPay
        Dim mobjCompany As New BRASAVEL.clsCompany
        ' Summed as each positive contribution is read, before the row filter decides whether the
        ' detail row is written, and later printed in the trailer.
        Dim mdblTotal As Double = 0.0
        ' Used both to pick employees and to compute the reference period, so each export covers a
        ' single pay frequency.
        Dim mintPayFrequency As Integer = ReturnPayFrequencyFKForDescription(vstrPayFrequency)

        Const mcstrNoFundRef As String = "People's Pension requires a fund reference to be set. Enter your reference within Company > Pension Maintenance."

        ' Declared outside the Try so the Finally block can close it; a second Close on an already
        ' closed StreamWriter does nothing.
        Dim mobjOutFile As System.IO.StreamWriter = Nothing
        Try
            ' The StreamWriter constructor creates the file or overwrites an existing one at this
            ' path.
            mobjOutFile = New System.IO.StreamWriter(vstrFile)

            Dim mobjEmployees As New clsEmployees
            Dim mobjEmployee As clsEmployee

            Dim mobjAEGroups As clsAEGroups
            Dim mobjEmployeePensionFunds As clsEmployeePensionFunds
            Dim mobjEmployeePensionFund As clsEmployeePensionFund

            Dim mobjPensionFund As clsPensionFund
            Dim mobjPensionFunds As clsPensionFunds

            Dim mobjBeneficiarys As clsBeneficiarys
            Dim mobjBeneficiary As clsBeneficiary

            Dim mobjBeneficiaryTypes As clsBeneficiaryTypes
            Dim mobjBeneficiaryType As clsBeneficiaryType

            Dim mobjLUTitles As clsLUTitles
            Dim mobjLUTitle As clsLUTitle

            Dim mobjPayPensionFunds As clsPayPensionFunds
            Dim mobjPayPensionFund As clsPayPensionFund

            Dim mobjPays As clsPays
            Dim mobjPay As VELRERIX.clsPay

            Dim mdtmStartOfPPWeek As Date
            Dim mdtmEndOfPPWeek As Date


            'Find the first People's Pension fund and its scheme reference
            If gobjVELRERIX.TorteTecSelectEntityByFK("Employee", "Company", CInt(gobjGlobalData.CurrentCompany.PKCompany), mobjEmployees, "") Then

                ' First pass: looks only for the scheme reference, so nothing is written while
                ' walking these employees.
                For Each mobjEmployee In mobjEmployees.CollectionObj

                    If mobjEmployee.FKLUPayFrequency = mintPayFrequency Then

                        mobjEmployeePensionFunds = New clsEmployeePensionFunds

                        If gobjVELRERIX.TorteTecSelectEmployeePensionFunds(mobjEmployee.PKEmployee, mobjEmployeePensionFunds) Then
                            For Each mobjEmployeePensionFund In mobjEmployeePensionFunds.CollectionObj
                                If mobjEmployeePensionFund.AEPension Then

                                    mobjPensionFunds = New clsPensionFunds
                                    If gobjVELRERIX.TorteTecSelectEntity("PensionFund", mobjEmployeePensionFund.FKPensionFund, mobjPensionFunds) Then
                                        ' Item(1) takes the first record of a lookup by primary
                                        ' key.
                                        mobjPensionFund = mobjPensionFunds.Item(1)

                                        mobjBeneficiarys = New clsBeneficiarys

                                        If gobjVELRERIX.TorteTecSelectEntity("Beneficiary", mobjPensionFund.FKBeneficiary, mobjBeneficiarys) Then

                                            mobjBeneficiary = mobjBeneficiarys.Item(1)

                                            mobjBeneficiaryTypes = New clsBeneficiaryTypes

                                            If gobjVELRERIX.TorteTecSelectEntity("BeneficiaryType", mobjBeneficiary.FKBeneficiaryType, mobjBeneficiaryTypes) Then
                                                mobjBeneficiaryType = mobjBeneficiaryTypes.Item(1)

                                                'Get PP specifics.
                                                If mobjBeneficiaryType.BeneficiaryType = "People's Pension" Then
                                                    'Does the scheme reference exist?
                                                    If mobjPensionFund.SchemeRef <> "" Then
                                                        mstrSchemeRef = mobjPensionFund.SchemeRef
                                                        mblnPeoplesPension = True
                                                        mblnSchemeRefExists = True
                                                    End If
                                                    ' Leaves the fund loop as soon as a People's Pension
                                                    ' fund is found, even with a blank scheme reference;
                                                    ' the employee loop then carries on because
                                                    ' mblnPeoplesPension is still False.
                                                    Exit For
                                                End If

                                            End If

                                        End If

                                    End If

                                End If

                            Next
                            'End of loop

                        End If

                    End If

                    'Only need to get the first one.
                    If mblnPeoplesPension Then
                        ' Stops at the first employee whose People's Pension fund carries a
                        ' non-blank scheme reference.
                        Exit For
                    End If

                Next

            End If

            'Get payfrequency
            gobjGlobalData.PayFrequency = CType(mintPayFrequency, qgPayFrequencyEnum)

            ' The start period's pay date feeds the reference-period calculation that gives the
            ' header's first date.
            mdtmPayDate = GetPayDate(vintStartPeriod)
            Call mobjCompany.GetenmPRPDefinitionFromPRPalignedToTaxperiod(menmPRP, gobjGlobalData.CurrentCompany.PRPalignedToTaxperiod)
            ' The period is computed with the globally selected current employee, not an employee
            ' from the loops, and fills mdtmStartOfPPWeek and mdtmEndOfPPWeek by reference.
            Call mobjPayBL.GetPayReferencePeriod(mdtmPayDate, mdtmStartOfPPWeek, mdtmEndOfPPWeek, mintPayFrequency, vintStartPeriod, CInt(gobjGlobalData.CurrentEmployee.PKEmployee), menmPRP, CInt(gobjGlobalData.CurrentCompany.PKCompany))

            ' In a .NET custom format the "/" becomes the current culture's date separator, and
            ' the sentinel check below compares against text built the same way.
            mstrPRPStart = mdtmStartOfPPWeek.ToString("dd/MM/yyyy")
            mdtmPRPStart = mdtmStartOfPPWeek

            ' A 1 January 1800 result marks a missing date and is written as an empty header
            ' field.
            If mstrPRPStart = "01/01/1800" Then
                mstrPRPStart = ""
            End If

            ' For the end period only the end of its reference period is used, as the header's
            ' second date.
            mdtmPayDate = GetPayDate(vintEndPeriod)
            Call mobjCompany.GetenmPRPDefinitionFromPRPalignedToTaxperiod(menmPRP, gobjGlobalData.CurrentCompany.PRPalignedToTaxperiod)
            Call mobjPayBL.GetPayReferencePeriod(mdtmPayDate, mdtmStartOfPPWeek, mdtmEndOfPPWeek, mintPayFrequency, vintEndPeriod, CInt(gobjGlobalData.CurrentEmployee.PKEmployee), menmPRP, CInt(gobjGlobalData.CurrentCompany.PKCompany))

            mstrPayDate = mdtmEndOfPPWeek.ToString("dd/MM/yyyy")
            ' The second GetPayReferencePeriod call overwrote the start date, so it is put back to
            ' the start period's value.
            mdtmStartOfPPWeek = mdtmPRPStart

            If mstrPayDate = "01/01/1800" Then
                mstrPayDate = ""
            End If


            'Sort out header
            mstrFooter = "CO"

            ' Header layout: for scheme reference ABC1 the row reads "H,ABC1,<start>,<end>,CO,"
            ' with a trailing comma; the reference is empty when the first scan found none.
            mstrLine = mstrLBOrg & mstrComma & _
                       mstrSchemeRef & mstrComma & _
                       mstrPRPStart & mstrComma & _
                       mstrPayDate & mstrComma & _
                       mstrFooter & mstrComma

            mobjOutFile.WriteLine(mstrLine)

            ' Seven column titles, in the same order as the fields of each detail row.
            mstrLine1 = "Record Type,Date of Birth,Unique Identifier,Employer Pension Contribution,Employee Pension Contribution,Missing / Partial Pension Code,EAC/ELC Premium"
            mobjOutFile.WriteLine(mstrLine1)

            '  End of bit only needed once regardless of profiles

            mobjEmployees = New clsEmployees
            mobjAEGroups = New clsAEGroups
            mobjLUTitles = New clsLUTitles

            ' Second pass: the employees are read again to build the detail rows.
            If gobjVELRERIX.TorteTecSelectEntityByFK("Employee", "Company", CInt(gobjGlobalData.CurrentCompany.PKCompany), mobjEmployees, "") Then

                Dim PP As ProgressBar = ProgressBar1
                PP.Visible = True
                PP.Minimum = 0
                ' The maximum is the number of all company employees, because the counter advances
                ' for every employee, including those of other pay frequencies.
                PP.Maximum = mobjEmployees.Count

                For Each mobjEmployee In mobjEmployees.CollectionObj

                    mblnExists = False

                    mintCounter += 1

                    ProgressBar1.Value = mintCounter

                    ' Reset for each employee so that one employee's People's Pension membership
                    ' does not let the next employee's rows through.
                    mblnBeneficiaryTypeExists = False

                    If mobjEmployee.FKLUPayFrequency = mintPayFrequency Then

                        mobjEmployeePensionFunds = New clsEmployeePensionFunds

                        If gobjVELRERIX.TorteTecSelectEmployeePensionFunds(mobjEmployee.PKEmployee, mobjEmployeePensionFunds) Then
                            For Each mobjEmployeePensionFund In mobjEmployeePensionFunds.CollectionObj
                                If mobjEmployeePensionFund.AEPension Then

                                    mobjPensionFunds = New clsPensionFunds
                                    If gobjVELRERIX.TorteTecSelectEntity("PensionFund", mobjEmployeePensionFund.FKPensionFund, mobjPensionFunds) Then
                                        mobjPensionFund = mobjPensionFunds.Item(1)

                                        mobjBeneficiarys = New clsBeneficiarys

                                        If gobjVELRERIX.TorteTecSelectEntity("Beneficiary", mobjPensionFund.FKBeneficiary, mobjBeneficiarys) Then

                                            mobjBeneficiary = mobjBeneficiarys.Item(1)

                                            mobjBeneficiaryTypes = New clsBeneficiaryTypes

                                            If gobjVELRERIX.TorteTecSelectEntity("BeneficiaryType", mobjBeneficiary.FKBeneficiaryType, mobjBeneficiaryTypes) Then
                                                mobjBeneficiaryType = mobjBeneficiaryTypes.Item(1)

                                                'Get PP specifics.
                                                If mobjBeneficiaryType.BeneficiaryType = "People's Pension" Then
                                                    ' Only marks membership; the scheme reference from
                                                    ' the first pass is not read again here.
                                                    mblnBeneficiaryTypeExists = True

                                                    Exit For
                                                End If

                                            End If

                                        End If

                                    End If

                                End If

                            Next
                            'End of loop

                        End If

                    End If

                    'Write it out
                    mstrRecordType = "D"

                    ' The date of birth uses the same dd/MM/yyyy format as the header dates.
                    mstrDOB = mobjEmployee.DOB.ToString("dd/MM/yyyy")

                    ' This is a text comparison of two formatted strings, so a date of birth is
                    ' blanked when its text sorts below that of 1 January 1800.
                    If mstrDOB < #1/1/1800#.ToString("dd/MM/yyyy") Then
                        mstrDOB = ""
                    End If

                    ' The Unique Identifier column holds either the staff number or the IRPR
                    ' number, depending on the form's checkbox.
                    If chkUseStaffNo.Checked Then
                        mstrIRP = mobjEmployee.StaffNo
                    Else
                        mstrIRP = mobjEmployee.IRPRNumber
                    End If

                    mobjPays = New clsPays

                    ' The query returns pays from the start period onward; the TaxWM test below
                    ' trims them to the end period, giving at most one detail row per pay.
                    If gobjVELRERIX.TorteTecSelectPayForSelectedPeriodandLater(CInt(mobjEmployee.PKEmployee), vintStartPeriod, mobjPays) Then

                        For Each mobjPay In mobjPays.CollectionObj
                            'Only get pays if the number stamp is in the current period
                            If mobjPay.TaxWM >= vintStartPeriod And mobjPay.TaxWM <= vintEndPeriod Then

                                mobjPayPensionFunds = New clsPayPensionFunds

                                If gobjVELRERIX.TorteTecSelectEntityByFK("PayPensionFund", "Pay", CInt(mobjPay.PKPay), mobjPayPensionFunds, "") Then
                                    ' Only the first pay pension fund record of the pay is
                                    ' examined; if it is not auto-enrolment, both amounts become
                                    ' "0.00" and the row is suppressed.
                                    mobjPayPensionFund = mobjPayPensionFunds(1)

                                    If mobjPayPensionFund.AEPension Then

                                        'MPER
                                        If mobjPayPensionFund.MPER > 0 Then
                                            ' The format gives at least one integer digit and
                                            ' exactly two decimals, so 12.5 becomes "12.50" and
                                            ' 0.456 becomes "0.46"; the total adds the unrounded
                                            ' value.
                                            mstrEmployerPension = mobjPayPensionFund.MPER.ToString("################0.00")
                                            mdblTotal = mdblTotal + mobjPayPensionFund.MPER
                                        Else
                                            ' Zero and negative employer amounts are written as
                                            ' "0.00" and are left out of the total.
                                            mstrEmployerPension = "0.00"
                                        End If

                                        'MPEE
                                        If mobjPayPensionFund.MPEE > 0 Then
                                            mstrEmployeePension = mobjPayPensionFund.MPEE.ToString("################0.00")
                                            mdblTotal = mdblTotal + mobjPayPensionFund.MPEE
                                        Else
                                            mstrEmployeePension = "0.00"
                                        End If

                                        'Missing pension code
                                        Select Case True
                                            ' Select Case True takes the first condition that
                                            ' holds, so order sets priority. A leaver who also has
                                            ' SMP gets "1", and an opted-out employee with zero
                                            ' pensionable pay gets "5". Dates later than 1 January
                                            ' 1800 count as set.
                                            Case mobjEmployee.LeaveDate > #1/1/1800#
                                                mstrMissing = "1"
                                            Case mobjPay.SMP > 0
                                                mstrMissing = "3"
                                            Case mobjPay.SPP > 0
                                                mstrMissing = "3"
                                            Case mobjPayPensionFund.EePensionablePay = 0
                                                mstrMissing = "5"
                                            Case mobjEmployee.JobholderOptOut > #1/1/1800#
                                                mstrMissing = "4"
                                            Case Else
                                                mstrMissing = ""
                                        End Select

                                    Else
                                        ' Zeroing both amounts makes the row filter below skip
                                        ' this pay.
                                        mstrEmployerPension = "0.00"
                                        mstrEmployeePension = "0.00"
                                    End If

                                Else
                                    mstrEmployerPension = "0.00"
                                    mstrEmployeePension = "0.00"
                                End If

                                'ELC Premium is no longer used.
                                mstrELCPremium = ""

                                'Write the line
                                mstrLine = mstrRecordType & mstrComma & _
                                           mstrDOB & mstrComma & _
                                           mstrIRP & mstrComma & _
                                           mstrEmployerPension & mstrComma & _
                                           mstrEmployeePension & mstrComma & _
                                           mstrMissing & mstrComma & _
                                           mstrELCPremium

                                'Only write a row out if the employer / employee contributions have monetary values + that the employee has 
                                'the PP beneficiary set and is not a subcontractor.
                                If (mstrEmployerPension <> "0.00" Or mstrEmployeePension <> "0.00") And mblnBeneficiaryTypeExists And Not mobjEmployee.Subcontractor Then
                                    ' The row is written only when at least one amount is
                                    ' non-zero, the employee belongs to a People's Pension fund
                                    ' and is not a subcontractor. For example, a pay with 0.00
                                    ' employer and 5.00 employee qualifies.
                                    mobjOutFile.WriteLine(mstrLine)
                                End If

                            End If

                        Next
                        'End of inner for each

                    End If
                    'End of outer for each
                Next

                ' Fills the bar after the loop and then hides it.
                ProgressBar1.Value = mobjEmployees.Count
                ProgressBar1.Visible = False

            End If

            mstrRecordType = "T"
            ' The trailer carries the grand total of every positive employer and employee amount
            ' read; for example, 10.00 plus 5.00 gives "T,15.00".
            mstrTotalAEAmount = mstrRecordType & mstrComma & mdblTotal.ToString("################0.00")

            mobjOutFile.WriteLine(mstrTotalAEAmount)

            ' The writer must be closed here, before any File.Delete below, because the open file
            ' could not be deleted.
            mobjOutFile.Close()

            ' Only one outcome applies; every branch except the last deletes the file it has just
            ' written.
            If mblnAEGroupBlank Then
                DisplayWarningMessage("This pension fund contains employes who do not have an AE Group set, this field is mandatory for People's Pension." & System.Environment.NewLine & _
                                      System.Environment.NewLine & _
                                      "Set your employee AE groups with Employee Maintenance and re-export.")
                File.Delete(vstrFile)
            ElseIf Not mblnSchemeRefExists Then
                ' If the user answers Yes, the beneficiaries form opens non-modally; the file is
                ' deleted whichever answer is given.
                If MsgBox("A pension with a beneficiary type of People's Pension cannot be found." & _
                                         " Would you like to set your beneficiary type now?", _
                                         MsgBoxStyle.Question + MsgBoxStyle.YesNo, _
                                         gobjGlobalData.CurrentVariant.ApplicationTitle) = MsgBoxResult.Yes Then
                    Dim mfrmBeneficiaries As New frmBeneficiaries()
                    mfrmBeneficiaries.Show()

                End If

                'We should delete the file if there is no scheme ref in place
                File.Delete(vstrFile)

            ElseIf Not mblnPeoplesPension Then
                DisplayWarningMessage(mcstrNoFundRef)
                File.Delete(vstrFile)
            Else
                DisplayInformationMessage("File has been exported.")
                ' The only assignment of True, reached when a People's Pension scheme reference
                ' was found.
                WritePeoplesContributions = True
            End If

            ' Exit Function inside Try still runs the Finally block.
            Exit Function

        Catch mobjException As Exception

            ' The error is reported through the VB Err object and not rethrown, so the caller sees
            ' False. An error whose source is this application is relabelled with the form and
            ' method name first.
            With Err()
                If UCase(.Source) = "NORSAVEL" Then
                    .Source = "frmSelectPensionExport." & System.Reflection.MethodBase.GetCurrentMethod().Name
                End If
                DisplayErrorMessage(Err)
            End With

        Finally
            ' Closes the file when an exception skipped the Close above.
            If mobjOutFile IsNot Nothing Then mobjOutFile.Close()
        End Try

    End Function

    ''' <summary>
    ''' Sets robjPensionFund to the company's first pension fund whose beneficiary type name equals
    ''' vstrBeneficiaryType ignoring case, and returns True; otherwise robjPensionFund is left
    ''' unchanged and the result is False. Exceptions are rethrown to the caller.
    ''' </summary>
    Private Function GetAEPensionForCompanyByBeneficiaryType(ByVal vlngPKCompany As Integer, _
                                                            ByVal vstrBeneficiaryType As String, _
                                                            ByRef robjPensionFund As clsPensionFund) As Boolean

        'Given a PKCompany and the beneficiary type, get the first PensionFund FK of the given beneficiary type

        GetAEPensionForCompanyByBeneficiaryType = False

        Try
            Dim mintCount As Integer
            Dim mintFKBeneficiary As Integer
            Dim mintFKBeneficiaryType As Integer

            Dim mobjPensionFund As clsPensionFund
            Dim mobjPensionFunds As clsPensionFunds
            Dim mobjBeneficiarys As clsBeneficiarys
            Dim mobjBeneficiaryTypes As clsBeneficiaryTypes

            mobjPensionFunds = New clsPensionFunds

            If gobjVELRERIX.TorteTecSelectEntityByFK("PensionFund", "Company", vlngPKCompany, mobjPensionFunds, "") Then
                'Search for first PP pension found

                For Each mobjPensionFund In mobjPensionFunds.CollectionObj

                    ' Each fund is resolved in two steps, fund to beneficiary and beneficiary to
                    ' beneficiary type, mirroring the lookups in WritePeoplesContributions.
                    mintFKBeneficiary = mobjPensionFund.FKBeneficiary

                    'Get beneficiary type for each beneficiary found
                    mobjBeneficiarys = New clsBeneficiarys

                    If gobjVELRERIX.TorteTecSelectEntity("Beneficiary", mintFKBeneficiary, mobjBeneficiarys) Then
                        ' The type key is read from the first beneficiary returned for this key.
                        mintFKBeneficiaryType = mobjBeneficiarys.Item(1).FKBeneficiaryType

                        'Check if the beneficiary type is that required (e.g. People's Pension)
                        mobjBeneficiaryTypes = New clsBeneficiaryTypes

                        If gobjVELRERIX.TorteTecSelectEntity("BeneficiaryType", mintFKBeneficiaryType, mobjBeneficiaryTypes) Then

                            ' Both names are upper-cased, so "people's pension" matches "People's
                            ' Pension".
                            If mobjBeneficiaryTypes.Item(1).BeneficiaryType.ToUpper = vstrBeneficiaryType.ToUpper Then
                                'It matches so set the pension fund object
                                robjPensionFund = mobjPensionFund

                                GetAEPensionForCompanyByBeneficiaryType = True
                                ' The first match wins, and later funds of the same type are
                                ' ignored.
                                Exit For
                            End If

                        End If

                    End If

                Next

            End If

            Exit Function

        Catch mobjException As Exception
            GetAEPensionForCompanyByBeneficiaryType = False
            ' Throw with no argument rethrows the caught exception with its original stack trace.
            Throw

        End Try

    End Function
#End Region

End Class
