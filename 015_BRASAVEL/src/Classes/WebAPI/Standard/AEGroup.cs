/*
 * Holds one AEGroup record as a mutable object of six int fields and one string, each exposed
 * through a property that reads and writes its own private field.
 */
namespace BRASAVEL.Classes.WebAPI.Standard
{
    public class AEGroup
    {
        private int mlngenmRowState;
        private int mlngenmRowSyncState;
        private int mlngFKCompany;
        private int mlngPKAEGroup;
        private int mlngWFKCompany;
        private int mlngWPKAEGroup;
        private string mstrAEGroup;

        /// <summary>
        /// Row state values are kept as plain int rather than as an enum, so any int value is
        /// accepted.
        /// </summary>
        public int lngenmRowState { get => mlngenmRowState; set => mlngenmRowState = value; }
        public int lngenmRowSyncState { get => mlngenmRowSyncState; set => mlngenmRowSyncState = value; }
        public int lngFKCompany { get => mlngFKCompany; set => mlngFKCompany = value; }
        public int lngPKAEGroup { get => mlngPKAEGroup; set => mlngPKAEGroup = value; }
        public int lngWFKCompany { get => mlngWFKCompany; set => mlngWFKCompany = value; }
        public int lngWPKAEGroup { get => mlngWPKAEGroup; set => mlngWPKAEGroup = value; }
        public string strAEGroup { get => mstrAEGroup; set => mstrAEGroup = value; }
    }
}
