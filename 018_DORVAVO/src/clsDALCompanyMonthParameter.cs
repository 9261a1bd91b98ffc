using System;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    //**********************************
    // Command Parameters
    //**********************************
    // This class contains parameters which are passed to the Stored Procedure
    // as part of the SqlCommand parameters.
    //**********************************
    // Sub-Classes
    //
    // clsDALCompanyMonthParameter class
    //
    // Description:
    //      SqlCommand Parameter
    //
    // Inherited Classes:
    //      None.
    //
    internal class clsDALCompanyMonthParameter
    {
        //**********************************
        // Functions
        //
        // SetParameter()
        //
        // Parameters: 
        //      PK of CompanyMonth
        //      FK of Company
        //      Month Number
        //      Start Date
        //      End Date
        //      Pay Date
        //      SSP Recovery Due
        //          
        // Description:
        //      This procedure will create an SqlParameter for each parameter and set the
        //      passed value and then add it to the parameter to the passed SqlCommand for execution.
        //
        // Return Value: Success (boolean)
        //
        //**********************************
        public bool SetParameter
                (
                //Parameters
                ref SqlCommand rcmd,
                dstCompanyMonth.tblCompanyMonthRow vdrCompanyMonth,
                clsEnum.enmSQLOperation venmSQLOperation
                )
        {
            // The result is always true when the method returns; errors leave by exception.
            bool blnSuccess = true;

            // For an update the key is added first, and for an insert it is left out, so the field
            // parameters keep the same names in both cases.
            try
            {
                // If this a update row, include the Primary Key.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // Add PK
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrCompanyMonth.lngPKCompanyMonth;
                }

                // Now add data into the Parameter Collection.

                // Company
                if (vdrCompanyMonth.IsNull("lngFKCompany"))
                {
                    // A missing company link becomes 0 rather than NULL.
                    rcmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = vdrCompanyMonth.lngFKCompany;
                }

                // Month Number
                if (vdrCompanyMonth.IsNull("lngMonthNumber"))
                {
                    // A null month number is also sent as 0, which the procedure receives as an
                    // ordinary number and must not confuse with a real month.
                    rcmd.Parameters.Add("@lngMonthNumber", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngMonthNumber", System.Data.SqlDbType.Int).Value = vdrCompanyMonth.lngMonthNumber;
                }

                // Start Date
                if (vdrCompanyMonth.IsNull("dtmMonthStartDate"))
                {
                    // Missing start, end and pay dates all become the shared default date, so a
                    // month with none of them set still saves.
                    rcmd.Parameters.Add("@dtmMonthStartDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmMonthStartDate", System.Data.SqlDbType.DateTime).Value = vdrCompanyMonth.dtmMonthStartDate;
                }

                // End Date
                if (vdrCompanyMonth.IsNull("dtmMonthEndDate"))
                {
                    rcmd.Parameters.Add("@dtmMonthEndDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmMonthEndDate", System.Data.SqlDbType.DateTime).Value = vdrCompanyMonth.dtmMonthEndDate;
                }

                // Pay Date
                if (vdrCompanyMonth.IsNull("dtmPayDate"))
                {
                    rcmd.Parameters.Add("@dtmPayDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmPayDate", System.Data.SqlDbType.DateTime).Value = vdrCompanyMonth.dtmPayDate;
                }

                // SSP Rec Due
                if (vdrCompanyMonth.IsNull("blnSSPRecoveryDue"))
                {
                    // A null recovery flag is stored as false.
                    rcmd.Parameters.Add("@blnSSPRecoveryDue", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSSPRecoveryDue", System.Data.SqlDbType.Bit).Value = vdrCompanyMonth.blnSSPRecoveryDue;
                }

            }//try
            catch (SqlException sqlE)
            {
                // Throw this error back.
                blnSuccess = false;
                // Rethrowing the exception object resets its stack trace to this point.
                throw sqlE;
            }
            catch (Exception e)
            {
                // Throw this error back.
                blnSuccess = false;
                // Any other exception is rethrown the same way after the flag is cleared, and that
                // flag is never read.
                throw e;
            }//catch

            // Return boo.
            return blnSuccess;

        } // procedure SetParameter
        //**********************************
    }// class clsDALCompanyMonthParameter
}
