/*
 * Handles rows that link a company to a regular-charge lookup entry. Each public method builds its
 * own data-access object, makes one call on it and returns that call's bool, rethrowing any
 * exception to the caller. The validated insert and update methods first run the table validator,
 * which adds its messages to the caller's list, and they reach the data-access object only when
 * validation passes; SaveRow instead chooses update or insert from the row's key. Overloads that
 * take a connection and transaction pass both straight through, and this class never commits,
 * rolls back or closes them.
 */
using DORVAVO;
using DORVAVO.Datasets.Standard;
using DORVAVO.Datasets.Extended;
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

namespace BRASAVEL
{
    //--------------------------------------------------------------------------------
    //--------------------------------------------------------------------------------
    //Class for the following:
    //1) Performs error handling between the BLL and PL
    //2) Calls the appropriate methods in the DAL
    //3) Performs validation specific to this table
    //4) Performs any calculations and other rules specific to this table
    //5) This table handles the crossreference between clsCompany and clsLURegularCharge


    public class clsCompanyRegularCharge
    {
        //--------------------------------------------------------------------------------
        public bool GetCompanyRegularChargeRow(int vintPK, ref dstCompanyRegularCharge.tblCompanyRegularChargeDataTable rdtCompanyRegularCharge)
        {
            // Starts true but is replaced by the data-access result, so the method returns false
            // only when SelectRow itself returns false.
            bool blnSuccess = true;
            // A new data-access object is created on every call, so no state is shared between
            // methods or between calls.
            clsDALCompanyRegularCharge objDALCompanyRegularCharge = new clsDALCompanyRegularCharge();
            try
            {
                // The table is passed by ref, so the data-access call can fill it or assign a
                // different table to the caller's variable; the caller reads the rows from it, not
                // from the return value.
                blnSuccess = objDALCompanyRegularCharge.SelectRow(vintPK, ref rdtCompanyRegularCharge);
            }
            catch (SqlException SQLexc)
            {
                // Both catch blocks rethrow, so a failure never reaches the return statement.
                // Callers get false only when the data-access layer reports failure, and an
                // exception in every other failure case.
                blnSuccess = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

        public bool GetCompanyRegularChargeRows(ref dstCompanyRegularCharge.tblCompanyRegularChargeDataTable rdtCompanyRegularCharge)
        {
            bool blnSuccess = true;
            clsDALCompanyRegularCharge objDALCompanyRegularCharge = new clsDALCompanyRegularCharge();
            try
            {
                // Same pattern as the single-row read, but no key or filter is passed.
                blnSuccess = objDALCompanyRegularCharge.SelectRows(ref rdtCompanyRegularCharge);
            }
            catch (SqlException SQLexc)
            {
                blnSuccess = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

        public bool DeleteCompanyRegularChargeRow(int vintPK)
        {
            bool blnSuccess = true;
            clsDALCompanyRegularCharge objDALCompanyRegularCharge = new clsDALCompanyRegularCharge();
            try
            {
                // Deletes by primary key. The result is whatever the data-access call reports;
                // this layer runs no validation or dependency check first.
                blnSuccess = objDALCompanyRegularCharge.DeleteRow(vintPK);
            }
            catch (SqlException SQLexc)
            {
                blnSuccess = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

        public bool DeleteCompanyRegularChargeRows()
        {
            bool blnSuccess = true;
            clsDALCompanyRegularCharge objDALCompanyRegularCharge = new clsDALCompanyRegularCharge();
            try
            {
                // Passes no key or filter, so this is the broadest delete in the class.
                blnSuccess = objDALCompanyRegularCharge.DeleteRows();
            }
            catch (SqlException SQLexc)
            {
                blnSuccess = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        //--------------------------------------------------------------------------------

        //--------------------------------------------------------------------------------
        //VALIDATED WRITE METHODS
        //--------------------------------------------------------------------------------
        public bool InsertRow(dstCompanyRegularCharge.tblCompanyRegularChargeRow vdrCompanyRegularCharge, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            //Validated insert row
            bool blnSuccess = true;
            clsDALCompanyRegularCharge objDALCompanyRegularCharge = new clsDALCompanyRegularCharge();
            // Validation runs before any database work. If the validator returns false, its
            // messages stay in rlsBLLMessage and the method returns false without calling
            // InsertRow.
            clsCompanyRegularChargeValidate objCompanyRegularChargeValidate = new clsCompanyRegularChargeValidate();

            try
            {
                if (objCompanyRegularChargeValidate.ValidateCompanyRegularCharge(vdrCompanyRegularCharge, ref rlsBLLMessage))
                {
                    // rintPKRowJustInserted is passed by ref so the new key can be handed back. It
                    // is left untouched when validation fails, because this call is then skipped.
                    blnSuccess = objDALCompanyRegularCharge.InsertRow(vdrCompanyRegularCharge, ref rintPKRowJustInserted);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException SQLexc)
            {
                blnSuccess = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

        public bool InsertRow(dstCompanyRegularCharge.tblCompanyRegularChargeRow vdrCompanyRegularCharge, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //Validated insert row
            bool blnSuccess = true;
            clsDALCompanyRegularCharge objDALCompanyRegularCharge = new clsDALCompanyRegularCharge();
            clsCompanyRegularChargeValidate objCompanyRegularChargeValidate = new clsCompanyRegularChargeValidate();

            try
            {
                if (objCompanyRegularChargeValidate.ValidateCompanyRegularCharge(vdrCompanyRegularCharge, ref rlsBLLMessage))
                {
                    // Same as the overload above, except that the caller's connection and
                    // transaction are passed by ref, so the insert runs on the caller's open
                    // connection within that caller's transaction.
                    blnSuccess = objDALCompanyRegularCharge.InsertRow(vdrCompanyRegularCharge, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException SQLexc)
            {
                blnSuccess = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

        public bool UpdateRow(dstCompanyRegularCharge.tblCompanyRegularChargeRow vdrCompanyRegularCharge, ref List<clsBLLMessage> rlsBLLMessage)
        {
            //Validated Update
            bool blnSuccess = true;
            clsDALCompanyRegularCharge objDALCompanyRegularCharge = new clsDALCompanyRegularCharge();
            clsCompanyRegularChargeValidate objCompanyRegularChargeValidate = new clsCompanyRegularChargeValidate();

            try
            {
                // Updates use the same validator as inserts, so a rule added to it applies to both
                // paths.
                if (objCompanyRegularChargeValidate.ValidateCompanyRegularCharge(vdrCompanyRegularCharge, ref rlsBLLMessage))
                {
                    blnSuccess = objDALCompanyRegularCharge.UpdateRow(vdrCompanyRegularCharge);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException SQLexc)
            {
                blnSuccess = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

        public bool UpdateRow(dstCompanyRegularCharge.tblCompanyRegularChargeRow vdrCompanyRegularCharge, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            //Validated Update
            bool blnSuccess = true;
            clsDALCompanyRegularCharge objDALCompanyRegularCharge = new clsDALCompanyRegularCharge();
            clsCompanyRegularChargeValidate objCompanyRegularChargeValidate = new clsCompanyRegularChargeValidate();

            try
            {
                if (objCompanyRegularChargeValidate.ValidateCompanyRegularCharge(vdrCompanyRegularCharge, ref rlsBLLMessage))
                {
                    // Same as the update above, using the caller's connection and transaction.
                    blnSuccess = objDALCompanyRegularCharge.UpdateRow(vdrCompanyRegularCharge, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (SqlException SQLexc)
            {
                blnSuccess = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

        public bool SaveRow(dstCompanyRegularCharge.tblCompanyRegularChargeRow vdrCompanyRegularCharge, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALCompanyRegularCharge objDALCompanyRegularCharge = new clsDALCompanyRegularCharge();
            try
            {
                // The key decides the path: a value above 0 means an existing row to update, and 0
                // or less means insert. For example, a row with key 12 is updated, while a row
                // with key 0 is inserted and its new key comes back in rintPKRowJustInserted.
                if (vdrCompanyRegularCharge.lngPKCompanyRegularCharge > 0)
                {
                    // Unlike the validated UpdateRow and InsertRow above, both branches here call
                    // the data-access object directly, with no call to the validator.
                    blnSuccess = objDALCompanyRegularCharge.UpdateRow(vdrCompanyRegularCharge);
                }
                else
                {
                    blnSuccess = objDALCompanyRegularCharge.InsertRow(vdrCompanyRegularCharge, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException SQLexc)
            {
                blnSuccess = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

        public bool SaveRow(dstCompanyRegularCharge.tblCompanyRegularChargeRow vdrCompanyRegularCharge, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALCompanyRegularCharge objDALCompanyRegularCharge = new clsDALCompanyRegularCharge();
            try
            {
                // Same key test as above, with the caller's connection and transaction passed to
                // whichever write is chosen.
                if (vdrCompanyRegularCharge.lngPKCompanyRegularCharge > 0)
                {
                    blnSuccess = objDALCompanyRegularCharge.UpdateRow(vdrCompanyRegularCharge, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = objDALCompanyRegularCharge.InsertRow(vdrCompanyRegularCharge, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException SQLexc)
            {
                blnSuccess = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

        //--------------------------------------------------------------------------------

        //--------------------------------------------------------------------------------
        //DEPENDECY LIST
        //--------------------------------------------------------------------------------
        public bool GetRowsByFKCompany(int vintFK, ref dstCompanyRegularCharge.tblCompanyRegularChargeDataTable rdtCompanyRegularCharge)
        {
            bool blnSuccess = true;
            clsDALCompanyRegularCharge objDALCompanyRegularCharge = new clsDALCompanyRegularCharge();
            try
            {
                // Selects by the company foreign key, and the matching rows land in the caller's
                // table.
                blnSuccess= objDALCompanyRegularCharge.SelectByFKCompany(vintFK, ref rdtCompanyRegularCharge);
            }
            catch (SqlException SQLexc)
            {
                blnSuccess = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

        public bool GetRowsByFKLURegularCharge(int vintFK, ref dstCompanyRegularCharge.tblCompanyRegularChargeDataTable rdtCompanyRegularCharge)
        {
            bool blnSuccess = true;
            clsDALCompanyRegularCharge objDALCompanyRegularCharge = new clsDALCompanyRegularCharge();
            try
            {
                // Selects by the regular-charge lookup foreign key, and results arrive through the
                // ref table as in the other reads.
                blnSuccess= objDALCompanyRegularCharge.SelectByFKLURegularCharge(vintFK, ref rdtCompanyRegularCharge);
            }
            catch (SqlException SQLexc)
            {
                blnSuccess = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnSuccess = true;
            clsDALCompanyRegularCharge objDALCompanyRegularCharge = new clsDALCompanyRegularCharge();
            try
            {
                // Deletes the link rows for one company. This layer passes on the data-access
                // result whether or not any rows matched.
                blnSuccess = objDALCompanyRegularCharge.DeleteByFKCompany(vintFK);
            }
            catch (SqlException SQLexc)
            {
                blnSuccess = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

        public bool DeleteRowsByFKLURegularCharge(int vintFK)
        {
            bool blnSuccess = true;
            clsDALCompanyRegularCharge objDALCompanyRegularCharge = new clsDALCompanyRegularCharge();
            try
            {
                // Deletes the link rows for one lookup entry, with the same pass-through of the
                // result.
                blnSuccess = objDALCompanyRegularCharge.DeleteByFKLURegularCharge(vintFK);
            }
            catch (SqlException SQLexc)
            {
                blnSuccess = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

        //--------------------------------------------------------------------------------
        //CUSTOM SELECTS
        //--------------------------------------------------------------------------------
        public bool GetCompanyRegularChargesByCompany(int vintFKCompany, ref dstxCompanyRegularChargesByCompany.spxSelectCompanyRegularChargesByCompanyDataTable rdtCompanyRegularCharge)
        {
            bool blnSuccess = true;
            clsDALCompanyRegularCharge objDALCompanyRegularCharge = new clsDALCompanyRegularCharge();
            try
            {
                // Fills an extended dataset table rather than the standard one, so the columns the
                // caller reads follow that custom select's result shape.
                blnSuccess = objDALCompanyRegularCharge.SelectCompanyRegularChargesByCompany(vintFKCompany, ref rdtCompanyRegularCharge);
            }
            catch (SqlException SQLexc)
            {
                blnSuccess = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }

        public bool GetCompanyRegularChargesByCompanyAndName(int vintFKCompany, string vstrName, ref dstxCompanyRegularChargesByCompanyAndName.spxSelectCompanyRegularChargesByCompanyAndNameDataTable rdtCompanyRegularCharge)
        {
            bool blnSuccess = true;
            clsDALCompanyRegularCharge objDALCompanyRegularCharge = new clsDALCompanyRegularCharge();
            try
            {
                // Filters by both company and name. vstrName is passed on unchanged, with no null
                // or empty check in this layer.
                blnSuccess = objDALCompanyRegularCharge.SelectCompanyRegularChargesByCompanyAndName(vintFKCompany, vstrName, ref rdtCompanyRegularCharge);
            }
            catch (SqlException SQLexc)
            {
                blnSuccess = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        //--------------------------------------------------------------------------------

        //--------------------------------------------------------------------------------
        //CUSTOM METHODS
        //--------------------------------------------------------------------------------
        public bool CreateRegularChargeForPayrollService(int vlngPKCompany, string strChargeName)
        {
            // Returns false, not an exception, when the company key or name fails the entry test
            // or the lookup reports failure.
            bool blnSuccess = true;
            // A second instance of this class is created to call SaveRow. Instances hold no state,
            // so this behaves the same as calling SaveRow on the current object.
            clsCompanyRegularCharge objclsCompanyRegularCharge = new clsCompanyRegularCharge();
            dstCompanyRegularCharge.tblCompanyRegularChargeDataTable dtXTab = new dstCompanyRegularCharge.tblCompanyRegularChargeDataTable();
            // NewRow gives a row with the table's schema but does not add it to the table; only
            // the row itself is passed to SaveRow.
            dstCompanyRegularCharge.tblCompanyRegularChargeRow drXTab = (dstCompanyRegularCharge.tblCompanyRegularChargeRow)dtXTab.NewRow();

            clsLURegularCharge objclsLURegularCharge = new clsLURegularCharge();
            dstLURegularCharge.tblLURegularChargeDataTable dtLU = new dstLURegularCharge.tblLURegularChargeDataTable();
            dstLURegularCharge.tblLURegularChargeRow drLU;

            int lngPKJustInserted = 0;
            List<clsBLLMessage> lsBLLMessage = new List<clsBLLMessage>();
            try
            {
                // The non-short-circuit & evaluates both tests, and since neither has side effects
                // the outcome matches &&. A null name passes the != "" test and goes on to the
                // lookup, while an empty name or a key of 0 or less returns false.
                if (vlngPKCompany > 0 & strChargeName != "")
                {
                    // The lookup must report success before its first row is read; that row
                    // supplies the lookup key for the new link.
                    if (objclsLURegularCharge.GetLURegularChargeByName(strChargeName, ref dtLU))
                    {
                        drLU = (dstLURegularCharge.tblLURegularChargeRow)dtLU.Rows[0];
                        drXTab.lngFKCompany = vlngPKCompany;
                        drXTab.lngFKLURegularCharge = drLU.lngPKLURegularCharge;
                        // Every row this method creates gets the fixed amount type 3.
                        drXTab.lngenmAmountType = 3;
                        // SaveRow chooses insert or update from the new row's key. For example,
                        // company 5 with a charge name the lookup finds produces one link row for
                        // company 5, that charge's lookup key and amount type 3.
                        blnSuccess = objclsCompanyRegularCharge.SaveRow(drXTab, ref lngPKJustInserted, ref lsBLLMessage);
                    }
                    else
                    {
                        blnSuccess = false;
                    }
                }
                else
                {
                    blnSuccess = false;
                }
            }
            catch (Exception exc)
            {
                // Any failure, including one from the lookup or from SaveRow, is rethrown rather
                // than turned into false.
                throw exc;
            }
            return blnSuccess;
        }

    }
}
