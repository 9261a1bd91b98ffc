// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstEmployeeSMP : global::System.Data.DataSet {
        private tblEmployeeSMPDataTable tabletblEmployeeSMP;

        public dstEmployeeSMP() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblEmployeeSMPDataTable tblEmployeeSMP { get { return this.tabletblEmployeeSMP; } }

        public override global::System.Data.DataSet Clone() {
            dstEmployeeSMP cln = ((dstEmployeeSMP)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblEmployeeSMP = ((tblEmployeeSMPDataTable)(base.Tables["tblEmployeeSMP"]));
            if ((this.tabletblEmployeeSMP != null)) {
                this.tabletblEmployeeSMP.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstEmployeeSMP";
            this.tabletblEmployeeSMP = new tblEmployeeSMPDataTable();
            base.Tables.Add(this.tabletblEmployeeSMP);
        }

        public partial class tblEmployeeSMPDataTable : global::System.Data.TypedTableBase<tblEmployeeSMPRow> {
            private global::System.Data.DataColumn columnlngPKEmployeeSMP;
            private global::System.Data.DataColumn columnlngFKEmployee;
            private global::System.Data.DataColumn columndtmExpectedDate;
            private global::System.Data.DataColumn columndtmActualDate;
            private global::System.Data.DataColumn columnblnStillBirth;
            private global::System.Data.DataColumn columndtmPRIstart;
            private global::System.Data.DataColumn columndtmNotifiedLeaveStart;
            private global::System.Data.DataColumn columndtmSMPStop;
            private global::System.Data.DataColumn columndblMAPaid;
            private global::System.Data.DataColumn columnlngBasicAdjustment;
            private global::System.Data.DataColumn columndblAverageWeeklyEarnings;
            private global::System.Data.DataColumn columnblnMATB1Provided;
            private global::System.Data.DataColumn columndblLEL;
            private global::System.Data.DataColumn columnlngLatestWeekNo;
            private global::System.Data.DataColumn columndtmNotifiedLeaveEnd;

            public tblEmployeeSMPDataTable() {
                this.TableName = "tblEmployeeSMP";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKEmployeeSMPColumn { get { return this.columnlngPKEmployeeSMP; } }
            public global::System.Data.DataColumn lngFKEmployeeColumn { get { return this.columnlngFKEmployee; } }
            public global::System.Data.DataColumn dtmExpectedDateColumn { get { return this.columndtmExpectedDate; } }
            public global::System.Data.DataColumn dtmActualDateColumn { get { return this.columndtmActualDate; } }
            public global::System.Data.DataColumn blnStillBirthColumn { get { return this.columnblnStillBirth; } }
            public global::System.Data.DataColumn dtmPRIstartColumn { get { return this.columndtmPRIstart; } }
            public global::System.Data.DataColumn dtmNotifiedLeaveStartColumn { get { return this.columndtmNotifiedLeaveStart; } }
            public global::System.Data.DataColumn dtmSMPStopColumn { get { return this.columndtmSMPStop; } }
            public global::System.Data.DataColumn dblMAPaidColumn { get { return this.columndblMAPaid; } }
            public global::System.Data.DataColumn lngBasicAdjustmentColumn { get { return this.columnlngBasicAdjustment; } }
            public global::System.Data.DataColumn dblAverageWeeklyEarningsColumn { get { return this.columndblAverageWeeklyEarnings; } }
            public global::System.Data.DataColumn blnMATB1ProvidedColumn { get { return this.columnblnMATB1Provided; } }
            public global::System.Data.DataColumn dblLELColumn { get { return this.columndblLEL; } }
            public global::System.Data.DataColumn lngLatestWeekNoColumn { get { return this.columnlngLatestWeekNo; } }
            public global::System.Data.DataColumn dtmNotifiedLeaveEndColumn { get { return this.columndtmNotifiedLeaveEnd; } }

            public int Count { get { return this.Rows.Count; } }

            public tblEmployeeSMPRow this[int index] { get { return ((tblEmployeeSMPRow)(this.Rows[index])); } }

            public void AddtblEmployeeSMPRow(tblEmployeeSMPRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblEmployeeSMPDataTable cln = ((tblEmployeeSMPDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblEmployeeSMPDataTable(); }

            internal void InitVars() {
                this.columnlngPKEmployeeSMP = base.Columns["lngPKEmployeeSMP"];
                this.columnlngFKEmployee = base.Columns["lngFKEmployee"];
                this.columndtmExpectedDate = base.Columns["dtmExpectedDate"];
                this.columndtmActualDate = base.Columns["dtmActualDate"];
                this.columnblnStillBirth = base.Columns["blnStillBirth"];
                this.columndtmPRIstart = base.Columns["dtmPRIstart"];
                this.columndtmNotifiedLeaveStart = base.Columns["dtmNotifiedLeaveStart"];
                this.columndtmSMPStop = base.Columns["dtmSMPStop"];
                this.columndblMAPaid = base.Columns["dblMAPaid"];
                this.columnlngBasicAdjustment = base.Columns["lngBasicAdjustment"];
                this.columndblAverageWeeklyEarnings = base.Columns["dblAverageWeeklyEarnings"];
                this.columnblnMATB1Provided = base.Columns["blnMATB1Provided"];
                this.columndblLEL = base.Columns["dblLEL"];
                this.columnlngLatestWeekNo = base.Columns["lngLatestWeekNo"];
                this.columndtmNotifiedLeaveEnd = base.Columns["dtmNotifiedLeaveEnd"];
            }

            private void InitClass() {
                this.columnlngPKEmployeeSMP = new global::System.Data.DataColumn("lngPKEmployeeSMP", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKEmployeeSMP);
                this.columnlngFKEmployee = new global::System.Data.DataColumn("lngFKEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmployee);
                this.columndtmExpectedDate = new global::System.Data.DataColumn("dtmExpectedDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmExpectedDate);
                this.columndtmActualDate = new global::System.Data.DataColumn("dtmActualDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmActualDate);
                this.columnblnStillBirth = new global::System.Data.DataColumn("blnStillBirth", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnStillBirth);
                this.columndtmPRIstart = new global::System.Data.DataColumn("dtmPRIstart", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmPRIstart);
                this.columndtmNotifiedLeaveStart = new global::System.Data.DataColumn("dtmNotifiedLeaveStart", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmNotifiedLeaveStart);
                this.columndtmSMPStop = new global::System.Data.DataColumn("dtmSMPStop", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmSMPStop);
                this.columndblMAPaid = new global::System.Data.DataColumn("dblMAPaid", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblMAPaid);
                this.columnlngBasicAdjustment = new global::System.Data.DataColumn("lngBasicAdjustment", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngBasicAdjustment);
                this.columndblAverageWeeklyEarnings = new global::System.Data.DataColumn("dblAverageWeeklyEarnings", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAverageWeeklyEarnings);
                this.columnblnMATB1Provided = new global::System.Data.DataColumn("blnMATB1Provided", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnMATB1Provided);
                this.columndblLEL = new global::System.Data.DataColumn("dblLEL", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblLEL);
                this.columnlngLatestWeekNo = new global::System.Data.DataColumn("lngLatestWeekNo", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngLatestWeekNo);
                this.columndtmNotifiedLeaveEnd = new global::System.Data.DataColumn("dtmNotifiedLeaveEnd", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmNotifiedLeaveEnd);
            }

            public tblEmployeeSMPRow NewtblEmployeeSMPRow() { return ((tblEmployeeSMPRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblEmployeeSMPRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblEmployeeSMPRow); }
        }

        public partial class tblEmployeeSMPRow : global::System.Data.DataRow {
            private tblEmployeeSMPDataTable tabletblEmployeeSMP;

            internal tblEmployeeSMPRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblEmployeeSMP = ((tblEmployeeSMPDataTable)(this.Table)); }

            public int lngPKEmployeeSMP {
                get {
                    try { return ((int)(this[this.tabletblEmployeeSMP.lngPKEmployeeSMPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKEmployeeSMP' in table 'tblEmployeeSMP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSMP.lngPKEmployeeSMPColumn] = value; }
            }

            public int lngFKEmployee {
                get {
                    try { return ((int)(this[this.tabletblEmployeeSMP.lngFKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployee' in table 'tblEmployeeSMP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSMP.lngFKEmployeeColumn] = value; }
            }

            public global::System.DateTime dtmExpectedDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeSMP.dtmExpectedDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmExpectedDate' in table 'tblEmployeeSMP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSMP.dtmExpectedDateColumn] = value; }
            }

            public global::System.DateTime dtmActualDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeSMP.dtmActualDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmActualDate' in table 'tblEmployeeSMP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSMP.dtmActualDateColumn] = value; }
            }

            public bool blnStillBirth {
                get {
                    try { return ((bool)(this[this.tabletblEmployeeSMP.blnStillBirthColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnStillBirth' in table 'tblEmployeeSMP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSMP.blnStillBirthColumn] = value; }
            }

            public global::System.DateTime dtmPRIstart {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeSMP.dtmPRIstartColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmPRIstart' in table 'tblEmployeeSMP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSMP.dtmPRIstartColumn] = value; }
            }

            public global::System.DateTime dtmNotifiedLeaveStart {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeSMP.dtmNotifiedLeaveStartColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmNotifiedLeaveStart' in table 'tblEmployeeSMP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSMP.dtmNotifiedLeaveStartColumn] = value; }
            }

            public global::System.DateTime dtmSMPStop {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeSMP.dtmSMPStopColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmSMPStop' in table 'tblEmployeeSMP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSMP.dtmSMPStopColumn] = value; }
            }

            public double dblMAPaid {
                get {
                    try { return ((double)(this[this.tabletblEmployeeSMP.dblMAPaidColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblMAPaid' in table 'tblEmployeeSMP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSMP.dblMAPaidColumn] = value; }
            }

            public int lngBasicAdjustment {
                get {
                    try { return ((int)(this[this.tabletblEmployeeSMP.lngBasicAdjustmentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngBasicAdjustment' in table 'tblEmployeeSMP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSMP.lngBasicAdjustmentColumn] = value; }
            }

            public double dblAverageWeeklyEarnings {
                get {
                    try { return ((double)(this[this.tabletblEmployeeSMP.dblAverageWeeklyEarningsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAverageWeeklyEarnings' in table 'tblEmployeeSMP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSMP.dblAverageWeeklyEarningsColumn] = value; }
            }

            public bool blnMATB1Provided {
                get {
                    try { return ((bool)(this[this.tabletblEmployeeSMP.blnMATB1ProvidedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnMATB1Provided' in table 'tblEmployeeSMP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSMP.blnMATB1ProvidedColumn] = value; }
            }

            public double dblLEL {
                get {
                    try { return ((double)(this[this.tabletblEmployeeSMP.dblLELColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblLEL' in table 'tblEmployeeSMP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSMP.dblLELColumn] = value; }
            }

            public int lngLatestWeekNo {
                get {
                    try { return ((int)(this[this.tabletblEmployeeSMP.lngLatestWeekNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngLatestWeekNo' in table 'tblEmployeeSMP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSMP.lngLatestWeekNoColumn] = value; }
            }

            public global::System.DateTime dtmNotifiedLeaveEnd {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeSMP.dtmNotifiedLeaveEndColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmNotifiedLeaveEnd' in table 'tblEmployeeSMP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSMP.dtmNotifiedLeaveEndColumn] = value; }
            }
        }
    }
}
