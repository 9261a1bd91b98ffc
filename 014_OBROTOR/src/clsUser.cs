using System;
using System.Collections.Generic;
using System.Linq;
using System.Data;
using DORVAVO.Datasets.Standard;
using DORVAVO.Datasets.Extended;
using DORVAVO;

namespace BRASAVEL
{
    //30/04/2014
    /// <summary>
    /// BLL for the tblUser
    /// </summary>
    public class clsUser
    {
        /// <summary>
        /// Get row(s) based on Key Fields
        /// </summary>
        /// <param name="rdtUser">Whole table passed to be filled, fill a null table for all rows</param>
        /// <param name="enmOrder">Order by</param>
        /// <returns>True if successfull</returns>
        public bool GetUserRowsForKeyFields(ref dstxUserKeyFields.vwUserKeyFieldsDataTable rdtUser, DORVAVO.clsEnum.enmUserKeyFieldsOrder enmOrder)
        {
            bool blnReturn = true;
            clsDALUser clsUserObject = new clsDALUser();

            try
            {
                blnReturn = clsUserObject.SelectRowsForKeyFields(ref rdtUser, enmOrder);
            }
            catch (System.Data.SqlClient.SqlException SQLexc) { blnReturn = false; throw SQLexc; }
            catch (Exception exc) { blnReturn = false; throw exc; }
            finally { }

            return blnReturn;
        }

        public bool GetRowsByWFKTeamForUserKeyFields(ref dstxUserKeyFields.vwUserKeyFieldsDataTable rdtUser, DORVAVO.clsEnum.enmUserKeyFieldsOrder enmOrder, int intFKTeam)
        {
            bool blnReturn = true;
            clsDALUser clsUserObject = new clsDALUser();

            try
            {
                blnReturn = clsUserObject.SelectByWFKTeamForUserKeyFields(ref rdtUser, enmOrder, intFKTeam);
            }
            catch (System.Data.SqlClient.SqlException SQLexc) { blnReturn = false; throw SQLexc; }
            catch (Exception exc) { blnReturn = false; throw exc; }
            finally { }

            return blnReturn;
        }

        /// <summary>
        /// Get user object row by its username and password
        /// </summary>
        /// <param name="vstrUsername">String of username</param>
        /// <param name="vstrPassword">String of password</param>
        /// <param name="rdtUser">Dataset returned, populated if the username and password is correct</param>
        /// <returns>True if succesfull</returns>
        public bool GetUserRowsByUsernameAndPassword(string vstrUsername, string vstrPassword, ref dstUser.tblUserDataTable rdtUser)
        {
            bool blnReturn = true;
            clsDALUser clsUserObject = new clsDALUser();
            dstUser.tblUserDataTable dtCompare = new dstUser.tblUserDataTable();

            try
            {
                blnReturn = clsUserObject.SelectRows(ref dtCompare);

                if (blnReturn)
                {
                    //surely its not case sensitive to username
                    var drFiltered = dtCompare.Where(u => u.strUserName.ToLower() == vstrUsername.ToLower() && u.strPassword == vstrPassword);

                    if (drFiltered.Any())
                    {
                        rdtUser.Merge(drFiltered.CopyToDataTable());
                    }
                    else
                    { blnReturn = false; }
                }
            }
            catch (System.Data.SqlClient.SqlException SQLexc) { blnReturn = false; throw SQLexc; }
            catch (Exception exc) { blnReturn = false; throw exc; }
            finally { }

            return blnReturn;
        }

        /// <summary>
        /// Get user name from username
        /// </summary>
        /// <param name="lngPKUser">tblUserpk</param>
        /// <returns>Name for tblUserpk given</returns>
        public static string GetUserNamebyPKUser(int lngPKUser)
        {
            clsDALUser clsUserObject = new clsDALUser();
            dstUser.tblUserDataTable dtUser = new dstUser.tblUserDataTable();
            string strName = "";

            try
            {
                if (clsUserObject.SelectRow(lngPKUser, ref dtUser))
                { strName = dtUser[0].strUserName; }
            }
            catch (System.Data.SqlClient.SqlException SQLexc) { throw SQLexc; }
            catch (Exception exc) { throw exc; }
            finally { }

            return strName;
        }

