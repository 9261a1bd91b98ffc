namespace BRASAVEL.Classes.WebAPI.Complex {
    
    
    /// <summary>
    /// There are no comments for BRASAVEL.Classes.WebAPI.Complex.EmployeeLeaver in the schema.
    /// </summary>
    public class EmployeeLeaver {
        
        /// <summary>
        /// An int key, so it cannot carry values above int.MaxValue.
        /// </summary>
        private int lngWPKEmployeeField;
        
        /// <summary>
        /// An unset date holds DateTime.MinValue rather than null.
        /// </summary>
        private System.DateTime dtmLeaveDateField;
        
        /// <summary>
        /// There are no comments for lngWPKEmployee in the schema.
        /// </summary>
        public int lngWPKEmployee {
            get {
                return this.lngWPKEmployeeField;
            }
            set {
                this.lngWPKEmployeeField = value;
            }
        }
        
        /// <summary>
        /// There are no comments for dtmLeaveDate in the schema.
        /// </summary>
        public System.DateTime dtmLeaveDate {
            get {
                return this.dtmLeaveDateField;
            }
            set {
                this.dtmLeaveDateField = value;
            }
        }
    }
}
