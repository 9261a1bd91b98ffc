// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstLUPaymentMethod : global::System.Data.DataSet {
        private tblLUPaymentMethodDataTable tabletblLUPaymentMethod;

        public dstLUPaymentMethod() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblLUPaymentMethodDataTable tblLUPaymentMethod { get { return this.tabletblLUPaymentMethod; } }

        public override global::System.Data.DataSet Clone() {
            dstLUPaymentMethod cln = ((dstLUPaymentMethod)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblLUPaymentMethod = ((tblLUPaymentMethodDataTable)(base.Tables["tblLUPaymentMethod"]));
            if ((this.tabletblLUPaymentMethod != null)) {
                this.tabletblLUPaymentMethod.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstLUPaymentMethod";
            this.tabletblLUPaymentMethod = new tblLUPaymentMethodDataTable();
            base.Tables.Add(this.tabletblLUPaymentMethod);
        }

        public partial class tblLUPaymentMethodDataTable : global::System.Data.TypedTableBase<tblLUPaymentMethodRow> {
            private global::System.Data.DataColumn columnlngPKLUPaymentMethod;
            private global::System.Data.DataColumn columnlngSortOrder;
            private global::System.Data.DataColumn columnblnModifiable;
            private global::System.Data.DataColumn columnstrPaymentMethod;
            private global::System.Data.DataColumn columnlngenm;

            public tblLUPaymentMethodDataTable() {
                this.TableName = "tblLUPaymentMethod";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKLUPaymentMethodColumn { get { return this.columnlngPKLUPaymentMethod; } }
            public global::System.Data.DataColumn lngSortOrderColumn { get { return this.columnlngSortOrder; } }
            public global::System.Data.DataColumn blnModifiableColumn { get { return this.columnblnModifiable; } }
            public global::System.Data.DataColumn strPaymentMethodColumn { get { return this.columnstrPaymentMethod; } }
            public global::System.Data.DataColumn lngenmColumn { get { return this.columnlngenm; } }

            public int Count { get { return this.Rows.Count; } }

            public tblLUPaymentMethodRow this[int index] { get { return ((tblLUPaymentMethodRow)(this.Rows[index])); } }

            public void AddtblLUPaymentMethodRow(tblLUPaymentMethodRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblLUPaymentMethodDataTable cln = ((tblLUPaymentMethodDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblLUPaymentMethodDataTable(); }

            internal void InitVars() {
                this.columnlngPKLUPaymentMethod = base.Columns["lngPKLUPaymentMethod"];
                this.columnlngSortOrder = base.Columns["lngSortOrder"];
                this.columnblnModifiable = base.Columns["blnModifiable"];
                this.columnstrPaymentMethod = base.Columns["strPaymentMethod"];
                this.columnlngenm = base.Columns["lngenm"];
            }

            private void InitClass() {
                this.columnlngPKLUPaymentMethod = new global::System.Data.DataColumn("lngPKLUPaymentMethod", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKLUPaymentMethod);
                this.columnlngSortOrder = new global::System.Data.DataColumn("lngSortOrder", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngSortOrder);
                this.columnblnModifiable = new global::System.Data.DataColumn("blnModifiable", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnModifiable);
                this.columnstrPaymentMethod = new global::System.Data.DataColumn("strPaymentMethod", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPaymentMethod);
                this.columnlngenm = new global::System.Data.DataColumn("lngenm", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenm);
            }

            public tblLUPaymentMethodRow NewtblLUPaymentMethodRow() { return ((tblLUPaymentMethodRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblLUPaymentMethodRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblLUPaymentMethodRow); }
        }

        public partial class tblLUPaymentMethodRow : global::System.Data.DataRow {
            private tblLUPaymentMethodDataTable tabletblLUPaymentMethod;

            internal tblLUPaymentMethodRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblLUPaymentMethod = ((tblLUPaymentMethodDataTable)(this.Table)); }

            public int lngPKLUPaymentMethod {
                get {
                    try { return ((int)(this[this.tabletblLUPaymentMethod.lngPKLUPaymentMethodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKLUPaymentMethod' in table 'tblLUPaymentMethod' is DBNull.", e); }
                }
                set { this[this.tabletblLUPaymentMethod.lngPKLUPaymentMethodColumn] = value; }
            }

            public int lngSortOrder {
                get {
                    try { return ((int)(this[this.tabletblLUPaymentMethod.lngSortOrderColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngSortOrder' in table 'tblLUPaymentMethod' is DBNull.", e); }
                }
                set { this[this.tabletblLUPaymentMethod.lngSortOrderColumn] = value; }
            }

            public bool blnModifiable {
                get {
                    try { return ((bool)(this[this.tabletblLUPaymentMethod.blnModifiableColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnModifiable' in table 'tblLUPaymentMethod' is DBNull.", e); }
                }
                set { this[this.tabletblLUPaymentMethod.blnModifiableColumn] = value; }
            }

            public string strPaymentMethod {
                get {
                    try { return ((string)(this[this.tabletblLUPaymentMethod.strPaymentMethodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPaymentMethod' in table 'tblLUPaymentMethod' is DBNull.", e); }
                }
                set { this[this.tabletblLUPaymentMethod.strPaymentMethodColumn] = value; }
            }

            public int lngenm {
                get {
                    try { return ((int)(this[this.tabletblLUPaymentMethod.lngenmColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenm' in table 'tblLUPaymentMethod' is DBNull.", e); }
                }
                set { this[this.tabletblLUPaymentMethod.lngenmColumn] = value; }
            }
        }
    }
}
