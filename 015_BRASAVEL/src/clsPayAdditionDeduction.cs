using System;
using System.Collections.Generic;
using System.Linq;
using System.Data.SqlClient;

namespace BRASAVEL
{
    /// <summary>
    /// A clsPayAdditionDeduction object contains QTAC business rules for creating, saving and
    /// deleting Pay Addition Deductions for an employee.
    /// </summary>
    public class clsPayAdditionDeduction
    {
        /// <summary>
        /// SetRowDefaults	Sets colums in a Data row to their default values for creating/inserting a new record
        /// </summary>
        /// <param name="rdrPayAdditionDeduction" — data row containing PayAdditionDeduction details>PayAdditionDeduction data row: /*output*/ </param>
        /// <returns>true if set defaults succeeded</returns>
        public Boolean SetRowDefaults(ref DORVAVO.Datasets.Standard.dstPayAdditionDeduction.tblPayAdditionDeductionRow rdrPayAdditionDeduction)
        {
            // This only writes defaults and does not touch lngPKPayAdditionDeduction. SaveRow
            // later uses that key to choose between insert and update.
            Boolean blnFunctionOutcome = true;
            try
            {
                // Every foreign key starts at zero, so the caller must set at least lngFKPay
                // before the row is saved. Validation runs on insert and update, not here.
                rdrPayAdditionDeduction.lngFKPay = 0;
                rdrPayAdditionDeduction.lngFKAdditionDeduction = 0;
                rdrPayAdditionDeduction.blnHours = false;
                rdrPayAdditionDeduction.dblNumberOfHours = 0;
                rdrPayAdditionDeduction.dblRate = 0;
                rdrPayAdditionDeduction.dblAmount = 0;
                rdrPayAdditionDeduction.dblGrossedUpAmount = 0;
                rdrPayAdditionDeduction.dblBFLoanAmount = 0;
                rdrPayAdditionDeduction.dblBFLoanDeduction = 0;
                rdrPayAdditionDeduction.lngFKLUPaymentMethod = 0;
                rdrPayAdditionDeduction.lngFKBankAccount = 0;
                rdrPayAdditionDeduction.blnInvoice = false;
                rdrPayAdditionDeduction.blnCISDedn = false;
                rdrPayAdditionDeduction.lngFKCustomer = 0;
                rdrPayAdditionDeduction.lngFKBillingRate = 0;
                // Text columns default to empty strings rather than being left unset, so the typed
                // row accessors can be read without a null check.
                rdrPayAdditionDeduction.strPayandBillRef = "";
                rdrPayAdditionDeduction.blnUmbrellaExp = false;
                rdrPayAdditionDeduction.lngInvoiceNumber = 0;
                rdrPayAdditionDeduction.strVarName = "";
                rdrPayAdditionDeduction.lngFKGeneralLedger = 0;
                rdrPayAdditionDeduction.lngFKDepartment = 0;
                rdrPayAdditionDeduction.blnSalaryExchange = false;
                // Doubles default to 0. For example, a fresh row has 0 hours at a rate of 0 for an
                // amount of 0 until the caller fills them in.
                rdrPayAdditionDeduction.dblOriginalRateForVar = 0;
                // Note: We could execute an extra vaildation to check if created row is valid
                // but whoever calls this method will do this when inserting row 
                // anyway (note to disable I mean "valid create" is not a business validation because it would
                // always be true, I mean if an error occurs inserting a row due to create validation failure it indicates a bigger
                // problem such as variable not instantiated, code editted etc.)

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
        /// GetPayAdditionDeductionRow	Execute a select query on the PayAdditionDeduction table to return a specific row by primary key
        /// </summary>
        /// <param name="vintPK" — primary key identifying row to be retrieved>PayAdditionDeduction data row: /*input*/ </param>
        /// <param name="rdtPayAdditionDeduction" — =PayAdditionDeduction data table containing query result>PayAdditionDeduction data row: /*output*/ </param>
        /// <returns>true if query succeeds (note result may be 0 rows as well as > 0 rows)</returns>
        public Boolean GetPayAdditionDeductionRow(int vintPK, ref DORVAVO.Datasets.Standard.dstPayAdditionDeduction.tblPayAdditionDeductionDataTable rdtPayAdditionDeduction)
        {
            Boolean blnFunctionOutcome = true;
            // A fresh DAL object is created on every call, so no state is shared between calls on
            // the same business object.
            DORVAVO.clsDALPayAdditionDeduction clsPayAdditionDeduction = new DORVAVO.clsDALPayAdditionDeduction();

            try
            {
                // execute data access layer method to return row
                blnFunctionOutcome = clsPayAdditionDeduction.SelectRow(vintPK, ref rdtPayAdditionDeduction);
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
        /// GetPayAdditionDeductionRows	Execute a select query on the PayAdditionDeduction table to return all rows
        /// </summary>
        /// <param name="rdtPayAdditionDeduction" — PayAdditionDeduction data table containing query result>PayAdditionDeduction data row: /*output*/ </param>
        /// <returns>true if query succeeds (note result may be 0 rows as well as > 0 rows)</returns>
        public Boolean GetPayAdditionDeductionRows(ref DORVAVO.Datasets.Standard.dstPayAdditionDeduction.tblPayAdditionDeductionDataTable rdtPayAdditionDeduction)
        {
            Boolean blnFunctionOutcome = true;
            DORVAVO.clsDALPayAdditionDeduction clsPayAdditionDeduction = new DORVAVO.clsDALPayAdditionDeduction();

            try
            {
                // execute data access layer method to return rows
                blnFunctionOutcome = clsPayAdditionDeduction.SelectRows(ref rdtPayAdditionDeduction);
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
        /// DeletePayAdditionDeductionRow	Deletes a row from the PayAdditionDeduction table for a specified primary key
        /// </summary>
        /// <param name="vintPK">identifier of row to be deleted <PayAdditionDeduction data row: /*input*/ </param>
        /// <returns>true if delete succeeds</returns>
        public Boolean DeletePayAdditionDeductionRow(int vintPK)
        {
            Boolean blnFunctionOutcome = true;
            DORVAVO.clsDALPayAdditionDeduction clsPayAdditionDeduction = new DORVAVO.clsDALPayAdditionDeduction();

            try
            {
                // execute data access layer method to delete row
                blnFunctionOutcome = clsPayAdditionDeduction.DeleteRow(vintPK);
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
        /// DeletePayAdditionDeductionRows	Deletes all rows from the PayAdditionDeduction table
        /// </summary>
        /// <returns>true if delete succeeds</returns>
        public Boolean DeletePayAdditionDeductionRows()
        {
            Boolean blnFunctionOutcome = true;
            DORVAVO.clsDALPayAdditionDeduction clsPayAdditionDeduction = new DORVAVO.clsDALPayAdditionDeduction();

            try
            {
                // execute data access layer method to delete rows
                blnFunctionOutcome = clsPayAdditionDeduction.DeleteRows();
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
        /// InsertRow	Business logic for adding a Pay Addition Deduction to the system
        /// - Validate the row
        /// - Add new Pay Addition Deduction record via DAL
        /// </summary>
        /// <param name="vdrPayAdditionDeduction" — data row containing Pay Addition Deductione details>PayAdditionDeduction data row: /*input*/ </param>
        /// <param name="rintPKRowJustInserted" — primary key of row just inserted>PayAdditionDeduction data row: /*output*/ </param>
        /// <param name="rlsBLLMessage" — List of messages raised by BLL and DAL processing>BLL message List: /*output*/ </param>
        /// <returns>
        /// true if new Pay Addition Deduction created, false if unable to create (validation messages 
        /// explaining why are returned in rlsBLLMessage)
        /// </returns>
        public Boolean InsertRow(DORVAVO.Datasets.Standard.dstPayAdditionDeduction.tblPayAdditionDeductionRow vdrPayAdditionDeduction, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            Boolean blnFunctionOutcome = true;
            DORVAVO.clsDALPayAdditionDeduction clsPayAdditionDeduction = new DORVAVO.clsDALPayAdditionDeduction();
            clsPayAdditionDeductionValidate clsPayAdditionDeductionValidate = new clsPayAdditionDeductionValidate();

            try
            {
                // execute business validation for inserting a row, if validation ok 
                // proceed with insert else return false
                if (clsPayAdditionDeductionValidate.ValidatePayAdditionDeduction(vdrPayAdditionDeduction, ref rlsBLLMessage))
                {
                    // execute data access layer method to insert row
                    blnFunctionOutcome = clsPayAdditionDeduction.InsertRow(vdrPayAdditionDeduction, ref rintPKRowJustInserted);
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
        /// InsertRow	Business logic for adding a Pay Addition Deduction to the system
        /// - Validate the row
        /// - Add new Pay Addition Deduction record via DAL
        /// </summary>
        /// <param name="vdrPayAdditionDeduction" — data row containing Pay Addition Deductione details>PayAdditionDeduction data row: /*input*/ </param>
        /// <param name="rintPKRowJustInserted" — primary key of row just inserted>PayAdditionDeduction data row: /*output*/ </param>
        /// <param name="rlsBLLMessage" — List of messages raised by BLL and DAL processing>BLL message List: /*output*/ </param>
        /// <param name="rcnn">current open connection</param>
        /// <param name="rtrn">current open transaction</param>
        /// <returns>
        /// true if new Pay Addition Deduction created, false if unable to create (validation messages 
        /// explaining why are returned in rlsBLLMessage)
        /// </returns>
        public Boolean InsertRow(DORVAVO.Datasets.Standard.dstPayAdditionDeduction.tblPayAdditionDeductionRow vdrPayAdditionDeduction, 
                                    ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnFunctionOutcome = true;
            DORVAVO.clsDALPayAdditionDeduction clsPayAdditionDeduction = new DORVAVO.clsDALPayAdditionDeduction();
            clsPayAdditionDeductionValidate clsPayAdditionDeductionValidate = new clsPayAdditionDeductionValidate();

            try
            {
                // execute business validation for inserting a row, if validation ok 
                // proceed with insert else return false
                if (clsPayAdditionDeductionValidate.ValidatePayAdditionDeduction(vdrPayAdditionDeduction, ref rlsBLLMessage))
                {
                    // execute data access layer method to insert row
                    blnFunctionOutcome = clsPayAdditionDeduction.InsertRow(vdrPayAdditionDeduction, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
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
        /// UpdateRow	Business logic for amending a Pay Addition Deductione in the system
        /// - Validate the row
        /// - Amend existing Pay Addition Deductione record via DAL
        ///</summary>
        /// <param name="vdrPayAdditionDeduction" — data row containing Pay Addition Deductione details>PayAdditionDeduction data row: /*input*/ </param>
        /// <param name="rlsBLLMessage" — List of messages raised by BLL and DAL processing>BLL message List: /*output*/ </param>
        /// <returns>true if Pay Addition Deductione amended, false if unable to update (validation messages 
        /// explaining why are returned in rlsBLLMessage)
        /// </returns>
        public Boolean UpdateRow(DORVAVO.Datasets.Standard.dstPayAdditionDeduction.tblPayAdditionDeductionRow vdrPayAdditionDeduction, ref List<clsBLLMessage> rlsBLLMessage)
		{
            Boolean blnFunctionOutcome = true;
            DORVAVO.clsDALPayAdditionDeduction clsPayAdditionDeduction = new DORVAVO.clsDALPayAdditionDeduction();
            clsPayAdditionDeductionValidate clsPayAdditionDeductionValidate = new clsPayAdditionDeductionValidate();

            try
            {
                // execute business validation for updatting a row, if validation ok 
                // proceed with update else return false
                if (clsPayAdditionDeductionValidate.ValidatePayAdditionDeduction(vdrPayAdditionDeduction, ref rlsBLLMessage))
                {
                    // execute data access layer method to update row
                    blnFunctionOutcome = clsPayAdditionDeduction.UpdateRow(vdrPayAdditionDeduction);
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
        /// UpdateRow	Business logic for amending a Pay Addition Deductione in the system
        /// - Validate the row
        /// - Amend existing Pay Addition Deductione record via DAL
        ///</summary>
        /// <param name="vdrPayAdditionDeduction" — data row containing Pay Addition Deductione details>PayAdditionDeduction data row: /*input*/ </param>
        /// <param name="rlsBLLMessage" — List of messages raised by BLL and DAL processing>BLL message List: /*output*/ </param>
        /// <param name="rcnn">current open connection</param>
        /// <param name="rtrn">current open transaction</param>
        /// <returns>true if Pay Addition Deductione amended, false if unable to update (validation messages 
        /// explaining why are returned in rlsBLLMessage)
        /// </returns>
        public Boolean UpdateRow(DORVAVO.Datasets.Standard.dstPayAdditionDeduction.tblPayAdditionDeductionRow vdrPayAdditionDeduction, 
                                    ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
		{
            Boolean blnFunctionOutcome = true;
            DORVAVO.clsDALPayAdditionDeduction clsPayAdditionDeduction = new DORVAVO.clsDALPayAdditionDeduction();
            clsPayAdditionDeductionValidate clsPayAdditionDeductionValidate = new clsPayAdditionDeductionValidate();

            try
            {
                // execute business validation for updatting a row, if validation ok 
                // proceed with update else return false
                if (clsPayAdditionDeductionValidate.ValidatePayAdditionDeduction(vdrPayAdditionDeduction, ref rlsBLLMessage))
                {
                    // execute data access layer method to update row
                    blnFunctionOutcome = clsPayAdditionDeduction.UpdateRow(vdrPayAdditionDeduction, ref rcnn, ref rtrn);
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
        /// SaveRow	Business logic for saving a Pay Addition Deductione (either a new row or changes to an existing row) to the system's persistent storage
        /// note: Its up to the client tier to know whether we're saving a new row or updating an existing row,
        /// this method could be called by a "save" button on the user interface designed to do both jobs
        /// Validate the row
        /// If row not already saved (determined by zero primary key)
        /// then
        /// – add new Pay Addition Deductione record via DAL
        /// else
        /// - amend existing Pay Addition Deductione record via DAL
        /// </summary>
        /// <param name="vdrPayAdditionDeduction" — data row containing Pay Addition Deductione details>PayAdditionDeduction data row: /*input*/ </param>
        /// <param name="rintPKRowJustInserted" — primary key of row just inserted>PayAdditionDeduction data row: /*output*/ </param>
        /// <param name="rlsBLLMessage" — List of messages raised by BLL and DAL processing>BLL message List: /*output*/ </param>
        /// <returns>true if row saved, false if unable to save</returns>
        public Boolean SaveRow(DORVAVO.Datasets.Standard.dstPayAdditionDeduction.tblPayAdditionDeductionRow vdrPayAdditionDeduction, 
                                    ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage )
        {
            Boolean blnFunctionOutcome = true;

            try
            {
                // A key above zero means the row is already stored and is routed to UpdateRow. A
                // key of zero or below is treated as new and routed to InsertRow, so a new row
                // must still carry a zero or negative key here.
                if (vdrPayAdditionDeduction.lngPKPayAdditionDeduction > 0)
                {
                    // existing row - call update row method
                    blnFunctionOutcome = UpdateRow(vdrPayAdditionDeduction, ref rlsBLLMessage);
                }
                else
                {
                    // new row - call insert row method
                    blnFunctionOutcome = InsertRow(vdrPayAdditionDeduction, ref rintPKRowJustInserted, ref rlsBLLMessage);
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
        /// SaveRow	Business logic for saving a Pay Addition Deductione (either a new row or changes to an existing row) to the system's persistent storage
        /// note: Its up to the client tier to know whether we're saving a new row or updating an existing row,
        /// this method could be called by a "save" button on the user interface designed to do both jobs
        /// Validate the row
        /// If row not already saved (determined by zero primary key)
        /// then
        /// – add new Pay Addition Deductione record via DAL
        /// else
        /// - amend existing Pay Addition Deductione record via DAL
        /// </summary>
        /// <param name="vdrPayAdditionDeduction" — data row containing Pay Addition Deductione details>PayAdditionDeduction data row: /*input*/ </param>
        /// <param name="rintPKRowJustInserted" — primary key of row just inserted>PayAdditionDeduction data row: /*output*/ </param>
        /// <param name="rlsBLLMessage" — List of messages raised by BLL and DAL processing>BLL message List: /*output*/ </param>
        /// <param name="rcnn">current open DB connection</param>
        /// <param name="rtrn">current open DB transaction</param>
        /// <returns>true if row saved, false if unable to save</returns>
        public Boolean SaveRow(DORVAVO.Datasets.Standard.dstPayAdditionDeduction.tblPayAdditionDeductionRow vdrPayAdditionDeduction,
                                    ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, 
                                        ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            Boolean blnFunctionOutcome = true;

            try
            {
                // Same routing as the single-call overload: key above zero updates, anything else
                // inserts. Both branches reuse the caller's connection and transaction so the save
                // joins the caller's unit of work.
                if (vdrPayAdditionDeduction.lngPKPayAdditionDeduction > 0)
                {
                    // existing row - call update row method
                    blnFunctionOutcome = UpdateRow(vdrPayAdditionDeduction, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    // new row - call insert row method
                    blnFunctionOutcome = InsertRow(vdrPayAdditionDeduction, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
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
        /// GetRowsByFKPay	Execute a select query on the PayAdditionDeduction table to return all rows for a Pay
        /// </summary>
        /// <param name="rdtPayAdditionDeduction" — PayAdditionDeduction data table containing query result>PayAdditionDeduction data row: /*output*/ </param>
        /// <param name="vintFK">Primary key on Pay parameterised as Foreign Key>FK to PayAdditionDeduction</param>
        /// <returns>true if query succeeds (note result may be 0 rows as well as > 0 rows)</returns>
        public Boolean GetRowsByFKPay(int vintFK,
                                              ref DORVAVO.Datasets.Standard.dstPayAdditionDeduction.tblPayAdditionDeductionDataTable rdtPayAdditionDeduction)
        {
            Boolean blnFunctionOutcome = true;
            DORVAVO.clsDALPayAdditionDeduction clsPayAdditionDeduction = new DORVAVO.clsDALPayAdditionDeduction();

            try
            {
                // execute data access layer method to return rows
                blnFunctionOutcome = clsPayAdditionDeduction.SelectByFKPay(vintFK, ref rdtPayAdditionDeduction);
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
        /// GetRowsByFKAdditionDeduction	Execute a select query on the PayAdditionDeduction table to return all rows for an AdditionDeduction
        /// </summary>
        /// <param name="rdtPayAdditionDeduction" — PayAdditionDeduction data table containing query result>PayAdditionDeduction data row: /*output*/ </param>
        /// <param name="vintFK">Primary key on AdditionDeduction parameterised as Foreign Key>FK to PayAdditionDeduction</param>
        /// <returns>true if query succeeds (note result may be 0 rows as well as > 0 rows)</returns>
        public Boolean GetRowsByFKAdditionDeduction(int vintFK,
                                              ref DORVAVO.Datasets.Standard.dstPayAdditionDeduction.tblPayAdditionDeductionDataTable rdtPayAdditionDeduction)
        {
            Boolean blnFunctionOutcome = true;
            DORVAVO.clsDALPayAdditionDeduction clsPayAdditionDeduction = new DORVAVO.clsDALPayAdditionDeduction();

            try
            {
                // execute data access layer method to return rows
                blnFunctionOutcome = clsPayAdditionDeduction.SelectByFKAdditionDeduction(vintFK, ref rdtPayAdditionDeduction);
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
        /// GetRowsByFKLUPaymentMethod	Execute a select query on the PayAdditionDeduction table to return all rows for a LUPaymentMethod
        /// </summary>
        /// <param name="rdtPayAdditionDeduction" — PayAdditionDeduction data table containing query result>PayAdditionDeduction data row: /*output*/ </param>
        /// <param name="vintFK">Primary key on LUPaymentMethod parameterised as Foreign Key>FK to PayAdditionDeduction</param>
        /// <returns>true if query succeeds (note result may be 0 rows as well as > 0 rows)</returns>
        public Boolean GetRowsByFKLUPaymentMethod(int vintFK,
                                              ref DORVAVO.Datasets.Standard.dstPayAdditionDeduction.tblPayAdditionDeductionDataTable rdtPayAdditionDeduction)
        {
            Boolean blnFunctionOutcome = true;
            DORVAVO.clsDALPayAdditionDeduction clsPayAdditionDeduction = new DORVAVO.clsDALPayAdditionDeduction();

            try
            {
                // execute data access layer method to return rows
                blnFunctionOutcome = clsPayAdditionDeduction.SelectByFKLUPaymentMethod(vintFK, ref rdtPayAdditionDeduction);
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
        /// GetRowsByFKBankAccount	Execute a select query on the PayAdditionDeduction table to return all rows for a BankAccount
        /// </summary>
        /// <param name="rdtPayAdditionDeduction" — PayAdditionDeduction data table containing query result>PayAdditionDeduction data row: /*output*/ </param>
        /// <param name="vintFK">Primary key on BankAccount parameterised as Foreign Key>FK to PayAdditionDeduction</param>
        /// <returns>true if query succeeds (note result may be 0 rows as well as > 0 rows)</returns>
        public Boolean GetRowsByFKBankAccount(int vintFK,
                                              ref DORVAVO.Datasets.Standard.dstPayAdditionDeduction.tblPayAdditionDeductionDataTable rdtPayAdditionDeduction)
        {
            Boolean blnFunctionOutcome = true;
            DORVAVO.clsDALPayAdditionDeduction clsPayAdditionDeduction = new DORVAVO.clsDALPayAdditionDeduction();

            try
            {
                // execute data access layer method to return rows
                blnFunctionOutcome = clsPayAdditionDeduction.SelectByFKBankAccount(vintFK, ref rdtPayAdditionDeduction);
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
        /// GetRowsByFKCustomer	Execute a select query on the PayAdditionDeduction table to return all rows for a Customer
        /// </summary>
        /// <param name="rdtPayAdditionDeduction" — PayAdditionDeduction data table containing query result>PayAdditionDeduction data row: /*output*/ </param>
        /// <param name="vintFK">Primary key on Customer parameterised as Foreign Key>FK to PayAdditionDeduction</param>
        /// <returns>true if query succeeds (note result may be 0 rows as well as > 0 rows)</returns>
        public Boolean GetRowsByFKCustomer(int vintFK,
                                              ref DORVAVO.Datasets.Standard.dstPayAdditionDeduction.tblPayAdditionDeductionDataTable rdtPayAdditionDeduction)
        {
            Boolean blnFunctionOutcome = true;
            DORVAVO.clsDALPayAdditionDeduction clsPayAdditionDeduction = new DORVAVO.clsDALPayAdditionDeduction();

            try
            {
                // execute data access layer method to return rows
                blnFunctionOutcome = clsPayAdditionDeduction.SelectByFKCustomer(vintFK, ref rdtPayAdditionDeduction);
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
        /// GetRowsByFKBillingRate	Execute a select query on the PayAdditionDeduction table to return all rows for a BillingRate
        /// </summary>
        /// <param name="rdtPayAdditionDeduction" — PayAdditionDeduction data table containing query result>PayAdditionDeduction data row: /*output*/ </param>
        /// <param name="vintFK">Primary key on BillingRate parameterised as Foreign Key>FK to PayAdditionDeduction</param>
        /// <returns>true if query succeeds (note result may be 0 rows as well as > 0 rows)</returns>
        public Boolean GetRowsByFKBillingRate(int vintFK,
                                              ref DORVAVO.Datasets.Standard.dstPayAdditionDeduction.tblPayAdditionDeductionDataTable rdtPayAdditionDeduction)
        {
            Boolean blnFunctionOutcome = true;
            DORVAVO.clsDALPayAdditionDeduction clsPayAdditionDeduction = new DORVAVO.clsDALPayAdditionDeduction();

            try
            {
                // execute data access layer method to return rows
                blnFunctionOutcome = clsPayAdditionDeduction.SelectByFKBillingRate(vintFK, ref rdtPayAdditionDeduction);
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
        /// GetRowsByFKGeneralLedger	Execute a select query on the PayAdditionDeduction table to return all rows for a GeneralLedger
        /// </summary>
        /// <param name="rdtPayAdditionDeduction" — PayAdditionDeduction data table containing query result>PayAdditionDeduction data row: /*output*/ </param>
        /// <param name="vintFK">Primary key on GeneralLedger parameterised as Foreign Key>FK to PayAdditionDeduction</param>
        /// <returns>true if query succeeds (note result may be 0 rows as well as > 0 rows)</returns>
        public Boolean GetRowsByFKGeneralLedger(int vintFK,
                                              ref DORVAVO.Datasets.Standard.dstPayAdditionDeduction.tblPayAdditionDeductionDataTable rdtPayAdditionDeduction)
        {
            Boolean blnFunctionOutcome = true;
            DORVAVO.clsDALPayAdditionDeduction clsPayAdditionDeduction = new DORVAVO.clsDALPayAdditionDeduction();

            try
            {
                // execute data access layer method to return rows
                blnFunctionOutcome = clsPayAdditionDeduction.SelectByFKGeneralLedger(vintFK, ref rdtPayAdditionDeduction);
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
        /// GetRowsByFKDepartment	Execute a select query on the PayAdditionDeduction table to return all rows for a Department
        /// </summary>
        /// <param name="rdtPayAdditionDeduction" — PayAdditionDeduction data table containing query result>PayAdditionDeduction data row: /*output*/ </param>
        /// <param name="vintFK">Primary key on Department parameterised as Foreign Key>FK to PayAdditionDeduction</param>
        /// <returns>true if query succeeds (note result may be 0 rows as well as > 0 rows)</returns>
        public Boolean GetRowsByFKDepartment(int vintFK,
                                              ref DORVAVO.Datasets.Standard.dstPayAdditionDeduction.tblPayAdditionDeductionDataTable rdtPayAdditionDeduction)
        {
            Boolean blnFunctionOutcome = true;
            DORVAVO.clsDALPayAdditionDeduction clsPayAdditionDeduction = new DORVAVO.clsDALPayAdditionDeduction();

            try
            {
                // execute data access layer method to return rows
                blnFunctionOutcome = clsPayAdditionDeduction.SelectByFKDepartment(vintFK, ref rdtPayAdditionDeduction);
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
        /// DeleteRowsByFKPay	Deletes all rows from the PayAdditionDeduction table for a Pay
        /// </summary>
        /// <param name="vintFK">Primary key on Pay parameterised as Foreign Key>FK to PayAdditionDeduction</param>
        /// <returns>true if delete succeeds</returns>
        public Boolean DeleteRowsByFKPay(int vintFK)
        {
            Boolean blnFunctionOutcome = true;
            DORVAVO.clsDALPayAdditionDeduction clsPayAdditionDeduction = new DORVAVO.clsDALPayAdditionDeduction();

            try
            {
                // execute data access layer method to delete rows
                blnFunctionOutcome = clsPayAdditionDeduction.DeleteByFKPay(vintFK);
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
        /// DeleteRowsByFKAdditionDeduction	Deletes all rows from the PayAdditionDeduction table for an AdditionDeduction
        /// </summary>
        /// <param name="vintFK">Primary key on AdditionDeduction parameterised as Foreign Key>FK to PayAdditionDeduction</param>
        /// <returns>true if delete succeeds</returns>
        public Boolean DeleteRowsByFKAdditionDeduction(int vintFK)
        {
            Boolean blnFunctionOutcome = true;
            DORVAVO.clsDALPayAdditionDeduction clsPayAdditionDeduction = new DORVAVO.clsDALPayAdditionDeduction();

            try
            {
                // execute data access layer method to delete rows
                blnFunctionOutcome = clsPayAdditionDeduction.DeleteByFKAdditionDeduction(vintFK);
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
        /// DeleteRowsByFKLUPaymentMethod	Deletes all rows from the PayAdditionDeduction table for a LUPaymentMethod
        /// </summary>
        /// <param name="vintFK">Primary key on LUPaymentMethod parameterised as Foreign Key>FK to PayAdditionDeduction</param>
        /// <returns>true if delete succeeds</returns>
        public Boolean DeleteRowsByFKLUPaymentMethod(int vintFK)
        {
            Boolean blnFunctionOutcome = true;
            DORVAVO.clsDALPayAdditionDeduction clsPayAdditionDeduction = new DORVAVO.clsDALPayAdditionDeduction();

            try
            {
                // execute data access layer method to delete rows
                blnFunctionOutcome = clsPayAdditionDeduction.DeleteByFKLUPaymentMethod(vintFK);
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
        /// DeleteRowsByFKBankAccount	Deletes all rows from the PayAdditionDeduction table for a BankAccount
        /// </summary>
        /// <param name="vintFK">Primary key on BankAccount parameterised as Foreign Key>FK to PayAdditionDeduction</param>
        /// <returns>true if delete succeeds</returns>
        public Boolean DeleteRowsByFKBankAccount(int vintFK)
        {
            Boolean blnFunctionOutcome = true;
            DORVAVO.clsDALPayAdditionDeduction clsPayAdditionDeduction = new DORVAVO.clsDALPayAdditionDeduction();

            try
            {
                // execute data access layer method to delete rows
                blnFunctionOutcome = clsPayAdditionDeduction.DeleteByFKBankAccount(vintFK);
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
        /// DeleteRowsByFKCustomer	Deletes all rows from the PayAdditionDeduction table for a Customer
        /// </summary>
        /// <param name="vintFK">Primary key on Customer parameterised as Foreign Key>FK to PayAdditionDeduction</param>
        /// <returns>true if delete succeeds</returns>
        public Boolean DeleteRowsByFKCustomer(int vintFK)
        {
            Boolean blnFunctionOutcome = true;
            DORVAVO.clsDALPayAdditionDeduction clsPayAdditionDeduction = new DORVAVO.clsDALPayAdditionDeduction();

            try
            {
                // execute data access layer method to delete rows
                blnFunctionOutcome = clsPayAdditionDeduction.DeleteByFKCustomer(vintFK);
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
        /// DeleteRowsByFKBillingRate	Deletes all rows from the PayAdditionDeduction table for a BillingRate
        /// </summary>
        /// <param name="vintFK">Primary key on BillingRate parameterised as Foreign Key>FK to PayAdditionDeduction</param>
        /// <returns>true if delete succeeds</returns>
        public Boolean DeleteRowsByFKBillingRate(int vintFK)
        {
            Boolean blnFunctionOutcome = true;
            DORVAVO.clsDALPayAdditionDeduction clsPayAdditionDeduction = new DORVAVO.clsDALPayAdditionDeduction();

            try
            {
                // execute data access layer method to delete rows
                blnFunctionOutcome = clsPayAdditionDeduction.DeleteByFKBillingRate(vintFK);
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
        /// DeleteRowsByFKGeneralLedger	Deletes all rows from the PayAdditionDeduction table for a GeneralLedger
        /// </summary>
        /// <param name="vintFK">Primary key on GeneralLedger parameterised as Foreign Key>FK to PayAdditionDeduction</param>
        /// <returns>true if delete succeeds</returns>
        public Boolean DeleteRowsByFKGeneralLedger(int vintFK)
        {
            Boolean blnFunctionOutcome = true;
            DORVAVO.clsDALPayAdditionDeduction clsPayAdditionDeduction = new DORVAVO.clsDALPayAdditionDeduction();

            try
            {
                // execute data access layer method to delete rows
                blnFunctionOutcome = clsPayAdditionDeduction.DeleteByFKGeneralLedger(vintFK);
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
        /// DeleteRowsByFKDepartment	Deletes all rows from the PayAdditionDeduction table for a Department
        /// </summary>
        /// <param name="vintFK">Primary key on Department parameterised as Foreign Key>FK to PayAdditionDeduction</param>
        /// <returns>true if delete succeeds</returns>
        public Boolean DeleteRowsByFKDepartment(int vintFK)
        {
            Boolean blnFunctionOutcome = true;
            DORVAVO.clsDALPayAdditionDeduction clsPayAdditionDeduction = new DORVAVO.clsDALPayAdditionDeduction();

            try
            {
                // execute data access layer method to delete rows
                blnFunctionOutcome = clsPayAdditionDeduction.DeleteByFKDepartment(vintFK);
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
