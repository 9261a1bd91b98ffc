/*
 * Runs stored procedures against one table through ADO.NET. Reads fill a typed
 * tblPensionPaymentDueDataTable, and writes report rows affected or a new key. Each standalone
 * method asks clsConnection for a connection string, opens its own SqlConnection, runs one
 * procedure and closes the connection in a finally block. No fields are shared, so calls are
 * independent of each other. The two overloads that take a connection and transaction instead run
 * on the caller's open connection inside the caller's transaction, leaving opening, commit and
 * rollback to the caller. Insert and update parameters come from
 * clsDALPensionPaymentDueParameter.SetParameter, and key-based calls bind a single int parameter
 * by name.
 */
#region Using directives

using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

#endregion
namespace DORVAVO
{
     /// <summary>
     /// Holds no state: each method builds its own connection and command objects, so one instance
     /// can serve any number of calls in any order.
     /// </summary>
     public class clsDALPensionPaymentDue
     {
          #region SELECT METHODS
          /// <summary>
          /// Loads the row whose key is vintPK into the caller's table via
          /// spSelect1PensionPaymentDue. It returns false when the connection-string lookup reports
          /// false or the table ends up empty, and it rethrows any database or other error.
          /// </summary>
          public bool SelectRow(int vintPK, ref dstPensionPaymentDue.tblPensionPaymentDueDataTable rdtPensionPaymentDue)
          {
               bool value = true;
               string strSQLStatement = "";

               try
               {
                    clsConnection objClsConnection = new clsConnection();

                    string strConnection = "";
                    // The lookup's bool becomes the provisional result, and the steps below can
                    // only lower it, never raise it. The connection is still attempted when it is
                    // false, so the method can return false even after rows are loaded.
                    value = objClsConnection.GetConnectionString(ref strConnection);

                    SqlConnection thisConnection = new SqlConnection(strConnection);

                    SqlCommand thisCommand = new SqlCommand();
 
                    // With CommandType.StoredProcedure the CommandText is taken as a procedure
                    // name, and parameters are matched to the procedure's declared parameters by
                    // name.
                    thisCommand.CommandType = CommandType.StoredProcedure;
   
                    strSQLStatement = "spSelect1PensionPaymentDue";
    
                    thisCommand.CommandText = strSQLStatement;

                    // The name must match the procedure's parameter exactly; the key goes out as
                    // SQL int, so vintPK = 42 reaches the procedure as @lngPK = 42.
                    thisCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                    thisCommand.Connection = thisConnection;

                    // Open sits outside the inner try, so the finally that closes the connection
                    // only runs once Open has succeeded.
                    thisConnection.Open();

                    try
                    {
                         // DataTable.Load adds the reader's rows to whatever the table already
                         // holds; if the table defines a primary key, a row with a matching key is
                         // merged instead of added.
                         rdtPensionPaymentDue.Load(thisCommand.ExecuteReader());

                         // Counts all rows in the table, not just those just loaded: a caller who
                         // passes a table already holding rows gets true even when the procedure
                         // returned none.
                         if (rdtPensionPaymentDue.Rows.Count == 0)
                         {
                              value = false;
                         }
                    }
                    finally
                    {
                         // Runs on success and on error, so the connection is always released.
                         thisConnection.Close();
                    }
          
               }   /* END TRY */   
               catch (SqlException exSQL)
               {
                    // Both handlers rethrow, so any failure reaches the caller as an exception; a
                    // false result only comes from the connection-string lookup or an empty table.
                    value = false;
                    throw exSQL;
               }   /* end catch SQLException */
               catch (Exception ex)
               {
                    value = false;
                    throw ex;
               }   /* end catch Exception */
     
               return value;
          }   /* end SelectRow */

