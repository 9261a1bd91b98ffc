' Builds the comma-separated field groups for one pay record of an automated report spreadsheet:
' additions, deductions, pensions, AEOs, NI codes and holiday credits. Most Build functions store
' the pay key on the shared gObjReportValues object, build a stored-procedure query with
' BuildWhereSQL filters, read it read-only and turn the rows into text returned through a ByRef
' string. Additions, deductions and pensions are bucketed against a caller-supplied Collection of
' column headings by the matching Return…Value helper, so the same heading collection must be used
' for the header and for every row to keep fields aligned. The additions, deductions, pensions and
' NI strings begin with a comma when not empty, so they can be appended straight after earlier
' fields of the row. BuildNICode reads pay NI records and their lookup codes through entity
' selects instead of a query string.
Option Strict Off
Option Explicit On

Imports VELRERIX
Imports GalneRen1718.modCSV
Imports GalneRen1718.modTypes
Imports GalneRen1718.modEnums
Imports GalneRen1718

Imports TelreNia1718

Partial Friend Class frmGlobalAutomatedReportsProcess
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Produces one formatted value per heading in vcolAdds, optionally followed by an hours value,
    ''' and appends them to rstrAdditions; rcolAdditions is not read here.
    ''' </summary>
    Public Function BuildAdditions(ByRef rstrAdditions As String, ByVal vlngPKPay As Integer, ByRef rcolAdditions As clsAdditionDeductions, ByVal vcolAdds As Collection, ByVal vblnIncludeHoursOnPaySpreadsheet As Boolean) As Boolean
        Dim mblnRetVal As Boolean
        Dim vstrAdditions As String
        Dim mdblAdditions() As Double 'vhich will be grossed also if necessary
        Dim mdblAdditionHours() As Double
        Dim mintLoop As Integer
        Dim mrecSS As ADODB.Recordset
        Dim mstrSQL As String
        Dim vstrWhere As String = ""
        Dim mblnAddNegative As Boolean 'will the deduction be negative or positive

        Try

            ' The pay key is stored on the shared report-values object before the query is built;
            ' vlngPKPay is not passed to the query text directly.
            gObjReportValues.FKPay = vlngPKPay
            mstrSQL = GetSQL("qryPayAdditionDeductionSS", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)
            ' Each BuildWhereSQL call adds a filter to vstrWhere, and the combined clause is
            ' appended after the procedure text.
            Call BuildWhereSQL(vstrWhere, "44", mstrSQL)
            Call BuildWhereSQL(vstrWhere, "61", mstrSQL)
            mstrSQL = mstrSQL & vstrWhere
            mrecSS = New ADODB.Recordset
            mrecSS.LockType = ADODB.LockTypeEnum.adLockReadOnly

            ' The select's success becomes the function result unless an exception later sets it
            ' to False.
            mblnRetVal = gobjVELRERIX.TorteTecSelectRecordset(mstrSQL, mrecSS, ADODB.LockTypeEnum.adLockReadOnly)
            If mrecSS.RecordCount > 0 Then
                mrecSS.MoveFirst()

                ' ReDim to Count gives indexes 0 to Count; index 0 stays unused so the arrays line
                ' up with the 1-based Collection.
                ReDim mdblAdditions(vcolAdds.Count)
                ReDim mdblAdditionHours(vcolAdds.Count)

                Do While Not mrecSS.EOF
                    ' Every row adds its amount, grossed-up amount and hours into the buckets
                    ' whose heading matches the row's description.
                    ReturnAdditionValue(vcolAdds, mdblAdditions, mrecSS.Fields("dblAmount").Value, mrecSS.Fields("strDescription").Value, mrecSS.Fields("dblGrossedUpAmount").Value, vblnIncludeHoursOnPaySpreadsheet, mrecSS.Fields("dblNumberOfHours").Value, mdblAdditionHours)
                    mrecSS.MoveNext()

                Loop

                For mintLoop = 1 To vcolAdds.Count 'just for the clarity of the spreadsheet

                    ' Each column becomes a two-decimal field, e.g. buckets 12.5 and 0 give
                    ' "12.50,0.00,".
                    rstrAdditions = rstrAdditions & FormatString(CStr(mdblAdditions(mintLoop)), "0.00") & ","

                    If vblnIncludeHoursOnPaySpreadsheet Then

                        ' An hours field is written only for a column whose summed hours are above
                        ' zero, so the number of fields here depends on the data.
                        If mdblAdditionHours(mintLoop) > 0 Then


                            rstrAdditions = rstrAdditions & FormatString(CStr(mdblAdditionHours(mintLoop)), "0.00") & ","
                        End If
                    End If
                Next

                If Len(rstrAdditions) > 0 Then 'get rid of last comma
                    ' The trailing comma is removed and a leading one added, e.g. "12.50,0.00,"
                    ' becomes ",12.50,0.00".
                    rstrAdditions = "," & LeftString(rstrAdditions, Len(rstrAdditions) - 1)
                Else
                    rstrAdditions = ""
                End If
            Else 'dont return recordset
                ' With no rows every column still gets "0.00", so the row keeps the same field
                ' count as the header.
                For mintLoop = 1 To vcolAdds.Count 'just for the clarity of the spreadsheet
                    rstrAdditions = rstrAdditions & "0.00,"

                Next
                If Len(rstrAdditions) > 0 Then 'get rid of last comma
                    rstrAdditions = "," & LeftString(rstrAdditions, Len(rstrAdditions) - 1)
                End If

            End If
        Catch ex As Exception
            ' After an error the string holds whatever was built so far, and False is returned.
            mblnRetVal = False
            Call gobjMessage.DisplayExceptionError(ex)
        End Try
        ' True only when the select succeeded and no exception occurred.
        Return mblnRetVal

    End Function
    ''' <summary>
    ''' Adds one row's values into the buckets of every heading equal to its description; a
    ''' description matching no heading is dropped, and duplicate headings each receive the amount.
    ''' </summary>
    Public Function ReturnAdditionValue(ByVal vcolAdds As Collection, ByRef rdblAdditionValues() As Double, ByVal vdblAmount As Double, ByVal vstrDescription As String, ByVal vdblGrossedUpAmount As Double, ByVal vblnIncludeHoursOnPaySpreadsheet As Boolean, ByVal vdblHours As Double, ByRef rdblAdditionHours() As Double) As Boolean
        Dim mintLoop As Integer
        Dim mblnRetVal As Boolean
        Try

            'this can be slow if the columns of the spreadsheet contain many addition types
            'therefore columns for all addition types are returned in the spreadsheet
            'ie where exist


            vstrDescription = Replace(vstrDescription, ",", "")

            ' Commas are removed from the description before comparing, so "Car, Fuel" matches a
            ' heading "Car Fuel".
            For mintLoop = 1 To vcolAdds.Count

                If vstrDescription = vcolAdds.Item(mintLoop) Then
                    rdblAdditionValues(mintLoop) = rdblAdditionValues(mintLoop) + vdblAmount
                    rdblAdditionHours(mintLoop) = rdblAdditionHours(mintLoop) + vdblHours
                    ' The bound check keeps the look-ahead to the next heading inside the
                    ' collection when the match is the last heading.
                    If mintLoop + 1 <= vcolAdds.Count Then 'check for gross up
                        ' Example: a row "Bonus" matching heading 3 adds its amount to bucket 3
                        ' and, if heading 4 is "Bonus (Gross)", its grossed-up amount to bucket 4.
                        If vstrDescription & " (Gross)" = vcolAdds.Item(mintLoop + 1) Then
                            rdblAdditionValues(mintLoop + 1) = rdblAdditionValues(mintLoop + 1) + vdblGrossedUpAmount
                        End If
                    End If

                End If
            Next

        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try
        Return mblnRetVal
    End Function
    ''' <summary>
    ''' Builds one two-decimal field per heading in vcolDeds from this pay's deduction rows, in the
    ''' same form as BuildAdditions but with no hours or gross-up columns; rcolDeductions is not
    ''' read here.
    ''' </summary>
    Public Function BuildDeductions(ByRef rstrDeductions As String, ByVal vlngPKPay As Integer, ByRef rcolDeductions As clsAdditionDeductions, ByVal vcolDeds As Collection) As Boolean
        Dim mblnRetVal As Boolean
        Dim vstrDeductions As String
        Dim mdblDeductions() As Double
        Dim mintLoop As Integer
        Dim mrecSS As ADODB.Recordset
        Dim mstrSQL As String
        Dim vstrWhere As String = ""
        Dim mblnDeductNegative As Boolean 'will the deduction be negative or positive

        Try
            gObjReportValues.FKPay = vlngPKPay
            mstrSQL = GetSQL("qryPayAdditionDeductionSS", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)
            Call BuildWhereSQL(vstrWhere, "44", mstrSQL)
            ' Same procedure as BuildAdditions, with a different second filter code, so this query
            ' returns a different set of rows.
            Call BuildWhereSQL(vstrWhere, "62", mstrSQL)
            mstrSQL = mstrSQL & vstrWhere
            mrecSS = New ADODB.Recordset
            mrecSS.LockType = ADODB.LockTypeEnum.adLockReadOnly

            mblnRetVal = gobjVELRERIX.TorteTecSelectRecordset(mstrSQL, mrecSS, ADODB.LockTypeEnum.adLockReadOnly)
            If mrecSS.RecordCount > 0 Then
                mrecSS.MoveFirst()
                ReDim mdblDeductions(vcolDeds.Count)

                Do While Not mrecSS.EOF
                    ' Each row's amount goes to the buckets whose heading equals its description.
                    Call ReturnDeductionValue(vcolDeds, mdblDeductions, mrecSS.Fields("dblAmount").Value, mrecSS.Fields("strDescription").Value)
                    mrecSS.MoveNext()
                Loop

                For mintLoop = 1 To vcolDeds.Count 'just for the clearity of the spreadsheet
                    ' Fields follow heading order, not row order, so a heading with no rows reads
                    ' "0.00".
                    rstrDeductions = rstrDeductions & FormatString(CStr(mdblDeductions(mintLoop)), "0.00") & ","
                Next

                If Len(rstrDeductions) > 0 Then 'get rid of last comma
                    rstrDeductions = "," & LeftString(rstrDeductions, Len(rstrDeductions) - 1)
                Else
                    rstrDeductions = ""
                End If
            Else 'dont return recordset
                ' With no rows each heading gets "0.00" so the column count is unchanged.
                For mintLoop = 1 To vcolDeds.Count 'just for the clearity of the spreadsheet
                    rstrDeductions = rstrDeductions & "0.00,"
                Next
                If Len(rstrDeductions) > 0 Then 'get rid of last comma
                    rstrDeductions = "," & LeftString(rstrDeductions, Len(rstrDeductions) - 1)
                End If

            End If
        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try
        Return mblnRetVal
    End Function

    ''' <summary>
    ''' Builds one two-decimal field per heading in vcolPens from this pay's pension rows; each fund
    ''' can fill up to three headings for employee, employer and employee AVC values.
    ''' rcolPensionfunds is not read here.
    ''' </summary>
    Public Function BuildPensions(ByRef rstrPensions As String, ByVal vlngPKPay As Integer, ByRef rcolPensionfunds As clsPensionFunds, ByVal vcolPens As Collection) As Boolean
        Dim mblnRetVal As Boolean
        Dim mdblPensions() As Double
        Dim mintLoop As Integer
        Dim mrecSS As ADODB.Recordset
        Dim mstrSQL As String
        Dim vstrWhere As String = ""

        Try
            gObjReportValues.FKPay = vlngPKPay
            mstrSQL = GetSQL("qryPayPensionSS", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)
            Call BuildWhereSQL(vstrWhere, "63", mstrSQL)
            mstrSQL = mstrSQL & vstrWhere
            mrecSS = New ADODB.Recordset
            mrecSS.LockType = ADODB.LockTypeEnum.adLockReadOnly

            mblnRetVal = gobjVELRERIX.TorteTecSelectRecordset(mstrSQL, mrecSS, ADODB.LockTypeEnum.adLockReadOnly)

            If mrecSS.RecordCount > 0 Then
                mrecSS.MoveFirst()
                ReDim mdblPensions(vcolPens.Count)

                Do While Not mrecSS.EOF
                    ' Each row passes its employee, employer and AVC amounts together with the
                    ' fund name to be split across the fund's headings.
                    Call ReturnPensionValue(vcolPens, mdblPensions, mrecSS.Fields("dblMPEE").Value, mrecSS.Fields("dblMPER").Value, mrecSS.Fields("strPensionFundName").Value, mrecSS.Fields("dblEmpAVCValue").Value)
                    mrecSS.MoveNext()
                Loop

                For mintLoop = 1 To vcolPens.Count 'just for the clarity of the spreadsheet
                    rstrPensions = rstrPensions & FormatString(CStr(mdblPensions(mintLoop)), "0.00") & ","
                Next

                If Len(rstrPensions) > 0 Then 'get rid of last comma
                    rstrPensions = "," & LeftString(rstrPensions, Len(rstrPensions) - 1)
                Else
                    rstrPensions = ""
                End If
            Else 'dont return recordset
                For mintLoop = 1 To vcolPens.Count 'just for the clarity of the spreadsheet
                    rstrPensions = rstrPensions & "0.00,"
                Next
                If Len(rstrPensions) > 0 Then 'get rid of last comma
                    rstrPensions = "," & LeftString(rstrPensions, Len(rstrPensions) - 1)
                End If

            End If
        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try
        Return mblnRetVal
    End Function
    ''' <summary>
    ''' Routes one pension row's three amounts to the headings built from the fund name plus " EE",
    ''' " ER" or " AVC EE"; headings that match none of these are left alone.
    ''' </summary>
    Public Function ReturnPensionValue(ByVal vcolPens As Collection, ByRef rdblPensionValues() As Double, ByVal vdblMPEE As Double, ByVal vdblMPER As Double, ByVal vstrPensionFundName As String, ByVal vdblEmpAVCValue As Double) As Boolean
        Dim mintLoop As Integer
        Dim mblnRetVal As Boolean
        Try

            'this can be slow if the columns of the spreadsheet contain many addition types
            'therefore columns for all addition types are returned in the spreadsheet
            'ie where exist

            vstrPensionFundName = Replace(vstrPensionFundName, ",", "")

            ' Commas have already been stripped from the fund name, so headings must be compared
            ' without them.
            For mintLoop = 1 To vcolPens.Count

                ' Example: fund "Main" with employee 50 and employer 75 adds 50 to heading "Main
                ' EE" and 75 to "Main ER"; the ElseIf chain gives each heading at most one of the
                ' values.
                If vstrPensionFundName & " EE" = vcolPens.Item(mintLoop) Then
                    rdblPensionValues(mintLoop) = rdblPensionValues(mintLoop) + vdblMPEE
                ElseIf vstrPensionFundName & " ER" = vcolPens.Item(mintLoop) Then
                    rdblPensionValues(mintLoop) = rdblPensionValues(mintLoop) + vdblMPER
                ElseIf vstrPensionFundName & " AVC EE" = vcolPens.Item(mintLoop) Then
                    rdblPensionValues(mintLoop) = rdblPensionValues(mintLoop) + vdblEmpAVCValue
                End If

            Next

        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try
        Return mblnRetVal
    End Function
    ''' <summary>
    ''' Adds one deduction amount to every bucket whose heading equals the comma-stripped
    ''' description.
    ''' </summary>
    Public Function ReturnDeductionValue(ByVal vcolDeds As Collection, ByRef rdblDeductionValues() As Double, ByVal vdblAmount As Double, ByVal vstrDescription As String) As Boolean
        Dim mintLoop As Integer
        Dim mblnRetVal As Boolean
        Try

            'this can be slow if the columns of the spreadsheet contain many addition types
            'therefore columns for all addition types are returned in the spreadsheet
            'ie where exist

            vstrDescription = Replace(vstrDescription, ",", "")

            For mintLoop = 1 To vcolDeds.Count

                ' Amounts accumulate, so several rows with the same description are summed into
                ' one column.
                If vstrDescription = vcolDeds.Item(mintLoop) Then
                    rdblDeductionValues(mintLoop) = rdblDeductionValues(mintLoop) + vdblAmount
                End If
            Next

        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try
        Return mblnRetVal
    End Function
    ''' <summary>
    ''' Sums dblAmount over all AEO rows for the pay into a single field, with no leading comma.
    ''' </summary>
    Public Function BuildAEOs(ByRef rstrAEOs As String, ByVal vlngPKPay As Integer) As Boolean
        Dim mblnRetVal As Boolean
        Dim mdblAEOs As Double
        Dim mrecSS As ADODB.Recordset
        Dim mstrSQL As String
        Dim vstrWhere As String = ""


        Try
            gObjReportValues.FKPay = vlngPKPay
            mstrSQL = GetSQL("qryPayAEOSS", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)
            Call BuildWhereSQL(vstrWhere, "45", mstrSQL)
            mstrSQL = mstrSQL & vstrWhere
            mrecSS = New ADODB.Recordset
            mrecSS.LockType = ADODB.LockTypeEnum.adLockReadOnly

            mblnRetVal = gobjVELRERIX.TorteTecSelectRecordset(mstrSQL, mrecSS, ADODB.LockTypeEnum.adLockReadOnly)

            If mrecSS.RecordCount > 0 Then
                mrecSS.MoveFirst()
                Do While Not mrecSS.EOF
                    ' The total starts at zero, so with no rows the field is "0.00".
                    mdblAEOs = mdblAEOs + mrecSS.Fields("dblAmount").Value
                    mrecSS.MoveNext()
                Loop

            End If

            ' Always written, even when no rows are found, so the field is never missing from the
            ' row.
            rstrAEOs = FormatString(CStr(mdblAEOs), "0.00")

        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try
        Return mblnRetVal
    End Function
    ''' <summary>
    ''' Appends, for each pay NI record whose lookup code loads, the first character of the code,
    ''' employee NI net of rebate, employer NI net of rebate and both refunds; only the first
    ''' counted record adds earnings and gross. The function always returns True.
    ''' </summary>
    Public Function BuildNICode(ByRef rstrNICode As String, ByVal vlngPKPay As Integer, ByVal vblnSecondNiCode As Boolean) As Boolean

        Dim mcolNICodes As clsPayNIs
        Dim mobjNICode As clsPayNI
        Dim mobjLUNICode As clsLUNICodes
        Dim mintCount As Integer

        Try
            mcolNICodes = New clsPayNIs
            If gobjVELRERIX.TorteTecSelectPayNIs(vlngPKPay, mcolNICodes) Then

                For Each mobjNICode In mcolNICodes.CollectionObj

                    mobjLUNICode = New clsLUNICodes

                    ' A record whose lookup fails is skipped entirely and does not add to
                    ' mintCount.
                    If gobjVELRERIX.TorteTecSelectEntity("LUNICode", CInt(mobjNICode.FKLUNICode), mobjLUNICode) Then

                        mintCount = mintCount + 1
                        ' Subtraction binds tighter than &, so the net amounts are computed before
                        ' joining; numbers use default conversion, not two-decimal formatting,
                        ' e.g. EE 100 less rebate 10 gives "90".
                        rstrNICode = rstrNICode & "," & LeftString(mobjLUNICode.Item(1).NICode, 1) & "," & mobjNICode.NIEE - mobjNICode.NIEeRebate & "," & mobjNICode.NIER - mobjNICode.NIErRebate & "," & mobjNICode.NIEeRefund & "," & mobjNICode.NIErRefund & ","
                        'mintCount counter allow only 2 nicodes per pay :
                        ' if first and only 1 then return second nicode as blank and add earnings and gross
                        ' if greater then one only earnings and gross for first tuple returned to spreadsheet
                        ' but earnings and gross must now be checked against mcolNIcodes.count = 2

                        If mintCount = 1 And mcolNICodes.Count = 2 Then

                            ' With exactly two records the first tuple's gross gets no trailing
                            ' comma, because the second tuple begins with its own comma.
                            rstrNICode = rstrNICode & mobjNICode.NIEarnings & "," & mobjNICode.NIGrs

                        ElseIf mintCount = 1 Then

                            ' A single record ends with a comma, giving e.g.
                            ' ",A,90,120,0,0,1000,1200,".
                            rstrNICode = rstrNICode & mobjNICode.NIEarnings & "," & mobjNICode.NIGrs & ","

                        End If

                    End If

                Next mobjNICode

                ' Two records but only one counted code: close the first code's gross field.
                If mintCount = 1 And mcolNICodes.Count = 2 Then
                    rstrNICode = rstrNICode & ","
                End If

                ' When a second code is requested but only one was found, five zero fields stand
                ' in for the missing code.
                If mintCount = 1 And vblnSecondNiCode = True Then

                    rstrNICode = rstrNICode & "0.00,0.00,0.00,0.00,0.00,"

                End If
            End If

            If Len(rstrNICode) = 0 Then

                ' Used when nothing was built, whether the select failed or no lookup loaded: two
                ' empty fields followed by eleven zero fields.
                rstrNICode = ",,0.00,0.00,0.00,0.00,0.00,0.00,0.00,0.00,0.00,0.00,0.00," 'Cater for first nt in person , may nt be pay

            End If
        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try

        ' The result is True even after an exception, so callers cannot detect a failure from it.
        Return True

    End Function
    ''' <summary>
    ''' Totals holiday credits accrued, taken and adjusted over the pay's rows and writes them as
    ''' three fields.
    ''' </summary>
    Public Function BuildHoliday(ByRef rstrHolidays As String, ByVal vlngPKPay As Integer) As Boolean

        Dim mblnRetVal As Boolean
        Dim mdblHolidayAllowance As Double
        Dim mdblHolidayAccrued As Double
        Dim mdblHolidayTaken As Double
        Dim mdblHolidayAdjustments As Double
        Dim mrecSS As ADODB.Recordset
        Dim mstrSQL As String
        Dim vstrWhere As String


        Try
            mblnRetVal = False

            vstrWhere = ""

            gObjReportValues.FKPay = vlngPKPay

            mstrSQL = GetSQL("qryPayHolidaySS", mcnnTorteTec, qgProcedureTypeEnum.qgProcedureTypeStoredProcedure)

            Call BuildWhereSQL(vstrWhere, "143", mstrSQL)

            mstrSQL = mstrSQL & vstrWhere

            mrecSS = New ADODB.Recordset

            mrecSS.LockType = ADODB.LockTypeEnum.adLockReadOnly

            mblnRetVal = gobjVELRERIX.TorteTecSelectRecordset(mstrSQL, mrecSS, ADODB.LockTypeEnum.adLockReadOnly)

            If mrecSS.RecordCount > 0 Then
                mrecSS.MoveFirst()
                Do While Not mrecSS.EOF

                    ' All three totals start at zero and are added per row, so several rows for
                    ' one pay are summed.
                    mdblHolidayAccrued = mdblHolidayAccrued + mrecSS.Fields("dblHolidayPayCreditsAccruedThisPeriod").Value

                    mdblHolidayTaken = mdblHolidayTaken + mrecSS.Fields("dblHolidayPayCreditsTaken").Value

                    mdblHolidayAdjustments = mdblHolidayAdjustments + mrecSS.Fields("dblHolidayCreditsAdjustment").Value

                    mrecSS.MoveNext()
                Loop

            End If

            ' The order written is taken, accrued, adjustments, which differs from the order
            ' summed; values use default conversion, so no rows gives "0,0,0".
            rstrHolidays = mdblHolidayTaken & "," & mdblHolidayAccrued & "," & mdblHolidayAdjustments

        Catch ex As Exception
            Call gobjMessage.DisplayExceptionError(ex)
        End Try

        ' Returns the select's success, or False if the exception was raised before the select.
        Return mblnRetVal

    End Function
End Class
