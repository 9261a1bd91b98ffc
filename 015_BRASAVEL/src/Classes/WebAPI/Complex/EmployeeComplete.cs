namespace BRASAVEL.Classes.WebAPI.Complex {
    
    
    /// <summary>
    /// There are no comments for BRASAVEL.Classes.WebAPI.Complex.EmployeeComplete in the schema.
    /// </summary>
    public class EmployeeComplete {
        
        /// <summary>
        /// Null until set; readers must check before dereferencing.
        /// </summary>
        private BRASAVEL.Classes.WebAPI.Standard.Employee employeeField;
        
        /// <summary>
        /// Not initialised, so the list is null rather than empty until assigned; code that adds
        /// items or iterates must guard against null.
        /// </summary>
        private System.Collections.Generic.List<BRASAVEL.Classes.WebAPI.Standard.EmployeePensionFund> employeePensionFundsField;
        
        /// <summary>
        /// There are no comments for Employee in the schema.
        /// </summary>
        public BRASAVEL.Classes.WebAPI.Standard.Employee Employee {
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
        public System.Collections.Generic.List<BRASAVEL.Classes.WebAPI.Standard.EmployeePensionFund> EmployeePensionFunds {
            get {
                return this.employeePensionFundsField;
            }
            set {
                this.employeePensionFundsField = value;
            }
        }
    }
}
