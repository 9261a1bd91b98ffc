// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxPortalCompany : global::System.Data.DataSet {
        private vwPortalCompanyDataTable tablevwPortalCompany;

        public dstxPortalCompany() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwPortalCompanyDataTable vwPortalCompany { get { return this.tablevwPortalCompany; } }

        public override global::System.Data.DataSet Clone() {
            dstxPortalCompany cln = ((dstxPortalCompany)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwPortalCompany = ((vwPortalCompanyDataTable)(base.Tables["vwPortalCompany"]));
            if ((this.tablevwPortalCompany != null)) {
                this.tablevwPortalCompany.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxPortalCompany";
            this.tablevwPortalCompany = new vwPortalCompanyDataTable();
            base.Tables.Add(this.tablevwPortalCompany);
        }

        public partial class vwPortalCompanyDataTable : global::System.Data.TypedTableBase<vwPortalCompanyRow> {
            private global::System.Data.DataColumn columnstrCompanyName;
            private global::System.Data.DataColumn columnstrAddress1;
            private global::System.Data.DataColumn columnstrAddress2;
            private global::System.Data.DataColumn columnstrAddress3;
            private global::System.Data.DataColumn columnstrAddress4;
            private global::System.Data.DataColumn columnstrPostcode;
            private global::System.Data.DataColumn columnstrCountry;
            private global::System.Data.DataColumn columnstrPhoneNumber;
            private global::System.Data.DataColumn columnstrTaxRef;
            private global::System.Data.DataColumn columnblnSERelief;
            private global::System.Data.DataColumn columnblnForenamesOnPayslip;
            private global::System.Data.DataColumn columnblnDisplayForenames;
            private global::System.Data.DataColumn columnstrTaxDistrict;
            private global::System.Data.DataColumn columnstrAccountOfficeRef;
            private global::System.Data.DataColumn columnstrAccountOffice;
            private global::System.Data.DataColumn columnstrCoRegNo;
            private global::System.Data.DataColumn columnstrVATNo;
            private global::System.Data.DataColumn columnstrAccountNo;
            private global::System.Data.DataColumn columndtmDutyStart;
            private global::System.Data.DataColumn columnlngWeeklyPostponement;
            private global::System.Data.DataColumn columnlngTwoWeeklyPostponement;
            private global::System.Data.DataColumn columnlngFourWeeklyPostponement;
            private global::System.Data.DataColumn columnlngMonthlyPostponement;
            private global::System.Data.DataColumn columnblnAllowTalmevikToAssessWorkers;
            private global::System.Data.DataColumn columndtmThreeYearAnniversary;
            private global::System.Data.DataColumn columnlngEmploymentAllowance;
            private global::System.Data.DataColumn columnblnPostponeAssessonStaging;
            private global::System.Data.DataColumn columnblnPostponeNewEmployees;
            private global::System.Data.DataColumn columnblnEnableEJPostponement;
            private global::System.Data.DataColumn columnblnPRPalignedToTaxperiod;
            private global::System.Data.DataColumn columnblnProRataAgreement;
            private global::System.Data.DataColumn columndtmDelayAssessmentDate;
            private global::System.Data.DataColumn columnlngWeeklyPostponementNewEmp;
            private global::System.Data.DataColumn columnlngTwoWeeklyPostponementNewEmp;
            private global::System.Data.DataColumn columnlngFourWeeklyPostponementNewEmp;
            private global::System.Data.DataColumn columnlngMonthlyPostponementNewEmp;
            private global::System.Data.DataColumn columnlngPostponeAllNewEmps;
            private global::System.Data.DataColumn columnlngWeeklyPostponementEJ;
            private global::System.Data.DataColumn columnlngTwoWeeklyPostponementEJ;
            private global::System.Data.DataColumn columnlngFourWeeklyPostponementEJ;
            private global::System.Data.DataColumn columnlngMonthlyPostponementEJ;
            private global::System.Data.DataColumn columnlngPostponeAllEJs;
            private global::System.Data.DataColumn columnblnDefineOwnPostponementOnStaging;
            private global::System.Data.DataColumn columnblnWholeMonthPostponementOnNewEmp;
            private global::System.Data.DataColumn columnblnWholeMonthPostponementOnEJ;
            private global::System.Data.DataColumn columnlngenmPortalStatus;
            private global::System.Data.DataColumn columnlngWPKCompany;
            private global::System.Data.DataColumn columnblnClosed;
            private global::System.Data.DataColumn columnlngenmPortalRowStatus;
            private global::System.Data.DataColumn columnlngPKCompany;

            public vwPortalCompanyDataTable() {
                this.TableName = "vwPortalCompany";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn strCompanyNameColumn { get { return this.columnstrCompanyName; } }
            public global::System.Data.DataColumn strAddress1Column { get { return this.columnstrAddress1; } }
            public global::System.Data.DataColumn strAddress2Column { get { return this.columnstrAddress2; } }
            public global::System.Data.DataColumn strAddress3Column { get { return this.columnstrAddress3; } }
            public global::System.Data.DataColumn strAddress4Column { get { return this.columnstrAddress4; } }
            public global::System.Data.DataColumn strPostcodeColumn { get { return this.columnstrPostcode; } }
            public global::System.Data.DataColumn strCountryColumn { get { return this.columnstrCountry; } }
            public global::System.Data.DataColumn strPhoneNumberColumn { get { return this.columnstrPhoneNumber; } }
            public global::System.Data.DataColumn strTaxRefColumn { get { return this.columnstrTaxRef; } }
            public global::System.Data.DataColumn blnSEReliefColumn { get { return this.columnblnSERelief; } }
            public global::System.Data.DataColumn blnForenamesOnPayslipColumn { get { return this.columnblnForenamesOnPayslip; } }
            public global::System.Data.DataColumn blnDisplayForenamesColumn { get { return this.columnblnDisplayForenames; } }
            public global::System.Data.DataColumn strTaxDistrictColumn { get { return this.columnstrTaxDistrict; } }
            public global::System.Data.DataColumn strAccountOfficeRefColumn { get { return this.columnstrAccountOfficeRef; } }
            public global::System.Data.DataColumn strAccountOfficeColumn { get { return this.columnstrAccountOffice; } }
            public global::System.Data.DataColumn strCoRegNoColumn { get { return this.columnstrCoRegNo; } }
            public global::System.Data.DataColumn strVATNoColumn { get { return this.columnstrVATNo; } }
            public global::System.Data.DataColumn strAccountNoColumn { get { return this.columnstrAccountNo; } }
            public global::System.Data.DataColumn dtmDutyStartColumn { get { return this.columndtmDutyStart; } }
            public global::System.Data.DataColumn lngWeeklyPostponementColumn { get { return this.columnlngWeeklyPostponement; } }
            public global::System.Data.DataColumn lngTwoWeeklyPostponementColumn { get { return this.columnlngTwoWeeklyPostponement; } }
            public global::System.Data.DataColumn lngFourWeeklyPostponementColumn { get { return this.columnlngFourWeeklyPostponement; } }
            public global::System.Data.DataColumn lngMonthlyPostponementColumn { get { return this.columnlngMonthlyPostponement; } }
            public global::System.Data.DataColumn blnAllowTalmevikToAssessWorkersColumn { get { return this.columnblnAllowTalmevikToAssessWorkers; } }
            public global::System.Data.DataColumn dtmThreeYearAnniversaryColumn { get { return this.columndtmThreeYearAnniversary; } }
            public global::System.Data.DataColumn lngEmploymentAllowanceColumn { get { return this.columnlngEmploymentAllowance; } }
            public global::System.Data.DataColumn blnPostponeAssessonStagingColumn { get { return this.columnblnPostponeAssessonStaging; } }
            public global::System.Data.DataColumn blnPostponeNewEmployeesColumn { get { return this.columnblnPostponeNewEmployees; } }
            public global::System.Data.DataColumn blnEnableEJPostponementColumn { get { return this.columnblnEnableEJPostponement; } }
            public global::System.Data.DataColumn blnPRPalignedToTaxperiodColumn { get { return this.columnblnPRPalignedToTaxperiod; } }
            public global::System.Data.DataColumn blnProRataAgreementColumn { get { return this.columnblnProRataAgreement; } }
            public global::System.Data.DataColumn dtmDelayAssessmentDateColumn { get { return this.columndtmDelayAssessmentDate; } }
            public global::System.Data.DataColumn lngWeeklyPostponementNewEmpColumn { get { return this.columnlngWeeklyPostponementNewEmp; } }
            public global::System.Data.DataColumn lngTwoWeeklyPostponementNewEmpColumn { get { return this.columnlngTwoWeeklyPostponementNewEmp; } }
            public global::System.Data.DataColumn lngFourWeeklyPostponementNewEmpColumn { get { return this.columnlngFourWeeklyPostponementNewEmp; } }
            public global::System.Data.DataColumn lngMonthlyPostponementNewEmpColumn { get { return this.columnlngMonthlyPostponementNewEmp; } }
            public global::System.Data.DataColumn lngPostponeAllNewEmpsColumn { get { return this.columnlngPostponeAllNewEmps; } }
            public global::System.Data.DataColumn lngWeeklyPostponementEJColumn { get { return this.columnlngWeeklyPostponementEJ; } }
            public global::System.Data.DataColumn lngTwoWeeklyPostponementEJColumn { get { return this.columnlngTwoWeeklyPostponementEJ; } }
            public global::System.Data.DataColumn lngFourWeeklyPostponementEJColumn { get { return this.columnlngFourWeeklyPostponementEJ; } }
            public global::System.Data.DataColumn lngMonthlyPostponementEJColumn { get { return this.columnlngMonthlyPostponementEJ; } }
            public global::System.Data.DataColumn lngPostponeAllEJsColumn { get { return this.columnlngPostponeAllEJs; } }
            public global::System.Data.DataColumn blnDefineOwnPostponementOnStagingColumn { get { return this.columnblnDefineOwnPostponementOnStaging; } }
            public global::System.Data.DataColumn blnWholeMonthPostponementOnNewEmpColumn { get { return this.columnblnWholeMonthPostponementOnNewEmp; } }
            public global::System.Data.DataColumn blnWholeMonthPostponementOnEJColumn { get { return this.columnblnWholeMonthPostponementOnEJ; } }
            public global::System.Data.DataColumn lngenmPortalStatusColumn { get { return this.columnlngenmPortalStatus; } }
            public global::System.Data.DataColumn lngWPKCompanyColumn { get { return this.columnlngWPKCompany; } }
            public global::System.Data.DataColumn blnClosedColumn { get { return this.columnblnClosed; } }
            public global::System.Data.DataColumn lngenmPortalRowStatusColumn { get { return this.columnlngenmPortalRowStatus; } }
            public global::System.Data.DataColumn lngPKCompanyColumn { get { return this.columnlngPKCompany; } }

            public int Count { get { return this.Rows.Count; } }

            public vwPortalCompanyRow this[int index] { get { return ((vwPortalCompanyRow)(this.Rows[index])); } }

            public void AddvwPortalCompanyRow(vwPortalCompanyRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwPortalCompanyDataTable cln = ((vwPortalCompanyDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwPortalCompanyDataTable(); }

            internal void InitVars() {
                this.columnstrCompanyName = base.Columns["strCompanyName"];
                this.columnstrAddress1 = base.Columns["strAddress1"];
                this.columnstrAddress2 = base.Columns["strAddress2"];
                this.columnstrAddress3 = base.Columns["strAddress3"];
                this.columnstrAddress4 = base.Columns["strAddress4"];
                this.columnstrPostcode = base.Columns["strPostcode"];
                this.columnstrCountry = base.Columns["strCountry"];
                this.columnstrPhoneNumber = base.Columns["strPhoneNumber"];
                this.columnstrTaxRef = base.Columns["strTaxRef"];
                this.columnblnSERelief = base.Columns["blnSERelief"];
                this.columnblnForenamesOnPayslip = base.Columns["blnForenamesOnPayslip"];
                this.columnblnDisplayForenames = base.Columns["blnDisplayForenames"];
                this.columnstrTaxDistrict = base.Columns["strTaxDistrict"];
                this.columnstrAccountOfficeRef = base.Columns["strAccountOfficeRef"];
                this.columnstrAccountOffice = base.Columns["strAccountOffice"];
                this.columnstrCoRegNo = base.Columns["strCoRegNo"];
                this.columnstrVATNo = base.Columns["strVATNo"];
                this.columnstrAccountNo = base.Columns["strAccountNo"];
                this.columndtmDutyStart = base.Columns["dtmDutyStart"];
                this.columnlngWeeklyPostponement = base.Columns["lngWeeklyPostponement"];
                this.columnlngTwoWeeklyPostponement = base.Columns["lngTwoWeeklyPostponement"];
                this.columnlngFourWeeklyPostponement = base.Columns["lngFourWeeklyPostponement"];
                this.columnlngMonthlyPostponement = base.Columns["lngMonthlyPostponement"];
                this.columnblnAllowTalmevikToAssessWorkers = base.Columns["blnAllowTalmevikToAssessWorkers"];
                this.columndtmThreeYearAnniversary = base.Columns["dtmThreeYearAnniversary"];
                this.columnlngEmploymentAllowance = base.Columns["lngEmploymentAllowance"];
                this.columnblnPostponeAssessonStaging = base.Columns["blnPostponeAssessonStaging"];
                this.columnblnPostponeNewEmployees = base.Columns["blnPostponeNewEmployees"];
                this.columnblnEnableEJPostponement = base.Columns["blnEnableEJPostponement"];
                this.columnblnPRPalignedToTaxperiod = base.Columns["blnPRPalignedToTaxperiod"];
                this.columnblnProRataAgreement = base.Columns["blnProRataAgreement"];
                this.columndtmDelayAssessmentDate = base.Columns["dtmDelayAssessmentDate"];
                this.columnlngWeeklyPostponementNewEmp = base.Columns["lngWeeklyPostponementNewEmp"];
                this.columnlngTwoWeeklyPostponementNewEmp = base.Columns["lngTwoWeeklyPostponementNewEmp"];
                this.columnlngFourWeeklyPostponementNewEmp = base.Columns["lngFourWeeklyPostponementNewEmp"];
                this.columnlngMonthlyPostponementNewEmp = base.Columns["lngMonthlyPostponementNewEmp"];
                this.columnlngPostponeAllNewEmps = base.Columns["lngPostponeAllNewEmps"];
                this.columnlngWeeklyPostponementEJ = base.Columns["lngWeeklyPostponementEJ"];
                this.columnlngTwoWeeklyPostponementEJ = base.Columns["lngTwoWeeklyPostponementEJ"];
                this.columnlngFourWeeklyPostponementEJ = base.Columns["lngFourWeeklyPostponementEJ"];
                this.columnlngMonthlyPostponementEJ = base.Columns["lngMonthlyPostponementEJ"];
                this.columnlngPostponeAllEJs = base.Columns["lngPostponeAllEJs"];
                this.columnblnDefineOwnPostponementOnStaging = base.Columns["blnDefineOwnPostponementOnStaging"];
                this.columnblnWholeMonthPostponementOnNewEmp = base.Columns["blnWholeMonthPostponementOnNewEmp"];
                this.columnblnWholeMonthPostponementOnEJ = base.Columns["blnWholeMonthPostponementOnEJ"];
                this.columnlngenmPortalStatus = base.Columns["lngenmPortalStatus"];
                this.columnlngWPKCompany = base.Columns["lngWPKCompany"];
                this.columnblnClosed = base.Columns["blnClosed"];
                this.columnlngenmPortalRowStatus = base.Columns["lngenmPortalRowStatus"];
                this.columnlngPKCompany = base.Columns["lngPKCompany"];
            }

            private void InitClass() {
                this.columnstrCompanyName = new global::System.Data.DataColumn("strCompanyName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompanyName);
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
                this.columnstrCountry = new global::System.Data.DataColumn("strCountry", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCountry);
                this.columnstrPhoneNumber = new global::System.Data.DataColumn("strPhoneNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPhoneNumber);
                this.columnstrTaxRef = new global::System.Data.DataColumn("strTaxRef", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrTaxRef);
                this.columnblnSERelief = new global::System.Data.DataColumn("blnSERelief", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSERelief);
                this.columnblnForenamesOnPayslip = new global::System.Data.DataColumn("blnForenamesOnPayslip", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnForenamesOnPayslip);
                this.columnblnDisplayForenames = new global::System.Data.DataColumn("blnDisplayForenames", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnDisplayForenames);
                this.columnstrTaxDistrict = new global::System.Data.DataColumn("strTaxDistrict", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrTaxDistrict);
                this.columnstrAccountOfficeRef = new global::System.Data.DataColumn("strAccountOfficeRef", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAccountOfficeRef);
                this.columnstrAccountOffice = new global::System.Data.DataColumn("strAccountOffice", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAccountOffice);
                this.columnstrCoRegNo = new global::System.Data.DataColumn("strCoRegNo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCoRegNo);
                this.columnstrVATNo = new global::System.Data.DataColumn("strVATNo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrVATNo);
                this.columnstrAccountNo = new global::System.Data.DataColumn("strAccountNo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAccountNo);
                this.columndtmDutyStart = new global::System.Data.DataColumn("dtmDutyStart", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmDutyStart);
                this.columnlngWeeklyPostponement = new global::System.Data.DataColumn("lngWeeklyPostponement", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngWeeklyPostponement);
                this.columnlngTwoWeeklyPostponement = new global::System.Data.DataColumn("lngTwoWeeklyPostponement", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngTwoWeeklyPostponement);
                this.columnlngFourWeeklyPostponement = new global::System.Data.DataColumn("lngFourWeeklyPostponement", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFourWeeklyPostponement);
                this.columnlngMonthlyPostponement = new global::System.Data.DataColumn("lngMonthlyPostponement", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngMonthlyPostponement);
                this.columnblnAllowTalmevikToAssessWorkers = new global::System.Data.DataColumn("blnAllowTalmevikToAssessWorkers", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnAllowTalmevikToAssessWorkers);
                this.columndtmThreeYearAnniversary = new global::System.Data.DataColumn("dtmThreeYearAnniversary", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmThreeYearAnniversary);
                this.columnlngEmploymentAllowance = new global::System.Data.DataColumn("lngEmploymentAllowance", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngEmploymentAllowance);
                this.columnblnPostponeAssessonStaging = new global::System.Data.DataColumn("blnPostponeAssessonStaging", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnPostponeAssessonStaging);
                this.columnblnPostponeNewEmployees = new global::System.Data.DataColumn("blnPostponeNewEmployees", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnPostponeNewEmployees);
                this.columnblnEnableEJPostponement = new global::System.Data.DataColumn("blnEnableEJPostponement", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEnableEJPostponement);
                this.columnblnPRPalignedToTaxperiod = new global::System.Data.DataColumn("blnPRPalignedToTaxperiod", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnPRPalignedToTaxperiod);
                this.columnblnProRataAgreement = new global::System.Data.DataColumn("blnProRataAgreement", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnProRataAgreement);
                this.columndtmDelayAssessmentDate = new global::System.Data.DataColumn("dtmDelayAssessmentDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmDelayAssessmentDate);
                this.columnlngWeeklyPostponementNewEmp = new global::System.Data.DataColumn("lngWeeklyPostponementNewEmp", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngWeeklyPostponementNewEmp);
                this.columnlngTwoWeeklyPostponementNewEmp = new global::System.Data.DataColumn("lngTwoWeeklyPostponementNewEmp", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngTwoWeeklyPostponementNewEmp);
                this.columnlngFourWeeklyPostponementNewEmp = new global::System.Data.DataColumn("lngFourWeeklyPostponementNewEmp", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFourWeeklyPostponementNewEmp);
                this.columnlngMonthlyPostponementNewEmp = new global::System.Data.DataColumn("lngMonthlyPostponementNewEmp", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngMonthlyPostponementNewEmp);
                this.columnlngPostponeAllNewEmps = new global::System.Data.DataColumn("lngPostponeAllNewEmps", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPostponeAllNewEmps);
                this.columnlngWeeklyPostponementEJ = new global::System.Data.DataColumn("lngWeeklyPostponementEJ", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngWeeklyPostponementEJ);
                this.columnlngTwoWeeklyPostponementEJ = new global::System.Data.DataColumn("lngTwoWeeklyPostponementEJ", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngTwoWeeklyPostponementEJ);
                this.columnlngFourWeeklyPostponementEJ = new global::System.Data.DataColumn("lngFourWeeklyPostponementEJ", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFourWeeklyPostponementEJ);
                this.columnlngMonthlyPostponementEJ = new global::System.Data.DataColumn("lngMonthlyPostponementEJ", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngMonthlyPostponementEJ);
                this.columnlngPostponeAllEJs = new global::System.Data.DataColumn("lngPostponeAllEJs", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPostponeAllEJs);
                this.columnblnDefineOwnPostponementOnStaging = new global::System.Data.DataColumn("blnDefineOwnPostponementOnStaging", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnDefineOwnPostponementOnStaging);
                this.columnblnWholeMonthPostponementOnNewEmp = new global::System.Data.DataColumn("blnWholeMonthPostponementOnNewEmp", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnWholeMonthPostponementOnNewEmp);
                this.columnblnWholeMonthPostponementOnEJ = new global::System.Data.DataColumn("blnWholeMonthPostponementOnEJ", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnWholeMonthPostponementOnEJ);
                this.columnlngenmPortalStatus = new global::System.Data.DataColumn("lngenmPortalStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmPortalStatus);
                this.columnlngWPKCompany = new global::System.Data.DataColumn("lngWPKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngWPKCompany);
                this.columnblnClosed = new global::System.Data.DataColumn("blnClosed", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnClosed);
                this.columnlngenmPortalRowStatus = new global::System.Data.DataColumn("lngenmPortalRowStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmPortalRowStatus);
                this.columnlngPKCompany = new global::System.Data.DataColumn("lngPKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKCompany);
            }

            public vwPortalCompanyRow NewvwPortalCompanyRow() { return ((vwPortalCompanyRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwPortalCompanyRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwPortalCompanyRow); }
        }

        public partial class vwPortalCompanyRow : global::System.Data.DataRow {
            private vwPortalCompanyDataTable tablevwPortalCompany;

            internal vwPortalCompanyRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwPortalCompany = ((vwPortalCompanyDataTable)(this.Table)); }

            public string strCompanyName {
                get {
                    try { return ((string)(this[this.tablevwPortalCompany.strCompanyNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompanyName' in table 'vwPortalCompany' is DBNull.", e); }
                }
                set { this[this.tablevwPortalCompany.strCompanyNameColumn] = value; }
            }

            public string strAddress1 {
                get {
                    try { return ((string)(this[this.tablevwPortalCompany.strAddress1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress1' in table 'vwPortalCompany' is DBNull.", e); }
                }
                set { this[this.tablevwPortalCompany.strAddress1Column] = value; }
            }

            public string strAddress2 {
                get {
                    try { return ((string)(this[this.tablevwPortalCompany.strAddress2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress2' in table 'vwPortalCompany' is DBNull.", e); }
                }
                set { this[this.tablevwPortalCompany.strAddress2Column] = value; }
            }

            public string strAddress3 {
                get {
                    try { return ((string)(this[this.tablevwPortalCompany.strAddress3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress3' in table 'vwPortalCompany' is DBNull.", e); }
                }
                set { this[this.tablevwPortalCompany.strAddress3Column] = value; }
            }

            public string strAddress4 {
                get {
                    try { return ((string)(this[this.tablevwPortalCompany.strAddress4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress4' in table 'vwPortalCompany' is DBNull.", e); }
                }
                set { this[this.tablevwPortalCompany.strAddress4Column] = value; }
            }

            public string strPostcode {
                get {
                    try { return ((string)(this[this.tablevwPortalCompany.strPostcodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPostcode' in table 'vwPortalCompany' is DBNull.", e); }
                }
                set { this[this.tablevwPortalCompany.strPostcodeColumn] = value; }
            }

            public string strCountry {
                get {
                    try { return ((string)(this[this.tablevwPortalCompany.strCountryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCountry' in table 'vwPortalCompany' is DBNull.", e); }
                }
                set { this[this.tablevwPortalCompany.strCountryColumn] = value; }
            }

            public string strPhoneNumber {
                get {
                    try { return ((string)(this[this.tablevwPortalCompany.strPhoneNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPhoneNumber' in table 'vwPortalCompany' is DBNull.", e); }
                }
                set { this[this.tablevwPortalCompany.strPhoneNumberColumn] = value; }
            }

            public string strTaxRef {
                get {
                    try { return ((string)(this[this.tablevwPortalCompany.strTaxRefColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strTaxRef' in table 'vwPortalCompany' is DBNull.", e); }
                }
                set { this[this.tablevwPortalCompany.strTaxRefColumn] = value; }
            }

            public bool blnSERelief {
                get {
                    try { return ((bool)(this[this.tablevwPortalCompany.blnSEReliefColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSERelief' in table 'vwPortalCompany' is DBNull.", e); }
                }
                set { this[this.tablevwPortalCompany.blnSEReliefColumn] = value; }
            }

            public bool blnForenamesOnPayslip {
                get {
                    try { return ((bool)(this[this.tablevwPortalCompany.blnForenamesOnPayslipColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnForenamesOnPayslip' in table 'vwPortalCompany' is DBNull.", e); }
                }
                set { this[this.tablevwPortalCompany.blnForenamesOnPayslipColumn] = value; }
            }

            public bool blnDisplayForenames {
                get {
                    try { return ((bool)(this[this.tablevwPortalCompany.blnDisplayForenamesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnDisplayForenames' in table 'vwPortalCompany' is DBNull.", e); }
                }
                set { this[this.tablevwPortalCompany.blnDisplayForenamesColumn] = value; }
            }

            public string strTaxDistrict {
                get {
                    try { return ((string)(this[this.tablevwPortalCompany.strTaxDistrictColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strTaxDistrict' in table 'vwPortalCompany' is DBNull.", e); }
                }
                set { this[this.tablevwPortalCompany.strTaxDistrictColumn] = value; }
            }

            public string strAccountOfficeRef {
                get {
                    try { return ((string)(this[this.tablevwPortalCompany.strAccountOfficeRefColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAccountOfficeRef' in table 'vwPortalCompany' is DBNull.", e); }
                }
                set { this[this.tablevwPortalCompany.strAccountOfficeRefColumn] = value; }
            }

            public string strAccountOffice {
                get {
                    try { return ((string)(this[this.tablevwPortalCompany.strAccountOfficeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAccountOffice' in table 'vwPortalCompany' is DBNull.", e); }
                }
                set { this[this.tablevwPortalCompany.strAccountOfficeColumn] = value; }
            }

            public string strCoRegNo {
                get {
                    try { return ((string)(this[this.tablevwPortalCompany.strCoRegNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCoRegNo' in table 'vwPortalCompany' is DBNull.", e); }
                }
                set { this[this.tablevwPortalCompany.strCoRegNoColumn] = value; }
            }

            public string strVATNo {
                get {
                    try { return ((string)(this[this.tablevwPortalCompany.strVATNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strVATNo' in table 'vwPortalCompany' is DBNull.", e); }
                }
                set { this[this.tablevwPortalCompany.strVATNoColumn] = value; }
            }

            public string strAccountNo {
                get {
                    try { return ((string)(this[this.tablevwPortalCompany.strAccountNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAccountNo' in table 'vwPortalCompany' is DBNull.", e); }
                }
                set { this[this.tablevwPortalCompany.strAccountNoColumn] = value; }
            }

            public global::System.DateTime dtmDutyStart {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPortalCompany.dtmDutyStartColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDutyStart' in table 'vwPortalCompany' is DBNull.", e); }
                }
                set { this[this.tablevwPortalCompany.dtmDutyStartColumn] = value; }
            }

            public int lngWeeklyPostponement {
                get {
                    try { return ((int)(this[this.tablevwPortalCompany.lngWeeklyPostponementColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWeeklyPostponement' in table 'vwPortalCompany' is DBNull.", e); }
                }
                set { this[this.tablevwPortalCompany.lngWeeklyPostponementColumn] = value; }
            }

            public int lngTwoWeeklyPostponement {
                get {
                    try { return ((int)(this[this.tablevwPortalCompany.lngTwoWeeklyPostponementColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngTwoWeeklyPostponement' in table 'vwPortalCompany' is DBNull.", e); }
                }
                set { this[this.tablevwPortalCompany.lngTwoWeeklyPostponementColumn] = value; }
            }

            public int lngFourWeeklyPostponement {
                get {
                    try { return ((int)(this[this.tablevwPortalCompany.lngFourWeeklyPostponementColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFourWeeklyPostponement' in table 'vwPortalCompany' is DBNull.", e); }
                }
                set { this[this.tablevwPortalCompany.lngFourWeeklyPostponementColumn] = value; }
            }

            public int lngMonthlyPostponement {
                get {
                    try { return ((int)(this[this.tablevwPortalCompany.lngMonthlyPostponementColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngMonthlyPostponement' in table 'vwPortalCompany' is DBNull.", e); }
                }
                set { this[this.tablevwPortalCompany.lngMonthlyPostponementColumn] = value; }
            }

            public bool blnAllowTalmevikToAssessWorkers {
                get {
                    try { return ((bool)(this[this.tablevwPortalCompany.blnAllowTalmevikToAssessWorkersColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnAllowTalmevikToAssessWorkers' in table 'vwPortalCompany' is DBNull.", e); }
                }
                set { this[this.tablevwPortalCompany.blnAllowTalmevikToAssessWorkersColumn] = value; }
            }

            public global::System.DateTime dtmThreeYearAnniversary {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPortalCompany.dtmThreeYearAnniversaryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmThreeYearAnniversary' in table 'vwPortalCompany' is DBNull.", e); }
                }
                set { this[this.tablevwPortalCompany.dtmThreeYearAnniversaryColumn] = value; }
            }

            public int lngEmploymentAllowance {
                get {
                    try { return ((int)(this[this.tablevwPortalCompany.lngEmploymentAllowanceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngEmploymentAllowance' in table 'vwPortalCompany' is DBNull.", e); }
                }
                set { this[this.tablevwPortalCompany.lngEmploymentAllowanceColumn] = value; }
            }

            public bool blnPostponeAssessonStaging {
                get {
                    try { return ((bool)(this[this.tablevwPortalCompany.blnPostponeAssessonStagingColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPostponeAssessonStaging' in table 'vwPortalCompany' is DBNull.", e); }
                }
                set { this[this.tablevwPortalCompany.blnPostponeAssessonStagingColumn] = value; }
            }

            public bool blnPostponeNewEmployees {
                get {
                    try { return ((bool)(this[this.tablevwPortalCompany.blnPostponeNewEmployeesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPostponeNewEmployees' in table 'vwPortalCompany' is DBNull.", e); }
                }
                set { this[this.tablevwPortalCompany.blnPostponeNewEmployeesColumn] = value; }
            }

            public bool blnEnableEJPostponement {
                get {
                    try { return ((bool)(this[this.tablevwPortalCompany.blnEnableEJPostponementColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEnableEJPostponement' in table 'vwPortalCompany' is DBNull.", e); }
                }
                set { this[this.tablevwPortalCompany.blnEnableEJPostponementColumn] = value; }
            }

            public bool blnPRPalignedToTaxperiod {
                get {
                    try { return ((bool)(this[this.tablevwPortalCompany.blnPRPalignedToTaxperiodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPRPalignedToTaxperiod' in table 'vwPortalCompany' is DBNull.", e); }
                }
                set { this[this.tablevwPortalCompany.blnPRPalignedToTaxperiodColumn] = value; }
            }

            public bool blnProRataAgreement {
                get {
                    try { return ((bool)(this[this.tablevwPortalCompany.blnProRataAgreementColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnProRataAgreement' in table 'vwPortalCompany' is DBNull.", e); }
                }
                set { this[this.tablevwPortalCompany.blnProRataAgreementColumn] = value; }
            }

            public global::System.DateTime dtmDelayAssessmentDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwPortalCompany.dtmDelayAssessmentDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDelayAssessmentDate' in table 'vwPortalCompany' is DBNull.", e); }
                }
                set { this[this.tablevwPortalCompany.dtmDelayAssessmentDateColumn] = value; }
            }

            public int lngWeeklyPostponementNewEmp {
                get {
                    try { return ((int)(this[this.tablevwPortalCompany.lngWeeklyPostponementNewEmpColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWeeklyPostponementNewEmp' in table 'vwPortalCompany' is DBNull.", e); }
                }
                set { this[this.tablevwPortalCompany.lngWeeklyPostponementNewEmpColumn] = value; }
            }

            public int lngTwoWeeklyPostponementNewEmp {
                get {
                    try { return ((int)(this[this.tablevwPortalCompany.lngTwoWeeklyPostponementNewEmpColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngTwoWeeklyPostponementNewEmp' in table 'vwPortalCompany' is DBNull.", e); }
                }
                set { this[this.tablevwPortalCompany.lngTwoWeeklyPostponementNewEmpColumn] = value; }
            }

            public int lngFourWeeklyPostponementNewEmp {
                get {
                    try { return ((int)(this[this.tablevwPortalCompany.lngFourWeeklyPostponementNewEmpColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFourWeeklyPostponementNewEmp' in table 'vwPortalCompany' is DBNull.", e); }
                }
                set { this[this.tablevwPortalCompany.lngFourWeeklyPostponementNewEmpColumn] = value; }
            }

            public int lngMonthlyPostponementNewEmp {
                get {
                    try { return ((int)(this[this.tablevwPortalCompany.lngMonthlyPostponementNewEmpColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngMonthlyPostponementNewEmp' in table 'vwPortalCompany' is DBNull.", e); }
                }
                set { this[this.tablevwPortalCompany.lngMonthlyPostponementNewEmpColumn] = value; }
            }

            public int lngPostponeAllNewEmps {
                get {
                    try { return ((int)(this[this.tablevwPortalCompany.lngPostponeAllNewEmpsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPostponeAllNewEmps' in table 'vwPortalCompany' is DBNull.", e); }
                }
                set { this[this.tablevwPortalCompany.lngPostponeAllNewEmpsColumn] = value; }
            }

            public int lngWeeklyPostponementEJ {
                get {
                    try { return ((int)(this[this.tablevwPortalCompany.lngWeeklyPostponementEJColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWeeklyPostponementEJ' in table 'vwPortalCompany' is DBNull.", e); }
                }
                set { this[this.tablevwPortalCompany.lngWeeklyPostponementEJColumn] = value; }
            }

            public int lngTwoWeeklyPostponementEJ {
                get {
                    try { return ((int)(this[this.tablevwPortalCompany.lngTwoWeeklyPostponementEJColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngTwoWeeklyPostponementEJ' in table 'vwPortalCompany' is DBNull.", e); }
                }
                set { this[this.tablevwPortalCompany.lngTwoWeeklyPostponementEJColumn] = value; }
            }

            public int lngFourWeeklyPostponementEJ {
                get {
                    try { return ((int)(this[this.tablevwPortalCompany.lngFourWeeklyPostponementEJColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFourWeeklyPostponementEJ' in table 'vwPortalCompany' is DBNull.", e); }
                }
                set { this[this.tablevwPortalCompany.lngFourWeeklyPostponementEJColumn] = value; }
            }

            public int lngMonthlyPostponementEJ {
                get {
                    try { return ((int)(this[this.tablevwPortalCompany.lngMonthlyPostponementEJColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngMonthlyPostponementEJ' in table 'vwPortalCompany' is DBNull.", e); }
                }
                set { this[this.tablevwPortalCompany.lngMonthlyPostponementEJColumn] = value; }
            }

            public int lngPostponeAllEJs {
                get {
                    try { return ((int)(this[this.tablevwPortalCompany.lngPostponeAllEJsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPostponeAllEJs' in table 'vwPortalCompany' is DBNull.", e); }
                }
                set { this[this.tablevwPortalCompany.lngPostponeAllEJsColumn] = value; }
            }

            public bool blnDefineOwnPostponementOnStaging {
                get {
                    try { return ((bool)(this[this.tablevwPortalCompany.blnDefineOwnPostponementOnStagingColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnDefineOwnPostponementOnStaging' in table 'vwPortalCompany' is DBNull.", e); }
                }
                set { this[this.tablevwPortalCompany.blnDefineOwnPostponementOnStagingColumn] = value; }
            }

            public bool blnWholeMonthPostponementOnNewEmp {
                get {
                    try { return ((bool)(this[this.tablevwPortalCompany.blnWholeMonthPostponementOnNewEmpColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnWholeMonthPostponementOnNewEmp' in table 'vwPortalCompany' is DBNull.", e); }
                }
                set { this[this.tablevwPortalCompany.blnWholeMonthPostponementOnNewEmpColumn] = value; }
            }

            public bool blnWholeMonthPostponementOnEJ {
                get {
                    try { return ((bool)(this[this.tablevwPortalCompany.blnWholeMonthPostponementOnEJColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnWholeMonthPostponementOnEJ' in table 'vwPortalCompany' is DBNull.", e); }
                }
                set { this[this.tablevwPortalCompany.blnWholeMonthPostponementOnEJColumn] = value; }
            }

            public int lngenmPortalStatus {
                get {
                    try { return ((int)(this[this.tablevwPortalCompany.lngenmPortalStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmPortalStatus' in table 'vwPortalCompany' is DBNull.", e); }
                }
                set { this[this.tablevwPortalCompany.lngenmPortalStatusColumn] = value; }
            }

            public int lngWPKCompany {
                get {
                    try { return ((int)(this[this.tablevwPortalCompany.lngWPKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWPKCompany' in table 'vwPortalCompany' is DBNull.", e); }
                }
                set { this[this.tablevwPortalCompany.lngWPKCompanyColumn] = value; }
            }

            public bool blnClosed {
                get {
                    try { return ((bool)(this[this.tablevwPortalCompany.blnClosedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnClosed' in table 'vwPortalCompany' is DBNull.", e); }
                }
                set { this[this.tablevwPortalCompany.blnClosedColumn] = value; }
            }

            public int lngenmPortalRowStatus {
                get {
                    try { return ((int)(this[this.tablevwPortalCompany.lngenmPortalRowStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmPortalRowStatus' in table 'vwPortalCompany' is DBNull.", e); }
                }
                set { this[this.tablevwPortalCompany.lngenmPortalRowStatusColumn] = value; }
            }

            public int lngPKCompany {
                get {
                    try { return ((int)(this[this.tablevwPortalCompany.lngPKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKCompany' in table 'vwPortalCompany' is DBNull.", e); }
                }
                set { this[this.tablevwPortalCompany.lngPKCompanyColumn] = value; }
            }
        }
    }
}
