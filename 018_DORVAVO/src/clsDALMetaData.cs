using System;
using System.Data;
using System.Data.SqlClient;

namespace DORVAVO
{
    /// <summary>
    /// Reads the database's own catalogue (INFORMATION_SCHEMA): stored procedures, functions,
    /// tables, views and columns. Same pattern as the other DAL classes: a bool result (false when
    /// nothing matched), exceptions rethrown. Names and prefixes go in as parameters.
    /// </summary>
    public class clsDALMetaData
    {
        /// <summary>
        /// Lists the stored procedures whose names start with the prefix (all when it is empty).
        /// </summary>
        public bool SelectStoredProcedureRows(ref DataTable rdtStoredProcedures, string vstrStoredProcedureNamePrefix)
        {
            bool blnSuccess = true;
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection objSQLConnection = new SqlConnection(strConnectionString);
                SqlCommand objSQLCommand = new SqlCommand();
                objSQLCommand.CommandType = CommandType.Text;
                objSQLCommand.CommandText = "SELECT ROUTINE_NAME FROM INFORMATION_SCHEMA.ROUTINES WHERE ROUTINE_TYPE = 'PROCEDURE' AND ROUTINE_NAME LIKE @strPrefix + '%' ORDER BY ROUTINE_NAME";
                objSQLCommand.Parameters.Add("@strPrefix", SqlDbType.NVarChar).Value = vstrStoredProcedureNamePrefix;
                objSQLCommand.Connection = objSQLConnection;
                objSQLConnection.Open();
                rdtStoredProcedures.Load(objSQLCommand.ExecuteReader());
                if (rdtStoredProcedures.Rows.Count == 0)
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

        /// <summary>
        /// The source text of one stored procedure.
        /// </summary>
        public bool SelectStoredProcedureDefinition(ref DataTable rdtStoredProcedureDefinition, string vstrStoredProcedureName)
        {
            bool blnSuccess = true;
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection objSQLConnection = new SqlConnection(strConnectionString);
                SqlCommand objSQLCommand = new SqlCommand();
                objSQLCommand.CommandType = CommandType.Text;
                objSQLCommand.CommandText = "SELECT ROUTINE_NAME, OBJECT_DEFINITION(OBJECT_ID(ROUTINE_SCHEMA + '.' + ROUTINE_NAME)) AS ROUTINE_DEFINITION FROM INFORMATION_SCHEMA.ROUTINES WHERE ROUTINE_TYPE = 'PROCEDURE' AND ROUTINE_NAME = @strName";
                objSQLCommand.Parameters.Add("@strName", SqlDbType.NVarChar).Value = vstrStoredProcedureName;
                objSQLCommand.Connection = objSQLConnection;
                objSQLConnection.Open();
                rdtStoredProcedureDefinition.Load(objSQLCommand.ExecuteReader());
                if (rdtStoredProcedureDefinition.Rows.Count == 0)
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

        /// <summary>
        /// Lists the functions whose names start with the prefix.
        /// </summary>
        public bool SelectFunctionRows(ref DataTable rdtFunctions, string vstrFunctionNamePrefix)
        {
            bool blnSuccess = true;
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection objSQLConnection = new SqlConnection(strConnectionString);
                SqlCommand objSQLCommand = new SqlCommand();
                objSQLCommand.CommandType = CommandType.Text;
                objSQLCommand.CommandText = "SELECT ROUTINE_NAME FROM INFORMATION_SCHEMA.ROUTINES WHERE ROUTINE_TYPE = 'FUNCTION' AND ROUTINE_NAME LIKE @strPrefix + '%' ORDER BY ROUTINE_NAME";
                objSQLCommand.Parameters.Add("@strPrefix", SqlDbType.NVarChar).Value = vstrFunctionNamePrefix;
                objSQLCommand.Connection = objSQLConnection;
                objSQLConnection.Open();
                rdtFunctions.Load(objSQLCommand.ExecuteReader());
                if (rdtFunctions.Rows.Count == 0)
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

        /// <summary>
        /// The source text of one function.
        /// </summary>
        public bool SelectFunctionDefinition(ref DataTable rdtFunctionDefinition, string vstrFunctionName)
        {
            bool blnSuccess = true;
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection objSQLConnection = new SqlConnection(strConnectionString);
                SqlCommand objSQLCommand = new SqlCommand();
                objSQLCommand.CommandType = CommandType.Text;
                objSQLCommand.CommandText = "SELECT ROUTINE_NAME, OBJECT_DEFINITION(OBJECT_ID(ROUTINE_SCHEMA + '.' + ROUTINE_NAME)) AS ROUTINE_DEFINITION FROM INFORMATION_SCHEMA.ROUTINES WHERE ROUTINE_TYPE = 'FUNCTION' AND ROUTINE_NAME = @strName";
                objSQLCommand.Parameters.Add("@strName", SqlDbType.NVarChar).Value = vstrFunctionName;
                objSQLCommand.Connection = objSQLConnection;
                objSQLConnection.Open();
                rdtFunctionDefinition.Load(objSQLCommand.ExecuteReader());
                if (rdtFunctionDefinition.Rows.Count == 0)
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

        /// <summary>
        /// Lists the tables whose names start with the prefix.
        /// </summary>
        public bool SelectTableRows(ref DataTable rdtTables, string vstrTableNamePrefix)
        {
            bool blnSuccess = true;
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection objSQLConnection = new SqlConnection(strConnectionString);
                SqlCommand objSQLCommand = new SqlCommand();
                objSQLCommand.CommandType = CommandType.Text;
                objSQLCommand.CommandText = "SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_TYPE = 'BASE TABLE' AND TABLE_NAME LIKE @strPrefix + '%' ORDER BY TABLE_NAME";
                objSQLCommand.Parameters.Add("@strPrefix", SqlDbType.NVarChar).Value = vstrTableNamePrefix;
                objSQLCommand.Connection = objSQLConnection;
                objSQLConnection.Open();
                rdtTables.Load(objSQLCommand.ExecuteReader());
                if (rdtTables.Rows.Count == 0)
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

        /// <summary>
        /// The one table of that name.
        /// </summary>
        public bool SelectTableRow(ref DataTable rdtTables, string vstrTableName)
        {
            bool blnSuccess = true;
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection objSQLConnection = new SqlConnection(strConnectionString);
                SqlCommand objSQLCommand = new SqlCommand();
                objSQLCommand.CommandType = CommandType.Text;
                objSQLCommand.CommandText = "SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_TYPE = 'BASE TABLE' AND TABLE_NAME = @strName";
                objSQLCommand.Parameters.Add("@strName", SqlDbType.NVarChar).Value = vstrTableName;
                objSQLCommand.Connection = objSQLConnection;
                objSQLConnection.Open();
                rdtTables.Load(objSQLCommand.ExecuteReader());
                if (rdtTables.Rows.Count == 0)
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

        /// <summary>
        /// Lists the views whose names start with the prefix.
        /// </summary>
        public bool SelectViewRows(ref DataTable rdtViews, string vstrViewNamePrefix)
        {
            bool blnSuccess = true;
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection objSQLConnection = new SqlConnection(strConnectionString);
                SqlCommand objSQLCommand = new SqlCommand();
                objSQLCommand.CommandType = CommandType.Text;
                objSQLCommand.CommandText = "SELECT * FROM INFORMATION_SCHEMA.VIEWS WHERE TABLE_NAME LIKE @strPrefix + '%' ORDER BY TABLE_NAME";
                objSQLCommand.Parameters.Add("@strPrefix", SqlDbType.NVarChar).Value = vstrViewNamePrefix;
                objSQLCommand.Connection = objSQLConnection;
                objSQLConnection.Open();
                rdtViews.Load(objSQLCommand.ExecuteReader());
                if (rdtViews.Rows.Count == 0)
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

        /// <summary>
        /// The source text of one view.
        /// </summary>
        public bool SelectViewDefinition(ref DataTable rdtViewDefinition, string vstrViewName)
        {
            bool blnSuccess = true;
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection objSQLConnection = new SqlConnection(strConnectionString);
                SqlCommand objSQLCommand = new SqlCommand();
                objSQLCommand.CommandType = CommandType.Text;
                objSQLCommand.CommandText = "SELECT TABLE_NAME, OBJECT_DEFINITION(OBJECT_ID(TABLE_SCHEMA + '.' + TABLE_NAME)) AS VIEW_DEFINITION FROM INFORMATION_SCHEMA.VIEWS WHERE TABLE_NAME = @strName";
                objSQLCommand.Parameters.Add("@strName", SqlDbType.NVarChar).Value = vstrViewName;
                objSQLCommand.Connection = objSQLConnection;
                objSQLConnection.Open();
                rdtViewDefinition.Load(objSQLCommand.ExecuteReader());
                if (rdtViewDefinition.Rows.Count == 0)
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

        /// <summary>
        /// One row per column of the table (COLUMN_NAME, DATA_TYPE, ...), in column order.
        /// </summary>
        public bool SelectTableDefinition(ref DataTable rdtTableDefinition, string vstrTableName)
        {
            bool blnSuccess = true;
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection objSQLConnection = new SqlConnection(strConnectionString);
                SqlCommand objSQLCommand = new SqlCommand();
                objSQLCommand.CommandType = CommandType.Text;
                objSQLCommand.CommandText = "SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = @strName ORDER BY ORDINAL_POSITION";
                objSQLCommand.Parameters.Add("@strName", SqlDbType.NVarChar).Value = vstrTableName;
                objSQLCommand.Connection = objSQLConnection;
                objSQLConnection.Open();
                rdtTableDefinition.Load(objSQLCommand.ExecuteReader());
                if (rdtTableDefinition.Rows.Count == 0)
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

        /// <summary>
        /// The definition of one column of the table.
        /// </summary>
        public bool SelectFieldDefinition(ref DataTable rdtTables, string vstrTableName, string vstrFieldName)
        {
            bool blnSuccess = true;
            string strConnectionString = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnSuccess = objConnection.GetConnectionString(ref strConnectionString);
                SqlConnection objSQLConnection = new SqlConnection(strConnectionString);
                SqlCommand objSQLCommand = new SqlCommand();
                objSQLCommand.CommandType = CommandType.Text;
                objSQLCommand.CommandText = "SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = @strName AND COLUMN_NAME = @strFieldName";
                objSQLCommand.Parameters.Add("@strName", SqlDbType.NVarChar).Value = vstrTableName;
                objSQLCommand.Parameters.Add("@strFieldName", SqlDbType.NVarChar).Value = vstrFieldName;
                objSQLCommand.Connection = objSQLConnection;
                objSQLConnection.Open();
                rdtTables.Load(objSQLCommand.ExecuteReader());
                if (rdtTables.Rows.Count == 0)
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
