// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxSelectEmploymentAllowanceTotals : global::System.Data.DataSet {
        private spxSelectEmploymentAllowanceTotalsDataTable tablespxSelectEmploymentAllowanceTotals;

        public dstxSelectEmploymentAllowanceTotals() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public spxSelectEmploymentAllowanceTotalsDataTable spxSelectEmploymentAllowanceTotals { get { return this.tablespxSelectEmploymentAllowanceTotals; } }

        public override global::System.Data.DataSet Clone() {
            dstxSelectEmploymentAllowanceTotals cln = ((dstxSelectEmploymentAllowanceTotals)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablespxSelectEmploymentAllowanceTotals = ((spxSelectEmploymentAllowanceTotalsDataTable)(base.Tables["spxSelectEmploymentAllowanceTotals"]));
            if ((this.tablespxSelectEmploymentAllowanceTotals != null)) {
                this.tablespxSelectEmploymentAllowanceTotals.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxSelectEmploymentAllowanceTotals";
            this.tablespxSelectEmploymentAllowanceTotals = new spxSelectEmploymentAllowanceTotalsDataTable();
            base.Tables.Add(this.tablespxSelectEmploymentAllowanceTotals);
        }

        public partial class spxSelectEmploymentAllowanceTotalsDataTable : global::System.Data.TypedTableBase<spxSelectEmploymentAllowanceTotalsRow> {
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columndblNIER;
            private global::System.Data.DataColumn columndblNIErRebate;
            private global::System.Data.DataColumn columndblNIErRefund;
            private global::System.Data.DataColumn columnlngMonthlyPeriod;
            private global::System.Data.DataColumn columndblSumofdblTax;
            private global::System.Data.DataColumn columndblNIEE;
            private global::System.Data.DataColumn columndblNIEeRebate;
            private global::System.Data.DataColumn columndblNIEeRefund;

            public spxSelectEmploymentAllowanceTotalsDataTable() {
                this.TableName = "spxSelectEmploymentAllowanceTotals";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn dblNIERColumn { get { return this.columndblNIER; } }
            public global::System.Data.DataColumn dblNIErRebateColumn { get { return this.columndblNIErRebate; } }
            public global::System.Data.DataColumn dblNIErRefundColumn { get { return this.columndblNIErRefund; } }
            public global::System.Data.DataColumn lngMonthlyPeriodColumn { get { return this.columnlngMonthlyPeriod; } }
            public global::System.Data.DataColumn dblSumofdblTaxColumn { get { return this.columndblSumofdblTax; } }
            public global::System.Data.DataColumn dblNIEEColumn { get { return this.columndblNIEE; } }
            public global::System.Data.DataColumn dblNIEeRebateColumn { get { return this.columndblNIEeRebate; } }
            public global::System.Data.DataColumn dblNIEeRefundColumn { get { return this.columndblNIEeRefund; } }

            public int Count { get { return this.Rows.Count; } }

            public spxSelectEmploymentAllowanceTotalsRow this[int index] { get { return ((spxSelectEmploymentAllowanceTotalsRow)(this.Rows[index])); } }

            public void AddspxSelectEmploymentAllowanceTotalsRow(spxSelectEmploymentAllowanceTotalsRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                spxSelectEmploymentAllowanceTotalsDataTable cln = ((spxSelectEmploymentAllowanceTotalsDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new spxSelectEmploymentAllowanceTotalsDataTable(); }

            internal void InitVars() {
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columndblNIER = base.Columns["dblNIER"];
                this.columndblNIErRebate = base.Columns["dblNIErRebate"];
                this.columndblNIErRefund = base.Columns["dblNIErRefund"];
                this.columnlngMonthlyPeriod = base.Columns["lngMonthlyPeriod"];
                this.columndblSumofdblTax = base.Columns["dblSumofdblTax"];
                this.columndblNIEE = base.Columns["dblNIEE"];
                this.columndblNIEeRebate = base.Columns["dblNIEeRebate"];
                this.columndblNIEeRefund = base.Columns["dblNIEeRefund"];
            }

            private void InitClass() {
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columndblNIER = new global::System.Data.DataColumn("dblNIER", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNIER);
                this.columndblNIErRebate = new global::System.Data.DataColumn("dblNIErRebate", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNIErRebate);
                this.columndblNIErRefund = new global::System.Data.DataColumn("dblNIErRefund", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNIErRefund);
                this.columnlngMonthlyPeriod = new global::System.Data.DataColumn("lngMonthlyPeriod", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngMonthlyPeriod);
                this.columndblSumofdblTax = new global::System.Data.DataColumn("dblSumofdblTax", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSumofdblTax);
                this.columndblNIEE = new global::System.Data.DataColumn("dblNIEE", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNIEE);
                this.columndblNIEeRebate = new global::System.Data.DataColumn("dblNIEeRebate", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNIEeRebate);
                this.columndblNIEeRefund = new global::System.Data.DataColumn("dblNIEeRefund", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNIEeRefund);
            }

            public spxSelectEmploymentAllowanceTotalsRow NewspxSelectEmploymentAllowanceTotalsRow() { return ((spxSelectEmploymentAllowanceTotalsRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new spxSelectEmploymentAllowanceTotalsRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(spxSelectEmploymentAllowanceTotalsRow); }
        }

        public partial class spxSelectEmploymentAllowanceTotalsRow : global::System.Data.DataRow {
            private spxSelectEmploymentAllowanceTotalsDataTable tablespxSelectEmploymentAllowanceTotals;

            internal spxSelectEmploymentAllowanceTotalsRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablespxSelectEmploymentAllowanceTotals = ((spxSelectEmploymentAllowanceTotalsDataTable)(this.Table)); }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tablespxSelectEmploymentAllowanceTotals.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'spxSelectEmploymentAllowanceTotals' is DBNull.", e); }
                }
                set { this[this.tablespxSelectEmploymentAllowanceTotals.lngFKCompanyColumn] = value; }
            }

            public double dblNIER {
                get {
                    try { return ((double)(this[this.tablespxSelectEmploymentAllowanceTotals.dblNIERColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNIER' in table 'spxSelectEmploymentAllowanceTotals' is DBNull.", e); }
                }
                set { this[this.tablespxSelectEmploymentAllowanceTotals.dblNIERColumn] = value; }
            }

            public double dblNIErRebate {
                get {
                    try { return ((double)(this[this.tablespxSelectEmploymentAllowanceTotals.dblNIErRebateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNIErRebate' in table 'spxSelectEmploymentAllowanceTotals' is DBNull.", e); }
                }
                set { this[this.tablespxSelectEmploymentAllowanceTotals.dblNIErRebateColumn] = value; }
            }

            public double dblNIErRefund {
                get {
                    try { return ((double)(this[this.tablespxSelectEmploymentAllowanceTotals.dblNIErRefundColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNIErRefund' in table 'spxSelectEmploymentAllowanceTotals' is DBNull.", e); }
                }
                set { this[this.tablespxSelectEmploymentAllowanceTotals.dblNIErRefundColumn] = value; }
            }

            public int lngMonthlyPeriod {
                get {
                    try { return ((int)(this[this.tablespxSelectEmploymentAllowanceTotals.lngMonthlyPeriodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngMonthlyPeriod' in table 'spxSelectEmploymentAllowanceTotals' is DBNull.", e); }
                }
                set { this[this.tablespxSelectEmploymentAllowanceTotals.lngMonthlyPeriodColumn] = value; }
            }

            public double dblSumofdblTax {
                get {
                    try { return ((double)(this[this.tablespxSelectEmploymentAllowanceTotals.dblSumofdblTaxColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSumofdblTax' in table 'spxSelectEmploymentAllowanceTotals' is DBNull.", e); }
                }
                set { this[this.tablespxSelectEmploymentAllowanceTotals.dblSumofdblTaxColumn] = value; }
            }

            public double dblNIEE {
                get {
                    try { return ((double)(this[this.tablespxSelectEmploymentAllowanceTotals.dblNIEEColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNIEE' in table 'spxSelectEmploymentAllowanceTotals' is DBNull.", e); }
                }
                set { this[this.tablespxSelectEmploymentAllowanceTotals.dblNIEEColumn] = value; }
            }

            public double dblNIEeRebate {
                get {
                    try { return ((double)(this[this.tablespxSelectEmploymentAllowanceTotals.dblNIEeRebateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNIEeRebate' in table 'spxSelectEmploymentAllowanceTotals' is DBNull.", e); }
                }
                set { this[this.tablespxSelectEmploymentAllowanceTotals.dblNIEeRebateColumn] = value; }
            }

            public double dblNIEeRefund {
                get {
                    try { return ((double)(this[this.tablespxSelectEmploymentAllowanceTotals.dblNIEeRefundColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNIEeRefund' in table 'spxSelectEmploymentAllowanceTotals' is DBNull.", e); }
                }
                set { this[this.tablespxSelectEmploymentAllowanceTotals.dblNIEeRefundColumn] = value; }
            }
        }
    }
}
