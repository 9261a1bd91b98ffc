// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstRole : global::System.Data.DataSet {
        private tblRoleDataTable tabletblRole;

        public dstRole() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblRoleDataTable tblRole { get { return this.tabletblRole; } }

        public override global::System.Data.DataSet Clone() {
            dstRole cln = ((dstRole)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblRole = ((tblRoleDataTable)(base.Tables["tblRole"]));
            if ((this.tabletblRole != null)) {
                this.tabletblRole.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstRole";
            this.tabletblRole = new tblRoleDataTable();
            base.Tables.Add(this.tabletblRole);
        }

        public partial class tblRoleDataTable : global::System.Data.TypedTableBase<tblRoleRow> {
            private global::System.Data.DataColumn columnlngPKRole;
            private global::System.Data.DataColumn columnstrRole;
            private global::System.Data.DataColumn columnlngenmInvoicingPermissions;
            private global::System.Data.DataColumn columnblnDeletable;

            public tblRoleDataTable() {
                this.TableName = "tblRole";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKRoleColumn { get { return this.columnlngPKRole; } }
            public global::System.Data.DataColumn strRoleColumn { get { return this.columnstrRole; } }
            public global::System.Data.DataColumn lngenmInvoicingPermissionsColumn { get { return this.columnlngenmInvoicingPermissions; } }
            public global::System.Data.DataColumn blnDeletableColumn { get { return this.columnblnDeletable; } }

            public int Count { get { return this.Rows.Count; } }

            public tblRoleRow this[int index] { get { return ((tblRoleRow)(this.Rows[index])); } }

            public void AddtblRoleRow(tblRoleRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblRoleDataTable cln = ((tblRoleDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblRoleDataTable(); }

            internal void InitVars() {
                this.columnlngPKRole = base.Columns["lngPKRole"];
                this.columnstrRole = base.Columns["strRole"];
                this.columnlngenmInvoicingPermissions = base.Columns["lngenmInvoicingPermissions"];
                this.columnblnDeletable = base.Columns["blnDeletable"];
            }

            private void InitClass() {
                this.columnlngPKRole = new global::System.Data.DataColumn("lngPKRole", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKRole);
                this.columnstrRole = new global::System.Data.DataColumn("strRole", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrRole);
                this.columnlngenmInvoicingPermissions = new global::System.Data.DataColumn("lngenmInvoicingPermissions", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmInvoicingPermissions);
                this.columnblnDeletable = new global::System.Data.DataColumn("blnDeletable", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnDeletable);
            }

            public tblRoleRow NewtblRoleRow() { return ((tblRoleRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblRoleRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblRoleRow); }
        }

        public partial class tblRoleRow : global::System.Data.DataRow {
            private tblRoleDataTable tabletblRole;

            internal tblRoleRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblRole = ((tblRoleDataTable)(this.Table)); }

            public int lngPKRole {
                get {
                    try { return ((int)(this[this.tabletblRole.lngPKRoleColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKRole' in table 'tblRole' is DBNull.", e); }
                }
                set { this[this.tabletblRole.lngPKRoleColumn] = value; }
            }

            public string strRole {
                get {
                    try { return ((string)(this[this.tabletblRole.strRoleColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strRole' in table 'tblRole' is DBNull.", e); }
                }
                set { this[this.tabletblRole.strRoleColumn] = value; }
            }

            public int lngenmInvoicingPermissions {
                get {
                    try { return ((int)(this[this.tabletblRole.lngenmInvoicingPermissionsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmInvoicingPermissions' in table 'tblRole' is DBNull.", e); }
                }
                set { this[this.tabletblRole.lngenmInvoicingPermissionsColumn] = value; }
            }

            public bool blnDeletable {
                get {
                    try { return ((bool)(this[this.tabletblRole.blnDeletableColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnDeletable' in table 'tblRole' is DBNull.", e); }
                }
                set { this[this.tabletblRole.blnDeletableColumn] = value; }
            }
        }
    }
}
