// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxEmployeePayFrequencyCountForWeeklyAndMonthlyByCompany : global::System.Data.DataSet {
        private spxSelectEmployeePayFrequencyCountForWeeklyAndMonthlyByCompanyDataTable tablespxSelectEmployeePayFrequencyCountForWeeklyAndMonthlyByCompany;

        public dstxEmployeePayFrequencyCountForWeeklyAndMonthlyByCompany() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public spxSelectEmployeePayFrequencyCountForWeeklyAndMonthlyByCompanyDataTable spxSelectEmployeePayFrequencyCountForWeeklyAndMonthlyByCompany { get { return this.tablespxSelectEmployeePayFrequencyCountForWeeklyAndMonthlyByCompany; } }

        public override global::System.Data.DataSet Clone() {
            dstxEmployeePayFrequencyCountForWeeklyAndMonthlyByCompany cln = ((dstxEmployeePayFrequencyCountForWeeklyAndMonthlyByCompany)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablespxSelectEmployeePayFrequencyCountForWeeklyAndMonthlyByCompany = ((spxSelectEmployeePayFrequencyCountForWeeklyAndMonthlyByCompanyDataTable)(base.Tables["spxSelectEmployeePayFrequencyCountForWeeklyAndMonthlyByCompany"]));
            if ((this.tablespxSelectEmployeePayFrequencyCountForWeeklyAndMonthlyByCompany != null)) {
                this.tablespxSelectEmployeePayFrequencyCountForWeeklyAndMonthlyByCompany.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxEmployeePayFrequencyCountForWeeklyAndMonthlyByCompany";
            this.tablespxSelectEmployeePayFrequencyCountForWeeklyAndMonthlyByCompany = new spxSelectEmployeePayFrequencyCountForWeeklyAndMonthlyByCompanyDataTable();
            base.Tables.Add(this.tablespxSelectEmployeePayFrequencyCountForWeeklyAndMonthlyByCompany);
        }

        public partial class spxSelectEmployeePayFrequencyCountForWeeklyAndMonthlyByCompanyDataTable : global::System.Data.TypedTableBase<spxSelectEmployeePayFrequencyCountForWeeklyAndMonthlyByCompanyRow> {
            private global::System.Data.DataColumn columnlngMonthlyCount;
            private global::System.Data.DataColumn columnlngWeeklyCount;

            public spxSelectEmployeePayFrequencyCountForWeeklyAndMonthlyByCompanyDataTable() {
                this.TableName = "spxSelectEmployeePayFrequencyCountForWeeklyAndMonthlyByCompany";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngMonthlyCountColumn { get { return this.columnlngMonthlyCount; } }
            public global::System.Data.DataColumn lngWeeklyCountColumn { get { return this.columnlngWeeklyCount; } }

            public int Count { get { return this.Rows.Count; } }

            public spxSelectEmployeePayFrequencyCountForWeeklyAndMonthlyByCompanyRow this[int index] { get { return ((spxSelectEmployeePayFrequencyCountForWeeklyAndMonthlyByCompanyRow)(this.Rows[index])); } }

            public void AddspxSelectEmployeePayFrequencyCountForWeeklyAndMonthlyByCompanyRow(spxSelectEmployeePayFrequencyCountForWeeklyAndMonthlyByCompanyRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                spxSelectEmployeePayFrequencyCountForWeeklyAndMonthlyByCompanyDataTable cln = ((spxSelectEmployeePayFrequencyCountForWeeklyAndMonthlyByCompanyDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new spxSelectEmployeePayFrequencyCountForWeeklyAndMonthlyByCompanyDataTable(); }

            internal void InitVars() {
                this.columnlngMonthlyCount = base.Columns["lngMonthlyCount"];
                this.columnlngWeeklyCount = base.Columns["lngWeeklyCount"];
            }

            private void InitClass() {
                this.columnlngMonthlyCount = new global::System.Data.DataColumn("lngMonthlyCount", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngMonthlyCount);
                this.columnlngWeeklyCount = new global::System.Data.DataColumn("lngWeeklyCount", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngWeeklyCount);
            }

            public spxSelectEmployeePayFrequencyCountForWeeklyAndMonthlyByCompanyRow NewspxSelectEmployeePayFrequencyCountForWeeklyAndMonthlyByCompanyRow() { return ((spxSelectEmployeePayFrequencyCountForWeeklyAndMonthlyByCompanyRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new spxSelectEmployeePayFrequencyCountForWeeklyAndMonthlyByCompanyRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(spxSelectEmployeePayFrequencyCountForWeeklyAndMonthlyByCompanyRow); }
        }

        public partial class spxSelectEmployeePayFrequencyCountForWeeklyAndMonthlyByCompanyRow : global::System.Data.DataRow {
            private spxSelectEmployeePayFrequencyCountForWeeklyAndMonthlyByCompanyDataTable tablespxSelectEmployeePayFrequencyCountForWeeklyAndMonthlyByCompany;

            internal spxSelectEmployeePayFrequencyCountForWeeklyAndMonthlyByCompanyRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablespxSelectEmployeePayFrequencyCountForWeeklyAndMonthlyByCompany = ((spxSelectEmployeePayFrequencyCountForWeeklyAndMonthlyByCompanyDataTable)(this.Table)); }

            public int lngMonthlyCount {
                get {
                    try { return ((int)(this[this.tablespxSelectEmployeePayFrequencyCountForWeeklyAndMonthlyByCompany.lngMonthlyCountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngMonthlyCount' in table 'spxSelectEmployeePayFrequencyCountForWeeklyAndMonthlyByCompany' is DBNull.", e); }
                }
                set { this[this.tablespxSelectEmployeePayFrequencyCountForWeeklyAndMonthlyByCompany.lngMonthlyCountColumn] = value; }
            }

            public int lngWeeklyCount {
                get {
                    try { return ((int)(this[this.tablespxSelectEmployeePayFrequencyCountForWeeklyAndMonthlyByCompany.lngWeeklyCountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWeeklyCount' in table 'spxSelectEmployeePayFrequencyCountForWeeklyAndMonthlyByCompany' is DBNull.", e); }
                }
                set { this[this.tablespxSelectEmployeePayFrequencyCountForWeeklyAndMonthlyByCompany.lngWeeklyCountColumn] = value; }
            }
        }
    }
}
