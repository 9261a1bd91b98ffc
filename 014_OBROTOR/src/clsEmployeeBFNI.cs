using System;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace OBROTOR
{
	/// <summary>
	/// Business-layer pass-through for brought-forward National Insurance rows. Each method creates
	/// its own data-layer object, so no state is shared between calls. Exceptions from the data
	/// layer reach the caller unchanged in type.
	/// </summary>
	public class clsEmployeeBFNI
	{
        #region GetRows

		/// <summary>
		/// Returns ordinal rows of tblEmployeeBFNI
		/// </summary>
		/// <param name="vintPK">int, tblEmployeeBFNI table's primary key</param>
		/// <param name="rdtEmployeeBFNI">tblEmployeeBFNIDataTable reference</param>
		/// <returns>bool, true = success, false = failed</returns>
		/// <seealso cref="tblEmployeeBFNIDataTable"/>
		public bool GetEmployeeBFNIRow(int vintPK, 
				ref QUAVOLIX.Datasets.Standard.dstEmployeeBFNI.tblEmployeeBFNIDataTable rdtEmployeeBFNI)
		{
			//Variables
			bool blnRecordsFound = true;
			QUAVOLIX.clsDALEmployeeBFNI clsDALEmployeeBFNI 
				= new QUAVOLIX.clsDALEmployeeBFNI();
			
			//Business rules
			try
			{
                // The return value is whatever the data layer reports for this key. An unknown key
                // is not treated differently here.
                blnRecordsFound = clsDALEmployeeBFNI.SelectRow(vintPK, ref rdtEmployeeBFNI);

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
		/// Returns ordinal rows of tblEmployeeBFNI
		/// </summary>
		/// <param name="rdtEmployeeBFNI">tblEmployeeBFNIDataTable reference</param>
		/// <returns>bool, true = success, false = failed</returns>
		/// <seealso cref="tblEmployeeBFNIDataTable"/>
		public bool GetEmployeeBFNIRows(ref QUAVOLIX.Datasets.Standard.dstEmployeeBFNI.tblEmployeeBFNIDataTable rdtEmployeeBFNI)
		{
			//Variables
			bool blnRecordsFound = true;
			QUAVOLIX.clsDALEmployeeBFNI clsDALEmployeeBFNI 
				= new QUAVOLIX.clsDALEmployeeBFNI();
			
			//Business rules
			try
			{
                // Fills the caller's table with every row the data layer selects. Its result is
                // returned as is.
                blnRecordsFound = clsDALEmployeeBFNI.SelectRows(ref rdtEmployeeBFNI);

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
		public bool DeleteEmployeeBFNIRow(int vintPK)
		{
			//Variables
			bool blnDeleted = true;
			QUAVOLIX.clsDALEmployeeBFNI clsDALEmployeeBFNI 
				= new QUAVOLIX.clsDALEmployeeBFNI();
			
			//Business rules
			try
			{
                // The only rule applied is the data layer's. No validation or dependency check
                // runs before the delete.
                blnDeleted = clsDALEmployeeBFNI.DeleteRow(vintPK);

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
		/// Deletes all rows in a tblEmployeeBFNI table
		/// </summary>
		/// <returns>bool, true = success, false = failed</returns>
		public bool DeleteEmployeeBFNIRows()
		{
			//Variables
			bool blnDeleted = true;
			QUAVOLIX.clsDALEmployeeBFNI clsDALEmployeeBFNI 
				= new QUAVOLIX.clsDALEmployeeBFNI();
			
			//Business rules
			try
			{
                // Removes every row in the table in one call. There is no filter and no
                // confirmation step here.
                blnDeleted = clsDALEmployeeBFNI.DeleteRows();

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
        /// Inserts a tblEmployeeBFNIRow into tblEmployeeBFNIDataTable
        /// </summary>
        /// <param name="vdrEmployeeBFNI">tblEmployeeBFNIRow reference of data</param>
        /// <param name="rintPKRowJustInserted">int reference, </param>
        /// <param name="rlsBLLMessage">List<clsBLLMessage>, holds messages back to the screens</param>
        /// <returns>bool, true = success, false = failed</returns>
        /// <seealso cref="List<clsBLLMessage>"/>
        public bool InsertRow(QUAVOLIX.Datasets.Standard.dstEmployeeBFNI.tblEmployeeBFNIRow vdrEmployeeBFNI,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
		{
			//Variables
			bool blnDAReturn = true;
			QUAVOLIX.clsDALEmployeeBFNI clsDALEmployeeBFNI 
                = new QUAVOLIX.clsDALEmployeeBFNI();
            // The validator must run before the data layer is reached. A false result stops the
            // insert, and any messages it adds stay in rlsBLLMessage for the screen.
            clsEmployeeBFNIValidate clsEmployeeBFNIValidate
                = new clsEmployeeBFNIValidate();

            //Business rules
			try
			{
                if (clsEmployeeBFNIValidate.ValidateEmployeeBFNI(vdrEmployeeBFNI, ref rlsBLLMessage))
                {
                    // rintPKRowJustInserted is set only through this call. When validation fails
                    // it keeps the caller's value.
                    blnDAReturn = clsDALEmployeeBFNI.InsertRow(vdrEmployeeBFNI, ref rintPKRowJustInserted);
                }
                else
                {
                    // A failed validation gives false without any database work. The caller should
                    // read rlsBLLMessage to tell this apart from a data-layer failure.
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
        /// Inserts a tblEmployeeBFNIRow into tblEmployeeBFNIDataTable
        /// </summary>
        /// <param name="vdrEmployeeBFNI">tblEmployeeBFNIRow reference of data</param>
        /// <param name="rintPKRowJustInserted">int reference, </param>
        /// <param name="rlsBLLMessage">List<clsBLLMessage>, holds messages back to the screens</param>
        /// <param name="rcnn">SqlConnection reference</param>
        /// <param name="rtrn">SqlTransaction refernce</param>
        /// <returns>bool, true = success, false = failed</returns>
        /// <seealso cref="List<clsBLLMessage>"/>
        /// <seealso cref="SqlConnection"/>
        /// <seealso cref="SqlTransaction"/>
		public bool InsertRow(QUAVOLIX.Datasets.Standard.dstEmployeeBFNI.tblEmployeeBFNIRow vdrEmployeeBFNI,
			ref int rintPKRowJustInserted,
			ref List<clsBLLMessage> rlsBLLMessage,
			ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
		{
			//Variables
			bool blnDAReturn = true;
			QUAVOLIX.clsDALEmployeeBFNI clsDALEmployeeBFNI 
                = new QUAVOLIX.clsDALEmployeeBFNI();
            // In this overload the caller owns rcnn and rtrn. Nothing here opens, commits, rolls
            // back or closes them, so the caller decides the outcome of the whole transaction.
            clsEmployeeBFNIValidate clsEmployeeBFNIValidate
                = new clsEmployeeBFNIValidate();

            //Business rules
			try
			{
                if (clsEmployeeBFNIValidate.ValidateEmployeeBFNI(vdrEmployeeBFNI, ref rlsBLLMessage))
                {
                    // The insert runs inside the caller's transaction. It is only durable once the
                    // caller commits.
                    blnDAReturn = clsDALEmployeeBFNI.InsertRow(vdrEmployeeBFNI,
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
        /// Updates a tblEmployeeBFNIRow into tblEmployeeBFNIDataTable
        /// </summary>
        /// <param name="vdrEmployeeBFNI">tblEmployeeBFNIRow reference of data</param>
        /// <param name="rlsBLLMessage">List<clsBLLMessage> reference</param>
        /// <returns>bool, true = success, false = failed</returns>
        /// <seealso cref="List<clsBLLMessage>"/>
        public bool UpdateRow(
            QUAVOLIX.Datasets.Standard.dstEmployeeBFNI.tblEmployeeBFNIRow vdrEmployeeBFNI,
            ref List<clsBLLMessage> rlsBLLMessage)
		{
			//Variables
			bool blnDAReturn = true;
			QUAVOLIX.clsDALEmployeeBFNI clsDALEmployeeBFNI 
                = new QUAVOLIX.clsDALEmployeeBFNI();
            // Validation runs before the update, the same as on insert. A false result leaves the
            // stored row untouched.
            clsEmployeeBFNIValidate clsEmployeeBFNIValidate
                = new clsEmployeeBFNIValidate();

			//Business rules
			try
			{
                if (clsEmployeeBFNIValidate.ValidateEmployeeBFNI(vdrEmployeeBFNI, ref rlsBLLMessage))
                {
                    // This update runs on a connection managed by the data layer, outside any
                    // caller transaction.
                    blnDAReturn = clsDALEmployeeBFNI.UpdateRow(vdrEmployeeBFNI);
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
        /// Updates a tblEmployeeBFNIRow into tblEmployeeBFNIDataTable
        /// </summary>
        /// <param name="vdrEmployeeBFNI">tblEmployeeBFNIRow reference of data</param>
        /// <param name="rlsBLLMessage">List<clsBLLMessage>, holds messages back to the screens</param>
        /// <param name="rcnn">SqlConnection reference</param>
        /// <param name="rtrn">SqlTransaction refernce</param>
        /// <returns>bool, true = success, false = failed</returns>
        /// <seealso cref="List<clsBLLMessage>"/>
        /// <seealso cref="SqlConnection"/>
        /// <seealso cref="SqlTransaction"/>
        public bool UpdateRow(QUAVOLIX.Datasets.Standard.dstEmployeeBFNI.tblEmployeeBFNIRow vdrEmployeeBFNI,
			ref List<clsBLLMessage> rlsBLLMessage,
			ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
		{
			//Variables
			bool blnDAReturn = true;
			QUAVOLIX.clsDALEmployeeBFNI clsDALEmployeeBFNI 
                = new QUAVOLIX.clsDALEmployeeBFNI();
            // In this overload the caller owns rcnn and rtrn. This method neither commits nor
            // rolls back.
            clsEmployeeBFNIValidate clsEmployeeBFNIValidate
                = new clsEmployeeBFNIValidate();

            //Business rules
			try
			{
                if (clsEmployeeBFNIValidate.ValidateEmployeeBFNI(vdrEmployeeBFNI, ref rlsBLLMessage))
                {
                    // The update joins the caller's transaction. If the caller rolls back, this
                    // change is undone too.
                    blnDAReturn = clsDALEmployeeBFNI.UpdateRow(vdrEmployeeBFNI, ref rcnn, ref rtrn);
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
        /// Saves a tblEmployeeBFNIRow into the tblEmployeeBFNIDataTable.
        /// Checks the row's primary key and if 0 saves as new record, else updates
        /// </summary>
        /// <param name="vdrEmployeeBFNI">tblEmployeeBFNIRow reference of data</param>
        /// <param name="rintPKRowJustInserted">int reference, </param>
        /// <param name="rlsBLLMessage">List<clsBLLMessage>, holds messages back to the screens</param>
        /// <returns>bool, true = success, false = failed</returns>
        /// <seealso cref="List<clsBLLMessage>"/>
        public bool SaveRow(QUAVOLIX.Datasets.Standard.dstEmployeeBFNI.tblEmployeeBFNIRow vdrEmployeeBFNI,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            //Variables
            bool blnDAReturn = true;
            // SaveRow calls the validator first, like InsertRow and UpdateRow. Any messages it
            // adds stay in rlsBLLMessage for the screen.
            QUAVOLIX.clsDALEmployeeBFNI clsDALEmployeeBFNI
                = new QUAVOLIX.clsDALEmployeeBFNI();
            clsEmployeeBFNIValidate clsEmployeeBFNIValidate
                = new clsEmployeeBFNIValidate();

            //Business rules
            try
            {
                // Any key above zero is treated as an existing row, so zero or a negative key
                // inserts. For example, key 42 updates row 42, while key 0 or -1 inserts and
                // writes the new key to rintPKRowJustInserted.
                if (!clsEmployeeBFNIValidate.ValidateEmployeeBFNI(vdrEmployeeBFNI, ref rlsBLLMessage))
                {
                    blnDAReturn = false;
                }
                else if (vdrEmployeeBFNI.lngPKEmployeeBFNI > 0)
                {
                    blnDAReturn = clsDALEmployeeBFNI.UpdateRow(vdrEmployeeBFNI);
                }
                else
                {
                    // rintPKRowJustInserted changes only on this branch. After an update it keeps
                    // the value the caller passed.
                    blnDAReturn = clsDALEmployeeBFNI.InsertRow(vdrEmployeeBFNI, ref rintPKRowJustInserted);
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
        /// Saves a tblEmployeeBFNIRow into the tblEmployeeBFNIDataTable.
        /// Checks the row's primary key and if 0 saves as new record, else updates
        /// </summary>
        /// <param name="vdrEmployeeBFNI">tblEmployeeBFNIRow reference of data</param>
        /// <param name="rintPKRowJustInserted">int reference, </param>
        /// <param name="rlsBLLMessage">List<clsBLLMessage>, holds messages back to the screens</param>
        /// <param name="rcnn">SqlConnection reference</param>
        /// <param name="rtrn">SqlTransaction refernce</param>
        /// <returns>bool, true = success, false = failed</returns>
        /// <seealso cref="List<clsBLLMessage>"/>
        /// <seealso cref="SqlConnection"/>
        /// <seealso cref="SqlTransaction"/>
        public bool SaveRow(QUAVOLIX.Datasets.Standard.dstEmployeeBFNI.tblEmployeeBFNIRow vdrEmployeeBFNI,
            ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn,
            ref SqlTransaction rtrn)
        {
            //Variables
            bool blnDAReturn = true;
            // SaveRow validates here too. The caller's connection and transaction are
            // used for both branches, and the caller still commits or rolls back.
            QUAVOLIX.clsDALEmployeeBFNI clsDALEmployeeBFNI
                = new QUAVOLIX.clsDALEmployeeBFNI();
            clsEmployeeBFNIValidate clsEmployeeBFNIValidate
                = new clsEmployeeBFNIValidate();

            //Business rules
            try
            {
                // Zero or a negative key means a new row. For example, key 7 updates row 7 and key
                // 0 inserts.
                if (!clsEmployeeBFNIValidate.ValidateEmployeeBFNI(vdrEmployeeBFNI, ref rlsBLLMessage))
                {
                    blnDAReturn = false;
                }
                else if (vdrEmployeeBFNI.lngPKEmployeeBFNI > 0)
                {
                    blnDAReturn = clsDALEmployeeBFNI.UpdateRow(vdrEmployeeBFNI, ref rcnn, ref rtrn);
                }
                else
                {
                    blnDAReturn = clsDALEmployeeBFNI.InsertRow(vdrEmployeeBFNI, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        /// Returns ordinal rows of tblEmployeeBFNI joined by fkEmployee
        /// </summary>
        /// <param name="vintFK">int, tblEmployeeBFNI table's lngFKEmployee</param>
        /// <param name="rdtEmployeeBFNI">tblEmployeeBFNIDataTable reference</param>
        /// <returns>bool, true = success, false = failed</returns>
        /// <seealso cref="tblEmployeeBFNIDataTable"/>
        public bool GetRowsByFKEmployee(int vintFK,
            ref QUAVOLIX.Datasets.Standard.dstEmployeeBFNI.tblEmployeeBFNIDataTable rdtEmployeeBFNI)
        {
            //Variables
            bool blnRecordsFound = true;
            QUAVOLIX.clsDALEmployeeBFNI clsDALEmployeeBFNI
                = new QUAVOLIX.clsDALEmployeeBFNI();

            //Business rules
            try
            {
                // Only rows whose lngFKEmployee matches vintFK are loaded into the caller's table.
                blnRecordsFound = clsDALEmployeeBFNI.SelectByFKEmployee(vintFK, ref rdtEmployeeBFNI);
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
        /// Returns ordinal rows of tblEmployeeBFNI joined by fkLUNICode
        /// </summary>
        /// <param name="vintFK">int, tblEmployeeBFNI table's lngFKLUNICode</param>
        /// <param name="rdtEmployeeBFNI">tblEmployeeBFNIDataTable reference</param>
        /// <returns>bool, true = success, false = failed</returns>
        /// <seealso cref="tblEmployeeBFNIDataTable"/>
        public bool GetRowsByFKLUNICode(int vintFK,
            ref QUAVOLIX.Datasets.Standard.dstEmployeeBFNI.tblEmployeeBFNIDataTable rdtEmployeeBFNI)
        {
            //Variables
            bool blnRecordsFound = true;
            QUAVOLIX.clsDALEmployeeBFNI clsDALEmployeeBFNI
                = new QUAVOLIX.clsDALEmployeeBFNI();

            //Business rules
            try
            {
                // Only rows whose lngFKLUNICode matches vintFK are loaded into the caller's table.
                blnRecordsFound = clsDALEmployeeBFNI.SelectByFKLUNICode(vintFK, ref rdtEmployeeBFNI);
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
        ///  Deletes a all rows in a tblEmployeeBFNI by fkEmployee
		/// </summary>
        /// <param name="vintFK">int, tblEmployeeBFNI table's lngFKEmployee</param>
		/// <returns>bool, true = success, false = failed</returns>
		public bool DeleteRowsByFKEmployee(int vintFK)
        {
            //Variables
            bool blnDeleted = true;
            QUAVOLIX.clsDALEmployeeBFNI clsDALEmployeeBFNI
                = new QUAVOLIX.clsDALEmployeeBFNI();

            //Business rules
            try
            {
                // Removes every row for this employee key in one call. Any number of rows may be
                // affected, including none.
                blnDeleted = clsDALEmployeeBFNI.DeleteByFKEmployee(vintFK);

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
        ///  Deletes a all rows in a tblEmployeeBFNI by fkLUNICode
		/// </summary>
        /// <param name="vintFK">int, tblEmployeeBFNI table's lngFKLUNICode</param>
		/// <returns>bool, true = success, false = failed</returns>
        public bool DeleteRowsByFKLUNICode(int vintFK)
        {
            //Variables
            bool blnDeleted = true;
            QUAVOLIX.clsDALEmployeeBFNI clsDALEmployeeBFNI
                = new QUAVOLIX.clsDALEmployeeBFNI();

            //Business rules
            try
            {
                // Removes every row for this NI code key in one call. Any number of rows may be
                // affected, including none.
                blnDeleted = clsDALEmployeeBFNI.DeleteByFKLUNICode(vintFK);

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
