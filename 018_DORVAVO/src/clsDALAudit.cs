/*
 * Runs stored procedures on SQL Server that read, insert, update and delete audit rows, moving
 * data between those procedures and a typed dstAudit.tblAuditDataTable or tblAuditRow. Apart from
 * the two overloads that take a connection and a transaction, each method gets a connection string
 * from clsConnection and opens and closes its own SqlConnection around a single command. Reads
 * load the reader into the caller's table and return false when that table then holds no rows.
 * Writes return false when the procedure reports zero rows affected. Insert and update parameters
 * are filled by clsDALAuditParameter.SetParameter, and any exception is rethrown to the caller
 * rather than turned into a false result.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
	/// <summary>
	/// Has no fields, so calls share no state; each call creates its own clsConnection, command
	/// and, where needed, connection.
	/// </summary>
	public class clsDALAudit
	{
		/// <summary>
		/// Searches one company's audit rows by change description through
		/// spxSelectAuditByFKCompanyWherestrChangeDescriptionEquals, and the comparison itself
		/// happens in that procedure. The result starts as GetConnectionString's return value and
		/// drops to false if the table is empty afterward; nothing sets it back to true.
		/// </summary>
		public bool SelectAuditByFKCompanyWherestrChangeDescriptionEquals(int vintFK, string vstrChangeDescription, ref dstAudit.tblAuditDataTable rdtAudit)
		{
			bool blnResult = true;
			string strCommandText = "";
			string strConnectionString = "";

			try
			{
				clsConnection clsConnection = new clsConnection();
				// The bool from the connection-string lookup becomes the starting result; later
				// steps in this method can only lower it to false.
				blnResult = clsConnection.GetConnectionString(ref strConnectionString);

				SqlConnection cnnn = new SqlConnection(strConnectionString);
				SqlCommand cmmd = new SqlCommand();
				// With CommandType.StoredProcedure, CommandText is taken as a procedure name and
				// the parameters added below are bound by name.
				cmmd.CommandType = CommandType.StoredProcedure;

				strCommandText = "spxSelectAuditByFKCompanyWherestrChangeDescriptionEquals";
				cmmd.CommandText = strCommandText;
				// The key is sent as @lngFK with type Int, which matches the 32-bit vintFK.
				cmmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				// No size is given for the NVarChar parameter, so ADO.NET sizes it from the
				// string. A C# null is not DBNull.Value; ADO.NET treats it as a parameter with no
				// value, and only DBNull.Value sends SQL NULL.
				cmmd.Parameters.Add("@strChangeDescription", SqlDbType.NVarChar).Value = vstrChangeDescription;
				cmmd.Connection = cnnn;
				// The connection is opened after the command is wired to it, and it must be open
				// before ExecuteReader runs.
				cnnn.Open();
				// Load without a LoadOption uses PreserveChanges, so rows whose primary key
				// already exists in the table are merged and the rest are appended.
				rdtAudit.Load(cmmd.ExecuteReader());
				// Rows.Count also counts rows that were in the table before the call. A table
				// passed in with 3 rows therefore yields true even when the procedure returns
				// none, and false means "no match" only when the table arrives empty.
				if (rdtAudit.Rows.Count == 0)
				{
					blnResult = false;
				}
				cnnn.Close();
			}
			catch (SqlException sqlerr )
			{
				blnResult = false;
				// The SqlException is rethrown, so a database error reaches the caller as an
				// exception, not as a false return.
				throw sqlerr;
			}
			catch (Exception err )
			{
				// Any other failure, such as a malformed connection string or an unopenable
				// connection, is rethrown the same way.
				blnResult = false;
				throw err;
			}

			return blnResult;

		}

		/// <summary>
		/// Same flow and result rules as the Equals search, but it calls the Startswith procedure.
		/// The text is passed unchanged, and no wildcard characters are added on this side.
		/// </summary>
		public bool SelectAuditByFKCompanyWherestrChangeDescriptionStartswith(int vintFK, string vstrChangeDescription, ref dstAudit.tblAuditDataTable rdtAudit)
		{
			bool blnResult = true;
			string strCommandText = "";
			string strConnectionString = "";

			try
			{
				clsConnection clsConnection = new clsConnection();
				blnResult = clsConnection.GetConnectionString(ref strConnectionString);

				SqlConnection cnnn = new SqlConnection(strConnectionString);
				SqlCommand cmmd = new SqlCommand();
				cmmd.CommandType = CommandType.StoredProcedure;

				strCommandText = "spxSelectAuditByFKCompanyWherestrChangeDescriptionStartswith";
				cmmd.CommandText = strCommandText;
				cmmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				// The description is the same NVarChar parameter as in the Equals search, so the
				// same null and sizing behaviour applies.
				cmmd.Parameters.Add("@strChangeDescription", SqlDbType.NVarChar).Value = vstrChangeDescription;
				cmmd.Connection = cnnn;
				cnnn.Open();
				rdtAudit.Load(cmmd.ExecuteReader());
				if (rdtAudit.Rows.Count == 0)
				{
					blnResult = false;
				}
				cnnn.Close();
			}
			catch (SqlException sqlerr )
			{
				blnResult = false;
				throw sqlerr;
			}
			catch (Exception err )
			{
				blnResult = false;
				throw err;
			}

			return blnResult;

		}

		/// <summary>
		/// Contains variant of the description search. It uses the same parameters, the same table
		/// merge and the same rule that an empty table gives false.
		/// </summary>
		public bool SelectAuditByFKCompanyWherestrChangeDescriptionContains(int vintFK, string vstrChangeDescription, ref dstAudit.tblAuditDataTable rdtAudit)
		{
			bool blnResult = true;
			string strCommandText = "";
			string strConnectionString = "";

			try
			{
				clsConnection clsConnection = new clsConnection();
				blnResult = clsConnection.GetConnectionString(ref strConnectionString);

				SqlConnection cnnn = new SqlConnection(strConnectionString);
				SqlCommand cmmd = new SqlCommand();
				cmmd.CommandType = CommandType.StoredProcedure;

				strCommandText = "spxSelectAuditByFKCompanyWherestrChangeDescriptionContains";
				cmmd.CommandText = strCommandText;
				cmmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmmd.Parameters.Add("@strChangeDescription", SqlDbType.NVarChar).Value = vstrChangeDescription;
				cmmd.Connection = cnnn;
				cnnn.Open();
				// Rows from this procedure merge into any rows already present, exactly as in the
				// other reads that use the default Load.
				rdtAudit.Load(cmmd.ExecuteReader());
				if (rdtAudit.Rows.Count == 0)
				{
					blnResult = false;
				}
				cnnn.Close();
			}
			catch (SqlException sqlerr )
			{
				blnResult = false;
				throw sqlerr;
			}
			catch (Exception err )
			{
				blnResult = false;
				throw err;
			}

			return blnResult;

		}

		/// <summary>
		/// Endswith variant of the description search, identical apart from the procedure name.
		/// </summary>
		public bool SelectAuditByFKCompanyWherestrChangeDescriptionEndswith(int vintFK, string vstrChangeDescription, ref dstAudit.tblAuditDataTable rdtAudit)
		{
			bool blnResult = true;
			string strCommandText = "";
			string strConnectionString = "";

			try
			{
				clsConnection clsConnection = new clsConnection();
				blnResult = clsConnection.GetConnectionString(ref strConnectionString);

				SqlConnection cnnn = new SqlConnection(strConnectionString);
				SqlCommand cmmd = new SqlCommand();
				cmmd.CommandType = CommandType.StoredProcedure;

				strCommandText = "spxSelectAuditByFKCompanyWherestrChangeDescriptionEndswith";
				cmmd.CommandText = strCommandText;
				cmmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmmd.Parameters.Add("@strChangeDescription", SqlDbType.NVarChar).Value = vstrChangeDescription;
				cmmd.Connection = cnnn;
				cnnn.Open();
				rdtAudit.Load(cmmd.ExecuteReader());
				if (rdtAudit.Rows.Count == 0)
				{
					blnResult = false;
				}
				cnnn.Close();
			}
			catch (SqlException sqlerr )
			{
				blnResult = false;
				throw sqlerr;
			}
			catch (Exception err )
			{
				blnResult = false;
				throw err;
			}

			return blnResult;

		}

		/// <summary>
		/// Sends vblnProcessing as a Bit parameter together with the company key. The procedure
		/// name is fixed, but the flag value is whatever the caller passes, true or false.
		/// </summary>
		public bool SelectAuditByFKCompanyWhereblnProcessingTrue(int vintFK, Boolean vblnProcessing, ref dstAudit.tblAuditDataTable rdtAudit)
		{
			bool blnResult = true;
			string strCommandText = "";
			string strConnectionString = "";

			try
			{
				clsConnection clsConnection = new clsConnection();
				blnResult = clsConnection.GetConnectionString(ref strConnectionString);

				SqlConnection cnnn = new SqlConnection(strConnectionString);
				SqlCommand cmmd = new SqlCommand();
				cmmd.CommandType = CommandType.StoredProcedure;

				strCommandText = "spxSelectAuditByFKCompanyWhereblnProcessingTrue";
				cmmd.CommandText = strCommandText;
				cmmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				// A .NET bool maps to SQL bit, with true sent as 1 and false as 0.
				cmmd.Parameters.Add("@blnProcessing", SqlDbType.Bit).Value = vblnProcessing;
				cmmd.Connection = cnnn;
				cnnn.Open();
				rdtAudit.Load(cmmd.ExecuteReader());
				if (rdtAudit.Rows.Count == 0)
				{
					blnResult = false;
				}
				cnnn.Close();
			}
			catch (SqlException sqlerr )
			{
				blnResult = false;
				throw sqlerr;
			}
			catch (Exception err )
			{
				blnResult = false;
				throw err;
			}

			return blnResult;

		}

		/// <summary>
		/// Same shape as the True variant but calls the False procedure; it still forwards
		/// vblnProcessing unchanged.
		/// </summary>
		public bool SelectAuditByFKCompanyWhereblnProcessingFalse(int vintFK, Boolean vblnProcessing, ref dstAudit.tblAuditDataTable rdtAudit)
		{
			bool blnResult = true;
			string strCommandText = "";
			string strConnectionString = "";

			try
			{
				clsConnection clsConnection = new clsConnection();
				blnResult = clsConnection.GetConnectionString(ref strConnectionString);

				SqlConnection cnnn = new SqlConnection(strConnectionString);
				SqlCommand cmmd = new SqlCommand();
				cmmd.CommandType = CommandType.StoredProcedure;

				strCommandText = "spxSelectAuditByFKCompanyWhereblnProcessingFalse";
				cmmd.CommandText = strCommandText;
				cmmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmmd.Parameters.Add("@blnProcessing", SqlDbType.Bit).Value = vblnProcessing;
				cmmd.Connection = cnnn;
				cnnn.Open();
				rdtAudit.Load(cmmd.ExecuteReader());
				if (rdtAudit.Rows.Count == 0)
				{
					blnResult = false;
				}
				cnnn.Close();
			}
			catch (SqlException sqlerr )
			{
				blnResult = false;
				throw sqlerr;
			}
			catch (Exception err )
			{
				blnResult = false;
				throw err;
			}

			return blnResult;

		}

		/// <summary>
		/// Exact-date search for one company. It is the only read here that loads with
		/// OverwriteChanges instead of the default option.
		/// </summary>
		public bool SelectAuditByFKCompanyWheredtmDateChangedEquals(int vintFK, DateTime vdtmDateChanged, ref dstAudit.tblAuditDataTable rdtAudit)
		{
			bool blnResult = true;
			string strCommandText = "";
			string strConnectionString = "";

			try
			{
				clsConnection clsConnection = new clsConnection();
				blnResult = clsConnection.GetConnectionString(ref strConnectionString);

				SqlConnection cnnn = new SqlConnection(strConnectionString);
				SqlCommand cmmd = new SqlCommand();
				cmmd.CommandType = CommandType.StoredProcedure;

				strCommandText = "spxSelectAuditByFKCompanyWheredtmDateChangedEquals";
				cmmd.CommandText = strCommandText;
				cmmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				// SqlDbType.DateTime keeps about 3.33 ms precision, so the value is rounded to a
				// .000, .003 or .007 millisecond tick before the procedure compares it;
				// 12:00:00.005 becomes 12:00:00.007. A DateTime outside the SQL datetime range,
				// such as DateTime.MinValue, fails when the command runs.
				cmmd.Parameters.Add("@dtmDateChanged", SqlDbType.DateTime).Value = vdtmDateChanged;
				cmmd.Connection = cnnn;
				cnnn.Open();
				// OverwriteChanges replaces both the current and the original version of any row
				// with a matching primary key, so unsaved edits to those rows in the caller's
				// table are discarded.
				rdtAudit.Load(cmmd.ExecuteReader(), LoadOption.OverwriteChanges);
				if (rdtAudit.Rows.Count == 0)
				{
					blnResult = false;
				}
				cnnn.Close();
			}
			catch (SqlException sqlerr )
			{
				blnResult = false;
				throw sqlerr;
			}
			catch (Exception err )
			{
				blnResult = false;
				throw err;
			}

			return blnResult;

		}

		/// <summary>
		/// Greaterthan variant of the date search. It has the same datetime rounding and range
		/// limits and uses the default Load merge.
		/// </summary>
		public bool SelectAuditByFKCompanyWheredtmDateChangedGreaterthan(int vintFK, DateTime vdtmDateChanged, ref dstAudit.tblAuditDataTable rdtAudit)
		{
			bool blnResult = true;
			string strCommandText = "";
			string strConnectionString = "";

			try
			{
				clsConnection clsConnection = new clsConnection();
				blnResult = clsConnection.GetConnectionString(ref strConnectionString);

				SqlConnection cnnn = new SqlConnection(strConnectionString);
				SqlCommand cmmd = new SqlCommand();
				cmmd.CommandType = CommandType.StoredProcedure;

				strCommandText = "spxSelectAuditByFKCompanyWheredtmDateChangedGreaterthan";
				cmmd.CommandText = strCommandText;
				cmmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmmd.Parameters.Add("@dtmDateChanged", SqlDbType.DateTime).Value = vdtmDateChanged;
				cmmd.Connection = cnnn;
				cnnn.Open();
				rdtAudit.Load(cmmd.ExecuteReader());
				if (rdtAudit.Rows.Count == 0)
				{
					blnResult = false;
				}
				cnnn.Close();
			}
			catch (SqlException sqlerr )
			{
				blnResult = false;
				throw sqlerr;
			}
			catch (Exception err )
			{
				blnResult = false;
				throw err;
			}

			return blnResult;

		}

		/// <summary>
		/// Greaterthanorequalto variant of the date search, differing only in the procedure it
		/// calls.
		/// </summary>
		public bool SelectAuditByFKCompanyWheredtmDateChangedGreaterthanorequalto(int vintFK, DateTime vdtmDateChanged, ref dstAudit.tblAuditDataTable rdtAudit)
		{
			bool blnResult = true;
			string strCommandText = "";
			string strConnectionString = "";

			try
			{
				clsConnection clsConnection = new clsConnection();
				blnResult = clsConnection.GetConnectionString(ref strConnectionString);

				SqlConnection cnnn = new SqlConnection(strConnectionString);
				SqlCommand cmmd = new SqlCommand();
				cmmd.CommandType = CommandType.StoredProcedure;

				strCommandText = "spxSelectAuditByFKCompanyWheredtmDateChangedGreaterthanorequalto";
				cmmd.CommandText = strCommandText;
				cmmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmmd.Parameters.Add("@dtmDateChanged", SqlDbType.DateTime).Value = vdtmDateChanged;
				cmmd.Connection = cnnn;
				cnnn.Open();
				rdtAudit.Load(cmmd.ExecuteReader());
				if (rdtAudit.Rows.Count == 0)
				{
					blnResult = false;
				}
				cnnn.Close();
			}
			catch (SqlException sqlerr )
			{
				blnResult = false;
				throw sqlerr;
			}
			catch (Exception err )
			{
				blnResult = false;
				throw err;
			}

			return blnResult;

		}

		/// <summary>
		/// Lessthan variant of the date search, differing only in the procedure it calls.
		/// </summary>
		public bool SelectAuditByFKCompanyWheredtmDateChangedLessthan(int vintFK, DateTime vdtmDateChanged, ref dstAudit.tblAuditDataTable rdtAudit)
		{
			bool blnResult = true;
			string strCommandText = "";
			string strConnectionString = "";

			try
			{
				clsConnection clsConnection = new clsConnection();
				blnResult = clsConnection.GetConnectionString(ref strConnectionString);

				SqlConnection cnnn = new SqlConnection(strConnectionString);
				SqlCommand cmmd = new SqlCommand();
				cmmd.CommandType = CommandType.StoredProcedure;

				strCommandText = "spxSelectAuditByFKCompanyWheredtmDateChangedLessthan";
				cmmd.CommandText = strCommandText;
				cmmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmmd.Parameters.Add("@dtmDateChanged", SqlDbType.DateTime).Value = vdtmDateChanged;
				cmmd.Connection = cnnn;
				cnnn.Open();
				rdtAudit.Load(cmmd.ExecuteReader());
				if (rdtAudit.Rows.Count == 0)
				{
					blnResult = false;
				}
				cnnn.Close();
			}
			catch (SqlException sqlerr )
			{
				blnResult = false;
				throw sqlerr;
			}
			catch (Exception err )
			{
				blnResult = false;
				throw err;
			}

			return blnResult;

		}

		/// <summary>
		/// Lessthanorequalto variant of the date search, differing only in the procedure it calls.
		/// </summary>
		public bool SelectAuditByFKCompanyWheredtmDateChangedLessthanorequalto(int vintFK, DateTime vdtmDateChanged, ref dstAudit.tblAuditDataTable rdtAudit)
		{
			bool blnResult = true;
			string strCommandText = "";
			string strConnectionString = "";

			try
			{
				clsConnection clsConnection = new clsConnection();
				blnResult = clsConnection.GetConnectionString(ref strConnectionString);

				SqlConnection cnnn = new SqlConnection(strConnectionString);
				SqlCommand cmmd = new SqlCommand();
				cmmd.CommandType = CommandType.StoredProcedure;

				strCommandText = "spxSelectAuditByFKCompanyWheredtmDateChangedLessthanorequalto";
				cmmd.CommandText = strCommandText;
				cmmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmmd.Parameters.Add("@dtmDateChanged", SqlDbType.DateTime).Value = vdtmDateChanged;
				cmmd.Connection = cnnn;
				cnnn.Open();
				rdtAudit.Load(cmmd.ExecuteReader());
				if (rdtAudit.Rows.Count == 0)
				{
					blnResult = false;
				}
				cnnn.Close();
			}
			catch (SqlException sqlerr )
			{
				blnResult = false;
				throw sqlerr;
			}
			catch (Exception err )
			{
				blnResult = false;
				throw err;
			}

			return blnResult;

		}

		/// <summary>
		/// Range search for one company. Both bounds are passed exactly as given, and their order
		/// and inclusiveness are decided by the procedure.
		/// </summary>
		public bool SelectAuditByFKCompanyWheredtmDateChangedBetween(int vintFK, DateTime vdtmDateChangedFrom, DateTime vdtmDateChangedTo, ref dstAudit.tblAuditDataTable rdtAudit)
		{
			bool blnResult = true;
			string strCommandText = "";
			string strConnectionString = "";

			try
			{
				clsConnection clsConnection = new clsConnection();
				blnResult = clsConnection.GetConnectionString(ref strConnectionString);

				SqlConnection cnnn = new SqlConnection(strConnectionString);
				SqlCommand cmmd = new SqlCommand();
				cmmd.CommandType = CommandType.StoredProcedure;

				strCommandText = "spxSelectAuditByFKCompanyWheredtmDateChangedBetween";
				cmmd.CommandText = strCommandText;
				cmmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				// Each bound is rounded to datetime precision separately, so a range ending at
				// .998 ms is sent with an end of .997.
				cmmd.Parameters.Add("@dtmDateChangedFrom", SqlDbType.DateTime).Value = vdtmDateChangedFrom;
				cmmd.Parameters.Add("@dtmDateChangedTo", SqlDbType.DateTime).Value = vdtmDateChangedTo;
				cmmd.Connection = cnnn;
				cnnn.Open();
				rdtAudit.Load(cmmd.ExecuteReader());
				if (rdtAudit.Rows.Count == 0)
				{
					blnResult = false;
				}
				cnnn.Close();
			}
			catch (SqlException sqlerr )
			{
				blnResult = false;
				throw sqlerr;
			}
			catch (Exception err )
			{
				blnResult = false;
				throw err;
			}

			return blnResult;

		}

		/// <summary>
		/// Takes no company key; the procedure is called with no parameters, and an empty table
		/// afterward gives false.
		/// </summary>
		public bool SelectAuditWhereblnProcessingTrue(ref dstAudit.tblAuditDataTable rdtAudit)
		{
			bool blnResult = true;
			string strCommandText = "";
			string strConnectionString = "";

			try
			{
				clsConnection clsConnection = new clsConnection();
				blnResult = clsConnection.GetConnectionString(ref strConnectionString);

				SqlConnection cnnn = new SqlConnection(strConnectionString);
				SqlCommand cmmd = new SqlCommand();
				cmmd.CommandType = CommandType.StoredProcedure;

				strCommandText = "spxSelectAuditWhereblnProcessingTrue";
				cmmd.CommandText = strCommandText;
				// No parameters are added, so the procedure must declare none or give defaults for
				// all of them.
				cmmd.Connection = cnnn;
				cnnn.Open();
				rdtAudit.Load(cmmd.ExecuteReader());
				if (rdtAudit.Rows.Count == 0)
				{
					blnResult = false;
				}
				cnnn.Close();
			}
			catch (SqlException sqlerr )
			{
				blnResult = false;
				throw sqlerr;
			}
			catch (Exception err )
			{
				blnResult = false;
				throw err;
			}

			return blnResult;
		}

		/// <summary>
		/// Loads a single audit row by primary key through spSelect1Audit, and returns false when
		/// the table is still empty afterward.
		/// </summary>
		public bool SelectRow(int vintPK, ref dstAudit.tblAuditDataTable rdtAudit)
		{
			bool blnResult = true;
			string strCommandText = "";
			string strConnectionString = "";

			try
			{
				clsConnection clsConnection = new clsConnection();
				blnResult = clsConnection.GetConnectionString(ref strConnectionString);

				SqlConnection cnnn = new SqlConnection(strConnectionString);
				SqlCommand cmmd = new SqlCommand();

				cmmd.CommandType = CommandType.StoredProcedure;

				strCommandText = "spSelect1Audit";
				cmmd.CommandText = strCommandText;
				// The key goes in as @lngPK with type Int.
				cmmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmmd.Connection = cnnn;
				cnnn.Open();
				rdtAudit.Load(cmmd.ExecuteReader());
				if (rdtAudit.Rows.Count == 0)
				{
					blnResult = false;
				}
				cnnn.Close();

			}
			catch (SqlException sqlerr)
			{
				blnResult = false;
				throw sqlerr;
			}
			catch (Exception err)
			{
				blnResult = false;
				throw err;
			}
			return blnResult;

		}

		/// <summary>
		/// Loads everything spSelectAllAudit returns into the caller's table, all held in memory at
		/// once, and returns false if nothing ends up in the table.
		/// </summary>
		public bool SelectRows(ref dstAudit.tblAuditDataTable rdtAudit)
		{
			bool blnResult = true;
			string strCommandText = "";
			string strConnectionString = "";

			try
			{
				clsConnection clsConnection = new clsConnection();
				blnResult = clsConnection.GetConnectionString(ref strConnectionString);

				SqlConnection cnnn = new SqlConnection(strConnectionString);
				SqlCommand cmmd = new SqlCommand();

				cmmd.CommandType = CommandType.StoredProcedure;

				strCommandText = "spSelectAllAudit";
				cmmd.CommandText = strCommandText;
				cmmd.Connection = cnnn;
				cnnn.Open();
				rdtAudit.Load(cmmd.ExecuteReader());
				if (rdtAudit.Rows.Count == 0)
				{
					blnResult = false;
				}
				cnnn.Close();

			}
			catch (SqlException sqlerr)
			{
				blnResult = false;
				throw sqlerr;
			}
			catch (Exception err)
			{
				blnResult = false;
				throw err;
			}
			return blnResult;

		}

		/// <summary>
		/// Deletes one audit row by primary key through spDelete1Audit. The result comes from the
		/// affected-row count, not from a reader.
		/// </summary>
		public bool DeleteRow(int vintPK)
		{
			bool blnResult = true;
			string strCommandText = "";
			string strConnectionString = "";
			int intRowsAffected = 0;

			try
			{
				clsConnection clsConnection = new clsConnection();
				blnResult = clsConnection.GetConnectionString(ref strConnectionString);

				SqlConnection cnnn = new SqlConnection(strConnectionString);
				SqlCommand cmmd = new SqlCommand();

				cmmd.CommandType = CommandType.StoredProcedure;

				strCommandText = "spDelete1Audit";
				cmmd.CommandText = strCommandText;
				cmmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vintPK;
				cmmd.Connection = cnnn;
				cnnn.Open();
				// ExecuteNonQuery returns the affected-row count, but returns -1 when the
				// procedure runs with SET NOCOUNT ON; -1 passes the zero test below and leaves the
				// result true.
				intRowsAffected = cmmd.ExecuteNonQuery();
				// Zero affected rows gives false rather than an exception, so callers must check
				// the return value to find out whether anything was removed.
				if (intRowsAffected == 0)
				{
					blnResult = false;
				}
				cnnn.Close();

			}
			catch (SqlException sqlerr)
			{
				blnResult = false;
				throw sqlerr;
			}
			catch (Exception err)
			{
				blnResult = false;
				throw err;
			}
			return blnResult;

		}

		/// <summary>
		/// Runs spDeleteAllAudit with no parameters. It returns false only when the procedure
		/// reports zero rows affected, and the -1 rule above applies here too.
		/// </summary>
		public bool DeleteRows()
		{
			bool blnResult = true;
			string strCommandText = "";
			string strConnectionString = "";
			int intRowsAffected = 0;

			try
			{
				clsConnection clsConnection = new clsConnection();
				blnResult = clsConnection.GetConnectionString(ref strConnectionString);

				SqlConnection cnnn = new SqlConnection(strConnectionString);
				SqlCommand cmmd = new SqlCommand();

				cmmd.CommandType = CommandType.StoredProcedure;

				strCommandText = "spDeleteAllAudit";
				cmmd.CommandText = strCommandText;
				cmmd.Connection = cnnn;
				cnnn.Open();
				intRowsAffected = cmmd.ExecuteNonQuery();
				if (intRowsAffected == 0)
				{
					blnResult = false;
				}
				cnnn.Close();

			}
			catch (SqlException sqlerr)
			{
				blnResult = false;
				throw sqlerr;
			}
			catch (Exception err)
			{
				blnResult = false;
				throw err;
			}
			return blnResult;

		}

		/// <summary>
		/// Inserts one row on its own connection and passes the new primary key back through
		/// rintPKRowJustInserted. There is no affected-row check, so the result is only
		/// GetConnectionString's return value.
		/// </summary>
		public bool InsertRow(dstAudit.tblAuditRow vdrAudit, ref int rintPKRowJustInserted)
		{
			bool blnResult = true;
			string strCommandText = "";
			string strConnectionString = "";
			// The parameter helper is created before the try block, so a failure while
			// constructing it escapes without going through the catch blocks.
			clsDALAuditParameter clsDALParameter = new clsDALAuditParameter();


			try
			{
				clsConnection clsConnection = new clsConnection();
				blnResult = clsConnection.GetConnectionString(ref strConnectionString);

				SqlConnection cnnn = new SqlConnection(strConnectionString);
				SqlCommand cmmd = new SqlCommand();

				cmmd.CommandType = CommandType.StoredProcedure;

				strCommandText = "spInsertAudit";
				cmmd.CommandText = strCommandText;
				// SetParameter receives the command by ref and adds the parameters from vdrAudit
				// for the Insert operation. It must run before ExecuteScalar, or the procedure is
				// called without them.
				clsDALParameter.SetParameter(ref cmmd, vdrAudit, clsEnum.enmSQLOperation.Insert);
				cmmd.Connection = cnnn;
				cnnn.Open();
				// ExecuteScalar returns the first column of the first row, and the (int) cast
				// unboxes it. That value must therefore be a SQL int: a decimal or DBNull throws
				// InvalidCastException, and no row at all (null) throws NullReferenceException.
				rintPKRowJustInserted = (int) cmmd.ExecuteScalar();
				cnnn.Close();

			}
			catch (SqlException sqlerr)
			{
				blnResult = false;
				throw sqlerr;
			}
			catch (Exception err)
			{
				blnResult = false;
				throw err;
			}
			return blnResult;

		}

		/// <summary>
		/// Transaction form of the insert. The caller supplies an already open connection and its
		/// transaction, and this method never opens, closes, commits or rolls back, so the row only
		/// persists once the caller commits rtrn. Both ref arguments are used but never reassigned.
		/// </summary>
		public bool InsertRow(dstAudit.tblAuditRow vdrAudit, ref int rintPKRowJustInserted, ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
		{
			bool blnResult = true;
			string strCommandText = "";

			clsDALAuditParameter clsDALParameter = new clsDALAuditParameter();

			try
			{
				System.Data.SqlClient.SqlCommand cmmd = new System.Data.SqlClient.SqlCommand();
				cmmd.CommandType = System.Data.CommandType.StoredProcedure;

				strCommandText = "spInsertAudit";
				cmmd.CommandText = strCommandText;
				clsDALParameter.SetParameter(ref cmmd, vdrAudit, clsEnum.enmSQLOperation.Insert);
				cmmd.Connection = rcnn;
				// Once the connection has a pending local transaction, SqlCommand refuses to run
				// without a matching Transaction and throws InvalidOperationException. rtrn must
				// belong to rcnn.
				cmmd.Transaction = rtrn;
				// Follows the same int-unboxing rule as the other overload. If ExecuteScalar or
				// the cast throws, rintPKRowJustInserted keeps the value the caller passed in.
				rintPKRowJustInserted = (int)cmmd.ExecuteScalar();

			}
			catch (SqlException sqlerr)
			{
				blnResult = false;
				throw sqlerr;
			}
			catch (Exception err)
			{
				blnResult = false;
				throw err;
			}

			// There is no connection-string lookup or count check here, so a normal return is
			// always true.
			return blnResult;
		}

		/// <summary>
		/// Updates one row on its own connection through spUpdateAudit, using parameters from
		/// vdrAudit. It returns false when the procedure reports zero affected rows.
		/// </summary>
		public bool UpdateRow(dstAudit.tblAuditRow vdrAudit)
		{
			bool blnResult = true;
			string strCommandText = "";
			string strConnectionString = "";
			int intRowsAffected = 0;
			clsDALAuditParameter clsDALParameter = new clsDALAuditParameter();

			try
			{
				clsConnection clsConnection = new clsConnection();
				blnResult = clsConnection.GetConnectionString(ref strConnectionString);

				SqlConnection cnnn = new SqlConnection(strConnectionString);
				SqlCommand cmmd = new SqlCommand();

				cmmd.CommandType = CommandType.StoredProcedure;

				strCommandText = "spUpdateAudit";
				cmmd.CommandText = strCommandText;
				// Passing the Update operation lets the helper build the parameter set for
				// spUpdateAudit from the same row type used by the insert.
				clsDALParameter.SetParameter(ref cmmd, vdrAudit, clsEnum.enmSQLOperation.Update);
				cmmd.Connection = cnnn;
				cnnn.Open();
				intRowsAffected = cmmd.ExecuteNonQuery();
				// Zero affected rows comes back as false, not as an exception, so callers must
				// check the return value to detect an update that changed nothing.
				if (intRowsAffected == 0)
				{
					blnResult = false;
				}
				cnnn.Close();

			}
			catch (SqlException sqlerr)
			{
				blnResult = false;
				throw sqlerr;
			}
			catch (Exception err)
			{
				blnResult = false;
				throw err;
			}
			return blnResult;

		}

		/// <summary>
		/// Transaction form of UpdateRow. The caller owns the open connection and the transaction
		/// and decides whether to commit or roll back. It returns false on zero affected rows and
		/// otherwise true.
		/// </summary>
		public bool UpdateRow(dstAudit.tblAuditRow vdrAudit, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnResult = true;
			string strCommandText = "";
			int intRowsAffected = 0;

			clsDALAuditParameter clsDALParameter = new clsDALAuditParameter();

			try
			{
				System.Data.SqlClient.SqlCommand cmmd = new System.Data.SqlClient.SqlCommand();
				cmmd.CommandType = System.Data.CommandType.StoredProcedure;

				strCommandText = "spUpdateAudit";
				cmmd.CommandText = strCommandText;
				clsDALParameter.SetParameter(ref cmmd, vdrAudit, clsEnum.enmSQLOperation.Update);
				cmmd.Connection = rcnn;
				// The command is enlisted in rtrn, so the update is undone if the caller rolls
				// back.
				cmmd.Transaction = rtrn;
				intRowsAffected = cmmd.ExecuteNonQuery();
				if (intRowsAffected == 0)
				{
					blnResult = false;
				}

			}
			catch (SqlException sqlerr)
			{
				blnResult = false;
				throw sqlerr;
			}
			catch (Exception err)
			{
				blnResult = false;
				throw err;
			}

			return blnResult;
		}

		/// <summary>
		/// Loads every audit row for one company key through spSelectByFKForAuditByCompany, merging
		/// into the caller's table. It returns false when that table is empty afterward.
		/// </summary>
		public bool SelectByFKCompany(int vintFK, ref dstAudit.tblAuditDataTable rdtAudit)
		{
			bool blnResult = true;
			string strCommandText = "";
			string strConnectionString = "";

			try
			{
				clsConnection clsConnection = new clsConnection();
				blnResult = clsConnection.GetConnectionString(ref strConnectionString);

				SqlConnection cnnn = new SqlConnection(strConnectionString);
				SqlCommand cmmd = new SqlCommand();

				cmmd.CommandType = CommandType.StoredProcedure;

				strCommandText = "spSelectByFKForAuditByCompany";
				cmmd.CommandText = strCommandText;
				cmmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmmd.Connection = cnnn;
				cnnn.Open();
				rdtAudit.Load(cmmd.ExecuteReader());
				if (rdtAudit.Rows.Count == 0)
				{
					blnResult = false;
				}
				cnnn.Close();

			}
			catch (SqlException sqlerr )
			{
				blnResult = false;
				throw sqlerr;
			}
			catch (Exception err )
			{
				blnResult = false;
				throw err;
			}
			return blnResult;

		}

		/// <summary>
		/// Same as the company lookup but keyed on an employee and calling
		/// spSelectByFKForAuditByEmployee.
		/// </summary>
		public bool SelectByFKEmployee(int vintFK, ref dstAudit.tblAuditDataTable rdtAudit)
		{
			bool blnResult = true;
			string strCommandText = "";
			string strConnectionString = "";

			try
			{
				clsConnection clsConnection = new clsConnection();
				blnResult = clsConnection.GetConnectionString(ref strConnectionString);

				SqlConnection cnnn = new SqlConnection(strConnectionString);
				SqlCommand cmmd = new SqlCommand();

				cmmd.CommandType = CommandType.StoredProcedure;

				strCommandText = "spSelectByFKForAuditByEmployee";
				cmmd.CommandText = strCommandText;
				cmmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmmd.Connection = cnnn;
				cnnn.Open();
				rdtAudit.Load(cmmd.ExecuteReader());
				if (rdtAudit.Rows.Count == 0)
				{
					blnResult = false;
				}
				cnnn.Close();

			}
			catch (SqlException sqlerr )
			{
				blnResult = false;
				throw sqlerr;
			}
			catch (Exception err )
			{
				blnResult = false;
				throw err;
			}
			return blnResult;

		}

		/// <summary>
		/// Deletes all audit rows for one company key. It returns true for any nonzero count,
		/// including -1, and false only for zero.
		/// </summary>
		public bool DeleteByFKCompany(int vintFK)
		{
			bool blnResult = true;
			string strCommandText = "";
			string strConnectionString = "";
			int intRowsAffected = 0;

			try
			{
				clsConnection clsConnection = new clsConnection();
				blnResult = clsConnection.GetConnectionString(ref strConnectionString);

				SqlConnection cnnn = new SqlConnection(strConnectionString);
				SqlCommand cmmd = new SqlCommand();

				cmmd.CommandType = CommandType.StoredProcedure;

				strCommandText = "spDeleteByFKForAuditByCompany";
				cmmd.CommandText = strCommandText;
				cmmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmmd.Connection = cnnn;
				cnnn.Open();
				// The count covers every row the procedure reports; 5 deleted rows and 1 deleted
				// row both give true.
				intRowsAffected = cmmd.ExecuteNonQuery();
				if (intRowsAffected == 0)
				{
					blnResult = false;
				}
				cnnn.Close();

			}
			catch (SqlException sqlerr )
			{
				blnResult = false;
				throw sqlerr;
			}
			catch (Exception err )
			{
				blnResult = false;
				throw err;
			}
			return blnResult;

		}

		/// <summary>
		/// Employee-keyed counterpart of DeleteByFKCompany, calling spDeleteByFKForAuditByEmployee
		/// with the same result rules.
		/// </summary>
		public bool DeleteByFKEmployee(int vintFK)
		{
			bool blnResult = true;
			string strCommandText = "";
			string strConnectionString = "";
			int intRowsAffected = 0;

			try
			{
				clsConnection clsConnection = new clsConnection();
				blnResult = clsConnection.GetConnectionString(ref strConnectionString);

				SqlConnection cnnn = new SqlConnection(strConnectionString);
				SqlCommand cmmd = new SqlCommand();

				cmmd.CommandType = CommandType.StoredProcedure;

				strCommandText = "spDeleteByFKForAuditByEmployee";
				cmmd.CommandText = strCommandText;
				cmmd.Parameters.Add("@lngFK", SqlDbType.Int).Value = vintFK;
				cmmd.Connection = cnnn;
				cnnn.Open();
				intRowsAffected = cmmd.ExecuteNonQuery();
				if (intRowsAffected == 0)
				{
					blnResult = false;
				}
				cnnn.Close();

			}
			catch (SqlException sqlerr )
			{
				blnResult = false;
				throw sqlerr;
			}
			catch (Exception err )
			{
				blnResult = false;
				throw err;
			}
			return blnResult;

		}

	}
}
