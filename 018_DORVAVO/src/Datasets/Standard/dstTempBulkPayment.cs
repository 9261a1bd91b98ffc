// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstTempBulkPayment : global::System.Data.DataSet {
        private tblTempBulkPaymentDataTable tabletblTempBulkPayment;

        public dstTempBulkPayment() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblTempBulkPaymentDataTable tblTempBulkPayment { get { return this.tabletblTempBulkPayment; } }

        public override global::System.Data.DataSet Clone() {
            dstTempBulkPayment cln = ((dstTempBulkPayment)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblTempBulkPayment = ((tblTempBulkPaymentDataTable)(base.Tables["tblTempBulkPayment"]));
            if ((this.tabletblTempBulkPayment != null)) {
                this.tabletblTempBulkPayment.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstTempBulkPayment";
            this.tabletblTempBulkPayment = new tblTempBulkPaymentDataTable();
            base.Tables.Add(this.tabletblTempBulkPayment);
        }

        public partial class tblTempBulkPaymentDataTable : global::System.Data.TypedTableBase<tblTempBulkPaymentRow> {
            private global::System.Data.DataColumn columnlngPKTempBulkPayment;
            private global::System.Data.DataColumn columnstrEmployeeNumber;
            private global::System.Data.DataColumn columnstrEmployeeName;
            private global::System.Data.DataColumn columndblPreviousRate;
            private global::System.Data.DataColumn columndblNewRate;

            public tblTempBulkPaymentDataTable() {
                this.TableName = "tblTempBulkPayment";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKTempBulkPaymentColumn { get { return this.columnlngPKTempBulkPayment; } }
            public global::System.Data.DataColumn strEmployeeNumberColumn { get { return this.columnstrEmployeeNumber; } }
            public global::System.Data.DataColumn strEmployeeNameColumn { get { return this.columnstrEmployeeName; } }
            public global::System.Data.DataColumn dblPreviousRateColumn { get { return this.columndblPreviousRate; } }
            public global::System.Data.DataColumn dblNewRateColumn { get { return this.columndblNewRate; } }

            public int Count { get { return this.Rows.Count; } }

            public tblTempBulkPaymentRow this[int index] { get { return ((tblTempBulkPaymentRow)(this.Rows[index])); } }

            public void AddtblTempBulkPaymentRow(tblTempBulkPaymentRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblTempBulkPaymentDataTable cln = ((tblTempBulkPaymentDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblTempBulkPaymentDataTable(); }

            internal void InitVars() {
                this.columnlngPKTempBulkPayment = base.Columns["lngPKTempBulkPayment"];
                this.columnstrEmployeeNumber = base.Columns["strEmployeeNumber"];
                this.columnstrEmployeeName = base.Columns["strEmployeeName"];
                this.columndblPreviousRate = base.Columns["dblPreviousRate"];
                this.columndblNewRate = base.Columns["dblNewRate"];
            }

            private void InitClass() {
                this.columnlngPKTempBulkPayment = new global::System.Data.DataColumn("lngPKTempBulkPayment", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKTempBulkPayment);
                this.columnstrEmployeeNumber = new global::System.Data.DataColumn("strEmployeeNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmployeeNumber);
                this.columnstrEmployeeName = new global::System.Data.DataColumn("strEmployeeName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmployeeName);
                this.columndblPreviousRate = new global::System.Data.DataColumn("dblPreviousRate", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblPreviousRate);
                this.columndblNewRate = new global::System.Data.DataColumn("dblNewRate", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNewRate);
            }

            public tblTempBulkPaymentRow NewtblTempBulkPaymentRow() { return ((tblTempBulkPaymentRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblTempBulkPaymentRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblTempBulkPaymentRow); }
        }

        public partial class tblTempBulkPaymentRow : global::System.Data.DataRow {
            private tblTempBulkPaymentDataTable tabletblTempBulkPayment;

            internal tblTempBulkPaymentRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblTempBulkPayment = ((tblTempBulkPaymentDataTable)(this.Table)); }

            public int lngPKTempBulkPayment {
                get {
                    try { return ((int)(this[this.tabletblTempBulkPayment.lngPKTempBulkPaymentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKTempBulkPayment' in table 'tblTempBulkPayment' is DBNull.", e); }
                }
                set { this[this.tabletblTempBulkPayment.lngPKTempBulkPaymentColumn] = value; }
            }

            public string strEmployeeNumber {
                get {
                    try { return ((string)(this[this.tabletblTempBulkPayment.strEmployeeNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmployeeNumber' in table 'tblTempBulkPayment' is DBNull.", e); }
                }
                set { this[this.tabletblTempBulkPayment.strEmployeeNumberColumn] = value; }
            }

            public string strEmployeeName {
                get {
                    try { return ((string)(this[this.tabletblTempBulkPayment.strEmployeeNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmployeeName' in table 'tblTempBulkPayment' is DBNull.", e); }
                }
                set { this[this.tabletblTempBulkPayment.strEmployeeNameColumn] = value; }
            }

            public double dblPreviousRate {
                get {
                    try { return ((double)(this[this.tabletblTempBulkPayment.dblPreviousRateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblPreviousRate' in table 'tblTempBulkPayment' is DBNull.", e); }
                }
                set { this[this.tabletblTempBulkPayment.dblPreviousRateColumn] = value; }
            }

            public double dblNewRate {
                get {
                    try { return ((double)(this[this.tabletblTempBulkPayment.dblNewRateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNewRate' in table 'tblTempBulkPayment' is DBNull.", e); }
                }
                set { this[this.tabletblTempBulkPayment.dblNewRateColumn] = value; }
            }
        }
    }
}
