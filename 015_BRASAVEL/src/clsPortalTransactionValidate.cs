using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using System.Transactions;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using Newtonsoft.Json.Linq;


namespace BRASAVEL
{
    /// <summary>
    /// ValidatePortalTransaction class is created to validate all datarows from the table tblPortalTransaction.
    /// </summary>
    public class clsPortalTransactionValidate
    {

        #region METHODS
        /// <summary>
        /// Adds a Critical message and returns false when lngFKUser is zero or the table has no
        /// rows; both checks run, so both messages can appear together.
        /// </summary>
        public bool ValidatePortalTransactionTable(dstPortalTransaction.tblPortalTransactionDataTable dtPortalTransaction, int lngFKUser, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;

            try
            {
                if (lngFKUser == 0)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("lngFKUser is not set.", clsEnum.enmMessageType.Critical));
                    blnSuccess = false;
                }

                // Only the first row is validated, and the bool it returns is discarded, so any
                // failure it reports does not change blnSuccess here.
                if (dtPortalTransaction.Rows.Count > 0)
                    ValidatePortalTransaction((dstPortalTransaction.tblPortalTransactionRow)dtPortalTransaction.Rows[0], ref rlsBLLMessage);
                else
                {
                    rlsBLLMessage.Add(new clsBLLMessage("No Portal Transaction record found.", clsEnum.enmMessageType.Critical));
                    blnSuccess = false;
                }
            }

            catch (SqlException Ex)
            {
                // pass the exception up the call stack
                blnSuccess = false;
                throw Ex;
            }

            catch (Exception Ex)
            {
                // pass the exception up the call stack
                blnSuccess = false;
                throw Ex;
            }

            return blnSuccess;
        }

        /// <summary>
        /// The row is not examined, so this always returns true and adds no message.
        /// </summary>
        public bool ValidatePortalTransaction(dstPortalTransaction.tblPortalTransactionRow vdrPortalTransaction, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            try
            {

            }

            catch (SqlException Ex)
            {
                // pass the exception up the call stack
                blnSuccess = false;
                throw Ex;
            }

            catch (Exception Ex)
            {
                // pass the exception up the call stack
                blnSuccess = false;
                throw Ex;
            }

            return blnSuccess;
        }
        #endregion
    } // end of class clsPortalTransactionValidate
} // end of namespace BRASAVEL
