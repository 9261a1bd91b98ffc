using System;
using System.Collections.Generic;
using System.Linq;
using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;
using System.Data.SqlClient;
using DraleRix;

namespace OBROTOR
{
    /// <summary>
    /// The business layer for temporary G/L code rows. Each method creates a fresh clsDALTempGLCode
    /// and passes back its boolean result. Any exception is rethrown to the caller, so a false
    /// return here never means an exception was caught.
    /// </summary>
    public class clsTempGLCode
    {
		/// <summary>
		/// Function to Select An TempGLCode Row based on its Primary Key.
		/// Requires: A number that uniquely identifies the TempGLCode to be selected based on its Primary Key and a TempGLCode data table to populate.
		/// Ensures: The TempGLCode is returned within the TempGLCode Data Table - if it exists, or the return value will be false if a system error occurred.
		/// </summary>
        public bool GetTempGLCodeRow(Int32 vintPK, ref dstTempGLCode.tblTempGLCodeDataTable rdtTempGLCode)
        {
            // Setting blnSuccess to false in the catch blocks has no effect, because the exception
            // is rethrown straight after and the value is never returned.
            bool blnSuccess = true;
            clsDALTempGLCode dalTempGLCode = new clsDALTempGLCode();

            try
            {
				// Whether a missing key returns false or just leaves the table empty is decided by
				// the data layer.
				blnSuccess = dalTempGLCode.SelectRow(vintPK, ref rdtTempGLCode);
			}

			catch (SqlException exceptSQL)
            {
                blnSuccess = false;
                throw exceptSQL;
            }

			catch (Exception exceptGeneral)
            {
                blnSuccess = false;
                throw exceptGeneral;
            }

            return blnSuccess;
		}

		/// <summary>
		/// Function to Select ALL TempGLCodes.
		/// Requires: A TempGLCode data table to populate.
		/// Ensures: The TempGLCode objects are returned within the TempGLCode Data Table - if any exist, or the return value will be false if a system error occurred.
		/// </summary>
        public bool GetTempGLCodeRows(ref dstTempGLCode.tblTempGLCodeDataTable rdtTempGLCode)
        {
            bool blnSuccess = true;
            clsDALTempGLCode dalTempGLCode = new clsDALTempGLCode();

            try
            {
                // The rows are loaded into the table the caller passes in. Whether that table is
                // cleared first is up to the data layer.
                blnSuccess = dalTempGLCode.SelectRows(ref rdtTempGLCode);
            }

			catch (SqlException exceptSQL)
            {
                blnSuccess = false;
                throw exceptSQL;
            }

			catch (Exception exceptGeneral)
            {
                blnSuccess = false;
                throw exceptGeneral;
            }

            return blnSuccess;
        }

		/// <summary>
		/// Function to Delete A TempGLCode Row based on its Primary Key.
		/// Requires: A number that uniquely identifies the TempGLCode to be deleted based on its Primary Key.
		/// Ensures: The TempGLCode identified is deleted from the database - if it exists, or the return value is false if a system error occurred.
		/// </summary>
        public bool DeleteTempGLCodeRow(Int32 vintPK)
        {
            bool blnSuccess = true;
            clsDALTempGLCode dalTempGLCode = new clsDALTempGLCode();

            try
            {
				blnSuccess = dalTempGLCode.DeleteRow(vintPK);
			}

            catch (SqlException exceptSQL)
			{
                blnSuccess = false;
                throw exceptSQL;
            }

			catch (Exception exceptGeneral)
            {
                blnSuccess = false;
                throw exceptGeneral;
            }

            return blnSuccess;
		}

