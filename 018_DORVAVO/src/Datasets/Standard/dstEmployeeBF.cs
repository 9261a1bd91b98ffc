// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstEmployeeBF : global::System.Data.DataSet {
        private tblEmployeeBFDataTable tabletblEmployeeBF;

        public dstEmployeeBF() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblEmployeeBFDataTable tblEmployeeBF { get { return this.tabletblEmployeeBF; } }

        public override global::System.Data.DataSet Clone() {
            dstEmployeeBF cln = ((dstEmployeeBF)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblEmployeeBF = ((tblEmployeeBFDataTable)(base.Tables["tblEmployeeBF"]));
            if ((this.tabletblEmployeeBF != null)) {
                this.tabletblEmployeeBF.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstEmployeeBF";
            this.tabletblEmployeeBF = new tblEmployeeBFDataTable();
            base.Tables.Add(this.tabletblEmployeeBF);
        }

        public partial class tblEmployeeBFDataTable : global::System.Data.TypedTableBase<tblEmployeeBFRow> {
            private global::System.Data.DataColumn columnlngFKEmployee;
            private global::System.Data.DataColumn columnlngTaxWM;
            private global::System.Data.DataColumn columndblGP;
            private global::System.Data.DataColumn columndblTax;
            private global::System.Data.DataColumn columndblNetPay;
            private global::System.Data.DataColumn columndblRound;
            private global::System.Data.DataColumn columndblSSP;
            private global::System.Data.DataColumn columndblSMP;
            private global::System.Data.DataColumn columndblSMPReclaim;
            private global::System.Data.DataColumn columndblSAP;
            private global::System.Data.DataColumn columndblSAPReclaim;
            private global::System.Data.DataColumn columndblSPP;
            private global::System.Data.DataColumn columndblSPPReclaim;
            private global::System.Data.DataColumn columndblSLoan;
            private global::System.Data.DataColumn columndblWFTC;
            private global::System.Data.DataColumn columndblNICars;
            private global::System.Data.DataColumn columndblNIHoliday;
            private global::System.Data.DataColumn columndblTaxGrs;
            private global::System.Data.DataColumn columndblHolidayCredits;
            private global::System.Data.DataColumn columndblHolidayAccrued;
            private global::System.Data.DataColumn columndblFreePay;
            private global::System.Data.DataColumn columndblLELToSecTEarnings;
            private global::System.Data.DataColumn columndblSecTToPriTEarnings;
            private global::System.Data.DataColumn columndblPriTToUAPEarnings;
            private global::System.Data.DataColumn columndblOSPP;
            private global::System.Data.DataColumn columndblASPP;
            private global::System.Data.DataColumn columndblOSPPReclaim;
            private global::System.Data.DataColumn columndblASPPReclaim;
            private global::System.Data.DataColumn columndblShPP;
            private global::System.Data.DataColumn columndblShPPReclaim;
            private global::System.Data.DataColumn columndblTaxableBenefit;
            private global::System.Data.DataColumn columnlngPKEmployeeBF;

            public tblEmployeeBFDataTable() {
                this.TableName = "tblEmployeeBF";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngFKEmployeeColumn { get { return this.columnlngFKEmployee; } }
            public global::System.Data.DataColumn lngTaxWMColumn { get { return this.columnlngTaxWM; } }
            public global::System.Data.DataColumn dblGPColumn { get { return this.columndblGP; } }
            public global::System.Data.DataColumn dblTaxColumn { get { return this.columndblTax; } }
            public global::System.Data.DataColumn dblNetPayColumn { get { return this.columndblNetPay; } }
            public global::System.Data.DataColumn dblRoundColumn { get { return this.columndblRound; } }
            public global::System.Data.DataColumn dblSSPColumn { get { return this.columndblSSP; } }
            public global::System.Data.DataColumn dblSMPColumn { get { return this.columndblSMP; } }
            public global::System.Data.DataColumn dblSMPReclaimColumn { get { return this.columndblSMPReclaim; } }
            public global::System.Data.DataColumn dblSAPColumn { get { return this.columndblSAP; } }
            public global::System.Data.DataColumn dblSAPReclaimColumn { get { return this.columndblSAPReclaim; } }
            public global::System.Data.DataColumn dblSPPColumn { get { return this.columndblSPP; } }
            public global::System.Data.DataColumn dblSPPReclaimColumn { get { return this.columndblSPPReclaim; } }
            public global::System.Data.DataColumn dblSLoanColumn { get { return this.columndblSLoan; } }
            public global::System.Data.DataColumn dblWFTCColumn { get { return this.columndblWFTC; } }
            public global::System.Data.DataColumn dblNICarsColumn { get { return this.columndblNICars; } }
            public global::System.Data.DataColumn dblNIHolidayColumn { get { return this.columndblNIHoliday; } }
            public global::System.Data.DataColumn dblTaxGrsColumn { get { return this.columndblTaxGrs; } }
            public global::System.Data.DataColumn dblHolidayCreditsColumn { get { return this.columndblHolidayCredits; } }
            public global::System.Data.DataColumn dblHolidayAccruedColumn { get { return this.columndblHolidayAccrued; } }
            public global::System.Data.DataColumn dblFreePayColumn { get { return this.columndblFreePay; } }
            public global::System.Data.DataColumn dblLELToSecTEarningsColumn { get { return this.columndblLELToSecTEarnings; } }
            public global::System.Data.DataColumn dblSecTToPriTEarningsColumn { get { return this.columndblSecTToPriTEarnings; } }
            public global::System.Data.DataColumn dblPriTToUAPEarningsColumn { get { return this.columndblPriTToUAPEarnings; } }
            public global::System.Data.DataColumn dblOSPPColumn { get { return this.columndblOSPP; } }
            public global::System.Data.DataColumn dblASPPColumn { get { return this.columndblASPP; } }
            public global::System.Data.DataColumn dblOSPPReclaimColumn { get { return this.columndblOSPPReclaim; } }
            public global::System.Data.DataColumn dblASPPReclaimColumn { get { return this.columndblASPPReclaim; } }
            public global::System.Data.DataColumn dblShPPColumn { get { return this.columndblShPP; } }
            public global::System.Data.DataColumn dblShPPReclaimColumn { get { return this.columndblShPPReclaim; } }
            public global::System.Data.DataColumn dblTaxableBenefitColumn { get { return this.columndblTaxableBenefit; } }
            public global::System.Data.DataColumn lngPKEmployeeBFColumn { get { return this.columnlngPKEmployeeBF; } }

            public int Count { get { return this.Rows.Count; } }

            public tblEmployeeBFRow this[int index] { get { return ((tblEmployeeBFRow)(this.Rows[index])); } }

            public void AddtblEmployeeBFRow(tblEmployeeBFRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblEmployeeBFDataTable cln = ((tblEmployeeBFDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblEmployeeBFDataTable(); }

            internal void InitVars() {
                this.columnlngFKEmployee = base.Columns["lngFKEmployee"];
                this.columnlngTaxWM = base.Columns["lngTaxWM"];
                this.columndblGP = base.Columns["dblGP"];
                this.columndblTax = base.Columns["dblTax"];
                this.columndblNetPay = base.Columns["dblNetPay"];
                this.columndblRound = base.Columns["dblRound"];
                this.columndblSSP = base.Columns["dblSSP"];
                this.columndblSMP = base.Columns["dblSMP"];
                this.columndblSMPReclaim = base.Columns["dblSMPReclaim"];
                this.columndblSAP = base.Columns["dblSAP"];
                this.columndblSAPReclaim = base.Columns["dblSAPReclaim"];
                this.columndblSPP = base.Columns["dblSPP"];
                this.columndblSPPReclaim = base.Columns["dblSPPReclaim"];
                this.columndblSLoan = base.Columns["dblSLoan"];
                this.columndblWFTC = base.Columns["dblWFTC"];
                this.columndblNICars = base.Columns["dblNICars"];
                this.columndblNIHoliday = base.Columns["dblNIHoliday"];
                this.columndblTaxGrs = base.Columns["dblTaxGrs"];
                this.columndblHolidayCredits = base.Columns["dblHolidayCredits"];
                this.columndblHolidayAccrued = base.Columns["dblHolidayAccrued"];
                this.columndblFreePay = base.Columns["dblFreePay"];
                this.columndblLELToSecTEarnings = base.Columns["dblLELToSecTEarnings"];
                this.columndblSecTToPriTEarnings = base.Columns["dblSecTToPriTEarnings"];
                this.columndblPriTToUAPEarnings = base.Columns["dblPriTToUAPEarnings"];
                this.columndblOSPP = base.Columns["dblOSPP"];
                this.columndblASPP = base.Columns["dblASPP"];
                this.columndblOSPPReclaim = base.Columns["dblOSPPReclaim"];
                this.columndblASPPReclaim = base.Columns["dblASPPReclaim"];
                this.columndblShPP = base.Columns["dblShPP"];
                this.columndblShPPReclaim = base.Columns["dblShPPReclaim"];
                this.columndblTaxableBenefit = base.Columns["dblTaxableBenefit"];
                this.columnlngPKEmployeeBF = base.Columns["lngPKEmployeeBF"];
            }

            private void InitClass() {
                this.columnlngFKEmployee = new global::System.Data.DataColumn("lngFKEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmployee);
                this.columnlngTaxWM = new global::System.Data.DataColumn("lngTaxWM", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngTaxWM);
                this.columndblGP = new global::System.Data.DataColumn("dblGP", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblGP);
                this.columndblTax = new global::System.Data.DataColumn("dblTax", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblTax);
                this.columndblNetPay = new global::System.Data.DataColumn("dblNetPay", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNetPay);
                this.columndblRound = new global::System.Data.DataColumn("dblRound", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblRound);
                this.columndblSSP = new global::System.Data.DataColumn("dblSSP", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSSP);
                this.columndblSMP = new global::System.Data.DataColumn("dblSMP", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSMP);
                this.columndblSMPReclaim = new global::System.Data.DataColumn("dblSMPReclaim", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSMPReclaim);
                this.columndblSAP = new global::System.Data.DataColumn("dblSAP", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSAP);
                this.columndblSAPReclaim = new global::System.Data.DataColumn("dblSAPReclaim", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSAPReclaim);
                this.columndblSPP = new global::System.Data.DataColumn("dblSPP", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSPP);
                this.columndblSPPReclaim = new global::System.Data.DataColumn("dblSPPReclaim", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSPPReclaim);
                this.columndblSLoan = new global::System.Data.DataColumn("dblSLoan", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSLoan);
                this.columndblWFTC = new global::System.Data.DataColumn("dblWFTC", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblWFTC);
                this.columndblNICars = new global::System.Data.DataColumn("dblNICars", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNICars);
                this.columndblNIHoliday = new global::System.Data.DataColumn("dblNIHoliday", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNIHoliday);
                this.columndblTaxGrs = new global::System.Data.DataColumn("dblTaxGrs", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblTaxGrs);
                this.columndblHolidayCredits = new global::System.Data.DataColumn("dblHolidayCredits", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblHolidayCredits);
                this.columndblHolidayAccrued = new global::System.Data.DataColumn("dblHolidayAccrued", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblHolidayAccrued);
                this.columndblFreePay = new global::System.Data.DataColumn("dblFreePay", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblFreePay);
                this.columndblLELToSecTEarnings = new global::System.Data.DataColumn("dblLELToSecTEarnings", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblLELToSecTEarnings);
                this.columndblSecTToPriTEarnings = new global::System.Data.DataColumn("dblSecTToPriTEarnings", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSecTToPriTEarnings);
                this.columndblPriTToUAPEarnings = new global::System.Data.DataColumn("dblPriTToUAPEarnings", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblPriTToUAPEarnings);
                this.columndblOSPP = new global::System.Data.DataColumn("dblOSPP", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblOSPP);
                this.columndblASPP = new global::System.Data.DataColumn("dblASPP", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblASPP);
                this.columndblOSPPReclaim = new global::System.Data.DataColumn("dblOSPPReclaim", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblOSPPReclaim);
                this.columndblASPPReclaim = new global::System.Data.DataColumn("dblASPPReclaim", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblASPPReclaim);
                this.columndblShPP = new global::System.Data.DataColumn("dblShPP", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblShPP);
                this.columndblShPPReclaim = new global::System.Data.DataColumn("dblShPPReclaim", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblShPPReclaim);
                this.columndblTaxableBenefit = new global::System.Data.DataColumn("dblTaxableBenefit", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblTaxableBenefit);
                this.columnlngPKEmployeeBF = new global::System.Data.DataColumn("lngPKEmployeeBF", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKEmployeeBF);
            }

            public tblEmployeeBFRow NewtblEmployeeBFRow() { return ((tblEmployeeBFRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblEmployeeBFRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblEmployeeBFRow); }
        }

        public partial class tblEmployeeBFRow : global::System.Data.DataRow {
            private tblEmployeeBFDataTable tabletblEmployeeBF;

            internal tblEmployeeBFRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblEmployeeBF = ((tblEmployeeBFDataTable)(this.Table)); }

            public int lngFKEmployee {
                get {
                    try { return ((int)(this[this.tabletblEmployeeBF.lngFKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployee' in table 'tblEmployeeBF' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBF.lngFKEmployeeColumn] = value; }
            }

            public int lngTaxWM {
                get {
                    try { return ((int)(this[this.tabletblEmployeeBF.lngTaxWMColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngTaxWM' in table 'tblEmployeeBF' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBF.lngTaxWMColumn] = value; }
            }

            public double dblGP {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBF.dblGPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblGP' in table 'tblEmployeeBF' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBF.dblGPColumn] = value; }
            }

            public double dblTax {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBF.dblTaxColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblTax' in table 'tblEmployeeBF' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBF.dblTaxColumn] = value; }
            }

            public double dblNetPay {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBF.dblNetPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNetPay' in table 'tblEmployeeBF' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBF.dblNetPayColumn] = value; }
            }

            public double dblRound {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBF.dblRoundColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblRound' in table 'tblEmployeeBF' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBF.dblRoundColumn] = value; }
            }

            public double dblSSP {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBF.dblSSPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSSP' in table 'tblEmployeeBF' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBF.dblSSPColumn] = value; }
            }

            public double dblSMP {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBF.dblSMPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSMP' in table 'tblEmployeeBF' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBF.dblSMPColumn] = value; }
            }

            public double dblSMPReclaim {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBF.dblSMPReclaimColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSMPReclaim' in table 'tblEmployeeBF' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBF.dblSMPReclaimColumn] = value; }
            }

            public double dblSAP {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBF.dblSAPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSAP' in table 'tblEmployeeBF' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBF.dblSAPColumn] = value; }
            }

            public double dblSAPReclaim {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBF.dblSAPReclaimColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSAPReclaim' in table 'tblEmployeeBF' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBF.dblSAPReclaimColumn] = value; }
            }

            public double dblSPP {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBF.dblSPPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSPP' in table 'tblEmployeeBF' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBF.dblSPPColumn] = value; }
            }

            public double dblSPPReclaim {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBF.dblSPPReclaimColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSPPReclaim' in table 'tblEmployeeBF' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBF.dblSPPReclaimColumn] = value; }
            }

            public double dblSLoan {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBF.dblSLoanColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSLoan' in table 'tblEmployeeBF' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBF.dblSLoanColumn] = value; }
            }

            public double dblWFTC {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBF.dblWFTCColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblWFTC' in table 'tblEmployeeBF' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBF.dblWFTCColumn] = value; }
            }

            public double dblNICars {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBF.dblNICarsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNICars' in table 'tblEmployeeBF' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBF.dblNICarsColumn] = value; }
            }

            public double dblNIHoliday {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBF.dblNIHolidayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNIHoliday' in table 'tblEmployeeBF' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBF.dblNIHolidayColumn] = value; }
            }

            public double dblTaxGrs {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBF.dblTaxGrsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblTaxGrs' in table 'tblEmployeeBF' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBF.dblTaxGrsColumn] = value; }
            }

            public double dblHolidayCredits {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBF.dblHolidayCreditsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblHolidayCredits' in table 'tblEmployeeBF' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBF.dblHolidayCreditsColumn] = value; }
            }

            public double dblHolidayAccrued {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBF.dblHolidayAccruedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblHolidayAccrued' in table 'tblEmployeeBF' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBF.dblHolidayAccruedColumn] = value; }
            }

            public double dblFreePay {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBF.dblFreePayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblFreePay' in table 'tblEmployeeBF' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBF.dblFreePayColumn] = value; }
            }

            public double dblLELToSecTEarnings {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBF.dblLELToSecTEarningsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblLELToSecTEarnings' in table 'tblEmployeeBF' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBF.dblLELToSecTEarningsColumn] = value; }
            }

            public double dblSecTToPriTEarnings {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBF.dblSecTToPriTEarningsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSecTToPriTEarnings' in table 'tblEmployeeBF' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBF.dblSecTToPriTEarningsColumn] = value; }
            }

            public double dblPriTToUAPEarnings {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBF.dblPriTToUAPEarningsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblPriTToUAPEarnings' in table 'tblEmployeeBF' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBF.dblPriTToUAPEarningsColumn] = value; }
            }

            public double dblOSPP {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBF.dblOSPPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblOSPP' in table 'tblEmployeeBF' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBF.dblOSPPColumn] = value; }
            }

            public double dblASPP {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBF.dblASPPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblASPP' in table 'tblEmployeeBF' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBF.dblASPPColumn] = value; }
            }

            public double dblOSPPReclaim {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBF.dblOSPPReclaimColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblOSPPReclaim' in table 'tblEmployeeBF' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBF.dblOSPPReclaimColumn] = value; }
            }

            public double dblASPPReclaim {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBF.dblASPPReclaimColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblASPPReclaim' in table 'tblEmployeeBF' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBF.dblASPPReclaimColumn] = value; }
            }

            public double dblShPP {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBF.dblShPPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblShPP' in table 'tblEmployeeBF' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBF.dblShPPColumn] = value; }
            }

            public double dblShPPReclaim {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBF.dblShPPReclaimColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblShPPReclaim' in table 'tblEmployeeBF' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBF.dblShPPReclaimColumn] = value; }
            }

            public double dblTaxableBenefit {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBF.dblTaxableBenefitColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblTaxableBenefit' in table 'tblEmployeeBF' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBF.dblTaxableBenefitColumn] = value; }
            }

            public int lngPKEmployeeBF {
                get {
                    try { return ((int)(this[this.tabletblEmployeeBF.lngPKEmployeeBFColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKEmployeeBF' in table 'tblEmployeeBF' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBF.lngPKEmployeeBFColumn] = value; }
            }
        }
    }
}
