/*
 * Lists the roles a contact record can take; the values are display text, so Auto Enrolment keeps
 * its space and HMRC stays upper case.
 */
namespace DraleRix.Generic.Constants
{
    public class ContactType
    {
        #region Constants
            public const string strPRIMARY = "Primary";
            public const string strAUTO_ENROLMENT = "Auto Enrolment";
            public const string strHMRC = "HMRC";
            public const string strPAYROLL = "Payroll";
            public const string strINVOICE = "Invoice";
        #endregion Constants
    }
}
