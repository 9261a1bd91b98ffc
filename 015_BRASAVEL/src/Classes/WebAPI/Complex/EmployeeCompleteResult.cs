namespace BRASAVEL.Classes.WebAPI.Complex {
    using Newtonsoft.Json;
    
    
    /// <summary>
    /// There are no comments for BRASAVEL.Classes.WebAPI.Complex.EmployeeCompleteResult in the schema.
    /// </summary>
    public class EmployeeCompleteResult {
        
        /// <summary>
        /// Holds the result for the employee record; null until set.
        /// </summary>
        private BRASAVEL.Classes.WebAPI.Responses.clsResult employeeField;
        
        /// <summary>
        /// Null rather than empty until assigned. Nothing here ties each entry to a specific fund
        /// in EmployeeComplete, so matching by position is up to the caller.
        /// </summary>
        private System.Collections.Generic.List<BRASAVEL.Classes.WebAPI.Responses.clsResult> employeePensionFundsField;
        
        /// <summary>
        /// There are no comments for Employee in the schema.
        /// </summary>
        public BRASAVEL.Classes.WebAPI.Responses.clsResult Employee {
            get {
                return this.employeeField;
            }
            set {
                this.employeeField = value;
            }
        }
        
        /// <summary>
        /// There are no comments for EmployeePensionFunds in the schema.
        /// </summary>
        public System.Collections.Generic.List<BRASAVEL.Classes.WebAPI.Responses.clsResult> EmployeePensionFunds {
            get {
                return this.employeePensionFundsField;
            }
            set {
                this.employeePensionFundsField = value;
            }
        }
    }
}
