/*
 * Fills a caller's SqlCommand with named parameters taken from one activity-type lookup row, for
 * an insert or update stored procedure. The primary key is added only when the operation is
 * Update. Every other column is read only after an IsNull test. Null text becomes an empty string,
 * null flags become false and null integers become 0, so no parameter is DBNull. Exceptions are
 * rethrown to the caller, and a call that completes returns true.
 */
using System;
using System.Data;
using System.Data.SqlClient;

using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    internal class clsDALLUActivityTypeParameter
    {
        public bool SetParameter(ref SqlCommand rcmd, dstLUActivityType.tblLUActivityTypeRow vdrLUActivityType, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnSuccess = true;

            try
            {

                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    // For an update the key comes from lngPKLUActivityType. If that column is
                    // null, the typed accessor throws and the catch below rethrows the exception.
                    rcmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vdrLUActivityType.lngPKLUActivityType;
                }

                // Text columns fall back to an empty string, so a null name is sent as "" and not
                // as a database null.
                if (vdrLUActivityType.IsNull("strActivityTypeName"))
                {
                    rcmd.Parameters.Add("@strActivityTypeName", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strActivityTypeName", System.Data.SqlDbType.NVarChar).Value = vdrLUActivityType.strActivityTypeName;
                }


                if (vdrLUActivityType.IsNull("strDescription"))
                {
                    rcmd.Parameters.Add("@strDescription", System.Data.SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strDescription", System.Data.SqlDbType.NVarChar).Value = vdrLUActivityType.strDescription;
                }


                // Bit flags default to false when null, so a row with blnModifiable unset is sent
                // as not modifiable.
                if (vdrLUActivityType.IsNull("blnModifiable"))
                {
                    rcmd.Parameters.Add("@blnModifiable", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnModifiable", System.Data.SqlDbType.Bit).Value = vdrLUActivityType.blnModifiable;
                }


                if (vdrLUActivityType.IsNull("blnCanBeGlobal"))
                {
                    rcmd.Parameters.Add("@blnCanBeGlobal", System.Data.SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnCanBeGlobal", System.Data.SqlDbType.Bit).Value = vdrLUActivityType.blnCanBeGlobal;
                }


                // This column and the other integer columns fall back to 0, which the database
                // receives as an ordinary value rather than a missing one. For example, a null
                // lngSortOrder is passed as 0.
                if (vdrLUActivityType.IsNull("lngPositionRelativeToPayslipDate"))
                {
                    rcmd.Parameters.Add("@lngPositionRelativeToPayslipDate", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngPositionRelativeToPayslipDate", System.Data.SqlDbType.Int).Value = vdrLUActivityType.lngPositionRelativeToPayslipDate;
                }


                if (vdrLUActivityType.IsNull("lngenmRescheduleAction"))
                {
                    rcmd.Parameters.Add("@lngenmRescheduleAction", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmRescheduleAction", System.Data.SqlDbType.Int).Value = vdrLUActivityType.lngenmRescheduleAction;
                }


                if (vdrLUActivityType.IsNull("lngSortOrder"))
                {
                    rcmd.Parameters.Add("@lngSortOrder", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngSortOrder", System.Data.SqlDbType.Int).Value = vdrLUActivityType.lngSortOrder;
                }


                if (vdrLUActivityType.IsNull("lngenmDefaultAction"))
                {
                    rcmd.Parameters.Add("@lngenmDefaultAction", System.Data.SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmDefaultAction", System.Data.SqlDbType.Int).Value = vdrLUActivityType.lngenmDefaultAction;
                }

            }
            catch (SqlException sqlEx)
            {
                blnSuccess = false;
                throw sqlEx;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                throw err;
            }
            return blnSuccess;
        }
    }
}
