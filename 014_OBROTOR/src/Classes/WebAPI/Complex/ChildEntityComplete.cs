/*
 * Groups nine lists of related records, each under its own property, into one object that is
 * passed around as a unit. Every property is a plain get/set pair over a private field, so nothing
 * is computed, checked or copied. A getter returns the same List instance the setter stored, and
 * changes made through one reference are seen by every holder of it. Each list is null, not empty,
 * until a caller assigns one.
 */
namespace OBROTOR.Classes.WebAPI.Complex
{
    using OBROTOR.Classes.WebAPI.Standard;
    using System.Collections.Generic;

    public class ChildEntityComplete
    {
        /// <summary>
        /// Each field is read and written only through its own property. Null here means the list
        /// was never assigned, which callers must tell apart from an assigned empty list.
        /// </summary>
        private List<AdditionDeduction> _additionDeductions;
        private List<AEGroup> _aeGroups;
        private List<Department> _departments;
        private List<Division> _divisions;
        private List<EmployeePensionFund> _employeePensionFunds;
        private List<EOYTotal> _eoyTotals;
        private List<Location> _locations;
        private List<PaymentSource> _paymentSources;
        private List<PensionFund> _pensionFunds;

        public List<AdditionDeduction> AdditionDeductions
        {
            get { return this._additionDeductions; }
            set { this._additionDeductions = value; }
        }

        public List<AEGroup> AEGroups
        {
            get { return this._aeGroups; }
            set { this._aeGroups = value; }
        }

        public List<Department> Departments
        {
            get { return this._departments; }
            set { this._departments = value; }
        }

        public List<Division> Divisions
        {
            get { return this._divisions; }
            set { this._divisions = value; }
        }

        public List<EmployeePensionFund> EmployeePensionFunds
        {
            get { return this._employeePensionFunds; }
            set { this._employeePensionFunds = value; }
        }

        public List<EOYTotal> EOYTotals
        {
            get { return this._eoyTotals; }
            set { this._eoyTotals = value; }
        }

        public List<Location> Locations
        {
            get { return this._locations; }
            set { this._locations = value; }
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
    }
}
