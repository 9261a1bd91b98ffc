namespace DraleRix.Payroll
{
    /// <summary>
    /// Holds pay-calculation limits.
    /// </summary>
    public class clsCalculation
    {
        /// <summary>
        /// Upper limit for the Employment Allowance amount.
        /// </summary>
        public const int intEmploymentAllowanceLimit = 3000;
    }
}
