/*
 * Business-layer front for the bureau table: each method builds a fresh clsDALBureau, passes its
 * arguments through and returns the data layer's bool. Insert and update first run
 * clsBureauValidate.ValidateBureau and reach the data layer only when it passes, while SaveRow
 * picks insert or update from the row's key. The overloads taking a SqlConnection and
 * SqlTransaction hand both to the data layer, and nothing here commits or rolls back. Exceptions
 * are caught and thrown again, so callers see errors rather than a false return.
 */
using System;
using System.Collections.Generic;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using System.Data.SqlClient;

namespace BRASAVEL
{   
	public class clsBureau
	{
		/// <summary>
		/// Asks the data layer for the row keyed by vintPK; rdtBureau is passed by reference so the
		/// data layer can fill or replace the caller's table.
		/// </summary>
		public bool GetBureauRow(int vintPK, ref dstBureau.tblBureauDataTable rdtBureau)
		{
			bool blnPassedValidation = true;
			clsDALBureau dalBureau = new clsDALBureau();

			try
			{
				blnPassedValidation = dalBureau.SelectRow(vintPK, ref rdtBureau);
			}
			catch (SqlException sqlExcept)
			{
				blnPassedValidation = false;
				// The SqlException goes on to the caller, so a database failure ends the method
				// with an exception instead of a return value.
				throw (sqlExcept);
			}
			catch (Exception exception)
			{
				blnPassedValidation = false;
				throw (exception);
			}

			return(blnPassedValidation);
		}

		/// <summary>
		/// Same flow as GetBureauRow with no key, loading the table's rows into rdtBureau.
		/// </summary>
		public bool GetBureauRows(ref dstBureau.tblBureauDataTable rdtBureau)
		{
			bool blnPassedValidation = true;
			clsDALBureau dalBureau = new clsDALBureau();

			try
			{
				blnPassedValidation = dalBureau.SelectRows(ref rdtBureau);
			}
			catch (SqlException sqlExcept)
			{
				blnPassedValidation = false;
				throw (sqlExcept);
			}
			catch (Exception exception)
			{
				blnPassedValidation = false;
				throw (exception);
			}

			return(blnPassedValidation);
		}

		/// <summary>
		/// Deletes through the data layer and returns its result; no validation runs before a
		/// delete.
		/// </summary>
		public bool DeleteBureauRow(int vintPK)
		{
		    bool blnPassedValidation = true;
		    clsDALBureau dalBureau = new clsDALBureau();

		    try
		    {
			    blnPassedValidation = dalBureau.DeleteRow(vintPK);
		    }
		    catch (SqlException sqlExcept)
		    {
			    blnPassedValidation = false;
			    throw (sqlExcept);
		    }
		    catch (Exception exception)
		    {
			    blnPassedValidation = false;
			    throw (exception);
		    }

		    return(blnPassedValidation);
		}

		public bool DeleteBureauRows()
		{
			bool blnPassedValidation = true;
			clsDALBureau dalBureau = new clsDALBureau();

			try
			{
                blnPassedValidation = dalBureau.DeleteRows();
			}
			catch (SqlException sqlExcept)
			{
				blnPassedValidation = false;
				throw (sqlExcept);
			}
			catch (Exception exception)
			{
				blnPassedValidation = false;
				throw (exception);
			}
			return(blnPassedValidation);
		}

		/// <summary>
		/// Validates, then inserts on a connection of the data layer's choosing;
		/// rintPKRowJustInserted is passed to the data layer only when validation passes, otherwise
		/// it keeps the caller's value.
		/// </summary>
		public bool InsertRow(DORVAVO.Datasets.Standard.dstBureau.tblBureauRow vdrBureau, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnPassedValidation = true;
			clsDALBureau dalBureau = new clsDALBureau();
            clsBureauValidate blBureauValidate = new clsBureauValidate();

			try
			{
                // Validation comes first so a rejected row never reaches the database; the message
                // list goes to the validator by reference.
                if (blBureauValidate.ValidateBureau(vdrBureau, ref rlsBLLMessage))
                {
                    blnPassedValidation = dalBureau.InsertRow(vdrBureau, ref rintPKRowJustInserted);
                }
                else
                {
                    // False here means the row failed validation, unlike a database error, which
                    // arrives as an exception.
                    blnPassedValidation = false;
                }
			}
			catch (SqlException sqlExcept)
			{
				blnPassedValidation = false;
				throw (sqlExcept);
			}
			catch (Exception exception)
			{
				blnPassedValidation = false;
				throw (exception);
			}

			return(blnPassedValidation);
		}

