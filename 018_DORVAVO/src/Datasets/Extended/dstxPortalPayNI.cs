// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxPortalPayNI : global::System.Data.DataSet {
        private vwPortalPayNIDataTable tablevwPortalPayNI;

        public dstxPortalPayNI() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwPortalPayNIDataTable vwPortalPayNI { get { return this.tablevwPortalPayNI; } }

        public override global::System.Data.DataSet Clone() {
            dstxPortalPayNI cln = ((dstxPortalPayNI)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwPortalPayNI = ((vwPortalPayNIDataTable)(base.Tables["vwPortalPayNI"]));
            if ((this.tablevwPortalPayNI != null)) {
                this.tablevwPortalPayNI.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxPortalPayNI";
            this.tablevwPortalPayNI = new vwPortalPayNIDataTable();
            base.Tables.Add(this.tablevwPortalPayNI);
        }

        public partial class vwPortalPayNIDataTable : global::System.Data.TypedTableBase<vwPortalPayNIRow> {
            private global::System.Data.DataColumn columnlngPKPayNI;
            private global::System.Data.DataColumn columndecAboveUELEarn;
            private global::System.Data.DataColumn columndecBFAboveUELEarn;
            private global::System.Data.DataColumn columndecBFLELToPriTEarn;
            private global::System.Data.DataColumn columndecBFPriTToSecTEarn;
            private global::System.Data.DataColumn columndecBFSecT2UEL;
            private global::System.Data.DataColumn columndecBFUP2LELEarn;
            private global::System.Data.DataColumn columndecLELToPriTEarn;
            private global::System.Data.DataColumn columndecPriTToSecTEarn;
            private global::System.Data.DataColumn columndecSecT2UEL;
            private global::System.Data.DataColumn columndecUP2LELEarn;

            public vwPortalPayNIDataTable() {
                this.TableName = "vwPortalPayNI";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPayNIColumn { get { return this.columnlngPKPayNI; } }
            public global::System.Data.DataColumn decAboveUELEarnColumn { get { return this.columndecAboveUELEarn; } }
            public global::System.Data.DataColumn decBFAboveUELEarnColumn { get { return this.columndecBFAboveUELEarn; } }
            public global::System.Data.DataColumn decBFLELToPriTEarnColumn { get { return this.columndecBFLELToPriTEarn; } }
            public global::System.Data.DataColumn decBFPriTToSecTEarnColumn { get { return this.columndecBFPriTToSecTEarn; } }
            public global::System.Data.DataColumn decBFSecT2UELColumn { get { return this.columndecBFSecT2UEL; } }
            public global::System.Data.DataColumn decBFUP2LELEarnColumn { get { return this.columndecBFUP2LELEarn; } }
            public global::System.Data.DataColumn decLELToPriTEarnColumn { get { return this.columndecLELToPriTEarn; } }
            public global::System.Data.DataColumn decPriTToSecTEarnColumn { get { return this.columndecPriTToSecTEarn; } }
            public global::System.Data.DataColumn decSecT2UELColumn { get { return this.columndecSecT2UEL; } }
            public global::System.Data.DataColumn decUP2LELEarnColumn { get { return this.columndecUP2LELEarn; } }

            public int Count { get { return this.Rows.Count; } }

            public vwPortalPayNIRow this[int index] { get { return ((vwPortalPayNIRow)(this.Rows[index])); } }

            public void AddvwPortalPayNIRow(vwPortalPayNIRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwPortalPayNIDataTable cln = ((vwPortalPayNIDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwPortalPayNIDataTable(); }

            internal void InitVars() {
                this.columnlngPKPayNI = base.Columns["lngPKPayNI"];
                this.columndecAboveUELEarn = base.Columns["decAboveUELEarn"];
                this.columndecBFAboveUELEarn = base.Columns["decBFAboveUELEarn"];
                this.columndecBFLELToPriTEarn = base.Columns["decBFLELToPriTEarn"];
                this.columndecBFPriTToSecTEarn = base.Columns["decBFPriTToSecTEarn"];
                this.columndecBFSecT2UEL = base.Columns["decBFSecT2UEL"];
                this.columndecBFUP2LELEarn = base.Columns["decBFUP2LELEarn"];
                this.columndecLELToPriTEarn = base.Columns["decLELToPriTEarn"];
                this.columndecPriTToSecTEarn = base.Columns["decPriTToSecTEarn"];
                this.columndecSecT2UEL = base.Columns["decSecT2UEL"];
                this.columndecUP2LELEarn = base.Columns["decUP2LELEarn"];
            }

            private void InitClass() {
                this.columnlngPKPayNI = new global::System.Data.DataColumn("lngPKPayNI", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPayNI);
                this.columndecAboveUELEarn = new global::System.Data.DataColumn("decAboveUELEarn", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecAboveUELEarn);
                this.columndecBFAboveUELEarn = new global::System.Data.DataColumn("decBFAboveUELEarn", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecBFAboveUELEarn);
                this.columndecBFLELToPriTEarn = new global::System.Data.DataColumn("decBFLELToPriTEarn", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecBFLELToPriTEarn);
                this.columndecBFPriTToSecTEarn = new global::System.Data.DataColumn("decBFPriTToSecTEarn", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecBFPriTToSecTEarn);
                this.columndecBFSecT2UEL = new global::System.Data.DataColumn("decBFSecT2UEL", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecBFSecT2UEL);
                this.columndecBFUP2LELEarn = new global::System.Data.DataColumn("decBFUP2LELEarn", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecBFUP2LELEarn);
                this.columndecLELToPriTEarn = new global::System.Data.DataColumn("decLELToPriTEarn", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecLELToPriTEarn);
                this.columndecPriTToSecTEarn = new global::System.Data.DataColumn("decPriTToSecTEarn", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecPriTToSecTEarn);
                this.columndecSecT2UEL = new global::System.Data.DataColumn("decSecT2UEL", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecSecT2UEL);
                this.columndecUP2LELEarn = new global::System.Data.DataColumn("decUP2LELEarn", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecUP2LELEarn);
            }

            public vwPortalPayNIRow NewvwPortalPayNIRow() { return ((vwPortalPayNIRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwPortalPayNIRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwPortalPayNIRow); }
        }

        public partial class vwPortalPayNIRow : global::System.Data.DataRow {
            private vwPortalPayNIDataTable tablevwPortalPayNI;

            internal vwPortalPayNIRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwPortalPayNI = ((vwPortalPayNIDataTable)(this.Table)); }

            public int lngPKPayNI {
                get {
                    try { return ((int)(this[this.tablevwPortalPayNI.lngPKPayNIColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPayNI' in table 'vwPortalPayNI' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPayNI.lngPKPayNIColumn] = value; }
            }

            public decimal decAboveUELEarn {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPayNI.decAboveUELEarnColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decAboveUELEarn' in table 'vwPortalPayNI' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPayNI.decAboveUELEarnColumn] = value; }
            }

            public decimal decBFAboveUELEarn {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPayNI.decBFAboveUELEarnColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decBFAboveUELEarn' in table 'vwPortalPayNI' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPayNI.decBFAboveUELEarnColumn] = value; }
            }

            public decimal decBFLELToPriTEarn {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPayNI.decBFLELToPriTEarnColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decBFLELToPriTEarn' in table 'vwPortalPayNI' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPayNI.decBFLELToPriTEarnColumn] = value; }
            }

            public decimal decBFPriTToSecTEarn {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPayNI.decBFPriTToSecTEarnColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decBFPriTToSecTEarn' in table 'vwPortalPayNI' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPayNI.decBFPriTToSecTEarnColumn] = value; }
            }

            public decimal decBFSecT2UEL {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPayNI.decBFSecT2UELColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decBFSecT2UEL' in table 'vwPortalPayNI' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPayNI.decBFSecT2UELColumn] = value; }
            }

            public decimal decBFUP2LELEarn {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPayNI.decBFUP2LELEarnColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decBFUP2LELEarn' in table 'vwPortalPayNI' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPayNI.decBFUP2LELEarnColumn] = value; }
            }

            public decimal decLELToPriTEarn {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPayNI.decLELToPriTEarnColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decLELToPriTEarn' in table 'vwPortalPayNI' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPayNI.decLELToPriTEarnColumn] = value; }
            }

            public decimal decPriTToSecTEarn {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPayNI.decPriTToSecTEarnColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decPriTToSecTEarn' in table 'vwPortalPayNI' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPayNI.decPriTToSecTEarnColumn] = value; }
            }

            public decimal decSecT2UEL {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPayNI.decSecT2UELColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decSecT2UEL' in table 'vwPortalPayNI' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPayNI.decSecT2UELColumn] = value; }
            }

            public decimal decUP2LELEarn {
                get {
                    try { return ((decimal)(this[this.tablevwPortalPayNI.decUP2LELEarnColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'decUP2LELEarn' in table 'vwPortalPayNI' is DBNull.", e); }
                }
                set { this[this.tablevwPortalPayNI.decUP2LELEarnColumn] = value; }
            }
        }
    }
}