          /// <summary>
          /// Loads every row returned by spSelectAllPensionPaymentDue into the caller's table, with
          /// the same false-on-empty rule as SelectRow.
          /// </summary>
          public bool SelectRows(ref dstPensionPaymentDue.tblPensionPaymentDueDataTable rdtPensionPaymentDue)
          {
               bool value = true;
               string strSQLStatement = "";

               try
               {
                    clsConnection objClsConnection = new clsConnection();

                    string strConnection = "";
                    value = objClsConnection.GetConnectionString(ref strConnection);

                    SqlConnection thisConnection = new SqlConnection(strConnection);

                    SqlCommand thisCommand = new SqlCommand();
 
                    thisCommand.CommandType = CommandType.StoredProcedure;
 
                    strSQLStatement = "spSelectAllPensionPaymentDue";
 
                    thisCommand.CommandText = strSQLStatement;

     
                    // The procedure takes no parameters, so the command goes out with an empty
                    // parameter collection.
                    thisCommand.Connection = thisConnection;

                    thisConnection.Open();

                    try
                    {
                         // Rows are appended to the caller's table, so loading into the same
                         // filled table twice without clearing it can repeat rows when the table
                         // has no primary key.
                         rdtPensionPaymentDue.Load(thisCommand.ExecuteReader());

                         if (rdtPensionPaymentDue.Rows.Count == 0)
                         {
                              value = false;
                         }
                    }
                    finally
                    {
                         thisConnection.Close();
                    }
          
               }   /* END TRY */   
               catch (SqlException exSQL)
               {
                    value = false;
                    throw exSQL;
               }   /* end catch SQLException */
               catch (Exception ex)
               {
                    value = false;
                    throw ex;
               }   /* end catch Exception */
     
               return value;
          }   /* end SelectRows */
          #endregion

          #region DELETE METHODS
          /// <summary>
          /// Deletes the row with key vintPK through spDelete1PensionPaymentDue. It returns false
          /// when the connection-string lookup reports false or the procedure reports that no rows
          /// changed.
          /// </summary>
          public bool DeleteRow(int vintPK)
          {
               bool value = true;

               string strSQLStatement = "";

               int intRecsAffected = 0;

               try
               {
                    clsConnection objClsConnection = new clsConnection();

                    string strConnection = "";
                    value = objClsConnection.GetConnectionString(ref strConnection);
                    
                    SqlConnection thisConnection = new SqlConnection(strConnection);

                    SqlCommand thisCommand = new SqlCommand();

                    thisCommand.CommandType = CommandType.StoredProcedure;
                    

                    strSQLStatement = "spDelete1PensionPaymentDue";       

                    thisCommand.CommandText = strSQLStatement;

                    thisCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                    thisCommand.Connection = thisConnection;

                    thisConnection.Open();

                    try
                    {
                         // ExecuteNonQuery returns the number of rows affected by the procedure's
                         // statements; if the procedure turns row counts off with SET NOCOUNT ON
                         // it returns -1 instead.
                         intRecsAffected = thisCommand.ExecuteNonQuery();

                         // Only an exact 0 lowers the result: a key such as 99 that matches
                         // nothing gives 0 and false. One deleted row gives 1 and a suppressed
                         // count gives -1, and both leave true.
                         if (intRecsAffected == 0)
                         {
                              value = false;
                         }
                    }
                    finally
                    {
                         thisConnection.Close();
                    }
                    
               }  /* END TRY */   
               catch (SqlException exSQL)
               {
                    value = false;
                    throw exSQL;
               }   /* end catch SqlException */
               catch (Exception ex)
               {
                    value = false;
                    throw ex;
               } /* end catch Exception */
               
               return value;
          }   /* end DeleteRow */

