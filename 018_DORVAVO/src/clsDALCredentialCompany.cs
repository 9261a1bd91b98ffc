/*
 * Reads and writes rows of the CredentialCompany table through named stored procedures, filling or
 * taking rows of the typed dstCredentialCompany dataset. Every method except the two transaction
 * overloads gets a connection string from clsConnection, opens its own SqlConnection, runs one
 * procedure and closes the connection after the call. The transaction overloads instead run on a
 * connection and transaction the caller has opened. Insert and update get their parameters from
 * clsDALCredentialCompanyParameter.SetParameter with an operation flag, while selects and deletes
 * add one integer parameter themselves. The bool result turns false when nothing was found or
 * affected, and any exception is rethrown to the caller.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace DORVAVO
{
	///<summary>
	///This is the DAL class for CredentialCompany table - there will be specific SPs here as requried.
	///</summary>
	public class clsDALCredentialCompany
	{
		public bool SelectRow(Int32 vintPK, ref DORVAVO.Datasets.Standard.dstCredentialCompany.tblCredentialCompanyDataTable rdtCredentialCompany)
		{
			bool blnReturn = true;
			const string cSTRPROCEDURENAME = "spSelect1CredentialCompany";
			string strConnString = "";

			try
			{
				clsConnection objclsConnection = new clsConnection();
				blnReturn = objclsConnection.GetConnectionString(ref strConnString);
				// open connection
				SqlConnection cnn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				cmd.CommandText = cSTRPROCEDURENAME;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = cnn;
				cnn.Open();
				// DataTable.Load adds the reader's rows to whatever the table already holds and
				// merges rows that share a primary key. The count check below therefore looks at
				// the whole table: a table passed in with two rows yields true even if the
				// procedure returns none.
				rdtCredentialCompany.Load(cmd.ExecuteReader());

				if (rdtCredentialCompany.Rows.Count == 0)
				{
					blnReturn = false;
				}

				cnn.Close();
			}
			catch (SqlException ex)
			{
				// Both handlers rethrow, so every exception reaches the caller and the method
				// returns a value only on the normal path.
				blnReturn = false;
				throw (ex);
			}
			catch (Exception ex)
			{
				blnReturn = false;
				throw (ex);
			}

			return blnReturn;
		}

		/// <summary>
		/// Same pattern as SelectRow but with no parameter: every row spSelectAllCredentialCompany
		/// returns is loaded, and a table still empty afterwards gives false.
		/// </summary>
		public bool SelectRows(ref DORVAVO.Datasets.Standard.dstCredentialCompany.tblCredentialCompanyDataTable rdtCredentialCompany)
		{
			bool blnReturn = true;
			const string cSTRPROCEDURENAME = "spSelectAllCredentialCompany";
			string cnstrng = "";

			try
			{
				clsConnection objclsConnection = new clsConnection();
				blnReturn = objclsConnection.GetConnectionString(ref cnstrng);
				// open connection
				SqlConnection cnn = new SqlConnection(cnstrng);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				cmd.CommandText = cSTRPROCEDURENAME;
				cmd.Connection = cnn;
				cnn.Open();
				rdtCredentialCompany.Load(cmd.ExecuteReader());

				if (rdtCredentialCompany.Rows.Count == 0)
				{
					blnReturn = false;
				}

				cnn.Close();
			}
			catch (SqlException ex)
			{
				blnReturn = false;
				throw (ex);
			}
			catch (Exception ex)
			{
				blnReturn = false;
				throw (ex);
			}

			return blnReturn;
		}

		/// <summary>
		/// Deletes by key through spDelete1CredentialCompany and judges success by the affected-row
		/// count. Exactly zero gives false, so a key with no row is reported rather than thrown.
		/// Any other count, including a negative one, leaves the result at the connection-string
		/// flag.
		/// </summary>
		public bool DeleteRow(Int32 vintPK)
		{
			bool blnReturn = true;
			const string cSTRPROCEDURENAME = "spDelete1CredentialCompany";
			string strConnString = "";
			Int64 lngEffected = 0;

			try
			{
				clsConnection objclsConnection = new clsConnection();
				blnReturn = objclsConnection.GetConnectionString(ref strConnString);
				// open connection
				SqlConnection cnn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				cmd.CommandText = cSTRPROCEDURENAME;
				cmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmd.Connection = cnn;
				cnn.Open();
				lngEffected = cmd.ExecuteNonQuery();
				if (lngEffected == 0)
				{
					blnReturn = false;
				}

				cnn.Close();

			}
			catch (SqlException ex)
			{
				blnReturn = false;
				throw (ex);
			}
			catch (Exception ex)
			{
				blnReturn = false;
				throw (ex);
			}

			return blnReturn;

		}

		/// <summary>
		/// Runs spDeleteAllCredentialCompany without parameters; as in DeleteRow, only an affected
		/// count of exactly zero turns the result false.
		/// </summary>
		public bool DeleteRows()
		{
			bool blnReturn = true;
			const string cSTRPROCEDURENAME = "spDeleteAllCredentialCompany";
			string strConnString = "";
			Int64 lngEffected = 0;

			try
			{
				clsConnection objclsConnection = new clsConnection();
				blnReturn = objclsConnection.GetConnectionString(ref strConnString);
				// open connection
				SqlConnection cnn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				cmd.CommandText = cSTRPROCEDURENAME;
				cmd.Connection = cnn;
				cnn.Open();
				lngEffected = cmd.ExecuteNonQuery();
				if (lngEffected == 0)
				{
					blnReturn = false;
				}

				cnn.Close();

			}
			catch (SqlException ex)
			{
				blnReturn = false;
				throw (ex);
			}
			catch (Exception ex)
			{
				blnReturn = false;
				throw (ex);
			}
			return blnReturn;

		}

		/// <summary>
		/// Inserts one row on a private connection and hands back its new key through
		/// rintPKRowJustInserted. There is no row-count check here, so the returned bool is just
		/// the result of GetConnectionString, and a failed insert shows up only as an exception.
		/// </summary>
		public bool InsertRow(DORVAVO.Datasets.Standard.dstCredentialCompany.tblCredentialCompanyRow vdrCredentialCompany, ref Int32 rintPKRowJustInserted)
		{
			bool blnReturn = true;
			const string cSTRPROCEDURENAME = "spInsertCredentialCompany";
			string cnstrng = "";

			clsDALCredentialCompanyParameter objclsDALCredentialCompanyParameter = new
			 clsDALCredentialCompanyParameter();

			try
			{
				//call this everytime - no harm ok not - waste of performance
				clsConnection objclsConnection = new clsConnection();
				blnReturn = objclsConnection.GetConnectionString(ref cnstrng);

				// open connection
				SqlConnection cnn = new SqlConnection(cnstrng);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				cmd.CommandText = cSTRPROCEDURENAME;
				// The procedure's parameters come entirely from SetParameter, given the row and
				// the Insert flag; no parameter is added in this method.
				objclsDALCredentialCompanyParameter.SetParameter(ref cmd, vdrCredentialCompany, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = cnn;
				cnn.Open();
				// ExecuteScalar yields the first column of the first row the procedure returns.
				// The unboxing cast needs that value to be an Int32, so a null result or another
				// numeric type such as decimal throws. In that case rintPKRowJustInserted keeps
				// the value the caller passed in.
				rintPKRowJustInserted = (Int32)cmd.ExecuteScalar();
				cnn.Close();
			}
			catch (SqlException ex)
			{
				blnReturn = false;
				throw (ex);
			}
			catch (Exception ex)
			{
				blnReturn = false;
				throw (ex);
			}

			return blnReturn;

		}

		/// <summary>
		/// Runs the same insert inside a caller-owned transaction: rcnn must already be open and
		/// rtrn begun on it. This method never opens, closes, commits or rolls back. With no
		/// connection-string lookup and no count check, it returns true whenever no exception is
		/// thrown.
		/// </summary>
		public bool InsertRow(DORVAVO.Datasets.Standard.dstCredentialCompany.tblCredentialCompanyRow vdrCredentialCompany, ref Int32 rintPKRowJustInserted, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnReturn = true;
			const string cSTRPROCEDURENAME = "spInsertCredentialCompany";

			clsDALCredentialCompanyParameter objclsDALCredentialCompanyParameter = new
			 clsDALCredentialCompanyParameter();

			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				cmd.CommandText = cSTRPROCEDURENAME;
				objclsDALCredentialCompanyParameter.SetParameter(ref cmd, vdrCredentialCompany, clsEnum.enmSQLOperation.Insert);
				cmd.Connection = rcnn;
				// SqlClient refuses to execute a command on a connection with a pending local
				// transaction unless Transaction is set to that transaction, so this assignment is
				// required.
				cmd.Transaction = rtrn;
				rintPKRowJustInserted = (Int32)cmd.ExecuteScalar();
			}
			catch (SqlException ex)
			{
				blnReturn = false;
				throw (ex);
			}
			catch (Exception ex)
			{
				blnReturn = false;
				throw (ex);
			}

			return blnReturn;

		}

		/// <summary>
		/// Updates the row on a private connection, with parameters built by SetParameter under the
		/// Update flag. Zero affected rows gives false, and a failed connection-string lookup also
		/// leaves false.
		/// </summary>
		public bool UpdateRow(DORVAVO.Datasets.Standard.dstCredentialCompany.tblCredentialCompanyRow vdrCredentialCompany)
		{
			bool blnReturn = true;
			const string cSTRPROCEDURENAME = "spUpdateCredentialCompany";
			string cnstrng = "";
			Int64 lngEffected = 0;

			clsDALCredentialCompanyParameter objclsDALCredentialCompanyParameter = new
			 clsDALCredentialCompanyParameter();

			try
			{
				//call this everytime - no harm ok not - waste of performance
				clsConnection objclsConnection = new clsConnection();
				blnReturn = objclsConnection.GetConnectionString(ref cnstrng);

				// open connection
				SqlConnection cnn = new SqlConnection(cnstrng);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				cmd.CommandText = cSTRPROCEDURENAME;
				objclsDALCredentialCompanyParameter.SetParameter(ref cmd, vdrCredentialCompany, clsEnum.enmSQLOperation.Update);
				cmd.Connection = cnn;
				cnn.Open();
				lngEffected = cmd.ExecuteNonQuery();
				if (lngEffected == 0)
				{
					blnReturn = false;
				}
				cnn.Close();
			}
			catch (SqlException ex)
			{
				blnReturn = false;
				throw (ex);
			}
			catch (Exception ex)
			{
				blnReturn = false;
				throw (ex);
			}

			return blnReturn;

		}

		/// <summary>
		/// Transaction variant of UpdateRow. The caller keeps ownership of rcnn and rtrn as in the
		/// insert overload, and the result is false only when the update affects zero rows.
		/// </summary>
		public bool UpdateRow(DORVAVO.Datasets.Standard.dstCredentialCompany.tblCredentialCompanyRow vdrCredentialCompany, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnReturn = true;
			const string cSTRPROCEDURENAME = "spUpdateCredentialCompany";
			Int64 lngEffected = 0;

			clsDALCredentialCompanyParameter objclsDALCredentialCompanyParameter = new
			 clsDALCredentialCompanyParameter();

			try
			{
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				cmd.CommandText = cSTRPROCEDURENAME;
				objclsDALCredentialCompanyParameter.SetParameter(ref cmd, vdrCredentialCompany, clsEnum.enmSQLOperation.Update);
				cmd.Connection = rcnn;
				cmd.Transaction = rtrn;
				lngEffected = cmd.ExecuteNonQuery();
				if (lngEffected == 0)
				{
					blnReturn = false;
				}
			}
			catch (SqlException ex)
			{
				blnReturn = false;
				throw (ex);
			}
			catch (Exception ex)
			{
				blnReturn = false;
				throw (ex);
			}
			return blnReturn;

		}

		public bool SelectByFKAccount(Int32 vintFK, ref DORVAVO.Datasets.Standard.dstCredentialCompany.tblCredentialCompanyDataTable rdtCredentialCompany)
		{
			bool blnReturn = true;
			const string cSTRPROCEDURENAME = "spSelectByFKForCredentialCompanyByAccount";
			string strConnString = "";

			try
			{
				clsConnection objclsConnection = new clsConnection();
				blnReturn = objclsConnection.GetConnectionString(ref strConnString);
				// open connection
				SqlConnection cnn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				cmd.CommandText = cSTRPROCEDURENAME;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = cnn;
				cnn.Open();
				rdtCredentialCompany.Load(cmd.ExecuteReader());

				if (rdtCredentialCompany.Rows.Count == 0)
				{
					blnReturn = false;
				}

				cnn.Close();
			}
			catch (SqlException ex)
			{
				blnReturn = false;
				throw (ex);
			}
			catch (Exception ex)
			{
				blnReturn = false;
				throw (ex);
			}

			return blnReturn;
		}

		public bool SelectByFKCompany(Int32 vintFK, ref DORVAVO.Datasets.Standard.dstCredentialCompany.tblCredentialCompanyDataTable rdtCredentialCompany)
		{
			bool blnReturn = true;
			const string cSTRPROCEDURENAME = "spSelectByFKForCredentialCompanyByCompany";
			string strConnString = "";

			try
			{
				clsConnection objclsConnection = new clsConnection();
				blnReturn = objclsConnection.GetConnectionString(ref strConnString);
				// open connection
				SqlConnection cnn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				cmd.CommandText = cSTRPROCEDURENAME;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = cnn;
				cnn.Open();
				rdtCredentialCompany.Load(cmd.ExecuteReader());

				if (rdtCredentialCompany.Rows.Count == 0)
				{
					blnReturn = false;
				}

				cnn.Close();
			}
			catch (SqlException ex)
			{
				blnReturn = false;
				throw (ex);
			}
			catch (Exception ex)
			{
				blnReturn = false;
				throw (ex);
			}

			return blnReturn;
		}

		public bool DeleteByFKAccount(Int32 vintFK)
		{
			bool blnReturn = true;
			const string cSTRPROCEDURENAME = "spDeleteByFKForCredentialCompanyByAccount";
			string strConnString = "";
			Int64 lngEffected = 0;

			try
			{
				clsConnection objclsConnection = new clsConnection();
				blnReturn = objclsConnection.GetConnectionString(ref strConnString);
				// open connection
				SqlConnection cnn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				cmd.CommandText = cSTRPROCEDURENAME;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = cnn;
				cnn.Open();
				lngEffected = cmd.ExecuteNonQuery();
				if (lngEffected == 0)
				{
					blnReturn = false;
				}
				cnn.Close();
			}
			catch (SqlException ex)
			{
				blnReturn = false;
				throw (ex);
			}
			catch (Exception ex)
			{
				blnReturn = false;
				throw (ex);
			}
			return blnReturn;
		}

		/// <summary>
		/// Same as DeleteByFKAccount but calls spDeleteByFKForCredentialCompanyByCompany; only an
		/// affected count of exactly zero makes the result false.
		/// </summary>
		public bool DeleteByFKCompany(Int32 vintFK)
		{
			bool blnReturn = true;
			const string cSTRPROCEDURENAME = "spDeleteByFKForCredentialCompanyByCompany";
			string strConnString = "";
			Int64 lngEffected = 0;

			try
			{
				clsConnection objclsConnection = new clsConnection();
				blnReturn = objclsConnection.GetConnectionString(ref strConnString);
				// open connection
				SqlConnection cnn = new SqlConnection(strConnString);
				SqlCommand cmd = new SqlCommand();
				cmd.CommandType = CommandType.StoredProcedure;
				cmd.CommandText = cSTRPROCEDURENAME;
				cmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmd.Connection = cnn;
				cnn.Open();
				lngEffected = cmd.ExecuteNonQuery();
				if (lngEffected == 0)
				{
					blnReturn = false;
				}
				cnn.Close();
			}
			catch (SqlException ex)
			{
				blnReturn = false;
				throw (ex);
			}
			catch (Exception ex)
			{
				blnReturn = false;
				throw (ex);
			}
			return blnReturn;
		}

	}
}
