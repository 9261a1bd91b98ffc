/*
 * Copies one row of dstAdditionDeduction.tblAdditionDeduction into named parameters on a
 * SqlCommand that the caller supplies, ready for a stored procedure call made elsewhere.
 * SetParameter adds the key first, and only for updates. It then appends one parameter per column
 * in a fixed order, testing IsNull by column name before each typed read. Null columns are sent as
 * 0, an empty string, false, 0d or clsDefaultColumnValues.dtm_DEFAULT_VALUE, depending on the SQL
 * type. Errors reach the caller as rethrown exceptions, not through the boolean result.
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
    // clsDALAdditionDeductionParameter class
    //
    // Description:
    //      SqlCommand Parameter. This class and its associated stored procedures 
    //      save the payslip priority sort number in the
    //      dataset column "lngPayslipPriority".
    //
    // Inherited Classes:
    //      None.
    //
    internal class clsDALAdditionDeductionParameter
    {
        //**********************************
        // Functions
        //
        // SetParameter()
        //
        // Parameters: 
        //      Row - AdditionDeduction
        //      SQL Operation
        //      
        // Description:
        //      This procedure will create an SqlParameter for each parameter and set the
        //      passed value and then add it to the paramter to the passed SqlCommand for execution.
        //
        // Return Value: Sucess (boolean)
        //
        //**********************************
        public bool SetParameter
                (
                //Parameters
                ref SqlCommand rcmd,
                dstAdditionDeduction.tblAdditionDeductionRow vdrAdditionDeduction,
                clsEnum.enmSQLOperation venmSQLOperation
                )
        {
            // Every path that reaches the return leaves this true. Errors reach the caller as
            // exceptions, so a caller that checks only the result still has to handle exceptions.
            bool blnSuccess = true;

            // Only enmSQLOperation.Update adds @lngPK, and every other operation value leaves it
            // out, so an insert procedure must not expect it. The key is read with no IsNull
            // check, so an update needs a row whose key is set. If a later column fails, the
            // parameters already added stay in rcmd.Parameters when the exception leaves this
            // block.
            try
            {
                // If this a update row, include the Primary Key.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // Add PK
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrAdditionDeduction.lngPKAdditionDeduction;
                }

                // Now add data into the Parameter Collection.

                // FK Company
                if (vdrAdditionDeduction.IsNull("lngFKCompany"))
                {
                    // A null company key is sent as 0 rather than DBNull, so the procedure cannot
                    // tell a missing company from the id 0.
                    rcmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    // The typed property is read only after IsNull returns false, because a
                    // generated typed row throws when a null column is read. The string given to
                    // IsNull must match a column of the table exactly, or DataRow.IsNull throws
                    // ArgumentException.
                    rcmd.Parameters.Add("@lngFKCompany", System.Data.SqlDbType.Int).Value = vdrAdditionDeduction.lngFKCompany;
                }

                // FK General Ledger
                if (vdrAdditionDeduction.IsNull("lngFKGeneralLedger"))
                {
                    // The same substitution applies here: a row with no general ledger produces
                    // @lngFKGeneralLedger = 0.
                    rcmd.Parameters.Add("@lngFKGeneralLedger", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKGeneralLedger", System.Data.SqlDbType.Int).Value = vdrAdditionDeduction.lngFKGeneralLedger;
                }

                // Description
                if (vdrAdditionDeduction.IsNull("strDescription"))
                {
                    // Null text becomes an empty string. No Size is set on the NVarChar parameter,
                    // so SqlClient sizes it from the value it is given.
                    rcmd.Parameters.Add("@strDescription", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strDescription", System.Data.SqlDbType.NVarChar).Value = vdrAdditionDeduction.strDescription;
                }

                // Short Description
                if (vdrAdditionDeduction.IsNull("strShortDesc"))
                {
                    rcmd.Parameters.Add("@strShortDesc", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strShortDesc", System.Data.SqlDbType.NVarChar).Value = vdrAdditionDeduction.strShortDesc;
                }

                // Addition
                if (vdrAdditionDeduction.IsNull("blnAddition"))
                {
                    // Each flag column maps to SqlDbType.Bit, and a null flag is sent as false, so
                    // a null flag and an unticked flag are saved the same way.
                    rcmd.Parameters.Add("@blnAddition", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    // The bool is copied as it is: the Bit parameter carries true as 1 and false
                    // as 0.
                    rcmd.Parameters.Add("@blnAddition", System.Data.SqlDbType.Bit).Value = vdrAdditionDeduction.blnAddition;
                }

                // Tax
                if (vdrAdditionDeduction.IsNull("blnTax"))
                {
                    rcmd.Parameters.Add("@blnTax", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnTax", System.Data.SqlDbType.Bit).Value = vdrAdditionDeduction.blnTax;
                }

                // NIC
                if (vdrAdditionDeduction.IsNull("blnNIC"))
                {
                    rcmd.Parameters.Add("@blnNIC", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnNIC", System.Data.SqlDbType.Bit).Value = vdrAdditionDeduction.blnNIC;
                }

                // Pension
                if (vdrAdditionDeduction.IsNull("blnPension"))
                {
                    rcmd.Parameters.Add("@blnPension", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnPension", System.Data.SqlDbType.Bit).Value = vdrAdditionDeduction.blnPension;
                }

                // Holiday
                if (vdrAdditionDeduction.IsNull("blnHoliday"))
                {
                    rcmd.Parameters.Add("@blnHoliday", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnHoliday", System.Data.SqlDbType.Bit).Value = vdrAdditionDeduction.blnHoliday;
                }

                // Gross Up
                if (vdrAdditionDeduction.IsNull("blnGrossUp"))
                {
                    rcmd.Parameters.Add("@blnGrossUp", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnGrossUp", System.Data.SqlDbType.Bit).Value = vdrAdditionDeduction.blnGrossUp;
                }

                // Multiplier
                if (vdrAdditionDeduction.IsNull("dblMultiplier"))
                {
                    // SqlDbType.Float is the SQL double type, which matches the 0d literal. A null
                    // multiplier reaches the procedure as 0.0, the same as an explicit zero.
                    rcmd.Parameters.Add("@dblMultiplier", System.Data.SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblMultiplier", System.Data.SqlDbType.Float).Value = vdrAdditionDeduction.dblMultiplier;
                }

                // Optional Rate
                if (vdrAdditionDeduction.IsNull("dblOptionalRate"))
                {
                    // The optional rate follows the multiplier rule: with dblOptionalRate null,
                    // the command gets @dblOptionalRate = 0.0.
                    rcmd.Parameters.Add("@dblOptionalRate", System.Data.SqlDbType.Float).Value = 0d;
                }
                else
                {
                    rcmd.Parameters.Add("@dblOptionalRate", System.Data.SqlDbType.Float).Value = vdrAdditionDeduction.dblOptionalRate;
                }

                // Reducing Balance
                if (vdrAdditionDeduction.IsNull("blnReducingBalance"))
                {
                    rcmd.Parameters.Add("@blnReducingBalance", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnReducingBalance", System.Data.SqlDbType.Bit).Value = vdrAdditionDeduction.blnReducingBalance;
                }

                // Carry Forward Deficit
                if (vdrAdditionDeduction.IsNull("blnCarryForwardDeficit"))
                {
                    rcmd.Parameters.Add("@blnCarryForwardDeficit", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnCarryForwardDeficit", System.Data.SqlDbType.Bit).Value = vdrAdditionDeduction.blnCarryForwardDeficit;
                }

                // Modifiable
                if (vdrAdditionDeduction.IsNull("blnModifiable"))
                {
                    rcmd.Parameters.Add("@blnModifiable", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnModifiable", System.Data.SqlDbType.Bit).Value = vdrAdditionDeduction.blnModifiable;
                }

                // Display
                if (vdrAdditionDeduction.IsNull("blnDisplay"))
                {
                    rcmd.Parameters.Add("@blnDisplay", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnDisplay", System.Data.SqlDbType.Bit).Value = vdrAdditionDeduction.blnDisplay;
                }

                // Sort order priority
                if (vdrAdditionDeduction.IsNull("lngPayslipPriority"))
                {
                    // A null payslip priority is sent as 0, so such rows share priority 0 with any
                    // row given 0 on purpose.
                    rcmd.Parameters.Add("@lngPayslipPriority", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    // A non-null priority is passed through unchanged. This method applies no
                    // range check, so negative or very large values reach the procedure as they
                    // are.
                    rcmd.Parameters.Add("@lngPayslipPriority", System.Data.SqlDbType.Int).Value = vdrAdditionDeduction.lngPayslipPriority;
                }
                
                // LockedDate
                if (vdrAdditionDeduction.IsNull("dtmLockedDate"))
                {
                    // A null date is replaced with the shared
                    // clsDefaultColumnValues.dtm_DEFAULT_VALUE. The creation and modification
                    // dates below use the same value, so all three missing dates reach the
                    // procedure alike.
                    rcmd.Parameters.Add("@dtmLockedDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmLockedDate", System.Data.SqlDbType.DateTime).Value = vdrAdditionDeduction.dtmLockedDate;
                }

                // LockedBy
                if (vdrAdditionDeduction.IsNull("strLockedBy"))
                {
                    // An unset locker name is sent as an empty string, matching the other text
                    // columns.
                    rcmd.Parameters.Add("@strLockedBy", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strLockedBy", System.Data.SqlDbType.NVarChar).Value = vdrAdditionDeduction.strLockedBy;
                }

                // Creation Date
                if (vdrAdditionDeduction.IsNull("dtmCreationDate"))
                {
                    // Creation and modification dates are copied from the row exactly as they are.
                    // This method never sets either timestamp itself, so any new value must
                    // already be in the row before the call.
                    rcmd.Parameters.Add("@dtmCreationDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmCreationDate", System.Data.SqlDbType.DateTime).Value = vdrAdditionDeduction.dtmCreationDate;
                }

                // Modification Date
                if (vdrAdditionDeduction.IsNull("dtmModificationDate"))
                {
                    rcmd.Parameters.Add("@dtmModificationDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmModificationDate", System.Data.SqlDbType.DateTime).Value = vdrAdditionDeduction.dtmModificationDate;
                }

                // BACS Deduction
                if (vdrAdditionDeduction.IsNull("blnBACSDeduction"))
                {
                    rcmd.Parameters.Add("@blnBACSDeduction", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnBACSDeduction", System.Data.SqlDbType.Bit).Value = vdrAdditionDeduction.blnBACSDeduction;
                }

                // Holiday Credits
                if (vdrAdditionDeduction.IsNull("blnHolidayCredits"))
                {
                    rcmd.Parameters.Add("@blnHolidayCredits", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnHolidayCredits", System.Data.SqlDbType.Bit).Value = vdrAdditionDeduction.blnHolidayCredits;
                }

                // Holiday Pay
                if (vdrAdditionDeduction.IsNull("blnHolidayPay"))
                {
                    rcmd.Parameters.Add("@blnHolidayPay", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnHolidayPay", System.Data.SqlDbType.Bit).Value = vdrAdditionDeduction.blnHolidayPay;
                }

                // FK Customer
                if (vdrAdditionDeduction.IsNull("lngFKCustomer"))
                {
                    // Customer and billing rate keys follow the company key rule: null becomes 0.
                    rcmd.Parameters.Add("@lngFKCustomer", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCustomer", System.Data.SqlDbType.Int).Value = vdrAdditionDeduction.lngFKCustomer;
                }

                // FK Billing Rate
                if (vdrAdditionDeduction.IsNull("lngFKBillingRate"))
                {
                    rcmd.Parameters.Add("@lngFKBillingRate", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBillingRate", System.Data.SqlDbType.Int).Value = vdrAdditionDeduction.lngFKBillingRate;
                }

                // CIS Deduction
                if (vdrAdditionDeduction.IsNull("blnCISDedn"))
                {
                    rcmd.Parameters.Add("@blnCISDedn", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnCISDedn", System.Data.SqlDbType.Bit).Value = vdrAdditionDeduction.blnCISDedn;
                }

                // FK Department.
                if (vdrAdditionDeduction.IsNull("lngFKDepartment"))
                {
                    rcmd.Parameters.Add("@lngFKDepartment", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    // The department key also becomes 0 when null, like every other foreign key
                    // column in this method.
                    rcmd.Parameters.Add("@lngFKDepartment", System.Data.SqlDbType.Int).Value = vdrAdditionDeduction.lngFKDepartment;
                }

                // Umbrella exp, Yes or No
                if (vdrAdditionDeduction.IsNull("blnUmbrellaExp"))
                {
                    rcmd.Parameters.Add("@blnUmbrellaExp", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnUmbrellaExp", System.Data.SqlDbType.Bit).Value = vdrAdditionDeduction.blnUmbrellaExp;
                }

                // Var, Yes or No
                if (vdrAdditionDeduction.IsNull("blnVar"))
                {
                    rcmd.Parameters.Add("@blnVar", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnVar", System.Data.SqlDbType.Bit).Value = vdrAdditionDeduction.blnVar;
                }

                // Attachable Earnings, Yes or No
                if (vdrAdditionDeduction.IsNull("blnAttachableEarnings"))
                {
                    rcmd.Parameters.Add("@blnAttachableEarnings", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnAttachableEarnings", System.Data.SqlDbType.Bit).Value = vdrAdditionDeduction.blnAttachableEarnings;
                }

                // Qualifying Earnings, Yes or No
                if (vdrAdditionDeduction.IsNull("blnQualifyingEarnings"))
                {
                    rcmd.Parameters.Add("@blnQualifyingEarnings", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnQualifyingEarnings", System.Data.SqlDbType.Bit).Value = vdrAdditionDeduction.blnQualifyingEarnings;
                }

                // Salary Exchange, Yes or No
                if (vdrAdditionDeduction.IsNull("blnSalaryExchange"))
                {
                    rcmd.Parameters.Add("@blnSalaryExchange", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnSalaryExchange", System.Data.SqlDbType.Bit).Value = vdrAdditionDeduction.blnSalaryExchange;
                }

                // WPK Addition Deduction
                if (vdrAdditionDeduction.IsNull("lngWPKAdditionDeduction"))
                {
                    // This is the only BigInt parameter here. The int literal 0 used for a null
                    // value is converted by SqlClient when it sends the 64-bit parameter.
                    rcmd.Parameters.Add("@lngWPKAdditionDeduction", System.Data.SqlDbType.BigInt).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWPKAdditionDeduction", System.Data.SqlDbType.BigInt).Value = vdrAdditionDeduction.lngWPKAdditionDeduction;
                }

                // Portal Record Status
                if (vdrAdditionDeduction.IsNull("lngenmPortalRowStatus"))
                {
                    // Sent as Int; a null status reaches the procedure as 0, which cannot be told
                    // apart from an explicit 0.
                    rcmd.Parameters.Add("@lngenmPortalRowStatus", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmPortalRowStatus", System.Data.SqlDbType.Int).Value = vdrAdditionDeduction.lngenmPortalRowStatus;
                }

                // Payment Type
                if (vdrAdditionDeduction.IsNull("lngenmPaymentType"))
                {
                    // This is the last parameter appended. A new procedure parameter needs its own
                    // IsNull/else pair, with the name and SqlDbType the procedure declares,
                    // because values are matched by parameter name.
                    rcmd.Parameters.Add("@lngenmPaymentType", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmPaymentType", System.Data.SqlDbType.Int).Value = vdrAdditionDeduction.lngenmPaymentType;
                }

            }//try
            catch (SqlException sqlE)
            {
                // Throw this error back.
                blnSuccess = false;
                // Sets the failure flag and rethrows the SqlException to the caller, so the return
                // below is not reached on this path.
                throw sqlE;
            }
            catch (Exception e)
            {
                // Throw this error back.
                blnSuccess = false;
                // Any other error, such as an unknown column name passed to IsNull, is passed back
                // the same way and leaves rcmd partly filled.
                throw e;
            }//catch

            // Return boo.
            return blnSuccess;

        } // procedure SetParameter
        //**********************************
    }// class clsDALAdditionDeductionParameter
}
