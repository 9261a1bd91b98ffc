// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstEYUNI : global::System.Data.DataSet {
        private tblEYUNIDataTable tabletblEYUNI;

        public dstEYUNI() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblEYUNIDataTable tblEYUNI { get { return this.tabletblEYUNI; } }

        public override global::System.Data.DataSet Clone() {
            dstEYUNI cln = ((dstEYUNI)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblEYUNI = ((tblEYUNIDataTable)(base.Tables["tblEYUNI"]));
            if ((this.tabletblEYUNI != null)) {
                this.tabletblEYUNI.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstEYUNI";
            this.tabletblEYUNI = new tblEYUNIDataTable();
            base.Tables.Add(this.tabletblEYUNI);
        }

        public partial class tblEYUNIDataTable : global::System.Data.TypedTableBase<tblEYUNIRow> {
            private global::System.Data.DataColumn columnlngPKEYUNI;
            private global::System.Data.DataColumn columnlngFKEYU;
            private global::System.Data.DataColumn columnlngFKLUNICode;
            private global::System.Data.DataColumn columndblUptoLEL;
            private global::System.Data.DataColumn columndblLELtoPT;
            private global::System.Data.DataColumn columndblPTtoUAP;
            private global::System.Data.DataColumn columndblUAPtoUEL;
            private global::System.Data.DataColumn columndblEmployeeNI;
            private global::System.Data.DataColumn columndblEmployerNI;
            private global::System.Data.DataColumn columnstrSCON;
            private global::System.Data.DataColumn columndblGrossEarningsForNICs;
            private global::System.Data.DataColumn columndblPTtoUEL;

            public tblEYUNIDataTable() {
                this.TableName = "tblEYUNI";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKEYUNIColumn { get { return this.columnlngPKEYUNI; } }
            public global::System.Data.DataColumn lngFKEYUColumn { get { return this.columnlngFKEYU; } }
            public global::System.Data.DataColumn lngFKLUNICodeColumn { get { return this.columnlngFKLUNICode; } }
            public global::System.Data.DataColumn dblUptoLELColumn { get { return this.columndblUptoLEL; } }
            public global::System.Data.DataColumn dblLELtoPTColumn { get { return this.columndblLELtoPT; } }
            public global::System.Data.DataColumn dblPTtoUAPColumn { get { return this.columndblPTtoUAP; } }
            public global::System.Data.DataColumn dblUAPtoUELColumn { get { return this.columndblUAPtoUEL; } }
            public global::System.Data.DataColumn dblEmployeeNIColumn { get { return this.columndblEmployeeNI; } }
            public global::System.Data.DataColumn dblEmployerNIColumn { get { return this.columndblEmployerNI; } }
            public global::System.Data.DataColumn strSCONColumn { get { return this.columnstrSCON; } }
            public global::System.Data.DataColumn dblGrossEarningsForNICsColumn { get { return this.columndblGrossEarningsForNICs; } }
            public global::System.Data.DataColumn dblPTtoUELColumn { get { return this.columndblPTtoUEL; } }

            public int Count { get { return this.Rows.Count; } }

            public tblEYUNIRow this[int index] { get { return ((tblEYUNIRow)(this.Rows[index])); } }

            public void AddtblEYUNIRow(tblEYUNIRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblEYUNIDataTable cln = ((tblEYUNIDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblEYUNIDataTable(); }

            internal void InitVars() {
                this.columnlngPKEYUNI = base.Columns["lngPKEYUNI"];
                this.columnlngFKEYU = base.Columns["lngFKEYU"];
                this.columnlngFKLUNICode = base.Columns["lngFKLUNICode"];
                this.columndblUptoLEL = base.Columns["dblUptoLEL"];
                this.columndblLELtoPT = base.Columns["dblLELtoPT"];
                this.columndblPTtoUAP = base.Columns["dblPTtoUAP"];
                this.columndblUAPtoUEL = base.Columns["dblUAPtoUEL"];
                this.columndblEmployeeNI = base.Columns["dblEmployeeNI"];
                this.columndblEmployerNI = base.Columns["dblEmployerNI"];
                this.columnstrSCON = base.Columns["strSCON"];
                this.columndblGrossEarningsForNICs = base.Columns["dblGrossEarningsForNICs"];
                this.columndblPTtoUEL = base.Columns["dblPTtoUEL"];
            }

            private void InitClass() {
                this.columnlngPKEYUNI = new global::System.Data.DataColumn("lngPKEYUNI", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKEYUNI);
                this.columnlngFKEYU = new global::System.Data.DataColumn("lngFKEYU", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEYU);
                this.columnlngFKLUNICode = new global::System.Data.DataColumn("lngFKLUNICode", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKLUNICode);
                this.columndblUptoLEL = new global::System.Data.DataColumn("dblUptoLEL", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblUptoLEL);
                this.columndblLELtoPT = new global::System.Data.DataColumn("dblLELtoPT", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblLELtoPT);
                this.columndblPTtoUAP = new global::System.Data.DataColumn("dblPTtoUAP", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblPTtoUAP);
                this.columndblUAPtoUEL = new global::System.Data.DataColumn("dblUAPtoUEL", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblUAPtoUEL);
                this.columndblEmployeeNI = new global::System.Data.DataColumn("dblEmployeeNI", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblEmployeeNI);
                this.columndblEmployerNI = new global::System.Data.DataColumn("dblEmployerNI", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblEmployerNI);
                this.columnstrSCON = new global::System.Data.DataColumn("strSCON", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSCON);
                this.columndblGrossEarningsForNICs = new global::System.Data.DataColumn("dblGrossEarningsForNICs", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblGrossEarningsForNICs);
                this.columndblPTtoUEL = new global::System.Data.DataColumn("dblPTtoUEL", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblPTtoUEL);
            }

            public tblEYUNIRow NewtblEYUNIRow() { return ((tblEYUNIRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblEYUNIRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblEYUNIRow); }
        }

        public partial class tblEYUNIRow : global::System.Data.DataRow {
            private tblEYUNIDataTable tabletblEYUNI;

            internal tblEYUNIRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblEYUNI = ((tblEYUNIDataTable)(this.Table)); }

            public int lngPKEYUNI {
                get {
                    try { return ((int)(this[this.tabletblEYUNI.lngPKEYUNIColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKEYUNI' in table 'tblEYUNI' is DBNull.", e); }
                }
                set { this[this.tabletblEYUNI.lngPKEYUNIColumn] = value; }
            }

            public int lngFKEYU {
                get {
                    try { return ((int)(this[this.tabletblEYUNI.lngFKEYUColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEYU' in table 'tblEYUNI' is DBNull.", e); }
                }
                set { this[this.tabletblEYUNI.lngFKEYUColumn] = value; }
            }

            public int lngFKLUNICode {
                get {
                    try { return ((int)(this[this.tabletblEYUNI.lngFKLUNICodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUNICode' in table 'tblEYUNI' is DBNull.", e); }
                }
                set { this[this.tabletblEYUNI.lngFKLUNICodeColumn] = value; }
            }

            public double dblUptoLEL {
                get {
                    try { return ((double)(this[this.tabletblEYUNI.dblUptoLELColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblUptoLEL' in table 'tblEYUNI' is DBNull.", e); }
                }
                set { this[this.tabletblEYUNI.dblUptoLELColumn] = value; }
            }

            public double dblLELtoPT {
                get {
                    try { return ((double)(this[this.tabletblEYUNI.dblLELtoPTColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblLELtoPT' in table 'tblEYUNI' is DBNull.", e); }
                }
                set { this[this.tabletblEYUNI.dblLELtoPTColumn] = value; }
            }

            public double dblPTtoUAP {
                get {
                    try { return ((double)(this[this.tabletblEYUNI.dblPTtoUAPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblPTtoUAP' in table 'tblEYUNI' is DBNull.", e); }
                }
                set { this[this.tabletblEYUNI.dblPTtoUAPColumn] = value; }
            }

            public double dblUAPtoUEL {
                get {
                    try { return ((double)(this[this.tabletblEYUNI.dblUAPtoUELColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblUAPtoUEL' in table 'tblEYUNI' is DBNull.", e); }
                }
                set { this[this.tabletblEYUNI.dblUAPtoUELColumn] = value; }
            }

            public double dblEmployeeNI {
                get {
                    try { return ((double)(this[this.tabletblEYUNI.dblEmployeeNIColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblEmployeeNI' in table 'tblEYUNI' is DBNull.", e); }
                }
                set { this[this.tabletblEYUNI.dblEmployeeNIColumn] = value; }
            }

            public double dblEmployerNI {
                get {
                    try { return ((double)(this[this.tabletblEYUNI.dblEmployerNIColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblEmployerNI' in table 'tblEYUNI' is DBNull.", e); }
                }
                set { this[this.tabletblEYUNI.dblEmployerNIColumn] = value; }
            }

            public string strSCON {
                get {
                    try { return ((string)(this[this.tabletblEYUNI.strSCONColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSCON' in table 'tblEYUNI' is DBNull.", e); }
                }
                set { this[this.tabletblEYUNI.strSCONColumn] = value; }
            }

            public double dblGrossEarningsForNICs {
                get {
                    try { return ((double)(this[this.tabletblEYUNI.dblGrossEarningsForNICsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblGrossEarningsForNICs' in table 'tblEYUNI' is DBNull.", e); }
                }
                set { this[this.tabletblEYUNI.dblGrossEarningsForNICsColumn] = value; }
            }

            public double dblPTtoUEL {
                get {
                    try { return ((double)(this[this.tabletblEYUNI.dblPTtoUELColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblPTtoUEL' in table 'tblEYUNI' is DBNull.", e); }
                }
                set { this[this.tabletblEYUNI.dblPTtoUELColumn] = value; }
            }
        }
    }
}
