/*
 * Keeps a typed, in-memory table of one row per combination of employee, company and user keys,
 * plus a boolean flag, with four numbered slots of the same fourteen columns: a code string, four
 * summed earnings values, summed contributions, rebates and refunds for each side, two text fields
 * and an integer selection. After the slots come per-slot earnings columns in two band orders and
 * one more value per slot. Private fields cache each DataColumn, and InitVars binds them by name
 * from the table's Columns collection. Clone reruns InitVars so a copy binds to its own columns.
 * Rows are appended from positional arguments through AddtblTempP14P60NIRow and looked up by key
 * through FindBylngPKTempP14P60NI.
 */
namespace DORVAVO.Datasets.Standard {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstTempP14P60NI : global::System.Data.DataSet {
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class tblTempP14P60NIDataTable : global::System.Data.TypedTableBase<tblTempP14P60NIRow> {

            /// <summary>
            /// Cached column for the row key that FindBylngPKTempP14P60NI searches on.
            /// AddtblTempP14P60NIRow passes null for it, so the value comes from whatever NewRow
            /// supplies. This field, like every column field below, stays null until InitVars runs
            /// against a table whose Columns collection holds a column of the matching name.
            /// </summary>
            private global::System.Data.DataColumn columnlngPKTempP14P60NI;

            /// <summary>
            /// Employee, company and user keys come in as plain ints with no range or existence
            /// check here, so any value, including zero or a negative one, is stored as given.
            /// </summary>
            private global::System.Data.DataColumn columnlngFKEmployee;

            private global::System.Data.DataColumn columnlngFKCompany;

            private global::System.Data.DataColumn columnlngFKUser;

            /// <summary>
            /// Flag stored as a plain bool. It holds one value per row, shared across all four
            /// numbered slots that follow.
            /// </summary>
            private global::System.Data.DataColumn columnblnQPayMode;

            /// <summary>
            /// First of four slots. Each slot is a run of fourteen columns ending with an
            /// ECONSCONSelection column. Slots 2, 3 and 4 repeat the same names with the digit
            /// changed, and the fields, the AddtblTempP14P60NIRow parameters, the value array and
            /// the InitVars lookups all keep this slot-by-slot order.
            /// </summary>
            private global::System.Data.DataColumn columnstrNICode1;

            /// <summary>
            /// Four summed earnings columns per slot, named by the two limits each one runs
            /// between. They are followed by summed contributions (EE, ER), rebates and refunds for
            /// each side.
            /// </summary>
            private global::System.Data.DataColumn columndblSumOfdblUP2LELEarn1;

            private global::System.Data.DataColumn columndblSumOfdblLEL2ETEarn1;

            private global::System.Data.DataColumn columndblSumOfdblET2UAPEarn1;

            private global::System.Data.DataColumn columndblSumOfdblUAP2UELEarn1;

            private global::System.Data.DataColumn columndblSumOfdblNIEE1;

            private global::System.Data.DataColumn columndblSumOfdblNIER1;

            private global::System.Data.DataColumn columndblSumOfdblNIEeRebate1;

            private global::System.Data.DataColumn columndblSumOfdblNIErRebate1;

            private global::System.Data.DataColumn columndblSumOfdblNIEeRefund1;

            private global::System.Data.DataColumn columndblSumOfdblNIErRefund1;

            /// <summary>
            /// Two text columns and an integer selection close each slot. The strings are stored as
            /// passed, and this code adds no length check and no null check.
            /// </summary>
            private global::System.Data.DataColumn columnstrSCONCOMP1;

            private global::System.Data.DataColumn columnstrSCONCOMPSuffix1;

            private global::System.Data.DataColumn columnlngECONSCONSelection1;

            /// <summary>
            /// Slot 2. Same fourteen columns as slot 1, with suffix 2.
            /// </summary>
            private global::System.Data.DataColumn columnstrNICode2;

            private global::System.Data.DataColumn columndblSumOfdblUP2LELEarn2;

            private global::System.Data.DataColumn columndblSumOfdblLEL2ETEarn2;

            private global::System.Data.DataColumn columndblSumOfdblET2UAPEarn2;

            private global::System.Data.DataColumn columndblSumOfdblUAP2UELEarn2;

            private global::System.Data.DataColumn columndblSumOfdblNIEE2;

            private global::System.Data.DataColumn columndblSumOfdblNIER2;

            private global::System.Data.DataColumn columndblSumOfdblNIEeRebate2;

            private global::System.Data.DataColumn columndblSumOfdblNIErRebate2;

            private global::System.Data.DataColumn columndblSumOfdblNIEeRefund2;

            private global::System.Data.DataColumn columndblSumOfdblNIErRefund2;

            private global::System.Data.DataColumn columnstrSCONCOMP2;

            private global::System.Data.DataColumn columnstrSCONCOMPSuffix2;

            private global::System.Data.DataColumn columnlngECONSCONSelection2;

            /// <summary>
            /// Slot 3. Same fourteen columns as slot 1, with suffix 3.
            /// </summary>
            private global::System.Data.DataColumn columnstrNICode3;

            private global::System.Data.DataColumn columndblSumOfdblUP2LELEarn3;

            private global::System.Data.DataColumn columndblSumOfdblLEL2ETEarn3;

            private global::System.Data.DataColumn columndblSumOfdblET2UAPEarn3;

            private global::System.Data.DataColumn columndblSumOfdblUAP2UELEarn3;

            private global::System.Data.DataColumn columndblSumOfdblNIEE3;

            private global::System.Data.DataColumn columndblSumOfdblNIER3;

            private global::System.Data.DataColumn columndblSumOfdblNIEeRebate3;

            private global::System.Data.DataColumn columndblSumOfdblNIErRebate3;

            private global::System.Data.DataColumn columndblSumOfdblNIEeRefund3;

            private global::System.Data.DataColumn columndblSumOfdblNIErRefund3;

            private global::System.Data.DataColumn columnstrSCONCOMP3;

            private global::System.Data.DataColumn columnstrSCONCOMPSuffix3;

            private global::System.Data.DataColumn columnlngECONSCONSelection3;

            /// <summary>
            /// Slot 4. Same fourteen columns as slot 1, with suffix 4. This is the last of the
            /// repeated slots.
            /// </summary>
            private global::System.Data.DataColumn columnstrNICode4;

            private global::System.Data.DataColumn columndblSumOfdblUP2LELEarn4;

            private global::System.Data.DataColumn columndblSumOfdblLEL2ETEarn4;

            private global::System.Data.DataColumn columndblSumOfdblET2UAPEarn4;

            private global::System.Data.DataColumn columndblSumOfdblUAP2UELEarn4;

            private global::System.Data.DataColumn columndblSumOfdblNIEE4;

            private global::System.Data.DataColumn columndblSumOfdblNIER4;

            private global::System.Data.DataColumn columndblSumOfdblNIEeRebate4;

            private global::System.Data.DataColumn columndblSumOfdblNIErRebate4;

            private global::System.Data.DataColumn columndblSumOfdblNIEeRefund4;

            private global::System.Data.DataColumn columndblSumOfdblNIErRefund4;

            private global::System.Data.DataColumn columnstrSCONCOMP4;

            private global::System.Data.DataColumn columnstrSCONCOMPSuffix4;

            private global::System.Data.DataColumn columnlngECONSCONSelection4;

            /// <summary>
            /// Twelve columns, three per slot, ordered as slot 1's three, then slot 2's, and so on.
            /// Each triple runs from LEL to SecT, from SecT to PriT and from PriT to UAP. Unlike
            /// the slot columns above, these are not prefixed dblSumOf.
            /// </summary>
            private global::System.Data.DataColumn columndblLELtoSecTearn1;

            private global::System.Data.DataColumn columndblSecTtoPriTEarn1;

            private global::System.Data.DataColumn columndblPriTtoUAPEarn1;

            private global::System.Data.DataColumn columndblLELtoSecTearn2;

            private global::System.Data.DataColumn columndblSecTtoPriTEarn2;

            private global::System.Data.DataColumn columndblPriTtoUAPEarn2;

            private global::System.Data.DataColumn columndblLELtoSecTearn3;

            private global::System.Data.DataColumn columndblSecTtoPriTEarn3;

            private global::System.Data.DataColumn columndblPriTtoUAPEarn3;

            private global::System.Data.DataColumn columndblLELtoSecTearn4;

            private global::System.Data.DataColumn columndblSecTtoPriTEarn4;

            private global::System.Data.DataColumn columndblPriTtoUAPEarn4;

            /// <summary>
            /// Twelve more columns in the same slot-by-slot grouping, but with the middle limits in
            /// the reverse order: LEL to PriT, PriT to SecT, then SecT to UAP.
            /// </summary>
            private global::System.Data.DataColumn columndblLELtoPriTearn1;

            private global::System.Data.DataColumn columndblPriTtoSecTEarn1;

            private global::System.Data.DataColumn columndblSecTtoUAPEarn1;

            private global::System.Data.DataColumn columndblLELtoPriTearn2;

            private global::System.Data.DataColumn columndblPriTtoSecTEarn2;

            private global::System.Data.DataColumn columndblSecTtoUAPEarn2;

            private global::System.Data.DataColumn columndblLELtoPriTearn3;

            private global::System.Data.DataColumn columndblPriTtoSecTEarn3;

            private global::System.Data.DataColumn columndblSecTtoUAPEarn3;

            private global::System.Data.DataColumn columndblLELtoPriTearn4;

            private global::System.Data.DataColumn columndblPriTtoSecTEarn4;

            private global::System.Data.DataColumn columndblSecTtoUAPEarn4;

            /// <summary>
            /// One SecT2UEL value for each of slots 1 to 4. These are the last four columns, and so
            /// the last four entries in the value array of AddtblTempP14P60NIRow.
            /// </summary>
            private global::System.Data.DataColumn columndblSecT2UEL1;

            private global::System.Data.DataColumn columndblSecT2UEL2;

            private global::System.Data.DataColumn columndblSecT2UEL3;

            private global::System.Data.DataColumn columndblSecT2UEL4;

            /// <summary>
            /// Builds a new row and adds it to the table in one call. NewRow gives a row shaped by
            /// this table's columns, the arguments are copied into it by position through
            /// ItemArray, and the row is appended to Rows and returned. The DebuggerNonUserCode
            /// attribute makes the debugger step over this method. Every column except the key must
            /// be passed. There are no optional parameters, so a caller wanting DBNull in a column
            /// cannot express it through this method.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public tblTempP14P60NIRow AddtblTempP14P60NIRow(int lngFKEmployee, int lngFKCompany, int lngFKUser, bool blnQPayMode, string strNICode1, double dblSumOfdblUP2LELEarn1, double dblSumOfdblLEL2ETEarn1, double dblSumOfdblET2UAPEarn1, double dblSumOfdblUAP2UELEarn1, double dblSumOfdblNIEE1, double dblSumOfdblNIER1, double dblSumOfdblNIEeRebate1, double dblSumOfdblNIErRebate1, double dblSumOfdblNIEeRefund1, double dblSumOfdblNIErRefund1, string strSCONCOMP1, string strSCONCOMPSuffix1, int lngECONSCONSelection1, string strNICode2, double dblSumOfdblUP2LELEarn2, double dblSumOfdblLEL2ETEarn2, double dblSumOfdblET2UAPEarn2, double dblSumOfdblUAP2UELEarn2, double dblSumOfdblNIEE2, double dblSumOfdblNIER2, double dblSumOfdblNIEeRebate2, double dblSumOfdblNIErRebate2, double dblSumOfdblNIEeRefund2, double dblSumOfdblNIErRefund2, string strSCONCOMP2, string strSCONCOMPSuffix2, int lngECONSCONSelection2, string strNICode3, double dblSumOfdblUP2LELEarn3, double dblSumOfdblLEL2ETEarn3, double dblSumOfdblET2UAPEarn3, double dblSumOfdblUAP2UELEarn3, double dblSumOfdblNIEE3, double dblSumOfdblNIER3, double dblSumOfdblNIEeRebate3, double dblSumOfdblNIErRebate3, double dblSumOfdblNIEeRefund3, double dblSumOfdblNIErRefund3, string strSCONCOMP3, string strSCONCOMPSuffix3, int lngECONSCONSelection3, string strNICode4, double dblSumOfdblUP2LELEarn4, double dblSumOfdblLEL2ETEarn4, double dblSumOfdblET2UAPEarn4, double dblSumOfdblUAP2UELEarn4, double dblSumOfdblNIEE4, double dblSumOfdblNIER4, double dblSumOfdblNIEeRebate4, double dblSumOfdblNIErRebate4, double dblSumOfdblNIEeRefund4, double dblSumOfdblNIErRefund4, string strSCONCOMP4, string strSCONCOMPSuffix4, int lngECONSCONSelection4, double dblLELtoSecTearn1, double dblSecTtoPriTEarn1, double dblPriTtoUAPEarn1, double dblLELtoSecTearn2, double dblSecTtoPriTEarn2, double dblPriTtoUAPEarn2, double dblLELtoSecTearn3, double dblSecTtoPriTEarn3, double dblPriTtoUAPEarn3, double dblLELtoSecTearn4, double dblSecTtoPriTEarn4, double dblPriTtoUAPEarn4, double dblLELtoPriTearn1, double dblPriTtoSecTEarn1, double dblSecTtoUAPEarn1, double dblLELtoPriTearn2, double dblPriTtoSecTEarn2, double dblSecTtoUAPEarn2, double dblLELtoPriTearn3, double dblPriTtoSecTEarn3, double dblSecTtoUAPEarn3, double dblLELtoPriTearn4, double dblPriTtoSecTEarn4, double dblSecTtoUAPEarn4, double dblSecT2UEL1, double dblSecT2UEL2, double dblSecT2UEL3, double dblSecT2UEL4) {
                // NewRow creates a detached row with column defaults filled in. The cast is needed
                // because NewRow is declared to return the base DataRow type.
                tblTempP14P60NIRow rowtblTempP14P60NIRow = ((tblTempP14P60NIRow)(this.NewRow()));
                // The array holds 89 values, one per column. ItemArray maps them to columns purely
                // by position, so this order must match the order in which the table's columns
                // were added. A column inserted or reordered without the same change here would
                // silently put values into the wrong column, or fail with a type conversion error.
                // The first entry is null for the key column, and a null entry in ItemArray leaves
                // that column with the value NewRow gave it.
                object[] columnValuesArray = new object[] {
                        null,
                        lngFKEmployee,
                        lngFKCompany,
                        lngFKUser,
                        blnQPayMode,
                        strNICode1,
                        dblSumOfdblUP2LELEarn1,
                        dblSumOfdblLEL2ETEarn1,
                        dblSumOfdblET2UAPEarn1,
                        dblSumOfdblUAP2UELEarn1,
                        dblSumOfdblNIEE1,
                        dblSumOfdblNIER1,
                        dblSumOfdblNIEeRebate1,
                        dblSumOfdblNIErRebate1,
                        dblSumOfdblNIEeRefund1,
                        dblSumOfdblNIErRefund1,
                        strSCONCOMP1,
                        strSCONCOMPSuffix1,
                        lngECONSCONSelection1,
                        strNICode2,
                        dblSumOfdblUP2LELEarn2,
                        dblSumOfdblLEL2ETEarn2,
                        dblSumOfdblET2UAPEarn2,
                        dblSumOfdblUAP2UELEarn2,
                        dblSumOfdblNIEE2,
                        dblSumOfdblNIER2,
                        dblSumOfdblNIEeRebate2,
                        dblSumOfdblNIErRebate2,
                        dblSumOfdblNIEeRefund2,
                        dblSumOfdblNIErRefund2,
                        strSCONCOMP2,
                        strSCONCOMPSuffix2,
                        lngECONSCONSelection2,
                        strNICode3,
                        dblSumOfdblUP2LELEarn3,
                        dblSumOfdblLEL2ETEarn3,
                        dblSumOfdblET2UAPEarn3,
                        dblSumOfdblUAP2UELEarn3,
                        dblSumOfdblNIEE3,
                        dblSumOfdblNIER3,
                        dblSumOfdblNIEeRebate3,
                        dblSumOfdblNIErRebate3,
                        dblSumOfdblNIEeRefund3,
                        dblSumOfdblNIErRefund3,
                        strSCONCOMP3,
                        strSCONCOMPSuffix3,
                        lngECONSCONSelection3,
                        strNICode4,
                        dblSumOfdblUP2LELEarn4,
                        dblSumOfdblLEL2ETEarn4,
                        dblSumOfdblET2UAPEarn4,
                        dblSumOfdblUAP2UELEarn4,
                        dblSumOfdblNIEE4,
                        dblSumOfdblNIER4,
                        dblSumOfdblNIEeRebate4,
                        dblSumOfdblNIErRebate4,
                        dblSumOfdblNIEeRefund4,
                        dblSumOfdblNIErRefund4,
                        strSCONCOMP4,
                        strSCONCOMPSuffix4,
                        lngECONSCONSelection4,
                        dblLELtoSecTearn1,
                        dblSecTtoPriTEarn1,
                        dblPriTtoUAPEarn1,
                        dblLELtoSecTearn2,
                        dblSecTtoPriTEarn2,
                        dblPriTtoUAPEarn2,
                        dblLELtoSecTearn3,
                        dblSecTtoPriTEarn3,
                        dblPriTtoUAPEarn3,
                        dblLELtoSecTearn4,
                        dblSecTtoPriTEarn4,
                        dblPriTtoUAPEarn4,
                        dblLELtoPriTearn1,
                        dblPriTtoSecTEarn1,
                        dblSecTtoUAPEarn1,
                        dblLELtoPriTearn2,
                        dblPriTtoSecTEarn2,
                        dblSecTtoUAPEarn2,
                        dblLELtoPriTearn3,
                        dblPriTtoSecTEarn3,
                        dblSecTtoUAPEarn3,
                        dblLELtoPriTearn4,
                        dblPriTtoSecTEarn4,
                        dblSecTtoUAPEarn4,
                        dblSecT2UEL1,
                        dblSecT2UEL2,
                        dblSecT2UEL3,
                        dblSecT2UEL4};
                // Setting ItemArray converts each value to its column's DataType and can throw if
                // a value does not fit. It also throws if the array has more entries than the
                // table has columns. This happens before the row is added, so a failure leaves the
                // table unchanged.
                rowtblTempP14P60NIRow.ItemArray = columnValuesArray;
                // The row is attached only here. Adding it checks the table's constraints, so a
                // key that duplicates an existing row raises an exception, and the row is not
                // added.
                this.Rows.Add(rowtblTempP14P60NIRow);
                // The returned row is the same instance now held in Rows, so later changes to it
                // change the table's data directly.
                return rowtblTempP14P60NIRow;
            }
            
