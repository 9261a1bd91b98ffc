namespace DORVAVO {
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

/// <summary>
/// Data access for tax district rows. It uses the same pattern: a bool for found or affected rows,
/// and exceptions rethrown.
/// </summary>
public class clsDALTaxDistrict {

	/// <summary>
	/// Reads one district by key. An unknown key gives false.
	/// </summary>
	public bool SelectRow(int vintPK, ref dstTaxDistrict.tblTaxDistrictDataTable rdtTaxDistrict) {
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
			blnReturn = lobjConnection.GetConnectionString(ref lstrConnectionString);

			SqlConnection lcnn = new SqlConnection(lstrConnectionString);

			// create the command
			SqlCommand lcmd = new SqlCommand();
			lcmd.CommandType = CommandType.StoredProcedure;

			// set name of stored procedure
			lstrSPName = "spSelect1TaxDistrict";
			lcmd.CommandText = lstrSPName;
			lcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
			lcmd.Connection = lcnn;

			lcnn.Open();
			rdtTaxDistrict.Load(lcmd.ExecuteReader());

			if ((rdtTaxDistrict.Rows.Count == 0)) {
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
	/// Reads all districts. An empty table gives false.
	/// </summary>
	public bool SelectRows(ref dstTaxDistrict.tblTaxDistrictDataTable rdtTaxDistrict) {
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
			lstrSPName = "spSelectAllTaxDistrict";
			lcmd.CommandText = lstrSPName;
			lcmd.Connection = lcnn;

			lcnn.Open();
			rdtTaxDistrict.Load(lcmd.ExecuteReader());

			if ((rdtTaxDistrict.Rows.Count == 0)) {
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
	/// Deletes one district by key. Returns false if the key is absent.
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
			lstrSPName = "spDelete1TaxDistrict";
			lcmd.CommandText = lstrSPName;
			lcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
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
	/// Deletes every district. Returns false when there was none.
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
			lstrSPName = "spDeleteAllTaxDistrict";
			lcmd.CommandText = lstrSPName;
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

	public bool InsertRow(dstTaxDistrict.tblTaxDistrictRow vdrTaxDistrict, ref int rintPKRowJustInserted) {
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
		clsDALTaxDistrictParameter lobjclsDALTaxDistrictParameter = new clsDALTaxDistrictParameter();

		try {
			//get the connection string
			clsConnection lobjConnection = new clsConnection();
			blnReturn = lobjConnection.GetConnectionString(ref lstrConnectionString);

			SqlConnection lcnn = new SqlConnection(lstrConnectionString);

			// create the command
			SqlCommand lcmd = new SqlCommand();
			lcmd.CommandType = CommandType.StoredProcedure;

			// set name of stored procedure
			lstrSPName = "spInsertTaxDistrict";
			lcmd.CommandText = lstrSPName;

			// Insert mode leaves out the key so the database assigns it.
			lobjclsDALTaxDistrictParameter.SetParameter(ref lcmd, vdrTaxDistrict, clsEnum.enmSQLOperation.Insert);
			lcmd.Connection = lcnn;

			// open connection
			lcnn.Open();

			// The insert procedure must return the new int key as its first value. A null or other
			// type makes the cast throw.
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
	/// Transactional overload. The caller supplies an open connection and its transaction, and
	/// keeps responsibility for commit, rollback and close.
	/// </summary>
	public bool InsertRow(dstTaxDistrict.tblTaxDistrictRow vdrTaxDistrict, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn) {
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
		clsDALTaxDistrictParameter lobjclsDALTaxDistrictParameter = new clsDALTaxDistrictParameter();

		try {
			// create the command
			SqlCommand lcmd = new SqlCommand();
			lcmd.CommandType = CommandType.StoredProcedure;

			// set name of stored procedure
			lstrSPName = "spInsertTaxDistrict";
			lcmd.CommandText = lstrSPName;

			lobjclsDALTaxDistrictParameter.SetParameter(ref lcmd, vdrTaxDistrict, clsEnum.enmSQLOperation.Insert);
			lcmd.Connection = rcnn;
			// The transaction must belong to the connection set just above.
			lcmd.Transaction = rtrn;

			// The returned key becomes permanent only when the caller commits.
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

	public bool UpdateRow(dstTaxDistrict.tblTaxDistrictRow vdrTaxDistrict) {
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
		clsDALTaxDistrictParameter lobjclsDALTaxDistrictParameter = new clsDALTaxDistrictParameter();

		try {
			//get the connection string
			clsConnection lobjConnection = new clsConnection();
			blnReturn = lobjConnection.GetConnectionString(ref lstrConnectionString);

			SqlConnection lcnn = new SqlConnection(lstrConnectionString);

			// create the command
			SqlCommand lcmd = new SqlCommand();
			lcmd.CommandType = CommandType.StoredProcedure;

			// set name of stored procedure
			lstrSPName = "spUpdateTaxDistrict";
			lcmd.CommandText = lstrSPName;

			// Update mode includes the key, so the row's key must be set.
			lobjclsDALTaxDistrictParameter.SetParameter(ref lcmd, vdrTaxDistrict, clsEnum.enmSQLOperation.Update);
			lcmd.Connection = lcnn;

			// open connection
			lcnn.Open();

			lintRowUpdated = lcmd.ExecuteNonQuery();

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
	/// Transactional update. The connection must be open and the caller ends the transaction.
	/// </summary>
	public bool UpdateRow(dstTaxDistrict.tblTaxDistrictRow vdrTaxDistrict, ref SqlConnection rcnn, ref SqlTransaction rtrn) {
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
		clsDALTaxDistrictParameter lobjclsDALTaxDistrictParameter = new clsDALTaxDistrictParameter();

		try {
			// create the command
			SqlCommand lcmd = new SqlCommand();
			lcmd.CommandType = CommandType.StoredProcedure;

			// set name of stored procedure
			lstrSPName = "spUpdateTaxDistrict";
			lcmd.CommandText = lstrSPName;

			lobjclsDALTaxDistrictParameter.SetParameter(ref lcmd, vdrTaxDistrict, clsEnum.enmSQLOperation.Update);
			lcmd.Connection = rcnn;
			lcmd.Transaction = rtrn;

			lintRowUpdated = lcmd.ExecuteNonQuery();

			// No matching key gives false. The caller decides whether to roll back.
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
	/// Looks up districts by their text value. No match returns false with an empty table.
	/// </summary>
	public bool SelectTaxDistrictWherestrTaxDistrictEquals(string vstrTaxDistrict, ref dstTaxDistrict.tblTaxDistrictDataTable rdtTaxDistrict) {
		/*
		'**********************************************************************
		' Summary      Select where strTaxDistrict equals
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
			lstrSPName = "spxSelectTaxDistrictWherestrTaxDistrictEquals";
			lcmd.CommandText = lstrSPName;
			// No size is given, so SqlClient infers the length from the value. A null string here
			// fails when the command runs.
			lcmd.Parameters.Add("@strTaxDistrict", SqlDbType.NVarChar).Value = vstrTaxDistrict;
			lcmd.Connection = lcnn;

			lcnn.Open();
			// Rows are appended to or merged into what the caller's table already holds.
			rdtTaxDistrict.Load(lcmd.ExecuteReader());

			if ((rdtTaxDistrict.Rows.Count == 0)) {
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

}
}
