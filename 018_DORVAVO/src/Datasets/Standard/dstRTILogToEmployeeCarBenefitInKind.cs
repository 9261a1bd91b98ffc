// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstRTILogToEmployeeCarBenefitInKind : global::System.Data.DataSet {
        private tblRTILogToEmployeeCarBenefitInKindDataTable tabletblRTILogToEmployeeCarBenefitInKind;

        public dstRTILogToEmployeeCarBenefitInKind() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblRTILogToEmployeeCarBenefitInKindDataTable tblRTILogToEmployeeCarBenefitInKind { get { return this.tabletblRTILogToEmployeeCarBenefitInKind; } }

        public override global::System.Data.DataSet Clone() {
            dstRTILogToEmployeeCarBenefitInKind cln = ((dstRTILogToEmployeeCarBenefitInKind)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblRTILogToEmployeeCarBenefitInKind = ((tblRTILogToEmployeeCarBenefitInKindDataTable)(base.Tables["tblRTILogToEmployeeCarBenefitInKind"]));
            if ((this.tabletblRTILogToEmployeeCarBenefitInKind != null)) {
                this.tabletblRTILogToEmployeeCarBenefitInKind.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstRTILogToEmployeeCarBenefitInKind";
            this.tabletblRTILogToEmployeeCarBenefitInKind = new tblRTILogToEmployeeCarBenefitInKindDataTable();
            base.Tables.Add(this.tabletblRTILogToEmployeeCarBenefitInKind);
        }

        public partial class tblRTILogToEmployeeCarBenefitInKindDataTable : global::System.Data.TypedTableBase<tblRTILogToEmployeeCarBenefitInKindRow> {
            private global::System.Data.DataColumn columnlngPKRTILogToEmployeeCarBenefitInKind;
            private global::System.Data.DataColumn columnlngFKRTILog;
            private global::System.Data.DataColumn columnlngFKEmployeeCarBenefitInKind;
            private global::System.Data.DataColumn columnstrCheckSum;
            private global::System.Data.DataColumn columnlngFKPayCarBenefitInKind;

            public tblRTILogToEmployeeCarBenefitInKindDataTable() {
                this.TableName = "tblRTILogToEmployeeCarBenefitInKind";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKRTILogToEmployeeCarBenefitInKindColumn { get { return this.columnlngPKRTILogToEmployeeCarBenefitInKind; } }
            public global::System.Data.DataColumn lngFKRTILogColumn { get { return this.columnlngFKRTILog; } }
            public global::System.Data.DataColumn lngFKEmployeeCarBenefitInKindColumn { get { return this.columnlngFKEmployeeCarBenefitInKind; } }
            public global::System.Data.DataColumn strCheckSumColumn { get { return this.columnstrCheckSum; } }
            public global::System.Data.DataColumn lngFKPayCarBenefitInKindColumn { get { return this.columnlngFKPayCarBenefitInKind; } }

            public int Count { get { return this.Rows.Count; } }

            public tblRTILogToEmployeeCarBenefitInKindRow this[int index] { get { return ((tblRTILogToEmployeeCarBenefitInKindRow)(this.Rows[index])); } }

            public void AddtblRTILogToEmployeeCarBenefitInKindRow(tblRTILogToEmployeeCarBenefitInKindRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblRTILogToEmployeeCarBenefitInKindDataTable cln = ((tblRTILogToEmployeeCarBenefitInKindDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblRTILogToEmployeeCarBenefitInKindDataTable(); }

            internal void InitVars() {
                this.columnlngPKRTILogToEmployeeCarBenefitInKind = base.Columns["lngPKRTILogToEmployeeCarBenefitInKind"];
                this.columnlngFKRTILog = base.Columns["lngFKRTILog"];
                this.columnlngFKEmployeeCarBenefitInKind = base.Columns["lngFKEmployeeCarBenefitInKind"];
                this.columnstrCheckSum = base.Columns["strCheckSum"];
                this.columnlngFKPayCarBenefitInKind = base.Columns["lngFKPayCarBenefitInKind"];
            }

            private void InitClass() {
                this.columnlngPKRTILogToEmployeeCarBenefitInKind = new global::System.Data.DataColumn("lngPKRTILogToEmployeeCarBenefitInKind", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKRTILogToEmployeeCarBenefitInKind);
                this.columnlngFKRTILog = new global::System.Data.DataColumn("lngFKRTILog", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKRTILog);
                this.columnlngFKEmployeeCarBenefitInKind = new global::System.Data.DataColumn("lngFKEmployeeCarBenefitInKind", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmployeeCarBenefitInKind);
                this.columnstrCheckSum = new global::System.Data.DataColumn("strCheckSum", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCheckSum);
                this.columnlngFKPayCarBenefitInKind = new global::System.Data.DataColumn("lngFKPayCarBenefitInKind", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPayCarBenefitInKind);
            }

            public tblRTILogToEmployeeCarBenefitInKindRow NewtblRTILogToEmployeeCarBenefitInKindRow() { return ((tblRTILogToEmployeeCarBenefitInKindRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblRTILogToEmployeeCarBenefitInKindRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblRTILogToEmployeeCarBenefitInKindRow); }
        }

        public partial class tblRTILogToEmployeeCarBenefitInKindRow : global::System.Data.DataRow {
            private tblRTILogToEmployeeCarBenefitInKindDataTable tabletblRTILogToEmployeeCarBenefitInKind;

            internal tblRTILogToEmployeeCarBenefitInKindRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblRTILogToEmployeeCarBenefitInKind = ((tblRTILogToEmployeeCarBenefitInKindDataTable)(this.Table)); }

            public int lngPKRTILogToEmployeeCarBenefitInKind {
                get {
                    try { return ((int)(this[this.tabletblRTILogToEmployeeCarBenefitInKind.lngPKRTILogToEmployeeCarBenefitInKindColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKRTILogToEmployeeCarBenefitInKind' in table 'tblRTILogToEmployeeCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblRTILogToEmployeeCarBenefitInKind.lngPKRTILogToEmployeeCarBenefitInKindColumn] = value; }
            }

            public int lngFKRTILog {
                get {
                    try { return ((int)(this[this.tabletblRTILogToEmployeeCarBenefitInKind.lngFKRTILogColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKRTILog' in table 'tblRTILogToEmployeeCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblRTILogToEmployeeCarBenefitInKind.lngFKRTILogColumn] = value; }
            }

            public int lngFKEmployeeCarBenefitInKind {
                get {
                    try { return ((int)(this[this.tabletblRTILogToEmployeeCarBenefitInKind.lngFKEmployeeCarBenefitInKindColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployeeCarBenefitInKind' in table 'tblRTILogToEmployeeCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblRTILogToEmployeeCarBenefitInKind.lngFKEmployeeCarBenefitInKindColumn] = value; }
            }

            public string strCheckSum {
                get {
                    try { return ((string)(this[this.tabletblRTILogToEmployeeCarBenefitInKind.strCheckSumColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCheckSum' in table 'tblRTILogToEmployeeCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblRTILogToEmployeeCarBenefitInKind.strCheckSumColumn] = value; }
            }

            public int lngFKPayCarBenefitInKind {
                get {
                    try { return ((int)(this[this.tabletblRTILogToEmployeeCarBenefitInKind.lngFKPayCarBenefitInKindColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPayCarBenefitInKind' in table 'tblRTILogToEmployeeCarBenefitInKind' is DBNull.", e); }
                }
                set { this[this.tabletblRTILogToEmployeeCarBenefitInKind.lngFKPayCarBenefitInKindColumn] = value; }
            }
        }
    }
}
