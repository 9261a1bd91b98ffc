/*
 * Runs one stored procedure per public method against tblPastelMigratedCompany and reports the
 * outcome as a bool. Most methods get a connection string from clsConnection, open their own
 * SqlConnection, execute and close it. The InsertRow and UpdateRow overloads that take rcnn and
 * rtrn instead run on the caller's connection and transaction, and leave opening, committing and
 * closing to the caller. Selects Load the reader into the caller's typed DataTable and return
 * false when it holds no rows; deletes and updates return false when no rows were affected.
 * Mapping a row to parameters is handed to clsDALPastelMigratedCompanyParameter.SetParameter.
 */
using System;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Keeps no state between calls; every method builds its own command, and connection where
    /// needed, from scratch.
    /// </summary>
    public class clsDALPastelMigratedCompany
    {
        /// <summary>
        /// Looks up rows matching all four identifying strings via
        /// spxSelectPastelMigratedCompanyForUniqueCompanyCriteria. True means the table holds at
        /// least one row afterwards, so it can serve as an existence check before inserting.
        /// </summary>
        public bool SelectPastelMigratedCompanyForUniqueCompanyCriteria(string vstrCompanyName, string vstrAccountsOfficeRef, string vstrTaxDistrictNo, string vstrPAYESchemeRef, ref dstPastelMigratedCompany.tblPastelMigratedCompanyDataTable rdtPastelMigratedCompany)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strcnn = "";
            try
            {
                clsConnection cls_DAL_Connection = new clsConnection();
                // A false result from GetConnectionString stays in blnReturn through to the return
                // value, because later steps only ever set it to false, never back to true.
                blnReturn = cls_DAL_Connection.GetConnectionString(ref strcnn);

                SqlConnection sqlCNN = new SqlConnection(strcnn);
                SqlCommand sqlCMD = new SqlCommand();

                // With StoredProcedure, CommandText is taken as the procedure name and the
                // parameters below are bound by name.
                sqlCMD.CommandType = System.Data.CommandType.StoredProcedure;

                strSQL = "spxSelectPastelMigratedCompanyForUniqueCompanyCriteria";
                sqlCMD.CommandText = strSQL;
                sqlCMD.Parameters.Add("@strCompanyName", System.Data.SqlDbType.NVarChar).Value = vstrCompanyName;
                sqlCMD.Parameters.Add("@strAccountsOfficeRef", System.Data.SqlDbType.NVarChar).Value = vstrAccountsOfficeRef;
                sqlCMD.Parameters.Add("@strTaxDistrictNo", System.Data.SqlDbType.NVarChar).Value = vstrTaxDistrictNo;
                sqlCMD.Parameters.Add("@strPAYESchemeRef", System.Data.SqlDbType.NVarChar).Value = vstrPAYESchemeRef;

                sqlCMD.Connection = sqlCNN;

                sqlCNN.Open();

                // Load reads the whole result set into the caller's table. Rows.Count then counts
                // every row the table holds, including any it held before the call, so a table
                // passed in non-empty yields true even when nothing matched.
                rdtPastelMigratedCompany.Load(sqlCMD.ExecuteReader());

                if (rdtPastelMigratedCompany.Rows.Count == 0)
                {
                    blnReturn = false;
                }

                sqlCNN.Close();
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc2)
            {
                blnReturn = false;
                throw exc2;
            }
            return blnReturn;
        }

        /// <summary>
        /// Fetches the single row whose key equals vintPK through spSelect1PastelMigratedCompany.
        /// Returns false when no row with that key exists.
        /// </summary>
        public bool SelectRow(int vintPK, ref dstPastelMigratedCompany.tblPastelMigratedCompanyDataTable rdtPastelMigratedCompany)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strcnn = "";
            try
            {
                clsConnection cls_DAL_Connection = new clsConnection();
                blnReturn = cls_DAL_Connection.GetConnectionString(ref strcnn);

                SqlConnection sqlCNN = new SqlConnection(strcnn);
                SqlCommand sqlCMD = new SqlCommand();

                sqlCMD.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spSelect1PastelMigratedCompany";
                sqlCMD.CommandText = strSQL;
                sqlCMD.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;

                sqlCMD.Connection = sqlCNN;

                sqlCNN.Open();

                rdtPastelMigratedCompany.Load(sqlCMD.ExecuteReader());

                if (rdtPastelMigratedCompany.Rows.Count == 0)
                {
                    blnReturn = false;
                }

                sqlCNN.Close();
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc2)
            {
                blnReturn = false;
                throw exc2;
            }
            return blnReturn;
        }

        /// <summary>
        /// Loads every row from spSelectAllPastelMigratedCompany. Returns false when the result,
        /// together with any rows already in the table, is empty.
        /// </summary>
        public bool SelectRows(ref dstPastelMigratedCompany.tblPastelMigratedCompanyDataTable rdtPastelMigratedCompany)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strcnn = "";
            try
            {
                clsConnection cls_DAL_Connection = new clsConnection();
                blnReturn = cls_DAL_Connection.GetConnectionString(ref strcnn);

                SqlConnection sqlCNN = new SqlConnection(strcnn);
                SqlCommand sqlCMD = new SqlCommand();

                sqlCMD.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spSelectAllPastelMigratedCompany";
                sqlCMD.CommandText = strSQL;

                sqlCMD.Connection = sqlCNN;

                sqlCNN.Open();

                rdtPastelMigratedCompany.Load(sqlCMD.ExecuteReader());

                if (rdtPastelMigratedCompany.Rows.Count == 0)
                {
                    blnReturn = false;
                }

                sqlCNN.Close();
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc2)
            {
                blnReturn = false;
                throw exc2;
            }
            return blnReturn;
        }

        /// <summary>
        /// Deletes the row with key vintPK. The result depends on the affected-row count, which is
        /// 0 when nothing matched.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strcnn = "";
            int intRowsAffected = 0;
            try
            {
                clsConnection cls_DAL_Connection = new clsConnection();
                blnReturn = cls_DAL_Connection.GetConnectionString(ref strcnn);

                SqlConnection sqlCNN = new SqlConnection(strcnn);
                SqlCommand sqlCMD = new SqlCommand();

                sqlCMD.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spDelete1PastelMigratedCompany";
                sqlCMD.CommandText = strSQL;
                sqlCMD.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;

                sqlCMD.Connection = sqlCNN;

                sqlCNN.Open();

                // If the procedure suppresses row counts, ExecuteNonQuery returns -1, which is not
                // 0, so the method would report true.
                intRowsAffected = sqlCMD.ExecuteNonQuery();

                if (intRowsAffected == 0)
                {
                    blnReturn = false;
                }

                sqlCNN.Close();
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc2)
            {
                blnReturn = false;
                throw exc2;
            }
            return blnReturn;
        }

        /// <summary>
        /// Removes all rows via spDeleteAllPastelMigratedCompany. A false result means the table
        /// was already empty rather than that something failed.
        /// </summary>
        public bool DeleteRows()
        {
            bool blnReturn = true;
            string strSQL = "";
            string strcnn = "";
            int intRowsAffected = 0;
            try
            {
                clsConnection cls_DAL_Connection = new clsConnection();
                blnReturn = cls_DAL_Connection.GetConnectionString(ref strcnn);

                SqlConnection sqlCNN = new SqlConnection(strcnn);
                SqlCommand sqlCMD = new SqlCommand();

                sqlCMD.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spDeleteAllPastelMigratedCompany";
                sqlCMD.CommandText = strSQL;

                sqlCMD.Connection = sqlCNN;

                sqlCNN.Open();

                intRowsAffected = sqlCMD.ExecuteNonQuery();

                if (intRowsAffected == 0)
                {
                    blnReturn = false;
                }

                sqlCNN.Close();
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc2)
            {
                blnReturn = false;
                throw exc2;
            }
            return blnReturn;
        }

        /// <summary>
        /// Inserts one row on a connection it opens itself, and hands the new key back through
        /// rintPKRowJustInserted.
        /// </summary>
        public bool InsertRow(dstPastelMigratedCompany.tblPastelMigratedCompanyRow vdrPastelMigratedCompany, ref int rintPKRowJustInserted)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strcnn = "";
            clsDALPastelMigratedCompanyParameter cls_DAL_PASTELMIGRATEDCOMPANY_Parameter = new clsDALPastelMigratedCompanyParameter();
            try
            {
               clsConnection vclsDALConnection = new clsConnection();
               blnReturn = vclsDALConnection.GetConnectionString(ref strcnn);

               System.Data.SqlClient.SqlConnection vcnnPastelMigratedCompany = new System.Data.SqlClient.SqlConnection(strcnn);
               System.Data.SqlClient.SqlCommand vcmdPastelMigratedCompany = new System.Data.SqlClient.SqlCommand();

               vcmdPastelMigratedCompany.CommandType = System.Data.CommandType.StoredProcedure;
               strSQL = "spInsertPastelMigratedCompany";
               vcmdPastelMigratedCompany.CommandText = strSQL;

               // The Insert flag tells the parameter class which parameter set to build; its bool
               // result is not checked here.
               cls_DAL_PASTELMIGRATEDCOMPANY_Parameter.SetParameter(ref vcmdPastelMigratedCompany, vdrPastelMigratedCompany, clsEnum.enmSQLOperation.Insert);

               vcmdPastelMigratedCompany.Connection = vcnnPastelMigratedCompany;
               vcnnPastelMigratedCompany.Open();
               // ExecuteScalar returns the first column of the first row the procedure selects.
               // The cast needs that value to be an int, so a null or DBNull result throws instead
               // of returning. Example: a procedure that selects 42 leaves rintPKRowJustInserted =
               // 42.
               rintPKRowJustInserted = (int)vcmdPastelMigratedCompany.ExecuteScalar();
               vcnnPastelMigratedCompany.Close();
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc2)
            {
                blnReturn = false;
                throw exc2;
            }
            return blnReturn;
        }

        /// <summary>
        /// Transactional overload. rcnn must already be open and rtrn begun on it, and the caller
        /// commits or rolls back. The ref arguments are only read, never replaced.
        /// </summary>
        public bool InsertRow(dstPastelMigratedCompany.tblPastelMigratedCompanyRow vdrPastelMigratedCompany, ref int rintPKRowJustInserted, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnReturn = true;
            string strSQL = "";
            clsDALPastelMigratedCompanyParameter cls_DAL_PASTELMIGRATEDCOMPANY_Parameter = new clsDALPastelMigratedCompanyParameter();
            try
            {
                System.Data.SqlClient.SqlCommand vcmdPastelMigratedCompany = new System.Data.SqlClient.SqlCommand();

                vcmdPastelMigratedCompany.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spInsertPastelMigratedCompany";
                vcmdPastelMigratedCompany.CommandText = strSQL;

                cls_DAL_PASTELMIGRATEDCOMPANY_Parameter.SetParameter(ref vcmdPastelMigratedCompany, vdrPastelMigratedCompany, clsEnum.enmSQLOperation.Insert);

                vcmdPastelMigratedCompany.Connection = rcnn;
                // SqlClient refuses to run a command on a connection with a pending local
                // transaction unless that transaction is assigned here, so this line is required
                // whenever rtrn is active.
                vcmdPastelMigratedCompany.Transaction = rtrn;
                rintPKRowJustInserted = (int)vcmdPastelMigratedCompany.ExecuteScalar();
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc2)
            {
                blnReturn = false;
                throw exc2;
            }
            return blnReturn;
        }

        /// <summary>
        /// Updates the row whose key the Update-mode parameters carry. Returns false when no row
        /// matched that key.
        /// </summary>
        public bool UpdateRow(dstPastelMigratedCompany.tblPastelMigratedCompanyRow vdrPastelMigratedCompany)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strcnn = "";
            int intRowsAffected = 0;
            clsDALPastelMigratedCompanyParameter cls_DAL_PASTELMIGRATEDCOMPANY_Parameter = new clsDALPastelMigratedCompanyParameter();
            try
            {
                clsConnection vclsDALConnection = new clsConnection();
                blnReturn = vclsDALConnection.GetConnectionString(ref strcnn);

                SqlConnection vcnnPastelMigratedCompany = new SqlConnection(strcnn);
                SqlCommand vcmdPastelMigratedCompany = new SqlCommand();

                vcmdPastelMigratedCompany.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spUpdatePastelMigratedCompany";
                vcmdPastelMigratedCompany.CommandText = strSQL;

                // Update mode is passed so that the parameter set includes the row key along with
                // the column values.
                cls_DAL_PASTELMIGRATEDCOMPANY_Parameter.SetParameter(ref vcmdPastelMigratedCompany, vdrPastelMigratedCompany, clsEnum.enmSQLOperation.Update);

                vcmdPastelMigratedCompany.Connection = vcnnPastelMigratedCompany;
                vcnnPastelMigratedCompany.Open();
                intRowsAffected = vcmdPastelMigratedCompany.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnReturn = false;
                }
                vcnnPastelMigratedCompany.Close();
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc2)
            {
                blnReturn = false;
                throw exc2;
            }
            return blnReturn;
        }

        /// <summary>
        /// Same update as the overload above, but run on the caller's open connection and
        /// transaction, with no opening or closing here.
        /// </summary>
        public bool UpdateRow(dstPastelMigratedCompany.tblPastelMigratedCompanyRow vdrPastelMigratedCompany, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnReturn = true;
            string strSQL = "";
            int intRowsAffected = 0;
            clsDALPastelMigratedCompanyParameter cls_DAL_PASTELMIGRATEDCOMPANY_Parameter = new clsDALPastelMigratedCompanyParameter();
            try
            {
                System.Data.SqlClient.SqlCommand vcmdPastelMigratedCompany = new System.Data.SqlClient.SqlCommand();

                vcmdPastelMigratedCompany.CommandType = System.Data.CommandType.StoredProcedure;
                strSQL = "spUpdatePastelMigratedCompany";
                vcmdPastelMigratedCompany.CommandText = strSQL;

                cls_DAL_PASTELMIGRATEDCOMPANY_Parameter.SetParameter(ref vcmdPastelMigratedCompany, vdrPastelMigratedCompany, clsEnum.enmSQLOperation.Update);

                vcmdPastelMigratedCompany.Connection = rcnn;
                vcmdPastelMigratedCompany.Transaction = rtrn;

                // The caller decides whether a false result, meaning zero rows affected, should
                // roll back rtrn.
                intRowsAffected = vcmdPastelMigratedCompany.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnReturn = false;
                }
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc2)
            {
                blnReturn = false;
                throw exc2;
            }
            return blnReturn;
        }

        /// <summary>
        /// Loads the rows whose foreign key equals vintFK through
        /// spSelectByFKForPastelMigratedCompanyByCompany. A false result can simply mean that key
        /// has no rows.
        /// </summary>
        public bool SelectByFKCompany(int vintFK, ref dstPastelMigratedCompany.tblPastelMigratedCompanyDataTable rdtPastelMigratedCompany)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strcnn = "";
            try
            {
               clsConnection cls_DAL_Connection = new clsConnection();
               blnReturn = cls_DAL_Connection.GetConnectionString(ref strcnn);

               SqlConnection sqlCNN = new SqlConnection(strcnn);
               SqlCommand sqlCMD = new SqlCommand();

               sqlCMD.CommandType = System.Data.CommandType.StoredProcedure;
               strSQL = "spSelectByFKForPastelMigratedCompanyByCompany";
               sqlCMD.CommandText = strSQL;
               sqlCMD.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

               sqlCMD.Connection = sqlCNN;

               sqlCNN.Open();

               rdtPastelMigratedCompany.Load(sqlCMD.ExecuteReader());

               if (rdtPastelMigratedCompany.Rows.Count == 0)
               {
                  blnReturn = false;
               }

               sqlCNN.Close();
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc2)
            {
                blnReturn = false;
                throw exc2;
            }
            return blnReturn;
        }

        /// <summary>
        /// Deletes every row linked to vintFK. A false result means nothing was linked, not that
        /// the delete failed.
        /// </summary>
        public bool DeleteByFKCompany(int vintFK)
        {
            bool blnReturn = true;
            string strSQL = "";
            string strcnn = "";
            int intRowsAffected = 0;
            try
            {
               clsConnection cls_DAL_Connection = new clsConnection();
               blnReturn = cls_DAL_Connection.GetConnectionString(ref strcnn);

               SqlConnection sqlCNN = new SqlConnection(strcnn);
               SqlCommand sqlCMD = new SqlCommand();

               sqlCMD.CommandType = System.Data.CommandType.StoredProcedure;
               strSQL = "spDeleteByFKForPastelMigratedCompanyByCompany";
               sqlCMD.CommandText = strSQL;
               sqlCMD.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

               sqlCMD.Connection = sqlCNN;

               sqlCNN.Open();

               intRowsAffected = sqlCMD.ExecuteNonQuery();

               if (intRowsAffected == 0)
               {
                  blnReturn = false;
               }

               sqlCNN.Close();
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc2)
            {
                blnReturn = false;
                throw exc2;
            }
            return blnReturn;
        }

    }
}
