' Creates the database's report and export helper functions by sending one CREATE FUNCTION
' statement after another over a caller-supplied SQL Server connection. The functions read pay,
' employee, pension, NI and tax tables. CreateFunctions reuses a single SqlCommand, replacing its
' CommandText for each function and running it with ExecuteNonQuery, so the functions are created
' strictly in the order written. Every function that selects from another function comes after the
' one it reads. Each statement wraps the definition in sp_executesql inside a BEGIN...END block.
' The first SqlException stops the run, shows a message box and makes the method return False;
' functions created before the failure stay in place.
Partial Module modCreateProcs

	''' <summary>
	''' Returns True when every statement ran and False after a SqlException. The connection must
	''' already be open, because ExecuteNonQuery needs an open connection. Exceptions other than
	''' SqlException, such as the one raised for a closed connection, are not caught: they reach the
	''' caller after the Finally block runs. Nothing is dropped first, so running this against a
	''' database that already holds one of these functions fails at the first such CREATE, and every
	''' later block is skipped.
	''' </summary>
	Public Function CreateFunctions(ByVal vcnn As SqlClient.SqlConnection) As Boolean

		Dim vcmd As SqlClient.SqlCommand
		Dim vblnSuccess As Boolean
		' One command object serves every statement. Only CommandText changes between executions,
		' so the connection and the CommandType set here apply to all of them.
		vcmd = vcnn.CreateCommand
		vcmd.CommandType = CommandType.Text
		' Starts as True and is cleared only by the SqlException handler; the Finally block
		' returns whatever it holds.
		vblnSuccess = True
		' Holds the batch being built. Each block resets it with "=" before appending with "+=",
		' so no text from one function leaks into the next.
		Dim strSQL As String = " "

		Try

#Region "Query Functions"
			' Every block has the same shape: a BEGIN, an sp_executesql call whose N'...' literal
			' holds the whole CREATE FUNCTION text, and an END appended separately. CREATE
			' FUNCTION has to be the first statement of its batch, which is why it runs through
			' sp_executesql rather than sitting directly inside the BEGIN...END. Inside the
			' literal each single quote of the function body is written twice. This first function
			' sums tblPayAEO.dblAmount per lngFKPay, giving one row per pay that has such rows.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'
CREATE function [dbo].[qryReportPaymentSummarySumAEO]
 
(
)
RETURNS TABLE 
AS"
			' Each fragment starts with a space, so "AS" and " return" join as "AS return";
			' without that space the keywords would run together into one word.
			strSQL += " return


                     SELECT sum(dblAmount) as dblAEOAmount,lngFKPay
FROM tblPayAEO
group by tblPayAEO.lngFKPay'"
			' The closing quote of the N'...' literal ends the previous fragment, so this END
			' closes only the outer BEGIN. The full batch reads BEGIN execute dbo.sp_executesql
			' @statement = N'... group by tblPayAEO.lngFKPay' END.
			strSQL += " END"
			vcmd.CommandText = strSQL
			' Runs the batch. A failure raises a SqlException, which jumps to the handler and
			' skips every later block.
			vcmd.ExecuteNonQuery()
			' Per pay, adds the cash-equivalent totals from tblPayBenefitInKind,
			' tblPayCarBenefitInKind and tblPayLoanBenefitInKind. tblPay is the preserved side of
			' every outer join, so every pay row appears even with no benefit rows. ISNULL turns
			' each missing value into 0.00 before summing, so the total is a number rather than
			' NULL. Example: a car benefit of 300.00 with no plain or loan rows gives 0 + 300.00 +
			' 0 = 300.00.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'



















create FUNCTION [dbo].[qryReportPayBIKSum]
(
)
RETURNS TABLE 
AS
                    "
			' The blank lines at the top of the literal become part of the stored definition text
			' only; they do not change what the function returns.
			strSQL += " RETURN
SELECT        SUM(ISNULL(tblPayBenefitInKind.dblCashEquivalent, CAST(0.00 AS decimal(10, 2)))) + SUM(ISNULL(tblPayCarBenefitInKind.dblCashEquivalent, 
                         CAST(0.00 AS decimal(10, 2)))) + SUM(ISNULL(tblPayLoanBenefitInKind.dblCashEquivalentOfLoan, CAST(0.00 AS decimal(10, 2)))) AS SumOfdblCashEquivalent, 
                         tblPay.lngPKPay
FROM            tblPayBenefitInKind RIGHT OUTER JOIN
                         tblPay LEFT OUTER JOIN
                         tblPayCarBenefitInKind ON tblPay.lngPKPay = tblPayCarBenefitInKind.lngFKPay LEFT OUTER JOIN
                         tblPayLoanBenefitInKind ON tblPay.lngPKPay = tblPayLoanBenefitInKind.lngFKPay ON tblPayBenefitInKind.lngFKPay = tblPay.lngPKPay
GROUP BY tblPay.lngPKPay'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Lists employee pension memberships with the fund name and the employer and employee
			' percentages, for funds flagged blnQualifyingScheme or blnDefaultAEPension. Because
			' of the FULL OUTER JOIN, a matching fund with no employee rows still appears, with
			' NULL employee columns. Employee rows without a fund drop out, because their NULL
			' fund flags fail the WHERE.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'
Create FUNCTION [dbo].[qryReportAEEmployeeAssessmentSub]
(
)
RETURNS TABLE 
AS
                     "
			strSQL += " RETURN

SELECT     tblPensionFund.blnQualifyingScheme, tblPensionFund.strPensionFundName, tblEmployeePensionFund.dblErPercent, 
                      tblEmployeePensionFund.dblEePercent, tblEmployeePensionFund.lngFKEmployee
FROM         tblEmployeePensionFund FULL OUTER JOIN
                      tblPensionFund ON tblEmployeePensionFund.lngFKPensionFund = tblPensionFund.lngPKPensionFund
WHERE     (tblPensionFund.blnQualifyingScheme = 1 or tblPensionFund.blnDefaultAEPension = 1)
'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Returns the tblAutoEnrolHistory rows whose lngAutoEnrolType equals 8. The doubled
			' quotes in ''8'' become a plain '8' in the stored function text.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'
CREATE FUNCTION [dbo].[qryReportAELetter2Sub]
(
)
RETURNS TABLE 
AS
                     "
			strSQL += " RETURN
