' Holds checks for an RTI Full Payment Submission, plus helpers for submission logs, pay
' frequency, pay history and gzip or Base64 copies of a file. The Validate_ functions share one
' contract: return True on a pass; on a failure, set the message, add one to the caller's ByRef
' count and, if asked, write the failure to the end-of-year validation store through
' InsertEOYValidation. Validate_RTI_FPS_Employment and Validate_RTI_FPS_Employment_FiguresToDate
' call the field checks one after another so that every error for an employment is counted, not
' only the first. Company data comes from gobjGlobalData.CurrentCompany, and records are fetched
' through gobjVELRERIX.TorteTecSelectEntity. In each function, an exception goes to
' DisplayErrorMessage and the Finally block still returns the flag as it stood.
Imports VELRERIX
Imports System.IO
Imports System.IO.Compression

Partial Module modRTI

#Region " Validation Functions "

    ''' <summary>
    ''' Company-level check. It fails only when a cessation date is set, the company claims the
    ''' apprentice levy allowance, the cessation date falls inside the monthly tax period
    ''' vlngPeriodEnd, and the year-to-date claim is short of the allowance.
    ''' </summary>
    Public Function Validate_RTI_Field_ApprenticeLevyAllowance(ByVal vlngPKCompany As Long, ByVal vlngPeriodEnd As Long, _
                                      ByRef rstrErrorMessage As String, _
                                      Optional ByRef rintValidationCount As Integer = 0, _
                                      Optional ByVal vblnAddToErrorFile As Boolean = True) As Boolean
        'objects
        Dim objEmployee As clsEmployee
        Dim objEyot As New BRASAVEL.clsEOYTotal

        'variables
        Dim blnOK As Boolean = True
        Dim dtStartOfPeriod As Date
        Dim dtEndOfPeriod As Date
        Dim dblApprenticeTotalYTD As Double = 0
        Dim objPay As New BRASAVEL.clsPay
        Try

            'should we run this check?
            If gobjGlobalData.CurrentCompany.CessationDate > "01/01/1900" And (gobjGlobalData.CurrentCompany.enmApprenticeLevyClaimStatus = BRASAVEL.clsApprenticeLevy.enumApprenticeLevyClaimStatus.Claiming Or gobjGlobalData.CurrentCompany.enmApprenticeLevyClaimStatus = BRASAVEL.clsApprenticeLevy.enumApprenticeLevyClaimStatus.ClaimingAndPaying) Then
                ' Gets the first and last dates of period vlngPeriodEnd, treated as a monthly
                ' period. If the lookup fails, the check is skipped and passes.
                If objPay.GetStartAndEndOfTaxPeriod(vlngPeriodEnd, "Monthly", dtStartOfPeriod, dtEndOfPeriod) Then
                    'cessation date in the period ?
                    If gobjGlobalData.CurrentCompany.CessationDate >= dtStartOfPeriod And gobjGlobalData.CurrentCompany.CessationDate <= dtEndOfPeriod Then
                        'full amount claimed?
                        If objEyot.GetApprenticeLevyAllowanceYTDByFKCompanyAndMonthNumber(vlngPKCompany, vlngPeriodEnd, dblApprenticeTotalYTD) Then
                            ' Allows a shortfall of less than one whole unit. For example, with an
                            ' allowance of 15000, a total of 14999.40 gives 14999 > 14999, which
                            ' is False, so it passes. A total of 14998.99 gives 14999 > 14998, so
                            ' it fails.
                            If Math.Truncate(gobjGlobalData.CurrentCompany.ApprenticeLevyAllowance - 1) > Math.Truncate(dblApprenticeTotalYTD) Then
                                rstrErrorMessage = "Full Apprentice Levy Allowance for the year has not been claimed."
                                rintValidationCount += 1
                                blnOK = False
                            End If
                        End If
                    End If
                End If
            End If

            If Not blnOK Then
                If vblnAddToErrorFile Then
                    ' A company error has no real employee, so a placeholder record with the
                    ' surname "Company Error" carries the message into the validation store.
                    objEmployee = New clsEmployee()
                    With objEmployee
                        .StaffNo = ""
                        .Surname = "Company Error"
                        .Forenames = ""
                    End With
                    InsertEOYValidation(objEmployee, gobjGlobalData.CurrentCompany.PKCompany, rstrErrorMessage)
                End If
            End If

        Catch ex As Exception
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod.Name
            DisplayErrorMessage(Err)
        Finally
            Validate_RTI_Field_ApprenticeLevyAllowance = blnOK
        End Try
    End Function

    ''' <summary>
    ''' A blank or whitespace value fails as missing. Otherwise the value must not sort before
    ''' "12-13".
    ''' </summary>
    Public Function Validate_RTI_Field_RelatedTaxYear(ByVal vstrValue As String, _
                                      ByRef rstrErrorMessage As String, _
                                      Optional ByRef rintValidationCount As Integer = 0, _
                                      Optional ByVal vblnAddToErrorFile As Boolean = True) As Boolean
        'objects
        Dim objEmployee As clsEmployee

        'variables
        Dim blnOK As Boolean = True
        Dim blnSkipValidation As Boolean = False

        Try

            If vstrValue.Trim.Length > 0 Then
                ' This is a string comparison, not a numeric one. "11-12" sorts before "12-13" and
                ' fails, while "13-14" passes.
                If vstrValue < "12-13" Then  'if the relatedtaxyear comes before 12-13
                    blnOK = False
                    rstrErrorMessage = "The Related Tax Year must be 12-13 or later."
                    rintValidationCount += 1
                End If
            Else
                blnOK = False
                rstrErrorMessage = "Related Tax Year does not exist."
                rintValidationCount += 1
            End If

            If Not blnOK Then
                If vblnAddToErrorFile Then
                    objEmployee = New clsEmployee()
                    With objEmployee
                        .StaffNo = ""
                        .Surname = "Company Error"
                        .Forenames = ""
                    End With
                    InsertEOYValidation(objEmployee, gobjGlobalData.CurrentCompany.PKCompany, rstrErrorMessage)
                End If
            End If

        Catch ex As Exception
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod.Name
            DisplayErrorMessage(Err)
        Finally
            Validate_RTI_Field_RelatedTaxYear = blnOK
        End Try
    End Function


    ''' <summary>
    ''' Runs the employee detail checks, then rejects contractor tax codes. It returns False when
    ''' either part fails.
    ''' </summary>
    Public Function Validate_RTI_FPS_Employee(ByVal vobjEmployee As clsEmployee, _
                                               ByRef rintValidationCount As Integer) As Boolean
        'Validates a employee under the FPS root element

        Dim blnOK As Boolean = True
        Dim blnSkipValidation As Boolean = True
        Dim blnFieldCheck As Boolean = True
        Dim strErrorMessage As String = ""

        Try

            'as Subcontractors don't get NINumber stored, don't validate ni number etc
            ' so return a successful validation here so the subcontractors aren't added in the error report
            Dim intCountBefore As Integer = rintValidationCount
            ' The detail checks add to rintValidationCount. The count from before the call is kept
            ' so it can be restored below.
            blnOK = Validate_RTI_EmployeeDetails(vobjEmployee, rintValidationCount)
            ' For subcontractors, the count goes back to its earlier value and the result is
            ' forced to True. Any detail failures therefore do not count against the submission.
            If vobjEmployee.Subcontractor Then
                rintValidationCount = intCountBefore
                blnOK = True
            End If

            'subcontractors with tax codes of CT, CT0, CT1 and LTD are not allowed in an FPS
            If vobjEmployee.CurTaxCode = "CT" Or vobjEmployee.CurTaxCode = "CT0" Or vobjEmployee.CurTaxCode = "CT1" Or vobjEmployee.CurTaxCode = "LTD" Then
                blnOK = False
                strErrorMessage = "Subcontractor tax codes of CT, CT0, CT1 and LTD are not allowed in an FPS."
                rintValidationCount += 1
                InsertEOYValidation(vobjEmployee, gobjGlobalData.CurrentCompany.PKCompany, strErrorMessage)
            End If

        Catch ex As Exception
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod.Name
            DisplayErrorMessage(Err)
        Finally
            Validate_RTI_FPS_Employee = blnOK
        End Try

    End Function

    ''' <summary>
    ''' A blank passport number is accepted, because the field is optional. A non-blank one must
    ''' pass CharacterSetG and be at most 35 characters after trimming.
    ''' </summary>
    Public Function Validate_RTI_Field_EmployeeDetails_PassportNumber(ByVal vstrValue As String, _
                                  ByRef rstrErrorMessage As String, _
                                  Optional ByRef rintValidationCount As Integer = 0, _
                                  Optional ByVal vblnAddToErrorFile As Boolean = True, _
                                  Optional ByVal vobjEmployee As clsEmployee = Nothing) As Boolean

        'Default to True
        Dim blnOK As Boolean = True
        Dim blnSkipValidation As Boolean = False

        Try

            If vstrValue.Trim.Length > 0 Then
                If CharacterSetG(vstrValue) = False Then
                    blnOK = False
                    rstrErrorMessage = "Passport Number contains invalid characters."
                    rintValidationCount += 1
                Else

                    ' The character check comes first, so an over-long value with bad characters
                    ' reports only the character error.
                    If vstrValue.Trim.Length > 35 Then
                        blnOK = False
                        rstrErrorMessage = "Passport Number must be between 1 and 35 characters in length."
                        rintValidationCount += 1
                    End If
                End If
            End If

            'insert into validation file
            If Not blnOK Then
                If vblnAddToErrorFile Then
                    ' vobjEmployee defaults to Nothing and is passed on to InsertEOYValidation as
                    ' it is.
                    InsertEOYValidation(vobjEmployee, gobjGlobalData.CurrentCompany.PKCompany, rstrErrorMessage)
                End If
            End If


        Catch ex As Exception
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod.Name
            DisplayErrorMessage(Err)
        Finally
            Validate_RTI_Field_EmployeeDetails_PassportNumber = blnOK
        End Try
    End Function

    ''' <summary>
    ''' Each check runs even after an earlier one fails, so rintValidationCount ends up with every
    ''' failure. An empty string is passed as the message argument and each check writes its own
    ''' error to the store, so no message comes back to this function.
    ''' </summary>
    Public Function Validate_RTI_FPS_Employment(ByVal vobjEmployee As clsEmployee, _
                                                ByRef rintValidationCount As Integer, _
                                                ByVal vobjPay As clsPay, _
                                                ByVal vcolPayNIs As clsPayNIs, _
                                                ByVal vblnFirstFPS As Boolean) As Boolean
        Dim blnOK As Boolean = True
        Dim blnFieldCheck As Boolean = True

        Try

            'employment must have IrpRNumber

            blnFieldCheck = Validate_RTI_Employment_Starter(vobjEmployee, rintValidationCount, qgRTISubmissionTypeEnum.qgRTI_FPS, vblnFirstFPS)
            If blnFieldCheck = False Then blnOK = False

            blnFieldCheck = Validate_RTI_Field_Employment_PayID(vobjEmployee.IRPRNumber, "", rintValidationCount, True, vobjEmployee)
            If blnFieldCheck = False Then blnOK = False

            'irregular payment indicator is derived not stored!
            'if it is left blank then this implies the employee has Irr pay in this FPS
            blnFieldCheck = Validate_RTI_Field_Employment_IrregularPayment(vobjEmployee.IrregularPayment, "", rintValidationCount, True, vobjEmployee)
            If blnFieldCheck = False Then blnOK = False

            ' The pay date must lie within the current tax year.
            blnFieldCheck = Validate_RTI_Field_DateWithinCurrenTaxYear(vobjPay.PayDate, "", "Pay Date", rintValidationCount, True, vobjEmployee)
            If blnFieldCheck = False Then blnOK = False

            blnFieldCheck = Validate_RTI_Field_Employment_LeavingDate(vobjEmployee.LeaveDate, "", rintValidationCount, True, vobjEmployee)
            If blnFieldCheck = False Then blnOK = False

            blnFieldCheck = Validate_RTI_FPS_Employment_FiguresToDate(vobjEmployee, rintValidationCount, vobjPay)
            If blnFieldCheck = False Then blnOK = False

            blnFieldCheck = Validate_RTI_FPS_Employment_Payment(vobjEmployee, rintValidationCount, vobjPay)
            If blnFieldCheck = False Then blnOK = False

            blnFieldCheck = Validate_RTI_FPS_Employment_NILettersAndValues(vobjEmployee, rintValidationCount, vcolPayNIs)
            If blnFieldCheck = False Then blnOK = False

            blnFieldCheck = Validate_RTI_FPS_Employment_NILiability(vobjEmployee, rintValidationCount)
            If blnFieldCheck = False Then blnOK = False

            'not required if onboarded
            If gobjGlobalData.CurrentCompany.RTIOnboarded = False Then
                blnFieldCheck = Validate_RTI_Field_Employment_HoursWorked(vobjEmployee.NormalHoursWorked, "", rintValidationCount, True, vobjEmployee)
                If blnFieldCheck = False Then blnOK = False
            End If

        Catch ex As Exception
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod.Name
            DisplayErrorMessage(Err)
        Finally
            Validate_RTI_FPS_Employment = blnOK
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Loads the RTILog row with key vlngPKRTILog and reports success only when its Status is "S".
    ''' A missing row returns False.
    ''' </summary>
    Public Function RTISubmissionSuccessful(ByVal vlngPKRTILog As Long) As Boolean
        'default to false
        Dim blnSuccess As Boolean = False

        Try
            'objects
            Dim objRTILogs As New clsRTILogs

            If gobjVELRERIX.TorteTecSelectEntity("RTILog", vlngPKRTILog, objRTILogs) Then
                'has been a success?
                If objRTILogs.Item(1).Status = "S" Then blnSuccess = True
            End If

        Catch ex As Exception
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod.Name
            DisplayErrorMessage(Err)
        Finally
            RTISubmissionSuccessful = blnSuccess
        End Try
    End Function

    ''' <summary>
    ''' Finds the pay frequency by key and treats any name containing "WEEK", in any case, as
    ''' weekly. For example, "Weekly" and "4 Weekly" match, but "Monthly" does not.
    ''' </summary>
    Public Function WeeklyPaid(ByVal vlngFKLUPayFrequency As Long) As Boolean
        'default to false
        Dim blnYes As Boolean = False

        Try
            'objects
            Dim objLUPayFrequencys As New clsLUPayFrequencys

            If gobjVELRERIX.TorteTecSelectEntity("LUPayFrequency", vlngFKLUPayFrequency, objLUPayFrequencys) Then
                With objLUPayFrequencys
                    If .Item(1).PayFrequency.ToUpper.Contains("WEEK") Then
                        blnYes = True
                    End If
                End With
            End If

        Catch ex As Exception
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod.Name
            DisplayErrorMessage(Err)
        Finally
            WeeklyPaid = blnYes
        End Try
    End Function


    ''' <summary>
    ''' Writes a gzip copy next to the source, with ".gz" added to its full name. Stream.CopyTo
    ''' streams the bytes without loading the whole file.
    ''' </summary>
    Private Sub CompressFileForNETFramework4(filepath As String)

        ' The Using blocks dispose in reverse order. The gzip stream closes first, which writes
        ' its trailer before the output file closes.
        Dim myFileStream As New FileStream(filepath, FileMode.Open)

        Using myFileStream
            Using myOutStream As FileStream = File.Create(myFileStream.Name + ".gz")
                Using myGZipStream As GZipStream = New GZipStream(myOutStream, CompressionMode.Compress)
                    myFileStream.CopyTo(myGZipStream)
                End Using
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Reads the whole file into one buffer the size of the file, then writes it to path.gz in a
    ''' single compressed write.
    ''' </summary>
    Public Sub CompressFileForNETFramework3(ByVal path As String)
        Dim mfs As FileStream = File.OpenRead(path)
        Dim cfs As FileStream = File.Create(path & ".gz")
        Dim bytes() As Byte = New Byte(mfs.Length - 1) {}
        mfs.Read(bytes, 0, bytes.Length)
        ' Ending the Using block disposes the gzip stream and writes its trailer before the
        ' explicit closes below.
        Using gzs As New GZipStream(cfs, CompressionMode.Compress)
            gzs.Write(bytes, 0, bytes.Length)
        End Using
        mfs.Close()
        cfs.Close()
    End Sub

    ''' <summary>
    ''' Reads the whole file and writes its Base64 text to a new file named after the source with
    ''' "_Base64.txt" appended.
    ''' </summary>
    Private Sub Base64Encode(filepath As String)
        Dim fs As New FileStream(filepath, FileMode.Open)
        Dim Base64 As String

        Using fs
            Dim bytes(fs.Length - 1) As Byte

            Using sw As New StreamWriter(File.Create(fs.Name & "_Base64.txt"))
                fs.Read(bytes, 0, bytes.Length)
                Base64 = Convert.ToBase64String(bytes)
                sw.Write(Base64)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Gzips the file into FullName.gz by reading chunks the size of the buffer until Read returns
    ''' 0. Errors are shown to the user rather than passed to the caller.
    ''' </summary>
    Private Sub CompressFile(ByVal vfiToCompress As FileInfo)

        Dim bytes() As Byte
        Dim numBytesRead As Integer

        Try
            'input file
            Using sourceStream As FileStream = vfiToCompress.OpenRead()

                'output file (as .gz)
                Using destinationStream As FileStream = File.Create(vfiToCompress.FullName & ".gz")

                    Using compressionStream As New GZipStream(destinationStream, CompressionMode.Compress)

                        'read origional file into bytes then loop through writing to gz file
                        bytes = New Byte(sourceStream.Length) {}
                        numBytesRead = sourceStream.Read(bytes, 0, bytes.Length)
                        Do While numBytesRead <> 0
                            compressionStream.Write(bytes, 0, numBytesRead)
                            numBytesRead = sourceStream.Read(bytes, 0, bytes.Length)
                        Loop

                        'write file size to debug screen
                        Debug.Print("Compressed {0} from {1} to {2} bytes.", vfiToCompress.Name, vfiToCompress.Length.ToString(), destinationStream.Length.ToString())
                    End Using

                End Using

            End Using

        Catch ex As Exception
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod.Name
            DisplayErrorMessage(Err)
        End Try

    End Sub

    ''' <summary>
    ''' The rule is chosen by vstrFieldName. Listed tax and NIC totals may be negative; other fields
    ''' are checked only when positive.
    ''' </summary>
    Public Function Validate_RTI_Field_MonetoryType(ByVal vdblValue As Double, _
                                  ByRef rstrErrorMessage As String, _
                                  Optional ByRef rintValidationCount As Integer = 0, _
                                  Optional ByVal vblnAddToErrorFile As Boolean = True, _
                                  Optional ByVal vobjEmployee As clsEmployee = Nothing, _
                                  Optional ByVal vstrFieldName As String = "") As Boolean
        'default to True
        Dim blnOK As Boolean = True

        Try

            'FiguresToDate Fields
            Select Case vstrFieldName
                Case "FiguresToDate - TotalTax", "NILettersAnValues - TotalEmpNIC", "NILettersAnValues - TotalEmpNICYTD", "NILettersAnValues - EmpeeContribns", "NILettersAnValues - EmpeeContribnsYTD"
                    ' A signed amount such as a tax total can be a refund. For example, -250.00
                    ' passes and 1000000000.00 fails.
                    If vdblValue >= -999999999.99 And vdblValue <= 999999999.99 Then
                        blnOK = True
                    Else
                        blnOK = False
                        rstrErrorMessage = vstrFieldName & " must be between -999999999.99 and 999999999.99"
                        rintValidationCount += 1
                    End If
                Case "Payment - TaxDeductedOrRefunded"
                    ' The range for tax deducted or refunded is one digit wider than the range for
                    ' the figures-to-date totals.
                    If vdblValue >= -9999999999.99 And vdblValue <= 9999999999.99 Then
                        blnOK = True
                    Else
                        blnOK = False
                        rstrErrorMessage = vstrFieldName & " must be between -9999999999.99 and 9999999999.99"
                        rintValidationCount += 1
                    End If
                Case Else
                    'float - only check if it has a value
                    If vdblValue > 0 Then
                        If vdblValue >= 0.01 And vdblValue <= 999999999.99 Then
                            blnOK = True
                        Else
                            blnOK = False
                            rstrErrorMessage = vstrFieldName & " must be between 0.01 and 999999999.99"
                            rintValidationCount += 1
                        End If
                    End If
            End Select

            'insert into validation file
            If Not blnOK Then
                If vblnAddToErrorFile Then
                    InsertEOYValidation(vobjEmployee, gobjGlobalData.CurrentCompany.PKCompany, rstrErrorMessage)
                End If
            End If

        Catch ex As Exception
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod.Name
            DisplayErrorMessage(Err)
        Finally
            Validate_RTI_Field_MonetoryType = blnOK
        End Try
    End Function

    ''' <summary>
    ''' Returns through robjPayHistory the pay history row chosen by ReturnCurrentPayRatePK. The
    ''' function result says whether a row was found.
    ''' </summary>
    Public Function GetCurrentPayHistoryRecord(ByRef robjPayHistory As clsPayHistory, ByVal vlngPKEmployee As Long) As Boolean
        'default to false
        Dim blnFound As Boolean = False
        Dim objPayHistorys As clsPayHistorys
        Dim lngFKPayRate As Long
        Dim lngLastPayHistoryPK As Long = -1

        Try

            ' Set to Nothing first, so every failure path leaves the caller with no record.
            robjPayHistory = Nothing

            objPayHistorys = New clsPayHistorys
            ' Loads all of the employee's pay history rows. ReturnCurrentPayRatePK needs them to
            ' pick the key for the current tax year.
            If gobjVELRERIX.TorteTecSelectEntityByFK("PayHistory", "Employee", vlngPKEmployee, objPayHistorys, "") Then

                'get the fkpayrate for current tax year
                lngFKPayRate = ReturnCurrentPayRatePK(vlngPKEmployee, objPayHistorys, lngLastPayHistoryPK, False, "")

                'get the Pay History for the FKPayRate
                objPayHistorys = New clsPayHistorys
                ' Runs a second query by that key on a fresh collection, so Item(1) is the chosen
                ' row.
                If gobjVELRERIX.TorteTecSelectEntity("PayHistory", lngFKPayRate, objPayHistorys) Then
                    With objPayHistorys
                        robjPayHistory = objPayHistorys.Item(1)
                        blnFound = True
                    End With
                End If
            End If

        Catch ex As Exception
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod.Name
            DisplayErrorMessage(Err)
        Finally
            GetCurrentPayHistoryRecord = blnFound
        End Try
    End Function

    ''' <summary>
    ''' Builds the year-to-date totals from the pay object and passes each to a monetary check with
    ''' a field name. That name decides which range rule applies.
    ''' </summary>
    Public Function Validate_RTI_FPS_Employment_FiguresToDate(ByVal vobjEmployee As clsEmployee, _
                                                      ByRef rintValidationCount As Integer, _
                                                      ByVal vobjPay As clsPay) As Boolean
        'default to True
        Dim blnOK As Boolean = True

        Try
            Dim blnFieldCheck As Boolean
            Dim dblFigureToDate As Double

            'get the figures to date from the pay object

            'Total taxable pay to this FPS
            '  sum all taxable pay to date and current pay
            dblFigureToDate = vobjPay.BFGP + vobjPay.TaxGrs
            blnFieldCheck = Validate_RTI_Field_MonetoryType(dblFigureToDate, "", rintValidationCount, True, vobjEmployee, "FiguresToDate - TaxablePay")
            If blnFieldCheck = False Then blnOK = False

            'Total tax deductions
            dblFigureToDate = vobjPay.BFTax + vobjPay.Tax
            ' "TotalTax" is a listed name, so a negative year-to-date total from refunds is
            ' allowed.
            blnFieldCheck = Validate_RTI_Field_MonetoryType(dblFigureToDate, "", rintValidationCount, True, vobjEmployee, "FiguresToDate - TotalTax")
            If blnFieldCheck = False Then blnOK = False

            'Total Student Loan Recoveries made to date
            dblFigureToDate = vobjPay.SLoanDedn
            ' Student loan recoveries are checked by the whole-units validator, not by the decimal
            ' one.
            blnFieldCheck = Validate_RTI_Field_WholeUnits_MonetoryType(dblFigureToDate, "", rintValidationCount, True, vobjEmployee, "FiguresToDate - StudentLoansTD")
            If blnFieldCheck = False Then blnOK = False

        Catch ex As Exception
            If UCase(Err.Source) = "NORSAVEL" Then Err.Source = "modRTI." & System.Reflection.MethodBase.GetCurrentMethod.Name
            DisplayErrorMessage(Err)
        Finally
            Validate_RTI_FPS_Employment_FiguresToDate = blnOK
        End Try
    End Function

End Module
