// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstPrinter : global::System.Data.DataSet {
        private tblPrinterDataTable tabletblPrinter;

        public dstPrinter() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblPrinterDataTable tblPrinter { get { return this.tabletblPrinter; } }

        public override global::System.Data.DataSet Clone() {
            dstPrinter cln = ((dstPrinter)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblPrinter = ((tblPrinterDataTable)(base.Tables["tblPrinter"]));
            if ((this.tabletblPrinter != null)) {
                this.tabletblPrinter.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstPrinter";
            this.tabletblPrinter = new tblPrinterDataTable();
            base.Tables.Add(this.tabletblPrinter);
        }

        public partial class tblPrinterDataTable : global::System.Data.TypedTableBase<tblPrinterRow> {
            private global::System.Data.DataColumn columnlngPKPrinter;
            private global::System.Data.DataColumn columnstrDeviceName;
            private global::System.Data.DataColumn columnstrPort;
            private global::System.Data.DataColumn columnblnDefaultPrinter;

            public tblPrinterDataTable() {
                this.TableName = "tblPrinter";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPrinterColumn { get { return this.columnlngPKPrinter; } }
            public global::System.Data.DataColumn strDeviceNameColumn { get { return this.columnstrDeviceName; } }
            public global::System.Data.DataColumn strPortColumn { get { return this.columnstrPort; } }
            public global::System.Data.DataColumn blnDefaultPrinterColumn { get { return this.columnblnDefaultPrinter; } }

            public int Count { get { return this.Rows.Count; } }

            public tblPrinterRow this[int index] { get { return ((tblPrinterRow)(this.Rows[index])); } }

            public void AddtblPrinterRow(tblPrinterRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPrinterDataTable cln = ((tblPrinterDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPrinterDataTable(); }

            internal void InitVars() {
                this.columnlngPKPrinter = base.Columns["lngPKPrinter"];
                this.columnstrDeviceName = base.Columns["strDeviceName"];
                this.columnstrPort = base.Columns["strPort"];
                this.columnblnDefaultPrinter = base.Columns["blnDefaultPrinter"];
            }

            private void InitClass() {
                this.columnlngPKPrinter = new global::System.Data.DataColumn("lngPKPrinter", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPrinter);
                this.columnstrDeviceName = new global::System.Data.DataColumn("strDeviceName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDeviceName);
                this.columnstrPort = new global::System.Data.DataColumn("strPort", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPort);
                this.columnblnDefaultPrinter = new global::System.Data.DataColumn("blnDefaultPrinter", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnDefaultPrinter);
            }

            public tblPrinterRow NewtblPrinterRow() { return ((tblPrinterRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPrinterRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPrinterRow); }
        }

        public partial class tblPrinterRow : global::System.Data.DataRow {
            private tblPrinterDataTable tabletblPrinter;

            internal tblPrinterRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPrinter = ((tblPrinterDataTable)(this.Table)); }

            public int lngPKPrinter {
                get {
                    try { return ((int)(this[this.tabletblPrinter.lngPKPrinterColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPrinter' in table 'tblPrinter' is DBNull.", e); }
                }
                set { this[this.tabletblPrinter.lngPKPrinterColumn] = value; }
            }

            public string strDeviceName {
                get {
                    try { return ((string)(this[this.tabletblPrinter.strDeviceNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDeviceName' in table 'tblPrinter' is DBNull.", e); }
                }
                set { this[this.tabletblPrinter.strDeviceNameColumn] = value; }
            }

            public string strPort {
                get {
                    try { return ((string)(this[this.tabletblPrinter.strPortColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPort' in table 'tblPrinter' is DBNull.", e); }
                }
                set { this[this.tabletblPrinter.strPortColumn] = value; }
            }

            public bool blnDefaultPrinter {
                get {
                    try { return ((bool)(this[this.tabletblPrinter.blnDefaultPrinterColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnDefaultPrinter' in table 'tblPrinter' is DBNull.", e); }
                }
                set { this[this.tabletblPrinter.blnDefaultPrinterColumn] = value; }
            }
        }
    }
}
