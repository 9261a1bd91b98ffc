/*
 * Fills a caller's stored-procedure SqlCommand with the parameters for one tblLocation row, adding
 * @lngPK from lngPKLocation only for an Update. Each column is checked with IsNull before its
 * typed property is read, because reading a null typed column throws. Nulls are sent as 0, false
 * or a zero-length string. The method returns true whenever it returns, and rethrows any exception
 * with the parameters added so far still on the command.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;
using DORVAVO;


namespace DORVAVO
{
    /// <summary>
    /// Summary description for clsDALLocationParameter.
    /// </summary>
    internal class clsDALLocationParameter
    {
        public clsDALLocationParameter()
        {

        }

        public bool SetParameter(ref SqlCommand rcmd, dstLocation.tblLocationRow vdrLocation,
            clsEnum.enmSQLOperation venmSQLOperation)
        {
            bool blnOk = true;

            try
            {
                if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
                {
                    rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrLocation.lngPKLocation;
                }

                if (vdrLocation.IsNull("lngFKCompany"))
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrLocation.lngFKCompany;
                }
                // A null blnModifiable becomes false, so an unset flag is sent exactly like one
                // explicitly set to false.
                if (vdrLocation.IsNull("blnModifiable"))
                {
                    rcmd.Parameters.Add("@blnModifiable", SqlDbType.Bit).Value = false;
                }
                else
                {
                    rcmd.Parameters.Add("@blnModifiable", SqlDbType.Bit).Value = vdrLocation.blnModifiable;
                }

                // The three text columns are NVarChar with no size set, so each parameter's size
                // follows its value. Nulls become zero-length strings, not NULL.
                if (vdrLocation.IsNull("strLocationName"))
                {
                    rcmd.Parameters.Add("@strLocationName", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strLocationName", SqlDbType.NVarChar).Value = vdrLocation.strLocationName;
                }

                if (vdrLocation.IsNull("strShortCode"))
                {
                    rcmd.Parameters.Add("@strShortCode", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strShortCode", SqlDbType.NVarChar).Value = vdrLocation.strShortCode;
                }

                if (vdrLocation.IsNull("strLocationGLCode"))
                {
                    rcmd.Parameters.Add("@strLocationGLCode", SqlDbType.NVarChar).Value = "";
                }
                else
                {
                    rcmd.Parameters.Add("@strLocationGLCode", SqlDbType.NVarChar).Value = vdrLocation.strLocationGLCode;
                }

                // lngWPKLocation is sent as BigInt, unlike the Int keys above, so the matching
                // procedure parameter must accept 64-bit values; a null becomes 0.
                if (vdrLocation.IsNull("lngWPKLocation"))
                {
                    rcmd.Parameters.Add("@lngWPKLocation", SqlDbType.BigInt).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngWPKLocation", SqlDbType.BigInt).Value = vdrLocation.lngWPKLocation;
                }

                // lngenmPortalStatus is sent as a plain Int. A null maps to 0, the same number an
                // explicit 0 would send.
                if (vdrLocation.IsNull("lngenmPortalStatus"))
                {
                    rcmd.Parameters.Add("@lngenmPortalStatus", SqlDbType.Int).Value = 0;
                }
                else
                {
                    rcmd.Parameters.Add("@lngenmPortalStatus", SqlDbType.Int).Value = vdrLocation.lngenmPortalStatus;
                }
            }
            catch (SqlException exc)
            {
                blnOk = false;
                throw exc;
            }
            catch (System.Exception exc)
            {
                blnOk = false;
                throw exc;
            }

            return blnOk;
        }
    }
}
