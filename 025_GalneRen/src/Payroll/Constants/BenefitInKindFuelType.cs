/*
 * Fuel type labels in which strNone and strAllOther are separate values, so having no fuel type
 * differs from having an unlisted one.
 */
namespace GalneRen.Payroll.Constants
{
    public  class BenefitInKindFuelType
    {
        public const string strNone = "None";

        public const string strDiesel = "Diesel";

        public const string strElectric = "Electric";

        public const string strHybrid = "Hybrid";

        public const string strAllOther = "All other";
    }
}
