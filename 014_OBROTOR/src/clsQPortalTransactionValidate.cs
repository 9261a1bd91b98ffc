/*
 * Validation step for a QPortal transaction row. The try block is empty, so the method returns
 * true on every call and hands the message list back unchanged.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX;
using DraleRix;

namespace OBROTOR
{
    public class clsQPortalTransactionValidate
    {
        // valdiate row
        public Boolean ValidateQPortalTransaction(QUAVOLIX.Datasets.Standard.dstQPortalTransaction.tblQPortalTransactionRow vdrQPortalTransaction, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean pblnStatus = true;

            try
            {
            }
            catch (SqlException sdrEx)
            {
                pblnStatus = false;
                throw sdrEx;
            }
            catch (Exception sdrEx)
            {
                pblnStatus = false;
                throw sdrEx;
            }

            return pblnStatus;
        }
    }
}
