namespace BRASAVEL
{
    /// <summary>
    /// This class holds all Enums
    /// </summary>
    public class clsEnum
    {
        /// <summary>
        /// The numbers give the order of severity, with 0 as the most severe. The validators in
        /// this layer report blocking errors as Critical. Urgent to Error share their numbers with
        /// GalneRen.Generic.Enums.MessageType (see clsBLLMessage's conversions).
        /// </summary>
        public enum enmMessageType: int
        {
            Urgent = 0,
            Critical = 1,
            Warning = 2,
            Information = 3,
            Error = 4,
            Success = 5
        }

        /// <summary>
        /// tblCompany.lngEmailDeliveryMethodEnum: the position in the company screen's e-mail list.
        /// </summary>
        public enum enmEmailDeliveryMethod
        {
            None = 0,
            Outlook = 1
        }

        /// <summary>
        /// lngenmAmountType of a regular charge: a per-set charge is one flat amount.
        /// </summary>
        public enum enmAmountType
        {
            PerSet = 1
        }

        /// <summary>
        /// tblLUPensionSchemeType keys.
        /// </summary>
        public enum enmLUPensionSchemeType
        {
            AutoEnrolmentPensionScheme = 11
        }

        /// <summary>
        /// tblAutoEnrolHistory.lngAutoEnrolType (GalneRen.AutoEnrolment.Enums.Activities numbers).
        /// </summary>
        public enum enmAssessmentType
        {
            ePostponed = 5
        }

        /// <summary>
        /// lngenmPortalStatus of a division, AE group or payment source: 1 once sent to the portal.
        /// </summary>
        public enum enmPortalStatus
        {
            None = 0,
            SubmittedToPortal = 1
        }

        /// <summary>
        /// tblTempWPKUpdate.lngenmProcessState.
        /// </summary>
        public enum enmTempWPKUpdateProcessState
        {
            NotProcessed = 0
        }
    }
}
