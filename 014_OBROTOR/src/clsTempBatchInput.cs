using System;
using System.Collections.Generic;
using System.Linq;
using System.Data.SqlClient;
using GalneRen;
using DORVAVO;

namespace BRASAVEL
{
	/// <summary>
	/// Business-logic wrapper over clsDALTempBatchInput. Each method builds its own DAL object per
	/// call, so no state is shared between calls. Database and other exceptions are rethrown to the
	/// caller, so a false return only ever comes from the DAL or from validation.
	/// </summary>
	public class clsTempBatchInput
	{
		#region Read Functions

		/// <summary>
		/// Passes the primary key and the caller's datatable straight to the DAL. The rows are
		/// filled into rdtTempBatchInput, and the bool is whatever the DAL reports.
		/// </summary>
		public bool GetTempBatchInputRow(int vintPK, ref DORVAVO.Datasets.Standard.dstTempBatchInput.tblTempBatchInputDataTable rdtTempBatchInput)
		{
			/*
			Purpose: 		Select single row of TempBatchInput from the database.
			
			Accepts: 		Primary key of a TempBatchInput.

			Returns:		A datatable that has one row of the requested TempBatchInput on success, or an empty datatable on 
							failure.
			*/
			var ysuccess = true;
			var objDALTempBatchInput = new clsDALTempBatchInput();

			try
			{
				// The datatable is passed by ref, so the DAL fills the caller's own instance.
				ysuccess = objDALTempBatchInput.SelectRow(vintPK, ref rdtTempBatchInput);
			}
			catch (SqlException SQLex)
			{
				ysuccess = false;
				throw SQLex;
			}
			catch (Exception Ex)
			{
				ysuccess = false;
				throw Ex;
			}

			return ysuccess;

		}	
		
		
		/// <summary>
		/// Reads every TempBatchInput row into the caller's datatable with no filter applied.
		/// </summary>
		public bool GetTempBatchInputRows(ref DORVAVO.Datasets.Standard.dstTempBatchInput.tblTempBatchInputDataTable rdtTempBatchInput)
		{
			/*
			Purpose: 		Select all rows of TempBatchInput from the database.
			
			Accepts: 		None.

			Returns:		A datatable that has all the rows of TempBatchInput on success, or an empty datatable on 
							failure.
			*/
			var ysuccess = true;
			var objDALTempBatchInput = new clsDALTempBatchInput();

			try
			{
				ysuccess = objDALTempBatchInput.SelectRows(ref rdtTempBatchInput);
			}
			catch (SqlException SQLex)
			{
				ysuccess = false;
				throw SQLex;
			}
			catch (Exception Ex)
			{
				ysuccess = false;
				throw Ex;
			}
			
			return ysuccess;
			
		}	


		#endregion

		#region Delete Functions


		/// <summary>
		/// Deletes by primary key only. Rows in other tables that refer to it get no handling here.
		/// </summary>
		public bool DeleteTempBatchInputRow(int vintPK)
		{
			/*
			Purpose: 		Delete a row of TempBatchInput from the database.
			
			Accepts: 		Primary key of a TempBatchInput.

			Returns:		true on success, false on failure.
			*/
			var ysuccess = true;
			var objDALTempBatchInput = new clsDALTempBatchInput();

			try
			{
				ysuccess = objDALTempBatchInput.DeleteRow(vintPK);
			}				
			catch (SqlException SQLex)
			{
				ysuccess = false;
				throw SQLex;
			}
			catch (Exception Ex)
			{
				ysuccess = false;
				throw Ex;
			}

			return ysuccess;

		}	


		/// <summary>
		/// Removes every TempBatchInput row with no filter. Callers must be sure the whole
		/// temporary batch is meant to go.
		/// </summary>
		public bool DeleteTempBatchInputRows()
		{
			/*
			Purpose: 		Delete all rows of TempBatchInput from the database.
			
			Accepts: 		None.

			Returns:		true on success, false on failure.
			*/
			var ysuccess = true;
			var objDALTempBatchInput = new clsDALTempBatchInput();

			try
			{
				ysuccess = objDALTempBatchInput.DeleteRows();
			}				
			catch (SqlException SQLex)
			{
				ysuccess = false;
				throw SQLex;
			}
			catch (Exception Ex)
			{
				ysuccess = false;
				throw Ex;
			}

			return ysuccess;

		}	



		#endregion
		
		#region Insert Functions
		
