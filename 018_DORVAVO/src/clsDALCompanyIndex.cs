using System;
using System.Data;
using System.Data.SqlClient;
using static DORVAVO.Datasets.Standard.dstCompanyIndex;

namespace DORVAVO
{
   /// <summary>
   /// Data access for tblCompanyIndex through stored procedures. Every method throws any exception
   /// on to the caller, so false is returned only for "no rows found or affected" or a false result
   /// from GetConnectionString, never for a database error.
   /// </summary>
   public class clsDALCompanyIndex
   {

       /// <summary>
       /// This method retreives a row from tblCompanyIndex based on PK passed 
       /// </summary>
       /// <param name="vintPK">The PK of the record to get.</param>
       /// <param name="rdtCompanyIndex">Data Table</param>
       /// <returns>bool</returns>
       public Boolean SelectRow(int vintPK , ref tblCompanyIndexDataTable rdtCompanyIndex)
        {
            // Declare Variables
            Boolean blnSuccess = (Boolean)true;
            string strMethodName = "";
            string strConnectionString = "";
            

            // Exceptions trapped here
            try
            {
                clsConnection objClassName = new clsConnection();
                // The result here becomes the starting value of blnSuccess. A false result from
                // GetConnectionString makes the method return false even when a row is loaded,
                // because nothing later sets it back to true.
                blnSuccess = objClassName.GetConnectionString(ref strConnectionString);
                
                // Each call opens and releases its own connection, so this
                // overload cannot join a caller's transaction.
                using (SqlConnection objConn = new SqlConnection(strConnectionString))
                {
                SqlCommand objComm = new SqlCommand();
                objComm.CommandType = CommandType.StoredProcedure;
                strMethodName = "spSelect1CompanyIndex";
                objComm.CommandText = strMethodName;
                // Declare parameters and their types.
                objComm.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                objComm.Connection = objConn;
                objConn.Open();
                // The reader is fully consumed by Load before the row count is checked, so the
                // count reflects everything the procedure returned.
                rdtCompanyIndex.Load(objComm.ExecuteReader());
                
                if( rdtCompanyIndex.Rows.Count == 0 )
                {
                    blnSuccess = false;
                }
                objConn.Close();
                }
            }//end try
            catch (SqlException objSQLErr)
            {
                blnSuccess = false;
                // The catch blocks rethrow the exception they caught. Setting blnSuccess here has
                // no effect on the caller, who sees the exception instead of a return value.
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
        /// This method retreives all rows from tblCompanyIndex
        /// </summary>
        /// <param name="rdtCompanyIndex">Data Table</param>
        /// <returns>bool</returns>
        public Boolean SelectRows(ref tblCompanyIndexDataTable rdtCompanyIndex )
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
                strMethodName = "spSelectAllCompanyIndex";
                objComm.CommandText = strMethodName;
                objComm.Connection = objConn;
                objConn.Open();
                // Rows are appended to whatever the caller's table already contains. Clear it
                // first if only fresh data is wanted.
                rdtCompanyIndex.Load(objComm.ExecuteReader());
                if (rdtCompanyIndex.Rows.Count == 0)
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
        /// This method Deletes a row from tblCompanyIndex based on PK passed 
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
                strMethodName = "spDelete1CompanyIndex";
                objComm.CommandText = strMethodName;
                // Declare parameters and their types.
                objComm.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                
                objComm.Connection = objConn;
                objConn.Open();
                // ExecuteNonQuery returns -1 when the procedure suppresses row counts with SET
                // NOCOUNT ON. Since -1 is not 0, that case reports success even if nothing was
                // deleted.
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
        /// This method Deletes all rows from tblCompanyIndex 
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
                strMethodName = "spDeleteAllCompanyIndex";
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
        /// This method Inserts a row from tblCompanyIndex 
        /// </summary>
        /// <param name="vdrCompanyIndex">The record to Insert.</param>
        /// <param name="rintPKRowJustInserted">PK of the row just inserted.</param>
        /// <returns>bool</returns>
		public Boolean InsertRow(tblCompanyIndexRow vdrCompanyIndex, ref int rintPKRowJustInserted)
        {
            // Declare Variables
            Boolean blnSuccess = (Boolean)true;
            string strMethodName = "";
            string strConnectionString = "";
            clsDALCompanyIndexParameter objTableParameter = new clsDALCompanyIndexParameter();
         
            try
            {
                clsConnection objClassName = new clsConnection();
                blnSuccess = objClassName.GetConnectionString(ref strConnectionString);
               
                using (SqlConnection objConn = new SqlConnection(strConnectionString))
                {
                SqlCommand objComm = new SqlCommand();
                objComm.CommandType = CommandType.StoredProcedure;
                strMethodName = "spInsertCompanyIndex";
                objComm.CommandText = strMethodName;
                // Using the parameters class to set the parameters 
                objTableParameter.SetParameter(ref objComm, vdrCompanyIndex, clsEnum.enmSQLOperation.Insert);
                objComm.Connection = objConn;
                objConn.Open();
                // The procedure must return the new key as an int in the first column of its first
                // row. No row makes the cast throw NullReferenceException, and a DBNull or non-int
                // value makes it throw InvalidCastException. Either way rintPKRowJustInserted is
                // left unchanged.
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
        /// This method Inserts a row from tblCompanyIndex within the 
        ///  context of an open transaction passed from the calling method
        /// </summary>
        /// <param name="vdrCompanyIndex">The record to Insert.</param>
        /// <param name="rintPKRowJustInserted">PK of the row just inserted.</param>
        /// <param name="rcnn">SQL connection for the transaction being called from mehod</param>
        /// <param name="rtrn">SQL transaction instance to roll0back if error in calling method</param>
        /// <returns>bool</returns>
		public Boolean InsertRow(tblCompanyIndexRow vdrCompanyIndex, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Declare Variables
            Boolean blnSuccess = (Boolean)true;
            string strMethodName = "";
            clsDALCompanyIndexParameter objTableParameter = new clsDALCompanyIndexParameter();
       
            // Exceptions trapped here
            try
            {
                SqlCommand objComm = new SqlCommand();
                objComm.CommandType = CommandType.StoredProcedure;
                strMethodName = "spInsertCompanyIndex";
                objComm.CommandText = strMethodName;
                // Using the parameters class to set the parameters 
                objTableParameter.SetParameter(ref objComm, vdrCompanyIndex, clsEnum.enmSQLOperation.Insert);
                objComm.Connection = rcnn;
                // SqlClient requires the command's Transaction to be set when its connection has a
                // pending local transaction. Without this line ExecuteScalar throws
                // InvalidOperationException.
                objComm.Transaction = rtrn;
                // An exception here leaves the transaction open. The caller has to roll it back.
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

            // No connection-string lookup happens in this overload, so it always returns true when
            // no exception is thrown.
            return blnSuccess;

        }
             
        /// <summary>
        /// This method updates a record in tblCompanyIndex 
        /// </summary>
        /// <param name="vdrCompanyIndex">The record to update.</param>
        /// <returns>bool</returns>
		public Boolean UpdateRow(tblCompanyIndexRow vdrCompanyIndex)
        {
            // Declare Variables
            Boolean blnSuccess = (Boolean)true;
            string strMethodName = "";
            string strConnectionString = "";
            int intAffectedRows = 0;
            clsDALCompanyIndexParameter objTableParameter = new clsDALCompanyIndexParameter();
          
            try
            {
                clsConnection objClassName = new clsConnection();
                blnSuccess = objClassName.GetConnectionString(ref strConnectionString);
               
                using (SqlConnection objConn = new SqlConnection(strConnectionString))
                {
                SqlCommand objComm = new SqlCommand();
                objComm.CommandType = CommandType.StoredProcedure;
                strMethodName = "spUpdateCompanyIndex";
                objComm.CommandText = strMethodName;
                // Using the parameters class to set the parameters 
                objTableParameter.SetParameter(ref objComm, vdrCompanyIndex, clsEnum.enmSQLOperation.Update);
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
        /// This method updates a record in tblCompanyIndex in the context of a transaction passed into the method
        /// </summary>
        /// <param name="vdrCompanyIndex">The record to update.</param>
        /// <param name="rcnn">SQL connection of calling trasaction</param>
        /// <param name="rtrn">SQL transaction instance to roll0back if error in calling method</param>
        /// <returns>bool</returns>
		public Boolean UpdateRow(tblCompanyIndexRow vdrCompanyIndex, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Declare Variables
            Boolean blnSuccess = (Boolean)true;
            string strMethodName = "";
            int intAffectedRows = 0;
            clsDALCompanyIndexParameter objTableParameter = new clsDALCompanyIndexParameter();

            try
            {
                SqlCommand objComm = new SqlCommand();
                objComm.CommandType = CommandType.StoredProcedure;
                strMethodName = "spUpdateCompanyIndex";
                objComm.CommandText = strMethodName;
                // Using the parameters class to set the parameters 
                objTableParameter.SetParameter(ref objComm, vdrCompanyIndex, clsEnum.enmSQLOperation.Update);
                objComm.Connection = rcnn;
                // Setting this is required whenever the connection has an active transaction, or
                // the command is rejected.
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

        /// <summary>
        /// This method retreives rows from tblCompanyIndex based on FK (fkCompany) passed 
        /// </summary>
        /// <param name="vintFK">The FK of the records to get.</param>
        /// <param name="rdtCompanyIndex">Data Table</param>
        /// <returns>bool</returns>
        public Boolean SelectByFKCompany(int vintFK , ref tblCompanyIndexDataTable rdtCompanyIndex)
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
                strMethodName = "spSelectByFKForCompanyIndexByCompany";
                objComm.CommandText = strMethodName;
                // Declare parameters and their types.
                objComm.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
                objComm.Connection = objConn;
                objConn.Open();
                rdtCompanyIndex.Load(objComm.ExecuteReader());
                if (rdtCompanyIndex.Rows.Count == 0)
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
        /// This method Deletes rows from tblCompanyIndex based on FK (fkCompany) passed 
        /// </summary>
        /// <param name="vintFK">The FK of the record to Delete.</param>
        /// <returns>bool</returns>
        public Boolean DeleteByFKCompany(int vintFK)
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
                strMethodName = "spDeleteByFKForCompanyIndexByCompany";
                objComm.CommandText = strMethodName;
                // Declare parameters and their types.
                objComm.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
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

     


    }//end class

}//end namespace
