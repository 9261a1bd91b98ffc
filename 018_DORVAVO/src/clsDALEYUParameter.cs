/*
 * Copies one tblEYU row of year-to-date tax and pay figures from the typed dataset into the
 * parameters of a stored-procedure SqlCommand that the caller has already created. The caller
 * passes the operation kind, and only an Update adds the @lngPK key parameter, so insert commands
 * carry no key. Each remaining column is checked with IsNull before its typed property is read. A
 * null column is sent as 0, 0.0 or a zero-length string rather than DBNull, so the procedure never
 * receives a NULL from this path.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;
using DORVAVO;

namespace DORVAVO
{
    /// <summary>
    /// Summary description for clsDALEYUParameter.
    /// </summary>
    internal class clsDALEYUParameter
    {
        public clsDALEYUParameter()
        {
        }

        /// <summary>
        /// Adds parameters to rcmd in place and never replaces the command object. It returns true
        /// whenever it returns normally, because blnOk is cleared only in the catch blocks just
        /// before they rethrow.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstEYU.tblEYURow vdrEYU, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnOk = true;

            try
            {
                // Only Update gets @lngPK, taken from lngPKEYU. For Insert the command has no key
                // parameter at all, so the procedure it calls must not require one.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrEYU.lngPKEYU;
                }

                // A typed row property throws when its value is DBNull, so IsNull is checked by
                // column name first. The name string must match the dataset column exactly, or
                // IsNull throws an ArgumentException.
                if (vdrEYU.IsNull("lngFKEmployee"))
                {
                    // A missing foreign key is sent as 0 rather than NULL, so the procedure cannot
                    // tell an absent value from key 0.
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vdrEYU.lngFKEmployee;
                }
                if (vdrEYU.IsNull("lngFKLUTaxYear"))
                {
                    rcmd.Parameters.Add("@lngFKLUTaxYear", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUTaxYear", SqlDbType.Int).Value = vdrEYU.lngFKLUTaxYear;
                }
                if (vdrEYU.IsNull("lngFKRTILog"))
                {
                    rcmd.Parameters.Add("@lngFKRTILog", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKRTILog", SqlDbType.Int).Value = vdrEYU.lngFKRTILog;
                }
                // Money amounts go as SqlDbType.Float (SQL double precision), and a null amount
                // becomes 0.0. For example, a row with dblTaxableGross null and dblTaxPaid 1234.5
                // sends 0.0 and 1234.5.
                if (vdrEYU.IsNull("dblTaxableGross"))
                {
                    rcmd.Parameters.Add("@dblTaxableGross", SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblTaxableGross", SqlDbType.Float).Value = vdrEYU.dblTaxableGross;
                }
                if (vdrEYU.IsNull("dblTaxPaid"))
                {
                    rcmd.Parameters.Add("@dblTaxPaid", SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblTaxPaid", SqlDbType.Float).Value = vdrEYU.dblTaxPaid;
                }
                if (vdrEYU.IsNull("dblStudentLoan"))
                {
                    rcmd.Parameters.Add("@dblStudentLoan", SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblStudentLoan", SqlDbType.Float).Value = vdrEYU.dblStudentLoan;
                }

                if (vdrEYU.IsNull("dblSSP"))
                {
                    rcmd.Parameters.Add("@dblSSP", SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblSSP", SqlDbType.Float).Value = vdrEYU.dblSSP;
                }

                if (vdrEYU.IsNull("dblSMP"))
                {
                    rcmd.Parameters.Add("@dblSMP", SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblSMP", SqlDbType.Float).Value = vdrEYU.dblSMP;
                }
                if (vdrEYU.IsNull("dblSAP"))
                {
                    rcmd.Parameters.Add("@dblSAP", SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblSAP", SqlDbType.Float).Value = vdrEYU.dblSAP;
                }
                if (vdrEYU.IsNull("dblOSPP"))
                {
                    rcmd.Parameters.Add("@dblOSPP", SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblOSPP", SqlDbType.Float).Value = vdrEYU.dblOSPP;
                }
                if (vdrEYU.IsNull("dblASPP"))
                {
                    rcmd.Parameters.Add("@dblASPP", SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblASPP", SqlDbType.Float).Value = vdrEYU.dblASPP;
                }

                // The tax code is NVarChar with no size set, so SqlClient takes the size from the
                // string. A null code is sent as a zero-length string, not NULL.
                if (vdrEYU.IsNull("strTaxCode"))
                {
                    rcmd.Parameters.Add("@strTaxCode", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strTaxCode", SqlDbType.NVarChar).Value = vdrEYU.strTaxCode;
                }

                // The three dblTriv amounts follow the same null-to-0.0 rule as the other amounts,
                // each one decided on its own.
                if (vdrEYU.IsNull("dblTriv1"))
                {
                    rcmd.Parameters.Add("@dblTriv1", SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblTriv1", SqlDbType.Float).Value = vdrEYU.dblTriv1;
                }

                if (vdrEYU.IsNull("dblTriv2"))
                {
                    rcmd.Parameters.Add("@dblTriv2", SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblTriv2", SqlDbType.Float).Value = vdrEYU.dblTriv2;
                }
                if (vdrEYU.IsNull("dblTriv3"))
                {
                    rcmd.Parameters.Add("@dblTriv3", SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblTriv3", SqlDbType.Float).Value = vdrEYU.dblTriv3;
                }
                if (vdrEYU.IsNull("dblSPP"))
                {
                    rcmd.Parameters.Add("@dblSPP", SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblSPP", SqlDbType.Float).Value = vdrEYU.dblSPP;
                }
                if (vdrEYU.IsNull("dblShPP"))
                {
                    rcmd.Parameters.Add("@dblShPP", SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblShPP", SqlDbType.Float).Value = vdrEYU.dblShPP;
                }

                // The two dblEePenConts amounts are set independently: one can be null and sent as
                // 0.0 while the other carries its real value.
                if (vdrEYU.IsNull("dblEePenContsPaidUnderNPA"))
                {
                    rcmd.Parameters.Add("@dblEePenContsPaidUnderNPA", SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblEePenContsPaidUnderNPA", SqlDbType.Float).Value = vdrEYU.dblEePenContsPaidUnderNPA;
                }
                if (vdrEYU.IsNull("dblEePenContsNotPaidUnderNPA"))
                {
                    rcmd.Parameters.Add("@dblEePenContsNotPaidUnderNPA", SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblEePenContsNotPaidUnderNPA", SqlDbType.Float).Value = vdrEYU.dblEePenContsNotPaidUnderNPA;
                }
            }
            catch (SqlException exc)
            {
                // Both handlers rethrow, so a failure partway through leaves rcmd holding only the
                // parameters added before it. Such a command should be discarded rather than
                // executed.
                blnOk = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnOk = false;
                throw exc;
            }

            // Reached only after every parameter was added, so the value returned here is always
            // true.
            return blnOk;
        }
    }
}