        /// <summary>
        /// Sets default values for a row (defaults with SQL, but needed for Main software work)
        /// </summary>
        /// <param name="rdrUser">tblUser row to be updated</param>
        /// <returns>True if successfull</returns>
        public bool SetRowDefaults(ref dstUser.tblUserRow rdrUser)
        {
            bool blnReturn = true;
            try
            {
                //assign defaults per column here
                rdrUser.strUserName = "";
                rdrUser.strPassword = "";
                rdrUser.blnLocked = false;
                rdrUser.blnLoggedOn = false;
                rdrUser.blnSupervisor = false;
                rdrUser.lngFKCompany = 0;
                rdrUser.lngFKEmployee = 0;
                rdrUser.blnRestoreWindowState = false;
                rdrUser.blnShowSplashScreen = false;
                rdrUser.blnRestoreCurrentCompany = false;
                rdrUser.blnRestoreCurrentEmployee = false;
                rdrUser.blnRestoreGroupingPriority = false;
                rdrUser.lngMDIWindowState = 0;
                rdrUser.blnQPayMode = false;
                rdrUser.blnArchive = false;
                rdrUser.blnQPayModeAllowed = false;

                rdrUser.blnShowReportSelection = false;
                rdrUser.blnShowReportMaximized = false;
                rdrUser.lngReportZoomLevel = 0;
                rdrUser.strDefaultArchivePath = "";
                rdrUser.blnCreateCompanies = false;
                rdrUser.lngFKCurrentSection = 0;
                rdrUser.blnFBIAllowed = false;
                rdrUser.strUserDefinedLabel1 = "";
                rdrUser.strUserDefinedLabel2 = "";
                rdrUser.strUserDefinedLabel3 = "";
                rdrUser.strUserDefinedLabel4 = "";
                rdrUser.strUserDefinedLabel5 = "";
                rdrUser.blnDisableQuerySub = false;
                rdrUser.lngSelectNumberOfCompanies = 0;

                rdrUser.blnBackupAllowed = false;

                rdrUser.lngCompanyIndex = 0;
                rdrUser.lngBulletinNumber = 0;
                rdrUser.blnHideBulletinMsg = false;
                rdrUser.blnHideXMLMsg = false;
                rdrUser.lngLoginCount = 0;
                rdrUser.dtmLastLoggedIn = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrUser.blnRTIUIEnabled = false;
                rdrUser.strHMRCExportFolderPath = "";
                rdrUser.lngSearchField = 0;
                rdrUser.lngComparisonField = 0;
                rdrUser.blnAutoGenerateEmpLetters = false;
                rdrUser.blnProduceExportFilesAfterPayrollClosed = false;
                rdrUser.strDisplayName = "";
                rdrUser.lngFKRole = 0;
                rdrUser.blnDataSecurityAdviceRejected = false;
                rdrUser.blnProcessPortalUpdates = false;
            }
            catch (System.Data.SqlClient.SqlException SQLexc) { blnReturn = false; throw SQLexc; }
            catch (Exception exc) { blnReturn = false; throw exc; }
            finally { }
            return blnReturn;
        }

        /// <summary>
        /// Get a single row for the UI layer
        /// </summary>
        /// <param name="vintPK">PK row</param>
        /// <param name="rdtUser">Whole table passed to be filled, fill a null table for all rows</param>
        /// <returns>True if successfull</returns>
        public bool GetUserRow(int vintPK, ref dstUser.tblUserDataTable rdtUser)
        {
            bool blnReturn = true;
            clsDALUser clsUserObject = new clsDALUser();

            try
            {
                blnReturn = clsUserObject.SelectRow(vintPK, ref rdtUser);
            }
            catch (System.Data.SqlClient.SqlException SQLexc) { blnReturn = false; throw SQLexc; }
            catch (Exception exc) { blnReturn = false; throw exc; }
            finally { }

            return blnReturn;
        }

        /// <summary>
        /// Get row(s) for the UI layer
        /// </summary>
        /// <param name="rdtUser">Whole table passed to be filled, fill a null table for all rows</param>
        /// <returns>True if successfull</returns>
        public bool GetUserRows(ref dstUser.tblUserDataTable rdtUser)
        {
            bool blnReturn = true;
            clsDALUser clsUserObject = new clsDALUser();

            try
            {
                blnReturn = clsUserObject.SelectRows(ref rdtUser);
            }
            catch (System.Data.SqlClient.SqlException SQLexc) { blnReturn = false; throw SQLexc; }
            catch (Exception exc) { blnReturn = false; throw exc; }
            finally { }

            return blnReturn;
        }

        /// <summary>
        /// Delete row for the UI layer
        /// </summary>
        /// <param name="vintPK">PK row</param>
        /// <returns>True if successfull</returns>
        public bool DeleteUserRow(int vintPK)
        {
            bool blnReturn = true;
            clsDALUser clsUserObject = new clsDALUser();

            try
            {
                blnReturn = clsUserObject.DeleteRow(vintPK);
            }
            catch (System.Data.SqlClient.SqlException SQLexc) { blnReturn = false; throw SQLexc; }
            catch (Exception exc) { blnReturn = false; throw exc; }
            finally { }

            return blnReturn;
        }

