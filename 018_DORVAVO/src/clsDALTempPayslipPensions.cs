namespace DORVAVO {
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

/// <summary>
/// Data access for temporary payslip pension rows. Each method calls one stored procedure and
/// reports success as a bool, but any database or other error is rethrown to the caller rather than
/// returned as false.
/// </summary>
public class clsDALTempPayslipPensions {

	/// <summary>
	/// Reads the row with the given key into the caller's table. Returns false when nothing is
	/// found.
	/// </summary>
	public bool SelectRow(int vintPK, ref dstTempPayslipPensions.tblTempPayslipPensionsDataTable rdtTempPayslipPensions) {
		/*
		'**********************************************************************
		' Summary      Gets table row
		' Returns      Success / Failure
		'
		' Notes         None
		'
		'**********************************************************************/

		// return true if select is successful otherwise return false
		bool blnReturn = true;
		string lstrSPName = "";
		// create the connection
		string lstrConnectionString = "";

		try {
			//get the connection string
			clsConnection lobjConnection = new clsConnection();
			// This result is overwritten by the row-count checks below. A false here does not stop
			// the method on its own.
			blnReturn = lobjConnection.GetConnectionString(ref lstrConnectionString);

			SqlConnection lcnn = new SqlConnection(lstrConnectionString);

			// create the command
			SqlCommand lcmd = new SqlCommand();
			lcmd.CommandType = CommandType.StoredProcedure;

			// set name of stored procedure
			lstrSPName = "spSelect1TempPayslipPensions";
			lcmd.CommandText = lstrSPName;
			lcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
			lcmd.Connection = lcnn;

			lcnn.Open();
			// Load adds to whatever the caller's table already holds. Rows with a matching primary
			// key are merged rather than duplicated, so clear the table first for a fresh read.
			rdtTempPayslipPensions.Load(lcmd.ExecuteReader());

			// An unknown key gives false with an empty table, not an exception. Callers must check
			// the result before reading a row.
			if ((rdtTempPayslipPensions.Rows.Count == 0)) {
				blnReturn = false;
			}

			lcnn.Close();

		} catch (SqlException ex) {
			blnReturn = false;
			// Rethrowing makes the false above unreachable by the caller. Errors always arrive as
			// exceptions.
			throw ex;
		} catch (Exception ex) {
			blnReturn = false;
			throw ex;
		}


		return blnReturn;

	}

	/// <summary>
	/// Reads every row into the caller's table. An empty table in the database counts as failure,
	/// so false does not always mean an error.
	/// </summary>
	public bool SelectRows(ref dstTempPayslipPensions.tblTempPayslipPensionsDataTable rdtTempPayslipPensions) {
		/*
		'**********************************************************************
		' Summary      Gets table rows
		' Returns      Success / Failure
		'
		' Notes         None
		'
		'**********************************************************************/

		// return true if select is successful otherwise return false
		bool blnReturn = true;
		string lstrSPName = "";
		// create the connection
		string lstrConnectionString = "";

		try {
			//get the connection string
			clsConnection lobjConnection = new clsConnection();
			blnReturn = lobjConnection.GetConnectionString(ref lstrConnectionString);

			SqlConnection lcnn = new SqlConnection(lstrConnectionString);

			// create the command
			SqlCommand lcmd = new SqlCommand();
			lcmd.CommandType = CommandType.StoredProcedure;

			// set name of stored procedure
			lstrSPName = "spSelectAllTempPayslipPensions";
			lcmd.CommandText = lstrSPName;
			lcmd.Connection = lcnn;

			lcnn.Open();
			// Load appends rows to the caller's table, so rows from an earlier call stay unless
			// the table was cleared.
			rdtTempPayslipPensions.Load(lcmd.ExecuteReader());

			if ((rdtTempPayslipPensions.Rows.Count == 0)) {
				blnReturn = false;
			}

			lcnn.Close();

		} catch (SqlException ex) {
			blnReturn = false;
			throw ex;
		} catch (Exception ex) {
			blnReturn = false;
			throw ex;
		}


		return blnReturn;

	}

	/// <summary>
	/// Deletes one row by key. Returns false when no row had that key.
	/// </summary>
	public bool DeleteRow(int vintPK) {


		/*
		'**********************************************************************
		' Summary      Deletes table row
		' Returns      Success / Failure
		'
		' Notes         None
		'
		'**********************************************************************/

		// return true if delete is successful
		bool blnReturn = true;
		string lstrSPName = "";
		// create the connection
		string lstrConnectionString = "";
		Int32 lintRowDeleted = 0;

		try {
			//get the connection string
			clsConnection lobjConnection = new clsConnection();
			blnReturn = lobjConnection.GetConnectionString(ref lstrConnectionString);

			SqlConnection lcnn = new SqlConnection(lstrConnectionString);

			// create the command
			SqlCommand lcmd = new SqlCommand();
			lcmd.CommandType = CommandType.StoredProcedure;

			// set name of stored procedure
			lstrSPName = "spDelete1TempPayslipPensions";
			lcmd.CommandText = lstrSPName;
			lcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
			lcmd.Connection = lcnn;

			// open connection
			lcnn.Open();

			// execute command
			lintRowDeleted = lcmd.ExecuteNonQuery();

			// Deleting a key that is already gone gives false, so a repeated delete does not
			// throw.
			if ((lintRowDeleted == 0)) {
				blnReturn = false;
			}

			// close connection
			lcnn.Close();

		} catch (SqlException ex) {
			blnReturn = false;
			throw ex;
		} catch (Exception ex) {
			blnReturn = false;
			throw ex;
		}


		return blnReturn;

	}

	/// <summary>
	/// Removes every row through the procedure. An already empty table gives false.
	/// </summary>
	public bool DeleteRows() {


		/*
		'**********************************************************************
		' Summary      Deletes all table rows
		' Returns      Success / Failure
		'
		' Notes         None
		'
		'**********************************************************************/

		// return true if delete is successful
		bool blnReturn = true;
		string lstrSPName = "";
		// create the connection
		string lstrConnectionString = "";
		Int32 lintRowDeleted = 0;

		try {
			//get the connection string
			clsConnection lobjConnection = new clsConnection();
			blnReturn = lobjConnection.GetConnectionString(ref lstrConnectionString);

			SqlConnection lcnn = new SqlConnection(lstrConnectionString);

			// create the command
			SqlCommand lcmd = new SqlCommand();
			lcmd.CommandType = CommandType.StoredProcedure;

			// set name of stored procedure
			lstrSPName = "spDeleteAllTempPayslipPensions";
			lcmd.CommandText = lstrSPName;
			lcmd.Connection = lcnn;

			// open connection
			lcnn.Open();

			// execute command
			lintRowDeleted = lcmd.ExecuteNonQuery();

			// Zero affected rows here only means there was nothing to delete.
			if ((lintRowDeleted == 0)) {
				blnReturn = false;
			}

			// close connection
			lcnn.Close();

		} catch (SqlException ex) {
			blnReturn = false;
			throw ex;
		} catch (Exception ex) {
			blnReturn = false;
			throw ex;
		}


		return blnReturn;

	}

	/// <summary>
	/// Inserts on its own connection and returns the new key through the ref argument.
	/// </summary>
	public bool InsertRow(dstTempPayslipPensions.tblTempPayslipPensionsRow vdrTempPayslipPensions, ref int rintPKRowJustInserted) {
		/*
		'******************************************************************************
		' Summary      Insert
		' Returns      Success / Failure
		'
		' Notes         None
		'
		'******************************************************************************/

		// return true if update is successful
		bool blnReturn = true;
		string lstrSPName = "";
		// create the connection
		string lstrConnectionString = "";
		clsDALTempPayslipPensionsParameter lobjclsDALTempPayslipPensionsParameter = new clsDALTempPayslipPensionsParameter();

		try {
			//get the connection string
			clsConnection lobjConnection = new clsConnection();
			blnReturn = lobjConnection.GetConnectionString(ref lstrConnectionString);

			SqlConnection lcnn = new SqlConnection(lstrConnectionString);

			// create the command
			SqlCommand lcmd = new SqlCommand();
			lcmd.CommandType = CommandType.StoredProcedure;

			// set name of stored procedure
			lstrSPName = "spInsertTempPayslipPensions";
			lcmd.CommandText = lstrSPName;

			// Insert mode leaves out the key parameter, so the database assigns it.
			lobjclsDALTempPayslipPensionsParameter.SetParameter(ref lcmd, vdrTempPayslipPensions, clsEnum.enmSQLOperation.Insert);
			lcmd.Connection = lcnn;

			// open connection
			lcnn.Open();

			// The first column of the first result row must be an int. A null or non-int value
			// makes this cast throw, so the insert procedure has to select the new key.
			rintPKRowJustInserted = (int)lcmd.ExecuteScalar();

			// close connection
			lcnn.Close();

		} catch (SqlException ex) {
			blnReturn = false;
			throw ex;
		} catch (Exception ex) {
			blnReturn = false;
			throw ex;
		}

		return blnReturn;
	}

	/// <summary>
	/// Transactional overload. The caller owns the connection and transaction, must have opened the
	/// connection, and must commit, roll back and close; this method does none of these.
	/// </summary>
	public bool InsertRow(dstTempPayslipPensions.tblTempPayslipPensionsRow vdrTempPayslipPensions, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn) {
		/*
		'******************************************************************************
		' Summary      Insert
		' Returns      Success / Failure
		'
		' Notes         None
		'
		'******************************************************************************/

		// return true if update is successful
		bool blnReturn = true;
		string lstrSPName = "";
		clsDALTempPayslipPensionsParameter lobjclsDALTempPayslipPensionsParameter = new clsDALTempPayslipPensionsParameter();

		try {
			// create the command
			SqlCommand lcmd = new SqlCommand();
			lcmd.CommandType = CommandType.StoredProcedure;

			// set name of stored procedure
			lstrSPName = "spInsertTempPayslipPensions";
			lcmd.CommandText = lstrSPName;

			lobjclsDALTempPayslipPensionsParameter.SetParameter(ref lcmd, vdrTempPayslipPensions, clsEnum.enmSQLOperation.Insert);
			// The command must use the same connection the transaction was started on, or
			// execution throws.
			lcmd.Connection = rcnn;
			// Without this line SqlClient rejects the command when the connection has a pending
			// local transaction.
			lcmd.Transaction = rtrn;

			// The new key comes from the first column of the first row, cast to int. Inside a
			// transaction this key is not final until the caller commits.
			rintPKRowJustInserted = (int)lcmd.ExecuteScalar();

		} catch (SqlException ex) {
			blnReturn = false;
			throw ex;
		} catch (Exception ex) {
			blnReturn = false;
			throw ex;
		}

		return blnReturn;
	}

	/// <summary>
	/// Updates the row whose key is taken from the given row by the parameter helper.
	/// </summary>
	public bool UpdateRow(dstTempPayslipPensions.tblTempPayslipPensionsRow vdrTempPayslipPensions) {
		/*
		'******************************************************************************
		' Summary      Update
		' Returns      Success / Failure
		'
		' Notes         None
		'
		'******************************************************************************/

		// return true if update is successful
		bool blnReturn = true;
		string lstrSPName = "";
		// create the connection
		string lstrConnectionString = "";
		int lintRowUpdated = 0;
		clsDALTempPayslipPensionsParameter lobjclsDALTempPayslipPensionsParameter = new clsDALTempPayslipPensionsParameter();

		try {
			//get the connection string
			clsConnection lobjConnection = new clsConnection();
			blnReturn = lobjConnection.GetConnectionString(ref lstrConnectionString);

			SqlConnection lcnn = new SqlConnection(lstrConnectionString);

			// create the command
			SqlCommand lcmd = new SqlCommand();
			lcmd.CommandType = CommandType.StoredProcedure;

			// set name of stored procedure
			lstrSPName = "spUpdateTempPayslipPensions";
			lcmd.CommandText = lstrSPName;

			// Update mode adds the key parameter, so the row's key column must be filled in.
			lobjclsDALTempPayslipPensionsParameter.SetParameter(ref lcmd, vdrTempPayslipPensions, clsEnum.enmSQLOperation.Update);
			lcmd.Connection = lcnn;

			// open connection
			lcnn.Open();

			lintRowUpdated = lcmd.ExecuteNonQuery();

			// A key that matches nothing returns false rather than throwing.
			if ((lintRowUpdated == 0)) {
				blnReturn = false;
			}
			// close connection
			lcnn.Close();

		} catch (SqlException ex) {
			blnReturn = false;
			throw ex;
		} catch (Exception ex) {
			blnReturn = false;
			throw ex;
		}

		return blnReturn;
	}


	/// <summary>
	/// Transactional overload. The connection must already be open and tied to the transaction.
	/// Commit, rollback and close stay with the caller.
	/// </summary>
	public bool UpdateRow(dstTempPayslipPensions.tblTempPayslipPensionsRow vdrTempPayslipPensions, ref SqlConnection rcnn, ref SqlTransaction rtrn) {
		/*
		'******************************************************************************
		' Summary      Update
		' Returns      Success / Failure
		'
		' Notes         None
		'
		'******************************************************************************/

		// return true if update is successful
		bool blnReturn = true;
		string lstrSPName = "";
		int lintRowUpdated = 0;
		clsDALTempPayslipPensionsParameter lobjclsDALTempPayslipPensionsParameter = new clsDALTempPayslipPensionsParameter();

		try {
			// create the command
			SqlCommand lcmd = new SqlCommand();
			lcmd.CommandType = CommandType.StoredProcedure;

			// set name of stored procedure
			lstrSPName = "spUpdateTempPayslipPensions";
			lcmd.CommandText = lstrSPName;

			lobjclsDALTempPayslipPensionsParameter.SetParameter(ref lcmd, vdrTempPayslipPensions, clsEnum.enmSQLOperation.Update);
			lcmd.Connection = rcnn;
			lcmd.Transaction = rtrn;

			// The count is what the procedure reports. If the procedure turns off row counting,
			// this can be -1 and is then treated as success.
			lintRowUpdated = lcmd.ExecuteNonQuery();

			// Zero rows means no row matched the key in the parameters. That returns false and
			// does not throw.
			if ((lintRowUpdated == 0)) {
				blnReturn = false;
			}
		} catch (SqlException ex) {
			blnReturn = false;
			throw ex;
		} catch (Exception ex) {
			blnReturn = false;
			throw ex;
		}

		return blnReturn;
	}

	/// <summary>
	/// Reads all rows linked to the given user key. No match returns false.
	/// </summary>
	public bool SelectByFKUser(int vintFK, ref dstTempPayslipPensions.tblTempPayslipPensionsDataTable rdtTempPayslipPensions) {
		/*
		'**********************************************************************
		' Summary      Select By FK User
		' Returns      Success / Failure
		'
		' Notes         None
		'
		'**********************************************************************/

		// return true if select is successful otherwise return false
		bool blnReturn = true;
		string lstrSPName = "";
		// create the connection
		string lstrConnectionString = "";

		try {
			//get the connection string
			clsConnection lobjConnection = new clsConnection();
			blnReturn = lobjConnection.GetConnectionString(ref lstrConnectionString);

			SqlConnection lcnn = new SqlConnection(lstrConnectionString);

			// create the command
			SqlCommand lcmd = new SqlCommand();
			lcmd.CommandType = CommandType.StoredProcedure;

			// set name of stored procedure
			lstrSPName = "spSelectByFKForTempPayslipPensionsByUser";
			lcmd.CommandText = lstrSPName;
			lcmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
			lcmd.Connection = lcnn;

			lcnn.Open();
			rdtTempPayslipPensions.Load(lcmd.ExecuteReader());

			if ((rdtTempPayslipPensions.Rows.Count == 0)) {
				blnReturn = false;
			}

			lcnn.Close();

		} catch (SqlException ex) {
			blnReturn = false;
			throw ex;
		} catch (Exception ex) {
			blnReturn = false;
			throw ex;
		}


		return blnReturn;

	}

	/// <summary>
	/// Reads all rows linked to the given pay key. No match returns false.
	/// </summary>
	public bool SelectByFKPay(int vintFK, ref dstTempPayslipPensions.tblTempPayslipPensionsDataTable rdtTempPayslipPensions) {
		/*
		'**********************************************************************
		' Summary      Select By FK Pay
		' Returns      Success / Failure
		'
		' Notes         None
		'
		'**********************************************************************/

		// return true if select is successful otherwise return false
		bool blnReturn = true;
		string lstrSPName = "";
		// create the connection
		string lstrConnectionString = "";

		try {
			//get the connection string
			clsConnection lobjConnection = new clsConnection();
			blnReturn = lobjConnection.GetConnectionString(ref lstrConnectionString);

			SqlConnection lcnn = new SqlConnection(lstrConnectionString);

			// create the command
			SqlCommand lcmd = new SqlCommand();
			lcmd.CommandType = CommandType.StoredProcedure;

			// set name of stored procedure
			lstrSPName = "spSelectByFKForTempPayslipPensionsByPay";
			lcmd.CommandText = lstrSPName;
			lcmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
			lcmd.Connection = lcnn;

			lcnn.Open();
			rdtTempPayslipPensions.Load(lcmd.ExecuteReader());

			if ((rdtTempPayslipPensions.Rows.Count == 0)) {
				blnReturn = false;
			}

			lcnn.Close();

		} catch (SqlException ex) {
			blnReturn = false;
			throw ex;
		} catch (Exception ex) {
			blnReturn = false;
			throw ex;
		}


		return blnReturn;

	}

	/// <summary>
	/// Reads all rows linked to the given employee key. No match returns false.
	/// </summary>
	public bool SelectByFKEmployee(int vintFK, ref dstTempPayslipPensions.tblTempPayslipPensionsDataTable rdtTempPayslipPensions) {
		/*
		'**********************************************************************
		' Summary      Select By FK Employee
		' Returns      Success / Failure
		'
		' Notes         None
		'
		'**********************************************************************/

		// return true if select is successful otherwise return false
		bool blnReturn = true;
		string lstrSPName = "";
		// create the connection
		string lstrConnectionString = "";

		try {
			//get the connection string
			clsConnection lobjConnection = new clsConnection();
			blnReturn = lobjConnection.GetConnectionString(ref lstrConnectionString);

			SqlConnection lcnn = new SqlConnection(lstrConnectionString);

			// create the command
			SqlCommand lcmd = new SqlCommand();
			lcmd.CommandType = CommandType.StoredProcedure;

			// set name of stored procedure
			lstrSPName = "spSelectByFKForTempPayslipPensionsByEmployee";
			lcmd.CommandText = lstrSPName;
			lcmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
			lcmd.Connection = lcnn;

			lcnn.Open();
			rdtTempPayslipPensions.Load(lcmd.ExecuteReader());

			if ((rdtTempPayslipPensions.Rows.Count == 0)) {
				blnReturn = false;
			}

			lcnn.Close();

		} catch (SqlException ex) {
			blnReturn = false;
			throw ex;
		} catch (Exception ex) {
			blnReturn = false;
			throw ex;
		}


		return blnReturn;

	}

	/// <summary>
	/// Deletes all rows for one user key. Any number above zero counts as success.
	/// </summary>
	public bool DeleteByFKUser(int vintFK) {


		/*
		'**********************************************************************
		' Summary      Deletes by FK User
		' Returns      Success / Failure
		'
		' Notes         None
		'
		'**********************************************************************/

		// return true if delete is successful
		bool blnReturn = true;
		string lstrSPName = "";
		// create the connection
		string lstrConnectionString = "";
		Int32 lintRowDeleted = 0;

		try {
			//get the connection string
			clsConnection lobjConnection = new clsConnection();
			blnReturn = lobjConnection.GetConnectionString(ref lstrConnectionString);

			SqlConnection lcnn = new SqlConnection(lstrConnectionString);

			// create the command
			SqlCommand lcmd = new SqlCommand();
			lcmd.CommandType = CommandType.StoredProcedure;

			// set name of stored procedure
			lstrSPName = "spDeleteByFKForTempPayslipPensionsByUser";
			lcmd.CommandText = lstrSPName;
			lcmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
			lcmd.Connection = lcnn;

			// open connection
			lcnn.Open();

			// execute command
			lintRowDeleted = lcmd.ExecuteNonQuery();

			if ((lintRowDeleted == 0)) {
				blnReturn = false;
			}

			// close connection
			lcnn.Close();

		} catch (SqlException ex) {
			blnReturn = false;
			throw ex;
		} catch (Exception ex) {
			blnReturn = false;
			throw ex;
		}


		return blnReturn;

	}

	/// <summary>
	/// Deletes all rows for one pay key. Returns false if none existed.
	/// </summary>
	public bool DeleteByFKPay(int vintFK) {


		/*
		'**********************************************************************
		' Summary      Deletes by FK Pay
		' Returns      Success / Failure
		'
		' Notes         None
		'
		'**********************************************************************/

		// return true if delete is successful
		bool blnReturn = true;
		string lstrSPName = "";
		// create the connection
		string lstrConnectionString = "";
		Int32 lintRowDeleted = 0;

		try {
			//get the connection string
			clsConnection lobjConnection = new clsConnection();
			blnReturn = lobjConnection.GetConnectionString(ref lstrConnectionString);

			SqlConnection lcnn = new SqlConnection(lstrConnectionString);

			// create the command
			SqlCommand lcmd = new SqlCommand();
			lcmd.CommandType = CommandType.StoredProcedure;

			// set name of stored procedure
			lstrSPName = "spDeleteByFKForTempPayslipPensionsByPay";
			lcmd.CommandText = lstrSPName;
			lcmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
			lcmd.Connection = lcnn;

			// open connection
			lcnn.Open();

			// execute command
			lintRowDeleted = lcmd.ExecuteNonQuery();

			if ((lintRowDeleted == 0)) {
				blnReturn = false;
			}

			// close connection
			lcnn.Close();

		} catch (SqlException ex) {
			blnReturn = false;
			throw ex;
		} catch (Exception ex) {
			blnReturn = false;
			throw ex;
		}


		return blnReturn;

	}

	/// <summary>
	/// Deletes all rows for one employee key. Returns false if none existed.
	/// </summary>
	public bool DeleteByFKEmployee(int vintFK) {


		/*
		'**********************************************************************
		' Summary      Deletes by FK Employee
		' Returns      Success / Failure
		'
		' Notes         None
		'
		'**********************************************************************/

		// return true if delete is successful
		bool blnReturn = true;
		string lstrSPName = "";
		// create the connection
		string lstrConnectionString = "";
		Int32 lintRowDeleted = 0;

		try {
			//get the connection string
			clsConnection lobjConnection = new clsConnection();
			blnReturn = lobjConnection.GetConnectionString(ref lstrConnectionString);

			SqlConnection lcnn = new SqlConnection(lstrConnectionString);

			// create the command
			SqlCommand lcmd = new SqlCommand();
			lcmd.CommandType = CommandType.StoredProcedure;

			// set name of stored procedure
			lstrSPName = "spDeleteByFKForTempPayslipPensionsByEmployee";
			lcmd.CommandText = lstrSPName;
			lcmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
			lcmd.Connection = lcnn;

			// open connection
			lcnn.Open();

			// execute command
			lintRowDeleted = lcmd.ExecuteNonQuery();

			if ((lintRowDeleted == 0)) {
				blnReturn = false;
			}

			// close connection
			lcnn.Close();

		} catch (SqlException ex) {
			blnReturn = false;
			throw ex;
		} catch (Exception ex) {
			blnReturn = false;
			throw ex;
		}


		return blnReturn;

	}

}
}
