/*
 * Mirrors CompanyComplete name for name. The single Company becomes one clsResult, each entity
 * list becomes a list of clsResult, and Employees becomes a list of EmployeeCompleteResult. Like
 * its partner it only stores references through plain accessors. Nothing is computed or validated,
 * every member starts as null, and a getter returns the very list instance that was set.
 */
namespace OBROTOR.Classes.WebAPI.Complex
{
    using OBROTOR.Classes.WebAPI.Responses;
    using System.Collections.Generic;

    public class CompanyCompleteResult
    {
        /// <summary>
        /// A single clsResult, not a list, matching the single Company on CompanyComplete.
        /// </summary>
        private clsResult _company;
        private List<clsResult> _aeGroups;
        private List<clsResult> _divisions;
        private List<clsResult> _departments;
        private List<clsResult> _locations;
        private List<clsResult> _eoyTotals;
        private List<clsResult> _additionDeductions;
        private List<clsResult> _paymentSources;
        private List<clsResult> _pensionFunds;
        /// <summary>
        /// Unlike the other lists, this one holds EmployeeCompleteResult rather than clsResult, in
        /// step with Employees on CompanyComplete holding EmployeeComplete.
        /// </summary>
        private List<EmployeeCompleteResult> _employees;

        public clsResult Company
        {
            get { return this._company; }
            set { this._company = value; }
        }

        /// <summary>
        /// The eight clsResult lists share one type, so assigning one to the wrong property still
        /// compiles. Keep assignments aligned by name with CompanyComplete.
        /// </summary>
        public List<clsResult> AEGroups
        {
            get { return this._aeGroups; }
            set { this._aeGroups = value; }
        }

        public List<clsResult> Divisions
        {
            get { return this._divisions; }
            set { this._divisions = value; }
        }

        public List<clsResult> Departments
        {
            get { return this._departments; }
            set { this._departments = value; }
        }

        public List<clsResult> Locations
        {
            get { return this._locations; }
            set { this._locations = value; }
        }

        public List<clsResult> EOYTotals
        {
            get { return this._eoyTotals; }
            set { this._eoyTotals = value; }
        }

        public List<clsResult> AdditionDeductions
        {
            get { return this._additionDeductions; }
            set { this._additionDeductions = value; }
        }

        public List<clsResult> PaymentSources
        {
            get { return this._paymentSources; }
            set { this._paymentSources = value; }
        }

        public List<clsResult> PensionFunds
        {
            get { return this._pensionFunds; }
            set { this._pensionFunds = value; }
        }

        public List<EmployeeCompleteResult> Employees
        {
            get { return this._employees; }
            set { this._employees = value; }
        }
    }
}
