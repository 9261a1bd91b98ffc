/*
 * Gathers one company with everything attached to it: a single Company and CompanySetting, eight
 * lists of related records, and a list of EmployeeComplete objects so each employee can carry its
 * own nested data. Each member is a plain get/set property over a private field, and none is
 * initialised, so unset parts read as null. Its member names line up one for one with
 * CompanyCompleteResult.
 */
using System.Collections.Generic;

namespace BRASAVEL.Classes.WebAPI.Complex
{
    using Standard;

    public class CompanyComplete
    {
        /// <summary>
        /// Company and CompanySetting are single objects rather than lists, so an instance
        /// describes exactly one company; EntityComplete is where many companies sit side by side.
        /// </summary>
        Company _Company;
        CompanySetting _CompanySetting;
        List<AEGroup> _AEGroups;
        List<Division> _Divisions;
        List<Department> _Departments;
        List<Location> _Locations;
        List<EOYTotal> _EOYTotals;
        List<AdditionDeduction> _AdditionDeductions;
        List<PaymentSource> _PaymentSources;
        List<PensionFund> _PensionFunds;
        /// <summary>
        /// Employees holds EmployeeComplete objects, not the Standard Employee type that
        /// EntityComplete uses.
        /// </summary>
        List<EmployeeComplete> _Employees;

        public Company Company
        {
            get { return _Company; }
            set { _Company = value; }
        }
        public CompanySetting CompanySetting
        {
            get { return _CompanySetting; }
            set { _CompanySetting = value; }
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
        public List<EmployeeComplete> Employees
        {
            get { return _Employees; }
            set { _Employees = value; }
        }
    }
}
