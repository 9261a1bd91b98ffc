// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstRTIDetails : global::System.Data.DataSet {
        private tblRTIDetailsDataTable tabletblRTIDetails;

        public dstRTIDetails() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblRTIDetailsDataTable tblRTIDetails { get { return this.tabletblRTIDetails; } }

        public override global::System.Data.DataSet Clone() {
            dstRTIDetails cln = ((dstRTIDetails)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblRTIDetails = ((tblRTIDetailsDataTable)(base.Tables["tblRTIDetails"]));
            if ((this.tabletblRTIDetails != null)) {
                this.tabletblRTIDetails.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstRTIDetails";
            this.tabletblRTIDetails = new tblRTIDetailsDataTable();
            base.Tables.Add(this.tabletblRTIDetails);
        }

        public partial class tblRTIDetailsDataTable : global::System.Data.TypedTableBase<tblRTIDetailsRow> {
            private global::System.Data.DataColumn columnlngPKRTIDetails;
            private global::System.Data.DataColumn columnlngFKRTILog;
            private global::System.Data.DataColumn columnstrCompanyNames;

            public tblRTIDetailsDataTable() {
                this.TableName = "tblRTIDetails";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKRTIDetailsColumn { get { return this.columnlngPKRTIDetails; } }
            public global::System.Data.DataColumn lngFKRTILogColumn { get { return this.columnlngFKRTILog; } }
            public global::System.Data.DataColumn strCompanyNamesColumn { get { return this.columnstrCompanyNames; } }

            public int Count { get { return this.Rows.Count; } }

            public tblRTIDetailsRow this[int index] { get { return ((tblRTIDetailsRow)(this.Rows[index])); } }

            public void AddtblRTIDetailsRow(tblRTIDetailsRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblRTIDetailsDataTable cln = ((tblRTIDetailsDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblRTIDetailsDataTable(); }

            internal void InitVars() {
                this.columnlngPKRTIDetails = base.Columns["lngPKRTIDetails"];
                this.columnlngFKRTILog = base.Columns["lngFKRTILog"];
                this.columnstrCompanyNames = base.Columns["strCompanyNames"];
            }

            private void InitClass() {
                this.columnlngPKRTIDetails = new global::System.Data.DataColumn("lngPKRTIDetails", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKRTIDetails);
                this.columnlngFKRTILog = new global::System.Data.DataColumn("lngFKRTILog", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKRTILog);
                this.columnstrCompanyNames = new global::System.Data.DataColumn("strCompanyNames", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompanyNames);
            }

            public tblRTIDetailsRow NewtblRTIDetailsRow() { return ((tblRTIDetailsRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblRTIDetailsRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblRTIDetailsRow); }
        }

        public partial class tblRTIDetailsRow : global::System.Data.DataRow {
            private tblRTIDetailsDataTable tabletblRTIDetails;

            internal tblRTIDetailsRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblRTIDetails = ((tblRTIDetailsDataTable)(this.Table)); }

            public int lngPKRTIDetails {
                get {
                    try { return ((int)(this[this.tabletblRTIDetails.lngPKRTIDetailsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKRTIDetails' in table 'tblRTIDetails' is DBNull.", e); }
                }
                set { this[this.tabletblRTIDetails.lngPKRTIDetailsColumn] = value; }
            }

            public int lngFKRTILog {
                get {
                    try { return ((int)(this[this.tabletblRTIDetails.lngFKRTILogColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKRTILog' in table 'tblRTIDetails' is DBNull.", e); }
                }
                set { this[this.tabletblRTIDetails.lngFKRTILogColumn] = value; }
            }

            public string strCompanyNames {
                get {
                    try { return ((string)(this[this.tabletblRTIDetails.strCompanyNamesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompanyNames' in table 'tblRTIDetails' is DBNull.", e); }
                }
                set { this[this.tabletblRTIDetails.strCompanyNamesColumn] = value; }
            }
        }
    }
}
