// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxSelectNESTContributions : global::System.Data.DataSet {
        private spxSelectNESTContributionsDataTable tablespxSelectNESTContributions;

        public dstxSelectNESTContributions() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public spxSelectNESTContributionsDataTable spxSelectNESTContributions { get { return this.tablespxSelectNESTContributions; } }

        public override global::System.Data.DataSet Clone() {
            dstxSelectNESTContributions cln = ((dstxSelectNESTContributions)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablespxSelectNESTContributions = ((spxSelectNESTContributionsDataTable)(base.Tables["spxSelectNESTContributions"]));
            if ((this.tablespxSelectNESTContributions != null)) {
                this.tablespxSelectNESTContributions.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxSelectNESTContributions";
            this.tablespxSelectNESTContributions = new spxSelectNESTContributionsDataTable();
            base.Tables.Add(this.tablespxSelectNESTContributions);
        }

        public partial class spxSelectNESTContributionsDataTable : global::System.Data.TypedTableBase<spxSelectNESTContributionsRow> {
            private global::System.Data.DataColumn columnstrSurname;
            private global::System.Data.DataColumn columnlngPKPay;
            private global::System.Data.DataColumn columnstrNINumber;
            private global::System.Data.DataColumn columnstrIRPRNumber;
            private global::System.Data.DataColumn columndblMPER;
            private global::System.Data.DataColumn columndblMPEE;
            private global::System.Data.DataColumn columndblEmpAVCValue;
            private global::System.Data.DataColumn columndblEePensionablePay;
            private global::System.Data.DataColumn columndblSMP;
            private global::System.Data.DataColumn columndblOSPP;
            private global::System.Data.DataColumn columndblSharedPL;
            private global::System.Data.DataColumn columndblSAP;
            private global::System.Data.DataColumn columndtmLeaveDate;
            private global::System.Data.DataColumn columnlngFKLUPayrollStatus;
            private global::System.Data.DataColumn columndtmPensionEndDate;
            private global::System.Data.DataColumn columnblnOptedOut;
            private global::System.Data.DataColumn columnstrOptoutRef;

            public spxSelectNESTContributionsDataTable() {
                this.TableName = "spxSelectNESTContributions";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn strSurnameColumn { get { return this.columnstrSurname; } }
            public global::System.Data.DataColumn lngPKPayColumn { get { return this.columnlngPKPay; } }
            public global::System.Data.DataColumn strNINumberColumn { get { return this.columnstrNINumber; } }
            public global::System.Data.DataColumn strIRPRNumberColumn { get { return this.columnstrIRPRNumber; } }
            public global::System.Data.DataColumn dblMPERColumn { get { return this.columndblMPER; } }
            public global::System.Data.DataColumn dblMPEEColumn { get { return this.columndblMPEE; } }
            public global::System.Data.DataColumn dblEmpAVCValueColumn { get { return this.columndblEmpAVCValue; } }
            public global::System.Data.DataColumn dblEePensionablePayColumn { get { return this.columndblEePensionablePay; } }
            public global::System.Data.DataColumn dblSMPColumn { get { return this.columndblSMP; } }
            public global::System.Data.DataColumn dblOSPPColumn { get { return this.columndblOSPP; } }
            public global::System.Data.DataColumn dblSharedPLColumn { get { return this.columndblSharedPL; } }
            public global::System.Data.DataColumn dblSAPColumn { get { return this.columndblSAP; } }
            public global::System.Data.DataColumn dtmLeaveDateColumn { get { return this.columndtmLeaveDate; } }
            public global::System.Data.DataColumn lngFKLUPayrollStatusColumn { get { return this.columnlngFKLUPayrollStatus; } }
            public global::System.Data.DataColumn dtmPensionEndDateColumn { get { return this.columndtmPensionEndDate; } }
            public global::System.Data.DataColumn blnOptedOutColumn { get { return this.columnblnOptedOut; } }
            public global::System.Data.DataColumn strOptoutRefColumn { get { return this.columnstrOptoutRef; } }

            public int Count { get { return this.Rows.Count; } }

            public spxSelectNESTContributionsRow this[int index] { get { return ((spxSelectNESTContributionsRow)(this.Rows[index])); } }

            public void AddspxSelectNESTContributionsRow(spxSelectNESTContributionsRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                spxSelectNESTContributionsDataTable cln = ((spxSelectNESTContributionsDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new spxSelectNESTContributionsDataTable(); }

            internal void InitVars() {
                this.columnstrSurname = base.Columns["strSurname"];
                this.columnlngPKPay = base.Columns["lngPKPay"];
                this.columnstrNINumber = base.Columns["strNINumber"];
                this.columnstrIRPRNumber = base.Columns["strIRPRNumber"];
                this.columndblMPER = base.Columns["dblMPER"];
                this.columndblMPEE = base.Columns["dblMPEE"];
                this.columndblEmpAVCValue = base.Columns["dblEmpAVCValue"];
                this.columndblEePensionablePay = base.Columns["dblEePensionablePay"];
                this.columndblSMP = base.Columns["dblSMP"];
                this.columndblOSPP = base.Columns["dblOSPP"];
                this.columndblSharedPL = base.Columns["dblSharedPL"];
                this.columndblSAP = base.Columns["dblSAP"];
                this.columndtmLeaveDate = base.Columns["dtmLeaveDate"];
                this.columnlngFKLUPayrollStatus = base.Columns["lngFKLUPayrollStatus"];
                this.columndtmPensionEndDate = base.Columns["dtmPensionEndDate"];
                this.columnblnOptedOut = base.Columns["blnOptedOut"];
                this.columnstrOptoutRef = base.Columns["strOptoutRef"];
            }

            private void InitClass() {
                this.columnstrSurname = new global::System.Data.DataColumn("strSurname", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSurname);
                this.columnlngPKPay = new global::System.Data.DataColumn("lngPKPay", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPay);
                this.columnstrNINumber = new global::System.Data.DataColumn("strNINumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrNINumber);
                this.columnstrIRPRNumber = new global::System.Data.DataColumn("strIRPRNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrIRPRNumber);
                this.columndblMPER = new global::System.Data.DataColumn("dblMPER", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblMPER);
                this.columndblMPEE = new global::System.Data.DataColumn("dblMPEE", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblMPEE);
                this.columndblEmpAVCValue = new global::System.Data.DataColumn("dblEmpAVCValue", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblEmpAVCValue);
                this.columndblEePensionablePay = new global::System.Data.DataColumn("dblEePensionablePay", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblEePensionablePay);
                this.columndblSMP = new global::System.Data.DataColumn("dblSMP", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSMP);
                this.columndblOSPP = new global::System.Data.DataColumn("dblOSPP", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblOSPP);
                this.columndblSharedPL = new global::System.Data.DataColumn("dblSharedPL", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSharedPL);
                this.columndblSAP = new global::System.Data.DataColumn("dblSAP", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSAP);
                this.columndtmLeaveDate = new global::System.Data.DataColumn("dtmLeaveDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmLeaveDate);
                this.columnlngFKLUPayrollStatus = new global::System.Data.DataColumn("lngFKLUPayrollStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKLUPayrollStatus);
                this.columndtmPensionEndDate = new global::System.Data.DataColumn("dtmPensionEndDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmPensionEndDate);
                this.columnblnOptedOut = new global::System.Data.DataColumn("blnOptedOut", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnOptedOut);
                this.columnstrOptoutRef = new global::System.Data.DataColumn("strOptoutRef", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrOptoutRef);
            }

            public spxSelectNESTContributionsRow NewspxSelectNESTContributionsRow() { return ((spxSelectNESTContributionsRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new spxSelectNESTContributionsRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(spxSelectNESTContributionsRow); }
        }

        public partial class spxSelectNESTContributionsRow : global::System.Data.DataRow {
            private spxSelectNESTContributionsDataTable tablespxSelectNESTContributions;

            internal spxSelectNESTContributionsRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablespxSelectNESTContributions = ((spxSelectNESTContributionsDataTable)(this.Table)); }

            public string strSurname {
                get {
                    try { return ((string)(this[this.tablespxSelectNESTContributions.strSurnameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSurname' in table 'spxSelectNESTContributions' is DBNull.", e); }
                }
                set { this[this.tablespxSelectNESTContributions.strSurnameColumn] = value; }
            }

            public int lngPKPay {
                get {
                    try { return ((int)(this[this.tablespxSelectNESTContributions.lngPKPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPay' in table 'spxSelectNESTContributions' is DBNull.", e); }
                }
                set { this[this.tablespxSelectNESTContributions.lngPKPayColumn] = value; }
            }

            public string strNINumber {
                get {
                    try { return ((string)(this[this.tablespxSelectNESTContributions.strNINumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNINumber' in table 'spxSelectNESTContributions' is DBNull.", e); }
                }
                set { this[this.tablespxSelectNESTContributions.strNINumberColumn] = value; }
            }

            public string strIRPRNumber {
                get {
                    try { return ((string)(this[this.tablespxSelectNESTContributions.strIRPRNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strIRPRNumber' in table 'spxSelectNESTContributions' is DBNull.", e); }
                }
                set { this[this.tablespxSelectNESTContributions.strIRPRNumberColumn] = value; }
            }

            public double dblMPER {
                get {
                    try { return ((double)(this[this.tablespxSelectNESTContributions.dblMPERColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblMPER' in table 'spxSelectNESTContributions' is DBNull.", e); }
                }
                set { this[this.tablespxSelectNESTContributions.dblMPERColumn] = value; }
            }

            public double dblMPEE {
                get {
                    try { return ((double)(this[this.tablespxSelectNESTContributions.dblMPEEColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblMPEE' in table 'spxSelectNESTContributions' is DBNull.", e); }
                }
                set { this[this.tablespxSelectNESTContributions.dblMPEEColumn] = value; }
            }

            public double dblEmpAVCValue {
                get {
                    try { return ((double)(this[this.tablespxSelectNESTContributions.dblEmpAVCValueColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblEmpAVCValue' in table 'spxSelectNESTContributions' is DBNull.", e); }
                }
                set { this[this.tablespxSelectNESTContributions.dblEmpAVCValueColumn] = value; }
            }

            public double dblEePensionablePay {
                get {
                    try { return ((double)(this[this.tablespxSelectNESTContributions.dblEePensionablePayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblEePensionablePay' in table 'spxSelectNESTContributions' is DBNull.", e); }
                }
                set { this[this.tablespxSelectNESTContributions.dblEePensionablePayColumn] = value; }
            }

            public double dblSMP {
                get {
                    try { return ((double)(this[this.tablespxSelectNESTContributions.dblSMPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSMP' in table 'spxSelectNESTContributions' is DBNull.", e); }
                }
                set { this[this.tablespxSelectNESTContributions.dblSMPColumn] = value; }
            }

            public double dblOSPP {
                get {
                    try { return ((double)(this[this.tablespxSelectNESTContributions.dblOSPPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblOSPP' in table 'spxSelectNESTContributions' is DBNull.", e); }
                }
                set { this[this.tablespxSelectNESTContributions.dblOSPPColumn] = value; }
            }

            public double dblSharedPL {
                get {
                    try { return ((double)(this[this.tablespxSelectNESTContributions.dblSharedPLColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSharedPL' in table 'spxSelectNESTContributions' is DBNull.", e); }
                }
                set { this[this.tablespxSelectNESTContributions.dblSharedPLColumn] = value; }
            }

            public double dblSAP {
                get {
                    try { return ((double)(this[this.tablespxSelectNESTContributions.dblSAPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSAP' in table 'spxSelectNESTContributions' is DBNull.", e); }
                }
                set { this[this.tablespxSelectNESTContributions.dblSAPColumn] = value; }
            }

            public global::System.DateTime dtmLeaveDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablespxSelectNESTContributions.dtmLeaveDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmLeaveDate' in table 'spxSelectNESTContributions' is DBNull.", e); }
                }
                set { this[this.tablespxSelectNESTContributions.dtmLeaveDateColumn] = value; }
            }

            public int lngFKLUPayrollStatus {
                get {
                    try { return ((int)(this[this.tablespxSelectNESTContributions.lngFKLUPayrollStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUPayrollStatus' in table 'spxSelectNESTContributions' is DBNull.", e); }
                }
                set { this[this.tablespxSelectNESTContributions.lngFKLUPayrollStatusColumn] = value; }
            }

            public global::System.DateTime dtmPensionEndDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablespxSelectNESTContributions.dtmPensionEndDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmPensionEndDate' in table 'spxSelectNESTContributions' is DBNull.", e); }
                }
                set { this[this.tablespxSelectNESTContributions.dtmPensionEndDateColumn] = value; }
            }

            public bool blnOptedOut {
                get {
                    try { return ((bool)(this[this.tablespxSelectNESTContributions.blnOptedOutColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnOptedOut' in table 'spxSelectNESTContributions' is DBNull.", e); }
                }
                set { this[this.tablespxSelectNESTContributions.blnOptedOutColumn] = value; }
            }

            public string strOptoutRef {
                get {
                    try { return ((string)(this[this.tablespxSelectNESTContributions.strOptoutRefColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strOptoutRef' in table 'spxSelectNESTContributions' is DBNull.", e); }
                }
                set { this[this.tablespxSelectNESTContributions.strOptoutRefColumn] = value; }
            }
        }
    }
}
