/*
 * Text choices for the period basis: none, pay period or tax period.
 */
namespace DraleRix.AutoEnrolment.Constants
{
    public class PRPDefinition
    {
        public const string strNone = "None";
        public const string strPayPeriod = "Pay Period";
        public const string strTaxPeriod = "Tax Period";
    }
}
