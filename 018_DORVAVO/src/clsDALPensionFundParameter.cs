/*
 * Fills a SqlCommand's parameter collection from one typed pension fund row so the command can
 * save that row. The primary key goes in only for an update. Every other column is read after a
 * null check, and a null column is sent as a fixed default for its type: 0 for Int, "" for
 * NVarChar, false for Bit, 0d for Float, and clsDefaultColumnValues.dtm_DEFAULT_VALUE for
 * DateTime. The caller builds the command first, calls SetParameter once, then executes the
 * command. Any exception is thrown on to the caller rather than turned into a false result.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
	/// <summary> 
	/// SetParameter
	/// This function sets the required parameters for each method call.	 
	/// </summary>
	internal class clsDALPensionFundParameter
	{
		/// <summary>
		/// Adds one named, typed parameter per pension fund column to rcmd.Parameters, in a fixed
		/// order, and sends a type default in place of each null column. SqlClient binds parameters
		/// by name, so each name here must match one the command text or procedure expects. The
		/// method only adds and never clears, so the command should not already hold these names. A
		/// null rcmd or vdrPensionFund raises NullReferenceException at the first access, which the
		/// catch blocks throw on.
		/// </summary>
		public bool SetParameter(ref SqlCommand rcmd, dstPensionFund.tblPensionFundRow vdrPensionFund, clsEnum.enmSQLOperation venmSQLOperation)
		{
			// Starts as true and is only changed just before a throw, so a normal return always
			// yields true.
			bool bSuccess = true;

			// The try covers every parameter, so a failure at any column stops the method with the
			// earlier parameters already added to rcmd.
			try
			{
   				// Only an update carries @lngPK, taken straight from lngPKPensionFund with no null
   				// check. Any other operation value leaves the key out, so that command must not
   				// expect @lngPK.
   				if (venmSQLOperation == clsEnum.enmSQLOperation.Update)
					rcmd.Parameters.Add("@lngPK", SqlDbType.Int).Value = vdrPensionFund.lngPKPensionFund;
				// Each column is tested with IsNull before its typed property is read, because a
				// typed row property throws when the column holds DBNull. IsNull takes the column
				// name as a string, so a name missing from the table throws ArgumentException,
				// which goes to the general catch.
				if (vdrPensionFund.IsNull("lngFKCompany"))
					rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = 0;
				else
					rcmd.Parameters.Add("@lngFKCompany", SqlDbType.Int).Value = vdrPensionFund.lngFKCompany;
				// A null reference column such as this one is sent as 0, so the database receives
				// 0 rather than NULL for it.
				if (vdrPensionFund.IsNull("lngFKGeneralLedger"))
					rcmd.Parameters.Add("@lngFKGeneralLedger", SqlDbType.Int).Value = 0;
				else
					rcmd.Parameters.Add("@lngFKGeneralLedger", SqlDbType.Int).Value = vdrPensionFund.lngFKGeneralLedger;
				// NVarChar parameters are given no size, so SqlClient infers the size from the
				// string's length. A null name is sent as "", so a row whose name is DBNull is
				// stored as an empty string, not NULL.
				if (vdrPensionFund.IsNull("strPensionFundName"))
					rcmd.Parameters.Add("@strPensionFundName", SqlDbType.NVarChar).Value = "";
				else
					rcmd.Parameters.Add("@strPensionFundName", SqlDbType.NVarChar).Value = vdrPensionFund.strPensionFundName;
				if (vdrPensionFund.IsNull("strSchemeRef"))
					rcmd.Parameters.Add("@strSchemeRef", SqlDbType.NVarChar).Value = "";
				else
					rcmd.Parameters.Add("@strSchemeRef", SqlDbType.NVarChar).Value = vdrPensionFund.strSchemeRef;
				// The strings in this group are handled like the scheme reference: DBNull becomes
				// "" and any other value passes through unchanged.
				if (vdrPensionFund.IsNull("strSCONCOMP"))
					rcmd.Parameters.Add("@strSCONCOMP", SqlDbType.NVarChar).Value = "";
				else
					rcmd.Parameters.Add("@strSCONCOMP", SqlDbType.NVarChar).Value = vdrPensionFund.strSCONCOMP;
				if (vdrPensionFund.IsNull("strSCONCOMPSuffix"))
					rcmd.Parameters.Add("@strSCONCOMPSuffix", SqlDbType.NVarChar).Value = "";
				else
					rcmd.Parameters.Add("@strSCONCOMPSuffix", SqlDbType.NVarChar).Value = vdrPensionFund.strSCONCOMPSuffix;
				// The integer columns in this group default to 0 the same way. For example, a row
				// whose lngSCONCOMPSchemeType is DBNull sends @lngSCONCOMPSchemeType = 0.
				if (vdrPensionFund.IsNull("lngSCONCOMPSchemeType"))
					rcmd.Parameters.Add("@lngSCONCOMPSchemeType", SqlDbType.Int).Value = 0;
				else
					rcmd.Parameters.Add("@lngSCONCOMPSchemeType", SqlDbType.Int).Value = vdrPensionFund.lngSCONCOMPSchemeType;
				if (vdrPensionFund.IsNull("strSCONCOSR"))
					rcmd.Parameters.Add("@strSCONCOSR", SqlDbType.NVarChar).Value = "";
				else
					rcmd.Parameters.Add("@strSCONCOSR", SqlDbType.NVarChar).Value = vdrPensionFund.strSCONCOSR;
				if (vdrPensionFund.IsNull("strSCONCOSRSuffix"))
					rcmd.Parameters.Add("@strSCONCOSRSuffix", SqlDbType.NVarChar).Value = "";
				else
					rcmd.Parameters.Add("@strSCONCOSRSuffix", SqlDbType.NVarChar).Value = vdrPensionFund.strSCONCOSRSuffix;
				if (vdrPensionFund.IsNull("lngSCONCOSRSchemeType"))
					rcmd.Parameters.Add("@lngSCONCOSRSchemeType", SqlDbType.Int).Value = 0;
				else
					rcmd.Parameters.Add("@lngSCONCOSRSchemeType", SqlDbType.Int).Value = vdrPensionFund.lngSCONCOSRSchemeType;
				// A null Bit column is sent as false, so the database cannot tell an unset flag
				// from one that was set to false.
				if (vdrPensionFund.IsNull("blnIRAPP"))
					rcmd.Parameters.Add("@blnIRAPP", SqlDbType.Bit).Value = false;
				else
					rcmd.Parameters.Add("@blnIRAPP", SqlDbType.Bit).Value = vdrPensionFund.blnIRAPP;
				if (vdrPensionFund.IsNull("lngECONSCONSelection"))
					rcmd.Parameters.Add("@lngECONSCONSelection", SqlDbType.Int).Value = 0;
				else
					rcmd.Parameters.Add("@lngECONSCONSelection", SqlDbType.Int).Value = vdrPensionFund.lngECONSCONSelection;
				if (vdrPensionFund.IsNull("blnGrossLessBasicRateTax"))
					rcmd.Parameters.Add("@blnGrossLessBasicRateTax", SqlDbType.Bit).Value = false;
				else
					rcmd.Parameters.Add("@blnGrossLessBasicRateTax", SqlDbType.Bit).Value = vdrPensionFund.blnGrossLessBasicRateTax;
				if (vdrPensionFund.IsNull("blnHoliday"))
					rcmd.Parameters.Add("@blnHoliday", SqlDbType.Bit).Value = false;
				else
					rcmd.Parameters.Add("@blnHoliday", SqlDbType.Bit).Value = vdrPensionFund.blnHoliday;
				// Null DateTime columns are sent as clsDefaultColumnValues.dtm_DEFAULT_VALUE
				// rather than DBNull. The same default serves the locked, creation, modification
				// and submission dates.
				if (vdrPensionFund.IsNull("dtmLockedDate"))
					rcmd.Parameters.Add("@dtmLockedDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				else
					rcmd.Parameters.Add("@dtmLockedDate", SqlDbType.DateTime).Value = vdrPensionFund.dtmLockedDate;
				if (vdrPensionFund.IsNull("strLockedBy"))
					rcmd.Parameters.Add("@strLockedBy", SqlDbType.NVarChar).Value = "";
				else
					rcmd.Parameters.Add("@strLockedBy", SqlDbType.NVarChar).Value = vdrPensionFund.strLockedBy;
				// Creation and modification dates are passed from the row as they are. Nothing
				// here sets them to the current time, so the row must already hold the values to
				// be stored.
				if (vdrPensionFund.IsNull("dtmCreationDate"))
					rcmd.Parameters.Add("@dtmCreationDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				else
					rcmd.Parameters.Add("@dtmCreationDate", SqlDbType.DateTime).Value = vdrPensionFund.dtmCreationDate;
				if (vdrPensionFund.IsNull("dtmModificationDate"))
					rcmd.Parameters.Add("@dtmModificationDate", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				else
					rcmd.Parameters.Add("@dtmModificationDate", SqlDbType.DateTime).Value = vdrPensionFund.dtmModificationDate;
				if (vdrPensionFund.IsNull("blnEeGrossLessBasicRateTax"))
					rcmd.Parameters.Add("@blnEeGrossLessBasicRateTax", SqlDbType.Bit).Value = false;
				else
					rcmd.Parameters.Add("@blnEeGrossLessBasicRateTax", SqlDbType.Bit).Value = vdrPensionFund.blnEeGrossLessBasicRateTax;
				if (vdrPensionFund.IsNull("blnErGrossLessBasicRateTax"))
					rcmd.Parameters.Add("@blnErGrossLessBasicRateTax", SqlDbType.Bit).Value = false;
				else
					rcmd.Parameters.Add("@blnErGrossLessBasicRateTax", SqlDbType.Bit).Value = vdrPensionFund.blnErGrossLessBasicRateTax;
				if (vdrPensionFund.IsNull("blnEeCalcBetweenLELandUAP"))
					rcmd.Parameters.Add("@blnEeCalcBetweenLELandUAP", SqlDbType.Bit).Value = false;
				else
					rcmd.Parameters.Add("@blnEeCalcBetweenLELandUAP", SqlDbType.Bit).Value = vdrPensionFund.blnEeCalcBetweenLELandUAP;
				if (vdrPensionFund.IsNull("blnErCalcBetweenLELandUAP"))
					rcmd.Parameters.Add("@blnErCalcBetweenLELandUAP", SqlDbType.Bit).Value = false;
				else
					rcmd.Parameters.Add("@blnErCalcBetweenLELandUAP", SqlDbType.Bit).Value = vdrPensionFund.blnErCalcBetweenLELandUAP;
				if (vdrPensionFund.IsNull("blnEeCalcBetweenLELandUEL"))
					rcmd.Parameters.Add("@blnEeCalcBetweenLELandUEL", SqlDbType.Bit).Value = false;
				else
					rcmd.Parameters.Add("@blnEeCalcBetweenLELandUEL", SqlDbType.Bit).Value = vdrPensionFund.blnEeCalcBetweenLELandUEL;
				if (vdrPensionFund.IsNull("blnErCalcBetweenLELandUEL"))
					rcmd.Parameters.Add("@blnErCalcBetweenLELandUEL", SqlDbType.Bit).Value = false;
				else
					rcmd.Parameters.Add("@blnErCalcBetweenLELandUEL", SqlDbType.Bit).Value = vdrPensionFund.blnErCalcBetweenLELandUEL;
				if (vdrPensionFund.IsNull("blnErPaysEeNIRebate"))
					rcmd.Parameters.Add("@blnErPaysEeNIRebate", SqlDbType.Bit).Value = false;
				else
					rcmd.Parameters.Add("@blnErPaysEeNIRebate", SqlDbType.Bit).Value = vdrPensionFund.blnErPaysEeNIRebate;
				// Float parameters use the 0d literal, so a null column sends a double 0, matching
				// the double the typed property returns. A DBNull employee percentage is therefore
				// saved as 0.
				if (vdrPensionFund.IsNull("dblEePercentage"))
					rcmd.Parameters.Add("@dblEePercentage", SqlDbType.Float).Value = 0d;
				else
					rcmd.Parameters.Add("@dblEePercentage", SqlDbType.Float).Value = vdrPensionFund.dblEePercentage;
				if (vdrPensionFund.IsNull("dblErPercentage"))
					rcmd.Parameters.Add("@dblErPercentage", SqlDbType.Float).Value = 0d;
				else
					rcmd.Parameters.Add("@dblErPercentage", SqlDbType.Float).Value = vdrPensionFund.dblErPercentage;
				if (vdrPensionFund.IsNull("blnEeAboveUEL"))
					rcmd.Parameters.Add("@blnEeAboveUEL", SqlDbType.Bit).Value = false;
				else
					rcmd.Parameters.Add("@blnEeAboveUEL", SqlDbType.Bit).Value = vdrPensionFund.blnEeAboveUEL;
				if (vdrPensionFund.IsNull("blnErAboveUEL"))
					rcmd.Parameters.Add("@blnErAboveUEL", SqlDbType.Bit).Value = false;
				else
					rcmd.Parameters.Add("@blnErAboveUEL", SqlDbType.Bit).Value = vdrPensionFund.blnErAboveUEL;
				if (vdrPensionFund.IsNull("blnQualifyingScheme"))
					rcmd.Parameters.Add("@blnQualifyingScheme", SqlDbType.Bit).Value = false;
				else
					rcmd.Parameters.Add("@blnQualifyingScheme", SqlDbType.Bit).Value = vdrPensionFund.blnQualifyingScheme;
				// The maximum contribution defaults to 0 like the other Float columns. A null
				// amount and a zero amount reach the database the same way, whatever
				// blnMaxContribution holds.
				if (vdrPensionFund.IsNull("dblMaximumContribution"))
					rcmd.Parameters.Add("@dblMaximumContribution", SqlDbType.Float).Value = 0d;
				else
					rcmd.Parameters.Add("@dblMaximumContribution", SqlDbType.Float).Value = vdrPensionFund.dblMaximumContribution;
				if (vdrPensionFund.IsNull("blnNetPayArrangement"))
					rcmd.Parameters.Add("@blnNetPayArrangement", SqlDbType.Bit).Value = false;
				else
					rcmd.Parameters.Add("@blnNetPayArrangement", SqlDbType.Bit).Value = vdrPensionFund.blnNetPayArrangement;
				if (vdrPensionFund.IsNull("blnMaxContribution"))
					rcmd.Parameters.Add("@blnMaxContribution", SqlDbType.Bit).Value = false;
				else
					rcmd.Parameters.Add("@blnMaxContribution", SqlDbType.Bit).Value = vdrPensionFund.blnMaxContribution;
				if (vdrPensionFund.IsNull("blnEmployeeCalcBetweenAELowerAndUpper"))
					rcmd.Parameters.Add("@blnEmployeeCalcBetweenAELowerAndUpper", SqlDbType.Bit).Value = false;
				else
					rcmd.Parameters.Add("@blnEmployeeCalcBetweenAELowerAndUpper", SqlDbType.Bit).Value = vdrPensionFund.blnEmployeeCalcBetweenAELowerAndUpper;
				if (vdrPensionFund.IsNull("blnErCalcBetweenAELowerAndUpper"))
					rcmd.Parameters.Add("@blnErCalcBetweenAELowerAndUpper", SqlDbType.Bit).Value = false;
				else
					rcmd.Parameters.Add("@blnErCalcBetweenAELowerAndUpper", SqlDbType.Bit).Value = vdrPensionFund.blnErCalcBetweenAELowerAndUpper;
				// Both minimum contribution amounts follow the same rule: DBNull becomes 0d, and
				// any other value is sent as the double stored in the row.
				if (vdrPensionFund.IsNull("dblMinEEContribution"))
					rcmd.Parameters.Add("@dblMinEEContribution", SqlDbType.Float).Value = 0d;
				else
					rcmd.Parameters.Add("@dblMinEEContribution", SqlDbType.Float).Value = vdrPensionFund.dblMinEEContribution;
				if (vdrPensionFund.IsNull("dblMinTotalContribution"))
					rcmd.Parameters.Add("@dblMinTotalContribution", SqlDbType.Float).Value = 0d;
				else
					rcmd.Parameters.Add("@dblMinTotalContribution", SqlDbType.Float).Value = vdrPensionFund.dblMinTotalContribution;
				if (vdrPensionFund.IsNull("lngFKBeneficiary"))
					rcmd.Parameters.Add("@lngFKBeneficiary", SqlDbType.Int).Value = 0;
				else
					rcmd.Parameters.Add("@lngFKBeneficiary", SqlDbType.Int).Value = vdrPensionFund.lngFKBeneficiary;
				if (vdrPensionFund.IsNull("blnDefaultAEPension"))
					rcmd.Parameters.Add("@blnDefaultAEPension", SqlDbType.Bit).Value = false;
				else
					rcmd.Parameters.Add("@blnDefaultAEPension", SqlDbType.Bit).Value = vdrPensionFund.blnDefaultAEPension;
				if (vdrPensionFund.IsNull("lngAEPensionType"))
					rcmd.Parameters.Add("@lngAEPensionType", SqlDbType.Int).Value = 0;
				else
					rcmd.Parameters.Add("@lngAEPensionType", SqlDbType.Int).Value = vdrPensionFund.lngAEPensionType;
				if (vdrPensionFund.IsNull("blnSelfCertified"))
					rcmd.Parameters.Add("@blnSelfCertified", SqlDbType.Bit).Value = false;
				else
					rcmd.Parameters.Add("@blnSelfCertified", SqlDbType.Bit).Value = vdrPensionFund.blnSelfCertified;
				if (vdrPensionFund.IsNull("blnSalaryExchange"))
					rcmd.Parameters.Add("@blnSalaryExchange", SqlDbType.Bit).Value = false;
				else
					rcmd.Parameters.Add("@blnSalaryExchange", SqlDbType.Bit).Value = vdrPensionFund.blnSalaryExchange;
				if (vdrPensionFund.IsNull("dblErNICReinvestment"))
					rcmd.Parameters.Add("@dblErNICReinvestment", SqlDbType.Float).Value = 0d;
				else
					rcmd.Parameters.Add("@dblErNICReinvestment", SqlDbType.Float).Value = vdrPensionFund.dblErNICReinvestment;
				// The three string codes here default to "" when null, the same way as the other
				// NVarChar columns.
				if (vdrPensionFund.IsNull("strNOWPayCode"))
					rcmd.Parameters.Add("@strNOWPayCode", SqlDbType.NVarChar).Value = "";
				else
					rcmd.Parameters.Add("@strNOWPayCode", SqlDbType.NVarChar).Value = vdrPensionFund.strNOWPayCode;
				if (vdrPensionFund.IsNull("strNOWERCode"))
					rcmd.Parameters.Add("@strNOWERCode", SqlDbType.NVarChar).Value = "";
				else
					rcmd.Parameters.Add("@strNOWERCode", SqlDbType.NVarChar).Value = vdrPensionFund.strNOWERCode;
				if (vdrPensionFund.IsNull("strNOWSchemeCode"))
					rcmd.Parameters.Add("@strNOWSchemeCode", SqlDbType.NVarChar).Value = "";
				else
					rcmd.Parameters.Add("@strNOWSchemeCode", SqlDbType.NVarChar).Value = vdrPensionFund.strNOWSchemeCode;
				if (vdrPensionFund.IsNull("blnPapdisFormat"))
					rcmd.Parameters.Add("@blnPapdisFormat", SqlDbType.Bit).Value = false;
				else
					rcmd.Parameters.Add("@blnPapdisFormat", SqlDbType.Bit).Value = vdrPensionFund.blnPapdisFormat;
				if (vdrPensionFund.IsNull("lngFKAEGroup"))
					rcmd.Parameters.Add("@lngFKAEGroup", SqlDbType.Int).Value = 0;
				else
					rcmd.Parameters.Add("@lngFKAEGroup", SqlDbType.Int).Value = vdrPensionFund.lngFKAEGroup;
				if (vdrPensionFund.IsNull("lngFKPaymentSource"))
					rcmd.Parameters.Add("@lngFKPaymentSource", SqlDbType.Int).Value = 0;
				else
					rcmd.Parameters.Add("@lngFKPaymentSource", SqlDbType.Int).Value = vdrPensionFund.lngFKPaymentSource;
				if (vdrPensionFund.IsNull("blnUseQEDefinitionForPensionablePay"))
					rcmd.Parameters.Add("@blnUseQEDefinitionForPensionablePay", SqlDbType.Bit).Value = false;
				else
					rcmd.Parameters.Add("@blnUseQEDefinitionForPensionablePay", SqlDbType.Bit).Value = vdrPensionFund.blnUseQEDefinitionForPensionablePay;
				// lngWPKPensionFund is sent like any other integer: 0 when null, otherwise the
				// row's value. It is separate from @lngPK and is added for every operation.
				if (vdrPensionFund.IsNull("lngWPKPensionFund"))
					rcmd.Parameters.Add("@lngWPKPensionFund", SqlDbType.Int).Value = 0;
				else
					rcmd.Parameters.Add("@lngWPKPensionFund", SqlDbType.Int).Value = vdrPensionFund.lngWPKPensionFund;
				// Integer columns whose names contain enm are still sent as plain Int values, and
				// DBNull becomes 0.
				if (vdrPensionFund.IsNull("lngenmPortalRowStatus"))
					rcmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = 0;
				else
					rcmd.Parameters.Add("@lngenmPortalRowStatus", SqlDbType.Int).Value = vdrPensionFund.lngenmPortalRowStatus;
				// The submission sent date uses the shared DateTime default, so an unsent row
				// stores dtm_DEFAULT_VALUE rather than NULL.
				if (vdrPensionFund.IsNull("dtmSchemeSetupSubmissionSent"))
					rcmd.Parameters.Add("@dtmSchemeSetupSubmissionSent", SqlDbType.DateTime).Value = clsDefaultColumnValues.dtm_DEFAULT_VALUE;
				else
					rcmd.Parameters.Add("@dtmSchemeSetupSubmissionSent", SqlDbType.DateTime).Value = vdrPensionFund.dtmSchemeSetupSubmissionSent;
				if (vdrPensionFund.IsNull("lngAcknowledgementId"))
					rcmd.Parameters.Add("@lngAcknowledgementId", SqlDbType.Int).Value = 0;
				else
					rcmd.Parameters.Add("@lngAcknowledgementId", SqlDbType.Int).Value = vdrPensionFund.lngAcknowledgementId;
				if (vdrPensionFund.IsNull("blnPensionSyncScopeSubmitted"))
					rcmd.Parameters.Add("@blnPensionSyncScopeSubmitted", SqlDbType.Bit).Value = false;
				else
					rcmd.Parameters.Add("@blnPensionSyncScopeSubmitted", SqlDbType.Bit).Value = vdrPensionFund.blnPensionSyncScopeSubmitted;
				if (vdrPensionFund.IsNull("blnUsePensionProviderAPI"))
					rcmd.Parameters.Add("@blnUsePensionProviderAPI", SqlDbType.Bit).Value = false;
				else
					rcmd.Parameters.Add("@blnUsePensionProviderAPI", SqlDbType.Bit).Value = vdrPensionFund.blnUsePensionProviderAPI;
				if (vdrPensionFund.IsNull("lngFKSchemeSetupSubmissionID"))
					rcmd.Parameters.Add("@lngFKSchemeSetupSubmissionID", SqlDbType.Int).Value = 0;
				else
					rcmd.Parameters.Add("@lngFKSchemeSetupSubmissionID", SqlDbType.Int).Value = vdrPensionFund.lngFKSchemeSetupSubmissionID;
				if (vdrPensionFund.IsNull("lngenmPensionSchemeStatus"))
					rcmd.Parameters.Add("@lngenmPensionSchemeStatus", SqlDbType.Int).Value = 0;
				else
					rcmd.Parameters.Add("@lngenmPensionSchemeStatus", SqlDbType.Int).Value = vdrPensionFund.lngenmPensionSchemeStatus;
				if (vdrPensionFund.IsNull("strPensionSchemeRegistryNumber"))
					rcmd.Parameters.Add("@strPensionSchemeRegistryNumber", SqlDbType.NVarChar).Value = "";
				else
					rcmd.Parameters.Add("@strPensionSchemeRegistryNumber", SqlDbType.NVarChar).Value = vdrPensionFund.strPensionSchemeRegistryNumber;
				if (vdrPensionFund.IsNull("lngenmEmployeeReferenceTypeForComms"))
					rcmd.Parameters.Add("@lngenmEmployeeReferenceTypeForComms", SqlDbType.Int).Value = 0;
				else
					rcmd.Parameters.Add("@lngenmEmployeeReferenceTypeForComms", SqlDbType.Int).Value = vdrPensionFund.lngenmEmployeeReferenceTypeForComms;
				// This is the last parameter added. Any column added to the row and to the command
				// later needs its own null check and default in this block, or the command will
				// lack that parameter.
				if (vdrPensionFund.IsNull("lngWFKCompany"))
					rcmd.Parameters.Add("@lngWFKCompany", SqlDbType.Int).Value = 0;
				else
					rcmd.Parameters.Add("@lngWFKCompany", SqlDbType.Int).Value = vdrPensionFund.lngWFKCompany;
			}
			catch (System.Data.SqlClient.SqlException ex)
			{
				// A SqlException is caught apart from other exceptions but is handled the same
				// way. The flag is set and the exception is thrown on, so the caller never sees a
				// false return.
				bSuccess = false;
				// Throwing the caught exception again sends it to the caller. Parameters added
				// before the failure stay on rcmd.
				throw ex;
			}
			catch (Exception ex)
			{
				// The general catch takes every other failure the same way, such as a missing
				// column name or a null argument. The flag is set and the exception is thrown on
				// to the caller.
				bSuccess = false;
				throw ex;
			}

			// Reached only when every parameter was added without an exception, so the value
			// returned is always true.
			return bSuccess;
		}
	}
}