		/// <summary>
		/// Validates before inserting. If validation returns false, the DAL is never called,
		/// rintPKRowJustInserted is left as passed, and the method returns false.
		/// </summary>
		public bool InsertRow(DORVAVO.Datasets.Standard.dstTempBatchInput.tblTempBatchInputRow vdrTempBatchInput, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{
			/*
			Purpose:		Insert a row of TempBatchInput.
			
			Accepts: 		A datarow of TempBatchInput with column values filled in, plus a variable to hold the value of the new PK.

			Returns:		true on success, false on failure.
			*/
			var ysuccess = true;
			var objDALTempBatchInput = new clsDALTempBatchInput();
			var objValidate = new clsTempBatchInputValidate();

			try
			{
				// The message list is handed to the validator by ref, so anything it adds reaches
				// the caller.
				if (objValidate.ValidateTempBatchInput(vdrTempBatchInput, ref rlsBLLMessage))
				{
					ysuccess = objDALTempBatchInput.InsertRow(vdrTempBatchInput, ref rintPKRowJustInserted);
				}
				else
				{
					ysuccess = false;
				}
			}
			catch (SqlException SQLex)
			{
				ysuccess = false;
				throw SQLex;
			}
			catch (Exception Ex)
			{
				ysuccess = false;
				throw Ex;
			}

			return ysuccess;

		}	
		
		/// <summary>
		/// Same as the overload above, but the insert runs on the caller's connection and
		/// transaction. This method neither commits nor rolls back; the caller owns both.
		/// </summary>
		public bool InsertRow(DORVAVO.Datasets.Standard.dstTempBatchInput.tblTempBatchInputRow vdrTempBatchInput, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			/*
			Purpose:		Insert a row of TempBatchInput.
			
			Accepts: 		A datarow of TempBatchInput with column values filled in, plus a variable to hold the value of the new PK.

			Returns:		true on success, false on failure.
			*/
			var ysuccess = true;
			var objDALTempBatchInput = new clsDALTempBatchInput();
			var objValidate = new clsTempBatchInputValidate();

			try
			{
				if (objValidate.ValidateTempBatchInput(vdrTempBatchInput, ref rlsBLLMessage))
				{
					// If validation fails, nothing is written on the shared transaction and the
					// caller decides its fate.
					ysuccess = objDALTempBatchInput.InsertRow(vdrTempBatchInput, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
				}
				else
				{
					ysuccess = false;
				}
			}
			catch (SqlException SQLex)
			{
				ysuccess = false;
				throw SQLex;
			}
			catch (Exception Ex)
			{
				ysuccess = false;
				throw Ex;
			}

			return ysuccess;

		}	
		
		#endregion
		
		#region Update Functions
		
		/// <summary>
		/// Validates, then updates by the row's own key. On a failed validation no update is
		/// attempted and false is returned.
		/// </summary>
		public bool UpdateRow(DORVAVO.Datasets.Standard.dstTempBatchInput.tblTempBatchInputRow vdrTempBatchInput, ref List<clsBLLMessage> rlsBLLMessage)
		{
			/*
			Purpose:		Update a row of TempBatchInput.
			
			Accepts: 		A datarow of TempBatchInput with column values filled in

			Returns:		true on success, false on failure.
			*/
			var ysuccess = true;
			var objDALTempBatchInput = new clsDALTempBatchInput();
			var objValidate = new clsTempBatchInputValidate();

			try
			{
				if (objValidate.ValidateTempBatchInput(vdrTempBatchInput, ref rlsBLLMessage))
				{
					ysuccess = objDALTempBatchInput.UpdateRow(vdrTempBatchInput);
				}
				else
				{
					ysuccess = false;
				}
			}
			catch (SqlException SQLex)
			{
				ysuccess = false;
				throw SQLex;
			}
			catch (Exception Ex)
			{
				ysuccess = false;
				throw Ex;
			}

			return ysuccess;

		}		
		
		/// <summary>
		/// Update on the caller's connection and transaction. Committing or rolling back is left to
		/// the caller.
		/// </summary>
		public bool UpdateRow(DORVAVO.Datasets.Standard.dstTempBatchInput.tblTempBatchInputRow vdrTempBatchInput, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			/*
			Purpose:		Update a row of TempBatchInput.
			
			Accepts: 		A datarow of TempBatchInput with column values filled in

			Returns:		true on success, false on failure.
			*/
			var ysuccess = true;
			var objDALTempBatchInput = new clsDALTempBatchInput();
			var objValidate = new clsTempBatchInputValidate();

			try
			{
				if (objValidate.ValidateTempBatchInput(vdrTempBatchInput, ref rlsBLLMessage))
				{
					ysuccess = objDALTempBatchInput.UpdateRow(vdrTempBatchInput, ref rcnn, ref rtrn);
				}
				else
				{
					ysuccess = false;
				}
			}
			catch (SqlException SQLex)
			{
				ysuccess = false;
				throw SQLex;
			}
			catch (Exception Ex)
			{
				ysuccess = false;
				throw Ex;
			}

			return ysuccess;

		}		


		#endregion
	
		#region Save Functions

		/// <summary>
		/// Chooses update or insert from the primary key value. Unlike InsertRow and UpdateRow,
		/// this path never calls clsTempBatchInputValidate, and rlsBLLMessage is not touched.
		/// </summary>
		public bool SaveRow(DORVAVO.Datasets.Standard.dstTempBatchInput.tblTempBatchInputRow vdrTempBatchInput, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{
			/*
			Purpose: 		Save row of TempBatchInput in database. Applicable when you don't know whether you are saving a 
							new row or updating an existing row.
			
			Accepts: 		A TempBatchInput datarow with column values filled in.

			Returns:		true on success, false on failure.
			*/
			var ysuccess = true;
			var objDALTempBatchInput = new clsDALTempBatchInput();

			try
			{
				// A key above zero means an existing row to update. Zero or any negative value is
				// treated as a new row. For example, lngPKTempBatchInput = 0 inserts, and 57
				// updates row 57.
				if (vdrTempBatchInput.lngPKTempBatchInput > 0)
				{
					// On the update path rintPKRowJustInserted is not passed on, so it keeps
					// whatever value the caller supplied.
					ysuccess = objDALTempBatchInput.UpdateRow(vdrTempBatchInput);
				}
				else
				{
					ysuccess = objDALTempBatchInput.InsertRow(vdrTempBatchInput, ref rintPKRowJustInserted);
				}
			}
			catch (SqlException SQLex)
			{
				ysuccess = false;
				throw SQLex;
			}
			catch (Exception Ex)
			{
				ysuccess = false;
				throw Ex;
			}

			return ysuccess;

		}		
		
		
		/// <summary>
		/// Transactional form of SaveRow with the same key rule and no validation. The caller owns
		/// the connection and transaction.
		/// </summary>
		public bool SaveRow(DORVAVO.Datasets.Standard.dstTempBatchInput.tblTempBatchInputRow vdrTempBatchInput, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			/*
			Purpose: 		Save row of TempBatchInput in database. Applicable when you don't know whether you are saving a 
							new row or updating an existing row.
			
			Accepts: 		A TempBatchInput datarow with column values filled in.

			Returns:		true on success, false on failure.
			*/
			var ysuccess = true;
			var objDALTempBatchInput = new clsDALTempBatchInput();

			try
			{
				// Key above zero updates; zero or negative inserts on the shared transaction.
				if (vdrTempBatchInput.lngPKTempBatchInput > 0)
				{
					ysuccess = objDALTempBatchInput.UpdateRow(vdrTempBatchInput, ref rcnn, ref rtrn);
				}
				else
				{
					ysuccess = objDALTempBatchInput.InsertRow(vdrTempBatchInput, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
				}
			}
			catch (SqlException SQLex)
			{
				ysuccess = false;
				throw SQLex;
			}
			catch (Exception Ex)
			{
				ysuccess = false;
				throw Ex;
			}

			return ysuccess;

		}				

		#endregion

		#region Read By Foreign Key Functions
		
		/// <summary>
		/// Fills the caller's datatable with the TempBatchInput rows whose FKEmployee equals
		/// vintFK.
		/// </summary>
		public bool GetRowsByFKEmployee(int vintFK, ref DORVAVO.Datasets.Standard.dstTempBatchInput.tblTempBatchInputDataTable rdtTempBatchInput)
		{
			/*
			Purpose: 		Select multiple rows by foreign key FKEmployee.
			
			Accepts: 		Foreign key.

			Returns:		A datatable that has one or more rows of TempBatchInput on success, or an empty datatable on 
							failure.
			*/
			var ysuccess = true;
			var objDALTempBatchInput = new clsDALTempBatchInput();

			try
			{
				ysuccess = objDALTempBatchInput.SelectByFKEmployee(vintFK, ref rdtTempBatchInput);
			}
			catch (SqlException SQLex)
			{
				ysuccess = false;
				throw SQLex;
			}
			catch (Exception Ex)
			{
				ysuccess = false;
				throw Ex;
			}
			
			return ysuccess;
			
		}


		/// <summary>
		/// Fills the caller's datatable with the rows linked to the given FKAdditionDeduction.
		/// </summary>
		public bool GetRowsByFKAdditionDeduction(int vintFK, ref DORVAVO.Datasets.Standard.dstTempBatchInput.tblTempBatchInputDataTable rdtTempBatchInput)
		{
			/*
			Purpose: 		Select multiple rows by foreign key FKAdditionDeduction.
			
			Accepts: 		Foreign key.

			Returns:		A datatable that has one or more rows of TempBatchInput on success, or an empty datatable on 
							failure.
			*/
			var ysuccess = true;
			var objDALTempBatchInput = new clsDALTempBatchInput();

			try
			{
				ysuccess = objDALTempBatchInput.SelectByFKAdditionDeduction(vintFK, ref rdtTempBatchInput);
			}
			catch (SqlException SQLex)
			{
				ysuccess = false;
				throw SQLex;
			}
			catch (Exception Ex)
			{
				ysuccess = false;
				throw Ex;
			}
			
			return ysuccess;
			
		}


		/// <summary>
		/// Fills the caller's datatable with the rows linked to the given FKCompany.
		/// </summary>
		public bool GetRowsByFKCompany(int vintFK, ref DORVAVO.Datasets.Standard.dstTempBatchInput.tblTempBatchInputDataTable rdtTempBatchInput)
		{
			/*
			Purpose: 		Select multiple rows by foreign key FKCompany.
			
			Accepts: 		Foreign key.

			Returns:		A datatable that has one or more rows of TempBatchInput on success, or an empty datatable on 
							failure.
			*/
			var ysuccess = true;
			var objDALTempBatchInput = new clsDALTempBatchInput();

			try
			{
				ysuccess = objDALTempBatchInput.SelectByFKCompany(vintFK, ref rdtTempBatchInput);
			}
			catch (SqlException SQLex)
			{
				ysuccess = false;
				throw SQLex;
			}
			catch (Exception Ex)
			{
				ysuccess = false;
				throw Ex;
			}
			
			return ysuccess;
			
		}


		#endregion

		#region Delete By Foreign Key Functions
        
		/// <summary>
		/// Deletes every TempBatchInput row for the employee key, with no validation and no
		/// transaction parameter.
		/// </summary>
		public bool DeleteRowsByFKEmployee(int vintFK)
		{
			/*
			Purpose: 		Delete multiple rows by foreign key FKEmployee.
			
			Accepts: 		Foreign key.

			Returns:		true on success, false on failure.
			*/
			var ysuccess = true;
			var objDALTempBatchInput = new clsDALTempBatchInput();

			try
			{
				ysuccess = objDALTempBatchInput.DeleteByFKEmployee(vintFK);
			}				
			catch (SqlException SQLex)
			{
				ysuccess = false;
				throw SQLex;
			}
			catch (Exception Ex)
			{
				ysuccess = false;
				throw Ex;
			}

			return ysuccess;

		}


		/// <summary>
		/// Deletes every row for the given FKAdditionDeduction, with no validation and no
		/// transaction parameter.
		/// </summary>
		public bool DeleteRowsByFKAdditionDeduction(int vintFK)
		{
			/*
			Purpose: 		Delete multiple rows by foreign key FKAdditionDeduction.
			
			Accepts: 		Foreign key.

			Returns:		true on success, false on failure.
			*/
			var ysuccess = true;
			var objDALTempBatchInput = new clsDALTempBatchInput();

			try
			{
				ysuccess = objDALTempBatchInput.DeleteByFKAdditionDeduction(vintFK);
			}				
			catch (SqlException SQLex)
			{
				ysuccess = false;
				throw SQLex;
			}
			catch (Exception Ex)
			{
				ysuccess = false;
				throw Ex;
			}

			return ysuccess;

		}


		/// <summary>
		/// Deletes every row for the given FKCompany. This can cover many employees in one call.
		/// </summary>
		public bool DeleteRowsByFKCompany(int vintFK)
		{
			/*
			Purpose: 		Delete multiple rows by foreign key FKCompany.
			
			Accepts: 		Foreign key.

			Returns:		true on success, false on failure.
			*/
			var ysuccess = true;
			var objDALTempBatchInput = new clsDALTempBatchInput();

			try
			{
				ysuccess = objDALTempBatchInput.DeleteByFKCompany(vintFK);
			}				
			catch (SqlException SQLex)
			{
				ysuccess = false;
				throw SQLex;
			}
			catch (Exception Ex)
			{
				ysuccess = false;
				throw Ex;
			}

			return ysuccess;

		}


		#endregion
		
	}
}
