using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using QUAVOLIX;
using DraleRix.Payroll.Enums;

namespace OBROTOR
{
    /// <summary>
    /// Business-layer access to Variant rows and to the payroll variant picked in the configuration
    /// table.
    /// </summary>
    public class clsVariant
    {
        //Gets the Variant Type set in the Configuration Table

        public VariantType GetVariantType()
        {
            bool blnRowsSelected = true;
            clsConfiguration objConfiguration = new clsConfiguration();
            Datasets.Standard.dstConfiguration.tblConfigurationDataTable dtConfiguration = new Datasets.Standard.dstConfiguration.tblConfigurationDataTable();
            Datasets.Standard.dstConfiguration.tblConfigurationRow drwConfiguration;
            // A second instance is created to do the lookup, and it holds no state of its own.
            clsVariant objVariant = new clsVariant();
            Datasets.Standard.dstVariant.tblVariantDataTable dtVariant = new Datasets.Standard.dstVariant.tblVariantDataTable();
            Datasets.Standard.dstVariant.tblVariantRow drwVariant;
            VariantType enmVariant = 0;

            try
            {
                blnRowsSelected = objConfiguration.GetConfigurationRows(ref dtConfiguration);

                if (blnRowsSelected)
                {
                    // Only the first configuration row is used, even when the table holds more
                    // than one.
                    drwConfiguration = (Datasets.Standard.dstConfiguration.tblConfigurationRow)dtConfiguration.Rows[0];
                    if (objVariant.GetVariantRow(drwConfiguration.lngFKVariant, ref dtVariant))
                    {
                        drwVariant = (Datasets.Standard.dstVariant.tblVariantRow)dtVariant.Rows[0];
                        enmVariant = (VariantType)drwVariant.lngVariantType;
                    }
                }
            }
            catch (SqlException SQLexc)
            {
                blnRowsSelected = false;
                //Throw the exception onto the Form to catch!
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRowsSelected = false;
                //Throw the exception onto the Form to catch!
                throw exc;
            }
            return enmVariant;
        }

        /// <summary>
        /// Gets a Variant by specifying the Variant Primary Key
        /// </summary>
        /// <param name="vintPK">Variant Primary Key</param>
        /// <param name="rdtVariant">Pass Variant DataTable by ref</param>
        /// <returns></returns>
        public bool GetVariantRow(int vintPK, ref Datasets.Standard.dstVariant.tblVariantDataTable rdtVariant)
        {
            bool blnRowSelected = true;
            clsDALVariant objDALVariant = new clsDALVariant();

            try
            {
                blnRowSelected = objDALVariant.SelectRow(vintPK, ref rdtVariant);
            }
            catch (SqlException SQLexc)
            {
                blnRowSelected = false;
                //Throw the exception onto the Form to catch!
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRowSelected = false;
                //Throw the exception onto the Form to catch!
                throw exc;
            }
            return blnRowSelected;
        }

        /// <summary>
        /// Gets all the Variants
        /// </summary>
        /// <param name="rdtVariant">Pass Variant DataTable by ref</param>
        /// <returns></returns>
        public bool GetVariantRows(ref Datasets.Standard.dstVariant.tblVariantDataTable rdtVariant)
        {
            bool blnRowsSelected = true;
            clsDALVariant objDALVariant = new clsDALVariant();
            try
            {
                blnRowsSelected = objDALVariant.SelectRows(ref rdtVariant);
            }
            catch (SqlException SQLexc)
            {
                blnRowsSelected = false;
                //Throw the exception onto the Form to catch!
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRowsSelected = false;
                //Throw the exception onto the Form to catch!
                throw exc;
            }
            return blnRowsSelected;
        }

        /// <summary>
        /// Deletes a Variant Row specifying the Primary Key
        /// </summary>
        /// <param name="vintPK">Variant Primary Key</param>
        /// <returns></returns>
        public bool DeleteVariantRow(int vintPK)
        {
            bool blnRowDeleted = true;
            clsDALVariant objDALVariant = new clsDALVariant();
            try
            {
                blnRowDeleted = objDALVariant.DeleteRow(vintPK);
            }
            catch (SqlException SQLexc)
            {
                blnRowDeleted = false;
                //Throw the exception onto the Form to catch!
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRowDeleted = false;
                //Throw the exception onto the Form to catch!
                throw exc;
            }
            return blnRowDeleted;
        }

