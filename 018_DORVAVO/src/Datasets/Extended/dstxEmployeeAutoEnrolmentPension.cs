// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxEmployeeAutoEnrolmentPension : global::System.Data.DataSet {
        private vwEmployeeAutoEnrolmentPensionByEmployeeDataTable tablevwEmployeeAutoEnrolmentPensionByEmployee;

        public dstxEmployeeAutoEnrolmentPension() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwEmployeeAutoEnrolmentPensionByEmployeeDataTable vwEmployeeAutoEnrolmentPensionByEmployee { get { return this.tablevwEmployeeAutoEnrolmentPensionByEmployee; } }

        public override global::System.Data.DataSet Clone() {
            dstxEmployeeAutoEnrolmentPension cln = ((dstxEmployeeAutoEnrolmentPension)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwEmployeeAutoEnrolmentPensionByEmployee = ((vwEmployeeAutoEnrolmentPensionByEmployeeDataTable)(base.Tables["vwEmployeeAutoEnrolmentPensionByEmployee"]));
            if ((this.tablevwEmployeeAutoEnrolmentPensionByEmployee != null)) {
                this.tablevwEmployeeAutoEnrolmentPensionByEmployee.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxEmployeeAutoEnrolmentPension";
            this.tablevwEmployeeAutoEnrolmentPensionByEmployee = new vwEmployeeAutoEnrolmentPensionByEmployeeDataTable();
            base.Tables.Add(this.tablevwEmployeeAutoEnrolmentPensionByEmployee);
        }

        public partial class vwEmployeeAutoEnrolmentPensionByEmployeeDataTable : global::System.Data.TypedTableBase<vwEmployeeAutoEnrolmentPensionByEmployeeRow> {
            private global::System.Data.DataColumn columnlngPKEmployeePensionFund;
            private global::System.Data.DataColumn columnblnEmployerPercentage;
            private global::System.Data.DataColumn columndblErPercent;
            private global::System.Data.DataColumn columndblMPER;
            private global::System.Data.DataColumn columnlngFKPensionFund;
            private global::System.Data.DataColumn columndtmPensionEndDate;
            private global::System.Data.DataColumn columnblnPensionSync;
            private global::System.Data.DataColumn columnblnEmployeePercentage;
            private global::System.Data.DataColumn columndblEePercent;
            private global::System.Data.DataColumn columndblMPEE;
            private global::System.Data.DataColumn columnstrBeneficiaryType;

            public vwEmployeeAutoEnrolmentPensionByEmployeeDataTable() {
                this.TableName = "vwEmployeeAutoEnrolmentPensionByEmployee";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKEmployeePensionFundColumn { get { return this.columnlngPKEmployeePensionFund; } }
            public global::System.Data.DataColumn blnEmployerPercentageColumn { get { return this.columnblnEmployerPercentage; } }
            public global::System.Data.DataColumn dblErPercentColumn { get { return this.columndblErPercent; } }
            public global::System.Data.DataColumn dblMPERColumn { get { return this.columndblMPER; } }
            public global::System.Data.DataColumn lngFKPensionFundColumn { get { return this.columnlngFKPensionFund; } }
            public global::System.Data.DataColumn dtmPensionEndDateColumn { get { return this.columndtmPensionEndDate; } }
            public global::System.Data.DataColumn blnPensionSyncColumn { get { return this.columnblnPensionSync; } }
            public global::System.Data.DataColumn blnEmployeePercentageColumn { get { return this.columnblnEmployeePercentage; } }
            public global::System.Data.DataColumn dblEePercentColumn { get { return this.columndblEePercent; } }
            public global::System.Data.DataColumn dblMPEEColumn { get { return this.columndblMPEE; } }
            public global::System.Data.DataColumn strBeneficiaryTypeColumn { get { return this.columnstrBeneficiaryType; } }

            public int Count { get { return this.Rows.Count; } }

            public vwEmployeeAutoEnrolmentPensionByEmployeeRow this[int index] { get { return ((vwEmployeeAutoEnrolmentPensionByEmployeeRow)(this.Rows[index])); } }

            public void AddvwEmployeeAutoEnrolmentPensionByEmployeeRow(vwEmployeeAutoEnrolmentPensionByEmployeeRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwEmployeeAutoEnrolmentPensionByEmployeeDataTable cln = ((vwEmployeeAutoEnrolmentPensionByEmployeeDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwEmployeeAutoEnrolmentPensionByEmployeeDataTable(); }

            internal void InitVars() {
                this.columnlngPKEmployeePensionFund = base.Columns["lngPKEmployeePensionFund"];
                this.columnblnEmployerPercentage = base.Columns["blnEmployerPercentage"];
                this.columndblErPercent = base.Columns["dblErPercent"];
                this.columndblMPER = base.Columns["dblMPER"];
                this.columnlngFKPensionFund = base.Columns["lngFKPensionFund"];
                this.columndtmPensionEndDate = base.Columns["dtmPensionEndDate"];
                this.columnblnPensionSync = base.Columns["blnPensionSync"];
                this.columnblnEmployeePercentage = base.Columns["blnEmployeePercentage"];
                this.columndblEePercent = base.Columns["dblEePercent"];
                this.columndblMPEE = base.Columns["dblMPEE"];
                this.columnstrBeneficiaryType = base.Columns["strBeneficiaryType"];
            }

            private void InitClass() {
                this.columnlngPKEmployeePensionFund = new global::System.Data.DataColumn("lngPKEmployeePensionFund", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKEmployeePensionFund);
                this.columnblnEmployerPercentage = new global::System.Data.DataColumn("blnEmployerPercentage", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEmployerPercentage);
                this.columndblErPercent = new global::System.Data.DataColumn("dblErPercent", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblErPercent);
                this.columndblMPER = new global::System.Data.DataColumn("dblMPER", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblMPER);
                this.columnlngFKPensionFund = new global::System.Data.DataColumn("lngFKPensionFund", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPensionFund);
                this.columndtmPensionEndDate = new global::System.Data.DataColumn("dtmPensionEndDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmPensionEndDate);
                this.columnblnPensionSync = new global::System.Data.DataColumn("blnPensionSync", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnPensionSync);
                this.columnblnEmployeePercentage = new global::System.Data.DataColumn("blnEmployeePercentage", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnEmployeePercentage);
                this.columndblEePercent = new global::System.Data.DataColumn("dblEePercent", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblEePercent);
                this.columndblMPEE = new global::System.Data.DataColumn("dblMPEE", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblMPEE);
                this.columnstrBeneficiaryType = new global::System.Data.DataColumn("strBeneficiaryType", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBeneficiaryType);
            }

            public vwEmployeeAutoEnrolmentPensionByEmployeeRow NewvwEmployeeAutoEnrolmentPensionByEmployeeRow() { return ((vwEmployeeAutoEnrolmentPensionByEmployeeRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwEmployeeAutoEnrolmentPensionByEmployeeRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwEmployeeAutoEnrolmentPensionByEmployeeRow); }
        }

        public partial class vwEmployeeAutoEnrolmentPensionByEmployeeRow : global::System.Data.DataRow {
            private vwEmployeeAutoEnrolmentPensionByEmployeeDataTable tablevwEmployeeAutoEnrolmentPensionByEmployee;

            internal vwEmployeeAutoEnrolmentPensionByEmployeeRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwEmployeeAutoEnrolmentPensionByEmployee = ((vwEmployeeAutoEnrolmentPensionByEmployeeDataTable)(this.Table)); }

            public int lngPKEmployeePensionFund {
                get {
                    try { return ((int)(this[this.tablevwEmployeeAutoEnrolmentPensionByEmployee.lngPKEmployeePensionFundColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKEmployeePensionFund' in table 'vwEmployeeAutoEnrolmentPensionByEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwEmployeeAutoEnrolmentPensionByEmployee.lngPKEmployeePensionFundColumn] = value; }
            }

            public bool blnEmployerPercentage {
                get {
                    try { return ((bool)(this[this.tablevwEmployeeAutoEnrolmentPensionByEmployee.blnEmployerPercentageColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEmployerPercentage' in table 'vwEmployeeAutoEnrolmentPensionByEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwEmployeeAutoEnrolmentPensionByEmployee.blnEmployerPercentageColumn] = value; }
            }

            public double dblErPercent {
                get {
                    try { return ((double)(this[this.tablevwEmployeeAutoEnrolmentPensionByEmployee.dblErPercentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblErPercent' in table 'vwEmployeeAutoEnrolmentPensionByEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwEmployeeAutoEnrolmentPensionByEmployee.dblErPercentColumn] = value; }
            }

            public double dblMPER {
                get {
                    try { return ((double)(this[this.tablevwEmployeeAutoEnrolmentPensionByEmployee.dblMPERColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblMPER' in table 'vwEmployeeAutoEnrolmentPensionByEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwEmployeeAutoEnrolmentPensionByEmployee.dblMPERColumn] = value; }
            }

            public int lngFKPensionFund {
                get {
                    try { return ((int)(this[this.tablevwEmployeeAutoEnrolmentPensionByEmployee.lngFKPensionFundColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPensionFund' in table 'vwEmployeeAutoEnrolmentPensionByEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwEmployeeAutoEnrolmentPensionByEmployee.lngFKPensionFundColumn] = value; }
            }

            public global::System.DateTime dtmPensionEndDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwEmployeeAutoEnrolmentPensionByEmployee.dtmPensionEndDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmPensionEndDate' in table 'vwEmployeeAutoEnrolmentPensionByEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwEmployeeAutoEnrolmentPensionByEmployee.dtmPensionEndDateColumn] = value; }
            }

            public bool blnPensionSync {
                get {
                    try { return ((bool)(this[this.tablevwEmployeeAutoEnrolmentPensionByEmployee.blnPensionSyncColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPensionSync' in table 'vwEmployeeAutoEnrolmentPensionByEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwEmployeeAutoEnrolmentPensionByEmployee.blnPensionSyncColumn] = value; }
            }

            public bool blnEmployeePercentage {
                get {
                    try { return ((bool)(this[this.tablevwEmployeeAutoEnrolmentPensionByEmployee.blnEmployeePercentageColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnEmployeePercentage' in table 'vwEmployeeAutoEnrolmentPensionByEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwEmployeeAutoEnrolmentPensionByEmployee.blnEmployeePercentageColumn] = value; }
            }

            public double dblEePercent {
                get {
                    try { return ((double)(this[this.tablevwEmployeeAutoEnrolmentPensionByEmployee.dblEePercentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblEePercent' in table 'vwEmployeeAutoEnrolmentPensionByEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwEmployeeAutoEnrolmentPensionByEmployee.dblEePercentColumn] = value; }
            }

            public double dblMPEE {
                get {
                    try { return ((double)(this[this.tablevwEmployeeAutoEnrolmentPensionByEmployee.dblMPEEColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblMPEE' in table 'vwEmployeeAutoEnrolmentPensionByEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwEmployeeAutoEnrolmentPensionByEmployee.dblMPEEColumn] = value; }
            }

            public string strBeneficiaryType {
                get {
                    try { return ((string)(this[this.tablevwEmployeeAutoEnrolmentPensionByEmployee.strBeneficiaryTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBeneficiaryType' in table 'vwEmployeeAutoEnrolmentPensionByEmployee' is DBNull.", e); }
                }
                set { this[this.tablevwEmployeeAutoEnrolmentPensionByEmployee.strBeneficiaryTypeColumn] = value; }
            }
        }
    }
}
