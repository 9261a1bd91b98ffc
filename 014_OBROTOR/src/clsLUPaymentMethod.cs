using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    /// <summary>
    /// Provides business logic for the LUPaymentMethod table.
    /// </summary>
    public class clsLUPaymentMethod
    {

        #region Select Rows

        /// <summary>
        /// Get the Primary Key of the row with given vstrPaymentMethod
        /// </summary>
        /// <param name="rdtLUPaymentMethod">data table to add row to</param>
        /// <param name="vstrPaymentMethod">payment method name to look up</param>
        /// <param name="rlngPKLUPaymentMethod">par to get PK</param>
        /// <returns></returns>
        /// <remarks></remarks>
        public bool GetPKFromPaymentMethodName(ref dstLUPaymentMethod.tblLUPaymentMethodDataTable rdtLUPaymentMethod, 
            string vstrPaymentMethod, ref int rlngPKLUPaymentMethod)
        {
            // The result starts as true and is overwritten by the data layer call, so a false from
            // the lookup is passed straight back to the caller.
            bool success = true;
            clsDALLUPaymentMethod objclsDALLUPaymentMethod = new DORVAVO.clsDALLUPaymentMethod();
            try
            {
                // The data layer fills rdtLUPaymentMethod with the row or rows that match
                // vstrPaymentMethod; the key is only read back when that call reports success.
                success = objclsDALLUPaymentMethod.SelectPKFromPaymentMethod(ref rdtLUPaymentMethod, vstrPaymentMethod);
                if (success)
                {
                    // This reads the first row of the table, so it relies on a successful select
                    // having left the matching row at index 0. If the table were empty this
                    // indexer would throw, and the exception goes to the catch blocks below.
                    dstLUPaymentMethod.tblLUPaymentMethodRow drLUPaymentMethod = (dstLUPaymentMethod.tblLUPaymentMethodRow)rdtLUPaymentMethod.Rows[0];
                    // The primary key is handed back through the ref parameter. When the lookup
                    // fails, rlngPKLUPaymentMethod keeps whatever value the caller passed in.
                    rlngPKLUPaymentMethod = drLUPaymentMethod.lngPKLUPaymentMethod;
                }

            }
            catch (SqlException sqlExcep)
            {
                // Both catch blocks rethrow, so a failure reaches the caller as an exception
                // rather than as a false return.
                success = false;
                throw sqlExcep;
            }
            catch (Exception excep)
            {
                success = false;
                throw excep;
            }
            return success;
        }

        #endregion

        #region Row Defaults

        /// <summary>
        /// Apply default values to newly created rows
        /// </summary>
        /// <param name="rdrLUPaymentMethod"></param>
        /// <returns></returns>
        /// <remarks></remarks>
        public bool SetRowDefaults(ref dstLUPaymentMethod.tblLUPaymentMethodRow rdrLUPaymentMethod)
        {
            // This is meant for freshly created rows, before they are validated and saved. It
            // overwrites any values already set on the row.
            bool success = true;
            try
            {
                // New rows start with a sort order of 0, are not modifiable, have an empty name
                // and have an lngenm of 0. Setting the name to an empty string rather than leaving
                // it null means the typed column can be read without a null exception.
                rdrLUPaymentMethod.lngSortOrder = 0;
                rdrLUPaymentMethod.blnModifiable = false;
                rdrLUPaymentMethod.strPaymentMethod = "";
                // GetRowsByEnumlngenm(0, ...) will match rows left at this default once they have
                // been saved.
                rdrLUPaymentMethod.lngenm = 0;
            }
            catch (SqlException sqlExcep)
            {
                success = false;
                throw sqlExcep;
            }
            catch (Exception excep)
            {
                success = false;
                throw excep;
            }
            return success;
        }

		#endregion 

		#region Generated methods

		#region Select Rows

		/// <summary>
		/// Gets the row in the LUPaymentMethod table with the given vintPK                  
		/// </summary>
		/// <param name="vintPK">primary key</param>
		/// <param name="rdtLUPaymentMethod">data table</param>           
		/// <returns></returns>
		/// <remarks></remarks>
		public bool GetLUPaymentMethodRow(int vintPK, ref dstLUPaymentMethod.tblLUPaymentMethodDataTable rdtLUPaymentMethod)
		{
			bool success = true;
			clsDALLUPaymentMethod objclsDALLUPaymentMethod = new clsDALLUPaymentMethod(); 
			try
			{
				// Whether an empty result counts as success is decided by the data layer; this
				// method passes its result through unchanged.
				success = objclsDALLUPaymentMethod.SelectRow(vintPK, ref rdtLUPaymentMethod);
					
			}
			catch (SqlException sqlExcep)
			{
				success = false;
				throw sqlExcep;
			}
			catch (Exception excep)
			{
				success = false;
				throw excep;
			}
			return success;
		}
			
		/// <summary>
		/// Gets all of the rows in the LUPaymentMethod table
		/// </summary>
		/// <param name="rdtLUPaymentMethod">data table</param>
		/// <returns></returns>
		/// <remarks></remarks>
		public bool GetLUPaymentMethodRows(ref dstLUPaymentMethod.tblLUPaymentMethodDataTable rdtLUPaymentMethod)
		{
			bool success = true;
			clsDALLUPaymentMethod objclsDALLUPaymentMethod = new clsDALLUPaymentMethod(); 
			try
			{
				// The rows are loaded into the table the caller supplies, through the ref
				// parameter.
				success = objclsDALLUPaymentMethod.SelectRows(ref rdtLUPaymentMethod);
					
			}
			catch (SqlException sqlExcep)
			{
				success = false;	
				throw sqlExcep;
			}
			catch (Exception excep)
			{
				success = false;
				throw excep;
			}
			return success; 
		}

		#endregion
 
		#region Delete Rows

		/// <summary>
		/// Deletes the row in the LUPaymentMethod table with the given vintPK
		/// </summary>
		/// <param name="vintPK">primary key</param>
		/// <returns></returns>
		/// <remarks></remarks>
		public bool DeleteLUPaymentMethodRow(int vintPK)
		{
			bool success = true;
			clsDALLUPaymentMethod objclsDALLUPaymentMethod = new clsDALLUPaymentMethod();
			try
			{
				// Only this key is passed to the data layer. The row is not validated, and nothing
				// else is checked before the delete.
				success = objclsDALLUPaymentMethod.DeleteRow(vintPK);
					
			}
			catch (SqlException sqlExcep)
			{
				success = false;
				throw sqlExcep;
			}
			catch (Exception excep)
			{
				success = false;
				throw excep;
			}
			return success;
		}

		/// <summary>
		/// Deletes all rows in the LUPaymentMethod table
		/// </summary>
		/// <returns></returns>
		/// <remarks></remarks>
		public bool DeleteLUPaymentMethodRows()
		{
			bool success = true;
			clsDALLUPaymentMethod objclsDALLUPaymentMethod = new clsDALLUPaymentMethod();
			try
			{
				// This removes every row in the table with no filter and no validation, so callers
				// must be sure before invoking it.
				success = objclsDALLUPaymentMethod.DeleteRows();
					
			}
			catch (SqlException sqlExcep)
			{
				success = false;
				throw sqlExcep;
			}
			catch (Exception excep)
			{
				success = false;
				throw excep;
			}
			return success;
		}

		#endregion

        #region Insert Rows

        /// <summary>
        /// Inserts the given row into the LUPaymentMethod table using a new connection
        /// </summary>
        /// <param name="vdrLUPaymentMethod">the row to insert</param>
        /// <param name="rintPKRowJustInserted">the primary key of the newly added row</param>
        /// <param name="rlsBLLMessage">The list of validation messages as a result of running this routine</param>
        /// <returns></returns>
        /// <remarks></remarks>
        public bool InsertRow(dstLUPaymentMethod.tblLUPaymentMethodRow vdrLUPaymentMethod,
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool success = true;
            clsDALLUPaymentMethod objclsDALLUPaymentMethod = new clsDALLUPaymentMethod();
            clsLUPaymentMethodValidate objclsLUPaymentMethodValidate = new clsLUPaymentMethodValidate();
            try
            {
                // Validation runs first. When it fails, the messages are appended to
                // rlsBLLMessage, nothing is written to the database, and the method returns false.
                if (objclsLUPaymentMethodValidate.ValidateLUPaymentMethod(vdrLUPaymentMethod, ref rlsBLLMessage))
                {
                    // The data layer opens its own connection here. The new key is returned
                    // through rintPKRowJustInserted only when this branch runs.
                    success = objclsDALLUPaymentMethod.InsertRow(vdrLUPaymentMethod, ref rintPKRowJustInserted);
                }
                else
                {
                    success = false;
                }

            }
            catch (SqlException sqlExcep)
            {
                success = false;
                throw sqlExcep;
            }
            catch (Exception excep)
            {
                success = false;
                throw excep;
            }
            return success;
        }

        /// <summary>
        /// Inserts the given row into the LUPaymentMethod table
        /// </summary>
        /// <param name="vdrLUPaymentMethod">the row to insert</param>
        /// <param name="rintPKRowJustInserted">the primary key of the newly added row</param>
        /// <param name="rlsBLLMessage">The list of validation messages as a result of running this routine</param>
        /// <returns></returns>
        /// <remarks></remarks>
        public bool InsertRow(dstLUPaymentMethod.tblLUPaymentMethodRow vdrLUPaymentMethod,
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool success = true;
            clsDALLUPaymentMethod objclsDALLUPaymentMethod = new clsDALLUPaymentMethod();
            clsLUPaymentMethodValidate objclsLUPaymentMethodValidate = new clsLUPaymentMethodValidate();
            try
            {
                // This is the same validation as in the overload above, but the write joins the
                // caller's connection and transaction. Committing or rolling back is left to the
                // caller.
                if (objclsLUPaymentMethodValidate.ValidateLUPaymentMethod(vdrLUPaymentMethod, ref rlsBLLMessage))
                {
                    // The connection and transaction are passed by ref so the data layer works
                    // inside the caller's transaction, not a separate one.
                    success = objclsDALLUPaymentMethod.InsertRow(vdrLUPaymentMethod, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    success = false;
                }

            }
            catch (SqlException sqlExcep)
            {
                success = false;
                throw sqlExcep;
            }
            catch (Exception excep)
            {
                success = false;
                throw excep;
            }
            return success;
        }

        #endregion

        #region Update Rows

        /// <summary>
        /// Updates the given row in the LUPaymentMethod table using a new connection
        /// </summary>
        /// <param name="vdrLUPaymentMethod">the row to update</param>
        /// <param name="rlsBLLMessage">The list of validation messages as a result of running this routine</param>
        /// <returns></returns>
        /// <remarks></remarks>
        public bool UpdateRow(dstLUPaymentMethod.tblLUPaymentMethodRow vdrLUPaymentMethod,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool success = true;
            clsDALLUPaymentMethod objclsDALLUPaymentMethod = new clsDALLUPaymentMethod();
            clsLUPaymentMethodValidate objclsLUPaymentMethodValidate = new clsLUPaymentMethodValidate();
            try
            {
                // An update is validated by the same rules as an insert, so a row that fails
                // validation is never written.
                if (objclsLUPaymentMethodValidate.ValidateLUPaymentMethod(vdrLUPaymentMethod, ref rlsBLLMessage))
                {
                    success = objclsDALLUPaymentMethod.UpdateRow(vdrLUPaymentMethod);
                }
                else
                {
                    success = false;
                }

            }
            catch (SqlException sqlExcep)
            {
                success = false;
                throw sqlExcep;
            }
            catch (Exception excep)
            {
                success = false;
                throw excep;
            }
            return success;
        }

        /// <summary>
        /// Updates the given row in the LUPaymentMethod table
        /// </summary>
        /// <param name="vdrLUPaymentMethod">the row to update</param>
        /// <param name="rlsBLLMessage">The list of validation messages as a result of running this routine</param>
        /// <returns></returns>
        /// <remarks></remarks>
        public bool UpdateRow(dstLUPaymentMethod.tblLUPaymentMethodRow vdrLUPaymentMethod,
            ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool success = true;
            clsDALLUPaymentMethod objclsDALLUPaymentMethod = new clsDALLUPaymentMethod();
            clsLUPaymentMethodValidate objclsLUPaymentMethodValidate = new clsLUPaymentMethodValidate();
            try
            {
                if (objclsLUPaymentMethodValidate.ValidateLUPaymentMethod(vdrLUPaymentMethod, ref rlsBLLMessage))
                {
                    // The caller's transaction is used, so this update is only permanent once the
                    // caller commits.
                    success = objclsDALLUPaymentMethod.UpdateRow(vdrLUPaymentMethod, ref rcnn, ref rtrn);
                }
                else
                {
                    success = false;
                }

            }
            catch (SqlException sqlExcep)
            {
                success = false;
                throw sqlExcep;
            }
            catch (Exception excep)
            {
                success = false;
                throw excep;
            }
            return success;
        }

        #endregion

        #region Save Rows

        /// <summary>
        /// Saves the given row in the LUPaymentMethod table using a new connection.  If 
        /// the PK = -1 then the row is inserted otherwise it is updated.
        /// </summary>
        /// <param name="vdrLUPaymentMethod">the row that needs to be saved</param>
        /// <param name="rintPKRowJustInserted">the PK for the new row that is inserted. This default value is any number greater than 0.  -1 means no new row is inserted</param>
        /// <param name="rlsBLLMessage">The list of validation messages as a result of running this routine</param>
        /// <returns></returns>
        /// <remarks></remarks>
        public bool SaveRow(dstLUPaymentMethod.tblLUPaymentMethodRow vdrLUPaymentMethod,
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // This method does no validation itself. Validation happens inside the UpdateRow or
            // InsertRow call that it delegates to.
            bool success = true;
            try
            {
                // Any key greater than 0 is treated as an existing row. A key of 0 or any negative
                // value, not only -1, leads to an insert.
                if (vdrLUPaymentMethod.lngPKLUPaymentMethod > 0)
                {
                    success = this.UpdateRow(vdrLUPaymentMethod, ref rlsBLLMessage);
                }
                else
                {
                    // rintPKRowJustInserted is only assigned on the insert path. After an update
                    // it keeps the value the caller passed in.
                    success = this.InsertRow(vdrLUPaymentMethod, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (SqlException sqlExcep)
            {
                success = false;
                throw sqlExcep;
            }
            catch (Exception excep)
            {
                success = false;
                throw excep;
            }
            return success;
        }

        /// <summary>
        /// Saves the given row in the LUPaymentMethod table.  If the 
        /// PK = -1 then the row is inserted otherwise it is updated.
        /// </summary>
        /// <param name="vdrLUPaymentMethod">the row that needs to be saved</param>
        /// <param name="rintPKRowJustInserted">the PK for the new row that is inserted. This default value is any number greater than 0.  -1 means no new row is inserted</param>
        /// <param name="rlsBLLMessage">The list of validation messages as a result of running this routine</param>
        /// <returns></returns>
        /// <remarks></remarks>
        public bool SaveRow(dstLUPaymentMethod.tblLUPaymentMethodRow vdrLUPaymentMethod,
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool success = true;
            try
            {
                // This follows the same rule as the overload without a transaction: a key above 0
                // means update, and 0 or below means insert. Both branches run within the caller's
                // transaction.
                if (vdrLUPaymentMethod.lngPKLUPaymentMethod > 0)
                {
                    success = this.UpdateRow(vdrLUPaymentMethod, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    success = this.InsertRow(vdrLUPaymentMethod, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException sqlExcep)
            {
                success = false;
                throw sqlExcep;
            }
            catch (Exception excep)
            {
                success = false;
                throw excep;
            }
            return success;
        }

		#endregion 

		#region Select Rows By lngenm Enumerations

		/// <summary>
		/// Select rows where lngenm Equals the venm value.
		/// </summary>
		/// <param name="venm">the value of column lngenm</param>
		/// <param name="rdtLUPaymentMethod">data table to add rows to</param>
		/// <returns></returns>
		/// <remarks>Generated automatically</remarks> 
		public bool GetRowsByEnumlngenm(int venm, ref dstLUPaymentMethod.tblLUPaymentMethodDataTable rdtLUPaymentMethod)
		{
			bool success = true;
			clsDALLUPaymentMethod objclsDALLUPaymentMethod = new clsDALLUPaymentMethod(); 
			try
			{
				success = objclsDALLUPaymentMethod.SelectByEnumlngenm(venm, ref rdtLUPaymentMethod);
					
			}
			catch (SqlException sqlExcep)
			{
				success = false;
				throw sqlExcep;
			}
			catch (Exception excep)
			{
				success = false;
				throw excep;
			}
			return success;
		}
		#endregion

		#endregion

    }

}
