/*
 * Reads portal pay pension fund rows from SQL Server into a typed view table through stored
 * procedures: one row by key, the rows for one pay, or all rows. Each method gets a connection
 * string from clsConnection, opens its own SqlConnection, runs one procedure and loads the reader
 * into the table the caller passes in. The returned bool says whether that table holds any rows
 * afterwards, and errors from any step reach the caller as exceptions.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets;
using DORVAVO.Datasets.Extended;
namespace DORVAVO
   {
   /// <summary>
   /// Keeps no fields, so each call builds its own connection and command and the methods need no
   /// call order.
   /// </summary>
   public class clsDALPortalPayPensionFund
      {


      /// <summary>
      /// Loads the row whose key equals vintPK through spxSelectPortalPayPensionFund into the
      /// caller's table, filling it in place without assigning a new table to the ref.
      /// </summary>
      public bool SelectRow(int vintPK, ref dstxPortalPayPensionFund.vwPortalPayPensionFundDataTable rdtPortalPayPensionFund)
         {
         bool SelectRowRet = true;

         string strSQL = "";
         string strcon = "";

         try
            {
            clsConnection cls = new clsConnection();

            // The connection-string result seeds the return value; the row check below can only
            // turn it to false, never back to true.
            SelectRowRet = cls.GetConnectionString(ref strcon);

            SqlConnection con = new SqlConnection(strcon);
            SqlCommand cmd = new SqlCommand();

            cmd.CommandType = System.Data.CommandType.StoredProcedure;

            strSQL = "spxSelectPortalPayPensionFund";
            cmd.CommandText = strSQL;

            cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

            cmd.Connection = con;
            con.Open();
            // Load keeps rows the table already held, so the count below includes them: a table
            // holding 2 rows before a call that matches nothing still returns true.
            rdtPortalPayPensionFund.Load(cmd.ExecuteReader());

            if (rdtPortalPayPensionFund.Rows.Count == 0)
               {
               SelectRowRet = false;
               }
            con.Close();
            }
         catch (SqlException)
            {
            // Both catch blocks rethrow, so a caller gets the exception and never a false return
            // for a failure.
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


      public bool SelectRowByPay(int vintFK, ref dstxPortalPayPensionFund.vwPortalPayPensionFundDataTable rdtPortalPayPensionFund)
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

            strSQL = "spxSelectPortalPayPensionFundByPay";
            cmd.CommandText = strSQL;

            cmd.Parameters.Add("@lngFKPay", SqlDbType.Int).Value = vintFK;

            cmd.Connection = con;
            con.Open();
            rdtPortalPayPensionFund.Load(cmd.ExecuteReader());

            if (rdtPortalPayPensionFund.Rows.Count == 0)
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



      /// <summary>
      /// Takes no filter and loads whatever spxSelectPortalPayPensionFundAll returns; false means
      /// the table is still empty after loading.
      /// </summary>
      public bool SelectRows(ref dstxPortalPayPensionFund.vwPortalPayPensionFundDataTable rdtPortalPayPensionFund)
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

            strSQL = "spxSelectPortalPayPensionFundAll";
            cmd.CommandText = strSQL;

            cmd.Connection = con;
            con.Open();
            rdtPortalPayPensionFund.Load(cmd.ExecuteReader());

            if (rdtPortalPayPensionFund.Rows.Count == 0)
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
