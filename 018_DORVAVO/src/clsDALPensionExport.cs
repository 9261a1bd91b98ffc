/*
 * Runs SQL Server stored procedures against pension export data and hands the results back through
 * typed dstPensionExport tables, row counts or a new key. Each method builds its own command and
 * passes the procedure name and any key as typed parameters. Reads load rows into a table the
 * caller supplies. Deletes and updates report whether any row was affected, and inserts return the
 * new key through a ref argument. Most methods get a connection string from clsConnection and open
 * and close their own SqlConnection. The InsertRow and UpdateRow overloads that take a connection
 * and transaction instead run on the caller's open connection, so several writes can be committed
 * or rolled back together. Errors reach the caller as rethrown exceptions, while the bool result
 * only flags empty or unaffected outcomes.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// Has no fields, so nothing is shared between calls. Every method creates its own
    /// clsConnection, SqlConnection and SqlCommand, and the order in which the methods are called
    /// does not matter.
    /// </summary>
    public class clsDALPensionExport
    {

        // Stored procedures used: 
        //   spxSelectPensionExportByDefinitionName
        public bool SelectPensionExportByDefinitionName(string vstrDefinitionName,
            ref dstPensionExport.tblPensionExportDataTable rdtPensionExport)
        {
            // Starts true and is only ever set to false further down, so a false from
            // GetConnectionString is still the return value even when rows are found.
            bool blnRetVal = true;

            string strProcName = "";
            string strConnection = "";

            try
            {
                clsConnection objMyConnection = new clsConnection();
                // GetConnectionString fills strConnection through its ref argument, and its bool
                // becomes the starting result.
                blnRetVal = objMyConnection.GetConnectionString(ref strConnection);
                SqlConnection myConnection = new SqlConnection(strConnection);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strProcName = "spxSelectPensionExportByDefinitionName";

                cmd.CommandText = strProcName;
                // The name travels as a typed NVarChar parameter, so no SQL text is built from it.
                cmd.Parameters.Add("@strDefinitionName", SqlDbType.NVarChar).Value = vstrDefinitionName;
                cmd.Connection = myConnection;

                myConnection.Open();

                // DataTable.Load reads the whole reader into the caller's table and adds to any
                // rows it already holds. The table is passed by ref, but only its contents change.
                rdtPensionExport.Load(cmd.ExecuteReader());

                // The count includes rows that were in the table before the call, so pass an empty
                // table if false should mean the procedure returned nothing. For example, a table
                // holding 3 rows beforehand still yields true when the procedure returns 0.
                if (rdtPensionExport.Rows.Count == 0)
                {
                    blnRetVal = false;
                }

                myConnection.Close();
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnRetVal = false;
                // Both catch blocks rethrow, so any failure reaches the caller as an exception and
                // never as a false return.
                throw ex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        // Stored procedures used: 
        //   spSelect1PensionExport
        public bool SelectRow(int vintPK, ref dstPensionExport.tblPensionExportDataTable rdtPensionExport)
        {
            bool blnRetVal = true;

            string strProcName = "";
            string strConnection = "";

            try
            {
                clsConnection objMyConnection = new clsConnection();
                blnRetVal = objMyConnection.GetConnectionString(ref strConnection);
                SqlConnection myConnection = new SqlConnection(strConnection);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strProcName = "spSelect1PensionExport";

                cmd.CommandText = strProcName;
                // The key is bound as @lngPK with SqlDbType.Int, which matches the int argument.
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = myConnection;

                myConnection.Open();

                rdtPensionExport.Load(cmd.ExecuteReader());

                // False only when the table ends up empty. Several rows for one key still give
                // true, because nothing checks for exactly one.
                if (rdtPensionExport.Rows.Count == 0)
                {
                    blnRetVal = false;
                }

                myConnection.Close();
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnRetVal = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        // Stored procedures used: 
        //   spSelectAllPensionExport
        public bool SelectRows(ref dstPensionExport.tblPensionExportDataTable rdtPensionExport)
        {
            bool blnRetVal = true;

            string strProcName = "";
            string strConnection = "";

            try
            {
                clsConnection objMyConnection = new clsConnection();
                blnRetVal = objMyConnection.GetConnectionString(ref strConnection);
                SqlConnection myConnection = new SqlConnection(strConnection);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                // The procedure takes no parameters, and everything it returns is loaded into the
                // one in-memory table.
                strProcName = "spSelectAllPensionExport";

                cmd.CommandText = strProcName;
                cmd.Connection = myConnection;

                myConnection.Open();

                rdtPensionExport.Load(cmd.ExecuteReader());

                // On an empty source this gives false, the same value a failed connection-string
                // lookup produces.
                if (rdtPensionExport.Rows.Count == 0)
                {
                    blnRetVal = false;
                }

                myConnection.Close();
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnRetVal = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        // Stored procedures used: 
        //   spDelete1PensionExport
        public bool DeleteRow(int vintPK)
        {
            bool blnRetVal = true;

            string strProcName = "";
            string strConnection = "";

            int intRowsAffected = 0;

            try
            {
                clsConnection objMyConnection = new clsConnection();
                blnRetVal = objMyConnection.GetConnectionString(ref strConnection);
                SqlConnection myConnection = new SqlConnection(strConnection);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strProcName = "spDelete1PensionExport";

                cmd.CommandText = strProcName;
                cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                cmd.Connection = myConnection;

                myConnection.Open();

                // ExecuteNonQuery returns the row count the procedure reports. A count of 0, such
                // as for a key that no longer exists, gives false. ADO.NET reports -1 when the
                // procedure suppresses row counts; -1 is not 0, so the method still returns true.
                intRowsAffected = cmd.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnRetVal = false;
                }

                myConnection.Close();
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnRetVal = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        // Stored procedures used: 
        //   spDeleteAllPensionExport
        public bool DeleteRows()
        {
            bool blnRetVal = true;

            string strProcName = "";
            string strConnection = "";

            int intRowsAffected = 0;

            try
            {
                clsConnection objMyConnection = new clsConnection();
                blnRetVal = objMyConnection.GetConnectionString(ref strConnection);
                SqlConnection myConnection = new SqlConnection(strConnection);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strProcName = "spDeleteAllPensionExport";

                cmd.CommandText = strProcName;
                cmd.Connection = myConnection;

                myConnection.Open();

                // Deleting from an already empty table affects 0 rows and returns false, so false
                // here does not mean an error occurred.
                intRowsAffected = cmd.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnRetVal = false;
                }

                myConnection.Close();
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnRetVal = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        // Stored procedures used: 
        //   spInsertPensionExport
        public bool InsertRow(dstPensionExport.tblPensionExportRow vdrPensionExport,
            ref int rintPKRowJustInserted)
        {
            bool blnRetVal = true;

            string strProcName = "";
            string strConnection = "";

            // The parameter helper is created outside the try, and SetParameter below adds the
            // command's parameters from the typed row.
            clsDALPensionExportParameter objDALParameter = new clsDALPensionExportParameter();

            try
            {
                clsConnection objMyConnection = new clsConnection();
                blnRetVal = objMyConnection.GetConnectionString(ref strConnection);
                SqlConnection myConnection = new SqlConnection(strConnection);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strProcName = "spInsertPensionExport";

                cmd.CommandText = strProcName;

                // The operation flag tells the helper which parameter set to build. UpdateRow uses
                // the same helper with Update.
                objDALParameter.SetParameter(ref cmd,
                    vdrPensionExport, clsEnum.enmSQLOperation.Insert);

                cmd.Connection = myConnection;

                myConnection.Open();

                // ExecuteScalar returns the first column of the first row, so the procedure must
                // select the new key there as an int. The unboxing cast throws on null or on any
                // other type, such as decimal, and that exception goes to the caller. The bool
                // returned ignores the insert itself and is just the connection-string lookup's
                // result.
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();

                myConnection.Close();
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnRetVal = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        // Stored procedures used: 
        //   spInsertPensionExport
        public bool InsertRow(dstPensionExport.tblPensionExportRow vdrPensionExport,
            ref int rintPKRowJustInserted,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // No connection-string lookup happens here, so this overload returns true whenever no
            // exception is thrown.
            bool blnRetVal = true;

            string strProcName = "";

            clsDALPensionExportParameter objDALParameter = new clsDALPensionExportParameter();

            try
            {

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strProcName = "spInsertPensionExport";

                cmd.CommandText = strProcName;

                objDALParameter.SetParameter(ref cmd,
                    vdrPensionExport, clsEnum.enmSQLOperation.Insert);

                // The caller must pass rcnn already open and rtrn already begun on it, and must
                // commit or roll back and close afterwards. Neither ref argument is reassigned
                // here.
                cmd.Connection = rcnn;
                // SqlCommand refuses to execute on a connection with a pending local transaction
                // unless Transaction is set to that transaction, so this assignment is required.
                cmd.Transaction = rtrn;

                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnRetVal = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        // Stored procedures used: 
        //   spUpdatePensionExport
        public bool UpdateRow(dstPensionExport.tblPensionExportRow vdrPensionExport)
        {
            bool blnRetVal = true;

            string strProcName = "";
            string strConnection = "";

            int intRowsAffected = 0;

            clsDALPensionExportParameter objDALParameter = new clsDALPensionExportParameter();

            try
            {
                clsConnection objMyConnection = new clsConnection();
                blnRetVal = objMyConnection.GetConnectionString(ref strConnection);
                SqlConnection myConnection = new SqlConnection(strConnection);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strProcName = "spUpdatePensionExport";

                cmd.CommandText = strProcName;

                // Same helper as the inserts, but with the Update operation, which selects the
                // parameter set for spUpdatePensionExport.
                objDALParameter.SetParameter(ref cmd,
                    vdrPensionExport, clsEnum.enmSQLOperation.Update);

                cmd.Connection = myConnection;

                myConnection.Open();

                intRowsAffected = cmd.ExecuteNonQuery();
                // 0 rows affected gives false, and the connection is still closed normally
                // afterwards. ADO.NET's -1 for suppressed counts gives true.
                if (intRowsAffected == 0)
                {
                    blnRetVal = false;
                }

                myConnection.Close();
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnRetVal = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        // Stored procedures used: 
        //   spUpdatePensionExport
        public bool UpdateRow(dstPensionExport.tblPensionExportRow vdrPensionExport,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Runs the update inside the caller's transaction, alongside other writes on rcnn.
            // Opening, committing, rolling back and closing are left to the caller.
            bool blnRetVal = true;

            string strProcName = "";

            int intRowsAffected = 0;

            clsDALPensionExportParameter objDALParameter = new clsDALPensionExportParameter();

            try
            {

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strProcName = "spUpdatePensionExport";

                cmd.CommandText = strProcName;

                objDALParameter.SetParameter(ref cmd,
                    vdrPensionExport, clsEnum.enmSQLOperation.Update);

                cmd.Connection = rcnn;
                cmd.Transaction = rtrn;

                intRowsAffected = cmd.ExecuteNonQuery();
                // A false here rolls nothing back, so the caller must decide from this bool
                // whether to commit or undo the other writes in the transaction.
                if (intRowsAffected == 0)
                {
                    blnRetVal = false;
                }
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnRetVal = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }



        public bool SelectByFKBeneficiary(int vintFK, ref dstPensionExport.tblPensionExportDataTable rdtPensionExport)
        {
            bool blnRetVal = true;

            string strProcName = "";
            string strConnection = "";

            try
            {
                clsConnection objMyConnection = new clsConnection();
                blnRetVal = objMyConnection.GetConnectionString(ref strConnection);
                SqlConnection myConnection = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strProcName = "spSelectByFKForPensionExportByBeneficiary";

                cmd.CommandText = strProcName;
                // The foreign key is sent as a typed Int parameter, just as SelectRow sends its
                // primary key.
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = myConnection;

                myConnection.Open();

                rdtPensionExport.Load(cmd.ExecuteReader());

                if (rdtPensionExport.Rows.Count == 0)
                {
                    blnRetVal = false;
                }

                myConnection.Close();
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnRetVal = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

        public bool DeleteByFKBeneficiary(int vintFK)
        {
            bool blnRetVal = true;

            string strProcName = "";
            string strConnection = "";

            int intRowsAffected = 0;

            try
            {
                clsConnection objMyConnection = new clsConnection();
                blnRetVal = objMyConnection.GetConnectionString(ref strConnection);
                SqlConnection myConnection = new SqlConnection(strConnection);

                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;

                strProcName = "spDeleteByFKForPensionExportByBeneficiary";

                cmd.CommandText = strProcName;
                cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                cmd.Connection = myConnection;

                myConnection.Open();

                // Several matching rows give a count above 0 and therefore true. For example, a
                // key matched by 4 rows returns true after all 4 are deleted, and the count itself
                // is not passed back.
                intRowsAffected = cmd.ExecuteNonQuery();
                if (intRowsAffected == 0)
                {
                    blnRetVal = false;
                }

                myConnection.Close();
            }
            catch (System.Data.SqlClient.SqlException ex)
            {
                blnRetVal = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnRetVal = false;
                throw ex;
            }

            return blnRetVal;
        }

    }
}