          /// <summary>
          /// Returns false when the procedure reports zero rows affected, as happens when there is
          /// nothing to delete; exceptions propagate as in the other methods.
          /// </summary>
          public bool DeleteRows() //deletes all the rows in a single stored proc.
          {
               bool value = true;

               string strSQLStatement = "";

               int intRecsAffected = 0;

               try
               {
                    clsConnection objClsConnection = new clsConnection();

                    string strConnection = "";
                    value = objClsConnection.GetConnectionString(ref strConnection);
                    
                    SqlConnection thisConnection = new SqlConnection(strConnection);

                    SqlCommand thisCommand = new SqlCommand();

                    thisCommand.CommandType = CommandType.StoredProcedure;
                    

                    strSQLStatement = "spDeleteAllPensionPaymentDue";       

                    thisCommand.CommandText = strSQLStatement;

                    thisCommand.Connection = thisConnection;

                    thisConnection.Open();

                    try
                    {
                         // The count can exceed 1; any nonzero value, for example 250 rows
                         // removed, keeps the result true.
                         intRecsAffected = thisCommand.ExecuteNonQuery();

                         if (intRecsAffected == 0)
                         {
                              value = false;
                         }
                    }
                    finally
                    {
                         thisConnection.Close();
                    }
                    
               }  /* END TRY */   
               catch (SqlException exSQL)
               {
                    value = false;
                    throw exSQL;
               }   /* end catch SqlException */
               catch (Exception ex)
               {
                    value = false;
                    throw ex;
               } /* end catch Exception */
               
               return value;
          }   /* end DeleteRows */
          #endregion

          #region INSERT METHODS
          /// <summary>
          /// Inserts one row through spInsertPensionPaymentDue on its own connection and writes the
          /// new key into rintPKRowJustInserted. The bool result is just the connection-string
          /// lookup's result, since an insert failure arrives as an exception.
          /// </summary>
          public bool InsertRow(dstPensionPaymentDue.tblPensionPaymentDueRow vdrPensionPaymentDue, ref int rintPKRowJustInserted)
          {
               bool value = true;

               string strSQLStatement = "";

               clsDALPensionPaymentDueParameter objParameters = new clsDALPensionPaymentDueParameter();

               try
               {
                    clsConnection objClsConnection = new clsConnection();

                    string strConnection = "";
                    value = objClsConnection.GetConnectionString(ref strConnection);
                    
                    SqlConnection thisConnection = new SqlConnection(strConnection);

                    SqlCommand thisCommand = new SqlCommand();

                    thisCommand.CommandType = CommandType.StoredProcedure;
    
                    strSQLStatement = "spInsertPensionPaymentDue";       
    
                    thisCommand.CommandText = strSQLStatement;

                    // The command is passed by ref to SetParameter together with the row and the
                    // Insert operation; this method adds no parameters of its own, so the
                    // procedure's parameter list comes from that call.
                    objParameters.SetParameter(ref thisCommand, vdrPensionPaymentDue, clsEnum.enmSQLOperation.Insert);
                    
                    thisCommand.Connection = thisConnection;

                    thisConnection.Open();

                    try
                    {
                         // ExecuteScalar yields the first column of the first result row. The
                         // (int) unboxing only succeeds for a boxed int, so a null result or a
                         // value of another numeric type throws, and that exception is rethrown to
                         // the caller.
                         rintPKRowJustInserted = (int)thisCommand.ExecuteScalar();
                    }
                    finally
                    {
                         // The key is assigned only when ExecuteScalar succeeds; on an exception
                         // rintPKRowJustInserted keeps the value the caller passed in.
                         thisConnection.Close();
                    }
                    
               }  /* END TRY */   
               catch (SqlException exSQL)
               {
                    value = false;
                    throw exSQL;
               }   /* end catch SqlException */
               catch (Exception ex)
               {
                    value = false;
                    throw ex;
               } /* end catch Exception */
               
               return value;
          }   /* end InsertRow */

