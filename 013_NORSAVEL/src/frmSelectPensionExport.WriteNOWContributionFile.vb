' Writes a contribution export file for the current company, with one line per employee
' contribution in each pay whose tax period falls in the requested range, after a fixed header
' line. Control runs from employees to each employee's pays, then from a pay's first pension-fund
' link up through the pension fund and beneficiary to the beneficiary type. Only pays whose
' beneficiary type is "NOW" produce lines. Field values are held in locals that are shared across
' the loops, so where each one is reset decides which values a line carries. A progress bar tracks
' employees, and any error is shown to the user and gives a False result.
Imports VELRERIX

Partial Public Class frmSelectPensionExport
    Inherits System.Windows.Forms.Form

#Region "Generate Contribution File"

    ''' <summary>
    ''' Returns True only after the whole file has been written and closed. vintStartPeriod and
    ''' vintEndPeriod are inclusive bounds compared with each pay's TaxWM.
    ''' </summary>
    Private Function WriteNOWContributionFile(ByVal vstrFile As String, ByVal vintStartPeriod As Integer, ByVal vintEndPeriod As Integer, ByVal vlngFKLUPayFrequency As Integer) As Boolean
        'function to write the NOW contribution file.
        'Create file and FileStream objects.
        Dim lobjEmployees As clsEmployees
        Dim lobjEmployee As clsEmployee
        Dim lobjAEGroups As clsAEGroups
        Dim lobjBeneficiarys As clsBeneficiarys
        Dim lobjBeneficiary As clsBeneficiary
        Dim lobjBeneficiaryTypes As clsBeneficiaryTypes
        Dim lobjPays As clsPays
        Dim lobjPay As clsPay
        Dim lobjPayPensionFunds As clsPayPensionFunds
        Dim lobjPayPensionFund As clsPayPensionFund
        Dim lobjPensionFunds As clsPensionFunds
        Dim lobjPensionFund As clsPensionFund
        ' lintCount moves the progress bar one step per employee, while lintCounter counts the
        ' record lines actually written.
        Dim lintCount As Integer = 0

        Dim lstrline As String = ""
        Dim lstrHead As String = ""


        Dim lstrNINumber As String = ""
        Dim lstrEmployerId As String = ""
        Dim lstrSurname As String = ""
        Dim lstrDOB As String = ""
        Dim lstrPayPointCode As String = ""
        Dim lstrPeriod As String = ""
        Dim lstrContDate As String = ""
        Dim lstrPrePost As String = ""
        Dim lstrShemeIndicator As String = ""
        Dim lstrContType As String = ""
        Dim lstrContSource As String = ""
        Dim lstrContAmt As String = ""


        Dim lintCounter As Integer
        Dim lblnEE As Boolean
        Dim bNOW As Boolean
        Dim bPreContAmt As Boolean

        Dim dblEEContAmt As Double
        Dim dblERContAmt As Double

        lintCounter = 0
        lblnEE = True ' we are sending employee deductions
        bPreContAmt = False ' we only want post contributions for now

        Dim lswMyFile As System.IO.StreamWriter = Nothing

        Try

            ' Creating the StreamWriter with only a path overwrites any existing file of that name
            ' rather than appending to it.
            lswMyFile = New System.IO.StreamWriter(vstrFile)
            'write the header record


            lstrHead = "NINO|EMPLYR|SURNAM|DOB|PAYPNT|PERIOD|CONTDTE|PREPOST|STIND|CONTTYPE|CONTSRC|CONTAMT"

            lswMyFile.WriteLine(lstrHead)


            'now process the pay records

            lobjEmployees = New clsEmployees
            lobjAEGroups = New clsAEGroups

            If gobjVELRERIX.TorteTecSelectEntities("AEGroup", clsQTACBL.TorteTecFieldSelectionEnum.Codes, lobjAEGroups) Then
            End If

            ' If this select reports failure, only the header is written, yet the method still
            ' shows the exported message and returns True.
            If gobjVELRERIX.TorteTecSelectEntityByFK("Employee", "Company", gobjGlobalData.CurrentCompany.PKCompany, lobjEmployees) Then

                With ProgressBar1
                    .Visible = True
                    .Minimum = 0
                    ' Maximum equals the employee count, so the per-employee Value can never pass
                    ' it.
                    .Maximum = lobjEmployees.Count
                End With

                For Each lobjEmployee In lobjEmployees.CollectionObj

                    lintCount += 1
                    ProgressBar1.Value = lintCount

                    bNOW = False
                    lstrNINumber = lobjEmployee.NINumber
                    ' Employer id and pay point are cleared for each employee. A line is only
                    ' written when bNOW is True, and that requires the beneficiary lookup that
                    ' sets these fields and the scheme indicator, so every written line carries
                    ' the current pay's beneficiary values.
                    lstrEmployerId = ""
                    lstrSurname = lobjEmployee.Surname
                    lstrDOB = lobjEmployee.DOB.ToString("dd/MM/yyyy")
                    lstrPayPointCode = ""

                    lobjPays = New clsPays

                    ' The select returns pays from vintStartPeriod onward, and the TaxWM test
                    ' below drops pays past vintEndPeriod. For example, with start 3 and end 5,
                    ' pays with TaxWM 3, 4 and 5 are kept and 6 is skipped.
                    If gobjVELRERIX.TorteTecSelectPayForSelectedPeriodandLater(lobjEmployee.PKEmployee, vintStartPeriod, lobjPays) Then

                        For Each lobjPay In lobjPays.CollectionObj

                            If lobjPay.TaxWM >= vintStartPeriod And lobjPay.TaxWM <= vintEndPeriod Then

                                lstrPeriod = lobjPay.PayDate.ToString("yyyyMM")
                                lstrContDate = lobjPay.PayDate.ToString("dd/MM/yyyy")
                                ' These values are reset for every pay, so a pay with no pension
                                ' fund rows writes nothing and cannot reuse the previous pay's
                                ' amounts.
                                bNOW = False
                                dblEEContAmt = 0
                                dblERContAmt = 0

                                lobjPayPensionFunds = New clsPayPensionFunds

                                If gobjVELRERIX.TorteTecSelectEntityByFK("PayPensionFund", "Pay", lobjPay.PKPay, lobjPayPensionFunds) Then

                                    ' The collection is indexed from 1, and only the first
                                    ' PayPensionFund row of the pay is used.
                                    lobjPayPensionFund = lobjPayPensionFunds.Item(1)
                                    lobjPensionFunds = New clsPensionFunds

                                    If gobjVELRERIX.TorteTecSelectEntity("PensionFund", lobjPayPensionFund.FKPensionFund, lobjPensionFunds) Then

                                        lobjPensionFund = lobjPensionFunds.Item(1)
                                        lobjBeneficiarys = New clsBeneficiarys
                                        If gobjVELRERIX.TorteTecSelectEntity("Beneficiary", lobjPensionFund.FKBeneficiary, lobjBeneficiarys) Then

                                            lobjBeneficiary = lobjBeneficiarys.Item(1)
                                            lstrEmployerId = lobjBeneficiary.NOWEmployerIdentifier
                                            lstrPayPointCode = lobjBeneficiary.NOWPayPointCode
                                            lstrShemeIndicator = lobjBeneficiary.NOWSchemeIndicator
                                            lobjBeneficiaryTypes = New clsBeneficiaryTypes
                                            If gobjVELRERIX.TorteTecSelectEntity("BeneficiaryType", lobjBeneficiary.FKBeneficiaryType, lobjBeneficiaryTypes) Then

                                                ' bNOW becomes True only when the type text equals
                                                ' "NOW". Any failed lookup above leaves it False, so
                                                ' amounts are still worked out but no line is
                                                ' written.
                                                If lobjBeneficiaryTypes.Item(1).BeneficiaryType = "NOW" Then
                                                    bNOW = True
                                                End If

                                            End If

                                        End If

                                    End If

                                    ' This test sits outside the pension fund lookups, so it runs
                                    ' even when they fail. It uses the pay pension fund row loaded
                                    ' above.
                                    If lobjPayPensionFund.AEPension Then

                                        ' CLng rounds to the nearest whole number, with ties going
                                        ' to even. An EEPerAVCValue of 0.4 therefore counts as
                                        ' zero, giving POS97 when EmpAVCValue is 0, while a value
                                        ' of 2 gives POS87.
                                        If lobjPayPensionFund.EmpAVCValue > 0 Or CLng(lobjPayPensionFund.EEPerAVCValue) <> 0 Then

                                            lstrPrePost = "POS87"
                                        Else
                                            lstrPrePost = "POS97"
                                        End If

                                        ' The employee amount adds the AVC value to MPEE. For
                                        ' example, MPEE 40 with EmpAVCValue 10 gives 50, and that
                                        ' total is what the line carries.
                                        If lblnEE Then
                                            lstrContSource = "EE"
                                            ' deal with the employee contributions
                                            dblEEContAmt = (lobjPayPensionFund.MPEE + lobjPayPensionFund.EmpAVCValue)
                                            lstrContAmt = CType(lobjPayPensionFund.MPEE, String)

                                        Else
                                            dblERContAmt = lobjPayPensionFund.MPER
                                            lstrContSource = "ER"
                                            lstrContAmt = CType(lobjPayPensionFund.MPER, String)

                                        End If

                                    End If

                                End If

                                ' SAL is written when bPreContAmt is set, otherwise ORD.
                                If bPreContAmt Then
                                    lstrContType = "SAL"

                                Else
                                    lstrContType = "ORD"

                                End If

                                ' The placeholder birth date, formatted the same way, becomes an
                                ' empty field. lstrDOB is only set once per employee, so it stays
                                ' empty for that employee's later pays.
                                If lstrDOB = "01/01/1800" Then
                                    lstrDOB = ""
                                End If

                                ' The same placeholder test turns a pay date that has no real
                                ' value into an empty field.
                                If lstrContDate = "01/01/1800" Then
                                    lstrContDate = ""
                                End If

                                ' write the record to the file if there is an EE contribution
                                If dblEEContAmt > 0 Then
                                    ' Double.ToString gives no fixed number of decimal places. For
                                    ' example, 50.0 is written as "50" and 50.25 as "50.25".
                                    lstrContAmt = dblEEContAmt.ToString
                                    lstrContSource = "EE"
                                    lstrline = ""
                                    ' Fields are appended in the header's column order, and the
                                    ' amount is the last field, so it has no trailing separator.
                                    lstrline = lstrline & lstrNINumber & ","
                                    lstrline = lstrline & lstrEmployerId & ","
                                    lstrline = lstrline & lstrSurname & ","
                                    lstrline = lstrline & lstrDOB & ","
                                    lstrline = lstrline & lstrPayPointCode & ","
                                    lstrline = lstrline & lstrPeriod & ","
                                    lstrline = lstrline & lstrContDate & ","
                                    lstrline = lstrline & lstrPrePost & ","
                                    lstrline = lstrline & lstrShemeIndicator & ","
                                    lstrline = lstrline & lstrContType & ","
                                    lstrline = lstrline & lstrContSource & ","
                                    lstrline = lstrline & lstrContAmt
                                    ' The line is built for every positive amount but only written
                                    ' for NOW beneficiaries, and each written line adds one to
                                    ' lintCounter.
                                    If bNOW Then
                                        lswMyFile.WriteLine(lstrline)
                                        lintCounter += 1
                                    End If
                                End If

                                ' write the record to the file if there is an ER contribution
                                If dblERContAmt > 0 Then
                                    lstrContAmt = dblERContAmt.ToString
                                    lstrContSource = "ER"
                                    lstrline = ""
                                    lstrline = lstrline & lstrNINumber & ","
                                    lstrline = lstrline & lstrEmployerId & ","
                                    lstrline = lstrline & lstrSurname & ","
                                    lstrline = lstrline & lstrDOB & ","
                                    lstrline = lstrline & lstrPayPointCode & ","
                                    lstrline = lstrline & lstrPeriod & ","
                                    lstrline = lstrline & lstrContDate & ","
                                    lstrline = lstrline & lstrPrePost & ","
                                    lstrline = lstrline & lstrShemeIndicator & ","
                                    lstrline = lstrline & lstrContType & ","
                                    lstrline = lstrline & lstrContSource & ","
                                    lstrline = lstrline & lstrContAmt
                                    If bNOW Then
                                        lswMyFile.WriteLine(lstrline)
                                        lintCounter += 1
                                    End If
                                End If

                            End If

                        Next lobjPay

                    End If

                Next lobjEmployee

                ' The bar is set to full before it is hidden, so it finishes at its maximum
                ' whatever the last loop step left.
                ProgressBar1.Value = lobjEmployees.Count
                ProgressBar1.Visible = False

            End If

            'Close StreamWriter.
            lswMyFile.Close()

            ' The message appears before the Finally block runs, and closing the writer a second
            ' time there has no effect.
            DisplayInformationMessage("File has been exported.")
            WriteNOWContributionFile = True

        Catch lexException As Exception

            ' A source of "NORSAVEL", in any case, is replaced with this form and method name so
            ' the message shows where the error arose.
            With Err()
                If UCase(.Source) = "NORSAVEL" Then
                    .Source = "frmSelectPensionExport." & System.Reflection.MethodBase.GetCurrentMethod().Name
                End If

                ' On this path the function's return value is never assigned, so the caller
                ' receives False after the message is shown.
                DisplayErrorMessage(Err)
            End With

        Finally
            ' The writer is closed here when an exception skipped the Close in the Try block, so
            ' the file is not left open.
            If lswMyFile IsNot Nothing Then
                lswMyFile.Close()
            End If
        End Try

    End Function

#End Region

End Class
