/*
 * Maps web-service accept and content-type enums to header-style strings. It also decides which
 * pay-period PRP type to use when PRP is aligned to the tax period. The class has no fields, and
 * every method returns true.
 */
namespace GalneRen.WebService.EnumConversion
{
    public class clsEnumConversion
    {
        /// <summary>
        /// The ref string comes first in the parameter list. Default maps to the literal word
        /// "Default", not to a media type. An unlisted value leaves the ref string as passed, yet
        /// the method still returns true.
        /// </summary>
        public bool GetAcceptTypeFromEnum(ref string rstrAcceptType,Enums.ResponseAcceptType venmAcceptType)
        {
            bool lblnReturn = true;
            switch(venmAcceptType)
            {
                case Enums.ResponseAcceptType.Default:
                    rstrAcceptType = "Default";
                    break;
                case Enums.ResponseAcceptType.TextJSON:
                    rstrAcceptType = "text/json";
                    break;
                case Enums.ResponseAcceptType.TextXML:
                    rstrAcceptType = "text/xml";
                    break;
            }
            return lblnReturn;
        }

        public bool GetContentTypeFromEnum(ref string rstrContentType, Enums.RequestContentType venmContentType)
        {
            bool lblnReturn = true;
            switch(venmContentType)
            {
                case Enums.RequestContentType.Default:
                    rstrContentType = "Default";
                    break;
                case Enums.RequestContentType.ApplicationJSON:
                    rstrContentType = "application/json";
                    break;
                case Enums.RequestContentType.ApplicationXML:
                    rstrContentType = "application/xml";
                    break;
            }
            return lblnReturn;
        }

        public static bool GetPayPeriodPRPTypeReset(bool vblnPRPalignedToTaxPeriod,AutoEnrolment.Enums.PayPeriodPRPType venmPayPeriodPRPType,ref AutoEnrolment.Enums.PayPeriodPRPType renmPayPeriodPRPType)
        {
            // If PRP is aligned to tax period override PayPeriodPRPType to TaxPeriod.
            if (vblnPRPalignedToTaxPeriod)
            {
                // For example, passing true together with PayPeriod gives TaxPeriod. Passing false
                // with the same input gives PayPeriod back unchanged.
                renmPayPeriodPRPType = AutoEnrolment.Enums.PayPeriodPRPType.TaxPeriod;
            }
            else
            {
                renmPayPeriodPRPType = venmPayPeriodPRPType;
            }
            return true;
        }

    }
}