          /// <summary>
          /// Runs the same insert on a connection and transaction owned by the caller, so several
          /// writes can commit or roll back together; the caller must open rcnn and begin rtrn on
          /// it first.
          /// </summary>
          public bool InsertRow(dstPensionPaymentDue.tblPensionPaymentDueRow vdrPensionPaymentDue, ref int rintPKRowJustInserted, 
               ref SqlConnection rcnn, ref SqlTransaction rtrn)
          {
               bool value = true;

               string strSQLStatement = "";

               clsDALPensionPaymentDueParameter objParameters = new clsDALPensionPaymentDueParameter();

               try
               {
                    // No clsConnection or connection string is used here, so the connection's
                    // settings and lifetime belong entirely to the caller.
                    SqlCommand thisCommand = new SqlCommand();

                    thisCommand.CommandType = CommandType.StoredProcedure;
    
                    strSQLStatement = "spInsertPensionPaymentDue";       
    
                    thisCommand.CommandText = strSQLStatement;

                    objParameters.SetParameter(ref thisCommand, vdrPensionPaymentDue, clsEnum.enmSQLOperation.Insert);
                    
                    thisCommand.Connection = rcnn;
                    // SqlCommand requires the transaction to belong to the assigned connection
                    // whenever that connection has a pending transaction; a mismatched or missing
                    // transaction makes ExecuteScalar throw InvalidOperationException.
                    thisCommand.Transaction = rtrn;

                    // There is no finally here: the connection is neither opened nor closed, so it
                    // stays open for the caller's next command and for commit or rollback.
                    rintPKRowJustInserted = (int)thisCommand.ExecuteScalar();
                    
               }  /* END TRY */   
               catch (SqlException exSQL)
               {
                    value = false;
                    throw exSQL;
               }   /* end catch SqlException */
               catch (Exception ex)
               {
                    value = false;
                    throw ex;
               } /* end catch Exception */
               
               // Nothing in this overload lowers value before a normal return, so it returns true
               // whenever it does not throw.
               return value;
          }   /* end InsertRow */
          #endregion

          #region UPDATE METHODS
          /// <summary>
          /// Updates one row through spUpdatePensionPaymentDue on its own connection. It returns
          /// false when the connection-string lookup reports false or the procedure reports zero
          /// rows affected.
          /// </summary>
          public bool UpdateRow(dstPensionPaymentDue.tblPensionPaymentDueRow vdrPensionPaymentDue)
          {
               bool value = true;
               string strSQLStatement = "";
               int intRecsAffected = 0;

               clsDALPensionPaymentDueParameter objParameters = new clsDALPensionPaymentDueParameter();
 
               try
               {
                    clsConnection objClsConnection = new clsConnection();

                    string strConnection = "";
                    value = objClsConnection.GetConnectionString(ref strConnection);
                    
                    SqlConnection thisConnection = new SqlConnection(strConnection);

                    SqlCommand thisCommand = new SqlCommand();

                    thisCommand.CommandType = CommandType.StoredProcedure;
                    
                    strSQLStatement = "spUpdatePensionPaymentDue";

                    thisCommand.CommandText = strSQLStatement;

                    // Same parameter builder as InsertRow, called with the Update operation
                    // instead.
                    objParameters.SetParameter(ref thisCommand, vdrPensionPaymentDue, clsEnum.enmSQLOperation.Update);

                    thisCommand.Connection = thisConnection;

                    thisConnection.Open();

                    try
                    {
                         intRecsAffected = thisCommand.ExecuteNonQuery();

                         // Only a count of exactly 0 gives false; a count of -1 from suppressed
                         // row counts still returns true.
                         if (intRecsAffected == 0)
                         {
                              value = false;
                         }
                    }
                    finally
                    {
                         thisConnection.Close();
                    }
                    
               }   /* END TRY */   
               catch (SqlException exSQL)
               {
                    value = false;
                    throw exSQL;
               }   /* end catch SQLException */
               catch (Exception ex)
               {
                    value = false;
                    throw ex;
               }   /* end catch Exception */
     
               return value;
          }   /* end UpdateRow */

