/*
 * Reports whether a P38A correlation ID row is valid; the try block is empty, so
 * ValidateP38ACorrelationID returns true for any row, null included, and never reads the row.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO;
using System.Windows.Forms;

namespace BRASAVEL
{
    public class clsP38ACorrelationIDValidate
    {
        /// <summary>
        /// rlsBLLMessage is passed by ref so that messages can reach the caller, but nothing is
        /// appended to it here.
        /// </summary>
        public bool ValidateP38ACorrelationID(DORVAVO.Datasets.Standard.dstP38ACorrelationID.tblP38ACorrelationIDRow vdrP38ACorrelationID, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnResult = true;

            try
            {

            }
            catch (SqlException exc)
            {
                blnResult = false;
                throw exc;
            }
            catch (Exception ex)
            {
                blnResult = false;
                throw ex;
            }

            return blnResult;
        }
    }
}
