/*
 * Five column captions. The caption for strLatestPeriod is Latest Pay Period, which includes the
 * word Pay that the field name leaves out.
 */
namespace GalneRen.Payroll.Constants
{
    public class EmployeesForEmailP60Headers
    {
        public const string strForenames = "Forenames";

        public const string strSurname = "Surname";

        public const string strLatestPeriod = "Latest Pay Period";

        public const string strPayFrequency = "Pay Frequency";

        public const string strStatus = "Status";


    }
}
