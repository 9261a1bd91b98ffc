// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstTempEmployee : global::System.Data.DataSet {
        private tblTempEmployeeDataTable tabletblTempEmployee;

        public dstTempEmployee() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblTempEmployeeDataTable tblTempEmployee { get { return this.tabletblTempEmployee; } }

        public override global::System.Data.DataSet Clone() {
            dstTempEmployee cln = ((dstTempEmployee)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblTempEmployee = ((tblTempEmployeeDataTable)(base.Tables["tblTempEmployee"]));
            if ((this.tabletblTempEmployee != null)) {
                this.tabletblTempEmployee.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstTempEmployee";
            this.tabletblTempEmployee = new tblTempEmployeeDataTable();
            base.Tables.Add(this.tabletblTempEmployee);
        }

        public partial class tblTempEmployeeDataTable : global::System.Data.TypedTableBase<tblTempEmployeeRow> {
            private global::System.Data.DataColumn columnlngPKTempEmployee;
            private global::System.Data.DataColumn columnstrStaffNo;
            private global::System.Data.DataColumn columnstrClientNumber;
            private global::System.Data.DataColumn columnstrTitle;
            private global::System.Data.DataColumn columnstrSurname;
            private global::System.Data.DataColumn columnstrForenames;
            private global::System.Data.DataColumn columnstrGender;
            private global::System.Data.DataColumn columnstrPassportNo;
            private global::System.Data.DataColumn columnstrAddress1;
            private global::System.Data.DataColumn columnstrAddress2;
            private global::System.Data.DataColumn columnstrAddress3;
            private global::System.Data.DataColumn columnstrAddress4;
            private global::System.Data.DataColumn columnstrPostcode;
            private global::System.Data.DataColumn columnstrForeignCountry;
            private global::System.Data.DataColumn columnstrEmailAddress;
            private global::System.Data.DataColumn columnstrPhoneNumber;
            private global::System.Data.DataColumn columnlngMaritalStatus;
            private global::System.Data.DataColumn columndtmDOB;
            private global::System.Data.DataColumn columndtmJoinDate;
            private global::System.Data.DataColumn columndtmLeaveDate;
            private global::System.Data.DataColumn columnstrDirector;
            private global::System.Data.DataColumn columndtmDirectorDate;
            private global::System.Data.DataColumn columnstrCurrentTaxCode;
            private global::System.Data.DataColumn columnstrCumulativeTaxBasis;
            private global::System.Data.DataColumn columnstrNINumber;
            private global::System.Data.DataColumn columnstrNICode;
            private global::System.Data.DataColumn columndblPayRate;
            private global::System.Data.DataColumn columnstrSalaried;
            private global::System.Data.DataColumn columndblSalary;
            private global::System.Data.DataColumn columndtmPayDate;
            private global::System.Data.DataColumn columndblStdHours;
            private global::System.Data.DataColumn columnstrHolidayHours;
            private global::System.Data.DataColumn columndblHolsAllowance;
            private global::System.Data.DataColumn columndblHolsTaken;
            private global::System.Data.DataColumn columndblHolidayCredits;
            private global::System.Data.DataColumn columndblHolidayGPPer;
            private global::System.Data.DataColumn columnstrIRPRNumber;
            private global::System.Data.DataColumn columnstrBankName;
            private global::System.Data.DataColumn columnstrBankSortCode;
            private global::System.Data.DataColumn columnstrBankBranch;
            private global::System.Data.DataColumn columnstrBankAccountNo;
            private global::System.Data.DataColumn columnstrBankAccountName;
            private global::System.Data.DataColumn columnstrBuildingSocietyRollNo;
            private global::System.Data.DataColumn columnstrDepartmentName;
            private global::System.Data.DataColumn columnstrDivisionName;
            private global::System.Data.DataColumn columnstrLocationName;
            private global::System.Data.DataColumn columnstrPayrollStatus;
            private global::System.Data.DataColumn columnlngPayMethod;
            private global::System.Data.DataColumn columnstrPayFrequency;
            private global::System.Data.DataColumn columnstrUserDefinedFlag1;
            private global::System.Data.DataColumn columnstrIrregularPayment;
            private global::System.Data.DataColumn columnstrNormalHoursWorked;
            private global::System.Data.DataColumn columndblP45GP;
            private global::System.Data.DataColumn columndblP45Tax;
            private global::System.Data.DataColumn columnlngP45TaxDistrict;
            private global::System.Data.DataColumn columnstrP45TaxRef;
            private global::System.Data.DataColumn columndtmP45DateLeft;
            private global::System.Data.DataColumn columnstrP45TaxCode;
            private global::System.Data.DataColumn columnstrP45EmpCumTaxBasis;
            private global::System.Data.DataColumn columnstrP45EmpSloan;
            private global::System.Data.DataColumn columnstrP45Weekly;
            private global::System.Data.DataColumn columnstrP45NoPayUntilApril;
            private global::System.Data.DataColumn columnlngP45LatsPayPeriod;
            private global::System.Data.DataColumn columnstrP46Option;
            private global::System.Data.DataColumn columnstrSubContractor;
            private global::System.Data.DataColumn columnlngBusinessType;
            private global::System.Data.DataColumn columndblSubContractorUTR;
            private global::System.Data.DataColumn columnstrVerificationNo;
            private global::System.Data.DataColumn columnstrTradingName;
            private global::System.Data.DataColumn columnstrCompanyRegNo;
            private global::System.Data.DataColumn columndblPartenrshipUTR;
            private global::System.Data.DataColumn columnstrPartnershipName;
            private global::System.Data.DataColumn columnlngStatusEnum;
            private global::System.Data.DataColumn columndtmDateProcessed;
            private global::System.Data.DataColumn columnstrError;
            private global::System.Data.DataColumn columnstrVATNumber;

            public tblTempEmployeeDataTable() {
                this.TableName = "tblTempEmployee";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKTempEmployeeColumn { get { return this.columnlngPKTempEmployee; } }
            public global::System.Data.DataColumn strStaffNoColumn { get { return this.columnstrStaffNo; } }
            public global::System.Data.DataColumn strClientNumberColumn { get { return this.columnstrClientNumber; } }
            public global::System.Data.DataColumn strTitleColumn { get { return this.columnstrTitle; } }
            public global::System.Data.DataColumn strSurnameColumn { get { return this.columnstrSurname; } }
            public global::System.Data.DataColumn strForenamesColumn { get { return this.columnstrForenames; } }
            public global::System.Data.DataColumn strGenderColumn { get { return this.columnstrGender; } }
            public global::System.Data.DataColumn strPassportNoColumn { get { return this.columnstrPassportNo; } }
            public global::System.Data.DataColumn strAddress1Column { get { return this.columnstrAddress1; } }
            public global::System.Data.DataColumn strAddress2Column { get { return this.columnstrAddress2; } }
            public global::System.Data.DataColumn strAddress3Column { get { return this.columnstrAddress3; } }
            public global::System.Data.DataColumn strAddress4Column { get { return this.columnstrAddress4; } }
            public global::System.Data.DataColumn strPostcodeColumn { get { return this.columnstrPostcode; } }
            public global::System.Data.DataColumn strForeignCountryColumn { get { return this.columnstrForeignCountry; } }
            public global::System.Data.DataColumn strEmailAddressColumn { get { return this.columnstrEmailAddress; } }
            public global::System.Data.DataColumn strPhoneNumberColumn { get { return this.columnstrPhoneNumber; } }
            public global::System.Data.DataColumn lngMaritalStatusColumn { get { return this.columnlngMaritalStatus; } }
            public global::System.Data.DataColumn dtmDOBColumn { get { return this.columndtmDOB; } }
            public global::System.Data.DataColumn dtmJoinDateColumn { get { return this.columndtmJoinDate; } }
            public global::System.Data.DataColumn dtmLeaveDateColumn { get { return this.columndtmLeaveDate; } }
            public global::System.Data.DataColumn strDirectorColumn { get { return this.columnstrDirector; } }
            public global::System.Data.DataColumn dtmDirectorDateColumn { get { return this.columndtmDirectorDate; } }
            public global::System.Data.DataColumn strCurrentTaxCodeColumn { get { return this.columnstrCurrentTaxCode; } }
            public global::System.Data.DataColumn strCumulativeTaxBasisColumn { get { return this.columnstrCumulativeTaxBasis; } }
            public global::System.Data.DataColumn strNINumberColumn { get { return this.columnstrNINumber; } }
            public global::System.Data.DataColumn strNICodeColumn { get { return this.columnstrNICode; } }
            public global::System.Data.DataColumn dblPayRateColumn { get { return this.columndblPayRate; } }
            public global::System.Data.DataColumn strSalariedColumn { get { return this.columnstrSalaried; } }
            public global::System.Data.DataColumn dblSalaryColumn { get { return this.columndblSalary; } }
            public global::System.Data.DataColumn dtmPayDateColumn { get { return this.columndtmPayDate; } }
            public global::System.Data.DataColumn dblStdHoursColumn { get { return this.columndblStdHours; } }
            public global::System.Data.DataColumn strHolidayHoursColumn { get { return this.columnstrHolidayHours; } }
            public global::System.Data.DataColumn dblHolsAllowanceColumn { get { return this.columndblHolsAllowance; } }
            public global::System.Data.DataColumn dblHolsTakenColumn { get { return this.columndblHolsTaken; } }
            public global::System.Data.DataColumn dblHolidayCreditsColumn { get { return this.columndblHolidayCredits; } }
            public global::System.Data.DataColumn dblHolidayGPPerColumn { get { return this.columndblHolidayGPPer; } }
            public global::System.Data.DataColumn strIRPRNumberColumn { get { return this.columnstrIRPRNumber; } }
            public global::System.Data.DataColumn strBankNameColumn { get { return this.columnstrBankName; } }
            public global::System.Data.DataColumn strBankSortCodeColumn { get { return this.columnstrBankSortCode; } }
            public global::System.Data.DataColumn strBankBranchColumn { get { return this.columnstrBankBranch; } }
            public global::System.Data.DataColumn strBankAccountNoColumn { get { return this.columnstrBankAccountNo; } }
            public global::System.Data.DataColumn strBankAccountNameColumn { get { return this.columnstrBankAccountName; } }
            public global::System.Data.DataColumn strBuildingSocietyRollNoColumn { get { return this.columnstrBuildingSocietyRollNo; } }
            public global::System.Data.DataColumn strDepartmentNameColumn { get { return this.columnstrDepartmentName; } }
            public global::System.Data.DataColumn strDivisionNameColumn { get { return this.columnstrDivisionName; } }
            public global::System.Data.DataColumn strLocationNameColumn { get { return this.columnstrLocationName; } }
            public global::System.Data.DataColumn strPayrollStatusColumn { get { return this.columnstrPayrollStatus; } }
            public global::System.Data.DataColumn lngPayMethodColumn { get { return this.columnlngPayMethod; } }
            public global::System.Data.DataColumn strPayFrequencyColumn { get { return this.columnstrPayFrequency; } }
            public global::System.Data.DataColumn strUserDefinedFlag1Column { get { return this.columnstrUserDefinedFlag1; } }
            public global::System.Data.DataColumn strIrregularPaymentColumn { get { return this.columnstrIrregularPayment; } }
            public global::System.Data.DataColumn strNormalHoursWorkedColumn { get { return this.columnstrNormalHoursWorked; } }
            public global::System.Data.DataColumn dblP45GPColumn { get { return this.columndblP45GP; } }
            public global::System.Data.DataColumn dblP45TaxColumn { get { return this.columndblP45Tax; } }
            public global::System.Data.DataColumn lngP45TaxDistrictColumn { get { return this.columnlngP45TaxDistrict; } }
            public global::System.Data.DataColumn strP45TaxRefColumn { get { return this.columnstrP45TaxRef; } }
            public global::System.Data.DataColumn dtmP45DateLeftColumn { get { return this.columndtmP45DateLeft; } }
            public global::System.Data.DataColumn strP45TaxCodeColumn { get { return this.columnstrP45TaxCode; } }
            public global::System.Data.DataColumn strP45EmpCumTaxBasisColumn { get { return this.columnstrP45EmpCumTaxBasis; } }
            public global::System.Data.DataColumn strP45EmpSloanColumn { get { return this.columnstrP45EmpSloan; } }
            public global::System.Data.DataColumn strP45WeeklyColumn { get { return this.columnstrP45Weekly; } }
            public global::System.Data.DataColumn strP45NoPayUntilAprilColumn { get { return this.columnstrP45NoPayUntilApril; } }
            public global::System.Data.DataColumn lngP45LatsPayPeriodColumn { get { return this.columnlngP45LatsPayPeriod; } }
            public global::System.Data.DataColumn strP46OptionColumn { get { return this.columnstrP46Option; } }
            public global::System.Data.DataColumn strSubContractorColumn { get { return this.columnstrSubContractor; } }
            public global::System.Data.DataColumn lngBusinessTypeColumn { get { return this.columnlngBusinessType; } }
            public global::System.Data.DataColumn dblSubContractorUTRColumn { get { return this.columndblSubContractorUTR; } }
            public global::System.Data.DataColumn strVerificationNoColumn { get { return this.columnstrVerificationNo; } }
            public global::System.Data.DataColumn strTradingNameColumn { get { return this.columnstrTradingName; } }
            public global::System.Data.DataColumn strCompanyRegNoColumn { get { return this.columnstrCompanyRegNo; } }
            public global::System.Data.DataColumn dblPartenrshipUTRColumn { get { return this.columndblPartenrshipUTR; } }
            public global::System.Data.DataColumn strPartnershipNameColumn { get { return this.columnstrPartnershipName; } }
            public global::System.Data.DataColumn lngStatusEnumColumn { get { return this.columnlngStatusEnum; } }
            public global::System.Data.DataColumn dtmDateProcessedColumn { get { return this.columndtmDateProcessed; } }
            public global::System.Data.DataColumn strErrorColumn { get { return this.columnstrError; } }
            public global::System.Data.DataColumn strVATNumberColumn { get { return this.columnstrVATNumber; } }

            public int Count { get { return this.Rows.Count; } }

            public tblTempEmployeeRow this[int index] { get { return ((tblTempEmployeeRow)(this.Rows[index])); } }

            public void AddtblTempEmployeeRow(tblTempEmployeeRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblTempEmployeeDataTable cln = ((tblTempEmployeeDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblTempEmployeeDataTable(); }

            internal void InitVars() {
                this.columnlngPKTempEmployee = base.Columns["lngPKTempEmployee"];
                this.columnstrStaffNo = base.Columns["strStaffNo"];
                this.columnstrClientNumber = base.Columns["strClientNumber"];
                this.columnstrTitle = base.Columns["strTitle"];
                this.columnstrSurname = base.Columns["strSurname"];
                this.columnstrForenames = base.Columns["strForenames"];
                this.columnstrGender = base.Columns["strGender"];
                this.columnstrPassportNo = base.Columns["strPassportNo"];
                this.columnstrAddress1 = base.Columns["strAddress1"];
                this.columnstrAddress2 = base.Columns["strAddress2"];
                this.columnstrAddress3 = base.Columns["strAddress3"];
                this.columnstrAddress4 = base.Columns["strAddress4"];
                this.columnstrPostcode = base.Columns["strPostcode"];
                this.columnstrForeignCountry = base.Columns["strForeignCountry"];
                this.columnstrEmailAddress = base.Columns["strEmailAddress"];
                this.columnstrPhoneNumber = base.Columns["strPhoneNumber"];
                this.columnlngMaritalStatus = base.Columns["lngMaritalStatus"];
                this.columndtmDOB = base.Columns["dtmDOB"];
                this.columndtmJoinDate = base.Columns["dtmJoinDate"];
                this.columndtmLeaveDate = base.Columns["dtmLeaveDate"];
                this.columnstrDirector = base.Columns["strDirector"];
                this.columndtmDirectorDate = base.Columns["dtmDirectorDate"];
                this.columnstrCurrentTaxCode = base.Columns["strCurrentTaxCode"];
                this.columnstrCumulativeTaxBasis = base.Columns["strCumulativeTaxBasis"];
                this.columnstrNINumber = base.Columns["strNINumber"];
                this.columnstrNICode = base.Columns["strNICode"];
                this.columndblPayRate = base.Columns["dblPayRate"];
                this.columnstrSalaried = base.Columns["strSalaried"];
                this.columndblSalary = base.Columns["dblSalary"];
                this.columndtmPayDate = base.Columns["dtmPayDate"];
                this.columndblStdHours = base.Columns["dblStdHours"];
                this.columnstrHolidayHours = base.Columns["strHolidayHours"];
                this.columndblHolsAllowance = base.Columns["dblHolsAllowance"];
                this.columndblHolsTaken = base.Columns["dblHolsTaken"];
                this.columndblHolidayCredits = base.Columns["dblHolidayCredits"];
                this.columndblHolidayGPPer = base.Columns["dblHolidayGPPer"];
                this.columnstrIRPRNumber = base.Columns["strIRPRNumber"];
                this.columnstrBankName = base.Columns["strBankName"];
                this.columnstrBankSortCode = base.Columns["strBankSortCode"];
                this.columnstrBankBranch = base.Columns["strBankBranch"];
                this.columnstrBankAccountNo = base.Columns["strBankAccountNo"];
                this.columnstrBankAccountName = base.Columns["strBankAccountName"];
                this.columnstrBuildingSocietyRollNo = base.Columns["strBuildingSocietyRollNo"];
                this.columnstrDepartmentName = base.Columns["strDepartmentName"];
                this.columnstrDivisionName = base.Columns["strDivisionName"];
                this.columnstrLocationName = base.Columns["strLocationName"];
                this.columnstrPayrollStatus = base.Columns["strPayrollStatus"];
                this.columnlngPayMethod = base.Columns["lngPayMethod"];
                this.columnstrPayFrequency = base.Columns["strPayFrequency"];
                this.columnstrUserDefinedFlag1 = base.Columns["strUserDefinedFlag1"];
                this.columnstrIrregularPayment = base.Columns["strIrregularPayment"];
                this.columnstrNormalHoursWorked = base.Columns["strNormalHoursWorked"];
                this.columndblP45GP = base.Columns["dblP45GP"];
                this.columndblP45Tax = base.Columns["dblP45Tax"];
                this.columnlngP45TaxDistrict = base.Columns["lngP45TaxDistrict"];
                this.columnstrP45TaxRef = base.Columns["strP45TaxRef"];
                this.columndtmP45DateLeft = base.Columns["dtmP45DateLeft"];
                this.columnstrP45TaxCode = base.Columns["strP45TaxCode"];
                this.columnstrP45EmpCumTaxBasis = base.Columns["strP45EmpCumTaxBasis"];
                this.columnstrP45EmpSloan = base.Columns["strP45EmpSloan"];
                this.columnstrP45Weekly = base.Columns["strP45Weekly"];
                this.columnstrP45NoPayUntilApril = base.Columns["strP45NoPayUntilApril"];
                this.columnlngP45LatsPayPeriod = base.Columns["lngP45LatsPayPeriod"];
                this.columnstrP46Option = base.Columns["strP46Option"];
                this.columnstrSubContractor = base.Columns["strSubContractor"];
                this.columnlngBusinessType = base.Columns["lngBusinessType"];
                this.columndblSubContractorUTR = base.Columns["dblSubContractorUTR"];
                this.columnstrVerificationNo = base.Columns["strVerificationNo"];
                this.columnstrTradingName = base.Columns["strTradingName"];
                this.columnstrCompanyRegNo = base.Columns["strCompanyRegNo"];
                this.columndblPartenrshipUTR = base.Columns["dblPartenrshipUTR"];
                this.columnstrPartnershipName = base.Columns["strPartnershipName"];
                this.columnlngStatusEnum = base.Columns["lngStatusEnum"];
                this.columndtmDateProcessed = base.Columns["dtmDateProcessed"];
                this.columnstrError = base.Columns["strError"];
                this.columnstrVATNumber = base.Columns["strVATNumber"];
            }

            private void InitClass() {
                this.columnlngPKTempEmployee = new global::System.Data.DataColumn("lngPKTempEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKTempEmployee);
                this.columnstrStaffNo = new global::System.Data.DataColumn("strStaffNo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrStaffNo);
                this.columnstrClientNumber = new global::System.Data.DataColumn("strClientNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrClientNumber);
                this.columnstrTitle = new global::System.Data.DataColumn("strTitle", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrTitle);
                this.columnstrSurname = new global::System.Data.DataColumn("strSurname", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSurname);
                this.columnstrForenames = new global::System.Data.DataColumn("strForenames", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrForenames);
                this.columnstrGender = new global::System.Data.DataColumn("strGender", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrGender);
                this.columnstrPassportNo = new global::System.Data.DataColumn("strPassportNo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPassportNo);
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
                this.columnstrForeignCountry = new global::System.Data.DataColumn("strForeignCountry", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrForeignCountry);
                this.columnstrEmailAddress = new global::System.Data.DataColumn("strEmailAddress", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmailAddress);
                this.columnstrPhoneNumber = new global::System.Data.DataColumn("strPhoneNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPhoneNumber);
                this.columnlngMaritalStatus = new global::System.Data.DataColumn("lngMaritalStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngMaritalStatus);
                this.columndtmDOB = new global::System.Data.DataColumn("dtmDOB", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmDOB);
                this.columndtmJoinDate = new global::System.Data.DataColumn("dtmJoinDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmJoinDate);
                this.columndtmLeaveDate = new global::System.Data.DataColumn("dtmLeaveDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmLeaveDate);
                this.columnstrDirector = new global::System.Data.DataColumn("strDirector", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDirector);
                this.columndtmDirectorDate = new global::System.Data.DataColumn("dtmDirectorDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmDirectorDate);
                this.columnstrCurrentTaxCode = new global::System.Data.DataColumn("strCurrentTaxCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCurrentTaxCode);
                this.columnstrCumulativeTaxBasis = new global::System.Data.DataColumn("strCumulativeTaxBasis", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCumulativeTaxBasis);
                this.columnstrNINumber = new global::System.Data.DataColumn("strNINumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrNINumber);
                this.columnstrNICode = new global::System.Data.DataColumn("strNICode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrNICode);
                this.columndblPayRate = new global::System.Data.DataColumn("dblPayRate", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblPayRate);
                this.columnstrSalaried = new global::System.Data.DataColumn("strSalaried", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSalaried);
                this.columndblSalary = new global::System.Data.DataColumn("dblSalary", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSalary);
                this.columndtmPayDate = new global::System.Data.DataColumn("dtmPayDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmPayDate);
                this.columndblStdHours = new global::System.Data.DataColumn("dblStdHours", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblStdHours);
                this.columnstrHolidayHours = new global::System.Data.DataColumn("strHolidayHours", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrHolidayHours);
                this.columndblHolsAllowance = new global::System.Data.DataColumn("dblHolsAllowance", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblHolsAllowance);
                this.columndblHolsTaken = new global::System.Data.DataColumn("dblHolsTaken", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblHolsTaken);
                this.columndblHolidayCredits = new global::System.Data.DataColumn("dblHolidayCredits", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblHolidayCredits);
                this.columndblHolidayGPPer = new global::System.Data.DataColumn("dblHolidayGPPer", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblHolidayGPPer);
                this.columnstrIRPRNumber = new global::System.Data.DataColumn("strIRPRNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrIRPRNumber);
                this.columnstrBankName = new global::System.Data.DataColumn("strBankName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBankName);
                this.columnstrBankSortCode = new global::System.Data.DataColumn("strBankSortCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBankSortCode);
                this.columnstrBankBranch = new global::System.Data.DataColumn("strBankBranch", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBankBranch);
                this.columnstrBankAccountNo = new global::System.Data.DataColumn("strBankAccountNo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBankAccountNo);
                this.columnstrBankAccountName = new global::System.Data.DataColumn("strBankAccountName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBankAccountName);
                this.columnstrBuildingSocietyRollNo = new global::System.Data.DataColumn("strBuildingSocietyRollNo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBuildingSocietyRollNo);
                this.columnstrDepartmentName = new global::System.Data.DataColumn("strDepartmentName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDepartmentName);
                this.columnstrDivisionName = new global::System.Data.DataColumn("strDivisionName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDivisionName);
                this.columnstrLocationName = new global::System.Data.DataColumn("strLocationName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrLocationName);
                this.columnstrPayrollStatus = new global::System.Data.DataColumn("strPayrollStatus", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPayrollStatus);
                this.columnlngPayMethod = new global::System.Data.DataColumn("lngPayMethod", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPayMethod);
                this.columnstrPayFrequency = new global::System.Data.DataColumn("strPayFrequency", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPayFrequency);
                this.columnstrUserDefinedFlag1 = new global::System.Data.DataColumn("strUserDefinedFlag1", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrUserDefinedFlag1);
                this.columnstrIrregularPayment = new global::System.Data.DataColumn("strIrregularPayment", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrIrregularPayment);
                this.columnstrNormalHoursWorked = new global::System.Data.DataColumn("strNormalHoursWorked", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrNormalHoursWorked);
                this.columndblP45GP = new global::System.Data.DataColumn("dblP45GP", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblP45GP);
                this.columndblP45Tax = new global::System.Data.DataColumn("dblP45Tax", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblP45Tax);
                this.columnlngP45TaxDistrict = new global::System.Data.DataColumn("lngP45TaxDistrict", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngP45TaxDistrict);
                this.columnstrP45TaxRef = new global::System.Data.DataColumn("strP45TaxRef", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrP45TaxRef);
                this.columndtmP45DateLeft = new global::System.Data.DataColumn("dtmP45DateLeft", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmP45DateLeft);
                this.columnstrP45TaxCode = new global::System.Data.DataColumn("strP45TaxCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrP45TaxCode);
                this.columnstrP45EmpCumTaxBasis = new global::System.Data.DataColumn("strP45EmpCumTaxBasis", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrP45EmpCumTaxBasis);
                this.columnstrP45EmpSloan = new global::System.Data.DataColumn("strP45EmpSloan", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrP45EmpSloan);
                this.columnstrP45Weekly = new global::System.Data.DataColumn("strP45Weekly", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrP45Weekly);
                this.columnstrP45NoPayUntilApril = new global::System.Data.DataColumn("strP45NoPayUntilApril", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrP45NoPayUntilApril);
                this.columnlngP45LatsPayPeriod = new global::System.Data.DataColumn("lngP45LatsPayPeriod", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngP45LatsPayPeriod);
                this.columnstrP46Option = new global::System.Data.DataColumn("strP46Option", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrP46Option);
                this.columnstrSubContractor = new global::System.Data.DataColumn("strSubContractor", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSubContractor);
                this.columnlngBusinessType = new global::System.Data.DataColumn("lngBusinessType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngBusinessType);
                this.columndblSubContractorUTR = new global::System.Data.DataColumn("dblSubContractorUTR", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSubContractorUTR);
                this.columnstrVerificationNo = new global::System.Data.DataColumn("strVerificationNo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrVerificationNo);
                this.columnstrTradingName = new global::System.Data.DataColumn("strTradingName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrTradingName);
                this.columnstrCompanyRegNo = new global::System.Data.DataColumn("strCompanyRegNo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompanyRegNo);
                this.columndblPartenrshipUTR = new global::System.Data.DataColumn("dblPartenrshipUTR", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblPartenrshipUTR);
                this.columnstrPartnershipName = new global::System.Data.DataColumn("strPartnershipName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPartnershipName);
                this.columnlngStatusEnum = new global::System.Data.DataColumn("lngStatusEnum", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngStatusEnum);
                this.columndtmDateProcessed = new global::System.Data.DataColumn("dtmDateProcessed", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmDateProcessed);
                this.columnstrError = new global::System.Data.DataColumn("strError", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrError);
                this.columnstrVATNumber = new global::System.Data.DataColumn("strVATNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrVATNumber);
            }

            public tblTempEmployeeRow NewtblTempEmployeeRow() { return ((tblTempEmployeeRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblTempEmployeeRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblTempEmployeeRow); }
        }

        public partial class tblTempEmployeeRow : global::System.Data.DataRow {
            private tblTempEmployeeDataTable tabletblTempEmployee;

            internal tblTempEmployeeRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblTempEmployee = ((tblTempEmployeeDataTable)(this.Table)); }

            public int lngPKTempEmployee {
                get {
                    try { return ((int)(this[this.tabletblTempEmployee.lngPKTempEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKTempEmployee' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.lngPKTempEmployeeColumn] = value; }
            }

            public string strStaffNo {
                get {
                    try { return ((string)(this[this.tabletblTempEmployee.strStaffNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strStaffNo' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.strStaffNoColumn] = value; }
            }

            public string strClientNumber {
                get {
                    try { return ((string)(this[this.tabletblTempEmployee.strClientNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strClientNumber' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.strClientNumberColumn] = value; }
            }

            public string strTitle {
                get {
                    try { return ((string)(this[this.tabletblTempEmployee.strTitleColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strTitle' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.strTitleColumn] = value; }
            }

            public string strSurname {
                get {
                    try { return ((string)(this[this.tabletblTempEmployee.strSurnameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSurname' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.strSurnameColumn] = value; }
            }

            public string strForenames {
                get {
                    try { return ((string)(this[this.tabletblTempEmployee.strForenamesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strForenames' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.strForenamesColumn] = value; }
            }

            public string strGender {
                get {
                    try { return ((string)(this[this.tabletblTempEmployee.strGenderColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strGender' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.strGenderColumn] = value; }
            }

            public string strPassportNo {
                get {
                    try { return ((string)(this[this.tabletblTempEmployee.strPassportNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPassportNo' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.strPassportNoColumn] = value; }
            }

            public string strAddress1 {
                get {
                    try { return ((string)(this[this.tabletblTempEmployee.strAddress1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress1' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.strAddress1Column] = value; }
            }

            public string strAddress2 {
                get {
                    try { return ((string)(this[this.tabletblTempEmployee.strAddress2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress2' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.strAddress2Column] = value; }
            }

            public string strAddress3 {
                get {
                    try { return ((string)(this[this.tabletblTempEmployee.strAddress3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress3' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.strAddress3Column] = value; }
            }

            public string strAddress4 {
                get {
                    try { return ((string)(this[this.tabletblTempEmployee.strAddress4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress4' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.strAddress4Column] = value; }
            }

            public string strPostcode {
                get {
                    try { return ((string)(this[this.tabletblTempEmployee.strPostcodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPostcode' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.strPostcodeColumn] = value; }
            }

            public string strForeignCountry {
                get {
                    try { return ((string)(this[this.tabletblTempEmployee.strForeignCountryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strForeignCountry' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.strForeignCountryColumn] = value; }
            }

            public string strEmailAddress {
                get {
                    try { return ((string)(this[this.tabletblTempEmployee.strEmailAddressColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmailAddress' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.strEmailAddressColumn] = value; }
            }

            public string strPhoneNumber {
                get {
                    try { return ((string)(this[this.tabletblTempEmployee.strPhoneNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPhoneNumber' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.strPhoneNumberColumn] = value; }
            }

            public int lngMaritalStatus {
                get {
                    try { return ((int)(this[this.tabletblTempEmployee.lngMaritalStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngMaritalStatus' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.lngMaritalStatusColumn] = value; }
            }

            public global::System.DateTime dtmDOB {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblTempEmployee.dtmDOBColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDOB' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.dtmDOBColumn] = value; }
            }

            public global::System.DateTime dtmJoinDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblTempEmployee.dtmJoinDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmJoinDate' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.dtmJoinDateColumn] = value; }
            }

            public global::System.DateTime dtmLeaveDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblTempEmployee.dtmLeaveDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmLeaveDate' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.dtmLeaveDateColumn] = value; }
            }

            public string strDirector {
                get {
                    try { return ((string)(this[this.tabletblTempEmployee.strDirectorColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDirector' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.strDirectorColumn] = value; }
            }

            public global::System.DateTime dtmDirectorDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblTempEmployee.dtmDirectorDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDirectorDate' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.dtmDirectorDateColumn] = value; }
            }

            public string strCurrentTaxCode {
                get {
                    try { return ((string)(this[this.tabletblTempEmployee.strCurrentTaxCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCurrentTaxCode' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.strCurrentTaxCodeColumn] = value; }
            }

            public string strCumulativeTaxBasis {
                get {
                    try { return ((string)(this[this.tabletblTempEmployee.strCumulativeTaxBasisColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCumulativeTaxBasis' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.strCumulativeTaxBasisColumn] = value; }
            }

            public string strNINumber {
                get {
                    try { return ((string)(this[this.tabletblTempEmployee.strNINumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNINumber' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.strNINumberColumn] = value; }
            }

            public string strNICode {
                get {
                    try { return ((string)(this[this.tabletblTempEmployee.strNICodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNICode' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.strNICodeColumn] = value; }
            }

            public double dblPayRate {
                get {
                    try { return ((double)(this[this.tabletblTempEmployee.dblPayRateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblPayRate' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.dblPayRateColumn] = value; }
            }

            public string strSalaried {
                get {
                    try { return ((string)(this[this.tabletblTempEmployee.strSalariedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSalaried' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.strSalariedColumn] = value; }
            }

            public double dblSalary {
                get {
                    try { return ((double)(this[this.tabletblTempEmployee.dblSalaryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSalary' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.dblSalaryColumn] = value; }
            }

            public global::System.DateTime dtmPayDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblTempEmployee.dtmPayDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmPayDate' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.dtmPayDateColumn] = value; }
            }

            public double dblStdHours {
                get {
                    try { return ((double)(this[this.tabletblTempEmployee.dblStdHoursColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblStdHours' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.dblStdHoursColumn] = value; }
            }

            public string strHolidayHours {
                get {
                    try { return ((string)(this[this.tabletblTempEmployee.strHolidayHoursColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strHolidayHours' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.strHolidayHoursColumn] = value; }
            }

            public double dblHolsAllowance {
                get {
                    try { return ((double)(this[this.tabletblTempEmployee.dblHolsAllowanceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblHolsAllowance' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.dblHolsAllowanceColumn] = value; }
            }

            public double dblHolsTaken {
                get {
                    try { return ((double)(this[this.tabletblTempEmployee.dblHolsTakenColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblHolsTaken' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.dblHolsTakenColumn] = value; }
            }

            public double dblHolidayCredits {
                get {
                    try { return ((double)(this[this.tabletblTempEmployee.dblHolidayCreditsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblHolidayCredits' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.dblHolidayCreditsColumn] = value; }
            }

            public double dblHolidayGPPer {
                get {
                    try { return ((double)(this[this.tabletblTempEmployee.dblHolidayGPPerColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblHolidayGPPer' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.dblHolidayGPPerColumn] = value; }
            }

            public string strIRPRNumber {
                get {
                    try { return ((string)(this[this.tabletblTempEmployee.strIRPRNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strIRPRNumber' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.strIRPRNumberColumn] = value; }
            }

            public string strBankName {
                get {
                    try { return ((string)(this[this.tabletblTempEmployee.strBankNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBankName' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.strBankNameColumn] = value; }
            }

            public string strBankSortCode {
                get {
                    try { return ((string)(this[this.tabletblTempEmployee.strBankSortCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBankSortCode' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.strBankSortCodeColumn] = value; }
            }

            public string strBankBranch {
                get {
                    try { return ((string)(this[this.tabletblTempEmployee.strBankBranchColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBankBranch' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.strBankBranchColumn] = value; }
            }

            public string strBankAccountNo {
                get {
                    try { return ((string)(this[this.tabletblTempEmployee.strBankAccountNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBankAccountNo' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.strBankAccountNoColumn] = value; }
            }

            public string strBankAccountName {
                get {
                    try { return ((string)(this[this.tabletblTempEmployee.strBankAccountNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBankAccountName' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.strBankAccountNameColumn] = value; }
            }

            public string strBuildingSocietyRollNo {
                get {
                    try { return ((string)(this[this.tabletblTempEmployee.strBuildingSocietyRollNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBuildingSocietyRollNo' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.strBuildingSocietyRollNoColumn] = value; }
            }

            public string strDepartmentName {
                get {
                    try { return ((string)(this[this.tabletblTempEmployee.strDepartmentNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDepartmentName' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.strDepartmentNameColumn] = value; }
            }

            public string strDivisionName {
                get {
                    try { return ((string)(this[this.tabletblTempEmployee.strDivisionNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDivisionName' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.strDivisionNameColumn] = value; }
            }

            public string strLocationName {
                get {
                    try { return ((string)(this[this.tabletblTempEmployee.strLocationNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strLocationName' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.strLocationNameColumn] = value; }
            }

            public string strPayrollStatus {
                get {
                    try { return ((string)(this[this.tabletblTempEmployee.strPayrollStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPayrollStatus' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.strPayrollStatusColumn] = value; }
            }

            public int lngPayMethod {
                get {
                    try { return ((int)(this[this.tabletblTempEmployee.lngPayMethodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPayMethod' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.lngPayMethodColumn] = value; }
            }

            public string strPayFrequency {
                get {
                    try { return ((string)(this[this.tabletblTempEmployee.strPayFrequencyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPayFrequency' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.strPayFrequencyColumn] = value; }
            }

            public string strUserDefinedFlag1 {
                get {
                    try { return ((string)(this[this.tabletblTempEmployee.strUserDefinedFlag1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strUserDefinedFlag1' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.strUserDefinedFlag1Column] = value; }
            }

            public string strIrregularPayment {
                get {
                    try { return ((string)(this[this.tabletblTempEmployee.strIrregularPaymentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strIrregularPayment' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.strIrregularPaymentColumn] = value; }
            }

            public string strNormalHoursWorked {
                get {
                    try { return ((string)(this[this.tabletblTempEmployee.strNormalHoursWorkedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNormalHoursWorked' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.strNormalHoursWorkedColumn] = value; }
            }

            public double dblP45GP {
                get {
                    try { return ((double)(this[this.tabletblTempEmployee.dblP45GPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblP45GP' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.dblP45GPColumn] = value; }
            }

            public double dblP45Tax {
                get {
                    try { return ((double)(this[this.tabletblTempEmployee.dblP45TaxColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblP45Tax' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.dblP45TaxColumn] = value; }
            }

            public int lngP45TaxDistrict {
                get {
                    try { return ((int)(this[this.tabletblTempEmployee.lngP45TaxDistrictColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngP45TaxDistrict' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.lngP45TaxDistrictColumn] = value; }
            }

            public string strP45TaxRef {
                get {
                    try { return ((string)(this[this.tabletblTempEmployee.strP45TaxRefColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strP45TaxRef' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.strP45TaxRefColumn] = value; }
            }

            public global::System.DateTime dtmP45DateLeft {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblTempEmployee.dtmP45DateLeftColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmP45DateLeft' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.dtmP45DateLeftColumn] = value; }
            }

            public string strP45TaxCode {
                get {
                    try { return ((string)(this[this.tabletblTempEmployee.strP45TaxCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strP45TaxCode' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.strP45TaxCodeColumn] = value; }
            }

            public string strP45EmpCumTaxBasis {
                get {
                    try { return ((string)(this[this.tabletblTempEmployee.strP45EmpCumTaxBasisColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strP45EmpCumTaxBasis' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.strP45EmpCumTaxBasisColumn] = value; }
            }

            public string strP45EmpSloan {
                get {
                    try { return ((string)(this[this.tabletblTempEmployee.strP45EmpSloanColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strP45EmpSloan' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.strP45EmpSloanColumn] = value; }
            }

            public string strP45Weekly {
                get {
                    try { return ((string)(this[this.tabletblTempEmployee.strP45WeeklyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strP45Weekly' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.strP45WeeklyColumn] = value; }
            }

            public string strP45NoPayUntilApril {
                get {
                    try { return ((string)(this[this.tabletblTempEmployee.strP45NoPayUntilAprilColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strP45NoPayUntilApril' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.strP45NoPayUntilAprilColumn] = value; }
            }

            public int lngP45LatsPayPeriod {
                get {
                    try { return ((int)(this[this.tabletblTempEmployee.lngP45LatsPayPeriodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngP45LatsPayPeriod' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.lngP45LatsPayPeriodColumn] = value; }
            }

            public string strP46Option {
                get {
                    try { return ((string)(this[this.tabletblTempEmployee.strP46OptionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strP46Option' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.strP46OptionColumn] = value; }
            }

            public string strSubContractor {
                get {
                    try { return ((string)(this[this.tabletblTempEmployee.strSubContractorColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSubContractor' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.strSubContractorColumn] = value; }
            }

            public int lngBusinessType {
                get {
                    try { return ((int)(this[this.tabletblTempEmployee.lngBusinessTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngBusinessType' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.lngBusinessTypeColumn] = value; }
            }

            public double dblSubContractorUTR {
                get {
                    try { return ((double)(this[this.tabletblTempEmployee.dblSubContractorUTRColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSubContractorUTR' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.dblSubContractorUTRColumn] = value; }
            }

            public string strVerificationNo {
                get {
                    try { return ((string)(this[this.tabletblTempEmployee.strVerificationNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strVerificationNo' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.strVerificationNoColumn] = value; }
            }

            public string strTradingName {
                get {
                    try { return ((string)(this[this.tabletblTempEmployee.strTradingNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strTradingName' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.strTradingNameColumn] = value; }
            }

            public string strCompanyRegNo {
                get {
                    try { return ((string)(this[this.tabletblTempEmployee.strCompanyRegNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompanyRegNo' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.strCompanyRegNoColumn] = value; }
            }

            public double dblPartenrshipUTR {
                get {
                    try { return ((double)(this[this.tabletblTempEmployee.dblPartenrshipUTRColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblPartenrshipUTR' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.dblPartenrshipUTRColumn] = value; }
            }

            public string strPartnershipName {
                get {
                    try { return ((string)(this[this.tabletblTempEmployee.strPartnershipNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPartnershipName' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.strPartnershipNameColumn] = value; }
            }

            public int lngStatusEnum {
                get {
                    try { return ((int)(this[this.tabletblTempEmployee.lngStatusEnumColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngStatusEnum' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.lngStatusEnumColumn] = value; }
            }

            public global::System.DateTime dtmDateProcessed {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblTempEmployee.dtmDateProcessedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDateProcessed' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.dtmDateProcessedColumn] = value; }
            }

            public string strError {
                get {
                    try { return ((string)(this[this.tabletblTempEmployee.strErrorColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strError' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.strErrorColumn] = value; }
            }

            public string strVATNumber {
                get {
                    try { return ((string)(this[this.tabletblTempEmployee.strVATNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strVATNumber' in table 'tblTempEmployee' is DBNull.", e); }
                }
                set { this[this.tabletblTempEmployee.strVATNumberColumn] = value; }
            }
        }
    }
}
