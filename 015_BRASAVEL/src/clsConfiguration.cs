/*
 * Business-layer access to a configuration record that is read, defaulted, validated and saved
 * through the data-access class clsDALConfiguration. The readers each load every configuration row
 * into a fresh table and take the first row as the configuration. Nothing is cached between calls,
 * so each read goes back to the data-access layer. Writes are validated with
 * clsConfigurationValidate before the data-access class is called, and SaveRow chooses between
 * update and insert by primary key. The overloads that take a connection and transaction pass them
 * through unchanged, so the caller owns them. Every catch block rethrows, so a caller sees the
 * exception rather than a false result.
 */
using System;
using System.Collections.Generic;
using DORVAVO;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;
using System.Xml.Serialization;
using Newtonsoft.Json;
using GalneRen.Generic;

namespace BRASAVEL
{
    /// <summary>
    /// Holds no instance state, so any instance is interchangeable and the methods that create a
    /// new clsConfiguration internally behave the same as calls on the caller's instance.
    /// </summary>
    public class clsConfiguration
    {
        #region "structures"
        /// <summary>
        /// Wraps the configuration row's version string and its numeric parts; the values are only
        /// filled in by the two loader methods below and otherwise keep their defaults.
        /// </summary>
        public class clsDatabaseVersion
        {
            #region "Fields"
            /// <summary>
            /// Raw version text as stored in the configuration row, for example "3.12.7".
            /// </summary>
            private string vstrDatabaseVersion;
            private int vintMajorPart;
            private int vintMinorPart;
            private int vintRevisionPart;
            #endregion
            #region "Properties"
            public string DatabaseVersion
            {
                get { return vstrDatabaseVersion; }
                set { vstrDatabaseVersion = value; }
            }
            public int MajorPart
            {
                get { return vintMajorPart; }
                set { vintMajorPart = value; }
            }
            public int MinorPart
            {
                get { return vintMinorPart; }
                set { vintMinorPart = value; }
            }
            public int RevisionPart
            {
                get { return vintRevisionPart; }
                set { vintRevisionPart = value; }
            }
            #endregion


            /// <summary>
            /// Loads the configuration and fills DatabaseVersion plus the three numeric parts,
            /// returning the data layer's success flag.
            /// </summary>
            public bool GetDatabaseVersionDetails()
            {
                bool blnReturn = true;
                clsConfiguration clsConfig = new clsConfiguration();
                dstConfiguration.tblConfigurationDataTable dtConfig = new dstConfiguration.tblConfigurationDataTable();
                try
                {
                    // A false result leaves the table unread and sends control to the else branch,
                    // which clears all four properties.
                    blnReturn = clsConfig.GetConfigurationRows(ref dtConfig);
                    if (blnReturn == true)
                    {
                        // Only the first row is used. If success were reported with an empty
                        // table, Rows[0] would throw.
                        dstConfiguration.tblConfigurationRow rowConfig = (dstConfiguration.tblConfigurationRow)dtConfig.Rows[0];

                        DatabaseVersion = rowConfig.strVersion;
                        char[] delimiter;
                        delimiter = new char[] { '.' };
                        string[] arrValues = DatabaseVersion.Split(delimiter);
                        MajorPart = Convert.ToInt32(arrValues[0]);
                        MinorPart = Convert.ToInt32(arrValues[1]);
                        RevisionPart = Convert.ToInt32(arrValues[2]);
                    }
                    else
                    {
                        // On a failed read the object is reset to an empty version with zero
                        // parts, so values from a previous successful call do not survive.
                        DatabaseVersion = "";
                        MajorPart = 0;
                        MinorPart = 0;
                        RevisionPart = 0;
                    }
                }
                catch (SqlException Ex)
                {
                    blnReturn = false;
                    throw Ex;
                }
                catch (Exception Ex)
                {
                    blnReturn = false;
                    throw Ex;
                }
                return blnReturn;
            }
            /// <summary>
            /// Returns only the version string, without parsing it into parts, so a version in any
            /// format is accepted here.
            /// </summary>
            public string GetDatabaseVersion()
            {
                bool blnReturn = true;
                clsConfiguration clsConfig = new clsConfiguration();
                dstConfiguration.tblConfigurationDataTable dtConfig = new dstConfiguration.tblConfigurationDataTable();
                try
                {
                    blnReturn = clsConfig.GetConfigurationRows(ref dtConfig);
                    if (blnReturn == true)
                    {
                        dstConfiguration.tblConfigurationRow rowConfig = 
                            (dstConfiguration.tblConfigurationRow)dtConfig.Rows[0];

                        // When the read reports failure this assignment is skipped and the
                        // property keeps whatever it held before, which is null on a fresh
                        // instance.
                        DatabaseVersion = rowConfig.strVersion;

                    }

                }
                catch (SqlException Ex)
                {
                    blnReturn = false;
                    throw Ex;
                }
                catch (Exception Ex)
                {
                    blnReturn = false;
                    throw Ex;
                }
                return DatabaseVersion;
            }
        }
        #endregion

