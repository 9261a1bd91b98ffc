// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxAutoEnrolmentLetters : global::System.Data.DataSet {
        private vwAutoEnrolmentLettersDataTable tablevwAutoEnrolmentLetters;

        public dstxAutoEnrolmentLetters() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwAutoEnrolmentLettersDataTable vwAutoEnrolmentLetters { get { return this.tablevwAutoEnrolmentLetters; } }

        public override global::System.Data.DataSet Clone() {
            dstxAutoEnrolmentLetters cln = ((dstxAutoEnrolmentLetters)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwAutoEnrolmentLetters = ((vwAutoEnrolmentLettersDataTable)(base.Tables["vwAutoEnrolmentLetters"]));
            if ((this.tablevwAutoEnrolmentLetters != null)) {
                this.tablevwAutoEnrolmentLetters.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxAutoEnrolmentLetters";
            this.tablevwAutoEnrolmentLetters = new vwAutoEnrolmentLettersDataTable();
            base.Tables.Add(this.tablevwAutoEnrolmentLetters);
        }

        public partial class vwAutoEnrolmentLettersDataTable {

            public vwAutoEnrolmentLettersDataTable() {
                this.TableName = "vwAutoEnrolmentLetters";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn strLetterColumn { get { return this.columnstrLetter; } }
            public global::System.Data.DataColumn strInsertColumn { get { return this.columnstrInsert; } }
            public global::System.Data.DataColumn strCompanyNameColumn { get { return this.columnstrCompanyName; } }
            public global::System.Data.DataColumn strCompanyAddress1Column { get { return this.columnstrCompanyAddress1; } }
            public global::System.Data.DataColumn strCompanyAddress2Column { get { return this.columnstrCompanyAddress2; } }
            public global::System.Data.DataColumn strCompanyAddress3Column { get { return this.columnstrCompanyAddress3; } }
            public global::System.Data.DataColumn strCompanyAddress4Column { get { return this.columnstrCompanyAddress4; } }
            public global::System.Data.DataColumn strCompanyPostcodeColumn { get { return this.columnstrCompanyPostcode; } }
            public global::System.Data.DataColumn strCompanyPhoneNumberColumn { get { return this.columnstrCompanyPhoneNumber; } }
            public global::System.Data.DataColumn strCompanyEmailColumn { get { return this.columnstrCompanyEmail; } }
            public global::System.Data.DataColumn strEmployeeTitleColumn { get { return this.columnstrEmployeeTitle; } }
            public global::System.Data.DataColumn strEmployeeStaffNoColumn { get { return this.columnstrEmployeeStaffNo; } }
            public global::System.Data.DataColumn strEmployeeSurnameColumn { get { return this.columnstrEmployeeSurname; } }
            public global::System.Data.DataColumn strEmployeeForenamesColumn { get { return this.columnstrEmployeeForenames; } }
            public global::System.Data.DataColumn strEmployeeEmailColumn { get { return this.columnstrEmployeeEmail; } }
            public global::System.Data.DataColumn strEmployeeAddress1Column { get { return this.columnstrEmployeeAddress1; } }
            public global::System.Data.DataColumn strEmployeeAddress2Column { get { return this.columnstrEmployeeAddress2; } }
            public global::System.Data.DataColumn strEmployeeAddress3Column { get { return this.columnstrEmployeeAddress3; } }
            public global::System.Data.DataColumn strEmployeeAddress4Column { get { return this.columnstrEmployeeAddress4; } }
            public global::System.Data.DataColumn strEmployeePostcodeColumn { get { return this.columnstrEmployeePostcode; } }
            public global::System.Data.DataColumn dtmPostponementDateColumn { get { return this.columndtmPostponementDate; } }
            public global::System.Data.DataColumn strEmployeePhoneNumberColumn { get { return this.columnstrEmployeePhoneNumber; } }
            public global::System.Data.DataColumn strBeneficiaryColumn { get { return this.columnstrBeneficiary; } }
            public global::System.Data.DataColumn lngPKContactPrimaryColumn { get { return this.columnlngPKContactPrimary; } }
            public global::System.Data.DataColumn strPrimaryContactTitleColumn { get { return this.columnstrPrimaryContactTitle; } }
            public global::System.Data.DataColumn strPrimaryContactForenamesColumn { get { return this.columnstrPrimaryContactForenames; } }
            public global::System.Data.DataColumn strPrimaryContactSurnameColumn { get { return this.columnstrPrimaryContactSurname; } }
            public global::System.Data.DataColumn strPrimaryContactAddress1Column { get { return this.columnstrPrimaryContactAddress1; } }
            public global::System.Data.DataColumn strPrimaryContactAddress2Column { get { return this.columnstrPrimaryContactAddress2; } }
            public global::System.Data.DataColumn strPrimaryContactAddress3Column { get { return this.columnstrPrimaryContactAddress3; } }
            public global::System.Data.DataColumn strPrimaryContactAddress4Column { get { return this.columnstrPrimaryContactAddress4; } }
            public global::System.Data.DataColumn strPrimaryContactPostCodeColumn { get { return this.columnstrPrimaryContactPostCode; } }
            public global::System.Data.DataColumn strPrimaryContactCountryColumn { get { return this.columnstrPrimaryContactCountry; } }
            public global::System.Data.DataColumn strPrimaryContactTelephoneNumberColumn { get { return this.columnstrPrimaryContactTelephoneNumber; } }
            public global::System.Data.DataColumn strPrimaryContactMobileColumn { get { return this.columnstrPrimaryContactMobile; } }
            public global::System.Data.DataColumn strPrimaryContactHomeEmailColumn { get { return this.columnstrPrimaryContactHomeEmail; } }
            public global::System.Data.DataColumn strPrimaryContactWorkEmailColumn { get { return this.columnstrPrimaryContactWorkEmail; } }
            public global::System.Data.DataColumn strAutoEnrolmentContactTitleColumn { get { return this.columnstrAutoEnrolmentContactTitle; } }
            public global::System.Data.DataColumn strAutoEnrolmentContactForenamesColumn { get { return this.columnstrAutoEnrolmentContactForenames; } }
            public global::System.Data.DataColumn strAutoEnrolmentContactSurnameColumn { get { return this.columnstrAutoEnrolmentContactSurname; } }
            public global::System.Data.DataColumn strAutoEnrolmentContactAddress1Column { get { return this.columnstrAutoEnrolmentContactAddress1; } }
            public global::System.Data.DataColumn strAutoEnrolmentContactAddress2Column { get { return this.columnstrAutoEnrolmentContactAddress2; } }
            public global::System.Data.DataColumn strAutoEnrolmentContactAddress3Column { get { return this.columnstrAutoEnrolmentContactAddress3; } }
            public global::System.Data.DataColumn strAutoEnrolmentContactAddress4Column { get { return this.columnstrAutoEnrolmentContactAddress4; } }
            public global::System.Data.DataColumn strAutoEnrolmentContactPostCodeColumn { get { return this.columnstrAutoEnrolmentContactPostCode; } }
            public global::System.Data.DataColumn strAutoEnrolmentContactCountryColumn { get { return this.columnstrAutoEnrolmentContactCountry; } }
            public global::System.Data.DataColumn strAutoEnrolmentContactTelephoneNumberColumn { get { return this.columnstrAutoEnrolmentContactTelephoneNumber; } }
            public global::System.Data.DataColumn strAutoEnrolmentContactMobileColumn { get { return this.columnstrAutoEnrolmentContactMobile; } }
            public global::System.Data.DataColumn strAutoEnrolmentContactHomeEmailColumn { get { return this.columnstrAutoEnrolmentContactHomeEmail; } }
            public global::System.Data.DataColumn strAutoEnrolmentContactWorkEmailColumn { get { return this.columnstrAutoEnrolmentContactWorkEmail; } }
            public global::System.Data.DataColumn strPayrollContactTitleColumn { get { return this.columnstrPayrollContactTitle; } }
            public global::System.Data.DataColumn strPayrollContactForenamesColumn { get { return this.columnstrPayrollContactForenames; } }
            public global::System.Data.DataColumn strPayrollContactSurnameColumn { get { return this.columnstrPayrollContactSurname; } }
            public global::System.Data.DataColumn strPayrollContactAddress1Column { get { return this.columnstrPayrollContactAddress1; } }
            public global::System.Data.DataColumn strPayrollContactAddress2Column { get { return this.columnstrPayrollContactAddress2; } }
            public global::System.Data.DataColumn strPayrollContactAddress3Column { get { return this.columnstrPayrollContactAddress3; } }
            public global::System.Data.DataColumn strPayrollContactAddress4Column { get { return this.columnstrPayrollContactAddress4; } }
            public global::System.Data.DataColumn strPayrollContactPostCodeColumn { get { return this.columnstrPayrollContactPostCode; } }
            public global::System.Data.DataColumn strPayrollContactCountryColumn { get { return this.columnstrPayrollContactCountry; } }
            public global::System.Data.DataColumn strPayrollContactTelephoneNumberColumn { get { return this.columnstrPayrollContactTelephoneNumber; } }
            public global::System.Data.DataColumn strPayrollContactMobileColumn { get { return this.columnstrPayrollContactMobile; } }
            public global::System.Data.DataColumn strPayrollContactHomeEmailColumn { get { return this.columnstrPayrollContactHomeEmail; } }
            public global::System.Data.DataColumn strPayrollContactWorkEmailColumn { get { return this.columnstrPayrollContactWorkEmail; } }
            public global::System.Data.DataColumn lngPKCompanyColumn { get { return this.columnlngPKCompany; } }
            public global::System.Data.DataColumn lngFKSectionColumn { get { return this.columnlngFKSection; } }
            public global::System.Data.DataColumn lngPKEmployeeColumn { get { return this.columnlngPKEmployee; } }
            public global::System.Data.DataColumn lngenmLetterStatusColumn { get { return this.columnlngenmLetterStatus; } }
            public global::System.Data.DataColumn dtmDutyStartColumn { get { return this.columndtmDutyStart; } }
            public global::System.Data.DataColumn dtmJoinDateColumn { get { return this.columndtmJoinDate; } }
            public global::System.Data.DataColumn lngPKAutoEnrolHistoryColumn { get { return this.columnlngPKAutoEnrolHistory; } }
            public global::System.Data.DataColumn dblEePercentColumn { get { return this.columndblEePercent; } }
            public global::System.Data.DataColumn dblErPercentColumn { get { return this.columndblErPercent; } }
            public global::System.Data.DataColumn strBureauForenameColumn { get { return this.columnstrBureauForename; } }
            public global::System.Data.DataColumn strBureauSurnameColumn { get { return this.columnstrBureauSurname; } }
            public global::System.Data.DataColumn strBureauEmailColumn { get { return this.columnstrBureauEmail; } }
            public global::System.Data.DataColumn strBureauTelephoneNumberColumn { get { return this.columnstrBureauTelephoneNumber; } }

            public int Count { get { return this.Rows.Count; } }

            public vwAutoEnrolmentLettersRow this[int index] { get { return ((vwAutoEnrolmentLettersRow)(this.Rows[index])); } }

            public event vwAutoEnrolmentLettersRowChangeEventHandler vwAutoEnrolmentLettersRowDeleted;

            public event vwAutoEnrolmentLettersRowChangeEventHandler vwAutoEnrolmentLettersRowChanging;

            public event vwAutoEnrolmentLettersRowChangeEventHandler vwAutoEnrolmentLettersRowChanged;

            public event vwAutoEnrolmentLettersRowChangeEventHandler vwAutoEnrolmentLettersRowDeleting;

            public void AddvwAutoEnrolmentLettersRow(vwAutoEnrolmentLettersRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwAutoEnrolmentLettersDataTable cln = ((vwAutoEnrolmentLettersDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwAutoEnrolmentLettersDataTable(); }
        }

        public partial class vwAutoEnrolmentLettersRow : global::System.Data.DataRow {
            private vwAutoEnrolmentLettersDataTable tablevwAutoEnrolmentLetters;

            internal vwAutoEnrolmentLettersRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwAutoEnrolmentLetters = ((vwAutoEnrolmentLettersDataTable)(this.Table)); }

            public string strLetter {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strLetterColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strLetter' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strLetterColumn] = value; }
            }

            public string strInsert {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strInsertColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strInsert' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strInsertColumn] = value; }
            }

            public string strCompanyName {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strCompanyNameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompanyName' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strCompanyNameColumn] = value; }
            }

            public string strCompanyAddress1 {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strCompanyAddress1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompanyAddress1' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strCompanyAddress1Column] = value; }
            }

            public string strCompanyAddress2 {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strCompanyAddress2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompanyAddress2' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strCompanyAddress2Column] = value; }
            }

            public string strCompanyAddress3 {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strCompanyAddress3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompanyAddress3' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strCompanyAddress3Column] = value; }
            }

            public string strCompanyAddress4 {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strCompanyAddress4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompanyAddress4' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strCompanyAddress4Column] = value; }
            }

            public string strCompanyPostcode {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strCompanyPostcodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompanyPostcode' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strCompanyPostcodeColumn] = value; }
            }

            public string strCompanyPhoneNumber {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strCompanyPhoneNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompanyPhoneNumber' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strCompanyPhoneNumberColumn] = value; }
            }

            public string strCompanyEmail {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strCompanyEmailColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strCompanyEmail' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strCompanyEmailColumn] = value; }
            }

            public string strEmployeeTitle {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strEmployeeTitleColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmployeeTitle' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strEmployeeTitleColumn] = value; }
            }

            public string strEmployeeStaffNo {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strEmployeeStaffNoColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmployeeStaffNo' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strEmployeeStaffNoColumn] = value; }
            }

            public string strEmployeeSurname {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strEmployeeSurnameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmployeeSurname' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strEmployeeSurnameColumn] = value; }
            }

            public string strEmployeeForenames {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strEmployeeForenamesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmployeeForenames' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strEmployeeForenamesColumn] = value; }
            }

            public string strEmployeeEmail {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strEmployeeEmailColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmployeeEmail' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strEmployeeEmailColumn] = value; }
            }

            public string strEmployeeAddress1 {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strEmployeeAddress1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmployeeAddress1' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strEmployeeAddress1Column] = value; }
            }

            public string strEmployeeAddress2 {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strEmployeeAddress2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmployeeAddress2' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strEmployeeAddress2Column] = value; }
            }

            public string strEmployeeAddress3 {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strEmployeeAddress3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmployeeAddress3' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strEmployeeAddress3Column] = value; }
            }

            public string strEmployeeAddress4 {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strEmployeeAddress4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmployeeAddress4' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strEmployeeAddress4Column] = value; }
            }

            public string strEmployeePostcode {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strEmployeePostcodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmployeePostcode' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strEmployeePostcodeColumn] = value; }
            }

            public global::System.DateTime dtmPostponementDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwAutoEnrolmentLetters.dtmPostponementDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmPostponementDate' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.dtmPostponementDateColumn] = value; }
            }

            public string strEmployeePhoneNumber {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strEmployeePhoneNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmployeePhoneNumber' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strEmployeePhoneNumberColumn] = value; }
            }

            public string strBeneficiary {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strBeneficiaryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBeneficiary' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strBeneficiaryColumn] = value; }
            }

            public int lngPKContactPrimary {
                get {
                    try { return ((int)(this[this.tablevwAutoEnrolmentLetters.lngPKContactPrimaryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKContactPrimary' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.lngPKContactPrimaryColumn] = value; }
            }

            public string strPrimaryContactTitle {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strPrimaryContactTitleColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPrimaryContactTitle' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strPrimaryContactTitleColumn] = value; }
            }

            public string strPrimaryContactForenames {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strPrimaryContactForenamesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPrimaryContactForenames' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strPrimaryContactForenamesColumn] = value; }
            }

            public string strPrimaryContactSurname {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strPrimaryContactSurnameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPrimaryContactSurname' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strPrimaryContactSurnameColumn] = value; }
            }

            public string strPrimaryContactAddress1 {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strPrimaryContactAddress1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPrimaryContactAddress1' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strPrimaryContactAddress1Column] = value; }
            }

            public string strPrimaryContactAddress2 {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strPrimaryContactAddress2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPrimaryContactAddress2' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strPrimaryContactAddress2Column] = value; }
            }

            public string strPrimaryContactAddress3 {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strPrimaryContactAddress3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPrimaryContactAddress3' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strPrimaryContactAddress3Column] = value; }
            }

            public string strPrimaryContactAddress4 {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strPrimaryContactAddress4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPrimaryContactAddress4' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strPrimaryContactAddress4Column] = value; }
            }

            public string strPrimaryContactPostCode {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strPrimaryContactPostCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPrimaryContactPostCode' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strPrimaryContactPostCodeColumn] = value; }
            }

            public string strPrimaryContactCountry {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strPrimaryContactCountryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPrimaryContactCountry' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strPrimaryContactCountryColumn] = value; }
            }

            public string strPrimaryContactTelephoneNumber {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strPrimaryContactTelephoneNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPrimaryContactTelephoneNumber' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strPrimaryContactTelephoneNumberColumn] = value; }
            }

            public string strPrimaryContactMobile {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strPrimaryContactMobileColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPrimaryContactMobile' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strPrimaryContactMobileColumn] = value; }
            }

            public string strPrimaryContactHomeEmail {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strPrimaryContactHomeEmailColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPrimaryContactHomeEmail' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strPrimaryContactHomeEmailColumn] = value; }
            }

            public string strPrimaryContactWorkEmail {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strPrimaryContactWorkEmailColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPrimaryContactWorkEmail' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strPrimaryContactWorkEmailColumn] = value; }
            }

            public string strAutoEnrolmentContactTitle {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strAutoEnrolmentContactTitleColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAutoEnrolmentContactTitle' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strAutoEnrolmentContactTitleColumn] = value; }
            }

            public string strAutoEnrolmentContactForenames {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strAutoEnrolmentContactForenamesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAutoEnrolmentContactForenames' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strAutoEnrolmentContactForenamesColumn] = value; }
            }

            public string strAutoEnrolmentContactSurname {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strAutoEnrolmentContactSurnameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAutoEnrolmentContactSurname' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strAutoEnrolmentContactSurnameColumn] = value; }
            }

            public string strAutoEnrolmentContactAddress1 {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strAutoEnrolmentContactAddress1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAutoEnrolmentContactAddress1' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strAutoEnrolmentContactAddress1Column] = value; }
            }

            public string strAutoEnrolmentContactAddress2 {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strAutoEnrolmentContactAddress2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAutoEnrolmentContactAddress2' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strAutoEnrolmentContactAddress2Column] = value; }
            }

            public string strAutoEnrolmentContactAddress3 {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strAutoEnrolmentContactAddress3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAutoEnrolmentContactAddress3' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strAutoEnrolmentContactAddress3Column] = value; }
            }

            public string strAutoEnrolmentContactAddress4 {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strAutoEnrolmentContactAddress4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAutoEnrolmentContactAddress4' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strAutoEnrolmentContactAddress4Column] = value; }
            }

            public string strAutoEnrolmentContactPostCode {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strAutoEnrolmentContactPostCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAutoEnrolmentContactPostCode' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strAutoEnrolmentContactPostCodeColumn] = value; }
            }

            public string strAutoEnrolmentContactCountry {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strAutoEnrolmentContactCountryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAutoEnrolmentContactCountry' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strAutoEnrolmentContactCountryColumn] = value; }
            }

            public string strAutoEnrolmentContactTelephoneNumber {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strAutoEnrolmentContactTelephoneNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAutoEnrolmentContactTelephoneNumber' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strAutoEnrolmentContactTelephoneNumberColumn] = value; }
            }

            public string strAutoEnrolmentContactMobile {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strAutoEnrolmentContactMobileColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAutoEnrolmentContactMobile' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strAutoEnrolmentContactMobileColumn] = value; }
            }

            public string strAutoEnrolmentContactHomeEmail {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strAutoEnrolmentContactHomeEmailColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAutoEnrolmentContactHomeEmail' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strAutoEnrolmentContactHomeEmailColumn] = value; }
            }

            public string strAutoEnrolmentContactWorkEmail {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strAutoEnrolmentContactWorkEmailColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAutoEnrolmentContactWorkEmail' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strAutoEnrolmentContactWorkEmailColumn] = value; }
            }

            public string strPayrollContactTitle {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strPayrollContactTitleColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPayrollContactTitle' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strPayrollContactTitleColumn] = value; }
            }

            public string strPayrollContactForenames {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strPayrollContactForenamesColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPayrollContactForenames' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strPayrollContactForenamesColumn] = value; }
            }

            public string strPayrollContactSurname {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strPayrollContactSurnameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPayrollContactSurname' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strPayrollContactSurnameColumn] = value; }
            }

            public string strPayrollContactAddress1 {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strPayrollContactAddress1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPayrollContactAddress1' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strPayrollContactAddress1Column] = value; }
            }

            public string strPayrollContactAddress2 {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strPayrollContactAddress2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPayrollContactAddress2' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strPayrollContactAddress2Column] = value; }
            }

            public string strPayrollContactAddress3 {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strPayrollContactAddress3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPayrollContactAddress3' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strPayrollContactAddress3Column] = value; }
            }

            public string strPayrollContactAddress4 {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strPayrollContactAddress4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPayrollContactAddress4' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strPayrollContactAddress4Column] = value; }
            }

            public string strPayrollContactPostCode {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strPayrollContactPostCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPayrollContactPostCode' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strPayrollContactPostCodeColumn] = value; }
            }

            public string strPayrollContactCountry {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strPayrollContactCountryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPayrollContactCountry' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strPayrollContactCountryColumn] = value; }
            }

            public string strPayrollContactTelephoneNumber {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strPayrollContactTelephoneNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPayrollContactTelephoneNumber' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strPayrollContactTelephoneNumberColumn] = value; }
            }

            public string strPayrollContactMobile {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strPayrollContactMobileColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPayrollContactMobile' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strPayrollContactMobileColumn] = value; }
            }

            public string strPayrollContactHomeEmail {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strPayrollContactHomeEmailColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPayrollContactHomeEmail' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strPayrollContactHomeEmailColumn] = value; }
            }

            public string strPayrollContactWorkEmail {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strPayrollContactWorkEmailColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strPayrollContactWorkEmail' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strPayrollContactWorkEmailColumn] = value; }
            }

            public int lngPKCompany {
                get {
                    try { return ((int)(this[this.tablevwAutoEnrolmentLetters.lngPKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKCompany' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.lngPKCompanyColumn] = value; }
            }

            public int lngFKSection {
                get {
                    try { return ((int)(this[this.tablevwAutoEnrolmentLetters.lngFKSectionColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKSection' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.lngFKSectionColumn] = value; }
            }

            public int lngPKEmployee {
                get {
                    try { return ((int)(this[this.tablevwAutoEnrolmentLetters.lngPKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKEmployee' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.lngPKEmployeeColumn] = value; }
            }

            public int lngenmLetterStatus {
                get {
                    try { return ((int)(this[this.tablevwAutoEnrolmentLetters.lngenmLetterStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmLetterStatus' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.lngenmLetterStatusColumn] = value; }
            }

            public global::System.DateTime dtmDutyStart {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwAutoEnrolmentLetters.dtmDutyStartColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDutyStart' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.dtmDutyStartColumn] = value; }
            }

            public global::System.DateTime dtmJoinDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tablevwAutoEnrolmentLetters.dtmJoinDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmJoinDate' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.dtmJoinDateColumn] = value; }
            }

            public int lngPKAutoEnrolHistory {
                get {
                    try { return ((int)(this[this.tablevwAutoEnrolmentLetters.lngPKAutoEnrolHistoryColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKAutoEnrolHistory' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.lngPKAutoEnrolHistoryColumn] = value; }
            }

            public double dblEePercent {
                get {
                    try { return ((double)(this[this.tablevwAutoEnrolmentLetters.dblEePercentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblEePercent' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.dblEePercentColumn] = value; }
            }

            public double dblErPercent {
                get {
                    try { return ((double)(this[this.tablevwAutoEnrolmentLetters.dblErPercentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblErPercent' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.dblErPercentColumn] = value; }
            }

            public string strBureauForename {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strBureauForenameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBureauForename' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strBureauForenameColumn] = value; }
            }

            public string strBureauSurname {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strBureauSurnameColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBureauSurname' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strBureauSurnameColumn] = value; }
            }

            public string strBureauEmail {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strBureauEmailColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBureauEmail' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strBureauEmailColumn] = value; }
            }

            public string strBureauTelephoneNumber {
                get {
                    try { return ((string)(this[this.tablevwAutoEnrolmentLetters.strBureauTelephoneNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBureauTelephoneNumber' in table 'vwAutoEnrolmentLetters' is DBNull.", e); }
                }
                set { this[this.tablevwAutoEnrolmentLetters.strBureauTelephoneNumberColumn] = value; }
            }
        }

        public delegate void vwAutoEnrolmentLettersRowChangeEventHandler(object sender, vwAutoEnrolmentLettersRowChangeEvent e);

        public class vwAutoEnrolmentLettersRowChangeEvent : global::System.EventArgs {
            private vwAutoEnrolmentLettersRow eventRow;
            private global::System.Data.DataRowAction eventAction;

            public vwAutoEnrolmentLettersRowChangeEvent(vwAutoEnrolmentLettersRow row, global::System.Data.DataRowAction action) { this.eventRow = row; this.eventAction = action; }

            public vwAutoEnrolmentLettersRow Row { get { return this.eventRow; } }

            public global::System.Data.DataRowAction Action { get { return this.eventAction; } }
        }
    }
}
