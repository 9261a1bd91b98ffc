#pragma warning disable 1591

namespace DORVAVO.Datasets.Extended {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    [global::System.Serializable()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    [global::System.ComponentModel.ToolboxItem(true)]
    [global::System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema")]
    [global::System.Xml.Serialization.XmlRootAttribute("dstxPortalPay")]
    [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")]
    public partial class dstxPortalPay : global::System.Data.DataSet {

        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        [global::System.Serializable()]
        [global::System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")]
        public partial class vwPortalPayDataTable : global::System.Data.TypedTableBase<vwPortalPayRow> {
            
            /// <summary>
            /// The schema is built in one pass: first every column is created and appended, then
            /// the key constraint, then the per-column rules. Each rule line dereferences a column
            /// field that is only assigned by the creation lines above it. Moving a rule above its
            /// column's creation would therefore throw NullReferenceException. The debugger
            /// attribute lets a debugger with Just My Code step over this body.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            private void InitClass() {
                // Each column uses the same pattern: a name, a CLR type, a null expression so the
                // column stores values instead of computing them, and MappingType.Element so
                // WriteXml writes each value as a child element named after the column. Each
                // column is appended right after it is built, so the order of these pairs fixes
                // the ordinals: lngWPKPay is ordinal 0 and the run ends at ordinal 141. Reordering
                // pairs shifts ordinals and the ItemArray layout.
                this.columnlngWPKPay = new global::System.Data.DataColumn("lngWPKPay", typeof(long), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngWPKPay);
                // lngPKPay, ordinal 1, holds Int32 values, unlike lngWPKPay at ordinal 0, which is
                // Int64. It becomes the table's primary key at the constraint below, so it is the
                // value Rows.Find looks up.
                this.columnlngPKPay = new global::System.Data.DataColumn("lngPKPay", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPay);
                // lngWFKEmployee is Int64 and lngFKEmployee after it is Int32, which matches the
                // type pair at ordinals 0 and 1. Both are made non-null below, so a new row needs
                // both values before Rows.Add.
                this.columnlngWFKEmployee = new global::System.Data.DataColumn("lngWFKEmployee", typeof(long), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngWFKEmployee);
                this.columnlngFKEmployee = new global::System.Data.DataColumn("lngFKEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKEmployee);
                // The division, department and location columns at ordinals 4 to 6 are non-null
                // ints per the rules below. Their lngWFK counterparts come much later, at ordinals
                // 136 to 138, and are made read-only instead of non-null.
                this.columnlngFKDivision = new global::System.Data.DataColumn("lngFKDivision", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKDivision);
                this.columnlngFKDepartment = new global::System.Data.DataColumn("lngFKDepartment", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKDepartment);
                this.columnlngFKLocation = new global::System.Data.DataColumn("lngFKLocation", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKLocation);
                // lngenmPayFrequency, ordinal 7, is stored as a plain int. The table puts no range
                // or list of allowed values on it, so any int passes, and only the non-null rule
                // below applies.
                this.columnlngenmPayFrequency = new global::System.Data.DataColumn("lngenmPayFrequency", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmPayFrequency);
                // strNICode, ordinal 8, is later capped at one character and made read-only.
                // Callers can set it on a detached row from NewRow but cannot change it once the
                // row is in the table. A two-character value such as "AB" is rejected whenever it
                // is assigned.
                this.columnstrNICode = new global::System.Data.DataColumn("strNICode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrNICode);
                // lngenmPaymentMethod, ordinal 9, is made non-null below. As with the
                // pay-frequency column, the table holds only the number, so range checks must
                // happen outside it.
                this.columnlngenmPaymentMethod = new global::System.Data.DataColumn("lngenmPaymentMethod", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmPaymentMethod);
                // blnQPayMode is a bool made non-null below. A column's default value stays DBNull
                // unless set, so a new row that never assigns this column fails when it is added
                // to the table.
                this.columnblnQPayMode = new global::System.Data.DataColumn("blnQPayMode", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnQPayMode);
                // lngTaxWM and lngPayWM, ordinals 11 and 12, receive no rule below. Both stay
                // writable on attached rows and may hold DBNull.
                this.columnlngTaxWM = new global::System.Data.DataColumn("lngTaxWM", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngTaxWM);
                this.columnlngPayWM = new global::System.Data.DataColumn("lngPayWM", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPayWM);
                // dtmPayDate, ordinal 13, is a DateTime column with no rule below. Unlike the PRP
                // and emailed-date columns further on, it may be left as DBNull.
                this.columndtmPayDate = new global::System.Data.DataColumn("dtmPayDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmPayDate);
                // strTaxCode, ordinal 14, only gets a length cap of 8 below and stays nullable and
                // writable. A value of up to 8 characters is kept, and a 9-character string throws
                // ArgumentException on assignment.
                this.columnstrTaxCode = new global::System.Data.DataColumn("strTaxCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrTaxCode);
                // blnCumulativeTaxBasis and blnDirector are both made non-null. dtmDirectorDate
                // after them gets no rule, so a row can carry either director flag value with the
                // date left as DBNull.
                this.columnblnCumulativeTaxBasis = new global::System.Data.DataColumn("blnCumulativeTaxBasis", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnCumulativeTaxBasis);
                this.columnblnDirector = new global::System.Data.DataColumn("blnDirector", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnDirector);
                this.columndtmDirectorDate = new global::System.Data.DataColumn("dtmDirectorDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmDirectorDate);
                // Starting here, every decimal column in the table is made read-only below and
                // none is made non-null. A new row can be added with these left as DBNull, but
                // their values cannot be altered once it is attached. No scale is set, so a value
                // such as 12.345 is kept exactly and is not rounded here.
                this.columndecBFNIEarnings = new global::System.Data.DataColumn("decBFNIEarnings", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecBFNIEarnings);
                this.columndecBFNIGrs = new global::System.Data.DataColumn("decBFNIGrs", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecBFNIGrs);
                this.columndecBFSSP = new global::System.Data.DataColumn("decBFSSP", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecBFSSP);
                this.columndecBFSMP = new global::System.Data.DataColumn("decBFSMP", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecBFSMP);
                this.columndecBFSPP = new global::System.Data.DataColumn("decBFSPP", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecBFSPP);
                this.columndecBFSAP = new global::System.Data.DataColumn("decBFSAP", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecBFSAP);
                this.columndecBFSLoan = new global::System.Data.DataColumn("decBFSLoan", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecBFSLoan);
                this.columndecBFWFTC = new global::System.Data.DataColumn("decBFWFTC", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecBFWFTC);
                this.columndecP45GP = new global::System.Data.DataColumn("decP45GP", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecP45GP);
                this.columndecP45Tax = new global::System.Data.DataColumn("decP45Tax", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecP45Tax);
                this.columndecBFGP = new global::System.Data.DataColumn("decBFGP", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecBFGP);
                this.columndecBFTax = new global::System.Data.DataColumn("decBFTax", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecBFTax);
                this.columndecBFKTax = new global::System.Data.DataColumn("decBFKTax", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecBFKTax);
                this.columndecBFRound = new global::System.Data.DataColumn("decBFRound", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecBFRound);
                this.columndecBFHolsTaken = new global::System.Data.DataColumn("decBFHolsTaken", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecBFHolsTaken);
                // decBasicHrs, decBasicRate and decBasicPay are separate stored columns at
                // ordinals 33 to 35. None carries an expression, so the table never derives
                // decBasicPay from the other two, and each value is kept as supplied.
                this.columndecBasicHrs = new global::System.Data.DataColumn("decBasicHrs", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecBasicHrs);
                this.columndecBasicRate = new global::System.Data.DataColumn("decBasicRate", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecBasicRate);
                this.columndecBasicPay = new global::System.Data.DataColumn("decBasicPay", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecBasicPay);
                // Both pro-rata day counts are decimal rather than int, so a fractional count such
                // as 2.5 is held as given.
                this.columndecProRataDaysWorked = new global::System.Data.DataColumn("decProRataDaysWorked", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecProRataDaysWorked);
                this.columndecProRataDaysInPeriod = new global::System.Data.DataColumn("decProRataDaysInPeriod", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecProRataDaysInPeriod);
                // lngSSPDays, lngSSPStdDays and lngSSPBasicAdj, ordinals 38, 40 and 41, are int
                // columns with no rule. Unlike the read-only decimals around them, they stay
                // writable on rows already in the table and may be DBNull.
                this.columnlngSSPDays = new global::System.Data.DataColumn("lngSSPDays", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngSSPDays);
                this.columndecSSPAmount = new global::System.Data.DataColumn("decSSPAmount", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecSSPAmount);
                this.columnlngSSPStdDays = new global::System.Data.DataColumn("lngSSPStdDays", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngSSPStdDays);
                this.columnlngSSPBasicAdj = new global::System.Data.DataColumn("lngSSPBasicAdj", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngSSPBasicAdj);
                this.columndecSSP = new global::System.Data.DataColumn("decSSP", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecSSP);
                this.columndecSMP = new global::System.Data.DataColumn("decSMP", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecSMP);
                this.columndecSPP = new global::System.Data.DataColumn("decSPP", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecSPP);
                this.columndecSAP = new global::System.Data.DataColumn("decSAP", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecSAP);
                this.columndecSMPReclaim = new global::System.Data.DataColumn("decSMPReclaim", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecSMPReclaim);
                this.columndecHolDays = new global::System.Data.DataColumn("decHolDays", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecHolDays);
                // blnCalculateStudentLoan, ordinal 48, is made non-null, while decSLoanDedn at
                // ordinal 49 is read-only. The flag can therefore change on an attached row, but
                // the amount cannot.
                this.columnblnCalculateStudentLoan = new global::System.Data.DataColumn("blnCalculateStudentLoan", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnCalculateStudentLoan);
                this.columndecSLoanDedn = new global::System.Data.DataColumn("decSLoanDedn", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecSLoanDedn);
                this.columndecNICars = new global::System.Data.DataColumn("decNICars", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecNICars);
                this.columndecTaxGrs = new global::System.Data.DataColumn("decTaxGrs", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecTaxGrs);
                // decNIEE, decNIER and decNITotal are three independent stored columns. decNITotal
                // has no expression, so the table does not check that it matches the other two:
                // values of 10 and 12 stored beside a total of 25 are accepted as they stand.
                this.columndecNIEE = new global::System.Data.DataColumn("decNIEE", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecNIEE);
                this.columndecNIER = new global::System.Data.DataColumn("decNIER", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecNIER);
                this.columndecNITotal = new global::System.Data.DataColumn("decNITotal", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecNITotal);
                this.columndecNIEeRebate = new global::System.Data.DataColumn("decNIEeRebate", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecNIEeRebate);
                this.columndecNIErRebate = new global::System.Data.DataColumn("decNIErRebate", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecNIErRebate);
                this.columndecTax = new global::System.Data.DataColumn("decTax", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecTax);
                this.columndecNIEeRefund = new global::System.Data.DataColumn("decNIEeRefund", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecNIEeRefund);
                this.columndecNIErRefund = new global::System.Data.DataColumn("decNIErRefund", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecNIErRefund);
                // strNIRefundNICode takes the same one-character cap as strNICode but stays
                // writable and nullable. Unlike strNICode, it can be changed after the row is
                // added.
                this.columnstrNIRefundNICode = new global::System.Data.DataColumn("strNIRefundNICode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrNIRefundNICode);
                // decNetPay, like decGrossPay at ordinal 66, is a plain read-only value and not a
                // computed column. Whatever was placed in the row before it was attached is what
                // the table keeps.
                this.columndecNetPay = new global::System.Data.DataColumn("decNetPay", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecNetPay);
                this.columndecPayForPeriod = new global::System.Data.DataColumn("decPayForPeriod", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecPayForPeriod);
                this.columndecPayCF = new global::System.Data.DataColumn("decPayCF", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecPayCF);
                // lngCFPeriods, ordinal 64, sits among read-only decimals but receives no rule, so
                // it stays writable and nullable.
                this.columnlngCFPeriods = new global::System.Data.DataColumn("lngCFPeriods", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngCFPeriods);
                this.columndecKTaxUnpaid = new global::System.Data.DataColumn("decKTaxUnpaid", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecKTaxUnpaid);
                this.columndecGrossPay = new global::System.Data.DataColumn("decGrossPay", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecGrossPay);
                this.columndecTaxCredits = new global::System.Data.DataColumn("decTaxCredits", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecTaxCredits);
                this.columndecPensionablePay = new global::System.Data.DataColumn("decPensionablePay", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecPensionablePay);
                this.columndecPensionDeductions = new global::System.Data.DataColumn("decPensionDeductions", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecPensionDeductions);
                this.columndecOtherDeductions = new global::System.Data.DataColumn("decOtherDeductions", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecOtherDeductions);
                this.columndecCFRound = new global::System.Data.DataColumn("decCFRound", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecCFRound);
                // lngNoWksPay, ordinal 72, gets no rule. blnGrossToNet and blnExactNICMethod right
                // after it are made non-null, so every new row must set both to true or false.
                this.columnlngNoWksPay = new global::System.Data.DataColumn("lngNoWksPay", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngNoWksPay);
                this.columnblnGrossToNet = new global::System.Data.DataColumn("blnGrossToNet", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnGrossToNet);
                this.columnblnExactNICMethod = new global::System.Data.DataColumn("blnExactNICMethod", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnExactNICMethod);
                // lngPayStatus and the three lngFKPayBackProcess columns, ordinals 75 to 78, get
                // no rule, so each may be DBNull. The only constraint this method adds is the
                // unique key on lngPKPay, so the table does not check these columns against
                // lngPKPay values.
                this.columnlngPayStatus = new global::System.Data.DataColumn("lngPayStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPayStatus);
                this.columnlngFKPayBackProcessFirst = new global::System.Data.DataColumn("lngFKPayBackProcessFirst", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPayBackProcessFirst);
                this.columnlngFKPayBackProcessPrevious = new global::System.Data.DataColumn("lngFKPayBackProcessPrevious", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPayBackProcessPrevious);
                this.columnlngFKPayBackProcessNext = new global::System.Data.DataColumn("lngFKPayBackProcessNext", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKPayBackProcessNext);
                // dtmCreationDate gets no rule and may be DBNull. blnPrintAssistantRecord after it
                // is made non-null.
                this.columndtmCreationDate = new global::System.Data.DataColumn("dtmCreationDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmCreationDate);
                this.columnblnPrintAssistantRecord = new global::System.Data.DataColumn("blnPrintAssistantRecord", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnPrintAssistantRecord);
                this.columndecSPPReclaim = new global::System.Data.DataColumn("decSPPReclaim", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecSPPReclaim);
                this.columndecSAPReclaim = new global::System.Data.DataColumn("decSAPReclaim", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecSAPReclaim);
                this.columndecHolidayPayCredits = new global::System.Data.DataColumn("decHolidayPayCredits", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecHolidayPayCredits);
                // blnReportsIgnore and blnHolidayHours are non-null bools placed among read-only
                // decimals. Changing these flags on an attached row is allowed, but setting them
                // to DBNull is not.
                this.columnblnReportsIgnore = new global::System.Data.DataColumn("blnReportsIgnore", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnReportsIgnore);
                this.columndecCFHolsTaken = new global::System.Data.DataColumn("decCFHolsTaken", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecCFHolsTaken);
                this.columndecHolAllowance = new global::System.Data.DataColumn("decHolAllowance", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecHolAllowance);
                this.columnblnHolidayHours = new global::System.Data.DataColumn("blnHolidayHours", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnHolidayHours);
                // decCFTotalFreePayTD, decCFTotalTaxablePayTD and decBFTaxGrs, ordinals 88 to 90,
                // follow the decimal rule: read-only once attached and nullable.
                this.columndecCFTotalFreePayTD = new global::System.Data.DataColumn("decCFTotalFreePayTD", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecCFTotalFreePayTD);
                this.columndecCFTotalTaxablePayTD = new global::System.Data.DataColumn("decCFTotalTaxablePayTD", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecCFTotalTaxablePayTD);
                this.columndecBFTaxGrs = new global::System.Data.DataColumn("decBFTaxGrs", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecBFTaxGrs);
                // lngNIRecalcFromPeriod, ordinal 91, is an int with no rule, so it stays writable
                // and may be DBNull.
                this.columnlngNIRecalcFromPeriod = new global::System.Data.DataColumn("lngNIRecalcFromPeriod", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngNIRecalcFromPeriod);
                this.columnblnPayslipPrinted = new global::System.Data.DataColumn("blnPayslipPrinted", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnPayslipPrinted);
                this.columnblnP11NIPrinted = new global::System.Data.DataColumn("blnP11NIPrinted", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnP11NIPrinted);
                this.columnblnP11TaxPrinted = new global::System.Data.DataColumn("blnP11TaxPrinted", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnP11TaxPrinted);
                this.columnblnP11ComboPrinted = new global::System.Data.DataColumn("blnP11ComboPrinted", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnP11ComboPrinted);
                this.columnblnP45Printed = new global::System.Data.DataColumn("blnP45Printed", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnP45Printed);
                this.columnblnFinalPayment = new global::System.Data.DataColumn("blnFinalPayment", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnFinalPayment);
                // strPayslipMessage, ordinal 98, is capped at 50 characters and stays nullable.
                // lngChequeNumber after it has no rule at all.
                this.columnstrPayslipMessage = new global::System.Data.DataColumn("strPayslipMessage", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPayslipMessage);
                this.columnlngChequeNumber = new global::System.Data.DataColumn("lngChequeNumber", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngChequeNumber);
                this.columndecBFGrossPay = new global::System.Data.DataColumn("decBFGrossPay", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecBFGrossPay);
                this.columndecCFGrossPay = new global::System.Data.DataColumn("decCFGrossPay", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecCFGrossPay);
                // The OSPP and ASPP columns, ordinals 102 to 107, are six more decimals covered by
                // the read-only rule below.
                this.columndecOSPP = new global::System.Data.DataColumn("decOSPP", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecOSPP);
                this.columndecASPP = new global::System.Data.DataColumn("decASPP", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecASPP);
                this.columndecOSPPReclaim = new global::System.Data.DataColumn("decOSPPReclaim", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecOSPPReclaim);
                this.columndecASPPReclaim = new global::System.Data.DataColumn("decASPPReclaim", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecASPPReclaim);
                this.columndecBFOSPP = new global::System.Data.DataColumn("decBFOSPP", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecBFOSPP);
                this.columndecBFASPP = new global::System.Data.DataColumn("decBFASPP", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecBFASPP);
                // blnDirectorsNIApplied and lngFKRTILog are made non-null below. lngFKRTILog needs
                // an int on every row, but this table does not check it against any other table.
                this.columnblnDirectorsNIApplied = new global::System.Data.DataColumn("blnDirectorsNIApplied", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnDirectorsNIApplied);
                this.columnlngFKRTILog = new global::System.Data.DataColumn("lngFKRTILog", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKRTILog);
                // strBACSReference, ordinal 110, is the only string column made non-null. It is
                // also capped at 4 characters, so every row needs a non-null string of at most 4
                // characters here.
                this.columnstrBACSReference = new global::System.Data.DataColumn("strBACSReference", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBACSReference);
                this.columndecQEPRP = new global::System.Data.DataColumn("decQEPRP", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecQEPRP);
                // The four decDed columns at ordinals 112 to 115 are read-only decimals. No
                // expression combines them into decOtherDeductions or any other column.
                this.columndecDedTaxNIC = new global::System.Data.DataColumn("decDedTaxNIC", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecDedTaxNIC);
                this.columndecDedNoTaxNIC = new global::System.Data.DataColumn("decDedNoTaxNIC", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecDedNoTaxNIC);
                this.columndecDedTaxNoNIC = new global::System.Data.DataColumn("decDedTaxNoNIC", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecDedTaxNoNIC);
                this.columndecDedNoTaxNoNIC = new global::System.Data.DataColumn("decDedNoTaxNoNIC", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecDedNoTaxNoNIC);
                // decUKlessForiegnTaxDeduction is read-only and nullable, while
                // blnForiegnTaxDeduction after it is writable but non-null.
                this.columndecUKlessForiegnTaxDeduction = new global::System.Data.DataColumn("decUKlessForiegnTaxDeduction", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecUKlessForiegnTaxDeduction);
                this.columnblnForiegnTaxDeduction = new global::System.Data.DataColumn("blnForiegnTaxDeduction", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnForiegnTaxDeduction);
                this.columndecBFUKlessForiegnTaxDeduction = new global::System.Data.DataColumn("decBFUKlessForiegnTaxDeduction", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecBFUKlessForiegnTaxDeduction);
                this.columndecBFForeignTax = new global::System.Data.DataColumn("decBFForeignTax", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecBFForeignTax);
                this.columndecQualifyingEarnings = new global::System.Data.DataColumn("decQualifyingEarnings", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecQualifyingEarnings);
                // lngLateSubmissionReason and lngAEContZeroReason are non-null ints with no range,
                // so any int passes as long as one is present.
                this.columnlngLateSubmissionReason = new global::System.Data.DataColumn("lngLateSubmissionReason", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngLateSubmissionReason);
                this.columnlngAEContZeroReason = new global::System.Data.DataColumn("lngAEContZeroReason", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngAEContZeroReason);
                this.columndecErNICSaving = new global::System.Data.DataColumn("decErNICSaving", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecErNICSaving);
                this.columndecErNICReinvestment = new global::System.Data.DataColumn("decErNICReinvestment", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecErNICReinvestment);
                // Every column from blnStarterInPeriod through dtmPRPEndDate is made non-null
                // below, including both DateTime columns at ordinals 127 and 128. Each new row
                // must therefore supply real dates there.
                this.columnblnStarterInPeriod = new global::System.Data.DataColumn("blnStarterInPeriod", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnStarterInPeriod);
                this.columnblnLeaverInPeriod = new global::System.Data.DataColumn("blnLeaverInPeriod", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnLeaverInPeriod);
                this.columndtmPRPStartDate = new global::System.Data.DataColumn("dtmPRPStartDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmPRPStartDate);
                this.columndtmPRPEndDate = new global::System.Data.DataColumn("dtmPRPEndDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmPRPEndDate);
                this.columndecSharedPL = new global::System.Data.DataColumn("decSharedPL", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecSharedPL);
                this.columndecBFSharedPL = new global::System.Data.DataColumn("decBFSharedPL", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecBFSharedPL);
                this.columndecSharedPLReclaim = new global::System.Data.DataColumn("decSharedPLReclaim", typeof(decimal), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndecSharedPLReclaim);
                // dtmDatePayslipEmailed and dtmUpdateContributionSubmissionsSent are also non-null
                // DateTime columns, so a row cannot be added with either left as DBNull.
                this.columndtmDatePayslipEmailed = new global::System.Data.DataColumn("dtmDatePayslipEmailed", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmDatePayslipEmailed);
                this.columndtmUpdateContributionSubmissionsSent = new global::System.Data.DataColumn("dtmUpdateContributionSubmissionsSent", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmUpdateContributionSubmissionsSent);
                // lngenmPRPDefinition is a non-null int. The six columns after it, from lngTaxYear
                // to lngenmRowSyncState, are made read-only and left nullable.
                this.columnlngenmPRPDefinition = new global::System.Data.DataColumn("lngenmPRPDefinition", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmPRPDefinition);
                this.columnlngTaxYear = new global::System.Data.DataColumn("lngTaxYear", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngTaxYear);
                this.columnlngWFKLocation = new global::System.Data.DataColumn("lngWFKLocation", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngWFKLocation);
                this.columnlngWFKDivision = new global::System.Data.DataColumn("lngWFKDivision", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngWFKDivision);
                this.columnlngWFKDepartment = new global::System.Data.DataColumn("lngWFKDepartment", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngWFKDepartment);
                // lngenmRowState and lngenmRowSyncState, ordinals 139 and 140, are ordinary int
                // columns. They are separate from DataRow.RowState, which the table tracks itself
                // and which these values do not change.
                this.columnlngenmRowState = new global::System.Data.DataColumn("lngenmRowState", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmRowState);
                this.columnlngenmRowSyncState = new global::System.Data.DataColumn("lngenmRowSyncState", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmRowSyncState);
                // lngenmPortalRowStatus is the last column, ordinal 141. Unlike the two row-state
                // columns before it, it is writable but non-null.
                this.columnlngenmPortalRowStatus = new global::System.Data.DataColumn("lngenmPortalRowStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmPortalRowStatus);
                // Passing true for isPrimaryKey makes Constraint1 the table's primary key on
                // lngPKPay alone. Rows.Find(42) then returns the row whose lngPKPay is 42, and
                // DataSet.Merge matches incoming rows on this key. While EnforceConstraints is on,
                // adding a second row with lngPKPay 42 throws ConstraintException. The constraint
                // needs its column already in Columns, which is why it follows the creation block.
                this.Constraints.Add(new global::System.Data.UniqueConstraint("Constraint1", new global::System.Data.DataColumn[] {
                                this.columnlngPKPay}, true));
                // With AllowDBNull set to false, Rows.Add or an ended edit throws
                // NoNullAllowedException when the column holds DBNull. lngWPKPay is non-null but
                // not unique, so two rows may share a value here while their lngPKPay values must
                // differ.
                this.columnlngWPKPay.AllowDBNull = false;
                // Making lngPKPay the primary key above already forbids nulls in it, so this line
                // restates that rule without adding a new one.
                this.columnlngPKPay.AllowDBNull = false;
                // This sets the column-level Unique flag to match Constraint1, which already
                // covers this column alone.
                this.columnlngPKPay.Unique = true;
                this.columnlngWFKEmployee.AllowDBNull = false;
                this.columnlngFKEmployee.AllowDBNull = false;
                this.columnlngFKDivision.AllowDBNull = false;
                this.columnlngFKDepartment.AllowDBNull = false;
                this.columnlngFKLocation.AllowDBNull = false;
                this.columnlngenmPayFrequency.AllowDBNull = false;
                // ReadOnly only blocks changes to rows already in the table. A detached row from
                // NewRow can still be given a value here, but after Rows.Add any assignment throws
                // ReadOnlyException.
                this.columnstrNICode.ReadOnly = true;
                // MaxLength is checked on assignment. With a limit of 1, "A" is stored, and "AB"
                // throws ArgumentException before the row changes.
                this.columnstrNICode.MaxLength = 1;
                this.columnlngenmPaymentMethod.AllowDBNull = false;
                this.columnblnQPayMode.AllowDBNull = false;
                this.columnstrTaxCode.MaxLength = 8;
                this.columnblnCumulativeTaxBasis.AllowDBNull = false;
                this.columnblnDirector.AllowDBNull = false;
                // This run of read-only rules covers every decimal column in creation order. None
                // of them is made non-null, so omitting them on a new row is allowed.
                this.columndecBFNIEarnings.ReadOnly = true;
                this.columndecBFNIGrs.ReadOnly = true;
                this.columndecBFSSP.ReadOnly = true;
                this.columndecBFSMP.ReadOnly = true;
                this.columndecBFSPP.ReadOnly = true;
                this.columndecBFSAP.ReadOnly = true;
                this.columndecBFSLoan.ReadOnly = true;
                this.columndecBFWFTC.ReadOnly = true;
                this.columndecP45GP.ReadOnly = true;
                this.columndecP45Tax.ReadOnly = true;
                this.columndecBFGP.ReadOnly = true;
                this.columndecBFTax.ReadOnly = true;
                this.columndecBFKTax.ReadOnly = true;
                this.columndecBFRound.ReadOnly = true;
                this.columndecBFHolsTaken.ReadOnly = true;
                this.columndecBasicHrs.ReadOnly = true;
                this.columndecBasicRate.ReadOnly = true;
                this.columndecBasicPay.ReadOnly = true;
                this.columndecProRataDaysWorked.ReadOnly = true;
                this.columndecProRataDaysInPeriod.ReadOnly = true;
                this.columndecSSPAmount.ReadOnly = true;
                this.columndecSSP.ReadOnly = true;
                this.columndecSMP.ReadOnly = true;
                this.columndecSPP.ReadOnly = true;
                this.columndecSAP.ReadOnly = true;
                this.columndecSMPReclaim.ReadOnly = true;
                this.columndecHolDays.ReadOnly = true;
                // blnCalculateStudentLoan breaks the run of read-only rules: it stays writable but
                // must never be DBNull.
                this.columnblnCalculateStudentLoan.AllowDBNull = false;
                this.columndecSLoanDedn.ReadOnly = true;
                this.columndecNICars.ReadOnly = true;
                this.columndecTaxGrs.ReadOnly = true;
                this.columndecNIEE.ReadOnly = true;
                this.columndecNIER.ReadOnly = true;
                this.columndecNITotal.ReadOnly = true;
                this.columndecNIEeRebate.ReadOnly = true;
                this.columndecNIErRebate.ReadOnly = true;
                this.columndecTax.ReadOnly = true;
                this.columndecNIEeRefund.ReadOnly = true;
                this.columndecNIErRefund.ReadOnly = true;
                // strNIRefundNICode gets the one-character cap without the read-only rule that
                // strNICode received.
                this.columnstrNIRefundNICode.MaxLength = 1;
                this.columndecNetPay.ReadOnly = true;
                this.columndecPayForPeriod.ReadOnly = true;
                this.columndecPayCF.ReadOnly = true;
                this.columndecKTaxUnpaid.ReadOnly = true;
                this.columndecGrossPay.ReadOnly = true;
                this.columndecTaxCredits.ReadOnly = true;
                this.columndecPensionablePay.ReadOnly = true;
                this.columndecPensionDeductions.ReadOnly = true;
                this.columndecOtherDeductions.ReadOnly = true;
                this.columndecCFRound.ReadOnly = true;
                this.columnblnGrossToNet.AllowDBNull = false;
                this.columnblnExactNICMethod.AllowDBNull = false;
                this.columnblnPrintAssistantRecord.AllowDBNull = false;
                this.columndecSPPReclaim.ReadOnly = true;
                this.columndecSAPReclaim.ReadOnly = true;
                this.columndecHolidayPayCredits.ReadOnly = true;
                this.columnblnReportsIgnore.AllowDBNull = false;
                this.columndecCFHolsTaken.ReadOnly = true;
                this.columndecHolAllowance.ReadOnly = true;
                this.columnblnHolidayHours.AllowDBNull = false;
                this.columndecCFTotalFreePayTD.ReadOnly = true;
                this.columndecCFTotalTaxablePayTD.ReadOnly = true;
                this.columndecBFTaxGrs.ReadOnly = true;
                // The five printed flags and blnFinalPayment are non-null bools. Code that creates
                // a row must set each one explicitly, because DBNull is their default.
                this.columnblnPayslipPrinted.AllowDBNull = false;
                this.columnblnP11NIPrinted.AllowDBNull = false;
                this.columnblnP11TaxPrinted.AllowDBNull = false;
                this.columnblnP11ComboPrinted.AllowDBNull = false;
                this.columnblnP45Printed.AllowDBNull = false;
                this.columnblnFinalPayment.AllowDBNull = false;
                // A 50-character message is accepted and a 51-character one throws
                // ArgumentException. DBNull is still allowed in this column.
                this.columnstrPayslipMessage.MaxLength = 50;
                this.columndecBFGrossPay.ReadOnly = true;
                this.columndecCFGrossPay.ReadOnly = true;
                this.columndecOSPP.ReadOnly = true;
                this.columndecASPP.ReadOnly = true;
                this.columndecOSPPReclaim.ReadOnly = true;
                this.columndecASPPReclaim.ReadOnly = true;
                this.columndecBFOSPP.ReadOnly = true;
                this.columndecBFASPP.ReadOnly = true;
                this.columnblnDirectorsNIApplied.AllowDBNull = false;
                // lngFKRTILog must be set on every row. No relation links it to another table, so
                // any int value passes.
                this.columnlngFKRTILog.AllowDBNull = false;
                // strBACSReference carries both rules: DBNull is refused when the row is added,
                // and a value longer than 4 characters, such as a 5-character string, is refused
                // on assignment.
                this.columnstrBACSReference.AllowDBNull = false;
                this.columnstrBACSReference.MaxLength = 4;
                this.columndecQEPRP.ReadOnly = true;
                this.columndecDedTaxNIC.ReadOnly = true;
                this.columndecDedNoTaxNIC.ReadOnly = true;
                this.columndecDedTaxNoNIC.ReadOnly = true;
                this.columndecDedNoTaxNoNIC.ReadOnly = true;
                this.columndecUKlessForiegnTaxDeduction.ReadOnly = true;
                this.columnblnForiegnTaxDeduction.AllowDBNull = false;
                this.columndecBFUKlessForiegnTaxDeduction.ReadOnly = true;
                this.columndecBFForeignTax.ReadOnly = true;
                this.columndecQualifyingEarnings.ReadOnly = true;
                this.columnlngLateSubmissionReason.AllowDBNull = false;
                this.columnlngAEContZeroReason.AllowDBNull = false;
                this.columndecErNICSaving.ReadOnly = true;
                this.columndecErNICReinvestment.ReadOnly = true;
                this.columnblnStarterInPeriod.AllowDBNull = false;
                this.columnblnLeaverInPeriod.AllowDBNull = false;
                // Both PRP dates are required, but no rule relates them to each other. A row whose
                // end date comes before its start date still passes the table's checks.
                this.columndtmPRPStartDate.AllowDBNull = false;
                this.columndtmPRPEndDate.AllowDBNull = false;
                this.columndecSharedPL.ReadOnly = true;
                this.columndecBFSharedPL.ReadOnly = true;
                this.columndecSharedPLReclaim.ReadOnly = true;
                // Both of these DateTime columns must hold a date on every row. A caller with no
                // date to record cannot leave them empty.
                this.columndtmDatePayslipEmailed.AllowDBNull = false;
                this.columndtmUpdateContributionSubmissionsSent.AllowDBNull = false;
                this.columnlngenmPRPDefinition.AllowDBNull = false;
                // The six columns from lngTaxYear to lngenmRowSyncState are read-only but
                // nullable. A new row can omit them, and they cannot be changed after Rows.Add.
                this.columnlngTaxYear.ReadOnly = true;
                this.columnlngWFKLocation.ReadOnly = true;
                this.columnlngWFKDivision.ReadOnly = true;
                this.columnlngWFKDepartment.ReadOnly = true;
                this.columnlngenmRowState.ReadOnly = true;
                this.columnlngenmRowSyncState.ReadOnly = true;
                // Of the three row-status columns at the end, only this one can be updated on an
                // attached row, and it can never be DBNull.
                this.columnlngenmPortalRowStatus.AllowDBNull = false;
            }
        }
    }
}

#pragma warning restore 1591
