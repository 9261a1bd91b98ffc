using System;
using System.Collections.Generic;
using System.Linq;
using System.Data.SqlClient;
using DORVAVO;
namespace BRASAVEL
{
    /// <summary>
    /// Set of methods relating to the Division datatable.
    /// </summary>
    public class clsDivision
    {
        /// <summary>
        /// Gets rows from the vwDivisionKeyFields view whose returned fields contain just the key fields
        /// (lngPKDivision and strDivisionName).
        /// </summary>
        /// <param name="rdtDivision">the datatable passed by reference in which the rows are returned</param>
        /// <param name="enmOrder">order specification that determines order in which rows come back</param>
        /// <returns>true if the method executes without incident; false otherwise (application error, not SQL error)</returns>
        /// <exception cref="System.Data.SqlClient.SqlException">this gets thrown if a SQL error occurs</exception>
        /// <exception cref="System.Exception">this gets thrown for all other errors</exception>
        public bool GetDivisionRowsForKeyFields(ref DORVAVO.Datasets.Standard.dstDivisionKeyFields.vwDivisionKeyFieldsDataTable rdtDivision, DORVAVO.clsEnum.enmDivisionKeyFieldsOrder enmOrder)
        {
            // The enmOrder value is passed to the DAL unchanged and sets the order of the returned
            // key-field rows.
            bool bolReturn = true;
            DORVAVO.clsDALDivision objclsDALDivision = new DORVAVO.clsDALDivision();
            try
            {
                bolReturn = objclsDALDivision.SelectRowsForKeyFields(ref rdtDivision, enmOrder);

            }
            catch (SqlException sqe)
            {
                bolReturn = false;
                throw sqe;
            }
            catch (Exception e)
            {
                bolReturn = false;
                throw e;
            }
            return bolReturn;

        }


