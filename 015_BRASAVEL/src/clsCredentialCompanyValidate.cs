/*
 * Checks a credential company row by looking only at rlsBLLMessage. It returns false if the list
 * already holds any message when called, and true otherwise, so messages left by earlier checks in
 * the same list make this one fail too. The row itself is not read.
 */
#region Imports
using System;
using System.Collections.Generic;

using GalneRen;

using DORVAVO.Datasets.Standard;
#endregion

namespace BRASAVEL
{
    public class clsCredentialCompanyValidate
    {
        #region Functions

        public bool ValidateCredentialCompany(dstCredentialCompany.tblCredentialCompanyRow vdrCredentialCompany, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;

            try
            {
                if (rlsBLLMessage.Count > 0)
                {
                    blnResult = false;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLExc)
            {
                blnResult = false;
                throw SQLExc;
            }
            catch (Exception Exc)
            {
                blnResult = false;
                throw Exc;
            }

            return blnResult;

        }
        #endregion
    }
}
