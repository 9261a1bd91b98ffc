namespace GalneRen.GenderPayGap.Enums
{
    /// <summary>
    /// The pay frequency of a pay record as the gender pay gap figures read it; cast from the
    /// stored lngenmPayRecordPayFrequency, so the numbers are Payroll.Enums.PayFrequency's.
    /// </summary>
    public enum PayFrequency
    {
        NOT_KNOWN = 0,
        MONTHLY = 1,
        WEEKLY = 2,
        TWO_WEEKLY = 3,
        FOUR_WEEKLY = 4,
        QUARTERLY = 5,
        BI_ANNUALLY = 6,
        ANNUALLY = 7
    }

    public enum WorkingPattern
    {
        Regular,
        Irregular
    }

    /// <summary>
    /// Whether an average is taken over pay or over hours.
    /// </summary>
    public enum CalculationType
    {
        PayAverage,
        HoursAverage
    }
}
