using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO {
	/// <summary>
	/// Every method opens its own connection, except the InsertRow and UpdateRow overloads that
	/// take a connection and a transaction from the caller. Exceptions are always rethrown, so a
	/// false return only means no rows were found or none were affected, or that
	/// GetConnectionString reported false.
	/// </summary>
	public class clsDALContact {
		public clsDALContact() : base() {
		}

		//  *****************************************************************************
		//  Name: SelectRow
		//  Description: This function will attempt to return a single record based
		//               on the values of the passed parameters.
		//  ******************************************************************************/
		public bool SelectRow(int vintPK, ref dstContact.tblContactDataTable rdtContact) {
			//  If unsuccessful in selecting we return an empty dataset table

			bool blnResult = true;

			// Specifies in what tables to return data out of.
			string strStoredProc = "";
			string strConnectionString = "";

			try {
				//  Get the connection string to the database
				clsConnection lclsConnection = new clsConnection();
				// The result of GetConnectionString becomes the starting return value. If it
				// reports false, the method still runs the query and returns false even when rows
				// come back, because nothing later sets the result back to true.
				blnResult = lclsConnection.GetConnectionString(ref strConnectionString);

				//  Create a new connection and command object and open it for use
			    using (SqlConnection lcnn = new SqlConnection(strConnectionString)) {
				SqlCommand lcmmd = new SqlCommand();
				lcmmd.CommandType = System.Data.CommandType.StoredProcedure;

				strStoredProc = "spSelect1Contact";
				lcmmd.CommandText = strStoredProc;

				// Add the @Params
				lcmmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

				// Bind the connection to the command object and GO...
				lcmmd.Connection = lcnn;
				// The key is sent as a SQL int, so it must fit in Int32. An unknown key raises no
				// error; it simply yields no rows.
				lcnn.Open();

				//  Connection is established so populate the dataset with the requested data
				rdtContact.Load(lcmmd.ExecuteReader());

				//  If there is no data to return then return false
				if (rdtContact.Rows.Count == 0) {
					// Load merges into whatever the caller's table already holds, so this count
					// includes rows that were there before the call. Pass an empty table if false
					// must mean that the procedure found nothing.
					blnResult = false;
				}

				lcnn.Close();
				}
			}

			//  Any database and program errors revert to an unsuccessful condition
			catch (SqlException ex) {
				blnResult = false;
				// Setting the flag here has no effect on the caller, because the exception always
				// propagates and the return is never reached from this path.
				throw ex;
			}
			catch (Exception ex) {
				// The error rows are collected but not used. Load can fail on constraint
				// violations in the typed table, and those rows hold the per-row error text if a
				// handler needs it.
				DataRow[] lRows = rdtContact.GetErrors();
				blnResult = false;
				throw ex;
			}

			return blnResult;


			//  *****************************************************************************
			//  Name: SelectRows
			//  Description: This function will attempt to return a
			//               data set containing all the records in the
			//               Contact table
			//  ******************************************************************************/
		}
		/// <summary>
		/// Returns every row from spSelectAllContact. False means the table is empty after the
		/// load, counting any rows the caller passed in.
		/// </summary>
		public bool SelectRows(ref dstContact.tblContactDataTable rdtContact) {
			//  If unsuccessful in selecting we return an empty dataset table

			bool blnResult = true;

			// Specifies in what tables to return data out of.
			string strStoredProc = "";
			string strConnectionString = "";

			try {
				//  Get the connection string to the database
				clsConnection lclsConnection = new clsConnection();
				blnResult = lclsConnection.GetConnectionString(ref strConnectionString);

				//  Create a new connection and command object and open it for use
			    using (SqlConnection lcnn = new SqlConnection(strConnectionString)) {
				SqlCommand lcmmd = new SqlCommand();
				lcmmd.CommandType = System.Data.CommandType.StoredProcedure;

				strStoredProc = "spSelectAllContact";
				lcmmd.CommandText = strStoredProc;

				// Bind the connection to the command object and GO...
				lcmmd.Connection = lcnn;
				lcnn.Open();

				//  Connection is established so populate the dataset with the requested data
				rdtContact.Load(lcmmd.ExecuteReader());

				//  If there is no data to return then return false
				if (rdtContact.Rows.Count == 0) {
					blnResult = false;
				}

				lcnn.Close();
				}
			}

			//  Any database and program errors revert to an unsuccessful condition
			catch (SqlException ex) {
				blnResult = false;
				throw ex;
			}
			catch (Exception ex) {
				DataRow[] lRows = rdtContact.GetErrors();
				blnResult = false;
				throw ex;
			}

			return blnResult;


			//  *****************************************************************************
			//  Name: DeleteRow
			//  Description: This function will attempts to delete a single
			//               row from the database
			//  ******************************************************************************/
		}
		/// <summary>
		/// Deletes by primary key. False means no row matched, which is not treated as an error.
		/// </summary>
		public bool DeleteRow(int vintPK) {
			bool blnResult = true;

			// Specifies in what tables to return data out of.
			string strStoredProc = "";
			string strConnectionString = "";

			// Number of rows deleted
			int intRowsDeleted = 0;

			try {
				//  Get the connection string to the database
				clsConnection lclsConnection = new clsConnection();
				blnResult = lclsConnection.GetConnectionString(ref strConnectionString);

				//  Create a new connection and command object and open it for use
			    using (SqlConnection lcnn = new SqlConnection(strConnectionString)) {
				SqlCommand lcmmd = new SqlCommand();
				lcmmd.CommandType = System.Data.CommandType.StoredProcedure;

				strStoredProc = "spDelete1Contact";
				lcmmd.CommandText = strStoredProc;

				// Add the @Params
				lcmmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;

				// Bind the connection to the command object and GO...
				lcmmd.Connection = lcnn;
				lcnn.Open();

				// Now execute the delete command
				intRowsDeleted = lcmmd.ExecuteNonQuery();

				// ExecuteNonQuery returns -1 when the procedure runs with SET NOCOUNT ON. In that
				// case a delete that matched nothing still returns true, because only an exact 0
				// is treated as a miss.
				if (intRowsDeleted == 0) {
					blnResult = false;
				}

				lcnn.Close();
				}
			}

			//  Any database and program errors revert to an unsuccessful condition
			catch (SqlException ex) {
				blnResult = false;
				throw ex;
			}
			catch (Exception ex) {
				blnResult = false;
				throw ex;
			}

			return blnResult;


			//  *****************************************************************************
			//  Name: DeleteRows
			//  Description: This function will attempt to delete all rows
			//               in the Contact table.
			//  ******************************************************************************/
		}
		/// <summary>
		/// Removes every contact through spDeleteAllContact. An already empty table gives false
		/// rather than an exception.
		/// </summary>
		public bool DeleteRows() {
			bool blnResult = true;

			// Specifies in what tables to return data out of.
			string strStoredProc = "";
			string strConnectionString = "";

			// Number of rows deleted
			int intRowsDeleted = 0;

			try {
				//  Get the connection string to the database
				clsConnection lclsConnection = new clsConnection();
				blnResult = lclsConnection.GetConnectionString(ref strConnectionString);

				//  Create a new connection and command object and open it for use
			    using (SqlConnection lcnn = new SqlConnection(strConnectionString)) {
				SqlCommand lcmmd = new SqlCommand();
				lcmmd.CommandType = System.Data.CommandType.StoredProcedure;

				strStoredProc = "spDeleteAllContact";
				lcmmd.CommandText = strStoredProc;

				// Bind the connection to the command object and GO...
				lcmmd.Connection = lcnn;
				lcnn.Open();

				// Now execute the delete command
				intRowsDeleted = lcmmd.ExecuteNonQuery();

				// The count can include rows touched by triggers. For example, 3 contacts deleted
				// plus 3 audit rows written by a trigger can report 6, so only the zero case is
				// checked.
				if (intRowsDeleted == 0) {
					blnResult = false;
				}

				lcnn.Close();
				}
			}

			//  Any database and program errors revert to an unsuccessful condition
			catch (SqlException ex) {
				blnResult = false;
				throw ex;
			}
			catch (Exception ex) {
				blnResult = false;
				throw ex;
			}

			return blnResult;


			//  *****************************************************************************
			//  Name: InsertRow
			//  Description: This function will insert a single new record
			//               into the Contact table.
			//  ******************************************************************************/
		}
		/// <summary>
		/// Inserts on a private connection, so the insert commits on its own as soon as the
		/// procedure finishes. Use the overload that takes a transaction when the insert must roll
		/// back together with other work.
		/// </summary>
		public bool InsertRow(dstContact.tblContactRow vdrContact, ref int rintPKRowJustInserted) {
			//  If unsuccessful in the update process a False value is returned


			bool blnResult = true;
			string strStoredProc = "";
			string strConnectionString = "";

			//  Create new parameter list and set the following parameters;
			//      1)  PK     = none
			//      2)  Action = SQLInsert
			//      3)  DC     = DataRow Object
			clsDALContactParameter lclsDALContactParameter = new clsDALContactParameter();

			try {
				//  Get the Connection String
				clsConnection lclsConnection = new clsConnection();
				blnResult = lclsConnection.GetConnectionString(ref strConnectionString);

				//  Create new Data Layer connections and commands
			    using (SqlConnection lcnn = new SqlConnection(strConnectionString)) {
				SqlCommand lcmmd = new SqlCommand();

				//  Define the SQLConnection object to call the spInsertContact Stored Procedure
				lcmmd.CommandType  = CommandType.StoredProcedure;
				strStoredProc      = "spInsertContact";
				lcmmd.CommandText  = strStoredProc;

				//  Define the parameters to be used by the spInsertContact Stored Procedure
				lclsDALContactParameter.SetParameter(ref lcmmd, vdrContact, clsEnum.enmSQLOperation.Insert);

				//  Associate the active connection to be used by the command object

				lcmmd.Connection = lcnn;

				//  Open the database connection and execute the query
				lcnn.Open();
				// spInsertContact must select the new key as the first column of its first row,
				// and that value must be a boxed int. If it selects nothing, the result is null
				// and the cast throws. A numeric value such as SCOPE_IDENTITY() comes back as
				// decimal and fails to unbox to int.
				rintPKRowJustInserted = (int)lcmmd.ExecuteScalar();

				//  Close the database connection
				lcnn.Close();
				}
			}

			//  Any database and program errors revert to an unsuccessful condition
			catch (SqlException ex) {
				blnResult = false;
				throw ex;
			}
			catch (Exception ex) {
				blnResult = false;
				throw ex;
			}
			return blnResult;


			//  *****************************************************************************
			//  Name: InsertRow
			//  Description: This function will insert a single new record
			//               into the Contact table.
			//  ******************************************************************************/
		}
		/// <summary>
		/// The caller owns the connection and transaction. It must open the connection and begin
		/// the transaction before this call, and commit or roll back afterwards; this method never
		/// opens, closes or commits anything.
		/// </summary>
		public bool InsertRow(dstContact.tblContactRow vdrContact, ref int rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn) {
			//  If unsuccessful in the update process a False value is returned


			bool blnResult = true;
			string strStoredProc = "";

			//  Create new parameter list and set the following parameters;
			//      1)  PK     = none
			//      2)  Action = SQLInsert
			//      3)  DC     = DataRow Object
			clsDALContactParameter lclsDALContactParameter = new clsDALContactParameter();

			try {
				//  Create new Data Layer connections and commands
				SqlCommand lcmmd = new SqlCommand();

				//  Define the SQLConnection object to call the spInsertContact Stored Procedure
				lcmmd.CommandType  = CommandType.StoredProcedure;
				strStoredProc      = "spInsertContact";
				lcmmd.CommandText  = strStoredProc;

				//  Define the parameters to be used by the spInsertContact Stored Procedure
				lclsDALContactParameter.SetParameter(ref lcmmd, vdrContact, clsEnum.enmSQLOperation.Insert);

				//  Associate the active connection and transaction to be used by the command object

				lcmmd.Connection   = rcnn;
				// SqlClient refuses to run a command on a connection with a pending local
				// transaction unless the command carries that transaction. Leaving this line out
				// makes ExecuteScalar throw.
				lcmmd.Transaction  = rtrn;

				//  The data can now be added to the database
				rintPKRowJustInserted = (int)lcmmd.ExecuteScalar();
			}

			//  Any database and program errors revert to an unsuccessful condition
			catch (SqlException ex) {
				blnResult = false;
				throw ex;
			}
			catch (Exception ex) {
				blnResult = false;
				throw ex;
			}
			return blnResult;


			//  *****************************************************************************
			//  Name: UpdateRow
			//  Description: This function will attempt to save a single record
			//               to the Contact table in the database.
			//  ******************************************************************************/
		}
		/// <summary>
		/// Updates through spUpdateContact on its own connection. SetParameter with the Update
		/// operation is expected to supply the key from the row, since no key is passed in
		/// separately.
		/// </summary>
		public bool UpdateRow(dstContact.tblContactRow vdrContact) {
			//  If unsuccessful in the update process a False value is returned


			bool blnResult = true;

			string strStoredProc = "";
			string strConnectionString = "";

			//  Will contain the number of records updated by the query
			int intRowsUpdated = 0;

			//  Create new parameter list and set the following parameters;
			//      1)  PK     = none
			//      2)  Action = SQLUpdate
			//      3)  DC     = DataRow Object
			clsDALContactParameter lclsDALContactParameter = new clsDALContactParameter();

			try {
				//  Get the Connection String
				clsConnection lclsConnection = new clsConnection();
				blnResult = lclsConnection.GetConnectionString(ref strConnectionString);

				//  Create new Data Layer connections and commands
			    using (SqlConnection lcnn = new SqlConnection(strConnectionString)) {
				SqlCommand lcmmd = new SqlCommand();

				//  Define the SQLConnection object to call the spUpdateContact Stored Procedure
				lcmmd.CommandType  = System.Data.CommandType.StoredProcedure;
				strStoredProc      = "spUpdateContact";
				lcmmd.CommandText  = strStoredProc;

				//  Define the parameters to be used by the spUpdateContact Stored Procedure
				lclsDALContactParameter.SetParameter(ref lcmmd, vdrContact, clsEnum.enmSQLOperation.Update);

				//  Associate the active connection to be used by the command object
				lcmmd.Connection = lcnn;

				//  Open the database connection and execute the query
				lcnn.Open();
				intRowsUpdated = lcmmd.ExecuteNonQuery();

				// Zero rows affected means the key in the row matched nothing. The caller gets
				// false, not an exception.
				if (intRowsUpdated == 0) {
					blnResult = false;
				}

				lcnn.Close();
				}
			}

			//  Any database and program errors revert to an unsuccessful condition
			catch (SqlException ex) {
				blnResult = false;
				throw ex;
			}
			catch (Exception ex) {
				blnResult = false;
				throw ex;
			}
			return blnResult;


			//  *****************************************************************************
			//  Name: UpdateRow
			//  Description: This function will attempt to save a single record
			//               to a transaction based Contact table in the database.
			//  ******************************************************************************/
		}
		/// <summary>
		/// This is the transactional twin of UpdateRow. Returning false does not roll anything
		/// back; the caller decides whether to abandon the transaction.
		/// </summary>
		public bool UpdateRow(dstContact.tblContactRow vdrContact, ref SqlConnection rcnn, ref SqlTransaction rtrn) {
			//  If unsuccessful in the update process a False value is returned

			bool blnResult = true;
			string strStoredProc = "";
			//  Will contain the number of records updated by the query
			int intRowsUpdated = 0;

			//  Create new parameter list and set the following parameters;
			//      1)  PK     = none
			//      2)  Action = SQLUpdate
			//      3)  DC     = DataRow Object
			clsDALContactParameter lclsDALContactParameter = new clsDALContactParameter();

			try {
				//  Create new Data Layer connections and commands
			    SqlCommand lcmmd = new SqlCommand();

				//  Define the SQLConnection object to call the spUpdateContact Stored Procedure
				lcmmd.CommandType  = System.Data.CommandType.StoredProcedure;
				strStoredProc      = "spUpdateContact";
				lcmmd.CommandText  = strStoredProc;

				//  Define the parameters to be used by the spUpdateContact Stored Procedure
				lclsDALContactParameter.SetParameter(ref lcmmd, vdrContact, clsEnum.enmSQLOperation.Update);

				//  Associate the active connection and transaction to be used by the command object

				lcmmd.Connection   = rcnn;
				// This must be the same transaction that was begun on rcnn. A transaction from
				// another connection makes ExecuteNonQuery throw.
				lcmmd.Transaction  = rtrn;

				//  The data can now be updated to the database
				intRowsUpdated = lcmmd.ExecuteNonQuery();
				if (intRowsUpdated == 0) {
					blnResult = false;
				}
			}

			//  Any database and program errors revert to an unsuccessful condition
			catch (SqlException) {
				blnResult = false;
				// A bare throw keeps the original stack trace of the SqlClient failure.
				throw;
			}
			catch (Exception) {
				blnResult = false;
				throw;
			}
			return blnResult;


			//  *****************************************************************************
			//  Name: SelectByFKLUTitle
			//  Description: This function will attempt to return multiple rows
			//               based on the values of the foreign keys parameters.
			//  ******************************************************************************/
		}
		/// <summary>
		/// Loads the contacts whose title lookup key equals vintFK. The rows are appended to
		/// rdtContact, and false is returned only when the table ends up empty.
		/// </summary>
		public bool SelectByFKLUTitle(int vintFK, ref dstContact.tblContactDataTable rdtContact) {
			//  If unsuccessful in selecting we return an empty dataset table

			bool blnResult = true;

			// Specifies in what tables to return data out of.
			string strStoredProc = "";
			string strConnectionString = "";

			try {
				//  Get the connection string to the database
				clsConnection lclsConnection = new clsConnection();
				blnResult = lclsConnection.GetConnectionString(ref strConnectionString);

				//  Create a new connection and command object and open it for use
			    using (SqlConnection lcnn = new SqlConnection(strConnectionString)) {
				SqlCommand lcmmd = new SqlCommand();
				lcmmd.CommandType = System.Data.CommandType.StoredProcedure;

				strStoredProc = "spSelectByFKForContactByLUTitle";
				lcmmd.CommandText = strStoredProc;

				// Add the @Params
				lcmmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				// Bind the connection to the command object and GO...
				lcmmd.Connection = lcnn;
				lcnn.Open();

				//  Connection is established so populate the dataset with the requested data
				rdtContact.Load(lcmmd.ExecuteReader());

				//  If there is no data to return then return false
				if (rdtContact.Rows.Count == 0) {
					blnResult = false;
				}

				lcnn.Close();
				}
			}

			//  Any database and program errors revert to an unsuccessful condition
			catch (SqlException ex) {
				blnResult = false;
				throw ex;
			}
			catch (Exception ex) {
				DataRow[] lRows = rdtContact.GetErrors();
				blnResult = false;
				throw ex;
			}

			return blnResult;


			//  *****************************************************************************
			//  Name: SelectByFKPriceList
			//  Description: This function will attempt to return multiple rows
			//               based on the values of the foreign keys parameters.
			//  ******************************************************************************/
		}
		/// <summary>
		/// Loads the contacts linked to the price list vintFK. This follows the same merge and
		/// empty-table rules as SelectByFKLUTitle.
		/// </summary>
		public bool SelectByFKPriceList(int vintFK, ref dstContact.tblContactDataTable rdtContact) {
			//  If unsuccessful in selecting we return an empty dataset table

			bool blnResult = true;

			// Specifies in what tables to return data out of.
			string strStoredProc = "";
			string strConnectionString = "";

			try {
				//  Get the connection string to the database
				clsConnection lclsConnection = new clsConnection();
				blnResult = lclsConnection.GetConnectionString(ref strConnectionString);

				//  Create a new connection and command object and open it for use
			    using (SqlConnection lcnn = new SqlConnection(strConnectionString)) {
				SqlCommand lcmmd = new SqlCommand();
				lcmmd.CommandType = System.Data.CommandType.StoredProcedure;

				strStoredProc = "spSelectByFKForContactByPriceList";
				lcmmd.CommandText = strStoredProc;

				// Add the @Params
				lcmmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				// Bind the connection to the command object and GO...
				lcmmd.Connection = lcnn;
				lcnn.Open();

				//  Connection is established so populate the dataset with the requested data
				rdtContact.Load(lcmmd.ExecuteReader());

				//  If there is no data to return then return false
				if (rdtContact.Rows.Count == 0) {
					blnResult = false;
				}

				lcnn.Close();
				}
			}

			//  Any database and program errors revert to an unsuccessful condition
			catch (SqlException ex) {
				blnResult = false;
				throw ex;
			}
			catch (Exception ex) {
				DataRow[] lRows = rdtContact.GetErrors();
				blnResult = false;
				throw ex;
			}

			return blnResult;


			//  *****************************************************************************
			//  Name: DeleteByFKLUTitle
			//  Description: This function will attempt to delete multiple rows
			//               based on the values of the Foreign Key Parameters.
			//  ******************************************************************************/
		}
		/// <summary>
		/// Deletes every contact with the given title key in one call. False means none matched; a
		/// partial delete cannot be told apart from a full one here.
		/// </summary>
		public bool DeleteByFKLUTitle(int vintFK) {
			bool blnResult = true;

			// Specifies in what tables to return data out of.
			string strStoredProc = "";
			string strConnectionString = "";

			// Number of rows deleted
			int intRowsDeleted = 0;

			try {
				//  Get the connection string to the database
				clsConnection lclsConnection = new clsConnection();
				blnResult = lclsConnection.GetConnectionString(ref strConnectionString);

				//  Create a new connection and command object and open it for use
			    using (SqlConnection lcnn = new SqlConnection(strConnectionString)) {
				SqlCommand lcmmd = new SqlCommand();
				lcmmd.CommandType = System.Data.CommandType.StoredProcedure;

				strStoredProc = "spDeleteByFKForContactByLUTitle";
				lcmmd.CommandText = strStoredProc;

				// Add the @Params
				lcmmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				// Bind the connection to the command object and GO...
				lcmmd.Connection = lcnn;
				lcnn.Open();

				// Now execute the delete command
				intRowsDeleted = lcmmd.ExecuteNonQuery();

				// Any nonzero count, including -1 under SET NOCOUNT ON, counts as success.
				if (intRowsDeleted == 0) {
					blnResult = false;
				}

				lcnn.Close();
				}
			}

			//  Any database and program errors revert to an unsuccessful condition
			catch (SqlException ex) {
				blnResult = false;
				throw ex;
			}
			catch (Exception ex) {
				blnResult = false;
				throw ex;
			}

			return blnResult;


			//  *****************************************************************************
			//  Name: DeleteByFKPriceList
			//  Description: This function will attempt to delete multiple rows
			//               based on the values of the Foreign Key Parameters.
			//  ******************************************************************************/
		}
		/// <summary>
		/// Deletes every contact on the given price list. It runs outside any caller transaction,
		/// so it commits immediately.
		/// </summary>
		public bool DeleteByFKPriceList(int vintFK) {
			bool blnResult = true;

			// Specifies in what tables to return data out of.
			string strStoredProc = "";
			string strConnectionString = "";

			// Number of rows deleted
			int intRowsDeleted = 0;

			try {
				//  Get the connection string to the database
				clsConnection lclsConnection = new clsConnection();
				blnResult = lclsConnection.GetConnectionString(ref strConnectionString);

				//  Create a new connection and command object and open it for use
			    using (SqlConnection lcnn = new SqlConnection(strConnectionString)) {
				SqlCommand lcmmd = new SqlCommand();
				lcmmd.CommandType = System.Data.CommandType.StoredProcedure;

				strStoredProc = "spDeleteByFKForContactByPriceList";
				lcmmd.CommandText = strStoredProc;

				// Add the @Params
				lcmmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;

				// Bind the connection to the command object and GO...
				lcmmd.Connection = lcnn;
				lcnn.Open();

				// Now execute the delete command
				intRowsDeleted = lcmmd.ExecuteNonQuery();

				if (intRowsDeleted == 0) {
					blnResult = false;
				}

				lcnn.Close();
				}
			}

			//  Any database and program errors revert to an unsuccessful condition
			catch (SqlException ex) {
				blnResult = false;
				throw ex;
			}
			catch (Exception ex) {
				blnResult = false;
				throw ex;
			}

			return blnResult;


			//  *****************************************************************************
			//  Name: SelectContactBureausByCompanyNameandEmployeeName
			//  Description: This function will attempt to return a
			//               data set containing all the records in the
			//               Contact table, limited to a Employee Surname and Forename.
			//  ******************************************************************************/
		}
		/// <summary>
		/// Searches bureau contacts by company and employee name. How matching works, for example
		/// exact or partial, is decided by the stored procedure, not here.
		/// </summary>
		public bool SelectContactBureausByCompanyNameandEmployeeName(string strCompanyName, string strSurname, string strForename, ref dstContact.tblContactDataTable rdtContact) {
			//  If unsuccessful in selecting we return an empty dataset table

			bool blnResult = true;

			// Specifies in what tables to return data out of.
			string strStoredProc = "";
			string strConnectionString = "";

			try {
				//  Get the connection string to the database
				clsConnection lclsConnection = new clsConnection();
				blnResult = lclsConnection.GetConnectionString(ref strConnectionString);

				//  Create a new connection and command object and open it for use
			    using (SqlConnection lcnn = new SqlConnection(strConnectionString)) {
				SqlCommand lcmmd = new SqlCommand();
				lcmmd.CommandType = System.Data.CommandType.StoredProcedure;

				strStoredProc = "spxSelectContactBureausByCompanyNameandEmployeeName";
				lcmmd.CommandText = strStoredProc;

				// Add the @Params
				lcmmd.Parameters.Add("@strCompanyName", SqlDbType.VarChar).Value = strCompanyName;
				// No size is given, so SqlClient takes the size from each value's length. A null
				// string leaves the parameter without a value, so the procedure's default for it
				// applies, or the call fails if it has none. Pass DBNull.Value to send an explicit
				// NULL.
				lcmmd.Parameters.Add("@strSurname", SqlDbType.VarChar).Value = strSurname;
				lcmmd.Parameters.Add("@strForename", SqlDbType.VarChar).Value = strForename;

				// Bind the connection to the command object and GO...
				lcmmd.Connection = lcnn;
				lcnn.Open();

				//  Connection is established so populate the dataset with the requested data
				rdtContact.Load(lcmmd.ExecuteReader());

				//  If there is no data to return then return false
				if (rdtContact.Rows.Count == 0) {
					blnResult = false;
				}

				lcnn.Close();
				}
			}

			//  Any database and program errors revert to an unsuccessful condition
			catch (SqlException ex) {
				blnResult = false;
				throw ex;
			}
			catch (Exception ex) {
				blnResult = false;
				throw ex;
			}

			return blnResult;


			//  *****************************************************************************
			//  Name: SelectContactBureaus
			//  Description: This function will attempt to return a
			//               data set containing all the records in the
			//               Contact table, limited to a Contact Type of "Bureau+".
			//  ******************************************************************************/
		}
		/// <summary>
		/// Returns the contacts that spxSelectContactBureaus selects. It takes no filter, so all
		/// matching rows are appended to the caller's table.
		/// </summary>
		public bool SelectContactBureaus(ref dstContact.tblContactDataTable rdtContact) {
			//  If unsuccessful in selecting we return an empty dataset table

			bool blnResult = true;

			// Specifies in what tables to return data out of.
			string strStoredProc = "";
			string strConnectionString = "";

			try {
				//  Get the connection string to the database
				clsConnection lclsConnection = new clsConnection();
				blnResult = lclsConnection.GetConnectionString(ref strConnectionString);

				//  Create a new connection and command object and open it for use
			    using (SqlConnection lcnn = new SqlConnection(strConnectionString)) {
				SqlCommand lcmmd = new SqlCommand();
				lcmmd.CommandType = System.Data.CommandType.StoredProcedure;

				strStoredProc = "spxSelectContactBureaus";
				lcmmd.CommandText = strStoredProc;

				// Bind the connection to the command object and GO...
				lcmmd.Connection = lcnn;
				lcnn.Open();

				//  Connection is established so populate the dataset with the requested data
				rdtContact.Load(lcmmd.ExecuteReader());

				//  If there is no data to return then return false
				if (rdtContact.Rows.Count == 0) {
					blnResult = false;
				}

				lcnn.Close();
				}
			}

			//  Any database and program errors revert to an unsuccessful condition
			catch (SqlException ex) {
				blnResult = false;
				throw ex;
			}
			catch (Exception ex) {
				blnResult = false;
				throw ex;
			}

			return blnResult;
		}

	}

}