		/// <summary>
		/// Function to Delete ALL Temporary G/L Code Rows.
		/// Requires: Nothing.
		/// Ensures: All Temporary G/L codes are deleted from the database - if any exist, or the return value will be false if a system error occurred.
		/// </summary>
        public bool DeleteTempGLCodeRows()
        {
            bool blnSuccess = true;
            clsDALTempGLCode dalTempGLCode = new clsDALTempGLCode();

            try
            {
				// This deletes every temporary G/L code, whatever its division, department or
				// location. Nothing here asks for confirmation.
				blnSuccess = dalTempGLCode.DeleteRows();
			}

            catch (SqlException exceptSQL)
			{
                blnSuccess = false;
                throw exceptSQL;
            }

			catch (Exception exceptGeneral)
            {
                blnSuccess = false;
                throw exceptGeneral;
            }

            return blnSuccess;
		}


		/// <summary>
		/// Function to insert a new TempGLCode based on the passed TempGLCode Data Row as new values.
		/// Requires: A TempGLCode Data Row with the new TempGLCode details held within it and a List of type clsBLLMessage to store errors.
		/// Ensures: Returns True if all is valid and the TempGLCode is saved to the database, or False if the data is invalid (Validation issues are added to the passed 'rlsBLLMessage' List).
		/// May throw exceptions due to business logic or a duplicate key.
		/// </summary>
		public bool InsertRow(dstTempGLCode.tblTempGLCodeRow vdrTempGLCode, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnSuccess = true;
			clsDALTempGLCode dalTempGLCode = new clsDALTempGLCode();
			clsTempGLCodeValidate bllTempGLCodeValidate = new clsTempGLCodeValidate();

			try
			{
				// Validation runs before the data layer is called, so an invalid row never reaches
				// the database. In that case rintPKRowJustInserted is left unchanged.
				if (bllTempGLCodeValidate.ValidateTempGLCode(vdrTempGLCode, ref rlsBLLMessage))
				{
					// rintPKRowJustInserted receives the new key from the data layer. It is only
					// meaningful when this call returns true.
					blnSuccess = dalTempGLCode.InsertRow(vdrTempGLCode, ref rintPKRowJustInserted);
				}

				else
				{
					blnSuccess = false;
				}
			}

			catch (SqlException exceptSQL)
			{
				blnSuccess = false;
				throw exceptSQL;
			}

			catch (Exception exceptGeneral)
			{
				blnSuccess = false;
				throw exceptGeneral;
			}

			return blnSuccess;
		}

