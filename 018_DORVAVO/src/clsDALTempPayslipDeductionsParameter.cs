/*
 * Adds the parameters for the temporary payslip deductions procedures to a caller's SqlCommand
 * from one typed row. The key goes in only for updates. After it come four integer columns, a
 * remaining-deductions amount, seven description/admin-charge/amount triples and a company margin.
 * That gives 27 parameters for insert and 28 for update. Every null column is sent as a type
 * default (0, 0.0, empty string or false) instead of NULL, and any exception is rethrown to the
 * caller.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;
using DORVAVO;


namespace DORVAVO
{
  /// <summary>
  /// Has no fields, so a new instance per call carries nothing between calls.
  /// </summary>
  internal class clsDALTempPayslipDeductionsParameter
  {
    /// <summary>
    /// rcmd is taken by ref, but only its Parameters collection changes. Parameters are added
    /// without clearing the collection first, so calling this twice on one command adds each name
    /// twice.
    /// </summary>
    public bool SetParameter(ref SqlCommand rcmd, dstTempPayslipDeductions.tblTempPayslipDeductionsRow vdrTempPayslipDeductions, clsEnum.enmSQLOperation venmSQLOperation)
    {
      bool blnSuccess = true;

      try
      {
        // Only Update binds @lngPK from lngPKTempPayslipDeductions; any other enmSQLOperation
        // value, including Insert, skips it.
        if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
        {
          rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrTempPayslipDeductions.lngPKTempPayslipDeductions; // The Primary Key Only Used For Update Statements
        }

        // Each block tests the column by name with IsNull before reading the typed property. The
        // names must match the table's columns, because DataRow.IsNull throws for an unknown
        // column name. A null foreign key is sent as 0, so the procedure cannot tell it apart from
        // a real 0.
        if (vdrTempPayslipDeductions.IsNull("lngFKUser"))
        {
          rcmd.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = 0;
        }
        else
        {
          rcmd.Parameters.Add("@lngFKUser", SqlDbType.Int).Value = vdrTempPayslipDeductions.lngFKUser;
        }

        if (vdrTempPayslipDeductions.IsNull("lngFKPay"))
        {
          rcmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = 0;
        }
        else
        {
          rcmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = vdrTempPayslipDeductions.lngFKPay;
        }

        if (vdrTempPayslipDeductions.IsNull("lngPayWM"))
        {
          rcmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = 0;
        }
        else
        {
          rcmd.Parameters.Add("@lngPayWM", SqlDbType.Int).Value = vdrTempPayslipDeductions.lngPayWM;
        }

        if (vdrTempPayslipDeductions.IsNull("lngFKEmployee"))
        {
          rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = 0;
        }
        else
        {
          rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vdrTempPayslipDeductions.lngFKEmployee;
        }

        // Float parameters carry .NET doubles as SQL float; a null amount becomes 0.0.
        if (vdrTempPayslipDeductions.IsNull("dblRemainingDeductions"))
        {
          rcmd.Parameters.Add("@dblRemainingDeductions", SqlDbType.Float).Value = 0.0;
        }
        else
        {
          rcmd.Parameters.Add("@dblRemainingDeductions", SqlDbType.Float).Value = vdrTempPayslipDeductions.dblRemainingDeductions;
        }

        // Worked case for slot 1: strDescription1 "Uniform", blnAdminCharge1 null and dblAmount1
        // 12.5 bind as @strDescription1 "Uniform", @blnAdminCharge1 false and @dblAmount1 12.5.
        // Descriptions are NVarChar with no size set, so SqlClient takes the size from each value.
        if (vdrTempPayslipDeductions.IsNull("strDescription1"))
        {
          rcmd.Parameters.Add("@strDescription1", SqlDbType.NVarChar).Value = "";
        }
        else
        {
          rcmd.Parameters.Add("@strDescription1", SqlDbType.NVarChar).Value = vdrTempPayslipDeductions.strDescription1;
        }

        // A null admin-charge flag is sent as false, so null and an explicit false reach the
        // procedure the same way.
        if (vdrTempPayslipDeductions.IsNull("blnAdminCharge1"))
        {
          rcmd.Parameters.Add("@blnAdminCharge1", SqlDbType.Bit).Value = false;
        }
        else
        {
          rcmd.Parameters.Add("@blnAdminCharge1", SqlDbType.Bit).Value = vdrTempPayslipDeductions.blnAdminCharge1;
        }

        if (vdrTempPayslipDeductions.IsNull("dblAmount1"))
        {
          rcmd.Parameters.Add("@dblAmount1", SqlDbType.Float).Value = 0.0;
        }
        else
        {
          rcmd.Parameters.Add("@dblAmount1", SqlDbType.Float).Value = vdrTempPayslipDeductions.dblAmount1;
        }

        // Slots 2 to 7 repeat slot 1's description, admin-charge and amount pattern, each with its
        // own numeric suffix in both the column and parameter names.
        if (vdrTempPayslipDeductions.IsNull("strDescription2"))
        {
          rcmd.Parameters.Add("@strDescription2", SqlDbType.NVarChar).Value = "";
        }
        else
        {
          rcmd.Parameters.Add("@strDescription2", SqlDbType.NVarChar).Value = vdrTempPayslipDeductions.strDescription2;
        }

        if (vdrTempPayslipDeductions.IsNull("blnAdminCharge2"))
        {
          rcmd.Parameters.Add("@blnAdminCharge2", SqlDbType.Bit).Value = false;
        }
        else
        {
          rcmd.Parameters.Add("@blnAdminCharge2", SqlDbType.Bit).Value = vdrTempPayslipDeductions.blnAdminCharge2;
        }

        if (vdrTempPayslipDeductions.IsNull("dblAmount2"))
        {
          rcmd.Parameters.Add("@dblAmount2", SqlDbType.Float).Value = 0.0;
        }
        else
        {
          rcmd.Parameters.Add("@dblAmount2", SqlDbType.Float).Value = vdrTempPayslipDeductions.dblAmount2;
        }

        if (vdrTempPayslipDeductions.IsNull("strDescription3"))
        {
          rcmd.Parameters.Add("@strDescription3", SqlDbType.NVarChar).Value = "";
        }
        else
        {
          rcmd.Parameters.Add("@strDescription3", SqlDbType.NVarChar).Value = vdrTempPayslipDeductions.strDescription3;
        }

        if (vdrTempPayslipDeductions.IsNull("blnAdminCharge3"))
        {
          rcmd.Parameters.Add("@blnAdminCharge3", SqlDbType.Bit).Value = false;
        }
        else
        {
          rcmd.Parameters.Add("@blnAdminCharge3", SqlDbType.Bit).Value = vdrTempPayslipDeductions.blnAdminCharge3;
        }

        if (vdrTempPayslipDeductions.IsNull("dblAmount3"))
        {
          rcmd.Parameters.Add("@dblAmount3", SqlDbType.Float).Value = 0.0;
        }
        else
        {
          rcmd.Parameters.Add("@dblAmount3", SqlDbType.Float).Value = vdrTempPayslipDeductions.dblAmount3;
        }

        if (vdrTempPayslipDeductions.IsNull("strDescription4"))
        {
          rcmd.Parameters.Add("@strDescription4", SqlDbType.NVarChar).Value = "";
        }
        else
        {
          rcmd.Parameters.Add("@strDescription4", SqlDbType.NVarChar).Value = vdrTempPayslipDeductions.strDescription4;
        }

        if (vdrTempPayslipDeductions.IsNull("blnAdminCharge4"))
        {
          rcmd.Parameters.Add("@blnAdminCharge4", SqlDbType.Bit).Value = false;
        }
        else
        {
          rcmd.Parameters.Add("@blnAdminCharge4", SqlDbType.Bit).Value = vdrTempPayslipDeductions.blnAdminCharge4;
        }

        if (vdrTempPayslipDeductions.IsNull("dblAmount4"))
        {
          rcmd.Parameters.Add("@dblAmount4", SqlDbType.Float).Value = 0.0;
        }
        else
        {
          rcmd.Parameters.Add("@dblAmount4", SqlDbType.Float).Value = vdrTempPayslipDeductions.dblAmount4;
        }

        if (vdrTempPayslipDeductions.IsNull("strDescription5"))
        {
          rcmd.Parameters.Add("@strDescription5", SqlDbType.NVarChar).Value = "";
        }
        else
        {
          rcmd.Parameters.Add("@strDescription5", SqlDbType.NVarChar).Value = vdrTempPayslipDeductions.strDescription5;
        }

        if (vdrTempPayslipDeductions.IsNull("blnAdminCharge5"))
        {
          rcmd.Parameters.Add("@blnAdminCharge5", SqlDbType.Bit).Value = false;
        }
        else
        {
          rcmd.Parameters.Add("@blnAdminCharge5", SqlDbType.Bit).Value = vdrTempPayslipDeductions.blnAdminCharge5;
        }

        if (vdrTempPayslipDeductions.IsNull("dblAmount5"))
        {
          rcmd.Parameters.Add("@dblAmount5", SqlDbType.Float).Value = 0.0;
        }
        else
        {
          rcmd.Parameters.Add("@dblAmount5", SqlDbType.Float).Value = vdrTempPayslipDeductions.dblAmount5;
        }

        if (vdrTempPayslipDeductions.IsNull("strDescription6"))
        {
          rcmd.Parameters.Add("@strDescription6", SqlDbType.NVarChar).Value = "";
        }
        else
        {
          rcmd.Parameters.Add("@strDescription6", SqlDbType.NVarChar).Value = vdrTempPayslipDeductions.strDescription6;
        }

        if (vdrTempPayslipDeductions.IsNull("blnAdminCharge6"))
        {
          rcmd.Parameters.Add("@blnAdminCharge6", SqlDbType.Bit).Value = false;
        }
        else
        {
          rcmd.Parameters.Add("@blnAdminCharge6", SqlDbType.Bit).Value = vdrTempPayslipDeductions.blnAdminCharge6;
        }

        if (vdrTempPayslipDeductions.IsNull("dblAmount6"))
        {
          rcmd.Parameters.Add("@dblAmount6", SqlDbType.Float).Value = 0.0;
        }
        else
        {
          rcmd.Parameters.Add("@dblAmount6", SqlDbType.Float).Value = vdrTempPayslipDeductions.dblAmount6;
        }

        if (vdrTempPayslipDeductions.IsNull("strDescription7"))
        {
          rcmd.Parameters.Add("@strDescription7", SqlDbType.NVarChar).Value = "";
        }
        else
        {
          rcmd.Parameters.Add("@strDescription7", SqlDbType.NVarChar).Value = vdrTempPayslipDeductions.strDescription7;
        }

        if (vdrTempPayslipDeductions.IsNull("blnAdminCharge7"))
        {
          rcmd.Parameters.Add("@blnAdminCharge7", SqlDbType.Bit).Value = false;
        }
        else
        {
          rcmd.Parameters.Add("@blnAdminCharge7", SqlDbType.Bit).Value = vdrTempPayslipDeductions.blnAdminCharge7;
        }

        if (vdrTempPayslipDeductions.IsNull("dblAmount7"))
        {
          rcmd.Parameters.Add("@dblAmount7", SqlDbType.Float).Value = 0.0;
        }
        else
        {
          rcmd.Parameters.Add("@dblAmount7", SqlDbType.Float).Value = vdrTempPayslipDeductions.dblAmount7;
        }

        // The company margin is added last. Order does not matter, because SqlClient matches
        // stored-procedure parameters by name, but each name must be one the procedure declares or
        // the call fails.
        if (vdrTempPayslipDeductions.IsNull("dblCompanyMargin"))
        {
          rcmd.Parameters.Add("@dblCompanyMargin", SqlDbType.Float).Value = 0.0;
        }
        else
        {
          rcmd.Parameters.Add("@dblCompanyMargin", SqlDbType.Float).Value = vdrTempPayslipDeductions.dblCompanyMargin;
        }
      }
      catch (System.Data.SqlClient.SqlException sql_exception)
      {
        blnSuccess = false;
        throw sql_exception;
      }
      catch (System.Exception exc)
      {
        blnSuccess = false;
        throw exc;
      }

      // Reached only after every parameter has been added, so the method returns true whenever it
      // returns at all.
      return blnSuccess;
    }
  }
}