        /// <summary>
        /// Deletes all Variant Rows
        /// </summary>
        /// <returns></returns>
        public bool DeleteVariantRows()
        {
            bool blnRowsDeleted = true;
            clsDALVariant objDALVariant = new clsDALVariant();
            try
            {
                blnRowsDeleted = objDALVariant.DeleteRows();
            }
            catch (SqlException SQLexc)
            {
                blnRowsDeleted = false;
                //Throw the exception onto the Form to catch!
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRowsDeleted = false;
                //Throw the exception onto the Form to catch!
                throw exc;
            }
            return blnRowsDeleted;
        }

        /// <summary>
        /// Insert a Variant Row from a DataRow
        /// </summary>
        /// <param name="vdrVariant">DataRow containing Variant</param>
        /// <param name="rintPKRowJustInserted">Pass an int by ref. If Successful the PK will be returned here</param>
        /// <param name="rlsBLLMessage">List of BLLMessages passed by ref</param>
        /// <returns>If Successful True, else False</returns>
        public bool InsertRow(Datasets.Standard.dstVariant.tblVariantRow vdrVariant, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRowInserted = true;
            clsDALVariant objDALVariant = new clsDALVariant();
            clsVariantValidate objVariantValidate = new clsVariantValidate();
            try
            {
                if (objVariantValidate.ValidateVariant(vdrVariant, ref rlsBLLMessage))
                {
                    blnRowInserted = objDALVariant.InsertRow(vdrVariant, ref rintPKRowJustInserted);
                }
                else
                {
                    blnRowInserted = false;
                }
            }
            catch (SqlException SQLexc)
            {
                blnRowInserted = false;
                //Throw the exception onto the Form to catch!
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRowInserted = false;
                //Throw the exception onto the Form to catch!
                throw exc;
            }
            return blnRowInserted;
        }
        /// <summary>
        /// Insert a Variant Row from a DataRow
        /// </summary>
        /// <param name="vdrVariant">DataRow containing Variant</param>
        /// <param name="rintPKRowJustInserted">Pass an int by ref. If Successful the PK will be returned here</param>
        /// <param name="rlsBLLMessage">List of BLLMessages passed by ref</param>
        /// <param name="rcnn">Connection</param>
        /// <param name="rtrn">Transaction</param>
        /// <returns>If Successful True, else False</returns>
        public bool InsertRow(Datasets.Standard.dstVariant.tblVariantRow vdrVariant, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRowInserted = true;
            clsDALVariant objDALVariant = new clsDALVariant();
            clsVariantValidate objVariantValidate = new clsVariantValidate();
            try
            {
                if (objVariantValidate.ValidateVariant(vdrVariant, ref rlsBLLMessage))
                {
                    blnRowInserted = objDALVariant.InsertRow(vdrVariant, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRowInserted = false;
                }
            }
            catch (SqlException SQLexc)
            {
                blnRowInserted = false;
                //Throw the exception onto the Form to catch!
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRowInserted = false;
                //Throw the exception onto the Form to catch!
                throw exc;
            }
            return blnRowInserted;
        }

        /// <summary>
        /// Updates a Variant Row from a DataRow
        /// </summary>
        /// <param name="vdrVariant">DataRow containing Variant</param>
        /// <param name="rlsBLLMessage">List of BLLMessage passed by Ref</param>
        /// <returns>If Successful True, Else False</returns>
        public bool UpdateRow(Datasets.Standard.dstVariant.tblVariantRow vdrVariant, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRowUpdated = true;
            clsDALVariant objDALVariant = new clsDALVariant();
            clsVariantValidate objVariantValidate = new clsVariantValidate();
            try
            {
                if (objVariantValidate.ValidateVariant(vdrVariant, ref rlsBLLMessage))
                {
                    blnRowUpdated = objDALVariant.UpdateRow(vdrVariant);
                }
                else
                {
                    blnRowUpdated = false;
                }
            }
            catch (SqlException SQLexc)
            {
                blnRowUpdated = false;
                //Throw the exception onto the Form to catch!
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRowUpdated = false;
                //Throw the exception onto the Form to catch!
                throw exc;
            }
            return blnRowUpdated;
        }
        /// <summary>
        /// Updates a Variant Row from a DataRow
        /// </summary>
        /// <param name="vdrVariant">DataRow containing Variant</param>
        /// <param name="rlsBLLMessage">List of BLLMessage passed by Ref</param>
        /// <param name="rcnn">Connection</param>
        /// <param name="rtrn">Transaction</param>
        /// <returns>If Successful True, Else False</returns>
        public bool UpdateRow(Datasets.Standard.dstVariant.tblVariantRow vdrVariant, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRowUpdated = true;
            clsDALVariant objDALVariant = new clsDALVariant();
            clsVariantValidate objVariantValidate = new clsVariantValidate();
            try
            {
                if (objVariantValidate.ValidateVariant(vdrVariant, ref rlsBLLMessage))
                {
                    blnRowUpdated = objDALVariant.UpdateRow(vdrVariant, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRowUpdated = false;
                }
            }
            catch (SqlException SQLexc)
            {
                blnRowUpdated = false;
                //Throw the exception onto the Form to catch!
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRowUpdated = false;
                //Throw the exception onto the Form to catch!
                throw exc;
            }
            return blnRowUpdated;
        }

        /// <summary>
        /// Save Variant (update if PK > 0 else Insert)
        /// </summary>
        /// <param name="vdrVariant">DataRow</param>
        /// <param name="rintPKRowJustInserted">Pass an int by ref. If Successful the PK will be returned here</param>
        /// <param name="rlsBLLMessage">List of BLLMessages</param>
        /// <returns></returns>
        public bool SaveRow(Datasets.Standard.dstVariant.tblVariantRow vdrVariant, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRowSaved = true;
            clsDALVariant objDALVariant = new clsDALVariant();
            try
            {
                // A positive lngPKVariant means update. Zero or below means insert, and the new
                // key is returned through rintPKRowJustInserted.
                if (!new clsVariantValidate().ValidateVariant(vdrVariant, ref rlsBLLMessage))
                {
                    blnRowSaved = false;
                }
                else if (vdrVariant.lngPKVariant > 0)
                {
                    blnRowSaved = objDALVariant.UpdateRow(vdrVariant);
                }
                else
                {
                    blnRowSaved = objDALVariant.InsertRow(vdrVariant, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException SQLexc)
            {
                blnRowSaved = false;
                //Throw the exception onto the Form to catch!;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRowSaved = false;
                //Throw the exception onto the Form to catch!;;
                throw exc;
            }
            return blnRowSaved;
        }
        /// <summary>
        /// Save Variant (update if PK > 0 else Insert)
        /// </summary>
        /// <param name="vdrVariant">DataRow</param>
        /// <param name="rintPKRowJustInserted">Pass an int by ref. If Successful the PK will be returned here</param>
        /// <param name="rlsBLLMessage">List of BLLMessages</param>
        /// <param name="rcnn">Connection</param>
        /// <param name="rtrn">Transaction</param>
        /// <returns></returns>
        public bool SaveRow(Datasets.Standard.dstVariant.tblVariantRow vdrVariant, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnRowSaved = true;
            clsDALVariant objDALVariant = new clsDALVariant();
            try
            {
                if (!new clsVariantValidate().ValidateVariant(vdrVariant, ref rlsBLLMessage))
                {
                    blnRowSaved = false;
                }
                else if (vdrVariant.lngPKVariant > 0)
                {
                    blnRowSaved = objDALVariant.UpdateRow(vdrVariant, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRowSaved = objDALVariant.InsertRow(vdrVariant, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException SQLexc)
            {
                blnRowSaved = false;
                //Throw the exception onto the Form to catch!;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRowSaved = false;
                //Throw the exception onto the Form to catch!;;
                throw exc;
            }
            return blnRowSaved;
        }
    }
}
