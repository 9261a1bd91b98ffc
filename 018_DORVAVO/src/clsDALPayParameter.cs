/*
 * Copies the columns of one typed pay row into named parameters on a SqlCommand that the caller
 * supplies, so that the command can write that row to the database. The single method goes through
 * the columns in a fixed sequence and tests each one for null. A null column gets a default for
 * its type: 0, 0.0, false, an empty string or the shared default date. A non-null column passes
 * its row value through unchanged. Only an update also carries the row's key, as @lngPK. The
 * method opens no connection and executes nothing, so the caller creates the command, calls this
 * method once and then runs the command.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
	/// <summary>
	/// clsDALPayParameter contains the SetParameter procedure for the tblPay table.
	/// Created on 10/08/2010 14:31:34
	/// </summary>
	class clsDALPayParameter
	{
		#region SetParameter Procedure
		/// <summary>
		/// SetParameter procedure will set the parameter for SqlCommand for insert, update
		/// </summary>
		/// <param name="rcmd">Pass SqlCommand by reference</param>
		/// <param name="vdrPay">Pass a row of tblPay</param>
		/// <param name="venmSQLOperation">Pass the database operation Database operation Insert, Update, Delete</param>
		/// <returns>true for success</returns>
		public bool SetParameter(ref SqlCommand rcmd, dstPay.tblPayRow vdrPay, clsEnum.enmSQLOperation venmSQLOperation)
		{
			// The flag starts as true and is returned only after every parameter has been added.
			// Both catch blocks rethrow, so the caller gets either true or an exception, never a
			// false result.
			bool blnIsSuccess = true;
			// Parameters are appended to whatever the command already holds, so each command
			// should pass through here only once. If an exception is raised partway, the command
			// keeps the parameters added before the failure. One such case is an ArgumentException
			// from IsNull when a named column is not in the row's table.
			try
			{
				// Only the update case sends the primary key, and every other operation value
				// skips straight to the column parameters. For example, an update with lngPKPay 42
				// gives @lngPK = 42 followed by the column parameters, while any other operation
				// gives the column parameters alone.
				if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
				{
					// lngPKPay is read without an IsNull test. The row must therefore hold a key
					// value before an update, because reading DBNull through the typed property
					// throws instead of yielding 0.
					rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrPay.lngPKPay;
				}

				// Each column is tested with IsNull by name before its typed property is read,
				// because a typed row's property throws when the stored value is DBNull. The
				// string must match the dataset column name exactly, or IsNull throws an
				// ArgumentException that reaches the caller through the catch blocks below.
				if(vdrPay.IsNull("lngFKEmployee"))
				{
					// A missing employee reference is sent as 0, not DBNull. Every Int column
					// below follows the same rule, so once saved, a null value and a real 0 cannot
					// be told apart.
					rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = 0;
				}
				else
				{
					// SqlClient matches parameters by name, so the order of these Add calls does
					// not have to follow the order in the command text or procedure. Only the
					// names and the SqlDbType of each parameter matter.
					rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vdrPay.lngFKEmployee;
				}

				// The division, department and location keys repeat the employee pattern exactly.
				// A value such as 7 is sent as 7, and a null is sent as 0.
				if(vdrPay.IsNull("lngFKDivision"))
				{
					rcmd.Parameters.Add("@lngFKDivision", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngFKDivision", SqlDbType.Int).Value = vdrPay.lngFKDivision;
				}

				if(vdrPay.IsNull("lngFKDepartment"))
				{
					rcmd.Parameters.Add("@lngFKDepartment", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngFKDepartment", SqlDbType.Int).Value = vdrPay.lngFKDepartment;
				}

				if(vdrPay.IsNull("lngFKLocation"))
				{
					rcmd.Parameters.Add("@lngFKLocation", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngFKLocation", SqlDbType.Int).Value = vdrPay.lngFKLocation;
				}

				// The LU-prefixed keys are handled exactly like the FK keys above. A null becomes
				// 0 and any other value passes through, so a stored 12 is sent as 12.
				if(vdrPay.IsNull("lngFKLUTaxYear"))
				{
					rcmd.Parameters.Add("@lngFKLUTaxYear", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngFKLUTaxYear", SqlDbType.Int).Value = vdrPay.lngFKLUTaxYear;
				}

				if(vdrPay.IsNull("lngFKLUPayFrequency"))
				{
					rcmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngFKLUPayFrequency", SqlDbType.Int).Value = vdrPay.lngFKLUPayFrequency;
				}

				if(vdrPay.IsNull("lngFKLUNICode"))
				{
					rcmd.Parameters.Add("@lngFKLUNICode", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngFKLUNICode", SqlDbType.Int).Value = vdrPay.lngFKLUNICode;
				}

				// lngFKLUPaymentMethod is the last of the reference columns at the head of the
				// list. The scalar settings that follow mix Bit and Int types, so each block's
				// SqlDbType has to follow its own column.
				if(vdrPay.IsNull("lngFKLUPaymentMethod"))
				{
					rcmd.Parameters.Add("@lngFKLUPaymentMethod", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngFKLUPaymentMethod", SqlDbType.Int).Value = vdrPay.lngFKLUPaymentMethod;
				}

				// Bit parameters default to false when the column is null, so a null flag and an
				// explicit false reach the database as the same value. For example, a DBNull
				// blnQPayMode is sent as false.
				if(vdrPay.IsNull("blnQPayMode"))
				{
					rcmd.Parameters.Add("@blnQPayMode", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnQPayMode", SqlDbType.Bit).Value = vdrPay.blnQPayMode;
				}

				// lngTaxWM and lngPayWM are plain Int values, not references, but they share the
				// null-to-0 rule.
				if(vdrPay.IsNull("lngTaxWM"))
				{
					rcmd.Parameters.Add("@lngTaxWM", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngTaxWM", SqlDbType.Int).Value = vdrPay.lngTaxWM;
				}

				if(vdrPay.IsNull("lngPayWM"))
				{
					rcmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = vdrPay.lngPayWM;
				}

				// Date columns fall back to clsDefaultColumnValues.dtm_DEFAULT_VALUE instead of
				// DBNull, and every date parameter here uses that same constant. Code that reads
				// these rows back detects a missing date by comparing with the constant. The
				// constant must also lie within the range SqlDbType.DateTime accepts, or the
				// command fails when it runs.
				if(vdrPay.IsNull("dtmPayDate"))
				{
					rcmd.Parameters.Add("@dtmPayDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				}
				else
				{
					rcmd.Parameters.Add("@dtmPayDate", SqlDbType.DateTime).Value = vdrPay.dtmPayDate;
				}

				// The NVarChar parameters are added without a Size, so SqlClient takes the length
				// from the value. A null tax code is sent as a zero-length string, not DBNull.
				if(vdrPay.IsNull("strTaxCode"))
				{
					rcmd.Parameters.Add("@strTaxCode", SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strTaxCode", SqlDbType.NVarChar).Value = vdrPay.strTaxCode;
				}

				// blnCumulativeTaxBasis is copied as a flag on its own. Nothing here compares it
				// with strTaxCode or adjusts it.
				if(vdrPay.IsNull("blnCumulativeTaxBasis"))
				{
					rcmd.Parameters.Add("@blnCumulativeTaxBasis", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnCumulativeTaxBasis", SqlDbType.Bit).Value = vdrPay.blnCumulativeTaxBasis;
				}

				// blnDirector and dtmDirectorDate are defaulted separately, so a row whose flag is
				// false can still send a real director date, and a true flag can go with the
				// default date.
				if(vdrPay.IsNull("blnDirector"))
				{
					rcmd.Parameters.Add("@blnDirector", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnDirector", SqlDbType.Bit).Value = vdrPay.blnDirector;
				}

				if(vdrPay.IsNull("dtmDirectorDate"))
				{
					rcmd.Parameters.Add("@dtmDirectorDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				}
				else
				{
					rcmd.Parameters.Add("@dtmDirectorDate", SqlDbType.DateTime).Value = vdrPay.dtmDirectorDate;
				}

				// Float parameters map to SQL float, an 8-byte value matching the row's double
				// properties. The null default is written as 0.0 so that the boxed value is a
				// double like the non-null case. For example, 1234.56 is sent as 1234.56 and
				// DBNull as 0.0.
				if(vdrPay.IsNull("dblBFNIEarnings"))
				{
					rcmd.Parameters.Add("@dblBFNIEarnings", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblBFNIEarnings", SqlDbType.Float).Value = vdrPay.dblBFNIEarnings;
				}

				if(vdrPay.IsNull("dblBFNIGrs"))
				{
					rcmd.Parameters.Add("@dblBFNIGrs", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblBFNIGrs", SqlDbType.Float).Value = vdrPay.dblBFNIGrs;
				}

				// The four BF amounts that follow (SSP, SMP, SPP, SAP) are independent copies.
				// None is derived from the current-period amounts of the same names set further
				// down.
				if(vdrPay.IsNull("dblBFSSP"))
				{
					rcmd.Parameters.Add("@dblBFSSP", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblBFSSP", SqlDbType.Float).Value = vdrPay.dblBFSSP;
				}

				if(vdrPay.IsNull("dblBFSMP"))
				{
					rcmd.Parameters.Add("@dblBFSMP", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblBFSMP", SqlDbType.Float).Value = vdrPay.dblBFSMP;
				}

				if(vdrPay.IsNull("dblBFSPP"))
				{
					rcmd.Parameters.Add("@dblBFSPP", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblBFSPP", SqlDbType.Float).Value = vdrPay.dblBFSPP;
				}

				if(vdrPay.IsNull("dblBFSAP"))
				{
					rcmd.Parameters.Add("@dblBFSAP", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblBFSAP", SqlDbType.Float).Value = vdrPay.dblBFSAP;
				}

				if(vdrPay.IsNull("dblBFSLoan"))
				{
					rcmd.Parameters.Add("@dblBFSLoan", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblBFSLoan", SqlDbType.Float).Value = vdrPay.dblBFSLoan;
				}

				if(vdrPay.IsNull("dblBFWFTC"))
				{
					rcmd.Parameters.Add("@dblBFWFTC", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblBFWFTC", SqlDbType.Float).Value = vdrPay.dblBFWFTC;
				}

				// The P45 gross and tax values are copied as two separate Float parameters with no
				// relation enforced between them.
				if(vdrPay.IsNull("dblP45GP"))
				{
					rcmd.Parameters.Add("@dblP45GP", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblP45GP", SqlDbType.Float).Value = vdrPay.dblP45GP;
				}

				if(vdrPay.IsNull("dblP45Tax"))
				{
					rcmd.Parameters.Add("@dblP45Tax", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblP45Tax", SqlDbType.Float).Value = vdrPay.dblP45Tax;
				}

				// dblBFGP, dblBFTax, dblBFKTax and dblBFRound are each copied on their own. This
				// method computes no totals, so any sum over them is left to the code that reads
				// the row.
				if(vdrPay.IsNull("dblBFGP"))
				{
					rcmd.Parameters.Add("@dblBFGP", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblBFGP", SqlDbType.Float).Value = vdrPay.dblBFGP;
				}

				if(vdrPay.IsNull("dblBFTax"))
				{
					rcmd.Parameters.Add("@dblBFTax", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblBFTax", SqlDbType.Float).Value = vdrPay.dblBFTax;
				}

				if(vdrPay.IsNull("dblBFKTax"))
				{
					rcmd.Parameters.Add("@dblBFKTax", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblBFKTax", SqlDbType.Float).Value = vdrPay.dblBFKTax;
				}

				if(vdrPay.IsNull("dblBFRound"))
				{
					rcmd.Parameters.Add("@dblBFRound", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblBFRound", SqlDbType.Float).Value = vdrPay.dblBFRound;
				}

				// dblBFHolsTaken is a Float, so fractional amounts such as 2.5 pass through
				// without truncation.
				if(vdrPay.IsNull("dblBFHolsTaken"))
				{
					rcmd.Parameters.Add("@dblBFHolsTaken", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblBFHolsTaken", SqlDbType.Float).Value = vdrPay.dblBFHolsTaken;
				}

				// The three basic-pay values are stored exactly as given, and dblBasicPay is not
				// recalculated from hours and rate. For example, 37.5 hours at 10.0 with a stored
				// pay of 300.0 is saved as 300.0.
				if(vdrPay.IsNull("dblBasicHrs"))
				{
					rcmd.Parameters.Add("@dblBasicHrs", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblBasicHrs", SqlDbType.Float).Value = vdrPay.dblBasicHrs;
				}

				if(vdrPay.IsNull("dblBasicRate"))
				{
					rcmd.Parameters.Add("@dblBasicRate", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblBasicRate", SqlDbType.Float).Value = vdrPay.dblBasicRate;
				}

				if(vdrPay.IsNull("dblBasicPay"))
				{
					rcmd.Parameters.Add("@dblBasicPay", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblBasicPay", SqlDbType.Float).Value = vdrPay.dblBasicPay;
				}

				// Days worked and days in period are copied independently, and both become 0.0
				// when null. Any ratio between them is left to the code that reads them back.
				if(vdrPay.IsNull("dblProRataDaysWorked"))
				{
					rcmd.Parameters.Add("@dblProRataDaysWorked", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblProRataDaysWorked", SqlDbType.Float).Value = vdrPay.dblProRataDaysWorked;
				}

				if(vdrPay.IsNull("dblProRataDaysInPeriod"))
				{
					rcmd.Parameters.Add("@dblProRataDaysInPeriod", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblProRataDaysInPeriod", SqlDbType.Float).Value = vdrPay.dblProRataDaysInPeriod;
				}

				// lngSSPDays, lngSSPStdDays and lngSSPBasicAdj are Int, while the SSP amounts
				// around them are Float. Changing one block's type must follow that column's own
				// type, not its neighbours'.
				if(vdrPay.IsNull("lngSSPDays"))
				{
					rcmd.Parameters.Add("@lngSSPDays", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngSSPDays", SqlDbType.Int).Value = vdrPay.lngSSPDays;
				}

				if(vdrPay.IsNull("dblSSPAmount"))
				{
					rcmd.Parameters.Add("@dblSSPAmount", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblSSPAmount", SqlDbType.Float).Value = vdrPay.dblSSPAmount;
				}

				if(vdrPay.IsNull("lngSSPStdDays"))
				{
					rcmd.Parameters.Add("@lngSSPStdDays", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngSSPStdDays", SqlDbType.Int).Value = vdrPay.lngSSPStdDays;
				}

				if(vdrPay.IsNull("lngSSPBasicAdj"))
				{
					rcmd.Parameters.Add("@lngSSPBasicAdj", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngSSPBasicAdj", SqlDbType.Int).Value = vdrPay.lngSSPBasicAdj;
				}

				// The period amounts dblSSP, dblSMP, dblSPP and dblSAP are sent as stored, each
				// with a 0.0 default.
				if(vdrPay.IsNull("dblSSP"))
				{
					rcmd.Parameters.Add("@dblSSP", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblSSP", SqlDbType.Float).Value = vdrPay.dblSSP;
				}

				if(vdrPay.IsNull("dblSMP"))
				{
					rcmd.Parameters.Add("@dblSMP", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblSMP", SqlDbType.Float).Value = vdrPay.dblSMP;
				}

				if(vdrPay.IsNull("dblSPP"))
				{
					rcmd.Parameters.Add("@dblSPP", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblSPP", SqlDbType.Float).Value = vdrPay.dblSPP;
				}

				if(vdrPay.IsNull("dblSAP"))
				{
					rcmd.Parameters.Add("@dblSAP", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblSAP", SqlDbType.Float).Value = vdrPay.dblSAP;
				}

				// dblSMPReclaim sits apart from the SPP, SAP and OSPP reclaim columns added
				// further down. All of them use the same Float 0.0 rule.
				if(vdrPay.IsNull("dblSMPReclaim"))
				{
					rcmd.Parameters.Add("@dblSMPReclaim", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblSMPReclaim", SqlDbType.Float).Value = vdrPay.dblSMPReclaim;
				}

				// dblHolDays is Float, so half days such as 0.5 are kept.
				if(vdrPay.IsNull("dblHolDays"))
				{
					rcmd.Parameters.Add("@dblHolDays", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblHolDays", SqlDbType.Float).Value = vdrPay.dblHolDays;
				}

				// blnCalculateStudentLoan and dblSLoanDedn are sent independently. A false flag
				// with a non-zero deduction is saved as it stands.
				if(vdrPay.IsNull("blnCalculateStudentLoan"))
				{
					rcmd.Parameters.Add("@blnCalculateStudentLoan", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnCalculateStudentLoan", SqlDbType.Bit).Value = vdrPay.blnCalculateStudentLoan;
				}

				if(vdrPay.IsNull("dblSLoanDedn"))
				{
					rcmd.Parameters.Add("@dblSLoanDedn", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblSLoanDedn", SqlDbType.Float).Value = vdrPay.dblSLoanDedn;
				}

				if(vdrPay.IsNull("dblNICars"))
				{
					rcmd.Parameters.Add("@dblNICars", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblNICars", SqlDbType.Float).Value = vdrPay.dblNICars;
				}

				// dblTaxGrs is copied separately from dblBFTaxGrs further down, and neither is
				// added into the other here.
				if(vdrPay.IsNull("dblTaxGrs"))
				{
					rcmd.Parameters.Add("@dblTaxGrs", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblTaxGrs", SqlDbType.Float).Value = vdrPay.dblTaxGrs;
				}

				// dblNIEE, dblNIER and dblNITotal are each copied as stored, and the total is not
				// derived from the other two. For example, 50.0 and 60.0 with a stored total of
				// 110.0 save 110.0, and whatever total the row holds is what gets written.
				if(vdrPay.IsNull("dblNIEE"))
				{
					rcmd.Parameters.Add("@dblNIEE", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblNIEE", SqlDbType.Float).Value = vdrPay.dblNIEE;
				}

				if(vdrPay.IsNull("dblNIER"))
				{
					rcmd.Parameters.Add("@dblNIER", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblNIER", SqlDbType.Float).Value = vdrPay.dblNIER;
				}

				if(vdrPay.IsNull("dblNITotal"))
				{
					rcmd.Parameters.Add("@dblNITotal", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblNITotal", SqlDbType.Float).Value = vdrPay.dblNITotal;
				}

				// The rebate and refund amounts for each side are four separate Float parameters,
				// with the same 0.0 default.
				if(vdrPay.IsNull("dblNIEeRebate"))
				{
					rcmd.Parameters.Add("@dblNIEeRebate", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblNIEeRebate", SqlDbType.Float).Value = vdrPay.dblNIEeRebate;
				}

				if(vdrPay.IsNull("dblNIErRebate"))
				{
					rcmd.Parameters.Add("@dblNIErRebate", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblNIErRebate", SqlDbType.Float).Value = vdrPay.dblNIErRebate;
				}

				// dblTax is a single Float parameter, with no rounding applied here.
				if(vdrPay.IsNull("dblTax"))
				{
					rcmd.Parameters.Add("@dblTax", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblTax", SqlDbType.Float).Value = vdrPay.dblTax;
				}

				if(vdrPay.IsNull("dblNIEeRefund"))
				{
					rcmd.Parameters.Add("@dblNIEeRefund", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblNIEeRefund", SqlDbType.Float).Value = vdrPay.dblNIEeRefund;
				}

				if(vdrPay.IsNull("dblNIErRefund"))
				{
					rcmd.Parameters.Add("@dblNIErRefund", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblNIErRefund", SqlDbType.Float).Value = vdrPay.dblNIErRefund;
				}

				// strNIRefundNICode is the second NVarChar column; a null becomes an empty string,
				// like strTaxCode.
				if(vdrPay.IsNull("strNIRefundNICode"))
				{
					rcmd.Parameters.Add("@strNIRefundNICode", SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strNIRefundNICode", SqlDbType.NVarChar).Value = vdrPay.strNIRefundNICode;
				}

				// Net pay, pay for period and pay CF are stored as given, and no relation between
				// gross, deductions and net is enforced in this method.
				if(vdrPay.IsNull("dblNetPay"))
				{
					rcmd.Parameters.Add("@dblNetPay", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblNetPay", SqlDbType.Float).Value = vdrPay.dblNetPay;
				}

				if(vdrPay.IsNull("dblPayForPeriod"))
				{
					rcmd.Parameters.Add("@dblPayForPeriod", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblPayForPeriod", SqlDbType.Float).Value = vdrPay.dblPayForPeriod;
				}

				if(vdrPay.IsNull("dblPayCF"))
				{
					rcmd.Parameters.Add("@dblPayCF", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblPayCF", SqlDbType.Float).Value = vdrPay.dblPayCF;
				}

				// lngCFPeriods is an Int count. A null becomes 0, the same value as an explicit
				// zero periods.
				if(vdrPay.IsNull("lngCFPeriods"))
				{
					rcmd.Parameters.Add("@lngCFPeriods", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngCFPeriods", SqlDbType.Int).Value = vdrPay.lngCFPeriods;
				}

				// dblKTaxUnpaid follows the Float pattern; null is sent as 0.0.
				if(vdrPay.IsNull("dblKTaxUnpaid"))
				{
					rcmd.Parameters.Add("@dblKTaxUnpaid", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblKTaxUnpaid", SqlDbType.Float).Value = vdrPay.dblKTaxUnpaid;
				}

				// dblGrossPay is copied as stored. It is not compared with dblBFGrossPay or
				// dblCFGrossPay, which are sent further down.
				if(vdrPay.IsNull("dblGrossPay"))
				{
					rcmd.Parameters.Add("@dblGrossPay", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblGrossPay", SqlDbType.Float).Value = vdrPay.dblGrossPay;
				}

				if(vdrPay.IsNull("dblTaxCredits"))
				{
					rcmd.Parameters.Add("@dblTaxCredits", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblTaxCredits", SqlDbType.Float).Value = vdrPay.dblTaxCredits;
				}

				// Pension and other deductions stay as two separate amounts; no combined deduction
				// figure is built here.
				if(vdrPay.IsNull("dblPensionDeductions"))
				{
					rcmd.Parameters.Add("@dblPensionDeductions", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblPensionDeductions", SqlDbType.Float).Value = vdrPay.dblPensionDeductions;
				}

				if(vdrPay.IsNull("dblOtherDeductions"))
				{
					rcmd.Parameters.Add("@dblOtherDeductions", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblOtherDeductions", SqlDbType.Float).Value = vdrPay.dblOtherDeductions;
				}

				// dblCFRound pairs by name with dblBFRound above, but each is taken from its own
				// column.
				if(vdrPay.IsNull("dblCFRound"))
				{
					rcmd.Parameters.Add("@dblCFRound", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblCFRound", SqlDbType.Float).Value = vdrPay.dblCFRound;
				}

				// lngNoWksPay is an Int; a null becomes 0.
				if(vdrPay.IsNull("lngNoWksPay"))
				{
					rcmd.Parameters.Add("@lngNoWksPay", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngNoWksPay", SqlDbType.Int).Value = vdrPay.lngNoWksPay;
				}

				// blnGrossToNet and blnExactNICMethod are method-choice flags copied as Bit. A
				// null reads as false, so it selects whatever false means to the code that later
				// reads the row.
				if(vdrPay.IsNull("blnGrossToNet"))
				{
					rcmd.Parameters.Add("@blnGrossToNet", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnGrossToNet", SqlDbType.Bit).Value = vdrPay.blnGrossToNet;
				}

				if(vdrPay.IsNull("blnExactNICMethod"))
				{
					rcmd.Parameters.Add("@blnExactNICMethod", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnExactNICMethod", SqlDbType.Bit).Value = vdrPay.blnExactNICMethod;
				}

				// lngPayStatus is an Int code; a null is saved as 0, the same as a real status of
				// 0.
				if(vdrPay.IsNull("lngPayStatus"))
				{
					rcmd.Parameters.Add("@lngPayStatus", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngPayStatus", SqlDbType.Int).Value = vdrPay.lngPayStatus;
				}

				// The First, Previous and Next keys are defaulted to 0 independently. A row can
				// therefore save a Next link without a Previous one, and no consistency between
				// the three is checked here.
				if(vdrPay.IsNull("lngFKPayBackProcessFirst"))
				{
					rcmd.Parameters.Add("@lngFKPayBackProcessFirst", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngFKPayBackProcessFirst", SqlDbType.Int).Value = vdrPay.lngFKPayBackProcessFirst;
				}

				if(vdrPay.IsNull("lngFKPayBackProcessPrevious"))
				{
					rcmd.Parameters.Add("@lngFKPayBackProcessPrevious", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngFKPayBackProcessPrevious", SqlDbType.Int).Value = vdrPay.lngFKPayBackProcessPrevious;
				}

				if(vdrPay.IsNull("lngFKPayBackProcessNext"))
				{
					rcmd.Parameters.Add("@lngFKPayBackProcessNext", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngFKPayBackProcessNext", SqlDbType.Int).Value = vdrPay.lngFKPayBackProcessNext;
				}

				// The creation date comes from the row like any other column and is not stamped
				// with the current time here. A row without one is saved with the default date
				// constant.
				if(vdrPay.IsNull("dtmCreationDate"))
				{
					rcmd.Parameters.Add("@dtmCreationDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				}
				else
				{
					rcmd.Parameters.Add("@dtmCreationDate", SqlDbType.DateTime).Value = vdrPay.dtmCreationDate;
				}

				// blnPrintAssistantRecord is a plain flag with the false default.
				if(vdrPay.IsNull("blnPrintAssistantRecord"))
				{
					rcmd.Parameters.Add("@blnPrintAssistantRecord", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnPrintAssistantRecord", SqlDbType.Bit).Value = vdrPay.blnPrintAssistantRecord;
				}

				// The SPP and SAP reclaim amounts follow the same Float rule as dblSMPReclaim
				// earlier.
				if(vdrPay.IsNull("dblSPPReclaim"))
				{
					rcmd.Parameters.Add("@dblSPPReclaim", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblSPPReclaim", SqlDbType.Float).Value = vdrPay.dblSPPReclaim;
				}

				if(vdrPay.IsNull("dblSAPReclaim"))
				{
					rcmd.Parameters.Add("@dblSAPReclaim", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblSAPReclaim", SqlDbType.Float).Value = vdrPay.dblSAPReclaim;
				}

				// dblHolidayPayCredits is Float and is sent as stored, with 0.0 for null.
				if(vdrPay.IsNull("dblHolidayPayCredits"))
				{
					rcmd.Parameters.Add("@dblHolidayPayCredits", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblHolidayPayCredits", SqlDbType.Float).Value = vdrPay.dblHolidayPayCredits;
				}

				// blnReportsIgnore is stored only as a flag; this method does not act on it.
				if(vdrPay.IsNull("blnReportsIgnore"))
				{
					rcmd.Parameters.Add("@blnReportsIgnore", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnReportsIgnore", SqlDbType.Bit).Value = vdrPay.blnReportsIgnore;
				}

				// dblCFHolsTaken and dblHolAllowance are independent values; no remaining-holiday
				// figure is computed from them here.
				if(vdrPay.IsNull("dblCFHolsTaken"))
				{
					rcmd.Parameters.Add("@dblCFHolsTaken", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblCFHolsTaken", SqlDbType.Float).Value = vdrPay.dblCFHolsTaken;
				}

				if(vdrPay.IsNull("dblHolAllowance"))
				{
					rcmd.Parameters.Add("@dblHolAllowance", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblHolAllowance", SqlDbType.Float).Value = vdrPay.dblHolAllowance;
				}

				// blnHolidayHours is a Bit flag with the false default, like the other flags.
				if(vdrPay.IsNull("blnHolidayHours"))
				{
					rcmd.Parameters.Add("@blnHolidayHours", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnHolidayHours", SqlDbType.Bit).Value = vdrPay.blnHolidayHours;
				}

				// The two CF to-date totals are stored as given, with 0.0 when null.
				if(vdrPay.IsNull("dblCFTotalFreePayTD"))
				{
					rcmd.Parameters.Add("@dblCFTotalFreePayTD", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblCFTotalFreePayTD", SqlDbType.Float).Value = vdrPay.dblCFTotalFreePayTD;
				}

				if(vdrPay.IsNull("dblCFTotalTaxablePayTD"))
				{
					rcmd.Parameters.Add("@dblCFTotalTaxablePayTD", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblCFTotalTaxablePayTD", SqlDbType.Float).Value = vdrPay.dblCFTotalTaxablePayTD;
				}

				// dblBFTaxGrs follows the Float pattern and is independent of dblTaxGrs.
				if(vdrPay.IsNull("dblBFTaxGrs"))
				{
					rcmd.Parameters.Add("@dblBFTaxGrs", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblBFTaxGrs", SqlDbType.Float).Value = vdrPay.dblBFTaxGrs;
				}

				// lngNIRecalcFromPeriod is an Int; a null becomes 0.
				if(vdrPay.IsNull("lngNIRecalcFromPeriod"))
				{
					rcmd.Parameters.Add("@lngNIRecalcFromPeriod", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngNIRecalcFromPeriod", SqlDbType.Int).Value = vdrPay.lngNIRecalcFromPeriod;
				}

				// The five printed flags, from blnPayslipPrinted through blnP45Printed, each
				// default to false on their own. A null flag therefore saves as not printed.
				if(vdrPay.IsNull("blnPayslipPrinted"))
				{
					rcmd.Parameters.Add("@blnPayslipPrinted", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnPayslipPrinted", SqlDbType.Bit).Value = vdrPay.blnPayslipPrinted;
				}

				if(vdrPay.IsNull("blnP11NIPrinted"))
				{
					rcmd.Parameters.Add("@blnP11NIPrinted", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnP11NIPrinted", SqlDbType.Bit).Value = vdrPay.blnP11NIPrinted;
				}

				if(vdrPay.IsNull("blnP11TaxPrinted"))
				{
					rcmd.Parameters.Add("@blnP11TaxPrinted", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnP11TaxPrinted", SqlDbType.Bit).Value = vdrPay.blnP11TaxPrinted;
				}

				if(vdrPay.IsNull("blnP11ComboPrinted"))
				{
					rcmd.Parameters.Add("@blnP11ComboPrinted", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnP11ComboPrinted", SqlDbType.Bit).Value = vdrPay.blnP11ComboPrinted;
				}

				if(vdrPay.IsNull("blnP45Printed"))
				{
					rcmd.Parameters.Add("@blnP45Printed", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnP45Printed", SqlDbType.Bit).Value = vdrPay.blnP45Printed;
				}

				// blnFinalPayment is copied as a flag; this method applies no other change on
				// account of it.
				if(vdrPay.IsNull("blnFinalPayment"))
				{
					rcmd.Parameters.Add("@blnFinalPayment", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnFinalPayment", SqlDbType.Bit).Value = vdrPay.blnFinalPayment;
				}

				// strPayslipMessage is NVarChar with no Size, so the parameter length matches the
				// message text and a null becomes an empty string.
				if(vdrPay.IsNull("strPayslipMessage"))
				{
					rcmd.Parameters.Add("@strPayslipMessage", SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strPayslipMessage", SqlDbType.NVarChar).Value = vdrPay.strPayslipMessage;
				}

				// lngChequeNumber is an Int, so a null is saved as cheque number 0.
				if(vdrPay.IsNull("lngChequeNumber"))
				{
					rcmd.Parameters.Add("@lngChequeNumber", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngChequeNumber", SqlDbType.Int).Value = vdrPay.lngChequeNumber;
				}

				// The BF and CF gross pay values are separate parameters. Neither is computed from
				// dblGrossPay in this method.
				if(vdrPay.IsNull("dblBFGrossPay"))
				{
					rcmd.Parameters.Add("@dblBFGrossPay", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblBFGrossPay", SqlDbType.Float).Value = vdrPay.dblBFGrossPay;
				}

				if(vdrPay.IsNull("dblCFGrossPay"))
				{
					rcmd.Parameters.Add("@dblCFGrossPay", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblCFGrossPay", SqlDbType.Float).Value = vdrPay.dblCFGrossPay;
				}

				// The OSPP amount, its reclaim and its BF value follow the same Float pattern as
				// the other statutory amounts.
				if(vdrPay.IsNull("dblOSPP"))
				{
					rcmd.Parameters.Add("@dblOSPP", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblOSPP", SqlDbType.Float).Value = vdrPay.dblOSPP;
				}

				if(vdrPay.IsNull("dblOSPPReclaim"))
				{
					rcmd.Parameters.Add("@dblOSPPReclaim", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblOSPPReclaim", SqlDbType.Float).Value = vdrPay.dblOSPPReclaim;
				}

				if(vdrPay.IsNull("dblBFOSPP"))
				{
					rcmd.Parameters.Add("@dblBFOSPP", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblBFOSPP", SqlDbType.Float).Value = vdrPay.dblBFOSPP;
				}

				// blnDirectorsNIApplied is a separate flag from blnDirector; each is defaulted on
				// its own.
				if(vdrPay.IsNull("blnDirectorsNIApplied"))
				{
					rcmd.Parameters.Add("@blnDirectorsNIApplied", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnDirectorsNIApplied", SqlDbType.Bit).Value = vdrPay.blnDirectorsNIApplied;
				}

				// lngFKRTILog is an Int reference; a null becomes 0.
				if(vdrPay.IsNull("lngFKRTILog"))
				{
					rcmd.Parameters.Add("@lngFKRTILog", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngFKRTILog", SqlDbType.Int).Value = vdrPay.lngFKRTILog;
				}

				// strBACSReference is the only NChar parameter; the other strings are NVarChar.
				// NChar is a fixed-length type, and with no Size set the length follows the value;
				// a null becomes an empty string.
				if(vdrPay.IsNull("strBACSReference"))
				{
					rcmd.Parameters.Add("@strBACSReference", SqlDbType.NChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strBACSReference", SqlDbType.NChar).Value = vdrPay.strBACSReference;
				}

				// dblQEPRP is a plain Float amount with the 0.0 default.
				if(vdrPay.IsNull("dblQEPRP"))
				{
					rcmd.Parameters.Add("@dblQEPRP", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblQEPRP", SqlDbType.Float).Value = vdrPay.dblQEPRP;
				}

				// The four deduction columns cover each pairing of the Tax and NIC markers in
				// their names. Each is a separate Float parameter, and no total across them is
				// formed here.
				if(vdrPay.IsNull("dblDedTaxNIC"))
				{
					rcmd.Parameters.Add("@dblDedTaxNIC", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblDedTaxNIC", SqlDbType.Float).Value = vdrPay.dblDedTaxNIC;
				}

				if(vdrPay.IsNull("dblDedNoTaxNIC"))
				{
					rcmd.Parameters.Add("@dblDedNoTaxNIC", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblDedNoTaxNIC", SqlDbType.Float).Value = vdrPay.dblDedNoTaxNIC;
				}

				if(vdrPay.IsNull("dblDedTaxNoNIC"))
				{
					rcmd.Parameters.Add("@dblDedTaxNoNIC", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblDedTaxNoNIC", SqlDbType.Float).Value = vdrPay.dblDedTaxNoNIC;
				}

				if(vdrPay.IsNull("dblDedNoTaxNoNIC"))
				{
					rcmd.Parameters.Add("@dblDedNoTaxNoNIC", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblDedNoTaxNoNIC", SqlDbType.Float).Value = vdrPay.dblDedNoTaxNoNIC;
				}

				// The column and parameter names are used here exactly as spelled in the strings.
				// The IsNull string, the typed property and the parameter name have to agree with
				// the dataset and the command, so a name changed in only one of those places
				// breaks the lookup.
				if(vdrPay.IsNull("dblUKlessForiegnTaxDeduction"))
				{
					rcmd.Parameters.Add("@dblUKlessForiegnTaxDeduction", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblUKlessForiegnTaxDeduction", SqlDbType.Float).Value = vdrPay.dblUKlessForiegnTaxDeduction;
				}

				if(vdrPay.IsNull("blnForiegnTaxDeduction"))
				{
					rcmd.Parameters.Add("@blnForiegnTaxDeduction", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnForiegnTaxDeduction", SqlDbType.Bit).Value = vdrPay.blnForiegnTaxDeduction;
				}

				// dblBFUKlessForiegnTaxDeduction and dblBFForeignTax are copied separately from
				// the current-period foreign tax values above.
				if(vdrPay.IsNull("dblBFUKlessForiegnTaxDeduction"))
				{
					rcmd.Parameters.Add("@dblBFUKlessForiegnTaxDeduction", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblBFUKlessForiegnTaxDeduction", SqlDbType.Float).Value = vdrPay.dblBFUKlessForiegnTaxDeduction;
				}

				if(vdrPay.IsNull("dblBFForeignTax"))
				{
					rcmd.Parameters.Add("@dblBFForeignTax", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblBFForeignTax", SqlDbType.Float).Value = vdrPay.dblBFForeignTax;
				}

				// dblQualifyingEarnings follows the Float pattern; null is sent as 0.0.
				if(vdrPay.IsNull("dblQualifyingEarnings"))
				{
					rcmd.Parameters.Add("@dblQualifyingEarnings", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblQualifyingEarnings", SqlDbType.Float).Value = vdrPay.dblQualifyingEarnings;
				}

				// The two reason codes are Int and default to 0, so a reason of 0 and no reason
				// look the same once saved.
				if(vdrPay.IsNull("lngLateSubmissionReason"))
				{
					rcmd.Parameters.Add("@lngLateSubmissionReason", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngLateSubmissionReason", SqlDbType.Int).Value = vdrPay.lngLateSubmissionReason;
				}

				if(vdrPay.IsNull("lngAEContZeroReason"))
				{
					rcmd.Parameters.Add("@lngAEContZeroReason", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngAEContZeroReason", SqlDbType.Int).Value = vdrPay.lngAEContZeroReason;
				}

				// The two ErNIC amounts are separate Float parameters; neither is derived from the
				// other.
				if(vdrPay.IsNull("dblErNICSaving"))
				{
					rcmd.Parameters.Add("@dblErNICSaving", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblErNICSaving", SqlDbType.Float).Value = vdrPay.dblErNICSaving;
				}

				if(vdrPay.IsNull("dblErNICReinvestment"))
				{
					rcmd.Parameters.Add("@dblErNICReinvestment", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblErNICReinvestment", SqlDbType.Float).Value = vdrPay.dblErNICReinvestment;
				}

				// The starter and leaver flags are independent. A row can send both as true, and
				// this method does not object.
				if(vdrPay.IsNull("blnStarterInPeriod"))
				{
					rcmd.Parameters.Add("@blnStarterInPeriod", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnStarterInPeriod", SqlDbType.Bit).Value = vdrPay.blnStarterInPeriod;
				}

				if(vdrPay.IsNull("blnLeaverInPeriod"))
				{
					rcmd.Parameters.Add("@blnLeaverInPeriod", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnLeaverInPeriod", SqlDbType.Bit).Value = vdrPay.blnLeaverInPeriod;
				}

				// The PRP start and end dates default separately to the shared date constant.
				// Nothing checks that the start comes before the end.
				if(vdrPay.IsNull("dtmPRPStartDate"))
				{
					rcmd.Parameters.Add("@dtmPRPStartDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				}
				else
				{
					rcmd.Parameters.Add("@dtmPRPStartDate", SqlDbType.DateTime).Value = vdrPay.dtmPRPStartDate;
				}

				if(vdrPay.IsNull("dtmPRPEndDate"))
				{
					rcmd.Parameters.Add("@dtmPRPEndDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				}
				else
				{
					rcmd.Parameters.Add("@dtmPRPEndDate", SqlDbType.DateTime).Value = vdrPay.dtmPRPEndDate;
				}

				// The three SharedPL amounts follow the Float pattern, each with its own 0.0
				// default.
				if(vdrPay.IsNull("dblSharedPL"))
				{
					rcmd.Parameters.Add("@dblSharedPL", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblSharedPL", SqlDbType.Float).Value = vdrPay.dblSharedPL;
				}

				if(vdrPay.IsNull("dblBFSharedPL"))
				{
					rcmd.Parameters.Add("@dblBFSharedPL", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblBFSharedPL", SqlDbType.Float).Value = vdrPay.dblBFSharedPL;
				}

				if(vdrPay.IsNull("dblSharedPLReclaim"))
				{
					rcmd.Parameters.Add("@dblSharedPLReclaim", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblSharedPLReclaim", SqlDbType.Float).Value = vdrPay.dblSharedPLReclaim;
				}

				// dtmDatePayslipEmailed uses the same default date constant, so an unsent payslip
				// is marked by that constant, not by DBNull.
				if(vdrPay.IsNull("dtmDatePayslipEmailed"))
				{
					rcmd.Parameters.Add("@dtmDatePayslipEmailed", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				}
				else
				{
					rcmd.Parameters.Add("@dtmDatePayslipEmailed", SqlDbType.DateTime).Value = vdrPay.dtmDatePayslipEmailed;
				}

				// lngWPKPay, lngWFKEmployee and lngWFKPortalRegistration are the only BigInt
				// parameters. They carry 64-bit values, unlike the Int keys elsewhere in this
				// method.
				if(vdrPay.IsNull("lngWPKPay"))
				{
					rcmd.Parameters.Add("@lngWPKPay", SqlDbType.BigInt).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngWPKPay", SqlDbType.BigInt).Value = vdrPay.lngWPKPay;
				}

				// The lngenm columns are Int codes that default to 0, so 0 also stands for an
				// unset value in each of them.
				if(vdrPay.IsNull("lngenmPortalRowStatus"))
				{
					rcmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = vdrPay.lngenmPortalRowStatus;
				}

				// dtmUpdateContributionSubmissionsSent gets the shared default date when null,
				// like the other date columns.
				if(vdrPay.IsNull("dtmUpdateContributionSubmissionsSent"))
				{
					rcmd.Parameters.Add("@dtmUpdateContributionSubmissionsSent", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				}
				else
				{
					rcmd.Parameters.Add("@dtmUpdateContributionSubmissionsSent", SqlDbType.DateTime).Value = vdrPay.dtmUpdateContributionSubmissionsSent;
				}

				if(vdrPay.IsNull("lngenmPRPDefinition"))
				{
					rcmd.Parameters.Add("@lngenmPRPDefinition", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngenmPRPDefinition", SqlDbType.Int).Value = vdrPay.lngenmPRPDefinition;
				}

				// dblPensionablePay is sent as stored; it is not derived from dblGrossPay or
				// dblPensionDeductions here.
				if(vdrPay.IsNull("dblPensionablePay"))
				{
					rcmd.Parameters.Add("@dblPensionablePay", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblPensionablePay", SqlDbType.Float).Value = vdrPay.dblPensionablePay;
				}

				if(vdrPay.IsNull("lngenmContributionSubmissionMethod"))
				{
					rcmd.Parameters.Add("@lngenmContributionSubmissionMethod", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngenmContributionSubmissionMethod", SqlDbType.Int).Value = vdrPay.lngenmContributionSubmissionMethod;
				}

				if(vdrPay.IsNull("lngenmContributionSubmissionStatus"))
				{
					rcmd.Parameters.Add("@lngenmContributionSubmissionStatus", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngenmContributionSubmissionStatus", SqlDbType.Int).Value = vdrPay.lngenmContributionSubmissionStatus;
				}

				if(vdrPay.IsNull("lngWFKEmployee"))
				{
					rcmd.Parameters.Add("@lngWFKEmployee", SqlDbType.BigInt).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngWFKEmployee", SqlDbType.BigInt).Value = vdrPay.lngWFKEmployee;
				}

				if(vdrPay.IsNull("lngenmInvoiceStatus"))
				{
					rcmd.Parameters.Add("@lngenmInvoiceStatus", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngenmInvoiceStatus", SqlDbType.Int).Value = vdrPay.lngenmInvoiceStatus;
				}

				if(vdrPay.IsNull("lngWFKPortalRegistration"))
				{
					rcmd.Parameters.Add("@lngWFKPortalRegistration", SqlDbType.BigInt).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngWFKPortalRegistration", SqlDbType.BigInt).Value = vdrPay.lngWFKPortalRegistration;
				}

				// The taxable benefit value and its BF value are copied separately, each with 0.0
				// for null.
				if(vdrPay.IsNull("dblTaxableBenefitTP"))
				{
					rcmd.Parameters.Add("@dblTaxableBenefitTP", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblTaxableBenefitTP", SqlDbType.Float).Value = vdrPay.dblTaxableBenefitTP;
				}

				if(vdrPay.IsNull("dblBFTaxableBenefit"))
				{
					rcmd.Parameters.Add("@dblBFTaxableBenefit", SqlDbType.Float).Value = 0.0;
				}
				else
				{
					rcmd.Parameters.Add("@dblBFTaxableBenefit", SqlDbType.Float).Value = vdrPay.dblBFTaxableBenefit;
				}

				// blnBroughtForward is a plain flag with the false default. The BF amounts above
				// are read whatever this flag holds.
				if (vdrPay.IsNull("blnBroughtForward"))
				{
					rcmd.Parameters.Add("@blnBroughtForward", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnBroughtForward", SqlDbType.Bit).Value = vdrPay.blnBroughtForward;
				}

				// These last two Int codes complete the parameter list. After this block the
				// command holds every column parameter, plus @lngPK when the operation is Update.
				if(vdrPay.IsNull("lngenmReprocessingReason"))
				{
					rcmd.Parameters.Add("@lngenmReprocessingReason", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngenmReprocessingReason", SqlDbType.Int).Value = vdrPay.lngenmReprocessingReason;
				}

				if(vdrPay.IsNull("lngenmReprocessingCharge"))
				{
					rcmd.Parameters.Add("@lngenmReprocessingCharge", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngenmReprocessingCharge", SqlDbType.Int).Value = vdrPay.lngenmReprocessingCharge;
				}
			}
			catch (SqlException exp)
			{
				// A SqlException is caught apart from other exceptions but handled the same way:
				// it is rethrown to the caller.
				blnIsSuccess = false;
				throw exp;
			}
			catch (System.Exception exp)
			{
				// Any other exception, such as one from IsNull on an unknown column name, is
				// rethrown as well. The caller handles every failure.
				blnIsSuccess = false;
				throw exp;
			}
			// Reached only when every Add call has succeeded, so true means the command now holds
			// the full parameter set and is ready to execute.
			return blnIsSuccess;
		}
		#endregion
	}
}
