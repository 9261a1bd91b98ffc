/*
 * Carries the outcome of one API operation as plain settable values: a status string, two integer
 * IDs, an entity name, a message and a URL. The integers read 0 and the strings null until
 * assigned, and clsResultResponse groups several results in a list.
 */
namespace PortalShared.Messages
{
    public class clsResult
    {
        private string _strStatus;
        private int _intPortalID;
        private int _intLocalID;
        private string _strEntity;
        private string _strMessage;
        private string _strURL;

        public string strStatus
        {
            get { return _strStatus; }
            set { _strStatus = value; }
        }

        public int intPortalID
        {
            get { return _intPortalID; }
            set { _intPortalID = value; }
        }

        public int intLocalID
        {
            get { return _intLocalID; }
            set { _intLocalID = value; }
        }

        public string strEntity
        {
            get { return _strEntity; }
            set { _strEntity = value; }
        }

        public string strMessage
        {
            get { return _strMessage; }
            set { _strMessage = value; }
        }

        public string strURL
        {
            get { return _strURL; }
            set { _strURL = value; }
        }
    }
}
