/*
 * Checks a credential bureau row by looking only at the message list: if rlsBLLMessage already
 * holds any message, the result is false, whatever the row contains.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    public class clsCredentialBureauValidate
    {

        public Boolean ValidateCredentialBureau(dstCredentialBureau.tblCredentialBureauRow vdrCredentialBureau, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnRecordStatus = true;

            try
            {

                // For example, a list holding two messages from earlier checks gives false, while
                // an empty list gives true. A null list throws here, and the catch rethrows it.
                if (rlsBLLMessage.Count > 0)
                {
                    blnRecordStatus = false;
                }
            }
            catch (SqlException ex)
            {

                blnRecordStatus = false;
                throw ex;
            }
            catch (Exception ex)
            {

                blnRecordStatus = false;
                throw ex;
            }

            return blnRecordStatus;

        }
    }
}
