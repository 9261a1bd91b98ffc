/*
 * Reads and writes report-message rows through named stored procedures, one public method per
 * operation. Each method builds a SqlCommand of type StoredProcedure. The standalone methods get a
 * connection string from clsConnection, open their own SqlConnection and close it after the call.
 * The overloads that take a SqlConnection and SqlTransaction run on the caller's open connection
 * inside the caller's transaction. Insert and update hand the typed row to
 * clsDALReportMessageParameter.SetParameter, which adds the row's values as parameters. Database
 * errors come back as rethrown exceptions, while false means GetConnectionString returned false or
 * the call found or changed no rows.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
	/// <summary>
	/// Summary description for clsDALReportMessage.
	/// </summary>
	///
	public class clsDALReportMessage
	{

		//------------------------  Select methods ----------------------------

        public Boolean SelectRow(int vintPK, ref dstReportMessage.tblReportMessageDataTable rdtReportMessage)
		{
			// Starts true and is then replaced by GetConnectionString's result. After that, only
			// the empty-table check can clear it, and nothing sets it back to true, so a false
			// from GetConnectionString survives even when rows load.
			Boolean blnSuccess = true;
			String strProcName = "";
            String strConnectionString = "";

			try
			{
				clsConnection cnn = new clsConnection();
				blnSuccess = cnn.GetConnectionString(ref strConnectionString);

				SqlConnection dcn = new SqlConnection(strConnectionString);
				SqlCommand cmd = new SqlCommand();

				cmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spSelect1ReportMessage";
				cmd.CommandText = strProcName;
				// The key is sent as @lngPK typed Int; for example SelectRow(42, ref dt) asks
				// spSelect1ReportMessage for the row whose key is 42.
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = dcn;
				dcn.Open();

				// Load fills the caller's table in place from the reader, merging with any rows it
				// already holds, so the count checked next covers the whole table and not only
				// this call's rows.
				rdtReportMessage.Load(cmd.ExecuteReader());

				// An empty table gives false without an exception, so callers must test the return
				// value to detect "not found".
				if (rdtReportMessage.Rows.Count == 0)
				{
					blnSuccess = false;
				}
				dcn.Close();
			}
			catch (SqlException ex)
			{
				blnSuccess = false;
				// Errors reach the caller as exceptions, not as a false return.
				throw ex;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}

        //------------------------  Select methods ----------------------------

        public Boolean SelectRows(ref dstReportMessage.tblReportMessageDataTable rdtReportMessage)
		{
			Boolean blnSuccess = true;
			String strProcName = "";
			String strConnectionString = "";

			try
			{
				clsConnection cnn = new clsConnection();
				blnSuccess = cnn.GetConnectionString(ref strConnectionString);

				SqlConnection dcn = new SqlConnection(strConnectionString);
				SqlCommand cmd = new SqlCommand();

				cmd.CommandType = System.Data.CommandType.StoredProcedure;
                // This procedure takes no parameters; every row it returns is loaded, and an empty
                // result gives false.
                strProcName = "spSelectAllReportMessage";
				cmd.CommandText = strProcName;
				cmd.Connection = dcn;
				dcn.Open();

				rdtReportMessage.Load(cmd.ExecuteReader());
				if (rdtReportMessage.Rows.Count == 0)
				{
					blnSuccess = false;
				}

				dcn.Close();
			}
			catch (SqlException ex)
			{
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}

        //------------------------  Delete methods ----------------------------

        public Boolean DeleteRow(int vintPK)
		{
			Boolean blnSuccess = true;
			String strProcName = "";
			String strConnectionString = "";
            int intTemp = 0;

			try
			{
				clsConnection cnn = new clsConnection();
				blnSuccess = cnn.GetConnectionString(ref strConnectionString);

				SqlConnection dcn = new SqlConnection(strConnectionString);
				SqlCommand cmd = new SqlCommand();

				cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strProcName = "spDelete1ReportMessage";
				cmd.CommandText = strProcName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = dcn;
				dcn.Open();

				// ExecuteNonQuery returns the affected-row count reported for the procedure. Only
				// exactly 0 counts as failure, so deleting a key that does not exist returns false
				// rather than throwing.
				intTemp = cmd.ExecuteNonQuery();

				if (intTemp == 0)
					blnSuccess = false;

				dcn.Close();
			}
			catch (SqlException ex)
			{
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}

		//------------------------  Delete methods ----------------------------

        public Boolean DeleteRows()
		{
			Boolean blnSuccess = true;
			String strProcName = "";
			String strConnectionString = "";
            int intTemp = 0;

			try
			{
				clsConnection cnn = new clsConnection();
				blnSuccess = cnn.GetConnectionString(ref strConnectionString);

				SqlConnection dcn = new SqlConnection(strConnectionString);
				SqlCommand cmd = new SqlCommand();

				cmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spDeleteAllReportMessage";
				cmd.CommandText = strProcName;
				cmd.Connection = dcn;
				dcn.Open();

				intTemp = cmd.ExecuteNonQuery();

				// False here means the procedure reported nothing deleted, for example when the
				// table was already empty.
				if (intTemp == 0)
					blnSuccess = false;

				dcn.Close();
			}
			catch (SqlException ex)
			{
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}

		//------------------------------ Insert ---------------------------------
        public Boolean InsertRow(dstReportMessage.tblReportMessageRow vdrReportMessage, ref int rintPKRowJustInserted)
		{
			Boolean blnSuccess = true;
			String strProcName = "";
            String strConnectionString = "";
			clsDALReportMessageParameter pobjSetPara = new clsDALReportMessageParameter();

			try
			{
				clsConnection cnn = new clsConnection();
				// Nothing after this line changes blnSuccess, so the method returns true whenever
				// the connection-string lookup did and the insert did not throw.
				blnSuccess = cnn.GetConnectionString(ref strConnectionString);

				SqlConnection dcn = new SqlConnection(strConnectionString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strProcName = "spInsertReportMessage";
				cmd.CommandText = strProcName;

				// SetParameter receives the command by ref and adds the row's values to it; it has
				// to run before ExecuteScalar so the procedure receives them.
				pobjSetPara.SetParameter(ref cmd, vdrReportMessage, clsEnum.enmSQLOperation.Insert);

                //'------------ Execute the stored procedure  ---------
				cmd.Connection = dcn;
				dcn.Open();

                // ExecuteScalar returns the first column of the first row the procedure selects,
                // which must be the new key boxed as an int. The cast is an unboxing, so a null,
                // DBNull or other numeric type throws and propagates, and rintPKRowJustInserted is
                // left unchanged.
                rintPKRowJustInserted = (int)(cmd.ExecuteScalar());

				dcn.Close();
			}
			catch (SqlException ex)
			{
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}

        //------------------------------ Insert ---------------------------------
        public Boolean InsertRow(dstReportMessage.tblReportMessageRow vdrReportMessage, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			// This overload fetches no connection string and neither opens nor closes a
			// connection. rcnn must already be open and rtrn must belong to it, and commit or
			// rollback is left to the caller, so several calls can succeed or fail together.
			Boolean blnSuccess = true;
			String strProcName = "";
			clsDALReportMessageParameter pobjSetPara = new clsDALReportMessageParameter();

			try
			{

				SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
				cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strProcName = "spInsertReportMessage"; 
				cmd.CommandText = strProcName;

				pobjSetPara.SetParameter(ref cmd, vdrReportMessage, clsEnum.enmSQLOperation.Insert);

				//'------------ Execute the stored procedure  ---------
				cmd.Connection = rcnn;
				// SqlClient requires a command on a connection with an active local transaction to
				// carry that transaction; without this assignment execution throws
				// InvalidOperationException.
				cmd.Transaction = rtrn;

                rintPKRowJustInserted = (int)(cmd.ExecuteScalar());

			}
			catch (SqlException ex)
			{
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}


        //------------------------------ Update ---------------------------------
        public Boolean UpdateRow(dstReportMessage.tblReportMessageRow vdrReportMessage)
		{
			Boolean blnSuccess = true;
			String strProcName = "";
            String strConnectionString = "";
            int intTemp = 0;

			clsDALReportMessageParameter pobjSetPara = new clsDALReportMessageParameter();

			try
			{
				clsConnection cnn = new clsConnection();
				blnSuccess = cnn.GetConnectionString(ref strConnectionString);

				SqlConnection dcn = new SqlConnection(strConnectionString);
				SqlCommand cmd = new SqlCommand();

				cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strProcName = "spUpdateReportMessage";
				cmd.CommandText = strProcName;

                pobjSetPara.SetParameter(ref cmd, vdrReportMessage, clsEnum.enmSQLOperation.Update);

                //'------------ Execute the stored procedure  ---------
				cmd.Connection = dcn;
				dcn.Open();
				// A count of 0 means no row was updated, and the method returns false.
				intTemp = cmd.ExecuteNonQuery();

				if (intTemp == 0)
					blnSuccess = false;

				dcn.Close();
			}
			catch (SqlException ex)
			{
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}

        //------------------------------ Update ---------------------------------
        public Boolean UpdateRow(dstReportMessage.tblReportMessageRow vdrReportMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			// Returns false only when the procedure reports 0 affected rows. A database error
			// throws instead, and the transaction stays open for the caller to roll back.
			Boolean blnSuccess = true;
			String strProcName = "";
            int intTemp = 0;

			clsDALReportMessageParameter pobjSetPara = new clsDALReportMessageParameter();

			try
			{

				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spUpdateReportMessage";
                cmd.CommandText = strProcName;

				pobjSetPara.SetParameter(ref cmd, vdrReportMessage, clsEnum.enmSQLOperation.Update);

				//'------------ Execute the stored procedure  ---------
				cmd.Connection = rcnn;
				cmd.Transaction = rtrn;

                intTemp = cmd.ExecuteNonQuery();
                if (intTemp == 0)
					blnSuccess = false;

			}
            catch (SqlException ex)
            {
                blnSuccess = false;
                throw ex;
            }
            catch (Exception ex)
            {
                blnSuccess = false;
                throw ex;
            }


			return blnSuccess;
		}
	}
}
