using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Extended;

namespace DORVAVO
{
    /// <summary>
    /// Read-only access to the portal pay addition/deduction view, like the other portal pay
    /// classes.
    /// </summary>
    public class clsDALPortalPayAdditionDeduction
    {
        public bool SelectRow(int vintPK, ref dstxPortalPayAdditionDeduction.vwPortalPayAdditionDeductionDataTable rdtPortalPayAdditionDeduction)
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
                objSQLCommand.CommandText = "spxSelectPortalPayAdditionDeduction";
                objSQLCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                objSQLCommand.Connection = objSQLConnection;
                objSQLConnection.Open();
                rdtPortalPayAdditionDeduction.Load(objSQLCommand.ExecuteReader());
                if (rdtPortalPayAdditionDeduction.Rows.Count == 0)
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

        public bool SelectRowByPay(int vintFK, ref dstxPortalPayAdditionDeduction.vwPortalPayAdditionDeductionDataTable rdtPortalPayAdditionDeduction)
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
                objSQLCommand.CommandText = "spxSelectPortalPayAdditionDeductionByPay";
                objSQLCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                objSQLCommand.Connection = objSQLConnection;
                objSQLConnection.Open();
                rdtPortalPayAdditionDeduction.Load(objSQLCommand.ExecuteReader());
                if (rdtPortalPayAdditionDeduction.Rows.Count == 0)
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

        public bool SelectRows(ref dstxPortalPayAdditionDeduction.vwPortalPayAdditionDeductionDataTable rdtPortalPayAdditionDeduction)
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
                objSQLCommand.CommandText = "spxSelectPortalPayAdditionDeductionAll";
                objSQLCommand.Connection = objSQLConnection;
                objSQLConnection.Open();
                rdtPortalPayAdditionDeduction.Load(objSQLCommand.ExecuteReader());
                if (rdtPortalPayAdditionDeduction.Rows.Count == 0)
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
