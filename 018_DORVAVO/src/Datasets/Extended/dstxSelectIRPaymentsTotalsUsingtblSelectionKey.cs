// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxSelectIRPaymentsTotalsUsingtblSelectionKey : global::System.Data.DataSet {
        private spxSelectIRPaymentsTotalsUsingtblSelectionKeyDataTable tablespxSelectIRPaymentsTotalsUsingtblSelectionKey;

        public dstxSelectIRPaymentsTotalsUsingtblSelectionKey() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public spxSelectIRPaymentsTotalsUsingtblSelectionKeyDataTable spxSelectIRPaymentsTotalsUsingtblSelectionKey { get { return this.tablespxSelectIRPaymentsTotalsUsingtblSelectionKey; } }

        public override global::System.Data.DataSet Clone() {
            dstxSelectIRPaymentsTotalsUsingtblSelectionKey cln = ((dstxSelectIRPaymentsTotalsUsingtblSelectionKey)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablespxSelectIRPaymentsTotalsUsingtblSelectionKey = ((spxSelectIRPaymentsTotalsUsingtblSelectionKeyDataTable)(base.Tables["spxSelectIRPaymentsTotalsUsingtblSelectionKey"]));
            if ((this.tablespxSelectIRPaymentsTotalsUsingtblSelectionKey != null)) {
                this.tablespxSelectIRPaymentsTotalsUsingtblSelectionKey.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxSelectIRPaymentsTotalsUsingtblSelectionKey";
            this.tablespxSelectIRPaymentsTotalsUsingtblSelectionKey = new spxSelectIRPaymentsTotalsUsingtblSelectionKeyDataTable();
            base.Tables.Add(this.tablespxSelectIRPaymentsTotalsUsingtblSelectionKey);
        }

        public partial class spxSelectIRPaymentsTotalsUsingtblSelectionKeyDataTable : global::System.Data.TypedTableBase<spxSelectIRPaymentsTotalsUsingtblSelectionKeyRow> {
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columnstrCompanyName;
            private global::System.Data.DataColumn columndblSumofdblTax;
            private global::System.Data.DataColumn columndblSumofSLoanDedn;
            private global::System.Data.DataColumn columndblNIEE;
            private global::System.Data.DataColumn columndblNIER;
            private global::System.Data.DataColumn columndblNIEeRebate;
            private global::System.Data.DataColumn columndblNIErRebate;
            private global::System.Data.DataColumn columndblNIErRefund;
            private global::System.Data.DataColumn columndblNIEeRefund;
            private global::System.Data.DataColumn columndblOSPPNIComp;
            private global::System.Data.DataColumn columndblOSPPReclaim;
            private global::System.Data.DataColumn columndblSAPNIComp;
            private global::System.Data.DataColumn columndblSAPReclaim;
            private global::System.Data.DataColumn columndblSharedPLNIComp;
            private global::System.Data.DataColumn columndblSharedPLReclaim;
            private global::System.Data.DataColumn columndblSMPNIComp;
            private global::System.Data.DataColumn columndblSMPReclaim;
            private global::System.Data.DataColumn columnlngMonthlyPeriod;

            public spxSelectIRPaymentsTotalsUsingtblSelectionKeyDataTable() {
                this.TableName = "spxSelectIRPaymentsTotalsUsingtblSelectionKey";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn strCompanyNameColumn { get { return this.columnstrCompanyName; } }
            public global::System.Data.DataColumn dblSumofdblTaxColumn { get { return this.columndblSumofdblTax; } }
            public global::System.Data.DataColumn dblSumofSLoanDednColumn { get { return this.columndblSumofSLoanDedn; } }
            public global::System.Data.DataColumn dblNIEEColumn { get { return this.columndblNIEE; } }
            public global::System.Data.DataColumn dblNIERColumn { get { return this.columndblNIER; } }
            public global::System.Data.DataColumn dblNIEeRebateColumn { get { return this.columndblNIEeRebate; } }
            public global::System.Data.DataColumn dblNIErRebateColumn { get { return this.columndblNIErRebate; } }
            public global::System.Data.DataColumn dblNIErRefundColumn { get { return this.columndblNIErRefund; } }
            public global::System.Data.DataColumn dblNIEeRefundColumn { get { return this.columndblNIEeRefund; } }
            public global::System.Data.DataColumn dblOSPPNICompColumn { get { return this.columndblOSPPNIComp; } }
            public global::System.Data.DataColumn dblOSPPReclaimColumn { get { return this.columndblOSPPReclaim; } }
            public global::System.Data.DataColumn dblSAPNICompColumn { get { return this.columndblSAPNIComp; } }
            public global::System.Data.DataColumn dblSAPReclaimColumn { get { return this.columndblSAPReclaim; } }
            public global::System.Data.DataColumn dblSharedPLNICompColumn { get { return this.columndblSharedPLNIComp; } }
            public global::System.Data.DataColumn dblSharedPLReclaimColumn { get { return this.columndblSharedPLReclaim; } }
            public global::System.Data.DataColumn dblSMPNICompColumn { get { return this.columndblSMPNIComp; } }
            public global::System.Data.DataColumn dblSMPReclaimColumn { get { return this.columndblSMPReclaim; } }
            public global::System.Data.DataColumn lngMonthlyPeriodColumn { get { return this.columnlngMonthlyPeriod; } }

            public int Count { get { return this.Rows.Count; } }

            public spxSelectIRPaymentsTotalsUsingtblSelectionKeyRow this[int index] { get { return ((spxSelectIRPaymentsTotalsUsingtblSelectionKeyRow)(this.Rows[index])); } }

            public void AddspxSelectIRPaymentsTotalsUsingtblSelectionKeyRow(spxSelectIRPaymentsTotalsUsingtblSelectionKeyRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                spxSelectIRPaymentsTotalsUsingtblSelectionKeyDataTable cln = ((spxSelectIRPaymentsTotalsUsingtblSelectionKeyDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new spxSelectIRPaymentsTotalsUsingtblSelectionKeyDataTable(); }

            internal void InitVars() {
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnstrCompanyName = base.Columns["strCompanyName"];
                this.columndblSumofdblTax = base.Columns["dblSumofdblTax"];
                this.columndblSumofSLoanDedn = base.Columns["dblSumofSLoanDedn"];
                this.columndblNIEE = base.Columns["dblNIEE"];
                this.columndblNIER = base.Columns["dblNIER"];
                this.columndblNIEeRebate = base.Columns["dblNIEeRebate"];
                this.columndblNIErRebate = base.Columns["dblNIErRebate"];
                this.columndblNIErRefund = base.Columns["dblNIErRefund"];
                this.columndblNIEeRefund = base.Columns["dblNIEeRefund"];
                this.columndblOSPPNIComp = base.Columns["dblOSPPNIComp"];
                this.columndblOSPPReclaim = base.Columns["dblOSPPReclaim"];
                this.columndblSAPNIComp = base.Columns["dblSAPNIComp"];
                this.columndblSAPReclaim = base.Columns["dblSAPReclaim"];
                this.columndblSharedPLNIComp = base.Columns["dblSharedPLNIComp"];
                this.columndblSharedPLReclaim = base.Columns["dblSharedPLReclaim"];
                this.columndblSMPNIComp = base.Columns["dblSMPNIComp"];
                this.columndblSMPReclaim = base.Columns["dblSMPReclaim"];
                this.columnlngMonthlyPeriod = base.Columns["lngMonthlyPeriod"];
            }

            private void InitClass() {
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columnstrCompanyName = new global::System.Data.DataColumn("strCompanyName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompanyName);
                this.columndblSumofdblTax = new global::System.Data.DataColumn("dblSumofdblTax", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSumofdblTax);
                this.columndblSumofSLoanDedn = new global::System.Data.DataColumn("dblSumofSLoanDedn", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSumofSLoanDedn);
                this.columndblNIEE = new global::System.Data.DataColumn("dblNIEE", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNIEE);
                this.columndblNIER = new global::System.Data.DataColumn("dblNIER", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNIER);
                this.columndblNIEeRebate = new global::System.Data.DataColumn("dblNIEeRebate", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNIEeRebate);
                this.columndblNIErRebate = new global::System.Data.DataColumn("dblNIErRebate", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNIErRebate);
                this.columndblNIErRefund = new global::System.Data.DataColumn("dblNIErRefund", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNIErRefund);
                this.columndblNIEeRefund = new global::System.Data.DataColumn("dblNIEeRefund", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNIEeRefund);
                this.columndblOSPPNIComp = new global::System.Data.DataColumn("dblOSPPNIComp", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblOSPPNIComp);
                this.columndblOSPPReclaim = new global::System.Data.DataColumn("dblOSPPReclaim", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblOSPPReclaim);
                this.columndblSAPNIComp = new global::System.Data.DataColumn("dblSAPNIComp", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSAPNIComp);
                this.columndblSAPReclaim = new global::System.Data.DataColumn("dblSAPReclaim", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSAPReclaim);
                this.columndblSharedPLNIComp = new global::System.Data.DataColumn("dblSharedPLNIComp", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSharedPLNIComp);
                this.columndblSharedPLReclaim = new global::System.Data.DataColumn("dblSharedPLReclaim", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSharedPLReclaim);
                this.columndblSMPNIComp = new global::System.Data.DataColumn("dblSMPNIComp", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSMPNIComp);
                this.columndblSMPReclaim = new global::System.Data.DataColumn("dblSMPReclaim", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSMPReclaim);
                this.columnlngMonthlyPeriod = new global::System.Data.DataColumn("lngMonthlyPeriod", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngMonthlyPeriod);
            }

            public spxSelectIRPaymentsTotalsUsingtblSelectionKeyRow NewspxSelectIRPaymentsTotalsUsingtblSelectionKeyRow() { return ((spxSelectIRPaymentsTotalsUsingtblSelectionKeyRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new spxSelectIRPaymentsTotalsUsingtblSelectionKeyRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(spxSelectIRPaymentsTotalsUsingtblSelectionKeyRow); }
        }

        public partial class spxSelectIRPaymentsTotalsUsingtblSelectionKeyRow : global::System.Data.DataRow {
            private spxSelectIRPaymentsTotalsUsingtblSelectionKeyDataTable tablespxSelectIRPaymentsTotalsUsingtblSelectionKey;

            internal spxSelectIRPaymentsTotalsUsingtblSelectionKeyRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablespxSelectIRPaymentsTotalsUsingtblSelectionKey = ((spxSelectIRPaymentsTotalsUsingtblSelectionKeyDataTable)(this.Table)); }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tablespxSelectIRPaymentsTotalsUsingtblSelectionKey.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'spxSelectIRPaymentsTotalsUsingtblSelectionKey' is DBNull.", e); }
                }
                set { this[this.tablespxSelectIRPaymentsTotalsUsingtblSelectionKey.lngFKCompanyColumn] = value; }
            }

            public string strCompanyName {
                get {
                    try { return ((string)(this[this.tablespxSelectIRPaymentsTotalsUsingtblSelectionKey.strCompanyNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompanyName' in table 'spxSelectIRPaymentsTotalsUsingtblSelectionKey' is DBNull.", e); }
                }
                set { this[this.tablespxSelectIRPaymentsTotalsUsingtblSelectionKey.strCompanyNameColumn] = value; }
            }

            public double dblSumofdblTax {
                get {
                    try { return ((double)(this[this.tablespxSelectIRPaymentsTotalsUsingtblSelectionKey.dblSumofdblTaxColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSumofdblTax' in table 'spxSelectIRPaymentsTotalsUsingtblSelectionKey' is DBNull.", e); }
                }
                set { this[this.tablespxSelectIRPaymentsTotalsUsingtblSelectionKey.dblSumofdblTaxColumn] = value; }
            }

            public double dblSumofSLoanDedn {
                get {
                    try { return ((double)(this[this.tablespxSelectIRPaymentsTotalsUsingtblSelectionKey.dblSumofSLoanDednColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSumofSLoanDedn' in table 'spxSelectIRPaymentsTotalsUsingtblSelectionKey' is DBNull.", e); }
                }
                set { this[this.tablespxSelectIRPaymentsTotalsUsingtblSelectionKey.dblSumofSLoanDednColumn] = value; }
            }

            public double dblNIEE {
                get {
                    try { return ((double)(this[this.tablespxSelectIRPaymentsTotalsUsingtblSelectionKey.dblNIEEColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNIEE' in table 'spxSelectIRPaymentsTotalsUsingtblSelectionKey' is DBNull.", e); }
                }
                set { this[this.tablespxSelectIRPaymentsTotalsUsingtblSelectionKey.dblNIEEColumn] = value; }
            }

            public double dblNIER {
                get {
                    try { return ((double)(this[this.tablespxSelectIRPaymentsTotalsUsingtblSelectionKey.dblNIERColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNIER' in table 'spxSelectIRPaymentsTotalsUsingtblSelectionKey' is DBNull.", e); }
                }
                set { this[this.tablespxSelectIRPaymentsTotalsUsingtblSelectionKey.dblNIERColumn] = value; }
            }

            public double dblNIEeRebate {
                get {
                    try { return ((double)(this[this.tablespxSelectIRPaymentsTotalsUsingtblSelectionKey.dblNIEeRebateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNIEeRebate' in table 'spxSelectIRPaymentsTotalsUsingtblSelectionKey' is DBNull.", e); }
                }
                set { this[this.tablespxSelectIRPaymentsTotalsUsingtblSelectionKey.dblNIEeRebateColumn] = value; }
            }

            public double dblNIErRebate {
                get {
                    try { return ((double)(this[this.tablespxSelectIRPaymentsTotalsUsingtblSelectionKey.dblNIErRebateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNIErRebate' in table 'spxSelectIRPaymentsTotalsUsingtblSelectionKey' is DBNull.", e); }
                }
                set { this[this.tablespxSelectIRPaymentsTotalsUsingtblSelectionKey.dblNIErRebateColumn] = value; }
            }

            public double dblNIErRefund {
                get {
                    try { return ((double)(this[this.tablespxSelectIRPaymentsTotalsUsingtblSelectionKey.dblNIErRefundColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNIErRefund' in table 'spxSelectIRPaymentsTotalsUsingtblSelectionKey' is DBNull.", e); }
                }
                set { this[this.tablespxSelectIRPaymentsTotalsUsingtblSelectionKey.dblNIErRefundColumn] = value; }
            }

            public double dblNIEeRefund {
                get {
                    try { return ((double)(this[this.tablespxSelectIRPaymentsTotalsUsingtblSelectionKey.dblNIEeRefundColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNIEeRefund' in table 'spxSelectIRPaymentsTotalsUsingtblSelectionKey' is DBNull.", e); }
                }
                set { this[this.tablespxSelectIRPaymentsTotalsUsingtblSelectionKey.dblNIEeRefundColumn] = value; }
            }

            public double dblOSPPNIComp {
                get {
                    try { return ((double)(this[this.tablespxSelectIRPaymentsTotalsUsingtblSelectionKey.dblOSPPNICompColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblOSPPNIComp' in table 'spxSelectIRPaymentsTotalsUsingtblSelectionKey' is DBNull.", e); }
                }
                set { this[this.tablespxSelectIRPaymentsTotalsUsingtblSelectionKey.dblOSPPNICompColumn] = value; }
            }

            public double dblOSPPReclaim {
                get {
                    try { return ((double)(this[this.tablespxSelectIRPaymentsTotalsUsingtblSelectionKey.dblOSPPReclaimColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblOSPPReclaim' in table 'spxSelectIRPaymentsTotalsUsingtblSelectionKey' is DBNull.", e); }
                }
                set { this[this.tablespxSelectIRPaymentsTotalsUsingtblSelectionKey.dblOSPPReclaimColumn] = value; }
            }

            public double dblSAPNIComp {
                get {
                    try { return ((double)(this[this.tablespxSelectIRPaymentsTotalsUsingtblSelectionKey.dblSAPNICompColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSAPNIComp' in table 'spxSelectIRPaymentsTotalsUsingtblSelectionKey' is DBNull.", e); }
                }
                set { this[this.tablespxSelectIRPaymentsTotalsUsingtblSelectionKey.dblSAPNICompColumn] = value; }
            }

            public double dblSAPReclaim {
                get {
                    try { return ((double)(this[this.tablespxSelectIRPaymentsTotalsUsingtblSelectionKey.dblSAPReclaimColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSAPReclaim' in table 'spxSelectIRPaymentsTotalsUsingtblSelectionKey' is DBNull.", e); }
                }
                set { this[this.tablespxSelectIRPaymentsTotalsUsingtblSelectionKey.dblSAPReclaimColumn] = value; }
            }

            public double dblSharedPLNIComp {
                get {
                    try { return ((double)(this[this.tablespxSelectIRPaymentsTotalsUsingtblSelectionKey.dblSharedPLNICompColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSharedPLNIComp' in table 'spxSelectIRPaymentsTotalsUsingtblSelectionKey' is DBNull.", e); }
                }
                set { this[this.tablespxSelectIRPaymentsTotalsUsingtblSelectionKey.dblSharedPLNICompColumn] = value; }
            }

            public double dblSharedPLReclaim {
                get {
                    try { return ((double)(this[this.tablespxSelectIRPaymentsTotalsUsingtblSelectionKey.dblSharedPLReclaimColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSharedPLReclaim' in table 'spxSelectIRPaymentsTotalsUsingtblSelectionKey' is DBNull.", e); }
                }
                set { this[this.tablespxSelectIRPaymentsTotalsUsingtblSelectionKey.dblSharedPLReclaimColumn] = value; }
            }

            public double dblSMPNIComp {
                get {
                    try { return ((double)(this[this.tablespxSelectIRPaymentsTotalsUsingtblSelectionKey.dblSMPNICompColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSMPNIComp' in table 'spxSelectIRPaymentsTotalsUsingtblSelectionKey' is DBNull.", e); }
                }
                set { this[this.tablespxSelectIRPaymentsTotalsUsingtblSelectionKey.dblSMPNICompColumn] = value; }
            }

            public double dblSMPReclaim {
                get {
                    try { return ((double)(this[this.tablespxSelectIRPaymentsTotalsUsingtblSelectionKey.dblSMPReclaimColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSMPReclaim' in table 'spxSelectIRPaymentsTotalsUsingtblSelectionKey' is DBNull.", e); }
                }
                set { this[this.tablespxSelectIRPaymentsTotalsUsingtblSelectionKey.dblSMPReclaimColumn] = value; }
            }

            public int lngMonthlyPeriod {
                get {
                    try { return ((int)(this[this.tablespxSelectIRPaymentsTotalsUsingtblSelectionKey.lngMonthlyPeriodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngMonthlyPeriod' in table 'spxSelectIRPaymentsTotalsUsingtblSelectionKey' is DBNull.", e); }
                }
                set { this[this.tablespxSelectIRPaymentsTotalsUsingtblSelectionKey.lngMonthlyPeriodColumn] = value; }
            }
        }
    }
}
