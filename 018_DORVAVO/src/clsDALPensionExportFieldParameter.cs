/*
 * Copies one pension export field row into the parameters of a SqlCommand so that the command can
 * save it. Null text columns are sent as empty strings and null integer columns as 0, so no
 * parameter is NULL. @lngPK is added only for update operations, and the caller executes the
 * command afterwards.
 */
using System;
using System.Data.SqlClient;
using System.Data;

namespace DORVAVO
{
    class clsDALPensionExportFieldParameter
    {
        public bool SetParameter(ref SqlCommand rcmd, Datasets.Standard.dstPensionExportField.tblPensionExportFieldRow vdrPensionExportField, clsEnum.enmSQLOperation venmSQLOperation)
        {

            bool ret = true;
            
            try
            {

                // The key is needed only to identify the existing record during an update.
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {

                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrPensionExportField.lngPKPensionExportField;

                }

                // The NVarChar parameters are added without a size, so the provider sizes each one
                // from the string assigned to it. A null description becomes "".
                if (vdrPensionExportField.IsNull("strFieldDescription"))
                {

                    rcmd.Parameters.Add("@strFieldDescription", SqlDbType.NVarChar).Value = "";

                }
                else
                {

                    rcmd.Parameters.Add("@strFieldDescription", SqlDbType.NVarChar).Value = vdrPensionExportField.strFieldDescription;

                }

                if (vdrPensionExportField.IsNull("strFieldName"))
                {

                    rcmd.Parameters.Add("@strFieldName", SqlDbType.NVarChar).Value = "";

                }
                else
                {

                    rcmd.Parameters.Add("@strFieldName", SqlDbType.NVarChar).Value = vdrPensionExportField.strFieldName;

                }

                if (vdrPensionExportField.IsNull("strTable"))
                {

                    rcmd.Parameters.Add("@strTable", SqlDbType.NVarChar).Value = "";

                }
                else
                {

                    rcmd.Parameters.Add("@strTable", SqlDbType.NVarChar).Value = vdrPensionExportField.strTable;

                }

                // IsNull is checked before reading each typed integer column, because the typed
                // property throws on DBNull. A null value is sent as 0.
                if (vdrPensionExportField.IsNull("lngFieldOrder"))
                {

                    rcmd.Parameters.Add("@lngFieldOrder", SqlDbType.Int).Value = 0;

                }
                else
                {

                    rcmd.Parameters.Add("@lngFieldOrder", SqlDbType.Int).Value = vdrPensionExportField.lngFieldOrder;

                }

                if (vdrPensionExportField.IsNull("lngSection"))
                {

                    rcmd.Parameters.Add("@lngSection", SqlDbType.Int).Value = 0;

                }
                else
                {

                    rcmd.Parameters.Add("@lngSection", SqlDbType.Int).Value = vdrPensionExportField.lngSection;

                }

                if (vdrPensionExportField.IsNull("lngCategory"))
                {

                    rcmd.Parameters.Add("@lngCategory", SqlDbType.Int).Value = 0;

                }
                else
                {

                    rcmd.Parameters.Add("@lngCategory", SqlDbType.Int).Value = vdrPensionExportField.lngCategory;

                }

                if (vdrPensionExportField.IsNull("lngGroup"))
                {

                    rcmd.Parameters.Add("@lngGroup", SqlDbType.Int).Value = 0;

                }
                else
                {

                    rcmd.Parameters.Add("@lngGroup", SqlDbType.Int).Value = vdrPensionExportField.lngGroup;

                }

                // A null format string is sent as "", the same default used by the other text
                // columns.
                if (vdrPensionExportField.IsNull("strFormat"))
                {

                    rcmd.Parameters.Add("@strFormat", SqlDbType.NVarChar).Value = "";

                }
                else
                {

                    rcmd.Parameters.Add("@strFormat", SqlDbType.NVarChar).Value = vdrPensionExportField.strFormat;

                }

                if (vdrPensionExportField.IsNull("strFieldLongDescription"))
                {

                    rcmd.Parameters.Add("@strFieldLongDescription", SqlDbType.NVarChar).Value = "";

                }
                else
                {

                    rcmd.Parameters.Add("@strFieldLongDescription", SqlDbType.NVarChar).Value = vdrPensionExportField.strFieldLongDescription;

                }
            }
            catch (SqlException ex)
            {

                ret = false;
                throw ex;

            }
            catch (Exception ex)
            {

                ret = false;
                throw ex;

            }
            // Both catch blocks rethrow, so this line always returns true.
            return ret;

        }
    }


}
