using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Data access for the holiday maintenance import table, in the pattern of the other table
    /// classes: a bool result, exceptions rethrown.
    /// </summary>
    public class clsDALTempHolMaint
    {
        public bool SelectRow(int vintPK, ref dstTempHolMaint.tblTempHolMaintDataTable rdtTempHolMaint)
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
                objSQLCommand.CommandText = "spSelect1TempHolMaint";
                objSQLCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                objSQLCommand.Connection = objSQLConnection;
                objSQLConnection.Open();
                rdtTempHolMaint.Load(objSQLCommand.ExecuteReader());
                if (rdtTempHolMaint.Rows.Count == 0)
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

        public bool SelectRows(ref dstTempHolMaint.tblTempHolMaintDataTable rdtTempHolMaint)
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
                objSQLCommand.CommandText = "spSelectAllTempHolMaint";
                objSQLCommand.Connection = objSQLConnection;
                objSQLConnection.Open();
                rdtTempHolMaint.Load(objSQLCommand.ExecuteReader());
                if (rdtTempHolMaint.Rows.Count == 0)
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

        public bool DeleteRow(int vintPK)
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
                objSQLCommand.CommandText = "spDelete1TempHolMaint";
                objSQLCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                objSQLCommand.Connection = objSQLConnection;
                objSQLConnection.Open();
                if (objSQLCommand.ExecuteNonQuery() == 0)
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

        public bool DeleteRows()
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
                objSQLCommand.CommandText = "spDeleteAllTempHolMaint";
                objSQLCommand.Connection = objSQLConnection;
                objSQLConnection.Open();
                if (objSQLCommand.ExecuteNonQuery() == 0)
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

        public bool InsertRow(dstTempHolMaint.tblTempHolMaintRow vdrTempHolMaint, ref int rintPKRowJustInserted)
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
                objSQLCommand.CommandText = "spInsertTempHolMaint";
                new clsDALTempHolMaintParameter().SetParameter(ref objSQLCommand, vdrTempHolMaint, clsEnum.enmSQLOperation.Insert);
                objSQLCommand.Connection = objSQLConnection;
                objSQLConnection.Open();
                rintPKRowJustInserted = (int)objSQLCommand.ExecuteScalar();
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

        public bool InsertRow(dstTempHolMaint.tblTempHolMaintRow vdrTempHolMaint, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            try
            {
                SqlCommand objSQLCommand = new SqlCommand();
                objSQLCommand.CommandType = CommandType.StoredProcedure;
                objSQLCommand.CommandText = "spInsertTempHolMaint";
                new clsDALTempHolMaintParameter().SetParameter(ref objSQLCommand, vdrTempHolMaint, clsEnum.enmSQLOperation.Insert);
                objSQLCommand.Connection = rcnn;
                objSQLCommand.Transaction = rtrn;
                rintPKRowJustInserted = (int)objSQLCommand.ExecuteScalar();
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

        public bool UpdateRow(dstTempHolMaint.tblTempHolMaintRow vdrTempHolMaint)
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
                objSQLCommand.CommandText = "spUpdateTempHolMaint";
                new clsDALTempHolMaintParameter().SetParameter(ref objSQLCommand, vdrTempHolMaint, clsEnum.enmSQLOperation.Update);
                objSQLCommand.Connection = objSQLConnection;
                objSQLConnection.Open();
                if (objSQLCommand.ExecuteNonQuery() == 0)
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

        public bool UpdateRow(dstTempHolMaint.tblTempHolMaintRow vdrTempHolMaint, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            try
            {
                SqlCommand objSQLCommand = new SqlCommand();
                objSQLCommand.CommandType = CommandType.StoredProcedure;
                objSQLCommand.CommandText = "spUpdateTempHolMaint";
                new clsDALTempHolMaintParameter().SetParameter(ref objSQLCommand, vdrTempHolMaint, clsEnum.enmSQLOperation.Update);
                objSQLCommand.Connection = rcnn;
                objSQLCommand.Transaction = rtrn;
                if (objSQLCommand.ExecuteNonQuery() == 0)
                {
                    blnSuccess = false;
                }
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
