#pragma warning disable 1591

namespace DORVAVO.dstTempEmployeeTableAdapters {
    
    
    public partial class tblTempEmployeeTableAdapter : global::System.ComponentModel.Component {

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Insert, true)]
        public virtual int Insert(string strStaffNo, string strClientNumber, string strTitle, string strSurname, string strForenames, string strGender, string strPassportNo, string strAddress1, string strAddress2, string strAddress3, string strAddress4, string strPostcode, string strForeignCountry, string strEmailAddress, string strPhoneNumber, int lngMaritalStatus, System.DateTime dtmDOB, System.DateTime dtmJoinDate, System.DateTime dtmLeaveDate, string strDirector, System.DateTime dtmDirectorDate, string strCurrentTaxCode, string strCumulativeTaxBasis, string strNINumber, string strNICode, double dblPayRate, string strSalaried, double dblSalary, System.DateTime dtmPayDate, double dblStdHours, string strHolidayHours, double dblHolsAllowance, double dblHolsTaken, double dblHolidayCredits, double dblHolidayGPPer, string strIRPRNumber, string strBankName, string strBankSortCode, string strBankBranch, string strBankAccountNo, string strBankAccountName, string strBuildingSocietyRollNo, string strDepartmentName, string strDivisionName, string strLocationName, string strPayrollStatus, int lngPayMethod, string strPayFrequency, string strUserDefinedFlag1, string strIrregularPayment, string strNormalHoursWorked, double dblP45GP, double dblP45Tax, int lngP45TaxDistrict, string strP45TaxRef, System.DateTime dtmP45DateLeft, string strP45TaxCode, string strP45EmpCumTaxBasis, string strP45EmpSloan, string strP45Weekly, string strP45NoPayUntilApril, int lngP45LatsPayPeriod, string strP46Option, string strSubContractor, int lngBusinessType, double dblSubContractorUTR, string strVerificationNo, string strTradingName, string strCompanyRegNo, double dblPartenrshipUTR, string strPartnershipName, int lngStatusEnum, System.DateTime dtmDateProcessed, string strError, string strVATNumber) {
            if ((strStaffNo == null)) {
                throw new global::System.ArgumentNullException("strStaffNo");
            }
            else {
                Adapter.InsertCommand.Parameters[0].Value = ((string)(strStaffNo));
            }
            if ((strClientNumber == null)) {
                throw new global::System.ArgumentNullException("strClientNumber");
            }
            else {
                Adapter.InsertCommand.Parameters[1].Value = ((string)(strClientNumber));
            }
            if ((strTitle == null)) {
                throw new global::System.ArgumentNullException("strTitle");
            }
            else {
                Adapter.InsertCommand.Parameters[2].Value = ((string)(strTitle));
            }
            if ((strSurname == null)) {
                throw new global::System.ArgumentNullException("strSurname");
            }
            else {
                Adapter.InsertCommand.Parameters[3].Value = ((string)(strSurname));
            }
            if ((strForenames == null)) {
                throw new global::System.ArgumentNullException("strForenames");
            }
            else {
                Adapter.InsertCommand.Parameters[4].Value = ((string)(strForenames));
            }
            if ((strGender == null)) {
                throw new global::System.ArgumentNullException("strGender");
            }
            else {
                Adapter.InsertCommand.Parameters[5].Value = ((string)(strGender));
            }
            if ((strPassportNo == null)) {
                throw new global::System.ArgumentNullException("strPassportNo");
            }
            else {
                Adapter.InsertCommand.Parameters[6].Value = ((string)(strPassportNo));
            }
            if ((strAddress1 == null)) {
                throw new global::System.ArgumentNullException("strAddress1");
            }
            else {
                Adapter.InsertCommand.Parameters[7].Value = ((string)(strAddress1));
            }
            if ((strAddress2 == null)) {
                throw new global::System.ArgumentNullException("strAddress2");
            }
            else {
                Adapter.InsertCommand.Parameters[8].Value = ((string)(strAddress2));
            }
            if ((strAddress3 == null)) {
                throw new global::System.ArgumentNullException("strAddress3");
            }
            else {
                Adapter.InsertCommand.Parameters[9].Value = ((string)(strAddress3));
            }
            if ((strAddress4 == null)) {
                throw new global::System.ArgumentNullException("strAddress4");
            }
            else {
                Adapter.InsertCommand.Parameters[10].Value = ((string)(strAddress4));
            }
            if ((strPostcode == null)) {
                throw new global::System.ArgumentNullException("strPostcode");
            }
            else {
                Adapter.InsertCommand.Parameters[11].Value = ((string)(strPostcode));
            }
            if ((strForeignCountry == null)) {
                throw new global::System.ArgumentNullException("strForeignCountry");
            }
            else {
                Adapter.InsertCommand.Parameters[12].Value = ((string)(strForeignCountry));
            }
            if ((strEmailAddress == null)) {
                throw new global::System.ArgumentNullException("strEmailAddress");
            }
            else {
                Adapter.InsertCommand.Parameters[13].Value = ((string)(strEmailAddress));
            }
            if ((strPhoneNumber == null)) {
                throw new global::System.ArgumentNullException("strPhoneNumber");
            }
            else {
                Adapter.InsertCommand.Parameters[14].Value = ((string)(strPhoneNumber));
            }
            Adapter.InsertCommand.Parameters[15].Value = ((int)(lngMaritalStatus));
            Adapter.InsertCommand.Parameters[16].Value = ((System.DateTime)(dtmDOB));
            Adapter.InsertCommand.Parameters[17].Value = ((System.DateTime)(dtmJoinDate));
            Adapter.InsertCommand.Parameters[18].Value = ((System.DateTime)(dtmLeaveDate));
            if ((strDirector == null)) {
                throw new global::System.ArgumentNullException("strDirector");
            }
            else {
                Adapter.InsertCommand.Parameters[19].Value = ((string)(strDirector));
            }
            Adapter.InsertCommand.Parameters[20].Value = ((System.DateTime)(dtmDirectorDate));
            if ((strCurrentTaxCode == null)) {
                throw new global::System.ArgumentNullException("strCurrentTaxCode");
            }
            else {
                Adapter.InsertCommand.Parameters[21].Value = ((string)(strCurrentTaxCode));
            }
            if ((strCumulativeTaxBasis == null)) {
                throw new global::System.ArgumentNullException("strCumulativeTaxBasis");
            }
            else {
                Adapter.InsertCommand.Parameters[22].Value = ((string)(strCumulativeTaxBasis));
            }
            if ((strNINumber == null)) {
                throw new global::System.ArgumentNullException("strNINumber");
            }
            else {
                Adapter.InsertCommand.Parameters[23].Value = ((string)(strNINumber));
            }
            if ((strNICode == null)) {
                throw new global::System.ArgumentNullException("strNICode");
            }
            else {
                Adapter.InsertCommand.Parameters[24].Value = ((string)(strNICode));
            }
            Adapter.InsertCommand.Parameters[25].Value = ((double)(dblPayRate));
            if ((strSalaried == null)) {
                throw new global::System.ArgumentNullException("strSalaried");
            }
            else {
                Adapter.InsertCommand.Parameters[26].Value = ((string)(strSalaried));
            }
            Adapter.InsertCommand.Parameters[27].Value = ((double)(dblSalary));
            Adapter.InsertCommand.Parameters[28].Value = ((System.DateTime)(dtmPayDate));
            Adapter.InsertCommand.Parameters[29].Value = ((double)(dblStdHours));
            if ((strHolidayHours == null)) {
                throw new global::System.ArgumentNullException("strHolidayHours");
            }
            else {
                Adapter.InsertCommand.Parameters[30].Value = ((string)(strHolidayHours));
            }
            Adapter.InsertCommand.Parameters[31].Value = ((double)(dblHolsAllowance));
            Adapter.InsertCommand.Parameters[32].Value = ((double)(dblHolsTaken));
            Adapter.InsertCommand.Parameters[33].Value = ((double)(dblHolidayCredits));
            Adapter.InsertCommand.Parameters[34].Value = ((double)(dblHolidayGPPer));
            if ((strIRPRNumber == null)) {
                throw new global::System.ArgumentNullException("strIRPRNumber");
            }
            else {
                Adapter.InsertCommand.Parameters[35].Value = ((string)(strIRPRNumber));
            }
            if ((strBankName == null)) {
                throw new global::System.ArgumentNullException("strBankName");
            }
            else {
                Adapter.InsertCommand.Parameters[36].Value = ((string)(strBankName));
            }
            if ((strBankSortCode == null)) {
                Adapter.InsertCommand.Parameters[37].Value = global::System.DBNull.Value;
            }
            else {
                Adapter.InsertCommand.Parameters[37].Value = ((string)(strBankSortCode));
            }
            if ((strBankBranch == null)) {
                throw new global::System.ArgumentNullException("strBankBranch");
            }
            else {
                Adapter.InsertCommand.Parameters[38].Value = ((string)(strBankBranch));
            }
            if ((strBankAccountNo == null)) {
                throw new global::System.ArgumentNullException("strBankAccountNo");
            }
            else {
                Adapter.InsertCommand.Parameters[39].Value = ((string)(strBankAccountNo));
            }
            if ((strBankAccountName == null)) {
                throw new global::System.ArgumentNullException("strBankAccountName");
            }
            else {
                Adapter.InsertCommand.Parameters[40].Value = ((string)(strBankAccountName));
            }
            if ((strBuildingSocietyRollNo == null)) {
                throw new global::System.ArgumentNullException("strBuildingSocietyRollNo");
            }
            else {
                Adapter.InsertCommand.Parameters[41].Value = ((string)(strBuildingSocietyRollNo));
            }
            if ((strDepartmentName == null)) {
                throw new global::System.ArgumentNullException("strDepartmentName");
            }
            else {
                Adapter.InsertCommand.Parameters[42].Value = ((string)(strDepartmentName));
            }
            if ((strDivisionName == null)) {
                throw new global::System.ArgumentNullException("strDivisionName");
            }
            else {
                Adapter.InsertCommand.Parameters[43].Value = ((string)(strDivisionName));
            }
            if ((strLocationName == null)) {
                throw new global::System.ArgumentNullException("strLocationName");
            }
            else {
                Adapter.InsertCommand.Parameters[44].Value = ((string)(strLocationName));
            }
            if ((strPayrollStatus == null)) {
                throw new global::System.ArgumentNullException("strPayrollStatus");
            }
            else {
                Adapter.InsertCommand.Parameters[45].Value = ((string)(strPayrollStatus));
            }
            Adapter.InsertCommand.Parameters[46].Value = ((int)(lngPayMethod));
            if ((strPayFrequency == null)) {
                throw new global::System.ArgumentNullException("strPayFrequency");
            }
            else {
                Adapter.InsertCommand.Parameters[47].Value = ((string)(strPayFrequency));
            }
            if ((strUserDefinedFlag1 == null)) {
                throw new global::System.ArgumentNullException("strUserDefinedFlag1");
            }
            else {
                Adapter.InsertCommand.Parameters[48].Value = ((string)(strUserDefinedFlag1));
            }
            if ((strIrregularPayment == null)) {
                throw new global::System.ArgumentNullException("strIrregularPayment");
            }
            else {
                Adapter.InsertCommand.Parameters[49].Value = ((string)(strIrregularPayment));
            }
            if ((strNormalHoursWorked == null)) {
                throw new global::System.ArgumentNullException("strNormalHoursWorked");
            }
            else {
                Adapter.InsertCommand.Parameters[50].Value = ((string)(strNormalHoursWorked));
            }
            Adapter.InsertCommand.Parameters[51].Value = ((double)(dblP45GP));
            Adapter.InsertCommand.Parameters[52].Value = ((double)(dblP45Tax));
            Adapter.InsertCommand.Parameters[53].Value = ((int)(lngP45TaxDistrict));
            if ((strP45TaxRef == null)) {
                throw new global::System.ArgumentNullException("strP45TaxRef");
            }
            else {
                Adapter.InsertCommand.Parameters[54].Value = ((string)(strP45TaxRef));
            }
            Adapter.InsertCommand.Parameters[55].Value = ((System.DateTime)(dtmP45DateLeft));
            if ((strP45TaxCode == null)) {
                throw new global::System.ArgumentNullException("strP45TaxCode");
            }
            else {
                Adapter.InsertCommand.Parameters[56].Value = ((string)(strP45TaxCode));
            }
            if ((strP45EmpCumTaxBasis == null)) {
                throw new global::System.ArgumentNullException("strP45EmpCumTaxBasis");
            }
            else {
                Adapter.InsertCommand.Parameters[57].Value = ((string)(strP45EmpCumTaxBasis));
            }
            if ((strP45EmpSloan == null)) {
                throw new global::System.ArgumentNullException("strP45EmpSloan");
            }
            else {
                Adapter.InsertCommand.Parameters[58].Value = ((string)(strP45EmpSloan));
            }
            if ((strP45Weekly == null)) {
                throw new global::System.ArgumentNullException("strP45Weekly");
            }
            else {
                Adapter.InsertCommand.Parameters[59].Value = ((string)(strP45Weekly));
            }
            if ((strP45NoPayUntilApril == null)) {
                throw new global::System.ArgumentNullException("strP45NoPayUntilApril");
            }
            else {
                Adapter.InsertCommand.Parameters[60].Value = ((string)(strP45NoPayUntilApril));
            }
            Adapter.InsertCommand.Parameters[61].Value = ((int)(lngP45LatsPayPeriod));
            if ((strP46Option == null)) {
                throw new global::System.ArgumentNullException("strP46Option");
            }
            else {
                Adapter.InsertCommand.Parameters[62].Value = ((string)(strP46Option));
            }
            if ((strSubContractor == null)) {
                throw new global::System.ArgumentNullException("strSubContractor");
            }
            else {
                Adapter.InsertCommand.Parameters[63].Value = ((string)(strSubContractor));
            }
            Adapter.InsertCommand.Parameters[64].Value = ((int)(lngBusinessType));
            Adapter.InsertCommand.Parameters[65].Value = ((double)(dblSubContractorUTR));
            if ((strVerificationNo == null)) {
                throw new global::System.ArgumentNullException("strVerificationNo");
            }
            else {
                Adapter.InsertCommand.Parameters[66].Value = ((string)(strVerificationNo));
            }
            if ((strTradingName == null)) {
                throw new global::System.ArgumentNullException("strTradingName");
            }
            else {
                Adapter.InsertCommand.Parameters[67].Value = ((string)(strTradingName));
            }
            if ((strCompanyRegNo == null)) {
                throw new global::System.ArgumentNullException("strCompanyRegNo");
            }
            else {
                Adapter.InsertCommand.Parameters[68].Value = ((string)(strCompanyRegNo));
            }
            Adapter.InsertCommand.Parameters[69].Value = ((double)(dblPartenrshipUTR));
            if ((strPartnershipName == null)) {
                throw new global::System.ArgumentNullException("strPartnershipName");
            }
            else {
                Adapter.InsertCommand.Parameters[70].Value = ((string)(strPartnershipName));
            }
            Adapter.InsertCommand.Parameters[71].Value = ((int)(lngStatusEnum));
            Adapter.InsertCommand.Parameters[72].Value = ((System.DateTime)(dtmDateProcessed));
            if ((strError == null)) {
                throw new global::System.ArgumentNullException("strError");
            }
            else {
                Adapter.InsertCommand.Parameters[73].Value = ((string)(strError));
            }
            if ((strVATNumber == null)) {
                throw new global::System.ArgumentNullException("strVATNumber");
            }
            else {
                Adapter.InsertCommand.Parameters[74].Value = ((string)(strVATNumber));
            }
            global::System.Data.ConnectionState previousConnectionState = Adapter.InsertCommand.Connection.State;
            if (((Adapter.InsertCommand.Connection.State & global::System.Data.ConnectionState.Open) 
                        != global::System.Data.ConnectionState.Open)) {
                Adapter.InsertCommand.Connection.Open();
            }
            int returnValue;
            try {
                returnValue = Adapter.InsertCommand.ExecuteNonQuery();
            }
            finally {
                if ((previousConnectionState == global::System.Data.ConnectionState.Closed)) {
                    Adapter.InsertCommand.Connection.Close();
                }
            }
            return returnValue;
        }
    }
}

#pragma warning restore 1591
