/*
 * Wraps the data-access class DORVAVO.clsDALEmployeeBenefitInKind for employee benefit-in-kind
 * records, adding validation in front of every write. Each method builds its own data-access
 * object, makes one call and returns that call's bool. Inserts and updates first run
 * clsEmployeeBenefitInKindValidate, which adds messages to the caller's list. The database is
 * reached only when validation passes. SaveRow picks update or insert from the row's primary key.
 * Every operation has a typed DataSet-row overload and a list-object overload, and the writes also
 * have an overload that passes the caller's SqlConnection and SqlTransaction through so they can
 * join a larger unit of work.
 */
using System;
using System.Collections.Generic;

using System.Linq;

using System.Data.SqlClient;

using System.Windows.Forms;

using DORVAVO;


namespace BRASAVEL
{
	#region EmployeeBenefitInKind
	/// <summary>
	/// Holds no fields, so nothing is shared between calls and any method can be called on its own
	/// in any order; each call creates a fresh data-access object and, for writes, a fresh
	/// validator.
	/// </summary>
	public class clsEmployeeBenefitInKind
	{

		/// <summary>
		/// Writes a fixed starting value into each listed column of a row the caller has created,
		/// so the row can be saved without null columns. The primary key column is not set here.
		/// The method either returns true or lets the exception from a failed assignment reach the
		/// caller.
		/// </summary>
		public bool SetRowDefaults(ref DORVAVO.Datasets.Standard.dstEmployeeBenefitInKind.tblEmployeeBenefitInKindRow rdrEmployeeBenefitInKind)
		{
			bool blnSet = true;

			try
			{
				rdrEmployeeBenefitInKind.lngFKEmployee = 0; // int
				rdrEmployeeBenefitInKind.lngenmBenefitInKindType = 0; // int
				rdrEmployeeBenefitInKind.dblValue1 = 0; // decimal
				rdrEmployeeBenefitInKind.dblValue2 = 0; // decimal
				rdrEmployeeBenefitInKind.strBenefitInKindDescription = ""; // string
				// Both timestamps take the shared constant from clsDefaultColumnValues rather than
				// the current time, so this method does not stamp the row.
				rdrEmployeeBenefitInKind.dtmCreated = clsDefaultColumnValues.dtm_DEFAULT_VALUE; // date time
				rdrEmployeeBenefitInKind.dtmUpdated = clsDefaultColumnValues.dtm_DEFAULT_VALUE; // date time
				// The annual taxable benefit starts at zero and is not derived from dblValue1 or
				// dblValue2 here.
				rdrEmployeeBenefitInKind.dblAnnualTaxableBenefit = 0; // decimal
				rdrEmployeeBenefitInKind.blnStopPayrollingBenefit = false; // bool
			}
			catch (SqlException sqlEx)
			{
				blnSet = false;

				throw sqlEx;
			}
			catch (Exception ex)
			{
				blnSet = false;

				throw ex;
			}

			return blnSet;
		}

		#region Selects

		/// <summary>
		/// Select a row from the database
		/// </summary>
		/// <param name="vintPK">Primary key</param>
		/// <param name="rdtEmployeeBenefitInKind">Passed in as a reference. Is the data table to be filled by the method</param>
		public bool GetEmployeeBenefitInKindRow(int vintPK, ref DORVAVO.Datasets.Standard.dstEmployeeBenefitInKind.tblEmployeeBenefitInKindDataTable rdtEmployeeBenefitInKind)
		{
			bool blnFill = true;
			DORVAVO.clsDALEmployeeBenefitInKind clsDALEmployeeBenefitInKind = new DORVAVO.clsDALEmployeeBenefitInKind();

			try
			{
				// Any rows SelectRow places in the table come back through the ref parameter. No
				// check is made here on how many rows arrived.
				blnFill = clsDALEmployeeBenefitInKind.SelectRow(vintPK, ref rdtEmployeeBenefitInKind);
			}
			catch (SqlException sqlEx)
			{
				blnFill = false;

				throw sqlEx;
			}
			catch (Exception ex)
			{
				blnFill = false;

				throw ex;
			}

			return blnFill;
		}

