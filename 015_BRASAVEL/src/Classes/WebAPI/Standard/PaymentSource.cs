/*GENERATED INFORMATION 03/11/2020 10:57:28*/
namespace BRASAVEL.Classes.WebAPI.Standard
{
    /// <summary>
    /// Holds six int values and one string as settable properties with no logic; unset ints stay
    /// zero and the string stays null.
    /// </summary>
    public class PaymentSource
    {
        public int lngenmRowState { get; set; }
        public int lngenmRowSyncState { get; set; }
        public int lngFKCompany { get; set; }
        public int lngPKPaymentSource { get; set; }
        public int lngWFKCompany { get; set; }
        public int lngWPKPaymentSource { get; set; }
        public string strPaymentSource { get; set; }
    }
}
