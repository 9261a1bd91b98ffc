// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Extended {

    public partial class dstxPostponementLetter : global::System.Data.DataSet {
        private vwPostponementLetterDataTable tablevwPostponementLetter;

        public dstxPostponementLetter() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public vwPostponementLetterDataTable vwPostponementLetter { get { return this.tablevwPostponementLetter; } }

        public override global::System.Data.DataSet Clone() {
            dstxPostponementLetter cln = ((dstxPostponementLetter)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tablevwPostponementLetter = ((vwPostponementLetterDataTable)(base.Tables["vwPostponementLetter"]));
            if ((this.tablevwPostponementLetter != null)) {
                this.tablevwPostponementLetter.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstxPostponementLetter";
            this.tablevwPostponementLetter = new vwPostponementLetterDataTable();
            base.Tables.Add(this.tablevwPostponementLetter);
        }

        public partial class vwPostponementLetterDataTable : global::System.Data.TypedTableBase<vwPostponementLetterRow> {

            public vwPostponementLetterDataTable() {
                this.TableName = "vwPostponementLetter";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }


            public int Count { get { return this.Rows.Count; } }

            public vwPostponementLetterRow this[int index] { get { return ((vwPostponementLetterRow)(this.Rows[index])); } }

            public void AddvwPostponementLetterRow(vwPostponementLetterRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                vwPostponementLetterDataTable cln = ((vwPostponementLetterDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new vwPostponementLetterDataTable(); }

            internal void InitVars() {
            }

            private void InitClass() {
            }

            public vwPostponementLetterRow NewvwPostponementLetterRow() { return ((vwPostponementLetterRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new vwPostponementLetterRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(vwPostponementLetterRow); }
        }

        public partial class vwPostponementLetterRow : global::System.Data.DataRow {
            private vwPostponementLetterDataTable tablevwPostponementLetter;

            internal vwPostponementLetterRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tablevwPostponementLetter = ((vwPostponementLetterDataTable)(this.Table)); }
        }
    }
}
