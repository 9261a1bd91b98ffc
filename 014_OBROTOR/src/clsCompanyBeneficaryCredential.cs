using System;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace OBROTOR
{
	/// <summary>
	/// Business-layer pass-through for company beneficiary credential rows. Each method creates its
	/// own data-layer object, and exceptions from the data layer reach the caller unchanged in
	/// type.
	/// </summary>
	public class clsCompanyBeneficaryCredential
	{
        #region GetRows

		/// <summary>
		/// Returns ordinal rows of tblCompanyBeneficaryCredential
		/// </summary>
		/// <param name="vintPK">int, tblCompanyBeneficaryCredential table's primary key</param>
		/// <param name="rdtCompanyBeneficaryCredential">tblCompanyBeneficaryCredentialDataTable reference</param>
		/// <returns>bool, true = success, false = failed</returns>
		/// <seealso cref="tblCompanyBeneficaryCredentialDataTable"/>
		public bool GetCompanyBeneficaryCredentialRow(int vintPK, 
				ref QUAVOLIX.Datasets.Standard.dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialDataTable rdtCompanyBeneficaryCredential)
		{
			//Variables
			bool blnRecordsFound = true;
			QUAVOLIX.clsDALCompanyBeneficaryCredential clsDALCompanyBeneficaryCredential 
				= new QUAVOLIX.clsDALCompanyBeneficaryCredential();
			
			//Business rules
			try
			{
                // The return value is whatever the data layer reports for this key. An unknown key
                // is not treated differently here.
                blnRecordsFound = clsDALCompanyBeneficaryCredential.SelectRow(vintPK, ref rdtCompanyBeneficaryCredential);

			}
			catch (SqlException objException)
			{
                blnRecordsFound = false;
				throw objException;
			}
			catch (Exception objException)
			{
                blnRecordsFound = false;
				throw objException;
			}
			return blnRecordsFound;
		}

		
		/// <summary>
		/// Returns ordinal rows of tblCompanyBeneficaryCredential
		/// </summary>
		/// <param name="rdtCompanyBeneficaryCredential">tblCompanyBeneficaryCredentialDataTable reference</param>
		/// <returns>bool, true = success, false = failed</returns>
		/// <seealso cref="tblCompanyBeneficaryCredentialDataTable"/>
		public bool GetCompanyBeneficaryCredentialRows(ref QUAVOLIX.Datasets.Standard.dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialDataTable rdtCompanyBeneficaryCredential)
		{
			//Variables
			bool blnRecordsFound = true;
			QUAVOLIX.clsDALCompanyBeneficaryCredential clsDALCompanyBeneficaryCredential 
				= new QUAVOLIX.clsDALCompanyBeneficaryCredential();
			
			//Business rules
			try
			{
                // Fills the caller's table with every row the data layer selects. Its result is
                // returned as is.
                blnRecordsFound = clsDALCompanyBeneficaryCredential.SelectRows(ref rdtCompanyBeneficaryCredential);

			}
			catch (SqlException objException)
			{
                blnRecordsFound = false;
				throw objException;
			}
			catch (Exception objException)
			{
                blnRecordsFound = false;
				throw objException;
			}
            return blnRecordsFound;
		}

        #endregion

        #region DeleteRow

		/// <summary>
		/// Deletes a targeted record
		/// </summary>
		/// <param name="vintPK">int, table's primary key</param>
		/// <returns>bool, true = success, false = failed</returns>
		public bool DeleteCompanyBeneficaryCredentialRow(int vintPK)
		{
			//Variables
			bool blnDeleted = true;
			QUAVOLIX.clsDALCompanyBeneficaryCredential clsDALCompanyBeneficaryCredential 
				= new QUAVOLIX.clsDALCompanyBeneficaryCredential();
			
			//Business rules
			try
			{
                // The only rule applied is the data layer's. No validation runs before the delete.
                blnDeleted = clsDALCompanyBeneficaryCredential.DeleteRow(vintPK);

			}
			catch (SqlException objException)
			{
				throw objException;
			}
			catch (Exception objException)
			{
				throw objException;
			}
            return blnDeleted;
		}

		/// <summary>
		/// Deletes all rows in a tblCompanyBeneficaryCredential table
		/// </summary>
		/// <returns>bool, true = success, false = failed</returns>
		public bool DeleteCompanyBeneficaryCredentialRows()
		{
			//Variables
			bool blnDeleted = true;
			QUAVOLIX.clsDALCompanyBeneficaryCredential clsDALCompanyBeneficaryCredential 
				= new QUAVOLIX.clsDALCompanyBeneficaryCredential();
			
			//Business rules
			try
			{
                // Removes every credential row in the table in one call. There is no filter here.
                blnDeleted = clsDALCompanyBeneficaryCredential.DeleteRows();

			}
			catch (SqlException objException)
			{
				throw objException;
			}
			catch (Exception objException)
			{
				throw objException;
			}
            return blnDeleted;
		}
        #endregion

        #region InsertRow

        /// <summary>
        /// Inserts a tblCompanyBeneficaryCredentialRow into tblCompanyBeneficaryCredentialDataTable
        /// </summary>
        /// <param name="vdrCompanyBeneficaryCredential">tblCompanyBeneficaryCredentialRow reference of data</param>
        /// <param name="rintPKRowJustInserted">int reference, </param>
        /// <param name="rlsBLLMessage">List<clsBLLMessage>, holds messages back to the screens</param>
        /// <returns>bool, true = success, false = failed</returns>
        /// <seealso cref="List<clsBLLMessage>"/>
        public bool InsertRow(QUAVOLIX.Datasets.Standard.dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialRow vdrCompanyBeneficaryCredential,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
		{
			//Variables
			bool blnDAReturn = true;
			QUAVOLIX.clsDALCompanyBeneficaryCredential clsDALCompanyBeneficaryCredential 
                = new QUAVOLIX.clsDALCompanyBeneficaryCredential();
            // The validator must run before the data layer is reached. A false result stops the
            // insert, and its messages stay in rlsBLLMessage.
            clsCompanyBeneficaryCredentialValidate clsCompanyBeneficaryCredentialValidate
                = new clsCompanyBeneficaryCredentialValidate();

            //Business rules
			try
			{
                if (clsCompanyBeneficaryCredentialValidate.ValidateCompanyBeneficaryCredential(vdrCompanyBeneficaryCredential, ref rlsBLLMessage))
                {
                    // rintPKRowJustInserted is set only through this call. When validation fails
                    // it keeps the caller's value.
                    blnDAReturn = clsDALCompanyBeneficaryCredential.InsertRow(vdrCompanyBeneficaryCredential, ref rintPKRowJustInserted);
                }
                else
                {
                    // A failed validation gives false without any database work. The caller should
                    // check rlsBLLMessage for the reason.
                    blnDAReturn = false;
                }

			}
			catch (SqlException objException)
			{
				throw objException;
			}
			catch (Exception objException)
			{
				throw objException;
			}
			return blnDAReturn;
		}

        /// <summary>
        /// Inserts a tblCompanyBeneficaryCredentialRow into tblCompanyBeneficaryCredentialDataTable
        /// </summary>
        /// <param name="vdrCompanyBeneficaryCredential">tblCompanyBeneficaryCredentialRow reference of data</param>
        /// <param name="rintPKRowJustInserted">int reference, </param>
        /// <param name="rlsBLLMessage">List<clsBLLMessage>, holds messages back to the screens</param>
        /// <param name="rcnn">SqlConnection reference</param>
        /// <param name="rtrn">SqlTransaction refernce</param>
        /// <returns>bool, true = success, false = failed</returns>
        /// <seealso cref="List<clsBLLMessage>"/>
        /// <seealso cref="SqlConnection"/>
        /// <seealso cref="SqlTransaction"/>
		public bool InsertRow(QUAVOLIX.Datasets.Standard.dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialRow vdrCompanyBeneficaryCredential,
			ref int rintPKRowJustInserted,
			ref List<clsBLLMessage> rlsBLLMessage,
			ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
		{
			//Variables
			bool blnDAReturn = true;
			QUAVOLIX.clsDALCompanyBeneficaryCredential clsDALCompanyBeneficaryCredential 
                = new QUAVOLIX.clsDALCompanyBeneficaryCredential();
            // In this overload the caller owns rcnn and rtrn. Nothing here opens, commits, rolls
            // back or closes them.
            clsCompanyBeneficaryCredentialValidate clsCompanyBeneficaryCredentialValidate
                = new clsCompanyBeneficaryCredentialValidate();

            //Business rules
			try
			{
                if (clsCompanyBeneficaryCredentialValidate.ValidateCompanyBeneficaryCredential(vdrCompanyBeneficaryCredential, ref rlsBLLMessage))
                {
                    // The insert runs inside the caller's transaction. It is only durable once the
                    // caller commits.
                    blnDAReturn = clsDALCompanyBeneficaryCredential.InsertRow(vdrCompanyBeneficaryCredential,
                        ref rintPKRowJustInserted,
                        ref rcnn, ref rtrn);
                }
                else
                {
                    blnDAReturn = false;
                }

			}
			catch (SqlException objException)
			{
				throw objException;
			}
			catch (Exception objException)
			{
				throw objException;
			}
            return blnDAReturn;
		}

        #endregion

        #region UpdateMethods

        /// <summary>
        /// Updates a tblCompanyBeneficaryCredentialRow into tblCompanyBeneficaryCredentialDataTable
        /// </summary>
        /// <param name="vdrCompanyBeneficaryCredential">tblCompanyBeneficaryCredentialRow reference of data</param>
        /// <param name="rlsBLLMessage">List<clsBLLMessage> reference</param>
        /// <returns>bool, true = success, false = failed</returns>
        /// <seealso cref="List<clsBLLMessage>"/>
        public bool UpdateRow(
            QUAVOLIX.Datasets.Standard.dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialRow vdrCompanyBeneficaryCredential,
            ref List<clsBLLMessage> rlsBLLMessage)
		{
			//Variables
			bool blnDAReturn = true;
			QUAVOLIX.clsDALCompanyBeneficaryCredential clsDALCompanyBeneficaryCredential 
                = new QUAVOLIX.clsDALCompanyBeneficaryCredential();
            // Validation runs before the update. A false result leaves the stored row untouched.
            clsCompanyBeneficaryCredentialValidate clsCompanyBeneficaryCredentialValidate
                = new clsCompanyBeneficaryCredentialValidate();

			//Business rules
			try
			{
                if (clsCompanyBeneficaryCredentialValidate.ValidateCompanyBeneficaryCredential(vdrCompanyBeneficaryCredential, ref rlsBLLMessage))
                {
                    // This update runs on a connection managed by the data layer, outside any
                    // caller transaction.
                    blnDAReturn = clsDALCompanyBeneficaryCredential.UpdateRow(vdrCompanyBeneficaryCredential);
                }
                else
                {
                    blnDAReturn = false;
                }
			}
			catch (SqlException objException)
			{
				throw objException;
			}
			catch (Exception objException)
			{
				throw objException;
			}
            return blnDAReturn;
		}

        /// <summary>
        /// Updates a tblCompanyBeneficaryCredentialRow into tblCompanyBeneficaryCredentialDataTable
        /// </summary>
        /// <param name="vdrCompanyBeneficaryCredential">tblCompanyBeneficaryCredentialRow reference of data</param>
        /// <param name="rlsBLLMessage">List<clsBLLMessage>, holds messages back to the screens</param>
        /// <param name="rcnn">SqlConnection reference</param>
        /// <param name="rtrn">SqlTransaction refernce</param>
        /// <returns>bool, true = success, false = failed</returns>
        /// <seealso cref="List<clsBLLMessage>"/>
        /// <seealso cref="SqlConnection"/>
        /// <seealso cref="SqlTransaction"/>
        public bool UpdateRow(QUAVOLIX.Datasets.Standard.dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialRow vdrCompanyBeneficaryCredential,
			ref List<clsBLLMessage> rlsBLLMessage,
			ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
		{
			//Variables
			bool blnDAReturn = true;
			QUAVOLIX.clsDALCompanyBeneficaryCredential clsDALCompanyBeneficaryCredential 
                = new QUAVOLIX.clsDALCompanyBeneficaryCredential();
            // In this overload the caller owns rcnn and rtrn. This method neither commits nor
            // rolls back.
            clsCompanyBeneficaryCredentialValidate clsCompanyBeneficaryCredentialValidate
                = new clsCompanyBeneficaryCredentialValidate();

            //Business rules
			try
			{
                if (clsCompanyBeneficaryCredentialValidate.ValidateCompanyBeneficaryCredential(vdrCompanyBeneficaryCredential, ref rlsBLLMessage))
                {
                    // The update joins the caller's transaction. If the caller rolls back, this
                    // change is undone too.
                    blnDAReturn = clsDALCompanyBeneficaryCredential.UpdateRow(vdrCompanyBeneficaryCredential, ref rcnn, ref rtrn);
                }
                else
                {
                    blnDAReturn = false;
                }
			}
			catch (SqlException objException)
			{
				throw objException;
			}
			catch (Exception objException)
			{
				throw objException;
			}
            return blnDAReturn;
		}

        #endregion

        #region SaveRow

        /// <summary>
        /// Saves a tblCompanyBeneficaryCredentialRow into the tblCompanyBeneficaryCredentialDataTable.
        /// Checks the row's primary key and if 0 saves as new record, else updates
        /// </summary>
        /// <param name="vdrCompanyBeneficaryCredential">tblCompanyBeneficaryCredentialRow reference of data</param>
        /// <param name="rintPKRowJustInserted">int reference, </param>
        /// <param name="rlsBLLMessage">List<clsBLLMessage>, holds messages back to the screens</param>
        /// <returns>bool, true = success, false = failed</returns>
        /// <seealso cref="List<clsBLLMessage>"/>
        public bool SaveRow(QUAVOLIX.Datasets.Standard.dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialRow vdrCompanyBeneficaryCredential,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            //Variables
            bool blnDAReturn = true;
            // SaveRow calls the validator, like InsertRow and UpdateRow. A false result stops the
            // save, and its messages stay in rlsBLLMessage.
            clsCompanyBeneficaryCredentialValidate clsCompanyBeneficaryCredentialValidate
                = new clsCompanyBeneficaryCredentialValidate();
            QUAVOLIX.clsDALCompanyBeneficaryCredential clsDALCompanyBeneficaryCredential
                = new QUAVOLIX.clsDALCompanyBeneficaryCredential();

            //Business rules
            try
            {
                if (!clsCompanyBeneficaryCredentialValidate.ValidateCompanyBeneficaryCredential(vdrCompanyBeneficaryCredential, ref rlsBLLMessage))
                {
                    blnDAReturn = false;
                }
                // Any key above zero is treated as an existing row, so zero or a negative key
                // inserts. For example, key 15 updates row 15, while key 0 inserts and writes the
                // new key to rintPKRowJustInserted.
                else if (vdrCompanyBeneficaryCredential.lngPKCompanyBeneficaryCredential > 0)
                {
                    blnDAReturn = clsDALCompanyBeneficaryCredential.UpdateRow(vdrCompanyBeneficaryCredential);
                }
                else
                {
                    // rintPKRowJustInserted changes only on this branch. After an update it keeps
                    // the value the caller passed.
                    blnDAReturn = clsDALCompanyBeneficaryCredential.InsertRow(vdrCompanyBeneficaryCredential, ref rintPKRowJustInserted);
                }

            }
            catch (SqlException objException)
            {
                throw objException;
            }
            catch (Exception objException)
            {
                throw objException;
            }
            return blnDAReturn;
        }

        /// <summary>
        /// Saves a tblCompanyBeneficaryCredentialRow into the tblCompanyBeneficaryCredentialDataTable.
        /// Checks the row's primary key and if 0 saves as new record, else updates
        /// </summary>
        /// <param name="vdrCompanyBeneficaryCredential">tblCompanyBeneficaryCredentialRow reference of data</param>
        /// <param name="rintPKRowJustInserted">int reference, </param>
        /// <param name="rlsBLLMessage">List<clsBLLMessage>, holds messages back to the screens</param>
        /// <param name="rcnn">SqlConnection reference</param>
        /// <param name="rtrn">SqlTransaction refernce</param>
        /// <returns>bool, true = success, false = failed</returns>
        /// <seealso cref="List<clsBLLMessage>"/>
        /// <seealso cref="SqlConnection"/>
        /// <seealso cref="SqlTransaction"/>
        public bool SaveRow(QUAVOLIX.Datasets.Standard.dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialRow vdrCompanyBeneficaryCredential,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            //Variables
            bool blnDAReturn = true;
            // SaveRow validates here too. Both branches use the caller's connection and
            // transaction, and the caller still commits or rolls back.
            clsCompanyBeneficaryCredentialValidate clsCompanyBeneficaryCredentialValidate
                = new clsCompanyBeneficaryCredentialValidate();
            QUAVOLIX.clsDALCompanyBeneficaryCredential clsDALCompanyBeneficaryCredential
                = new QUAVOLIX.clsDALCompanyBeneficaryCredential();

            //Business rules
            try
            {
                if (!clsCompanyBeneficaryCredentialValidate.ValidateCompanyBeneficaryCredential(vdrCompanyBeneficaryCredential, ref rlsBLLMessage))
                {
                    blnDAReturn = false;
                }
                // Zero or a negative key means a new row. For example, key 3 updates row 3 and key
                // 0 inserts.
                else if (vdrCompanyBeneficaryCredential.lngPKCompanyBeneficaryCredential > 0)
                {
                    blnDAReturn = clsDALCompanyBeneficaryCredential.UpdateRow(vdrCompanyBeneficaryCredential, ref rcnn, ref rtrn);
                }
                else
                {
                    blnDAReturn = clsDALCompanyBeneficaryCredential.InsertRow(vdrCompanyBeneficaryCredential, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }

            }
            catch (SqlException objException)
            {
                throw objException;
            }
            catch (Exception objException)
            {
                throw objException;
            }
            return blnDAReturn;
        }

        #endregion

        #region CustomMethods

        /// <summary>
        /// Returns ordinal rows of tblCompanyBeneficaryCredential joined by fkCompany
        /// </summary>
        /// <param name="vintFK">int, tblCompanyBeneficaryCredential table's lngFKCompany</param>
        /// <param name="rdtCompanyBeneficaryCredential">tblCompanyBeneficaryCredentialDataTable reference</param>
        /// <returns>bool, true = success, false = failed</returns>
        /// <seealso cref="tblCompanyBeneficaryCredentialDataTable"/>
        public bool GetRowsByFKCompany(int vintFK,
            ref QUAVOLIX.Datasets.Standard.dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialDataTable rdtCompanyBeneficaryCredential)
        {
            //Variables
            bool blnRecordsFound = true;
            QUAVOLIX.clsDALCompanyBeneficaryCredential clsDALCompanyBeneficaryCredential
                = new QUAVOLIX.clsDALCompanyBeneficaryCredential();

            //Business rules
            try
            {
                // Only rows whose lngFKCompany matches vintFK are loaded into the caller's table.
                blnRecordsFound = clsDALCompanyBeneficaryCredential.SelectByFKCompany(vintFK, ref rdtCompanyBeneficaryCredential);
            }
            catch (SqlException objException)
            {
                blnRecordsFound = false;
                throw objException;
            }
            catch (Exception objException)
            {
                blnRecordsFound = false;
                throw objException;
            }
            return blnRecordsFound;
        }

        /// <summary>
        /// Returns ordinal rows of tblCompanyBeneficaryCredential joined by fkBeneficiary
        /// </summary>
        /// <param name="vintFK">int, tblCompanyBeneficaryCredential table's lngFKBeneficiary</param>
        /// <param name="rdtCompanyBeneficaryCredential">tblCompanyBeneficaryCredentialDataTable reference</param>
        /// <returns>bool, true = success, false = failed</returns>
        /// <seealso cref="tblCompanyBeneficaryCredentialDataTable"/>
        public bool GetRowsByFKBeneficiary(int vintFK,
            ref QUAVOLIX.Datasets.Standard.dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialDataTable rdtCompanyBeneficaryCredential)
        {
            //Variables
            bool blnRecordsFound = true;
            QUAVOLIX.clsDALCompanyBeneficaryCredential clsDALCompanyBeneficaryCredential
                = new QUAVOLIX.clsDALCompanyBeneficaryCredential();

            //Business rules
            try
            {
                // Only rows whose lngFKBeneficiary matches vintFK are loaded into the caller's
                // table.
                blnRecordsFound = clsDALCompanyBeneficaryCredential.SelectByFKBeneficiary(vintFK, ref rdtCompanyBeneficaryCredential);
            }
            catch (SqlException objException)
            {
                blnRecordsFound = false;
                throw objException;
            }
            catch (Exception objException)
            {
                blnRecordsFound = false;
                throw objException;
            }
            return blnRecordsFound;
        }

        /// <summary>
        /// Returns ordinal rows of tblCompanyBeneficaryCredential joined by fkCredential
        /// </summary>
        /// <param name="vintFK">int, tblCompanyBeneficaryCredential table's lngFKCredential</param>
        /// <param name="rdtCompanyBeneficaryCredential">tblCompanyBeneficaryCredentialDataTable reference</param>
        /// <returns>bool, true = success, false = failed</returns>
        /// <seealso cref="tblCompanyBeneficaryCredentialDataTable"/>
        public bool GetRowsByFKCredential(int vintFK,
            ref QUAVOLIX.Datasets.Standard.dstCompanyBeneficaryCredential.tblCompanyBeneficaryCredentialDataTable rdtCompanyBeneficaryCredential)
        {
            //Variables
            bool blnRecordsFound = true;
            QUAVOLIX.clsDALCompanyBeneficaryCredential clsDALCompanyBeneficaryCredential
                = new QUAVOLIX.clsDALCompanyBeneficaryCredential();

            //Business rules
            try
            {
                // Only rows whose lngFKCredential matches vintFK are loaded into the caller's
                // table.
                blnRecordsFound = clsDALCompanyBeneficaryCredential.SelectByFKCredential(vintFK, ref rdtCompanyBeneficaryCredential);
            }
            catch (SqlException objException)
            {
                blnRecordsFound = false;
                throw objException;
            }
            catch (Exception objException)
            {
                blnRecordsFound = false;
                throw objException;
            }
            return blnRecordsFound;
        }

        /// <summary>
        ///  Deletes a all rows in a tblCompanyBeneficaryCredential by fkCompany
		/// </summary>
        /// <param name="vintFK">int, tblCompanyBeneficaryCredential table's lngFKCompany</param>
		/// <returns>bool, true = success, false = failed</returns>
		public bool DeleteRowsByFKCompany(int vintFK)
        {
            //Variables
            bool blnDeleted = true;
            QUAVOLIX.clsDALCompanyBeneficaryCredential clsDALCompanyBeneficaryCredential
                = new QUAVOLIX.clsDALCompanyBeneficaryCredential();

            //Business rules
            try
            {
                // Removes every credential row for this company key in one call, whatever the
                // count, including none.
                blnDeleted = clsDALCompanyBeneficaryCredential.DeleteByFKCompany(vintFK);

            }
            catch (SqlException objException)
            {
                throw objException;
            }
            catch (Exception objException)
            {
                throw objException;
            }
            return blnDeleted;
        }

        /// <summary>
        ///  Deletes a all rows in a tblCompanyBeneficaryCredential by fkBeneficiary
		/// </summary>
        /// <param name="vintFK">int, tblCompanyBeneficaryCredential table's lngFKBeneficiary</param>
		/// <returns>bool, true = success, false = failed</returns>
        public bool DeleteRowsByFKBeneficiary(int vintFK)
        {
            //Variables
            bool blnDeleted = true;
            QUAVOLIX.clsDALCompanyBeneficaryCredential clsDALCompanyBeneficaryCredential
                = new QUAVOLIX.clsDALCompanyBeneficaryCredential();

            //Business rules
            try
            {
                // Removes every credential row for this beneficiary key in one call, whatever the
                // count, including none.
                blnDeleted = clsDALCompanyBeneficaryCredential.DeleteByFKBeneficiary(vintFK);

            }
            catch (SqlException objException)
            {
                throw objException;
            }
            catch (Exception objException)
            {
                throw objException;
            }
            return blnDeleted;
        }

        /// <summary>
        ///  Deletes a all rows in a tblCompanyBeneficaryCredential by fkCredential
		/// </summary>
        /// <param name="vintFK">int, tblCompanyBeneficaryCredential table's lngFKCredential</param>
		/// <returns>bool, true = success, false = failed</returns>
        public bool DeleteRowsByFKCredential(int vintFK)
        {
            //Variables
            bool blnDeleted = true;
            QUAVOLIX.clsDALCompanyBeneficaryCredential clsDALCompanyBeneficaryCredential
                = new QUAVOLIX.clsDALCompanyBeneficaryCredential();

            //Business rules
            try
            {
                // Removes every row for this credential key in one call, whatever the count,
                // including none.
                blnDeleted = clsDALCompanyBeneficaryCredential.DeleteByFKCredential(vintFK);

            }
            catch (SqlException objException)
            {
                throw objException;
            }
            catch (Exception objException)
            {
                throw objException;
            }
            return blnDeleted;
        }

        #endregion
    }
}
