using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;
using DORVAVO;

namespace BRASAVEL
{

	/// <summary>
	/// Business Logic Layer class for table tblPayCarBenefitInKind.
	/// </summary>
	/// 
	public class clsPayCarBenefitInKind
	{
		/// <summary>
		/// Method to set row defaults for the row. You can use this to modify the default values from
		/// the database, and set the display/e.t.c fields on the datatable that are needed because of the way we
		/// load values from the UI into datables and back.
		/// </summary>
		/// <returns>Returns true if successful.</returns>
		public bool SetRowDefaults(
		ref dstPayCarBenefitInKind.tblPayCarBenefitInKindRow rdrPayCarBenefitInKind)
		{
			// The row is changed in place through the ref parameter, so the caller's row holds
			// these values afterwards.
			bool blnSuccess = true;

			try
			{
				// Every column is given a value, so later reads of the typed row do not hit
				// DBNull. A zero foreign key here means no employee, pay or employee car record is
				// linked yet.
				rdrPayCarBenefitInKind.lngFKEmployee = 0;
				rdrPayCarBenefitInKind.strMakeAndModel = "";
				rdrPayCarBenefitInKind.strRegistrationNumber = "";
				// Unset dates take the shared dtm_DEFAULT_VALUE rather than a real date. Code that
				// reads these columns must compare against that value to tell "not entered" from a
				// real date.
				rdrPayCarBenefitInKind.dtmRegistrationDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				rdrPayCarBenefitInKind.dblCO2Emissions = 0;
				rdrPayCarBenefitInKind.blnNoApprovedCO2EmissionsFigure = false;
				rdrPayCarBenefitInKind.lngEngineSize = 0;
				// Enum-backed columns start at 0. Any meaning of 0 belongs to the enum and is not
				// set here.
				rdrPayCarBenefitInKind.lngenmFuelOrPowerType = 0;
				rdrPayCarBenefitInKind.dtmAvailableFrom = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				rdrPayCarBenefitInKind.dtmAvailableTo = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				rdrPayCarBenefitInKind.dblListPrice = 0;
				rdrPayCarBenefitInKind.dblAccessoriesPrice = 0;
				rdrPayCarBenefitInKind.dblCapitalContributions = 0;
				rdrPayCarBenefitInKind.dblAmountPaidForPrivateUse = 0;
				rdrPayCarBenefitInKind.lngenmFreeFuelStatus = 0;
				rdrPayCarBenefitInKind.dtmDateFreeFuelProvided = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				rdrPayCarBenefitInKind.dtmDateFreeFuelWithdrawn = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				rdrPayCarBenefitInKind.strCheckSum = "";
				rdrPayCarBenefitInKind.dtmCreated = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				rdrPayCarBenefitInKind.dtmModified = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				// Current and brought-forward cash equivalents, for both car and fuel, all start
				// at 0. A new row therefore carries nothing forward until the caller fills them
				// in.
				rdrPayCarBenefitInKind.dblCashEquivalent = 0;
				rdrPayCarBenefitInKind.dblBFCashEquivalent = 0;
				// lngFKPay stays 0 until the caller ties the row to a pay run. The per-pay queries
				// further down select on this column.
				rdrPayCarBenefitInKind.lngFKPay = 0;
				rdrPayCarBenefitInKind.dblFuelCashEquivalent = 0;
				rdrPayCarBenefitInKind.dblBFFuelCashEquivalent = 0;
				rdrPayCarBenefitInKind.lngFKEmployeeCarBenefitInKind = 0;
			}
			catch (SqlException ex)
			{
				// ignore value
				blnSuccess = false;
				// Both catch blocks rethrow, so an error here reaches the caller as an exception
				// and never as a false return.
				throw ex;
			}
			catch (Exception ex)
			{
				// ignore value
				blnSuccess = false;
				throw ex;
			}

			// This only returns true; failure is only ever signalled by an exception.
			return blnSuccess;
		}
		
