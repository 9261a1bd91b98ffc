// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstLUPayFrequency : global::System.Data.DataSet {
        private tblLUPayFrequencyDataTable tabletblLUPayFrequency;

        public dstLUPayFrequency() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblLUPayFrequencyDataTable tblLUPayFrequency { get { return this.tabletblLUPayFrequency; } }

        public override global::System.Data.DataSet Clone() {
            dstLUPayFrequency cln = ((dstLUPayFrequency)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblLUPayFrequency = ((tblLUPayFrequencyDataTable)(base.Tables["tblLUPayFrequency"]));
            if ((this.tabletblLUPayFrequency != null)) {
                this.tabletblLUPayFrequency.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstLUPayFrequency";
            this.tabletblLUPayFrequency = new tblLUPayFrequencyDataTable();
            base.Tables.Add(this.tabletblLUPayFrequency);
        }

        public partial class tblLUPayFrequencyDataTable : global::System.Data.TypedTableBase<tblLUPayFrequencyRow> {
            private global::System.Data.DataColumn columnlngPKLUPayFrequency;
            private global::System.Data.DataColumn columnlngSortOrder;
            private global::System.Data.DataColumn columnblnModifiable;
            private global::System.Data.DataColumn columnstrPayFrequency;
            private global::System.Data.DataColumn columnlngenm;

            public tblLUPayFrequencyDataTable() {
                this.TableName = "tblLUPayFrequency";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKLUPayFrequencyColumn { get { return this.columnlngPKLUPayFrequency; } }
            public global::System.Data.DataColumn lngSortOrderColumn { get { return this.columnlngSortOrder; } }
            public global::System.Data.DataColumn blnModifiableColumn { get { return this.columnblnModifiable; } }
            public global::System.Data.DataColumn strPayFrequencyColumn { get { return this.columnstrPayFrequency; } }
            public global::System.Data.DataColumn lngenmColumn { get { return this.columnlngenm; } }

            public int Count { get { return this.Rows.Count; } }

            public tblLUPayFrequencyRow this[int index] { get { return ((tblLUPayFrequencyRow)(this.Rows[index])); } }

            public void AddtblLUPayFrequencyRow(tblLUPayFrequencyRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblLUPayFrequencyDataTable cln = ((tblLUPayFrequencyDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblLUPayFrequencyDataTable(); }

            internal void InitVars() {
                this.columnlngPKLUPayFrequency = base.Columns["lngPKLUPayFrequency"];
                this.columnlngSortOrder = base.Columns["lngSortOrder"];
                this.columnblnModifiable = base.Columns["blnModifiable"];
                this.columnstrPayFrequency = base.Columns["strPayFrequency"];
                this.columnlngenm = base.Columns["lngenm"];
            }

            private void InitClass() {
                this.columnlngPKLUPayFrequency = new global::System.Data.DataColumn("lngPKLUPayFrequency", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKLUPayFrequency);
                this.columnlngSortOrder = new global::System.Data.DataColumn("lngSortOrder", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngSortOrder);
                this.columnblnModifiable = new global::System.Data.DataColumn("blnModifiable", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnModifiable);
                this.columnstrPayFrequency = new global::System.Data.DataColumn("strPayFrequency", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPayFrequency);
                this.columnlngenm = new global::System.Data.DataColumn("lngenm", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenm);
            }

            public tblLUPayFrequencyRow NewtblLUPayFrequencyRow() { return ((tblLUPayFrequencyRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblLUPayFrequencyRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblLUPayFrequencyRow); }
        }

        public partial class tblLUPayFrequencyRow : global::System.Data.DataRow {
            private tblLUPayFrequencyDataTable tabletblLUPayFrequency;

            internal tblLUPayFrequencyRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblLUPayFrequency = ((tblLUPayFrequencyDataTable)(this.Table)); }

            public int lngPKLUPayFrequency {
                get {
                    try { return ((int)(this[this.tabletblLUPayFrequency.lngPKLUPayFrequencyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKLUPayFrequency' in table 'tblLUPayFrequency' is DBNull.", e); }
                }
                set { this[this.tabletblLUPayFrequency.lngPKLUPayFrequencyColumn] = value; }
            }

            public int lngSortOrder {
                get {
                    try { return ((int)(this[this.tabletblLUPayFrequency.lngSortOrderColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngSortOrder' in table 'tblLUPayFrequency' is DBNull.", e); }
                }
                set { this[this.tabletblLUPayFrequency.lngSortOrderColumn] = value; }
            }

            public bool blnModifiable {
                get {
                    try { return ((bool)(this[this.tabletblLUPayFrequency.blnModifiableColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnModifiable' in table 'tblLUPayFrequency' is DBNull.", e); }
                }
                set { this[this.tabletblLUPayFrequency.blnModifiableColumn] = value; }
            }

            public string strPayFrequency {
                get {
                    try { return ((string)(this[this.tabletblLUPayFrequency.strPayFrequencyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPayFrequency' in table 'tblLUPayFrequency' is DBNull.", e); }
                }
                set { this[this.tabletblLUPayFrequency.strPayFrequencyColumn] = value; }
            }

            public int lngenm {
                get {
                    try { return ((int)(this[this.tabletblLUPayFrequency.lngenmColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenm' in table 'tblLUPayFrequency' is DBNull.", e); }
                }
                set { this[this.tabletblLUPayFrequency.lngenmColumn] = value; }
            }
        }
    }
}
