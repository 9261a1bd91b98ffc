// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstNotifications : global::System.Data.DataSet {
        private tblNotificationsDataTable tabletblNotifications;

        public dstNotifications() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblNotificationsDataTable tblNotifications { get { return this.tabletblNotifications; } }

        public override global::System.Data.DataSet Clone() {
            dstNotifications cln = ((dstNotifications)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblNotifications = ((tblNotificationsDataTable)(base.Tables["tblNotifications"]));
            if ((this.tabletblNotifications != null)) {
                this.tabletblNotifications.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstNotifications";
            this.tabletblNotifications = new tblNotificationsDataTable();
            base.Tables.Add(this.tabletblNotifications);
        }

        public partial class tblNotificationsDataTable : global::System.Data.TypedTableBase<tblNotificationsRow> {
            private global::System.Data.DataColumn columnlngPKNotifications;
            private global::System.Data.DataColumn columnlngFKCompany;
            private global::System.Data.DataColumn columndatIssueDate;
            private global::System.Data.DataColumn columndatReceivedDate;
            private global::System.Data.DataColumn columnstrTaxYearEnd;
            private global::System.Data.DataColumn columnlngFormType;
            private global::System.Data.DataColumn columnlngSequenceNumber;
            private global::System.Data.DataColumn columnstrHeaderText;
            private global::System.Data.DataColumn columnstrEmployerRef;
            private global::System.Data.DataColumn columnstrName1;
            private global::System.Data.DataColumn columnstrName2;
            private global::System.Data.DataColumn columnXMLFile;
            private global::System.Data.DataColumn columnstrAORef;
            private global::System.Data.DataColumn columnstrNotificationText;
            private global::System.Data.DataColumn columnstrLiabilityType1;
            private global::System.Data.DataColumn columnstrLiabilityType2;
            private global::System.Data.DataColumn columnstrLiabilityType3;
            private global::System.Data.DataColumn columndatDateDue;
            private global::System.Data.DataColumn columnstrFirstTaxYear;
            private global::System.Data.DataColumn columnstrSecondTaxYear;
            private global::System.Data.DataColumn columnstrBusinessName1;
            private global::System.Data.DataColumn columnstrBusinessName2;
            private global::System.Data.DataColumn columndblIncentiveAmount;
            private global::System.Data.DataColumn columnstrIncentiveAmountCurrency;
            private global::System.Data.DataColumn columnblnProcessed;

            public tblNotificationsDataTable() {
                this.TableName = "tblNotifications";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKNotificationsColumn { get { return this.columnlngPKNotifications; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn datIssueDateColumn { get { return this.columndatIssueDate; } }
            public global::System.Data.DataColumn datReceivedDateColumn { get { return this.columndatReceivedDate; } }
            public global::System.Data.DataColumn strTaxYearEndColumn { get { return this.columnstrTaxYearEnd; } }
            public global::System.Data.DataColumn lngFormTypeColumn { get { return this.columnlngFormType; } }
            public global::System.Data.DataColumn lngSequenceNumberColumn { get { return this.columnlngSequenceNumber; } }
            public global::System.Data.DataColumn strHeaderTextColumn { get { return this.columnstrHeaderText; } }
            public global::System.Data.DataColumn strEmployerRefColumn { get { return this.columnstrEmployerRef; } }
            public global::System.Data.DataColumn strName1Column { get { return this.columnstrName1; } }
            public global::System.Data.DataColumn strName2Column { get { return this.columnstrName2; } }
            public global::System.Data.DataColumn XMLFileColumn { get { return this.columnXMLFile; } }
            public global::System.Data.DataColumn strAORefColumn { get { return this.columnstrAORef; } }
            public global::System.Data.DataColumn strNotificationTextColumn { get { return this.columnstrNotificationText; } }
            public global::System.Data.DataColumn strLiabilityType1Column { get { return this.columnstrLiabilityType1; } }
            public global::System.Data.DataColumn strLiabilityType2Column { get { return this.columnstrLiabilityType2; } }
            public global::System.Data.DataColumn strLiabilityType3Column { get { return this.columnstrLiabilityType3; } }
            public global::System.Data.DataColumn datDateDueColumn { get { return this.columndatDateDue; } }
            public global::System.Data.DataColumn strFirstTaxYearColumn { get { return this.columnstrFirstTaxYear; } }
            public global::System.Data.DataColumn strSecondTaxYearColumn { get { return this.columnstrSecondTaxYear; } }
            public global::System.Data.DataColumn strBusinessName1Column { get { return this.columnstrBusinessName1; } }
            public global::System.Data.DataColumn strBusinessName2Column { get { return this.columnstrBusinessName2; } }
            public global::System.Data.DataColumn dblIncentiveAmountColumn { get { return this.columndblIncentiveAmount; } }
            public global::System.Data.DataColumn strIncentiveAmountCurrencyColumn { get { return this.columnstrIncentiveAmountCurrency; } }
            public global::System.Data.DataColumn blnProcessedColumn { get { return this.columnblnProcessed; } }

            public int Count { get { return this.Rows.Count; } }

            public tblNotificationsRow this[int index] { get { return ((tblNotificationsRow)(this.Rows[index])); } }

            public void AddtblNotificationsRow(tblNotificationsRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblNotificationsDataTable cln = ((tblNotificationsDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblNotificationsDataTable(); }

            internal void InitVars() {
                this.columnlngPKNotifications = base.Columns["lngPKNotifications"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columndatIssueDate = base.Columns["datIssueDate"];
                this.columndatReceivedDate = base.Columns["datReceivedDate"];
                this.columnstrTaxYearEnd = base.Columns["strTaxYearEnd"];
                this.columnlngFormType = base.Columns["lngFormType"];
                this.columnlngSequenceNumber = base.Columns["lngSequenceNumber"];
                this.columnstrHeaderText = base.Columns["strHeaderText"];
                this.columnstrEmployerRef = base.Columns["strEmployerRef"];
                this.columnstrName1 = base.Columns["strName1"];
                this.columnstrName2 = base.Columns["strName2"];
                this.columnXMLFile = base.Columns["XMLFile"];
                this.columnstrAORef = base.Columns["strAORef"];
                this.columnstrNotificationText = base.Columns["strNotificationText"];
                this.columnstrLiabilityType1 = base.Columns["strLiabilityType1"];
                this.columnstrLiabilityType2 = base.Columns["strLiabilityType2"];
                this.columnstrLiabilityType3 = base.Columns["strLiabilityType3"];
                this.columndatDateDue = base.Columns["datDateDue"];
                this.columnstrFirstTaxYear = base.Columns["strFirstTaxYear"];
                this.columnstrSecondTaxYear = base.Columns["strSecondTaxYear"];
                this.columnstrBusinessName1 = base.Columns["strBusinessName1"];
                this.columnstrBusinessName2 = base.Columns["strBusinessName2"];
                this.columndblIncentiveAmount = base.Columns["dblIncentiveAmount"];
                this.columnstrIncentiveAmountCurrency = base.Columns["strIncentiveAmountCurrency"];
                this.columnblnProcessed = base.Columns["blnProcessed"];
            }

            private void InitClass() {
                this.columnlngPKNotifications = new global::System.Data.DataColumn("lngPKNotifications", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKNotifications);
                this.columnlngFKCompany = new global::System.Data.DataColumn("lngFKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCompany);
                this.columndatIssueDate = new global::System.Data.DataColumn("datIssueDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndatIssueDate);
                this.columndatReceivedDate = new global::System.Data.DataColumn("datReceivedDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndatReceivedDate);
                this.columnstrTaxYearEnd = new global::System.Data.DataColumn("strTaxYearEnd", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrTaxYearEnd);
                this.columnlngFormType = new global::System.Data.DataColumn("lngFormType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFormType);
                this.columnlngSequenceNumber = new global::System.Data.DataColumn("lngSequenceNumber", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngSequenceNumber);
                this.columnstrHeaderText = new global::System.Data.DataColumn("strHeaderText", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrHeaderText);
                this.columnstrEmployerRef = new global::System.Data.DataColumn("strEmployerRef", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmployerRef);
                this.columnstrName1 = new global::System.Data.DataColumn("strName1", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrName1);
                this.columnstrName2 = new global::System.Data.DataColumn("strName2", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrName2);
                this.columnXMLFile = new global::System.Data.DataColumn("XMLFile", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnXMLFile);
                this.columnstrAORef = new global::System.Data.DataColumn("strAORef", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAORef);
                this.columnstrNotificationText = new global::System.Data.DataColumn("strNotificationText", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrNotificationText);
                this.columnstrLiabilityType1 = new global::System.Data.DataColumn("strLiabilityType1", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrLiabilityType1);
                this.columnstrLiabilityType2 = new global::System.Data.DataColumn("strLiabilityType2", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrLiabilityType2);
                this.columnstrLiabilityType3 = new global::System.Data.DataColumn("strLiabilityType3", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrLiabilityType3);
                this.columndatDateDue = new global::System.Data.DataColumn("datDateDue", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndatDateDue);
                this.columnstrFirstTaxYear = new global::System.Data.DataColumn("strFirstTaxYear", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrFirstTaxYear);
                this.columnstrSecondTaxYear = new global::System.Data.DataColumn("strSecondTaxYear", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrSecondTaxYear);
                this.columnstrBusinessName1 = new global::System.Data.DataColumn("strBusinessName1", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBusinessName1);
                this.columnstrBusinessName2 = new global::System.Data.DataColumn("strBusinessName2", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBusinessName2);
                this.columndblIncentiveAmount = new global::System.Data.DataColumn("dblIncentiveAmount", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblIncentiveAmount);
                this.columnstrIncentiveAmountCurrency = new global::System.Data.DataColumn("strIncentiveAmountCurrency", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrIncentiveAmountCurrency);
                this.columnblnProcessed = new global::System.Data.DataColumn("blnProcessed", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnProcessed);
            }

            public tblNotificationsRow NewtblNotificationsRow() { return ((tblNotificationsRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblNotificationsRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblNotificationsRow); }
        }

        public partial class tblNotificationsRow : global::System.Data.DataRow {
            private tblNotificationsDataTable tabletblNotifications;

            internal tblNotificationsRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblNotifications = ((tblNotificationsDataTable)(this.Table)); }

            public int lngPKNotifications {
                get {
                    try { return ((int)(this[this.tabletblNotifications.lngPKNotificationsColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKNotifications' in table 'tblNotifications' is DBNull.", e); }
                }
                set { this[this.tabletblNotifications.lngPKNotificationsColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblNotifications.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblNotifications' is DBNull.", e); }
                }
                set { this[this.tabletblNotifications.lngFKCompanyColumn] = value; }
            }

            public global::System.DateTime datIssueDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblNotifications.datIssueDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'datIssueDate' in table 'tblNotifications' is DBNull.", e); }
                }
                set { this[this.tabletblNotifications.datIssueDateColumn] = value; }
            }

            public global::System.DateTime datReceivedDate {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblNotifications.datReceivedDateColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'datReceivedDate' in table 'tblNotifications' is DBNull.", e); }
                }
                set { this[this.tabletblNotifications.datReceivedDateColumn] = value; }
            }

            public string strTaxYearEnd {
                get {
                    try { return ((string)(this[this.tabletblNotifications.strTaxYearEndColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strTaxYearEnd' in table 'tblNotifications' is DBNull.", e); }
                }
                set { this[this.tabletblNotifications.strTaxYearEndColumn] = value; }
            }

            public int lngFormType {
                get {
                    try { return ((int)(this[this.tabletblNotifications.lngFormTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFormType' in table 'tblNotifications' is DBNull.", e); }
                }
                set { this[this.tabletblNotifications.lngFormTypeColumn] = value; }
            }

            public int lngSequenceNumber {
                get {
                    try { return ((int)(this[this.tabletblNotifications.lngSequenceNumberColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngSequenceNumber' in table 'tblNotifications' is DBNull.", e); }
                }
                set { this[this.tabletblNotifications.lngSequenceNumberColumn] = value; }
            }

            public string strHeaderText {
                get {
                    try { return ((string)(this[this.tabletblNotifications.strHeaderTextColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strHeaderText' in table 'tblNotifications' is DBNull.", e); }
                }
                set { this[this.tabletblNotifications.strHeaderTextColumn] = value; }
            }

            public string strEmployerRef {
                get {
                    try { return ((string)(this[this.tabletblNotifications.strEmployerRefColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEmployerRef' in table 'tblNotifications' is DBNull.", e); }
                }
                set { this[this.tabletblNotifications.strEmployerRefColumn] = value; }
            }

            public string strName1 {
                get {
                    try { return ((string)(this[this.tabletblNotifications.strName1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strName1' in table 'tblNotifications' is DBNull.", e); }
                }
                set { this[this.tabletblNotifications.strName1Column] = value; }
            }

            public string strName2 {
                get {
                    try { return ((string)(this[this.tabletblNotifications.strName2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strName2' in table 'tblNotifications' is DBNull.", e); }
                }
                set { this[this.tabletblNotifications.strName2Column] = value; }
            }

            public string XMLFile {
                get {
                    try { return ((string)(this[this.tabletblNotifications.XMLFileColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'XMLFile' in table 'tblNotifications' is DBNull.", e); }
                }
                set { this[this.tabletblNotifications.XMLFileColumn] = value; }
            }

            public string strAORef {
                get {
                    try { return ((string)(this[this.tabletblNotifications.strAORefColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strAORef' in table 'tblNotifications' is DBNull.", e); }
                }
                set { this[this.tabletblNotifications.strAORefColumn] = value; }
            }

            public string strNotificationText {
                get {
                    try { return ((string)(this[this.tabletblNotifications.strNotificationTextColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNotificationText' in table 'tblNotifications' is DBNull.", e); }
                }
                set { this[this.tabletblNotifications.strNotificationTextColumn] = value; }
            }

            public string strLiabilityType1 {
                get {
                    try { return ((string)(this[this.tabletblNotifications.strLiabilityType1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strLiabilityType1' in table 'tblNotifications' is DBNull.", e); }
                }
                set { this[this.tabletblNotifications.strLiabilityType1Column] = value; }
            }

            public string strLiabilityType2 {
                get {
                    try { return ((string)(this[this.tabletblNotifications.strLiabilityType2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strLiabilityType2' in table 'tblNotifications' is DBNull.", e); }
                }
                set { this[this.tabletblNotifications.strLiabilityType2Column] = value; }
            }

            public string strLiabilityType3 {
                get {
                    try { return ((string)(this[this.tabletblNotifications.strLiabilityType3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strLiabilityType3' in table 'tblNotifications' is DBNull.", e); }
                }
                set { this[this.tabletblNotifications.strLiabilityType3Column] = value; }
            }

            public global::System.DateTime datDateDue {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblNotifications.datDateDueColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'datDateDue' in table 'tblNotifications' is DBNull.", e); }
                }
                set { this[this.tabletblNotifications.datDateDueColumn] = value; }
            }

            public string strFirstTaxYear {
                get {
                    try { return ((string)(this[this.tabletblNotifications.strFirstTaxYearColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strFirstTaxYear' in table 'tblNotifications' is DBNull.", e); }
                }
                set { this[this.tabletblNotifications.strFirstTaxYearColumn] = value; }
            }

            public string strSecondTaxYear {
                get {
                    try { return ((string)(this[this.tabletblNotifications.strSecondTaxYearColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSecondTaxYear' in table 'tblNotifications' is DBNull.", e); }
                }
                set { this[this.tabletblNotifications.strSecondTaxYearColumn] = value; }
            }

            public string strBusinessName1 {
                get {
                    try { return ((string)(this[this.tabletblNotifications.strBusinessName1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBusinessName1' in table 'tblNotifications' is DBNull.", e); }
                }
                set { this[this.tabletblNotifications.strBusinessName1Column] = value; }
            }

            public string strBusinessName2 {
                get {
                    try { return ((string)(this[this.tabletblNotifications.strBusinessName2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strBusinessName2' in table 'tblNotifications' is DBNull.", e); }
                }
                set { this[this.tabletblNotifications.strBusinessName2Column] = value; }
            }

            public double dblIncentiveAmount {
                get {
                    try { return ((double)(this[this.tabletblNotifications.dblIncentiveAmountColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblIncentiveAmount' in table 'tblNotifications' is DBNull.", e); }
                }
                set { this[this.tabletblNotifications.dblIncentiveAmountColumn] = value; }
            }

            public string strIncentiveAmountCurrency {
                get {
                    try { return ((string)(this[this.tabletblNotifications.strIncentiveAmountCurrencyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strIncentiveAmountCurrency' in table 'tblNotifications' is DBNull.", e); }
                }
                set { this[this.tabletblNotifications.strIncentiveAmountCurrencyColumn] = value; }
            }

            public bool blnProcessed {
                get {
                    try { return ((bool)(this[this.tabletblNotifications.blnProcessedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnProcessed' in table 'tblNotifications' is DBNull.", e); }
                }
                set { this[this.tabletblNotifications.blnProcessedColumn] = value; }
            }
        }
    }
}
