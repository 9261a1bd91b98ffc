// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstLUPayrollStatus : global::System.Data.DataSet {
        private tblLUPayrollStatusDataTable tabletblLUPayrollStatus;

        public dstLUPayrollStatus() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblLUPayrollStatusDataTable tblLUPayrollStatus { get { return this.tabletblLUPayrollStatus; } }

        public override global::System.Data.DataSet Clone() {
            dstLUPayrollStatus cln = ((dstLUPayrollStatus)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblLUPayrollStatus = ((tblLUPayrollStatusDataTable)(base.Tables["tblLUPayrollStatus"]));
            if ((this.tabletblLUPayrollStatus != null)) {
                this.tabletblLUPayrollStatus.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstLUPayrollStatus";
            this.tabletblLUPayrollStatus = new tblLUPayrollStatusDataTable();
            base.Tables.Add(this.tabletblLUPayrollStatus);
        }

        public partial class tblLUPayrollStatusDataTable : global::System.Data.TypedTableBase<tblLUPayrollStatusRow> {
            private global::System.Data.DataColumn columnlngPKLUPayrollStatus;
            private global::System.Data.DataColumn columnlngSortOrder;
            private global::System.Data.DataColumn columnblnModifiable;
            private global::System.Data.DataColumn columnstrPayrollStatus;
            private global::System.Data.DataColumn columnlngenm;

            public tblLUPayrollStatusDataTable() {
                this.TableName = "tblLUPayrollStatus";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKLUPayrollStatusColumn { get { return this.columnlngPKLUPayrollStatus; } }
            public global::System.Data.DataColumn lngSortOrderColumn { get { return this.columnlngSortOrder; } }
            public global::System.Data.DataColumn blnModifiableColumn { get { return this.columnblnModifiable; } }
            public global::System.Data.DataColumn strPayrollStatusColumn { get { return this.columnstrPayrollStatus; } }
            public global::System.Data.DataColumn lngenmColumn { get { return this.columnlngenm; } }

            public int Count { get { return this.Rows.Count; } }

            public tblLUPayrollStatusRow this[int index] { get { return ((tblLUPayrollStatusRow)(this.Rows[index])); } }

            public void AddtblLUPayrollStatusRow(tblLUPayrollStatusRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblLUPayrollStatusDataTable cln = ((tblLUPayrollStatusDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblLUPayrollStatusDataTable(); }

            internal void InitVars() {
                this.columnlngPKLUPayrollStatus = base.Columns["lngPKLUPayrollStatus"];
                this.columnlngSortOrder = base.Columns["lngSortOrder"];
                this.columnblnModifiable = base.Columns["blnModifiable"];
                this.columnstrPayrollStatus = base.Columns["strPayrollStatus"];
                this.columnlngenm = base.Columns["lngenm"];
            }

            private void InitClass() {
                this.columnlngPKLUPayrollStatus = new global::System.Data.DataColumn("lngPKLUPayrollStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKLUPayrollStatus);
                this.columnlngSortOrder = new global::System.Data.DataColumn("lngSortOrder", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngSortOrder);
                this.columnblnModifiable = new global::System.Data.DataColumn("blnModifiable", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnModifiable);
                this.columnstrPayrollStatus = new global::System.Data.DataColumn("strPayrollStatus", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPayrollStatus);
                this.columnlngenm = new global::System.Data.DataColumn("lngenm", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenm);
            }

            public tblLUPayrollStatusRow NewtblLUPayrollStatusRow() { return ((tblLUPayrollStatusRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblLUPayrollStatusRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblLUPayrollStatusRow); }
        }

        public partial class tblLUPayrollStatusRow : global::System.Data.DataRow {
            private tblLUPayrollStatusDataTable tabletblLUPayrollStatus;

            internal tblLUPayrollStatusRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblLUPayrollStatus = ((tblLUPayrollStatusDataTable)(this.Table)); }

            public int lngPKLUPayrollStatus {
                get {
                    try { return ((int)(this[this.tabletblLUPayrollStatus.lngPKLUPayrollStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKLUPayrollStatus' in table 'tblLUPayrollStatus' is DBNull.", e); }
                }
                set { this[this.tabletblLUPayrollStatus.lngPKLUPayrollStatusColumn] = value; }
            }

            public int lngSortOrder {
                get {
                    try { return ((int)(this[this.tabletblLUPayrollStatus.lngSortOrderColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngSortOrder' in table 'tblLUPayrollStatus' is DBNull.", e); }
                }
                set { this[this.tabletblLUPayrollStatus.lngSortOrderColumn] = value; }
            }

            public bool blnModifiable {
                get {
                    try { return ((bool)(this[this.tabletblLUPayrollStatus.blnModifiableColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnModifiable' in table 'tblLUPayrollStatus' is DBNull.", e); }
                }
                set { this[this.tabletblLUPayrollStatus.blnModifiableColumn] = value; }
            }

            public string strPayrollStatus {
                get {
                    try { return ((string)(this[this.tabletblLUPayrollStatus.strPayrollStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPayrollStatus' in table 'tblLUPayrollStatus' is DBNull.", e); }
                }
                set { this[this.tabletblLUPayrollStatus.strPayrollStatusColumn] = value; }
            }

            public int lngenm {
                get {
                    try { return ((int)(this[this.tabletblLUPayrollStatus.lngenmColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenm' in table 'tblLUPayrollStatus' is DBNull.", e); }
                }
                set { this[this.tabletblLUPayrollStatus.lngenmColumn] = value; }
            }
        }
    }
}