        /// <summary>
        /// Inserts new record into Division table for the _None (system-generated) Division which is required for every company
        /// </summary>
        /// <param name="vintFKCompany">FKCompany for this division</param>
        /// <param name="rintPKRowJustInserted">Value of PK for newly created row</param>
        /// <param name="rlsBLLMessage">Ref Parameter: List of Error Enums</param>
        /// <returns>True if Insert is successful, false otherwise</returns>
        public bool InsertNoneRow(int vintFKCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {

            // Every company needs one system-generated division named "(None)". This method builds
            // that row for vintFKCompany and inserts it.
            bool bolReturn = true;
            DORVAVO.Datasets.Standard.dstDivision.tblDivisionDataTable dtDivision = new DORVAVO.Datasets.Standard.dstDivision.tblDivisionDataTable();

            DORVAVO.Datasets.Standard.dstDivision.tblDivisionRow drDivision;

            DORVAVO.clsDALDivision objclsDALDivision = new DORVAVO.clsDALDivision();


            try
            {
                // NewRow only creates a detached row with the table's schema. The row is never
                // added to dtDivision; it is just the carrier for the DAL insert.
                drDivision = (DORVAVO.Datasets.Standard.dstDivision.tblDivisionRow)dtDivision.NewRow();
                drDivision.lngFKCompany = vintFKCompany;
                // GetNoneByFKCompany and the DAL look up this division by this exact literal name.
                // Changing the text here means changing it there too.
                drDivision.strDivisionName = "(None)";


                // ValidateDivision is skipped here, so the fixed name is not checked against any
                // uniqueness rule in the validator.
                bolReturn = objclsDALDivision.InsertRow(drDivision, ref rintPKRowJustInserted);


            }
            catch (SqlException sqe)
            {

                bolReturn = false;
                throw sqe;
            }
            catch (Exception e)
            {
                bolReturn = false;
                throw e;
            }

            return bolReturn;

        }

        /// <summary>
        /// Inserts new record into Division table for the _None (system-generated) Division which is required for every company during a transaction.
        /// </summary>
        /// <param name="vintFKCompany">FKCompany for this division</param>
        /// <param name="rintPKRowJustInserted">Value of PK for newly created row</param>
        /// <param name="rlsBLLMessage">Ref Parameter: List of Error Enums</param>
        /// <param name="rcnn">SQL Connection object for transaction</param>
        /// <param name="rtrn">SQL Transaction object for transaction</param>
        /// <returns>True if Insert is successful, false otherwise</returns>
        public bool InsertNoneRow(int vintFKCompany, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {

            // Transactional form of InsertNoneRow. The caller commits or rolls back the insert
            // together with its other company-setup changes.
            bool bolReturn = true;
            DORVAVO.Datasets.Standard.dstDivision.tblDivisionDataTable dtDivision = new DORVAVO.Datasets.Standard.dstDivision.tblDivisionDataTable();

            DORVAVO.Datasets.Standard.dstDivision.tblDivisionRow drDivision;

            DORVAVO.clsDALDivision objclsDALDivision = new DORVAVO.clsDALDivision();


            try
            {
                // Same detached-row construction as the non-transactional overload. The two must
                // keep setting the same fields.
                drDivision = (DORVAVO.Datasets.Standard.dstDivision.tblDivisionRow)dtDivision.NewRow();
                drDivision.lngFKCompany = vintFKCompany;
                drDivision.strDivisionName = "(None)";


                bolReturn = objclsDALDivision.InsertRow(drDivision, ref rintPKRowJustInserted, ref rcnn, ref rtrn);


            }
            catch (SqlException sqe)
            {

                bolReturn = false;
                throw sqe;
            }
            catch (Exception e)
            {
                bolReturn = false;
                throw e;
            }

            return bolReturn;

        }

        /// <summary>
        /// Returns row with FKCompany based on passed in value. 
        /// </summary>
        /// <param name="vintFK">FKCompany Value</param>
        /// <param name="rdtDivision">DataRow contianing the matching row</param>
        /// <returns>True if success, false otherwise</returns>
        public bool GetNoneByFKCompany(int vintFK, ref DORVAVO.Datasets.Standard.dstDivision.tblDivisionDataTable rdtDivision)
        {

            // Returns the "(None)" division for the given company. Whether the table ends up
            // empty, holding one row or several depends on the DAL.
            bool bolReturn = true;

            DORVAVO.clsDALDivision objclsDALDivision = new DORVAVO.clsDALDivision();

            try
            {
                bolReturn = objclsDALDivision.SelectNoneByFKCompany(vintFK, ref rdtDivision);

            }
            catch (SqlException sqe)
            {

                bolReturn = false;
                throw sqe;
            }
            catch (Exception e)
            {
                bolReturn = false;
                throw e;
            }

            return bolReturn;
        }

        /// <summary>
        /// Gets the Division Identifier (PK key) from a WPK value.
        /// </summary>
        /// <param name="lngWPKDivision">WPK value to convert</param>
        /// <returns>PK value of Division if same as WPK, otherwise return 0</returns>
        public static int GetDivisionPKFromWPK(int lngWPKDivision)
        {
            // Zero is returned when no matching row is found, which callers can tell apart from
            // any positive key.
            int intReturn = 0;
            DORVAVO.Datasets.Standard.dstDivision.tblDivisionDataTable dt = new DORVAVO.Datasets.Standard.dstDivision.tblDivisionDataTable();
            clsDivision objDivision = new clsDivision();
            try
            {
                // Only the first matching row is used. If several divisions share the same WPK
                // value, the rest are ignored.
                if (objDivision.GetRowsByWPKDivision(lngWPKDivision, ref dt) && dt.Rows.Count > 0)
                {
                    // If the lookup reports success but brings back no rows, 0 is returned.
                    intReturn = dt[0].lngPKDivision;
                }
            }
            catch (SqlException sqe)
            {

                throw sqe;
            }
            catch (Exception e)
            {

                throw e;
            }
            return intReturn;
        }

        /// <summary>
        /// Gets default values for a new row.
        /// </summary>
        /// <param name="rdrDivision">a row of the Division datatable containing the defaults</param>
        /// <returns>true if all goes well; false otherwise</returns>
        /// <exception cref="System.Data.SqlClient.SqlException">this gets thrown if a SQL error occurs</exception>
        /// <exception cref="System.Exception">this gets thrown for all other errors</exception>
        public bool SetRowDefaults(ref DORVAVO.Datasets.Standard.dstDivision.tblDivisionRow rdrDivision)
        {
            // Gives a new row its starting values. Text fields are set to empty strings and the
            // logo to a zero-length byte array, so no column is left DBNull.
            bool bolReturn = true;
            try
            {
                // Zero is not a real company key. The caller must set lngFKCompany before the row
                // is saved.
                rdrDivision.lngFKCompany = 0;
                rdrDivision.blnModifiable = false; // this attribute of reference row may not be changed
                rdrDivision.strDivisionName = "";
                rdrDivision.strShortCode = "";
                rdrDivision.strDivisionGLCode = "";
                rdrDivision.strLogoLocation = "";
                // An empty array is used rather than null, so the typed column accessor returns a
                // value instead of throwing on DBNull.
                rdrDivision.imgLogo = new byte[0];
                // Zero here means the division has no WPK link yet. GetDivisionPKFromWPK also uses
                // 0 to mean not found.
                rdrDivision.lngWPKDivision = 0;
                rdrDivision.lngenmPortalStatus = (int)clsEnum.enmPortalStatus.None;
            }
            catch (SqlException sqe)
            {
                bolReturn = false;
                throw sqe;
            }
            catch (Exception e)
            {
                bolReturn = false;
                throw e;
            }
            return bolReturn;

        }

        /// <summary>
        /// Gets a specific row of a datatable according to the PK by calling the appropriate DAL method.
        /// </summary>
        /// <param name="vintPK">the primary key of the row to select</param>
        /// <param name="rdtDivision">the datatable passed by reference in which the row is returned</param>
        /// <returns>true if the method executes without incident; false otherwise (application error, not SQL error)</returns>
        /// <exception cref="System.Data.SqlClient.SqlException">this gets thrown if a SQL error occurs</exception>
        /// <exception cref="System.Exception">this gets thrown for all other errors</exception>
        public bool GetDivisionRow(int vintPK, ref DORVAVO.Datasets.Standard.dstDivision.tblDivisionDataTable rdtDivision)
        {
            // Fills rdtDivision with the row whose key is vintPK.
            bool bolReturn = true;
            DORVAVO.clsDALDivision objclsDALDivision = new DORVAVO.clsDALDivision();
            try
            {
                bolReturn = objclsDALDivision.SelectRow(vintPK, ref rdtDivision);

            }
            catch (SqlException sqe)
            {
                bolReturn = false;
                throw sqe;
            }
            catch (Exception e)
            {
                bolReturn = false;
                throw e;
            }
            return bolReturn;

        }

        /// <summary>
        /// Gets all rows of a datatable by calling the appropriate DAL method.
        /// </summary>
        /// <param name="rdtDivision">the datatable passed by reference in which the rows are returned</param>
        /// <returns>true if the method executes without incident; false otherwise (application error, not SQL error)</returns>
        /// <exception cref="System.Data.SqlClient.SqlException">this gets thrown if a SQL error occurs</exception>
        /// <exception cref="System.Exception">this gets thrown for all other errors</exception>
        public bool GetDivisionRows(ref DORVAVO.Datasets.Standard.dstDivision.tblDivisionDataTable rdtDivision)
        {
            // Fills rdtDivision with every division row.
            bool bolReturn = true;
            DORVAVO.clsDALDivision objclsDALDivision = new DORVAVO.clsDALDivision();
            try
            {
                bolReturn = objclsDALDivision.SelectRows(ref rdtDivision);

            }
            catch (SqlException sqe)
            {
                bolReturn = false;
                throw sqe;
            }
            catch (Exception e)
            {
                bolReturn = false;
                throw e;
            }
            return bolReturn;

        }

        /// <summary>
        /// Deletes a specific row of a datatable according to the PK by calling the DAL method.
        /// </summary>
        /// <param name="vintPK">the primary key of the row to be deleted</param>
        /// <returns>true if the method executes without incident; false otherwise (application error, not SQL error)</returns>
        /// <exception cref="System.Data.SqlClient.SqlException">this gets thrown if a SQL error occurs</exception>
        /// <exception cref="System.Exception">this gets thrown for all other errors</exception>
        public bool DeleteDivisionRow(int vintPK)
        {
            // Removes one division by key. No check is made here for the company's "(None)"
            // division or for rows that refer to it.
            bool bolReturn = true;

            DORVAVO.clsDALDivision objclsDALDivision = new DORVAVO.clsDALDivision();

            try
            {

                bolReturn = objclsDALDivision.DeleteRow(vintPK);
            }
            catch (SqlException sqe)
            {
                bolReturn = false;
                throw sqe;
            }
            catch (Exception e)
            {
                bolReturn = false;
                throw e;
            }
            return bolReturn;

        }

        /// <summary>
        /// Deletes all rows of a datatable by calling the DAL method.
        /// </summary>
        /// <returns>true if the method executes without incident; false otherwise (application error, not SQL error)</returns>
        /// <exception cref="System.Data.SqlClient.SqlException">this gets thrown if a SQL error occurs</exception>
        /// <exception cref="System.Exception">this gets thrown for all other errors</exception>
        public bool DeleteDivisionRows()
        {
            // Deletes every division for every company, without any filter.
            bool bolReturn = true;
            DORVAVO.clsDALDivision objclsDALDivision = new DORVAVO.clsDALDivision();
            try
            {

                bolReturn = objclsDALDivision.DeleteRows();
            }
            catch (SqlException sqe)
            {
                bolReturn = false;
                throw sqe;
            }
            catch (Exception e)
            {
                bolReturn = false;
                throw e;
            }
            return bolReturn;

        }

        /// <summary>
        /// Inserts a row in the database using a typed datarow of the datatable passed to it after validating the row using the clsDivisionValidate class..
        /// </summary>
        /// <param name="vdrDivision">the typed datarow with the data to be added. Normally contains all of the column fields</param>
        /// <param name="rintPKRowJustInserted">returns the primary key of the row just inserted</param>
        /// <param name="rlsBLLMessage">List (ref) of BLL Messages to check for Errors and pass back to GUI.</param>
        /// <returns>true if the method executes without incident; false otherwise (application error, not SQL error)</returns>
        /// <exception cref="System.Data.SqlClient.SqlException">this gets thrown if a SQL error occurs</exception>
        /// <exception cref="System.Exception">this gets thrown for all other errors</exception>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstDivision.tblDivisionRow vdrDivision, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {

            // Validation runs before any database work, so a row that fails never reaches the DAL.
            // The messages are returned in rlsBLLMessage.
            bool bolReturn = true;

            DORVAVO.clsDALDivision objclsDALDivision = new DORVAVO.clsDALDivision();
            clsDivisionValidate objclsDivisionValidate = new clsDivisionValidate();


            try
            {

                if (objclsDivisionValidate.ValidateDivision(vdrDivision, ref rlsBLLMessage))
                {

                    bolReturn = objclsDALDivision.InsertRow(vdrDivision, ref rintPKRowJustInserted);
                }

                else
                {

                    bolReturn = false;
                }

            }
            catch (SqlException sqe)
            {

                bolReturn = false;
                throw sqe;
            }
            catch (Exception e)
            {
                bolReturn = false;
                throw e;
            }

            return bolReturn;

        }

        /// <summary>
        /// Inserts a row in the database using a typed datarow of the datatable passed to it after validating the row using the clsDivisionValidate class.. Used for Transactions.
        /// </summary>
        /// <param name="vdrDivision">the typed datarow with the data to be added. Normally contains all of the column fields</param>
        /// <param name="rintPKRowJustInserted">returns the primary key of the row just inserted</param>
        /// <param name="rlsBLLMessage">List (ref) of BLL Messages to check for Errors and pass back to GUI.</param>
        /// <param name="rcnn">Ref SQL Connection object for transaction</param>
        /// <param name="rtrn">Ref SQL Transaction object for transaction</param>
        /// <returns>true if the method executes without incident; false otherwise (application error, not SQL error)</returns>
        /// <exception cref="System.Data.SqlClient.SqlException">this gets thrown if a SQL error occurs</exception>
        /// <exception cref="System.Exception">this gets thrown for all other errors</exception>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstDivision.tblDivisionRow vdrDivision, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {

            // Transactional insert. A validation failure returns false without touching rtrn, so
            // the caller decides whether to roll back.
            bool bolReturn = true;

            DORVAVO.clsDALDivision objclsDALDivision = new DORVAVO.clsDALDivision();
            clsDivisionValidate objclsDivisionValidate = new clsDivisionValidate();


            try
            {

                if (objclsDivisionValidate.ValidateDivision(vdrDivision, ref rlsBLLMessage))
                {

                    bolReturn = objclsDALDivision.InsertRow(vdrDivision, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }

                else
                {

                    bolReturn = false;
                }

            }
            catch (SqlException sqe)
            {

                bolReturn = false;
                throw sqe;
            }
            catch (Exception e)
            {
                bolReturn = false;
                throw e;
            }

            return bolReturn;

        }
        /// <summary>
        /// Updates the Division table using a typed datarow of the datatable passed to it after validating the data using the clsDivisionValidate class.
        /// </summary>
        /// <param name="vdrDivision">the typed datarow with the data to be added. Normally contains all of the column fields</param>
        /// <param name="rlsBLLMessage">List (ref) of BLL Messages to check for Errors and pass back to GUI.</param>
        /// <returns>true if the method executes without incident; false otherwise (application error, not SQL error)</returns>
        /// <exception cref="System.Data.SqlClient.SqlException">this gets thrown if a SQL error occurs</exception>
        /// <exception cref="System.Exception">this gets thrown for all other errors</exception>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstDivision.tblDivisionRow vdrDivision, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Validated update on its own connection. The row's key must identify an existing
            // division.
            bool bolReturn = true;

            DORVAVO.clsDALDivision objclsDALDivision = new DORVAVO.clsDALDivision();
            clsDivisionValidate objclsDivisionValidate = new clsDivisionValidate();


            try
            {

                if (objclsDivisionValidate.ValidateDivision(vdrDivision, ref rlsBLLMessage))
                {

                    bolReturn = objclsDALDivision.UpdateRow(vdrDivision);
                }

                else
                {

                    bolReturn = false;
                }

            }
            catch (SqlException sqe)
            {

                bolReturn = false;
                throw sqe;
            }
            catch (Exception e)
            {
                bolReturn = false;
                throw e;
            }

            return bolReturn;

        }

