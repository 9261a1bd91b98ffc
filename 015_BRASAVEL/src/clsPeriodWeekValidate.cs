/*
 * ValidatePeriodWeek reports whether a period-week row passes validation; with an empty try block
 * it returns true for every row, null included, and adds no messages.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO;
using System.Windows.Forms;

namespace BRASAVEL
{
    public class clsPeriodWeekValidate
    {
        /// <summary>
        /// The row is never dereferenced, so passing null cannot throw here.
        /// </summary>
        public bool ValidatePeriodWeek(DORVAVO.Datasets.Standard.dstPeriodWeek.tblPeriodWeekRow vdrPeriodWeek, ref List<clsBLLMessage> rlsBLLMessage)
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
