/*
 * Wraps the Beneficiary stored procedures for select, insert, update and delete. Most methods open
 * their own SQL Server connection from the string that clsConnection supplies, run one procedure,
 * and close the connection. Select methods append the result set to the caller's typed
 * tblBeneficiary table and report false when the table ends up empty. Update and delete methods
 * report false when the procedure affects no rows. Insert and update fill their parameters through
 * clsDALBeneficiaryParameter.SetParameter, and their overloads that take a connection and
 * transaction run on the caller's open connection without opening or closing it. Every exception
 * caught is rethrown to the caller rather than turned into a false result.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace DORVAVO
{
/// <summary>Class clsDALBeneficiary</summary>

public class clsDALBeneficiary
{
#region Custom Methods

	/// <summary>
	/// Runs spxSelectBeneficiaryByBeneficiary with the text key and appends whatever it returns to
	/// rdtBeneficiary; the caller's table is filled in place.
	/// </summary>
	public bool SelectBeneficiaryByBeneficiary
	(
		string vstrBeneficiary,
		ref Datasets.Standard.dstBeneficiary.tblBeneficiaryDataTable rdtBeneficiary
	)	
	{
		bool blnSuccess = true;
		string strProcName = "";
		string strConnString = "";
		
		
		try
		{
			clsConnection oclsConnection = new clsConnection();
			// The connection-string result seeds the return value, so a false from
			// GetConnectionString stays false even if rows later load; the empty-table check below
			// can only change it to false, never back to true.
			blnSuccess = oclsConnection.GetConnectionString(ref strConnString);
			SqlConnection oConnection = new SqlConnection(strConnString);
			SqlCommand oCommand = new SqlCommand();
			oCommand.CommandType = CommandType.StoredProcedure;

            strProcName = "spxSelectBeneficiaryByBeneficiary";
			oCommand.CommandText = strProcName;

			// The parameter is VarChar with no Size set, so SqlClient sizes it from the string
			// passed in.
			oCommand.Parameters.Add("@strBeneficiary", SqlDbType.VarChar).Value = vstrBeneficiary;
			
			oCommand.Connection = oConnection;
			oConnection.Open();
			// DataTable.Load adds to the rows already in the table, merging on the primary key
			// when one is defined, so pass an empty table if the count check below should reflect
			// only this query.
			rdtBeneficiary.Load(oCommand.ExecuteReader());

			// No match is reported as false, not as an exception; a key with no rows returns false
			// and leaves an empty table empty.
			if (rdtBeneficiary.Rows.Count == 0)
			{
				blnSuccess = false;
			}
			
			oConnection.Close();

		}
		catch(SqlException exSQL)
		{
			blnSuccess = false;

			// Database errors go back to the caller as exceptions; the method never converts them
			// into a false return.
			throw exSQL;
		}
		catch(Exception ex)
		{
			blnSuccess = false;

			throw ex;
		}
		
		return blnSuccess;
	}
	
	public bool SelectBeneficiaryByPKPay
	(
		int vlngPKPay,
		ref Datasets.Standard.dstBeneficiary.tblBeneficiaryDataTable rdtBeneficiary
	)	
	{
		bool blnSuccess = true;
		string strProcName = "";
		string strConnString = "";
		
		
		try
		{
			clsConnection oclsConnection = new clsConnection();
			blnSuccess = oclsConnection.GetConnectionString(ref strConnString);
			SqlConnection oConnection = new SqlConnection(strConnString);
			SqlCommand oCommand = new SqlCommand();
			oCommand.CommandType = CommandType.StoredProcedure;

            strProcName = "spxSelectBeneficiaryByPKPay";
			oCommand.CommandText = strProcName;

			oCommand.Parameters.Add("@lngPKPay", SqlDbType.Int).Value = vlngPKPay;
			
			oCommand.Connection = oConnection;
			oConnection.Open();
			rdtBeneficiary.Load(oCommand.ExecuteReader());

			if (rdtBeneficiary.Rows.Count == 0)
			{
				blnSuccess = false;
			}
			
			oConnection.Close();

		}
		catch(SqlException exSQL)
		{
			blnSuccess = false;

			throw exSQL;
		}
		catch(Exception ex)
		{
			blnSuccess = false;

			throw ex;
		}
		
		return blnSuccess;
	}
#endregion
	/// <summary>
	/// Loads the row whose primary key is vintPK through spSelect1Beneficiary; given an empty table
	/// on entry, false means no row has that key.
	/// </summary>
	public bool SelectRow
	(
		int vintPK,
		ref Datasets.Standard.dstBeneficiary.tblBeneficiaryDataTable rdtBeneficiary
	)	
	{
		bool blnSuccess = true;
		string strProcName = "";
		string strConnString = "";
		
		
		try
		{
			clsConnection oclsConnection = new clsConnection();
			blnSuccess = oclsConnection.GetConnectionString(ref strConnString);
			SqlConnection oConnection = new SqlConnection(strConnString);
			SqlCommand oCommand = new SqlCommand();
			oCommand.CommandType = CommandType.StoredProcedure;

			strProcName = "spSelect1Beneficiary";
			oCommand.CommandText = strProcName;

			oCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
			
			oCommand.Connection = oConnection;
			oConnection.Open();
			rdtBeneficiary.Load(oCommand.ExecuteReader());

			if (rdtBeneficiary.Rows.Count == 0)
			{
				blnSuccess = false;
			}
			
			oConnection.Close();

		}
		catch(SqlException exSQL)
		{
			blnSuccess = false;

			throw exSQL;
		}
		catch(Exception ex)
		{
			blnSuccess = false;

			throw ex;
		}
		
		return blnSuccess;
	}

	/// <summary>
	/// Loads everything spSelectAllBeneficiary returns, with no parameters; false only when the
	/// table is still empty afterwards.
	/// </summary>
	public bool SelectRows
	(
		ref Datasets.Standard.dstBeneficiary.tblBeneficiaryDataTable rdtBeneficiary
	)	
	{
		bool blnSuccess = true;
		string strProcName = "";
		string strConnString = "";
		
		
		try
		{
			clsConnection oclsConnection = new clsConnection();
			blnSuccess = oclsConnection.GetConnectionString(ref strConnString);
			SqlConnection oConnection = new SqlConnection(strConnString);
			SqlCommand oCommand = new SqlCommand();
			oCommand.CommandType = CommandType.StoredProcedure;

			strProcName = "spSelectAllBeneficiary";
			oCommand.CommandText = strProcName;

			oCommand.Connection = oConnection;
			oConnection.Open();
			rdtBeneficiary.Load(oCommand.ExecuteReader());

			if (rdtBeneficiary.Rows.Count == 0)
			{
				blnSuccess = false;
			}
			
			oConnection.Close();

		}
		catch(SqlException exSQL)
		{
			blnSuccess = false;

			throw exSQL;
		}
		catch(Exception ex)
		{
			blnSuccess = false;

			throw ex;
		}
		
		return blnSuccess;
	}

	/// <summary>
	/// Deletes the row with primary key vintPK; the result comes from the affected-row count, not
	/// from reading anything back.
	/// </summary>
	public bool DeleteRow
	(
		int vintPK
	)
	{
		bool blnSuccess = true;
		string strProcName = "";
		string strConnString = "";
		int intRowAffected = 0;
		
		try
		{
			clsConnection oclsConnection = new clsConnection();
			blnSuccess = oclsConnection.GetConnectionString(ref strConnString);
			SqlConnection oConnection = new SqlConnection(strConnString);
			SqlCommand oCommand = new SqlCommand();
			oCommand.CommandType = CommandType.StoredProcedure;

			strProcName = "spDelete1Beneficiary";
			oCommand.CommandText = strProcName;
			oCommand.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

			oCommand.Connection = oConnection;
			oConnection.Open();

			// ExecuteNonQuery returns the rows affected; only an exact 0 becomes false, so
			// deleting a key that no longer exists returns false rather than throwing.
			intRowAffected = oCommand.ExecuteNonQuery();

			if (intRowAffected == 0)
			{
				blnSuccess = false;
			}
						
			oConnection.Close();
		}
		catch(SqlException exSQL)
		{
			blnSuccess = false;

			throw exSQL;
		}
		catch(Exception ex)
		{
			blnSuccess = false;

			throw ex;
		}
		
		return blnSuccess;
	}

	/// <summary>
	/// Removes all rows through spDeleteAllBeneficiary; running it when nothing is left affects 0
	/// rows and returns false.
	/// </summary>
	public bool DeleteRows
	(
	)
	{
		bool blnSuccess = true;
		string strProcName = "";
		string strConnString = "";
		int intRowAffected = 0;
		
		try
		{
			clsConnection oclsConnection = new clsConnection();
			blnSuccess = oclsConnection.GetConnectionString(ref strConnString);
			SqlConnection oConnection = new SqlConnection(strConnString);
			SqlCommand oCommand = new SqlCommand();
			oCommand.CommandType = CommandType.StoredProcedure;

			strProcName = "spDeleteAllBeneficiary";
			oCommand.CommandText = strProcName;

			oCommand.Connection = oConnection;
			oConnection.Open();

			intRowAffected = oCommand.ExecuteNonQuery();

			if (intRowAffected == 0)
			{
				blnSuccess = false;
			}
						
			oConnection.Close();
		}
		catch(SqlException exSQL)
		{
			blnSuccess = false;

			throw exSQL;
		}
		catch(Exception ex)
		{
			blnSuccess = false;

			throw ex;
		}
		
		return blnSuccess;
	}

	/// <summary>
	/// Inserts one row on a connection of its own and hands back the new key through
	/// rintPKRowJustInserted; no row count is checked, so the result is true unless the
	/// connection-string lookup returned false.
	/// </summary>
	public bool InsertRow
	(
		Datasets.Standard.dstBeneficiary.tblBeneficiaryRow vdrBeneficiary,
		ref int rintPKRowJustInserted
	)
	{
		bool blnSuccess = true;
		string strProcName = "";
		string strConnString = "";
		
		clsDALBeneficiaryParameter odaldalParameter = new clsDALBeneficiaryParameter();
		
		try
		{
			clsConnection oclsConnection = new clsConnection();
			blnSuccess = oclsConnection.GetConnectionString(ref strConnString);
			SqlConnection oConnection = new SqlConnection(strConnString);
			SqlCommand oCommand = new SqlCommand();
			oCommand.CommandType = CommandType.StoredProcedure;
			strProcName = "spInsertBeneficiary";

			oCommand.CommandText = strProcName;
			// SetParameter receives the command by ref together with the row and the Insert value,
			// and runs before execution, so whatever parameters it adds are sent with the
			// procedure.
			odaldalParameter.SetParameter(ref oCommand, vdrBeneficiary, clsEnum.enmSQLOperation.Insert);

			oCommand.Connection = oConnection;
			oConnection.Open();
			// ExecuteScalar returns the first column of the first row the procedure yields; the
			// cast needs a boxed int, so a null result or another numeric type such as decimal
			// throws and is rethrown below.
			rintPKRowJustInserted = (int)oCommand.ExecuteScalar();
			oConnection.Close();
		}
		catch(SqlException exSQL)
		{
			blnSuccess = false;

			throw exSQL;

		}
		catch(Exception ex)
		{
			blnSuccess = false;

			throw ex;
		}
		
		return blnSuccess;
	}

	/// <summary>
	/// Transactional overload: it runs on the caller's rcnn inside rtrn and never opens, closes,
	/// commits or rolls back, so the caller must open rcnn, begin rtrn on it, and finish the
	/// transaction afterwards.
	/// </summary>
	public bool InsertRow
	(
		Datasets.Standard.dstBeneficiary.tblBeneficiaryRow vdrBeneficiary,
		ref int rintPKRowJustInserted,
		ref SqlConnection rcnn,
		ref System.Data.SqlClient.SqlTransaction rtrn
	)	
	{
		bool blnSuccess = true;
		string strProcName = "";
		
		clsDALBeneficiaryParameter odaldalParameter = new clsDALBeneficiaryParameter();
		
		try
		{
			SqlCommand oCommand = new SqlCommand();
			oCommand.CommandType = CommandType.StoredProcedure;
			strProcName = "spInsertBeneficiary";
				
			oCommand.CommandText = strProcName;
			odaldalParameter.SetParameter(ref oCommand, vdrBeneficiary, clsEnum.enmSQLOperation.Insert);
			
			oCommand.Connection = rcnn;
			// SqlClient requires a command on a connection with a pending local transaction to
			// carry that transaction; without this line ExecuteScalar throws
			// InvalidOperationException.
			oCommand.Transaction = rtrn;
			rintPKRowJustInserted = (int)oCommand.ExecuteScalar();
		}
		catch(SqlException exSQL)
		{
			blnSuccess = false;

			throw exSQL;

		}
		catch(Exception ex)
		{
			blnSuccess = false;

			throw ex;
		}
		
		return blnSuccess;
	}

	/// <summary>
	/// Runs spUpdateBeneficiary with parameters built from vdrBeneficiary for the Update operation
	/// on a connection of its own; false when the procedure touches no rows.
	/// </summary>
	public bool UpdateRow
	(
		Datasets.Standard.dstBeneficiary.tblBeneficiaryRow vdrBeneficiary
	)
	{
		bool blnSuccess = true;
		string strProcName = "";
		string strConnString = "";
		int intRowAffected = 0;
		
		clsDALBeneficiaryParameter odaldalParameter = new clsDALBeneficiaryParameter();
		
		try
		{
			clsConnection oclsConnection = new clsConnection();
			blnSuccess = oclsConnection.GetConnectionString(ref strConnString);
			SqlConnection oConnection = new SqlConnection(strConnString);
			SqlCommand oCommand = new SqlCommand();
			oCommand.CommandType = CommandType.StoredProcedure;
			strProcName = "spUpdateBeneficiary";

			oCommand.CommandText = strProcName;
			odaldalParameter.SetParameter(ref oCommand, vdrBeneficiary, clsEnum.enmSQLOperation.Update);

			oCommand.Connection = oConnection;
			oConnection.Open();
			intRowAffected = oCommand.ExecuteNonQuery();
			// Only a count of exactly 0 gives false; an update reporting 2 affected rows still
			// returns true.
			if (intRowAffected == 0)
			{
				blnSuccess = false;
			}
			oConnection.Close();
		}
		catch(SqlException exSQL)
		{
			blnSuccess = false;

			throw exSQL;

		}
		catch(Exception ex)
		{
			blnSuccess = false;

			throw ex;
		}
		
		return blnSuccess;
	}
		
	/// <summary>
	/// Same update on the caller's connection and transaction; a false here rolls nothing back, so
	/// the caller decides whether to commit after seeing it.
	/// </summary>
	public bool UpdateRow
	(
		Datasets.Standard.dstBeneficiary.tblBeneficiaryRow vdrBeneficiary,
		ref SqlConnection rcnn,
		ref System.Data.SqlClient.SqlTransaction rtrn
	)
	{
		bool blnSuccess = true;
		string strProcName = "";
		int intRowAffected = 0;
		
		clsDALBeneficiaryParameter odaldalParameter = new clsDALBeneficiaryParameter();
		
		try
		{
			SqlCommand oCommand = new SqlCommand();
			oCommand.CommandType = CommandType.StoredProcedure;
			strProcName = "spUpdateBeneficiary";

			oCommand.CommandText = strProcName;
			odaldalParameter.SetParameter(ref oCommand, vdrBeneficiary, clsEnum.enmSQLOperation.Update);

			oCommand.Connection = rcnn;
			oCommand.Transaction = rtrn;
			// Enlisting the command in rtrn keeps this write inside the caller's unit of work, so
			// a later rollback by the caller undoes it.
			intRowAffected = oCommand.ExecuteNonQuery();
			if (intRowAffected == 0)
			{
				blnSuccess = false;
			}
		}
		catch(SqlException exSQL)
		{
			blnSuccess = false;

			throw exSQL;
		}
		catch(Exception ex)
		{
			blnSuccess = false;

			throw ex;
		}
		
		return blnSuccess;
	}
	/// <summary>
	/// Loads the rows spSelectByFKForBeneficiaryByBankAccount returns for foreign key vintFK; false
	/// when the table is empty afterwards.
	/// </summary>
	public bool SelectByFKBankAccount
	(
		int vintFK,
		ref Datasets.Standard.dstBeneficiary.tblBeneficiaryDataTable rdtBeneficiary
	)
	{
		bool blnSuccess = true;
		string strProcName = "";
		string strConnString = "";
		
		
		try
		{
			clsConnection oclsConnection = new clsConnection();
			blnSuccess = oclsConnection.GetConnectionString(ref strConnString);
			SqlConnection oConnection = new SqlConnection(strConnString);
			SqlCommand oCommand = new SqlCommand();
			oCommand.CommandType = CommandType.StoredProcedure;
			strProcName = "spSelectByFKForBeneficiaryByBankAccount";

			oCommand.CommandText = strProcName;

			oCommand.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
			
			oCommand.Connection = oConnection;
			oConnection.Open();
			rdtBeneficiary.Load(oCommand.ExecuteReader());

			if (rdtBeneficiary.Rows.Count == 0)
			{
				blnSuccess = false;
			}
			
			oConnection.Close();

		}
		catch(SqlException exSQL)
		{
			blnSuccess = false;

			throw exSQL;
		}
		catch(Exception ex)
		{
			blnSuccess = false;

			throw ex;
		}
		
		return blnSuccess;
	}
	/// <summary>
	/// Loads the rows spSelectByFKForBeneficiaryByBeneficiaryType returns for foreign key vintFK;
	/// as elsewhere, rows already in the table count toward the result.
	/// </summary>
	public bool SelectByFKBeneficiaryType
	(
		int vintFK,
		ref Datasets.Standard.dstBeneficiary.tblBeneficiaryDataTable rdtBeneficiary
	)
	{
		bool blnSuccess = true;
		string strProcName = "";
		string strConnString = "";
		
		
		try
		{
			clsConnection oclsConnection = new clsConnection();
			blnSuccess = oclsConnection.GetConnectionString(ref strConnString);
			SqlConnection oConnection = new SqlConnection(strConnString);
			SqlCommand oCommand = new SqlCommand();
			oCommand.CommandType = CommandType.StoredProcedure;
			strProcName = "spSelectByFKForBeneficiaryByBeneficiaryType";
			oCommand.CommandText = strProcName;

			oCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;
			
			oCommand.Connection = oConnection;
			oConnection.Open();
			rdtBeneficiary.Load(oCommand.ExecuteReader());

			if (rdtBeneficiary.Rows.Count == 0)
			{
				blnSuccess = false;
			}
			
			oConnection.Close();

		}
		catch(SqlException exSQL)
		{
			blnSuccess = false;

			throw exSQL;
		}
		catch(Exception ex)
		{
			blnSuccess = false;

			throw ex;
		}
		
		return blnSuccess;
	}

	/// <summary>
	/// Deletes through spDeleteByFKForBeneficiaryByBankAccount with vintFK; any number of rows may
	/// go, and false only signals that none did.
	/// </summary>
	public bool DeleteByFKBankAccount
	(
		int vintFK
	)
	{
		bool blnSuccess = true;
		string strProcName = "";
		string strConnString = "";
		int intRowAffected = 0;
		
		try
		{
			clsConnection oclsConnection = new clsConnection();
			blnSuccess = oclsConnection.GetConnectionString(ref strConnString);
			SqlConnection oConnection = new SqlConnection(strConnString);
			SqlCommand oCommand = new SqlCommand();
			oCommand.CommandType = CommandType.StoredProcedure;
			strProcName = "spDeleteByFKForBeneficiaryByBankAccount";
			oCommand.CommandText = strProcName;

			oCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

			oCommand.Connection = oConnection;
			oConnection.Open();

			intRowAffected = oCommand.ExecuteNonQuery();

			if (intRowAffected == 0)
			{
				blnSuccess = false;
			}
						
			oConnection.Close();
		}
		catch(SqlException exSQL)
		{
			blnSuccess = false;

			throw exSQL;
		}
		catch(Exception ex)
		{
			blnSuccess = false;

			throw ex;
		}
		
		return blnSuccess;
	}

	public bool SelectByWPKBeneficiary
	(
		int vlngWPK,
		ref Datasets.Standard.dstBeneficiary.tblBeneficiaryDataTable rdtBeneficiary
	)
	{
		bool blnSuccess = true;
		string strProcName = "";
		string strConnString = "";
		
		
		try
		{
            clsConnection oclsConnection = new clsConnection();
			blnSuccess = oclsConnection.GetConnectionString(ref strConnString);
			SqlConnection oConnection = new SqlConnection(strConnString);
			SqlCommand oCommand = new SqlCommand();
			oCommand.CommandType = CommandType.StoredProcedure;
			strProcName = "spSelectByWPKForBeneficiaryByBeneficiary";
			oCommand.CommandText = strProcName;

			oCommand.Parameters.Add("@lngWPK", System.Data.SqlDbType.Int).Value = vlngWPK;
			
			oCommand.Connection = oConnection;
			oConnection.Open();
			rdtBeneficiary.Load(oCommand.ExecuteReader());

			if (rdtBeneficiary.Rows.Count == 0)
			{
				blnSuccess = false;
			}
			
			oConnection.Close();

		}
		catch(SqlException exSQL)
		{
			blnSuccess = false;

			throw exSQL;
		}
		catch(Exception ex)
		{
			System.Data.DataRow[] errorRows = rdtBeneficiary.GetErrors();
			
			blnSuccess = false;

			throw ex;
		}
		
		return blnSuccess;
	}

	/// <summary>
	/// Deletes through spDeleteByFKForBeneficiaryByBeneficiaryType with vintFK; the result is false
	/// when the procedure reports 0 affected rows.
	/// </summary>
	public bool DeleteByFKBeneficiaryType
	(
		int vintFK
	)
	{
		bool blnSuccess = true;
		string strProcName = "";
		string strConnString = "";
		int intRowAffected = 0;
		
		try
		{
			clsConnection oclsConnection = new clsConnection();
			blnSuccess = oclsConnection.GetConnectionString(ref strConnString);
			SqlConnection oConnection = new SqlConnection(strConnString);
			SqlCommand oCommand = new SqlCommand();
			oCommand.CommandType = CommandType.StoredProcedure;
			strProcName = "spDeleteByFKForBeneficiaryByBeneficiaryType";
			oCommand.CommandText = strProcName;

			oCommand.Parameters.Add("@lngFK", System.Data.SqlDbType.Int).Value = vintFK;

			oCommand.Connection = oConnection;
			oConnection.Open();

			intRowAffected = oCommand.ExecuteNonQuery();

			if (intRowAffected == 0)
			{
				blnSuccess = false;
			}
						
			oConnection.Close();
		}
		catch(SqlException exSQL)
		{
			blnSuccess = false;

			throw exSQL;
		}
		catch(Exception ex)
		{
			blnSuccess = false;

			throw ex;
		}
		
		return blnSuccess;
	}

        /// <summary>
        /// Selects the rows whose lngenmPortalRowStatus equals venm; false when there are none.
        /// </summary>
        public bool SelectByEnumPortalRowStatus(int venm, ref DORVAVO.Datasets.Standard.dstBeneficiary.tblBeneficiaryDataTable rdtBeneficiary)
        {
            // blnRowFound plays the role blnSuccess plays in the other methods: it starts from the
            // connection-string result and is cleared when no rows load.
            bool blnRowFound = true;
            string strConnection = "";
            try
            {
                clsConnection objConnection = new clsConnection();
                blnRowFound = objConnection.GetConnectionString(ref strConnection);
                SqlConnection cnn = new SqlConnection(strConnection);
                SqlCommand cmd = new SqlCommand();
                cmd.CommandType = CommandType.StoredProcedure;
                cmd.CommandText = "spSelectByEnumForBeneficiaryByPortalRowStatus";
                cmd.Parameters.Add("@lngenm", SqlDbType.Int).Value = venm;
                cmd.Connection = cnn;
                cnn.Open();
                // Rows already in rdtBeneficiary count toward the check below, so a table passed
                // in with rows returns true even when no row has status venm.
                rdtBeneficiary.Load(cmd.ExecuteReader());
                if (rdtBeneficiary.Rows.Count == 0)
                {
                    blnRowFound = false;
                }
                cnn.Close();
            }
            catch (SqlException err)
            {
                blnRowFound = false;
                // The error is rethrown to the caller, so a database failure is never reported as
                // a plain false result.
                throw err;
            }
            catch (Exception err)
            {
                blnRowFound = false;
                throw err;
            }
            return blnRowFound;
        }
}

}
