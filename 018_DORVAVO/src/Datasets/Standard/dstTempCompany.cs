// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstTempCompany : global::System.Data.DataSet {
        private tblTempCompanyDataTable tabletblTempCompany;

        public dstTempCompany() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblTempCompanyDataTable tblTempCompany { get { return this.tabletblTempCompany; } }

        public override global::System.Data.DataSet Clone() {
            dstTempCompany cln = ((dstTempCompany)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblTempCompany = ((tblTempCompanyDataTable)(base.Tables["tblTempCompany"]));
            if ((this.tabletblTempCompany != null)) {
                this.tabletblTempCompany.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstTempCompany";
            this.tabletblTempCompany = new tblTempCompanyDataTable();
            base.Tables.Add(this.tabletblTempCompany);
        }

        public partial class tblTempCompanyDataTable : global::System.Data.TypedTableBase<tblTempCompanyRow> {
            private global::System.Data.DataColumn columnlngPKTempCompany;
            private global::System.Data.DataColumn columnstrClientNumber;
            private global::System.Data.DataColumn columnstrCompanyName;
            private global::System.Data.DataColumn columnstrAddress1;
            private global::System.Data.DataColumn columnstrAddress2;
            private global::System.Data.DataColumn columnstrAddress3;
            private global::System.Data.DataColumn columnstrAddress4;
            private global::System.Data.DataColumn columnstrPostcode;
            private global::System.Data.DataColumn columnstrCountry;
            private global::System.Data.DataColumn columnstrPhoneNumber;
            private global::System.Data.DataColumn columnstrTaxRef;
            private global::System.Data.DataColumn columnstrTaxDistrict;
            private global::System.Data.DataColumn columnstrTaxDistrictName;
            private global::System.Data.DataColumn columnlngNICMethod;
            private global::System.Data.DataColumn columnstrBankName;
            private global::System.Data.DataColumn columnstrBankSortCode;
            private global::System.Data.DataColumn columnstrBankBranch;
            private global::System.Data.DataColumn columnstrBankAccountNo;
            private global::System.Data.DataColumn columnstrBankAccountName;
            private global::System.Data.DataColumn columnstrBuildingSocietyRollNo;
            private global::System.Data.DataColumn columnstrSection;
            private global::System.Data.DataColumn columnstrUserDefinedLable1;
            private global::System.Data.DataColumn columnstrECON;
            private global::System.Data.DataColumn columnstrECONSuffix;
            private global::System.Data.DataColumn columnstrAccountsOfficeRef;
            private global::System.Data.DataColumn columnstrCoTaxUTR;
            private global::System.Data.DataColumn columnlngStatusEnum;
            private global::System.Data.DataColumn columndtmDateProcessed;
            private global::System.Data.DataColumn columnstrError;
            private global::System.Data.DataColumn columnstrFBIUserID;
            private global::System.Data.DataColumn columnstrFBIPassword;

            public tblTempCompanyDataTable() {
                this.TableName = "tblTempCompany";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKTempCompanyColumn { get { return this.columnlngPKTempCompany; } }
            public global::System.Data.DataColumn strClientNumberColumn { get { return this.columnstrClientNumber; } }
            public global::System.Data.DataColumn strCompanyNameColumn { get { return this.columnstrCompanyName; } }
            public global::System.Data.DataColumn strAddress1Column { get { return this.columnstrAddress1; } }
            public global::System.Data.DataColumn strAddress2Column { get { return this.columnstrAddress2; } }
            public global::System.Data.DataColumn strAddress3Column { get { return this.columnstrAddress3; } }
            public global::System.Data.DataColumn strAddress4Column { get { return this.columnstrAddress4; } }
            public global::System.Data.DataColumn strPostcodeColumn { get { return this.columnstrPostcode; } }
            public global::System.Data.DataColumn strCountryColumn { get { return this.columnstrCountry; } }
            public global::System.Data.DataColumn strPhoneNumberColumn { get { return this.columnstrPhoneNumber; } }
            public global::System.Data.DataColumn strTaxRefColumn { get { return this.columnstrTaxRef; } }
            public global::System.Data.DataColumn strTaxDistrictColumn { get { return this.columnstrTaxDistrict; } }
            public global::System.Data.DataColumn strTaxDistrictNameColumn { get { return this.columnstrTaxDistrictName; } }
            public global::System.Data.DataColumn lngNICMethodColumn { get { return this.columnlngNICMethod; } }
            public global::System.Data.DataColumn strBankNameColumn { get { return this.columnstrBankName; } }
            public global::System.Data.DataColumn strBankSortCodeColumn { get { return this.columnstrBankSortCode; } }
            public global::System.Data.DataColumn strBankBranchColumn { get { return this.columnstrBankBranch; } }
            public global::System.Data.DataColumn strBankAccountNoColumn { get { return this.columnstrBankAccountNo; } }
            public global::System.Data.DataColumn strBankAccountNameColumn { get { return this.columnstrBankAccountName; } }
            public global::System.Data.DataColumn strBuildingSocietyRollNoColumn { get { return this.columnstrBuildingSocietyRollNo; } }
            public global::System.Data.DataColumn strSectionColumn { get { return this.columnstrSection; } }
            public global::System.Data.DataColumn strUserDefinedLable1Column { get { return this.columnstrUserDefinedLable1; } }
            public global::System.Data.DataColumn strECONColumn { get { return this.columnstrECON; } }
            public global::System.Data.DataColumn strECONSuffixColumn { get { return this.columnstrECONSuffix; } }
            public global::System.Data.DataColumn strAccountsOfficeRefColumn { get { return this.columnstrAccountsOfficeRef; } }
            public global::System.Data.DataColumn strCoTaxUTRColumn { get { return this.columnstrCoTaxUTR; } }
            public global::System.Data.DataColumn lngStatusEnumColumn { get { return this.columnlngStatusEnum; } }
            public global::System.Data.DataColumn dtmDateProcessedColumn { get { return this.columndtmDateProcessed; } }
            public global::System.Data.DataColumn strErrorColumn { get { return this.columnstrError; } }
            public global::System.Data.DataColumn strFBIUserIDColumn { get { return this.columnstrFBIUserID; } }
            public global::System.Data.DataColumn strFBIPasswordColumn { get { return this.columnstrFBIPassword; } }

            public int Count { get { return this.Rows.Count; } }

            public tblTempCompanyRow this[int index] { get { return ((tblTempCompanyRow)(this.Rows[index])); } }

            public void AddtblTempCompanyRow(tblTempCompanyRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblTempCompanyDataTable cln = ((tblTempCompanyDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblTempCompanyDataTable(); }

            internal void InitVars() {
                this.columnlngPKTempCompany = base.Columns["lngPKTempCompany"];
                this.columnstrClientNumber = base.Columns["strClientNumber"];
                this.columnstrCompanyName = base.Columns["strCompanyName"];
                this.columnstrAddress1 = base.Columns["strAddress1"];
                this.columnstrAddress2 = base.Columns["strAddress2"];
                this.columnstrAddress3 = base.Columns["strAddress3"];
                this.columnstrAddress4 = base.Columns["strAddress4"];
                this.columnstrPostcode = base.Columns["strPostcode"];
                this.columnstrCountry = base.Columns["strCountry"];
                this.columnstrPhoneNumber = base.Columns["strPhoneNumber"];
                this.columnstrTaxRef = base.Columns["strTaxRef"];
                this.columnstrTaxDistrict = base.Columns["strTaxDistrict"];
                this.columnstrTaxDistrictName = base.Columns["strTaxDistrictName"];
                this.columnlngNICMethod = base.Columns["lngNICMethod"];
                this.columnstrBankName = base.Columns["strBankName"];
                this.columnstrBankSortCode = base.Columns["strBankSortCode"];
                this.columnstrBankBranch = base.Columns["strBankBranch"];
                this.columnstrBankAccountNo = base.Columns["strBankAccountNo"];
                this.columnstrBankAccountName = base.Columns["strBankAccountName"];
                this.columnstrBuildingSocietyRollNo = base.Columns["strBuildingSocietyRollNo"];
                this.columnstrSection = base.Columns["strSection"];
                this.columnstrUserDefinedLable1 = base.Columns["strUserDefinedLable1"];
                this.columnstrECON = base.Columns["strECON"];
                this.columnstrECONSuffix = base.Columns["strECONSuffix"];
                this.columnstrAccountsOfficeRef = base.Columns["strAccountsOfficeRef"];
                this.columnstrCoTaxUTR = base.Columns["strCoTaxUTR"];
                this.columnlngStatusEnum = base.Columns["lngStatusEnum"];
                this.columndtmDateProcessed = base.Columns["dtmDateProcessed"];
                this.columnstrError = base.Columns["strError"];
                this.columnstrFBIUserID = base.Columns["strFBIUserID"];
                this.columnstrFBIPassword = base.Columns["strFBIPassword"];
            }

            private void InitClass() {
                this.columnlngPKTempCompany = new global::System.Data.DataColumn("lngPKTempCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKTempCompany);
                this.columnstrClientNumber = new global::System.Data.DataColumn("strClientNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrClientNumber);
                this.columnstrCompanyName = new global::System.Data.DataColumn("strCompanyName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompanyName);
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
                this.columnstrCountry = new global::System.Data.DataColumn("strCountry", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCountry);
                this.columnstrPhoneNumber = new global::System.Data.DataColumn("strPhoneNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPhoneNumber);
                this.columnstrTaxRef = new global::System.Data.DataColumn("strTaxRef", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrTaxRef);
                this.columnstrTaxDistrict = new global::System.Data.DataColumn("strTaxDistrict", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrTaxDistrict);
                this.columnstrTaxDistrictName = new global::System.Data.DataColumn("strTaxDistrictName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrTaxDistrictName);
                this.columnlngNICMethod = new global::System.Data.DataColumn("lngNICMethod", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngNICMethod);
                this.columnstrBankName = new global::System.Data.DataColumn("strBankName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBankName);
                this.columnstrBankSortCode = new global::System.Data.DataColumn("strBankSortCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBankSortCode);
                this.columnstrBankBranch = new global::System.Data.DataColumn("strBankBranch", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBankBranch);
                this.columnstrBankAccountNo = new global::System.Data.DataColumn("strBankAccountNo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBankAccountNo);
                this.columnstrBankAccountName = new global::System.Data.DataColumn("strBankAccountName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBankAccountName);
                this.columnstrBuildingSocietyRollNo = new global::System.Data.DataColumn("strBuildingSocietyRollNo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBuildingSocietyRollNo);
                this.columnstrSection = new global::System.Data.DataColumn("strSection", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSection);
                this.columnstrUserDefinedLable1 = new global::System.Data.DataColumn("strUserDefinedLable1", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrUserDefinedLable1);
                this.columnstrECON = new global::System.Data.DataColumn("strECON", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrECON);
                this.columnstrECONSuffix = new global::System.Data.DataColumn("strECONSuffix", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrECONSuffix);
                this.columnstrAccountsOfficeRef = new global::System.Data.DataColumn("strAccountsOfficeRef", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAccountsOfficeRef);
                this.columnstrCoTaxUTR = new global::System.Data.DataColumn("strCoTaxUTR", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCoTaxUTR);
                this.columnlngStatusEnum = new global::System.Data.DataColumn("lngStatusEnum", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngStatusEnum);
                this.columndtmDateProcessed = new global::System.Data.DataColumn("dtmDateProcessed", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmDateProcessed);
                this.columnstrError = new global::System.Data.DataColumn("strError", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrError);
                this.columnstrFBIUserID = new global::System.Data.DataColumn("strFBIUserID", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrFBIUserID);
                this.columnstrFBIPassword = new global::System.Data.DataColumn("strFBIPassword", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrFBIPassword);
            }

            public tblTempCompanyRow NewtblTempCompanyRow() { return ((tblTempCompanyRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblTempCompanyRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblTempCompanyRow); }
        }

        public partial class tblTempCompanyRow : global::System.Data.DataRow {
            private tblTempCompanyDataTable tabletblTempCompany;

            internal tblTempCompanyRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblTempCompany = ((tblTempCompanyDataTable)(this.Table)); }

            public int lngPKTempCompany {
                get {
                    try { return ((int)(this[this.tabletblTempCompany.lngPKTempCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKTempCompany' in table 'tblTempCompany' is DBNull.", e); }
                }
                set { this[this.tabletblTempCompany.lngPKTempCompanyColumn] = value; }
            }

            public string strClientNumber {
                get {
                    try { return ((string)(this[this.tabletblTempCompany.strClientNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strClientNumber' in table 'tblTempCompany' is DBNull.", e); }
                }
                set { this[this.tabletblTempCompany.strClientNumberColumn] = value; }
            }

            public string strCompanyName {
                get {
                    try { return ((string)(this[this.tabletblTempCompany.strCompanyNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompanyName' in table 'tblTempCompany' is DBNull.", e); }
                }
                set { this[this.tabletblTempCompany.strCompanyNameColumn] = value; }
            }

            public string strAddress1 {
                get {
                    try { return ((string)(this[this.tabletblTempCompany.strAddress1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress1' in table 'tblTempCompany' is DBNull.", e); }
                }
                set { this[this.tabletblTempCompany.strAddress1Column] = value; }
            }

            public string strAddress2 {
                get {
                    try { return ((string)(this[this.tabletblTempCompany.strAddress2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress2' in table 'tblTempCompany' is DBNull.", e); }
                }
                set { this[this.tabletblTempCompany.strAddress2Column] = value; }
            }

            public string strAddress3 {
                get {
                    try { return ((string)(this[this.tabletblTempCompany.strAddress3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress3' in table 'tblTempCompany' is DBNull.", e); }
                }
                set { this[this.tabletblTempCompany.strAddress3Column] = value; }
            }

            public string strAddress4 {
                get {
                    try { return ((string)(this[this.tabletblTempCompany.strAddress4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAddress4' in table 'tblTempCompany' is DBNull.", e); }
                }
                set { this[this.tabletblTempCompany.strAddress4Column] = value; }
            }

            public string strPostcode {
                get {
                    try { return ((string)(this[this.tabletblTempCompany.strPostcodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPostcode' in table 'tblTempCompany' is DBNull.", e); }
                }
                set { this[this.tabletblTempCompany.strPostcodeColumn] = value; }
            }

            public string strCountry {
                get {
                    try { return ((string)(this[this.tabletblTempCompany.strCountryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCountry' in table 'tblTempCompany' is DBNull.", e); }
                }
                set { this[this.tabletblTempCompany.strCountryColumn] = value; }
            }

            public string strPhoneNumber {
                get {
                    try { return ((string)(this[this.tabletblTempCompany.strPhoneNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPhoneNumber' in table 'tblTempCompany' is DBNull.", e); }
                }
                set { this[this.tabletblTempCompany.strPhoneNumberColumn] = value; }
            }

            public string strTaxRef {
                get {
                    try { return ((string)(this[this.tabletblTempCompany.strTaxRefColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strTaxRef' in table 'tblTempCompany' is DBNull.", e); }
                }
                set { this[this.tabletblTempCompany.strTaxRefColumn] = value; }
            }

            public string strTaxDistrict {
                get {
                    try { return ((string)(this[this.tabletblTempCompany.strTaxDistrictColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strTaxDistrict' in table 'tblTempCompany' is DBNull.", e); }
                }
                set { this[this.tabletblTempCompany.strTaxDistrictColumn] = value; }
            }

            public string strTaxDistrictName {
                get {
                    try { return ((string)(this[this.tabletblTempCompany.strTaxDistrictNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strTaxDistrictName' in table 'tblTempCompany' is DBNull.", e); }
                }
                set { this[this.tabletblTempCompany.strTaxDistrictNameColumn] = value; }
            }

            public int lngNICMethod {
                get {
                    try { return ((int)(this[this.tabletblTempCompany.lngNICMethodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngNICMethod' in table 'tblTempCompany' is DBNull.", e); }
                }
                set { this[this.tabletblTempCompany.lngNICMethodColumn] = value; }
            }

            public string strBankName {
                get {
                    try { return ((string)(this[this.tabletblTempCompany.strBankNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBankName' in table 'tblTempCompany' is DBNull.", e); }
                }
                set { this[this.tabletblTempCompany.strBankNameColumn] = value; }
            }

            public string strBankSortCode {
                get {
                    try { return ((string)(this[this.tabletblTempCompany.strBankSortCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBankSortCode' in table 'tblTempCompany' is DBNull.", e); }
                }
                set { this[this.tabletblTempCompany.strBankSortCodeColumn] = value; }
            }

            public string strBankBranch {
                get {
                    try { return ((string)(this[this.tabletblTempCompany.strBankBranchColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBankBranch' in table 'tblTempCompany' is DBNull.", e); }
                }
                set { this[this.tabletblTempCompany.strBankBranchColumn] = value; }
            }

            public string strBankAccountNo {
                get {
                    try { return ((string)(this[this.tabletblTempCompany.strBankAccountNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBankAccountNo' in table 'tblTempCompany' is DBNull.", e); }
                }
                set { this[this.tabletblTempCompany.strBankAccountNoColumn] = value; }
            }

            public string strBankAccountName {
                get {
                    try { return ((string)(this[this.tabletblTempCompany.strBankAccountNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBankAccountName' in table 'tblTempCompany' is DBNull.", e); }
                }
                set { this[this.tabletblTempCompany.strBankAccountNameColumn] = value; }
            }

            public string strBuildingSocietyRollNo {
                get {
                    try { return ((string)(this[this.tabletblTempCompany.strBuildingSocietyRollNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBuildingSocietyRollNo' in table 'tblTempCompany' is DBNull.", e); }
                }
                set { this[this.tabletblTempCompany.strBuildingSocietyRollNoColumn] = value; }
            }

            public string strSection {
                get {
                    try { return ((string)(this[this.tabletblTempCompany.strSectionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSection' in table 'tblTempCompany' is DBNull.", e); }
                }
                set { this[this.tabletblTempCompany.strSectionColumn] = value; }
            }

            public string strUserDefinedLable1 {
                get {
                    try { return ((string)(this[this.tabletblTempCompany.strUserDefinedLable1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strUserDefinedLable1' in table 'tblTempCompany' is DBNull.", e); }
                }
                set { this[this.tabletblTempCompany.strUserDefinedLable1Column] = value; }
            }

            public string strECON {
                get {
                    try { return ((string)(this[this.tabletblTempCompany.strECONColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strECON' in table 'tblTempCompany' is DBNull.", e); }
                }
                set { this[this.tabletblTempCompany.strECONColumn] = value; }
            }

            public string strECONSuffix {
                get {
                    try { return ((string)(this[this.tabletblTempCompany.strECONSuffixColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strECONSuffix' in table 'tblTempCompany' is DBNull.", e); }
                }
                set { this[this.tabletblTempCompany.strECONSuffixColumn] = value; }
            }

            public string strAccountsOfficeRef {
                get {
                    try { return ((string)(this[this.tabletblTempCompany.strAccountsOfficeRefColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAccountsOfficeRef' in table 'tblTempCompany' is DBNull.", e); }
                }
                set { this[this.tabletblTempCompany.strAccountsOfficeRefColumn] = value; }
            }

            public string strCoTaxUTR {
                get {
                    try { return ((string)(this[this.tabletblTempCompany.strCoTaxUTRColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCoTaxUTR' in table 'tblTempCompany' is DBNull.", e); }
                }
                set { this[this.tabletblTempCompany.strCoTaxUTRColumn] = value; }
            }

            public int lngStatusEnum {
                get {
                    try { return ((int)(this[this.tabletblTempCompany.lngStatusEnumColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngStatusEnum' in table 'tblTempCompany' is DBNull.", e); }
                }
                set { this[this.tabletblTempCompany.lngStatusEnumColumn] = value; }
            }

            public global::System.DateTime dtmDateProcessed {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblTempCompany.dtmDateProcessedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDateProcessed' in table 'tblTempCompany' is DBNull.", e); }
                }
                set { this[this.tabletblTempCompany.dtmDateProcessedColumn] = value; }
            }

            public string strError {
                get {
                    try { return ((string)(this[this.tabletblTempCompany.strErrorColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strError' in table 'tblTempCompany' is DBNull.", e); }
                }
                set { this[this.tabletblTempCompany.strErrorColumn] = value; }
            }

            public string strFBIUserID {
                get {
                    try { return ((string)(this[this.tabletblTempCompany.strFBIUserIDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strFBIUserID' in table 'tblTempCompany' is DBNull.", e); }
                }
                set { this[this.tabletblTempCompany.strFBIUserIDColumn] = value; }
            }

            public string strFBIPassword {
                get {
                    try { return ((string)(this[this.tabletblTempCompany.strFBIPasswordColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strFBIPassword' in table 'tblTempCompany' is DBNull.", e); }
                }
                set { this[this.tabletblTempCompany.strFBIPasswordColumn] = value; }
            }
        }
    }
}
