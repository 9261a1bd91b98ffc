/*
 * Business-layer methods for person rows and their contact-type links. Most methods create a fresh
 * clsDALPerson, forward their arguments, return its bool and rethrow any exception; inserts and
 * updates run clsPersonValidate first and skip the write when it fails. InsertContact,
 * UpdateContact and DeleteContact each pair a person step with a clsContactType step. Each of them
 * gets a connection string from clsConnection, opens its own connection, begins a transaction,
 * runs the two steps in order and commits only when both return true. SaveRow differs from
 * InsertRow and UpdateRow in that it calls the data layer directly, with no validation.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using QUAVOLIX.Datasets.Extended;
using QUAVOLIX.Datasets.Standard;
using QUAVOLIX;
using DraleRix.Generic;

namespace OBROTOR
{
    /// <summary>
    /// The class has no fields, so the extra clsPerson instances created inside the contact methods
    /// behave the same as this instance.
    /// </summary>
    public class clsPerson
    {
        #region Methods

        #region Custom Methods

        #region Get Contact By Type for Company

        /// <summary>
        /// Get persons for a company by contact type
        /// </summary>
        /// <param name="vlngenmContactType">Contact Type</param>
        /// <param name="vlngPKCompany">Company key</param>
        /// <param name="rdtPerson"> Person Table</param>
        /// <returns>bool</returns>
        public bool GetPersonForCompanyByContactType(DraleRix.Generic.Enums.ContactType vlngenmContactType, int vlngPKCompany,
                ref dstPerson.tblPersonDataTable rdtPerson)
        {
            bool blnSuccess = true;
            clsDALPerson objclsDALPerson = new clsDALPerson();

            try
            {
                // The contact-type enum is cast to its int value, so the data layer receives a
                // number and never sees the enum type.
                blnSuccess = objclsDALPerson.SelectPersonForCompanyByContactType((int)vlngenmContactType, vlngPKCompany,
                        ref rdtPerson);
            } catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            } catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;

        }


        #endregion

        #region InsertContact
        /// <summary>
        /// Inserts a person, then one contact-type row pointing at that person. The steps are:
        /// validate the person, insert it to get its new key, build the contact-type row from that
        /// key and enmContactType, validate that row, then insert it. A failure at any step after
        /// the person validation calls Rollback and returns false. A failed person validation only
        /// returns false. Messages from every validation step build up in rlsBLLMessage.
        /// </summary>
        public bool InsertContact(dstPerson.tblPersonRow vdrPerson, DraleRix.Generic.Enums.ContactType enmContactType,
               ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            SqlTransaction objSqlTransaction = null;
            clsConnection objConnection = new clsConnection();
            string strConnectionString = "";

            clsPerson objclsPerson = new clsPerson();
            clsContactType objclsContactType = new clsContactType();

            // NewRow gives a detached row that takes the table's column defaults. Only
            // lngFKContact and lngenmContactType are set below before the row is validated and
            // inserted.
            dstContactType.tblContactTypeDataTable dtContactType = new dstContactType.tblContactTypeDataTable();
            dstContactType.tblContactTypeRow drContactType = (dstContactType.tblContactTypeRow)dtContactType.NewRow();

            // intNewPersonKey receives the new key from the person insert and then becomes the
            // contact-type row's lngFKContact.
            int intNewPersonKey = 0;
            int intConactTypeKey = 0;

            clsPersonValidate objclsPersonValidate = new clsPersonValidate();
            clsContactTypeValidate objclsContactTypeValidate = new clsContactTypeValidate();

            SqlConnection cnn = null;
            try
            {
                // The connection string is filled by ref from clsConnection before the connection
                // is built.
                objConnection.GetConnectionString(ref strConnectionString);

                cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = cnn.CreateCommand();

                // The connection must be open before BeginTransaction, because SqlConnection will
                // not begin a transaction on a closed connection.
                cnn.Open();
                objSqlTransaction = cnn.BeginTransaction();
                cmd.Transaction = objSqlTransaction;

                // This runs ValidatePerson before the insert; InsertRow below calls ValidatePerson
                // again on the same row before it writes.
                if (objclsPersonValidate.ValidatePerson(vdrPerson, ref rlsBLLMessage))
                {
                    if (objclsPerson.InsertRow(vdrPerson, ref intNewPersonKey, ref rlsBLLMessage))
                    {
                        // The person's key is only known once InsertRow has succeeded, which is
                        // why the contact-type row is filled in here rather than when it was
                        // created.
                        drContactType.lngFKContact = intNewPersonKey;
                        // The enum is stored as its int value, matching the cast used in
                        // GetPersonForCompanyByContactType.
                        drContactType.lngenmContactType = (int)enmContactType;

                        if (objclsContactTypeValidate.ValidateContactType(drContactType, ref rlsBLLMessage))
                        {
                            if (objclsContactType.InsertRow(drContactType, ref intConactTypeKey, ref rlsBLLMessage))
                            {
                                // Commit is reached only after both validations and both inserts
                                // have returned true.
                                objSqlTransaction.Commit();
                            }
                            else
                            {
                                objSqlTransaction.Rollback();
                                blnSuccess = false;
                            }
                        }
                        else
                        {
                            objSqlTransaction.Rollback();
                            blnSuccess = false;
                        }
                    }
                    else
                    {
                        objSqlTransaction.Rollback();
                        blnSuccess = false;
                    }
                }
                else
                {
                    // This branch makes no Rollback call because no insert has been attempted yet;
                    // the finally block disposes the transaction without committing it.
                    blnSuccess = false;
                }


            } catch (Exception exc)
            {
                // Exceptions are rethrown without an explicit rollback here. The finally block
                // still disposes the transaction, and disposing an uncommitted SqlTransaction
                // rolls it back.
                throw exc;
            }
            finally
            {
                // The transaction is disposed before its connection. The null checks cover an
                // exception thrown before either object was created, for example when the
                // connection fails to open.
                if (objSqlTransaction != null) objSqlTransaction.Dispose();
                if (cnn != null) cnn.Dispose();
            }
            return blnSuccess;
        }

        #endregion

        #region UpdateContact
        /// <summary>
        /// Updates the person, then the contact-type row, each through its own class's validating
        /// UpdateRow, so messages from both checks land in rlsBLLMessage. Commit needs both updates
        /// to return true. A failed contact-type update calls Rollback, while a failed person
        /// update returns false without calling Rollback and leaves the uncommitted transaction to
        /// the finally block.
        /// </summary>
        public bool UpdateContact(dstPerson.tblPersonRow vdrPerson,
                                    dstContactType.tblContactTypeRow vdrContactType,
                                    ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            SqlTransaction objSqlTransaction = null;
            clsConnection objConnection = new clsConnection();
            string strConnectionString = "";

            clsPerson objclsPerson = new clsPerson();
            clsContactType objclsContactType = new clsContactType();

            clsBLLMessage objclsBLLMessage = new clsBLLMessage();

            SqlConnection cnn = null;
            try
            {
                objConnection.GetConnectionString(ref strConnectionString);

                cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = cnn.CreateCommand();

                cnn.Open();
                objSqlTransaction = cnn.BeginTransaction();
                cmd.Transaction = objSqlTransaction;

                // The person goes first, and the contact-type update is only tried after the
                // person update has returned true.
                if (objclsPerson.UpdateRow(vdrPerson, ref rlsBLLMessage))
                {
                    if (objclsContactType.UpdateRow(vdrContactType, ref rlsBLLMessage))
                    {
                        objSqlTransaction.Commit();
                    }
                    else
                    {
                        objSqlTransaction.Rollback();
                        blnSuccess = false;
                    }
                }
                else
                {
                    blnSuccess = false;
                }

            } catch (Exception exc)
            {
                // Rethrows after the finally block has disposed the transaction and connection;
                // the false result is only used for non-exception failures.
                throw exc;
            }
            finally
            {
                if (objSqlTransaction != null) objSqlTransaction.Dispose();
                if (cnn != null) cnn.Dispose();
            }
            return blnSuccess;
        }

        #endregion

        #region  Delete Contact
        /// <summary>
        /// Deletes a person by key, then the contact-type rows that DeleteRowsByFKContact finds for
        /// the same key. Commit requires both deletes to return true, and a false from either one
        /// calls Rollback and returns false. No validation runs here, and rlsBLLMessage is neither
        /// read nor changed.
        /// </summary>
        public bool DeleteContact(	int vintPKPerson, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            SqlTransaction objSqlTransaction = null;
            clsConnection objConnection = new clsConnection();
            string strConnectionString = "";

            clsPerson objclsPerson = new clsPerson();
            clsContactType objclsContactType = new clsContactType();

            SqlConnection cnn = null;
            try
            {
                objConnection.GetConnectionString(ref strConnectionString);

                cnn = new SqlConnection(strConnectionString);
                SqlCommand cmd = cnn.CreateCommand();

                cnn.Open();
                objSqlTransaction = cnn.BeginTransaction();
                cmd.Transaction = objSqlTransaction;

                // The person row is deleted before its contact-type rows; vintPKPerson serves both
                // as the person key and as the contact foreign key.
                if (objclsPerson.DeletePersonRow( vintPKPerson))
                {
                    if (objclsContactType.DeleteRowsByFKContact(vintPKPerson))
                    {
                        objSqlTransaction.Commit();
                    }
                    else
                    {
                        objSqlTransaction.Rollback();
                        blnSuccess = false;
                    }
                }
                else
                {
                    objSqlTransaction.Rollback();
                    blnSuccess = false;
                }

            } catch (Exception exc)
            {
                throw exc;
            }
            finally
            {
                if (objSqlTransaction != null) objSqlTransaction.Dispose();
                if (cnn != null) cnn.Dispose();
            }
            return blnSuccess;
        }
        #endregion
        
        #region GetPreferredContactsByCompany

        /// <summary>
        /// Fills rdtCompanyContacts, a table from the extended dataset, with the rows that
        /// SelectContactsByCompany returns for company key vintFKCompany.
        /// </summary>
        public bool GetContactsByCompany(int vintFKCompany, ref dstxCompanyContacts.vwCompanyContactsDataTable rdtCompanyContacts)
        {
            bool blnSuccess = true;
            clsDALPerson objDALPerson = new clsDALPerson();
            try
            {
                blnSuccess = objDALPerson.SelectContactsByCompany(vintFKCompany,
                    ref rdtCompanyContacts);
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        #endregion

        #endregion


        #region GetWherePerson

        /// <summary>
        /// Fills rdtPerson with the row for key vintPK through SelectRow. The table is passed by
        /// ref, and any exception is rethrown rather than turned into false.
        /// </summary>
        public bool GetPersonRow(int vintPK,
                   ref dstPerson.tblPersonDataTable rdtPerson)
        {
            bool blnSuccess = true;
            clsDALPerson objDALPerson = new clsDALPerson();
            try
            {
                blnSuccess = objDALPerson.SelectRow(vintPK, ref rdtPerson);
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        #endregion

        #region GetPerson

        /// <summary>
        /// Passes no key or filter to SelectRows, so which person rows come back is decided inside
        /// the data layer.
        /// </summary>
        public bool GetPersonRows(
                     ref dstPerson.tblPersonDataTable rdtPerson)
        {
            bool blnSuccess = true;
            clsDALPerson objDALPerson = new clsDALPerson();
            try
            {
                blnSuccess = objDALPerson.SelectRows(ref rdtPerson);
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        #endregion

        #region DeletePerson

        /// <summary>
        /// Deletes one person row by key with no validation. DeleteContact uses this as its first
        /// step, before it removes the contact-type rows.
        /// </summary>
        public bool DeletePersonRow(int vintPK)
        {
            bool blnSuccess = true;
            clsDALPerson objDALPerson = new clsDALPerson();
            try
            {
                blnSuccess = objDALPerson.DeleteRow(vintPK);
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        #endregion

        #region DeletePersons

        /// <summary>
        /// Calls DeleteRows with no key or filter, so any limit on what is removed is decided
        /// inside the data layer.
        /// </summary>
        public bool DeletePersonRows()
        {
            bool blnSuccess = true;
            clsDALPerson objDALPerson = new clsDALPerson();
            try
            {
                blnSuccess = objDALPerson.DeleteRows();
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        #endregion

        #region InsertPerson

        /// <summary>
        /// Validates the row, then inserts it. rintPKRowJustInserted is set by the data layer only
        /// when validation passes; otherwise it keeps the caller's value and false is returned.
        /// InsertContact relies on this key to link the new contact-type row.
        /// </summary>
        public bool InsertRow(dstPerson.tblPersonRow vdrPerson,
               ref int rintPKRowJustInserted, ref List<clsBLLMessage> 
               rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALPerson objDALPerson = new clsDALPerson();
            clsPersonValidate objPersonValidate = new clsPersonValidate();
            
            try
            {
                if (objPersonValidate.ValidatePerson(vdrPerson, ref rlsBLLMessage))
                    blnSuccess = objDALPerson.InsertRow(vdrPerson, ref rintPKRowJustInserted);
                else
                    blnSuccess = false;

            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        #endregion

        #region InsertPerson Dapper

        /// <summary>
        /// Has the same validate-then-insert steps, with the caller's rcnn and rtrn forwarded by
        /// ref to the data layer's InsertRow; nothing here commits or rolls back.
        /// </summary>
        public bool InsertRow(dstPerson.tblPersonRow vdrPerson,
               ref int rintPKRowJustInserted, ref List<clsBLLMessage> 
               rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALPerson objDALPerson = new clsDALPerson();
            clsPersonValidate objPersonValidate = new clsPersonValidate();
            try
            {
                if (objPersonValidate.ValidatePerson(vdrPerson, ref rlsBLLMessage))
                    blnSuccess = objDALPerson.InsertRow(vdrPerson, 
                                        ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                else
                    blnSuccess = false;

            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        #endregion

        #region UpdatePerson

        /// <summary>
        /// Validates the row, then updates it through the data layer. A rejected row returns false
        /// with its messages in rlsBLLMessage and no database call. UpdateContact calls this as its
        /// first step.
        /// </summary>
        public bool UpdateRow(dstPerson.tblPersonRow vdrPerson,
                         ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALPerson objDALPerson = new clsDALPerson();
            clsPersonValidate objPersonValidate = new clsPersonValidate();
            try
            {
                if (objPersonValidate.ValidatePerson(vdrPerson, ref rlsBLLMessage))
                    blnSuccess = objDALPerson.UpdateRow(vdrPerson);
                else
                    blnSuccess = false;
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        #endregion

        #region UpdatePerson Dapper

        /// <summary>
        /// Has the same validation gate, with rcnn and rtrn forwarded to the data layer's
        /// UpdateRow, which works on the caller's connection and transaction.
        /// </summary>
        public bool UpdateRow(dstPerson.tblPersonRow vdrPerson,
                         ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALPerson objDALPerson = new clsDALPerson();
            clsPersonValidate objPersonValidate = new clsPersonValidate();
            try
            {
                if (objPersonValidate.ValidatePerson(vdrPerson, ref rlsBLLMessage))
                    blnSuccess = objDALPerson.UpdateRow(vdrPerson, ref rcnn, ref rtrn);
                else
                    blnSuccess = false;
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        #endregion

        #region Save Row
        /// <summary>
        /// Chooses update when lngPKPerson is above zero and insert otherwise, so a key of 0 or
        /// below inserts. For example, lngPKPerson = 7 updates row 7, and 0 inserts and returns the
        /// new key. Both branches call clsDALPerson directly, so no clsPersonValidate check runs
        /// and rlsBLLMessage is not read or changed here.
        /// </summary>
        public bool SaveRow(dstPerson.tblPersonRow vdrPerson,
                       ref int rintPKRowJustInserted,
               ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
            clsDALPerson objDALPerson = new clsDALPerson();
            try
            {
                // On the update branch rintPKRowJustInserted is never assigned and keeps the
                // caller's value.
                if (vdrPerson.lngPKPerson > 0)
                    blnSuccess = objDALPerson.UpdateRow(vdrPerson);
                else
                    blnSuccess = objDALPerson.InsertRow(vdrPerson,
                            ref rintPKRowJustInserted);
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        #endregion

        #region SaveRow
        /// <summary>
        /// Transactional SaveRow with the same key rule and likewise no validation. rcnn and rtrn
        /// go straight to clsDALPerson on either branch.
        /// </summary>
        public bool SaveRow(dstPerson.tblPersonRow vdrPerson,
                       ref int rintPKRowJustInserted,
               ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALPerson objDALPerson = new clsDALPerson();
            try
            {
                if (vdrPerson.lngPKPerson > 0)
                    blnSuccess = objDALPerson.UpdateRow(vdrPerson, ref rcnn, ref rtrn);
                else
                    blnSuccess = objDALPerson.InsertRow(vdrPerson, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        #endregion

        #region Additional Methods

        #region GetByFKCompany

        /// <summary>
        /// Fills rdtPerson with the rows that SelectByFKCompany returns for company foreign key
        /// vintFK.
        /// </summary>
        public bool GetRowsByFKCompany(int vintFK,
                ref dstPerson.tblPersonDataTable rdtPerson)
        {
            bool blnSuccess = true;
            clsDALPerson objDALPerson = new clsDALPerson();
            try
            {
                blnSuccess = objDALPerson.SelectByFKCompany(vintFK, ref rdtPerson);
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        #endregion

        #region GetByFKLUTitle

        /// <summary>
        /// Works like GetRowsByFKCompany but filters on the title lookup foreign key, through
        /// SelectByFKLUTitle.
        /// </summary>
        public bool GetRowsByFKLUTitle(int vintFK,
                ref dstPerson.tblPersonDataTable rdtPerson)
        {
            bool blnSuccess = true;
            clsDALPerson objDALPerson = new clsDALPerson();
            try
            {
                blnSuccess = objDALPerson.SelectByFKLUTitle(vintFK,
                                                      ref rdtPerson);
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        #endregion

        #region DeleteByFKCompany

        /// <summary>
        /// Removes person rows by company foreign key vintFK through DeleteByFKCompany. No
        /// validation runs, and no contact-type rows are touched here.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnSuccess = true;
            clsDALPerson objDALPerson = new clsDALPerson();
            try
            {
                blnSuccess = objDALPerson.DeleteByFKCompany(vintFK);
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        #endregion
        #region DeleteByFKLUTitle

        /// <summary>
        /// Removes person rows by the title lookup foreign key through DeleteByFKLUTitle, with no
        /// validation and no contact-type cleanup.
        /// </summary>
        public bool DeleteRowsByFKLUTitle(int vintFK)
        {
            bool blnSuccess = true;
            clsDALPerson objDALPerson = new clsDALPerson();
            try
            {
                blnSuccess = objDALPerson.DeleteByFKLUTitle(vintFK);
            }
            catch (SqlException exc)
            {
                blnSuccess = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnSuccess = false;
                throw exc;
            }
            return blnSuccess;
        }
        #endregion
        #endregion
        #endregion

    }
}
