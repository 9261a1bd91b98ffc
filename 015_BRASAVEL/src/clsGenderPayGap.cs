/*
 * Forwards a gender pay gap employee request to clsDALGenderPayGap, passing the company key and
 * the last day of the tax year. It returns the data layer's boolean together with the list that
 * the data layer filled. SQL and other exceptions propagate to the caller.
 */
using System;
using System.Collections.Generic;
using DORVAVO;
using DORVAVO.Datasets;
using DORVAVO.Lists;
using DORVAVO.Lists.StoredProcedure;
using System.Data.SqlClient;

namespace BRASAVEL
{
    public class clsGenderPayGap 
    {
        public bool GetRowsGenderPayGapEmployee(ref List<GenderPayGapEmployee> rlsGenderPayGapEmployee, int vlngPKCompany, DateTime vdtmLastDayInTaxYear)
        {
            bool blnReturn = true;

            clsDALGenderPayGap dalGenderPayGap = new clsDALGenderPayGap();

            try
            {
                // The list is passed by ref, so the data layer can fill or replace the caller's
                // list.
                blnReturn = dalGenderPayGap.SelectRowsGenderPayGapEmployee(ref rlsGenderPayGapEmployee, vlngPKCompany, vdtmLastDayInTaxYear);
            }
            catch (SqlException exc)
            {
                blnReturn = false;

                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;

                throw exc;
            }

            return blnReturn;
        }
    }
}
