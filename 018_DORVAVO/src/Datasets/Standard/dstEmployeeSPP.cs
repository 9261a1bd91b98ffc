// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstEmployeeSPP : global::System.Data.DataSet {
        private tblEmployeeSPPDataTable tabletblEmployeeSPP;

        public dstEmployeeSPP() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblEmployeeSPPDataTable tblEmployeeSPP { get { return this.tabletblEmployeeSPP; } }

        public override global::System.Data.DataSet Clone() {
            dstEmployeeSPP cln = ((dstEmployeeSPP)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblEmployeeSPP = ((tblEmployeeSPPDataTable)(base.Tables["tblEmployeeSPP"]));
            if ((this.tabletblEmployeeSPP != null)) {
                this.tabletblEmployeeSPP.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstEmployeeSPP";
            this.tabletblEmployeeSPP = new tblEmployeeSPPDataTable();
            base.Tables.Add(this.tabletblEmployeeSPP);
        }

        public partial class tblEmployeeSPPDataTable : global::System.Data.TypedTableBase<tblEmployeeSPPRow> {
            private global::System.Data.DataColumn columnlngPKEmployeeSPP;
            private global::System.Data.DataColumn columnlngFKEmployee;
            private global::System.Data.DataColumn columnblnAdoption;
            private global::System.Data.DataColumn columndtmMatchNotified;
            private global::System.Data.DataColumn columndtmExpectedDate;
            private global::System.Data.DataColumn columndtmActualDate;
            private global::System.Data.DataColumn columnblnStillBirth;
            private global::System.Data.DataColumn columndtmNotifiedLeaveStart;
            private global::System.Data.DataColumn columndtmSPPStop;
            private global::System.Data.DataColumn columnlngBasicAdjustment;
            private global::System.Data.DataColumn columndblAverageWeeklyEarnings;
            private global::System.Data.DataColumn columnblnSC3Provided;
            private global::System.Data.DataColumn columndblLEL;
            private global::System.Data.DataColumn columndtmNotifiedLeaveEnd;

            public tblEmployeeSPPDataTable() {
                this.TableName = "tblEmployeeSPP";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKEmployeeSPPColumn { get { return this.columnlngPKEmployeeSPP; } }
            public global::System.Data.DataColumn lngFKEmployeeColumn { get { return this.columnlngFKEmployee; } }
            public global::System.Data.DataColumn blnAdoptionColumn { get { return this.columnblnAdoption; } }
            public global::System.Data.DataColumn dtmMatchNotifiedColumn { get { return this.columndtmMatchNotified; } }
            public global::System.Data.DataColumn dtmExpectedDateColumn { get { return this.columndtmExpectedDate; } }
            public global::System.Data.DataColumn dtmActualDateColumn { get { return this.columndtmActualDate; } }
            public global::System.Data.DataColumn blnStillBirthColumn { get { return this.columnblnStillBirth; } }
            public global::System.Data.DataColumn dtmNotifiedLeaveStartColumn { get { return this.columndtmNotifiedLeaveStart; } }
            public global::System.Data.DataColumn dtmSPPStopColumn { get { return this.columndtmSPPStop; } }
            public global::System.Data.DataColumn lngBasicAdjustmentColumn { get { return this.columnlngBasicAdjustment; } }
            public global::System.Data.DataColumn dblAverageWeeklyEarningsColumn { get { return this.columndblAverageWeeklyEarnings; } }
            public global::System.Data.DataColumn blnSC3ProvidedColumn { get { return this.columnblnSC3Provided; } }
            public global::System.Data.DataColumn dblLELColumn { get { return this.columndblLEL; } }
            public global::System.Data.DataColumn dtmNotifiedLeaveEndColumn { get { return this.columndtmNotifiedLeaveEnd; } }

            public int Count { get { return this.Rows.Count; } }

            public tblEmployeeSPPRow this[int index] { get { return ((tblEmployeeSPPRow)(this.Rows[index])); } }

            public void AddtblEmployeeSPPRow(tblEmployeeSPPRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblEmployeeSPPDataTable cln = ((tblEmployeeSPPDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblEmployeeSPPDataTable(); }

            internal void InitVars() {
                this.columnlngPKEmployeeSPP = base.Columns["lngPKEmployeeSPP"];
                this.columnlngFKEmployee = base.Columns["lngFKEmployee"];
                this.columnblnAdoption = base.Columns["blnAdoption"];
                this.columndtmMatchNotified = base.Columns["dtmMatchNotified"];
                this.columndtmExpectedDate = base.Columns["dtmExpectedDate"];
                this.columndtmActualDate = base.Columns["dtmActualDate"];
                this.columnblnStillBirth = base.Columns["blnStillBirth"];
                this.columndtmNotifiedLeaveStart = base.Columns["dtmNotifiedLeaveStart"];
                this.columndtmSPPStop = base.Columns["dtmSPPStop"];
                this.columnlngBasicAdjustment = base.Columns["lngBasicAdjustment"];
                this.columndblAverageWeeklyEarnings = base.Columns["dblAverageWeeklyEarnings"];
                this.columnblnSC3Provided = base.Columns["blnSC3Provided"];
                this.columndblLEL = base.Columns["dblLEL"];
                this.columndtmNotifiedLeaveEnd = base.Columns["dtmNotifiedLeaveEnd"];
            }

            private void InitClass() {
                this.columnlngPKEmployeeSPP = new global::System.Data.DataColumn("lngPKEmployeeSPP", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKEmployeeSPP);
                this.columnlngFKEmployee = new global::System.Data.DataColumn("lngFKEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmployee);
                this.columnblnAdoption = new global::System.Data.DataColumn("blnAdoption", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnAdoption);
                this.columndtmMatchNotified = new global::System.Data.DataColumn("dtmMatchNotified", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmMatchNotified);
                this.columndtmExpectedDate = new global::System.Data.DataColumn("dtmExpectedDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmExpectedDate);
                this.columndtmActualDate = new global::System.Data.DataColumn("dtmActualDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmActualDate);
                this.columnblnStillBirth = new global::System.Data.DataColumn("blnStillBirth", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnStillBirth);
                this.columndtmNotifiedLeaveStart = new global::System.Data.DataColumn("dtmNotifiedLeaveStart", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmNotifiedLeaveStart);
                this.columndtmSPPStop = new global::System.Data.DataColumn("dtmSPPStop", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmSPPStop);
                this.columnlngBasicAdjustment = new global::System.Data.DataColumn("lngBasicAdjustment", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngBasicAdjustment);
                this.columndblAverageWeeklyEarnings = new global::System.Data.DataColumn("dblAverageWeeklyEarnings", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAverageWeeklyEarnings);
                this.columnblnSC3Provided = new global::System.Data.DataColumn("blnSC3Provided", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSC3Provided);
                this.columndblLEL = new global::System.Data.DataColumn("dblLEL", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblLEL);
                this.columndtmNotifiedLeaveEnd = new global::System.Data.DataColumn("dtmNotifiedLeaveEnd", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmNotifiedLeaveEnd);
            }

            public tblEmployeeSPPRow NewtblEmployeeSPPRow() { return ((tblEmployeeSPPRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblEmployeeSPPRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblEmployeeSPPRow); }
        }

        public partial class tblEmployeeSPPRow : global::System.Data.DataRow {
            private tblEmployeeSPPDataTable tabletblEmployeeSPP;

            internal tblEmployeeSPPRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblEmployeeSPP = ((tblEmployeeSPPDataTable)(this.Table)); }

            public int lngPKEmployeeSPP {
                get {
                    try { return ((int)(this[this.tabletblEmployeeSPP.lngPKEmployeeSPPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKEmployeeSPP' in table 'tblEmployeeSPP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSPP.lngPKEmployeeSPPColumn] = value; }
            }

            public int lngFKEmployee {
                get {
                    try { return ((int)(this[this.tabletblEmployeeSPP.lngFKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployee' in table 'tblEmployeeSPP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSPP.lngFKEmployeeColumn] = value; }
            }

            public bool blnAdoption {
                get {
                    try { return ((bool)(this[this.tabletblEmployeeSPP.blnAdoptionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnAdoption' in table 'tblEmployeeSPP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSPP.blnAdoptionColumn] = value; }
            }

            public global::System.DateTime dtmMatchNotified {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeSPP.dtmMatchNotifiedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmMatchNotified' in table 'tblEmployeeSPP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSPP.dtmMatchNotifiedColumn] = value; }
            }

            public global::System.DateTime dtmExpectedDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeSPP.dtmExpectedDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmExpectedDate' in table 'tblEmployeeSPP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSPP.dtmExpectedDateColumn] = value; }
            }

            public global::System.DateTime dtmActualDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeSPP.dtmActualDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmActualDate' in table 'tblEmployeeSPP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSPP.dtmActualDateColumn] = value; }
            }

            public bool blnStillBirth {
                get {
                    try { return ((bool)(this[this.tabletblEmployeeSPP.blnStillBirthColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnStillBirth' in table 'tblEmployeeSPP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSPP.blnStillBirthColumn] = value; }
            }

            public global::System.DateTime dtmNotifiedLeaveStart {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeSPP.dtmNotifiedLeaveStartColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmNotifiedLeaveStart' in table 'tblEmployeeSPP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSPP.dtmNotifiedLeaveStartColumn] = value; }
            }

            public global::System.DateTime dtmSPPStop {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeSPP.dtmSPPStopColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmSPPStop' in table 'tblEmployeeSPP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSPP.dtmSPPStopColumn] = value; }
            }

            public int lngBasicAdjustment {
                get {
                    try { return ((int)(this[this.tabletblEmployeeSPP.lngBasicAdjustmentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngBasicAdjustment' in table 'tblEmployeeSPP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSPP.lngBasicAdjustmentColumn] = value; }
            }

            public double dblAverageWeeklyEarnings {
                get {
                    try { return ((double)(this[this.tabletblEmployeeSPP.dblAverageWeeklyEarningsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAverageWeeklyEarnings' in table 'tblEmployeeSPP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSPP.dblAverageWeeklyEarningsColumn] = value; }
            }

            public bool blnSC3Provided {
                get {
                    try { return ((bool)(this[this.tabletblEmployeeSPP.blnSC3ProvidedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSC3Provided' in table 'tblEmployeeSPP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSPP.blnSC3ProvidedColumn] = value; }
            }

            public double dblLEL {
                get {
                    try { return ((double)(this[this.tabletblEmployeeSPP.dblLELColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblLEL' in table 'tblEmployeeSPP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSPP.dblLELColumn] = value; }
            }

            public global::System.DateTime dtmNotifiedLeaveEnd {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblEmployeeSPP.dtmNotifiedLeaveEndColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmNotifiedLeaveEnd' in table 'tblEmployeeSPP' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeSPP.dtmNotifiedLeaveEndColumn] = value; }
            }
        }
    }
}