          /// <summary>
          /// Transactional form of UpdateRow: runs on the caller's open connection inside rtrn and
          /// leaves opening, commit, rollback and closing to the caller.
          /// </summary>
          public bool UpdateRow(dstPensionPaymentDue.tblPensionPaymentDueRow vdrPensionPaymentDue, ref SqlConnection rcnn, ref SqlTransaction rtrn)
          {
               bool value = true;
               string strSQLStatement = "";
               int intRecsAffected = 0;

               clsDALPensionPaymentDueParameter objParameters = new clsDALPensionPaymentDueParameter();
 
               try
               {
                    SqlCommand thisCommand = new SqlCommand();

                    thisCommand.CommandType = CommandType.StoredProcedure;
                    
                    strSQLStatement = "spUpdatePensionPaymentDue";

                    thisCommand.CommandText = strSQLStatement;

                    objParameters.SetParameter(ref thisCommand, vdrPensionPaymentDue, clsEnum.enmSQLOperation.Update);

                    thisCommand.Connection = rcnn;
                    thisCommand.Transaction = rtrn;

                    // With no finally block, an exception here leaves rcnn open and rtrn pending,
                    // for the caller to roll back.
                    intRecsAffected = thisCommand.ExecuteNonQuery();

                    if (intRecsAffected == 0)
                    {
                         value = false;
                    }
                    
               }   /* END TRY */   
               catch (SqlException exSQL)
               {
                    value = false;
                    throw exSQL;
               }   /* end catch SQLException */
               catch (Exception ex)
               {
                    value = false;
                    throw ex;
               }   /* end catch Exception */
     
               return value;
          }   /* end UpdateRow */
          #endregion

          #region CUSTOM SELECT METHODS
          /// <summary>
          /// Loads all rows that spSelectByFKForPensionPaymentDueByGroup returns for vintFK. It
          /// returns false when the lookup reports false or the table holds no rows afterwards.
          /// </summary>
          public bool SelectByFKGroup(int vintFK, ref dstPensionPaymentDue.tblPensionPaymentDueDataTable rdtPensionPaymentDue)
          {
               bool value = true;
               string strSQLStatement = "";

               try
               {
                    clsConnection objClsConnection = new clsConnection();

                    string strConnection = "";
                    value = objClsConnection.GetConnectionString(ref strConnection);

                    SqlConnection thisConnection = new SqlConnection(strConnection);

                    SqlCommand thisCommand = new SqlCommand();
 
                    thisCommand.CommandType = CommandType.StoredProcedure;
   
                    strSQLStatement = "spSelectByFKForPensionPaymentDueByGroup";
    
                    thisCommand.CommandText = strSQLStatement;

                    // Bound as @lngFK rather than @lngPK; the name must match the procedure's
                    // declared parameter.
                    thisCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    thisCommand.Connection = thisConnection;

                    thisConnection.Open();

                    try
                    {
                         rdtPensionPaymentDue.Load(thisCommand.ExecuteReader());

                         // Because the check counts the whole table, loading two foreign-key
                         // values in turn into one table returns true for the second call even if
                         // it matched nothing.
                         if (rdtPensionPaymentDue.Rows.Count == 0)
                         {
                              value = false;
                         }
                    }
                    finally
                    {
                         thisConnection.Close();
                    }
          
               }   /* END TRY */   
               catch (SqlException exSQL)
               {
                    value = false;
                    throw exSQL;
               }   /* end catch SQLException */
               catch (Exception ex)
               {
                    value = false;
                    throw ex;
               }   /* end catch Exception */
     
               return value;
          }   /* end SelectByFKGroup */

          /// <summary>
          /// Same as SelectByFKGroup, but runs spSelectByFKForPensionPaymentDueByBeneficiary, so
          /// that procedure decides which rows match vintFK.
          /// </summary>
          public bool SelectByFKBeneficiary(int vintFK, ref dstPensionPaymentDue.tblPensionPaymentDueDataTable rdtPensionPaymentDue)
          {
               bool value = true;
               string strSQLStatement = "";

               try
               {
                    clsConnection objClsConnection = new clsConnection();

                    string strConnection = "";
                    value = objClsConnection.GetConnectionString(ref strConnection);

                    SqlConnection thisConnection = new SqlConnection(strConnection);

                    SqlCommand thisCommand = new SqlCommand();
 
                    thisCommand.CommandType = CommandType.StoredProcedure;
   
                    strSQLStatement = "spSelectByFKForPensionPaymentDueByBeneficiary";
    
                    thisCommand.CommandText = strSQLStatement;

                    thisCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    thisCommand.Connection = thisConnection;

                    thisConnection.Open();

                    try
                    {
                         // Rows from this call join any already in the table, so results of both
                         // foreign-key selects can be gathered in one table by calling each in
                         // turn.
                         rdtPensionPaymentDue.Load(thisCommand.ExecuteReader());

                         if (rdtPensionPaymentDue.Rows.Count == 0)
                         {
                              value = false;
                         }
                    }
                    finally
                    {
                         thisConnection.Close();
                    }
          
               }   /* END TRY */   
               catch (SqlException exSQL)
               {
                    value = false;
                    throw exSQL;
               }   /* end catch SQLException */
               catch (Exception ex)
               {
                    value = false;
                    throw ex;
               }   /* end catch Exception */
     
               return value;
          }   /* end SelectByFKBeneficiary */
          #endregion

