/*
 * Bundles ten collections of company-level records into one object, with one typed list per record
 * kind, each reached through a get/set property over a private field. No constructor is declared
 * and no field is initialised, so every list is null until a caller assigns it. Readers must test
 * for null before iterating or counting. The same ten property names reappear in
 * ChildEntityCompleteResult, where they hold clsResult lists instead.
 */
using System.Collections.Generic;

namespace BRASAVEL.Classes.WebAPI.Complex
{
    using Standard;

    public class ChildEntityComplete
    {
        /// <summary>
        /// Setters store the reference they are given rather than a copy, so a caller that keeps
        /// and later edits the list changes what the getter returns.
        /// </summary>
        List<CompanySetting> _CompanySettings;
        List<AdditionDeduction> _AdditionDeductions;
        List<AEGroup> _AEGroups;
        List<Department> _Departments;
        List<Division> _Divisions;
        List<EmployeePensionFund> _EmployeePensionFunds;
        List<EOYTotal> _EOYTotals;
        List<Location> _Locations;
        List<PaymentSource> _PaymentSources;
        List<PensionFund> _PensionFunds;

        public List<CompanySetting> CompanySettings
        {
            get { return _CompanySettings; }
            set { _CompanySettings = value; }
        }
        public List<AdditionDeduction> AdditionDeductions
        {
            get { return _AdditionDeductions; }
            set { _AdditionDeductions = value; }
        }
        public List<AEGroup> AEGroups
        {
            get { return _AEGroups; }
            set { _AEGroups = value; }
        }
        public List<Department> Departments
        {
            get { return _Departments; }
            set { _Departments = value; }
        }
        public List<Division> Divisions
        {
            get { return _Divisions; }
            set { _Divisions = value; }
        }
        public List<EmployeePensionFund> EmployeePensionFunds
        {
            get { return _EmployeePensionFunds; }
            set { _EmployeePensionFunds = value; }
        }
        public List<EOYTotal> EOYTotals
        {
            get { return _EOYTotals; }
            set { _EOYTotals = value; }
        }
        public List<Location> Locations
        {
            get { return _Locations; }
            set { _Locations = value; }
        }
        public List<PaymentSource> PaymentSources
        {
            get { return _PaymentSources; }
            set { _PaymentSources = value; }
        }
        public List<PensionFund> PensionFunds
        {
            get { return _PensionFunds; }
            set { _PensionFunds = value; }
        }
    }
}
