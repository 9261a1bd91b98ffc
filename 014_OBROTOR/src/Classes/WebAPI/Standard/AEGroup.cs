/*
 * Holds one AEGroup record as six int values and one string. Each value is a public read/write
 * property over a private field, with no checks, conversion or change notification.
 */
namespace OBROTOR.Classes.WebAPI.Standard
{
    public class AEGroup
    {
        /// <summary>
        /// Every int field starts at 0 and _strAEGroup starts at null until a setter runs. The
        /// W-prefixed pair is stored apart from lngFKCompany and lngPKAEGroup, and nothing here
        /// keeps the two pairs in step.
        /// </summary>
        int _lngenmRowState;
        int _lngenmRowSyncState;
        int _lngFKCompany;
        int _lngPKAEGroup;
        int _lngWFKCompany;
        int _lngWPKAEGroup;
        string _strAEGroup;


        public int lngenmRowState
        {
            get
            {
                return _lngenmRowState;
            }
            set
            {
                _lngenmRowState = value;
            }
        }
        public int lngenmRowSyncState
        {
            get
            {
                return _lngenmRowSyncState;
            }
            set
            {
                _lngenmRowSyncState = value;
            }
        }
        public int lngFKCompany
        {
            get
            {
                return _lngFKCompany;
            }
            set
            {
                _lngFKCompany = value;
            }
        }
        public int lngPKAEGroup
        {
            get
            {
                return _lngPKAEGroup;
            }
            set
            {
                _lngPKAEGroup = value;
            }
        }

        public int lngWFKCompany
        {
            get
            {
                return _lngWFKCompany;
            }
            set
            {
                _lngWFKCompany = value;
            }
        }
        public int lngWPKAEGroup
        {
            get
            {
                return _lngWPKAEGroup;
            }
            set
            {
                _lngWPKAEGroup = value;
            }
        }
        /// <summary>
        /// Returns null if never assigned, because the getter hands back the field unchanged.
        /// </summary>
        public string strAEGroup
        {
            get
            {
                return _strAEGroup;
            }
            set
            {
                _strAEGroup = value;
            }
        }

    }
}
