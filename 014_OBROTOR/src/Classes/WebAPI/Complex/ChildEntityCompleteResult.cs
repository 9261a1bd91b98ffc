/*
 * Mirrors ChildEntityComplete property for property, with each typed list replaced by a list of
 * clsResult under the same name. The class holds no logic. Each property reads and writes its
 * private field directly, handing back the stored List reference itself, and every list is null
 * until set.
 */
namespace OBROTOR.Classes.WebAPI.Complex
{
    using OBROTOR.Classes.WebAPI.Responses;
    using System.Collections.Generic;

    public class ChildEntityCompleteResult
    {
        /// <summary>
        /// All nine fields share the type List&lt;clsResult&gt;, so the compiler cannot catch a
        /// list assigned to the wrong property. Only the property name tells AdditionDeductions
        /// from PensionFunds.
        /// </summary>
        private List<clsResult> _additionDeductions;
        private List<clsResult> _aeGroups;
        private List<clsResult> _departments;
        private List<clsResult> _divisions;
        private List<clsResult> _employeePensionFunds;
        private List<clsResult> _eoyTotals;
        private List<clsResult> _locations;
        private List<clsResult> _paymentSources;
        private List<clsResult> _pensionFunds;

        /// <summary>
        /// Property names match those of ChildEntityComplete, so code moving between the two types
        /// can pair them by name.
        /// </summary>
        public List<clsResult> AdditionDeductions
        {
            get { return this._additionDeductions; }
            set { this._additionDeductions = value; }
        }

        public List<clsResult> AEGroups
        {
            get { return this._aeGroups; }
            set { this._aeGroups = value; }
        }

        public List<clsResult> Departments
        {
            get { return this._departments; }
            set { this._departments = value; }
        }

        public List<clsResult> Divisions
        {
            get { return this._divisions; }
            set { this._divisions = value; }
        }

        public List<clsResult> EmployeePensionFunds
        {
            get { return this._employeePensionFunds; }
            set { this._employeePensionFunds = value; }
        }

        public List<clsResult> EOYTotals
        {
            get { return this._eoyTotals; }
            set { this._eoyTotals = value; }
        }

        public List<clsResult> Locations
        {
            get { return this._locations; }
            set { this._locations = value; }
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
    }
}
