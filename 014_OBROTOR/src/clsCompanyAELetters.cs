/*
 * Wraps the data layer for the CompanyAELetters table. Each public method creates a new
 * clsDALCompanyAELetters and passes its arguments to the matching data-layer call, returning that
 * call's bool. Inserts and updates first run clsCompanyAELettersValidate.ValidateCompanyAELetters
 * on the row and reach the data layer only when it returns true. SaveRow chooses update or insert
 * from the row's lngPKCompanyAELetters. Overloads taking a SqlConnection and SqlTransaction pass
 * both by reference, so the work joins a transaction the caller opened. The class holds no fields,
 * so its methods can be called in any order.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
	///<summary>
	/// Manages CompanyAELetters business methods.
	///</summary>
	public class clsCompanyAELetters
	{

	    #region " S E L E C T "

        #region " R O W "

        ///<summary>
        /// Select CompanyAELetters dataset filled by the primary key field.
        ///</summary>
        public bool GetCompanyAELettersRow(Int32 vintPK, ref dstCompanyAELetters.tblCompanyAELettersDataTable rdtCompanyAELetters)
        {
            // The result comes from SelectRow. Because the table is passed by ref, the data layer
            // can fill the caller's table or assign a different instance, so callers should read
            // rdtCompanyAELetters after the call.
            bool blnOk = true;
            // A fresh data-layer object is made on every call, so nothing carries over from one
            // method call to the next.
            clsDALCompanyAELetters objClsDALCompanyAELetters = new clsDALCompanyAELetters();
            try
            {
                // The primary key goes to the data layer unchecked; this method does not reject
                // zero or negative keys.
                blnOk = objClsDALCompanyAELetters.SelectRow(vintPK, ref rdtCompanyAELetters);
            }
            catch (SqlException oraEx)
            {
                // Both catch blocks rethrow, so on an exception the caller never receives this
                // false value. A false return only ever means the data-layer call itself returned
                // false.
                blnOk = false;
                throw oraEx;
            }
            catch (Exception ex)
            {
                blnOk = false;
                throw ex;
            }
            return blnOk;
        }

        #endregion " R O W "

        #region " R O W S "

        ///<summary>
        /// Select CompanyAELetters dataset.
        ///</summary>
        public bool GetCompanyAELettersRows(ref dstCompanyAELetters.tblCompanyAELettersDataTable rdtCompanyAELetters)
        {
            // Same pattern as the single-row select, but SelectRows takes no key or filter, so
            // what lands in the table is decided by the data layer alone.
            bool blnOk = true;
            clsDALCompanyAELetters objClsDALCompanyAELetters = new clsDALCompanyAELetters();
            try
            {
                // The table passed by ref is the only output besides the bool; callers should not
                // assume it was cleared before filling unless the data layer does so.
                blnOk = objClsDALCompanyAELetters.SelectRows(ref rdtCompanyAELetters);
            }
            catch (SqlException oraEx)
            {
                blnOk = false;
                throw oraEx;
            }
            catch (Exception ex)
            {
                blnOk = false;
                throw ex;
            }
            return blnOk;
        }

        #endregion " R O W S "

        #endregion " S E L E C T "

        #region " D E L E T E "

        #region " R O W "

        ///<summary>
        /// Delete the specified CompanyAELetters table row.
        ///</summary>
        public bool DeleteCompanyAELettersRow(Int32 vintPK)
        {
            // Deletes by primary key only; this method makes no check that a row with vintPK
            // exists before asking the data layer.
            bool blnOk = true;
            clsDALCompanyAELetters objClsDALCompanyAELetters = new clsDALCompanyAELetters();
            try
            {
                // Whatever DeleteRow returns, including false, is passed back unchanged.
                blnOk = objClsDALCompanyAELetters.DeleteRow(vintPK);
            }
            catch (SqlException oraEx)
            {
                blnOk = false;
                throw oraEx;
            }
            catch (Exception ex)
            {
                blnOk = false;
                throw ex;
            }
            return blnOk;
        }

        #endregion " R O W "

        #region " R O W S "

        ///<summary>
        /// Delete all the CompanyAELetters table rows.
        ///</summary>
        public bool DeleteCompanyAELettersRows()
        {
            // No argument, validation or confirmation stands between the caller and DeleteRows, so
            // every guard against deleting the whole table must live in the calling code.
            bool blnOk = true;
            clsDALCompanyAELetters objClsDALCompanyAELetters = new clsDALCompanyAELetters();
            try
            {
                // The bool here is the data layer's own success flag for the bulk delete.
                blnOk = objClsDALCompanyAELetters.DeleteRows();
            }
            catch (SqlException oraEx)
            {
                blnOk = false;
                throw oraEx;
            }
            catch (Exception ex)
            {
                blnOk = false;
                throw ex;
            }
            return blnOk;
        }

        #endregion " R O W S "

        #endregion " D E L E T E "

        #region " A D D "

        #region " R O W "

        ///<summary>
        /// Add a row to the CompanyAELetters: the primary key field value will be generated 
        /// automatically by the database.
        ///</summary>
        public bool InsertRow(dstCompanyAELetters.tblCompanyAELettersRow vdrCompanyAELetters, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Non-transactional insert; the data layer manages its own connection for this call.
            bool blnOk = true;
			clsDALCompanyAELetters objClsDALCompanyAELetters = new clsDALCompanyAELetters();
            // The validator is also created per call and is the only gate before the insert.
            clsCompanyAELettersValidate objClsCompanyAELettersValidate = new clsCompanyAELettersValidate();
            try
            {
                // Validation runs before any database work. It receives the caller's message list
                // by ref, so messages from earlier calls in that list are not cleared here.
                if (objClsCompanyAELettersValidate.ValidateCompanyAELetters(vdrCompanyAELetters, ref rlsBLLMessage))
                {
                    // On success the data layer writes the database-generated key into
                    // rintPKRowJustInserted; the key field in the row is not read here.
                    blnOk = objClsDALCompanyAELetters.InsertRow(vdrCompanyAELetters, ref rintPKRowJustInserted);
                }
                else
                {
                    // This path returns false without an exception and without calling the data
                    // layer, so rintPKRowJustInserted keeps whatever value the caller passed in.
                    // The reasons can be found in rlsBLLMessage.
                    blnOk = false;
                }
            }
            catch (SqlException oraEx)
            {
                blnOk = false;
                throw oraEx;
            }
            catch (Exception ex)
            {
                blnOk = false;
                throw ex;
            }
			// True only when validation passed and the data layer reported success.
			return blnOk;
        }

        ///<summary>
        /// Insert a row within the scope of a transaction.
        ///</summary>
        public bool InsertRow(dstCompanyAELetters.tblCompanyAELettersRow vdrCompanyAELetters, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Same validate-then-insert flow as the overload above, but the insert runs on the
            // caller's connection and transaction.
            bool blnOk = true;
            clsDALCompanyAELetters objClsDALCompanyAELetters = new clsDALCompanyAELetters();
            clsCompanyAELettersValidate objClsCompanyAELettersValidate = new clsCompanyAELettersValidate();
            try
            {
                // A validation failure returns before rcnn or rtrn are used, so the transaction is
                // left exactly as the caller had it.
                if (objClsCompanyAELettersValidate.ValidateCompanyAELetters(vdrCompanyAELetters, ref rlsBLLMessage))
                {
                    // Connection and transaction go by ref, so the data layer could replace
                    // either; callers should keep using the variables they passed, not earlier
                    // copies.
                    blnOk = objClsDALCompanyAELetters.InsertRow(vdrCompanyAELetters, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    // No exception on this branch, so a caller holding a transaction must act on
                    // the false result itself.
                    blnOk = false;
                }
            }
            catch (SqlException oraEx)
            {
                blnOk = false;
                throw oraEx;
            }
            catch (Exception ex)
            {
                blnOk = false;
                throw ex;
            }
            return blnOk;
        }

        #endregion " R O W "

        #endregion " A D D "

        #region " U P D A T E "

        #region " R O W "

        ///<summary>
        /// Update the CompanyAELetters: the row to be updated is identified
        /// by the value of the primary key field within the CompanyAELettersRow object
        /// parameter passed into this method.
        ///</summary>
        public bool UpdateRow(dstCompanyAELetters.tblCompanyAELettersRow vdrCompanyAELetters, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Updates the row whose key is held in the row object. Unlike SaveRow, this method
            // never checks that the key is greater than zero before calling the data layer.
            bool blnOk = true;
            clsDALCompanyAELetters objClsDALCompanyAELetters = new clsDALCompanyAELetters();
            clsCompanyAELettersValidate objClsCompanyAELettersValidate = new clsCompanyAELettersValidate();
            try
            {
                // The same validation used for inserts guards updates, so a row that cannot be
                // inserted also cannot be updated.
                if (objClsCompanyAELettersValidate.ValidateCompanyAELetters(vdrCompanyAELetters, ref rlsBLLMessage))
                {
                    // The data layer reads the key from vdrCompanyAELetters itself; no separate
                    // key argument exists.
                    blnOk = objClsDALCompanyAELetters.UpdateRow(vdrCompanyAELetters);
                }
                else
                {
                    // Validation failed, so no update was attempted.
                    blnOk = false;
                }
            }
            catch (SqlException oraEx)
            {
                blnOk = false;
                throw oraEx;
            }
            catch (Exception ex)
            {
                blnOk = false;
                throw ex;
            }
            return blnOk;
        }

        ///<summary>
        /// This method supports executing an update within a transaction.
        ///</summary>
        public bool UpdateRow(dstCompanyAELetters.tblCompanyAELettersRow vdrCompanyAELetters, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Transactional update; the flow matches the plain UpdateRow, with rcnn and rtrn
            // forwarded.
            bool blnOk = true;
            clsDALCompanyAELetters objClsDALCompanyAELetters = new clsDALCompanyAELetters();
            clsCompanyAELettersValidate objClsCompanyAELettersValidate = new clsCompanyAELettersValidate();
            try
            {
                // Validation failure skips the data layer and leaves the caller's transaction
                // untouched.
                if (objClsCompanyAELettersValidate.ValidateCompanyAELetters(vdrCompanyAELetters, ref rlsBLLMessage))
                {
                    // Only this call touches the connection and transaction here.
                    blnOk = objClsDALCompanyAELetters.UpdateRow(vdrCompanyAELetters, ref rcnn, ref rtrn);
                }
                else
                {
                    blnOk = false;
                }
            }
            catch (SqlException oraEx)
            {
                blnOk = false;
                throw oraEx;
            }
            catch (Exception ex)
            {
                blnOk = false;
                throw ex;
            }
            return blnOk;
        }
        #endregion " R O W "

        #endregion ""U P D A T E ""

        #region "S A V E "

        #region " R O W "

        ///<summary>
        /// This method determines wether to insert or update the row based on the value of 
        /// the primary key within the row parameter.  Consequently the method InsertRow() or UpdateRow()
        /// is called.
        ///</summary>
        public bool SaveRow(dstCompanyAELetters.tblCompanyAELettersRow vdrCompanyAELetters, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // This method calls InsertRow or UpdateRow, which run ValidateCompanyAELetters first.
            // Validation messages are added to rlsBLLMessage, and a false result can come from
            // validation or from the data layer.
            bool blnOk = true;
            // The exception handling mirrors the called methods; exceptions from InsertRow or
            // UpdateRow reach the caller.
            try
            {
                // The key decides the branch. For example, lngPKCompanyAELetters of 17 goes to
                // UpdateRow and leaves rintPKRowJustInserted unchanged, while 0, or any negative
                // value, goes to InsertRow, which fills it with the new key.
                if (vdrCompanyAELetters.lngPKCompanyAELetters > 0)
                {
                    // The update path never writes rintPKRowJustInserted, so after an update
                    // callers should take the key from the row, not from that variable.
                    blnOk = UpdateRow(vdrCompanyAELetters, ref rlsBLLMessage);
                }
                else
                {
                    // A row with key 0 is inserted as new even if the caller intended an update of
                    // an unsaved key, so new rows must keep the key at zero or below.
                    blnOk = InsertRow(vdrCompanyAELetters, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (SqlException oraEx)
            {
                blnOk = false;
                throw oraEx;
            }
            catch (Exception ex)
            {
                blnOk = false;
                throw ex;
            }
            return blnOk;
        }

        ///<summary>
        /// This method is the same as that above but executes the I/U within the scope of a tansaction.
        ///</summary>
        public bool SaveRow(dstCompanyAELetters.tblCompanyAELettersRow vdrCompanyAELetters, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Validation is run here as well. The caller owns rcnn and rtrn, so committing or
            // rolling back after a false result or an exception is up to the caller.
            bool blnOk = true;
            try
            {
                // Same key test as the non-transactional SaveRow: above zero updates, otherwise
                // inserts.
                if (vdrCompanyAELetters.lngPKCompanyAELetters > 0)
                {
                    // The update joins the caller's transaction through rcnn and rtrn.
                    blnOk = UpdateRow(vdrCompanyAELetters, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    // The insert joins the same transaction, and the new key comes back through
                    // rintPKRowJustInserted.
                    blnOk = InsertRow(vdrCompanyAELetters, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException oraEx)
            {
                blnOk = false;
                throw oraEx;
            }
            catch (Exception ex)
            {
                blnOk = false;
                throw ex;
            }
            return blnOk;
        }

        #endregion " R O W "

        #endregion "S A V E "

        #region " B Y   F O R E I G N   K E Y   F I E L D S "

        #region " S E L E C T "

        ///<summary>
        /// Select CompanyAELetters dataset by the foreign key fields.
        ///</summary>
        public bool GetRowsByFKPensionFund(Int32 vintFK, ref dstCompanyAELetters.tblCompanyAELettersDataTable rdtCompanyAELetters)
        {
            // Returns the rows whose PensionFund foreign key equals vintFK. The value goes to the
            // data layer unchecked, so zero or negative keys are not rejected here.
            bool blnOk = true;
            clsDALCompanyAELetters objClsDALCompanyAELetters = new clsDALCompanyAELetters();
            try
            {
                // An empty result is reported through the table and whatever SelectByFKPensionFund
                // returns; this method adds no test of its own.
                blnOk = objClsDALCompanyAELetters.SelectByFKPensionFund(vintFK, ref rdtCompanyAELetters);
            }
            catch (SqlException oraEx)
            {
                blnOk = false;
                throw oraEx;
            }
            catch (Exception ex)
            {
                blnOk = false;
                throw ex;
            }
            return blnOk;
        }
		///<summary>
		/// Select CompanyAELetters dataset by the foreign key fields.
		///</summary>
		public bool GetRowsByFKCompany(Int32 vintFK, ref dstCompanyAELetters.tblCompanyAELettersDataTable rdtCompanyAELetters) 
		{
			// Same pattern as the PensionFund lookup, filtered on the Company foreign key.
			bool blnOk = true;
			clsDALCompanyAELetters objClsDALCompanyAELetters = new clsDALCompanyAELetters();
			try
			{
				blnOk = objClsDALCompanyAELetters.SelectByFKCompany(vintFK, ref rdtCompanyAELetters);
			}
			catch (SqlException oraEx)
			{
				blnOk = false;
				throw oraEx;
			}
			catch (Exception ex)
			{
				blnOk = false;
				throw ex;
			}
			return blnOk;
		}
		///<summary>
		/// Select CompanyAELetters dataset by the foreign key fields.
		///</summary>
		public bool GetRowsByFKGeneralAEQueries(Int32 vintFK, ref dstCompanyAELetters.tblCompanyAELettersDataTable rdtCompanyAELetters) 
		{
			// Filters on the GeneralAEQueries foreign key; the result lands in the same table type
			// as every other select here.
			bool blnOk = true;
			clsDALCompanyAELetters objClsDALCompanyAELetters = new clsDALCompanyAELetters();
			try
			{
				blnOk = objClsDALCompanyAELetters.SelectByFKGeneralAEQueries(vintFK, ref rdtCompanyAELetters);
			}
			catch (SqlException oraEx)
			{
				blnOk = false;
				throw oraEx;
			}
			catch (Exception ex)
			{
				blnOk = false;
				throw ex;
			}
			return blnOk;
		}
		///<summary>
		/// Select CompanyAELetters dataset by the foreign key fields.
		///</summary>
		public bool GetRowsByFKSignatoryAELetters(Int32 vintFK, ref dstCompanyAELetters.tblCompanyAELettersDataTable rdtCompanyAELetters) 
		{
			// Filters on the SignatoryAELetters foreign key, with the same ref table behaviour as
			// the other selects.
			bool blnOk = true;
			clsDALCompanyAELetters objClsDALCompanyAELetters = new clsDALCompanyAELetters();
			try
			{
				blnOk = objClsDALCompanyAELetters.SelectByFKSignatoryAELetters(vintFK, ref rdtCompanyAELetters);
			}
			catch (SqlException oraEx)
			{
				blnOk = false;
				throw oraEx;
			}
			catch (Exception ex)
			{
				blnOk = false;
				throw ex;
			}
			return blnOk;
		}

        ///<summary>
        /// Select CompanyAELetters dataset by the foreign key fields.
        ///</summary>
        public bool GetRowsByFKEmpOptOut(Int32 vintFK, ref dstCompanyAELetters.tblCompanyAELettersDataTable rdtCompanyAELetters) 
        {
            // Filters on the EmpOptOut foreign key, passed straight to SelectByFKEmpOptOut.
            bool blnOk = true;
            clsDALCompanyAELetters objClsDALCompanyAELetters = new clsDALCompanyAELetters();
            try
            {
                blnOk = objClsDALCompanyAELetters.SelectByFKEmpOptOut(vintFK, ref rdtCompanyAELetters);
            }
            catch (SqlException oraEx)
            {
                blnOk = false;
                throw oraEx;
            }
            catch (Exception ex)
            {
                blnOk = false;
                throw ex;
            }
            return blnOk;
        }

        ///<summary>
        /// Select CompanyAELetters dataset by the foreign key fields.
        ///</summary>
        public bool GetRowsByFKEmpOptIn(Int32 vintFK, ref dstCompanyAELetters.tblCompanyAELettersDataTable rdtCompanyAELetters) 
        {
            // Filters on the EmpOptIn foreign key, passed straight to SelectByFKEmpOptIn.
            bool blnOk = true;
            clsDALCompanyAELetters objClsDALCompanyAELetters = new clsDALCompanyAELetters();
            try
            {
                blnOk = objClsDALCompanyAELetters.SelectByFKEmpOptIn(vintFK, ref rdtCompanyAELetters);
            }
            catch (SqlException oraEx)
            {
                blnOk = false;
                throw oraEx;
            }
            catch (Exception ex)
            {
                blnOk = false;
                throw ex;
            }
            return blnOk;
        }

        #endregion " S E L E C T "

        #region " D E L E T E "

        ///<summary>
        /// Delete all the rows from CompanyAELetters by the foreign key fields.
        ///</summary>
        public bool DeleteRowsByFKPensionFund(Int32 vintFK)
        {
            // Deletes every row whose PensionFund foreign key equals vintFK, so one call can
            // remove many rows. No validation or transaction overload exists for it here.
            bool blnOk = true;
            clsDALCompanyAELetters objClsDALCompanyAELetters = new clsDALCompanyAELetters();
            try
            {
                // The data layer's result is returned as is.
                blnOk = objClsDALCompanyAELetters.DeleteByFKPensionFund(vintFK);
            }
            catch (SqlException oraEx)
            {
                blnOk = false;
                throw oraEx;
            }
            catch (Exception ex)
            {
                blnOk = false;
                throw ex;
            }
            return blnOk;
        }
		///<summary>
		/// Delete all the rows from CompanyAELetters by the foreign key fields.
		///</summary>
		public bool DeleteRowsByFKCompany(Int32 vintFK) 
		{
			// Bulk delete on the Company foreign key, with the same many-rows effect as the
			// PensionFund delete.
			bool blnOk = true;
			clsDALCompanyAELetters objClsDALCompanyAELetters = new clsDALCompanyAELetters();
			try
			{
				blnOk = objClsDALCompanyAELetters.DeleteByFKCompany(vintFK);
			}
			catch (SqlException oraEx)
			{
				blnOk = false;
				throw oraEx;
			}
			catch (Exception ex)
			{
				blnOk = false;
				throw ex;
			}
			return blnOk;
		}
		///<summary>
		/// Delete all the rows from CompanyAELetters by the foreign key fields.
		///</summary>
		public bool DeleteRowsByFKGeneralAEQueries(Int32 vintFK) 
		{
			// Bulk delete on the GeneralAEQueries foreign key.
			bool blnOk = true;
			clsDALCompanyAELetters objClsDALCompanyAELetters = new clsDALCompanyAELetters();
			try
			{
				blnOk = objClsDALCompanyAELetters.DeleteByFKGeneralAEQueries(vintFK);
			}
			catch (SqlException oraEx)
			{
				blnOk = false;
				throw oraEx;
			}
			catch (Exception ex)
			{
				blnOk = false;
				throw ex;
			}
			return blnOk;
		}
		///<summary>
		/// Delete all the rows from CompanyAELetters by the foreign key fields.
		///</summary>
		public bool DeleteRowsByFKSignatoryAELetters(Int32 vintFK) 
		{
			// Bulk delete on the SignatoryAELetters foreign key.
			bool blnOk = true;
			clsDALCompanyAELetters objClsDALCompanyAELetters = new clsDALCompanyAELetters();
			try
			{
				blnOk = objClsDALCompanyAELetters.DeleteByFKSignatoryAELetters(vintFK);
			}
			catch (SqlException oraEx)
			{
				blnOk = false;
				throw oraEx;
			}
			catch (Exception ex)
			{
				blnOk = false;
				throw ex;
			}
			return blnOk;
		}

        ///<summary>
        /// Delete all the rows from CompanyAELetters by the foreign key fields.
        ///</summary>
        public bool DeleteRowsByFKEmpOptOut(Int32 vintFK)
        {
            // Bulk delete on the EmpOptOut foreign key; vintFK is not checked before the call.
            bool blnOk = true;
            clsDALCompanyAELetters objClsDALCompanyAELetters = new clsDALCompanyAELetters();
            try
            {
                blnOk = objClsDALCompanyAELetters.DeleteByFKEmpOptOut(vintFK);
            }
            catch (SqlException oraEx)
            {
                blnOk = false;
                throw oraEx;
            }
            catch (Exception ex)
            {
                blnOk = false;
                throw ex;
            }
            return blnOk;
        }

        ///<summary>
        /// Delete all the rows from CompanyAELetters by the foreign key fields.
        ///</summary>
        public bool DeleteRowsByFKEmpOptIn(Int32 vintFK)
        {
            // Bulk delete on the EmpOptIn foreign key. As with the other deletes, exceptions are
            // rethrown and a false result comes only from the data layer.
            bool blnOk = true;
            clsDALCompanyAELetters objClsDALCompanyAELetters = new clsDALCompanyAELetters();
            try
            {
                blnOk = objClsDALCompanyAELetters.DeleteByFKEmpOptIn(vintFK);
            }
            catch (SqlException oraEx)
            {
                blnOk = false;
                throw oraEx;
            }
            catch (Exception ex)
            {
                blnOk = false;
                throw ex;
            }
            return blnOk;
        }

        #endregion " D E L E T E "

        #endregion " B Y   F O R E I G N   K E Y   F I E L D S "
    }
}
