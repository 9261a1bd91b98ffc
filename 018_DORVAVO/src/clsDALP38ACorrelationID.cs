using System;
using DORVAVO;
using System.Linq;
using System.Security;
using System.Data.SqlClient;
using System.Data;

namespace DORVAVO
{
    /// <summary>
    /// This class has been created to carry out single and bulk operations on the tblP38ACorrelationID table
    /// </summary>
    public class clsDALP38ACorrelationID
	{

        /// <summary>
        /// This method is used to execute  stored procedure spSelect1P38ACorrelationID
        /// This stored procedure returns  a single record from  tblP38ACorrelationID.
        ///</summary>
        /// <returns>This method returns an instance of the dataset in the form of a datatable class.</returns>
        public bool SelectRow(int vintPK, ref Datasets.Standard.dstP38ACorrelationID.tblP38ACorrelationIDDataTable rdtP38ACorrelationID)
        {
            // Starts true, then takes the result of GetConnectionString; only a zero row count
            // below overwrites it, so when rows are found the caller gets whatever
            // GetConnectionString returned.
            bool blnRecordFound = true;
            string strSQL = "";
            string strConn = "";
            

            try
            {
                clsConnection objConn = new clsConnection();

                blnRecordFound = objConn.GetConnectionString(ref strConn);

                SqlConnection sscnn = new SqlConnection(strConn);


                SqlCommand sscmd = new SqlCommand();

                sscmd.CommandType = CommandType.StoredProcedure;

                strSQL = "spSelect1P38ACorrelationID";

                sscmd.CommandText = strSQL;

                // Provide parameter values
                sscmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;

                sscmd.Connection = sscnn;
                sscnn.Open();

                //return the Datatable result in datatable
                rdtP38ACorrelationID.Load(sscmd.ExecuteReader());

                // Rows.Count counts every row in the table, including rows that were there before
                // this call.
                if (rdtP38ACorrelationID.Rows.Count == 0)
                {

                    blnRecordFound = false;

                }
                sscnn.Close();
            }
            catch (SqlException exc)
            {
                blnRecordFound = false;
                throw (exc);
            }
            catch (Exception exc)
            {
                blnRecordFound = false;
                throw (exc);
            }

            return blnRecordFound; ;
        }


        
        
        /// <summary>
        /// This method is used to execute  stored procedure spSelectAllP38ACorrelationID
        /// This stored procedure returns all the records from the table tblP38ACorrelationID.
        /// </summary>
        /// <returns>This method returns an instance of the dataset in the form of a datatable class.</returns>
        public bool SelectRows(ref Datasets.Standard.dstP38ACorrelationID.tblP38ACorrelationIDDataTable rdtP38ACorrelationID)
        {
            bool blnRecordFound = true;
            string strSQL = "";
            string strConn = "";
           
            try
            {
                clsConnection objConn = new clsConnection();

                // The connection-string result becomes the return value unless the table ends up
                // empty.
                blnRecordFound = objConn.GetConnectionString(ref strConn);

                SqlConnection sscnn = new SqlConnection(strConn);


                SqlCommand sscmd = new SqlCommand();


                sscmd.CommandType = CommandType.StoredProcedure;

                strSQL = "spSelectAllP38ACorrelationID";

                sscmd.CommandText = strSQL;

                sscmd.Connection = sscnn;
                sscnn.Open();

                //return the Datatable result in datatable
                rdtP38ACorrelationID.Load(sscmd.ExecuteReader());

                // An empty table gives false, and nothing is thrown, so callers must test the
                // flag.
                if (rdtP38ACorrelationID.Rows.Count == 0)
                {

                    blnRecordFound = false;

                }
                sscnn.Close();
            }
            catch (SqlException exc)
            {
                blnRecordFound = false;
                throw (exc);
            }
            catch (Exception exc)
            {
                blnRecordFound = false;
                throw (exc);
            }

            return blnRecordFound; ;
        }

        /// <summary>
        /// This method is used to execute  stored procedure spDelete1P38ACorrelationID
        /// This stored procedure is used to delete a single record from tblP38ACorrelationID table.
        /// </summary>
        /// <param name="vintPK" > Indicates Primary Key of the row to be deleted</param>
        /// <returns>Returns flag indicating status of execution</returns>
        public bool DeleteRow(int vintPK)
        {
            bool blnRecordFound = true;
            string strSQL = "";
            string strConn = "";
            
            int intRecordsAffected = 0;

            try
            {
                clsConnection objConn = new clsConnection();

                // This value is overwritten only when no row is affected.
                blnRecordFound = objConn.GetConnectionString(ref strConn);

                SqlConnection sscnn = new SqlConnection(strConn);


                SqlCommand sscmd = new SqlCommand();

                sscmd.CommandType = CommandType.StoredProcedure;

                strSQL = "spDelete1P38ACorrelationID";

                sscmd.CommandText = strSQL;

                // provide parameters
                sscmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;

               
                sscmd.Connection = sscnn;
                sscnn.Open();

                //Execute the query
                intRecordsAffected = sscmd.ExecuteNonQuery();

                // Zero affected rows means no row had this key, and the method reports false
                // without throwing.
                if (intRecordsAffected == 0)
                {

                    blnRecordFound = false;
                }
                sscnn.Close();
            }
            catch (SqlException exc)
            {
                blnRecordFound = false;
                throw (exc);
            }
            catch (Exception exc)
            {
                blnRecordFound = false;
                throw (exc);
            }

            return blnRecordFound;

        }



