// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxEmployeePensionFundByPensionFundAndUpliftState : global::System.Data.DataSet {
        private spxSelectEmployeePensionFundByPensionFundAndUpliftStateDataTable tablespxSelectEmployeePensionFundByPensionFundAndUpliftState;

        public dstxEmployeePensionFundByPensionFundAndUpliftState() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public spxSelectEmployeePensionFundByPensionFundAndUpliftStateDataTable spxSelectEmployeePensionFundByPensionFundAndUpliftState { get { return this.tablespxSelectEmployeePensionFundByPensionFundAndUpliftState; } }

        public override global::System.Data.DataSet Clone() {
            dstxEmployeePensionFundByPensionFundAndUpliftState cln = ((dstxEmployeePensionFundByPensionFundAndUpliftState)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablespxSelectEmployeePensionFundByPensionFundAndUpliftState = ((spxSelectEmployeePensionFundByPensionFundAndUpliftStateDataTable)(base.Tables["spxSelectEmployeePensionFundByPensionFundAndUpliftState"]));
            if ((this.tablespxSelectEmployeePensionFundByPensionFundAndUpliftState != null)) {
                this.tablespxSelectEmployeePensionFundByPensionFundAndUpliftState.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxEmployeePensionFundByPensionFundAndUpliftState";
            this.tablespxSelectEmployeePensionFundByPensionFundAndUpliftState = new spxSelectEmployeePensionFundByPensionFundAndUpliftStateDataTable();
            base.Tables.Add(this.tablespxSelectEmployeePensionFundByPensionFundAndUpliftState);
        }

        public partial class spxSelectEmployeePensionFundByPensionFundAndUpliftStateDataTable : global::System.Data.TypedTableBase<spxSelectEmployeePensionFundByPensionFundAndUpliftStateRow> {
            private global::System.Data.DataColumn columnstrName;
            private global::System.Data.DataColumn columndblEePercent;
            private global::System.Data.DataColumn columndblErPercent;
            private global::System.Data.DataColumn columndblMPEE;
            private global::System.Data.DataColumn columndblMPER;
            private global::System.Data.DataColumn columnblnAEPension;
            private global::System.Data.DataColumn columnlngenmAERateUpliftState;

            public spxSelectEmployeePensionFundByPensionFundAndUpliftStateDataTable() {
                this.TableName = "spxSelectEmployeePensionFundByPensionFundAndUpliftState";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn strNameColumn { get { return this.columnstrName; } }
            public global::System.Data.DataColumn dblEePercentColumn { get { return this.columndblEePercent; } }
            public global::System.Data.DataColumn dblErPercentColumn { get { return this.columndblErPercent; } }
            public global::System.Data.DataColumn dblMPEEColumn { get { return this.columndblMPEE; } }
            public global::System.Data.DataColumn dblMPERColumn { get { return this.columndblMPER; } }
            public global::System.Data.DataColumn blnAEPensionColumn { get { return this.columnblnAEPension; } }
            public global::System.Data.DataColumn lngenmAERateUpliftStateColumn { get { return this.columnlngenmAERateUpliftState; } }

            public int Count { get { return this.Rows.Count; } }

            public spxSelectEmployeePensionFundByPensionFundAndUpliftStateRow this[int index] { get { return ((spxSelectEmployeePensionFundByPensionFundAndUpliftStateRow)(this.Rows[index])); } }

            public void AddspxSelectEmployeePensionFundByPensionFundAndUpliftStateRow(spxSelectEmployeePensionFundByPensionFundAndUpliftStateRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                spxSelectEmployeePensionFundByPensionFundAndUpliftStateDataTable cln = ((spxSelectEmployeePensionFundByPensionFundAndUpliftStateDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new spxSelectEmployeePensionFundByPensionFundAndUpliftStateDataTable(); }

            internal void InitVars() {
                this.columnstrName = base.Columns["strName"];
                this.columndblEePercent = base.Columns["dblEePercent"];
                this.columndblErPercent = base.Columns["dblErPercent"];
                this.columndblMPEE = base.Columns["dblMPEE"];
                this.columndblMPER = base.Columns["dblMPER"];
                this.columnblnAEPension = base.Columns["blnAEPension"];
                this.columnlngenmAERateUpliftState = base.Columns["lngenmAERateUpliftState"];
            }

            private void InitClass() {
                this.columnstrName = new global::System.Data.DataColumn("strName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrName);
                this.columndblEePercent = new global::System.Data.DataColumn("dblEePercent", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblEePercent);
                this.columndblErPercent = new global::System.Data.DataColumn("dblErPercent", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblErPercent);
                this.columndblMPEE = new global::System.Data.DataColumn("dblMPEE", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblMPEE);
                this.columndblMPER = new global::System.Data.DataColumn("dblMPER", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblMPER);
                this.columnblnAEPension = new global::System.Data.DataColumn("blnAEPension", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnAEPension);
                this.columnlngenmAERateUpliftState = new global::System.Data.DataColumn("lngenmAERateUpliftState", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmAERateUpliftState);
            }

            public spxSelectEmployeePensionFundByPensionFundAndUpliftStateRow NewspxSelectEmployeePensionFundByPensionFundAndUpliftStateRow() { return ((spxSelectEmployeePensionFundByPensionFundAndUpliftStateRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new spxSelectEmployeePensionFundByPensionFundAndUpliftStateRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(spxSelectEmployeePensionFundByPensionFundAndUpliftStateRow); }
        }

        public partial class spxSelectEmployeePensionFundByPensionFundAndUpliftStateRow : global::System.Data.DataRow {
            private spxSelectEmployeePensionFundByPensionFundAndUpliftStateDataTable tablespxSelectEmployeePensionFundByPensionFundAndUpliftState;

            internal spxSelectEmployeePensionFundByPensionFundAndUpliftStateRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablespxSelectEmployeePensionFundByPensionFundAndUpliftState = ((spxSelectEmployeePensionFundByPensionFundAndUpliftStateDataTable)(this.Table)); }

            public string strName {
                get {
                    try { return ((string)(this[this.tablespxSelectEmployeePensionFundByPensionFundAndUpliftState.strNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strName' in table 'spxSelectEmployeePensionFundByPensionFundAndUpliftState' is DBNull.", e); }
                }
                set { this[this.tablespxSelectEmployeePensionFundByPensionFundAndUpliftState.strNameColumn] = value; }
            }

            public double dblEePercent {
                get {
                    try { return ((double)(this[this.tablespxSelectEmployeePensionFundByPensionFundAndUpliftState.dblEePercentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblEePercent' in table 'spxSelectEmployeePensionFundByPensionFundAndUpliftState' is DBNull.", e); }
                }
                set { this[this.tablespxSelectEmployeePensionFundByPensionFundAndUpliftState.dblEePercentColumn] = value; }
            }

            public double dblErPercent {
                get {
                    try { return ((double)(this[this.tablespxSelectEmployeePensionFundByPensionFundAndUpliftState.dblErPercentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblErPercent' in table 'spxSelectEmployeePensionFundByPensionFundAndUpliftState' is DBNull.", e); }
                }
                set { this[this.tablespxSelectEmployeePensionFundByPensionFundAndUpliftState.dblErPercentColumn] = value; }
            }

            public double dblMPEE {
                get {
                    try { return ((double)(this[this.tablespxSelectEmployeePensionFundByPensionFundAndUpliftState.dblMPEEColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblMPEE' in table 'spxSelectEmployeePensionFundByPensionFundAndUpliftState' is DBNull.", e); }
                }
                set { this[this.tablespxSelectEmployeePensionFundByPensionFundAndUpliftState.dblMPEEColumn] = value; }
            }

            public double dblMPER {
                get {
                    try { return ((double)(this[this.tablespxSelectEmployeePensionFundByPensionFundAndUpliftState.dblMPERColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblMPER' in table 'spxSelectEmployeePensionFundByPensionFundAndUpliftState' is DBNull.", e); }
                }
                set { this[this.tablespxSelectEmployeePensionFundByPensionFundAndUpliftState.dblMPERColumn] = value; }
            }

            public bool blnAEPension {
                get {
                    try { return ((bool)(this[this.tablespxSelectEmployeePensionFundByPensionFundAndUpliftState.blnAEPensionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnAEPension' in table 'spxSelectEmployeePensionFundByPensionFundAndUpliftState' is DBNull.", e); }
                }
                set { this[this.tablespxSelectEmployeePensionFundByPensionFundAndUpliftState.blnAEPensionColumn] = value; }
            }

            public int lngenmAERateUpliftState {
                get {
                    try { return ((int)(this[this.tablespxSelectEmployeePensionFundByPensionFundAndUpliftState.lngenmAERateUpliftStateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmAERateUpliftState' in table 'spxSelectEmployeePensionFundByPensionFundAndUpliftState' is DBNull.", e); }
                }
                set { this[this.tablespxSelectEmployeePensionFundByPensionFundAndUpliftState.lngenmAERateUpliftStateColumn] = value; }
            }
        }
    }
}
