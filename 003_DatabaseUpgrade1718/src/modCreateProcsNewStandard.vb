' Creates a fixed list of SQL Server table-valued and scalar functions in the database behind a
' connection the caller supplies. CreateFunctionsNewStandard builds each CREATE FUNCTION text by
' appending lines to one string, runs it through a single reused command, then clears the string
' for the next function. The report and gender pay functions read payroll, invoice and
' company-week tables. The four tax-period date functions call fnsGetFirstDayOfTaxYear, which is
' created ahead of them. The first SqlException stops the sequence, shows its message and turns
' the result False.
Partial Module modCreateProcsNewStandard

	''' <summary>
	''' Returns True only when every CREATE FUNCTION runs. The connection must already be open: on a
	''' closed one ExecuteNonQuery throws InvalidOperationException, which the SqlException handler
	''' does not catch, so it reaches the caller instead of yielding False. SQL Server refuses
	''' CREATE FUNCTION for a name that already exists, so a second call on the same database stops
	''' at the first function and returns False.
	''' </summary>
	Public Function CreateFunctionsNewStandard(ByVal vcnn As SqlClient.SqlConnection) As Boolean

		' Starts True and is cleared only by the SqlException handler; the Finally block turns it
		' into the return value.
		Dim blnOK As Boolean = True
		Dim cmdTemp As SqlClient.SqlCommand
		Dim strSQL As String = ""

		' One command serves every statement, and only CommandText changes between runs. No
		' transaction is set on it, so each function is committed as it is created.
		cmdTemp = vcnn.CreateCommand
		cmdTemp.CommandType = CommandType.Text

		Try
			' The string is emptied before each function so every command carries exactly one
			' CREATE FUNCTION, which SQL Server requires to be the only statement in its batch.
			strSQL = ""

			' For each employee and pay frequency, the subquery finds the latest pay-history start
			' date that is on or before at least one of that employee's pay dates. With histories
			' starting 1 January and 1 March and pays dated 28 February and 31 March, the maximum
			' is 1 March, because 1 March is on or before 31 March.
			strSQL = strSQL & "	CREATE FUNCTION [dbo].[fnSelectGenderPayGapPayHistoryForPeriod]()" & vbNewLine
			strSQL = strSQL & "RETURNS TABLE" & vbNewLine
			strSQL = strSQL & "AS RETURN" & vbNewLine
			strSQL = strSQL & "SELECT        tblPayHistory.lngFKEmployee, tblPayHistory.dblPayRate, tblPayHistory.dblSalary, tblPayHistory.blnSalaried, tblPayHistory.dblStdHours," & vbNewLine
			strSQL = strSQL & "                         tblPayHistory.lngFKPayFrequency, tblPayHistory.dtmStartDate, tblPayHistory.lngPKPayHistory, tblPay_1.lngPKPay, tblPay_1.lngTaxWM" & vbNewLine
			strSQL = strSQL & "FROM            tblPayHistory INNER JOIN" & vbNewLine
			strSQL = strSQL & "                             (SELECT        tblPayHistory_1.lngFKEmployee, tblPayHistory_1.lngFKPayFrequency, MAX(tblPayHistory_1.dtmStartDate) AS dtmStartDate1" & vbNewLine
			strSQL = strSQL & "                               FROM            tblPayHistory AS tblPayHistory_1 INNER JOIN" & vbNewLine
			strSQL = strSQL & "                                                         tblPay ON tblPayHistory_1.lngFKEmployee = tblPay.lngFKEmployee AND tblPayHistory_1.dtmStartDate <= tblPay.dtmPayDate" & vbNewLine
			strSQL = strSQL & "                               GROUP BY tblPayHistory_1.lngFKEmployee, tblPayHistory_1.lngFKPayFrequency) AS tblPayHistoryForPeriod ON" & vbNewLine
			' Joining back on employee, frequency and that date returns the full history row. Two
			' history rows sharing the same employee, frequency and start date would both come
			' back.
			strSQL = strSQL & "                         tblPayHistory.lngFKEmployee = tblPayHistoryForPeriod.lngFKEmployee AND tblPayHistory.dtmStartDate = tblPayHistoryForPeriod.dtmStartDate1 AND" & vbNewLine
			strSQL = strSQL & "                         tblPayHistory.lngFKPayFrequency = tblPayHistoryForPeriod.lngFKPayFrequency INNER JOIN" & vbNewLine
			' This last join is on employee only, so each selected history row is repeated once
			' for every pay row of that employee, carrying that pay's key and lngTaxWM.
			strSQL = strSQL & "                         tblPay AS tblPay_1 ON tblPayHistory.lngFKEmployee = tblPay_1.lngFKEmployee" & vbNewLine

			cmdTemp.CommandText = strSQL
			cmdTemp.ExecuteNonQuery()

			strSQL = ""

			' Returns each employee id once, when at least one of their pays meets the
			' frequency-specific test below. The join to tblEmployee only drops pays whose
			' employee row is missing.
			strSQL = strSQL & "CREATE FUNCTION [dbo].[fnSelectGenderPayEmployeeInFinalPeriod]" & vbNewLine
			strSQL = strSQL & "(@dtmEndOfTaxYear DateTime)" & vbNewLine
			strSQL = strSQL & "RETURNS TABLE" & vbNewLine
			strSQL = strSQL & "AS RETURN" & vbNewLine
			strSQL = strSQL & "SELECT   distinct(tblPay.lngFKEmployee) " & vbNewLine
			strSQL = strSQL & "FROM            tblPay INNER JOIN" & vbNewLine
			strSQL = strSQL & "                         tblEmployee ON tblPay.lngFKEmployee = tblEmployee.lngPKEmployee" & vbNewLine
			' Frequencies 1, 5, 6 and 7 qualify by lngPayWM being 12, not by date.
			strSQL = strSQL & "where (((tblPay.lngFKLUPayFrequency = 1 or  tblPay.lngFKLUPayFrequency = 5  or tblPay.lngFKLUPayFrequency = 6 or tblPay.lngFKLUPayFrequency = 7) and lngPayWM =12 )" & vbNewLine
			' Frequencies 2, 3 and 4 qualify by pay date, against a cut-off built as text from the
			' year of @dtmEndOfTaxYear and cast to DATETIME: 29, 22 and 8 March. With
			' @dtmEndOfTaxYear in 2018 and frequency 2, a pay dated 30 March 2018 qualifies. One
			' dated 29 March 2018 at midnight does not, because the test is strictly greater.
			strSQL = strSQL & "or (tblPay.lngFKLUPayFrequency = 2 and tblPay.dtmPayDate > CAST(CONVERT(VARCHAR, Year(@dtmEndOfTaxYear)) + '-' + CONVERT(VARCHAR, '03') + '-' + CONVERT(VARCHAR, '29') AS DATETIME) )" & vbNewLine
			strSQL = strSQL & "or ( tblPay.lngFKLUPayFrequency = 3 and tblPay.dtmPayDate > CAST(CONVERT(VARCHAR, Year(@dtmEndOfTaxYear)) + '-' + CONVERT(VARCHAR, '03') + '-' + CONVERT(VARCHAR, '22') AS DATETIME)) or" & vbNewLine
			strSQL = strSQL & "(tblPay.lngFKLUPayFrequency = 4 and tblPay.dtmPayDate > CAST(CONVERT(VARCHAR, Year(@dtmEndOfTaxYear)) + '-' + CONVERT(VARCHAR, '03') + '-' + CONVERT(VARCHAR, '08') AS DATETIME) ) )" & vbNewLine
			strSQL = strSQL & "" & vbNewLine

			cmdTemp.CommandText = strSQL
			cmdTemp.ExecuteNonQuery()

			strSQL = ""

			' Totals dblAmount per employee for pay lines whose addition/deduction type has
			' lngenmPaymentType 2. No date test is applied, so the sum covers every pay in tblPay.
			' Employees without such lines get no row rather than a zero.
			strSQL = strSQL & "CREATE FUNCTION [dbo].[fnSelectGenderPayGapBonusForYear]()" & vbNewLine
			strSQL = strSQL & "RETURNS TABLE" & vbNewLine
			strSQL = strSQL & "AS RETURN" & vbNewLine
			strSQL = strSQL & "SELECT        SUM(tblPayAdditionDeduction.dblAmount) AS dblSumofBonus, tblPay.lngFKEmployee" & vbNewLine
			strSQL = strSQL & "FROM            tblPayAdditionDeduction INNER JOIN" & vbNewLine
			strSQL = strSQL & "                         tblAdditionDeduction ON tblPayAdditionDeduction.lngFKAdditionDeduction = tblAdditionDeduction.lngPKAdditionDeduction INNER JOIN" & vbNewLine
			strSQL = strSQL & "                         tblPay ON tblPayAdditionDeduction.lngFKPay = tblPay.lngPKPay" & vbNewLine
			strSQL = strSQL & "WHERE        (tblAdditionDeduction.lngenmPaymentType = 2)" & vbNewLine
			strSQL = strSQL & "GROUP BY tblPay.lngFKEmployee" & vbNewLine

			cmdTemp.CommandText = strSQL
			cmdTemp.ExecuteNonQuery()

			strSQL = ""

			' Returns individual pay lines, not totals, keyed by lngFKPay for the caller to join
			' to pays.
			strSQL = strSQL & "CREATE FUNCTION [dbo].[fnSelectGenderPayGapAdditions]()" & vbNewLine
			strSQL = strSQL & "RETURNS TABLE" & vbNewLine
			strSQL = strSQL & "AS RETURN" & vbNewLine
			strSQL = strSQL & "SELECT    tblPayAdditionDeduction.lngFKPay,    tblPayAdditionDeduction.dblAmount,tblPayAdditionDeduction.blnHours," & vbNewLine
			strSQL = strSQL & "tblPayAdditionDeduction.blnSalaryExchange,tblPayAdditionDeduction.dblRate,tblPayAdditionDeduction.dblNumberOfHours" & vbNewLine
			strSQL = strSQL & "FROM            tblPayAdditionDeduction INNER JOIN" & vbNewLine
			strSQL = strSQL & "                         tblAdditionDeduction ON tblPayAdditionDeduction.lngFKAdditionDeduction = tblAdditionDeduction.lngPKAdditionDeduction" & vbNewLine
			' The filter reads blnSalaryExchange from tblAdditionDeduction, while the selected
			' blnSalaryExchange comes from tblPayAdditionDeduction. A line passes when its type
			' has payment type 1 or that type flag is set, and blnAddition is 1.
			strSQL = strSQL & "			where (tblAdditionDeduction.lngenmPaymentType =  1 or tblAdditionDeduction.blnSalaryExchange =  1) and blnAddition = 1 " & vbNewLine

			cmdTemp.CommandText = strSQL
			cmdTemp.ExecuteNonQuery()

			strSQL = ""

			' Picks, per company, the invoice with the highest lngPKInvoice and returns it only if
			' its status is not 7, 8 or 9.
			strSQL = strSQL & "CREATE FUNCTION [dbo].[fnSelectCompanyLatestInvoice]" & vbNewLine
			strSQL = strSQL & "(" & vbNewLine
			strSQL = strSQL & ")" & vbNewLine
			strSQL = strSQL & "RETURNS TABLE" & vbNewLine
			strSQL = strSQL & "AS" & vbNewLine
			strSQL = strSQL & "RETURN" & vbNewLine
			strSQL = strSQL & "WITH LatestInvoiceRecord AS (" & vbNewLine
			strSQL = strSQL & "SELECT" & vbNewLine
			' Numbering happens before the status filter, so the newest invoice is chosen first
			' and only then tested. A company with invoice 10 at status 2 and invoice 11 at status
			' 8 gets no row at all, not invoice 10.
			strSQL = strSQL & "row_number() over (partition by tblInvoice.lngFKCompany order by tblInvoice.lngPKInvoice desc) rn," & vbNewLine
			strSQL = strSQL & "tblInvoice.lngPKInvoice, tblInvoice.lngenmStatus" & vbNewLine
			strSQL = strSQL & "FROM" & vbNewLine
			strSQL = strSQL & "tblInvoice" & vbNewLine
			strSQL = strSQL & ")" & vbNewLine
			strSQL = strSQL & "SELECT LatestInvoiceRecord.lngPKInvoice AS lngPK, lngenmStatus" & vbNewLine
			strSQL = strSQL & "FROM LatestInvoiceRecord WHERE RN = 1 AND" & vbNewLine
			' A NULL lngenmStatus makes each <> comparison unknown, so such an invoice is left out
			' as well.
			strSQL = strSQL & "((lngenmStatus <> 7) AND" & vbNewLine
			strSQL = strSQL & "(lngenmStatus <> 8) AND (lngenmStatus <> 9))" & vbNewLine

			cmdTemp.CommandText = strSQL
			cmdTemp.ExecuteNonQuery()

			strSQL = ""

			' Uses the same ranking as fnSelectCompanyLatestInvoice, but keeps the newest invoice
			' only when its status is 5 or 6. A company whose newest invoice has another status is
			' absent even if an older one is 5 or 6.
			strSQL = strSQL & "CREATE FUNCTION [dbo].[fnSelectCompanyLatestInvoiceSent]" & vbNewLine
			strSQL = strSQL & "(" & vbNewLine
			strSQL = strSQL & ")" & vbNewLine
			strSQL = strSQL & "RETURNS TABLE" & vbNewLine
			strSQL = strSQL & "AS" & vbNewLine
			strSQL = strSQL & "RETURN" & vbNewLine
			strSQL = strSQL & "WITH LatestInvoiceRecord AS (" & vbNewLine
			strSQL = strSQL & "SELECT" & vbNewLine
			strSQL = strSQL & "row_number() over (partition by tblInvoice.lngFKCompany order by tblInvoice.lngPKInvoice desc) rn," & vbNewLine
			strSQL = strSQL & "tblInvoice.lngPKInvoice, tblInvoice.lngenmStatus" & vbNewLine
			strSQL = strSQL & "FROM" & vbNewLine
			strSQL = strSQL & "tblInvoice" & vbNewLine
			strSQL = strSQL & ")" & vbNewLine
			strSQL = strSQL & "SELECT LatestInvoiceRecord.lngPKInvoice AS lngPK, lngenmStatus" & vbNewLine
			strSQL = strSQL & "FROM LatestInvoiceRecord WHERE RN = 1 AND" & vbNewLine
			strSQL = strSQL & "((lngenmStatus = 5) OR" & vbNewLine
			strSQL = strSQL & "(lngenmStatus = 6))" & vbNewLine

			cmdTemp.CommandText = strSQL
			cmdTemp.ExecuteNonQuery()

			strSQL = ""

			strSQL = strSQL & "create FUNCTION [dbo].[fnSelectReportHMRCRemittanceMonthlyPeriod]" & vbNewLine
			strSQL = strSQL & "(" & vbNewLine
			strSQL = strSQL & ")" & vbNewLine
			strSQL = strSQL & "RETURNS TABLE" & vbNewLine
			strSQL = strSQL & "AS" & vbNewLine
			strSQL = strSQL & "RETURN" & vbNewLine
			' The caption joins the first and last four characters of strTaxYear with a hyphen, so
			' '2017/2018' gives '2017-2018'. The same left and right pieces supply the year for
			' each period boundary below.
			strSQL = strSQL & "SELECT        tblPay.lngPKPay, tblPay.dtmPayDate, left(tblLUTaxYear.strTaxYear,4) + '-' + right(tblLUTaxYear.strTaxYear,4) as strTaxYearCaption," & vbNewLine
			' The 'YYYYMMDD' strings are converted to DATETIME, a form read the same under any
			' session date format. Periods run from
			' the 6th to the 5th inclusive. A pay dated 15 December 2017 in the 2017-2018 year
			' falls between 20171206 and 20180105 and gets period 9. The upper bound is
			' midnight on the 5th, so a later time that day matches no range. Unmatched dates get
			' 0 and an empty caption.
			strSQL = strSQL & "CASE when tblPay.dtmPayDate  >= left(tblLUTaxYear.strTaxYear,4) + '0406'  and tblPay.dtmPayDate <= left(tblLUTaxYear.strTaxYear,4) + '0505'   THEN 1" & vbNewLine
			strSQL = strSQL & "when tblPay.dtmPayDate  >= left(tblLUTaxYear.strTaxYear,4) + '0506'  and tblPay.dtmPayDate <= left(tblLUTaxYear.strTaxYear,4) + '0605' THEN 2" & vbNewLine
			strSQL = strSQL & "when tblPay.dtmPayDate  >= left(tblLUTaxYear.strTaxYear,4) + '0606'  and tblPay.dtmPayDate <= left(tblLUTaxYear.strTaxYear,4) + '0705' THEN 3" & vbNewLine
			strSQL = strSQL & "when tblPay.dtmPayDate  >= left(tblLUTaxYear.strTaxYear,4) + '0706'  and tblPay.dtmPayDate <= left(tblLUTaxYear.strTaxYear,4) + '0805' THEN 4" & vbNewLine
			strSQL = strSQL & "when tblPay.dtmPayDate  >= left(tblLUTaxYear.strTaxYear,4) + '0806'  and tblPay.dtmPayDate <= left(tblLUTaxYear.strTaxYear,4) + '0905' THEN 5" & vbNewLine
			strSQL = strSQL & "when tblPay.dtmPayDate  >= left(tblLUTaxYear.strTaxYear,4) + '0906'  and tblPay.dtmPayDate <= left(tblLUTaxYear.strTaxYear,4) + '1005' THEN 6" & vbNewLine
			strSQL = strSQL & "when tblPay.dtmPayDate  >= left(tblLUTaxYear.strTaxYear,4) + '1006'  and tblPay.dtmPayDate <= left(tblLUTaxYear.strTaxYear,4) + '1105' THEN 7" & vbNewLine
			strSQL = strSQL & "when tblPay.dtmPayDate  >= left(tblLUTaxYear.strTaxYear,4) + '1106'  and tblPay.dtmPayDate <= left(tblLUTaxYear.strTaxYear,4) + '1205' THEN 8" & vbNewLine
			' Period 9 is the only range that straddles the two years: its start uses the first
			' year and its end the second. From period 10 on, both ends use the second year.
			strSQL = strSQL & "when tblPay.dtmPayDate  >= left(tblLUTaxYear.strTaxYear,4) + '1206'  and tblPay.dtmPayDate <= right(tblLUTaxYear.strTaxYear,4) + '0105' THEN 9" & vbNewLine
			strSQL = strSQL & "when tblPay.dtmPayDate  >= right(tblLUTaxYear.strTaxYear,4) + '0106'  and tblPay.dtmPayDate <= right(tblLUTaxYear.strTaxYear,4) + '0205' THEN 10" & vbNewLine
			strSQL = strSQL & "when tblPay.dtmPayDate  >= right(tblLUTaxYear.strTaxYear,4) + '0206'  and tblPay.dtmPayDate <= right(tblLUTaxYear.strTaxYear,4) + '0305' THEN 11" & vbNewLine
			strSQL = strSQL & "when tblPay.dtmPayDate  >= right(tblLUTaxYear.strTaxYear,4) + '0306'  and tblPay.dtmPayDate <= right(tblLUTaxYear.strTaxYear,4) + '0405' THEN 12" & vbNewLine
			strSQL = strSQL & "else 0 end AS lngMonthlyPeriod," & vbNewLine
			' This CASE tests the same ranges in the same order as the period CASE above, so a
			' caption always pairs with its number. A change to one range has to be made in both.
			strSQL = strSQL & "CASE when tblPay.dtmPayDate  >= left(tblLUTaxYear.strTaxYear,4) + '0406'  and tblPay.dtmPayDate <= left(tblLUTaxYear.strTaxYear,4) + '0505'   THEN '6 Apr to 5 May'" & vbNewLine
			strSQL = strSQL & "when tblPay.dtmPayDate  >= left(tblLUTaxYear.strTaxYear,4) + '0506'  and tblPay.dtmPayDate <= left(tblLUTaxYear.strTaxYear,4) + '0605' THEN '6 May to 5 June'" & vbNewLine
			strSQL = strSQL & "when tblPay.dtmPayDate  >= left(tblLUTaxYear.strTaxYear,4) + '0606'  and tblPay.dtmPayDate <= left(tblLUTaxYear.strTaxYear,4) + '0705' THEN '6 Jun to 5 Jul'" & vbNewLine
			strSQL = strSQL & "when tblPay.dtmPayDate  >= left(tblLUTaxYear.strTaxYear,4) + '0706'  and tblPay.dtmPayDate <= left(tblLUTaxYear.strTaxYear,4) + '0805' THEN '6 Jul to 5 Aug'" & vbNewLine
			strSQL = strSQL & "when tblPay.dtmPayDate  >= left(tblLUTaxYear.strTaxYear,4) + '0806'  and tblPay.dtmPayDate <= left(tblLUTaxYear.strTaxYear,4) + '0905' THEN '6 Aug to 5 Sep'" & vbNewLine
			strSQL = strSQL & "when tblPay.dtmPayDate  >= left(tblLUTaxYear.strTaxYear,4) + '0906'  and tblPay.dtmPayDate <= left(tblLUTaxYear.strTaxYear,4) + '1005' THEN '6 Sept to 5 Oct'" & vbNewLine
			strSQL = strSQL & "when tblPay.dtmPayDate  >= left(tblLUTaxYear.strTaxYear,4) + '1006'  and tblPay.dtmPayDate <= left(tblLUTaxYear.strTaxYear,4) + '1105' THEN '6 Oct to 5 Nov'" & vbNewLine
			strSQL = strSQL & "when tblPay.dtmPayDate  >= left(tblLUTaxYear.strTaxYear,4) + '1106'  and tblPay.dtmPayDate <= left(tblLUTaxYear.strTaxYear,4) + '1205' THEN '6 Nov to 5 Dec'" & vbNewLine
			strSQL = strSQL & "when tblPay.dtmPayDate  >= left(tblLUTaxYear.strTaxYear,4) + '1206'  and tblPay.dtmPayDate <= right(tblLUTaxYear.strTaxYear,4) + '0105' THEN '6 Dec to 5 Jan'" & vbNewLine
			strSQL = strSQL & "when tblPay.dtmPayDate  >= right(tblLUTaxYear.strTaxYear,4) + '0106'  and tblPay.dtmPayDate <= right(tblLUTaxYear.strTaxYear,4) + '0205' THEN '6 Jan to 5 Feb'" & vbNewLine
			strSQL = strSQL & "when tblPay.dtmPayDate  >= right(tblLUTaxYear.strTaxYear,4) + '0206'  and tblPay.dtmPayDate <= right(tblLUTaxYear.strTaxYear,4) + '0305' THEN '6 Feb to 5 Mar'" & vbNewLine
			strSQL = strSQL & "when tblPay.dtmPayDate  >= right(tblLUTaxYear.strTaxYear,4) + '0306'  and tblPay.dtmPayDate <= right(tblLUTaxYear.strTaxYear,4) + '0405' THEN '6 Mar to 5 Apr'" & vbNewLine
			strSQL = strSQL & "else '' end AS strMonthlyCaption" & vbNewLine
			' The inner join leaves out any pay whose lngFKLUTaxYear has no tax-year row.
			strSQL = strSQL & "FROM            tblPay INNER JOIN" & vbNewLine
			strSQL = strSQL & "tblLUTaxYear ON tblPay.lngFKLUTaxYear = tblLUTaxYear.lngPKLUTaxYear" & vbNewLine

			cmdTemp.CommandText = strSQL
			cmdTemp.ExecuteNonQuery()

			strSQL = ""

			' Maps tblCompanyWeek.lngWeekNumber to the same twelve periods and captions as
			' fnSelectReportHMRCRemittanceMonthlyPeriod. Any number outside 1 to 52 gets
			' period 0. Its caption is NULL because the caption CASE has no ELSE.
			strSQL = strSQL & "create FUNCTION [dbo].[fnSelectReportHMRCRemittanceCompanyWeek]" & vbNewLine
			strSQL = strSQL & "(" & vbNewLine
			strSQL = strSQL & ")" & vbNewLine
			strSQL = strSQL & "RETURNS TABLE" & vbNewLine
			strSQL = strSQL & "AS" & vbNewLine
			strSQL = strSQL & "RETURN" & vbNewLine
			strSQL = strSQL & "SELECT   tblCompanyWeek.lngFKCompany ,      tblCompanyWeek.lngWeekNumber, tblCompanyWeek.dtmPayDate," & vbNewLine
			' Periods 3, 6, 9 and 12 take five weeks and the rest four, which covers weeks 1 to 52
			' exactly. BETWEEN includes both ends, so week 13 is period 3 and week 14 is period 4.
			strSQL = strSQL & "CASE when tblCompanyWeek.lngWeekNumber between 1 and 4   THEN 1" & vbNewLine
			strSQL = strSQL & "when tblCompanyWeek.lngWeekNumber between 5 and 8 THEN 2" & vbNewLine
			strSQL = strSQL & "when tblCompanyWeek.lngWeekNumber between 9 and 13 THEN 3" & vbNewLine
			strSQL = strSQL & "when tblCompanyWeek.lngWeekNumber between 14 and 17 THEN 4" & vbNewLine
			strSQL = strSQL & "when tblCompanyWeek.lngWeekNumber between 18 and 21 THEN 5" & vbNewLine
			strSQL = strSQL & "when tblCompanyWeek.lngWeekNumber between 22 and 26 THEN 6" & vbNewLine
			strSQL = strSQL & "when tblCompanyWeek.lngWeekNumber between 27 and 30 THEN 7" & vbNewLine
			strSQL = strSQL & "when tblCompanyWeek.lngWeekNumber between 31 and 34 THEN 8" & vbNewLine
			strSQL = strSQL & "when tblCompanyWeek.lngWeekNumber between 35 and 39 THEN 9" & vbNewLine
			strSQL = strSQL & "when tblCompanyWeek.lngWeekNumber between 40 and 43 THEN 10" & vbNewLine
			strSQL = strSQL & "when tblCompanyWeek.lngWeekNumber between 44 and 47 THEN 11" & vbNewLine
			strSQL = strSQL & "when tblCompanyWeek.lngWeekNumber between 48 and 52 THEN 12" & vbNewLine
			strSQL = strSQL & "else 0" & vbNewLine
			strSQL = strSQL & "end AS lngMonthlyPeriod," & vbNewLine
			' The caption CASE repeats the week ranges of the period CASE, so both must change
			' together.
			strSQL = strSQL & "CASE when tblCompanyWeek.lngWeekNumber between 1 and 4   THEN '6 Apr to 5 May'" & vbNewLine
			strSQL = strSQL & "when tblCompanyWeek.lngWeekNumber between 5 and 8 THEN '6 May to 5 June'" & vbNewLine
			strSQL = strSQL & "when tblCompanyWeek.lngWeekNumber between 9 and 13 THEN '6 Jun to 5 Jul'" & vbNewLine
			strSQL = strSQL & "when tblCompanyWeek.lngWeekNumber between 14 and 17 THEN '6 Jul to 5 Aug'" & vbNewLine
			strSQL = strSQL & "when tblCompanyWeek.lngWeekNumber between 18 and 21 THEN '6 Aug to 5 Sep'" & vbNewLine
			strSQL = strSQL & "when tblCompanyWeek.lngWeekNumber between 22 and 26 THEN '6 Sept to 5 Oct'" & vbNewLine
			strSQL = strSQL & "when tblCompanyWeek.lngWeekNumber between 27 and 30 THEN '6 Oct to 5 Nov'" & vbNewLine
			strSQL = strSQL & "when tblCompanyWeek.lngWeekNumber between 31 and 34 THEN '6 Nov to 5 Dec'" & vbNewLine
			strSQL = strSQL & "when tblCompanyWeek.lngWeekNumber between 35 and 39 THEN '6 Dec to 5 Jan'" & vbNewLine
			strSQL = strSQL & "when tblCompanyWeek.lngWeekNumber between 40 and 43 THEN '6 Jan to 5 Feb'" & vbNewLine
			strSQL = strSQL & "when tblCompanyWeek.lngWeekNumber between 44 and 47 THEN '6 Feb to 5 Mar'" & vbNewLine
			strSQL = strSQL & "when tblCompanyWeek.lngWeekNumber between 48 and 52 THEN '6 Mar to 5 Apr'" & vbNewLine
			strSQL = strSQL & "end AS strMonthlyCaption" & vbNewLine
			strSQL = strSQL & "FROM            tblCompanyWeek" & vbNewLine

			cmdTemp.CommandText = strSQL
			cmdTemp.ExecuteNonQuery()

			strSQL = ""

			' Gives, per employee, the highest lngPKPay among pays whose status is not 4.
			' Employees with no such pay, or with only pays whose status is NULL, get no row.
			strSQL = strSQL & "create FUNCTION [dbo].[fnMaxPay]" & vbNewLine
			strSQL = strSQL & "(" & vbNewLine
			strSQL = strSQL & ")" & vbNewLine
			strSQL = strSQL & "RETURNS TABLE" & vbNewLine
			strSQL = strSQL & "AS" & vbNewLine
			strSQL = strSQL & "RETURN" & vbNewLine
			strSQL = strSQL & "SELECT TBLEMPLOYEE.LNGPKEMPLOYEE, MAX(TBLPAY.LNGPKPAY) AS MAXOFLNGPKPAY" & vbNewLine
			strSQL = strSQL & "FROM TBLEMPLOYEE INNER JOIN TBLPAY ON TBLEMPLOYEE.LNGPKEMPLOYEE=TBLPAY.LNGFKEMPLOYEE" & vbNewLine
			strSQL = strSQL & "WHERE (((TBLPAY.LNGPAYSTATUS)<>4))" & vbNewLine
			strSQL = strSQL & "GROUP BY TBLEMPLOYEE.LNGPKEMPLOYEE" & vbNewLine

			cmdTemp.CommandText = strSQL
			cmdTemp.ExecuteNonQuery()

			strSQL = ""

			' Builds 6 April of a year taken from the database name: characters 5 and 6 of
			' DB_NAME() are appended to '06/04/20' and converted with style 103, which reads
			' day/month/year.
			strSQL = strSQL & "CREATE FUNCTION [dbo].[fnsGetFirstDayOfTaxYear]" & vbNewLine
			strSQL = strSQL & "(" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & ")" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "RETURNS DATETIME" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "AS" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "BEGIN" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "	DECLARE	@dtmFirstDaytOfTaxYear	DATETIME" & vbNewLine
			strSQL = strSQL & "	DECLARE @strTaxYear				NVARCHAR(14)" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "	SET @strTaxYear = DB_NAME()" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			' This assignment replaces the whole-name value set just before it. If characters 5
			' and 6 of the name were '17', the text becomes '06/04/2017' and the result is 6 April
			' 2017. A name whose 5th and 6th characters are not digits makes the conversion fail
			' when the function is called.
			strSQL = strSQL & "	SET @strTaxYear = SUBSTRING(DB_NAME(),5,2)" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "	SET @dtmFirstDaytOfTaxYear = CONVERT(DATETIME,'06/04/20' + @strTaxYear,103)" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "	RETURN @dtmFirstDaytOfTaxYear" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "END" & vbNewLine

			cmdTemp.CommandText = strSQL
			cmdTemp.ExecuteNonQuery()

			strSQL = ""

			' End of tax month n is the tax-year start moved on n months, then back one day. With a
			' start of 6 April 2017 and n = 1 this gives 5 May 2017.
			strSQL = strSQL & "CREATE FUNCTION [dbo].[fnsPayGetEndOfTaxMonth]" & vbNewLine
			strSQL = strSQL & "(" & vbNewLine
			strSQL = strSQL & "@intTaxWM				INT," & vbNewLine
			strSQL = strSQL & "@blnNextTaxYear			BIT" & vbNewLine
			strSQL = strSQL & ")" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "RETURNS DATETIME" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "AS" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "BEGIN" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "	DECLARE	@dtmStartOfTaxYear	DATETIME" & vbNewLine
			strSQL = strSQL & "	DECLARE	@dtmEndOfTaxMonth	DATETIME" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "	-- Retrieve Start of tax year date" & vbNewLine
			' fnsGetFirstDayOfTaxYear was created earlier in this sequence, so it exists by the
			' time this function is called.
			strSQL = strSQL & "	SET @dtmStartOfTaxYear = dbo.fnsGetFirstDayOfTaxYear()" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			' With the flag set, the start moves a year on and 12 is taken off n. Every month has
			' a 6th, so this lands on the same day as adding n months directly. For example, n =
			' 13 with the flag gives 6 April 2018 plus one month less a day, 5 May 2018, the same
			' as 6 April 2017 plus 13 months less a day.
			strSQL = strSQL & "	IF @blnNextTaxYear = 1" & vbNewLine
			strSQL = strSQL & "		BEGIN" & vbNewLine
			strSQL = strSQL & "			SET @dtmStartOfTaxYear = DATEADD(YEAR,1,@dtmStartOfTaxYear)" & vbNewLine
			strSQL = strSQL & "			SET @intTaxWM = @intTaxWM - 12" & vbNewLine
			strSQL = strSQL & "		END" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "	SET @dtmStartOfTaxYear = DATEADD(MONTH,@intTaxWM,@dtmStartOfTaxYear)" & vbNewLine
			strSQL = strSQL & "	SET @dtmEndOfTaxMonth = DATEADD(DAY,-1,@dtmStartOfTaxYear)" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "	RETURN @dtmEndOfTaxMonth" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "END" & vbNewLine

			cmdTemp.CommandText = strSQL
			cmdTemp.ExecuteNonQuery()

			strSQL = ""

			' End of tax week n is the tax-year start plus n * 7 - 1 days, so week 1 from 6 April
			' 2017 ends on 12 April 2017.
			strSQL = strSQL & "CREATE FUNCTION [dbo].[fnsPayGetEndOfTaxWeek]" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "(" & vbNewLine
			strSQL = strSQL & "@intTaxWM				INT," & vbNewLine
			strSQL = strSQL & "@blnNextTaxYear			BIT" & vbNewLine
			strSQL = strSQL & ")" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "RETURNS DATETIME" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "AS" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "BEGIN" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "	DECLARE	@dtmStartOfTaxYear	DATETIME" & vbNewLine
			strSQL = strSQL & "	DECLARE	@dtmEndOfTaxWeek	DATETIME" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "	-- Retrieve Start of tax year date" & vbNewLine
			strSQL = strSQL & "	SET @dtmStartOfTaxYear = dbo.fnsGetFirstDayOfTaxYear()" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			' Here the flag does change the result, since a year is 365 or 366 days but 52 weeks
			' are 364. From 6 April 2017, n = 53 with the flag gives 6 April 2018 plus 6 days, 12
			' April 2018. Without the flag, adding 370 days gives 11 April 2018.
			strSQL = strSQL & "	IF @blnNextTaxYear = 1" & vbNewLine
			strSQL = strSQL & "		BEGIN" & vbNewLine
			strSQL = strSQL & "			SET @dtmStartOfTaxYear = DATEADD(YEAR,1,@dtmStartOfTaxYear)" & vbNewLine
			strSQL = strSQL & "			SET @intTaxWM = @intTaxWM - 52" & vbNewLine
			strSQL = strSQL & "		END" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "	SET @dtmEndOfTaxWeek = DATEADD(DAY,((@intTaxWM * 7) - 1),@dtmStartOfTaxYear)" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "	RETURN @dtmEndOfTaxWeek" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "END" & vbNewLine

			cmdTemp.CommandText = strSQL
			cmdTemp.ExecuteNonQuery()

			strSQL = ""

			' Start of tax month n is the tax-year start moved on n - 1 months: n = 1 gives 6
			' April and n = 12 gives 6 March of the following calendar year. The flag works as in
			' fnsPayGetEndOfTaxMonth.
			strSQL = strSQL & "CREATE FUNCTION [dbo].[fnsPayGetStartOfTaxMonth]" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "(" & vbNewLine
			strSQL = strSQL & "@intTaxWM				INT," & vbNewLine
			strSQL = strSQL & "@blnNextTaxYear			BIT" & vbNewLine
			strSQL = strSQL & ")" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "RETURNS DATETIME" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "AS" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "BEGIN" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "	DECLARE	@dtmStartOfTaxYear	DATETIME" & vbNewLine
			strSQL = strSQL & "	DECLARE	@dtmStartOfTaxMonth	DATETIME" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "	-- Retrieve Start of tax year date" & vbNewLine
			strSQL = strSQL & "	SET @dtmStartOfTaxYear = dbo.fnsGetFirstDayOfTaxYear()" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "	IF @blnNextTaxYear = 1" & vbNewLine
			strSQL = strSQL & "		BEGIN" & vbNewLine
			strSQL = strSQL & "			SET @dtmStartOfTaxYear = DATEADD(YEAR,1,@dtmStartOfTaxYear)" & vbNewLine
			strSQL = strSQL & "			SET @intTaxWM = @intTaxWM - 12" & vbNewLine
			strSQL = strSQL & "		END" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "	SET @dtmStartOfTaxMonth = DATEADD(MONTH,@intTaxWM -1,@dtmStartOfTaxYear)" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "	RETURN @dtmStartOfTaxMonth" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "END" & vbNewLine

			cmdTemp.CommandText = strSQL
			cmdTemp.ExecuteNonQuery()

			strSQL = ""

			' The start is the tax-year start plus 7 * (n - @intIncrement) days. With
			' @intIncrement 1, n = 1 gives 6 April and n = 2 gives 13 April. With @intIncrement 2
			' and n = 4, it moves 14 days on, to 20 April.
			strSQL = strSQL & "CREATE FUNCTION [dbo].[fnsPayGetStartOfTaxWeek]" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "(" & vbNewLine
			strSQL = strSQL & "@intIncrement			INT," & vbNewLine
			strSQL = strSQL & "@intTaxWM				INT," & vbNewLine
			strSQL = strSQL & "@blnNextTaxYear			BIT" & vbNewLine
			strSQL = strSQL & ")" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "RETURNS DATETIME" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "AS" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "BEGIN" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "	DECLARE	@dtmStartOfTaxYear	DATETIME" & vbNewLine
			strSQL = strSQL & "	DECLARE	@dtmStartOfTaxWeek	DATETIME" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "	-- Retrieve Start of tax year date" & vbNewLine
			strSQL = strSQL & "	SET @dtmStartOfTaxYear = dbo.fnsGetFirstDayOfTaxYear()" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "	IF @blnNextTaxYear = 1" & vbNewLine
			strSQL = strSQL & "		BEGIN" & vbNewLine
			strSQL = strSQL & "			SET @dtmStartOfTaxYear = DATEADD(YEAR,1,@dtmStartOfTaxYear)" & vbNewLine
			' As in fnsPayGetEndOfTaxWeek, the year shift with n - 52 is not the same as adding
			' the weeks directly, because 52 weeks fall one or two days short of a year.
			strSQL = strSQL & "			SET @intTaxWM = @intTaxWM - 52" & vbNewLine
			strSQL = strSQL & "			--@dtmStartOfTaxYear = DATEADD(DAT   YEAR,1,@dtmStartOfTaxYear)" & vbNewLine
			strSQL = strSQL & "		END" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "	SET @dtmStartOfTaxWeek = DATEADD(DAY,((@intTaxWM * 7) - (@intIncrement * 7)),@dtmStartOfTaxYear)" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "	RETURN @dtmStartOfTaxWeek" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "END" & vbNewLine

			cmdTemp.CommandText = strSQL
			cmdTemp.ExecuteNonQuery()

			strSQL = ""

			' Looks up dtmCreated for @strExecutionCode in tblExecutionLog.
			strSQL = strSQL & "CREATE FUNCTION [dbo].[fnsGetExecutionLogCreationDate]" & vbNewLine
			strSQL = strSQL & "(" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "@strExecutionCode NVARCHAR(50)" & vbNewLine
			strSQL = strSQL & ")" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "RETURNS DATETIME" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "AS" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "BEGIN" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "       DECLARE       @dtmCreationDate DATETIME" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			' If several log rows share the code, SELECT into a variable keeps the value from
			' whichever row is processed last, and no order is defined.
			strSQL = strSQL & "       SELECT @dtmCreationDate = dtmCreated FROM tblExecutionLog WHERE strExecutionCode = @strExecutionCode" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			' No matching row, or a NULL dtmCreated, yields 1 January 1800 instead of NULL, so
			' callers always get a date to compare with.
			strSQL = strSQL & "       IF @dtmCreationDate IS NULL" & vbNewLine
			strSQL = strSQL & "              SET @dtmCreationDate = '1800/01/01'" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "       RETURN @dtmCreationDate" & vbNewLine
			strSQL = strSQL & "" & vbNewLine
			strSQL = strSQL & "END" & vbNewLine


			' This is the last statement; reaching the end with no exception leaves the result
			' True.
			cmdTemp.CommandText = strSQL
			cmdTemp.ExecuteNonQuery()


		Catch ex As SqlClient.SqlException
			' Only the message is shown. Functions created before the failing one stay in the
			' database, and those after it are not attempted.
			MsgBox(ex.Message.ToString)
			blnOK = False
		Finally
			' Runs on both paths, so the function returns False after a handled SqlException and
			' True otherwise. Other exception types still propagate to the caller.
			CreateFunctionsNewStandard = blnOK
		End Try

	End Function

End Module
