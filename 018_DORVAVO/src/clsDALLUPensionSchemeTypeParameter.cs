/*
 * Fills a caller's stored-procedure command with named parameters taken from one
 * pension-scheme-type lookup row, for use by the insert and update paths of that table's
 * data-access code. The key parameter is added only for updates. Every other column is added in a
 * fixed order, and a null column is replaced by a typed default: 0 for integers, false for bits
 * and an empty string for text. Because of this, the database receives no nulls from this method.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace DORVAVO
{
    class clsDALLUPensionSchemeTypeParameter
    {

        /// <summary>
        /// Parameters are added to rcmd's collection and bound by name, because the command runs as
        /// a stored procedure. Calling this twice on the same command would add every name a second
        /// time, so use one fresh command per call.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, Datasets.Standard.dstLUPensionSchemeType.tblLUPensionSchemeTypeRow vdrLUPensionSchemeType, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnSuccess = true;
            try
            {
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrLUPensionSchemeType.lngPKLUPensionSchemeType;
                }
                // Note: Parameter Name = Column Name
                if (vdrLUPensionSchemeType.IsNull("lngSortOrder"))
                {
                    // A missing sort order is sent as 0, so rows without one sort together with
                    // any row whose order is really 0.
                    rcmd.Parameters.Add("@lngSortOrder", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngSortOrder", SqlDbType.Int).Value = vdrLUPensionSchemeType.lngSortOrder;
                }
                if (vdrLUPensionSchemeType.IsNull("blnModifiable"))
                {
                    // For @blnModifiable, @blnMainPension and @blnAdditionalPension, a null flag
                    // is sent as false. A missing value and an explicit false therefore reach the
                    // database in the same form.
                    rcmd.Parameters.Add("@blnModifiable", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnModifiable", SqlDbType.Bit).Value = vdrLUPensionSchemeType.blnModifiable;
                }
                if (vdrLUPensionSchemeType.IsNull("strDescription"))
                {
                    // A null description is stored as an empty string instead of NULL.
                    rcmd.Parameters.Add("@strDescription", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strDescription", SqlDbType.NVarChar).Value = vdrLUPensionSchemeType.strDescription;
                }
                if (vdrLUPensionSchemeType.IsNull("blnMainPension"))
                {
                    rcmd.Parameters.Add("@blnMainPension", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnMainPension", SqlDbType.Bit).Value = vdrLUPensionSchemeType.blnMainPension;
                }
                if (vdrLUPensionSchemeType.IsNull("blnAdditionalPension"))
                {
                    rcmd.Parameters.Add("@blnAdditionalPension", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnAdditionalPension", SqlDbType.Bit).Value = vdrLUPensionSchemeType.blnAdditionalPension;
                }
                if (vdrLUPensionSchemeType.IsNull("lngenm"))
                {
                    // A null lngenm is sent as 0, the same default the other integer columns use.
                    rcmd.Parameters.Add("@lngenm", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenm", SqlDbType.Int).Value = vdrLUPensionSchemeType.lngenm;
                }

            }
            catch (System.Data.SqlClient.SqlException errSQL)
            {
                // Both catch blocks rethrow, so the caller sees the failure as an exception and
                // not as a false return.
                blnSuccess = false;
                throw errSQL;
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
