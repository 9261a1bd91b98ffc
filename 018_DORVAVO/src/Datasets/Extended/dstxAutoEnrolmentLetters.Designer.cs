namespace DORVAVO.Datasets.Extended {
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    public partial class dstxAutoEnrolmentLetters : global::System.Data.DataSet {
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        public partial class vwAutoEnrolmentLettersDataTable : global::System.Data.TypedTableBase<vwAutoEnrolmentLettersRow> {
            private global::System.Data.DataColumn columnstrLetter;
            
            private global::System.Data.DataColumn columnstrInsert;
            
            private global::System.Data.DataColumn columnstrCompanyName;
            
            private global::System.Data.DataColumn columnstrCompanyAddress1;
            
            private global::System.Data.DataColumn columnstrCompanyAddress2;
            
            private global::System.Data.DataColumn columnstrCompanyAddress3;
            
            private global::System.Data.DataColumn columnstrCompanyAddress4;
            
            private global::System.Data.DataColumn columnstrCompanyPostcode;
            
            private global::System.Data.DataColumn columnstrCompanyPhoneNumber;
            
            private global::System.Data.DataColumn columnstrCompanyEmail;
            
            private global::System.Data.DataColumn columnstrEmployeeTitle;
            
            private global::System.Data.DataColumn columnstrEmployeeStaffNo;
            
            private global::System.Data.DataColumn columnstrEmployeeSurname;
            
            private global::System.Data.DataColumn columnstrEmployeeForenames;
            
            private global::System.Data.DataColumn columnstrEmployeeEmail;
            
            private global::System.Data.DataColumn columnstrEmployeeAddress1;
            
            private global::System.Data.DataColumn columnstrEmployeeAddress2;
            
            private global::System.Data.DataColumn columnstrEmployeeAddress3;
            
            private global::System.Data.DataColumn columnstrEmployeeAddress4;
            
            private global::System.Data.DataColumn columnstrEmployeePostcode;
            
            private global::System.Data.DataColumn columndtmPostponementDate;
            
            private global::System.Data.DataColumn columnstrEmployeePhoneNumber;
            
            private global::System.Data.DataColumn columnstrBeneficiary;
            
            private global::System.Data.DataColumn columnlngPKContactPrimary;
            
            private global::System.Data.DataColumn columnstrPrimaryContactTitle;
            
            private global::System.Data.DataColumn columnstrPrimaryContactForenames;
            
            private global::System.Data.DataColumn columnstrPrimaryContactSurname;
            
            private global::System.Data.DataColumn columnstrPrimaryContactAddress1;
            
            private global::System.Data.DataColumn columnstrPrimaryContactAddress2;
            
            private global::System.Data.DataColumn columnstrPrimaryContactAddress3;
            
            private global::System.Data.DataColumn columnstrPrimaryContactAddress4;
            
            private global::System.Data.DataColumn columnstrPrimaryContactPostCode;
            
            private global::System.Data.DataColumn columnstrPrimaryContactCountry;
            
            private global::System.Data.DataColumn columnstrPrimaryContactTelephoneNumber;
            
            private global::System.Data.DataColumn columnstrPrimaryContactMobile;
            
            private global::System.Data.DataColumn columnstrPrimaryContactHomeEmail;
            
            private global::System.Data.DataColumn columnstrPrimaryContactWorkEmail;
            
            private global::System.Data.DataColumn columnstrAutoEnrolmentContactTitle;
            
            private global::System.Data.DataColumn columnstrAutoEnrolmentContactForenames;
            
            private global::System.Data.DataColumn columnstrAutoEnrolmentContactSurname;
            
            private global::System.Data.DataColumn columnstrAutoEnrolmentContactAddress1;
            
            private global::System.Data.DataColumn columnstrAutoEnrolmentContactAddress2;
            
            private global::System.Data.DataColumn columnstrAutoEnrolmentContactAddress3;
            
            private global::System.Data.DataColumn columnstrAutoEnrolmentContactAddress4;
            
            private global::System.Data.DataColumn columnstrAutoEnrolmentContactPostCode;
            
            private global::System.Data.DataColumn columnstrAutoEnrolmentContactCountry;
            
            private global::System.Data.DataColumn columnstrAutoEnrolmentContactTelephoneNumber;
            
            private global::System.Data.DataColumn columnstrAutoEnrolmentContactMobile;
            
            private global::System.Data.DataColumn columnstrAutoEnrolmentContactHomeEmail;
            
            private global::System.Data.DataColumn columnstrAutoEnrolmentContactWorkEmail;
            
            private global::System.Data.DataColumn columnstrPayrollContactTitle;
            
            private global::System.Data.DataColumn columnstrPayrollContactForenames;
            
            private global::System.Data.DataColumn columnstrPayrollContactSurname;
            
            private global::System.Data.DataColumn columnstrPayrollContactAddress1;
            
            private global::System.Data.DataColumn columnstrPayrollContactAddress2;
            
            private global::System.Data.DataColumn columnstrPayrollContactAddress3;
            
            private global::System.Data.DataColumn columnstrPayrollContactAddress4;
            
            private global::System.Data.DataColumn columnstrPayrollContactPostCode;
            
            private global::System.Data.DataColumn columnstrPayrollContactCountry;
            
            private global::System.Data.DataColumn columnstrPayrollContactTelephoneNumber;
            
            private global::System.Data.DataColumn columnstrPayrollContactMobile;
            
            private global::System.Data.DataColumn columnstrPayrollContactHomeEmail;
            
            private global::System.Data.DataColumn columnstrPayrollContactWorkEmail;
            
            private global::System.Data.DataColumn columnlngPKCompany;
            
            private global::System.Data.DataColumn columnlngFKSection;
            
            private global::System.Data.DataColumn columnlngPKEmployee;
            
            private global::System.Data.DataColumn columnlngenmLetterStatus;
            
            private global::System.Data.DataColumn columndtmDutyStart;
            
            private global::System.Data.DataColumn columndtmJoinDate;
            
            private global::System.Data.DataColumn columnlngPKAutoEnrolHistory;
            
            private global::System.Data.DataColumn columndblEePercent;
            
            private global::System.Data.DataColumn columndblErPercent;
            private global::System.Data.DataColumn columnstrBureauForename;
            private global::System.Data.DataColumn columnstrBureauSurname;
            private global::System.Data.DataColumn columnstrBureauEmail;
            private global::System.Data.DataColumn columnstrBureauTelephoneNumber;

            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            internal void InitVars() {
                this.columnstrLetter = base.Columns["strLetter"];
                this.columnstrInsert = base.Columns["strInsert"];
                this.columnstrCompanyName = base.Columns["strCompanyName"];
                this.columnstrCompanyAddress1 = base.Columns["strCompanyAddress1"];
                this.columnstrCompanyAddress2 = base.Columns["strCompanyAddress2"];
                this.columnstrCompanyAddress3 = base.Columns["strCompanyAddress3"];
                this.columnstrCompanyAddress4 = base.Columns["strCompanyAddress4"];
                this.columnstrCompanyPostcode = base.Columns["strCompanyPostcode"];
                this.columnstrCompanyPhoneNumber = base.Columns["strCompanyPhoneNumber"];
                this.columnstrCompanyEmail = base.Columns["strCompanyEmail"];
                this.columnstrEmployeeTitle = base.Columns["strEmployeeTitle"];
                this.columnstrEmployeeStaffNo = base.Columns["strEmployeeStaffNo"];
                this.columnstrEmployeeSurname = base.Columns["strEmployeeSurname"];
                this.columnstrEmployeeForenames = base.Columns["strEmployeeForenames"];
                this.columnstrEmployeeEmail = base.Columns["strEmployeeEmail"];
                this.columnstrEmployeeAddress1 = base.Columns["strEmployeeAddress1"];
                this.columnstrEmployeeAddress2 = base.Columns["strEmployeeAddress2"];
                this.columnstrEmployeeAddress3 = base.Columns["strEmployeeAddress3"];
                this.columnstrEmployeeAddress4 = base.Columns["strEmployeeAddress4"];
                this.columnstrEmployeePostcode = base.Columns["strEmployeePostcode"];
                this.columndtmPostponementDate = base.Columns["dtmPostponementDate"];
                this.columnstrEmployeePhoneNumber = base.Columns["strEmployeePhoneNumber"];
                this.columnstrBeneficiary = base.Columns["strBeneficiary"];
                this.columnlngPKContactPrimary = base.Columns["lngPKContactPrimary"];
                this.columnstrPrimaryContactTitle = base.Columns["strPrimaryContactTitle"];
                this.columnstrPrimaryContactForenames = base.Columns["strPrimaryContactForenames"];
                this.columnstrPrimaryContactSurname = base.Columns["strPrimaryContactSurname"];
                this.columnstrPrimaryContactAddress1 = base.Columns["strPrimaryContactAddress1"];
                this.columnstrPrimaryContactAddress2 = base.Columns["strPrimaryContactAddress2"];
                this.columnstrPrimaryContactAddress3 = base.Columns["strPrimaryContactAddress3"];
                this.columnstrPrimaryContactAddress4 = base.Columns["strPrimaryContactAddress4"];
                this.columnstrPrimaryContactPostCode = base.Columns["strPrimaryContactPostCode"];
                this.columnstrPrimaryContactCountry = base.Columns["strPrimaryContactCountry"];
                this.columnstrPrimaryContactTelephoneNumber = base.Columns["strPrimaryContactTelephoneNumber"];
                this.columnstrPrimaryContactMobile = base.Columns["strPrimaryContactMobile"];
                this.columnstrPrimaryContactHomeEmail = base.Columns["strPrimaryContactHomeEmail"];
                this.columnstrPrimaryContactWorkEmail = base.Columns["strPrimaryContactWorkEmail"];
                this.columnstrAutoEnrolmentContactTitle = base.Columns["strAutoEnrolmentContactTitle"];
                this.columnstrAutoEnrolmentContactForenames = base.Columns["strAutoEnrolmentContactForenames"];
                this.columnstrAutoEnrolmentContactSurname = base.Columns["strAutoEnrolmentContactSurname"];
                this.columnstrAutoEnrolmentContactAddress1 = base.Columns["strAutoEnrolmentContactAddress1"];
                this.columnstrAutoEnrolmentContactAddress2 = base.Columns["strAutoEnrolmentContactAddress2"];
                this.columnstrAutoEnrolmentContactAddress3 = base.Columns["strAutoEnrolmentContactAddress3"];
                this.columnstrAutoEnrolmentContactAddress4 = base.Columns["strAutoEnrolmentContactAddress4"];
                this.columnstrAutoEnrolmentContactPostCode = base.Columns["strAutoEnrolmentContactPostCode"];
                this.columnstrAutoEnrolmentContactCountry = base.Columns["strAutoEnrolmentContactCountry"];
                this.columnstrAutoEnrolmentContactTelephoneNumber = base.Columns["strAutoEnrolmentContactTelephoneNumber"];
                this.columnstrAutoEnrolmentContactMobile = base.Columns["strAutoEnrolmentContactMobile"];
                this.columnstrAutoEnrolmentContactHomeEmail = base.Columns["strAutoEnrolmentContactHomeEmail"];
                this.columnstrAutoEnrolmentContactWorkEmail = base.Columns["strAutoEnrolmentContactWorkEmail"];
                this.columnstrPayrollContactTitle = base.Columns["strPayrollContactTitle"];
                this.columnstrPayrollContactForenames = base.Columns["strPayrollContactForenames"];
                this.columnstrPayrollContactSurname = base.Columns["strPayrollContactSurname"];
                this.columnstrPayrollContactAddress1 = base.Columns["strPayrollContactAddress1"];
                this.columnstrPayrollContactAddress2 = base.Columns["strPayrollContactAddress2"];
                this.columnstrPayrollContactAddress3 = base.Columns["strPayrollContactAddress3"];
                this.columnstrPayrollContactAddress4 = base.Columns["strPayrollContactAddress4"];
                this.columnstrPayrollContactPostCode = base.Columns["strPayrollContactPostCode"];
                this.columnstrPayrollContactCountry = base.Columns["strPayrollContactCountry"];
                this.columnstrPayrollContactTelephoneNumber = base.Columns["strPayrollContactTelephoneNumber"];
                this.columnstrPayrollContactMobile = base.Columns["strPayrollContactMobile"];
                this.columnstrPayrollContactHomeEmail = base.Columns["strPayrollContactHomeEmail"];
                this.columnstrPayrollContactWorkEmail = base.Columns["strPayrollContactWorkEmail"];
                this.columnlngPKCompany = this.Columns["lngPKCompany"];
                this.columnlngFKSection = this.Columns["lngFKSection"];
                this.columnlngPKEmployee = this.Columns["lngPKEmployee"];
                this.columnlngenmLetterStatus = this.Columns["lngenmLetterStatus"];
                this.columndtmDutyStart = this.Columns["dtmDutyStart"];
                this.columndtmJoinDate = this.Columns["dtmJoinDate"];
                this.columnlngPKAutoEnrolHistory = this.Columns["lngPKAutoEnrolHistory"];
                this.columndblEePercent = this.Columns["dblEePercent"];
                this.columndblErPercent = this.Columns["dblErPercent"];
                this.columnstrBureauForename = this.Columns["strBureauForename"];
                this.columnstrBureauSurname = this.Columns["strBureauSurname"];
                this.columnstrBureauEmail = this.Columns["strBureauEmail"];
                this.columnstrBureauTelephoneNumber = this.Columns["strBureauTelephoneNumber"];
            }
        }
    }
}

#pragma warning restore 1591
