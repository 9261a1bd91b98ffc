// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstContactType : global::System.Data.DataSet {
        private tblContactTypeDataTable tabletblContactType;

        public dstContactType() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblContactTypeDataTable tblContactType { get { return this.tabletblContactType; } }

        public override global::System.Data.DataSet Clone() {
            dstContactType cln = ((dstContactType)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblContactType = ((tblContactTypeDataTable)(base.Tables["tblContactType"]));
            if ((this.tabletblContactType != null)) {
                this.tabletblContactType.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstContactType";
            this.tabletblContactType = new tblContactTypeDataTable();
            base.Tables.Add(this.tabletblContactType);
        }

        public partial class tblContactTypeDataTable : global::System.Data.TypedTableBase<tblContactTypeRow> {
            private global::System.Data.DataColumn columnlngPKContactType;
            private global::System.Data.DataColumn columnlngFKContact;
            private global::System.Data.DataColumn columnlngenmContactType;

            public tblContactTypeDataTable() {
                this.TableName = "tblContactType";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKContactTypeColumn { get { return this.columnlngPKContactType; } }
            public global::System.Data.DataColumn lngFKContactColumn { get { return this.columnlngFKContact; } }
            public global::System.Data.DataColumn lngenmContactTypeColumn { get { return this.columnlngenmContactType; } }

            public int Count { get { return this.Rows.Count; } }

            public tblContactTypeRow this[int index] { get { return ((tblContactTypeRow)(this.Rows[index])); } }

            public void AddtblContactTypeRow(tblContactTypeRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblContactTypeDataTable cln = ((tblContactTypeDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblContactTypeDataTable(); }

            internal void InitVars() {
                this.columnlngPKContactType = base.Columns["lngPKContactType"];
                this.columnlngFKContact = base.Columns["lngFKContact"];
                this.columnlngenmContactType = base.Columns["lngenmContactType"];
            }

            private void InitClass() {
                this.columnlngPKContactType = new global::System.Data.DataColumn("lngPKContactType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKContactType);
                this.columnlngFKContact = new global::System.Data.DataColumn("lngFKContact", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKContact);
                this.columnlngenmContactType = new global::System.Data.DataColumn("lngenmContactType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmContactType);
            }

            public tblContactTypeRow NewtblContactTypeRow() { return ((tblContactTypeRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblContactTypeRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblContactTypeRow); }
        }

        public partial class tblContactTypeRow : global::System.Data.DataRow {
            private tblContactTypeDataTable tabletblContactType;

            internal tblContactTypeRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblContactType = ((tblContactTypeDataTable)(this.Table)); }

            public int lngPKContactType {
                get {
                    try { return ((int)(this[this.tabletblContactType.lngPKContactTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKContactType' in table 'tblContactType' is DBNull.", e); }
                }
                set { this[this.tabletblContactType.lngPKContactTypeColumn] = value; }
            }

            public int lngFKContact {
                get {
                    try { return ((int)(this[this.tabletblContactType.lngFKContactColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKContact' in table 'tblContactType' is DBNull.", e); }
                }
                set { this[this.tabletblContactType.lngFKContactColumn] = value; }
            }

            public int lngenmContactType {
                get {
                    try { return ((int)(this[this.tabletblContactType.lngenmContactTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmContactType' in table 'tblContactType' is DBNull.", e); }
                }
                set { this[this.tabletblContactType.lngenmContactTypeColumn] = value; }
            }
        }
    }
}
