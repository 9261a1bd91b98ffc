using System;
using System.Collections.Generic;
using System.Linq;
using System.Data.SqlClient;
using GalneRen;
using DORVAVO;

namespace BRASAVEL
{
	/// <summary>
	/// Business-logic wrapper over clsDALScheduledPeriod. A new DAL object is made per call, and
	/// exceptions are rethrown to the caller.
	/// </summary>
	public class clsScheduledPeriod
	{
		#region Read Functions

		/// <summary>
		/// Reads one ScheduledPeriod by primary key into the caller's datatable.
		/// </summary>
		public bool GetScheduledPeriodRow(int vintPK, ref DORVAVO.Datasets.Standard.dstScheduledPeriod.tblScheduledPeriodDataTable rdtScheduledPeriod)
		{
			/*
			Purpose: 		Select single row of ScheduledPeriod from the database.
			
			Accepts: 		Primary key of a ScheduledPeriod.

			Returns:		A datatable that has one row of the requested ScheduledPeriod on success, or an empty datatable on 
							failure.
			*/
			var ysuccess = true;
			var objDALScheduledPeriod = new clsDALScheduledPeriod();

			try
			{
				ysuccess = objDALScheduledPeriod.SelectRow(vintPK, ref rdtScheduledPeriod);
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
		/// Reads all ScheduledPeriod rows with no filter.
		/// </summary>
		public bool GetScheduledPeriodRows(ref DORVAVO.Datasets.Standard.dstScheduledPeriod.tblScheduledPeriodDataTable rdtScheduledPeriod)
		{
			/*
			Purpose: 		Select all rows of ScheduledPeriod from the database.
			
			Accepts: 		None.

			Returns:		A datatable that has all the rows of ScheduledPeriod on success, or an empty datatable on 
							failure.
			*/
			var ysuccess = true;
			var objDALScheduledPeriod = new clsDALScheduledPeriod();

			try
			{
				ysuccess = objDALScheduledPeriod.SelectRows(ref rdtScheduledPeriod);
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
		/// Deletes one ScheduledPeriod by key, without validation.
		/// </summary>
		public bool DeleteScheduledPeriodRow(int vintPK)
		{
			/*
			Purpose: 		Delete a row of ScheduledPeriod from the database.
			
			Accepts: 		Primary key of a ScheduledPeriod.

			Returns:		true on success, false on failure.
			*/
			var ysuccess = true;
			var objDALScheduledPeriod = new clsDALScheduledPeriod();

			try
			{
				ysuccess = objDALScheduledPeriod.DeleteRow(vintPK);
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
		/// Deletes every ScheduledPeriod row with no filter.
		/// </summary>
		public bool DeleteScheduledPeriodRows()
		{
			/*
			Purpose: 		Delete all rows of ScheduledPeriod from the database.
			
			Accepts: 		None.

			Returns:		true on success, false on failure.
			*/
			var ysuccess = true;
			var objDALScheduledPeriod = new clsDALScheduledPeriod();

			try
			{
				ysuccess = objDALScheduledPeriod.DeleteRows();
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
		/// Validates through clsScheduledPeriodValidate before inserting. A false result skips the
		/// DAL and returns false with the new key unset.
		/// </summary>
		public bool InsertRow(DORVAVO.Datasets.Standard.dstScheduledPeriod.tblScheduledPeriodRow vdrScheduledPeriod, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{
			/*
			Purpose:		Insert a row of ScheduledPeriod.
			
			Accepts: 		A datarow of ScheduledPeriod with column values filled in, plus a variable to hold the value of the new PK.

			Returns:		true on success, false on failure.
			*/
			var ysuccess = true;
			var objDALScheduledPeriod = new clsDALScheduledPeriod();
			var objValidate = new clsScheduledPeriodValidate();

			try
			{
				if (objValidate.ValidateScheduledPeriod(vdrScheduledPeriod, ref rlsBLLMessage))
				{
					ysuccess = objDALScheduledPeriod.InsertRow(vdrScheduledPeriod, ref rintPKRowJustInserted);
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
		/// Insert on the caller's connection and transaction after validation. This method does not
		/// commit or roll back.
		/// </summary>
		public bool InsertRow(DORVAVO.Datasets.Standard.dstScheduledPeriod.tblScheduledPeriodRow vdrScheduledPeriod, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			/*
			Purpose:		Insert a row of ScheduledPeriod.
			
			Accepts: 		A datarow of ScheduledPeriod with column values filled in, plus a variable to hold the value of the new PK.

			Returns:		true on success, false on failure.
			*/
			var ysuccess = true;
			var objDALScheduledPeriod = new clsDALScheduledPeriod();
			var objValidate = new clsScheduledPeriodValidate();

			try
			{
				if (objValidate.ValidateScheduledPeriod(vdrScheduledPeriod, ref rlsBLLMessage))
				{
					ysuccess = objDALScheduledPeriod.InsertRow(vdrScheduledPeriod, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
		/// Validates, then updates. No write happens when validation returns false.
		/// </summary>
		public bool UpdateRow(DORVAVO.Datasets.Standard.dstScheduledPeriod.tblScheduledPeriodRow vdrScheduledPeriod, ref List<clsBLLMessage> rlsBLLMessage)
		{
			/*
			Purpose:		Update a row of ScheduledPeriod.
			
			Accepts: 		A datarow of ScheduledPeriod with column values filled in

			Returns:		true on success, false on failure.
			*/
			var ysuccess = true;
			var objDALScheduledPeriod = new clsDALScheduledPeriod();
			var objValidate = new clsScheduledPeriodValidate();

			try
			{
				if (objValidate.ValidateScheduledPeriod(vdrScheduledPeriod, ref rlsBLLMessage))
				{
					ysuccess = objDALScheduledPeriod.UpdateRow(vdrScheduledPeriod);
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
		/// Transactional update after validation. The caller owns the connection and transaction.
		/// </summary>
		public bool UpdateRow(DORVAVO.Datasets.Standard.dstScheduledPeriod.tblScheduledPeriodRow vdrScheduledPeriod, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			/*
			Purpose:		Update a row of ScheduledPeriod.
			
			Accepts: 		A datarow of ScheduledPeriod with column values filled in

			Returns:		true on success, false on failure.
			*/
			var ysuccess = true;
			var objDALScheduledPeriod = new clsDALScheduledPeriod();
			var objValidate = new clsScheduledPeriodValidate();

			try
			{
				if (objValidate.ValidateScheduledPeriod(vdrScheduledPeriod, ref rlsBLLMessage))
				{
					ysuccess = objDALScheduledPeriod.UpdateRow(vdrScheduledPeriod, ref rcnn, ref rtrn);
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
		/// Chooses update when lngPKScheduledPeriod &gt; 0, otherwise insert. The validator is not
		/// called on either path.
		/// </summary>
		public bool SaveRow(DORVAVO.Datasets.Standard.dstScheduledPeriod.tblScheduledPeriodRow vdrScheduledPeriod, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{
			/*
			Purpose: 		Save row of ScheduledPeriod in database. Applicable when you don't know whether you are saving a 
							new row or updating an existing row.
			
			Accepts: 		A ScheduledPeriod datarow with column values filled in.

			Returns:		true on success, false on failure.
			*/
			var ysuccess = true;
			var objDALScheduledPeriod = new clsDALScheduledPeriod();

			try
			{
				// Zero or negative keys go to insert. rintPKRowJustInserted is only passed on that
				// path.
				if (vdrScheduledPeriod.lngPKScheduledPeriod > 0)
				{
					ysuccess = objDALScheduledPeriod.UpdateRow(vdrScheduledPeriod);
				}
				else
				{
					ysuccess = objDALScheduledPeriod.InsertRow(vdrScheduledPeriod, ref rintPKRowJustInserted);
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
		/// Transactional SaveRow with the same key rule and no validation.
		/// </summary>
		public bool SaveRow(DORVAVO.Datasets.Standard.dstScheduledPeriod.tblScheduledPeriodRow vdrScheduledPeriod, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			/*
			Purpose: 		Save row of ScheduledPeriod in database. Applicable when you don't know whether you are saving a 
							new row or updating an existing row.
			
			Accepts: 		A ScheduledPeriod datarow with column values filled in.

			Returns:		true on success, false on failure.
			*/
			var ysuccess = true;
			var objDALScheduledPeriod = new clsDALScheduledPeriod();

			try
			{
				if (vdrScheduledPeriod.lngPKScheduledPeriod > 0)
				{
					ysuccess = objDALScheduledPeriod.UpdateRow(vdrScheduledPeriod, ref rcnn, ref rtrn);
				}
				else
				{
					ysuccess = objDALScheduledPeriod.InsertRow(vdrScheduledPeriod, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
		/// Fills the caller's datatable with the periods whose FKResourceSchedule equals vintFK.
		/// </summary>
		public bool GetRowsByFKResourceSchedule(int vintFK, ref DORVAVO.Datasets.Standard.dstScheduledPeriod.tblScheduledPeriodDataTable rdtScheduledPeriod)
		{
			/*
			Purpose: 		Select multiple rows by foreign key FKResourceSchedule.
			
			Accepts: 		Foreign key.

			Returns:		A datatable that has one or more rows of ScheduledPeriod on success, or an empty datatable on 
							failure.
			*/
			var ysuccess = true;
			var objDALScheduledPeriod = new clsDALScheduledPeriod();

			try
			{
				ysuccess = objDALScheduledPeriod.SelectByFKResourceSchedule(vintFK, ref rdtScheduledPeriod);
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
		/// Deletes every period belonging to the given resource schedule in one call.
		/// </summary>
		public bool DeleteRowsByFKResourceSchedule(int vintFK)
		{
			/*
			Purpose: 		Delete multiple rows by foreign key FKResourceSchedule.
			
			Accepts: 		Foreign key.

			Returns:		true on success, false on failure.
			*/
			var ysuccess = true;
			var objDALScheduledPeriod = new clsDALScheduledPeriod();

			try
			{
				ysuccess = objDALScheduledPeriod.DeleteByFKResourceSchedule(vintFK);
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
