/*
 * Provides two unrelated checks over apprentice-levy data. One fills a caller-supplied view table
 * for a company through clsDALApprenticeLevy. The other compares a single figure with a fixed
 * threshold. They share no state, so the caller can read a value from the table and pass it to the
 * test.
 */
using System;
using DORVAVO;
using System.Data.SqlClient;

/// <summary>
/// Summary description for ApprenticeshipLevy
/// </summary>
namespace BRASAVEL
{
    public class clsApprenticeLevyNIGrs
    {
        // ***************************************************************

        public Boolean GetRowsForApprenticeLevyNIGrsByCompany(int vlngPKCompany,
            ref DORVAVO.Datasets.Extended.dstxApprenticeLevyNIGrsByCompany.vwApprenticeLevyNIGrsByCompanyDataTable rdstApprenticeLevyNIGrs)
        {
            bool blnSuccess = true;
            clsDALApprenticeLevy clsData = new clsDALApprenticeLevy();

            try
            {
                // The table is passed by ref so the data layer fills the caller's own instance;
                // the flag returned is the data layer's.
                blnSuccess = clsData.SelectRowsForApprenticeLevyNIGrsByCompany(vlngPKCompany, ref rdstApprenticeLevyNIGrs);
            }
            catch (SqlException exSQL)
            {
                blnSuccess = false;
                throw exSQL;
            }
            catch (Exception exDotNET)
            {
                blnSuccess = false;
                throw exDotNET;
            }
            return blnSuccess;
        }
        // ***************************************************************

        public bool IsCompanyLiableForApprenticeLevy(float dblNIGrs)
        {
            // The test is strictly greater than: exactly 2800000 returns false and 2800001 returns
            // true. The float argument is widened to double for the comparison.
            if (dblNIGrs > 2800000.00)
            {
                return true;
            }
            else
            {
                return false;
            }
        }
    }
}
