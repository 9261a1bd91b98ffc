using System;

namespace BRASAVEL
{
    public partial class clsEmployee
    {
        public partial class clsEmployeeExport
        {
            /// <summary>
            /// The employee CSV's columns after Weekly (CreateEmployeeCSV's header, in its order;
            /// strDirectorApplyNI is the ApplyDirectorNIRules column).
            /// </summary>
            public partial class clsEmployeeExportFields
            {
                public string strNoPayUntilApril { get; set; }
                public string strLastPayPeriod { get; set; }
                public string strAEGroup { get; set; }
                public string strPaymentSource { get; set; }
                public string strOptInEnrolment { get; set; }
                public string strJobholderOptOut { get; set; }
                public string strContractualEnrolment { get; set; }
                public string strOptoutRef { get; set; }
                public string strWorkerPostponeDate { get; set; }
                public string strEJPostponementDate { get; set; }
                public string strExludedFromAE { get; set; }
                public string strAECategory { get; set; }
                public string strActiveAEPension { get; set; }
                public string strAlreadyInQualifyingScheme { get; set; }
                public string strDateEmpLastOptedOut { get; set; }
                public string strStudentLoanPlanType { get; set; }
                public string strNoPostponement { get; set; }
                public string strEnrolmentDateBF { get; set; }
                public string strPostponementDateBF { get; set; }
                public string strLastOptOutDateBF { get; set; }
                public string strPensionEndDateBF { get; set; }
                public string strDirectorApplyNI { get; set; }
                public string strTaxableBenefitsYTD { get; set; }
                public string strPayrollIDUnknown { get; set; }

                /// <summary>
                /// Starts every text column as an empty string rather than null, so a field the
                /// import leaves unset gives an empty CSV cell.
                /// </summary>
                public clsEmployeeExportFields()
                {
                    foreach (System.Reflection.PropertyInfo prop in GetType().GetProperties())
                    {
                        if (prop.PropertyType == typeof(string)) { prop.SetValue(this, "", null); }
                    }
                }
            }
        }
    }
}
