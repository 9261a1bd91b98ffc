// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstUserTeam : global::System.Data.DataSet {
        private tblUserTeamDataTable tabletblUserTeam;

        public dstUserTeam() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblUserTeamDataTable tblUserTeam { get { return this.tabletblUserTeam; } }

        public override global::System.Data.DataSet Clone() {
            dstUserTeam cln = ((dstUserTeam)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblUserTeam = ((tblUserTeamDataTable)(base.Tables["tblUserTeam"]));
            if ((this.tabletblUserTeam != null)) {
                this.tabletblUserTeam.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstUserTeam";
            this.tabletblUserTeam = new tblUserTeamDataTable();
            base.Tables.Add(this.tabletblUserTeam);
        }

        public partial class tblUserTeamDataTable : global::System.Data.TypedTableBase<tblUserTeamRow> {
            private global::System.Data.DataColumn columnlngPKUserTeam;
            private global::System.Data.DataColumn columnlngFKUser;
            private global::System.Data.DataColumn columnlngFKTeam;

            public tblUserTeamDataTable() {
                this.TableName = "tblUserTeam";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKUserTeamColumn { get { return this.columnlngPKUserTeam; } }
            public global::System.Data.DataColumn lngFKUserColumn { get { return this.columnlngFKUser; } }
            public global::System.Data.DataColumn lngFKTeamColumn { get { return this.columnlngFKTeam; } }

            public int Count { get { return this.Rows.Count; } }

            public tblUserTeamRow this[int index] { get { return ((tblUserTeamRow)(this.Rows[index])); } }

            public void AddtblUserTeamRow(tblUserTeamRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblUserTeamDataTable cln = ((tblUserTeamDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblUserTeamDataTable(); }

            internal void InitVars() {
                this.columnlngPKUserTeam = base.Columns["lngPKUserTeam"];
                this.columnlngFKUser = base.Columns["lngFKUser"];
                this.columnlngFKTeam = base.Columns["lngFKTeam"];
            }

            private void InitClass() {
                this.columnlngPKUserTeam = new global::System.Data.DataColumn("lngPKUserTeam", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKUserTeam);
                this.columnlngFKUser = new global::System.Data.DataColumn("lngFKUser", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKUser);
                this.columnlngFKTeam = new global::System.Data.DataColumn("lngFKTeam", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKTeam);
            }

            public tblUserTeamRow NewtblUserTeamRow() { return ((tblUserTeamRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblUserTeamRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblUserTeamRow); }
        }

        public partial class tblUserTeamRow : global::System.Data.DataRow {
            private tblUserTeamDataTable tabletblUserTeam;

            internal tblUserTeamRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblUserTeam = ((tblUserTeamDataTable)(this.Table)); }

            public int lngPKUserTeam {
                get {
                    try { return ((int)(this[this.tabletblUserTeam.lngPKUserTeamColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKUserTeam' in table 'tblUserTeam' is DBNull.", e); }
                }
                set { this[this.tabletblUserTeam.lngPKUserTeamColumn] = value; }
            }

            public int lngFKUser {
                get {
                    try { return ((int)(this[this.tabletblUserTeam.lngFKUserColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKUser' in table 'tblUserTeam' is DBNull.", e); }
                }
                set { this[this.tabletblUserTeam.lngFKUserColumn] = value; }
            }

            public int lngFKTeam {
                get {
                    try { return ((int)(this[this.tabletblUserTeam.lngFKTeamColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKTeam' in table 'tblUserTeam' is DBNull.", e); }
                }
                set { this[this.tabletblUserTeam.lngFKTeamColumn] = value; }
            }
        }
    }
}