        /// <summary>
        /// Updates the Division table using a typed datarow of the datatable passed to it after validating the data using the clsDivisionValidate class. Used for Transactions.
        /// </summary>
        /// <param name="vdrDivision">the typed datarow with the data to be added. Normally contains all of the column fields</param>
        /// <param name="rlsBLLMessage">List (ref) of BLL Messages to check for Errors and pass back to GUI.</param>
        /// <param name="rcnn">Ref SQL Connection object for transaction</param>
        /// <param name="rtrn">Ref SQL Transaction object for transaction</param>
        /// <returns>true if the method executes without incident; false otherwise (application error, not SQL error)</returns>
        /// <exception cref="System.Data.SqlClient.SqlException">this gets thrown if a SQL error occurs</exception>
        /// <exception cref="System.Exception">this gets thrown for all other errors</exception>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstDivision.tblDivisionRow vdrDivision, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Transactional update. As with the insert, a validation failure leaves the
            // transaction open for the caller to handle.
            bool bolReturn = true;

            DORVAVO.clsDALDivision objclsDALDivision = new DORVAVO.clsDALDivision();
            clsDivisionValidate objclsDivisionValidate = new clsDivisionValidate();


            try
            {

                if (objclsDivisionValidate.ValidateDivision(vdrDivision, ref rlsBLLMessage))
                {

                    bolReturn = objclsDALDivision.UpdateRow(vdrDivision, ref rcnn, ref rtrn);
                }

                else
                {

                    bolReturn = false;
                }

            }
            catch (SqlException sqe)
            {

                bolReturn = false;
                throw sqe;
            }
            catch (Exception e)
            {
                bolReturn = false;
                throw e;
            }

