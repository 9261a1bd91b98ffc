using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Data access for the activity detail rows (the progress history of an activity), in the
    /// pattern of the other table classes: a bool result, exceptions rethrown.
    /// </summary>
    public class clsDALActivityDetail
    {
        public bool SelectRow(int vintPK, ref dstActivityDetail.tblActivityDetailDataTable rdtActivityDetail)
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
                objSQLCommand.CommandText = "spSelect1ActivityDetail";
                objSQLCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                objSQLCommand.Connection = objSQLConnection;
                objSQLConnection.Open();
                rdtActivityDetail.Load(objSQLCommand.ExecuteReader());
                if (rdtActivityDetail.Rows.Count == 0)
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

        public bool SelectRows(ref dstActivityDetail.tblActivityDetailDataTable rdtActivityDetail)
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
                objSQLCommand.CommandText = "spSelectAllActivityDetail";
                objSQLCommand.Connection = objSQLConnection;
                objSQLConnection.Open();
                rdtActivityDetail.Load(objSQLCommand.ExecuteReader());
                if (rdtActivityDetail.Rows.Count == 0)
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
                objSQLCommand.CommandText = "spDelete1ActivityDetail";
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
                objSQLCommand.CommandText = "spDeleteAllActivityDetail";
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

        public bool InsertRow(dstActivityDetail.tblActivityDetailRow vdrActivityDetail, ref int rintPKRowJustInserted)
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
                objSQLCommand.CommandText = "spInsertActivityDetail";
                new clsDALActivityDetailParameter().SetParameter(ref objSQLCommand, vdrActivityDetail, clsEnum.enmSQLOperation.Insert);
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

        public bool InsertRow(dstActivityDetail.tblActivityDetailRow vdrActivityDetail, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            try
            {
                SqlCommand objSQLCommand = new SqlCommand();
                objSQLCommand.CommandType = CommandType.StoredProcedure;
                objSQLCommand.CommandText = "spInsertActivityDetail";
                new clsDALActivityDetailParameter().SetParameter(ref objSQLCommand, vdrActivityDetail, clsEnum.enmSQLOperation.Insert);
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

        public bool UpdateRow(dstActivityDetail.tblActivityDetailRow vdrActivityDetail)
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
                objSQLCommand.CommandText = "spUpdateActivityDetail";
                new clsDALActivityDetailParameter().SetParameter(ref objSQLCommand, vdrActivityDetail, clsEnum.enmSQLOperation.Update);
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

        public bool UpdateRow(dstActivityDetail.tblActivityDetailRow vdrActivityDetail, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            try
            {
                SqlCommand objSQLCommand = new SqlCommand();
                objSQLCommand.CommandType = CommandType.StoredProcedure;
                objSQLCommand.CommandText = "spUpdateActivityDetail";
                new clsDALActivityDetailParameter().SetParameter(ref objSQLCommand, vdrActivityDetail, clsEnum.enmSQLOperation.Update);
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

        public bool SelectByFKAssignedTo(int vintFK, ref dstActivityDetail.tblActivityDetailDataTable rdtActivityDetail)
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
                objSQLCommand.CommandText = "spSelectByFKForActivityDetailByAssignedTo";
                objSQLCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                objSQLCommand.Connection = objSQLConnection;
                objSQLConnection.Open();
                rdtActivityDetail.Load(objSQLCommand.ExecuteReader());
                if (rdtActivityDetail.Rows.Count == 0)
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

        public bool SelectByFKActivity(int vintFK, ref dstActivityDetail.tblActivityDetailDataTable rdtActivityDetail)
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
                objSQLCommand.CommandText = "spSelectByFKForActivityDetailByActivity";
                objSQLCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                objSQLCommand.Connection = objSQLConnection;
                objSQLConnection.Open();
                rdtActivityDetail.Load(objSQLCommand.ExecuteReader());
                if (rdtActivityDetail.Rows.Count == 0)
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
