/*
 * Business-layer wrapper over clsDALCompanyAutomatedReport for company automated report rows: most
 * public methods create a fresh data-layer object, forward the call and return its Boolean result.
 * InsertRow and UpdateRow run clsCompanyAutomatedReportValidate first and reach the data layer
 * only when it passes, otherwise returning false with messages left in rlsBLLMessage. Overloads
 * taking a SqlConnection and SqlTransaction hand them on by ref, so the caller can group the write
 * with other work in one transaction. The filtered GetCompanyAutomatedReportRows also adds display
 * columns and fills action and recipient text for each row. Caught exceptions only set the local
 * flag and are rethrown, so callers get the exception rather than a false result.
 */
using System;
using System.Collections.Generic;
using DORVAVO;
using System.Data;
using System.Data.SqlClient;
using GalneRen.Payroll.EnumConversion;
using DORVAVO.Datasets.Standard;
using DORVAVO.Datasets.Extended;
namespace BRASAVEL
{
	/// <summary>
	/// Holds no fields; every method builds its own data-layer and helper objects, so an instance
	/// carries no state between calls.
	/// </summary>
	public class clsCompanyAutomatedReport
	{

		/// <summary>
		/// Fills the table through SelectCompanyAutomatedReportRows with the company key list and
		/// filters passed on unchanged, then adds three string columns and fills them row by row.
		/// The select's Boolean becomes the return value, and the column work runs whether it was
		/// true or false.
		/// </summary>
		public bool GetCompanyAutomatedReportRows(ref dstxCompanyAutomatedReport.spxSelectCompanyAutomatedReportDataTable rdtCompanyAutomatedReport, string vstrCompanyPKs, bool vblnFinalReport, bool vblnCheckingReport, Int32 vintFKLUPayFrequency, Int32 vintFKSection, bool vblnSelectEitherFinalOrCheckingReport)
		{
			Boolean blnResult = true;
			clsDALCompanyAutomatedReport objCompanyAutomatedReport = new clsDALCompanyAutomatedReport();
			clsEnumConversion objEnumConversion = new clsEnumConversion();
			// Reused for every row; the conversion helper overwrites it by ref before it is copied
			// into that row.
			string strActionName = "";
			// Written only for rows whose action takes a recipient, so it is not reset between
			// rows.
			string strCommunicationMethodName="";
			try
			{

				blnResult = objCompanyAutomatedReport.SelectCompanyAutomatedReportRows(ref rdtCompanyAutomatedReport, vstrCompanyPKs, vblnFinalReport, vblnCheckingReport, vintFKLUPayFrequency, vintFKSection, vblnSelectEitherFinalOrCheckingReport);
				//add an extra column that describes the Global Action in words
				DataColumn dclActionName = new DataColumn("strActionName", typeof(String));
				// DataColumnCollection.Add throws if the table already has a column named
				// strActionName, so the table must not already hold these added columns.
				rdtCompanyAutomatedReport.Columns.Add(dclActionName);

				DataColumn dclRecipient = new DataColumn("strRecipient", typeof(String));
				rdtCompanyAutomatedReport.Columns.Add(dclRecipient);

				DataColumn dclStatus = new DataColumn("strStatus", typeof(String));
				rdtCompanyAutomatedReport.Columns.Add(dclStatus);

				// Each row's lngEnumAction is unboxed straight to int, so a DBNull there throws
				// InvalidCastException, which the general catch rethrows.
				foreach (DataRow drwRow in rdtCompanyAutomatedReport.Rows)
				{
					// Turns the stored action code into its display text through the helper's ref
					// output.
					objEnumConversion.GetGlobalAutomatedReportActionFromEnum((Int32)drwRow["lngEnumAction"], ref strActionName);
					drwRow["strActionName"] = strActionName;
					// if the action is not view, print or email then a Recipient is not valid
					if ((int)drwRow["lngEnumAction"] == (Int32)GalneRen.Reports.Enums.ReportAction.PrintPreview ||
					(int)drwRow["lngEnumAction"] == (Int32)GalneRen.Reports.Enums.ReportAction.Print ||
					(int)drwRow["lngEnumAction"] == (Int32)GalneRen.Reports.Enums.ReportAction.Email)
					{
						// Only PrintPreview, Print and Email rows reach this point, and their
						// lngenmRecipient value is read as a ReportType. Example: a row whose
						// action is Email gets strRecipient filled, while a row with any other
						// action keeps DBNull in strRecipient.
						objEnumConversion.GetGlobalAutomatedReportRecipientFromEnum((GalneRen.Reports.Enums.ReportType)drwRow["lngenmRecipient"], ref strCommunicationMethodName );
						drwRow["strRecipient"] = strCommunicationMethodName;
					}
				}
			}
			catch (SqlException SQLex) //specific database related errors
			{
				// The flag is set but the rethrow on the next line means the caller sees the
				// exception, not false.
				blnResult = false;
				throw SQLex;
			}
			catch (Exception ex) //other errors
			{
				blnResult = false;
				throw ex;
			}
			// Reached only when nothing was thrown, returning the select's own result.
			return blnResult;
		}

