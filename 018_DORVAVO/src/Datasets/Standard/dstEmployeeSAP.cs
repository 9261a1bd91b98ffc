// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstEmployeeSAP : global::System.Data.DataSet {
        private tblEmployeeSAPDataTable tabletblEmployeeSAP;

        public dstEmployeeSAP() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblEmployeeSAPDataTable tblEmployeeSAP { get { return this.tabletblEmployeeSAP; } }

        public override global::System.Data.DataSet Clone() {
            dstEmployeeSAP cln = ((dstEmployeeSAP)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblEmployeeSAP = ((tblEmployeeSAPDataTable)(base.Tables["tblEmployeeSAP"]));
            if ((this.tabletblEmployeeSAP != null)) {
                this.tabletblEmployeeSAP.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstEmployeeSAP";
            this.tabletblEmployeeSAP = new tblEmployeeSAPDataTable();
            base.Tables.Add(this.tabletblEmployeeSAP);
        }

        public partial class tblEmployeeSAPDataTable : global::System.Data.TypedTableBase<tblEmployeeSAPRow> {
            private global::System.Data.DataColumn columnlngPKEmployeeSAP;
            private global::System.Data.DataColumn columnlngFKEmployee;
            private global::System.Data.DataColumn columndtmMatchNotified;
            private global::System.Data.DataColumn columndtmExpectedDate;
            private global::System.Data.DataColumn columndtmActualDate;
            private global::System.Data.DataColumn columndtmNotifiedLeaveStart;
            private global::System.Data.DataColumn columndtmSAPStop;
            private global::System.Data.DataColumn columnlngBasicAdjustment;
            private global::System.Data.DataColumn columndblAverageWeeklyEarnings;
            private global::System.Data.DataColumn columndblLEL;
            private global::System.Data.DataColumn columnlngLatestWeekNo;
            private global::System.Data.DataColumn columndtmNotifiedLeaveEnd;

            public tblEmployeeSAPDataTable() {
                this.TableName = "tblEmployeeSAP";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKEmployeeSAPColumn { get { return this.columnlngPKEmployeeSAP; } }
            public global::System.Data.DataColumn lngFKEmployeeColumn { get { return this.columnlngFKEmployee; } }
            public global::System.Data.DataColumn dtmMatchNotifiedColumn { get { return this.columndtmMatchNotified; } }
            public global::System.Data.DataColumn dtmExpectedDateColumn { get { return this.columndtmExpectedDate; } }
            public global::System.Data.DataColumn dtmActualDateColumn { get { return this.columndtmActualDate; } }
            public global::System.Data.DataColumn dtmNotifiedLeaveStartColumn { get { return this.columndtmNotifiedLeaveStart; } }
            public global::System.Data.DataColumn dtmSAPStopColumn { get { return this.columndtmSAPStop; } }
            public global::System.Data.DataColumn lngBasicAdjustmentColumn { get { return this.columnlngBasicAdjustment; } }
            public global::System.Data.DataColumn dblAverageWeeklyEarningsColumn { get { return this.columndblAverageWeeklyEarnings; } }
            public global::System.Data.DataColumn dblLELColumn { get { return this.columndblLEL; } }
            public global::System.Data.DataColumn lngLatestWeekNoColumn { get { return this.columnlngLatestWeekNo; } }
            public global::System.Data.DataColumn dtmNotifiedLeaveEndColumn { get { return this.columndtmNotifiedLeaveEnd; } }

            public int Count { get { return this.Rows.Count; } }

            public tblEmployeeSAPRow this[int index] { get { return ((tblEmployeeSAPRow)(this.Rows[index])); } }

            public void AddtblEmployeeSAPRow(tblEmployeeSAPRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblEmployeeSAPDataTable cln = ((tblEmployeeSAPDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblEmployeeSAPDataTable(); }

            internal void InitVars() {
                this.columnlngPKEmployeeSAP = base.Columns["lngPKEmployeeSAP"];
                this.columnlngFKEmployee = base.Columns["lngFKEmployee"];
                this.columndtmMatchNotified = base.Columns["dtmMatchNotified"];
                this.columndtmExpectedDate = base.Columns["dtmExpectedDate"];
                this.columndtmActualDate = base.Columns["dtmActualDate"];
                this.columndtmNotifiedLeaveStart = base.Columns["dtmNotifiedLeaveStart"];
                this.columndtmSAPStop = base.Columns["dtmSAPStop"];
                this.columnlngBasicAdjustment = base.Columns["lngBasicAdjustment"];
                this.columndblAverageWeeklyEarnings = base.Columns["dblAverageWeeklyEarnings"];
                this.columndblLEL = base.Columns["dblLEL"];
                this.columnlngLatestWeekNo = base.Columns["lngLatestWeekNo"];
                this.columndtmNotifiedLeaveEnd = base.Columns["dtmNotifiedLeaveEnd"];
            }

            private void InitClass() {
                this.columnlngPKEmployeeSAP = new global::System.Data.DataColumn("lngPKEmployeeSAP", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKEmployeeSAP);
                this.columnlngFKEmployee = new global::System.Data.DataColumn("lngFKEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmployee);
                this.columndtmMatchNotified = new global::System.Data.DataColumn("dtmMatchNotified", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmMatchNotified);
                this.columndtmExpectedDate = new global::System.Data.DataColumn("dtmExpectedDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmExpectedDate);
                this.columndtmActualDate = new global::System.Data.DataColumn("dtmActualDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmActualDate);
                this.columndtmNotifiedLeaveStart = new global::System.Data.DataColumn("dtmNotifiedLeaveStart", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmNotifiedLeaveStart);
                this.columndtmSAPStop = new global::System.Data.DataColumn("dtmSAPStop", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmSAPStop);
                this.columnlngBasicAdjustment = new global::System.Data.DataColumn("lngBasicAdjustment", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngBasicAdjustment);
                this.columndblAverageWeeklyEarnings = new global::System.Data.DataColumn("dblAverageWeeklyEarnings", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAverageWeeklyEarnings);
                this.columndblLEL = new global::System.Data.DataColumn("dblLEL", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblLEL);
                this.columnlngLatestWeekNo = new global::System.Data.DataColumn("lngLatestWeekNo", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngLatestWeekNo);
                this.columndtmNotifiedLeaveEnd = new global::System.Data.DataColumn("dtmNotifiedLeaveEnd", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmNotifiedLeaveEnd);
            }

            public tblEmployeeSAPRow NewtblEmployeeSAPRow() { return ((tblEmployeeSAPRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblEmployeeSAPRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblEmployeeSAPRow); }
        }

        public partial class tblEmployeeSAPRow : global::System.Data.DataRow {
            private tblEmployeeSAPDataTable tabletblEmployeeSAP;

            internal tblEmployeeSAPRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblEmployeeSAP = ((tblEmployeeSAPDataTable)(this.Table)); }

            public int lngPKEmployeeSAP {
                get {
                    try { return ((int)(this[this.tabletblEmployeeSAP.lngPKEmployeeSAPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKEmployeeSAP' in table 'tblEmployeeSAP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSAP.lngPKEmployeeSAPColumn] = value; }
            }

            public int lngFKEmployee {
                get {
                    try { return ((int)(this[this.tabletblEmployeeSAP.lngFKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployee' in table 'tblEmployeeSAP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSAP.lngFKEmployeeColumn] = value; }
            }

            public global::System.DateTime dtmMatchNotified {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeSAP.dtmMatchNotifiedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmMatchNotified' in table 'tblEmployeeSAP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSAP.dtmMatchNotifiedColumn] = value; }
            }

            public global::System.DateTime dtmExpectedDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeSAP.dtmExpectedDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmExpectedDate' in table 'tblEmployeeSAP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSAP.dtmExpectedDateColumn] = value; }
            }

            public global::System.DateTime dtmActualDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeSAP.dtmActualDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmActualDate' in table 'tblEmployeeSAP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSAP.dtmActualDateColumn] = value; }
            }

            public global::System.DateTime dtmNotifiedLeaveStart {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeSAP.dtmNotifiedLeaveStartColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmNotifiedLeaveStart' in table 'tblEmployeeSAP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSAP.dtmNotifiedLeaveStartColumn] = value; }
            }

            public global::System.DateTime dtmSAPStop {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeSAP.dtmSAPStopColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmSAPStop' in table 'tblEmployeeSAP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSAP.dtmSAPStopColumn] = value; }
            }

            public int lngBasicAdjustment {
                get {
                    try { return ((int)(this[this.tabletblEmployeeSAP.lngBasicAdjustmentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngBasicAdjustment' in table 'tblEmployeeSAP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSAP.lngBasicAdjustmentColumn] = value; }
            }

            public double dblAverageWeeklyEarnings {
                get {
                    try { return ((double)(this[this.tabletblEmployeeSAP.dblAverageWeeklyEarningsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAverageWeeklyEarnings' in table 'tblEmployeeSAP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSAP.dblAverageWeeklyEarningsColumn] = value; }
            }

            public double dblLEL {
                get {
                    try { return ((double)(this[this.tabletblEmployeeSAP.dblLELColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblLEL' in table 'tblEmployeeSAP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSAP.dblLELColumn] = value; }
            }

            public int lngLatestWeekNo {
                get {
                    try { return ((int)(this[this.tabletblEmployeeSAP.lngLatestWeekNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngLatestWeekNo' in table 'tblEmployeeSAP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSAP.lngLatestWeekNoColumn] = value; }
            }

            public global::System.DateTime dtmNotifiedLeaveEnd {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeSAP.dtmNotifiedLeaveEndColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmNotifiedLeaveEnd' in table 'tblEmployeeSAP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSAP.dtmNotifiedLeaveEndColumn] = value; }
            }
        }
    }
}
