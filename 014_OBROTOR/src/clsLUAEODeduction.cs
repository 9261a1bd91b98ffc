using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    /// <summary>
    /// Provides business logic for the LUAEODeduction table.
    /// </summary>
    public class clsLUAEODeduction
    {

		#region Generated methods

		#region Select Rows

		/// <summary>
		/// Gets the row in the LUAEODeduction table with the given vintPK                  
		/// </summary>
		/// <param name="vintPK">primary key</param>
		/// <param name="rdtLUAEODeduction">data table</param>           
		/// <returns></returns>
		/// <remarks></remarks>
		public bool GetLUAEODeductionRow(int vintPK, ref dstLUAEODeduction.tblLUAEODeductionDataTable rdtLUAEODeduction)
		{
			// Like the rest of this class, this method passes the data layer's result straight
			// through and rethrows any exception.
			bool success = true;
			clsDALLUAEODeduction objclsDALLUAEODeduction = new clsDALLUAEODeduction(); 
			try
			{
				success = objclsDALLUAEODeduction.SelectRow(vintPK, ref rdtLUAEODeduction);
					
			}
			catch (SqlException sqlExcep)
			{
				success = false;
				throw sqlExcep;
			}
			catch (Exception excep)
			{
				success = false;
				throw excep;
			}
			return success;
		}
			
		/// <summary>
		/// Gets all of the rows in the LUAEODeduction table
		/// </summary>
		/// <param name="rdtLUAEODeduction">data table</param>
		/// <returns></returns>
		/// <remarks></remarks>
		public bool GetLUAEODeductionRows(ref dstLUAEODeduction.tblLUAEODeductionDataTable rdtLUAEODeduction)
		{
			bool success = true;
			clsDALLUAEODeduction objclsDALLUAEODeduction = new clsDALLUAEODeduction(); 
			try
			{
				success = objclsDALLUAEODeduction.SelectRows(ref rdtLUAEODeduction);
					
			}
			catch (SqlException sqlExcep)
			{
				success = false;	
				throw sqlExcep;
			}
			catch (Exception excep)
			{
				success = false;
				throw excep;
			}
			return success; 
		}

		#endregion
 
		#region Delete Rows

		/// <summary>
		/// Deletes the row in the LUAEODeduction table with the given vintPK
		/// </summary>
		/// <param name="vintPK">primary key</param>
		/// <returns></returns>
		/// <remarks></remarks>
		public bool DeleteLUAEODeductionRow(int vintPK)
		{
			bool success = true;
			clsDALLUAEODeduction objclsDALLUAEODeduction = new clsDALLUAEODeduction();
			try
			{
				// The delete is keyed on vintPK alone, with no validation beforehand.
				success = objclsDALLUAEODeduction.DeleteRow(vintPK);
					
			}
			catch (SqlException sqlExcep)
			{
				success = false;
				throw sqlExcep;
			}
			catch (Exception excep)
			{
				success = false;
				throw excep;
			}
			return success;
		}

		/// <summary>
		/// Deletes all rows in the LUAEODeduction table
		/// </summary>
		/// <returns></returns>
		/// <remarks></remarks>
		public bool DeleteLUAEODeductionRows()
		{
			bool success = true;
			clsDALLUAEODeduction objclsDALLUAEODeduction = new clsDALLUAEODeduction();
			try
			{
				// This deletes every row in the deduction table without any filter or validation.
				success = objclsDALLUAEODeduction.DeleteRows();
					
			}
			catch (SqlException sqlExcep)
			{
				success = false;
				throw sqlExcep;
			}
			catch (Exception excep)
			{
				success = false;
				throw excep;
			}
			return success;
		}

		#endregion

		#region Insert Rows

		/// <summary>
		/// Inserts the given row into the LUAEODeduction table using a new connection
		/// </summary>
		/// <param name="vdrLUAEODeduction">the row to insert</param>
		/// <param name="rintPKRowJustInserted">the primary key of the newly added row</param>
        /// <param name="rlsBLLMessage">The list of validation messages as a result of running this routine</param>
		/// <returns></returns>
		/// <remarks></remarks>
		public bool InsertRow(dstLUAEODeduction.tblLUAEODeductionRow vdrLUAEODeduction,
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool success = true;
			clsDALLUAEODeduction objclsDALLUAEODeduction = new clsDALLUAEODeduction();
            clsLUAEODeductionValidate objclsLUAEODeductionValidate = new clsLUAEODeductionValidate();
			try
			{
                // When validation fails, the messages are collected in rlsBLLMessage, the insert
                // is skipped, and the method returns false.
                if (objclsLUAEODeductionValidate.ValidateLUAEODeduction(vdrLUAEODeduction, ref rlsBLLMessage))
                {
                    // The new key is only set through rintPKRowJustInserted when validation passes
                    // and this insert runs.
                    success = objclsDALLUAEODeduction.InsertRow(vdrLUAEODeduction, ref rintPKRowJustInserted);
                }
				else
                {
                    success = false;
                }
					
			}
			catch (SqlException sqlExcep)
			{
				success = false;
				throw sqlExcep;
			}
			catch (Exception excep)
			{
				success = false;
				throw excep;
			}
			return success;
		}

		/// <summary>
		/// Inserts the given row into the LUAEODeduction table
		/// </summary>
		/// <param name="vdrLUAEODeduction">the row to insert</param>
		/// <param name="rintPKRowJustInserted">the primary key of the newly added row</param>
        /// <param name="rlsBLLMessage">The list of validation messages as a result of running this routine</param>
		/// <returns></returns>
		/// <remarks></remarks>
		public bool InsertRow(dstLUAEODeduction.tblLUAEODeductionRow vdrLUAEODeduction,
            ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, 
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool success = true;
			clsDALLUAEODeduction objclsDALLUAEODeduction = new clsDALLUAEODeduction();
            clsLUAEODeductionValidate objclsLUAEODeductionValidate = new clsLUAEODeductionValidate();
			try
			{
                // The insert uses the caller's connection and transaction. Committing or rolling
                // back stays with the caller.
                if (objclsLUAEODeductionValidate.ValidateLUAEODeduction(vdrLUAEODeduction, ref rlsBLLMessage))
                {
                    success = objclsDALLUAEODeduction.InsertRow(vdrLUAEODeduction, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
				else
                {
                    success = false;
                }
					
			}
			catch (SqlException sqlExcep)
			{
				success = false;
				throw sqlExcep;
			}
			catch (Exception excep)
			{
				success = false;
				throw excep;
			}
			return success;
		}

		#endregion

		#region Update Rows

		/// <summary>
		/// Updates the given row in the LUAEODeduction table using a new connection
		/// </summary>
		/// <param name="vdrLUAEODeduction">the row to update</param>
        /// <param name="rlsBLLMessage">The list of validation messages as a result of running this routine</param>
		/// <returns></returns>
		/// <remarks></remarks>
		public bool UpdateRow(dstLUAEODeduction.tblLUAEODeductionRow vdrLUAEODeduction,
            ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool success = true;
			clsDALLUAEODeduction objclsDALLUAEODeduction = new clsDALLUAEODeduction();
            clsLUAEODeductionValidate objclsLUAEODeductionValidate = new clsLUAEODeductionValidate();
			try
			{
                // An update must pass the same validation as an insert before anything is written.
                if (objclsLUAEODeductionValidate.ValidateLUAEODeduction(vdrLUAEODeduction, ref rlsBLLMessage))
                {
                    success = objclsDALLUAEODeduction.UpdateRow(vdrLUAEODeduction);
                }
				else
                {
                    success = false;
                }
					
			}
			catch (SqlException sqlExcep)
			{
				success = false;
				throw sqlExcep;
			}
			catch (Exception excep)
			{
				success = false;
				throw excep;
			}
			return success;
		}

		/// <summary>
		/// Updates the given row in the LUAEODeduction table
		/// </summary>
		/// <param name="vdrLUAEODeduction">the row to update</param>
        /// <param name="rlsBLLMessage">The list of validation messages as a result of running this routine</param>
		/// <returns></returns>
		/// <remarks></remarks>
        public bool UpdateRow(dstLUAEODeduction.tblLUAEODeductionRow vdrLUAEODeduction, 
            ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool success = true;
			clsDALLUAEODeduction objclsDALLUAEODeduction = new clsDALLUAEODeduction();
            clsLUAEODeductionValidate objclsLUAEODeductionValidate = new clsLUAEODeductionValidate();
			try
			{
                if (objclsLUAEODeductionValidate.ValidateLUAEODeduction(vdrLUAEODeduction, ref rlsBLLMessage))
                {
                    // This runs inside the caller's transaction, so the change is only permanent
                    // once the caller commits.
                    success = objclsDALLUAEODeduction.UpdateRow(vdrLUAEODeduction, ref rcnn, ref rtrn);
                }
				else
                {
                    success = false;
                }
					
			}
			catch (SqlException sqlExcep)
			{
				success = false;
				throw sqlExcep;
			}
			catch (Exception excep)
			{
				success = false;
				throw excep;
			}
			return success;
		}

		#endregion

		#region Save Rows

		/// <summary>
		/// Saves the given row in the LUAEODeduction table using a new connection.  If 
		/// the PK = -1 then the row is inserted otherwise it is updated.
		/// </summary>
		/// <param name="vdrLUAEODeduction">the row that needs to be saved</param>
		/// <param name="rintPKRowJustInserted">the PK for the new row that is inserted. This default value is any number greater than 0.  -1 means no new row is inserted</param>
		/// <param name="rlsBLLMessage">The list of validation messages as a result of running this routine</param>
		/// <returns></returns>
		/// <remarks></remarks>
		public bool SaveRow(dstLUAEODeduction.tblLUAEODeductionRow vdrLUAEODeduction, ref int rintPKRowJustInserted,
			ref List<clsBLLMessage> rlsBLLMessage)
		{
			// This goes through UpdateRow and InsertRow, so the row is validated first and any
			// validation messages are collected in rlsBLLMessage.
			bool success = true;
			try
			{
				// A key greater than 0 means update. A key of 0 or any negative value leads to an
				// insert, so -1 is only one of the values that insert.
				if (vdrLUAEODeduction.lngPKLUAEODeduction > 0)
				{
					success = UpdateRow(vdrLUAEODeduction, ref rlsBLLMessage);
				}
				else
				{
					// rintPKRowJustInserted is assigned only here. On the update path it keeps the
					// value the caller passed in.
					success = InsertRow(vdrLUAEODeduction, ref rintPKRowJustInserted, ref rlsBLLMessage);
				}
			}
			catch (SqlException sqlExcep)
			{
				success = false;
				throw sqlExcep;
			}
			catch (Exception excep)
			{
				success = false;
				throw excep;
			}
			return success;
		}

		/// <summary>
		/// Saves the given row in the LUAEODeduction table.  If the 
		/// PK = -1 then the row is inserted otherwise it is updated.
		/// </summary>
		/// <param name="vdrLUAEODeduction">the row that needs to be saved</param>
		/// <param name="rintPKRowJustInserted">the PK for the new row that is inserted. This default value is any number greater than 0.  -1 means no new row is inserted</param>
		/// <param name="rlsBLLMessage">The list of validation messages as a result of running this routine</param>
		/// <returns></returns>
		/// <remarks></remarks>
		public bool SaveRow(dstLUAEODeduction.tblLUAEODeductionRow vdrLUAEODeduction, ref int rintPKRowJustInserted, 
			ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			// This also validates before writing, and it uses the caller's connection and
			// transaction for both the update and the insert.
			bool success = true;
			try
			{
				// This uses the same rule as the overload without a transaction: a key above 0
				// means update, and 0 or below means insert.
				if (vdrLUAEODeduction.lngPKLUAEODeduction > 0)
				{
					success = UpdateRow(vdrLUAEODeduction, ref rlsBLLMessage, ref rcnn, ref rtrn);
				}
				else
				{
					success = InsertRow(vdrLUAEODeduction, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
				}
			}
			catch (SqlException sqlExcep)
			{
				success = false;
				throw sqlExcep;
			}
			catch (Exception excep)
			{
				success = false;
				throw excep;
			}
			return success;
		}

		#endregion 

		#region Select Rows By dblUpperEarnings Where

		/// <summary>
		/// Select rows where dblUpperEarnings Equals the vdblUpperEarnings value.
		/// </summary>
		/// <param name="vdblUpperEarnings">the value of column dblUpperEarnings</param>
		/// <param name="rdtLUAEODeduction">data table to add new rows to</param>
		/// <returns></returns>
		/// <remarks></remarks>
		public bool GetLUAEODeductionWheredblUpperEarningsEqualsRows(double vdblUpperEarnings, ref dstLUAEODeduction.tblLUAEODeductionDataTable rdtLUAEODeduction)
		{
			bool success = true;
			clsDALLUAEODeduction objclsDALLUAEODeduction = new clsDALLUAEODeduction(); 
			try
			{
				// The comparison is an exact equality on a double, so a value such as 0.1 + 0.2
				// will not match a stored 0.3.
				success = objclsDALLUAEODeduction.SelectLUAEODeductionWheredblUpperEarningsEquals(vdblUpperEarnings, ref rdtLUAEODeduction);
					
			}
			catch (SqlException sqlExcep)
			{
				success = false;
				throw sqlExcep;
			}
			catch (Exception excep)
			{
				success = false;
				throw excep;
			}
			return success;
		}

		/// <summary>
		/// Select rows where dblUpperEarnings is greater than the vdblUpperEarnings value.
		/// </summary>
		/// <param name="vdblUpperEarnings">the value of column dblUpperEarnings</param>
		/// <param name="rdtLUAEODeduction">data table to add new rows to</param>
		/// <returns></returns>
		/// <remarks></remarks>
		public bool GetLUAEODeductionWheredblUpperEarningsGreaterthanRows(double vdblUpperEarnings, ref dstLUAEODeduction.tblLUAEODeductionDataTable rdtLUAEODeduction)
		{
			bool success = true;
			clsDALLUAEODeduction objclsDALLUAEODeduction = new clsDALLUAEODeduction(); 
			try
			{
				// The comparison is strict: rows whose dblUpperEarnings equals vdblUpperEarnings
				// are excluded. The next method includes them.
				success = objclsDALLUAEODeduction.SelectLUAEODeductionWheredblUpperEarningsGreaterthan(vdblUpperEarnings, ref rdtLUAEODeduction);
					
			}
			catch (SqlException sqlExcep)
			{
				success = false;
				throw sqlExcep;
			}
			catch (Exception excep)
			{
				success = false;
				throw excep;
			}
			return success;
		}

		/// <summary>
		/// Select rows where dblUpperEarnings is greater than or equal to the vdblUpperEarnings value.
		/// </summary>
		/// <param name="vdblUpperEarnings">the value of column dblUpperEarnings</param>
		/// <param name="rdtLUAEODeduction">data table to add new rows to</param>
		/// <returns></returns>
		/// <remarks></remarks>
		public bool GetLUAEODeductionWheredblUpperEarningsGreaterthanorequaltoRows(double vdblUpperEarnings, ref dstLUAEODeduction.tblLUAEODeductionDataTable rdtLUAEODeduction)
		{
			bool success = true;
			clsDALLUAEODeduction objclsDALLUAEODeduction = new clsDALLUAEODeduction(); 
			try
			{
				success = objclsDALLUAEODeduction.SelectLUAEODeductionWheredblUpperEarningsGreaterthanorequalto(vdblUpperEarnings, ref rdtLUAEODeduction);
					
			}
			catch (SqlException sqlExcep)
			{
				success = false;
				throw sqlExcep;
			}
			catch (Exception excep)
			{
				success = false;
				throw excep;
			}
			return success;
		}

		/// <summary>
		/// Select rows where dblUpperEarnings is less than the vdblUpperEarnings value.
		/// </summary>
		/// <param name="vdblUpperEarnings">the value of column dblUpperEarnings</param>
		/// <param name="rdtLUAEODeduction">data table to add new rows to</param>
		/// <returns></returns>
		/// <remarks></remarks>
		public bool GetLUAEODeductionWheredblUpperEarningsLessthanRows(double vdblUpperEarnings, ref dstLUAEODeduction.tblLUAEODeductionDataTable rdtLUAEODeduction)
		{
			bool success = true;
			clsDALLUAEODeduction objclsDALLUAEODeduction = new clsDALLUAEODeduction(); 
			try
			{
				success = objclsDALLUAEODeduction.SelectLUAEODeductionWheredblUpperEarningsLessthan(vdblUpperEarnings, ref rdtLUAEODeduction);
					
			}
			catch (SqlException sqlExcep)
			{
				success = false;
				throw sqlExcep;
			}
			catch (Exception excep)
			{
				success = false;
				throw excep;
			}
			return success;
		}

		/// <summary>
		/// Select rows where dblUpperEarnings is less than or equal to the vdblUpperEarnings value.
		/// </summary>
		/// <param name="vdblUpperEarnings">the value of column dblUpperEarnings</param>
		/// <param name="rdtLUAEODeduction">data table to add new rows to</param>
		/// <returns></returns>
		/// <remarks></remarks>
		public bool GetLUAEODeductionWheredblUpperEarningsLessthanorequaltoRows(double vdblUpperEarnings, ref dstLUAEODeduction.tblLUAEODeductionDataTable rdtLUAEODeduction)
		{
			bool success = true;
			clsDALLUAEODeduction objclsDALLUAEODeduction = new clsDALLUAEODeduction(); 
			try
			{
				// With a limit of 500, a band stored as 500 is included here but excluded by the
				// strict less-than method above.
				success = objclsDALLUAEODeduction.SelectLUAEODeductionWheredblUpperEarningsLessthanorequalto(vdblUpperEarnings, ref rdtLUAEODeduction);
					
			}
			catch (SqlException sqlExcep)
			{
				success = false;
				throw sqlExcep;
			}
			catch (Exception excep)
			{
				success = false;
				throw excep;
			}
			return success;
		}

		/// <summary>
		/// Select rows where dblUpperEarnings is between the vdblUpperEarningsFrom and vdblUpperEarningsTo values.
		/// </summary>
		/// <param name="vdblUpperEarningsFrom">the lower value of column dblUpperEarnings</param>
		/// <param name="vdblUpperEarningsTo">the upper value of column dblUpperEarnings</param>
		/// <param name="rdtLUAEODeduction">data table to add new rows to</param>
		/// <returns></returns>
		/// <remarks></remarks>
		public bool GetLUAEODeductionWheredblUpperEarningsBetweenRows(double vdblUpperEarningsFrom, double vdblUpperEarningsTo, ref dstLUAEODeduction.tblLUAEODeductionDataTable rdtLUAEODeduction)
		{
			bool success = true;
			clsDALLUAEODeduction objclsDALLUAEODeduction = new clsDALLUAEODeduction(); 
			try
			{
				// The From and To arguments are passed to the data layer in this order. How the
				// bounds are treated, and what happens when From is greater than To, is decided
				// there.
				success = objclsDALLUAEODeduction.SelectLUAEODeductionWheredblUpperEarningsBetween(vdblUpperEarningsFrom, vdblUpperEarningsTo, ref rdtLUAEODeduction);
					
			}
			catch (SqlException sqlExcep)
			{
				success = false;
				throw sqlExcep;
			}
			catch (Exception excep)
			{
				success = false;
				throw excep;
			}
			return success;
		}
		#endregion
		
		#region Select Rows By lngDeductionPercentage Where

		/// <summary>
		/// Select rows where lngDeductionPercentage Equals the vlngDeductionPercentage value.
		/// </summary>
		/// <param name="vlngDeductionPercentage">the value of column lngDeductionPercentage</param>
		/// <param name="rdtLUAEODeduction">data table to add new rows to</param>
		/// <returns></returns>
		/// <remarks></remarks>
		public bool GetLUAEODeductionWherelngDeductionPercentageEqualsRows(int vlngDeductionPercentage, ref dstLUAEODeduction.tblLUAEODeductionDataTable rdtLUAEODeduction)
		{
			bool success = true;
			clsDALLUAEODeduction objclsDALLUAEODeduction = new clsDALLUAEODeduction(); 
			try
			{
				// lngDeductionPercentage is compared as a whole number, so the value must be given
				// in the same integer units as the column.
				success = objclsDALLUAEODeduction.SelectLUAEODeductionWherelngDeductionPercentageEquals(vlngDeductionPercentage, ref rdtLUAEODeduction);
					
			}
			catch (SqlException sqlExcep)
			{
				success = false;
				throw sqlExcep;
			}
			catch (Exception excep)
			{
				success = false;
				throw excep;
			}
			return success;
		}

		/// <summary>
		/// Select rows where lngDeductionPercentage is greater than the vlngDeductionPercentage value.
		/// </summary>
		/// <param name="vlngDeductionPercentage">the value of column lngDeductionPercentage</param>
		/// <param name="rdtLUAEODeduction">data table to add new rows to</param>
		/// <returns></returns>
		/// <remarks></remarks>
		public bool GetLUAEODeductionWherelngDeductionPercentageGreaterthanRows(int vlngDeductionPercentage, ref dstLUAEODeduction.tblLUAEODeductionDataTable rdtLUAEODeduction)
		{
			bool success = true;
			clsDALLUAEODeduction objclsDALLUAEODeduction = new clsDALLUAEODeduction(); 
			try
			{
				success = objclsDALLUAEODeduction.SelectLUAEODeductionWherelngDeductionPercentageGreaterthan(vlngDeductionPercentage, ref rdtLUAEODeduction);
					
			}
			catch (SqlException sqlExcep)
			{
				success = false;
				throw sqlExcep;
			}
			catch (Exception excep)
			{
				success = false;
				throw excep;
			}
			return success;
		}

		/// <summary>
		/// Select rows where lngDeductionPercentage is less than the vlngDeductionPercentage value.
		/// </summary>
		/// <param name="vlngDeductionPercentage">the value of column lngDeductionPercentage</param>
		/// <param name="rdtLUAEODeduction">data table to add new rows to</param>
		/// <returns></returns>
		/// <remarks></remarks>
		public bool GetLUAEODeductionWherelngDeductionPercentageLessthanRows(int vlngDeductionPercentage, ref dstLUAEODeduction.tblLUAEODeductionDataTable rdtLUAEODeduction)
		{
			bool success = true;
			clsDALLUAEODeduction objclsDALLUAEODeduction = new clsDALLUAEODeduction(); 
			try
			{
				success = objclsDALLUAEODeduction.SelectLUAEODeductionWherelngDeductionPercentageLessthan(vlngDeductionPercentage, ref rdtLUAEODeduction);
					
			}
			catch (SqlException sqlExcep)
			{
				success = false;
				throw sqlExcep;
			}
			catch (Exception excep)
			{
				success = false;
				throw excep;
			}
			return success;
		}

		/// <summary>
		/// Select rows where lngDeductionPercentage is between the vlngDeductionPercentageFrom and vlngDeductionPercentageTo values.
		/// </summary>
		/// <param name="vlngDeductionPercentageFrom">the lower value of column lngDeductionPercentage</param>
		/// <param name="vlngDeductionPercentageTo">the upper value of column lngDeductionPercentage</param>
		/// <param name="rdtLUAEODeduction">data table to add new rows to</param>
		/// <returns></returns>
		/// <remarks></remarks>
		public bool GetLUAEODeductionWherelngDeductionPercentageBetweenRows(int vlngDeductionPercentageFrom, int vlngDeductionPercentageTo, ref dstLUAEODeduction.tblLUAEODeductionDataTable rdtLUAEODeduction)
		{
			bool success = true;
			clsDALLUAEODeduction objclsDALLUAEODeduction = new clsDALLUAEODeduction(); 
			try
			{
				// The From and To values are passed in this order, and how the range ends are
				// treated is decided by the data layer.
				success = objclsDALLUAEODeduction.SelectLUAEODeductionWherelngDeductionPercentageBetween(vlngDeductionPercentageFrom, vlngDeductionPercentageTo, ref rdtLUAEODeduction);
					
			}
			catch (SqlException sqlExcep)
			{
				success = false;
				throw sqlExcep;
			}
			catch (Exception excep)
			{
				success = false;
				throw excep;
			}
			return success;
		}

		/// <summary>
		/// Select rows where lngDeductionPercentage is less than or equal to the vlngDeductionPercentage value.
		/// </summary>
		/// <param name="vlngDeductionPercentage">the value of column lngDeductionPercentage</param>
		/// <param name="rdtLUAEODeduction">data table to add new rows to</param>
		/// <returns></returns>
		/// <remarks></remarks>
		public bool GetLUAEODeductionWherelngDeductionPercentageLessthanorequaltoRows(int vlngDeductionPercentage, ref dstLUAEODeduction.tblLUAEODeductionDataTable rdtLUAEODeduction)
		{
			bool success = true;
			clsDALLUAEODeduction objclsDALLUAEODeduction = new clsDALLUAEODeduction(); 
			try
			{
				success = objclsDALLUAEODeduction.SelectLUAEODeductionWherelngDeductionPercentageLessthanorequalto(vlngDeductionPercentage, ref rdtLUAEODeduction);
					
			}
			catch (SqlException sqlExcep)
			{
				success = false;
				throw sqlExcep;
			}
			catch (Exception excep)
			{
				success = false;
				throw excep;
			}
			return success;
		}

		/// <summary>
		/// Select rows where lngDeductionPercentage is greater than or equal to the vlngDeductionPercentage value.
		/// </summary>
		/// <param name="vlngDeductionPercentage">the value of column lngDeductionPercentage</param>
		/// <param name="rdtLUAEODeduction">data table to add new rows to</param>
		/// <returns></returns>
		/// <remarks></remarks>
		public bool GetLUAEODeductionWherelngDeductionPercentageGreaterthanorequaltoRows(int vlngDeductionPercentage, ref dstLUAEODeduction.tblLUAEODeductionDataTable rdtLUAEODeduction)
		{
			bool success = true;
			clsDALLUAEODeduction objclsDALLUAEODeduction = new clsDALLUAEODeduction(); 
			try
			{
				success = objclsDALLUAEODeduction.SelectLUAEODeductionWherelngDeductionPercentageGreaterthanorequalto(vlngDeductionPercentage, ref rdtLUAEODeduction);
					
			}
			catch (SqlException sqlExcep)
			{
				success = false;
				throw sqlExcep;
			}
			catch (Exception excep)
			{
				success = false;
				throw excep;
			}
			return success;
		}
		#endregion
		
		#endregion

    }

}
