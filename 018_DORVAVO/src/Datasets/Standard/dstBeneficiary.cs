// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstBeneficiary : global::System.Data.DataSet {
        private tblBeneficiaryDataTable tabletblBeneficiary;

        public dstBeneficiary() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblBeneficiaryDataTable tblBeneficiary { get { return this.tabletblBeneficiary; } }

        public override global::System.Data.DataSet Clone() {
            dstBeneficiary cln = ((dstBeneficiary)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblBeneficiary = ((tblBeneficiaryDataTable)(base.Tables["tblBeneficiary"]));
            if ((this.tabletblBeneficiary != null)) {
                this.tabletblBeneficiary.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstBeneficiary";
            this.tabletblBeneficiary = new tblBeneficiaryDataTable();
            base.Tables.Add(this.tabletblBeneficiary);
        }

        public partial class tblBeneficiaryDataTable : global::System.Data.TypedTableBase<tblBeneficiaryRow> {
            private global::System.Data.DataColumn columnlngPKBeneficiary;
            private global::System.Data.DataColumn columnlngFKBankAccount;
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
            private global::System.Data.DataColumn columnlngFKBeneficiaryType;
            private global::System.Data.DataColumn columnlngWPKBeneficiary;
            private global::System.Data.DataColumn columnlngenmPortalRowStatus;
            private global::System.Data.DataColumn columnblnLocked;

            public tblBeneficiaryDataTable() {
                this.TableName = "tblBeneficiary";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKBeneficiaryColumn { get { return this.columnlngPKBeneficiary; } }
            public global::System.Data.DataColumn lngFKBankAccountColumn { get { return this.columnlngFKBankAccount; } }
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
            public global::System.Data.DataColumn lngFKBeneficiaryTypeColumn { get { return this.columnlngFKBeneficiaryType; } }
            public global::System.Data.DataColumn lngWPKBeneficiaryColumn { get { return this.columnlngWPKBeneficiary; } }
            public global::System.Data.DataColumn lngenmPortalRowStatusColumn { get { return this.columnlngenmPortalRowStatus; } }
            public global::System.Data.DataColumn blnLockedColumn { get { return this.columnblnLocked; } }

            public int Count { get { return this.Rows.Count; } }

            public tblBeneficiaryRow this[int index] { get { return ((tblBeneficiaryRow)(this.Rows[index])); } }

            public void AddtblBeneficiaryRow(tblBeneficiaryRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblBeneficiaryDataTable cln = ((tblBeneficiaryDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblBeneficiaryDataTable(); }

            internal void InitVars() {
                this.columnlngPKBeneficiary = base.Columns["lngPKBeneficiary"];
                this.columnlngFKBankAccount = base.Columns["lngFKBankAccount"];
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
                this.columnlngFKBeneficiaryType = base.Columns["lngFKBeneficiaryType"];
                this.columnlngWPKBeneficiary = base.Columns["lngWPKBeneficiary"];
                this.columnlngenmPortalRowStatus = base.Columns["lngenmPortalRowStatus"];
                this.columnblnLocked = base.Columns["blnLocked"];
            }

            private void InitClass() {
                this.columnlngPKBeneficiary = new global::System.Data.DataColumn("lngPKBeneficiary", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKBeneficiary);
                this.columnlngFKBankAccount = new global::System.Data.DataColumn("lngFKBankAccount", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKBankAccount);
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
                this.columnlngFKBeneficiaryType = new global::System.Data.DataColumn("lngFKBeneficiaryType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKBeneficiaryType);
                this.columnlngWPKBeneficiary = new global::System.Data.DataColumn("lngWPKBeneficiary", typeof(long), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngWPKBeneficiary);
                this.columnlngenmPortalRowStatus = new global::System.Data.DataColumn("lngenmPortalRowStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmPortalRowStatus);
                this.columnblnLocked = new global::System.Data.DataColumn("blnLocked", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnLocked);
            }

            public tblBeneficiaryRow NewtblBeneficiaryRow() { return ((tblBeneficiaryRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblBeneficiaryRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblBeneficiaryRow); }
        }

        public partial class tblBeneficiaryRow : global::System.Data.DataRow {
            private tblBeneficiaryDataTable tabletblBeneficiary;

            internal tblBeneficiaryRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblBeneficiary = ((tblBeneficiaryDataTable)(this.Table)); }

            public int lngPKBeneficiary {
                get {
                    try { return ((int)(this[this.tabletblBeneficiary.lngPKBeneficiaryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKBeneficiary' in table 'tblBeneficiary' is DBNull.", e); }
                }
                set { this[this.tabletblBeneficiary.lngPKBeneficiaryColumn] = value; }
            }

            public int lngFKBankAccount {
                get {
                    try { return ((int)(this[this.tabletblBeneficiary.lngFKBankAccountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKBankAccount' in table 'tblBeneficiary' is DBNull.", e); }
                }
                set { this[this.tabletblBeneficiary.lngFKBankAccountColumn] = value; }
            }

            public bool blnPensions {
                get {
                    try { return ((bool)(this[this.tabletblBeneficiary.blnPensionsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPensions' in table 'tblBeneficiary' is DBNull.", e); }
                }
                set { this[this.tabletblBeneficiary.blnPensionsColumn] = value; }
            }

            public string strBeneficiary {
                get {
                    try { return ((string)(this[this.tabletblBeneficiary.strBeneficiaryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBeneficiary' in table 'tblBeneficiary' is DBNull.", e); }
                }
                set { this[this.tabletblBeneficiary.strBeneficiaryColumn] = value; }
            }

            public string strAddress1 {
                get {
                    try { return ((string)(this[this.tabletblBeneficiary.strAddress1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress1' in table 'tblBeneficiary' is DBNull.", e); }
                }
                set { this[this.tabletblBeneficiary.strAddress1Column] = value; }
            }

            public string strAddress2 {
                get {
                    try { return ((string)(this[this.tabletblBeneficiary.strAddress2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress2' in table 'tblBeneficiary' is DBNull.", e); }
                }
                set { this[this.tabletblBeneficiary.strAddress2Column] = value; }
            }

            public string strAddress3 {
                get {
                    try { return ((string)(this[this.tabletblBeneficiary.strAddress3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress3' in table 'tblBeneficiary' is DBNull.", e); }
                }
                set { this[this.tabletblBeneficiary.strAddress3Column] = value; }
            }

            public string strAddress4 {
                get {
                    try { return ((string)(this[this.tabletblBeneficiary.strAddress4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress4' in table 'tblBeneficiary' is DBNull.", e); }
                }
                set { this[this.tabletblBeneficiary.strAddress4Column] = value; }
            }

            public string strPostcode {
                get {
                    try { return ((string)(this[this.tabletblBeneficiary.strPostcodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPostcode' in table 'tblBeneficiary' is DBNull.", e); }
                }
                set { this[this.tabletblBeneficiary.strPostcodeColumn] = value; }
            }

            public string strPhoneNumber {
                get {
                    try { return ((string)(this[this.tabletblBeneficiary.strPhoneNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPhoneNumber' in table 'tblBeneficiary' is DBNull.", e); }
                }
                set { this[this.tabletblBeneficiary.strPhoneNumberColumn] = value; }
            }

            public string strEmail {
                get {
                    try { return ((string)(this[this.tabletblBeneficiary.strEmailColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmail' in table 'tblBeneficiary' is DBNull.", e); }
                }
                set { this[this.tabletblBeneficiary.strEmailColumn] = value; }
            }

            public bool blnDefaultRecord {
                get {
                    try { return ((bool)(this[this.tabletblBeneficiary.blnDefaultRecordColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnDefaultRecord' in table 'tblBeneficiary' is DBNull.", e); }
                }
                set { this[this.tabletblBeneficiary.blnDefaultRecordColumn] = value; }
            }

            public string strNOWScheme {
                get {
                    try { return ((string)(this[this.tabletblBeneficiary.strNOWSchemeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNOWScheme' in table 'tblBeneficiary' is DBNull.", e); }
                }
                set { this[this.tabletblBeneficiary.strNOWSchemeColumn] = value; }
            }

            public string strNOWSchemeCategory {
                get {
                    try { return ((string)(this[this.tabletblBeneficiary.strNOWSchemeCategoryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNOWSchemeCategory' in table 'tblBeneficiary' is DBNull.", e); }
                }
                set { this[this.tabletblBeneficiary.strNOWSchemeCategoryColumn] = value; }
            }

            public string strNOWPayPointCode {
                get {
                    try { return ((string)(this[this.tabletblBeneficiary.strNOWPayPointCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNOWPayPointCode' in table 'tblBeneficiary' is DBNull.", e); }
                }
                set { this[this.tabletblBeneficiary.strNOWPayPointCodeColumn] = value; }
            }

            public string strNOWEmployerIdentifier {
                get {
                    try { return ((string)(this[this.tabletblBeneficiary.strNOWEmployerIdentifierColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNOWEmployerIdentifier' in table 'tblBeneficiary' is DBNull.", e); }
                }
                set { this[this.tabletblBeneficiary.strNOWEmployerIdentifierColumn] = value; }
            }

            public string strNOWSchemeIndicator {
                get {
                    try { return ((string)(this[this.tabletblBeneficiary.strNOWSchemeIndicatorColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNOWSchemeIndicator' in table 'tblBeneficiary' is DBNull.", e); }
                }
                set { this[this.tabletblBeneficiary.strNOWSchemeIndicatorColumn] = value; }
            }

            public string strNESTEmployerRef {
                get {
                    try { return ((string)(this[this.tabletblBeneficiary.strNESTEmployerRefColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNESTEmployerRef' in table 'tblBeneficiary' is DBNull.", e); }
                }
                set { this[this.tabletblBeneficiary.strNESTEmployerRefColumn] = value; }
            }

            public int lngFKBeneficiaryType {
                get {
                    try { return ((int)(this[this.tabletblBeneficiary.lngFKBeneficiaryTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKBeneficiaryType' in table 'tblBeneficiary' is DBNull.", e); }
                }
                set { this[this.tabletblBeneficiary.lngFKBeneficiaryTypeColumn] = value; }
            }

            public long lngWPKBeneficiary {
                get {
                    try { return ((long)(this[this.tabletblBeneficiary.lngWPKBeneficiaryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngWPKBeneficiary' in table 'tblBeneficiary' is DBNull.", e); }
                }
                set { this[this.tabletblBeneficiary.lngWPKBeneficiaryColumn] = value; }
            }

            public int lngenmPortalRowStatus {
                get {
                    try { return ((int)(this[this.tabletblBeneficiary.lngenmPortalRowStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmPortalRowStatus' in table 'tblBeneficiary' is DBNull.", e); }
                }
                set { this[this.tabletblBeneficiary.lngenmPortalRowStatusColumn] = value; }
            }

            public bool blnLocked {
                get {
                    try { return ((bool)(this[this.tabletblBeneficiary.blnLockedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnLocked' in table 'tblBeneficiary' is DBNull.", e); }
                }
                set { this[this.tabletblBeneficiary.blnLockedColumn] = value; }
            }
        }
    }
}
