/*
 * Data-access wrapper for the LUAEO table. It maps each operation to one named stored procedure
 * and passes keys, foreign keys or text as typed parameters. Most methods read a connection string
 * from clsConnection, open a fresh connection inside a using block, run the command and close it.
 * Reads fill the caller's typed table with DataTable.Load, deletes and updates judge success by
 * rows affected, and inserts return the new key through ExecuteScalar. The overloads taking a
 * connection and transaction run on the caller's open connection, so several writes can commit or
 * roll back together; insert and update delegate parameter building to clsDALLUAEOParameter.
 */
using System;
using System.Data.SqlClient;
using System.Data;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{

    /// <summary>
    /// Keeps no state between calls; each method either builds its own connection or uses the one
    /// handed in, so an instance can be created per operation.
    /// </summary>
    public class clsDALLUAEO
    {


         /// <summary>
         /// Fills rdtLUAEO with the row whose key equals vintPK. A key that does not exist leaves
         /// the table empty and gives false rather than an exception.
         /// </summary>
         public bool SelectRow(int vintPK, ref dstLUAEO.tblLUAEODataTable rdtLUAEO  )
        {
            //******************************************
            // This method calls the procedure selects a specified record
            // from the table lUAEO
            //*****************************************
            bool lblnSucceeded = true;
            string strStoredProcedureName = ""; ;
   
            string strConnectionString = "";

            try
            {
          
                clsConnection lobjConnection = new clsConnection();
                // The flag starts as whatever GetConnectionString reports. Later steps can only
                // lower it to false, so the result is true only if that lookup succeeded and rows
                // were loaded.
                lblnSucceeded = lobjConnection.GetConnectionString(ref strConnectionString);

                // The using block disposes the connection, and so closes it, even when an
                // exception leaves the try block early.
                using (SqlConnection lcnn = new SqlConnection(strConnectionString))
                {
                SqlCommand lcmd = new SqlCommand();
                lcmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spSelect1LUAEO";
                 lcmd.CommandText = strStoredProcedureName;
                
                 lcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                 lcmd.Connection = lcnn;
                 lcnn.Open();

                // Load adds the reader's rows to whatever the table already holds, merging by
                // primary key when one is defined. The count check below therefore includes
                // pre-existing rows, so pass an empty table if false must mean not found.
                rdtLUAEO.Load(lcmd.ExecuteReader());

                if (rdtLUAEO.Rows.Count == 0)
                {
                    lblnSucceeded = false;
                }
               
            
                 // Explicit close on the normal path; disposal at the end of the using block
                 // covers the exception path.
                 lcnn.Close();
                }
            }
            catch (SqlException sx)
            {
                lblnSucceeded = false;
                throw sx;
            }
            catch (Exception ex)
            {
                lblnSucceeded = false;
                throw ex;
            }

            return lblnSucceeded;
        }

                /// <summary>
                /// Loads every LUAEO row into the caller's table through a procedure that takes no
                /// parameters. An empty result gives false, as does a false report from
                /// GetConnectionString.
                /// </summary>
                public bool SelectRows(ref dstLUAEO.tblLUAEODataTable rdtLUAEO )
        {
            //******************************************
            // This method calls the procedure to select all records from  
            // the table lUAEO
            //*****************************************
            bool lblnSucceeded = true;
            string strStoredProcedureName = ""; ;
            string strConnectionString = "";

            try
            {
                clsConnection lobjConnection = new clsConnection();
                lblnSucceeded = lobjConnection.GetConnectionString(ref strConnectionString);

                using (SqlConnection lcnn = new SqlConnection(strConnectionString))
                {
                SqlCommand lcmd = new SqlCommand();
                lcmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spSelectAllLUAEO";
 
                lcmd.CommandText = strStoredProcedureName;
                 lcmd.Connection = lcnn;
                 lcnn.Open();

                // Same loading rule as SelectRow: rows already in rdtLUAEO count toward the
                // emptiness check.
                rdtLUAEO.Load(lcmd.ExecuteReader());

                if (rdtLUAEO.Rows.Count == 0)
                {
                    lblnSucceeded = false;
                }
               
            
                 lcnn.Close();
                }
            }
            catch (SqlException sx)
            {
                lblnSucceeded = false;
                throw sx;
            }
            catch (Exception ex)
            {
                lblnSucceeded = false;
                throw ex;
            }

            return lblnSucceeded;
        }

        /// <summary>
        /// Deletes the row with key vintPK. The affected-row count from ExecuteNonQuery decides the
        /// result, so deleting a key that is already gone returns false.
        /// </summary>
        public bool DeleteRow(int vintPK)
        {
            //******************************************
            // This method calls the procedure to delete a record 
            //*****************************************
            bool lblnSucceeded = true;
            string strStoredProcedureName = ""; ;
            string strConnectionString = "";
            int rowsAffected = 0;

            try
            {
                clsConnection lobjConnection = new clsConnection();
                lblnSucceeded = lobjConnection.GetConnectionString(ref strConnectionString);

                using (SqlConnection lcnn = new SqlConnection(strConnectionString))
                {
                SqlCommand lcmd = new SqlCommand();
                lcmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spDelete1LUAEO";
 

                            lcmd.CommandText = strStoredProcedureName;
                            lcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                 lcmd.Connection = lcnn;
                 lcnn.Open();

                 // ExecuteNonQuery returns -1 when the procedure turns off row counting, and this
                 // check treats that value as success; only an exact 0 gives false.
                 rowsAffected = lcmd.ExecuteNonQuery();
                 if (rowsAffected == 0)
                 {
                     lblnSucceeded = false;
                 }

 
                 lcnn.Close();
                }
            }
            catch (SqlException lsqlex)
            {
                lblnSucceeded = false;
                throw lsqlex;
            }
            catch (Exception lex)
            {
                lblnSucceeded = false;
                throw lex;
            }

 
            return lblnSucceeded;
        }

                /// <summary>
                /// Removes every LUAEO row in one procedure call. On a table that is already empty
                /// the count is 0, so the method returns false even though the call itself worked.
                /// </summary>
                public bool DeleteRows()
        {
            //******************************************
            // This method calls the procedure to delete all records from
            // the table lUAEO
            //*****************************************
            bool lblnSucceeded = true;
            string strStoredProcedureName = ""; ;
            string strConnectionString = "";
            int rowsAffected = 0;

            try
            {
                clsConnection lobjConnection = new clsConnection();
                lblnSucceeded = lobjConnection.GetConnectionString(ref strConnectionString);

                using (SqlConnection lcnn = new SqlConnection(strConnectionString))
                {
                SqlCommand lcmd = new SqlCommand();
                lcmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spDeleteAllLUAEO";
 
                lcmd.CommandText = strStoredProcedureName;
                 lcmd.Connection = lcnn;
                 lcnn.Open();

                 // For example, a table holding 5 rows gives rowsAffected 5 and a true result,
                 // provided the procedure reports counts.
                 rowsAffected = lcmd.ExecuteNonQuery();
                 if (rowsAffected == 0)
                 {
                     lblnSucceeded = false;
                 }
            
                 lcnn.Close();
                }
            }
            catch (SqlException lsqlex)
            {   
                lblnSucceeded = false;
                throw lsqlex;
            }
            catch (Exception lex)
            {
                lblnSucceeded = false;
                throw lex;
            }

 
            return lblnSucceeded;
        }

        public bool SelectByEnumAEO(int venm,  ref dstLUAEO.tblLUAEODataTable rdtLUAEO )
        {
            //******************************************
            // This method calls the procedure selects all records from lUAEO
            // for a specified enum value
            //*****************************************
            bool lblnSucceeded = true;
            string strStoredProcedureName = ""; ;
            string strConnectionString = "";

            try
            {
                clsConnection lobjConnection = new clsConnection();
                lblnSucceeded = lobjConnection.GetConnectionString(ref strConnectionString);

                using (SqlConnection lcnn = new SqlConnection(strConnectionString))
                {
                SqlCommand lcmd = new SqlCommand();
                lcmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spSelectByEnumForLUAEOByAEO";
 
                            lcmd.CommandText = strStoredProcedureName;

                            // The value is passed as a plain int, so callers convert an enum
                            // member to its number first; a member whose value is 3 arrives at the
                            // procedure as 3.
                            lcmd.Parameters.Add("@lngenm", SqlDbType.Int).Value = venm;

                 lcmd.Connection = lcnn;
                 lcnn.Open();

                rdtLUAEO.Load(lcmd.ExecuteReader());

                if(rdtLUAEO.Rows.Count == 0)
                {
                    lblnSucceeded = false;
                }
               
            
                 lcnn.Close();
                }
            }
            catch (SqlException sx)
            {
                lblnSucceeded = false;
                throw sx;
            }
            catch (Exception ex)
            {
                DataRow[] rowsInError = rdtLUAEO.GetErrors();
                lblnSucceeded = false;
                throw ex;
            }

            return lblnSucceeded;
        }


        /// <summary>
        /// Inserts one row on a connection of its own and hands back the generated key through
        /// rintPKRowJustInserted. The returned bool is whatever GetConnectionString reported, since
        /// nothing after the insert changes it.
        /// </summary>
        public bool InsertRow(dstLUAEO.tblLUAEORow vdrLUAEO, ref int rintPKRowJustInserted )
        {
            //******************************************
            // This method calls the procedure to insert a record into lUAEO
            //*****************************************
            bool lblnSucceeded = true;
            string strStoredProcedureName = ""; ;
            string strConnectionString = "";
  

                        clsDALLUAEOParameter lobjHelperParam = new clsDALLUAEOParameter();
            try
            {
                clsConnection lobjConnection = new clsConnection();
                lblnSucceeded = lobjConnection.GetConnectionString(ref strConnectionString);

                using (SqlConnection lcnn = new SqlConnection(strConnectionString))
                {
                SqlCommand lcmd = new SqlCommand();
                lcmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spInsertLUAEO";
 
                            lcmd.CommandText = strStoredProcedureName;

                            // Parameters are built from the row by the helper, with the operation
                            // flag selecting insert handling rather than update handling.
                            lobjHelperParam.SetParameter(ref lcmd, vdrLUAEO, clsEnum.enmSQLOperation.Insert);

                 lcmd.Connection = lcnn;
                 lcnn.Open();

                 // ExecuteScalar yields the first column of the first row the procedure returns.
                 // The cast needs a boxed int there, so a null, DBNull or a decimal value throws
                 // and leaves the caller's variable unchanged. If the procedure selects the new
                 // key 42 as an int, the caller's variable becomes 42.
                 rintPKRowJustInserted = (int)lcmd.ExecuteScalar();


                 lcnn.Close();
                }
            }
            catch (SqlException sx)
            {
                lblnSucceeded = false;
                throw sx;
            }
            catch (Exception ex)
            {
                lblnSucceeded = false;
                throw ex;
            }

             
            return lblnSucceeded;
        }
        

                /// <summary>
                /// Same insert, but it runs on the caller's connection inside the caller's
                /// transaction. It neither opens nor closes the connection, so rcnn must already be
                /// open and rtrn must belong to it, and commit or rollback stays with the caller.
                /// There is no connection-string lookup, so every normal return is true.
                /// </summary>
                public bool InsertRow(dstLUAEO.tblLUAEORow vdrLUAEO, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //******************************************
            // This method calls the procedure to insert a record into lUAEO
            //*****************************************
            bool lblnSucceeded = true;
            string strStoredProcedureName = ""; ;

            clsDALLUAEOParameter lobjHelperParam = new clsDALLUAEOParameter();
            try
            {
                SqlCommand lcmd = new SqlCommand();
                lcmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spInsertLUAEO";

                lcmd.CommandText = strStoredProcedureName;

                lobjHelperParam.SetParameter(ref lcmd, vdrLUAEO, clsEnum.enmSQLOperation.Insert);

                lcmd.Connection = rcnn;
                // Assigning the transaction is required: a command executed on a connection with a
                // pending local transaction throws unless its Transaction property is set to that
                // transaction.
                lcmd.Transaction = rtrn;
                rintPKRowJustInserted = (int)lcmd.ExecuteScalar();


            }
            catch (SqlException sx)
            {
                lblnSucceeded = false;
                throw sx;
            }
            catch (Exception ex)
            {
                lblnSucceeded = false;
                throw ex;
            }


            return lblnSucceeded;
        }

        /// <summary>
        /// Updates an existing row through the update procedure on its own connection. Zero rows
        /// affected, for example when the key no longer exists, gives false.
        /// </summary>
        public bool UpdateRow(dstLUAEO.tblLUAEORow vdrLUAEO)
        {
            //******************************************
            // This method calls the procedure to update a record in lUAEO
            //*****************************************
            bool lblnSucceeded = true;
            string strStoredProcedureName = ""; ;
            string strConnectionString = "";
            int rowsAffected;

                            clsDALLUAEOParameter lobjHelperParam = new clsDALLUAEOParameter();
            try
            {
                clsConnection lobjConnection = new clsConnection();
                lblnSucceeded = lobjConnection.GetConnectionString(ref strConnectionString);

                using (SqlConnection lcnn = new SqlConnection(strConnectionString))
                {
                SqlCommand lcmd = new SqlCommand();
                lcmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spUpdateLUAEO";
 
                            lcmd.CommandText = strStoredProcedureName;

                            lobjHelperParam.SetParameter(ref lcmd, vdrLUAEO, clsEnum.enmSQLOperation.Update);

                 lcmd.Connection = lcnn;
                 lcnn.Open();

                 // As with the deletes, -1 from a procedure that suppresses row counts is treated
                 // as success.
                 rowsAffected = lcmd.ExecuteNonQuery();
                 if (rowsAffected == 0)
                 {
                     lblnSucceeded = false;
                 }

            
                 lcnn.Close();
                }
            }
            catch (SqlException sx)
            {
                lblnSucceeded = false;
                throw sx;
            }
            catch (Exception ex)
            {
                lblnSucceeded = false;
                throw ex;
            }

            return lblnSucceeded;
        }
        
                /// <summary>
                /// Transactional form of the update. It uses the caller's open connection and
                /// transaction, leaves both open, and reports false when no row was affected;
                /// whether that false should trigger a rollback is the caller's decision.
                /// </summary>
                public bool UpdateRow(dstLUAEO.tblLUAEORow vdrLUAEO, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //******************************************
            // This method calls the procedure to update a record in lUAEO
            //*****************************************
            bool lblnSucceeded = true;
            string strStoredProcedureName = ""; ;
            int rowsAffected;

                            clsDALLUAEOParameter lobjHelperParam = new clsDALLUAEOParameter();
            try
            {
                SqlCommand lcmd = new SqlCommand();
                lcmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spUpdateLUAEO";
 
                            lcmd.CommandText = strStoredProcedureName;

                            lobjHelperParam.SetParameter(ref lcmd, vdrLUAEO, clsEnum.enmSQLOperation.Update);

                 lcmd.Connection = rcnn;
                 lcmd.Transaction = rtrn;
                 rowsAffected = lcmd.ExecuteNonQuery();
                 if (rowsAffected == 0)
                 {
                     lblnSucceeded = false;
                 }

            }
            catch (SqlException sx)
            {
                lblnSucceeded = false;
                throw sx;
            }
            catch (Exception ex)
            {
                lblnSucceeded = false;
                throw ex;
            }

            return lblnSucceeded;
        }

        public bool SelectByFKLUAEOIssuingBody(int vintFK, ref dstLUAEO.tblLUAEODataTable rdtLUAEO )
        {
               //******************************************
            // This method calls the procedure selects all records from lUAEO
            // for a specified FK
            //*****************************************
            bool lblnSucceeded = true;
            string strStoredProcedureName = ""; ;
   
            string strConnectionString = "";

            try
            {
          
                clsConnection lobjConnection = new clsConnection();
                lblnSucceeded = lobjConnection.GetConnectionString(ref strConnectionString);

                using (SqlConnection lcnn = new SqlConnection(strConnectionString))
                {
                SqlCommand lcmd = new SqlCommand();
                lcmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spSelectByFKForLUAEOByLUAEOIssuingBody";
                 lcmd.CommandText = strStoredProcedureName;
                
                 lcmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                 lcmd.Connection = lcnn;
                 lcnn.Open();

                rdtLUAEO.Load(lcmd.ExecuteReader());

                if (rdtLUAEO.Rows.Count == 0)
                {
                    lblnSucceeded = false;
                }
                 lcnn.Close();
                }
            }
            catch (SqlException sx)
            {
                lblnSucceeded = false;
                throw sx;
            }
            catch (Exception ex)
            {
                lblnSucceeded = false;
                throw ex;
            }

            return lblnSucceeded;
        }

         /// <summary>
         /// Deletes every row linked to issuing body vintFK in one procedure call. Any positive
         /// count is success, so 3 deleted rows gives true and 0 gives false.
         /// </summary>
         public bool DeleteByFKLUAEOIssuingBody(int vintFK)
        {
            //******************************************
            // This method calls the procedure deletes all records from lUAEO
            // for a specified FK
            //*****************************************
            bool lblnSucceeded = true;
            string strStoredProcedureName = ""; ;
            string strConnectionString = "";
            int rowsAffected = 0;
            try
            {
                clsConnection lobjConnection = new clsConnection();
                lblnSucceeded = lobjConnection.GetConnectionString(ref strConnectionString);

                using (SqlConnection lcnn = new SqlConnection(strConnectionString))
                {
                SqlCommand lcmd = new SqlCommand();
                lcmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spDeleteByFKForLUAEOByLUAEOIssuingBody";
 

                            lcmd.CommandText = strStoredProcedureName;
                            lcmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                 lcmd.Connection = lcnn;
                 lcnn.Open();

                 rowsAffected = lcmd.ExecuteNonQuery();
                 if (rowsAffected == 0)
                 {
                     lblnSucceeded = false;
                 }

                lcnn.Close();
                }
            }
            catch (SqlException sx)
            {
                lblnSucceeded = false;
                throw sx;
            }
            catch (Exception ex)
            {
                lblnSucceeded = false;
                throw ex;
            }
            return lblnSucceeded;
        }

       /// <summary>
       /// The text reaches the procedure only as an NVarChar parameter sized from the string, never
       /// as part of the SQL text built here. An empty result gives false.
       /// </summary>
       public bool SelectLUAEOWherestrDescriptionStartswith(string vstrDescription, ref dstLUAEO.tblLUAEODataTable rdtLUAEO )
        {
            //******************************************
            // This method calls the procedure selects the records whose
            // description starts with a given text from the table lUAEO
            //*****************************************
            bool lblnSucceeded = true;
            string strStoredProcedureName = ""; ;
   
            string strConnectionString = "";

            try
            {
          
                clsConnection lobjConnection = new clsConnection();
                lblnSucceeded = lobjConnection.GetConnectionString(ref strConnectionString);

                using (SqlConnection lcnn = new SqlConnection(strConnectionString))
                {
                SqlCommand lcmd = new SqlCommand();
                lcmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spxSelectLUAEOWherestrDescriptionStartswith";
                 lcmd.CommandText = strStoredProcedureName;
                
                 lcmd.Parameters.Add("@strDescription", SqlDbType.NVarChar).Value = vstrDescription;

                 lcmd.Connection = lcnn;
                 lcnn.Open();

                rdtLUAEO.Load(lcmd.ExecuteReader());

                if (rdtLUAEO.Rows.Count == 0)
                {
                    lblnSucceeded = false;
                }
               
            
                 lcnn.Close();
                }
            }
            catch (SqlException sx)
            {
                lblnSucceeded = false;
                throw sx;
            }
            catch (Exception ex)
            {
                lblnSucceeded = false;
                throw ex;
            }

            return lblnSucceeded;
        }
    }
}
