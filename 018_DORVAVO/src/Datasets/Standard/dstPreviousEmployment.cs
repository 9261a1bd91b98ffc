// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstPreviousEmployment : global::System.Data.DataSet {
        private tblPreviousEmploymentDataTable tabletblPreviousEmployment;

        public dstPreviousEmployment() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblPreviousEmploymentDataTable tblPreviousEmployment { get { return this.tabletblPreviousEmployment; } }

        public override global::System.Data.DataSet Clone() {
            dstPreviousEmployment cln = ((dstPreviousEmployment)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblPreviousEmployment = ((tblPreviousEmploymentDataTable)(base.Tables["tblPreviousEmployment"]));
            if ((this.tabletblPreviousEmployment != null)) {
                this.tabletblPreviousEmployment.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstPreviousEmployment";
            this.tabletblPreviousEmployment = new tblPreviousEmploymentDataTable();
            base.Tables.Add(this.tabletblPreviousEmployment);
        }

        public partial class tblPreviousEmploymentDataTable : global::System.Data.TypedTableBase<tblPreviousEmploymentRow> {
            private global::System.Data.DataColumn columnlngPKPreviousEmployment;
            private global::System.Data.DataColumn columnlngFKEmployee;
            private global::System.Data.DataColumn columnlngFKTaxDistrict;
            private global::System.Data.DataColumn columndtmDateLeft;
            private global::System.Data.DataColumn columnstrTaxCode;
            private global::System.Data.DataColumn columnblnCumulativeTaxBasis;
            private global::System.Data.DataColumn columnblnStudentLoan;
            private global::System.Data.DataColumn columnstrP453CorrelationID;
            private global::System.Data.DataColumn columnstrP453Status;
            private global::System.Data.DataColumn columnblnPrinted;
            private global::System.Data.DataColumn columnstrTaxRef;
            private global::System.Data.DataColumn columnstrEOYP45Part3Error;
            private global::System.Data.DataColumn columnlngLastPayPeriod;
            private global::System.Data.DataColumn columnblnWeekly;
            private global::System.Data.DataColumn columndblP11Tax;
            private global::System.Data.DataColumn columnblnNoPayUntilApril;
            private global::System.Data.DataColumn columndblP45Tax;
            private global::System.Data.DataColumn columndblP45GP;

            public tblPreviousEmploymentDataTable() {
                this.TableName = "tblPreviousEmployment";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPreviousEmploymentColumn { get { return this.columnlngPKPreviousEmployment; } }
            public global::System.Data.DataColumn lngFKEmployeeColumn { get { return this.columnlngFKEmployee; } }
            public global::System.Data.DataColumn lngFKTaxDistrictColumn { get { return this.columnlngFKTaxDistrict; } }
            public global::System.Data.DataColumn dtmDateLeftColumn { get { return this.columndtmDateLeft; } }
            public global::System.Data.DataColumn strTaxCodeColumn { get { return this.columnstrTaxCode; } }
            public global::System.Data.DataColumn blnCumulativeTaxBasisColumn { get { return this.columnblnCumulativeTaxBasis; } }
            public global::System.Data.DataColumn blnStudentLoanColumn { get { return this.columnblnStudentLoan; } }
            public global::System.Data.DataColumn strP453CorrelationIDColumn { get { return this.columnstrP453CorrelationID; } }
            public global::System.Data.DataColumn strP453StatusColumn { get { return this.columnstrP453Status; } }
            public global::System.Data.DataColumn blnPrintedColumn { get { return this.columnblnPrinted; } }
            public global::System.Data.DataColumn strTaxRefColumn { get { return this.columnstrTaxRef; } }
            public global::System.Data.DataColumn strEOYP45Part3ErrorColumn { get { return this.columnstrEOYP45Part3Error; } }
            public global::System.Data.DataColumn lngLastPayPeriodColumn { get { return this.columnlngLastPayPeriod; } }
            public global::System.Data.DataColumn blnWeeklyColumn { get { return this.columnblnWeekly; } }
            public global::System.Data.DataColumn dblP11TaxColumn { get { return this.columndblP11Tax; } }
            public global::System.Data.DataColumn blnNoPayUntilAprilColumn { get { return this.columnblnNoPayUntilApril; } }
            public global::System.Data.DataColumn dblP45TaxColumn { get { return this.columndblP45Tax; } }
            public global::System.Data.DataColumn dblP45GPColumn { get { return this.columndblP45GP; } }

            public int Count { get { return this.Rows.Count; } }

            public tblPreviousEmploymentRow this[int index] { get { return ((tblPreviousEmploymentRow)(this.Rows[index])); } }

            public void AddtblPreviousEmploymentRow(tblPreviousEmploymentRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPreviousEmploymentDataTable cln = ((tblPreviousEmploymentDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPreviousEmploymentDataTable(); }

            internal void InitVars() {
                this.columnlngPKPreviousEmployment = base.Columns["lngPKPreviousEmployment"];
                this.columnlngFKEmployee = base.Columns["lngFKEmployee"];
                this.columnlngFKTaxDistrict = base.Columns["lngFKTaxDistrict"];
                this.columndtmDateLeft = base.Columns["dtmDateLeft"];
                this.columnstrTaxCode = base.Columns["strTaxCode"];
                this.columnblnCumulativeTaxBasis = base.Columns["blnCumulativeTaxBasis"];
                this.columnblnStudentLoan = base.Columns["blnStudentLoan"];
                this.columnstrP453CorrelationID = base.Columns["strP453CorrelationID"];
                this.columnstrP453Status = base.Columns["strP453Status"];
                this.columnblnPrinted = base.Columns["blnPrinted"];
                this.columnstrTaxRef = base.Columns["strTaxRef"];
                this.columnstrEOYP45Part3Error = base.Columns["strEOYP45Part3Error"];
                this.columnlngLastPayPeriod = base.Columns["lngLastPayPeriod"];
                this.columnblnWeekly = base.Columns["blnWeekly"];
                this.columndblP11Tax = base.Columns["dblP11Tax"];
                this.columnblnNoPayUntilApril = base.Columns["blnNoPayUntilApril"];
                this.columndblP45Tax = base.Columns["dblP45Tax"];
                this.columndblP45GP = base.Columns["dblP45GP"];
            }

            private void InitClass() {
                this.columnlngPKPreviousEmployment = new global::System.Data.DataColumn("lngPKPreviousEmployment", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPreviousEmployment);
                this.columnlngFKEmployee = new global::System.Data.DataColumn("lngFKEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmployee);
                this.columnlngFKTaxDistrict = new global::System.Data.DataColumn("lngFKTaxDistrict", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKTaxDistrict);
                this.columndtmDateLeft = new global::System.Data.DataColumn("dtmDateLeft", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmDateLeft);
                this.columnstrTaxCode = new global::System.Data.DataColumn("strTaxCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrTaxCode);
                this.columnblnCumulativeTaxBasis = new global::System.Data.DataColumn("blnCumulativeTaxBasis", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnCumulativeTaxBasis);
                this.columnblnStudentLoan = new global::System.Data.DataColumn("blnStudentLoan", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnStudentLoan);
                this.columnstrP453CorrelationID = new global::System.Data.DataColumn("strP453CorrelationID", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrP453CorrelationID);
                this.columnstrP453Status = new global::System.Data.DataColumn("strP453Status", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrP453Status);
                this.columnblnPrinted = new global::System.Data.DataColumn("blnPrinted", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnPrinted);
                this.columnstrTaxRef = new global::System.Data.DataColumn("strTaxRef", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrTaxRef);
                this.columnstrEOYP45Part3Error = new global::System.Data.DataColumn("strEOYP45Part3Error", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEOYP45Part3Error);
                this.columnlngLastPayPeriod = new global::System.Data.DataColumn("lngLastPayPeriod", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngLastPayPeriod);
                this.columnblnWeekly = new global::System.Data.DataColumn("blnWeekly", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnWeekly);
                this.columndblP11Tax = new global::System.Data.DataColumn("dblP11Tax", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblP11Tax);
                this.columnblnNoPayUntilApril = new global::System.Data.DataColumn("blnNoPayUntilApril", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnNoPayUntilApril);
                this.columndblP45Tax = new global::System.Data.DataColumn("dblP45Tax", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblP45Tax);
                this.columndblP45GP = new global::System.Data.DataColumn("dblP45GP", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblP45GP);
            }

            public tblPreviousEmploymentRow NewtblPreviousEmploymentRow() { return ((tblPreviousEmploymentRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPreviousEmploymentRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPreviousEmploymentRow); }
        }

        public partial class tblPreviousEmploymentRow : global::System.Data.DataRow {
            private tblPreviousEmploymentDataTable tabletblPreviousEmployment;

            internal tblPreviousEmploymentRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPreviousEmployment = ((tblPreviousEmploymentDataTable)(this.Table)); }

            public int lngPKPreviousEmployment {
                get {
                    try { return ((int)(this[this.tabletblPreviousEmployment.lngPKPreviousEmploymentColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPreviousEmployment' in table 'tblPreviousEmployment' is DBNull.", e); }
                }
                set { this[this.tabletblPreviousEmployment.lngPKPreviousEmploymentColumn] = value; }
            }

            public int lngFKEmployee {
                get {
                    try { return ((int)(this[this.tabletblPreviousEmployment.lngFKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployee' in table 'tblPreviousEmployment' is DBNull.", e); }
                }
                set { this[this.tabletblPreviousEmployment.lngFKEmployeeColumn] = value; }
            }

            public int lngFKTaxDistrict {
                get {
                    try { return ((int)(this[this.tabletblPreviousEmployment.lngFKTaxDistrictColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKTaxDistrict' in table 'tblPreviousEmployment' is DBNull.", e); }
                }
                set { this[this.tabletblPreviousEmployment.lngFKTaxDistrictColumn] = value; }
            }

            public global::System.DateTime dtmDateLeft {
                get {
                    try { return ((global::System.DateTime)(this[this.tabletblPreviousEmployment.dtmDateLeftColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dtmDateLeft' in table 'tblPreviousEmployment' is DBNull.", e); }
                }
                set { this[this.tabletblPreviousEmployment.dtmDateLeftColumn] = value; }
            }

            public string strTaxCode {
                get {
                    try { return ((string)(this[this.tabletblPreviousEmployment.strTaxCodeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strTaxCode' in table 'tblPreviousEmployment' is DBNull.", e); }
                }
                set { this[this.tabletblPreviousEmployment.strTaxCodeColumn] = value; }
            }

            public bool blnCumulativeTaxBasis {
                get {
                    try { return ((bool)(this[this.tabletblPreviousEmployment.blnCumulativeTaxBasisColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnCumulativeTaxBasis' in table 'tblPreviousEmployment' is DBNull.", e); }
                }
                set { this[this.tabletblPreviousEmployment.blnCumulativeTaxBasisColumn] = value; }
            }

            public bool blnStudentLoan {
                get {
                    try { return ((bool)(this[this.tabletblPreviousEmployment.blnStudentLoanColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnStudentLoan' in table 'tblPreviousEmployment' is DBNull.", e); }
                }
                set { this[this.tabletblPreviousEmployment.blnStudentLoanColumn] = value; }
            }

            public string strP453CorrelationID {
                get {
                    try { return ((string)(this[this.tabletblPreviousEmployment.strP453CorrelationIDColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strP453CorrelationID' in table 'tblPreviousEmployment' is DBNull.", e); }
                }
                set { this[this.tabletblPreviousEmployment.strP453CorrelationIDColumn] = value; }
            }

            public string strP453Status {
                get {
                    try { return ((string)(this[this.tabletblPreviousEmployment.strP453StatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strP453Status' in table 'tblPreviousEmployment' is DBNull.", e); }
                }
                set { this[this.tabletblPreviousEmployment.strP453StatusColumn] = value; }
            }

            public bool blnPrinted {
                get {
                    try { return ((bool)(this[this.tabletblPreviousEmployment.blnPrintedColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnPrinted' in table 'tblPreviousEmployment' is DBNull.", e); }
                }
                set { this[this.tabletblPreviousEmployment.blnPrintedColumn] = value; }
            }

            public string strTaxRef {
                get {
                    try { return ((string)(this[this.tabletblPreviousEmployment.strTaxRefColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strTaxRef' in table 'tblPreviousEmployment' is DBNull.", e); }
                }
                set { this[this.tabletblPreviousEmployment.strTaxRefColumn] = value; }
            }

            public string strEOYP45Part3Error {
                get {
                    try { return ((string)(this[this.tabletblPreviousEmployment.strEOYP45Part3ErrorColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strEOYP45Part3Error' in table 'tblPreviousEmployment' is DBNull.", e); }
                }
                set { this[this.tabletblPreviousEmployment.strEOYP45Part3ErrorColumn] = value; }
            }

            public int lngLastPayPeriod {
                get {
                    try { return ((int)(this[this.tabletblPreviousEmployment.lngLastPayPeriodColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngLastPayPeriod' in table 'tblPreviousEmployment' is DBNull.", e); }
                }
                set { this[this.tabletblPreviousEmployment.lngLastPayPeriodColumn] = value; }
            }

            public bool blnWeekly {
                get {
                    try { return ((bool)(this[this.tabletblPreviousEmployment.blnWeeklyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnWeekly' in table 'tblPreviousEmployment' is DBNull.", e); }
                }
                set { this[this.tabletblPreviousEmployment.blnWeeklyColumn] = value; }
            }

            public double dblP11Tax {
                get {
                    try { return ((double)(this[this.tabletblPreviousEmployment.dblP11TaxColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblP11Tax' in table 'tblPreviousEmployment' is DBNull.", e); }
                }
                set { this[this.tabletblPreviousEmployment.dblP11TaxColumn] = value; }
            }

            public bool blnNoPayUntilApril {
                get {
                    try { return ((bool)(this[this.tabletblPreviousEmployment.blnNoPayUntilAprilColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnNoPayUntilApril' in table 'tblPreviousEmployment' is DBNull.", e); }
                }
                set { this[this.tabletblPreviousEmployment.blnNoPayUntilAprilColumn] = value; }
            }

            public double dblP45Tax {
                get {
                    try { return ((double)(this[this.tabletblPreviousEmployment.dblP45TaxColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblP45Tax' in table 'tblPreviousEmployment' is DBNull.", e); }
                }
                set { this[this.tabletblPreviousEmployment.dblP45TaxColumn] = value; }
            }

            public double dblP45GP {
                get {
                    try { return ((double)(this[this.tabletblPreviousEmployment.dblP45GPColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblP45GP' in table 'tblPreviousEmployment' is DBNull.", e); }
                }
                set { this[this.tabletblPreviousEmployment.dblP45GPColumn] = value; }
            }
        }
    }
}