SELECT     dtmTypeDate, lngFKEmployee, lngAutoEnrolType
FROM         tblAutoEnrolHistory
WHERE     (lngAutoEnrolType = ''8'')'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Reads tblRTILog rows whose message type is FPS and status is S, limited to rows with
			' department, division and location keys of 0 and an employee key of -1. It gives the
			' highest lngEndPeriod per company and pay frequency. Each CASE copies that maximum
			' into the column for the row's own frequency text (MONTHLY, WEEKLY, 2-WEEKLY,
			' 4-WEEKLY, Quarterly, Half-Yearly, Annual). A result row therefore fills at most one
			' of the seven frequency columns with a real period.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'
CREATE FUNCTION [dbo].[qryReportPayrollStatusFPS]
-- Parameters listed below
(
)
RETURNS TABLE 
AS
                    "
			' The -- remark in the header above ends at its line break inside the literal, so the
			' parameter list after it still counts. Putting those header lines on one line would
			' comment out everything that follows.
			strSQL += " RETURN

SELECT     tblRTILog.lngFKCompany, MAX(tblRTILog.lngEndPeriod) AS lngMAXEndPeriod, tblRTILog.lngFKLUPayFrequency, 
                      tblLUPayFrequency.strPayFrequency,
CASE TBLLUPAYFREQUENCY.STRPAYFREQUENCY WHEN ''MONTHLY'' THEN MAX(tblRTILog.lngEndPeriod) ELSE '''' END AS lngFPSMONTHLY,
 CASE TBLLUPAYFREQUENCY.STRPAYFREQUENCY WHEN ''WEEKLY'' THEN MAX(tblRTILog.lngEndPeriod) ELSE '''' END AS lngFPSWEEKLY, 
CASE TBLLUPAYFREQUENCY.STRPAYFREQUENCY WHEN ''2-WEEKLY'' THEN MAX(tblRTILog.lngEndPeriod) ELSE '''' END AS lngFPSTWOWEEKLY, 
CASE TBLLUPAYFREQUENCY.STRPAYFREQUENCY WHEN ''4-WEEKLY'' THEN MAX(tblRTILog.lngEndPeriod) ELSE '''' END AS lngFPSFOURWEEKLY,
CASE TBLLUPAYFREQUENCY.STRPAYFREQUENCY WHEN ''Quarterly'' THEN MAX(tblRTILog.lngEndPeriod) ELSE '''' END AS lngFPSQUARTERLY,
CASE TBLLUPAYFREQUENCY.STRPAYFREQUENCY WHEN ''Half-Yearly'' THEN MAX(tblRTILog.lngEndPeriod) ELSE '''' END AS lngFPSHALFYEARLY,
CASE TBLLUPAYFREQUENCY.STRPAYFREQUENCY WHEN ''Annual'' THEN MAX(tblRTILog.lngEndPeriod) ELSE '''' END AS lngFPSANNUAL
FROM         tblRTILog LEFT OUTER JOIN
                      tblLUPayFrequency ON tblRTILog.lngFKLUPayFrequency = tblLUPayFrequency.lngPKLUPayFrequency
WHERE     (tblRTILog.lngFKDepartment = 0) AND (tblRTILog.lngFKDivision = 0) AND (tblRTILog.lngFKLocation = 0) AND (tblRTILog.lngFKEmployee = - 1) AND 
                      (tblRTILog.strRTIMessageType = ''FPS'') AND (tblRTILog.strStatus = ''S'')
GROUP BY tblRTILog.lngFKCompany, tblRTILog.lngFKLUPayFrequency, tblLUPayFrequency.strPayFrequency
'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Folds the per-frequency rows of qryReportPayrollStatusFPS into one row per company
			' by taking MAX of each frequency column across that company's rows. It selects from
			' that function, so this block has to stay after the one that creates it.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'
CREATE FUNCTION [dbo].[qryReportPayrollStatusSub]
(
)
RETURNS TABLE 
AS
                    "
			strSQL += " RETURN
SELECT lngfkcompany, max(lngFPSMONTHLY) as lngFPSMonthly,  max(lngFPSWEEKLY) as lngFPSWeekly, 
max(lngFPSTWOWEEKLY) as lngFPSTwoWeekly, max(lngFPSFOURWEEKLY) as lngFPSFourWeekly,
 max(lngFPSQUARTERLY) as lngFPSQUARTERLY, max(lngFPSHALFYEARLY) as lngFPSHALFYEARLY
, max(lngFPSANNUAL) as lngFPSANNUAL
from qryReportPayrollStatusFPS()
Group BY lngfkcompany'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Returns pay history rows (frequency text, start date, calculation type, salary,
			' standard hours, rate) only for employees with no tblPay row at all. The LEFT JOIN to
			' tblPay followed by the IS NULL test keeps just the unmatched history rows. The RIGHT
			' JOIN to the frequency lookup keeps history rows whose frequency key has no lookup
			' row; their frequency text is NULL.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'




















Create FUNCTION  [dbo].[qryReportEmployeeRecordCardNoPayFunc]
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN

SELECT tblPayHistory.lngFKEmployee, tblLUPayFrequency.strPayFrequency, tblPayHistory.dtmStartDate, tblPayHistory.lngCalculationType, tblPayHistory.dblSalary, tblPayHistory.dblStdHours, tblPayHistory.dblPayRate, tblPayHistory.lngPKPayHistory
FROM (tblLUPayFrequency RIGHT JOIN tblPayHistory ON tblLUPayFrequency.lngPKLUPayFrequency = tblPayHistory.lngFKPayFrequency) LEFT JOIN tblPay ON tblPayHistory.lngFKEmployee = tblPay.lngFKEmployee
WHERE (((tblPay.lngFKEmployee) Is Null))'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Gives the latest dtmPayDate per employee and pay status, leaving out status 4. An
			' employee with pays in two other statuses gets two rows, one per status.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'




















CREATE FUNCTION [dbo].[qryReportEmployeeRecordCardLatestPay]
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN
SELECT tblPay.lngFKEmployee, tblPay.lngPayStatus, Max(tblPay.dtmPayDate) AS MaxOfdtmPayDate
FROM tblPay
GROUP BY tblPay.lngFKEmployee, tblPay.lngPayStatus
HAVING (((tblPay.lngPayStatus)<>4));'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Sums tblPayPensionFund.DBLMPER per pay, counting NULL values as 0.00.
			' qryReportJobCostingGP and qryReportJobCostingSub join this result further down, so
			' it must be created before them.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'





















CREATE FUNCTION [dbo].[qryReportJobCostingPayPension]
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN
SELECT SUM(ISNULL(TBLPAYPENSIONFUND.DBLMPER,Cast(0.00 AS decimal(10,2)))) AS DBLMPER, TBLPAYPENSIONFUND.LNGFKPAY
FROM TBLPAYPENSIONFUND
GROUP BY TBLPAYPENSIONFUND.LNGFKPAY
'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Collapses the pension fund rows of one pay into a single row by taking MIN of each
			' fund field separately. With two funds on a pay, each column holds its own smallest
			' value, which need not come from the same fund row. The P14/P60 NI functions below
			' join this per pay.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'





















CREATE FUNCTION [dbo].[qryReportP14P60Pension]
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN

SELECT MIN(TBLPENSIONFUND.STRSCONCOMP) AS STRSCONCOMP, MIN(TBLPENSIONFUND.STRSCONCOMPSUFFIX) 
AS STRSCONCOMPSUFFIX,
 MIN(TBLPENSIONFUND.LNGECONSCONSELECTION) AS LNGECONSCONSELECTION, TBLPAYPENSIONFUND.LNGFKPAY
FROM TBLPENSIONFUND INNER JOIN TBLPAYPENSIONFUND ON TBLPENSIONFUND.LNGPKPENSIONFUND=
TBLPAYPENSIONFUND.LNGFKPENSIONFUND
GROUP BY TBLPAYPENSIONFUND.LNGFKPAY

'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Totals the employee, employer and total NI amounts, rebates and refunds of tblPayNI
			' per pay. qryReportP35SummaryPaySub joins this on lngFKPay.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'




















CREATE FUNCTION [dbo].[qryReportPayNISum]
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN
SELECT tblPayNI.lngFKPay, Sum(tblPayNI.dblNIEE) AS SumOfdblNIEE, Sum(tblPayNI.dblNIER) AS SumOfdblNIER, 
Sum(tblPayNI.dblNITotal) AS SumOfdblNITotal, Sum(tblPayNI.dblNIEeRebate) AS SumOfdblNIEeRebate, 
Sum(tblPayNI.dblNIErRebate) AS SumOfdblNIErRebate, Sum(tblPayNI.dblNIEeRefund) AS SumOfdblNIEeRefund, 
Sum(tblPayNI.dblNIErRefund) AS SumOfdblNIErRefund
FROM tblPayNI
GROUP BY tblPayNI.lngFKPay'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Finds each employee's highest tblPay key, ignoring pays with status 4 and pays
			' flagged blnFinalPayment. The INNER JOIN means employees with no such pay are absent.
			' qryReportLatestPayDetails and qryReportP45LatestPayDetails join back to tblPay on
			' this key to read that pay's details.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'





















CREATE FUNCTION [dbo].[qryReportP45LatestPKPay]
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN
SELECT TBLEMPLOYEE.LNGPKEMPLOYEE, MAX(TBLPAY.LNGPKPAY) AS MAXOFLNGPKPAY
FROM TBLEMPLOYEE INNER JOIN TBLPAY ON TBLEMPLOYEE.LNGPKEMPLOYEE = TBLPAY.LNGFKEMPLOYEE
WHERE (((TBLPAY.LNGPAYSTATUS)<>4)) and tblpay.blnFinalPayment =0  
GROUP BY TBLEMPLOYEE.LNGPKEMPLOYEE
'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Lists pay history start dates not later than the current server time, for employees
			' that appear in qryReportEmployeeRecordCardLatestPay. GETDATE is evaluated when the
			' function is queried, so the result changes as dates pass. The start date is grouped
			' as well as the employee, so the function gives one row per distinct start date, not
			' one per employee.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'


















CREATE FUNCTION [dbo].[qryReportEmployeeRecordCardStartDate]
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN
SELECT tblPayHistory.lngFKEmployee, Max(tblPayHistory.dtmStartDate) AS MaxOfdtmStartDate
FROM tblPayHistory RIGHT JOIN (qryReportEmployeeRecordCardLatestPay() as LATEST INNER JOIN tblEmployee ON LATEST.lngFKEmployee = tblEmployee.lngPKEmployee) ON tblPayHistory.lngFKEmployee = tblEmployee.lngPKEmployee
GROUP BY tblPayHistory.lngFKEmployee, tblPayHistory.dtmStartDate
having tblPayHistory.dtmStartDate <= GETDATE() '"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Per company and user in tblReportIRRemittance, gives the lowest and highest pay
			' period among rows whose frequency text is MONTHLY; the HAVING drops every other
			' frequency. qryReportIRRemittanceFunc inner-joins this as PAY. Only companies with a
			' PAY row reach that function's output, and they appear once per matching user row.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'





















CREATE FUNCTION [dbo].[qryReportIRRemittancePayPeriod]
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN
SELECT TBLLUPAYFREQUENCY.STRPAYFREQUENCY, MIN(TBLREPORTIRREMITTANCE.LNGPAYPERIOD) AS MINOFLNGPAYPERIOD, MAX(TBLREPORTIRREMITTANCE.LNGPAYPERIOD) AS MAXOFLNGPAYPERIOD, TBLREPORTIRREMITTANCE.LNGFKCOMPANY, TBLREPORTIRREMITTANCE.LNGFKUSER
FROM TBLLUPAYFREQUENCY INNER JOIN TBLREPORTIRREMITTANCE ON TBLLUPAYFREQUENCY.LNGPKLUPAYFREQUENCY=TBLREPORTIRREMITTANCE.LNGFKLUPAYFREQUENCY
GROUP BY TBLLUPAYFREQUENCY.STRPAYFREQUENCY, TBLREPORTIRREMITTANCE.LNGFKCOMPANY, TBLREPORTIRREMITTANCE.LNGFKUSER
HAVING (((TBLLUPAYFREQUENCY.STRPAYFREQUENCY)=''MONTHLY''))
'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Gives the highest lngPayWM per employee among pays with BLNQPAYMODE 1 and status 3.
			' The status is a grouping column, but the HAVING leaves only status 3, so the result
			' has one row per employee.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'
CREATE FUNCTION [dbo].[qryExportEmployeeMaxPay]
(
)
RETURNS TABLE 
AS
                    "
			strSQL += " RETURN
SELECT TBLPAY.BLNQPAYMODE, TBLPAY.LNGFKEMPLOYEE, MAX(TBLPAY.LNGPAYWM) AS MAXOFLNGPAYWM
FROM TBLPAY
GROUP BY TBLPAY.BLNQPAYMODE, TBLPAY.LNGFKEMPLOYEE,
TBLPAY.LNGPAYSTATUS
HAVING (((TBLPAY.BLNQPAYMODE)=1) AND ((TBLPAY.LNGPAYSTATUS)=3))
'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Sums net pay, the OSPP, SAP, SMP and shared-leave reclaim columns and qualifying
			' earnings per employee and pay status. It keeps employees with blnQPayMode 1 and
			' excludes status 4. The status stays in the grouping, so an employee with pays in two
			' different statuses gets two rows, each with its own totals.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'
CREATE FUNCTION [dbo].[qryExportEmployeeSum]
(
)
RETURNS TABLE 
AS
                     "
			strSQL += " RETURN
SELECT     tblEmployee.lngPKEmployee, SUM(tblPay.dblNetPay) AS SUMOFDBLNETPAY, tblPay.lngPayStatus, tblEmployee.blnQPayMode, 
                      SUM(tblPay.dblOSPPReclaim) AS SUMOFDBLOSPPRECLAIM, SUM(tblPay.dblSAPReclaim) AS SUMOFDBLSAPRECLAIM, SUM(tblPay.dblSMPReclaim) 
                      AS SUMOFDBLSMPRECLAIM, SUM(tblPay.dblSharedPLReclaim) AS SUMOFdblSharedPLReclaim,
					  sum(tblpay.dblqualifyingearnings) as dblQualifyingEarnings 
FROM         tblEmployee INNER JOIN
                      tblPay ON tblEmployee.lngPKEmployee = tblPay.lngFKEmployee
GROUP BY tblEmployee.lngPKEmployee, tblPay.lngPayStatus, tblEmployee.blnQPayMode
HAVING      (tblPay.lngPayStatus <> 4) AND (tblEmployee.blnQPayMode = 1)'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Returns the highest lngPKPay per employee, over pays with BLNQPAYMODE 1 and status
			' 3. qryFBIPay uses this key to pick out one pay row per employee.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'






















CREATE FUNCTION [dbo].[qryFBIMaxPayDate]
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN
SELECT TBLPAY.BLNQPAYMODE, TBLPAY.LNGFKEMPLOYEE, MAX(TBLPAY.LNGPKPAY) AS MAXOFLNGPKPAY
FROM TBLPAY
GROUP BY TBLPAY.BLNQPAYMODE, TBLPAY.LNGFKEMPLOYEE, TBLPAY.LNGPAYSTATUS
HAVING (((TBLPAY.BLNQPAYMODE)=1) AND ((TBLPAY.LNGPAYSTATUS)=3))
'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Highest pay key per employee, excluding status 4. Employees with no such pay are
			' absent because of the INNER JOIN.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'





















CREATE FUNCTION [dbo].[qryFBIP45Part1MaxPay]
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN
SELECT TBLEMPLOYEE.LNGPKEMPLOYEE, MAX(TBLPAY.LNGPKPAY) AS MAXOFLNGPKPAY
FROM TBLEMPLOYEE INNER JOIN TBLPAY ON TBLEMPLOYEE.LNGPKEMPLOYEE=TBLPAY.LNGFKEMPLOYEE
WHERE (((TBLPAY.LNGPAYSTATUS)<>4))
GROUP BY TBLEMPLOYEE.LNGPKEMPLOYEE
'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Reads the tax code of the pay picked by qryFBIMaxPayDate. It matches tblPay on
			' employee, then requires lngPKPay to equal that maximum, so each employee gives at
			' most one row. The QPayMode and status 3 tests repeat those inside qryFBIMaxPayDate,
			' and this block must come after the one that creates it.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'





















CREATE FUNCTION [dbo].[qryFBIPay]
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN
SELECT TBLPAY.BLNQPAYMODE, TBLPAY.STRTAXCODE, TBLPAY.LNGFKEMPLOYEE, MAXPAY.MAXOFLNGPKPAY
FROM TBLPAY INNER JOIN (TBLEMPLOYEE INNER JOIN QRYFBIMAXPAYDATE() as MAXPAY ON TBLEMPLOYEE.LNGPKEMPLOYEE=MAXPAY.LNGFKEMPLOYEE) ON TBLPAY.LNGFKEMPLOYEE=MAXPAY.LNGFKEMPLOYEE
WHERE (((TBLPAY.BLNQPAYMODE)=1) AND ((MAXPAY.MAXOFLNGPKPAY)=TBLPAY.LNGPKPAY) AND ((TBLPAY.LNGPAYSTATUS)=3))
'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Like qryReportP14P60Pension, takes MIN of each pension fund field per pay, adding
			' STRSCONCOSR and its suffix. When a pay has several funds, the columns can come from
			' different fund rows.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'





















CREATE FUNCTION [dbo].[qryFBIPension]
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN
SELECT MIN(TBLPENSIONFUND.STRSCONCOMP) AS STRSCONCOMP, MIN(TBLPENSIONFUND.STRSCONCOMPSUFFIX) AS STRSCONCOMPSUFFIX, MIN(TBLPENSIONFUND.LNGECONSCONSELECTION) AS LNGECONSCONSELECTION, TBLPAYPENSIONFUND.LNGFKPAY, MIN(TBLPENSIONFUND.STRSCONCOSR) AS STRSCONCOSR, MIN(TBLPENSIONFUND.STRSCONCOSRSUFFIX) AS STRSCONCOSRSUFFIX
FROM TBLPENSIONFUND INNER JOIN TBLPAYPENSIONFUND ON TBLPENSIONFUND.LNGPKPENSIONFUND=TBLPAYPENSIONFUND.LNGFKPENSIONFUND
GROUP BY TBLPAYPENSIONFUND.LNGFKPAY

'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Gives the highest LNGTAXWM per LNGFKEMPLOYEEAEO. The RIGHT JOIN keeps tblPayAEO rows
			' whose pay is missing; their LNGTAXWM is NULL and MAX ignores it, so an entry whose
			' only pays are missing gets NULL.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'






















 
create function [dbo].[qryReportAEOSummaryMaxPay]
 
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN


SELECT MAX(TBLPAY.LNGTAXWM) AS MAXOFLNGTAXWM, TBLPAYAEO.LNGFKEMPLOYEEAEO
FROM TBLPAY RIGHT JOIN TBLPAYAEO ON TBLPAY.LNGPKPAY=TBLPAYAEO.LNGFKPAY
GROUP BY TBLPAYAEO.LNGFKEMPLOYEEAEO



'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Lists each tblPayAEO amount with its pay's LNGTAXWM and the entry key from
			' TBLEMPLOYEEAEO, excluding pays of status 4. Nothing is summed: there is one row per
			' tblPayAEO row that matches on both sides.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'





















 
Create FUNCTION  [dbo].[qryReportAEOSummaryPayAEO]
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN
SELECT TBLPAY.LNGTAXWM, TBLPAYAEO.DBLAMOUNT, TBLEMPLOYEEAEO.LNGPKEMPLOYEEAEO
FROM TBLPAY INNER JOIN (TBLEMPLOYEEAEO INNER JOIN TBLPAYAEO ON TBLEMPLOYEEAEO.LNGPKEMPLOYEEAEO=TBLPAYAEO.LNGFKEMPLOYEEAEO) ON TBLPAY.LNGPKPAY=TBLPAYAEO.LNGFKPAY where TBLPAY.lngPayStatus <> 4 
'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Lists contacts flagged BLNBUREAU with their title text and fax details, and with the
			' company name renamed STRBUREAUNAME. The INNER JOIN to TBLLUTITLE drops contacts
			' whose title key has no lookup row.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'





















 
CREATE FUNCTION [dbo].[qryReportBacsAuthContact]
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN
SELECT TBLCONTACT.LNGPKCONTACT, TBLCONTACT.BLNBUREAU, TBLLUTITLE.STRTITLE, TBLCONTACT.STRSURNAME, TBLCONTACT.STRFORENAME, TBLCONTACT.STRFAXNUMBER, TBLCONTACT.STRFAXEXTENSION, TBLCONTACT.STRCOMPANYNAME AS STRBUREAUNAME
FROM TBLLUTITLE INNER JOIN TBLCONTACT ON TBLLUTITLE.LNGPKLUTITLE=TBLCONTACT.LNGFKLUTITLE
WHERE (((TBLCONTACT.BLNBUREAU)=1))
'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Sums tblPayAdditionDeduction amounts per pay for items that are additions
			' (blnAddition 1) and not taxed (blnTax 0). The next two functions use the same join
			' with other filters: one tests the per-line blnCISDedn flag, the other selects taxed
			' deductions.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'




















Create FUNCTION  [dbo].[qryReportCISDedStatAdd]
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN
SELECT Sum(tblPayAdditionDeduction.dblAmount) AS SumOfdblAmount, tblPayAdditionDeduction.lngFKPay
FROM tblAdditionDeduction INNER JOIN tblPayAdditionDeduction ON tblAdditionDeduction.lngPKAdditionDeduction = tblPayAdditionDeduction.lngFKAdditionDeduction
WHERE (((tblAdditionDeduction.blnTax)=0) AND ((tblAdditionDeduction.blnAddition)=1))
GROUP BY tblPayAdditionDeduction.lngFKPay;'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Sums amounts per pay for lines whose own blnCISDedn flag is 1. The flag sits on
			' tblPayAdditionDeduction, so the join to tblAdditionDeduction only drops lines whose
			' item row no longer exists.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'




















Create FUNCTION  [dbo].[qryReportCISDedStatCIS]
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN
SELECT Sum(tblPayAdditionDeduction.dblAmount) AS SumOfdblAmount, tblPayAdditionDeduction.lngFKPay
FROM tblAdditionDeduction INNER JOIN tblPayAdditionDeduction ON tblAdditionDeduction.lngPKAdditionDeduction = tblPayAdditionDeduction.lngFKAdditionDeduction
WHERE (((tblPayAdditionDeduction.blnCISDedn)=1))
GROUP BY tblPayAdditionDeduction.lngFKPay;'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Sums amounts per pay for taxed deductions (blnTax 1, blnAddition 0), the mirror of
			' the additions filter two blocks above.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'




















Create FUNCTION  [dbo].[qryReportCISDedStatDed]
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN
SELECT Sum(tblPayAdditionDeduction.dblAmount) AS SumOfdblAmount, tblPayAdditionDeduction.lngFKPay
FROM tblAdditionDeduction INNER JOIN tblPayAdditionDeduction ON tblAdditionDeduction.lngPKAdditionDeduction = tblPayAdditionDeduction.lngFKAdditionDeduction
WHERE (((tblAdditionDeduction.blnTax)=1) AND ((tblAdditionDeduction.blnAddition)=0))
GROUP BY tblPayAdditionDeduction.lngFKPay;'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Totals the lines flagged BLNCISDEDN per pay. When the total is exactly 0, the CASE
			' returns the literal '0.00' instead. The other branch is numeric, so SQL Server
			' converts that text to the numeric type and the column stays numeric. Grouping on the
			' flag and filtering it in the HAVING gives the same rows as a WHERE on it would.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'





















CREATE FUNCTION [dbo].[qryReportCISPayDeduction]
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN
SELECT DBLAMOUNT = CASE SUM(TBLPAYADDITIONDEDUCTION.DBLAMOUNT)
	WHEN 0
	THEN ''0.00'' 
	ELSE SUM(TBLPAYADDITIONDEDUCTION.DBLAMOUNT)
END, TBLPAYADDITIONDEDUCTION.LNGFKPAY
FROM TBLPAYADDITIONDEDUCTION
GROUP BY TBLPAYADDITIONDEDUCTION.LNGFKPAY, TBLPAYADDITIONDEDUCTION.BLNCISDEDN
HAVING (((TBLPAYADDITIONDEDUCTION.BLNCISDEDN)=1))
'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Per pay, sums employee and employer pension amounts and dblEmpAVCValue over all of
			' the pay's tblPayPensionFund rows. SUM skips NULLs, and a pay whose values in a
			' column are all NULL gets NULL in that column.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'




















CREATE FUNCTION [dbo].[qryReportCompanyTotalsPension]
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN
SELECT TBLPAYPENSIONFUND.LNGFKPAY, SUM(TBLPAYPENSIONFUND.DBLMPEE) AS SUMOFDBLMPEE, SUM(TBLPAYPENSIONFUND.DBLMPER) AS SUMOFDBLMPER, SUM(dblEmpAVCValue) AS SUMOFDBLEmpAVCValue 
FROM TBLPAYPENSIONFUND
GROUP BY TBLPAYPENSIONFUND.LNGFKPAY
'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Lists deduction lines (BLNADDITION 0) with their pay date, employee details and
			' brought-forward loan figures, leaving out lines whose DBLBFLOANDEDUCTION is -1.
			' DISTINCT removes rows that are identical in every selected column, so two equal
			' lines on one pay show once.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'




















CREATE FUNCTION  [dbo].[qryReportDetailedDecBalancePay]
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN
SELECT DISTINCT TBLADDITIONDEDUCTION.STRDESCRIPTION, TBLADDITIONDEDUCTION.BLNADDITION, TBLPAYADDITIONDEDUCTION.DBLBFLOANAMOUNT, TBLPAYADDITIONDEDUCTION.DBLBFLOANDEDUCTION, TBLPAYADDITIONDEDUCTION.DBLAMOUNT, TBLPAY.DTMPAYDATE, TBLEMPLOYEE.LNGFKLUPAYROLLSTATUS, TBLEMPLOYEE.LNGPKEMPLOYEE, TBLEMPLOYEE.LNGFKCOMPANY, TBLEMPLOYEE.STRSTAFFNO, TBLEMPLOYEE.STRSURNAME, TBLEMPLOYEE.STRFORENAMES, TBLPAYADDITIONDEDUCTION.LNGFKADDITIONDEDUCTION, TBLPAY.LNGPAYSTATUS
FROM (TBLEMPLOYEE INNER JOIN TBLPAY ON TBLEMPLOYEE.LNGPKEMPLOYEE=TBLPAY.LNGFKEMPLOYEE) INNER JOIN (TBLADDITIONDEDUCTION INNER JOIN TBLPAYADDITIONDEDUCTION ON TBLADDITIONDEDUCTION.LNGPKADDITIONDEDUCTION=TBLPAYADDITIONDEDUCTION.LNGFKADDITIONDEDUCTION) ON TBLPAY.LNGPKPAY=TBLPAYADDITIONDEDUCTION.LNGFKPAY
WHERE (((TBLADDITIONDEDUCTION.BLNADDITION)=0) AND ((TBLPAYADDITIONDEDUCTION.DBLBFLOANDEDUCTION)<>-1))
'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Employer pension per pay, with NULL counted as 0, so every pay that has pension rows
			' gets a number.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'





















CREATE FUNCTION [dbo].[qryReportEmployeeCostERPen]
 
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN
SELECT TBLPAYPENSIONFUND.LNGFKPAY, SUM(ISNULL(TBLPAYPENSIONFUND.DBLMPER,0)) AS DBLMPER 
FROM TBLPAYPENSIONFUND
GROUP BY TBLPAYPENSIONFUND.LNGFKPAY
'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Lists each employee's pension memberships that are neither the main pension nor
			' flagged blnAEPension, with the scheme type text and fund name. Both joins are inner,
			' so memberships missing either the scheme-type row or the fund row are absent.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'

CREATE FUNCTION [dbo].[qryReportEmployeeRecordCardAddPen]
(
)
RETURNS TABLE 
AS
                    "
			strSQL += " RETURN
SELECT     tblEmployeePensionFund.lngFKEmployee, tblEmployeePensionFund.dblMPEE, tblEmployeePensionFund.dblMPER, 
                      tblEmployeePensionFund.blnEmployeePercentage, tblEmployeePensionFund.blnEmployerPercentage, 
                      tblEmployeePensionFund.blnEmployerPaysEeNIRebate, tblEmployeePensionFund.blnLimits, tblLUPensionSchemeType.strDescription, 
                      tblEmployeePensionFund.blnMainPension, tblPensionFund.strPensionFundName, tblEmployeePensionFund.dblEePercent, 
                      tblEmployeePensionFund.dblErPercent, tblEmployeePensionFund.strEmployeeSchemeRef, tblEmployeePensionFund.blnAEPension
FROM         tblPensionFund INNER JOIN
                      tblLUPensionSchemeType INNER JOIN
                      tblEmployeePensionFund ON tblLUPensionSchemeType.lngPKLUPensionSchemeType = tblEmployeePensionFund.lngFKLUPensionSchemeType ON 
                      tblPensionFund.lngPKPensionFund = tblEmployeePensionFund.lngFKPensionFund
WHERE     (tblEmployeePensionFund.blnMainPension = 0) and tblEmployeePensionFund.blnAEPension = 0 '"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Counts, per employee, the rows returned by qryReportEmployeeRecordCardNoPayFunc,
			' which are the pay history rows of employees with no pay. It depends on that function
			' having been created earlier in this method.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'




















Create FUNCTION  [dbo].[qryReportEmployeeRecordCardCount]
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN

SELECT Count(NOPay.lngFKEmployee) AS CountOflngFKEmployee, NOPay.lngFKEmployee
FROM qryReportEmployeeRecordCardNoPayFunc() as NOPay
GROUP BY NOPay.lngFKEmployee'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Passes the TBLEMPLOYEEBF columns through unchanged, one row per row of that table,
			' with no filter.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'





















CREATE FUNCTION [dbo].[qryReportEmployeeRecordCardEmpBF]
 
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN
SELECT TBLEMPLOYEEBF.DBLGP, TBLEMPLOYEEBF.DBLTAX, TBLEMPLOYEEBF.DBLROUND, TBLEMPLOYEEBF.DBLSSP, TBLEMPLOYEEBF.DBLSMP, TBLEMPLOYEEBF.DBLSMPRECLAIM, TBLEMPLOYEEBF.DBLSLOAN, TBLEMPLOYEEBF.DBLWFTC, TBLEMPLOYEEBF.DBLNICARS, TBLEMPLOYEEBF.DBLNIHOLIDAY, TBLEMPLOYEEBF.LNGFKEMPLOYEE, TBLEMPLOYEEBF.LNGTAXWM, TBLEMPLOYEEBF.DBLNETPAY, TBLEMPLOYEEBF.DBLTAXGRS
FROM TBLEMPLOYEEBF
'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' The same membership columns as the additional-pension function above, without
			' blnAEPension, restricted to memberships flagged as the main pension.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'






















 
create function [dbo].[qryReportEmployeeRecordCardMainPen]
 
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN

SELECT TBLEMPLOYEEPENSIONFUND.LNGFKEMPLOYEE, TBLEMPLOYEEPENSIONFUND.DBLMPEE, TBLEMPLOYEEPENSIONFUND.DBLMPER, TBLEMPLOYEEPENSIONFUND.BLNEMPLOYEEPERCENTAGE, TBLEMPLOYEEPENSIONFUND.BLNEMPLOYERPERCENTAGE, TBLEMPLOYEEPENSIONFUND.BLNEMPLOYERPAYSEENIREBATE, TBLEMPLOYEEPENSIONFUND.BLNLIMITS, TBLLUPENSIONSCHEMETYPE.STRDESCRIPTION, TBLEMPLOYEEPENSIONFUND.BLNMAINPENSION, TBLPENSIONFUND.STRPENSIONFUNDNAME, TBLEMPLOYEEPENSIONFUND.DBLEEPERCENT, TBLEMPLOYEEPENSIONFUND.DBLERPERCENT, TBLEMPLOYEEPENSIONFUND.STREMPLOYEESCHEMEREF
FROM TBLPENSIONFUND INNER JOIN (TBLLUPENSIONSCHEMETYPE INNER JOIN TBLEMPLOYEEPENSIONFUND ON TBLLUPENSIONSCHEMETYPE.LNGPKLUPENSIONSCHEMETYPE = TBLEMPLOYEEPENSIONFUND.LNGFKLUPENSIONSCHEMETYPE) ON TBLPENSIONFUND.LNGPKPENSIONFUND = TBLEMPLOYEEPENSIONFUND.LNGFKPENSIONFUND
WHERE (((TBLEMPLOYEEPENSIONFUND.BLNMAINPENSION)=1))



'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Returns one row per pay that has at least one line whose item is flagged
			' BLNBACSDEDUCTION, with the fixed text BACS as STRPAYPAYMENTMETHOD. The GROUP BY
			' merges several such lines of one pay into one row. The INNER JOIN to
			' TBLLUPAYMENTMETHOD drops lines whose payment-method key has no lookup row.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'




















CREATE FUNCTION [dbo].[qryReportFuncBACSList]
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN
SELECT TBLPAYADDITIONDEDUCTION.LNGFKPAY, TBLADDITIONDEDUCTION.BLNBACSDEDUCTION, STRPAYPAYMENTMETHOD = 
''BACS'' 
FROM TBLLUPAYMENTMETHOD INNER JOIN (TBLADDITIONDEDUCTION INNER JOIN TBLPAYADDITIONDEDUCTION 
ON TBLADDITIONDEDUCTION.LNGPKADDITIONDEDUCTION=TBLPAYADDITIONDEDUCTION.LNGFKADDITIONDEDUCTION) 
ON TBLLUPAYMENTMETHOD.LNGPKLUPAYMENTMETHOD=TBLPAYADDITIONDEDUCTION.LNGFKLUPAYMENTMETHOD
GROUP BY TBLPAYADDITIONDEDUCTION.LNGFKPAY, TBLADDITIONDEDUCTION.BLNBACSDEDUCTION
HAVING (((TBLADDITIONDEDUCTION.BLNBACSDEDUCTION)=1))
'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Sums line amounts per pay for additions only (BLNADDITION 1), regardless of the tax
			' flag.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'





















CREATE FUNCTION [dbo].[qryReportGLExportAdditions]
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN
SELECT TBLPAYADDITIONDEDUCTION.LNGFKPAY, SUM(TBLPAYADDITIONDEDUCTION.DBLAMOUNT) AS SUMOFDBLAMOUNT, TBLADDITIONDEDUCTION.BLNADDITION
FROM TBLADDITIONDEDUCTION INNER JOIN TBLPAYADDITIONDEDUCTION ON TBLADDITIONDEDUCTION.LNGPKADDITIONDEDUCTION=TBLPAYADDITIONDEDUCTION.LNGFKADDITIONDEDUCTION
GROUP BY TBLPAYADDITIONDEDUCTION.LNGFKPAY, TBLADDITIONDEDUCTION.BLNADDITION
HAVING (((TBLADDITIONDEDUCTION.BLNADDITION)=1))
'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Sums line amounts per pay for deductions only (BLNADDITION 0). A pay with both kinds
			' gets one row from each of these two functions, for example additions of 250.00 from
			' the one above and deductions of 40.00 from this one.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'




















 
CREATE FUNCTION [dbo].[qryReportGLExportDeductions]
 
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN
SELECT TBLPAYADDITIONDEDUCTION.LNGFKPAY, SUM(TBLPAYADDITIONDEDUCTION.DBLAMOUNT) AS SUMOFDBLAMOUNT, TBLADDITIONDEDUCTION.BLNADDITION
FROM TBLADDITIONDEDUCTION INNER JOIN TBLPAYADDITIONDEDUCTION ON TBLADDITIONDEDUCTION.LNGPKADDITIONDEDUCTION=TBLPAYADDITIONDEDUCTION.LNGFKADDITIONDEDUCTION
GROUP BY TBLPAYADDITIONDEDUCTION.LNGFKPAY, TBLADDITIONDEDUCTION.BLNADDITION
HAVING (((TBLADDITIONDEDUCTION.BLNADDITION)=0))
'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Sums tblPayAEO amounts per pay. The INNER JOIN to TBLPAY keeps only amounts whose
			' pay row exists.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'





















CREATE FUNCTION [dbo].[qryReportGLExportPayAEO]
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN
SELECT TBLPAY.LNGPKPAY, SUM(TBLPAYAEO.DBLAMOUNT) AS SUMOFDBLAMOUNT
FROM TBLPAY INNER JOIN TBLPAYAEO ON TBLPAY.LNGPKPAY=TBLPAYAEO.LNGFKPAY
GROUP BY TBLPAY.LNGPKPAY
'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Per pay, sums the six holiday credit columns of tblPayHoliday, replacing each NULL
			' with 0.00 so every total is a number.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'





















CREATE FUNCTION [dbo].[qryReportIRRemHol]
(
)
RETURNS TABLE 
AS


                   "
			strSQL += " RETURN

SELECT 
Sum(ISNULL(tblPayHoliday.dblHolidayPayCreditsAccruedThisPeriod, CAST(0.00 AS decimal(10, 2)))) AS dblHolidayPayCreditsAccruedThisPeriod,
Sum(ISNULL(tblPayHoliday.dblBFHolidayPayCreditsAccrued, CAST(0.00 AS decimal(10, 2)))) AS dblBFHolidayPayCreditsAccrued,
Sum(ISNULL(tblPayHoliday.dblBFHolidayPayCreditsTaken, CAST(0.00 AS decimal(10, 2)))) AS dblBFHolidayPayCreditsTaken,
Sum(ISNULL(tblPayHoliday.dblHolidayPayCreditsTaken, CAST(0.00 AS decimal(10, 2)))) AS dblHolidayPayCreditsTaken,
Sum(ISNULL(tblPayHoliday.dblBFHolCreditsAdjustment, CAST(0.00 AS decimal(10, 2)))) AS dblBFHolCreditsAdjustment,
Sum(ISNULL(tblPayHoliday.dblHolidayCreditsAdjustment, CAST(0.00 AS decimal(10, 2)))) AS dblHolidayCreditsAdjustment,
 tblPayHoliday.lngFKPay
FROM tblPayHoliday
GROUP BY tblPayHoliday.lngFKPay;'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Sums the funding, incentive, payment, CIS, allowance and levy columns of tblEOYTotal
			' per company and month number. dblEmploymentAllowance is also a grouping column, so
			' rows of one month with different allowance values stay in separate result rows;
			' values 0 and 100 in month 3 give two rows. qryReportIRRemittanceFunc joins this as
			' EOY on company and month.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'
CREATE FUNCTION [dbo].[qryReportIRRemittanceEOYTotals]
(
)
RETURNS TABLE 
AS
                     "
			strSQL += " RETURN
SELECT     SUM(dblTaxFunding) AS SUMOFDBLTAXFUNDING, SUM(dblSAPSMPSPPSSPFunding) AS SUMOFDBLSAPSMPSPPSSPFUNDING, 
                      SUM(dblTaxCreditFunding) AS SUMOFDBLTAXCREDITFUNDING, SUM(dblIncentive) AS SUMOFDBLINCENTIVE, lngFKCompany, lngMonthNumber, 
                      SUM(dblIRPayments) AS SUMOFDBLIRPAYMENTS, SUM(dblCalculatedIRReturns) AS SUMOFDBLCALCULATEDIRRETURNS, SUM(dblCISDeductions) 
                      AS SumofCISDeductions, SUM(dblEmploymentAllowance) AS SumofEmploymentAllowance, SUM(dblOverpaymentWithheld) AS sumofdblOverpaymentWithheld, 
					  SUM(dblApprenticeLevyPaid) as SumofdblApprenticeLevyPaid, SUM(dblApprenticeLevyCreditYTD) as SumofdblApprenticeLevyCreditYTD,SUM(dblApprenticeLevyCredit) as SumofdblApprenticeLevyCredit  
FROM         tblEOYTotal
GROUP BY lngFKCompany, lngMonthNumber, dblEmploymentAllowance'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Assembles the remittance report rows. Each tblReportIRRemittance row comes with its
			' company, tax year, frequency text and the PAY period range. Where they exist, it
			' also carries the EOY totals for the same company whose month number equals
			' lngSection. EOY is on the optional side of a RIGHT OUTER JOIN, so missing totals
			' come through as NULL, and the ISNULL calls turn most of them into 0.00. The inner
			' joins to the lookups, tblCompany and PAY drop remittance rows that have no match
			' there.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'









CREATE Function [dbo].[qryReportIRRemittanceFunc]
-- Parameters listed below

(
)
RETURNS TABLE 
AS
                   "
			' The two functions read here, qryReportIRRemittancePayPeriod and
			' qryReportIRRemittanceEOYTotals, are both created above, so this block must keep its
			' place after them.
			strSQL += " RETURN


SELECT     tblCompany.strCompanyName, tblLUPayFrequency.strPayFrequency, tblLUTaxYear.strTaxYear, tblReportIRRemittance.lngSection, 
                      tblReportIRRemittance.lngPayPeriod, tblReportIRRemittance.lngSortOrder, tblReportIRRemittance.strPayPeriodDesc, 
                      tblReportIRRemittance.dblIncomeTax, tblReportIRRemittance.dblSLoan, tblReportIRRemittance.dblTaxCredits, tblReportIRRemittance.dblNetNic, 
                      tblReportIRRemittance.dblSicknessPaymentRec, tblReportIRRemittance.dblMaternityPaymentRec, 
                      tblReportIRRemittance.dblMaternityPaymentNIComp, tblReportIRRemittance.dblPaternityPaymentRec, 
                      tblReportIRRemittance.dblPaternityPaymentNIComp, tblReportIRRemittance.dblAdoptionPaymentRec, 
                      tblReportIRRemittance.dblAdoptionPaymentNIComp, ISNULL(EOY.SUMOFDBLTAXFUNDING, CAST(0.00 AS decimal(10, 2))) AS SumOfdblTaxFunding, 
                      ISNULL(EOY.SUMOFDBLSAPSMPSPPSSPFUNDING, CAST(0.00 AS decimal(10, 2))) AS SumOfdblSAPSMPSPPSSPFunding, 
                      ISNULL(EOY.SUMOFDBLTAXCREDITFUNDING, CAST(0.00 AS decimal(10, 2))) AS SumOfdblTaxCreditFunding, PAY.MINOFLNGPAYPERIOD, 
                      PAY.MAXOFLNGPAYPERIOD, tblCompany.lngPKCompany, tblCompany.blnShowEeCostIRRem, ISNULL(EOY.SUMOFDBLINCENTIVE, 
                      CAST(0.00 AS decimal(10, 2))) AS SumOfdblIncentive, tblCompany.strClientNumber, EOY.SUMOFDBLIRPAYMENTS, 
                      EOY.SUMOFDBLCALCULATEDIRRETURNS, tblCompany.blnYTDIRRem, tblReportIRRemittance.dblSubContractorTax, PAY.LNGFKUSER, 
                      tblCompany.strEmailPassword, tblCompany.strEmailAddress, tblCompany.strAccountOfficeRef, ISNULL(EOY.SumofCISDeductions, 
                      CAST(0.00 AS decimal(10, 2))) AS SumofCISDeductions, tblReportIRRemittance.dblOrdPatPaymentRec, tblReportIRRemittance.dblAddPatPaymentRec, 
                      tblReportIRRemittance.dblOrdPatPaymentNIComp, tblReportIRRemittance.dblAddPatPaymentNIComp,tblReportIRRemittance.dblSharedPLRec, tblReportIRRemittance.dblSharedPLNIComp 
FROM         tblLUTaxYear INNER JOIN
                      tblLUPayFrequency INNER JOIN
                      dbo.qryReportIRRemittancePayPeriod() AS PAY INNER JOIN
                      tblCompany ON PAY.LNGFKCOMPANY = tblCompany.lngPKCompany INNER JOIN
                      dbo.qryReportIRRemittanceEOYTotals() AS EOY RIGHT OUTER JOIN
                      tblReportIRRemittance ON EOY.LNGFKCOMPANY = tblReportIRRemittance.lngFKCompany AND 
                      EOY.LNGMONTHNUMBER = tblReportIRRemittance.lngSection ON tblCompany.lngPKCompany = tblReportIRRemittance.lngFKCompany ON 
                      tblLUPayFrequency.lngPKLUPayFrequency = tblReportIRRemittance.lngFKLUPayFrequency ON 
                      tblLUTaxYear.lngPKLUTaxYear = tblReportIRRemittance.lngFKLUTaxYear

'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Employer pension per pay, with NULL counted as 0, but only for pays whose employee
			' and company rows both exist, because every join in the chain is inner.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'





















CREATE FUNCTION [dbo].[qryReportIRRemPension]
 (
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN
SELECT SUM(ISNULL(TBLPAYPENSIONFUND.DBLMPER,0)) AS DBLMPER, TBLPAY.LNGPKPAY
FROM ((TBLCOMPANY INNER JOIN TBLEMPLOYEE ON TBLCOMPANY.LNGPKCOMPANY=TBLEMPLOYEE.LNGFKCOMPANY) INNER JOIN TBLPAY ON TBLEMPLOYEE.LNGPKEMPLOYEE=TBLPAY.LNGFKEMPLOYEE) INNER JOIN TBLPAYPENSIONFUND ON TBLPAY.LNGPKPAY=TBLPAYPENSIONFUND.LNGFKPAY
GROUP BY TBLPAY.LNGPKPAY
'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Lists departments that no pay line points at through its item. For each department
			' dept1, the correlated subquery counts the joined pay and line rows whose item's
			' lngFKDepartment equals dept1's key. The outer query keeps departments where that
			' count is 0, and DISTINCT removes repeated department rows.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'




create FUNCTION [dbo].[qryReportJobCostingBasicPay] 

(
)
RETURNS TABLE 
AS
                    "
			strSQL += " RETURN
SELECT DISTINCT lngPKDepartment, strDepartmentName, lngFKCompany 
FROM         tblDepartment AS dept1 
WHERE     ((SELECT     COUNT(tblDepartment.lngPKDepartment) AS Expr1 
                         FROM         tblDepartment RIGHT OUTER JOIN 
                                               tblAdditionDeduction ON tblDepartment.lngPKDepartment = tblAdditionDeduction.lngFKDepartment RIGHT OUTER JOIN 
                                               tblPay LEFT OUTER JOIN 
                                               tblPayAdditionDeduction ON tblPay.lngPKPay = tblPayAdditionDeduction.lngFKPay ON 
            tblAdditionDeduction.lngPKAdditionDeduction = tblPayAdditionDeduction.lngFKAdditionDeduction 
                         WHERE    dept1.lngPKDepartment = tblDepartment.lngPKDepartment) = 0) '"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Builds one row per pay line with the company, frequency, department, employee, tax
			' year and payroll status text. Each row also carries the pay's gross pay and employer
			' NI, and the employer pension from qryReportJobCostingPayPension (0.00 when absent).
			' The final LEFT JOIN keeps pays with no lines, giving dblAmount 0.00. A pay with
			' three lines gives three rows that repeat the same gross pay. The department is the
			' employee's own, through tblEmployee.lngFKDepartment.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'





















CREATE FUNCTION [dbo].[qryReportJobCostingGP]
-- Parameters listed below
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN
SELECT tblCompany.strCompanyName, tblLUPayFrequency.strPayFrequency, tblDepartment.strDepartmentName, tblEmployee.strStaffNo, tblEmployee.strSurname, tblEmployee.strForenames, 
IsNull(tblPayAdditionDeduction.dblAmount,Cast(0.00 AS decimal(10,2))) AS dblAmount, tblPay.lngPayWM, tblPay.dblGrossPay, tblPay.dblNIER, 
IsNull(PEN.dblMPER,Cast(0.00 AS decimal(10,2))) AS dblMPER, tblLUTaxYear.strTaxYear, tblEmployee.lngPKEmployee, tblEmployee.blnQPayMode, tblLUPayrollStatus.strPayrollStatus, tblCompany.lngPKCompany, tblDepartment.lngPKDepartment
FROM (tblLUTaxYear INNER JOIN (tblLUPayrollStatus INNER JOIN (tblLUPayFrequency INNER JOIN ((tblDepartment INNER JOIN (tblCompany INNER JOIN tblEmployee ON tblCompany.lngPKCompany = tblEmployee.lngFKCompany) ON tblDepartment.lngPKDepartment = tblEmployee.lngFKDepartment) INNER JOIN (qryReportJobCostingPayPension() AS PEN RIGHT JOIN tblPay ON PEN.lngFKPay = tblPay.lngPKPay) ON tblEmployee.lngPKEmployee = tblPay.lngFKEmployee) ON tblLUPayFrequency.lngPKLUPayFrequency = tblPay.lngFKLUPayFrequency) ON tblLUPayrollStatus.lngPKLUPayrollStatus = tblEmployee.lngFKLUPayrollStatus) ON tblLUTaxYear.lngPKLUTaxYear = tblPay.lngFKLUTaxYear) LEFT JOIN tblPayAdditionDeduction ON tblPay.lngPKPay = tblPayAdditionDeduction.lngFKPay;
'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Per pay, sums hours, rate and amount over all of its lines, counting NULL as 0.00.
			' The rate column is a sum of rates, not an average: two lines at 10.00 give 20.00.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'





















 
CREATE FUNCTION [dbo].[qryReportJobCostingPay]
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN
SELECT 
SUM(ISNULL(TBLPAYADDITIONDEDUCTION.DBLNUMBEROFHOURS,Cast(0.00 AS decimal(10,2)))) AS DBLNUMBEROFHOURS, 
SUM(ISNULL(TBLPAYADDITIONDEDUCTION.DBLRATE,Cast(0.00 AS decimal(10,2)))) AS DBLRATE, SUM(ISNULL(TBLPAYADDITIONDEDUCTION.DBLAMOUNT,Cast(0.00 AS decimal(10,2)))) AS DBLAMOUNT, TBLPAYADDITIONDEDUCTION.LNGFKPAY
FROM TBLADDITIONDEDUCTION INNER JOIN TBLPAYADDITIONDEDUCTION ON TBLADDITIONDEDUCTION.LNGPKADDITIONDEDUCTION=TBLPAYADDITIONDEDUCTION.LNGFKADDITIONDEDUCTION
GROUP BY TBLPAYADDITIONDEDUCTION.LNGFKPAY'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' One row per pay line, like qryReportJobCostingGP, but the department comes from the
			' line's item: tblDepartment is joined through tblAdditionDeduction, while
			' tblDepartment_1 holds the employee's own department. When the item's department name
			' is blank, the CASE uses the employee's department name and key instead. Lines whose
			' item has no department row are dropped, because that join is inner.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'





















CREATE FUNCTION [dbo].[qryReportJobCostingSub]
-- Parameters listed below
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN
SELECT tblCompany.strCompanyName, tblLUPayFrequency.strPayFrequency, 
CASE tblDepartment.strDepartmentName
	WHEN '''' THEN tblDepartment_1.strDepartmentName
	ELSE IsNull(tblDepartment.strDepartmentName,Cast(0.00 AS decimal(10,2)))
end AS strDepartmentName, 
tblEmployee.strStaffNo, tblEmployee.strSurname, tblEmployee.strForenames, tblAdditionDeduction.strDescription, 
IsNull(tblPayAdditionDeduction.dblNumberOfHours,Cast(0.00 AS decimal(10,2)))AS dblNumberOfHours, 
IsNull(tblPayAdditionDeduction.dblRate,Cast(0.00 AS decimal(10,2))) AS dblRate, 
IsNull(tblPayAdditionDeduction.dblAmount,Cast(0.00 AS decimal(10,2))) AS dblAmount, 
tblPay.lngPayWM, tblPay.dblGrossPay, tblPay.dblNIER, 
IsNull(PEN.dblMPER,Cast(0.00 AS decimal(10,2))) AS dblMPER, 
tblLUTaxYear.strTaxYear, tblAdditionDeduction.lngPKAdditionDeduction, tblEmployee.lngPKEmployee, tblEmployee.blnQPayMode, 
tblLUPayrollStatus.strPayrollStatus, tblCompany.lngPKCompany, 
CASE tblDepartment.strDepartmentName
	WHEN '''' THEN tblDepartment_1.lngPKDepartment
	ELSE IsNull(tblDepartment.lngPKDepartment,tblDepartment_1.lngPKDepartment)
end AS lngPKDepartment
FROM (tblLUTaxYear INNER JOIN (tblLUPayrollStatus INNER JOIN (tblLUPayFrequency INNER JOIN ((tblDepartment AS tblDepartment_1 INNER JOIN (tblCompany INNER JOIN tblEmployee ON tblCompany.lngPKCompany = tblEmployee.lngFKCompany) ON tblDepartment_1.lngPKDepartment = tblEmployee.lngFKDepartment) INNER JOIN (qryReportJobCostingPayPension() AS PEN RIGHT JOIN tblPay ON PEN.lngFKPay = tblPay.lngPKPay) ON tblEmployee.lngPKEmployee = tblPay.lngFKEmployee) ON tblLUPayFrequency.lngPKLUPayFrequency = tblPay.lngFKLUPayFrequency) ON tblLUPayrollStatus.lngPKLUPayrollStatus = tblEmployee.lngFKLUPayrollStatus) ON tblLUTaxYear.lngPKLUTaxYear = tblPay.lngFKLUTaxYear) INNER JOIN ((tblDepartment INNER JOIN tblAdditionDeduction ON tblDepartment.lngPKDepartment = tblAdditionDeduction.lngFKDepartment) INNER JOIN tblPayAdditionDeduction ON tblAdditionDeduction.lngPKAdditionDeduction = tblPayAdditionDeduction.lngFKAdditionDeduction) ON tblPay.lngPKPay = tblPayAdditionDeduction.lngFKPay;
'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Highest pay key per employee, excluding status 4. qryReportJSAThisPeriodPay, created
			' next, reads that pay's lngPayWM.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'






















 
CREATE FUNCTION  [dbo].[qryReportJSAThisPeriodMaxPayPeriod]
 
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN
SELECT TBLEMPLOYEE.LNGPKEMPLOYEE, MAX(TBLPAY.LNGPKPAY) AS MAXOFLNGPKPAY
FROM TBLEMPLOYEE INNER JOIN TBLPAY ON TBLEMPLOYEE.LNGPKEMPLOYEE=TBLPAY.LNGFKEMPLOYEE
WHERE (((TBLPAY.LNGPAYSTATUS)<>4))
GROUP BY TBLEMPLOYEE.LNGPKEMPLOYEE


'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Joins the maximum from the function above back to tblPay on employee, then keeps
			' only the row whose key equals it. This gives each employee's lngPayWM from that one
			' pay.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'

























CREATE FUNCTION [dbo].[qryReportJSAThisPeriodPay]
-- Parameters listed below

(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN

SELECT tblPay.lngFKEmployee, tblPay.lngPayWM
FROM qryReportJSAThisPeriodMaxPayPeriod() AS MAXPERIOD INNER JOIN 
tblPay ON MAXPERIOD.lngPKEmployee = tblPay.lngFKEmployee
WHERE (((tblPay.lngPKPay)=MAXPERIOD.[MaxOflngPKPay]));


'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Exposes every pay's key and tax code with no filter. qryReportLatestPayDetails uses
			' it as a lookup keyed on lngPKPay.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'




















CREATE function [dbo].[qryReportLastTaxCode]
-- Parameters listed below
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN
Select tblPay.lngPKPay, tblPay.strTaxCode
from TblPay'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Takes each employee's pay chosen by qryReportP45LatestPKPay (highest key, no status
			' 4, no final payment) and reads its tax code through qryReportLastTaxCode. Both
			' inputs give at most one row per key, so the GROUP BY returns one row per employee
			' and only removes duplicates.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'




















CREATE FUNCTION [dbo].[qryReportLatestPayDetails]
-- Parameters listed below
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN
SELECT     PK.LNGPKEMPLOYEE, PK.MAXOFLNGPKPAY, LastTaxCode.strTaxCode
FROM         dbo.qryReportP45LatestPKPay() AS PK INNER JOIN
          tblPay ON PK.MAXOFLNGPKPAY = tblPay.lngPKPay INNER JOIN
          dbo.qryReportLastTaxCode() AS LastTaxCode ON tblPay.lngPKPay = 
			LastTaxCode.lngPKPay
GROUP BY PK.LNGPKEMPLOYEE, PK.MAXOFLNGPKPAY, LastTaxCode.strTaxCode;'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Highest pay key per employee, ignoring status 4; final payments are included here.
			' qryReportEmployeeRecordCardCurrentPayHist, in the next region, depends on it.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'




















create FUNCTION [dbo].[qryReportLatestPKPay]
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN
SELECT TBLEMPLOYEE.LNGPKEMPLOYEE, MAX(TBLPAY.LNGPKPAY) AS MAXOFLNGPKPAY
FROM TBLEMPLOYEE INNER JOIN TBLPAY ON TBLEMPLOYEE.LNGPKEMPLOYEE = TBLPAY.LNGFKEMPLOYEE
WHERE (((TBLPAY.LNGPAYSTATUS)<>4))
GROUP BY TBLEMPLOYEE.LNGPKEMPLOYEE'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Lists every tblPayAEO line with its lookup description and its admin charge as
			' expAdminCharge. It adds the pay's division, department, location, period, status and
			' frequency plus company flags, so the function's output can be filtered by any of
			' those. All joins are inner, so a line appears only when its pay, employee, company
			' and lookup rows all exist.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'




















create FUNCTION [dbo].[qryReportMacProAEOFunc]
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN
SELECT tblPayAEO.lngPKPayAEO, tblPayAEO.lngFKPay, tblLUAEO.strDescription, tblPayAEO.dblAmount, 
tblPayAEO.dblAdminCharge AS expAdminCharge, tblPay.lngFKDivision, tblPay.lngFKDepartment, 
tblPay.lngFKLocation, tblCompany.lngPKCompany, tblPay.lngPayWM, tblPay.lngPayStatus, tblPay.lngFKLUPayFrequency, 
tblCompany.blnEmployeePayAdvice, tblEmployee.lngPKEmployee
FROM ((tblCompany INNER JOIN tblEmployee ON tblCompany.lngPKCompany = tblEmployee.lngFKCompany) 
INNER JOIN tblPay ON tblEmployee.lngPKEmployee = tblPay.lngFKEmployee) INNER JOIN (tblLUAEO 
INNER JOIN tblPayAEO ON tblLUAEO.lngPKLUAEO = tblPayAEO.lngFKLUAEO) ON tblPay.lngPKPay = tblPayAEO.lngFKPay;'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Lists taxed deduction lines (blnAddition 0, blnTax 1) with their description and
			' payslip priority, plus the same pay and company columns as the function above.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'




















create FUNCTION [dbo].[qryReportMacProDedFunc]
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN
SELECT tblPayAdditionDeduction.lngFKPay, tblAdditionDeduction.strDescription, tblAdditionDeduction.blnAddition, tblPayAdditionDeduction.dblAmount, tblAdditionDeduction.lngPayslipPriority, tblPay.lngFKDivision, tblPay.lngFKDepartment, tblPay.lngFKLocation, tblCompany.lngPKCompany, tblEmployee.lngPKEmployee, tblPay.lngPayWM, tblPay.lngPayStatus, tblPay.lngFKLUPayFrequency, tblCompany.blnEmployeePayAdvice, tblAdditionDeduction.blnTax
FROM ((tblCompany INNER JOIN tblEmployee ON tblCompany.lngPKCompany = tblEmployee.lngFKCompany) INNER JOIN tblPay ON tblEmployee.lngPKEmployee = tblPay.lngFKEmployee) INNER JOIN (tblAdditionDeduction INNER JOIN tblPayAdditionDeduction ON tblAdditionDeduction.lngPKAdditionDeduction = tblPayAdditionDeduction.lngFKAdditionDeduction) ON tblPay.lngPKPay = tblPayAdditionDeduction.lngFKPay
WHERE (((tblAdditionDeduction.blnAddition)=0) AND ((tblAdditionDeduction.blnTax)=1));'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Lists untaxed addition lines (blnAddition 1, blnTax 0) with hours, rate, gross-up,
			' optional-rate and multiplier details. The company is reached through the item's
			' lngFKCompany rather than through the employee, so a line appears only when its item
			' belongs to an existing company row.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'




















create FUNCTION [dbo].[qryReportMacProNonTaxAddfunc]
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN
SELECT tblPayAdditionDeduction.lngFKPay, tblAdditionDeduction.strDescription, tblAdditionDeduction.blnAddition, tblPayAdditionDeduction.dblNumberOfHours, tblPayAdditionDeduction.dblAmount, tblAdditionDeduction.lngPayslipPriority, tblAdditionDeduction.blnGrossUp, tblPayAdditionDeduction.dblGrossedUpAmount, tblAdditionDeduction.dblOptionalRate, tblAdditionDeduction.dblMultiplier, tblPayAdditionDeduction.dblRate, tblPay.lngFKDivision, tblPay.lngFKDepartment, tblPay.lngFKLocation, tblCompany.lngPKCompany, tblPay.lngPayWM, tblEmployee.lngPKEmployee, tblPay.lngFKLUPayFrequency, tblCompany.blnEmployeePayAdvice, tblAdditionDeduction.blnTax, tblAdditionDeduction.blnNIC
FROM (tblEmployee INNER JOIN tblPay ON tblEmployee.lngPKEmployee = tblPay.lngFKEmployee) INNER JOIN (tblCompany INNER JOIN (tblAdditionDeduction INNER JOIN tblPayAdditionDeduction ON tblAdditionDeduction.lngPKAdditionDeduction = tblPayAdditionDeduction.lngFKAdditionDeduction) ON tblCompany.lngPKCompany = tblAdditionDeduction.lngFKCompany) ON tblPay.lngPKPay = tblPayAdditionDeduction.lngFKPay
WHERE (((tblAdditionDeduction.blnAddition)=1) AND ((tblAdditionDeduction.blnTax)=0));'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Same columns and joins as the untaxed-additions function above, for taxed additions
			' (blnAddition 1, blnTax 1).
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'





















create FUNCTION [dbo].[qryReportMacProPaymentsfunc]
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN
SELECT tblPayAdditionDeduction.lngFKPay, tblAdditionDeduction.strDescription, tblAdditionDeduction.blnAddition, tblPayAdditionDeduction.dblNumberOfHours, tblPayAdditionDeduction.dblAmount, tblAdditionDeduction.lngPayslipPriority, tblAdditionDeduction.blnGrossUp, tblPayAdditionDeduction.dblGrossedUpAmount, tblAdditionDeduction.dblOptionalRate, tblAdditionDeduction.dblMultiplier, tblPayAdditionDeduction.dblRate, tblPay.lngFKDivision, tblPay.lngFKDepartment, tblPay.lngFKLocation, tblCompany.lngPKCompany, tblPay.lngPayWM, tblEmployee.lngPKEmployee, tblPay.lngFKLUPayFrequency, tblCompany.blnEmployeePayAdvice, tblAdditionDeduction.blnTax, tblAdditionDeduction.blnNIC
FROM (tblEmployee INNER JOIN tblPay ON tblEmployee.lngPKEmployee = tblPay.lngFKEmployee) INNER JOIN (tblCompany INNER JOIN (tblAdditionDeduction INNER JOIN tblPayAdditionDeduction ON tblAdditionDeduction.lngPKAdditionDeduction = tblPayAdditionDeduction.lngFKAdditionDeduction) ON tblCompany.lngPKCompany = tblAdditionDeduction.lngFKCompany) ON tblPay.lngPKPay = tblPayAdditionDeduction.lngFKPay
WHERE (((tblAdditionDeduction.blnAddition)=1) AND ((tblAdditionDeduction.blnTax)=1));'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Sums tblPayAEO amounts per pay, read straight from tblPayAEO without checking that
			' the pay row exists.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'




















create FUNCTION [dbo].[qryReportMacProSumAEO]
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN
SELECT tblPayAEO.lngFKPay, Sum(tblPayAEO.dblAmount) AS SumOfdblAmount
FROM tblPayAEO
GROUP BY tblPayAEO.lngFKPay;
'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Gives the same per-pay NI totals as qryReportPayNISum.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'




















CREATE FUNCTION [dbo].[qryReportNISum]
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN
SELECT tblPayNI.lngFKPay, Sum(tblPayNI.dblNIEE) AS SumOfdblNIEE, Sum(tblPayNI.dblNIER) AS SumOfdblNIER, Sum(tblPayNI.dblNITotal) AS SumOfdblNITotal, Sum(tblPayNI.dblNIEeRebate) AS SumOfdblNIEeRebate, Sum(tblPayNI.dblNIErRebate) AS SumOfdblNIErRebate, Sum(tblPayNI.dblNIEeRefund) AS SumOfdblNIEeRefund, Sum(tblPayNI.dblNIErRefund) AS SumOfdblNIErRefund
FROM tblPayNI
GROUP BY tblPayNI.lngFKPay'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Totals NI earnings bands, contributions, rebates and refunds per employee and NI
			' code, for employees with blnQPayMode 1 and excluding pays of status 4. The pension
			' fields from qryReportP14P60Pension are grouping columns. Pays with different pension
			' values therefore split an employee's totals into separate rows, and lngPayStatus,
			' also grouped, does the same.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'

CREATE FUNCTION [dbo].[qryReportP14P60NINoMatch]
(
)
RETURNS TABLE 
AS
                      "
			strSQL += " RETURN

SELECT     tblLUNICode.strNICode, SUM(tblPayNI.dblUP2LELEarn) AS SumOfdblUP2LELEarn, SUM(tblPayNI.dblUAP2UEL) AS SumOfdblUAP2UELEarn, 
                      SUM(tblPayNI.dblNIEE) AS SumOfdblNIEE, SUM(tblPayNI.dblNIER) AS SumOfdblNIER, tblCompany.lngPKCompany, tblPay.lngFKEmployee, 
                      SUM(tblPayNI.dblNIEeRebate) AS SumOfdblNIEeRebate, SUM(tblPayNI.dblNIErRebate) AS SumOfdblNIErRebate, tblEmployee.blnQPayMode, 
                      tblLUNICode.lngPKLUNICode, tblPayNI.lngFKLUNICode, SUM(tblPayNI.dblNIEeRefund) AS SumOfdblNIEERefund, SUM(tblPayNI.dblNIErRefund) 
                      AS SumOfdblNIErRefund, PEN.STRSCONCOMP, PEN.STRSCONCOMPSUFFIX, PEN.LNGECONSCONSELECTION, SUM(tblPayNI.dblLELToSecTEarn) 
                      AS SumOfdblLELToSecTEarn, SUM(tblPayNI.dblSecTToPriTEarn) AS SumOfdblSecTToPriTEarn, SUM(tblPayNI.dblPriTToUAPEarn) 
                      AS SumOfdblPriTToUAPEarn,  tblEmployee.lngFKDivision, tblEmployee.lngFKDepartment, tblEmployee.lngFKLocation, SUM(tblPayNI.dblSecTToUAPEarn) AS SumOfdblSecTToUAPEarn, SUM(tblPayNI.dblPriTToSecTEarn) AS SumOfdblPriTToSecTEarn, 
                      SUM(tblPayNI.dblLELToPriTEarn) AS SumOfdblLELToPriTEarn, SUM(tblPayNI.dblSecT2UEL ) AS SumOfdblSecT2UEL ,SUM(tblPayNI.dblNIEarnings ) AS SumOfdblEarnings
FROM         tblCompany RIGHT OUTER JOIN
                      tblEmployee ON tblCompany.lngPKCompany = tblEmployee.lngFKCompany LEFT OUTER JOIN
                      tblEmployeeBFNI ON tblEmployee.lngPKEmployee = tblEmployeeBFNI.lngFKEmployee LEFT OUTER JOIN
                      tblEmployeePensionFund ON tblEmployee.lngPKEmployee = tblEmployeePensionFund.lngFKEmployee RIGHT OUTER JOIN
                      dbo.qryReportP14P60Pension() AS PEN RIGHT OUTER JOIN
                      tblPay ON PEN.LNGFKPAY = tblPay.lngPKPay ON tblEmployee.lngPKEmployee = tblPay.lngFKEmployee INNER JOIN
                      tblPayNI LEFT OUTER JOIN
                      tblLUNICode ON tblPayNI.lngFKLUNICode = tblLUNICode.lngPKLUNICode ON tblPay.lngPKPay = tblPayNI.lngFKPay
GROUP BY tblLUNICode.strNICode, tblCompany.lngPKCompany, tblPay.lngFKEmployee, tblEmployee.blnQPayMode, tblLUNICode.lngPKLUNICode, 
                      tblPayNI.lngFKLUNICode, PEN.STRSCONCOMP, PEN.STRSCONCOMPSUFFIX, PEN.LNGECONSCONSELECTION, tblPay.lngPayStatus, 
                      LEFT(tblLUNICode.strNICode, 1),  tblEmployee.lngFKDivision, tblEmployee.lngFKDepartment, tblEmployee.lngFKLocation
HAVING      (tblEmployee.blnQPayMode = 1) AND (tblPay.lngPayStatus <> 4)'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Gives the same NI totals as the function above, but takes the pension fields with
			' MIN instead of grouping them, so they no longer split an employee's rows. The HAVING
			' keeps blnQPayMode 1 and drops NI code key 0. Together, its two status tests leave
			' only pays of status 3.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'
CREATE FUNCTION [dbo].[qryReportP14P60NIUnion1] 
(
)
RETURNS Table
AS"
			strSQL += " RETURN
SELECT     tblLUNICode.strNICode, SUM(tblPayNI.dblUP2LELEarn) AS SumOfdblUP2LELEarn,   SUM(tblPayNI.dblUAP2UEL) AS SumOfdblUAP2UELEarn,                           SUM(tblPayNI.dblNIEE) AS SumOfdblNIEE, SUM(tblPayNI.dblNIER) AS SumOfdblNIER,   tblCompany.lngPKCompany, tblPay.lngFKEmployee,                           SUM(tblPayNI.dblNIEeRebate) AS SumOfdblNIEeRebate, SUM(tblPayNI.dblNIErRebate)   AS SumOfdblNIErRebate, tblEmployee.blnQPayMode,                           tblLUNICode.lngPKLUNICode, tblPayNI.lngFKLUNICode, SUM(tblPayNI.dblNIEeRefund) AS SumOfdblNIEeRefund,   SUM(tblPayNI.dblNIErRefund)                         AS SumOfdblNIErRefund, MIN(PEN.STRSCONCOMP) AS strSCONCOMP,   MIN(PEN.STRSCONCOMPSUFFIX) AS strSCONCOMPSuffix,                           MIN(PEN.LNGECONSCONSELECTION) AS lngECONSCONSelection, SUM(tblPayNI.dblLELToSecTEarn) AS SumOfdblLELToSecTEarn,                           SUM(tblPayNI.dblSecTToPriTEarn) AS SumOfdblSecTToPriTEarn,   SUM(tblPayNI.dblPriTToUAPEarn) AS SumOfdblPriTToUAPEarn,                           tblEmployee.lngFKDivision, tblEmployee.lngFKDepartment, tblEmployee.lngFKLocation,   SUM(tblPayNI.dblSecTToUAPEarn) AS SumOfdblSecTToUAPEarn, SUM(tblPayNI.dblPriTToSecTEarn) AS SumOfdblPriTToSecTEarn,                           SUM(tblPayNI.dblLELToPriTEarn) AS SumOfdblLELToPriTEarn,
 SUM(tblPayNI.dblSecT2UEL ) AS SumOfdblSecT2UEL  ,SUM(tblPayNI.dblNIEarnings ) AS SumOfdblEarnings   
FROM         tblCompany RIGHT OUTER JOIN                        tblEmployee ON tblCompany.lngPKCompany = tblEmployee.lngFKCompany RIGHT OUTER JOIN                        dbo.qryReportP14P60Pension() AS PEN RIGHT OUTER JOIN                        tblPay ON PEN.LNGFKPAY = tblPay.lngPKPay ON tblEmployee.lngPKEmployee = tblPay.lngFKEmployee INNER JOIN                        tblPayNI LEFT OUTER JOIN                        tblLUNICode ON tblPayNI.lngFKLUNICode = tblLUNICode.lngPKLUNICode ON tblPay.lngPKPay = tblPayNI.lngFKPay  GROUP BY tblLUNICode.strNICode, tblCompany.lngPKCompany, tblPay.lngFKEmployee, tblEmployee.blnQPayMode, tblLUNICode.lngPKLUNICode,                         tblPayNI.lngFKLUNICode, LEFT(tblLUNICode.strNICode, 1), tblPay.lngPayStatus, tblEmployee.lngFKDivision, tblEmployee.lngFKDepartment,                         tblEmployee.lngFKLocation HAVING tblEmployee.blnQPayMode = 1 AND tblPayNI.lngFKLUNICode <> 0 AND tblPay.lngPayStatus <> 4 AND tblPay.lngPayStatus = 3'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Lists pays with nonzero SSP, excluding status 4. For frequencies whose text ends in
			' WEEKLY, it maps the tax week to a month number. Example: lngTaxWM 20 is above 17 and
			' at most 21, so it gives month 5; weeks 48 to 56 give 12; any other weekly value,
			' such as 60, falls to the inner ELSE and gives 1. For other frequencies, lngTaxWM
			' passes through unchanged.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'






















CREATE function [dbo].[qryReportP14P60SSPFunc]
 
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN

SELECT     tblCompany.lngPKCompany, tblEmployee.lngPKEmployee, tblPay.dblSSP, tblLUPayFrequency.strPayFrequency, tblPay.lngPayStatus, 
                      tblPay.lngTaxWM, CASE RIGHT(tblLUPayFrequency.strPayFrequency, 6) 
                      WHEN ''WEEKLY'' THEN CASE WHEN tblPay.lngTaxWM <= 4 THEN ''1'' WHEN tblPay.lngTaxWM > 4 AND 
                      tblPay.lngTaxWM <= 9 THEN ''2'' WHEN tblPay.lngTaxWM > 9 AND tblPay.lngTaxWM <= 13 THEN ''3'' WHEN tblPay.lngTaxWM > 13 AND 
                      tblPay.lngTaxWM <= 17 THEN ''4'' WHEN tblPay.lngTaxWM > 17 AND tblPay.lngTaxWM <= 21 THEN ''5'' WHEN tblPay.lngTaxWM > 21 AND 
                      tblPay.lngTaxWM <= 26 THEN ''6'' WHEN tblPay.lngTaxWM > 26 AND tblPay.lngTaxWM <= 30 THEN ''7'' WHEN tblPay.lngTaxWM > 30 AND 
                      tblPay.lngTaxWM <= 35 THEN ''8'' WHEN tblPay.lngTaxWM > 35 AND tblPay.lngTaxWM <= 39 THEN ''9'' WHEN tblPay.lngTaxWM > 39 AND 
                      tblPay.lngTaxWM <= 43 THEN ''10'' WHEN tblPay.lngTaxWM > 43 AND tblPay.lngTaxWM <= 47 THEN ''11'' WHEN tblPay.lngTaxWM > 47 AND 
                      tblPay.lngTaxWM <= 56 THEN ''12'' ELSE ''1'' END ELSE tblPay.lngTaxWM END AS strMonthNo
FROM         tblLUPayFrequency INNER JOIN
                      tblCompany INNER JOIN
                      tblEmployee ON tblCompany.lngPKCompany = tblEmployee.lngFKCompany INNER JOIN
                      tblPay ON tblEmployee.lngPKEmployee = tblPay.lngFKEmployee ON 
                      tblLUPayFrequency.lngPKLUPayFrequency = tblPay.lngFKLUPayFrequency 
WHERE     (tblPay.dblSSP <> 0) AND (tblPay.lngPayStatus <> 4) 
'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Sums every listed tblEOYTotal column across all months per company. Companies with
			' no tblEOYTotal rows are absent because of the INNER JOIN.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'









CREATE FUNCTION [dbo].[qryReportP35SummaryEOYTotalsSub]
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN
SELECT     tblCompany.lngPKCompany, SUM(tblEOYTotal.dblTaxFunding) AS SUMOFDBLTAXFUNDING, SUM(tblEOYTotal.dblSubContractorPayments) 
                      AS SUMOFDBLSUBCONTRACTORPAYMENTS, SUM(tblEOYTotal.dblSAPSMPSPPSSPFunding) AS SUMOFDBLSAPSMPSPPSSPFUNDING, 
                      SUM(tblEOYTotal.dblTaxCreditFunding) AS SUMOFDBLTAXCREDITFUNDING, SUM(tblEOYTotal.dblIRPayments) AS SUMOFDBLIRPAYMENTS, 
                      SUM(tblEOYTotal.dblCISDeductions) AS SUMOFDBLCISDEDUCTIONS, SUM(tblEOYTotal.dblIncentive) AS SUMOFDBLINCENTIVE, 
                      SUM(tblEOYTotal.dblSSPRecovery) AS SUMOFDBLSSPRECOVERY, SUM(tblEOYTotal.dblSMPRecovery) AS SUMOFDBLSMPRECOVERY, 
                      SUM(tblEOYTotal.dblSMPNIComp) AS SUMOFDBLSMPNICOMP, SUM(tblEOYTotal.dblSAPRecovery) AS SUMOFDBLSAPRECOVERY, 
                      SUM(tblEOYTotal.dblSAPNIComp) AS SUMOFDBLSAPNICOMP, SUM(tblEOYTotal.dblOSPPCompensation) AS SUMOFOSPPCompensation, 
                      SUM(tblEOYTotal.dblOSPPRecovery) AS SUMOFOSPPRecovery, SUM(tblEOYTotal.dblASPPCompensation) AS SUMOFASPPCompensation, 
                      SUM(tblEOYTotal.dblASPPRecovery) AS SUMOFASPPRecovery,SUM(tblEOYTotal.dblEmploymentAllowance) AS SUMOFEmploymentAllowance, 
                      SUM(tblEOYTotal.dblShPPRecovery) AS SUMOFDBLSHPPRECOVERY, SUM(tblEOYTotal.dblShPPCompensation) AS SUMOFDBLSHPPNICOMP 
FROM         tblCompany INNER JOIN
                      tblEOYTotal ON tblCompany.lngPKCompany = tblEOYTotal.lngFKCompany
GROUP BY tblCompany.lngPKCompany'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Totals, per company, NI from qryReportPayNISum and tax, student loan and tax credits
			' from tblPay. It covers pays of status 3 belonging to employees with blnQPayMode 1.
			' STRCURTAXCODE is a grouping column, so a company whose employees hold three
			' different current codes returns three rows. MIN of the tax year text picks the
			' alphabetically first year among the grouped pays.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'




















CREATE FUNCTION [dbo].[qryReportP35SummaryPaySub]
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN
SELECT  Sum(PaySub.sumofdblNITotal) AS dblNITotal, Sum(PaySub.sumofdblNIEERebate) AS dblNIEeRebate, Sum(PaySub.sumofdblNIErRebate) AS dblNIErRebate, Sum(PaySub.sumofdblNIEERefund) AS dblNIEeRefund, Sum(PaySub.sumofdblNIERRefund) AS dblNIErRefund, SUM(TBLPAY.DBLTAX) AS SUMOFDBLTAX, 
TBLCOMPANY.LNGPKCOMPANY, SUM(TBLPAY.DBLSLOANDEDN) AS SUMOFDBLSLOANDEDN, 
SUM(TBLPAY.DBLTAXCREDITS) AS SUMOFDBLTAXCREDITS, TBLCOMPANY.STRCOMPANYNAME, MIN(TBLLUTAXYEAR.STRTAXYEAR) 
AS MINOFSTRTAXYEAR, TBLEMPLOYEE.STRCURTAXCODE
FROM tblLUTaxYear INNER JOIN ((tblCompany INNER JOIN tblEmployee ON tblCompany.lngPKCompany = 
tblEmployee.lngFKCompany) INNER JOIN (qryReportPayNISum() as PaySub INNER JOIN 
tblPay ON PaySub.lngFKPay = tblPay.lngPKPay) ON tblEmployee.lngPKEmployee = 
tblPay.lngFKEmployee) ON tblLUTaxYear.lngPKLUTaxYear = tblPay.lngFKLUTaxYear
WHERE (((TBLPAY.LNGPAYSTATUS)=3) AND ((TBLEMPLOYEE.BLNQPAYMODE)=1))
GROUP BY TBLCOMPANY.LNGPKCOMPANY, TBLCOMPANY.STRCOMPANYNAME, TBLEMPLOYEE.STRCURTAXCODE'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Every pay not flagged blnFinalPayment, with its tax code and cumulative-basis flag.
			' This matches the exclusion applied in qryReportP45LatestPKPay.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'





















CREATE function [dbo].[qryReportP45LastTaxCode]
-- Parameters listed below
(
)
RETURNS TABLE 
AS

                   "
			strSQL += " RETURN
Select tblPay.lngPKPay, tblPay.strTaxCode,tblPay.blnCumulativeTaxBasis
from TblPay where tblPay.blnFinalPayment =0 '"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Joins each employee's pay from qryReportP45LatestPKPay to tblPay and to
			' qryReportP45LastTaxCode on the same pay key. Each group holds exactly one pay row,
			' so MIN of dblP45GP and dblP45Tax returns that pay's own values.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'





















CREATE FUNCTION [dbo].[qryReportP45LatestPayDetails]
-- Parameters listed below
(
)
RETURNS TABLE 
AS

                   "
			strSQL += " RETURN
SELECT     PK.LNGPKEMPLOYEE, PK.MAXOFLNGPKPAY, MIN(tblPay.dblP45GP) AS FirstOfdblP45GP, MIN(tblPay.dblP45Tax) AS FirstOfdblP45Tax, 
                      qryReportP45LastTaxCode_1.strTaxCode,qryReportP45LastTaxCode_1.blnCumulativeTaxBasis
FROM         dbo.qryReportP45LatestPKPay() AS PK INNER JOIN
                      tblPay ON PK.MAXOFLNGPKPAY = tblPay.lngPKPay INNER JOIN
                      dbo.qryReportP45LastTaxCode() AS qryReportP45LastTaxCode_1 ON tblPay.lngPKPay = qryReportP45LastTaxCode_1.lngPKPay
GROUP BY PK.LNGPKEMPLOYEE, PK.MAXOFLNGPKPAY, qryReportP45LastTaxCode_1.strTaxCode,qryReportP45LastTaxCode_1.blnCumulativeTaxBasis;

'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Lists personal representative rows with their title text. Representatives whose
			' title key has no lookup row are left out by the INNER JOIN.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'





















CREATE FUNCTION [dbo].[qryReportP45PersonalRep]
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN
SELECT TBLPERSONALREP.LNGPKPERSONALREP, TBLPERSONALREP.LNGFKTITLEPERSONALREP, TBLPERSONALREP.LNGFKEMPLOYEE, TBLPERSONALREP.STRPERSONALREPSURNAME, TBLPERSONALREP.STRPERSONALREPFORENAMES, TBLPERSONALREP.STRPERSONALREPADDRESS1, TBLPERSONALREP.STRPERSONALREPADDRESS2, TBLPERSONALREP.STRPERSONALREPADDRESS3, TBLPERSONALREP.STRPERSONALREPADDRESS4, TBLPERSONALREP.STRPERSONALREPPOSTCODE, TBLLUTITLE.STRTITLE
FROM TBLLUTITLE INNER JOIN TBLPERSONALREP ON TBLLUTITLE.LNGPKLUTITLE = TBLPERSONALREP.LNGFKTITLEPERSONALREP
'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' P60 form of qryReportP14P60NINoMatch, using the LEL2ET and ET2UEL earnings columns.
			' Pension fields and pay status are grouping columns, so they can split one employee's
			' totals, and status 4 is excluded in the HAVING.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'




CREATE FUNCTION [dbo].[qryReportP60NINoMatch]
(
)
RETURNS TABLE 
AS
                    "
			strSQL += " RETURN

SELECT tblLUNICode.strNICode, Sum(tblPayNI.dblUP2LELEarn) AS SumOfdblUP2LELEarn, 
Sum(tblPayNI.dblLEL2ETEarn) AS SumOfdblLEL2ETEarn, Sum(tblPayNI.dblET2UELEarn) AS 
SumOfdblET2UELEarn, Sum(tblPayNI.dblNIEE) AS SumOfdblNIEE, Sum(tblPayNI.dblNIER) AS 
SumOfdblNIER, tblCompany.lngPKCompany, tblPay.lngFKEmployee, Sum(tblPayNI.dblNIEeRebate)
 AS SumOfdblNIEeRebate, Sum(tblPayNI.dblNIErRebate) AS SumOfdblNIErRebate, 
tblEmployee.blnQPayMode, tblLUNICode.lngPKLUNICode, tblPayNI.lngFKLUNICode, 
Sum(tblPayNI.dblNIEERefund) AS SumOfdblNIEERefund, Sum(tblPayNI.dblNIErRefund) 
AS SumOfdblNIErRefund, PEN.strSCONCOMP, 
PEN.strSCONCOMPSuffix, PEN.lngECONSCONSelection,  tblEmployee.lngFKDivision, tblEmployee.lngFKDepartment, tblEmployee.lngFKLocation
FROM ((((tblCompany RIGHT JOIN tblEmployee ON tblCompany.lngPKCompany = 
tblEmployee.lngFKCompany) LEFT JOIN tblEmployeeBFNI ON tblEmployee.lngPKEmployee = 
tblEmployeeBFNI.lngFKEmployee) LEFT JOIN tblEmployeePensionFund ON 
tblEmployee.lngPKEmployee = tblEmployeePensionFund.lngFKEmployee) RIGHT JOIN 
(qryReportP14P60Pension() as PEN RIGHT JOIN tblPay ON PEN.lngFKPay = 
tblPay.lngPKPay) ON tblEmployee.lngPKEmployee = tblPay.lngFKEmployee) INNER JOIN 
(tblPayNI LEFT JOIN tblLUNICode ON tblPayNI.lngFKLUNICode = tblLUNICode.lngPKLUNICode) 
ON tblPay.lngPKPay = tblPayNI.lngFKPay
GROUP BY tblLUNICode.strNICode, tblCompany.lngPKCompany, tblPay.lngFKEmployee, 
tblEmployee.blnQPayMode, tblLUNICode.lngPKLUNICode, tblPayNI.lngFKLUNICode, 
PEN.strSCONCOMP, PEN.strSCONCOMPSuffix, 
PEN.lngECONSCONSelection, tblPay.lngPayStatus, 
Left([strNICode],1),  tblEmployee.lngFKDivision, tblEmployee.lngFKDepartment, tblEmployee.lngFKLocation
HAVING (((tblEmployee.blnQPayMode)=1) AND ((tblPay.lngPayStatus)<>4));'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Takes the pension fields by MIN so they do not split rows. It filters status 4 in
			' the WHERE before grouping and drops NI code key 0 in the HAVING. Unlike the P14P60
			' union function, it keeps every status other than 4.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'




CREATE FUNCTION [dbo].[qryReportP60NIUNION1] 
(
)
RETURNS Table
AS

                    "
			strSQL += " RETURN
SELECT tblLUNICode.strNICode, Sum(tblPayNI.dblUP2LELEarn) AS SumOfdblUP2LELEarn,   Sum(tblPayNI.dblLEL2ETEarn) AS SumOfdblLEL2ETEarn, Sum(tblPayNI.dblET2UELEarn) AS SumOfdblET2UELEarn,  Sum(tblPayNI.dblNIEE) AS SumOfdblNIEE, Sum(tblPayNI.dblNIER) AS SumOfdblNIER, tblCompany.lngPKCompany,   tblPay.lngFKEmployee, Sum(tblPayNI.dblNIEeRebate) AS SumOfdblNIEeRebate,   Sum(tblPayNI.dblNIErRebate) AS SumOfdblNIErRebate, tblEmployee.blnQPayMode, tblLUNICode.lngPKLUNICode,   tblPayNI.lngFKLUNICode, Sum(tblPayNI.dblNIEeRefund) AS SumOfdblNIEeRefund, Sum(tblPayNI.dblNIErRefund)   AS SumOfdblNIErRefund, min(PEN.strSCONCOMP) AS strSCONCOMP,   min(PEN.strSCONCOMPSuffix) AS strSCONCOMPSuffix, min(PEN.lngECONSCONSelection)   AS lngECONSCONSelection  ,  tblEmployee.lngFKDivision, tblEmployee.lngFKDepartment, tblEmployee.lngFKLocation
FROM ((tblCompany RIGHT JOIN tblEmployee ON tblCompany.lngPKCompany = tblEmployee.lngFKCompany)   RIGHT JOIN (qryReportP14P60Pension() as PEN RIGHT JOIN tblPay ON PEN.lngFKPay = tblPay.lngPKPay) ON   tblEmployee.lngPKEmployee = tblPay.lngFKEmployee) INNER JOIN (tblPayNI LEFT 
JOIN tblLUNICode ON   tblPayNI.lngFKLUNICode = tblLUNICode.lngPKLUNICode) ON tblPay.lngPKPay = tblPayNI.lngFKPay  WHERE (((tblPay.lngPayStatus)<>4))  
GROUP BY tblLUNICode.strNICode, tblCompany.lngPKCompany, tblPay.lngFKEmployee, tblEmployee.blnQPayMode,   tblLUNICode.lngPKLUNICode, tblPayNI.lngFKLUNICode, Left([strNICode],1),  tblEmployee.lngFKDivision, tblEmployee.lngFKDepartment, tblEmployee.lngFKLocation
HAVING tblEmployee.blnQPayMode = 1 AND tblPayNI.lngFKLUNICode <> 0'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Gives the same per-pay MIN of pension fund fields as qryReportP14P60Pension.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'





















CREATE FUNCTION [dbo].[qryReportP60Pension]

(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN

SELECT MIN(TBLPENSIONFUND.STRSCONCOMP) AS STRSCONCOMP, MIN(TBLPENSIONFUND.STRSCONCOMPSUFFIX) AS 
STRSCONCOMPSUFFIX, MIN(TBLPENSIONFUND.LNGECONSCONSELECTION) AS LNGECONSCONSELECTION, 
TBLPAYPENSIONFUND.LNGFKPAY
FROM TBLPENSIONFUND INNER JOIN TBLPAYPENSIONFUND ON TBLPENSIONFUND.LNGPKPENSIONFUND = 
TBLPAYPENSIONFUND.LNGFKPENSIONFUND
GROUP BY TBLPAYPENSIONFUND.LNGFKPAY


'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Per pay, totals taxed additions (BLNADDITION 1, BLNTAX 1). It uses the grossed-up
			' amount for items flagged BLNGROSSUP and the plain amount for the others. BLNGROSSUP
			' is a grouping column, so the CASE picks one sum per group, and a pay with both kinds
			' of item gets two rows; qryReportPaymentSummaryA merges them.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'





















CREATE FUNCTION [dbo].[qryReportPaymentSummary1ASUB]
(
)
RETURNS TABLE 
AS


                   "
			strSQL += " RETURN
SELECT TBLPAYADDITIONDEDUCTION.LNGFKPAY, TBLADDITIONDEDUCTION.BLNADDITION, TBLADDITIONDEDUCTION.BLNTAX,
CASE TBLADDITIONDEDUCTION.BLNGROSSUP 
	WHEN 1 THEN SUM(TBLPAYADDITIONDEDUCTION.DBLGROSSEDUPAMOUNT)
	ELSE SUM(TBLPAYADDITIONDEDUCTION.DBLAMOUNT)
END as DBLADDITIONTAX
FROM TBLADDITIONDEDUCTION INNER JOIN TBLPAYADDITIONDEDUCTION ON TBLADDITIONDEDUCTION.LNGPKADDITIONDEDUCTION = 
TBLPAYADDITIONDEDUCTION.LNGFKADDITIONDEDUCTION
GROUP BY TBLPAYADDITIONDEDUCTION.LNGFKPAY, TBLADDITIONDEDUCTION.BLNADDITION, TBLADDITIONDEDUCTION.BLNTAX,TBLADDITIONDEDUCTION.BLNGROSSUP
HAVING (((TBLADDITIONDEDUCTION.BLNADDITION)=1) AND ((TBLADDITIONDEDUCTION.BLNTAX)=1)) '"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Applies the same BLNGROSSUP split to untaxed additions (BLNADDITION 1, BLNTAX 0).
			' qryReportPaymentSummaryB merges the two possible rows per pay.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'






















CREATE FUNCTION [dbo].[qryReportPaymentSummary1BSUB]
(
)
RETURNS TABLE 
AS


                   "
			strSQL += " RETURN
SELECT TBLPAYADDITIONDEDUCTION.LNGFKPAY, TBLADDITIONDEDUCTION.BLNADDITION, TBLADDITIONDEDUCTION.BLNTAX, DBLNOTAXADDITION = CASE TBLADDITIONDEDUCTION.BLNGROSSUP 
	WHEN 1 THEN SUM(TBLPAYADDITIONDEDUCTION.DBLGROSSEDUPAMOUNT)
	ELSE SUM(TBLPAYADDITIONDEDUCTION.DBLAMOUNT)
END
FROM TBLADDITIONDEDUCTION INNER JOIN TBLPAYADDITIONDEDUCTION ON TBLADDITIONDEDUCTION.LNGPKADDITIONDEDUCTION = TBLPAYADDITIONDEDUCTION.LNGFKADDITIONDEDUCTION
GROUP BY TBLPAYADDITIONDEDUCTION.LNGFKPAY, TBLADDITIONDEDUCTION.BLNADDITION, TBLADDITIONDEDUCTION.BLNTAX,TBLADDITIONDEDUCTION.BLNGROSSUP
HAVING (((TBLADDITIONDEDUCTION.BLNADDITION)=1) AND ((TBLADDITIONDEDUCTION.BLNTAX)=0))'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Sums untaxed deductions (both flags 0) per pay. There is no gross-up split, so the
			' result already has one row per pay.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'





















CREATE FUNCTION [dbo].[qryReportPaymentSummary1CSUB]
(
)
RETURNS TABLE 
AS


                   "
			strSQL += " RETURN
SELECT TBLPAYADDITIONDEDUCTION.LNGFKPAY, TBLADDITIONDEDUCTION.BLNADDITION, TBLADDITIONDEDUCTION.BLNTAX, SUM(TBLPAYADDITIONDEDUCTION.DBLAMOUNT) AS DBLDEDUCTIONTAX
FROM TBLADDITIONDEDUCTION INNER JOIN TBLPAYADDITIONDEDUCTION ON TBLADDITIONDEDUCTION.LNGPKADDITIONDEDUCTION = TBLPAYADDITIONDEDUCTION.LNGFKADDITIONDEDUCTION
GROUP BY TBLPAYADDITIONDEDUCTION.LNGFKPAY, TBLADDITIONDEDUCTION.BLNADDITION, TBLADDITIONDEDUCTION.BLNTAX
HAVING (((TBLADDITIONDEDUCTION.BLNADDITION)=0) AND ((TBLADDITIONDEDUCTION.BLNTAX)=0))'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Sums taxed deductions (BLNADDITION 0, BLNTAX 1) per pay.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'





















CREATE FUNCTION [dbo].[qryReportPaymentSummary1DSUB]
(
)
RETURNS TABLE 
AS


                   "
			strSQL += " RETURN
SELECT TBLPAYADDITIONDEDUCTION.LNGFKPAY, TBLADDITIONDEDUCTION.BLNADDITION, TBLADDITIONDEDUCTION.BLNTAX, SUM(TBLPAYADDITIONDEDUCTION.DBLAMOUNT) AS DBLNOTAXDEDUCTION
FROM TBLADDITIONDEDUCTION INNER JOIN TBLPAYADDITIONDEDUCTION ON TBLADDITIONDEDUCTION.LNGPKADDITIONDEDUCTION = TBLPAYADDITIONDEDUCTION.LNGFKADDITIONDEDUCTION
GROUP BY TBLPAYADDITIONDEDUCTION.LNGFKPAY, TBLADDITIONDEDUCTION.BLNADDITION, TBLADDITIONDEDUCTION.BLNTAX
HAVING (((TBLADDITIONDEDUCTION.BLNADDITION)=0) AND ((TBLADDITIONDEDUCTION.BLNTAX)=1))
'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Sums the rows of qryReportPaymentSummary1ASUB per pay. Example: a pay with a
			' gross-up item grossed up to 120.00 and a plain item of 50.00 has two 1ASUB rows,
			' 120.00 and 50.00, and gets one row here of 170.00. The HAVING repeats the filter
			' already applied in the source function.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'





















CREATE FUNCTION [dbo].[qryReportPaymentSummaryA]
(
)
RETURNS TABLE 
AS


                   "
			strSQL += " RETURN
SELECT     LNGFKPAY, BLNADDITION, BLNTAX, sum(DBLADDITIONTAX) as DBLADDITIONTAX
FROM         dbo.qryReportPaymentSummary1ASUB() AS qryReportPaymentSummaryASUB_1
group by LNGFKPAY, BLNADDITION, BLNTAX
having BLNADDITION=1 and BLNTAX=1 '"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Merges the grossed-up and plain rows of qryReportPaymentSummary1BSUB into one
			' untaxed-additions total per pay.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'





















CREATE FUNCTION [dbo].[qryReportPaymentSummaryB]
(
)
RETURNS TABLE 
AS


                   "
			strSQL += " RETURN
SELECT     LNGFKPAY, BLNADDITION, BLNTAX, sum(DBLNOTAXADDITION) as DBLNOTAXADDITION
FROM         dbo.qryReportPaymentSummary1BSUB() AS qryReportPaymentSummaryBSUB_1
group by LNGFKPAY, BLNADDITION, BLNTAX
having BLNADDITION=1 and BLNTAX=0 '"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Re-sums qryReportPaymentSummary1CSUB per pay. That source already has one row per
			' pay, so the totals pass through unchanged.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'





















CREATE FUNCTION [dbo].[qryReportPaymentSummaryC]
(
)
RETURNS TABLE 
AS


                   "
			strSQL += " RETURN
SELECT     LNGFKPAY, BLNADDITION, BLNTAX, sum(DBLDEDUCTIONTAX) as DBLDEDUCTIONTAX
FROM         dbo.qryReportPaymentSummary1CSUB() AS qryReportPaymentSummaryCSUB_1
group by LNGFKPAY, BLNADDITION, BLNTAX
having BLNADDITION=0 and BLNTAX=0 
'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Re-sums qryReportPaymentSummary1DSUB per pay in the same way, again one row in and
			' one row out per pay.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'





















CREATE FUNCTION [dbo].[qryReportPaymentSummaryD]
(
)
RETURNS TABLE 
AS


                   "
			strSQL += " RETURN
SELECT     LNGFKPAY, BLNADDITION, BLNTAX, sum(DBLNOTAXDEDUCTION) as DBLNOTAXDEDUCTION
FROM         dbo.qryReportPaymentSummary1DSUB() AS qryReportPaymentSummaryDSUB_1
group by LNGFKPAY, BLNADDITION, BLNTAX
having BLNADDITION=0 and BLNTAX=1 '"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Highest pay key per employee, excluding status 4. It reads straight from tblPay, so
			' employees without a tblEmployee row still appear.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'




















Create FUNCTION  [dbo].[qryReportPayRatesMaxPay]
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN
SELECT Max(tblPay.lngPKPay) AS MaxOflngPKPay, tblPay.lngFKEmployee
FROM tblPay
WHERE (((tblPay.lngPayStatus)<>4))
GROUP BY tblPay.lngFKEmployee;'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Per pay, totals all additions regardless of the tax flag, using grossed-up amounts
			' for BLNGROSSUP items. A pay with both kinds of item gets two rows, which
			' qryReportPayrollSummaryA merges.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'




















CREATE FUNCTION [dbo].[qryReportPayrollSummary1ASUB]
-- Parameters listed below

(
)
RETURNS TABLE 
AS

                   "
			strSQL += " RETURN
SELECT tblPayAdditionDeduction.lngFKPay, tblAdditionDeduction.blnAddition, 
CASE TBLADDITIONDEDUCTION.BLNGROSSUP 
	WHEN 1 THEN SUM(TBLPAYADDITIONDEDUCTION.DBLGROSSEDUPAMOUNT)
	ELSE SUM(TBLPAYADDITIONDEDUCTION.DBLAMOUNT)
END as dblAdditions
FROM tblAdditionDeduction INNER JOIN tblPayAdditionDeduction ON tblAdditionDeduction.lngPKAdditionDeduction = tblPayAdditionDeduction.lngFKAdditionDeduction
GROUP BY tblPayAdditionDeduction.lngFKPay, tblAdditionDeduction.blnAddition,TBLADDITIONDEDUCTION.BLNGROSSUP
HAVING tblAdditionDeduction.blnAddition=1'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Per pay, totals all deductions (blnAddition 0) regardless of the tax flag, one row
			' per pay.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'





















CREATE FUNCTION [dbo].[qryReportPayrollSummary1BSUB]
-- Parameters listed below

(
)
RETURNS TABLE 
AS


                   "
			strSQL += " RETURN
SELECT tblPayAdditionDeduction.lngFKPay, tblAdditionDeduction.blnAddition, 
Sum(tblPayAdditionDeduction.dblAmount) AS dblDeductions
FROM tblAdditionDeduction INNER JOIN tblPayAdditionDeduction ON tblAdditionDeduction.lngPKAdditionDeduction = tblPayAdditionDeduction.lngFKAdditionDeduction
GROUP BY tblPayAdditionDeduction.lngFKPay, tblAdditionDeduction.blnAddition
HAVING tblAdditionDeduction.blnAddition=0'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Gives one additions total per pay from the rows of qryReportPayrollSummary1ASUB;
			' 120.00 grossed-up plus 50.00 plain gives 170.00.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'





















CREATE FUNCTION [dbo].[qryReportPayrollSummaryA]
(
)
RETURNS TABLE 
AS



                   "
			strSQL += " RETURN
SELECT     LNGFKPAY, BLNADDITION, sum(dblAdditions) as dblAdditions
FROM         dbo.qryReportPayrollSummary1ASUB() AS qryReportPayrollSummary1ASUB_1
group by LNGFKPAY, BLNADDITION
having BLNADDITION=1 '"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Re-sums qryReportPayrollSummary1BSUB, which already has one row per pay.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'





















CREATE FUNCTION [dbo].[qryReportPayrollSummaryB]
(
)
RETURNS TABLE 
AS



                   "
			strSQL += " RETURN
SELECT     LNGFKPAY, BLNADDITION, sum(dblDeductions) as dblDeductions
FROM         dbo.qryReportPayrollSummary1BSUB() AS qryReportPayrollSummary1BSUB_1
group by LNGFKPAY, BLNADDITION
having BLNADDITION=0 '"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Sums employee pension dblMPEE across all of an employee's pays, per pay status,
			' leaving out status 4. An employee with pays in two other statuses gets two rows.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'





















create FUNCTION [dbo].[qryReportPayslipFanfoldPension]
(
)
RETURNS TABLE 
AS

                   "
			strSQL += " RETURN
SELECT     tblPay.lngFKEmployee, sum(tblPayPensionFund.dblMPEE) as SUMMPEE,tblPay.lngPaystatus
FROM         tblPay INNER JOIN
                      tblPayPensionFund ON tblPay.lngPKPay = tblPayPensionFund.lngFKPay
group by tblPay.lngFKEmployee,tblPay.lngPaystatus
HAVING tblPay.lngPaystatus <> 4'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Applies the same per-employee, per-status totalling to tblPaySick.dblSSPDue.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'





















create FUNCTION [dbo].[qryReportPayslipFanfoldSSP]
(
)
RETURNS TABLE 
AS

                   "
			strSQL += " RETURN
SELECT     tblPay.lngFKEmployee, sum(tblPaySick.dblSSPDue) as SUMSSP,tblPay.lngPaystatus
FROM         tblPay INNER JOIN
                      tblPaySick ON tblPay.lngPKPay = tblPaySick.lngFKPay
group by tblPay.lngFKEmployee,tblPay.lngPaystatus
HAVING tblPay.lngPaystatus <> 4'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Per pay, sums the brought-forward and this-period holiday credits taken, accrued and
			' adjusted, plus holiday taken. SUM skips NULLs instead of replacing them with 0.00 as
			' qryReportIRRemHol does, so an all-NULL column stays NULL.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'




















CREATE FUNCTION [dbo].[qryReportPayslipHoliday]
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN

SELECT TBLPAYHOLIDAY.LNGFKPAY, SUM(TBLPAYHOLIDAY.DBLBFHOLIDAYPAYCREDITSTAKEN) AS SUMOFDBLBFHOLIDAYPAYCREDITSTAKEN, SUM(TBLPAYHOLIDAY.DBLBFHOLIDAYPAYCREDITSACCRUED) AS SUMOFDBLBFHOLIDAYPAYCREDITSACCRUED, SUM(TBLPAYHOLIDAY.DBLHOLIDAYPAYCREDITSACCRUEDTHISPERIOD) AS SUMOFDBLHOLIDAYPAYCREDITSACCRUEDTHISPERIOD, SUM(TBLPAYHOLIDAY.DBLHOLIDAYTAKEN) AS SUMOFDBLHOLIDAYTAKEN, SUM(TBLPAYHOLIDAY.DBLHOLIDAYPAYCREDITSTAKEN) AS SUMOFDBLHOLIDAYPAYCREDITSTAKEN, SUM(TBLPAYHOLIDAY.DBLHOLIDAYCREDITSADJUSTMENT) AS SUMOFDBLHOLIDAYCREDITSADJUSTMENT, SUM(TBLPAYHOLIDAY.DBLBFHOLCREDITSADJUSTMENT) AS SUMOFDBLBFHOLCREDITSADJUSTMENT
FROM TBLPAYHOLIDAY
GROUP BY TBLPAYHOLIDAY.LNGFKPAY'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Per pay, sums the NI columns of tblPayNI. The two earnings figures are net of
			' employer refunds: SUMOFDBLNIEARNINGS is the summed NI earnings minus the summed
			' DBLNIERREFUND, so 1000.00 - 20.00 gives 980.00. The brought-forward pair works the
			' same way. If either sum is NULL, the difference is NULL. The refund NI code is taken
			' by MIN across the pay's NI rows.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'

























CREATE FUNCTION [dbo].[qryReportPayslipNI]
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN

SELECT TBLPAYNI.LNGFKPAY, SUM(TBLPAYNI.DBLBFNIEE) AS SUMOFDBLBFNIEE, SUM(TBLPAYNI.DBLBFNIEARNINGS)- SUM(TBLPAYNI.DBLBFNIERREFUND) AS SUMOFDBLBFNIEARNINGS, SUM(TBLPAYNI.DBLBFNIER) AS SUMOFDBLBFNIER, SUM(TBLPAYNI.DBLNIEARNINGS) - SUM(TBLPAYNI.DBLNIERREFUND) AS SUMOFDBLNIEARNINGS, SUM(TBLPAYNI.DBLBFNIEEREBATE) AS SUMOFDBLBFNIEEREBATE, SUM(TBLPAYNI.DBLBFNIERREBATE) AS SUMOFDBLBFNIERREBATE, SUM(TBLPAYNI.DBLNIEEREBATE) AS SUMOFDBLNIEEREBATE, SUM(TBLPAYNI.DBLNIERREBATE) AS SUMOFDBLNIERREBATE, SUM(TBLPAYNI.DBLNIEEREFUND) AS SUMOFDBLNIEEREFUND, SUM(TBLPAYNI.DBLNIERREFUND) AS SUMOFDBLNIERREFUND, SUM(TBLPAYNI.DBLBFNIEEREFUND) AS SUMOFDBLBFNIEEREFUND, SUM(TBLPAYNI.DBLBFNIERREFUND) AS SUMOFDBLBFNIERREFUND, MIN(TBLPAYNI.STRNIREFUNDNICODE) AS FIRSTOFSTRNIREFUNDNICODE, SUM(TBLPAYNI.DBLNIEE) AS SUMOFDBLNIEE, SUM(TBLPAYNI.DBLNIER) AS SUMOFDBLNIER, sum(dblNIGrs) as SUMNIGrs 
FROM TBLPAYNI
GROUP BY TBLPAYNI.LNGFKPAY





'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Per pay, sums employee and employer pension amounts over its tblPayPensionFund rows.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'





















 
CREATE FUNCTION [dbo].[qryReportPayslipPensionSub]
 
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN
SELECT TBLPAYPENSIONFUND.LNGFKPAY, SUM(TBLPAYPENSIONFUND.DBLMPEE) AS SUMOFDBLMPEE, SUM(TBLPAYPENSIONFUND.DBLMPER) AS SUMOFDBLMPER
FROM TBLPAYPENSIONFUND
GROUP BY TBLPAYPENSIONFUND.LNGFKPAY


'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Highest pay key per employee among pays of a status other than 4 that have at least
			' one tblPayPensionFund row. The third inner join is what limits it to pays with
			' pension rows.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'





















CREATE FUNCTION [dbo].[qryReportPensionYTDMaxPayWM]
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN
SELECT TBLEMPLOYEE.LNGPKEMPLOYEE, MAX(TBLPAY.LNGPKPAY) AS MAXOFLNGPKPAY
FROM (TBLEMPLOYEE INNER JOIN TBLPAY ON TBLEMPLOYEE.LNGPKEMPLOYEE = TBLPAY.LNGFKEMPLOYEE) INNER JOIN TBLPAYPENSIONFUND ON TBLPAY.LNGPKPAY = TBLPAYPENSIONFUND.LNGFKPAY
WHERE (((TBLPAY.LNGPAYSTATUS)<>4))
GROUP BY TBLEMPLOYEE.LNGPKEMPLOYEE
'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Reads the lngPayWM and frequency of the pay picked by qryReportPensionYTDMaxPayWM.
			' The GROUP BY only removes duplicates, leaving one row per employee.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'




















CREATE FUNCTION [dbo].[qryReportPensionYTDPay]
-- Parameters listed below
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN
SELECT MAXPAY.lngPKEmployee, tblPay.lngPayWM, tblPay.lngFKLUPayFrequency
FROM qryReportPensionYTDMaxPayWM() AS MAXPAY INNER JOIN tblPay ON MAXPAY.MaxOflngPKPay = tblPay.lngPKPay
GROUP BY MAXPAY.lngPKEmployee, tblPay.lngPayWM, tblPay.lngFKLUPayFrequency;
'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' For each employee with blnQPayMode 1, sums gross pay over all pays other than status
			' 4 and takes the largest DBLP45GP among them as FIRSTOFDBLP45GP. Pays of employees
			' whose company row is missing are excluded by the inner join to TBLCOMPANY.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'


















CREATE FUNCTION [dbo].[qryReportPressureSealPayslipGP]
 
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN

SELECT TBLPAY.LNGFKEMPLOYEE, SUM(TBLPAY.DBLGROSSPAY) AS SUMOFDBLGROSSPAY, max(TBLPAY.DBLP45GP) AS FIRSTOFDBLP45GP
FROM (TBLCOMPANY INNER JOIN TBLEMPLOYEE ON TBLCOMPANY.LNGPKCOMPANY=TBLEMPLOYEE.LNGFKCOMPANY) INNER JOIN TBLPAY ON TBLEMPLOYEE.LNGPKEMPLOYEE=TBLPAY.LNGFKEMPLOYEE
WHERE (((TBLEMPLOYEE.BLNQPAYMODE)=1) AND ((TBLPAY.LNGPAYSTATUS)<>4))
GROUP BY TBLPAY.LNGFKEMPLOYEE'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Maps each pay's lngPayWM to a month number for the Weekly, 2-weekly and 4-weekly
			' frequencies. Weeks 1-4, 5-8, 9-13, 14-17, 18-21, 22-26, 27-30, 31-35, 36-39, 40-43,
			' 44-47 and 48-56 become months 1 to 12. BETWEEN includes both ends, so week 23 of a
			' Weekly pay gives 6. Any other frequency, or a week outside 1-56, returns lngPayWM
			' unchanged. The inner join drops pays whose frequency key has no lookup row.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'


CREATE FUNCTION [dbo].[qryReportQuarterlyWeekToMonth]
(
)
RETURNS TABLE 
AS
                     "
			strSQL += " RETURN

SELECT    tblLUPayFrequency.strPayFrequency,  tblPay.lngPKPay,tblPay.lngPayWM, tblLUPayFrequency.lngPKLUPayFrequency, CASE WHEN tblPay.lngPayWM BETWEEN 1 AND 4 AND 
                      (tblLUPayFrequency.strPayFrequency = ''Weekly'' OR
                      tblLUPayFrequency.strPayFrequency = ''2-weekly'' OR
                      tblLUPayFrequency.strPayFrequency = ''4-weekly'') THEN 1 WHEN lngPayWM BETWEEN 5 AND 8 AND 
                      (tblLUPayFrequency.strPayFrequency = ''Weekly'' OR
                      tblLUPayFrequency.strPayFrequency = ''2-weekly'' OR
                      tblLUPayFrequency.strPayFrequency = ''4-weekly'') THEN 2 WHEN lngPayWM BETWEEN 9 AND 13 AND 
                      (tblLUPayFrequency.strPayFrequency = ''Weekly'' OR
                      tblLUPayFrequency.strPayFrequency = ''2-weekly'' OR
                      tblLUPayFrequency.strPayFrequency = ''4-weekly'') THEN 3 WHEN lngPayWM BETWEEN 14 AND 17 AND 
                      (tblLUPayFrequency.strPayFrequency = ''Weekly'' OR
                      tblLUPayFrequency.strPayFrequency = ''2-weekly'' OR
                      tblLUPayFrequency.strPayFrequency = ''4-weekly'') THEN 4 WHEN lngPayWM BETWEEN 18 AND 21 AND 
                      (tblLUPayFrequency.strPayFrequency = ''Weekly'' OR
                      tblLUPayFrequency.strPayFrequency = ''2-weekly'' OR
                      tblLUPayFrequency.strPayFrequency = ''4-weekly'') THEN 5 WHEN lngPayWM BETWEEN 22 AND 26 AND 
                      (tblLUPayFrequency.strPayFrequency = ''Weekly'' OR
                      tblLUPayFrequency.strPayFrequency = ''2-weekly'' OR
                      tblLUPayFrequency.strPayFrequency = ''4-weekly'') THEN 6 WHEN lngPayWM BETWEEN 27 AND 30 AND 
                      (tblLUPayFrequency.strPayFrequency = ''Weekly'' OR
                      tblLUPayFrequency.strPayFrequency = ''2-weekly'' OR
                      tblLUPayFrequency.strPayFrequency = ''4-weekly'') THEN 7 WHEN lngPayWM BETWEEN 31 AND 35 AND 
                      (tblLUPayFrequency.strPayFrequency = ''Weekly'' OR
                      tblLUPayFrequency.strPayFrequency = ''2-weekly'' OR
                      tblLUPayFrequency.strPayFrequency = ''4-weekly'') THEN 8 WHEN lngPayWM BETWEEN 36 AND 39 AND 
                      (tblLUPayFrequency.strPayFrequency = ''Weekly'' OR
                      tblLUPayFrequency.strPayFrequency = ''2-weekly'' OR
                      tblLUPayFrequency.strPayFrequency = ''4-weekly'') THEN 9 WHEN lngPayWM BETWEEN 40 AND 43 AND 
                      (tblLUPayFrequency.strPayFrequency = ''Weekly'' OR
                      tblLUPayFrequency.strPayFrequency = ''2-weekly'' OR
                      tblLUPayFrequency.strPayFrequency = ''4-weekly'') THEN 10 WHEN lngPayWM BETWEEN 44 AND 47 AND 
                      (tblLUPayFrequency.strPayFrequency = ''Weekly'' OR
                      tblLUPayFrequency.strPayFrequency = ''2-weekly'' OR
                      tblLUPayFrequency.strPayFrequency = ''4-weekly'') THEN 11 WHEN lngPayWM BETWEEN 48 AND 56 AND 
                      (tblLUPayFrequency.strPayFrequency = ''Weekly'' OR
                      tblLUPayFrequency.strPayFrequency = ''2-weekly'' OR
                      tblLUPayFrequency.strPayFrequency = ''4-weekly'') THEN 12 ELSE lngPayWM END AS lngEoyTotalsMonth
FROM         tblPay INNER JOIN
                      tblLUPayFrequency ON tblPay.lngFKLUPayFrequency = tblLUPayFrequency.lngPKLUPayFrequency'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Gives the same result as qryReportFuncBACSList: one row per pay that has a line
			' whose item is flagged BLNBACSDEDUCTION, with the fixed text BACS.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'




















CREATE FUNCTION [dbo].[qryReportSubBACSList]
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN
SELECT TBLPAYADDITIONDEDUCTION.LNGFKPAY, TBLADDITIONDEDUCTION.BLNBACSDEDUCTION, STRPAYPAYMENTMETHOD = ''BACS'' 
FROM TBLLUPAYMENTMETHOD INNER JOIN (TBLADDITIONDEDUCTION INNER JOIN TBLPAYADDITIONDEDUCTION ON TBLADDITIONDEDUCTION.LNGPKADDITIONDEDUCTION=TBLPAYADDITIONDEDUCTION.LNGFKADDITIONDEDUCTION) ON TBLLUPAYMENTMETHOD.LNGPKLUPAYMENTMETHOD=TBLPAYADDITIONDEDUCTION.LNGFKLUPAYMENTMETHOD
GROUP BY TBLPAYADDITIONDEDUCTION.LNGFKPAY, TBLADDITIONDEDUCTION.BLNBACSDEDUCTION
HAVING (((TBLADDITIONDEDUCTION.BLNBACSDEDUCTION)=1))
'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Highest pay key per employee, excluding status 4. qryReportTaxNIYearToDatePay,
			' created next, reads that pay.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'





















CREATE FUNCTION [dbo].[qryReportTaxNIYearToDateMaxPayWM]
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN
SELECT TBLEMPLOYEE.LNGPKEMPLOYEE, MAX(TBLPAY.LNGPKPAY) AS MAXOFLNGPKPAY
FROM TBLEMPLOYEE INNER JOIN TBLPAY ON TBLEMPLOYEE.LNGPKEMPLOYEE=TBLPAY.LNGFKEMPLOYEE
WHERE (((TBLPAY.LNGPAYSTATUS)<>4))
GROUP BY TBLEMPLOYEE.LNGPKEMPLOYEE
'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Reads the lngPayWM and frequency of the pay picked above. MAX here is a table alias
			' naming the function's result; it is not the aggregate. The GROUP BY leaves one row
			' per employee.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'





















CREATE FUNCTION [dbo].[qryReportTaxNIYearToDatePay]
-- Parameters listed below
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN
SELECT MAX.lngPKEmployee, tblPay.lngPayWM, tblPay.lngFKLUPayFrequency
FROM qryReportTaxNIYearToDateMaxPayWM() as MAX INNER JOIN tblPay ON MAX.MaxOflngPKPay = tblPay.lngPKPay
GROUP BY MAX.lngPKEmployee, tblPay.lngPayWM, tblPay.lngFKLUPayFrequency;
'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Lists companies with their bank account's STRBOBSAUTOPAYNO and bank name. Companies
			' without a bank account row are dropped by the inner join. A missing bank lookup
			' keeps the row, with a NULL bank name, because of the RIGHT JOIN.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'





















CREATE FUNCTION [dbo].[qryReportTelepayA]
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN
SELECT TBLCOMPANY.LNGPKCOMPANY, TBLCOMPANY.STRCOMPANYNAME, TBLLUBANK.STRBANKNAME, TBLBANKACCOUNT.STRBOBSAUTOPAYNO
FROM TBLLUBANK RIGHT JOIN (TBLBANKACCOUNT INNER JOIN TBLCOMPANY ON TBLBANKACCOUNT.LNGPKBANKACCOUNT = TBLCOMPANY.LNGFKBANKACCOUNT) ON TBLLUBANK.LNGPKLUBANK = TBLBANKACCOUNT.LNGFKLUBANK

'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Returns every column and row of TBLCOMPANY. The column list of a SELECT * function
			' is fixed when the function is created, so columns added to TBLCOMPANY later are not
			' returned until the function is refreshed or created again.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'




















CREATE FUNCTION [dbo].[qrySelectCompaniesAll]

(

)

RETURNS TABLE 

AS

                   "
			strSQL += " RETURN

SELECT TBLCOMPANY.*

FROM TBLCOMPANY
'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Counts employees per company, payroll status and pay frequency, excluding the
			' statuses LEAVER and ON-HOLD. Employees whose frequency or status key has no lookup
			' row are not counted.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'























CREATE FUNCTION [dbo].[qrySelectCompanyModePayFreqSub]
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN

SELECT TBLEMPLOYEE.LNGFKCOMPANY, COUNT(TBLLUPAYFREQUENCY.STRPAYFREQUENCY) AS COUNTOFSTRPAYFREQUENCY, TBLLUPAYROLLSTATUS.STRPAYROLLSTATUS, TBLLUPAYFREQUENCY.STRPAYFREQUENCY
FROM TBLLUPAYROLLSTATUS INNER JOIN (TBLLUPAYFREQUENCY INNER JOIN TBLEMPLOYEE ON TBLLUPAYFREQUENCY.LNGPKLUPAYFREQUENCY=TBLEMPLOYEE.LNGFKLUPAYFREQUENCY) ON TBLLUPAYROLLSTATUS.LNGPKLUPAYROLLSTATUS=TBLEMPLOYEE.LNGFKLUPAYROLLSTATUS
GROUP BY TBLEMPLOYEE.LNGFKCOMPANY, TBLLUPAYROLLSTATUS.STRPAYROLLSTATUS, TBLLUPAYFREQUENCY.STRPAYFREQUENCY
HAVING (((TBLLUPAYROLLSTATUS.STRPAYROLLSTATUS)<>''LEAVER'' AND (TBLLUPAYROLLSTATUS.STRPAYROLLSTATUS)<>''ON-HOLD''))

'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Counts employees per company, last pay period, status and frequency, with the same
			' status exclusions. COUNT of LNGLASTPAYWM skips NULLs, so employees whose last period
			' is NULL form a group with a count of 0.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'




















CREATE FUNCTION [dbo].[qrySelectCompanyModePayPeriodSub]
(
)
RETURNS TABLE 
AS
                   "
			strSQL += " RETURN

SELECT TBLEMPLOYEE.LNGFKCOMPANY, COUNT(TBLEMPLOYEE.LNGLASTPAYWM) AS COUNTOFLNGLASTPAYWM, TBLEMPLOYEE.LNGLASTPAYWM, TBLLUPAYROLLSTATUS.STRPAYROLLSTATUS, TBLLUPAYFREQUENCY.STRPAYFREQUENCY
FROM (TBLLUPAYROLLSTATUS INNER JOIN TBLEMPLOYEE ON TBLLUPAYROLLSTATUS.LNGPKLUPAYROLLSTATUS=TBLEMPLOYEE.LNGFKLUPAYROLLSTATUS) INNER JOIN TBLLUPAYFREQUENCY ON TBLEMPLOYEE.LNGFKLUPAYFREQUENCY=TBLLUPAYFREQUENCY.LNGPKLUPAYFREQUENCY
GROUP BY TBLEMPLOYEE.LNGFKCOMPANY, TBLEMPLOYEE.LNGLASTPAYWM, TBLLUPAYROLLSTATUS.STRPAYROLLSTATUS, TBLLUPAYFREQUENCY.STRPAYFREQUENCY
HAVING (((TBLLUPAYROLLSTATUS.STRPAYROLLSTATUS)<>''LEAVER'' AND (TBLLUPAYROLLSTATUS.STRPAYROLLSTATUS)<>''ON-HOLD''))'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Takes a company key and returns, per pay frequency, the highest LNGLASTTAXWM among
			' that company's employees with LNGLASTPAYSTATUS 3 and blnQPayMode 1. MIN of the
			' frequency text just carries the single name of that frequency key. Called with 5, it
			' returns only company 5's rows; the company test sits in the HAVING, so other
			' companies are grouped first and then discarded.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'




















CREATE FUNCTION [dbo].[qrySelectLatestClosedTaxPeriodForAllPayFreqs]

(

@LNGFKCOMPANY int 

)

RETURNS TABLE 

AS

                   "
			strSQL += " RETURN

SELECT TBLEMPLOYEE.LNGFKCOMPANY, TBLLUPAYFREQUENCY.LNGPKLUPAYFREQUENCY, MAX(TBLEMPLOYEE.LNGLASTTAXWM) AS MAXOFLNGLASTTAXWM, MIN(TBLLUPAYFREQUENCY.STRPAYFREQUENCY) AS FIRSTOFSTRPAYFREQUENCY, tblEmployee.blnQPayMode

FROM TBLLUPAYFREQUENCY INNER JOIN TBLEMPLOYEE ON TBLLUPAYFREQUENCY.LNGPKLUPAYFREQUENCY = TBLEMPLOYEE.LNGFKLUPAYFREQUENCY

WHERE (((TBLEMPLOYEE.LNGLASTPAYSTATUS)=3))

GROUP BY TBLEMPLOYEE.LNGFKCOMPANY, TBLLUPAYFREQUENCY.LNGPKLUPAYFREQUENCY,  tblEmployee.blnQPayMode

HAVING (((TBLEMPLOYEE.LNGFKCOMPANY)=@LNGFKCOMPANY)AND tblEmployee.blnQPayMode=1)'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Takes an employee key and returns, per NI code key, the highest tblPayNI key among
			' that employee's pays. There is no status filter.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'




















CREATE FUNCTION [dbo].[qrySelectLatestPayNIPksForAllNICodes]

(

@LNGFKEMPLOYEE int

)

RETURNS TABLE 

AS

                   "
			strSQL += " RETURN

SELECT MAX(TBLPAYNI.LNGPKPAYNI) AS MAXOFLNGPKPAYNI, TBLPAYNI.LNGFKLUNICODE

FROM TBLPAY INNER JOIN TBLPAYNI ON TBLPAY.LNGPKPAY = TBLPAYNI.LNGFKPAY

WHERE (((TBLPAY.LNGFKEMPLOYEE)=@LNGFKEMPLOYEE))

GROUP BY TBLPAYNI.LNGFKLUNICODE
'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Works like the closed-period function above but without the LNGLASTPAYSTATUS test,
			' so every employee of the company with blnQPayMode 1 counts.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'




















CREATE FUNCTION [dbo].[qrySelectLatestTaxPeriodForAllPayFreqs]

(

@LNGFKCOMPANY int 

)

RETURNS TABLE 

AS

                   "
			strSQL += " RETURN

SELECT TBLEMPLOYEE.LNGFKCOMPANY, TBLLUPAYFREQUENCY.LNGPKLUPAYFREQUENCY, MAX(TBLEMPLOYEE.LNGLASTTAXWM) AS MAXOFLNGLASTTAXWM, MIN(TBLLUPAYFREQUENCY.STRPAYFREQUENCY) AS FIRSTOFSTRPAYFREQUENCY,  tblEmployee.blnQPayMode

FROM TBLLUPAYFREQUENCY INNER JOIN TBLEMPLOYEE ON TBLLUPAYFREQUENCY.LNGPKLUPAYFREQUENCY = TBLEMPLOYEE.LNGFKLUPAYFREQUENCY

GROUP BY TBLEMPLOYEE.LNGFKCOMPANY, TBLLUPAYFREQUENCY.LNGPKLUPAYFREQUENCY, tblEmployee.blnQPayMode

HAVING (((TBLEMPLOYEE.LNGFKCOMPANY)=@LNGFKCOMPANY)AND tblEmployee.blnQPayMode=1)'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Takes a user key and returns that user's TBLUSERCOMPANY rows, one per company the
			' user is linked to. Each row carries the employee view, edit, back-process and delete
			' flags and the company view and edit flags.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'




















CREATE FUNCTION [dbo].[qrySelectUserCompanyByUser]

(

@LNGFKUSER int

)

RETURNS TABLE 

AS

                   "
			strSQL += " RETURN

SELECT TBLUSERCOMPANY.LNGPKUSERCOMPANY, TBLUSERCOMPANY.LNGFKUSER, TBLUSERCOMPANY.LNGFKCOMPANY, TBLUSERCOMPANY.BLNEMPLOYEEVIEW, TBLUSERCOMPANY.BLNEMPLOYEEEDIT, TBLUSERCOMPANY.BLNEMPLOYEEBACKPROCESS, TBLUSERCOMPANY.BLNEMPLOYEEDELETE, TBLUSERCOMPANY.BLNCOMPANYVIEW, TBLUSERCOMPANY.BLNCOMPANYEDIT

FROM TBLUSERCOMPANY

WHERE (((TBLUSERCOMPANY.LNGFKUSER)=@LNGFKUSER))
'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' The only scalar function here: it returns BIT instead of a table. The parameter is
			' VARCHAR(8), so a longer argument is cut to its first eight characters before any
			' test. Each WHEN compares the whole value with a LIKE pattern in which every bracket
			' matches exactly one character from its set, and a space must be a literal space. The
			' first matching WHEN returns 1, and a value matching none reaches ELSE 0. GIR 0AA has
			' its own WHEN.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'


CREATE FUNCTION dbo.qryValidatePostCodeUK
(
	@PostCode VARCHAR(8)
)
RETURNS BIT
AS  "
			' A scalar function needs its own BEGIN...END around RETURN. This BEGIN and the END'
			' at the end of the literal belong to the function, while the END appended next closes
			' the outer batch block.
			strSQL += " BEGIN
	RETURN	CASE
			-- AANN NAA
			WHEN @PostCode LIKE ''[ABCDEFGHIJKLMNOPRSTUWYZ][ABCDEFGHKLMNOPQRSTUVWXY][0123456789][0123456789] [0123456789][ABDEFGHJLNPQRSTUWXYZ][ABDEFGHJLNPQRSTUWXYZ]'' THEN 1
			-- AANA NAA
			WHEN @PostCode LIKE ''[ABCDEFGHIJKLMNOPRSTUWYZ][ABCDEFGHKLMNOPQRSTUVWXY][0123456789][ABEHMNPRVWXY] [0123456789][ABDEFGHJLNPQRSTUWXYZ][ABDEFGHJLNPQRSTUWXYZ]'' THEN 1
			--  ANN NAA
			WHEN @PostCode LIKE ''[ABCDEFGHIJKLMNOPRSTUWYZ][0123456789][0123456789] [0123456789][ABDEFGHJLNPQRSTUWXYZ][ABDEFGHJLNPQRSTUWXYZ]'' THEN 1
			--  AAN NAA
			WHEN @PostCode LIKE ''[ABCDEFGHIJKLMNOPRSTUWYZ][ABCDEFGHKLMNOPQRSTUVWXY][0123456789] [0123456789][ABDEFGHJLNPQRSTUWXYZ][ABDEFGHJLNPQRSTUWXYZ]'' THEN 1
			--  ANA NAA
			WHEN @PostCode LIKE ''[ABCDEFGHIJKLMNOPRSTUWYZ][0123456789][ABCDEFGHJKSTUW] [0123456789][ABDEFGHJLNPQRSTUWXYZ][ABDEFGHJLNPQRSTUWXYZ]'' THEN 1
			--   AN NAA
			WHEN @PostCode LIKE ''[ABCDEFGHIJKLMNOPRSTUWYZ][ABCDEFGHKLMNOPQRSTUVWXY][0123456789][0123456789][0123456789][ABDEFGHJLNPQRSTUWXYZ][ABDEFGHJLNPQRSTUWXYZ]'' THEN 1
			-- AANANAA
			WHEN @PostCode LIKE ''[ABCDEFGHIJKLMNOPRSTUWYZ][ABCDEFGHKLMNOPQRSTUVWXY][0123456789][ABEHMNPRVWXY][0123456789][ABDEFGHJLNPQRSTUWXYZ][ABDEFGHJLNPQRSTUWXYZ]'' THEN 1
			--  ANNNAA
			WHEN @PostCode LIKE ''[ABCDEFGHIJKLMNOPRSTUWYZ][0123456789][0123456789][0123456789][ABDEFGHJLNPQRSTUWXYZ][ABDEFGHJLNPQRSTUWXYZ]'' THEN 1
			--  AANNAA
			WHEN @PostCode LIKE ''[ABCDEFGHIJKLMNOPRSTUWYZ][ABCDEFGHKLMNOPQRSTUVWXY][0123456789][0123456789][ABDEFGHJLNPQRSTUWXYZ][ABDEFGHJLNPQRSTUWXYZ]'' THEN 1
			--  ANANAA
			WHEN @PostCode LIKE ''[ABCDEFGHIJKLMNOPRSTUWYZ][0123456789][ABCDEFGHJKSTUW][0123456789][ABDEFGHJLNPQRSTUWXYZ][ABDEFGHJLNPQRSTUWXYZ]'' THEN 1
			--   ANNAA
			WHEN @PostCode LIKE ''[ABCDEFGHIJKLMNOPRSTUWYZ][0123456789] [0123456789][ABDEFGHJLNPQRSTUWXYZ][ABDEFGHJLNPQRSTUWXYZ]'' THEN 1
			--   Special case GIR 0AA
			WHEN @PostCode LIKE ''GIR 0AA'' THEN 1
			-- Not a valid postcode
			WHEN @PostCode LIKE '''' THEN 1
                        ELSE 0
                END
END'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()

#End Region

#Region "EOY Functions"


			' For each employee's pay from qryReportLatestPKPay, finds the pay history entries
			' that started before that pay's date. It returns the latest such start date and the
			' highest history key. The two maxima are taken independently, so they need not belong
			' to the same history row. The WHERE tests tblPayHistory columns, so rows the RIGHT
			' OUTER JOIN kept without a match are dropped.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'




















CREATE FUNCTION [dbo].[qryReportEmployeeRecordCardCurrentPayHist]
(
)
RETURNS TABLE 
AS
                    "
			strSQL += " RETURN
SELECT    max(tblPayHistory.dtmStartDate) as maxdtmStartDate,tblPayHistory.lngFKemployee, max(tblPayHistory.lngPKPayHistory) as MaxOflngPKPayHistory
FROM         tblEmployee INNER JOIN
                      tblPay ON tblEmployee.lngPKEmployee = tblPay.lngFKEmployee INNER JOIN
                      tblPayHistory ON tblEmployee.lngPKEmployee = tblPayHistory.lngFKEmployee RIGHT OUTER JOIN
                      dbo.qryReportLatestPKPay() AS qryReportLatestPKPay_1 ON tblPay.lngPKPay = qryReportLatestPKPay_1.MAXOFLNGPKPAY
where  tblPayHistory.dtmStartDate < tblPay.dtmPayDate
Group by tblPayHistory.lngFKemployee'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Takes a company key and a month number and totals the recovery, compensation, CIS
			' and holiday NI columns of tblEOYTotal for exactly that pair. With no GROUP BY, the
			' aggregate always returns one row. If no row matches, every column is NULL, including
			' the company and month taken by MAX. When rows exist, those two MAX columns simply
			' echo the arguments.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'
CREATE function [dbo].[qryFunctionReportRTIEPSPayrollStatusYTDForCompany]
(
@lngPKCompany int,
@lngMonthNumber int
)
returns table
as"
			strSQL += " return
SELECT     max(lngFKCompany) as lngFKCompany,  max(lngMonthNumber) as lngMonthNumber,
			SUM(dblSSPRecovery) AS SumOfdblSSPRecovery, 
			SUM(dblSMPRecovery) AS SumOfdblSMPRecovery, SUM(dblSMPNIComp) AS SumOfdblSMPNIComp,   
			SUM(dblOSPPRecovery) AS SumOfdblOSPPRecovery, SUM(dblOSPPCompensation) AS SumOfOSPPCompensation, 
			SUM(dblASPPRecovery) AS SumOfASPPRecovery,SUM(dblASPPCompensation) AS SumOfASPPCompensation, 		
			SUM(dblSAPRecovery) AS SumOfdblSAPRecovery, SUM(dblSAPNIComp) AS SumOfdblSAPNIComp,		
			SUM(dblCISDeductions) AS SumOfdblCISDeductions, SUM(dblNICHoliday) AS SumOfdblNICHoliday, SUM(dblShPPCompensation) AS SumOfdblShPNIComp, SUM(dblShPPRecovery) AS SumOfShPPRecovery
FROM         tblEOYTotal where lngFKCompany = @lngPKCompany and lngMonthNumber = @lngMonthNumber
'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()

#End Region

#Region "SSRS Functions"

			' Per employee, sums dblUKlessForiegnTaxDeduction over pays flagged
			' blnForiegnTaxDeduction 1, excluding status 4. The next function covers pays with
			' flag 0, so each pay with a non-NULL flag counts in exactly one of the two.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'
create FUNCTION [dbo].[qryReportSSRSP60ForeignTax]
(
)
RETURNS TABLE 
AS
                    "
			strSQL += " RETURN

                     select sum(dblUKlessForiegnTaxDeduction) as dblP60ForeignTax, lngFKEmployee FROM TBLPAY
WHERE tblPay.blnForiegnTaxDeduction = 1 and tblpay.lngPaystatus <> 4 
Group by lngFKEmployee
'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Per employee, sums dbltax over pays with blnForiegnTaxDeduction 0, excluding status
			' 4.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'
create FUNCTION [dbo].[qryReportSSRSP60Tax]
(
)
RETURNS TABLE 
AS
                    "
			strSQL += " RETURN


                     select sum(dbltax)  as dblP60Tax, lngFKEmployee FROM TBLPAY
WHERE tblPay.blnForiegnTaxDeduction = 0 and tblpay.lngPaystatus <> 4 
Group by lngFKEmployee'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Like the UK tax total above, but grouped by pay as well as employee. lngPKPay
			' identifies one pay, so each SUM covers a single row and returns that pay's dblTax.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'
CREATE FUNCTION [dbo].[qryReportTax]
(
)
RETURNS TABLE 
AS
                      "
			strSQL += " RETURN


SELECT     SUM(dblTax) AS dblUKTax, lngFKEmployee, lngPKPay
FROM         tblPay
WHERE     (blnForiegnTaxDeduction = 0) AND (lngPayStatus <> 4)
GROUP BY lngFKEmployee, lngPKPay
'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Per-pay form of the foreign split: one row per flagged pay with its
			' dblUKlessForiegnTaxDeduction.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'

CREATE FUNCTION [dbo].[qryReportForeignTax]
(
)
RETURNS TABLE 
AS
                      "
			strSQL += " RETURN

SELECT     SUM(dblUKlessForiegnTaxDeduction) AS dblForeignTax, lngFKEmployee, lngPKPay
FROM         tblPay
WHERE     (blnForiegnTaxDeduction = 1) AND (lngPayStatus <> 4)
GROUP BY lngFKEmployee, lngPKPay'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Per-employee foreign total over flagged pays, excluding status 4; these are the same
			' figures as qryReportSSRSP60ForeignTax under another column name.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'
CREATE FUNCTION [dbo].[qryReportForeignTaxPaymentSummary]
(
)
RETURNS TABLE 
AS
                       "
			strSQL += " RETURN

SELECT     SUM(dblUKlessForiegnTaxDeduction) AS dblForeignTax, lngFKEmployee
FROM         tblPay
WHERE     (blnForiegnTaxDeduction = 1) AND (lngPayStatus <> 4)
GROUP BY lngFKEmployee'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Per-employee UK tax total over unflagged pays, excluding status 4.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'
create FUNCTION [dbo].[qryReportTaxPaymentSummary]
(
)
RETURNS TABLE 
AS
                       "
			strSQL += " RETURN


SELECT     SUM(dblTax) AS dblUKTax, lngFKEmployee
FROM         tblPay
WHERE     (blnForiegnTaxDeduction = 0) AND (lngPayStatus <> 4)
GROUP BY lngFKEmployee'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' For every employee, finds which of the company's five user-defined labels reads
			' Email Payslips and returns the employee's flag in the same slot as blnEmailPayslips.
			' The WHENs are tried in order from 1 to 5, so if labels 2 and 4 both read Email
			' Payslips, flag 2 is used. With no such label the result is 0.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'
CREATE FUNCTION [dbo].[qryReportMeritPayslipEmail]
(
)
RETURNS TABLE 
AS
                      "
			strSQL += " RETURN
SELECT     tblCompany.strUserDefinedLabel1, tblCompany.strUserDefinedLabel2, tblCompany.strUserDefinedLabel3, tblCompany.strUserDefinedLabel4, 
                      tblCompany.strUserDefinedLabel5, tblEmployee.blnUserDefinedFlag1, tblEmployee.blnUserDefinedFlag2, tblEmployee.blnUserDefinedFlag3, 
                      tblEmployee.blnUserDefinedFlag4, tblEmployee.blnUserDefinedFlag5, tblEmployee.lngPKEmployee,
Case When tblCompany.strUserDefinedLabel1=''Email Payslips'' then tblEmployee.blnUserDefinedFlag1 
when tblCompany.strUserDefinedLabel2=''Email Payslips'' then tblEmployee.blnUserDefinedFlag2 
when tblCompany.strUserDefinedLabel3=''Email Payslips'' then tblEmployee.blnUserDefinedFlag3
when tblCompany.strUserDefinedLabel4=''Email Payslips'' then tblEmployee.blnUserDefinedFlag4
when tblCompany.strUserDefinedLabel5=''Email Payslips'' then tblEmployee.blnUserDefinedFlag5 else 0 END as blnEmailPayslips
FROM         tblCompany INNER JOIN
                      tblEmployee ON tblCompany.lngPKCompany = tblEmployee.lngFKCompany'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Returns the tblAutoEnrolHistory rows of type 8, the same rows as
			' qryReportAELetter2Sub.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'

CREATE FUNCTION [dbo].[qryReportAELetter2NonPostponementSub]
(
)
RETURNS TABLE 
AS
                      "
			strSQL += " RETURN
SELECT     dtmTypeDate, lngFKEmployee, lngAutoEnrolType
FROM         tblAutoEnrolHistory
WHERE     (lngAutoEnrolType = ''8'')'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Returns the tblAutoEnrolHistory rows of type 9.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'

CREATE FUNCTION [dbo].[qryReportAELetter3NonPostponementSub]
(
)
RETURNS TABLE 
AS
                      "
			strSQL += " RETURN
SELECT     dtmTypeDate, lngFKEmployee, lngAutoEnrolType
FROM         tblAutoEnrolHistory
WHERE     (lngAutoEnrolType = ''9'')'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Returns the tblAutoEnrolHistory rows of type 3.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'


CREATE FUNCTION [dbo].[qryReportAELetter4Sub]
(
)
RETURNS TABLE 
AS
                       "
			strSQL += " RETURN
SELECT     dtmTypeDate, lngFKEmployee, lngAutoEnrolType
FROM         tblAutoEnrolHistory
WHERE     (lngAutoEnrolType = ''3'')'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Starts from every employee and left-joins two derived sets. AE holds the employee's
			' pension memberships flagged blnAEPension; QE holds main-pension memberships in funds
			' flagged blnQualifyingScheme. Both fund keys come out side by side, NULL where the
			' employee has none. An employee with two AE memberships and one QE membership gives
			' two rows, one per pairing. The letter functions below build the same two derived
			' sets.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'
























CREATE FUNCTION [dbo].[qryReportAEGeneralNoticeAQualifyingPensions]
(
)
RETURNS TABLE 
AS
                      "
			strSQL += " RETURN
SELECT     tblEmployee.lngPKEmployee, tblEmployee.lngFKCompany, tblEmployee.strSurname, tblEmployee.strForenames, AE.lngFKPensionFund AS lngFKAEPensionFund, QE.lngFKPensionFund AS lngFKQEPensionFund, tblEmployee.lngFKDivision, tblEmployee.lngFKDepartment, tblEmployee.lngFKLocation, tblEmployee.lngFKLUTitle, 
                      tblEmployee.strSalutation, tblEmployee.lngFKLUPayFrequency, tblEmployee.dtmWorkerPostponeDate, AE.blnAEPension
FROM         tblEmployee LEFT OUTER JOIN
                          (SELECT     tblEmployee_2.lngPKEmployee, tblEmployee_2.blnActiveAEPension, tblEmployeePensionFund.lngFKPensionFund, tblEmployeePensionFund.blnMainPension, tblEmployeePensionFund.blnAEPEnsion
                            FROM          tblEmployee AS tblEmployee_2 INNER JOIN
                                                   tblEmployeePensionFund ON tblEmployee_2.lngPKEmployee = tblEmployeePensionFund.lngFKEmployee
                            WHERE      (tblEmployeePensionFund.blnAEPension = 1)) AS AE ON tblEmployee.lngPKEmployee = AE.lngPKEmployee LEFT OUTER JOIN
                          (SELECT     tblEmployee_1.lngPKEmployee, tblEmployee_1.blnActiveAEPension, tblEmployeePensionFund_1.blnMainPension, tblEmployeePensionFund_1.blnAEPension, 
                                                   tblEmployeePensionFund_1.lngFKPensionFund, tblPensionFund.blnQualifyingScheme
                            FROM          tblEmployee AS tblEmployee_1 INNER JOIN
                                                   tblEmployeePensionFund AS tblEmployeePensionFund_1 ON tblEmployee_1.lngPKEmployee = tblEmployeePensionFund_1.lngFKEmployee INNER JOIN
                                                   tblPensionFund ON tblEmployeePensionFund_1.lngFKPensionFund = tblPensionFund.lngPKPensionFund
                            WHERE      (tblEmployeePensionFund_1.blnMainPension = 1) AND (tblPensionFund.blnQualifyingScheme = 1)) AS QE ON tblEmployee.lngPKEmployee = QE.lngPKEmployee'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Reduces the two fund keys to one: the qualifying main-pension fund when there is
			' one, otherwise the AE fund. Example: QE 7 and AE 3 give 7; QE NULL and AE 3 give 3;
			' both NULL give NULL.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'
























CREATE FUNCTION [dbo].[qryReportAEGeneralNoticeASelectPension]
(
)
RETURNS TABLE 
AS
                      "
			strSQL += " RETURN
SELECT     lngPKEmployee, blnAEPension, dtmWorkerPostponeDate, lngFKLUPayFrequency, strSalutation, lngFKLUTitle, lngFKLocation, lngFKDepartment, lngFKDivision, strForenames, strSurname, 
                      (CASE WHEN lngFKQEPensionFund IS NOT NULL THEN lngFKQEPensionFund ELSE lngFKAEPensionFund END) AS lngFKPensionFund, lngFKCompany
FROM         dbo.qryReportAEGeneralNoticeAQualifyingPensions() AS qryReportAEGeneralNoticeAQualifyingPensions_1'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Returns the tblAutoEnrolHistory rows of type 5 or 10.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'
























CREATE FUNCTION [dbo].[qryReportAEGeneralNoticeASub]
(
)
RETURNS TABLE 
AS
                      "
			strSQL += " RETURN
SELECT     dtmTypeDate, lngFKEmployee, lngAutoEnrolType
FROM         tblAutoEnrolHistory
WHERE     (lngAutoEnrolType = ''5'' or lngAutoEnrolType = ''10'')'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Builds the same AE and QE pairing per employee as
			' qryReportAEGeneralNoticeAQualifyingPensions.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'



CREATE FUNCTION [dbo].[qryReportAELetter1NonPostponementQualifyingPensions]
(
)
RETURNS TABLE 
AS
                      "
			strSQL += " RETURN
SELECT     tblEmployee.lngPKEmployee, tblEmployee.lngFKCompany, tblEmployee.strSurname, tblEmployee.strForenames, AE.lngFKPensionFund AS lngFKAEPensionFund, QE.lngFKPensionFund AS lngFKQEPensionFund, tblEmployee.lngFKDivision, tblEmployee.lngFKDepartment, tblEmployee.lngFKLocation, tblEmployee.lngFKLUTitle, 
                      tblEmployee.strSalutation, tblEmployee.lngFKLUPayFrequency, tblEmployee.dtmWorkerPostponeDate, AE.blnAEPension
FROM         tblEmployee LEFT OUTER JOIN
                          (SELECT     tblEmployee_2.lngPKEmployee, tblEmployee_2.blnActiveAEPension, tblEmployeePensionFund.lngFKPensionFund, tblEmployeePensionFund.blnMainPension, tblEmployeePensionFund.blnAEPEnsion
                            FROM          tblEmployee AS tblEmployee_2 INNER JOIN
                                                   tblEmployeePensionFund ON tblEmployee_2.lngPKEmployee = tblEmployeePensionFund.lngFKEmployee
                            WHERE      (tblEmployeePensionFund.blnAEPension = 1)) AS AE ON tblEmployee.lngPKEmployee = AE.lngPKEmployee LEFT OUTER JOIN
                          (SELECT     tblEmployee_1.lngPKEmployee, tblEmployee_1.blnActiveAEPension, tblEmployeePensionFund_1.blnMainPension, tblEmployeePensionFund_1.blnAEPension, 
                                                   tblEmployeePensionFund_1.lngFKPensionFund, tblPensionFund.blnQualifyingScheme
                            FROM          tblEmployee AS tblEmployee_1 INNER JOIN
                                                   tblEmployeePensionFund AS tblEmployeePensionFund_1 ON tblEmployee_1.lngPKEmployee = tblEmployeePensionFund_1.lngFKEmployee INNER JOIN
                                                   tblPensionFund ON tblEmployeePensionFund_1.lngFKPensionFund = tblPensionFund.lngPKPensionFund
                            WHERE      (tblEmployeePensionFund_1.blnMainPension = 1) AND (tblPensionFund.blnQualifyingScheme = 1)) AS QE ON tblEmployee.lngPKEmployee = QE.lngPKEmployee'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Picks the QE fund over the AE fund from the function above; the result is NULL only
			' when both are missing.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'



CREATE FUNCTION [dbo].[qryReportAELetter1NonPostponementSelectPension]
(
)
RETURNS TABLE 
AS
                      "
			strSQL += " RETURN
SELECT     lngPKEmployee, blnAEPension, dtmWorkerPostponeDate, lngFKLUPayFrequency, strSalutation, lngFKLUTitle, lngFKLocation, lngFKDepartment, lngFKDivision, strForenames, strSurname, 
                      (CASE WHEN lngFKQEPensionFund IS NOT NULL THEN lngFKQEPensionFund ELSE lngFKAEPensionFund END) AS lngFKPensionFund, lngFKCompany
FROM         dbo.qryReportAELetter1NonPostponementQualifyingPensions() AS qryReportAELetter1NonPostponementQualifyingPensions_1'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Returns the tblAutoEnrolHistory rows of types 0, 1, 2 or 12.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'




CREATE FUNCTION [dbo].[qryReportAELetter1NonPostponementSub]
(
)
RETURNS TABLE 
AS
                       "
			strSQL += " RETURN
SELECT     dtmTypeDate, lngFKEmployee, lngAutoEnrolType
FROM         tblAutoEnrolHistory
WHERE     (lngAutoEnrolType = ''0'' OR lngAutoEnrolType = ''1'' OR lngAutoEnrolType = ''2''  OR lngAutoEnrolType = ''12'')'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Builds the same AE and QE pairing per employee.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'



CREATE FUNCTION [dbo].[qryReportAELetter1QualifyingPensions]
(
)
RETURNS TABLE 
AS
                      "
			strSQL += " RETURN
SELECT     tblEmployee.lngPKEmployee, tblEmployee.lngFKCompany, tblEmployee.strSurname, tblEmployee.strForenames, AE.lngFKPensionFund AS lngFKAEPensionFund, QE.lngFKPensionFund AS lngFKQEPensionFund, tblEmployee.lngFKDivision, tblEmployee.lngFKDepartment, tblEmployee.lngFKLocation, tblEmployee.lngFKLUTitle, 
                      tblEmployee.strSalutation, tblEmployee.lngFKLUPayFrequency, tblEmployee.dtmWorkerPostponeDate, AE.blnAEPension
FROM         tblEmployee LEFT OUTER JOIN
                          (SELECT     tblEmployee_2.lngPKEmployee, tblEmployee_2.blnActiveAEPension, tblEmployeePensionFund.lngFKPensionFund, tblEmployeePensionFund.blnMainPension, tblEmployeePensionFund.blnAEPEnsion
                            FROM          tblEmployee AS tblEmployee_2 INNER JOIN
                                                   tblEmployeePensionFund ON tblEmployee_2.lngPKEmployee = tblEmployeePensionFund.lngFKEmployee
                            WHERE      (tblEmployeePensionFund.blnAEPension = 1)) AS AE ON tblEmployee.lngPKEmployee = AE.lngPKEmployee LEFT OUTER JOIN
                          (SELECT     tblEmployee_1.lngPKEmployee, tblEmployee_1.blnActiveAEPension, tblEmployeePensionFund_1.blnMainPension, tblEmployeePensionFund_1.blnAEPension, 
                                                   tblEmployeePensionFund_1.lngFKPensionFund, tblPensionFund.blnQualifyingScheme
                            FROM          tblEmployee AS tblEmployee_1 INNER JOIN
                                                   tblEmployeePensionFund AS tblEmployeePensionFund_1 ON tblEmployee_1.lngPKEmployee = tblEmployeePensionFund_1.lngFKEmployee INNER JOIN
                                                   tblPensionFund ON tblEmployeePensionFund_1.lngFKPensionFund = tblPensionFund.lngPKPensionFund
                            WHERE      (tblEmployeePensionFund_1.blnMainPension = 1) AND (tblPensionFund.blnQualifyingScheme = 1)) AS QE ON tblEmployee.lngPKEmployee = QE.lngPKEmployee'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Applies the QE-over-AE choice to the rows of qryReportAELetter1QualifyingPensions.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'



CREATE FUNCTION [dbo].[qryReportAELetter1SelectPension]
(
)
RETURNS TABLE 
AS
                      "
			strSQL += " RETURN
SELECT     lngPKEmployee, blnAEPension, dtmWorkerPostponeDate, lngFKLUPayFrequency, strSalutation, lngFKLUTitle, lngFKLocation, lngFKDepartment, lngFKDivision, strForenames, strSurname, 
                      (CASE WHEN lngFKQEPensionFund IS NOT NULL THEN lngFKQEPensionFund ELSE lngFKAEPensionFund END) AS lngFKPensionFund, lngFKCompany
FROM         dbo.qryReportAELetter1QualifyingPensions() AS qryReportAELetter1QualifyingPensions_1'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Returns the tblAutoEnrolHistory rows of types 0, 1 or 2; the non-postponement
			' version above also accepts 12.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'



CREATE FUNCTION [dbo].[qryReportAELetter1Sub]
(
)
RETURNS TABLE 
AS
                      "
			strSQL += " RETURN
SELECT     dtmTypeDate, lngFKEmployee, lngAutoEnrolType
FROM         tblAutoEnrolHistory
WHERE     (lngAutoEnrolType = ''0'' OR lngAutoEnrolType = ''1'' OR lngAutoEnrolType = ''2'')'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Builds the same AE and QE pairing per employee.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'


CREATE FUNCTION [dbo].[qryReportAELetter2NonPostponementQualifyingPensions]
(
)
RETURNS TABLE 
AS
                       "
			strSQL += " RETURN
SELECT     tblEmployee.lngPKEmployee, tblEmployee.lngFKCompany, tblEmployee.strSurname, tblEmployee.strForenames, AE.lngFKPensionFund AS lngFKAEPensionFund, QE.lngFKPensionFund AS lngFKQEPensionFund, tblEmployee.lngFKDivision, tblEmployee.lngFKDepartment, tblEmployee.lngFKLocation, tblEmployee.lngFKLUTitle, 
                      tblEmployee.strSalutation, tblEmployee.lngFKLUPayFrequency, tblEmployee.dtmWorkerPostponeDate, AE.blnAEPension
FROM         tblEmployee LEFT OUTER JOIN
                          (SELECT     tblEmployee_2.lngPKEmployee, tblEmployee_2.blnActiveAEPension, tblEmployeePensionFund.lngFKPensionFund, tblEmployeePensionFund.blnMainPension, tblEmployeePensionFund.blnAEPEnsion
                            FROM          tblEmployee AS tblEmployee_2 INNER JOIN
                                                   tblEmployeePensionFund ON tblEmployee_2.lngPKEmployee = tblEmployeePensionFund.lngFKEmployee
                            WHERE      (tblEmployeePensionFund.blnAEPension = 1)) AS AE ON tblEmployee.lngPKEmployee = AE.lngPKEmployee LEFT OUTER JOIN
                          (SELECT     tblEmployee_1.lngPKEmployee, tblEmployee_1.blnActiveAEPension, tblEmployeePensionFund_1.blnMainPension, tblEmployeePensionFund_1.blnAEPension, 
                                                   tblEmployeePensionFund_1.lngFKPensionFund, tblPensionFund.blnQualifyingScheme
                            FROM          tblEmployee AS tblEmployee_1 INNER JOIN
                                                   tblEmployeePensionFund AS tblEmployeePensionFund_1 ON tblEmployee_1.lngPKEmployee = tblEmployeePensionFund_1.lngFKEmployee INNER JOIN
                                                   tblPensionFund ON tblEmployeePensionFund_1.lngFKPensionFund = tblPensionFund.lngPKPensionFund
                            WHERE      (tblEmployeePensionFund_1.blnMainPension = 1) AND (tblPensionFund.blnQualifyingScheme = 1)) AS QE ON tblEmployee.lngPKEmployee = QE.lngPKEmployee'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Reads qryReportAELetter1QualifyingPensions, created earlier in this region, and
			' applies the QE-over-AE choice to its rows.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'


CREATE FUNCTION [dbo].[qryReportAELetter2NonPostponementSelectPension]
(
)
RETURNS TABLE 
AS
                       "
			strSQL += " RETURN
SELECT     lngPKEmployee, blnAEPension, dtmWorkerPostponeDate, lngFKLUPayFrequency, strSalutation, lngFKLUTitle, lngFKLocation, lngFKDepartment, lngFKDivision, strForenames, strSurname, 
                      (CASE WHEN lngFKQEPensionFund IS NOT NULL THEN lngFKQEPensionFund ELSE lngFKAEPensionFund END) AS lngFKPensionFund, lngFKCompany
FROM         dbo.qryReportAELetter1QualifyingPensions() AS qryReportAELetter1QualifyingPensions_1'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Builds the same AE and QE pairing per employee.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'


CREATE FUNCTION [dbo].[qryReportAELetter2QualifyingPensions]
(
)
RETURNS TABLE 
AS
                       "
			strSQL += " RETURN
SELECT     tblEmployee.lngPKEmployee, tblEmployee.lngFKCompany, tblEmployee.strSurname, tblEmployee.strForenames, AE.lngFKPensionFund AS lngFKAEPensionFund, QE.lngFKPensionFund AS lngFKQEPensionFund, tblEmployee.lngFKDivision, tblEmployee.lngFKDepartment, tblEmployee.lngFKLocation, tblEmployee.lngFKLUTitle, 
                      tblEmployee.strSalutation, tblEmployee.lngFKLUPayFrequency, tblEmployee.dtmWorkerPostponeDate, AE.blnAEPension
FROM         tblEmployee LEFT OUTER JOIN
                          (SELECT     tblEmployee_2.lngPKEmployee, tblEmployee_2.blnActiveAEPension, tblEmployeePensionFund.lngFKPensionFund, tblEmployeePensionFund.blnMainPension, tblEmployeePensionFund.blnAEPEnsion
                            FROM          tblEmployee AS tblEmployee_2 INNER JOIN
                                                   tblEmployeePensionFund ON tblEmployee_2.lngPKEmployee = tblEmployeePensionFund.lngFKEmployee
                            WHERE      (tblEmployeePensionFund.blnAEPension = 1)) AS AE ON tblEmployee.lngPKEmployee = AE.lngPKEmployee LEFT OUTER JOIN
                          (SELECT     tblEmployee_1.lngPKEmployee, tblEmployee_1.blnActiveAEPension, tblEmployeePensionFund_1.blnMainPension, tblEmployeePensionFund_1.blnAEPension, 
                                                   tblEmployeePensionFund_1.lngFKPensionFund, tblPensionFund.blnQualifyingScheme
                            FROM          tblEmployee AS tblEmployee_1 INNER JOIN
                                                   tblEmployeePensionFund AS tblEmployeePensionFund_1 ON tblEmployee_1.lngPKEmployee = tblEmployeePensionFund_1.lngFKEmployee INNER JOIN
                                                   tblPensionFund ON tblEmployeePensionFund_1.lngFKPensionFund = tblPensionFund.lngPKPensionFund
                            WHERE      (tblEmployeePensionFund_1.blnMainPension = 1) AND (tblPensionFund.blnQualifyingScheme = 1)) AS QE ON tblEmployee.lngPKEmployee = QE.lngPKEmployee'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Applies the QE-over-AE choice to the rows of qryReportAELetter2QualifyingPensions.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'


CREATE FUNCTION [dbo].[qryReportAELetter2SelectPension]
(
)
RETURNS TABLE 
AS
                       "
			strSQL += " RETURN
SELECT     lngPKEmployee, blnAEPension, dtmWorkerPostponeDate, lngFKLUPayFrequency, strSalutation, lngFKLUTitle, lngFKLocation, lngFKDepartment, lngFKDivision, strForenames, strSurname, 
                      (CASE WHEN lngFKQEPensionFund IS NOT NULL THEN lngFKQEPensionFund ELSE lngFKAEPensionFund END) AS lngFKPensionFund, lngFKCompany
FROM         dbo.qryReportAELetter2QualifyingPensions() AS qryReportAELetter2QualifyingPensions_1'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Builds the same AE and QE pairing per employee.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'


CREATE FUNCTION [dbo].[qryReportAELetter3NonPostponementQualifyingPensions]
(
)
RETURNS TABLE 
AS
                       "
			strSQL += " RETURN
SELECT     tblEmployee.lngPKEmployee, tblEmployee.lngFKCompany, tblEmployee.strSurname, tblEmployee.strForenames, AE.lngFKPensionFund AS lngFKAEPensionFund, QE.lngFKPensionFund AS lngFKQEPensionFund, tblEmployee.lngFKDivision, tblEmployee.lngFKDepartment, tblEmployee.lngFKLocation, tblEmployee.lngFKLUTitle, 
                      tblEmployee.strSalutation, tblEmployee.lngFKLUPayFrequency, tblEmployee.dtmWorkerPostponeDate, AE.blnAEPension
FROM         tblEmployee LEFT OUTER JOIN
                          (SELECT     tblEmployee_2.lngPKEmployee, tblEmployee_2.blnActiveAEPension, tblEmployeePensionFund.lngFKPensionFund, tblEmployeePensionFund.blnMainPension, tblEmployeePensionFund.blnAEPEnsion
                            FROM          tblEmployee AS tblEmployee_2 INNER JOIN
                                                   tblEmployeePensionFund ON tblEmployee_2.lngPKEmployee = tblEmployeePensionFund.lngFKEmployee
                            WHERE      (tblEmployeePensionFund.blnAEPension = 1)) AS AE ON tblEmployee.lngPKEmployee = AE.lngPKEmployee LEFT OUTER JOIN
                          (SELECT     tblEmployee_1.lngPKEmployee, tblEmployee_1.blnActiveAEPension, tblEmployeePensionFund_1.blnMainPension, tblEmployeePensionFund_1.blnAEPension, 
                                                   tblEmployeePensionFund_1.lngFKPensionFund, tblPensionFund.blnQualifyingScheme
                            FROM          tblEmployee AS tblEmployee_1 INNER JOIN
                                                   tblEmployeePensionFund AS tblEmployeePensionFund_1 ON tblEmployee_1.lngPKEmployee = tblEmployeePensionFund_1.lngFKEmployee INNER JOIN
                                                   tblPensionFund ON tblEmployeePensionFund_1.lngFKPensionFund = tblPensionFund.lngPKPensionFund
                            WHERE      (tblEmployeePensionFund_1.blnMainPension = 1) AND (tblPensionFund.blnQualifyingScheme = 1)) AS QE ON tblEmployee.lngPKEmployee = QE.lngPKEmployee'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Applies the QE-over-AE choice to the rows of
			' qryReportAELetter3NonPostponementQualifyingPensions.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'


CREATE FUNCTION [dbo].[qryReportAELetter3NonPostponementSelectPension]
(
)
RETURNS TABLE 
AS
                       "
			strSQL += " RETURN
SELECT     lngPKEmployee, blnAEPension, dtmWorkerPostponeDate, lngFKLUPayFrequency, strSalutation, lngFKLUTitle, lngFKLocation, lngFKDepartment, lngFKDivision, strForenames, strSurname, 
                      (CASE WHEN lngFKQEPensionFund IS NOT NULL THEN lngFKQEPensionFund ELSE lngFKAEPensionFund END) AS lngFKPensionFund, lngFKCompany
FROM         dbo.qryReportAELetter3NonPostponementQualifyingPensions() AS qryReportAELetter3NonPostponementQualifyingPensions_1'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Builds the same AE and QE pairing per employee.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'


CREATE FUNCTION [dbo].[qryReportAELetter4QualifyingPensions]
(
)
RETURNS TABLE 
AS
                       "
			strSQL += " RETURN
SELECT     tblEmployee.lngPKEmployee, tblEmployee.lngFKCompany, tblEmployee.strSurname, tblEmployee.strForenames, AE.lngFKPensionFund AS lngFKAEPensionFund, QE.lngFKPensionFund AS lngFKQEPensionFund, tblEmployee.lngFKDivision, tblEmployee.lngFKDepartment, tblEmployee.lngFKLocation, tblEmployee.lngFKLUTitle, 
                      tblEmployee.strSalutation, tblEmployee.lngFKLUPayFrequency, tblEmployee.dtmWorkerPostponeDate, AE.blnAEPension
FROM         tblEmployee LEFT OUTER JOIN
                          (SELECT     tblEmployee_2.lngPKEmployee, tblEmployee_2.blnActiveAEPension, tblEmployeePensionFund.lngFKPensionFund, tblEmployeePensionFund.blnMainPension, tblEmployeePensionFund.blnAEPEnsion
                            FROM          tblEmployee AS tblEmployee_2 INNER JOIN
                                                   tblEmployeePensionFund ON tblEmployee_2.lngPKEmployee = tblEmployeePensionFund.lngFKEmployee
                            WHERE      (tblEmployeePensionFund.blnAEPension = 1)) AS AE ON tblEmployee.lngPKEmployee = AE.lngPKEmployee LEFT OUTER JOIN
                          (SELECT     tblEmployee_1.lngPKEmployee, tblEmployee_1.blnActiveAEPension, tblEmployeePensionFund_1.blnMainPension, tblEmployeePensionFund_1.blnAEPension, 
                                                   tblEmployeePensionFund_1.lngFKPensionFund, tblPensionFund.blnQualifyingScheme
                            FROM          tblEmployee AS tblEmployee_1 INNER JOIN
                                                   tblEmployeePensionFund AS tblEmployeePensionFund_1 ON tblEmployee_1.lngPKEmployee = tblEmployeePensionFund_1.lngFKEmployee INNER JOIN
                                                   tblPensionFund ON tblEmployeePensionFund_1.lngFKPensionFund = tblPensionFund.lngPKPensionFund
                            WHERE      (tblEmployeePensionFund_1.blnMainPension = 1) AND (tblPensionFund.blnQualifyingScheme = 1)) AS QE ON tblEmployee.lngPKEmployee = QE.lngPKEmployee'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Applies the QE-over-AE choice to the rows of qryReportAELetter4QualifyingPensions.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'


CREATE FUNCTION [dbo].[qryReportAELetter4SelectPension]
(
)
RETURNS TABLE 
AS
                       "
			strSQL += " RETURN
SELECT     lngPKEmployee, blnAEPension, dtmWorkerPostponeDate, lngFKLUPayFrequency, strSalutation, lngFKLUTitle, lngFKLocation, lngFKDepartment, lngFKDivision, strForenames, strSurname, 
                      (CASE WHEN lngFKQEPensionFund IS NOT NULL THEN lngFKQEPensionFund ELSE lngFKAEPensionFund END) AS lngFKPensionFund, lngFKCompany
FROM         dbo.qryReportAELetter4QualifyingPensions() AS qryReportAELetter4QualifyingPensions_1'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' For each standing employee addition whose item is flagged as a pension addition,
			' computes its value. When the item has a positive dblOptionalRate, the value is
			' blnHours times that rate times dblMultiplier; otherwise it is the line's stored
			' dblValue. Example: 10 hours at 12.50 with multiplier 1.5 gives 187.50. The WHERE
			' tests tblAdditionDeduction columns, so lines without a matching item (NULL flags)
			' are dropped despite the RIGHT OUTER JOIN.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'

CREATE FUNCTION [dbo].[qryReportAECostAnalysisCalculateAdditions]
(
)
RETURNS TABLE 
AS
                      "
			strSQL += " RETURN

SELECT        tblEmployeeAdditionDeduction.lngFKEmployee, 
                         CASE WHEN tblAdditionDeduction.dblOptionalRate > 0 THEN ((tblEmployeeAdditionDeduction.blnHours * tblAdditionDeduction.dblOptionalRate) 
                         * tblAdditionDeduction.dblMultiplier) ELSE tblEmployeeAdditionDeduction.dblValue END AS dblValue
FROM            tblAdditionDeduction RIGHT OUTER JOIN
                         tblEmployeeAdditionDeduction ON tblAdditionDeduction.lngPKAdditionDeduction = tblEmployeeAdditionDeduction.lngFKAdditionDeduction
WHERE        (tblAdditionDeduction.blnAddition = ''true'') AND (tblAdditionDeduction.blnPension = ''true'')

'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Lists standing deductions whose item is flagged as a pension deduction, with their
			' stored dblValue and no rate calculation.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'
CREATE FUNCTION [dbo].[qryReportAECostAnalysisCalculateDeductions]
(
)
RETURNS TABLE 
AS
                      "
			strSQL += " RETURN

SELECT        tblEmployeeAdditionDeduction.lngFKEmployee, tblEmployeeAdditionDeduction.dblValue
FROM            tblAdditionDeduction INNER JOIN
                         tblEmployeeAdditionDeduction ON tblAdditionDeduction.lngPKAdditionDeduction = tblEmployeeAdditionDeduction.lngFKAdditionDeduction
WHERE        (tblAdditionDeduction.blnAddition = ''false'') AND (tblAdditionDeduction.blnPension = ''true'')


'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Highest pay key per employee across all statuses.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'


CREATE FUNCTION [dbo].[qryReportAECostAnalysisPayRecord]
(
)
RETURNS TABLE 
AS
                      "
			strSQL += " RETURN

SELECT        lngFKEmployee, MAX(lngPKPay) AS lngPKPay
FROM            tblPay
GROUP BY lngFKEmployee


'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Pairs the additions and deductions above by employee with a FULL OUTER JOIN, so
			' employees with only one kind still appear. ISNULL takes the employee key from
			' whichever side exists and counts the missing side as 0. Example: an addition of
			' 200.00 and a deduction of 50.00 give 150.00; a deduction of 30.00 on its own gives
			' -30.00.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'

CREATE FUNCTION [dbo].[qryReportAECostAnalysisPensionablePayDetail]
(
)
RETURNS TABLE 
AS
                      "
			strSQL += " RETURN

SELECT    ISNULL(qryReportAECostAnalysisCalculateAdditions_1.lngFKEmployee, qryReportAECostAnalysisCalculateDeductions_1.lngFKEmployee) AS lngFKEmployee, (ISNULL(qryReportAECostAnalysisCalculateAdditions_1.dblValue, 0) - ISNULL(qryReportAECostAnalysisCalculateDeductions_1.dblValue, 0)) AS dblValue

FROM            dbo.qryReportAECostAnalysisCalculateAdditions() AS qryReportAECostAnalysisCalculateAdditions_1 FULL OUTER JOIN
                         dbo.qryReportAECostAnalysisCalculateDeductions() AS qryReportAECostAnalysisCalculateDeductions_1 ON 
                         qryReportAECostAnalysisCalculateAdditions_1.lngFKEmployee = qryReportAECostAnalysisCalculateDeductions_1.lngFKEmployee


'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Sums the detail values per employee into dblPensionablePay; it depends on the detail
			' function created just above.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'


CREATE FUNCTION [dbo].[qryReportAECostAnalysisPensionableAddDedsTotal]
(
)
RETURNS TABLE 
AS
                      "
			strSQL += " RETURN

SELECT        lngFKEmployee, SUM(dblValue) as dblPensionablePay
FROM            dbo.qryReportAECostAnalysisPensionablePayDetail() AS qryReportAECostAnalysisPensionablePayDetail_1 GROUP BY lngFKEmployee

'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'



CREATE FUNCTION [dbo].[qryReportFPSSubmissionDetailSub]
(
)
RETURNS TABLE 
AS
                        "
			strSQL += " RETURN
                       
                       
SELECT lngPKPay, lngFKRTILog, CAST(0 AS BIT) AS blnIncludedAsLeaver FROM tblPay  WHERE (lngFKRTILog <> ''-1'' AND lngFKRTILog <> ''0'')  
                    
/*
UNION

SELECT rstPay.lngPKPay, rstEmp.lngFKRTILog AS lngFKRTILog, CAST(1 AS BIT) AS blnIncludedAsLeaver FROM
(SELECT    lngPKEmployee, tblEmployee.strP451CorrelationID AS lngFKRTILog
FROM         tblEmployee
WHERE     (tblEmployee.strP451CorrelationID <> '''') AND (tblEmployee.strP451CorrelationID <> ''-1'') AND (tblEmployee.strP451CorrelationID <> ''0'')) rstEmp

INNER JOIN
(
SELECT     lngFKEmployee, MAX(lngPKPay) AS lngPKPay
FROM         tblEmployee INNER JOIN
                      tblPay ON tblEmployee.lngPKEmployee = tblPay.lngFKEmployee
WHERE     (tblEmployee.strP451CorrelationID <> '''') AND (tblEmployee.strP451CorrelationID <> ''-1'') AND (tblEmployee.strP451CorrelationID <> ''0'')
GROUP BY lngFKEmployee
) rstPay on rstPay.lngFKEmployee = rstEmp.lngPKEmployee*/
'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Lists companies whose blnClosed compares equal to the text False. For a bit column
			' that text converts to 0, so only rows with blnClosed 0 remain, and NULLs are
			' excluded.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'
CREATE FUNCTION [dbo].[qryReportRTIDecStatusCompaniesSub]
(
)
RETURNS TABLE 
AS
                      "
			strSQL += " RETURN

SELECT lngPKCompany, strCompanyName, tblCompany.blnClosed 
FROM tblCompany WHERE tblCompany.blnClosed = ''False'''"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Per company, gives the highest tblRTILog key among rows whose
			' blnDeclarationsSubmitted is True.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'

CREATE FUNCTION [dbo].[qryReportRTIDecStatusSub]
(
)
RETURNS TABLE 
AS
                      "
			strSQL += " RETURN



SELECT        MAX(lngPKRTILog)AS lngPKRTILog, lngFKCompany As lngFKCompany
FROM            tblRTILog
WHERE blnDeclarationsSubmitted = ''True''
GROUP BY lngFKCompany 







'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Returns the log row picked by qryReportRTIDecStatusSub only when its strStatus is S.
			' If that latest row has another status, the company is absent; no earlier row is used
			' in its place.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'

CREATE FUNCTION [dbo].[qryReportRTIDecStatusSuccessfulSub]
(
)
RETURNS TABLE 
AS
                      "
			strSQL += " RETURN

SELECT  tblRTILog.lngFKCompany, tblRTILog.blnDeclarationsSubmitted, tblRTILog.strRTIMessageType, tblRTILog.lngStartPeriod, tblRTILog.lngEndPeriod, tblRTILog.dtmDateSubmitted, tblRTILog.strRTICorrelationID
FROM   dbo.qryReportRTIDecStatusSub() AS qryReportRTIDecStatusSub_1 INNER JOIN
                         tblRTILog ON qryReportRTIDecStatusSub_1.lngPKRTILog = tblRTILog.lngPKRTILog
WHERE tblRTILog.strStatus = ''S'''"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()
			' Per company, sums dblEmploymentAllowance for months from
			' tblConfiguration.lngSSRSStartWM to lngSSRSEndWM inclusive. With one configuration
			' row holding 1 and 6, months 1 to 6 are summed. The CROSS JOIN pairs every EOY row
			' with every configuration row, so each extra configuration row adds the rows it
			' admits again.
			strSQL = "BEGIN
execute dbo.sp_executesql @statement = N'
CREATE FUNCTION [dbo].[qryReportSSRSEOYTotal]
(
)
RETURNS TABLE 
AS
                      "
			strSQL += " RETURN

SELECT        SUM(tblEOYTotal.dblEmploymentAllowance) AS dblSUMEmploymentAllowance, tblEOYTotal.lngFKCompany
FROM            tblEOYTotal CROSS JOIN
                         tblConfiguration
WHERE        (tblEOYTotal.lngMonthNumber >= tblConfiguration.lngSSRSStartWM) AND (tblEOYTotal.lngMonthNumber <= tblConfiguration.lngSSRSEndWM)
GROUP BY tblEOYTotal.lngFKCompany'"
			strSQL += " END"
			vcmd.CommandText = strSQL
			vcmd.ExecuteNonQuery()

#End Region

		Catch ex As SqlClient.SqlException
			' Shows the inner exception's full text when there is one, otherwise the message. The
			' remaining CREATE statements are never sent, and those already run stay in the
			' database, because no transaction wraps them.
			MsgBox(If(ex.InnerException IsNot Nothing, ex.InnerException.ToString, ex.Message))
			' Only this handler sets False; any other exception propagates instead of reaching
			' this point.
			vblnSuccess = False
		Finally
			' Runs on success, after a caught SqlException, and while another exception
			' propagates; in that last case the caller receives the exception, not this value.
			CreateFunctions = vblnSuccess
		End Try


	End Function

End Module
