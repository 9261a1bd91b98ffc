/*
 * Validates a department costing row in the same shape as the other validators, a boolean result
 * plus messages appended to the caller's list; no rule is checked, so it returns true and adds no
 * message.
 */
using System;
using System.Collections.Generic;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;
using System.Data.SqlClient;

namespace OBROTOR
{
    public class clsDepartmentCostingValidate
    {
        #region Public Procedures
        public bool ValidateDepartmentCosting(dstDepartmentCosting.tblDepartmentCostingRow vdrDepartmentCosting, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            try
            {
                //none
            }
            catch (SqlException e)
            {
                blnReturn = false;
                throw e;

            }
            catch (Exception e)
            {
                blnReturn = false;
                throw e;
            }
            return blnReturn;
        }
        #endregion
    }

}
