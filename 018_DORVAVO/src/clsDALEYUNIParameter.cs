/*
 * Copies one tblEYUNI row into named parameters on a SqlCommand the caller has already built, so a
 * stored procedure can save it. The caller chooses the procedure and the operation, then connects
 * and executes; this method only appends parameters. Before each typed property is read, its
 * column is tested with IsNull, and a null is sent as 0 or an empty string instead of DBNull.
 * Exceptions are rethrown, so a normal return gives true.
 */
using System;
using System.Data.SqlClient;
using System.Data;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
  class clsDALEYUNIParameter
  {
    /// <summary>
    /// Adds to whatever rcmd already holds and clears nothing, so a second call on the same command
    /// adds every name again. Each name must match a parameter of the procedure the caller set.
    /// </summary>
    public bool SetParameter(ref SqlCommand rcmd, dstEYUNI.tblEYUNIRow vdrEYUNI, clsEnum.enmSQLOperation venmSQLOperation)
    {
      bool blnSuccess = true;
      try
      {
        // Only Update sends the key. Any other operation value, such as Insert, leaves @lngPK off
        // the command.
        if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
        {
          rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrEYUNI.lngPKEYUNI;
        }
        #region foreign keys
        // The IsNull check by column name must come first because a typed DataSet property throws
        // StrongTypingException when its column holds DBNull. A null foreign key goes out as 0,
        // not NULL.
        if (vdrEYUNI.IsNull("lngFKEYU") == true)
        {
          rcmd.Parameters.Add("@lngFKEYU", SqlDbType.Int).Value = 0;
        }
        else
        {
          rcmd.Parameters.Add("@lngFKEYU", SqlDbType.Int).Value = vdrEYUNI.lngFKEYU;
        }

        if (vdrEYUNI.IsNull("lngFKLUNICode") == true)
        {
          rcmd.Parameters.Add("@lngFKLUNICode", SqlDbType.Int).Value = 0;
        }
        else
        {
          rcmd.Parameters.Add("@lngFKLUNICode", SqlDbType.Int).Value = vdrEYUNI.lngFKLUNICode;
        }
        #endregion
        #region fields
        // Example: a row with dblUptoLEL null and dblLELtoPT 150.5 sends @dblUptoLEL = 0 and
        // @dblLELtoPT = 150.5, so a stored 0 and a null both arrive as 0.
        if (vdrEYUNI.IsNull("dblUptoLEL") == true)
        {
          rcmd.Parameters.Add("@dblUptoLEL", SqlDbType.Float).Value = 0;
        }
        else
        {
          rcmd.Parameters.Add("@dblUptoLEL", SqlDbType.Float).Value = vdrEYUNI.dblUptoLEL;
        }

        if (vdrEYUNI.IsNull("dblLELtoPT") == true)
        {
          rcmd.Parameters.Add("@dblLELtoPT", SqlDbType.Float).Value = 0;
        }
        else
        {
          rcmd.Parameters.Add("@dblLELtoPT", SqlDbType.Float).Value = vdrEYUNI.dblLELtoPT;
        }

        if (vdrEYUNI.IsNull("dblPTtoUAP") == true)
        {
          rcmd.Parameters.Add("@dblPTtoUAP", SqlDbType.Float).Value = 0;
        }
        else
        {
          rcmd.Parameters.Add("@dblPTtoUAP", SqlDbType.Float).Value = vdrEYUNI.dblPTtoUAP;
        }

        if (vdrEYUNI.IsNull("dblUAPtoUEL") == true)
        {
          rcmd.Parameters.Add("@dblUAPtoUEL", SqlDbType.Float).Value = 0;
        }
        else
        {
          rcmd.Parameters.Add("@dblUAPtoUEL", SqlDbType.Float).Value = vdrEYUNI.dblUAPtoUEL;
        }

        if (vdrEYUNI.IsNull("dblEmployeeNI") == true)
        {
          rcmd.Parameters.Add("@dblEmployeeNI", SqlDbType.Float).Value = 0;
        }
        else
        {
          rcmd.Parameters.Add("@dblEmployeeNI", SqlDbType.Float).Value = vdrEYUNI.dblEmployeeNI;
        }

        if (vdrEYUNI.IsNull("dblEmployerNI") == true)
        {
          rcmd.Parameters.Add("@dblEmployerNI", SqlDbType.Float).Value = 0;
        }
        else
        {
          rcmd.Parameters.Add("@dblEmployerNI", SqlDbType.Float).Value = vdrEYUNI.dblEmployerNI;
        }

        // This is the only text column; a null goes out as an empty string under NChar rather than
        // as 0.
        if (vdrEYUNI.IsNull("strSCON") == true)
        {
          rcmd.Parameters.Add("@strSCON", SqlDbType.NChar).Value = "";
        }
        else
        {
          rcmd.Parameters.Add("@strSCON", SqlDbType.NChar).Value = vdrEYUNI.strSCON;
        }

        if (vdrEYUNI.IsNull("dblGrossEarningsForNICs") == true)
        {
          rcmd.Parameters.Add("@dblGrossEarningsForNICs", SqlDbType.Float).Value = 0;
        }
        else
        {
          rcmd.Parameters.Add("@dblGrossEarningsForNICs", SqlDbType.Float).Value = vdrEYUNI.dblGrossEarningsForNICs;
        }

        if (vdrEYUNI.IsNull("dblPTtoUEL") == true)
        {
          rcmd.Parameters.Add("@dblPTtoUEL", SqlDbType.Float).Value = 0;
        }
        else
        {
          rcmd.Parameters.Add("@dblPTtoUEL", SqlDbType.Float).Value = vdrEYUNI.dblPTtoUEL;
        }
        #endregion
      }
      catch (SqlException SQLexc)
      {
        blnSuccess = false;
        throw SQLexc;
      }
      catch (Exception exc)
      {
        blnSuccess = false;
        throw exc;
      }
      return blnSuccess;
    }
  }
}
