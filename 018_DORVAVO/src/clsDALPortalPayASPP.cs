using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Extended;

namespace DORVAVO
{
    /// <summary>
    /// Read-only access to the portal ASPP pay view, like the other portal pay classes.
    /// </summary>
    public class clsDALPortalPayASPP
    {
        public bool SelectRow(int vintPK, ref dstxPortalPayASPP.vwPortalPayASPPDataTable rdtPortalPayASPP)
        {
            bool blnSuccess = true;
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection objSQLConnection = new SqlConnection(strConnectionString);
                SqlCommand objSQLCommand = new SqlCommand();
                objSQLCommand.CommandType = CommandType.StoredProcedure;
                objSQLCommand.CommandText = "spxSelectPortalPayASPP";
                objSQLCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                objSQLCommand.Connection = objSQLConnection;
                objSQLConnection.Open();
                rdtPortalPayASPP.Load(objSQLCommand.ExecuteReader());
                if (rdtPortalPayASPP.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                objSQLConnection.Close();
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

        public bool SelectRows(ref dstxPortalPayASPP.vwPortalPayASPPDataTable rdtPortalPayASPP)
        {
            bool blnSuccess = true;
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection objSQLConnection = new SqlConnection(strConnectionString);
                SqlCommand objSQLCommand = new SqlCommand();
                objSQLCommand.CommandType = CommandType.StoredProcedure;
                objSQLCommand.CommandText = "spxSelectPortalPayASPPAll";
                objSQLCommand.Connection = objSQLConnection;
                objSQLConnection.Open();
                rdtPortalPayASPP.Load(objSQLCommand.ExecuteReader());
                if (rdtPortalPayASPP.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                objSQLConnection.Close();
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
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
