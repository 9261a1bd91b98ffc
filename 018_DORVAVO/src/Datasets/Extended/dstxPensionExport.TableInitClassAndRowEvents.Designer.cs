namespace DORVAVO.Datasets.Extended {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    [global::System.Serializable()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    [global::System.ComponentModel.ToolboxItem(true)]
    [global::System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema")]
    [global::System.Xml.Serialization.XmlRootAttribute("dstxPensionExport")]
    [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")]
    public partial class dstxPensionExport : global::System.Data.DataSet {
        
        ///<summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        [global::System.Serializable()]
        [global::System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")]
        public partial class vwPensionExportDataTable : global::System.Data.TypedTableBase<vwPensionExportRow> {
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            private void InitClass() {
                this.columnlngPKCompany = new global::System.Data.DataColumn("lngPKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKCompany);
                this.columnlngPKLUTitle = new global::System.Data.DataColumn("lngPKLUTitle", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKLUTitle);
                this.columnlngPKEmployeePensionFund = new global::System.Data.DataColumn("lngPKEmployeePensionFund", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKEmployeePensionFund);
                this.columnlngPKPensionFund = new global::System.Data.DataColumn("lngPKPensionFund", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPensionFund);
                this.columnlngPKAEGroup = new global::System.Data.DataColumn("lngPKAEGroup", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKAEGroup);
                this.columnlngPKPayPensionFund = new global::System.Data.DataColumn("lngPKPayPensionFund", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPayPensionFund);
                this.columnlngPKPay = new global::System.Data.DataColumn("lngPKPay", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPay);
                this.columnlngPKEmployee = new global::System.Data.DataColumn("lngPKEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKEmployee);
                this.columnlngPKAutoEnrolHistory = new global::System.Data.DataColumn("lngPKAutoEnrolHistory", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKAutoEnrolHistory);
                this.columnlngPKLUPayrollStatus = new global::System.Data.DataColumn("lngPKLUPayrollStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKLUPayrollStatus);
                this.columnlngPKPaymentSource = new global::System.Data.DataColumn("lngPKPaymentSource", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPaymentSource);
                this.columnlngPKLUPayFrequency = new global::System.Data.DataColumn("lngPKLUPayFrequency", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKLUPayFrequency);
                this.columnlngPKBeneficiaryType = new global::System.Data.DataColumn("lngPKBeneficiaryType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKBeneficiaryType);
                this.columnlngPKBeneficiary = new global::System.Data.DataColumn("lngPKBeneficiary", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKBeneficiary);
                this.columnstrBeneficiary = new global::System.Data.DataColumn("strBeneficiary", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBeneficiary);
                this.columndtmDutyStart = new global::System.Data.DataColumn("dtmDutyStart", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmDutyStart);
                this.columndtmThreeYearAnniversary = new global::System.Data.DataColumn("dtmThreeYearAnniversary", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmThreeYearAnniversary);
                this.columnblnPRPalignedToTaxperiod = new global::System.Data.DataColumn("blnPRPalignedToTaxperiod", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnPRPalignedToTaxperiod);
                this.columnstrTitle = new global::System.Data.DataColumn("strTitle", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrTitle);
                this.columnstrForenames = new global::System.Data.DataColumn("strForenames", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrForenames);
                this.columnstrSurname = new global::System.Data.DataColumn("strSurname", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSurname);
                this.columnstrStaffNo = new global::System.Data.DataColumn("strStaffNo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrStaffNo);
                this.columnstrNINumber = new global::System.Data.DataColumn("strNINumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrNINumber);
                this.columnstrIRPRNumber = new global::System.Data.DataColumn("strIRPRNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrIRPRNumber);
                this.columndtmDOB = new global::System.Data.DataColumn("dtmDOB", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmDOB);
                this.columnlngGender = new global::System.Data.DataColumn("lngGender", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngGender);
                this.columnstrAddress1 = new global::System.Data.DataColumn("strAddress1", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAddress1);
                this.columnstrAddress2 = new global::System.Data.DataColumn("strAddress2", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAddress2);
                this.columnstrAddress3 = new global::System.Data.DataColumn("strAddress3", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAddress3);
                this.columnstrAddress4 = new global::System.Data.DataColumn("strAddress4", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAddress4);
                this.columnstrPostcode = new global::System.Data.DataColumn("strPostcode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPostcode);
                this.columnstrPhoneNumber = new global::System.Data.DataColumn("strPhoneNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPhoneNumber);
                this.columndtmLeaveDate = new global::System.Data.DataColumn("dtmLeaveDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmLeaveDate);
                this.columndtmJobholderOptOut = new global::System.Data.DataColumn("dtmJobholderOptOut", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmJobholderOptOut);
                this.columndtmOptInEnrolment = new global::System.Data.DataColumn("dtmOptInEnrolment", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmOptInEnrolment);
                this.columnstrAEGroup = new global::System.Data.DataColumn("strAEGroup", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAEGroup);
                this.columnlngTaxWM = new global::System.Data.DataColumn("lngTaxWM", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngTaxWM);
                this.columnlngPayWM = new global::System.Data.DataColumn("lngPayWM", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPayWM);
                this.columndtmPayDate = new global::System.Data.DataColumn("dtmPayDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmPayDate);
                this.columnstrPayFrequency = new global::System.Data.DataColumn("strPayFrequency", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPayFrequency);
                this.columnstrPayrollStatus = new global::System.Data.DataColumn("strPayrollStatus", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPayrollStatus);
                this.columnstrForeignCountry = new global::System.Data.DataColumn("strForeignCountry", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrForeignCountry);
                this.columnstrEmailAddress = new global::System.Data.DataColumn("strEmailAddress", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmailAddress);
                this.columndtmJoinDate = new global::System.Data.DataColumn("dtmJoinDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmJoinDate);
                this.columnlngAECategory = new global::System.Data.DataColumn("lngAECategory", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngAECategory);
                this.columnlngAutoEnrolType = new global::System.Data.DataColumn("lngAutoEnrolType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngAutoEnrolType);
                this.columndtmTypeDate = new global::System.Data.DataColumn("dtmTypeDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmTypeDate);
                this.columndtmPertinentDate = new global::System.Data.DataColumn("dtmPertinentDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmPertinentDate);
                this.columnlngenmLetterStatus = new global::System.Data.DataColumn("lngenmLetterStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmLetterStatus);
                this.columndtmWorkerPostponeDate = new global::System.Data.DataColumn("dtmWorkerPostponeDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmWorkerPostponeDate);
                this.columndtmEJPostponementDate = new global::System.Data.DataColumn("dtmEJPostponementDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmEJPostponementDate);
                this.columnstrOptoutRef = new global::System.Data.DataColumn("strOptoutRef", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrOptoutRef);
                this.columndblMPEE = new global::System.Data.DataColumn("dblMPEE", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblMPEE);
                this.columndblMPER = new global::System.Data.DataColumn("dblMPER", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblMPER);
                this.columndblEePercent = new global::System.Data.DataColumn("dblEePercent", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblEePercent);
                this.columndblErPercent = new global::System.Data.DataColumn("dblErPercent", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblErPercent);
                this.columndblEmpAVCValue = new global::System.Data.DataColumn("dblEmpAVCValue", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblEmpAVCValue);
                this.columndblEEPerAVCValue = new global::System.Data.DataColumn("dblEEPerAVCValue", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblEEPerAVCValue);
                this.columndblEePensionablePay = new global::System.Data.DataColumn("dblEePensionablePay", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblEePensionablePay);
                this.columnblnSalaryExchange = new global::System.Data.DataColumn("blnSalaryExchange", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSalaryExchange);
                this.columnstrBeneficiaryType = new global::System.Data.DataColumn("strBeneficiaryType", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBeneficiaryType);
                this.columnblnAEPension = new global::System.Data.DataColumn("blnAEPension", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnAEPension);
                this.columnblnNetPayArrangement = new global::System.Data.DataColumn("blnNetPayArrangement", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnNetPayArrangement);
                this.columnlngenmPRPDefinition = new global::System.Data.DataColumn("lngenmPRPDefinition", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmPRPDefinition);
                this.columndtmPRPStartDate = new global::System.Data.DataColumn("dtmPRPStartDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmPRPStartDate);
                this.columndtmPRPEndDate = new global::System.Data.DataColumn("dtmPRPEndDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmPRPEndDate);
                this.columnstrSchemeRef = new global::System.Data.DataColumn("strSchemeRef", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSchemeRef);
                this.columndblQualifyingEarnings = new global::System.Data.DataColumn("dblQualifyingEarnings", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblQualifyingEarnings);
                this.columnblnSalaried = new global::System.Data.DataColumn("blnSalaried", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSalaried);
                this.columndblPayRate = new global::System.Data.DataColumn("dblPayRate", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblPayRate);
                this.columndblStdHours = new global::System.Data.DataColumn("dblStdHours", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblStdHours);
                this.columndblSalary = new global::System.Data.DataColumn("dblSalary", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSalary);
                this.columnblnEmpInQualifyingSchemePriorToStaging = new global::System.Data.DataColumn("blnEmpInQualifyingSchemePriorToStaging", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEmpInQualifyingSchemePriorToStaging);
                this.columnblnExludedFromAE = new global::System.Data.DataColumn("blnExludedFromAE", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnExludedFromAE);
                this.columndtmPensionEndDate = new global::System.Data.DataColumn("dtmPensionEndDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmPensionEndDate);
                this.columnlngMaritalStatus = new global::System.Data.DataColumn("lngMaritalStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngMaritalStatus);
                this.columnstrEmployeeSchemeRef = new global::System.Data.DataColumn("strEmployeeSchemeRef", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmployeeSchemeRef);
                this.columnlngLastTaxWM = new global::System.Data.DataColumn("lngLastTaxWM", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngLastTaxWM);
                this.columnstrEmployeePayFrequency = new global::System.Data.DataColumn("strEmployeePayFrequency", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmployeePayFrequency);
                this.columnstrPaymentSource = new global::System.Data.DataColumn("strPaymentSource", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPaymentSource);
                this.columnlngenmPayPeriodPRPType = new global::System.Data.DataColumn("lngenmPayPeriodPRPType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmPayPeriodPRPType);
                this.columndtmAEEmployeeEligibleDate = new global::System.Data.DataColumn("dtmAEEmployeeEligibleDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmAEEmployeeEligibleDate);
                this.columndblSPP = new global::System.Data.DataColumn("dblSPP", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSPP);
                this.columndblSharedPL = new global::System.Data.DataColumn("dblSharedPL", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSharedPL);
                this.columndblSMP = new global::System.Data.DataColumn("dblSMP", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSMP);
                this.columnlngPayStatus = new global::System.Data.DataColumn("lngPayStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPayStatus);
                this.columnlngPKLUPayFrequencyEmployee = new global::System.Data.DataColumn("lngPKLUPayFrequencyEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKLUPayFrequencyEmployee);
                this.columnlngPKPensionFundEmployee = new global::System.Data.DataColumn("lngPKPensionFundEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPensionFundEmployee);
                this.columnblnActiveAEPension = new global::System.Data.DataColumn("blnActiveAEPension", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnActiveAEPension);
                this.columndtmContractualEnrolment = new global::System.Data.DataColumn("dtmContractualEnrolment", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmContractualEnrolment);
                this.columndblFundMPEE = new global::System.Data.DataColumn("dblFundMPEE", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblFundMPEE);
                this.columndblFundMPER = new global::System.Data.DataColumn("dblFundMPER", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblFundMPER);
                this.columnblnSubcontractor = new global::System.Data.DataColumn("blnSubcontractor", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSubcontractor);
                this.columnblnAlreadyInQualifyingScheme = new global::System.Data.DataColumn("blnAlreadyInQualifyingScheme", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnAlreadyInQualifyingScheme);
                this.columnlngPKCompany.AllowDBNull = false;
                this.columnlngPKLUTitle.AllowDBNull = false;
                this.columnlngPKEmployeePensionFund.ReadOnly = true;
                this.columnlngPKPensionFund.ReadOnly = true;
                this.columnlngPKAEGroup.ReadOnly = true;
                this.columnlngPKPayPensionFund.ReadOnly = true;
                this.columnlngPKPay.ReadOnly = true;
                this.columnlngPKEmployee.AllowDBNull = false;
                this.columnlngPKAutoEnrolHistory.ReadOnly = true;
                this.columnlngPKLUPayrollStatus.AllowDBNull = false;
                this.columnlngPKPaymentSource.ReadOnly = true;
                this.columnlngPKLUPayFrequency.ReadOnly = true;
                this.columnlngPKBeneficiaryType.ReadOnly = true;
                this.columnlngPKBeneficiary.ReadOnly = true;
                this.columnstrBeneficiary.ReadOnly = true;
                this.columnstrBeneficiary.MaxLength = 100;
                this.columndtmDutyStart.AllowDBNull = false;
                this.columndtmThreeYearAnniversary.AllowDBNull = false;
                this.columnblnPRPalignedToTaxperiod.AllowDBNull = false;
                this.columnstrTitle.MaxLength = 50;
                this.columnstrForenames.MaxLength = 50;
                this.columnstrSurname.MaxLength = 50;
                this.columnstrStaffNo.MaxLength = 20;
                this.columnstrNINumber.MaxLength = 9;
                this.columnstrIRPRNumber.MaxLength = 35;
                this.columnstrAddress1.MaxLength = 50;
                this.columnstrAddress2.MaxLength = 50;
                this.columnstrAddress3.MaxLength = 50;
                this.columnstrAddress4.MaxLength = 50;
                this.columnstrPostcode.MaxLength = 9;
                this.columnstrPhoneNumber.MaxLength = 20;
                this.columndtmJobholderOptOut.AllowDBNull = false;
                this.columndtmOptInEnrolment.AllowDBNull = false;
                this.columnstrAEGroup.ReadOnly = true;
                this.columnstrAEGroup.MaxLength = 40;
                this.columnlngTaxWM.ReadOnly = true;
                this.columnlngPayWM.ReadOnly = true;
                this.columndtmPayDate.ReadOnly = true;
                this.columnstrPayFrequency.ReadOnly = true;
                this.columnstrPayFrequency.MaxLength = 12;
                this.columnstrPayrollStatus.MaxLength = 20;
                this.columnstrForeignCountry.AllowDBNull = false;
                this.columnstrForeignCountry.MaxLength = 35;
                this.columnstrEmailAddress.MaxLength = 255;
                this.columnlngAECategory.AllowDBNull = false;
                this.columnlngAutoEnrolType.ReadOnly = true;
                this.columndtmTypeDate.ReadOnly = true;
                this.columndtmPertinentDate.ReadOnly = true;
                this.columnlngenmLetterStatus.ReadOnly = true;
                this.columndtmWorkerPostponeDate.ReadOnly = true;
                this.columndtmEJPostponementDate.AllowDBNull = false;
                this.columnstrOptoutRef.AllowDBNull = false;
                this.columnstrOptoutRef.MaxLength = 20;
                this.columndblMPEE.ReadOnly = true;
                this.columndblMPER.ReadOnly = true;
                this.columndblEePercent.ReadOnly = true;
                this.columndblErPercent.ReadOnly = true;
                this.columndblEmpAVCValue.ReadOnly = true;
                this.columndblEEPerAVCValue.ReadOnly = true;
                this.columndblEePensionablePay.ReadOnly = true;
                this.columnblnSalaryExchange.ReadOnly = true;
                this.columnstrBeneficiaryType.ReadOnly = true;
                this.columnstrBeneficiaryType.MaxLength = 50;
                this.columnblnAEPension.ReadOnly = true;
                this.columnblnNetPayArrangement.ReadOnly = true;
                this.columnlngenmPRPDefinition.ReadOnly = true;
                this.columndtmPRPStartDate.ReadOnly = true;
                this.columndtmPRPEndDate.ReadOnly = true;
                this.columnstrSchemeRef.ReadOnly = true;
                this.columnstrSchemeRef.MaxLength = 25;
                this.columndblQualifyingEarnings.ReadOnly = true;
                this.columnblnSalaried.AllowDBNull = false;
                this.columnblnEmpInQualifyingSchemePriorToStaging.AllowDBNull = false;
                this.columnblnExludedFromAE.AllowDBNull = false;
                this.columndtmPensionEndDate.ReadOnly = true;
                this.columnstrEmployeeSchemeRef.ReadOnly = true;
                this.columnstrEmployeeSchemeRef.MaxLength = 25;
                this.columnstrEmployeePayFrequency.MaxLength = 12;
                this.columnstrPaymentSource.ReadOnly = true;
                this.columnstrPaymentSource.MaxLength = 40;
                this.columnlngenmPayPeriodPRPType.AllowDBNull = false;
                this.columndtmAEEmployeeEligibleDate.AllowDBNull = false;
                this.columndblSPP.ReadOnly = true;
                this.columndblSharedPL.ReadOnly = true;
                this.columndblSMP.ReadOnly = true;
                this.columnlngPKLUPayFrequencyEmployee.AllowDBNull = false;
                this.columnblnActiveAEPension.ReadOnly = true;
                this.columndtmContractualEnrolment.AllowDBNull = false;
                this.columndblFundMPEE.ReadOnly = true;
                this.columndblFundMPER.ReadOnly = true;
                this.columnblnSubcontractor.AllowDBNull = false;
                this.columnblnAlreadyInQualifyingScheme.AllowDBNull = false;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public vwPensionExportRow NewvwPensionExportRow() {
                return ((vwPensionExportRow)(this.NewRow()));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwPensionExportRow(builder);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override global::System.Type GetRowType() {
                return typeof(vwPensionExportRow);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override void OnRowChanged(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowChanged(e);
                if ((this.vwPensionExportRowChanged != null)) {
                    this.vwPensionExportRowChanged(this, new vwPensionExportRowChangeEvent(((vwPensionExportRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override void OnRowChanging(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowChanging(e);
                if ((this.vwPensionExportRowChanging != null)) {
                    this.vwPensionExportRowChanging(this, new vwPensionExportRowChangeEvent(((vwPensionExportRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override void OnRowDeleted(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowDeleted(e);
                if ((this.vwPensionExportRowDeleted != null)) {
                    this.vwPensionExportRowDeleted(this, new vwPensionExportRowChangeEvent(((vwPensionExportRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override void OnRowDeleting(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowDeleting(e);
                if ((this.vwPensionExportRowDeleting != null)) {
                    this.vwPensionExportRowDeleting(this, new vwPensionExportRowChangeEvent(((vwPensionExportRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public void RemovevwPensionExportRow(vwPensionExportRow row) {
                this.Rows.Remove(row);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public static global::System.Xml.Schema.XmlSchemaComplexType GetTypedTableSchema(global::System.Xml.Schema.XmlSchemaSet xs) {
                global::System.Xml.Schema.XmlSchemaComplexType type = new global::System.Xml.Schema.XmlSchemaComplexType();
                global::System.Xml.Schema.XmlSchemaSequence sequence = new global::System.Xml.Schema.XmlSchemaSequence();
                dstxPensionExport ds = new dstxPensionExport();
                global::System.Xml.Schema.XmlSchemaAny any1 = new global::System.Xml.Schema.XmlSchemaAny();
                any1.Namespace = "http://www.w3.org/2001/XMLSchema";
                any1.MinOccurs = new decimal(0);
                any1.MaxOccurs = decimal.MaxValue;
                any1.ProcessContents = global::System.Xml.Schema.XmlSchemaContentProcessing.Lax;
                sequence.Items.Add(any1);
                global::System.Xml.Schema.XmlSchemaAny any2 = new global::System.Xml.Schema.XmlSchemaAny();
                any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1";
                any2.MinOccurs = new decimal(1);
                any2.ProcessContents = global::System.Xml.Schema.XmlSchemaContentProcessing.Lax;
                sequence.Items.Add(any2);
                global::System.Xml.Schema.XmlSchemaAttribute attribute1 = new global::System.Xml.Schema.XmlSchemaAttribute();
                attribute1.Name = "namespace";
                attribute1.FixedValue = ds.Namespace;
                type.Attributes.Add(attribute1);
                global::System.Xml.Schema.XmlSchemaAttribute attribute2 = new global::System.Xml.Schema.XmlSchemaAttribute();
                attribute2.Name = "tableTypeName";
                attribute2.FixedValue = "vwPensionExportDataTable";
                type.Attributes.Add(attribute2);
                type.Particle = sequence;
                global::System.Xml.Schema.XmlSchema dsSchema = ds.GetSchemaSerializable();
                if (xs.Contains(dsSchema.TargetNamespace)) {
                    global::System.IO.MemoryStream s1 = new global::System.IO.MemoryStream();
                    global::System.IO.MemoryStream s2 = new global::System.IO.MemoryStream();
                    try {
                        global::System.Xml.Schema.XmlSchema schema = null;
                        dsSchema.Write(s1);
                        for (global::System.Collections.IEnumerator schemas = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator(); schemas.MoveNext(); ) {
                            schema = ((global::System.Xml.Schema.XmlSchema)(schemas.Current));
                            s2.SetLength(0);
                            schema.Write(s2);
                            if ((s1.Length == s2.Length)) {
                                s1.Position = 0;
                                s2.Position = 0;
                                for (; ((s1.Position != s1.Length) 
                                            && (s1.ReadByte() == s2.ReadByte())); ) {
                                    ;
                                }
                                if ((s1.Position == s1.Length)) {
                                    return type;
                                }
                            }
                        }
                    }
                    finally {
                        if ((s1 != null)) {
                            s1.Close();
                        }
                        if ((s2 != null)) {
                            s2.Close();
                        }
                    }
                }
                xs.Add(dsSchema);
                return type;
            }
        }
    }
}

#pragma warning restore 1591
