// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstCustomer : global::System.Data.DataSet {
        private tblCustomerDataTable tabletblCustomer;

        public dstCustomer() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblCustomerDataTable tblCustomer { get { return this.tabletblCustomer; } }

        public override global::System.Data.DataSet Clone() {
            dstCustomer cln = ((dstCustomer)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblCustomer = ((tblCustomerDataTable)(base.Tables["tblCustomer"]));
            if ((this.tabletblCustomer != null)) {
                this.tabletblCustomer.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstCustomer";
            this.tabletblCustomer = new tblCustomerDataTable();
            base.Tables.Add(this.tabletblCustomer);
        }

        public partial class tblCustomerDataTable : global::System.Data.TypedTableBase<tblCustomerRow> {
            private global::System.Data.DataColumn columnlngPKCustomer;
            private global::System.Data.DataColumn columnstrCustomerCode;
            private global::System.Data.DataColumn columnstrCustomerName;
            private global::System.Data.DataColumn columnstrAddress1;
            private global::System.Data.DataColumn columnstrAddress2;
            private global::System.Data.DataColumn columnstrAddress3;
            private global::System.Data.DataColumn columnstrAddress4;
            private global::System.Data.DataColumn columnstrPostCode;
            private global::System.Data.DataColumn columnstrPurchaseOrderNumber;
            private global::System.Data.DataColumn columnstrSpecialTerms;
            private global::System.Data.DataColumn columnlngFKCompany;

            public tblCustomerDataTable() {
                this.TableName = "tblCustomer";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKCustomerColumn { get { return this.columnlngPKCustomer; } }
            public global::System.Data.DataColumn strCustomerCodeColumn { get { return this.columnstrCustomerCode; } }
            public global::System.Data.DataColumn strCustomerNameColumn { get { return this.columnstrCustomerName; } }
            public global::System.Data.DataColumn strAddress1Column { get { return this.columnstrAddress1; } }
            public global::System.Data.DataColumn strAddress2Column { get { return this.columnstrAddress2; } }
            public global::System.Data.DataColumn strAddress3Column { get { return this.columnstrAddress3; } }
            public global::System.Data.DataColumn strAddress4Column { get { return this.columnstrAddress4; } }
            public global::System.Data.DataColumn strPostCodeColumn { get { return this.columnstrPostCode; } }
            public global::System.Data.DataColumn strPurchaseOrderNumberColumn { get { return this.columnstrPurchaseOrderNumber; } }
            public global::System.Data.DataColumn strSpecialTermsColumn { get { return this.columnstrSpecialTerms; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }

            public int Count { get { return this.Rows.Count; } }

            public tblCustomerRow this[int index] { get { return ((tblCustomerRow)(this.Rows[index])); } }

            public void AddtblCustomerRow(tblCustomerRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblCustomerDataTable cln = ((tblCustomerDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblCustomerDataTable(); }

            internal void InitVars() {
                this.columnlngPKCustomer = base.Columns["lngPKCustomer"];
                this.columnstrCustomerCode = base.Columns["strCustomerCode"];
                this.columnstrCustomerName = base.Columns["strCustomerName"];
                this.columnstrAddress1 = base.Columns["strAddress1"];
                this.columnstrAddress2 = base.Columns["strAddress2"];
                this.columnstrAddress3 = base.Columns["strAddress3"];
                this.columnstrAddress4 = base.Columns["strAddress4"];
                this.columnstrPostCode = base.Columns["strPostCode"];
                this.columnstrPurchaseOrderNumber = base.Columns["strPurchaseOrderNumber"];
                this.columnstrSpecialTerms = base.Columns["strSpecialTerms"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
            }

            private void InitClass() {
                this.columnlngPKCustomer = new global::System.Data.DataColumn("lngPKCustomer", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKCustomer);
                this.columnstrCustomerCode = new global::System.Data.DataColumn("strCustomerCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCustomerCode);
                this.columnstrCustomerName = new global::System.Data.DataColumn("strCustomerName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCustomerName);
                this.columnstrAddress1 = new global::System.Data.DataColumn("strAddress1", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAddress1);
                this.columnstrAddress2 = new global::System.Data.DataColumn("strAddress2", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAddress2);
                this.columnstrAddress3 = new global::System.Data.DataColumn("strAddress3", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAddress3);
                this.columnstrAddress4 = new global::System.Data.DataColumn("strAddress4", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAddress4);
                this.columnstrPostCode = new global::System.Data.DataColumn("strPostCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPostCode);
                this.columnstrPurchaseOrderNumber = new global::System.Data.DataColumn("strPurchaseOrderNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPurchaseOrderNumber);
                this.columnstrSpecialTerms = new global::System.Data.DataColumn("strSpecialTerms", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSpecialTerms);
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
            }

            public tblCustomerRow NewtblCustomerRow() { return ((tblCustomerRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblCustomerRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblCustomerRow); }
        }

        public partial class tblCustomerRow : global::System.Data.DataRow {
            private tblCustomerDataTable tabletblCustomer;

            internal tblCustomerRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblCustomer = ((tblCustomerDataTable)(this.Table)); }

            public int lngPKCustomer {
                get {
                    try { return ((int)(this[this.tabletblCustomer.lngPKCustomerColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKCustomer' in table 'tblCustomer' is DBNull.", e); }
                }
                set { this[this.tabletblCustomer.lngPKCustomerColumn] = value; }
            }

            public string strCustomerCode {
                get {
                    try { return ((string)(this[this.tabletblCustomer.strCustomerCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCustomerCode' in table 'tblCustomer' is DBNull.", e); }
                }
                set { this[this.tabletblCustomer.strCustomerCodeColumn] = value; }
            }

            public string strCustomerName {
                get {
                    try { return ((string)(this[this.tabletblCustomer.strCustomerNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCustomerName' in table 'tblCustomer' is DBNull.", e); }
                }
                set { this[this.tabletblCustomer.strCustomerNameColumn] = value; }
            }

            public string strAddress1 {
                get {
                    try { return ((string)(this[this.tabletblCustomer.strAddress1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress1' in table 'tblCustomer' is DBNull.", e); }
                }
                set { this[this.tabletblCustomer.strAddress1Column] = value; }
            }

            public string strAddress2 {
                get {
                    try { return ((string)(this[this.tabletblCustomer.strAddress2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress2' in table 'tblCustomer' is DBNull.", e); }
                }
                set { this[this.tabletblCustomer.strAddress2Column] = value; }
            }

            public string strAddress3 {
                get {
                    try { return ((string)(this[this.tabletblCustomer.strAddress3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress3' in table 'tblCustomer' is DBNull.", e); }
                }
                set { this[this.tabletblCustomer.strAddress3Column] = value; }
            }

            public string strAddress4 {
                get {
                    try { return ((string)(this[this.tabletblCustomer.strAddress4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress4' in table 'tblCustomer' is DBNull.", e); }
                }
                set { this[this.tabletblCustomer.strAddress4Column] = value; }
            }

            public string strPostCode {
                get {
                    try { return ((string)(this[this.tabletblCustomer.strPostCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPostCode' in table 'tblCustomer' is DBNull.", e); }
                }
                set { this[this.tabletblCustomer.strPostCodeColumn] = value; }
            }

            public string strPurchaseOrderNumber {
                get {
                    try { return ((string)(this[this.tabletblCustomer.strPurchaseOrderNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPurchaseOrderNumber' in table 'tblCustomer' is DBNull.", e); }
                }
                set { this[this.tabletblCustomer.strPurchaseOrderNumberColumn] = value; }
            }

            public string strSpecialTerms {
                get {
                    try { return ((string)(this[this.tabletblCustomer.strSpecialTermsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSpecialTerms' in table 'tblCustomer' is DBNull.", e); }
                }
                set { this[this.tabletblCustomer.strSpecialTermsColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblCustomer.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblCustomer' is DBNull.", e); }
                }
                set { this[this.tabletblCustomer.lngFKCompanyColumn] = value; }
            }
        }
    }
}
