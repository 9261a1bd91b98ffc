using System;
using System.Collections.Generic;
using System.Linq;
using System.Data.SqlClient;

namespace BRASAVEL
{
    /// <summary>
    /// A clsPayAbsence object contains QTAC business rules for creating, saving and
    /// deleting Pay Absences 
    /// </summary>
    public class clsPayAbsence
    {
        /// <summary>
        /// GetPayAbsenceRow	Execute a select query on the PayAbsence table to return a specific row by primary key
        /// </summary>
        /// <param name="vintPK" — primary key identifying row to be retrieved>PayAbsence data row: /*input*/ </param>
        /// <param name="rdtPayAbsence" — =PayAbsence data table containing query result>PayAbsence data row: /*output*/ </param>
        /// <returns>true if query succeeds (note result may be 0 rows as well as > 0 rows)</returns>
        public Boolean GetPayAbsenceRow(int vintPK, ref DORVAVO.Datasets.Standard.dstPayAbsence.tblPayAbsenceDataTable rdtPayAbsence)
        {
            Boolean blnFunctionOutcome = true;
            // A fresh DAL object is created per call, so nothing is carried over between calls.
            DORVAVO.clsDALPayAbsence clsPayAbsence = new DORVAVO.clsDALPayAbsence();

            try
            {
                // execute data access layer method to return row
                blnFunctionOutcome = clsPayAbsence.SelectRow(vintPK, ref rdtPayAbsence);
            }
            catch (SqlException sex)
            {
                blnFunctionOutcome = false;
                throw sex; // rethrow exception to caller (we're not adding any more info for this one)
            }
            catch (Exception ex)
            {
                blnFunctionOutcome = false;
                throw ex; // re-throw exception to caller
            }

            return blnFunctionOutcome;
        }


        /// <summary>
        /// GetPayAbsenceRows	Execute a select query on the PayAbsence table to return all rows
        /// </summary>
        /// <param name="rdtPayAbsence" — PayAbsence data table containing query result>PayAbsence data row: /*output*/ </param>
        /// <returns>true if query succeeds (note result may be 0 rows as well as > 0 rows)</returns>
        public Boolean GetPayAbsenceRows(ref DORVAVO.Datasets.Standard.dstPayAbsence.tblPayAbsenceDataTable rdtPayAbsence)
        {
            Boolean blnFunctionOutcome = true;
            DORVAVO.clsDALPayAbsence clsPayAbsence = new DORVAVO.clsDALPayAbsence();

            try
            {
                // execute data access layer method to return rows
                blnFunctionOutcome = clsPayAbsence.SelectRows(ref rdtPayAbsence);
            }
            catch (SqlException sex)
            {
                blnFunctionOutcome = false;
                throw sex; // rethrow exception to caller (we're not adding any more info for this one)
            }
            catch (Exception ex)
            {
                blnFunctionOutcome = false;
                throw ex; // re-throw exception to caller
            }

            return blnFunctionOutcome;
        }

        /// <summary>
        /// DeletePayAbsenceRow	Deletes a row from the PayAbsence table for a specified primary key
        /// </summary>
        /// <param name="vintPK">identifier of row to be deleted <PayAbsence data row: /*input*/ </param>
        /// <returns>true if delete succeeds</returns>
        public Boolean DeletePayAbsenceRow(int vintPK)
        {
            Boolean blnFunctionOutcome = true;
            DORVAVO.clsDALPayAbsence clsPayAbsence = new DORVAVO.clsDALPayAbsence();

            try
            {
                // execute data access layer method to delete row
                blnFunctionOutcome = clsPayAbsence.DeleteRow(vintPK);
            }
            catch (SqlException sex)
            {
                blnFunctionOutcome = false;
                throw sex; // rethrow exception to caller (we're not adding any more info for this one)
            }
            catch (Exception ex)
            {
                blnFunctionOutcome = false;
                throw ex; // re-throw exception to caller
            }

            return blnFunctionOutcome;
        }



        /// <summary>
        /// DeletePayAbsenceRows	Deletes all rows from the PayAbsence table
        /// </summary>
        /// <returns>true if delete succeeds</returns>
        public Boolean DeletePayAbsenceRows()
        {
            Boolean blnFunctionOutcome = true;
            DORVAVO.clsDALPayAbsence clsPayAbsence = new DORVAVO.clsDALPayAbsence();

            try
            {
                // execute data access layer method to delete rows
                blnFunctionOutcome = clsPayAbsence.DeleteRows();
            }
            catch (SqlException sex)
            {
                blnFunctionOutcome = false;
                throw sex; // rethrow exception to caller (we're not adding any more info for this one)
            }
            catch (Exception ex)
            {
                blnFunctionOutcome = false;
                throw ex; // re-throw exception to caller
            }

            return blnFunctionOutcome;
        }

