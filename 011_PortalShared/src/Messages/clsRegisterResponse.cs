using System.Web;


namespace PortalShared.Messages
{
    /// <summary>
    /// Response to a register request, with the result status and the registration rows that were
    /// created.
    /// </summary>
    public class clsRegisterResponse
    {
        private clsResult _objResult;
        private CyteFenDAL.Datasets.Standard.dstPortalRegistration.tblPortalRegistrationDataTable _dtPortalRegistration;

        /// <summary>
        /// Represents the result of the register request such as success or failure etc.
        /// </summary>
        public clsResult objResult
        {
            get { return _objResult; }
            set { _objResult = value; }
        }

        /// <summary>
        /// The portal registration data table that represents the newly created portal registration entity.
        /// </summary>
        public CyteFenDAL.Datasets.Standard.dstPortalRegistration.tblPortalRegistrationDataTable dtPortalRegistration
        {
            get { return _dtPortalRegistration; }
            set { _dtPortalRegistration = value; }
        }

    }
}
