// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstTempHolMaint : global::System.Data.DataSet {
        private tblTempHolMaintDataTable tabletblTempHolMaint;

        public dstTempHolMaint() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblTempHolMaintDataTable tblTempHolMaint { get { return this.tabletblTempHolMaint; } }

        public override global::System.Data.DataSet Clone() {
            dstTempHolMaint cln = ((dstTempHolMaint)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblTempHolMaint = ((tblTempHolMaintDataTable)(base.Tables["tblTempHolMaint"]));
            if ((this.tabletblTempHolMaint != null)) {
                this.tabletblTempHolMaint.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstTempHolMaint";
            this.tabletblTempHolMaint = new tblTempHolMaintDataTable();
            base.Tables.Add(this.tabletblTempHolMaint);
        }

        public partial class tblTempHolMaintDataTable : global::System.Data.TypedTableBase<tblTempHolMaintRow> {
            private global::System.Data.DataColumn columnlngPKTempHolMaint;
            private global::System.Data.DataColumn columnstrEmployeeNumber;
            private global::System.Data.DataColumn columnstrEmployeeName;
            private global::System.Data.DataColumn columnlngPreviousEntitlement;
            private global::System.Data.DataColumn columnlngHolidayTaken;
            private global::System.Data.DataColumn columnlngHolidayCF;
            private global::System.Data.DataColumn columnlngAdjustedEntitlement;

            public tblTempHolMaintDataTable() {
                this.TableName = "tblTempHolMaint";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKTempHolMaintColumn { get { return this.columnlngPKTempHolMaint; } }
            public global::System.Data.DataColumn strEmployeeNumberColumn { get { return this.columnstrEmployeeNumber; } }
            public global::System.Data.DataColumn strEmployeeNameColumn { get { return this.columnstrEmployeeName; } }
            public global::System.Data.DataColumn lngPreviousEntitlementColumn { get { return this.columnlngPreviousEntitlement; } }
            public global::System.Data.DataColumn lngHolidayTakenColumn { get { return this.columnlngHolidayTaken; } }
            public global::System.Data.DataColumn lngHolidayCFColumn { get { return this.columnlngHolidayCF; } }
            public global::System.Data.DataColumn lngAdjustedEntitlementColumn { get { return this.columnlngAdjustedEntitlement; } }

            public int Count { get { return this.Rows.Count; } }

            public tblTempHolMaintRow this[int index] { get { return ((tblTempHolMaintRow)(this.Rows[index])); } }

            public void AddtblTempHolMaintRow(tblTempHolMaintRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblTempHolMaintDataTable cln = ((tblTempHolMaintDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblTempHolMaintDataTable(); }

            internal void InitVars() {
                this.columnlngPKTempHolMaint = base.Columns["lngPKTempHolMaint"];
                this.columnstrEmployeeNumber = base.Columns["strEmployeeNumber"];
                this.columnstrEmployeeName = base.Columns["strEmployeeName"];
                this.columnlngPreviousEntitlement = base.Columns["lngPreviousEntitlement"];
                this.columnlngHolidayTaken = base.Columns["lngHolidayTaken"];
                this.columnlngHolidayCF = base.Columns["lngHolidayCF"];
                this.columnlngAdjustedEntitlement = base.Columns["lngAdjustedEntitlement"];
            }

            private void InitClass() {
                this.columnlngPKTempHolMaint = new global::System.Data.DataColumn("lngPKTempHolMaint", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKTempHolMaint);
                this.columnstrEmployeeNumber = new global::System.Data.DataColumn("strEmployeeNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmployeeNumber);
                this.columnstrEmployeeName = new global::System.Data.DataColumn("strEmployeeName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmployeeName);
                this.columnlngPreviousEntitlement = new global::System.Data.DataColumn("lngPreviousEntitlement", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPreviousEntitlement);
                this.columnlngHolidayTaken = new global::System.Data.DataColumn("lngHolidayTaken", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngHolidayTaken);
                this.columnlngHolidayCF = new global::System.Data.DataColumn("lngHolidayCF", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngHolidayCF);
                this.columnlngAdjustedEntitlement = new global::System.Data.DataColumn("lngAdjustedEntitlement", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngAdjustedEntitlement);
            }

            public tblTempHolMaintRow NewtblTempHolMaintRow() { return ((tblTempHolMaintRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblTempHolMaintRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblTempHolMaintRow); }
        }

        public partial class tblTempHolMaintRow : global::System.Data.DataRow {
            private tblTempHolMaintDataTable tabletblTempHolMaint;

            internal tblTempHolMaintRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblTempHolMaint = ((tblTempHolMaintDataTable)(this.Table)); }

            public int lngPKTempHolMaint {
                get {
                    try { return ((int)(this[this.tabletblTempHolMaint.lngPKTempHolMaintColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKTempHolMaint' in table 'tblTempHolMaint' is DBNull.", e); }
                }
                set { this[this.tabletblTempHolMaint.lngPKTempHolMaintColumn] = value; }
            }

            public string strEmployeeNumber {
                get {
                    try { return ((string)(this[this.tabletblTempHolMaint.strEmployeeNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmployeeNumber' in table 'tblTempHolMaint' is DBNull.", e); }
                }
                set { this[this.tabletblTempHolMaint.strEmployeeNumberColumn] = value; }
            }

            public string strEmployeeName {
                get {
                    try { return ((string)(this[this.tabletblTempHolMaint.strEmployeeNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmployeeName' in table 'tblTempHolMaint' is DBNull.", e); }
                }
                set { this[this.tabletblTempHolMaint.strEmployeeNameColumn] = value; }
            }

            public int lngPreviousEntitlement {
                get {
                    try { return ((int)(this[this.tabletblTempHolMaint.lngPreviousEntitlementColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPreviousEntitlement' in table 'tblTempHolMaint' is DBNull.", e); }
                }
                set { this[this.tabletblTempHolMaint.lngPreviousEntitlementColumn] = value; }
            }

            public int lngHolidayTaken {
                get {
                    try { return ((int)(this[this.tabletblTempHolMaint.lngHolidayTakenColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngHolidayTaken' in table 'tblTempHolMaint' is DBNull.", e); }
                }
                set { this[this.tabletblTempHolMaint.lngHolidayTakenColumn] = value; }
            }

            public int lngHolidayCF {
                get {
                    try { return ((int)(this[this.tabletblTempHolMaint.lngHolidayCFColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngHolidayCF' in table 'tblTempHolMaint' is DBNull.", e); }
                }
                set { this[this.tabletblTempHolMaint.lngHolidayCFColumn] = value; }
            }

            public int lngAdjustedEntitlement {
                get {
                    try { return ((int)(this[this.tabletblTempHolMaint.lngAdjustedEntitlementColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngAdjustedEntitlement' in table 'tblTempHolMaint' is DBNull.", e); }
                }
                set { this[this.tabletblTempHolMaint.lngAdjustedEntitlementColumn] = value; }
            }
        }
    }
}
