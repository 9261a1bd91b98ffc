// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxActivityRowsForFilterAndCount : global::System.Data.DataSet {
        private spxSelectActivitiesForKPIsDataTable tablespxSelectActivitiesForKPIs;

        public dstxActivityRowsForFilterAndCount() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public spxSelectActivitiesForKPIsDataTable spxSelectActivitiesForKPIs { get { return this.tablespxSelectActivitiesForKPIs; } }

        public override global::System.Data.DataSet Clone() {
            dstxActivityRowsForFilterAndCount cln = ((dstxActivityRowsForFilterAndCount)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablespxSelectActivitiesForKPIs = ((spxSelectActivitiesForKPIsDataTable)(base.Tables["spxSelectActivitiesForKPIs"]));
            if ((this.tablespxSelectActivitiesForKPIs != null)) {
                this.tablespxSelectActivitiesForKPIs.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxActivityRowsForFilterAndCount";
            this.tablespxSelectActivitiesForKPIs = new spxSelectActivitiesForKPIsDataTable();
            base.Tables.Add(this.tablespxSelectActivitiesForKPIs);
        }

        public partial class spxSelectActivitiesForKPIsDataTable : global::System.Data.TypedTableBase<spxSelectActivitiesForKPIsRow> {
            private global::System.Data.DataColumn columnlngenmState;
            private global::System.Data.DataColumn columnlngenmProgress;
            private global::System.Data.DataColumn columnlngPKCompany;
            private global::System.Data.DataColumn columndtmDueDate;
            private global::System.Data.DataColumn columnstrWarning;

            public spxSelectActivitiesForKPIsDataTable() {
                this.TableName = "spxSelectActivitiesForKPIs";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngenmStateColumn { get { return this.columnlngenmState; } }
            public global::System.Data.DataColumn lngenmProgressColumn { get { return this.columnlngenmProgress; } }
            public global::System.Data.DataColumn lngPKCompanyColumn { get { return this.columnlngPKCompany; } }
            public global::System.Data.DataColumn dtmDueDateColumn { get { return this.columndtmDueDate; } }
            public global::System.Data.DataColumn strWarningColumn { get { return this.columnstrWarning; } }

            public int Count { get { return this.Rows.Count; } }

            public spxSelectActivitiesForKPIsRow this[int index] { get { return ((spxSelectActivitiesForKPIsRow)(this.Rows[index])); } }

            public void AddspxSelectActivitiesForKPIsRow(spxSelectActivitiesForKPIsRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                spxSelectActivitiesForKPIsDataTable cln = ((spxSelectActivitiesForKPIsDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new spxSelectActivitiesForKPIsDataTable(); }

            internal void InitVars() {
                this.columnlngenmState = base.Columns["lngenmState"];
                this.columnlngenmProgress = base.Columns["lngenmProgress"];
                this.columnlngPKCompany = base.Columns["lngPKCompany"];
                this.columndtmDueDate = base.Columns["dtmDueDate"];
                this.columnstrWarning = base.Columns["strWarning"];
            }

            private void InitClass() {
                this.columnlngenmState = new global::System.Data.DataColumn("lngenmState", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmState);
                this.columnlngenmProgress = new global::System.Data.DataColumn("lngenmProgress", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmProgress);
                this.columnlngPKCompany = new global::System.Data.DataColumn("lngPKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKCompany);
                this.columndtmDueDate = new global::System.Data.DataColumn("dtmDueDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmDueDate);
                this.columnstrWarning = new global::System.Data.DataColumn("strWarning", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrWarning);
            }

            public spxSelectActivitiesForKPIsRow NewspxSelectActivitiesForKPIsRow() { return ((spxSelectActivitiesForKPIsRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new spxSelectActivitiesForKPIsRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(spxSelectActivitiesForKPIsRow); }
        }

        public partial class spxSelectActivitiesForKPIsRow : global::System.Data.DataRow {
            private spxSelectActivitiesForKPIsDataTable tablespxSelectActivitiesForKPIs;

            internal spxSelectActivitiesForKPIsRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablespxSelectActivitiesForKPIs = ((spxSelectActivitiesForKPIsDataTable)(this.Table)); }

            public int lngenmState {
                get {
                    try { return ((int)(this[this.tablespxSelectActivitiesForKPIs.lngenmStateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmState' in table 'spxSelectActivitiesForKPIs' is DBNull.", e); }
                }
                set { this[this.tablespxSelectActivitiesForKPIs.lngenmStateColumn] = value; }
            }

            public int lngenmProgress {
                get {
                    try { return ((int)(this[this.tablespxSelectActivitiesForKPIs.lngenmProgressColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmProgress' in table 'spxSelectActivitiesForKPIs' is DBNull.", e); }
                }
                set { this[this.tablespxSelectActivitiesForKPIs.lngenmProgressColumn] = value; }
            }

            public int lngPKCompany {
                get {
                    try { return ((int)(this[this.tablespxSelectActivitiesForKPIs.lngPKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKCompany' in table 'spxSelectActivitiesForKPIs' is DBNull.", e); }
                }
                set { this[this.tablespxSelectActivitiesForKPIs.lngPKCompanyColumn] = value; }
            }

            public global::System.DateTime dtmDueDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablespxSelectActivitiesForKPIs.dtmDueDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDueDate' in table 'spxSelectActivitiesForKPIs' is DBNull.", e); }
                }
                set { this[this.tablespxSelectActivitiesForKPIs.dtmDueDateColumn] = value; }
            }

            public string strWarning {
                get {
                    try { return ((string)(this[this.tablespxSelectActivitiesForKPIs.strWarningColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strWarning' in table 'spxSelectActivitiesForKPIs' is DBNull.", e); }
                }
                set { this[this.tablespxSelectActivitiesForKPIs.strWarningColumn] = value; }
            }
        }
    }
}
