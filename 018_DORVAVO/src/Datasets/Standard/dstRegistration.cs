// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstRegistration : global::System.Data.DataSet {
        private tblRegistrationDataTable tabletblRegistration;

        public dstRegistration() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblRegistrationDataTable tblRegistration { get { return this.tabletblRegistration; } }

        public override global::System.Data.DataSet Clone() {
            dstRegistration cln = ((dstRegistration)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblRegistration = ((tblRegistrationDataTable)(base.Tables["tblRegistration"]));
            if ((this.tabletblRegistration != null)) {
                this.tabletblRegistration.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstRegistration";
            this.tabletblRegistration = new tblRegistrationDataTable();
            base.Tables.Add(this.tabletblRegistration);
        }

        public partial class tblRegistrationDataTable : global::System.Data.TypedTableBase<tblRegistrationRow> {
            private global::System.Data.DataColumn columnlngPKRegistration;
            private global::System.Data.DataColumn columnstrRegistrationName;
            private global::System.Data.DataColumn columnstrRegistrationCompany;
            private global::System.Data.DataColumn columnstrRegistrationPINGroup1;
            private global::System.Data.DataColumn columnstrRegistrationPINGroup2;
            private global::System.Data.DataColumn columnstrRegistrationPINGroup3;
            private global::System.Data.DataColumn columnstrRegistrationPINGroup4;
            private global::System.Data.DataColumn columndtmLicenseExpiryDate;

            public tblRegistrationDataTable() {
                this.TableName = "tblRegistration";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKRegistrationColumn { get { return this.columnlngPKRegistration; } }
            public global::System.Data.DataColumn strRegistrationNameColumn { get { return this.columnstrRegistrationName; } }
            public global::System.Data.DataColumn strRegistrationCompanyColumn { get { return this.columnstrRegistrationCompany; } }
            public global::System.Data.DataColumn strRegistrationPINGroup1Column { get { return this.columnstrRegistrationPINGroup1; } }
            public global::System.Data.DataColumn strRegistrationPINGroup2Column { get { return this.columnstrRegistrationPINGroup2; } }
            public global::System.Data.DataColumn strRegistrationPINGroup3Column { get { return this.columnstrRegistrationPINGroup3; } }
            public global::System.Data.DataColumn strRegistrationPINGroup4Column { get { return this.columnstrRegistrationPINGroup4; } }
            public global::System.Data.DataColumn dtmLicenseExpiryDateColumn { get { return this.columndtmLicenseExpiryDate; } }

            public int Count { get { return this.Rows.Count; } }

            public tblRegistrationRow this[int index] { get { return ((tblRegistrationRow)(this.Rows[index])); } }

            public void AddtblRegistrationRow(tblRegistrationRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblRegistrationDataTable cln = ((tblRegistrationDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblRegistrationDataTable(); }

            internal void InitVars() {
                this.columnlngPKRegistration = base.Columns["lngPKRegistration"];
                this.columnstrRegistrationName = base.Columns["strRegistrationName"];
                this.columnstrRegistrationCompany = base.Columns["strRegistrationCompany"];
                this.columnstrRegistrationPINGroup1 = base.Columns["strRegistrationPINGroup1"];
                this.columnstrRegistrationPINGroup2 = base.Columns["strRegistrationPINGroup2"];
                this.columnstrRegistrationPINGroup3 = base.Columns["strRegistrationPINGroup3"];
                this.columnstrRegistrationPINGroup4 = base.Columns["strRegistrationPINGroup4"];
                this.columndtmLicenseExpiryDate = base.Columns["dtmLicenseExpiryDate"];
            }

            private void InitClass() {
                this.columnlngPKRegistration = new global::System.Data.DataColumn("lngPKRegistration", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKRegistration);
                this.columnstrRegistrationName = new global::System.Data.DataColumn("strRegistrationName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrRegistrationName);
                this.columnstrRegistrationCompany = new global::System.Data.DataColumn("strRegistrationCompany", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrRegistrationCompany);
                this.columnstrRegistrationPINGroup1 = new global::System.Data.DataColumn("strRegistrationPINGroup1", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrRegistrationPINGroup1);
                this.columnstrRegistrationPINGroup2 = new global::System.Data.DataColumn("strRegistrationPINGroup2", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrRegistrationPINGroup2);
                this.columnstrRegistrationPINGroup3 = new global::System.Data.DataColumn("strRegistrationPINGroup3", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrRegistrationPINGroup3);
                this.columnstrRegistrationPINGroup4 = new global::System.Data.DataColumn("strRegistrationPINGroup4", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrRegistrationPINGroup4);
                this.columndtmLicenseExpiryDate = new global::System.Data.DataColumn("dtmLicenseExpiryDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmLicenseExpiryDate);
            }

            public tblRegistrationRow NewtblRegistrationRow() { return ((tblRegistrationRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblRegistrationRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblRegistrationRow); }
        }

        public partial class tblRegistrationRow : global::System.Data.DataRow {
            private tblRegistrationDataTable tabletblRegistration;

            internal tblRegistrationRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblRegistration = ((tblRegistrationDataTable)(this.Table)); }

            public int lngPKRegistration {
                get {
                    try { return ((int)(this[this.tabletblRegistration.lngPKRegistrationColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKRegistration' in table 'tblRegistration' is DBNull.", e); }
                }
                set { this[this.tabletblRegistration.lngPKRegistrationColumn] = value; }
            }

            public string strRegistrationName {
                get {
                    try { return ((string)(this[this.tabletblRegistration.strRegistrationNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strRegistrationName' in table 'tblRegistration' is DBNull.", e); }
                }
                set { this[this.tabletblRegistration.strRegistrationNameColumn] = value; }
            }

            public string strRegistrationCompany {
                get {
                    try { return ((string)(this[this.tabletblRegistration.strRegistrationCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strRegistrationCompany' in table 'tblRegistration' is DBNull.", e); }
                }
                set { this[this.tabletblRegistration.strRegistrationCompanyColumn] = value; }
            }

            public string strRegistrationPINGroup1 {
                get {
                    try { return ((string)(this[this.tabletblRegistration.strRegistrationPINGroup1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strRegistrationPINGroup1' in table 'tblRegistration' is DBNull.", e); }
                }
                set { this[this.tabletblRegistration.strRegistrationPINGroup1Column] = value; }
            }

            public string strRegistrationPINGroup2 {
                get {
                    try { return ((string)(this[this.tabletblRegistration.strRegistrationPINGroup2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strRegistrationPINGroup2' in table 'tblRegistration' is DBNull.", e); }
                }
                set { this[this.tabletblRegistration.strRegistrationPINGroup2Column] = value; }
            }

            public string strRegistrationPINGroup3 {
                get {
                    try { return ((string)(this[this.tabletblRegistration.strRegistrationPINGroup3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strRegistrationPINGroup3' in table 'tblRegistration' is DBNull.", e); }
                }
                set { this[this.tabletblRegistration.strRegistrationPINGroup3Column] = value; }
            }

            public string strRegistrationPINGroup4 {
                get {
                    try { return ((string)(this[this.tabletblRegistration.strRegistrationPINGroup4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strRegistrationPINGroup4' in table 'tblRegistration' is DBNull.", e); }
                }
                set { this[this.tabletblRegistration.strRegistrationPINGroup4Column] = value; }
            }

            public global::System.DateTime dtmLicenseExpiryDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblRegistration.dtmLicenseExpiryDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmLicenseExpiryDate' in table 'tblRegistration' is DBNull.", e); }
                }
                set { this[this.tabletblRegistration.dtmLicenseExpiryDateColumn] = value; }
            }
        }
    }
}