        /// <summary>
        /// This method is used to execute  stored procedure spDeleteAllP38ACorrelationID
        /// This stored procedure is used to delete all the records from tblP38ACorrelationID table.
        /// </summary>
        /// <returns>Returns flag indicating status of execution.</returns>
        public bool DeleteRows()
        {
            bool blnRecordFound = true;
            string strSQL = "";
            string strConn = "";
           

            int intRecordsAffected = 0;
            try
            {
                clsConnection objConn = new clsConnection();

                blnRecordFound = objConn.GetConnectionString(ref strConn);

                SqlConnection sscnn = new SqlConnection(strConn);


                SqlCommand sscmd = new SqlCommand();

                sscmd.CommandType = CommandType.StoredProcedure;

                strSQL = "spDeleteAllP38ACorrelationID";

                sscmd.CommandText = strSQL;

                
                sscmd.Connection = sscnn;
                sscnn.Open();

                //Execute the query
                intRecordsAffected = sscmd.ExecuteNonQuery();

                if (intRecordsAffected == 0)
                {

                    blnRecordFound = false;
                }
                sscnn.Close();
            }
            catch (SqlException exc)
            {
                blnRecordFound = false;
                throw (exc);
            }
            catch (Exception exc)
            {
                blnRecordFound = false;
                throw (exc);
            }

            return blnRecordFound;

        }

        /// <summary>
        /// This method is used to execute  stored procedure spInsertP38ACorrelationID
        /// This stored procedure is used to insert a single record into tblP38ACorrelationID table.
        /// </summary>
        /// <param name="vdrP38ACorrelationID" >typed data row to be inserted in correnponding table </param>
        /// <param name="rintPKRowJustInserted" >returns the PK of the row just inserted</param>
        /// <returns>Returns flag indicating status of execution.</returns>
        public bool InsertRow(Datasets.Standard.dstP38ACorrelationID.tblP38ACorrelationIDRow vdrP38ACorrelationID, ref int rintPKRowJustInserted)
        {
            bool blnRecordFound = true;
            string strSQL = "";
            string strConn = "";
            
            // Created before the try block, so it exists for the whole call. It holds no
            // connection state.
            clsDALP38ACorrelationIDParameter objDALP38ACorrelationIDParameter = new clsDALP38ACorrelationIDParameter();

            try
            {
                clsConnection objConn = new clsConnection();

                blnRecordFound = objConn.GetConnectionString(ref strConn);

                SqlConnection sscnn = new SqlConnection(strConn);


                SqlCommand sscmd = new SqlCommand();

                sscmd.CommandType = CommandType.StoredProcedure;

                strSQL = "spInsertP38ACorrelationID";

                sscmd.CommandText = strSQL;

                // Provide parameters
                objDALP38ACorrelationIDParameter.SetParameter(ref sscmd, vdrP38ACorrelationID, clsEnum.enmSQLOperation.Insert);

                

                sscmd.Connection = sscnn;
                sscnn.Open();

                //Execute the query
                rintPKRowJustInserted = (int)sscmd.ExecuteScalar();
                // Close is reached only on success. The exception paths rethrow without reaching
                // it.
                sscnn.Close();
                

            }
            catch (SqlException exc)
            {
                blnRecordFound = false;
                throw (exc);
            }
            catch (Exception exc)
            {
                blnRecordFound = false;
                throw (exc);
            }

            // True here means the insert ran and returned a key; a failure never returns false,
            // because every exception is rethrown.
            return blnRecordFound;

        }


        /// <summary>
        /// This method is used to execute  stored procedure spInsertP38ACorrelationID
        /// This stored procedure is used to insert a single record into tblP38ACorrelationID table.
        /// </summary>
        /// <param name="vdrP38ACorrelationID" >typed data row to be inserted in correnponding table </param>
        /// <param name="rintPKRowJustInserted" >returns the PK of the row just inserted</param>
        /// <param name="rcnn" >sql connection object</param>
        /// <param name="rtrn" >sql transaction object</param>
        /// <returns>Returns flag indicating status of execution.</returns>
        public bool InsertRow(Datasets.Standard.dstP38ACorrelationID.tblP38ACorrelationIDRow vdrP38ACorrelationID, ref int rintPKRowJustInserted, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRecordFound = true;
            string strSQL = "";
                        // This overload runs on the caller's connection and transaction. It never
                        // opens, closes, commits or rolls back either one.
                        clsDALP38ACorrelationIDParameter objDALP38ACorrelationIDParameter = new clsDALP38ACorrelationIDParameter();

            try
            {
                

                SqlCommand sscmd = new SqlCommand();

                sscmd.CommandType = CommandType.StoredProcedure;

                strSQL = "spInsertP38ACorrelationID";

                sscmd.CommandText = strSQL;

                // Provide parameters
                objDALP38ACorrelationIDParameter.SetParameter(ref sscmd, vdrP38ACorrelationID, clsEnum.enmSQLOperation.Insert);


                // rcnn must already be open, or ExecuteScalar throws InvalidOperationException.
                sscmd.Connection = rcnn;
                // rtrn must have been started on rcnn. SqlClient rejects a command whose
                // transaction belongs to another connection, or whose connection has a pending
                // transaction it was not given.
                sscmd.Transaction = rtrn;
                
                //Execute the query
                rintPKRowJustInserted = (int)sscmd.ExecuteScalar();

            }
            catch (SqlException exc)
            {
                blnRecordFound = false;
                throw (exc);
            }
            catch (Exception exc)
            {
                blnRecordFound = false;
                throw (exc);
            }

            return blnRecordFound;

        }
           
