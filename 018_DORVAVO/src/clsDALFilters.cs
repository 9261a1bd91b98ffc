namespace DORVAVO
{
    /// <summary>
    /// This class is used to pass general filters to use when a 
    /// method is called
    /// </summary>
    public class clsDALFilters
    {

        /// <summary>
        /// Property used for pageing
        /// </summary>
        private int mintPageNumber;
        /// <summary>
        /// Not validated; a page number and a page size of 0 are passed through as given, and their
        /// meaning is left to the query that reads them.
        /// </summary>
        public int intPageNumber
        {
            get { return mintPageNumber; }
            set { this.mintPageNumber = value; }
        }
        /// <summary>
        /// Property used for pageing
        /// </summary>
        private int mintRowsPerPage;
        public int intRowsPerPage
        {
            get { return mintRowsPerPage; }
            set { this.mintRowsPerPage = value; }
        }
        /// <summary>
        /// Property used for filtering data on the user form
        /// </summary>
        private int mintFKSection;
        public int intFKSection
        {
            get { return mintFKSection; }
            set { this.mintFKSection = value; }
        }
    }
}