        /// <summary>
        /// Delete all rows for the UI layer
        /// </summary>
        /// <returns>True if successfull</returns>
        public bool DeleteUserRows()
        {
            bool blnReturn = true;
            clsDALUser clsUserObject = new clsDALUser();

            try
            {
                blnReturn = clsUserObject.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException SQLexc) { blnReturn = false; throw SQLexc; }
            catch (Exception exc) { blnReturn = false; throw exc; }
            finally { }

            return blnReturn;
        }

        /// <summary>
        /// Insert row for the UI layer
        /// </summary>
        /// <param name="vdrUser">DataRow with PK, ignored with default row passed to validate and insert</param>
        /// <param name="rintPKRowJustInserted">Output PK of the row that was inserted, PK 0 for fail</param>
        /// <param name="rlsBLLMessage">The BLL Messages</param>
        /// <returns>True if successfull</returns>
        public bool InsertRow(dstUser.tblUserRow vdrUser, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALUser clsUserDAL = new clsDALUser();
            clsUserValidate clsUserValidateObject = new clsUserValidate();

            try
            {
                //always validate pass row with messages to tell user why it failed
                if (clsUserValidateObject.ValidateUser(vdrUser, ref rlsBLLMessage))
                { blnReturn = clsUserDAL.InsertRow(vdrUser, ref rintPKRowJustInserted); }
                else
                { blnReturn = false; }
            }
            catch (System.Data.SqlClient.SqlException SQLexc) { blnReturn = false; throw SQLexc; }
            catch (Exception exc) { blnReturn = false; throw exc; }
            finally { }

            return blnReturn;
        }

        /// <summary>
        /// Insert row for the UI layer
        /// </summary>
        /// <param name="vdrUser">DataRow with PK, ignored with default row passed to validate and insert</param>
        /// <param name="rintPKRowJustInserted">Output PK of the row that was inserted, PK 0 for fail</param>
        /// <param name="rlsBLLMessage">The BLL Messages</param>
        /// <param name="rcnn">Reference to an open sql connection, provided by calling method.</param>
        /// <param name="rtrn">Reference to a transaction, provided by calling method.</param>
        /// <returns>True if successfull</returns>
        public bool InsertRow(dstUser.tblUserRow vdrUser, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,
                              ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALUser clsUserDAL = new clsDALUser();
            clsUserValidate clsUserValidateObject = new clsUserValidate();

            try
            {
                //always validate pass row with messages to tell user why it failed
                if (clsUserValidateObject.ValidateUser(vdrUser, ref rlsBLLMessage))
                { blnReturn = clsUserDAL.InsertRow(vdrUser, ref rintPKRowJustInserted, ref rcnn, ref rtrn); }
                else
                { blnReturn = false; }
            }
            catch (System.Data.SqlClient.SqlException SQLexc) { blnReturn = false; throw SQLexc; }
            catch (Exception exc) { blnReturn = false; throw exc; }
            finally { }

            return blnReturn;
        }

        /// <summary>
        /// Update row for the UI layer
        /// </summary>
        /// <param name="vdrUser">DataRow filled to update, must exist in db</param>
        /// <param name="rlsBLLMessage">The BLL Messages</param>
        /// <returns>True if successfull</returns>
        public bool UpdateRow(dstUser.tblUserRow vdrUser, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            clsDALUser clsUserDAL = new clsDALUser();
            clsUserValidate clsUserValidateObject = new clsUserValidate();

            try
            {
                if (clsUserValidateObject.ValidateUser(vdrUser, ref rlsBLLMessage))
                { blnReturn = clsUserDAL.UpdateRow(vdrUser); }
                else
                { blnReturn = false; }
            }
            catch (System.Data.SqlClient.SqlException SQLexc) { blnReturn = false; throw SQLexc; }
            catch (Exception exc) { blnReturn = false; throw exc; }
            finally { }

            return blnReturn;
        }

