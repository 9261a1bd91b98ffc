/*
 * Gives notifications rows a validation entry point: ValidateNotifications returns true whatever
 * row it is passed, including null, and leaves the message list unchanged.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Windows.Forms;

using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    public class clsNotificationsValidate
    {
        public bool ValidateNotifications(dstNotifications.tblNotificationsRow vdrNotifications, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSucceeded = true;  

            try
            {
                // The flag is never cleared, so callers always receive true here.
                return blnSucceeded;

            }
            catch (SqlException SQLexc)
            {
                throw SQLexc;
            }
            catch (Exception exc)
            {
                throw exc;
            }
        }
    }
}