		/// <summary>
		/// Select a row from the database
		/// </summary>
		/// <param name="vintPK">Primary key</param>
		/// <param name="rlsEmployeeBenefitInKind">Passed in as a reference. Is the List to be filled by the method</param>
		public bool GetEmployeeBenefitInKindRow(int vintPK, ref List<DORVAVO.Lists.Table.EmployeeBenefitInKind> rlsEmployeeBenefitInKind)
		{
			bool blnFill = true;
			DORVAVO.clsDALEmployeeBenefitInKind clsDALEmployeeBenefitInKind = new DORVAVO.clsDALEmployeeBenefitInKind();

			try
			{
				blnFill = clsDALEmployeeBenefitInKind.SelectRow(vintPK, ref rlsEmployeeBenefitInKind);
			}
			catch (SqlException sqlEx)
			{
				blnFill = false;

				throw sqlEx;
			}
			catch (Exception ex)
			{
				blnFill = false;

				throw ex;
			}

			return blnFill;
		}

		/// <summary>
		/// Select all rows from the database
		/// </summary>
		/// <param name="rdtEmployeeBenefitInKind">Passed in as a reference. Is the data table to be filled by the method</param>
		public bool GetEmployeeBenefitInKindRows(ref DORVAVO.Datasets.Standard.dstEmployeeBenefitInKind.tblEmployeeBenefitInKindDataTable rdtEmployeeBenefitInKind)
		{
			bool blnFill = true;
			DORVAVO.clsDALEmployeeBenefitInKind clsDALEmployeeBenefitInKind = new DORVAVO.clsDALEmployeeBenefitInKind();

			try
			{
				blnFill = clsDALEmployeeBenefitInKind.SelectRows(ref rdtEmployeeBenefitInKind);
			}
			catch (SqlException sqlEx)
			{
				blnFill = false;

				throw sqlEx;
			}
			catch (Exception ex)
			{
				blnFill = false;

				throw ex;
			}

			return blnFill;
		}

		/// <summary>
		/// Select all rows from the database
		/// </summary>
		/// <param name="rlsEmployeeBenefitInKind">Passed in as a reference. Is the List to be filled by the method</param>
		public bool GetEmployeeBenefitInKindRows(ref List<DORVAVO.Lists.Table.EmployeeBenefitInKind> rlsEmployeeBenefitInKind)
		{
			bool blnFill = true;
			DORVAVO.clsDALEmployeeBenefitInKind clsDALEmployeeBenefitInKind = new DORVAVO.clsDALEmployeeBenefitInKind();

			try
			{
				blnFill = clsDALEmployeeBenefitInKind.SelectRows(ref rlsEmployeeBenefitInKind);
			}
			catch (SqlException sqlEx)
			{
				blnFill = false;

				throw sqlEx;
			}
			catch (Exception ex)
			{
				blnFill = false;

				throw ex;
			}

			return blnFill;
		}

		#endregion Selects

		#region Deletes

		/// <summary>
		/// Deletes by primary key with no validation step. The result is the data-access layer's
		/// bool.
		/// </summary>
		public bool DeleteEmployeeBenefitInKindRow(int vintPK)
		{
			bool blnDelete = true;
			DORVAVO.clsDALEmployeeBenefitInKind clsDALEmployeeBenefitInKind = new DORVAVO.clsDALEmployeeBenefitInKind();

			try
			{
				blnDelete = clsDALEmployeeBenefitInKind.DeleteRow(vintPK);
			}
			catch (SqlException sqlEx)
			{
				blnDelete = false;

				throw sqlEx;
			}
			catch (Exception ex)
			{
				blnDelete = false;

				throw ex;
			}

			return blnDelete;
		}

