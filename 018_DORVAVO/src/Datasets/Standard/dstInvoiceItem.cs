// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstInvoiceItem : global::System.Data.DataSet {
        private tblInvoiceItemDataTable tabletblInvoiceItem;

        public dstInvoiceItem() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblInvoiceItemDataTable tblInvoiceItem { get { return this.tabletblInvoiceItem; } }

        public override global::System.Data.DataSet Clone() {
            dstInvoiceItem cln = ((dstInvoiceItem)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblInvoiceItem = ((tblInvoiceItemDataTable)(base.Tables["tblInvoiceItem"]));
            if ((this.tabletblInvoiceItem != null)) {
                this.tabletblInvoiceItem.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstInvoiceItem";
            this.tabletblInvoiceItem = new tblInvoiceItemDataTable();
            base.Tables.Add(this.tabletblInvoiceItem);
        }

        public partial class tblInvoiceItemDataTable : global::System.Data.TypedTableBase<tblInvoiceItemRow> {
            private global::System.Data.DataColumn columnlngPKInvoiceItem;
            private global::System.Data.DataColumn columnlngFKInvoice;
            private global::System.Data.DataColumn columnstrName;
            private global::System.Data.DataColumn columndblVATRate;
            private global::System.Data.DataColumn columndblRate;
            private global::System.Data.DataColumn columndblQuantity;
            private global::System.Data.DataColumn columndblAmount;
            private global::System.Data.DataColumn columnlngenmAmountType;
            private global::System.Data.DataColumn columndblSubTotal;
            private global::System.Data.DataColumn columndblVAT;
            private global::System.Data.DataColumn columnblnDiscountable;

            public tblInvoiceItemDataTable() {
                this.TableName = "tblInvoiceItem";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKInvoiceItemColumn { get { return this.columnlngPKInvoiceItem; } }
            public global::System.Data.DataColumn lngFKInvoiceColumn { get { return this.columnlngFKInvoice; } }
            public global::System.Data.DataColumn strNameColumn { get { return this.columnstrName; } }
            public global::System.Data.DataColumn dblVATRateColumn { get { return this.columndblVATRate; } }
            public global::System.Data.DataColumn dblRateColumn { get { return this.columndblRate; } }
            public global::System.Data.DataColumn dblQuantityColumn { get { return this.columndblQuantity; } }
            public global::System.Data.DataColumn dblAmountColumn { get { return this.columndblAmount; } }
            public global::System.Data.DataColumn lngenmAmountTypeColumn { get { return this.columnlngenmAmountType; } }
            public global::System.Data.DataColumn dblSubTotalColumn { get { return this.columndblSubTotal; } }
            public global::System.Data.DataColumn dblVATColumn { get { return this.columndblVAT; } }
            public global::System.Data.DataColumn blnDiscountableColumn { get { return this.columnblnDiscountable; } }

            public int Count { get { return this.Rows.Count; } }

            public tblInvoiceItemRow this[int index] { get { return ((tblInvoiceItemRow)(this.Rows[index])); } }

            public void AddtblInvoiceItemRow(tblInvoiceItemRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblInvoiceItemDataTable cln = ((tblInvoiceItemDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblInvoiceItemDataTable(); }

            internal void InitVars() {
                this.columnlngPKInvoiceItem = base.Columns["lngPKInvoiceItem"];
                this.columnlngFKInvoice = base.Columns["lngFKInvoice"];
                this.columnstrName = base.Columns["strName"];
                this.columndblVATRate = base.Columns["dblVATRate"];
                this.columndblRate = base.Columns["dblRate"];
                this.columndblQuantity = base.Columns["dblQuantity"];
                this.columndblAmount = base.Columns["dblAmount"];
                this.columnlngenmAmountType = base.Columns["lngenmAmountType"];
                this.columndblSubTotal = base.Columns["dblSubTotal"];
                this.columndblVAT = base.Columns["dblVAT"];
                this.columnblnDiscountable = base.Columns["blnDiscountable"];
            }

            private void InitClass() {
                this.columnlngPKInvoiceItem = new global::System.Data.DataColumn("lngPKInvoiceItem", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKInvoiceItem);
                this.columnlngFKInvoice = new global::System.Data.DataColumn("lngFKInvoice", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKInvoice);
                this.columnstrName = new global::System.Data.DataColumn("strName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrName);
                this.columndblVATRate = new global::System.Data.DataColumn("dblVATRate", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblVATRate);
                this.columndblRate = new global::System.Data.DataColumn("dblRate", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblRate);
                this.columndblQuantity = new global::System.Data.DataColumn("dblQuantity", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblQuantity);
                this.columndblAmount = new global::System.Data.DataColumn("dblAmount", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAmount);
                this.columnlngenmAmountType = new global::System.Data.DataColumn("lngenmAmountType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmAmountType);
                this.columndblSubTotal = new global::System.Data.DataColumn("dblSubTotal", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSubTotal);
                this.columndblVAT = new global::System.Data.DataColumn("dblVAT", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblVAT);
                this.columnblnDiscountable = new global::System.Data.DataColumn("blnDiscountable", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnDiscountable);
            }

            public tblInvoiceItemRow NewtblInvoiceItemRow() { return ((tblInvoiceItemRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblInvoiceItemRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblInvoiceItemRow); }
        }

        public partial class tblInvoiceItemRow : global::System.Data.DataRow {
            private tblInvoiceItemDataTable tabletblInvoiceItem;

            internal tblInvoiceItemRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblInvoiceItem = ((tblInvoiceItemDataTable)(this.Table)); }

            public int lngPKInvoiceItem {
                get {
                    try { return ((int)(this[this.tabletblInvoiceItem.lngPKInvoiceItemColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKInvoiceItem' in table 'tblInvoiceItem' is DBNull.", e); }
                }
                set { this[this.tabletblInvoiceItem.lngPKInvoiceItemColumn] = value; }
            }

            public int lngFKInvoice {
                get {
                    try { return ((int)(this[this.tabletblInvoiceItem.lngFKInvoiceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKInvoice' in table 'tblInvoiceItem' is DBNull.", e); }
                }
                set { this[this.tabletblInvoiceItem.lngFKInvoiceColumn] = value; }
            }

            public string strName {
                get {
                    try { return ((string)(this[this.tabletblInvoiceItem.strNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strName' in table 'tblInvoiceItem' is DBNull.", e); }
                }
                set { this[this.tabletblInvoiceItem.strNameColumn] = value; }
            }

            public double dblVATRate {
                get {
                    try { return ((double)(this[this.tabletblInvoiceItem.dblVATRateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblVATRate' in table 'tblInvoiceItem' is DBNull.", e); }
                }
                set { this[this.tabletblInvoiceItem.dblVATRateColumn] = value; }
            }

            public double dblRate {
                get {
                    try { return ((double)(this[this.tabletblInvoiceItem.dblRateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblRate' in table 'tblInvoiceItem' is DBNull.", e); }
                }
                set { this[this.tabletblInvoiceItem.dblRateColumn] = value; }
            }

            public double dblQuantity {
                get {
                    try { return ((double)(this[this.tabletblInvoiceItem.dblQuantityColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblQuantity' in table 'tblInvoiceItem' is DBNull.", e); }
                }
                set { this[this.tabletblInvoiceItem.dblQuantityColumn] = value; }
            }

            public double dblAmount {
                get {
                    try { return ((double)(this[this.tabletblInvoiceItem.dblAmountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAmount' in table 'tblInvoiceItem' is DBNull.", e); }
                }
                set { this[this.tabletblInvoiceItem.dblAmountColumn] = value; }
            }

            public int lngenmAmountType {
                get {
                    try { return ((int)(this[this.tabletblInvoiceItem.lngenmAmountTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmAmountType' in table 'tblInvoiceItem' is DBNull.", e); }
                }
                set { this[this.tabletblInvoiceItem.lngenmAmountTypeColumn] = value; }
            }

            public double dblSubTotal {
                get {
                    try { return ((double)(this[this.tabletblInvoiceItem.dblSubTotalColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSubTotal' in table 'tblInvoiceItem' is DBNull.", e); }
                }
                set { this[this.tabletblInvoiceItem.dblSubTotalColumn] = value; }
            }

            public double dblVAT {
                get {
                    try { return ((double)(this[this.tabletblInvoiceItem.dblVATColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblVAT' in table 'tblInvoiceItem' is DBNull.", e); }
                }
                set { this[this.tabletblInvoiceItem.dblVATColumn] = value; }
            }

            public bool blnDiscountable {
                get {
                    try { return ((bool)(this[this.tabletblInvoiceItem.blnDiscountableColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnDiscountable' in table 'tblInvoiceItem' is DBNull.", e); }
                }
                set { this[this.tabletblInvoiceItem.blnDiscountableColumn] = value; }
            }
        }
    }
}