            return bolReturn;

        }

        /// <summary>
        /// Used to determine if the passed in row should be updated or inserted, then validates and saves it using the UpdateRow or InsertRow method.
        /// </summary>
        /// <param name="vdrDivision">Data Row reference of the row to update</param>
        /// <param name="rintPKRowJustInserted">returns the primary key of the row just inserted</param>
        /// <param name="rlsBLLMessage">List (ref) of BLL Messages to check for Errors and pass back to GUI.</param>
        /// <returns>True if update is successful, False otherwise</returns>
        /// <exception cref="System.Data.SqlClient.SqlException">this gets thrown if a SQL error occurs</exception>
        /// <exception cref="System.Exception">this gets thrown for all other errors</exception>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstDivision.tblDivisionRow vdrDivision, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {

            // Unlike the activity-group SaveRow, this one goes through UpdateRow and InsertRow, so
            // ValidateDivision runs on both paths.
            bool bolReturn = true;

            try
            {
                // A key of 0 or less is treated as a new row. For example, a row from
                // SetRowDefaults whose key has not been assigned is inserted.
                if (vdrDivision.lngPKDivision > 0)
                {

                    bolReturn = UpdateRow(vdrDivision, ref rlsBLLMessage);
                }
                else
                {
                    bolReturn = InsertRow(vdrDivision, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }

            }
            catch (SqlException sqe)
            {

                bolReturn = false;
                throw sqe;
            }
            catch (Exception e)
            {
                bolReturn = false;
                throw e;
            }

            return bolReturn;

        }

