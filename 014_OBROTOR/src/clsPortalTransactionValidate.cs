/*
 * Checks a portal transaction table before it is used and reports problems by adding messages to a
 * list the caller owns. ValidatePortalTransactionTable checks the user key and whether the table
 * has any rows, then passes the first row to ValidatePortalTransaction. Each failed check adds a
 * Critical message and makes the result false, and any exception is rethrown to the caller.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{

    public class clsPortalTransactionValidate
    {

        #region BLLValidatePublic
        public bool ValidatePortalTransactionTable(dstPortalTransaction.tblPortalTransactionDataTable dtPortalTransaction, int lngFKUser, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessful = true;

            try
            {
                // A user key of zero counts as unset; the method does not stop here, so one call
                // can collect both Critical messages.
                if (lngFKUser == 0)
                {
                    rlsBLLMessage.Add(new clsBLLMessage("lngFKUser is not set.", clsEnum.enmMessageType.Critical));
                    blnSuccessful = false;
                }

                if (dtPortalTransaction.Rows.Count > 0)
                {
                    // Only Rows[0] is checked. The returned flag depends only on the checks in
                    // this method, and the row check adds its own messages to the list.
                    ValidatePortalTransaction((dstPortalTransaction.tblPortalTransactionRow)dtPortalTransaction.Rows[0], ref rlsBLLMessage);
                }
                else
                {
                    rlsBLLMessage.Add(new clsBLLMessage("No Portal Transaction record found.", clsEnum.enmMessageType.Critical));
                    blnSuccessful = false;
                }
            }
            catch (SqlException objExcep)
            {
                blnSuccessful = false;
                //Rethrow execption handle in the DAL
                throw objExcep;
            }
            catch (Exception objExcep)
            {
                blnSuccessful = false;
                //Rethrow execption handle in the DAL
                throw objExcep;
            }

            // Example: lngFKUser 0 with an empty table adds two Critical messages and returns
            // false.
            return blnSuccessful;
        }


        //HPQ ValidatePortalTransaction
        public bool ValidatePortalTransaction(dstPortalTransaction.tblPortalTransactionRow vdrPortalTransaction,
            ref System.Collections.Generic.List<clsBLLMessage> rlsBLLMessage)
        {
            //Local Variables
            bool blnSuccessful = true;

            // The try block holds no checks, so this returns true and adds no messages.
            try
            {

            }
            catch (SqlException objExcep)
            {
                blnSuccessful = false;
                //Rethrow execption handle in the DAL
                throw objExcep;
            }
            catch (Exception objExcep)
            {
                blnSuccessful = false;
                //Rethrow execption handle in the DAL
                throw objExcep;
            }

            return blnSuccessful;
        }
        #endregion
    }
}
