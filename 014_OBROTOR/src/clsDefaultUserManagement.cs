/*
 * Business-layer wrapper for the default-user-management table. Each public method creates its own
 * clsDALDefaultUserManagement, and for writes also a clsDefaultUserManagementValidate, then
 * forwards the call, so nothing is kept between calls. Inserts and updates run the validator first
 * and reach the data layer only when it passes. SaveRow picks insert or update from the row's
 * primary key. Each write has an overload that takes an open SqlConnection and SqlTransaction and
 * passes them straight through, so several saves can share one transaction that the caller
 * controls. Every catch rethrows, so a false result comes from the validator or the data layer,
 * never from an exception.
 */
using System;
using System.Collections.Generic;

using System.Windows.Forms;

using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    /// <summary>
    /// Has no fields, so any instance behaves the same and can be created per use; every method
    /// builds the data-layer and validator objects it needs.
    /// </summary>
    public class clsDefaultUserManagement
    {
        #region Default settings

        /// <summary>
        /// Sets some default values for new row.
        /// </summary>
        /// <param name="rdrDefaultUserManagement">Data row to set.</param>
        /// <returns>Boolean value, true = success or false = failure.</returns>
        public bool SetRowDefaults(ref dstDefaultUserManagement.tblDefaultUserManagementRow rdrDefaultUserManagement)
        {
            bool blnRV = true;

            try
            {
                // All fourteen flags start false, so a new row grants nothing until a flag is
                // switched on. The primary key is not touched here, so SaveRow's insert-or-update
                // choice depends on whatever key the row already carries.
                rdrDefaultUserManagement.blnChangeEmployee = false;

                rdrDefaultUserManagement.blnDeleteEmployee = false;

                rdrDefaultUserManagement.blnViewEmployee = false;

                rdrDefaultUserManagement.blnBackProcessEmployee = false;

                rdrDefaultUserManagement.blnViewCompany = false;

                rdrDefaultUserManagement.blnChangeCompany = false;

                rdrDefaultUserManagement.blnFBI = false;

                rdrDefaultUserManagement.blnSupervisor = false;

                rdrDefaultUserManagement.blnAllowPayrollMode = false;

                rdrDefaultUserManagement.blnShowReportSelection = false;

                rdrDefaultUserManagement.blnCreateCompanies = false;

                rdrDefaultUserManagement.blnBackupAllowed = false;

                rdrDefaultUserManagement.blnHideBulletinMsg = false;

                rdrDefaultUserManagement.blnProcessPortalUpdates = false;
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRV = false;
                // The exception goes back to the caller; leaving through the throw means the
                // method returns no value at all in this case.
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRV = false;
                throw exc;
            }

            return blnRV;
        }

        #endregion

        #region Data Methods

        /// <summary>
        /// Hands key vintPK and the table to the data layer's SelectRow. The table is passed by
        /// reference so the data layer can fill or replace it, and the returned flag is SelectRow's
        /// own.
        /// </summary>
        public bool GetDefaultUserManagementRow(int vintPK, ref dstDefaultUserManagement.tblDefaultUserManagementDataTable rdtDefaultUserManagement)
        {
            bool blnRV = true;
            clsDALDefaultUserManagement objDALDefaultUserManagement = new clsDALDefaultUserManagement();

            try
            {
                blnRV = objDALDefaultUserManagement.SelectRow(vintPK, ref rdtDefaultUserManagement);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRV = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRV = false;
                throw exc;
            }

            return blnRV;
        }

        /// <summary>
        /// Same pattern as GetDefaultUserManagementRow but with no key, forwarding to SelectRows.
        /// </summary>
        public bool GetDefaultUserManagementRows(ref dstDefaultUserManagement.tblDefaultUserManagementDataTable rdtDefaultUserManagement)
        {
            bool blnRV = true;
            clsDALDefaultUserManagement objDALDefaultUserManagement = new clsDALDefaultUserManagement();

            try
            {
                blnRV = objDALDefaultUserManagement.SelectRows(ref rdtDefaultUserManagement);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRV = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRV = false;
                throw exc;
            }

            return blnRV;
        }

        /// <summary>
        /// Forwards the delete of key vintPK to DeleteRow and returns its flag; SQL errors reach
        /// the caller as exceptions, not as false.
        /// </summary>
        public bool DeleteDefaultUserManagementRow(int vintPK)
        {
            bool blnRV = true;
            clsDALDefaultUserManagement objDALDefaultUserManagement = new clsDALDefaultUserManagement();

            try
            {
                blnRV = objDALDefaultUserManagement.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRV = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRV = false;
                throw exc;
            }

            return blnRV;
        }

        /// <summary>
        /// Passes no key or filter, so the scope of the delete is whatever the data layer's
        /// DeleteRows covers.
        /// </summary>
        public bool DeleteDefaultUserManagementRows()
        {
            bool blnRV = true;
            clsDALDefaultUserManagement objDALDefaultUserManagement = new clsDALDefaultUserManagement();

            try
            {
                blnRV = objDALDefaultUserManagement.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRV = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRV = false;
                throw exc;
            }

            return blnRV;
        }

        #endregion

        #region Business Logic Methods

        /// <summary>
        /// The validator sees the row and the message list first. Only on true does the data layer
        /// insert the row and write the new key into rintPKRowJustInserted. On a failed validation
        /// the data layer is never called, the key variable keeps its incoming value, and false is
        /// returned.
        /// </summary>
        public bool InsertRow(dstDefaultUserManagement.tblDefaultUserManagementRow vdrDefaultUserManagement, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRV = true;
            clsDALDefaultUserManagement objDALDefaultUserManagement = new clsDALDefaultUserManagement();
            clsDefaultUserManagementValidate objDefaultUserManagementValidate = new clsDefaultUserManagementValidate();

            try
            {
                if (objDefaultUserManagementValidate.ValidateDefaultUserManagement(vdrDefaultUserManagement, ref rlsBLLMessage))
                {
                    blnRV = objDALDefaultUserManagement.InsertRow(vdrDefaultUserManagement, ref rintPKRowJustInserted);
                }
                else
                {
                    blnRV = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRV = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRV = false;
                throw exc;
            }

            return blnRV;
        }

        /// <summary>
        /// Transactional version of the insert above. rcnn and rtrn are handed on by reference
        /// unchanged, and nothing here opens, commits or rolls back, so the caller opens the
        /// connection, begins the transaction and finishes it after all related saves.
        /// </summary>
        public bool InsertRow(dstDefaultUserManagement.tblDefaultUserManagementRow vdrDefaultUserManagement, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRV = true;
            clsDALDefaultUserManagement objDALDefaultUserManagement = new clsDALDefaultUserManagement();
            clsDefaultUserManagementValidate objDefaultUserManagementValidate = new clsDefaultUserManagementValidate();

            try
            {
                if (objDefaultUserManagementValidate.ValidateDefaultUserManagement(vdrDefaultUserManagement, ref rlsBLLMessage))
                {
                    blnRV = objDALDefaultUserManagement.InsertRow(vdrDefaultUserManagement, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRV = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRV = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRV = false;
                throw exc;
            }

            return blnRV;
        }

        /// <summary>
        /// Update counterpart of InsertRow: the same validator runs, and UpdateRow is reached only
        /// when it passes. No key output is needed because the row already carries its key.
        /// </summary>
        public bool UpdateRow(dstDefaultUserManagement.tblDefaultUserManagementRow vdrDefaultUserManagement, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRV = true;
            clsDALDefaultUserManagement objDALDefaultUserManagement = new clsDALDefaultUserManagement();
            clsDefaultUserManagementValidate objDefaultUserManagementValidate = new clsDefaultUserManagementValidate();

            try
            {
                if (objDefaultUserManagementValidate.ValidateDefaultUserManagement(vdrDefaultUserManagement, ref rlsBLLMessage))
                {
                    blnRV = objDALDefaultUserManagement.UpdateRow(vdrDefaultUserManagement);
                }
                else
                {
                    blnRV = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRV = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRV = false;
                throw exc;
            }

            return blnRV;
        }

        /// <summary>
        /// Transactional update; the connection and transaction pass straight through, as in the
        /// transactional InsertRow.
        /// </summary>
        public bool UpdateRow(dstDefaultUserManagement.tblDefaultUserManagementRow vdrDefaultUserManagement, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRV = true;
            clsDALDefaultUserManagement objDALDefaultUserManagement = new clsDALDefaultUserManagement();
            clsDefaultUserManagementValidate objDefaultUserManagementValidate = new clsDefaultUserManagementValidate();

            try
            {
                if (objDefaultUserManagementValidate.ValidateDefaultUserManagement(vdrDefaultUserManagement, ref rlsBLLMessage))
                {
                    blnRV = objDALDefaultUserManagement.UpdateRow(vdrDefaultUserManagement, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRV = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRV = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRV = false;
                throw exc;
            }

            return blnRV;
        }

        /// <summary>
        /// Chooses the operation from the row's key. A positive lngPKDefaultUserManagement means an
        /// existing record; zero or a negative value means a new one. For example, a row with key 0
        /// is inserted and its new key lands in rintPKRowJustInserted. A row with key 25 is
        /// updated, and rintPKRowJustInserted stays as the caller passed it.
        /// </summary>
        public bool SaveRow(dstDefaultUserManagement.tblDefaultUserManagementRow vdrDefaultUserManagement, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRV = true;

            try
            {
                if (vdrDefaultUserManagement.lngPKDefaultUserManagement > 0)
                {
                    blnRV = this.UpdateRow(vdrDefaultUserManagement, ref rlsBLLMessage);
                }
                else
                {
                    blnRV = this.InsertRow(vdrDefaultUserManagement, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRV = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRV = false;
                throw exc;
            }

            return blnRV;
        }

        /// <summary>
        /// Same key test as the SaveRow above. Both branches go to the transactional UpdateRow or
        /// InsertRow, so either write runs on the caller's connection and transaction.
        /// </summary>
        public bool SaveRow(dstDefaultUserManagement.tblDefaultUserManagementRow vdrDefaultUserManagement, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRV = true;
            try
            {
                if (vdrDefaultUserManagement.lngPKDefaultUserManagement > 0)
                {
                    blnRV = this.UpdateRow(vdrDefaultUserManagement, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnRV = this.InsertRow(vdrDefaultUserManagement, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnRV = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnRV = false;
                throw exc;
            }

            return blnRV;
        }

        #endregion

    }
}
