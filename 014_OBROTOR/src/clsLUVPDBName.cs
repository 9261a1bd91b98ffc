/*
 * Passes LUVPDBName row operations to clsDALLUVPDBName and returns the DAL's boolean; each method
 * builds a new DAL object, so calls share no state. Insert and update run clsLUVPDBNameValidate
 * first and return false without reaching the DAL when it fails, while SaveRow picks insert or
 * update from the row key and runs no validation. Overloads that take a SqlConnection and
 * SqlTransaction pass both on by ref and never open, commit, roll back or close them. Exceptions
 * are rethrown, so a false result comes only from the DAL or the validator.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets.Standard;


namespace BRASAVEL
{
	public class clsLUVPDBName
	{

		/// <summary>
		/// Delegates to SelectRow with vintPK; rdtLUVPDBName goes by ref, so the DAL may fill the
		/// given table or hand back another.
		/// </summary>
		public bool GetLUVPDBNameRow(int vintPK, ref dstLUVPDBName.tblLUVPDBNameDataTable rdtLUVPDBName)
		{

			bool blnSuccess = true;
			clsDALLUVPDBName objDALLUVPDBName = new clsDALLUVPDBName();

			try
			{
				blnSuccess = objDALLUVPDBName.SelectRow(vintPK, ref rdtLUVPDBName);
			}
			catch (SqlException ex)
			{
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;

		}


		/// <summary>
		/// Same pattern with no filter argument; the DAL alone decides which rows SelectRows loads.
		/// </summary>
		public bool GetLUVPDBNameRows(ref dstLUVPDBName.tblLUVPDBNameDataTable rdtLUVPDBName)
		{

			bool blnSuccess = true;
			clsDALLUVPDBName objDALLUVPDBName = new clsDALLUVPDBName();

			try
			{
				blnSuccess = objDALLUVPDBName.SelectRows(ref rdtLUVPDBName);
			}
			catch (SqlException ex)
			{
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}


			return blnSuccess;
		}


		/// <summary>
		/// The flag returned is the DAL's own, passed through unchanged.
		/// </summary>
		public bool DeleteLUVPDBNameRow(int vintPK)
		{

			bool blnSuccess = true;
			clsDALLUVPDBName objDALLUVPDBName = new clsDALLUVPDBName();

			try
			{
				blnSuccess = objDALLUVPDBName.DeleteRow(vintPK);
			}
			catch (SqlException ex)
			{
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;

		}


		/// <summary>
		/// No key or filter is passed, so the DAL alone decides which rows DeleteRows removes.
		/// </summary>
		public bool DeleteLUVPDBNameRows()
		{

			bool blnSuccess = true;
			clsDALLUVPDBName objDALLUVPDBName = new clsDALLUVPDBName();

			try
			{
				blnSuccess = objDALLUVPDBName.DeleteRows();
			}
			catch (SqlException ex)
			{
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}


			return blnSuccess;

		}


		/// <summary>
		/// The validator gets rlsBLLMessage by ref, so its messages reach the caller; on a failed
		/// check the DAL is skipped, rintPKRowJustInserted keeps its incoming value and false is
		/// returned.
		/// </summary>
		public bool InsertRow(dstLUVPDBName.tblLUVPDBNameRow vdrLUVPDBName, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{

			bool blnSuccess = true;

			clsDALLUVPDBName objDALLUVPDBName = new clsDALLUVPDBName();
			clsLUVPDBNameValidate objclsLUVPDBNameValidate = new clsLUVPDBNameValidate();

			try
			{
				// validate data before any inserts are attempted
				if (objclsLUVPDBNameValidate.ValidateLUVPDBName(vdrLUVPDBName, ref rlsBLLMessage) == true)
				{
					// Only this call receives rintPKRowJustInserted by ref, so only here can it
					// change.
					blnSuccess = objDALLUVPDBName.InsertRow(vdrLUVPDBName, ref rintPKRowJustInserted);
				}
				else
				{
					blnSuccess = false;

				}
			}
			catch (SqlException ex)
			{
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;

		}


		/// <summary>
		/// Same flow as the insert above, but the caller's connection and transaction go to the
		/// DAL; finishing or undoing the transaction stays with the caller, even after a false
		/// result.
		/// </summary>
		public bool InsertRow(dstLUVPDBName.tblLUVPDBNameRow vdrLUVPDBName, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{

			bool blnSuccess = true;

			clsDALLUVPDBName objDALLUVPDBName = new clsDALLUVPDBName();
			clsLUVPDBNameValidate objclsLUVPDBNameValidate = new clsLUVPDBNameValidate();

			try
			{
				// validate data before any inserts are attempted
				if (objclsLUVPDBNameValidate.ValidateLUVPDBName(vdrLUVPDBName, ref rlsBLLMessage) == true)
				{
					blnSuccess = objDALLUVPDBName.InsertRow(vdrLUVPDBName, ref rintPKRowJustInserted, ref rcnn , ref rtrn);
				}
				else
				{
					blnSuccess = false;

				}
			}
			catch (SqlException ex)
			{
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;

		}


		/// <summary>
		/// Validation comes first; if it fails, the DAL update never runs and the method returns
		/// false.
		/// </summary>
		public bool UpdateRow(dstLUVPDBName.tblLUVPDBNameRow vdrLUVPDBName, ref List<clsBLLMessage> rlsBLLMessage)
		{

			bool blnSuccess = true;

			clsDALLUVPDBName objDALLUVPDBName = new clsDALLUVPDBName();
			clsLUVPDBNameValidate objclsLUVPDBNameValidate = new clsLUVPDBNameValidate();

			try
			{
				// validate data before any updates are attempted
				if (objclsLUVPDBNameValidate.ValidateLUVPDBName(vdrLUVPDBName, ref rlsBLLMessage) == true)
				{
					blnSuccess = objDALLUVPDBName.UpdateRow(vdrLUVPDBName);
				}
				else
				{
					blnSuccess = false;

				}
			}
			catch (SqlException ex)
			{
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}


		/// <summary>
		/// Transactional twin of the update above: rcnn and rtrn are handed through by ref and are
		/// not otherwise used here.
		/// </summary>
		public bool UpdateRow(dstLUVPDBName.tblLUVPDBNameRow vdrLUVPDBName, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{

			bool blnSuccess = true;

			clsDALLUVPDBName objDALLUVPDBName = new clsDALLUVPDBName();
			clsLUVPDBNameValidate objclsLUVPDBNameValidate = new clsLUVPDBNameValidate();

			try
			{
				// validate data before any updates are attempted
				if (objclsLUVPDBNameValidate.ValidateLUVPDBName(vdrLUVPDBName, ref rlsBLLMessage) == true)
				{
					blnSuccess = objDALLUVPDBName.UpdateRow(vdrLUVPDBName, ref rcnn, ref rtrn);
				}
				else
				{
					blnSuccess = false;

				}
			}
			catch (SqlException ex)
			{
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}


		/// <summary>
		/// Routes on lngPKLUVPDBName: a key above zero, such as 42, calls UpdateRow, while 0 or a
		/// negative key calls InsertRow. Unlike InsertRow and UpdateRow, no validator runs, so
		/// rlsBLLMessage is never touched.
		/// </summary>
		public bool SaveRow(dstLUVPDBName.tblLUVPDBNameRow vdrLUVPDBName, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{

			bool blnSuccess = true;
			clsDALLUVPDBName objDALLUVPDBName = new clsDALLUVPDBName();

			try
			{
				if (vdrLUVPDBName.lngPKLUVPDBName > 0)
				{
					blnSuccess = objDALLUVPDBName.UpdateRow(vdrLUVPDBName);
				}
				else
				{
					// rintPKRowJustInserted is passed on only in this branch; after an update it
					// keeps the caller's value.
					blnSuccess = objDALLUVPDBName.InsertRow(vdrLUVPDBName, ref rintPKRowJustInserted);
				}
			}
			catch (SqlException ex)
			{
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;

		}


		/// <summary>
		/// Same key rule as the SaveRow above, using the DAL overloads that take the caller's
		/// connection and transaction.
		/// </summary>
		public bool SaveRow(dstLUVPDBName.tblLUVPDBNameRow vdrLUVPDBName, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{

			bool blnSuccess = true;
			clsDALLUVPDBName objDALLUVPDBName = new clsDALLUVPDBName();

			try
			{
				if (vdrLUVPDBName.lngPKLUVPDBName > 0)
				{
					blnSuccess = objDALLUVPDBName.UpdateRow(vdrLUVPDBName, ref rcnn, ref rtrn);
				}
				else
				{
					blnSuccess = objDALLUVPDBName.InsertRow(vdrLUVPDBName, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
				}
			}
			catch (SqlException ex)
			{
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;

		}


		/// <summary>
		/// Looks a key up by name: the DAL fills rdtLUVPDBName and, if it reports success, the key
		/// is read from the first row; on false, rlngPKLUVPDBName stays as passed.
		/// </summary>
		public bool GetPKFromLUVPDBNameName(ref dstLUVPDBName.tblLUVPDBNameDataTable rdtLUVPDBName, string vstrVPDBName , ref int rlngPKLUVPDBName)
		{

			bool blnSuccess = true;
			clsDALLUVPDBName objDALLUVPDBName = new clsDALLUVPDBName();

			try
			{
				blnSuccess = objDALLUVPDBName.SelectPKFromLUVPDBName(ref rdtLUVPDBName, vstrVPDBName);
				if (blnSuccess)
				{
					// Success is taken to mean at least one row: an empty table makes Rows[0]
					// throw, and that exception reaches the caller, while with several matches
					// only the first key is used.
					dstLUVPDBName.tblLUVPDBNameRow drLUVPDBName = (dstLUVPDBName.tblLUVPDBNameRow)rdtLUVPDBName.Rows[0];
					rlngPKLUVPDBName = drLUVPDBName.lngPKLUVPDBName;
				}
			}
			catch (SqlException ex)
			{
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;

		}
	}
}
