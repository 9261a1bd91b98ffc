// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstNESTContributionSchedule : global::System.Data.DataSet {
        private tblNESTContributionScheduleDataTable tabletblNESTContributionSchedule;

        public dstNESTContributionSchedule() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblNESTContributionScheduleDataTable tblNESTContributionSchedule { get { return this.tabletblNESTContributionSchedule; } }

        public override global::System.Data.DataSet Clone() {
            dstNESTContributionSchedule cln = ((dstNESTContributionSchedule)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblNESTContributionSchedule = ((tblNESTContributionScheduleDataTable)(base.Tables["tblNESTContributionSchedule"]));
            if ((this.tabletblNESTContributionSchedule != null)) {
                this.tabletblNESTContributionSchedule.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstNESTContributionSchedule";
            this.tabletblNESTContributionSchedule = new tblNESTContributionScheduleDataTable();
            base.Tables.Add(this.tabletblNESTContributionSchedule);
        }

        public partial class tblNESTContributionScheduleDataTable : global::System.Data.TypedTableBase<tblNESTContributionScheduleRow> {
            private global::System.Data.DataColumn columnlngPKNESTContributionSchedule;
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columnlngFKBeneficiary;
            private global::System.Data.DataColumn columnlngFKPaymentSource;
            private global::System.Data.DataColumn columndtmPRPStart;
            private global::System.Data.DataColumn columndtmPRPEnd;
            private global::System.Data.DataColumn columndtmPaymentDue;
            private global::System.Data.DataColumn columnlngenmPaymentStatus;
            private global::System.Data.DataColumn columnstrScheduleReferenceNumber;

            public tblNESTContributionScheduleDataTable() {
                this.TableName = "tblNESTContributionSchedule";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKNESTContributionScheduleColumn { get { return this.columnlngPKNESTContributionSchedule; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn lngFKBeneficiaryColumn { get { return this.columnlngFKBeneficiary; } }
            public global::System.Data.DataColumn lngFKPaymentSourceColumn { get { return this.columnlngFKPaymentSource; } }
            public global::System.Data.DataColumn dtmPRPStartColumn { get { return this.columndtmPRPStart; } }
            public global::System.Data.DataColumn dtmPRPEndColumn { get { return this.columndtmPRPEnd; } }
            public global::System.Data.DataColumn dtmPaymentDueColumn { get { return this.columndtmPaymentDue; } }
            public global::System.Data.DataColumn lngenmPaymentStatusColumn { get { return this.columnlngenmPaymentStatus; } }
            public global::System.Data.DataColumn strScheduleReferenceNumberColumn { get { return this.columnstrScheduleReferenceNumber; } }

            public int Count { get { return this.Rows.Count; } }

            public tblNESTContributionScheduleRow this[int index] { get { return ((tblNESTContributionScheduleRow)(this.Rows[index])); } }

            public void AddtblNESTContributionScheduleRow(tblNESTContributionScheduleRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblNESTContributionScheduleDataTable cln = ((tblNESTContributionScheduleDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblNESTContributionScheduleDataTable(); }

            internal void InitVars() {
                this.columnlngPKNESTContributionSchedule = base.Columns["lngPKNESTContributionSchedule"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnlngFKBeneficiary = base.Columns["lngFKBeneficiary"];
                this.columnlngFKPaymentSource = base.Columns["lngFKPaymentSource"];
                this.columndtmPRPStart = base.Columns["dtmPRPStart"];
                this.columndtmPRPEnd = base.Columns["dtmPRPEnd"];
                this.columndtmPaymentDue = base.Columns["dtmPaymentDue"];
                this.columnlngenmPaymentStatus = base.Columns["lngenmPaymentStatus"];
                this.columnstrScheduleReferenceNumber = base.Columns["strScheduleReferenceNumber"];
            }

            private void InitClass() {
                this.columnlngPKNESTContributionSchedule = new global::System.Data.DataColumn("lngPKNESTContributionSchedule", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKNESTContributionSchedule);
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columnlngFKBeneficiary = new global::System.Data.DataColumn("lngFKBeneficiary", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKBeneficiary);
                this.columnlngFKPaymentSource = new global::System.Data.DataColumn("lngFKPaymentSource", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPaymentSource);
                this.columndtmPRPStart = new global::System.Data.DataColumn("dtmPRPStart", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmPRPStart);
                this.columndtmPRPEnd = new global::System.Data.DataColumn("dtmPRPEnd", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmPRPEnd);
                this.columndtmPaymentDue = new global::System.Data.DataColumn("dtmPaymentDue", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmPaymentDue);
                this.columnlngenmPaymentStatus = new global::System.Data.DataColumn("lngenmPaymentStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmPaymentStatus);
                this.columnstrScheduleReferenceNumber = new global::System.Data.DataColumn("strScheduleReferenceNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrScheduleReferenceNumber);
            }

            public tblNESTContributionScheduleRow NewtblNESTContributionScheduleRow() { return ((tblNESTContributionScheduleRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblNESTContributionScheduleRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblNESTContributionScheduleRow); }
        }

        public partial class tblNESTContributionScheduleRow : global::System.Data.DataRow {
            private tblNESTContributionScheduleDataTable tabletblNESTContributionSchedule;

            internal tblNESTContributionScheduleRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblNESTContributionSchedule = ((tblNESTContributionScheduleDataTable)(this.Table)); }

            public int lngPKNESTContributionSchedule {
                get {
                    try { return ((int)(this[this.tabletblNESTContributionSchedule.lngPKNESTContributionScheduleColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKNESTContributionSchedule' in table 'tblNESTContributionSchedule' is DBNull.", e); }
                }
                set { this[this.tabletblNESTContributionSchedule.lngPKNESTContributionScheduleColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblNESTContributionSchedule.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblNESTContributionSchedule' is DBNull.", e); }
                }
                set { this[this.tabletblNESTContributionSchedule.lngFKCompanyColumn] = value; }
            }

            public int lngFKBeneficiary {
                get {
                    try { return ((int)(this[this.tabletblNESTContributionSchedule.lngFKBeneficiaryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKBeneficiary' in table 'tblNESTContributionSchedule' is DBNull.", e); }
                }
                set { this[this.tabletblNESTContributionSchedule.lngFKBeneficiaryColumn] = value; }
            }

            public int lngFKPaymentSource {
                get {
                    try { return ((int)(this[this.tabletblNESTContributionSchedule.lngFKPaymentSourceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPaymentSource' in table 'tblNESTContributionSchedule' is DBNull.", e); }
                }
                set { this[this.tabletblNESTContributionSchedule.lngFKPaymentSourceColumn] = value; }
            }

            public global::System.DateTime dtmPRPStart {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblNESTContributionSchedule.dtmPRPStartColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmPRPStart' in table 'tblNESTContributionSchedule' is DBNull.", e); }
                }
                set { this[this.tabletblNESTContributionSchedule.dtmPRPStartColumn] = value; }
            }

            public global::System.DateTime dtmPRPEnd {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblNESTContributionSchedule.dtmPRPEndColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmPRPEnd' in table 'tblNESTContributionSchedule' is DBNull.", e); }
                }
                set { this[this.tabletblNESTContributionSchedule.dtmPRPEndColumn] = value; }
            }

            public global::System.DateTime dtmPaymentDue {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblNESTContributionSchedule.dtmPaymentDueColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmPaymentDue' in table 'tblNESTContributionSchedule' is DBNull.", e); }
                }
                set { this[this.tabletblNESTContributionSchedule.dtmPaymentDueColumn] = value; }
            }

            public int lngenmPaymentStatus {
                get {
                    try { return ((int)(this[this.tabletblNESTContributionSchedule.lngenmPaymentStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmPaymentStatus' in table 'tblNESTContributionSchedule' is DBNull.", e); }
                }
                set { this[this.tabletblNESTContributionSchedule.lngenmPaymentStatusColumn] = value; }
            }

            public string strScheduleReferenceNumber {
                get {
                    try { return ((string)(this[this.tabletblNESTContributionSchedule.strScheduleReferenceNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strScheduleReferenceNumber' in table 'tblNESTContributionSchedule' is DBNull.", e); }
                }
                set { this[this.tabletblNESTContributionSchedule.strScheduleReferenceNumberColumn] = value; }
            }
        }
    }
}
