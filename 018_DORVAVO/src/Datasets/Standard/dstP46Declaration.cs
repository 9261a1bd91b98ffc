// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstP46Declaration : global::System.Data.DataSet {
        private tblP46DeclarationDataTable tabletblP46Declaration;

        public dstP46Declaration() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblP46DeclarationDataTable tblP46Declaration { get { return this.tabletblP46Declaration; } }

        public override global::System.Data.DataSet Clone() {
            dstP46Declaration cln = ((dstP46Declaration)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblP46Declaration = ((tblP46DeclarationDataTable)(base.Tables["tblP46Declaration"]));
            if ((this.tabletblP46Declaration != null)) {
                this.tabletblP46Declaration.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstP46Declaration";
            this.tabletblP46Declaration = new tblP46DeclarationDataTable();
            base.Tables.Add(this.tabletblP46Declaration);
        }

        public partial class tblP46DeclarationDataTable : global::System.Data.TypedTableBase<tblP46DeclarationRow> {
            private global::System.Data.DataColumn columnlngPKP46Declaration;
            private global::System.Data.DataColumn columnlngFKEmployee;
            private global::System.Data.DataColumn columnblnDeclaration1;
            private global::System.Data.DataColumn columnblnDeclaration2;
            private global::System.Data.DataColumn columnblnDeclaration3;
            private global::System.Data.DataColumn columnlngP46Class;
            private global::System.Data.DataColumn columnstrP46CorrelationID;
            private global::System.Data.DataColumn columnstrP46Status;
            private global::System.Data.DataColumn columnblnPrinted;
            private global::System.Data.DataColumn columnstrP46Error;
            private global::System.Data.DataColumn columnblnSLoan;
            private global::System.Data.DataColumn columnBLNDECLARATION4;

            public tblP46DeclarationDataTable() {
                this.TableName = "tblP46Declaration";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKP46DeclarationColumn { get { return this.columnlngPKP46Declaration; } }
            public global::System.Data.DataColumn lngFKEmployeeColumn { get { return this.columnlngFKEmployee; } }
            public global::System.Data.DataColumn blnDeclaration1Column { get { return this.columnblnDeclaration1; } }
            public global::System.Data.DataColumn blnDeclaration2Column { get { return this.columnblnDeclaration2; } }
            public global::System.Data.DataColumn blnDeclaration3Column { get { return this.columnblnDeclaration3; } }
            public global::System.Data.DataColumn lngP46ClassColumn { get { return this.columnlngP46Class; } }
            public global::System.Data.DataColumn strP46CorrelationIDColumn { get { return this.columnstrP46CorrelationID; } }
            public global::System.Data.DataColumn strP46StatusColumn { get { return this.columnstrP46Status; } }
            public global::System.Data.DataColumn blnPrintedColumn { get { return this.columnblnPrinted; } }
            public global::System.Data.DataColumn strP46ErrorColumn { get { return this.columnstrP46Error; } }
            public global::System.Data.DataColumn blnSLoanColumn { get { return this.columnblnSLoan; } }
            public global::System.Data.DataColumn BLNDECLARATION4Column { get { return this.columnBLNDECLARATION4; } }

            public int Count { get { return this.Rows.Count; } }

            public tblP46DeclarationRow this[int index] { get { return ((tblP46DeclarationRow)(this.Rows[index])); } }

            public void AddtblP46DeclarationRow(tblP46DeclarationRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblP46DeclarationDataTable cln = ((tblP46DeclarationDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblP46DeclarationDataTable(); }

            internal void InitVars() {
                this.columnlngPKP46Declaration = base.Columns["lngPKP46Declaration"];
                this.columnlngFKEmployee = base.Columns["lngFKEmployee"];
                this.columnblnDeclaration1 = base.Columns["blnDeclaration1"];
                this.columnblnDeclaration2 = base.Columns["blnDeclaration2"];
                this.columnblnDeclaration3 = base.Columns["blnDeclaration3"];
                this.columnlngP46Class = base.Columns["lngP46Class"];
                this.columnstrP46CorrelationID = base.Columns["strP46CorrelationID"];
                this.columnstrP46Status = base.Columns["strP46Status"];
                this.columnblnPrinted = base.Columns["blnPrinted"];
                this.columnstrP46Error = base.Columns["strP46Error"];
                this.columnblnSLoan = base.Columns["blnSLoan"];
                this.columnBLNDECLARATION4 = base.Columns["BLNDECLARATION4"];
            }

            private void InitClass() {
                this.columnlngPKP46Declaration = new global::System.Data.DataColumn("lngPKP46Declaration", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKP46Declaration);
                this.columnlngFKEmployee = new global::System.Data.DataColumn("lngFKEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmployee);
                this.columnblnDeclaration1 = new global::System.Data.DataColumn("blnDeclaration1", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnDeclaration1);
                this.columnblnDeclaration2 = new global::System.Data.DataColumn("blnDeclaration2", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnDeclaration2);
                this.columnblnDeclaration3 = new global::System.Data.DataColumn("blnDeclaration3", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnDeclaration3);
                this.columnlngP46Class = new global::System.Data.DataColumn("lngP46Class", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngP46Class);
                this.columnstrP46CorrelationID = new global::System.Data.DataColumn("strP46CorrelationID", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrP46CorrelationID);
                this.columnstrP46Status = new global::System.Data.DataColumn("strP46Status", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrP46Status);
                this.columnblnPrinted = new global::System.Data.DataColumn("blnPrinted", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnPrinted);
                this.columnstrP46Error = new global::System.Data.DataColumn("strP46Error", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrP46Error);
                this.columnblnSLoan = new global::System.Data.DataColumn("blnSLoan", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSLoan);
                this.columnBLNDECLARATION4 = new global::System.Data.DataColumn("BLNDECLARATION4", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnBLNDECLARATION4);
            }

            public tblP46DeclarationRow NewtblP46DeclarationRow() { return ((tblP46DeclarationRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblP46DeclarationRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblP46DeclarationRow); }
        }

        public partial class tblP46DeclarationRow : global::System.Data.DataRow {
            private tblP46DeclarationDataTable tabletblP46Declaration;

            internal tblP46DeclarationRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblP46Declaration = ((tblP46DeclarationDataTable)(this.Table)); }

            public int lngPKP46Declaration {
                get {
                    try { return ((int)(this[this.tabletblP46Declaration.lngPKP46DeclarationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKP46Declaration' in table 'tblP46Declaration' is DBNull.", e); }
                }
                set { this[this.tabletblP46Declaration.lngPKP46DeclarationColumn] = value; }
            }

            public int lngFKEmployee {
                get {
                    try { return ((int)(this[this.tabletblP46Declaration.lngFKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployee' in table 'tblP46Declaration' is DBNull.", e); }
                }
                set { this[this.tabletblP46Declaration.lngFKEmployeeColumn] = value; }
            }

            public bool blnDeclaration1 {
                get {
                    try { return ((bool)(this[this.tabletblP46Declaration.blnDeclaration1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnDeclaration1' in table 'tblP46Declaration' is DBNull.", e); }
                }
                set { this[this.tabletblP46Declaration.blnDeclaration1Column] = value; }
            }

            public bool blnDeclaration2 {
                get {
                    try { return ((bool)(this[this.tabletblP46Declaration.blnDeclaration2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnDeclaration2' in table 'tblP46Declaration' is DBNull.", e); }
                }
                set { this[this.tabletblP46Declaration.blnDeclaration2Column] = value; }
            }

            public bool blnDeclaration3 {
                get {
                    try { return ((bool)(this[this.tabletblP46Declaration.blnDeclaration3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnDeclaration3' in table 'tblP46Declaration' is DBNull.", e); }
                }
                set { this[this.tabletblP46Declaration.blnDeclaration3Column] = value; }
            }

            public int lngP46Class {
                get {
                    try { return ((int)(this[this.tabletblP46Declaration.lngP46ClassColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngP46Class' in table 'tblP46Declaration' is DBNull.", e); }
                }
                set { this[this.tabletblP46Declaration.lngP46ClassColumn] = value; }
            }

            public string strP46CorrelationID {
                get {
                    try { return ((string)(this[this.tabletblP46Declaration.strP46CorrelationIDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strP46CorrelationID' in table 'tblP46Declaration' is DBNull.", e); }
                }
                set { this[this.tabletblP46Declaration.strP46CorrelationIDColumn] = value; }
            }

            public string strP46Status {
                get {
                    try { return ((string)(this[this.tabletblP46Declaration.strP46StatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strP46Status' in table 'tblP46Declaration' is DBNull.", e); }
                }
                set { this[this.tabletblP46Declaration.strP46StatusColumn] = value; }
            }

            public bool blnPrinted {
                get {
                    try { return ((bool)(this[this.tabletblP46Declaration.blnPrintedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPrinted' in table 'tblP46Declaration' is DBNull.", e); }
                }
                set { this[this.tabletblP46Declaration.blnPrintedColumn] = value; }
            }

            public string strP46Error {
                get {
                    try { return ((string)(this[this.tabletblP46Declaration.strP46ErrorColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strP46Error' in table 'tblP46Declaration' is DBNull.", e); }
                }
                set { this[this.tabletblP46Declaration.strP46ErrorColumn] = value; }
            }

            public bool blnSLoan {
                get {
                    try { return ((bool)(this[this.tabletblP46Declaration.blnSLoanColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnSLoan' in table 'tblP46Declaration' is DBNull.", e); }
                }
                set { this[this.tabletblP46Declaration.blnSLoanColumn] = value; }
            }

            public bool BLNDECLARATION4 {
                get {
                    try { return ((bool)(this[this.tabletblP46Declaration.BLNDECLARATION4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'BLNDECLARATION4' in table 'tblP46Declaration' is DBNull.", e); }
                }
                set { this[this.tabletblP46Declaration.BLNDECLARATION4Column] = value; }
            }
        }
    }
}