        /// <summary>
        /// Update row for the UI layer
        /// </summary>
        /// <param name="vdrUser">DataRow filled to update, must exist in db</param>
        /// <param name="rlsBLLMessage">The BLL Messages</param>
        /// <param name="rcnn">Reference to an open sql connection, provided by calling method.</param>
        /// <param name="rtrn">Reference to a transaction, provided by calling method.</param>
        /// <returns>True if successfull</returns>
        public bool UpdateRow(dstUser.tblUserRow vdrUser, ref List<clsBLLMessage> rlsBLLMessage,
                              ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnReturn = true;
            clsDALUser clsUserDAL = new clsDALUser();
            clsUserValidate clsUserValidateObject = new clsUserValidate();

            try
            {
                if (clsUserValidateObject.ValidateUser(vdrUser, ref rlsBLLMessage))
                { blnReturn = clsUserDAL.UpdateRow(vdrUser, ref rcnn, ref rtrn); }
                else
                { blnReturn = false; }
            }
            catch (System.Data.SqlClient.SqlException SQLexc) { blnReturn = false; throw SQLexc; }
            catch (Exception exc) { blnReturn = false; throw exc; }
            finally { }

            return blnReturn;
        }
	
        /// <summary>
        /// Save row for the UI layer, auto detects insert or update based on PK
        /// </summary>
        /// <param name="vdrUser">DataRow with PK, 0 for insert, otherwise filled to update, must exist in db</param>
        /// <param name="rintPKRowJustInserted">if inserted returns PK of the row that was inserted, 0 for fail, zero if update called</param>
        /// <param name="rlsBLLMessage">The BLL Messages</param>
        /// <returns>True if successfull</returns>
        public bool SaveRow(dstUser.tblUserRow vdrUser, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;
            try
            { if (vdrUser.lngPKUser > 0) { blnReturn = UpdateRow(vdrUser, ref rlsBLLMessage); } else { blnReturn = InsertRow(vdrUser, ref rintPKRowJustInserted, ref rlsBLLMessage); } }
            catch (System.Data.SqlClient.SqlException SQLexc) { blnReturn = false; throw SQLexc; }
            catch (Exception exc) { blnReturn = false; throw exc; }
            finally { }
            return blnReturn;
        }

        /// <summary>
        /// Save row for the UI layer, auto detects insert or update based on PK
        /// </summary>
        /// <param name="vdrUser">DataRow with PK, 0 for insert, otherwise filled to update, must exist in db</param>
        /// <param name="rintPKRowJustInserted">if inserted returns PK of the row that was inserted, 0 for fail, zero if update called</param>
        /// <param name="rlsBLLMessage">The BLL Messages</param>
        /// <param name="rcnn">Reference to an open sql connection, provided by calling method.</param>
        /// <param name="rtrn">Reference to a transaction, provided by calling method.</param>
        /// <returns>True if successfull</returns>
        public bool SaveRow(dstUser.tblUserRow vdrUser, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,
                            ref System.Data.SqlClient.SqlConnection rcnn, ref System.Data.SqlClient.SqlTransaction rtrn)
        {
            bool blnReturn = true;
            try
            { if (vdrUser.lngPKUser > 0) { blnReturn = UpdateRow(vdrUser, ref rlsBLLMessage, ref rcnn, ref rtrn); } else { blnReturn = InsertRow(vdrUser, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn); } }
            catch (System.Data.SqlClient.SqlException SQLexc) { blnReturn = false; throw SQLexc; }
            catch (Exception exc) { blnReturn = false; throw exc; }
            finally { }
            return blnReturn;
        }
 
        /// <summary>
        /// Get rows for the UI layer
        /// </summary>
        /// <param name="vintFK">FK table - vintFK is the PK of the table passed</param>
        /// <param name="rdtUser">Whole table passed to be filled, fill a null table for all rows</param>
        /// <returns>True if successfull</returns>
        public bool GetRowsByFKCompany(int vintFK, ref dstUser.tblUserDataTable rdtUser)
        {
            bool blnReturn = true;
            clsDALUser clsUserObject = new clsDALUser();

            try
            {
                blnReturn = clsUserObject.SelectByFKCompany(vintFK, ref rdtUser);
            }
            catch (System.Data.SqlClient.SqlException SQLexc) { blnReturn = false; throw SQLexc; }
            catch (Exception exc) { blnReturn = false; throw exc; }
            finally { }

            return blnReturn;
        }
		
        /// <summary>
        /// Get rows for the UI layer
        /// </summary>
        /// <param name="vintFK">FK table - vintFK is the PK of the table passed</param>
        /// <param name="rdtUser">Whole table passed to be filled, fill a null table for all rows</param>
        /// <returns>True if successfull</returns>
        public bool GetRowsByFKEmployee(int vintFK, ref dstUser.tblUserDataTable rdtUser)
        {
            bool blnReturn = true;
            clsDALUser clsUserObject = new clsDALUser();

            try
            {
                blnReturn = clsUserObject.SelectByFKEmployee(vintFK, ref rdtUser);
            }
            catch (System.Data.SqlClient.SqlException SQLexc) { blnReturn = false; throw SQLexc; }
            catch (Exception exc) { blnReturn = false; throw exc; }
            finally { }

            return blnReturn;
        }
		
