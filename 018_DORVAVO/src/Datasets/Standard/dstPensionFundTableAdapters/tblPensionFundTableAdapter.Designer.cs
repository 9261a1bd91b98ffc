namespace DORVAVO.Datasets.Standard.dstPensionFundTableAdapters {
    #region "Auto-generated path"


    /// <summary>
    ///Represents the connection and commands used to retrieve and save data.
    ///</summary>
    public partial class tblPensionFundTableAdapter : global::System.ComponentModel.Component {

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Insert, true)]
        public virtual int Insert(int lngFKCompany, int lngFKGeneralLedger, string strPensionFundName, string strSchemeRef, string strSCONCOMP, string strSCONCOMPSuffix, global::System.Nullable<int> lngSCONCOMPSchemeType, string strSCONCOSR, string strSCONCOSRSuffix, global::System.Nullable<int> lngSCONCOSRSchemeType, bool blnIRAPP, global::System.Nullable<int> lngECONSCONSelection, bool blnGrossLessBasicRateTax, bool blnHoliday, global::System.Nullable<System.DateTime> dtmLockedDate, string strLockedBy, global::System.Nullable<System.DateTime> dtmCreationDate, global::System.Nullable<System.DateTime> dtmModificationDate, bool blnEeGrossLessBasicRateTax, bool blnErGrossLessBasicRateTax, bool blnEeCalcBetweenLELandUAP, bool blnErCalcBetweenLELandUAP, bool blnEeCalcBetweenLELandUEL, bool blnErCalcBetweenLELandUEL, bool blnErPaysEeNIRebate, global::System.Nullable<double> dblEePercentage, global::System.Nullable<double> dblErPercentage, bool blnEeAboveUEL, bool blnErAboveUEL, bool blnQualifyingScheme, double dblMaximumContribution, bool blnNetPayArrangement, bool blnMaxContribution, bool blnEmployeeCalcBetweenAELowerAndUpper, bool blnErCalcBetweenAELowerAndUpper, global::System.Nullable<double> dblMinEEContribution, global::System.Nullable<double> dblMinTotalContribution, int lngFKBeneficiary, bool blnDefaultAEPension, int lngAEPensionType, bool blnSelfCertified, bool blnSalaryExchange, double dblErNICReinvestment, string strNOWPayCode, string strNOWERCode, string strNOWSchemeCode, bool blnPapdisFormat, int lngFKAEGroup, int lngFKPaymentSource, bool blnUseQEDefinitionForPensionablePay, long lngWPKPensionFund, int lngenmPortalRowStatus, System.DateTime dtmSchemeSetupSubmissionSent, int lngAcknowledgementId, bool blnPensionSyncScopeSubmitted, bool blnUsePensionProviderAPI, int lngFKSchemeSetupSubmissionID, int lngenmPensionSchemeStatus, int lngenmEmployeeReferenceTypeForComms, string strPensionSchemeRegistryNumber, long lngWFKCompany) {
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[0])).Value = ((int)(lngFKCompany));
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[1])).Value = ((int)(lngFKGeneralLedger));
            if ((strPensionFundName == null)) {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[2])).Value = global::System.DBNull.Value;
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[2])).Value = ((string)(strPensionFundName));
            }
            if ((strSchemeRef == null)) {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[3])).Value = global::System.DBNull.Value;
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[3])).Value = ((string)(strSchemeRef));
            }
            if ((strSCONCOMP == null)) {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[4])).Value = global::System.DBNull.Value;
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[4])).Value = ((string)(strSCONCOMP));
            }
            if ((strSCONCOMPSuffix == null)) {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[5])).Value = global::System.DBNull.Value;
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[5])).Value = ((string)(strSCONCOMPSuffix));
            }
            if ((lngSCONCOMPSchemeType.HasValue == true)) {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[6])).Value = ((int)(lngSCONCOMPSchemeType.Value));
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[6])).Value = global::System.DBNull.Value;
            }
            if ((strSCONCOSR == null)) {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[7])).Value = global::System.DBNull.Value;
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[7])).Value = ((string)(strSCONCOSR));
            }
            if ((strSCONCOSRSuffix == null)) {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[8])).Value = global::System.DBNull.Value;
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[8])).Value = ((string)(strSCONCOSRSuffix));
            }
            if ((lngSCONCOSRSchemeType.HasValue == true)) {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[9])).Value = ((int)(lngSCONCOSRSchemeType.Value));
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[9])).Value = global::System.DBNull.Value;
            }
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[10])).Value = ((bool)(blnIRAPP));
            if ((lngECONSCONSelection.HasValue == true)) {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[11])).Value = ((int)(lngECONSCONSelection.Value));
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[11])).Value = global::System.DBNull.Value;
            }
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[12])).Value = ((bool)(blnGrossLessBasicRateTax));
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[13])).Value = ((bool)(blnHoliday));
            if ((dtmLockedDate.HasValue == true)) {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[14])).Value = ((System.DateTime)(dtmLockedDate.Value));
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[14])).Value = global::System.DBNull.Value;
            }
            if ((strLockedBy == null)) {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[15])).Value = global::System.DBNull.Value;
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[15])).Value = ((string)(strLockedBy));
            }
            if ((dtmCreationDate.HasValue == true)) {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[16])).Value = ((System.DateTime)(dtmCreationDate.Value));
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[16])).Value = global::System.DBNull.Value;
            }
            if ((dtmModificationDate.HasValue == true)) {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[17])).Value = ((System.DateTime)(dtmModificationDate.Value));
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[17])).Value = global::System.DBNull.Value;
            }
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[18])).Value = ((bool)(blnEeGrossLessBasicRateTax));
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[19])).Value = ((bool)(blnErGrossLessBasicRateTax));
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[20])).Value = ((bool)(blnEeCalcBetweenLELandUAP));
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[21])).Value = ((bool)(blnErCalcBetweenLELandUAP));
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[22])).Value = ((bool)(blnEeCalcBetweenLELandUEL));
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[23])).Value = ((bool)(blnErCalcBetweenLELandUEL));
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[24])).Value = ((bool)(blnErPaysEeNIRebate));
            if ((dblEePercentage.HasValue == true)) {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[25])).Value = ((double)(dblEePercentage.Value));
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[25])).Value = global::System.DBNull.Value;
            }
            if ((dblErPercentage.HasValue == true)) {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[26])).Value = ((double)(dblErPercentage.Value));
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[26])).Value = global::System.DBNull.Value;
            }
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[27])).Value = ((bool)(blnEeAboveUEL));
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[28])).Value = ((bool)(blnErAboveUEL));
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[29])).Value = ((bool)(blnQualifyingScheme));
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[30])).Value = ((double)(dblMaximumContribution));
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[31])).Value = ((bool)(blnNetPayArrangement));
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[32])).Value = ((bool)(blnMaxContribution));
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[33])).Value = ((bool)(blnEmployeeCalcBetweenAELowerAndUpper));
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[34])).Value = ((bool)(blnErCalcBetweenAELowerAndUpper));
            if ((dblMinEEContribution.HasValue == true)) {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[35])).Value = ((double)(dblMinEEContribution.Value));
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[35])).Value = global::System.DBNull.Value;
            }
            if ((dblMinTotalContribution.HasValue == true)) {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[36])).Value = ((double)(dblMinTotalContribution.Value));
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[36])).Value = global::System.DBNull.Value;
            }
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[37])).Value = ((int)(lngFKBeneficiary));
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[38])).Value = ((bool)(blnDefaultAEPension));
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[39])).Value = ((int)(lngAEPensionType));
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[40])).Value = ((bool)(blnSelfCertified));
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[41])).Value = ((bool)(blnSalaryExchange));
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[42])).Value = ((double)(dblErNICReinvestment));
            if ((strNOWPayCode == null)) {
                throw new global::System.ArgumentNullException("strNOWPayCode");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[43])).Value = ((string)(strNOWPayCode));
            }
            if ((strNOWERCode == null)) {
                throw new global::System.ArgumentNullException("strNOWERCode");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[44])).Value = ((string)(strNOWERCode));
            }
            if ((strNOWSchemeCode == null)) {
                throw new global::System.ArgumentNullException("strNOWSchemeCode");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[45])).Value = ((string)(strNOWSchemeCode));
            }
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[46])).Value = ((bool)(blnPapdisFormat));
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[47])).Value = ((int)(lngFKAEGroup));
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[48])).Value = ((int)(lngFKPaymentSource));
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[49])).Value = ((bool)(blnUseQEDefinitionForPensionablePay));
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[50])).Value = ((long)(lngWPKPensionFund));
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[51])).Value = ((int)(lngenmPortalRowStatus));
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[52])).Value = ((System.DateTime)(dtmSchemeSetupSubmissionSent));
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[53])).Value = ((int)(lngAcknowledgementId));
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[54])).Value = ((bool)(blnPensionSyncScopeSubmitted));
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[55])).Value = ((bool)(blnUsePensionProviderAPI));
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[56])).Value = ((int)(lngFKSchemeSetupSubmissionID));
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[57])).Value = ((int)(lngenmPensionSchemeStatus));
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[58])).Value = ((int)(lngenmEmployeeReferenceTypeForComms));
            if ((strPensionSchemeRegistryNumber == null)) {
                throw new global::System.ArgumentNullException("strPensionSchemeRegistryNumber");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[59])).Value = ((string)(strPensionSchemeRegistryNumber));
            }
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.InsertCommand.Parameters[60])).Value = ((long)(lngWFKCompany));
            global::System.Data.ConnectionState previousConnectionState = Adapter.InsertCommand.Connection.State;
            if (((Adapter.InsertCommand.Connection.State & global::System.Data.ConnectionState.Open) 
                        != global::System.Data.ConnectionState.Open)) {
                Adapter.InsertCommand.Connection.Open();
            }
            try {
                int returnValue = Adapter.InsertCommand.ExecuteNonQuery();
                return returnValue;
            }
            finally {
                if ((previousConnectionState == global::System.Data.ConnectionState.Closed)) {
                    Adapter.InsertCommand.Connection.Close();
                }
            }
        }
    }

    #endregion
}
#pragma warning restore 1591
