namespace DORVAVO.dstTempEmployeeTableAdapters {
    /// <summary>
    ///Represents the connection and commands used to retrieve and save data.
    ///</summary>
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    [global::System.ComponentModel.ToolboxItem(true)]
    [global::System.ComponentModel.DataObjectAttribute(true)]
    [global::System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner" +
        ", Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
    public partial class tblTempEmployeeTableAdapter : global::System.ComponentModel.Component {
            /// <summary>
            ///Update rows in top-level table.
            ///</summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Update, true)]
            [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
            public virtual int Update(string strStaffNo, string strClientNumber, string strTitle, string strSurname, string strForenames, string strGender, string strPassportNo, string strAddress1, string strAddress2, string strAddress3, string strAddress4, string strPostcode, string strForeignCountry, string strEmailAddress, string strPhoneNumber, int lngMaritalStatus, System.DateTime dtmDOB, System.DateTime dtmJoinDate, System.DateTime dtmLeaveDate, string strDirector, System.DateTime dtmDirectorDate, string strCurrentTaxCode, string strCumulativeTaxBasis, string strNINumber, string strNICode, double dblPayRate, string strSalaried, double dblSalary, System.DateTime dtmPayDate, double dblStdHours, string strHolidayHours, double dblHolsAllowance, double dblHolsTaken, double dblHolidayCredits, double dblHolidayGPPer, string strIRPRNumber, string strBankName, string strBankSortCode, string strBankBranch, string strBankAccountNo, string strBankAccountName, string strBuildingSocietyRollNo, string strDepartmentName, string strDivisionName, string strLocationName, string strPayrollStatus, int lngPayMethod, string strPayFrequency, string strUserDefinedFlag1, string strIrregularPayment, string strNormalHoursWorked, double dblP45GP, double dblP45Tax, int lngP45TaxDistrict, string strP45TaxRef, System.DateTime dtmP45DateLeft, string strP45TaxCode, string strP45EmpCumTaxBasis, string strP45EmpSloan, string strP45Weekly, string strP45NoPayUntilApril, int lngP45LatsPayPeriod, string strP46Option, string strSubContractor, int lngBusinessType, double dblSubContractorUTR, string strVerificationNo, string strTradingName, string strCompanyRegNo, double dblPartenrshipUTR, string strPartnershipName, int lngStatusEnum, System.DateTime dtmDateProcessed, string strError, string strVATNumber, int Original_lngPKTempEmployee, string Original_strStaffNo, string Original_strClientNumber, string Original_strTitle, string Original_strSurname, string Original_strForenames, string Original_strGender, string Original_strPassportNo, string Original_strAddress1, string Original_strAddress2, string Original_strAddress3, string Original_strAddress4, string Original_strPostcode, string Original_strForeignCountry, string Original_strEmailAddress, string Original_strPhoneNumber, int Original_lngMaritalStatus, System.DateTime Original_dtmDOB, System.DateTime Original_dtmJoinDate, System.DateTime Original_dtmLeaveDate, string Original_strDirector, System.DateTime Original_dtmDirectorDate, string Original_strCurrentTaxCode, string Original_strCumulativeTaxBasis, string Original_strNINumber, string Original_strNICode, double Original_dblPayRate, string Original_strSalaried, double Original_dblSalary, System.DateTime Original_dtmPayDate, double Original_dblStdHours, string Original_strHolidayHours, double Original_dblHolsAllowance, double Original_dblHolsTaken, double Original_dblHolidayCredits, double Original_dblHolidayGPPer, string Original_strIRPRNumber, string Original_strBankName, string Original_strBankSortCode, string Original_strBankBranch, string Original_strBankAccountNo, string Original_strBankAccountName, string Original_strBuildingSocietyRollNo, string Original_strDepartmentName, string Original_strDivisionName, string Original_strLocationName, string Original_strPayrollStatus, int Original_lngPayMethod, string Original_strPayFrequency, string Original_strUserDefinedFlag1, string Original_strIrregularPayment, string Original_strNormalHoursWorked, double Original_dblP45GP, double Original_dblP45Tax, int Original_lngP45TaxDistrict, string Original_strP45TaxRef, System.DateTime Original_dtmP45DateLeft, string Original_strP45TaxCode, string Original_strP45EmpCumTaxBasis, string Original_strP45EmpSloan, string Original_strP45Weekly, string Original_strP45NoPayUntilApril, int Original_lngP45LatsPayPeriod, string Original_strP46Option, string Original_strSubContractor, int Original_lngBusinessType, double Original_dblSubContractorUTR, string Original_strVerificationNo, string Original_strTradingName, string Original_strCompanyRegNo, double Original_dblPartenrshipUTR, string Original_strPartnershipName, int Original_lngStatusEnum, System.DateTime Original_dtmDateProcessed, string Original_strError, string Original_strVATNumber, int lngPKTempEmployee) {
                if ((strStaffNo == null)) {
                    throw new global::System.ArgumentNullException("strStaffNo");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[0].Value = ((string)(strStaffNo));
                }
                if ((strClientNumber == null)) {
                    throw new global::System.ArgumentNullException("strClientNumber");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[1].Value = ((string)(strClientNumber));
                }
                if ((strTitle == null)) {
                    throw new global::System.ArgumentNullException("strTitle");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[2].Value = ((string)(strTitle));
                }
                if ((strSurname == null)) {
                    throw new global::System.ArgumentNullException("strSurname");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[3].Value = ((string)(strSurname));
                }
                if ((strForenames == null)) {
                    throw new global::System.ArgumentNullException("strForenames");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[4].Value = ((string)(strForenames));
                }
                if ((strGender == null)) {
                    throw new global::System.ArgumentNullException("strGender");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[5].Value = ((string)(strGender));
                }
                if ((strPassportNo == null)) {
                    throw new global::System.ArgumentNullException("strPassportNo");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[6].Value = ((string)(strPassportNo));
                }
                if ((strAddress1 == null)) {
                    throw new global::System.ArgumentNullException("strAddress1");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[7].Value = ((string)(strAddress1));
                }
                if ((strAddress2 == null)) {
                    throw new global::System.ArgumentNullException("strAddress2");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[8].Value = ((string)(strAddress2));
                }
                if ((strAddress3 == null)) {
                    throw new global::System.ArgumentNullException("strAddress3");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[9].Value = ((string)(strAddress3));
                }
                if ((strAddress4 == null)) {
                    throw new global::System.ArgumentNullException("strAddress4");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[10].Value = ((string)(strAddress4));
                }
                if ((strPostcode == null)) {
                    throw new global::System.ArgumentNullException("strPostcode");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[11].Value = ((string)(strPostcode));
                }
                if ((strForeignCountry == null)) {
                    throw new global::System.ArgumentNullException("strForeignCountry");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[12].Value = ((string)(strForeignCountry));
                }
                if ((strEmailAddress == null)) {
                    throw new global::System.ArgumentNullException("strEmailAddress");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[13].Value = ((string)(strEmailAddress));
                }
                if ((strPhoneNumber == null)) {
                    throw new global::System.ArgumentNullException("strPhoneNumber");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[14].Value = ((string)(strPhoneNumber));
                }
                this.Adapter.UpdateCommand.Parameters[15].Value = ((int)(lngMaritalStatus));
                this.Adapter.UpdateCommand.Parameters[16].Value = ((System.DateTime)(dtmDOB));
                this.Adapter.UpdateCommand.Parameters[17].Value = ((System.DateTime)(dtmJoinDate));
                this.Adapter.UpdateCommand.Parameters[18].Value = ((System.DateTime)(dtmLeaveDate));
                if ((strDirector == null)) {
                    throw new global::System.ArgumentNullException("strDirector");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[19].Value = ((string)(strDirector));
                }
                this.Adapter.UpdateCommand.Parameters[20].Value = ((System.DateTime)(dtmDirectorDate));
                if ((strCurrentTaxCode == null)) {
                    throw new global::System.ArgumentNullException("strCurrentTaxCode");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[21].Value = ((string)(strCurrentTaxCode));
                }
                if ((strCumulativeTaxBasis == null)) {
                    throw new global::System.ArgumentNullException("strCumulativeTaxBasis");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[22].Value = ((string)(strCumulativeTaxBasis));
                }
                if ((strNINumber == null)) {
                    throw new global::System.ArgumentNullException("strNINumber");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[23].Value = ((string)(strNINumber));
                }
                if ((strNICode == null)) {
                    throw new global::System.ArgumentNullException("strNICode");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[24].Value = ((string)(strNICode));
                }
                this.Adapter.UpdateCommand.Parameters[25].Value = ((double)(dblPayRate));
                if ((strSalaried == null)) {
                    throw new global::System.ArgumentNullException("strSalaried");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[26].Value = ((string)(strSalaried));
                }
                this.Adapter.UpdateCommand.Parameters[27].Value = ((double)(dblSalary));
                this.Adapter.UpdateCommand.Parameters[28].Value = ((System.DateTime)(dtmPayDate));
                this.Adapter.UpdateCommand.Parameters[29].Value = ((double)(dblStdHours));
                if ((strHolidayHours == null)) {
                    throw new global::System.ArgumentNullException("strHolidayHours");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[30].Value = ((string)(strHolidayHours));
                }
                this.Adapter.UpdateCommand.Parameters[31].Value = ((double)(dblHolsAllowance));
                this.Adapter.UpdateCommand.Parameters[32].Value = ((double)(dblHolsTaken));
                this.Adapter.UpdateCommand.Parameters[33].Value = ((double)(dblHolidayCredits));
                this.Adapter.UpdateCommand.Parameters[34].Value = ((double)(dblHolidayGPPer));
                if ((strIRPRNumber == null)) {
                    throw new global::System.ArgumentNullException("strIRPRNumber");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[35].Value = ((string)(strIRPRNumber));
                }
                if ((strBankName == null)) {
                    throw new global::System.ArgumentNullException("strBankName");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[36].Value = ((string)(strBankName));
                }
                if ((strBankSortCode == null)) {
                    this.Adapter.UpdateCommand.Parameters[37].Value = global::System.DBNull.Value;
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[37].Value = ((string)(strBankSortCode));
                }
                if ((strBankBranch == null)) {
                    throw new global::System.ArgumentNullException("strBankBranch");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[38].Value = ((string)(strBankBranch));
                }
                if ((strBankAccountNo == null)) {
                    throw new global::System.ArgumentNullException("strBankAccountNo");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[39].Value = ((string)(strBankAccountNo));
                }
                if ((strBankAccountName == null)) {
                    throw new global::System.ArgumentNullException("strBankAccountName");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[40].Value = ((string)(strBankAccountName));
                }
                if ((strBuildingSocietyRollNo == null)) {
                    throw new global::System.ArgumentNullException("strBuildingSocietyRollNo");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[41].Value = ((string)(strBuildingSocietyRollNo));
                }
                if ((strDepartmentName == null)) {
                    throw new global::System.ArgumentNullException("strDepartmentName");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[42].Value = ((string)(strDepartmentName));
                }
                if ((strDivisionName == null)) {
                    throw new global::System.ArgumentNullException("strDivisionName");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[43].Value = ((string)(strDivisionName));
                }
                if ((strLocationName == null)) {
                    throw new global::System.ArgumentNullException("strLocationName");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[44].Value = ((string)(strLocationName));
                }
                if ((strPayrollStatus == null)) {
                    throw new global::System.ArgumentNullException("strPayrollStatus");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[45].Value = ((string)(strPayrollStatus));
                }
                this.Adapter.UpdateCommand.Parameters[46].Value = ((int)(lngPayMethod));
                if ((strPayFrequency == null)) {
                    throw new global::System.ArgumentNullException("strPayFrequency");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[47].Value = ((string)(strPayFrequency));
                }
                if ((strUserDefinedFlag1 == null)) {
                    throw new global::System.ArgumentNullException("strUserDefinedFlag1");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[48].Value = ((string)(strUserDefinedFlag1));
                }
                if ((strIrregularPayment == null)) {
                    throw new global::System.ArgumentNullException("strIrregularPayment");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[49].Value = ((string)(strIrregularPayment));
                }
                if ((strNormalHoursWorked == null)) {
                    throw new global::System.ArgumentNullException("strNormalHoursWorked");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[50].Value = ((string)(strNormalHoursWorked));
                }
                this.Adapter.UpdateCommand.Parameters[51].Value = ((double)(dblP45GP));
                this.Adapter.UpdateCommand.Parameters[52].Value = ((double)(dblP45Tax));
                this.Adapter.UpdateCommand.Parameters[53].Value = ((int)(lngP45TaxDistrict));
                if ((strP45TaxRef == null)) {
                    throw new global::System.ArgumentNullException("strP45TaxRef");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[54].Value = ((string)(strP45TaxRef));
                }
                this.Adapter.UpdateCommand.Parameters[55].Value = ((System.DateTime)(dtmP45DateLeft));
                if ((strP45TaxCode == null)) {
                    throw new global::System.ArgumentNullException("strP45TaxCode");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[56].Value = ((string)(strP45TaxCode));
                }
                if ((strP45EmpCumTaxBasis == null)) {
                    throw new global::System.ArgumentNullException("strP45EmpCumTaxBasis");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[57].Value = ((string)(strP45EmpCumTaxBasis));
                }
                if ((strP45EmpSloan == null)) {
                    throw new global::System.ArgumentNullException("strP45EmpSloan");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[58].Value = ((string)(strP45EmpSloan));
                }
                if ((strP45Weekly == null)) {
                    throw new global::System.ArgumentNullException("strP45Weekly");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[59].Value = ((string)(strP45Weekly));
                }
                if ((strP45NoPayUntilApril == null)) {
                    throw new global::System.ArgumentNullException("strP45NoPayUntilApril");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[60].Value = ((string)(strP45NoPayUntilApril));
                }
                this.Adapter.UpdateCommand.Parameters[61].Value = ((int)(lngP45LatsPayPeriod));
                if ((strP46Option == null)) {
                    throw new global::System.ArgumentNullException("strP46Option");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[62].Value = ((string)(strP46Option));
                }
                if ((strSubContractor == null)) {
                    throw new global::System.ArgumentNullException("strSubContractor");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[63].Value = ((string)(strSubContractor));
                }
                this.Adapter.UpdateCommand.Parameters[64].Value = ((int)(lngBusinessType));
                this.Adapter.UpdateCommand.Parameters[65].Value = ((double)(dblSubContractorUTR));
                if ((strVerificationNo == null)) {
                    throw new global::System.ArgumentNullException("strVerificationNo");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[66].Value = ((string)(strVerificationNo));
                }
                if ((strTradingName == null)) {
                    throw new global::System.ArgumentNullException("strTradingName");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[67].Value = ((string)(strTradingName));
                }
                if ((strCompanyRegNo == null)) {
                    throw new global::System.ArgumentNullException("strCompanyRegNo");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[68].Value = ((string)(strCompanyRegNo));
                }
                this.Adapter.UpdateCommand.Parameters[69].Value = ((double)(dblPartenrshipUTR));
                if ((strPartnershipName == null)) {
                    throw new global::System.ArgumentNullException("strPartnershipName");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[70].Value = ((string)(strPartnershipName));
                }
                this.Adapter.UpdateCommand.Parameters[71].Value = ((int)(lngStatusEnum));
                this.Adapter.UpdateCommand.Parameters[72].Value = ((System.DateTime)(dtmDateProcessed));
                if ((strError == null)) {
                    throw new global::System.ArgumentNullException("strError");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[73].Value = ((string)(strError));
                }
                if ((strVATNumber == null)) {
                    throw new global::System.ArgumentNullException("strVATNumber");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[74].Value = ((string)(strVATNumber));
                }
                this.Adapter.UpdateCommand.Parameters[75].Value = ((int)(Original_lngPKTempEmployee));
                if ((Original_strStaffNo == null)) {
                    throw new global::System.ArgumentNullException("Original_strStaffNo");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[76].Value = ((string)(Original_strStaffNo));
                }
                if ((Original_strClientNumber == null)) {
                    throw new global::System.ArgumentNullException("Original_strClientNumber");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[77].Value = ((string)(Original_strClientNumber));
                }
                if ((Original_strTitle == null)) {
                    throw new global::System.ArgumentNullException("Original_strTitle");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[78].Value = ((string)(Original_strTitle));
                }
                if ((Original_strSurname == null)) {
                    throw new global::System.ArgumentNullException("Original_strSurname");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[79].Value = ((string)(Original_strSurname));
                }
                if ((Original_strForenames == null)) {
                    throw new global::System.ArgumentNullException("Original_strForenames");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[80].Value = ((string)(Original_strForenames));
                }
                if ((Original_strGender == null)) {
                    throw new global::System.ArgumentNullException("Original_strGender");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[81].Value = ((string)(Original_strGender));
                }
                if ((Original_strPassportNo == null)) {
                    throw new global::System.ArgumentNullException("Original_strPassportNo");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[82].Value = ((string)(Original_strPassportNo));
                }
                if ((Original_strAddress1 == null)) {
                    throw new global::System.ArgumentNullException("Original_strAddress1");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[83].Value = ((string)(Original_strAddress1));
                }
                if ((Original_strAddress2 == null)) {
                    throw new global::System.ArgumentNullException("Original_strAddress2");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[84].Value = ((string)(Original_strAddress2));
                }
                if ((Original_strAddress3 == null)) {
                    throw new global::System.ArgumentNullException("Original_strAddress3");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[85].Value = ((string)(Original_strAddress3));
                }
                if ((Original_strAddress4 == null)) {
                    throw new global::System.ArgumentNullException("Original_strAddress4");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[86].Value = ((string)(Original_strAddress4));
                }
                if ((Original_strPostcode == null)) {
                    throw new global::System.ArgumentNullException("Original_strPostcode");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[87].Value = ((string)(Original_strPostcode));
                }
                if ((Original_strForeignCountry == null)) {
                    throw new global::System.ArgumentNullException("Original_strForeignCountry");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[88].Value = ((string)(Original_strForeignCountry));
                }
                if ((Original_strEmailAddress == null)) {
                    throw new global::System.ArgumentNullException("Original_strEmailAddress");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[89].Value = ((string)(Original_strEmailAddress));
                }
                if ((Original_strPhoneNumber == null)) {
                    throw new global::System.ArgumentNullException("Original_strPhoneNumber");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[90].Value = ((string)(Original_strPhoneNumber));
                }
                this.Adapter.UpdateCommand.Parameters[91].Value = ((int)(Original_lngMaritalStatus));
                this.Adapter.UpdateCommand.Parameters[92].Value = ((System.DateTime)(Original_dtmDOB));
                this.Adapter.UpdateCommand.Parameters[93].Value = ((System.DateTime)(Original_dtmJoinDate));
                this.Adapter.UpdateCommand.Parameters[94].Value = ((System.DateTime)(Original_dtmLeaveDate));
                if ((Original_strDirector == null)) {
                    throw new global::System.ArgumentNullException("Original_strDirector");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[95].Value = ((string)(Original_strDirector));
                }
                this.Adapter.UpdateCommand.Parameters[96].Value = ((System.DateTime)(Original_dtmDirectorDate));
                if ((Original_strCurrentTaxCode == null)) {
                    throw new global::System.ArgumentNullException("Original_strCurrentTaxCode");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[97].Value = ((string)(Original_strCurrentTaxCode));
                }
                if ((Original_strCumulativeTaxBasis == null)) {
                    throw new global::System.ArgumentNullException("Original_strCumulativeTaxBasis");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[98].Value = ((string)(Original_strCumulativeTaxBasis));
                }
                if ((Original_strNINumber == null)) {
                    throw new global::System.ArgumentNullException("Original_strNINumber");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[99].Value = ((string)(Original_strNINumber));
                }
                if ((Original_strNICode == null)) {
                    throw new global::System.ArgumentNullException("Original_strNICode");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[100].Value = ((string)(Original_strNICode));
                }
                this.Adapter.UpdateCommand.Parameters[101].Value = ((double)(Original_dblPayRate));
                if ((Original_strSalaried == null)) {
                    throw new global::System.ArgumentNullException("Original_strSalaried");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[102].Value = ((string)(Original_strSalaried));
                }
                this.Adapter.UpdateCommand.Parameters[103].Value = ((double)(Original_dblSalary));
                this.Adapter.UpdateCommand.Parameters[104].Value = ((System.DateTime)(Original_dtmPayDate));
                this.Adapter.UpdateCommand.Parameters[105].Value = ((double)(Original_dblStdHours));
                if ((Original_strHolidayHours == null)) {
                    throw new global::System.ArgumentNullException("Original_strHolidayHours");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[106].Value = ((string)(Original_strHolidayHours));
                }
                this.Adapter.UpdateCommand.Parameters[107].Value = ((double)(Original_dblHolsAllowance));
                this.Adapter.UpdateCommand.Parameters[108].Value = ((double)(Original_dblHolsTaken));
                this.Adapter.UpdateCommand.Parameters[109].Value = ((double)(Original_dblHolidayCredits));
                this.Adapter.UpdateCommand.Parameters[110].Value = ((double)(Original_dblHolidayGPPer));
                if ((Original_strIRPRNumber == null)) {
                    throw new global::System.ArgumentNullException("Original_strIRPRNumber");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[111].Value = ((string)(Original_strIRPRNumber));
                }
                if ((Original_strBankName == null)) {
                    throw new global::System.ArgumentNullException("Original_strBankName");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[112].Value = ((string)(Original_strBankName));
                }
                if ((Original_strBankSortCode == null)) {
                    this.Adapter.UpdateCommand.Parameters[113].Value = ((object)(1));
                    this.Adapter.UpdateCommand.Parameters[114].Value = global::System.DBNull.Value;
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[113].Value = ((object)(0));
                    this.Adapter.UpdateCommand.Parameters[114].Value = ((string)(Original_strBankSortCode));
                }
                if ((Original_strBankBranch == null)) {
                    throw new global::System.ArgumentNullException("Original_strBankBranch");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[115].Value = ((string)(Original_strBankBranch));
                }
                if ((Original_strBankAccountNo == null)) {
                    throw new global::System.ArgumentNullException("Original_strBankAccountNo");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[116].Value = ((string)(Original_strBankAccountNo));
                }
                if ((Original_strBankAccountName == null)) {
                    throw new global::System.ArgumentNullException("Original_strBankAccountName");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[117].Value = ((string)(Original_strBankAccountName));
                }
                if ((Original_strBuildingSocietyRollNo == null)) {
                    throw new global::System.ArgumentNullException("Original_strBuildingSocietyRollNo");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[118].Value = ((string)(Original_strBuildingSocietyRollNo));
                }
                if ((Original_strDepartmentName == null)) {
                    throw new global::System.ArgumentNullException("Original_strDepartmentName");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[119].Value = ((string)(Original_strDepartmentName));
                }
                if ((Original_strDivisionName == null)) {
                    throw new global::System.ArgumentNullException("Original_strDivisionName");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[120].Value = ((string)(Original_strDivisionName));
                }
                if ((Original_strLocationName == null)) {
                    throw new global::System.ArgumentNullException("Original_strLocationName");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[121].Value = ((string)(Original_strLocationName));
                }
                if ((Original_strPayrollStatus == null)) {
                    throw new global::System.ArgumentNullException("Original_strPayrollStatus");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[122].Value = ((string)(Original_strPayrollStatus));
                }
                this.Adapter.UpdateCommand.Parameters[123].Value = ((int)(Original_lngPayMethod));
                if ((Original_strPayFrequency == null)) {
                    throw new global::System.ArgumentNullException("Original_strPayFrequency");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[124].Value = ((string)(Original_strPayFrequency));
                }
                if ((Original_strUserDefinedFlag1 == null)) {
                    throw new global::System.ArgumentNullException("Original_strUserDefinedFlag1");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[125].Value = ((string)(Original_strUserDefinedFlag1));
                }
                if ((Original_strIrregularPayment == null)) {
                    throw new global::System.ArgumentNullException("Original_strIrregularPayment");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[126].Value = ((string)(Original_strIrregularPayment));
                }
                if ((Original_strNormalHoursWorked == null)) {
                    throw new global::System.ArgumentNullException("Original_strNormalHoursWorked");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[127].Value = ((string)(Original_strNormalHoursWorked));
                }
                this.Adapter.UpdateCommand.Parameters[128].Value = ((double)(Original_dblP45GP));
                this.Adapter.UpdateCommand.Parameters[129].Value = ((double)(Original_dblP45Tax));
                this.Adapter.UpdateCommand.Parameters[130].Value = ((int)(Original_lngP45TaxDistrict));
                if ((Original_strP45TaxRef == null)) {
                    throw new global::System.ArgumentNullException("Original_strP45TaxRef");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[131].Value = ((string)(Original_strP45TaxRef));
                }
                this.Adapter.UpdateCommand.Parameters[132].Value = ((System.DateTime)(Original_dtmP45DateLeft));
                if ((Original_strP45TaxCode == null)) {
                    throw new global::System.ArgumentNullException("Original_strP45TaxCode");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[133].Value = ((string)(Original_strP45TaxCode));
                }
                if ((Original_strP45EmpCumTaxBasis == null)) {
                    throw new global::System.ArgumentNullException("Original_strP45EmpCumTaxBasis");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[134].Value = ((string)(Original_strP45EmpCumTaxBasis));
                }
                if ((Original_strP45EmpSloan == null)) {
                    throw new global::System.ArgumentNullException("Original_strP45EmpSloan");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[135].Value = ((string)(Original_strP45EmpSloan));
                }
                if ((Original_strP45Weekly == null)) {
                    throw new global::System.ArgumentNullException("Original_strP45Weekly");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[136].Value = ((string)(Original_strP45Weekly));
                }
                if ((Original_strP45NoPayUntilApril == null)) {
                    throw new global::System.ArgumentNullException("Original_strP45NoPayUntilApril");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[137].Value = ((string)(Original_strP45NoPayUntilApril));
                }
                this.Adapter.UpdateCommand.Parameters[138].Value = ((int)(Original_lngP45LatsPayPeriod));
                if ((Original_strP46Option == null)) {
                    throw new global::System.ArgumentNullException("Original_strP46Option");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[139].Value = ((string)(Original_strP46Option));
                }
                if ((Original_strSubContractor == null)) {
                    throw new global::System.ArgumentNullException("Original_strSubContractor");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[140].Value = ((string)(Original_strSubContractor));
                }
                this.Adapter.UpdateCommand.Parameters[141].Value = ((int)(Original_lngBusinessType));
                this.Adapter.UpdateCommand.Parameters[142].Value = ((double)(Original_dblSubContractorUTR));
                if ((Original_strVerificationNo == null)) {
                    throw new global::System.ArgumentNullException("Original_strVerificationNo");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[143].Value = ((string)(Original_strVerificationNo));
                }
                if ((Original_strTradingName == null)) {
                    throw new global::System.ArgumentNullException("Original_strTradingName");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[144].Value = ((string)(Original_strTradingName));
                }
                if ((Original_strCompanyRegNo == null)) {
                    throw new global::System.ArgumentNullException("Original_strCompanyRegNo");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[145].Value = ((string)(Original_strCompanyRegNo));
                }
                this.Adapter.UpdateCommand.Parameters[146].Value = ((double)(Original_dblPartenrshipUTR));
                if ((Original_strPartnershipName == null)) {
                    throw new global::System.ArgumentNullException("Original_strPartnershipName");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[147].Value = ((string)(Original_strPartnershipName));
                }
                this.Adapter.UpdateCommand.Parameters[148].Value = ((int)(Original_lngStatusEnum));
                this.Adapter.UpdateCommand.Parameters[149].Value = ((System.DateTime)(Original_dtmDateProcessed));
                if ((Original_strError == null)) {
                    throw new global::System.ArgumentNullException("Original_strError");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[150].Value = ((string)(Original_strError));
                }
                if ((Original_strVATNumber == null)) {
                    throw new global::System.ArgumentNullException("Original_strVATNumber");
                }
                else {
                    this.Adapter.UpdateCommand.Parameters[151].Value = ((string)(Original_strVATNumber));
                }
                this.Adapter.UpdateCommand.Parameters[152].Value = ((int)(lngPKTempEmployee));
                global::System.Data.ConnectionState previousConnectionState = this.Adapter.UpdateCommand.Connection.State;
                if (((this.Adapter.UpdateCommand.Connection.State & global::System.Data.ConnectionState.Open) 
                            != global::System.Data.ConnectionState.Open)) {
                    this.Adapter.UpdateCommand.Connection.Open();
                }
                int returnValue;
                try {
                    returnValue = this.Adapter.UpdateCommand.ExecuteNonQuery();
                }
                finally {
                    if ((previousConnectionState == global::System.Data.ConnectionState.Closed)) {
                        this.Adapter.UpdateCommand.Connection.Close();
                    }
                }
                return returnValue;
            }
    }
}
