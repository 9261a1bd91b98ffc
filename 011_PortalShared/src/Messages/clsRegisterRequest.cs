namespace PortalShared.Messages
{
    /// <summary>
    /// Request carrying the registration rows that are sent to register a user.
    /// </summary>
    public class clsRegisterRequest
    {
        private CyteFenDAL.Datasets.Standard.dstPortalRegistration.tblPortalRegistrationDataTable _dtPortalRegistration;

        /// <summary>
        /// The registration data object used to register the user.
        /// </summary>
        public CyteFenDAL.Datasets.Standard.dstPortalRegistration.tblPortalRegistrationDataTable dtPortalRegistration
        {
            get { return _dtPortalRegistration; }
            set { _dtPortalRegistration = value; }
        }

    }
}
