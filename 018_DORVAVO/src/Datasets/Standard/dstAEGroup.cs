// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstAEGroup : global::System.Data.DataSet {
        private tblAEGroupDataTable tabletblAEGroup;

        public dstAEGroup() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblAEGroupDataTable tblAEGroup { get { return this.tabletblAEGroup; } }

        public override global::System.Data.DataSet Clone() {
            dstAEGroup cln = ((dstAEGroup)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblAEGroup = ((tblAEGroupDataTable)(base.Tables["tblAEGroup"]));
            if ((this.tabletblAEGroup != null)) {
                this.tabletblAEGroup.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstAEGroup";
            this.tabletblAEGroup = new tblAEGroupDataTable();
            base.Tables.Add(this.tabletblAEGroup);
        }

        public partial class tblAEGroupDataTable : global::System.Data.TypedTableBase<tblAEGroupRow> {
            private global::System.Data.DataColumn columnlngPKAEGroup;
            private global::System.Data.DataColumn columnstrAEGroup;
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columnstrNestGroupReference;
            private global::System.Data.DataColumn columnlngWPKAEGroup;
            private global::System.Data.DataColumn columnlngWFKCompany;
            private global::System.Data.DataColumn columnlngenmPortalStatus;

            public tblAEGroupDataTable() {
                this.TableName = "tblAEGroup";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKAEGroupColumn { get { return this.columnlngPKAEGroup; } }
            public global::System.Data.DataColumn strAEGroupColumn { get { return this.columnstrAEGroup; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn strNestGroupReferenceColumn { get { return this.columnstrNestGroupReference; } }
            public global::System.Data.DataColumn lngWPKAEGroupColumn { get { return this.columnlngWPKAEGroup; } }
            public global::System.Data.DataColumn lngWFKCompanyColumn { get { return this.columnlngWFKCompany; } }
            public global::System.Data.DataColumn lngenmPortalStatusColumn { get { return this.columnlngenmPortalStatus; } }

            public int Count { get { return this.Rows.Count; } }

            public tblAEGroupRow this[int index] { get { return ((tblAEGroupRow)(this.Rows[index])); } }

            public void AddtblAEGroupRow(tblAEGroupRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblAEGroupDataTable cln = ((tblAEGroupDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblAEGroupDataTable(); }

            internal void InitVars() {
                this.columnlngPKAEGroup = base.Columns["lngPKAEGroup"];
                this.columnstrAEGroup = base.Columns["strAEGroup"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnstrNestGroupReference = base.Columns["strNestGroupReference"];
                this.columnlngWPKAEGroup = base.Columns["lngWPKAEGroup"];
                this.columnlngWFKCompany = base.Columns["lngWFKCompany"];
                this.columnlngenmPortalStatus = base.Columns["lngenmPortalStatus"];
            }

            private void InitClass() {
                this.columnlngPKAEGroup = new global::System.Data.DataColumn("lngPKAEGroup", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKAEGroup);
                this.columnstrAEGroup = new global::System.Data.DataColumn("strAEGroup", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAEGroup);
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columnstrNestGroupReference = new global::System.Data.DataColumn("strNestGroupReference", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrNestGroupReference);
                this.columnlngWPKAEGroup = new global::System.Data.DataColumn("lngWPKAEGroup", typeof(long), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngWPKAEGroup);
                this.columnlngWFKCompany = new global::System.Data.DataColumn("lngWFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngWFKCompany);
                this.columnlngenmPortalStatus = new global::System.Data.DataColumn("lngenmPortalStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmPortalStatus);
            }

            public tblAEGroupRow NewtblAEGroupRow() { return ((tblAEGroupRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblAEGroupRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblAEGroupRow); }
        }

        public partial class tblAEGroupRow : global::System.Data.DataRow {
            private tblAEGroupDataTable tabletblAEGroup;

            internal tblAEGroupRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblAEGroup = ((tblAEGroupDataTable)(this.Table)); }

            public int lngPKAEGroup {
                get {
                    try { return ((int)(this[this.tabletblAEGroup.lngPKAEGroupColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKAEGroup' in table 'tblAEGroup' is DBNull.", e); }
                }
                set { this[this.tabletblAEGroup.lngPKAEGroupColumn] = value; }
            }

            public string strAEGroup {
                get {
                    try { return ((string)(this[this.tabletblAEGroup.strAEGroupColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAEGroup' in table 'tblAEGroup' is DBNull.", e); }
                }
                set { this[this.tabletblAEGroup.strAEGroupColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblAEGroup.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblAEGroup' is DBNull.", e); }
                }
                set { this[this.tabletblAEGroup.lngFKCompanyColumn] = value; }
            }

            public string strNestGroupReference {
                get {
                    try { return ((string)(this[this.tabletblAEGroup.strNestGroupReferenceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNestGroupReference' in table 'tblAEGroup' is DBNull.", e); }
                }
                set { this[this.tabletblAEGroup.strNestGroupReferenceColumn] = value; }
            }

            public long lngWPKAEGroup {
                get {
                    try { return ((long)(this[this.tabletblAEGroup.lngWPKAEGroupColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWPKAEGroup' in table 'tblAEGroup' is DBNull.", e); }
                }
                set { this[this.tabletblAEGroup.lngWPKAEGroupColumn] = value; }
            }

            public int lngWFKCompany {
                get {
                    try { return ((int)(this[this.tabletblAEGroup.lngWFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWFKCompany' in table 'tblAEGroup' is DBNull.", e); }
                }
                set { this[this.tabletblAEGroup.lngWFKCompanyColumn] = value; }
            }

            public int lngenmPortalStatus {
                get {
                    try { return ((int)(this[this.tabletblAEGroup.lngenmPortalStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmPortalStatus' in table 'tblAEGroup' is DBNull.", e); }
                }
                set { this[this.tabletblAEGroup.lngenmPortalStatusColumn] = value; }
            }
        }
    }
}
