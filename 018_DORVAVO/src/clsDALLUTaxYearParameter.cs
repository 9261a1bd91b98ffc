/*
 * Adds the columns of one dstLUTaxYear row as named parameters to a stored-procedure command built
 * by a data-access class. An update also sends the row key as @lngPK; an insert does not. Null
 * columns are sent as 0, false or an empty string instead of DBNull. Errors are rethrown, so a
 * normal return is always true.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    internal class clsDALLUTaxYearParameter
    {
        public bool SetParameter(ref SqlCommand rcmd, dstLUTaxYear.tblLUTaxYearRow vdrLUTaxYear, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnSuccess = true;
            try
            {
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrLUTaxYear.lngPKLUTaxYear;
                }
                // A null sort order is sent as 0, so it sorts together with rows whose stored
                // order is 0.
                if (vdrLUTaxYear.IsNull("lngSortOrder"))
                {
                    rcmd.Parameters.Add("@lngSortOrder", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngSortOrder", SqlDbType.Int).Value = vdrLUTaxYear.lngSortOrder;
                }
                // A null modifiable flag is sent as false, so the procedure cannot tell it apart
                // from an explicit false.
                if (vdrLUTaxYear.IsNull("blnModifiable"))
                {
                    rcmd.Parameters.Add("@blnModifiable", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnModifiable", SqlDbType.Bit).Value = vdrLUTaxYear.blnModifiable;
                }
                if (vdrLUTaxYear.IsNull("strTaxYear"))
                {
                    rcmd.Parameters.Add("@strTaxYear", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strTaxYear", SqlDbType.NVarChar).Value = vdrLUTaxYear.strTaxYear;
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc)
            {
                blnSuccess = false;
                throw SQLexc;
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
