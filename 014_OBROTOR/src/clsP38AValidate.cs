 /*
  * Validates one tblP38A row before it is saved: true lets the save go ahead, and messages go into
  * the caller's rlsBLLMessage list.
  */
 using System;
using System.Collections.Generic;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    public class clsP38AValidate
    {
        //VALIDATION CODE FOR TABLE tblP38A
        public bool ValidateP38A(dstP38A.tblP38ARow vdrP38A
            , ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;

            try
            {


            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (System.Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            // With the try block as it stands, this is always true.
            return blnSuccess;
        }
    }
}
