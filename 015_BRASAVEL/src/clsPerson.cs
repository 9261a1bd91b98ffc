/*
 * Business-layer operations on person rows. Each method builds its own clsDALPerson, and for
 * writes a clsPersonValidate, forwards the call and returns the data-access result as a bool.
 * InsertRow and UpdateRow validate the row first and reach the database only if validation passes,
 * with rlsBLLMessage handed to the validator. Overloads that take rcnn and rtrn pass the caller's
 * connection and transaction down, so several writes can share one unit of work. The contact
 * methods open their own connection and transaction, then pair a person write with contact-type
 * writes through clsContactType, committing or rolling back by the outcome of each step.
 */
namespace BRASAVEL
{
    using System;
    using System.Data.SqlClient;
    using System.Collections.Generic;
    using DORVAVO.Datasets.Standard;
    using DORVAVO.Datasets.Extended;
    using DORVAVO;
    using GalneRen.Generic;
    using Enums = GalneRen.Generic.Enums;

    /// <summary>
    /// Declares no fields, so nothing is shared between calls and an instance can be created per
    /// use, as the contact methods below do with a fresh clsPerson.
    /// </summary>
    public class clsPerson
    {
        #region "methods"
        /// <summary>
        /// This selects a row from the person table.
        /// </summary>
        public bool GetPersonRow(int vintPK, ref dstPerson.tblPersonDataTable rdtPerson)
        {
            // The true start value is overwritten by the data-access result on the normal path, so
            // the returned bool is whatever SelectRow reports.
            bool success = true;
            // A new data-access object per call means each method is independent and can be called
            // in any order.
            clsDALPerson clsDALPerson = new clsDALPerson();

            try
            {
                // vintPK and rdtPerson go straight to the data-access layer, which decides both
                // the result and what rdtPerson holds afterwards.
                success = clsDALPerson.SelectRow(vintPK, ref rdtPerson);
            }
            catch (SqlException exc)
            {
                success = false;
                // Both catch blocks rethrow, so when the call throws, the caller gets the
                // exception and never a false return; the assignment above it never reaches the
                // caller.
                throw exc;
            }
            catch (Exception exc)
            {
                success = false;
                throw exc;
            }

            return success;
        }

        /// <summary>
        /// This selects all rows from the person table.
        /// </summary>
        public bool GetPersonRows(ref dstPerson.tblPersonDataTable rdtPerson)
        {
            bool success = true;
            clsDALPerson clsDALPerson = new clsDALPerson();

            try
            {
                // No key or filter is passed, so the selection is whatever SelectRows returns for
                // the whole table into rdtPerson.
                success = clsDALPerson.SelectRows(ref rdtPerson);
            }
            catch (SqlException exc)
            {
                success = false;
                throw exc;
            }
            catch (Exception exc)
            {
                success = false;
                throw exc;
            }

            return success;
        }

        /// <summary>
        /// This deletes a row from the person table.
        /// </summary>
        public bool DeletePersonRow(int vintPK)
        {
            bool success = true;
            clsDALPerson clsDALPerson = new clsDALPerson();

            try
            {
                // Only the primary key is given; the bool reports the data-access outcome, and a
                // database error surfaces as a rethrown SqlException.
                success = clsDALPerson.DeleteRow(vintPK);
            }
            catch (SqlException exc)
            {
                success = false;
                throw exc;
            }
            catch (Exception exc)
            {
                success = false;
                throw exc;
            }

            return success;
        }

        /// <summary>
        /// This deletes all rows from the person table.
        /// </summary>
        public bool DeletePersonRows()
        {
            bool success = true;
            clsDALPerson clsDALPerson = new clsDALPerson();

            try
            {
                // Called with no argument at all, so there is no key to narrow the delete.
                success = clsDALPerson.DeleteRows();
            }
            catch (SqlException exc)
            {
                success = false;
                throw exc;
            }
            catch (Exception exc)
            {
                success = false;
                throw exc;
            }

            return success;
        }

