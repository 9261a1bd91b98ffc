/*
 * Adds the parameters for the report message procedures to a caller's SqlCommand from a typed row.
 * @lngPK is added only for updates, followed by the message type, name and placeholder text. Each
 * of these is replaced by 0 or an empty string when its column is null, so this method never sends
 * a database NULL.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;


namespace DORVAVO
{
  internal class clsDALReportMessageParameter
  {
    public bool SetParameter(ref SqlCommand rcmd, dstReportMessage.tblReportMessageRow vdrReportMessage, clsEnum.enmSQLOperation venmSQLOperation)
    {
      bool blnSuccess = true;

      try
      {
        // Insert leaves @lngPK out, so an insert command gets 3 parameters and an update command
        // gets 4.
        if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
        {
          rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrReportMessage.lngPKReportMessage; // The Primary Key Only Used For Update Statements
        }

        // IsNull is tested before the typed property is read, so the property is read only when
        // the column holds a value. A null type is sent as 0 and cannot be told apart from a
        // stored 0.
        if (vdrReportMessage.IsNull("lngMessageTypeEnum"))
        {
          rcmd.Parameters.Add("@lngMessageTypeEnum", SqlDbType.Int).Value = 0;
        }
        else
        {
          rcmd.Parameters.Add("@lngMessageTypeEnum", SqlDbType.Int).Value = vdrReportMessage.lngMessageTypeEnum;
        }

        if (vdrReportMessage.IsNull("strMessageName"))
        {
          rcmd.Parameters.Add("@strMessageName", SqlDbType.VarChar).Value = "";
        }
        else
        {
          rcmd.Parameters.Add("@strMessageName", SqlDbType.VarChar).Value = vdrReportMessage.strMessageName;
        }

        if (vdrReportMessage.IsNull("strMessageWithPlaceHolders"))
        {
          rcmd.Parameters.Add("@strMessageWithPlaceHolders", SqlDbType.VarChar).Value = "";
        }
        else
        {
          rcmd.Parameters.Add("@strMessageWithPlaceHolders", SqlDbType.VarChar).Value = vdrReportMessage.strMessageWithPlaceHolders;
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

      return blnSuccess;
    }
  }
}
