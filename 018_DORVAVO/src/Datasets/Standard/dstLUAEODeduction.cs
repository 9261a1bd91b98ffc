// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstLUAEODeduction : global::System.Data.DataSet {
        private tblLUAEODeductionDataTable tabletblLUAEODeduction;

        public dstLUAEODeduction() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblLUAEODeductionDataTable tblLUAEODeduction { get { return this.tabletblLUAEODeduction; } }

        public override global::System.Data.DataSet Clone() {
            dstLUAEODeduction cln = ((dstLUAEODeduction)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblLUAEODeduction = ((tblLUAEODeductionDataTable)(base.Tables["tblLUAEODeduction"]));
            if ((this.tabletblLUAEODeduction != null)) {
                this.tabletblLUAEODeduction.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstLUAEODeduction";
            this.tabletblLUAEODeduction = new tblLUAEODeductionDataTable();
            base.Tables.Add(this.tabletblLUAEODeduction);
        }

        public partial class tblLUAEODeductionDataTable : global::System.Data.TypedTableBase<tblLUAEODeductionRow> {
            private global::System.Data.DataColumn columnlngPKLUAEODeduction;
            private global::System.Data.DataColumn columnstrPayFrequency;
            private global::System.Data.DataColumn columndblLowerEarnings;
            private global::System.Data.DataColumn columndblUpperEarnings;
            private global::System.Data.DataColumn columndblDeductionAmount;
            private global::System.Data.DataColumn columnlngDeductionPercentage;
            private global::System.Data.DataColumn columnlngRemainderPercentage;
            private global::System.Data.DataColumn columnlngAEOType;

            public tblLUAEODeductionDataTable() {
                this.TableName = "tblLUAEODeduction";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKLUAEODeductionColumn { get { return this.columnlngPKLUAEODeduction; } }
            public global::System.Data.DataColumn strPayFrequencyColumn { get { return this.columnstrPayFrequency; } }
            public global::System.Data.DataColumn dblLowerEarningsColumn { get { return this.columndblLowerEarnings; } }
            public global::System.Data.DataColumn dblUpperEarningsColumn { get { return this.columndblUpperEarnings; } }
            public global::System.Data.DataColumn dblDeductionAmountColumn { get { return this.columndblDeductionAmount; } }
            public global::System.Data.DataColumn lngDeductionPercentageColumn { get { return this.columnlngDeductionPercentage; } }
            public global::System.Data.DataColumn lngRemainderPercentageColumn { get { return this.columnlngRemainderPercentage; } }
            public global::System.Data.DataColumn lngAEOTypeColumn { get { return this.columnlngAEOType; } }

            public int Count { get { return this.Rows.Count; } }

            public tblLUAEODeductionRow this[int index] { get { return ((tblLUAEODeductionRow)(this.Rows[index])); } }

            public void AddtblLUAEODeductionRow(tblLUAEODeductionRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblLUAEODeductionDataTable cln = ((tblLUAEODeductionDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblLUAEODeductionDataTable(); }

            internal void InitVars() {
                this.columnlngPKLUAEODeduction = base.Columns["lngPKLUAEODeduction"];
                this.columnstrPayFrequency = base.Columns["strPayFrequency"];
                this.columndblLowerEarnings = base.Columns["dblLowerEarnings"];
                this.columndblUpperEarnings = base.Columns["dblUpperEarnings"];
                this.columndblDeductionAmount = base.Columns["dblDeductionAmount"];
                this.columnlngDeductionPercentage = base.Columns["lngDeductionPercentage"];
                this.columnlngRemainderPercentage = base.Columns["lngRemainderPercentage"];
                this.columnlngAEOType = base.Columns["lngAEOType"];
            }

            private void InitClass() {
                this.columnlngPKLUAEODeduction = new global::System.Data.DataColumn("lngPKLUAEODeduction", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKLUAEODeduction);
                this.columnstrPayFrequency = new global::System.Data.DataColumn("strPayFrequency", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPayFrequency);
                this.columndblLowerEarnings = new global::System.Data.DataColumn("dblLowerEarnings", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblLowerEarnings);
                this.columndblUpperEarnings = new global::System.Data.DataColumn("dblUpperEarnings", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblUpperEarnings);
                this.columndblDeductionAmount = new global::System.Data.DataColumn("dblDeductionAmount", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblDeductionAmount);
                this.columnlngDeductionPercentage = new global::System.Data.DataColumn("lngDeductionPercentage", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngDeductionPercentage);
                this.columnlngRemainderPercentage = new global::System.Data.DataColumn("lngRemainderPercentage", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngRemainderPercentage);
                this.columnlngAEOType = new global::System.Data.DataColumn("lngAEOType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngAEOType);
            }

            public tblLUAEODeductionRow NewtblLUAEODeductionRow() { return ((tblLUAEODeductionRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblLUAEODeductionRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblLUAEODeductionRow); }
        }

        public partial class tblLUAEODeductionRow : global::System.Data.DataRow {
            private tblLUAEODeductionDataTable tabletblLUAEODeduction;

            internal tblLUAEODeductionRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblLUAEODeduction = ((tblLUAEODeductionDataTable)(this.Table)); }

            public int lngPKLUAEODeduction {
                get {
                    try { return ((int)(this[this.tabletblLUAEODeduction.lngPKLUAEODeductionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKLUAEODeduction' in table 'tblLUAEODeduction' is DBNull.", e); }
                }
                set { this[this.tabletblLUAEODeduction.lngPKLUAEODeductionColumn] = value; }
            }

            public string strPayFrequency {
                get {
                    try { return ((string)(this[this.tabletblLUAEODeduction.strPayFrequencyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPayFrequency' in table 'tblLUAEODeduction' is DBNull.", e); }
                }
                set { this[this.tabletblLUAEODeduction.strPayFrequencyColumn] = value; }
            }

            public double dblLowerEarnings {
                get {
                    try { return ((double)(this[this.tabletblLUAEODeduction.dblLowerEarningsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblLowerEarnings' in table 'tblLUAEODeduction' is DBNull.", e); }
                }
                set { this[this.tabletblLUAEODeduction.dblLowerEarningsColumn] = value; }
            }

            public double dblUpperEarnings {
                get {
                    try { return ((double)(this[this.tabletblLUAEODeduction.dblUpperEarningsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblUpperEarnings' in table 'tblLUAEODeduction' is DBNull.", e); }
                }
                set { this[this.tabletblLUAEODeduction.dblUpperEarningsColumn] = value; }
            }

            public double dblDeductionAmount {
                get {
                    try { return ((double)(this[this.tabletblLUAEODeduction.dblDeductionAmountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblDeductionAmount' in table 'tblLUAEODeduction' is DBNull.", e); }
                }
                set { this[this.tabletblLUAEODeduction.dblDeductionAmountColumn] = value; }
            }

            public int lngDeductionPercentage {
                get {
                    try { return ((int)(this[this.tabletblLUAEODeduction.lngDeductionPercentageColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngDeductionPercentage' in table 'tblLUAEODeduction' is DBNull.", e); }
                }
                set { this[this.tabletblLUAEODeduction.lngDeductionPercentageColumn] = value; }
            }

            public int lngRemainderPercentage {
                get {
                    try { return ((int)(this[this.tabletblLUAEODeduction.lngRemainderPercentageColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngRemainderPercentage' in table 'tblLUAEODeduction' is DBNull.", e); }
                }
                set { this[this.tabletblLUAEODeduction.lngRemainderPercentageColumn] = value; }
            }

            public int lngAEOType {
                get {
                    try { return ((int)(this[this.tabletblLUAEODeduction.lngAEOTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngAEOType' in table 'tblLUAEODeduction' is DBNull.", e); }
                }
                set { this[this.tabletblLUAEODeduction.lngAEOTypeColumn] = value; }
            }
        }
    }
}
