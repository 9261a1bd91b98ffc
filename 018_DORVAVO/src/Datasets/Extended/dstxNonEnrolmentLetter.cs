// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxNonEnrolmentLetter : global::System.Data.DataSet {
        private vwNonEnrolmentLetterDataTable tablevwNonEnrolmentLetter;

        public dstxNonEnrolmentLetter() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwNonEnrolmentLetterDataTable vwNonEnrolmentLetter { get { return this.tablevwNonEnrolmentLetter; } }

        public override global::System.Data.DataSet Clone() {
            dstxNonEnrolmentLetter cln = ((dstxNonEnrolmentLetter)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwNonEnrolmentLetter = ((vwNonEnrolmentLetterDataTable)(base.Tables["vwNonEnrolmentLetter"]));
            if ((this.tablevwNonEnrolmentLetter != null)) {
                this.tablevwNonEnrolmentLetter.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxNonEnrolmentLetter";
            this.tablevwNonEnrolmentLetter = new vwNonEnrolmentLetterDataTable();
            base.Tables.Add(this.tablevwNonEnrolmentLetter);
        }

        public partial class vwNonEnrolmentLetterDataTable : global::System.Data.TypedTableBase<vwNonEnrolmentLetterRow> {

            public vwNonEnrolmentLetterDataTable() {
                this.TableName = "vwNonEnrolmentLetter";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }


            public int Count { get { return this.Rows.Count; } }

            public vwNonEnrolmentLetterRow this[int index] { get { return ((vwNonEnrolmentLetterRow)(this.Rows[index])); } }

            public void AddvwNonEnrolmentLetterRow(vwNonEnrolmentLetterRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwNonEnrolmentLetterDataTable cln = ((vwNonEnrolmentLetterDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwNonEnrolmentLetterDataTable(); }

            internal void InitVars() {
            }

            private void InitClass() {
            }

            public vwNonEnrolmentLetterRow NewvwNonEnrolmentLetterRow() { return ((vwNonEnrolmentLetterRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwNonEnrolmentLetterRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwNonEnrolmentLetterRow); }
        }

        public partial class vwNonEnrolmentLetterRow : global::System.Data.DataRow {
            private vwNonEnrolmentLetterDataTable tablevwNonEnrolmentLetter;

            internal vwNonEnrolmentLetterRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwNonEnrolmentLetter = ((vwNonEnrolmentLetterDataTable)(this.Table)); }
        }
    }
}
