// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    [global::System.Serializable()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class dstTempP14P60NI : global::System.Data.DataSet {
        private tblTempP14P60NIDataTable tabletblTempP14P60NI;

        public dstTempP14P60NI() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblTempP14P60NIDataTable tblTempP14P60NI { get { return this.tabletblTempP14P60NI; } }

        public override global::System.Data.DataSet Clone() {
            dstTempP14P60NI cln = ((dstTempP14P60NI)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblTempP14P60NI = ((tblTempP14P60NIDataTable)(base.Tables["tblTempP14P60NI"]));
            if ((this.tabletblTempP14P60NI != null)) {
                this.tabletblTempP14P60NI.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstTempP14P60NI";
            this.tabletblTempP14P60NI = new tblTempP14P60NIDataTable();
            base.Tables.Add(this.tabletblTempP14P60NI);
        }

        public partial class tblTempP14P60NIDataTable {

            public tblTempP14P60NIDataTable() {
                this.TableName = "tblTempP14P60NI";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKTempP14P60NIColumn { get { return this.columnlngPKTempP14P60NI; } }
            public global::System.Data.DataColumn lngFKEmployeeColumn { get { return this.columnlngFKEmployee; } }
            public global::System.Data.DataColumn lngFKCompanyColumn { get { return this.columnlngFKCompany; } }
            public global::System.Data.DataColumn lngFKUserColumn { get { return this.columnlngFKUser; } }
            public global::System.Data.DataColumn blnQPayModeColumn { get { return this.columnblnQPayMode; } }
            public global::System.Data.DataColumn strNICode1Column { get { return this.columnstrNICode1; } }
            public global::System.Data.DataColumn dblSumOfdblUP2LELEarn1Column { get { return this.columndblSumOfdblUP2LELEarn1; } }
            public global::System.Data.DataColumn dblSumOfdblLEL2ETEarn1Column { get { return this.columndblSumOfdblLEL2ETEarn1; } }
            public global::System.Data.DataColumn dblSumOfdblET2UAPEarn1Column { get { return this.columndblSumOfdblET2UAPEarn1; } }
            public global::System.Data.DataColumn dblSumOfdblUAP2UELEarn1Column { get { return this.columndblSumOfdblUAP2UELEarn1; } }
            public global::System.Data.DataColumn dblSumOfdblNIEE1Column { get { return this.columndblSumOfdblNIEE1; } }
            public global::System.Data.DataColumn dblSumOfdblNIER1Column { get { return this.columndblSumOfdblNIER1; } }
            public global::System.Data.DataColumn dblSumOfdblNIEeRebate1Column { get { return this.columndblSumOfdblNIEeRebate1; } }
            public global::System.Data.DataColumn dblSumOfdblNIErRebate1Column { get { return this.columndblSumOfdblNIErRebate1; } }
            public global::System.Data.DataColumn dblSumOfdblNIEeRefund1Column { get { return this.columndblSumOfdblNIEeRefund1; } }
            public global::System.Data.DataColumn dblSumOfdblNIErRefund1Column { get { return this.columndblSumOfdblNIErRefund1; } }
            public global::System.Data.DataColumn strSCONCOMP1Column { get { return this.columnstrSCONCOMP1; } }
            public global::System.Data.DataColumn strSCONCOMPSuffix1Column { get { return this.columnstrSCONCOMPSuffix1; } }
            public global::System.Data.DataColumn lngECONSCONSelection1Column { get { return this.columnlngECONSCONSelection1; } }
            public global::System.Data.DataColumn strNICode2Column { get { return this.columnstrNICode2; } }
            public global::System.Data.DataColumn dblSumOfdblUP2LELEarn2Column { get { return this.columndblSumOfdblUP2LELEarn2; } }
            public global::System.Data.DataColumn dblSumOfdblLEL2ETEarn2Column { get { return this.columndblSumOfdblLEL2ETEarn2; } }
            public global::System.Data.DataColumn dblSumOfdblET2UAPEarn2Column { get { return this.columndblSumOfdblET2UAPEarn2; } }
            public global::System.Data.DataColumn dblSumOfdblUAP2UELEarn2Column { get { return this.columndblSumOfdblUAP2UELEarn2; } }
            public global::System.Data.DataColumn dblSumOfdblNIEE2Column { get { return this.columndblSumOfdblNIEE2; } }
            public global::System.Data.DataColumn dblSumOfdblNIER2Column { get { return this.columndblSumOfdblNIER2; } }
            public global::System.Data.DataColumn dblSumOfdblNIEeRebate2Column { get { return this.columndblSumOfdblNIEeRebate2; } }
            public global::System.Data.DataColumn dblSumOfdblNIErRebate2Column { get { return this.columndblSumOfdblNIErRebate2; } }
            public global::System.Data.DataColumn dblSumOfdblNIEeRefund2Column { get { return this.columndblSumOfdblNIEeRefund2; } }
            public global::System.Data.DataColumn dblSumOfdblNIErRefund2Column { get { return this.columndblSumOfdblNIErRefund2; } }
            public global::System.Data.DataColumn strSCONCOMP2Column { get { return this.columnstrSCONCOMP2; } }
            public global::System.Data.DataColumn strSCONCOMPSuffix2Column { get { return this.columnstrSCONCOMPSuffix2; } }
            public global::System.Data.DataColumn lngECONSCONSelection2Column { get { return this.columnlngECONSCONSelection2; } }
            public global::System.Data.DataColumn strNICode3Column { get { return this.columnstrNICode3; } }
            public global::System.Data.DataColumn dblSumOfdblUP2LELEarn3Column { get { return this.columndblSumOfdblUP2LELEarn3; } }
            public global::System.Data.DataColumn dblSumOfdblLEL2ETEarn3Column { get { return this.columndblSumOfdblLEL2ETEarn3; } }
            public global::System.Data.DataColumn dblSumOfdblET2UAPEarn3Column { get { return this.columndblSumOfdblET2UAPEarn3; } }
            public global::System.Data.DataColumn dblSumOfdblUAP2UELEarn3Column { get { return this.columndblSumOfdblUAP2UELEarn3; } }
            public global::System.Data.DataColumn dblSumOfdblNIEE3Column { get { return this.columndblSumOfdblNIEE3; } }
            public global::System.Data.DataColumn dblSumOfdblNIER3Column { get { return this.columndblSumOfdblNIER3; } }
            public global::System.Data.DataColumn dblSumOfdblNIEeRebate3Column { get { return this.columndblSumOfdblNIEeRebate3; } }
            public global::System.Data.DataColumn dblSumOfdblNIErRebate3Column { get { return this.columndblSumOfdblNIErRebate3; } }
            public global::System.Data.DataColumn dblSumOfdblNIEeRefund3Column { get { return this.columndblSumOfdblNIEeRefund3; } }
            public global::System.Data.DataColumn dblSumOfdblNIErRefund3Column { get { return this.columndblSumOfdblNIErRefund3; } }
            public global::System.Data.DataColumn strSCONCOMP3Column { get { return this.columnstrSCONCOMP3; } }
            public global::System.Data.DataColumn strSCONCOMPSuffix3Column { get { return this.columnstrSCONCOMPSuffix3; } }
            public global::System.Data.DataColumn lngECONSCONSelection3Column { get { return this.columnlngECONSCONSelection3; } }
            public global::System.Data.DataColumn strNICode4Column { get { return this.columnstrNICode4; } }
            public global::System.Data.DataColumn dblSumOfdblUP2LELEarn4Column { get { return this.columndblSumOfdblUP2LELEarn4; } }
            public global::System.Data.DataColumn dblSumOfdblLEL2ETEarn4Column { get { return this.columndblSumOfdblLEL2ETEarn4; } }
            public global::System.Data.DataColumn dblSumOfdblET2UAPEarn4Column { get { return this.columndblSumOfdblET2UAPEarn4; } }
            public global::System.Data.DataColumn dblSumOfdblUAP2UELEarn4Column { get { return this.columndblSumOfdblUAP2UELEarn4; } }
            public global::System.Data.DataColumn dblSumOfdblNIEE4Column { get { return this.columndblSumOfdblNIEE4; } }
            public global::System.Data.DataColumn dblSumOfdblNIER4Column { get { return this.columndblSumOfdblNIER4; } }
            public global::System.Data.DataColumn dblSumOfdblNIEeRebate4Column { get { return this.columndblSumOfdblNIEeRebate4; } }
            public global::System.Data.DataColumn dblSumOfdblNIErRebate4Column { get { return this.columndblSumOfdblNIErRebate4; } }
            public global::System.Data.DataColumn dblSumOfdblNIEeRefund4Column { get { return this.columndblSumOfdblNIEeRefund4; } }
            public global::System.Data.DataColumn dblSumOfdblNIErRefund4Column { get { return this.columndblSumOfdblNIErRefund4; } }
            public global::System.Data.DataColumn strSCONCOMP4Column { get { return this.columnstrSCONCOMP4; } }
            public global::System.Data.DataColumn strSCONCOMPSuffix4Column { get { return this.columnstrSCONCOMPSuffix4; } }
            public global::System.Data.DataColumn lngECONSCONSelection4Column { get { return this.columnlngECONSCONSelection4; } }
            public global::System.Data.DataColumn dblLELtoSecTearn1Column { get { return this.columndblLELtoSecTearn1; } }
            public global::System.Data.DataColumn dblSecTtoPriTEarn1Column { get { return this.columndblSecTtoPriTEarn1; } }
            public global::System.Data.DataColumn dblPriTtoUAPEarn1Column { get { return this.columndblPriTtoUAPEarn1; } }
            public global::System.Data.DataColumn dblLELtoSecTearn2Column { get { return this.columndblLELtoSecTearn2; } }
            public global::System.Data.DataColumn dblSecTtoPriTEarn2Column { get { return this.columndblSecTtoPriTEarn2; } }
            public global::System.Data.DataColumn dblPriTtoUAPEarn2Column { get { return this.columndblPriTtoUAPEarn2; } }
            public global::System.Data.DataColumn dblLELtoSecTearn3Column { get { return this.columndblLELtoSecTearn3; } }
            public global::System.Data.DataColumn dblSecTtoPriTEarn3Column { get { return this.columndblSecTtoPriTEarn3; } }
            public global::System.Data.DataColumn dblPriTtoUAPEarn3Column { get { return this.columndblPriTtoUAPEarn3; } }
            public global::System.Data.DataColumn dblLELtoSecTearn4Column { get { return this.columndblLELtoSecTearn4; } }
            public global::System.Data.DataColumn dblSecTtoPriTEarn4Column { get { return this.columndblSecTtoPriTEarn4; } }
            public global::System.Data.DataColumn dblPriTtoUAPEarn4Column { get { return this.columndblPriTtoUAPEarn4; } }
            public global::System.Data.DataColumn dblLELtoPriTearn1Column { get { return this.columndblLELtoPriTearn1; } }
            public global::System.Data.DataColumn dblPriTtoSecTEarn1Column { get { return this.columndblPriTtoSecTEarn1; } }
            public global::System.Data.DataColumn dblSecTtoUAPEarn1Column { get { return this.columndblSecTtoUAPEarn1; } }
            public global::System.Data.DataColumn dblLELtoPriTearn2Column { get { return this.columndblLELtoPriTearn2; } }
            public global::System.Data.DataColumn dblPriTtoSecTEarn2Column { get { return this.columndblPriTtoSecTEarn2; } }
            public global::System.Data.DataColumn dblSecTtoUAPEarn2Column { get { return this.columndblSecTtoUAPEarn2; } }
            public global::System.Data.DataColumn dblLELtoPriTearn3Column { get { return this.columndblLELtoPriTearn3; } }
            public global::System.Data.DataColumn dblPriTtoSecTEarn3Column { get { return this.columndblPriTtoSecTEarn3; } }
            public global::System.Data.DataColumn dblSecTtoUAPEarn3Column { get { return this.columndblSecTtoUAPEarn3; } }
            public global::System.Data.DataColumn dblLELtoPriTearn4Column { get { return this.columndblLELtoPriTearn4; } }
            public global::System.Data.DataColumn dblPriTtoSecTEarn4Column { get { return this.columndblPriTtoSecTEarn4; } }
            public global::System.Data.DataColumn dblSecTtoUAPEarn4Column { get { return this.columndblSecTtoUAPEarn4; } }
            public global::System.Data.DataColumn dblSecT2UEL1Column { get { return this.columndblSecT2UEL1; } }
            public global::System.Data.DataColumn dblSecT2UEL2Column { get { return this.columndblSecT2UEL2; } }
            public global::System.Data.DataColumn dblSecT2UEL3Column { get { return this.columndblSecT2UEL3; } }
            public global::System.Data.DataColumn dblSecT2UEL4Column { get { return this.columndblSecT2UEL4; } }

            public int Count { get { return this.Rows.Count; } }

            public tblTempP14P60NIRow this[int index] { get { return ((tblTempP14P60NIRow)(this.Rows[index])); } }

            public event tblTempP14P60NIRowChangeEventHandler tblTempP14P60NIRowChanged;

            public event tblTempP14P60NIRowChangeEventHandler tblTempP14P60NIRowDeleted;

            public event tblTempP14P60NIRowChangeEventHandler tblTempP14P60NIRowDeleting;

            public event tblTempP14P60NIRowChangeEventHandler tblTempP14P60NIRowChanging;
        }

        public partial class tblTempP14P60NIRow {

            public int lngFKEmployee {
                get {
                    try { return ((int)(this[this.tabletblTempP14P60NI.lngFKEmployeeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKEmployee' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.lngFKEmployeeColumn] = value; }
            }

            public int lngFKCompany {
                get {
                    try { return ((int)(this[this.tabletblTempP14P60NI.lngFKCompanyColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCompany' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.lngFKCompanyColumn] = value; }
            }

            public int lngFKUser {
                get {
                    try { return ((int)(this[this.tabletblTempP14P60NI.lngFKUserColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKUser' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.lngFKUserColumn] = value; }
            }

            public bool blnQPayMode {
                get {
                    try { return ((bool)(this[this.tabletblTempP14P60NI.blnQPayModeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'blnQPayMode' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.blnQPayModeColumn] = value; }
            }

            public string strNICode1 {
                get {
                    try { return ((string)(this[this.tabletblTempP14P60NI.strNICode1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNICode1' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.strNICode1Column] = value; }
            }

            public double dblSumOfdblUP2LELEarn1 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblSumOfdblUP2LELEarn1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSumOfdblUP2LELEarn1' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblSumOfdblUP2LELEarn1Column] = value; }
            }

            public double dblSumOfdblLEL2ETEarn1 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblSumOfdblLEL2ETEarn1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSumOfdblLEL2ETEarn1' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblSumOfdblLEL2ETEarn1Column] = value; }
            }

            public double dblSumOfdblET2UAPEarn1 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblSumOfdblET2UAPEarn1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSumOfdblET2UAPEarn1' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblSumOfdblET2UAPEarn1Column] = value; }
            }

            public double dblSumOfdblUAP2UELEarn1 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblSumOfdblUAP2UELEarn1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSumOfdblUAP2UELEarn1' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblSumOfdblUAP2UELEarn1Column] = value; }
            }

            public double dblSumOfdblNIEE1 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblSumOfdblNIEE1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSumOfdblNIEE1' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblSumOfdblNIEE1Column] = value; }
            }

            public double dblSumOfdblNIER1 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblSumOfdblNIER1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSumOfdblNIER1' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblSumOfdblNIER1Column] = value; }
            }

            public double dblSumOfdblNIEeRebate1 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblSumOfdblNIEeRebate1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSumOfdblNIEeRebate1' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblSumOfdblNIEeRebate1Column] = value; }
            }

            public double dblSumOfdblNIErRebate1 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblSumOfdblNIErRebate1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSumOfdblNIErRebate1' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblSumOfdblNIErRebate1Column] = value; }
            }

            public double dblSumOfdblNIEeRefund1 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblSumOfdblNIEeRefund1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSumOfdblNIEeRefund1' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblSumOfdblNIEeRefund1Column] = value; }
            }

            public double dblSumOfdblNIErRefund1 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblSumOfdblNIErRefund1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSumOfdblNIErRefund1' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblSumOfdblNIErRefund1Column] = value; }
            }

            public string strSCONCOMP1 {
                get {
                    try { return ((string)(this[this.tabletblTempP14P60NI.strSCONCOMP1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSCONCOMP1' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.strSCONCOMP1Column] = value; }
            }

            public string strSCONCOMPSuffix1 {
                get {
                    try { return ((string)(this[this.tabletblTempP14P60NI.strSCONCOMPSuffix1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSCONCOMPSuffix1' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.strSCONCOMPSuffix1Column] = value; }
            }

            public int lngECONSCONSelection1 {
                get {
                    try { return ((int)(this[this.tabletblTempP14P60NI.lngECONSCONSelection1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngECONSCONSelection1' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.lngECONSCONSelection1Column] = value; }
            }

            public string strNICode2 {
                get {
                    try { return ((string)(this[this.tabletblTempP14P60NI.strNICode2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNICode2' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.strNICode2Column] = value; }
            }

            public double dblSumOfdblUP2LELEarn2 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblSumOfdblUP2LELEarn2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSumOfdblUP2LELEarn2' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblSumOfdblUP2LELEarn2Column] = value; }
            }

            public double dblSumOfdblLEL2ETEarn2 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblSumOfdblLEL2ETEarn2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSumOfdblLEL2ETEarn2' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblSumOfdblLEL2ETEarn2Column] = value; }
            }

            public double dblSumOfdblET2UAPEarn2 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblSumOfdblET2UAPEarn2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSumOfdblET2UAPEarn2' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblSumOfdblET2UAPEarn2Column] = value; }
            }

            public double dblSumOfdblUAP2UELEarn2 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblSumOfdblUAP2UELEarn2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSumOfdblUAP2UELEarn2' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblSumOfdblUAP2UELEarn2Column] = value; }
            }

            public double dblSumOfdblNIEE2 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblSumOfdblNIEE2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSumOfdblNIEE2' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblSumOfdblNIEE2Column] = value; }
            }

            public double dblSumOfdblNIER2 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblSumOfdblNIER2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSumOfdblNIER2' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblSumOfdblNIER2Column] = value; }
            }

            public double dblSumOfdblNIEeRebate2 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblSumOfdblNIEeRebate2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSumOfdblNIEeRebate2' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblSumOfdblNIEeRebate2Column] = value; }
            }

            public double dblSumOfdblNIErRebate2 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblSumOfdblNIErRebate2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSumOfdblNIErRebate2' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblSumOfdblNIErRebate2Column] = value; }
            }

            public double dblSumOfdblNIEeRefund2 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblSumOfdblNIEeRefund2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSumOfdblNIEeRefund2' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblSumOfdblNIEeRefund2Column] = value; }
            }

            public double dblSumOfdblNIErRefund2 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblSumOfdblNIErRefund2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSumOfdblNIErRefund2' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblSumOfdblNIErRefund2Column] = value; }
            }

            public string strSCONCOMP2 {
                get {
                    try { return ((string)(this[this.tabletblTempP14P60NI.strSCONCOMP2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSCONCOMP2' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.strSCONCOMP2Column] = value; }
            }

            public string strSCONCOMPSuffix2 {
                get {
                    try { return ((string)(this[this.tabletblTempP14P60NI.strSCONCOMPSuffix2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSCONCOMPSuffix2' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.strSCONCOMPSuffix2Column] = value; }
            }

            public int lngECONSCONSelection2 {
                get {
                    try { return ((int)(this[this.tabletblTempP14P60NI.lngECONSCONSelection2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngECONSCONSelection2' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.lngECONSCONSelection2Column] = value; }
            }

            public string strNICode3 {
                get {
                    try { return ((string)(this[this.tabletblTempP14P60NI.strNICode3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNICode3' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.strNICode3Column] = value; }
            }

            public double dblSumOfdblUP2LELEarn3 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblSumOfdblUP2LELEarn3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSumOfdblUP2LELEarn3' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblSumOfdblUP2LELEarn3Column] = value; }
            }

            public double dblSumOfdblLEL2ETEarn3 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblSumOfdblLEL2ETEarn3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSumOfdblLEL2ETEarn3' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblSumOfdblLEL2ETEarn3Column] = value; }
            }

            public double dblSumOfdblET2UAPEarn3 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblSumOfdblET2UAPEarn3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSumOfdblET2UAPEarn3' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblSumOfdblET2UAPEarn3Column] = value; }
            }

            public double dblSumOfdblUAP2UELEarn3 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblSumOfdblUAP2UELEarn3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSumOfdblUAP2UELEarn3' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblSumOfdblUAP2UELEarn3Column] = value; }
            }

            public double dblSumOfdblNIEE3 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblSumOfdblNIEE3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSumOfdblNIEE3' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblSumOfdblNIEE3Column] = value; }
            }

            public double dblSumOfdblNIER3 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblSumOfdblNIER3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSumOfdblNIER3' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblSumOfdblNIER3Column] = value; }
            }

            public double dblSumOfdblNIEeRebate3 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblSumOfdblNIEeRebate3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSumOfdblNIEeRebate3' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblSumOfdblNIEeRebate3Column] = value; }
            }

            public double dblSumOfdblNIErRebate3 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblSumOfdblNIErRebate3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSumOfdblNIErRebate3' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblSumOfdblNIErRebate3Column] = value; }
            }

            public double dblSumOfdblNIEeRefund3 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblSumOfdblNIEeRefund3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSumOfdblNIEeRefund3' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblSumOfdblNIEeRefund3Column] = value; }
            }

            public double dblSumOfdblNIErRefund3 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblSumOfdblNIErRefund3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSumOfdblNIErRefund3' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblSumOfdblNIErRefund3Column] = value; }
            }

            public string strSCONCOMP3 {
                get {
                    try { return ((string)(this[this.tabletblTempP14P60NI.strSCONCOMP3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSCONCOMP3' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.strSCONCOMP3Column] = value; }
            }

            public string strSCONCOMPSuffix3 {
                get {
                    try { return ((string)(this[this.tabletblTempP14P60NI.strSCONCOMPSuffix3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSCONCOMPSuffix3' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.strSCONCOMPSuffix3Column] = value; }
            }

            public int lngECONSCONSelection3 {
                get {
                    try { return ((int)(this[this.tabletblTempP14P60NI.lngECONSCONSelection3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngECONSCONSelection3' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.lngECONSCONSelection3Column] = value; }
            }

            public string strNICode4 {
                get {
                    try { return ((string)(this[this.tabletblTempP14P60NI.strNICode4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strNICode4' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.strNICode4Column] = value; }
            }

            public double dblSumOfdblUP2LELEarn4 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblSumOfdblUP2LELEarn4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSumOfdblUP2LELEarn4' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblSumOfdblUP2LELEarn4Column] = value; }
            }

            public double dblSumOfdblLEL2ETEarn4 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblSumOfdblLEL2ETEarn4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSumOfdblLEL2ETEarn4' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblSumOfdblLEL2ETEarn4Column] = value; }
            }

            public double dblSumOfdblET2UAPEarn4 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblSumOfdblET2UAPEarn4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSumOfdblET2UAPEarn4' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblSumOfdblET2UAPEarn4Column] = value; }
            }

            public double dblSumOfdblUAP2UELEarn4 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblSumOfdblUAP2UELEarn4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSumOfdblUAP2UELEarn4' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblSumOfdblUAP2UELEarn4Column] = value; }
            }

            public double dblSumOfdblNIEE4 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblSumOfdblNIEE4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSumOfdblNIEE4' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblSumOfdblNIEE4Column] = value; }
            }

            public double dblSumOfdblNIER4 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblSumOfdblNIER4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSumOfdblNIER4' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblSumOfdblNIER4Column] = value; }
            }

            public double dblSumOfdblNIEeRebate4 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblSumOfdblNIEeRebate4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSumOfdblNIEeRebate4' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblSumOfdblNIEeRebate4Column] = value; }
            }

            public double dblSumOfdblNIErRebate4 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblSumOfdblNIErRebate4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSumOfdblNIErRebate4' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblSumOfdblNIErRebate4Column] = value; }
            }

            public double dblSumOfdblNIEeRefund4 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblSumOfdblNIEeRefund4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSumOfdblNIEeRefund4' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblSumOfdblNIEeRefund4Column] = value; }
            }

            public double dblSumOfdblNIErRefund4 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblSumOfdblNIErRefund4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSumOfdblNIErRefund4' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblSumOfdblNIErRefund4Column] = value; }
            }

            public string strSCONCOMP4 {
                get {
                    try { return ((string)(this[this.tabletblTempP14P60NI.strSCONCOMP4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSCONCOMP4' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.strSCONCOMP4Column] = value; }
            }

            public string strSCONCOMPSuffix4 {
                get {
                    try { return ((string)(this[this.tabletblTempP14P60NI.strSCONCOMPSuffix4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'strSCONCOMPSuffix4' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.strSCONCOMPSuffix4Column] = value; }
            }

            public int lngECONSCONSelection4 {
                get {
                    try { return ((int)(this[this.tabletblTempP14P60NI.lngECONSCONSelection4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngECONSCONSelection4' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.lngECONSCONSelection4Column] = value; }
            }

            public double dblLELtoSecTearn1 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblLELtoSecTearn1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblLELtoSecTearn1' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblLELtoSecTearn1Column] = value; }
            }

            public double dblSecTtoPriTEarn1 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblSecTtoPriTEarn1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSecTtoPriTEarn1' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblSecTtoPriTEarn1Column] = value; }
            }

            public double dblPriTtoUAPEarn1 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblPriTtoUAPEarn1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblPriTtoUAPEarn1' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblPriTtoUAPEarn1Column] = value; }
            }

            public double dblLELtoSecTearn2 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblLELtoSecTearn2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblLELtoSecTearn2' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblLELtoSecTearn2Column] = value; }
            }

            public double dblSecTtoPriTEarn2 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblSecTtoPriTEarn2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSecTtoPriTEarn2' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblSecTtoPriTEarn2Column] = value; }
            }

            public double dblPriTtoUAPEarn2 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblPriTtoUAPEarn2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblPriTtoUAPEarn2' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblPriTtoUAPEarn2Column] = value; }
            }

            public double dblLELtoSecTearn3 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblLELtoSecTearn3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblLELtoSecTearn3' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblLELtoSecTearn3Column] = value; }
            }

            public double dblSecTtoPriTEarn3 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblSecTtoPriTEarn3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSecTtoPriTEarn3' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblSecTtoPriTEarn3Column] = value; }
            }

            public double dblPriTtoUAPEarn3 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblPriTtoUAPEarn3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblPriTtoUAPEarn3' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblPriTtoUAPEarn3Column] = value; }
            }

            public double dblLELtoSecTearn4 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblLELtoSecTearn4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblLELtoSecTearn4' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblLELtoSecTearn4Column] = value; }
            }

            public double dblSecTtoPriTEarn4 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblSecTtoPriTEarn4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSecTtoPriTEarn4' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblSecTtoPriTEarn4Column] = value; }
            }

            public double dblPriTtoUAPEarn4 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblPriTtoUAPEarn4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblPriTtoUAPEarn4' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblPriTtoUAPEarn4Column] = value; }
            }

            public double dblLELtoPriTearn1 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblLELtoPriTearn1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblLELtoPriTearn1' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblLELtoPriTearn1Column] = value; }
            }

            public double dblPriTtoSecTEarn1 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblPriTtoSecTEarn1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblPriTtoSecTEarn1' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblPriTtoSecTEarn1Column] = value; }
            }

            public double dblSecTtoUAPEarn1 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblSecTtoUAPEarn1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSecTtoUAPEarn1' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblSecTtoUAPEarn1Column] = value; }
            }

            public double dblLELtoPriTearn2 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblLELtoPriTearn2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblLELtoPriTearn2' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblLELtoPriTearn2Column] = value; }
            }

            public double dblPriTtoSecTEarn2 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblPriTtoSecTEarn2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblPriTtoSecTEarn2' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblPriTtoSecTEarn2Column] = value; }
            }

            public double dblSecTtoUAPEarn2 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblSecTtoUAPEarn2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSecTtoUAPEarn2' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblSecTtoUAPEarn2Column] = value; }
            }

            public double dblLELtoPriTearn3 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblLELtoPriTearn3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblLELtoPriTearn3' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblLELtoPriTearn3Column] = value; }
            }

            public double dblPriTtoSecTEarn3 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblPriTtoSecTEarn3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblPriTtoSecTEarn3' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblPriTtoSecTEarn3Column] = value; }
            }

            public double dblSecTtoUAPEarn3 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblSecTtoUAPEarn3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSecTtoUAPEarn3' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblSecTtoUAPEarn3Column] = value; }
            }

            public double dblLELtoPriTearn4 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblLELtoPriTearn4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblLELtoPriTearn4' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblLELtoPriTearn4Column] = value; }
            }

            public double dblPriTtoSecTEarn4 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblPriTtoSecTEarn4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblPriTtoSecTEarn4' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblPriTtoSecTEarn4Column] = value; }
            }

            public double dblSecTtoUAPEarn4 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblSecTtoUAPEarn4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSecTtoUAPEarn4' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblSecTtoUAPEarn4Column] = value; }
            }

            public double dblSecT2UEL1 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblSecT2UEL1Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSecT2UEL1' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblSecT2UEL1Column] = value; }
            }

            public double dblSecT2UEL2 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblSecT2UEL2Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSecT2UEL2' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblSecT2UEL2Column] = value; }
            }

            public double dblSecT2UEL3 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblSecT2UEL3Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSecT2UEL3' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblSecT2UEL3Column] = value; }
            }

            public double dblSecT2UEL4 {
                get {
                    try { return ((double)(this[this.tabletblTempP14P60NI.dblSecT2UEL4Column])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'dblSecT2UEL4' in table 'tblTempP14P60NI' is DBNull.", e); }
                }
                set { this[this.tabletblTempP14P60NI.dblSecT2UEL4Column] = value; }
            }
        }

        public delegate void tblTempP14P60NIRowChangeEventHandler(object sender, tblTempP14P60NIRowChangeEvent e);

        public class tblTempP14P60NIRowChangeEvent : global::System.EventArgs {
            private tblTempP14P60NIRow eventRow;
            private global::System.Data.DataRowAction eventAction;

            public tblTempP14P60NIRowChangeEvent(tblTempP14P60NIRow row, global::System.Data.DataRowAction action) { this.eventRow = row; this.eventAction = action; }

            public tblTempP14P60NIRow Row { get { return this.eventRow; } }

            public global::System.Data.DataRowAction Action { get { return this.eventAction; } }
        }
    }
}
