using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Linq;

namespace BRASAVEL
{
    /// <summary>
    /// Business layer for the variant rows. Each method creates a new DAL object and passes the
    /// call on to it. Each method comes in a DataRow form and a list-object form that behave the
    /// same way. A false return means the DAL or the validator refused the work, while database and
    /// other failures are rethrown to the caller.
    /// </summary>
    public class clsVariant
    {
        #region Select Methods

        /// <summary>
        /// Select a single row from the Variants table using the primary key
        /// </summary>
        /// <param name="vintPK">Primary key of the variant row to be selected</param>
        /// <param name="rdtVariant">Datatable of variants (should only return with one)</param>
        /// <returns>True if no errors</returns>
        public bool GetVariantRow(int vintPK, ref DORVAVO.Datasets.Standard.dstVariant.tblVariantDataTable rdtVariant)
        {
            bool blnRetVal = true;

            DORVAVO.clsDALVariant objDAL = new DORVAVO.clsDALVariant();

            try
            {
                // The data table is filled by reference, and the row count is not checked here
                // even though one row is expected.
                blnRetVal = objDAL.SelectRow(vintPK, ref rdtVariant);

            }
            catch (SqlException dbEx)
            {
                // blnRetVal is set here, but because the exception is rethrown the caller never
                // sees this false. The caller receives the SqlException instead.
                blnRetVal = false;

                throw dbEx;
            }
            catch (Exception ex)
            {
                blnRetVal = false;

                throw ex;
            }

            return blnRetVal;
        }
        /// <summary>
        /// Select a single row from the Variants table using the primary key
        /// </summary>
        /// <param name="vintPK">Primary key of the variant row to be selected</param>
        /// <param name="rlsVariant">List of variants (should only return with one)</param>
        /// <returns>True if no errors</returns>
        public bool GetVariantRow(int vintPK, ref List<DORVAVO.Lists.Table.Variant> rlsVariant)
        {
            bool blnRetVal = true;

            DORVAVO.clsDALVariant objDAL = new DORVAVO.clsDALVariant();

            try
            {
                // The list is filled by reference. Callers that take the first element must check
                // for an empty list themselves.
                blnRetVal = objDAL.SelectRow(vintPK, ref rlsVariant);

            }
            catch (SqlException dbEx)
            {
                blnRetVal = false;

                throw dbEx;
            }
            catch (Exception ex)
            {
                blnRetVal = false;

                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Select all rows from the Variants table (could still return a singel row) and populate a datatable
        /// </summary>
        /// <param name="rdtVariant">Datatable of variants retrieved</param>
        /// <returns>True if no errors</returns>
        public bool GetVariantRows(ref DORVAVO.Datasets.Standard.dstVariant.tblVariantDataTable rdtVariant)
        {
            bool blnRetVal = true;

            DORVAVO.clsDALVariant objDAL = new DORVAVO.clsDALVariant();

            try
            {
                // The table is filled by reference, and it may hold zero, one or many rows.
                blnRetVal = objDAL.SelectRows(ref rdtVariant);

            }
            catch (SqlException dbEx)
            {
                blnRetVal = false;

                throw dbEx;
            }
            catch (Exception ex)
            {
                blnRetVal = false;

                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Select all rows from the Variants table (could still return a singel row) and populate a datatable
        /// </summary>
        /// <param name="rlsVariant">List of variants retrieved</param>
        /// <returns>True if no errors</returns>
        public bool GetVariantRows(ref List<DORVAVO.Lists.Table.Variant> rlsVariant)
        {
            bool blnRetVal = true;

            DORVAVO.clsDALVariant objDAL = new DORVAVO.clsDALVariant();

            try
            {
                // The list is filled by reference and may be empty.
                blnRetVal = objDAL.SelectRows(ref rlsVariant);

            }
            catch (SqlException dbEx)
            {
                blnRetVal = false;

                throw dbEx;
            }
            catch (Exception ex)
            {
                blnRetVal = false;

                throw ex;
            }

            return blnRetVal;
        }


        #endregion


        #region Delete Methods

        /// <summary>
        /// Delete a row from the Variants table by its primary key
        /// </summary>
        /// <param name="vintPK">Primary key of the row</param>
        /// <returns>True if no errors</returns>
        public bool DeleteVariantRow(int vintPK)
        {
            bool blnRetVal = true;

            DORVAVO.clsDALVariant objDAL = new DORVAVO.clsDALVariant();

            try
            {
                // The row is removed by primary key only. Whether a missing key returns false or
                // true depends on the DAL's result.
                blnRetVal = objDAL.DeleteRow(vintPK);

            }
            catch (SqlException dbEx)
            {
                blnRetVal = false;

                throw dbEx;
            }
            catch (Exception ex)
            {
                blnRetVal = false;

                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Delete all rows from the Variants table
        /// </summary>
        /// <returns>True if no errors</returns>
        public bool DeleteVariantRows()
        {
            bool blnRetVal = true;

            DORVAVO.clsDALVariant objDAL = new DORVAVO.clsDALVariant();

            try
            {
                // This removes every variant row. Any configuration still pointing at a variant
                // will then make GetVariantType fail on an empty variant table.
                blnRetVal = objDAL.DeleteRows();

            }
            catch (SqlException dbEx)
            {
                blnRetVal = false;

                throw dbEx;
            }
            catch (Exception ex)
            {
                blnRetVal = false;

                throw ex;
            }

            return blnRetVal;
        }

        #endregion

        #region Insert/Update Methods

        /// <summary>
        /// Insert a datarow of variant into the Variants table
        /// </summary>
        /// <param name="vdrVariant">The Variants datarow being inserted</param>
        /// <param name="rintPKRowJustInserted">Contains the primary key of the row just inserted</param>
        /// <returns>True if no errors</returns>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstVariant.tblVariantRow vdrVariant,
                                ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;

            DORVAVO.clsDALVariant objDAL = new DORVAVO.clsDALVariant();

            clsVariantValidate objVariantValidate = new clsVariantValidate();

            try
            {
                // Validation runs before any database work. When it fails, nothing is written,
                // false is returned, and the reasons are expected in rlsBLLMessage.
                if (objVariantValidate.ValidateVariant(vdrVariant, ref rlsBLLMessage))
                {
                    blnRetVal = objDAL.InsertRow(vdrVariant, ref rintPKRowJustInserted);
                }
                else
                {
                    blnRetVal = false;
                }

            }
            catch (SqlException dbEx)
            {
                blnRetVal = false;

                throw dbEx;
            }
            catch (Exception ex)
            {
                blnRetVal = false;

                throw ex;
            }

            return blnRetVal;
        }
        /// <summary>
        /// Insert a new row of variant in the Variants table
        /// </summary>
        /// <param name="vobjVariant">The Variants row as an object being inserted</param>
        /// <param name="rintPKRowJustInserted">Contains the primary key of the row just inserted</param>
        /// <returns>True if no errors</returns>
        public bool InsertRow(DORVAVO.Lists.Table.Variant vobjVariant,
                                ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;

            DORVAVO.clsDALVariant objDAL = new DORVAVO.clsDALVariant();

            clsVariantValidate objVariantValidate = new clsVariantValidate();

            try
            {
                if (objVariantValidate.ValidateVariant(vobjVariant, ref rlsBLLMessage))
                {
                    blnRetVal = objDAL.InsertRow(vobjVariant, ref rintPKRowJustInserted);
                }
                else
                {
                    blnRetVal = false;
                }

            }
            catch (SqlException dbEx)
            {
                blnRetVal = false;

                throw dbEx;
            }
            catch (Exception ex)
            {
                blnRetVal = false;

                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Insert a datarow of variant into the Variants table
        /// </summary>
        /// <param name="vdrVariant">The Variants datarow being inserted</param>
        /// <param name="rintPKRowJustInserted">Contains the primary key of the row just inserted</param>
        /// <param name="rcnn">Existing connection object</param>
        /// <param name="rtrn">Existing transaction object</param>
        /// <returns>True if no errors</returns>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstVariant.tblVariantRow vdrVariant,
                                ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn,
                                ref SqlTransaction rtrn)
        {
            bool blnRetVal = true;

            DORVAVO.clsDALVariant objDAL = new DORVAVO.clsDALVariant();

            clsVariantValidate objVariantValidate = new clsVariantValidate();

            try
            {
                if (objVariantValidate.ValidateVariant(vdrVariant, ref rlsBLLMessage))
                {
                    // The caller's connection and transaction are passed through by reference, so
                    // the insert becomes part of the caller's unit of work. Committing or rolling
                    // back stays with the caller.
                    blnRetVal = objDAL.InsertRow(vdrVariant, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetVal = false;
                }

            }
            catch (SqlException dbEx)
            {
                blnRetVal = false;

                throw dbEx;
            }
            catch (Exception ex)
            {
                blnRetVal = false;

                throw ex;
            }

            return blnRetVal;
        }
        /// <summary>
        /// Insert a new row of variant in the Variants table
        /// </summary>
        /// <param name="vobjVariant">The Variants row as an object being inserted</param>
        /// <param name="rintPKRowJustInserted">Contains the primary key of the row just inserted</param>
        /// <param name="rcnn">Existing connection object</param>
        /// <param name="rtrn">Existing transaction object</param>
        /// <returns>True if no errors</returns>
        public bool InsertRow(DORVAVO.Lists.Table.Variant vobjVariant,
                                ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn,
                                ref SqlTransaction rtrn)
        {
            bool blnRetVal = true;

            DORVAVO.clsDALVariant objDAL = new DORVAVO.clsDALVariant();

            clsVariantValidate objVariantValidate = new clsVariantValidate();

            try
            {
                if (objVariantValidate.ValidateVariant(vobjVariant, ref rlsBLLMessage))
                {
                    // The insert joins the caller's transaction. This class never commits, rolls
                    // back or closes the connection.
                    blnRetVal = objDAL.InsertRow(vobjVariant, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetVal = false;
                }

            }
            catch (SqlException dbEx)
            {
                blnRetVal = false;

                throw dbEx;
            }
            catch (Exception ex)
            {
                blnRetVal = false;

                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Update a datarow of variant in the Variants table
        /// </summary>
        /// <param name="vdrVariant">The Variant datarow being updated</param>
        /// <returns>True if no errors</returns>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstVariant.tblVariantRow vdrVariant, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;

            DORVAVO.clsDALVariant objDAL = new DORVAVO.clsDALVariant();

            clsVariantValidate objVariantValidate = new clsVariantValidate();

            try
            {
                // An invalid row never reaches the DAL, so a false return here may come from
                // validation as well as from the update.
                if (objVariantValidate.ValidateVariant(vdrVariant, ref rlsBLLMessage))
                {
                    blnRetVal = objDAL.UpdateRow(vdrVariant);
                }
                else
                {
                    blnRetVal = false;
                }

            }
            catch (SqlException dbEx)
            {
                blnRetVal = false;

                throw dbEx;
            }
            catch (Exception ex)
            {
                blnRetVal = false;

                throw ex;
            }

            return blnRetVal;
        }
        /// <summary>
        /// Update a  row of variant in the Variants table
        /// </summary>
        /// <param name="vobjVariant">The Variant row being updated as an object</param>
        /// <returns>True if no errors</returns>
        public bool UpdateRow(DORVAVO.Lists.Table.Variant vobjVariant, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;

            DORVAVO.clsDALVariant objDAL = new DORVAVO.clsDALVariant();

            clsVariantValidate objVariantValidate = new clsVariantValidate();

            try
            {
                if (objVariantValidate.ValidateVariant(vobjVariant, ref rlsBLLMessage))
                {
                    blnRetVal = objDAL.UpdateRow(vobjVariant);
                }
                else
                {
                    blnRetVal = false;
                }

            }
            catch (SqlException dbEx)
            {
                blnRetVal = false;

                throw dbEx;
            }
            catch (Exception ex)
            {
                blnRetVal = false;

                throw ex;
            }

            return blnRetVal;
        }

        /// <summary>
        /// Update a datarow of variant in the Variants table
        /// </summary>
        /// <param name="vdrVariant">The Variant datarow being updated</param>
        /// <param name="rcnn">Existing connection object</param>
        /// <param name="rtrn">Existing transaction object</param>
        /// <returns>True if no errors</returns>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstVariant.tblVariantRow vdrVariant, ref List<clsBLLMessage> rlsBLLMessage,
                                ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetVal = true;

            DORVAVO.clsDALVariant objDAL = new DORVAVO.clsDALVariant();

            clsVariantValidate objVariantValidate = new clsVariantValidate();

            try
            {
                if (objVariantValidate.ValidateVariant(vdrVariant, ref rlsBLLMessage))
                {
                    // The update runs inside the caller's transaction. A false return leaves the
                    // decision to roll back to the caller.
                    blnRetVal = objDAL.UpdateRow(vdrVariant, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetVal = false;
                }

            }
            catch (SqlException dbEx)
            {
                blnRetVal = false;

                throw dbEx;
            }
            catch (Exception ex)
            {
                blnRetVal = false;

                throw ex;
            }

            return blnRetVal;
        }
        /// <summary>
        /// Update a  row of variant in the Variants table
        /// </summary>
        /// <param name="vobjVariant">The Variant row being updated as an object</param>
        /// <param name="rcnn">Existing connection object</param>
        /// <param name="rtrn">Existing transaction object</param>
        /// <returns>True if no errors</returns>
        public bool UpdateRow(DORVAVO.Lists.Table.Variant vobjVariant, ref List<clsBLLMessage> rlsBLLMessage,
                                ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetVal = true;

            DORVAVO.clsDALVariant objDAL = new DORVAVO.clsDALVariant();

            clsVariantValidate objVariantValidate = new clsVariantValidate();

            try
            {
                if (objVariantValidate.ValidateVariant(vobjVariant, ref rlsBLLMessage))
                {
                    // The update joins the caller's transaction, and ending the transaction stays
                    // with the caller.
                    blnRetVal = objDAL.UpdateRow(vobjVariant, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetVal = false;
                }

            }
            catch (SqlException dbEx)
            {
                blnRetVal = false;

                throw dbEx;
            }
            catch (Exception ex)
            {
                blnRetVal = false;

                throw ex;
            }

            return blnRetVal;
        }
        /// <summary>
        /// Saves a single row of data using either insert or update
        /// </summary>
        /// <param name="vdrVariant">The Variant datarow to be saved</param>
        /// <param name="rintPKRowJustInserted">Primary key of a datarow which has been inserted</param>
        /// <returns>True if no errors</returns>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstVariant.tblVariantRow vdrVariant, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;


            try
            {
                // A key above zero means the row already exists and is updated, and zero or a
                // negative key means it is inserted. Both go through UpdateRow or InsertRow, which run
                // clsVariantValidate first and add the reasons for a rejection to rlsBLLMessage.
                if (vdrVariant.lngPKVariant > 0)
                {
                    // On the update path rintPKRowJustInserted is left as the caller passed it, so
                    // callers should read it only after an insert.
                    blnRetVal = UpdateRow(vdrVariant, ref rlsBLLMessage);
                }
                else
                {
                    blnRetVal = InsertRow(vdrVariant, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }

            }
            catch (SqlException dbEx)
            {
                blnRetVal = false;

                throw dbEx;
            }
            catch (Exception ex)
            {
                blnRetVal = false;

                throw ex;
            }

            return blnRetVal;
        }
        /// <summary>
        /// Saves a single row of data using either insert or update
        /// </summary>
        /// <param name="vobjVariant">The Variant row to be saved as an object</param>
        /// <param name="rintPKRowJustInserted">Primary key of a datarow which has been inserted</param>
        /// <returns>True if no errors</returns>
        public bool SaveRow(DORVAVO.Lists.Table.Variant vobjVariant, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRetVal = true;


            try
            {
                // Same rule as the DataRow form: a key above zero updates the row, otherwise it is
                // inserted, and it is validated first.
                if (vobjVariant.lngPKVariant > 0)
                {
                    blnRetVal = UpdateRow(vobjVariant, ref rlsBLLMessage);
                }
                else
                {
                    blnRetVal = InsertRow(vobjVariant, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }

            }
            catch (SqlException dbEx)
            {
                blnRetVal = false;

                throw dbEx;
            }
            catch (Exception ex)
            {
                blnRetVal = false;

                throw ex;
            }

            return blnRetVal;
        }
        /// <summary>
        /// Saves a single row of data using either insert or update
        /// </summary>
        /// <param name="vdrVariant">The Variant datarow to be saved</param>
        /// <param name="rintPKRowJustInserted">Primary key of a datarow which has been inserted</param>
        /// <param name="rlsBLLMessage">A list of error messages</param>
        /// <param name="rcnn">Existing connection object</param>
        /// <param name="rtrn">Existing transaction object</param>
        /// <returns>True if no errors</returns>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstVariant.tblVariantRow vdrVariant, ref int rintPKRowJustInserted,
                            ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetVal = true;


            try
            {
                // Same insert-or-update rule, run on the caller's connection and transaction. This
                // method does not commit, roll back or close either of them.
                if (vdrVariant.lngPKVariant > 0)
                {
                    blnRetVal = UpdateRow(vdrVariant, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetVal = InsertRow(vdrVariant, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }

            }
            catch (SqlException dbEx)
            {
                blnRetVal = false;

                throw dbEx;
            }
            catch (Exception ex)
            {
                blnRetVal = false;

                throw ex;
            }

            return blnRetVal;
        }
        /// <summary>
        /// Saves a single row of data using either insert or update
        /// </summary>
        /// <param name="vobjVariant">The Variant datarow to be saved</param>
        /// <param name="rintPKRowJustInserted">Primary key of a datarow which has been inserted</param>
        /// <param name="rlsBLLMessage">A list of error messages</param>
        /// <param name="rcnn">Existing connection object</param>
        /// <param name="rtrn">Existing transaction object</param>
        /// <returns>True if no errors</returns>
        public bool SaveRow(DORVAVO.Lists.Table.Variant vobjVariant, ref int rintPKRowJustInserted,
                            ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRetVal = true;


            try
            {
                // Same insert-or-update rule on the caller's connection and transaction, and as in
                // the other SaveRow forms it is validated first.
                if (vobjVariant.lngPKVariant > 0)
                {
                    blnRetVal = UpdateRow(vobjVariant, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRetVal = InsertRow(vobjVariant, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }

            }
            catch (SqlException dbEx)
            {
                blnRetVal = false;

                throw dbEx;
            }
            catch (Exception ex)
            {
                blnRetVal = false;

                throw ex;
            }

            return blnRetVal;
        }

        #endregion

        /// <summary>
        /// Returns the variant type of the variant that the system configuration points to. It
        /// returns VariantType.Null when the configuration rows or the variant row cannot be read,
        /// that is when either call returns false rather than throwing.
        /// </summary>
        public GalneRen.Payroll.Enums.VariantType GetVariantType()
        {
            bool blnRetVal = true;

            clsConfiguration objConfiguration = new clsConfiguration();
            DORVAVO.Datasets.Standard.dstConfiguration.tblConfigurationDataTable rdtConfiguration =
                new DORVAVO.Datasets.Standard.dstConfiguration.tblConfigurationDataTable();
            DORVAVO.Datasets.Standard.dstConfiguration.tblConfigurationRow rdrConfiguration;
            
            clsVariant objVariant = new clsVariant();            
            DORVAVO.Datasets.Standard.dstVariant.tblVariantDataTable rdtVariant =
                new DORVAVO.Datasets.Standard.dstVariant.tblVariantDataTable();
            DORVAVO.Datasets.Standard.dstVariant.tblVariantRow rdrVariant;

            GalneRen.Payroll.Enums.VariantType enmVariantType =
                GalneRen.Payroll.Enums.VariantType.TALMEVIK;

            try
            {
                blnRetVal = objConfiguration.GetConfigurationRows(ref rdtConfiguration);
                if (blnRetVal)
                {
                    // Only the first configuration row is used, and any further rows are ignored.
                    // If the configuration table comes back empty, Rows[0] throws, and the
                    // exception is rethrown to the caller instead of producing VariantType.Null.
                    rdrConfiguration = (DORVAVO.Datasets.Standard.dstConfiguration.tblConfigurationRow)rdtConfiguration.Rows[0];

                    // lngFKVariant is the link from the configuration to the variant row whose
                    // type is wanted. A second clsVariant is created for this call, although the
                    // method is already on an instance of the same class.
                    if (objVariant.GetVariantRow(rdrConfiguration.lngFKVariant, ref rdtVariant))
                    {
                        // An empty variant table with a true return value makes Rows[0] throw, so
                        // a configuration that refers to a deleted variant ends in an exception
                        // rather than in VariantType.Null.
                        rdrVariant = (DORVAVO.Datasets.Standard.dstVariant.tblVariantRow)rdtVariant.Rows[0];

                        // The stored number is cast straight to the enum with no range check. A
                        // value with no matching member still comes back as a VariantType holding
                        // that number, so callers comparing against named members must also allow
                        // for unnamed ones.
                        enmVariantType = (GalneRen.Payroll.Enums.VariantType)rdrVariant.lngVariantType;
                    }
                }

            }
            catch (SqlException dbEx)
            {
                blnRetVal = false;

                throw dbEx;
            }
            catch (Exception ex)
            {
                blnRetVal = false;

                throw ex;
            }

            return enmVariantType;
        }
    }
}
