// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstEmployeeBFNI : global::System.Data.DataSet {
        private tblEmployeeBFNIDataTable tabletblEmployeeBFNI;

        public dstEmployeeBFNI() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblEmployeeBFNIDataTable tblEmployeeBFNI { get { return this.tabletblEmployeeBFNI; } }

        public override global::System.Data.DataSet Clone() {
            dstEmployeeBFNI cln = ((dstEmployeeBFNI)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblEmployeeBFNI = ((tblEmployeeBFNIDataTable)(base.Tables["tblEmployeeBFNI"]));
            if ((this.tabletblEmployeeBFNI != null)) {
                this.tabletblEmployeeBFNI.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstEmployeeBFNI";
            this.tabletblEmployeeBFNI = new tblEmployeeBFNIDataTable();
            base.Tables.Add(this.tabletblEmployeeBFNI);
        }

        public partial class tblEmployeeBFNIDataTable : global::System.Data.TypedTableBase<tblEmployeeBFNIRow> {
            private global::System.Data.DataColumn columnlngPKEmployeeBFNI;
            private global::System.Data.DataColumn columnlngFKEmployee;
            private global::System.Data.DataColumn columnlngFKLUNICode;
            private global::System.Data.DataColumn columndblNIGross;
            private global::System.Data.DataColumn columndblNIEe;
            private global::System.Data.DataColumn columndblNIEr;
            private global::System.Data.DataColumn columndblNITotal;
            private global::System.Data.DataColumn columndblNIEeRebate;
            private global::System.Data.DataColumn columndblNIErRebate;
            private global::System.Data.DataColumn columndblNIEarnings;
            private global::System.Data.DataColumn columndblLELToETEarnings;
            private global::System.Data.DataColumn columndblETToUELEarnings;
            private global::System.Data.DataColumn columndblAboveUEL;
            private global::System.Data.DataColumn columndblUpToLELEarnings;
            private global::System.Data.DataColumn columndblLELToEeTEarnings;
            private global::System.Data.DataColumn columndblEeTToErTEarnings;
            private global::System.Data.DataColumn columndblErTToUELEarnings;
            private global::System.Data.DataColumn columnlngNICodeOrder;
            private global::System.Data.DataColumn columndblET2UAP;
            private global::System.Data.DataColumn columndblUAP2UEL;
            private global::System.Data.DataColumn columndblLELToSecTEarnings;
            private global::System.Data.DataColumn columndblSecTToPriTEarnings;
            private global::System.Data.DataColumn columndblPriTToUAPEarnings;
            private global::System.Data.DataColumn columndblLELToPriTEarnings;
            private global::System.Data.DataColumn columndblPriTToSecTEarnings;
            private global::System.Data.DataColumn columndblSecTToUAPEarnings;
            private global::System.Data.DataColumn columndblSecTToUELEarnings;

            public tblEmployeeBFNIDataTable() {
                this.TableName = "tblEmployeeBFNI";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKEmployeeBFNIColumn { get { return this.columnlngPKEmployeeBFNI; } }
            public global::System.Data.DataColumn lngFKEmployeeColumn { get { return this.columnlngFKEmployee; } }
            public global::System.Data.DataColumn lngFKLUNICodeColumn { get { return this.columnlngFKLUNICode; } }
            public global::System.Data.DataColumn dblNIGrossColumn { get { return this.columndblNIGross; } }
            public global::System.Data.DataColumn dblNIEeColumn { get { return this.columndblNIEe; } }
            public global::System.Data.DataColumn dblNIErColumn { get { return this.columndblNIEr; } }
            public global::System.Data.DataColumn dblNITotalColumn { get { return this.columndblNITotal; } }
            public global::System.Data.DataColumn dblNIEeRebateColumn { get { return this.columndblNIEeRebate; } }
            public global::System.Data.DataColumn dblNIErRebateColumn { get { return this.columndblNIErRebate; } }
            public global::System.Data.DataColumn dblNIEarningsColumn { get { return this.columndblNIEarnings; } }
            public global::System.Data.DataColumn dblLELToETEarningsColumn { get { return this.columndblLELToETEarnings; } }
            public global::System.Data.DataColumn dblETToUELEarningsColumn { get { return this.columndblETToUELEarnings; } }
            public global::System.Data.DataColumn dblAboveUELColumn { get { return this.columndblAboveUEL; } }
            public global::System.Data.DataColumn dblUpToLELEarningsColumn { get { return this.columndblUpToLELEarnings; } }
            public global::System.Data.DataColumn dblLELToEeTEarningsColumn { get { return this.columndblLELToEeTEarnings; } }
            public global::System.Data.DataColumn dblEeTToErTEarningsColumn { get { return this.columndblEeTToErTEarnings; } }
            public global::System.Data.DataColumn dblErTToUELEarningsColumn { get { return this.columndblErTToUELEarnings; } }
            public global::System.Data.DataColumn lngNICodeOrderColumn { get { return this.columnlngNICodeOrder; } }
            public global::System.Data.DataColumn dblET2UAPColumn { get { return this.columndblET2UAP; } }
            public global::System.Data.DataColumn dblUAP2UELColumn { get { return this.columndblUAP2UEL; } }
            public global::System.Data.DataColumn dblLELToSecTEarningsColumn { get { return this.columndblLELToSecTEarnings; } }
            public global::System.Data.DataColumn dblSecTToPriTEarningsColumn { get { return this.columndblSecTToPriTEarnings; } }
            public global::System.Data.DataColumn dblPriTToUAPEarningsColumn { get { return this.columndblPriTToUAPEarnings; } }
            public global::System.Data.DataColumn dblLELToPriTEarningsColumn { get { return this.columndblLELToPriTEarnings; } }
            public global::System.Data.DataColumn dblPriTToSecTEarningsColumn { get { return this.columndblPriTToSecTEarnings; } }
            public global::System.Data.DataColumn dblSecTToUAPEarningsColumn { get { return this.columndblSecTToUAPEarnings; } }
            public global::System.Data.DataColumn dblSecTToUELEarningsColumn { get { return this.columndblSecTToUELEarnings; } }

            public int Count { get { return this.Rows.Count; } }

            public tblEmployeeBFNIRow this[int index] { get { return ((tblEmployeeBFNIRow)(this.Rows[index])); } }

            public void AddtblEmployeeBFNIRow(tblEmployeeBFNIRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblEmployeeBFNIDataTable cln = ((tblEmployeeBFNIDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblEmployeeBFNIDataTable(); }

            internal void InitVars() {
                this.columnlngPKEmployeeBFNI = base.Columns["lngPKEmployeeBFNI"];
                this.columnlngFKEmployee = base.Columns["lngFKEmployee"];
                this.columnlngFKLUNICode = base.Columns["lngFKLUNICode"];
                this.columndblNIGross = base.Columns["dblNIGross"];
                this.columndblNIEe = base.Columns["dblNIEe"];
                this.columndblNIEr = base.Columns["dblNIEr"];
                this.columndblNITotal = base.Columns["dblNITotal"];
                this.columndblNIEeRebate = base.Columns["dblNIEeRebate"];
                this.columndblNIErRebate = base.Columns["dblNIErRebate"];
                this.columndblNIEarnings = base.Columns["dblNIEarnings"];
                this.columndblLELToETEarnings = base.Columns["dblLELToETEarnings"];
                this.columndblETToUELEarnings = base.Columns["dblETToUELEarnings"];
                this.columndblAboveUEL = base.Columns["dblAboveUEL"];
                this.columndblUpToLELEarnings = base.Columns["dblUpToLELEarnings"];
                this.columndblLELToEeTEarnings = base.Columns["dblLELToEeTEarnings"];
                this.columndblEeTToErTEarnings = base.Columns["dblEeTToErTEarnings"];
                this.columndblErTToUELEarnings = base.Columns["dblErTToUELEarnings"];
                this.columnlngNICodeOrder = base.Columns["lngNICodeOrder"];
                this.columndblET2UAP = base.Columns["dblET2UAP"];
                this.columndblUAP2UEL = base.Columns["dblUAP2UEL"];
                this.columndblLELToSecTEarnings = base.Columns["dblLELToSecTEarnings"];
                this.columndblSecTToPriTEarnings = base.Columns["dblSecTToPriTEarnings"];
                this.columndblPriTToUAPEarnings = base.Columns["dblPriTToUAPEarnings"];
                this.columndblLELToPriTEarnings = base.Columns["dblLELToPriTEarnings"];
                this.columndblPriTToSecTEarnings = base.Columns["dblPriTToSecTEarnings"];
                this.columndblSecTToUAPEarnings = base.Columns["dblSecTToUAPEarnings"];
                this.columndblSecTToUELEarnings = base.Columns["dblSecTToUELEarnings"];
            }

            private void InitClass() {
                this.columnlngPKEmployeeBFNI = new global::System.Data.DataColumn("lngPKEmployeeBFNI", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKEmployeeBFNI);
                this.columnlngFKEmployee = new global::System.Data.DataColumn("lngFKEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmployee);
                this.columnlngFKLUNICode = new global::System.Data.DataColumn("lngFKLUNICode", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKLUNICode);
                this.columndblNIGross = new global::System.Data.DataColumn("dblNIGross", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNIGross);
                this.columndblNIEe = new global::System.Data.DataColumn("dblNIEe", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNIEe);
                this.columndblNIEr = new global::System.Data.DataColumn("dblNIEr", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNIEr);
                this.columndblNITotal = new global::System.Data.DataColumn("dblNITotal", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNITotal);
                this.columndblNIEeRebate = new global::System.Data.DataColumn("dblNIEeRebate", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNIEeRebate);
                this.columndblNIErRebate = new global::System.Data.DataColumn("dblNIErRebate", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNIErRebate);
                this.columndblNIEarnings = new global::System.Data.DataColumn("dblNIEarnings", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNIEarnings);
                this.columndblLELToETEarnings = new global::System.Data.DataColumn("dblLELToETEarnings", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblLELToETEarnings);
                this.columndblETToUELEarnings = new global::System.Data.DataColumn("dblETToUELEarnings", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblETToUELEarnings);
                this.columndblAboveUEL = new global::System.Data.DataColumn("dblAboveUEL", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblAboveUEL);
                this.columndblUpToLELEarnings = new global::System.Data.DataColumn("dblUpToLELEarnings", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblUpToLELEarnings);
                this.columndblLELToEeTEarnings = new global::System.Data.DataColumn("dblLELToEeTEarnings", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblLELToEeTEarnings);
                this.columndblEeTToErTEarnings = new global::System.Data.DataColumn("dblEeTToErTEarnings", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblEeTToErTEarnings);
                this.columndblErTToUELEarnings = new global::System.Data.DataColumn("dblErTToUELEarnings", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblErTToUELEarnings);
                this.columnlngNICodeOrder = new global::System.Data.DataColumn("lngNICodeOrder", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngNICodeOrder);
                this.columndblET2UAP = new global::System.Data.DataColumn("dblET2UAP", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblET2UAP);
                this.columndblUAP2UEL = new global::System.Data.DataColumn("dblUAP2UEL", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblUAP2UEL);
                this.columndblLELToSecTEarnings = new global::System.Data.DataColumn("dblLELToSecTEarnings", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblLELToSecTEarnings);
                this.columndblSecTToPriTEarnings = new global::System.Data.DataColumn("dblSecTToPriTEarnings", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSecTToPriTEarnings);
                this.columndblPriTToUAPEarnings = new global::System.Data.DataColumn("dblPriTToUAPEarnings", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblPriTToUAPEarnings);
                this.columndblLELToPriTEarnings = new global::System.Data.DataColumn("dblLELToPriTEarnings", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblLELToPriTEarnings);
                this.columndblPriTToSecTEarnings = new global::System.Data.DataColumn("dblPriTToSecTEarnings", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblPriTToSecTEarnings);
                this.columndblSecTToUAPEarnings = new global::System.Data.DataColumn("dblSecTToUAPEarnings", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSecTToUAPEarnings);
                this.columndblSecTToUELEarnings = new global::System.Data.DataColumn("dblSecTToUELEarnings", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSecTToUELEarnings);
            }

            public tblEmployeeBFNIRow NewtblEmployeeBFNIRow() { return ((tblEmployeeBFNIRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblEmployeeBFNIRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblEmployeeBFNIRow); }
        }

        public partial class tblEmployeeBFNIRow : global::System.Data.DataRow {
            private tblEmployeeBFNIDataTable tabletblEmployeeBFNI;

            internal tblEmployeeBFNIRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblEmployeeBFNI = ((tblEmployeeBFNIDataTable)(this.Table)); }

            public int lngPKEmployeeBFNI {
                get {
                    try { return ((int)(this[this.tabletblEmployeeBFNI.lngPKEmployeeBFNIColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKEmployeeBFNI' in table 'tblEmployeeBFNI' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBFNI.lngPKEmployeeBFNIColumn] = value; }
            }

            public int lngFKEmployee {
                get {
                    try { return ((int)(this[this.tabletblEmployeeBFNI.lngFKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployee' in table 'tblEmployeeBFNI' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBFNI.lngFKEmployeeColumn] = value; }
            }

            public int lngFKLUNICode {
                get {
                    try { return ((int)(this[this.tabletblEmployeeBFNI.lngFKLUNICodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKLUNICode' in table 'tblEmployeeBFNI' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBFNI.lngFKLUNICodeColumn] = value; }
            }

            public double dblNIGross {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBFNI.dblNIGrossColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNIGross' in table 'tblEmployeeBFNI' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBFNI.dblNIGrossColumn] = value; }
            }

            public double dblNIEe {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBFNI.dblNIEeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNIEe' in table 'tblEmployeeBFNI' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBFNI.dblNIEeColumn] = value; }
            }

            public double dblNIEr {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBFNI.dblNIErColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNIEr' in table 'tblEmployeeBFNI' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBFNI.dblNIErColumn] = value; }
            }

            public double dblNITotal {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBFNI.dblNITotalColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNITotal' in table 'tblEmployeeBFNI' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBFNI.dblNITotalColumn] = value; }
            }

            public double dblNIEeRebate {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBFNI.dblNIEeRebateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNIEeRebate' in table 'tblEmployeeBFNI' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBFNI.dblNIEeRebateColumn] = value; }
            }

            public double dblNIErRebate {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBFNI.dblNIErRebateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNIErRebate' in table 'tblEmployeeBFNI' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBFNI.dblNIErRebateColumn] = value; }
            }

            public double dblNIEarnings {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBFNI.dblNIEarningsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblNIEarnings' in table 'tblEmployeeBFNI' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBFNI.dblNIEarningsColumn] = value; }
            }

            public double dblLELToETEarnings {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBFNI.dblLELToETEarningsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblLELToETEarnings' in table 'tblEmployeeBFNI' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBFNI.dblLELToETEarningsColumn] = value; }
            }

            public double dblETToUELEarnings {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBFNI.dblETToUELEarningsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblETToUELEarnings' in table 'tblEmployeeBFNI' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBFNI.dblETToUELEarningsColumn] = value; }
            }

            public double dblAboveUEL {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBFNI.dblAboveUELColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblAboveUEL' in table 'tblEmployeeBFNI' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBFNI.dblAboveUELColumn] = value; }
            }

            public double dblUpToLELEarnings {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBFNI.dblUpToLELEarningsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblUpToLELEarnings' in table 'tblEmployeeBFNI' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBFNI.dblUpToLELEarningsColumn] = value; }
            }

            public double dblLELToEeTEarnings {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBFNI.dblLELToEeTEarningsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblLELToEeTEarnings' in table 'tblEmployeeBFNI' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBFNI.dblLELToEeTEarningsColumn] = value; }
            }

            public double dblEeTToErTEarnings {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBFNI.dblEeTToErTEarningsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblEeTToErTEarnings' in table 'tblEmployeeBFNI' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBFNI.dblEeTToErTEarningsColumn] = value; }
            }

            public double dblErTToUELEarnings {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBFNI.dblErTToUELEarningsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblErTToUELEarnings' in table 'tblEmployeeBFNI' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBFNI.dblErTToUELEarningsColumn] = value; }
            }

            public int lngNICodeOrder {
                get {
                    try { return ((int)(this[this.tabletblEmployeeBFNI.lngNICodeOrderColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngNICodeOrder' in table 'tblEmployeeBFNI' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBFNI.lngNICodeOrderColumn] = value; }
            }

            public double dblET2UAP {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBFNI.dblET2UAPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblET2UAP' in table 'tblEmployeeBFNI' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBFNI.dblET2UAPColumn] = value; }
            }

            public double dblUAP2UEL {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBFNI.dblUAP2UELColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblUAP2UEL' in table 'tblEmployeeBFNI' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBFNI.dblUAP2UELColumn] = value; }
            }

            public double dblLELToSecTEarnings {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBFNI.dblLELToSecTEarningsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblLELToSecTEarnings' in table 'tblEmployeeBFNI' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBFNI.dblLELToSecTEarningsColumn] = value; }
            }

            public double dblSecTToPriTEarnings {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBFNI.dblSecTToPriTEarningsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSecTToPriTEarnings' in table 'tblEmployeeBFNI' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBFNI.dblSecTToPriTEarningsColumn] = value; }
            }

            public double dblPriTToUAPEarnings {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBFNI.dblPriTToUAPEarningsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblPriTToUAPEarnings' in table 'tblEmployeeBFNI' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBFNI.dblPriTToUAPEarningsColumn] = value; }
            }

            public double dblLELToPriTEarnings {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBFNI.dblLELToPriTEarningsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblLELToPriTEarnings' in table 'tblEmployeeBFNI' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBFNI.dblLELToPriTEarningsColumn] = value; }
            }

            public double dblPriTToSecTEarnings {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBFNI.dblPriTToSecTEarningsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblPriTToSecTEarnings' in table 'tblEmployeeBFNI' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBFNI.dblPriTToSecTEarningsColumn] = value; }
            }

            public double dblSecTToUAPEarnings {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBFNI.dblSecTToUAPEarningsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSecTToUAPEarnings' in table 'tblEmployeeBFNI' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBFNI.dblSecTToUAPEarningsColumn] = value; }
            }

            public double dblSecTToUELEarnings {
                get {
                    try { return ((double)(this[this.tabletblEmployeeBFNI.dblSecTToUELEarningsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSecTToUELEarnings' in table 'tblEmployeeBFNI' is DBNull.", e); }
                }
                set { this[this.tabletblEmployeeBFNI.dblSecTToUELEarningsColumn] = value; }
            }
        }
    }
}