		/// <summary>
		/// Function to insert a new TempGLCode based on the passed TempGLCode Data Row as new values and the passed cnn and trnsss.
		/// Requires: A TempGLCode Data Row with the new TempGLCode details held within it and a List of type clsBLLMessage to store errors and a cnn and trnsss.
		/// Ensures: Returns True if all is valid and the TempGLCode is saved to the database, or False if the data is invalid (Validation issues are added to the passed 'rlsBLLMessage' List).
		/// May throw exceptions due to business logic or a duplicate key.
		/// </summary>
		public bool InsertRow(dstTempGLCode.tblTempGLCodeRow vdrTempGLCode, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			clsDALTempGLCode dalTempGLCode = new clsDALTempGLCode();
			clsTempGLCodeValidate bllTempGLCodeValidate = new clsTempGLCodeValidate();

			try
			{
				// Validation runs before the insert. When it fails, the passed connection and
				// transaction are not touched, and committing or rolling them back stays with the
				// caller.
				if (bllTempGLCodeValidate.ValidateTempGLCode(vdrTempGLCode, ref rlsBLLMessage))
				{
					// The insert runs inside the caller's transaction, so it is rolled back with
					// that transaction. This method never commits it.
					blnSuccess = dalTempGLCode.InsertRow(vdrTempGLCode, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
				}

				else
				{
					blnSuccess = false;
				}
			}

			catch (SqlException exceptSQL)
			{
				blnSuccess = false;
				throw exceptSQL;
			}

			catch (Exception exceptGeneral)
			{
				blnSuccess = false;
				throw exceptGeneral;
			}

			return blnSuccess;
		}

		/// <summary>
		/// Function to update a TempGLCode based on the passed TempGLCode Data Row as updated values.
		/// Requires: A TempGLCode Data Row with the updated TempGLCode details held within it and a List of type clsBLLMessage to store errors.
		/// Ensures: Returns True if all is valid and the TempGLCode is saved to the database, or False if the data is invalid (Validation issues are added to the passed 'rlsBLLMessage' List).
		/// May throw exceptions due to business logic or a duplicate key.
		/// </summary>
		public bool UpdateRow(dstTempGLCode.tblTempGLCodeRow vdrTempGLCode, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnSuccess = true;
			clsDALTempGLCode dalTempGLCode = new clsDALTempGLCode();
			clsTempGLCodeValidate bllTempGLCodeValidate = new clsTempGLCodeValidate();

			try
			{
				// When validation fails, false is returned and the reasons are in rlsBLLMessage.
				// No update is attempted.
				if (bllTempGLCodeValidate.ValidateTempGLCode(vdrTempGLCode, ref rlsBLLMessage))
				{
					blnSuccess = dalTempGLCode.UpdateRow(vdrTempGLCode);
				}

				else
				{
					blnSuccess = false;
				}
			}

			catch (SqlException exceptSQL)
			{
				blnSuccess = false;
				throw exceptSQL;
			}

			catch (Exception exceptGeneral)
			{
				blnSuccess = false;
				throw exceptGeneral;
			}

			return blnSuccess;
		}

		/// <summary>
		/// Function to update a TempGLCode based on the passed TempGLCode Data Row as updated values and the passed cnn and trnsss.
		/// Requires: A TempGLCode Data Row with the updated TempGLCode details held within it and a List of type clsBLLMessage to store errors and a cnn and trnsss.
		/// Ensures: Returns True if all is valid and the TempGLCode is saved to the database, or False if the data is invalid (Validation issues are added to the passed 'rlsBLLMessage' List).
		/// May throw exceptions due to business logic or a duplicate key.
		/// </summary>
		public bool UpdateRow(dstTempGLCode.tblTempGLCodeRow vdrTempGLCode, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			clsDALTempGLCode dalTempGLCode = new clsDALTempGLCode();
			clsTempGLCodeValidate bllTempGLCodeValidate = new clsTempGLCodeValidate();

			try
			{
				if (bllTempGLCodeValidate.ValidateTempGLCode(vdrTempGLCode, ref rlsBLLMessage))
				{
					// The update runs inside the caller's transaction, and the caller decides
					// whether to commit or roll back.
					blnSuccess = dalTempGLCode.UpdateRow(vdrTempGLCode, ref rcnn, ref rtrn);
				}

				else
				{
					blnSuccess = false;
				}
			}

			catch (SqlException exceptSQL)
			{
				blnSuccess = false;
				throw exceptSQL;
			}

			catch (Exception exceptGeneral)
			{
				blnSuccess = false;
				throw exceptGeneral;
			}

			return blnSuccess;
		}

		/// <summary>
		/// Function to 'save' a TempGLCode based on the passed TempGLCode Data Row as updated values or new values depending on whether the Primary Key held within the TempGLCode Data Row exists.
		/// Requires: A TempGLCode Data Row with the updated or new TempGLCode details held within it and a List of type clsBLLMessage.
		/// Ensures: Returns True if the TempGLCode is saved to the database.
		/// May throw exceptions due to business logic or a duplicate key.
		/// </summary>
		public bool SaveRow(dstTempGLCode.tblTempGLCodeRow vdrTempGLCode, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
		{
			bool blnSuccess = true;
			clsDALTempGLCode dalTempGLCode = new clsDALTempGLCode();

			try
			{
				// Like InsertRow and UpdateRow, SaveRow calls clsTempGLCodeValidate first, and
				// validation issues are added to rlsBLLMessage. A key above zero sends the row to update. A key
				// of zero or below sends it to insert, for example 0 or -1.
				if (!new clsTempGLCodeValidate().ValidateTempGLCode(vdrTempGLCode, ref rlsBLLMessage))
				{
					blnSuccess = false;
				}

				else if (vdrTempGLCode.lngPKTempGLCode > 0)
				{
					blnSuccess = dalTempGLCode.UpdateRow(vdrTempGLCode);
				}

				else
				{
					// rintPKRowJustInserted is set only on this insert branch. On the update
					// branch it keeps whatever value the caller passed in.
					blnSuccess = dalTempGLCode.InsertRow(vdrTempGLCode, ref rintPKRowJustInserted);
				}
			}

			catch (SqlException exceptSQL)
			{
				blnSuccess = false;
				throw exceptSQL;
			}

			catch (Exception exceptGeneral)
			{
				blnSuccess = false;
				throw exceptGeneral;
			}

			return blnSuccess;
		}

		/// <summary>
		/// Function to 'save' a TempGLCode based on the passed TempGLCode Data Row as updated values or new values depending on whether the Primary Key held within the TempGLCode Data Row exists, and the passed cnn and trnsss.
		/// Requires: A TempGLCode Data Row with the updated or new TempGLCode details held within it and a List of type clsBLLMessage and a cnn and trnsss.
		/// Ensures: Returns True if the TempGLCode is saved to the database.
		/// May throw exceptions due to business logic or a duplicate key.
		/// </summary>
		public bool SaveRow(dstTempGLCode.tblTempGLCodeRow vdrTempGLCode, ref Int32 rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
			bool blnSuccess = true;
			clsDALTempGLCode dalTempGLCode = new clsDALTempGLCode();

			try
			{
				// Same validation and split as the other SaveRow. Both branches use the
				// caller's connection and transaction.
				if (!new clsTempGLCodeValidate().ValidateTempGLCode(vdrTempGLCode, ref rlsBLLMessage))
				{
					blnSuccess = false;
				}

				else if (vdrTempGLCode.lngPKTempGLCode > 0)
				{
					blnSuccess = dalTempGLCode.UpdateRow(vdrTempGLCode, ref rcnn, ref rtrn);
				}

				else
				{
					blnSuccess = dalTempGLCode.InsertRow(vdrTempGLCode, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
				}
			}

			catch (SqlException exceptSQL)
			{
				blnSuccess = false;
				throw exceptSQL;
			}

			catch (Exception exceptGeneral)
			{
				blnSuccess = false;
				throw exceptGeneral;
			}

			return blnSuccess;
		}


		/// <summary>
		/// Function to Select ALL TempGLCode based on its Foreign Key
		/// Requires: An FK and the TempGLCode object
		/// Ensures: The TempGLCode object is returned within the TempGLCode Data Table - if any
		/// </summary>
		public bool GetRowsByFKDivision(Int32 vintFK, ref dstTempGLCode.tblTempGLCodeDataTable rdtTempGLCode)
		{
			bool blnSuccess = true;
			clsDALTempGLCode dalTempGLCode = new clsDALTempGLCode();
	
			try
			{
				// The table is filled with every row whose division key equals vintFK. An empty
				// result is not reported as a failure here.
				blnSuccess = dalTempGLCode.SelectByFKDivision(vintFK, ref rdtTempGLCode);				
			}

			catch (SqlException exceptSQL)
			{
				blnSuccess = false;
				throw exceptSQL;
			}

			catch (Exception exceptGeneral)
			{
				blnSuccess = false;
				throw exceptGeneral;
			}

			return blnSuccess;
		}

		/// <summary>
		/// Function to Select ALL TempGLCode based on its Foreign Key
		/// Requires: An FK and the TempGLCode object
		/// Ensures: The TempGLCode object is returned within the TempGLCode Data Table - if any
		/// </summary>
		public bool GetRowsByFKDepartment(Int32 vintFK, ref dstTempGLCode.tblTempGLCodeDataTable rdtTempGLCode)
		{
			bool blnSuccess = true;
			clsDALTempGLCode dalTempGLCode = new clsDALTempGLCode();
	
			try
			{
				blnSuccess = dalTempGLCode.SelectByFKDepartment(vintFK, ref rdtTempGLCode);				
			}

			catch (SqlException exceptSQL)
			{
				blnSuccess = false;
				throw exceptSQL;
			}

			catch (Exception exceptGeneral)
			{
				blnSuccess = false;
				throw exceptGeneral;
			}

			return blnSuccess;
		}

		/// <summary>
		/// Function to Select ALL TempGLCode based on its Foreign Key
		/// Requires: An FK and the TempGLCode object
		/// Ensures: The TempGLCode object is returned within the TempGLCode Data Table - if any
		/// </summary>
		public bool GetRowsByFKLocation(Int32 vintFK, ref dstTempGLCode.tblTempGLCodeDataTable rdtTempGLCode)
		{
			bool blnSuccess = true;
			clsDALTempGLCode dalTempGLCode = new clsDALTempGLCode();
	
			try
			{
				blnSuccess = dalTempGLCode.SelectByFKLocation(vintFK, ref rdtTempGLCode);				
			}

			catch (SqlException exceptSQL)
			{
				blnSuccess = false;
				throw exceptSQL;
			}

			catch (Exception exceptGeneral)
			{
				blnSuccess = false;
				throw exceptGeneral;
			}

			return blnSuccess;
		}

		/// <summary>
		/// Function to Delete ALL TempGLCodes based on the PK of this table's foreign key table
		/// Requires: An FK
		/// Ensures: All TempGLCodes with this FK are deleted
		/// </summary>
		public bool DeleteRowsByFKDivision(Int32 vintFK)
		{
			bool blnSuccess = true;
			clsDALTempGLCode dalTempGLCode = new clsDALTempGLCode();

			try
			{
				// This removes every temporary G/L code that has this division key. It is meant to
				// be called before the division itself is deleted, where a foreign key would
				// otherwise block the delete.
				blnSuccess = dalTempGLCode.DeleteByFKDivision(vintFK);
			}

			catch (SqlException exceptSQL)
			{
				blnSuccess = false;
				throw exceptSQL;
			}

			catch (Exception exceptGeneral)
			{
				blnSuccess = false;
				throw exceptGeneral;
			}

			return blnSuccess;
		}

		/// <summary>
		/// Function to Delete ALL TempGLCodes based on the PK of this table's foreign key table
		/// Requires: An FK
		/// Ensures: All TempGLCodes with this FK are deleted
		/// </summary>
		public bool DeleteRowsByFKDepartment(Int32 vintFK)
		{
			bool blnSuccess = true;
			clsDALTempGLCode dalTempGLCode = new clsDALTempGLCode();

			try
			{
				// This removes every temporary G/L code that has this department key.
				blnSuccess = dalTempGLCode.DeleteByFKDepartment(vintFK);
			}

			catch (SqlException exceptSQL)
			{
				blnSuccess = false;
				throw exceptSQL;
			}

			catch (Exception exceptGeneral)
			{
				blnSuccess = false;
				throw exceptGeneral;
			}

			return blnSuccess;
		}

		/// <summary>
		/// Function to Delete ALL TempGLCodes based on the PK of this table's foreign key table
		/// Requires: An FK
		/// Ensures: All TempGLCodes with this FK are deleted
		/// </summary>
		public bool DeleteRowsByFKLocation(Int32 vintFK)
		{
			bool blnSuccess = true;
			clsDALTempGLCode dalTempGLCode = new clsDALTempGLCode();

			try
			{
				// This removes every temporary G/L code that has this location key.
				blnSuccess = dalTempGLCode.DeleteByFKLocation(vintFK);
			}

			catch (SqlException exceptSQL)
			{
				blnSuccess = false;
				throw exceptSQL;
			}

			catch (Exception exceptGeneral)
			{
				blnSuccess = false;
				throw exceptGeneral;
			}

			return blnSuccess;
		}
    }
}
