// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstPersonalRep : global::System.Data.DataSet {
        private tblPersonalRepDataTable tabletblPersonalRep;

        public dstPersonalRep() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblPersonalRepDataTable tblPersonalRep { get { return this.tabletblPersonalRep; } }

        public override global::System.Data.DataSet Clone() {
            dstPersonalRep cln = ((dstPersonalRep)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblPersonalRep = ((tblPersonalRepDataTable)(base.Tables["tblPersonalRep"]));
            if ((this.tabletblPersonalRep != null)) {
                this.tabletblPersonalRep.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstPersonalRep";
            this.tabletblPersonalRep = new tblPersonalRepDataTable();
            base.Tables.Add(this.tabletblPersonalRep);
        }

        public partial class tblPersonalRepDataTable : global::System.Data.TypedTableBase<tblPersonalRepRow> {
            private global::System.Data.DataColumn columnlngPKPersonalRep;
            private global::System.Data.DataColumn columnlngFKTitlePersonalRep;
            private global::System.Data.DataColumn columnlngFKEmployee;
            private global::System.Data.DataColumn columnstrPersonalRepSurname;
            private global::System.Data.DataColumn columnstrPersonalRepForenames;
            private global::System.Data.DataColumn columnstrPersonalRepAddress1;
            private global::System.Data.DataColumn columnstrPersonalRepAddress2;
            private global::System.Data.DataColumn columnstrPersonalRepAddress3;
            private global::System.Data.DataColumn columnstrPersonalRepAddress4;
            private global::System.Data.DataColumn columnstrPersonalRepPostCode;

            public tblPersonalRepDataTable() {
                this.TableName = "tblPersonalRep";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPersonalRepColumn { get { return this.columnlngPKPersonalRep; } }
            public global::System.Data.DataColumn lngFKTitlePersonalRepColumn { get { return this.columnlngFKTitlePersonalRep; } }
            public global::System.Data.DataColumn lngFKEmployeeColumn { get { return this.columnlngFKEmployee; } }
            public global::System.Data.DataColumn strPersonalRepSurnameColumn { get { return this.columnstrPersonalRepSurname; } }
            public global::System.Data.DataColumn strPersonalRepForenamesColumn { get { return this.columnstrPersonalRepForenames; } }
            public global::System.Data.DataColumn strPersonalRepAddress1Column { get { return this.columnstrPersonalRepAddress1; } }
            public global::System.Data.DataColumn strPersonalRepAddress2Column { get { return this.columnstrPersonalRepAddress2; } }
            public global::System.Data.DataColumn strPersonalRepAddress3Column { get { return this.columnstrPersonalRepAddress3; } }
            public global::System.Data.DataColumn strPersonalRepAddress4Column { get { return this.columnstrPersonalRepAddress4; } }
            public global::System.Data.DataColumn strPersonalRepPostCodeColumn { get { return this.columnstrPersonalRepPostCode; } }

            public int Count { get { return this.Rows.Count; } }

            public tblPersonalRepRow this[int index] { get { return ((tblPersonalRepRow)(this.Rows[index])); } }

            public void AddtblPersonalRepRow(tblPersonalRepRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPersonalRepDataTable cln = ((tblPersonalRepDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPersonalRepDataTable(); }

            internal void InitVars() {
                this.columnlngPKPersonalRep = base.Columns["lngPKPersonalRep"];
                this.columnlngFKTitlePersonalRep = base.Columns["lngFKTitlePersonalRep"];
                this.columnlngFKEmployee = base.Columns["lngFKEmployee"];
                this.columnstrPersonalRepSurname = base.Columns["strPersonalRepSurname"];
                this.columnstrPersonalRepForenames = base.Columns["strPersonalRepForenames"];
                this.columnstrPersonalRepAddress1 = base.Columns["strPersonalRepAddress1"];
                this.columnstrPersonalRepAddress2 = base.Columns["strPersonalRepAddress2"];
                this.columnstrPersonalRepAddress3 = base.Columns["strPersonalRepAddress3"];
                this.columnstrPersonalRepAddress4 = base.Columns["strPersonalRepAddress4"];
                this.columnstrPersonalRepPostCode = base.Columns["strPersonalRepPostCode"];
            }

            private void InitClass() {
                this.columnlngPKPersonalRep = new global::System.Data.DataColumn("lngPKPersonalRep", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPersonalRep);
                this.columnlngFKTitlePersonalRep = new global::System.Data.DataColumn("lngFKTitlePersonalRep", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKTitlePersonalRep);
                this.columnlngFKEmployee = new global::System.Data.DataColumn("lngFKEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmployee);
                this.columnstrPersonalRepSurname = new global::System.Data.DataColumn("strPersonalRepSurname", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPersonalRepSurname);
                this.columnstrPersonalRepForenames = new global::System.Data.DataColumn("strPersonalRepForenames", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPersonalRepForenames);
                this.columnstrPersonalRepAddress1 = new global::System.Data.DataColumn("strPersonalRepAddress1", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPersonalRepAddress1);
                this.columnstrPersonalRepAddress2 = new global::System.Data.DataColumn("strPersonalRepAddress2", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPersonalRepAddress2);
                this.columnstrPersonalRepAddress3 = new global::System.Data.DataColumn("strPersonalRepAddress3", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPersonalRepAddress3);
                this.columnstrPersonalRepAddress4 = new global::System.Data.DataColumn("strPersonalRepAddress4", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPersonalRepAddress4);
                this.columnstrPersonalRepPostCode = new global::System.Data.DataColumn("strPersonalRepPostCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPersonalRepPostCode);
            }

            public tblPersonalRepRow NewtblPersonalRepRow() { return ((tblPersonalRepRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPersonalRepRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPersonalRepRow); }
        }

        public partial class tblPersonalRepRow : global::System.Data.DataRow {
            private tblPersonalRepDataTable tabletblPersonalRep;

            internal tblPersonalRepRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPersonalRep = ((tblPersonalRepDataTable)(this.Table)); }

            public int lngPKPersonalRep {
                get {
                    try { return ((int)(this[this.tabletblPersonalRep.lngPKPersonalRepColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPersonalRep' in table 'tblPersonalRep' is DBNull.", e); }
                }
                set { this[this.tabletblPersonalRep.lngPKPersonalRepColumn] = value; }
            }

            public int lngFKTitlePersonalRep {
                get {
                    try { return ((int)(this[this.tabletblPersonalRep.lngFKTitlePersonalRepColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKTitlePersonalRep' in table 'tblPersonalRep' is DBNull.", e); }
                }
                set { this[this.tabletblPersonalRep.lngFKTitlePersonalRepColumn] = value; }
            }

            public int lngFKEmployee {
                get {
                    try { return ((int)(this[this.tabletblPersonalRep.lngFKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployee' in table 'tblPersonalRep' is DBNull.", e); }
                }
                set { this[this.tabletblPersonalRep.lngFKEmployeeColumn] = value; }
            }

            public string strPersonalRepSurname {
                get {
                    try { return ((string)(this[this.tabletblPersonalRep.strPersonalRepSurnameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPersonalRepSurname' in table 'tblPersonalRep' is DBNull.", e); }
                }
                set { this[this.tabletblPersonalRep.strPersonalRepSurnameColumn] = value; }
            }

            public string strPersonalRepForenames {
                get {
                    try { return ((string)(this[this.tabletblPersonalRep.strPersonalRepForenamesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPersonalRepForenames' in table 'tblPersonalRep' is DBNull.", e); }
                }
                set { this[this.tabletblPersonalRep.strPersonalRepForenamesColumn] = value; }
            }

            public string strPersonalRepAddress1 {
                get {
                    try { return ((string)(this[this.tabletblPersonalRep.strPersonalRepAddress1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPersonalRepAddress1' in table 'tblPersonalRep' is DBNull.", e); }
                }
                set { this[this.tabletblPersonalRep.strPersonalRepAddress1Column] = value; }
            }

            public string strPersonalRepAddress2 {
                get {
                    try { return ((string)(this[this.tabletblPersonalRep.strPersonalRepAddress2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPersonalRepAddress2' in table 'tblPersonalRep' is DBNull.", e); }
                }
                set { this[this.tabletblPersonalRep.strPersonalRepAddress2Column] = value; }
            }

            public string strPersonalRepAddress3 {
                get {
                    try { return ((string)(this[this.tabletblPersonalRep.strPersonalRepAddress3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPersonalRepAddress3' in table 'tblPersonalRep' is DBNull.", e); }
                }
                set { this[this.tabletblPersonalRep.strPersonalRepAddress3Column] = value; }
            }

            public string strPersonalRepAddress4 {
                get {
                    try { return ((string)(this[this.tabletblPersonalRep.strPersonalRepAddress4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPersonalRepAddress4' in table 'tblPersonalRep' is DBNull.", e); }
                }
                set { this[this.tabletblPersonalRep.strPersonalRepAddress4Column] = value; }
            }

            public string strPersonalRepPostCode {
                get {
                    try { return ((string)(this[this.tabletblPersonalRep.strPersonalRepPostCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPersonalRepPostCode' in table 'tblPersonalRep' is DBNull.", e); }
                }
                set { this[this.tabletblPersonalRep.strPersonalRepPostCodeColumn] = value; }
            }
        }
    }
}