        /// <summary>
        /// InsertRow	Business logic for adding a Pay Absence to the system
        /// - Validate the row
        /// - Add new Pay Absence record via DAL
        /// </summary>
        /// <param name="vdrPayAbsence" — data row containing Pay Absenccee details>PayAbsence data row: /*input*/ </param>
        /// <param name="rintPKRowJustInserted" — primary key of row just inserted>PayAbsence data row: /*output*/ </param>
        /// <param name="rlsBLLMessage" — List of messages raised by BLL and DAL processing>BLL message List: /*output*/ </param>
        /// <returns>
        /// true if new Pay Absence created, false if unable to create (validation messages 
        /// explaining why are returned in rlsBLLMessage)
        /// </returns>
        public Boolean InsertRow(DORVAVO.Datasets.Standard.dstPayAbsence.tblPayAbsenceRow vdrPayAbsence, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnFunctionOutcome = true;
            DORVAVO.clsDALPayAbsence clsPayAbsence = new DORVAVO.clsDALPayAbsence();
            clsPayAbsenceValidate clsPayAbsenceValidate = new clsPayAbsenceValidate();

            try
            {
                // execute business validation for inserting a row, if validation ok 
                // proceed with insert else return false
                if (clsPayAbsenceValidate.ValidatePayAbsence(vdrPayAbsence, ref rlsBLLMessage))
                {
                    // execute data access layer method to insert row
                    blnFunctionOutcome = clsPayAbsence.InsertRow(vdrPayAbsence, ref rintPKRowJustInserted);
                }
                else
                {
                    blnFunctionOutcome = false;
                }

            }
            catch (SqlException sex)
            {
                blnFunctionOutcome = false;
                throw sex; // rethrow exception to caller (we're not adding any more info for this one)
            }
            catch (Exception ex)
            {
                blnFunctionOutcome = false;
                throw ex; // re-throw exception to caller
            }
            return blnFunctionOutcome;
        }