        /// <summary>
        /// Get rows for the UI layer
        /// </summary>
        /// <param name="vintFK">FK table - vintFK is the PK of the table passed</param>
        /// <param name="rdtUser">Whole table passed to be filled, fill a null table for all rows</param>
        /// <returns>True if successfull</returns>
        public bool GetRowsByFKCurrentSection(int vintFK, ref dstUser.tblUserDataTable rdtUser)
        {
            bool blnReturn = true;
            clsDALUser clsUserObject = new clsDALUser();

            try
            {
                blnReturn = clsUserObject.SelectByFKCurrentSection(vintFK, ref rdtUser);
            }
            catch (System.Data.SqlClient.SqlException SQLexc) { blnReturn = false; throw SQLexc; }
            catch (Exception exc) { blnReturn = false; throw exc; }
            finally { }

            return blnReturn;
        }
		
        /// <summary>
        /// Get rows for the UI layer
        /// </summary>
        /// <param name="vintFK">FK table - vintFK is the PK of the table passed</param>
        /// <param name="rdtUser">Whole table passed to be filled, fill a null table for all rows</param>
        /// <returns>True if successfull</returns>
        public bool GetRowsByFKRole(int vintFK, ref dstUser.tblUserDataTable rdtUser)
        {
            bool blnReturn = true;
            clsDALUser clsUserObject = new clsDALUser();

            try
            {
                blnReturn = clsUserObject.SelectByFKRole(vintFK, ref rdtUser);
            }
            catch (System.Data.SqlClient.SqlException SQLexc) { blnReturn = false; throw SQLexc; }
            catch (Exception exc) { blnReturn = false; throw exc; }
            finally { }

            return blnReturn;
        }

        /// <summary>
        /// Delete rows for the UI layer
        /// </summary>
        /// <param name="vintFK">FK table - vintFK is the PK of the table passed</param>
        /// <returns>True if successfull</returns>
        public bool DeleteRowsByFKCompany(int vintFK)
        {
            bool blnReturn = true;
            clsDALUser clsUserObject = new clsDALUser();

            try
            {
                blnReturn = clsUserObject.DeleteByFKCompany(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLexc) { blnReturn = false; throw SQLexc; }
            catch (Exception exc) { blnReturn = false; throw exc; }
            finally { }

            return blnReturn;
        }
		
        /// <summary>
        /// Delete rows for the UI layer
        /// </summary>
        /// <param name="vintFK">FK table - vintFK is the PK of the table passed</param>
        /// <returns>True if successfull</returns>
        public bool DeleteRowsByFKEmployee(int vintFK)
        {
            bool blnReturn = true;
            clsDALUser clsUserObject = new clsDALUser();

            try
            {
                blnReturn = clsUserObject.DeleteByFKEmployee(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLexc) { blnReturn = false; throw SQLexc; }
            catch (Exception exc) { blnReturn = false; throw exc; }
            finally { }

            return blnReturn;
        }
		
        /// <summary>
        /// Delete rows for the UI layer
        /// </summary>
        /// <param name="vintFK">FK table - vintFK is the PK of the table passed</param>
        /// <returns>True if successfull</returns>
        public bool DeleteRowsByFKCurrentSection(int vintFK)
        {
            bool blnReturn = true;
            clsDALUser clsUserObject = new clsDALUser();

            try
            {
                blnReturn = clsUserObject.DeleteByFKCurrentSection(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLexc) { blnReturn = false; throw SQLexc; }
            catch (Exception exc) { blnReturn = false; throw exc; }
            finally { }

            return blnReturn;
        }
		
        /// <summary>
        /// Delete rows for the UI layer
        /// </summary>
        /// <param name="vintFK">FK table - vintFK is the PK of the table passed</param>
        /// <returns>True if successfull</returns>
        public bool DeleteRowsByFKRole(int vintFK)
        {
            bool blnReturn = true;
            clsDALUser clsUserObject = new clsDALUser();

            try
            {
                blnReturn = clsUserObject.DeleteByFKRole(vintFK);
            }
            catch (System.Data.SqlClient.SqlException SQLexc) { blnReturn = false; throw SQLexc; }
            catch (Exception exc) { blnReturn = false; throw exc; }
            finally { }

            return blnReturn;
        }

    } //end of clsUser class

} //end of namespace BRASAVEL
