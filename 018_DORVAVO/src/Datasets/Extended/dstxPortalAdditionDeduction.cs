// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxPortalAdditionDeduction : global::System.Data.DataSet {
        private vwPortalAdditionDeductionDataTable tablevwPortalAdditionDeduction;

        public dstxPortalAdditionDeduction() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwPortalAdditionDeductionDataTable vwPortalAdditionDeduction { get { return this.tablevwPortalAdditionDeduction; } }

        public override global::System.Data.DataSet Clone() {
            dstxPortalAdditionDeduction cln = ((dstxPortalAdditionDeduction)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwPortalAdditionDeduction = ((vwPortalAdditionDeductionDataTable)(base.Tables["vwPortalAdditionDeduction"]));
            if ((this.tablevwPortalAdditionDeduction != null)) {
                this.tablevwPortalAdditionDeduction.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxPortalAdditionDeduction";
            this.tablevwPortalAdditionDeduction = new vwPortalAdditionDeductionDataTable();
            base.Tables.Add(this.tablevwPortalAdditionDeduction);
        }

        public partial class vwPortalAdditionDeductionDataTable : global::System.Data.TypedTableBase<vwPortalAdditionDeductionRow> {
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columnstrDescription;
            private global::System.Data.DataColumn columnstrShortDesc;
            private global::System.Data.DataColumn columnblnAddition;
            private global::System.Data.DataColumn columnblnTax;
            private global::System.Data.DataColumn columnblnNIC;
            private global::System.Data.DataColumn columnblnPension;
            private global::System.Data.DataColumn columnblnHoliday;
            private global::System.Data.DataColumn columnblnGrossUp;
            private global::System.Data.DataColumn columndecMultiplier;
            private global::System.Data.DataColumn columndecOptionalRate;
            private global::System.Data.DataColumn columnblnReducingBalance;
            private global::System.Data.DataColumn columnblnCarryForwardDeficit;
            private global::System.Data.DataColumn columnlngPayslipPriority;
            private global::System.Data.DataColumn columnblnBACSDeduction;
            private global::System.Data.DataColumn columnblnHolidayCredits;
            private global::System.Data.DataColumn columnblnHolidayPay;
            private global::System.Data.DataColumn columnblnCISDedn;
            private global::System.Data.DataColumn columnblnUmbrellaExp;
            private global::System.Data.DataColumn columnblnVar;
            private global::System.Data.DataColumn columnblnAttachableEarnings;
            private global::System.Data.DataColumn columnblnQualifyingEarnings;
            private global::System.Data.DataColumn columnblnSalaryExchange;
            private global::System.Data.DataColumn columnlngWPKAdditionDeduction;
            private global::System.Data.DataColumn columnlngPKAdditionDeduction;

            public vwPortalAdditionDeductionDataTable() {
                this.TableName = "vwPortalAdditionDeduction";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn strDescriptionColumn { get { return this.columnstrDescription; } }
            public global::System.Data.DataColumn strShortDescColumn { get { return this.columnstrShortDesc; } }
            public global::System.Data.DataColumn blnAdditionColumn { get { return this.columnblnAddition; } }
            public global::System.Data.DataColumn blnTaxColumn { get { return this.columnblnTax; } }
            public global::System.Data.DataColumn blnNICColumn { get { return this.columnblnNIC; } }
            public global::System.Data.DataColumn blnPensionColumn { get { return this.columnblnPension; } }
            public global::System.Data.DataColumn blnHolidayColumn { get { return this.columnblnHoliday; } }
            public global::System.Data.DataColumn blnGrossUpColumn { get { return this.columnblnGrossUp; } }
            public global::System.Data.DataColumn decMultiplierColumn { get { return this.columndecMultiplier; } }
            public global::System.Data.DataColumn decOptionalRateColumn { get { return this.columndecOptionalRate; } }
            public global::System.Data.DataColumn blnReducingBalanceColumn { get { return this.columnblnReducingBalance; } }
            public global::System.Data.DataColumn blnCarryForwardDeficitColumn { get { return this.columnblnCarryForwardDeficit; } }
            public global::System.Data.DataColumn lngPayslipPriorityColumn { get { return this.columnlngPayslipPriority; } }
            public global::System.Data.DataColumn blnBACSDeductionColumn { get { return this.columnblnBACSDeduction; } }
            public global::System.Data.DataColumn blnHolidayCreditsColumn { get { return this.columnblnHolidayCredits; } }
            public global::System.Data.DataColumn blnHolidayPayColumn { get { return this.columnblnHolidayPay; } }
            public global::System.Data.DataColumn blnCISDednColumn { get { return this.columnblnCISDedn; } }
            public global::System.Data.DataColumn blnUmbrellaExpColumn { get { return this.columnblnUmbrellaExp; } }
            public global::System.Data.DataColumn blnVarColumn { get { return this.columnblnVar; } }
            public global::System.Data.DataColumn blnAttachableEarningsColumn { get { return this.columnblnAttachableEarnings; } }
            public global::System.Data.DataColumn blnQualifyingEarningsColumn { get { return this.columnblnQualifyingEarnings; } }
            public global::System.Data.DataColumn blnSalaryExchangeColumn { get { return this.columnblnSalaryExchange; } }
            public global::System.Data.DataColumn lngWPKAdditionDeductionColumn { get { return this.columnlngWPKAdditionDeduction; } }
            public global::System.Data.DataColumn lngPKAdditionDeductionColumn { get { return this.columnlngPKAdditionDeduction; } }

            public int Count { get { return this.Rows.Count; } }

            public vwPortalAdditionDeductionRow this[int index] { get { return ((vwPortalAdditionDeductionRow)(this.Rows[index])); } }

            public void AddvwPortalAdditionDeductionRow(vwPortalAdditionDeductionRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwPortalAdditionDeductionDataTable cln = ((vwPortalAdditionDeductionDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwPortalAdditionDeductionDataTable(); }

            internal void InitVars() {
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnstrDescription = base.Columns["strDescription"];
                this.columnstrShortDesc = base.Columns["strShortDesc"];
                this.columnblnAddition = base.Columns["blnAddition"];
                this.columnblnTax = base.Columns["blnTax"];
                this.columnblnNIC = base.Columns["blnNIC"];
                this.columnblnPension = base.Columns["blnPension"];
                this.columnblnHoliday = base.Columns["blnHoliday"];
                this.columnblnGrossUp = base.Columns["blnGrossUp"];
                this.columndecMultiplier = base.Columns["decMultiplier"];
                this.columndecOptionalRate = base.Columns["decOptionalRate"];
                this.columnblnReducingBalance = base.Columns["blnReducingBalance"];
                this.columnblnCarryForwardDeficit = base.Columns["blnCarryForwardDeficit"];
                this.columnlngPayslipPriority = base.Columns["lngPayslipPriority"];
                this.columnblnBACSDeduction = base.Columns["blnBACSDeduction"];
                this.columnblnHolidayCredits = base.Columns["blnHolidayCredits"];
                this.columnblnHolidayPay = base.Columns["blnHolidayPay"];
                this.columnblnCISDedn = base.Columns["blnCISDedn"];
                this.columnblnUmbrellaExp = base.Columns["blnUmbrellaExp"];
                this.columnblnVar = base.Columns["blnVar"];
                this.columnblnAttachableEarnings = base.Columns["blnAttachableEarnings"];
                this.columnblnQualifyingEarnings = base.Columns["blnQualifyingEarnings"];
                this.columnblnSalaryExchange = base.Columns["blnSalaryExchange"];
                this.columnlngWPKAdditionDeduction = base.Columns["lngWPKAdditionDeduction"];
                this.columnlngPKAdditionDeduction = base.Columns["lngPKAdditionDeduction"];
            }

            private void InitClass() {
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columnstrDescription = new global::System.Data.DataColumn("strDescription", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrDescription);
                this.columnstrShortDesc = new global::System.Data.DataColumn("strShortDesc", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrShortDesc);
                this.columnblnAddition = new global::System.Data.DataColumn("blnAddition", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnAddition);
                this.columnblnTax = new global::System.Data.DataColumn("blnTax", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnTax);
                this.columnblnNIC = new global::System.Data.DataColumn("blnNIC", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnNIC);
                this.columnblnPension = new global::System.Data.DataColumn("blnPension", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnPension);
                this.columnblnHoliday = new global::System.Data.DataColumn("blnHoliday", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnHoliday);
                this.columnblnGrossUp = new global::System.Data.DataColumn("blnGrossUp", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnGrossUp);
                this.columndecMultiplier = new global::System.Data.DataColumn("decMultiplier", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecMultiplier);
                this.columndecOptionalRate = new global::System.Data.DataColumn("decOptionalRate", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecOptionalRate);
                this.columnblnReducingBalance = new global::System.Data.DataColumn("blnReducingBalance", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnReducingBalance);
                this.columnblnCarryForwardDeficit = new global::System.Data.DataColumn("blnCarryForwardDeficit", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnCarryForwardDeficit);
                this.columnlngPayslipPriority = new global::System.Data.DataColumn("lngPayslipPriority", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPayslipPriority);
                this.columnblnBACSDeduction = new global::System.Data.DataColumn("blnBACSDeduction", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnBACSDeduction);
                this.columnblnHolidayCredits = new global::System.Data.DataColumn("blnHolidayCredits", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnHolidayCredits);
                this.columnblnHolidayPay = new global::System.Data.DataColumn("blnHolidayPay", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnHolidayPay);
                this.columnblnCISDedn = new global::System.Data.DataColumn("blnCISDedn", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnCISDedn);
                this.columnblnUmbrellaExp = new global::System.Data.DataColumn("blnUmbrellaExp", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnUmbrellaExp);
                this.columnblnVar = new global::System.Data.DataColumn("blnVar", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnVar);
                this.columnblnAttachableEarnings = new global::System.Data.DataColumn("blnAttachableEarnings", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnAttachableEarnings);
                this.columnblnQualifyingEarnings = new global::System.Data.DataColumn("blnQualifyingEarnings", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnQualifyingEarnings);
                this.columnblnSalaryExchange = new global::System.Data.DataColumn("blnSalaryExchange", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSalaryExchange);
                this.columnlngWPKAdditionDeduction = new global::System.Data.DataColumn("lngWPKAdditionDeduction", typeof(long), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngWPKAdditionDeduction);
                this.columnlngPKAdditionDeduction = new global::System.Data.DataColumn("lngPKAdditionDeduction", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKAdditionDeduction);
            }

            public vwPortalAdditionDeductionRow NewvwPortalAdditionDeductionRow() { return ((vwPortalAdditionDeductionRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwPortalAdditionDeductionRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwPortalAdditionDeductionRow); }
        }

        public partial class vwPortalAdditionDeductionRow : global::System.Data.DataRow {
            private vwPortalAdditionDeductionDataTable tablevwPortalAdditionDeduction;

            internal vwPortalAdditionDeductionRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwPortalAdditionDeduction = ((vwPortalAdditionDeductionDataTable)(this.Table)); }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tablevwPortalAdditionDeduction.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'vwPortalAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tablevwPortalAdditionDeduction.lngFKCompanyColumn] = value; }
            }

            public string strDescription {
                get {
                    try { return ((string)(this[this.tablevwPortalAdditionDeduction.strDescriptionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDescription' in table 'vwPortalAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tablevwPortalAdditionDeduction.strDescriptionColumn] = value; }
            }

            public string strShortDesc {
                get {
                    try { return ((string)(this[this.tablevwPortalAdditionDeduction.strShortDescColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strShortDesc' in table 'vwPortalAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tablevwPortalAdditionDeduction.strShortDescColumn] = value; }
            }

            public bool blnAddition {
                get {
                    try { return ((bool)(this[this.tablevwPortalAdditionDeduction.blnAdditionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnAddition' in table 'vwPortalAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tablevwPortalAdditionDeduction.blnAdditionColumn] = value; }
            }

            public bool blnTax {
                get {
                    try { return ((bool)(this[this.tablevwPortalAdditionDeduction.blnTaxColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnTax' in table 'vwPortalAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tablevwPortalAdditionDeduction.blnTaxColumn] = value; }
            }

            public bool blnNIC {
                get {
                    try { return ((bool)(this[this.tablevwPortalAdditionDeduction.blnNICColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnNIC' in table 'vwPortalAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tablevwPortalAdditionDeduction.blnNICColumn] = value; }
            }

            public bool blnPension {
                get {
                    try { return ((bool)(this[this.tablevwPortalAdditionDeduction.blnPensionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPension' in table 'vwPortalAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tablevwPortalAdditionDeduction.blnPensionColumn] = value; }
            }

            public bool blnHoliday {
                get {
                    try { return ((bool)(this[this.tablevwPortalAdditionDeduction.blnHolidayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnHoliday' in table 'vwPortalAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tablevwPortalAdditionDeduction.blnHolidayColumn] = value; }
            }

            public bool blnGrossUp {
                get {
                    try { return ((bool)(this[this.tablevwPortalAdditionDeduction.blnGrossUpColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnGrossUp' in table 'vwPortalAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tablevwPortalAdditionDeduction.blnGrossUpColumn] = value; }
            }

            public decimal decMultiplier {
                get {
                    try { return ((decimal)(this[this.tablevwPortalAdditionDeduction.decMultiplierColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decMultiplier' in table 'vwPortalAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tablevwPortalAdditionDeduction.decMultiplierColumn] = value; }
            }

            public decimal decOptionalRate {
                get {
                    try { return ((decimal)(this[this.tablevwPortalAdditionDeduction.decOptionalRateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decOptionalRate' in table 'vwPortalAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tablevwPortalAdditionDeduction.decOptionalRateColumn] = value; }
            }

            public bool blnReducingBalance {
                get {
                    try { return ((bool)(this[this.tablevwPortalAdditionDeduction.blnReducingBalanceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnReducingBalance' in table 'vwPortalAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tablevwPortalAdditionDeduction.blnReducingBalanceColumn] = value; }
            }

            public bool blnCarryForwardDeficit {
                get {
                    try { return ((bool)(this[this.tablevwPortalAdditionDeduction.blnCarryForwardDeficitColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnCarryForwardDeficit' in table 'vwPortalAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tablevwPortalAdditionDeduction.blnCarryForwardDeficitColumn] = value; }
            }

            public int lngPayslipPriority {
                get {
                    try { return ((int)(this[this.tablevwPortalAdditionDeduction.lngPayslipPriorityColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPayslipPriority' in table 'vwPortalAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tablevwPortalAdditionDeduction.lngPayslipPriorityColumn] = value; }
            }

            public bool blnBACSDeduction {
                get {
                    try { return ((bool)(this[this.tablevwPortalAdditionDeduction.blnBACSDeductionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnBACSDeduction' in table 'vwPortalAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tablevwPortalAdditionDeduction.blnBACSDeductionColumn] = value; }
            }

            public bool blnHolidayCredits {
                get {
                    try { return ((bool)(this[this.tablevwPortalAdditionDeduction.blnHolidayCreditsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnHolidayCredits' in table 'vwPortalAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tablevwPortalAdditionDeduction.blnHolidayCreditsColumn] = value; }
            }

            public bool blnHolidayPay {
                get {
                    try { return ((bool)(this[this.tablevwPortalAdditionDeduction.blnHolidayPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnHolidayPay' in table 'vwPortalAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tablevwPortalAdditionDeduction.blnHolidayPayColumn] = value; }
            }

            public bool blnCISDedn {
                get {
                    try { return ((bool)(this[this.tablevwPortalAdditionDeduction.blnCISDednColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnCISDedn' in table 'vwPortalAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tablevwPortalAdditionDeduction.blnCISDednColumn] = value; }
            }

            public bool blnUmbrellaExp {
                get {
                    try { return ((bool)(this[this.tablevwPortalAdditionDeduction.blnUmbrellaExpColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnUmbrellaExp' in table 'vwPortalAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tablevwPortalAdditionDeduction.blnUmbrellaExpColumn] = value; }
            }

            public bool blnVar {
                get {
                    try { return ((bool)(this[this.tablevwPortalAdditionDeduction.blnVarColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnVar' in table 'vwPortalAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tablevwPortalAdditionDeduction.blnVarColumn] = value; }
            }

            public bool blnAttachableEarnings {
                get {
                    try { return ((bool)(this[this.tablevwPortalAdditionDeduction.blnAttachableEarningsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnAttachableEarnings' in table 'vwPortalAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tablevwPortalAdditionDeduction.blnAttachableEarningsColumn] = value; }
            }

            public bool blnQualifyingEarnings {
                get {
                    try { return ((bool)(this[this.tablevwPortalAdditionDeduction.blnQualifyingEarningsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnQualifyingEarnings' in table 'vwPortalAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tablevwPortalAdditionDeduction.blnQualifyingEarningsColumn] = value; }
            }

            public bool blnSalaryExchange {
                get {
                    try { return ((bool)(this[this.tablevwPortalAdditionDeduction.blnSalaryExchangeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSalaryExchange' in table 'vwPortalAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tablevwPortalAdditionDeduction.blnSalaryExchangeColumn] = value; }
            }

            public long lngWPKAdditionDeduction {
                get {
                    try { return ((long)(this[this.tablevwPortalAdditionDeduction.lngWPKAdditionDeductionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWPKAdditionDeduction' in table 'vwPortalAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tablevwPortalAdditionDeduction.lngWPKAdditionDeductionColumn] = value; }
            }

            public int lngPKAdditionDeduction {
                get {
                    try { return ((int)(this[this.tablevwPortalAdditionDeduction.lngPKAdditionDeductionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKAdditionDeduction' in table 'vwPortalAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tablevwPortalAdditionDeduction.lngPKAdditionDeductionColumn] = value; }
            }
        }
    }
}
