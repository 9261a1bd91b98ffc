namespace DORVAVO.dstTempEmployeeTableAdapters {
    /// <summary>
    ///Represents the connection and commands used to retrieve and save data.
    ///</summary>
    public partial class tblTempEmployeeTableAdapter : global::System.ComponentModel.Component {

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
        private void InitConnection() {
            _connection = new global::System.Data.SqlClient.SqlConnection();
            _connection.ConnectionString = DORVAVO.Properties.Settings.Default.TALMEVIKConnectionString;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
        private void InitCommandCollection() {
            _commandCollection = new global::System.Data.SqlClient.SqlCommand[1];
            _commandCollection[0] = new global::System.Data.SqlClient.SqlCommand();
            _commandCollection[0].Connection = this.Connection;
            _commandCollection[0].CommandText = "SELECT lngPKTempEmployee, strStaffNo, strClientNumber, strTitle, strSurname, str" +
                "Forenames, strGender, strPassportNo, strAddress1, strAddress2, strAddress3, strA" +
                "ddress4, strPostcode, strForeignCountry, strEmailAddress, strPhoneNumber, lngMar" +
                "italStatus, dtmDOB, dtmJoinDate, dtmLeaveDate, strDirector, dtmDirectorDate, str" +
                "CurrentTaxCode, strCumulativeTaxBasis, strNINumber, strNICode, dblPayRate, strSa" +
                "laried, dblSalary, dtmPayDate, dblStdHours, strHolidayHours, dblHolsAllowance, d" +
                "blHolsTaken, dblHolidayCredits, dblHolidayGPPer, strIRPRNumber, strBankName, str" +
                "BankSortCode, strBankBranch, strBankAccountNo, strBankAccountName, strBuildingSo" +
                "cietyRollNo, strDepartmentName, strDivisionName, strLocationName, strPayrollStat" +
                "us, lngPayMethod, strPayFrequency, strUserDefinedFlag1, strIrregularPayment, str" +
                "NormalHoursWorked, dblP45GP, dblP45Tax, lngP45TaxDistrict, strP45TaxRef, dtmP45D" +
                "ateLeft, strP45TaxCode, strP45EmpCumTaxBasis, strP45EmpSloan, strP45Weekly, strP" +
                "45NoPayUntilApril, lngP45LatsPayPeriod, strP46Option, strSubContractor, lngBusin" +
                "essType, dblSubContractorUTR, strVerificationNo, strTradingName, strCompanyRegNo" +
                ", dblPartenrshipUTR, strPartnershipName, lngStatusEnum, dtmDateProcessed, strErr" +
                "or, strVATNumber FROM dbo.tblTempEmployee";
            _commandCollection[0].CommandType = global::System.Data.CommandType.Text;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Fill, true)]
        public virtual int Fill(global::DORVAVO.Datasets.Standard.dstTempEmployee.tblTempEmployeeDataTable dataTable) {
            this.Adapter.SelectCommand = this.CommandCollection[0];
            if ((this.ClearBeforeFill == true)) {
                dataTable.Clear();
            }
            int returnValue = this.Adapter.Fill(dataTable);
            return returnValue;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Select, true)]
        public virtual global::DORVAVO.Datasets.Standard.dstTempEmployee.tblTempEmployeeDataTable GetData() {
            this.Adapter.SelectCommand = this.CommandCollection[0];
            global::DORVAVO.Datasets.Standard.dstTempEmployee.tblTempEmployeeDataTable dataTable = new global::DORVAVO.Datasets.Standard.dstTempEmployee.tblTempEmployeeDataTable();
            this.Adapter.Fill(dataTable);
            return dataTable;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        public virtual int Update(global::DORVAVO.Datasets.Standard.dstTempEmployee.tblTempEmployeeDataTable dataTable) {
            return this.Adapter.Update(dataTable);
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        public virtual int Update(global::DORVAVO.Datasets.Standard.dstTempEmployee dataSet) {
            return this.Adapter.Update(dataSet, "tblTempEmployee");
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        public virtual int Update(global::System.Data.DataRow dataRow) {
            return this.Adapter.Update(new global::System.Data.DataRow[] {
                        dataRow});
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        public virtual int Update(global::System.Data.DataRow[] dataRows) {
            return this.Adapter.Update(dataRows);
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
        [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")]
        [global::System.ComponentModel.DataObjectMethodAttribute(global::System.ComponentModel.DataObjectMethodType.Delete, true)]
        public virtual int Delete(int Original_lngPKTempEmployee, string Original_strStaffNo, string Original_strClientNumber, string Original_strTitle, string Original_strSurname, string Original_strForenames, string Original_strGender, string Original_strPassportNo, string Original_strAddress1, string Original_strAddress2, string Original_strAddress3, string Original_strAddress4, string Original_strPostcode, string Original_strForeignCountry, string Original_strEmailAddress, string Original_strPhoneNumber, int Original_lngMaritalStatus, System.DateTime Original_dtmDOB, System.DateTime Original_dtmJoinDate, System.DateTime Original_dtmLeaveDate, string Original_strDirector, System.DateTime Original_dtmDirectorDate, string Original_strCurrentTaxCode, string Original_strCumulativeTaxBasis, string Original_strNINumber, string Original_strNICode, double Original_dblPayRate, string Original_strSalaried, double Original_dblSalary, System.DateTime Original_dtmPayDate, double Original_dblStdHours, string Original_strHolidayHours, double Original_dblHolsAllowance, double Original_dblHolsTaken, double Original_dblHolidayCredits, double Original_dblHolidayGPPer, string Original_strIRPRNumber, string Original_strBankName, string Original_strBankSortCode, string Original_strBankBranch, string Original_strBankAccountNo, string Original_strBankAccountName, string Original_strBuildingSocietyRollNo, string Original_strDepartmentName, string Original_strDivisionName, string Original_strLocationName, string Original_strPayrollStatus, int Original_lngPayMethod, string Original_strPayFrequency, string Original_strUserDefinedFlag1, string Original_strIrregularPayment, string Original_strNormalHoursWorked, double Original_dblP45GP, double Original_dblP45Tax, int Original_lngP45TaxDistrict, string Original_strP45TaxRef, System.DateTime Original_dtmP45DateLeft, string Original_strP45TaxCode, string Original_strP45EmpCumTaxBasis, string Original_strP45EmpSloan, string Original_strP45Weekly, string Original_strP45NoPayUntilApril, int Original_lngP45LatsPayPeriod, string Original_strP46Option, string Original_strSubContractor, int Original_lngBusinessType, double Original_dblSubContractorUTR, string Original_strVerificationNo, string Original_strTradingName, string Original_strCompanyRegNo, double Original_dblPartenrshipUTR, string Original_strPartnershipName, int Original_lngStatusEnum, System.DateTime Original_dtmDateProcessed, string Original_strError, string Original_strVATNumber) {
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[0])).Value = ((int)(Original_lngPKTempEmployee));
            if ((Original_strStaffNo == null)) {
                throw new global::System.ArgumentNullException("Original_strStaffNo");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[1])).Value = ((string)(Original_strStaffNo));
            }
            if ((Original_strClientNumber == null)) {
                throw new global::System.ArgumentNullException("Original_strClientNumber");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[2])).Value = ((string)(Original_strClientNumber));
            }
            if ((Original_strTitle == null)) {
                throw new global::System.ArgumentNullException("Original_strTitle");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[3])).Value = ((string)(Original_strTitle));
            }
            if ((Original_strSurname == null)) {
                throw new global::System.ArgumentNullException("Original_strSurname");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[4])).Value = ((string)(Original_strSurname));
            }
            if ((Original_strForenames == null)) {
                throw new global::System.ArgumentNullException("Original_strForenames");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[5])).Value = ((string)(Original_strForenames));
            }
            if ((Original_strGender == null)) {
                throw new global::System.ArgumentNullException("Original_strGender");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[6])).Value = ((string)(Original_strGender));
            }
            if ((Original_strPassportNo == null)) {
                throw new global::System.ArgumentNullException("Original_strPassportNo");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[7])).Value = ((string)(Original_strPassportNo));
            }
            if ((Original_strAddress1 == null)) {
                throw new global::System.ArgumentNullException("Original_strAddress1");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[8])).Value = ((string)(Original_strAddress1));
            }
            if ((Original_strAddress2 == null)) {
                throw new global::System.ArgumentNullException("Original_strAddress2");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[9])).Value = ((string)(Original_strAddress2));
            }
            if ((Original_strAddress3 == null)) {
                throw new global::System.ArgumentNullException("Original_strAddress3");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[10])).Value = ((string)(Original_strAddress3));
            }
            if ((Original_strAddress4 == null)) {
                throw new global::System.ArgumentNullException("Original_strAddress4");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[11])).Value = ((string)(Original_strAddress4));
            }
            if ((Original_strPostcode == null)) {
                throw new global::System.ArgumentNullException("Original_strPostcode");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[12])).Value = ((string)(Original_strPostcode));
            }
            if ((Original_strForeignCountry == null)) {
                throw new global::System.ArgumentNullException("Original_strForeignCountry");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[13])).Value = ((string)(Original_strForeignCountry));
            }
            if ((Original_strEmailAddress == null)) {
                throw new global::System.ArgumentNullException("Original_strEmailAddress");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[14])).Value = ((string)(Original_strEmailAddress));
            }
            if ((Original_strPhoneNumber == null)) {
                throw new global::System.ArgumentNullException("Original_strPhoneNumber");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[15])).Value = ((string)(Original_strPhoneNumber));
            }
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[16])).Value = ((int)(Original_lngMaritalStatus));
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[17])).Value = ((System.DateTime)(Original_dtmDOB));
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[18])).Value = ((System.DateTime)(Original_dtmJoinDate));
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[19])).Value = ((System.DateTime)(Original_dtmLeaveDate));
            if ((Original_strDirector == null)) {
                throw new global::System.ArgumentNullException("Original_strDirector");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[20])).Value = ((string)(Original_strDirector));
            }
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[21])).Value = ((System.DateTime)(Original_dtmDirectorDate));
            if ((Original_strCurrentTaxCode == null)) {
                throw new global::System.ArgumentNullException("Original_strCurrentTaxCode");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[22])).Value = ((string)(Original_strCurrentTaxCode));
            }
            if ((Original_strCumulativeTaxBasis == null)) {
                throw new global::System.ArgumentNullException("Original_strCumulativeTaxBasis");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[23])).Value = ((string)(Original_strCumulativeTaxBasis));
            }
            if ((Original_strNINumber == null)) {
                throw new global::System.ArgumentNullException("Original_strNINumber");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[24])).Value = ((string)(Original_strNINumber));
            }
            if ((Original_strNICode == null)) {
                throw new global::System.ArgumentNullException("Original_strNICode");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[25])).Value = ((string)(Original_strNICode));
            }
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[26])).Value = ((double)(Original_dblPayRate));
            if ((Original_strSalaried == null)) {
                throw new global::System.ArgumentNullException("Original_strSalaried");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[27])).Value = ((string)(Original_strSalaried));
            }
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[28])).Value = ((double)(Original_dblSalary));
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[29])).Value = ((System.DateTime)(Original_dtmPayDate));
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[30])).Value = ((double)(Original_dblStdHours));
            if ((Original_strHolidayHours == null)) {
                throw new global::System.ArgumentNullException("Original_strHolidayHours");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[31])).Value = ((string)(Original_strHolidayHours));
            }
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[32])).Value = ((double)(Original_dblHolsAllowance));
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[33])).Value = ((double)(Original_dblHolsTaken));
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[34])).Value = ((double)(Original_dblHolidayCredits));
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[35])).Value = ((double)(Original_dblHolidayGPPer));
            if ((Original_strIRPRNumber == null)) {
                throw new global::System.ArgumentNullException("Original_strIRPRNumber");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[36])).Value = ((string)(Original_strIRPRNumber));
            }
            if ((Original_strBankName == null)) {
                throw new global::System.ArgumentNullException("Original_strBankName");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[37])).Value = ((string)(Original_strBankName));
            }
            if ((Original_strBankSortCode == null)) {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[38])).Value = ((object)(1));
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[39])).Value = global::System.DBNull.Value;
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[38])).Value = ((object)(0));
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[39])).Value = ((string)(Original_strBankSortCode));
            }
            if ((Original_strBankBranch == null)) {
                throw new global::System.ArgumentNullException("Original_strBankBranch");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[40])).Value = ((string)(Original_strBankBranch));
            }
            if ((Original_strBankAccountNo == null)) {
                throw new global::System.ArgumentNullException("Original_strBankAccountNo");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[41])).Value = ((string)(Original_strBankAccountNo));
            }
            if ((Original_strBankAccountName == null)) {
                throw new global::System.ArgumentNullException("Original_strBankAccountName");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[42])).Value = ((string)(Original_strBankAccountName));
            }
            if ((Original_strBuildingSocietyRollNo == null)) {
                throw new global::System.ArgumentNullException("Original_strBuildingSocietyRollNo");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[43])).Value = ((string)(Original_strBuildingSocietyRollNo));
            }
            if ((Original_strDepartmentName == null)) {
                throw new global::System.ArgumentNullException("Original_strDepartmentName");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[44])).Value = ((string)(Original_strDepartmentName));
            }
            if ((Original_strDivisionName == null)) {
                throw new global::System.ArgumentNullException("Original_strDivisionName");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[45])).Value = ((string)(Original_strDivisionName));
            }
            if ((Original_strLocationName == null)) {
                throw new global::System.ArgumentNullException("Original_strLocationName");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[46])).Value = ((string)(Original_strLocationName));
            }
            if ((Original_strPayrollStatus == null)) {
                throw new global::System.ArgumentNullException("Original_strPayrollStatus");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[47])).Value = ((string)(Original_strPayrollStatus));
            }
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[48])).Value = ((int)(Original_lngPayMethod));
            if ((Original_strPayFrequency == null)) {
                throw new global::System.ArgumentNullException("Original_strPayFrequency");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[49])).Value = ((string)(Original_strPayFrequency));
            }
            if ((Original_strUserDefinedFlag1 == null)) {
                throw new global::System.ArgumentNullException("Original_strUserDefinedFlag1");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[50])).Value = ((string)(Original_strUserDefinedFlag1));
            }
            if ((Original_strIrregularPayment == null)) {
                throw new global::System.ArgumentNullException("Original_strIrregularPayment");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[51])).Value = ((string)(Original_strIrregularPayment));
            }
            if ((Original_strNormalHoursWorked == null)) {
                throw new global::System.ArgumentNullException("Original_strNormalHoursWorked");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[52])).Value = ((string)(Original_strNormalHoursWorked));
            }
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[53])).Value = ((double)(Original_dblP45GP));
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[54])).Value = ((double)(Original_dblP45Tax));
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[55])).Value = ((int)(Original_lngP45TaxDistrict));
            if ((Original_strP45TaxRef == null)) {
                throw new global::System.ArgumentNullException("Original_strP45TaxRef");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[56])).Value = ((string)(Original_strP45TaxRef));
            }
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[57])).Value = ((System.DateTime)(Original_dtmP45DateLeft));
            if ((Original_strP45TaxCode == null)) {
                throw new global::System.ArgumentNullException("Original_strP45TaxCode");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[58])).Value = ((string)(Original_strP45TaxCode));
            }
            if ((Original_strP45EmpCumTaxBasis == null)) {
                throw new global::System.ArgumentNullException("Original_strP45EmpCumTaxBasis");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[59])).Value = ((string)(Original_strP45EmpCumTaxBasis));
            }
            if ((Original_strP45EmpSloan == null)) {
                throw new global::System.ArgumentNullException("Original_strP45EmpSloan");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[60])).Value = ((string)(Original_strP45EmpSloan));
            }
            if ((Original_strP45Weekly == null)) {
                throw new global::System.ArgumentNullException("Original_strP45Weekly");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[61])).Value = ((string)(Original_strP45Weekly));
            }
            if ((Original_strP45NoPayUntilApril == null)) {
                throw new global::System.ArgumentNullException("Original_strP45NoPayUntilApril");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[62])).Value = ((string)(Original_strP45NoPayUntilApril));
            }
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[63])).Value = ((int)(Original_lngP45LatsPayPeriod));
            if ((Original_strP46Option == null)) {
                throw new global::System.ArgumentNullException("Original_strP46Option");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[64])).Value = ((string)(Original_strP46Option));
            }
            if ((Original_strSubContractor == null)) {
                throw new global::System.ArgumentNullException("Original_strSubContractor");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[65])).Value = ((string)(Original_strSubContractor));
            }
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[66])).Value = ((int)(Original_lngBusinessType));
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[67])).Value = ((double)(Original_dblSubContractorUTR));
            if ((Original_strVerificationNo == null)) {
                throw new global::System.ArgumentNullException("Original_strVerificationNo");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[68])).Value = ((string)(Original_strVerificationNo));
            }
            if ((Original_strTradingName == null)) {
                throw new global::System.ArgumentNullException("Original_strTradingName");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[69])).Value = ((string)(Original_strTradingName));
            }
            if ((Original_strCompanyRegNo == null)) {
                throw new global::System.ArgumentNullException("Original_strCompanyRegNo");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[70])).Value = ((string)(Original_strCompanyRegNo));
            }
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[71])).Value = ((double)(Original_dblPartenrshipUTR));
            if ((Original_strPartnershipName == null)) {
                throw new global::System.ArgumentNullException("Original_strPartnershipName");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[72])).Value = ((string)(Original_strPartnershipName));
            }
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[73])).Value = ((int)(Original_lngStatusEnum));
            ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[74])).Value = ((System.DateTime)(Original_dtmDateProcessed));
            if ((Original_strError == null)) {
                throw new global::System.ArgumentNullException("Original_strError");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[75])).Value = ((string)(Original_strError));
            }
            if ((Original_strVATNumber == null)) {
                throw new global::System.ArgumentNullException("Original_strVATNumber");
            }
            else {
                ((global::System.Data.SqlClient.SqlParameter)(this.Adapter.DeleteCommand.Parameters[76])).Value = ((string)(Original_strVATNumber));
            }
            global::System.Data.ConnectionState previousConnectionState = this.Adapter.DeleteCommand.Connection.State;
            if (((this.Adapter.DeleteCommand.Connection.State & global::System.Data.ConnectionState.Open) 
                        != global::System.Data.ConnectionState.Open)) {
                this.Adapter.DeleteCommand.Connection.Open();
            }
            int returnValue;
            try {
                returnValue = this.Adapter.DeleteCommand.ExecuteNonQuery();
            }
            finally {
                if ((previousConnectionState == global::System.Data.ConnectionState.Closed)) {
                    this.Adapter.DeleteCommand.Connection.Close();
                }
            }
            return returnValue;
        }
    }
}
