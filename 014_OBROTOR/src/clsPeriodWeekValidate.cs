/*
 * Offers a period-week validation step shaped like the other business-layer checks: it returns a
 * bool, takes the caller's message list by ref, and both catch blocks set false and then rethrow.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
namespace OBROTOR
{
    public class clsPeriodWeekValidate
    {
        public bool ValidatePeriodWeek(QUAVOLIX.Datasets.Standard.dstPeriodWeek.tblPeriodWeekRow vdrPeriodWeek, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnRst = true;
            try
            {
            }
            catch (SqlException Exc)
            {
                blnRst = false;
                throw Exc;
            }
            catch (Exception Exc)
            {
                blnRst = false;
                throw Exc;
            }
            return blnRst;
        }
    }
}
