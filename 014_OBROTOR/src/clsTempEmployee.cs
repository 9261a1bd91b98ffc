/*
 * Business-layer front for tblTempEmployee rows. Each read, delete, insert and update creates its
 * own DORVAVO.clsDALTempEmployee and returns its bool. Insert and update first pass the row to
 * clsTempEmployeeValidate.ValidateTempEmployee and reach the DAL only when it returns true.
 * SaveRow splits on lngPKTempEmployee and goes straight to the DAL, so that path runs no
 * validation. There are no fields, so calls share no state, and the transactional overloads
 * forward a caller's SqlConnection and SqlTransaction without committing or rolling back.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
// Wraps the tblTempEmployee data table and has methods for Create, Read, Update, Delete (CRUD) operations
namespace BRASAVEL
{
    public class clsTempEmployee
    {
        #region Property Methods

        /// <summary>
        /// Reads one row by vintPK into rdtTempEmployee. The ref lets any table the DAL assigns
        /// reach the caller, and the result is the DAL's bool.
        /// </summary>
        public bool GetTempEmployeeRow(int vintPK,
                                    ref DORVAVO.Datasets.Standard.dstTempEmployee.tblTempEmployeeDataTable rdtTempEmployee)
        {
            bool lblnSuccessful = true;
            DORVAVO.clsDALTempEmployee lobjDALTempEmployee = new DORVAVO.clsDALTempEmployee();
            // Both catch blocks rethrow, so every exception reaches the caller and a false return
            // means only that the DAL reported false.
            try
            {
                lblnSuccessful = lobjDALTempEmployee.SelectRow(vintPK, ref rdtTempEmployee);
            }
            catch (SqlException e)
            {
                lblnSuccessful = false;
                throw e;
            }
            catch (Exception e)
            {
                lblnSuccessful = false;
                throw e;
            }
            return lblnSuccessful;
        }

        /// <summary>
        /// Loads all rows SelectRows returns, with no filter applied here; the bool is the DAL's.
        /// </summary>
        public bool GetTempEmployeeRows(ref DORVAVO.Datasets.Standard.dstTempEmployee.tblTempEmployeeDataTable rdtTempEmployee)
        {
            bool lblnSuccessful = true;
            DORVAVO.clsDALTempEmployee lobjDALTempEmployee = new DORVAVO.clsDALTempEmployee();
            try
            {
                lblnSuccessful = lobjDALTempEmployee.SelectRows(ref rdtTempEmployee);
            }
            catch (SqlException e)
            {
                lblnSuccessful = false;
                throw e;
            }
            catch (Exception e)
            {
                lblnSuccessful = false;
                throw e;
            }
            return lblnSuccessful;
        }

        /// <summary>
        /// Deletes one row by key with no check on vintPK, so 0 or negative keys are passed to the
        /// DAL as they are.
        /// </summary>
        public bool DeleteTempEmployeeRow(int vintPK)
        {
            bool lblnSuccessful = true;
            DORVAVO.clsDALTempEmployee lobjDALTempEmployee = new DORVAVO.clsDALTempEmployee();
            try
            {

                lblnSuccessful = lobjDALTempEmployee.DeleteRow(vintPK);
            }
            catch (SqlException e)
            {
                lblnSuccessful = false;
                throw e;
            }
            catch (Exception e)
            {
                lblnSuccessful = false;
                throw e;
            }
            return lblnSuccessful;
        }

        /// <summary>
        /// DeleteRows takes no key and runs outside any caller transaction, because this class has
        /// no transactional delete.
        /// </summary>
        public bool DeleteTempEmployeeRows()
        {
            bool lblnSuccessful = true;
            DORVAVO.clsDALTempEmployee lobjDALTempEmployee = new DORVAVO.clsDALTempEmployee();
            try
            {
                lblnSuccessful = lobjDALTempEmployee.DeleteRows();
            }
            catch (SqlException e)
            {
                lblnSuccessful = false;
                throw e;
            }
            catch (Exception e)
            {
                lblnSuccessful = false;
                throw e;
            }
            return lblnSuccessful;
        }

        #endregion
        #region Insert

        /// <summary>
        /// Validation gates the insert. A false from ValidateTempEmployee returns false with no DAL
        /// call, leaving rintPKRowJustInserted as the caller set it and the validator's messages in
        /// rlsBLLMessage.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstTempEmployee.tblTempEmployeeRow vdrTempEmployee,
                              ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool lblnSuccessful = true;
            DORVAVO.clsDALTempEmployee lobjDALTempEmployee = new DORVAVO.clsDALTempEmployee();
            clsTempEmployeeValidate lobjTempEmployeeValidate = new clsTempEmployeeValidate();
            try
            {
                if (lobjTempEmployeeValidate.ValidateTempEmployee(vdrTempEmployee, ref rlsBLLMessage))
                {
                    // Only this branch passes rintPKRowJustInserted on; it goes by ref so the
                    // DAL's value for it reaches the caller.
                    lblnSuccessful = lobjDALTempEmployee.InsertRow(vdrTempEmployee, ref rintPKRowJustInserted);
                }
                else
                {
                    lblnSuccessful = false;
                }
            }
            catch (SqlException e)
            {
                lblnSuccessful = false;
                throw e;
            }
            catch (Exception e)
            {
                lblnSuccessful = false;
                throw e;
            }
            return lblnSuccessful;
        }

        /// <summary>
        /// Transactional insert. rcnn and rtrn go by ref to the DAL, and this class leaves
        /// committing or rolling back to the caller, including after a false return.
        /// </summary>
        public bool InsertRow(DORVAVO.Datasets.Standard.dstTempEmployee.tblTempEmployeeRow vdrTempEmployee,
                              ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,
                              ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool lblnSuccessful = true;
            DORVAVO.clsDALTempEmployee lobjDALTempEmployee = new DORVAVO.clsDALTempEmployee();
            clsTempEmployeeValidate lobjTempEmployeeValidate = new clsTempEmployeeValidate();
            try
            {
                if (lobjTempEmployeeValidate.ValidateTempEmployee(vdrTempEmployee, ref rlsBLLMessage))
                {
                    lblnSuccessful = lobjDALTempEmployee.InsertRow(vdrTempEmployee, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    lblnSuccessful = false;
                }
            }
            catch (SqlException e)
            {
                lblnSuccessful = false;
                throw e;
            }
            catch (Exception e)
            {
                lblnSuccessful = false;
                throw e;
            }
            return lblnSuccessful;
        }

        #endregion

        #region Update

        /// <summary>
        /// Validate-then-update with no separate key argument; the DAL receives only the row, and a
        /// failed check means no database call.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstTempEmployee.tblTempEmployeeRow vdrTempEmployee,
                              ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool lblnSuccessful = true;
            DORVAVO.clsDALTempEmployee lobjDALTempEmployee = new DORVAVO.clsDALTempEmployee();
            clsTempEmployeeValidate lobjTempEmployeeValidate = new clsTempEmployeeValidate();
            try
            {

                if (lobjTempEmployeeValidate.ValidateTempEmployee(vdrTempEmployee, ref rlsBLLMessage))
                {
                    lblnSuccessful = lobjDALTempEmployee.UpdateRow(vdrTempEmployee);
                }
                else
                {
                    lblnSuccessful = false;
                }
            }
            catch (SqlException e)
            {
                lblnSuccessful = false;
                throw e;
            }
            catch (Exception e)
            {
                lblnSuccessful = false;
                throw e;
            }
            return lblnSuccessful;
        }

        /// <summary>
        /// Transactional update with the same gate. A validation failure returns before rcnn or
        /// rtrn are used.
        /// </summary>
        public bool UpdateRow(DORVAVO.Datasets.Standard.dstTempEmployee.tblTempEmployeeRow vdrTempEmployee, ref List<clsBLLMessage> rlsBLLMessage,
                              ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool lblnSuccessful = true;
            DORVAVO.clsDALTempEmployee lobjDALTempEmployee = new DORVAVO.clsDALTempEmployee();
            clsTempEmployeeValidate lobjTempEmployeeValidate = new clsTempEmployeeValidate();
            try
            {

                if (lobjTempEmployeeValidate.ValidateTempEmployee(vdrTempEmployee, ref rlsBLLMessage))
                {
                    lblnSuccessful = lobjDALTempEmployee.UpdateRow(vdrTempEmployee, ref rcnn, ref rtrn);
                }
                else
                {
                    lblnSuccessful = false;
                }
            }
            catch (SqlException e)
            {
                lblnSuccessful = false;
                throw e;
            }
            catch (Exception e)
            {
                lblnSuccessful = false;
                throw e;
            }
            return lblnSuccessful;
        }

        #endregion

        #region Save

        /// <summary>
        /// Updates when lngPKTempEmployee is above zero, else inserts: key 5 updates, and 0 or -3
        /// inserts. Both branches call the DAL directly, so ValidateTempEmployee never runs here
        /// and rlsBLLMessage goes unused; validation happens only through InsertRow or UpdateRow.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstTempEmployee.tblTempEmployeeRow vdrTempEmployee,
                            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool lblnSuccessful = true;
            DORVAVO.clsDALTempEmployee lobjDALTempEmployee = new DORVAVO.clsDALTempEmployee();
            try
            {

                if (vdrTempEmployee.lngPKTempEmployee > 0)
                {
                    // rintPKRowJustInserted is not passed on this branch, so after an update it
                    // keeps its incoming value.
                    lblnSuccessful = lobjDALTempEmployee.UpdateRow(vdrTempEmployee);
                }
                else
                {
                    lblnSuccessful = lobjDALTempEmployee.InsertRow(vdrTempEmployee, ref rintPKRowJustInserted);
                }

            }
            catch (SqlException e)
            {
                lblnSuccessful = false;
                throw e;
            }
            catch (Exception e)
            {
                lblnSuccessful = false;
                throw e;
            }
            return lblnSuccessful;
        }

        /// <summary>
        /// Transactional SaveRow with the same key split and no validation. rcnn and rtrn are
        /// forwarded on both branches, so either write joins the caller's transaction, which this
        /// method does not commit or roll back.
        /// </summary>
        public bool SaveRow(DORVAVO.Datasets.Standard.dstTempEmployee.tblTempEmployeeRow vdrTempEmployee,
                            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,
                            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool lblnSuccessful = true;
            DORVAVO.clsDALTempEmployee lobjDALTempEmployee = new DORVAVO.clsDALTempEmployee();
            try
            {
                if (vdrTempEmployee.lngPKTempEmployee > 0)
                {
                    lblnSuccessful = lobjDALTempEmployee.UpdateRow(vdrTempEmployee, ref rcnn, ref rtrn);
                }
                else
                {
                    lblnSuccessful = lobjDALTempEmployee.InsertRow(vdrTempEmployee, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException e)
            {
                lblnSuccessful = false;
                throw e;
            }
            catch (Exception e)
            {
                lblnSuccessful = false;
                throw e;
            }
            return lblnSuccessful;
        }

        #endregion Save
    }
}
