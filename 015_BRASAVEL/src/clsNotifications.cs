using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;
using DORVAVO;

namespace BRASAVEL
{

	/// <summary>
	/// Business Logic Layer class for table tblNotifications.
	/// </summary>
	/// 
	public class clsNotifications
	{
		/// <summary>
		/// Gets a single row from tblNotifications.
		/// </summary>
		/// <returns>Returns true if successful.</returns>
		public bool GetNotificationsRow(
			int vintPK
			, ref dstNotifications.tblNotificationsDataTable rdtNotifications
			)
		{
			// create the return bool variable
			bool blnSuccess = true;
			// create an instance of the DAL so we can use the methods
			clsDALNotifications clsDALNotificationsInstance = new clsDALNotifications();

			try
			{
				// The DAL fills the caller's table. An unknown key may come back as true with an
				// empty table.
				blnSuccess = clsDALNotificationsInstance.SelectRow(
					vintPK
					, ref rdtNotifications
					);
			}
			catch (SqlException ex)
			{
				// ignore value
				blnSuccess = false;
				// Database errors are rethrown rather than reported as false. Callers need
				// exception handling as well as the return check.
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
		/// Gets all rows from tblNotifications.
		/// </summary>
		/// <returns>Returns true if successful.</returns>
		public bool GetNotificationsRows(
			ref dstNotifications.tblNotificationsDataTable rdtNotifications
			)
		{
			// create the return bool variable
			bool blnSuccess = true;
			// create an instance of the DAL so we can use the methods
			clsDALNotifications clsDALNotificationsInstance = new clsDALNotifications();
		
			try
			{
				// Reads every notification row, across all companies, with no filter.
				blnSuccess = clsDALNotificationsInstance.SelectRows(
					ref rdtNotifications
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
		/// Delete a single row from tblNotifications.
		/// </summary>
		/// <returns>Returns true if successful.</returns>
		public bool DeleteNotificationsRow(
			int vintPK
			)
		{
			// create the return bool variable
			bool blnSuccess = true;
			// create an instance of the DAL so we can use the methods
			clsDALNotifications clsDALNotificationsInstance = new clsDALNotifications();
		
			try
			{
				// Deletes by primary key only, with no checks in this layer.
				blnSuccess = clsDALNotificationsInstance.DeleteRow(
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
		/// Delete all rows from tblNotifications.
		/// </summary>
		/// <returns>Returns true if successful.</returns>
		public bool DeleteNotificationsRows()
		{
			// create the return bool variable
			bool blnSuccess = true;
			// create an instance of the DAL so we can use the methods
			clsDALNotifications clsDALNotificationsInstance = new clsDALNotifications();
		
			try
			{
				// Deletes every notification row for every company in one call.
				blnSuccess = clsDALNotificationsInstance.DeleteRows();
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
		/// Insert a row into tblNotifications.
		/// </summary>
		/// <returns>Returns true if successful.</returns>
		public bool InsertRow(
			dstNotifications.tblNotificationsRow vdrNotifications
			, ref int rintPKRowJustInserted
			, ref List<clsBLLMessage> rlsBLLMessage
			)
		{
			// create the return bool variable
			bool blnSuccess = true;
			// create an instance of the DAL so we can use the methods
			clsDALNotifications clsDALNotificationsInstance = new clsDALNotifications();
			// create an instance of the validate class so we can use the methods
			clsNotificationsValidate clsNotificationsValidateInstance = new clsNotificationsValidate();
		
			try
			{
				// Validation runs before the insert. If it fails, the database is untouched, the
				// reasons are added to rlsBLLMessage and rintPKRowJustInserted is not set.
				if(clsNotificationsValidateInstance.ValidateNotifications(
					vdrNotifications
					, ref rlsBLLMessage))
				{
					// The new key is returned only through rintPKRowJustInserted.
					blnSuccess = clsDALNotificationsInstance.InsertRow(
						vdrNotifications
						, ref rintPKRowJustInserted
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
		/// Insert a row in tblNotifications.
		/// </summary>
		/// <returns>Returns true if successful.</returns>
		public bool InsertRow(
			dstNotifications.tblNotificationsRow vdrNotifications
			, ref int rintPKRowJustInserted
			, ref List<clsBLLMessage> rlsBLLMessage
			, ref SqlConnection rcnn
			, ref SqlTransaction rtrn
			)
		{
			// create the return bool variable
			bool blnSuccess = true;
			// create an instance of the DAL so we can use the methods
			clsDALNotifications clsDALNotificationsInstance = new clsDALNotifications();
			// create an instance of the validate class so we can use the methods
			clsNotificationsValidate clsNotificationsValidateInstance = new clsNotificationsValidate();
		
			try
			{
				// A rejected row sends nothing on the caller's transaction, which stays open for
				// the caller to resolve.
				if(clsNotificationsValidateInstance.ValidateNotifications(
					vdrNotifications
					, ref rlsBLLMessage))
				{
					// The caller owns rcnn and rtrn. Nothing here commits, rolls back or closes
					// them.
					blnSuccess = clsDALNotificationsInstance.InsertRow(
						vdrNotifications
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
		/// Update the row in tblNotifications.
		/// </summary>
		/// <returns>Returns true if successful.</returns>
		public bool UpdateRow(
			dstNotifications.tblNotificationsRow vdrNotifications
			, ref List<clsBLLMessage> rlsBLLMessage
			)
		{
			// create the return bool variable
			bool blnSuccess = true;
			// create an instance of the DAL so we can use the methods
			clsDALNotifications clsDALNotificationsInstance = new clsDALNotifications();
			// create an instance of the validate class so we can use the methods
			clsNotificationsValidate clsNotificationsValidateInstance = new clsNotificationsValidate();
		
			try
			{
				// Validation gates the update. Invalid rows are reported through rlsBLLMessage and
				// not written.
				if(clsNotificationsValidateInstance.ValidateNotifications(
					vdrNotifications
					, ref rlsBLLMessage))
				{
					blnSuccess = clsDALNotificationsInstance.UpdateRow(
						vdrNotifications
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
		/// Update the row in tblNotifications.
		/// </summary>
		/// <returns>Returns true if successful.</returns>
		public bool UpdateRow(
			dstNotifications.tblNotificationsRow vdrNotifications
			, ref List<clsBLLMessage> rlsBLLMessage
			, ref SqlConnection rcnn
			, ref SqlTransaction rtrn
			)
		{
			// create the return bool variable
			bool blnSuccess = true;
			// create an instance of the DAL so we can use the methods
			clsDALNotifications clsDALNotificationsInstance = new clsDALNotifications();
			// create an instance of the validate class so we can use the methods
			clsNotificationsValidate clsNotificationsValidateInstance = new clsNotificationsValidate();
		
			try
			{
				// Validation runs before the caller's transaction is used.
				if(clsNotificationsValidateInstance.ValidateNotifications(
					vdrNotifications
					, ref rlsBLLMessage))
				{
					// Runs inside the caller's transaction, so the change is only permanent once
					// the caller commits.
					blnSuccess = clsDALNotificationsInstance.UpdateRow(
						vdrNotifications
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
		/// Saves a row to tblNotifications.
		/// Does an insert if the primary key == 0,
		/// Otherwise it does an update.
		/// </summary>
		/// <returns>Returns true if successful.</returns>
		public bool SaveRow(
			dstNotifications.tblNotificationsRow vdrNotifications
			, ref int rintPKRowJustInserted
			, ref List<clsBLLMessage> rlsBLLMessage
			)
		{
			// create the return bool variable
			bool blnSuccess = true;

			try
			{
				// A key above 0 is updated, and 0 or a negative key is inserted.
				if(vdrNotifications.lngPKNotifications > 0) // > 0
				{
					// This save path goes through UpdateRow or InsertRow, so validation reasons
					// are added to rlsBLLMessage.
					blnSuccess = UpdateRow(
						vdrNotifications
						, ref rlsBLLMessage
						);
				}
				else // otherwise just do a save
				{
					// rintPKRowJustInserted is set only on this insert path and keeps its old
					// value after an update.
					blnSuccess = InsertRow(
						vdrNotifications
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
		/// Saves a row to tblNotifications.
		/// Does an insert if the primary key == 0,
		/// Otherwise it does an update.
		/// </summary>
		/// <returns>Returns true if successful.</returns>
		public bool SaveRow(
			dstNotifications.tblNotificationsRow vdrNotifications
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
				// Same key test and validation as the plain save, with both paths using the
				// caller's connection and transaction.
				if(vdrNotifications.lngPKNotifications > 0) // > 0
				{
					blnSuccess = UpdateRow(
						vdrNotifications
						, ref rlsBLLMessage
						, ref rcnn
						, ref rtrn
						);
				}
				else // otherwise just do a save
				{
					// Commit or rollback of this insert is left to the caller holding rtrn.
					blnSuccess = InsertRow(
						vdrNotifications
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
		/// Gets multiple rows from tblNotifications
		/// by the fk column fkintCompanyID - FK to Company.
		/// </summary>
		/// <returns>Returns true if successful.</returns>
		public bool GetRowsByFKCompany(
			int vintFK
			, ref dstNotifications.tblNotificationsDataTable rdtNotifications
			)
		{
			// create the return bool variable
			bool blnSuccess = true;
			// create an instance of the DAL so we can use the methods
			clsDALNotifications clsDALNotificationsInstance = new clsDALNotifications();

			try
			{
				// Selects the notifications for one company. A company with none gives an empty
				// table.
				blnSuccess = clsDALNotificationsInstance.SelectByFKCompany(
					vintFK
					, ref rdtNotifications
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
		/// Deletes multiple rows from tblNotifications
		/// by the fk column fkintCompanyID - FK to Company.
		/// </summary>
		/// <returns>Returns true if successful.</returns>
		public bool DeleteRowsByFKCompany(
			int vintFK
			)
		{
			// create the return bool variable
			bool blnSuccess = true;
			// create an instance of the DAL so we can use the methods
			clsDALNotifications clsDALNotificationsInstance = new clsDALNotifications();

			try
			{
				// Removes every notification for the given company in a single call.
				blnSuccess = clsDALNotificationsInstance.DeleteByFKCompany(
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
		
	}
}