        /// <summary>
        /// This inserts a new row into the database
        /// </summary>
        public bool InsertRow(dstPerson.tblPersonRow vdrPerson, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool success = true;
            clsDALPerson clsDALPerson = new clsDALPerson();
            clsPersonValidate clsPersonValidate = new clsPersonValidate();

            try
            {
                // Validation gates the write: if ValidatePerson returns false, no database call is
                // made, rintPKRowJustInserted keeps the caller's value and the method returns
                // false.
                if (clsPersonValidate.ValidatePerson(vdrPerson, ref rlsBLLMessage))
                {
                    // On success the key of the new row comes back through rintPKRowJustInserted,
                    // for example 0 going in and the new identity value coming out.
                    success = clsDALPerson.InsertRow(vdrPerson, ref rintPKRowJustInserted);
                }
                else
                {
                    success = false;
                }       

            }
            catch (SqlException exc)
            {
                success = false;
                throw exc;
            }
            catch (Exception exc)
            {
                success = false;
                throw exc;
            }

            return success;
        }

        /// <summary>
        /// This inserts a new row into the database
        /// </summary>
        public bool InsertRow(dstPerson.tblPersonRow vdrPerson, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool success = true;
            clsDALPerson clsDALPerson = new clsDALPerson();
            clsPersonValidate clsPersonValidate = new clsPersonValidate();

            try
            {
                if (clsPersonValidate.ValidatePerson(vdrPerson, ref rlsBLLMessage))
                {
                    // The insert runs on the caller's rcnn and rtrn; this method neither commits
                    // nor rolls back, so ending the transaction is left to the caller.
                    success = clsDALPerson.InsertRow(vdrPerson, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    success = false;
                }
            }
            catch (SqlException exc)
            {
                success = false;
                throw exc;
            }
            catch (Exception exc)
            {
                success = false;
                throw exc;
            }

            return success;
        }

        /// <summary>
        /// This updates a row in the person table.
        /// </summary>
        public bool UpdateRow(dstPerson.tblPersonRow vdrPerson, ref List<clsBLLMessage> rlsBLLMessage) 
        {
            bool success = true;
            clsDALPerson clsDALPerson = new clsDALPerson();
            clsPersonValidate clsPersonValidate = new clsPersonValidate();

            try
            {
                // Same gate as InsertRow: an invalid row returns false without calling UpdateRow
                // on the data-access layer.
                if (clsPersonValidate.ValidatePerson(vdrPerson, ref rlsBLLMessage))
                {
                    success = clsDALPerson.UpdateRow(vdrPerson);
                }
                else
                {
                    success = false;
                }
            }
            catch (SqlException exc)
            {
                success = false;
                throw exc;
            }
            catch (Exception exc)
            {
                success = false;
                throw exc;
            }

            return success;
        }

        /// <summary>
        /// This updates a row in the person table.
        /// </summary>
        public bool UpdateRow(dstPerson.tblPersonRow vdrPerson, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool success = true;
            clsDALPerson clsDALPerson = new clsDALPerson();
            clsPersonValidate clsPersonValidate = new clsPersonValidate();

            try
            {
                if (clsPersonValidate.ValidatePerson(vdrPerson, ref rlsBLLMessage))
                {
                    // Runs inside the caller's transaction, and the caller must commit or roll
                    // back after checking the returned bool.
                    success = clsDALPerson.UpdateRow(vdrPerson, ref rcnn, ref rtrn);
                }
                else
                {
                    success = false;
                }

            }
            catch (SqlException exc)
            {
                success = false;
                throw exc;
            }
            catch (Exception exc)
            {
                success = false;
                throw exc;
            }

            return success;
        }

        /// <summary>
        /// This saves a row in the database, either inserts or updates
        /// </summary>
        public bool SaveRow(dstPerson.tblPersonRow vdrPerson, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool success = true;
            clsDALPerson clsDALPerson = new clsDALPerson();

            try
            {
                // The row's own key picks the path: lngPKPerson 17 updates row 17, while 0 or any
                // negative value inserts a new row.
                if (vdrPerson.lngPKPerson > 0)
                {
                    // Calls clsDALPerson directly rather than this class's UpdateRow or InsertRow,
                    // so rlsBLLMessage is passed in but not used by either branch; on the update
                    // path rintPKRowJustInserted is left unchanged.
                    success = clsDALPerson.UpdateRow(vdrPerson);
                }
                else
                {
                    // Only this branch writes rintPKRowJustInserted, so a caller can read a new
                    // key only when the row went in with a key of 0 or less.
                    success = clsDALPerson.InsertRow(vdrPerson, ref rintPKRowJustInserted);
                }
                
            }
            catch (SqlException exc)
            {
                success = false;
                throw exc;
            }
            catch (Exception exc)
            {
                success = false;
                throw exc;
            }

            return success;
        }

        /// <summary>
        /// This saves a row in the database, either inserts or updates
        /// </summary>
        public bool SaveRow(dstPerson.tblPersonRow vdrPerson, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool success = true;
            clsDALPerson clsDALPerson = new clsDALPerson();

            try
            {
                // Same key rule as the other SaveRow, but both branches use the caller's rcnn and
                // rtrn, so the save joins the caller's open transaction.
                if (vdrPerson.lngPKPerson > 0)
                {
                    success = clsDALPerson.UpdateRow(vdrPerson, ref rcnn, ref rtrn);
                }
                else
                {
                    // The insert joins the caller's transaction here; if the caller later rolls
                    // back, the key returned in rintPKRowJustInserted no longer refers to a stored
                    // row.
                    success = clsDALPerson.InsertRow(vdrPerson, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }

            }
            catch (SqlException exc)
            {
                success = false;
                throw exc;
            }
            catch (Exception exc)
            {
                success = false;
                throw exc;
            }

            return success;
        }

        /// <summary>
        /// This selects rows in the person table by the foreign key on Company.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK, ref dstPerson.tblPersonDataTable rdtPerson)
        {
            bool success = true;
            clsDALPerson clsDALPerson = new clsDALPerson();

            try
            {
                // vintFK is the Company key to match; the rows and the bool come from
                // SelectByFKCompany.
                success = clsDALPerson.SelectByFKCompany(vintFK, ref rdtPerson);
            }
            catch (SqlException exc)
            {
                success = false;
                throw exc;
            }
            catch (Exception exc)
            {
                success = false;
                throw exc;
            }

            return success;
        }

        /// <summary>
        /// This selects rows in the person table by the foreign key on LUTitle.
        /// </summary>
        public bool GetRowsByFKLUTitle(int vintFK, ref dstPerson.tblPersonDataTable rdtPerson)
        {
            bool success = true;
            clsDALPerson clsDALPerson = new clsDALPerson();

            try
            {
                // Same pattern as the Company lookup, matching on the LUTitle foreign key instead.
                success = clsDALPerson.SelectByFKLUTitle(vintFK, ref rdtPerson);
            }
            catch (SqlException exc)
            {
                success = false;
                throw exc;
            }
            catch (Exception exc)
            {
                success = false;
                throw exc;
            }

            return success;
        }

        /// <summary>
        /// This deletes rows in the person table by the foreign key on Company.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool success = true;
            clsDALPerson clsDALPerson = new clsDALPerson();

            try
            {
                // Deletes by the Company foreign key, so a single call can remove several person
                // rows.
                success = clsDALPerson.DeleteByFKCompany(vintFK);
            }
            catch (SqlException exc)
            {
                success = false;
                throw exc;
            }
            catch (Exception exc)
            {
                success = false;
                throw exc;
            }

            return success;
        }

        /// <summary>
        /// This deletes rows in the person table by the foreign key on LUTitle.
        /// </summary>
        public bool DeleteRowsByFKLUTitle(int vintFK)
        {
            bool success = true;
            clsDALPerson clsDALPerson = new clsDALPerson();

            try
            {
                // Deletes by the LUTitle foreign key; as elsewhere, a database error reaches the
                // caller as a rethrown exception.
                success = clsDALPerson.DeleteByFKLUTitle(vintFK);
            }
            catch (SqlException exc)
            {
                success = false;
                throw exc;
            }
            catch (Exception exc)
            {
                success = false;
                throw exc;
            }

            return success;
        }

        #region "contacts"

        public bool GetPersonForCompanyByContactType(Enums.ContactType vlngenmContactType, int vlngPKCompany, ref dstPerson.tblPersonDataTable rdtPerson)
        {
            bool success = true;
            clsDALPerson clsDALPerson = new clsDALPerson();

            try
            {
                // The enum is cast to its int value because the data-access call takes the contact
                // type as a plain int alongside the company key.
                success = clsDALPerson.SelectPersonForCompanyByContactType((int)vlngenmContactType, vlngPKCompany, ref rdtPerson);
            }
            catch (SqlException exc)
            {
                success = false;
                throw exc;
            }
            catch (Exception exc)
            {
                success = false;
                throw exc;
            }

            return success;
        }

        /// <summary>
        /// Adds a person and links the new person to enmContactType. It validates the person,
        /// inserts it, copies the new key into a contact-type row, validates that row, inserts it,
        /// and commits only when every step succeeds. A failed insert or contact-type validation
        /// triggers an explicit rollback and a false return.
        /// </summary>
        public bool InsertContact(dstPerson.tblPersonRow vdrPerson, Enums.ContactType enmContactType, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool success = true;
            SqlTransaction tran = null;
            clsConnection clsConnection = new clsConnection();
            string connectionString = "";

            // A second clsPerson instance handles the person insert, and its InsertRow runs
            // ValidatePerson on the row again.
            clsPerson clsPerson = new clsPerson();
            clsContactType clsContactType = new clsContactType();
            dstContactType.tblContactTypeDataTable dtContactType = new dstContactType.tblContactTypeDataTable();
            // NewRow creates a row with the table's schema but does not add it to dtContactType;
            // the row is only carried to the contact-type insert.
            dstContactType.tblContactTypeRow drContactType = (dstContactType.tblContactTypeRow)dtContactType.NewRow();

            // idPerson receives the key of the inserted person, which then becomes the foreign key
            // on the contact-type row.
            int idPerson = 0;
            int idContactType = 0;

            clsPersonValidate clsPersonValidate = new clsPersonValidate();
            clsContactTypeValidate clsContactTypeValidate = new clsContactTypeValidate();
            SqlConnection myConnection = null;

            try
            {
                // The connection string is filled through the ref argument before the connection
                // is built from it.
                clsConnection.GetConnectionString(ref connectionString);
                myConnection = new SqlConnection(connectionString);
                SqlCommand comm = myConnection.CreateCommand();

                myConnection.Open();

                // The connection must already be open here, because BeginTransaction fails on a
                // closed connection.
                tran = myConnection.BeginTransaction();
                comm.Transaction = tran;                


                //validation of person data
                if (clsPersonValidate.ValidatePerson(vdrPerson, ref rlsBLLMessage))
                {
                    //insert person row 
                    if (clsPerson.InsertRow(vdrPerson, ref idPerson, ref rlsBLLMessage))
                    {
                        //assign lngPK from insert to FK on contact type
                        drContactType.lngFKContact = idPerson;

                        // The enum is stored as its int value in the contact-type row.
                        drContactType.lngenmContactType = (int)enmContactType;

                        //validation of contact type data
                        if (clsContactTypeValidate.ValidateContactType(drContactType, ref rlsBLLMessage))
                        {
                            //insert contact type row
                            if (clsContactType.InsertRow(drContactType, ref idContactType, ref rlsBLLMessage))
                            {
                                // Reached only when person validation, person insert, contact-type
                                // validation and contact-type insert have all returned true.
                                tran.Commit();
                            }
                            else
                            {
                                tran.Rollback();
                                success = false;
                            }
                        }
                        else
                        {
                            tran.Rollback();
                            success = false;
                        }
                    }
                    else
                    {
                        tran.Rollback();
                        success = false;
                    }
                }
                else
                {
                    // Person validation failed, so no insert ran; no explicit rollback is issued,
                    // and disposing the uncommitted transaction in the finally block ends it.
                    success = false;
                }
            }
            catch (Exception exc)
            {
                // Any exception goes back to the caller. The connection and transaction are
                // closed in the finally block.
                throw exc;                
            }
            finally
            {
                // The transaction is disposed before the connection that owns it, and the null
                // checks cover failures that happen before either object was created.
                if (tran != null) tran.Dispose();
                if (myConnection != null) myConnection.Dispose();
            }


            return success;
        }

        /// <summary>
        /// Updates a person row, then its contact-type row, in that order, committing only when
        /// both updates return true. A failed contact-type update rolls back; a failed person
        /// update returns false without reaching the contact-type update.
        /// </summary>
        public bool UpdateContact(dstPerson.tblPersonRow vdrPerson, dstContactType.tblContactTypeRow vdrContactType, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool success = true;
            SqlTransaction tran = null;
            clsConnection clsConnection = new clsConnection();
            string connectionString = "";

            clsPerson clsPerson = new clsPerson();
            clsContactType clsContactType = new clsContactType();
            clsBLLMessage clsBLLMessage = new clsBLLMessage();
            SqlConnection myConnection = null;

            try
            {
                clsConnection.GetConnectionString(ref connectionString);
                myConnection = new SqlConnection(connectionString);
                SqlCommand comm = myConnection.CreateCommand();

                myConnection.Open();

                tran = myConnection.BeginTransaction();
                comm.Transaction = tran;

                //update of person data
                if (clsPerson.UpdateRow(vdrPerson, ref rlsBLLMessage))
                {
                    //update of contact type data
                    if (clsContactType.UpdateRow(vdrContactType, ref rlsBLLMessage))
                    {
                        // Commit happens only after both UpdateRow calls succeed; each of those
                        // calls validates its own row first.
                        tran.Commit();
                    }
                    else
                    {
                        tran.Rollback();
                        success = false;
                    } 
                }
                else
                {
                    // The person update returned false, so the contact-type row is not touched;
                    // the uncommitted transaction ends when it is disposed below.
                    success = false;
                }
            }
            catch (Exception exc)
            {
                // Any exception from opening the connection, beginning the transaction or either
                // update goes back to the caller after the finally block runs.
                throw exc;
            }
            finally
            {
                // Disposal runs on every path, success, false return or exception, so the
                // connection never outlives the call.
                if (tran != null) tran.Dispose();
                if (myConnection != null) myConnection.Dispose();
            }

            return success;
        }

        /// <summary>
        /// Removes a person and the contact-type rows whose contact foreign key matches
        /// vintPKPerson. The person row is deleted first and the contact-type rows second; the
        /// transaction is committed only when both deletes return true, and otherwise rolled back
        /// with a false return.
        /// </summary>
        public bool DeleteContact(int vintPKPerson, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool success = true;
            SqlTransaction tran = null;
            clsConnection clsConnection = new clsConnection();
            string connectionString = "";

            clsPerson clsPerson = new clsPerson();
            clsContactType clsContactType = new clsContactType();
            SqlConnection myConnection = null;

            try
            {
                clsConnection.GetConnectionString(ref connectionString);
                myConnection = new SqlConnection(connectionString);
                SqlCommand comm = myConnection.CreateCommand();

                myConnection.Open();

                tran = myConnection.BeginTransaction();
                comm.Transaction = tran;

                //Delete person row
                if (clsPerson.DeletePersonRow(vintPKPerson))
                {
                    //Delete contact type rows
                    if (clsContactType.DeleteRowsByFKContact(vintPKPerson))
                    {
                        // Both the person delete and the delete of its contact-type rows reported
                        // success.
                        tran.Commit();
                    }
                    else
                    {
                        tran.Rollback();
                        success = false;
                    }                    
                }
                else
                {
                    // The person delete returned false, so the contact-type rows are not deleted
                    // and the method returns false.
                    tran.Rollback();
                    success = false;
                }
            }
            catch (Exception exc)
            {
                throw exc;
            }
            finally
            {
                if (tran != null) tran.Dispose();
                if (myConnection != null) myConnection.Dispose();
            }

            return success;
        }        

        #endregion       

        #region "company contacts"

        public bool GetContactsByCompany(int vintFKCompany, ref dstxCompanyContacts.vwCompanyContactsDataTable rdtCompanyContacts)
        {
            bool success = true;
            clsDALPerson clsDALPerson = new clsDALPerson();

            try
            {
                // Fills the company-contacts view table for vintFKCompany through the data-access
                // layer and returns its bool unchanged.
                success = clsDALPerson.SelectContactsByCompany(vintFKCompany, ref rdtCompanyContacts);
            }
            catch (SqlException exc)
            {
                success = false;
                throw exc;
            }
            catch (Exception exc)
            {
                success = false;
                throw exc;
            }

            return success;
        }
        #endregion

        #endregion
    }
}
