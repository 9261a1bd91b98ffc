// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstAudit : global::System.Data.DataSet {
        private tblAuditDataTable tabletblAudit;

        public dstAudit() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblAuditDataTable tblAudit { get { return this.tabletblAudit; } }

        public override global::System.Data.DataSet Clone() {
            dstAudit cln = ((dstAudit)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblAudit = ((tblAuditDataTable)(base.Tables["tblAudit"]));
            if ((this.tabletblAudit != null)) {
                this.tabletblAudit.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstAudit";
            this.tabletblAudit = new tblAuditDataTable();
            base.Tables.Add(this.tabletblAudit);
        }

        public partial class tblAuditDataTable : global::System.Data.TypedTableBase<tblAuditRow> {
            private global::System.Data.DataColumn columnlngPKAudit;
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columnlngFKEmployee;
            private global::System.Data.DataColumn columndtmDateChanged;
            private global::System.Data.DataColumn columndtmTimeChanged;
            private global::System.Data.DataColumn columnstrChangeDescription;
            private global::System.Data.DataColumn columnstrOldValue;
            private global::System.Data.DataColumn columnstrNewValue;
            private global::System.Data.DataColumn columnblnProcessing;

            public tblAuditDataTable() {
                this.TableName = "tblAudit";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKAuditColumn { get { return this.columnlngPKAudit; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn lngFKEmployeeColumn { get { return this.columnlngFKEmployee; } }
            public global::System.Data.DataColumn dtmDateChangedColumn { get { return this.columndtmDateChanged; } }
            public global::System.Data.DataColumn dtmTimeChangedColumn { get { return this.columndtmTimeChanged; } }
            public global::System.Data.DataColumn strChangeDescriptionColumn { get { return this.columnstrChangeDescription; } }
            public global::System.Data.DataColumn strOldValueColumn { get { return this.columnstrOldValue; } }
            public global::System.Data.DataColumn strNewValueColumn { get { return this.columnstrNewValue; } }
            public global::System.Data.DataColumn blnProcessingColumn { get { return this.columnblnProcessing; } }

            public int Count { get { return this.Rows.Count; } }

            public tblAuditRow this[int index] { get { return ((tblAuditRow)(this.Rows[index])); } }

            public void AddtblAuditRow(tblAuditRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblAuditDataTable cln = ((tblAuditDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblAuditDataTable(); }

            internal void InitVars() {
                this.columnlngPKAudit = base.Columns["lngPKAudit"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnlngFKEmployee = base.Columns["lngFKEmployee"];
                this.columndtmDateChanged = base.Columns["dtmDateChanged"];
                this.columndtmTimeChanged = base.Columns["dtmTimeChanged"];
                this.columnstrChangeDescription = base.Columns["strChangeDescription"];
                this.columnstrOldValue = base.Columns["strOldValue"];
                this.columnstrNewValue = base.Columns["strNewValue"];
                this.columnblnProcessing = base.Columns["blnProcessing"];
            }

            private void InitClass() {
                this.columnlngPKAudit = new global::System.Data.DataColumn("lngPKAudit", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKAudit);
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columnlngFKEmployee = new global::System.Data.DataColumn("lngFKEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmployee);
                this.columndtmDateChanged = new global::System.Data.DataColumn("dtmDateChanged", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmDateChanged);
                this.columndtmTimeChanged = new global::System.Data.DataColumn("dtmTimeChanged", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmTimeChanged);
                this.columnstrChangeDescription = new global::System.Data.DataColumn("strChangeDescription", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrChangeDescription);
                this.columnstrOldValue = new global::System.Data.DataColumn("strOldValue", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrOldValue);
                this.columnstrNewValue = new global::System.Data.DataColumn("strNewValue", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrNewValue);
                this.columnblnProcessing = new global::System.Data.DataColumn("blnProcessing", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnProcessing);
            }

            public tblAuditRow NewtblAuditRow() { return ((tblAuditRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblAuditRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblAuditRow); }
        }

        public partial class tblAuditRow : global::System.Data.DataRow {
            private tblAuditDataTable tabletblAudit;

            internal tblAuditRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblAudit = ((tblAuditDataTable)(this.Table)); }

            public int lngPKAudit {
                get {
                    try { return ((int)(this[this.tabletblAudit.lngPKAuditColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKAudit' in table 'tblAudit' is DBNull.", e); }
                }
                set { this[this.tabletblAudit.lngPKAuditColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblAudit.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblAudit' is DBNull.", e); }
                }
                set { this[this.tabletblAudit.lngFKCompanyColumn] = value; }
            }

            public int lngFKEmployee {
                get {
                    try { return ((int)(this[this.tabletblAudit.lngFKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployee' in table 'tblAudit' is DBNull.", e); }
                }
                set { this[this.tabletblAudit.lngFKEmployeeColumn] = value; }
            }

            public global::System.DateTime dtmDateChanged {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblAudit.dtmDateChangedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDateChanged' in table 'tblAudit' is DBNull.", e); }
                }
                set { this[this.tabletblAudit.dtmDateChangedColumn] = value; }
            }

            public global::System.DateTime dtmTimeChanged {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblAudit.dtmTimeChangedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmTimeChanged' in table 'tblAudit' is DBNull.", e); }
                }
                set { this[this.tabletblAudit.dtmTimeChangedColumn] = value; }
            }

            public string strChangeDescription {
                get {
                    try { return ((string)(this[this.tabletblAudit.strChangeDescriptionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strChangeDescription' in table 'tblAudit' is DBNull.", e); }
                }
                set { this[this.tabletblAudit.strChangeDescriptionColumn] = value; }
            }

            public string strOldValue {
                get {
                    try { return ((string)(this[this.tabletblAudit.strOldValueColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strOldValue' in table 'tblAudit' is DBNull.", e); }
                }
                set { this[this.tabletblAudit.strOldValueColumn] = value; }
            }

            public string strNewValue {
                get {
                    try { return ((string)(this[this.tabletblAudit.strNewValueColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNewValue' in table 'tblAudit' is DBNull.", e); }
                }
                set { this[this.tabletblAudit.strNewValueColumn] = value; }
            }

            public bool blnProcessing {
                get {
                    try { return ((bool)(this[this.tabletblAudit.blnProcessingColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnProcessing' in table 'tblAudit' is DBNull.", e); }
                }
                set { this[this.tabletblAudit.blnProcessingColumn] = value; }
            }
        }
    }
}
