// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxPortalBeneficiary : global::System.Data.DataSet {
        private vwPortalBeneficiaryDataTable tablevwPortalBeneficiary;

        public dstxPortalBeneficiary() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwPortalBeneficiaryDataTable vwPortalBeneficiary { get { return this.tablevwPortalBeneficiary; } }

        public override global::System.Data.DataSet Clone() {
            dstxPortalBeneficiary cln = ((dstxPortalBeneficiary)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwPortalBeneficiary = ((vwPortalBeneficiaryDataTable)(base.Tables["vwPortalBeneficiary"]));
            if ((this.tablevwPortalBeneficiary != null)) {
                this.tablevwPortalBeneficiary.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxPortalBeneficiary";
            this.tablevwPortalBeneficiary = new vwPortalBeneficiaryDataTable();
            base.Tables.Add(this.tablevwPortalBeneficiary);
        }

        public partial class vwPortalBeneficiaryDataTable : global::System.Data.TypedTableBase<vwPortalBeneficiaryRow> {
            private global::System.Data.DataColumn columnblnPensions;
            private global::System.Data.DataColumn columnstrBeneficiary;
            private global::System.Data.DataColumn columnstrAddress1;
            private global::System.Data.DataColumn columnstrAddress2;
            private global::System.Data.DataColumn columnstrAddress3;
            private global::System.Data.DataColumn columnstrAddress4;
            private global::System.Data.DataColumn columnstrPostcode;
            private global::System.Data.DataColumn columnstrPhoneNumber;
            private global::System.Data.DataColumn columnstrEmail;
            private global::System.Data.DataColumn columnblnDefaultRecord;
            private global::System.Data.DataColumn columnstrNOWScheme;
            private global::System.Data.DataColumn columnstrNOWSchemeCategory;
            private global::System.Data.DataColumn columnstrNOWPayPointCode;
            private global::System.Data.DataColumn columnstrNOWEmployerIdentifier;
            private global::System.Data.DataColumn columnstrNOWSchemeIndicator;
            private global::System.Data.DataColumn columnstrNESTEmployerRef;
            private global::System.Data.DataColumn columnlngWPKBeneficiary;
            private global::System.Data.DataColumn columnlngPKBeneficiary;

            public vwPortalBeneficiaryDataTable() {
                this.TableName = "vwPortalBeneficiary";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn blnPensionsColumn { get { return this.columnblnPensions; } }
            public global::System.Data.DataColumn strBeneficiaryColumn { get { return this.columnstrBeneficiary; } }
            public global::System.Data.DataColumn strAddress1Column { get { return this.columnstrAddress1; } }
            public global::System.Data.DataColumn strAddress2Column { get { return this.columnstrAddress2; } }
            public global::System.Data.DataColumn strAddress3Column { get { return this.columnstrAddress3; } }
            public global::System.Data.DataColumn strAddress4Column { get { return this.columnstrAddress4; } }
            public global::System.Data.DataColumn strPostcodeColumn { get { return this.columnstrPostcode; } }
            public global::System.Data.DataColumn strPhoneNumberColumn { get { return this.columnstrPhoneNumber; } }
            public global::System.Data.DataColumn strEmailColumn { get { return this.columnstrEmail; } }
            public global::System.Data.DataColumn blnDefaultRecordColumn { get { return this.columnblnDefaultRecord; } }
            public global::System.Data.DataColumn strNOWSchemeColumn { get { return this.columnstrNOWScheme; } }
            public global::System.Data.DataColumn strNOWSchemeCategoryColumn { get { return this.columnstrNOWSchemeCategory; } }
            public global::System.Data.DataColumn strNOWPayPointCodeColumn { get { return this.columnstrNOWPayPointCode; } }
            public global::System.Data.DataColumn strNOWEmployerIdentifierColumn { get { return this.columnstrNOWEmployerIdentifier; } }
            public global::System.Data.DataColumn strNOWSchemeIndicatorColumn { get { return this.columnstrNOWSchemeIndicator; } }
            public global::System.Data.DataColumn strNESTEmployerRefColumn { get { return this.columnstrNESTEmployerRef; } }
            public global::System.Data.DataColumn lngWPKBeneficiaryColumn { get { return this.columnlngWPKBeneficiary; } }
            public global::System.Data.DataColumn lngPKBeneficiaryColumn { get { return this.columnlngPKBeneficiary; } }

            public int Count { get { return this.Rows.Count; } }

            public vwPortalBeneficiaryRow this[int index] { get { return ((vwPortalBeneficiaryRow)(this.Rows[index])); } }

            public void AddvwPortalBeneficiaryRow(vwPortalBeneficiaryRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwPortalBeneficiaryDataTable cln = ((vwPortalBeneficiaryDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwPortalBeneficiaryDataTable(); }

            internal void InitVars() {
                this.columnblnPensions = base.Columns["blnPensions"];
                this.columnstrBeneficiary = base.Columns["strBeneficiary"];
                this.columnstrAddress1 = base.Columns["strAddress1"];
                this.columnstrAddress2 = base.Columns["strAddress2"];
                this.columnstrAddress3 = base.Columns["strAddress3"];
                this.columnstrAddress4 = base.Columns["strAddress4"];
                this.columnstrPostcode = base.Columns["strPostcode"];
                this.columnstrPhoneNumber = base.Columns["strPhoneNumber"];
                this.columnstrEmail = base.Columns["strEmail"];
                this.columnblnDefaultRecord = base.Columns["blnDefaultRecord"];
                this.columnstrNOWScheme = base.Columns["strNOWScheme"];
                this.columnstrNOWSchemeCategory = base.Columns["strNOWSchemeCategory"];
                this.columnstrNOWPayPointCode = base.Columns["strNOWPayPointCode"];
                this.columnstrNOWEmployerIdentifier = base.Columns["strNOWEmployerIdentifier"];
                this.columnstrNOWSchemeIndicator = base.Columns["strNOWSchemeIndicator"];
                this.columnstrNESTEmployerRef = base.Columns["strNESTEmployerRef"];
                this.columnlngWPKBeneficiary = base.Columns["lngWPKBeneficiary"];
                this.columnlngPKBeneficiary = base.Columns["lngPKBeneficiary"];
            }

            private void InitClass() {
                this.columnblnPensions = new global::System.Data.DataColumn("blnPensions", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnPensions);
                this.columnstrBeneficiary = new global::System.Data.DataColumn("strBeneficiary", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBeneficiary);
                this.columnstrAddress1 = new global::System.Data.DataColumn("strAddress1", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAddress1);
                this.columnstrAddress2 = new global::System.Data.DataColumn("strAddress2", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAddress2);
                this.columnstrAddress3 = new global::System.Data.DataColumn("strAddress3", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAddress3);
                this.columnstrAddress4 = new global::System.Data.DataColumn("strAddress4", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAddress4);
                this.columnstrPostcode = new global::System.Data.DataColumn("strPostcode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPostcode);
                this.columnstrPhoneNumber = new global::System.Data.DataColumn("strPhoneNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPhoneNumber);
                this.columnstrEmail = new global::System.Data.DataColumn("strEmail", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmail);
                this.columnblnDefaultRecord = new global::System.Data.DataColumn("blnDefaultRecord", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnDefaultRecord);
                this.columnstrNOWScheme = new global::System.Data.DataColumn("strNOWScheme", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrNOWScheme);
                this.columnstrNOWSchemeCategory = new global::System.Data.DataColumn("strNOWSchemeCategory", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrNOWSchemeCategory);
                this.columnstrNOWPayPointCode = new global::System.Data.DataColumn("strNOWPayPointCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrNOWPayPointCode);
                this.columnstrNOWEmployerIdentifier = new global::System.Data.DataColumn("strNOWEmployerIdentifier", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrNOWEmployerIdentifier);
                this.columnstrNOWSchemeIndicator = new global::System.Data.DataColumn("strNOWSchemeIndicator", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrNOWSchemeIndicator);
                this.columnstrNESTEmployerRef = new global::System.Data.DataColumn("strNESTEmployerRef", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrNESTEmployerRef);
                this.columnlngWPKBeneficiary = new global::System.Data.DataColumn("lngWPKBeneficiary", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngWPKBeneficiary);
                this.columnlngPKBeneficiary = new global::System.Data.DataColumn("lngPKBeneficiary", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKBeneficiary);
            }

            public vwPortalBeneficiaryRow NewvwPortalBeneficiaryRow() { return ((vwPortalBeneficiaryRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwPortalBeneficiaryRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwPortalBeneficiaryRow); }
        }

        public partial class vwPortalBeneficiaryRow : global::System.Data.DataRow {
            private vwPortalBeneficiaryDataTable tablevwPortalBeneficiary;

            internal vwPortalBeneficiaryRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwPortalBeneficiary = ((vwPortalBeneficiaryDataTable)(this.Table)); }

            public bool blnPensions {
                get {
                    try { return ((bool)(this[this.tablevwPortalBeneficiary.blnPensionsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPensions' in table 'vwPortalBeneficiary' is DBNull.", e); }
                }
                set { this[this.tablevwPortalBeneficiary.blnPensionsColumn] = value; }
            }

            public string strBeneficiary {
                get {
                    try { return ((string)(this[this.tablevwPortalBeneficiary.strBeneficiaryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBeneficiary' in table 'vwPortalBeneficiary' is DBNull.", e); }
                }
                set { this[this.tablevwPortalBeneficiary.strBeneficiaryColumn] = value; }
            }

            public string strAddress1 {
                get {
                    try { return ((string)(this[this.tablevwPortalBeneficiary.strAddress1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress1' in table 'vwPortalBeneficiary' is DBNull.", e); }
                }
                set { this[this.tablevwPortalBeneficiary.strAddress1Column] = value; }
            }

            public string strAddress2 {
                get {
                    try { return ((string)(this[this.tablevwPortalBeneficiary.strAddress2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress2' in table 'vwPortalBeneficiary' is DBNull.", e); }
                }
                set { this[this.tablevwPortalBeneficiary.strAddress2Column] = value; }
            }

            public string strAddress3 {
                get {
                    try { return ((string)(this[this.tablevwPortalBeneficiary.strAddress3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress3' in table 'vwPortalBeneficiary' is DBNull.", e); }
                }
                set { this[this.tablevwPortalBeneficiary.strAddress3Column] = value; }
            }

            public string strAddress4 {
                get {
                    try { return ((string)(this[this.tablevwPortalBeneficiary.strAddress4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress4' in table 'vwPortalBeneficiary' is DBNull.", e); }
                }
                set { this[this.tablevwPortalBeneficiary.strAddress4Column] = value; }
            }

            public string strPostcode {
                get {
                    try { return ((string)(this[this.tablevwPortalBeneficiary.strPostcodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPostcode' in table 'vwPortalBeneficiary' is DBNull.", e); }
                }
                set { this[this.tablevwPortalBeneficiary.strPostcodeColumn] = value; }
            }

            public string strPhoneNumber {
                get {
                    try { return ((string)(this[this.tablevwPortalBeneficiary.strPhoneNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPhoneNumber' in table 'vwPortalBeneficiary' is DBNull.", e); }
                }
                set { this[this.tablevwPortalBeneficiary.strPhoneNumberColumn] = value; }
            }

            public string strEmail {
                get {
                    try { return ((string)(this[this.tablevwPortalBeneficiary.strEmailColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmail' in table 'vwPortalBeneficiary' is DBNull.", e); }
                }
                set { this[this.tablevwPortalBeneficiary.strEmailColumn] = value; }
            }

            public bool blnDefaultRecord {
                get {
                    try { return ((bool)(this[this.tablevwPortalBeneficiary.blnDefaultRecordColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnDefaultRecord' in table 'vwPortalBeneficiary' is DBNull.", e); }
                }
                set { this[this.tablevwPortalBeneficiary.blnDefaultRecordColumn] = value; }
            }

            public string strNOWScheme {
                get {
                    try { return ((string)(this[this.tablevwPortalBeneficiary.strNOWSchemeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNOWScheme' in table 'vwPortalBeneficiary' is DBNull.", e); }
                }
                set { this[this.tablevwPortalBeneficiary.strNOWSchemeColumn] = value; }
            }

            public string strNOWSchemeCategory {
                get {
                    try { return ((string)(this[this.tablevwPortalBeneficiary.strNOWSchemeCategoryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNOWSchemeCategory' in table 'vwPortalBeneficiary' is DBNull.", e); }
                }
                set { this[this.tablevwPortalBeneficiary.strNOWSchemeCategoryColumn] = value; }
            }

            public string strNOWPayPointCode {
                get {
                    try { return ((string)(this[this.tablevwPortalBeneficiary.strNOWPayPointCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNOWPayPointCode' in table 'vwPortalBeneficiary' is DBNull.", e); }
                }
                set { this[this.tablevwPortalBeneficiary.strNOWPayPointCodeColumn] = value; }
            }

            public string strNOWEmployerIdentifier {
                get {
                    try { return ((string)(this[this.tablevwPortalBeneficiary.strNOWEmployerIdentifierColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNOWEmployerIdentifier' in table 'vwPortalBeneficiary' is DBNull.", e); }
                }
                set { this[this.tablevwPortalBeneficiary.strNOWEmployerIdentifierColumn] = value; }
            }

            public string strNOWSchemeIndicator {
                get {
                    try { return ((string)(this[this.tablevwPortalBeneficiary.strNOWSchemeIndicatorColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNOWSchemeIndicator' in table 'vwPortalBeneficiary' is DBNull.", e); }
                }
                set { this[this.tablevwPortalBeneficiary.strNOWSchemeIndicatorColumn] = value; }
            }

            public string strNESTEmployerRef {
                get {
                    try { return ((string)(this[this.tablevwPortalBeneficiary.strNESTEmployerRefColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNESTEmployerRef' in table 'vwPortalBeneficiary' is DBNull.", e); }
                }
                set { this[this.tablevwPortalBeneficiary.strNESTEmployerRefColumn] = value; }
            }

            public int lngWPKBeneficiary {
                get {
                    try { return ((int)(this[this.tablevwPortalBeneficiary.lngWPKBeneficiaryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWPKBeneficiary' in table 'vwPortalBeneficiary' is DBNull.", e); }
                }
                set { this[this.tablevwPortalBeneficiary.lngWPKBeneficiaryColumn] = value; }
            }

            public int lngPKBeneficiary {
                get {
                    try { return ((int)(this[this.tablevwPortalBeneficiary.lngPKBeneficiaryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKBeneficiary' in table 'vwPortalBeneficiary' is DBNull.", e); }
                }
                set { this[this.tablevwPortalBeneficiary.lngPKBeneficiaryColumn] = value; }
            }
        }
    }
}
