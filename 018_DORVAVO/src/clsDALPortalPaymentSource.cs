/*
 * Reads portal pension fund and payment source rows from SQL Server stored procedures into typed
 * view tables. Two methods read pension-fund rows, either by key or all of them. The other three
 * read payment-source rows in a given portal row status: across all companies, for one company, or
 * through a third procedure that takes only the status. Each method takes its connection string
 * from clsConnection, opens its own connection, runs one procedure, loads the reader into the
 * caller's table and returns whether that table holds any rows. Exceptions are rethrown to the
 * caller.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using GalneRen;
using DORVAVO.Datasets;
using DORVAVO.Datasets.Extended;

namespace DORVAVO
   {
   /// <summary>
   /// Keeps no fields; each method is independent and builds its own connection and command per
   /// call.
   /// </summary>
   public class clsDALPortalPaymentSource
      {

      /// <summary>
      /// Loads the pension-fund row for vintPK through spxSelectPortalPensionFund into the caller's
      /// pension-fund table.
      /// </summary>
      public bool SelectRow(int vintPK, ref dstxPortalPensionFund.vwPortalPensionFundDataTable rdtPortalPensionFund)
         {
         bool SelectRowRet = true;

         string strSQL = "";
         string strcon = "";

         try
            {
            clsConnection cls = new clsConnection();

            // The return value starts as the connection-string result and is only lowered to false
            // later, never raised.
            SelectRowRet = cls.GetConnectionString(ref strcon);

            SqlConnection con = new SqlConnection(strcon);
            SqlCommand cmd = new SqlCommand();

            cmd.CommandType = System.Data.CommandType.StoredProcedure;

            strSQL = "spxSelectPortalPensionFund";
            cmd.CommandText = strSQL;

            cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

            cmd.Connection = con;
            con.Open();
            // Load adds to rows already in the table, so reusing a filled table makes the row
            // check count old rows as well.
            rdtPortalPensionFund.Load(cmd.ExecuteReader());

            if (rdtPortalPensionFund.Rows.Count == 0)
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
      /// Loads every row spxSelectPortalPensionFundAll returns; false means no rows are in the
      /// table afterwards.
      /// </summary>
      public bool SelectRows(ref dstxPortalPensionFund.vwPortalPensionFundDataTable rdtPortalPensionFund)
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

            strSQL = "spxSelectPortalPensionFundAll";
            cmd.CommandText = strSQL;

            cmd.Connection = con;
            con.Open();
            rdtPortalPensionFund.Load(cmd.ExecuteReader());

            if (rdtPortalPensionFund.Rows.Count == 0)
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
      /// Selects payment-source rows for one company in the given portal row status via
      /// spxSelectPortalPaymentSourcePendingUploadByCompany; both values go to the procedure as int
      /// parameters.
      /// </summary>
      public bool SelectRowsPendingUploadByFKPortalCompany(GalneRen.Portal.Enums.PortalRowStatus enmPortalRowStatus, 
         int vlngFKCompany, ref dstxPortalPaymentSource.vwPortalPaymentSourceDataTable rdtPortalPaymentSource)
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

            strSQL = "spxSelectPortalPaymentSourcePendingUploadByCompany";
            cmd.CommandText = strSQL;

            cmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vlngFKCompany;
            // The status is sent as its numeric enum value, so renumbering PortalRowStatus members
            // changes which rows the procedure matches.
            cmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = (int)enmPortalRowStatus;

            cmd.Connection = con;
            con.Open();
            rdtPortalPaymentSource.Load(cmd.ExecuteReader());

            // True only says the table is non-empty, which also counts rows it held before this
            // call.
            if (rdtPortalPaymentSource.Rows.Count == 0)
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
 

    
      public bool SelectRowsPendingUpload(GalneRen.Portal.Enums.PortalRowStatus enmPortalRowStatus, 
         ref dstxPortalPaymentSource.vwPortalPaymentSourceDataTable rdtPortalPaymentSource)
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

            strSQL = "spxSelectPortalPaymentSourcePendingUpload";
            cmd.CommandText = strSQL;

            // The parameter name must match the one the procedure declares, since stored-procedure
            // parameters bind by name.
            cmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = (int)enmPortalRowStatus;

            cmd.Connection = con;
            con.Open();
            rdtPortalPaymentSource.Load(cmd.ExecuteReader());

            if (rdtPortalPaymentSource.Rows.Count == 0)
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
      /// Sends only the status, as an int, to
      /// spxSelectPortalPaymentSourcePendingUploadWhereParentSent and loads what it returns.
      /// </summary>
      public bool SelectRowsPendingUploadWhereParentSent(GalneRen.Portal.Enums.PortalRowStatus enmPortalRowStatus, 
         ref dstxPortalPaymentSource.vwPortalPaymentSourceDataTable rdtPortalPaymentSource)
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

            strSQL = "spxSelectPortalPaymentSourcePendingUploadWhereParentSent";
            cmd.CommandText = strSQL;

            cmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = (int)enmPortalRowStatus;

            cmd.Connection = con;
            con.Open();
            rdtPortalPaymentSource.Load(cmd.ExecuteReader());

            if (rdtPortalPaymentSource.Rows.Count == 0)
               {
               SelectRowRet = false;
               }
            con.Close();
            }
         catch (SqlException)
            {
            SelectRowRet = false;
            // Rethrowing hands the exception to the caller, which receives no bool for this call.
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
