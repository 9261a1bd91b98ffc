#pragma warning disable 1591

namespace SolviDex {
    
    
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    [global::System.Serializable()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    [global::System.ComponentModel.ToolboxItem(true)]
    [global::System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema")]
    [global::System.Xml.Serialization.XmlRootAttribute("spxSelectReportHMRCRemittance")]
    [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")]
    public partial class spxSelectReportHMRCRemittance : global::System.Data.DataSet {
        
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        [global::System.Serializable()]
        [global::System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")]
        public partial class spxSelectReportHMRCRemittanceDataTable : global::System.Data.TypedTableBase<spxSelectReportHMRCRemittanceRow> {
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            internal void InitVars() {
                this.columnlngPKcompany = base.Columns["lngPKcompany"];
                this.columnstrClientNumberGrouping = base.Columns["strClientNumberGrouping"];
                this.columnstrClientNumber = base.Columns["strClientNumber"];
                this.columnlngFKLUPayFrequency = base.Columns["lngFKLUPayFrequency"];
                this.columnstrCompanyName = base.Columns["strCompanyName"];
                this.columnlngPayWM = base.Columns["lngPayWM"];
                this.columndblTax = base.Columns["dblTax"];
                this.columndblSLoanDedn = base.Columns["dblSLoanDedn"];
                this.columndblSSP = base.Columns["dblSSP"];
                this.columndblSMP = base.Columns["dblSMP"];
                this.columndblSMPReclaim = base.Columns["dblSMPReclaim"];
                this.columndblNIEE = base.Columns["dblNIEE"];
                this.columndblNIER = base.Columns["dblNIER"];
                this.columndblNIEeRebate = base.Columns["dblNIEeRebate"];
                this.columndblNIErRebate = base.Columns["dblNIErRebate"];
                this.columnstrPayFrequency = base.Columns["strPayFrequency"];
                this.columnlngPKCompany1 = base.Columns["lngPKCompany1"];
                this.columnEXPRDBLTAXCREDITS = base.Columns["EXPRDBLTAXCREDITS"];
                this.columnblnSERelief = base.Columns["blnSERelief"];
                this.columnlngPKEmployee = base.Columns["lngPKEmployee"];
                this.columnlngPayStatus = base.Columns["lngPayStatus"];
                this.columndblSPP = base.Columns["dblSPP"];
                this.columndblSAP = base.Columns["dblSAP"];
                this.columndblNIEeRefund = base.Columns["dblNIEeRefund"];
                this.columndblNIErRefund = base.Columns["dblNIErRefund"];
                this.columnstrCurTaxCode = base.Columns["strCurTaxCode"];
                this.columndtmPayDate = base.Columns["dtmPayDate"];
                this.columnblnSubcontractor = base.Columns["blnSubcontractor"];
                this.columndblOSPP = base.Columns["dblOSPP"];
                this.columndblUKlessForiegnTaxDeduction = base.Columns["dblUKlessForiegnTaxDeduction"];
                this.columnblnForiegnTaxDeduction = base.Columns["blnForiegnTaxDeduction"];
                this.columndblSharedPL = base.Columns["dblSharedPL"];
                this.columnlngMonthlyPeriod = base.Columns["lngMonthlyPeriod"];
                this.columnstrWeeklyMonthly = base.Columns["strWeeklyMonthly"];
                this.columnstrMonthlyCaption = base.Columns["strMonthlyCaption"];
                this.columnlngSequence = base.Columns["lngSequence"];
                this.columnstrTaxYearCaption = base.Columns["strTaxYearCaption"];
                this.columndblNetNI = base.Columns["dblNetNI"];
                this.columndblSAPReclaim = base.Columns["dblSAPReclaim"];
                this.columndblOSPPReclaim = base.Columns["dblOSPPReclaim"];
                this.columndblSharedPLReclaim = base.Columns["dblSharedPLReclaim"];
                this.columndblSMPNIComp = base.Columns["dblSMPNIComp"];
                this.columndblSAPNIComp = base.Columns["dblSAPNIComp"];
                this.columndblOSPPNIComp = base.Columns["dblOSPPNIComp"];
                this.columndblSharedPLNIComp = base.Columns["dblSharedPLNIComp"];
                this.columndblOverpaymentWithheld = base.Columns["dblOverpaymentWithheld"];
                this.columndblEmploymentAllowance = base.Columns["dblEmploymentAllowance"];
                this.columndblCISDeductions = base.Columns["dblCISDeductions"];
                this.columndblSAPSMPSPPSSPFunding = base.Columns["dblSAPSMPSPPSSPFunding"];
                this.columndblTaxFunding = base.Columns["dblTaxFunding"];
                this.columndblTAXNIValueYTD = base.Columns["dblTAXNIValueYTD"];
                this.columndblIRPaymentsYTD = base.Columns["dblIRPaymentsYTD"];
                this.columndblCISDeductionsYTD = base.Columns["dblCISDeductionsYTD"];
                this.columndblEmploymentAllowanceYTD = base.Columns["dblEmploymentAllowanceYTD"];
                this.columndblOverpaymentWithheldYTD = base.Columns["dblOverpaymentWithheldYTD"];
                this.columndblSAPSMPSPPSSPFundingYTD = base.Columns["dblSAPSMPSPPSSPFundingYTD"];
                this.columndblSubContractorPaymentsYTD = base.Columns["dblSubContractorPaymentsYTD"];
                this.columndblTaxFundingYTD = base.Columns["dblTaxFundingYTD"];
                this.columnblnYTDIRRem = base.Columns["blnYTDIRRem"];
                this.columnblnShowEeCostIRRem = base.Columns["blnShowEeCostIRRem"];
                this.columnstrAccountOfficeRef = base.Columns["strAccountOfficeRef"];
                this.columndblNetPay = base.Columns["dblNetPay"];
                this.columndblPensionDeductions = base.Columns["dblPensionDeductions"];
                this.columndblOtherDeductions = base.Columns["dblOtherDeductions"];
                this.columnSumofdblMPER = base.Columns["SumofdblMPER"];
                this.columndblNetHolidayCredits = base.Columns["dblNetHolidayCredits"];
                this.columnlngenmApprenticeLevyClaimStatus = base.Columns["lngenmApprenticeLevyClaimStatus"];
                this.columndblApprenticeLevyPaid = base.Columns["dblApprenticeLevyPaid"];
                this.columndblApprenticeLevyAllowanceYTD = base.Columns["dblApprenticeLevyAllowanceYTD"];
                this.columndblApprenticeLevyCreditYTD = base.Columns["dblApprenticeLevyCreditYTD"];
                this.columndblApprenticeLevyPaidYTD = base.Columns["dblApprenticeLevyPaidYTD"];
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            private void InitClass() {
                this.columnlngPKcompany = new global::System.Data.DataColumn("lngPKcompany", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKcompany);
                this.columnstrClientNumberGrouping = new global::System.Data.DataColumn("strClientNumberGrouping", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrClientNumberGrouping);
                this.columnstrClientNumber = new global::System.Data.DataColumn("strClientNumber", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrClientNumber);
                this.columnlngFKLUPayFrequency = new global::System.Data.DataColumn("lngFKLUPayFrequency", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngFKLUPayFrequency);
                this.columnstrCompanyName = new global::System.Data.DataColumn("strCompanyName", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCompanyName);
                this.columnlngPayWM = new global::System.Data.DataColumn("lngPayWM", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPayWM);
                this.columndblTax = new global::System.Data.DataColumn("dblTax", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblTax);
                this.columndblSLoanDedn = new global::System.Data.DataColumn("dblSLoanDedn", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSLoanDedn);
                this.columndblSSP = new global::System.Data.DataColumn("dblSSP", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSSP);
                this.columndblSMP = new global::System.Data.DataColumn("dblSMP", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSMP);
                this.columndblSMPReclaim = new global::System.Data.DataColumn("dblSMPReclaim", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSMPReclaim);
                this.columndblNIEE = new global::System.Data.DataColumn("dblNIEE", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNIEE);
                this.columndblNIER = new global::System.Data.DataColumn("dblNIER", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNIER);
                this.columndblNIEeRebate = new global::System.Data.DataColumn("dblNIEeRebate", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNIEeRebate);
                this.columndblNIErRebate = new global::System.Data.DataColumn("dblNIErRebate", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNIErRebate);
                this.columnstrPayFrequency = new global::System.Data.DataColumn("strPayFrequency", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrPayFrequency);
                this.columnlngPKCompany1 = new global::System.Data.DataColumn("lngPKCompany1", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKCompany1);
                this.columnEXPRDBLTAXCREDITS = new global::System.Data.DataColumn("EXPRDBLTAXCREDITS", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnEXPRDBLTAXCREDITS);
                this.columnblnSERelief = new global::System.Data.DataColumn("blnSERelief", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSERelief);
                this.columnlngPKEmployee = new global::System.Data.DataColumn("lngPKEmployee", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPKEmployee);
                this.columnlngPayStatus = new global::System.Data.DataColumn("lngPayStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngPayStatus);
                this.columndblSPP = new global::System.Data.DataColumn("dblSPP", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSPP);
                this.columndblSAP = new global::System.Data.DataColumn("dblSAP", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSAP);
                this.columndblNIEeRefund = new global::System.Data.DataColumn("dblNIEeRefund", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNIEeRefund);
                this.columndblNIErRefund = new global::System.Data.DataColumn("dblNIErRefund", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNIErRefund);
                this.columnstrCurTaxCode = new global::System.Data.DataColumn("strCurTaxCode", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrCurTaxCode);
                this.columndtmPayDate = new global::System.Data.DataColumn("dtmPayDate", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndtmPayDate);
                this.columnblnSubcontractor = new global::System.Data.DataColumn("blnSubcontractor", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnSubcontractor);
                this.columndblOSPP = new global::System.Data.DataColumn("dblOSPP", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblOSPP);
                this.columndblUKlessForiegnTaxDeduction = new global::System.Data.DataColumn("dblUKlessForiegnTaxDeduction", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblUKlessForiegnTaxDeduction);
                this.columnblnForiegnTaxDeduction = new global::System.Data.DataColumn("blnForiegnTaxDeduction", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnForiegnTaxDeduction);
                this.columndblSharedPL = new global::System.Data.DataColumn("dblSharedPL", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSharedPL);
                this.columnlngMonthlyPeriod = new global::System.Data.DataColumn("lngMonthlyPeriod", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngMonthlyPeriod);
                this.columnstrWeeklyMonthly = new global::System.Data.DataColumn("strWeeklyMonthly", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrWeeklyMonthly);
                this.columnstrMonthlyCaption = new global::System.Data.DataColumn("strMonthlyCaption", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrMonthlyCaption);
                this.columnlngSequence = new global::System.Data.DataColumn("lngSequence", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngSequence);
                this.columnstrTaxYearCaption = new global::System.Data.DataColumn("strTaxYearCaption", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrTaxYearCaption);
                this.columndblNetNI = new global::System.Data.DataColumn("dblNetNI", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNetNI);
                this.columndblSAPReclaim = new global::System.Data.DataColumn("dblSAPReclaim", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSAPReclaim);
                this.columndblOSPPReclaim = new global::System.Data.DataColumn("dblOSPPReclaim", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblOSPPReclaim);
                this.columndblSharedPLReclaim = new global::System.Data.DataColumn("dblSharedPLReclaim", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSharedPLReclaim);
                this.columndblSMPNIComp = new global::System.Data.DataColumn("dblSMPNIComp", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSMPNIComp);
                this.columndblSAPNIComp = new global::System.Data.DataColumn("dblSAPNIComp", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSAPNIComp);
                this.columndblOSPPNIComp = new global::System.Data.DataColumn("dblOSPPNIComp", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblOSPPNIComp);
                this.columndblSharedPLNIComp = new global::System.Data.DataColumn("dblSharedPLNIComp", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSharedPLNIComp);
                this.columndblOverpaymentWithheld = new global::System.Data.DataColumn("dblOverpaymentWithheld", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblOverpaymentWithheld);
                this.columndblEmploymentAllowance = new global::System.Data.DataColumn("dblEmploymentAllowance", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblEmploymentAllowance);
                this.columndblCISDeductions = new global::System.Data.DataColumn("dblCISDeductions", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblCISDeductions);
                this.columndblSAPSMPSPPSSPFunding = new global::System.Data.DataColumn("dblSAPSMPSPPSSPFunding", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSAPSMPSPPSSPFunding);
                this.columndblTaxFunding = new global::System.Data.DataColumn("dblTaxFunding", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblTaxFunding);
                this.columndblTAXNIValueYTD = new global::System.Data.DataColumn("dblTAXNIValueYTD", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblTAXNIValueYTD);
                this.columndblIRPaymentsYTD = new global::System.Data.DataColumn("dblIRPaymentsYTD", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblIRPaymentsYTD);
                this.columndblCISDeductionsYTD = new global::System.Data.DataColumn("dblCISDeductionsYTD", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblCISDeductionsYTD);
                this.columndblEmploymentAllowanceYTD = new global::System.Data.DataColumn("dblEmploymentAllowanceYTD", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblEmploymentAllowanceYTD);
                this.columndblOverpaymentWithheldYTD = new global::System.Data.DataColumn("dblOverpaymentWithheldYTD", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblOverpaymentWithheldYTD);
                this.columndblSAPSMPSPPSSPFundingYTD = new global::System.Data.DataColumn("dblSAPSMPSPPSSPFundingYTD", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSAPSMPSPPSSPFundingYTD);
                this.columndblSubContractorPaymentsYTD = new global::System.Data.DataColumn("dblSubContractorPaymentsYTD", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblSubContractorPaymentsYTD);
                this.columndblTaxFundingYTD = new global::System.Data.DataColumn("dblTaxFundingYTD", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblTaxFundingYTD);
                this.columnblnYTDIRRem = new global::System.Data.DataColumn("blnYTDIRRem", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnYTDIRRem);
                this.columnblnShowEeCostIRRem = new global::System.Data.DataColumn("blnShowEeCostIRRem", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnblnShowEeCostIRRem);
                this.columnstrAccountOfficeRef = new global::System.Data.DataColumn("strAccountOfficeRef", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnstrAccountOfficeRef);
                this.columndblNetPay = new global::System.Data.DataColumn("dblNetPay", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNetPay);
                this.columndblPensionDeductions = new global::System.Data.DataColumn("dblPensionDeductions", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblPensionDeductions);
                this.columndblOtherDeductions = new global::System.Data.DataColumn("dblOtherDeductions", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblOtherDeductions);
                this.columnSumofdblMPER = new global::System.Data.DataColumn("SumofdblMPER", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnSumofdblMPER);
                this.columndblNetHolidayCredits = new global::System.Data.DataColumn("dblNetHolidayCredits", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblNetHolidayCredits);
                this.columnlngenmApprenticeLevyClaimStatus = new global::System.Data.DataColumn("lngenmApprenticeLevyClaimStatus", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnlngenmApprenticeLevyClaimStatus);
                this.columndblApprenticeLevyPaid = new global::System.Data.DataColumn("dblApprenticeLevyPaid", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblApprenticeLevyPaid);
                this.columndblApprenticeLevyAllowanceYTD = new global::System.Data.DataColumn("dblApprenticeLevyAllowanceYTD", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblApprenticeLevyAllowanceYTD);
                this.columndblApprenticeLevyCreditYTD = new global::System.Data.DataColumn("dblApprenticeLevyCreditYTD", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblApprenticeLevyCreditYTD);
                this.columndblApprenticeLevyPaidYTD = new global::System.Data.DataColumn("dblApprenticeLevyPaidYTD", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columndblApprenticeLevyPaidYTD);
                this.Constraints.Add(new global::System.Data.UniqueConstraint("Constraint1", new global::System.Data.DataColumn[] {
                                this.columnlngPKcompany}, true));
                this.columnlngPKcompany.AutoIncrement = true;
                this.columnlngPKcompany.AllowDBNull = false;
                this.columnlngPKcompany.ReadOnly = true;
                this.columnlngPKcompany.Unique = true;
                this.columnstrClientNumberGrouping.ReadOnly = true;
                this.columnstrClientNumberGrouping.MaxLength = 62;
                this.columnstrClientNumber.ReadOnly = true;
                this.columnstrClientNumber.MaxLength = 12;
                this.columnlngFKLUPayFrequency.ReadOnly = true;
                this.columnstrCompanyName.ReadOnly = true;
                this.columnstrCompanyName.MaxLength = 50;
                this.columnlngPayWM.ReadOnly = true;
                this.columndblTax.ReadOnly = true;
                this.columndblSLoanDedn.ReadOnly = true;
                this.columndblSSP.ReadOnly = true;
                this.columndblSMP.ReadOnly = true;
                this.columndblSMPReclaim.ReadOnly = true;
                this.columndblNIEE.ReadOnly = true;
                this.columndblNIER.ReadOnly = true;
                this.columndblNIEeRebate.ReadOnly = true;
                this.columndblNIErRebate.ReadOnly = true;
                this.columnstrPayFrequency.ReadOnly = true;
                this.columnstrPayFrequency.MaxLength = 12;
                this.columnlngPKCompany1.ReadOnly = true;
                this.columnEXPRDBLTAXCREDITS.ReadOnly = true;
                this.columnblnSERelief.ReadOnly = true;
                this.columnlngPKEmployee.ReadOnly = true;
                this.columnlngPayStatus.ReadOnly = true;
                this.columndblSPP.ReadOnly = true;
                this.columndblSAP.ReadOnly = true;
                this.columndblNIEeRefund.ReadOnly = true;
                this.columndblNIErRefund.ReadOnly = true;
                this.columnstrCurTaxCode.ReadOnly = true;
                this.columnstrCurTaxCode.MaxLength = 8;
                this.columndtmPayDate.ReadOnly = true;
                this.columnblnSubcontractor.ReadOnly = true;
                this.columndblOSPP.ReadOnly = true;
                this.columndblUKlessForiegnTaxDeduction.ReadOnly = true;
                this.columnblnForiegnTaxDeduction.ReadOnly = true;
                this.columndblSharedPL.ReadOnly = true;
                this.columnlngMonthlyPeriod.ReadOnly = true;
                this.columnstrWeeklyMonthly.ReadOnly = true;
                this.columnstrWeeklyMonthly.MaxLength = 7;
                this.columnstrMonthlyCaption.ReadOnly = true;
                this.columnstrMonthlyCaption.MaxLength = 15;
                this.columnlngSequence.ReadOnly = true;
                this.columnstrTaxYearCaption.ReadOnly = true;
                this.columnstrTaxYearCaption.MaxLength = 9;
                this.columndblNetNI.ReadOnly = true;
                this.columndblSAPReclaim.ReadOnly = true;
                this.columndblOSPPReclaim.ReadOnly = true;
                this.columndblSharedPLReclaim.ReadOnly = true;
                this.columndblSMPNIComp.ReadOnly = true;
                this.columndblSAPNIComp.ReadOnly = true;
                this.columndblOSPPNIComp.ReadOnly = true;
                this.columndblSharedPLNIComp.ReadOnly = true;
                this.columndblOverpaymentWithheld.ReadOnly = true;
                this.columndblEmploymentAllowance.ReadOnly = true;
                this.columndblCISDeductions.ReadOnly = true;
                this.columndblSAPSMPSPPSSPFunding.ReadOnly = true;
                this.columndblTaxFunding.ReadOnly = true;
                this.columndblTAXNIValueYTD.ReadOnly = true;
                this.columndblIRPaymentsYTD.ReadOnly = true;
                this.columndblCISDeductionsYTD.ReadOnly = true;
                this.columndblEmploymentAllowanceYTD.ReadOnly = true;
                this.columndblOverpaymentWithheldYTD.ReadOnly = true;
                this.columndblSAPSMPSPPSSPFundingYTD.ReadOnly = true;
                this.columndblSubContractorPaymentsYTD.ReadOnly = true;
                this.columndblTaxFundingYTD.ReadOnly = true;
                this.columnblnYTDIRRem.ReadOnly = true;
                this.columnblnShowEeCostIRRem.ReadOnly = true;
                this.columnstrAccountOfficeRef.ReadOnly = true;
                this.columnstrAccountOfficeRef.MaxLength = 13;
                this.columndblNetPay.ReadOnly = true;
                this.columndblPensionDeductions.ReadOnly = true;
                this.columndblOtherDeductions.ReadOnly = true;
                this.columnSumofdblMPER.ReadOnly = true;
                this.columndblNetHolidayCredits.ReadOnly = true;
                this.columnlngenmApprenticeLevyClaimStatus.ReadOnly = true;
                this.columndblApprenticeLevyPaid.ReadOnly = true;
                this.columndblApprenticeLevyAllowanceYTD.ReadOnly = true;
                this.columndblApprenticeLevyCreditYTD.ReadOnly = true;
                this.columndblApprenticeLevyPaidYTD.ReadOnly = true;
                this.ExtendedProperties.Add("Generator_TablePropName", "_spxSelectReportHMRCRemittance");
                this.ExtendedProperties.Add("Generator_UserTableName", "spxSelectReportHMRCRemittance");
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public spxSelectReportHMRCRemittanceRow NewspxSelectReportHMRCRemittanceRow() {
                return ((spxSelectReportHMRCRemittanceRow)(this.NewRow()));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new spxSelectReportHMRCRemittanceRow(builder);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override global::System.Type GetRowType() {
                return typeof(spxSelectReportHMRCRemittanceRow);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override void OnRowChanged(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowChanged(e);
                if ((this.spxSelectReportHMRCRemittanceRowChanged != null)) {
                    this.spxSelectReportHMRCRemittanceRowChanged(this, new spxSelectReportHMRCRemittanceRowChangeEvent(((spxSelectReportHMRCRemittanceRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override void OnRowChanging(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowChanging(e);
                if ((this.spxSelectReportHMRCRemittanceRowChanging != null)) {
                    this.spxSelectReportHMRCRemittanceRowChanging(this, new spxSelectReportHMRCRemittanceRowChangeEvent(((spxSelectReportHMRCRemittanceRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override void OnRowDeleted(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowDeleted(e);
                if ((this.spxSelectReportHMRCRemittanceRowDeleted != null)) {
                    this.spxSelectReportHMRCRemittanceRowDeleted(this, new spxSelectReportHMRCRemittanceRowChangeEvent(((spxSelectReportHMRCRemittanceRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            protected override void OnRowDeleting(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowDeleting(e);
                if ((this.spxSelectReportHMRCRemittanceRowDeleting != null)) {
                    this.spxSelectReportHMRCRemittanceRowDeleting(this, new spxSelectReportHMRCRemittanceRowChangeEvent(((spxSelectReportHMRCRemittanceRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")]
            public void RemovespxSelectReportHMRCRemittanceRow(spxSelectReportHMRCRemittanceRow row) {
                this.Rows.Remove(row);
            }
        }
    }
}

#pragma warning restore 1591