        /// <summary>
        /// This method is used to execute  stored procedure spUpdateP38ACorrelationID
        /// This stored procedure is used to update a single record in tblP38ACorrelationID table.
        /// </summary>		
        /// <param name="vdrP38ACorrelationID" >typed data row to be updated in tblP38ACorrelationID </param>
        /// <returns>Returns flag indicating status of execution.</returns>
        public bool UpdateRow(Datasets.Standard.dstP38ACorrelationID.tblP38ACorrelationIDRow vdrP38ACorrelationID)
        {
            bool blnRecordFound = true;
            string strSQL = "";
            string strConn = "";
            
            int intRecordsAffected = 0;
            clsDALP38ACorrelationIDParameter objDALP38ACorrelationIDParameter = new clsDALP38ACorrelationIDParameter();
            try
            {
                clsConnection objConn = new clsConnection();

                blnRecordFound = objConn.GetConnectionString(ref strConn);

                SqlConnection sscnn = new SqlConnection(strConn);


                SqlCommand sscmd = new SqlCommand();

                sscmd.CommandType = CommandType.StoredProcedure;

                strSQL = "spUpdateP38ACorrelationID";

                sscmd.CommandText = strSQL;

                // Provide parameters
                objDALP38ACorrelationIDParameter.SetParameter(ref sscmd, vdrP38ACorrelationID, clsEnum.enmSQLOperation.Update);



                sscmd.Connection = sscnn;
                sscnn.Open();

                //Execute the query
                intRecordsAffected = sscmd.ExecuteNonQuery();

                // Zero means no record matched the key. This is reported as false rather than
                // thrown.
                if (intRecordsAffected == 0)
                {

                    blnRecordFound = false;
                }
                sscnn.Close();


            }
            catch (SqlException exc)
            {
                blnRecordFound = false;
                throw (exc);
            }
            catch (Exception exc)
            {
                blnRecordFound = false;
                throw (exc);
            }

            return blnRecordFound;

        }

        



        /// <summary>
        /// This method is used to execute  stored procedure spUpdateP38ACorrelationID
        /// This stored procedure is used to update a single record in tblP38ACorrelationID table.
        /// </summary>		
        /// <param name="vdrP38ACorrelationID" >typed data row to be updated in tblP38ACorrelationID </param>
        /// <param name="rcnn" >sql connection object</param>
        /// <param name="rtrn" >sql transaction object</param>
        /// <returns>Returns flag indicating status of execution.</returns>
        public bool UpdateRow(Datasets.Standard.dstP38ACorrelationID.tblP38ACorrelationIDRow vdrP38ACorrelationID, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnRecordFound = true;
            string strSQL = "";
            
            int intRecordsAffected = 0;
            // The caller owns rcnn and rtrn, as in the transactional insert. This method leaves
            // the connection open and the transaction pending.
            clsDALP38ACorrelationIDParameter objDALP38ACorrelationIDParameter = new clsDALP38ACorrelationIDParameter();
            try
            {


                SqlCommand sscmd = new SqlCommand();

                sscmd.CommandType = CommandType.StoredProcedure;

                strSQL = "spUpdateP38ACorrelationID";

                sscmd.CommandText = strSQL;

                // Provide parameters
                objDALP38ACorrelationIDParameter.SetParameter(ref sscmd, vdrP38ACorrelationID, clsEnum.enmSQLOperation.Update);



                
                sscmd.Connection = rcnn;
                sscmd.Transaction = rtrn;

                //Execute the query
                intRecordsAffected = sscmd.ExecuteNonQuery();

                // A false result does not roll back rtrn; any earlier work in the same transaction
                // stays pending.
                if (intRecordsAffected == 0)
                {

                    blnRecordFound = false;
                }
                


            }
            catch (SqlException exc)
            {
                blnRecordFound = false;
                throw (exc);
            }
            catch (Exception exc)
            {
                blnRecordFound = false;
                throw (exc);
            }

            return blnRecordFound;

        }


      
        

        
    }
}
