/*
 * Adds the stored-procedure parameters for one printer row to a command the caller owns. It adds
 * @lngPK only for updates and substitutes an empty string or false wherever a column holds DBNull.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    internal class clsDALPrinterParameter
    {

        public bool SetParameter(ref SqlCommand rcmd, DORVAVO.Datasets.Standard.dstPrinter.tblPrinterRow vdrPrinter, DORVAVO.clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnSuccess = true;
            try
            {
                // Only Update sends the key. For Insert, or any other operation value, the
                // procedure gets no @lngPK.
                if (venmSQLOperation == DORVAVO.clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrPrinter.lngPKPrinter;
                }
                // The check goes through IsNull by column name because reading a typed-row
                // property that holds DBNull throws. For example, a row with a null device name
                // and strPort "LPT1" sends "" and "LPT1".
                if (vdrPrinter.IsNull("strDeviceName"))
                {
                    rcmd.Parameters.Add("@strDeviceName", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strDeviceName", System.Data.SqlDbType.NVarChar).Value = vdrPrinter.strDeviceName;
                }
                if (vdrPrinter.IsNull("strPort"))
                {
                    rcmd.Parameters.Add("@strPort", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strPort", System.Data.SqlDbType.NVarChar).Value = vdrPrinter.strPort;
                }
                // A null default flag is sent as false, not as DBNull.
                if (vdrPrinter.IsNull("blnDefaultPrinter"))
                {
                    rcmd.Parameters.Add("@blnDefaultPrinter", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnDefaultPrinter", System.Data.SqlDbType.Bit).Value = vdrPrinter.blnDefaultPrinter;
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnSuccess = false;
                throw e;
            }
            catch (Exception e)
            {
                blnSuccess = false;
                throw e;
            }
            return blnSuccess;
        }

    }

}
