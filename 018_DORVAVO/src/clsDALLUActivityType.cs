/*
 * Data-access wrapper for the LUActivityType table, with each operation mapped to one named stored
 * procedure. Most methods read a connection string from clsConnection, create a SqlConnection,
 * execute, and close it as the last step of the try block. Reads load a typed table and return
 * false when it is empty, deletes and updates return false when no row was affected, and inserts
 * return the generated key through ExecuteScalar. The overloads taking a connection and
 * transaction use the caller's open connection and leave commit, rollback and closing to the
 * caller. The key-fields read fills a view table from the extended datasets instead of the
 * standard table.
 */
using System;
using System.Data.SqlClient;
using System.Data;
using DORVAVO.Datasets.Standard;
using DORVAVO.Datasets.Extended;

namespace DORVAVO
{

    /// <summary>
    /// Keeps no state; every method builds its own command, and all but the transactional overloads
    /// build their own connection, so instances can be created per call.
    /// </summary>
    public class clsDALLUActivityType
    {


         /// <summary>
         /// Fills rdtLUActivityType with the row whose key equals vintPK. The result is false if
         /// GetConnectionString reports false or the table is empty after loading.
         /// </summary>
         public bool SelectRow(int vintPK, ref dstLUActivityType.tblLUActivityTypeDataTable rdtLUActivityType  )
        {
            //******************************************
            // This method calls the procedure selects a specified record
            // from the table lUActivityType
            //*****************************************
            bool lblnSucceeded = true;
            string strStoredProcedureName = ""; ;
   
            string strConnectionString = "";

            try
            {
          
                clsConnection lobjConnection = new clsConnection();
                lblnSucceeded = lobjConnection.GetConnectionString(ref strConnectionString);

                // The connection is created outside any using block and is closed by the explicit
                // Close at the end of the try block.
                SqlConnection lcnn = new SqlConnection(strConnectionString);
                SqlCommand lcmd = new SqlCommand();
                lcmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spSelect1LUActivityType";
                 lcmd.CommandText = strStoredProcedureName;
                
                 lcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                 lcmd.Connection = lcnn;
                 lcnn.Open();

                // Load adds to rows already in the table, merging by primary key when one exists,
                // so the emptiness check below also counts rows the caller passed in.
                rdtLUActivityType.Load(lcmd.ExecuteReader());

                if (rdtLUActivityType.Rows.Count == 0)
                {
                    lblnSucceeded = false;
                }
               
            
                 lcnn.Close();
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
                /// Loads all LUActivityType rows with a procedure that takes no parameters. An
                /// empty table after loading gives false.
                /// </summary>
                public bool SelectRows(ref dstLUActivityType.tblLUActivityTypeDataTable rdtLUActivityType )
        {
            //******************************************
            // This method calls the procedure to select all records from  
            // the table lUActivityType
            //*****************************************
            bool lblnSucceeded = true;
            string strStoredProcedureName = ""; ;
            string strConnectionString = "";

            try
            {
                clsConnection lobjConnection = new clsConnection();
                lblnSucceeded = lobjConnection.GetConnectionString(ref strConnectionString);

                SqlConnection lcnn = new SqlConnection(strConnectionString);
                SqlCommand lcmd = new SqlCommand();
                lcmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spSelectAllLUActivityType";
 
                lcmd.CommandText = strStoredProcedureName;
                 lcmd.Connection = lcnn;
                 lcnn.Open();

                rdtLUActivityType.Load(lcmd.ExecuteReader());

                if (rdtLUActivityType.Rows.Count == 0)
                {
                    lblnSucceeded = false;
                }
               
            
                 lcnn.Close();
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
        /// Deletes the row keyed by vintPK; a key with no matching row leaves the affected count at
        /// 0 and gives false.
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

                SqlConnection lcnn = new SqlConnection(strConnectionString);
                SqlCommand lcmd = new SqlCommand();
                lcmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spDelete1LUActivityType";
 

                            lcmd.CommandText = strStoredProcedureName;
                            lcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

                 lcmd.Connection = lcnn;
                 lcnn.Open();

                 // A count of -1, returned when the procedure suppresses row counts, is treated as
                 // success because only an exact 0 is checked.
                 rowsAffected = lcmd.ExecuteNonQuery();
                 if (rowsAffected == 0)
                 {
                     lblnSucceeded = false;
                 }

 
                 lcnn.Close();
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
                /// Deletes every LUActivityType row in one call. An already empty table yields a
                /// count of 0 and therefore false.
                /// </summary>
                public bool DeleteRows()
        {
            //******************************************
            // This method calls the procedure to delete all records from
            // the table lUActivityType
            //*****************************************
            bool lblnSucceeded = true;
            string strStoredProcedureName = ""; ;
            string strConnectionString = "";
            int rowsAffected = 0;

            try
            {
                clsConnection lobjConnection = new clsConnection();
                lblnSucceeded = lobjConnection.GetConnectionString(ref strConnectionString);

                SqlConnection lcnn = new SqlConnection(strConnectionString);
                SqlCommand lcmd = new SqlCommand();
                lcmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spDeleteAllLUActivityType";
 
                lcmd.CommandText = strStoredProcedureName;
                 lcmd.Connection = lcnn;
                 lcnn.Open();

                 rowsAffected = lcmd.ExecuteNonQuery();
                 if (rowsAffected == 0)
                 {
                     lblnSucceeded = false;
                 }
            
                 lcnn.Close();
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
        /// Inserts a row on a connection of its own and returns the new key through
        /// rintPKRowJustInserted. The bool result is the value GetConnectionString reported, since
        /// the insert itself never changes it.
        /// </summary>
        public bool InsertRow(dstLUActivityType.tblLUActivityTypeRow vdrLUActivityType, ref int rintPKRowJustInserted )
        {
            //******************************************
            // This method calls the procedure to insert a record into lUActivityType
            //*****************************************
            bool lblnSucceeded = true;
            string strStoredProcedureName = ""; ;
            string strConnectionString = "";
  

                        clsDALLUActivityTypeParameter lobjHelperParam = new clsDALLUActivityTypeParameter();
            try
            {
                clsConnection lobjConnection = new clsConnection();
                lblnSucceeded = lobjConnection.GetConnectionString(ref strConnectionString);

                SqlConnection lcnn = new SqlConnection(strConnectionString);
                SqlCommand lcmd = new SqlCommand();
                lcmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spInsertLUActivityType";
 
                            lcmd.CommandText = strStoredProcedureName;

                            // The helper fills the command from the row, with the operation flag
                            // selecting insert rather than update handling.
                            lobjHelperParam.SetParameter(ref lcmd, vdrLUActivityType, clsEnum.enmSQLOperation.Insert);

                 lcmd.Connection = lcnn;
                 lcnn.Open();

                 // The unboxing cast requires the first column of the first returned row to be an
                 // int. A null, DBNull or other numeric type throws before the caller's variable
                 // is assigned; a returned int 7 sets it to 7.
                 rintPKRowJustInserted = (int)lcmd.ExecuteScalar();


                 lcnn.Close();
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
                /// Insert that joins the caller's work: it runs on rcnn under rtrn and never opens,
                /// closes, commits or rolls back. rcnn must be open and rtrn must belong to it, and
                /// every normal return is true.
                /// </summary>
                public bool InsertRow(dstLUActivityType.tblLUActivityTypeRow vdrLUActivityType, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //******************************************
            // This method calls the procedure to insert a record into lUActivityType
            //*****************************************
            bool lblnSucceeded = true;
            string strStoredProcedureName = ""; ;

            clsDALLUActivityTypeParameter lobjHelperParam = new clsDALLUActivityTypeParameter();
            try
            {
                SqlCommand lcmd = new SqlCommand();
                lcmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spInsertLUActivityType";

                lcmd.CommandText = strStoredProcedureName;

                lobjHelperParam.SetParameter(ref lcmd, vdrLUActivityType, clsEnum.enmSQLOperation.Insert);

                // Both assignments are needed, because a command on a connection with a pending
                // local transaction throws unless its Transaction property refers to that
                // transaction.
                lcmd.Connection = rcnn;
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
        /// Updates an existing row on its own connection; no affected row, as for a key that no
        /// longer exists, gives false.
        /// </summary>
        public bool UpdateRow(dstLUActivityType.tblLUActivityTypeRow vdrLUActivityType)
        {
            //******************************************
            // This method calls the procedure to update a record in lUActivityType
            //*****************************************
            bool lblnSucceeded = true;
            string strStoredProcedureName = ""; ;
            string strConnectionString = "";
            int rowsAffected;

                            clsDALLUActivityTypeParameter lobjHelperParam = new clsDALLUActivityTypeParameter();
            try
            {
                clsConnection lobjConnection = new clsConnection();
                lblnSucceeded = lobjConnection.GetConnectionString(ref strConnectionString);

                SqlConnection lcnn = new SqlConnection(strConnectionString);
                SqlCommand lcmd = new SqlCommand();
                lcmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spUpdateLUActivityType";
 
                            lcmd.CommandText = strStoredProcedureName;

                            // The same helper as the insert, with the flag set to update handling.
                            lobjHelperParam.SetParameter(ref lcmd, vdrLUActivityType, clsEnum.enmSQLOperation.Update);

                 lcmd.Connection = lcnn;
                 lcnn.Open();

                 rowsAffected = lcmd.ExecuteNonQuery();
                 if (rowsAffected == 0)
                 {
                     lblnSucceeded = false;
                 }

            
                 lcnn.Close();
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
                /// Transactional update on the caller's open connection and transaction. It reports
                /// false when no row was affected and leaves the rollback decision and the
                /// connection's lifetime to the caller.
                /// </summary>
                public bool UpdateRow(dstLUActivityType.tblLUActivityTypeRow vdrLUActivityType, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //******************************************
            // This method calls the procedure to update a record in lUActivityType
            //*****************************************
            bool lblnSucceeded = true;
            string strStoredProcedureName = ""; ;
            int rowsAffected;

                            clsDALLUActivityTypeParameter lobjHelperParam = new clsDALLUActivityTypeParameter();
            try
            {
                SqlCommand lcmd = new SqlCommand();
                lcmd.CommandType = CommandType.StoredProcedure;
                strStoredProcedureName = "spUpdateLUActivityType";
 
                            lcmd.CommandText = strStoredProcedureName;

                            lobjHelperParam.SetParameter(ref lcmd, vdrLUActivityType, clsEnum.enmSQLOperation.Update);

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

        //  Following are 1 or many methods
            public bool SelectRowsForKeyFields(ref dstxLUActivityTypeKeyFields.vwLUActivityTypeKeyFieldsDataTable rdtLUActivityType )
        {
            // This method calls the procedure to select all records from  
            // the table lUActivityType
            bool lblnSucceeded = true;
            // Callers receive false both for an empty result and for a false connection-string
            // lookup.
            string strStoredProcedureName = "";
            string strConnectionString = "";

            try
            {
                clsConnection lobjConnection = new clsConnection();
                lblnSucceeded = lobjConnection.GetConnectionString(ref strConnectionString);

                SqlConnection lcnn = new SqlConnection(strConnectionString);
                SqlCommand lcmd = new SqlCommand();
                lcmd.CommandType = CommandType.StoredProcedure;
                // The bracket-quoted name is accepted by SQL Server the same way as the plain
                // procedure name.
                strStoredProcedureName = "[spxSelectLUActivityTypeKeyFieldsOrderByPK]";
 
                lcmd.CommandText = strStoredProcedureName;
                 lcmd.Connection = lcnn;
                 lcnn.Open();

                // Rows land in the key-fields view table rather than the standard
                // tblLUActivityType table, so callers must supply that typed table from the
                // extended datasets.
                rdtLUActivityType.Load(lcmd.ExecuteReader());

                if (rdtLUActivityType.Rows.Count == 0)
                {
                    lblnSucceeded = false;
                }
               
                 lcnn.Close();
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
