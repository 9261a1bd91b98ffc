/*
 * Passes PensionFundtoCredential row operations to clsDALPensionFundtoCredential and returns its
 * boolean; each method creates a fresh DAL object, so calls share no state. Beyond single-key and
 * whole-table reads and deletes, it reads and deletes rows by either of two foreign keys, pension
 * fund or credential. InsertRow and UpdateRow first call clsPensionFundtoCredentialValidate and
 * return false without touching the DAL if it fails, while SaveRow routes on
 * lngPKPensionFundtoCredential and skips validation. Connection and transaction overloads hand
 * both to the DAL by ref and leave committing, rolling back and closing to the caller. Exceptions
 * are rethrown, never turned into false.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets.Standard;


namespace BRASAVEL
{
	public class clsPensionFundtoCredential
	{

		/// <summary>
		/// Looks up by primary key through SelectRow; the result table is passed by ref, so the DAL
		/// may fill it or replace it.
		/// </summary>
		public bool GetPensionFundtoCredentialRow(int vintPK, ref dstPensionFundtoCredential.tblPensionFundtoCredentialDataTable rdtPensionFundtoCredential)
		{

			bool blnSuccess = true;
			clsDALPensionFundtoCredential objDALPensionFundtoCredential = new clsDALPensionFundtoCredential();

			try
			{
				blnSuccess = objDALPensionFundtoCredential.SelectRow(vintPK, ref rdtPensionFundtoCredential);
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
		/// No filter argument; the DAL alone decides which rows SelectRows returns.
		/// </summary>
		public bool GetPensionFundtoCredentialRows(ref dstPensionFundtoCredential.tblPensionFundtoCredentialDataTable rdtPensionFundtoCredential)
		{

			bool blnSuccess = true;
			clsDALPensionFundtoCredential objDALPensionFundtoCredential = new clsDALPensionFundtoCredential();

			try
			{
				blnSuccess = objDALPensionFundtoCredential.SelectRows(ref rdtPensionFundtoCredential);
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
		/// Deletes by vintPK and reports the DAL's flag unchanged.
		/// </summary>
		public bool DeletePensionFundtoCredentialRow(int vintPK)
		{

			bool blnSuccess = true;
			clsDALPensionFundtoCredential objDALPensionFundtoCredential = new clsDALPensionFundtoCredential();

			try
			{
				blnSuccess = objDALPensionFundtoCredential.DeleteRow(vintPK);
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
		/// Takes no argument, so the scope of DeleteRows is set entirely in the DAL.
		/// </summary>
		public bool DeletePensionFundtoCredentialRows()
		{

			bool blnSuccess = true;
			clsDALPensionFundtoCredential objDALPensionFundtoCredential = new clsDALPensionFundtoCredential();

			try
			{
				blnSuccess = objDALPensionFundtoCredential.DeleteRows();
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
		/// Validation runs first with rlsBLLMessage by ref, so any messages it adds reach the
		/// caller; if it returns false, the insert is not attempted and rintPKRowJustInserted keeps
		/// its incoming value.
		/// </summary>
		public bool InsertRow(dstPensionFundtoCredential.tblPensionFundtoCredentialRow vdrPensionFundtoCredential, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{

			bool blnSuccess = true;

			clsDALPensionFundtoCredential objDALPensionFundtoCredential = new clsDALPensionFundtoCredential();
			clsPensionFundtoCredentialValidate objclsPensionFundtoCredentialValidate = new clsPensionFundtoCredentialValidate();

			try
			{
				// validate data before any inserts are attempted
				if (objclsPensionFundtoCredentialValidate.ValidatePensionFundtoCredential(vdrPensionFundtoCredential, ref rlsBLLMessage) == true)
				{
					// The new key can only come back through this by-ref argument.
					blnSuccess = objDALPensionFundtoCredential.InsertRow(vdrPensionFundtoCredential, ref rintPKRowJustInserted);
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
		/// As the insert above, but rcnn and rtrn go through to the DAL; a false result here does
		/// not roll anything back, so the caller decides the transaction's outcome.
		/// </summary>
		public bool InsertRow(dstPensionFundtoCredential.tblPensionFundtoCredentialRow vdrPensionFundtoCredential, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{

			bool blnSuccess = true;

			clsDALPensionFundtoCredential objDALPensionFundtoCredential = new clsDALPensionFundtoCredential();
			clsPensionFundtoCredentialValidate objclsPensionFundtoCredentialValidate = new clsPensionFundtoCredentialValidate();

			try
			{
				// validate data before any inserts are attempted
				if (objclsPensionFundtoCredentialValidate.ValidatePensionFundtoCredential(vdrPensionFundtoCredential, ref rlsBLLMessage) == true)
				{
					blnSuccess = objDALPensionFundtoCredential.InsertRow(vdrPensionFundtoCredential, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
		/// The update runs only if the validator returns true; otherwise false is returned and the
		/// DAL is not called.
		/// </summary>
		public bool UpdateRow(dstPensionFundtoCredential.tblPensionFundtoCredentialRow vdrPensionFundtoCredential, ref List<clsBLLMessage> rlsBLLMessage)
		{

			bool blnSuccess = true;

			clsDALPensionFundtoCredential objDALPensionFundtoCredential = new clsDALPensionFundtoCredential();
			clsPensionFundtoCredentialValidate objclsPensionFundtoCredentialValidate = new clsPensionFundtoCredentialValidate();

			try
			{
				// validate data before any updates are attempted
				if (objclsPensionFundtoCredentialValidate.ValidatePensionFundtoCredential(vdrPensionFundtoCredential, ref rlsBLLMessage) == true)
				{
					blnSuccess = objDALPensionFundtoCredential.UpdateRow(vdrPensionFundtoCredential);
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
		/// Transactional form of the update above; the connection and transaction pass through by
		/// ref and are not otherwise used.
		/// </summary>
		public bool UpdateRow(dstPensionFundtoCredential.tblPensionFundtoCredentialRow vdrPensionFundtoCredential, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{

			bool blnSuccess = true;

			clsDALPensionFundtoCredential objDALPensionFundtoCredential = new clsDALPensionFundtoCredential();
			clsPensionFundtoCredentialValidate objclsPensionFundtoCredentialValidate = new clsPensionFundtoCredentialValidate();

			try
			{
				// validate data before any updates are attempted
				if (objclsPensionFundtoCredentialValidate.ValidatePensionFundtoCredential(vdrPensionFundtoCredential, ref rlsBLLMessage) == true)
				{
					blnSuccess = objDALPensionFundtoCredential.UpdateRow(vdrPensionFundtoCredential, ref rcnn, ref rtrn);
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
		/// Picks the operation by key: a lngPKPensionFundtoCredential of 7 calls UpdateRow, while 0
		/// or below calls InsertRow. Neither path runs validation, so rlsBLLMessage stays as the
		/// caller passed it.
		/// </summary>
		public bool SaveRow(dstPensionFundtoCredential.tblPensionFundtoCredentialRow vdrPensionFundtoCredential, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{

			bool blnSuccess = true;
			clsDALPensionFundtoCredential objDALPensionFundtoCredential = new clsDALPensionFundtoCredential();

			try
			{
				if (vdrPensionFundtoCredential.lngPKPensionFundtoCredential > 0)
				{
					blnSuccess = objDALPensionFundtoCredential.UpdateRow(vdrPensionFundtoCredential);
				}
				else
				{
					// Only the insert path passes rintPKRowJustInserted on; after an update it is
					// unchanged.
					blnSuccess = objDALPensionFundtoCredential.InsertRow(vdrPensionFundtoCredential, ref rintPKRowJustInserted);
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
		/// Same key rule as the SaveRow above, sending the caller's connection and transaction to
		/// whichever DAL call is chosen.
		/// </summary>
		public bool SaveRow(dstPensionFundtoCredential.tblPensionFundtoCredentialRow vdrPensionFundtoCredential, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{

			bool blnSuccess = true;
			clsDALPensionFundtoCredential objDALPensionFundtoCredential = new clsDALPensionFundtoCredential();

			try
			{
				if (vdrPensionFundtoCredential.lngPKPensionFundtoCredential > 0)
				{
					blnSuccess = objDALPensionFundtoCredential.UpdateRow(vdrPensionFundtoCredential, ref rcnn, ref rtrn);
				}
				else
				{
					blnSuccess = objDALPensionFundtoCredential.InsertRow(vdrPensionFundtoCredential, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
		/// vintFK goes to SelectByFKPensionFund, so the filter is the pension-fund foreign key
		/// rather than the row's own key; the result lands in the same table type as the other
		/// reads.
		/// </summary>
		public bool GetRowsByFKPensionFund(int vintFK, ref dstPensionFundtoCredential.tblPensionFundtoCredentialDataTable rdtPensionFundtoCredential)
		{

			bool blnSuccess = true;
			clsDALPensionFundtoCredential objDALPensionFundtoCredential = new clsDALPensionFundtoCredential();

			try
			{
				blnSuccess = objDALPensionFundtoCredential.SelectByFKPensionFund(vintFK, ref rdtPensionFundtoCredential);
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
		/// Counterpart of the read above, filtering on the credential foreign key through
		/// SelectByFKCredential.
		/// </summary>
		public bool GetRowsByFKCredential(int vintFK, ref dstPensionFundtoCredential.tblPensionFundtoCredentialDataTable rdtPensionFundtoCredential)
		{

			bool blnSuccess = true;
			clsDALPensionFundtoCredential objDALPensionFundtoCredential = new clsDALPensionFundtoCredential();

			try
			{
				blnSuccess = objDALPensionFundtoCredential.SelectByFKCredential(vintFK, ref rdtPensionFundtoCredential);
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
		/// Deletes through DeleteByFKPensionFund with vintFK; the boolean is the DAL's, so it says
		/// nothing about how many rows were removed.
		/// </summary>
		public bool DeleteRowsByFKPensionFund(int vintFK)
		{

			bool blnSuccess = true;
			clsDALPensionFundtoCredential objDALPensionFundtoCredential = new clsDALPensionFundtoCredential();

			try
			{
				blnSuccess = objDALPensionFundtoCredential.DeleteByFKPensionFund(vintFK);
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
		/// Credential-key counterpart of the delete above, using DeleteByFKCredential.
		/// </summary>
		public bool DeleteRowsByFKCredential(int vintFK)
		{

			bool blnSuccess = true;
			clsDALPensionFundtoCredential objDALPensionFundtoCredential = new clsDALPensionFundtoCredential();

			try
			{
				blnSuccess = objDALPensionFundtoCredential.DeleteByFKCredential(vintFK);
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
