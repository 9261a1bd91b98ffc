/*
 * Reads, deletes, inserts and updates customer rows through named stored procedures, filling or
 * reading the typed tblCustomer table and row from the customer dataset. Each self-contained
 * method gets a connection string from clsConnection, builds a stored-procedure command, opens its
 * own connection and closes it in a finally block. The two overloads that take a connection and
 * transaction instead run on the caller's open connection and leave opening, committing and
 * closing to the caller. Insert and update commands get their column parameters from
 * clsDALCustomerParameter, which is told the operation. A false return means no rows were found or
 * affected, and errors are rethrown to the caller.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;
using DORVAVO;
using DORVAVO;

namespace DORVAVO{
	public class clsDALCustomer
	{
		/// <summary>
		/// Loads the customer whose key is vintPK into rdtCustomer via spSelect1Customer. Returns
		/// false when the table is empty afterwards; otherwise it returns what GetConnectionString
		/// reported, because that result stays in blnOK and only the empty check overwrites it.
		/// </summary>
		public bool SelectRow(Int32 vintPK, ref Datasets.Standard.dstCustomer.tblCustomerDataTable rdtCustomer)
		{
			Boolean blnOK = true;
			string strCommandText = "";
			string strConnectionString = "";

            try
            {
                clsConnection cls = new clsConnection();

                blnOK = cls.GetConnectionString(ref strConnectionString);

                // A malformed connection string throws already in this constructor, and a
                // well-formed but unreachable one fails at Open; either way the catch blocks
                // rethrow.
                System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConnectionString);

                System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strCommandText = "spSelect1Customer";
                cmd.CommandText = strCommandText;
                // Stored-procedure parameters bind by name, so "@lngPK" must match the procedure's
                // parameter; SqlDbType.Int sends vintPK as a 32-bit integer.
                cmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;
                cmd.Connection = cnn;

                // Open sits outside the inner try, so a failed Open skips the finally and goes
                // straight to the outer catch; once the connection is open, the finally closes it
                // even if loading throws.
                cnn.Open();
                try
                {

                // DataTable.Load adds the reader's rows to whatever rdtCustomer already holds;
                // where the table has a primary key, a row with a matching key is merged instead
                // of added twice.
                rdtCustomer.Load(cmd.ExecuteReader());
               
                // The count covers every row in the table, including rows present before the call.
                // Example: a table already holding 3 rows and a key with no match gives Rows.Count
                // 3, so the method returns true.
                if ((rdtCustomer.Rows.Count == 0))
                {
                    blnOK = false;
                }

                }
                finally
                {
                cnn.Close();
                }

            }
            catch (System.Data.SqlClient.SqlException err)
            {
                blnOK = false;

                throw err;
            }
            catch (System.Exception err)
            {
                blnOK = false;

                throw err;
            }


            return blnOK;

		}

        
		/// <summary>
		/// Loads every customer row via spSelectAllCustomer, which takes no parameters; returns
		/// false only when rdtCustomer is empty after loading.
		/// </summary>
		public bool SelectRows(ref Datasets.Standard.dstCustomer.tblCustomerDataTable rdtCustomer)
		{
			Boolean blnOK = true;
			string strCommandText = "";
			string strConnectionString = "";

            try
            {
                clsConnection cls = new clsConnection();

                blnOK = cls.GetConnectionString(ref strConnectionString);

                System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConnectionString);

                System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strCommandText = "spSelectAllCustomer";
                cmd.CommandText = strCommandText;
                cmd.Connection = cnn;

                cnn.Open();
                try
                {

                rdtCustomer.Load(cmd.ExecuteReader());
             
                if ((rdtCustomer.Rows.Count == 0))
                {
                    blnOK = false;
                }

                }
                finally
                {
                cnn.Close();
                }

            }
            catch (System.Data.SqlClient.SqlException err)
            {
                blnOK = false;

                throw err;
            }
            catch (System.Exception err)
            {
                blnOK = false;

                throw err;
            }


            return blnOK;
		}

        
		/// <summary>
		/// Deletes the customer whose key is vintPK via spDelete1Customer; returns false when
		/// ExecuteNonQuery reports zero rows affected, as when no customer has that key.
		/// </summary>
		public bool DeleteRow(Int32 vintPK)
		{
			Boolean blnOK = true;
			string strCommandText = "";
			string strConnectionString = "";
			Int32 intRowsAffected = 0;
			
			try
			{
				clsConnection cls = new clsConnection();

			    blnOK = cls.GetConnectionString(ref strConnectionString);

			    System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConnectionString);

				System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strCommandText = "spDelete1Customer";
                cmd.CommandText = strCommandText;
                cmd.Parameters.Add("@lngPK", System.Data.SqlDbType.Int).Value = vintPK;
				cmd.Connection = cnn;
			
			    cnn.Open();
			    try
			    {
			
			    intRowsAffected = cmd.ExecuteNonQuery();
			
			    // Only exactly zero counts as a miss: ExecuteNonQuery returns -1 when the
			    // procedure reports no row counts, and that leaves the result true.
			    if ((intRowsAffected == 0))
			    {
                     blnOK = false;
                }

			    }
			    finally
			    {
                cnn.Close();
			    }
			
              
			}
			catch (System.Data.SqlClient.SqlException err)
			{
				blnOK = false;
				
				throw err;
			}
			catch (System.Exception err)
			{
				blnOK = false;
				
				throw err;
			}
			
			return blnOK;
			
		}

        
		/// <summary>
		/// Deletes all customer rows via spDeleteAllCustomer; an already empty table gives zero
		/// rows affected and so a false return.
		/// </summary>
		public bool DeleteRows()
		{
			Boolean blnOK = true;
			string strCommandText = "";
			string strConnectionString = "";
			Int32 intRowsAffected = 0;
			
			try
			{
				clsConnection cls = new clsConnection();

			    blnOK = cls.GetConnectionString(ref strConnectionString);

			    System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConnectionString);

				System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strCommandText = "spDeleteAllCustomer";
                cmd.CommandText = strCommandText;
				cmd.Connection = cnn;
			
			    cnn.Open();
			    try
			    {
			
			    intRowsAffected = cmd.ExecuteNonQuery();
			
			    if ((intRowsAffected == 0))
			    {
                     blnOK = false;
                }

			    }
			    finally
			    {
                cnn.Close();
			    }
			
             
			}
			catch (System.Data.SqlClient.SqlException err)
			{
				blnOK = false;
				
				throw err;
			}
			catch (System.Exception err)
			{
				blnOK = false;
				
				throw err;
			}
			
			return blnOK;
			
		}

        
		/// <summary>
		/// Inserts vdrCustomer through spInsertCustomer on a connection of its own and writes the
		/// new row's key to rintPKRowJustInserted. There is no zero-row check, so the return is the
		/// GetConnectionString result.
		/// </summary>
		public bool InsertRow(Datasets.Standard.dstCustomer.tblCustomerRow vdrCustomer, ref Int32 rintPKRowJustInserted)
		{
			Boolean blnTransaction = true;
			string strCommandText = "";
			string strConnectionString = "";
			
			clsDALCustomerParameter clsParam = new clsDALCustomerParameter();
			
			try
			{
				clsConnection cls = new clsConnection();

			    blnTransaction = cls.GetConnectionString(ref strConnectionString);

			    System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConnectionString);

				System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strCommandText = "spInsertCustomer";
                cmd.CommandText = strCommandText;
				// The command is passed by ref, and its parameters are added from the row's
				// columns with the operation set to Insert.
				clsParam.SetParameter(ref cmd, vdrCustomer, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = cnn;
			
			    cnn.Open();
			    try
			    {
			
			    // The unboxing cast needs the first column of the first row returned to be a boxed
			    // Int32. A null result or any other numeric type throws, the general catch
			    // rethrows it, and rintPKRowJustInserted keeps its previous value.
			    rintPKRowJustInserted = (Int32) cmd.ExecuteScalar();
			
			    }
			    finally
			    {
                cnn.Close();
			    }
             
			}
			catch (System.Data.SqlClient.SqlException err)
			{
				blnTransaction = false;
				
				throw err;
			}
			catch (System.Exception err)
			{
				blnTransaction = false;
				
				throw err;
			}
			
			return blnTransaction;
			
		}

        
		/// <summary>
		/// Same insert as above, run on the caller's work: rcnn must already be open and rtrn begun
		/// on it. Nothing here opens, commits, rolls back or closes, so the caller decides whether
		/// the insert is kept.
		/// </summary>
		public bool InsertRow(Datasets.Standard.dstCustomer.tblCustomerRow vdrCustomer, ref Int32 rintPKRowJustInserted, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
		{
			Boolean blnTransaction = true;
			string strCommandText = "";
			
			clsDALCustomerParameter clsParam = new clsDALCustomerParameter();
			
			try
			{
				System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strCommandText = "spInsertCustomer";
                cmd.CommandText = strCommandText;
				clsParam.SetParameter(ref cmd, vdrCustomer, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// SqlClient refuses to run a command on a connection with a pending local
				// transaction unless the command's Transaction is set to it, so this line is
				// needed for the insert to run at all.
				cmd.Transaction = rtrn;
				rintPKRowJustInserted = (Int32)cmd.ExecuteScalar();

			  
			}
			catch (System.Data.SqlClient.SqlException err)
			{
				blnTransaction = false;
				
				throw err;
			}
			catch (System.Exception err)
			{
				blnTransaction = false;
				
				throw err;
			}
			
			return blnTransaction;
			
		}

        
		/// <summary>
		/// Updates one customer via spUpdateCustomer on its own connection, with parameters built
		/// in Update mode; returns false when the procedure changes zero rows.
		/// </summary>
		public bool UpdateRow(Datasets.Standard.dstCustomer.tblCustomerRow vdrCustomer)
		{
			Boolean blnTransaction = true;
			string strCommandText = "";
			string strConnectionString = "";
			Int32 intRowsAffected = 0;
			
			clsDALCustomerParameter clsParam = new clsDALCustomerParameter();
			
			try
			{
				clsConnection cls = new clsConnection();

			    blnTransaction = cls.GetConnectionString(ref strConnectionString);

			    System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConnectionString);

				System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strCommandText = "spUpdateCustomer";
                cmd.CommandText = strCommandText;
				clsParam.SetParameter(ref cmd, vdrCustomer, clsEnum.enmSQLOperation.Update);
				cmd.Connection = cnn;
			
			    cnn.Open();
			    try
			    {
			
			    intRowsAffected = cmd.ExecuteNonQuery();
			
			    if ((intRowsAffected == 0))
			    {
                     blnTransaction = false;
                }

			    }
			    finally
			    {
                cnn.Close();
			    }
			
			}
			catch (System.Data.SqlClient.SqlException err)
			{
				blnTransaction = false;
				
				throw err;
			}
			catch (System.Exception err)
			{
				blnTransaction = false;
				
				throw err;
			}
			
			return blnTransaction;
			
		}

        
		/// <summary>
		/// Transactional counterpart of UpdateRow, using the same zero-rows rule on the caller's
		/// open rcnn inside rtrn. A false return rolls nothing back; commit, rollback and closing
		/// stay with the caller.
		/// </summary>
		public bool UpdateRow(Datasets.Standard.dstCustomer.tblCustomerRow vdrCustomer, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
		{
			Boolean blnTransaction = true;
			string strCommandText = "";
			Int32 intRowsAffected = 0;
			
			clsDALCustomerParameter clsParam = new clsDALCustomerParameter();
			
			try
			{
				System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strCommandText = "spUpdateCustomer";
                cmd.CommandText = strCommandText;
				clsParam.SetParameter(ref cmd, vdrCustomer, clsEnum.enmSQLOperation.Update);
				cmd.Connection = rcnn;
				cmd.Transaction = rtrn;
			
			    intRowsAffected = cmd.ExecuteNonQuery();
			
			    if ((intRowsAffected == 0))
			    {
                     blnTransaction = false;
                }

              }
			catch (System.Data.SqlClient.SqlException err)
			{
				blnTransaction = false;
				
				throw err;
			}
			catch (System.Exception err)
			{
				blnTransaction = false;
				
				throw err;
			}
			
			return blnTransaction;
			
		}
        
		public bool SelectByFKCompany(Int32 vintFK, ref Datasets.Standard.dstCustomer.tblCustomerDataTable rdtCustomer)
		{
			Boolean blnOK = true;
			string strCommandText = "";
			string strConnectionString = "";

            try
            {
                clsConnection cls = new clsConnection();

                blnOK = cls.GetConnectionString(ref strConnectionString);

                System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConnectionString);

                System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strCommandText = "spSelectByFKForCustomerByCompany";
                cmd.CommandText = strCommandText;
                cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                cmd.Connection = cnn;

                cnn.Open();
                try
                {

                rdtCustomer.Load(cmd.ExecuteReader());
               
                if ((rdtCustomer.Rows.Count == 0))
                {
                    blnOK = false;
                }

                }
                finally
                {
                cnn.Close();
                }

            }
            catch (System.Data.SqlClient.SqlException err)
            {
                blnOK = false;

                throw err;
            }
            catch (System.Exception err)
            {
                blnOK = false;

                throw err;
            }


            return blnOK;

		}

        
		/// <summary>
		/// Deletes through spDeleteByFKForCustomerByCompany the customers tied to company key
		/// vintFK; false when zero rows are affected, for example a company with no customers.
		/// </summary>
		public bool DeleteByFKCompany(Int32 vintFK)
		{
			Boolean blnOK = true;
			string strCommandText = "";
			string strConnectionString = "";
			Int32 intRowsAffected = 0;
			
			try
			{
				clsConnection cls = new clsConnection();

			    blnOK = cls.GetConnectionString(ref strConnectionString);

			    System.Data.SqlClient.SqlConnection cnn = new System.Data.SqlClient.SqlConnection(strConnectionString);

				System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand();

                cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strCommandText = "spDeleteByFKForCustomerByCompany";
                cmd.CommandText = strCommandText;
                cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
				cmd.Connection = cnn;
			
			    cnn.Open();
			    try
			    {
			
			    intRowsAffected = cmd.ExecuteNonQuery();
			
			    if ((intRowsAffected == 0))
			    {
                     blnOK = false;
                }

			    }
			    finally
			    {
                cnn.Close();
			    }
			
              
			}
			catch (System.Data.SqlClient.SqlException err)
			{
				blnOK = false;
				
				throw err;
			}
			catch (System.Exception err)
			{
				blnOK = false;
				
				throw err;
			}
			
			return blnOK;
			
		}
    }
}
