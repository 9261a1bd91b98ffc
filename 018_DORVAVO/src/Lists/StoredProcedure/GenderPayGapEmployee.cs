namespace DORVAVO.Lists.StoredProcedure
{
    using System;

    /// <summary>
    /// One pay record of an employee as spxSelectGenderPayGapEmployees returns it, filled by
    /// clsDALGenderPayGap for the gender pay gap figures.
    /// </summary>
    public class GenderPayGapEmployee
    {
        public int lngPKEmployee { get; set; }
        public int lngFKCompany { get; set; }
        public string strForenames { get; set; }
        public string strSurname { get; set; }
        public string strStaffNo { get; set; }
        public int lngGender { get; set; }
        public string strPayrollStatus { get; set; }

        public int lngPKPay { get; set; }
        public int lngPayWM { get; set; }
        public DateTime dtmPayDate { get; set; }
        public int lngenmPayRecordPayFrequency { get; set; }
        public int lngenmPayHistoryPayFrequency { get; set; }

        public double dblSMP { get; set; }
        public double dblSSP { get; set; }
        public double dblSPP { get; set; }
        public double dblSAP { get; set; }

        public double dblAmount { get; set; }
        public double dblRate { get; set; }
        public bool blnHours { get; set; }
        public double dblNumberOfHours { get; set; }
        public double dblBonus { get; set; }
        public double dblBasicHrs { get; set; }
        public double dblBasicRate { get; set; }
        public double dblBasicPay { get; set; }

        public double dblPayHistoryForPeriodPayRate { get; set; }
        public double dblPayHistoryForPeriodSalary { get; set; }
        public bool dblPayHistoryForPeriodSalaried { get; set; }
        public double dblPayHistoryForPeriodStdHours { get; set; }
    }
}
