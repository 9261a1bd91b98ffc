// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstPayAbsence : global::System.Data.DataSet {
        private tblPayAbsenceDataTable tabletblPayAbsence;

        public dstPayAbsence() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblPayAbsenceDataTable tblPayAbsence { get { return this.tabletblPayAbsence; } }

        public override global::System.Data.DataSet Clone() {
            dstPayAbsence cln = ((dstPayAbsence)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblPayAbsence = ((tblPayAbsenceDataTable)(base.Tables["tblPayAbsence"]));
            if ((this.tabletblPayAbsence != null)) {
                this.tabletblPayAbsence.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstPayAbsence";
            this.tabletblPayAbsence = new tblPayAbsenceDataTable();
            base.Tables.Add(this.tabletblPayAbsence);
        }

        public partial class tblPayAbsenceDataTable : global::System.Data.TypedTableBase<tblPayAbsenceRow> {
            private global::System.Data.DataColumn columnlngPKPayAbsence;
            private global::System.Data.DataColumn columnlngFKPay;
            private global::System.Data.DataColumn columndtmAbsenceStartDate;
            private global::System.Data.DataColumn columndtmAbsenceEndDate;
            private global::System.Data.DataColumn columnlngAbsenceHours;
            private global::System.Data.DataColumn columnblnAbsenceAuthorised;
            private global::System.Data.DataColumn columnstrAbsenceDescription;
            private global::System.Data.DataColumn columnlngFKEmployeeAbsence;

            public tblPayAbsenceDataTable() {
                this.TableName = "tblPayAbsence";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPayAbsenceColumn { get { return this.columnlngPKPayAbsence; } }
            public global::System.Data.DataColumn lngFKPayColumn { get { return this.columnlngFKPay; } }
            public global::System.Data.DataColumn dtmAbsenceStartDateColumn { get { return this.columndtmAbsenceStartDate; } }
            public global::System.Data.DataColumn dtmAbsenceEndDateColumn { get { return this.columndtmAbsenceEndDate; } }
            public global::System.Data.DataColumn lngAbsenceHoursColumn { get { return this.columnlngAbsenceHours; } }
            public global::System.Data.DataColumn blnAbsenceAuthorisedColumn { get { return this.columnblnAbsenceAuthorised; } }
            public global::System.Data.DataColumn strAbsenceDescriptionColumn { get { return this.columnstrAbsenceDescription; } }
            public global::System.Data.DataColumn lngFKEmployeeAbsenceColumn { get { return this.columnlngFKEmployeeAbsence; } }

            public int Count { get { return this.Rows.Count; } }

            public tblPayAbsenceRow this[int index] { get { return ((tblPayAbsenceRow)(this.Rows[index])); } }

            public void AddtblPayAbsenceRow(tblPayAbsenceRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPayAbsenceDataTable cln = ((tblPayAbsenceDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPayAbsenceDataTable(); }

            internal void InitVars() {
                this.columnlngPKPayAbsence = base.Columns["lngPKPayAbsence"];
                this.columnlngFKPay = base.Columns["lngFKPay"];
                this.columndtmAbsenceStartDate = base.Columns["dtmAbsenceStartDate"];
                this.columndtmAbsenceEndDate = base.Columns["dtmAbsenceEndDate"];
                this.columnlngAbsenceHours = base.Columns["lngAbsenceHours"];
                this.columnblnAbsenceAuthorised = base.Columns["blnAbsenceAuthorised"];
                this.columnstrAbsenceDescription = base.Columns["strAbsenceDescription"];
                this.columnlngFKEmployeeAbsence = base.Columns["lngFKEmployeeAbsence"];
            }

            private void InitClass() {
                this.columnlngPKPayAbsence = new global::System.Data.DataColumn("lngPKPayAbsence", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPayAbsence);
                this.columnlngFKPay = new global::System.Data.DataColumn("lngFKPay", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPay);
                this.columndtmAbsenceStartDate = new global::System.Data.DataColumn("dtmAbsenceStartDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmAbsenceStartDate);
                this.columndtmAbsenceEndDate = new global::System.Data.DataColumn("dtmAbsenceEndDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmAbsenceEndDate);
                this.columnlngAbsenceHours = new global::System.Data.DataColumn("lngAbsenceHours", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngAbsenceHours);
                this.columnblnAbsenceAuthorised = new global::System.Data.DataColumn("blnAbsenceAuthorised", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnAbsenceAuthorised);
                this.columnstrAbsenceDescription = new global::System.Data.DataColumn("strAbsenceDescription", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAbsenceDescription);
                this.columnlngFKEmployeeAbsence = new global::System.Data.DataColumn("lngFKEmployeeAbsence", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmployeeAbsence);
            }

            public tblPayAbsenceRow NewtblPayAbsenceRow() { return ((tblPayAbsenceRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPayAbsenceRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPayAbsenceRow); }
        }

        public partial class tblPayAbsenceRow : global::System.Data.DataRow {
            private tblPayAbsenceDataTable tabletblPayAbsence;

            internal tblPayAbsenceRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPayAbsence = ((tblPayAbsenceDataTable)(this.Table)); }

            public int lngPKPayAbsence {
                get {
                    try { return ((int)(this[this.tabletblPayAbsence.lngPKPayAbsenceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPayAbsence' in table 'tblPayAbsence' is DBNull.", e); }
                }
                set { this[this.tabletblPayAbsence.lngPKPayAbsenceColumn] = value; }
            }

            public int lngFKPay {
                get {
                    try { return ((int)(this[this.tabletblPayAbsence.lngFKPayColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKPay' in table 'tblPayAbsence' is DBNull.", e); }
                }
                set { this[this.tabletblPayAbsence.lngFKPayColumn] = value; }
            }

            public global::System.DateTime dtmAbsenceStartDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPayAbsence.dtmAbsenceStartDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmAbsenceStartDate' in table 'tblPayAbsence' is DBNull.", e); }
                }
                set { this[this.tabletblPayAbsence.dtmAbsenceStartDateColumn] = value; }
            }

            public global::System.DateTime dtmAbsenceEndDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPayAbsence.dtmAbsenceEndDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmAbsenceEndDate' in table 'tblPayAbsence' is DBNull.", e); }
                }
                set { this[this.tabletblPayAbsence.dtmAbsenceEndDateColumn] = value; }
            }

            public int lngAbsenceHours {
                get {
                    try { return ((int)(this[this.tabletblPayAbsence.lngAbsenceHoursColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngAbsenceHours' in table 'tblPayAbsence' is DBNull.", e); }
                }
                set { this[this.tabletblPayAbsence.lngAbsenceHoursColumn] = value; }
            }

            public bool blnAbsenceAuthorised {
                get {
                    try { return ((bool)(this[this.tabletblPayAbsence.blnAbsenceAuthorisedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnAbsenceAuthorised' in table 'tblPayAbsence' is DBNull.", e); }
                }
                set { this[this.tabletblPayAbsence.blnAbsenceAuthorisedColumn] = value; }
            }

            public string strAbsenceDescription {
                get {
                    try { return ((string)(this[this.tabletblPayAbsence.strAbsenceDescriptionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAbsenceDescription' in table 'tblPayAbsence' is DBNull.", e); }
                }
                set { this[this.tabletblPayAbsence.strAbsenceDescriptionColumn] = value; }
            }

            public int lngFKEmployeeAbsence {
                get {
                    try { return ((int)(this[this.tabletblPayAbsence.lngFKEmployeeAbsenceColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployeeAbsence' in table 'tblPayAbsence' is DBNull.", e); }
                }
                set { this[this.tabletblPayAbsence.lngFKEmployeeAbsenceColumn] = value; }
            }
        }
    }
}
