// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxAutoEnrolmentLetter : global::System.Data.DataSet {
        private vwAutoEnrolmentLetterDataTable tablevwAutoEnrolmentLetter;

        public dstxAutoEnrolmentLetter() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwAutoEnrolmentLetterDataTable vwAutoEnrolmentLetter { get { return this.tablevwAutoEnrolmentLetter; } }

        public override global::System.Data.DataSet Clone() {
            dstxAutoEnrolmentLetter cln = ((dstxAutoEnrolmentLetter)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwAutoEnrolmentLetter = ((vwAutoEnrolmentLetterDataTable)(base.Tables["vwAutoEnrolmentLetter"]));
            if ((this.tablevwAutoEnrolmentLetter != null)) {
                this.tablevwAutoEnrolmentLetter.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxAutoEnrolmentLetter";
            this.tablevwAutoEnrolmentLetter = new vwAutoEnrolmentLetterDataTable();
            base.Tables.Add(this.tablevwAutoEnrolmentLetter);
        }

        public partial class vwAutoEnrolmentLetterDataTable : global::System.Data.TypedTableBase<vwAutoEnrolmentLetterRow> {

            public vwAutoEnrolmentLetterDataTable() {
                this.TableName = "vwAutoEnrolmentLetter";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }


            public int Count { get { return this.Rows.Count; } }

            public vwAutoEnrolmentLetterRow this[int index] { get { return ((vwAutoEnrolmentLetterRow)(this.Rows[index])); } }

            public void AddvwAutoEnrolmentLetterRow(vwAutoEnrolmentLetterRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwAutoEnrolmentLetterDataTable cln = ((vwAutoEnrolmentLetterDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwAutoEnrolmentLetterDataTable(); }

            internal void InitVars() {
            }

            private void InitClass() {
            }

            public vwAutoEnrolmentLetterRow NewvwAutoEnrolmentLetterRow() { return ((vwAutoEnrolmentLetterRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwAutoEnrolmentLetterRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwAutoEnrolmentLetterRow); }
        }

        public partial class vwAutoEnrolmentLetterRow : global::System.Data.DataRow {
            private vwAutoEnrolmentLetterDataTable tablevwAutoEnrolmentLetter;

            internal vwAutoEnrolmentLetterRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwAutoEnrolmentLetter = ((vwAutoEnrolmentLetterDataTable)(this.Table)); }
        }
    }
}
