/*
 * Validates a notifications row before it is written, returning a success flag and collecting
 * messages in the caller's list; the try block holds no checks, so every row passes and the list
 * stays unchanged.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX.Datasets.Standard.dstNotificationsTableAdapters;

namespace OBROTOR
{
    public class clsNotificationsValidate
    {
        public bool ValidateNotifications(QUAVOLIX.Datasets.Standard.dstNotifications.tblNotificationsRow vdrNotifications, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccessfull = true;
            try
            {
            }
            catch (System.Data.SqlClient.SqlException sqlExp)
            {
                blnSuccessfull = false;
                throw sqlExp;
            }
            catch (System.Exception exp)
            {
                blnSuccessfull = false;
                throw exp;
            }
            return blnSuccessfull;
        }
    }
}
