// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstPensionPaymentDue : global::System.Data.DataSet {
        private tblPensionPaymentDueDataTable tabletblPensionPaymentDue;

        public dstPensionPaymentDue() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblPensionPaymentDueDataTable tblPensionPaymentDue { get { return this.tabletblPensionPaymentDue; } }

        public override global::System.Data.DataSet Clone() {
            dstPensionPaymentDue cln = ((dstPensionPaymentDue)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblPensionPaymentDue = ((tblPensionPaymentDueDataTable)(base.Tables["tblPensionPaymentDue"]));
            if ((this.tabletblPensionPaymentDue != null)) {
                this.tabletblPensionPaymentDue.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstPensionPaymentDue";
            this.tabletblPensionPaymentDue = new tblPensionPaymentDueDataTable();
            base.Tables.Add(this.tabletblPensionPaymentDue);
        }

        public partial class tblPensionPaymentDueDataTable : global::System.Data.TypedTableBase<tblPensionPaymentDueRow> {
            private global::System.Data.DataColumn columnlngPKPensionPaymentDue;
            private global::System.Data.DataColumn columnlngFKGroup;
            private global::System.Data.DataColumn columnlngenmPensionPayFrequency;
            private global::System.Data.DataColumn columnlngFKBeneficiary;
            private global::System.Data.DataColumn columndtmPaymentDueDate;
            private global::System.Data.DataColumn columnlngTaxPeriod;
            private global::System.Data.DataColumn columndtmPRPStart;
            private global::System.Data.DataColumn columndtmPRPEnd;
            private global::System.Data.DataColumn columnlngenmPaymentStatus;

            public tblPensionPaymentDueDataTable() {
                this.TableName = "tblPensionPaymentDue";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPensionPaymentDueColumn { get { return this.columnlngPKPensionPaymentDue; } }
            public global::System.Data.DataColumn lngFKGroupColumn { get { return this.columnlngFKGroup; } }
            public global::System.Data.DataColumn lngenmPensionPayFrequencyColumn { get { return this.columnlngenmPensionPayFrequency; } }
            public global::System.Data.DataColumn lngFKBeneficiaryColumn { get { return this.columnlngFKBeneficiary; } }
            public global::System.Data.DataColumn dtmPaymentDueDateColumn { get { return this.columndtmPaymentDueDate; } }
            public global::System.Data.DataColumn lngTaxPeriodColumn { get { return this.columnlngTaxPeriod; } }
            public global::System.Data.DataColumn dtmPRPStartColumn { get { return this.columndtmPRPStart; } }
            public global::System.Data.DataColumn dtmPRPEndColumn { get { return this.columndtmPRPEnd; } }
            public global::System.Data.DataColumn lngenmPaymentStatusColumn { get { return this.columnlngenmPaymentStatus; } }

            public int Count { get { return this.Rows.Count; } }

            public tblPensionPaymentDueRow this[int index] { get { return ((tblPensionPaymentDueRow)(this.Rows[index])); } }

            public void AddtblPensionPaymentDueRow(tblPensionPaymentDueRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPensionPaymentDueDataTable cln = ((tblPensionPaymentDueDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPensionPaymentDueDataTable(); }

            internal void InitVars() {
                this.columnlngPKPensionPaymentDue = base.Columns["lngPKPensionPaymentDue"];
                this.columnlngFKGroup = base.Columns["lngFKGroup"];
                this.columnlngenmPensionPayFrequency = base.Columns["lngenmPensionPayFrequency"];
                this.columnlngFKBeneficiary = base.Columns["lngFKBeneficiary"];
                this.columndtmPaymentDueDate = base.Columns["dtmPaymentDueDate"];
                this.columnlngTaxPeriod = base.Columns["lngTaxPeriod"];
                this.columndtmPRPStart = base.Columns["dtmPRPStart"];
                this.columndtmPRPEnd = base.Columns["dtmPRPEnd"];
                this.columnlngenmPaymentStatus = base.Columns["lngenmPaymentStatus"];
            }

            private void InitClass() {
                this.columnlngPKPensionPaymentDue = new global::System.Data.DataColumn("lngPKPensionPaymentDue", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPensionPaymentDue);
                this.columnlngFKGroup = new global::System.Data.DataColumn("lngFKGroup", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKGroup);
                this.columnlngenmPensionPayFrequency = new global::System.Data.DataColumn("lngenmPensionPayFrequency", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmPensionPayFrequency);
                this.columnlngFKBeneficiary = new global::System.Data.DataColumn("lngFKBeneficiary", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKBeneficiary);
                this.columndtmPaymentDueDate = new global::System.Data.DataColumn("dtmPaymentDueDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmPaymentDueDate);
                this.columnlngTaxPeriod = new global::System.Data.DataColumn("lngTaxPeriod", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngTaxPeriod);
                this.columndtmPRPStart = new global::System.Data.DataColumn("dtmPRPStart", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmPRPStart);
                this.columndtmPRPEnd = new global::System.Data.DataColumn("dtmPRPEnd", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmPRPEnd);
                this.columnlngenmPaymentStatus = new global::System.Data.DataColumn("lngenmPaymentStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmPaymentStatus);
            }

            public tblPensionPaymentDueRow NewtblPensionPaymentDueRow() { return ((tblPensionPaymentDueRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPensionPaymentDueRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPensionPaymentDueRow); }
        }

        public partial class tblPensionPaymentDueRow : global::System.Data.DataRow {
            private tblPensionPaymentDueDataTable tabletblPensionPaymentDue;

            internal tblPensionPaymentDueRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPensionPaymentDue = ((tblPensionPaymentDueDataTable)(this.Table)); }

            public int lngPKPensionPaymentDue {
                get {
                    try { return ((int)(this[this.tabletblPensionPaymentDue.lngPKPensionPaymentDueColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPensionPaymentDue' in table 'tblPensionPaymentDue' is DBNull.", e); }
                }
                set { this[this.tabletblPensionPaymentDue.lngPKPensionPaymentDueColumn] = value; }
            }

            public int lngFKGroup {
                get {
                    try { return ((int)(this[this.tabletblPensionPaymentDue.lngFKGroupColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKGroup' in table 'tblPensionPaymentDue' is DBNull.", e); }
                }
                set { this[this.tabletblPensionPaymentDue.lngFKGroupColumn] = value; }
            }

            public int lngenmPensionPayFrequency {
                get {
                    try { return ((int)(this[this.tabletblPensionPaymentDue.lngenmPensionPayFrequencyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmPensionPayFrequency' in table 'tblPensionPaymentDue' is DBNull.", e); }
                }
                set { this[this.tabletblPensionPaymentDue.lngenmPensionPayFrequencyColumn] = value; }
            }

            public int lngFKBeneficiary {
                get {
                    try { return ((int)(this[this.tabletblPensionPaymentDue.lngFKBeneficiaryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKBeneficiary' in table 'tblPensionPaymentDue' is DBNull.", e); }
                }
                set { this[this.tabletblPensionPaymentDue.lngFKBeneficiaryColumn] = value; }
            }

            public global::System.DateTime dtmPaymentDueDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPensionPaymentDue.dtmPaymentDueDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmPaymentDueDate' in table 'tblPensionPaymentDue' is DBNull.", e); }
                }
                set { this[this.tabletblPensionPaymentDue.dtmPaymentDueDateColumn] = value; }
            }

            public int lngTaxPeriod {
                get {
                    try { return ((int)(this[this.tabletblPensionPaymentDue.lngTaxPeriodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngTaxPeriod' in table 'tblPensionPaymentDue' is DBNull.", e); }
                }
                set { this[this.tabletblPensionPaymentDue.lngTaxPeriodColumn] = value; }
            }

            public global::System.DateTime dtmPRPStart {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPensionPaymentDue.dtmPRPStartColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmPRPStart' in table 'tblPensionPaymentDue' is DBNull.", e); }
                }
                set { this[this.tabletblPensionPaymentDue.dtmPRPStartColumn] = value; }
            }

            public global::System.DateTime dtmPRPEnd {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPensionPaymentDue.dtmPRPEndColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmPRPEnd' in table 'tblPensionPaymentDue' is DBNull.", e); }
                }
                set { this[this.tabletblPensionPaymentDue.dtmPRPEndColumn] = value; }
            }

            public int lngenmPaymentStatus {
                get {
                    try { return ((int)(this[this.tabletblPensionPaymentDue.lngenmPaymentStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmPaymentStatus' in table 'tblPensionPaymentDue' is DBNull.", e); }
                }
                set { this[this.tabletblPensionPaymentDue.lngenmPaymentStatusColumn] = value; }
            }
        }
    }
}
