// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstTeam : global::System.Data.DataSet {
        private tblTeamDataTable tabletblTeam;

        public dstTeam() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblTeamDataTable tblTeam { get { return this.tabletblTeam; } }

        public override global::System.Data.DataSet Clone() {
            dstTeam cln = ((dstTeam)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblTeam = ((tblTeamDataTable)(base.Tables["tblTeam"]));
            if ((this.tabletblTeam != null)) {
                this.tabletblTeam.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstTeam";
            this.tabletblTeam = new tblTeamDataTable();
            base.Tables.Add(this.tabletblTeam);
        }

        public partial class tblTeamDataTable : global::System.Data.TypedTableBase<tblTeamRow> {
            private global::System.Data.DataColumn columnlngPKTeam;
            private global::System.Data.DataColumn columnstrTeamName;

            public tblTeamDataTable() {
                this.TableName = "tblTeam";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKTeamColumn { get { return this.columnlngPKTeam; } }
            public global::System.Data.DataColumn strTeamNameColumn { get { return this.columnstrTeamName; } }

            public int Count { get { return this.Rows.Count; } }

            public tblTeamRow this[int index] { get { return ((tblTeamRow)(this.Rows[index])); } }

            public void AddtblTeamRow(tblTeamRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblTeamDataTable cln = ((tblTeamDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblTeamDataTable(); }

            internal void InitVars() {
                this.columnlngPKTeam = base.Columns["lngPKTeam"];
                this.columnstrTeamName = base.Columns["strTeamName"];
            }

            private void InitClass() {
                this.columnlngPKTeam = new global::System.Data.DataColumn("lngPKTeam", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKTeam);
                this.columnstrTeamName = new global::System.Data.DataColumn("strTeamName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrTeamName);
            }

            public tblTeamRow NewtblTeamRow() { return ((tblTeamRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblTeamRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblTeamRow); }
        }

        public partial class tblTeamRow : global::System.Data.DataRow {
            private tblTeamDataTable tabletblTeam;

            internal tblTeamRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblTeam = ((tblTeamDataTable)(this.Table)); }

            public int lngPKTeam {
                get {
                    try { return ((int)(this[this.tabletblTeam.lngPKTeamColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKTeam' in table 'tblTeam' is DBNull.", e); }
                }
                set { this[this.tabletblTeam.lngPKTeamColumn] = value; }
            }

            public string strTeamName {
                get {
                    try { return ((string)(this[this.tabletblTeam.strTeamNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strTeamName' in table 'tblTeam' is DBNull.", e); }
                }
                set { this[this.tabletblTeam.strTeamNameColumn] = value; }
            }
        }
    }
}
