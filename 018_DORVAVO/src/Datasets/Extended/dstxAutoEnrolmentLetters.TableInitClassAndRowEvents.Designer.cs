namespace DORVAVO.Datasets.Extended {
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    [global::System.Serializable()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    [global::System.ComponentModel.ToolboxItem(true)]
    [global::System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema")]
    [global::System.Xml.Serialization.XmlRootAttribute("dstxAutoEnrolmentLetters")]
    [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")]
    public partial class dstxAutoEnrolmentLetters : global::System.Data.DataSet {
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        [global::System.Serializable()]
        [global::System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")]
        public partial class vwAutoEnrolmentLettersDataTable : global::System.Data.TypedTableBase<vwAutoEnrolmentLettersRow> {
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            private void InitClass() {
                this.columnstrLetter = new global::System.Data.DataColumn("strLetter", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrLetter);
                this.columnstrInsert = new global::System.Data.DataColumn("strInsert", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrInsert);
                this.columnstrCompanyName = new global::System.Data.DataColumn("strCompanyName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompanyName);
                this.columnstrCompanyAddress1 = new global::System.Data.DataColumn("strCompanyAddress1", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompanyAddress1);
                this.columnstrCompanyAddress2 = new global::System.Data.DataColumn("strCompanyAddress2", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompanyAddress2);
                this.columnstrCompanyAddress3 = new global::System.Data.DataColumn("strCompanyAddress3", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompanyAddress3);
                this.columnstrCompanyAddress4 = new global::System.Data.DataColumn("strCompanyAddress4", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompanyAddress4);
                this.columnstrCompanyPostcode = new global::System.Data.DataColumn("strCompanyPostcode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompanyPostcode);
                this.columnstrCompanyPhoneNumber = new global::System.Data.DataColumn("strCompanyPhoneNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompanyPhoneNumber);
                this.columnstrCompanyEmail = new global::System.Data.DataColumn("strCompanyEmail", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompanyEmail);
                this.columnstrEmployeeTitle = new global::System.Data.DataColumn("strEmployeeTitle", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmployeeTitle);
                this.columnstrEmployeeStaffNo = new global::System.Data.DataColumn("strEmployeeStaffNo", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmployeeStaffNo);
                this.columnstrEmployeeSurname = new global::System.Data.DataColumn("strEmployeeSurname", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmployeeSurname);
                this.columnstrEmployeeForenames = new global::System.Data.DataColumn("strEmployeeForenames", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmployeeForenames);
                this.columnstrEmployeeEmail = new global::System.Data.DataColumn("strEmployeeEmail", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmployeeEmail);
                this.columnstrEmployeeAddress1 = new global::System.Data.DataColumn("strEmployeeAddress1", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmployeeAddress1);
                this.columnstrEmployeeAddress2 = new global::System.Data.DataColumn("strEmployeeAddress2", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmployeeAddress2);
                this.columnstrEmployeeAddress3 = new global::System.Data.DataColumn("strEmployeeAddress3", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmployeeAddress3);
                this.columnstrEmployeeAddress4 = new global::System.Data.DataColumn("strEmployeeAddress4", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmployeeAddress4);
                this.columnstrEmployeePostcode = new global::System.Data.DataColumn("strEmployeePostcode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmployeePostcode);
                this.columndtmPostponementDate = new global::System.Data.DataColumn("dtmPostponementDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmPostponementDate);
                this.columnstrEmployeePhoneNumber = new global::System.Data.DataColumn("strEmployeePhoneNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrEmployeePhoneNumber);
                this.columnstrBeneficiary = new global::System.Data.DataColumn("strBeneficiary", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBeneficiary);
                this.columnlngPKContactPrimary = new global::System.Data.DataColumn("lngPKContactPrimary", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKContactPrimary);
                this.columnstrPrimaryContactTitle = new global::System.Data.DataColumn("strPrimaryContactTitle", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPrimaryContactTitle);
                this.columnstrPrimaryContactForenames = new global::System.Data.DataColumn("strPrimaryContactForenames", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPrimaryContactForenames);
                this.columnstrPrimaryContactSurname = new global::System.Data.DataColumn("strPrimaryContactSurname", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPrimaryContactSurname);
                this.columnstrPrimaryContactAddress1 = new global::System.Data.DataColumn("strPrimaryContactAddress1", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPrimaryContactAddress1);
                this.columnstrPrimaryContactAddress2 = new global::System.Data.DataColumn("strPrimaryContactAddress2", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPrimaryContactAddress2);
                this.columnstrPrimaryContactAddress3 = new global::System.Data.DataColumn("strPrimaryContactAddress3", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPrimaryContactAddress3);
                this.columnstrPrimaryContactAddress4 = new global::System.Data.DataColumn("strPrimaryContactAddress4", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPrimaryContactAddress4);
                this.columnstrPrimaryContactPostCode = new global::System.Data.DataColumn("strPrimaryContactPostCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPrimaryContactPostCode);
                this.columnstrPrimaryContactCountry = new global::System.Data.DataColumn("strPrimaryContactCountry", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPrimaryContactCountry);
                this.columnstrPrimaryContactTelephoneNumber = new global::System.Data.DataColumn("strPrimaryContactTelephoneNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPrimaryContactTelephoneNumber);
                this.columnstrPrimaryContactMobile = new global::System.Data.DataColumn("strPrimaryContactMobile", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPrimaryContactMobile);
                this.columnstrPrimaryContactHomeEmail = new global::System.Data.DataColumn("strPrimaryContactHomeEmail", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPrimaryContactHomeEmail);
                this.columnstrPrimaryContactWorkEmail = new global::System.Data.DataColumn("strPrimaryContactWorkEmail", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPrimaryContactWorkEmail);
                this.columnstrAutoEnrolmentContactTitle = new global::System.Data.DataColumn("strAutoEnrolmentContactTitle", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAutoEnrolmentContactTitle);
                this.columnstrAutoEnrolmentContactForenames = new global::System.Data.DataColumn("strAutoEnrolmentContactForenames", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAutoEnrolmentContactForenames);
                this.columnstrAutoEnrolmentContactSurname = new global::System.Data.DataColumn("strAutoEnrolmentContactSurname", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAutoEnrolmentContactSurname);
                this.columnstrAutoEnrolmentContactAddress1 = new global::System.Data.DataColumn("strAutoEnrolmentContactAddress1", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAutoEnrolmentContactAddress1);
                this.columnstrAutoEnrolmentContactAddress2 = new global::System.Data.DataColumn("strAutoEnrolmentContactAddress2", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAutoEnrolmentContactAddress2);
                this.columnstrAutoEnrolmentContactAddress3 = new global::System.Data.DataColumn("strAutoEnrolmentContactAddress3", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAutoEnrolmentContactAddress3);
                this.columnstrAutoEnrolmentContactAddress4 = new global::System.Data.DataColumn("strAutoEnrolmentContactAddress4", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAutoEnrolmentContactAddress4);
                this.columnstrAutoEnrolmentContactPostCode = new global::System.Data.DataColumn("strAutoEnrolmentContactPostCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAutoEnrolmentContactPostCode);
                this.columnstrAutoEnrolmentContactCountry = new global::System.Data.DataColumn("strAutoEnrolmentContactCountry", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAutoEnrolmentContactCountry);
                this.columnstrAutoEnrolmentContactTelephoneNumber = new global::System.Data.DataColumn("strAutoEnrolmentContactTelephoneNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAutoEnrolmentContactTelephoneNumber);
                this.columnstrAutoEnrolmentContactMobile = new global::System.Data.DataColumn("strAutoEnrolmentContactMobile", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAutoEnrolmentContactMobile);
                this.columnstrAutoEnrolmentContactHomeEmail = new global::System.Data.DataColumn("strAutoEnrolmentContactHomeEmail", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAutoEnrolmentContactHomeEmail);
                this.columnstrAutoEnrolmentContactWorkEmail = new global::System.Data.DataColumn("strAutoEnrolmentContactWorkEmail", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAutoEnrolmentContactWorkEmail);
                this.columnstrPayrollContactTitle = new global::System.Data.DataColumn("strPayrollContactTitle", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPayrollContactTitle);
                this.columnstrPayrollContactForenames = new global::System.Data.DataColumn("strPayrollContactForenames", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPayrollContactForenames);
                this.columnstrPayrollContactSurname = new global::System.Data.DataColumn("strPayrollContactSurname", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPayrollContactSurname);
                this.columnstrPayrollContactAddress1 = new global::System.Data.DataColumn("strPayrollContactAddress1", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPayrollContactAddress1);
                this.columnstrPayrollContactAddress2 = new global::System.Data.DataColumn("strPayrollContactAddress2", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPayrollContactAddress2);
                this.columnstrPayrollContactAddress3 = new global::System.Data.DataColumn("strPayrollContactAddress3", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPayrollContactAddress3);
                this.columnstrPayrollContactAddress4 = new global::System.Data.DataColumn("strPayrollContactAddress4", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPayrollContactAddress4);
                this.columnstrPayrollContactPostCode = new global::System.Data.DataColumn("strPayrollContactPostCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPayrollContactPostCode);
                this.columnstrPayrollContactCountry = new global::System.Data.DataColumn("strPayrollContactCountry", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPayrollContactCountry);
                this.columnstrPayrollContactTelephoneNumber = new global::System.Data.DataColumn("strPayrollContactTelephoneNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPayrollContactTelephoneNumber);
                this.columnstrPayrollContactMobile = new global::System.Data.DataColumn("strPayrollContactMobile", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPayrollContactMobile);
                this.columnstrPayrollContactHomeEmail = new global::System.Data.DataColumn("strPayrollContactHomeEmail", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPayrollContactHomeEmail);
                this.columnstrPayrollContactWorkEmail = new global::System.Data.DataColumn("strPayrollContactWorkEmail", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPayrollContactWorkEmail);
                this.columnlngPKCompany = new global::System.Data.DataColumn("lngPKCompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKCompany);
                this.columnlngFKSection = new global::System.Data.DataColumn("lngFKSection", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKSection);
                this.columnlngPKEmployee = new global::System.Data.DataColumn("lngPKEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKEmployee);
                this.columnlngenmLetterStatus = new global::System.Data.DataColumn("lngenmLetterStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmLetterStatus);
                this.columndtmDutyStart = new global::System.Data.DataColumn("dtmDutyStart", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmDutyStart);
                this.columndtmJoinDate = new global::System.Data.DataColumn("dtmJoinDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmJoinDate);
                this.columnlngPKAutoEnrolHistory = new global::System.Data.DataColumn("lngPKAutoEnrolHistory", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKAutoEnrolHistory);
                this.columndblEePercent = new global::System.Data.DataColumn("dblEePercent", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblEePercent);
                this.columndblErPercent = new global::System.Data.DataColumn("dblErPercent", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblErPercent);
                this.columnstrBureauForename = new global::System.Data.DataColumn("strBureauForename", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBureauForename);
                this.columnstrBureauSurname = new global::System.Data.DataColumn("strBureauSurname", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBureauSurname);
                this.columnstrBureauEmail = new global::System.Data.DataColumn("strBureauEmail", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBureauEmail);
                this.columnstrBureauTelephoneNumber = new global::System.Data.DataColumn("strBureauTelephoneNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrBureauTelephoneNumber);
                this.columnstrLetter.ReadOnly = true;
                this.columnstrLetter.MaxLength = 1073741823;
                this.columnstrInsert.ReadOnly = true;
                this.columnstrInsert.MaxLength = 1073741823;
                this.columnstrCompanyName.MaxLength = 50;
                this.columnstrCompanyAddress1.MaxLength = 50;
                this.columnstrCompanyAddress2.MaxLength = 50;
                this.columnstrCompanyAddress3.MaxLength = 50;
                this.columnstrCompanyAddress4.MaxLength = 50;
                this.columnstrCompanyPostcode.MaxLength = 9;
                this.columnstrCompanyPhoneNumber.MaxLength = 20;
                this.columnstrCompanyEmail.MaxLength = 255;
                this.columnstrEmployeeTitle.MaxLength = 50;
                this.columnstrEmployeeStaffNo.MaxLength = 20;
                this.columnstrEmployeeSurname.MaxLength = 50;
                this.columnstrEmployeeForenames.MaxLength = 50;
                this.columnstrEmployeeEmail.MaxLength = 255;
                this.columnstrEmployeeAddress1.MaxLength = 50;
                this.columnstrEmployeeAddress2.MaxLength = 50;
                this.columnstrEmployeeAddress3.MaxLength = 50;
                this.columnstrEmployeeAddress4.MaxLength = 50;
                this.columnstrEmployeePostcode.MaxLength = 9;
                this.columndtmPostponementDate.ReadOnly = true;
                this.columnstrEmployeePhoneNumber.MaxLength = 20;
                this.columnstrBeneficiary.MaxLength = 100;
                this.columnlngPKContactPrimary.ReadOnly = true;
                this.columnstrPrimaryContactTitle.ReadOnly = true;
                this.columnstrPrimaryContactTitle.MaxLength = 50;
                this.columnstrPrimaryContactForenames.ReadOnly = true;
                this.columnstrPrimaryContactForenames.MaxLength = 50;
                this.columnstrPrimaryContactSurname.ReadOnly = true;
                this.columnstrPrimaryContactSurname.MaxLength = 50;
                this.columnstrPrimaryContactAddress1.ReadOnly = true;
                this.columnstrPrimaryContactAddress1.MaxLength = 50;
                this.columnstrPrimaryContactAddress2.ReadOnly = true;
                this.columnstrPrimaryContactAddress2.MaxLength = 50;
                this.columnstrPrimaryContactAddress3.ReadOnly = true;
                this.columnstrPrimaryContactAddress3.MaxLength = 50;
                this.columnstrPrimaryContactAddress4.ReadOnly = true;
                this.columnstrPrimaryContactAddress4.MaxLength = 50;
                this.columnstrPrimaryContactPostCode.ReadOnly = true;
                this.columnstrPrimaryContactPostCode.MaxLength = 9;
                this.columnstrPrimaryContactCountry.ReadOnly = true;
                this.columnstrPrimaryContactCountry.MaxLength = 50;
                this.columnstrPrimaryContactTelephoneNumber.ReadOnly = true;
                this.columnstrPrimaryContactTelephoneNumber.MaxLength = 20;
                this.columnstrPrimaryContactMobile.ReadOnly = true;
                this.columnstrPrimaryContactMobile.MaxLength = 20;
                this.columnstrPrimaryContactHomeEmail.ReadOnly = true;
                this.columnstrPrimaryContactHomeEmail.MaxLength = 255;
                this.columnstrPrimaryContactWorkEmail.ReadOnly = true;
                this.columnstrPrimaryContactWorkEmail.MaxLength = 255;
                this.columnstrAutoEnrolmentContactTitle.ReadOnly = true;
                this.columnstrAutoEnrolmentContactTitle.MaxLength = 50;
                this.columnstrAutoEnrolmentContactForenames.ReadOnly = true;
                this.columnstrAutoEnrolmentContactForenames.MaxLength = 50;
                this.columnstrAutoEnrolmentContactSurname.ReadOnly = true;
                this.columnstrAutoEnrolmentContactSurname.MaxLength = 50;
                this.columnstrAutoEnrolmentContactAddress1.ReadOnly = true;
                this.columnstrAutoEnrolmentContactAddress1.MaxLength = 50;
                this.columnstrAutoEnrolmentContactAddress2.ReadOnly = true;
                this.columnstrAutoEnrolmentContactAddress2.MaxLength = 50;
                this.columnstrAutoEnrolmentContactAddress3.ReadOnly = true;
                this.columnstrAutoEnrolmentContactAddress3.MaxLength = 50;
                this.columnstrAutoEnrolmentContactAddress4.ReadOnly = true;
                this.columnstrAutoEnrolmentContactAddress4.MaxLength = 50;
                this.columnstrAutoEnrolmentContactPostCode.ReadOnly = true;
                this.columnstrAutoEnrolmentContactPostCode.MaxLength = 9;
                this.columnstrAutoEnrolmentContactCountry.ReadOnly = true;
                this.columnstrAutoEnrolmentContactCountry.MaxLength = 50;
                this.columnstrAutoEnrolmentContactTelephoneNumber.ReadOnly = true;
                this.columnstrAutoEnrolmentContactTelephoneNumber.MaxLength = 20;
                this.columnstrAutoEnrolmentContactMobile.ReadOnly = true;
                this.columnstrAutoEnrolmentContactMobile.MaxLength = 20;
                this.columnstrAutoEnrolmentContactHomeEmail.ReadOnly = true;
                this.columnstrAutoEnrolmentContactHomeEmail.MaxLength = 255;
                this.columnstrAutoEnrolmentContactWorkEmail.ReadOnly = true;
                this.columnstrAutoEnrolmentContactWorkEmail.MaxLength = 255;
                this.columnstrPayrollContactTitle.ReadOnly = true;
                this.columnstrPayrollContactTitle.MaxLength = 50;
                this.columnstrPayrollContactForenames.ReadOnly = true;
                this.columnstrPayrollContactForenames.MaxLength = 50;
                this.columnstrPayrollContactSurname.ReadOnly = true;
                this.columnstrPayrollContactSurname.MaxLength = 50;
                this.columnstrPayrollContactAddress1.ReadOnly = true;
                this.columnstrPayrollContactAddress1.MaxLength = 50;
                this.columnstrPayrollContactAddress2.ReadOnly = true;
                this.columnstrPayrollContactAddress2.MaxLength = 50;
                this.columnstrPayrollContactAddress3.ReadOnly = true;
                this.columnstrPayrollContactAddress3.MaxLength = 50;
                this.columnstrPayrollContactAddress4.ReadOnly = true;
                this.columnstrPayrollContactAddress4.MaxLength = 50;
                this.columnstrPayrollContactPostCode.ReadOnly = true;
                this.columnstrPayrollContactPostCode.MaxLength = 9;
                this.columnstrPayrollContactCountry.ReadOnly = true;
                this.columnstrPayrollContactCountry.MaxLength = 50;
                this.columnstrPayrollContactTelephoneNumber.ReadOnly = true;
                this.columnstrPayrollContactTelephoneNumber.MaxLength = 20;
                this.columnstrPayrollContactMobile.ReadOnly = true;
                this.columnstrPayrollContactMobile.MaxLength = 20;
                this.columnstrPayrollContactHomeEmail.ReadOnly = true;
                this.columnstrPayrollContactHomeEmail.MaxLength = 255;
                this.columnstrPayrollContactWorkEmail.ReadOnly = true;
                this.columnstrPayrollContactWorkEmail.MaxLength = 255;
                this.columnlngPKCompany.AllowDBNull = false;
                this.columnlngFKSection.AllowDBNull = false;
                this.columnlngPKEmployee.AllowDBNull = false;
                this.columnlngenmLetterStatus.AllowDBNull = false;
                this.columndtmDutyStart.AllowDBNull = false;
                this.columnlngPKAutoEnrolHistory.AllowDBNull = false;
                this.columnstrBureauForename.ReadOnly = true;
                this.columnstrBureauForename.MaxLength = 50;
                this.columnstrBureauSurname.ReadOnly = true;
                this.columnstrBureauSurname.MaxLength = 50;
                this.columnstrBureauEmail.ReadOnly = true;
                this.columnstrBureauEmail.MaxLength = 50;
                this.columnstrBureauTelephoneNumber.ReadOnly = true;
                this.columnstrBureauTelephoneNumber.MaxLength = 20;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public vwAutoEnrolmentLettersRow NewvwAutoEnrolmentLettersRow() {
                return ((vwAutoEnrolmentLettersRow)(this.NewRow()));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new vwAutoEnrolmentLettersRow(builder);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override global::System.Type GetRowType() {
                return typeof(vwAutoEnrolmentLettersRow);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override void OnRowChanged(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowChanged(e);
                if ((this.vwAutoEnrolmentLettersRowChanged != null)) {
                    this.vwAutoEnrolmentLettersRowChanged(this, new vwAutoEnrolmentLettersRowChangeEvent(((vwAutoEnrolmentLettersRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override void OnRowChanging(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowChanging(e);
                if ((this.vwAutoEnrolmentLettersRowChanging != null)) {
                    this.vwAutoEnrolmentLettersRowChanging(this, new vwAutoEnrolmentLettersRowChangeEvent(((vwAutoEnrolmentLettersRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override void OnRowDeleted(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowDeleted(e);
                if ((this.vwAutoEnrolmentLettersRowDeleted != null)) {
                    this.vwAutoEnrolmentLettersRowDeleted(this, new vwAutoEnrolmentLettersRowChangeEvent(((vwAutoEnrolmentLettersRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override void OnRowDeleting(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowDeleting(e);
                if ((this.vwAutoEnrolmentLettersRowDeleting != null)) {
                    this.vwAutoEnrolmentLettersRowDeleting(this, new vwAutoEnrolmentLettersRowChangeEvent(((vwAutoEnrolmentLettersRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public void RemovevwAutoEnrolmentLettersRow(vwAutoEnrolmentLettersRow row) {
                this.Rows.Remove(row);
            }
        }
    }
}