        #region "Class Code"
        /// <summary>
        /// Decides whether the application runs in test mode, from the database feature set and
        /// developer check first and from the INI file second.
        /// </summary>
        public static bool IsTestModeSet()
        {
            bool blnReturn = false;
            clsConfiguration config = new clsConfiguration();
            GalneRen.clsGeneric generics = new GalneRen.clsGeneric();

            try
            {
                // GetFeatureSet performs its own configuration read, and the developer check is
                // evaluated only when the feature set is not Standard, because && short-circuits.
                if((config.GetFeatureSet() != GalneRen.Generic.Enums.FeatureSet.Standard ) &&
                    generics.IsTalmevikDeveloper() == true)
                {
                    blnReturn = true;
                }
                else if (GalneRen.Generic.clsIO.GetINIFileString("Database", "Mode") == null)
                    blnReturn = false;
                else
                {
                    // The INI value is read a second time here after the null check. ToUpper makes
                    // the comparison case-insensitive, so "test" or "Test" also enable test mode,
                    // while any other value, including an empty string, leaves it off.
                    if (GalneRen.Generic.clsIO.GetINIFileString("Database", "Mode").ToUpper() ==
                        "TEST")
                        blnReturn = true;
                    else
                        blnReturn = false;
                }


            }
            catch (SqlException Ex)
            {
                throw Ex;
            }
            catch (Exception Ex)
            {
                throw Ex;
            }

            return blnReturn;
        }
        /// <summary>
        /// Returns the feature set stored in the configuration row, or Standard when the read
        /// reports failure.
        /// </summary>
        public GalneRen.Generic.Enums.FeatureSet GetFeatureSet()
        {
            bool blnSuccess = true;
            clsConfiguration clsConfig = new clsConfiguration();
            dstConfiguration.tblConfigurationDataTable dtConfig = new dstConfiguration.tblConfigurationDataTable();
            dstConfiguration.tblConfigurationRow rowConfig;
            // Standard is the fallback when no row is read.
            GalneRen.Generic.Enums.FeatureSet enmReturn = GalneRen.Generic.Enums.FeatureSet.Standard;
            try
            {
                blnSuccess = clsConfig.GetConfigurationRows(ref dtConfig);
                if (blnSuccess == true)
                {
                    rowConfig = (dstConfiguration.tblConfigurationRow)dtConfig.Rows[0];
                    // The stored integer is cast directly, so a value that is not a defined
                    // FeatureSet member passes through unchanged rather than failing.
                    enmReturn = (GalneRen.Generic.Enums.FeatureSet)rowConfig.lngEnumFeatureSet;

                }

            }
            catch (SqlException Ex)
            {
                blnSuccess = false;
                throw Ex;
            }
            catch (Exception Ex)
            {
                blnSuccess = false;
                throw Ex;
            }
            return enmReturn;
        }
        /// <summary>
        /// Copies the proxy fields of the configuration row into the six ref parameters and reports
        /// whether a usable proxy is configured.
        /// </summary>
        public bool GetProxySettings(ref string strIPAddress, ref string strDomain, ref string strUserName, ref string strPassword,
            ref string strServer, ref int intPortNumber)
        {
            bool blnSuccess = true;
            clsConfiguration clsConfig = new clsConfiguration();
            dstConfiguration.tblConfigurationDataTable dtConfig = new dstConfiguration.tblConfigurationDataTable();

            try
            {
                if (clsConfig.GetConfigurationRows(ref dtConfig) == true)
                {
                    dstConfiguration.tblConfigurationRow rowConfig = (dstConfiguration.tblConfigurationRow)dtConfig.Rows[0];

                    // All six outputs are overwritten before the address check below, so callers
                    // receive the stored values even when the method returns false.
                    strIPAddress = rowConfig.strIPAddress;
                    strDomain = rowConfig.strDomain;
                    strUserName = rowConfig.strUserName;
                    strPassword = rowConfig.strPassword;
                    strServer = rowConfig.strServer;
                    intPortNumber = rowConfig.lngPortNumber;

                    // An empty IP address is treated as "no proxy configured", and the method
                    // returns false even though the read succeeded.
                    if (strIPAddress == "")
                    {
                        blnSuccess = false;
                    }
                }
                else
                {
                    // When the read fails, the ref parameters are left exactly as the caller
                    // passed them.
                    blnSuccess = false;
                }
            }
            catch (SqlException Ex)
            {
                blnSuccess = false;
                throw Ex;
            }
            catch (Exception Ex)
            {
                blnSuccess = false;
                throw Ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Returns the customer type stored in the configuration row, cast from its integer column.
        /// </summary>
        public GalneRen.Generic.Enums.CustomerType GetCustomerType()
        {
            bool blnSuccess = true;
            clsConfiguration clsConfig = new clsConfiguration();
            dstConfiguration.tblConfigurationDataTable dtConfig = new dstConfiguration.tblConfigurationDataTable();
            dstConfiguration.tblConfigurationRow rowConfig;
            // The zero value of the enum is the result when the configuration read fails.
            GalneRen.Generic.Enums.CustomerType enmReturn = 0;
            try
            {
                blnSuccess = clsConfig.GetConfigurationRows(ref dtConfig);
                if (blnSuccess == true)
                {
                    rowConfig = (dstConfiguration.tblConfigurationRow)dtConfig.Rows[0];

                    enmReturn = (GalneRen.Generic.Enums.CustomerType) rowConfig.lngCustomerTypeEnum;
                    
                }

            }
            catch (SqlException Ex)
            {
                blnSuccess = false;
                throw Ex;
            }
            catch (Exception Ex)
            {
                blnSuccess = false;
                throw Ex;
            }
            return enmReturn;
        }

        /// <summary>
        /// Maps a report name to the PDF filename format column that applies to it, returning an
        /// empty string when the configuration cannot be read.
        /// </summary>
        public static string GetPDFFileNameFormatByReportName(string strReportName)
        {
            try
            {
                bool blnSuccess = false;
                string strReturn = "";
                clsConfiguration clsConfig = new clsConfiguration();
                dstConfiguration.tblConfigurationDataTable dtConfig = new dstConfiguration.tblConfigurationDataTable();
                blnSuccess = clsConfig.GetConfigurationRows(ref dtConfig);
                if (blnSuccess == true)
                {
                    dstConfiguration.tblConfigurationRow row = (dstConfiguration.tblConfigurationRow)dtConfig.Rows[0];

                    // The match is exact and case-sensitive, so "payslip" falls to the default. A
                    // null report name also reaches the default branch, because no case matches
                    // null.
                    switch (strReportName)
                    {
                        case "Payslip":
                            strReturn = row.strEPayslipPDFFilenameFormat;
                            break;
                        case "P45 Plain Paper":
                            strReturn = row.strEP45PDFFilenameFormat;
                            break;
                        case "Electronic P60":
                            strReturn = row.strEP60PDFFilenameFormat;
                            break;
                        // This report name is served by the EP32 format column rather than a
                        // column of its own.
                        case "HMRC Remittance Advice":
                            strReturn = row.strEP32PDFFilenameFormat;
                            break;
                        // Every unlisted report shares the "other reports" format.
                        default:
                            strReturn = row.strOtherReportsPDFFilenameFormat;
                            break;
                    }
                }

                return strReturn;
            }
            catch (Exception Ex)
            {

                throw Ex;
            }

        }

        /// <summary>
        /// Reports whether the stored invoice migration status equals the Done enum value; a failed
        /// read yields false.
        /// </summary>
        public static bool IsInvoiceMigrationAlreadyDone()
        {
            try
            {
                bool blnReturn = false;
                clsConfiguration clsConfig = new clsConfiguration();
                dstConfiguration.tblConfigurationDataTable dtConfig = new dstConfiguration.tblConfigurationDataTable();

                if (clsConfig.GetConfigurationRows(ref dtConfig) == true)
                {
                    dstConfiguration.tblConfigurationRow rowConfig = (dstConfiguration.tblConfigurationRow)dtConfig.Rows[0];

                    // The column holds the enum as an int, so the enum is cast for the comparison.
                    if (rowConfig.lngenmInvoiceMigrationStatus == (int)GalneRen.Generic.Enums.InvoiceMigrationStatus.Done)
                        blnReturn = true;
                    else
                        blnReturn = false;
                }

                return blnReturn;
            }
            catch (Exception Ex)
            {

                throw Ex;
            }

        }

        /// <summary>
        /// Marks invoice migration as done in the configuration row and saves it, adding any
        /// validation messages to the caller's list.
        /// </summary>
        public static bool SetInvoiceMigrationAlreadyDone(ref List<clsBLLMessage> rlsBLLMessage)
        {
            try
            {
                bool blnReturn = false;
                int lngRecordsRetured = 0;
                clsConfiguration clsConfig = new clsConfiguration();
                dstConfiguration.tblConfigurationDataTable dtConfig = new dstConfiguration.tblConfigurationDataTable();

                if (clsConfig.GetConfigurationRows(ref dtConfig) == true)
                {
                    dstConfiguration.tblConfigurationRow rowConfig = (dstConfiguration.tblConfigurationRow)dtConfig.Rows[0];

                    // Only the status and its timestamp are changed; every other column is saved
                    // with its current value.
                    rowConfig.lngenmInvoiceMigrationStatus = (int)GalneRen.Generic.Enums.InvoiceMigrationStatus.Done;
                    // DateTime.Now records local machine time, not UTC.
                    rowConfig.dtmInvoiceMigrationDate = System.DateTime.Now;

                    // SaveRow updates when the row has a positive primary key and inserts
                    // otherwise. The record counter is only written on the insert path, and a
                    // validation failure returns false without a save.
                    blnReturn = clsConfig.SaveRow(rowConfig, ref lngRecordsRetured, ref rlsBLLMessage);
                }

                return blnReturn;
            }
            catch (Exception Ex)
            {

                throw Ex;
            }
        }

        /// <summary>
        /// Works on a table the caller has already loaded, so it does not read the configuration
        /// itself and, unlike the other readers, fails loudly on missing data.
        /// </summary>
        public bool IsPortalLinkActivated(dstConfiguration.tblConfigurationDataTable dtConfiguration)
        {
            // A null table and an empty table raise distinct messages so the caller can tell them
            // apart.
            if (dtConfiguration == null)
            {
                throw new Exception("Datatable null.");
            }

            if (dtConfiguration.Rows.Count == 0)
            {
                throw new Exception("No configuration record found.");
            }

            // Only the first row is consulted, and only the exact Active value counts as
            // activated.
            return (dtConfiguration[0].lngenmPortalActivationStatus == 
                (int)GalneRen.Portal.Enums.PortalActivationStatus.Active);
        }
        /// <summary>
        /// Resets the columns of a configuration row to neutral defaults: zero for numbers and
        /// enums, false for flags, empty strings for text, and the shared default date for dates.
        /// </summary>
        public bool SetRowDefaults(ref dstConfiguration.tblConfigurationRow rdrConfiguration)
        {
            bool blnReturn = true;

            try
            {
                // The primary key lngPKConfiguration is not reset here, so a later SaveRow still
                // updates or inserts according to whatever key the row already carries.
                rdrConfiguration.lngFKVariant = 0;
                rdrConfiguration.dtmDateLastArchived = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrConfiguration.lngMigrationMode = 0;
                rdrConfiguration.strVersion = "";
                rdrConfiguration.lngReportTimeDelay = 0;
                rdrConfiguration.dtmDemoEndDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrConfiguration.blnDeveloper = false;
                rdrConfiguration.blnSuppressOrderMessage = false;
                rdrConfiguration.blnSuppressEOYMessage = false;
                rdrConfiguration.blnTelveRa = false;
                rdrConfiguration.blnClientCodeSet = false;
                rdrConfiguration.lngSelectNumberofCompanies = 0;
                rdrConfiguration.lngCompanyIndex = 0;
                rdrConfiguration.blnUseSystemDate = false;
                rdrConfiguration.blnReportInitialise = false;
                rdrConfiguration.blnSearchAllCompaniesForEmployee = false;
                rdrConfiguration.blnEmploymentAgencyBilling = false;
                rdrConfiguration.blnUmbrellaCompany = false;
                // High-water marks start at zero.
                rdrConfiguration.dblP6HighWaterMark = 0.0;
                rdrConfiguration.dblP9HighWaterMark = 0.0;
                rdrConfiguration.dblSl1HighWaterMark = 0.0;
                rdrConfiguration.dblSl2HighWaterMark = 0.0;
                rdrConfiguration.dblRemHighWaterMark = 0.0;
                rdrConfiguration.dblNotHighWaterMark = 0.0;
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
                rdrConfiguration.dtmRTIQuerySubmissionsDate = DORVAVO.clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrConfiguration.blnDoNotAdjustEffectiveDates = false;
                rdrConfiguration.strSageJournalPath = "";
                rdrConfiguration.blnPayrollLiteDemo = false;
                rdrConfiguration.blnHourlyNetCalculations = false;
                rdrConfiguration.strServer = "";
                rdrConfiguration.lngPortNumber = 0;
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
                rdrConfiguration.lngEnumFeatureSet = 0;
                rdrConfiguration.blnIncludeEOYDeclarations = false;
                rdrConfiguration.blnUseBureauEmailMessage = false;
                rdrConfiguration.lngSSRSStartWM = 0;
                rdrConfiguration.lngSSRSEndWM = 0;
                rdrConfiguration.lngenmUIStyle = 0;
                rdrConfiguration.strEPayslipPDFFilenameFormat = "";
                rdrConfiguration.strEP45PDFFilenameFormat = "";
                rdrConfiguration.strEP32PDFFilenameFormat = "";
                rdrConfiguration.strEP60PDFFilenameFormat = "";
                rdrConfiguration.strOtherReportsPDFFilenameFormat = "";
                // Zero is the enum value used for a row not yet marked as migrated.
                // IsInvoiceMigrationAlreadyDone treats any value other than Done as not migrated.
                rdrConfiguration.lngenmInvoiceMigrationStatus = 0;
                rdrConfiguration.dtmInvoiceMigrationDate = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
                rdrConfiguration.lngenmPortalActivationStatus = 0;
            }
            catch (SqlException Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;

        }		
		/// <summary>
		/// Fills the caller's table with the row whose primary key matches, returning the data
		/// layer's success flag unchanged.
		/// </summary>
		public bool GetConfigurationRow(int vintPK, ref dstConfiguration.tblConfigurationDataTable rdtConfiguration)
        {
			bool blnReturn = true;
			clsDALConfiguration clsDALConfiguration = new clsDALConfiguration();

			try
			{
				blnReturn=clsDALConfiguration.SelectRow(vintPK, ref rdtConfiguration);
			}
			catch(SqlException Ex)
			{
				blnReturn=false;
				throw Ex;
			}
			catch(Exception Ex)
			{
				blnReturn=false;
				throw Ex;
			}
			return blnReturn;
        }
		/// <summary>
		/// Fills the caller's table with all configuration rows. Every reader in this class relies
		/// on this method and on the first row it returns.
		/// </summary>
		public bool GetConfigurationRows(ref dstConfiguration.tblConfigurationDataTable rdtConfiguration)
        {
			bool blnReturn=true;
			clsDALConfiguration clsDALConfiguration=new clsDALConfiguration();

			try
			{
				blnReturn=clsDALConfiguration.SelectRows(ref rdtConfiguration);
			}
			catch(SqlException Ex)
			{
				blnReturn=false;
				throw Ex;
			}
			catch(Exception Ex)
			{
				blnReturn=false;
				throw Ex;
			}
			return blnReturn;
        }
		/// <summary>
		/// Deletes one configuration row by primary key through the data layer, without validation.
		/// </summary>
		public bool DeleteConfigurationRow(int vintPK)
        {
			bool blnSuccess=true;
			clsDALConfiguration clsDALConfiguration=new clsDALConfiguration();

			try
			{
				blnSuccess=clsDALConfiguration.DeleteRow(vintPK);
			}
			catch(SqlException Ex)
			{
				blnSuccess=false;
				throw Ex;
			}
			catch(Exception Ex)
			{
				blnSuccess=false;
				throw Ex;
			}
			return blnSuccess;
        }
		/// <summary>
		/// Deletes all configuration rows. Readers here then depend on how the data layer reports
		/// an empty read.
		/// </summary>
		public bool DeleteConfigurationRows()
        {
			bool blnSuccess=true;
			clsDALConfiguration clsDALConfiguration=new clsDALConfiguration();

			try
			{
				blnSuccess=clsDALConfiguration.DeleteRows();
			}
			catch(SqlException Ex)
			{
				blnSuccess=false;
				throw Ex;
			}
			catch(Exception Ex)
			{
				blnSuccess=false;
				throw Ex;
			}
			return blnSuccess;
        }
        /// <summary>
        /// Validates the row first and inserts it only if validation passes, writing the new key to
        /// rintPKRowJustInserted.
        /// </summary>
        public bool InsertRow(dstConfiguration.tblConfigurationRow vdrConfiguration, ref int rintPKRowJustInserted,
		    ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
			clsDALConfiguration clsDALConfiguration=new clsDALConfiguration();
			clsConfigurationValidate clsValidate=new clsConfigurationValidate();

			try
			{
				// Validation failures are reported through rlsBLLMessage, and the insert is
				// skipped entirely.
				blnSuccess= clsValidate.ValidateConfiguration(vdrConfiguration, ref rlsBLLMessage);
				if (blnSuccess==true)
				{
                    blnSuccess = clsDALConfiguration.InsertRow(vdrConfiguration, ref rintPKRowJustInserted);
				}
				else
				{
					// On a validation failure, rintPKRowJustInserted is left as the caller passed
					// it.
					blnSuccess=false;
				}
				
			}
			catch(SqlException Ex)
			{
				blnSuccess=false;
				throw Ex;
			}
			catch(Exception Ex)
			{
				blnSuccess=false;
				throw Ex;
			}
            return blnSuccess;
        }
        /// <summary>
        /// Same as the plain insert, but it runs on the caller's connection and transaction;
        /// committing or rolling back stays with the caller.
        /// </summary>
        public bool InsertRow(dstConfiguration.tblConfigurationRow vdrConfiguration, ref int rintPKRowJustInserted,
            ref List<clsBLLMessage> rlsBLLMessage, ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALConfiguration clsDALConfiguration = new clsDALConfiguration();
            clsConfigurationValidate clsValidate = new clsConfigurationValidate();

            try
            {
                blnSuccess = clsValidate.ValidateConfiguration(vdrConfiguration, ref rlsBLLMessage);
                if (blnSuccess == true)
                {
                    // The connection and transaction are passed by reference, so whatever the data
                    // layer assigns to them is visible to the caller.
                    blnSuccess = clsDALConfiguration.InsertRow(vdrConfiguration, ref rintPKRowJustInserted, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }

            }
            catch (SqlException Ex)
            {
                blnSuccess = false;
                throw Ex;
            }
            catch (Exception Ex)
            {
                blnSuccess = false;
                throw Ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Validates the row and updates it only if validation passes; messages accumulate in
        /// rlsBLLMessage.
        /// </summary>
        public bool UpdateRow(dstConfiguration.tblConfigurationRow vdrConfiguration, ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
			clsDALConfiguration clsDALConfiguration=new clsDALConfiguration();
			clsConfigurationValidate clsValidate=new clsConfigurationValidate();
			try
			{
				blnSuccess=clsValidate.ValidateConfiguration(vdrConfiguration,ref rlsBLLMessage);
				if(blnSuccess==true)
				{
					blnSuccess=clsDALConfiguration.UpdateRow(vdrConfiguration);
				}
				else
				{
					blnSuccess=false;
				}
	
			}
			catch(SqlException Ex)
			{
				blnSuccess=false;
				throw Ex;
			}
			catch(Exception Ex)
			{
				blnSuccess=false;
				throw Ex;
			}
            return blnSuccess;
        }
        /// <summary>
        /// Transactional form of UpdateRow. The caller supplies and later finishes the transaction.
        /// </summary>
        public bool UpdateRow(dstConfiguration.tblConfigurationRow vdrConfiguration, ref List<clsBLLMessage> rlsBLLMessage, 
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
            clsDALConfiguration clsDALConfiguration = new clsDALConfiguration();
            clsConfigurationValidate clsValidate = new clsConfigurationValidate();
            try
            {
                blnSuccess = clsValidate.ValidateConfiguration(vdrConfiguration, ref rlsBLLMessage);
                if (blnSuccess == true)
                {
                    blnSuccess = clsDALConfiguration.UpdateRow(vdrConfiguration, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = false;
                }

            }
            catch (SqlException Ex)
            {
                blnSuccess = false;
                throw Ex;
            }
            catch (Exception Ex)
            {
                blnSuccess = false;
                throw Ex;
            }
            return blnSuccess;
        }
        /// <summary>
        /// Routes to UpdateRow when the row's primary key is positive and to InsertRow otherwise,
        /// so a new row must carry a key of zero or less.
        /// </summary>
        public bool SaveRow(dstConfiguration.tblConfigurationRow vdrConfiguration, ref int rintPKRowJustInserted, 
            ref List<clsBLLMessage> rlsBLLMessage)
        {
            bool blnSuccess = true;
			try
			{
                // Example: a key of 5 updates the existing record, while a key of 0 or -1 inserts
                // a new one.
                if (vdrConfiguration.lngPKConfiguration > 0)
                {
                    blnSuccess = UpdateRow(vdrConfiguration, ref rlsBLLMessage);
                }
                else
                {
                    // rintPKRowJustInserted is only written on this insert path; after an update
                    // it keeps the caller's value.
                    blnSuccess = InsertRow(vdrConfiguration, ref rintPKRowJustInserted, ref rlsBLLMessage);
                }
			}
			catch(SqlException Ex)
			{
				blnSuccess=false;
				throw Ex;
			}
			catch(Exception Ex)
			{
				blnSuccess=false;
				throw Ex;
			}
			return blnSuccess;
        }
        /// <summary>
        /// Same routing as the plain SaveRow, with the caller's connection and transaction passed
        /// to whichever branch runs.
        /// </summary>
        public bool SaveRow(dstConfiguration.tblConfigurationRow vdrConfiguration, ref int rintPKRowJustInserted, ref List<clsBLLMessage> rlsBLLMessage,
            ref SqlConnection rcnn, ref SqlTransaction rtrn)
        {
            bool blnSuccess = true;
			try
			{
                if (vdrConfiguration.lngPKConfiguration > 0)
                {
                    blnSuccess = UpdateRow(vdrConfiguration, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
                else
                {
                    blnSuccess = InsertRow(vdrConfiguration, ref rintPKRowJustInserted, ref rlsBLLMessage, ref rcnn, ref rtrn);
                }
			}
			catch(SqlException Ex)
			{
				blnSuccess=false;
				throw Ex;
			}
			catch(Exception Ex)
			{
				blnSuccess=false;
				throw Ex;
			}
			return blnSuccess;
        }
        /// <summary>
        /// Fills the caller's table with the rows whose variant foreign key equals vintFK.
        /// </summary>
        public bool GetRowsByFKVariant(int vintFK,ref dstConfiguration.tblConfigurationDataTable rdtConfiguration)
        {
			bool blnReturn=true;
			clsDALConfiguration clsDALConfiguration= new clsDALConfiguration();

			try
			{
				blnReturn=clsDALConfiguration.SelectByFKVariant(vintFK, ref rdtConfiguration);
			}
			catch(SqlException Ex)
			{
				blnReturn = false;
				throw Ex;
			}
			catch(Exception Ex)
			{
				blnReturn = false;
				throw Ex;
			}
			return blnReturn;
        }
        /// <summary>
        /// Fills the caller's table with the rows whose submitting-user foreign key equals vintFK.
        /// </summary>
        public bool GetRowsByFKUserOfSubmitter(int vintFK, ref dstConfiguration.tblConfigurationDataTable rdtConfiguration)
        {
            bool blnReturn = true;
            clsDALConfiguration clsDALConfiguration = new clsDALConfiguration();

            try
            {
                blnReturn = clsDALConfiguration.SelectByFKUserOfSubmitter(vintFK, ref rdtConfiguration);
            }
            catch (SqlException Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            catch (Exception Ex)
            {
                blnReturn = false;
                throw Ex;
            }
            return blnReturn;
        }
        /// <summary>
        /// Deletes every row linked to the given variant key through the data layer, without
        /// validation.
        /// </summary>
        public bool DeleteRowsByFKVariant(int vintFK)
        {
			bool blnSuccess=true;
			clsDALConfiguration clsDALConfiguration=new clsDALConfiguration();

			try
			{
				blnSuccess=clsDALConfiguration.DeleteByFKVariant(vintFK);
			}
			catch(SqlException Ex)
			{
				blnSuccess=false;
				throw Ex;
			}
			catch(Exception Ex)
			{
				blnSuccess=false;
				throw Ex;
			}
			return blnSuccess;
        }
        /// <summary>
        /// Deletes every row linked to the given submitting-user key through the data layer,
        /// without validation.
        /// </summary>
        public bool DeleteRowsByFKUserOfSubmitter(int vintFK)
        {
            bool blnSuccess = true;
            clsDALConfiguration clsDALConfiguration = new clsDALConfiguration();

            try
            {
                blnSuccess = clsDALConfiguration.DeleteByFKUserOfSubmitter(vintFK);
            }
            catch (SqlException Ex)
            {
                blnSuccess = false;
                throw Ex;
            }
            catch (Exception Ex)
            {
                blnSuccess = false;
                throw Ex;
            }
            return blnSuccess;
        }
        #endregion
    }
}
