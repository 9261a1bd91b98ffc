using System;
using System.Data;
using System.Data.SqlClient;
using static DORVAVO.Datasets.Standard.dstBureau;

namespace DORVAVO
{
   /// <summary>
   /// Data access for tblBureau through stored procedures. Exceptions propagate to the caller, and
   /// a false return means only zero rows found or affected, or a false connection-string result.
   /// </summary>
   public class clsDALBureau
   {

       /// <summary>
       /// This method retreives a row from tblBureau based on PK passed 
       /// </summary>
       /// <param name="vintPK">The PK of the record to get.</param>
       /// <param name="rdtBureau">Data Table</param>
       /// <returns>bool</returns>
       public Boolean SelectRow(int vintPK , ref tblBureauDataTable rdtBureau)
        {
            // Declare Variables
            Boolean blnSuccess = (Boolean)true;
            string strMethodName = "";
            string strConnectionString = "";
            

            // Exceptions trapped here
            try
            {
                clsConnection objClassName = new clsConnection();
                // This result seeds blnSuccess. If it is false, the method returns false even when
                // a row was loaded.
                blnSuccess = objClassName.GetConnectionString(ref strConnectionString);
                
                SqlConnection objConn = new SqlConnection(strConnectionString);
                SqlCommand objComm = new SqlCommand();
                objComm.CommandType = CommandType.StoredProcedure;
                strMethodName = "spSelect1Bureau";
                objComm.CommandText = strMethodName;
                // Declare parameters and their types.
                objComm.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                objComm.Connection = objConn;
                objConn.Open();
                // All rows the procedure returns are read into the table before the count is
                // checked.
                rdtBureau.Load(objComm.ExecuteReader());
                
                if( rdtBureau.Rows.Count == 0 )
                {
                    blnSuccess = false;
                }
                objConn.Close();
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
        /// This method retreives all rows from tblBureau
        /// </summary>
        /// <param name="rdtBureau">Data Table</param>
        /// <returns>bool</returns>
        public Boolean SelectRows(ref tblBureauDataTable rdtBureau )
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
               
                SqlConnection objConn = new SqlConnection(strConnectionString);
                SqlCommand objComm = new SqlCommand();
                objComm.CommandType = CommandType.StoredProcedure;
                strMethodName = "spSelectAllBureau";
                objComm.CommandText = strMethodName;
                objComm.Connection = objConn;
                objConn.Open();
                rdtBureau.Load(objComm.ExecuteReader());
                if (rdtBureau.Rows.Count == 0)
                {
                    blnSuccess = false;
                }
                objConn.Close();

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
        /// This method Deletes a row from tblBureau based on PK passed 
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
                
                SqlConnection objConn = new SqlConnection(strConnectionString);
                SqlCommand objComm = new SqlCommand();
                objComm.CommandType = CommandType.StoredProcedure;
                strMethodName = "spDelete1Bureau";
                objComm.CommandText = strMethodName;
                // Declare parameters and their types.
                objComm.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                
                objComm.Connection = objConn;
                objConn.Open();
                // If the procedure uses SET NOCOUNT ON, the count is -1. That is not 0, so it
                // reports success.
                intAffectedRows = objComm.ExecuteNonQuery();
                if (intAffectedRows == 0) { blnSuccess = false;
                }//end if
                objConn.Close();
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
        /// This method Deletes all rows from tblBureau 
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
               
                SqlConnection objConn = new SqlConnection(strConnectionString);
                SqlCommand objComm = new SqlCommand();
                objComm.CommandType = CommandType.StoredProcedure;
                strMethodName = "spDeleteAllBureau";
                objComm.CommandText = strMethodName;
                objComm.Connection = objConn;
                objConn.Open();
                intAffectedRows = objComm.ExecuteNonQuery();
                if (intAffectedRows == 0) { blnSuccess = false;
                }//end if
                objConn.Close();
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
        /// This method Inserts a row from tblBureau 
        /// </summary>
        /// <param name="vdrBureau">The record to Insert.</param>
        /// <param name="rintPKRowJustInserted">PK of the row just inserted.</param>
        /// <returns>bool</returns>
		public Boolean InsertRow(tblBureauRow vdrBureau, ref int rintPKRowJustInserted)
        {
            // Declare Variables
            Boolean blnSuccess = (Boolean)true;
            string strMethodName = "";
            string strConnectionString = "";
            clsDALBureauParameter objTableParameter = new clsDALBureauParameter();
         
            try
            {
                clsConnection objClassName = new clsConnection();
                blnSuccess = objClassName.GetConnectionString(ref strConnectionString);
               
                SqlConnection objConn = new SqlConnection(strConnectionString);
                SqlCommand objComm = new SqlCommand();
                objComm.CommandType = CommandType.StoredProcedure;
                strMethodName = "spInsertBureau";
                objComm.CommandText = strMethodName;
                // Using the parameters class to set the parameters 
                objTableParameter.SetParameter(ref objComm, vdrBureau, clsEnum.enmSQLOperation.Insert);
                objComm.Connection = objConn;
                objConn.Open();
                // The procedure must return the new key as an int in the first column of its first
                // row. No result set throws NullReferenceException, and DBNull or another type
                // throws InvalidCastException.
                rintPKRowJustInserted = (int)objComm.ExecuteScalar();
                objConn.Close();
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
        /// This method Inserts a row from tblBureau within the 
        ///  context of an open transaction passed from the calling method
        /// </summary>
        /// <param name="vdrBureau">The record to Insert.</param>
        /// <param name="rintPKRowJustInserted">PK of the row just inserted.</param>
        /// <param name="rcnn">SQL connection for the transaction being called from mehod</param>
        /// <param name="rtrn">SQL transaction instance to roll0back if error in calling method</param>
        /// <returns>bool</returns>
		public Boolean InsertRow(tblBureauRow vdrBureau, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Declare Variables
            Boolean blnSuccess = (Boolean)true;
            string strMethodName = "";
            clsDALBureauParameter objTableParameter = new clsDALBureauParameter();
       
            // Exceptions trapped here
            try
            {
                SqlCommand objComm = new SqlCommand();
                objComm.CommandType = CommandType.StoredProcedure;
                strMethodName = "spInsertBureau";
                objComm.CommandText = strMethodName;
                // Using the parameters class to set the parameters 
                objTableParameter.SetParameter(ref objComm, vdrBureau, clsEnum.enmSQLOperation.Insert);
                objComm.Connection = rcnn;
                // This must be the transaction pending on rcnn, or SqlClient refuses to run the
                // command.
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

            // With no connection-string lookup, this overload returns true whenever no exception
            // occurs.
            return blnSuccess;

        }
             
        /// <summary>
        /// This method updates a record in tblBureau 
        /// </summary>
        /// <param name="vdrBureau">The record to update.</param>
        /// <returns>bool</returns>
		public Boolean UpdateRow(tblBureauRow vdrBureau)
        {
            // Declare Variables
            Boolean blnSuccess = (Boolean)true;
            string strMethodName = "";
            string strConnectionString = "";
            int intAffectedRows = 0;
            clsDALBureauParameter objTableParameter = new clsDALBureauParameter();
          
            try
            {
                clsConnection objClassName = new clsConnection();
                blnSuccess = objClassName.GetConnectionString(ref strConnectionString);
               
                SqlConnection objConn = new SqlConnection(strConnectionString);
                SqlCommand objComm = new SqlCommand();
                objComm.CommandType = CommandType.StoredProcedure;
                strMethodName = "spUpdateBureau";
                objComm.CommandText = strMethodName;
                // Using the parameters class to set the parameters 
                objTableParameter.SetParameter(ref objComm, vdrBureau, clsEnum.enmSQLOperation.Update);
                objComm.Connection = objConn;
                objConn.Open();
                intAffectedRows = objComm.ExecuteNonQuery();
                if (intAffectedRows == 0) { blnSuccess = false;
                }//end if
                objConn.Close();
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
        /// This method updates a record in tblBureau in the context of a transaction passed into the method
        /// </summary>
        /// <param name="vdrBureau">The record to update.</param>
        /// <param name="rcnn">SQL connection of calling trasaction</param>
        /// <param name="rtrn">SQL transaction instance to roll0back if error in calling method</param>
        /// <returns>bool</returns>
		public Boolean UpdateRow(tblBureauRow vdrBureau, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // Declare Variables
            Boolean blnSuccess = (Boolean)true;
            string strMethodName = "";
            int intAffectedRows = 0;
            clsDALBureauParameter objTableParameter = new clsDALBureauParameter();

            try
            {
                SqlCommand objComm = new SqlCommand();
                objComm.CommandType = CommandType.StoredProcedure;
                strMethodName = "spUpdateBureau";
                objComm.CommandText = strMethodName;
                // Using the parameters class to set the parameters 
                objTableParameter.SetParameter(ref objComm, vdrBureau, clsEnum.enmSQLOperation.Update);
                objComm.Connection = rcnn;
                // Required when rcnn has a pending transaction. Without it ExecuteNonQuery throws
                // InvalidOperationException.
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