		/// <summary>
		/// Loads the single row with primary key vintPK into the table through the data layer's
		/// SelectRow.
		/// </summary>
		public Boolean GetCompanyAutomatedReportRow(Int32 vintPK, ref dstCompanyAutomatedReport.tblCompanyAutomatedReportDataTable rdtCompanyAutomatedReport)
		{
			Boolean blnResult = true;
			clsDALCompanyAutomatedReport objCompanyAutomatedReport = new clsDALCompanyAutomatedReport();
			try
			{

				blnResult = objCompanyAutomatedReport.SelectRow(vintPK, ref rdtCompanyAutomatedReport);

			}
			catch (SqlException SQLex) //specific database related errors
			{
				blnResult = false;
				throw SQLex;
			}
			catch (Exception ex) //other errors
			{
				blnResult = false;
				throw ex;
			}
			return blnResult;
		}

		/// <summary>
		/// Loads every row the data layer's SelectRows returns, without the extra display columns
		/// the filtered overload adds.
		/// </summary>
		public Boolean GetCompanyAutomatedReportRows(ref dstCompanyAutomatedReport.tblCompanyAutomatedReportDataTable rdtCompanyAutomatedReport)
		{
			Boolean blnResult = true;
			clsDALCompanyAutomatedReport objCompanyAutomatedReport = new clsDALCompanyAutomatedReport();
			try
			{
				blnResult = objCompanyAutomatedReport.SelectRows(ref rdtCompanyAutomatedReport);
			}
			catch (SqlException SQLex) //specific database related errors
			{
				blnResult = false;
				throw SQLex;
			}
			catch (Exception ex) //other errors
			{
				blnResult = false;
				throw ex;
			}
			return blnResult;
		}

		/// <summary>
		/// Deletes one row by primary key; no validation is run before the data layer call.
		/// </summary>
		public Boolean DeleteCompanyAutomatedReportRow(Int32 vintPK)
		{
			Boolean blnResult = true;
			clsDALCompanyAutomatedReport objCompanyAutomatedReport = new clsDALCompanyAutomatedReport();
			try
			{
				blnResult = objCompanyAutomatedReport.DeleteRow(vintPK);
			}//specific SQL errors
			catch (SqlException SQLex) //specific database related errors
			{
				blnResult = false;
				throw SQLex;
			}
			catch (Exception ex) //other errors
			{
				blnResult = false;
				throw ex;
			}
			return blnResult;
		}

		/// <summary>
		/// Calls DeleteRows with no arguments, so nothing here narrows which rows it removes.
		/// </summary>
		public Boolean DeleteCompanyAutomatedReportRows()
		{
			Boolean blnResult = true;
			clsDALCompanyAutomatedReport objCompanyAutomatedReport = new clsDALCompanyAutomatedReport();
			try
			{
				blnResult = objCompanyAutomatedReport.DeleteRows();
			}//specific SQL errors
			catch (SqlException SQLex) //specific database related errors
			{
				blnResult = false;
				throw SQLex;
			}
			catch (Exception ex) //other errors
			{
				blnResult = false;
				throw ex;
			}
			return blnResult;
		}

		/// <summary>
		/// Validates the row first; on failure the validator's messages stay in rlsBLLMessage and
		/// the method returns false without touching the database. On success rintPKRowJustInserted
		/// receives the new key from the data layer.
		/// </summary>
		public Boolean InsertRow(dstCompanyAutomatedReport.tblCompanyAutomatedReportRow vdrCompanyAutomatedReport, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnResult = true;
			clsDALCompanyAutomatedReport objCompanyAutomatedReport = new clsDALCompanyAutomatedReport();
			clsCompanyAutomatedReportValidate objValidateCompanyAutomatedReport = new clsCompanyAutomatedReportValidate();
			try
			{
				if (objValidateCompanyAutomatedReport.ValidateCompanyAutomatedReport(vdrCompanyAutomatedReport, ref rlsBLLMessage))
				{
					blnResult = objCompanyAutomatedReport.InsertRow(vdrCompanyAutomatedReport, ref rintPKRowJustInserted);
				}
				else
				{
					// A validation failure is reported by the return value, not by an exception.
					blnResult = false;

				}
			}
			catch (SqlException SQLex) //specific database related errors
			{
				blnResult = false;
				throw SQLex;
			}
			catch (Exception ex) //other errors
			{
				blnResult = false;
				throw ex;
			}
			return blnResult;
		}


