// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstLURegularCharge : global::System.Data.DataSet {
        private tblLURegularChargeDataTable tabletblLURegularCharge;

        public dstLURegularCharge() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblLURegularChargeDataTable tblLURegularCharge { get { return this.tabletblLURegularCharge; } }

        public override global::System.Data.DataSet Clone() {
            dstLURegularCharge cln = ((dstLURegularCharge)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblLURegularCharge = ((tblLURegularChargeDataTable)(base.Tables["tblLURegularCharge"]));
            if ((this.tabletblLURegularCharge != null)) {
                this.tabletblLURegularCharge.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstLURegularCharge";
            this.tabletblLURegularCharge = new tblLURegularChargeDataTable();
            base.Tables.Add(this.tabletblLURegularCharge);
        }

        public partial class tblLURegularChargeDataTable : global::System.Data.TypedTableBase<tblLURegularChargeRow> {
            private global::System.Data.DataColumn columnlngPKLURegularCharge;
            private global::System.Data.DataColumn columnstrName;
            private global::System.Data.DataColumn columnblnDeletable;
            private global::System.Data.DataColumn columndblAmount;
            private global::System.Data.DataColumn columnlngenmAmountType;
            private global::System.Data.DataColumn columnlngenmRegularChargeType;
            private global::System.Data.DataColumn columnlngenmRegularChargeSystemID;
            private global::System.Data.DataColumn columnblnDiscountable;

            public tblLURegularChargeDataTable() {
                this.TableName = "tblLURegularCharge";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKLURegularChargeColumn { get { return this.columnlngPKLURegularCharge; } }
            public global::System.Data.DataColumn strNameColumn { get { return this.columnstrName; } }
            public global::System.Data.DataColumn blnDeletableColumn { get { return this.columnblnDeletable; } }
            public global::System.Data.DataColumn dblAmountColumn { get { return this.columndblAmount; } }
            public global::System.Data.DataColumn lngenmAmountTypeColumn { get { return this.columnlngenmAmountType; } }
            public global::System.Data.DataColumn lngenmRegularChargeTypeColumn { get { return this.columnlngenmRegularChargeType; } }
            public global::System.Data.DataColumn lngenmRegularChargeSystemIDColumn { get { return this.columnlngenmRegularChargeSystemID; } }
            public global::System.Data.DataColumn blnDiscountableColumn { get { return this.columnblnDiscountable; } }

            public int Count { get { return this.Rows.Count; } }

            public tblLURegularChargeRow this[int index] { get { return ((tblLURegularChargeRow)(this.Rows[index])); } }

            public void AddtblLURegularChargeRow(tblLURegularChargeRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblLURegularChargeDataTable cln = ((tblLURegularChargeDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblLURegularChargeDataTable(); }

            internal void InitVars() {
                this.columnlngPKLURegularCharge = base.Columns["lngPKLURegularCharge"];
                this.columnstrName = base.Columns["strName"];
                this.columnblnDeletable = base.Columns["blnDeletable"];
                this.columndblAmount = base.Columns["dblAmount"];
                this.columnlngenmAmountType = base.Columns["lngenmAmountType"];
                this.columnlngenmRegularChargeType = base.Columns["lngenmRegularChargeType"];
                this.columnlngenmRegularChargeSystemID = base.Columns["lngenmRegularChargeSystemID"];
                this.columnblnDiscountable = base.Columns["blnDiscountable"];
            }

            private void InitClass() {
                this.columnlngPKLURegularCharge = new global::System.Data.DataColumn("lngPKLURegularCharge", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKLURegularCharge);
                this.columnstrName = new global::System.Data.DataColumn("strName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrName);
                this.columnblnDeletable = new global::System.Data.DataColumn("blnDeletable", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnDeletable);
                this.columndblAmount = new global::System.Data.DataColumn("dblAmount", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAmount);
                this.columnlngenmAmountType = new global::System.Data.DataColumn("lngenmAmountType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmAmountType);
                this.columnlngenmRegularChargeType = new global::System.Data.DataColumn("lngenmRegularChargeType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmRegularChargeType);
                this.columnlngenmRegularChargeSystemID = new global::System.Data.DataColumn("lngenmRegularChargeSystemID", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmRegularChargeSystemID);
                this.columnblnDiscountable = new global::System.Data.DataColumn("blnDiscountable", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnDiscountable);
            }

            public tblLURegularChargeRow NewtblLURegularChargeRow() { return ((tblLURegularChargeRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblLURegularChargeRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblLURegularChargeRow); }
        }

        public partial class tblLURegularChargeRow : global::System.Data.DataRow {
            private tblLURegularChargeDataTable tabletblLURegularCharge;

            internal tblLURegularChargeRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblLURegularCharge = ((tblLURegularChargeDataTable)(this.Table)); }

            public int lngPKLURegularCharge {
                get {
                    try { return ((int)(this[this.tabletblLURegularCharge.lngPKLURegularChargeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKLURegularCharge' in table 'tblLURegularCharge' is DBNull.", e); }
                }
                set { this[this.tabletblLURegularCharge.lngPKLURegularChargeColumn] = value; }
            }

            public string strName {
                get {
                    try { return ((string)(this[this.tabletblLURegularCharge.strNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strName' in table 'tblLURegularCharge' is DBNull.", e); }
                }
                set { this[this.tabletblLURegularCharge.strNameColumn] = value; }
            }

            public bool blnDeletable {
                get {
                    try { return ((bool)(this[this.tabletblLURegularCharge.blnDeletableColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnDeletable' in table 'tblLURegularCharge' is DBNull.", e); }
                }
                set { this[this.tabletblLURegularCharge.blnDeletableColumn] = value; }
            }

            public double dblAmount {
                get {
                    try { return ((double)(this[this.tabletblLURegularCharge.dblAmountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAmount' in table 'tblLURegularCharge' is DBNull.", e); }
                }
                set { this[this.tabletblLURegularCharge.dblAmountColumn] = value; }
            }

            public int lngenmAmountType {
                get {
                    try { return ((int)(this[this.tabletblLURegularCharge.lngenmAmountTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmAmountType' in table 'tblLURegularCharge' is DBNull.", e); }
                }
                set { this[this.tabletblLURegularCharge.lngenmAmountTypeColumn] = value; }
            }

            public int lngenmRegularChargeType {
                get {
                    try { return ((int)(this[this.tabletblLURegularCharge.lngenmRegularChargeTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmRegularChargeType' in table 'tblLURegularCharge' is DBNull.", e); }
                }
                set { this[this.tabletblLURegularCharge.lngenmRegularChargeTypeColumn] = value; }
            }

            public int lngenmRegularChargeSystemID {
                get {
                    try { return ((int)(this[this.tabletblLURegularCharge.lngenmRegularChargeSystemIDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmRegularChargeSystemID' in table 'tblLURegularCharge' is DBNull.", e); }
                }
                set { this[this.tabletblLURegularCharge.lngenmRegularChargeSystemIDColumn] = value; }
            }

            public bool blnDiscountable {
                get {
                    try { return ((bool)(this[this.tabletblLURegularCharge.blnDiscountableColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnDiscountable' in table 'tblLURegularCharge' is DBNull.", e); }
                }
                set { this[this.tabletblLURegularCharge.blnDiscountableColumn] = value; }
            }
        }
    }
}
