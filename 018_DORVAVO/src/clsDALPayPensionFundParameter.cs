/*
 * Fills a caller-built SqlCommand with one typed parameter per column of a pay pension fund row,
 * so the command can run an insert or update. Each column is checked for null first. A null column
 * is replaced by a fixed default: 0 for Int, 0.0 for Float, an empty string for NVarChar and false
 * for Bit. An Update also gets the primary key as the first parameter. The method only appends
 * parameters; the caller sets the command's text, type and connection.
 */
using System;
using System.Linq;
using System.Data.SqlClient;
using System.Data;
using DORVAVO;

namespace DORVAVO
{
  /// <summary>
  /// Holds no fields, so a single instance can fill any number of commands; the only state touched
  /// is the command passed in by reference.
  /// </summary>
  internal class clsDALPayPensionFundParameter // Data Access Layer
  {
    // pick up the values from populated data row
    public bool SetParameter(ref SqlCommand rcmd, Datasets.Standard.dstPayPensionFund.tblPayPensionFundRow vdrPayPensionFund, clsEnum.enmSQLOperation venmSQLOperation)
    {
      // Starts true and is returned only on the normal path; both catch blocks rethrow, so a
      // failure reaches the caller as an exception rather than as false.
      bool blnAns = true; // Function return code

      // Every column below follows the same pattern of IsNull by column name and then the typed
      // property, because reading a typed row property whose value is DBNull throws instead of
      // returning a default.
      try
      {

        // For an Update command, only
        if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
        {
          // Only the Update operation gets @lngPK, taken from lngPKPayPensionFund; for Insert or
          // any other enum value the command has no key parameter and starts with @lngFKPay.
          rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrPayPensionFund.lngPKPayPensionFund;
        }

        // Add parameter for each column in the table       
        if (vdrPayPensionFund.IsNull("lngFKPay"))
        {
          // A null foreign key is sent as 0, not DBNull, so the database receives a real zero and
          // cannot tell a missing link from key 0.
          rcmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = 0;
        }
        else
        {
          rcmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = vdrPayPensionFund.lngFKPay;
        }

        if (vdrPayPensionFund.IsNull("lngFKPensionFund"))
        {
          rcmd.Parameters.Add("@lngFKPensionFund", SqlDbType.Int).Value = 0;
        }
        else
        {
          rcmd.Parameters.Add("@lngFKPensionFund", SqlDbType.Int).Value = vdrPayPensionFund.lngFKPensionFund;
        }

        if (vdrPayPensionFund.IsNull("lngFKLUPensionSchemeType"))
        {
          rcmd.Parameters.Add("@lngFKLUPensionSchemeType", SqlDbType.Int).Value = 0;
        }
        else
        {
          rcmd.Parameters.Add("@lngFKLUPensionSchemeType", SqlDbType.Int).Value = vdrPayPensionFund.lngFKLUPensionSchemeType;
        }

        if (vdrPayPensionFund.IsNull("strEmployeeSchemeRef"))
        {
          // A null scheme reference becomes an empty string; no Size is given, so the parameter
          // takes its length from the value.
          rcmd.Parameters.Add("@strEmployeeSchemeRef", SqlDbType.NVarChar).Value = "";
        }
        else
        {
          rcmd.Parameters.Add("@strEmployeeSchemeRef", SqlDbType.NVarChar).Value = vdrPayPensionFund.strEmployeeSchemeRef;
        }

        if (vdrPayPensionFund.IsNull("dblMPEE"))
        {
          // Float parameters carry a double; for example, a null dblMPEE is sent as 0.0, the same
          // as a stored zero.
          rcmd.Parameters.Add("@dblMPEE", SqlDbType.Float).Value = 0.0;
        }
        else
        {
          rcmd.Parameters.Add("@dblMPEE", SqlDbType.Float).Value = vdrPayPensionFund.dblMPEE;
        }

        if (vdrPayPensionFund.IsNull("dblMPER"))
        {
          rcmd.Parameters.Add("@dblMPER", SqlDbType.Float).Value = 0.0;
        }
        else
        {
          rcmd.Parameters.Add("@dblMPER", SqlDbType.Float).Value = vdrPayPensionFund.dblMPER;
        }

        if (vdrPayPensionFund.IsNull("blnMainPension"))
        {
          // Null flags become false, so after a save a null Bit column cannot be told apart from
          // an explicit false.
          rcmd.Parameters.Add("@blnMainPension", SqlDbType.Bit).Value = false;
        }
        else
        {
          rcmd.Parameters.Add("@blnMainPension", SqlDbType.Bit).Value = vdrPayPensionFund.blnMainPension;
        }

        if (vdrPayPensionFund.IsNull("blnEmployeePercentage"))
        {
          rcmd.Parameters.Add("@blnEmployeePercentage", SqlDbType.Bit).Value = false;
        }
        else
        {
          rcmd.Parameters.Add("@blnEmployeePercentage", SqlDbType.Bit).Value = vdrPayPensionFund.blnEmployeePercentage;
        }

        if (vdrPayPensionFund.IsNull("blnEmployerPercentage"))
        {
          rcmd.Parameters.Add("@blnEmployerPercentage", SqlDbType.Bit).Value = false;
        }
        else
        {
          rcmd.Parameters.Add("@blnEmployerPercentage", SqlDbType.Bit).Value = vdrPayPensionFund.blnEmployerPercentage;
        }

        // The percentage values and their Bit flags are passed independently; nothing here checks
        // that a percentage is set when its flag is true, or the reverse.
        if (vdrPayPensionFund.IsNull("dblEePercent"))
        {
          rcmd.Parameters.Add("@dblEePercent", SqlDbType.Float).Value = 0.0;
        }
        else
        {
          rcmd.Parameters.Add("@dblEePercent", SqlDbType.Float).Value = vdrPayPensionFund.dblEePercent;
        }

        if (vdrPayPensionFund.IsNull("dblErPercent"))
        {
          rcmd.Parameters.Add("@dblErPercent", SqlDbType.Float).Value = 0.0;
        }
        else
        {
          rcmd.Parameters.Add("@dblErPercent", SqlDbType.Float).Value = vdrPayPensionFund.dblErPercent;
        }

        if (vdrPayPensionFund.IsNull("blnLimits"))
        {
          rcmd.Parameters.Add("@blnLimits", SqlDbType.Bit).Value = false;
        }
        else
        {
          rcmd.Parameters.Add("@blnLimits", SqlDbType.Bit).Value = vdrPayPensionFund.blnLimits;
        }

        if (vdrPayPensionFund.IsNull("blnEmployerPaysEeNIRebate"))
        {
          rcmd.Parameters.Add("@blnEmployerPaysEeNIRebate", SqlDbType.Bit).Value = false;
        }
        else
        {
          rcmd.Parameters.Add("@blnEmployerPaysEeNIRebate", SqlDbType.Bit).Value = vdrPayPensionFund.blnEmployerPaysEeNIRebate;
        }

        // Employee and employer pensionable pay are each defaulted separately, so one can be 0.0
        // while the other keeps its row value.
        if (vdrPayPensionFund.IsNull("dblEePensionablePay"))
        {
          rcmd.Parameters.Add("@dblEePensionablePay", SqlDbType.Float).Value = 0.0;
        }
        else
        {
          rcmd.Parameters.Add("@dblEePensionablePay", SqlDbType.Float).Value = vdrPayPensionFund.dblEePensionablePay;
        }

        if (vdrPayPensionFund.IsNull("dblErPensionablePay"))
        {
          rcmd.Parameters.Add("@dblErPensionablePay", SqlDbType.Float).Value = 0.0;
        }
        else
        {
          rcmd.Parameters.Add("@dblErPensionablePay", SqlDbType.Float).Value = vdrPayPensionFund.dblErPensionablePay;
        }

        if (vdrPayPensionFund.IsNull("blnAEPension"))
        {
          rcmd.Parameters.Add("@blnAEPension", SqlDbType.Bit).Value = false;
        }
        else
        {
          rcmd.Parameters.Add("@blnAEPension", SqlDbType.Bit).Value = vdrPayPensionFund.blnAEPension;
        }

        if (vdrPayPensionFund.IsNull("blnEeAVCPercentage"))
        {
          rcmd.Parameters.Add("@blnEeAVCPercentage", SqlDbType.Bit).Value = false;
        }
        else
        {
          rcmd.Parameters.Add("@blnEeAVCPercentage", SqlDbType.Bit).Value = vdrPayPensionFund.blnEeAVCPercentage;
        }

        if (vdrPayPensionFund.IsNull("dblEmpAVCValue"))
        {
          rcmd.Parameters.Add("@dblEmpAVCValue", SqlDbType.Float).Value = 0.0;
        }
        else
        {
          rcmd.Parameters.Add("@dblEmpAVCValue", SqlDbType.Float).Value = vdrPayPensionFund.dblEmpAVCValue;
        }

        if (vdrPayPensionFund.IsNull("dblEEPerAVCValue"))
        {
          rcmd.Parameters.Add("@dblEEPerAVCValue", SqlDbType.Float).Value = 0.0;
        }
        else
        {
          rcmd.Parameters.Add("@dblEEPerAVCValue", SqlDbType.Float).Value = vdrPayPensionFund.dblEEPerAVCValue;
        }

        if (vdrPayPensionFund.IsNull("dblGovPenContribution"))
        {
          rcmd.Parameters.Add("@dblGovPenContribution", SqlDbType.Float).Value = 0.0;
        }
        else
        {
          rcmd.Parameters.Add("@dblGovPenContribution", SqlDbType.Float).Value = vdrPayPensionFund.dblGovPenContribution;
        }

        // Same null-to-0 rule as the other Int keys, applied to the payment source link.
        if (vdrPayPensionFund.IsNull("lngFKPaymentSource"))
        {
          rcmd.Parameters.Add("@lngFKPaymentSource", SqlDbType.Int).Value = 0;
        }
        else
        {
          rcmd.Parameters.Add("@lngFKPaymentSource", SqlDbType.Int).Value = vdrPayPensionFund.lngFKPaymentSource;
        }

        if (vdrPayPensionFund.IsNull("blnSalaryExchange"))
        {
          rcmd.Parameters.Add("@blnSalaryExchange", SqlDbType.Bit).Value = false;
        }
        else
        {
          rcmd.Parameters.Add("@blnSalaryExchange", SqlDbType.Bit).Value = vdrPayPensionFund.blnSalaryExchange;
        }

        if (vdrPayPensionFund.IsNull("lngFKAEGroup"))
        {
          rcmd.Parameters.Add("@lngFKAEGroup", SqlDbType.Int).Value = 0;
        }
        else
        {
          rcmd.Parameters.Add("@lngFKAEGroup", SqlDbType.Int).Value = vdrPayPensionFund.lngFKAEGroup;
        }

        if (vdrPayPensionFund.IsNull("blnERNISavingIncluded"))
        {
          rcmd.Parameters.Add("@blnERNISavingIncluded", SqlDbType.Bit).Value = false;
        }
        else
        {
          rcmd.Parameters.Add("@blnERNISavingIncluded", SqlDbType.Bit).Value = vdrPayPensionFund.blnERNISavingIncluded;
        }

        // The last parameter added; the parameter order here matches the column order of the row
        // rather than any order the stored procedure needs.
        if (vdrPayPensionFund.IsNull("strScheduleRefNumber"))
        {
          rcmd.Parameters.Add("@strScheduleRefNumber", SqlDbType.NVarChar).Value = "";
        }
        else
        {
          rcmd.Parameters.Add("@strScheduleRefNumber", SqlDbType.NVarChar).Value = vdrPayPensionFund.strScheduleRefNumber;
        }
      }
      catch (SqlException sex)
      {
        // assign catch exception to System Variable
        blnAns = false;
        // A SqlException is passed on to the caller, which then gets no return value; any
        // parameters already added stay on the command.
        throw sex;
      }
      catch (Exception ex)
      {
        // assign catch exception to System Variable
        blnAns = false;
        // Any other exception, such as a failed cast of a row value, is also rethrown, leaving the
        // command partly filled with parameters.
        throw ex;
      }
      // Reached only when every parameter was added, so the value returned here is always true.
      return blnAns;
    }
  }
}
