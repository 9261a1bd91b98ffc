/*
 * Business-layer wrapper for company activity rows. Each method creates a new
 * clsDALCompanyActivity, forwards its arguments, returns the DAL's bool and rethrows any
 * exception. The class has no fields, so calls share no state. Insert and update run
 * clsCompanyActivityValidate first and reach the DAL only if it passes, while the SaveRow pair
 * picks insert or update from the row key without validating. Overloads that take a SqlConnection
 * and SqlTransaction by reference let several writes run inside one transaction held by the
 * caller.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
	public class clsCompanyActivity
	{
		/// <summary>
		/// Fills rdtCompanyActivity through the DAL SelectRow for primary key vintPK. The returned
		/// bool comes straight from the DAL.
		/// </summary>
		public bool GetCompanyActivityRow(int vintPK, ref dstCompanyActivity.tblCompanyActivityDataTable rdtCompanyActivity)
		{
			bool blnSuccessful = true;

			// A fresh DAL object per call means no connection or cache carries over between calls.
			clsDALCompanyActivity objDALCompanyActivity = new clsDALCompanyActivity();

			try
			{
				blnSuccessful = objDALCompanyActivity.SelectRow(vintPK, ref rdtCompanyActivity);
			}
			catch (SqlException ex)
			{
				blnSuccessful = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnSuccessful = false;
				throw ex;
			}

			return blnSuccessful;
		}

		/// <summary>
		/// Fills rdtCompanyActivity with the rows the DAL SelectRows returns, with no filter
		/// applied at this layer.
		/// </summary>
		public bool GetCompanyActivityRows(ref dstCompanyActivity.tblCompanyActivityDataTable rdtCompanyActivity)
		{
			bool blnSuccessful = true;

			clsDALCompanyActivity objDALCompanyActivity = new clsDALCompanyActivity();

			try
			{
				blnSuccessful = objDALCompanyActivity.SelectRows(ref rdtCompanyActivity);
			}
			catch (SqlException ex)
			{
				blnSuccessful = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnSuccessful = false;
				throw ex;
			}

			return blnSuccessful;
		}

		/// <summary>
		/// Deletes the row whose primary key is vintPK through the DAL and returns the DAL's
		/// result.
		/// </summary>
		public bool DeleteCompanyActivityRow(int vintPK)
		{
			bool blnSuccessful = true;

			clsDALCompanyActivity objDALCompanyActivity = new clsDALCompanyActivity();

			try
			{
				blnSuccessful = objDALCompanyActivity.DeleteRow(vintPK);
			}
			catch (SqlException ex)
			{
				blnSuccessful = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnSuccessful = false;
				throw ex;
			}

			return blnSuccessful;
		}

		/// <summary>
		/// Calls the DAL DeleteRows with no key or filter, so which rows go is decided entirely by
		/// the DAL.
		/// </summary>
		public bool DeleteCompanyActivityRows()
		{
			bool blnSuccessful = true;

			clsDALCompanyActivity objDALCompanyActivity = new clsDALCompanyActivity();

			try
			{
				blnSuccessful = objDALCompanyActivity.DeleteRows();
			}
			catch (SqlException ex)
			{
				blnSuccessful = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnSuccessful = false;
				throw ex;
			}

			return blnSuccessful;
		}

		/// <summary>
		/// Runs validation first. If it fails, the method returns false without touching the DAL,
		/// so nothing is written and rintPKRowJustInserted keeps its incoming value. Any messages
		/// go into rlsBLLMessage.
		/// </summary>
		public bool InsertRow(dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity, ref int rintPKRowJustInserted,
			ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnSuccessful = true;

			clsDALCompanyActivity objDALCompanyActivity = new clsDALCompanyActivity();
			clsCompanyActivityValidate objCompanyActivityValidate = new clsCompanyActivityValidate();

			try
			{
				// The validator gets the caller's message list by reference, so whatever it
				// reports is visible to the caller after return.
				if (objCompanyActivityValidate.ValidateCompanyActivity(vdrCompanyActivity, ref rlsBLLMessage))
				{
					blnSuccessful = objDALCompanyActivity.InsertRow(vdrCompanyActivity, ref rintPKRowJustInserted);
				}
				else
				{
					blnSuccessful = false;
				}
			}
			catch (SqlException ex)
			{
				blnSuccessful = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnSuccessful = false;
				throw ex;
			}

			return blnSuccessful;
		}

		/// <summary>
		/// Same as the insert above, but passes the caller's connection and transaction to the DAL.
		/// Nothing here commits or rolls back, so that stays with the caller.
		/// </summary>
		public bool InsertRow(dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity, ref int rintPKRowJustInserted,
			ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccessful = true;

			clsDALCompanyActivity objDALCompanyActivity = new clsDALCompanyActivity();
			clsCompanyActivityValidate objCompanyActivityValidate = new clsCompanyActivityValidate();

			try
			{
				if (objCompanyActivityValidate.ValidateCompanyActivity(vdrCompanyActivity, ref rlsBLLMessage))
				{
					blnSuccessful = objDALCompanyActivity.InsertRow(vdrCompanyActivity, ref rintPKRowJustInserted,
						ref rcnn, ref rtrn);
				}
				else
				{
					blnSuccessful = false;
				}
			}
			catch (SqlException ex)
			{
				blnSuccessful = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnSuccessful = false;
				throw ex;
			}

			return blnSuccessful;
		}

		/// <summary>
		/// Validates and then updates through the DAL on its own connection. A failed validation
		/// returns false with no write.
		/// </summary>
		public bool UpdateRow(dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnSuccessful = true;

			clsDALCompanyActivity objDALCompanyActivity = new clsDALCompanyActivity();
			clsCompanyActivityValidate objCompanyActivityValidate = new clsCompanyActivityValidate();

			try
			{
				if (objCompanyActivityValidate.ValidateCompanyActivity(vdrCompanyActivity, ref rlsBLLMessage))
				{
					blnSuccessful = objDALCompanyActivity.UpdateRow(vdrCompanyActivity);
				}
				else
				{
					blnSuccessful = false;
				}
			}
			catch (SqlException ex)
			{
				blnSuccessful = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnSuccessful = false;
				throw ex;
			}

			return blnSuccessful;
		}

		/// <summary>
		/// Transactional update that validates first. The caller's connection and transaction go to
		/// the DAL, and this method neither commits nor rolls back.
		/// </summary>
		public bool UpdateRow(dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity, ref List<clsBLLMessage> rlsBLLMessage,
			ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccessful = true;

			clsDALCompanyActivity objDALCompanyActivity = new clsDALCompanyActivity();
			clsCompanyActivityValidate objCompanyActivityValidate = new clsCompanyActivityValidate();

			try
			{
				if (objCompanyActivityValidate.ValidateCompanyActivity(vdrCompanyActivity, ref rlsBLLMessage))
				{
					blnSuccessful = objDALCompanyActivity.UpdateRow(vdrCompanyActivity, ref rcnn, ref rtrn);
				}
				else
				{
					blnSuccessful = false;
				}
			}
			catch (SqlException ex)
			{
				blnSuccessful = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnSuccessful = false;
				throw ex;
			}

			return blnSuccessful;
		}

		/// <summary>
		/// Chooses the write from the row key. For example, lngPKCompanyActivity 12 goes to
		/// UpdateRow, while 0 or -1 goes to InsertRow with rintPKRowJustInserted. Unlike InsertRow
		/// and UpdateRow, no validation runs here, so rlsBLLMessage is passed in but never used.
		/// </summary>
		public bool SaveRow(dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity,
			ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnSuccessful = true;

			clsDALCompanyActivity objDALCompanyActivity = new clsDALCompanyActivity();

			try
			{
				// A key of zero or below is taken to mean a row not yet stored.
				if (vdrCompanyActivity.lngPKCompanyActivity > 0)
				{
					blnSuccessful = objDALCompanyActivity.UpdateRow(vdrCompanyActivity);
				}
				else
				{
					blnSuccessful = objDALCompanyActivity.InsertRow(vdrCompanyActivity, ref rintPKRowJustInserted);
				}
			}
			catch (SqlException ex)
			{
				blnSuccessful = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnSuccessful = false;
				throw ex;
			}

			return blnSuccessful;
		}

		/// <summary>
		/// Transactional version of the save above, with the same key test: above zero updates and
		/// otherwise inserts, each using the caller's connection and transaction. There is no
		/// validation, and rlsBLLMessage is not used.
		/// </summary>
		public bool SaveRow(dstCompanyActivity.tblCompanyActivityRow vdrCompanyActivity,
			ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccessful = true;

			clsDALCompanyActivity objDALCompanyActivity = new clsDALCompanyActivity();

			try
			{
				if (vdrCompanyActivity.lngPKCompanyActivity > 0)
				{
					blnSuccessful = objDALCompanyActivity.UpdateRow(vdrCompanyActivity, ref rcnn, ref rtrn);
				}
				else
				{
					blnSuccessful = objDALCompanyActivity.InsertRow(vdrCompanyActivity, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
				}
			}
			catch (SqlException ex)
			{
				blnSuccessful = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnSuccessful = false;
				throw ex;
			}

			return blnSuccessful;
		}

		/// <summary>
		/// Fills rdtCompanyActivity with the rows the DAL selects by company foreign key vintFK.
		/// </summary>
		public bool GetRowsByFKCompany(int vintFK, ref dstCompanyActivity.tblCompanyActivityDataTable rdtCompanyActivity)
		{
			bool blnSuccessful = true;

			clsDALCompanyActivity objDALCompanyActivity = new clsDALCompanyActivity();

			try
			{
				blnSuccessful = objDALCompanyActivity.SelectByFKCompany(vintFK, ref rdtCompanyActivity);
			}
			catch (SqlException ex)
			{
				blnSuccessful = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnSuccessful = false;
				throw ex;
			}

			return blnSuccessful;
		}

		/// <summary>
		/// Fills rdtCompanyActivity with the rows the DAL selects by activity foreign key vintFK.
		/// </summary>
		public bool GetRowsByFKActivity(int vintFK, ref dstCompanyActivity.tblCompanyActivityDataTable rdtCompanyActivity)
		{
			bool blnSuccessful = true;

			clsDALCompanyActivity objDALCompanyActivity = new clsDALCompanyActivity();

			try
			{
				blnSuccessful = objDALCompanyActivity.SelectByFKActivity(vintFK, ref rdtCompanyActivity);
			}
			catch (SqlException ex)
			{
				blnSuccessful = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnSuccessful = false;
				throw ex;
			}

			return blnSuccessful;
		}

		/// <summary>
		/// Deletes through the DAL every row matched by company foreign key vintFK. The result is
		/// the DAL's bool.
		/// </summary>
		public bool DeleteRowsByFKCompany(int vintFK)
		{
			bool blnSuccessful = true;

			clsDALCompanyActivity objDALCompanyActivity = new clsDALCompanyActivity();

			try
			{
				blnSuccessful = objDALCompanyActivity.DeleteByFKCompany(vintFK);
			}
			catch (SqlException ex)
			{
				blnSuccessful = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnSuccessful = false;
				throw ex;
			}

			return blnSuccessful;
		}

		/// <summary>
		/// Deletes through the DAL every row matched by activity foreign key vintFK. Exceptions are
		/// rethrown rather than turned into false.
		/// </summary>
		public bool DeleteRowsByFKActivity(int vintFK)
		{
			bool blnSuccessful = true;

			clsDALCompanyActivity objDALCompanyActivity = new clsDALCompanyActivity();

			try
			{
				blnSuccessful = objDALCompanyActivity.DeleteByFKActivity(vintFK);
			}
			catch (SqlException ex)
			{
				blnSuccessful = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnSuccessful = false;
				throw ex;
			}

			return blnSuccessful;
		}
	}
}