        /// <summary>
        /// Used to determine if the passed in row should be updated or inserted, then validates and saves it using the UpdateRow or InsertRow method.
        /// Used in transactions.
        /// </summary>
        /// <param name="vdrDivision">Data Row reference of the row to update</param>
        /// <param name="rintPKRowJustInserted">returns the primary key of the row just inserted</param>
        /// <param name="rlsBLLMessage">List (ref) of BLL Messages to check for Errors and pass back to GUI.</param>
        /// <param name="rcnn">Ref SQL Connection object for transaction</param>
        /// <param name="rtrn">Ref SQL Transaction object for transaction</param>
        /// <returns>True if update is successful, False otherwise</returns>
        /// <exception cref="System.Data.SqlClient.SqlException">this gets thrown if a SQL error occurs</exception>
        /// <exception cref="System.Exception">this gets thrown for all other errors</exception>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstDivision.tblDivisionRow vdrDivision, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {

            // Transactional save. It uses the same key test and passes the caller's connection and
            // transaction through.
            bool bolReturn = true;

            try
            {
                if (vdrDivision.lngPKDivision > 0)
                {

                    bolReturn = UpdateRow(vdrDivision, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    bolReturn = InsertRow(vdrDivision, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }

            }
            catch (SqlException sqe)
            {

                bolReturn = false;
                throw sqe;
            }
            catch (Exception e)
            {
                bolReturn = false;
                throw e;
            }

            return bolReturn;

        }

        /// <summary>
        /// Search criteria for Division: Selects all records matching the FKCompany search field. Calls the DAL method SelectByFKCompany
        /// </summary>
        /// <param name="vintFK">FKCompany for this division</param>
        /// <param name="rdtDivision">A reference datarow containing matching rows (if any)</param>
        /// <returns>True if successful method, false otherwise</returns>
        /// <exception cref="System.Data.SqlClient.SqlException">this gets thrown if a SQL error occurs</exception>
        /// <exception cref="System.Exception">this gets thrown for all other errors</exception>
        public bool GetRowsByFKCompany(int vintFK, ref DORVAVO.Datasets.Standard.dstDivision.tblDivisionDataTable rdtDivision)
        {

            // Returns all divisions for the company, including its "(None)" division, since no
            // filter is applied here.
            bool bolReturn = true;

            DORVAVO.clsDALDivision objclsDALDivision = new DORVAVO.clsDALDivision();

            try
            {
                bolReturn = objclsDALDivision.SelectByFKCompany(vintFK, ref rdtDivision);

            }
            catch (SqlException sqe)
            {

                bolReturn = false;
                throw sqe;
            }
            catch (Exception e)
            {
                bolReturn = false;
                throw e;
            }

            return bolReturn;

        }

        /// <summary>
        /// Search criteria for Division: Selects all records matching the enmPortalStatus search field. Calls the DAL method SelectByEnumPortalStatus
        /// </summary>
        /// <param name="venm">enmPortalStatus Value</param>
        /// <param name="rdtDivision">A reference datarow containing matching rows (if any)</param>
        /// <returns>True if successful method, false otherwise</returns>
        /// <exception cref="System.Data.SqlClient.SqlException">this gets thrown if a SQL error occurs</exception>
        /// <exception cref="System.Exception">this gets thrown for all other errors</exception>
        public bool GetRowsByEnumPortalStatus(int venm, ref DORVAVO.Datasets.Standard.dstDivision.tblDivisionDataTable rdtDivision)
        {

            // venm is the integer value of enmPortalStatus, the same form SetRowDefaults stores in
            // lngenmPortalStatus.
            bool bolReturn = true;

            DORVAVO.clsDALDivision objclsDALDivision = new DORVAVO.clsDALDivision();

            try
            {
                bolReturn = objclsDALDivision.SelectByEnumPortalStatus(venm, ref rdtDivision);

            }
            catch (SqlException sqe)
            {

                bolReturn = false;
                throw sqe;
            }
            catch (Exception e)
            {
                bolReturn = false;
                throw e;
            }

            return bolReturn;

        }

        /// <summary>
        /// Search criteria for Division: Selects all records matching the lngWPKDivision search field. Calls the DAL method SelectByWPKDivision
        /// </summary>
        /// <param name="vlngWPK">lngWPKDivision Value</param>
        /// <param name="rdtDivision">A reference datarow containing matching rows (if any)</param>
        /// <returns>True if successful method, false otherwise</returns>
        /// <exception cref="System.Data.SqlClient.SqlException">this gets thrown if a SQL error occurs</exception>
        /// <exception cref="System.Exception">this gets thrown for all other errors</exception>
        public bool GetRowsByWPKDivision(int vlngWPK, ref DORVAVO.Datasets.Standard.dstDivision.tblDivisionDataTable rdtDivision)
        {

            // Any number of rows can match. GetDivisionPKFromWPK relies on this method and uses
            // only the first one.
            bool bolReturn = true;

            DORVAVO.clsDALDivision objclsDALDivision = new DORVAVO.clsDALDivision();

            try
            {
                bolReturn = objclsDALDivision.SelectByWPKDivision(vlngWPK, ref rdtDivision);

            }
            catch (SqlException sqe)
            {

                bolReturn = false;
                throw sqe;
            }
            catch (Exception e)
            {
                bolReturn = false;
                throw e;
            }

            return bolReturn;

        }

        /// <summary>
        /// Deletes record in Division table based on passed in search field: FK Company. Calls the DAL method DeleteByFKCompany.
        /// </summary>
        /// <param name="vintFK">FKCompany Value</param>
        /// <returns>True if Delete is successful, false otherwise</returns>
        /// <exception cref="System.Data.SqlClient.SqlException">this gets thrown if a SQL error occurs</exception>
        /// <exception cref="System.Exception">this gets thrown for all other errors</exception>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            // Removes all divisions of the company, including the required "(None)" division. It
            // is meant for use when the whole company is removed.
            bool bolReturn = true;

            DORVAVO.clsDALDivision objclsDALDivision = new DORVAVO.clsDALDivision();

            try
            {
                bolReturn = objclsDALDivision.DeleteByFKCompany(vintFK);

            }
            catch (SqlException sqe)
            {

                bolReturn = false;
                throw sqe;
            }
            catch (Exception e)
            {
                bolReturn = false;
                throw e;
            }

            return bolReturn;
        }

    }
}
