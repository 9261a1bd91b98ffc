// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstAdditionDeduction : global::System.Data.DataSet {
        private tblAdditionDeductionDataTable tabletblAdditionDeduction;

        public dstAdditionDeduction() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblAdditionDeductionDataTable tblAdditionDeduction { get { return this.tabletblAdditionDeduction; } }

        public override global::System.Data.DataSet Clone() {
            dstAdditionDeduction cln = ((dstAdditionDeduction)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblAdditionDeduction = ((tblAdditionDeductionDataTable)(base.Tables["tblAdditionDeduction"]));
            if ((this.tabletblAdditionDeduction != null)) {
                this.tabletblAdditionDeduction.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstAdditionDeduction";
            this.tabletblAdditionDeduction = new tblAdditionDeductionDataTable();
            base.Tables.Add(this.tabletblAdditionDeduction);
        }

        public partial class tblAdditionDeductionDataTable : global::System.Data.TypedTableBase<tblAdditionDeductionRow> {
            private global::System.Data.DataColumn columnlngPKAdditionDeduction;
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columnlngFKGeneralLedger;
            private global::System.Data.DataColumn columnstrDescription;
            private global::System.Data.DataColumn columnstrShortDesc;
            private global::System.Data.DataColumn columnblnAddition;
            private global::System.Data.DataColumn columnblnTax;
            private global::System.Data.DataColumn columnblnNIC;
            private global::System.Data.DataColumn columnblnPension;
            private global::System.Data.DataColumn columnblnHoliday;
            private global::System.Data.DataColumn columnblnGrossUp;
            private global::System.Data.DataColumn columndblMultiplier;
            private global::System.Data.DataColumn columndblOptionalRate;
            private global::System.Data.DataColumn columnblnReducingBalance;
            private global::System.Data.DataColumn columnblnCarryForwardDeficit;
            private global::System.Data.DataColumn columnblnModifiable;
            private global::System.Data.DataColumn columnblnDisplay;
            private global::System.Data.DataColumn columnlngPayslipPriority;
            private global::System.Data.DataColumn columndtmLockedDate;
            private global::System.Data.DataColumn columnstrLockedBy;
            private global::System.Data.DataColumn columndtmCreationDate;
            private global::System.Data.DataColumn columndtmModificationDate;
            private global::System.Data.DataColumn columnblnBACSDeduction;
            private global::System.Data.DataColumn columnblnHolidayCredits;
            private global::System.Data.DataColumn columnblnHolidayPay;
            private global::System.Data.DataColumn columnlngFKCustomer;
            private global::System.Data.DataColumn columnlngFKBillingRate;
            private global::System.Data.DataColumn columnblnCISDedn;
            private global::System.Data.DataColumn columnlngFKDepartment;
            private global::System.Data.DataColumn columnblnUmbrellaExp;
            private global::System.Data.DataColumn columnblnVar;
            private global::System.Data.DataColumn columnblnAttachableEarnings;
            private global::System.Data.DataColumn columnblnQualifyingEarnings;
            private global::System.Data.DataColumn columnblnSalaryExchange;
            private global::System.Data.DataColumn columnlngWPKAdditionDeduction;
            private global::System.Data.DataColumn columnlngenmPortalRowStatus;
            private global::System.Data.DataColumn columnlngenmPaymentType;

            public tblAdditionDeductionDataTable() {
                this.TableName = "tblAdditionDeduction";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKAdditionDeductionColumn { get { return this.columnlngPKAdditionDeduction; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn lngFKGeneralLedgerColumn { get { return this.columnlngFKGeneralLedger; } }
            public global::System.Data.DataColumn strDescriptionColumn { get { return this.columnstrDescription; } }
            public global::System.Data.DataColumn strShortDescColumn { get { return this.columnstrShortDesc; } }
            public global::System.Data.DataColumn blnAdditionColumn { get { return this.columnblnAddition; } }
            public global::System.Data.DataColumn blnTaxColumn { get { return this.columnblnTax; } }
            public global::System.Data.DataColumn blnNICColumn { get { return this.columnblnNIC; } }
            public global::System.Data.DataColumn blnPensionColumn { get { return this.columnblnPension; } }
            public global::System.Data.DataColumn blnHolidayColumn { get { return this.columnblnHoliday; } }
            public global::System.Data.DataColumn blnGrossUpColumn { get { return this.columnblnGrossUp; } }
            public global::System.Data.DataColumn dblMultiplierColumn { get { return this.columndblMultiplier; } }
            public global::System.Data.DataColumn dblOptionalRateColumn { get { return this.columndblOptionalRate; } }
            public global::System.Data.DataColumn blnReducingBalanceColumn { get { return this.columnblnReducingBalance; } }
            public global::System.Data.DataColumn blnCarryForwardDeficitColumn { get { return this.columnblnCarryForwardDeficit; } }
            public global::System.Data.DataColumn blnModifiableColumn { get { return this.columnblnModifiable; } }
            public global::System.Data.DataColumn blnDisplayColumn { get { return this.columnblnDisplay; } }
            public global::System.Data.DataColumn lngPayslipPriorityColumn { get { return this.columnlngPayslipPriority; } }
            public global::System.Data.DataColumn dtmLockedDateColumn { get { return this.columndtmLockedDate; } }
            public global::System.Data.DataColumn strLockedByColumn { get { return this.columnstrLockedBy; } }
            public global::System.Data.DataColumn dtmCreationDateColumn { get { return this.columndtmCreationDate; } }
            public global::System.Data.DataColumn dtmModificationDateColumn { get { return this.columndtmModificationDate; } }
            public global::System.Data.DataColumn blnBACSDeductionColumn { get { return this.columnblnBACSDeduction; } }
            public global::System.Data.DataColumn blnHolidayCreditsColumn { get { return this.columnblnHolidayCredits; } }
            public global::System.Data.DataColumn blnHolidayPayColumn { get { return this.columnblnHolidayPay; } }
            public global::System.Data.DataColumn lngFKCustomerColumn { get { return this.columnlngFKCustomer; } }
            public global::System.Data.DataColumn lngFKBillingRateColumn { get { return this.columnlngFKBillingRate; } }
            public global::System.Data.DataColumn blnCISDednColumn { get { return this.columnblnCISDedn; } }
            public global::System.Data.DataColumn lngFKDepartmentColumn { get { return this.columnlngFKDepartment; } }
            public global::System.Data.DataColumn blnUmbrellaExpColumn { get { return this.columnblnUmbrellaExp; } }
            public global::System.Data.DataColumn blnVarColumn { get { return this.columnblnVar; } }
            public global::System.Data.DataColumn blnAttachableEarningsColumn { get { return this.columnblnAttachableEarnings; } }
            public global::System.Data.DataColumn blnQualifyingEarningsColumn { get { return this.columnblnQualifyingEarnings; } }
            public global::System.Data.DataColumn blnSalaryExchangeColumn { get { return this.columnblnSalaryExchange; } }
            public global::System.Data.DataColumn lngWPKAdditionDeductionColumn { get { return this.columnlngWPKAdditionDeduction; } }
            public global::System.Data.DataColumn lngenmPortalRowStatusColumn { get { return this.columnlngenmPortalRowStatus; } }
            public global::System.Data.DataColumn lngenmPaymentTypeColumn { get { return this.columnlngenmPaymentType; } }

            public int Count { get { return this.Rows.Count; } }

            public tblAdditionDeductionRow this[int index] { get { return ((tblAdditionDeductionRow)(this.Rows[index])); } }

            public void AddtblAdditionDeductionRow(tblAdditionDeductionRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblAdditionDeductionDataTable cln = ((tblAdditionDeductionDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblAdditionDeductionDataTable(); }

            internal void InitVars() {
                this.columnlngPKAdditionDeduction = base.Columns["lngPKAdditionDeduction"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnlngFKGeneralLedger = base.Columns["lngFKGeneralLedger"];
                this.columnstrDescription = base.Columns["strDescription"];
                this.columnstrShortDesc = base.Columns["strShortDesc"];
                this.columnblnAddition = base.Columns["blnAddition"];
                this.columnblnTax = base.Columns["blnTax"];
                this.columnblnNIC = base.Columns["blnNIC"];
                this.columnblnPension = base.Columns["blnPension"];
                this.columnblnHoliday = base.Columns["blnHoliday"];
                this.columnblnGrossUp = base.Columns["blnGrossUp"];
                this.columndblMultiplier = base.Columns["dblMultiplier"];
                this.columndblOptionalRate = base.Columns["dblOptionalRate"];
                this.columnblnReducingBalance = base.Columns["blnReducingBalance"];
                this.columnblnCarryForwardDeficit = base.Columns["blnCarryForwardDeficit"];
                this.columnblnModifiable = base.Columns["blnModifiable"];
                this.columnblnDisplay = base.Columns["blnDisplay"];
                this.columnlngPayslipPriority = base.Columns["lngPayslipPriority"];
                this.columndtmLockedDate = base.Columns["dtmLockedDate"];
                this.columnstrLockedBy = base.Columns["strLockedBy"];
                this.columndtmCreationDate = base.Columns["dtmCreationDate"];
                this.columndtmModificationDate = base.Columns["dtmModificationDate"];
                this.columnblnBACSDeduction = base.Columns["blnBACSDeduction"];
                this.columnblnHolidayCredits = base.Columns["blnHolidayCredits"];
                this.columnblnHolidayPay = base.Columns["blnHolidayPay"];
                this.columnlngFKCustomer = base.Columns["lngFKCustomer"];
                this.columnlngFKBillingRate = base.Columns["lngFKBillingRate"];
                this.columnblnCISDedn = base.Columns["blnCISDedn"];
                this.columnlngFKDepartment = base.Columns["lngFKDepartment"];
                this.columnblnUmbrellaExp = base.Columns["blnUmbrellaExp"];
                this.columnblnVar = base.Columns["blnVar"];
                this.columnblnAttachableEarnings = base.Columns["blnAttachableEarnings"];
                this.columnblnQualifyingEarnings = base.Columns["blnQualifyingEarnings"];
                this.columnblnSalaryExchange = base.Columns["blnSalaryExchange"];
                this.columnlngWPKAdditionDeduction = base.Columns["lngWPKAdditionDeduction"];
                this.columnlngenmPortalRowStatus = base.Columns["lngenmPortalRowStatus"];
                this.columnlngenmPaymentType = base.Columns["lngenmPaymentType"];
            }

            private void InitClass() {
                this.columnlngPKAdditionDeduction = new global::System.Data.DataColumn("lngPKAdditionDeduction", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKAdditionDeduction);
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columnlngFKGeneralLedger = new global::System.Data.DataColumn("lngFKGeneralLedger", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKGeneralLedger);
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
                this.columndblMultiplier = new global::System.Data.DataColumn("dblMultiplier", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblMultiplier);
                this.columndblOptionalRate = new global::System.Data.DataColumn("dblOptionalRate", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblOptionalRate);
                this.columnblnReducingBalance = new global::System.Data.DataColumn("blnReducingBalance", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnReducingBalance);
                this.columnblnCarryForwardDeficit = new global::System.Data.DataColumn("blnCarryForwardDeficit", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnCarryForwardDeficit);
                this.columnblnModifiable = new global::System.Data.DataColumn("blnModifiable", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnModifiable);
                this.columnblnDisplay = new global::System.Data.DataColumn("blnDisplay", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnDisplay);
                this.columnlngPayslipPriority = new global::System.Data.DataColumn("lngPayslipPriority", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPayslipPriority);
                this.columndtmLockedDate = new global::System.Data.DataColumn("dtmLockedDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmLockedDate);
                this.columnstrLockedBy = new global::System.Data.DataColumn("strLockedBy", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrLockedBy);
                this.columndtmCreationDate = new global::System.Data.DataColumn("dtmCreationDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmCreationDate);
                this.columndtmModificationDate = new global::System.Data.DataColumn("dtmModificationDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmModificationDate);
                this.columnblnBACSDeduction = new global::System.Data.DataColumn("blnBACSDeduction", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnBACSDeduction);
                this.columnblnHolidayCredits = new global::System.Data.DataColumn("blnHolidayCredits", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnHolidayCredits);
                this.columnblnHolidayPay = new global::System.Data.DataColumn("blnHolidayPay", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnHolidayPay);
                this.columnlngFKCustomer = new global::System.Data.DataColumn("lngFKCustomer", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCustomer);
                this.columnlngFKBillingRate = new global::System.Data.DataColumn("lngFKBillingRate", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKBillingRate);
                this.columnblnCISDedn = new global::System.Data.DataColumn("blnCISDedn", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnCISDedn);
                this.columnlngFKDepartment = new global::System.Data.DataColumn("lngFKDepartment", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKDepartment);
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
                this.columnlngenmPortalRowStatus = new global::System.Data.DataColumn("lngenmPortalRowStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmPortalRowStatus);
                this.columnlngenmPaymentType = new global::System.Data.DataColumn("lngenmPaymentType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmPaymentType);
            }

            public tblAdditionDeductionRow NewtblAdditionDeductionRow() { return ((tblAdditionDeductionRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblAdditionDeductionRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblAdditionDeductionRow); }
        }

        public partial class tblAdditionDeductionRow : global::System.Data.DataRow {
            private tblAdditionDeductionDataTable tabletblAdditionDeduction;

            internal tblAdditionDeductionRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblAdditionDeduction = ((tblAdditionDeductionDataTable)(this.Table)); }

            public int lngPKAdditionDeduction {
                get {
                    try { return ((int)(this[this.tabletblAdditionDeduction.lngPKAdditionDeductionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKAdditionDeduction' in table 'tblAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblAdditionDeduction.lngPKAdditionDeductionColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblAdditionDeduction.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblAdditionDeduction.lngFKCompanyColumn] = value; }
            }

            public int lngFKGeneralLedger {
                get {
                    try { return ((int)(this[this.tabletblAdditionDeduction.lngFKGeneralLedgerColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKGeneralLedger' in table 'tblAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblAdditionDeduction.lngFKGeneralLedgerColumn] = value; }
            }

            public string strDescription {
                get {
                    try { return ((string)(this[this.tabletblAdditionDeduction.strDescriptionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strDescription' in table 'tblAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblAdditionDeduction.strDescriptionColumn] = value; }
            }

            public string strShortDesc {
                get {
                    try { return ((string)(this[this.tabletblAdditionDeduction.strShortDescColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strShortDesc' in table 'tblAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblAdditionDeduction.strShortDescColumn] = value; }
            }

            public bool blnAddition {
                get {
                    try { return ((bool)(this[this.tabletblAdditionDeduction.blnAdditionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnAddition' in table 'tblAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblAdditionDeduction.blnAdditionColumn] = value; }
            }

            public bool blnTax {
                get {
                    try { return ((bool)(this[this.tabletblAdditionDeduction.blnTaxColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnTax' in table 'tblAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblAdditionDeduction.blnTaxColumn] = value; }
            }

            public bool blnNIC {
                get {
                    try { return ((bool)(this[this.tabletblAdditionDeduction.blnNICColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnNIC' in table 'tblAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblAdditionDeduction.blnNICColumn] = value; }
            }

            public bool blnPension {
                get {
                    try { return ((bool)(this[this.tabletblAdditionDeduction.blnPensionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPension' in table 'tblAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblAdditionDeduction.blnPensionColumn] = value; }
            }

            public bool blnHoliday {
                get {
                    try { return ((bool)(this[this.tabletblAdditionDeduction.blnHolidayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnHoliday' in table 'tblAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblAdditionDeduction.blnHolidayColumn] = value; }
            }

            public bool blnGrossUp {
                get {
                    try { return ((bool)(this[this.tabletblAdditionDeduction.blnGrossUpColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnGrossUp' in table 'tblAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblAdditionDeduction.blnGrossUpColumn] = value; }
            }

            public double dblMultiplier {
                get {
                    try { return ((double)(this[this.tabletblAdditionDeduction.dblMultiplierColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblMultiplier' in table 'tblAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblAdditionDeduction.dblMultiplierColumn] = value; }
            }

            public double dblOptionalRate {
                get {
                    try { return ((double)(this[this.tabletblAdditionDeduction.dblOptionalRateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblOptionalRate' in table 'tblAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblAdditionDeduction.dblOptionalRateColumn] = value; }
            }

            public bool blnReducingBalance {
                get {
                    try { return ((bool)(this[this.tabletblAdditionDeduction.blnReducingBalanceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnReducingBalance' in table 'tblAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblAdditionDeduction.blnReducingBalanceColumn] = value; }
            }

            public bool blnCarryForwardDeficit {
                get {
                    try { return ((bool)(this[this.tabletblAdditionDeduction.blnCarryForwardDeficitColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnCarryForwardDeficit' in table 'tblAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblAdditionDeduction.blnCarryForwardDeficitColumn] = value; }
            }

            public bool blnModifiable {
                get {
                    try { return ((bool)(this[this.tabletblAdditionDeduction.blnModifiableColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnModifiable' in table 'tblAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblAdditionDeduction.blnModifiableColumn] = value; }
            }

            public bool blnDisplay {
                get {
                    try { return ((bool)(this[this.tabletblAdditionDeduction.blnDisplayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnDisplay' in table 'tblAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblAdditionDeduction.blnDisplayColumn] = value; }
            }

            public int lngPayslipPriority {
                get {
                    try { return ((int)(this[this.tabletblAdditionDeduction.lngPayslipPriorityColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPayslipPriority' in table 'tblAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblAdditionDeduction.lngPayslipPriorityColumn] = value; }
            }

            public global::System.DateTime dtmLockedDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblAdditionDeduction.dtmLockedDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmLockedDate' in table 'tblAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblAdditionDeduction.dtmLockedDateColumn] = value; }
            }

            public string strLockedBy {
                get {
                    try { return ((string)(this[this.tabletblAdditionDeduction.strLockedByColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strLockedBy' in table 'tblAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblAdditionDeduction.strLockedByColumn] = value; }
            }

            public global::System.DateTime dtmCreationDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblAdditionDeduction.dtmCreationDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmCreationDate' in table 'tblAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblAdditionDeduction.dtmCreationDateColumn] = value; }
            }

            public global::System.DateTime dtmModificationDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblAdditionDeduction.dtmModificationDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmModificationDate' in table 'tblAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblAdditionDeduction.dtmModificationDateColumn] = value; }
            }

            public bool blnBACSDeduction {
                get {
                    try { return ((bool)(this[this.tabletblAdditionDeduction.blnBACSDeductionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnBACSDeduction' in table 'tblAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblAdditionDeduction.blnBACSDeductionColumn] = value; }
            }

            public bool blnHolidayCredits {
                get {
                    try { return ((bool)(this[this.tabletblAdditionDeduction.blnHolidayCreditsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnHolidayCredits' in table 'tblAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblAdditionDeduction.blnHolidayCreditsColumn] = value; }
            }

            public bool blnHolidayPay {
                get {
                    try { return ((bool)(this[this.tabletblAdditionDeduction.blnHolidayPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnHolidayPay' in table 'tblAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblAdditionDeduction.blnHolidayPayColumn] = value; }
            }

            public int lngFKCustomer {
                get {
                    try { return ((int)(this[this.tabletblAdditionDeduction.lngFKCustomerColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCustomer' in table 'tblAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblAdditionDeduction.lngFKCustomerColumn] = value; }
            }

            public int lngFKBillingRate {
                get {
                    try { return ((int)(this[this.tabletblAdditionDeduction.lngFKBillingRateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKBillingRate' in table 'tblAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblAdditionDeduction.lngFKBillingRateColumn] = value; }
            }

            public bool blnCISDedn {
                get {
                    try { return ((bool)(this[this.tabletblAdditionDeduction.blnCISDednColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnCISDedn' in table 'tblAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblAdditionDeduction.blnCISDednColumn] = value; }
            }

            public int lngFKDepartment {
                get {
                    try { return ((int)(this[this.tabletblAdditionDeduction.lngFKDepartmentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKDepartment' in table 'tblAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblAdditionDeduction.lngFKDepartmentColumn] = value; }
            }

            public bool blnUmbrellaExp {
                get {
                    try { return ((bool)(this[this.tabletblAdditionDeduction.blnUmbrellaExpColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnUmbrellaExp' in table 'tblAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblAdditionDeduction.blnUmbrellaExpColumn] = value; }
            }

            public bool blnVar {
                get {
                    try { return ((bool)(this[this.tabletblAdditionDeduction.blnVarColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnVar' in table 'tblAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblAdditionDeduction.blnVarColumn] = value; }
            }

            public bool blnAttachableEarnings {
                get {
                    try { return ((bool)(this[this.tabletblAdditionDeduction.blnAttachableEarningsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnAttachableEarnings' in table 'tblAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblAdditionDeduction.blnAttachableEarningsColumn] = value; }
            }

            public bool blnQualifyingEarnings {
                get {
                    try { return ((bool)(this[this.tabletblAdditionDeduction.blnQualifyingEarningsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnQualifyingEarnings' in table 'tblAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblAdditionDeduction.blnQualifyingEarningsColumn] = value; }
            }

            public bool blnSalaryExchange {
                get {
                    try { return ((bool)(this[this.tabletblAdditionDeduction.blnSalaryExchangeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSalaryExchange' in table 'tblAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblAdditionDeduction.blnSalaryExchangeColumn] = value; }
            }

            public long lngWPKAdditionDeduction {
                get {
                    try { return ((long)(this[this.tabletblAdditionDeduction.lngWPKAdditionDeductionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWPKAdditionDeduction' in table 'tblAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblAdditionDeduction.lngWPKAdditionDeductionColumn] = value; }
            }

            public int lngenmPortalRowStatus {
                get {
                    try { return ((int)(this[this.tabletblAdditionDeduction.lngenmPortalRowStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmPortalRowStatus' in table 'tblAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblAdditionDeduction.lngenmPortalRowStatusColumn] = value; }
            }

            public int lngenmPaymentType {
                get {
                    try { return ((int)(this[this.tabletblAdditionDeduction.lngenmPaymentTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmPaymentType' in table 'tblAdditionDeduction' is DBNull.", e); }
                }
                set { this[this.tabletblAdditionDeduction.lngenmPaymentTypeColumn] = value; }
            }
        }
    }
}