          #region CUSTOM DELETE METHODS
          /// <summary>
          /// Deletes, through spDeleteByFKForPensionPaymentDueByGroup, the rows the procedure
          /// matches for vintFK. It returns false when the lookup reports false or nothing was
          /// removed.
          /// </summary>
          public bool DeleteByFKGroup(int vintFK)
          {
               bool value = true;

               string strSQLStatement = "";
               int intRecsAffected = 0;

               try
               {
                    clsConnection objClsConnection = new clsConnection();

                    string strConnection = "";
                    value = objClsConnection.GetConnectionString(ref strConnection);

                    SqlConnection thisConnection = new SqlConnection(strConnection);

                    SqlCommand thisCommand = new SqlCommand();

                    thisCommand.CommandType = CommandType.StoredProcedure;
                 
                    strSQLStatement = "spDeleteByFKForPensionPaymentDueByGroup";       

                    thisCommand.CommandText = strSQLStatement;

                    thisCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    thisCommand.Connection = thisConnection;

                    thisConnection.Open();

                    try
                    {
                         intRecsAffected = thisCommand.ExecuteNonQuery();

                         // For instance, three rows removed yields 3 and true; a value with no
                         // matching rows yields 0 and false, without any exception.
                         if (intRecsAffected == 0)
                         {
                              value = false;
                         }
                    }
                    finally
                    {
                         thisConnection.Close();
                    }
                    
               }  /* END TRY */   
               catch (SqlException exSQL)
               {
                    value = false;
                    throw exSQL;
               }   /* end catch SqlException */
               catch (Exception ex)
               {
                    value = false;
                    throw ex;
               } /* end catch Exception */
               
               return value;
          }   /* end DeleteByFKGroup */

          public bool DeleteByFKBeneficiary(int vintFK)
          {
               bool value = true;

               string strSQLStatement = "";
               int intRecsAffected = 0;

               try
               {
                    clsConnection objClsConnection = new clsConnection();

                    string strConnection = "";
                    value = objClsConnection.GetConnectionString(ref strConnection);

                    SqlConnection thisConnection = new SqlConnection(strConnection);

                    SqlCommand thisCommand = new SqlCommand();

                    thisCommand.CommandType = CommandType.StoredProcedure;
                 
                    strSQLStatement = "spDeleteByFKForPensionPaymentDueByBeneficiary";       

                    thisCommand.CommandText = strSQLStatement;

                    thisCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    thisCommand.Connection = thisConnection;

                    thisConnection.Open();

                    try
                    {
                         intRecsAffected = thisCommand.ExecuteNonQuery();

                         if (intRecsAffected == 0)
                         {
                              value = false;
                         }
                    }
                    finally
                    {
                         // Closes even when ExecuteNonQuery throws, so a failed delete does not
                         // leave the connection open while the exception propagates.
                         thisConnection.Close();
                    }
                    
               }  /* END TRY */   
               catch (SqlException exSQL)
               {
                    value = false;
                    throw exSQL;
               }   /* end catch SqlException */
               catch (Exception ex)
               {
                    value = false;
                    throw ex;
               } /* end catch Exception */
               
               return value;
          }   /* end DeleteByFKBeneficiary */
          #endregion
     }
}
