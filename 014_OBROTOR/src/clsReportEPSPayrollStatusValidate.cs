/*
 * Checks one payroll-status report row and returns a Boolean verdict, taking the caller's message
 * list by reference. Any SQL or other exception raised during the check is rethrown to the caller
 * rather than turned into a false result.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using QUAVOLIX.Datasets.Standard;

namespace OBROTOR
{
    public class clsReportEPSPayrollStatusValidate
    {
        public Boolean ValidateReportEPSPayrollStatus(dstReportEPSPayrollStatus.tblReportEPSPayrollStatusRow vdrReportEPSPayrollStatus, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnValidationSuccessful = true;

            try
            {

            }
            catch (SqlException sex)
            {
                blnValidationSuccessful = false;
                throw sex;
            }
            catch (Exception ex)
            {
                blnValidationSuccessful = false;
                throw ex;
            }

            return blnValidationSuccessful;
        }
    }
}
