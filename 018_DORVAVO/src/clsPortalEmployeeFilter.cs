using DORVAVO.Datasets.Extended;

namespace DORVAVO
{
    /// <summary>
    /// This class is used to pass filters to use when a method is called
    /// </summary>
    public class clsPortalEmployeeFilter : clsDALFilters
    {
        /// <summary>
        /// Property used for filtering data on the user form
        /// </summary>
        private dstxPortalCompany.vwPortalCompanyRow mdrCompany;
        /// <summary>
        /// Holds a view row rather than a key, so the company key is read from the row by whoever
        /// applies the filter.
        /// </summary>
        public dstxPortalCompany.vwPortalCompanyRow drCompany
        {
            get { return mdrCompany; }
            set { this.mdrCompany = value; }
        }

        /// <summary>
        /// Property used for filtering data on the Swipe card Portal form
        /// </summary>
        private int mlngPKCurrentUser;
        /// <summary>
        /// Stays 0 unless the two-argument constructor or the setter supplies it, so 0 means no
        /// current user was given.
        /// </summary>
        public int lngPKCurrentUser
        {
            get { return mlngPKCurrentUser; }
            set { this.mlngPKCurrentUser = value; }
        }
        /// <summary>
        /// Parameterless constructor
        /// </summary>
        public clsPortalEmployeeFilter()
        {
        }
        /// <summary>
        /// Constructor
        /// <param name="vdrCompany">company struct</param>
        /// </summary>
        /// <remarks>This is used to pass the filter command of the UserForm to the BLL</remarks>
        public clsPortalEmployeeFilter(dstxPortalCompany.vwPortalCompanyRow vdrCompany)
        {
            // Paging and section inherited from the base class stay at 0.
            this.drCompany = vdrCompany;
        }
        /// <summary>
        /// Constructor
        /// <param name="vdrCompany">company struct</param>
        /// <param name="vlngPKCurrentUser">Current User PK</param>
        /// </summary>
        /// <remarks>This is used to pass the filter command of the Swipe card Portal to the BLL</remarks>
        public clsPortalEmployeeFilter(dstxPortalCompany.vwPortalCompanyRow vdrCompany,
            int vlngPKCurrentUser)
        {
            this.drCompany = vdrCompany;
            this.lngPKCurrentUser = vlngPKCurrentUser;
        }
    }
}
