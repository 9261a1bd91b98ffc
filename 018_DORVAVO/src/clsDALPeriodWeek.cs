/*
 * Runs stored procedures against one table through ADO.NET. Reads fill a typed
 * tblPeriodWeekDataTable, and writes return rows-affected or new-key results. Each standalone
 * method gets a connection string from clsConnection, opens a fresh SqlConnection, runs a single
 * procedure and closes the connection in a finally block. The class keeps no fields, so calls
 * never depend on one another. The insert and update overloads that take rcnn and rtrn run on the
 * caller's already open connection inside the caller's transaction and never open or close it.
 * Insert and update parameters come from clsDALPeriodWeekParameter.SetParameter, and key and
 * foreign-key calls bind one int parameter by name.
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
     /// Stateless: each call builds its own connection and command, so calls may come in any order.
     /// </summary>
     public class clsDALPeriodWeek
     {
          #region SELECT METHODS
          /// <summary>
          /// Fills rdtPeriodWeek with the row whose key is vintPK via spSelect1PeriodWeek. It
          /// returns false when the connection-string lookup reports false or the table is empty
          /// afterwards, and it rethrows any error.
          /// </summary>
          public bool SelectRow(int vintPK, ref dstPeriodWeek.tblPeriodWeekDataTable rdtPeriodWeek)
          {
               bool value = true;
               string strSQLStatement = "";

               try
               {
                    clsConnection objClsConnection = new clsConnection();

                    string strConnection = "";
                    // The lookup's result seeds the return value; later steps can only turn it to
                    // false.
                    value = objClsConnection.GetConnectionString(ref strConnection);

                    SqlConnection thisConnection = new SqlConnection(strConnection);

                    SqlCommand thisCommand = new SqlCommand();
 
                    thisCommand.CommandType = CommandType.StoredProcedure;
   
                    strSQLStatement = "spSelect1PeriodWeek";
    
                    thisCommand.CommandText = strSQLStatement;

                    // Binds by name, so @lngPK must match the procedure's parameter; for vintPK =
                    // 7 the procedure receives @lngPK = 7.
                    thisCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                    thisCommand.Connection = thisConnection;

                    // Opened before the inner try so the finally only closes a connection that
                    // actually opened.
                    thisConnection.Open();
                    try
                    {

                        // Load adds to the caller's table rather than replacing its contents, so a
                        // caller wanting only this row must pass an empty table.
                        rdtPeriodWeek.Load(thisCommand.ExecuteReader());
                    
                        // Checks the table's total row count, so rows already present before the
                        // call keep the result true.
                        if (rdtPeriodWeek.Rows.Count == 0)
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
                    // The SqlException handler must stay before the Exception one, because
                    // SqlException derives from Exception and the reverse order does not compile;
                    // both handlers rethrow.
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
          /// Loads every row of spSelectAllPeriodWeek into the caller's table; false only when the
          /// lookup reports false or the table is still empty.
          /// </summary>
          public bool SelectRows(ref dstPeriodWeek.tblPeriodWeekDataTable rdtPeriodWeek)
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
 
                    strSQLStatement = "spSelectAllPeriodWeek";
 
                    thisCommand.CommandText = strSQLStatement;

     
                    thisCommand.Connection = thisConnection;

                    thisConnection.Open();
                    try
                    {

                        // With no parameters bound, the procedure's whole result set is appended
                        // to rdtPeriodWeek.
                        rdtPeriodWeek.Load(thisCommand.ExecuteReader());
                    
                        if (rdtPeriodWeek.Rows.Count == 0)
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
          /// Deletes the row with key vintPK via spDelete1PeriodWeek; false when the lookup reports
          /// false or zero rows were affected.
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
                    

                    strSQLStatement = "spDelete1PeriodWeek";       

                    thisCommand.CommandText = strSQLStatement;

                    thisCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
                    thisCommand.Connection = thisConnection;

                    thisConnection.Open();

                    try
                    {
                         intRecsAffected = thisCommand.ExecuteNonQuery();

                         // Zero affected rows, for example a key that matches nothing, gives false
                         // without an exception; a count of -1 from suppressed row counts gives
                         // true.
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
          /// Returns false when spDeleteAllPeriodWeek reports zero rows affected, which includes
          /// running it when there is nothing to delete.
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
                    

                    strSQLStatement = "spDeleteAllPeriodWeek";       

                    thisCommand.CommandText = strSQLStatement;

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
          /// Inserts the row through spInsertPeriodWeek on a fresh connection and sets
          /// rintPKRowJustInserted from the procedure's scalar result; insert failures arrive as
          /// exceptions, not as false.
          /// </summary>
          public bool InsertRow(dstPeriodWeek.tblPeriodWeekRow vdrPeriodWeek, ref int rintPKRowJustInserted)
          {
               bool value = true;

               string strSQLStatement = "";

               clsDALPeriodWeekParameter objParameters = new clsDALPeriodWeekParameter();

               try
               {
                    clsConnection objClsConnection = new clsConnection();

                    string strConnection = "";
                    value = objClsConnection.GetConnectionString(ref strConnection);
                    
                    SqlConnection thisConnection = new SqlConnection(strConnection);

                    SqlCommand thisCommand = new SqlCommand();

                    thisCommand.CommandType = CommandType.StoredProcedure;
    
                    strSQLStatement = "spInsertPeriodWeek";       
    
                    thisCommand.CommandText = strSQLStatement;

                    // The command goes by ref to SetParameter with vdrPeriodWeek and the Insert
                    // operation; this method adds no parameters itself.
                    objParameters.SetParameter(ref thisCommand, vdrPeriodWeek, clsEnum.enmSQLOperation.Insert);
                    
                    thisCommand.Connection = thisConnection;

                    thisConnection.Open();

                    try
                    {
                         // Unboxing with (int) works only when the first column of the first row
                         // is a boxed int; a null or non-int value throws, and
                         // rintPKRowJustInserted keeps the caller's value.
                         rintPKRowJustInserted = (int)thisCommand.ExecuteScalar();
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
          }   /* end InsertRow */

          /// <summary>
          /// Transactional insert that uses the caller's rcnn and rtrn, which must already be open
          /// and begun. It never closes the connection, so commit or rollback stays with the
          /// caller.
          /// </summary>
          public bool InsertRow(dstPeriodWeek.tblPeriodWeekRow vdrPeriodWeek, ref int rintPKRowJustInserted, 
               ref SqlConnection rcnn, ref SqlTransaction rtrn)
          {
               bool value = true;

               string strSQLStatement = "";

               clsDALPeriodWeekParameter objParameters = new clsDALPeriodWeekParameter();

               try
               {
                    SqlCommand thisCommand = new SqlCommand();

                    thisCommand.CommandType = CommandType.StoredProcedure;
    
                    strSQLStatement = "spInsertPeriodWeek";       
    
                    thisCommand.CommandText = strSQLStatement;

                    objParameters.SetParameter(ref thisCommand, vdrPeriodWeek, clsEnum.enmSQLOperation.Insert);
                    
                    thisCommand.Connection = rcnn;
                    // The transaction must belong to rcnn; a mismatch, or leaving it unset while
                    // rcnn has a pending transaction, makes execution throw
                    // InvalidOperationException.
                    thisCommand.Transaction = rtrn;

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
               
               // No path in this overload lowers value before a normal return, so it returns true
               // whenever it does not throw.
               return value;
          }   /* end InsertRow */
          #endregion

          #region UPDATE METHODS
          /// <summary>
          /// Updates one row through spUpdatePeriodWeek on a fresh connection; false when the
          /// lookup reports false or no rows changed.
          /// </summary>
          public bool UpdateRow(dstPeriodWeek.tblPeriodWeekRow vdrPeriodWeek)
          {
               bool value = true;
               string strSQLStatement = "";
               int intRecsAffected = 0;

               clsDALPeriodWeekParameter objParameters = new clsDALPeriodWeekParameter();
 
               try
               {
                    clsConnection objClsConnection = new clsConnection();

                    string strConnection = "";
                    value = objClsConnection.GetConnectionString(ref strConnection);
                    
                    SqlConnection thisConnection = new SqlConnection(strConnection);

                    SqlCommand thisCommand = new SqlCommand();

                    thisCommand.CommandType = CommandType.StoredProcedure;
                    
                    strSQLStatement = "spUpdatePeriodWeek";

                    thisCommand.CommandText = strSQLStatement;

                    // Same parameter builder as the inserts, called with the Update operation.
                    objParameters.SetParameter(ref thisCommand, vdrPeriodWeek, clsEnum.enmSQLOperation.Update);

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
          /// Update on the caller's connection and transaction; an exception leaves rcnn open and
          /// rtrn pending, for the caller to roll back.
          /// </summary>
          public bool UpdateRow(dstPeriodWeek.tblPeriodWeekRow vdrPeriodWeek, ref SqlConnection rcnn, ref SqlTransaction rtrn)
          {
               bool value = true;
               string strSQLStatement = "";
               int intRecsAffected = 0;

               clsDALPeriodWeekParameter objParameters = new clsDALPeriodWeekParameter();
 
               try
               {
                    SqlCommand thisCommand = new SqlCommand();

                    thisCommand.CommandType = CommandType.StoredProcedure;
                    
                    strSQLStatement = "spUpdatePeriodWeek";

                    thisCommand.CommandText = strSQLStatement;

                    objParameters.SetParameter(ref thisCommand, vdrPeriodWeek, clsEnum.enmSQLOperation.Update);

                    thisCommand.Connection = rcnn;
                    thisCommand.Transaction = rtrn;

                    intRecsAffected = thisCommand.ExecuteNonQuery();

                    // As in the standalone update, only a count of exactly 0 gives false.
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
          public bool SelectByFKLUTaxYear(int vintFK, ref dstPeriodWeek.tblPeriodWeekDataTable rdtPeriodWeek)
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
   
                    strSQLStatement = "spSelectByFKForPeriodWeekByLUTaxYear";
    
                    thisCommand.CommandText = strSQLStatement;

                    thisCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    thisCommand.Connection = thisConnection;

                    thisConnection.Open();
                    try
                    {

                        rdtPeriodWeek.Load(thisCommand.ExecuteReader());
                    
                        // Rows kept from earlier loads count here, so a reused table can return
                        // true for a value with no matches.
                        if (rdtPeriodWeek.Rows.Count == 0)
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
          }   /* end SelectByFKLUTaxYear */
          #endregion

          #region CUSTOM DELETE METHODS
          /// <summary>
          /// Deletes, through spDeleteByFKForPeriodWeekByLUTaxYear, the rows the procedure matches
          /// for vintFK; false when the lookup reports false or nothing was affected.
          /// </summary>
          public bool DeleteByFKLUTaxYear(int vintFK)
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
                 
                    strSQLStatement = "spDeleteByFKForPeriodWeekByLUTaxYear";       

                    thisCommand.CommandText = strSQLStatement;

                    thisCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

                    thisCommand.Connection = thisConnection;

                    thisConnection.Open();

                    try
                    {
                         intRecsAffected = thisCommand.ExecuteNonQuery();

                         // For example, 12 rows removed gives 12 and true; a value with no rows
                         // gives 0 and false rather than an exception.
                         if (intRecsAffected == 0)
                         {
                              value = false;
                         }
                    }
                    finally
                    {
                         // Closes the connection whether or not ExecuteNonQuery throws, before any
                         // exception moves on to the handlers below.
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
          }   /* end DeleteByFKLUTaxYear */
          #endregion
     }
}
