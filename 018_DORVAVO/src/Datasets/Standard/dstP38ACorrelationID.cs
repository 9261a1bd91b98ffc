// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstP38ACorrelationID : global::System.Data.DataSet {
        private tblP38ACorrelationIDDataTable tabletblP38ACorrelationID;

        public dstP38ACorrelationID() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblP38ACorrelationIDDataTable tblP38ACorrelationID { get { return this.tabletblP38ACorrelationID; } }

        public override global::System.Data.DataSet Clone() {
            dstP38ACorrelationID cln = ((dstP38ACorrelationID)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblP38ACorrelationID = ((tblP38ACorrelationIDDataTable)(base.Tables["tblP38ACorrelationID"]));
            if ((this.tabletblP38ACorrelationID != null)) {
                this.tabletblP38ACorrelationID.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstP38ACorrelationID";
            this.tabletblP38ACorrelationID = new tblP38ACorrelationIDDataTable();
            base.Tables.Add(this.tabletblP38ACorrelationID);
        }

        public partial class tblP38ACorrelationIDDataTable : global::System.Data.TypedTableBase<tblP38ACorrelationIDRow> {
            private global::System.Data.DataColumn columnlngPKP38ACorrelationID;
            private global::System.Data.DataColumn columnstrEOYP38ACorreleationID;
            private global::System.Data.DataColumn columnstrEOYP38AStatus;
            private global::System.Data.DataColumn columnstrEOYP38AError;
            private global::System.Data.DataColumn columnblnBlank;

            public tblP38ACorrelationIDDataTable() {
                this.TableName = "tblP38ACorrelationID";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKP38ACorrelationIDColumn { get { return this.columnlngPKP38ACorrelationID; } }
            public global::System.Data.DataColumn strEOYP38ACorreleationIDColumn { get { return this.columnstrEOYP38ACorreleationID; } }
            public global::System.Data.DataColumn strEOYP38AStatusColumn { get { return this.columnstrEOYP38AStatus; } }
            public global::System.Data.DataColumn strEOYP38AErrorColumn { get { return this.columnstrEOYP38AError; } }
            public global::System.Data.DataColumn blnBlankColumn { get { return this.columnblnBlank; } }

            public int Count { get { return this.Rows.Count; } }

            public tblP38ACorrelationIDRow this[int index] { get { return ((tblP38ACorrelationIDRow)(this.Rows[index])); } }

            public void AddtblP38ACorrelationIDRow(tblP38ACorrelationIDRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblP38ACorrelationIDDataTable cln = ((tblP38ACorrelationIDDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblP38ACorrelationIDDataTable(); }

            internal void InitVars() {
                this.columnlngPKP38ACorrelationID = base.Columns["lngPKP38ACorrelationID"];
                this.columnstrEOYP38ACorreleationID = base.Columns["strEOYP38ACorreleationID"];
                this.columnstrEOYP38AStatus = base.Columns["strEOYP38AStatus"];
                this.columnstrEOYP38AError = base.Columns["strEOYP38AError"];
                this.columnblnBlank = base.Columns["blnBlank"];
            }

            private void InitClass() {
                this.columnlngPKP38ACorrelationID = new global::System.Data.DataColumn("lngPKP38ACorrelationID", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKP38ACorrelationID);
                this.columnstrEOYP38ACorreleationID = new global::System.Data.DataColumn("strEOYP38ACorreleationID", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEOYP38ACorreleationID);
                this.columnstrEOYP38AStatus = new global::System.Data.DataColumn("strEOYP38AStatus", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEOYP38AStatus);
                this.columnstrEOYP38AError = new global::System.Data.DataColumn("strEOYP38AError", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEOYP38AError);
                this.columnblnBlank = new global::System.Data.DataColumn("blnBlank", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnBlank);
            }

            public tblP38ACorrelationIDRow NewtblP38ACorrelationIDRow() { return ((tblP38ACorrelationIDRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblP38ACorrelationIDRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblP38ACorrelationIDRow); }
        }

        public partial class tblP38ACorrelationIDRow : global::System.Data.DataRow {
            private tblP38ACorrelationIDDataTable tabletblP38ACorrelationID;

            internal tblP38ACorrelationIDRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblP38ACorrelationID = ((tblP38ACorrelationIDDataTable)(this.Table)); }

            public int lngPKP38ACorrelationID {
                get {
                    try { return ((int)(this[this.tabletblP38ACorrelationID.lngPKP38ACorrelationIDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKP38ACorrelationID' in table 'tblP38ACorrelationID' is DBNull.", e); }
                }
                set { this[this.tabletblP38ACorrelationID.lngPKP38ACorrelationIDColumn] = value; }
            }

            public string strEOYP38ACorreleationID {
                get {
                    try { return ((string)(this[this.tabletblP38ACorrelationID.strEOYP38ACorreleationIDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEOYP38ACorreleationID' in table 'tblP38ACorrelationID' is DBNull.", e); }
                }
                set { this[this.tabletblP38ACorrelationID.strEOYP38ACorreleationIDColumn] = value; }
            }

            public string strEOYP38AStatus {
                get {
                    try { return ((string)(this[this.tabletblP38ACorrelationID.strEOYP38AStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEOYP38AStatus' in table 'tblP38ACorrelationID' is DBNull.", e); }
                }
                set { this[this.tabletblP38ACorrelationID.strEOYP38AStatusColumn] = value; }
            }

            public string strEOYP38AError {
                get {
                    try { return ((string)(this[this.tabletblP38ACorrelationID.strEOYP38AErrorColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEOYP38AError' in table 'tblP38ACorrelationID' is DBNull.", e); }
                }
                set { this[this.tabletblP38ACorrelationID.strEOYP38AErrorColumn] = value; }
            }

            public bool blnBlank {
                get {
                    try { return ((bool)(this[this.tabletblP38ACorrelationID.blnBlankColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnBlank' in table 'tblP38ACorrelationID' is DBNull.", e); }
                }
                set { this[this.tabletblP38ACorrelationID.blnBlankColumn] = value; }
            }
        }
    }
}