		/// <summary>
		/// Gets a single row from tblPayCarBenefitInKind.
		/// </summary>
		/// <returns>Returns true if successful.</returns>
		public bool GetPayCarBenefitInKindRow(
			int vintPK
			, ref dstPayCarBenefitInKind.tblPayCarBenefitInKindDataTable rdtPayCarBenefitInKind
			)
		{
			// create the return bool variable
			bool blnSuccess = true;
			// create an instance of the DAL so we can use the methods
			clsDALPayCarBenefitInKind clsDALPayCarBenefitInKindInstance = new clsDALPayCarBenefitInKind();

			try
			{
				// The DAL fills the table the caller passes in. The return value is whatever the
				// DAL reports, so an unknown key may come back as true with an empty table.
				blnSuccess = clsDALPayCarBenefitInKindInstance.SelectRow(
					vintPK
					, ref rdtPayCarBenefitInKind
					);
			}
			catch (SqlException ex)
			{
				// ignore value
				blnSuccess = false;
				// Database errors are rethrown, not turned into false. Callers must catch
				// exceptions as well as check the return value.
				throw ex;
			}
			catch (Exception ex)
			{
				// ignore value
				blnSuccess = false;
				throw ex;
			}
			
			return blnSuccess;
		}

		/// <summary>
		/// Gets all rows from tblPayCarBenefitInKind.
		/// </summary>
		/// <returns>Returns true if successful.</returns>
		public bool GetPayCarBenefitInKindRows(
			ref dstPayCarBenefitInKind.tblPayCarBenefitInKindDataTable rdtPayCarBenefitInKind
			)
		{
			// create the return bool variable
			bool blnSuccess = true;
			// create an instance of the DAL so we can use the methods
			clsDALPayCarBenefitInKind clsDALPayCarBenefitInKindInstance = new clsDALPayCarBenefitInKind();
		
			try
			{
				// Reads every row in the table with no filter. The result grows with every pay run
				// stored.
				blnSuccess = clsDALPayCarBenefitInKindInstance.SelectRows(
					ref rdtPayCarBenefitInKind
					);
			}
			catch (SqlException ex)
			{
				// ignore value
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				// ignore value
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}
		
		/// <summary>
		/// Delete a single row from tblPayCarBenefitInKind.
		/// </summary>
		/// <returns>Returns true if successful.</returns>
		public bool DeletePayCarBenefitInKindRow(
			int vintPK
			)
		{
			// create the return bool variable
			bool blnSuccess = true;
			// create an instance of the DAL so we can use the methods
			clsDALPayCarBenefitInKind clsDALPayCarBenefitInKindInstance = new clsDALPayCarBenefitInKind();
		
			try
			{
				// Deletes by primary key only. No validation or dependency check runs in this
				// layer first.
				blnSuccess = clsDALPayCarBenefitInKindInstance.DeleteRow(
					vintPK
					);
			}
			catch (SqlException ex)
			{
				// ignore value
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				// ignore value
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}

		/// <summary>
		/// Delete all rows from tblPayCarBenefitInKind.
		/// </summary>
		/// <returns>Returns true if successful.</returns>
		public bool DeletePayCarBenefitInKindRows()
		{
			// create the return bool variable
			bool blnSuccess = true;
			// create an instance of the DAL so we can use the methods
			clsDALPayCarBenefitInKind clsDALPayCarBenefitInKindInstance = new clsDALPayCarBenefitInKind();
		
			try
			{
				// Deletes every row in the table with no filter. Nothing in this layer limits it
				// to one employee or pay run.
				blnSuccess = clsDALPayCarBenefitInKindInstance.DeleteRows();
			}
			catch (SqlException ex)
			{
				// ignore value
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				// ignore value
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}
		
		/// <summary>
		/// Insert a row into tblPayCarBenefitInKind.
		/// </summary>
		/// <returns>Returns true if successful.</returns>
		public bool InsertRow(
			dstPayCarBenefitInKind.tblPayCarBenefitInKindRow vdrPayCarBenefitInKind
			, ref int rintPKRowJustInserted
			, ref List<clsBLLMessage> rlsBLLMessage
			)
		{
			// create the return bool variable
			bool blnSuccess = true;
			// create an instance of the DAL so we can use the methods
			clsDALPayCarBenefitInKind clsDALPayCarBenefitInKindInstance = new clsDALPayCarBenefitInKind();
			// create an instance of the validate class so we can use the methods
			clsPayCarBenefitInKindValidate clsPayCarBenefitInKindValidateInstance = new clsPayCarBenefitInKindValidate();
		
			try
			{
				// Validation runs before any database call. If it fails, no insert happens, the
				// reasons are added to rlsBLLMessage, rintPKRowJustInserted keeps its old value
				// and the method returns false.
				if(clsPayCarBenefitInKindValidateInstance.ValidatePayCarBenefitInKind(
					vdrPayCarBenefitInKind
					, ref rlsBLLMessage))
				{
					// The new primary key comes back through rintPKRowJustInserted. It is set only
					// on this path.
					blnSuccess = clsDALPayCarBenefitInKindInstance.InsertRow(
						vdrPayCarBenefitInKind
						, ref rintPKRowJustInserted
						);
				}
				else
				{
					// False here means the validation failed, not the database. The caller tells
					// the two apart by the messages in rlsBLLMessage or by an exception.
					blnSuccess = false;
				}
			}
			catch (SqlException ex)
			{
				// ignore value
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				// ignore value
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}

		/// <summary>
		/// Insert a row in tblPayCarBenefitInKind.
		/// </summary>
		/// <returns>Returns true if successful.</returns>
		public bool InsertRow(
			dstPayCarBenefitInKind.tblPayCarBenefitInKindRow vdrPayCarBenefitInKind
			, ref int rintPKRowJustInserted
			, ref List<clsBLLMessage> rlsBLLMessage
			, ref SqlConnection rcnn
			, ref SqlTransaction rtrn
			)
		{
			// create the return bool variable
			bool blnSuccess = true;
			// create an instance of the DAL so we can use the methods
			clsDALPayCarBenefitInKind clsDALPayCarBenefitInKindInstance = new clsDALPayCarBenefitInKind();
			// create an instance of the validate class so we can use the methods
			clsPayCarBenefitInKindValidate clsPayCarBenefitInKindValidateInstance = new clsPayCarBenefitInKindValidate();
		
			try
			{
				// Same checks as the plain insert. On failure nothing is sent on the caller's
				// transaction, and that transaction is left open for the caller to commit or roll
				// back.
				if(clsPayCarBenefitInKindValidateInstance.ValidatePayCarBenefitInKind(
					vdrPayCarBenefitInKind
					, ref rlsBLLMessage))
				{
					// The caller owns rcnn and rtrn. This method neither commits, rolls back nor
					// closes them, so the insert only becomes permanent when the caller commits.
					blnSuccess = clsDALPayCarBenefitInKindInstance.InsertRow(
						vdrPayCarBenefitInKind
						, ref rintPKRowJustInserted
						, ref rcnn
						, ref rtrn
						);
				}
				else
				{
					blnSuccess = false;
				}
			}
			catch (SqlException ex)
			{
				// ignore value
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				// ignore value
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}

		/// <summary>
		/// Update the row in tblPayCarBenefitInKind.
		/// </summary>
		/// <returns>Returns true if successful.</returns>
		public bool UpdateRow(
			dstPayCarBenefitInKind.tblPayCarBenefitInKindRow vdrPayCarBenefitInKind
			, ref List<clsBLLMessage> rlsBLLMessage
			)
		{
			// create the return bool variable
			bool blnSuccess = true;
			// create an instance of the DAL so we can use the methods
			clsDALPayCarBenefitInKind clsDALPayCarBenefitInKindInstance = new clsDALPayCarBenefitInKind();
			// create an instance of the validate class so we can use the methods
			clsPayCarBenefitInKindValidate clsPayCarBenefitInKindValidateInstance = new clsPayCarBenefitInKindValidate();
		
			try
			{
				// Validation gates the update just as it does the insert. An invalid row never
				// reaches the database and its reasons go to rlsBLLMessage.
				if(clsPayCarBenefitInKindValidateInstance.ValidatePayCarBenefitInKind(
					vdrPayCarBenefitInKind
					, ref rlsBLLMessage))
				{
					// The DAL identifies the row to change by the key held on
					// vdrPayCarBenefitInKind.
					blnSuccess = clsDALPayCarBenefitInKindInstance.UpdateRow(
						vdrPayCarBenefitInKind
						);
				}
				else
				{
					blnSuccess = false;
				}
			}
			catch (SqlException ex)
			{
				// ignore value
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				// ignore value
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}

		/// <summary>
		/// Update the row in tblPayCarBenefitInKind.
		/// </summary>
		/// <returns>Returns true if successful.</returns>
		public bool UpdateRow(
			dstPayCarBenefitInKind.tblPayCarBenefitInKindRow vdrPayCarBenefitInKind
			, ref List<clsBLLMessage> rlsBLLMessage
			, ref SqlConnection rcnn
			, ref SqlTransaction rtrn
			)
		{
			// create the return bool variable
			bool blnSuccess = true;
			// create an instance of the DAL so we can use the methods
			clsDALPayCarBenefitInKind clsDALPayCarBenefitInKindInstance = new clsDALPayCarBenefitInKind();
			// create an instance of the validate class so we can use the methods
			clsPayCarBenefitInKindValidate clsPayCarBenefitInKindValidateInstance = new clsPayCarBenefitInKindValidate();
		
			try
			{
				// Validation happens before the transaction is touched. A rejected row leaves the
				// caller's transaction with no work from this call.
				if(clsPayCarBenefitInKindValidateInstance.ValidatePayCarBenefitInKind(
					vdrPayCarBenefitInKind
					, ref rlsBLLMessage))
				{
					// Runs on the caller's connection and transaction. Commit and rollback stay
					// with the caller.
					blnSuccess = clsDALPayCarBenefitInKindInstance.UpdateRow(
						vdrPayCarBenefitInKind
						, ref rcnn
						, ref rtrn
						);
				}
				else
				{
					blnSuccess = false;
				}
			}
			catch (SqlException ex)
			{
				// ignore value
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				// ignore value
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}

		/// <summary>
		/// Saves a row to tblPayCarBenefitInKind.
		/// Does an insert if the primary key == 0,
		/// Otherwise it does an update.
		/// </summary>
		/// <returns>Returns true if successful.</returns>
		public bool SaveRow(
			dstPayCarBenefitInKind.tblPayCarBenefitInKindRow vdrPayCarBenefitInKind
			, ref int rintPKRowJustInserted
			, ref List<clsBLLMessage> rlsBLLMessage
			)
		{
			// create the return bool variable
			bool blnSuccess = true;

			try
			{
				// Any key above 0 counts as an existing row and is updated; 0 or a negative key is
				// inserted. A row made by SetRowDefaults has a key of 0, so it is inserted unless
				// the key is set first.
				if(vdrPayCarBenefitInKind.lngPKPayCarBenefitInKind > 0) // > 0
				{
					// On the update path rintPKRowJustInserted is left untouched. Callers must not
					// read a new key from it after an update.
					blnSuccess = UpdateRow(
						vdrPayCarBenefitInKind
						, ref rlsBLLMessage
						);
				}
				else // otherwise just do a save
				{
					// Going through InsertRow means validation still applies on this path.
					blnSuccess = InsertRow(
						vdrPayCarBenefitInKind
						, ref rintPKRowJustInserted
						, ref rlsBLLMessage
						);
				}
			}
			catch (SqlException ex)
			{
				// ignore value
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				// ignore value
				blnSuccess = false;
				throw ex;
			}
			
			return blnSuccess;
		}

		/// <summary>
		/// Saves a row to tblPayCarBenefitInKind.
		/// Does an insert if the primary key == 0,
		/// Otherwise it does an update.
		/// </summary>
		/// <returns>Returns true if successful.</returns>
		public bool SaveRow(
			dstPayCarBenefitInKind.tblPayCarBenefitInKindRow vdrPayCarBenefitInKind
			, ref int rintPKRowJustInserted
			, ref List<clsBLLMessage> rlsBLLMessage
			, ref SqlConnection rcnn
			, ref SqlTransaction rtrn
			)
		{
			// create the return bool variable
			bool blnSuccess = true;

			try
			{
				// Same key test as the plain save, with both paths sharing the caller's connection
				// and transaction. Several saves can then be committed or rolled back together.
				if(vdrPayCarBenefitInKind.lngPKPayCarBenefitInKind > 0) // > 0
				{
					blnSuccess = UpdateRow(
						vdrPayCarBenefitInKind
						, ref rlsBLLMessage
						, ref rcnn
						, ref rtrn
						);
				}
				else // otherwise just do a save
				{
					// A validation failure returns false without touching rtrn, so the caller
					// decides whether the whole transaction is rolled back.
					blnSuccess = InsertRow(
						vdrPayCarBenefitInKind
						, ref rintPKRowJustInserted
						, ref rlsBLLMessage
						, ref rcnn
						, ref rtrn
						);
				}
			}
			catch (SqlException ex)
			{
				// ignore value
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				// ignore value
				blnSuccess = false;
				throw ex;
			}
			
			return blnSuccess;
		}

		/// <summary>
		/// Gets multiple rows from tblPayCarBenefitInKind
		/// by the fk column fkintEmployeeID - FK to Employee.
		/// </summary>
		/// <returns>Returns true if successful.</returns>
		public bool GetRowsByFKEmployee(
			int vintFK
			, ref dstPayCarBenefitInKind.tblPayCarBenefitInKindDataTable rdtPayCarBenefitInKind
			)
		{
			// create the return bool variable
			bool blnSuccess = true;
			// create an instance of the DAL so we can use the methods
			clsDALPayCarBenefitInKind clsDALPayCarBenefitInKindInstance = new clsDALPayCarBenefitInKind();

			try
			{
				// vintFK is matched against the employee key. A key with no rows gives an empty
				// table; whether that counts as success is left to the DAL.
				blnSuccess = clsDALPayCarBenefitInKindInstance.SelectByFKEmployee(
					vintFK
					, ref rdtPayCarBenefitInKind
					);
			}
			catch (SqlException ex)
			{
				// ignore value
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				// ignore value
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}

		/// <summary>
		/// Gets multiple rows from tblPayCarBenefitInKind
		/// by the fk column fkintPayID - FK to Pay.
		/// </summary>
		/// <returns>Returns true if successful.</returns>
		public bool GetRowsByFKPay(
			int vintFK
			, ref dstPayCarBenefitInKind.tblPayCarBenefitInKindDataTable rdtPayCarBenefitInKind
			)
		{
			// create the return bool variable
			bool blnSuccess = true;
			// create an instance of the DAL so we can use the methods
			clsDALPayCarBenefitInKind clsDALPayCarBenefitInKindInstance = new clsDALPayCarBenefitInKind();

			try
			{
				// Selects the rows that belong to one pay run, using the lngFKPay value set on
				// each row.
				blnSuccess = clsDALPayCarBenefitInKindInstance.SelectByFKPay(
					vintFK
					, ref rdtPayCarBenefitInKind
					);
			}
			catch (SqlException ex)
			{
				// ignore value
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				// ignore value
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}

		/// <summary>
		/// Gets multiple rows from tblPayCarBenefitInKind
		/// by the fk column fkintEmployeeCarBenefitInKindID - FK to EmployeeCarBenefitInKind.
		/// </summary>
		/// <returns>Returns true if successful.</returns>
		public bool GetRowsByFKEmployeeCarBenefitInKind(
			int vintFK
			, ref dstPayCarBenefitInKind.tblPayCarBenefitInKindDataTable rdtPayCarBenefitInKind
			)
		{
			// create the return bool variable
			bool blnSuccess = true;
			// create an instance of the DAL so we can use the methods
			clsDALPayCarBenefitInKind clsDALPayCarBenefitInKindInstance = new clsDALPayCarBenefitInKind();

			try
			{
				// Selects the pay rows linked to one employee car record through
				// lngFKEmployeeCarBenefitInKind.
				blnSuccess = clsDALPayCarBenefitInKindInstance.SelectByFKEmployeeCarBenefitInKind(
					vintFK
					, ref rdtPayCarBenefitInKind
					);
			}
			catch (SqlException ex)
			{
				// ignore value
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				// ignore value
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}

		/// <summary>
		/// Deletes multiple rows from tblPayCarBenefitInKind
		/// by the fk column fkintEmployeeID - FK to Employee.
		/// </summary>
		/// <returns>Returns true if successful.</returns>
		public bool DeleteRowsByFKEmployee(
			int vintFK
			)
		{
			// create the return bool variable
			bool blnSuccess = true;
			// create an instance of the DAL so we can use the methods
			clsDALPayCarBenefitInKind clsDALPayCarBenefitInKindInstance = new clsDALPayCarBenefitInKind();

			try
			{
				// Removes every row for the employee across all pay runs, not just the current
				// one.
				blnSuccess = clsDALPayCarBenefitInKindInstance.DeleteByFKEmployee(
					vintFK
					);
			}
			catch (SqlException ex)
			{
				// ignore value
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				// ignore value
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}

		/// <summary>
		/// Deletes multiple rows from tblPayCarBenefitInKind
		/// by the fk column fkintPayID - FK to Pay.
		/// </summary>
		/// <returns>Returns true if successful.</returns>
		public bool DeleteRowsByFKPay(
			int vintFK
			)
		{
			// create the return bool variable
			bool blnSuccess = true;
			// create an instance of the DAL so we can use the methods
			clsDALPayCarBenefitInKind clsDALPayCarBenefitInKindInstance = new clsDALPayCarBenefitInKind();

			try
			{
				// Removes every row for the given pay run. This is the counterpart of
				// GetRowsByFKPay.
				blnSuccess = clsDALPayCarBenefitInKindInstance.DeleteByFKPay(
					vintFK
					);
			}
			catch (SqlException ex)
			{
				// ignore value
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				// ignore value
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}

		/// <summary>
		/// Deletes multiple rows from tblPayCarBenefitInKind
		/// by the fk column fkintEmployeeCarBenefitInKindID - FK to EmployeeCarBenefitInKind.
		/// </summary>
		/// <returns>Returns true if successful.</returns>
		public bool DeleteRowsByFKEmployeeCarBenefitInKind(
			int vintFK
			)
		{
			// create the return bool variable
			bool blnSuccess = true;
			// create an instance of the DAL so we can use the methods
			clsDALPayCarBenefitInKind clsDALPayCarBenefitInKindInstance = new clsDALPayCarBenefitInKind();

			try
			{
				// Removes every pay row linked to the given employee car record.
				blnSuccess = clsDALPayCarBenefitInKindInstance.DeleteByFKEmployeeCarBenefitInKind(
					vintFK
					);
			}
			catch (SqlException ex)
			{
				// ignore value
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				// ignore value
				blnSuccess = false;
				throw ex;
			}

			return blnSuccess;
		}
		
		/// <summary>
		/// Gets a the penultimate single row from tblPayCarBenefitInKind
		/// for an Employee and Registration Number.
		/// </summary>
		/// <returns>Returns true if successful.</returns>
		public bool GetPayCarBenefitInKindPenultimateRowForEmployeeAndRegistrationNumber(
			int vintFKEmployee
			, string vstrRegistrationNumber
			, int vintPKPay
			, ref dstPayCarBenefitInKind.tblPayCarBenefitInKindDataTable rdtPayCarBenefitInKind
			)
		{
			// create the return bool variable
			bool blnSuccess = true;
			// create an instance of the DAL so we can use the methods
			clsDALPayCarBenefitInKind clsDALPayCarBenefitInKindInstance = new clsDALPayCarBenefitInKind();

			try
			{
				// vintPKPay is handed to the DAL along with the employee and registration number.
				// Which row counts as penultimate is decided there, and the table may come back
				// empty.
				blnSuccess = clsDALPayCarBenefitInKindInstance.SelectPayCarBenefitInKindPenultimateRowForEmployeeAndRegistrationNumber(
					vintFKEmployee
					, vstrRegistrationNumber
					, vintPKPay
					, ref rdtPayCarBenefitInKind
					);
			}
			catch (SqlException ex)
			{
				// ignore value
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				// ignore value
				blnSuccess = false;
				throw ex;
			}
			
			return blnSuccess;
		}

		/// <summary>
		/// Gets a the latest single row from tblPayCarBenefitInKind
		/// for an Employee and Registration Number.
		/// </summary>
		/// <returns>Returns true if successful.</returns>
		public bool GetPayCarBenefitInKindLatestRowForEmployeeAndRegistrationNumber(
			int vintFKEmployee
			, string vstrRegistrationNumber
			, ref dstPayCarBenefitInKind.tblPayCarBenefitInKindDataTable rdtPayCarBenefitInKind
			)
		{
			// create the return bool variable
			bool blnSuccess = true;
			// create an instance of the DAL so we can use the methods
			clsDALPayCarBenefitInKind clsDALPayCarBenefitInKindInstance = new clsDALPayCarBenefitInKind();

			try
			{
				// Unlike the penultimate query, this takes no pay key, so the DAL picks the latest
				// row over all pay runs for that employee and registration number.
				blnSuccess = clsDALPayCarBenefitInKindInstance.SelectPayCarBenefitInKindLatestRowForEmployeeAndRegistrationNumber(
					vintFKEmployee
					, vstrRegistrationNumber
					, ref rdtPayCarBenefitInKind
					);
			}
			catch (SqlException ex)
			{
				// ignore value
				blnSuccess = false;
				throw ex;
			}
			catch (Exception ex)
			{
				// ignore value
				blnSuccess = false;
				throw ex;
			}
			
			return blnSuccess;
		}

	}
}