		/// <summary>
		/// No key or filter is passed, so how many rows are removed depends wholly on DeleteRows.
		/// </summary>
		public bool DeleteEmployeeBenefitInKindRows()
		{
			bool blnDelete = true;
			DORVAVO.clsDALEmployeeBenefitInKind clsDALEmployeeBenefitInKind = new DORVAVO.clsDALEmployeeBenefitInKind();

			try
			{
				blnDelete = clsDALEmployeeBenefitInKind.DeleteRows();
			}
			catch (SqlException sqlEx)
			{
				blnDelete = false;

				throw sqlEx;
			}
			catch (Exception ex)
			{
				blnDelete = false;

				throw ex;
			}

			return blnDelete;
		}

		#endregion Deletes

		#region Inserts

		/// <summary>
		/// Validates the row before inserting it. When validation fails, the method returns false
		/// without reaching the database, and the reasons are in rlsBLLMessage. When it passes, the
		/// data-access layer inserts the row and can write the new key into rintPKRowJustInserted.
		/// </summary>
		public bool InsertRow(DORVAVO.Datasets.Standard.dstEmployeeBenefitInKind.tblEmployeeBenefitInKindRow vdrEmployeeBenefitInKind, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnInsert = true;
			DORVAVO.clsDALEmployeeBenefitInKind clsDALEmployeeBenefitInKind = new DORVAVO.clsDALEmployeeBenefitInKind();

			clsEmployeeBenefitInKindValidate objValidateEmployeeBenefitInKind = new clsEmployeeBenefitInKindValidate();

			try
			{
				// Validation must come first: the insert call sits inside this branch, so a row
				// that fails validation never reaches the database.
				if (objValidateEmployeeBenefitInKind.ValidateEmployeeBenefitInKind(vdrEmployeeBenefitInKind, ref rlsBLLMessage))
				{
					blnInsert = clsDALEmployeeBenefitInKind.InsertRow(vdrEmployeeBenefitInKind, ref rintPKRowJustInserted);
				}
				else
				{
					// A validation failure leaves rintPKRowJustInserted as the caller passed it
					// in, so a zero or stale key after a false result does not belong to a new
					// row.
					blnInsert = false;
				}
			}
			catch (SqlException sqlEx)
			{
				blnInsert = false;

				throw sqlEx;
			}
			catch (Exception ex)
			{
				blnInsert = false;

				throw ex;
			}

			return blnInsert;
		}

		/// <summary>
		/// Same validate-then-insert flow for the list object form of the record.
		/// </summary>
		public bool InsertRow(DORVAVO.Lists.Table.EmployeeBenefitInKind vobjEmployeeBenefitInKind, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnInsert = true;
			DORVAVO.clsDALEmployeeBenefitInKind clsDALEmployeeBenefitInKind = new DORVAVO.clsDALEmployeeBenefitInKind();

			clsEmployeeBenefitInKindValidate objValidateEmployeeBenefitInKind = new clsEmployeeBenefitInKindValidate();

			try
			{
				if (objValidateEmployeeBenefitInKind.ValidateEmployeeBenefitInKind(vobjEmployeeBenefitInKind, ref rlsBLLMessage))
				{
					blnInsert = clsDALEmployeeBenefitInKind.InsertRow(vobjEmployeeBenefitInKind, ref rintPKRowJustInserted);
				}
				else
				{
					blnInsert = false;
				}
			}
			catch (SqlException sqlEx)
			{
				blnInsert = false;

				throw sqlEx;
			}
			catch (Exception ex)
			{
				blnInsert = false;

				throw ex;
			}

			return blnInsert;
		}

