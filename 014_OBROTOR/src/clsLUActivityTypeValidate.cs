/*
 * Validates an activity-type row, returning a success flag and collecting any validation messages
 * in the caller's list. Database and other exceptions are rethrown after the flag is cleared.
 */
using System;
using System.Collections.Generic;

using DORVAVO;
using DORVAVO.Datasets.Standard;
using System.Data.SqlClient;

using GalneRen;


namespace BRASAVEL {
    public class clsLUActivityTypeValidate {

        public bool ValidateLUActivityType(dstLUActivityType.tblLUActivityTypeRow vdrLUActivityType, ref List<clsBLLMessage> rlsBLLMessage) {
            bool blnSuccess = true;

            try
            {

            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }

            return blnSuccess;
        }
    }
}
