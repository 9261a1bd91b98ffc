Option Strict Off
Option Explicit On

Imports VELRERIX
Imports ADODB
Imports GalneRen.Generic

Partial Friend Class frmGlobalAutomatedReportsProcess
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Returns the save result. It returns False without saving when the row build fails, and also
	''' when an exception occurs before the save.
	''' </summary>
	Public Function BuildPayFile(ByVal vstrAdditions As String, ByVal vstrDeductions As String, ByVal vstrPensions As String, ByRef rcolAdditions As clsAdditionDeductions, ByRef rcolDeductions As clsAdditionDeductions, ByRef rcolPensionfunds As clsPensionFunds, ByVal vlngPKCompany As Integer, ByVal vstrCompanyName As String, ByRef rstrOneSpreadsheetToPrint As String, ByVal vblnIncludeHoursOnPaySpreadsheet As Boolean, ByVal vstrFilePath As String, ByVal vstrFileName As String) As Boolean

        Dim lblnSecondNiCode As Boolean
        Dim lstrData As String = ""

        Dim lblnSavedOK As Boolean
        Dim lstrSend As List(Of String) = New List(Of String)
        Dim lcolMessages As List(Of GalneRen.Generic.clsMessage) = New List(Of GalneRen.Generic.clsMessage)

        Dim lstrTitleLine As String

        Dim lstrDeptDivLoc As String = ""
        Dim lstrPayFrequency As String = ""
        Dim lstrNICode As String = ""
        Try

            Select Case gObjReportValues.PayFrequency
                Case "Monthly"
                    lstrPayFrequency = "Monthly "
                Case "Weekly"
                    lstrPayFrequency = "Weekly "
                Case "2-weekly"
                    lstrPayFrequency = "2Weekly "
                Case "4-weekly"
                    lstrPayFrequency = "4Weekly "
                Case "Quarterly"
                    lstrPayFrequency = "Quarterly "
                Case "Half-Yearly"
                    lstrPayFrequency = "Half-Yearly "
                Case "Annual"
                    lstrPayFrequency = "Annually "
            End Select

            ' Both calls must run before the title line is built, because they fill
            ' lstrDeptDivLoc, lstrNICode and lblnSecondNiCode. The flag later tells the row
            ' builder whether to emit second-NI values.
            ReturnDeptDivLocTitle(lstrDeptDivLoc, vlngPKCompany)
            ReturnPayNITitle(lstrNICode, lblnSecondNiCode, vlngPKCompany)

            ' vstrAdditions, vstrDeductions and vstrPensions are joined on with no separator, so
            ' each must start with a comma, e.g. ",BONUS,OVERTIME". lstrDeptDivLoc is either empty
            ' or ends in a comma, so it fits between "FORENAMES," and "PAY WM". The ",;" ending
            ' matches the ending of every data row.
            lstrTitleLine = "STAFF NO,SURNAME,FORENAMES," & lstrDeptDivLoc & "PAY WM,PAY FREQUENCY,TAX CODE,CUM," & lstrNICode & ",NI CODE,IRPR NO,BASIC PAY,SSP,SMP,SMP RECLAIM,SPP,SPP RECLAIM,SAP,SAP RECLAIM,B/F ROUNDING" _
                            & vstrAdditions & ",TAX" & vstrDeductions & ",C/F ROUNDING" & vstrPensions & ",AEOS,STUDENT LOAN,TAX CREDITS,NET PAY,HOL CRED TAKEN,HOL CRED ACCRUED,HOL CRED ADJUSTMENT,PAY METHOD,FIELD7,;" & vbNewLine

            ' These two header columns match the client number added in BuildStringForEachEmployee
            ' and the company name added after it below.
            If gobjGlobalData.GlobalSpreadsheet = True Then
                lstrTitleLine = "COMPANY,COMPANY REF," & lstrTitleLine
            End If

            ' These message boxes only appear when a folder named "TALMEVIK DEV MSG" sits beside
            ' the executable. Otherwise the blocks do nothing.
            If System.IO.Directory.Exists(My.Application.Info.DirectoryPath + "\TALMEVIK DEV MSG") = True Then
                MsgBox("Before building each employee")
            End If

            ' lstrData starts empty. On failure nothing is saved and rstrOneSpreadsheetToPrint is
            ' left as it was.
            If Not BuildStringForEachEmployee(lstrData, rcolAdditions, rcolDeductions, rcolPensionfunds, lstrDeptDivLoc, lblnSecondNiCode, vlngPKCompany, vblnIncludeHoursOnPaySpreadsheet) Then
                Return False
            End If

            If gobjGlobalData.GlobalSpreadsheet = True Then
                ' The text after the last newline is an empty piece, and the length check skips it
                ' so no row holds only a company name. Commas are stripped from the name to keep
                ' columns aligned, e.g. "Smith, Jones Ltd" becomes "Smith Jones Ltd".
                Dim lstrLines() As String = Split(lstrData, vbNewLine)
                For lintLine As Integer = 0 To UBound(lstrLines)
                    If Len(lstrLines(lintLine)) > 0 Then
                        lstrLines(lintLine) = Replace(vstrCompanyName, ",", "") & "," & lstrLines(lintLine)
                    End If
                Next
                lstrData = Join(lstrLines, vbNewLine)
            End If

            If System.IO.Directory.Exists(My.Application.Info.DirectoryPath + "\TALMEVIK DEV MSG") = True Then
                MsgBox("After building each employee")
            End If

            ' Need to add data to aprint string for case of when going to print one one spreadsheet
            If Len(rstrOneSpreadsheetToPrint) = 0 Then
                ' Only the first company into an empty accumulator adds the title. Later calls
                ' append their rows beneath the earlier companies' rows.
                rstrOneSpreadsheetToPrint = lstrTitleLine & lstrData
            Else
                rstrOneSpreadsheetToPrint = rstrOneSpreadsheetToPrint & lstrData
            End If
            ' The text saved is the whole accumulated string, so the file holds every company
            ' gathered so far, not only this call's rows.
            lstrSend.Add(rstrOneSpreadsheetToPrint)

            If System.IO.Directory.Exists(My.Application.Info.DirectoryPath + "\TALMEVIK DEV MSG") = True Then
                MsgBox("Before save")
            End If

            ' The content is plain comma-separated text even though it is saved with an xls
            ' extension. Any messages from the save are collected in lcolMessages.
            lblnSavedOK = clsIO.SaveTextFile(vstrFilePath, vstrFileName, GalneRen.Generic.Enums.FileExtension.xls, lstrSend, lcolMessages)

            If System.IO.Directory.Exists(My.Application.Info.DirectoryPath + "\TALMEVIK DEV MSG") = True Then
                MsgBox("Save result = " & lblnSavedOK)
                If lcolMessages.Count > 0 Then
                    MsgBox("lsBLLMessage = " & lcolMessages(0).MessageTitle & " - " & lcolMessages(0).MessageDescription & " - " & lcolMessages(0).MessageLocation)
                    MsgBox("Data sent = " & lstrSend.ToString)
                Else
                    MsgBox("lsBLLMessage = 0")
                End If
            End If

            If System.IO.Directory.Exists(My.Application.Info.DirectoryPath + "\TALMEVIK DEV MSG") = True Then
                MsgBox("Save location = " & vstrFilePath)
            End If

        Catch ex As Exception
            ' After an exception the message is shown and the function falls through to return
            ' lblnSavedOK, which is still False if the save was never reached.
            gobjMessage.DisplayExceptionError(ex)
        End Try
        Return lblnSavedOK

    End Function


	''' <summary>
	''' Builds the comma-ended list of the optional columns, adding each one only if the company has
	''' at least one record of that kind. For example, departments and locations but no divisions
	''' gives "DEPARTMENT,LOCATION,". The text is appended to what is passed in, so callers pass an
	''' empty string. The return value reflects only the last query, the locations query.
	''' </summary>
	Public Function ReturnDeptDivLocTitle(ByRef rstrDeptDivLoc As String, ByVal vlngPKCompany As Integer) As Boolean

		Dim lcolDepartments As clsDepartments
		Dim lcolDivisions As clsDivisions
		Dim lcolLocations As clsLocations
        Try

            lcolDepartments = New clsDepartments
            ReturnDeptDivLocTitle = gobjVELRERIX.TorteTecSelectDepartmentsForCompany(vlngPKCompany, lcolDepartments)
            If lcolDepartments.Count > 0 Then
                rstrDeptDivLoc = UCase("Department")
            End If

            lcolDivisions = New clsDivisions
            ReturnDeptDivLocTitle = gobjVELRERIX.TorteTecSelectDivisionsForCompany(vlngPKCompany, lcolDivisions)
            If lcolDivisions.Count > 0 Then
                If Len(rstrDeptDivLoc) > 0 Then
                    rstrDeptDivLoc = rstrDeptDivLoc & "," & UCase("Division")
                Else
                    rstrDeptDivLoc = UCase("Division")
                End If
            End If

            lcolLocations = New clsLocations
            ReturnDeptDivLocTitle = gobjVELRERIX.TorteTecSelectLocationsForCompany(vlngPKCompany, lcolLocations)
            If lcolLocations.Count > 0 Then
                If Len(rstrDeptDivLoc) > 0 Then
                    rstrDeptDivLoc = rstrDeptDivLoc & "," & UCase("Location")
                Else
                    rstrDeptDivLoc = UCase("Location")
                End If
            End If

            ' The trailing comma lets the list sit directly between "FORENAMES," and "PAY WM" in
            ' the title.
            If Len(rstrDeptDivLoc) > 0 Then
                rstrDeptDivLoc = rstrDeptDivLoc & ","
            End If

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

    End Function

    ''' <summary>
    ''' Chooses 12 NI columns, including the second NI set, when the company's duplicate-NI count is
    ''' above zero, and 7 otherwise. rblnSecondNiCode records which set was chosen, so the rows can
    ''' supply matching values. Returns True unless an exception occurs.
    ''' </summary>
    Public Function ReturnPayNITitle(ByRef rstrPayNI As String, ByRef rblnSecondNiCode As Boolean, ByVal vlngPKCompany As Integer) As Boolean
        Dim lblnOK As Boolean
        Try
            If gobjVELRERIX.TorteTecSelectDuplicateNICountForCompany(vlngPKCompany) > 0 Then
                rstrPayNI = "NI LETTER,NI EE,NI ER,NI REFUND EE,NI REFUND ER,NI EARNINGS,NI GROSS,SECOND NI LETTER,SECOND NI EE,SECOND NI ER,SECOND NI REFUND EE,SECOND NI REFUND ER"
                rblnSecondNiCode = True
            Else
                rstrPayNI = "NI LETTER,NI EE,NI ER,NI REFUND EE,NI REFUND ER,NI EARNINGS,NI GROSS"
                rblnSecondNiCode = False
            End If
            lblnOK = True
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try
        Return lblnOK

    End Function

	''' <summary>
	''' Appends one row per pay record to rstrPayString, never clearing it, and ends each row with
	''' ",;" and a newline. Returns True only if the loop finishes without an exception. The
	''' recordset is always closed in Finally.
	''' </summary>
	Public Function BuildStringForEachEmployee(ByRef rstrPayString As String, ByRef rcolAdditions As clsAdditionDeductions, ByRef rcolDeductions As clsAdditionDeductions, ByRef rcolPensionfunds As clsPensionFunds, ByVal vstrDeptDivLocTitle As String, ByVal vblnSecondNiCode As Boolean, ByVal vlngPKCompany As Integer, ByVal vblnIncludeHoursOnPaySpreadsheet As Boolean) As Boolean

		Dim lstrAdditionData As String = ""
		Dim lstrDeductionData As String = ""
		Dim lstrPensionData As String
		Dim lstrAEOs As String
		Dim lrstPay As Recordset = New ADODB.Recordset
        Dim lngCount As Integer
        Dim lblnEmployeeChosen As Boolean
        Dim lcolAdditionLines As Collection = New Collection
        Dim lcolDeductionLines As Collection = New Collection
        Dim lcolPensionLines As Collection = New Collection
		Dim lstrClientNumber As String
        Dim lstrDeptDivLoc As String
        Dim lstrCumulativeTaxBasis As String
        Dim lstrHolCredTaken As String = ""
        Dim lstrEmployeeLine As String
        Dim lstrNICode As String

        Try

			lblnEmployeeChosen = False

            BuildrstPay(lrstPay, vlngPKCompany)
            ' These collections hold the column names derived from the definitions. They are
            ' passed with the definitions to the per-record helpers below.
            BuildAdditionCol(lcolAdditionLines, rcolAdditions)
            BuildDeductionCol(lcolDeductionLines, rcolDeductions)
            BuildPensionCol(lcolPensionLines, rcolPensionfunds)

            ' With no pay records the string is left unchanged, but the function still returns
            ' True.
            If lrstPay.RecordCount > 0 Then

				Do While Not lrstPay.EOF

                    lngCount = lngCount + 1
                    ' These are reset on every pass so one pay record's values cannot carry over
                    ' into the next row.
                    lstrAdditionData = ""
                    lstrDeductionData = ""
                    lstrPensionData = ""
                    lstrAEOs = ""
                    lstrNICode = ""
                    lstrHolCredTaken = ""

                    ' Each helper is keyed by the current record's lngPKPay and fills its
                    ' by-reference string for this row.
                    BuildAdditions(lstrAdditionData, lrstPay.Fields("lngPKPay").Value, rcolAdditions, lcolAdditionLines, vblnIncludeHoursOnPaySpreadsheet)
                    BuildDeductions(lstrDeductionData, lrstPay.Fields("lngPKPay").Value, rcolDeductions, lcolDeductionLines)
                    BuildPensions(lstrPensionData, lrstPay.Fields("lngPKPay").Value, rcolPensionfunds, lcolPensionLines)
                    BuildAEOs(lstrAEOs, lrstPay.Fields("lngPKPay").Value)
                    BuildNICode(lstrNICode, lrstPay.Fields("lngPKPay").Value, vblnSecondNiCode)
                    BuildHoliday(lstrHolCredTaken, lrstPay.Fields("lngPKPay").Value)

                    ' Each value gets a leading comma, and a value is added only when its title is
                    ' in the header. This keeps the row's columns aligned with the header's
                    ' optional columns.
                    lstrDeptDivLoc = ""
                    If InStr(vstrDeptDivLocTitle, UCase("Department")) > 0 Then
                        lstrDeptDivLoc = "," & lrstPay.Fields("strDepartmentName").Value
                    End If

                    If InStr(vstrDeptDivLocTitle, UCase("Division")) > 0 Then
                        lstrDeptDivLoc = lstrDeptDivLoc & "," & lrstPay.Fields("strDivisionName").Value
                    End If

                    If InStr(vstrDeptDivLocTitle, UCase("Location")) > 0 Then
                        lstrDeptDivLoc = lstrDeptDivLoc & "," & lrstPay.Fields("strLocationName").Value
                    End If

                    ' Fills the CUM column. The leading comma follows straight after the tax code.
                    If lrstPay.Fields("blnCumulativeTaxBasis").Value = True Then
                        lstrCumulativeTaxBasis = ",Y"
                    Else
                        lstrCumulativeTaxBasis = ",N"
                    End If

					' The field order must match the title line in BuildPayFile. The addition,
					' deduction, pension and NI strings are joined with no separator, so like the
					' header fragments they must begin with a comma. Only tax credits get fixed
					' formatting, to two decimals; the other values use default string conversion.
					lstrEmployeeLine = lrstPay.Fields("strStaffNo").Value & "," & lrstPay.Fields("strSurname").Value & "," & lrstPay.Fields("strForenames").Value & lstrDeptDivLoc & "," _
					& lrstPay.Fields("lngPayWM").Value & "," _
					& lrstPay.Fields("strPayFrequency").Value & "," _
					& lrstPay.Fields("strTaxCode").Value _
					& lstrCumulativeTaxBasis _
                    & lstrNICode & lrstPay.Fields("strNINumber").Value & "," _
                    & lrstPay.Fields("strIRPRNumber").Value & "," _
                    & lrstPay.Fields("dblBasicPay").Value & "," _
                    & lrstPay.Fields("dblSSP").Value & "," _
                    & lrstPay.Fields("dblSMP").Value & "," _
                    & lrstPay.Fields("dblSMPReclaim").Value & "," _
                    & lrstPay.Fields("dblSPP").Value & "," _
                    & lrstPay.Fields("dblSPPReclaim").Value & "," _
                    & lrstPay.Fields("dblSAP").Value & "," _
                    & lrstPay.Fields("dblSAPReclaim").Value & "," _
                    & lrstPay.Fields("dblBFRound").Value _
                    & lstrAdditionData & "," _
                    & lrstPay.Fields("dblTax").Value _
                    & lstrDeductionData & "," _
                    & lrstPay.Fields("dblCFRound").Value _
                    & lstrPensionData & "," _
                    & lstrAEOs & "," _
                    & lrstPay.Fields("dblSLoanDedn").Value & "," _
                    & FormatString(lrstPay.Fields("dblTaxCredits").Value, "0.00") & "," _
                    & lrstPay.Fields("dblNetPay").Value & "," _
                    & lstrHolCredTaken & "," _
                    & lrstPay.Fields("strPaymentMethod").Value & "," _
                    & lrstPay.Fields("strBACSReference").Value


                    ' Commas are removed from the client number. In global mode it goes first, and
                    ' BuildPayFile later puts the company name before it, so it lands under
                    ' COMPANY REF.
                    lstrClientNumber = lrstPay.Fields("strClientNumber").Value
                    lstrClientNumber = lstrClientNumber.Replace(",", "")
                    If gobjGlobalData.GlobalSpreadsheet = True Then
                        lstrEmployeeLine = lstrClientNumber & "," & lstrEmployeeLine
                    End If

                    ' Lets the form keep processing window messages during a long run of records.
                    Application.DoEvents()

                    rstrPayString = rstrPayString & lstrEmployeeLine & ",;" & vbNewLine

					lrstPay.MoveNext()

				Loop

			End If
            BuildStringForEachEmployee = True
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        Finally
            ' The state check avoids closing a recordset that never opened, for example when
            ' BuildrstPay failed.
            If lrstPay.State <> ObjectStateEnum.adStateClosed Then
                lrstPay.Close()
            End If
        End Try


	End Function

	''' <summary>
	''' Builds the pay query for one company and opens it read-only into rrstPay. The company is
	''' stored on the shared report values before the filters are added. A name sort takes
	''' precedence over a staff-number sort. The pay week or month is then appended as a later key,
	''' or used alone, e.g. " ORDER BY strStaffNo ,lngPayWM". Returns the select result, or False
	''' after an exception.
	''' </summary>
	Public Function BuildrstPay(ByRef rrstPay As ADODB.Recordset, ByVal vlngPKCompany As Integer) As Boolean

		Dim lblnOK As Boolean = False
		Dim lstrQuery As String
		Dim lstrWhereSQL As String = ""
		Dim lstrOrderSQL As String = ""
        Try

            gObjReportValues.CompanyId = vlngPKCompany

            lstrQuery = GetSQL("qryPaySS", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

            BuildWhereSQL(lstrWhereSQL, "18", lstrQuery)
            BuildWhereSQL(lstrWhereSQL, "03", lstrQuery)
            BuildWhereSQL(lstrWhereSQL, "02", lstrQuery)
            BuildWhereSQL(lstrWhereSQL, "06", lstrQuery)
            BuildWhereSQL(lstrWhereSQL, "41", lstrQuery)
            BuildWhereSQL(lstrWhereSQL, "35", lstrQuery)

            ' Exactly one of the two date filters is added, chosen by the current configuration.
            If gobjGlobalData.CurrentConfiguration.UseSystemDate Then
                BuildWhereSQL(lstrWhereSQL, "67", lstrQuery)
            Else
                BuildWhereSQL(lstrWhereSQL, "04", lstrQuery)
            End If

            If gobjGlobalData.CurrentCompany.SortByStaffName Then
                lstrOrderSQL = " ORDER BY strSurname,strForenames"
            ElseIf gobjGlobalData.CurrentCompany.SortByStaffNumber Then
                lstrOrderSQL = " ORDER BY strStaffNo"
            End If

            If gobjGlobalData.CurrentCompany.SortByCurrentTaxPeriod Then
                ' The pay week or month is added as a sort key, after any name or number key.
                If Len(lstrOrderSQL) > 0 Then
                    lstrOrderSQL = lstrOrderSQL & " ,lngPayWM"
                Else
                    lstrOrderSQL = " ORDER BY lngPayWM"
                End If
            End If

            lstrQuery = lstrQuery & lstrWhereSQL & lstrOrderSQL

            ' This replaces whatever recordset the caller passed in with a fresh read-only one.
            rrstPay = New Recordset
            rrstPay.LockType = LockTypeEnum.adLockReadOnly

            lblnOK = gobjVELRERIX.TorteTecSelectRecordset(lstrQuery, rrstPay, LockTypeEnum.adLockReadOnly)
        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

        Return lblnOK
	End Function

	''' <summary>
	''' Adds one comma-free name per addition, plus a second "(Gross)" entry for a gross-up
	''' addition. For example, "Bonus, Xmas" with GrossUp gives "Bonus Xmas" and "Bonus Xmas
	''' (Gross)". Any existing collection is replaced.
	''' </summary>
	Public Function BuildAdditionCol(ByRef rcolAdds As Collection, ByRef rcolAdditions As clsAdditionDeductions) As Boolean
        Try

            rcolAdds = New Collection

            Dim lcount As Integer

            For Each lclsAddition As clsAdditionDeduction In rcolAdditions.CollectionObj

                rcolAdds.Add(Replace(lclsAddition.Description, ",", ""))
                If lclsAddition.GrossUp Then
                    rcolAdds.Add(Replace((lclsAddition.Description & " (Gross)"), ",", ""))
                End If

            Next

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

	End Function

	''' <summary>
	''' Adds one comma-free name per deduction, in the same order as the deduction definitions,
	''' replacing any existing collection.
	''' </summary>
	Public Function BuildDeductionCol(ByRef rcolDeds As Collection, ByRef rcolDeductions As clsAdditionDeductions) As Boolean
        Try

            rcolDeds = New Collection

            Dim lcount As Integer


            For Each lclsDeduction As clsAdditionDeduction In rcolDeductions.CollectionObj

                rcolDeds.Add(Replace(lclsDeduction.Description, ",", ""))

            Next

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

	End Function

	''' <summary>
	''' Adds three names per pension fund. For example, a fund named "Main" gives "Main EE", "Main
	''' AVC EE" and "Main ER", with commas removed from the fund name.
	''' </summary>
	Public Function BuildPensionCol(ByRef rcolPens As Collection, ByRef rcolPensionfunds As clsPensionFunds) As Boolean
        Try

            rcolPens = New Collection

            Dim lcount As Integer

            For Each lclsPensionFund As clsPensionFund In rcolPensionfunds.CollectionObj

                rcolPens.Add(Replace(lclsPensionFund.PensionFundName, ",", "") & " EE")
                rcolPens.Add(Replace(lclsPensionFund.PensionFundName, ",", "") & " AVC EE")
                rcolPens.Add(Replace(lclsPensionFund.PensionFundName, ",", "") & " ER")

            Next

        Catch ex As Exception
            gobjMessage.DisplayExceptionError(ex)
        End Try

	End Function
End Class
