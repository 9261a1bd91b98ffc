/*
 * Business-layer wrapper around the data-access class for employee car benefit-in-kind rows. Each
 * method creates a new DAL object, hands the call on, and returns the DAL's boolean result. Insert
 * and update first run the validator and reach the database only if it passes; its messages go
 * into the caller's list. SaveRow chooses between insert and update from the row's primary key.
 * The overloads that take a connection and transaction pass them through unchanged, so the caller
 * can group several writes into one transaction it controls.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlTypes;
using System.Data.SqlClient;

namespace BRASAVEL
{
	/// <summary>
	/// Business Logic Layer Class for the table tblEmployeeCarBenefitInKind
	/// Table holding details of employee's car benefit in kind.
	/// </summary>
	public class clsEmployeeCarBenefitInKind
	{
		/// <summary>
		/// Puts a known starting value in every data column of a row the caller supplies: zero for
		/// numbers and enum codes, an empty string for text, false for flags, and the shared
		/// default date for dates. It does not touch lngPKEmployeeCarBenefitInKind, so whether
		/// SaveRow later inserts or updates depends on the key the row already has. It returns true
		/// unless an assignment throws, and then the exception reaches the caller.
		/// </summary>
		public bool SetRowDefaults(ref DORVAVO.Datasets.Standard.dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindRow rdrEmployeeCarBenefitInKind)
		{
			bool blnRes = true;
			try
			{
				// The employee link starts at 0, so the caller must set a real employee before
				// saving.
				rdrEmployeeCarBenefitInKind.lngFKEmployee = 0;
				rdrEmployeeCarBenefitInKind.strMakeAndModel = "";
				rdrEmployeeCarBenefitInKind.strRegistrationNumber = "";
				// Date columns take the shared default date rather than a null, so later code can
				// compare against that one value to spot an unset date.
				rdrEmployeeCarBenefitInKind.dtmRegistrationDate = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				rdrEmployeeCarBenefitInKind.dblCO2Emissions = 0.0;
				rdrEmployeeCarBenefitInKind.blnNoApprovedCO2EmissionsFigure = false;
				rdrEmployeeCarBenefitInKind.lngEngineSize = 0;
				// Enum-coded columns such as fuel or power type and free fuel status start at code
				// 0.
				rdrEmployeeCarBenefitInKind.lngenmFuelOrPowerType = 0;
				rdrEmployeeCarBenefitInKind.dtmAvailableFrom = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				rdrEmployeeCarBenefitInKind.dtmAvailableTo = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				rdrEmployeeCarBenefitInKind.dblListPrice = 0.0;
				rdrEmployeeCarBenefitInKind.dblAccessoriesPrice = 0.0;
				rdrEmployeeCarBenefitInKind.dblCapitalContributions = 0.0;
				rdrEmployeeCarBenefitInKind.dblAmountPaidForPrivateUse = 0.0;
				rdrEmployeeCarBenefitInKind.lngenmFreeFuelStatus = 0;
				rdrEmployeeCarBenefitInKind.dtmDateFreeFuelProvided = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				rdrEmployeeCarBenefitInKind.dtmDateFreeFuelWithdrawn = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				// The checksum and the created and modified stamps start blank or at the default
				// date here. Nothing in this class fills them later.
				rdrEmployeeCarBenefitInKind.strCheckSum = "";
				rdrEmployeeCarBenefitInKind.dtmCreated = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				rdrEmployeeCarBenefitInKind.dtmModified = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				rdrEmployeeCarBenefitInKind.dblCashEquivalentOfCar = 0.0;
				rdrEmployeeCarBenefitInKind.dblCashEquivalentOfFuel = 0.0;
				rdrEmployeeCarBenefitInKind.blnFreeFuelReinstated = false;
				rdrEmployeeCarBenefitInKind.blnRTIFieldsUpdated = false;

			}
			catch (SqlException excExec)
			{
				// The false set here never reaches the caller, because the rethrow leaves the
				// method before the return. Callers see the exception instead of a false result,
				// and every method below follows the same pattern.
				blnRes = false;
				throw excExec;
			}
			catch (Exception excGen)
			{
				blnRes = false;
				throw excGen;
			}
			return blnRes;
		}


		/// <summary>
		/// Loads the row whose primary key is vintPK into the caller's table through the DAL's
		/// SelectRow. The returned flag is whatever that call reports.
		/// </summary>
		public bool GetEmployeeCarBenefitInKindRow(int vintPK, ref DORVAVO.Datasets.Standard.dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindDataTable rdtEmployeeCarBenefitInKind)
		{
			bool blnRes = true;
			DORVAVO.clsDALEmployeeCarBenefitInKind objDALEmployeeCarBenefitInKind = new DORVAVO.clsDALEmployeeCarBenefitInKind();

			try
			{
				blnRes = objDALEmployeeCarBenefitInKind.SelectRow(vintPK, ref rdtEmployeeCarBenefitInKind);
			}
			catch (SqlException excExec)
			{
				blnRes = false;
				throw excExec;
			}
			catch (Exception excGen)
			{
				blnRes = false;
				throw excGen;
			}
			return blnRes;

		}

		/// <summary>
		/// Loads every row the DAL's SelectRows returns into the caller's table, with no filter
		/// added at this layer.
		/// </summary>
		public bool GetEmployeeCarBenefitInKindRows(ref DORVAVO.Datasets.Standard.dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindDataTable rdtEmployeeCarBenefitInKind)
		{
			bool blnRes = true;
			DORVAVO.clsDALEmployeeCarBenefitInKind objDALEmployeeCarBenefitInKind = new DORVAVO.clsDALEmployeeCarBenefitInKind();

			try
			{
				blnRes = objDALEmployeeCarBenefitInKind.SelectRows(ref rdtEmployeeCarBenefitInKind);
			}
			catch (SqlException excExec)
			{
				blnRes = false;
				throw excExec;
			}
			catch (Exception excGen)
			{
				blnRes = false;
				throw excGen;
			}
			return blnRes;
		}

		/// <summary>
		/// Deletes the row with primary key vintPK. There is no validation or dependency check at
		/// this layer.
		/// </summary>
		public bool DeleteEmployeeCarBenefitInKindRow(int vintPK)
		{
			bool blnRes = true;
			DORVAVO.clsDALEmployeeCarBenefitInKind objDALEmployeeCarBenefitInKind = new DORVAVO.clsDALEmployeeCarBenefitInKind();

			try
			{
				blnRes = objDALEmployeeCarBenefitInKind.DeleteRow(vintPK);
			}
			catch (SqlException excExec)
			{
				blnRes = false;
				throw excExec;
			}
			catch (Exception excGen)
			{
				blnRes = false;
				throw excGen;
			}
			return blnRes;

		}

		/// <summary>
		/// Calls the DAL's DeleteRows with no key or employee filter. Nothing here limits or
		/// confirms the delete, so the caller decides whether it is allowed.
		/// </summary>
		public bool DeleteEmployeeCarBenefitInKindRows()
		{
			bool blnRes = true;
			DORVAVO.clsDALEmployeeCarBenefitInKind objDALEmployeeCarBenefitInKind = new DORVAVO.clsDALEmployeeCarBenefitInKind();

			try
			{
				blnRes = objDALEmployeeCarBenefitInKind.DeleteRows();
			}
			catch (SqlException excExec)
			{
				blnRes = false;
				throw excExec;
			}
			catch (Exception excGen)
			{
				blnRes = false;
				throw excGen;
			}
			return blnRes;

		}

		/// <summary>
		/// Validates the row, then inserts it outside any caller transaction. If validation fails,
		/// the method returns false without touching the database, and the reasons are left in
		/// rlsBLLMessage. If it passes, the DAL inserts the row and reports the new key through
		/// rintPKRowJustInserted.
		/// </summary>
		public bool InsertRow(DORVAVO.Datasets.Standard.dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindRow vdrEmployeeCarBenefitInKind, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnRes = true;
			DORVAVO.clsDALEmployeeCarBenefitInKind objDALEmployeeCarBenefitInKind = new DORVAVO.clsDALEmployeeCarBenefitInKind();
			clsEmployeeCarBenefitInKindValidate objBLLEmployeeCarBenefitInKindValidate = new clsEmployeeCarBenefitInKindValidate();

			try
			{
				//call validate here
				if (objBLLEmployeeCarBenefitInKindValidate.ValidateEmployeeCarBenefitInKind(vdrEmployeeCarBenefitInKind, ref rlsBLLMessage))
                {
					//now call insert
					blnRes = objDALEmployeeCarBenefitInKind.InsertRow(vdrEmployeeCarBenefitInKind, ref rintPKRowJustInserted);
				}
				else
				{
					// A false from this branch means validation rejected the row. The caller must
					// read rlsBLLMessage to tell this apart from a false reported by the DAL.
					blnRes = false;
				}
			}
			catch (SqlException excExec)
			{
				blnRes = false;
				throw excExec;
			}
			catch (Exception excGen)
			{
				blnRes = false;
				throw excGen;
			}
			return blnRes;

		}

		/// <summary>
		/// Same validate-then-insert flow as above, but the DAL runs the insert on the caller's
		/// connection and transaction. This method neither opens, commits nor rolls back them; that
		/// stays with the caller.
		/// </summary>
		public bool InsertRow(DORVAVO.Datasets.Standard.dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindRow vdrEmployeeCarBenefitInKind, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnRes = true;
			DORVAVO.clsDALEmployeeCarBenefitInKind objDALEmployeeCarBenefitInKind = new DORVAVO.clsDALEmployeeCarBenefitInKind();
			clsEmployeeCarBenefitInKindValidate objBLLEmployeeCarBenefitInKindValidate = new clsEmployeeCarBenefitInKindValidate();

			try
			{
				//call validate here
				if (objBLLEmployeeCarBenefitInKindValidate.ValidateEmployeeCarBenefitInKind(vdrEmployeeCarBenefitInKind, ref rlsBLLMessage))
                {
					//now call insert
					blnRes = objDALEmployeeCarBenefitInKind.InsertRow(vdrEmployeeCarBenefitInKind, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
				}
				else
				{
					blnRes = false;
				}
			}
			catch (SqlException excExec)
			{
				blnRes = false;
				throw excExec;
			}
			catch (Exception excGen)
			{
				blnRes = false;
				throw excGen;
			}
			return blnRes;

		}

		/// <summary>
		/// Validates the row, then updates it through the DAL without a caller transaction. A
		/// failed validation returns false and leaves the database untouched.
		/// </summary>
		public bool UpdateRow(DORVAVO.Datasets.Standard.dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindRow vdrEmployeeCarBenefitInKind, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnRes = true;
			DORVAVO.clsDALEmployeeCarBenefitInKind objDALEmployeeCarBenefitInKind = new DORVAVO.clsDALEmployeeCarBenefitInKind();
			clsEmployeeCarBenefitInKindValidate objBLLEmployeeCarBenefitInKindValidate = new clsEmployeeCarBenefitInKindValidate();

			try
			{
				//call validate here
				if (objBLLEmployeeCarBenefitInKindValidate.ValidateEmployeeCarBenefitInKind(vdrEmployeeCarBenefitInKind, ref rlsBLLMessage))
                {
					//now call update
					blnRes = objDALEmployeeCarBenefitInKind.UpdateRow(vdrEmployeeCarBenefitInKind);
				}
				else
				{
					blnRes = false;
				}
			}
			catch (SqlException excExec)
			{
				blnRes = false;
				throw excExec;
			}
			catch (Exception excGen)
			{
				blnRes = false;
				throw excGen;
			}
			return blnRes;

		}

		/// <summary>
		/// Validate-then-update on the caller's connection and transaction. As with the
		/// transactional insert, commit and rollback belong to the caller.
		/// </summary>
		public bool UpdateRow(DORVAVO.Datasets.Standard.dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindRow vdrEmployeeCarBenefitInKind, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnRes = true;
			DORVAVO.clsDALEmployeeCarBenefitInKind objDALEmployeeCarBenefitInKind = new DORVAVO.clsDALEmployeeCarBenefitInKind();
			clsEmployeeCarBenefitInKindValidate objBLLEmployeeCarBenefitInKindValidate = new clsEmployeeCarBenefitInKindValidate();

			try
			{
				//call validate here
				if (objBLLEmployeeCarBenefitInKindValidate.ValidateEmployeeCarBenefitInKind(vdrEmployeeCarBenefitInKind, ref rlsBLLMessage))
                {
					//now call update
					blnRes = objDALEmployeeCarBenefitInKind.UpdateRow(vdrEmployeeCarBenefitInKind, ref rcnn, ref rtrn);
				}
				else
				{
					blnRes = false;
				}
			}
			catch (SqlException excExec)
			{
				blnRes = false;
				throw excExec;
			}
			catch (Exception excGen)
			{
				blnRes = false;
				throw excGen;
			}
			return blnRes;

		}

		/// <summary>
		/// Uses the row's primary key to choose the operation. A key above zero means an existing
		/// row, so it updates; zero or a negative key inserts. For example, key 42 goes to
		/// UpdateRow and leaves rintPKRowJustInserted unchanged, while key 0 goes to InsertRow,
		/// which sets it to the new key. Both paths validate first.
		/// </summary>
		public bool SaveRow(DORVAVO.Datasets.Standard.dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindRow vdrEmployeeCarBenefitInKind, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnRes = true;

			try
			{
				// The check is strictly greater than zero, so a row straight from SetRowDefaults
				// must already carry a key of 0 or less to be inserted.
				if (vdrEmployeeCarBenefitInKind.lngPKEmployeeCarBenefitInKind > 0)
                {
					blnRes = UpdateRow(vdrEmployeeCarBenefitInKind, ref rlsBLLMessage);
				}
				else
				{
					blnRes = InsertRow(vdrEmployeeCarBenefitInKind, ref rintPKRowJustInserted, ref rlsBLLMessage);
				}
			}
			catch (SqlException excExec)
			{
				blnRes = false;
				throw excExec;
			}
			catch (Exception excGen)
			{
				blnRes = false;
				throw excGen;
			}
			return blnRes;
		}

		/// <summary>
		/// Transactional form of SaveRow. The same key rule applies, and both branches receive the
		/// same connection and transaction, so insert and update can share one unit of work the
		/// caller commits.
		/// </summary>
		public bool SaveRow(DORVAVO.Datasets.Standard.dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindRow vdrEmployeeCarBenefitInKind, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnRes = true;

			try
			{
				if (vdrEmployeeCarBenefitInKind.lngPKEmployeeCarBenefitInKind > 0)
                {
					blnRes = UpdateRow(vdrEmployeeCarBenefitInKind, ref rlsBLLMessage, ref rcnn, ref rtrn);
				}
				else
				{
					blnRes = InsertRow(vdrEmployeeCarBenefitInKind, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
				}
			}
			catch (SqlException excExec)
			{
				blnRes = false;
				throw excExec;
			}
			catch (Exception excGen)
			{
				blnRes = false;
				throw excGen;
			}
			return blnRes;
		}

		/// <summary>
		/// Fills the caller's table with the rows linked to employee vintFK through the DAL's
		/// SelectByFKEmployee.
		/// </summary>
		public bool GetRowsByFKEmployee(int vintFK, ref DORVAVO.Datasets.Standard.dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindDataTable rdtEmployeeCarBenefitInKind)
		{
			bool blnRes = true;
			DORVAVO.clsDALEmployeeCarBenefitInKind objDALEmployeeCarBenefitInKind = new DORVAVO.clsDALEmployeeCarBenefitInKind();

			try
			{
				blnRes = objDALEmployeeCarBenefitInKind.SelectByFKEmployee(vintFK, ref rdtEmployeeCarBenefitInKind);
			}
			catch (SqlException excExec)
			{
				blnRes = false;
				throw excExec;
			}
			catch (Exception excGen)
			{
				blnRes = false;
				throw excGen;
			}
			return blnRes;

		}

		/// <summary>
		/// Removes the car rows linked to employee vintFK through the DAL's DeleteByFKEmployee.
		/// Like the other deletes, it runs without a caller transaction.
		/// </summary>
		public bool DeleteRowsByFKEmployee(int vintFK)
		{
			bool blnRes = true;
			DORVAVO.clsDALEmployeeCarBenefitInKind objDALEmployeeCarBenefitInKind = new DORVAVO.clsDALEmployeeCarBenefitInKind();

			try
			{
				blnRes = objDALEmployeeCarBenefitInKind.DeleteByFKEmployee(vintFK);
			}
			catch (SqlException excExec)
			{
				blnRes = false;
				throw excExec;
			}
			catch (Exception excGen)
			{
				blnRes = false;
				throw excGen;
			}
			return blnRes;

		}

		/// <summary>
		/// Loads the rows for employee vintFK through the DAL query whose name gives
		/// registration-number ordering. Any sorting is done there, not here.
		/// </summary>
		public bool GetEmployeeCarBenefitInKindByFKEmployeeOrderBystrRegistrationNumberRows(int vintFK, ref DORVAVO.Datasets.Standard.dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindDataTable rdtEmployeeCarBenefitInKind)
		{
			bool blnRes = true;
			DORVAVO.clsDALEmployeeCarBenefitInKind objDALEmployeeCarBenefitInKind = new DORVAVO.clsDALEmployeeCarBenefitInKind();

			try
			{
				blnRes = objDALEmployeeCarBenefitInKind.SelectEmployeeCarBenefitInKindByFKEmployeeOrderBystrRegistrationNumber(vintFK, ref rdtEmployeeCarBenefitInKind);
			}
			catch (SqlException excExec)
			{
				blnRes = false;
				throw excExec;
			}
			catch (Exception excGen)
			{
				blnRes = false;
				throw excGen;
			}
			return blnRes;

		}

		/// <summary>
		/// Gets one employee's combined car and fuel cash equivalent. The DAL writes the total into
		/// rdblSumCarAndFuel and also fills the caller's table, so the caller receives both the
		/// rows and the sum from a single call.
		/// </summary>
		public bool GetEmployeeCarBenefitInKindSumOfCashEquivalentOfCarAndFuel(int vintFKEmployee, ref DORVAVO.Datasets.Standard.dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindDataTable rdtEmployeeCarBenefitInKind, ref double rdblSumCarAndFuel)
		{
			bool blnRes = true;
			DORVAVO.clsDALEmployeeCarBenefitInKind objDALEmployeeCarBenefitInKind = new DORVAVO.clsDALEmployeeCarBenefitInKind();

			try
			{
				blnRes = objDALEmployeeCarBenefitInKind.SelectEmployeeCarBenefitInKindSumOfCashEquivalentOfCarAndFuel(vintFKEmployee, ref rdtEmployeeCarBenefitInKind, ref rdblSumCarAndFuel);
			}
			catch (SqlException excExec)
			{
				blnRes = false;
				throw excExec;
			}
			catch (Exception excGen)
			{
				blnRes = false;
				throw excGen;
			}
			return blnRes;

		}

		/// <summary>
		/// Passes the employee key, the registration number and a benefit-row key unchanged to the
		/// DAL query, which fills the caller's table. How the row key affects the match is decided
		/// in the DAL, not here.
		/// </summary>
		public bool GetEmployeeCarBenefitInKindForEmployeeAndRegistrationNumber(int vintFKEmployee, string vstrRegistrationNumber, int vintPKEmployeeCarBenefitInKind, ref DORVAVO.Datasets.Standard.dstEmployeeCarBenefitInKind.tblEmployeeCarBenefitInKindDataTable rdtEmployeeCarBenefitInKind)
		{
			bool blnRes = true;
			DORVAVO.clsDALEmployeeCarBenefitInKind objDALEmployeeCarBenefitInKind = new DORVAVO.clsDALEmployeeCarBenefitInKind();

			try
			{
				blnRes = objDALEmployeeCarBenefitInKind.SelectEmployeeCarBenefitInKindForEmployeeAndRegistrationNumber(vintFKEmployee, vstrRegistrationNumber, vintPKEmployeeCarBenefitInKind, ref rdtEmployeeCarBenefitInKind);
			}
			catch (SqlException excExec)
			{
				blnRes = false;
				throw excExec;
			}
			catch (Exception excGen)
			{
				blnRes = false;
				throw excGen;
			}
			return blnRes;

		}

	}
}
