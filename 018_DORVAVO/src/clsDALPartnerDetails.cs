using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
	/// <summary>
	/// Reads and changes partner detail records through stored procedures. The overloads that take
	/// a connection and transaction run on the caller's open connection and never open, commit or
	/// close it. The others open their own connection from clsConnection for each call.
	/// </summary>
	public class clsDALPartnerDetails
	{
        /// <summary>
        /// Loads the partner row with key vintPK into rdtPartnerDetails. DataTable.Load adds to or
        /// merges with rows the table already holds, so a table passed in non-empty returns true
        /// even when the key matched nothing.
        /// </summary>
        public bool SelectRow(int vintPK, ref dstPartnerDetails.tblPartnerDetailsDataTable rdtPartnerDetails)
		{
			bool blnSuccess = true;
			string strSQLStatement = "";
			string strConnection = "";
			
			try
			{
				clsConnection cnnn = new clsConnection(); 

				//get the connection details

				blnSuccess = cnnn.GetConnectionString(ref strConnection);

				//establish the connection

				SqlConnection cnn = new SqlConnection(strConnection);

				//create the command object and store the SQL String and Connection object

				SqlCommand cmd = new SqlCommand();
		
				// CommandText holds only a procedure name, so the type must be StoredProcedure.
				// Otherwise SQL Server runs the name as a text batch and the parameters are not
				// bound to it.
				cmd.CommandType = CommandType.StoredProcedure;
				
				strSQLStatement = "spSelect1PartnerDetails";
		
				cmd.CommandText = strSQLStatement;

				//parameters

				cmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value=vintPK;
				cmd.Connection = cnn;

				// The connection is opened only after the command is fully built, so a failure
				// while binding parameters never leaves a connection open.
				cnn.Open();

				//load the returned rows into the table
				try
				{
					rdtPartnerDetails.Load(cmd.ExecuteReader());
				}
				finally
				{
					cnn.Close();
				}
               
				//check for rows if returned
				if (rdtPartnerDetails.Rows.Count == 0)
				{
					blnSuccess = false;
				}


			}
		
			catch (SqlException sqlEx)
			{
				blnSuccess = false;
				throw sqlEx;
			}
			catch (Exception err)
			{
				blnSuccess = false;
				throw err;
			}
			return blnSuccess;	
		}

        /// <summary>
        /// Loads every partner row into rdtPartnerDetails and returns false when the table is empty
        /// afterwards.
        /// </summary>
        public bool SelectRows(ref dstPartnerDetails.tblPartnerDetailsDataTable rdtPartnerDetails)
		{
			bool blnSuccess = true;
			string strSQLStatement = "";
			string strConnection = "";
			
			try
			{
				clsConnection cnnn = new clsConnection(); 

				//get the connection details

				blnSuccess = cnnn.GetConnectionString(ref strConnection);

				//establish the connection

				SqlConnection cnn = new SqlConnection(strConnection);

				//create the command object and store the SQL String and Connection object
				SqlCommand cmd = new SqlCommand();
		
				cmd.CommandType = CommandType.StoredProcedure;
				
				strSQLStatement = "spSelectAllPartnerDetails";
				cmd.CommandText = strSQLStatement;
				cmd.Connection = cnn;
			
				cnn.Open();

				//load the returned rows into the table

				try
				{
					rdtPartnerDetails.Load(cmd.ExecuteReader());
				}
				finally
				{
					cnn.Close();
				}
			   

				//check for rows if returned
				if (rdtPartnerDetails.Rows.Count == 0)
				{
					blnSuccess = false;
				}


			}
			catch (SqlException sqlEx)
			{
				blnSuccess = false;
				throw sqlEx;

			}
			catch (Exception err)
			{
				blnSuccess = false;
				throw err;
			}
			return blnSuccess;	
		}

        /// <summary>
        /// Deletes the row with key vintPK. It returns false when the procedure reports zero rows
        /// affected, such as for an unknown key. If the procedure sets NOCOUNT ON, ExecuteNonQuery
        /// returns -1 instead of a count, and the result stays true.
        /// </summary>
        public bool DeleteRow(int vintPK)
		{
			bool blnSuccess = true;
			string strSQLStatement = "";
			string strConnection = "";
			int intNumRowsEffected = 0;
			
			try
			{
				clsConnection cnnn = new clsConnection(); 

				//get the connection details

				blnSuccess = cnnn.GetConnectionString(ref strConnection);

				//establish the connection

				SqlConnection cnn = new SqlConnection(strConnection);

				//create the command object and store the SQL String and Connection object
				SqlCommand cmd = new SqlCommand();
		
				cmd.CommandType = CommandType.StoredProcedure;
				
				strSQLStatement = "spDelete1PartnerDetails";
				
				cmd.CommandText = strSQLStatement;

				//parameters

				cmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value=vintPK;
				cmd.Connection = cnn;
			
				cnn.Open();

				//set the num rows effected

				try
				{
					intNumRowsEffected = cmd.ExecuteNonQuery();
				}
				finally
				{
					cnn.Close();
				}

				//check for rows deleted
				if (intNumRowsEffected == 0)
				{ 
					blnSuccess = false;
				}

			}
			catch (SqlException sqlEx)
			{
				blnSuccess = false;
				throw sqlEx;
			}
			catch (Exception err)
			{
				blnSuccess = false;
				throw err;
			}
			return blnSuccess;	
		}

        /// <summary>
        /// Deletes all partner rows. It returns false when there was nothing to delete, so false on
        /// an empty table is not an error.
        /// </summary>
        public bool DeleteRows()
		{
			bool blnSuccess = true;
			string strSQLStatement = "";
			string strConnection = "";
			int intNumRowsEffected = 0;
			
			try
			{
				clsConnection cnnn = new clsConnection(); 

				//get the connection details

				blnSuccess = cnnn.GetConnectionString(ref strConnection);

				//establish the connection

				SqlConnection cnn = new SqlConnection(strConnection);

				//create the command object and store the SQL String and Connection object
				SqlCommand cmd = new SqlCommand();
		
				cmd.CommandType = CommandType.StoredProcedure;
				
				strSQLStatement = "spDeleteAllPartnerDetails";
				
				cmd.CommandText = strSQLStatement;
				

				cmd.Connection = cnn;
			
				cnn.Open();

				//set the num rows effected

				try
				{
					intNumRowsEffected = cmd.ExecuteNonQuery();
				}
				finally
				{
					cnn.Close();
				}

				//check for rows deleted
				
				if (intNumRowsEffected == 0)
				{ 
					blnSuccess = false;
				}

			}
			catch (SqlException sqlEx)
			{
				blnSuccess = false;
				throw sqlEx;
			}
			catch (Exception err)
			{
				blnSuccess = false;
				throw err;
			}
			return blnSuccess;	
		}

        /// <summary>
        /// Inserts the row and passes back the new key through rintPKRowJustInserted. ExecuteScalar
        /// takes the first column of the first row the procedure returns. The cast needs that value
        /// to be a boxed int: a null throws NullReferenceException, and a decimal or bigint throws
        /// InvalidCastException.
        /// </summary>
        public bool InsertRow(dstPartnerDetails.tblPartnerDetailsRow vdrPartnerDetails, ref int rintPKRowJustInserted)
		{
			bool blnSuccess = true;
			string strSQLStatement = "";
			string strConnection = "";
			clsDALPartnerDetailsParameter pDALPartnerDetailsParameter = new clsDALPartnerDetailsParameter();
			
			try
			{
				clsConnection cnnn = new clsConnection(); 

				//get the connection details

				blnSuccess = cnnn.GetConnectionString(ref strConnection);

				//establish the connection

				SqlConnection cnn = new SqlConnection(strConnection);

				//create the command object and store the SQL String and Connection object
				SqlCommand cmd = new SqlCommand();
		
				// SetParameter with Insert adds no @lngPK, so the database assigns the key itself.
				cmd.CommandType = CommandType.StoredProcedure;				
				strSQLStatement = "spInsertPartnerDetails";
		
				cmd.CommandText = strSQLStatement;

				//parameters

				pDALPartnerDetailsParameter.SetParameter(ref cmd,vdrPartnerDetails, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = cnn;

				cnn.Open();

				//Insert and return the identity field value 

				try
				{
					rintPKRowJustInserted = (int) cmd.ExecuteScalar();
				}
				finally
				{
					cnn.Close();
				}
			}
			catch (SqlException sqlEx)
			{
				blnSuccess = false;
				throw sqlEx;
			}
			catch (Exception err)
			{
				blnSuccess = false;
				throw err;
			}
			return blnSuccess;	
		}
      
        /// <summary>
        /// Transactional insert. rcnn must already be open, and rtrn must have been begun on it.
        /// The caller commits or rolls back, and this method never closes the connection.
        /// </summary>
        public bool InsertRow(dstPartnerDetails.tblPartnerDetailsRow vdrPartnerDetails, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            string strSQLStatement = "";
            clsDALPartnerDetailsParameter pDALPartnerDetailsParameter = new clsDALPartnerDetailsParameter();

            try
            {
                //create the command object and store the SQL String and Connection object
                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = CommandType.StoredProcedure;
                strSQLStatement = "spInsertPartnerDetails";

                cmd.CommandText = strSQLStatement;

                //parameters

                pDALPartnerDetailsParameter.SetParameter(ref cmd, vdrPartnerDetails, clsEnum.enmSQLOperation.Insert);
                cmd.Connection = rcnn;
                // SqlClient throws InvalidOperationException when a command runs on a connection
                // that has a pending local transaction without being enlisted in it, so this
                // assignment is required.
                cmd.Transaction = rtrn;

                //Insert and return the identity field value 
                rintPKRowJustInserted = (int)cmd.ExecuteScalar();
            }
            catch (SqlException sqlEx)
            {
                blnSuccess = false;
                throw sqlEx;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                throw err;
            }
            return blnSuccess;
        }
        
        public bool UpdateRow(dstPartnerDetails.tblPartnerDetailsRow vdrPartnerDetails)
		{
			bool blnSuccess = true;
			string strSQLStatement = "";
			string strConnection = "";
			int intNumRowsEffected = 0;
			clsDALPartnerDetailsParameter pDALPartnerDetailsParameter = new clsDALPartnerDetailsParameter();
			
			try
			{
				clsConnection cnnn = new clsConnection(); 

				//get the connection details

				blnSuccess = cnnn.GetConnectionString(ref strConnection);

				//establish the connection

				SqlConnection cnn = new SqlConnection(strConnection);

				//create the command object and store the SQL String and Connection object

				SqlCommand cmd = new SqlCommand();
		
				cmd.CommandType = CommandType.StoredProcedure;
				
				// Insert and update share one parameter builder. Any parameter it adds must exist
				// in both spInsertPartnerDetails and spUpdatePartnerDetails, apart from @lngPK.
				strSQLStatement = "spUpdatePartnerDetails";
		
				cmd.CommandText = strSQLStatement;

				//parameters

				pDALPartnerDetailsParameter.SetParameter(ref cmd,vdrPartnerDetails, clsEnum.enmSQLOperation.Update);
				cmd.Connection = cnn;
			
				cnn.Open();

				//set the num rows effected

				try
				{
					intNumRowsEffected = cmd.ExecuteNonQuery();
				}
				finally
				{
					cnn.Close();
				}

				//check for rows updated
				if (intNumRowsEffected == 0)
				{ 
					blnSuccess = false;
				}

			}
			catch (SqlException sqlEx)
			{
				blnSuccess = false;
				throw sqlEx;
			}
			catch (Exception err)
			{
				blnSuccess = false;
				throw err;
			}
			return blnSuccess;	
		}
           
        /// <summary>
        /// Transactional update, with the same preconditions as the transactional insert. False
        /// means zero rows were affected, and the transaction is left for the caller to decide on.
        /// </summary>
        public bool UpdateRow(dstPartnerDetails.tblPartnerDetailsRow vdrPartnerDetails, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            string strSQLStatement = "";
            int intNumRowsEffected = 0;
            clsDALPartnerDetailsParameter pDALPartnerDetailsParameter = new clsDALPartnerDetailsParameter();

            try
            {
                //create the command object and store the SQL String and Connection object

                SqlCommand cmd = new SqlCommand();

                cmd.CommandType = CommandType.StoredProcedure;

                strSQLStatement = "spUpdatePartnerDetails";

                cmd.CommandText = strSQLStatement;

                //parameters

                pDALPartnerDetailsParameter.SetParameter(ref cmd, vdrPartnerDetails, clsEnum.enmSQLOperation.Update);
                cmd.Connection = rcnn;
                cmd.Transaction = rtrn;
                intNumRowsEffected = cmd.ExecuteNonQuery();

                //check for rows updated
                if (intNumRowsEffected == 0)
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException sqlEx)
            {
                blnSuccess = false;
                throw sqlEx;
            }
            catch (Exception err)
            {
                blnSuccess = false;
                throw err;
            }
            return blnSuccess;
        }
	 //Foreign Key				
     
        public bool SelectByFKEmployee(int vintFK, ref dstPartnerDetails.tblPartnerDetailsDataTable rdtPartnerDetails)
        {
               // Loads all partner rows that belong to employee vintFK. False means the employee
               // has none, or the table was empty and still is.
               bool blnSuccess = true;
			string strSQLStatement = "";
			string strConnection = "";
			
			try
			{
				clsConnection cnnn = new clsConnection(); 

				//get the connection details

				blnSuccess = cnnn.GetConnectionString(ref strConnection);

				//establish the connection

				SqlConnection cnn = new SqlConnection(strConnection);

				//create the command object and store the SQL String and Connection object

				SqlCommand cmd = new SqlCommand();
		
				cmd.CommandType = CommandType.StoredProcedure;
				
				strSQLStatement = "spSelectByFKForPartnerDetailsByEmployee";
		
				cmd.CommandText = strSQLStatement;

				//parameters
                cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

				cmd.Connection = cnn;
			
				cnn.Open();

				//load the returned rows into the table
				try
				{
					rdtPartnerDetails.Load(cmd.ExecuteReader());
				}
				finally
				{
					cnn.Close();
				}

				//check for rows if returned
				if (rdtPartnerDetails.Rows.Count == 0)
				{
					blnSuccess = false;
				}


			}
			catch (SqlException sqlEx)
			{
				blnSuccess = false;

				throw sqlEx;

			}
			catch (Exception err)
			{
				blnSuccess = false;
				throw err;
			}
			return blnSuccess;	
        }

        public bool DeleteByFKEmployee(int vintFK)
        {
               		// Deletes every partner row that belongs to employee vintFK. False when the
               		// employee had no partner rows.
               		bool blnSuccess = true;
			string strSQLStatement = "";
			string strConnection = "";
			int intNumRowsEffected = 0;
			
			try
			{
				clsConnection cnnn = new clsConnection(); 

				//get the connection details

				blnSuccess = cnnn.GetConnectionString(ref strConnection);

				//establish the connection

				SqlConnection cnn = new SqlConnection(strConnection);

				//create the command object and store the SQL String and Connection object

				SqlCommand cmd = new SqlCommand();
		
				cmd.CommandType = CommandType.StoredProcedure;
				
				strSQLStatement = "spDeleteByFKForPartnerDetailsByEmployee";
		
				cmd.CommandText = strSQLStatement;

				//parameters
                cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

				cmd.Connection = cnn;
			
				cnn.Open();

				//set the num rows effected
				try
				{
					intNumRowsEffected = cmd.ExecuteNonQuery();
				}
				finally
				{
					cnn.Close();
				}

				//check for rows deleted
				
				if (intNumRowsEffected == 0)
				{ 
					blnSuccess = false;
				}

			}
			catch (SqlException sqlEx)
			{
				blnSuccess = false;
				throw sqlEx;
			}
			catch (Exception err)
			{
				blnSuccess = false;
				throw err;
			}
			return blnSuccess;	
        }
  }
}
