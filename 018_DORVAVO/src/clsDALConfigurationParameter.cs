/*
 * Builds the parameter list that a SQL command needs to write one configuration row to the
 * database. SetParameter takes a typed tblConfiguration row and adds one named, typed SqlParameter
 * to the caller's SqlCommand for each column it handles, after an optional key parameter when the
 * operation is Update. Null columns are replaced by fixed defaults, so the command never receives
 * DBNull from this code. The caller supplies the connection, the command text and the execution;
 * this class only fills in parameters. Any exception is passed back to the caller after the
 * method's result flag is set to false.
 */
using System;
using System.Data;
using System.Data.SqlClient;

namespace DORVAVO
{
	/// <summary>
	/// Holds no fields or state, so one instance can fill parameters for any number of commands;
	/// all of its work happens inside SetParameter.
	/// </summary>
	class clsDALConfigurationParameter
    {
		public bool SetParameter(ref SqlCommand rcmd, Datasets.Standard.dstConfiguration.tblConfigurationRow vdrConfiguration, clsEnum.enmSQLOperation venmSQLOperation)
		{
			// The result starts as true and stays true on every path that reaches the return,
			// because both catch blocks rethrow after setting it to false.
			bool SetParameterRet = default;
			SetParameterRet = true;
			// A failure part way through leaves the parameters added so far on the command,
			// because nothing removes them before the exception leaves this method.
			try
			{
				// Only Update adds the key parameter. Any other enmSQLOperation value skips it and
				// starts straight with @lngFKVariant.
				if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
				{
					// The key is read without an IsNull check, unlike every column below. For
					// Update the row must therefore have lngPKConfiguration set, or the typed
					// accessor throws before any other parameter is added.
					rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrConfiguration.lngPKConfiguration;
				}
				// Each column follows the same pattern. IsNull is checked by column name first,
				// because reading a null column through a typed DataSet property throws. The
				// default is sent instead, here 0 for an integer. A column name spelled
				// differently from the table's column makes IsNull throw.
				if (vdrConfiguration.IsNull("lngFKVariant"))
				{
					rcmd.Parameters.Add("@lngFKVariant", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngFKVariant", SqlDbType.Int).Value = vdrConfiguration.lngFKVariant;
				}

				// Null dates take clsDefaultColumnValues.dtm_DEFAULT_VALUE rather than DBNull, so
				// code reading the row back sees that value and not a null.
				if (vdrConfiguration.IsNull("dtmDateLastArchived"))
				{
					rcmd.Parameters.Add("@dtmDateLastArchived", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				}
				else
				{
					rcmd.Parameters.Add("@dtmDateLastArchived", SqlDbType.DateTime).Value = vdrConfiguration.dtmDateLastArchived;
				}

				// Null lngMigrationMode is sent as 0, so after a save a null and an explicit 0
				// cannot be told apart.
				if (vdrConfiguration.IsNull("lngMigrationMode"))
				{
					rcmd.Parameters.Add("@lngMigrationMode", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngMigrationMode", SqlDbType.Int).Value = vdrConfiguration.lngMigrationMode;
				}
				// Null strings are sent as an empty string. NVarChar carries Unicode text, and no
				// size is set, so SqlClient takes the length from the value.
				if (vdrConfiguration.IsNull("strVersion"))
				{
					rcmd.Parameters.Add("@strVersion", SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strVersion", SqlDbType.NVarChar).Value = vdrConfiguration.strVersion;
				}

				// lngReportTimeDelay follows the integer rule: null becomes 0, otherwise the row's
				// value is passed unchanged, with no range check here.
				if (vdrConfiguration.IsNull("lngReportTimeDelay"))
				{
					rcmd.Parameters.Add("@lngReportTimeDelay", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngReportTimeDelay", SqlDbType.Int).Value = vdrConfiguration.lngReportTimeDelay;
				}

				// dtmDemoEndDate uses the same date default as dtmDateLastArchived. Any code
				// comparing against this column needs to treat that default value as "not set".
				if (vdrConfiguration.IsNull("dtmDemoEndDate"))
				{
					rcmd.Parameters.Add("@dtmDemoEndDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				}
				else
				{
					rcmd.Parameters.Add("@dtmDemoEndDate", SqlDbType.DateTime).Value = vdrConfiguration.dtmDemoEndDate;
				}

				// Null Boolean columns are written as false through SqlDbType.Bit. After a save,
				// null and false are stored identically.
				if (vdrConfiguration.IsNull("blnDeveloper"))
				{
					rcmd.Parameters.Add("@blnDeveloper", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnDeveloper", SqlDbType.Bit).Value = vdrConfiguration.blnDeveloper;
				}

				if (vdrConfiguration.IsNull("blnSuppressOrderMessage"))
				{
					rcmd.Parameters.Add("@blnSuppressOrderMessage", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnSuppressOrderMessage", SqlDbType.Bit).Value = vdrConfiguration.blnSuppressOrderMessage;
				}

				if (vdrConfiguration.IsNull("blnSuppressEOYMessage"))
				{
					rcmd.Parameters.Add("@blnSuppressEOYMessage", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnSuppressEOYMessage", SqlDbType.Bit).Value = vdrConfiguration.blnSuppressEOYMessage;
				}

				// blnTelveRa follows the Bit rule like the flags around it. Null becomes false;
				// otherwise the row's flag is sent as is.
				if (vdrConfiguration.IsNull("blnTelveRa"))
				{
					rcmd.Parameters.Add("@blnTelveRa", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnTelveRa", SqlDbType.Bit).Value = vdrConfiguration.blnTelveRa;
				}

				if (vdrConfiguration.IsNull("blnClientCodeSet"))
				{
					rcmd.Parameters.Add("@blnClientCodeSet", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnClientCodeSet", SqlDbType.Bit).Value = vdrConfiguration.blnClientCodeSet;
				}

				// lngSelectNumberofCompanies and lngCompanyIndex below both fall back to 0. A
				// stored 0 may therefore mean either an explicit zero or a null column in the row.
				if (vdrConfiguration.IsNull("lngSelectNumberofCompanies"))
				{
					rcmd.Parameters.Add("@lngSelectNumberofCompanies", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngSelectNumberofCompanies", SqlDbType.Int).Value = vdrConfiguration.lngSelectNumberofCompanies;
				}

				if (vdrConfiguration.IsNull("lngCompanyIndex"))
				{
					rcmd.Parameters.Add("@lngCompanyIndex", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngCompanyIndex", SqlDbType.Int).Value = vdrConfiguration.lngCompanyIndex;
				}

				// The flags from blnUseSystemDate down to blnUmbrellaCompany each map null to
				// false independently; none depends on another's value.
				if (vdrConfiguration.IsNull("blnUseSystemDate"))
				{
					rcmd.Parameters.Add("@blnUseSystemDate", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnUseSystemDate", SqlDbType.Bit).Value = vdrConfiguration.blnUseSystemDate;
				}

				if (vdrConfiguration.IsNull("blnReportInitialise"))
				{
					rcmd.Parameters.Add("@blnReportInitialise", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnReportInitialise", SqlDbType.Bit).Value = vdrConfiguration.blnReportInitialise;
				}

				if (vdrConfiguration.IsNull("blnSearchAllCompaniesForEmployee"))
				{
					rcmd.Parameters.Add("@blnSearchAllCompaniesForEmployee", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnSearchAllCompaniesForEmployee", SqlDbType.Bit).Value = vdrConfiguration.blnSearchAllCompaniesForEmployee;
				}

				if (vdrConfiguration.IsNull("blnEmploymentAgencyBilling"))
				{
					rcmd.Parameters.Add("@blnEmploymentAgencyBilling", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnEmploymentAgencyBilling", SqlDbType.Bit).Value = vdrConfiguration.blnEmploymentAgencyBilling;
				}

				if (vdrConfiguration.IsNull("blnUmbrellaCompany"))
				{
					rcmd.Parameters.Add("@blnUmbrellaCompany", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnUmbrellaCompany", SqlDbType.Bit).Value = vdrConfiguration.blnUmbrellaCompany;
				}

				// The high-water-mark columns use SqlDbType.Float, which SqlClient maps to an
				// 8-byte double. That is why the null default is written as the double literal
				// 0.0d.
				if (vdrConfiguration.IsNull("dblP6HighWaterMark"))
				{
					rcmd.Parameters.Add("@dblP6HighWaterMark", SqlDbType.Float).Value = 0.0d;
				}
				else
				{
					rcmd.Parameters.Add("@dblP6HighWaterMark", SqlDbType.Float).Value = vdrConfiguration.dblP6HighWaterMark;
				}

				if (vdrConfiguration.IsNull("dblP9HighWaterMark"))
				{
					rcmd.Parameters.Add("@dblP9HighWaterMark", SqlDbType.Float).Value = 0.0d;
				}
				else
				{
					rcmd.Parameters.Add("@dblP9HighWaterMark", SqlDbType.Float).Value = vdrConfiguration.dblP9HighWaterMark;
				}

				// The Sl1, Sl2, Rem and Not marks below repeat the P6 and P9 rule: null becomes
				// 0.0, otherwise the row's double is sent.
				if (vdrConfiguration.IsNull("dblSl1HighWaterMark"))
				{
					rcmd.Parameters.Add("@dblSl1HighWaterMark", SqlDbType.Float).Value = 0.0d;
				}
				else
				{
					rcmd.Parameters.Add("@dblSl1HighWaterMark", SqlDbType.Float).Value = vdrConfiguration.dblSl1HighWaterMark;
				}

				if (vdrConfiguration.IsNull("dblSl2HighWaterMark"))
				{
					rcmd.Parameters.Add("@dblSl2HighWaterMark", SqlDbType.Float).Value = 0.0d;
				}
				else
				{
					rcmd.Parameters.Add("@dblSl2HighWaterMark", SqlDbType.Float).Value = vdrConfiguration.dblSl2HighWaterMark;
				}

				if (vdrConfiguration.IsNull("dblRemHighWaterMark"))
				{
					rcmd.Parameters.Add("@dblRemHighWaterMark", SqlDbType.Float).Value = 0.0d;
				}
				else
				{
					rcmd.Parameters.Add("@dblRemHighWaterMark", SqlDbType.Float).Value = vdrConfiguration.dblRemHighWaterMark;
				}

				if (vdrConfiguration.IsNull("dblNotHighWaterMark"))
				{
					rcmd.Parameters.Add("@dblNotHighWaterMark", SqlDbType.Float).Value = 0.0d;
				}
				else
				{
					rcmd.Parameters.Add("@dblNotHighWaterMark", SqlDbType.Float).Value = vdrConfiguration.dblNotHighWaterMark;
				}

				// dtmVersionReminder is the third column to use the shared date default. A change
				// to that constant changes what all of these date columns store for a null.
				if (vdrConfiguration.IsNull("dtmVersionReminder"))
				{
					rcmd.Parameters.Add("@dtmVersionReminder", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				}
				else
				{
					rcmd.Parameters.Add("@dtmVersionReminder", SqlDbType.DateTime).Value = vdrConfiguration.dtmVersionReminder;
				}

				// strLatestDownloadedVersion uses the same empty-string default and NVarChar type
				// as strVersion.
				if (vdrConfiguration.IsNull("strLatestDownloadedVersion"))
				{
					rcmd.Parameters.Add("@strLatestDownloadedVersion", SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strLatestDownloadedVersion", SqlDbType.NVarChar).Value = vdrConfiguration.strLatestDownloadedVersion;
				}

				// This column is sent as NChar, not NVarChar, the only NChar parameter in the
				// method. Its length is still taken from the value because no size is given.
				if (vdrConfiguration.IsNull("strPdfPayslipFilePath"))
				{
					rcmd.Parameters.Add("@strPdfPayslipFilePath", SqlDbType.NChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strPdfPayslipFilePath", SqlDbType.NChar).Value = vdrConfiguration.strPdfPayslipFilePath;
				}

				if (vdrConfiguration.IsNull("blnWinDefPrinter"))
				{
					rcmd.Parameters.Add("@blnWinDefPrinter", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnWinDefPrinter", SqlDbType.Bit).Value = vdrConfiguration.blnWinDefPrinter;
				}

				// The GALRALIA server, instance and ini location go through the string rule and
				// the database ID through the integer rule, so an unset group arrives as empty
				// strings and 0.
				if (vdrConfiguration.IsNull("strGALRALIAServerName"))
				{
					rcmd.Parameters.Add("@strGALRALIAServerName", SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strGALRALIAServerName", SqlDbType.NVarChar).Value = vdrConfiguration.strGALRALIAServerName;
				}

				if (vdrConfiguration.IsNull("strGALRALIAInstanceName"))
				{
					rcmd.Parameters.Add("@strGALRALIAInstanceName", SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strGALRALIAInstanceName", SqlDbType.NVarChar).Value = vdrConfiguration.strGALRALIAInstanceName;
				}

				if (vdrConfiguration.IsNull("lngGALRALIASystemDatabaseID"))
				{
					rcmd.Parameters.Add("@lngGALRALIASystemDatabaseID", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngGALRALIASystemDatabaseID", SqlDbType.Int).Value = vdrConfiguration.lngGALRALIASystemDatabaseID;
				}

				if (vdrConfiguration.IsNull("strGALRALIAIniLocation"))
				{
					rcmd.Parameters.Add("@strGALRALIAIniLocation", SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strGALRALIAIniLocation", SqlDbType.NVarChar).Value = vdrConfiguration.strGALRALIAIniLocation;
				}

				// strUserName, strPassword and strDomain are passed exactly as the row holds them;
				// this method applies no transformation to any of them.
				if (vdrConfiguration.IsNull("strUserName"))
				{
					rcmd.Parameters.Add("@strUserName", SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strUserName", SqlDbType.NVarChar).Value = vdrConfiguration.strUserName;
				}

				if (vdrConfiguration.IsNull("strPassword"))
				{
					rcmd.Parameters.Add("@strPassword", SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strPassword", SqlDbType.NVarChar).Value = vdrConfiguration.strPassword;
				}

				if (vdrConfiguration.IsNull("strDomain"))
				{
					rcmd.Parameters.Add("@strDomain", SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strDomain", SqlDbType.NVarChar).Value = vdrConfiguration.strDomain;
				}

				// strIPAddress is sent as plain text with the string default; no format is checked
				// here.
				if (vdrConfiguration.IsNull("strIPAddress"))
				{
					rcmd.Parameters.Add("@strIPAddress", SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strIPAddress", SqlDbType.NVarChar).Value = vdrConfiguration.strIPAddress;
				}

				// The flags from blnThreePartP45Stat to blnLeaveClosed each use the Bit default of
				// false.
				if (vdrConfiguration.IsNull("blnThreePartP45Stat"))
				{
					rcmd.Parameters.Add("@blnThreePartP45Stat", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnThreePartP45Stat", SqlDbType.Bit).Value = vdrConfiguration.blnThreePartP45Stat;
				}

				if (vdrConfiguration.IsNull("blnSQLBackupUsed"))
				{
					rcmd.Parameters.Add("@blnSQLBackupUsed", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnSQLBackupUsed", SqlDbType.Bit).Value = vdrConfiguration.blnSQLBackupUsed;
				}

				if (vdrConfiguration.IsNull("blnShowCompanyRef"))
				{
					rcmd.Parameters.Add("@blnShowCompanyRef", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnShowCompanyRef", SqlDbType.Bit).Value = vdrConfiguration.blnShowCompanyRef;
				}

				if (vdrConfiguration.IsNull("blnNoParallelRun"))
				{
					rcmd.Parameters.Add("@blnNoParallelRun", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnNoParallelRun", SqlDbType.Bit).Value = vdrConfiguration.blnNoParallelRun;
				}

				if (vdrConfiguration.IsNull("blnCompRefInCompCbo"))
				{
					rcmd.Parameters.Add("@blnCompRefInCompCbo", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnCompRefInCompCbo", SqlDbType.Bit).Value = vdrConfiguration.blnCompRefInCompCbo;
				}

				if (vdrConfiguration.IsNull("blnLeaveClosed"))
				{
					rcmd.Parameters.Add("@blnLeaveClosed", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnLeaveClosed", SqlDbType.Bit).Value = vdrConfiguration.blnLeaveClosed;
				}

				// strCMECExportPath is sent as held in the row; no check is made here that the
				// path exists.
				if (vdrConfiguration.IsNull("strCMECExportPath"))
				{
					rcmd.Parameters.Add("@strCMECExportPath", SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strCMECExportPath", SqlDbType.NVarChar).Value = vdrConfiguration.strCMECExportPath;
				}

				if (vdrConfiguration.IsNull("blnDisableLoginCount"))
				{
					rcmd.Parameters.Add("@blnDisableLoginCount", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnDisableLoginCount", SqlDbType.Bit).Value = vdrConfiguration.blnDisableLoginCount;
				}

				if (vdrConfiguration.IsNull("blnFBINoDelay"))
				{
					rcmd.Parameters.Add("@blnFBINoDelay", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnFBINoDelay", SqlDbType.Bit).Value = vdrConfiguration.blnFBINoDelay;
				}

				// The email subject parameters use VarChar. Unlike the NVarChar parameters, this
				// sends non-Unicode text.
				if (vdrConfiguration.IsNull("strPayslipEmailSubject"))
				{
					rcmd.Parameters.Add("@strPayslipEmailSubject", SqlDbType.VarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strPayslipEmailSubject", SqlDbType.VarChar).Value = vdrConfiguration.strPayslipEmailSubject;
				}

				if (vdrConfiguration.IsNull("blnPasswordEmployeePayslips"))
				{
					rcmd.Parameters.Add("@blnPasswordEmployeePayslips", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnPasswordEmployeePayslips", SqlDbType.Bit).Value = vdrConfiguration.blnPasswordEmployeePayslips;
				}

				// blnRTIEnabled and blnRTICompression are sent independently. This method does not
				// tie the compression flag to the enabled flag.
				if (vdrConfiguration.IsNull("blnRTIEnabled"))
				{
					rcmd.Parameters.Add("@blnRTIEnabled", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnRTIEnabled", SqlDbType.Bit).Value = vdrConfiguration.blnRTIEnabled;
				}

				if (vdrConfiguration.IsNull("blnRTICompression"))
				{
					rcmd.Parameters.Add("@blnRTICompression", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnRTICompression", SqlDbType.Bit).Value = vdrConfiguration.blnRTICompression;
				}

				// strEP60FolderPath, like the other folder paths further down, is sent as text
				// with an empty-string default when null.
				if (vdrConfiguration.IsNull("strEP60FolderPath"))
				{
					rcmd.Parameters.Add("@strEP60FolderPath", SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strEP60FolderPath", SqlDbType.NVarChar).Value = vdrConfiguration.strEP60FolderPath;
				}

				if (vdrConfiguration.IsNull("blnAutoAllocateFunding"))
				{
					rcmd.Parameters.Add("@blnAutoAllocateFunding", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnAutoAllocateFunding", SqlDbType.Bit).Value = vdrConfiguration.blnAutoAllocateFunding;
				}

				if (vdrConfiguration.IsNull("blnAutoAdjustForStatutoryFunding"))
				{
					rcmd.Parameters.Add("@blnAutoAdjustForStatutoryFunding", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnAutoAdjustForStatutoryFunding", SqlDbType.Bit).Value = vdrConfiguration.blnAutoAdjustForStatutoryFunding;
				}

				// dtmRTIQuerySubmissionsDate uses the shared date default when the row holds no
				// date.
				if (vdrConfiguration.IsNull("dtmRTIQuerySubmissionsDate"))
				{
					rcmd.Parameters.Add("@dtmRTIQuerySubmissionsDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				}
				else
				{
					rcmd.Parameters.Add("@dtmRTIQuerySubmissionsDate", SqlDbType.DateTime).Value = vdrConfiguration.dtmRTIQuerySubmissionsDate;
				}

				if (vdrConfiguration.IsNull("blnDoNotAdjustEffectiveDates"))
				{
					rcmd.Parameters.Add("@blnDoNotAdjustEffectiveDates", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnDoNotAdjustEffectiveDates", SqlDbType.Bit).Value = vdrConfiguration.blnDoNotAdjustEffectiveDates;
				}

				// strSageJournalPath is a plain NVarChar string with the empty default.
				if (vdrConfiguration.IsNull("strSageJournalPath"))
				{
					rcmd.Parameters.Add("@strSageJournalPath", SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strSageJournalPath", SqlDbType.NVarChar).Value = vdrConfiguration.strSageJournalPath;
				}

				if (vdrConfiguration.IsNull("blnPayrollLiteDemo"))
				{
					rcmd.Parameters.Add("@blnPayrollLiteDemo", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnPayrollLiteDemo", SqlDbType.Bit).Value = vdrConfiguration.blnPayrollLiteDemo;
				}

				if (vdrConfiguration.IsNull("blnHourlyNetCalculations"))
				{
					rcmd.Parameters.Add("@blnHourlyNetCalculations", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnHourlyNetCalculations", SqlDbType.Bit).Value = vdrConfiguration.blnHourlyNetCalculations;
				}

				if (vdrConfiguration.IsNull("strServer"))
				{
					rcmd.Parameters.Add("@strServer", SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strServer", SqlDbType.NVarChar).Value = vdrConfiguration.strServer;
				}

				// lngPortNumber is sent as given, with 0 when null. No port range is enforced
				// here.
				if (vdrConfiguration.IsNull("lngPortNumber"))
				{
					rcmd.Parameters.Add("@lngPortNumber", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngPortNumber", SqlDbType.Int).Value = vdrConfiguration.lngPortNumber;
				}

				// blnSubmissionInProgress and lngFKUserOfSubmitter are written in the same call as
				// every other column. The stored values are whatever the row held when this method
				// ran.
				if (vdrConfiguration.IsNull("blnSubmissionInProgress"))
				{
					rcmd.Parameters.Add("@blnSubmissionInProgress", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnSubmissionInProgress", SqlDbType.Bit).Value = vdrConfiguration.blnSubmissionInProgress;
				}

				if (vdrConfiguration.IsNull("lngFKUserOfSubmitter"))
				{
					rcmd.Parameters.Add("@lngFKUserOfSubmitter", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngFKUserOfSubmitter", SqlDbType.Int).Value = vdrConfiguration.lngFKUserOfSubmitter;
				}

				// The EPayslip, EP45 and P32 folder paths all use NVarChar with the empty-string
				// default.
				if (vdrConfiguration.IsNull("strEPayslipFolderPath"))
				{
					rcmd.Parameters.Add("@strEPayslipFolderPath", SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strEPayslipFolderPath", SqlDbType.NVarChar).Value = vdrConfiguration.strEPayslipFolderPath;
				}

				if (vdrConfiguration.IsNull("strEP45FolderPath"))
				{
					rcmd.Parameters.Add("@strEP45FolderPath", SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strEP45FolderPath", SqlDbType.NVarChar).Value = vdrConfiguration.strEP45FolderPath;
				}

				if (vdrConfiguration.IsNull("strP32FolderPath"))
				{
					rcmd.Parameters.Add("@strP32FolderPath", SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strP32FolderPath", SqlDbType.NVarChar).Value = vdrConfiguration.strP32FolderPath;
				}

				// The EP60, EP45 and P32 subject parameters below match strPayslipEmailSubject in
				// using VarChar, not NVarChar.
				if (vdrConfiguration.IsNull("strEP60EmailSubject"))
				{
					rcmd.Parameters.Add("@strEP60EmailSubject", SqlDbType.VarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strEP60EmailSubject", SqlDbType.VarChar).Value = vdrConfiguration.strEP60EmailSubject;
				}

				if (vdrConfiguration.IsNull("strEP45EmailSubject"))
				{
					rcmd.Parameters.Add("@strEP45EmailSubject", SqlDbType.VarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strEP45EmailSubject", SqlDbType.VarChar).Value = vdrConfiguration.strEP45EmailSubject;
				}

				if (vdrConfiguration.IsNull("strP32EmailSubject"))
				{
					rcmd.Parameters.Add("@strP32EmailSubject", SqlDbType.VarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strP32EmailSubject", SqlDbType.VarChar).Value = vdrConfiguration.strP32EmailSubject;
				}

				// Columns whose names carry "Enum" or "enm" are sent as plain Int values. A null
				// becomes 0, so the matching enum needs 0 to be a value callers can handle.
				if (vdrConfiguration.IsNull("lngCustomerTypeEnum"))
				{
					rcmd.Parameters.Add("@lngCustomerTypeEnum", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngCustomerTypeEnum", SqlDbType.Int).Value = vdrConfiguration.lngCustomerTypeEnum;
				}

				if (vdrConfiguration.IsNull("blnPasswordP32Reports"))
				{
					rcmd.Parameters.Add("@blnPasswordP32Reports", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnPasswordP32Reports", SqlDbType.Bit).Value = vdrConfiguration.blnPasswordP32Reports;
				}

				// strMigrationPath is sent as a string with the empty default; lngMigrationMode
				// near the top is a separate integer column.
				if (vdrConfiguration.IsNull("strMigrationPath"))
				{
					rcmd.Parameters.Add("@strMigrationPath", SqlDbType.NVarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strMigrationPath", SqlDbType.NVarChar).Value = vdrConfiguration.strMigrationPath;
				}

				if (vdrConfiguration.IsNull("blnTaxBillInProgress"))
				{
					rcmd.Parameters.Add("@blnTaxBillInProgress", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnTaxBillInProgress", SqlDbType.Bit).Value = vdrConfiguration.blnTaxBillInProgress;
				}

				// lngEnumFeatureSet follows the same integer rule, with null becoming 0.
				if (vdrConfiguration.IsNull("lngEnumFeatureSet"))
				{
					rcmd.Parameters.Add("@lngEnumFeatureSet", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngEnumFeatureSet", SqlDbType.Int).Value = vdrConfiguration.lngEnumFeatureSet;
				}

				if (vdrConfiguration.IsNull("blnIncludeEOYDeclarations"))
				{
					rcmd.Parameters.Add("@blnIncludeEOYDeclarations", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnIncludeEOYDeclarations", SqlDbType.Bit).Value = vdrConfiguration.blnIncludeEOYDeclarations;
				}

				if (vdrConfiguration.IsNull("blnUseBureauEmailMessage"))
				{
					rcmd.Parameters.Add("@blnUseBureauEmailMessage", SqlDbType.Bit).Value = false;
				}
				else
				{
					rcmd.Parameters.Add("@blnUseBureauEmailMessage", SqlDbType.Bit).Value = vdrConfiguration.blnUseBureauEmailMessage;
				}

				// lngSSRSStartWM and lngSSRSEndWM are sent separately. Nothing here checks that
				// the start value is below the end value.
				if (vdrConfiguration.IsNull("lngSSRSStartWM"))
				{
					rcmd.Parameters.Add("@lngSSRSStartWM", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngSSRSStartWM", SqlDbType.Int).Value = vdrConfiguration.lngSSRSStartWM;
				}

				if (vdrConfiguration.IsNull("lngSSRSEndWM"))
				{
					rcmd.Parameters.Add("@lngSSRSEndWM", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngSSRSEndWM", SqlDbType.Int).Value = vdrConfiguration.lngSSRSEndWM;
				}

				if (vdrConfiguration.IsNull("lngenmUIStyle"))
				{
					rcmd.Parameters.Add("@lngenmUIStyle", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngenmUIStyle", SqlDbType.Int).Value = vdrConfiguration.lngenmUIStyle;
				}

				// The PDF filename format parameters all use VarChar with an empty-string default.
				// A null format therefore reaches the database as an empty string.
				if (vdrConfiguration.IsNull("strEPayslipPDFFilenameFormat"))
				{
					rcmd.Parameters.Add("@strEPayslipPDFFilenameFormat", SqlDbType.VarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strEPayslipPDFFilenameFormat", SqlDbType.VarChar).Value = vdrConfiguration.strEPayslipPDFFilenameFormat;
				}

				if (vdrConfiguration.IsNull("strEP45PDFFilenameFormat"))
				{
					rcmd.Parameters.Add("@strEP45PDFFilenameFormat", SqlDbType.VarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strEP45PDFFilenameFormat", SqlDbType.VarChar).Value = vdrConfiguration.strEP45PDFFilenameFormat;
				}

				if (vdrConfiguration.IsNull("strEP32PDFFilenameFormat"))
				{
					rcmd.Parameters.Add("@strEP32PDFFilenameFormat", SqlDbType.VarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strEP32PDFFilenameFormat", SqlDbType.VarChar).Value = vdrConfiguration.strEP32PDFFilenameFormat;
				}

				if (vdrConfiguration.IsNull("strEP60PDFFilenameFormat"))
				{
					rcmd.Parameters.Add("@strEP60PDFFilenameFormat", SqlDbType.VarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strEP60PDFFilenameFormat", SqlDbType.VarChar).Value = vdrConfiguration.strEP60PDFFilenameFormat;
				}

				if (vdrConfiguration.IsNull("strOtherReportsPDFFilenameFormat"))
				{
					rcmd.Parameters.Add("@strOtherReportsPDFFilenameFormat", SqlDbType.VarChar).Value = "";
				}
				else
				{
					rcmd.Parameters.Add("@strOtherReportsPDFFilenameFormat", SqlDbType.VarChar).Value = vdrConfiguration.strOtherReportsPDFFilenameFormat;
				}

				// lngenmInvoiceMigrationStatus and dtmInvoiceMigrationDate are independent. A
				// status can be saved with the default date, or a date with status 0.
				if (vdrConfiguration.IsNull("lngenmInvoiceMigrationStatus"))
				{
					rcmd.Parameters.Add("@lngenmInvoiceMigrationStatus", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngenmInvoiceMigrationStatus", SqlDbType.Int).Value = vdrConfiguration.lngenmInvoiceMigrationStatus;
				}

				if (vdrConfiguration.IsNull("dtmInvoiceMigrationDate"))
				{
					rcmd.Parameters.Add("@dtmInvoiceMigrationDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				}
				else
				{
					rcmd.Parameters.Add("@dtmInvoiceMigrationDate", SqlDbType.DateTime).Value = vdrConfiguration.dtmInvoiceMigrationDate;
				}

				// lngenmPortalActivationStatus is the last parameter added. New columns go after
				// it, each needing a name that matches the SQL the command runs, because SqlClient
				// binds these by name.
				if (vdrConfiguration.IsNull("lngenmPortalActivationStatus"))
				{
					rcmd.Parameters.Add("@lngenmPortalActivationStatus", SqlDbType.Int).Value = 0;
				}
				else
				{
					rcmd.Parameters.Add("@lngenmPortalActivationStatus", SqlDbType.Int).Value = vdrConfiguration.lngenmPortalActivationStatus;
				}
			}
			catch (SqlException ex)
			{
				// Sets the flag to false, then rethrows. The caller sees the exception, not the
				// false value.
				SetParameterRet = false;
				throw ex;
			}
			catch (Exception ex)
			{
				// Handles any non-SQL failure, such as an IsNull call with an unknown column name,
				// the same way as SqlException: the flag is set to false and the exception is
				// rethrown.
				SetParameterRet = false;
				throw ex;
			}
			// This line is only reached when every parameter was added, so the value returned here
			// is always true.
			return SetParameterRet;
		}
	}
}