        /// <summary>
        /// Same as the other InsertRow, but the insert runs on rcnn inside rtrn, so it stands or
        /// falls with the caller's other work in that transaction.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstBureau.tblBureauRow vdrBureau, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnPassedValidation = true;
			clsDALBureau dalBureau = new clsDALBureau();
            clsBureauValidate blBureauValidate = new clsBureauValidate();

			try
			{
                if (blBureauValidate.ValidateBureau(vdrBureau, ref rlsBLLMessage))
                {
                    blnPassedValidation = dalBureau.InsertRow(vdrBureau, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnPassedValidation = false;
                }
			}
			catch (SqlException sqlExcept)
			{
				blnPassedValidation = false;
				throw (sqlExcept);
			}
			catch (Exception exception)
			{
				blnPassedValidation = false;
				throw (exception);
			}

			return(blnPassedValidation);
		}

        /// <summary>
        /// Only a row that passes validation is updated; a failed check returns false without
        /// touching the database.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstBureau.tblBureauRow vdrBureau, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnPassedValidation = true;
			clsDALBureau dalBureau = new clsDALBureau();
            clsBureauValidate blBureauValidate = new clsBureauValidate();

			try
			{
                if (blBureauValidate.ValidateBureau(vdrBureau, ref rlsBLLMessage))
                {
                    blnPassedValidation = dalBureau.UpdateRow(vdrBureau);
                }
                else
                {
                    blnPassedValidation = false;
                }
			}
			catch (SqlException sqlExcept)
			{
				blnPassedValidation = false;
				throw (sqlExcept);
			}
			catch (Exception exception)
			{
				blnPassedValidation = false;
				throw (exception);
			}

			return(blnPassedValidation);
		}

        /// <summary>
        /// Transactional form of UpdateRow: the update runs on rcnn inside rtrn, and finishing the
        /// transaction is left to the caller.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstBureau.tblBureauRow vdrBureau, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnPassedValidation = true;
			clsDALBureau dalBureau = new clsDALBureau();
            clsBureauValidate blBureauValidate = new clsBureauValidate();

			try
			{
                if (blBureauValidate.ValidateBureau(vdrBureau, ref rlsBLLMessage))
                {
                    blnPassedValidation = dalBureau.UpdateRow(vdrBureau, ref rcnn, ref rtrn);
                }
                else
                {
                    blnPassedValidation = false;
                }
			}
			catch (SqlException sqlExcept)
			{
				blnPassedValidation = false;
				throw (sqlExcept);
			}
			catch (Exception exception)
			{
				blnPassedValidation = false;
				throw (exception);
			}

			return(blnPassedValidation);
		}

		/// <summary>
		/// Inserts or updates depending on the row's key and returns the data layer's result;
		/// rintPKRowJustInserted is passed along only on the insert path.
		/// </summary>
		public bool SaveRow(DORVAVO.Datasets.Standard.dstBureau.tblBureauRow vdrBureau, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnPassedValidation = true;
			clsDALBureau dalBureau = new clsDALBureau();

			try
			{
                // A positive key marks an existing row: lngPKBureau 12 goes to UpdateRow, while 0
                // or a negative value goes to InsertRow, which reports the new key.
                if (vdrBureau.lngPKBureau > 0)
                {
                    //update
                    blnPassedValidation = dalBureau.UpdateRow(vdrBureau);
                }
                else
                {
                    //insert new row
                    blnPassedValidation = dalBureau.InsertRow(vdrBureau, ref rintPKRowJustInserted);
                }
			}
			catch (SqlException sqlExcept)
			{
				blnPassedValidation = false;
				throw (sqlExcept);
			}
			catch (Exception exception)
			{
				blnPassedValidation = false;
				throw (exception);
			}

			return(blnPassedValidation);
		}

		/// <summary>
		/// Transactional form of SaveRow, with the same key test and both branches running on rcnn
		/// inside rtrn.
		/// </summary>
		public bool SaveRow(DORVAVO.Datasets.Standard.dstBureau.tblBureauRow vdrBureau, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnPassedValidation = true;
			clsDALBureau dalBureau = new clsDALBureau();

			try
			{
                if (vdrBureau.lngPKBureau > 0)
                {
                    //update
                    blnPassedValidation = dalBureau.UpdateRow(vdrBureau, ref rcnn, ref rtrn);
                }
                else
                {
                    //insert new row
                    blnPassedValidation = dalBureau.InsertRow(vdrBureau, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
			}
			catch (SqlException sqlExcept)
			{
				blnPassedValidation = false;
				throw (sqlExcept);
			}
			catch (Exception exception)
			{
				blnPassedValidation = false;
				throw (exception);
			}

			return(blnPassedValidation);
		}
	 }
}
