/*
 * Reads and writes selection-key rows through stored procedures, either by primary key or filtered
 * by a user foreign key and an operation. The standalone methods get a connection string from
 * clsConnection, open a private SqlConnection per call and close it afterwards. The insert and
 * update overloads run on the caller's open connection and transaction instead. Row values for
 * insert and update go through clsDALSelectionKeyParameter.SetParameter. Exceptions are rethrown,
 * while false means GetConnectionString returned false or the procedure returned or affected no
 * rows.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;
using GalneRen.Payroll;

namespace DORVAVO
{
	/// <summary>
	/// Summary description for clsDALSelectionKey.
	/// </summary>
	///
	public class clsDALSelectionKey
	{

		//------------------------  Select methods ----------------------------

        public Boolean SelectRow(int vintPK, ref dstSelectionKey.tblSelectionKeyDataTable rdtSelectionKey)
		{
			// Set from GetConnectionString's result and later only cleared, never set back to
			// true, so both that lookup and a non-empty result are needed for true.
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
                strProcName = "spSelect1SelectionKey";
				cmd.CommandText = strProcName;
				// For example SelectRow(7, ref dt) sends @lngPK = 7 to spSelect1SelectionKey.
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = dcn;
				dcn.Open();

				// The reader's rows are merged into the caller's table in place, and the following
				// count covers all rows the table now holds.
				rdtSelectionKey.Load(cmd.ExecuteReader());

				if (rdtSelectionKey.Rows.Count == 0)
				{
					blnSuccess = false;
				}
				dcn.Close();
			}
			catch (SqlException ex)
			{
				blnSuccess = false;
				// Failures propagate as exceptions, not as a false return.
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

        public Boolean SelectRows(ref dstSelectionKey.tblSelectionKeyDataTable rdtSelectionKey)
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
                strProcName = "spSelectAllSelectionKey";
				cmd.CommandText = strProcName;
				cmd.Connection = dcn;
				dcn.Open();

				// An empty result from spSelectAllSelectionKey yields false without an exception.
				rdtSelectionKey.Load(cmd.ExecuteReader());
				if (rdtSelectionKey.Rows.Count == 0)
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
                strProcName = "spDelete1SelectionKey";
				cmd.CommandText = strProcName;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = dcn;
				dcn.Open();

				// Only a count of exactly 0 is treated as failure, so an unknown key returns false
				// instead of throwing.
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
                strProcName = "spDeleteAllSelectionKey";
				cmd.CommandText = strProcName;
				cmd.Connection = dcn;
				dcn.Open();

				intTemp = cmd.ExecuteNonQuery();

				// False means nothing was deleted, for example when the table was already empty.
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
        public Boolean InsertRow(dstSelectionKey.tblSelectionKeyRow vdrSelectionKey, ref int rintPKRowJustInserted)
		{
			Boolean blnSuccess = true;
			String strProcName = "";
            String strConnectionString = "";
			clsDALSelectionKeyParameter pobjSetPara = new clsDALSelectionKeyParameter();

			try
			{
				clsConnection cnn = new clsConnection();
				// No later step changes blnSuccess, so the return value is this lookup's result
				// unless the insert throws.
				blnSuccess = cnn.GetConnectionString(ref strConnectionString);

				SqlConnection dcn = new SqlConnection(strConnectionString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strProcName = "spInsertSelectionKey";
				cmd.CommandText = strProcName;

				pobjSetPara.SetParameter(ref cmd, vdrSelectionKey, clsEnum.enmSQLOperation.Insert);

                //'------------ Execute the stored procedure  ---------
				cmd.Connection = dcn;
				dcn.Open();

                // The procedure must select the new key as an int. The cast unboxes the value, so
                // null, DBNull or another numeric type throws and rintPKRowJustInserted is left
                // unchanged.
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
        public Boolean InsertRow(dstSelectionKey.tblSelectionKeyRow vdrSelectionKey, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			// This overload uses the caller's open connection and its transaction and does not
			// close anything. Commit or rollback belongs to the caller, so this insert can be
			// grouped with other statements.
			Boolean blnSuccess = true;
			String strProcName = "";
			clsDALSelectionKeyParameter pobjSetPara = new clsDALSelectionKeyParameter();

			try
			{

				SqlCommand cmd = new System.Data.SqlClient.SqlCommand();
				cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strProcName = "spInsertSelectionKey"; 
				cmd.CommandText = strProcName;

				pobjSetPara.SetParameter(ref cmd, vdrSelectionKey, clsEnum.enmSQLOperation.Insert);

				//'------------ Execute the stored procedure  ---------
				cmd.Connection = rcnn;
				// A command on a connection with an active local transaction must carry it, or
				// SqlClient throws InvalidOperationException when it executes.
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
        public Boolean UpdateRow(dstSelectionKey.tblSelectionKeyRow vdrSelectionKey)
		{
			Boolean blnSuccess = true;
			String strProcName = "";
            String strConnectionString = "";
            int intTemp = 0;

			clsDALSelectionKeyParameter pobjSetPara = new clsDALSelectionKeyParameter();

			try
			{
				clsConnection cnn = new clsConnection();
				blnSuccess = cnn.GetConnectionString(ref strConnectionString);

				SqlConnection dcn = new SqlConnection(strConnectionString);
				SqlCommand cmd = new SqlCommand();

				cmd.CommandType = System.Data.CommandType.StoredProcedure;
                strProcName = "spUpdateSelectionKey";
				cmd.CommandText = strProcName;

                pobjSetPara.SetParameter(ref cmd, vdrSelectionKey, clsEnum.enmSQLOperation.Update);

                //'------------ Execute the stored procedure  ---------
				cmd.Connection = dcn;
				dcn.Open();
				// Zero affected rows means no row was updated, and the method returns false.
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
        public Boolean UpdateRow(dstSelectionKey.tblSelectionKeyRow vdrSelectionKey, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			// Returns false only when the procedure reports 0 affected rows. A database error
			// throws, and the open transaction is left for the caller to roll back.
			Boolean blnSuccess = true;
			String strProcName = "";
            int intTemp = 0;

			clsDALSelectionKeyParameter pobjSetPara = new clsDALSelectionKeyParameter();

			try
			{

				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spUpdateSelectionKey";
                cmd.CommandText = strProcName;

				pobjSetPara.SetParameter(ref cmd, vdrSelectionKey, clsEnum.enmSQLOperation.Update);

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

        //------------------------ FK and others filed ------------------

        public Boolean SelectByFKUser(int vintFK, ref dstSelectionKey.tblSelectionKeyDataTable rdtSelectionKey)
        {
            //This method used to select SelectionKey with FK from User
            //just for SelectionKeyByUser database

			Boolean blnSuccess = true;
			// Uses the same pattern as SelectRow, but filters with @lngFK instead of the primary
			// key.
			String strProcName = "";
            String strConnectionString = "";

			try
			{
				clsConnection cnn = new clsConnection();
				blnSuccess = cnn.GetConnectionString(ref strConnectionString);

				SqlConnection dcn = new SqlConnection(strConnectionString);
				SqlCommand cmd = new SqlCommand();

				cmd.CommandType = CommandType.StoredProcedure;
                strProcName = "spSelectByFKForSelectionKeyByUser";
				cmd.CommandText = strProcName;
                cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

				cmd.Connection = dcn;
				dcn.Open();

				// All rows for the user are merged into the caller's table; a user with no
				// selection keys gives false, not an exception.
				rdtSelectionKey.Load(cmd.ExecuteReader());

				if (rdtSelectionKey.Rows.Count == 0)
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

        /// <summary>
        /// Deletes every selection key linked to the given user foreign key through
        /// spDeleteByFKForSelectionKeyByUser.
        /// </summary>
        public Boolean DeleteByFKUser(int vintFK)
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
                strProcName = "spDeleteByFKForSelectionKeyByUser";
                cmd.CommandText = strProcName;
                cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

                cmd.Connection = dcn;
				dcn.Open();

				intTemp = cmd.ExecuteNonQuery();

				// False here means the user had no rows to delete; this is not treated as an
				// error.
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

        /// <summary>
        /// Narrows the delete to one user and one selection operation, passing both values to the
        /// procedure.
        /// </summary>
        public Boolean DeleteByFKUserAndOperation(int vintFK, GalneRen.Payroll.Enums.SelectionOperation vintenmOperation)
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
                strProcName = "spxDeleteByFKForSelectionKeyByUserAndOperation";
                cmd.CommandText = strProcName;
                cmd.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
                // The enum value is passed as an Int parameter, so the procedure receives the
                // operation's numeric value.
                cmd.Parameters.Add("@lngOperation", System.Data.SqlDbType.Int).Value = vintenmOperation;

                cmd.Connection = dcn;
				dcn.Open();

				intTemp =  cmd.ExecuteNonQuery();

				// If no row matches both the user and the operation, the method returns false.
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
	}
}
