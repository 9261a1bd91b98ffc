/*
 * Copies one row of dstEmployeeAEO.tblEmployeeAEO into named parameters on a SqlCommand that the
 * caller supplies, for a stored procedure call made elsewhere. SetParameter adds @lngPK first, and
 * only for updates. It then adds one parameter per column in a fixed order, checking IsNull by
 * column name before each typed read. Missing values are sent as 0, 0d, an empty string, false, or
 * clsDefaultColumnValues.dtm_DEFAULT_VALUE for dates. Failures are rethrown, and the boolean
 * result is true whenever the method returns.
 */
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
    // clsDALEmployeeAEOParameter class
    //
    // Description:
    //      SqlCommand Parameter
    //
    // Inherited Classes:
    //      None.
    //
    internal class clsDALEmployeeAEOParameter
    {
        //**********************************
        // Functions
        //
        // SetParameter()
        //
        // Parameters: 
        //      PK of Employee AEO
        //      FK of Employee
        //      FK of AEO Code
        //      Value
        //      Loan Amount
        //      Brought Forward Loan Amount
        //      Loan Deduction
        //      Brought Forward Loan Deduction
        //      Regular Beyond Date
        //      Employee Customer's Reference
        //      Issuing Date
        //      Date Order Sent
        //      Termination Date
        //      Issuing Body's Reference
        //      Apply Administration Charge
        //      Protected Earnings
        //      Payments Finished
        //      CAO/EA Required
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
                dstEmployeeAEO.tblEmployeeAEORow vdrEmployeeAEO,
                clsEnum.enmSQLOperation venmSQLOperation
                )
        {
            // Any path that reaches the return leaves this true; errors reach the caller as
            // exceptions instead.
            bool blnSuccess = true;

            // On enmSQLOperation.Update the key is read with no null check, so the row must carry
            // lngPKEmployeeAEO; other operations leave @lngPK out. Parameters added before a
            // failing column remain in rcmd.Parameters when the exception propagates.
            try
            {
                // If this a update row, include the Primary Key.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // Add PK
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrEmployeeAEO.lngPKEmployeeAEO;
                }

                // Now add data into the Parameter Collection.

                // Employee
                if (vdrEmployeeAEO.IsNull("lngFKEmployee"))
                {
                    // A null employee key is sent as 0, so the procedure cannot tell a missing
                    // employee from the id 0.
                    rcmd.Parameters.Add("@lngFKEmployee", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    // Read only after IsNull returns false, because reading a null column through
                    // a generated typed row throws.
                    rcmd.Parameters.Add("@lngFKEmployee", System.Data.SqlDbType.Int).Value = vdrEmployeeAEO.lngFKEmployee;
                }

                // AEO Code
                if (vdrEmployeeAEO.IsNull("lngFKLUAEO"))
                {
                    // The lookup key follows the same rule: null becomes 0.
                    rcmd.Parameters.Add("@lngFKLUAEO", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUAEO", System.Data.SqlDbType.Int).Value = vdrEmployeeAEO.lngFKLUAEO;
                }

                // Value
                if (vdrEmployeeAEO.IsNull("dblValue"))
                {
                    // Amount columns use SqlDbType.Float, the SQL double type that matches the 0d
                    // literal. A null amount is sent as 0.0, the same as an explicit zero.
                    rcmd.Parameters.Add("@dblValue", System.Data.SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblValue", System.Data.SqlDbType.Float).Value = vdrEmployeeAEO.dblValue;
                }

                // Loan Amount
                if (vdrEmployeeAEO.IsNull("dblLoanAmount"))
                {
                    // Each column is checked on its own. For example, with dblLoanAmount null and
                    // dblBFLoanAmount at 250.5, the command gets @dblLoanAmount = 0.0 and
                    // @dblBFLoanAmount = 250.5.
                    rcmd.Parameters.Add("@dblLoanAmount", System.Data.SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblLoanAmount", System.Data.SqlDbType.Float).Value = vdrEmployeeAEO.dblLoanAmount;
                }

                // BF Loan Amount
                if (vdrEmployeeAEO.IsNull("dblBFLoanAmount"))
                {
                    rcmd.Parameters.Add("@dblBFLoanAmount", System.Data.SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblBFLoanAmount", System.Data.SqlDbType.Float).Value = vdrEmployeeAEO.dblBFLoanAmount;
                }

                // Loan Deduction
                if (vdrEmployeeAEO.IsNull("dblLoanDeduction"))
                {
                    rcmd.Parameters.Add("@dblLoanDeduction", System.Data.SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblLoanDeduction", System.Data.SqlDbType.Float).Value = vdrEmployeeAEO.dblLoanDeduction;
                }

                // BF Loan Deduction
                if (vdrEmployeeAEO.IsNull("dblBFLoanDeduction"))
                {
                    rcmd.Parameters.Add("@dblBFLoanDeduction", System.Data.SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblBFLoanDeduction", System.Data.SqlDbType.Float).Value = vdrEmployeeAEO.dblBFLoanDeduction;
                }

                // Regular Beyond Date
                if (vdrEmployeeAEO.IsNull("dtmRBStartDate"))
                {
                    // A null date becomes the shared clsDefaultColumnValues.dtm_DEFAULT_VALUE. The
                    // issue, received and finish dates below get the same substitution, so every
                    // missing date in this row reaches the procedure as that one value.
                    rcmd.Parameters.Add("@dtmRBStartDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmRBStartDate", System.Data.SqlDbType.DateTime).Value = vdrEmployeeAEO.dtmRBStartDate;
                }
                
                // Employee Customers Reference
                if (vdrEmployeeAEO.IsNull("strAEOReferenceNumber"))
                {
                    // Null text becomes an empty string. No Size is set on the NVarChar parameter,
                    // so SqlClient sizes it from the value.
                    rcmd.Parameters.Add("@strAEOReferenceNumber", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAEOReferenceNumber", System.Data.SqlDbType.NVarChar).Value = vdrEmployeeAEO.strAEOReferenceNumber;
                }

                // Issuing Date
                if (vdrEmployeeAEO.IsNull("dtmAEODateOfIssue"))
                {
                    rcmd.Parameters.Add("@dtmAEODateOfIssue", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmAEODateOfIssue", System.Data.SqlDbType.DateTime).Value = vdrEmployeeAEO.dtmAEODateOfIssue;
                }

                // Date Order Sent
                if (vdrEmployeeAEO.IsNull("dtmAEODateReceived"))
                {
                    rcmd.Parameters.Add("@dtmAEODateReceived", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmAEODateReceived", System.Data.SqlDbType.DateTime).Value = vdrEmployeeAEO.dtmAEODateReceived;
                }

                // Termination Date
                if (vdrEmployeeAEO.IsNull("dtmFinishDate"))
                {
                    rcmd.Parameters.Add("@dtmFinishDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmFinishDate", System.Data.SqlDbType.DateTime).Value = vdrEmployeeAEO.dtmFinishDate;
                }

                //Issuing Body's Reference
                if (vdrEmployeeAEO.IsNull("strAOEIssuingBodyReference"))
                {
                    // The column name and the parameter name are both spelled
                    // strAOEIssuingBodyReference. Keep that spelling on both sides: IsNull throws
                    // ArgumentException for a column the table lacks, and the procedure matches
                    // values by parameter name.
                    rcmd.Parameters.Add("@strAOEIssuingBodyReference", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strAOEIssuingBodyReference", System.Data.SqlDbType.NVarChar).Value = vdrEmployeeAEO.strAOEIssuingBodyReference;
                }

                // Apply Administration Charge
                if (vdrEmployeeAEO.IsNull("blnAEOApplyAdminCharge"))
                {
                    // Flags map to SqlDbType.Bit, and a null flag is sent as false, so a null flag
                    // and an unset flag are saved the same way.
                    rcmd.Parameters.Add("@blnAEOApplyAdminCharge", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnAEOApplyAdminCharge", System.Data.SqlDbType.Bit).Value = vdrEmployeeAEO.blnAEOApplyAdminCharge;
                }

                // Protected Earnings
                if (vdrEmployeeAEO.IsNull("dblProtectedEarnings"))
                {
                    // Protected earnings follow the amount rule: null becomes 0d.
                    rcmd.Parameters.Add("@dblProtectedEarnings", System.Data.SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblProtectedEarnings", System.Data.SqlDbType.Float).Value = vdrEmployeeAEO.dblProtectedEarnings;
                }

                // Payments Finished
                if (vdrEmployeeAEO.IsNull("blnPaymentsFinished"))
                {
                    rcmd.Parameters.Add("@blnPaymentsFinished", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPaymentsFinished", System.Data.SqlDbType.Bit).Value = vdrEmployeeAEO.blnPaymentsFinished;
                }

                // CAO/EA Required
                if (vdrEmployeeAEO.IsNull("blnCAOEARequired"))
                {
                    // This is the last parameter appended. A new procedure parameter needs its own
                    // IsNull/else pair here, with a matching name and SqlDbType.
                    rcmd.Parameters.Add("@blnCAOEARequired", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnCAOEARequired", System.Data.SqlDbType.Bit).Value = vdrEmployeeAEO.blnCAOEARequired;
                }

            }//try
            catch (SqlException sqlE)
            {
                // Throw this error back.
                blnSuccess = false;
                // Sets the failure flag and rethrows the SqlException, so the return below is not
                // reached on this path.
                throw sqlE;
            }
            catch (Exception e)
            {
                // Throw this error back.
                blnSuccess = false;
                // Other failures, such as a column name that IsNull does not find, are rethrown
                // the same way and leave rcmd partly filled.
                throw e;
            }//catch

            // Return boo.
            return blnSuccess;

        } // procedure SetParameter
        //**********************************
    }// class clsDALEmployeeAEOParameter
}
