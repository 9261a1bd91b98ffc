/*
 * Fills a stored-procedure command with one parameter per column of a typed
 * tblEmployeeAdditionDeduction row, for an insert or an update. The caller supplies the command by
 * ref and the operation; Update adds the row's key as @lngPK before the column parameters, while
 * any other operation leaves it out. Each null column is replaced by a fixed default instead of
 * DBNull, so the procedure never receives a null. The defaults are 0 for keys, 0.0 for floats,
 * false for bits, an empty string for text and clsDefaultColumnValues.dtm_DEFAULT_VALUE for the
 * date. The method returns true or throws.
 */
using System;
using System.Data.SqlClient;
using DORVAVO;

namespace DORVAVO{
	internal class clsDALEmployeeAdditionDeductionParameter
	{
		/// <summary>
		/// Parameters are appended to rcmd's collection. Their names must match the procedure's
		/// parameter names, because stored-procedure parameters bind by name.
		/// </summary>
		public bool SetParameter(ref System.Data.SqlClient.SqlCommand rcmd, Datasets.Standard.dstEmployeeAdditionDeduction.tblEmployeeAdditionDeductionRow vdrEmployeeAdditionDeduction, clsEnum.enmSQLOperation venmSQLOperation)
		{
			Boolean blnTransaction = true;

            try
            {
                // Only Update sends @lngPK, which is taken from the row's own key and added before
                // all other parameters; any other operation sends no key parameter.
                if ((venmSQLOperation == clsEnum.enmSQLOperation.Update))
                {
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrEmployeeAdditionDeduction.lngPKEmployeeAdditionDeduction;
                }

                // IsNull is checked before reading the typed property because a typed-row accessor
                // throws StrongTypingException on DBNull. IsNull by column name also throws if the
                // table has no column of that name.
                if (vdrEmployeeAdditionDeduction.IsNull("lngFKAdditionDeduction"))
                {
                    // A null key becomes 0, so the procedure sees the same value for a missing
                    // link as for a stored 0.
                    rcmd.Parameters.Add("@lngFKAdditionDeduction", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKAdditionDeduction", System.Data.SqlDbType.Int).Value = vdrEmployeeAdditionDeduction.lngFKAdditionDeduction;
                }


                if (vdrEmployeeAdditionDeduction.IsNull("lngFKEmployee"))
                {
                    rcmd.Parameters.Add("@lngFKEmployee", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKEmployee", System.Data.SqlDbType.Int).Value = vdrEmployeeAdditionDeduction.lngFKEmployee;
                }


                if (vdrEmployeeAdditionDeduction.IsNull("blnHours"))
                {
                    // A null flag is sent as false, indistinguishable from an explicit false.
                    rcmd.Parameters.Add("@blnHours", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnHours", System.Data.SqlDbType.Bit).Value = vdrEmployeeAdditionDeduction.blnHours;
                }


                if (vdrEmployeeAdditionDeduction.IsNull("dblValue"))
                {
                    // SqlDbType.Float maps to a .NET double. Example: a row with dblValue null and
                    // dblRate 12.5 sends @dblValue 0.0 and @dblRate 12.5.
                    rcmd.Parameters.Add("@dblValue", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblValue", System.Data.SqlDbType.Float).Value = vdrEmployeeAdditionDeduction.dblValue;
                }


                if (vdrEmployeeAdditionDeduction.IsNull("dblLoanAmount"))
                {
                    rcmd.Parameters.Add("@dblLoanAmount", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblLoanAmount", System.Data.SqlDbType.Float).Value = vdrEmployeeAdditionDeduction.dblLoanAmount;
                }


                if (vdrEmployeeAdditionDeduction.IsNull("dblBFLoanAmount"))
                {
                    rcmd.Parameters.Add("@dblBFLoanAmount", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblBFLoanAmount", System.Data.SqlDbType.Float).Value = vdrEmployeeAdditionDeduction.dblBFLoanAmount;
                }


                if (vdrEmployeeAdditionDeduction.IsNull("dblLoanDeduction"))
                {
                    rcmd.Parameters.Add("@dblLoanDeduction", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblLoanDeduction", System.Data.SqlDbType.Float).Value = vdrEmployeeAdditionDeduction.dblLoanDeduction;
                }


                if (vdrEmployeeAdditionDeduction.IsNull("dblBFLoanDeduction"))
                {
                    rcmd.Parameters.Add("@dblBFLoanDeduction", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblBFLoanDeduction", System.Data.SqlDbType.Float).Value = vdrEmployeeAdditionDeduction.dblBFLoanDeduction;
                }


                if (vdrEmployeeAdditionDeduction.IsNull("dtmRBStartDate"))
                {
                    // SqlDbType.DateTime covers a narrower range than .NET DateTime, so both this
                    // default and any date stored in the row must fall inside it, or the command
                    // fails when executed.
                    rcmd.Parameters.Add("@dtmRBStartDate", System.Data.SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                }
                else
                {
                    rcmd.Parameters.Add("@dtmRBStartDate", System.Data.SqlDbType.DateTime).Value = vdrEmployeeAdditionDeduction.dtmRBStartDate;
                }


                if (vdrEmployeeAdditionDeduction.IsNull("lngFKLUPaymentMethod"))
                {
                    rcmd.Parameters.Add("@lngFKLUPaymentMethod", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKLUPaymentMethod", System.Data.SqlDbType.Int).Value = vdrEmployeeAdditionDeduction.lngFKLUPaymentMethod;
                }


                if (vdrEmployeeAdditionDeduction.IsNull("lngFKBankAccount"))
                {
                    rcmd.Parameters.Add("@lngFKBankAccount", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBankAccount", System.Data.SqlDbType.Int).Value = vdrEmployeeAdditionDeduction.lngFKBankAccount;
                }


                if (vdrEmployeeAdditionDeduction.IsNull("blnCISDedn"))
                {
                    rcmd.Parameters.Add("@blnCISDedn", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnCISDedn", System.Data.SqlDbType.Bit).Value = vdrEmployeeAdditionDeduction.blnCISDedn;
                }


                if (vdrEmployeeAdditionDeduction.IsNull("lngFKCustomer"))
                {
                    rcmd.Parameters.Add("@lngFKCustomer", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCustomer", System.Data.SqlDbType.Int).Value = vdrEmployeeAdditionDeduction.lngFKCustomer;
                }


                if (vdrEmployeeAdditionDeduction.IsNull("lngFKBillingRate"))
                {
                    rcmd.Parameters.Add("@lngFKBillingRate", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKBillingRate", System.Data.SqlDbType.Int).Value = vdrEmployeeAdditionDeduction.lngFKBillingRate;
                }


                if (vdrEmployeeAdditionDeduction.IsNull("strPayandBillRef"))
                {
                    // A null text column becomes an empty string; an NVarChar parameter given no
                    // size takes its length from the value.
                    rcmd.Parameters.Add("@strPayandBillRef", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strPayandBillRef", System.Data.SqlDbType.NVarChar).Value = vdrEmployeeAdditionDeduction.strPayandBillRef;
                }


                if (vdrEmployeeAdditionDeduction.IsNull("blnUmbrellaExp"))
                {
                    rcmd.Parameters.Add("@blnUmbrellaExp", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnUmbrellaExp", System.Data.SqlDbType.Bit).Value = vdrEmployeeAdditionDeduction.blnUmbrellaExp;
                }


                if (vdrEmployeeAdditionDeduction.IsNull("dblRate"))
                {
                    rcmd.Parameters.Add("@dblRate", System.Data.SqlDbType.Float).Value = 0.0;
                }
                else
                {
                    rcmd.Parameters.Add("@dblRate", System.Data.SqlDbType.Float).Value = vdrEmployeeAdditionDeduction.dblRate;
                }


                if (vdrEmployeeAdditionDeduction.IsNull("lngFKGeneralLedger"))
                {
                    rcmd.Parameters.Add("@lngFKGeneralLedger", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKGeneralLedger", System.Data.SqlDbType.Int).Value = vdrEmployeeAdditionDeduction.lngFKGeneralLedger;
                }


                if (vdrEmployeeAdditionDeduction.IsNull("lngFKDepartment"))
                {
                    rcmd.Parameters.Add("@lngFKDepartment", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKDepartment", System.Data.SqlDbType.Int).Value = vdrEmployeeAdditionDeduction.lngFKDepartment;
                }

            }
            catch (System.Data.SqlClient.SqlException err)
            {
                blnTransaction = false;

                throw err;
            }
            catch (System.Exception err)
            {
                blnTransaction = false;

                throw err;
            }

            // Reached only when every Add succeeded, so the result here is always true; failures
            // reach the caller as rethrown exceptions.
            return blnTransaction;
		
		}
	}
}
