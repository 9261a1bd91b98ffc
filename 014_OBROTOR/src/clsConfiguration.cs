using System;
using System.Collections.Generic;
using System.Data.SqlClient;

using QUAVOLIX;
using QUAVOLIX.Datasets.Standard;
using DraleRix.Generic;

namespace OBROTOR
{
    /// <summary>
    /// Business Logic Layer class associated with dstConfiguration.
    /// </summary>
    public class clsConfiguration
    {

        /// <summary>
        /// This method sets configuration row properties to their default values. When a new configuration record is required 
        /// (e.g. to be passed to insert in DAL) this method should be an initial call, which can be followed by a call to set
        /// property values that will normally only change during program use.
        /// </summary>
        public bool SetRowDefaults(ref dstConfiguration.tblConfigurationRow rdrConfiguration)
        {
            bool blnReturn = true;

            try
            {

                // Every column is given a value here so that the row can be inserted without
                // null-column errors. Dates use the shared default date instead of null, strings
                // use empty, and numbers and flags use zero or false. Callers set the real values
                // after this call.
                rdrConfiguration.lngFKVariant = 0;
                rdrConfiguration.dtmDateLastArchived = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrConfiguration.lngMigrationMode = 0;
                rdrConfiguration.strVersion = "";
                rdrConfiguration.lngReportTimeDelay = 0;
                rdrConfiguration.dtmDemoEndDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrConfiguration.blnDeveloper = false;
                rdrConfiguration.blnSuppressOrderMessage = false;
                rdrConfiguration.blnSuppressEOYMessage = false;
                rdrConfiguration.blnRenretroCouncil = false;
                rdrConfiguration.blnClientCodeSet = false;
                rdrConfiguration.lngSelectNumberofCompanies = 0;
                rdrConfiguration.lngCompanyIndex = 0;
                rdrConfiguration.blnUseSystemDate = false;
                rdrConfiguration.blnReportInitialise = false;
                rdrConfiguration.blnSearchAllCompaniesForEmployee = false;
                rdrConfiguration.blnEmploymentAgencyBilling = false;
                rdrConfiguration.blnUmbrellaCompany = false;
                rdrConfiguration.dblP6HighWaterMark = 0;
                rdrConfiguration.dblP9HighWaterMark = 0;
                rdrConfiguration.dblSl1HighWaterMark = 0;
                rdrConfiguration.dblSl2HighWaterMark = 0;
                rdrConfiguration.dblRemHighWaterMark = 0;
                rdrConfiguration.dblNotHighWaterMark = 0;
                rdrConfiguration.dtmVersionReminder = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrConfiguration.strLatestDownloadedVersion = "";
                rdrConfiguration.strPdfPayslipFilePath = "";
                rdrConfiguration.blnWinDefPrinter = false;

                rdrConfiguration.strGALRALIAServerName = "";
                rdrConfiguration.strGALRALIAInstanceName = "";
                rdrConfiguration.lngGALRALIASystemDatabaseID = 0;
                rdrConfiguration.strGALRALIAIniLocation = "";

                rdrConfiguration.strUserName = "";
                rdrConfiguration.strPassword = "";
                rdrConfiguration.strDomain = "";
                rdrConfiguration.strIPAddress = "";

                rdrConfiguration.blnThreePartP45Stat = false;
                rdrConfiguration.blnSQLBackupUsed = false;
                rdrConfiguration.blnShowCompanyRef = false;
                rdrConfiguration.blnNoParallelRun = false;
                rdrConfiguration.blnCompRefInCompCbo = false;
                rdrConfiguration.blnLeaveClosed = false;
                rdrConfiguration.strCMECExportPath = "";
                rdrConfiguration.blnDisableLoginCount = false;
                rdrConfiguration.blnFBINoDelay = false;
                rdrConfiguration.strPayslipEmailSubject = "";
                rdrConfiguration.blnPasswordEmployeePayslips = false;
                rdrConfiguration.blnRTIEnabled = false;
                rdrConfiguration.blnRTICompression = false;
                rdrConfiguration.strEP60FolderPath = "";
                rdrConfiguration.blnAutoAllocateFunding = false;
                rdrConfiguration.blnAutoAdjustForStatutoryFunding = false;
                rdrConfiguration.dtmRTIQuerySubmissionsDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrConfiguration.blnDoNotAdjustEffectiveDates = false;
                rdrConfiguration.strSageJournalPath = "";
                rdrConfiguration.blnPayrollLiteDemo = false;
                
                rdrConfiguration.blnHourlyNetCalculations = false;
                rdrConfiguration.strServer = "";
                rdrConfiguration.lngPortNumber = 0;
                // A new row starts with no submission or tax bill in progress, and with no
                // submitting user, which is held as key 0.
                rdrConfiguration.blnSubmissionInProgress = false;
                rdrConfiguration.lngFKUserOfSubmitter = 0;
                rdrConfiguration.strEPayslipFolderPath = "";
                rdrConfiguration.strEP45FolderPath = "";
                rdrConfiguration.strP32FolderPath = "";
                rdrConfiguration.strEP60EmailSubject = "";
                rdrConfiguration.strEP45EmailSubject = "";
                rdrConfiguration.strP32EmailSubject = "";
                rdrConfiguration.lngCustomerTypeEnum = 0;
                rdrConfiguration.blnPasswordP32Reports = false;
                rdrConfiguration.strMigrationPath = "";
                rdrConfiguration.blnTaxBillInProgress = false;
                // Zero is the starting value for the feature set, customer type and UI enums.
                // These values are read back by the methods below through a direct cast.
                rdrConfiguration.lngEnumFeatureSet = 0;
                rdrConfiguration.blnIncludeEOYDeclarations = false;
                rdrConfiguration.blnUseBureauEmailMessage = false;
                rdrConfiguration.lngSSRSStartWM = 0;
                rdrConfiguration.lngSSRSEndWM = 0;
                rdrConfiguration.lngenmUIStyle = 0;

                rdrConfiguration.lngenmInvoiceMigrationStatus = 0;
                rdrConfiguration.dtmInvoiceMigrationDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;


            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (System.Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }



        /// <summary>
        /// This method finds the configuration row identified by the integer that it receives as one of its parameters.
        /// The row is returned as a datatable. If there is no row with that primary key value an empty datatable is returned.
        /// </summary>
        public bool GetConfigurationRow(int vintPK, ref dstConfiguration.tblConfigurationDataTable rdtConfiguration)
        {
            bool blnReturn = true;

            clsDALConfiguration Function = new clsDALConfiguration();

            try
            {

                // The DAL's result is passed straight back. An empty table is the documented
                // outcome when no row has this key.
                blnReturn = Function.SelectRow(vintPK, ref rdtConfiguration);

            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (System.Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }


        /// <summary>
        /// This method gets all configuration rows and returns them as a datatable. If there are no rows an 
        /// empty datatable is returned.
        /// </summary>
        public bool GetConfigurationRows(ref dstConfiguration.tblConfigurationDataTable rdtConfiguration)
        {
            bool blnReturn = true;

            clsDALConfiguration Function = new clsDALConfiguration();

            try
            {
                blnReturn = Function.SelectRows(ref rdtConfiguration);
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (System.Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// This method deletes one configuration row. The row that gets deleted is the one with a primary key value
        /// corresponding to the integer parameter that is supplied.
        /// </summary>
        public bool DeleteConfigurationRow(int vintPK)
        {
            bool blnReturn = true;

            clsDALConfiguration Function = new clsDALConfiguration();

            try
            {

                blnReturn = Function.DeleteRow(vintPK);

            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (System.Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// This method deletes all configuration rows. It may be useful for testing, in which case it 
        /// would be called from the Test program.
        /// </summary>
        public bool DeleteConfigurationRows()
        {
            bool blnReturn = true;

            clsDALConfiguration Function = new clsDALConfiguration();

            try
            {
                // This removes every configuration row. Readers that take Rows[0] will then throw
                // until a new row is inserted.
                blnReturn = Function.DeleteRows();
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (System.Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// This method inserts a new configuration record in the database. Validation is performed in this BLL method 
        /// before the DAL method is called to field the actual insert.
        /// </summary>
        public bool InsertRow(dstConfiguration.tblConfigurationRow vdrConfiguration, ref int rintPKRowJustInserted,
                              ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            clsDALConfiguration Function = new clsDALConfiguration();
            clsConfigurationValidate Validate = new clsConfigurationValidate();

            try
            {
                // Validation runs first. When it fails, nothing is written to the database, the
                // method returns false, and the reasons are added to rlsBLLMessage.
                if (Validate.ValidateConfiguration(vdrConfiguration, ref rlsBLLMessage) == true)
                {										
                    blnReturn = Function.InsertRow(vdrConfiguration, ref rintPKRowJustInserted);

                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (System.Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        // overload
        /// <summary>
        /// This method inserts a new configuration record in the database. Validation is performed in this BLL method 
        /// before the DAL method is called to field the actual insert.
        /// </summary>
        public bool InsertRow(dstConfiguration.tblConfigurationRow vdrConfiguration, ref int rintPKRowJustInserted,
                              ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;

            clsDALConfiguration Function = new clsDALConfiguration();
            clsConfigurationValidate Validate = new clsConfigurationValidate();

            try
            {
                // This is the same as the other InsertRow, but the write goes through the caller's
                // connection and transaction, so committing or rolling back stays with the caller.
                if (Validate.ValidateConfiguration(vdrConfiguration, ref rlsBLLMessage) == true)
                {
                    blnReturn = Function.InsertRow(vdrConfiguration, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (System.Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }


        /// <summary>
        /// This method updates a configuration record. Validation is performed in this BLL method 
        /// before the DAL method is called to field the actual update.
        /// </summary>
        public bool UpdateRow(dstConfiguration.tblConfigurationRow vdrConfiguration, 
                              ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            clsDALConfiguration Function = new clsDALConfiguration();
            clsConfigurationValidate Validate = new clsConfigurationValidate();

            try
            {
                // Validation messages are added to the caller's list. When validation fails, the
                // update is skipped and false is returned.
                if (Validate.ValidateConfiguration(vdrConfiguration, ref rlsBLLMessage) == true)
                {
                    blnReturn = Function.UpdateRow(vdrConfiguration);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (System.Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        // overload
        /// <summary>
        /// This method updates a configuration record. Validation is performed in this BLL method 
        /// before the DAL method is called to field the actual update.
        /// </summary>
        public bool UpdateRow(dstConfiguration.tblConfigurationRow vdrConfiguration,
                              ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;

            clsDALConfiguration Function = new clsDALConfiguration();
            clsConfigurationValidate Validate = new clsConfigurationValidate();

            try
            {
                // The update runs inside the caller's transaction. This method never commits or
                // rolls it back.
                if (Validate.ValidateConfiguration(vdrConfiguration, ref rlsBLLMessage) == true)
                {
                    blnReturn = Function.UpdateRow(vdrConfiguration, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (System.Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// This method knows the difference between an insert and an update and therefore calls the correct method
        /// in the underlying DAL class to interact with the database. Validation is undertaken first however.
        /// </summary>
        public bool SaveRow(dstConfiguration.tblConfigurationRow vdrConfiguration, ref int rintPKRowJustInserted,
                            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnReturn = true;

            try
            {
                // A primary key above zero marks a row that already exists and is updated; zero or
                // a negative value means a new row, which is inserted and whose new key is
                // returned through rintPKRowJustInserted.
                if (vdrConfiguration.lngPKConfiguration > 0)
                {
                    blnReturn = UpdateRow(vdrConfiguration, ref rlsBLLMessage);
                }
                else
                {
                    blnReturn = InsertRow(vdrConfiguration, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (System.Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        // overload
        /// <summary>
        /// This method knows the difference between an insert and an update and therefore calls the correct method
        /// in the underlying DAL class to interact with the database. Validation is undertaken first however.
        /// </summary>
        public bool SaveRow(dstConfiguration.tblConfigurationRow vdrConfiguration, ref int rintPKRowJustInserted,
                            ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnReturn = true;

            try
            {
                // Same rule as the other SaveRow: a key above zero updates, anything else inserts,
                // and both paths run inside the caller's connection and transaction.
                if (vdrConfiguration.lngPKConfiguration > 0)
                {
                    blnReturn = UpdateRow(vdrConfiguration, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnReturn = InsertRow(vdrConfiguration, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (System.Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// This method finds configuration rows matching the foreign key value that it receives as one of its parameters.
        /// The rows that are found are returned as a datatable. If there are no such rows an empty datatable is returned.
        /// </summary>
        public bool GetRowsByFKVariant(int vintFK, ref dstConfiguration.tblConfigurationDataTable rdtConfiguration)
        {
            bool blnReturn = true;

            clsDALConfiguration Function = new clsDALConfiguration();

            try
            {
                blnReturn = Function.SelectByFKVariant(vintFK, ref rdtConfiguration);

            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (System.Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// This finds configuration rows whose submitter user key matches vintFK. An empty table
        /// means none were found.
        /// </summary>
        public bool GetRowsByFKUserOfSubmitter(int vintFK, ref dstConfiguration.tblConfigurationDataTable rdtConfiguration)
        {
            bool blnReturn = true;

            clsDALConfiguration Function = new clsDALConfiguration();

            try
            {
                blnReturn = Function.SelectByFKUserOfSubmitter(vintFK, ref rdtConfiguration);

            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (System.Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }


        /// <summary>
        /// This method deletes configuration rows matching the foreign key value that it receives as one of its parameters.
        /// It is useful for testing, but would only actually be called from a BLL method that deleted its parent record
        /// in a one-to-many relationship. What happens to the children is dependent on what database constraints are in place
        /// for the tables involved in the relationship, and that cannot be determined by reading this code. However normally we 
        /// should set things so that no values could be deleted without the UI warning the user.
        /// </summary>
        public bool DeleteRowsByFKVariant(int vintFK)
        {
            bool blnReturn = true;

            clsDALConfiguration Function = new clsDALConfiguration();

            try
            {
                // What happens to related data depends on the database constraints, not on this
                // code.
                blnReturn = Function.DeleteByFKVariant(vintFK);

            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (System.Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }
        
        /// <summary>
        /// This deletes the configuration rows whose submitter user key matches vintFK.
        /// </summary>
        public bool DeleteRowsByFKUserOfSubmitter(int vintFK)
        {
            bool blnReturn = true;

            clsDALConfiguration Function = new clsDALConfiguration();

            try
            {
                blnReturn = Function.DeleteByFKUserOfSubmitter(vintFK);

            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (System.Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }

        /// <summary>
        /// This method returns the feature set flag from the configuration table. 
        /// </summary>
        public Enums.FeatureSet GetFeatureSet()
        {
            bool blnReturn = true;

            clsConfiguration Function = new clsConfiguration();

            dstConfiguration.tblConfigurationDataTable dtConfiguration = new dstConfiguration.tblConfigurationDataTable();

            dstConfiguration.tblConfigurationRow drwConfiguration;

            // This stays zero when the read reports failure, so a failed read and a stored zero
            // look the same to the caller.
            Enums.FeatureSet enmFeatureSet = 0;

            try
            {
                blnReturn = Function.GetConfigurationRows(ref dtConfiguration);

                if (blnReturn == true)
                {
                    // Only the first configuration row is read, so the table is treated as holding
                    // a single row. If the read succeeds but returns no rows, Rows[0] throws and
                    // the exception reaches the caller.
                    drwConfiguration = (dstConfiguration.tblConfigurationRow)dtConfiguration.Rows[0];
                    // The stored integer is cast straight to the enum. A value with no matching
                    // member still casts without error, so callers get an unnamed enum value.
                    enmFeatureSet = (Enums.FeatureSet) drwConfiguration.lngEnumFeatureSet;
                }
            }
            catch (System.Data.SqlClient.SqlException exs)
            {
                blnReturn = false;
                throw exs;
            }
            catch (System.Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return enmFeatureSet;
        }


        /// <summary>
        /// Gets the Proxy settings from the database
        /// </summary>
        /// <param name="strIPAddress">IP Address of the proxy server</param>
        /// <param name="strDomain">Domain of the proxy server</param>
        /// <param name="strUserName">Username for the proxy server</param>
        /// <param name="strPassword">Password for the username for the proxy server</param>
        /// <param name="strServer">URL of the proxy server</param>
        /// <param name="intPortNumber">Port number of the proxy server</param>
        /// <returns>Boolean success</returns>
        public bool GetProxySettings(ref string strIPAddress, ref string strDomain, ref string strUserName,
                                     ref string strPassword, ref string strServer, ref int intPortNumber)
        {
            bool blnReturn = true;

            clsConfiguration BLLConfiguration = new clsConfiguration();

            dstConfiguration.tblConfigurationDataTable dtConfiguration = new dstConfiguration.tblConfigurationDataTable();

            try
            {
                if (BLLConfiguration.GetConfigurationRows(ref dtConfiguration) == true)
                {
                    // Only the first row is used. An empty table makes this index throw instead of
                    // returning false.
                    dstConfiguration.tblConfigurationRow rdrConfiguration = (dstConfiguration.tblConfigurationRow)dtConfiguration.Rows[0];

                    strIPAddress = rdrConfiguration.strIPAddress;
                    strDomain = rdrConfiguration.strDomain;
                    strUserName = rdrConfiguration.strUserName;
                    strPassword = rdrConfiguration.strPassword;
                    strServer = rdrConfiguration.strServer;
                    intPortNumber = rdrConfiguration.lngPortNumber;

                    // An empty IP address counts as "no proxy configured", so the method returns
                    // false even though the out values have already been filled from the row.
                    if (strIPAddress == "")
                    {
                        blnReturn = false;
                    }
                }
                else
                {
                    // If the read fails, the ref arguments keep whatever values the caller passed
                    // in.
                    blnReturn = false;
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (System.Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }


        /// <summary>
        /// This method gets the type of customer we are dealing with. This determines what parts of the code get used and what gets disabled. 
        /// Note that there is another configuration setting that is similar - the Feature Set. The feature set needs to be looked at before 
        /// this one as it determines what is hosted by whom. Basically if a payroll bureau wants to host itself, online submission to
        /// HMRC wouldn't be available to it and this configuration setting is however used when we take customer support databases down from
        /// the live server and into the dev environment. This one however relates to ongoing use on the live system.
        /// </summary>
        public Enums.CustomerType GetCustomerType()
        {
            bool blnReturn = true;

            clsConfiguration Function = new clsConfiguration();

            dstConfiguration.tblConfigurationDataTable dtConfiguration = new dstConfiguration.tblConfigurationDataTable();

            dstConfiguration.tblConfigurationRow drwConfiguration;

            // This stays zero when the read reports failure, so a failed read cannot be told apart
            // from a stored zero.
            Enums.CustomerType enmCustomerType = 0;

            try
            {
                blnReturn = Function.GetConfigurationRows(ref dtConfiguration);

                if (blnReturn == true)
                {
                    // Only the first row is used. If the read succeeds with no rows, this throws.
                    drwConfiguration = (dstConfiguration.tblConfigurationRow)dtConfiguration.Rows[0];
                    // The stored integer is cast without a range check, so a value outside the
                    // enum's members is passed through unchanged.
                    enmCustomerType = (Enums.CustomerType)drwConfiguration.lngCustomerTypeEnum;
                }
            }
            catch (System.Data.SqlClient.SqlException exs)
            {
                blnReturn = false;
                throw exs;
            }
            catch (System.Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return enmCustomerType;
        }

        /// <summary>
        /// Returns if the link between quartz office and the portal is activated.
        /// </summary>
        /// <param name="dtConfiguration">The datatable containing the single configuration row</param>
        /// <returns></returns>
        public bool IsPortalLinkActivated(dstConfiguration.tblConfigurationDataTable dtConfiguration)
        {
            // Unlike the other readers, this method takes a table the caller has already filled,
            // and it throws explicitly on null or empty rather than returning false.
            if (dtConfiguration == null)
            {
                throw new Exception("Datatable null.");
            }
            if (dtConfiguration.Rows.Count == 0)
            {
                throw new Exception("No configuration record found.");
            }
            

            // Only the first row is checked. Any status other than Activated, including values
            // with no enum member, gives false.
            var intValueOfStatus = dtConfiguration[0].lngenmPortalActivationStatus;

            ENMPORTALACTIVATIONSTATUS enmStatus = (ENMPORTALACTIVATIONSTATUS)intValueOfStatus;

            return (enmStatus == ENMPORTALACTIVATIONSTATUS.Activated);
        }

        #region nested class
        /// <summary>
        /// This nested class provides database version information for display to the user and to distinguish 
        /// between database and software versions during upgrades.
        /// </summary>
        public class clsDatabaseVersion
        {
            #region Attributes

            private string m_strDatabaseVersion;

            private int m_intMajorPart;

            private int m_intMinorPart;

            private int m_intRevisionPart;

            #endregion

            #region Public Properties

            // getter and setter for m_strDatabaseVersion
            public string DatabaseVersion
            {
                set { m_strDatabaseVersion = value; }
                get { return m_strDatabaseVersion; }
            }

            // getter and setter for m_intMajorPart
            public int MajorPart
            {
                set { m_intMajorPart = value; }
                get { return m_intMajorPart; }
            }

            // getter and setter for m_intMinorPart
            public int MinorPart
            {
                set { m_intMinorPart = value; }
                get { return m_intMinorPart; }
            }

            //getter and setter for m_intRevisionPart
            public int RevisionPart
            {
                set { m_intRevisionPart = value; }
                get { return m_intRevisionPart; }
            }

            #endregion

        /// <summary>
        /// This method gets the the database version and numerically represents it's constituent parts (major, minor, revision) 
        /// for use in compairing with the software version.
        /// </summary>
        public bool GetDatabaseVersionDetails()
        {
            bool blnReturn = true;

            clsConfiguration Function = new clsConfiguration();

            dstConfiguration.tblConfigurationDataTable dtConfiguration = new dstConfiguration.tblConfigurationDataTable();

            try
            {
                // This creates a separate clsConfiguration to read the rows. The version parts are
                // stored on this nested instance through its properties.
                blnReturn = Function.GetConfigurationRows(ref dtConfiguration);

                if (blnReturn == true)
                {
                    dstConfiguration.tblConfigurationRow drwConfiguration = (dstConfiguration.tblConfigurationRow)dtConfiguration.Rows[0];

                    DatabaseVersion = drwConfiguration.strVersion;

                    // The version is expected as three dot-separated numbers. For example "4.12.3"
                    // gives MajorPart 4, MinorPart 12 and RevisionPart 3. With fewer than three
                    // parts the index lookups throw, and a non-numeric part makes Convert.ToInt32
                    // throw a FormatException. Any parts after the third are ignored.
                    string[] strVersion = DatabaseVersion.Split('.');

                    MajorPart = Convert.ToInt32(strVersion[0]);
                    MinorPart = Convert.ToInt32(strVersion[1]);
                    RevisionPart = Convert.ToInt32(strVersion[2]);

                }
                else
                {
                    // When the read reports failure, all four values are reset to their empty or
                    // zero state, so callers never see values left over from an earlier call.
                    DatabaseVersion = "";
                    MajorPart = 0;
                    MinorPart = 0;
                    RevisionPart = 0;
                }
            }
            catch (System.Data.SqlClient.SqlException e)
            {
                blnReturn = false;
                throw e;
            }
            catch (System.Exception exc)
            {
                blnReturn = false;
                throw exc;
            }

            return blnReturn;
        }


        /// <summary>
        /// This method gets the the database version as Major.Minor.Revision in a string.
        /// </summary>
            public string GetDatabaseVersion()
            {
                bool blnReturn = true;

                clsConfiguration Function = new clsConfiguration();

                dstConfiguration.tblConfigurationDataTable dtConfiguration = new dstConfiguration.tblConfigurationDataTable();

                try
                {
                    blnReturn = Function.GetConfigurationRows(ref dtConfiguration);

                    if (blnReturn == true)
                    {
                        // Only the first row is used. An empty result makes this index throw.
                        dstConfiguration.tblConfigurationRow drwConfiguration = (dstConfiguration.tblConfigurationRow)dtConfiguration.Rows[0];

                        DatabaseVersion = drwConfiguration.strVersion;
                       
                    }
                }
                catch (System.Data.SqlClient.SqlException e)
                {

                    blnReturn = false;
                    throw e;
                }
                catch (System.Exception exc)
                {
                    blnReturn = false;
                    throw exc;
                }

                // When the read reports failure, this returns whatever DatabaseVersion already
                // held, which may be a value set by an earlier call on this instance.
                return DatabaseVersion;
            }

        }
        #endregion nested class
    }
}