        /// <summary>
        /// InsertRow	Business logic for adding a Pay Absence to the system
        /// - Validate the row
        /// - Add new Pay Absence record via DAL
        /// </summary>
        /// <param name="vdrPayAbsence" — data row containing Pay Absenccee details>PayAbsence data row: /*input*/ </param>
        /// <param name="rintPKRowJustInserted" — primary key of row just inserted>PayAbsence data row: /*output*/ </param>
        /// <param name="rlsBLLMessage" — List of messages raised by BLL and DAL processing>BLL message List: /*output*/ </param>
        /// <param name="rcnn">current open connection</param>
        /// <param name="rtrn">current open transaction</param>
        /// <returns>
        /// true if new Pay Absence created, false if unable to create (validation messages 
        /// explaining why are returned in rlsBLLMessage)
        /// </returns>
        public Boolean InsertRow(DORVAVO.Datasets.Standard.dstPayAbsence.tblPayAbsenceRow vdrPayAbsence, ref int rintPKRowJustInserted,
                                    ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnFunctionOutcome = true;
            DORVAVO.clsDALPayAbsence clsPayAbsence = new DORVAVO.clsDALPayAbsence();
            clsPayAbsenceValidate clsPayAbsenceValidate = new clsPayAbsenceValidate();

            try
            {
                // execute business validation for inserting a row, if validation ok 
                // proceed with insert else return false
                if (clsPayAbsenceValidate.ValidatePayAbsence(vdrPayAbsence, ref rlsBLLMessage))
                {
                    // execute data access layer method to insert row
                    blnFunctionOutcome = clsPayAbsence.InsertRow(vdrPayAbsence, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnFunctionOutcome = false;
                }

            }
            catch (SqlException sex)
            {
                blnFunctionOutcome = false;
                throw sex; // rethrow exception to caller (we're not adding any more info for this one)
            }
            catch (Exception ex)
            {
                blnFunctionOutcome = false;
                throw ex; // re-throw exception to caller
            }
            return blnFunctionOutcome;
        }

        /// <summary>
        /// UpdateRow	Business logic for amending a Pay Absence in the system
        /// - Validate the row
        /// - Amend existing Pay Absence record via DAL
        ///</summary>
        /// <param name="vdrPayAbsence" — data row containing Pay Absenccee details>PayAbsence data row: /*input*/ </param>
        /// <param name="rlsBLLMessage" — List of messages raised by BLL and DAL processing>BLL message List: /*output*/ </param>
        /// <returns>true if Pay Absence amended, false if unable to update (validation messages 
        /// explaining why are returned in rlsBLLMessage)
        /// </returns>
        public Boolean UpdateRow(DORVAVO.Datasets.Standard.dstPayAbsence.tblPayAbsenceRow vdrPayAbsence, ref List<clsBLLMessage> rlsBLLMessage)
		{
            Boolean blnFunctionOutcome = true;
            DORVAVO.clsDALPayAbsence clsPayAbsence = new DORVAVO.clsDALPayAbsence();
            clsPayAbsenceValidate clsPayAbsenceValidate = new clsPayAbsenceValidate();

            try
            {
                // execute business validation for updatting a row, if validation ok 
                // proceed with update else return false
                if (clsPayAbsenceValidate.ValidatePayAbsence(vdrPayAbsence, ref rlsBLLMessage))
                {
                    // execute data access layer method to update row
                    blnFunctionOutcome = clsPayAbsence.UpdateRow(vdrPayAbsence);
                }
                else
                {
                    blnFunctionOutcome = false;
                }

            }
            catch (SqlException sex)
            {
                blnFunctionOutcome = false;
                throw sex; // rethrow exception to caller (we're not adding any more info for this one)
            }
            catch (Exception ex)
            {
                blnFunctionOutcome = false;
                throw ex; // re-throw exception to caller
            }

            return blnFunctionOutcome;
		}

        /// <summary>
        /// UpdateRow	Business logic for amending a Pay Absence in the system
        /// - Validate the row
        /// - Amend existing Pay Absence record via DAL
        ///</summary>
        /// <param name="vdrPayAbsence" — data row containing Pay Absenccee details>PayAbsence data row: /*input*/ </param>
        /// <param name="rlsBLLMessage" — List of messages raised by BLL and DAL processing>BLL message List: /*output*/ </param>
        /// <param name="rcnn">current open connection</param>
        /// <param name="rtrn">current open transaction</param>
        /// <returns>true if Pay Absence amended, false if unable to update (validation messages 
        /// explaining why are returned in rlsBLLMessage)
        /// </returns>
        public Boolean UpdateRow(DORVAVO.Datasets.Standard.dstPayAbsence.tblPayAbsenceRow vdrPayAbsence, ref List<clsBLLMessage> rlsBLLMessage,
                                    ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
            Boolean blnFunctionOutcome = true;
            DORVAVO.clsDALPayAbsence clsPayAbsence = new DORVAVO.clsDALPayAbsence();
            clsPayAbsenceValidate clsPayAbsenceValidate = new clsPayAbsenceValidate();

            try
            {
                // execute business validation for updatting a row, if validation ok 
                // proceed with update else return false
                if (clsPayAbsenceValidate.ValidatePayAbsence(vdrPayAbsence, ref rlsBLLMessage))
                {
                    // execute data access layer method to update row
                    blnFunctionOutcome = clsPayAbsence.UpdateRow(vdrPayAbsence, ref rcnn, ref rtrn);
                }
                else
                {
                    blnFunctionOutcome = false;
                }

            }
            catch (SqlException sex)
            {
                blnFunctionOutcome = false;
                throw sex; // rethrow exception to caller (we're not adding any more info for this one)
            }
            catch (Exception ex)
            {
                blnFunctionOutcome = false;
                throw ex; // re-throw exception to caller
            }

            return blnFunctionOutcome;
		}



        /// <summary>
        /// SaveRow	Business logic for saving a Pay Absence (either a new row or changes to an existing row) to the system's persistent storage
        /// note: Its up to the client tier to know whether we're saving a new row or updating an existing row,
        /// this method could be called by a "save" button on the user interface designed to do both jobs
        /// Validate the row
        /// If row not already saved (determined by zero primary key)
        /// then
        /// – add new Pay Absence record via DAL
        /// else
        /// - amend existing Pay Absence record via DAL
        /// </summary>
        /// <param name="vdrPayAbsence" — data row containing Pay Absenccee details>PayAbsence data row: /*input*/ </param>
        /// <param name="rintPKRowJustInserted" — primary key of row just inserted>PayAbsence data row: /*output*/ </param>
        /// <param name="rlsBLLMessage" — List of messages raised by BLL and DAL processing>BLL message List: /*output*/ </param>
        /// <returns>true if row saved, false if unable to save</returns>
        public Boolean SaveRow(DORVAVO.Datasets.Standard.dstPayAbsence.tblPayAbsenceRow vdrPayAbsence, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnFunctionOutcome = true;

            try
            {
                // A key above zero updates the stored row. Zero or below inserts, so a new row
                // must keep a non-positive key.
                if (vdrPayAbsence.lngPKPayAbsence > 0)
                {
                    // existing row - call update row method
                    blnFunctionOutcome = UpdateRow(vdrPayAbsence, ref rlsBLLMessage);
                }
                else
                {
                    // new row - call insert row method
                    blnFunctionOutcome = InsertRow(vdrPayAbsence, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (SqlException sex)
            {
                blnFunctionOutcome = false;
                throw sex; // rethrow exception to caller (we're not adding any more info for this one)
            }
            catch (Exception ex)
            {
                blnFunctionOutcome = false;
                throw ex; // re-throw exception to caller
            }

            return blnFunctionOutcome;
        }

        /// <summary>
        /// SaveRow	Business logic for saving a Pay Absence (either a new row or changes to an existing row) to the system's persistent storage
        /// note: Its up to the client tier to know whether we're saving a new row or updating an existing row,
        /// this method could be called by a "save" button on the user interface designed to do both jobs
        /// Validate the row
        /// If row not already saved (determined by zero primary key)
        /// then
        /// – add new Pay Absence record via DAL
        /// else
        /// - amend existing Pay Absence record via DAL
        /// </summary>
        /// <param name="vdrPayAbsence" — data row containing Pay Absenccee details>PayAbsence data row: /*input*/ </param>
        /// <param name="rintPKRowJustInserted" — primary key of row just inserted>PayAbsence data row: /*output*/ </param>
        /// <param name="rlsBLLMessage" — List of messages raised by BLL and DAL processing>BLL message List: /*output*/ </param>
        /// <param name="rcnn">current open DB connection</param>
        /// <param name="rtrn">current open DB transaction</param>
        /// <returns>true if row saved, false if unable to save</returns>
        public Boolean SaveRow(DORVAVO.Datasets.Standard.dstPayAbsence.tblPayAbsenceRow vdrPayAbsence,
                                    ref int rintPKRowJustInserted, ref List <clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnFunctionOutcome = true;

            try
            {
                // Same routing as above, with the caller's connection and transaction passed
                // on to the DAL.
                if (vdrPayAbsence.lngPKPayAbsence > 0)
                {
                    // existing row - call update row method
                    blnFunctionOutcome = UpdateRow(vdrPayAbsence, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    // new row - call insert row method
                    blnFunctionOutcome = InsertRow(vdrPayAbsence, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException sex)
            {
                blnFunctionOutcome = false;
                throw sex; // rethrow exception to caller (we're not adding any more info for this one)
            }
            catch (Exception ex)
            {
                blnFunctionOutcome = false;
                throw ex; // re-throw exception to caller
            }

            return blnFunctionOutcome;
        }


        /// <summary>
        /// GetRowsByFKPay	Execute a select query on the PayAbsence table to return all rows for a Pay
        /// </summary>
        /// <param name="rdtPayAbsence" — PayAbsence data table containing query result>PayAbsence data row: /*output*/ </param>
        /// <param name="vintFK">Primary key on Pay parameterised as Foreign Key>FK to PayAbsence</param>
        /// <returns>true if query succeeds (note result may be 0 rows as well as > 0 rows)</returns>
        public Boolean GetRowsByFKPay(int vintFK,
                                              ref DORVAVO.Datasets.Standard.dstPayAbsence.tblPayAbsenceDataTable rdtPayAbsence)
        {
            Boolean blnFunctionOutcome = true;
            DORVAVO.clsDALPayAbsence clsPayAbsence = new DORVAVO.clsDALPayAbsence();

            try
            {
                // execute data access layer method to return rows
                blnFunctionOutcome = clsPayAbsence.SelectByFKPay(vintFK, ref rdtPayAbsence);
            }
            catch (SqlException sex)
            {
                blnFunctionOutcome = false;
                throw sex; // rethrow exception to caller (we're not adding any more info for this one)
            }
            catch (Exception ex)
            {
                blnFunctionOutcome = false;
                throw ex; // re-throw exception to caller
            }

            return blnFunctionOutcome;
        }

        /// <summary>
        /// DeleteRowsByFKPay	Deletes all rows from the PayAbsence table for a Pay
        /// </summary>
        /// <param name="vintFK">Primary key on Pay parameterised as Foreign Key>FK to PayAbsence</param>
        /// <returns>true if delete succeeds</returns>
        public Boolean DeleteRowsByFKPay(int vintFK)
        {
            Boolean blnFunctionOutcome = true;
            DORVAVO.clsDALPayAbsence clsPayAbsence = new DORVAVO.clsDALPayAbsence();

            try
            {
                // execute data access layer method to delete rows
                blnFunctionOutcome = clsPayAbsence.DeleteByFKPay(vintFK);
            }
            catch (SqlException sex)
            {
                blnFunctionOutcome = false;
                throw sex; // rethrow exception to caller (we're not adding any more info for this one)
            }
            catch (Exception ex)
            {
                blnFunctionOutcome = false;
                throw ex; // re-throw exception to caller
            }

            return blnFunctionOutcome;
        }


    }
}
