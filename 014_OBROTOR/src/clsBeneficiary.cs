using System;
using DORVAVO;
using DORVAVO.Datasets.Standard;
using System.Data.SqlClient;
using System.Collections.Generic;
using BRASAVEL;

namespace BRASAVEL
{
    /// <summary>
    /// Business-layer wrapper over clsDALBeneficiary. Each method builds its own data-layer object,
    /// so no state is kept between calls. Exceptions from the data layer are rethrown to the
    /// caller. A false return means only that the data layer or the validator reported failure.
    /// </summary>
    public class clsBeneficiary
    {
        /* This procedure reads the database and retrieves the
         * Beneficiary rows with the passed beneficiary name
         * PARAMS:- beneficiary name, reference to client dataset */
        public bool GetBeneficiaryByBeneficiary(string strBeneficiary, ref dstBeneficiary.tblBeneficiaryDataTable rdtBeneficiary)
        {
            // return result of operation
            bool blnSuccess = true;
            // initialise data layer
            clsDALBeneficiary clsDALBeneficiary = new clsDALBeneficiary();

            // blnSuccess takes whatever the data layer returns. The caller's table is filled
            // through the ref parameter, so the caller owns the rows once the call completes.
            try
            {
                // pass reference of DataSet to get Beneficiary Names populated
                blnSuccess = clsDALBeneficiary.SelectBeneficiaryByBeneficiary(strBeneficiary, ref rdtBeneficiary);
            }
            catch (SqlException SQLexc)
            {
                // This assignment has no effect on the result, because the throw that follows
                // leaves the method before the return.
                blnSuccess = false;

                // apply exception policy to propagating exception
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;

                // apply exception policy to propagating exception
                throw exc;
            }

            // return result 
            return blnSuccess;
        }

        /// <summary>
        /// Returns the PK of the first row matching the passed beneficiary name, or 0 when the
        /// lookup reports failure. When several beneficiaries share a name, the first row in the
        /// table wins, so the result depends on the order the data layer returns rows in.
        /// </summary>
        public int GetBeneficiaryPKByBeneficiaryName(string vstrBeneficiary)
        {

            try
            {
                // A fresh clsBeneficiary is used instead of this instance. That makes no
                // difference to the result, because the class holds no state.
                clsBeneficiary myBen = new clsBeneficiary();
                // A new, empty table is passed, so the rows read here cannot mix with rows from
                // any other call.
                dstBeneficiary.tblBeneficiaryDataTable ldtbl = new dstBeneficiary.tblBeneficiaryDataTable();
                if (myBen.GetBeneficiaryByBeneficiary(vstrBeneficiary, ref ldtbl))
                {
                    // Rows[0] assumes at least one row came back. If the lookup reports success
                    // with an empty table, indexing throws, and the catch below rethrows it.
                    dstBeneficiary.tblBeneficiaryRow ldr = (dstBeneficiary.tblBeneficiaryRow)ldtbl.Rows[0];
                    // 0 is the "not found" value on the else branch. Callers cannot tell it apart
                    // from a real PK of 0, so the code treats PKs as positive. SaveRow relies on
                    // the same rule.
                    return ldr.lngPKBeneficiary;
                }
                else return 0;
            }
            catch (SqlException SQLexc)
            {
                // SqlException is caught separately only to be rethrown. Callers see the same
                // exception type that a call without this catch would give them.
                throw SQLexc;
            }
            catch (Exception exc)
            {
                throw exc;
            }
        }


