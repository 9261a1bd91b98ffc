/*
 * Copies one typed report row into named parameters on a command the caller has already built, so
 * that an insert or update procedure can run with it. Each column is tested with IsNull before its
 * typed property is read. A null becomes 0 for Int columns, 0.0 for Float columns and an empty
 * string for NVarChar columns. The procedure therefore always receives a value, but it cannot tell
 * a stored null from a real zero or blank. The key parameter is added only for updates; the caller
 * sets the command text and connection and runs the command afterwards.
 */
using System;
using System.Data.SqlClient;

namespace DORVAVO
{
    /// <summary>
    /// Holds no fields; all of its work is done by SetParameter on the command it is given.
    /// </summary>
    internal class clsDALReportIRRemittanceParameter
    {
        /// <summary>
        /// Adds parameters to rcmd in place and returns true whenever it returns normally. Any
        /// exception raised while adding them is rethrown, so false never reaches the caller; one
        /// example is the ArgumentException from IsNull when a quoted column name is not in the
        /// row's table. When the command runs as a stored procedure, SqlClient binds parameters by
        /// name, so each quoted name must match a parameter of that procedure, and the order of the
        /// Add calls does not matter.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, DORVAVO.Datasets.Standard.dstReportIRRemittance.tblReportIRRemittanceRow vdrReportIRRemittance, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool bln_Success = true;
            try
            {
                // Only an update carries the existing key, and it is read without an IsNull check,
                // so a null key column would throw here. For an insert no @lngPK is added, which
                // leaves 29 parameters on the command against 30 for an update.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrReportIRRemittance.lngPKReportIRRemittance;
                }

