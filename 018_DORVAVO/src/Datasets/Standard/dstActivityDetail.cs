// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstActivityDetail : global::System.Data.DataSet {
        private tblActivityDetailDataTable tabletblActivityDetail;

        public dstActivityDetail() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblActivityDetailDataTable tblActivityDetail { get { return this.tabletblActivityDetail; } }

        public override global::System.Data.DataSet Clone() {
            dstActivityDetail cln = ((dstActivityDetail)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblActivityDetail = ((tblActivityDetailDataTable)(base.Tables["tblActivityDetail"]));
            if ((this.tabletblActivityDetail != null)) {
                this.tabletblActivityDetail.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstActivityDetail";
            this.tabletblActivityDetail = new tblActivityDetailDataTable();
            base.Tables.Add(this.tabletblActivityDetail);
        }

        public partial class tblActivityDetailDataTable : global::System.Data.TypedTableBase<tblActivityDetailRow> {
            private global::System.Data.DataColumn columnlngPKActivityDetail;
            private global::System.Data.DataColumn columnlngFKActivity;
            private global::System.Data.DataColumn columnlngFKAssignedTo;
            private global::System.Data.DataColumn columndtmStart;
            private global::System.Data.DataColumn columndtmEnd;
            private global::System.Data.DataColumn columndtmCreated;
            private global::System.Data.DataColumn columnlngenmProgress;

            public tblActivityDetailDataTable() {
                this.TableName = "tblActivityDetail";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKActivityDetailColumn { get { return this.columnlngPKActivityDetail; } }
            public global::System.Data.DataColumn lngFKActivityColumn { get { return this.columnlngFKActivity; } }
            public global::System.Data.DataColumn lngFKAssignedToColumn { get { return this.columnlngFKAssignedTo; } }
            public global::System.Data.DataColumn dtmStartColumn { get { return this.columndtmStart; } }
            public global::System.Data.DataColumn dtmEndColumn { get { return this.columndtmEnd; } }
            public global::System.Data.DataColumn dtmCreatedColumn { get { return this.columndtmCreated; } }
            public global::System.Data.DataColumn lngenmProgressColumn { get { return this.columnlngenmProgress; } }

            public int Count { get { return this.Rows.Count; } }

            public tblActivityDetailRow this[int index] { get { return ((tblActivityDetailRow)(this.Rows[index])); } }

            public void AddtblActivityDetailRow(tblActivityDetailRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblActivityDetailDataTable cln = ((tblActivityDetailDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblActivityDetailDataTable(); }

            internal void InitVars() {
                this.columnlngPKActivityDetail = base.Columns["lngPKActivityDetail"];
                this.columnlngFKActivity = base.Columns["lngFKActivity"];
                this.columnlngFKAssignedTo = base.Columns["lngFKAssignedTo"];
                this.columndtmStart = base.Columns["dtmStart"];
                this.columndtmEnd = base.Columns["dtmEnd"];
                this.columndtmCreated = base.Columns["dtmCreated"];
                this.columnlngenmProgress = base.Columns["lngenmProgress"];
            }

            private void InitClass() {
                this.columnlngPKActivityDetail = new global::System.Data.DataColumn("lngPKActivityDetail", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKActivityDetail);
                this.columnlngFKActivity = new global::System.Data.DataColumn("lngFKActivity", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKActivity);
                this.columnlngFKAssignedTo = new global::System.Data.DataColumn("lngFKAssignedTo", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKAssignedTo);
                this.columndtmStart = new global::System.Data.DataColumn("dtmStart", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmStart);
                this.columndtmEnd = new global::System.Data.DataColumn("dtmEnd", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmEnd);
                this.columndtmCreated = new global::System.Data.DataColumn("dtmCreated", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmCreated);
                this.columnlngenmProgress = new global::System.Data.DataColumn("lngenmProgress", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmProgress);
            }

            public tblActivityDetailRow NewtblActivityDetailRow() { return ((tblActivityDetailRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblActivityDetailRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblActivityDetailRow); }
        }

        public partial class tblActivityDetailRow : global::System.Data.DataRow {
            private tblActivityDetailDataTable tabletblActivityDetail;

            internal tblActivityDetailRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblActivityDetail = ((tblActivityDetailDataTable)(this.Table)); }

            public int lngPKActivityDetail {
                get {
                    try { return ((int)(this[this.tabletblActivityDetail.lngPKActivityDetailColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKActivityDetail' in table 'tblActivityDetail' is DBNull.", e); }
                }
                set { this[this.tabletblActivityDetail.lngPKActivityDetailColumn] = value; }
            }

            public int lngFKActivity {
                get {
                    try { return ((int)(this[this.tabletblActivityDetail.lngFKActivityColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKActivity' in table 'tblActivityDetail' is DBNull.", e); }
                }
                set { this[this.tabletblActivityDetail.lngFKActivityColumn] = value; }
            }

            public int lngFKAssignedTo {
                get {
                    try { return ((int)(this[this.tabletblActivityDetail.lngFKAssignedToColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKAssignedTo' in table 'tblActivityDetail' is DBNull.", e); }
                }
                set { this[this.tabletblActivityDetail.lngFKAssignedToColumn] = value; }
            }

            public global::System.DateTime dtmStart {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblActivityDetail.dtmStartColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmStart' in table 'tblActivityDetail' is DBNull.", e); }
                }
                set { this[this.tabletblActivityDetail.dtmStartColumn] = value; }
            }

            public global::System.DateTime dtmEnd {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblActivityDetail.dtmEndColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmEnd' in table 'tblActivityDetail' is DBNull.", e); }
                }
                set { this[this.tabletblActivityDetail.dtmEndColumn] = value; }
            }

            public global::System.DateTime dtmCreated {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblActivityDetail.dtmCreatedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmCreated' in table 'tblActivityDetail' is DBNull.", e); }
                }
                set { this[this.tabletblActivityDetail.dtmCreatedColumn] = value; }
            }

            public int lngenmProgress {
                get {
                    try { return ((int)(this[this.tabletblActivityDetail.lngenmProgressColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmProgress' in table 'tblActivityDetail' is DBNull.", e); }
                }
                set { this[this.tabletblActivityDetail.lngenmProgressColumn] = value; }
            }
        }
    }
}
