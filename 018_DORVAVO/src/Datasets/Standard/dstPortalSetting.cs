// Typed DataSet in the shape of the designer output, holding only the columns its callers use.

namespace DORVAVO.Datasets.Standard {

    public partial class dstPortalSetting : global::System.Data.DataSet {
        private tblPortalSettingDataTable tabletblPortalSetting;

        public dstPortalSetting() {
            this.BeginInit();
            this.InitClass();
            this.EndInit();
        }

        public tblPortalSettingDataTable tblPortalSetting { get { return this.tabletblPortalSetting; } }

        public override global::System.Data.DataSet Clone() {
            dstPortalSetting cln = ((dstPortalSetting)(base.Clone()));
            cln.InitVars();
            return cln;
        }

        internal void InitVars() {
            this.tabletblPortalSetting = ((tblPortalSettingDataTable)(base.Tables["tblPortalSetting"]));
            if ((this.tabletblPortalSetting != null)) {
                this.tabletblPortalSetting.InitVars();
            }
        }

        private void InitClass() {
            this.DataSetName = "dstPortalSetting";
            this.tabletblPortalSetting = new tblPortalSettingDataTable();
            base.Tables.Add(this.tabletblPortalSetting);
        }

        public partial class tblPortalSettingDataTable : global::System.Data.TypedTableBase<tblPortalSettingRow> {
            private global::System.Data.DataColumn columnlngPKPortalSetting;
            private global::System.Data.DataColumn columnlngFKAEContact;
            private global::System.Data.DataColumn columnlngFKCredential;
            private global::System.Data.DataColumn columnlngenmPortalSettingType;
            private global::System.Data.DataColumn columnlngenmPortalSettingStatus;

            public tblPortalSettingDataTable() {
                this.TableName = "tblPortalSetting";
                this.BeginInit();
                this.InitClass();
                this.EndInit();
            }

            public global::System.Data.DataColumn lngPKPortalSettingColumn { get { return this.columnlngPKPortalSetting; } }
            public global::System.Data.DataColumn lngFKAEContactColumn { get { return this.columnlngFKAEContact; } }
            public global::System.Data.DataColumn lngFKCredentialColumn { get { return this.columnlngFKCredential; } }
            public global::System.Data.DataColumn lngenmPortalSettingTypeColumn { get { return this.columnlngenmPortalSettingType; } }
            public global::System.Data.DataColumn lngenmPortalSettingStatusColumn { get { return this.columnlngenmPortalSettingStatus; } }

            public int Count { get { return this.Rows.Count; } }

            public tblPortalSettingRow this[int index] { get { return ((tblPortalSettingRow)(this.Rows[index])); } }

            public void AddtblPortalSettingRow(tblPortalSettingRow row) { this.Rows.Add(row); }

            public override global::System.Data.DataTable Clone() {
                tblPortalSettingDataTable cln = ((tblPortalSettingDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }

            protected override global::System.Data.DataTable CreateInstance() { return new tblPortalSettingDataTable(); }

            internal void InitVars() {
                this.columnlngPKPortalSetting = base.Columns["lngPKPortalSetting"];
                this.columnlngFKAEContact = base.Columns["lngFKAEContact"];
                this.columnlngFKCredential = base.Columns["lngFKCredential"];
                this.columnlngenmPortalSettingType = base.Columns["lngenmPortalSettingType"];
                this.columnlngenmPortalSettingStatus = base.Columns["lngenmPortalSettingStatus"];
            }

            private void InitClass() {
                this.columnlngPKPortalSetting = new global::System.Data.DataColumn("lngPKPortalSetting", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKPortalSetting);
                this.columnlngFKAEContact = new global::System.Data.DataColumn("lngFKAEContact", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKAEContact);
                this.columnlngFKCredential = new global::System.Data.DataColumn("lngFKCredential", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKCredential);
                this.columnlngenmPortalSettingType = new global::System.Data.DataColumn("lngenmPortalSettingType", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmPortalSettingType);
                this.columnlngenmPortalSettingStatus = new global::System.Data.DataColumn("lngenmPortalSettingStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmPortalSettingStatus);
            }

            public tblPortalSettingRow NewtblPortalSettingRow() { return ((tblPortalSettingRow)(this.NewRow())); }

            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) { return new tblPortalSettingRow(builder); }

            protected override global::System.Type GetRowType() { return typeof(tblPortalSettingRow); }
        }

        public partial class tblPortalSettingRow : global::System.Data.DataRow {
            private tblPortalSettingDataTable tabletblPortalSetting;

            internal tblPortalSettingRow(global::System.Data.DataRowBuilder rb) : base(rb) { this.tabletblPortalSetting = ((tblPortalSettingDataTable)(this.Table)); }

            public int lngPKPortalSetting {
                get {
                    try { return ((int)(this[this.tabletblPortalSetting.lngPKPortalSettingColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngPKPortalSetting' in table 'tblPortalSetting' is DBNull.", e); }
                }
                set { this[this.tabletblPortalSetting.lngPKPortalSettingColumn] = value; }
            }

            public int lngFKAEContact {
                get {
                    try { return ((int)(this[this.tabletblPortalSetting.lngFKAEContactColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKAEContact' in table 'tblPortalSetting' is DBNull.", e); }
                }
                set { this[this.tabletblPortalSetting.lngFKAEContactColumn] = value; }
            }

            public int lngFKCredential {
                get {
                    try { return ((int)(this[this.tabletblPortalSetting.lngFKCredentialColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngFKCredential' in table 'tblPortalSetting' is DBNull.", e); }
                }
                set { this[this.tabletblPortalSetting.lngFKCredentialColumn] = value; }
            }

            public int lngenmPortalSettingType {
                get {
                    try { return ((int)(this[this.tabletblPortalSetting.lngenmPortalSettingTypeColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmPortalSettingType' in table 'tblPortalSetting' is DBNull.", e); }
                }
                set { this[this.tabletblPortalSetting.lngenmPortalSettingTypeColumn] = value; }
            }

            public int lngenmPortalSettingStatus {
                get {
                    try { return ((int)(this[this.tabletblPortalSetting.lngenmPortalSettingStatusColumn])); }
                    catch (global::System.InvalidCastException e) { throw new global::System.Data.StrongTypingException("The value for column 'lngenmPortalSettingStatus' in table 'tblPortalSetting' is DBNull.", e); }
                }
                set { this[this.tabletblPortalSetting.lngenmPortalSettingStatusColumn] = value; }
            }
        }
    }
}
