namespace BRASAVEL.Classes.WebAPI.Standard {
    
    
    /// <summary>
    /// There are no comments for BRASAVEL.Classes.WebAPI.Standard.Division in the schema.
    /// </summary>
    public class Division {
        
        /// <summary>
        /// A plain int with no range check; any integer round-trips through this object.
        /// </summary>
        private int lngenmRowStateField;
        
        private int lngenmRowSyncStateField;
        
        /// <summary>
        /// This key and lngWPKDivision are both plain ints with no link kept between them.
        /// </summary>
        private int lngPKDivisionField;
        
        /// <summary>
        /// An int, unlike the long keys on PaySMP, so values above int.MaxValue cannot be stored.
        /// </summary>
        private int lngWFKCompanyField;
        
        private int lngWPKDivisionField;
        
        /// <summary>
        /// Null until set; no length or format is enforced here.
        /// </summary>
        private string strDivisionGLCodeField;
        
        /// <summary>
        /// Any string, including null or empty, is stored as given.
        /// </summary>
        private string strDivisionNameField;
        
        /// <summary>
        /// Nothing here checks that short codes are unique across divisions.
        /// </summary>
        private string strShortCodeField;
        
        /// <summary>
        /// There are no comments for lngenmRowState in the schema.
        /// </summary>
        public int lngenmRowState {
            get {
                return this.lngenmRowStateField;
            }
            set {
                this.lngenmRowStateField = value;
            }
        }
        
        /// <summary>
        /// There are no comments for lngenmRowSyncState in the schema.
        /// </summary>
        public int lngenmRowSyncState {
            get {
                return this.lngenmRowSyncStateField;
            }
            set {
                this.lngenmRowSyncStateField = value;
            }
        }
        
        /// <summary>
        /// There are no comments for lngPKDivision in the schema.
        /// </summary>
        public int lngPKDivision {
            get {
                return this.lngPKDivisionField;
            }
            set {
                this.lngPKDivisionField = value;
            }
        }
        
        /// <summary>
        /// There are no comments for lngWFKCompany in the schema.
        /// </summary>
        public int lngWFKCompany {
            get {
                return this.lngWFKCompanyField;
            }
            set {
                this.lngWFKCompanyField = value;
            }
        }
        
        /// <summary>
        /// There are no comments for lngWPKDivision in the schema.
        /// </summary>
        public int lngWPKDivision {
            get {
                return this.lngWPKDivisionField;
            }
            set {
                this.lngWPKDivisionField = value;
            }
        }
        
        /// <summary>
        /// There are no comments for strDivisionGLCode in the schema.
        /// </summary>
        public string strDivisionGLCode {
            get {
                return this.strDivisionGLCodeField;
            }
            set {
                this.strDivisionGLCodeField = value;
            }
        }
        
        /// <summary>
        /// There are no comments for strDivisionName in the schema.
        /// </summary>
        public string strDivisionName {
            get {
                return this.strDivisionNameField;
            }
            set {
                this.strDivisionNameField = value;
            }
        }
        
        /// <summary>
        /// There are no comments for strShortCode in the schema.
        /// </summary>
        public string strShortCode {
            get {
                return this.strShortCodeField;
            }
            set {
                this.strShortCodeField = value;
            }
        }
    }
}
