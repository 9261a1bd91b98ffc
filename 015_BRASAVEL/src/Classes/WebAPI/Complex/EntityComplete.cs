/*
 * Collects twelve flat lists of records, from companies and their settings down to employees and
 * employee pension funds, without nesting one inside another. Unlike CompanyComplete, which
 * centres on a single company, every member here is a list, so records of many companies can sit
 * side by side in one object. Each property is a plain get/set over a private field, and none is
 * initialised, so unassigned lists read as null.
 */
using System.Collections.Generic;

namespace BRASAVEL.Classes.WebAPI.Complex
{
    using Standard;

    public class EntityComplete
    {
        List<Company> _Companys;
        List<CompanySetting> _CompanySettings;
        List<AEGroup> _AEGroups;
        List<Division> _Divisions;
        List<Department> _Departments;
        List<Location> _Locations;
        List<EOYTotal> _EOYTotals;
        List<AdditionDeduction> _AdditionDeductions;
        List<PaymentSource> _PaymentSources;
        List<PensionFund> _PensionFunds;
        /// <summary>
        /// Employees uses the Standard Employee type, not EmployeeComplete, so no per-employee
        /// nested data is carried here.
        /// </summary>
        List<Employee> _Employees;
        /// <summary>
        /// EmployeePensionFunds is a separate top-level list alongside Employees, as in
        /// ChildEntityComplete.
        /// </summary>
        List<EmployeePensionFund> _EmployeePensionFunds;

        public List<Company> Companys
        {
            get { return _Companys; }
            set { _Companys = value; }
        }
        public List<CompanySetting> CompanySettings
        {
            get { return _CompanySettings; }
            set { _CompanySettings = value; }
        }
        public List<AEGroup> AEGroups
        {
            get { return _AEGroups; }
            set { _AEGroups = value; }
        }
        public List<Division> Divisions
        {
            get { return _Divisions; }
            set { _Divisions = value; }
        }
        public List<Department> Departments
        {
            get { return _Departments; }
            set { _Departments = value; }
        }
        public List<Location> Locations
        {
            get { return _Locations; }
            set { _Locations = value; }
        }
        public List<EOYTotal> EOYTotals
        {
            get { return _EOYTotals; }
            set { _EOYTotals = value; }
        }
        public List<AdditionDeduction> AdditionDeductions
        {
            get { return _AdditionDeductions; }
            set { _AdditionDeductions = value; }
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
        public List<Employee> Employees
        {
            get { return _Employees; }
            set { _Employees = value; }
        }
        public List<EmployeePensionFund> EmployeePensionFunds
        {
            get { return _EmployeePensionFunds; }
            set { _EmployeePensionFunds = value; }
        }
    }
}
