/*
 * Copies one pension-export-detail row into the named parameters of a stored-procedure command.
 * The key is sent only for updates, and each null column is replaced with 0 for integers or an
 * empty string for text. The caller builds the command, passes it by ref together with the row and
 * the operation, and executes it afterwards.
 */
using System;
using System.Web;

using System.Data;
using System.Data.SqlClient;

namespace DORVAVO
{
    internal class clsDALPensionExportDetailParameter
    {

        public bool SetParameter(ref SqlCommand rcmd, Datasets.Standard.dstPensionExportDetail.tblPensionExportDetailRow vdrPensionExportDetail, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnRtn = true;

            try
            {
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // The typed accessor throws StrongTypingException when the key is null, so an
                    // Update needs a row whose key is set.
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrPensionExportDetail.lngPKPensionExportDetail;
                }

                // IsNull looks the column up by name, so a column renamed in the dataset makes it
                // throw ArgumentException rather than quietly sending a default.
                if (vdrPensionExportDetail.IsNull("lngFKPensionExport"))
                {
                    // A null foreign key is sent as 0, never as DBNull. For example, a row with no
                    // export set gets @lngFKPensionExport = 0.
                    rcmd.Parameters.Add("@lngFKPensionExport", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPensionExport", SqlDbType.Int).Value = vdrPensionExportDetail.lngFKPensionExport;
                }

                if (vdrPensionExportDetail.IsNull("lngFKPensionExportField"))
                {
                    rcmd.Parameters.Add("@lngFKPensionExportField", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPensionExportField", SqlDbType.Int).Value = vdrPensionExportDetail.lngFKPensionExportField;
                }

                if (vdrPensionExportDetail.IsNull("strColumnName"))
                {
                    // Null text is sent as an empty string, so the procedure receives "" rather
                    // than NULL.
                    rcmd.Parameters.Add("@strColumnName", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strColumnName", SqlDbType.NVarChar).Value = vdrPensionExportDetail.strColumnName;
                }
                if (vdrPensionExportDetail.IsNull("strDefaultValue"))
                {
                    rcmd.Parameters.Add("@strDefaultValue", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strDefaultValue", SqlDbType.NVarChar).Value = vdrPensionExportDetail.strDefaultValue;
                }
                if (vdrPensionExportDetail.IsNull("lngRowOrder"))
                {
                    rcmd.Parameters.Add("@lngRowOrder", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngRowOrder", SqlDbType.Int).Value = vdrPensionExportDetail.lngRowOrder;
                }

                if (vdrPensionExportDetail.IsNull("lngRowTypeEnum"))
                {
                    rcmd.Parameters.Add("@lngRowTypeEnum", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngRowTypeEnum", SqlDbType.Int).Value = vdrPensionExportDetail.lngRowTypeEnum;
                }

                // The same rule applies here: a detail row with no export group is sent with
                // @lngFKPensionExportGroup = 0.
                if (vdrPensionExportDetail.IsNull("lngFKPensionExportGroup"))
                {
                    rcmd.Parameters.Add("@lngFKPensionExportGroup", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKPensionExportGroup", SqlDbType.Int).Value = vdrPensionExportDetail.lngFKPensionExportGroup;
                }
                if (vdrPensionExportDetail.IsNull("strFormat"))
                {
                    rcmd.Parameters.Add("@strFormat", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strFormat", SqlDbType.NVarChar).Value = vdrPensionExportDetail.strFormat;
                }

            }
            catch (System.Data.SqlClient.SqlException SQLex)
            {
                //'Sql Server error
                blnRtn = false;
                throw SQLex;
            }
            catch (Exception ex)
            {
                //' All other errors
                blnRtn = false;
                throw ex;
            }
            // Both catch blocks rethrow, so a normal return is always true.
            return blnRtn;
        }

    }
    //End of class
}
//End of namespace
