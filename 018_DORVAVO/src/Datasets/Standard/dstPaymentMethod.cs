// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstPaymentMethod : global::System.Data.DataSet {
        private tblPaymentMethodDataTable tabletblPaymentMethod;

        public dstPaymentMethod() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblPaymentMethodDataTable tblPaymentMethod { get { return this.tabletblPaymentMethod; } }

        public override global::System.Data.DataSet Clone() {
            dstPaymentMethod cln = ((dstPaymentMethod)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblPaymentMethod = ((tblPaymentMethodDataTable)(base.Tables["tblPaymentMethod"]));
            if ((this.tabletblPaymentMethod != null)) {
                this.tabletblPaymentMethod.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstPaymentMethod";
            this.tabletblPaymentMethod = new tblPaymentMethodDataTable();
            base.Tables.Add(this.tabletblPaymentMethod);
        }

        public partial class tblPaymentMethodDataTable : global::System.Data.TypedTableBase<tblPaymentMethodRow> {
            private global::System.Data.DataColumn columnlngPKPaymentMethod;
            private global::System.Data.DataColumn columnlngFKInvoice;
            private global::System.Data.DataColumn columndtmPaymentDate;
            private global::System.Data.DataColumn columnlngenmPaymentMethod;
            private global::System.Data.DataColumn columnstrNotes;

            public tblPaymentMethodDataTable() {
                this.TableName = "tblPaymentMethod";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPaymentMethodColumn { get { return this.columnlngPKPaymentMethod; } }
            public global::System.Data.DataColumn lngFKInvoiceColumn { get { return this.columnlngFKInvoice; } }
            public global::System.Data.DataColumn dtmPaymentDateColumn { get { return this.columndtmPaymentDate; } }
            public global::System.Data.DataColumn lngenmPaymentMethodColumn { get { return this.columnlngenmPaymentMethod; } }
            public global::System.Data.DataColumn strNotesColumn { get { return this.columnstrNotes; } }

            public int Count { get { return this.Rows.Count; } }

            public tblPaymentMethodRow this[int index] { get { return ((tblPaymentMethodRow)(this.Rows[index])); } }

            public void AddtblPaymentMethodRow(tblPaymentMethodRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPaymentMethodDataTable cln = ((tblPaymentMethodDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPaymentMethodDataTable(); }

            internal void InitVars() {
                this.columnlngPKPaymentMethod = base.Columns["lngPKPaymentMethod"];
                this.columnlngFKInvoice = base.Columns["lngFKInvoice"];
                this.columndtmPaymentDate = base.Columns["dtmPaymentDate"];
                this.columnlngenmPaymentMethod = base.Columns["lngenmPaymentMethod"];
                this.columnstrNotes = base.Columns["strNotes"];
            }

            private void InitClass() {
                this.columnlngPKPaymentMethod = new global::System.Data.DataColumn("lngPKPaymentMethod", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPaymentMethod);
                this.columnlngFKInvoice = new global::System.Data.DataColumn("lngFKInvoice", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKInvoice);
                this.columndtmPaymentDate = new global::System.Data.DataColumn("dtmPaymentDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmPaymentDate);
                this.columnlngenmPaymentMethod = new global::System.Data.DataColumn("lngenmPaymentMethod", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmPaymentMethod);
                this.columnstrNotes = new global::System.Data.DataColumn("strNotes", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrNotes);
            }

            public tblPaymentMethodRow NewtblPaymentMethodRow() { return ((tblPaymentMethodRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPaymentMethodRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPaymentMethodRow); }
        }

        public partial class tblPaymentMethodRow : global::System.Data.DataRow {
            private tblPaymentMethodDataTable tabletblPaymentMethod;

            internal tblPaymentMethodRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPaymentMethod = ((tblPaymentMethodDataTable)(this.Table)); }

            public int lngPKPaymentMethod {
                get {
                    try { return ((int)(this[this.tabletblPaymentMethod.lngPKPaymentMethodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPaymentMethod' in table 'tblPaymentMethod' is DBNull.", e); }
                }
                set { this[this.tabletblPaymentMethod.lngPKPaymentMethodColumn] = value; }
            }

            public int lngFKInvoice {
                get {
                    try { return ((int)(this[this.tabletblPaymentMethod.lngFKInvoiceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKInvoice' in table 'tblPaymentMethod' is DBNull.", e); }
                }
                set { this[this.tabletblPaymentMethod.lngFKInvoiceColumn] = value; }
            }

            public global::System.DateTime dtmPaymentDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPaymentMethod.dtmPaymentDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmPaymentDate' in table 'tblPaymentMethod' is DBNull.", e); }
                }
                set { this[this.tabletblPaymentMethod.dtmPaymentDateColumn] = value; }
            }

            public int lngenmPaymentMethod {
                get {
                    try { return ((int)(this[this.tabletblPaymentMethod.lngenmPaymentMethodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmPaymentMethod' in table 'tblPaymentMethod' is DBNull.", e); }
                }
                set { this[this.tabletblPaymentMethod.lngenmPaymentMethodColumn] = value; }
            }

            public string strNotes {
                get {
                    try { return ((string)(this[this.tabletblPaymentMethod.strNotesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNotes' in table 'tblPaymentMethod' is DBNull.", e); }
                }
                set { this[this.tabletblPaymentMethod.strNotesColumn] = value; }
            }
        }
    }
}
