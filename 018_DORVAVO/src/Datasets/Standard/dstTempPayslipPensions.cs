// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstTempPayslipPensions : global::System.Data.DataSet {
        private tblTempPayslipPensionsDataTable tabletblTempPayslipPensions;

        public dstTempPayslipPensions() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblTempPayslipPensionsDataTable tblTempPayslipPensions { get { return this.tabletblTempPayslipPensions; } }

        public override global::System.Data.DataSet Clone() {
            dstTempPayslipPensions cln = ((dstTempPayslipPensions)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblTempPayslipPensions = ((tblTempPayslipPensionsDataTable)(base.Tables["tblTempPayslipPensions"]));
            if ((this.tabletblTempPayslipPensions != null)) {
                this.tabletblTempPayslipPensions.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstTempPayslipPensions";
            this.tabletblTempPayslipPensions = new tblTempPayslipPensionsDataTable();
            base.Tables.Add(this.tabletblTempPayslipPensions);
        }

        public partial class tblTempPayslipPensionsDataTable : global::System.Data.TypedTableBase<tblTempPayslipPensionsRow> {
            private global::System.Data.DataColumn columnlngPKTempPayslipPensions;
            private global::System.Data.DataColumn columnlngFKUser;
            private global::System.Data.DataColumn columnlngFKPay;
            private global::System.Data.DataColumn columnlngPayWM;
            private global::System.Data.DataColumn columnlngFKEmployee;
            private global::System.Data.DataColumn columnstrPensionFundName1;
            private global::System.Data.DataColumn columndblMPEE1;
            private global::System.Data.DataColumn columndblMPER1;
            private global::System.Data.DataColumn columnstrPensionFundName2;
            private global::System.Data.DataColumn columndblMPEE2;
            private global::System.Data.DataColumn columndblMPER2;
            private global::System.Data.DataColumn columnstrPensionFundName3;
            private global::System.Data.DataColumn columndblMPEE3;
            private global::System.Data.DataColumn columndblMPER3;
            private global::System.Data.DataColumn columnlngPensionCalculationOperation;

            public tblTempPayslipPensionsDataTable() {
                this.TableName = "tblTempPayslipPensions";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKTempPayslipPensionsColumn { get { return this.columnlngPKTempPayslipPensions; } }
            public global::System.Data.DataColumn lngFKUserColumn { get { return this.columnlngFKUser; } }
            public global::System.Data.DataColumn lngFKPayColumn { get { return this.columnlngFKPay; } }
            public global::System.Data.DataColumn lngPayWMColumn { get { return this.columnlngPayWM; } }
            public global::System.Data.DataColumn lngFKEmployeeColumn { get { return this.columnlngFKEmployee; } }
            public global::System.Data.DataColumn strPensionFundName1Column { get { return this.columnstrPensionFundName1; } }
            public global::System.Data.DataColumn dblMPEE1Column { get { return this.columndblMPEE1; } }
            public global::System.Data.DataColumn dblMPER1Column { get { return this.columndblMPER1; } }
            public global::System.Data.DataColumn strPensionFundName2Column { get { return this.columnstrPensionFundName2; } }
            public global::System.Data.DataColumn dblMPEE2Column { get { return this.columndblMPEE2; } }
            public global::System.Data.DataColumn dblMPER2Column { get { return this.columndblMPER2; } }
            public global::System.Data.DataColumn strPensionFundName3Column { get { return this.columnstrPensionFundName3; } }
            public global::System.Data.DataColumn dblMPEE3Column { get { return this.columndblMPEE3; } }
            public global::System.Data.DataColumn dblMPER3Column { get { return this.columndblMPER3; } }
            public global::System.Data.DataColumn lngPensionCalculationOperationColumn { get { return this.columnlngPensionCalculationOperation; } }

            public int Count { get { return this.Rows.Count; } }

            public tblTempPayslipPensionsRow this[int index] { get { return ((tblTempPayslipPensionsRow)(this.Rows[index])); } }

            public void AddtblTempPayslipPensionsRow(tblTempPayslipPensionsRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblTempPayslipPensionsDataTable cln = ((tblTempPayslipPensionsDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblTempPayslipPensionsDataTable(); }

            internal void InitVars() {
                this.columnlngPKTempPayslipPensions = base.Columns["lngPKTempPayslipPensions"];
                this.columnlngFKUser = base.Columns["lngFKUser"];
                this.columnlngFKPay = base.Columns["lngFKPay"];
                this.columnlngPayWM = base.Columns["lngPayWM"];
                this.columnlngFKEmployee = base.Columns["lngFKEmployee"];
                this.columnstrPensionFundName1 = base.Columns["strPensionFundName1"];
                this.columndblMPEE1 = base.Columns["dblMPEE1"];
                this.columndblMPER1 = base.Columns["dblMPER1"];
                this.columnstrPensionFundName2 = base.Columns["strPensionFundName2"];
                this.columndblMPEE2 = base.Columns["dblMPEE2"];
                this.columndblMPER2 = base.Columns["dblMPER2"];
                this.columnstrPensionFundName3 = base.Columns["strPensionFundName3"];
                this.columndblMPEE3 = base.Columns["dblMPEE3"];
                this.columndblMPER3 = base.Columns["dblMPER3"];
                this.columnlngPensionCalculationOperation = base.Columns["lngPensionCalculationOperation"];
            }

            private void InitClass() {
                this.columnlngPKTempPayslipPensions = new global::System.Data.DataColumn("lngPKTempPayslipPensions", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKTempPayslipPensions);
                this.columnlngFKUser = new global::System.Data.DataColumn("lngFKUser", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKUser);
                this.columnlngFKPay = new global::System.Data.DataColumn("lngFKPay", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPay);
                this.columnlngPayWM = new global::System.Data.DataColumn("lngPayWM", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPayWM);
                this.columnlngFKEmployee = new global::System.Data.DataColumn("lngFKEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmployee);
                this.columnstrPensionFundName1 = new global::System.Data.DataColumn("strPensionFundName1", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPensionFundName1);
                this.columndblMPEE1 = new global::System.Data.DataColumn("dblMPEE1", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblMPEE1);
                this.columndblMPER1 = new global::System.Data.DataColumn("dblMPER1", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblMPER1);
                this.columnstrPensionFundName2 = new global::System.Data.DataColumn("strPensionFundName2", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPensionFundName2);
                this.columndblMPEE2 = new global::System.Data.DataColumn("dblMPEE2", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblMPEE2);
                this.columndblMPER2 = new global::System.Data.DataColumn("dblMPER2", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblMPER2);
                this.columnstrPensionFundName3 = new global::System.Data.DataColumn("strPensionFundName3", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPensionFundName3);
                this.columndblMPEE3 = new global::System.Data.DataColumn("dblMPEE3", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblMPEE3);
                this.columndblMPER3 = new global::System.Data.DataColumn("dblMPER3", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblMPER3);
                this.columnlngPensionCalculationOperation = new global::System.Data.DataColumn("lngPensionCalculationOperation", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPensionCalculationOperation);
            }

            public tblTempPayslipPensionsRow NewtblTempPayslipPensionsRow() { return ((tblTempPayslipPensionsRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblTempPayslipPensionsRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblTempPayslipPensionsRow); }
        }

        public partial class tblTempPayslipPensionsRow : global::System.Data.DataRow {
            private tblTempPayslipPensionsDataTable tabletblTempPayslipPensions;

            internal tblTempPayslipPensionsRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblTempPayslipPensions = ((tblTempPayslipPensionsDataTable)(this.Table)); }

            public int lngPKTempPayslipPensions {
                get {
                    try { return ((int)(this[this.tabletblTempPayslipPensions.lngPKTempPayslipPensionsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKTempPayslipPensions' in table 'tblTempPayslipPensions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipPensions.lngPKTempPayslipPensionsColumn] = value; }
            }

            public int lngFKUser {
                get {
                    try { return ((int)(this[this.tabletblTempPayslipPensions.lngFKUserColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKUser' in table 'tblTempPayslipPensions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipPensions.lngFKUserColumn] = value; }
            }

            public int lngFKPay {
                get {
                    try { return ((int)(this[this.tabletblTempPayslipPensions.lngFKPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPay' in table 'tblTempPayslipPensions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipPensions.lngFKPayColumn] = value; }
            }

            public int lngPayWM {
                get {
                    try { return ((int)(this[this.tabletblTempPayslipPensions.lngPayWMColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPayWM' in table 'tblTempPayslipPensions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipPensions.lngPayWMColumn] = value; }
            }

            public int lngFKEmployee {
                get {
                    try { return ((int)(this[this.tabletblTempPayslipPensions.lngFKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployee' in table 'tblTempPayslipPensions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipPensions.lngFKEmployeeColumn] = value; }
            }

            public string strPensionFundName1 {
                get {
                    try { return ((string)(this[this.tabletblTempPayslipPensions.strPensionFundName1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionFundName1' in table 'tblTempPayslipPensions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipPensions.strPensionFundName1Column] = value; }
            }

            public double dblMPEE1 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipPensions.dblMPEE1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblMPEE1' in table 'tblTempPayslipPensions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipPensions.dblMPEE1Column] = value; }
            }

            public double dblMPER1 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipPensions.dblMPER1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblMPER1' in table 'tblTempPayslipPensions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipPensions.dblMPER1Column] = value; }
            }

            public string strPensionFundName2 {
                get {
                    try { return ((string)(this[this.tabletblTempPayslipPensions.strPensionFundName2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionFundName2' in table 'tblTempPayslipPensions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipPensions.strPensionFundName2Column] = value; }
            }

            public double dblMPEE2 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipPensions.dblMPEE2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblMPEE2' in table 'tblTempPayslipPensions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipPensions.dblMPEE2Column] = value; }
            }

            public double dblMPER2 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipPensions.dblMPER2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblMPER2' in table 'tblTempPayslipPensions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipPensions.dblMPER2Column] = value; }
            }

            public string strPensionFundName3 {
                get {
                    try { return ((string)(this[this.tabletblTempPayslipPensions.strPensionFundName3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPensionFundName3' in table 'tblTempPayslipPensions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipPensions.strPensionFundName3Column] = value; }
            }

            public double dblMPEE3 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipPensions.dblMPEE3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblMPEE3' in table 'tblTempPayslipPensions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipPensions.dblMPEE3Column] = value; }
            }

            public double dblMPER3 {
                get {
                    try { return ((double)(this[this.tabletblTempPayslipPensions.dblMPER3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblMPER3' in table 'tblTempPayslipPensions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipPensions.dblMPER3Column] = value; }
            }

            public int lngPensionCalculationOperation {
                get {
                    try { return ((int)(this[this.tabletblTempPayslipPensions.lngPensionCalculationOperationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPensionCalculationOperation' in table 'tblTempPayslipPensions' is DBNull.", e); }
                }
                set { this[this.tabletblTempPayslipPensions.lngPensionCalculationOperationColumn] = value; }
            }
        }
    }
}
