/*
 * Maps one notification-update row onto the parameters of a caller-supplied SqlCommand for an
 * insert or update stored procedure. The operation argument only decides whether @lngPK is
 * included, and it is included only for Update. Each remaining column goes through the same test:
 * if IsNull reports the column empty, a type-specific default is bound instead. The defaults are
 * an empty string for text and XML, 0 for integers, 0d for floats, false for bits and
 * clsDefaultColumnValues.dtm_DEFAULT_VALUE for dates. The command is filled in place, and nothing
 * is executed here.
 */
using System;
using System.Data;
using System.Data.SqlClient;

using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Holds no state, so one instance can serve any number of calls.
    /// </summary>
    internal class clsDALNotificationUpdateParameter
    {
        public bool SetParameter(ref SqlCommand rcmd, dstNotificationUpdate.tblNotificationUpdateRow vdrNotificationUpdate, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnSuccess = true;

            try
            {

                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // A null key column makes the typed accessor throw here. An insert skips this
                    // line and so never reads the key.
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrNotificationUpdate.lngPKNotificationUpdate;
                }

                // IsNull takes the column name as a string. If a column is renamed in the dataset,
                // this literal must change too, or the lookup fails at run time.
                if (vdrNotificationUpdate.IsNull("lngFKEmployee"))
                {
                    // A null employee foreign key is bound as 0, so the procedure receives an
                    // integer in every case.
                    rcmd.Parameters.Add("@lngFKEmployee", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKEmployee", System.Data.SqlDbType.Int).Value = vdrNotificationUpdate.lngFKEmployee;
                }


                if (vdrNotificationUpdate.IsNull("datIssueDate"))
                {
                    // All date columns in this method share one sentinel,
                    // clsDefaultColumnValues.dtm_DEFAULT_VALUE. A null issue date and a null
                    // received date therefore reach the database as the same value, and they can
                    // only be told apart from real dates by comparing with that constant.
                    rcmd.Parameters.Add("@datIssueDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@datIssueDate", System.Data.SqlDbType.DateTime).Value = vdrNotificationUpdate.datIssueDate;
                }


                if (vdrNotificationUpdate.IsNull("datReceivedDate"))
                {
                    rcmd.Parameters.Add("@datReceivedDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@datReceivedDate", System.Data.SqlDbType.DateTime).Value = vdrNotificationUpdate.datReceivedDate;
                }


                // Text columns such as the tax year end are bound as NVarChar with no explicit
                // size, and a null one is sent as an empty string.
                if (vdrNotificationUpdate.IsNull("strTaxYearEnd"))
                {
                    rcmd.Parameters.Add("@strTaxYearEnd", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strTaxYearEnd", System.Data.SqlDbType.NVarChar).Value = vdrNotificationUpdate.strTaxYearEnd;
                }


                if (vdrNotificationUpdate.IsNull("lngFormType"))
                {
                    rcmd.Parameters.Add("@lngFormType", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFormType", System.Data.SqlDbType.Int).Value = vdrNotificationUpdate.lngFormType;
                }


                if (vdrNotificationUpdate.IsNull("lngSequenceNumber"))
                {
                    // Sequence numbers use 0 for null like the other integer columns, so the
                    // parameter value alone cannot separate a missing number from a real 0.
                    rcmd.Parameters.Add("@lngSequenceNumber", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngSequenceNumber", System.Data.SqlDbType.Int).Value = vdrNotificationUpdate.lngSequenceNumber;
                }


                if (vdrNotificationUpdate.IsNull("strEmployerRef"))
                {
                    rcmd.Parameters.Add("@strEmployerRef", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strEmployerRef", System.Data.SqlDbType.NVarChar).Value = vdrNotificationUpdate.strEmployerRef;
                }


                if (vdrNotificationUpdate.IsNull("strTitle"))
                {
                    rcmd.Parameters.Add("@strTitle", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strTitle", System.Data.SqlDbType.NVarChar).Value = vdrNotificationUpdate.strTitle;
                }


                if (vdrNotificationUpdate.IsNull("strForenames"))
                {
                    rcmd.Parameters.Add("@strForenames", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strForenames", System.Data.SqlDbType.NVarChar).Value = vdrNotificationUpdate.strForenames;
                }


                if (vdrNotificationUpdate.IsNull("strSurname"))
                {
                    rcmd.Parameters.Add("@strSurname", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strSurname", System.Data.SqlDbType.NVarChar).Value = vdrNotificationUpdate.strSurname;
                }


                if (vdrNotificationUpdate.IsNull("strNINO"))
                {
                    rcmd.Parameters.Add("@strNINO", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strNINO", System.Data.SqlDbType.NVarChar).Value = vdrNotificationUpdate.strNINO;
                }


                if (vdrNotificationUpdate.IsNull("strWorksNumber"))
                {
                    rcmd.Parameters.Add("@strWorksNumber", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strWorksNumber", System.Data.SqlDbType.NVarChar).Value = vdrNotificationUpdate.strWorksNumber;
                }


                if (vdrNotificationUpdate.IsNull("datEffectiveDate"))
                {
                    rcmd.Parameters.Add("@datEffectiveDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@datEffectiveDate", System.Data.SqlDbType.DateTime).Value = vdrNotificationUpdate.datEffectiveDate;
                }


                if (vdrNotificationUpdate.IsNull("strTaxCode"))
                {
                    rcmd.Parameters.Add("@strTaxCode", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strTaxCode", System.Data.SqlDbType.NVarChar).Value = vdrNotificationUpdate.strTaxCode;
                }


                // The week-one/month-one indicator is kept as text, so a null one becomes an empty
                // string rather than false.
                if (vdrNotificationUpdate.IsNull("strWeek1Month1Indicator"))
                {
                    rcmd.Parameters.Add("@strWeek1Month1Indicator", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strWeek1Month1Indicator", System.Data.SqlDbType.NVarChar).Value = vdrNotificationUpdate.strWeek1Month1Indicator;
                }


                // Money totals are bound as Float, with 0d for null. For example, a row whose
                // previous pay is null sends 0.0 here, while its currency column, checked
                // separately, may still carry text.
                if (vdrNotificationUpdate.IsNull("dblTotalPreviousPay"))
                {
                    rcmd.Parameters.Add("@dblTotalPreviousPay", System.Data.SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblTotalPreviousPay", System.Data.SqlDbType.Float).Value = vdrNotificationUpdate.dblTotalPreviousPay;
                }


                // The amount and its currency are tested independently, so one can be null while
                // the other is not, and each gets its own default.
                if (vdrNotificationUpdate.IsNull("strTotalPreviousPayCurrency"))
                {
                    rcmd.Parameters.Add("@strTotalPreviousPayCurrency", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strTotalPreviousPayCurrency", System.Data.SqlDbType.NVarChar).Value = vdrNotificationUpdate.strTotalPreviousPayCurrency;
                }


                if (vdrNotificationUpdate.IsNull("dblTotalPreviousTax"))
                {
                    rcmd.Parameters.Add("@dblTotalPreviousTax", System.Data.SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblTotalPreviousTax", System.Data.SqlDbType.Float).Value = vdrNotificationUpdate.dblTotalPreviousTax;
                }


                if (vdrNotificationUpdate.IsNull("strTotalPreviousTaxCurrency"))
                {
                    rcmd.Parameters.Add("@strTotalPreviousTaxCurrency", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strTotalPreviousTaxCurrency", System.Data.SqlDbType.NVarChar).Value = vdrNotificationUpdate.strTotalPreviousTaxCurrency;
                }


                if (vdrNotificationUpdate.IsNull("XMLFile"))
                {
                    // A null XMLFile is bound as an empty string on an Xml-typed parameter instead
                    // of DBNull.
                    rcmd.Parameters.Add("@XMLFile", System.Data.SqlDbType.Xml).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@XMLFile", System.Data.SqlDbType.Xml).Value = vdrNotificationUpdate.XMLFile;
                }


                // The two student-loan dates fall back to the same date sentinel as the other date
                // columns. An unset start and an unset stop both arrive as dtm_DEFAULT_VALUE.
                if (vdrNotificationUpdate.IsNull("dtmStudentLoanStartDate"))
                {
                    rcmd.Parameters.Add("@dtmStudentLoanStartDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmStudentLoanStartDate", System.Data.SqlDbType.DateTime).Value = vdrNotificationUpdate.dtmStudentLoanStartDate;
                }


                if (vdrNotificationUpdate.IsNull("dtmSLoanStopDate"))
                {
                    rcmd.Parameters.Add("@dtmSLoanStopDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmSLoanStopDate", System.Data.SqlDbType.DateTime).Value = vdrNotificationUpdate.dtmSLoanStopDate;
                }


                if (vdrNotificationUpdate.IsNull("blnProcessed"))
                {
                    // A null processed flag is sent as false, so such a row looks unprocessed to
                    // the database.
                    rcmd.Parameters.Add("@blnProcessed", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnProcessed", System.Data.SqlDbType.Bit).Value = vdrNotificationUpdate.blnProcessed;
                }

            }
            catch (SqlException sqlEx)
            {
                // Both catch blocks rethrow, so the caller sees any failure as an exception. The
                // return below is reached only when every parameter was added.
                blnSuccess = false;
                throw sqlEx;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                throw err;
            }
            return blnSuccess;
        }
    }
}
