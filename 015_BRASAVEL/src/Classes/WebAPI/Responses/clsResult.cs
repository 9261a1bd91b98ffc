/*
 * Carries one result entry as a mutable object: a RecordStatus, a long key, an int local ID, and
 * strings for an error ID, message and URL.
 */
namespace BRASAVEL.Classes.WebAPI.Responses
{
    public class clsResult
    {
        private GalneRen.Portal.Enums.RecordStatus menmStatus;
        private long mintWPK;
        private int mintLocalID;
        private string mstrErrorId;
        private string mstrMessage;
        private string mstrURL;

        public GalneRen.Portal.Enums.RecordStatus enmStatus { get => menmStatus; set => menmStatus = value; }
        /// <summary>
        /// Held as long, unlike intLocalID, so keys past the Int32 range fit here.
        /// </summary>
        public long intWPK { get => mintWPK; set => mintWPK = value; }
        public int intLocalID { get => mintLocalID; set => mintLocalID = value; }
        public string strErrorId { get => mstrErrorId; set => mstrErrorId = value; }
        public string strMessage { get => mstrMessage; set => mstrMessage = value; }
        public string strURL { get => mstrURL; set => mstrURL = value; }
    }
}