        // retrieves the beneficiary linked to the passed pay PK
        public bool GetBeneficiaryByPKPay(int vintPKPay, ref dstBeneficiary.tblBeneficiaryDataTable rdtBeneficiary)
        {
            // Unlike the other wrappers, this one names the data-layer class through its full
            // namespace. It is the same clsDALBeneficiary type imported by the using directive.
            bool blnSuccess = true;
            DORVAVO.clsDALBeneficiary clsDALBeneficiary = new DORVAVO.clsDALBeneficiary();

            try
            {
                // The pay PK selects the beneficiary linked to that pay record. The rows land in
                // the caller's table through the ref parameter.
                blnSuccess = clsDALBeneficiary.SelectBeneficiaryByPKPay(vintPKPay, ref rdtBeneficiary);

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


        /// <summary>
        /// Use to determine whether the beneficiary's beneficiary type
        /// has blnPensionSync set
        /// </summary>
        /// <param name="vintPKBeneficiary"></param>
        /// <returns></returns>
        public bool IsPensionSyncBeneficiary(int vintPKBeneficiary)
        {
            // Starts false, so every path that does not reach the flag check answers "not
            // pension-synced". That covers a missing beneficiary, a missing type and a lookup
            // failure.
            bool blnResult = false;
            // Scratch tables are local, so repeated calls never see rows from an earlier lookup.
            dstBeneficiary.tblBeneficiaryDataTable ldtbl = new dstBeneficiary.tblBeneficiaryDataTable();
            dstBeneficiaryType.tblBeneficiaryTypeDataTable ldtblTyp = new dstBeneficiaryType.tblBeneficiaryTypeDataTable();
            clsBeneficiaryType lclsTyp = new clsBeneficiaryType();

            try
            {

                // Two lookups run in order: first the beneficiary row, then its type through
                // lngFKBeneficiaryType. The type cannot be read before the beneficiary's foreign
                // key is known.
                if (this.GetBeneficiaryRow(vintPKBeneficiary, ref ldtbl))
                {
                    // check whether the beneficiary type is flagged for pension sync
                    if (lclsTyp.GetBeneficiaryTypeRow(ldtbl[0].lngFKBeneficiaryType, ref ldtblTyp))
                    {
                        // ldtbl[0] and ldtblTyp[0] both assume the lookup that returned true also
                        // filled at least one row. An empty table here throws instead of returning
                        // false.
                        if (ldtblTyp[0].blnPensionSync)
                        {
                            // Only a true blnPensionSync on the type row sets the result. The
                            // beneficiary's own blnPensions field is not consulted.
                            blnResult = true;
                        }
                    }

                }
            }
            catch (Exception exc)
            {
                // Any failure during either lookup is rethrown rather than reported as false.
                // Callers therefore get an exception, not a "not synced" answer, when the database
                // cannot be read.
                throw exc;
            }

            return blnResult;
        }

        // returns the PK of the beneficiary with the passed WPK
        public static int GetBeneficiaryPKFromWPK(int lngWPKBeneficiary)
        {
            // 0 is returned when no beneficiary carries the passed WPK, matching the "not found"
            // value of GetBeneficiaryPKByBeneficiaryName.
            int intPKBeneficiary = 0;
            // This method is static, so it creates its own instance and table. It can be called
            // without a clsBeneficiary object.
            dstBeneficiary.tblBeneficiaryDataTable ldtbl = new dstBeneficiary.tblBeneficiaryDataTable();
            clsBeneficiary lclsBen = new clsBeneficiary();
            try
            {
                // When several rows share the WPK, the first returned row supplies the PK.
                if (lclsBen.GetRowsByWPKBeneficiary(lngWPKBeneficiary, ref ldtbl))
                {
                    // Indexing row 0 assumes a successful lookup returned at least one row.
                    intPKBeneficiary = ldtbl[0].lngPKBeneficiary;
                }
            }
            catch (SqlException SQLexc)
            {
                // Exceptions pass through unchanged in type, so callers can still catch
                // SqlException specifically.
                throw SQLexc;
            }
            catch (Exception exc)
            {
                throw exc;
            }

            return intPKBeneficiary;
        }

        /* This procedure sets default values for the fields in the 
         * row passed as a reference
         * PARAMS:- reference to datarow to set defaults
         * RETURN VALUES: Success or failure */
        public bool SetRowDefaults(ref dstBeneficiary.tblBeneficiaryRow rdrBeneficiary)
        {
            // success flag
            bool blnSuccess = true;
            // Only field assignments run inside this try. The SqlException branch is kept for the
            // same shape as the other methods.
            try
            {
                // set defaults in the ref row
                rdrBeneficiary.lngFKBankAccount = 0;
                // blnPensions defaults to false. A new beneficiary is therefore not a pension
                // beneficiary until a caller sets it.
                rdrBeneficiary.blnPensions = false;
                // Empty strings rather than DBNull are set for every text column. This keeps the
                // typed row's string properties readable without a null check after defaulting.
                rdrBeneficiary.strBeneficiary = "";
                rdrBeneficiary.strAddress1 = "";
                rdrBeneficiary.strAddress2 = "";
                rdrBeneficiary.strAddress3 = "";
                rdrBeneficiary.strAddress4 = "";
                rdrBeneficiary.strPostcode = "";
                rdrBeneficiary.strPhoneNumber = "";
                rdrBeneficiary.strEmail = "";
                // Only rows a caller flags explicitly become the default record.
                rdrBeneficiary.blnDefaultRecord = false;
                // The NOW and NEST scheme fields start empty. A beneficiary that is not a pension
                // provider keeps them empty.
                rdrBeneficiary.strNOWScheme = "";
                rdrBeneficiary.strNOWSchemeCategory = "";
                rdrBeneficiary.strNOWPayPointCode = "";
                rdrBeneficiary.strNOWEmployerIdentifier = "";
                rdrBeneficiary.strNOWSchemeIndicator = "";
                rdrBeneficiary.strNESTEmployerRef = "";
                // 0 means no beneficiary type is chosen yet. IsPensionSyncBeneficiary will look up
                // type 0 for such a row.
                rdrBeneficiary.lngFKBeneficiaryType = 0;

                // A WPK of 0 marks the row as not yet linked. GetBeneficiaryPKFromWPK with 0 would
                // match every row left at this default.
                rdrBeneficiary.lngWPKBeneficiary = 0;
                // Portal row status starts at enum value 0, and blnLocked starts false, so a new
                // row is editable.
                rdrBeneficiary.lngenmPortalRowStatus = 0;
                rdrBeneficiary.blnLocked = false;

            }
            catch (SqlException SQLexc)
            {
                // blnSuccess is never read after this point, because the throw exits first. The
                // method's only observable failure is the exception.
                blnSuccess = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }

            // return result of operation
            return blnSuccess;
        }

        /* This procedure reads the database and retrieves the
         * row with the passed PK identifier
         * PARAMS:- reference to client dataset PK of row to retrieve */
        public bool GetBeneficiaryRow(int vintPK, ref dstBeneficiary.tblBeneficiaryDataTable rdtBeneficiary)
        {
            // return result of operation
            bool blnSuccess = true;
            // initialise data layer
            clsDALBeneficiary clsDALBeneficiary = new clsDALBeneficiary();

            // The PK is passed straight through. Values of 0 or below are not rejected here, so
            // their outcome depends on the data layer.
            try
            {
                // pass reference of DataSet to get Beneficiary populated
                blnSuccess = clsDALBeneficiary.SelectRow(vintPK, ref rdtBeneficiary);
            }
            catch (SqlException SQLexc)
            {
                blnSuccess = false;

                // apply exception policy to propagating exception
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;

                // apply exception policy to propagating exception
                throw exc;
            }

            // return result 
            return blnSuccess;
        }
        /* This procedure reads the database and retrieves the
         * whole Beneficiary Table
         * PARAMS:- reference to client dataset */
        public bool GetBeneficiaryRows(ref dstBeneficiary.tblBeneficiaryDataTable rdtBeneficiary)
        {
            // return result of operation
            bool blnSuccess = true;
            // initialise data layer
            clsDALBeneficiary clsDALBeneficiary = new clsDALBeneficiary();

            // Reads every beneficiary into the caller's table. Nothing here limits how many rows
            // come back.
            try
            {
                // pass reference of DataSet to get Beneficiary populated
                blnSuccess = clsDALBeneficiary.SelectRows(ref rdtBeneficiary);
            }
            catch (SqlException SQLexc)
            {
                blnSuccess = false;

                // apply exception policy to propagating exception
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;

                // apply exception policy to propagating exception
                throw exc;
            }

            // return result 
            return blnSuccess;
        }

        /* This procedure deletes a row in Beneficiary on the database, 
         * based on the PK passed into the procedure
         * PARAMS:- PK of row to delete */
        public bool DeleteBeneficiaryRow(int vintPK)
        {
            // return result of operation
            bool blnSuccess = true;
            // initialise data layer
            clsDALBeneficiary clsDALBeneficiary = new clsDALBeneficiary();

            // Deletes by PK with no validation step. Unlike insert and update, deletes never add
            // messages to a message list.
            try
            {
                // pass PK to delete row in Beneficiary
                blnSuccess = clsDALBeneficiary.DeleteRow(vintPK);
            }
            catch (SqlException SQLexc)
            {
                blnSuccess = false;

                // apply exception policy to propagating exception
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;

                // apply exception policy to propagating exception
                throw exc;
            }

            // return result 
            return blnSuccess;
        }
        /* This procedure deletes all rows in
         * Beneficiary on the database
         * PARAMS: */
        public bool DeleteBeneficiaryRows()
        {
            // return result of operation
            bool blnSuccess = true;
            // initialise data layer
            clsDALBeneficiary clsDALBeneficiary = new clsDALBeneficiary();

            // Removes every beneficiary row in one call, with no filter and no confirmation in
            // this layer.
            try
            {
                // delete all rows in the Beneficiary 
                // table
                blnSuccess = clsDALBeneficiary.DeleteRows();
            }
            catch (SqlException SQLexc)
            {
                blnSuccess = false;

                // apply exception policy to propagating exception
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;

                // apply exception policy to propagating exception
                throw exc;
            }

            // return result 
            return blnSuccess;
        }

        /* This procedure inserts a row into Beneficiary on the database, 
         * from the datarow passed into the function 
         * PARAMS:- datarow to insert, MESSAGE REF OBJECT to return messages */
        public bool InsertRow(dstBeneficiary.tblBeneficiaryRow vdrBeneficiary, /* out */ ref int rintPKRowJustInserted /* put */, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // SUCCESS FLAG
            bool blnSuccess = true;
            // instantiate data layer
            clsDALBeneficiary clsDALBeneficiary = new clsDALBeneficiary();
            // instantiate validation layer
            clsBeneficiaryValidate clsBeneficiaryValidate = new clsBeneficiaryValidate();

            // Validation always runs before the data layer is touched. When ValidateBeneficiary
            // returns false, nothing is inserted and rintPKRowJustInserted keeps the value the
            // caller passed in.
            try
            {
                // pass datarow to VALIDATE business rules
                if (clsBeneficiaryValidate.ValidateBeneficiary(vdrBeneficiary, ref rlsBLLMessage))
                {
                    // pass datarow to insert into Beneficiary
                    blnSuccess = clsDALBeneficiary.InsertRow(vdrBeneficiary, ref rintPKRowJustInserted);
                }
                else
                {
                    // A validation failure returns false without throwing. The reasons are in
                    // rlsBLLMessage, so callers must read that list to learn why.
                    blnSuccess = false;
                }
            }
            catch (SqlException SQLexc)
            {
                blnSuccess = false;

                // apply exception policy to propagating exception
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;

                // apply exception policy to propagating exception
                throw exc;
            }
            // return SUCCESS FLAG
            return blnSuccess;
        }
        /* This procedure inserts a row into Beneficiary on the database, 
         * from the datarow passed into the function 
         * PARAMS:- datarow to insert */
        public bool InsertRow(dstBeneficiary.tblBeneficiaryRow vdrBeneficiary, /* out */ ref int rintPKRowJustInserted /* put */, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // SUCCESS FLAG
            bool blnSuccess = true;
            // instantiate data layer
            clsDALBeneficiary clsDALBeneficiary = new clsDALBeneficiary();
            // instantiate validation layer
            clsBeneficiaryValidate clsBeneficiaryValidate = new clsBeneficiaryValidate();

            // Same rule as the plain insert, but the write joins the caller's connection and
            // transaction. Committing or rolling back stays with the caller, so a false return
            // leaves the transaction open.
            try
            {
                // pass datarow to VALIDATE business rules
                if (clsBeneficiaryValidate.ValidateBeneficiary(vdrBeneficiary, ref rlsBLLMessage))
                {
                    // pass datarow to insert into Beneficiary
                    blnSuccess = clsDALBeneficiary.InsertRow(vdrBeneficiary, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    // No rollback is done here on validation failure. The caller decides what
                    // happens to the shared transaction.
                    blnSuccess = false;
                }
            }
            catch (SqlException SQLexc)
            {
                blnSuccess = false;

                // apply exception policy to propagating exception
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;

                // apply exception policy to propagating exception
                throw exc;
            }
            // return SUCCESS FLAG
            return blnSuccess;
        }

        /* This procedure updates a row in Beneficiary on the database, 
         * from the datarow passed into the function*/
        public bool UpdateRow(dstBeneficiary.tblBeneficiaryRow vdrBeneficiary, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // SUCCESS FLAG
            bool blnSuccess = true;
            // instantiate data layer
            clsDALBeneficiary clsDALBeneficiary = new clsDALBeneficiary();
            // instantiate validation layer
            clsBeneficiaryValidate clsBeneficiaryValidate = new clsBeneficiaryValidate();

            // Validation is the same as for insert. A row that fails validation is not written and
            // false is returned.
            try
            {
                // pass datarow to VALIDATE business rules
                if (clsBeneficiaryValidate.ValidateBeneficiary(vdrBeneficiary, ref rlsBLLMessage))
                {
                    // pass datarow to update into Beneficiary
                    blnSuccess = clsDALBeneficiary.UpdateRow(vdrBeneficiary);
                }
                else
                {
                    // False here comes from validation. A false from the data layer itself arrives
                    // through the assignment above instead.
                    blnSuccess = false;
                }
            }
            catch (SqlException SQLexc)
            {
                blnSuccess = false;

                // apply exception policy to propagating exception
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;

                // apply exception policy to propagating exception
                throw exc;
            }
            // return SUCCESS FLAG
            return blnSuccess;
        }
        /* This procedure updates a row in Beneficiary on the database, 
         * from the datarow passed into the function*/
        public bool UpdateRow(dstBeneficiary.tblBeneficiaryRow vdrBeneficiary, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // SUCCESS FLAG
            bool blnSuccess = true;
            // instantiate data layer
            clsDALBeneficiary clsDALBeneficiary = new clsDALBeneficiary();
            // instantiate validation layer
            clsBeneficiaryValidate clsBeneficiaryValidate = new clsBeneficiaryValidate();

            // The update runs inside the caller's transaction. The connection and transaction are
            // passed by reference so the data layer uses the caller's objects.
            try
            {
                // pass datarow to VALIDATE business rules
                if (clsBeneficiaryValidate.ValidateBeneficiary(vdrBeneficiary, ref rlsBLLMessage))
                {
                    // pass datarow to update into Beneficiary
                    blnSuccess = clsDALBeneficiary.UpdateRow(vdrBeneficiary, ref rcnn, ref rtrn);
                }
                else
                {
                    // The shared transaction is left untouched on validation failure.
                    blnSuccess = false;
                }
            }
            catch (SqlException SQLexc)
            {
                blnSuccess = false;

                // apply exception policy to propagating exception
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;

                // apply exception policy to propagating exception
                throw exc;
            }
            // return SUCCESS FLAG
            return blnSuccess;
        }


        /* This procedure inserts or updates a row in Beneficiary on the database, 
         * from the datarow passed into the function*/
        public bool SaveRow(dstBeneficiary.tblBeneficiaryRow vdrBeneficiary, /* out */ ref int rintPKRowJustInserted /* PUT */, ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Dispatches on the PK. A PK above 0 means the row already exists and is updated. A PK
            // of 0 or below means a new row is inserted and its PK is returned through
            // rintPKRowJustInserted.
            bool blnSuccess = true;
            // rintPKRowJustInserted is only written on the insert branch. After an update it still
            // holds whatever the caller passed in.
            try
            {

                // if there is already an identifier used for the ldr then update otherwise save new
                if (vdrBeneficiary.lngPKBeneficiary > 0)
                {
                    // pass ldr to UpdateRow
                    blnSuccess = this.UpdateRow(vdrBeneficiary, ref rlsBLLMessage);
                }
                else
                {
                    // pass ldr to InsertRow to get newly defined PK
                    blnSuccess = this.InsertRow(vdrBeneficiary, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (SqlException SQLexc)
            {
                // The branches' own exceptions reach this catch and are rethrown once more.
                blnSuccess = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }

            // return SUCCESS FLAG
            return blnSuccess;
        }

        /* This procedure inserts or updates a row in Beneficiary on the database, 
         * from the datarow passed into the function*/
        public bool SaveRow(dstBeneficiary.tblBeneficiaryRow vdrBeneficiary, /* out */ ref int rintPKRowJustInserted /* PUT */, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            // SUCCESS FLAG
            bool blnSuccess = true;
            // The dispatch rule is the same as in the non-transactional SaveRow. Both branches
            // receive the caller's connection and transaction, so an insert and an update from one
            // caller can share one commit.
            try
            {
                // if there is already an identifier used for the ldr then update otherwise save new
                if (vdrBeneficiary.lngPKBeneficiary > 0)
                {
                    // pass ldr to UpdateRow
                    blnSuccess = this.UpdateRow(vdrBeneficiary, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    // pass ldr to InsertRow to get newly defined PK
                    blnSuccess = this.InsertRow(vdrBeneficiary, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException SQLexc)
            {
                // The transaction is not rolled back here. That is left to whoever owns rcnn and
                // rtrn.
                blnSuccess = false;
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }

            // return SUCCESS FLAG
            return blnSuccess;
        }

        /* This procedure reads the database and retrieves the
         * rows with the foreign key passed
         * PARAMS:- reference to client dataset, FK of rows to retrieve */
        public bool GetRowsByFKBankAccount(int vintFK, ref dstBeneficiary.tblBeneficiaryDataTable rdtBeneficiary)
        {
            // return result of operation
            bool blnSuccess = true;
            // initialise data layer
            clsDALBeneficiary clsDALBeneficiary = new clsDALBeneficiary();

            // Returns the beneficiaries linked to one bank account. When none match, success comes
            // from the data layer and the table stays as the data layer leaves it.
            try
            {
                // pass reference of DataSet to get Beneficiary populated
                blnSuccess = clsDALBeneficiary.SelectByFKBankAccount(vintFK, ref rdtBeneficiary);
            }
            catch (SqlException SQLexc)
            {
                blnSuccess = false;

                // apply exception policy to propagating exception
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;

                // apply exception policy to propagating exception
                throw exc;
            }

            // return result 
            return blnSuccess;
        }
        /* This procedure reads the database and retrieves the
         * rows with the foreign key passed
         * PARAMS:- reference to client dataset, FK of rows to retrieve */
        public bool GetRowsByFKBeneficiaryType(int vintFK, ref dstBeneficiary.tblBeneficiaryDataTable rdtBeneficiary)
        {
            // return result of operation
            bool blnSuccess = true;
            // initialise data layer
            clsDALBeneficiary clsDALBeneficiary = new clsDALBeneficiary();

            // Reads beneficiaries by type FK. The rows come from the same source the pension-sync
            // check reads when it resolves a type.
            try
            {
                // pass reference of DataSet to get Beneficiary populated
                blnSuccess = clsDALBeneficiary.SelectByFKBeneficiaryType(vintFK, ref rdtBeneficiary);
            }
            catch (SqlException SQLexc)
            {
                blnSuccess = false;

                // apply exception policy to propagating exception
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;

                // apply exception policy to propagating exception
                throw exc;
            }

            // return result 
            return blnSuccess;
        }

        /* This procedure reads the database and retrieves the
         * rows with the enum passed
         * PARAMS:- reference to client dataset, enum of rows to retrieve */
        public bool GetRowsByEnumPortalRowStatus(int venm, ref dstBeneficiary.tblBeneficiaryDataTable rdtBeneficiary)
        {
            // return result of operation
            bool blnSuccess = true;
            // initialise data layer
            clsDALBeneficiary clsDALBeneficiary = new clsDALBeneficiary();

            // venm is the integer value of the portal row status, matching lngenmPortalRowStatus.
            // It is not checked against a defined range here.
            try
            {
                // pass reference of DataSet to get Beneficiary populated
                blnSuccess = clsDALBeneficiary.SelectByEnumPortalRowStatus(venm, ref rdtBeneficiary);
            }
            catch (SqlException SQLexc)
            {
                blnSuccess = false;

                // apply exception policy to propagating exception
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;

                // apply exception policy to propagating exception
                throw exc;
            }

            // return result 
            return blnSuccess;
        }

        /// <summary>
        /// Returns the rows whose lngWPKBeneficiary equals vlngWPK. This lookup backs
        /// GetBeneficiaryPKFromWPK.
        /// </summary>
        public bool GetRowsByWPKBeneficiary(int vlngWPK, ref dstBeneficiary.tblBeneficiaryDataTable rdtBeneficiary)
        {
            // return result of operation
            bool blnSuccess = true;
            // initialise data layer
            clsDALBeneficiary clsDALBeneficiary = new clsDALBeneficiary();

            // The WPK is passed through without checks. A WPK of 0 matches rows still holding the
            // SetRowDefaults value.
            try
            {
                // pass reference of DataSet to get Beneficiary populated
                blnSuccess = clsDALBeneficiary.SelectByWPKBeneficiary(vlngWPK, ref rdtBeneficiary);
            }
            catch (SqlException SQLexc)
            {
                blnSuccess = false;

                // apply exception policy to propagating exception
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;

                // apply exception policy to propagating exception
                throw exc;
            }

            // return result 
            return blnSuccess;
        }

        /* This procedure deletes the rows on the database
         * with the foreign key passed
         * PARAMS:- FK of rows to delete */
        public bool DeleteRowsByFKBankAccount(int vintFK)
        {
            // return result of operation
            bool blnSuccess = true;
            // initialise data layer
            clsDALBeneficiary clsDALBeneficiary = new clsDALBeneficiary();

            // Deletes every beneficiary linked to the bank account in one call.
            try
            {
                // pass FK to delete Beneficiary rows
                blnSuccess = clsDALBeneficiary.DeleteByFKBankAccount(vintFK);
            }
            catch (SqlException SQLexc)
            {
                blnSuccess = false;
                // apply exception policy to propagating exception
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;

                // apply exception policy to propagating exception
                throw exc;
            }

            // return result 
            return blnSuccess;
        }
        /* This procedure deletes the rows on the database
         * with the foreign key passed
         * PARAMS:- FK of rows to delete */
        public bool DeleteRowsByFKBeneficiaryType(int vintFK)
        {
            // return result of operation
            bool blnSuccess = true;
            // initialise data layer
            clsDALBeneficiary clsDALBeneficiary = new clsDALBeneficiary();

            // Deletes every beneficiary of the given type. Rows that IsPensionSyncBeneficiary
            // would have resolved through this type go with it.
            try
            {
                // pass FK to delete Beneficiary rows
                blnSuccess = clsDALBeneficiary.DeleteByFKBeneficiaryType(vintFK);
            }
            catch (SqlException SQLexc)
            {
                blnSuccess = false;
                // apply exception policy to propagating exception
                throw SQLexc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;

                // apply exception policy to propagating exception
                throw exc;
            }

            // return result 
            return blnSuccess;
        }
    }
}