            /// <summary>
            /// Looks up one row by its key value through DataRowCollection.Find. The call returns
            /// null when no row has that key, and throws if the table has no primary key defined.
            /// The result is cast back to the typed row class, which is safe because every row in
            /// this table is created by this table's NewRow.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public tblTempP14P60NIRow FindBylngPKTempP14P60NI(int lngPKTempP14P60NI) {
                // Find takes an array of key values in primary-key column order. Here it holds the
                // single key value.
                return ((tblTempP14P60NIRow)(this.Rows.Find(new object[] {
                            lngPKTempP14P60NI})));
            }
            
            /// <summary>
            /// Copies the table's structure without its rows. The copy is made through
            /// CreateInstance, so it is a tblTempP14P60NIDataTable and not a plain DataTable.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public override global::System.Data.DataTable Clone() {
                // base.Clone builds the new table and copies the columns onto it. It does not fill
                // the cached column fields of the copy.
                tblTempP14P60NIDataTable cln = ((tblTempP14P60NIDataTable)(base.Clone()));
                // Without this call every column field of the copy would stay null, and typed
                // access on the clone would fail. InitVars rebinds the fields to the copy's own
                // column objects, not to those of the original.
                cln.InitVars();
                // The clone has the same columns as the original, but it has no rows and is not
                // attached to any DataSet.
                return cln;
            }
            
            /// <summary>
            /// DataTable calls this when it needs a fresh empty instance, for example during Clone.
            /// Returning the typed class keeps copies typed, so the cast in Clone succeeds.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override global::System.Data.DataTable CreateInstance() {
                // A new instance made here has no column fields bound. Callers such as Clone must
                // follow up with InitVars.
                return new tblTempP14P60NIDataTable();
            }
            
            /// <summary>
            /// Binds each cached column field to the column of the same name in Columns. The
            /// DataColumnCollection string indexer returns null for a name it does not find, so a
            /// renamed or missing column leaves its field null instead of throwing here. The error
            /// then shows up later, at first use. Because the fields only cache references, calling
            /// this again simply rebinds them. Run it again after columns are replaced so the
            /// fields do not point at removed columns.
            /// </summary>
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            internal void InitVars() {
                // Key column first. FindBylngPKTempP14P60NI relies on this column being set as the
                // table's primary key, not on this field.
                this.columnlngPKTempP14P60NI = base.Columns["lngPKTempP14P60NI"];
                this.columnlngFKEmployee = base.Columns["lngFKEmployee"];
                this.columnlngFKCompany = base.Columns["lngFKCompany"];
                this.columnlngFKUser = base.Columns["lngFKUser"];
                this.columnblnQPayMode = base.Columns["blnQPayMode"];
                // Slot 1 lookups, fourteen names ending at lngECONSCONSelection1. The slots that
                // follow repeat the same pattern with suffixes 2, 3 and 4.
                this.columnstrNICode1 = base.Columns["strNICode1"];
                this.columndblSumOfdblUP2LELEarn1 = base.Columns["dblSumOfdblUP2LELEarn1"];
                this.columndblSumOfdblLEL2ETEarn1 = base.Columns["dblSumOfdblLEL2ETEarn1"];
                this.columndblSumOfdblET2UAPEarn1 = base.Columns["dblSumOfdblET2UAPEarn1"];
                this.columndblSumOfdblUAP2UELEarn1 = base.Columns["dblSumOfdblUAP2UELEarn1"];
                this.columndblSumOfdblNIEE1 = base.Columns["dblSumOfdblNIEE1"];
                this.columndblSumOfdblNIER1 = base.Columns["dblSumOfdblNIER1"];
                this.columndblSumOfdblNIEeRebate1 = base.Columns["dblSumOfdblNIEeRebate1"];
                this.columndblSumOfdblNIErRebate1 = base.Columns["dblSumOfdblNIErRebate1"];
                this.columndblSumOfdblNIEeRefund1 = base.Columns["dblSumOfdblNIEeRefund1"];
                this.columndblSumOfdblNIErRefund1 = base.Columns["dblSumOfdblNIErRefund1"];
                this.columnstrSCONCOMP1 = base.Columns["strSCONCOMP1"];
                this.columnstrSCONCOMPSuffix1 = base.Columns["strSCONCOMPSuffix1"];
                this.columnlngECONSCONSelection1 = base.Columns["lngECONSCONSelection1"];
                this.columnstrNICode2 = base.Columns["strNICode2"];
                this.columndblSumOfdblUP2LELEarn2 = base.Columns["dblSumOfdblUP2LELEarn2"];
                this.columndblSumOfdblLEL2ETEarn2 = base.Columns["dblSumOfdblLEL2ETEarn2"];
                this.columndblSumOfdblET2UAPEarn2 = base.Columns["dblSumOfdblET2UAPEarn2"];
                this.columndblSumOfdblUAP2UELEarn2 = base.Columns["dblSumOfdblUAP2UELEarn2"];
                this.columndblSumOfdblNIEE2 = base.Columns["dblSumOfdblNIEE2"];
                this.columndblSumOfdblNIER2 = base.Columns["dblSumOfdblNIER2"];
                this.columndblSumOfdblNIEeRebate2 = base.Columns["dblSumOfdblNIEeRebate2"];
                this.columndblSumOfdblNIErRebate2 = base.Columns["dblSumOfdblNIErRebate2"];
                this.columndblSumOfdblNIEeRefund2 = base.Columns["dblSumOfdblNIEeRefund2"];
                this.columndblSumOfdblNIErRefund2 = base.Columns["dblSumOfdblNIErRefund2"];
                this.columnstrSCONCOMP2 = base.Columns["strSCONCOMP2"];
                this.columnstrSCONCOMPSuffix2 = base.Columns["strSCONCOMPSuffix2"];
                this.columnlngECONSCONSelection2 = base.Columns["lngECONSCONSelection2"];
                this.columnstrNICode3 = base.Columns["strNICode3"];
                this.columndblSumOfdblUP2LELEarn3 = base.Columns["dblSumOfdblUP2LELEarn3"];
                this.columndblSumOfdblLEL2ETEarn3 = base.Columns["dblSumOfdblLEL2ETEarn3"];
                this.columndblSumOfdblET2UAPEarn3 = base.Columns["dblSumOfdblET2UAPEarn3"];
                this.columndblSumOfdblUAP2UELEarn3 = base.Columns["dblSumOfdblUAP2UELEarn3"];
                this.columndblSumOfdblNIEE3 = base.Columns["dblSumOfdblNIEE3"];
                this.columndblSumOfdblNIER3 = base.Columns["dblSumOfdblNIER3"];
                this.columndblSumOfdblNIEeRebate3 = base.Columns["dblSumOfdblNIEeRebate3"];
                this.columndblSumOfdblNIErRebate3 = base.Columns["dblSumOfdblNIErRebate3"];
                this.columndblSumOfdblNIEeRefund3 = base.Columns["dblSumOfdblNIEeRefund3"];
                this.columndblSumOfdblNIErRefund3 = base.Columns["dblSumOfdblNIErRefund3"];
                this.columnstrSCONCOMP3 = base.Columns["strSCONCOMP3"];
                this.columnstrSCONCOMPSuffix3 = base.Columns["strSCONCOMPSuffix3"];
                this.columnlngECONSCONSelection3 = base.Columns["lngECONSCONSelection3"];
                this.columnstrNICode4 = base.Columns["strNICode4"];
                this.columndblSumOfdblUP2LELEarn4 = base.Columns["dblSumOfdblUP2LELEarn4"];
                this.columndblSumOfdblLEL2ETEarn4 = base.Columns["dblSumOfdblLEL2ETEarn4"];
                this.columndblSumOfdblET2UAPEarn4 = base.Columns["dblSumOfdblET2UAPEarn4"];
                this.columndblSumOfdblUAP2UELEarn4 = base.Columns["dblSumOfdblUAP2UELEarn4"];
                this.columndblSumOfdblNIEE4 = base.Columns["dblSumOfdblNIEE4"];
                this.columndblSumOfdblNIER4 = base.Columns["dblSumOfdblNIER4"];
                this.columndblSumOfdblNIEeRebate4 = base.Columns["dblSumOfdblNIEeRebate4"];
                this.columndblSumOfdblNIErRebate4 = base.Columns["dblSumOfdblNIErRebate4"];
                this.columndblSumOfdblNIEeRefund4 = base.Columns["dblSumOfdblNIEeRefund4"];
                this.columndblSumOfdblNIErRefund4 = base.Columns["dblSumOfdblNIErRefund4"];
                this.columnstrSCONCOMP4 = base.Columns["strSCONCOMP4"];
                this.columnstrSCONCOMPSuffix4 = base.Columns["strSCONCOMPSuffix4"];
                this.columnlngECONSCONSelection4 = base.Columns["lngECONSCONSelection4"];
                // Lookups for the three-per-slot columns, in the same order as their field
                // declarations. The order here is not required, since each lookup is by name, but
                // keeping it aligned makes a missed column easier to spot.
                this.columndblLELtoSecTearn1 = base.Columns["dblLELtoSecTearn1"];
                this.columndblSecTtoPriTEarn1 = base.Columns["dblSecTtoPriTEarn1"];
                this.columndblPriTtoUAPEarn1 = base.Columns["dblPriTtoUAPEarn1"];
                this.columndblLELtoSecTearn2 = base.Columns["dblLELtoSecTearn2"];
                this.columndblSecTtoPriTEarn2 = base.Columns["dblSecTtoPriTEarn2"];
                this.columndblPriTtoUAPEarn2 = base.Columns["dblPriTtoUAPEarn2"];
                this.columndblLELtoSecTearn3 = base.Columns["dblLELtoSecTearn3"];
                this.columndblSecTtoPriTEarn3 = base.Columns["dblSecTtoPriTEarn3"];
                this.columndblPriTtoUAPEarn3 = base.Columns["dblPriTtoUAPEarn3"];
                this.columndblLELtoSecTearn4 = base.Columns["dblLELtoSecTearn4"];
                this.columndblSecTtoPriTEarn4 = base.Columns["dblSecTtoPriTEarn4"];
                this.columndblPriTtoUAPEarn4 = base.Columns["dblPriTtoUAPEarn4"];
                // Lookups for the second band-order group, again three per slot, for slots 1 to 4.
                this.columndblLELtoPriTearn1 = base.Columns["dblLELtoPriTearn1"];
                this.columndblPriTtoSecTEarn1 = base.Columns["dblPriTtoSecTEarn1"];
                this.columndblSecTtoUAPEarn1 = base.Columns["dblSecTtoUAPEarn1"];
                this.columndblLELtoPriTearn2 = base.Columns["dblLELtoPriTearn2"];
                this.columndblPriTtoSecTEarn2 = base.Columns["dblPriTtoSecTEarn2"];
                this.columndblSecTtoUAPEarn2 = base.Columns["dblSecTtoUAPEarn2"];
                this.columndblLELtoPriTearn3 = base.Columns["dblLELtoPriTearn3"];
                this.columndblPriTtoSecTEarn3 = base.Columns["dblPriTtoSecTEarn3"];
                this.columndblSecTtoUAPEarn3 = base.Columns["dblSecTtoUAPEarn3"];
                this.columndblLELtoPriTearn4 = base.Columns["dblLELtoPriTearn4"];
                this.columndblPriTtoSecTEarn4 = base.Columns["dblPriTtoSecTEarn4"];
                this.columndblSecTtoUAPEarn4 = base.Columns["dblSecTtoUAPEarn4"];
                // The final four lookups bind the per-slot SecT2UEL columns. They complete the 89
                // bindings that match the 89 fields and the 89 positions in the
                // AddtblTempP14P60NIRow value array.
                this.columndblSecT2UEL1 = base.Columns["dblSecT2UEL1"];
                this.columndblSecT2UEL2 = base.Columns["dblSecT2UEL2"];
                this.columndblSecT2UEL3 = base.Columns["dblSecT2UEL3"];
                this.columndblSecT2UEL4 = base.Columns["dblSecT2UEL4"];
            }
        }
    }
}
