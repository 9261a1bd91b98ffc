/*
 * Copies the columns of one payment-source row into named parameters on a command the caller
 * supplies. Each column that holds DBNull is replaced: text columns by an empty string and integer
 * columns by 0, so no parameter carries a database null. The caller chooses the operation, and
 * only Update adds the key parameter; executing the command is left to the caller.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    internal class clsDALPaymentSourceParameter
    {
        /// <summary>
        /// Adds parameters to rcmd in place and returns true whenever it finishes; an exception
        /// from reading the row or adding a parameter is rethrown, so callers see a failure as an
        /// exception rather than as false.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstPaymentSource.tblPaymentSourceRow vdrPaymentSource, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnRowFound = true;
            try
            {
                // Update needs the row's key as @lngPK to pick the target row; for Insert or any
                // other operation value no key parameter is added.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrPaymentSource.lngPKPaymentSource;
                // IsNull is checked first because reading a typed column that holds DBNull throws;
                // e.g. a null strPaymentSource is sent as "" here, and a null lngFKCompany below
                // is sent as 0.
                if (vdrPaymentSource.IsNull("strPaymentSource"))
                    rcmd.Parameters.Add("@strPaymentSource", SqlDbType.NVarChar).Value = "";
                else
                    rcmd.Parameters.Add("@strPaymentSource", SqlDbType.NVarChar).Value = vdrPaymentSource.strPaymentSource;
                if (vdrPaymentSource.IsNull("lngFKCompany"))
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
                else
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrPaymentSource.lngFKCompany;
                if (vdrPaymentSource.IsNull("strNESTPaymentSourceReference"))
                    rcmd.Parameters.Add("@strNESTPaymentSourceReference", SqlDbType.NVarChar).Value = "";
                else
                    rcmd.Parameters.Add("@strNESTPaymentSourceReference", SqlDbType.NVarChar).Value = vdrPaymentSource.strNESTPaymentSourceReference;
                if (vdrPaymentSource.IsNull("lngWPKPaymentSource"))
                    rcmd.Parameters.Add("@lngWPKPaymentSource", SqlDbType.Int).Value = 0;
                else
                    rcmd.Parameters.Add("@lngWPKPaymentSource", SqlDbType.Int).Value = vdrPaymentSource.lngWPKPaymentSource;
                if (vdrPaymentSource.IsNull("lngWFKCompany"))
                    rcmd.Parameters.Add("@lngWFKCompany", SqlDbType.Int).Value = 0;
                else
                    rcmd.Parameters.Add("@lngWFKCompany", SqlDbType.Int).Value = vdrPaymentSource.lngWFKCompany;
                if (vdrPaymentSource.IsNull("lngenmPortalStatus"))
                    rcmd.Parameters.Add("@lngenmPortalStatus", SqlDbType.Int).Value = 0;
                else
                    rcmd.Parameters.Add("@lngenmPortalStatus", SqlDbType.Int).Value = vdrPaymentSource.lngenmPortalStatus;
            }
            catch (SqlException SQLexc)
            {
                blnRowFound = false;
                throw SQLexc;
            }
            catch (Exception ex)
            {
                blnRowFound = false;
                throw ex;
            }
            return blnRowFound;
        }
    }
}