		/// <summary>
		/// Same validate-then-insert flow, but the insert runs on the caller's connection and
		/// transaction, so commit or rollback stays with the caller; a failed validation returns
		/// false before either is used.
		/// </summary>
		public Boolean InsertRow(dstCompanyAutomatedReport.tblCompanyAutomatedReportRow vdrCompanyAutomatedReport, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnResult = true;
			clsDALCompanyAutomatedReport objCompanyAutomatedReport = new clsDALCompanyAutomatedReport();
			clsCompanyAutomatedReportValidate objValidateCompanyAutomatedReport = new clsCompanyAutomatedReportValidate();
			try
			{
				if (objValidateCompanyAutomatedReport.ValidateCompanyAutomatedReport(vdrCompanyAutomatedReport, ref rlsBLLMessage))
				{
					blnResult = objCompanyAutomatedReport.InsertRow(vdrCompanyAutomatedReport, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
				}
				else
				{
					blnResult = false;

				}
			}
			catch (SqlException SQLex) //specific database related errors
			{
				blnResult = false;
				throw SQLex;
			}
			catch (Exception ex) //other errors
			{
				blnResult = false;
				throw ex;
			}
			return blnResult;
		}

		/// <summary>
		/// Validates and then updates; no key is returned because the row already carries its own
		/// key.
		/// </summary>
		public Boolean UpdateRow(dstCompanyAutomatedReport.tblCompanyAutomatedReportRow vdrCompanyAutomatedReport, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnResult = true;
			clsDALCompanyAutomatedReport objCompanyAutomatedReport = new clsDALCompanyAutomatedReport();
			clsCompanyAutomatedReportValidate objValidateCompanyAutomatedReport = new clsCompanyAutomatedReportValidate();
			try
			{
				if (objValidateCompanyAutomatedReport.ValidateCompanyAutomatedReport(vdrCompanyAutomatedReport, ref rlsBLLMessage))
				{
					blnResult = objCompanyAutomatedReport.UpdateRow(vdrCompanyAutomatedReport);
				}
				else
				{
					blnResult = false;

				}
			}
			catch (SqlException SQLex) //specific database related errors
			{
				blnResult = false;
				throw SQLex;
			}
			catch (Exception ex) //other errors
			{
				blnResult = false;
				throw ex;
			}
			return blnResult;
		}

		/// <summary>
		/// Same validate-then-update flow as the other UpdateRow, but the update runs inside the
		/// caller's connection and transaction.
		/// </summary>
		public Boolean UpdateRow(dstCompanyAutomatedReport.tblCompanyAutomatedReportRow vdrCompanyAutomatedReport, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnResult = true;
			clsDALCompanyAutomatedReport objCompanyAutomatedReport = new clsDALCompanyAutomatedReport();
			clsCompanyAutomatedReportValidate objValidateCompanyAutomatedReport = new clsCompanyAutomatedReportValidate();
			try
			{
				if (objValidateCompanyAutomatedReport.ValidateCompanyAutomatedReport(vdrCompanyAutomatedReport, ref rlsBLLMessage))
				{
					blnResult = objCompanyAutomatedReport.UpdateRow(vdrCompanyAutomatedReport, ref rcnn, ref rtrn);
				}
				else
				{
					blnResult = false;

				}
			}
			catch (SqlException SQLex) //specific database related errors
			{
				blnResult = false;
				throw SQLex;
			}
			catch (Exception ex) //other errors
			{
				blnResult = false;
				throw ex;
			}
			return blnResult;
		}

		/// <summary>
		/// Chooses the operation from lngPKCompanyAutomatedReport alone: above zero means update,
		/// zero or negative means insert. Example: key 15 calls UpdateRow and leaves
		/// rintPKRowJustInserted as it was; key 0 calls InsertRow and receives the new key. The
		/// data layer is called directly, without the validator that InsertRow and UpdateRow use.
		/// </summary>
		public Boolean SaveRow(dstCompanyAutomatedReport.tblCompanyAutomatedReportRow vdrCompanyAutomatedReport, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{
			Boolean blnResult = true;
			clsDALCompanyAutomatedReport objCompanyAutomatedReport = new clsDALCompanyAutomatedReport();
			try
			{
				if (vdrCompanyAutomatedReport.lngPKCompanyAutomatedReport > 0)
				{
					blnResult = objCompanyAutomatedReport.UpdateRow(vdrCompanyAutomatedReport);
				}
				else
				{
					blnResult = objCompanyAutomatedReport.InsertRow(vdrCompanyAutomatedReport, ref rintPKRowJustInserted);
				}
			}
			catch (SqlException SQLex) //specific database related errors
			{
				blnResult = false;
				throw SQLex;
			}
			catch (Exception ex) //other errors
			{
				blnResult = false;
				throw ex;
			}
			return blnResult;
		}
		/// <summary>
		/// Same key-based choice as the other SaveRow, with both branches running on the caller's
		/// connection and transaction.
		/// </summary>
		public Boolean SaveRow(dstCompanyAutomatedReport.tblCompanyAutomatedReportRow vdrCompanyAutomatedReport, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			Boolean blnResult = true;
			clsDALCompanyAutomatedReport objCompanyAutomatedReport = new clsDALCompanyAutomatedReport();
			try
			{
				if (vdrCompanyAutomatedReport.lngPKCompanyAutomatedReport > 0)
				{
					blnResult = objCompanyAutomatedReport.UpdateRow(vdrCompanyAutomatedReport, ref rcnn, ref rtrn);
				}
				else
				{
					blnResult = objCompanyAutomatedReport.InsertRow(vdrCompanyAutomatedReport, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
				}
			}
			catch (SqlException SQLex) //specific database related errors
			{
				blnResult = false;
				throw SQLex;
			}
			catch (Exception ex) //other errors
			{
				blnResult = false;
				throw ex;
			}
			return blnResult;
		}

		/// <summary>
		/// Loads the rows the data layer's SelectByFKCompany matches for company key vintFK.
		/// </summary>
		public Boolean GetRowsByFKCompany(Int32 vintFK, ref dstCompanyAutomatedReport.tblCompanyAutomatedReportDataTable rdtCompanyAutomatedReport)
		{
			Boolean blnResult = true;
			clsDALCompanyAutomatedReport objCompanyAutomatedReport = new clsDALCompanyAutomatedReport();
			try
			{
				blnResult = objCompanyAutomatedReport.SelectByFKCompany(vintFK, ref rdtCompanyAutomatedReport);
			}
			catch (SqlException SQLex) //specific database related errors
			{
				blnResult = false;
				throw SQLex;
			}
			catch (Exception ex) //other errors
			{
				blnResult = false;
				throw ex;
			}
			return blnResult;
		}

		public Boolean GetRowsByFKLUPayFrequency(Int32 vintFK, ref dstCompanyAutomatedReport.tblCompanyAutomatedReportDataTable rdtCompanyAutomatedReport)
		{
			Boolean blnResult = true;
			clsDALCompanyAutomatedReport objCompanyAutomatedReport = new clsDALCompanyAutomatedReport();
			try
			{
			}
			catch (SqlException SQLex) //specific database related errors
			{
				blnResult = false;
				throw SQLex;
			}
			catch (Exception ex) //other errors
			{
				blnResult = false;
				throw ex;
			}
			return blnResult;
		}

		/// <summary>
		/// Removes the rows the data layer's DeleteByFKCompany matches for company key vintFK and
		/// returns its flag.
		/// </summary>
		public Boolean DeleteRowsByFKCompany(Int32 vintFK)
		{
			Boolean blnResult = true;
			clsDALCompanyAutomatedReport objCompanyAutomatedReport = new clsDALCompanyAutomatedReport();
			try
			{
				blnResult = objCompanyAutomatedReport.DeleteByFKCompany(vintFK);;
			}//specific SQL errors
			catch (SqlException SQLex) //specific database related errors
			{
				blnResult = false;
				throw SQLex;
			}
			catch (Exception ex) //other errors
			{
				blnResult = false;
				throw ex;
			}
			return blnResult;
		}

		/// <summary>
		/// Removes the rows the data layer's DeleteByFKLUPayFrequency matches for pay-frequency key
		/// vintFK.
		/// </summary>
		public Boolean DeleteRowsByFKLUPayFrequency(Int32 vintFK)
		{
			Boolean blnResult = true;
			clsDALCompanyAutomatedReport objCompanyAutomatedReport = new clsDALCompanyAutomatedReport();
			try
			{

				blnResult = objCompanyAutomatedReport.DeleteByFKLUPayFrequency(vintFK);
			}//specific SQL errors

			catch (SqlException SQLex) //specific database related errors
			{
				blnResult = false;
				throw SQLex;
			}
			catch (Exception ex) //other errors
			{
				blnResult = false;
				throw ex;
			}
			return blnResult;
		}
	}
}
