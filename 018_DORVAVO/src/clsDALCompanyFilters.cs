using DORVAVO.Datasets.Extended;
using DORVAVO.Datasets.Standard;

namespace DORVAVO
{
    /// <summary>
    /// This class is used to pass filters to use when a method is called
    /// </summary>
    public class clsDALCompanyFilters : clsDALFilters
    {
        /// <summary>
        /// Property used for filtering by Company
        /// </summary>
        private int mintPKCompany;
        /// <summary>
        /// A company key of 0 is the default when it is not set; the base paging fields also start
        /// at 0.
        /// </summary>
        public int intPKCompany
        {
            get { return mintPKCompany; }
            set { this.mintPKCompany = value; }
        }

        public clsDALCompanyFilters()
        {

        }
    }
}
