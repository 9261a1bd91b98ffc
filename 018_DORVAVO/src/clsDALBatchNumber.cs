using System;
using System.Data;
using System.Data.SqlClient;
using static DORVAVO.Datasets.Standard.dstBatchNumber;

namespace DORVAVO
{
   /// <summary>
   /// Data access for tblBatchNumber through stored procedures. Errors surface as exceptions. A
   /// false return means no rows found or affected, or a false connection-string result.
   /// </summary>
   public class clsDALBatchNumber
   {

       /// <summary>
       /// This method retreives a row from tblBatchNumber based on PK passed 
       /// </summary>
       /// <param name="vintPK">The PK of the record to get.</param>
       /// <param name="rdtBatchNumber">Data Table</param>
       /// <returns>bool</returns>
       public Boolean SelectRow(int vintPK , ref tblBatchNumberDataTable rdtBatchNumber)
        {
            // Declare Variables
            Boolean blnSuccess = (Boolean)true;
            string strMethodName = "";
            string strConnectionString = "";
            

            // Exceptions trapped here
            try
            {
                clsConnection objClassName = new clsConnection();
                // A false result here carries through as the method's return value even when a row
                // is found.
                blnSuccess = objClassName.GetConnectionString(ref strConnectionString);
                
                using (SqlConnection objConn = new SqlConnection(strConnectionString))
                {
                SqlCommand objComm = new SqlCommand();
                objComm.CommandType = CommandType.StoredProcedure;
                strMethodName = "spSelect1BatchNumber";
                objComm.CommandText = strMethodName;
                // Declare parameters and their types.
                objComm.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                objComm.Connection = objConn;
                objConn.Open();
                // The reader is consumed entirely by Load before the row count is checked.
                rdtBatchNumber.Load(objComm.ExecuteReader());
                
                if( rdtBatchNumber.Rows.Count == 0 )
                {
                    blnSuccess = false;
                }
                objConn.Close();
                }
            }//end try
            catch (SqlException objSQLErr)
            {
                blnSuccess = false;
                throw(objSQLErr);
            }//end catch
            catch(Exception objErr)
            {
                blnSuccess = false;
                throw(objErr);
            }//end catch

            return blnSuccess;

        }

      
        /// <summary>
        /// This method retreives all rows from tblBatchNumber
        /// </summary>
        /// <param name="rdtBatchNumber">Data Table</param>
        /// <returns>bool</returns>
        public Boolean SelectRows(ref tblBatchNumberDataTable rdtBatchNumber )
        {
            // Declare Variables
            Boolean blnSuccess = (Boolean)true;
            string strMethodName = "";
            string strConnectionString = "";
          
            // Exceptions trapped here
            try
            {
                clsConnection objClassName = new clsConnection();
                blnSuccess = objClassName.GetConnectionString(ref strConnectionString);
               
                using (SqlConnection objConn = new SqlConnection(strConnectionString))
                {
                SqlCommand objComm = new SqlCommand();
                objComm.CommandType = CommandType.StoredProcedure;
                strMethodName = "spSelectAllBatchNumber";
                objComm.CommandText = strMethodName;
                objComm.Connection = objConn;
                objConn.Open();
                rdtBatchNumber.Load(objComm.ExecuteReader());
                if (rdtBatchNumber.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                objConn.Close();
                }

            }//end try
            catch (SqlException objSQLErr)
            {
                blnSuccess = false;
                throw(objSQLErr);
            }//end catch
            catch(Exception objErr)
            {
                blnSuccess = false;
                throw(objErr);
            }//end catch

            return blnSuccess;

        }

                   
        /// <summary>
        /// This method Deletes a row from tblBatchNumber based on PK passed 
        /// </summary>
        /// <param name="vintPK">The PK of the record to Delete.</param>
        /// <returns>bool</returns>
        public Boolean DeleteRow(int vintPK)
        {
            // Declare Variables
            Boolean blnSuccess = (Boolean)true;
            string strMethodName = "";
            string strConnectionString = "";
            int intAffectedRows = 0;

            try
            {
                 
                clsConnection objClassName = new clsConnection();
                blnSuccess = objClassName.GetConnectionString(ref strConnectionString);
                
                using (SqlConnection objConn = new SqlConnection(strConnectionString))
                {
                SqlCommand objComm = new SqlCommand();
                objComm.CommandType = CommandType.StoredProcedure;
                strMethodName = "spDelete1BatchNumber";
                objComm.CommandText = strMethodName;
                // Declare parameters and their types.
                objComm.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                
                objComm.Connection = objConn;
                objConn.Open();
                // A count of -1 from SET NOCOUNT ON differs from 0, so it is reported as success.
                intAffectedRows = objComm.ExecuteNonQuery();
                if (intAffectedRows == 0) { blnSuccess = false;
                }//end if
                objConn.Close();
                }
            }//end try
            catch (SqlException objSQLErr)
            {
                blnSuccess = false;
                throw(objSQLErr);
            }//end catch
            catch (Exception objErr)
            {
                blnSuccess = false;
                throw(objErr);
            }//end catch

            return blnSuccess;

        }

        /// <summary>
        /// This method Deletes all rows from tblBatchNumber 
        /// </summary>
        /// <returns>bool</returns>
        public Boolean DeleteRows()
        {
            // Declare Variables
            Boolean blnSuccess = (Boolean)true;
            string strMethodName = "";
            string strConnectionString = "";
            int intAffectedRows = 0;
          
            try
            {
                clsConnection objClassName = new clsConnection();
                blnSuccess = objClassName.GetConnectionString(ref strConnectionString);
               
                using (SqlConnection objConn = new SqlConnection(strConnectionString))
                {
                SqlCommand objComm = new SqlCommand();
                objComm.CommandType = CommandType.StoredProcedure;
                strMethodName = "spDeleteAllBatchNumber";
                objComm.CommandText = strMethodName;
                objComm.Connection = objConn;
                objConn.Open();
                intAffectedRows = objComm.ExecuteNonQuery();
                if (intAffectedRows == 0) { blnSuccess = false;
                }//end if
                objConn.Close();
                }
            }//end try
            catch (SqlException objSQLErr)
            {
                blnSuccess = false;
                throw(objSQLErr);
            }//end catch
            catch (Exception objErr)
            {
                blnSuccess = false;
                throw(objErr);
            }//end catch

            return blnSuccess;

        }

        /// <summary>
        /// This method Inserts a row from tblBatchNumber 
        /// </summary>
        /// <param name="vdrBatchNumber">The record to Insert.</param>
        /// <param name="rintPKRowJustInserted">PK of the row just inserted.</param>
        /// <returns>bool</returns>
		public Boolean InsertRow(tblBatchNumberRow vdrBatchNumber, ref int rintPKRowJustInserted)
        {
            // Declare Variables
            Boolean blnSuccess = (Boolean)true;
            string strMethodName = "";
            string strConnectionString = "";
            clsDALBatchNumberParameter objTableParameter = new clsDALBatchNumberParameter();
         
            try
            {
                clsConnection objClassName = new clsConnection();
                blnSuccess = objClassName.GetConnectionString(ref strConnectionString);
               
                using (SqlConnection objConn = new SqlConnection(strConnectionString))
                {
                SqlCommand objComm = new SqlCommand();
                objComm.CommandType = CommandType.StoredProcedure;
                strMethodName = "spInsertBatchNumber";
                objComm.CommandText = strMethodName;
                // Using the parameters class to set the parameters 
                objTableParameter.SetParameter(ref objComm, vdrBatchNumber, clsEnum.enmSQLOperation.Insert);
                objComm.Connection = objConn;
                objConn.Open();
                // The first column of the first row must hold the new key as an int. A missing row
                // or a DBNull value throws, and rintPKRowJustInserted is then left as the caller
                // passed it.
                rintPKRowJustInserted = (int)objComm.ExecuteScalar();
                objConn.Close();
                }
            }//end try
            catch (SqlException objSQLErr)
            {
                blnSuccess = false;
                throw(objSQLErr);
            }//end catch
            catch (Exception objErr)
            {
                blnSuccess = false;
                throw(objErr);
            }//end catch

            return blnSuccess;

        }

        /// <summary>
        /// This method Inserts a row from tblBatchNumber within the 
        ///  context of an open transaction passed from the calling method
        /// </summary>
        /// <param name="vdrBatchNumber">The record to Insert.</param>
        /// <param name="rintPKRowJustInserted">PK of the row just inserted.</param>
        /// <param name="rcnn">SQL connection for the transaction being called from mehod</param>
        /// <param name="rtrn">SQL transaction instance to roll0back if error in calling method</param>
        /// <returns>bool</returns>
		public Boolean InsertRow(tblBatchNumberRow vdrBatchNumber, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Declare Variables
            Boolean blnSuccess = (Boolean)true;
            string strMethodName = "";
            clsDALBatchNumberParameter objTableParameter = new clsDALBatchNumberParameter();
       
            // Exceptions trapped here
            try
            {
                SqlCommand objComm = new SqlCommand();
                objComm.CommandType = CommandType.StoredProcedure;
                strMethodName = "spInsertBatchNumber";
                objComm.CommandText = strMethodName;
                // Using the parameters class to set the parameters 
                objTableParameter.SetParameter(ref objComm, vdrBatchNumber, clsEnum.enmSQLOperation.Insert);
                objComm.Connection = rcnn;
                // SqlClient requires this whenever the connection has a pending local transaction.
                objComm.Transaction = rtrn;
                rintPKRowJustInserted = (int)objComm.ExecuteScalar();
            }//end try
            catch (SqlException objSQLErr)
            {
                blnSuccess = false;
                throw(objSQLErr);
            }//end catch
            catch (Exception objErr)
            {
                blnSuccess = false;
                throw(objErr);
            }//end catch

            // This overload always returns true unless an exception is thrown.
            return blnSuccess;

        }
             
        /// <summary>
        /// This method updates a record in tblBatchNumber 
        /// </summary>
        /// <param name="vdrBatchNumber">The record to update.</param>
        /// <returns>bool</returns>
		public Boolean UpdateRow(tblBatchNumberRow vdrBatchNumber)
        {
            // Declare Variables
            Boolean blnSuccess = (Boolean)true;
            string strMethodName = "";
            string strConnectionString = "";
            int intAffectedRows = 0;
            clsDALBatchNumberParameter objTableParameter = new clsDALBatchNumberParameter();
          
            try
            {
                clsConnection objClassName = new clsConnection();
                blnSuccess = objClassName.GetConnectionString(ref strConnectionString);
               
                using (SqlConnection objConn = new SqlConnection(strConnectionString))
                {
                SqlCommand objComm = new SqlCommand();
                objComm.CommandType = CommandType.StoredProcedure;
                strMethodName = "spUpdateBatchNumber";
                objComm.CommandText = strMethodName;
                // Using the parameters class to set the parameters 
                objTableParameter.SetParameter(ref objComm, vdrBatchNumber, clsEnum.enmSQLOperation.Update);
                objComm.Connection = objConn;
                objConn.Open();
                intAffectedRows = objComm.ExecuteNonQuery();
                if (intAffectedRows == 0) { blnSuccess = false;
                }//end if
                objConn.Close();
                }
            }//end try
            catch (SqlException objSQLErr)
            {
                blnSuccess = false;
                throw(objSQLErr);
            }//end catch
            catch (Exception objErr)
            {
                blnSuccess = false;
                throw(objErr);
            }//end catch

            return blnSuccess;

        }

        /// <summary>
        /// This method updates a record in tblBatchNumber in the context of a transaction passed into the method
        /// </summary>
        /// <param name="vdrBatchNumber">The record to update.</param>
        /// <param name="rcnn">SQL connection of calling trasaction</param>
        /// <param name="rtrn">SQL transaction instance to roll0back if error in calling method</param>
        /// <returns>bool</returns>
		public Boolean UpdateRow(tblBatchNumberRow vdrBatchNumber, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Declare Variables
            Boolean blnSuccess = (Boolean)true;
            string strMethodName = "";
            int intAffectedRows = 0;
            clsDALBatchNumberParameter objTableParameter = new clsDALBatchNumberParameter();

            try
            {
                SqlCommand objComm = new SqlCommand();
                objComm.CommandType = CommandType.StoredProcedure;
                strMethodName = "spUpdateBatchNumber";
                objComm.CommandText = strMethodName;
                // Using the parameters class to set the parameters 
                objTableParameter.SetParameter(ref objComm, vdrBatchNumber, clsEnum.enmSQLOperation.Update);
                objComm.Connection = rcnn;
                // Without the transaction set, the command is rejected on a connection that has
                // one pending.
                objComm.Transaction = rtrn;
                intAffectedRows = objComm.ExecuteNonQuery();
                if (intAffectedRows == 0) { blnSuccess = false;
                }//end if
            }//end try
            catch (SqlException objSQLErr)
            {
                blnSuccess = false;
                throw(objSQLErr);
            }//end catch
            catch (Exception objErr)
            {
                blnSuccess = false;
                throw(objErr);
            }//end catch

            return blnSuccess;

        }

   }//end class

}//end namespace
