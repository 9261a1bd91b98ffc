/*
 * Holds one location record as five int and three string properties, each a plain get/set over a
 * private field with no checks on the values assigned.
 */
namespace BRASAVEL.Classes.WebAPI.Standard
{
    public class Location
    {
        /// <summary>
        /// Unassigned int fields read as 0, so a 0 cannot be told apart from a value that was never
        /// set.
        /// </summary>
        int _lngenmRowState;
        int _lngenmRowSyncState;
        int _lngPKLocation;
        int _lngWFKCompany;
        int _lngWPKLocation;
        /// <summary>
        /// Unassigned string fields read as null, so callers that format or compare them must allow
        /// for null.
        /// </summary>
        string _strLocationGLCode;
        string _strLocationName;
        string _strShortCode;

        public int lngenmRowState
        {
            get { return _lngenmRowState; }
            set { _lngenmRowState = value; }
        }
        public int lngenmRowSyncState
        {
            get { return _lngenmRowSyncState; }
            set { _lngenmRowSyncState = value; }
        }
        public int lngPKLocation
        {
            get { return _lngPKLocation; }
            set { _lngPKLocation = value; }
        }
        public int lngWFKCompany
        {
            get { return _lngWFKCompany; }
            set { _lngWFKCompany = value; }
        }
        public int lngWPKLocation
        {
            get { return _lngWPKLocation; }
            set { _lngWPKLocation = value; }
        }
        public string strLocationGLCode
        {
            get { return _strLocationGLCode; }
            set { _strLocationGLCode = value; }
        }
        public string strLocationName
        {
            get { return _strLocationName; }
            set { _strLocationName = value; }
        }
        public string strShortCode
        {
            get { return _strShortCode; }
            set { _strShortCode = value; }
        }
    }
}