                 // IsNull is asked first because reading a typed-row property whose column holds
                 // DBNull throws StrongTypingException. For example, a null lngFKLUPayFrequency is
                 // sent as @lngFKLUPayFrequency = 0, while a stored 4 is sent as 4.
                 if (vdrReportIRRemittance.IsNull("lngFKLUPayFrequency") == true)
                {
                    rcmd.Parameters.Add("@lngFKLUPayFrequency", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUPayFrequency", System.Data.SqlDbType.Int).Value = vdrReportIRRemittance.lngFKLUPayFrequency;
                }

                 // The same substitution applies: a null here reaches the procedure as 0 rather
                 // than NULL, so any lookup or check on that side sees 0.
                 if (vdrReportIRRemittance.IsNull("lngFKCompany") == true)
                {
                    rcmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = vdrReportIRRemittance.lngFKCompany;
                }

                 if (vdrReportIRRemittance.IsNull("lngFKLUTaxYear") == true)
                {
                    rcmd.Parameters.Add("@lngFKLUTaxYear", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUTaxYear", System.Data.SqlDbType.Int).Value = vdrReportIRRemittance.lngFKLUTaxYear;
                }

                 // Int columns all follow one pattern: a null gives 0, and otherwise the row's own
                 // value is sent unchanged.
                 if (vdrReportIRRemittance.IsNull("lngSection") == true)
                {
                    rcmd.Parameters.Add("@lngSection", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngSection", System.Data.SqlDbType.Int).Value = vdrReportIRRemittance.lngSection;
                }

                 if (vdrReportIRRemittance.IsNull("lngPayPeriod") == true)
                {
                    rcmd.Parameters.Add("@lngPayPeriod", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngPayPeriod", System.Data.SqlDbType.Int).Value = vdrReportIRRemittance.lngPayPeriod;
                }

                 if (vdrReportIRRemittance.IsNull("lngSortOrder") == true)
                {
                    rcmd.Parameters.Add("@lngSortOrder", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngSortOrder", System.Data.SqlDbType.Int).Value = vdrReportIRRemittance.lngSortOrder;
                }

                 // NVarChar is given no size, so SqlClient sizes the parameter from the string it
                 // is handed; a null column is sent as a zero-length string, not as NULL.
                 if (vdrReportIRRemittance.IsNull("strPayPeriodDesc") == true)
                {
                    rcmd.Parameters.Add("@strPayPeriodDesc", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strPayPeriodDesc", System.Data.SqlDbType.NVarChar).Value = vdrReportIRRemittance.strPayPeriodDesc;
                }

                 // SqlDbType.Float carries a .NET double. For example, a dblIncomeTax of 1234.56
                 // is sent as 1234.56, while a null and a stored 0 both arrive as 0.0.
                 if (vdrReportIRRemittance.IsNull("dblIncomeTax") == true)
                {
                    rcmd.Parameters.Add("@dblIncomeTax", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblIncomeTax", System.Data.SqlDbType.Float).Value = vdrReportIRRemittance.dblIncomeTax;
                }

                 if (vdrReportIRRemittance.IsNull("dblSLoan") == true)
                {
                    rcmd.Parameters.Add("@dblSLoan", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblSLoan", System.Data.SqlDbType.Float).Value = vdrReportIRRemittance.dblSLoan;
                }

                 if (vdrReportIRRemittance.IsNull("dblTaxCredits") == true)
                {
                    rcmd.Parameters.Add("@dblTaxCredits", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblTaxCredits", System.Data.SqlDbType.Float).Value = vdrReportIRRemittance.dblTaxCredits;
                }

                 // Like every Float block here, this one uses the literal 0.0 so that the
                 // parameter's value stays a double in both branches.
                 if (vdrReportIRRemittance.IsNull("dblNetNic") == true)
                {
                    rcmd.Parameters.Add("@dblNetNic", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblNetNic", System.Data.SqlDbType.Float).Value = vdrReportIRRemittance.dblNetNic;
                }

                 if (vdrReportIRRemittance.IsNull("dblSicknessPaymentRec") == true)
                {
                    rcmd.Parameters.Add("@dblSicknessPaymentRec", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblSicknessPaymentRec", System.Data.SqlDbType.Float).Value = vdrReportIRRemittance.dblSicknessPaymentRec;
                }

                 if (vdrReportIRRemittance.IsNull("dblMaternityPaymentRec") == true)
                {
                    rcmd.Parameters.Add("@dblMaternityPaymentRec", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblMaternityPaymentRec", System.Data.SqlDbType.Float).Value = vdrReportIRRemittance.dblMaternityPaymentRec;
                }

                 if (vdrReportIRRemittance.IsNull("dblMaternityPaymentNIComp") == true)
                {
                    rcmd.Parameters.Add("@dblMaternityPaymentNIComp", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblMaternityPaymentNIComp", System.Data.SqlDbType.Float).Value = vdrReportIRRemittance.dblMaternityPaymentNIComp;
                }

                 if (vdrReportIRRemittance.IsNull("dblPaternityPaymentRec") == true)
                {
                    rcmd.Parameters.Add("@dblPaternityPaymentRec", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblPaternityPaymentRec", System.Data.SqlDbType.Float).Value = vdrReportIRRemittance.dblPaternityPaymentRec;
                }

                 if (vdrReportIRRemittance.IsNull("dblPaternityPaymentNIComp") == true)
                {
                    rcmd.Parameters.Add("@dblPaternityPaymentNIComp", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblPaternityPaymentNIComp", System.Data.SqlDbType.Float).Value = vdrReportIRRemittance.dblPaternityPaymentNIComp;
                }

                 if (vdrReportIRRemittance.IsNull("dblAdoptionPaymentRec") == true)
                {
                    rcmd.Parameters.Add("@dblAdoptionPaymentRec", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblAdoptionPaymentRec", System.Data.SqlDbType.Float).Value = vdrReportIRRemittance.dblAdoptionPaymentRec;
                }

                 if (vdrReportIRRemittance.IsNull("dblAdoptionPaymentNIComp") == true)
                {
                    rcmd.Parameters.Add("@dblAdoptionPaymentNIComp", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblAdoptionPaymentNIComp", System.Data.SqlDbType.Float).Value = vdrReportIRRemittance.dblAdoptionPaymentNIComp;
                }

                 if (vdrReportIRRemittance.IsNull("dblSubContractorTax") == true)
                {
                    rcmd.Parameters.Add("@dblSubContractorTax", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblSubContractorTax", System.Data.SqlDbType.Float).Value = vdrReportIRRemittance.dblSubContractorTax;
                }

                 // This Int column sits among the Float ones but uses the same null-to-0 rule as
                 // the Int blocks above.
                 if (vdrReportIRRemittance.IsNull("lngFKUser") == true)
                {
                    rcmd.Parameters.Add("@lngFKUser", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKUser", System.Data.SqlDbType.Int).Value = vdrReportIRRemittance.lngFKUser;
                }

                 // From here each block repeats the Float pattern for further columns. A column
                 // added to the table needs its own block with a matching procedure parameter, or
                 // the procedure will not receive that value.
                 if (vdrReportIRRemittance.IsNull("dblSSPRec2") == true)
                {
                    rcmd.Parameters.Add("@dblSSPRec2", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblSSPRec2", System.Data.SqlDbType.Float).Value = vdrReportIRRemittance.dblSSPRec2;
                }

                 if (vdrReportIRRemittance.IsNull("dblNI2") == true)
                {
                    rcmd.Parameters.Add("@dblNI2", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblNI2", System.Data.SqlDbType.Float).Value = vdrReportIRRemittance.dblNI2;
                }

                 if (vdrReportIRRemittance.IsNull("dblSSPPaid2") == true)
                {
                    rcmd.Parameters.Add("@dblSSPPaid2", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblSSPPaid2", System.Data.SqlDbType.Float).Value = vdrReportIRRemittance.dblSSPPaid2;
                }

                 if (vdrReportIRRemittance.IsNull("dblOrdPatPaymentRec") == true)
                {
                    rcmd.Parameters.Add("@dblOrdPatPaymentRec", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblOrdPatPaymentRec", System.Data.SqlDbType.Float).Value = vdrReportIRRemittance.dblOrdPatPaymentRec;
                }

                 if (vdrReportIRRemittance.IsNull("dblAddPatPaymentRec") == true)
                {
                    rcmd.Parameters.Add("@dblAddPatPaymentRec", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblAddPatPaymentRec", System.Data.SqlDbType.Float).Value = vdrReportIRRemittance.dblAddPatPaymentRec;
                }

                 if (vdrReportIRRemittance.IsNull("dblOrdPatPaymentNIComp") == true)
                {
                    rcmd.Parameters.Add("@dblOrdPatPaymentNIComp", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblOrdPatPaymentNIComp", System.Data.SqlDbType.Float).Value = vdrReportIRRemittance.dblOrdPatPaymentNIComp;
                }

                 if (vdrReportIRRemittance.IsNull("dblAddPatPaymentNIComp") == true)
                {
                    rcmd.Parameters.Add("@dblAddPatPaymentNIComp", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblAddPatPaymentNIComp", System.Data.SqlDbType.Float).Value = vdrReportIRRemittance.dblAddPatPaymentNIComp;
                }

                 if (vdrReportIRRemittance.IsNull("dblSharedPLRec") == true)
                {
                    rcmd.Parameters.Add("@dblSharedPLRec", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblSharedPLRec", System.Data.SqlDbType.Float).Value = vdrReportIRRemittance.dblSharedPLRec;
                }

                 // This is the last parameter added; after it rcmd holds 29 parameters for an
                 // insert or 30 for an update.
                 if (vdrReportIRRemittance.IsNull("dblSharedPLNIComp") == true)
                {
                    rcmd.Parameters.Add("@dblSharedPLNIComp", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblSharedPLNIComp", System.Data.SqlDbType.Float).Value = vdrReportIRRemittance.dblSharedPLNIComp;
                }

            }
            catch (SqlException sqe)
            {
                // Both handlers set the flag and then rethrow, so callers see the exception
                // itself; the false assigned here is never returned.
                bln_Success = false;
                throw sqe;
            }
            catch (Exception e)
            {
                bln_Success = false;
                throw e;
            }
            // Reached only when every Add call succeeded, so the value returned here is always
            // true.
            return bln_Success;
        }
    }
}
