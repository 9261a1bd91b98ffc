// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstPlannedResource : global::System.Data.DataSet {
        private tblPlannedResourceDataTable tabletblPlannedResource;

        public dstPlannedResource() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblPlannedResourceDataTable tblPlannedResource { get { return this.tabletblPlannedResource; } }

        public override global::System.Data.DataSet Clone() {
            dstPlannedResource cln = ((dstPlannedResource)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblPlannedResource = ((tblPlannedResourceDataTable)(base.Tables["tblPlannedResource"]));
            if ((this.tabletblPlannedResource != null)) {
                this.tabletblPlannedResource.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstPlannedResource";
            this.tabletblPlannedResource = new tblPlannedResourceDataTable();
            base.Tables.Add(this.tabletblPlannedResource);
        }

        public partial class tblPlannedResourceDataTable : global::System.Data.TypedTableBase<tblPlannedResourceRow> {
            private global::System.Data.DataColumn columnlngPKPlannedResource;
            private global::System.Data.DataColumn columndtmActivityDate;
            private global::System.Data.DataColumn columnlngenmAbsenceType;
            private global::System.Data.DataColumn columnlngFKUser;

            public tblPlannedResourceDataTable() {
                this.TableName = "tblPlannedResource";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPlannedResourceColumn { get { return this.columnlngPKPlannedResource; } }
            public global::System.Data.DataColumn dtmActivityDateColumn { get { return this.columndtmActivityDate; } }
            public global::System.Data.DataColumn lngenmAbsenceTypeColumn { get { return this.columnlngenmAbsenceType; } }
            public global::System.Data.DataColumn lngFKUserColumn { get { return this.columnlngFKUser; } }

            public int Count { get { return this.Rows.Count; } }

            public tblPlannedResourceRow this[int index] { get { return ((tblPlannedResourceRow)(this.Rows[index])); } }

            public void AddtblPlannedResourceRow(tblPlannedResourceRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPlannedResourceDataTable cln = ((tblPlannedResourceDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPlannedResourceDataTable(); }

            internal void InitVars() {
                this.columnlngPKPlannedResource = base.Columns["lngPKPlannedResource"];
                this.columndtmActivityDate = base.Columns["dtmActivityDate"];
                this.columnlngenmAbsenceType = base.Columns["lngenmAbsenceType"];
                this.columnlngFKUser = base.Columns["lngFKUser"];
            }

            private void InitClass() {
                this.columnlngPKPlannedResource = new global::System.Data.DataColumn("lngPKPlannedResource", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPlannedResource);
                this.columndtmActivityDate = new global::System.Data.DataColumn("dtmActivityDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmActivityDate);
                this.columnlngenmAbsenceType = new global::System.Data.DataColumn("lngenmAbsenceType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmAbsenceType);
                this.columnlngFKUser = new global::System.Data.DataColumn("lngFKUser", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKUser);
            }

            public tblPlannedResourceRow NewtblPlannedResourceRow() { return ((tblPlannedResourceRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPlannedResourceRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPlannedResourceRow); }
        }

        public partial class tblPlannedResourceRow : global::System.Data.DataRow {
            private tblPlannedResourceDataTable tabletblPlannedResource;

            internal tblPlannedResourceRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPlannedResource = ((tblPlannedResourceDataTable)(this.Table)); }

            public int lngPKPlannedResource {
                get {
                    try { return ((int)(this[this.tabletblPlannedResource.lngPKPlannedResourceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPlannedResource' in table 'tblPlannedResource' is DBNull.", e); }
                }
                set { this[this.tabletblPlannedResource.lngPKPlannedResourceColumn] = value; }
            }

            public global::System.DateTime dtmActivityDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPlannedResource.dtmActivityDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmActivityDate' in table 'tblPlannedResource' is DBNull.", e); }
                }
                set { this[this.tabletblPlannedResource.dtmActivityDateColumn] = value; }
            }

            public int lngenmAbsenceType {
                get {
                    try { return ((int)(this[this.tabletblPlannedResource.lngenmAbsenceTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmAbsenceType' in table 'tblPlannedResource' is DBNull.", e); }
                }
                set { this[this.tabletblPlannedResource.lngenmAbsenceTypeColumn] = value; }
            }

            public int lngFKUser {
                get {
                    try { return ((int)(this[this.tabletblPlannedResource.lngFKUserColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKUser' in table 'tblPlannedResource' is DBNull.", e); }
                }
                set { this[this.tabletblPlannedResource.lngFKUserColumn] = value; }
            }
        }
    }
}
