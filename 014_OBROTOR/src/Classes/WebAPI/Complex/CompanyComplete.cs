/*
 * Bundles a single Company with lists of its related records and a list of EmployeeComplete
 * objects, so one instance can carry the company and everything listed with it. It covers the same
 * nine list kinds as ChildEntityComplete and adds Company and Employees; the property order
 * differs, but the names match. All members are plain field-backed accessors with no checks, so
 * any of them may be null and stored lists are shared, not copied.
 */
namespace OBROTOR.Classes.WebAPI.Complex
{
    using OBROTOR.Classes.WebAPI.Standard;
    using System.Collections.Generic;

    public class CompanyComplete
    {
        /// <summary>
        /// A single object rather than a list: the one company the other collections are grouped
        /// with. It is null until assigned.
        /// </summary>
        private Company _company;
        private List<AEGroup> _aeGroups;
        private List<Division> _divisions;
        private List<Department> _departments;
        private List<Location> _locations;
        private List<EOYTotal> _eoyTotals;
        private List<AdditionDeduction> _additionDeductions;
        private List<PaymentSource> _paymentSources;
        private List<PensionFund> _pensionFunds;
        /// <summary>
        /// Setting Employees swaps the whole list reference. Items later added to a previously
        /// assigned list do not appear here.
        /// </summary>
        private List<EmployeeComplete> _employees;

        public Company Company
        {
            get { return this._company; }
            set { this._company = value; }
        }

        public List<AEGroup> AEGroups
        {
            get { return this._aeGroups; }
            set { this._aeGroups = value; }
        }

        public List<Division> Divisions
        {
            get { return this._divisions; }
            set { this._divisions = value; }
        }

        public List<Department> Departments
        {
            get { return this._departments; }
            set { this._departments = value; }
        }

        public List<Location> Locations
        {
            get { return this._locations; }
            set { this._locations = value; }
        }

        public List<EOYTotal> EOYTotals
        {
            get { return this._eoyTotals; }
            set { this._eoyTotals = value; }
        }

        public List<AdditionDeduction> AdditionDeductions
        {
            get { return this._additionDeductions; }
            set { this._additionDeductions = value; }
        }

        public List<PaymentSource> PaymentSources
        {
            get { return this._paymentSources; }
            set { this._paymentSources = value; }
        }

        public List<PensionFund> PensionFunds
        {
            get { return this._pensionFunds; }
            set { this._pensionFunds = value; }
        }

        public List<EmployeeComplete> Employees
        {
            get { return this._employees; }
            set { this._employees = value; }
        }
    }
}
