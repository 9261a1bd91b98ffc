// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstCompanyStandardGL : global::System.Data.DataSet {
        private tblCompanyStandardGLDataTable tabletblCompanyStandardGL;

        public dstCompanyStandardGL() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblCompanyStandardGLDataTable tblCompanyStandardGL { get { return this.tabletblCompanyStandardGL; } }

        public override global::System.Data.DataSet Clone() {
            dstCompanyStandardGL cln = ((dstCompanyStandardGL)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblCompanyStandardGL = ((tblCompanyStandardGLDataTable)(base.Tables["tblCompanyStandardGL"]));
            if ((this.tabletblCompanyStandardGL != null)) {
                this.tabletblCompanyStandardGL.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstCompanyStandardGL";
            this.tabletblCompanyStandardGL = new tblCompanyStandardGLDataTable();
            base.Tables.Add(this.tabletblCompanyStandardGL);
        }

        public partial class tblCompanyStandardGLDataTable : global::System.Data.TypedTableBase<tblCompanyStandardGLRow> {
            private global::System.Data.DataColumn columnlngPKCompanyStandardGL;
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columnlngFKBS_TaxPaid;
            private global::System.Data.DataColumn columnlngFKBS_NetEmployeeNI;
            private global::System.Data.DataColumn columnlngFKBS_NetEmployerNI;
            private global::System.Data.DataColumn columnlngFKBS_EmployeePension;
            private global::System.Data.DataColumn columnlngFKBS_EmployerPension;
            private global::System.Data.DataColumn columnlngFKBS_StudentLoan;
            private global::System.Data.DataColumn columnlngFKBS_NetPay;
            private global::System.Data.DataColumn columnlngFKBS_SSPRecovery;
            private global::System.Data.DataColumn columnlngFKBS_SMPRecovery;
            private global::System.Data.DataColumn columnlngFKBS_SMPCompensation;
            private global::System.Data.DataColumn columnlngFKBS_SAPRecovery;
            private global::System.Data.DataColumn columnlngFKBS_SAPCompensation;
            private global::System.Data.DataColumn columnlngFKBS_SPPRecovery;
            private global::System.Data.DataColumn columnlngFKBS_SPPCompensation;
            private global::System.Data.DataColumn columnlngFKBS_ASPRecovery;
            private global::System.Data.DataColumn columnlngFKBS_ASPCompensation;
            private global::System.Data.DataColumn columnlngFKBS_AEODeductions;
            private global::System.Data.DataColumn columnlngFKBS_LoanDeductions;
            private global::System.Data.DataColumn columnlngFKPL_BasicPay;
            private global::System.Data.DataColumn columnlngFKPL_TotalGrossPay;
            private global::System.Data.DataColumn columnlngFKPL_EmployerPension;
            private global::System.Data.DataColumn columnlngFKPL_NetEmployerNI;
            private global::System.Data.DataColumn columnlngFKPL_AEOAdminCharges;
            private global::System.Data.DataColumn columnlngFKPL_SSPPaid;
            private global::System.Data.DataColumn columnlngFKPL_SMPPaid;
            private global::System.Data.DataColumn columnlngFKPL_SAPPaid;
            private global::System.Data.DataColumn columnlngFKPL_SPPPaid;
            private global::System.Data.DataColumn columnlngFKPL_ASPPaid;
            private global::System.Data.DataColumn columnlngFKPL_SSPRecovery;
            private global::System.Data.DataColumn columnlngFKPL_SMPRecovery;
            private global::System.Data.DataColumn columnlngFKPL_SMPCompensation;
            private global::System.Data.DataColumn columnlngFKPL_SAPRecovery;
            private global::System.Data.DataColumn columnlngFKPL_SAPCompensation;
            private global::System.Data.DataColumn columnlngFKPL_SPPRecovery;
            private global::System.Data.DataColumn columnlngFKPL_SPPCompensation;
            private global::System.Data.DataColumn columnlngFKPL_ASPRecovery;
            private global::System.Data.DataColumn columnlngFKPL_ASPCompensation;
            private global::System.Data.DataColumn columnlngFKPLSalarayExchange;
            private global::System.Data.DataColumn columnlngFKBS_ShPPRecovery;
            private global::System.Data.DataColumn columnlngFKBS_ShPPCompensation;
            private global::System.Data.DataColumn columnlngFKPL_ShPPRecovery;
            private global::System.Data.DataColumn columnlngFKPL_ShPPCompensation;
            private global::System.Data.DataColumn columnlngFKPL_ShPPPaid;

            public tblCompanyStandardGLDataTable() {
                this.TableName = "tblCompanyStandardGL";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKCompanyStandardGLColumn { get { return this.columnlngPKCompanyStandardGL; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn lngFKBS_TaxPaidColumn { get { return this.columnlngFKBS_TaxPaid; } }
            public global::System.Data.DataColumn lngFKBS_NetEmployeeNIColumn { get { return this.columnlngFKBS_NetEmployeeNI; } }
            public global::System.Data.DataColumn lngFKBS_NetEmployerNIColumn { get { return this.columnlngFKBS_NetEmployerNI; } }
            public global::System.Data.DataColumn lngFKBS_EmployeePensionColumn { get { return this.columnlngFKBS_EmployeePension; } }
            public global::System.Data.DataColumn lngFKBS_EmployerPensionColumn { get { return this.columnlngFKBS_EmployerPension; } }
            public global::System.Data.DataColumn lngFKBS_StudentLoanColumn { get { return this.columnlngFKBS_StudentLoan; } }
            public global::System.Data.DataColumn lngFKBS_NetPayColumn { get { return this.columnlngFKBS_NetPay; } }
            public global::System.Data.DataColumn lngFKBS_SSPRecoveryColumn { get { return this.columnlngFKBS_SSPRecovery; } }
            public global::System.Data.DataColumn lngFKBS_SMPRecoveryColumn { get { return this.columnlngFKBS_SMPRecovery; } }
            public global::System.Data.DataColumn lngFKBS_SMPCompensationColumn { get { return this.columnlngFKBS_SMPCompensation; } }
            public global::System.Data.DataColumn lngFKBS_SAPRecoveryColumn { get { return this.columnlngFKBS_SAPRecovery; } }
            public global::System.Data.DataColumn lngFKBS_SAPCompensationColumn { get { return this.columnlngFKBS_SAPCompensation; } }
            public global::System.Data.DataColumn lngFKBS_SPPRecoveryColumn { get { return this.columnlngFKBS_SPPRecovery; } }
            public global::System.Data.DataColumn lngFKBS_SPPCompensationColumn { get { return this.columnlngFKBS_SPPCompensation; } }
            public global::System.Data.DataColumn lngFKBS_ASPRecoveryColumn { get { return this.columnlngFKBS_ASPRecovery; } }
            public global::System.Data.DataColumn lngFKBS_ASPCompensationColumn { get { return this.columnlngFKBS_ASPCompensation; } }
            public global::System.Data.DataColumn lngFKBS_AEODeductionsColumn { get { return this.columnlngFKBS_AEODeductions; } }
            public global::System.Data.DataColumn lngFKBS_LoanDeductionsColumn { get { return this.columnlngFKBS_LoanDeductions; } }
            public global::System.Data.DataColumn lngFKPL_BasicPayColumn { get { return this.columnlngFKPL_BasicPay; } }
            public global::System.Data.DataColumn lngFKPL_TotalGrossPayColumn { get { return this.columnlngFKPL_TotalGrossPay; } }
            public global::System.Data.DataColumn lngFKPL_EmployerPensionColumn { get { return this.columnlngFKPL_EmployerPension; } }
            public global::System.Data.DataColumn lngFKPL_NetEmployerNIColumn { get { return this.columnlngFKPL_NetEmployerNI; } }
            public global::System.Data.DataColumn lngFKPL_AEOAdminChargesColumn { get { return this.columnlngFKPL_AEOAdminCharges; } }
            public global::System.Data.DataColumn lngFKPL_SSPPaidColumn { get { return this.columnlngFKPL_SSPPaid; } }
            public global::System.Data.DataColumn lngFKPL_SMPPaidColumn { get { return this.columnlngFKPL_SMPPaid; } }
            public global::System.Data.DataColumn lngFKPL_SAPPaidColumn { get { return this.columnlngFKPL_SAPPaid; } }
            public global::System.Data.DataColumn lngFKPL_SPPPaidColumn { get { return this.columnlngFKPL_SPPPaid; } }
            public global::System.Data.DataColumn lngFKPL_ASPPaidColumn { get { return this.columnlngFKPL_ASPPaid; } }
            public global::System.Data.DataColumn lngFKPL_SSPRecoveryColumn { get { return this.columnlngFKPL_SSPRecovery; } }
            public global::System.Data.DataColumn lngFKPL_SMPRecoveryColumn { get { return this.columnlngFKPL_SMPRecovery; } }
            public global::System.Data.DataColumn lngFKPL_SMPCompensationColumn { get { return this.columnlngFKPL_SMPCompensation; } }
            public global::System.Data.DataColumn lngFKPL_SAPRecoveryColumn { get { return this.columnlngFKPL_SAPRecovery; } }
            public global::System.Data.DataColumn lngFKPL_SAPCompensationColumn { get { return this.columnlngFKPL_SAPCompensation; } }
            public global::System.Data.DataColumn lngFKPL_SPPRecoveryColumn { get { return this.columnlngFKPL_SPPRecovery; } }
            public global::System.Data.DataColumn lngFKPL_SPPCompensationColumn { get { return this.columnlngFKPL_SPPCompensation; } }
            public global::System.Data.DataColumn lngFKPL_ASPRecoveryColumn { get { return this.columnlngFKPL_ASPRecovery; } }
            public global::System.Data.DataColumn lngFKPL_ASPCompensationColumn { get { return this.columnlngFKPL_ASPCompensation; } }
            public global::System.Data.DataColumn lngFKPLSalarayExchangeColumn { get { return this.columnlngFKPLSalarayExchange; } }
            public global::System.Data.DataColumn lngFKBS_ShPPRecoveryColumn { get { return this.columnlngFKBS_ShPPRecovery; } }
            public global::System.Data.DataColumn lngFKBS_ShPPCompensationColumn { get { return this.columnlngFKBS_ShPPCompensation; } }
            public global::System.Data.DataColumn lngFKPL_ShPPRecoveryColumn { get { return this.columnlngFKPL_ShPPRecovery; } }
            public global::System.Data.DataColumn lngFKPL_ShPPCompensationColumn { get { return this.columnlngFKPL_ShPPCompensation; } }
            public global::System.Data.DataColumn lngFKPL_ShPPPaidColumn { get { return this.columnlngFKPL_ShPPPaid; } }

            public int Count { get { return this.Rows.Count; } }

            public tblCompanyStandardGLRow this[int index] { get { return ((tblCompanyStandardGLRow)(this.Rows[index])); } }

            public void AddtblCompanyStandardGLRow(tblCompanyStandardGLRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblCompanyStandardGLDataTable cln = ((tblCompanyStandardGLDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblCompanyStandardGLDataTable(); }

            internal void InitVars() {
                this.columnlngPKCompanyStandardGL = base.Columns["lngPKCompanyStandardGL"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnlngFKBS_TaxPaid = base.Columns["lngFKBS_TaxPaid"];
                this.columnlngFKBS_NetEmployeeNI = base.Columns["lngFKBS_NetEmployeeNI"];
                this.columnlngFKBS_NetEmployerNI = base.Columns["lngFKBS_NetEmployerNI"];
                this.columnlngFKBS_EmployeePension = base.Columns["lngFKBS_EmployeePension"];
                this.columnlngFKBS_EmployerPension = base.Columns["lngFKBS_EmployerPension"];
                this.columnlngFKBS_StudentLoan = base.Columns["lngFKBS_StudentLoan"];
                this.columnlngFKBS_NetPay = base.Columns["lngFKBS_NetPay"];
                this.columnlngFKBS_SSPRecovery = base.Columns["lngFKBS_SSPRecovery"];
                this.columnlngFKBS_SMPRecovery = base.Columns["lngFKBS_SMPRecovery"];
                this.columnlngFKBS_SMPCompensation = base.Columns["lngFKBS_SMPCompensation"];
                this.columnlngFKBS_SAPRecovery = base.Columns["lngFKBS_SAPRecovery"];
                this.columnlngFKBS_SAPCompensation = base.Columns["lngFKBS_SAPCompensation"];
                this.columnlngFKBS_SPPRecovery = base.Columns["lngFKBS_SPPRecovery"];
                this.columnlngFKBS_SPPCompensation = base.Columns["lngFKBS_SPPCompensation"];
                this.columnlngFKBS_ASPRecovery = base.Columns["lngFKBS_ASPRecovery"];
                this.columnlngFKBS_ASPCompensation = base.Columns["lngFKBS_ASPCompensation"];
                this.columnlngFKBS_AEODeductions = base.Columns["lngFKBS_AEODeductions"];
                this.columnlngFKBS_LoanDeductions = base.Columns["lngFKBS_LoanDeductions"];
                this.columnlngFKPL_BasicPay = base.Columns["lngFKPL_BasicPay"];
                this.columnlngFKPL_TotalGrossPay = base.Columns["lngFKPL_TotalGrossPay"];
                this.columnlngFKPL_EmployerPension = base.Columns["lngFKPL_EmployerPension"];
                this.columnlngFKPL_NetEmployerNI = base.Columns["lngFKPL_NetEmployerNI"];
                this.columnlngFKPL_AEOAdminCharges = base.Columns["lngFKPL_AEOAdminCharges"];
                this.columnlngFKPL_SSPPaid = base.Columns["lngFKPL_SSPPaid"];
                this.columnlngFKPL_SMPPaid = base.Columns["lngFKPL_SMPPaid"];
                this.columnlngFKPL_SAPPaid = base.Columns["lngFKPL_SAPPaid"];
                this.columnlngFKPL_SPPPaid = base.Columns["lngFKPL_SPPPaid"];
                this.columnlngFKPL_ASPPaid = base.Columns["lngFKPL_ASPPaid"];
                this.columnlngFKPL_SSPRecovery = base.Columns["lngFKPL_SSPRecovery"];
                this.columnlngFKPL_SMPRecovery = base.Columns["lngFKPL_SMPRecovery"];
                this.columnlngFKPL_SMPCompensation = base.Columns["lngFKPL_SMPCompensation"];
                this.columnlngFKPL_SAPRecovery = base.Columns["lngFKPL_SAPRecovery"];
                this.columnlngFKPL_SAPCompensation = base.Columns["lngFKPL_SAPCompensation"];
                this.columnlngFKPL_SPPRecovery = base.Columns["lngFKPL_SPPRecovery"];
                this.columnlngFKPL_SPPCompensation = base.Columns["lngFKPL_SPPCompensation"];
                this.columnlngFKPL_ASPRecovery = base.Columns["lngFKPL_ASPRecovery"];
                this.columnlngFKPL_ASPCompensation = base.Columns["lngFKPL_ASPCompensation"];
                this.columnlngFKPLSalarayExchange = base.Columns["lngFKPLSalarayExchange"];
                this.columnlngFKBS_ShPPRecovery = base.Columns["lngFKBS_ShPPRecovery"];
                this.columnlngFKBS_ShPPCompensation = base.Columns["lngFKBS_ShPPCompensation"];
                this.columnlngFKPL_ShPPRecovery = base.Columns["lngFKPL_ShPPRecovery"];
                this.columnlngFKPL_ShPPCompensation = base.Columns["lngFKPL_ShPPCompensation"];
                this.columnlngFKPL_ShPPPaid = base.Columns["lngFKPL_ShPPPaid"];
            }

            private void InitClass() {
                this.columnlngPKCompanyStandardGL = new global::System.Data.DataColumn("lngPKCompanyStandardGL", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKCompanyStandardGL);
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columnlngFKBS_TaxPaid = new global::System.Data.DataColumn("lngFKBS_TaxPaid", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKBS_TaxPaid);
                this.columnlngFKBS_NetEmployeeNI = new global::System.Data.DataColumn("lngFKBS_NetEmployeeNI", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKBS_NetEmployeeNI);
                this.columnlngFKBS_NetEmployerNI = new global::System.Data.DataColumn("lngFKBS_NetEmployerNI", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKBS_NetEmployerNI);
                this.columnlngFKBS_EmployeePension = new global::System.Data.DataColumn("lngFKBS_EmployeePension", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKBS_EmployeePension);
                this.columnlngFKBS_EmployerPension = new global::System.Data.DataColumn("lngFKBS_EmployerPension", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKBS_EmployerPension);
                this.columnlngFKBS_StudentLoan = new global::System.Data.DataColumn("lngFKBS_StudentLoan", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKBS_StudentLoan);
                this.columnlngFKBS_NetPay = new global::System.Data.DataColumn("lngFKBS_NetPay", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKBS_NetPay);
                this.columnlngFKBS_SSPRecovery = new global::System.Data.DataColumn("lngFKBS_SSPRecovery", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKBS_SSPRecovery);
                this.columnlngFKBS_SMPRecovery = new global::System.Data.DataColumn("lngFKBS_SMPRecovery", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKBS_SMPRecovery);
                this.columnlngFKBS_SMPCompensation = new global::System.Data.DataColumn("lngFKBS_SMPCompensation", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKBS_SMPCompensation);
                this.columnlngFKBS_SAPRecovery = new global::System.Data.DataColumn("lngFKBS_SAPRecovery", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKBS_SAPRecovery);
                this.columnlngFKBS_SAPCompensation = new global::System.Data.DataColumn("lngFKBS_SAPCompensation", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKBS_SAPCompensation);
                this.columnlngFKBS_SPPRecovery = new global::System.Data.DataColumn("lngFKBS_SPPRecovery", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKBS_SPPRecovery);
                this.columnlngFKBS_SPPCompensation = new global::System.Data.DataColumn("lngFKBS_SPPCompensation", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKBS_SPPCompensation);
                this.columnlngFKBS_ASPRecovery = new global::System.Data.DataColumn("lngFKBS_ASPRecovery", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKBS_ASPRecovery);
                this.columnlngFKBS_ASPCompensation = new global::System.Data.DataColumn("lngFKBS_ASPCompensation", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKBS_ASPCompensation);
                this.columnlngFKBS_AEODeductions = new global::System.Data.DataColumn("lngFKBS_AEODeductions", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKBS_AEODeductions);
                this.columnlngFKBS_LoanDeductions = new global::System.Data.DataColumn("lngFKBS_LoanDeductions", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKBS_LoanDeductions);
                this.columnlngFKPL_BasicPay = new global::System.Data.DataColumn("lngFKPL_BasicPay", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPL_BasicPay);
                this.columnlngFKPL_TotalGrossPay = new global::System.Data.DataColumn("lngFKPL_TotalGrossPay", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPL_TotalGrossPay);
                this.columnlngFKPL_EmployerPension = new global::System.Data.DataColumn("lngFKPL_EmployerPension", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPL_EmployerPension);
                this.columnlngFKPL_NetEmployerNI = new global::System.Data.DataColumn("lngFKPL_NetEmployerNI", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPL_NetEmployerNI);
                this.columnlngFKPL_AEOAdminCharges = new global::System.Data.DataColumn("lngFKPL_AEOAdminCharges", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPL_AEOAdminCharges);
                this.columnlngFKPL_SSPPaid = new global::System.Data.DataColumn("lngFKPL_SSPPaid", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPL_SSPPaid);
                this.columnlngFKPL_SMPPaid = new global::System.Data.DataColumn("lngFKPL_SMPPaid", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPL_SMPPaid);
                this.columnlngFKPL_SAPPaid = new global::System.Data.DataColumn("lngFKPL_SAPPaid", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPL_SAPPaid);
                this.columnlngFKPL_SPPPaid = new global::System.Data.DataColumn("lngFKPL_SPPPaid", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPL_SPPPaid);
                this.columnlngFKPL_ASPPaid = new global::System.Data.DataColumn("lngFKPL_ASPPaid", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPL_ASPPaid);
                this.columnlngFKPL_SSPRecovery = new global::System.Data.DataColumn("lngFKPL_SSPRecovery", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPL_SSPRecovery);
                this.columnlngFKPL_SMPRecovery = new global::System.Data.DataColumn("lngFKPL_SMPRecovery", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPL_SMPRecovery);
                this.columnlngFKPL_SMPCompensation = new global::System.Data.DataColumn("lngFKPL_SMPCompensation", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPL_SMPCompensation);
                this.columnlngFKPL_SAPRecovery = new global::System.Data.DataColumn("lngFKPL_SAPRecovery", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPL_SAPRecovery);
                this.columnlngFKPL_SAPCompensation = new global::System.Data.DataColumn("lngFKPL_SAPCompensation", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPL_SAPCompensation);
                this.columnlngFKPL_SPPRecovery = new global::System.Data.DataColumn("lngFKPL_SPPRecovery", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPL_SPPRecovery);
                this.columnlngFKPL_SPPCompensation = new global::System.Data.DataColumn("lngFKPL_SPPCompensation", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPL_SPPCompensation);
                this.columnlngFKPL_ASPRecovery = new global::System.Data.DataColumn("lngFKPL_ASPRecovery", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPL_ASPRecovery);
                this.columnlngFKPL_ASPCompensation = new global::System.Data.DataColumn("lngFKPL_ASPCompensation", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPL_ASPCompensation);
                this.columnlngFKPLSalarayExchange = new global::System.Data.DataColumn("lngFKPLSalarayExchange", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPLSalarayExchange);
                this.columnlngFKBS_ShPPRecovery = new global::System.Data.DataColumn("lngFKBS_ShPPRecovery", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKBS_ShPPRecovery);
                this.columnlngFKBS_ShPPCompensation = new global::System.Data.DataColumn("lngFKBS_ShPPCompensation", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKBS_ShPPCompensation);
                this.columnlngFKPL_ShPPRecovery = new global::System.Data.DataColumn("lngFKPL_ShPPRecovery", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPL_ShPPRecovery);
                this.columnlngFKPL_ShPPCompensation = new global::System.Data.DataColumn("lngFKPL_ShPPCompensation", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPL_ShPPCompensation);
                this.columnlngFKPL_ShPPPaid = new global::System.Data.DataColumn("lngFKPL_ShPPPaid", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPL_ShPPPaid);
            }

            public tblCompanyStandardGLRow NewtblCompanyStandardGLRow() { return ((tblCompanyStandardGLRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblCompanyStandardGLRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblCompanyStandardGLRow); }
        }

        public partial class tblCompanyStandardGLRow : global::System.Data.DataRow {
            private tblCompanyStandardGLDataTable tabletblCompanyStandardGL;

            internal tblCompanyStandardGLRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblCompanyStandardGL = ((tblCompanyStandardGLDataTable)(this.Table)); }

            public int lngPKCompanyStandardGL {
                get {
                    try { return ((int)(this[this.tabletblCompanyStandardGL.lngPKCompanyStandardGLColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKCompanyStandardGL' in table 'tblCompanyStandardGL' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyStandardGL.lngPKCompanyStandardGLColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblCompanyStandardGL.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblCompanyStandardGL' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyStandardGL.lngFKCompanyColumn] = value; }
            }

            public int lngFKBS_TaxPaid {
                get {
                    try { return ((int)(this[this.tabletblCompanyStandardGL.lngFKBS_TaxPaidColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKBS_TaxPaid' in table 'tblCompanyStandardGL' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyStandardGL.lngFKBS_TaxPaidColumn] = value; }
            }

            public int lngFKBS_NetEmployeeNI {
                get {
                    try { return ((int)(this[this.tabletblCompanyStandardGL.lngFKBS_NetEmployeeNIColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKBS_NetEmployeeNI' in table 'tblCompanyStandardGL' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyStandardGL.lngFKBS_NetEmployeeNIColumn] = value; }
            }

            public int lngFKBS_NetEmployerNI {
                get {
                    try { return ((int)(this[this.tabletblCompanyStandardGL.lngFKBS_NetEmployerNIColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKBS_NetEmployerNI' in table 'tblCompanyStandardGL' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyStandardGL.lngFKBS_NetEmployerNIColumn] = value; }
            }

            public int lngFKBS_EmployeePension {
                get {
                    try { return ((int)(this[this.tabletblCompanyStandardGL.lngFKBS_EmployeePensionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKBS_EmployeePension' in table 'tblCompanyStandardGL' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyStandardGL.lngFKBS_EmployeePensionColumn] = value; }
            }

            public int lngFKBS_EmployerPension {
                get {
                    try { return ((int)(this[this.tabletblCompanyStandardGL.lngFKBS_EmployerPensionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKBS_EmployerPension' in table 'tblCompanyStandardGL' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyStandardGL.lngFKBS_EmployerPensionColumn] = value; }
            }

            public int lngFKBS_StudentLoan {
                get {
                    try { return ((int)(this[this.tabletblCompanyStandardGL.lngFKBS_StudentLoanColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKBS_StudentLoan' in table 'tblCompanyStandardGL' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyStandardGL.lngFKBS_StudentLoanColumn] = value; }
            }

            public int lngFKBS_NetPay {
                get {
                    try { return ((int)(this[this.tabletblCompanyStandardGL.lngFKBS_NetPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKBS_NetPay' in table 'tblCompanyStandardGL' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyStandardGL.lngFKBS_NetPayColumn] = value; }
            }

            public int lngFKBS_SSPRecovery {
                get {
                    try { return ((int)(this[this.tabletblCompanyStandardGL.lngFKBS_SSPRecoveryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKBS_SSPRecovery' in table 'tblCompanyStandardGL' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyStandardGL.lngFKBS_SSPRecoveryColumn] = value; }
            }

            public int lngFKBS_SMPRecovery {
                get {
                    try { return ((int)(this[this.tabletblCompanyStandardGL.lngFKBS_SMPRecoveryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKBS_SMPRecovery' in table 'tblCompanyStandardGL' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyStandardGL.lngFKBS_SMPRecoveryColumn] = value; }
            }

            public int lngFKBS_SMPCompensation {
                get {
                    try { return ((int)(this[this.tabletblCompanyStandardGL.lngFKBS_SMPCompensationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKBS_SMPCompensation' in table 'tblCompanyStandardGL' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyStandardGL.lngFKBS_SMPCompensationColumn] = value; }
            }

            public int lngFKBS_SAPRecovery {
                get {
                    try { return ((int)(this[this.tabletblCompanyStandardGL.lngFKBS_SAPRecoveryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKBS_SAPRecovery' in table 'tblCompanyStandardGL' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyStandardGL.lngFKBS_SAPRecoveryColumn] = value; }
            }

            public int lngFKBS_SAPCompensation {
                get {
                    try { return ((int)(this[this.tabletblCompanyStandardGL.lngFKBS_SAPCompensationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKBS_SAPCompensation' in table 'tblCompanyStandardGL' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyStandardGL.lngFKBS_SAPCompensationColumn] = value; }
            }

            public int lngFKBS_SPPRecovery {
                get {
                    try { return ((int)(this[this.tabletblCompanyStandardGL.lngFKBS_SPPRecoveryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKBS_SPPRecovery' in table 'tblCompanyStandardGL' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyStandardGL.lngFKBS_SPPRecoveryColumn] = value; }
            }

            public int lngFKBS_SPPCompensation {
                get {
                    try { return ((int)(this[this.tabletblCompanyStandardGL.lngFKBS_SPPCompensationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKBS_SPPCompensation' in table 'tblCompanyStandardGL' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyStandardGL.lngFKBS_SPPCompensationColumn] = value; }
            }

            public int lngFKBS_ASPRecovery {
                get {
                    try { return ((int)(this[this.tabletblCompanyStandardGL.lngFKBS_ASPRecoveryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKBS_ASPRecovery' in table 'tblCompanyStandardGL' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyStandardGL.lngFKBS_ASPRecoveryColumn] = value; }
            }

            public int lngFKBS_ASPCompensation {
                get {
                    try { return ((int)(this[this.tabletblCompanyStandardGL.lngFKBS_ASPCompensationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKBS_ASPCompensation' in table 'tblCompanyStandardGL' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyStandardGL.lngFKBS_ASPCompensationColumn] = value; }
            }

            public int lngFKBS_AEODeductions {
                get {
                    try { return ((int)(this[this.tabletblCompanyStandardGL.lngFKBS_AEODeductionsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKBS_AEODeductions' in table 'tblCompanyStandardGL' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyStandardGL.lngFKBS_AEODeductionsColumn] = value; }
            }

            public int lngFKBS_LoanDeductions {
                get {
                    try { return ((int)(this[this.tabletblCompanyStandardGL.lngFKBS_LoanDeductionsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKBS_LoanDeductions' in table 'tblCompanyStandardGL' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyStandardGL.lngFKBS_LoanDeductionsColumn] = value; }
            }

            public int lngFKPL_BasicPay {
                get {
                    try { return ((int)(this[this.tabletblCompanyStandardGL.lngFKPL_BasicPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPL_BasicPay' in table 'tblCompanyStandardGL' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyStandardGL.lngFKPL_BasicPayColumn] = value; }
            }

            public int lngFKPL_TotalGrossPay {
                get {
                    try { return ((int)(this[this.tabletblCompanyStandardGL.lngFKPL_TotalGrossPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPL_TotalGrossPay' in table 'tblCompanyStandardGL' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyStandardGL.lngFKPL_TotalGrossPayColumn] = value; }
            }

            public int lngFKPL_EmployerPension {
                get {
                    try { return ((int)(this[this.tabletblCompanyStandardGL.lngFKPL_EmployerPensionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPL_EmployerPension' in table 'tblCompanyStandardGL' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyStandardGL.lngFKPL_EmployerPensionColumn] = value; }
            }

            public int lngFKPL_NetEmployerNI {
                get {
                    try { return ((int)(this[this.tabletblCompanyStandardGL.lngFKPL_NetEmployerNIColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPL_NetEmployerNI' in table 'tblCompanyStandardGL' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyStandardGL.lngFKPL_NetEmployerNIColumn] = value; }
            }

            public int lngFKPL_AEOAdminCharges {
                get {
                    try { return ((int)(this[this.tabletblCompanyStandardGL.lngFKPL_AEOAdminChargesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPL_AEOAdminCharges' in table 'tblCompanyStandardGL' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyStandardGL.lngFKPL_AEOAdminChargesColumn] = value; }
            }

            public int lngFKPL_SSPPaid {
                get {
                    try { return ((int)(this[this.tabletblCompanyStandardGL.lngFKPL_SSPPaidColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPL_SSPPaid' in table 'tblCompanyStandardGL' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyStandardGL.lngFKPL_SSPPaidColumn] = value; }
            }

            public int lngFKPL_SMPPaid {
                get {
                    try { return ((int)(this[this.tabletblCompanyStandardGL.lngFKPL_SMPPaidColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPL_SMPPaid' in table 'tblCompanyStandardGL' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyStandardGL.lngFKPL_SMPPaidColumn] = value; }
            }

            public int lngFKPL_SAPPaid {
                get {
                    try { return ((int)(this[this.tabletblCompanyStandardGL.lngFKPL_SAPPaidColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPL_SAPPaid' in table 'tblCompanyStandardGL' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyStandardGL.lngFKPL_SAPPaidColumn] = value; }
            }

            public int lngFKPL_SPPPaid {
                get {
                    try { return ((int)(this[this.tabletblCompanyStandardGL.lngFKPL_SPPPaidColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPL_SPPPaid' in table 'tblCompanyStandardGL' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyStandardGL.lngFKPL_SPPPaidColumn] = value; }
            }

            public int lngFKPL_ASPPaid {
                get {
                    try { return ((int)(this[this.tabletblCompanyStandardGL.lngFKPL_ASPPaidColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPL_ASPPaid' in table 'tblCompanyStandardGL' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyStandardGL.lngFKPL_ASPPaidColumn] = value; }
            }

            public int lngFKPL_SSPRecovery {
                get {
                    try { return ((int)(this[this.tabletblCompanyStandardGL.lngFKPL_SSPRecoveryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPL_SSPRecovery' in table 'tblCompanyStandardGL' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyStandardGL.lngFKPL_SSPRecoveryColumn] = value; }
            }

            public int lngFKPL_SMPRecovery {
                get {
                    try { return ((int)(this[this.tabletblCompanyStandardGL.lngFKPL_SMPRecoveryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPL_SMPRecovery' in table 'tblCompanyStandardGL' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyStandardGL.lngFKPL_SMPRecoveryColumn] = value; }
            }

            public int lngFKPL_SMPCompensation {
                get {
                    try { return ((int)(this[this.tabletblCompanyStandardGL.lngFKPL_SMPCompensationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPL_SMPCompensation' in table 'tblCompanyStandardGL' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyStandardGL.lngFKPL_SMPCompensationColumn] = value; }
            }

            public int lngFKPL_SAPRecovery {
                get {
                    try { return ((int)(this[this.tabletblCompanyStandardGL.lngFKPL_SAPRecoveryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPL_SAPRecovery' in table 'tblCompanyStandardGL' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyStandardGL.lngFKPL_SAPRecoveryColumn] = value; }
            }

            public int lngFKPL_SAPCompensation {
                get {
                    try { return ((int)(this[this.tabletblCompanyStandardGL.lngFKPL_SAPCompensationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPL_SAPCompensation' in table 'tblCompanyStandardGL' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyStandardGL.lngFKPL_SAPCompensationColumn] = value; }
            }

            public int lngFKPL_SPPRecovery {
                get {
                    try { return ((int)(this[this.tabletblCompanyStandardGL.lngFKPL_SPPRecoveryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPL_SPPRecovery' in table 'tblCompanyStandardGL' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyStandardGL.lngFKPL_SPPRecoveryColumn] = value; }
            }

            public int lngFKPL_SPPCompensation {
                get {
                    try { return ((int)(this[this.tabletblCompanyStandardGL.lngFKPL_SPPCompensationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPL_SPPCompensation' in table 'tblCompanyStandardGL' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyStandardGL.lngFKPL_SPPCompensationColumn] = value; }
            }

            public int lngFKPL_ASPRecovery {
                get {
                    try { return ((int)(this[this.tabletblCompanyStandardGL.lngFKPL_ASPRecoveryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPL_ASPRecovery' in table 'tblCompanyStandardGL' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyStandardGL.lngFKPL_ASPRecoveryColumn] = value; }
            }

            public int lngFKPL_ASPCompensation {
                get {
                    try { return ((int)(this[this.tabletblCompanyStandardGL.lngFKPL_ASPCompensationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPL_ASPCompensation' in table 'tblCompanyStandardGL' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyStandardGL.lngFKPL_ASPCompensationColumn] = value; }
            }

            public int lngFKPLSalarayExchange {
                get {
                    try { return ((int)(this[this.tabletblCompanyStandardGL.lngFKPLSalarayExchangeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPLSalarayExchange' in table 'tblCompanyStandardGL' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyStandardGL.lngFKPLSalarayExchangeColumn] = value; }
            }

            public int lngFKBS_ShPPRecovery {
                get {
                    try { return ((int)(this[this.tabletblCompanyStandardGL.lngFKBS_ShPPRecoveryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKBS_ShPPRecovery' in table 'tblCompanyStandardGL' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyStandardGL.lngFKBS_ShPPRecoveryColumn] = value; }
            }

            public int lngFKBS_ShPPCompensation {
                get {
                    try { return ((int)(this[this.tabletblCompanyStandardGL.lngFKBS_ShPPCompensationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKBS_ShPPCompensation' in table 'tblCompanyStandardGL' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyStandardGL.lngFKBS_ShPPCompensationColumn] = value; }
            }

            public int lngFKPL_ShPPRecovery {
                get {
                    try { return ((int)(this[this.tabletblCompanyStandardGL.lngFKPL_ShPPRecoveryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPL_ShPPRecovery' in table 'tblCompanyStandardGL' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyStandardGL.lngFKPL_ShPPRecoveryColumn] = value; }
            }

            public int lngFKPL_ShPPCompensation {
                get {
                    try { return ((int)(this[this.tabletblCompanyStandardGL.lngFKPL_ShPPCompensationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPL_ShPPCompensation' in table 'tblCompanyStandardGL' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyStandardGL.lngFKPL_ShPPCompensationColumn] = value; }
            }

            public int lngFKPL_ShPPPaid {
                get {
                    try { return ((int)(this[this.tabletblCompanyStandardGL.lngFKPL_ShPPPaidColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPL_ShPPPaid' in table 'tblCompanyStandardGL' is DBNull.", e); }
                }
                set { this[this.tabletblCompanyStandardGL.lngFKPL_ShPPPaidColumn] = value; }
            }
        }
    }
}
