/*
 * Loads portal pay sick rows from SQL Server stored procedures into a typed view table: one row by
 * key, the rows for one pay, or all rows. Every method follows the same path. It takes a
 * connection string from clsConnection, creates a fresh connection and stored-procedure command,
 * and loads the reader into the table passed by ref. A row count then decides the returned bool.
 * Exceptions from any step propagate to the caller.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets;
using DORVAVO.Datasets.Extended;
namespace DORVAVO
   {
   /// <summary>
   /// Holds no state; every method creates and opens its own connection.
   /// </summary>
   public class clsDALPortalPaySick
      {


      public bool SelectRow(int vintPK, ref dstxPortalPaySick.vwPortalPaySickDataTable rdtPortalPaySick)
         {
         bool SelectRowRet = true;

         string strSQL = "";
         string strcon = "";

         try
            {
            clsConnection cls = new clsConnection();

            // A false result from GetConnectionString stays false even when rows load, because the
            // later check only ever clears the flag.
            SelectRowRet = cls.GetConnectionString(ref strcon);

            SqlConnection con = new SqlConnection(strcon);
            SqlCommand cmd = new SqlCommand();

            cmd.CommandType = System.Data.CommandType.StoredProcedure;

            strSQL = "spxSelectPortalPaySick";
            cmd.CommandText = strSQL;

            cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

            cmd.Connection = con;
            con.Open();
            // Rows are added to the existing table object, and any rows it held before remain in
            // it.
            rdtPortalPaySick.Load(cmd.ExecuteReader());

            // Counts every row in the table, including rows from before the call, so true only
            // means the table is not empty.
            if (rdtPortalPaySick.Rows.Count == 0)
               {
               SelectRowRet = false;
               }
            con.Close();
            }
         catch (SqlException)
            {
            SelectRowRet = false;
            throw;
            }
         catch (Exception)
            {
            SelectRowRet = false;
            throw;
            }
         return SelectRowRet;

         }


      public bool SelectRowByPay(int vintFK, ref dstxPortalPaySick.vwPortalPaySickDataTable rdtPortalPaySick)
         {
         bool SelectRowRet = true;

         string strSQL = "";
         string strcon = "";

         try
            {
            clsConnection cls = new clsConnection();

            SelectRowRet = cls.GetConnectionString(ref strcon);

            SqlConnection con = new SqlConnection(strcon);
            SqlCommand cmd = new SqlCommand();

            cmd.CommandType = System.Data.CommandType.StoredProcedure;

            strSQL = "spxSelectPortalPaySickByPay";
            cmd.CommandText = strSQL;

            cmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = vintFK;

            cmd.Connection = con;
            con.Open();
            rdtPortalPaySick.Load(cmd.ExecuteReader());

            if (rdtPortalPaySick.Rows.Count == 0)
               {
               SelectRowRet = false;
               }
            con.Close();
            }
         catch (SqlException)
            {
            SelectRowRet = false;
            // The rethrow means callers see the original exception and must catch it themselves.
            throw;
            }
         catch (Exception)
            {
            SelectRowRet = false;
            throw;
            }
         return SelectRowRet;

         }



      /// <summary>
      /// Runs spxSelectPortalPaySickAll without parameters; an empty result leaves the table
      /// unchanged and returns false.
      /// </summary>
      public bool SelectRows(ref dstxPortalPaySick.vwPortalPaySickDataTable rdtPortalPaySick)
         {
         bool SelectRowRet = true;

         string strSQL = "";
         string strcon = "";

         try
            {
            clsConnection cls = new clsConnection();

            SelectRowRet = cls.GetConnectionString(ref strcon);

            SqlConnection con = new SqlConnection(strcon);
            SqlCommand cmd = new SqlCommand();

            cmd.CommandType = System.Data.CommandType.StoredProcedure;

            strSQL = "spxSelectPortalPaySickAll";
            cmd.CommandText = strSQL;

            cmd.Connection = con;
            con.Open();
            rdtPortalPaySick.Load(cmd.ExecuteReader());

            if (rdtPortalPaySick.Rows.Count == 0)
               {
               SelectRowRet = false;
               }
            con.Close();
            }
         catch (SqlException)
            {
            SelectRowRet = false;
            throw;
            }
         catch (Exception)
            {
            SelectRowRet = false;
            throw;
            }
         return SelectRowRet;

         }
      }
   }
