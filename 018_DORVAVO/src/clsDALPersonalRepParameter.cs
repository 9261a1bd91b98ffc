/*
 * Maps one personal-rep row onto named command parameters: a title key, an employee key, surname,
 * forenames, four address lines and a post code. Each null column is replaced, integer keys by 0
 * and text fields by "", so the command never receives DBNull. The key @lngPK is added only when
 * the operation is Update, and the caller owns and executes the command.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    internal class clsDALPersonalRepParameter
    {
        /// <summary>
        /// Works on the caller's command in place; returns true whenever it completes, and rethrows
        /// any exception raised while reading the row or adding parameters.
        /// </summary>
        public bool SetParameter(ref SqlCommand rcmd, dstPersonalRep.tblPersonalRepRow vdrPersonalRep, clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnRowFound = true;
            try
            {
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrPersonalRep.lngPKPersonalRep;
                // 0 stands in for a null title key, so the receiving command always gets a number
                // for this parameter.
                if (vdrPersonalRep.IsNull("lngFKTitlePersonalRep"))
                    rcmd.Parameters.Add("@lngFKTitlePersonalRep", SqlDbType.Int).Value = 0;
                else
                    rcmd.Parameters.Add("@lngFKTitlePersonalRep", SqlDbType.Int).Value = vdrPersonalRep.lngFKTitlePersonalRep;
                // A null employee key is likewise sent as 0 rather than DBNull.
                if (vdrPersonalRep.IsNull("lngFKEmployee"))
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = 0;
                else
                    rcmd.Parameters.Add("@lngFKEmployee", SqlDbType.Int).Value = vdrPersonalRep.lngFKEmployee;
                if (vdrPersonalRep.IsNull("strPersonalRepSurname"))
                    rcmd.Parameters.Add("@strPersonalRepSurname", SqlDbType.NVarChar).Value = "";
                else
                    rcmd.Parameters.Add("@strPersonalRepSurname", SqlDbType.NVarChar).Value = vdrPersonalRep.strPersonalRepSurname;
                if (vdrPersonalRep.IsNull("strPersonalRepForenames"))
                    rcmd.Parameters.Add("@strPersonalRepForenames", SqlDbType.NVarChar).Value = "";
                else
                    rcmd.Parameters.Add("@strPersonalRepForenames", SqlDbType.NVarChar).Value = vdrPersonalRep.strPersonalRepForenames;
                // The four address lines are mapped one by one in the same way; a row with
                // Address1 and Address2 filled and the other two null sends "" for Address3 and
                // Address4.
                if (vdrPersonalRep.IsNull("strPersonalRepAddress1"))
                    rcmd.Parameters.Add("@strPersonalRepAddress1", SqlDbType.NVarChar).Value = "";
                else
                    rcmd.Parameters.Add("@strPersonalRepAddress1", SqlDbType.NVarChar).Value = vdrPersonalRep.strPersonalRepAddress1;
                if (vdrPersonalRep.IsNull("strPersonalRepAddress2"))
                    rcmd.Parameters.Add("@strPersonalRepAddress2", SqlDbType.NVarChar).Value = "";
                else
                    rcmd.Parameters.Add("@strPersonalRepAddress2", SqlDbType.NVarChar).Value = vdrPersonalRep.strPersonalRepAddress2;
                if (vdrPersonalRep.IsNull("strPersonalRepAddress3"))
                    rcmd.Parameters.Add("@strPersonalRepAddress3", SqlDbType.NVarChar).Value = "";
                else
                    rcmd.Parameters.Add("@strPersonalRepAddress3", SqlDbType.NVarChar).Value = vdrPersonalRep.strPersonalRepAddress3;
                if (vdrPersonalRep.IsNull("strPersonalRepAddress4"))
                    rcmd.Parameters.Add("@strPersonalRepAddress4", SqlDbType.NVarChar).Value = "";
                else
                    rcmd.Parameters.Add("@strPersonalRepAddress4", SqlDbType.NVarChar).Value = vdrPersonalRep.strPersonalRepAddress4;
                // Post code follows the same rule; the NVarChar parameter is added without a size,
                // so its length is taken from the value assigned.
                if (vdrPersonalRep.IsNull("strPersonalRepPostCode"))
                    rcmd.Parameters.Add("@strPersonalRepPostCode", SqlDbType.NVarChar).Value = "";
                else
                    rcmd.Parameters.Add("@strPersonalRepPostCode", SqlDbType.NVarChar).Value = vdrPersonalRep.strPersonalRepPostCode;
            }
            catch (SqlException SQLexc)
            {
                blnRowFound = false;
                throw SQLexc;
            }
            catch (Exception ex)
            {
                blnRowFound = false;
                throw ex;
            }
            return blnRowFound;
        }
    }
}