		/// <summary>
		/// Same validate-then-insert flow, but the insert runs on the caller's open connection and
		/// transaction. This method neither commits nor rolls back, so the caller must finish the
		/// transaction, including after a false result.
		/// </summary>
		public bool InsertRow(DORVAVO.Datasets.Standard.dstEmployeeBenefitInKind.tblEmployeeBenefitInKindRow vdrEmployeeBenefitInKind, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnInsert = true;
			DORVAVO.clsDALEmployeeBenefitInKind clsDALEmployeeBenefitInKind = new DORVAVO.clsDALEmployeeBenefitInKind();

			clsEmployeeBenefitInKindValidate objValidateEmployeeBenefitInKind = new clsEmployeeBenefitInKindValidate();

			try
			{
				if (objValidateEmployeeBenefitInKind.ValidateEmployeeBenefitInKind(vdrEmployeeBenefitInKind, ref rlsBLLMessage))
				{
					// The connection and transaction go on by reference, so the data-access layer
					// sees the exact objects the caller holds.
					blnInsert = clsDALEmployeeBenefitInKind.InsertRow(vdrEmployeeBenefitInKind, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
				}
				else
				{
					blnInsert = false;
				}
			}
			catch (SqlException sqlEx)
			{
				blnInsert = false;

				throw sqlEx;
			}
			catch (Exception ex)
			{
				blnInsert = false;

				throw ex;
			}

			return blnInsert;
		}

		/// <summary>
		/// List object form of the transactional insert. Validation still runs first, and commit or
		/// rollback stays with the caller.
		/// </summary>
		public bool InsertRow(DORVAVO.Lists.Table.EmployeeBenefitInKind vobjEmployeeBenefitInKind, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnInsert = true;
			DORVAVO.clsDALEmployeeBenefitInKind clsDALEmployeeBenefitInKind = new DORVAVO.clsDALEmployeeBenefitInKind();

			clsEmployeeBenefitInKindValidate objValidateEmployeeBenefitInKind = new clsEmployeeBenefitInKindValidate();

			try
			{
				if (objValidateEmployeeBenefitInKind.ValidateEmployeeBenefitInKind(vobjEmployeeBenefitInKind, ref rlsBLLMessage))
				{
					blnInsert = clsDALEmployeeBenefitInKind.InsertRow(vobjEmployeeBenefitInKind, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
				}
				else
				{
					blnInsert = false;
				}
			}
			catch (SqlException sqlEx)
			{
				blnInsert = false;

				throw sqlEx;
			}
			catch (Exception ex)
			{
				blnInsert = false;

				throw ex;
			}

			return blnInsert;
		}

		#endregion Inserts

		#region Updates

		/// <summary>
		/// Updates an existing row after the same validation used by the inserts. No key is
		/// returned because the row already carries one.
		/// </summary>
		public bool UpdateRow(DORVAVO.Datasets.Standard.dstEmployeeBenefitInKind.tblEmployeeBenefitInKindRow vdrEmployeeBenefitInKind, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnUpdate = true;
			DORVAVO.clsDALEmployeeBenefitInKind clsDALEmployeeBenefitInKind = new DORVAVO.clsDALEmployeeBenefitInKind();

			clsEmployeeBenefitInKindValidate objValidateEmployeeBenefitInKind = new clsEmployeeBenefitInKindValidate();

			try
			{
				// A failed validation returns false with the reasons in rlsBLLMessage and sends no
				// update to the database.
				if (objValidateEmployeeBenefitInKind.ValidateEmployeeBenefitInKind(vdrEmployeeBenefitInKind, ref rlsBLLMessage))
				{
					blnUpdate = clsDALEmployeeBenefitInKind.UpdateRow(vdrEmployeeBenefitInKind);
				}
				else
				{
					blnUpdate = false;
				}
			}
			catch (SqlException sqlEx)
			{
				blnUpdate = false;

				throw sqlEx;
			}
			catch (Exception ex)
			{
				blnUpdate = false;

				throw ex;
			}

			return blnUpdate;
		}

		/// <summary>
		/// List object form of the validated update.
		/// </summary>
		public bool UpdateRow(DORVAVO.Lists.Table.EmployeeBenefitInKind vobjEmployeeBenefitInKind, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnUpdate = true;
			DORVAVO.clsDALEmployeeBenefitInKind clsDALEmployeeBenefitInKind = new DORVAVO.clsDALEmployeeBenefitInKind();

			clsEmployeeBenefitInKindValidate objValidateEmployeeBenefitInKind = new clsEmployeeBenefitInKindValidate();

			try
			{
				if (objValidateEmployeeBenefitInKind.ValidateEmployeeBenefitInKind(vobjEmployeeBenefitInKind, ref rlsBLLMessage))
				{
					blnUpdate = clsDALEmployeeBenefitInKind.UpdateRow(vobjEmployeeBenefitInKind);
				}
				else
				{
					blnUpdate = false;
				}
			}
			catch (SqlException sqlEx)
			{
				blnUpdate = false;

				throw sqlEx;
			}
			catch (Exception ex)
			{
				blnUpdate = false;

				throw ex;
			}

			return blnUpdate;
		}

		/// <summary>
		/// Validated update that runs inside the caller's connection and transaction. Nothing here
		/// commits or rolls back.
		/// </summary>
		public bool UpdateRow(DORVAVO.Datasets.Standard.dstEmployeeBenefitInKind.tblEmployeeBenefitInKindRow vdrEmployeeBenefitInKind, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnUpdate = true;
			DORVAVO.clsDALEmployeeBenefitInKind clsDALEmployeeBenefitInKind = new DORVAVO.clsDALEmployeeBenefitInKind();

			clsEmployeeBenefitInKindValidate objValidateEmployeeBenefitInKind = new clsEmployeeBenefitInKindValidate();

			try
			{
				if (objValidateEmployeeBenefitInKind.ValidateEmployeeBenefitInKind(vdrEmployeeBenefitInKind, ref rlsBLLMessage))
				{
					blnUpdate = clsDALEmployeeBenefitInKind.UpdateRow(vdrEmployeeBenefitInKind, ref rcnn, ref rtrn);
				}
				else
				{
					blnUpdate = false;
				}
			}
			catch (SqlException sqlEx)
			{
				blnUpdate = false;

				throw sqlEx;
			}
			catch (Exception ex)
			{
				blnUpdate = false;

				throw ex;
			}

			return blnUpdate;
		}

		/// <summary>
		/// List object form of the transactional update. The caller's connection and transaction
		/// are passed through unchanged.
		/// </summary>
		public bool UpdateRow(DORVAVO.Lists.Table.EmployeeBenefitInKind vobjEmployeeBenefitInKind, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnUpdate = true;
			DORVAVO.clsDALEmployeeBenefitInKind clsDALEmployeeBenefitInKind = new DORVAVO.clsDALEmployeeBenefitInKind();

			clsEmployeeBenefitInKindValidate objValidateEmployeeBenefitInKind = new clsEmployeeBenefitInKindValidate();

			try
			{
				if (objValidateEmployeeBenefitInKind.ValidateEmployeeBenefitInKind(vobjEmployeeBenefitInKind, ref rlsBLLMessage))
				{
					blnUpdate = clsDALEmployeeBenefitInKind.UpdateRow(vobjEmployeeBenefitInKind, ref rcnn, ref rtrn);
				}
				else
				{
					blnUpdate = false;
				}
			}
			catch (SqlException sqlEx)
			{
				blnUpdate = false;

				throw sqlEx;
			}
			catch (Exception ex)
			{
				blnUpdate = false;

				throw ex;
			}

			return blnUpdate;
		}

		#endregion Updates 

		#region Saves

		/// <summary>
		/// Chooses update or insert from the row's primary key. For example, a key of 42 is greater
		/// than zero, so UpdateRow runs and rintPKRowJustInserted is left untouched. A key of 0 or
		/// a negative key goes to InsertRow, which can set rintPKRowJustInserted. Both paths
		/// validate first.
		/// </summary>
		public bool SaveRow(DORVAVO.Datasets.Standard.dstEmployeeBenefitInKind.tblEmployeeBenefitInKindRow vdrEmployeeBenefitInKind, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnSave = true;

			try
			{
				// Any key greater than zero counts as an existing row. No lookup confirms that a
				// row with that key exists before the update is attempted.
				if (vdrEmployeeBenefitInKind.lngPKEmployeeBenefitInKind > 0)
				{
					blnSave = UpdateRow(vdrEmployeeBenefitInKind, ref rlsBLLMessage);
				}
				else
				{
					blnSave = InsertRow(vdrEmployeeBenefitInKind, ref rintPKRowJustInserted, ref rlsBLLMessage);
				}
			}
			catch (SqlException sqlEx)
			{
				blnSave = false;

				throw sqlEx;
			}
			catch (Exception ex)
			{
				blnSave = false;

				throw ex;
			}

			return blnSave;
		}

		/// <summary>
		/// Same update-or-insert choice for the list object form, using its
		/// lngPKEmployeeBenefitInKind.
		/// </summary>
		public bool SaveRow(DORVAVO.Lists.Table.EmployeeBenefitInKind vobjEmployeeBenefitInKind, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnSave = true;

			try
			{
				if (vobjEmployeeBenefitInKind.lngPKEmployeeBenefitInKind > 0)
				{
					blnSave = UpdateRow(vobjEmployeeBenefitInKind, ref rlsBLLMessage);
				}
				else
				{
					blnSave = InsertRow(vobjEmployeeBenefitInKind, ref rintPKRowJustInserted, ref rlsBLLMessage);
				}
			}
			catch (SqlException sqlEx)
			{
				blnSave = false;

				throw sqlEx;
			}
			catch (Exception ex)
			{
				blnSave = false;

				throw ex;
			}

			return blnSave;
		}

		/// <summary>
		/// Transactional save. Both the update branch and the insert branch receive the same caller
		/// connection and transaction, so either outcome joins the caller's unit of work.
		/// </summary>
		public bool SaveRow(DORVAVO.Datasets.Standard.dstEmployeeBenefitInKind.tblEmployeeBenefitInKindRow vdrEmployeeBenefitInKind, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSave = true;

			try
			{
				if (vdrEmployeeBenefitInKind.lngPKEmployeeBenefitInKind > 0)
				{
					blnSave = UpdateRow(vdrEmployeeBenefitInKind, ref rlsBLLMessage, ref rcnn, ref rtrn);
				}
				else
				{
					blnSave = InsertRow(vdrEmployeeBenefitInKind, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
				}
			}
			catch (SqlException sqlEx)
			{
				blnSave = false;

				throw sqlEx;
			}
			catch (Exception ex)
			{
				blnSave = false;

				throw ex;
			}

			return blnSave;
		}

		/// <summary>
		/// List object form of the transactional save, with the same key test and the same passing
		/// of the connection and transaction.
		/// </summary>
		public bool SaveRow(DORVAVO.Lists.Table.EmployeeBenefitInKind vobjEmployeeBenefitInKind, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSave = true;

			try
			{
				if (vobjEmployeeBenefitInKind.lngPKEmployeeBenefitInKind > 0)
				{
					blnSave = UpdateRow(vobjEmployeeBenefitInKind, ref rlsBLLMessage, ref rcnn, ref rtrn);
				}
				else
				{
					blnSave = InsertRow(vobjEmployeeBenefitInKind, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
				}
			}
			catch (SqlException sqlEx)
			{
				blnSave = false;

				throw sqlEx;
			}
			catch (Exception ex)
			{
				blnSave = false;

				throw ex;
			}

			return blnSave;
		}
		#endregion Saves 

		#region Generic Methods
		/// <summary>
		/// Fills the caller's table with the rows whose employee foreign key matches vintFK, as
		/// selected by SelectByFKEmployee.
		/// </summary>
		public bool GetRowsByFKEmployee(int vintFK, ref DORVAVO.Datasets.Standard.dstEmployeeBenefitInKind.tblEmployeeBenefitInKindDataTable rdtEmployeeBenefitInKind)
		{
			bool blnFill = true;
			DORVAVO.clsDALEmployeeBenefitInKind clsDALEmployeeBenefitInKind = new DORVAVO.clsDALEmployeeBenefitInKind();

			try
			{
				blnFill = clsDALEmployeeBenefitInKind.SelectByFKEmployee(vintFK, ref rdtEmployeeBenefitInKind);
			}
			catch (SqlException sqlEx)
			{
				blnFill = false;

				throw sqlEx;
			}
			catch (Exception ex)
			{
				blnFill = false;

				throw ex;
			}

			return blnFill;
		}

		/// <summary>
		/// Filters by the benefit-in-kind type column. The type is passed as a plain int, venm, and
		/// its allowed values are not checked here.
		/// </summary>
		public bool GetRowsByEnumBenefitInKindType(int venm, ref DORVAVO.Datasets.Standard.dstEmployeeBenefitInKind.tblEmployeeBenefitInKindDataTable rdtEmployeeBenefitInKind)
		{
			bool blnFill = true;
			DORVAVO.clsDALEmployeeBenefitInKind clsDALEmployeeBenefitInKind = new DORVAVO.clsDALEmployeeBenefitInKind();

			try
			{
				blnFill = clsDALEmployeeBenefitInKind.SelectByEnumBenefitInKindType(venm, ref rdtEmployeeBenefitInKind);
			}
			catch (SqlException sqlEx)
			{
				blnFill = false;

				throw sqlEx;
			}
			catch (Exception ex)
			{
				blnFill = false;

				throw ex;
			}

			return blnFill;
		}
		/// <summary>
		/// Deletes by employee foreign key with no validation. How many rows go depends on how many
		/// share that key in the data-access layer's query.
		/// </summary>
		public bool DeleteRowsByFKEmployee(int vintFK)
		{
			bool blnDelete = true;
			DORVAVO.clsDALEmployeeBenefitInKind clsDALEmployeeBenefitInKind = new DORVAVO.clsDALEmployeeBenefitInKind();

			try
			{
				blnDelete = clsDALEmployeeBenefitInKind.DeleteByFKEmployee(vintFK);
			}
			catch (SqlException sqlEx)
			{
				blnDelete = false;

				throw sqlEx;
			}
			catch (Exception ex)
			{
				blnDelete = false;

				throw ex;
			}

			return blnDelete;
		}

		#endregion Generic Methods

		#region Specific Selects

		/// <summary>
		/// Selects the rows that match both the employee key vintFK and the type value
		/// vlngenmBenefitInKindType, filling the caller's table through the ref parameter.
		/// </summary>
		public bool GetEmployeeBenefitInKindByFKEmployeeWherelngenmBenefitInKindTypeEqualsRows(int vintFK, int vlngenmBenefitInKindType, ref DORVAVO.Datasets.Standard.dstEmployeeBenefitInKind.tblEmployeeBenefitInKindDataTable rdtEmployeeBenefitInKind)
		{
			bool blnFill = true;
			DORVAVO.clsDALEmployeeBenefitInKind clsDALEmployeeBenefitInKind = new DORVAVO.clsDALEmployeeBenefitInKind();

			try
			{
				blnFill = clsDALEmployeeBenefitInKind.SelectEmployeeBenefitInKindByFKEmployeeWherelngenmBenefitInKindTypeEquals(vintFK, vlngenmBenefitInKindType, ref rdtEmployeeBenefitInKind);
			}
			catch (SqlException sqlEx)
			{
				blnFill = false;

				throw sqlEx;
			}
			catch (Exception ex)
			{
				blnFill = false;

				throw ex;
			}

			return blnFill;
		}
		#endregion Specific Selects

	}
	#endregion EmployeeBenefitInKind

}
