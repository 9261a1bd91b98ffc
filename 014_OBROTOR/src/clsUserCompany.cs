using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Windows.Forms;

using GalneRen;
using DORVAVO;
using DORVAVO.Datasets.Standard;

namespace BRASAVEL
{
    /// <summary>
    /// Business logic class for the User-Company link table dbo.tblUserCompany
    /// </summary>
    public class clsUserCompany
    {
        #region "Public subs & functions"
        /// <summary>
        /// Gets one record depending on the PK.
        /// </summary>
        /// <param name="vintPK">The PK of the UserCompany to select</param>
        /// <param name="rdt">A DataTable containing the UserCompany retrieved</param>
        /// <returns>Whether the operation was successful or not</returns>
        public bool GetUserCompanyRow(int vintPK, ref dstUserCompany.tblUserCompanyDataTable rdtUserCompany)
        {
            // Thin wrapper over the data layer. The result is whatever SelectRow reports. Both
            // catch blocks rethrow, so a failure reaches the caller as an exception, not as a
            // false return.
            bool blnReturn = true;
            clsDALUserCompany objDALUserCompany = new DORVAVO.clsDALUserCompany();

            try
            {
                // The table passed by ref is filled in place, so the caller's instance receives
                // the selected row.
                blnReturn = objDALUserCompany.SelectRow(vintPK, ref rdtUserCompany);
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;
        }

        /// <summary>
        /// Gets all rows in the UserCompany table.
        /// </summary>
        /// <param name="rdsUserCompany">A dataset containing the UserCompany filtered</param>
        /// <returns>Whether the operation was successful or not</returns>
        public bool GetUserCompanyRows(ref dstUserCompany.tblUserCompanyDataTable rdtUserCompany)
        {
            // Returns every UserCompany link for all users and companies. The caller's table is
            // filled in place.
            bool blnReturn = true;
            clsDALUserCompany objDALUserCompany = new DORVAVO.clsDALUserCompany();

            try
            {
                blnReturn = objDALUserCompany.SelectRows(ref rdtUserCompany);
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;
        }

        /// <summary>
        /// Deletes one UserCompany record depending on the PK.
        /// </summary>
        /// <param name="vintPK">The PK of the UserCompany to delete</param>
        /// <returns>Whether the operation was successful or not</returns>
        public bool DeleteUserCompanyRow(int vintPK)
        {
            // Deletes a single link by its PK. The result comes straight from the data layer, and
            // any exception is passed on to the caller.
            bool blnReturn = true;
            clsDALUserCompany objDALUserCompany = new DORVAVO.clsDALUserCompany();

            try
            {
                blnReturn = objDALUserCompany.DeleteRow(vintPK);
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;
        }

        /// <summary>
        /// Deletes all records of the UserCompanyess.
        /// </summary>
        /// <returns>Whether the operation was successful or not</returns>
        public bool DeleteUserCompanyRows()
        {
            // Removes every link for every user and company. Afterwards no user has a UserCompany
            // row, and the permission checks below return false for all of them.
            bool blnReturn = true;
            clsDALUserCompany objDALUserCompany = new DORVAVO.clsDALUserCompany();

            try
            {
                blnReturn = objDALUserCompany.DeleteRows();
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;
        }

        /// <summary>
        /// Inserts a row into the UserCompany table.
        /// </summary>
        /// <param name="rdrUserCompany">A UserCompanyRow including the data to insert, is also used to return the inserted values</param>
        /// <param name="rintPKRowJustInserted">The PK of the row which has just been added</param>
        /// <param name="rlsBLLMessage">A string array to return messages, empty if no messages</param>
        /// <returns>Whether the operation was successful or not</returns>
        public bool InsertRow(dstUserCompany.tblUserCompanyRow vdrUserCompany,
                              ref int rintPKRowJustInserted,
                              ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Validation runs before any database call. If validation fails, nothing is inserted,
            // false is returned and the reasons are added to rlsBLLMessage.
            bool blnReturn = true;
            clsDALUserCompany objDALUserCompany = new DORVAVO.clsDALUserCompany();
            clsUserCompanyValidate objUserCompanyValidate = new clsUserCompanyValidate();

            try
            {
                if (objUserCompanyValidate.ValidateUserCompany(vdrUserCompany, ref rlsBLLMessage))
                {
                    // rintPKRowJustInserted is set only on this path. When validation fails, it
                    // keeps the value the caller passed in.
                    blnReturn = objDALUserCompany.InsertRow(vdrUserCompany, ref rintPKRowJustInserted);
                }
                else
                {
                    blnReturn = false;
                }

            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;
        }

        /// <summary>
        /// Inserts a row into the UserCompany table.
        /// </summary>
        /// <param name="rdrUserCompany">A UserCompanyRow including the data to insert, is also used to return the inserted values</param>
        /// <param name="rintPKRowJustInserted">The PK of the row which has just been added</param>
        /// <param name="rlsBLLMessage">A string array to return messages, empty if no messages</param>
        /// <param name="rcnn">A SqlConnection that is part of a transaction</param>
        /// <param name="rtrn">A Sqltransaction that is part of a transaction</param>
        /// <returns>Whether the operation was successful or not</returns>
        public bool InsertRow(dstUserCompany.tblUserCompanyRow vdrUserCompany,
                              ref int rintPKRowJustInserted,
                              ref List<clsBLLMessage> rlsBLLMessage,
                              ref SqlConnection rcnn,
                              ref SqlTransaction rtrn)
        {
            // Same as the plain InsertRow, but the insert runs on the caller's connection and
            // transaction. Committing or rolling back is left to the caller.
            bool blnReturn = true;
            clsDALUserCompany objDALUserCompany = new DORVAVO.clsDALUserCompany();
            clsUserCompanyValidate objUserCompanyValidate = new clsUserCompanyValidate();

            try
            {
                if (objUserCompanyValidate.ValidateUserCompany(vdrUserCompany, ref rlsBLLMessage))
                {
                    // Because the insert shares the caller's transaction, a false result here does
                    // not undo earlier work in that transaction by itself.
                    blnReturn = objDALUserCompany.InsertRow(vdrUserCompany, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }

            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;
        }

        /// <summary>
        /// Updates a row of the UserCompany table.
        /// </summary>
        /// <param name="rdrUserCompany">A UserCompanyRow including the data to update</param>
        /// <param name="rlsBLLMessage">A string aray to return messages, empty if no messages</param>
        /// <returns>Whether the operation was successful or not</returns>
        public bool UpdateRow(dstUserCompany.tblUserCompanyRow vdrUserCompany,
                              ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Validation runs before the update. If the row fails validation, the database is not
            // touched and the messages explain why.
            bool blnReturn = true;
            clsDALUserCompany objDALUserCompany = new DORVAVO.clsDALUserCompany();
            clsUserCompanyValidate objUserCompanyValidate = new clsUserCompanyValidate();

            try
            {
                if (objUserCompanyValidate.ValidateUserCompany(vdrUserCompany, ref rlsBLLMessage))
                {
                    blnReturn = objDALUserCompany.UpdateRow(vdrUserCompany);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;
        }

        /// <summary>
        /// Updates a row of the UserCompany table.
        /// </summary>
        /// <param name="rdrUserCompany">A UserCompanyRow including the data to update</param>
        /// <param name="rlsBLLMessage">A string aray to return messages, empty if no messages</param>
        /// <param name="rcnn">A SqlConnection that is part of a transaction</param>
        /// <param name="rtrn">A Sqltransaction that is part of a transaction</param>
        /// <returns>Whether the operation was successful or not</returns>
        public bool UpdateRow(dstUserCompany.tblUserCompanyRow vdrUserCompany,
                              ref List<clsBLLMessage> rlsBLLMessage,
                              ref SqlConnection rcnn,
                              ref SqlTransaction rtrn)
        {
            // Transactional update. It uses the caller's open connection and transaction and
            // neither commits nor rolls back.
            bool blnReturn = true;
            clsDALUserCompany objDALUserCompany = new DORVAVO.clsDALUserCompany();
            clsUserCompanyValidate objUserCompanyValidate = new clsUserCompanyValidate();

            try
            {
                if (objUserCompanyValidate.ValidateUserCompany(vdrUserCompany, ref rlsBLLMessage))
                {
                    blnReturn = objDALUserCompany.UpdateRow(vdrUserCompany, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;
        }

        /// <summary>
        /// Saves a row into the UserCompany table, always either performs an update or an insert depending whether 
        /// or not the PK is zero.
        /// </summary>
        /// <param name="rdrUserCompany">A UserCompanyRow including the data to save</param>
        /// <param name="rintPKRowJustInserted">The PK of the row which has just been added</param>
        /// <param name="rlsBLLMessage">A string array to return any messages, len = 0 if none</param>
        /// <returns>Whether the operation was successful or not</returns>
        public bool SaveRow(dstUserCompany.tblUserCompanyRow vdrUserCompany,
                            ref int rintPKRowJustInserted,
                            ref List<clsBLLMessage> rlsBLLMessage)
        {
            // Unlike InsertRow and UpdateRow, SaveRow goes straight to the data layer without
            // running clsUserCompanyValidate. rlsBLLMessage is never written to here.
            bool blnReturn = true;
            clsDALUserCompany objDALUserCompany = new DORVAVO.clsDALUserCompany();

            try
            {
                // A PK above zero means the row already exists and is updated. A PK of zero or
                // below means it is new and is inserted.
                if (vdrUserCompany.lngPKUserCompany > 0)
                {
                    blnReturn = objDALUserCompany.UpdateRow(vdrUserCompany);
                }
                else
                {
                    // rintPKRowJustInserted is only written by the insert branch. After an update,
                    // it holds whatever the caller passed in.
                    blnReturn = objDALUserCompany.InsertRow(vdrUserCompany, ref rintPKRowJustInserted);
                }
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;
        }

        /// <summary>
        /// Saves a row into the UserCompany table, always either performs an update or an insert depending whether 
        /// or not the PK is zero.
        /// </summary>
        /// <param name="rdrUserCompany">A UserCompanyRow including the data to save</param>
        /// <param name="rintPKRowJustInserted">The PK of the row which has just been added</param>
        /// <param name="rlsBLLMessage">A string array to return any messages, len = 0 if none</param>
        /// <param name="rcnn">A SqlConnection that is part of a transaction</param>
        /// <param name="rtrn">A Sqltransaction that is part of a transaction</param>
        /// <returns>Whether the operation was successful or not</returns>
        public bool SaveRow(dstUserCompany.tblUserCompanyRow vdrUserCompany,
                            ref int rintPKRowJustInserted,
                            ref List<clsBLLMessage> rlsBLLMessage,
                            ref SqlConnection rcnn,
                            ref SqlTransaction rtrn)
        {
            // Transactional form of SaveRow. It uses the same update-or-insert rule on the PK and
            // also skips validation.
            bool blnReturn = true;
            clsDALUserCompany objDALUserCompany = new DORVAVO.clsDALUserCompany();

            try
            {
                // Example: a PK of 17 updates row 17, while a PK of 0 inserts a new row and
                // returns its PK through rintPKRowJustInserted.
                if (vdrUserCompany.lngPKUserCompany > 0)
                {
                    blnReturn = objDALUserCompany.UpdateRow(vdrUserCompany, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = objDALUserCompany.InsertRow(vdrUserCompany, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;
        }

        /// <summary>
        /// Gets the rows of UserCompany table by the FK.
        /// </summary>
        /// <param name="vintFK">The FK of the UserCompany to select</param>
        /// <param name="rdtUserCompany">A DataTable containing the UserCompany retrieved</param>
        /// <returns>Whether the operation was successful or not</returns>
        public bool GetRowsByFKUser(int vintFK, ref dstUserCompany.tblUserCompanyDataTable rdtUserCompany)
        {
            // Fills the table with every company link held by the given user. The key passed is
            // the user's PK.
            bool blnReturn = true;
            clsDALUserCompany objDALUserCompany = new DORVAVO.clsDALUserCompany();

            try
            {
                blnReturn = objDALUserCompany.SelectByFKUser(vintFK, ref rdtUserCompany);
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;
        }

        /// <summary>
        /// Gets the rows of UserCompany table by the FK.
        /// </summary>
        /// <param name="vintFK">The FK of the UserCompany to select</param>
        /// <param name="rdtUserCompany">A DataTable containing the UserCompany retrieved</param>
        /// <returns>Whether the operation was successful or not</returns>
        public bool GetRowsByFKCompany(int vintFK, ref dstUserCompany.tblUserCompanyDataTable rdtUserCompany)
        {
            // Fills the table with every user link for the given company. The key passed is the
            // company's PK.
            bool blnReturn = true;
            clsDALUserCompany objDALUserCompany = new DORVAVO.clsDALUserCompany();

            try
            {
                blnReturn = objDALUserCompany.SelectByFKCompany(vintFK, ref rdtUserCompany);
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;
        }

        /// <summary>
        /// Removes all company links for one user. After this, every permission check for that user
        /// returns false.
        /// </summary>
        public bool DeleteRowsByFKUser(int vintFK)
        {
            bool blnReturn = true;
            clsDALUserCompany objDALUserCompany = new DORVAVO.clsDALUserCompany();

            try
            {
                blnReturn = objDALUserCompany.DeleteByFKUser(vintFK);
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;
        }

        /// <summary>
        /// Removes all user links for one company. After this, no user passes the permission checks
        /// for that company until rows are created again.
        /// </summary>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnReturn = true;
            clsDALUserCompany objDALUserCompany = new DORVAVO.clsDALUserCompany();

            try
            {
                blnReturn = objDALUserCompany.DeleteByFKCompany(vintFK);
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;
        }

        /// <summary>
        /// Creates default rows for UserCompany, usually if the Company is brand new. 
        /// Get's all the Users and inserts them loaded with default access permissions set in both cases.
        /// </summary>
        /// <param name="vintPKCompany">The Company PK to create the default rows for</param>
        /// <param name="rlsBLLMessage">A string array to return messages, empty if no messages</param>
        /// <param name="rcnn">A SqlConnection that is part of a transaction</param>
        /// <param name="rtrnCompany">A Sqltransaction that is part of a transaction</param>
        /// <returns>Whether the operation was successful or not</returns>
        public bool CreateUserCompanyDefaultRows(int vintPKCompany,
                                                 ref List<clsBLLMessage> rlsBLLMessage,
                                                 ref SqlConnection rcnn,
                                                 ref SqlTransaction rtrnCompany,
                                                 bool vblnCompanyClientCode)
        {
            // Builds one UserCompany row per existing user for the given company. Every row is
            // inserted inside the caller's transaction, so the caller decides whether the whole
            // batch is kept.
            bool blnReturn = true;
            // Receives the PK of each inserted row in turn. Only the last user's PK remains when
            // the loop ends.
            int lngPKUserCompanyJustInserted = 0;
            clsUser objUser = new clsUser();
            dstUser.tblUserDataTable dtUser = new dstUser.tblUserDataTable();
            clsUserCompany objUserCompany = new clsUserCompany();
            dstUserCompany.tblUserCompanyDataTable dtUserCompany = new dstUserCompany.tblUserCompanyDataTable();
            dstUserCompany.tblUserCompanyRow drUserCompany;
            clsDefaultUserManagement clsDefaultUserManagement = new clsDefaultUserManagement();
            dstDefaultUserManagement.tblDefaultUserManagementDataTable dtDefaultUserManagement = new dstDefaultUserManagement.tblDefaultUserManagementDataTable();

            try
            {
                // Get all the users
                blnReturn = objUser.GetUserRows(ref dtUser);
                // Get the default user permissions
                blnReturn = clsDefaultUserManagement.GetDefaultUserManagementRows(ref dtDefaultUserManagement);

                // This table only supplies the schema for NewRow. Rows are never added to it; each
                // one is inserted directly through InsertRow.
                dtUserCompany.Clear();

                // Loop all users and create a new Usercompany record for the new company
                foreach (dstUser.tblUserRow drUser in dtUser.Rows)
                {
                    // NewRow gives a detached row with the table's schema. Any permission column
                    // not assigned below keeps the column default from the typed dataset.
                    drUserCompany = (dstUserCompany.tblUserCompanyRow)dtUserCompany.NewRow();
                    drUserCompany.lngFKCompany = vintPKCompany;
                    drUserCompany.lngFKUser = drUser.lngPKUser;

                    // If the user is a supervisor allow access to everything
                    if (drUser.blnSupervisor)
                    {
                        // Specal case for viewonly
                        if (drUser.strUserName == "VIEWONLY")
                        {
                            // The user named VIEWONLY gets view rights only, even when flagged as
                            // a supervisor. This check is by exact, case-sensitive name.
                            drUserCompany.blnCompanyEdit = false;
                            drUserCompany.blnCompanyView = true;
                            drUserCompany.blnEmployeeBackProcess = false;
                            drUserCompany.blnEmployeeDelete = false;
                            drUserCompany.blnEmployeeEdit = false;
                            drUserCompany.blnEmployeeView = true;
                        }
                        else
                        {
                            // Every other supervisor gets full rights on the new company, whatever
                            // is stored in tblDefaultUserManagement.
                            drUserCompany.blnCompanyEdit = true;
                            drUserCompany.blnCompanyView = true;
                            drUserCompany.blnEmployeeBackProcess = true;
                            drUserCompany.blnEmployeeDelete = true;
                            drUserCompany.blnEmployeeEdit = true;
                            drUserCompany.blnEmployeeView = true;
                        }
                    }
                    // If the user is not a supervisor, check the settings in tblDefaultUserManagement to see what the user is permitted to do
                    else
                    {
                        // If tblDefaultUserManagement has no rows, non-supervisors are not
                        // assigned any permission here. Their rows keep the dataset defaults,
                        // unless the client code flag below applies.
                        if (dtDefaultUserManagement.Rows.Count > 0)
                        {
                            // Only the first default row is used. Any further rows in
                            // tblDefaultUserManagement are ignored.
                            dstDefaultUserManagement.tblDefaultUserManagementRow drDefaultUserManagement = (dstDefaultUserManagement.tblDefaultUserManagementRow)dtDefaultUserManagement.Rows[0];

                            // Specal case for viewonly
                            if (drUser.strUserName == "VIEWONLY")
                            {
                                // VIEWONLY is restricted to viewing in the non-supervisor branch
                                // too, so the name wins over the stored defaults.
                                drUserCompany.blnCompanyEdit = false;
                                drUserCompany.blnCompanyView = true;
                                drUserCompany.blnEmployeeBackProcess = false;
                                drUserCompany.blnEmployeeDelete = false;
                                drUserCompany.blnEmployeeEdit = false;
                                drUserCompany.blnEmployeeView = true;
                            }
                            else
                            {
                                // Each non-supervisor gets the same rights, copied from the single
                                // default row.
                                drUserCompany.blnCompanyEdit = drDefaultUserManagement.blnChangeCompany;
                                drUserCompany.blnCompanyView = drDefaultUserManagement.blnViewCompany;
                                drUserCompany.blnEmployeeBackProcess = drDefaultUserManagement.blnBackProcessEmployee;
                                drUserCompany.blnEmployeeDelete = drDefaultUserManagement.blnDeleteEmployee;
                                drUserCompany.blnEmployeeEdit = drDefaultUserManagement.blnChangeEmployee;
                                drUserCompany.blnEmployeeView = drDefaultUserManagement.blnViewEmployee;
                            }
                        }
                    }

                    // Check for CompanyClientCode
                    if (vblnCompanyClientCode)
                    {
                        // When vblnCompanyClientCode is true, every user gets full rights. This
                        // includes VIEWONLY and users who would otherwise get the stored defaults,
                        // because it runs after both branches.
                        drUserCompany.blnCompanyEdit = true;
                        drUserCompany.blnCompanyView = true;
                        drUserCompany.blnEmployeeBackProcess = true;
                        drUserCompany.blnEmployeeDelete = true;
                        drUserCompany.blnEmployeeEdit = true;
                        drUserCompany.blnEmployeeView = true;
                    }

                    // Runs once per user, so with no users nothing is inserted. Each row is
                    // validated before insert, and an invalid row is skipped while the loop
                    // carries on with the next user.
                    blnReturn = objUserCompany.InsertRow(drUserCompany, ref lngPKUserCompanyJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrnCompany);
                }

            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            finally
            {
            }
            // The value returned is the result of the last step that ran. With no users, that is
            // the defaults lookup; otherwise it is the last user's insert.
            return blnReturn;
        }

        /// <summary>
        /// Gets one UserCompany row depending on the FK's of UserandCompany.
        /// </summary>
        /// <param name="vintFK">The PK of the UserCompany to select</param>
        /// <param name="rdtUserCompany">A DataTable containing the UserCompany retrieved</param>
        /// <returns>Whether the operation was successful or not</returns>
        public bool GetUserCompanyRowByFKUserAndFKCompany(int vintFKUser, int vintFKCompany, ref dstUserCompany.tblUserCompanyDataTable rdtUserCompany)
        {
            // Expects at most one link per user and company pair. The caller's table is filled
            // with the match.
            bool blnReturn = true;
            clsDALUserCompany objDALUserCompany = new DORVAVO.clsDALUserCompany();

            try
            {
                // The permission checks below read dtUserCompany[0] whenever this returns true. A
                // true result must therefore come with at least one row.
                blnReturn = objDALUserCompany.SelectRowByFKUserAndFKCompany(vintFKUser, vintFKCompany, ref rdtUserCompany);
            }
            catch (SqlException exc)
            {
                blnReturn = false;
                throw exc;
            }
            catch (Exception exc)
            {
                blnReturn = false;
                throw exc;
            }
            return blnReturn;
        }

        /// <summary>
        /// Checks if the user is allowed to view certain company details.
        /// </summary>
        /// <param name="vintFKUser">The User FK to check</param>
        /// <param name="vintFKCompany">The Company FK to check</param>
        /// <returns>A bool value</returns>
        public bool IsUserAllowedToViewCompany(int vintFKUser, int vintFKCompany)
        {
            // Permission defaults to denied. If no link row exists for the pair, the user may not
            // view the company.
            bool blnReturn = false;
            dstUserCompany.tblUserCompanyDataTable dtUserCompany = new dstUserCompany.tblUserCompanyDataTable();

            try
            {
                // Get the row from tblUserCompany
                if (this.GetUserCompanyRowByFKUserAndFKCompany(vintFKUser, vintFKCompany, ref dtUserCompany))
                {
                    // Get the whether blnCompanyView is true or false
                    blnReturn = dtUserCompany[0].blnCompanyView;
                }
            }
            catch (Exception exc)
            {
                // Any failure while reading the link is passed to the caller rather than being
                // treated as a denial.
                throw exc;
            }
            return blnReturn;
        }

        /// <summary>
        /// Checks if the user is allowed to edit certain company details.
        /// </summary>
        /// <param name="vintFKUser">The User FK to check</param>
        /// <param name="vintFKCompany">The Company FK to check</param>
        /// <returns>A bool value</returns>
        public bool IsUserAllowedToEditCompany(int vintFKUser, int vintFKCompany)
        {
            // Denied by default. Only a stored blnCompanyEdit of true grants edit rights.
            bool blnReturn = false;
            dstUserCompany.tblUserCompanyDataTable dtUserCompany = new dstUserCompany.tblUserCompanyDataTable();

            try
            {
                // Get the row from tblUserCompany
                if (this.GetUserCompanyRowByFKUserAndFKCompany(vintFKUser, vintFKCompany, ref dtUserCompany))
                {
                    // Get the whether blnCompanyEdit is true or false
                    blnReturn = dtUserCompany[0].blnCompanyEdit;
                }
            }
            catch (Exception exc)
            {
                throw exc;
            }
            return blnReturn;
        }

        /// <summary>
        /// Checks if the user is allowed to view certain employee details.
        /// </summary>
        /// <param name="vintFKUser">The  User FK to check</param>
        /// <param name="vintFKCompany">The Company FK to check</param>
        /// <returns>A bool value</returns>
        public bool IsUserAllowedToViewEmployee(int vintFKUser, int vintFKCompany)
        {
            // Denied by default when the user has no link to the company.
            bool blnReturn = false;
            dstUserCompany.tblUserCompanyDataTable dtUserCompany = new dstUserCompany.tblUserCompanyDataTable();

            try
            {
                // Get the row from tblUserCompany
                if (this.GetUserCompanyRowByFKUserAndFKCompany(vintFKUser, vintFKCompany, ref dtUserCompany))
                {
                    // Get the whether blnEmployeeView is true or false
                    blnReturn = dtUserCompany[0].blnEmployeeView;
                }
            }
            catch (Exception exc)
            {
                throw exc;
            }
            return blnReturn;
        }

        /// <summary>
        /// Checks if the user is allowed to edit certain employee details.
        /// </summary>
        /// <param name="vintFKUser">The User FK to check</param>
        /// <param name="vintFKCompany">The Company FK to check</param>
        /// <returns>A bool value</returns>
        public bool IsUserAllowedToEditEmployee(int vintFKUser, int vintFKCompany)
        {
            // Denied by default. Employee edit rights come only from a stored blnEmployeeEdit on
            // the user's link to this company.
            bool blnReturn = false;
            dstUserCompany.tblUserCompanyDataTable dtUserCompany = new dstUserCompany.tblUserCompanyDataTable();

            try
            {
                // Get the row from tblUserCompany
                if (this.GetUserCompanyRowByFKUserAndFKCompany(vintFKUser, vintFKCompany, ref dtUserCompany))
                {
                    // Get the whether blnEmployeeEdit is true or false
                    blnReturn = dtUserCompany[0].blnEmployeeEdit;
                }
            }
            catch (Exception exc)
            {
                throw exc;
            }
            return blnReturn;
        }

        #endregion
        #region "Public properties"

        #endregion
        #region "Private properties"

        #endregion
        #region "Private subs & functions"

        #endregion
    }
}
