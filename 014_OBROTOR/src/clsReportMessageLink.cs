/*
 * Business layer for tblReportMessageLink rows. Each method creates its own
 * clsDALReportMessageLink, passes its arguments through, returns the DAL's boolean and rethrows
 * any exception. InsertRow and UpdateRow first run clsReportMessageLinkValidate and call the DAL
 * only if validation passes, while SaveRow picks insert or update from the primary key without
 * validating. Each write has a plain form and a form that joins the caller's SqlConnection and
 * SqlTransaction, which leaves commit and rollback to the caller.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using BRASAVEL;
using GalneRen;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using BELDAVO;

namespace BRASAVEL
{
	public class clsReportMessageLink
	{
		/// <summary>
		/// This is a primary-key lookup; the caller's table is passed by ref to the DAL's
		/// SelectRow.
		/// </summary>
		public bool GetReportMessageLinkRow(int vintPK, ref dstReportMessageLink.tblReportMessageLinkDataTable rdtReportMessageLink)
		{
			bool blnReturn = true;
			clsDALReportMessageLink objDALReportMessageLink = new clsDALReportMessageLink();
			try
			{
				blnReturn = objDALReportMessageLink.SelectRow(vintPK, ref rdtReportMessageLink);
			}
			catch (SqlException exo)
			{
				blnReturn = false;
				throw exo;
			}
			catch (Exception eo)
			{
				blnReturn = false;
				throw eo;
			}
			return blnReturn;
		}
		/// <summary>
		/// This variant takes no key and asks the DAL for rows without a filter.
		/// </summary>
		public bool GetReportMessageLinkRows(ref dstReportMessageLink.tblReportMessageLinkDataTable rdtReportMessageLink)
		{
			bool blnReturn = true;
			clsDALReportMessageLink objDALReportMessageLink = new clsDALReportMessageLink();
			try
			{
				blnReturn = objDALReportMessageLink.SelectRows(ref rdtReportMessageLink);
			}
			catch (SqlException exo)
			{
				blnReturn = false;
				throw exo;
			}
			catch (Exception eo)
			{
				blnReturn = false;
				throw eo;
			}
			return blnReturn;
		}
		/// <summary>
		/// This deletes by primary key and returns the DAL's boolean as is, so the result for a key
		/// that matches nothing depends on the DAL.
		/// </summary>
		public bool DeleteReportMessageLinkRow(int vintPK)
		{
			bool blnReturn = true;
			clsDALReportMessageLink objDALReportMessageLink = new clsDALReportMessageLink();
			try
			{
				blnReturn = objDALReportMessageLink.DeleteRow(vintPK);
			}
			catch (SqlException exo)
			{
				blnReturn = false;
				throw exo;
			}
			catch (Exception eo)
			{
				blnReturn = false;
				throw eo;
			}
			return blnReturn;
		}
		/// <summary>
		/// DeleteRows takes no key, so the call is not limited to one company, employee or user.
		/// </summary>
		public bool DeleteReportMessageLinkRows()
		{
			bool blnReturn = true;
			clsDALReportMessageLink objDALReportMessageLink = new clsDALReportMessageLink();
			try
			{
				blnReturn = objDALReportMessageLink.DeleteRows();
			}
			catch (SqlException exo)
			{
				blnReturn = false;
				throw exo;
			}
			catch (Exception eo)
			{
				blnReturn = false;
				throw eo;
			}
			return blnReturn;
		}
		/// <summary>
		/// Validation comes first. If it fails, the DAL is never called, the method returns false,
		/// and rintPKRowJustInserted keeps whatever value the caller passed in. The message list
		/// given here is the one handed to the validator.
		/// </summary>
		public bool InsertRow(dstReportMessageLink.tblReportMessageLinkRow vdrReportMessageLink, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnReturn = true;
			clsDALReportMessageLink objDALReportMessageLink = new clsDALReportMessageLink();
			clsReportMessageLinkValidate objValidate = new clsReportMessageLinkValidate();
			try
			{
				if (objValidate.ValidateReportMessageLink(vdrReportMessageLink, ref rlsBLLMessage))
					blnReturn = objDALReportMessageLink.InsertRow(vdrReportMessageLink, ref rintPKRowJustInserted);
				else
					blnReturn = false;
			}
			catch (SqlException exc)
			{
				blnReturn = false;
				throw exc;
			}
			catch (Exception ec)
			{
				blnReturn = false;
				throw ec;
			}
			return blnReturn;

		}
		/// <summary>
		/// This matches the InsertRow above, but the insert runs on the caller's rcnn and rtrn.
		/// This method neither commits nor rolls back, so the caller must do so whatever the
		/// result.
		/// </summary>
		public bool InsertRow(dstReportMessageLink.tblReportMessageLinkRow vdrReportMessageLink, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,
							  ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnReturn = true;
			clsDALReportMessageLink objDALReportMessageLink = new clsDALReportMessageLink();
			clsReportMessageLinkValidate objValidate = new clsReportMessageLinkValidate();
			try
			{
				if (objValidate.ValidateReportMessageLink(vdrReportMessageLink, ref rlsBLLMessage))
					blnReturn = objDALReportMessageLink.InsertRow(vdrReportMessageLink, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
				else
					blnReturn = false;
			}
			catch (SqlException exc)
			{
				blnReturn = false;
				throw exc;
			}
			catch (Exception ec)
			{
				blnReturn = false;
				throw ec;
			}
			return blnReturn;
		}

		/// <summary>
		/// This is the update counterpart of InsertRow: the validator must pass before the DAL's
		/// UpdateRow is called, otherwise false is returned with no database call.
		/// </summary>
		public bool UpdateRow(dstReportMessageLink.tblReportMessageLinkRow vdrReportMessageLink, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnReturn = true;
			clsDALReportMessageLink objDALReportMessageLink = new clsDALReportMessageLink();
			clsReportMessageLinkValidate objValidate = new clsReportMessageLinkValidate();

			try
			{
				if (objValidate.ValidateReportMessageLink(vdrReportMessageLink, ref rlsBLLMessage))
					blnReturn = objDALReportMessageLink.UpdateRow(vdrReportMessageLink);
				else
					blnReturn = false;
			}
			catch (SqlException exo)
			{
				blnReturn = false;
				throw exo;
			}
			catch (Exception eo)
			{
				blnReturn = false;
				throw eo;
			}
			return blnReturn;

		}
		/// <summary>
		/// This is a validated update on the caller's connection and transaction; committing or
		/// rolling back after a true or false result is the caller's job.
		/// </summary>
		public bool UpdateRow(dstReportMessageLink.tblReportMessageLinkRow vdrReportMessageLink, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnReturn = true;
			clsDALReportMessageLink objDALReportMessageLink = new clsDALReportMessageLink();
			clsReportMessageLinkValidate objValidate = new clsReportMessageLinkValidate();

			try
			{
				if (objValidate.ValidateReportMessageLink(vdrReportMessageLink, ref rlsBLLMessage))
					blnReturn = objDALReportMessageLink.UpdateRow(vdrReportMessageLink, ref rcnn, ref rtrn);
				else
					blnReturn = false;
			}
			catch (SqlException exo)
			{
				blnReturn = false;
				throw exo;
			}
			catch (Exception eo)
			{
				blnReturn = false;
				throw eo;
			}
			return blnReturn;

		}
		/// <summary>
		/// The choice depends on lngPKReportMessageLink: a value above zero updates, so 25 updates
		/// row 25, while 0 or a negative value inserts and passes rintPKRowJustInserted to the DAL.
		/// No validation runs here, and rlsBLLMessage is only carried through.
		/// </summary>
		public bool SaveRow(dstReportMessageLink.tblReportMessageLinkRow vdrReportMessageLink, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnReturn = true;
			clsDALReportMessageLink objDALReportMessageLink = new clsDALReportMessageLink();

			try
			{
				if (vdrReportMessageLink.lngPKReportMessageLink > 0)
					blnReturn = objDALReportMessageLink.UpdateRow(vdrReportMessageLink);
				else
					blnReturn = objDALReportMessageLink.InsertRow(vdrReportMessageLink, ref rintPKRowJustInserted);
			}
			catch (SqlException exc)
			{
				blnReturn = false;
				throw exc;
			}
			catch (Exception ec)
			{
				blnReturn = false;
				throw ec;
			}

			return blnReturn;
		}
		/// <summary>
		/// This makes the same update-or-insert decision as SaveRow above, but on the caller's rcnn
		/// and rtrn; a false result leaves the transaction for the caller to roll back.
		/// </summary>
		public bool SaveRow(dstReportMessageLink.tblReportMessageLinkRow vdrReportMessageLink, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnReturn = true;
			clsDALReportMessageLink objDALReportMessageLink = new clsDALReportMessageLink();

			try
			{
				if (vdrReportMessageLink.lngPKReportMessageLink > 0)
					blnReturn = objDALReportMessageLink.UpdateRow(vdrReportMessageLink, ref rcnn, ref rtrn);
				else
					blnReturn = objDALReportMessageLink.InsertRow(vdrReportMessageLink, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
			}
			catch (SqlException exc)
			{
				blnReturn = false;
				throw exc;
			}
			catch (Exception ec)
			{
				blnReturn = false;
				throw ec;
			}

			return blnReturn;
		}
		/// <summary>
		/// This lookup filters on the company foreign key; the rows go into the caller's table
		/// passed by ref.
		/// </summary>
		public bool GetRowsByFKCompany(int vintFK, ref dstReportMessageLink.tblReportMessageLinkDataTable rdtReportMessageLink)
		{
			bool blnReturn = true;
			clsDALReportMessageLink objDALReportMessageLink = new clsDALReportMessageLink();

			try
			{
				blnReturn = objDALReportMessageLink.SelectByFKCompany(vintFK, ref rdtReportMessageLink);
			}
			catch (SqlException exc)
			{
				blnReturn = false;
				throw exc;
			}
			catch (Exception ec)
			{
				blnReturn = false;
				throw ec;
			}

			return blnReturn;

		}
		/// <summary>
		/// This is the same lookup as GetRowsByFKCompany, filtered on the employee foreign key
		/// instead.
		/// </summary>
		public bool GetRowsByFKEmployee(int vintFK, ref dstReportMessageLink.tblReportMessageLinkDataTable rdtReportMessageLink)
		{
			bool blnReturn = true;
			clsDALReportMessageLink objDALReportMessageLink = new clsDALReportMessageLink();

			try
			{
				blnReturn = objDALReportMessageLink.SelectByFKEmployee(vintFK, ref rdtReportMessageLink);
			}
			catch (SqlException exc)
			{
				blnReturn = false;
				throw exc;
			}
			catch (Exception ec)
			{
				blnReturn = false;
				throw ec;
			}

			return blnReturn;

		}
		/// <summary>
		/// This is the same lookup, filtered on the user foreign key.
		/// </summary>
		public bool GetRowsByFKUser(int vintFK, ref dstReportMessageLink.tblReportMessageLinkDataTable rdtReportMessageLink)
		{
			bool blnReturn = true;
			clsDALReportMessageLink objDALReportMessageLink = new clsDALReportMessageLink();

			try
			{
				blnReturn = objDALReportMessageLink.SelectByFKUser(vintFK, ref rdtReportMessageLink);
			}
			catch (SqlException exc)
			{
				blnReturn = false;
				throw exc;
			}
			catch (Exception ec)
			{
				blnReturn = false;
				throw ec;
			}

			return blnReturn;

		}
		/// <summary>
		/// This deletes all rows linked to the company key vintFK in a single DAL call. vintFK is
		/// not checked here, so a value such as 0 is passed on unchanged.
		/// </summary>
		public bool DeleteRowsByFKCompany(int vintFK)
		{
			bool blnReturn = true;
			clsDALReportMessageLink objDALReportMessageLink = new clsDALReportMessageLink();

			try
			{
				blnReturn = objDALReportMessageLink.DeleteByFKCompany(vintFK);
			}
			catch (SqlException exc)
			{
				blnReturn = false;
				throw exc;
			}
			catch (Exception ec)
			{
				blnReturn = false;
				throw ec;
			}

			return blnReturn;

		}
		/// <summary>
		/// This is the employee-key form of DeleteRowsByFKCompany, again in one DAL call with no
		/// check on vintFK.
		/// </summary>
		public bool DeleteRowsByFKEmployee(int vintFK)
		{
			bool blnReturn = true;
			clsDALReportMessageLink objDALReportMessageLink = new clsDALReportMessageLink();

			try
			{
				blnReturn = objDALReportMessageLink.DeleteByFKEmployee(vintFK);
			}
			catch (SqlException exc)
			{
				blnReturn = false;
				throw exc;
			}
			catch (Exception ec)
			{
				blnReturn = false;
				throw ec;
			}

			return blnReturn;

		}
		/// <summary>
		/// This is the user-key form of the foreign-key delete; the DAL's boolean is returned
		/// unchanged.
		/// </summary>
		public bool DeleteRowsByFKUser(int vintFK)
		{
			bool blnReturn = true;
			clsDALReportMessageLink objDALReportMessageLink = new clsDALReportMessageLink();

			try
			{
				blnReturn = objDALReportMessageLink.DeleteByFKUser(vintFK);
			}
			catch (SqlException exc)
			{
				blnReturn = false;
				throw exc;
			}
			catch (Exception ec)
			{
				blnReturn = false;
				throw ec;
			}

			return blnReturn;

		}
	}
}
