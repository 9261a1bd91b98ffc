/*
 * Checks a pension-fund-to-credential row and reports the outcome as a bool plus messages. The try
 * block holds no statements, so every call returns true, and neither the row nor the message list
 * is read or changed.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using OBROTOR.Classes.WebAPI.Responses;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    public class clsPensionFundtoCredentialValidate
    {


        #region "Public Functions"

        public bool ValidatePensionFundtoCredential(dstPensionFundtoCredential.tblPensionFundtoCredentialRow vdrPensionFundtoCredential, ref List<clsBLLMessage> rlsBLLMessage)
        {

            bool blnSucessfulOperation = true;

            try
            {



            }
            catch (SqlException ex)
            {
                blnSucessfulOperation = false;
                throw ex;

            }
            catch (Exception ex)
            {
                blnSucessfulOperation = false;
                throw ex;

            }

            return blnSucessfulOperation;
        }

        #endregion




    }
}
