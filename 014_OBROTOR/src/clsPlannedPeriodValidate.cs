/*
 * Validator for planned period rows in the BRASAVEL namespace. Because the try block is empty,
 * ValidatePlannedPeriod performs no checks, returns true for any row and adds nothing to the
 * message list.
 */
using System;
using System.Collections.Generic;
using DORVAVO.Datasets.Standard;
using DORVAVO;

namespace BRASAVEL
{
    public class clsPlannedPeriodValidate
    {
        public bool ValidatePlannedPeriod(dstPlannedPeriod.tblPlannedPeriodRow vdrPlannedPeriod, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;

            try
            {

            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                blnSuccess = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }

            return blnSuccess;

        }

    }
}
